' Stand-in for O2S.Components.PDFView4NET (PDF viewer component): the document model. A document is loaded for
' real through PDFsharp (page count, page sizes), keeps the bytes it loaded and writes them back on Save, with
' the annotations a job added drawn into the pages (QR codes through QRCoder).
Imports System.ComponentModel
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf.IO
Imports O2S.Components.PDFView4NET.Annotations

Namespace O2S.Components.PDFView4NET

    Public Enum PDFPageLayout
        [Default]
        NotSet
        SinglePage
    End Enum

    Public Enum PDFPageMode
        [Default]
        NotSet
        None
        UseNone
    End Enum

    Public Enum PDFPageRotation
        Rotate0 = 0
        Rotate90 = 90
        Rotate180 = 180
        Rotate270 = 270
    End Enum

    ''' <summary>A rectangle in PDF units (points), given by its corners, y up.</summary>
    Public Class PDFRectangle
        Public Sub New(llx As Double, lly As Double, urx As Double, ury As Double)
            Me.LLX = Math.Min(llx, urx) : Me.LLY = Math.Min(lly, ury)
            Me.URX = Math.Max(llx, urx) : Me.URY = Math.Max(lly, ury)
        End Sub
        Public ReadOnly Property LLX As Double
        Public ReadOnly Property LLY As Double
        Public ReadOnly Property URX As Double
        Public ReadOnly Property URY As Double
        Public ReadOnly Property Width As Double
            Get
                Return URX - LLX
            End Get
        End Property
        Public ReadOnly Property Height As Double
            Get
                Return URY - LLY
            End Get
        End Property
    End Class

    ''' <summary>A loaded PDF document.</summary>
    Public Class PDFDocument
        Inherits Component
        Private _bytes As Byte()
        Private ReadOnly _pages As New List(Of PDFPage)
        Friend Event Changed As EventHandler

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Property SerialNumber As String
        ''' <summary>
        ''' PageLayout, PageMode and Metadata are only stored in this stub, and Save never writes
        ''' them into the file, whereas the component puts the layout and mode into the saved PDF's
        ''' /PageLayout and /PageMode entries.
        ''' </summary>
        Public Property PageLayout As PDFPageLayout
        Public Property PageMode As PDFPageMode
        Public Property Metadata As Object

        Public ReadOnly Property Pages As PDFPageCollection
            Get
                Return New PDFPageCollection(_pages)
            End Get
        End Property

        Public Sub Load(fileName As String)
            LoadBytes(File.ReadAllBytes(fileName))
        End Sub

        Public Sub Load(stream As Stream)
            Dim ms = TryCast(stream, MemoryStream)
            If ms IsNot Nothing Then
                LoadBytes(ms.ToArray())
            Else
                Using copy As New MemoryStream()
                    stream.CopyTo(copy)
                    LoadBytes(copy.ToArray())
                End Using
            End If
        End Sub

        Public Sub OpenFile(fileName As String)
            Load(fileName)
        End Sub

        Private Sub LoadBytes(bytes As Byte())
            Dim pages As New List(Of PDFPage)
            Using doc = PdfReader.Open(New MemoryStream(bytes), PdfDocumentOpenMode.Import)
                For Each pg As PdfSharp.Pdf.PdfPage In doc.Pages
                    Dim box = pg.MediaBox
                    pages.Add(New PDFPage(Me, box.Width, box.Height, CType(((pg.Rotate Mod 360) + 360) Mod 360, PDFPageRotation)))
                Next
            End Using
            _bytes = bytes
            _pages.Clear() : _pages.AddRange(pages)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Friend Sub RaiseChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Public Sub Close()
            _bytes = Nothing
            _pages.Clear()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

        ''' <summary>Writes the loaded file back, with changed rotations and the annotations drawn in.</summary>
        Public Sub Save(fileName As String)
            If _bytes Is Nothing Then Throw New InvalidOperationException("No document is loaded.")
            ' In this stub, only changed rotations and QR barcode annotations reach the saved
            ' file. Barcodes are drawn into the page content rather than added as PDF annotation
            ' objects as the component does, and highlight annotations are not saved at all.
            If _pages.All(Function(p) p.DrawnAnnotations.Count = 0 AndAlso Not p.RotationChanged) Then
                File.WriteAllBytes(fileName, _bytes)
                Return
            End If
            Using doc = PdfReader.Open(New MemoryStream(_bytes), PdfDocumentOpenMode.Modify)
                If _pages.Any(Function(p) p.DrawnAnnotations.Any(Function(a) a.UsesCmyk)) Then
                    doc.Options.ColorMode = PdfSharp.Pdf.PdfColorMode.Cmyk
                End If
                For i = 0 To _pages.Count - 1
                    Dim pg = doc.Pages(i)
                    If _pages(i).RotationChanged Then pg.Rotate = CInt(_pages(i).Rotation)
                    If _pages(i).DrawnAnnotations.Count > 0 Then
                        Using g = XGraphics.FromPdfPage(pg, XGraphicsPdfPageOptions.Append, XGraphicsUnit.Point, XPageDirection.Downwards)
                            For Each a In _pages(i).DrawnAnnotations
                                a.DrawTo(g, _pages(i).Height)
                            Next
                        End Using
                    End If
                Next
                doc.Save(fileName)
            End Using
        End Sub
    End Class

    Public Class PDFPageCollection
        Private ReadOnly _list As List(Of PDFPage)
        Friend Sub New(list As List(Of PDFPage))
            _list = list
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As PDFPage
            Get
                Return _list(index)
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property
    End Class

    ''' <summary>A page: its MediaBox size in points (unrotated), rotation and annotations.</summary>
    Public Class PDFPage
        Private _rotation As PDFPageRotation
        Friend RotationChanged As Boolean

        Friend Sub New(doc As PDFDocument, width As Double, height As Double, rotation As PDFPageRotation)
            Me.Document = doc : Me.Width = width : Me.Height = height : _rotation = rotation
            Annotations = New PDFAnnotationCollection(Me)
        End Sub

        Public ReadOnly Property Document As PDFDocument
        Public ReadOnly Property Width As Double
        Public ReadOnly Property Height As Double
        Public ReadOnly Property Annotations As PDFAnnotationCollection

        ''' <summary>The annotations written into the page on Save (the QR barcodes).</summary>
        Friend ReadOnly Property DrawnAnnotations As List(Of PDFBarcodeAnnotation)
            Get
                Return Annotations.OfType(Of PDFBarcodeAnnotation).Where(Function(a) a.Barcode IsNot Nothing).ToList()
            End Get
        End Property

        Public Property Rotation As PDFPageRotation
            Get
                Return _rotation
            End Get
            Set(value As PDFPageRotation)
                If value <> _rotation Then _rotation = value : RotationChanged = True
            End Set
        End Property
    End Class

    Public Class PDFAnnotationCollection
        Inherits System.Collections.ObjectModel.Collection(Of PDFAnnotation)
        Private ReadOnly _page As PDFPage

        Friend Sub New(page As PDFPage)
            _page = page
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As PDFAnnotation)
            MyBase.InsertItem(index, item)
            item.Page = _page
            _page.Document.RaiseChanged()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).Page = Nothing
            MyBase.RemoveItem(index)
            _page.Document.RaiseChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each a In Me
                a.Page = Nothing
            Next
            MyBase.ClearItems()
            _page.Document.RaiseChanged()
        End Sub
    End Class

    ''' <summary>Never used by the program; the alias to it must resolve.</summary>
    Public Class PDFMarker
    End Class
End Namespace
