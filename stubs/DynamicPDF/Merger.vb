' Stands in for ceTe.DynamicPDF.Merger (MergeDocument, PdfDocument, ImportedPage, ImportedPageArea,
' ImportedPageContents, ImportedPageData, MergeOptions) of the commercial PDF library. Input PDFs are read with
' PDFsharp (page count, boxes, /Rotate, version, producer); imported pages are placed as form XObjects at Draw.
' The visible box of an input page is its CropBox (else MediaBox), unturned: the program reads the page's /Rotate
' (ImportedPage.Rotate) and turns it itself. Clip values cut that
' box from each edge; what is left is placed with its top-left corner at (X, Y), scaled, then turned clockwise
' by Angle about (X, Y).
' Nearest work: PdfXVersion is derived from /GTS_PDFXVersion (0 none, 1 X-1:2001, 3 X-1a:2001, 4 X-1a:2003,
' 5 X-2, 6 X-3:2002, 7 X-3:2003, 8 X-4 and later); MergeOptions are accepted and have no effect.
Namespace ceTe.DynamicPDF.Merger

    Public Enum MergeOptions
        None = 0
    End Enum

    Public Class MergeDocument
        Inherits Document

        Public Sub New()
        End Sub

        ''' <summary>A document holding every page of the file, with the file's PDF and PDF/X versions.</summary>
        Public Sub New(filePath As String)
            Dim src = SourcePdf.Get(filePath)
            PdfVersion = CType(src.Version, PdfVersion)
            PdfX = src.PdfXVersion
            Append(filePath, 1, src.Pages.Count)
        End Sub

        Public Sub Append(document As PdfDocument, Optional options As MergeOptions = MergeOptions.None)
            For i = 1 To document.Pages.Count
                Pages.Add(New ImportedPage(document.Src, i))
            Next
        End Sub

        Public Sub Append(filePath As String, startPage As Integer, pageCount As Integer, Optional options As MergeOptions = MergeOptions.None)
            Dim src = SourcePdf.Get(filePath)
            For i = startPage To Math.Min(startPage + pageCount - 1, src.Pages.Count)
                Pages.Add(New ImportedPage(src, i))
            Next
        End Sub
    End Class

    ''' <summary>An input PDF. A password-protected file fails on Pages with "A password is required".</summary>
    Public Class PdfDocument
        Friend ReadOnly Src As SourcePdf
        Private ReadOnly _err As Exception

        Public Sub New(filePath As String)
            Try
                Src = SourcePdf.Get(filePath)
            Catch ex As Exception When ex.Message = SourcePdf.PasswordMessage
                _err = ex
            End Try
        End Sub

        Public ReadOnly Property Pages As List(Of ImportedPage)
            Get
                If _err IsNot Nothing Then Throw New Exception(_err.Message)
                Dim l As New List(Of ImportedPage)
                For i = 1 To Src.Pages.Count
                    l.Add(New ImportedPage(Src, i))
                Next
                Return l
            End Get
        End Property

        Public ReadOnly Property Producer As String
            Get
                Return If(Src Is Nothing, "", Src.Producer)
            End Get
        End Property
    End Class

    ''' <summary>A whole page of an input PDF: copied as it is at Draw, with any added elements drawn on top.
    ''' Dimensions holds its boxes (ExtendedPageDimensions, top-left based, relative to the visible box, which is
    ''' also reported as MediaBox and CropBox; a missing TrimBox/BleedBox reads as the visible box).</summary>
    Public Class ImportedPage
        Inherits Page
        Friend ReadOnly Src As SourcePdf, PageNumber As Integer

        Public Sub New(filePath As String, pageNumber As Integer)
            Me.New(SourcePdf.Get(filePath), pageNumber)
        End Sub

        Friend Sub New(src As SourcePdf, pageNumber As Integer)
            Dim sp = src.Page(pageNumber)
            Me.Src = src : Me.PageNumber = pageNumber
            Dimensions = sp.Dims()
            Rotate = sp.Rotate
        End Sub
    End Class

    Public Class ImportedPageContents
        Friend ReadOnly Src As SourcePdf, PageNumber As Integer
        Friend ReadOnly Source As SourcePage
        Public Property ClipLeft As Single
        Public Property ClipTop As Single
        Public Property ClipRight As Single
        Public Property ClipBottom As Single

        Public Sub New(filePath As String, pageNumber As Integer)
            Src = SourcePdf.Get(filePath) : Me.PageNumber = pageNumber
            Source = Src.Page(pageNumber)
        End Sub

        Friend ReadOnly Property Width As Single
            Get
                Return CSng(Source.Width) - ClipLeft - ClipRight
            End Get
        End Property

        Public ReadOnly Property Height As Single
            Get
                Return CSng(Source.Height) - ClipTop - ClipBottom
            End Get
        End Property
    End Class

    Public Class ImportedPageArea
        Inherits PageElement
        Public ReadOnly Property Contents As ImportedPageContents
        Public Property X As Single
        Public Property Y As Single
        Public Property Angle As Single
        Public Property ScaleX As Single
        Public Property ScaleY As Single

        Public Sub New(filePath As String, pageNumber As Integer, x As Single, y As Single, Optional scale As Single = 1)
            Me.New(New ImportedPageContents(filePath, pageNumber), x, y, scale)
        End Sub

        Public Sub New(contents As ImportedPageContents, x As Single, y As Single, Optional scale As Single = 1)
            Me.Contents = contents : Me.X = x : Me.Y = y : ScaleX = scale : ScaleY = scale
        End Sub

        Public Property Width As Single
            Get
                Return Contents.Width * ScaleX
            End Get
            Set(value As Single)
                ScaleX = value / Contents.Width
            End Set
        End Property

        Public Property Height As Single
            Get
                Return Contents.Height * ScaleY
            End Get
            Set(value As Single)
                ScaleY = value / Contents.Height
            End Set
        End Property

        Friend Overrides Sub DrawOn(ctx As DrawContext)
            ctx.DrawImported(Contents, X, Y, Angle, ScaleX, ScaleY)
        End Sub
    End Class

    ''' <summary>A page's contents turned by Angle as a whole page is turned by /Rotate: the turned box is placed at (X, Y).</summary>
    Public Class ImportedPageData
        Inherits ImportedPageArea

        Public Sub New(filePath As String, pageNumber As Integer, x As Single, y As Single, Optional scale As Single = 1)
            MyBase.New(filePath, pageNumber, x, y, scale)
        End Sub

        Friend Overrides Sub DrawOn(ctx As DrawContext)
            Dim a = ((CInt(Angle) Mod 360) + 360) Mod 360
            ctx.DrawImported(Contents, X + If(a = 90, Height, If(a = 180, Width, 0)), Y + If(a = 180, Height, If(a = 270, Width, 0)), Angle, ScaleX, ScaleY)
        End Sub
    End Class

End Namespace
