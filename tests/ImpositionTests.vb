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
End Class
