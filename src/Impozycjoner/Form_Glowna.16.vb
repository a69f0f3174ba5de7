' Resets the shared grid-count arrays and runs the imposition command for the form's three execute
' buttons. The click handler checks the settings and takes a default output name from the first
' page-table row that has a path and a zero in column 17. It then primes SaveFileDialog1 according
' to SettingsFileWriter.CurrentOpenMode and walks a chain of confirmation prompts, several of
' which can end the handler. Once a save path is accepted, ImpositionHelper.OutputFileName becomes
' that full path and Form_PasekWykonaj is shown modally. Data moves through shared members of
' ImpositionHelper and SettingsFileWriter rather than arguments, so the order in which they are
' set here matters.
Imports System.IO
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports System.Math
Imports Imposition
Imports SettingsExport
Imports PrintLayout
Imports LabelGridLayout


Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm


    ''' <summary>
    ''' Clears six three-dimensional count arrays over their first two dimensions. Only third-index
    ''' layer 0 is always cleared; layer 1 is cleared only when ShowSideBorders or
    ''' ExtraLayerEnabledB is set. Any other layers are never touched.
    ''' </summary>
    Sub Wyzeruj()
        'wyzerowanie macierzy
        For a = 0 To GridLabelModule.FirstLevel.GetLength(0) - 1
            For b = 0 To GridLabelModule.FirstLevel.GetLength(1) - 1
                ' Each array is sized by its own GetLength, so arrays of different shapes are each
                ' cleared to their full extent.
                GridLabelModule.FirstLevel(a, b, 0) = 0
            Next
        Next

        For a = 0 To GridLabelModule.Group2Counts.GetLength(0) - 1
            For b = 0 To GridLabelModule.Group2Counts.GetLength(1) - 1
                GridLabelModule.Group2Counts(a, b, 0) = 0
            Next
        Next

        For a = 0 To GridLabelModule.Group3Counts.GetLength(0) - 1
            For b = 0 To GridLabelModule.Group3Counts.GetLength(1) - 1
                GridLabelModule.Group3Counts(a, b, 0) = 0
            Next
        Next

        For a = 0 To GridLabelModule.FourthLevel.GetLength(0) - 1
            For b = 0 To GridLabelModule.FourthLevel.GetLength(1) - 1
                GridLabelModule.FourthLevel(a, b, 0) = 0
            Next
        Next

        For a = 0 To GridLabelModule.FifthLevel.GetLength(0) - 1
            For b = 0 To GridLabelModule.FifthLevel.GetLength(1) - 1
                GridLabelModule.FifthLevel(a, b, 0) = 0
            Next
        Next

        For a = 0 To GridLabelModule.Group6Counts.GetLength(0) - 1
            For b = 0 To GridLabelModule.Group6Counts.GetLength(1) - 1
                GridLabelModule.Group6Counts(a, b, 0) = 0
            Next
        Next
        ' wyzerowanie pokazania numerkow
        If GridLabelModule.ShowSideBorders = True Or GridLabelModule.ExtraLayerEnabledB = True Then
            ' With both flags False, layer 1 keeps whatever counts it held before this call.
            For a = 0 To GridLabelModule.FirstLevel.GetLength(0) - 1
                For b = 0 To GridLabelModule.FirstLevel.GetLength(1) - 1
                    GridLabelModule.FirstLevel(a, b, 1) = 0
                Next
            Next

            For a = 0 To GridLabelModule.Group2Counts.GetLength(0) - 1
                For b = 0 To GridLabelModule.Group2Counts.GetLength(1) - 1
                    GridLabelModule.Group2Counts(a, b, 1) = 0
                Next
            Next

            For a = 0 To GridLabelModule.Group3Counts.GetLength(0) - 1
                For b = 0 To GridLabelModule.Group3Counts.GetLength(1) - 1
                    GridLabelModule.Group3Counts(a, b, 1) = 0
                Next
            Next

            For a = 0 To GridLabelModule.FourthLevel.GetLength(0) - 1
                For b = 0 To GridLabelModule.FourthLevel.GetLength(1) - 1
                    GridLabelModule.FourthLevel(a, b, 1) = 0
                Next
            Next

            For a = 0 To GridLabelModule.FifthLevel.GetLength(0) - 1
                For b = 0 To GridLabelModule.FifthLevel.GetLength(1) - 1
                    GridLabelModule.FifthLevel(a, b, 1) = 0
                Next
            Next

            For a = 0 To GridLabelModule.Group6Counts.GetLength(0) - 1
                For b = 0 To GridLabelModule.Group6Counts.GetLength(1) - 1
                    GridLabelModule.Group6Counts(a, b, 1) = 0
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' All three buttons share this handler, but the guard below reads only the text of
    ''' ButtonX3_WykonajImpozycje_I. A click on any button does nothing unless that text matches the
    ''' upper-cased command caption.
    ''' </summary>
    Private Sub OnExecuteClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3_WykonajImpozycje_I.Click, ButtonX3_WykonajImpozycje_M.Click, ButtonX3_WykonajImpozycje.Click
        ' Spot colours are switched off on every click, before any check that might leave early.
        ImpositionHelper.UseSpotColors = False

        If ButtonX3_WykonajImpozycje_I.Text = Messages.txtWykonaj_impozycje.ToUpper Then
            ' A failed verification shows a warning and ends the handler before any shared state
            ' below is changed.
            If Weryfikuj_przed_wykonaj() = False Then
                SettingsFileWriter.ShowMessageDialog(Messages.txtBladWeryfikacji, Messages.txtOstrzezenie, Resources2.StringTable.LookupText(10596), "", "", "?"c)
                Exit Sub
            End If

            SettingsFileWriter.IsLoaded = False
            If tabela.RowCount > 0 Then
                ' jesli jakis plik jest zaladowany
                For ImpositionHelper.PageIndexA = 0 To tabela.RowCount - 1
                    ' Column 6 must hold a path and column 17 must be 0. Only the first such row
                    ' supplies the default name and folder.
                    If tabela.Item(6, ImpositionHelper.PageIndexA).Value <> "" And tabela.Item(17, ImpositionHelper.PageIndexA).Value = 0 Then
                        ImpositionHelper.OutputFileName = System.IO.Path.GetFileName(tabela.Item(6, ImpositionHelper.PageIndexA).Value)
                        ImpositionHelper.OutputDirectory = System.IO.Path.GetDirectoryName(tabela.Item(6, ImpositionHelper.PageIndexA).Value)
                        Exit For
                    End If
                Next
            Else
                ' Only the name is cleared for an empty table; OutputDirectory keeps its earlier
                ' value.
                ImpositionHelper.OutputFileName = ""
            End If

            ' DetailLevel is set here before the mode checks below read it. The path for the mode
            ' at key 104850 sets it again before running.
            SettingsFileWriter.DetailLevel = Resources2.StringTable.LookupText(118998)

            'ustawianie zapisu i domyslnej nazwy plikow
            If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then

                If SettingsFileWriter.DetailLevel = Resources2.StringTable.LookupText(118998) Or SettingsFileWriter.DetailLevel = Resources2.StringTable.LookupText(118316) Or SettingsFileWriter.DetailLevel = Resources2.StringTable.LookupText(118980) Or SettingsFileWriter.DetailLevel = Resources2.StringTable.LookupText(118536) Then

                    SaveFileDialog1.FileName = ImpositionHelper.OutputFileName
                    SaveFileDialog1.InitialDirectory = ImpositionHelper.OutputDirectory
                    ' With OverwritePrompt off, the dialog does not ask before choosing an
                    ' existing file.
                    SaveFileDialog1.OverwritePrompt = False

                End If

                If SettingsFileWriter.DetailLevel = Resources2.StringTable.LookupText(118286) Then
                    ' In this detail level, the default name and folder are split from
                    ' OutputFolderText rather than taken from the page table.
                    SaveFileDialog1.FileName = System.IO.Path.GetFileName(ImpositionHelper.OutputFolderText)
                    SaveFileDialog1.InitialDirectory = System.IO.Path.GetDirectoryName(ImpositionHelper.OutputFolderText)
                    SaveFileDialog1.OverwritePrompt = False
                End If
            End If


            If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570) Then

                ' These settings are the only priming the dialog gets for this mode. The later
                ' ShowDialog in this mode does not set FileName or InitialDirectory again.
                SaveFileDialog1.FileName = ImpositionHelper.OutputFileName
                SaveFileDialog1.InitialDirectory = ImpositionHelper.OutputDirectory
                SaveFileDialog1.OverwritePrompt = False

            End If

            If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
                If Not ImpositionHelper.SingleCutMode Then

                    Dim aktualna As Integer

                    ' The following checks run only when the equal-bleeds box is unchecked. They
                    ' compare the four bleed fields pairwise.
                    If ChB_SpadyRowne_i.Checked = False Then
                        ' wyjscie makes sure at most one bleed prompt is shown. Example: Sd=3,
                        ' Sg=3, Sl=2, Sp=2 passes the first two checks, prompts once at Sd≠Sl, and
                        ' then skips the remaining three.
                        Dim wyjscie As Boolean = True

                        If NUD_Sd_i.Value <> NUD_Sg_i.Value And wyjscie = True Then
                            ' A result of 2 from the two-button dialog ends the handler. Any other
                            ' result continues without further bleed prompts.
                            If SettingsFileWriter.ShowMessageDialog(Messages.txtAkcydensy_rozne_spady1 & Resources2.StringTable.LookupText(50726) & Messages.txtKontynuowac, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 2 Then Exit Sub
                            wyjscie = False
                        End If

                        If NUD_Sl_i.Value <> NUD_Sp_i.Value And wyjscie = True Then
                            If SettingsFileWriter.ShowMessageDialog(Messages.txtAkcydensy_rozne_spady1 & Resources2.StringTable.LookupText(50726) & Messages.txtKontynuowac, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 2 Then Exit Sub
                            wyjscie = False
                        End If

                        If NUD_Sd_i.Value <> NUD_Sl_i.Value And wyjscie = True Then
                            If SettingsFileWriter.ShowMessageDialog(Messages.txtAkcydensy_rozne_spady1 & Resources2.StringTable.LookupText(50726) & Messages.txtKontynuowac, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 2 Then Exit Sub
                            wyjscie = False
                        End If

                        If NUD_Sd_i.Value <> NUD_Sp_i.Value And wyjscie = True Then
                            If SettingsFileWriter.ShowMessageDialog(Messages.txtAkcydensy_rozne_spady1 & Resources2.StringTable.LookupText(50726) & Messages.txtKontynuowac, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 2 Then Exit Sub
                            wyjscie = False
                        End If

                        If NUD_Sg_i.Value <> NUD_Sl_i.Value And wyjscie = True Then
                            If SettingsFileWriter.ShowMessageDialog(Messages.txtAkcydensy_rozne_spady1 & Resources2.StringTable.LookupText(50726) & Messages.txtKontynuowac, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 2 Then Exit Sub
                            wyjscie = False
                        End If

                        If NUD_Sg_i.Value <> NUD_Sp_i.Value And wyjscie = True Then
                            If SettingsFileWriter.ShowMessageDialog(Messages.txtAkcydensy_rozne_spady1 & Resources2.StringTable.LookupText(50726) & Messages.txtKontynuowac, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 2 Then Exit Sub
                            wyjscie = False
                        End If
                    End If

                    ImpositionHelper.ShowPreview = False

                    ' The active sheet column is saved so it can be put back after the save dialog
                    ' and progress form, whether or not the dialog is accepted.
                    aktualna = ImpositionHelper.ActiveSheetColumn
                    SettingsFileWriter.DetailLevel = Resources2.StringTable.LookupText(118998)

                    ' The cut column count is reset to 0 before ObliczIloscGenerowanychPlikow,
                    ' which runs next.
                    ImpositionHelper.CutColumnCount = 0
                    ObliczIloscGenerowanychPlikow()
                    ' GridRows is read after the count above, so the zero check reflects this
                    ' run's count.
                    If SettingsFileWriter.GridRows = 0 Then
                        If SettingsFileWriter.ShowMessageDialog(Messages.txt_Zaden_zajety & Resources2.StringTable.LookupText(17058) & Messages.txtKontynuowac, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 2 Then Exit Sub
                    End If
                    SettingsFileWriter.IsLoaded = False
                    SaveFileDialog1.FileName = ImpositionHelper.OutputFileName
                    SaveFileDialog1.InitialDirectory = ImpositionHelper.OutputDirectory
                    SaveFileDialog1.OverwritePrompt = False
                    ' The progress form runs only when the dialog returns OK. Cancelling skips
                    ' straight to restoring the column.
                    If SaveFileDialog1.ShowDialog = DialogResult.OK Then
                        ' From here OutputFileName holds the full path chosen in the dialog, not
                        ' the bare file name set earlier.
                        ImpositionHelper.OutputFileName = SaveFileDialog1.FileName

                        Form_PasekWykonaj.ShowDialog()
                    End If
                    ImpositionHelper.ActiveSheetColumn = aktualna

                End If

                ' This is the other value of SingleCutMode. It sets a different DetailLevel and
                ' has no bleed prompts or empty-grid prompt.
                If ImpositionHelper.SingleCutMode Then

                    ImpositionHelper.ShowPreview = False
                    SettingsFileWriter.DetailLevel = Resources2.StringTable.LookupText(118980)

                    ObliczIloscGenerowanychPlikow()


                    SaveFileDialog1.FileName = ImpositionHelper.OutputFileName
                    SaveFileDialog1.InitialDirectory = ImpositionHelper.OutputDirectory
                    SaveFileDialog1.OverwritePrompt = False
                    If SaveFileDialog1.ShowDialog = DialogResult.OK Then
                        ImpositionHelper.OutputFileName = SaveFileDialog1.FileName

                        Form_PasekWykonaj.ShowDialog()
                    End If
                End If

            End If


            If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570) Then
                ' This warning appears when LastIndex is above 0 before the run. The same check is
                ' repeated after the progress form closes.
                If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570) And SettingsFileWriter.LastIndex > 0 Then SettingsFileWriter.ShowMessageDialog(Messages.txtNie_wszystkie_ujete, Messages.txtOstrzezenie, Resources2.StringTable.LookupText(10596), "", "", ChrW(&HF095))

                Dim bw1 As Boolean = True
                Dim bw_frez_1 As Boolean = True
                Dim bw_fizol_1 As Boolean = True

                ' An empty page table stops this mode outright. No option to continue is offered.
                If tabela.RowCount = 0 Then
                    SettingsFileWriter.ShowMessageDialog(Messages.txtTabela_stron_pusta & Resources2.StringTable.LookupText(17058) & Messages.txtWykonanie_niemozliwe, Messages.txtOstrzezenie, Resources2.StringTable.LookupText(10596), "", "", "?"c)
                    Exit Sub
                End If


                ObliczIloscGenerowanychPlikow()
                ' The variant dialog can appear only when ButtonX_8 is checked, the horizontal net
                ' size is smaller than the vertical, and duplicated pages are selected. The
                ' picture shown depends on ImpositionVariants(0), and it appears only when Sz and
                ' Sw differ.
                If ButtonX_8.Checked And NUD_HNetto_m.Value < NUD_VNetto_m.Value And ButtonItem_StronyPowielone.Checked Then
                    If SheetLayout.ImpositionVariants(0) = Resources2.StringTable.LookupText(106686) And NUD_Sz_m.Value <> NUD_Sw_m.Value Then
                        Form_Wariant.PictureBox1.Image = My.Resources.wariant3
                        SettingsFileWriter.ShowFormDialog(Form_Wariant, Me)
                    End If
                    If SheetLayout.ImpositionVariants(0) = Resources2.StringTable.LookupText(106730) And NUD_Sz_m.Value <> NUD_Sw_m.Value Then
                        Form_Wariant.PictureBox1.Image = My.Resources.wariant4
                        SettingsFileWriter.ShowFormDialog(Form_Wariant, Me)
                    End If
                End If

                bw1 = True

                If bw1 Then

                    ' The mill value is questioned only when it is above 0 and one of the four
                    ' binding options is checked. Otherwise bw_frez_1 keeps its initial True.
                    If (NUD_Sw_m.Value > 0 And (ButtonItem_ZeszytowaAWA.Checked = True Or ButtonItem_ZeszytowaANA.Checked = True Or
                                         ButtonItem_KartyPowielone.Checked = True Or ButtonItem_SzytoKlejona.Checked = True)) Then
                        Dim odp = SettingsFileWriter.ShowMessageDialog(Messages.txtFrez_wiekszy_od_0a, Messages.txtOstrzezenie, Messages.txtTak, Messages.txtNie, Messages.txtAnuluj, "?"c)
                        ' A result of 1 zeroes the field and continues. A result of 2 keeps the
                        ' value, continues and focuses the field. A result of 3 blocks the run and
                        ' focuses the field. Any other result leaves bw_frez_1 True.
                        If odp = 1 Then NUD_Sw_m.Value = 0 : bw_frez_1 = True
                        If odp = 2 Then bw_frez_1 = True : NUD_Sw_m.Focus()
                        If odp = 3 Then bw_frez_1 = False : NUD_Sw_m.Focus()
                    End If
                Else
                    bw_frez_1 = True
                End If


                If ButtonItem_StronyPowielone.Checked Then
                    If NUD_Sg_m.Value <> NUD_Sd_m.Value Then
                        ' A result of 1 allows the run. Any other result blocks it. Equal top and
                        ' bottom bleeds skip the prompt and leave the flag True.
                        If SettingsFileWriter.ShowMessageDialog(Messages.txtSpadDG_rozne_1 & Resources2.StringTable.LookupText(17058) & Messages.txtSpadDG_rozne_2 & Resources2.StringTable.LookupText(50726) & Messages.txtKontynuowac, Messages.txtOstrzezenie, Messages.txtTak, Messages.txtNie, "", "?"c) = 1 Then bw_fizol_1 = True Else bw_fizol_1 = False
                    End If
                Else
                    bw_fizol_1 = True
                End If

                ' All three flags must be True for the save dialog to open. A blocked flag ends
                ' the handler without any message.
                If bw1 And bw_frez_1 And bw_fizol_1 Then

                    If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        ImpositionHelper.OutputFileName = SaveFileDialog1.FileName

                        SettingsFileWriter.IsLoaded = False
                        ' The wait cursor is restored below only when ShowPreview is False.
                        ' Otherwise it is left as set after the progress form closes.
                        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

                        Form_PasekWykonaj.ShowDialog()
                        If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570) And SettingsFileWriter.LastIndex > 0 Then SettingsFileWriter.ShowMessageDialog(Messages.txtNie_wszystkie_ujete, Messages.txtOstrzezenie, Resources2.StringTable.LookupText(10596), "", "", ChrW(&HF095))

                        If ImpositionHelper.ShowPreview = False Then Cursor.Current = System.Windows.Forms.Cursors.Default
                    End If
                End If

            End If

        End If
    End Sub

End Class
End Namespace
