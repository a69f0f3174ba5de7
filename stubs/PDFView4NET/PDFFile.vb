' Stand-in for O2S.Components.PDFRender4NET.PDFFile (PDF renderer): opens a PDF with PDFsharp for its page count
' and sizes; a page "rendered" to a bitmap is a white bitmap of the page's pixel size at the asked resolution.
Imports PdfSharp.Pdf.IO

Namespace O2S.Components.PDFRender4NET

    Public Class PDFFile
        Implements IDisposable
        Private ReadOnly _sizes As New List(Of SizeF)

        Private Sub New()
        End Sub

        Public Shared Function Open(fileName As String) As PDFFile
            Dim f As New PDFFile()
            Using doc = PdfReader.Open(fileName, PdfDocumentOpenMode.Import)
                For Each pg As PdfSharp.Pdf.PdfPage In doc.Pages
                    f._sizes.Add(New SizeF(CSng(pg.Width.Point), CSng(pg.Height.Point)))
                Next
            End Using
            Return f
        End Function

        Public Property SerialNumber As String

        Public ReadOnly Property PageCount As Integer
            Get
                Return _sizes.Count
            End Get
        End Property

        ''' <summary>A white bitmap of page pageIndex (0-based) at dpi dots per inch.</summary>
        Public Function GetPageImage(pageIndex As Integer, dpi As Double) As Bitmap
            Dim s = _sizes(pageIndex)
            Dim bmp As New Bitmap(Math.Max(1, CInt(Math.Round(s.Width * dpi / 72))), Math.Max(1, CInt(Math.Round(s.Height * dpi / 72))))
            bmp.SetResolution(CSng(dpi), CSng(dpi))
            Using g = System.Drawing.Graphics.FromImage(bmp)
                g.Clear(Color.White)
            End Using
            Return bmp
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            _sizes.Clear()
        End Sub
    End Class
End Namespace
