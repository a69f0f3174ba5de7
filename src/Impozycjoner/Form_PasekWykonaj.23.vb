' Lays out the pages of one side of a sheet for imposition: it first computes where each row and
' column starts, then visits every grid cell and places that cell's page. Wypelnij_StartKolumny
' fills the shared SettingsFileWriter start and step arrays from ImpositionHelper cell sizes and
' offsets, the form's spacing controls, the chosen rotation and the sides mode.
' WykonajImpozycje_normal_sum calls it first. It then walks columns and rows, looks up each cell's
' page and placement in ImpositionHelper tables, sets the die-cut gap shift in _offsetX and
' _offsetY, and passes the cell to Umiesc_Strone_Na_arkuszu_I_sum. Side 1 must be laid out before
' side 2, because only a side 1 call reallocates the arrays.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports O2S.Components.PDF4NET
Imports O2S.Components.PDF4NET.Graphics
Imports O2S.Components.PDF4NET.PDFFile
Imports O2S.Components.PDF4NET.Graphics.Fonts
Imports O2S.Components.PDF4NET.IO
Imports System.Text
Imports O2S.Components.PDFRender4NET
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Math
Imports Imposition
Imports SettingsExport


Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Class-level loop counters: PTJ walks the columns and PTI walks the rows of the grid in
    ''' WykonajImpozycje_normal_sum.
    ''' </summary>
    Dim PTI As Integer
    Dim PTJ As Integer


    ''' <summary>
    ''' Places every cell of side aktualna_s (1 or 2) for the set Komplet, which picks the slice of
    ''' the CutPlacementA and CutPlacementB tables. Positions are recomputed on each call, so it
    ''' needs no earlier setup of the start arrays.
    ''' </summary>
    Sub WykonajImpozycje_normal_sum(ByVal aktualna_s As Integer, ByVal Komplet As Integer)


        Wypelnij_StartKolumny(aktualna_s)


        For PTJ = 1 To ImpositionHelper.UsageColumns
            For PTI = 1 To ImpositionHelper.UsageRows


                ' DoEvents keeps the form responsive during the loop. If ShowPreview is true
                ' afterwards, the user is asked to confirm. Answer 1 leaves the method with the
                ' remaining cells unplaced. Any other answer clears the flag so the dialog does
                ' not come back on the next cell.
                System.Windows.Forms.Application.DoEvents()
                If ImpositionHelper.ShowPreview = True Then
                    If SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_wykonywanie_impozycji, Messages.txtOstrzezenie, Messages.txtTak, Messages.txtNie, "", "?"c) = 1 Then
                        Exit Sub
                    Else
                        ImpositionHelper.ShowPreview = False
                    End If
                End If


                ' Only the full double-sided B and C modes read the side's own slice (index
                ' aktualna_s - 1). Every other mode reads slice 0. In those two modes only
                ' aktualna_s values 1 and 2 set the cell values.
                If Form_Glowna.ButtonX_DwustronnyPelnyB.Checked = True Or Form_Glowna.ButtonX_DwustronnyPelnyC.Checked = True Then
                    If aktualna_s = 1 Then
                        ' _cellText holds the placement value as text, and CInt turns it back into
                        ' a number when the cell is placed. PageTotalA is a 1-based page number,
                        ' which is later used as row PageTotalA - 1 of the file list grid.
                        _cellText = CStr(ImpositionHelper.CutPlacementA(PTI, PTJ, Komplet, 0))
                        ImpositionHelper.PageTotalA = ImpositionHelper.CutPlacementB(PTI, PTJ, Komplet, 0)
                    End If
                    If aktualna_s = 2 Then
                        _cellText = CStr(ImpositionHelper.CutPlacementA(PTI, PTJ, Komplet, 1))
                        ImpositionHelper.PageTotalA = ImpositionHelper.CutPlacementB(PTI, PTJ, Komplet, 1)
                    End If
                Else


                    _cellText = CStr(ImpositionHelper.CutPlacementA(PTI, PTJ, Komplet, 0))
                    ImpositionHelper.PageTotalA = ImpositionHelper.CutPlacementB(PTI, PTJ, Komplet, 0)


                End If

                ' A page number of 0 marks an empty cell, so the cell is skipped and _offsetX and
                ' _offsetY keep their earlier values.
                If ImpositionHelper.PageTotalA <> 0 Then


                    If SettingsFileWriter.DieCutGapVertical > 0 Then
                        ' Real division is used here, so an odd row count splits unevenly. With 5
                        ' rows, rows 1 and 2 get no shift and rows 3 to 5 get DieCutGapVertical.
                        If PTI <= ImpositionHelper.UsageRows / 2.0# Then
                            _offsetX = 0
                        End If
                        If PTI > ImpositionHelper.UsageRows / 2.0# Then
                            _offsetX = SettingsFileWriter.DieCutGapVertical
                        End If
                    Else
                        _offsetX = 0
                    End If

                    ' Same half split for columns. With 4 columns, columns 1 and 2 get no shift
                    ' and columns 3 and 4 get DieCutGapHorizontal.
                    If SettingsFileWriter.DieCutGapHorizontal > 0 Then
                        If PTJ <= ImpositionHelper.UsageColumns / 2.0# Then
                            _offsetY = 0
                        End If
                        If PTJ > ImpositionHelper.UsageColumns / 2.0# Then
                            _offsetY = SettingsFileWriter.DieCutGapHorizontal
                        End If
                    Else
                        _offsetY = 0
                    End If


                    ' The cell is placed only when column 6 of the page's file list row has text.
                    ' PageTotalA must be within the grid's row count for this lookup.
                    If Form_Glowna.DGW_ListaPlikowI.Item(6, ImpositionHelper.PageTotalA - 1).Value.ToString <> "" Then


                        ' Passes the side index (0 or 1), the page number, the column 6 text, the
                        ' column and row of the cell, and the placement number taken back from
                        ' _cellText.
                        Umiesc_Strone_Na_arkuszu_I_sum("11899800", aktualna_s - 1, ImpositionHelper.PageTotalA, Form_Glowna.DGW_ListaPlikowI.Item(6, ImpositionHelper.PageTotalA - 1).Value.ToString, PTJ, PTI, CInt(_cellText))
                    End If
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Fills the start position (ColumnStartX, RowStartY) and step (ColumnStepX, RowStepY) of each row and column
    ''' for one side. Column aktualna_s - 1 of each array holds that side. Index 0 of the first
    ''' dimension is not used.
    ''' </summary>
    Sub Wypelnij_StartKolumny(ByVal aktualna_s As Integer)

        ' UY walks rows, which fill the X arrays, and UX walks columns, which fill the Y arrays.
        Dim UY As Integer = 0
        Dim UX As Integer = 0
        Dim szerokoscUzytku As Single = 0.0#
        Dim wysokoscUzytku As Single = 0.0#
        Dim szerokoscKomorki As Single = 0.0#
        Dim wysokoscKomorki As Single = 0.0#


        ' ReDim without Preserve clears the arrays. Only side 1 reallocates them, so a side 2 call
        ' keeps the side 1 column. Calling side 2 before any side 1 call would leave the arrays
        ' unsized.
        If aktualna_s = 1 Then
            ReDim SettingsFileWriter.ColumnStartX(ImpositionHelper.UsageRows, 1)
            ReDim SettingsFileWriter.ColumnStepX(ImpositionHelper.UsageRows, 1)

            ReDim SettingsFileWriter.RowStartY(ImpositionHelper.UsageColumns, 1)
            ReDim SettingsFileWriter.RowStepY(ImpositionHelper.UsageColumns, 1)
        End If
        For UY = 1 To ImpositionHelper.UsageRows
            szerokoscUzytku = ImpositionHelper.CellWidths(UY, aktualna_s - 1)


            ' Rotation decides which spacing controls widen a cell. At 0° a width of 50 with
            ' SpacingInput 3 and NUD_Sp_i 2 gives a step of 55. If neither rotation button is
            ' checked, the previous row's step is reused.
            If Form_Glowna.ButtonX_Obrot_0.Checked = True Then

                szerokoscKomorki = szerokoscUzytku + System.Convert.ToSingle(Form_Glowna.SpacingInput.Value) + System.Convert.ToSingle(Form_Glowna.NUD_Sp_i.Value)

            End If

            If Form_Glowna.ButtonX_Obrot_90.Checked = True Then

                szerokoscKomorki = szerokoscUzytku + System.Convert.ToSingle(Form_Glowna.NUD_Sd_i.Value) + System.Convert.ToSingle(Form_Glowna.NUD_Sg_i.Value)

            End If


            SettingsFileWriter.ColumnStepX(UY, aktualna_s - 1) = szerokoscKomorki


            ' Each start is built on the one before: start(UY) = start(UY-1) + step(UY-1) + an
            ' offset. With a first start of 0, a step of 55 and an offset of 5, row 2 starts at
            ' 60. The sides mode below only chooses which offset is added.
            If UY = 1 Then
                SettingsFileWriter.ColumnStartX(1, aktualna_s - 1) = 0
            Else
                ' In single-sided mode the offset after a row is always that row's own entry,
                ' UY-1.
                If Form_Glowna.ButtonX_Jednostronny.Checked = True Then

                    SettingsFileWriter.ColumnStartX(UY, aktualna_s - 1) = SettingsFileWriter.ColumnStartX(UY - 1, aktualna_s - 1) + SettingsFileWriter.ColumnStepX(UY - 1, aktualna_s - 1) + ImpositionHelper.CellOffsetsX(UY - 1, aktualna_s - 1)

                End If

                ' Full double-sided B: side 2 adds the offset at UY instead of UY-1, so each gap
                ' comes from the row that follows it. Side 1 keeps UY-1.
                If Form_Glowna.ButtonX_DwustronnyPelnyB.Checked = True Then

                    If aktualna_s = 1 Then

                        SettingsFileWriter.ColumnStartX(UY, aktualna_s - 1) = SettingsFileWriter.ColumnStartX(UY - 1, aktualna_s - 1) + SettingsFileWriter.ColumnStepX(UY - 1, aktualna_s - 1) + ImpositionHelper.CellOffsetsX(UY - 1, aktualna_s - 1)
                    End If
                    If aktualna_s = 2 Then

                        SettingsFileWriter.ColumnStartX(UY, aktualna_s - 1) = SettingsFileWriter.ColumnStartX(UY - 1, aktualna_s - 1) + SettingsFileWriter.ColumnStepX(UY - 1, aktualna_s - 1) + ImpositionHelper.CellOffsetsX(UY, aktualna_s - 1)
                    End If
                End If

                ' Full double-sided C adds the UY-1 offset for rows on both sides. The Y loop
                ' below differs from this.
                If Form_Glowna.ButtonX_DwustronnyPelnyC.Checked = True Then

                    If aktualna_s = 1 Then

                        SettingsFileWriter.ColumnStartX(UY, aktualna_s - 1) = SettingsFileWriter.ColumnStartX(UY - 1, aktualna_s - 1) + SettingsFileWriter.ColumnStepX(UY - 1, aktualna_s - 1) + ImpositionHelper.CellOffsetsX(UY - 1, aktualna_s - 1)
                    End If
                    If aktualna_s = 2 Then

                        SettingsFileWriter.ColumnStartX(UY, aktualna_s - 1) = SettingsFileWriter.ColumnStartX(UY - 1, aktualna_s - 1) + SettingsFileWriter.ColumnStepX(UY - 1, aktualna_s - 1) + ImpositionHelper.CellOffsetsX(UY - 1, aktualna_s - 1)
                    End If
                End If


                If Form_Glowna.ButtonX_DwustronnyNiepelnyB.Checked = True Then

                    If UY <= ImpositionHelper.UsageRows / 2.0# Then
                        SettingsFileWriter.ColumnStartX(UY, aktualna_s - 1) = SettingsFileWriter.ColumnStartX(UY - 1, aktualna_s - 1) + SettingsFileWriter.ColumnStepX(UY - 1, aktualna_s - 1) + ImpositionHelper.CellOffsetsX(UY - 1, aktualna_s - 1)
                    End If

                    ' This branch takes the first row past the sheet's middle. With 4 rows, row 3 follows
                    ' the sheet's middle and gets the gap offset twice, which widens the gap
                    ' between the two halves.
                    If UY > ImpositionHelper.UsageRows / 2.0# AndAlso UY <= ImpositionHelper.UsageRows / 2.0# + 1 Then
                        SettingsFileWriter.ColumnStartX(UY, aktualna_s - 1) = SettingsFileWriter.ColumnStartX(UY - 1, aktualna_s - 1) + SettingsFileWriter.ColumnStepX(UY - 1, aktualna_s - 1) + ImpositionHelper.CellOffsetsX(UY - 1, aktualna_s - 1) + ImpositionHelper.CellOffsetsX(UY - 1, aktualna_s - 1)
                    End If

                    ' The remaining rows add their own offset at UY. With 5 rows (half 2.5), row 3
                    ' gets the doubled offset and rows 4 and 5 use the offset at UY.
                    If UY > ImpositionHelper.UsageRows / 2.0# + 1 Then
                        SettingsFileWriter.ColumnStartX(UY, aktualna_s - 1) = SettingsFileWriter.ColumnStartX(UY - 1, aktualna_s - 1) + SettingsFileWriter.ColumnStepX(UY - 1, aktualna_s - 1) + ImpositionHelper.CellOffsetsX(UY, aktualna_s - 1)
                    End If
                End If


                ' For rows in non-full C mode both halves use the same formula, UY-1, so the
                ' result matches single-sided mode.
                If Form_Glowna.ButtonX_DwustronnyNiepelnyC.Checked = True Then

                    If UY <= ImpositionHelper.UsageRows / 2.0# Then
                        SettingsFileWriter.ColumnStartX(UY, aktualna_s - 1) = SettingsFileWriter.ColumnStartX(UY - 1, aktualna_s - 1) + SettingsFileWriter.ColumnStepX(UY - 1, aktualna_s - 1) + ImpositionHelper.CellOffsetsX(UY - 1, aktualna_s - 1)
                    End If

                    If UY > ImpositionHelper.UsageRows / 2.0# Then
                        SettingsFileWriter.ColumnStartX(UY, aktualna_s - 1) = SettingsFileWriter.ColumnStartX(UY - 1, aktualna_s - 1) + SettingsFileWriter.ColumnStepX(UY - 1, aktualna_s - 1) + ImpositionHelper.CellOffsetsX(UY - 1, aktualna_s - 1)
                    End If

                End If

            End If
        Next


        ' For heights the spacing roles swap with the widths: at 0° NUD_Sd_i and NUD_Sg_i are
        ' added, and at 90° SpacingInput and NUD_Sp_i.
        For UX = 1 To ImpositionHelper.UsageColumns
            wysokoscUzytku = ImpositionHelper.CellHeights(UX, aktualna_s - 1)


            If Form_Glowna.ButtonX_Obrot_0.Checked = True Then

                wysokoscKomorki = wysokoscUzytku + System.Convert.ToSingle(Form_Glowna.NUD_Sd_i.Value) + System.Convert.ToSingle(Form_Glowna.NUD_Sg_i.Value)

            End If

            If Form_Glowna.ButtonX_Obrot_90.Checked = True Then

                wysokoscKomorki = wysokoscUzytku + System.Convert.ToSingle(Form_Glowna.SpacingInput.Value) + System.Convert.ToSingle(Form_Glowna.NUD_Sp_i.Value)

            End If


            SettingsFileWriter.RowStepY(UX, aktualna_s - 1) = wysokoscKomorki


            If UX = 1 Then
                SettingsFileWriter.RowStartY(1, aktualna_s - 1) = 0
            Else
                If Form_Glowna.ButtonX_Jednostronny.Checked = True Then

                    SettingsFileWriter.RowStartY(UX, aktualna_s - 1) = SettingsFileWriter.RowStartY(UX - 1, aktualna_s - 1) + SettingsFileWriter.RowStepY(UX - 1, aktualna_s - 1) + ImpositionHelper.CellOffsetsY(UX - 1, aktualna_s - 1)

                End If

                ' For columns the B and C rules are the reverse of the row rules: full B adds the
                ' UX-1 offset on both sides.
                If Form_Glowna.ButtonX_DwustronnyPelnyB.Checked = True Then

                    If aktualna_s = 1 Then

                        SettingsFileWriter.RowStartY(UX, aktualna_s - 1) = SettingsFileWriter.RowStartY(UX - 1, aktualna_s - 1) + SettingsFileWriter.RowStepY(UX - 1, aktualna_s - 1) + ImpositionHelper.CellOffsetsY(UX - 1, aktualna_s - 1)
                    End If
                    If aktualna_s = 2 Then

                        SettingsFileWriter.RowStartY(UX, aktualna_s - 1) = SettingsFileWriter.RowStartY(UX - 1, aktualna_s - 1) + SettingsFileWriter.RowStepY(UX - 1, aktualna_s - 1) + ImpositionHelper.CellOffsetsY(UX - 1, aktualna_s - 1)
                    End If
                End If

                If Form_Glowna.ButtonX_DwustronnyPelnyC.Checked = True Then

                    If aktualna_s = 1 Then

                        SettingsFileWriter.RowStartY(UX, aktualna_s - 1) = SettingsFileWriter.RowStartY(UX - 1, aktualna_s - 1) + SettingsFileWriter.RowStepY(UX - 1, aktualna_s - 1) + ImpositionHelper.CellOffsetsY(UX - 1, aktualna_s - 1)
                    End If
                    ' In full C mode, side 2 adds the offset at UX, the current column.
                    If aktualna_s = 2 Then

                        SettingsFileWriter.RowStartY(UX, aktualna_s - 1) = SettingsFileWriter.RowStartY(UX - 1, aktualna_s - 1) + SettingsFileWriter.RowStepY(UX - 1, aktualna_s - 1) + ImpositionHelper.CellOffsetsY(UX, aktualna_s - 1)
                    End If
                End If


                ' Non-full B for columns has no doubling. The first half adds the offset at UX-1,
                ' and every column past the middle adds its own offset at UX.
                If Form_Glowna.ButtonX_DwustronnyNiepelnyB.Checked = True Then

                    If UX <= ImpositionHelper.UsageColumns / 2.0# Then
                        SettingsFileWriter.RowStartY(UX, aktualna_s - 1) = SettingsFileWriter.RowStartY(UX - 1, aktualna_s - 1) + SettingsFileWriter.RowStepY(UX - 1, aktualna_s - 1) + ImpositionHelper.CellOffsetsY(UX - 1, aktualna_s - 1)
                    End If

                    If UX > ImpositionHelper.UsageColumns / 2.0# Then
                        SettingsFileWriter.RowStartY(UX, aktualna_s - 1) = SettingsFileWriter.RowStartY(UX - 1, aktualna_s - 1) + SettingsFileWriter.RowStepY(UX - 1, aktualna_s - 1) + ImpositionHelper.CellOffsetsY(UX, aktualna_s - 1)
                    End If
                End If


                If Form_Glowna.ButtonX_DwustronnyNiepelnyC.Checked = True Then

                    If UX <= ImpositionHelper.UsageColumns / 2.0# Then
                        SettingsFileWriter.RowStartY(UX, aktualna_s - 1) = SettingsFileWriter.RowStartY(UX - 1, aktualna_s - 1) + SettingsFileWriter.RowStepY(UX - 1, aktualna_s - 1) + ImpositionHelper.CellOffsetsY(UX - 1, aktualna_s - 1)
                    End If

                    ' In non-full C mode the first column past the middle adds its own offset (UX)
                    ' twice. With 4 columns, column 3 gets two times the offset at 3, which widens
                    ' the gap between the two halves.
                    If UX > ImpositionHelper.UsageColumns / 2.0# AndAlso UX <= ImpositionHelper.UsageColumns / 2.0# + 1 Then
                        SettingsFileWriter.RowStartY(UX, aktualna_s - 1) = SettingsFileWriter.RowStartY(UX - 1, aktualna_s - 1) + SettingsFileWriter.RowStepY(UX - 1, aktualna_s - 1) + ImpositionHelper.CellOffsetsY(UX, aktualna_s - 1) + ImpositionHelper.CellOffsetsY(UX, aktualna_s - 1)
                    End If

                    ' The columns after that add a single offset at UX.
                    If UX > ImpositionHelper.UsageColumns / 2.0# + 1 Then
                        SettingsFileWriter.RowStartY(UX, aktualna_s - 1) = SettingsFileWriter.RowStartY(UX - 1, aktualna_s - 1) + SettingsFileWriter.RowStepY(UX - 1, aktualna_s - 1) + ImpositionHelper.CellOffsetsY(UX, aktualna_s - 1)
                    End If

                End If

            End If

        Next

    End Sub

End Class
End Namespace
