' Book signatures on the MULTI tab: the signature run and the default fold scheme.
' The tab is hidden for an unlicensed copy, so it is shown and its items are raised from code; the size buttons stop
' on a hidden member name (Form_Glowna.30.vb), so the size button is checked as its handler would.
Public Class SignatureRunTests
    ''' <summary>The main window on the MULTI tab with eight pages per signature, perfect-bound.</summary>
    Private Shared Function BookTab() As Form
        Dim g = MainWindow()
        Item(g, "RibbonTabItem_MULTI").Visible = True
        Item(g, "RibbonTabItem_MULTI").RaiseClick()
        C(g, "ButtonX_8").Checked = True
        Item(g, "ButtonItem_KlejonaANA").RaiseClick()
        Return g
    End Function

    ''' <summary>How many imported pages each sheet of a PDF carries.</summary>
    Private Shared Function Placed(file As String) As Integer()
        Using doc = PdfSharp.Pdf.IO.PdfReader.Open(file, PdfSharp.Pdf.IO.PdfDocumentOpenMode.Import)
            Return doc.Pages.Cast(Of PdfSharp.Pdf.PdfPage).Select(Function(p) If(p.Resources.Elements.GetDictionary("/XObject")?.Elements.Count, 0)).ToArray()
        End Using
    End Function

    <Fact>
    Public Sub SignatureRunWritesEachSideOnADigitalSheetAndMergesThem()
        Run(Sub()
                Dim g = BookTab()
                Dim d = Folder("skladki"), pages As New List(Of Double)
                For i = 1 To 20 : pages.Add(148) : pages.Add(210) : Next
                Expect(AnswerFile(MakePdf(d, "a.pdf", pages.ToArray())))
                Item(g, "Button_WczytajPDF").RaiseClick()
                ' Two signatures of two sides (pages 1-8 and 13-20). Their fold orders are hidden strings (README), so
                ' the page cells are filled as a fold order gives them. The partial signature's row (pages 9-12) is
                ' built by the branch of the pages' orientation (A5 upright: LookupText(28476)), as the full rows are.
                Dim grid = CType(C(g, "DataGridView_Skladka_M"), DataGridView)
                Assert.Equal(5, grid.RowCount)
                Assert.Equal("NIE DOTYKAĆ " & Impozycjoner.Messages.ResourceStringSB, grid.Item(Resources2.StringTable.LookupText(56644), 4).Value)
                Dim order = {1, 8, 5, 4, 2, 7, 6, 3}, keys = {15130, 15146, 15162, 15178}
                For r = 0 To 3
                    For p = 1 To 4
                        grid.Item(Resources2.StringTable.LookupText(keys(p - 1)), r).Value = order((r Mod 2) * 4 + p - 1) + (r \ 2) * 12
                    Next
                Next
                ' A digital SRA3 sheet, 450 x 320 mm, and the sides merged into one file.
                C(g, "RB_TrybOffsetowy").Value = False
                C(g, "SB_PZ_CyfraPapier").Value = True
                C(g, "NUD_RPapieru_Szer_Cyfra").Value = 450
                C(g, "NUD_RPapieru_Wys_Cyfra").Value = 320
                C(g, "ChB_PolaczAll").Value = True
                ' Mono marks the windows behind a modal dialog disabled, which Windows leaves as they are; the run
                ' reads the merge switch's Enabled from its own dialog, so the main window is marked enabled again.
                AddHandler DefaultForm("Form_PasekWykonaj").Load, Sub() g.Enabled = True
                Expect(AnswerFile(Path.Combine(d, "wynik.pdf")))
                Dim out = Job(d, Sub() ClickHidden(C(g, "ButtonX3_WykonajImpozycje_M")))
                Assert.True(out.Count = 6, "outputs: " & String.Join(", ", out) & "; " & Dialogs())
                Dim merged = out.Single(Function(f) Sizes(f).Length > 1)
                Assert.Equal(Enumerable.Repeat("450x320", 5), Sizes(merged))
                ' The partial signature's page cells wait for a scheme code nothing sets (README), so its side is empty.
                Assert.Equal({4, 4, 4, 4, 0}, Placed(merged))
                Assert.All(out.Where(Function(f) f <> merged), Sub(f) Assert.Equal({"450x320"}, Sizes(f)))
                Assert.Equal({0, 4, 4, 4, 4}, out.Where(Function(f) f <> merged).Select(Function(f) Placed(f).Single()).OrderBy(Function(n) n))
                ' The run ends by opening the output folder, which Mono can't do (the files are written by then).
                Assert.All(Raised, Sub(x) Assert.IsType(Of ComponentModel.Win32Exception)(x))
                Raised.Clear()
                C(g, "ChB_PolaczAll").Value = False
            End Sub)
    End Sub

    <Fact>
    Public Sub SixteenPageMarginLimitsReadBothColumnsOfTheLoadedAngles()
        Run(Sub()
                Dim g = MainWindow()
                Dim sz = C(g, "NUD_Sz_m").Value, sw = C(g, "NUD_Sw_m").Value
                Dim rows = PrintLayout.SheetLayout.RowCount, cols = PrintLayout.SheetLayout.ColumnCount
                Try
                    C(g, "NUD_Sz_m").Value = 5
                    C(g, "NUD_Sw_m").Value = 9
                    C(g, "ButtonX_16").Checked = True
                    ' The 4 x 2 sheet of 16 pages, sized and filled as the run does: column 1 upright, column 2 turned
                    ' (Sz faces the edge).
                    PrintLayout.SheetLayout.RowCount = 4 : PrintLayout.SheetLayout.ColumnCount = 2
                    ReDim PrintLayout.SheetLayout.AngleGrid(4, 2)
                    For i = 1 To 4 : PrintLayout.SheetLayout.AngleGrid(i, 2) = 180 : Next
                    SettingsExport.SettingsFileWriter.CalculateBoundaryLimits()
                    Assert.Equal(5.0F, SettingsExport.SettingsFileWriter.MinLeftMargin)
                Finally
                    C(g, "ButtonX_16").Checked = False
                    PrintLayout.SheetLayout.RowCount = rows : PrintLayout.SheetLayout.ColumnCount = cols
                    C(g, "NUD_Sz_m").Value = sz
                    C(g, "NUD_Sw_m").Value = sw
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub SavedDefaultFoldSchemeIsChosenAgainAfterTheDataIsReloaded()
        Run(Sub()
                Dim g = BookTab()
                Dim schemes = CType(C(g, "CBox_SchematFalcowania"), ComboBox), file = Path.Combine(DataHome, "88480", "vvv.txt")
                Dim before = IO.File.ReadAllText(file)
                Try
                    schemes.SelectedIndex = 2
                    Assert.True(Press(g, "ButtonX_ZapiszDomyslnySchematFalcowania"))
                    ' The start reads the defaults back; choosing the binding again picks the saved scheme.
                    schemes.SelectedIndex = 0
                    SettingsExport.SettingsFileWriter.LoadPaperSizes2()
                    Item(g, "ButtonItem_KlejonaANA").RaiseClick()
                    Assert.Equal(2, schemes.SelectedIndex)
                Finally
                    IO.File.WriteAllText(file, before)
                    SettingsExport.SettingsFileWriter.LoadPaperSizes2()
                End Try
            End Sub)
    End Sub
End Class
