' Stands in for ceTe.DynamicPDF (Document, Page, page sizes and boxes, colours, line styles, alignment, fonts):
' the commercial PDF-creation library, which can't be had. Pages and elements are kept as plain objects and
' drawn through PDFsharp 6.2.4 each time Document.Draw is called (a fresh PDFsharp document per Draw).
' Not mapped exactly: Producer is written by PDFsharp as "PDFsharp ... (Original: x)"; AddLicense only keeps
' the key; one colour mode per document (CMYK), so RGB colours are written converted to CMYK.
Imports PdfSharp.Pdf

Namespace ceTe.DynamicPDF

    Public Enum PdfVersion
        v1_3 = 13
        v1_4 = 14
        v1_5 = 15
        v1_6 = 16
    End Enum

    Public Enum PageSize
        Letter
    End Enum

    Public Enum PageOrientation
        Portrait
    End Enum

    Public Enum TextAlign
        Left = 0
        Center = 1
        Right = 2
    End Enum

    Public Enum VAlign
        Top = 0
        Center = 1
        Bottom = 2
    End Enum

    Public Class Document
        Public Shared Property DefaultPdfVersion As PdfVersion = PdfVersion.v1_4
        Private Shared _licenseKey As String
        Public Property Author As String
        Public Property Title As String
        Public Property Subject As String
        Public Property Keywords As String
        Public Property Creator As String
        Public Property Producer As String
        Public Property PdfVersion As PdfVersion = DefaultPdfVersion
        Public ReadOnly Property Pages As New PageList()
        Friend PdfX As Integer

        ''' <summary>PDF/X version of an opened input document (see Merger.vb); 0 for a new document.</summary>
        Public ReadOnly Property PdfXVersion As Integer
            Get
                Return PdfX
            End Get
        End Property

        ''' <summary>Keeps the key; grants nothing.</summary>
        Public Shared Function AddLicense(key As String) As Boolean
            _licenseKey = key
            Return False
        End Function

        Public Sub Draw(filePath As String)
            Dim doc = Render.BuildDocument(Me)      ' built before the file is opened: an input may be overwritten
            Using fs As New FileStream(filePath, FileMode.Create, FileAccess.Write)
                doc.Save(fs, False)
            End Using
        End Sub

        Public Sub Draw(stream As Stream)
            Dim doc = Render.BuildDocument(Me)
            doc.Save(stream, False)
            If stream.CanSeek Then stream.Position = 0
        End Sub
    End Class

    Public Class PageList
        Inherits List(Of Page)
    End Class

    Public Class Page
        Public Property Dimensions As PageDimensions
        Public Property Rotate As Integer
        Public ReadOnly Property Elements As New Group()

        Public Sub New()
            Me.New(PageSize.Letter, PageOrientation.Portrait, 0)
        End Sub

        ''' <summary>Double parameters, so that numbers of any type pick this overload over the PageSize one.</summary>
        Public Sub New(width As Double, height As Double, margin As Double)
            Dimensions = New PageDimensions(CSng(width), CSng(height), CSng(margin))
        End Sub

        Public Sub New(size As PageSize, orientation As PageOrientation, margin As Single)
            ' Both the size and the orientation argument are ignored here, so every page built
            ' through this overload is 612 by 792 points, whereas DynamicPDF takes the page's
            ' dimensions from the size and orientation passed in.
            Dimensions = New PageDimensions(612, 792, margin)      ' Letter, portrait: the only size the program asks for
        End Sub
    End Class

    ''' <summary>A box in page coordinates, top-left based (Top &lt; Bottom).</summary>
    Public Class Dimensions
        Public Property Left As Single
        Public Property Top As Single
        Public Property Right As Single
        Public Property Bottom As Single

        Public Sub New(left As Single, top As Single, right As Single, bottom As Single)
            Me.Left = left : Me.Top = top : Me.Right = right : Me.Bottom = bottom
        End Sub

        Public Property Width As Single
            Get
                Return Right - Left
            End Get
            Set(value As Single)
                Right = Left + value
            End Set
        End Property

        Public Property Height As Single
            Get
                Return Bottom - Top
            End Get
            Set(value As Single)
                Bottom = Top + value
            End Set
        End Property

        Friend Function Copy() As Dimensions
            Return New Dimensions(Left, Top, Right, Bottom)
        End Function
    End Class

    Public Class AreaDimensions
        Protected _edge As Dimensions

        Public Overridable Property Width As Single
            Get
                Return _edge.Width
            End Get
            Set(value As Single)
                _edge.Width = value
            End Set
        End Property

        Public Overridable Property Height As Single
            Get
                Return _edge.Height
            End Get
            Set(value As Single)
                _edge.Height = value
            End Set
        End Property
    End Class

    Public Class PageDimensions
        Inherits AreaDimensions
        Private _body As Dimensions

        Public Sub New(width As Single, height As Single, margin As Single)
            _edge = New Dimensions(0, 0, width, height)
            _body = New Dimensions(margin, margin, width - margin, height - margin)
        End Sub

        Protected Sub New(edge As Dimensions, body As Dimensions)
            _edge = edge.Copy() : _body = body.Copy()
        End Sub

        Public ReadOnly Property Edge As Dimensions
            Get
                Return _edge
            End Get
        End Property

        Public ReadOnly Property Body As Dimensions
            Get
                Return _body
            End Get
        End Property
    End Class

    Public Class ExtendedPageDimensions
        Inherits PageDimensions
        Public ReadOnly Property BleedBox As Dimensions
        Public ReadOnly Property TrimBox As Dimensions
        Friend ReadOnly Property ArtBox As Dimensions
        Public ReadOnly Property CropBox As Dimensions

        Public Sub New(edge As Dimensions, body As Dimensions)
            Me.New(edge, edge, edge, edge, body)
        End Sub

        Public Sub New(edge As Dimensions, bleedBox As Dimensions, trimBox As Dimensions, artBox As Dimensions, body As Dimensions)
            MyBase.New(edge, body)
            Me.BleedBox = bleedBox.Copy() : Me.TrimBox = trimBox.Copy() : Me.ArtBox = artBox.Copy()
            CropBox = edge.Copy()
        End Sub

        Public ReadOnly Property MediaBox As Dimensions
            Get
                Return Edge
            End Get
        End Property
    End Class

    ''' <summary>Base of everything that goes into Page.Elements; drawn only at Document.Draw.</summary>
    Public MustInherit Class PageElement
        Friend MustOverride Sub DrawOn(ctx As DrawContext)
    End Class

    ''' <summary>An ordered list of page elements (Page.Elements, or a nested group).</summary>
    Public Class Group
        Inherits PageElement
        Friend ReadOnly Items As New List(Of PageElement)

        Public Sub Add(element As PageElement)
            Items.Add(element)
        End Sub

        Friend ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Friend Overrides Sub DrawOn(ctx As DrawContext)
            For Each e In Items
                e.DrawOn(ctx)
            Next
        End Sub
    End Class

    Public MustInherit Class Color
        Friend MustOverride Function ToX() As PdfSharp.Drawing.XColor
    End Class

    Public Class CmykColor
        Inherits Color
        Friend ReadOnly Property C As Single
        Friend ReadOnly Property M As Single
        Friend ReadOnly Property Y As Single
        Friend ReadOnly Property K As Single

        Public Sub New(c As Single, m As Single, y As Single, k As Single)
            Me.C = c : Me.M = m : Me.Y = y : Me.K = k
        End Sub

        Friend Overrides Function ToX() As PdfSharp.Drawing.XColor
            Return PdfSharp.Drawing.XColor.FromCmyk(C, M, Y, K)
        End Function
    End Class

    Public Class RgbColor
        Inherits Color
        Public ReadOnly Property R As Single
        Public ReadOnly Property G As Single
        Public ReadOnly Property B As Single

        Public Sub New(r As Single, g As Single, b As Single)
            Me.R = r : Me.G = g : Me.B = b
        End Sub

        Friend Overrides Function ToX() As PdfSharp.Drawing.XColor
            Return PdfSharp.Drawing.XColor.FromArgb(CInt(R * 255), CInt(G * 255), CInt(B * 255))
        End Function

        Private Shared Function N(c As System.Drawing.Color) As RgbColor
            Return New RgbColor(c.R / 255.0F, c.G / 255.0F, c.B / 255.0F)
        End Function

        Public Shared ReadOnly Property Red As RgbColor = N(System.Drawing.Color.Red)
        Public Shared ReadOnly Property Black As RgbColor = N(System.Drawing.Color.Black)
        Public Shared ReadOnly Property White As RgbColor = N(System.Drawing.Color.White)
        Public Shared ReadOnly Property Silver As RgbColor = N(System.Drawing.Color.Silver)
        Public Shared ReadOnly Property Gold As RgbColor = N(System.Drawing.Color.Gold)
        Public Shared ReadOnly Property Orange As RgbColor = N(System.Drawing.Color.Orange)
        Public Shared ReadOnly Property DeepSkyBlue As RgbColor = N(System.Drawing.Color.DeepSkyBlue)
        Public Shared ReadOnly Property LightGreen As RgbColor = N(System.Drawing.Color.LightGreen)
        Public Shared ReadOnly Property DarkOrange As RgbColor = N(System.Drawing.Color.DarkOrange)
        Public Shared ReadOnly Property Green As RgbColor = N(System.Drawing.Color.Green)
        Public Shared ReadOnly Property LightGrey As RgbColor = N(System.Drawing.Color.LightGray)
        Public Shared ReadOnly Property LightSkyBlue As RgbColor = N(System.Drawing.Color.LightSkyBlue)
        Public Shared ReadOnly Property Maroon As RgbColor = N(System.Drawing.Color.Maroon)
        Public Shared ReadOnly Property Olive As RgbColor = N(System.Drawing.Color.Olive)
        Public Shared ReadOnly Property Purple As RgbColor = N(System.Drawing.Color.Purple)
        Public Shared ReadOnly Property RoyalBlue As RgbColor = N(System.Drawing.Color.RoyalBlue)
        Public Shared ReadOnly Property Sienna As RgbColor = N(System.Drawing.Color.Sienna)
        Public Shared ReadOnly Property SteelBlue As RgbColor = N(System.Drawing.Color.SteelBlue)
        Public Shared ReadOnly Property Teal As RgbColor = N(System.Drawing.Color.Teal)
    End Class

    Public Class Grayscale
        Inherits Color
        Friend ReadOnly Property Level As Single

        Public Sub New(level As Single)
            Me.Level = level
        End Sub

        Friend Overrides Function ToX() As PdfSharp.Drawing.XColor
            Return PdfSharp.Drawing.XColor.FromGrayScale(Level)
        End Function

        Public Shared ReadOnly Property Black As Grayscale = New Grayscale(0)
        Public Shared ReadOnly Property White As Grayscale = New Grayscale(1)
    End Class

    ''' <summary>A separation colour; written as a real /Separation colour space for lines, rectangles,
    ''' circles and paths; text in a spot colour is written in the ink's alternate CMYK colour.</summary>
    Public Class SpotColor
        Inherits Color
        Friend ReadOnly Property Tint As Single
        Friend ReadOnly Property Ink As SpotColorInk

        Public Sub New(tint As Single, ink As SpotColorInk)
            Me.Tint = tint : Me.Ink = ink
        End Sub

        Friend Overrides Function ToX() As PdfSharp.Drawing.XColor
            Dim a = Ink.Alternate
            Return PdfSharp.Drawing.XColor.FromCmyk(a.C * Tint, a.M * Tint, a.Y * Tint, a.K * Tint)
        End Function
    End Class

    Public Class SpotColorInk
        Public ReadOnly Property Name As String
        Friend ReadOnly Alternate As CmykColor

        Public Sub New(name As String, alternate As Color)
            Me.Name = name
            Dim cm = TryCast(alternate, CmykColor)
            If cm Is Nothing AndAlso alternate IsNot Nothing Then
                Dim x = alternate.ToX()
                cm = New CmykColor(CSng(x.C), CSng(x.M), CSng(x.Y), CSng(x.K))
            End If
            Me.Alternate = If(cm, New CmykColor(0, 0, 0, 1))
        End Sub
    End Class

    ''' <summary>Dash patterns in points: Dash 3 on 3 off, DashLarge 6 on 6 off (the original's values are not known).</summary>
    Public Class LineStyle
        Friend ReadOnly Pattern As Double()

        Private Sub New(pattern As Double())
            Me.Pattern = pattern
        End Sub

        Public Shared ReadOnly Property Solid As New LineStyle(Nothing)
        Public Shared ReadOnly Property Dash As New LineStyle(New Double() {3, 3})
        Public Shared ReadOnly Property DashLarge As New LineStyle(New Double() {6, 6})
    End Class

    ''' <summary>A font; the standard fonts map to Liberation (metric-compatible) through the font resolver.</summary>
    Public MustInherit Class Font
        Friend MustOverride ReadOnly Property FamilyKey As String

        Private Class StandardFont
            Inherits Font
            Private ReadOnly _key As String
            Public Sub New(key As String)
                _key = key
            End Sub
            Friend Overrides ReadOnly Property FamilyKey As String
                Get
                    Return _key
                End Get
            End Property
        End Class

        Public Shared ReadOnly Property Helvetica As Font = New StandardFont("Helvetica")

        Friend Function ToX(size As Single, Optional underline As Boolean = False) As PdfSharp.Drawing.XFont
            Render.EnsureFonts()
            Return New PdfSharp.Drawing.XFont(FamilyKey, size, If(underline, PdfSharp.Drawing.XFontStyleEx.Underline, PdfSharp.Drawing.XFontStyleEx.Regular))
        End Function
    End Class

End Namespace
