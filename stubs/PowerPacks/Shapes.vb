' Stand-in for Microsoft.VisualBasic.PowerPacks (line and shape controls): a ShapeContainer control that paints
' LineShape, RectangleShape and OvalShape objects, built on System.Windows.Forms / System.Drawing.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace Microsoft.VisualBasic.PowerPacks

    ''' <summary>
    ''' Only Transparent and Solid are defined in this stub, so SimpleShape.Draw paints a fill only
    ''' for Solid. The library's FillStyle also names hatch patterns, which this stub cannot draw.
    ''' </summary>
    Public Enum FillStyle
        Transparent = 0
        Solid = 1
    End Enum

    Public Enum BackStyle
        Transparent = 0
        Opaque = 1
    End Enum

    ''' <summary>A transparent control that paints its shapes, in order.</summary>
    Public Class ShapeContainer
        Inherits Control
        Private ReadOnly _shapes As New ShapeCollection(Me)

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
            BackColor = Color.Transparent
        End Sub

        Public ReadOnly Property Shapes As ShapeCollection
            Get
                Return _shapes
            End Get
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
            For Each s As Shape In _shapes
                If s.Visible Then s.Draw(e.Graphics)
            Next
        End Sub
    End Class

    Public Class ShapeCollection
        Inherits System.Collections.ObjectModel.Collection(Of Shape)
        Private ReadOnly _owner As ShapeContainer

        Friend Sub New(owner As ShapeContainer)
            _owner = owner
        End Sub

        Public Sub AddRange(shapes As Shape())
            For Each s As Shape In shapes
                Add(s)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As Shape)
            MyBase.InsertItem(index, item)
            item.Parent = _owner
            _owner.Invalidate()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).Parent = Nothing
            MyBase.RemoveItem(index)
            _owner.Invalidate()
        End Sub
    End Class

    Public MustInherit Class Shape
        Inherits Component
        Private _visible As Boolean = True
        Private _borderColor As Color = SystemColors.WindowText
        Private _borderWidth As Integer = 1
        Private _borderStyle As DashStyle = DashStyle.Solid

        Public Property Name As String
        Public Property Parent As ShapeContainer

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value : Redraw()
            End Set
        End Property

        Public Property BorderColor As Color
            Get
                Return _borderColor
            End Get
            Set(value As Color)
                _borderColor = value : Redraw()
            End Set
        End Property

        Public Property BorderWidth As Integer
            Get
                Return _borderWidth
            End Get
            Set(value As Integer)
                _borderWidth = value : Redraw()
            End Set
        End Property

        Public Property BorderStyle As DashStyle
            Get
                Return _borderStyle
            End Get
            Set(value As DashStyle)
                _borderStyle = value : Redraw()
            End Set
        End Property

        Protected Sub Redraw()
            If Parent IsNot Nothing Then Parent.Invalidate()
        End Sub

        Protected Function MakePen() As Pen
            Return New Pen(_borderColor, _borderWidth) With {.DashStyle = If(_borderStyle = DashStyle.Custom, DashStyle.Solid, _borderStyle)}
        End Function

        Friend MustOverride Sub Draw(g As Graphics)
    End Class

    Public Class LineShape
        Inherits Shape
        Private _p1, _p2 As Point

        Public Property StartPoint As Point
            Get
                Return _p1
            End Get
            Set(value As Point)
                _p1 = value : Redraw()
            End Set
        End Property

        Public Property EndPoint As Point
            Get
                Return _p2
            End Get
            Set(value As Point)
                _p2 = value : Redraw()
            End Set
        End Property

        Public Property X1 As Integer
            Get
                Return _p1.X
            End Get
            Set(value As Integer)
                StartPoint = New Point(value, _p1.Y)
            End Set
        End Property

        Public Property Y1 As Integer
            Get
                Return _p1.Y
            End Get
            Set(value As Integer)
                StartPoint = New Point(_p1.X, value)
            End Set
        End Property

        Public Property X2 As Integer
            Get
                Return _p2.X
            End Get
            Set(value As Integer)
                EndPoint = New Point(value, _p2.Y)
            End Set
        End Property

        Public Property Y2 As Integer
            Get
                Return _p2.Y
            End Get
            Set(value As Integer)
                EndPoint = New Point(_p2.X, value)
            End Set
        End Property

        Friend Overrides Sub Draw(g As Graphics)
            Using p = MakePen()
                g.DrawLine(p, _p1, _p2)
            End Using
        End Sub
    End Class

    ''' <summary>Base of the rectangle and the oval: bounds, fill and back colours.</summary>
    Public MustInherit Class SimpleShape
        Inherits Shape
        Private _bounds As New Rectangle(0, 0, 75, 23)
        Private _fillColor As Color = Color.Transparent
        Private _fillStyle As FillStyle = FillStyle.Transparent
        Private _backColor As Color = SystemColors.Control
        Private _backStyle As BackStyle = BackStyle.Transparent

        Public Property Location As Point
            Get
                Return _bounds.Location
            End Get
            Set(value As Point)
                _bounds.Location = value : Redraw()
            End Set
        End Property

        Public Property Size As Size
            Get
                Return _bounds.Size
            End Get
            Set(value As Size)
                _bounds.Size = value : Redraw()
            End Set
        End Property

        Public Property Left As Integer
            Get
                Return _bounds.X
            End Get
            Set(value As Integer)
                Location = New Point(value, _bounds.Y)
            End Set
        End Property

        Public Property Top As Integer
            Get
                Return _bounds.Y
            End Get
            Set(value As Integer)
                Location = New Point(_bounds.X, value)
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return _bounds.Width
            End Get
            Set(value As Integer)
                Size = New Size(value, _bounds.Height)
            End Set
        End Property

        Public Property Height As Integer
            Get
                Return _bounds.Height
            End Get
            Set(value As Integer)
                Size = New Size(_bounds.Width, value)
            End Set
        End Property

        Public Property FillColor As Color
            Get
                Return _fillColor
            End Get
            Set(value As Color)
                _fillColor = value : Redraw()
            End Set
        End Property

        Public Property FillStyle As FillStyle
            Get
                Return _fillStyle
            End Get
            Set(value As FillStyle)
                _fillStyle = value : Redraw()
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return _backColor
            End Get
            Set(value As Color)
                _backColor = value : Redraw()
            End Set
        End Property

        Public Property BackStyle As BackStyle
            Get
                Return _backStyle
            End Get
            Set(value As BackStyle)
                _backStyle = value : Redraw()
            End Set
        End Property

        Protected MustOverride Sub Outline(g As Graphics, b As Brush, p As Pen, r As Rectangle)

        Friend Overrides Sub Draw(g As Graphics)
            Dim r = _bounds
            If _backStyle = BackStyle.Opaque Then
                Using b As New SolidBrush(_backColor)
                    Outline(g, b, Nothing, r)
                End Using
            End If
            If _fillStyle = FillStyle.Solid Then
                Using b As New SolidBrush(_fillColor)
                    Outline(g, b, Nothing, r)
                End Using
            End If
            Using p = MakePen()
                Outline(g, Nothing, p, r)
            End Using
        End Sub
    End Class

    Public Class RectangleShape
        Inherits SimpleShape

        Protected Overrides Sub Outline(g As Graphics, b As Brush, p As Pen, r As Rectangle)
            If b IsNot Nothing Then g.FillRectangle(b, r)
            If p IsNot Nothing Then g.DrawRectangle(p, r)
        End Sub
    End Class

    Public Class OvalShape
        Inherits SimpleShape

        Protected Overrides Sub Outline(g As Graphics, b As Brush, p As Pen, r As Rectangle)
            If b IsNot Nothing Then g.FillEllipse(b, r)
            If p IsNot Nothing Then g.DrawEllipse(p, r)
        End Sub
    End Class
End Namespace
