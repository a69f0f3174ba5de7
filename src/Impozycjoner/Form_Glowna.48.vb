' Inserts a new, empty sheet column into the DGW_Arkusze grid right after the sheet whose number
' is in the current cell, and keeps the eight per-sheet placement and label arrays in
' ImpositionHelper in step with the grid. The handler holds on to the old arrays through working
' variables, reallocates every shared array one sheet larger, then copies each old sheet into its
' new slot, moving the sheets after the insertion point one place to the right. The loop counters
' are the shared ImpositionHelper fields ActiveSheetColumn, PageIndexA and PageIndexB, so their
' values change as a side effect of the click. Once the arrays hold the new layout it recalculates
' the inserted sheet, runs the summary and renumbering routines and selects the new column.
Imports System.Threading.Thread
Imports System.Drawing.Printing
Imports O2S.Components.PDF4NET
Imports System.Runtime.InteropServices.Marshal
Imports System.Security.Cryptography
Imports Imposition
Imports SettingsExport
Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' Only acts when SingleCutMode is False and OutputIsPdf is True; in any other state the click
    ''' leaves the grid and the arrays untouched.
    ''' </summary>
    Private Sub InsertSheetColumn(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX_DodajArkusz.Click
        If ImpositionHelper.SingleCutMode = False Then
            If ImpositionHelper.OutputIsPdf = True Then
                ' Caps the grid at 1000 sheet columns: at the cap a message is shown and the
                ' handler returns before any array or column is changed.
                If DGW_Arkusze.ColumnCount = 1000 Then
                    SettingsFileWriter.ShowMessageDialog(Messages.txtMaksymalna_liczba_arkuszy, Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "?"c)
                    Exit Sub
                End If
                'tablice robocze
                Dim mTablica_Robocza_B(ImpositionHelper.CutPlacementB.GetLength(0), ImpositionHelper.CutPlacementB.GetLength(1), DGW_Arkusze.ColumnCount, 1) As Integer
                ' In VB, assigning an array copies the reference, so the array just made by Dim is
                ' replaced and mTablica_Robocza_B refers to the current shared array. The ReDim
                ' statements below give the shared fields brand-new arrays, so these working
                ' variables are the only way the old sheet data stays readable during the copy.
                mTablica_Robocza_B = ImpositionHelper.CutPlacementB
                Dim mTablica_Robocza_A(ImpositionHelper.CutPlacementA.GetLength(0), ImpositionHelper.CutPlacementA.GetLength(1), DGW_Arkusze.ColumnCount, 1) As Integer
                mTablica_Robocza_A = ImpositionHelper.CutPlacementA
                Dim mTablica_Robocza_Labels(ImpositionHelper.CutLabels.GetLength(0), ImpositionHelper.CutLabels.GetLength(1), DGW_Arkusze.ColumnCount, 1) As String
                ' The two label arrays are String arrays, so slots that are not copied are left as
                ' Nothing after the ReDim, while the Integer placement arrays are left as 0.
                mTablica_Robocza_Labels = ImpositionHelper.CutLabels
                Dim mTablica_Robocza_LabelsB(ImpositionHelper.CutLabelsB.GetLength(0), ImpositionHelper.CutLabelsB.GetLength(1), DGW_Arkusze.ColumnCount, 1) As String
                mTablica_Robocza_LabelsB = ImpositionHelper.CutLabelsB
                Dim mTablica_Robocza_E(ImpositionHelper.CutPlacementE.GetLength(0), ImpositionHelper.CutPlacementE.GetLength(1), DGW_Arkusze.ColumnCount, 1) As Integer
                mTablica_Robocza_E = ImpositionHelper.CutPlacementE
                Dim mTablica_Robocza_F(ImpositionHelper.CutPlacementF.GetLength(0), ImpositionHelper.CutPlacementF.GetLength(1), DGW_Arkusze.ColumnCount, 1) As Integer
                mTablica_Robocza_F = ImpositionHelper.CutPlacementF
                Dim mTablica_Robocza_G(ImpositionHelper.CutPlacementG.GetLength(0), ImpositionHelper.CutPlacementG.GetLength(1), DGW_Arkusze.ColumnCount, 1) As Integer
                mTablica_Robocza_G = ImpositionHelper.CutPlacementG
                Dim mTablica_Robocza_H(ImpositionHelper.CutPlacementH.GetLength(0), ImpositionHelper.CutPlacementH.GetLength(1), DGW_Arkusze.ColumnCount, 1) As Integer
                mTablica_Robocza_H = ImpositionHelper.CutPlacementH

                ' Position the new sheet will take: one after the sheet number in the current
                ' cell. Val reads the leading number of the cell text and gives 0 when there is
                ' none, so a non-numeric cell puts the new sheet at position 1. Example: the
                ' current cell shows 3, so mLiczba_Arkuszy = 4.
                Dim mLiczba_Arkuszy As Integer = CInt(Val(DGW_Arkusze.CurrentCell.Value) + 1)

                ' The column is always appended at the right end of the grid, and its name and
                ' header are the new column count (5 columns give "6"). The empty sheet ends up at
                ' mLiczba_Arkuszy only because the array copy below shifts the data.
                DGW_Arkusze.Columns.Add(CStr(DGW_Arkusze.ColumnCount + 1), CStr(DGW_Arkusze.ColumnCount + 1))
                ' ColumnCount - 1 is the 0-based index of the column just added, because
                ' ColumnCount already includes it.
                DGW_Arkusze.Columns.Item(DGW_Arkusze.ColumnCount - 1).FillWeight = 10

                ' ReDim without Preserve allocates fresh arrays filled with defaults; every
                ' earlier value survives only in the working variables. The bounds are upper
                ' bounds, so the third dimension now has room for sheets 1..ColumnCount and the
                ' last dimension has slots 0 and 1. Index 0 of the first three dimensions is never
                ' visited by the loops below.
                ReDim ImpositionHelper.CutPlacementB(ImpositionHelper.UsageRows, ImpositionHelper.UsageColumns, DGW_Arkusze.ColumnCount, 1)
                ReDim ImpositionHelper.CutPlacementA(ImpositionHelper.UsageRows, ImpositionHelper.UsageColumns, DGW_Arkusze.ColumnCount, 1)
                ReDim ImpositionHelper.CutLabels(ImpositionHelper.UsageRows, ImpositionHelper.UsageColumns, DGW_Arkusze.ColumnCount, 1)
                ReDim ImpositionHelper.CutLabelsB(ImpositionHelper.UsageRows, ImpositionHelper.UsageColumns, DGW_Arkusze.ColumnCount, 1)
                ReDim ImpositionHelper.CutPlacementE(ImpositionHelper.UsageRows, ImpositionHelper.UsageColumns, DGW_Arkusze.ColumnCount, 1)
                ReDim ImpositionHelper.CutPlacementF(ImpositionHelper.UsageRows, ImpositionHelper.UsageColumns, DGW_Arkusze.ColumnCount, 1)
                ReDim ImpositionHelper.CutPlacementG(ImpositionHelper.UsageRows, ImpositionHelper.UsageColumns, DGW_Arkusze.ColumnCount, 1)
                ReDim ImpositionHelper.CutPlacementH(ImpositionHelper.UsageRows, ImpositionHelper.UsageColumns, DGW_Arkusze.ColumnCount, 1)

                ' Walks every sheet position of the enlarged layout, using the shared
                ' ActiveSheetColumn field as the counter; after the loop it holds ColumnCount + 1.
                For ImpositionHelper.ActiveSheetColumn = 1 To DGW_Arkusze.ColumnCount Step 1
                    Dim stary_arkusz As Integer = 0

                    ' Sheets before the insertion point keep their number, so old sheet k is
                    ' copied to new sheet k.
                    If ImpositionHelper.ActiveSheetColumn < mLiczba_Arkuszy Then
                        stary_arkusz = ImpositionHelper.ActiveSheetColumn
                        ' Copies rows 1..UsageRows and columns 1..UsageColumns, both slots 0 and
                        ' 1, for all eight arrays. UsageRows and UsageColumns must match the old
                        ' arrays' bounds, or reading the working arrays would go out of range.
                        For ImpositionHelper.PageIndexB = 1 To ImpositionHelper.UsageColumns Step 1
                            For ImpositionHelper.PageIndexA = 1 To ImpositionHelper.UsageRows Step 1
                                ImpositionHelper.CutPlacementB(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 0) = mTablica_Robocza_B(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, stary_arkusz, 0)
                                ImpositionHelper.CutPlacementA(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 0) = mTablica_Robocza_A(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, stary_arkusz, 0)
                                ImpositionHelper.CutLabels(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 0) = mTablica_Robocza_Labels(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, stary_arkusz, 0)
                                ImpositionHelper.CutLabelsB(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 0) = mTablica_Robocza_LabelsB(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, stary_arkusz, 0)
                                ImpositionHelper.CutPlacementE(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 0) = mTablica_Robocza_E(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, stary_arkusz, 0)
                                ImpositionHelper.CutPlacementF(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 0) = mTablica_Robocza_F(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, stary_arkusz, 0)
                                ImpositionHelper.CutPlacementG(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 0) = mTablica_Robocza_G(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, stary_arkusz, 0)
                                ImpositionHelper.CutPlacementH(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 0) = mTablica_Robocza_H(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, stary_arkusz, 0)
                                ImpositionHelper.CutPlacementB(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 1) = mTablica_Robocza_B(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, stary_arkusz, 1)
                                ImpositionHelper.CutPlacementA(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 1) = mTablica_Robocza_A(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, stary_arkusz, 1)
                                ImpositionHelper.CutLabels(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 1) = mTablica_Robocza_Labels(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, stary_arkusz, 1)
                                ImpositionHelper.CutLabelsB(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 1) = mTablica_Robocza_LabelsB(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, stary_arkusz, 1)
                                ImpositionHelper.CutPlacementE(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 1) = mTablica_Robocza_E(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, stary_arkusz, 1)
                                ImpositionHelper.CutPlacementF(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 1) = mTablica_Robocza_F(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, stary_arkusz, 1)
                                ImpositionHelper.CutPlacementG(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 1) = mTablica_Robocza_G(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, stary_arkusz, 1)
                                ImpositionHelper.CutPlacementH(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 1) = mTablica_Robocza_H(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, stary_arkusz, 1)
                            Next
                        Next

                    End If

                    ' Sheets after the insertion point move one place right, so new sheet k takes
                    ' old sheet k - 1. Example with 5 sheets and mLiczba_Arkuszy = 4: new sheets
                    ' 1-3 come from old 1-3, sheet 4 stays empty, and new 5 and 6 come from old 4
                    ' and 5.
                    If ImpositionHelper.ActiveSheetColumn > mLiczba_Arkuszy Then
                        stary_arkusz = ImpositionHelper.ActiveSheetColumn - 1
                        For ImpositionHelper.PageIndexB = 1 To ImpositionHelper.UsageColumns Step 1
                            For ImpositionHelper.PageIndexA = 1 To ImpositionHelper.UsageRows Step 1
                                ImpositionHelper.CutPlacementB(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 0) = mTablica_Robocza_B(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, stary_arkusz, 0)
                                ImpositionHelper.CutPlacementA(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 0) = mTablica_Robocza_A(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, stary_arkusz, 0)
                                ImpositionHelper.CutLabels(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 0) = mTablica_Robocza_Labels(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, stary_arkusz, 0)
                                ImpositionHelper.CutLabelsB(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 0) = mTablica_Robocza_LabelsB(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, stary_arkusz, 0)
                                ImpositionHelper.CutPlacementE(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 0) = mTablica_Robocza_E(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, stary_arkusz, 0)
                                ImpositionHelper.CutPlacementF(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 0) = mTablica_Robocza_F(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, stary_arkusz, 0)
                                ImpositionHelper.CutPlacementG(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 0) = mTablica_Robocza_G(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, stary_arkusz, 0)
                                ImpositionHelper.CutPlacementH(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 0) = mTablica_Robocza_H(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, stary_arkusz, 0)
                                ImpositionHelper.CutPlacementB(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 1) = mTablica_Robocza_B(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, stary_arkusz, 1)
                                ImpositionHelper.CutPlacementA(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 1) = mTablica_Robocza_A(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, stary_arkusz, 1)
                                ImpositionHelper.CutLabels(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 1) = mTablica_Robocza_Labels(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, stary_arkusz, 1)
                                ImpositionHelper.CutLabelsB(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 1) = mTablica_Robocza_LabelsB(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, stary_arkusz, 1)
                                ImpositionHelper.CutPlacementE(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 1) = mTablica_Robocza_E(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, stary_arkusz, 1)
                                ImpositionHelper.CutPlacementF(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 1) = mTablica_Robocza_F(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, stary_arkusz, 1)
                                ImpositionHelper.CutPlacementG(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 1) = mTablica_Robocza_G(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, stary_arkusz, 1)
                                ImpositionHelper.CutPlacementH(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 1) = mTablica_Robocza_H(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, stary_arkusz, 1)
                            Next
                        Next
                    End If

                    ' The inserted sheet is never copied and keeps the defaults from the ReDim.
                    ' The two calculations run when the loop reaches it, so the sheets before it
                    ' are already filled in the new arrays but the sheets after it are still empty
                    ' at that moment.
                    If ImpositionHelper.ActiveSheetColumn = mLiczba_Arkuszy Then
                        Oblicz_Obroty_Na_Komplecie(ImpositionHelper.ActiveSheetColumn)
                        Oblicz_wyrownania_na_komplecie(ImpositionHelper.ActiveSheetColumn)
                    End If
                Next

                ' Sets the active sheet back to the inserted one, because the For loop left the
                ' field at ColumnCount + 1, which is past the last sheet.
                ImpositionHelper.ActiveSheetColumn = mLiczba_Arkuszy

                For ImpositionHelper.PageIndexA = 1 To ImpositionHelper.UsageRows Step 1
                    For ImpositionHelper.PageIndexB = 1 To ImpositionHelper.UsageColumns Step 1

                    Next
                Next
                ' Runs only after all eight shared arrays hold the complete new layout, with the
                ' active sheet set to the inserted one.
                Podsumuj_skladke_I_KreatorFalse()
                Przenumeruj()
                ' The DataGridView indexer takes (column, row), so this selects row 0 of the new
                ' sheet. The column index is mLiczba_Arkuszy - 1 because grid columns are 0-based
                ' while sheet numbers start at 1.
                DGW_Arkusze.CurrentCell = DGW_Arkusze(mLiczba_Arkuszy - 1, 0)
                ' When the new sheet is the last column, the grid scrolls so that this column
                ' becomes the first one shown and is in view.
                If mLiczba_Arkuszy = DGW_Arkusze.ColumnCount Then DGW_Arkusze.FirstDisplayedScrollingColumnIndex = mLiczba_Arkuszy - 1

            End If
        End If
    End Sub
End Class
End Namespace
