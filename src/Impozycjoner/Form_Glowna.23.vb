' Clears one cell in one of seven label grids, chosen by szereg, at a column, row and page index.
' Each grid is a three-dimensional label array in GridLabelModule with a parallel count array of
' the same shape. The cell shows a white "X", loses its background image and has its count reset
' to zero. The module's flags then decide which mirror partners are tested: the mirrored column on
' the same page, the mirrored column on the other page, or the mirrored row on the same page. Only
' when a partner's count is also zero do both cells get a white background, so a pair turns white
' only when both halves are empty.
Option Strict Off
Imports LabelGridLayout
Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm
    ''' <summary>
    ''' szereg picks the grid from 1 to 7, and any other value changes nothing. kolumna and wiersz
    ''' index the first two dimensions and kpage the third, which the cross-page tests treat as
    ''' pages 0 and 1. Every index must lie inside the chosen arrays, or the array access throws.
    ''' </summary>
    Public Sub Czyszczenie_uzytka_kreator(ByVal szereg As Integer, ByVal kolumna As Integer, ByVal wiersz As Integer, ByVal kpage As Integer)
        ' Grid 1 has only the cross-page test. It has no same-page column test and no row test.
        If szereg = 1 Then
            GridLabelModule.RootLabels(kolumna, wiersz, kpage).Text = "X"
            GridLabelModule.RootLabels(kolumna, wiersz, kpage).BackgroundStyle.BackgroundImage = Nothing
            GridLabelModule.RootLabels(kolumna, wiersz, kpage).ForeColor = Color.White
            ' The count is zeroed before any partner test, so a test that lands on this same cell
            ' already reads zero. For example, the middle column of an odd width mirrors onto
            ' itself.
            GridLabelModule.Group7Counts(kolumna, wiersz, kpage) = 0
            ' With HasBottomBorder the cleared cell turns white at once, whatever its partners
            ' hold.
            If GridLabelModule.HasBottomBorder Then
                GridLabelModule.RootLabels(kolumna, wiersz, kpage).BackgroundStyle.BackColor = Color.White
            End If
            ' Or evaluates both flags, and either one enables the test. The mirrored column is
            ' GetLength(0)-1-kolumna, read from GridOneActive: with 4 columns, column 0 pairs with
            ' 3 and column 1 with 2. Math.Abs(1-kpage) swaps pages 0 and 1, so cell (1, r, 0)
            ' pairs with (2, r, 1).
            If GridLabelModule.ShowSideBorders Or GridLabelModule.ExtraLayerEnabledB Then
                ' If the partner still has a nonzero count, neither background is touched here and
                ' both keep their current colour.
                If GridLabelModule.Group7Counts(Math.Abs(GridLabelModule.GridOneActive.GetLength(0) - 1 - kolumna), wiersz, Math.Abs(1 - kpage)) = 0 Then
                    GridLabelModule.RootLabels(kolumna, wiersz, kpage).BackgroundStyle.BackColor = Color.White
                    GridLabelModule.RootLabels(Math.Abs(GridLabelModule.GridOneActive.GetLength(0) - 1 - kolumna), wiersz, Math.Abs(1 - kpage)).BackgroundStyle.BackColor = Color.White
                End If
            End If
        End If
        ' Grid 2 runs the cross-page test first and then a same-page column test. Both take the
        ' width from CellPendingFlags, and there is no row test.
        If szereg = 2 Then
            GridLabelModule.Level1Labels(kolumna, wiersz, kpage).Text = "X"
            GridLabelModule.Level1Labels(kolumna, wiersz, kpage).BackgroundStyle.BackgroundImage = Nothing
            GridLabelModule.Level1Labels(kolumna, wiersz, kpage).ForeColor = Color.White
            GridLabelModule.Group6Counts(kolumna, wiersz, kpage) = 0
            If GridLabelModule.HasBottomBorder Then
                GridLabelModule.Level1Labels(kolumna, wiersz, kpage).BackgroundStyle.BackColor = Color.White
            End If
            If GridLabelModule.ShowSideBorders Or GridLabelModule.ExtraLayerEnabledB Then
                ' The partner index mirrors kolumna inside dimension 0 of CellPendingFlags, while
                ' the count is read from Group6Counts.
                If GridLabelModule.Group6Counts(Math.Abs(GridLabelModule.CellPendingFlags.GetLength(0) - 1 - kolumna), wiersz, Math.Abs(1 - kpage)) = 0 Then
                    GridLabelModule.Level1Labels(kolumna, wiersz, kpage).BackgroundStyle.BackColor = Color.White
                    GridLabelModule.Level1Labels(Math.Abs(GridLabelModule.CellPendingFlags.GetLength(0) - 1 - kolumna), wiersz, Math.Abs(1 - kpage)).BackgroundStyle.BackColor = Color.White
                End If
            End If
            ' IsEnabledByDefault pairs the cell with its mirrored column on the same page, with
            ' kpage unchanged. AndAlso skips the array read when the flag is off.
            If GridLabelModule.IsEnabledByDefault AndAlso GridLabelModule.Group6Counts(Math.Abs(GridLabelModule.CellPendingFlags.GetLength(0) - 1 - kolumna), wiersz, kpage) = 0 Then
                GridLabelModule.Level1Labels(kolumna, wiersz, kpage).BackgroundStyle.BackColor = Color.White
                GridLabelModule.Level1Labels(Math.Abs(GridLabelModule.CellPendingFlags.GetLength(0) - 1 - kolumna), wiersz, kpage).BackgroundStyle.BackColor = Color.White
            End If
        End If
        ' Grids 3 to 7 run all three tests in turn: same-page column, cross-page column, then
        ' same-page row. Each test can only set white, so their order does not change the result.
        If szereg = 3 Then
            GridLabelModule.FifthOwner(kolumna, wiersz, kpage).Text = "X"
            GridLabelModule.FifthOwner(kolumna, wiersz, kpage).BackgroundStyle.BackgroundImage = Nothing
            GridLabelModule.FifthOwner(kolumna, wiersz, kpage).ForeColor = Color.White
            GridLabelModule.FifthLevel(kolumna, wiersz, kpage) = 0
            If GridLabelModule.HasBottomBorder Then
                GridLabelModule.FifthOwner(kolumna, wiersz, kpage).BackgroundStyle.BackColor = Color.White
            End If
            ' The width for the mirrored column comes from dimension 0 of FifthAlive, while the
            ' count is read from FifthLevel.
            If GridLabelModule.IsEnabledByDefault AndAlso GridLabelModule.FifthLevel(Math.Abs(GridLabelModule.FifthAlive.GetLength(0) - 1 - kolumna), wiersz, kpage) = 0 Then
                GridLabelModule.FifthOwner(kolumna, wiersz, kpage).BackgroundStyle.BackColor = Color.White
                GridLabelModule.FifthOwner(Math.Abs(GridLabelModule.FifthAlive.GetLength(0) - 1 - kolumna), wiersz, kpage).BackgroundStyle.BackColor = Color.White
            End If
            If GridLabelModule.ShowSideBorders Or GridLabelModule.ExtraLayerEnabledB Then
                ' The cross-page partner flips both the column and the page, as for the grids
                ' above.
                If GridLabelModule.FifthLevel(Math.Abs(GridLabelModule.FifthAlive.GetLength(0) - 1 - kolumna), wiersz, Math.Abs(1 - kpage)) = 0 Then
                    GridLabelModule.FifthOwner(kolumna, wiersz, kpage).BackgroundStyle.BackColor = Color.White
                    GridLabelModule.FifthOwner(Math.Abs(GridLabelModule.FifthAlive.GetLength(0) - 1 - kolumna), wiersz, Math.Abs(1 - kpage)).BackgroundStyle.BackColor = Color.White
                End If
            End If
            ' ShowRowBorders adds a vertical mirror that keeps the column and page fixed.
            If GridLabelModule.ShowRowBorders Then
                ' The mirrored row is GetLength(1)-1-wiersz on FifthAlive. With 6 rows, row 0
                ' pairs with 5 and row 2 with 3.
                If GridLabelModule.FifthLevel(kolumna, Math.Abs(GridLabelModule.FifthAlive.GetLength(1) - 1 - wiersz), kpage) = 0 Then
                    GridLabelModule.FifthOwner(kolumna, wiersz, kpage).BackgroundStyle.BackColor = Color.White
                    GridLabelModule.FifthOwner(kolumna, Math.Abs(GridLabelModule.FifthAlive.GetLength(1) - 1 - wiersz), kpage).BackgroundStyle.BackColor = Color.White
                End If
            End If
        End If
        ' Grid 4 takes both its mirror extents from CellOccupied2 and its counts from FourthLevel.
        If szereg = 4 Then
            GridLabelModule.FourthOwner(kolumna, wiersz, kpage).Text = "X"
            GridLabelModule.FourthOwner(kolumna, wiersz, kpage).BackgroundStyle.BackgroundImage = Nothing
            GridLabelModule.FourthOwner(kolumna, wiersz, kpage).ForeColor = Color.White
            GridLabelModule.FourthLevel(kolumna, wiersz, kpage) = 0
            If GridLabelModule.HasBottomBorder Then
                GridLabelModule.FourthOwner(kolumna, wiersz, kpage).BackgroundStyle.BackColor = Color.White
            End If
            ' This is the same-page column test. With 5 columns, column 1 pairs with 3 and column
            ' 2 with itself, which was just zeroed, so that cell turns white on its own.
            If GridLabelModule.IsEnabledByDefault AndAlso GridLabelModule.FourthLevel(Math.Abs(GridLabelModule.CellOccupied2.GetLength(0) - 1 - kolumna), wiersz, kpage) = 0 Then
                GridLabelModule.FourthOwner(kolumna, wiersz, kpage).BackgroundStyle.BackColor = Color.White
                GridLabelModule.FourthOwner(Math.Abs(GridLabelModule.CellOccupied2.GetLength(0) - 1 - kolumna), wiersz, kpage).BackgroundStyle.BackColor = Color.White
            End If
            If GridLabelModule.ShowSideBorders Or GridLabelModule.ExtraLayerEnabledB Then
                If GridLabelModule.FourthLevel(Math.Abs(GridLabelModule.CellOccupied2.GetLength(0) - 1 - kolumna), wiersz, Math.Abs(1 - kpage)) = 0 Then
                    GridLabelModule.FourthOwner(kolumna, wiersz, kpage).BackgroundStyle.BackColor = Color.White
                    GridLabelModule.FourthOwner(Math.Abs(GridLabelModule.CellOccupied2.GetLength(0) - 1 - kolumna), wiersz, Math.Abs(1 - kpage)).BackgroundStyle.BackColor = Color.White
                End If
            End If
            ' This is the row mirror for grid 4, sized by dimension 1 of CellOccupied2.
            If GridLabelModule.ShowRowBorders Then
                If GridLabelModule.FourthLevel(kolumna, Math.Abs(GridLabelModule.CellOccupied2.GetLength(1) - 1 - wiersz), kpage) = 0 Then
                    GridLabelModule.FourthOwner(kolumna, wiersz, kpage).BackgroundStyle.BackColor = Color.White
                    GridLabelModule.FourthOwner(kolumna, Math.Abs(GridLabelModule.CellOccupied2.GetLength(1) - 1 - wiersz), kpage).BackgroundStyle.BackColor = Color.White
                End If
            End If
        End If
        ' Grid 5 counts in Group3Counts but takes its mirror extents from GridFiveActive.
        If szereg = 5 Then
            GridLabelModule.Level4Labels(kolumna, wiersz, kpage).Text = "X"
            GridLabelModule.Level4Labels(kolumna, wiersz, kpage).BackgroundStyle.BackgroundImage = Nothing
            GridLabelModule.Level4Labels(kolumna, wiersz, kpage).ForeColor = Color.White
            GridLabelModule.Group3Counts(kolumna, wiersz, kpage) = 0
            If GridLabelModule.HasBottomBorder Then
                GridLabelModule.Level4Labels(kolumna, wiersz, kpage).BackgroundStyle.BackColor = Color.White
            End If
            If GridLabelModule.IsEnabledByDefault AndAlso GridLabelModule.Group3Counts(Math.Abs(GridLabelModule.GridFiveActive.GetLength(0) - 1 - kolumna), wiersz, kpage) = 0 Then
                GridLabelModule.Level4Labels(kolumna, wiersz, kpage).BackgroundStyle.BackColor = Color.White
                GridLabelModule.Level4Labels(Math.Abs(GridLabelModule.GridFiveActive.GetLength(0) - 1 - kolumna), wiersz, kpage).BackgroundStyle.BackColor = Color.White
            End If
            If GridLabelModule.ShowSideBorders Or GridLabelModule.ExtraLayerEnabledB Then
                If GridLabelModule.Group3Counts(Math.Abs(GridLabelModule.GridFiveActive.GetLength(0) - 1 - kolumna), wiersz, Math.Abs(1 - kpage)) = 0 Then
                    GridLabelModule.Level4Labels(kolumna, wiersz, kpage).BackgroundStyle.BackColor = Color.White
                    GridLabelModule.Level4Labels(Math.Abs(GridLabelModule.GridFiveActive.GetLength(0) - 1 - kolumna), wiersz, Math.Abs(1 - kpage)).BackgroundStyle.BackColor = Color.White
                End If
            End If
            ' This is the row mirror for grid 5, sized by dimension 1 of GridFiveActive.
            If GridLabelModule.ShowRowBorders Then
                If GridLabelModule.Group3Counts(kolumna, Math.Abs(GridLabelModule.GridFiveActive.GetLength(1) - 1 - wiersz), kpage) = 0 Then
                    GridLabelModule.Level4Labels(kolumna, wiersz, kpage).BackgroundStyle.BackColor = Color.White
                    GridLabelModule.Level4Labels(kolumna, Math.Abs(GridLabelModule.GridFiveActive.GetLength(1) - 1 - wiersz), kpage).BackgroundStyle.BackColor = Color.White
                End If
            End If
        End If
        ' Grid 6 uses a fixed extent instead of GetLength. Math.Abs(3 - x) pairs 0 with 3 and 1
        ' with 2 for both columns and rows, treating the grid as 4 by 4.
        If szereg = 6 Then
            GridLabelModule.CellLabels(kolumna, wiersz, kpage).Text = "X"
            GridLabelModule.CellLabels(kolumna, wiersz, kpage).BackgroundStyle.BackgroundImage = Nothing
            GridLabelModule.CellLabels(kolumna, wiersz, kpage).ForeColor = Color.White
            GridLabelModule.FirstLevel(kolumna, wiersz, kpage) = 0
            If GridLabelModule.HasBottomBorder Then
                GridLabelModule.CellLabels(kolumna, wiersz, kpage).BackgroundStyle.BackColor = Color.White
            End If
            ' On the same page, column 0 of a row is tested against column 3 of that row.
            If GridLabelModule.IsEnabledByDefault AndAlso GridLabelModule.FirstLevel(Math.Abs(3 - kolumna), wiersz, kpage) = 0 Then
                GridLabelModule.CellLabels(kolumna, wiersz, kpage).BackgroundStyle.BackColor = Color.White
                GridLabelModule.CellLabels(Math.Abs(3 - kolumna), wiersz, kpage).BackgroundStyle.BackColor = Color.White
            End If
            If GridLabelModule.ShowSideBorders Or GridLabelModule.ExtraLayerEnabledB Then
                If GridLabelModule.FirstLevel(Math.Abs(3 - kolumna), wiersz, Math.Abs(1 - kpage)) = 0 Then
                    GridLabelModule.CellLabels(kolumna, wiersz, kpage).BackgroundStyle.BackColor = Color.White
                    GridLabelModule.CellLabels(Math.Abs(3 - kolumna), wiersz, Math.Abs(1 - kpage)).BackgroundStyle.BackColor = Color.White
                End If
            End If
            If GridLabelModule.ShowRowBorders Then
                ' The row partner is 3 - wiersz in the same column, so row 1 pairs with row 2.
                If GridLabelModule.FirstLevel(kolumna, Math.Abs(3 - wiersz), kpage) = 0 Then
                    GridLabelModule.CellLabels(kolumna, wiersz, kpage).BackgroundStyle.BackColor = Color.White
                    GridLabelModule.CellLabels(kolumna, Math.Abs(3 - wiersz), kpage).BackgroundStyle.BackColor = Color.White
                End If
            End If
        End If
        ' Grid 7 fixes 6 columns and 2 rows. 5 - kolumna pairs 0 with 5, 1 with 4 and 2 with 3.
        If szereg = 7 Then
            GridLabelModule.Labels(kolumna, wiersz, kpage).Text = "X"
            GridLabelModule.Labels(kolumna, wiersz, kpage).BackgroundStyle.BackgroundImage = Nothing
            GridLabelModule.Labels(kolumna, wiersz, kpage).ForeColor = Color.White
            GridLabelModule.Group2Counts(kolumna, wiersz, kpage) = 0
            If GridLabelModule.HasBottomBorder Then
                GridLabelModule.Labels(kolumna, wiersz, kpage).BackgroundStyle.BackColor = Color.White
            End If
            ' For example, clearing column 4 tests column 1 on the same page, and both turn white
            ' if column 1's count is zero.
            If GridLabelModule.IsEnabledByDefault AndAlso GridLabelModule.Group2Counts(Math.Abs(5 - kolumna), wiersz, kpage) = 0 Then
                GridLabelModule.Labels(kolumna, wiersz, kpage).BackgroundStyle.BackColor = Color.White
                GridLabelModule.Labels(Math.Abs(5 - kolumna), wiersz, kpage).BackgroundStyle.BackColor = Color.White
            End If
            If GridLabelModule.ShowSideBorders Or GridLabelModule.ExtraLayerEnabledB Then
                If GridLabelModule.Group2Counts(Math.Abs(5 - kolumna), wiersz, Math.Abs(1 - kpage)) = 0 Then
                    GridLabelModule.Labels(kolumna, wiersz, kpage).BackgroundStyle.BackColor = Color.White
                    GridLabelModule.Labels(Math.Abs(5 - kolumna), wiersz, Math.Abs(1 - kpage)).BackgroundStyle.BackColor = Color.White
                End If
            End If
            If GridLabelModule.ShowRowBorders Then
                ' With two rows, 1 - wiersz makes each row's partner the other row in the same
                ' column on the same page.
                If GridLabelModule.Group2Counts(kolumna, Math.Abs(1 - wiersz), kpage) = 0 Then
                    GridLabelModule.Labels(kolumna, wiersz, kpage).BackgroundStyle.BackColor = Color.White
                    GridLabelModule.Labels(kolumna, Math.Abs(1 - wiersz), kpage).BackgroundStyle.BackColor = Color.White
                End If
            End If
        End If
    End Sub
End Class
End Namespace
