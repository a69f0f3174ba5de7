' Stand-in for DevComponents DotNetBar (not available here); built on System.Windows.Forms.
' Enums, style objects, tooltips, theme manager and value objects used by the program's forms.
Imports System.ComponentModel

Namespace DevComponents.DotNetBar
    <Flags> Public Enum eBorderSide
        None = 0
        Left = 1
        Right = 2
        Top = 4
        Bottom = 8
    End Enum
    Public Enum eBorderType
        None
        SingleLine
        RaisedInner
    End Enum
    Public Enum eButtonColor
        None = 0
        BlueWithBackground = 1
        Orange = 2
        OrangeWithBackground = 3
        Office2007WithBackground = 4
        Flat = 5
        Office2010 = 6
        Blue = 7
        Magenta = 8
    End Enum
    Public Enum eButtonStyle
        [Default]
        TextOnlyAlways
    End Enum
    Public Enum eButtonTextAlignment
        Center
        Left
        Right
    End Enum
    Public Enum eCheckBoxStyle
        CheckBox
        RadioButton
    End Enum
    Public Enum eCircularProgressType
        Line
        Pie
    End Enum
    Public Enum eCollapseDirection
        LeftToRight
        RightToLeft
        TopToBottom
        BottomToTop
    End Enum
    Public Enum eColorSchemePart
        None
        PanelBackground
        PanelBorder
        PanelText
        ItemText
        ItemPressedBorder
        TitleText
    End Enum
    Public Enum eCornerType
        Inherit
        Square
        Rounded
    End Enum
    Public Enum eDockSide
        None
        Left
        Right
        Top
        Bottom
        Document
    End Enum
    Public Enum eDotNetBarStyle
        OfficeXP
        Office2003
        VS2005
        Office2007
        Office2010
        Windows7
        VS2010
        Metro
        StyleManagerControlled
        [Default]
    End Enum
    Public Enum eEventSource
        Code
        Mouse
        Keyboard
    End Enum
    Public Enum eHotTrackingStyle
        [Default]
        None
        Color
        Glow
        Image
        Underline
    End Enum
    Public Enum eImagePosition
        Left
        Right
        Top
        Bottom
    End Enum
    Public Enum eMenuVisibility
        VisibleAlways
        VisibleIfRecentlyUsed
    End Enum
    Public Enum eOrientation
        Horizontal
        Vertical
    End Enum
    Public Enum ePopupSide
        [Default]
        Left
        Right
        Top
        Bottom
    End Enum
    Public Enum eRadialMenuType
        Segment
        Circular
    End Enum
    Public Enum eShortcut
        None
        F2
    End Enum
    Public Enum eSliderLabelPosition
        Left
        Right
        Top
        Bottom
    End Enum
    Public Enum eStyle
        Office2007Blue
        Office2007Black
        Metro
    End Enum
    Public Enum eStyleBorderType
        None
        Solid
        Dash
    End Enum
    Public Enum eStyleTextAlignment
        Near
        Center
        Far
    End Enum
    Public Enum eSuperTabStyle
        Office2007
        Office2010BackstageBlue
    End Enum
    Public Enum eTabLayoutType
        FitContainer
        SingleLine
        MultiLine
    End Enum
    Public Enum eTabStripAlignment
        Top
        Left
        Right
        Bottom
    End Enum
    Public Enum eTabStripStyle
        Flat
        Office2007
    End Enum
    Public Enum eTooltipColor
        [Default]
    End Enum

    ''' <summary>Visual style of an element; BackColor is kept exactly and painted by its owner.</summary>
    Public Class ElementStyle
        Friend Changed As Action
        Private _back, _text As Color
        Private _image As Image
        Private Sub Notify()
            If Changed IsNot Nothing Then Changed()
        End Sub
        Public Property BackColor As Color
            Get
                Return _back
            End Get
            Set(value As Color)
                _back = value : Notify()
            End Set
        End Property
        Public Property TextColor As Color
            Get
                Return _text
            End Get
            Set(value As Color)
                _text = value : Notify()
            End Set
        End Property
        Public Property BackgroundImage As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value : Notify()
            End Set
        End Property
        Public Property BackColor2 As Color
        Public Property BackColorGradientAngle As Integer
        Public Property CornerType As eCornerType
        Public Property CornerTypeBottomLeft As eCornerType
        Public Property CornerDiameter As Integer
        Public Property BorderColor As Color
        Public Property BorderColorSchemePart As eColorSchemePart
        Public Property TextColorSchemePart As eColorSchemePart
        Public Property Border As eStyleBorderType
        Public Property BorderWidth As Integer
        Public Property BorderLeft As eStyleBorderType
        Public Property BorderRight As eStyleBorderType
        Public Property BorderTop As eStyleBorderType
        Public Property BorderBottom As eStyleBorderType
        Public Property BorderLeftWidth As Integer
        Public Property BorderRightWidth As Integer
        Public Property BorderTopWidth As Integer
        Public Property BorderBottomWidth As Integer
        Public Property TextAlignment As eStyleTextAlignment
        Public Property TextLineAlignment As eStyleTextAlignment
        Public Property Font As Font
        Public Property HideMnemonic As Boolean
        Public Property WordWrap As Boolean
        Public Property [Class] As String = ""

        ''' <summary>Paints the back colour and the borders set on this style.</summary>
        Friend Sub Paint(g As Graphics, r As Rectangle)
            ' Only a solid BackColor and a stretched BackgroundImage are painted here, while
            ' BackColor2, BackColorGradientAngle and the corner settings are stored but ignored.
            ' DotNetBar's ElementStyle, by contrast, renders a gradient toward BackColor2 and
            ' honours rounded corners from CornerType.
            If _back.A > 0 Then
                Using b As New SolidBrush(_back)
                    g.FillRectangle(b, r)
                End Using
            End If
            If _image IsNot Nothing Then g.DrawImage(_image, r)
            Dim col As Color = If(BorderColor.IsEmpty, SystemColors.ControlDark, BorderColor)
            Dim sides() As eStyleBorderType = {If(BorderLeft = 0, Border, BorderLeft), If(BorderTop = 0, Border, BorderTop), If(BorderRight = 0, Border, BorderRight), If(BorderBottom = 0, Border, BorderBottom)}
            Dim widths() As Integer = {If(BorderLeftWidth = 0, BorderWidth, BorderLeftWidth), If(BorderTopWidth = 0, BorderWidth, BorderTopWidth), If(BorderRightWidth = 0, BorderWidth, BorderRightWidth), If(BorderBottomWidth = 0, BorderWidth, BorderBottomWidth)}
            For i As Integer = 0 To 3
                If sides(i) = eStyleBorderType.None OrElse widths(i) <= 0 Then Continue For
                Using p As New Pen(col, widths(i))
                    If sides(i) = eStyleBorderType.Dash Then p.DashStyle = Drawing2D.DashStyle.Dash
                    Dim h As Single = widths(i) / 2.0F
                    Select Case i
                        Case 0 : g.DrawLine(p, r.Left + h, r.Top, r.Left + h, r.Bottom)
                        Case 1 : g.DrawLine(p, r.Left, r.Top + h, r.Right, r.Top + h)
                        Case 2 : g.DrawLine(p, r.Right - h, r.Top, r.Right - h, r.Bottom)
                        Case 3 : g.DrawLine(p, r.Left, r.Bottom - h, r.Right, r.Bottom - h)
                    End Select
                End Using
            Next
        End Sub
    End Class

    ''' <summary>Colour with an optional scheme part.</summary>
    Public Class ColorEx
        Friend Changed As Action
        Private _c As Color
        Public Property Color As Color
            Get
                Return _c
            End Get
            Set(value As Color)
                _c = value
                If Changed IsNot Nothing Then Changed()
            End Set
        End Property
        Public Property ColorSchemePart As eColorSchemePart
    End Class

    ''' <summary>Panel style (ExpandablePanel, PanelEx, TabControlPanel).</summary>
    Public Class ItemStyle
        Public ReadOnly Property BackColor1 As New ColorEx
        Public ReadOnly Property BackColor2 As New ColorEx
        Public ReadOnly Property ForeColor As New ColorEx
        Public ReadOnly Property BorderColor As New ColorEx
        Public Property GradientAngle As Integer
        Public Property Border As eBorderType
        Public Property BorderSide As eBorderSide
        Public Property Alignment As StringAlignment
        Public Property Font As Font
        Friend WriteOnly Property Changed As Action
            Set(value As Action)
                BackColor1.Changed = value : BackColor2.Changed = value : ForeColor.Changed = value
            End Set
        End Property
    End Class

    ''' <summary>Settings of an inline button of an input control.</summary>
    Public Class InputButtonSettings
        Friend Changed As Action
        Private _visible As Boolean, _text As String = ""
        Public Property Shortcut As eShortcut
        Public Property Checked As Boolean
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                If Changed IsNot Nothing Then Changed()
            End Set
        End Property
        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = value
                If Changed IsNot Nothing Then Changed()
            End Set
        End Property
    End Class

    Public Class RadialMenuColorTable
        Public Property RadialMenuButtonBackground As Color
        Public Property RadialMenuBackground As Color
        Public Property RadialMenuButtonBorder As Color
        Public Property CircularBackColor As Color
        Public Property CircularBorderColor As Color
        Public Property CircularForeColor As Color
        Public Property RadialMenuBorder As Color
        Public Property RadialMenuExpandForeground As Color
        Public Property RadialMenuInactiveBorder As Color
        Public Property RadialMenuItemForeground As Color
        Public Property RadialMenuItemMouseOverBackground As Color
        Public Property RadialMenuItemMouseOverForeground As Color
        Public Property RadialMenuMouseOverBorder As Color
    End Class

    Public Class ShapeDescriptor
    End Class
    Public Class RoundRectangleShapeDescriptor
        Inherits ShapeDescriptor
    End Class
    Public Class Office2007ColorTable
    End Class

    Public Class ExpandedChangeEventArgs
        Inherits EventArgs
        Public ReadOnly Property EventSource As eEventSource
        Public ReadOnly Property NewExpandedValue As Boolean
        Public Sub New(source As eEventSource, newExpandedValue As Boolean)
            EventSource = source : Me.NewExpandedValue = newExpandedValue
        End Sub
    End Class
    Public Delegate Sub ExpandChangeEventHandler(sender As Object, e As ExpandedChangeEventArgs)
    Public Class PopupOpenEventArgs
        Inherits EventArgs
        Public Property Cancel As Boolean
    End Class
    Public Delegate Sub PopupOpenEventHandler(sender As Object, e As PopupOpenEventArgs)
    Public Class CheckBoxChangeEventArgs
        Inherits EventArgs
        Public ReadOnly Property EventSource As eEventSource
        Public Sub New(source As eEventSource)
            EventSource = source
        End Sub
    End Class
    Public Delegate Sub CheckBoxChangeEventHandler(sender As Object, e As CheckBoxChangeEventArgs)

    ''' <summary>Tooltip content: header, footer, body.</summary>
    Public Class SuperTooltipInfo
        Public Property HeaderText As String
        Public Property FooterText As String
        Public Property BodyText As String
        Public Property BodyImage As Image
        Public Property FooterImage As Image
        Public Property Color As eTooltipColor
        Public Property FooterVisible As Boolean
        Public Property CustomSize As Size
        Public Sub New(header As String, footer As String, body As String, bodyImage As Image, footerImage As Image, color As eTooltipColor)
            HeaderText = header : FooterText = footer : BodyText = body : Me.BodyImage = bodyImage : Me.FooterImage = footerImage : Me.Color = color
        End Sub
        Public Sub New(header As String, footer As String, body As String, bodyImage As Image, footerImage As Image, color As eTooltipColor, headerVisible As Boolean, footerVisible As Boolean, customSize As Size)
            Me.New(header, footer, body, bodyImage, footerImage, color)
            Me.FooterVisible = footerVisible : Me.CustomSize = customSize
        End Sub
    End Class

    ''' <summary>Tooltip provider; shows header and body through a ToolTip.</summary>
    Public Class SuperTooltip
        Inherits Component
        Private ReadOnly _tip As New ToolTip
        Public Property DefaultFont As Font
        Public Property LicenseKey As String
        Public Property MinimumTooltipSize As Size
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
        Public Sub SetSuperTooltip(target As Object, info As SuperTooltipInfo)
            Dim c As Control = TryCast(target, Control)
            If c Is Nothing Then Return
            If info Is Nothing Then
                _tip.SetToolTip(c, Nothing)
            Else
                Dim parts As New List(Of String)
                ' Header, body and footer texts are simply joined into one plain ToolTip string.
                ' The images, tooltip colour, header and footer visibility flags and CustomSize
                ' are ignored, and the footer text appears even when FooterVisible is false.
                ' DotNetBar's SuperTooltip instead draws a formatted header, body and footer
                ' together with their images.
                For Each s As String In {info.HeaderText, info.BodyText, info.FooterText}
                    If Not String.IsNullOrEmpty(s) Then parts.Add(s)
                Next
                _tip.SetToolTip(c, String.Join(vbCrLf, parts))
            End If
        End Sub
        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then _tip.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>Application theme; the stand-in keeps the chosen style and colours (no theming).</summary>
    Public Class StyleManager
        Inherits Component
        Public Shared Property Style As eStyle
        Public Shared Property ColorTint As Color
        Public Property ManagerStyle As eStyle
        Public Property MetroColorParameters As Metro.ColorTables.MetroColorGeneratorParameters
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
        ''' <summary>
        ''' This only stores the style and tint in shared properties, and nothing is re-themed or
        ''' repainted. In DotNetBar, ChangeStyle applies the new style to the application's forms
        ''' and controls.
        ''' </summary>
        Public Shared Sub ChangeStyle(newStyle As eStyle, tint As Color)
            Style = newStyle : ColorTint = tint
        End Sub
    End Class
End Namespace

Namespace DevComponents.DotNetBar.Metro.ColorTables
    Public Class MetroColorGeneratorParameters
        Public Property CanvasColor As Color
        Public Property BaseColor As Color
        Public Sub New(canvasColor As Color, baseColor As Color)
            Me.CanvasColor = canvasColor : Me.BaseColor = baseColor
        End Sub
    End Class
End Namespace

Namespace DevComponents.AdvTree
    Public Class ColumnWidth
        Public Property Absolute As Integer
    End Class
    Public Class ColumnHeader
        Inherits Component
        Public Property Name As String
        Public Property Text As String
        Public Property CellsBackColor As Color
        Public ReadOnly Property Width As New ColumnWidth
    End Class
End Namespace

' Namespaces the program imports without using a type from them: one placeholder each.
Namespace DevComponents
    Public Class DevComponentsNamespace
    End Class
End Namespace
Namespace DevComponents.DotNetBar.Metro
    Public Class MetroNamespace
    End Class
End Namespace
Namespace DevComponents.DotNetBar.Rendering
    Public Class RenderingNamespace
    End Class
End Namespace
Namespace DevComponents.DotNetBar.SuperGrid
    Public Class SuperGridNamespace
    End Class
End Namespace
Namespace DevComponents.DotNetBar.SuperGrid.Style
    Public Class SuperGridStyleNamespace
    End Class
End Namespace
Namespace DevComponents.DotNetBar.Layout
    Public Class LayoutNamespace
    End Class
End Namespace
Namespace DevComponents.SuperGrid
    Public Class SuperGridNamespace2
    End Class
End Namespace
Namespace DevComponents.Tree
    Public Class TreeNamespace
    End Class
End Namespace
Namespace DevComponents.Editors.DateTimeAdv
    Public Class DateTimeAdvNamespace
    End Class
End Namespace
