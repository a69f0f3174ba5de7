' Runs the whole imposition job once, when the progress form is first shown, with everything
' happening synchronously on the UI thread. First it may save settings under a name built from the
' output file and the checked layout button. It then sends work to the GenerujSkladke_* generators
' according to SettingsFileWriter.CurrentOpenMode and DetailLevel, and each generator leaves its
' PDF path in ImpositionHelper.ButtonNameCache (summary files in natemat). When merging is on,
' those PDFs are combined with DynamicPDF's MergeDocument, the intermediate files are deleted or
' moved, the result is opened, and *.tmp files are removed. ShowPreview and OffsetModeEnabled end
' the run early by closing the form.
Imports System.IO
Imports ceTe.DynamicPDF
Imports Imposition
Imports SettingsExport
Imports PrintLayout
Imports LabelGridLayout

Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits Form

    ''' <summary>
    ''' Handles Shown, so the work starts only after the form is visible. Every Me.Refresh call
    ''' below repaints the progress bars between long blocking steps, because no message loop runs
    ''' while this method does.
    ''' </summary>
    Private Sub RunImposition(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim p_txt As String
        Dim p_txt2 As String

        ' The settings file name is built only when saving is switched on in Form_Opcje. Its name
        ' matches the merged PDF name built further down from p_txt20, so the saved settings sit
        ' beside the output they describe.
        If Form_Opcje.SB_ZapisujUstawienia.Value Then
            p_txt = ""
            ' p_txt is an optional suffix added before ".pdf". When SB_fraza is off it stays empty
            ' and the name ends straight after the layout suffix.
            If Form_Opcje.SB_fraza.Value Then
                p_txt = "_" & Messages.txtFraza_impozycja
            Else
                p_txt = ""
            End If
            p_txt2 = ""

            ' Each If tests one layout button, and a later match overwrites an earlier one.
            ' Example: output C:\jobs\book.pdf with 3 columns and 4 rows gives C:\jobs\book_ &
            ' txtW & 3 & txtK & 4 & txtR & 12 & txtDPB & p_txt & .pdf, where 12 is the 3 × 4 usage
            ' count.
            If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
                If Form_Glowna.ButtonX_DwustronnyPelnyB.Checked Then
                    p_txt2 = Path.GetDirectoryName(ImpositionHelper.OutputFileName) & "\" & Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & "_" & Messages.txtW & ImpositionHelper.UsageColumns & Messages.txtK & ImpositionHelper.UsageRows & Messages.txtR & ImpositionHelper.UsageColumns * ImpositionHelper.UsageRows & Messages.txtDPB & p_txt & ".pdf"
                End If
                If Form_Glowna.ButtonX_DwustronnyPelnyC.Checked Then
                    p_txt2 = Path.GetDirectoryName(ImpositionHelper.OutputFileName) & "\" & Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & "_" & Messages.txtW & ImpositionHelper.UsageColumns & Messages.txtK & ImpositionHelper.UsageRows & Messages.txtR & ImpositionHelper.UsageColumns * ImpositionHelper.UsageRows & Messages.txtDPC & p_txt & ".pdf"
                End If
                If Form_Glowna.ButtonX_Jednostronny.Checked Then
                    p_txt2 = Path.GetDirectoryName(ImpositionHelper.OutputFileName) & "\" & Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & "_" & Messages.txtW & ImpositionHelper.UsageColumns & Messages.txtK & ImpositionHelper.UsageRows & Messages.txtR & ImpositionHelper.UsageColumns * ImpositionHelper.UsageRows & Messages.txtJ & p_txt & ".pdf"
                End If
                If Form_Glowna.ButtonX_DwustronnyNiepelnyB.Checked Then
                    p_txt2 = Path.GetDirectoryName(ImpositionHelper.OutputFileName) & "\" & Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & "_" & Messages.txtW & ImpositionHelper.UsageColumns & Messages.txtK & ImpositionHelper.UsageRows & Messages.txtR & ImpositionHelper.UsageColumns * ImpositionHelper.UsageRows & Messages.txtDNB & p_txt & ".pdf"
                End If
                If Form_Glowna.ButtonX_DwustronnyNiepelnyC.Checked Then
                    p_txt2 = Path.GetDirectoryName(ImpositionHelper.OutputFileName) & "\" & Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & "_" & Messages.txtW & ImpositionHelper.UsageColumns & Messages.txtK & ImpositionHelper.UsageRows & Messages.txtR & ImpositionHelper.UsageColumns * ImpositionHelper.UsageRows & Messages.txtDNC & p_txt & ".pdf"
                End If
            End If

            ' In this open mode the name uses SheetLayout.SignatureSize and a per-binding suffix
            ' in place of the column and row counts.
            If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570) Then

                If Form_Glowna.ButtonItem_KlejonaAOA.Checked Then
                    p_txt2 = Path.GetDirectoryName(ImpositionHelper.OutputFileName) & "\" & Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & "_" & SheetLayout.SignatureSize & Messages.txtK_AOA & p_txt & ".pdf"
                End If
                If Form_Glowna.ButtonItem_KlejonaANA.Checked Then
                    p_txt2 = Path.GetDirectoryName(ImpositionHelper.OutputFileName) & "\" & Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & "_" & SheetLayout.SignatureSize & Messages.txtK_ANA & p_txt & ".pdf"
                End If
                If Form_Glowna.ButtonItem_ZeszytowaAWA.Checked Then
                    p_txt2 = Path.GetDirectoryName(ImpositionHelper.OutputFileName) & "\" & Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & "_" & SheetLayout.SignatureSize & Messages.txtZ_AWA & p_txt & ".pdf"
                End If
                If Form_Glowna.ButtonItem_ZeszytowaANA.Checked Then
                    p_txt2 = Path.GetDirectoryName(ImpositionHelper.OutputFileName) & "\" & Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & "_" & SheetLayout.SignatureSize & Messages.txtZ_ANA & p_txt & ".pdf"
                End If
                ' This variant puts SettingsFileWriter.RetryCount between two looked-up texts. The
                ' SzytoKlejonaCyfra variant further down uses SettingsFileWriter.Counter in the
                ' same position.
                If Form_Glowna.ButtonItem_SzytoKlejona.Checked Then
                    p_txt2 = Path.GetDirectoryName(ImpositionHelper.OutputFileName) & "\" & Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & "_" & SheetLayout.SignatureSize & Messages.txtSymbol_SK & Resources2.StringTable.LookupText(55920) & SettingsFileWriter.RetryCount & Resources2.StringTable.LookupText(26946) & p_txt & ".pdf"
                End If


                If Form_Glowna.ButtonItem_StronyPowielone.Checked Then
                    p_txt2 = Path.GetDirectoryName(ImpositionHelper.OutputFileName) & "\" & Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & "_" & SheetLayout.SignatureSize & Messages.txtK_SP & p_txt & ".pdf"
                End If

                If Form_Glowna.ButtonItem_KartyPowieloneK.Checked Then
                    p_txt2 = Path.GetDirectoryName(ImpositionHelper.OutputFileName) & "\" & Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & "_" & SheetLayout.SignatureSize & Messages.txtK_KP & p_txt & ".pdf"
                End If

                If Form_Glowna.ButtonItem_KartyPowielone.Checked Then
                    p_txt2 = Path.GetDirectoryName(ImpositionHelper.OutputFileName) & "\" & Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & "_" & SheetLayout.SignatureSize & Messages.txtZ_KP & p_txt & ".pdf"
                End If

                If Form_Glowna.ButtonItem_SzytoKlejonaCyfra.Checked Then
                    p_txt2 = Path.GetDirectoryName(ImpositionHelper.OutputFileName) & "\" & Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & "_" & SheetLayout.SignatureSize & Messages.txtSymbol_SK & Resources2.StringTable.LookupText(55920) & SettingsFileWriter.Counter & Resources2.StringTable.LookupText(26946) & p_txt & ".pdf"
                End If

            End If

            ' In SingleCutMode nothing is saved, even when a name was built. If no button matched,
            ' p_txt2 is still "" when it is passed on.
            If Not ImpositionHelper.SingleCutMode Then Form_Glowna.Zapisz_ustawienia(p_txt2)

        End If

        ' Every branch gives this form the size and position of Form_Glowna, so the progress
        ' window covers the main window while it works.
        If Form_Glowna.Visible Then
            If Form_Glowna.Size.Width < Form_Glowna.Size.Width Then
                Me.Size = Form_Glowna.Size
                Me.Location = Form_Glowna.Location
            Else
                Me.Size = Form_Glowna.Size
                Me.Location = Form_Glowna.Location
            End If
        Else
            Me.Size = Form_Glowna.Size
            Me.Location = Form_Glowna.Location
        End If

        Me.Refresh()
        ' Sets the wait cursor before any generator runs. Generators and loop steps reset it to
        ' Default, so it is set again at the top of each pass.
        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' Ho holds the ActiveSheetColumn from before the per-sheet loop so it can be restored
        ' afterwards. Hk is the inclusive upper bound of the current Do While loop.
        Dim t As Integer
        Dim Ho As Integer
        Dim Hk As Integer

        ' These snapshots exist for the multi-pass branch, which deletes grid rows and zeroes
        ' placements on each pass and then rebuilds both from the copies.
        Dim kopiaKomorek(,) As String
        Dim nrKolumny As Integer
        Dim nrWiersza As Integer
        Dim nrStronyArkusza As Integer

        Dim kopiaLiczbyKolumn As Integer
        Dim kopiaLiczbyWierszy As Integer

        Dim temp14(,,,) As Integer

        Dim kopiaUzytkow(,,,) As Integer

        ' CutColumnCount starts at 0 on every run. Within this method only the per-file branches
        ' set it, and it must be above 0 before the last file can be opened at the end.
        ImpositionHelper.CutColumnCount = 0
        SettingsFileWriter.ResourceMap.Clear()

        ' ProgressBarX1 stays hidden until the merge step. ProgressBarX2 tracks generation.
        ProgressBarX1.Visible = False
        ProgressBarX2.Value = 0

        If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then

            ' When spot colours are on, only the partial generator runs, for the selected
            ' template. UseSpotColors stays True, so the merge and cleanup block further down is
            ' skipped.
            If ImpositionHelper.UseSpotColors Then
                GenerujSkladkeCzastkowa(ImpositionHelper.SelectedTemplateIndex)
            Else

                ' The DetailLevel checks are separate Ifs, each comparing against a looked-up
                ' text. Only the branch whose text equals DetailLevel does any work.
                If SettingsFileWriter.DetailLevel = Resources2.StringTable.LookupText(118980) Then

                    ' _copyCountFirst is reset to 1 before each generator family, so numbering
                    ' starts fresh on every run.
                    _copyCountFirst = 1

                    ' An extra even page doubles the work, so the progress range is doubled too.
                    If Form_Glowna.ChB_Cyfra_DodajParzysta.Enabled And Form_Glowna.ChB_Cyfra_DodajParzysta.Value = True Then
                        ProgressBarX2.Maximum = ProgressBarX2.Maximum * 2
                    End If

                    ProgressBarX2.Value = 0
                    ' Forcing UseSpotColors to False lets this run reach the merge step at the
                    ' end.
                    ImpositionHelper.UseSpotColors = False
                    Windows.Forms.Cursor.Current = Cursors.WaitCursor

                    GenerujSkladke_Kreator()
                    ' A preview closes the form at once. The merge, the file cleanup and the *.tmp
                    ' deletion are all skipped.
                    If ImpositionHelper.ShowPreview = True Then Me.Close() : Exit Sub

                    Me.Refresh()
                    Windows.Forms.Cursor.Current = Cursors.Default

                End If


                ' Per-sheet generation. With GridRows at 0, one pass builds sheet 1. Otherwise the
                ' loop covers every DGW_Arkusze column. Example: 2 grid rows and 3 × 4 usages give
                ' a maximum of 24, full duplex makes it 48, and an extra even page makes it 96.
                If SettingsFileWriter.DetailLevel = Resources2.StringTable.LookupText(118998) Then

                    _copyCountFirst = 1

                    t = 1
                    If SettingsFileWriter.GridRows = 0 Then
                        t = 1
                        ProgressBarX2.Maximum = ImpositionHelper.UsageRows * ImpositionHelper.UsageColumns
                    Else
                        t = Form_Glowna.DGW_Arkusze.ColumnCount
                        ProgressBarX2.Maximum = SettingsFileWriter.GridRows * (ImpositionHelper.UsageRows * ImpositionHelper.UsageColumns)
                    End If

                    ' Full duplex prints both sides, so each usage counts twice.
                    If Form_Glowna.ButtonX_DwustronnyPelnyB.Checked Or Form_Glowna.ButtonX_DwustronnyPelnyC.Checked Then
                        ProgressBarX2.Maximum = ProgressBarX2.Maximum * 2
                    End If


                    If Form_Glowna.ChB_Cyfra_DodajParzysta.Enabled And Form_Glowna.ChB_Cyfra_DodajParzysta.Value = True Then
                        ProgressBarX2.Maximum = ProgressBarX2.Maximum * 2
                    End If

                    ProgressBarX2.Value = 0
                    ' The generators read the shared ActiveSheetColumn, so it is used as the loop
                    ' counter here and set back to Ho at the end.
                    Ho = ImpositionHelper.ActiveSheetColumn
                    Hk = t
                    ImpositionHelper.ActiveSheetColumn = 1

                    Do While ImpositionHelper.ActiveSheetColumn <= Hk

                        ImpositionHelper.UseSpotColors = False
                        Windows.Forms.Cursor.Current = Cursors.WaitCursor

                        ' Only sheets marked True in SheetFlags are generated. When GridRows is 0
                        ' this test fails, and the call below builds sheet 1 instead.
                        If ImpositionHelper.SheetFlags(ImpositionHelper.ActiveSheetColumn) = True And SettingsFileWriter.GridRows <> 0 Then

                            If SettingsFileWriter.IsLoaded = False Then
                                ' The summary is generated just before its sheet, and only when
                                ' settings are not loaded, offset mode is off, and the summary
                                ' switch is both enabled and ticked. The merge and delete steps
                                ' below test the same condition before touching natemat.
                                If Form_Glowna.RB_TrybOffsetowy.Value = False And Form_Glowna.sb_DodajSummary.Enabled = True And Form_Glowna.sb_DodajSummary.Value = True Then
                                    GenerujSkladke_Podsumowanie(ImpositionHelper.ActiveSheetColumn)
                                End If
                            End If

                            GenerujSkladke_Normal(ImpositionHelper.ActiveSheetColumn)

                        End If

                        ' Hk is 1 when GridRows is 0, so this line runs exactly once.
                        If SettingsFileWriter.GridRows = 0 Then GenerujSkladke_Normal(1)

                        If ImpositionHelper.ShowPreview = True Then Me.Close() : Exit Sub

                        Me.Refresh()
                        Windows.Forms.Cursor.Current = Cursors.Default
                        ' The loop advances the shared counter itself. If it were not incremented,
                        ' the While test on Hk would never end.
                        ImpositionHelper.ActiveSheetColumn = ImpositionHelper.ActiveSheetColumn + 1

                    Loop

                    ImpositionHelper.ActiveSheetColumn = Ho

                End If

                ' Multi-pass generation, using SettingsFileWriter.MinValue as the pass counter
                ' from 1 to MaxValue. Each pass removes the rows it placed, so the next pass works
                ' on what is left.
                If SettingsFileWriter.DetailLevel = Resources2.StringTable.LookupText(118536) Then

                    _copyCountFirst = 1


                    ' The progress range is usages times passes. For example, 2 × 3 usages over 4
                    ' passes gives 24 before any doubling.
                    ProgressBarX2.Maximum = ImpositionHelper.UsageRows * ImpositionHelper.UsageColumns * SettingsFileWriter.MaxValue

                    If Form_Glowna.ButtonX_DwustronnyPelnyB.Checked Or Form_Glowna.ButtonX_DwustronnyPelnyC.Checked Then
                        ProgressBarX2.Maximum = ProgressBarX2.Maximum * 2
                    End If


                    If Form_Glowna.ChB_Cyfra_DodajParzysta.Enabled And Form_Glowna.ChB_Cyfra_DodajParzysta.Value = True Then
                        ProgressBarX2.Maximum = ProgressBarX2.Maximum * 2
                    End If

                    ProgressBarX2.Value = 0

                    ' VB ReDim bounds are inclusive, so the array has one spare slot in each
                    ' dimension. Only indices below the column and row counts are filled.
                    ReDim kopiaKomorek(Form_Glowna.DGW_ListaPlikowI.ColumnCount, Form_Glowna.DGW_ListaPlikowI.RowCount)
                    nrKolumny = 0
                    nrWiersza = 0
                    nrStronyArkusza = 0

                    'Zapamiętanie rozmiarów tablicy DGPliki

                    kopiaLiczbyKolumn = Form_Glowna.DGW_ListaPlikowI.ColumnCount
                    kopiaLiczbyWierszy = Form_Glowna.DGW_ListaPlikowI.RowCount

                    'Zapamiętanie tablicowej

                    For nrWiersza = 0 To Form_Glowna.DGW_ListaPlikowI.RowCount - 1
                        For nrKolumny = 0 To Form_Glowna.DGW_ListaPlikowI.ColumnCount - 1
                            ' Cell values are copied one by one so the grid can be rebuilt after
                            ' passes delete rows from it.
                            kopiaKomorek(nrKolumny, nrWiersza) = Form_Glowna.DGW_ListaPlikowI.Item(nrKolumny, nrWiersza).Value
                        Next
                    Next

                    'Zapamiętanie tablicy uzytki

                    ReDim temp14(Form_Glowna.NUD_UzytkiKolumny.Value, Form_Glowna.NUD_UzytkiWiersze.Value, 1, 1)
                    ' Only sheet index 1 is saved, for both sides (0 and 1) and for indices 0
                    ' through the NUD values inclusive. The restore further down writes back
                    ' exactly the same range.
                    ReDim kopiaUzytkow(Form_Glowna.NUD_UzytkiKolumny.Value, Form_Glowna.NUD_UzytkiWiersze.Value, 1, 1)

                    For nrWiersza = 0 To Form_Glowna.NUD_UzytkiWiersze.Value
                        For nrKolumny = 0 To Form_Glowna.NUD_UzytkiKolumny.Value

                            For nrStronyArkusza = 0 To 1
                                kopiaUzytkow(nrKolumny, nrWiersza, 1, nrStronyArkusza) = ImpositionHelper.CutPlacementB(nrKolumny, nrWiersza, 1, nrStronyArkusza)
                            Next

                        Next
                    Next

                    Hk = SettingsFileWriter.MaxValue
                    SettingsFileWriter.MinValue = 1

                    ' Each pass does the same steps in order: generate, select the rows whose
                    ' column 9 differs from a looked-up text, remove them, drop any placement that
                    ' now points past the row count, and recompute.
                    Do While SettingsFileWriter.MinValue <= Hk

                        ImpositionHelper.UseSpotColors = False
                        Windows.Forms.Cursor.Current = Cursors.WaitCursor

                        If SettingsFileWriter.IsLoaded = False Then
                            If Form_Glowna.RB_TrybOffsetowy.Value = False And Form_Glowna.sb_DodajSummary.Enabled = True And Form_Glowna.sb_DodajSummary.Value = True Then
                                ' This passes ActiveSheetColumn, which this branch does not
                                ' change, so every pass uses the same sheet index for the summary.
                                GenerujSkladke_Podsumowanie(ImpositionHelper.ActiveSheetColumn)
                            End If
                        End If

                        GenerujSkladke_Normal(1)

                        For Each row As DataGridViewRow In Form_Glowna.DGW_ListaPlikowI.Rows
                            ' Every row has Selected set to True or False explicitly, so
                            ' SelectedRows holds exactly the rows that the next loop removes.
                            If Form_Glowna.DGW_ListaPlikowI.Item(9, row.Index).Value <> Resources2.StringTable.LookupText(56794) Then
                                Form_Glowna.DGW_ListaPlikowI.Rows(row.Index).Selected = True
                            Else
                                Form_Glowna.DGW_ListaPlikowI.Rows(row.Index).Selected = False
                            End If

                        Next

                        Me.Refresh()
                        Windows.Forms.Cursor.Current = Cursors.Default


                        For Each i As DataGridViewRow In Form_Glowna.DGW_ListaPlikowI.SelectedRows
                            Form_Glowna.DGW_ListaPlikowI.Rows.RemoveAt(i.Index)
                        Next


                        With Me
                            ' With Me makes the form fields _columnIndex and _rowIndex the loop
                            ' counters, so they keep their final values after the loop.
                            For ._columnIndex = 1 To ImpositionHelper.UsageColumns
                                For ._rowIndex = 1 To ImpositionHelper.UsageRows
                                    ' Placements store 1-based row numbers. Any number above the
                                    ' remaining row count is set to 0. Example: with 5 rows left,
                                    ' a stored 7 becomes 0 and 4 stays 4.
                                    If ImpositionHelper.CutPlacementB(._rowIndex, ._columnIndex, ImpositionHelper.ActiveSheetColumn, 0) > Form_Glowna.DGW_ListaPlikowI.Rows.Count Then ImpositionHelper.CutPlacementB(._rowIndex, ._columnIndex, ImpositionHelper.ActiveSheetColumn, 0) = 0
                                    If ImpositionHelper.CutPlacementB(._rowIndex, ._columnIndex, ImpositionHelper.ActiveSheetColumn, 1) > Form_Glowna.DGW_ListaPlikowI.Rows.Count Then ImpositionHelper.CutPlacementB(._rowIndex, ._columnIndex, ImpositionHelper.ActiveSheetColumn, 1) = 0

                                Next
                            Next
                        End With

                        ' Recalculating, marking and renumbering after the removals gets the grid
                        ' and shared state ready for the next pass.
                        Form_Glowna.Podsumuj_skladke_I_KreatorFalse()

                        SettingsFileWriter.MarkPlacedFiles()
                        Form_Glowna.Przenumeruj()

                        If ImpositionHelper.ShowPreview = True Then Me.Close() : Exit Sub

                        Me.Refresh()
                        Windows.Forms.Cursor.Current = Cursors.Default
                        ' This is the pass counter. MinValue is left at MaxValue + 1 when the loop
                        ' ends.
                        SettingsFileWriter.MinValue = SettingsFileWriter.MinValue + 1

                    Loop


                    ' RowCount and ColumnCount are set back to the saved sizes before the values
                    ' are written, so every snapshot cell has a target.
                    Form_Glowna.DGW_ListaPlikowI.RowCount = kopiaLiczbyWierszy
                    Form_Glowna.DGW_ListaPlikowI.ColumnCount = kopiaLiczbyKolumn

                    For nrWiersza = 0 To Form_Glowna.DGW_ListaPlikowI.RowCount - 1
                        For nrKolumny = 0 To Form_Glowna.DGW_ListaPlikowI.ColumnCount - 1
                            Form_Glowna.DGW_ListaPlikowI.Item(nrKolumny, nrWiersza).Value = kopiaKomorek(nrKolumny, nrWiersza)
                        Next
                    Next

                    For nrWiersza = 0 To Form_Glowna.NUD_UzytkiWiersze.Value
                        For nrKolumny = 0 To Form_Glowna.NUD_UzytkiKolumny.Value

                            For nrStronyArkusza = 0 To 1
                                ' Puts back the sheet-1 placements that the passes zeroed, using
                                ' the same index range that was saved.
                                ImpositionHelper.CutPlacementB(nrKolumny, nrWiersza, 1, nrStronyArkusza) = kopiaUzytkow(nrKolumny, nrWiersza, 1, nrStronyArkusza)
                            Next

                        Next
                    Next

                    ' The recompute and renumber run again so the restored grid matches the
                    ' restored placements.
                    Form_Glowna.Podsumuj_skladke_I_KreatorFalse()
                    SettingsFileWriter.MarkPlacedFiles()
                    Form_Glowna.Przenumeruj()
                    ' After the grid has been rebuilt, its context menu is attached again.
                    Form_Glowna.ContextMenuBar1.SetContextMenuEx(Form_Glowna.DGW_ListaPlikowI, Form_Glowna.MenuPK_TabelaStron)

                End If

                ' Per-file generation: one GenerujSkladke_Plik call for each of ColumnCount +
                ' CopiesPerSheet files. ProgressBarX2 is sized from SheetIndex rather than from
                ' the file count.
                If SettingsFileWriter.DetailLevel = Resources2.StringTable.LookupText(118286) Then

                    Dim PP As Integer = 1

                    Windows.Forms.Cursor.Current = Cursors.WaitCursor

                    ProgressBarX2.Maximum = ImpositionHelper.SheetIndex

                    ProgressBarX2.Value = 0

                    For PP = 1 To ImpositionHelper.ColumnCount + ImpositionHelper.CopiesPerSheet

                        ' Zero-pads PP to the digit count of the total. Example: a total of 120
                        ' and PP = 7 give "007". The inner loop runs at most once per digit and
                        ' stops as soon as the lengths match.
                        Dim PP_fill As String = PP
                        Dim k As Integer

                        For k = 1 To Len(CStr(ImpositionHelper.ColumnCount + ImpositionHelper.CopiesPerSheet))
                            If Len(PP_fill) = Len(CStr(ImpositionHelper.ColumnCount + ImpositionHelper.CopiesPerSheet)) Then Exit For
                            PP_fill = "0" & PP_fill
                        Next k

                        ImpositionHelper.SourceFileText = PP_fill

                        ' The progress text shows the current file number and the total, for
                        ' example 7 and 120, between looked-up separator texts.
                        ProgressBarX2.Text = Messages.txtPlik & " " & PP & Resources2.StringTable.LookupText(118432) & ImpositionHelper.ColumnCount + ImpositionHelper.CopiesPerSheet & " " & Messages.txtESC & Resources2.StringTable.LookupText(26946)

                        GenerujSkladke_Plik(ImpositionHelper.SourceFileText)

                        ' In offset mode only the first file is produced. SavedPdfPath may be
                        ' opened, and then the form closes before the merge and cleanup. The
                        ' second argument is TopMost as the text "True" or "False".
                        If ImpositionHelper.OffsetModeEnabled = True Then
                            If Form_Glowna.ChB_OtworzOstatni.Value = True Then
                                If ImpositionHelper.SavedPdfPath <> "" Then
                                    Process.Start(ImpositionHelper.SavedPdfPath, CStr(TopMost))
                                End If
                            End If
                            Me.Close()
                            Exit Sub
                        End If

                        If ImpositionHelper.ShowPreview = True Then Me.Close() : Exit Sub

                        ' After each call, ProgressMessage holds the PDF the generator just wrote.
                        ' Storing it at index PP fills ButtonNameCache from 1 upward, and the
                        ' merge and delete steps read it back from there.
                        ImpositionHelper.ButtonNameCache(PP) = ImpositionHelper.ProgressMessage

                    Next
                    ' Setting CutColumnCount to the file count, which is above 0 when any file
                    ' exists, allows the last file to be opened at the end.
                    ImpositionHelper.CutColumnCount = ImpositionHelper.ColumnCount + ImpositionHelper.CopiesPerSheet

                End If

                ' Matches the per-file branch above, except that each file goes to
                ' GenerujSkladke_Tabela.
                If SettingsFileWriter.DetailLevel = Resources2.StringTable.LookupText(118316) Then

                    Dim PP As Integer = 1

                    Windows.Forms.Cursor.Current = Cursors.WaitCursor

                    ProgressBarX2.Maximum = ImpositionHelper.SheetIndex

                    ProgressBarX2.Value = 0

                    For PP = 1 To ImpositionHelper.ColumnCount + ImpositionHelper.CopiesPerSheet

                        Dim PP_fill As String = PP
                        Dim k As Integer

                        For k = 1 To Len(CStr(ImpositionHelper.ColumnCount + ImpositionHelper.CopiesPerSheet))
                            If Len(PP_fill) = Len(CStr(ImpositionHelper.ColumnCount + ImpositionHelper.CopiesPerSheet)) Then Exit For
                            PP_fill = "0" & PP_fill
                        Next k

                        ImpositionHelper.SourceFileText = PP_fill

                        ProgressBarX2.Text = Messages.txtPlik & " " & PP & Resources2.StringTable.LookupText(118432) & ImpositionHelper.ColumnCount + ImpositionHelper.CopiesPerSheet & " " & Messages.txtESC & Resources2.StringTable.LookupText(26946)

                        GenerujSkladke_Tabela(ImpositionHelper.SourceFileText)

                        ' This is the same offset-mode early exit as in the per-file branch: at
                        ' most one file is generated, and the merge and cleanup are skipped.
                        If ImpositionHelper.OffsetModeEnabled = True Then
                            If Form_Glowna.ChB_OtworzOstatni.Value = True Then
                                If ImpositionHelper.SavedPdfPath <> "" Then
                                    Process.Start(ImpositionHelper.SavedPdfPath, CStr(TopMost))
                                End If
                            End If
                            Me.Close()
                            Exit Sub
                        End If

                        If ImpositionHelper.ShowPreview = True Then Me.Close() : Exit Sub

                        ImpositionHelper.ButtonNameCache(PP) = ImpositionHelper.ProgressMessage

                    Next
                    ImpositionHelper.CutColumnCount = ImpositionHelper.ColumnCount + ImpositionHelper.CopiesPerSheet

                End If
            End If
        End If

        '----------------------------------- kafle powielone - karta lub PSO -------------------------------------


        If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570) Then


            ' IsDirty is False only when tabela has rows. GenerujSkladke_Multi reads it.
            If Form_Glowna.tabela.RowCount > 0 Then
                SheetLayout.IsDirty = False
            Else
                SheetLayout.IsDirty = True
            End If

            ProgressBarX2.Value = 0

            ' The multi-tile generator handles this whole open mode by itself. Its results go
            ' through the same merge and cleanup below.
            GenerujSkladke_Multi()
        End If

        ' ------------------------- KONIEC ----------------------------------------------
        If ImpositionHelper.ShowPreview = True Then Exit Sub


        ' Merging, deleting and opening happen only when spot colours ended up off. The partial
        ' generator's output is left exactly as written.
        If ImpositionHelper.UseSpotColors = False Then

            ' ButtonNameCache.Length - 1 is the array's upper bound. Merging needs it to be 2 or
            ' more. Example: slots 0..3 give 4 - 1 = 3 > 1, so merging goes ahead, while slots
            ' 0..1 go to the single-file move further down.
            If Form_Glowna.ChB_PolaczAll.Enabled And Form_Glowna.ChB_PolaczAll.Value And (ImpositionHelper.ButtonNameCache.Length - 1) > 1 Then

                ProgressBarX1.Visible = True
                ProgressBarX1.Maximum = ImpositionHelper.ButtonNameCache.Length - 1
                ProgressBarX1.Text = Messages.txtLaczenie_stron
                ProgressBarX1.Value = 0
                Me.Refresh()

                Windows.Forms.Cursor.Current = Cursors.WaitCursor

                Dim k As Merger.MergeDocument
                Dim l As Merger.MergeDocument

                ' Output paths are built only in this open mode. In any other mode,
                ' _outputPathFirst keeps its current field value.
                If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then


                    Dim p_txt20 As String

                    p_txt20 = ""
                    Dim p_txt21 As String
                    p_txt21 = ""


                    ' p_txt20 is built the same way as p_txt above. p_txt21 always carries the
                    ' summary suffix and names the second, summary PDF.
                    If Form_Opcje.SB_fraza.Value Then
                        p_txt20 = "_" & Messages.txtFraza_impozycja
                    Else
                        p_txt20 = ""
                    End If

                    p_txt21 = "_" & Messages.txtFraza_podsumowanie

                    ' In SingleCutMode the GridLabelModule flags choose the suffix, and the last
                    ' flag set wins. _outputPathSecond is not built here, and the summary is not
                    ' drawn in this mode.
                    If ImpositionHelper.SingleCutMode Then
                        If GridLabelModule.ShowSideBorders Then
                            _outputPathFirst = Path.GetDirectoryName(ImpositionHelper.OutputFileName) & "\" & Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & "_" & Messages.txtKreator.ToUpper() & Resources2.StringTable.LookupText(26952) & Messages.txtDPB & p_txt20 & ".pdf"
                        End If
                        If GridLabelModule.ExtraLayerEnabledB Then
                            _outputPathFirst = Path.GetDirectoryName(ImpositionHelper.OutputFileName) & "\" & Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & "_" & Messages.txtKreator.ToUpper() & Resources2.StringTable.LookupText(26952) & Messages.txtDPC & p_txt20 & ".pdf"
                        End If
                        If GridLabelModule.HasBottomBorder Then
                            _outputPathFirst = Path.GetDirectoryName(ImpositionHelper.OutputFileName) & "\" & Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & "_" & Messages.txtKreator.ToUpper() & Resources2.StringTable.LookupText(26952) & Messages.txtJ & p_txt20 & ".pdf"
                        End If
                        If GridLabelModule.IsEnabledByDefault Then
                            _outputPathFirst = Path.GetDirectoryName(ImpositionHelper.OutputFileName) & "\" & Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & "_" & Messages.txtKreator.ToUpper() & Resources2.StringTable.LookupText(26952) & Messages.txtDNB & p_txt20 & ".pdf"
                        End If
                        If GridLabelModule.ShowRowBorders Then
                            _outputPathFirst = Path.GetDirectoryName(ImpositionHelper.OutputFileName) & "\" & Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & "_" & Messages.txtKreator.ToUpper() & Resources2.StringTable.LookupText(26952) & Messages.txtDNC & p_txt20 & ".pdf"
                        End If
                    End If

                    ' When SingleCutMode is off, the first path is the same name used for the
                    ' settings file, and the second path differs only by the p_txt21 suffix.
                    If Not ImpositionHelper.SingleCutMode Then
                        If Form_Glowna.ButtonX_DwustronnyPelnyB.Checked Then
                            _outputPathFirst = Path.GetDirectoryName(ImpositionHelper.OutputFileName) & "\" & Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & "_" & Messages.txtW & ImpositionHelper.UsageColumns & Messages.txtK & ImpositionHelper.UsageRows & Messages.txtR & ImpositionHelper.UsageColumns * ImpositionHelper.UsageRows & Messages.txtDPB & p_txt20 & ".pdf"
                        End If
                        If Form_Glowna.ButtonX_DwustronnyPelnyC.Checked Then
                            _outputPathFirst = Path.GetDirectoryName(ImpositionHelper.OutputFileName) & "\" & Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & "_" & Messages.txtW & ImpositionHelper.UsageColumns & Messages.txtK & ImpositionHelper.UsageRows & Messages.txtR & ImpositionHelper.UsageColumns * ImpositionHelper.UsageRows & Messages.txtDPC & p_txt20 & ".pdf"
                        End If
                        If Form_Glowna.ButtonX_Jednostronny.Checked Then
                            _outputPathFirst = Path.GetDirectoryName(ImpositionHelper.OutputFileName) & "\" & Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & "_" & Messages.txtW & ImpositionHelper.UsageColumns & Messages.txtK & ImpositionHelper.UsageRows & Messages.txtR & ImpositionHelper.UsageColumns * ImpositionHelper.UsageRows & Messages.txtJ & p_txt20 & ".pdf"
                        End If
                        If Form_Glowna.ButtonX_DwustronnyNiepelnyB.Checked Then
                            _outputPathFirst = Path.GetDirectoryName(ImpositionHelper.OutputFileName) & "\" & Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & "_" & Messages.txtW & ImpositionHelper.UsageColumns & Messages.txtK & ImpositionHelper.UsageRows & Messages.txtR & ImpositionHelper.UsageColumns * ImpositionHelper.UsageRows & Messages.txtDNB & p_txt20 & ".pdf"
                        End If
                        If Form_Glowna.ButtonX_DwustronnyNiepelnyC.Checked Then
                            _outputPathFirst = Path.GetDirectoryName(ImpositionHelper.OutputFileName) & "\" & Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & "_" & Messages.txtW & ImpositionHelper.UsageColumns & Messages.txtK & ImpositionHelper.UsageRows & Messages.txtR & ImpositionHelper.UsageColumns * ImpositionHelper.UsageRows & Messages.txtDNC & p_txt20 & ".pdf"
                        End If

                        If Form_Glowna.ButtonX_DwustronnyPelnyB.Checked Then
                            _outputPathSecond = Path.GetDirectoryName(ImpositionHelper.OutputFileName) & "\" & Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & "_" & Messages.txtW & ImpositionHelper.UsageColumns & Messages.txtK & ImpositionHelper.UsageRows & Messages.txtR & ImpositionHelper.UsageColumns * ImpositionHelper.UsageRows & Messages.txtDPB & p_txt21 & ".pdf"
                        End If
                        If Form_Glowna.ButtonX_DwustronnyPelnyC.Checked Then
                            _outputPathSecond = Path.GetDirectoryName(ImpositionHelper.OutputFileName) & "\" & Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & "_" & Messages.txtW & ImpositionHelper.UsageColumns & Messages.txtK & ImpositionHelper.UsageRows & Messages.txtR & ImpositionHelper.UsageColumns * ImpositionHelper.UsageRows & Messages.txtDPC & p_txt21 & ".pdf"
                        End If
                        If Form_Glowna.ButtonX_Jednostronny.Checked Then
                            _outputPathSecond = Path.GetDirectoryName(ImpositionHelper.OutputFileName) & "\" & Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & "_" & Messages.txtW & ImpositionHelper.UsageColumns & Messages.txtK & ImpositionHelper.UsageRows & Messages.txtR & ImpositionHelper.UsageColumns * ImpositionHelper.UsageRows & Messages.txtJ & p_txt21 & ".pdf"
                        End If
                        If Form_Glowna.ButtonX_DwustronnyNiepelnyB.Checked Then
                            _outputPathSecond = Path.GetDirectoryName(ImpositionHelper.OutputFileName) & "\" & Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & "_" & Messages.txtW & ImpositionHelper.UsageColumns & Messages.txtK & ImpositionHelper.UsageRows & Messages.txtR & ImpositionHelper.UsageColumns * ImpositionHelper.UsageRows & Messages.txtDNB & p_txt21 & ".pdf"
                        End If
                        If Form_Glowna.ButtonX_DwustronnyNiepelnyC.Checked Then
                            _outputPathSecond = Path.GetDirectoryName(ImpositionHelper.OutputFileName) & "\" & Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & "_" & Messages.txtW & ImpositionHelper.UsageColumns & Messages.txtK & ImpositionHelper.UsageRows & Messages.txtR & ImpositionHelper.UsageColumns * ImpositionHelper.UsageRows & Messages.txtDNC & p_txt21 & ".pdf"
                        End If
                    End If

                End If

                ' k collects the main PDFs and l collects the summary PDFs from natemat. Each one
                ' is written to its own file.
                k = New Merger.MergeDocument()
                l = New Merger.MergeDocument()

                ' Waits here until CanCreateOutputFile reports that the target can be created.
                Do
                Loop While Not ImpositionHelper.CanCreateOutputFile(_outputPathFirst)


                ' If the file is reported as locked, the output folder is opened instead, and the
                ' form closes without merging.
                If ImpositionHelper.FileLocked Then
                    Process.Start(Path.GetDirectoryName(_outputPathFirst), CStr(TopMost))
                    Me.Close()
                    Exit Sub
                End If

                Dim p As Integer = ImpositionHelper.ButtonNameCache.Length - 1
                ImpositionHelper.LoopIndex = 0
                ' The loop runs from index 0 to the upper bound inclusive. Empty slots are
                ' skipped, so gaps in the cache do no harm.
                Do While ImpositionHelper.LoopIndex <= p

                    ProgressBarX1.Value = ImpositionHelper.LoopIndex + 1
                    Me.Refresh()

                    If ImpositionHelper.ButtonNameCache(ImpositionHelper.LoopIndex) <> Nothing Then
                        Dim pdf_doc As New Merger.PdfDocument(ImpositionHelper.ButtonNameCache(ImpositionHelper.LoopIndex))
                        k.Append(pdf_doc)
                    End If

                    If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then

                        ' Summary PDFs are appended under the same condition that produced them,
                        ' taken from natemat at the same index as the main file.
                        If SettingsFileWriter.IsLoaded = False And Form_Glowna.RB_TrybOffsetowy.Value = False And Form_Glowna.sb_DodajSummary.Enabled = True And Form_Glowna.sb_DodajSummary.Value = True Then
                            If ImpositionHelper.natemat(ImpositionHelper.LoopIndex) <> Nothing Then
                                Dim pdf_doc2 As New Merger.PdfDocument(ImpositionHelper.natemat(ImpositionHelper.LoopIndex))
                                l.Append(pdf_doc2)
                            End If
                        End If

                    End If

                    ImpositionHelper.LoopIndex = ImpositionHelper.LoopIndex + 1

                Loop


                ' Producer and Creator come from application settings. Each other field uses its
                ' Form_Opcje text box, or the merged file's name when the box is empty. Example:
                ' with no title given, the Title is "book_....pdf" and not the full path.
                k.Producer = My.Settings.docProducer
                k.Creator = My.Settings.docCreator

                If Form_Opcje.TextBoxX_Autor.Text <> "" Then
                    k.Author = Form_Opcje.TextBoxX_Autor.Text
                Else
                    k.Author = Path.GetFileName(_outputPathFirst)
                End If

                If Form_Opcje.TextBoxX_Tytul.Text <> "" Then
                    k.Title = Form_Opcje.TextBoxX_Tytul.Text
                Else
                    k.Title = Path.GetFileName(_outputPathFirst)
                End If

                If Form_Opcje.TextBoxX_Temat.Text <> "" Then
                    k.Subject = Form_Opcje.TextBoxX_Temat.Text
                Else
                    k.Subject = Path.GetFileName(_outputPathFirst)
                End If

                If Form_Opcje.TextBoxX_Keywords.Text <> "" Then
                    k.Keywords = Form_Opcje.TextBoxX_Keywords.Text
                Else
                    k.Keywords = Path.GetFileName(_outputPathFirst)
                End If


                ' Metadata for l is set only when a summary document is being built, using
                ' _outputPathSecond's file name as the fallback.
                If SettingsFileWriter.IsLoaded = False And Form_Glowna.RB_TrybOffsetowy.Value = False And Form_Glowna.sb_DodajSummary.Enabled = True And Form_Glowna.sb_DodajSummary.Value = True Then
                    l.Producer = My.Settings.docProducer
                    l.Creator = My.Settings.docCreator

                    If Form_Opcje.TextBoxX_Autor.Text <> "" Then
                        l.Author = Form_Opcje.TextBoxX_Autor.Text
                    Else
                        l.Author = Path.GetFileName(_outputPathSecond)
                    End If
                    If Form_Opcje.TextBoxX_Tytul.Text <> "" Then
                        l.Title = Form_Opcje.TextBoxX_Tytul.Text
                    Else
                        l.Title = Path.GetFileName(_outputPathSecond)
                    End If

                    If Form_Opcje.TextBoxX_Temat.Text <> "" Then
                        l.Subject = Form_Opcje.TextBoxX_Temat.Text
                    Else
                        l.Subject = Path.GetFileName(_outputPathSecond)
                    End If

                    If Form_Opcje.TextBoxX_Keywords.Text <> "" Then
                        l.Keywords = Form_Opcje.TextBoxX_Keywords.Text
                    Else
                        l.Keywords = Path.GetFileName(_outputPathSecond)
                    End If
                End If


                k.Draw(_outputPathFirst)

                ' The summary file is written only when its path was built above, that is outside
                ' SingleCutMode and in this open mode, and only when summaries were generated.
                If SettingsFileWriter.IsLoaded = False And Form_Glowna.RB_TrybOffsetowy.Value = False And Form_Glowna.sb_DodajSummary.Enabled = True And Form_Glowna.sb_DodajSummary.Value = True And Not ImpositionHelper.SingleCutMode And SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
                    l.Draw(_outputPathSecond)
                End If


                ' Both shared paths now point to the merged file, so the open step at the end
                ' opens it and not the last intermediate file.
                ImpositionHelper.SavedPdfPath = _outputPathFirst
                ImpositionHelper.ProgressMessage = _outputPathFirst

            End If

            '--------------------------------------------------------------------------------------
            If Form_Glowna.ChB_UsunAll.Value = True And Form_Glowna.ChB_UsunAll.Enabled = True And ImpositionHelper.ButtonNameCache.Length - 1 > 1 Then

                ' Deletes the intermediates from index 1 upward, both at their cached path and
                ' under the same file name in the output folder, along with the matching summary.
                ' Each index has its own Try, so one failure leaves the other files to be tried.
                ProgressBarX1.Text = Messages.txtCzekaj_trwa_usuwanie
                Me.Refresh()
                Dim p As Integer = ImpositionHelper.ButtonNameCache.Length - 1
                ImpositionHelper.LoopIndex = 1

                Do While ImpositionHelper.LoopIndex <= p

                    Try

                        ' Waits until CanCreateOutputFile accepts the cached path before deleting
                        ' it.
                        Do
                        Loop While Not ImpositionHelper.CanCreateOutputFile(ImpositionHelper.ButtonNameCache(ImpositionHelper.LoopIndex))


                        If IO.File.Exists(ImpositionHelper.ButtonNameCache(ImpositionHelper.LoopIndex)) Then
                            IO.File.Delete(ImpositionHelper.ButtonNameCache(ImpositionHelper.LoopIndex))
                        End If

                        ' The same wait applies to the copy under the output folder, which is the
                        ' location the single-file move below would use.
                        Do
                        Loop While Not ImpositionHelper.CanCreateOutputFile(IO.Path.Combine(IO.Path.GetDirectoryName(ImpositionHelper.OutputFileName), IO.Path.GetFileName(ImpositionHelper.ButtonNameCache(ImpositionHelper.LoopIndex))))


                        If IO.File.Exists(Path.Combine(IO.Path.GetDirectoryName(ImpositionHelper.OutputFileName), IO.Path.GetFileName(ImpositionHelper.ButtonNameCache(ImpositionHelper.LoopIndex)))) Then
                            IO.File.Delete(Path.Combine(IO.Path.GetDirectoryName(ImpositionHelper.OutputFileName), IO.Path.GetFileName(ImpositionHelper.ButtonNameCache(ImpositionHelper.LoopIndex))))
                        End If
                        ' Summary intermediates are deleted only under the condition that produced
                        ' them.
                        If SettingsFileWriter.IsLoaded = False And Form_Glowna.RB_TrybOffsetowy.Value = False And Form_Glowna.sb_DodajSummary.Enabled = True And Form_Glowna.sb_DodajSummary.Value = True And SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
                            If IO.File.Exists(ImpositionHelper.natemat(ImpositionHelper.LoopIndex)) Then
                                IO.File.Delete(ImpositionHelper.natemat(ImpositionHelper.LoopIndex))
                            End If
                        End If

                    Catch ex As Exception
                    End Try


                    ImpositionHelper.LoopIndex = ImpositionHelper.LoopIndex + 1
                Loop

            End If
            '--------------------------------------------------------------------------------------

            If Form_Glowna.ChB_UsunAll.Value = True And Form_Glowna.ChB_UsunAll.Enabled = True And ImpositionHelper.ButtonNameCache.Length - 1 = 1 Then
                ' With exactly one file there is no merge. If the file sits outside the output
                ' folder, it is moved there, replacing any file with the same name, and
                ' ProgressMessage follows it. If it is already in the output folder, nothing
                ' happens.
                If ImpositionHelper.ButtonNameCache(1) <> Path.Combine(Path.GetDirectoryName(ImpositionHelper.OutputFileName), Path.GetFileName(ImpositionHelper.ButtonNameCache(1))) Then
                    Try
                        Do
                        Loop While Not ImpositionHelper.CanCreateOutputFile(Path.Combine(Path.GetDirectoryName(ImpositionHelper.OutputFileName), Path.GetFileName(ImpositionHelper.ButtonNameCache(1))))


                        If IO.File.Exists(Path.Combine(Path.GetDirectoryName(ImpositionHelper.OutputFileName), Path.GetFileName(ImpositionHelper.ButtonNameCache(1)))) Then
                            IO.File.Delete(Path.Combine(Path.GetDirectoryName(ImpositionHelper.OutputFileName), Path.GetFileName(ImpositionHelper.ButtonNameCache(1))))
                        End If

                        ' File.Move does not overwrite, which is why the existing target is
                        ' deleted first.
                        IO.File.Move(ImpositionHelper.ButtonNameCache(1), Path.Combine(Path.GetDirectoryName(ImpositionHelper.OutputFileName), Path.GetFileName(ImpositionHelper.ButtonNameCache(1))))

                        ImpositionHelper.ProgressMessage = Path.Combine(Path.GetDirectoryName(ImpositionHelper.OutputFileName), Path.GetFileName(ImpositionHelper.ButtonNameCache(1)))

                    Catch ex As Exception
                    End Try
                End If
            End If

            '------------------------------------------------------------------------
            ' usuwanie 2 plik
            '--------------------------------------------------------------------------------------
            If SettingsFileWriter.IsLoaded = False And Form_Glowna.RB_TrybOffsetowy.Value = False And Form_Glowna.sb_DodajSummary.Enabled = True And Form_Glowna.sb_DodajSummary.Value = True And SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) And ImpositionHelper.ButtonNameCache.Length - 1 = 1 Then
                ' Does the same single-file move for the summary PDF in natemat(1), under the same
                ' summary condition.
                If ImpositionHelper.natemat(1) <> Path.Combine(Path.GetDirectoryName(ImpositionHelper.OutputFileName), Path.GetFileName(ImpositionHelper.natemat(1))) Then
                    Try

                        Do
                        Loop While Not ImpositionHelper.CanCreateOutputFile(Path.Combine(Path.GetDirectoryName(ImpositionHelper.OutputFileName), Path.GetFileName(ImpositionHelper.natemat(1))))


                        If IO.File.Exists(Path.Combine(Path.GetDirectoryName(ImpositionHelper.OutputFileName), Path.GetFileName(ImpositionHelper.natemat(1)))) Then
                            IO.File.Delete(Path.Combine(Path.GetDirectoryName(ImpositionHelper.OutputFileName), Path.GetFileName(ImpositionHelper.natemat(1))))
                        End If
                        IO.File.Move(ImpositionHelper.natemat(1), Path.Combine(Path.GetDirectoryName(ImpositionHelper.OutputFileName), Path.GetFileName(ImpositionHelper.natemat(1))))

                    Catch ex As Exception
                    End Try
                End If
            End If
            '--------------------------------------------------------------------------------------
            ' koniec usuwania 2 plik
            '------------------------------------------------------------------------

            If Form_Glowna.ChB_OtworzOstatni.Value = True _
                And ImpositionHelper.CutColumnCount > 0 And ImpositionHelper.UseSpotColors = False AndAlso ImpositionHelper.ProgressMessage <> "" Then

                ' The result is opened only when the per-file branches set CutColumnCount and
                ' ProgressMessage holds a path.
                Process.Start(ImpositionHelper.ProgressMessage, CStr(TopMost))

            End If

            ' The folder that holds ProgressMessage is always opened at this point.
            Process.Start(Path.GetDirectoryName(ImpositionHelper.ProgressMessage), CStr(TopMost))


            ' Clears the main window's progress display now that the output has been handled.
            Form_Glowna.ProgressBar.Value = 0
            Form_Glowna.Label_nazwa.Text = ""
            Windows.Forms.Cursor.Current = Cursors.Default

        End If

        ' This also runs after the spot-colour path, which skipped the block above.
        Form_Glowna.ProgressBar.Value = 0
        Form_Glowna.Label_nazwa.Text = ""

        Try
            ' Deletes every *.tmp file in the folder under BasePath. A missing folder is only
            ' written to the console. Other exceptions, such as a locked file, are not caught here
            ' and propagate.
            Dim fileEntries As String() = Directory.GetFiles(SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(55724), "*.tmp")
            For Each fileName As String In fileEntries
                File.Delete(fileName)
            Next fileName
        Catch ex As DirectoryNotFoundException
            Console.WriteLine(ex.Message)
        End Try

        Windows.Forms.Cursor.Current = Cursors.Default

        ' Closing the form is the last step of a normal run. The early exits above close it
        ' themselves.
        Me.Close()


    End Sub


End Class
End Namespace
