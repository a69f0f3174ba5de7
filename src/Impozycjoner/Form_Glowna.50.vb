' Fills imposition sheets with pages from the file list and refreshes the view when the selected
' sheet changes. The fill handler first asks for options in a duplication dialog, then either
' refills every sheet in turn or resets and refills only the active one. Both paths end with
' Podsumuj_skladke_I, Przenumeruj and rysuj_ctp in that order. State is shared through
' ImpositionHelper and through SettingsFileWriter.LastIndex, which carries the count of rows still
' to place from one pass to the next.
Imports DevComponents.DotNetBar
Imports SettingsExport
Imports Imposition

Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits Office2007RibbonForm


#Region "eventy"

    'dopelnianie kompletow
    Private Sub CopySheetsButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Item_AutoWypelnianiePelne.Click
        If DGW_ListaPlikowI.Rows.Count > 0 Then
            If SettingsFileWriter.ShowFormDialog(Form_Powielanie, Me) = System.Windows.Forms.DialogResult.OK Then
                If Form_Powielanie.sb_ZakresBiezacyArkusz.Value = False Then
                    Me.Cursor = Cursors.WaitCursor
                    CzyszczenieArkuszy()
                    Dim k As Integer = 1
                    ' The loop starts only if LastIndex is already above zero, and each pass
                    ' recounts it.
                    While SettingsFileWriter.LastIndex > 0
                        If SettingsFileWriter.LastIndex = 0 Then Exit While
                        ' Sheets are capped at 1000; past that a message is shown and filling
                        ' stops.
                        If k > 1000 Then
                            SettingsFileWriter.ShowMessageDialog(Messages.txtMaksymalna_liczba_arkuszy, Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "?"c)
                            Exit While
                        End If
                        ' Sheets are numbered from 1, so with 3 columns the pass for k = 4 first
                        ' appends a fourth column.
                        If k > DGW_Arkusze.ColumnCount Then
                            DodajArkusz()
                        End If
                        AutowypelnianieArkusza(k, Convert.ToInt32(Form_Powielanie.NUD_Strona.Value))
                        ' Counts the rows whose column 9 text equals the looked-up text; a count
                        ' of zero ends the loop. PageIndexA is a shared field, so its earlier
                        ' value is lost here.
                        SettingsFileWriter.LastIndex = 0
                        For ImpositionHelper.PageIndexA = 0 To DGW_ListaPlikowI.Rows.Count - 1
                            Select Case CStr(DGW_ListaPlikowI.Item(9, ImpositionHelper.PageIndexA).Value)
                                Case Resources2.StringTable.LookupText(56794)
                                    SettingsFileWriter.LastIndex = SettingsFileWriter.LastIndex + 1
                            End Select
                        Next
                        ' The active column is set before summarising so the summary covers the
                        ' sheet just filled.
                        ImpositionHelper.ActiveSheetColumn = k
                        Podsumuj_skladke_I()
                        k = k + 1
                    End While
                    ImpositionHelper.ActiveSheetColumn = ostatni_F5_komplet
                    ' FirstDisplayedScrollingColumnIndex is zero-based, so the last sheet, e.g. 5
                    ' of 5, scrolls to index 4.
                    If ImpositionHelper.ActiveSheetColumn = DGW_Arkusze.ColumnCount Then
                        DGW_Arkusze.FirstDisplayedScrollingColumnIndex = ImpositionHelper.ActiveSheetColumn - 1
                    End If
                    ' Setting CurrentCell raises CurrentCellChanged, which runs
                    ' OnCurrentSheetChanged below.
                    DGW_Arkusze.CurrentCell = DGW_Arkusze.Item(ImpositionHelper.ActiveSheetColumn - 1, 0)
                    Podsumuj_skladke_I()
                    Przenumeruj()
                    rysuj_ctp()
                    Me.Cursor = Cursors.Default
                End If

                If Form_Powielanie.sb_ZakresBiezacyArkusz.Value = True Then
                    Me.Cursor = Cursors.WaitCursor
                    ' Both layers (last index 0 and 1) of every used cell on the active sheet are
                    ' reset: B to 0, F from H and E from G.
                    For ImpositionHelper.PageIndexA = 1 To ImpositionHelper.UsageColumns
                        For ImpositionHelper.PageIndexB = 1 To ImpositionHelper.UsageRows
                            ImpositionHelper.CutPlacementB(ImpositionHelper.PageIndexB, ImpositionHelper.PageIndexA, ImpositionHelper.ActiveSheetColumn, 0) = 0
                            ImpositionHelper.CutPlacementF(ImpositionHelper.PageIndexB, ImpositionHelper.PageIndexA, ImpositionHelper.ActiveSheetColumn, 0) = ImpositionHelper.CutPlacementH(ImpositionHelper.PageIndexB, ImpositionHelper.PageIndexA, ImpositionHelper.ActiveSheetColumn, 0)
                            ImpositionHelper.CutPlacementE(ImpositionHelper.PageIndexB, ImpositionHelper.PageIndexA, ImpositionHelper.ActiveSheetColumn, 0) = ImpositionHelper.CutPlacementG(ImpositionHelper.PageIndexB, ImpositionHelper.PageIndexA, ImpositionHelper.ActiveSheetColumn, 0)
                            ImpositionHelper.CutPlacementB(ImpositionHelper.PageIndexB, ImpositionHelper.PageIndexA, ImpositionHelper.ActiveSheetColumn, 1) = 0
                            ImpositionHelper.CutPlacementF(ImpositionHelper.PageIndexB, ImpositionHelper.PageIndexA, ImpositionHelper.ActiveSheetColumn, 1) = ImpositionHelper.CutPlacementH(ImpositionHelper.PageIndexB, ImpositionHelper.PageIndexA, ImpositionHelper.ActiveSheetColumn, 1)
                            ImpositionHelper.CutPlacementE(ImpositionHelper.PageIndexB, ImpositionHelper.PageIndexA, ImpositionHelper.ActiveSheetColumn, 1) = ImpositionHelper.CutPlacementG(ImpositionHelper.PageIndexB, ImpositionHelper.PageIndexA, ImpositionHelper.ActiveSheetColumn, 1)
                        Next
                    Next
                    AutowypelnianieArkusza(ImpositionHelper.ActiveSheetColumn, Convert.ToInt32(Form_Powielanie.NUD_Strona.Value))
                    Podsumuj_skladke_I()
                    Przenumeruj()
                    rysuj_ctp()
                    Me.Cursor = Cursors.Default
                End If
            End If
        End If
    End Sub

    Private Sub OnCurrentSheetChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGW_Arkusze.CurrentCellChanged
        If SettingsFileWriter.IsRegistered = False Then
            If _sheetChanged = True Then
                ' Val turns non-numeric cell text into 0, so such a cell makes sheet 0 active.
                ImpositionHelper.ActiveSheetColumn = CInt(Val(DGW_Arkusze.CurrentCell.Value))
                ' Summary, renumbering and drawing rerun only when the output is PDF.
                If ImpositionHelper.OutputIsPdf = True Then
                    Podsumuj_skladke_I()
                    Przenumeruj()
                    rysuj_ctp()
                End If
            End If
        End If
    End Sub


#End Region


End Class

End Namespace
