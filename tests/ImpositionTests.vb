' The core job: the pages of a PDF imposed onto sheets from the main window, as the user runs it.
Public Class ImpositionTests
    <Fact>
    Public Sub Imposition_FillsTwoCellsOnEachDigitalSheet()
        Run(Sub()
                Dim g = MainWindow()
                Dim d = Folder("impozycja"), src = MakePdf(d, "a.pdf", 148, 210, 148, 210, 148, 210, 148, 210)
                Assert.Equal(4, LoadPdf(g, src).RowCount)
                ' Two cells across a 297 x 210 mm digital sheet, then every page placed by the full auto-fill.
                C(g, "NUD_UzytkiKolumny").Value = 2
                C(g, "SB_PZ_CyfraPapier").Value = True
                C(g, "NUD_RPapieru_Szer_Cyfra").Value = 297
                C(g, "NUD_RPapieru_Wys_Cyfra").Value = 210
                Expect(Function(f) f.Name = "Form_Powielanie" AndAlso Press(f, "OK_Button"))
                Item(g, "Item_AutoWypelnianiePelne").RaiseClick()
                Dim sheets = CType(C(g, "DGW_Arkusze"), DataGridView)
                Assert.Equal(2, sheets.ColumnCount)
                ' The last sheet, which the preview shows, is the grid's current cell, so the sheet steps start from it.
                Assert.Equal(1, sheets.CurrentCell.ColumnIndex)
                ' On paper the preview hatches the cut edge in magenta (0 1 0 0 K), not in red (0 1 1 0 K).
                Using prev = PdfSharp.Pdf.IO.PdfReader.Open(New MemoryStream(CType(CType(g, Object).outputStreamN(1), MemoryStream).ToArray()), PdfSharp.Pdf.IO.PdfDocumentOpenMode.Import)
                    Dim ops = Text.Encoding.ASCII.GetString(prev.Pages(0).Contents.CreateSingleContent().Stream.UnfilteredValue)
                    Assert.True(ops.Contains(vbLf & "0 1 0 0 K") AndAlso Not ops.Contains(vbLf & "0 1 1 0 K"), "cut lines not magenta")
                End Using
                Expect(AnswerFile(Path.Combine(d, "wynik.pdf")))
                Dim out = Job(d, Sub() CType(C(g, "ButtonX3_WykonajImpozycje"), Button).PerformClick())
                ' One PDF per sheet, each a single 297 x 210 mm sheet.
                Assert.True(out.Count = 2, "outputs: " & String.Join(", ", out) & "; " & Dialogs())
                Assert.All(out, Sub(f) Assert.Equal({"297x210"}, Sizes(f)))
                ' The run ends by opening the output folder, which Mono can't do (the sheets are written by then).
                Assert.All(Raised, Sub(x) Assert.IsType(Of ComponentModel.Win32Exception)(x))
                Raised.Clear()
            End Sub)
    End Sub

    <Fact>
    Public Sub Imposition_TrimBoxTakesTheBleedATurnedPageShowsOnTheLastRow()
        Run(Sub()
                Dim g = MainWindow()
                Dim d = Folder("impozycja-trim"), src = MakePdf(d, "a.pdf", 148, 210, 210, 148)
                Assert.Equal(2, LoadPdf(g, src).RowCount)
                ' One row of two upright cells: page 1 stands in the first, page 2 (landscape) is turned by 90 in the second.
                C(g, "NUD_UzytkiKolumny").Value = 2
                C(g, "SB_PZ_CyfraPapier").Value = True
                C(g, "NUD_RPapieru_Szer_Cyfra").Value = 320
                C(g, "NUD_RPapieru_Wys_Cyfra").Value = 240
                Dim bleeds = {"NUD_Sl_i", "NUD_Sp_i", "NUD_Sg_i", "NUD_Sd_i"}, before(3) As Decimal
                Try
                    ' Bleeds left 2, right 5, top and bottom 9, and a trim box on the sheets.
                    For i = 0 To 3
                        before(i) = C(g, bleeds(i)).Value
                        C(g, bleeds(i)).Value = {2, 5, 9, 9}(i)
                    Next
                    C(g, "SB_DodajTrimBox").Value = True
                    Expect(Function(f) f.Name = "Form_Powielanie" AndAlso Press(f, "OK_Button"))
                    Item(g, "Item_AutoWypelnianiePelne").RaiseClick()
                    Assert.Equal(90, Imposition.ImpositionHelper.CutPlacementA(2, 1, Imposition.ImpositionHelper.ActiveSheetColumn, 0))
                    ' The run asks whether to go on with unequal bleeds; the user goes on.
                    Expect(Function(f) Array.Exists(f.Controls.Find("LabelX_komunikat", True), Function(l) l.Text.Contains("txtAkcydensy_rozne_spady1")) AndAlso Press(f, "ButtonX1"))
                    Expect(AnswerFile(Path.Combine(d, "wynik.pdf")))
                    Dim out = Only(Job(d, Sub() CType(C(g, "ButtonX3_WykonajImpozycje"), Button).PerformClick()))
                    Raised.RemoveAll(Function(x) TypeOf x Is ComponentModel.Win32Exception)
                    ' On the last row's side of the sheet the turned page shows its right side, whose bleed (5) is below the
                    ' upright page's bottom bleed (9): the trim box's edge there lies the sheet's bottom margin and grip
                    ' plus that bleed from the sheet's edge (the edge the program sets as the box's top).
                    Dim edge = CDbl(GetType(Impozycjoner.Form_Glowna).Assembly.GetType("My.MySettings").GetProperty("Default").GetValue(Nothing).MarginesDolny) + Imposition.ImpositionHelper.GripOffsetB + 5
                    Using doc = PdfSharp.Pdf.IO.PdfReader.Open(out, PdfSharp.Pdf.IO.PdfDocumentOpenMode.Import)
                        Assert.Equal(edge, (doc.Pages(0).MediaBox.Y2 - doc.Pages(0).TrimBox.Y2) / 72 * 25.4, 2)
                    End Using
                Finally
                    C(g, "SB_DodajTrimBox").Value = False
                    For i = 0 To 3
                        C(g, bleeds(i)).Value = before(i)
                    Next
                    Item(g, "Item_Wyczysc_wszystkie_uzytki_all").RaiseClick()
                End Try
            End Sub)
    End Sub
End Class
