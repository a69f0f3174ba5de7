' Stand-in for DevComponents DotNetBar forms, buttons, labels and panels (not available here); built on System.Windows.Forms.
Imports System.ComponentModel

Namespace DevComponents.DotNetBar
    ''' <summary>Dialog form base (plain Form).</summary>
    Public Class Office2007Form
        Inherits Form
        ''' <summary>
        ''' These appearance properties are only stored here, and the form keeps the standard
        ''' Windows frame and caption. DotNetBar's Office2007Form draws its own caption and corners
        ''' from them.
        ''' </summary>
        Public Property BottomLeftCornerSize As Integer
        Public Property BottomRightCornerSize As Integer
        Public Property TopLeftCornerSize As Integer
        Public Property TopRightCornerSize As Integer
        Public Property CaptionFont As Font
        Public Property EnableGlass As Boolean
        Public Property RenderFormIcon As Boolean
    End Class

    ''' <summary>Main (ribbon) form base (plain Form).</summary>
    Public Class Office2007RibbonForm
        Inherits Office2007Form
    End Class

    ''' <summary>Button: push, toggle (Checked) and split button with a drop-down of SubItems.</summary>
    Public Class ButtonX
        Inherits Button
        Private _checked As Boolean, _menu As ContextMenuStrip
        Public ReadOnly Property SubItems As New SubItemsCollection
        Public Property AutoCheckOnClick As Boolean
        Public Property ColorTable As eButtonColor
        Public Property HotTrackingStyle As eHotTrackingStyle
        Public Property PopupSide As ePopupSide
        Public Property ShowSubItems As Boolean = True
        Public Property AutoExpandOnClick As Boolean
        ''' <summary>
        ''' Symbol, SymbolSize, Shape, ImagePosition, ImageTextSpacing, TextAlignment, ColorTable
        ''' and HotTrackingStyle are only stored here. The button draws no symbol and keeps the
        ''' rectangular WinForms face and layout, while DotNetBar's ButtonX renders them.
        ''' </summary>
        Public Property Symbol As String = ""
        Public Property SymbolSize As Single
        Public Property AntiAlias As Boolean
        Public Property ImageFixedSize As Size
        Public Property ImagePosition As eImagePosition
        Public Property ImageTextSpacing As Integer
        Public Property Shape As ShapeDescriptor
        Public Property Style As eDotNetBarStyle
        Public Property SubItemsExpandWidth As Integer = 14
        Public Property TextAlignment As eButtonTextAlignment
        Public Property Checked As Boolean
            Get
                Return _checked
            End Get
            Set(value As Boolean)
                If value = _checked Then Return
                _checked = value : Invalidate()
            End Set
        End Property
        Private _back, _fore As Color
        ''' <summary>A transparent colour is kept but not applied: the button keeps a face of its own.</summary>
        Public Overrides Property BackColor As Color
            Get
                Return If(_back.IsEmpty, MyBase.BackColor, _back)
            End Get
            Set(value As Color)
                _back = value
                MyBase.BackColor = If(value.A = 255, value, Color.Empty)
            End Set
        End Property
        ''' <summary>Unless set, the text colour contrasts with the face.</summary>
        Public Overrides Property ForeColor As Color
            Get
                If Not _fore.IsEmpty Then Return _fore
                Return If(MyBase.BackColor.GetBrightness() < 0.4F, Color.White, SystemColors.ControlText)
            End Get
            Set(value As Color)
                _fore = value : Invalidate()
            End Set
        End Property
        Private Function HasMenu() As Boolean
            Return ShowSubItems AndAlso SubItems.Any(Function(i) i.Visible)
        End Function
        ''' <summary>Expanded = True opens the drop-down.</summary>
        Public Property Expanded As Boolean
            Get
                Return _menu IsNot Nothing AndAlso _menu.Visible
            End Get
            Set(value As Boolean)
                If value Then
                    If HasMenu() Then ItemMenus.Show(_menu, SubItems, PointToScreen(If(PopupSide = ePopupSide.Top, Point.Empty, New Point(0, Height))))
                ElseIf _menu IsNot Nothing Then
                    _menu.Close()
                End If
            End Set
        End Property
        Private Function OnArrow(x As Integer) As Boolean
            Return HasMenu() AndAlso (AutoExpandOnClick OrElse x >= Width - Math.Max(SubItemsExpandWidth, 10))
        End Function
        Private _arrowDown As Boolean
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            _arrowDown = e.Button = MouseButtons.Left AndAlso OnArrow(e.X)
            If _arrowDown Then Expanded = True
            MyBase.OnMouseDown(e)
        End Sub
        Protected Overrides Sub OnClick(e As EventArgs)
            Dim fromArrow As Boolean = _arrowDown AndAlso OnArrow(PointToClient(MousePosition).X)
            _arrowDown = False
            If fromArrow Then Return
            If AutoCheckOnClick Then Checked = Not Checked
            MyBase.OnClick(e)
        End Sub
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If _checked Then
                Using p As New Pen(SystemColors.Highlight, 3), b As New SolidBrush(Color.FromArgb(60, SystemColors.Highlight))
                    e.Graphics.FillRectangle(b, ClientRectangle)
                    e.Graphics.DrawRectangle(p, 1, 1, Width - 3, Height - 3)
                End Using
            End If
            If HasMenu() Then
                Dim x As Integer = Width - Math.Max(SubItemsExpandWidth, 10)
                e.Graphics.DrawLine(SystemPens.ControlDark, x, 3, x, Height - 4)
                Dim cx As Integer = x + (Width - x) \ 2, cy As Integer = Height \ 2
                e.Graphics.FillPolygon(If(Enabled, SystemBrushes.ControlText, SystemBrushes.GrayText), {New Point(cx - 3, cy - 1), New Point(cx + 4, cy - 1), New Point(cx, cy + 3)})
            End If
        End Sub
    End Class

    ''' <summary>Label; BackgroundStyle.BackColor is its cell colour (kept exactly and painted).</summary>
    Public Class LabelX
        Inherits Label
        Private _align, _lineAlign As StringAlignment
        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public Property AntiAlias As Boolean
        Public Property PaddingLeft As Integer
        Public Property PaddingRight As Integer
        Public Property Style As eDotNetBarStyle
        ''' <summary>
        ''' WordWrap, PaddingLeft, PaddingRight, Symbol, SymbolSize, SymbolColor and SingleLineColor
        ''' are only stored here. Text layout is left to the WinForms Label and no symbol is drawn,
        ''' unlike DotNetBar's LabelX.
        ''' </summary>
        Public Property WordWrap As Boolean
        Public Property SingleLineColor As Color
        Public Property Symbol As String = ""
        Public Property SymbolSize As Single
        Public Property SymbolColor As Color
        Public Sub New()
            BackgroundStyle.Changed = AddressOf Invalidate
            SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
            _lineAlign = StringAlignment.Center
            TextAlign = ContentAlignment.MiddleLeft
        End Sub
        Public Property TextAlignment As StringAlignment
            Get
                Return _align
            End Get
            Set(value As StringAlignment)
                _align = value : SetAlign()
            End Set
        End Property
        Public Property TextLineAlignment As StringAlignment
            Get
                Return _lineAlign
            End Get
            Set(value As StringAlignment)
                _lineAlign = value : SetAlign()
            End Set
        End Property
        Private Sub SetAlign()
            Dim row As Integer = CInt(_lineAlign), col As Integer = CInt(_align)
            TextAlign = CType(1 << (row * 4 + col), ContentAlignment)
        End Sub
        Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
            MyBase.OnPaintBackground(e)
            BackgroundStyle.Paint(e.Graphics, ClientRectangle)
        End Sub
    End Class

    ''' <summary>Collapsible panel with a clickable title bar.</summary>
    Public Class ExpandablePanel
        Inherits Panel
        Private _expanded As Boolean = True, _title As String = ""
        Private _direction As eCollapseDirection = eCollapseDirection.TopToBottom
        Private _bounds As Rectangle
        Private _hidden As New List(Of Control)
        Private Const TitleHeight As Integer = 26
        Public Event ExpandedChanged As ExpandChangeEventHandler
        Public Property CollapseDirection As eCollapseDirection
            Get
                Return _direction
            End Get
            Set(value As eCollapseDirection)
                _direction = value
            End Set
        End Property
        Public Property ExpandOnTitleClick As Boolean
        Public Property HideControlsWhenCollapsed As Boolean
        Public Property CanvasColor As Color
        Public Property ColorSchemeStyle As eDotNetBarStyle
        ''' <summary>
        ''' CanvasColor, DisabledBackColor and ShowFocusRectangle are only stored here, so a
        ''' disabled panel is not recoloured and no focus rectangle is drawn.
        ''' </summary>
        Public Property DisabledBackColor As Color
        Public Property ShowFocusRectangle As Boolean
        Public ReadOnly Property Style As New ItemStyle
        Public ReadOnly Property TitleStyle As New ItemStyle
        Public Sub New()
            Padding = New Padding(0, TitleHeight, 0, 0)
            Style.Changed = AddressOf Invalidate : TitleStyle.Changed = AddressOf Invalidate
            SetStyle(ControlStyles.ResizeRedraw, True)
        End Sub
        Public Property TitleText As String
            Get
                Return _title
            End Get
            Set(value As String)
                _title = If(value, "") : Invalidate()
            End Set
        End Property
        Public Property ExpandedBounds As Rectangle
            Get
                Return If(_bounds.IsEmpty, Bounds, _bounds)
            End Get
            Set(value As Rectangle)
                _bounds = value
            End Set
        End Property
        Public Property Expanded As Boolean
            Get
                Return _expanded
            End Get
            Set(value As Boolean)
                SetExpanded(value, eEventSource.Code)
            End Set
        End Property
        Private ReadOnly Property Horizontal As Boolean
            Get
                Return _direction = eCollapseDirection.LeftToRight OrElse _direction = eCollapseDirection.RightToLeft
            End Get
        End Property
        ''' <summary>Keeps the expanded size; while collapsed only the title bar shows.</summary>
        Protected Overrides Sub SetBoundsCore(x As Integer, y As Integer, width As Integer, height As Integer, specified As BoundsSpecified)
            If _expanded Then
                _bounds = New Rectangle(x, y, width, height)
            ElseIf Horizontal Then
                If width <> TitleHeight Then _bounds = New Rectangle(x, y, width, height)
                width = TitleHeight
            Else
                If height <> TitleHeight Then _bounds = New Rectangle(x, y, width, height)
                height = TitleHeight
            End If
            MyBase.SetBoundsCore(x, y, width, height, specified)
        End Sub
        Private Sub SetExpanded(value As Boolean, source As eEventSource)
            If value = _expanded Then Return
            Dim full As Rectangle = ExpandedBounds
            _expanded = value
            If value Then
                If Horizontal Then Width = full.Width Else Height = full.Height
            Else
                _bounds = full
                If Horizontal Then Width = TitleHeight Else Height = TitleHeight
            End If
            If HideControlsWhenCollapsed AndAlso Not value Then
                _hidden = Controls.Cast(Of Control)().Where(Function(c) c.Visible).ToList()
                _hidden.ForEach(Sub(c) c.Visible = False)
            ElseIf value Then
                _hidden.ForEach(Sub(c) c.Visible = True)
                _hidden.Clear()
            End If
            Invalidate()
            RaiseEvent ExpandedChanged(Me, New ExpandedChangeEventArgs(source, value))
        End Sub
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim r As New Rectangle(0, 0, Width, TitleHeight)
            Dim back As Color = If(TitleStyle.BackColor1.Color.IsEmpty, SystemColors.ControlDark, TitleStyle.BackColor1.Color)
            Using b As New SolidBrush(back)
                e.Graphics.FillRectangle(b, r)
            End Using
            Dim fore As Color = If(TitleStyle.ForeColor.Color.IsEmpty, SystemColors.ControlText, TitleStyle.ForeColor.Color)
            TextRenderer.DrawText(e.Graphics, If(_expanded, "▴ ", "▾ ") & _title, If(TitleStyle.Font, Font), New Rectangle(4, 0, Width - 8, TitleHeight), fore, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
        End Sub
        Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
            MyBase.OnPaintBackground(e)
            If Style.BackColor1.Color.A > 0 Then
                Using b As New SolidBrush(Style.BackColor1.Color)
                    e.Graphics.FillRectangle(b, ClientRectangle)
                End Using
            End If
        End Sub
        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            If e.Y < TitleHeight AndAlso (ExpandOnTitleClick OrElse e.X > Width - TitleHeight) Then SetExpanded(Not _expanded, eEventSource.Mouse)
        End Sub
    End Class

    ''' <summary>Styled panel.</summary>
    Public Class PanelEx
        Inherits Panel
        Public Property ColorSchemeStyle As eDotNetBarStyle
        Public Property CanvasColor As Color
        ''' <summary>
        ''' CanvasColor and DisabledBackColor are only stored here, so a disabled PanelEx keeps
        ''' Style's back colour.
        ''' </summary>
        Public Property DisabledBackColor As Color
        Public ReadOnly Property Style As New ItemStyle
        Public Sub New()
            Style.Changed = AddressOf Invalidate
        End Sub
        Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
            MyBase.OnPaintBackground(e)
            If Style.BackColor1.Color.A > 0 Then
                Using b As New SolidBrush(Style.BackColor1.Color)
                    e.Graphics.FillRectangle(b, ClientRectangle)
                End Using
            End If
        End Sub
    End Class
End Namespace

Namespace DevComponents.DotNetBar.Controls
    ''' <summary>Titled, bordered container: draws its Text as a caption.</summary>
    Public Class GroupPanel
        Inherits Panel
        Public Property CanvasColor As Color
        Public Property ColorSchemeStyle As eDotNetBarStyle
        Public Property DisabledBackColor As Color
        ''' <summary>
        ''' DrawTitleBox is only stored here, so the caption is always plain text in the top 16
        ''' pixels. DotNetBar's GroupPanel draws a boxed title when it is set.
        ''' </summary>
        Public Property DrawTitleBox As Boolean
        Public ReadOnly Property Style As New ElementStyle
        Public ReadOnly Property StyleMouseDown As New ElementStyle
        Public ReadOnly Property StyleMouseOver As New ElementStyle
        Public Sub New()
            Style.Changed = AddressOf Invalidate
            SetStyle(ControlStyles.ResizeRedraw, True)
            Padding = New Padding(2, 18, 2, 2)
        End Sub
        Private _fore As Color
        ''' <summary>Unless set, the text colour (inherited by the children) contrasts with the background.</summary>
        Public Overrides Property ForeColor As Color
            Get
                If Not _fore.IsEmpty Then Return _fore
                Return If(BackColor.A = 255 AndAlso BackColor.GetBrightness() < 0.4F, Color.White, MyBase.ForeColor)
            End Get
            Set(value As Color)
                _fore = value : MyBase.ForeColor = value
            End Set
        End Property
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value : Invalidate()
            End Set
        End Property
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim col As Color = If(Style.BorderColor.IsEmpty, SystemColors.ControlDark, Style.BorderColor)
            Using p As New Pen(col)
                e.Graphics.DrawRectangle(p, 0, 0, Width - 1, Height - 1)
            End Using
            Dim fore As Color = If(Not Enabled, SystemColors.GrayText, If(Style.TextColor.IsEmpty, ForeColor, Style.TextColor))
            TextRenderer.DrawText(e.Graphics, Text, Font, New Rectangle(4, 1, Width - 8, 16), fore, TextFormatFlags.EndEllipsis Or TextFormatFlags.VerticalCenter)
        End Sub
    End Class
End Namespace
