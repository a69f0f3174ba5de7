' Stands in for ceTe.DynamicPDF.PageElements (Line, Rectangle, Circle, Path, LineSubPath, Label, TextArea, Image,
' Table/Row/TableCell) of the commercial PDF library. Each element keeps its values and is drawn through
' PDFsharp at Document.Draw. Angle turns an element clockwise about its (X, Y) point.
' Nearest work: tables are drawn by hand (cells laid out left to right, rows top to bottom, text in one line);
' text in a spot colour is written in the ink's alternate CMYK colour.
Imports PdfSharp.Drawing

Namespace ceTe.DynamicPDF.PageElements

    Public Class Line
        Inherits PageElement
        Friend Property X1 As Single
        Friend Property Y1 As Single
        Friend Property X2 As Single
        Friend Property Y2 As Single
        Friend Property Width As Single
        Friend Property Color As Color
        Friend Property Style As LineStyle

        Public Sub New(x1 As Single, y1 As Single, x2 As Single, y2 As Single, width As Single, color As Color, Optional style As LineStyle = Nothing)
            Me.X1 = x1 : Me.Y1 = y1 : Me.X2 = x2 : Me.Y2 = y2 : Me.Width = width : Me.Color = color : Me.Style = style
        End Sub

        Friend Overrides Sub DrawOn(ctx As DrawContext)
            ctx.DrawShape({New XPoint(X1, Y1), New XPoint(X2, Y2)}, False, 0, Color, Width, Style, Nothing, 0, 0, 0)
        End Sub
    End Class

    Public Class Rectangle
        Inherits PageElement
        Public Property X As Single
        Public Property Y As Single
        Public Property Width As Single
        Public Property Height As Single
        Public Property Angle As Single
        Friend Property BorderColor As Color
        Friend Property FillColor As Color
        Friend Property BorderWidth As Single
        Friend Property BorderStyle As LineStyle

        ''' <summary>(x, y, w, h, borderWidth, fillColor): a filled rectangle with the given border width.</summary>
        Public Sub New(x As Single, y As Single, width As Single, height As Single, borderWidth As Single, fillColor As Color)
            Me.New(x, y, width, height, Nothing, fillColor, borderWidth)
        End Sub

        Public Sub New(x As Single, y As Single, width As Single, height As Single, borderColor As Color, borderWidth As Single)
            Me.New(x, y, width, height, borderColor, Nothing, borderWidth)
        End Sub

        Public Sub New(x As Single, y As Single, width As Single, height As Single, borderColor As Color, fillColor As Color, borderWidth As Single)
            Me.X = x : Me.Y = y : Me.Width = width : Me.Height = height
            Me.BorderColor = borderColor : Me.FillColor = fillColor : Me.BorderWidth = borderWidth
        End Sub

        Public Sub New(x As Single, y As Single, width As Single, height As Single, borderColor As Color, borderWidth As Single, borderStyle As LineStyle)
            Me.New(x, y, width, height, borderColor, Nothing, borderWidth)
            Me.BorderStyle = borderStyle
        End Sub

        Friend Overrides Sub DrawOn(ctx As DrawContext)
            ctx.DrawShape({New XPoint(0, 0), New XPoint(Width, 0), New XPoint(Width, Height), New XPoint(0, Height)}, True, 0,
                          If(BorderWidth > 0, BorderColor, Nothing), BorderWidth, BorderStyle, FillColor, X, Y, Angle)
        End Sub
    End Class

    Public Class Circle
        Inherits PageElement
        Friend Property X As Single
        Friend Property Y As Single
        Friend Property Radius As Single
        Friend Property BorderColor As Color
        Friend Property FillColor As Color
        Friend Property BorderWidth As Single

        Public Sub New(x As Single, y As Single, radius As Single, borderColor As Color, Optional fillColor As Color = Nothing, Optional borderWidth As Single = 1)
            Me.X = x : Me.Y = y : Me.Radius = radius : Me.BorderColor = borderColor : Me.FillColor = fillColor : Me.BorderWidth = borderWidth
        End Sub

        Friend Overrides Sub DrawOn(ctx As DrawContext)
            ctx.DrawShape({New XPoint(X, Y)}, True, Radius, If(BorderWidth > 0, BorderColor, Nothing), BorderWidth, Nothing, FillColor, 0, 0, 0)
        End Sub
    End Class

    Public Class LineSubPath
        Friend Property X As Single
        Friend Property Y As Single

        Public Sub New(x As Single, y As Single)
            Me.X = x : Me.Y = y
        End Sub
    End Class

    Public Class Path
        Inherits PageElement
        Friend Property X As Single
        Friend Property Y As Single
        Friend Property LineWidth As Single
        Friend Property LineColor As Color
        Friend Property FillColor As Color
        Friend Property LineStyle As LineStyle
        Public Property ClosePath As Boolean
        Public ReadOnly Property SubPaths As New List(Of LineSubPath)

        Public Sub New(x As Single, y As Single, lineColor As Color, fillColor As Color, lineWidth As Single, lineStyle As LineStyle, closePath As Boolean)
            Me.X = x : Me.Y = y : Me.LineColor = lineColor : Me.FillColor = fillColor
            Me.LineWidth = lineWidth : Me.LineStyle = lineStyle : Me.ClosePath = closePath
        End Sub

        Friend Overrides Sub DrawOn(ctx As DrawContext)
            Dim pts As New List(Of XPoint) From {New XPoint(X, Y)}
            For Each s In SubPaths
                pts.Add(New XPoint(s.X, s.Y))
            Next
            ctx.DrawShape(pts.ToArray(), ClosePath, 0, If(LineWidth > 0, LineColor, Nothing), LineWidth, LineStyle, FillColor, 0, 0, 0)
        End Sub
    End Class

    Public Class Label
        Inherits PageElement
        Public Property Text As String
        Public Property X As Single
        Public Property Y As Single
        Public Property Width As Single
        Friend Property Height As Single
        Public Property Angle As Single
        Friend Property Font As Font
        Friend Property FontSize As Single
        Friend Property TextColor As Color
        Public Property Align As TextAlign = TextAlign.Left
        Public Property VAlign As VAlign = VAlign.Top
        Public Property Underline As Boolean

        Public Sub New(text As String, x As Single, y As Single, width As Single, height As Single, font As Font, fontSize As Single, align As TextAlign, color As Color)
            Me.Text = text : Me.X = x : Me.Y = y : Me.Width = width : Me.Height = height
            Me.Font = font : Me.FontSize = fontSize : Me.Align = align : TextColor = color
        End Sub

        Public Sub New(text As String, x As Single, y As Single, width As Single, height As Single, font As Font, fontSize As Single, color As Color)
            Me.New(text, x, y, width, height, font, fontSize, TextAlign.Left, color)
        End Sub

        Friend Overrides Sub DrawOn(ctx As DrawContext)
            ctx.DrawText(Text, X, Y, Width, Height, Angle, Font, FontSize, TextColor, Align, VAlign, Underline, False)
        End Sub
    End Class

    Public Class TextArea
        Inherits PageElement
        Friend Property Text As String
        Friend Property X As Single
        Friend Property Y As Single
        Public Property Width As Single
        Friend Property Height As Single
        Friend Property Font As Font
        Friend Property FontSize As Single
        Friend Property TextColor As Color

        Public Sub New(text As String, x As Single, y As Single, width As Single, height As Single, font As Font, fontSize As Single, color As Color)
            Me.Text = text : Me.X = x : Me.Y = y : Me.Width = width : Me.Height = height
            Me.Font = font : Me.FontSize = fontSize : TextColor = color
        End Sub

        Friend Overrides Sub DrawOn(ctx As DrawContext)
            ctx.DrawText(Text, X, Y, Width, Height, 0, Font, FontSize, TextColor, TextAlign.Left, VAlign.Top, False, True)
        End Sub
    End Class

    ''' <summary>A raster image; at scale 1 one pixel is one point (the program sizes pages as Width / dpi × 72).</summary>
    Public Class Image
        Inherits PageElement
        Private ReadOnly _data As Imaging.ImageData
        Public Property X As Single
        Public Property Y As Single
        Public Property Angle As Single
        Public Property ScaleX As Single = 1
        Public Property ScaleY As Single = 1

        Public Sub New(data As Imaging.ImageData, x As Single, y As Single)
            _data = data : Me.X = x : Me.Y = y
        End Sub

        Public Sub New(bitmap As System.Drawing.Bitmap, x As Single, y As Single)
            Me.New(Imaging.ImageData.FromBitmap(bitmap), x, y)
        End Sub

        Public ReadOnly Property HorizontalDpi As Single
            Get
                Return _data.HorizontalDpi
            End Get
        End Property

        Public ReadOnly Property VerticalDpi As Single
            Get
                Return _data.VerticalDpi
            End Get
        End Property

        Public Property Width As Single
            Get
                Return _data.PixelWidth * ScaleX
            End Get
            Set(value As Single)
                ScaleX = value / _data.PixelWidth
            End Set
        End Property

        Public Property Height As Single
            Get
                Return _data.PixelHeight * ScaleY
            End Get
            Set(value As Single)
                ScaleY = value / _data.PixelHeight
            End Set
        End Property

        Friend Overrides Sub DrawOn(ctx As DrawContext)
            Dim g = ctx.G
            Dim st = g.Save()
            g.RotateAtTransform(Angle, New XPoint(X, Y))
            Using ms As New System.IO.MemoryStream(_data.Bytes)
                Using img = XImage.FromStream(ms)
                    g.DrawImage(img, X, Y, Width, Height)
                End Using
            End Using
            g.Restore(st)
        End Sub
    End Class

    Public Class TableCell
        Friend Text As String, Font As Font, FontSize As Single, TextColor As Color, BackColor As Color, ColSpan As Integer
        Friend Inner As Table
    End Class

    Public Class CellList
        Private ReadOnly _row As Row

        Friend Sub New(row As Row)
            _row = row
        End Sub

        Public Function Add(text As String, Optional font As Font = Nothing, Optional fontSize As Single = 0, Optional textColor As Color = Nothing, Optional backColor As Color = Nothing, Optional colSpan As Integer = 1) As TableCell
            Dim c As New TableCell With {.Text = text, .Font = If(font, _row.Font), .FontSize = If(fontSize > 0, fontSize, _row.FontSize),
                .TextColor = If(textColor, _row.TextColor), .BackColor = If(backColor, _row.BackColor), .ColSpan = Math.Max(1, colSpan)}
            _row.Items.Add(c)
            Return c
        End Function

        Public Function Add(table As Table) As TableCell
            Dim c As New TableCell With {.Inner = table, .ColSpan = 1}
            _row.Items.Add(c)
            Return c
        End Function
    End Class

    Public Class Row
        Friend ReadOnly Items As New List(Of TableCell)
        Friend Font As Font, FontSize As Single, TextColor As Color, BackColor As Color
        Public Property Height As Single
        Public ReadOnly Property Cells As CellList

        Friend Sub New()
            Cells = New CellList(Me)
        End Sub
    End Class

    Public Class RowList
        Friend ReadOnly Items As New List(Of Row)

        Public Function Add(Optional height As Single = 0, Optional font As Font = Nothing, Optional fontSize As Single = 0, Optional textColor As Color = Nothing, Optional backColor As Color = Nothing) As Row
            Dim r As New Row With {.Height = height, .Font = font, .FontSize = fontSize, .TextColor = textColor, .BackColor = backColor}
            Items.Add(r)
            Return r
        End Function
    End Class

    Public Class ColumnList
        Friend ReadOnly Widths As New List(Of Single)

        Public Sub Add(width As Single)
            Widths.Add(width)
        End Sub
    End Class

    ''' <summary>A table drawn by hand: columns of the given widths, rows stacked downwards; a row of height 0
    ''' takes its font's line height plus padding. Align/VAlign place the text inside each cell.</summary>
    Public Class Table
        Inherits PageElement
        Friend Property X As Single
        Friend Property Y As Single
        Public Property Width As Single
        Public Property Height As Single
        Public Property Angle As Single
        Public Property BorderWidth As Single = 1
        Public Property Padding As Single = 2
        Public Property Align As TextAlign = TextAlign.Left
        Public Property VAlign As VAlign = VAlign.Top
        Public ReadOnly Property Columns As New ColumnList()
        Public ReadOnly Property Rows As New RowList()

        Public Sub New(x As Single, y As Single, width As Single, height As Single)
            Me.X = x : Me.Y = y : Me.Width = width : Me.Height = height
        End Sub

        Friend Function RowHeight(r As Row) As Single
            If r.Height > 0 Then Return r.Height
            Dim h As Single = 0
            For Each c In r.Items
                If c.Inner IsNot Nothing Then
                    h = Math.Max(h, c.Inner.TotalHeight())
                Else
                    h = Math.Max(h, If(c.FontSize > 0, c.FontSize, 12) * 1.2F + 2 * Padding)
                End If
            Next
            Return h
        End Function

        Friend Function TotalHeight() As Single
            Dim h As Single = 0
            For Each r In Rows.Items
                h += RowHeight(r)
            Next
            Return h
        End Function

        Friend Overrides Sub DrawOn(ctx As DrawContext)
            Dim g = ctx.G
            Dim st = g.Save()
            g.RotateAtTransform(Angle, New XPoint(X, Y))
            DrawAt(ctx, X, Y)
            g.Restore(st)
        End Sub

        Private Sub DrawAt(ctx As DrawContext, x0 As Single, y0 As Single)
            Dim y = y0
            For Each r In Rows.Items
                Dim h = RowHeight(r), x = x0, col = 0
                For Each c In r.Items
                    Dim w As Single = 0
                    For i = col To Math.Min(col + c.ColSpan, Columns.Widths.Count) - 1
                        w += Columns.Widths(i)
                    Next
                    If w = 0 Then w = Width
                    col += c.ColSpan
                    If c.BackColor IsNot Nothing Then ctx.G.DrawRectangle(New XSolidBrush(c.BackColor.ToX()), x, y, w, h)
                    If c.Inner IsNot Nothing Then      ' a nested table is placed in the cell by this table's Align/VAlign
                        Dim iw As Single = 0, ih = c.Inner.TotalHeight()
                        For Each cw In c.Inner.Columns.Widths
                            iw += cw
                        Next
                        Dim dx = If(Align = TextAlign.Center, (w - iw) / 2, If(Align = TextAlign.Right, w - iw - Padding, Padding))
                        Dim dy = If(VAlign = VAlign.Center, (h - ih) / 2, If(VAlign = VAlign.Bottom, h - ih - Padding, Padding))
                        c.Inner.DrawAt(ctx, x + dx, y + dy)
                    Else
                        ctx.DrawText(c.Text, x + Padding, y + Padding, w - 2 * Padding, h - 2 * Padding, 0, If(c.Font, Font.Helvetica),
                                     If(c.FontSize > 0, c.FontSize, 12), If(c.TextColor, Grayscale.Black), Align, VAlign, False, False)
                    End If
                    ' The grid lines are always black in this stub, while DynamicPDF tables have a
                    ' border colour that can be set.
                    If BorderWidth > 0 Then ctx.G.DrawRectangle(New XPen(XColors.Black, BorderWidth), x, y, w, h)
                    x += w
                Next
                y += h
            Next
        End Sub
    End Class

End Namespace
