' Stands in for ceTe.DynamicPDF.Text.OpenTypeFont of the commercial PDF library: a font named by its file (a
' path, or a bare Windows font file name such as "arialbd.ttf"). The font resolver (Render.vb) loads an
' existing file, and maps Windows names to Debian's Liberation/DejaVu fonts. PDFsharp always embeds (Embed kept).
Imports PdfSharp.Drawing

Namespace ceTe.DynamicPDF.Text

    Public Class OpenTypeFont
        Inherits Font
        Private ReadOnly _file As String
        Public Property Embed As Boolean = True

        Public Sub New(fontFile As String)
            _file = fontFile
        End Sub

        Friend Overrides ReadOnly Property FamilyKey As String
            Get
                Return _file
            End Get
        End Property

        Public ReadOnly Property Name As String
            Get
                Return System.IO.Path.GetFileNameWithoutExtension(_file)
            End Get
        End Property

        Public Function GetTextWidth(text As String, size As Single) As Single
            If String.IsNullOrEmpty(text) Then Return 0
            Using g = XGraphics.CreateMeasureContext(New XSize(1000, 1000), XGraphicsUnit.Point, XPageDirection.Downwards)
                Return CSng(g.MeasureString(text, ToX(size)).Width)
            End Using
        End Function
    End Class

End Namespace
