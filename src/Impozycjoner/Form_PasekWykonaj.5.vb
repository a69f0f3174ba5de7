' Places PDF pages onto an imposition sheet, one grid cell at a time, in two modes that read
' shared layout grids. The table mode walks the UsageColumns × UsageRows grid of ImpositionHelper
' for one sheet. It looks each cell's placement code up in DGW_ListaPlikowI, works out rotation
' and die-cut gap offsets, advances a progress bar and hands the page to
' Umiesc_Strone_Na_arkuszu_I. The multi mode walks SheetLayout's ColumnCount × RowCount grid,
' takes each cell's page number from ColumnValues, sets gaps from the signature and fold settings
' and calls Umiesc_Strone_Na_arkuszu_M. Both modes set the shared _offsetX and _offsetY just
' before each placement call, and both check ShowPreview after DoEvents on every cell to offer
' stopping the run.
Imports System.Drawing.Imaging


Imports DevComponents.DotNetBar
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports O2S.Components.PDFRender4NET
Imports O2S.Components.PDFView4NET
Imports ceTe.DynamicPDF.ReportWriter
Imports ceTe.DynamicPDF.ReportWriter.ReportElements
Imports ceTe.DynamicPDF.Merger
Imports ceTe.DynamicPDF.Text
Imports ceTe.DynamicPDF.PageAssembly

Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' The table-mode column and row counters are class fields rather than locals. After
    ''' WykonajImpozycje_tabela returns, they still hold the position where it ended, including the
    ''' cell where an abort or a caught exception stopped it.
    ''' </summary>
    Dim Numer_Aktualnej_Strony_PDF_I As Integer
    Dim Numer_Aktualnej_Strony_PDF_N As Integer

    ''' <summary>
    ''' Places every used cell of sheet numer_arkusza. Columns form the outer loop and rows the
    ''' inner one, so with 3 columns and 2 rows the cells are visited as (row, column) (1,1), (2,1),
    ''' (1,2), (2,2), (1,3), (2,3). The third index of PlacementCodes selects the sheet, and the
    ''' sheet-1 entry is also read to tell normal pages from the zero-variable case.
    ''' </summary>
    Public Sub WykonajImpozycje_tabela(ByVal numer_arkusza As Integer)
        Dim Obrot As Integer

        ' Cleared before the loop, so only a value set while the loop pumps events can bring up
        ' the stop dialog.
        Imposition.ImpositionHelper.ShowPreview = False
        Wypelnij_StartKolumny(1)

        For Numer_Aktualnej_Strony_PDF_N = 1 To Imposition.ImpositionHelper.UsageColumns
            For Numer_Aktualnej_Strony_PDF_I = 1 To Imposition.ImpositionHelper.UsageRows

                'SYSTEM OSTRZEGANIA O PRZERWANIU IMPOZYCJI
                System.Windows.Forms.Application.DoEvents()
                ' When the flag is found set, the user is asked to confirm. An answer of 1 returns
                ' at once and leaves the cells already placed as they are. Any other answer clears
                ' the flag and carries on with this same cell.
                If Imposition.ImpositionHelper.ShowPreview = True Then
                    If SettingsExport.SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_wykonywanie_impozycji, Messages.txtOstrzezenie, Messages.txtTak, Messages.txtNie, "", "?"c) = 1 Then Exit Sub
                    Imposition.ImpositionHelper.ShowPreview = False
                End If

                'STRONA PUSTA
                If Imposition.ImpositionHelper.PlacementCodes(Numer_Aktualnej_Strony_PDF_I, Numer_Aktualnej_Strony_PDF_N, numer_arkusza) <= Form_Glowna.DGW_ListaPlikowI.RowCount Then 'Nalozone_na_max
                    ProgressBarX2.Value = ProgressBarX2.Value + 1
                    ' CInt rounds halves to even, so Value 3 of Maximum 8 gives 37.5 and shows
                    ' 38%, while Value 1 of 8 gives 12.5 and shows 12%.
                    LabelX1.Text = CStr(CInt(ProgressBarX2.Value / ProgressBarX2.Maximum * 100)) & "%"

                    'Odstep na plusa od strony lewej lub prawej
                    If SettingsExport.SettingsFileWriter.DieCutGapVertical > 0 Then
                        ' The split uses floating division. With UsageRows 5 the midpoint is 2.5,
                        ' so rows 1-2 get X offset 0 and rows 3-5 get DieCutGapVertical.
                        If Numer_Aktualnej_Strony_PDF_I <= Imposition.ImpositionHelper.UsageRows / 2 Then
                            _offsetX = 0
                        End If 'lewy lub prawy
                        If Numer_Aktualnej_Strony_PDF_I > Imposition.ImpositionHelper.UsageRows / 2 Then
                            _offsetX = SettingsExport.SettingsFileWriter.DieCutGapVertical
                        End If 'lewy lub prawy
                    Else
                        _offsetX = 0
                    End If

                    If SettingsExport.SettingsFileWriter.DieCutGapHorizontal > 0 Then
                        ' Same split over columns for the Y offset. With UsageColumns 4, columns
                        ' 3-4 get DieCutGapHorizontal.
                        If Numer_Aktualnej_Strony_PDF_N <= Imposition.ImpositionHelper.UsageColumns / 2 Then
                            _offsetY = 0
                        End If
                        If Numer_Aktualnej_Strony_PDF_N > Imposition.ImpositionHelper.UsageColumns / 2 Then
                            _offsetY = SettingsExport.SettingsFileWriter.DieCutGapHorizontal
                        End If
                    Else
                        _offsetY = 0
                    End If

                    ' Default rotation from CutPlacementA. Each branch below that places a page
                    ' sets its own rotation before using it.
                    Obrot = Imposition.ImpositionHelper.CutPlacementA(Numer_Aktualnej_Strony_PDF_I, Numer_Aktualnej_Strony_PDF_N, 1, 0)

                    Try

                        'STRONY ZWYKLE
                        If Imposition.ImpositionHelper.PlacementCodes(Numer_Aktualnej_Strony_PDF_I, Numer_Aktualnej_Strony_PDF_N, 1) <> 0 AndAlso Imposition.ImpositionHelper.PlacementCodes(Numer_Aktualnej_Strony_PDF_I, Numer_Aktualnej_Strony_PDF_N, numer_arkusza) <> 0 Then 'nie_jest_strona_pusta
                            ' When CutPlacementB is 0, the rotation is 0, plus 90 if
                            ' ButtonX_Obrot_90 is checked. Any other value takes CutPlacementA as
                            ' it is, with no 90-degree adjustment.
                            If Imposition.ImpositionHelper.CutPlacementB(Numer_Aktualnej_Strony_PDF_I, Numer_Aktualnej_Strony_PDF_N, 1, 0) = 0 Then
                                Obrot = 0
                                'Tu_obrot_odwrotnie
                                If Form_Glowna.ButtonX_Obrot_90.Checked = True Then Obrot = Obrot + 90
                            Else
                                Obrot = Imposition.ImpositionHelper.CutPlacementA(Numer_Aktualnej_Strony_PDF_I, Numer_Aktualnej_Strony_PDF_N, 1, 0)
                            End If

                            ' The grid row is the code minus 1, so code 1 reads row 0. If column 6
                            ' is empty, the cell is not placed, even though the progress bar has
                            ' already advanced for it.
                            If Form_Glowna.DGW_ListaPlikowI.Item(6, Imposition.ImpositionHelper.PlacementCodes(Numer_Aktualnej_Strony_PDF_I, Numer_Aktualnej_Strony_PDF_N, numer_arkusza) - 1).Value.ToString <> "" Then

                                ' Arguments pass column N before row I, followed by the rotation.
                                Umiesc_Strone_Na_arkuszu_I(Messages.txtStrona,
                                                           0,
                                                           Imposition.ImpositionHelper.PlacementCodes(Numer_Aktualnej_Strony_PDF_I, Numer_Aktualnej_Strony_PDF_N, numer_arkusza),
                                                           Form_Glowna.DGW_ListaPlikowI.Item(6, Imposition.ImpositionHelper.PlacementCodes(Numer_Aktualnej_Strony_PDF_I, Numer_Aktualnej_Strony_PDF_N, numer_arkusza) - 1).Value.ToString,
                                                           Numer_Aktualnej_Strony_PDF_N,
                                                           Numer_Aktualnej_Strony_PDF_I,
                                                           Obrot
                                                           )
                            End If
                        End If

                        'ZERO ZMIENNE
                        If Imposition.ImpositionHelper.PlacementCodes(Numer_Aktualnej_Strony_PDF_I, Numer_Aktualnej_Strony_PDF_N, 1) = 0 Then
                            ' Zero-variable case: when the sheet-1 code is 0, the page is placed
                            ' without the empty-column-6 check of the normal branch. It still uses
                            ' this sheet's code to pick the grid row, and takes its rotation from
                            ' CutPlacementA plus 90 when ButtonX_Obrot_90 is checked.
                            Obrot = Imposition.ImpositionHelper.CutPlacementA(Numer_Aktualnej_Strony_PDF_I, Numer_Aktualnej_Strony_PDF_N, 1, 0)
                            'Tu_obrot_odwrotnie
                            If Form_Glowna.ButtonX_Obrot_90.Checked = True Then Obrot = Obrot + 90
                            Umiesc_Strone_Na_arkuszu_I(Messages.txtStrona, 0, Imposition.ImpositionHelper.PlacementCodes(Numer_Aktualnej_Strony_PDF_I, Numer_Aktualnej_Strony_PDF_N, numer_arkusza), Form_Glowna.DGW_ListaPlikowI.Item(6, Imposition.ImpositionHelper.PlacementCodes(Numer_Aktualnej_Strony_PDF_I, Numer_Aktualnej_Strony_PDF_N, numer_arkusza) - 1).Value.ToString, Numer_Aktualnej_Strony_PDF_N, Numer_Aktualnej_Strony_PDF_I, Obrot)
                        End If

                    Catch ex As Exception
                        ' Any exception from the grid lookups or from placement stores this cell's
                        ' code in ErrorSheetNumber, sets OffsetModeEnabled and ends the whole run,
                        ' so no later cells are placed.
                        ErrorSheetNumber = Imposition.ImpositionHelper.PlacementCodes(Numer_Aktualnej_Strony_PDF_I, Numer_Aktualnej_Strony_PDF_N, numer_arkusza)
                        Imposition.ImpositionHelper.OffsetModeEnabled = True

                        Exit Sub
                    End Try
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Places every cell of the SheetLayout grid, using the fold text in row Strona_p_n of
    ''' DataGridView_Skladka_M. As in table mode, columns are the outer loop and rows the inner one.
    ''' Here, though, progress is not reported, and a confirmed abort closes the form instead of
    ''' just returning.
    ''' </summary>
    Public Sub WykonajImpozycje_Multi(ByVal Strona_p_n As Integer)
        Dim Numer_Aktualnej_Strony_in As Integer
        Dim Numer_Aktualnej_Strony_ax As Integer
        Dim Numer_Aktualnej_Strony As Integer


        CurrentPageText = ""

        For Numer_Aktualnej_Strony_ax = 1 To PrintLayout.SheetLayout.ColumnCount
            For Numer_Aktualnej_Strony_in = 1 To PrintLayout.SheetLayout.RowCount

                'SYSTEM OSTRZEGANIA O PRZERWANIU IMPOZYCJI
                System.Windows.Forms.Application.DoEvents()
                If Imposition.ImpositionHelper.ShowPreview = True Then
                    If SettingsExport.SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_wykonywanie_impozycji, Messages.txtOstrzezenie, Messages.txtTak, Messages.txtNie, "", "?"c) = 1 Then Me.Close() : Exit Sub
                    Imposition.ImpositionHelper.ShowPreview = False
                End If

                ' This cell's AngleGrid value goes as the last argument of
                ' Umiesc_Strone_Na_arkuszu_M, and is also compared with AlternatePairTable below.
                Numer_Aktualnej_Strony = PrintLayout.SheetLayout.AngleGrid(Numer_Aktualnej_Strony_in, Numer_Aktualnej_Strony_ax)


                ' IsLoaded is recomputed for every cell before its placement call, so it reflects
                ' only this cell's pair of entries. It is set even for cells that are skipped
                ' below.
                If PrintLayout.SheetLayout.AlternatePairTable(Numer_Aktualnej_Strony_in, Numer_Aktualnej_Strony_ax) <> PrintLayout.SheetLayout.AngleGrid(Numer_Aktualnej_Strony_in, Numer_Aktualnej_Strony_ax) Then
                    PrintLayout.SheetLayout.IsLoaded = True
                Else
                    PrintLayout.SheetLayout.IsLoaded = False
                End If


                ' A value of 0 or less marks an empty cell, which gets no offsets and no
                ' placement. A positive value is also a 1-based row index into DGW_ListaPlikowM.
                Imposition.ImpositionHelper.PageTotalA = PrintLayout.SheetLayout.ColumnValues(Numer_Aktualnej_Strony_in, Numer_Aktualnej_Strony_ax)

                If Imposition.ImpositionHelper.PageTotalA > 0 Then

                    ' For 12-page signatures the X gap comes from Form_Opcje.NUD_Odstep12 and
                    ' depends on format and fold, not on DieCutGapVertical. If any of the five
                    ' listed menu options is checked, the gap is forced to 0.
                    If PrintLayout.SheetLayout.SignatureSize = 12 Then
                        If Form_Glowna.ButtonItem_KartyPowielone.Checked = True Or Form_Glowna.ButtonItem_KartyPowieloneK.Checked = True Or Form_Glowna.ButtonItem_StronyPowielone.Checked = True Or Form_Glowna.ButtonItem_KlejonaANA.Checked = True Or Form_Glowna.ButtonItem_ZeszytowaANA.Checked = True Then
                            _offsetX = 0
                            _offsetX = 0
                        Else

                            ' For this format, the folds txtSkladka_M_Lewa_Lewa_Prawa and
                            ' txtSkladka_M_Lewa_Prawa_Prawa start the gap at row 3, and
                            ' txtSkladka_M_Prawa_Prawa_Lewa starts it at row 2. For example,
                            ' RowCount 4 with the first fold gives rows 1-2 offset 0 and rows 3-4
                            ' offset NUD_Odstep12.
                            If PrintLayout.SheetLayout.PDM(0) = Messages.txtFormatPDMGrzebietowyPoZmianie Then
                                If CStr(Form_Glowna.DataGridView_Skladka_M.Item(kolumna_Skladka_M, Strona_p_n).Value) = Messages.txtSkladka_M_Lewa_Lewa_Prawa Or CStr(Form_Glowna.DataGridView_Skladka_M.Item(kolumna_Skladka_M, Strona_p_n).Value) = Messages.txtSkladka_M_Lewa_Prawa_Prawa Then
                                    If Numer_Aktualnej_Strony_in > 2 Then _offsetX = Form_Opcje.NUD_Odstep12.Value
                                    If Numer_Aktualnej_Strony_in <= 2 Then _offsetX = 0
                                End If
                                If CStr(Form_Glowna.DataGridView_Skladka_M.Item(kolumna_Skladka_M, Strona_p_n).Value) = Messages.txtSkladka_M_Prawa_Prawa_Lewa Then
                                    If Numer_Aktualnej_Strony_in = 1 Then _offsetX = 0
                                    If Numer_Aktualnej_Strony_in > 1 Then _offsetX = Form_Opcje.NUD_Odstep12.Value
                                End If
                            End If

                            ' This format swaps the two rules above: txtSkladka_M_Prawa_Prawa_Lewa
                            ' starts the gap at row 3, and the two Lewa folds start it at row 2.
                            If PrintLayout.SheetLayout.PDM(0) = Messages.txtFormatPDMZeszywanyPoZmianie Then
                                If CStr(Form_Glowna.DataGridView_Skladka_M.Item(kolumna_Skladka_M, Strona_p_n).Value) = Messages.txtSkladka_M_Prawa_Prawa_Lewa Then
                                    If Numer_Aktualnej_Strony_in > 2 Then _offsetX = Form_Opcje.NUD_Odstep12.Value
                                    If Numer_Aktualnej_Strony_in <= 2 Then _offsetX = 0
                                End If
                                If CStr(Form_Glowna.DataGridView_Skladka_M.Item(kolumna_Skladka_M, Strona_p_n).Value) = Messages.txtSkladka_M_Lewa_Lewa_Prawa Or CStr(Form_Glowna.DataGridView_Skladka_M.Item(kolumna_Skladka_M, Strona_p_n).Value) = Messages.txtSkladka_M_Lewa_Prawa_Prawa Then
                                    If Numer_Aktualnej_Strony_in = 1 Then _offsetX = 0
                                    If Numer_Aktualnej_Strony_in > 1 Then _offsetX = Form_Opcje.NUD_Odstep12.Value
                                End If
                            End If

                            ' Any other format sets _offsetX to 0 on every row for the three
                            ' listed folds. If the fold text matches none of them, no branch
                            ' assigns _offsetX, so it keeps its value from the previous cell or
                            ' call.
                            If PrintLayout.SheetLayout.PDM(0) <> Messages.txtFormatPDMZeszywanyPoZmianie And PrintLayout.SheetLayout.PDM(0) <> Messages.txtFormatPDMGrzebietowyPoZmianie Then
                                If CStr(Form_Glowna.DataGridView_Skladka_M.Item(kolumna_Skladka_M, Strona_p_n).Value) = Messages.txtSkladka_M_Prawa_Prawa_Lewa Then
                                    If Numer_Aktualnej_Strony_in > 2 Then _offsetX = 0
                                    If Numer_Aktualnej_Strony_in <= 2 Then _offsetX = 0
                                End If

                                If CStr(Form_Glowna.DataGridView_Skladka_M.Item(kolumna_Skladka_M, Strona_p_n).Value) = Messages.txtSkladka_M_Lewa_Lewa_Prawa Or CStr(Form_Glowna.DataGridView_Skladka_M.Item(kolumna_Skladka_M, Strona_p_n).Value) = Messages.txtSkladka_M_Lewa_Prawa_Prawa Then
                                    If Numer_Aktualnej_Strony_in = 1 Then _offsetX = 0
                                    If Numer_Aktualnej_Strony_in > 1 Then _offsetX = 0
                                End If
                            End If
                        End If

                    ElseIf SettingsExport.SettingsFileWriter.IsTrial And SettingsExport.SettingsFileWriter.DieCutGapVertical > 0 Then
                        ' The half-row split applies here only when IsTrial is set and DieCutGapVertical
                        ' is above 0. With RowCount 4, rows 3-4 get DieCutGapVertical.
                        If Numer_Aktualnej_Strony_in <= PrintLayout.SheetLayout.RowCount / 2 Then
                            _offsetX = 0
                        End If
                        If Numer_Aktualnej_Strony_in > PrintLayout.SheetLayout.RowCount / 2 Then
                            _offsetX = SettingsExport.SettingsFileWriter.DieCutGapVertical
                        End If

                    Else
                        ' Signatures other than 12 pages get no X gap unless IsTrial is set and
                        ' DieCutGapVertical is positive.
                        _offsetX = 0
                    End If

                    ' The Y offset needs IsExpired as well as DieCutGapHorizontal above 0, unlike the table
                    ' mode, which checks DieCutGapHorizontal alone.
                    If SettingsExport.SettingsFileWriter.IsExpired And SettingsExport.SettingsFileWriter.DieCutGapHorizontal > 0 Then
                        If Numer_Aktualnej_Strony_ax <= PrintLayout.SheetLayout.ColumnCount / 2 Then
                            _offsetY = 0
                        End If
                        If Numer_Aktualnej_Strony_ax > PrintLayout.SheetLayout.ColumnCount / 2 Then
                            _offsetY = SettingsExport.SettingsFileWriter.DieCutGapHorizontal
                        End If
                    Else
                        _offsetY = 0
                    End If

                    ' The column 6 text is passed only when it is non-empty and column 17 equals
                    ' 0. Otherwise the same call is made with an empty string, so every cell with
                    ' a positive page number is still placed. And evaluates all three tests, with
                    ' no short-circuiting.
                    If Form_Glowna.DGW_ListaPlikowM.Item(6, Imposition.ImpositionHelper.PageTotalA - 1).Value <> "" And Form_Glowna.DGW_ListaPlikowM.Item(6, Imposition.ImpositionHelper.PageTotalA - 1).Value <> Nothing And Form_Glowna.DGW_ListaPlikowM.Item(17, Imposition.ImpositionHelper.PageTotalA - 1).Value = 0 Then

                        ' Argument order differs from the table mode: page number second, source
                        ' text third, then column, row and the AngleGrid value.
                        Umiesc_Strone_Na_arkuszu_M(Messages.txtStrona, Imposition.ImpositionHelper.PageTotalA, Form_Glowna.DGW_ListaPlikowM.Item(6, Imposition.ImpositionHelper.PageTotalA - 1).Value.ToString, Numer_Aktualnej_Strony_ax, Numer_Aktualnej_Strony_in, Numer_Aktualnej_Strony)
                    Else

                        Umiesc_Strone_Na_arkuszu_M(Messages.txtStrona, Imposition.ImpositionHelper.PageTotalA, "", Numer_Aktualnej_Strony_ax, Numer_Aktualnej_Strony_in, Numer_Aktualnej_Strony)

                    End If

                End If

            Next
        Next


    End Sub
End Class
End Namespace
