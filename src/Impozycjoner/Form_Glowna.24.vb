' Resets a dragged rectangular block of cells on the selected page. For each cell, CutPlacementB
' is set to 0, and CutPlacementF and CutPlacementE are copied back from CutPlacementH and
' CutPlacementG for the active sheet column. Cells flagged by kolor_n_xy get the same reset on
' every sheet column of DGW_Arkusze, by stepping the shared ActiveSheetColumn and then restoring
' it. Summary, renumbering and drawing follow in that order on every click, even when no selection
' is valid.
Imports System.Data.OleDb

Imports System.Drawing.Drawing2D
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.SuperGrid
Imports DevComponents.Editors
Imports System.Runtime.InteropServices.Marshal


Imports System.Threading.Thread
Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Private Sub ClearSelectionValues(sender As System.Object, e As System.EventArgs) Handles Item_Wyczysc_uzytek.Click
        ' All four corner indices must be at least 1. If any is 0, the loops are skipped but the
        ' three calls at the end still run. Because this uses And rather than AndAlso, all four
        ' comparisons are always evaluated.
        If wybrana_kolumna >= 1 And wybrany_wiersz >= 1 And wybrana_kolumna_DOWN >= 1 And wybrany_wiersz_DOWN >= 1 Then
            Dim i As Integer = 0
            Dim j As Integer = 0
            Dim kolumna_od As Integer = 0
            Dim kolumna_do As Integer = 0
            Dim wiersz_od As Integer = 0
            Dim wiersz_do As Integer = 0
            ' Orders the corners so the loops run from low to high whatever way the block was
            ' dragged. A drag from column 5 to column 2 gives kolumna_od = 2 and kolumna_do = 5.
            If (wybrana_kolumna >= wybrana_kolumna_DOWN) Then
                kolumna_do = wybrana_kolumna
                kolumna_od = wybrana_kolumna_DOWN
            Else
                kolumna_od = wybrana_kolumna
                kolumna_do = wybrana_kolumna_DOWN
            End If

            If (wybrany_wiersz >= wybrany_wiersz_DOWN) Then
                wiersz_do = wybrany_wiersz
                wiersz_od = wybrany_wiersz_DOWN
            Else
                wiersz_od = wybrany_wiersz
                wiersz_do = wybrany_wiersz_DOWN
            End If
            For i = kolumna_od To kolumna_do
                For j = wiersz_od To wiersz_do
                    ' Only the active sheet column and page wybrana_strona are changed here; other
                    ' pages keep their values.
                    Imposition.ImpositionHelper.CutPlacementB(i, j, Imposition.ImpositionHelper.ActiveSheetColumn, wybrana_strona) = 0
                    Imposition.ImpositionHelper.CutPlacementF(i, j, Imposition.ImpositionHelper.ActiveSheetColumn, wybrana_strona) = Imposition.ImpositionHelper.CutPlacementH(i, j, Imposition.ImpositionHelper.ActiveSheetColumn, wybrana_strona)
                    Imposition.ImpositionHelper.CutPlacementE(i, j, Imposition.ImpositionHelper.ActiveSheetColumn, wybrana_strona) = Imposition.ImpositionHelper.CutPlacementG(i, j, Imposition.ImpositionHelper.ActiveSheetColumn, wybrana_strona)
                    If Imposition.ImpositionHelper.kolor_n_xy(i, j, wybrana_strona) Then

                        Dim zapamietana_strona As Integer = Imposition.ImpositionHelper.ActiveSheetColumn
                        ' The loop variable is the shared ImpositionHelper.ActiveSheetColumn
                        ' itself, so the index expressions inside use each sheet in turn. With 3
                        ' columns, the cell is reset for sheets 1, 2 and 3, which includes the
                        ' active sheet a second time.
                        For Imposition.ImpositionHelper.ActiveSheetColumn = 1 To DGW_Arkusze.ColumnCount

                            Imposition.ImpositionHelper.CutPlacementB(i, j, Imposition.ImpositionHelper.ActiveSheetColumn, wybrana_strona) = 0
                            Imposition.ImpositionHelper.CutPlacementF(i, j, Imposition.ImpositionHelper.ActiveSheetColumn, wybrana_strona) = Imposition.ImpositionHelper.CutPlacementH(i, j, Imposition.ImpositionHelper.ActiveSheetColumn, wybrana_strona)
                            Imposition.ImpositionHelper.CutPlacementE(i, j, Imposition.ImpositionHelper.ActiveSheetColumn, wybrana_strona) = Imposition.ImpositionHelper.CutPlacementG(i, j, Imposition.ImpositionHelper.ActiveSheetColumn, wybrana_strona)
                        Next
                        ' When the loop ends, ActiveSheetColumn holds ColumnCount + 1, so the
                        ' saved value must be put back before the next cell or any later code
                        ' reads it.
                        Imposition.ImpositionHelper.ActiveSheetColumn = zapamietana_strona

                    End If
                Next
            Next
        End If
        Podsumuj_skladke_I()
        Przenumeruj()
        rysuj_ctp()
    End Sub
End Class
End Namespace
