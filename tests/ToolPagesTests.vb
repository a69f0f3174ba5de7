' The tools on pages that are more than a plain box: pages with bleed (their TrimBox and fold marks), pages turned
' by /Rotate (they must come out as they look), and the extractor's, merger's and overlayer's own settings.
Imports System.Linq
Imports PdfSharp.Pdf
Imports PdfSharp.Pdf.IO

Public Class ToolPagesTests

    ''' <summary>Writes in/name: a page of w x h mm for each rotate, with a TrimBox bleed mm inside, turned by that
    ''' /Rotate, holding a black mark near its top left corner (as unturned).</summary>
    Private Shared Function MakePage(dir As String, name As String, w As Double, h As Double, bleed As Double, ParamArray rotates() As Integer) As String
        Dim file = Path.Combine(dir, "in", name)
        Dim mm = Function(v As Double) PdfSharp.Drawing.XUnit.FromMillimeter(v).Point
        Using doc As New PdfDocument()
            For Each rotate In rotates
                Dim p = doc.AddPage()
                p.Width = PdfSharp.Drawing.XUnit.FromMillimeter(w)
                p.Height = PdfSharp.Drawing.XUnit.FromMillimeter(h)
                Using g = PdfSharp.Drawing.XGraphics.FromPdfPage(p)
                    g.DrawRectangle(PdfSharp.Drawing.XBrushes.Black, 40, 40, 60, 30)
                End Using
                p.TrimBox = New PdfRectangle(New PdfSharp.Drawing.XPoint(mm(bleed), mm(bleed)), New PdfSharp.Drawing.XPoint(mm(w - bleed), mm(h - bleed)))
                p.Rotate = rotate
            Next
            doc.Save(file)
        End Using
        Return file
    End Function

    ''' <summary>Page n of a PDF as it looks (poppler, 10 dpi): rows of "#" for dark pixels and "." for light ones.</summary>
    Private Shared Function Looks(file As String, n As Integer) As String()
        Dim png = Path.Combine(Path.GetTempPath(), "looks-" & Guid.NewGuid().ToString("N"))
        Dim psi As New Diagnostics.ProcessStartInfo("pdftoppm", String.Format("-png -gray -r 10 -f {0} -l {0} -singlefile ""{1}"" ""{2}""", n, file, png)) With {.UseShellExecute = False}
        Diagnostics.Process.Start(psi).WaitForExit()
        Using bmp As New Drawing.Bitmap(png & ".png")
            Return Enumerable.Range(0, bmp.Height).Select(Function(y) New String(Enumerable.Range(0, bmp.Width).Select(Function(x) If(bmp.GetPixel(x, y).R < 128, "#"c, "."c)).ToArray())).ToArray()
        End Using
    End Function

    ''' <summary>The straight lines drawn on the first page of a PDF (x1, y1, x2, y2 in points from its lower left corner).</summary>
    Private Shared Function Lines(file As String) As List(Of Double())
        Return Text.RegularExpressions.Regex.Matches(ToolTests.Drawn(file), "([-\d.]+) ([-\d.]+) m\s+([-\d.]+) ([-\d.]+) l\s+S").Cast(Of Text.RegularExpressions.Match).
            Select(Function(m) Enumerable.Range(1, 4).Select(Function(i) Double.Parse(m.Groups(i).Value, Globalization.CultureInfo.InvariantCulture)).ToArray()).ToList()
    End Function

    ''' <summary>A page's TrimBox in whole millimetres from its lower left corner.</summary>
    Private Shared Function Trim(file As String, n As Integer) As String
        Using doc = PdfReader.Open(file, PdfDocumentOpenMode.Import)
            Dim t = doc.Pages(n - 1).TrimBox
            Return String.Join("/", {t.X1, t.Y1, t.X2, t.Y2}.Select(Function(v) Math.Round(v / 72 * 25.4)))
        End Using
    End Function

    <Fact>
    Public Sub BleedPages_KeepTheirTrimBoxAndGetFoldMarksOnAllSides()
        Dim d As String = Nothing, src As String = Nothing
        WithTool("Dodatkowe_Tasowacz_OK",
            Sub(t)
                d = Folder("spady") : src = MakePage(d, "a.pdf", 230, 317, 10, 0, 0)
                Pick(t, "Button_Otworz", src)
                Assert.Equal("10/10/220/307", Trim(Only(Job(d, Sub() Press(t, "Button_Tasuj"))), 1))
            End Sub)
        WithTool("Dodatkowe_Skalowacz_OK",
            Sub(t)
                Pick(t, "Button_Otworz", src)
                C(t, "SB_SkalowanieProcentowe").Value = True
                Assert.Equal("10/10/220/307", Trim(Only(Job(d, Sub() Press(t, "Button_Skaluj"))), 1))
            End Sub)
        WithTool("Dodatkowe_Falcownica_OK",
            Sub(t)
                Pick(t, "Button_Otworz", src)
                C(t, "PZ1").Value = 105.0
                C(t, "PI1").Value = 148.0
                Dim out = Only(Job(d, Sub() Press(t, "Button_Falcuj")))
                Assert.Equal("10/10/220/307", Trim(out, 1))
                ' A mark runs in the bleed, outside the trimmed page (28 pt from each edge), on each of its four sides.
                Dim marks = Lines(out).Where(Function(l) Math.Abs(l(0) - l(2)) + Math.Abs(l(1) - l(3)) > 10 AndAlso l.All(Function(v) v >= 0)).ToList()
                For Each side In New Func(Of Double(), Boolean)() {Function(l) l(1) > 870 AndAlso l(3) > 870, Function(l) l(1) < 29 AndAlso l(3) < 29,
                                                                 Function(l) l(0) < 29 AndAlso l(2) < 29, Function(l) l(0) > 623 AndAlso l(2) > 623}
                    Assert.True(marks.Any(side), String.Join(" ", marks.Select(Function(l) String.Join(",", l))))
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub TurnedPages_ComeOutAsTheyLook()
        Dim d As String = Nothing, src As String = Nothing
        WithTool("Dodatkowe_Obracacz_OK",
            Sub(t)
                d = Folder("obrot") : src = MakePage(d, "a.pdf", 100, 150, 0, 90, 0)
                ' Straightening writes the page as it looks, with no /Rotate.
                C(t, "SB_DodajAA").Value = True
                Pick(t, "Button_Otworz", src)
                Assert.Equal(Looks(src, 1), Looks(Only(Job(d, Sub() Press(t, "Button_Obroc"))), 1))
                ' A range counts each page by its own number, not by its straightened file's: "1" turns page 1 only.
                Pick(t, "Button_Otworz", MakePage(d, "c.pdf", 100, 150, 0, 90, 90))
                CType(C(t, "RM").Items, IEnumerable(Of Object)).First(Function(i) i.Name = "dziewieczero").RaiseClick()
                C(t, "SB_ZakresStron").Value = True
                C(t, "TextBox_Zakres").Text = "1"
                Assert.Equal({"100x150", "150x100"}, Sizes(Only(Job(d, Sub() Press(t, "Button_Obroc")))))
            End Sub)
        WithTool("Dodatkowe_Tasowacz_OK",
            Sub(t)
                Pick(t, "Button_Otworz", src)
                Assert.Equal(Looks(src, 1), Looks(Only(Job(d, Sub() Press(t, "Button_Tasuj"))), 2))
            End Sub)
        WithTool("Dodatkowe_Przekladacz",
            Sub(t)
                ' After the turned first main page comes the first insert page, after the second the second.
                Pick(t, "Button_Otworz1", src)
                Pick(t, "Button_Otworz2", MakePdf(d, "b.pdf", 50, 50, 60, 60))
                Dim out = Only(Job(d, Sub() Press(t, "Button_Przeloz")))
                Assert.Equal(Looks(src, 1), Looks(out, 1))
                Assert.Equal({"50x50", "60x60"}, {Sizes(out)(1), Sizes(out)(3)})
            End Sub)
    End Sub

    <Fact>
    Public Sub Tools_KeepTheirOwnSettings()
        Dim d As String = Nothing
        WithTool("Dodatkowe_Wydzielacz_OK",
            Sub(t)
                ' Pages extracted one a file carry the tool's name piece between the source name and the number.
                d = Folder("ustawienia")
                Pick(t, "Button_Otworz", MakePdf(d, "a.pdf", 100, 100, 110, 110, 120, 120))
                C(t, "SB_WydzielaneOsobno").Value = True
                C(t, "TextBox_Zakres").Text = "2-3"
                Dim out = Job(d, Sub() Press(t, "ButtonX_Wydziel"))
                Dim ext = Resources2.StringTable.LookupText(10686)
                Assert.True(out.Count = 2 AndAlso out(0).EndsWith("aStronaT2" & ext) AndAlso out(1).EndsWith("aStronaT3" & ext), String.Join(", ", out))
            End Sub)
        WithTool("Dodatkowe_Scalacz_OK",
            Sub(t)
                ' A slot's range is checked against its own file, not the file opened last.
                Pick(t, "Button_Otworz1", MakePdf(d, "b.pdf", 100, 100, 110, 110, 120, 120))
                Pick(t, "Button_Otworz2", MakePdf(d, "c.pdf", 50, 50))
                C(t, "SB_ZakresStron1").Value = True
                C(t, "TextBox_Zakres1").Text = "2-3"
                Assert.Equal({"110x110", "120x120", "50x50"}, Sizes(Only(Job(d, Sub() Press(t, "Button_Polacz")))))
                Assert.DoesNotContain("txtBledna", Dialogs())
            End Sub)
        WithTool("Dodatkowe_Nakladacz",
            Sub(t)
                ' The overlay's top left corner goes 40 mm right and 60 mm down: its mark (3.5 mm in) lands near 44/64 mm.
                Pick(t, "ButtonX_OtworzPodklad", MakePdf(d, "e.pdf", 200, 200, 200, 200))
                Pick(t, "Button_O0", MakePdf(d, "f.pdf", 50, 50))
                C(t, "DI_poziom_0").Value = 40
                C(t, "DI_pion_0").Value = 60
                Expect(AnswerFile(Path.Combine(d, "wynik.pdf")))
                Dim out = Job(d, Sub() Press(t, "ButtonX_Wykonaj")).Last()
                Assert.True(Looks(out, 1)(26)(19) = "#"c, String.Join(vbLf, Looks(out, 1)))
            End Sub)
    End Sub
End Class
