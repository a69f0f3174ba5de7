' Stands in for ceTe.DynamicPDF.Text.OpenTypeFont of the commercial PDF library: a font given by its file (a
' path, or a bare Windows font file name such as "arialbd.ttf") or by the file's bytes. The font resolver
' (Render.vb) loads an existing file or the bytes, and maps Windows names to Debian's Liberation/DejaVu fonts.
' PDFsharp always embeds (Embed is kept only).
Imports PdfSharp.Drawing

Namespace ceTe.DynamicPDF.Text

    Public Class OpenTypeFont
        Inherits Font
        Private ReadOnly _file As String
        Public Property Embed As Boolean = True

        Private ReadOnly _name As String

        ''' <summary>An existing file must be a TrueType/OpenType font (its full name is read); a bare Windows
        ''' name such as "arialbd.ttf" that is not a file goes to the font resolver.</summary>
        Public Sub New(fontFile As String)
            _file = fontFile
            _name = If(File.Exists(fontFile), ReadFullName(File.ReadAllBytes(fontFile)), System.IO.Path.GetFileNameWithoutExtension(fontFile))
        End Sub

        ''' <summary>A font from its file's bytes (e.g. a resource), handed to the font resolver under a key.</summary>
        Public Sub New(fontData As Byte())
            _name = ReadFullName(fontData)
            SyncLock Memory
                _file = "mem:" & Memory.Count
                Memory(_file) = fontData
            End SyncLock
        End Sub

        Friend Shared ReadOnly Memory As New Dictionary(Of String, Byte())

        ''' <summary>Name ID 4 (full font name) of the sfnt 'name' table, Windows Unicode or Macintosh Roman.</summary>
        Private Shared Function ReadFullName(b As Byte()) As String
            Dim U16 = Function(o As Integer) (CInt(b(o)) << 8) Or b(o + 1)
            Dim tag = System.Text.Encoding.ASCII.GetString(b, 0, 4)
            If tag <> "OTTO" AndAlso tag <> "true" AndAlso Not (b(0) = 0 AndAlso b(1) = 1 AndAlso b(2) = 0 AndAlso b(3) = 0) Then Throw New FormatException("Not a TrueType/OpenType font.")
            For t = 0 To U16(4) - 1
                Dim r = 12 + 16 * t
                If System.Text.Encoding.ASCII.GetString(b, r, 4) <> "name" Then Continue For
                Dim tbl = (U16(r + 8) << 16) Or U16(r + 10)
                Dim strings = tbl + U16(tbl + 4), found As String = Nothing
                For i = 0 To U16(tbl + 2) - 1
                    Dim e = tbl + 6 + 12 * i
                    If U16(e + 6) <> 4 Then Continue For
                    Dim off = strings + U16(e + 10), len = U16(e + 8)
                    If U16(e) = 3 Then Return System.Text.Encoding.BigEndianUnicode.GetString(b, off, len)
                    If U16(e) = 1 AndAlso found Is Nothing Then found = System.Text.Encoding.ASCII.GetString(b, off, len)
                Next
                If found IsNot Nothing Then Return found
            Next
            Throw New FormatException("The font has no name.")
        End Function

        Friend Overrides ReadOnly Property FamilyKey As String
            Get
                Return _file
            End Get
        End Property

        Public ReadOnly Property Name As String
            Get
                Return _name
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
