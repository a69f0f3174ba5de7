Imports Impozycjoner
Imports Imposition
Imports PrintLayout
Imports SettingsExport

Namespace PrintLayoutGrid
''' <summary>
''' All five subs append to DataGridView_Skladka_M and DataGridView_Obroty_M one row at a time, on
''' Form_Glowna and SheetLayout state. They keep the two grids the same length so that row i of one
''' grid lines up with row i of the other.
''' </summary>
Module GridRowFiller
    ''' <summary>
    ''' This adds one mounting row to each grid, but only for a range of exactly four pages. It
    ''' fills in the fold code, the page numbers for the active mode, the colours, and the running
    ''' counters.
    ''' </summary>
    Sub AppendRangeRow(ByVal od As Integer, ByVal doo As Integer, ByVal SK As String)

        ' c serves as the loop variable of both colouring loops in the Case 4 branch, so its
        ' starting value of 0 is never read. Each For sets it afresh.
        Dim c As Integer = 0

        ' This is an inclusive page count. For example, od = 5 and doo = 8 gives 4.
        SheetLayout.PageOffset = doo - od + 1

        ' Only a range of 0 or 4 pages does anything. For any other count this sub adds no row and
        ' changes no counter.
        Select Case SheetLayout.PageOffset
            ' Case 0 is reached when doo is one less than od, for example od = 9 and doo = 8.
            ' Apart from zeroing ExtraPageCount, it adds no row, so neither grid grows and the
            ' mounting counters below keep their values.
            Case 0
                ' ExtraPageCount is a shared SheetLayout field. After a Case 0 call, any later
                ' code that reads it sees 0, whatever it held before.
                SheetLayout.ExtraPageCount = 0
                ' ExtraPageCount was zeroed on the line above, so SheetTotal does not change in
                ' this branch.
                SheetLayout.SheetTotal = SheetLayout.SheetTotal + SheetLayout.ExtraPageCount
            ' Case 4 needs doo = od + 3, for example od = 5 and doo = 8. This is the only branch
            ' that appends rows or advances Counter, Level6Count and DoubleSheets.
            Case 4

                ' Both grids grow together to keep their row indexes aligned. Later writes to
                ' Obroty use its own RowCount - 1.
                Form_Glowna.DataGridView_Skladka_M.RowCount = Form_Glowna.DataGridView_Skladka_M.RowCount + 1
                ' AppendRangeRow writes no values into the new Obroty row, so that row stays empty
                ' while the matching Skladka row is filled. It is still added so that both grids
                ' stay the same length.
                Form_Glowna.DataGridView_Obroty_M.RowCount = Form_Glowna.DataGridView_Obroty_M.RowCount + 1

                ' FoldCount is only read here, never changed. Whether the fold code restarts at 1
                ' or continues from the row above depends on state set before the call. With
                ' FoldCount 0, every call restarts the code at 1.
                If SheetLayout.FoldCount = 0 Then
                    ' Columns(name).Index turns the column name returned by LookupText into a
                    ' position, and RowCount - 1 is the zero-based index of the row just added.
                    ' The value written is RowCount itself, a one-based row number. A grid that
                    ' had 3 rows now has 4, and the new row's number cell gets 4.
                    Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(110510)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = Form_Glowna.DataGridView_Skladka_M.RowCount
                    ' Here the fold code is the digit 1 joined to txtNnawias, so the cell holds
                    ' text, not a number. Rows added later through the FoldCount branch read this
                    ' text back and add 1 to it.
                    Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(110528)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = 1 & Messages.txtNnawias
                Else
                    Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(110510)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = Form_Glowna.DataGridView_Skladka_M.RowCount
                    ' This reads the row above (RowCount - 2), so when FoldCount is not 0 at least
                    ' one earlier row must exist. The + is evaluated before the &, so the previous
                    ' value is incremented first and the suffix is appended after.
                    Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(110528)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(110528)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 2)).Value + 1 & Messages.txtNnawias
                End If

                ' The column named by LookupText(106292) gets True on each row that any of these
                ' subs adds.
                Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(106292)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = True
                ' Unlike the other writes in this branch, the row index here is
                ' ImpositionHelper.ActiveSheetColumn - 1 rather than RowCount - 1. SK therefore
                ' lands in the row chosen by that shared value, which must lie between 1 and
                ' RowCount for the write to find a row.
                Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(60008)).Index), (ImpositionHelper.ActiveSheetColumn - 1)).Value = SK
                ' FillSummaryRows and AddGluedRows write the same fixed string "15569" into this
                ' column. AddDuplicatedCards and AddDuplicatedPages write d (1 or 2) there
                ' instead.
                Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(56664)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = ("15569")
                ' This column tells the row kinds apart. AppendRangeRow writes MONTOWANIE,
                ' FillSummaryRows writes POZYTIV followed by ResourceStringSB, AddGluedRows and
                ' AddDuplicatedPages write POZYTIV alone, and AddDuplicatedCards writes ARKUSZE.
                Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(56644)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = ("MONTOWANIE")

                ' The / gives a Double, and the For bound converts it to Integer. SignatureSize 16
                ' colours columns 0 to 7.
                For c = 0 To (SheetLayout.SignatureSize / 2 - 1)
                    ' Item(c, row) addresses columns by position, not by name, so the grey covers
                    ' the leftmost columns from index 0 whatever they are called. The page cells
                    ' coloured by name below are written after this loop, so their Gold or
                    ' Goldenrod replaces the grey wherever the two overlap.
                    Form_Glowna.DataGridView_Skladka_M.Item((c), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.BackColor = Color.LightGray
                Next

                ' If ModeName matches neither LookupText(28476) nor LookupText(17202), the row is
                ' still added and the counters still move. The four page cells, however, get no
                ' values and keep the grey or default colour.
                If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(28476) Then
                    ' In this mode cells 1 and 2 are Gold and cells 3 and 4 are Goldenrod.
                    Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.BackColor = Color.Gold
                    Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.BackColor = Color.Gold
                    Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15162)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.BackColor = Color.Goldenrod
                    Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15178)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.BackColor = Color.Goldenrod
                    ' PageOffset is always 4 in this branch, so the cells get od+2 (1), od+1
                    ' (2), od+3 (3) and od+4 (4). For od = 5 that is 7, 6, 8, 9.
                    Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = (SheetLayout.PageOffset / 2) + (od)
                    Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = SheetLayout.PageOffset / 2 - 1 + (od)
                    Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15162)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = SheetLayout.PageOffset / 2 + 1 + (od)
                    ' Across the four cells the pages run from od + 1 to od + 4. With od = 5 the
                    ' lowest, 6, sits in cell 2 and the highest, 9, sits in cell 4.
                    Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15178)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = SheetLayout.PageOffset / 2 + 2 + (od)
                End If

                ' This is a separate If, not an ElseIf, so it is tested even after the 28476 block
                ' has run. When the two LookupText results differ, only one of the blocks can
                ' match ModeName.
                If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(17202) Then
                    Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.BackColor = Color.Goldenrod
                    Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.BackColor = Color.Goldenrod
                    Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15162)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.BackColor = Color.Gold
                    Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15178)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.BackColor = Color.Gold
                    ' For mode 17202 the offsets differ from 28476: cell 1 = od+3, 2 = od+2, 3 =
                    ' od+4, 4 = od+1. For od = 5 that is 8, 7, 9, 6. The Gold and
                    ' Goldenrod colours are also swapped between the two pairs.
                    Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = (SheetLayout.PageOffset / 2) + 1 + (od)
                    Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = (SheetLayout.PageOffset / 2) + (od)
                    Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15162)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = (SheetLayout.PageOffset / 2) + 2 + (od)
                    Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15178)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = (SheetLayout.PageOffset / 2) - 1 + (od)
                End If

                ' These cells are found by page column name (PageColumnName) 1 … n, so columns with
                ' those names must exist. Copying BackColor into SelectionBackColor keeps each cell's
                ' colour visible when the row is selected.
                For c = 1 To (SheetLayout.SignatureSize / 2)

                    ' The bound SignatureSize / 2 is a Double that VB rounds to Integer, with
                    ' halves going to the even number. SignatureSize 16 gives 8 passes, 6 gives 3,
                    ' and 5 gives 2.5, which rounds to 2.
                    Form_Glowna.DataGridView_Skladka_M.Item(SheetLayout.PageColumnName(c), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.SelectionBackColor = Form_Glowna.DataGridView_Skladka_M.Item(SheetLayout.PageColumnName(c), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.BackColor
                    ' Each page cell's selected text is set to black, whatever the grid's default
                    ' selection style is.
                    Form_Glowna.DataGridView_Skladka_M.Item(SheetLayout.PageColumnName(c), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.SelectionForeColor = Color.Black

                Next

                ' Level6Count counts the rows added here. AddGluedRows reads it to number its fold
                ' code when KlejonaAOA is checked.
                SheetLayout.Counter = SheetLayout.Counter + 4
                ' Counter is also overwritten by FillSummaryRows (to od - 1) and
                ' AddDuplicatedCards (to 0). Within this module, the +4 total therefore builds up
                ' only across AppendRangeRow calls made between those resets. Three Case 4 calls
                ' after a reset to 0 leave it at 12.
                SheetLayout.Level6Count = SheetLayout.Level6Count + 1
                ' Each Case 4 call adds one to both Level6Count and DoubleSheets, so the two grow
                ' in step here. No sub in this module resets either of them.
                SheetLayout.DoubleSheets = SheetLayout.DoubleSheets + 1

        End Select

    End Sub

    ''' <summary>
    ''' This adds one summary row. Its page numbers depend on ModeName and Naswietlarkaa(0). SK goes
    ''' into Kod_Zaginania and AOONA goes into Uwagi.
    ''' </summary>
    Sub FillSummaryRows(ByVal od As Integer, ByVal doo As Integer, ByVal SK As String, ByVal AOONA As String, ByVal Maszyna As String)

        ' Counter = od - 1, so Counter + 1 is od and Counter + 2 is od + 1. For od = 9, the cells
        ' get 9 and 10 in the order the branch chooses.
        SheetLayout.Counter = od - 1

        ' This sub adds one row to each grid on every call, with no condition. AppendRangeRow, by
        ' contrast, can add nothing.
        Form_Glowna.DataGridView_Skladka_M.RowCount = Form_Glowna.DataGridView_Skladka_M.RowCount + 1
        Form_Glowna.DataGridView_Obroty_M.RowCount = Form_Glowna.DataGridView_Obroty_M.RowCount + 1

        ' As in the other subs, the number cell gets the new one-based row count, for example 5
        ' when the grid grows from 4 to 5 rows.
        Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(110510)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = Form_Glowna.DataGridView_Skladka_M.RowCount
        Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(106292)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = True
        ' AOONA goes into the column named by LookupText(60008). AppendRangeRow puts its SK
        ' parameter in that same column.
        Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(60008)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = AOONA
        ' SK is written into the fold-code column as given, with no increment and no txtNnawias
        ' suffix. Any later row that increments from this cell therefore starts from SK.
        Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(110528)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = SK
        Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(56664)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = ("15569")
        ' Only this sub adds ResourceStringSB after POZYTIV. AddGluedRows and AddDuplicatedPages
        ' write POZYTIV alone in the same column.
        Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(56644)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = "POZYTIV" & Messages.ResourceStringSB

        ' Column 0 is Gold on summary rows. The grey loop below starts at index 1, so it leaves
        ' this colour alone.
        Form_Glowna.DataGridView_Skladka_M.Item(0, (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.BackColor = Color.Gold

        ' ImpositionHelper.LoopIndex is a shared field, and it is used as the loop variable here
        ' and again below. After this sub returns it holds one past the last loop bound that ran,
        ' not the value it had on entry. Any code that reads it afterwards sees that leftover
        ' value.
        For ImpositionHelper.LoopIndex = 1 To 4
            ' Positional indexes 1 to 4 turn grey here regardless of SignatureSize. The mode
            ' branches below run afterwards, so any Gold they set on page cells at those positions
            ' replaces this grey.
            Form_Glowna.DataGridView_Skladka_M.Item((ImpositionHelper.LoopIndex), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.BackColor = Color.LightGray
        Next

        ' Naswietlarkaa(0) is compared as a string. When neither the mode nor the code matches,
        ' the row keeps no page numbers. Its page cells 1 and 2 are not coloured, and its
        ' Obroty cells stay empty.
        If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(28476) Then
            ' With "2" the higher page goes first. For od = 9, cell 1 gets 10, cell 2 gets 9, and
            ' both Obroty cells get 0.
            If SheetLayout.Naswietlarkaa(0) = "2" Then

                Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.BackColor = Color.Gold
                Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.BackColor = Color.Gold
                Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = SheetLayout.Counter + 2
                Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = SheetLayout.Counter + 1

                ' The Obroty write uses DataGridView_Obroty_M.RowCount - 1. That index points at
                ' the row added at the top of this sub, because both grids grew by one together.
                Form_Glowna.DataGridView_Obroty_M.Item((Form_Glowna.DataGridView_Obroty_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Obroty_M.RowCount - 1)).Value = 0
                Form_Glowna.DataGridView_Obroty_M.Item((Form_Glowna.DataGridView_Obroty_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Obroty_M.RowCount - 1)).Value = 0

            End If

            ' "22" reverses the page order used for "2" and sets both Obroty values to 18.
            If SheetLayout.Naswietlarkaa(0) = "22" Then

                Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.BackColor = Color.Gold
                Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.BackColor = Color.Gold
                Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = SheetLayout.Counter + 1
                Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = SheetLayout.Counter + 2

                Form_Glowna.DataGridView_Obroty_M.Item((Form_Glowna.DataGridView_Obroty_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Obroty_M.RowCount - 1)).Value = 18
                Form_Glowna.DataGridView_Obroty_M.Item((Form_Glowna.DataGridView_Obroty_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Obroty_M.RowCount - 1)).Value = 18

            End If
        End If

        ' For the codes "2" and "22", this block writes exactly the same pages, colours and Obroty
        ' values as the 28476 block. Only this mode also accepts "91" and "81".
        If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(17202) Then

            If SheetLayout.Naswietlarkaa(0) = "2" Then

                Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.BackColor = Color.Gold
                Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.BackColor = Color.Gold
                Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = SheetLayout.Counter + 2
                Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = SheetLayout.Counter + 1

                Form_Glowna.DataGridView_Obroty_M.Item((Form_Glowna.DataGridView_Obroty_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Obroty_M.RowCount - 1)).Value = 0
                Form_Glowna.DataGridView_Obroty_M.Item((Form_Glowna.DataGridView_Obroty_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Obroty_M.RowCount - 1)).Value = 0

            End If

            If SheetLayout.Naswietlarkaa(0) = "22" Then

                Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.BackColor = Color.Gold
                Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.BackColor = Color.Gold
                Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = SheetLayout.Counter + 1
                Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = SheetLayout.Counter + 2

                Form_Glowna.DataGridView_Obroty_M.Item((Form_Glowna.DataGridView_Obroty_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Obroty_M.RowCount - 1)).Value = 18
                Form_Glowna.DataGridView_Obroty_M.Item((Form_Glowna.DataGridView_Obroty_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Obroty_M.RowCount - 1)).Value = 18

            End If

            ' For "91" and "81" the two Obroty values 91 and 27 are swapped. The page order
            ' follows the same swap.
            If SheetLayout.Naswietlarkaa(0) = "91" Then

                ' With "91" and od = 9, cell 1 gets 10 and cell 2 gets 9, the same page order as
                ' "2". Obroty gets 91 in cell 1 and 27 in cell 2.
                Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.BackColor = Color.Gold
                Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.BackColor = Color.Gold
                Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = SheetLayout.Counter + 2
                Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = SheetLayout.Counter + 1

                Form_Glowna.DataGridView_Obroty_M.Item((Form_Glowna.DataGridView_Obroty_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Obroty_M.RowCount - 1)).Value = 91
                Form_Glowna.DataGridView_Obroty_M.Item((Form_Glowna.DataGridView_Obroty_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Obroty_M.RowCount - 1)).Value = 27

            End If

            ' With "81" and od = 9, cell 1 gets 9 and cell 2 gets 10, while Obroty gets 27 in cell
            ' 1 and 91 in cell 2.
            If SheetLayout.Naswietlarkaa(0) = "81" Then

                Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.BackColor = Color.Gold
                Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.BackColor = Color.Gold
                Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = SheetLayout.Counter + 1
                Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = SheetLayout.Counter + 2

                Form_Glowna.DataGridView_Obroty_M.Item((Form_Glowna.DataGridView_Obroty_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Obroty_M.RowCount - 1)).Value = 27
                Form_Glowna.DataGridView_Obroty_M.Item((Form_Glowna.DataGridView_Obroty_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Obroty_M.RowCount - 1)).Value = 91

            End If

        End If

        ' With SignatureSize 16 this loop runs LoopIndex from 1 to 8, so LoopIndex is 9 when the
        ' sub returns.
        For ImpositionHelper.LoopIndex = 1 To (SheetLayout.SignatureSize / 2)
            Form_Glowna.DataGridView_Skladka_M.Item(SheetLayout.PageColumnName(ImpositionHelper.LoopIndex), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.SelectionBackColor = Form_Glowna.DataGridView_Skladka_M.Item(SheetLayout.PageColumnName(ImpositionHelper.LoopIndex), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.BackColor
            Form_Glowna.DataGridView_Skladka_M.Item(SheetLayout.PageColumnName(ImpositionHelper.LoopIndex), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.SelectionForeColor = Color.Black

        Next
        ' The loop above covers only page columns 1 onward. Column 0 is Gold from earlier, so it gets
        ' its own selection colour here to keep it visible when selected.
        Form_Glowna.DataGridView_Skladka_M.Item((0), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.SelectionBackColor = Color.Gold 'KOLOR ZAZNACZENIA
        Form_Glowna.DataGridView_Skladka_M.Item((0), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.SelectionForeColor = Color.Black 'KOLOR ZAZNACZENIA

    End Sub

    ''' <summary>
    ''' This adds positive rows for glued products. The page range comes from LastMarkerIndex when
    ''' KlejonaANA is checked, and otherwise from the ScaleFactor and RowSpacing already set.
    ''' </summary>
    Sub AddGluedRows()

        ' Checking KlejonaANA ties this sub to LastMarkerIndex. AddDuplicatedPages reads the same
        ' option and centres its own range on the same midpoint of LastMarkerIndex.
        If Form_Glowna.ButtonItem_KlejonaANA.Checked = True Then

            ' For example, LastMarkerIndex 32 gives ScaleFactor 16 and RowSpacing 17. With
            ' Naswietlarkaa(0) "2", cell 1 = 17 and cell 2 = 16.
            SheetLayout.ScaleFactor = (SheetLayout.LastMarkerIndex / 2)
            SheetLayout.RowSpacing = SheetLayout.ScaleFactor + 1

        End If

        ' r only counts the passes of the row loop. b is the loop variable for the
        ' selection-colour pass on each new row.
        Dim r As Integer = 0
        Dim b As Integer = 0

        ' The loop variable only sets how many rows are added. Every iteration writes the same
        ' page numbers, taken from ScaleFactor and RowSpacing. With KlejonaANA the range is two
        ' wide, so with Step 2 it runs exactly once. Without it, ScaleFactor and RowSpacing keep
        ' whatever an earlier sub left in them.
        For r = SheetLayout.ScaleFactor To SheetLayout.RowSpacing Step 2

            ' Each pass appends one row to both grids before any cell is written, so RowCount - 1
            ' addresses the new row in both grids.
            Form_Glowna.DataGridView_Skladka_M.RowCount = Form_Glowna.DataGridView_Skladka_M.RowCount + 1
            Form_Glowna.DataGridView_Obroty_M.RowCount = Form_Glowna.DataGridView_Obroty_M.RowCount + 1
            Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(106292)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = True
            Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(110510)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = Form_Glowna.DataGridView_Skladka_M.RowCount
            Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(56664)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = "15569"

            ' KlejonaAOA makes the fold code depend on Level6Count, which within this module only
            ' AppendRangeRow increments. After three Case 4 calls it gives 4 joined to txtNnawias.
            If Form_Glowna.ButtonItem_KlejonaAOA.Checked = True Then
                ' With KlejonaAOA the fold code follows the number of mounting rows from
                ' AppendRangeRow plus one.
                Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(110528)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = SheetLayout.Level6Count + 1 & Messages.txtNnawias
            End If
            ' When both options are checked, this branch runs last and overwrites the KlejonaAOA
            ' value. When neither is checked, Kod_Zaginania stays empty.
            If Form_Glowna.ButtonItem_KlejonaANA.Checked = True Then

                ' RowCount 1 means the new row is the only one, so there is no row above to
                ' continue from and the code restarts at 1. Otherwise the row above is read, so
                ' successive rows number themselves one after another.
                If Form_Glowna.DataGridView_Skladka_M.RowCount = 1 Then
                    Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(110528)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = 1 & Messages.txtNnawias
                Else
                    ' The row above is read as it stands and 1 is added to it. That cell may have
                    ' been written by AppendRangeRow, FillSummaryRows, another sub here or an
                    ' earlier pass of this loop.
                    Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(110528)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(110528)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 2)).Value + 1 & Messages.txtNnawias

                End If
            End If
            ' Page cells 1 and 2 are always coloured Gold, even when no mode or code below sets their
            ' values.
            Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(56644)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = "POZYTIV"
            Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.BackColor = Color.Gold
            Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.BackColor = Color.Gold

            ' For 28476 with ScaleFactor 16 and RowSpacing 17, "2" puts 17 then 16 in cells 1 and
            ' 2 with Obroty 0 and 0. "22" puts 16 then 17 with Obroty 18 and 18. Any other code
            ' leaves both page cells empty.
            If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(28476) Then

                If SheetLayout.Naswietlarkaa(0) = "2" Then
                    Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = SheetLayout.RowSpacing
                    Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = SheetLayout.ScaleFactor
                    Form_Glowna.DataGridView_Obroty_M.Item((Form_Glowna.DataGridView_Obroty_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Obroty_M.RowCount - 1)).Value = 0
                    Form_Glowna.DataGridView_Obroty_M.Item((Form_Glowna.DataGridView_Obroty_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Obroty_M.RowCount - 1)).Value = 0
                End If

                If SheetLayout.Naswietlarkaa(0) = "22" Then
                    Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = SheetLayout.ScaleFactor
                    Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = SheetLayout.RowSpacing
                    Form_Glowna.DataGridView_Obroty_M.Item((Form_Glowna.DataGridView_Obroty_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Obroty_M.RowCount - 1)).Value = 18
                    Form_Glowna.DataGridView_Obroty_M.Item((Form_Glowna.DataGridView_Obroty_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Obroty_M.RowCount - 1)).Value = 18
                End If

            End If

            ' For 17202 the page order for each code matches the 28476 block, but both "2" and
            ' "22" set Obroty to 91 in cell 1 and 27 in cell 2.
            If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(17202) Then

                If SheetLayout.Naswietlarkaa(0) = "2" Then
                    Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = SheetLayout.RowSpacing
                    Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = SheetLayout.ScaleFactor
                    Form_Glowna.DataGridView_Obroty_M.Item((Form_Glowna.DataGridView_Obroty_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Obroty_M.RowCount - 1)).Value = 91
                    Form_Glowna.DataGridView_Obroty_M.Item((Form_Glowna.DataGridView_Obroty_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Obroty_M.RowCount - 1)).Value = 27
                End If

                If SheetLayout.Naswietlarkaa(0) = "22" Then
                    Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = SheetLayout.ScaleFactor
                    Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = SheetLayout.RowSpacing
                    Form_Glowna.DataGridView_Obroty_M.Item((Form_Glowna.DataGridView_Obroty_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Obroty_M.RowCount - 1)).Value = 91
                    Form_Glowna.DataGridView_Obroty_M.Item((Form_Glowna.DataGridView_Obroty_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Obroty_M.RowCount - 1)).Value = 27
                End If

            End If


            ' This pass copies each page cell's background into its selection colour. It runs
            ' after cells 1 and 2 have been coloured, so the copy picks up their Gold.
            For b = 1 To (SheetLayout.SignatureSize / 2)

                Form_Glowna.DataGridView_Skladka_M.Item(SheetLayout.PageColumnName(b), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.SelectionBackColor = Form_Glowna.DataGridView_Skladka_M.Item(SheetLayout.PageColumnName(b), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.BackColor
                Form_Glowna.DataGridView_Skladka_M.Item(SheetLayout.PageColumnName(b), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.SelectionForeColor = Color.Black

            Next

        Next
    End Sub


    ''' <summary>
    ''' This adds two rows (d = 1 and d = 2) per Layout5x2 entry from ScaleFactor to Kratnosc. The
    ''' checked option decides how Layout5x2 is filled and how large Kratnosc is.
    ''' </summary>
    Sub AddDuplicatedCards(ByVal od As Integer, ByVal doo As Integer, ByVal SK As Integer, ByVal KorektaWys As Boolean)

        ' Kratnosc is the last Layout5x2 entry index that the row loop visits, and the checked
        ' option sets it.
        Dim Kratnosc As Integer = 0
        ' ScaleFactor and RowSpacing are shared fields that AddGluedRows and AddDuplicatedPages
        ' also read as their range. Calling this sub changes the range those subs see, unless
        ' their own options reset it.
        SheetLayout.ScaleFactor = od
        SheetLayout.RowSpacing = doo
        ' Counter restarts at 0 here, so the running total that AppendRangeRow adds to begins
        ' again from zero after this call.
        SheetLayout.Counter = 0

        ' r walks the Layout5x2 entries, d picks the first or second row of each pair, and b
        ' drives the selection-colour pass.
        Dim r As Integer = 0
        Dim b As Integer = 0
        Dim d As Integer = 0

        ' When more than one option is checked, the last ReDim and the last Kratnosc win. Index 0
        ' in both dimensions is never filled.
        If Form_Glowna.ButtonItem_KartyPowielone.Checked = True Then

            ' Entry r holds 2r-1, 2r, doo-2r+1, doo-2r+2. With doo = 16, r = 1 gives 1, 2, 15, 16
            ' and r = 2 gives 3, 4, 13, 14.
            ReDim SheetLayout.Layout5x2(4, (doo \ 4))

            ' doo \ 4 is integer division, so when doo is not a multiple of 4 the remainder is
            ' dropped. doo = 18 gives 4 entries, the same as doo = 16.
            For r = 1 To (doo \ 4)
                SheetLayout.Layout5x2(1, r) = (2 * r - 2) + 1
                SheetLayout.Layout5x2(2, r) = (2 * r - 2) + 2
                SheetLayout.Layout5x2(3, r) = doo - (2 * r - 2) - 1
                SheetLayout.Layout5x2(4, r) = doo - (2 * r - 2)

            Next
            ' Kratnosc here comes from LastMarkerIndex, not from doo, so the two must agree.
            ' LastMarkerIndex 32 gives 8, which needs doo of at least 32 for entry 8 to exist.
            Kratnosc = SheetLayout.LastMarkerIndex \ 4

        End If

        ' This option sizes Layout5x2 by SettingsFileWriter.Counter instead of by doo, so that
        ' shared value sets how many entries exist.
        If Form_Glowna.ButtonItem_SzytoKlejonaCyfra.Checked = True Then

            ' The pages are offset by od. With od = 5 and doo = 12, r = 1 gives 5, 6, 11, 12 and r
            ' = 2 gives 7, 8, 9, 10. Kratnosc is 8 \ 4 = 2.
            ReDim SheetLayout.Layout5x2(4, (SettingsFileWriter.Counter))

            For r = 1 To (SettingsFileWriter.Counter)
                SheetLayout.Layout5x2(1, r) = (2 * r - 2) + 0 + od
                SheetLayout.Layout5x2(2, r) = (2 * r - 2) + 1 + od
                SheetLayout.Layout5x2(3, r) = doo - (2 * r - 2) - 1
                SheetLayout.Layout5x2(4, r) = doo - (2 * r - 2)

            Next
            ' Kratnosc counts the whole groups of four pages in od to doo and drops any remainder.
            ' With od = 5 and doo = 14 the 10 pages give 10 \ 4 = 2.
            Kratnosc = ((doo - od) + 1) \ 4
            ' With ScaleFactor reset to 1, the loop starts at entry 1 whatever od is. od enters
            ' only through the page numbers stored above.
            SheetLayout.ScaleFactor = 1

        End If

        If Form_Glowna.ButtonItem_KartyPowieloneK.Checked = True Then

            ' This uses the same formula as KartyPowielone, over doo \ 2 entries. With doo = 8 the
            ' entries are (1,2,7,8), (3,4,5,6), (5,6,3,4) and (7,8,1,2).
            ReDim SheetLayout.Layout5x2(4, (doo \ 2))


            ' This builds doo \ 2 entries, twice as many as KartyPowielone, and the later entries
            ' repeat the same pages in reversed pairs, as the doo = 8 example shows.
            For r = 1 To (doo \ 2)
                SheetLayout.Layout5x2(1, r) = (2 * r - 2) + 1
                SheetLayout.Layout5x2(2, r) = (2 * r - 2) + 2
                SheetLayout.Layout5x2(3, r) = (doo - (2 * r - 2)) - 1
                SheetLayout.Layout5x2(4, r) = doo - (2 * r - 2)
            Next

            ' Kratnosc equals the entry count, so with od = 1 every entry is visited. With od = 3
            ' and doo = 8, only entries 3 and 4 produce rows.
            Kratnosc = doo \ 2

        End If

        ' The loop starts at ScaleFactor, which is od unless SzytoKlejonaCyfra reset it to 1, and
        ' it reads Layout5x2(…, r). Kratnosc must therefore not exceed the second bound of the
        ' last ReDim, or the read goes out of range. If no option is checked, Kratnosc stays 0 and
        ' the loop runs only when ScaleFactor is 0 or below.
        For r = SheetLayout.ScaleFactor To Kratnosc

            ' Each entry yields a pair of rows. When Kratnosc − ScaleFactor + 1 is positive, the
            ' sub adds twice that many rows to each grid. KartyPowielone with od = 1 and
            ' LastMarkerIndex 32 adds 16.
            For d = 1 To 2

                Form_Glowna.DataGridView_Skladka_M.RowCount = Form_Glowna.DataGridView_Skladka_M.RowCount + 1
                Form_Glowna.DataGridView_Obroty_M.RowCount = Form_Glowna.DataGridView_Obroty_M.RowCount + 1

                ' When the new row is the first in the grid, the fold code is the placeholder text
                ' nr_nacieciaA. Val of that text is 0, so a following d = 2 row gets 0 and the
                ' next d = 1 row gets 1.
                If Form_Glowna.DataGridView_Skladka_M.RowCount = 1 Then
                    Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(110510)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = Form_Glowna.DataGridView_Skladka_M.RowCount
                    Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(110528)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = "nr_nacieciaA"
                Else
                    Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(110510)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = Form_Glowna.DataGridView_Skladka_M.RowCount
                    ' Val reads only the leading number of the previous cell, so any text after
                    ' the digits is dropped. A d = 1 row adds one, and the d = 2 row repeats it,
                    ' so each pair shares one fold code.
                    If d = 1 Then Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(110528)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = Val(Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(110528)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 2)).Value) + 1
                    If d = 2 Then Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(110528)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = Val(Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(110528)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 2)).Value)
                    ' With SzytoKlejonaCyfra, both rows of a pair take the entry index r as their
                    ' fold code instead.
                    If Form_Glowna.ButtonItem_SzytoKlejonaCyfra.Checked = True Then Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(110528)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = r
                End If


                ' Uwagi gets SK alone when KorektaWys is True. Otherwise the txtNskladka text is
                ' appended.
                If KorektaWys = True Then Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(60008)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = SK Else Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(60008)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = SK & Messages.txtNskladka
                Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(106292)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = True
                ' The column named by LookupText(56664) holds d here, so the two rows of a pair
                ' carry 1 and 2 there.
                Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(56664)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = d
                Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(56644)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = "ARKUSZE"

                ' Both modes are handled alike in this sub. If Naswietlarkaa(0) is neither "2" nor
                ' "22", or ModeName matches neither text, the page cells get no values and keep
                ' their default colour, although the row is still added.
                If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(28476) Or ImpositionHelper.ModeName = Resources2.StringTable.LookupText(17202) Then

                    ' With doo = 16 and r = 1, the d = 1 row gets cell 1 = 16 and cell 2 = 1, and
                    ' the d = 2 row gets cell 1 = 2 and cell 2 = 15.
                    If SheetLayout.Naswietlarkaa(0) = "2" Then
                        If d = 1 Then
                            Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.BackColor = Color.Goldenrod
                            Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.BackColor = Color.Gold
                            Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = SheetLayout.Layout5x2(4, r)
                            Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = SheetLayout.Layout5x2(1, r)
                            Form_Glowna.DataGridView_Obroty_M.Item((Form_Glowna.DataGridView_Obroty_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Obroty_M.RowCount - 1)).Value = 0
                            Form_Glowna.DataGridView_Obroty_M.Item((Form_Glowna.DataGridView_Obroty_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Obroty_M.RowCount - 1)).Value = 0

                        End If
                        If d = 2 Then
                            Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.BackColor = Color.Gold
                            Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.BackColor = Color.Goldenrod
                            Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = SheetLayout.Layout5x2(2, r)
                            Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = SheetLayout.Layout5x2(3, r)
                            Form_Glowna.DataGridView_Obroty_M.Item((Form_Glowna.DataGridView_Obroty_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Obroty_M.RowCount - 1)).Value = 0
                            Form_Glowna.DataGridView_Obroty_M.Item((Form_Glowna.DataGridView_Obroty_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Obroty_M.RowCount - 1)).Value = 0

                        End If

                    End If

                    ' The colours set first apply to d = 1, and d = 2 swaps them. With doo = 16
                    ' and r = 1, d = 1 gets 1 and 16, and d = 2 gets 15 and 2.
                    If SheetLayout.Naswietlarkaa(0) = "22" Then

                        Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.BackColor = Color.Gold
                        Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.BackColor = Color.Goldenrod

                        If d = 1 Then
                            Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = SheetLayout.Layout5x2(1, r)
                            Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = SheetLayout.Layout5x2(4, r)
                            Form_Glowna.DataGridView_Obroty_M.Item((Form_Glowna.DataGridView_Obroty_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Obroty_M.RowCount - 1)).Value = 18
                            Form_Glowna.DataGridView_Obroty_M.Item((Form_Glowna.DataGridView_Obroty_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Obroty_M.RowCount - 1)).Value = 18

                        End If
                        If d = 2 Then
                            Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.BackColor = Color.Goldenrod
                            Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.BackColor = Color.Gold
                            Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = SheetLayout.Layout5x2(3, r)
                            Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = SheetLayout.Layout5x2(2, r)
                            Form_Glowna.DataGridView_Obroty_M.Item((Form_Glowna.DataGridView_Obroty_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Obroty_M.RowCount - 1)).Value = 18
                            Form_Glowna.DataGridView_Obroty_M.Item((Form_Glowna.DataGridView_Obroty_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Obroty_M.RowCount - 1)).Value = 18

                        End If

                    End If

                End If


                ' The selection colours are copied last, after d and the code have set the
                ' backgrounds, so a selected row keeps the same Gold and Goldenrod pattern.
                For b = 1 To (SheetLayout.SignatureSize / 2)

                    Form_Glowna.DataGridView_Skladka_M.Item(SheetLayout.PageColumnName(b), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.SelectionBackColor = Form_Glowna.DataGridView_Skladka_M.Item(SheetLayout.PageColumnName(b), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.BackColor
                    Form_Glowna.DataGridView_Skladka_M.Item(SheetLayout.PageColumnName(b), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.SelectionForeColor = Color.Black

                Next


            Next

        Next

    End Sub


    ''' <summary>
    ''' This adds two rows per page pair. The d = 1 row carries page c in both cells and the d = 2
    ''' row carries page c + 1. The page range comes from the checked option.
    ''' </summary>
    Sub AddDuplicatedPages()

        ' StronyPowielone covers every page from 1 to LastMarkerIndex. With 32 the loop runs c =
        ' 1, 3, …, 31 and adds 32 rows to each grid.
        If Form_Glowna.ButtonItem_StronyPowielone.Checked = True Then
            SheetLayout.ScaleFactor = 1 'PAGESTART
            SheetLayout.RowSpacing = SheetLayout.LastMarkerIndex ' PAGEEND

        End If

        If Form_Glowna.ButtonItem_KlejonaANA.Checked = True Then
            ' This centres BackPageCount pages in the LastMarkerIndex range. For 32 and 4 it gives
            ' 15 to 18. KlejonaANA overrides StronyPowielone when both are checked. When neither
            ' is checked, the earlier values stand.
            SheetLayout.ScaleFactor = (SheetLayout.LastMarkerIndex / 2) - (SheetLayout.BackPageCount / 2) + 1 ' PAGESTART
            SheetLayout.RowSpacing = SheetLayout.ScaleFactor + SheetLayout.BackPageCount - 1 ' PAGEEND

        End If

        ' c is the first page of each pair, d picks the row within the pair, and b drives the
        ' selection-colour pass.
        Dim c As Integer = 0
        Dim b As Integer = 0
        Dim d As Integer = 0

        ' With Step 2 each c covers pages c and c + 1. The range 15 to 18 yields rows for 15, 16,
        ' 17 and 18.
        For c = SheetLayout.ScaleFactor To SheetLayout.RowSpacing Step 2

            ' The d = 1 row writes page c and the d = 2 row writes page c + 1, so each pass of c
            ' adds two rows. When the range has an odd length, the last c still produces a d = 2
            ' row, so 1 to 5 writes pages 1 through 6 in the modes that write pages.
            For d = 1 To 2

                Form_Glowna.DataGridView_Skladka_M.RowCount = Form_Glowna.DataGridView_Skladka_M.RowCount + 1
                Form_Glowna.DataGridView_Obroty_M.RowCount = Form_Glowna.DataGridView_Obroty_M.RowCount + 1

                Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(106292)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = True
                Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(110510)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = Form_Glowna.DataGridView_Skladka_M.RowCount
                ' d goes into the column named by LookupText(56664), as in AddDuplicatedCards.
                Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(56664)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = d

                ' On an empty grid the first row gets nr_nacieciaA, and Val turns it into 0. The
                ' first pair therefore ends up as nr_nacieciaA and 0, and the following pairs get
                ' 1 and 1, then 2 and 2, and so on.
                If Form_Glowna.DataGridView_Skladka_M.RowCount = 1 Then
                    Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(110510)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = Form_Glowna.DataGridView_Skladka_M.RowCount
                    Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(110528)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = "nr_nacieciaA"
                Else
                    Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(110510)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = Form_Glowna.DataGridView_Skladka_M.RowCount
                    Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(110528)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = Val(Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(110528)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 2)).Value)

                    ' This overwrites the value just set on the line above: d = 1 adds one, and d
                    ' = 2 keeps the fold code of the row before it.
                    If d = 1 Then Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(110528)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = Val(Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(110528)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 2)).Value) + 1
                    If d = 2 Then Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(110528)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = Val(Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(110528)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 2)).Value)

                End If

                Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(56644)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = "POZYTIV"
                ' Page cells 1 and 2 are Gold on every row this sub adds, set before any mode
                ' check, so rows whose pages stay empty are coloured too.
                Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.BackColor = Color.Gold
                Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.BackColor = Color.Gold

                ' For mode 28476, page numbers are written whatever Naswietlarkaa(0) holds. The Obroty
                ' cells are set only for "2" and "101".
                If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(28476) Then

                    ' The d = 1 row puts page c in both cells, for example 15 and 15 for c = 15.
                    ' In this mode the pages do not depend on Naswietlarkaa(0).
                    If d = 1 Then
                        Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = c
                        Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = c
                        ' Select Case compares the strings exactly. Any code other than "2" or
                        ' "101" leaves the row's Obroty cells empty.
                        Select Case SheetLayout.Naswietlarkaa(0)
                            Case "2"
                                ' With "2" the d = 1 row gets 18 in cell 1 and 0 in cell 2, and
                                ' the d = 2 row below gets the reverse, 0 and 18.
                                Form_Glowna.DataGridView_Obroty_M.Item((Form_Glowna.DataGridView_Obroty_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Obroty_M.RowCount - 1)).Value = 18
                                Form_Glowna.DataGridView_Obroty_M.Item((Form_Glowna.DataGridView_Obroty_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Obroty_M.RowCount - 1)).Value = 0
                            Case "101"
                                Form_Glowna.DataGridView_Obroty_M.Item((Form_Glowna.DataGridView_Obroty_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Obroty_M.RowCount - 1)).Value = 0
                                Form_Glowna.DataGridView_Obroty_M.Item((Form_Glowna.DataGridView_Obroty_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Obroty_M.RowCount - 1)).Value = 0
                        End Select
                    End If

                    ' The d = 2 row uses c + 1, so for c = 15 both cells get 16.
                    If d = 2 Then
                        Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = c + 1
                        Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = c + 1
                        Select Case SheetLayout.Naswietlarkaa(0)
                            Case "2"
                                Form_Glowna.DataGridView_Obroty_M.Item((Form_Glowna.DataGridView_Obroty_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Obroty_M.RowCount - 1)).Value = 0
                                Form_Glowna.DataGridView_Obroty_M.Item((Form_Glowna.DataGridView_Obroty_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Obroty_M.RowCount - 1)).Value = 18
                            Case "101"
                                Form_Glowna.DataGridView_Obroty_M.Item((Form_Glowna.DataGridView_Obroty_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Obroty_M.RowCount - 1)).Value = 0
                                Form_Glowna.DataGridView_Obroty_M.Item((Form_Glowna.DataGridView_Obroty_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Obroty_M.RowCount - 1)).Value = 0
                        End Select
                    End If

                End If


                If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(17202) Then

                    ' For mode 17202, page numbers and Obroty values are written only for "2" and
                    ' "101". Any other code leaves the row's page cells 1 and 2 empty.
                    Select Case SheetLayout.Naswietlarkaa(0)
                        ' With "2" both rows of a pair get 91 and 27. In mode 28476, by contrast,
                        ' the values depend on d.
                        Case "2"
                            If d = 1 Then
                                Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = c
                                Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = c
                                Form_Glowna.DataGridView_Obroty_M.Item((Form_Glowna.DataGridView_Obroty_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Obroty_M.RowCount - 1)).Value = 91
                                Form_Glowna.DataGridView_Obroty_M.Item((Form_Glowna.DataGridView_Obroty_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Obroty_M.RowCount - 1)).Value = 27
                            End If
                            If d = 2 Then
                                Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = c + 1
                                Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = c + 1
                                Form_Glowna.DataGridView_Obroty_M.Item((Form_Glowna.DataGridView_Obroty_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Obroty_M.RowCount - 1)).Value = 91
                                Form_Glowna.DataGridView_Obroty_M.Item((Form_Glowna.DataGridView_Obroty_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Obroty_M.RowCount - 1)).Value = 27
                            End If
                        ' With "101" the d = 1 row gets 27 in both Obroty cells, and the d = 2 row
                        ' gets 91 in both.
                        Case "101"
                            If d = 1 Then
                                Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = c
                                Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = c
                                Form_Glowna.DataGridView_Obroty_M.Item((Form_Glowna.DataGridView_Obroty_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Obroty_M.RowCount - 1)).Value = 27
                                Form_Glowna.DataGridView_Obroty_M.Item((Form_Glowna.DataGridView_Obroty_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Obroty_M.RowCount - 1)).Value = 27
                            End If
                            If d = 2 Then
                                Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = c + 1
                                Form_Glowna.DataGridView_Skladka_M.Item((Form_Glowna.DataGridView_Skladka_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Value = c + 1
                                Form_Glowna.DataGridView_Obroty_M.Item((Form_Glowna.DataGridView_Obroty_M.Columns(Resources2.StringTable.LookupText(15130)).Index), (Form_Glowna.DataGridView_Obroty_M.RowCount - 1)).Value = 91
                                Form_Glowna.DataGridView_Obroty_M.Item((Form_Glowna.DataGridView_Obroty_M.Columns(Resources2.StringTable.LookupText(15146)).Index), (Form_Glowna.DataGridView_Obroty_M.RowCount - 1)).Value = 91
                            End If
                    End Select

                End If


                ' This runs last for each row, so the selection colour copies the Gold set on page
                ' cells 1 and 2 above.
                For b = 1 To (SheetLayout.SignatureSize / 2)

                    Form_Glowna.DataGridView_Skladka_M.Item(SheetLayout.PageColumnName(b), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.SelectionBackColor = Form_Glowna.DataGridView_Skladka_M.Item(SheetLayout.PageColumnName(b), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.BackColor
                    Form_Glowna.DataGridView_Skladka_M.Item(SheetLayout.PageColumnName(b), (Form_Glowna.DataGridView_Skladka_M.RowCount - 1)).Style.SelectionForeColor = Color.Black

                Next

            Next

        Next

    End Sub

    ''' <summary>
    ''' The two leftover pages of a 4-page signature: one summary row, called as the other sizes
    ''' call their two-page row.
    ''' </summary>
    Sub FillAlternatePages()
        ' od = 1 makes FillSummaryRows set Counter to 0, so the row's page cells get 1 and 2 in
        ' the order that ModeName and Naswietlarkaa(0) choose, for example 2 then 1 for "2". The
        ' integer 1 passed for SK and AOONA becomes the string "1" in the fold-code column and in
        ' the LookupText(60008) column.
        FillSummaryRows(1, 1, 1, 1, Resources2.StringTable.LookupText(117164))
    End Sub

End Module
End Namespace
