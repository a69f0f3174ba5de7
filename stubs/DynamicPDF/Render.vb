' Part of the stand-in for ceTe.DynamicPDF: the drawing done at Document.Draw through PDFsharp 6.2.4, the reading
' of input PDFs, and a font resolver over Debian's fonts-liberation and fonts-dejavu-core (Windows font names map
' to their metric-compatible Liberation faces). Spot colours are written as /Separation colour spaces with raw
' content operators (the registration ink, named "", becomes /All).
Imports PdfSharp.Drawing
Imports PdfSharp.Fonts
Imports PdfSharp.Pdf
Imports PdfSharp.Pdf.IO
Imports PdfSharp.Pdf.Advanced

Namespace ceTe.DynamicPDF

    ''' <summary>
    ''' BuildDocument turns a Document into a PDFsharp document page by page. Pages imported through
    ''' Merger are copied from an input file that is opened once per draw and kept in a shared
    ''' DrawJob. New pages get a MediaBox and, for extended dimensions, bleed, trim, art and crop
    ''' boxes, each flipped from top-down to PDF's bottom-up coordinates using the page height. Each
    ''' page with elements gets a DrawContext, which lends out one XGraphics for ordinary drawing
    ''' and writes spot-colour shapes as raw content operators. It disposes the XGraphics before
    ''' queuing raw operators and flushes the queue before opening a new XGraphics, so the content
    ''' keeps its drawing order; Finish must run after the elements are drawn. SourcePdf caches each
    ''' input file by full path, checked against its write time and length, and records each page's
    ''' visible box clipped to the MediaBox, while LinuxFontResolver maps font names to Liberation
    ''' or DejaVu faces found in fixed system font folders.
    ''' </summary>
    Friend Module Render
        Private _fontsSet As Boolean

        Friend Sub EnsureFonts()
            SyncLock GetType(Render)
                If _fontsSet Then Return
                If GlobalFontSettings.FontResolver Is Nothing Then GlobalFontSettings.FontResolver = New LinuxFontResolver()
                _fontsSet = True
            End SyncLock
        End Sub

        Friend Function BuildDocument(d As Document) As PdfSharp.Pdf.PdfDocument
            EnsureFonts()
            Dim out As New PdfSharp.Pdf.PdfDocument()
            out.Version = CInt(d.PdfVersion)
            out.Options.ColorMode = PdfColorMode.Cmyk
            If d.Author IsNot Nothing Then out.Info.Author = d.Author
            If d.Title IsNot Nothing Then out.Info.Title = d.Title
            If d.Subject IsNot Nothing Then out.Info.Subject = d.Subject
            If d.Keywords IsNot Nothing Then out.Info.Keywords = d.Keywords
            If d.Creator IsNot Nothing Then out.Info.Creator = d.Creator
            If d.Producer IsNot Nothing Then out.Info.Elements.SetString("/Producer", d.Producer)
            Dim job As New DrawJob()
            For Each p In d.Pages
                Dim pp As PdfPage, h As Double
                Dim ip = TryCast(p, Merger.ImportedPage)
                If ip IsNot Nothing Then
                    pp = out.AddPage(job.ImportDoc(ip.Src).Pages(ip.PageNumber - 1))
                    h = pp.Height.Point
                Else
                    pp = out.AddPage()
                    Dim dm = p.Dimensions, e = dm.Edge
                    h = e.Bottom
                    pp.MediaBox = New PdfRectangle(New XPoint(e.Left, 0), New XPoint(e.Right, e.Bottom - e.Top))
                    Dim x = TryCast(dm, ExtendedPageDimensions)
                    If x IsNot Nothing Then
                        pp.BleedBox = Box(x.BleedBox, h) : pp.TrimBox = Box(x.TrimBox, h)
                        If Not Same(x.ArtBox, e) Then pp.ArtBox = Box(x.ArtBox, h)
                        If Not Same(x.CropBox, e) Then pp.CropBox = Box(x.CropBox, h)
                    End If
                End If
                If p.Elements.Count > 0 Then
                    Dim ctx As New DrawContext(job, out, pp, h)
                    p.Elements.DrawOn(ctx)
                    ctx.Finish()
                End If
                If p.Rotate <> 0 OrElse ip Is Nothing Then pp.Rotate = p.Rotate     ' after drawing: only /Rotate is written
            Next
            Return out
        End Function

        Private Function Box(d As Dimensions, h As Double) As PdfRectangle
            Return New PdfRectangle(New XPoint(d.Left, h - d.Bottom), New XPoint(d.Right, h - d.Top))
        End Function

        Private Function Same(a As Dimensions, b As Dimensions) As Boolean
            Return a.Left = b.Left AndAlso a.Top = b.Top AndAlso a.Right = b.Right AndAlso a.Bottom = b.Bottom
        End Function
    End Module

    ''' <summary>What one Draw shares between pages: form XObjects and opened input documents.</summary>
    Friend Class DrawJob
        Private ReadOnly _forms As New Dictionary(Of SourcePdf, XPdfForm)
        Private ReadOnly _docs As New Dictionary(Of SourcePdf, PdfSharp.Pdf.PdfDocument)

        Friend Function Form(src As SourcePdf) As XPdfForm
            Dim f As XPdfForm = Nothing
            If Not _forms.TryGetValue(src, f) Then
                f = XPdfForm.FromStream(New MemoryStream(src.FormBytes()))
                _forms(src) = f
            End If
            Return f
        End Function

        Friend Function ImportDoc(src As SourcePdf) As PdfSharp.Pdf.PdfDocument
            Dim d As PdfSharp.Pdf.PdfDocument = Nothing
            If Not _docs.TryGetValue(src, d) Then
                d = PdfReader.Open(New MemoryStream(src.Bytes), PdfDocumentOpenMode.Import)
                _docs(src) = d
            End If
            Return d
        End Function
    End Class

    ''' <summary>Draws the elements of one page: XGraphics for most, raw operators where a spot colour is used.</summary>
    Friend Class DrawContext
        Friend ReadOnly Job As DrawJob, Doc As PdfSharp.Pdf.PdfDocument, Page As PdfPage, H As Double
        Private _g As XGraphics
        Private ReadOnly _raw As New System.Text.StringBuilder()
        Private ReadOnly _spaces As New Dictionary(Of String, String)

        Friend Sub New(job As DrawJob, doc As PdfSharp.Pdf.PdfDocument, page As PdfPage, h As Double)
            Me.Job = job : Me.Doc = doc : Me.Page = page : Me.H = h
        End Sub

        Friend ReadOnly Property G As XGraphics
            Get
                If _g Is Nothing Then
                    FlushRaw()
                    _g = XGraphics.FromPdfPage(Page, XGraphicsPdfPageOptions.Append)
                End If
                Return _g
            End Get
        End Property

        Friend Sub Finish()
            If _g IsNot Nothing Then _g.Dispose() : _g = Nothing
            FlushRaw()
        End Sub

        Private Sub FlushRaw()
            If _raw.Length = 0 Then Return
            Page.Contents.AppendContent().CreateStream(System.Text.Encoding.ASCII.GetBytes(_raw.ToString()))
            _raw.Clear()
        End Sub

        Private Shared Function Pen(c As Color, width As Single, style As LineStyle) As XPen
            If c Is Nothing Then Return Nothing
            Dim p As New XPen(c.ToX(), width)
            If style IsNot Nothing AndAlso style.Pattern IsNot Nothing Then p.DashPattern = Array.ConvertAll(style.Pattern, Function(v) If(width > 0, v / width, v))
            Return p
        End Function

        ''' <summary>Draws a polyline/polygon (or a circle when r &gt; 0) given in local coordinates, placed at
        ''' (x, y) and turned clockwise by angle degrees.</summary>
        Friend Sub DrawShape(pts As XPoint(), closed As Boolean, circleR As Double, stroke As Color, width As Single, style As LineStyle,
                             fill As Color, x As Double, y As Double, angle As Double)
            If stroke Is Nothing AndAlso fill Is Nothing Then Return
            If TypeOf stroke Is SpotColor OrElse TypeOf fill Is SpotColor Then
                RawShape(pts, closed, circleR, stroke, width, style, fill, x, y, angle) : Return
            End If
            Dim g = Me.G
            Dim st = g.Save()
            g.TranslateTransform(x, y)
            If angle <> 0 Then g.RotateTransform(angle)
            Dim p = Pen(stroke, width, style)
            Dim b = If(fill Is Nothing, Nothing, New XSolidBrush(fill.ToX()))
            If circleR > 0 Then
                g.DrawEllipse(p, b, pts(0).X - circleR, pts(0).Y - circleR, 2 * circleR, 2 * circleR)
            ElseIf closed OrElse b IsNot Nothing Then
                If p Is Nothing Then g.DrawPolygon(b, pts, XFillMode.Winding) Else g.DrawPolygon(p, b, pts, XFillMode.Winding)
            Else
                g.DrawLines(p, pts)
            End If
            g.Restore(st)
        End Sub

        Private Function Op(c As Color, stroke As Boolean) As String
            Dim sp = TryCast(c, SpotColor)
            If sp IsNot Nothing Then Return String.Format("/{0} {1} {2} {3} ", SpaceName(sp.Ink), If(stroke, "CS", "cs"), N(sp.Tint), If(stroke, "SCN", "scn"))
            Dim x = c.ToX()
            Return String.Format("{0} {1} {2} {3} {4} ", N(x.C), N(x.M), N(x.Y), N(x.K), If(stroke, "K", "k"))
        End Function

        Private Shared Function N(v As Double) As String
            Return Math.Round(v, 4).ToString("0.####", Globalization.CultureInfo.InvariantCulture)
        End Function

        Private Sub RawShape(pts As XPoint(), closed As Boolean, circleR As Double, stroke As Color, width As Single, style As LineStyle,
                             fill As Color, x As Double, y As Double, angle As Double)
            If _g IsNot Nothing Then _g.Dispose() : _g = Nothing
            Dim a = angle * Math.PI / 180, ca = Math.Cos(a), sa = Math.Sin(a)
            Dim T = Function(u As Double, v As Double) N(x + u * ca - v * sa) & " " & N(H - (y + u * sa + v * ca)) & " "
            Dim s = _raw
            s.Append("q ")
            If fill IsNot Nothing Then s.Append(Op(fill, False))
            If stroke IsNot Nothing Then
                s.Append(Op(stroke, True)).Append(N(width)).Append(" w ")
                If style IsNot Nothing AndAlso style.Pattern IsNot Nothing Then
                    s.Append("[").Append(String.Join(" ", Array.ConvertAll(style.Pattern, Function(v) N(v)))).Append("] 0 d ")
                End If
            End If
            If circleR > 0 Then
                Dim cx = pts(0).X, cy = pts(0).Y, r = circleR, k = 0.5523 * circleR
                s.Append(T(cx + r, cy)).Append("m ")
                s.Append(T(cx + r, cy + k)).Append(T(cx + k, cy + r)).Append(T(cx, cy + r)).Append("c ")
                s.Append(T(cx - k, cy + r)).Append(T(cx - r, cy + k)).Append(T(cx - r, cy)).Append("c ")
                s.Append(T(cx - r, cy - k)).Append(T(cx - k, cy - r)).Append(T(cx, cy - r)).Append("c ")
                s.Append(T(cx + k, cy - r)).Append(T(cx + r, cy - k)).Append(T(cx + r, cy)).Append("c h ")
            Else
                s.Append(T(pts(0).X, pts(0).Y)).Append("m ")
                For i = 1 To pts.Length - 1
                    s.Append(T(pts(i).X, pts(i).Y)).Append("l ")
                Next
                If closed OrElse fill IsNot Nothing Then s.Append("h ")
            End If
            s.Append(If(fill Is Nothing, "S", If(stroke Is Nothing, "f", "B"))).Append(" Q" & vbLf)
        End Sub

        ''' <summary>The page's /Separation colour space for an ink (alternate DeviceCMYK, tint 0 → white).</summary>
        Private Function SpaceName(ink As SpotColorInk) As String
            Dim key = If(ink.Name, "")
            Dim nm As String = Nothing
            If _spaces.TryGetValue(key, nm) Then Return nm
            Dim res = Page.Elements.GetDictionary("/Resources")
            If res Is Nothing Then res = Page.Resources
            Dim cs = res.Elements.GetDictionary("/ColorSpace")
            If cs Is Nothing Then
                cs = New PdfDictionary(Doc)
                res.Elements("/ColorSpace") = cs
            End If
            Dim a = ink.Alternate
            Dim fn As New PdfDictionary(Doc)
            fn.Elements("/FunctionType") = New PdfInteger(2)
            fn.Elements("/Domain") = New PdfLiteral("[0 1]")
            fn.Elements("/C0") = New PdfLiteral("[0 0 0 0]")
            fn.Elements("/C1") = New PdfLiteral("[" & N(a.C) & " " & N(a.M) & " " & N(a.Y) & " " & N(a.K) & "]")
            fn.Elements("/N") = New PdfInteger(1)
            Dim arr As New PdfArray(Doc)
            arr.Elements.Add(New PdfName("/Separation"))
            arr.Elements.Add(New PdfLiteral("/" & EscapeName(If(key = "", "All", key))))
            arr.Elements.Add(New PdfName("/DeviceCMYK"))
            arr.Elements.Add(fn)
            nm = "CSsp" & _spaces.Count
            cs.Elements("/" & nm) = arr
            _spaces(key) = nm
            Return nm
        End Function

        Private Shared Function EscapeName(s As String) As String
            Dim sb As New System.Text.StringBuilder()
            For Each b In System.Text.Encoding.UTF8.GetBytes(s)
                If b < &H21 OrElse b > &H7E OrElse "()<>[]{}/%#".IndexOf(ChrW(b)) >= 0 Then sb.Append("#" & b.ToString("X2")) Else sb.Append(ChrW(b))
            Next
            Return sb.ToString()
        End Function

        Friend Sub DrawText(text As String, x As Single, y As Single, w As Single, h As Single, angle As Single, font As Font, size As Single,
                            color As Color, align As TextAlign, valign As VAlign, underline As Boolean, wrap As Boolean)
            If String.IsNullOrEmpty(text) OrElse size <= 0 Then Return
            Dim g = Me.G
            Dim st = g.Save()
            If angle <> 0 Then g.RotateAtTransform(angle, New XPoint(x, y))
            Dim xf = If(font, Font.Helvetica).ToX(size, underline)
            Dim br As New XSolidBrush(If(color, Grayscale.Black).ToX())
            If wrap Then
                Dim tf As New PdfSharp.Drawing.Layout.XTextFormatter(g)
                tf.DrawString(text, xf, br, New XRect(x, y, w, Math.Max(h, 100000)), XStringFormats.TopLeft)
            Else
                Dim f As New XStringFormat()
                f.Alignment = If(align = TextAlign.Center, XStringAlignment.Center, If(align = TextAlign.Right, XStringAlignment.Far, XStringAlignment.Near))
                f.LineAlignment = If(valign = VAlign.Center, XLineAlignment.Center, If(valign = VAlign.Bottom, XLineAlignment.Far, XLineAlignment.Near))
                g.DrawString(text, xf, br, New XRect(x, y, w, h), f)
            End If
            g.Restore(st)
        End Sub

        ''' <summary>Places the visible box of an input page (clipped), scaled and turned about (x, y).</summary>
        Friend Sub DrawImported(c As Merger.ImportedPageContents, x As Single, y As Single, angle As Single, sx As Single, sy As Single)
            Dim sp = c.Source
            Dim form = Job.Form(c.Src)
            form.PageNumber = c.PageNumber
            Dim w0 = sp.Width, h0 = sp.Height
            Dim g = Me.G
            Dim st = g.Save()
            g.TranslateTransform(x, y)
            If angle <> 0 Then g.RotateTransform(angle)
            g.ScaleTransform(sx, sy)
            g.TranslateTransform(-c.ClipLeft, -c.ClipTop)
            g.IntersectClip(New XRect(c.ClipLeft, c.ClipTop, w0 - c.ClipLeft - c.ClipRight, h0 - c.ClipTop - c.ClipBottom))
            g.DrawImage(form, 0, 0, w0, h0)
            g.Restore(st)
        End Sub
    End Class

    ''' <summary>One page of an input PDF: visible box (CropBox, else MediaBox) in PDF units and its /Rotate.</summary>
    Friend Class SourcePage
        Friend Llx As Double, Lly As Double, Urx As Double, Ury As Double, Rotate As Integer
        Friend Trim As Double(), Bleed As Double()

        ''' <summary>The page's boxes in top-left coordinates of its visible box (unturned); a missing TrimBox or
        ''' BleedBox falls back to the visible box.</summary>
        Friend Function Dims() As ExtendedPageDimensions
            Dim e = ToDims(New Double() {Llx, Lly, Urx, Ury})
            Return New ExtendedPageDimensions(e, ToDims(If(Bleed, New Double() {Llx, Lly, Urx, Ury})),
                                              ToDims(If(Trim, New Double() {Llx, Lly, Urx, Ury})), e, e)
        End Function

        Private Function ToDims(b As Double()) As Dimensions
            Return New Dimensions(CSng(b(0) - Llx), CSng(Ury - b(3)), CSng(b(2) - Llx), CSng(Ury - b(1)))
        End Function

        Friend ReadOnly Property Width As Double
            Get
                Return Urx - Llx
            End Get
        End Property

        Friend ReadOnly Property Height As Double
            Get
                Return Ury - Lly
            End Get
        End Property
    End Class

    ''' <summary>An input PDF read once (again when the file changes): its bytes, pages, version and producer.
    ''' Objects that refer to a file keep its SourcePdf, so a Draw does not depend on the file any more.</summary>
    Friend Class SourcePdf
        Friend Const PasswordMessage As String = "A password is required"
        Private Shared ReadOnly Cache As New Dictionary(Of String, WeakReference)(StringComparer.OrdinalIgnoreCase)
        Private _stamp As String
        Private _formBytes As Byte()
        Friend Bytes As Byte()
        Friend ReadOnly Pages As New List(Of SourcePage)
        Friend Version As Integer, PdfXVersion As Integer, Producer As String

        Friend Shared Function [Get](filePath As String) As SourcePdf
            Dim full = System.IO.Path.GetFullPath(filePath)
            Dim fi As New FileInfo(full)
            If Not fi.Exists Then Throw New FileNotFoundException("File not found: " & filePath, filePath)
            Dim stamp = fi.LastWriteTimeUtc.Ticks & ":" & fi.Length
            SyncLock Cache
                Dim w As WeakReference = Nothing
                Dim s = If(Cache.TryGetValue(full, w), TryCast(w.Target, SourcePdf), Nothing)
                If s IsNot Nothing AndAlso s._stamp = stamp Then Return s
                s = New SourcePdf With {._stamp = stamp, .Bytes = File.ReadAllBytes(full)}
                s.Read()
                Cache(full) = New WeakReference(s)
                Return s
            End SyncLock
        End Function

        Friend Function Page(number As Integer) As SourcePage
            If number < 1 OrElse number > Pages.Count Then Throw New ArgumentOutOfRangeException("pageNumber", "The page " & number & " does not exist.")
            Return Pages(number - 1)
        End Function

        Private Sub Read()
            Dim d As PdfSharp.Pdf.PdfDocument
            Try
                d = PdfReader.Open(New MemoryStream(Bytes), PdfDocumentOpenMode.Import)
            Catch ex As Exception
                If ex.Message.IndexOf("password", StringComparison.OrdinalIgnoreCase) >= 0 Then Throw New Exception(PasswordMessage, ex)
                Throw New Exception("PDF file is damaged or not a PDF: " & ex.Message, ex)
            End Try
            Version = d.Version
            Producer = d.Info.Producer      ' PDFsharp writes a set producer as "PDFsharp … (Original: x)": read back x
            Dim po = System.Text.RegularExpressions.Regex.Match(If(Producer, ""), "^PDFsharp .*\(Original: (.*)\)$")
            If po.Success Then Producer = po.Groups(1).Value
            Dim x = d.Info.Elements.GetString("/GTS_PDFXVersion")
            PdfXVersion = If(x = "", 0, If(x.StartsWith("PDF/X-1a:2001"), 3, If(x.StartsWith("PDF/X-1a"), 4, If(x.StartsWith("PDF/X-1"), 1,
                          If(x.StartsWith("PDF/X-2"), 5, If(x.StartsWith("PDF/X-3:2002"), 6, If(x.StartsWith("PDF/X-3"), 7, 8)))))))
            For Each p As PdfPage In d.Pages
                Dim m = Rect(p, "/MediaBox"), c = Rect(p, "/CropBox")
                If m Is Nothing Then m = New Double() {0, 0, 612, 792}
                If c IsNot Nothing Then
                    c = New Double() {Math.Max(c(0), m(0)), Math.Max(c(1), m(1)), Math.Min(c(2), m(2)), Math.Min(c(3), m(3))}
                    If c(2) <= c(0) OrElse c(3) <= c(1) Then c = Nothing
                End If
                If c Is Nothing Then c = m
                Dim r = ((p.Elements.GetInteger("/Rotate") Mod 360) + 360) Mod 360
                Pages.Add(New SourcePage With {.Llx = c(0), .Lly = c(1), .Urx = c(2), .Ury = c(3), .Rotate = r,
                          .Trim = Rect(p, "/TrimBox"), .Bleed = Rect(p, "/BleedBox")})
            Next
        End Sub

        Private Shared Function Rect(p As PdfPage, key As String) As Double()
            If Not p.Elements.ContainsKey(key) Then Return Nothing
            Dim r = p.Elements.GetRectangle(key)
            If r.IsZero Then Return Nothing
            Dim v = New Double() {r.X1, r.Y1, r.X2, r.Y2}
            Return New Double() {Math.Min(v(0), v(2)), Math.Min(v(1), v(3)), Math.Max(v(0), v(2)), Math.Max(v(1), v(3))}
        End Function

        ''' <summary>The file with each page's MediaBox set to its visible box and /CropBox and /Rotate removed,
        ''' so that a form XObject of a page draws exactly its visible box, unturned.</summary>
        Friend Function FormBytes() As Byte()
            If _formBytes IsNot Nothing Then Return _formBytes
            Try
                Dim d = PdfReader.Open(New MemoryStream(Bytes), PdfDocumentOpenMode.Modify)
                For i = 0 To d.PageCount - 1
                    Dim p = d.Pages(i), s = Pages(i)
                    p.Elements.Remove("/CropBox") : p.Elements.Remove("/Rotate")
                    p.Elements("/MediaBox") = New PdfLiteral(String.Format(Globalization.CultureInfo.InvariantCulture, "[{0} {1} {2} {3}]", s.Llx, s.Lly, s.Urx, s.Ury))
                Next
                Using ms As New MemoryStream()
                    d.Save(ms, False)
                    _formBytes = ms.ToArray()
                End Using
            Catch
                _formBytes = Bytes
            End Try
            Return _formBytes
        End Function
    End Class

    ''' <summary>Font files for PDFsharp: an existing file path is loaded as it is; Windows font file names and
    ''' family names map to Liberation Sans/Serif/Mono (Arial, Times New Roman, Courier New metrics) or DejaVu Sans.</summary>
    Friend Class LinuxFontResolver
        Implements IFontResolver
        Private Shared ReadOnly Dirs As String() = {"/usr/share/fonts/truetype/liberation", "/usr/share/fonts/truetype/liberation2",
            "/usr/share/fonts/truetype/dejavu", "/usr/share/fonts/truetype"}

        Public Function ResolveTypeface(familyName As String, bold As Boolean, italic As Boolean) As FontResolverInfo Implements IFontResolver.ResolveTypeface
            If familyName.StartsWith("mem:") Then Return New FontResolverInfo(familyName)
            Dim f = familyName.ToLowerInvariant()
            If f.EndsWith(".ttf") OrElse f.EndsWith(".otf") Then
                If File.Exists(familyName) Then Return New FontResolverInfo("file:" & System.IO.Path.GetFullPath(familyName))
                Dim n = System.IO.Path.GetFileNameWithoutExtension(f).Replace("\", "/")
                n = n.Substring(n.LastIndexOf("/"c) + 1)
                If n.StartsWith("ariblk") OrElse n.Contains("black") Then Return New FontResolverInfo("DejaVuSans-Bold")
                bold = bold OrElse n.EndsWith("bd") OrElse n.EndsWith("bi") OrElse n.EndsWith("z") OrElse n.Contains("bold")
                italic = italic OrElse n.EndsWith("bi") OrElse n.EndsWith("z") OrElse n.Contains("italic") OrElse
                         (n.EndsWith("i") AndAlso (n.StartsWith("arial") OrElse n.StartsWith("times") OrElse n.StartsWith("cour")))
                f = n
            End If
            Dim baseName = If(f.Contains("times") OrElse f.Contains("serif") OrElse f.Contains("georgia"), "LiberationSerif",
                           If(f.Contains("cour") OrElse f.Contains("mono"), "LiberationMono", "LiberationSans"))
            Dim style = If(bold AndAlso italic, "-BoldItalic", If(bold, "-Bold", If(italic, "-Italic", "-Regular")))
            Return New FontResolverInfo(baseName & style)
        End Function

        Public Function GetFont(faceName As String) As Byte() Implements IFontResolver.GetFont
            If faceName.StartsWith("file:") Then Return File.ReadAllBytes(faceName.Substring(5))
            If faceName.StartsWith("mem:") Then
                SyncLock Text.OpenTypeFont.Memory
                    Return Text.OpenTypeFont.Memory(faceName)
                End SyncLock
            End If
            For Each d In Dirs
                Dim p = System.IO.Path.Combine(d, faceName & ".ttf")
                If File.Exists(p) Then Return File.ReadAllBytes(p)
            Next
            For Each d In Dirs
                Dim p = System.IO.Path.Combine(d, "DejaVuSans" & If(faceName.Contains("Bold"), "-Bold", "") & ".ttf")
                If File.Exists(p) Then Return File.ReadAllBytes(p)
            Next
            Return Nothing
        End Function
    End Class

End Namespace
