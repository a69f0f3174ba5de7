' Handles two ribbon buttons on the main form: one imposes the file list as a template, the other
' opens the default-order dialog. The template handler takes the group size (StepValue) and group
' count (MaxValue) from the grid's row count and SettingsFileWriter.LastIndex. It can show
' confirmation dialogs, then resizes the shared ImpositionHelper arrays and asks for an output
' path. Form_PasekWykonaj runs last, reading state that the handler has left in the
' ImpositionHelper and SettingsFileWriter fields.
Imports SettingsExport
Imports Imposition

Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' Leaves state in shared fields rather than passing arguments: StepValue, MaxValue,
    ''' DetailLevel, IsLoaded, ShowPreview, the two resized arrays and OutputFileName are all set
    ''' before Form_PasekWykonaj is shown.
    ''' </summary>
    Private Sub RunTemplateImposition(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWykonajSzablon.Click

        ' If RowCount equals LastIndex, StepValue is 0 and the handler ends before the integer
        ' division below.
        SettingsFileWriter.StepValue = DGW_ListaPlikowI.RowCount - SettingsFileWriter.LastIndex
        If SettingsFileWriter.StepValue = 0 Then Exit Sub
        ' Integer division gives only the number of full groups. For example, 10 rows with
        ' LastIndex 7 give StepValue 3 and MaxValue 3.
        SettingsFileWriter.MaxValue = DGW_ListaPlikowI.RowCount \ SettingsFileWriter.StepValue

        ' When the rows do not split evenly, the dialog shows full groups, group size and
        ' remainder. For 10 rows in groups of 3 it shows 3, 3 and 1. A result of 2 skips
        ' everything below, and any other result carries on.
        If DGW_ListaPlikowI.RowCount Mod SettingsFileWriter.StepValue = 0 OrElse SettingsFileWriter.ShowMessageDialog(Messages.txtAkcydensySzablon1 & SettingsFileWriter.MaxValue & Resources2.StringTable.LookupText(17058) & _
                             Messages.txtAkcydensySzablon2 & SettingsFileWriter.StepValue & Resources2.StringTable.LookupText(17058) & _
                             Messages.txtAkcydensySzablon3 & DGW_ListaPlikowI.RowCount Mod SettingsFileWriter.StepValue & Resources2.StringTable.LookupText(50726) & _
                             Messages.txtAkcydensySzablon4 & Resources2.StringTable.LookupText(50726) & _
                             Messages.txtKontynuowac, Messages.txtKomunikat, _
                        Messages.txtTak, Messages.txtNie, "", "?"c) <> 2 Then


            ' The rest only runs when CurrentOpenMode matches this looked-up mode text. Otherwise
            ' the handler ends without doing anything.
            If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
                ' The six comparisons below cover every pair of the four bleed values. Each one
                ' that fires sets proceed to False, so at most one warning appears even if several
                ' values differ. Answering 2 to that warning ends the handler.
                If Not ChB_SpadyRowne_i.Checked Then

                    Dim proceed As Boolean = True
                    If NUD_Sd_i.Value <> NUD_Sg_i.Value And proceed = True Then
                        If SettingsFileWriter.ShowMessageDialog(Messages.txtAkcydensy_rozne_spady1 & Resources2.StringTable.LookupText(50726) _
                            & Messages.txtKontynuowac, _
                            Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 2 Then
                            Exit Sub
                        Else
                            proceed = False
                        End If
                    End If
                    If NUD_Sl_i.Value <> NUD_Sp_i.Value And proceed = True Then
                        If SettingsFileWriter.ShowMessageDialog(Messages.txtAkcydensy_rozne_spady1 & Resources2.StringTable.LookupText(50726) _
                            & Messages.txtKontynuowac, _
                            Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 2 Then
                            Exit Sub
                        Else
                            proceed = False
                        End If
                    End If
                    If NUD_Sd_i.Value <> NUD_Sl_i.Value And proceed = True Then
                        If SettingsFileWriter.ShowMessageDialog(Messages.txtAkcydensy_rozne_spady1 & Resources2.StringTable.LookupText(50726) _
                           & Messages.txtKontynuowac, _
                           Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 2 Then
                            Exit Sub
                        Else
                            proceed = False
                        End If
                    End If
                    If NUD_Sd_i.Value <> NUD_Sp_i.Value And proceed = True Then
                        If SettingsFileWriter.ShowMessageDialog(Messages.txtAkcydensy_rozne_spady1 & Resources2.StringTable.LookupText(50726) _
                             & Messages.txtKontynuowac, _
                             Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 2 Then
                            Exit Sub
                        Else
                            proceed = False
                        End If
                    End If
                    If NUD_Sg_i.Value <> NUD_Sl_i.Value And proceed = True Then
                        If SettingsFileWriter.ShowMessageDialog(Messages.txtAkcydensy_rozne_spady1 & Resources2.StringTable.LookupText(50726) _
                           & Messages.txtKontynuowac, _
                           Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 2 Then
                            Exit Sub
                        Else
                            proceed = False
                        End If
                    End If
                    If NUD_Sg_i.Value <> NUD_Sp_i.Value And proceed = True Then
                        If SettingsFileWriter.ShowMessageDialog(Messages.txtAkcydensy_rozne_spady1 & Resources2.StringTable.LookupText(50726) _
                           & Messages.txtKontynuowac, _
                           Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 2 Then
                            Exit Sub
                        Else
                            proceed = False
                        End If
                    End If

                End If

                ' Preview is turned off for the run that Form_PasekWykonaj starts.
                ImpositionHelper.ShowPreview = False

                ' Saves the active sheet column so it can be restored once the save dialog and the
                ' run are finished, whether or not the user confirmed.
                Dim actual_impozycja As Integer = ImpositionHelper.ActiveSheetColumn
                SettingsFileWriter.DetailLevel = Resources2.StringTable.LookupText(118536)
                ' Counts the partial last group. In the 10-row example MaxValue goes from 3 to 4.
                If DGW_ListaPlikowI.RowCount Mod SettingsFileWriter.StepValue <> 0 Then SettingsFileWriter.MaxValue = SettingsFileWriter.MaxValue + 1
                ' ReDim sizes by upper bound, so MaxValue * 2 with MaxValue 4 gives 9 slots,
                ' indexes 0 to 8. The existing contents are discarded because Preserve is not
                ' used.
                If ButtonX_DwustronnyPelnyB.Checked = True Then

                    ReDim ImpositionHelper.ButtonNameCache(SettingsFileWriter.MaxValue * 2)

                End If
                If ButtonX_DwustronnyPelnyC.Checked = True Then

                    ReDim ImpositionHelper.ButtonNameCache(SettingsFileWriter.MaxValue * 2)

                End If
                If ButtonX_Jednostronny.Checked = True Then

                    ReDim ImpositionHelper.ButtonNameCache(SettingsFileWriter.MaxValue)

                End If
                ' Incomplete double-sided modes get the doubled size only when the add-even
                ' checkbox is both enabled and ticked. If no mode button is checked,
                ' ButtonNameCache keeps its previous array.
                If ButtonX_DwustronnyNiepelnyB.Checked = True Or ButtonX_DwustronnyNiepelnyC.Checked = True Then

                    If ChB_Cyfra_DodajParzysta.Enabled = True And ChB_Cyfra_DodajParzysta.Value = True Then
                        ReDim ImpositionHelper.ButtonNameCache(SettingsFileWriter.MaxValue * 2)
                    Else
                        ReDim ImpositionHelper.ButtonNameCache(SettingsFileWriter.MaxValue)
                    End If

                End If

                ' InfoArkusz takes Length as its upper bound, so it ends up one slot longer than
                ' ButtonNameCache. That is 10 slots in the example.
                ReDim ImpositionHelper.InfoArkusz(ImpositionHelper.ButtonNameCache.Length)
                SettingsFileWriter.IsLoaded = False

                If DGW_ListaPlikowI.RowCount > 0 Then
                    ' The loop counter is the shared field PageIndexA. After the loop it holds the
                    ' matched row index, or RowCount if no row matched.
                    For ImpositionHelper.PageIndexA = 0 To DGW_ListaPlikowI.RowCount - 1
                        ' The first row with a non-empty path in column 6 and 0 in column 17
                        ' provides the default name and folder for the save dialog.
                        If DGW_ListaPlikowI.Item(6, ImpositionHelper.PageIndexA).Value <> "" And DGW_ListaPlikowI.Item(17, ImpositionHelper.PageIndexA).Value = 0 Then
                            ImpositionHelper.OutputFileName = System.IO.Path.GetFileName(DGW_ListaPlikowI.Item(6, ImpositionHelper.PageIndexA).Value)
                            ImpositionHelper.OutputDirectory = System.IO.Path.GetDirectoryName(DGW_ListaPlikowI.Item(6, ImpositionHelper.PageIndexA).Value)
                            Exit For
                        End If
                    Next
                Else
                    ' Only the file name is cleared here. OutputDirectory keeps whatever folder it
                    ' had before.
                    ImpositionHelper.OutputFileName = ""
                End If

                SaveFileDialog1.FileName = ImpositionHelper.OutputFileName
                SaveFileDialog1.InitialDirectory = ImpositionHelper.OutputDirectory
                ' Choosing an existing file brings up no overwrite confirmation.
                SaveFileDialog1.OverwritePrompt = False
                If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' From here OutputFileName holds the full output path, not the name of the
                    ' source file.
                    ImpositionHelper.OutputFileName = SaveFileDialog1.FileName

                    ' Shown modally, so the restore below waits until this form is closed.
                    Form_PasekWykonaj.ShowDialog()

                End If
                ImpositionHelper.ActiveSheetColumn = actual_impozycja
            End If
        End If

    End Sub

    Private Sub OpenDefaultOrderForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_KolejnoscDomyslna.Click

        ' Passes this form as the second argument when opening Form_DomyslnaKolejnoscNiepelnych
        ' through the shared dialog helper.
        SettingsFileWriter.ShowFormDialog(Form_DomyslnaKolejnoscNiepelnych, Me)

    End Sub
End Class
End Namespace
