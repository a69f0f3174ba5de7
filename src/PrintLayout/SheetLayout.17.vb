' Builds the rows of two paired grids that show, for each sheet and each of its two sides, which
' page numbers fall in which position. Positions for the page range come from a table picked by
' SignatureSize, one table column per sheet. They are sorted and then reordered through
' ColorIndexes into GroupMinimums. Each sheet adds two rows to DataGridView_Skladka_M and two
' matching rows to DataGridView_Obroty_M. Module arrays and ImpositionHelper fields carry the
' state, including ImpositionHelper.LoopIndex, which several loops use as their counter and which
' stays changed after the call.
Imports Imposition
Imports Resources2

Namespace PrintLayout
Partial Module SheetLayout
    '------- Zmienne dla Przeliczenia  -------------

    Sub PopulateGrid(ByVal firstPage As Integer, ByVal lastPage As Integer, ByVal sheetLabel As String, ByVal mode As String)
        ' Nothing happens unless output goes to PDF, and nothing happens when ComputeTables is
        ' below 1.
        If ImpositionHelper.OutputIsPdf Then
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            Dim side As Integer
            Dim idx As Integer
            Dim sheet As Integer
            Dim rowCount As Integer
            idx = 0
            ImpositionHelper.ReverseOrder = False

            ' ReDim gives slots 0..SignatureSize filled with zeros; the loops below use only slots
            ' 1..SignatureSize.
            ReDim ImpositionHelper.ColumnLineCodes(SignatureSize)
            ReDim GroupMinimums(SignatureSize)
            Dim pageCount As Integer

            ' Counts both ends of the range, so pages 17 to 48 give 32.
            pageCount = lastPage - firstPage + 1
            Counter = 0

            If ComputeTables >= 1 Then
                ReDim BaseValues(pageCount)
                ' pageCount / 2 is a Double, so the bound is rounded to an Integer: with 10 pages,
                ' Layout4x2 gets a second bound of 10/3 = 3.33, which becomes 3.
                ReDim Layout3x2(2, ((pageCount / 2)))
                ReDim Layout4x2(3, ((pageCount / 3)))
                ReDim Layout5x2(4, ((pageCount / 4)))

                ReDim Layout7x2(6, ((pageCount / 6)))
                ReDim Layout9x2(8, ((pageCount / 8)))
                ReDim DodecaTable(12, ((pageCount / 12)))
                ReDim Layout17x2(16, ((pageCount / 16)))
                ReDim IcosaTable(24, ((pageCount / 24)))
                sheet = 0
                idx = 1
                rowCount = 0

                ' ReDim has just zeroed every table, so whatever the sheet loop reads from them is
                ' written after this point. Both mode strings take the same path here and in the
                ' count steps below.
                If mode = StringTable.LookupText(117164) Then
                    FillSymmetricPositions(pageCount)
                End If

                If mode = StringTable.LookupText(117176) Then
                    FillSymmetricPositions(pageCount)
                End If

                Dim order() As Integer
                ReDim order(SignatureSize)
                Dim lastIndex As Integer

                ' order becomes the inverse of ColorIndexes, with order(k) = idx where
                ' ColorIndexes(idx) = k. For ColorIndexes 2,3,1 this gives order 3,1,2. If a value
                ' repeats, the last idx wins, and a value that never appears leaves a 0.
                lastIndex = SignatureSize
                ImpositionHelper.LoopIndex = 1
                Do While ImpositionHelper.LoopIndex <= lastIndex
                    For idx = 1 To SignatureSize
                        If ColorIndexes(idx) = ImpositionHelper.LoopIndex Then
                            order(ImpositionHelper.LoopIndex) = idx
                        End If
                    Next
                    ImpositionHelper.LoopIndex = ImpositionHelper.LoopIndex + 1
                Loop


                '--------- ustalenie liczby kolumn --------------
                If mode = StringTable.LookupText(117164) Then
                    ' The * is evaluated before the \, so this is pageCount \ (SignatureSize * 2):
                    ' 32 pages with SignatureSize 8 give 32 \ 16 = 2.
                    Level9Count = pageCount \ SignatureSize * 2
                End If

                If mode = StringTable.LookupText(117176) Then
                    Level9Count = pageCount \ SignatureSize * 2
                End If

                Dim sheetTotal As Integer
                ' Integer division drops leftover pages, so 34 pages with SignatureSize 8 give 4
                ' sheets. If mode matches neither string, sheetTotal stays 0 and no rows are
                ' added.
                If mode = StringTable.LookupText(117164) Then
                    sheetTotal = pageCount \ SignatureSize
                End If
                If mode = StringTable.LookupText(117176) Then
                    sheetTotal = pageCount \ SignatureSize
                End If
                For sheet = 1 To sheetTotal
                    ' Copies column sheet of the matching table into slots 1..SignatureSize. For a
                    ' size not listed here, the codes from the previous sheet are kept.
                    If SignatureSize = 16 Then
                        For idx = 1 To 16
                            ImpositionHelper.ColumnLineCodes(idx) = Layout17x2(idx, sheet)
                        Next
                    ElseIf SignatureSize = 12 Then
                        For idx = 1 To 12
                            ImpositionHelper.ColumnLineCodes(idx) = DodecaTable(idx, sheet)
                        Next
                    ElseIf SignatureSize = 8 Then
                        For idx = 1 To 8
                            ImpositionHelper.ColumnLineCodes(idx) = Layout9x2(idx, sheet)
                        Next
                    ElseIf SignatureSize = 6 Then
                        For idx = 1 To 6
                            ImpositionHelper.ColumnLineCodes(idx) = Layout7x2(idx, sheet)
                        Next
                    ElseIf SignatureSize = 4 Then
                        For idx = 1 To 4
                            ImpositionHelper.ColumnLineCodes(idx) = Layout5x2(idx, sheet)
                        Next
                    ElseIf SignatureSize = 3 Then
                        For idx = 1 To 3
                            ImpositionHelper.ColumnLineCodes(idx) = Layout4x2(idx, sheet)
                        Next
                    ElseIf SignatureSize = 2 Then
                        For idx = 1 To 2
                            ImpositionHelper.ColumnLineCodes(idx) = Layout3x2(idx, sheet)
                        Next
                    ElseIf SignatureSize = 1 Then
                        ImpositionHelper.ColumnLineCodes(1) = BaseValues(sheet)
                    End If
                    ' The whole array is sorted, including slot 0. That slot holds 0, so as long
                    ' as the codes are not negative, slots 1..SignatureSize come out in ascending
                    ' order.
                    Array.Sort(ImpositionHelper.ColumnLineCodes)
                    ' Rows are added only when LayoutName matches this string. Otherwise the sheet
                    ' loop runs without any visible effect.
                    If ImpositionHelper.LayoutName = StringTable.LookupText(28476) Then
                        For side = 1 To 2
                            If side = 1 Then
                                Dim target, source As Integer
                                ' Because order inverts ColorIndexes, this sets GroupMinimums(t)
                                ' to the sorted code at ColorIndexes(t). With ColorIndexes 2,3,1
                                ' and sorted codes 5,9,14, GroupMinimums becomes 9,14,5. Side 2
                                ' reuses these values, so they must be computed first.
                                For target = 1 To SignatureSize
                                    For source = 1 To SignatureSize
                                        If order(source) = target Then
                                            GroupMinimums(target) = ImpositionHelper.ColumnLineCodes(source)

                                        End If
                                    Next

                                Next
                                ' One row is added to each grid together, and both are then
                                ' addressed at index rowCount - 1 of the Skladka grid. The two
                                ' grids must therefore keep the same number of rows.
                                Form_Glowna.DataGridView_Skladka_M.Rows.Add(1)
                                Form_Glowna.DataGridView_Obroty_M.Rows.Add(1)
                                rowCount = Form_Glowna.DataGridView_Skladka_M.Rows.Count

                                ' Column 0 takes the 1-based row number, and column 1 takes True.
                                Form_Glowna.DataGridView_Skladka_M(0, rowCount - 1).Value = rowCount 'Nr wiersza
                                Form_Glowna.DataGridView_Skladka_M(1, rowCount - 1).Value = True
                                Form_Glowna.DataGridView_Skladka_M(StringTable.LookupText(110528), rowCount - 1).Value = sheet
                                Form_Glowna.DataGridView_Skladka_M(StringTable.LookupText(56664), rowCount - 1).Value = side
                                Form_Glowna.DataGridView_Skladka_M(StringTable.LookupText(60008), rowCount - 1).Value = sheetLabel
                                Form_Glowna.DataGridView_Skladka_M(StringTable.LookupText(56644), rowCount - 1).Value = ImpositionHelper.PaperSizeName

                                For ImpositionHelper.LoopIndex = 1 To ((SignatureSize / 2))
                                    ' Codes are positions counted from 1 within the range, so
                                    ' adding firstPage - 1 turns them into real page numbers: code
                                    ' 3 with firstPage 17 gives page 19. The bound SignatureSize /
                                    ' 2 is rounded to an Integer, so SignatureSize 1 gives 0 and
                                    ' fills no columns.
                                    Form_Glowna.DataGridView_Skladka_M(PageColumnName(ImpositionHelper.LoopIndex), rowCount - 1).Value = GroupMinimums(ImpositionHelper.LoopIndex) + firstPage - 1
                                    Form_Glowna.DataGridView_Skladka_M(PageColumnName(ImpositionHelper.LoopIndex), rowCount - 1).Style.BackColor = RowColors(ImpositionHelper.LoopIndex)
                                    Form_Glowna.DataGridView_Skladka_M(PageColumnName(ImpositionHelper.LoopIndex), rowCount - 1).Style.SelectionBackColor = RowColors(ImpositionHelper.LoopIndex)
                                    Form_Glowna.DataGridView_Skladka_M(PageColumnName(ImpositionHelper.LoopIndex), rowCount - 1).Style.SelectionForeColor = Color.Black
                                    Form_Glowna.DataGridView_Obroty_M(PageColumnName(ImpositionHelper.LoopIndex), rowCount - 1).Value = GroupTotals(ImpositionHelper.LoopIndex)
                                Next
                            End If

                            ' Side 2 fills the same page columns with the second half of the
                            ' groups: with SignatureSize 8, side 1 shows groups 1 to 4 and side 2
                            ' shows groups 5 to 8.
                            If side = 2 Then
                                Form_Glowna.DataGridView_Skladka_M.Rows.Add(1)
                                Form_Glowna.DataGridView_Obroty_M.Rows.Add(1)
                                rowCount = Form_Glowna.DataGridView_Skladka_M.Rows.Count

                                Form_Glowna.DataGridView_Skladka_M(0, rowCount - 1).Value = rowCount 'Nr wiersza
                                Form_Glowna.DataGridView_Skladka_M(1, rowCount - 1).Value = True
                                Form_Glowna.DataGridView_Skladka_M(StringTable.LookupText(110528), rowCount - 1).Value = sheet
                                Form_Glowna.DataGridView_Skladka_M(StringTable.LookupText(56664), rowCount - 1).Value = side
                                Form_Glowna.DataGridView_Skladka_M(StringTable.LookupText(60008), rowCount - 1).Value = sheetLabel
                                Form_Glowna.DataGridView_Skladka_M(StringTable.LookupText(56644), rowCount - 1).Value = ImpositionHelper.PaperSizeName

                                For ImpositionHelper.LoopIndex = 1 To ((SignatureSize / 2))
                                    ' CInt turns the Double offset LoopIndex + SignatureSize / 2
                                    ' back into an array index, so LoopIndex 1 with SignatureSize
                                    ' 8 reads GroupMinimums(5).
                                    Form_Glowna.DataGridView_Skladka_M(PageColumnName(ImpositionHelper.LoopIndex), rowCount - 1).Value = GroupMinimums(CInt(ImpositionHelper.LoopIndex + SignatureSize / 2)) + firstPage - 1

                                    Form_Glowna.DataGridView_Skladka_M(PageColumnName(ImpositionHelper.LoopIndex), rowCount - 1).Style.BackColor = RowColors(CInt(ImpositionHelper.LoopIndex + SignatureSize / 2))
                                    Form_Glowna.DataGridView_Skladka_M(PageColumnName(ImpositionHelper.LoopIndex), rowCount - 1).Style.SelectionBackColor = RowColors(CInt(ImpositionHelper.LoopIndex + SignatureSize / 2))
                                    Form_Glowna.DataGridView_Skladka_M(PageColumnName(ImpositionHelper.LoopIndex), rowCount - 1).Style.SelectionForeColor = Color.Black
                                    Form_Glowna.DataGridView_Obroty_M(PageColumnName(ImpositionHelper.LoopIndex), rowCount - 1).Value = GroupTotals(CInt(ImpositionHelper.LoopIndex + SignatureSize / 2))
                                Next
                            End If
                        Next
                    End If
                Next
            End If
        End If

    End Sub

End Module
End Namespace
