' Turns the per-cell rotation angles of a sheet grid into spacing sequences along its four edges.
' LoadAngles copies one row of the rotation DataGridView into AngleGrid. When settings are loaded,
' it also copies the matching CellBuffer row into AlternatePairTable, then rewrites the codes 91,
' 27 and 18 as 90, 270 and 180. ComputeOffsets then reads only the outer cells of AngleGrid (first
' and last column, first and last row) and the parity of ColumnValues. From them it fills StepsB,
' StepsC, StepsA and StepsD in ImpositionHelper with pairs taken from four numeric inputs on the
' main form. Both rely on AngleGrid, RowCount, ColumnCount and SignatureSize being set up
' beforehand, and ComputeOffsets matches only 0, 90, 180 and 270, so it depends on the grid having
' passed through the normalisation in LoadAngles.
Imports Imposition
Imports SettingsExport
Namespace PrintLayout
Partial Module SheetLayout

    ''' <summary>
    ''' Fills AngleGrid from row gridRow of the rotation grid. When settings are loaded, it also fills
    ''' AlternatePairTable from CellBuffer(·, gridRow). Only sizes 16, 12, 8, 4 and 2 are handled; any
    ''' other SignatureSize leaves AngleGrid as it was, but the normalisation below still runs.
    ''' </summary>
    Public Sub LoadAngles(ByVal gridRow As Integer)
        ' ReDim without Preserve clears any values from an earlier call and uses AngleGrid's
        ' lengths as upper bounds, so the 1-based indices used below always fit; the table is only
        ' touched further down when this same flag is set.
        If SettingsFileWriter.IsLoaded Then
            ReDim AlternatePairTable(AngleGrid.GetLength(0), AngleGrid.GetLength(1))
        End If
        ' Cells are filled column by column: the lookup keys step by 16 and map in order to rows 1
        ' to 4 of column 1, then rows 1 to 4 of column 2, while the parallel CellBuffer indices
        ' run from 5 to 12.
        If SignatureSize = 16 Then
            AngleGrid(1, 1) = CInt(Form_Glowna.DataGridView_Obroty_M(Resources2.StringTable.LookupText(15130), gridRow).Value)
            AngleGrid(2, 1) = CInt(Form_Glowna.DataGridView_Obroty_M(Resources2.StringTable.LookupText(15146), gridRow).Value)
            AngleGrid(3, 1) = CInt(Form_Glowna.DataGridView_Obroty_M(Resources2.StringTable.LookupText(15162), gridRow).Value)
            AngleGrid(4, 1) = CInt(Form_Glowna.DataGridView_Obroty_M(Resources2.StringTable.LookupText(15178), gridRow).Value)
            AngleGrid(1, 2) = CInt(Form_Glowna.DataGridView_Obroty_M(Resources2.StringTable.LookupText(15194), gridRow).Value)
            AngleGrid(2, 2) = CInt(Form_Glowna.DataGridView_Obroty_M(Resources2.StringTable.LookupText(15210), gridRow).Value)
            AngleGrid(3, 2) = CInt(Form_Glowna.DataGridView_Obroty_M(Resources2.StringTable.LookupText(15226), gridRow).Value)
            AngleGrid(4, 2) = CInt(Form_Glowna.DataGridView_Obroty_M(Resources2.StringTable.LookupText(15242), gridRow).Value)
            If SettingsFileWriter.IsLoaded Then
                AlternatePairTable(1, 1) = CellBuffer(5, gridRow)
                AlternatePairTable(2, 1) = CellBuffer(6, gridRow)
                AlternatePairTable(3, 1) = CellBuffer(7, gridRow)
                AlternatePairTable(4, 1) = CellBuffer(8, gridRow)
                AlternatePairTable(1, 2) = CellBuffer(9, gridRow)
                AlternatePairTable(2, 2) = CellBuffer(10, gridRow)
                AlternatePairTable(3, 2) = CellBuffer(11, gridRow)
                AlternatePairTable(4, 2) = CellBuffer(12, gridRow)
            End If
        End If
        ' The same first six lookup keys are reused here but land in different cells than for size
        ' 16: key 15178 fills (1, 2) instead of (4, 1), because each column holds only three rows.
        If SignatureSize = 12 Then
            AngleGrid(1, 1) = CInt(Form_Glowna.DataGridView_Obroty_M(Resources2.StringTable.LookupText(15130), gridRow).Value)
            AngleGrid(2, 1) = CInt(Form_Glowna.DataGridView_Obroty_M(Resources2.StringTable.LookupText(15146), gridRow).Value)
            AngleGrid(3, 1) = CInt(Form_Glowna.DataGridView_Obroty_M(Resources2.StringTable.LookupText(15162), gridRow).Value)
            AngleGrid(1, 2) = CInt(Form_Glowna.DataGridView_Obroty_M(Resources2.StringTable.LookupText(15178), gridRow).Value)
            AngleGrid(2, 2) = CInt(Form_Glowna.DataGridView_Obroty_M(Resources2.StringTable.LookupText(15194), gridRow).Value)
            AngleGrid(3, 2) = CInt(Form_Glowna.DataGridView_Obroty_M(Resources2.StringTable.LookupText(15210), gridRow).Value)
            If SettingsFileWriter.IsLoaded Then
                AlternatePairTable(1, 1) = CellBuffer(5, gridRow)
                AlternatePairTable(2, 1) = CellBuffer(6, gridRow)
                AlternatePairTable(3, 1) = CellBuffer(7, gridRow)
                AlternatePairTable(1, 2) = CellBuffer(8, gridRow)
                AlternatePairTable(2, 2) = CellBuffer(9, gridRow)
                AlternatePairTable(3, 2) = CellBuffer(10, gridRow)
            End If
        End If
        ' For size 8 the first four keys and CellBuffer indices 5 to 8 fill a 2 by 2 block; sizes
        ' 4 and 2 below keep only column 1.
        If SignatureSize = 8 Then
            AngleGrid(1, 1) = CInt(Form_Glowna.DataGridView_Obroty_M(Resources2.StringTable.LookupText(15130), gridRow).Value)
            AngleGrid(2, 1) = CInt(Form_Glowna.DataGridView_Obroty_M(Resources2.StringTable.LookupText(15146), gridRow).Value)
            AngleGrid(1, 2) = CInt(Form_Glowna.DataGridView_Obroty_M(Resources2.StringTable.LookupText(15162), gridRow).Value)
            AngleGrid(2, 2) = CInt(Form_Glowna.DataGridView_Obroty_M(Resources2.StringTable.LookupText(15178), gridRow).Value)
            If SettingsFileWriter.IsLoaded Then
                AlternatePairTable(1, 1) = CellBuffer(5, gridRow)
                AlternatePairTable(2, 1) = CellBuffer(6, gridRow)
                AlternatePairTable(1, 2) = CellBuffer(7, gridRow)
                AlternatePairTable(2, 2) = CellBuffer(8, gridRow)
            End If
        End If
        If SignatureSize = 4 Then
            AngleGrid(1, 1) = CInt(Form_Glowna.DataGridView_Obroty_M(Resources2.StringTable.LookupText(15130), gridRow).Value)
            AngleGrid(2, 1) = CInt(Form_Glowna.DataGridView_Obroty_M(Resources2.StringTable.LookupText(15146), gridRow).Value)
            If SettingsFileWriter.IsLoaded Then
                AlternatePairTable(1, 1) = CellBuffer(5, gridRow)
                AlternatePairTable(2, 1) = CellBuffer(6, gridRow)
            End If
        End If
        If SignatureSize = 2 Then
            AngleGrid(1, 1) = CInt(Form_Glowna.DataGridView_Obroty_M(Resources2.StringTable.LookupText(15130), gridRow).Value)
            If SettingsFileWriter.IsLoaded Then
                AlternatePairTable(1, 1) = CellBuffer(5, gridRow)
            End If
        End If

        ' The loop covers RowCount by ColumnCount whatever branch ran above, so cells no branch
        ' wrote keep their earlier values and are normalised as they are.
        Dim i, j As Integer
        For j = 1 To ColumnCount
            For i = 1 To RowCount
                ' Each rewrite targets a value the later checks cannot match again, so the order
                ' of these tests does not matter: for example 27 becomes 270, which none of the
                ' following tests compares against.
                If AngleGrid(i, j) = 91 Then
                    AngleGrid(i, j) = 90
                End If
                If AngleGrid(i, j) = 27 Then
                    AngleGrid(i, j) = 270
                End If
                If AngleGrid(i, j) = 18 Then
                    AngleGrid(i, j) = 180
                End If
                If AngleGrid(i, j) = 0 Then
                    AngleGrid(i, j) = 0
                End If
                ' AlternatePairTable is only read under this flag, matching the ReDim at the top,
                ' which runs only when the flag is set.
                If SettingsFileWriter.IsLoaded Then


                    If AlternatePairTable(i, j) = 91 Then
                        AlternatePairTable(i, j) = 90
                    End If
                    If AlternatePairTable(i, j) = 27 Then
                        AlternatePairTable(i, j) = 270
                    End If
                    If AlternatePairTable(i, j) = 18 Then
                        AlternatePairTable(i, j) = 180
                    End If
                    If AlternatePairTable(i, j) = 0 Then
                        AlternatePairTable(i, j) = 0
                    End If
                End If
            Next
        Next


    End Sub
    ''' <summary>
    ''' Builds four step sequences of two entries per row or column, in the order edge index 2k-1
    ''' then 2k. Any angle outside 0, 90, 180 and 270 matches no Case, so its two entries keep the
    ''' zero left by the ReDim.
    ''' </summary>
    Public Sub ComputeOffsets()

        ' Upper bounds of RowCount*2 and ColumnCount*2 give slots 1 to 2n for n rows or columns;
        ' slot 0 is never written. Each call starts from a fresh, zeroed array.
        ReDim ImpositionHelper.StepsB(RowCount * 2)
        ReDim ImpositionHelper.StepsA(ColumnCount * 2)

        ReDim ImpositionHelper.StepsC(RowCount * 2)
        ReDim ImpositionHelper.StepsD(ColumnCount * 2)

        ' The NumericUpDown values are Decimal and are narrowed to Single on assignment.
        Dim Sd, Sg, Sw, Sz As Single
        Sd = Form_Glowna.NUD_Sd_m.Value
        Sg = Form_Glowna.NUD_Sg_m.Value
        Sw = Form_Glowna.NUD_Sw_m.Value
        Sz = Form_Glowna.NUD_Sz_m.Value

        Dim i, j As Integer
        ' StepsB follows column 1 down its rows. For example, with RowCount = 2, AngleGrid(1,1) =
        ' 90 and AngleGrid(2,1) = 0 with ColumnValues(2,1) = 3, StepsB becomes Sd, Sg, Sw, Sz in
        ' slots 1 to 4.
        For i = 1 To RowCount
            Select Case AngleGrid(i, 1)
                Case 90
                    ImpositionHelper.StepsB(i * 2 - 1) = Sd
                    ImpositionHelper.StepsB(i * 2) = Sg
                Case 270
                    ImpositionHelper.StepsB(i * 2 - 1) = Sg
                    ImpositionHelper.StepsB(i * 2) = Sd
                Case 0
                    ' At 0 and 180 the order of Sz and Sw depends on whether the cell value is
                    ' even. 180 gives the reverse of 0, just as 270 reverses 90. A negative odd
                    ' value gives Mod -1 and takes the odd branch.
                    If ColumnValues(i, 1) Mod 2 = 0 Then
                        ImpositionHelper.StepsB(i * 2 - 1) = Sz
                        ImpositionHelper.StepsB(i * 2) = Sw
                    Else
                        ImpositionHelper.StepsB(i * 2 - 1) = Sw
                        ImpositionHelper.StepsB(i * 2) = Sz
                    End If
                Case 180
                    If ColumnValues(i, 1) Mod 2 = 0 Then
                        ImpositionHelper.StepsB(i * 2 - 1) = Sw
                        ImpositionHelper.StepsB(i * 2) = Sz
                    Else
                        ImpositionHelper.StepsB(i * 2 - 1) = Sz
                        ImpositionHelper.StepsB(i * 2) = Sw
                    End If
            End Select
        Next
        ' StepsC repeats the StepsB rules for the last column; when ColumnCount is 1 both read the
        ' same cells and come out equal.
        For i = 1 To RowCount
            Select Case AngleGrid(i, ColumnCount)
                Case 90
                    ImpositionHelper.StepsC(i * 2 - 1) = Sd
                    ImpositionHelper.StepsC(i * 2) = Sg
                Case 270
                    ImpositionHelper.StepsC(i * 2 - 1) = Sg
                    ImpositionHelper.StepsC(i * 2) = Sd
                Case 0
                    If ColumnValues(i, ColumnCount) Mod 2 = 0 Then
                        ImpositionHelper.StepsC(i * 2 - 1) = Sz
                        ImpositionHelper.StepsC(i * 2) = Sw
                    Else
                        ImpositionHelper.StepsC(i * 2 - 1) = Sw
                        ImpositionHelper.StepsC(i * 2) = Sz
                    End If
                Case 180
                    If ColumnValues(i, ColumnCount) Mod 2 = 0 Then
                        ImpositionHelper.StepsC(i * 2 - 1) = Sw
                        ImpositionHelper.StepsC(i * 2) = Sz
                    Else
                        ImpositionHelper.StepsC(i * 2 - 1) = Sz
                        ImpositionHelper.StepsC(i * 2) = Sw
                    End If
            End Select
        Next
        ' For the horizontal edge the roles swap: 90 and 270 use the Sz/Sw parity pair, while 0
        ' and 180 use the fixed Sg/Sd pair, the opposite of the row loops above.
        For j = 1 To ColumnCount
            Select Case AngleGrid(1, j)
                Case 90
                    If ColumnValues(1, j) Mod 2 = 0 Then
                        ImpositionHelper.StepsA(j * 2 - 1) = Sz
                        ImpositionHelper.StepsA(j * 2) = Sw
                    Else
                        ImpositionHelper.StepsA(j * 2 - 1) = Sw
                        ImpositionHelper.StepsA(j * 2) = Sz
                    End If
                Case 270

                    If ColumnValues(1, j) Mod 2 = 0 Then
                        ImpositionHelper.StepsA(j * 2 - 1) = Sw
                        ImpositionHelper.StepsA(j * 2) = Sz
                    Else
                        ImpositionHelper.StepsA(j * 2 - 1) = Sz
                        ImpositionHelper.StepsA(j * 2) = Sw
                    End If
                ' Written high slot first, but the result for angle 0 is still Sg in slot 2j-1 and
                ' Sd in slot 2j; 180 reverses that.
                Case 0
                    ImpositionHelper.StepsA(j * 2) = Sd
                    ImpositionHelper.StepsA(j * 2 - 1) = Sg
                Case 180
                    ImpositionHelper.StepsA(j * 2) = Sg
                    ImpositionHelper.StepsA(j * 2 - 1) = Sd
            End Select
        Next
        ' StepsD applies the StepsA rules to the last row; when RowCount is 1 it reads row 1 again
        ' and matches StepsA.
        For j = 1 To ColumnCount
            Select Case AngleGrid(RowCount, j)
                Case 90
                    If ColumnValues(RowCount, j) Mod 2 = 0 Then
                        ImpositionHelper.StepsD(j * 2 - 1) = Sz
                        ImpositionHelper.StepsD(j * 2) = Sw
                    Else
                        ImpositionHelper.StepsD(j * 2 - 1) = Sw
                        ImpositionHelper.StepsD(j * 2) = Sz
                    End If
                Case 270
                    If ColumnValues(RowCount, j) Mod 2 = 0 Then
                        ImpositionHelper.StepsD(j * 2 - 1) = Sw
                        ImpositionHelper.StepsD(j * 2) = Sz
                    Else
                        ImpositionHelper.StepsD(j * 2 - 1) = Sz
                        ImpositionHelper.StepsD(j * 2) = Sw
                    End If
                Case 0
                    ImpositionHelper.StepsD(j * 2) = Sd
                    ImpositionHelper.StepsD(j * 2 - 1) = Sg
                Case 180
                    ImpositionHelper.StepsD(j * 2) = Sg
                    ImpositionHelper.StepsD(j * 2 - 1) = Sd
            End Select
        Next

    End Sub


End Module
End Namespace
