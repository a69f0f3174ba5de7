' Deletes one sheet by shrinking the sheet grid by one column and rebuilding eight per-sheet
' arrays on ImpositionHelper without the deleted sheet's slice. The click handler takes the sheet
' number from the grid's current cell and calls UsunArkusz only while more than one column
' remains. It then repoints the current cell and ImpositionHelper.ActiveSheetColumn before calling
' the summary, renumbering and drawing routines in that order. UsunArkusz acts only when
' SingleCutMode is off and OutputIsPdf is on; otherwise the grid and the arrays stay as they were.
' _sheetChanged is cleared during the rebuild and set again only at the end of the handler.
Imports Imposition

Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' Komplet_usuwany is the 1-based sheet column to drop. Each of the eight arrays is indexed
    ''' (row, column, sheet, plane), and its sheet dimension uses the grid's ColumnCount as upper
    ''' bound. The grid column and the arrays are therefore shrunk together.
    ''' </summary>
    Public Sub UsunArkusz(ByVal Komplet_usuwany As Integer)

        ' In any other mode nothing is changed here, yet the handler still renumbers and redraws
        ' the unchanged sheets.
        If Not ImpositionHelper.SingleCutMode AndAlso ImpositionHelper.OutputIsPdf Then
            ' Stays False for the whole rebuild; OnDeleteSheetClick sets it back to True only
            ' after redrawing.
            _sheetChanged = False


            Dim Impozycja_1_komplet(ImpositionHelper.CutPlacementB.GetLength(0), ImpositionHelper.CutPlacementB.GetLength(1), DGW_Arkusze.ColumnCount, 1) As Integer
            ' Array assignment copies the reference, so the array allocated just above is
            ' discarded and this local points at the old data. That data survives because the
            ' helper field is later given a new array instead of being written into.
            Impozycja_1_komplet = ImpositionHelper.CutPlacementB


            Dim ps_komp_w_arkuszu_boki_1_komplet(ImpositionHelper.CutPlacementA.GetLength(0), ImpositionHelper.CutPlacementA.GetLength(1), DGW_Arkusze.ColumnCount, 1) As Integer
            ps_komp_w_arkuszu_boki_1_komplet = ImpositionHelper.CutPlacementA

            Dim sx_1_komplet(ImpositionHelper.CutLabels.GetLength(0), ImpositionHelper.CutLabels.GetLength(1), DGW_Arkusze.ColumnCount, 1) As String
            sx_1_komplet = ImpositionHelper.CutLabels

            Dim sy_1_komplet(ImpositionHelper.CutLabelsB.GetLength(0), ImpositionHelper.CutLabelsB.GetLength(1), DGW_Arkusze.ColumnCount, 1) As String
            sy_1_komplet = ImpositionHelper.CutLabelsB

            Dim kat_ps_1_komplet(ImpositionHelper.CutPlacementE.GetLength(0), ImpositionHelper.CutPlacementE.GetLength(1), DGW_Arkusze.ColumnCount, 1) As Integer
            kat_ps_1_komplet = ImpositionHelper.CutPlacementE


            Dim submission_Ps_1_komplet(ImpositionHelper.CutPlacementF.GetLength(0), ImpositionHelper.CutPlacementF.GetLength(1), DGW_Arkusze.ColumnCount, 1) As Integer
            submission_Ps_1_komplet = ImpositionHelper.CutPlacementF

            Dim pocztek_Ps_mm_1_komplet(ImpositionHelper.CutPlacementG.GetLength(0), ImpositionHelper.CutPlacementG.GetLength(1), DGW_Arkusze.ColumnCount, 1) As Integer
            pocztek_Ps_mm_1_komplet = ImpositionHelper.CutPlacementG

            Dim dane_DTP_stron_1_komplet(ImpositionHelper.CutPlacementH.GetLength(0), ImpositionHelper.CutPlacementH.GetLength(1), DGW_Arkusze.ColumnCount, 1) As Integer
            dane_DTP_stron_1_komplet = ImpositionHelper.CutPlacementH

            ' Only the last grid column is removed, whichever sheet was deleted; the sheets after
            ' it move left through the index shift below. From here on ColumnCount is the new,
            ' smaller count.
            DGW_Arkusze.Columns.RemoveAt(DGW_Arkusze.ColumnCount - 1)

            ' The new arrays start zeroed (Nothing for the two string arrays) and are sized for
            ' the reduced count. The locals now hold the only copy of the old data.
            ImpositionHelper.CutPlacementB = New Integer(ImpositionHelper.UsageRows, ImpositionHelper.UsageColumns, DGW_Arkusze.ColumnCount, 1) {}

            ImpositionHelper.CutPlacementA = New Integer(ImpositionHelper.UsageRows, ImpositionHelper.UsageColumns, DGW_Arkusze.ColumnCount, 1) {}

            ImpositionHelper.CutLabels = New String(ImpositionHelper.UsageRows, ImpositionHelper.UsageColumns, DGW_Arkusze.ColumnCount, 1) {}

            ImpositionHelper.CutLabelsB = New String(ImpositionHelper.UsageRows, ImpositionHelper.UsageColumns, DGW_Arkusze.ColumnCount, 1) {}

            ImpositionHelper.CutPlacementE = New Integer(ImpositionHelper.UsageRows, ImpositionHelper.UsageColumns, DGW_Arkusze.ColumnCount, 1) {}

            ImpositionHelper.CutPlacementF = New Integer(ImpositionHelper.UsageRows, ImpositionHelper.UsageColumns, DGW_Arkusze.ColumnCount, 1) {}

            ImpositionHelper.CutPlacementG = New Integer(ImpositionHelper.UsageRows, ImpositionHelper.UsageColumns, DGW_Arkusze.ColumnCount, 1) {}

            ImpositionHelper.CutPlacementH = New Integer(ImpositionHelper.UsageRows, ImpositionHelper.UsageColumns, DGW_Arkusze.ColumnCount, 1) {}


            Dim Kolumna_tab_sz_arkszu As Integer = DGW_Arkusze.ColumnCount
            ' The shared ActiveSheetColumn field serves as the loop counter, so after a completed
            ' loop it holds one past the last column. The handler reassigns it from the current
            ' cell afterwards.
            For ImpositionHelper.ActiveSheetColumn = 1 To Kolumna_tab_sz_arkszu

                ' Maps each new sheet index to its old one: below the deleted sheet the index is
                ' unchanged, and from it onward the source is one column further right. With four
                ' sheets and sheet 2 deleted, new sheets 1, 2 and 3 take old sheets 1, 3 and 4.
                Dim przesuniecie_kol_tab_sz As Integer = 0
                If ImpositionHelper.ActiveSheetColumn < Komplet_usuwany Then
                    przesuniecie_kol_tab_sz = ImpositionHelper.ActiveSheetColumn
                End If

                If ImpositionHelper.ActiveSheetColumn >= Komplet_usuwany Then
                    przesuniecie_kol_tab_sz = ImpositionHelper.ActiveSheetColumn + 1
                End If

                ' Only indices from 1 upward are copied, so row 0 and column 0 of each new array
                ' keep their default values. PageIndexA and PageIndexB are shared fields too and
                ' are left past their ranges after the loops.
                For ImpositionHelper.PageIndexB = 1 To ImpositionHelper.UsageColumns

                    For ImpositionHelper.PageIndexA = 1 To ImpositionHelper.UsageRows

                        ' Plane 0 of all eight arrays is copied first, then plane 1 below, both
                        ' from the same mapped old sheet.
                        ImpositionHelper.CutPlacementB(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 0) = Impozycja_1_komplet(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, przesuniecie_kol_tab_sz, 0)

                        ImpositionHelper.CutPlacementA(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 0) = ps_komp_w_arkuszu_boki_1_komplet(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, przesuniecie_kol_tab_sz, 0)

                        ImpositionHelper.CutLabels(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 0) = sx_1_komplet(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, przesuniecie_kol_tab_sz, 0)

                        ImpositionHelper.CutLabelsB(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 0) = sy_1_komplet(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, przesuniecie_kol_tab_sz, 0)

                        ImpositionHelper.CutPlacementE(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 0) = kat_ps_1_komplet(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, przesuniecie_kol_tab_sz, 0)

                        ImpositionHelper.CutPlacementF(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 0) = submission_Ps_1_komplet(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, przesuniecie_kol_tab_sz, 0)

                        ImpositionHelper.CutPlacementG(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 0) = pocztek_Ps_mm_1_komplet(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, przesuniecie_kol_tab_sz, 0)

                        ImpositionHelper.CutPlacementH(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 0) = dane_DTP_stron_1_komplet(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, przesuniecie_kol_tab_sz, 0)


                        ImpositionHelper.CutPlacementB(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 1) = Impozycja_1_komplet(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, przesuniecie_kol_tab_sz, 1)

                        ImpositionHelper.CutPlacementA(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 1) = ps_komp_w_arkuszu_boki_1_komplet(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, przesuniecie_kol_tab_sz, 1)

                        ImpositionHelper.CutLabels(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 1) = sx_1_komplet(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, przesuniecie_kol_tab_sz, 1)

                        ImpositionHelper.CutLabelsB(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 1) = sy_1_komplet(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, przesuniecie_kol_tab_sz, 1)

                        ImpositionHelper.CutPlacementE(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 1) = kat_ps_1_komplet(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, przesuniecie_kol_tab_sz, 1)

                        ImpositionHelper.CutPlacementF(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 1) = submission_Ps_1_komplet(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, przesuniecie_kol_tab_sz, 1)

                        ImpositionHelper.CutPlacementG(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 1) = pocztek_Ps_mm_1_komplet(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, przesuniecie_kol_tab_sz, 1)

                        ImpositionHelper.CutPlacementH(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 1) = dane_DTP_stron_1_komplet(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, przesuniecie_kol_tab_sz, 1)


                    Next

                Next

            Next

        End If

    End Sub

    Private Sub OnDeleteSheetClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX_UsunArkusz.Click

        ' The current cell's value is taken as the sheet number to delete; Val returns 0 for text
        ' that does not start with a number.
        Dim Skasowany_arkusz As Integer = CInt(Val(DGW_Arkusze.CurrentCell.Value))

        ' A single remaining sheet is kept; the button can still be enabled after a refused open.
        If DGW_Arkusze.ColumnCount > 1 Then UsunArkusz(Skasowany_arkusz)


        ' True only when the deleted sheet was the last one. Its column no longer exists, so the
        ' new last column in row 0 is made the current cell.
        If Skasowany_arkusz > DGW_Arkusze.ColumnCount Then
            DGW_Arkusze.CurrentCell = DGW_Arkusze.Item(DGW_Arkusze.ColumnCount - 1, 0)
        End If

        ' This also replaces the value UsunArkusz's loop left in the shared counter, which points
        ' one past the last column.
        ImpositionHelper.ActiveSheetColumn = CInt(Val(DGW_Arkusze.CurrentCell.Value))

        ' These three are called in this order once the grid, the arrays and ActiveSheetColumn
        ' have been updated.
        Podsumuj_skladke_I_KreatorFalse()

        Przenumeruj()

        rysuj_ctp()

        ' Set last, so the flag is True only after the rebuild, renumbering and redraw have all
        ' run. It is set even when no sheet was removed.
        _sheetChanged = True

    End Sub

End Class
End Namespace
