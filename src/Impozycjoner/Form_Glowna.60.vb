' When the selected row of DGW_ListaPlikowI has a matching neighbour row, this code copies that
' neighbour's column 0 value into ImpositionHelper.CutPlacementB at the cell mirrored from (e, i).
' The neighbour must have the same column 6 value and a column 1 number exactly one apart. Each
' checked mode button picks the mirror axis and the side index: the C buttons mirror the column
' and the B buttons mirror the row. The Pelny variants write to the side opposite wybrana_strona,
' while the Niepelny variants always write to side 0. Form_Opcje.SB_Nadpisuj decides whether a
' cell that already holds a non-zero value may be replaced.
Imports Imposition

Namespace Impozycjoner
    Partial Public Class Form_Glowna
        Inherits DevComponents.DotNetBar.Office2007RibbonForm

        ''' <summary>
        ''' The mirror formula N - x + 1 maps positions 1..N onto N..1, so e is expected in
        ''' 1..UsageRows and i in 1..UsageColumns. The four mode blocks are separate Ifs, not
        ''' ElseIf, so if several buttons are checked, each one writes its own mirrored cell in
        ''' turn. The third index is always ImpositionHelper.ActiveSheetColumn.
        ''' </summary>
        Private Sub PrzelozStronyDwustronne(ByVal e As Integer, ByVal i As Integer)
            Dim v As Integer

            ' Column-mirror mode on side 0: the partner keeps row e and goes to column
            ' UsageColumns - i + 1. Every block reads CurrentRow.Index, so the grid must have a
            ' current row when this runs.
            If ButtonX_DwustronnyNiepelnyC.Checked Then
                v = Me.DGW_ListaPlikowI.CurrentRow.Index 'WYbieramy numer wiersza
                ' An odd column 1 number looks forward for its partner, for example 3 pairs with 4
                ' but never with 5 or 2.
                If CInt(DGW_ListaPlikowI.Item(1, v).Value) Mod 2 = 1 Then
                    ' AndAlso short-circuits, so the v + 1 lookups only run when a next row
                    ' exists. The partner must also share the column 6 value, which keeps pairs
                    ' from crossing between groups.
                    If v < (DGW_ListaPlikowI.RowCount - 1) AndAlso DGW_ListaPlikowI.Item(6, v + 1).Value = DGW_ListaPlikowI.Item(6, v).Value AndAlso CInt(DGW_ListaPlikowI.Item(1, v).Value) + 1 = CInt(DGW_ListaPlikowI.Item(1, v + 1).Value) Then
                        ' Both half branches compute the same target, because -(i - N) + 1 equals
                        ' N - i + 1; the split only makes exactly one of them run. The / operator
                        ' divides as floating point, so with UsageColumns = 4, i = 1 goes to
                        ' column 4 and i = 3 (3 > 2) goes to column 2. With 5 columns, the middle
                        ' i = 3 maps onto itself.
                        If i <= ImpositionHelper.UsageColumns / 2 Then
                            ' Without overwrite, the target is filled only while it still holds 0,
                            ' so an existing placement is kept. The next line covers overwrite
                            ' mode, and together the two lines write whenever overwrite is on or
                            ' the cell is empty.
                            If Not Form_Opcje.SB_Nadpisuj.Value = True AndAlso ImpositionHelper.CutPlacementB(e, ImpositionHelper.UsageColumns - i + 1, ImpositionHelper.ActiveSheetColumn, 0) = 0 Then ImpositionHelper.CutPlacementB(e, ImpositionHelper.UsageColumns - i + 1, ImpositionHelper.ActiveSheetColumn, 0) = DGW_ListaPlikowI.Item(0, v + 1).Value
                            If Form_Opcje.SB_Nadpisuj.Value = True Then ImpositionHelper.CutPlacementB(e, ImpositionHelper.UsageColumns - i + 1, ImpositionHelper.ActiveSheetColumn, 0) = DGW_ListaPlikowI.Item(0, v + 1).Value
                        End If
                        If i > ImpositionHelper.UsageColumns / 2 Then
                            If Not Form_Opcje.SB_Nadpisuj.Value = True AndAlso ImpositionHelper.CutPlacementB(e, -(i - ImpositionHelper.UsageColumns) + 1, ImpositionHelper.ActiveSheetColumn, 0) = 0 Then ImpositionHelper.CutPlacementB(e, -(i - ImpositionHelper.UsageColumns) + 1, ImpositionHelper.ActiveSheetColumn, 0) = DGW_ListaPlikowI.Item(0, v + 1).Value
                            If Form_Opcje.SB_Nadpisuj.Value = True Then ImpositionHelper.CutPlacementB(e, -(i - ImpositionHelper.UsageColumns) + 1, ImpositionHelper.ActiveSheetColumn, 0) = DGW_ListaPlikowI.Item(0, v + 1).Value
                        End If
                    End If
                End If
                ' An even number looks back for its partner, for example 4 pairs with 3. The v > 0
                ' test runs first, so row 0 never reads index -1.
                If CInt(DGW_ListaPlikowI.Item(1, v).Value) Mod 2 = 0 Then
                    ' The v - 1 lookups are again guarded by short-circuiting, and the previous
                    ' row must share column 6 and be numbered exactly one lower.
                    If v > 0 AndAlso DGW_ListaPlikowI.Item(6, v - 1).Value = DGW_ListaPlikowI.Item(6, v).Value AndAlso CInt(DGW_ListaPlikowI.Item(1, v - 1).Value) + 1 = CInt(DGW_ListaPlikowI.Item(1, v).Value) Then
                        If i <= ImpositionHelper.UsageColumns / 2 Then
                            If Not Form_Opcje.SB_Nadpisuj.Value = True AndAlso ImpositionHelper.CutPlacementB(e, ImpositionHelper.UsageColumns - i + 1, ImpositionHelper.ActiveSheetColumn, 0) = 0 Then ImpositionHelper.CutPlacementB(e, ImpositionHelper.UsageColumns - i + 1, ImpositionHelper.ActiveSheetColumn, 0) = DGW_ListaPlikowI.Item(0, v - 1).Value
                            If Form_Opcje.SB_Nadpisuj.Value = True Then ImpositionHelper.CutPlacementB(e, ImpositionHelper.UsageColumns - i + 1, ImpositionHelper.ActiveSheetColumn, 0) = DGW_ListaPlikowI.Item(0, v - 1).Value
                        End If
                        If i > ImpositionHelper.UsageColumns / 2 Then
                            If Not Form_Opcje.SB_Nadpisuj.Value = True AndAlso ImpositionHelper.CutPlacementB(e, -(i - ImpositionHelper.UsageColumns) + 1, ImpositionHelper.ActiveSheetColumn, 0) = 0 Then ImpositionHelper.CutPlacementB(e, -(i - ImpositionHelper.UsageColumns) + 1, ImpositionHelper.ActiveSheetColumn, 0) = DGW_ListaPlikowI.Item(0, v - 1).Value
                            If Form_Opcje.SB_Nadpisuj.Value = True Then ImpositionHelper.CutPlacementB(e, -(i - ImpositionHelper.UsageColumns) + 1, ImpositionHelper.ActiveSheetColumn, 0) = DGW_ListaPlikowI.Item(0, v - 1).Value
                        End If
                    End If
                End If
            End If

            ' Row-mirror variant of the block above: the partner keeps column i and goes to row
            ' UsageRows - e + 1, still on side 0.
            If ButtonX_DwustronnyNiepelnyB.Checked Then
                v = Me.DGW_ListaPlikowI.CurrentRow.Index 'WYbieramy numer wiersza
                If CInt(DGW_ListaPlikowI.Item(1, v).Value) Mod 2 = 1 Then
                    If v < (DGW_ListaPlikowI.RowCount - 1) AndAlso DGW_ListaPlikowI.Item(6, v + 1).Value = DGW_ListaPlikowI.Item(6, v).Value AndAlso CInt(DGW_ListaPlikowI.Item(1, v).Value) + 1 = CInt(DGW_ListaPlikowI.Item(1, v + 1).Value) Then
                        ' Same half split as in the column case, applied to e and UsageRows. With
                        ' UsageRows = 3, e = 1 goes to row 3, and e = 2 (2 > 1.5) maps to -(2 - 3)
                        ' + 1 = 2, so it stays on its own row.
                        If e <= ImpositionHelper.UsageRows / 2 Then
                            If Not Form_Opcje.SB_Nadpisuj.Value = True AndAlso ImpositionHelper.CutPlacementB(ImpositionHelper.UsageRows - e + 1, i, ImpositionHelper.ActiveSheetColumn, 0) = 0 Then ImpositionHelper.CutPlacementB(ImpositionHelper.UsageRows - e + 1, i, ImpositionHelper.ActiveSheetColumn, 0) = DGW_ListaPlikowI.Item(0, v + 1).Value
                            If Form_Opcje.SB_Nadpisuj.Value = True Then ImpositionHelper.CutPlacementB(ImpositionHelper.UsageRows - e + 1, i, ImpositionHelper.ActiveSheetColumn, 0) = DGW_ListaPlikowI.Item(0, v + 1).Value
                        End If
                        If e > ImpositionHelper.UsageRows / 2 Then
                            If Not Form_Opcje.SB_Nadpisuj.Value = True AndAlso ImpositionHelper.CutPlacementB(-(e - ImpositionHelper.UsageRows) + 1, i, ImpositionHelper.ActiveSheetColumn, 0) = 0 Then ImpositionHelper.CutPlacementB(-(e - ImpositionHelper.UsageRows) + 1, i, ImpositionHelper.ActiveSheetColumn, 0) = DGW_ListaPlikowI.Item(0, v + 1).Value
                            If Form_Opcje.SB_Nadpisuj.Value = True Then ImpositionHelper.CutPlacementB(-(e - ImpositionHelper.UsageRows) + 1, i, ImpositionHelper.ActiveSheetColumn, 0) = DGW_ListaPlikowI.Item(0, v + 1).Value
                        End If
                    End If
                End If
                ' Even-number partner lookup for the row mirror, using the same previous-row
                ' checks as the column-mirror block.
                If CInt(DGW_ListaPlikowI.Item(1, v).Value) Mod 2 = 0 Then
                    If v > 0 AndAlso DGW_ListaPlikowI.Item(6, v - 1).Value = DGW_ListaPlikowI.Item(6, v).Value AndAlso CInt(DGW_ListaPlikowI.Item(1, v - 1).Value) + 1 = CInt(DGW_ListaPlikowI.Item(1, v).Value) Then
                        If e <= ImpositionHelper.UsageRows / 2 Then
                            If Not Form_Opcje.SB_Nadpisuj.Value = True AndAlso ImpositionHelper.CutPlacementB(ImpositionHelper.UsageRows - e + 1, i, ImpositionHelper.ActiveSheetColumn, 0) = 0 Then ImpositionHelper.CutPlacementB(ImpositionHelper.UsageRows - e + 1, i, ImpositionHelper.ActiveSheetColumn, 0) = DGW_ListaPlikowI.Item(0, v - 1).Value
                            If Form_Opcje.SB_Nadpisuj.Value = True Then ImpositionHelper.CutPlacementB(ImpositionHelper.UsageRows - e + 1, i, ImpositionHelper.ActiveSheetColumn, 0) = DGW_ListaPlikowI.Item(0, v - 1).Value
                        End If
                        If e > ImpositionHelper.UsageRows / 2 Then
                            If Not Form_Opcje.SB_Nadpisuj.Value = True AndAlso ImpositionHelper.CutPlacementB(-(e - ImpositionHelper.UsageRows) + 1, i, ImpositionHelper.ActiveSheetColumn, 0) = 0 Then ImpositionHelper.CutPlacementB(-(e - ImpositionHelper.UsageRows) + 1, i, ImpositionHelper.ActiveSheetColumn, 0) = DGW_ListaPlikowI.Item(0, v - 1).Value
                            If Form_Opcje.SB_Nadpisuj.Value = True Then ImpositionHelper.CutPlacementB(-(e - ImpositionHelper.UsageRows) + 1, i, ImpositionHelper.ActiveSheetColumn, 0) = DGW_ListaPlikowI.Item(0, v - 1).Value
                        End If
                    End If
                End If
            End If


            ' Full two-sided row mirror: the side written is the opposite of wybrana_strona, so a
            ' selection on side 0 fills side 1 and vice versa. Any wybrana_strona other than 0 or
            ' 1 writes nothing here.
            If ButtonX_DwustronnyPelnyB.Checked Then 'wariant dla produktów dwustronnych pełnych
                v = Me.DGW_ListaPlikowI.CurrentRow.Index 'WYbieramy numer wiersza
                If CInt(DGW_ListaPlikowI.Item(1, v).Value) Mod 2 = 1 Then
                    If v < (DGW_ListaPlikowI.RowCount - 1) AndAlso DGW_ListaPlikowI.Item(6, v + 1).Value = DGW_ListaPlikowI.Item(6, v).Value AndAlso CInt(DGW_ListaPlikowI.Item(1, v).Value) + 1 = CInt(DGW_ListaPlikowI.Item(1, v + 1).Value) Then
                        ' Side 0 is selected, so the partner goes to side 1 at row UsageRows - e +
                        ' 1, with column i unchanged, for example e = 1 of 3 rows lands on row 3.
                        If wybrana_strona = 0 Then
                            If Not Form_Opcje.SB_Nadpisuj.Value = True AndAlso ImpositionHelper.CutPlacementB(ImpositionHelper.UsageRows - e + 1, i, ImpositionHelper.ActiveSheetColumn, 1) = 0 Then ImpositionHelper.CutPlacementB(ImpositionHelper.UsageRows - e + 1, i, ImpositionHelper.ActiveSheetColumn, 1) = DGW_ListaPlikowI.Item(0, v + 1).Value
                            If Form_Opcje.SB_Nadpisuj.Value = True Then ImpositionHelper.CutPlacementB(ImpositionHelper.UsageRows - e + 1, i, ImpositionHelper.ActiveSheetColumn, 1) = DGW_ListaPlikowI.Item(0, v + 1).Value
                        End If
                        ' Side 1 is selected: -(e - UsageRows) + 1 gives the same mirrored row as
                        ' on side 0, but the write targets side 0 and uses the same
                        ' empty-or-overwrite rule.
                        If wybrana_strona = 1 Then
                            If Not Form_Opcje.SB_Nadpisuj.Value = True AndAlso ImpositionHelper.CutPlacementB(-(e - ImpositionHelper.UsageRows) + 1, i, ImpositionHelper.ActiveSheetColumn, 0) = 0 Then ImpositionHelper.CutPlacementB(-(e - ImpositionHelper.UsageRows) + 1, i, ImpositionHelper.ActiveSheetColumn, 0) = DGW_ListaPlikowI.Item(0, v + 1).Value
                            If Form_Opcje.SB_Nadpisuj.Value = True Then ImpositionHelper.CutPlacementB(-(e - ImpositionHelper.UsageRows) + 1, i, ImpositionHelper.ActiveSheetColumn, 0) = DGW_ListaPlikowI.Item(0, v + 1).Value
                        End If
                    End If
                End If
                ' Even-number case of the full row mirror, which takes the previous row as partner
                ' under the same group and numbering checks.
                If CInt(DGW_ListaPlikowI.Item(1, v).Value) Mod 2 = 0 Then
                    If v > 0 AndAlso DGW_ListaPlikowI.Item(6, v - 1).Value = DGW_ListaPlikowI.Item(6, v).Value AndAlso CInt(DGW_ListaPlikowI.Item(1, v - 1).Value) + 1 = CInt(DGW_ListaPlikowI.Item(1, v).Value) Then
                        If wybrana_strona = 0 Then
                            If Not Form_Opcje.SB_Nadpisuj.Value = True AndAlso ImpositionHelper.CutPlacementB(ImpositionHelper.UsageRows - e + 1, i, ImpositionHelper.ActiveSheetColumn, 1) = 0 Then ImpositionHelper.CutPlacementB(ImpositionHelper.UsageRows - e + 1, i, ImpositionHelper.ActiveSheetColumn, 1) = DGW_ListaPlikowI.Item(0, v - 1).Value
                            If Form_Opcje.SB_Nadpisuj.Value = True Then ImpositionHelper.CutPlacementB(ImpositionHelper.UsageRows - e + 1, i, ImpositionHelper.ActiveSheetColumn, 1) = DGW_ListaPlikowI.Item(0, v - 1).Value
                        End If
                        If wybrana_strona = 1 Then
                            If Not Form_Opcje.SB_Nadpisuj.Value = True AndAlso ImpositionHelper.CutPlacementB(-(e - ImpositionHelper.UsageRows) + 1, i, ImpositionHelper.ActiveSheetColumn, 0) = 0 Then ImpositionHelper.CutPlacementB(-(e - ImpositionHelper.UsageRows) + 1, i, ImpositionHelper.ActiveSheetColumn, 0) = DGW_ListaPlikowI.Item(0, v - 1).Value
                            If Form_Opcje.SB_Nadpisuj.Value = True Then ImpositionHelper.CutPlacementB(-(e - ImpositionHelper.UsageRows) + 1, i, ImpositionHelper.ActiveSheetColumn, 0) = DGW_ListaPlikowI.Item(0, v - 1).Value
                        End If
                    End If
                End If
            End If

            ' Full two-sided column mirror: the same side swap is driven by wybrana_strona, but
            ' here row e is kept and the column becomes UsageColumns - i + 1.
            If ButtonX_DwustronnyPelnyC.Checked Then
                v = Me.DGW_ListaPlikowI.CurrentRow.Index 'WYbieramy numer wiersza
                If CInt(DGW_ListaPlikowI.Item(1, v).Value) Mod 2 = 1 Then
                    If v < (DGW_ListaPlikowI.RowCount - 1) AndAlso DGW_ListaPlikowI.Item(6, v + 1).Value = DGW_ListaPlikowI.Item(6, v).Value AndAlso CInt(DGW_ListaPlikowI.Item(1, v).Value) + 1 = CInt(DGW_ListaPlikowI.Item(1, v + 1).Value) Then
                        ' Side 0 is selected, so the mirrored column is written on side 1, for
                        ' example i = 2 of 4 columns lands on column 3.
                        If wybrana_strona = 0 Then
                            If Not Form_Opcje.SB_Nadpisuj.Value = True AndAlso ImpositionHelper.CutPlacementB(e, ImpositionHelper.UsageColumns - i + 1, ImpositionHelper.ActiveSheetColumn, 1) = 0 Then ImpositionHelper.CutPlacementB(e, ImpositionHelper.UsageColumns - i + 1, ImpositionHelper.ActiveSheetColumn, 1) = DGW_ListaPlikowI.Item(0, v + 1).Value
                            If Form_Opcje.SB_Nadpisuj.Value = True Then ImpositionHelper.CutPlacementB(e, ImpositionHelper.UsageColumns - i + 1, ImpositionHelper.ActiveSheetColumn, 1) = DGW_ListaPlikowI.Item(0, v + 1).Value
                        End If
                        ' Side 1 is selected, so the same mirrored column is written on side 0,
                        ' and a non-zero cell survives unless overwrite is on.
                        If wybrana_strona = 1 Then
                            If Not Form_Opcje.SB_Nadpisuj.Value = True AndAlso ImpositionHelper.CutPlacementB(e, ImpositionHelper.UsageColumns - i + 1, ImpositionHelper.ActiveSheetColumn, 0) = 0 Then ImpositionHelper.CutPlacementB(e, ImpositionHelper.UsageColumns - i + 1, ImpositionHelper.ActiveSheetColumn, 0) = DGW_ListaPlikowI.Item(0, v + 1).Value
                            If Form_Opcje.SB_Nadpisuj.Value = True Then ImpositionHelper.CutPlacementB(e, ImpositionHelper.UsageColumns - i + 1, ImpositionHelper.ActiveSheetColumn, 0) = DGW_ListaPlikowI.Item(0, v + 1).Value
                        End If
                    End If
                End If
                ' Even-number case of the full column mirror, with the partner taken from row v -
                ' 1 after the same checks.
                If CInt(DGW_ListaPlikowI.Item(1, v).Value) Mod 2 = 0 Then
                    If v > 0 AndAlso DGW_ListaPlikowI.Item(6, v - 1).Value = DGW_ListaPlikowI.Item(6, v).Value AndAlso CInt(DGW_ListaPlikowI.Item(1, v - 1).Value) + 1 = CInt(DGW_ListaPlikowI.Item(1, v).Value) Then
                        If wybrana_strona = 0 Then
                            If Not Form_Opcje.SB_Nadpisuj.Value = True AndAlso ImpositionHelper.CutPlacementB(e, ImpositionHelper.UsageColumns - i + 1, ImpositionHelper.ActiveSheetColumn, 1) = 0 Then ImpositionHelper.CutPlacementB(e, ImpositionHelper.UsageColumns - i + 1, ImpositionHelper.ActiveSheetColumn, 1) = DGW_ListaPlikowI.Item(0, v - 1).Value
                            If Form_Opcje.SB_Nadpisuj.Value = True Then ImpositionHelper.CutPlacementB(e, ImpositionHelper.UsageColumns - i + 1, ImpositionHelper.ActiveSheetColumn, 1) = DGW_ListaPlikowI.Item(0, v - 1).Value
                        End If
                        If wybrana_strona = 1 Then
                            If Not Form_Opcje.SB_Nadpisuj.Value = True AndAlso ImpositionHelper.CutPlacementB(e, ImpositionHelper.UsageColumns - i + 1, ImpositionHelper.ActiveSheetColumn, 0) = 0 Then ImpositionHelper.CutPlacementB(e, ImpositionHelper.UsageColumns - i + 1, ImpositionHelper.ActiveSheetColumn, 0) = DGW_ListaPlikowI.Item(0, v - 1).Value
                            If Form_Opcje.SB_Nadpisuj.Value = True Then ImpositionHelper.CutPlacementB(e, ImpositionHelper.UsageColumns - i + 1, ImpositionHelper.ActiveSheetColumn, 0) = DGW_ListaPlikowI.Item(0, v - 1).Value
                        End If
                    End If
                End If
            End If

        End Sub

    End Class
End Namespace
