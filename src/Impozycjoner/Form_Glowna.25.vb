' Loads a saved imposition job file into the main ribbon form and handles three commands from the
' page table. LoadDocument checks the file's version first. It then reads each settings group from
' the file and saves it at once under the current settings set My.Settings.Zestaw. After that it
' restores the job into whichever of the IMPOZYCJONER and MULTI workspaces are visible,
' recalculating the layout and renumbering pages. SetUsageSizeFromRow depends on
' SettingsFileWriter.CurrentOpenMode, which LoadDocument sets, to choose which netto boxes to
' fill. The three GeneratePartialSignature handlers differ only in the template index they pass.
Imports SettingsExport
Imports Imposition
Imports LayoutFileIO
Imports PrintLayout

Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' Returns True when the file was loaded and False when the version check rejects it. Any
    ''' exception in the main block ends in an application restart, so the False returned from that
    ''' path is not normally seen by the caller.
    ''' </summary>
    Private Function LoadDocument(ByVal nazwa_pliku As String) As Boolean
        Dim wynik As Boolean

        Cursor.Current = Cursors.WaitCursor

        ' IsImporting is cleared only inside the IMPOZYCJONER and MULTI branches below, so if
        ' neither tab is visible it is still True when loading finishes.
        SettingsFileWriter.IsImporting = True

        wynik = True
        Cursor.Current = Cursors.WaitCursor
        _sheetChanged = False
        ' Selecting the first cell makes it the CurrentCell, and Val turns its value into a
        ' number, giving 0 for non-numeric text. The grid is then cut down to a single column
        ' before the file refills it.
        DGW_Arkusze.Item(0, 0).Selected = True
        ImpositionHelper.ActiveSheetColumn = Val(DGW_Arkusze.CurrentCell.Value)

        DGW_Arkusze.ColumnCount = 1

        Try
            Cursor.Current = Cursors.WaitCursor

            ' A rejected file returns False before the ribbon, progress panel or any settings are
            ' touched.
            If Not FileLoader.ValidateFileVersion(nazwa_pliku) Then
                wynik = False
                Return wynik
            End If

            ' Collapses the ribbon and fills the form with the TLP panel running the CP progress
            ' indicator; both are reverted once the tabs have been restored.
            Me.RibbonControl1.Expanded = False
            Me.TLP.Visible = True
            Me.TLP.Dock = DockStyle.Fill
            Me.CP.Visible = True
            Me.CP.IsRunning = True
            exp_OpcjeWykonczeniowe.Expanded = False

            ImpositionHelper.LastOutputPath = nazwa_pliku

            Cursor.Current = Cursors.WaitCursor

            ' OutputIsPdf is held False while the settings groups are read and is set back to True
            ' after the last of them.
            ImpositionHelper.OutputIsPdf = False
            FileLoader.LoadSettingsFile(nazwa_pliku)

            ' Each settings group follows the same pair of steps: read the group from the job
            ' file, then save it under the current settings set with False as the second argument.
            SettingsFileWriter.LoadNettoLabels(nazwa_pliku)
            SettingsFileWriter.SaveNettoSettings(My.Settings.Zestaw, False)

            SettingsFileWriter.LoadBruttoLabels(nazwa_pliku)
            SettingsFileWriter.SaveBruttoSettings(My.Settings.Zestaw, False)

            SettingsFileWriter.LoadPaseryLabels(nazwa_pliku)
            SettingsFileWriter.SavePaserySettings(My.Settings.Zestaw, False)

            SettingsFileWriter.ImportSettingsFile(nazwa_pliku)
            SettingsFileWriter.SaveSettings(My.Settings.Zestaw, False)

            SettingsFileWriter.LoadStripSettings(nazwa_pliku)
            SettingsFileWriter.SaveNumberedSettingsFile(My.Settings.Zestaw, False)

            SettingsFileWriter.LoadMarginSettings(nazwa_pliku)
            SettingsFileWriter.SaveMarginSettings(My.Settings.Zestaw, False)

            SettingsFileWriter.LoadCropSettings(nazwa_pliku)
            SettingsFileWriter.SaveSettings3(My.Settings.Zestaw, False)

            SettingsFileWriter.LoadFoldingSettings(nazwa_pliku)
            SettingsFileWriter.SaveFoldingSettingsFile(My.Settings.Zestaw, False)

            SettingsFileWriter.LoadReductionMarkers(nazwa_pliku)
            SettingsFileWriter.SaveReductionSettingsFile(My.Settings.Zestaw, False)

            SettingsFileWriter.LoadSignatureOptions(nazwa_pliku)
            SettingsFileWriter.SaveOtherMarkSettings(My.Settings.Zestaw, False)

            ' Each of these three groups has its own Try with an empty Catch, so a failure there
            ' is ignored and loading goes on. A failure in any of the groups above falls to the
            ' outer Catch instead, which restarts the application.
            Try
                SettingsFileWriter.LoadSettings(nazwa_pliku, False)
                SettingsFileWriter.ExportSettings(My.Settings.Zestaw, False)
            Catch ex As Exception

            End Try

            Try
                SettingsFileWriter.LoadCropMarkers(nazwa_pliku)
                SettingsFileWriter.SaveCropSettingsFile(My.Settings.Zestaw, False)
            Catch ex As Exception

            End Try

            Try
                ' DisplayName and ProductName are joined as text before conversion, so "3" and "5"
                ' give 35, not 8. Non-numeric text makes CInt throw, and the empty Catch then
                ' skips the marker settings.
                If CInt(SettingsFileWriter.DisplayName & SettingsFileWriter.ProductName) >= 35 Then
                    SettingsFileWriter.LoadMarkerSettings(nazwa_pliku)
                    SettingsFileWriter.SaveSettings2(My.Settings.Zestaw, False)
                End If
            Catch ex As Exception

            End Try

            ImpositionHelper.OutputIsPdf = True

            Cursor.Current = Cursors.WaitCursor
            ' Only visible workspaces are restored. When both tabs are visible, both branches run,
            ' and the StyleName checks further down decide which tab ends up selected.
            If RibbonTabItem_IMPOZYCJONER.Visible Then
                RibbonTabItem_IMPOZYCJONER.RaiseClick()

                ' SetUsageSizeFromRow compares CurrentOpenMode with this same lookup to choose
                ' which netto boxes to fill.
                SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850)

                ImpositionHelper.ReverseOrder = False

                ' Weryfikuj_po_wczytaniu runs right after the internal file list is read, before
                ' the project file and the layout grids are loaded.
                FileLoader.LoadInternalFileList(nazwa_pliku)
                Weryfikuj_po_wczytaniu()
                ImpositionHelper.MirrorPagesInkjet = True

                ImpositionHelper.ReverseOrder = True
                ImpositionHelper.OutputIsPdf = True
                ImpositionHelper.OutputIsPdf = True

                ImpositionHelper.UseSpotColors = False
                zmiana_kolorow = False
                SettingsFileWriter.IsOffline = False
                SettingsFileWriter.IsImporting = False
                ' The project, layout and bool grids are loaded after IsImporting has already been
                ' set back to False.
                FileLoader.LoadProjectFile(nazwa_pliku)
                FileLoader.LoadLayoutGrids(nazwa_pliku)
                FileLoader.LoadBoolGrid(nazwa_pliku)

                ' The active sheet column is read again from the reloaded sheet grid before the
                ' layout is recalculated and the pages renumbered.
                ImpositionHelper.ActiveSheetColumn = Val(DGW_Arkusze.CurrentCell.Value)
                SettingsFileWriter.RecalculateLayout()
                Przenumeruj()

                Podsumuj_skladke_I()

                rysuj_ctp()

                ' Columns 6, 7 and 8 of the first row supply the title and page size. An empty list
                ' falls back to the netto boxes and turns mirroring off.
                If tabela.RowCount > 0 Then
                    ImpositionHelper.SingleDocTitle = tabela.Item(6, 0).Value
                    ImpositionHelper.FirstPageWidthInkjet = tabela.Item(7, 0).Value
                    ImpositionHelper.FirstPageHeightInkjet = tabela.Item(8, 0).Value
                    ImpositionHelper.MirrorPagesInkjet = True
                    ContextMenuBar1.SetContextMenuEx(tabela, MenuPK_TabelaStron)
                    ZmienMenu_DGW_ListaPlikow()
                Else
                    ImpositionHelper.SingleDocTitle = ""
                    ImpositionHelper.FirstPageWidthInkjet = NUD_HNetto_i.Value
                    ImpositionHelper.FirstPageHeightInkjet = NUD_VNetto_i.Value
                    ImpositionHelper.MirrorPagesInkjet = False

                End If
                sc_VieweryI.Visible = True
            End If

            If RibbonTabItem_MULTI.Visible Then
                RibbonTabItem_MULTI.RaiseClick()

                ' Any CurrentOpenMode other than the 104850 lookup makes SetUsageSizeFromRow fill
                ' the _m boxes, which is what this value selects.
                SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570)

                FileLoader.LoadFileListGrid(nazwa_pliku)
                Weryfikuj_po_wczytaniu()

                ' IsRegistered is True only for the duration of LoadOptionsFile and is reset
                ' straight after it.
                SettingsFileWriter.IsRegistered = True
                FileLoader.LoadOptionsFile(nazwa_pliku)
                SettingsFileWriter.IsRegistered = False

                ImpositionHelper.ReverseOrder = True
                ImpositionHelper.MirrorPages = True
                ImpositionHelper.OutputIsPdf = True
                ImpositionHelper.OutputIsPdf = True
                ' The MULTI tab is clicked a second time, after the options file is read and
                ' before the sheet grids are loaded.
                RibbonTabItem_MULTI.RaiseClick()

                FileLoader.LoadSheetGrids(nazwa_pliku)
                ' This joins CompanyName and ReferenceCode as text, like the earlier check, but it
                ' has no Try of its own. For example, "1" and "2" give 12, which skips the cell
                ' colors. Non-numeric text makes CInt throw into the outer Catch, which restarts
                ' the application.
                If CInt(SettingsFileWriter.CompanyName & SettingsFileWriter.ReferenceCode) >= 35 Then
                    FileLoader.ApplyCellColors(nazwa_pliku)

                End If
                SettingsFileWriter.RecalculateLayout()
                Przenumeruj()

                ImpositionHelper.OutputIsPdf = True
                ImpositionHelper.UseSpotColors = False
                zmiana_kolorow = False
                SettingsFileWriter.IsOffline = False
                SettingsFileWriter.IsImporting = False

                ' The sheet panel is shown and the viewer split is set only when ValidatePageCount
                ' passes. For example, a width of 806 puts the splitter at 806 / 2 - 6 = 397.
                If SheetLayout.ValidatePageCount() Then
                    SplitContainer_ArkuszeM.Panel2.Show()
                    sc_VieweryM.SplitterDistance = sc_VieweryM.Width / 2 - 6
                    SheetLayout.RefreshImpositionControls(False)
                End If

                If tabela.RowCount > 0 Then
                    ImpositionHelper.DocTitle = tabela.Item(6, 0).Value
                    ImpositionHelper.FirstPageWidth = tabela.Item(7, 0).Value
                    ImpositionHelper.FirstPageHeight = tabela.Item(8, 0).Value
                    ImpositionHelper.MirrorPages = True

                    ContextMenuBar1.SetContextMenuEx(tabela, MenuPK_TabelaStron)
                    ZmienMenu_DGW_ListaPlikow()

                Else
                    ImpositionHelper.DocTitle = ""
                    ImpositionHelper.FirstPageWidth = NUD_HNetto_m.Value
                    ImpositionHelper.FirstPageHeight = NUD_VNetto_m.Value
                    ImpositionHelper.MirrorPages = False

                End If

            End If

            ' StyleName picks the final tab. If it matches a visible tab, that tab is clicked; if
            ' it matches a hidden tab, the other tab is clicked. VB's And does not short-circuit,
            ' so both sides of each test are always evaluated.
            If SettingsFileWriter.StyleName = Resources2.StringTable.LookupText(96570) And RibbonTabItem_MULTI.Visible Then
                RibbonTabItem_MULTI.RaiseClick()
            End If
            If SettingsFileWriter.StyleName = Resources2.StringTable.LookupText(104850) And RibbonTabItem_IMPOZYCJONER.Visible Then
                RibbonTabItem_IMPOZYCJONER.RaiseClick()
            End If

            If SettingsFileWriter.StyleName = Resources2.StringTable.LookupText(104850) And Not RibbonTabItem_IMPOZYCJONER.Visible Then
                RibbonTabItem_MULTI.RaiseClick()
            End If

            If SettingsFileWriter.StyleName = Resources2.StringTable.LookupText(96570) And Not RibbonTabItem_MULTI.Visible Then
                RibbonTabItem_IMPOZYCJONER.RaiseClick()
            End If

            ' Hides the progress panel and expands the ribbon again, undoing the changes made at
            ' the start of loading.
            Me.TLP.Visible = False
            Me.TLP.Dock = DockStyle.None
            Me.CP.Visible = False
            Me.CP.IsRunning = False

            RibbonControl1.Expanded = True

            Cursor.Current = Cursors.WaitCursor
            ' After a successful load, DisplayName and ProductName are set to the running
            ' application's major and minor version. The next load's joined-text check then starts
            ' from these values; for example, version 4.12 gives 412, which passes the >= 35 test.
            SettingsFileWriter.DisplayName = CStr(My.Application.Info.Version.Major)
            SettingsFileWriter.ProductName = CStr(My.Application.Info.Version.Minor)
            ImpositionHelper.OutputIsPdf = True
            Cursor.Current = Cursors.Default

            wynik = True

        Catch ex As Exception
            ' On any exception in the main block, powodzenie is set and the form is hidden. A
            ' message dialog is then shown, the application thread is ended and the application
            ' restarts. The Return after these calls runs only if they return.
            powodzenie = True
            Me.Hide()
            My.Forms.DialogForm.StartPosition = FormStartPosition.CenterScreen
            SettingsFileWriter.ShowMessageDialog(Messages.txtProblem_z_wczytaniem1, Messages.txtOstrzezenie, Messages.txtWyslijAnonimowo, Resources2.StringTable.LookupText(10596), "", "?"c)
            wynik = False
            Application.ExitThread()
            Application.Restart()
            Return wynik
        End Try

        Cursor.Current = Cursors.Default

        Return wynik
    End Function

    ''' <summary>
    ''' Copies columns 3 and 4 of the current page-table row into the netto width and height boxes
    ''' of the workspace that LoadDocument recorded in CurrentOpenMode. It then renumbers the pages
    ''' and gives focus back to the table.
    ''' </summary>
    Private Sub SetUsageSizeFromRow(ByVal sender As Object, ByVal e As EventArgs) Handles Ustaw_parametry_uzytka.Click
        If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
            NUD_HNetto_i.Value = tabela.Item(3, tabela.CurrentCell.RowIndex).Value
            NUD_VNetto_i.Value = tabela.Item(4, tabela.CurrentCell.RowIndex).Value
        Else
            NUD_HNetto_m.Value = tabela.Item(3, tabela.CurrentCell.RowIndex).Value
            NUD_VNetto_m.Value = tabela.Item(4, tabela.CurrentCell.RowIndex).Value
        End If
        Przenumeruj()
        tabela.Focus()
    End Sub

    ''' <summary>
    ''' Generates a partial signature from template 0, with UseSpotColors set True only while
    ''' GenerujSkladkeCzastkowa runs. If ShowPreview is True afterwards, a warning dialog is shown
    ''' and the handler returns early, after turning spot colors off again.
    ''' </summary>
    Private Sub GeneratePartialSignatureFirst(ByVal sender As Object, ByVal e As EventArgs) Handles ImpozycjaCzastkowa0.Click
        ImpositionHelper.SelectedTemplateIndex = 0
        ImpositionHelper.UseSpotColors = True
        Cursor.Current = Cursors.WaitCursor
        My.Forms.Form_PasekWykonaj.GenerujSkladkeCzastkowa(0)
        If ImpositionHelper.ShowPreview Then
            SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwanie_czastkowej, Messages.txtOstrzezenie, Resources2.StringTable.LookupText(10596), "", "", "?"c)
            ImpositionHelper.UseSpotColors = False
            Exit Sub
        End If
        ImpositionHelper.UseSpotColors = False
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same sequence as GeneratePartialSignatureFirst, using template index 1 for both
    ''' SelectedTemplateIndex and GenerujSkladkeCzastkowa.
    ''' </summary>
    Private Sub GeneratePartialSignatureSecond(ByVal sender As Object, ByVal e As EventArgs) Handles ImpozycjaCzastkowa1.Click
        ImpositionHelper.SelectedTemplateIndex = 1
        ImpositionHelper.UseSpotColors = True
        Cursor.Current = Cursors.WaitCursor
        My.Forms.Form_PasekWykonaj.GenerujSkladkeCzastkowa(1)
        If ImpositionHelper.ShowPreview Then
            SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwanie_czastkowej, Messages.txtOstrzezenie, Resources2.StringTable.LookupText(10596), "", "", "?"c)
            ImpositionHelper.UseSpotColors = False
            Exit Sub
        End If
        ImpositionHelper.UseSpotColors = False
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same sequence as GeneratePartialSignatureFirst, using template index 2 for both
    ''' SelectedTemplateIndex and GenerujSkladkeCzastkowa.
    ''' </summary>
    Private Sub GeneratePartialSignatureThird(ByVal sender As Object, ByVal e As EventArgs) Handles ImpozycjaCzastkowa2.Click
        ImpositionHelper.SelectedTemplateIndex = 2
        ImpositionHelper.UseSpotColors = True
        Cursor.Current = Cursors.WaitCursor
        My.Forms.Form_PasekWykonaj.GenerujSkladkeCzastkowa(2)
        If ImpositionHelper.ShowPreview Then
            SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwanie_czastkowej, Messages.txtOstrzezenie, Resources2.StringTable.LookupText(10596), "", "", "?"c)
            ImpositionHelper.UseSpotColors = False
            Exit Sub
        End If
        ImpositionHelper.UseSpotColors = False
        Cursor.Current = Cursors.Default

    End Sub

End Class
End Namespace
