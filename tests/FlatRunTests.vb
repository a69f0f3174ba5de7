' The flat-work run modes of the IMPOZYCJONER tab (sequential, cut-and-stack, template, partial, merge), run as the
' user runs them from the main window; each checks which pages every written sheet holds.
Imports System.Linq
Imports System.Text.RegularExpressions
Imports PdfSharp.Pdf
Imports PdfSharp.Pdf.IO

Public Class FlatRunTests
    <Fact>
    Public Sub SequentialRunFromTheListAndFromOneFileOddPages()
        Flat("kolejno", 5, Sub(g, d, src)
                               Expect(Direction("RB_All"))
                               Holds({"1,2", "3,4", "5"}, Sheets(d, Sub() Item(g, "Button_WykonajImpozycje_TrybPlikKolejno").RaiseClick()))
                               ' One file picked for the run, its odd pages only.
                               Expect(AnswerFile(src))
                               Expect(Direction("RB_Nieparzyste"))
                               Holds({"1,3", "5"}, Sheets(d, Sub() Item(g, "Button_WykonajImpozycje_TrybTabelaKolejno").RaiseClick()))
                               ' The odd pages of a file of four, whatever the list's row count: one sheet.
                               Expect(AnswerFile(MakePdf(d, "b.pdf", 148, 210, 148, 210, 148, 210, 148, 210)))
                               Expect(Direction("RB_Nieparzyste"))
                               Holds({"1,3"}, Sheets(d, Sub() Item(g, "Button_WykonajImpozycje_TrybTabelaKolejno").RaiseClick()))
                               ' Merged, the single sheets written to the start's temporary folder (BasePath & 55724) and deleted.
                               C(g, "ChB_PolaczAll").Value = True : C(g, "ChB_UsunAll").Value = True
                               Expect(AnswerFile(src))
                               Expect(Direction("RB_All"))
                               Holds({"1,2", "3,4", "5"}, Sheets(d, Sub() Item(g, "Button_WykonajImpozycje_TrybTabelaKolejno").RaiseClick()))
                               Assert.Empty(Directory.GetFiles(Path.Combine(DataHome, "8848055724"), "*.pdf"))
                           End Sub)
    End Sub

    <Fact>
    Public Sub CutAndStackFromTheListAndFromADataFile()
        Flat("stos", 5, Sub(g, d, src)
                            Expect(Direction("RB_All"))
                            Holds({"1,3", "2,4", "5"}, Sheets(d, Sub() Item(g, "Button_WykonajImpozycje_TrybPlikStos").RaiseClick()))
                            ' The fifth row repeats on the last sheet, which the run warns of.
                            Assert.Contains(Seen, Function(s) s.Contains("txtKolejno_zamiast_Stos"))
                            Expect(AnswerFile(MakePdf(d, "b.pdf", 148, 210, 148, 210, 148, 210, 148, 210)))
                            Expect(Direction("RB_All"))
                            Holds({"1,3", "2,4"}, Sheets(d, Sub() Item(g, "Button_WykonajImpozycje_TrybTabelaStos").RaiseClick()))
                            ' The odd pages of a data file of six: page 5 goes on a sheet of its own, which the run warns of.
                            Seen.Clear()
                            Expect(AnswerFile(MakePdf(d, "c.pdf", 148, 210, 148, 210, 148, 210, 148, 210, 148, 210, 148, 210)))
                            Expect(Direction("RB_Nieparzyste"))
                            Holds({"1,3", "5"}, Sheets(d, Sub() Item(g, "Button_WykonajImpozycje_TrybTabelaStos").RaiseClick()))
                            Assert.Contains(Seen, Function(s) s.Contains("txtKolejno_zamiast_Stos"))
                        End Sub)
    End Sub

    <Fact>
    Public Sub TemplateRunRepeatsTheFirstSheetForEachBlockOfPages()
        Flat("szablon", 7, Sub(g, d, src)
                               ' The template: pages 1 and 2 on a single sheet, the other five left to the run.
                               Expect(Function(f) f.Name = "Form_Powielanie" AndAlso Press(f, "OK_Button"))
                               Item(g, "Item_AutoWypelnianiePelne").RaiseClick()
                               Dim grid = CType(C(g, "DGW_Arkusze"), DataGridView)
                               While grid.ColumnCount > 1 : Press(g, "ButtonX_UsunArkusz") : End While
                               Item(g, "Item_Wyczysc_wszystkie_uzytki_all").RaiseClick()
                               Dim fill = DefaultForm("Form_Powielanie")
                               C(fill, "sb_ZakresBiezacyArkusz").Value = True
                               Expect(Function(f) f Is fill AndAlso Press(f, "OK_Button"))
                               Item(g, "Item_AutoWypelnianiePelne").RaiseClick()
                               C(fill, "sb_ZakresBiezacyArkusz").Value = False
                               ' Seven pages in blocks of two: the leftover page is announced and gets a sheet set of its own.
                               Expect(Function(f) f.Controls.Find("LabelX_komunikat", True).Any(Function(l) l.Text.Contains("txtAkcydensySzablon3")) AndAlso Press(f, "ButtonX1"))
                               Holds({"1,2", "3,4", "5,6", "7"}, Sheets(d, Sub() Item(g, "btnWykonajSzablon").RaiseClick()))
                           End Sub)
    End Sub

    <Fact>
    Public Sub MergedRunWithSummaryAndPartialRunOfTheSheetShown()
        Flat("polacz", 6, Sub(g, d, src)
                              Expect(Function(f) f.Name = "Form_Powielanie" AndAlso Press(f, "OK_Button"))
                              Item(g, "Item_AutoWypelnianiePelne").RaiseClick()
                              ' Merge on, the single sheets kept in the temporary folder and removed, a summary sheet for the printer, JPG previews.
                              For Each s In Switches
                                  C(g, s).Value = True
                              Next
                              Dim out = Sheets(d, Sub() CType(C(g, "ButtonX3_WykonajImpozycje"), Button).PerformClick())
                              ' Every sheet saved and merged (the other PDF is the merged summary), a JPG preview of each in the folder.
                              Assert.True(out.Count = 5 AndAlso out.Where(Function(f) f.EndsWith(".jpg")).Count = 3 AndAlso Not Seen.Any(Function(s) s.Contains("txtNie_mozna")), Dialogs())
                              Holds({"1,2", "3,4", "5,6"}, out.Where(Function(f) f.EndsWith("txtFraza_impozycja.pdf")))
                              ' The partial run writes the sheet shown (the last one) and tidies its temporary files without a word.
                              Seen.Clear()
                              Dim part = Job(d, Sub() Item(g, "ImpozycjaCzastkowa0").RaiseClick())
                              Assert.True(Seen.Count = 0, Dialogs())
                              Assert.Equal({"DoDruku1.pdf"}, part.Select(Function(f) Path.GetFileName(f)))
                              Holds({"5,6"}, part)
                          End Sub)
    End Sub

    <Fact>
    Public Sub PartialRunThatStopsPutsTheUsersMarksBack()
        Flat("czastkowa", 2, Sub(g, d, src)
                                 ' The partial run turns the net marks off for its sheet; the user's switch is on.
                                 Dim netto = C(DefaultForm("Znaczniki_Netto"), "sb_NETTO"), was As Boolean = netto.Value
                                 netto.Value = True
                                 Try
                                     ' The sheet can't be written: a folder stands where its file goes.
                                     Directory.CreateDirectory(Path.Combine(d, "in", "DoDruku1.pdf"))
                                     Expect(Function(f) f.Controls.Find("LabelX_komunikat", True).Any(Function(l) l.Text.Contains("txtNie_mozna_poprawnie_zapisac_pliku")) AndAlso Press(f, "ButtonX1"))
                                     Job(d, Sub() Item(g, "ImpozycjaCzastkowa0").RaiseClick())
                                     Assert.True(netto.Value, "net marks left off after a failed write; " & Dialogs())
                                     ' The list emptied, and the folder the run then asks for is not given.
                                     Item(g, "Item_UsunStronyZPlikiem").RaiseClick()
                                     Assert.Equal(0, CType(C(g, "DGW_ListaPlikowI"), DataGridView).RowCount)
                                     Expect(Function(f)
                                                If TypeOf f.GetType().GetField("owner", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)?.GetValue(f) IsNot FolderBrowserDialog Then Return False
                                                f.DialogResult = DialogResult.Cancel
                                                Return True
                                            End Function)
                                     Job(d, Sub() Item(g, "ImpozycjaCzastkowa0").RaiseClick())
                                     Assert.True(netto.Value, "net marks left off after the folder was refused; " & Dialogs())
                                 Finally
                                     netto.Value = was
                                 End Try
                             End Sub)
    End Sub

    Private Shared ReadOnly Switches As String() = {"ChB_PolaczAll", "ChB_UsunAll", "sb_DodajSummary", "ChB_GenerujPrevJpg"}

    ''' <summary>Runs a test on the main window with a fresh PDF of n A5 pages loaded and two cells on a 297 x 210 mm
    ''' digital sheet, and leaves the window as the next test expects: merge, summary and JPGs off, no page on a sheet, and
    ''' multi-file picking on (a run's last steps, which restore it, are cut short where Mono fails to open the result).</summary>
    Private Shared Sub Flat(name As String, pages As Integer, test As Action(Of Form, String, String))
        Run(Sub()
                Dim g = MainWindow(), d = Folder(name)
                Dim src = MakePdf(d, "a.pdf", Enumerable.Repeat(New Double() {148, 210}, pages).SelectMany(Function(x) x).ToArray())
                Assert.Equal(pages, LoadPdf(g, src).RowCount)
                C(g, "NUD_UzytkiKolumny").Value = 2
                C(g, "SB_PZ_CyfraPapier").Value = True
                C(g, "NUD_RPapieru_Szer_Cyfra").Value = 297
                C(g, "NUD_RPapieru_Wys_Cyfra").Value = 210
                Try
                    test(g, d, src)
                Finally
                    For Each s In Switches
                        C(g, s).Value = False
                    Next
                    Item(g, "Item_Wyczysc_wszystkie_uzytki_all").RaiseClick()
                    CType(g.GetType().GetProperty("OpenFileDialog1", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(g), OpenFileDialog).Multiselect = True
                End Try
            End Sub)
    End Sub

    ''' <summary>Asserts the pages placed on each page of the given PDFs (see Placed), telling the dialogs seen when not.</summary>
    Private Shared Sub Holds(expected As String(), files As IEnumerable(Of String))
        Dim found = Placed(files)
        Assert.True(expected.SequenceEqual(found), "expected " & String.Join(" / ", expected) & ", found " & String.Join(" / ", found) & "; " & Dialogs())
    End Sub

    ''' <summary>An answer for the fill-direction dialog: the pages to take (RB_All, RB_Parzyste, RB_Nieparzyste), then OK.</summary>
    Private Shared Function Direction(pages As String) As Func(Of Form, Boolean)
        Return Function(f)
                   If f.Name <> "Form_KierunekWypelniania" Then Return False
                   C(f, pages).Checked = True
                   Return Press(f, "btn_OK")
               End Function
    End Function

    ''' <summary>Runs a job with the given click, its save dialog answered, and returns the files it wrote. The run ends by
    ''' opening its result, which Mono can't do (Job lets go of the progress window after).</summary>
    Private Shared Function Sheets(d As String, click As Action) As List(Of String)
        Expect(AnswerFile(Path.Combine(d, "wynik.pdf")))
        Dim out = Job(d, click)
        Raised.RemoveAll(Function(x) TypeOf x Is ComponentModel.Win32Exception)
        Return out.Where(Function(f) Not f.Contains(Path.DirectorySeparatorChar & "in" & Path.DirectorySeparatorChar)).ToList()
    End Function

    ''' <summary>For each page of the given PDFs, the input pages placed on it, as "1,2" (MakePdf's page n draws a box
    ''' 30 + 10n points wide, found in the page's imported forms).</summary>
    Private Shared Function Placed(files As IEnumerable(Of String)) As String()
        Dim found As New List(Of String)
        For Each file In files
            Using doc = PdfReader.Open(file, PdfDocumentOpenMode.Import)
                found.AddRange(doc.Pages.Cast(Of PdfPage).Select(Function(p) String.Join(",", Boxes(p.Resources?.Elements.GetDictionary("/XObject")).OrderBy(Function(n) n))))
            End Using
        Next
        Return found.ToArray()
    End Function

    Private Shared Function Boxes(xobjects As PdfDictionary) As IEnumerable(Of Integer)
        If xobjects Is Nothing Then Return {}
        Return xobjects.Elements.Values.Select(Function(v) TryCast(If(TypeOf v Is Advanced.PdfReference, CType(v, Advanced.PdfReference).Value, v), PdfDictionary)).
            Where(Function(x) x IsNot Nothing AndAlso x.Elements.GetName("/Subtype") = "/Form").
            SelectMany(Function(x)
                           Dim m = Regex.Match(Text.Encoding.ASCII.GetString(x.Stream.UnfilteredValue), "^10 [-\d.]+ ([\d.]+) [-\d.]+ re", RegexOptions.Multiline)
                           If m.Success Then Return {CInt((Double.Parse(m.Groups(1).Value, Globalization.CultureInfo.InvariantCulture) - 30) / 10)}
                           Return Boxes(x.Elements.GetDictionary("/Resources")?.Elements.GetDictionary("/XObject"))
                       End Function)
    End Function
End Class
