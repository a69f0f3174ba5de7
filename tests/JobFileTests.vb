' The job file (Save as, then Open) and the default layout (its save, then New imposition), from the main window.
Public Class JobFileTests
    <Fact>
    Public Sub JobFile_SavedAsThenOpenedGivesBackThePagesUpsAndMarks()
        AsProgram(Sub(g)
                      Dim d = Folder("jobfile"), job = Path.Combine(d, "praca.imp")
                      Dim tab = LoadPdf(g, MakePdf(d, "a.pdf", 148, 210, 148, 210, 148, 210, 148, 210))
                      C(g, "NUD_UzytkiKolumny").Value = 2
                      C(g, "NUD_UzytkiWiersze").Value = 2
                      ' Netto and registration marks on (a right click toggles a mark), brutto left off.
                      RightClick(g, "ButtonX_ZnacznikiNetto")
                      RightClick(g, "ButtonX_ZnacznikiPasery")
                      ' The second plate of the plate list and the first digital paper of the paper list.
                      Dim lists = {C(g, "CB_plyty_I"), C(g, "CB_papier_cyfra")}, was = lists.Select(Function(l) l.SelectedIndex).ToArray()
                      Dim pick = Sub(plate, paper)
                                     lists(0).SelectedIndex = plate
                                     lists(1).SelectedIndex = paper
                                 End Sub
                      pick(1, 0)
                      Dim listed = lists.Select(Function(l) l.SelectedItem).ToArray()
                      Expect(AnswerFile(job))
                      Item(g, "ButtonItem_ZapiszUstawieniaJako").RaiseClick()
                      Assert.True(Seen.Count = 0 AndAlso Raised.Count = 0, Dialogs())
                      ' A new imposition empties the page list and sets 1 x 1 ups; the marks go off.
                      ShowTab(g)
                      Item(g, "ButtonItem_NowaImpozycja").RaiseClick()
                      RightClick(g, "ButtonX_ZnacznikiNetto")
                      RightClick(g, "ButtonX_ZnacznikiPasery")
                      Assert.Equal(0, tab.RowCount)
                      ' The new imposition keeps the lists' entries here; the user picks the ones from before.
                      pick(was(0), was(1))
                      Expect(AnswerFile(job))
                      HoldFailedOpen()
                      Item(g, "ButtonItem_WczytajUstawienia").RaiseClick()
                      Assert.True(Seen.Count = 0 AndAlso Raised.Count = 0, Dialogs())
                      Assert.Equal({"1", "2", "3", "4"}, Enumerable.Range(0, tab.RowCount).Select(Function(r) CStr(tab.Item(0, r).Value)))
                      Assert.Equal({2D, 2D}, {C(g, "NUD_UzytkiKolumny").Value, C(g, "NUD_UzytkiWiersze").Value})
                      Assert.Equal({True, False, True}, {C(g, "ButtonX_ZnacznikiNetto").Checked, C(g, "ButtonX_ZnacznikiBrutto").Checked, C(g, "ButtonX_ZnacznikiPasery").Checked})
                      Assert.True(File.Exists(job))
                      Assert.Equal(listed, lists.Select(Function(l) l.SelectedItem))
                      ' Back to the lists' entries, 1 x 1 ups and no marks for the tests after.
                      pick(was(0), was(1))
                      RightClick(g, "ButtonX_ZnacznikiNetto")
                      RightClick(g, "ButtonX_ZnacznikiPasery")
                      C(g, "NUD_UzytkiKolumny").Value = 1
                      C(g, "NUD_UzytkiWiersze").Value = 1
                  End Sub)
    End Sub

    <Fact>
    Public Sub DefaultLayout_SavedThenNewImpositionGivesItBack()
        AsProgram(Sub(g)
                      C(g, "NUD_HNetto_i").Value = 100.5D
                      C(g, "NUD_VNetto_i").Value = 150D
                      C(g, "NUD_UzytkiWiersze").Value = 2
                      Item(g, "ZapiszWstegaImpo").RaiseClick()
                      C(g, "NUD_HNetto_i").Value = 50D
                      ShowTab(g)
                      Item(g, "ButtonItem_NowaImpozycja").RaiseClick()
                      Assert.True(Seen.Count = 0 AndAlso Raised.Count = 0, Dialogs())
                      Assert.Equal({100.5D, 150D, 2D}, {C(g, "NUD_HNetto_i").Value, C(g, "NUD_VNetto_i").Value, C(g, "NUD_UzytkiWiersze").Value})
                      ' No default layout and 1 x 1 ups for the tests after.
                      File.Delete(Path.Combine(DataHome, "88480", "LayoutImpozycjoner.TaltelioImpozycjoner"))
                      C(g, "NUD_UzytkiWiersze").Value = 1
                  End Sub)
    End Sub

    <Fact>
    Public Sub JobFile_SectionWithACountThatIsNoNumberFailsAndLeavesTheFileFree()
        Run(Sub()
                ' Each section's loader reads "x" for its count (after its marker; LoadMarkers on the first line): the load fails,
                ' the file is closed again (a reader left open makes the write below a sharing violation), the spot-colour flag down.
                Dim job = Path.Combine(Folder("zla-sekcja"), "praca.imp"), L = Function(n As Integer) Resources2.StringTable.LookupText(n)
                Dim loads As New Dictionary(Of String, Action) From {
                    {L(193586), Sub() SettingsExport.SettingsFileWriter.LoadSettings(job, False)},
                    {L(186086), Sub() SettingsExport.SettingsFileWriter.ImportSettingsFile(job)},
                    {L(187608), Sub() SettingsExport.SettingsFileWriter.LoadStripSettings(job)},
                    {L(196066), Sub() SettingsExport.SettingsFileWriter.LoadMarginSettings(job)},
                    {L(195686), Sub() SettingsExport.SettingsFileWriter.LoadCropSettings(job)},
                    {L(191818), Sub() SettingsExport.SettingsFileWriter.LoadCropMarkers(job)},
                    {L(95106), Sub() SettingsExport.SettingsFileWriter.LoadMarkerSettings(job)},
                    {"x", Sub() SettingsExport.SettingsFileWriter.LoadMarkers(job)}}
                For Each load In loads
                    File.WriteAllLines(job, {load.Key, "x", "x"})
                    Assert.Throws(Of InvalidCastException)(load.Value)
                    File.WriteAllText(job, "")
                Next
                Assert.False(Imposition.ImpositionHelper.UseSpotColors)
            End Sub)
    End Sub

    ''' <summary>Runs a test on the main window with the program's own version (3.6) in My.Application.Info, which
    ''' under the test runner describes the runner (2.9, a version the job file's check refuses).</summary>
    Friend Shared Sub AsProgram(test As Action(Of Form))
        Run(Sub()
                ' The program starts (once per UI thread) as it does under the runner; only the test runs as 3.6.
                Dim g = MainWindow()
                Dim app = GetType(Impozycjoner.Form_Glowna).Assembly.GetType("My.MyProject").GetProperty("Application", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)
                Dim info = GetType(ApplicationServices.ApplicationBase).GetField("m_AssemblyInfo", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Dim runner = info.GetValue(app)
                info.SetValue(app, New ApplicationServices.AssemblyInfo(GetType(Impozycjoner.Form_Glowna).Assembly))
                Try
                    test(g)
                Finally
                    Item(g, "RibbonTabItem_IMPOZYCJONER").Visible = False
                    info.SetValue(app, runner)
                End Try
            End Sub)
    End Sub

    ''' <summary>Shows the IMPOZYCJONER tab, as a licensed copy has it (the unlicensed start hides it; loading a PDF
    ''' with it shown stops at a hidden member name), for the new imposition and the open, which read it.</summary>
    Private Sub ShowTab(g As Form)
        Item(g, "RibbonTabItem_IMPOZYCJONER").Visible = True
    End Sub

    Private Sub RightClick(g As Form, name As String)
        GetType(Control).GetMethod("OnMouseUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(C(g, name), {New MouseEventArgs(MouseButtons.Right, 1, 1, 1, 0)})
    End Sub

    ''' <summary>A failed open ends by restarting the program (Application.Restart), which here would start the test
    ''' run again: its notice is held instead, so the harness gives the UI thread up and the test fails.</summary>
    Private Sub HoldFailedOpen()
        Expect(Function(f)
                   If Not f.Controls.Find("LabelX_komunikat", True).Any(Function(l) l.Text.Contains("txtProblem_z_wczytaniem1")) Then Return False
                   Seen.Add("open failed")
                   Threading.Thread.Sleep(Threading.Timeout.Infinite)
                   Return True
               End Function)
    End Sub
End Class
