' The sheet wizard, the settings sets and the tools' options, run from the main window as the user does.
Public Class WizardSettingsTests
    <Fact>
    Public Sub Wizard_WritesASheetForEachSideOfTheChosenLayout()
        Run(Sub()
                Dim g = MainWindow()
                Dim d = Folder("kreator")
                LoadPdf(g, MakePdf(d, "a.pdf", 148, 210, 148, 210))
                C(g, "SB_PZ_CyfraPapier").Value = True
                C(g, "NUD_RPapieru_Szer_Cyfra").Value = 297
                C(g, "NUD_RPapieru_Wys_Cyfra").Value = 420
                ' The wizard opens with its defaults chosen; the user picks the full two-sided layout and confirms.
                Expect(Function(f) f.Name = "Form_WyborKreatora" AndAlso Press(f, "ButtonX_DwustronnyPelnyKB") AndAlso Press(f, "btn_OK"))
                Item(g, "Kreator_Start").RaiseClick()
                Try
                    ' Page 1 onto the front side's preview and page 2 onto the back's, each by a click in its one cell (drawn from
                    ' the sheet's middle towards its lower right).
                    For Each side In {1, 2}
                        Dim v = C(g, "Viewer" & side & "I"), tab = CType(C(g, "DGW_ListaPlikowI"), DataGridView)
                        tab.CurrentCell = tab(0, side - 1)
                        For Each m In {"OnMouseMove", "OnMouseDown", "OnMouseUp"}
                            GetType(Control).GetMethod(m, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(v, {New MouseEventArgs(MouseButtons.Left, 1, v.Width * 3 \ 4, v.Height * 3 \ 4, 0)})
                        Next
                    Next
                    Expect(AnswerFile(Path.Combine(d, "wynik.pdf")))
                    Dim out = Job(d, Sub() CType(C(g, "ButtonX3_WykonajImpozycje"), Button).PerformClick())
                    ' One PDF per side of the sheet, each of the paper's size.
                    Assert.True(out.Count = 2, "outputs: " & String.Join(", ", out) & "; " & Dialogs())
                    Assert.All(out, Sub(f) Assert.Equal({"297x420"}, Sizes(f)))
                    ' Each side's sheet holds the page placed on it (FlatRunTests.Placed reads the pages drawn on a sheet).
                    Assert.Equal({"1", "2"}, GetType(FlatRunTests).GetMethod("Placed", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).Invoke(Nothing, {out}))
                    Assert.All(Raised, Sub(x) Assert.IsType(Of ComponentModel.Win32Exception)(x))
                    Raised.Clear()
                Finally
                    ' The wizard is ended even when a check fails; left on, it breaks the flat runs of later tests.
                    Item(g, "Kreator_End").RaiseClick()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub SettingsSets_SwitchToSetTwoAndBackTwice()
        ' As the program (3.6): a set's sheet settings are read back by the version that wrote them.
        JobFileTests.AsProgram(Sub(g)
                ' The set button: sets 2, 1, 2, 1, each loading its settings files. Before the first two switches the set's
                ' save button keeps its sheet settings: set 1 offset X 4 and merge on, set 2 (shown with set 1's) X 8, merge off.
                Dim sets As New List(Of String)
                For i = 1 To 4
                    If i < 3 Then
                        C(g, "DI_X_Nieparzysta").Value = 4 * i
                        C(g, "ChB_PolaczAll").Value = (i = 1)
                        ClickHidden(C(g, "Button_Zapisz"))
                    End If
                    ClickHidden(C(g, "ButtonX_CO"))
                    sets.Add(GetType(Impozycjoner.Form_Glowna).Assembly.GetType("My.MySettings").GetProperty("Default").GetValue(Nothing).Zestaw & " " & C(g, "DI_X_Nieparzysta").Value & " " & C(g, "ChB_PolaczAll").Value)
                Next
                Assert.Equal({"2 4 True", "1 4 True", "2 8 False", "1 4 True"}, sets)
                ' Set 1 back to offset X 0 and merge off for the tests after.
                C(g, "DI_X_Nieparzysta").Value = 0
                C(g, "ChB_PolaczAll").Value = False
                ClickHidden(C(g, "Button_Zapisz"))
                ' A PDF loaded afterwards gets a row per page.
                Dim d = Folder("zestawy")
                Assert.Equal(3, LoadPdf(g, MakePdf(d, "a.pdf", 148, 210, 148, 210, 148, 210)).RowCount)
            End Sub)
    End Sub

    <Fact>
    Public Sub ToolOptions_SuffixesStayAfterTheOptionsAreReadAgain()
        Run(Sub()
                Dim g = MainWindow()
                ' OK saves the suffixes and closing reads the saved options back; a later opening shows them.
                Dim shown As String = ""
                For Each edit In {"_obr", Nothing}
                    Expect(Function(f)
                               If f.Name <> "Dodatkowe_Opcje" Then Return False
                               shown = C(f, "tb_Obracacz").Text
                               If edit Is Nothing Then Return Press(f, "btn_Anuluj")
                               C(f, "tb_Obracacz").Text = edit
                               Return Press(f, "btn_OK")
                           End Function)
                    Item(g, "buttonItem22").RaiseClick()
                Next
                Assert.True(shown = "_obr", shown & " " & Dialogs())
            End Sub)
    End Sub
End Class
