' Makes a sheet's layout match across index 0 and index 1 of the ImpositionHelper cell arrays, and
' runs the rotation calculation for every sheet column. Wyrownaj_rozmiary clears all cell offsets,
' then mirrors or copies widths, heights and their flags according to which of the four ButtonX
' toggles are checked. Oblicz_Obroty moves the shared ImpositionHelper.ActiveSheetColumn through
' each column of DGW_Arkusze. It then calls Oblicz_wyrownania and puts the active column back.
Imports DevComponents.DotNetBar
Imports DevComponents.Editors
Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar.Controls
Imports System.Drawing.Drawing2D

Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region "Drukowanie"
#Region "Wyrownaj_rozmiary"
    ''' <summary>
    ''' Wyrownuje polozenie po ustawiniu dwustronnego do komlpetu o potrzebna wielokrotnosc
    ''' </summary>
    Sub Wyrownaj_rozmiary()
        Dim a As Integer = 1
        Dim b As Integer = 1
        ' Offsets are cleared from index 1 upward in both slots, 0 and 1, before any mirroring, so
        ' no shift from an earlier layout carries over into the copied cells.
        For a = 1 To Imposition.ImpositionHelper.UsageRows
            Imposition.ImpositionHelper.CellOffsetsX(a, 0) = 0
            Imposition.ImpositionHelper.CellOffsetsX(a, 1) = 0
        Next
        For b = 1 To Imposition.ImpositionHelper.UsageColumns
            Imposition.ImpositionHelper.CellOffsetsY(b, 0) = 0
            Imposition.ImpositionHelper.CellOffsetsY(b, 1) = 0
        Next

        ' Copies the first half of the rows onto the second half in reverse, within slot 0. For
        ' example, with UsageRows = 4, row 1 goes to row 4 and row 2 goes to row 3. The bound
        ' UsageRows / 2 is a floating division converted to Integer.
        If ButtonX_DwustronnyNiepelnyB.Checked = True Then
            For a = 1 To (Imposition.ImpositionHelper.UsageRows / 2)
                Imposition.ImpositionHelper.CellWidths(Imposition.ImpositionHelper.UsageRows - a + 1, 0) = Imposition.ImpositionHelper.CellWidths(a, 0)
                Imposition.ImpositionHelper.CellSelectedFlags(Imposition.ImpositionHelper.UsageRows - a + 1, 0) = Imposition.ImpositionHelper.CellSelectedFlags(a, 0)
            Next
        End If
        ' Fills slot 1 with the rows of slot 0 in reverse order. With UsageRows = 3, rows 1, 2 and
        ' 3 land in rows 3, 2 and 1.
        If ButtonX_DwustronnyPelnyB.Checked = True Then
            For a = 1 To Imposition.ImpositionHelper.UsageRows
                Imposition.ImpositionHelper.CellWidths(Imposition.ImpositionHelper.UsageRows - a + 1, 1) = Imposition.ImpositionHelper.CellWidths(a, 0)
                Imposition.ImpositionHelper.CellSelectedFlags(Imposition.ImpositionHelper.UsageRows - a + 1, 1) = Imposition.ImpositionHelper.CellSelectedFlags(a, 0)
            Next
            ' Columns are copied to slot 1 in the same order; only the rows are reversed.
            For b = 1 To Imposition.ImpositionHelper.UsageColumns
                Imposition.ImpositionHelper.CellHeights(b, 1) = Imposition.ImpositionHelper.CellHeights(b, 0)
                Imposition.ImpositionHelper.CellEnabledFlags(b, 1) = Imposition.ImpositionHelper.CellEnabledFlags(b, 0)
            Next
        End If

        ' Does for columns what the NiepelnyB case does for rows, mirroring the first half onto
        ' the second half within slot 0.
        If ButtonX_DwustronnyNiepelnyC.Checked = True Then
            For b = 1 To (Imposition.ImpositionHelper.UsageColumns / 2)
                Imposition.ImpositionHelper.CellHeights(Imposition.ImpositionHelper.UsageColumns - b + 1, 0) = Imposition.ImpositionHelper.CellHeights(b, 0)
                Imposition.ImpositionHelper.CellEnabledFlags(Imposition.ImpositionHelper.UsageColumns - b + 1, 0) = Imposition.ImpositionHelper.CellEnabledFlags(b, 0)
            Next
        End If

        ' Slot 1 gets the columns in reverse, because -b + (UsageColumns + 1) maps column 1 to the
        ' last column. The rows are copied in the same order.
        If ButtonX_DwustronnyPelnyC.Checked = True Then
            For b = 1 To Imposition.ImpositionHelper.UsageColumns
                Imposition.ImpositionHelper.CellHeights(-b + (Imposition.ImpositionHelper.UsageColumns + 1), 1) = Imposition.ImpositionHelper.CellHeights(b, 0)
                Imposition.ImpositionHelper.CellEnabledFlags(-b + (Imposition.ImpositionHelper.UsageColumns + 1), 1) = Imposition.ImpositionHelper.CellEnabledFlags(b, 0)
            Next
            For a = 1 To Imposition.ImpositionHelper.UsageRows
                Imposition.ImpositionHelper.CellWidths(a, 1) = Imposition.ImpositionHelper.CellWidths(a, 0)
                Imposition.ImpositionHelper.CellSelectedFlags(a, 1) = Imposition.ImpositionHelper.CellSelectedFlags(a, 0)
            Next
        End If
    End Sub
#End Region

#Region "Oblicz_Obroty"
    ''' <summary>
    ''' Oblicza obroty arkuszy w tym obroty wyrownania
    ''' </summary>
    Sub Oblicz_Obroty()
        ' Saved so the loop below can use the shared ActiveSheetColumn as its counter and restore
        ' it at the end.
        Dim aktualna As Integer = Imposition.ImpositionHelper.ActiveSheetColumn
        Dim ilosc_arkuszy As Integer = DGW_Arkusze.ColumnCount
        Imposition.ImpositionHelper.ActiveSheetColumn = 1
        While Imposition.ImpositionHelper.ActiveSheetColumn <= ilosc_arkuszy
            ' Called once for each column from 1 to ilosc_arkuszy.
            Oblicz_Obroty_Na_Komplecie(Imposition.ImpositionHelper.ActiveSheetColumn)
            Imposition.ImpositionHelper.ActiveSheetColumn = Imposition.ImpositionHelper.ActiveSheetColumn + 1
        End While
        ' Runs only after every column has been processed.
        Oblicz_wyrownania()
        Imposition.ImpositionHelper.ActiveSheetColumn = aktualna
    End Sub
#End Region
#End Region

End Class
End Namespace
