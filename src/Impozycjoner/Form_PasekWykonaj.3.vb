' Places each page of one imposition sheet onto its grid cell, walking every column and, within
' it, every row while updating a progress bar and label. Each cell gets an offset taken from the
' die-cut gap settings and a rotation taken from the cut placement tables and the form's 90-degree
' toggle. Umiesc_Strone_Na_arkuszu_I then does the actual placing. The run stops early if the user
' confirms an abort, or if placing a page throws.
Imports O2S.Components.PDFRender4NET
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D



Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These are fields, not locals, so after an early Exit Sub they still hold the cell where the
    ''' run stopped.
    ''' </summary>
    Dim licznik_x As Integer
    Dim licznik_y As Integer

    Public Sub WykonajImpozycje_plik(ByVal numer_arkusza As Integer)

        ' The flag is cleared first, so only a change made during the loop triggers the abort
        ' prompt.
        Imposition.ImpositionHelper.ShowPreview = False

        'wypelnienie tablic start kolumny start wiersze
        Wypelnij_StartKolumny(1)

        For licznik_y = 1 To Imposition.ImpositionHelper.UsageColumns
            For licznik_x = 1 To Imposition.ImpositionHelper.UsageRows
                ' DoEvents lets the form handle input, which is the only point where ShowPreview
                ' can turn True mid-run.
                Application.DoEvents()

                If Imposition.ImpositionHelper.ShowPreview Then
                    ' A dialog result of 1 abandons the remaining cells. Any other answer resets
                    ' the flag and continues.
                    If SettingsExport.SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_wykonywanie_impozycji, Messages.txtOstrzezenie, Messages.txtTak, Messages.txtNie, "", "?"c) = 1 Then Exit Sub
                    Imposition.ImpositionHelper.ShowPreview = False
                End If
                ' A cell whose code exceeds PageTotal is skipped without advancing the progress
                ' bar.
                If Imposition.ImpositionHelper.PlacementCodes(licznik_x, licznik_y, numer_arkusza) <= Imposition.ImpositionHelper.PageTotal Then
                    ProgressBarX2.Value = ProgressBarX2.Value + 1
                    ' For example, Value 3 of Maximum 12 gives 25%; converting the Double to
                    ' Integer rounds ties to even.
                    LabelX1.Text = CType((CType(ProgressBarX2.Value, Double) / CType(ProgressBarX2.Maximum, Double)) * 100, Integer) & ("%")
                    If SettingsExport.SettingsFileWriter.DieCutGapVertical > 0 Then
                        ' Halving is done in floating point, so with UsageRows 5 cells 1-2 get no
                        ' offset and cells 3-5 get DieCutGapVertical.
                        If licznik_x <= Imposition.ImpositionHelper.UsageRows / 2 Then
                            _offsetX = 0
                        End If

                        If licznik_x > Imposition.ImpositionHelper.UsageRows / 2 Then
                            _offsetX = SettingsExport.SettingsFileWriter.DieCutGapVertical
                        End If
                    Else
                        _offsetX = 0
                    End If

                    If SettingsExport.SettingsFileWriter.DieCutGapHorizontal > 0 Then
                        ' The columns use the same split as the rows: with UsageColumns 4, columns
                        ' 1-2 get no offset and columns 3-4 get DieCutGapHorizontal.
                        If licznik_y <= Imposition.ImpositionHelper.UsageColumns / 2 Then
                            _offsetY = 0
                        End If

                        If licznik_y > Imposition.ImpositionHelper.UsageColumns / 2 Then
                            _offsetY = SettingsExport.SettingsFileWriter.DieCutGapHorizontal
                        End If
                    Else
                        _offsetY = 0
                    End If


                    ' This default is overwritten in whichever branch below runs.
                    Dim tmp_obrot_lewo As Integer = Imposition.ImpositionHelper.CutPlacementA(licznik_x, licznik_y, 1, 0)

                    Try

                        If Imposition.ImpositionHelper.PlacementCodes(licznik_x, licznik_y, 1) <> 0 Then
                            ' When CutPlacementB is zero, the rotation starts from 0 instead of
                            ' CutPlacementA. Only that path and the zero-code path add the
                            ' 90-degree toggle.
                            If Imposition.ImpositionHelper.CutPlacementB(licznik_x, licznik_y, 1, 0) = 0 Then
                                tmp_obrot_lewo = 0
                                If Form_Glowna.ButtonX_Obrot_90.Checked Then tmp_obrot_lewo = tmp_obrot_lewo + 90
                            Else
                                tmp_obrot_lewo = Imposition.ImpositionHelper.CutPlacementA(licznik_x, licznik_y, 1, 0)
                            End If
                            Umiesc_Strone_Na_arkuszu_I("Lewa", 0, Imposition.ImpositionHelper.PlacementCodes(licznik_x, licznik_y, numer_arkusza), Imposition.ImpositionHelper.OutputFolderText, licznik_y, licznik_x, tmp_obrot_lewo)
                        End If

                        If Imposition.ImpositionHelper.PlacementCodes(licznik_x, licznik_y, 1) = 0 Then
                            tmp_obrot_lewo = Imposition.ImpositionHelper.CutPlacementA(licznik_x, licznik_y, 1, 0)
                            If Form_Glowna.ButtonX_Obrot_90.Checked Then tmp_obrot_lewo = tmp_obrot_lewo + 90
                            Umiesc_Strone_Na_arkuszu_I("Lewa", 0, Imposition.ImpositionHelper.PlacementCodes(licznik_x, licznik_y, numer_arkusza), Imposition.ImpositionHelper.OutputFolderText, licznik_y, licznik_x, tmp_obrot_lewo)
                        End If

                    Catch ex As Exception

                        ' The failing cell's placement code is recorded and OffsetModeEnabled is
                        ' set before stopping. The exception itself is neither shown nor rethrown.
                        ErrorSheetNumber = Imposition.ImpositionHelper.PlacementCodes(licznik_x, licznik_y, numer_arkusza)
                        Imposition.ImpositionHelper.OffsetModeEnabled = True
                        Exit Sub
                    End Try

                End If
            Next

        Next


    End Sub

End Class
End Namespace
