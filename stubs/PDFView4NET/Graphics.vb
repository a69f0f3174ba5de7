' Stand-in for O2S.Components.PDFView4NET.Graphics and .Graphics.Barcodes (PDF viewer component): colours and
' the QR barcode; the QR matrix comes from QRCoder and is drawn with PDFsharp.
Imports PdfSharp.Drawing
Imports QRCoder

Namespace O2S.Components.PDFView4NET.Graphics

    Public MustInherit Class PDFColor
        Friend MustOverride Function ToXColor() As XColor
        Friend MustOverride Function ToColor() As Color
    End Class

    Public Class PDFRgbColor
        Inherits PDFColor
        Private ReadOnly _c As Color
        Public Sub New(color As Color)
            _c = color
        End Sub
        Friend Overrides Function ToXColor() As XColor
            Return XColor.FromArgb(_c.A, _c.R, _c.G, _c.B)
        End Function
        Friend Overrides Function ToColor() As Color
            Return _c
        End Function
    End Class

    ''' <summary>CMYK colour, each component 0 to 1.</summary>
    Public Class PDFCmykColor
        Inherits PDFColor
        Private ReadOnly _c, _m, _y, _k As Double
        Public Sub New(c As Double, m As Double, y As Double, k As Double)
            _c = c : _m = m : _y = y : _k = k
        End Sub
        Friend Overrides Function ToXColor() As XColor
            Return XColor.FromCmyk(_c, _m, _y, _k)
        End Function
        Friend Overrides Function ToColor() As Color
            Return Color.FromArgb(CInt(255 * (1 - _c) * (1 - _k)), CInt(255 * (1 - _m) * (1 - _k)), CInt(255 * (1 - _y) * (1 - _k)))
        End Function
    End Class
End Namespace

Namespace O2S.Components.PDFView4NET.Graphics.Barcodes

    Public Enum QRErrorCorrectionLevel
        L
        M
        Q
        H
    End Enum

    Public Enum QRCharacterSet
        ISO8859_1 = 1
        ISO8859_2
        ISO8859_3
        ISO8859_4
        ISO8859_5
        ISO8859_6
        ISO8859_7
        ISO8859_8
        ISO8859_9
    End Enum

    Public MustInherit Class PDFBarcode
        Public Property BarColor As PDFColor = New PDFRgbColor(Color.Black)
        Public Property BackColor As PDFColor
        ''' <summary>Module size in points.</summary>
        Public Property XDimension As Double = 1
        Public Property Data As String = ""

        Public MustOverride ReadOnly Property Width As Double
        Public MustOverride ReadOnly Property Height As Double
        ''' <summary>Dark modules, row by row (quiet zone included).</summary>
        Protected MustOverride Function Matrix() As List(Of BitArray)

        Friend Function Copy() As PDFBarcode
            Return CType(MemberwiseClone(), PDFBarcode)
        End Function

        ''' <summary>Draws the symbol scaled to the rectangle (points, top-left origin).</summary>
        Friend Sub DrawTo(g As XGraphics, x As Double, y As Double, w As Double, h As Double)
            Dim m = Matrix()
            If BackColor IsNot Nothing Then g.DrawRectangle(New XSolidBrush(BackColor.ToXColor()), x, y, w, h)
            Dim brush As New XSolidBrush(BarColor.ToXColor())
            ForEachRun(m, Sub(r, c0, c1) g.DrawRectangle(brush, x + c0 * w / m.Count, y + r * h / m.Count, (c1 - c0) * w / m.Count, h / m.Count))
        End Sub

        Friend Sub Paint(g As System.Drawing.Graphics, r As RectangleF)
            Dim m = Matrix()
            If BackColor IsNot Nothing Then
                Using b As New SolidBrush(BackColor.ToColor())
                    g.FillRectangle(b, r)
                End Using
            End If
            Using b As New SolidBrush(BarColor.ToColor())
                ForEachRun(m, Sub(row, c0, c1) g.FillRectangle(b, CSng(r.X + c0 * r.Width / m.Count), CSng(r.Y + row * r.Height / m.Count), CSng((c1 - c0) * r.Width / m.Count), CSng(r.Height / m.Count)))
            End Using
        End Sub

        ''' <summary>Calls draw(row, firstColumn, endColumn) for each horizontal run of dark modules.</summary>
        Private Shared Sub ForEachRun(m As List(Of BitArray), draw As Action(Of Integer, Integer, Integer))
            For row = 0 To m.Count - 1
                Dim c = 0
                While c < m(row).Length
                    If m(row)(c) Then
                        Dim c0 = c
                        While c < m(row).Length AndAlso m(row)(c)
                            c += 1
                        End While
                        draw(row, c0, c)
                    Else
                        c += 1
                    End If
                End While
            Next
        End Sub
    End Class

    ''' <summary>A QR code of Data in the chosen character set and error correction level.</summary>
    Public Class PDFQRBarcode
        Inherits PDFBarcode
        Public Property CharacterSet As QRCharacterSet = QRCharacterSet.ISO8859_1
        Public Property ErrorCorrectionLevel As QRErrorCorrectionLevel = QRErrorCorrectionLevel.M

        Public Overrides ReadOnly Property Width As Double
            Get
                Return Matrix().Count * XDimension
            End Get
        End Property

        Public Overrides ReadOnly Property Height As Double
            Get
                Return Width
            End Get
        End Property

        Protected Overrides Function Matrix() As List(Of BitArray)
            Dim ecc = CType([Enum].Parse(GetType(QRCodeGenerator.ECCLevel), ErrorCorrectionLevel.ToString()), QRCodeGenerator.ECCLevel)
            Using gen As New QRCodeGenerator()
                Select Case CharacterSet
                    Case QRCharacterSet.ISO8859_1
                        Return gen.CreateQrCode(Data, ecc, False, False, QRCodeGenerator.EciMode.Default).ModuleMatrix
                    Case QRCharacterSet.ISO8859_2
                        Return gen.CreateQrCode(Data, ecc, False, False, QRCodeGenerator.EciMode.Iso8859_2).ModuleMatrix
                    Case Else
                        Dim bytes = System.Text.Encoding.GetEncoding("iso-8859-" & CInt(CharacterSet)).GetBytes(Data)
                        Return gen.CreateQrCode(bytes, ecc).ModuleMatrix
                End Select
            End Using
        End Function
    End Class
End Namespace
