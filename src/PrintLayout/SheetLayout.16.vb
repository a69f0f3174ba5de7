' Builds a two-row page summary for one page range and writes it into the main form's two grids,
' but only when the output is PDF. The method resets the shared module tables for the range and
' runs a fill routine chosen by mode. It then maps each slot to a colour position through
' ColorIndexes and takes the first column of the layout table that matches SignatureSize. When the
' layout name matches, the first row shows the lower half of the slots and the second row shows
' the upper half. ImpositionHelper.LoopIndex serves as a shared loop counter, so other code that
' reads it sees the value left behind here.
Namespace PrintLayout
Partial Module SheetLayout

    ''' <summary>
    ''' The code and value arguments are copied unchanged into named columns of each new row.
    ''' firstPage turns slot positions into page numbers, and mode selects which fill routine runs.
    ''' </summary>
    Public Sub FillPremiumGrid(ByVal firstPage As Integer, ByVal lastPage As Integer, ByVal code As String, ByVal value As String, ByVal mode As String)
        ' When OutputIsPdf is false, the method does nothing: it resets no arrays and adds no
        ' rows.
        If Imposition.ImpositionHelper.OutputIsPdf Then
            Cursor.Current = Cursors.WaitCursor

            Dim rowCount, pass As Integer
            Dim index As Integer = 0
            Imposition.ImpositionHelper.ReverseOrder = False : ReDim Imposition.ImpositionHelper.ColumnLineCodes(SignatureSize) : ReDim GroupMinimums(SignatureSize)
            ' The page count includes both ends, so pages 5 to 20 give 16. Each "/" produces a
            ' Double, which ReDim rounds to the nearest integer, with halves going to the even
            ' number: 16/3 gives 5 and 16/6 gives 3. ReDim without Preserve discards the old
            ' contents, so every table starts zeroed before the fill routines below run.
            Dim pageCount As Integer = lastPage - firstPage + 1 : Counter = 0 : ReDim BaseValues(pageCount) : ReDim Layout3x2(2, pageCount / 2) : ReDim Layout4x2(3, pageCount / 3) : ReDim Layout5x2(4, pageCount / 4) : ReDim Layout7x2(6, pageCount / 6)
            ReDim Layout9x2(8, pageCount / 8) : ReDim DodecaTable(12, pageCount / 12) : ReDim Layout17x2(16, pageCount / 16) : ReDim IcosaTable(24, pageCount / 24) : index = 1 : rowCount = 0
            ' The two mode tests are independent. If mode matches neither, no fill routine runs
            ' and the tables stay zero.
            If mode = "s" Then FillLinearPositions(pageCount)
            If mode = Resources2.StringTable.LookupText(56770) Then FillStridedPositions(pageCount)
            ' Indexes run from 0 to SignatureSize, and index 0 is never set.
            Dim colorSlots As Integer() = New Integer(SignatureSize) {}
            Dim slotLimit = SignatureSize : Imposition.ImpositionHelper.LoopIndex = 1
            ' LoopIndex is the loop counter. colorSlots(r) ends up holding the last
            ' position whose ColorIndexes equals r, or 0 if none does.
            Do While Imposition.ImpositionHelper.LoopIndex <= slotLimit : Dim positionLimit = SignatureSize : index = 1
                ' Every position is scanned, so a later match overwrites an earlier one.
                Do While index <= positionLimit
                    If ColorIndexes(index) = Imposition.ImpositionHelper.LoopIndex Then colorSlots(Imposition.ImpositionHelper.LoopIndex) = index
                    index += 1 : Loop
                Imposition.ImpositionHelper.LoopIndex += 1 : Loop
            ' Only the first column (second index 1) of the table sized for SignatureSize is
            ' copied. A size that is not listed leaves ColumnLineCodes zeroed. Afterwards,
            ' Array.Sort puts the whole array in ascending order, including element 0.
            Select Case SignatureSize
                Case 16 : For index = 1 To 16 : Imposition.ImpositionHelper.ColumnLineCodes(index) = Layout17x2(index, 1) : Next
                Case 12 : For index = 1 To 12 : Imposition.ImpositionHelper.ColumnLineCodes(index) = DodecaTable(index, 1) : Next
                Case 8 : For index = 1 To 8 : Imposition.ImpositionHelper.ColumnLineCodes(index) = Layout9x2(index, 1) : Next
                Case 6 : For index = 1 To 6 : Imposition.ImpositionHelper.ColumnLineCodes(index) = Layout7x2(index, 1) : Next
                Case 4 : For index = 1 To 4 : Imposition.ImpositionHelper.ColumnLineCodes(index) = Layout5x2(index, 1) : Next
                Case 3 : For index = 1 To 3 : Imposition.ImpositionHelper.ColumnLineCodes(index) = Layout4x2(index, 1) : Next
                Case 2 : For index = 1 To 2 : Imposition.ImpositionHelper.ColumnLineCodes(index) = Layout3x2(index, 1) : Next
                Case 1 : Imposition.ImpositionHelper.ColumnLineCodes(1) = BaseValues(1)
            End Select : Array.Sort(Imposition.ImpositionHelper.ColumnLineCodes)
            ' Module arrays are filled for every layout, but grid rows are added only for
            ' the layout name RefreshSchematicList sets.
            If Imposition.ImpositionHelper.LayoutName = Resources2.StringTable.LookupText(28476) Then
                ' Each pass adds one row to each grid. Pass 1 fills the page columns from the
                ' lower half of the slots, and pass 2 fills them from the upper half.
                For pass = 1 To 2
                    If pass = 1 Then
                        Dim slot, position As Integer
                        ' For each slot, GroupMinimums takes the sorted code at the colour index r
                        ' whose colorSlots(r) equals that slot. For example, with SignatureSize 4
                        ' and ColorIndexes 2,1,4,3, slot 1 gets ColumnLineCodes(2) and slot 2 gets
                        ' ColumnLineCodes(1). A slot with no match stays 0. This runs only in pass
                        ' 1, and pass 2 reuses the result.
                        For slot = 1 To SignatureSize Step 1
                            For position = 1 To SignatureSize Step 1
                                If colorSlots(position) = slot Then GroupMinimums(slot) = Imposition.ImpositionHelper.ColumnLineCodes(position)
                            Next
                        Next
                        ' Both grids get a row, but the row index comes from the Skladka grid's
                        ' count alone. The two grids must therefore hold the same number of rows,
                        ' or Obroty values land on the wrong row.
                        My.Forms.Form_Glowna.DataGridView_Skladka_M.Rows.Add(1)
                        My.Forms.Form_Glowna.DataGridView_Obroty_M.Rows.Add(1)
                        rowCount = My.Forms.Form_Glowna.DataGridView_Skladka_M.Rows.Count
                        ' Column 0 gets the row's 1-based number. The numbered cells need grid
                        ' page columns 1 up to SignatureSize / 2 (PageColumnName).
                        My.Forms.Form_Glowna.DataGridView_Skladka_M(0, rowCount - 1).Value = rowCount
                        My.Forms.Form_Glowna.DataGridView_Skladka_M(1, rowCount - 1).Value = True
                        ' These column names are looked up as text. The row stores the code, the
                        ' pass number, the value and the current paper size name.
                        My.Forms.Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(110528), rowCount - 1).Value = code
                        My.Forms.Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(56664), rowCount - 1).Value = pass
                        My.Forms.Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(60008), rowCount - 1).Value = value
                        My.Forms.Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(56644), rowCount - 1).Value = Imposition.ImpositionHelper.PaperSizeName

                        ' CInt rounds halves to the even number, so a SignatureSize of 1 gives 0
                        ' and no page cells are written.
                        Dim halfCount = CInt(SignatureSize / 2)
                        Imposition.ImpositionHelper.LoopIndex = 1
                        Do While Imposition.ImpositionHelper.LoopIndex <= halfCount
                            ' Adding firstPage - 1 turns a position within the range into a page
                            ' number. With firstPage 33, a minimum of 5 shows as page 37.
                            My.Forms.Form_Glowna.DataGridView_Skladka_M(PageColumnName(Imposition.ImpositionHelper.LoopIndex), rowCount - 1).Value = GroupMinimums(Imposition.ImpositionHelper.LoopIndex) + firstPage - 1
                            My.Forms.Form_Glowna.DataGridView_Skladka_M(PageColumnName(Imposition.ImpositionHelper.LoopIndex), rowCount - 1).Style.BackColor = RowColors(Imposition.ImpositionHelper.LoopIndex)
                            ' The selection colours match the cell colour so that a selected cell
                            ' keeps its slot colour, with black text.
                            My.Forms.Form_Glowna.DataGridView_Skladka_M(PageColumnName(Imposition.ImpositionHelper.LoopIndex), rowCount - 1).Style.SelectionBackColor = RowColors(Imposition.ImpositionHelper.LoopIndex)
                            My.Forms.Form_Glowna.DataGridView_Skladka_M(PageColumnName(Imposition.ImpositionHelper.LoopIndex), rowCount - 1).Style.SelectionForeColor = Color.Black
                            ' The Obroty grid receives the slot's total in the same column and row
                            ' index as the page number above.
                            My.Forms.Form_Glowna.DataGridView_Obroty_M(PageColumnName(Imposition.ImpositionHelper.LoopIndex), rowCount - 1).Value = GroupTotals(Imposition.ImpositionHelper.LoopIndex)
                            Imposition.ImpositionHelper.LoopIndex += 1
                        Loop
                    End If
                    ' Pass 2 repeats the same header cells and stores pass 2 in the pass column.
                    If pass = 2 Then
                        My.Forms.Form_Glowna.DataGridView_Skladka_M.Rows.Add(1)
                        My.Forms.Form_Glowna.DataGridView_Obroty_M.Rows.Add(1)
                        rowCount = My.Forms.Form_Glowna.DataGridView_Skladka_M.Rows.Count
                        My.Forms.Form_Glowna.DataGridView_Skladka_M(0, rowCount - 1).Value = rowCount
                        My.Forms.Form_Glowna.DataGridView_Skladka_M(1, rowCount - 1).Value = True
                        My.Forms.Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(110528), rowCount - 1).Value = code
                        My.Forms.Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(56664), rowCount - 1).Value = pass
                        My.Forms.Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(60008), rowCount - 1).Value = value
                        My.Forms.Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(56644), rowCount - 1).Value = Imposition.ImpositionHelper.PaperSizeName
                        Dim halfCount = CInt(SignatureSize / 2)
                        Imposition.ImpositionHelper.LoopIndex = 1
                        Do While Imposition.ImpositionHelper.LoopIndex <= halfCount
                            ' The second row shows the upper half of the slots. For SignatureSize
                            ' 8, page columns 1 to 4 show slots 5 to 8.
                            My.Forms.Form_Glowna.DataGridView_Skladka_M(PageColumnName(Imposition.ImpositionHelper.LoopIndex), rowCount - 1).Value = GroupMinimums(Imposition.ImpositionHelper.LoopIndex + SignatureSize / 2) + firstPage - 1
                            My.Forms.Form_Glowna.DataGridView_Skladka_M(PageColumnName(Imposition.ImpositionHelper.LoopIndex), rowCount - 1).Style.BackColor = RowColors(Imposition.ImpositionHelper.LoopIndex + SignatureSize / 2)
                            My.Forms.Form_Glowna.DataGridView_Skladka_M(PageColumnName(Imposition.ImpositionHelper.LoopIndex), rowCount - 1).Style.SelectionBackColor = RowColors(Imposition.ImpositionHelper.LoopIndex + SignatureSize / 2)
                            My.Forms.Form_Glowna.DataGridView_Skladka_M(PageColumnName(Imposition.ImpositionHelper.LoopIndex), rowCount - 1).Style.SelectionForeColor = Color.Black
                            ' The totals for the upper-half slots go into the same page columns of
                            ' the second Obroty row.
                            My.Forms.Form_Glowna.DataGridView_Obroty_M(PageColumnName(Imposition.ImpositionHelper.LoopIndex), rowCount - 1).Value = GroupTotals(Imposition.ImpositionHelper.LoopIndex + SignatureSize / 2)
                            Imposition.ImpositionHelper.LoopIndex += 1
                        Loop
                    End If
                Next
            End If
        End If
    End Sub

End Module
End Namespace
