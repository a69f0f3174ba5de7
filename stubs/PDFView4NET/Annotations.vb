' Stand-in for O2S.Components.PDFView4NET.Annotations (PDF viewer component): annotations held by a page.
' A barcode annotation draws its QR code into the page when the document is saved; a highlight is a coloured
' rectangle the viewer shows and lets the user move or resize.
Imports PdfSharp.Drawing
Imports O2S.Components.PDFView4NET.Graphics
Imports O2S.Components.PDFView4NET.Graphics.Barcodes

Namespace O2S.Components.PDFView4NET.Annotations

    Public MustInherit Class PDFAnnotation
        Private _rect As New PDFRectangle(0, 0, 0, 0)
        Friend Page As PDFPage

        ''' <summary>Position on the page in PDF units, y up.</summary>
        Public Property PDFRectangle As PDFRectangle
            Get
                Return _rect
            End Get
            Set(value As PDFRectangle)
                _rect = value
                If Page IsNot Nothing Then Page.Document.RaiseChanged()
            End Set
        End Property

        ''' <summary>The rectangle in points measured from the page's top-left corner (y down).</summary>
        Public ReadOnly Property DisplayRectangle As RectangleF
            Get
                Dim h = If(Page Is Nothing, 0, Page.Height)
                Return New RectangleF(CSng(_rect.LLX), CSng(h - _rect.URY), CSng(_rect.Width), CSng(_rect.Height))
            End Get
        End Property

        Friend Overridable Sub DrawTo(g As XGraphics, pageHeight As Double)
        End Sub

        ''' <summary>Paints the annotation on the viewer (r is its rectangle in pixels).</summary>
        Friend MustOverride Sub Paint(g As System.Drawing.Graphics, r As RectangleF)
    End Class

    Public Class PDFTextMarkupAnnotation
        Inherits PDFAnnotation
        Public Property Color As PDFColor

        Friend Overrides Sub Paint(g As System.Drawing.Graphics, r As RectangleF)
            Dim c = If(Color Is Nothing, System.Drawing.Color.Yellow, Color.ToColor())
            Using b As New SolidBrush(System.Drawing.Color.FromArgb(96, c)), p As New Pen(c)
                g.FillRectangle(b, r)
                g.DrawRectangle(p, r.X, r.Y, r.Width, r.Height)
            End Using
        End Sub
    End Class

    Public Class PDFHighlightAnnotation
        Inherits PDFTextMarkupAnnotation
    End Class

    Public Class PDFBarcodeAnnotation
        Inherits PDFAnnotation
        Private _barcode As PDFBarcode

        ''' <summary>The barcode as it is when assigned (the program reuses one barcode object for many annotations).</summary>
        Public Property Barcode As PDFBarcode
            Get
                Return _barcode
            End Get
            Set(value As PDFBarcode)
                _barcode = If(value Is Nothing, Nothing, value.Copy())
            End Set
        End Property

        Friend ReadOnly Property UsesCmyk As Boolean
            Get
                Return _barcode IsNot Nothing AndAlso (TypeOf _barcode.BarColor Is PDFCmykColor OrElse TypeOf _barcode.BackColor Is PDFCmykColor)
            End Get
        End Property

        Friend Overrides Sub DrawTo(g As XGraphics, pageHeight As Double)
            If _barcode IsNot Nothing Then _barcode.DrawTo(g, PDFRectangle.LLX, pageHeight - PDFRectangle.URY, PDFRectangle.Width, PDFRectangle.Height)
        End Sub

        Friend Overrides Sub Paint(g As System.Drawing.Graphics, r As RectangleF)
            If _barcode IsNot Nothing Then _barcode.Paint(g, r)
        End Sub
    End Class

    ''' <summary>Holds the annotation selected for editing.</summary>
    Public Class PDFAnnotationsView
        Public Property SelectedAnnotation As PDFAnnotation
    End Class

    ''' <summary>Only declared by the program (a field type).</summary>
    Public Class PDFImageAppearance
    End Class
End Namespace
