' Rebuilds the preview data and the sheet-strip display for the form after placements change. Its
' one method first works on the sheet in ActiveSheetColumn. There it fills CellDrawColors and
' CellLabels from the CutPlacement arrays, following whichever layout toggle is checked, and
' copies colors between mirrored cells or between front and back faces. Next it clears placements
' that point past the end of the file list and marks each placed file and each used sheet. Last it
' redraws the sheet headings, widths, counters and button states, borrowing ActiveSheetColumn as a
' loop counter and restoring it at the end.
Imports Imposition.ImpositionHelper
Imports SettingsExport

Namespace Impozycjoner

    Partial Public Class Form_Glowna
        Inherits DevComponents.DotNetBar.Office2007RibbonForm

        ''' <summary>
        ''' Reads the shared placement arrays indexed (row, column, sheet, face) and the grid sizes
        ''' UsageRows and UsageColumns, and writes colors and labels indexed (row, column, face) for
        ''' the active sheet only. The later passes also change CutPlacementB for every sheet and
        ''' reset flags and headings across the whole strip, so one call keeps both grids in step
        ''' with the placement data.
        ''' </summary>
        Public Sub Podsumuj_skladke_I_KreatorFalse()
            ' Sheets are numbered from 1 while grid columns start at 0, so the first sheet has
            ' nothing to its left and the last has nothing to its right.
            If ActiveSheetColumn = 1 Then
                btn_KompletLeft.Enabled = False
            Else
                btn_KompletLeft.Enabled = True
            End If
            If ActiveSheetColumn = DGW_Arkusze.ColumnCount Then
                btn_KompletRight.Enabled = False
            Else
                btn_KompletRight.Enabled = True
            End If
            ' Arrow is shared by all cells and modes. Every filled cell reassigns it through one
            ' of the two complementary comparisons before the cell's label is built.
            Dim Arrow As String = ""
            ' Column 9 of each file row is reset here first. The marking pass near the end then
            ' writes a right arrow only into rows of files still placed on some sheet, so files
            ' that were removed lose their mark.
            For i = 0 To DGW_ListaPlikowI.Rows.Count - 1
                DGW_ListaPlikowI.Item(9, i).Value = Resources2.StringTable.LookupText(56794)
            Next
            ' The five layout toggles are checked one after another. The first draws each cell on
            ' its own, the next two mirror within face 0, and the last two pair face 0 with face
            ' 1.
            If ButtonX_Jednostronny.Checked = True Then
                For p = 1 To UsageColumns
                    For bok = 1 To UsageRows
                        ' CutPlacementB holds a 1-based row number in the file list, and 0 means
                        ' an empty slot. That is why every lookup into DGW_ListaPlikowI subtracts
                        ' 1.
                        ' A number past the list's end (rows just cut) counts as empty until the
                        ' cleanup further down clears it.
                        If CutPlacementB(bok, p, ActiveSheetColumn, 0) > 0 And CutPlacementB(bok, p, ActiveSheetColumn, 0) <= DGW_ListaPlikowI.RowCount Then
                            ' Sets black (all RGB components 0). This is written only in the
                            ' one-sided branch.
                            CellRgbColors(bok, p, 0) = New ceTe.DynamicPDF.RgbColor(0F, 0F, 0F)
                            ' Palette slots cycle every 25 files, for example file 27 gives
                            ' ((27-1) Mod 25) + 1 = 2, and file 25 gives slot 25, so indices stay
                            ' in 1..25.
                            CellDrawColors(bok, p, 0) = PaletteColors(((CutPlacementB(bok, p, ActiveSheetColumn, 0)) - 1) Mod 25 + 1)
                            ' Columns 3 and 4 of the placed file's row decide whether
                            ' CutPlacementA takes its E or its F value. The arrow is a right arrow
                            ' (U+2192) when this comparison leans the same way as HNetto against
                            ' VNetto, and an up arrow (U+2191) when they differ. Example: columns
                            ' 100 and 200 with HNetto 210 and VNetto 297 lean the same way, so A
                            ' comes from E and the arrow is a right arrow.
                            If CSng(DGW_ListaPlikowI.Item(3, CutPlacementB(bok, p, ActiveSheetColumn, 0) - 1).Value) <= CSng(DGW_ListaPlikowI.Item(4, CutPlacementB(bok, p, ActiveSheetColumn, 0) - 1).Value) Then
                                CutPlacementA(bok, p, ActiveSheetColumn, 0) = CutPlacementE(bok, p, ActiveSheetColumn, 0)
                                If NUD_HNetto_i.Value <= NUD_VNetto_i.Value Then
                                    Arrow = ChrW(8594)
                                Else
                                    Arrow = ChrW(8593)
                                End If
                            End If
                            ' Mirror of the test above. Exactly one of the two runs for any pair
                            ' of numeric values, so CutPlacementA and Arrow are always refreshed
                            ' for a filled cell.
                            If CSng(DGW_ListaPlikowI.Item(3, CutPlacementB(bok, p, ActiveSheetColumn, 0) - 1).Value) > CSng(DGW_ListaPlikowI.Item(4, CutPlacementB(bok, p, ActiveSheetColumn, 0) - 1).Value) Then
                                CutPlacementA(bok, p, ActiveSheetColumn, 0) = CutPlacementF(bok, p, ActiveSheetColumn, 0)
                                If NUD_HNetto_i.Value > NUD_VNetto_i.Value Then
                                    Arrow = ChrW(8594)
                                Else
                                    Arrow = ChrW(8593)
                                End If
                            End If
                            ' Filled-cell label is number, space, A, arrow, then the cut label.
                            ' File 3 with A "X" and cut label "L" gives "3 X→L".
                            CellLabels(bok, p, 0) = CutPlacementB(bok, p, ActiveSheetColumn, 0) & " " & CutPlacementA(bok, p, ActiveSheetColumn, 0) & Arrow & "" & CutLabels(bok, p, ActiveSheetColumn, 0)
                        Else
                            ' An empty cell is painted white and labelled with a placement value,
                            ' " | ", and its cut label. No file number appears, which tells it
                            ' apart from a filled cell.
                            CellDrawColors(bok, p, 0) = Color.White
                            If NUD_HNetto_i.Value > NUD_VNetto_i.Value Then
                                CellLabels(bok, p, 0) = CutPlacementH(bok, p, ActiveSheetColumn, 0) & " | " & CutLabels(bok, p, ActiveSheetColumn, 0)
                            End If
                            If NUD_HNetto_i.Value <= NUD_VNetto_i.Value Then
                                CellLabels(bok, p, 0) = CutPlacementG(bok, p, ActiveSheetColumn, 0) & " | " & CutLabels(bok, p, ActiveSheetColumn, 0)
                            End If
                            If NUD_HNetto_i.Value > NUD_VNetto_i.Value Then
                                CellLabels(bok, p, 0) = CutPlacementF(bok, p, ActiveSheetColumn, 0) & " | " & CutLabels(bok, p, ActiveSheetColumn, 0)
                            End If
                            If NUD_HNetto_i.Value <= NUD_VNetto_i.Value Then
                                CellLabels(bok, p, 0) = CutPlacementE(bok, p, ActiveSheetColumn, 0) & " | " & CutLabels(bok, p, ActiveSheetColumn, 0)
                            End If
                        End If
                    Next
                Next
            End If
            ' Mirrors rows within face 0: row r pairs with row UsageRows - r + 1. With 4 rows, 1
            ' pairs with 4 and 2 with 3.
            If ButtonX_DwustronnyNiepelnyB.Checked = True Then
                For p = 1 To UsageColumns
                    For bok = 1 To UsageRows
                        If CutPlacementB(bok, p, ActiveSheetColumn, 0) > 0 And CutPlacementB(bok, p, ActiveSheetColumn, 0) <= DGW_ListaPlikowI.RowCount Then
                            ' UsageRows / 2 is floating division, so with 5 rows the middle row 3
                            ' counts as the lower half and pairs with itself (5 - 3 + 1 = 3).
                            If bok <= UsageRows / 2 Then
                                CellDrawColors(bok, p, 0) = PaletteColors(((CutPlacementB(bok, p, ActiveSheetColumn, 0) - 1) Mod 25 + 1))
                                CellDrawColors(UsageRows - bok + 1, p, 0) = CellDrawColors(bok, p, 0)
                            End If
                            ' Because bok runs upward within each column, upper-half cells are
                            ' handled first and have already written their color into the lower
                            ' partner. A lower cell with a file is repainted only while still
                            ' white, which happens when its upper partner was empty, and the new
                            ' color is copied back up. Both partners then share one color.
                            If bok > UsageRows / 2 Then
                                If CellDrawColors(bok, p, 0) = Color.White Or CellDrawColors(bok, p, 0) = Color.White Then
                                    CellDrawColors(bok, p, 0) = PaletteColors(((CutPlacementB(bok, p, ActiveSheetColumn, 0) - 1) Mod 25 + 1))
                                    ' -(bok - UsageRows) + 1 is the same partner row as UsageRows
                                    ' - bok + 1.
                                    CellDrawColors(-(bok - UsageRows) + 1, p, 0) = CellDrawColors(bok, p, 0)
                                End If
                            End If
                            If CSng(DGW_ListaPlikowI.Item(3, CutPlacementB(bok, p, ActiveSheetColumn, 0) - 1).Value) <= CSng(DGW_ListaPlikowI.Item(4, CutPlacementB(bok, p, ActiveSheetColumn, 0) - 1).Value) Then
                                CutPlacementA(bok, p, ActiveSheetColumn, 0) = CutPlacementE(bok, p, ActiveSheetColumn, 0)
                                If NUD_HNetto_i.Value <= NUD_VNetto_i.Value Then
                                    Arrow = ChrW(8594)
                                Else
                                    Arrow = ChrW(8593)
                                End If
                            End If
                            If CSng(DGW_ListaPlikowI.Item(3, CutPlacementB(bok, p, ActiveSheetColumn, 0) - 1).Value) > CSng(DGW_ListaPlikowI.Item(4, CutPlacementB(bok, p, ActiveSheetColumn, 0) - 1).Value) Then
                                CutPlacementA(bok, p, ActiveSheetColumn, 0) = CutPlacementF(bok, p, ActiveSheetColumn, 0)
                                If NUD_HNetto_i.Value > NUD_VNetto_i.Value Then
                                    Arrow = ChrW(8594)
                                Else
                                    Arrow = ChrW(8593)
                                End If
                            End If
                            CellLabels(bok, p, 0) = CutPlacementB(bok, p, ActiveSheetColumn, 0) & " " & CutPlacementA(bok, p, ActiveSheetColumn, 0) & Arrow & "" & CutLabels(bok, p, ActiveSheetColumn, 0)
                        Else
                            ' An empty upper cell whites out itself and its lower partner. An
                            ' empty lower cell leaves its color alone, keeping what its upper
                            ' partner set.
                            If bok <= UsageRows / 2 Then
                                CellDrawColors(bok, p, 0) = Color.White
                                CellDrawColors(UsageRows - bok + 1, p, 0) = CellDrawColors(bok, p, 0)
                            End If
                            If NUD_HNetto_i.Value > NUD_VNetto_i.Value Then
                                CellLabels(bok, p, 0) = CutPlacementF(bok, p, ActiveSheetColumn, 0) & " | " & CutLabels(bok, p, ActiveSheetColumn, 0)
                            End If
                            If NUD_HNetto_i.Value <= NUD_VNetto_i.Value Then
                                CellLabels(bok, p, 0) = CutPlacementE(bok, p, ActiveSheetColumn, 0) & " | " & CutLabels(bok, p, ActiveSheetColumn, 0)
                            End If
                        End If
                    Next
                Next
            End If
            ' Same scheme as the row mirror above, but along columns. Column c pairs with
            ' UsageColumns - c + 1, and a middle column of an odd count pairs with itself.
            If ButtonX_DwustronnyNiepelnyC.Checked = True Then
                For p = 1 To UsageColumns
                    For bok = 1 To UsageRows
                        If CutPlacementB(bok, p, ActiveSheetColumn, 0) > 0 And CutPlacementB(bok, p, ActiveSheetColumn, 0) <= DGW_ListaPlikowI.RowCount Then
                            ' Left-half cells set the shared color first. A right-half cell with a
                            ' file repaints only if its left partner was empty, which left it
                            ' white.
                            If p <= UsageColumns / 2 Then
                                CellDrawColors(bok, p, 0) = PaletteColors(((CutPlacementB(bok, p, ActiveSheetColumn, 0) - 1) Mod 25 + 1))
                                CellDrawColors(bok, UsageColumns - p + 1, 0) = CellDrawColors(bok, p, 0)
                            End If
                            If p > UsageColumns / 2 Then
                                If CellDrawColors(bok, p, 0) = Color.White Or CellDrawColors(bok, p, 0) = Color.White Then
                                    CellDrawColors(bok, p, 0) = PaletteColors(((CutPlacementB(bok, p, ActiveSheetColumn, 0) - 1) Mod 25 + 1))
                                    CellDrawColors(bok, -(p - UsageColumns) + 1, 0) = CellDrawColors(bok, p, 0)
                                End If
                            End If
                            If CSng(DGW_ListaPlikowI.Item(3, CutPlacementB(bok, p, ActiveSheetColumn, 0) - 1).Value) <= CSng(DGW_ListaPlikowI.Item(4, CutPlacementB(bok, p, ActiveSheetColumn, 0) - 1).Value) Then
                                CutPlacementA(bok, p, ActiveSheetColumn, 0) = CutPlacementE(bok, p, ActiveSheetColumn, 0)
                                If NUD_HNetto_i.Value <= NUD_VNetto_i.Value Then
                                    Arrow = ChrW(8594)
                                Else
                                    Arrow = ChrW(8593)
                                End If
                            End If
                            If CSng(DGW_ListaPlikowI.Item(3, CutPlacementB(bok, p, ActiveSheetColumn, 0) - 1).Value) > CSng(DGW_ListaPlikowI.Item(4, CutPlacementB(bok, p, ActiveSheetColumn, 0) - 1).Value) Then
                                CutPlacementA(bok, p, ActiveSheetColumn, 0) = CutPlacementF(bok, p, ActiveSheetColumn, 0)
                                If NUD_HNetto_i.Value > NUD_VNetto_i.Value Then
                                    Arrow = ChrW(8594)
                                Else
                                    Arrow = ChrW(8593)
                                End If
                            End If
                            CellLabels(bok, p, 0) = CutPlacementB(bok, p, ActiveSheetColumn, 0) & " " & CutPlacementA(bok, p, ActiveSheetColumn, 0) & Arrow & "" & CutLabels(bok, p, ActiveSheetColumn, 0)
                        Else
                            ' Only an empty left-half cell whites out the pair. An empty
                            ' right-half cell keeps the color its left partner wrote.
                            If p <= UsageColumns / 2 Then
                                CellDrawColors(bok, p, 0) = Color.White
                                CellDrawColors(bok, UsageColumns - p + 1, 0) = CellDrawColors(bok, p, 0)
                            End If
                            If NUD_HNetto_i.Value > NUD_VNetto_i.Value Then
                                CellLabels(bok, p, 0) = CutPlacementF(bok, p, ActiveSheetColumn, 0) & " | " & CutLabels(bok, p, ActiveSheetColumn, 0)
                            End If
                            If NUD_HNetto_i.Value <= NUD_VNetto_i.Value Then
                                CellLabels(bok, p, 0) = CutPlacementE(bok, p, ActiveSheetColumn, 0) & " | " & CutLabels(bok, p, ActiveSheetColumn, 0)
                            End If
                        End If
                    Next
                Next
            End If
            ' Two-faced layout with row mirroring: front cell (r, c, face 0) pairs with back cell
            ' (UsageRows - r + 1, c, face 1). Each cell runs a front pass and then a back pass.
            If ButtonX_DwustronnyPelnyB.Checked = True Then
                For p = 1 To UsageColumns
                    For bok = 1 To UsageRows
                        If CutPlacementB(bok, p, ActiveSheetColumn, 0) > 0 And CutPlacementB(bok, p, ActiveSheetColumn, 0) <= DGW_ListaPlikowI.RowCount Then
                            ' A front cell with a file always takes its own palette color and
                            ' pushes it onto its back partner. When both faces hold files, the
                            ' pair shows the front file's color, because the back pass below only
                            ' repaints a white cell.
                            CellDrawColors(bok, p, 0) = PaletteColors(((CutPlacementB(bok, p, ActiveSheetColumn, 0) - 1) Mod 25 + 1))
                            CellDrawColors(UsageRows - bok + 1, p, 1) = CellDrawColors(bok, p, 0)
                            If CSng(DGW_ListaPlikowI.Item(3, CutPlacementB(bok, p, ActiveSheetColumn, 0) - 1).Value) <= CSng(DGW_ListaPlikowI.Item(4, CutPlacementB(bok, p, ActiveSheetColumn, 0) - 1).Value) Then
                                CutPlacementA(bok, p, ActiveSheetColumn, 0) = CutPlacementE(bok, p, ActiveSheetColumn, 0)
                                If NUD_HNetto_i.Value <= NUD_VNetto_i.Value Then
                                    Arrow = ChrW(8594)
                                Else
                                    Arrow = ChrW(8593)
                                End If
                            End If
                            If CSng(DGW_ListaPlikowI.Item(3, CutPlacementB(bok, p, ActiveSheetColumn, 0) - 1).Value) > CSng(DGW_ListaPlikowI.Item(4, CutPlacementB(bok, p, ActiveSheetColumn, 0) - 1).Value) Then
                                CutPlacementA(bok, p, ActiveSheetColumn, 0) = CutPlacementF(bok, p, ActiveSheetColumn, 0)
                                If NUD_HNetto_i.Value > NUD_VNetto_i.Value Then
                                    Arrow = ChrW(8594)
                                Else
                                    Arrow = ChrW(8593)
                                End If
                            End If
                            CellLabels(bok, p, 0) = CutPlacementB(bok, p, ActiveSheetColumn, 0) & " " & CutPlacementA(bok, p, ActiveSheetColumn, 0) & Arrow & "" & CutLabels(bok, p, ActiveSheetColumn, 0)
                        Else
                            ' An empty front cell borrows the color of its back partner when that
                            ' partner holds a file, painting the partner first. With neither face
                            ' filled, the front cell goes white.
                            If CutPlacementB(UsageRows - bok + 1, p, ActiveSheetColumn, 1) > 0 Then
                                CellDrawColors(UsageRows - bok + 1, p, 1) = PaletteColors(((CutPlacementB(UsageRows - bok + 1, p, ActiveSheetColumn, 1) - 1) Mod 25 + 1))
                                CellDrawColors(bok, p, 0) = CellDrawColors(UsageRows - bok + 1, p, 1)
                            Else
                                CellDrawColors(bok, p, 0) = Color.White
                            End If
                            If NUD_HNetto_i.Value > NUD_VNetto_i.Value Then
                                CellLabels(bok, p, 0) = CutPlacementF(bok, p, ActiveSheetColumn, 0) & " | " & CutLabels(bok, p, ActiveSheetColumn, 0)
                            End If
                            If NUD_HNetto_i.Value <= NUD_VNetto_i.Value Then
                                CellLabels(bok, p, 0) = CutPlacementE(bok, p, ActiveSheetColumn, 0) & " | " & CutLabels(bok, p, ActiveSheetColumn, 0)
                            End If
                        End If
                        ' Back-face pass for the same row and column, using face index 1 for the
                        ' placement, A value and label. The guard mirrors the front's, so a number
                        ' past the list's end counts as empty.
                        If CutPlacementB(bok, p, ActiveSheetColumn, 1) > 0 And CutPlacementB(bok, p, ActiveSheetColumn, 1) <= DGW_ListaPlikowI.RowCount Then
                            ' Repaints only a still-white back cell, that is one whose front
                            ' partner had no file. The color is then copied to that front partner
                            ' so both faces match.
                            If CellDrawColors(bok, p, 1) = Color.White Or CellDrawColors(bok, p, 1) = Color.White Then
                                CellDrawColors(bok, p, 1) = PaletteColors(((CutPlacementB(bok, p, ActiveSheetColumn, 1) - 1) Mod 25 + 1))
                                CellDrawColors(-(bok - UsageRows) + 1, p, 0) = CellDrawColors(bok, p, 1)
                            End If

                            If CSng(DGW_ListaPlikowI.Item(3, CutPlacementB(bok, p, ActiveSheetColumn, 1) - 1).Value) <= CSng(DGW_ListaPlikowI.Item(4, CutPlacementB(bok, p, ActiveSheetColumn, 1) - 1).Value) Then
                                CutPlacementA(bok, p, ActiveSheetColumn, 1) = CutPlacementE(bok, p, ActiveSheetColumn, 1)
                                If NUD_HNetto_i.Value <= NUD_VNetto_i.Value Then
                                    Arrow = ChrW(8594)
                                Else
                                    Arrow = ChrW(8593)
                                End If
                            End If
                            If CSng(DGW_ListaPlikowI.Item(3, CutPlacementB(bok, p, ActiveSheetColumn, 1) - 1).Value) > CSng(DGW_ListaPlikowI.Item(4, CutPlacementB(bok, p, ActiveSheetColumn, 1) - 1).Value) Then
                                CutPlacementA(bok, p, ActiveSheetColumn, 1) = CutPlacementF(bok, p, ActiveSheetColumn, 1)
                                If NUD_HNetto_i.Value > NUD_VNetto_i.Value Then
                                    Arrow = ChrW(8594)
                                Else
                                    Arrow = ChrW(8593)
                                End If
                            End If
                            CellLabels(bok, p, 1) = CutPlacementB(bok, p, ActiveSheetColumn, 1) & " " & CutPlacementA(bok, p, ActiveSheetColumn, 1) & Arrow & "" & CutLabels(bok, p, ActiveSheetColumn, 1)
                        Else
                            ' An empty back cell copies the color of its front partner if that
                            ' partner holds a file, otherwise it is white. The front partner's
                            ' color was set in an earlier or the current iteration of this same
                            ' pass.
                            If CutPlacementB(-(bok - UsageRows) + 1, p, ActiveSheetColumn, 0) > 0 Then
                                CellDrawColors(bok, p, 1) = CellDrawColors(-(bok - UsageRows) + 1, p, 0)
                            Else
                                CellDrawColors(bok, p, 1) = Color.White
                            End If

                            If NUD_HNetto_i.Value > NUD_VNetto_i.Value Then
                                CellLabels(bok, p, 1) = CutPlacementH(bok, p, ActiveSheetColumn, 1) & " | " & CutLabels(bok, p, ActiveSheetColumn, 1)
                            End If
                            If NUD_HNetto_i.Value <= NUD_VNetto_i.Value Then
                                CellLabels(bok, p, 1) = CutPlacementG(bok, p, ActiveSheetColumn, 1) & " | " & CutLabels(bok, p, ActiveSheetColumn, 1)
                            End If
                            If NUD_HNetto_i.Value > NUD_VNetto_i.Value Then
                                CellLabels(bok, p, 1) = CutPlacementF(bok, p, ActiveSheetColumn, 1) & " | " & CutLabels(bok, p, ActiveSheetColumn, 1)
                            End If
                            If NUD_HNetto_i.Value <= NUD_VNetto_i.Value Then
                                CellLabels(bok, p, 1) = CutPlacementE(bok, p, ActiveSheetColumn, 1) & " | " & CutLabels(bok, p, ActiveSheetColumn, 1)
                            End If
                        End If
                    Next
                Next
            End If
            ' Same front/back pairing as the block above, but mirrored across columns: front (r,
            ' c, 0) pairs with back (r, UsageColumns - c + 1, 1).
            If ButtonX_DwustronnyPelnyC.Checked = True Then
                For p = 1 To UsageColumns
                    For bok = 1 To UsageRows
                        If CutPlacementB(bok, p, ActiveSheetColumn, 0) > 0 And CutPlacementB(bok, p, ActiveSheetColumn, 0) <= DGW_ListaPlikowI.RowCount Then
                            CellDrawColors(bok, p, 0) = PaletteColors(((CutPlacementB(bok, p, ActiveSheetColumn, 0) - 1) Mod 25 + 1))
                            ' The front file's color is written to the back partner in the
                            ' mirrored column. The back pass later keeps it because that cell is
                            ' no longer white.
                            CellDrawColors(bok, UsageColumns - p + 1, 1) = CellDrawColors(bok, p, 0)
                            If CSng(DGW_ListaPlikowI.Item(3, CutPlacementB(bok, p, ActiveSheetColumn, 0) - 1).Value) <= CSng(DGW_ListaPlikowI.Item(4, CutPlacementB(bok, p, ActiveSheetColumn, 0) - 1).Value) Then
                                CutPlacementA(bok, p, ActiveSheetColumn, 0) = CutPlacementE(bok, p, ActiveSheetColumn, 0)
                                If NUD_HNetto_i.Value <= NUD_VNetto_i.Value Then
                                    Arrow = ChrW(8594)
                                Else
                                    Arrow = ChrW(8593)
                                End If
                            End If
                            If CSng(DGW_ListaPlikowI.Item(3, CutPlacementB(bok, p, ActiveSheetColumn, 0) - 1).Value) > CSng(DGW_ListaPlikowI.Item(4, CutPlacementB(bok, p, ActiveSheetColumn, 0) - 1).Value) Then
                                CutPlacementA(bok, p, ActiveSheetColumn, 0) = CutPlacementF(bok, p, ActiveSheetColumn, 0)
                                If NUD_HNetto_i.Value > NUD_VNetto_i.Value Then
                                    Arrow = ChrW(8594)
                                Else
                                    Arrow = ChrW(8593)
                                End If
                            End If
                            CellLabels(bok, p, 0) = CutPlacementB(bok, p, ActiveSheetColumn, 0) & " " & CutPlacementA(bok, p, ActiveSheetColumn, 0) & Arrow & "" & CutLabels(bok, p, ActiveSheetColumn, 0)
                        Else
                            ' An empty front cell takes its color from the back cell in the
                            ' mirrored column when that holds a file, and is white otherwise.
                            If CutPlacementB(bok, UsageColumns - p + 1, ActiveSheetColumn, 1) > 0 Then
                                CellDrawColors(bok, UsageColumns - p + 1, 1) = PaletteColors(((CutPlacementB(bok, UsageColumns - p + 1, ActiveSheetColumn, 1) - 1) Mod 25 + 1))
                                CellDrawColors(bok, p, 0) = CellDrawColors(bok, UsageColumns - p + 1, 1)
                            Else
                                CellDrawColors(bok, p, 0) = Color.White
                            End If

                            If NUD_HNetto_i.Value > NUD_VNetto_i.Value Then
                                CellLabels(bok, p, 0) = CutPlacementF(bok, p, ActiveSheetColumn, 0) & " | " & CutLabels(bok, p, ActiveSheetColumn, 0)
                            End If
                            If NUD_HNetto_i.Value <= NUD_VNetto_i.Value Then
                                CellLabels(bok, p, 0) = CutPlacementE(bok, p, ActiveSheetColumn, 0) & " | " & CutLabels(bok, p, ActiveSheetColumn, 0)
                            End If
                        End If
                        ' Back-face pass for the column-mirrored layout, the same steps as the
                        ' row-mirrored back pass but with the partner at column UsageColumns - p +
                        ' 1 on face 0.
                        If CutPlacementB(bok, p, ActiveSheetColumn, 1) > 0 And CutPlacementB(bok, p, ActiveSheetColumn, 1) <= DGW_ListaPlikowI.RowCount Then
                            If CellDrawColors(bok, p, 1) = Color.White Or CellDrawColors(bok, p, 1) = Color.White Then
                                CellDrawColors(bok, p, 1) = PaletteColors(((CutPlacementB(bok, p, ActiveSheetColumn, 1) - 1) Mod 25 + 1))
                                CellDrawColors(bok, UsageColumns - p + 1, 0) = CellDrawColors(bok, p, 1)
                            End If
                            If CSng(DGW_ListaPlikowI.Item(3, CutPlacementB(bok, p, ActiveSheetColumn, 1) - 1).Value) <= CSng(DGW_ListaPlikowI.Item(4, CutPlacementB(bok, p, ActiveSheetColumn, 1) - 1).Value) Then
                                CutPlacementA(bok, p, ActiveSheetColumn, 1) = CutPlacementE(bok, p, ActiveSheetColumn, 1)
                                If NUD_HNetto_i.Value <= NUD_VNetto_i.Value Then
                                    Arrow = ChrW(8594)
                                Else
                                    Arrow = ChrW(8593)
                                End If
                            End If
                            If CSng(DGW_ListaPlikowI.Item(3, CutPlacementB(bok, p, ActiveSheetColumn, 1) - 1).Value) > CSng(DGW_ListaPlikowI.Item(4, CutPlacementB(bok, p, ActiveSheetColumn, 1) - 1).Value) Then
                                CutPlacementA(bok, p, ActiveSheetColumn, 1) = CutPlacementF(bok, p, ActiveSheetColumn, 1)
                                If NUD_HNetto_i.Value > NUD_VNetto_i.Value Then
                                    Arrow = ChrW(8594)
                                Else
                                    Arrow = ChrW(8593)
                                End If
                            End If
                            CellLabels(bok, p, 1) = CutPlacementB(bok, p, ActiveSheetColumn, 1) & " " & CutPlacementA(bok, p, ActiveSheetColumn, 1) & Arrow & "" & CutLabels(bok, p, ActiveSheetColumn, 1)
                        Else
                            ' An empty back cell follows its front partner's color when that
                            ' partner is filled, otherwise it is white.
                            If CutPlacementB(bok, UsageColumns - p + 1, ActiveSheetColumn, 0) > 0 Then
                                CellDrawColors(bok, p, 1) = CellDrawColors(bok, UsageColumns - p + 1, 0)
                            Else
                                CellDrawColors(bok, p, 1) = Color.White
                            End If
                            If NUD_HNetto_i.Value > NUD_VNetto_i.Value Then
                                CellLabels(bok, p, 1) = CutPlacementH(bok, p, ActiveSheetColumn, 1) & " | " & CutLabels(bok, p, ActiveSheetColumn, 1)
                            End If
                            If NUD_HNetto_i.Value <= NUD_VNetto_i.Value Then
                                CellLabels(bok, p, 1) = CutPlacementG(bok, p, ActiveSheetColumn, 1) & " | " & CutLabels(bok, p, ActiveSheetColumn, 1)
                            End If
                            If NUD_HNetto_i.Value > NUD_VNetto_i.Value Then
                                CellLabels(bok, p, 1) = CutPlacementF(bok, p, ActiveSheetColumn, 1) & " | " & CutLabels(bok, p, ActiveSheetColumn, 1)
                            End If
                            If NUD_HNetto_i.Value <= NUD_VNetto_i.Value Then
                                CellLabels(bok, p, 1) = CutPlacementE(bok, p, ActiveSheetColumn, 1) & " | " & CutLabels(bok, p, ActiveSheetColumn, 1)
                            End If
                        End If
                    Next
                Next
            End If
            ' ActiveSheetColumn is a shared field reused as the loop counter below. Its value is
            ' kept here and restored after the sheet-strip loop, and anything reading it in
            ' between sees other sheet numbers.
            Dim Ktory_bok As Integer = ActiveSheetColumn
            ' ReDim gives indices 0..ColumnCount. Only 1..ColumnCount are used, matching 1-based
            ' sheet numbers.
            ReDim SheetFlags(DGW_Arkusze.ColumnCount)
            For ActiveSheetColumn = 1 To DGW_Arkusze.ColumnCount
                SheetFlags(ActiveSheetColumn) = False
            Next
            ' Runs across every sheet and both faces, not only the active one. Any placement
            ' numbered past the current file count is zeroed, so a later file added to the list
            ' cannot inherit it. With an empty list nothing is cleared, and such entries stay
            ' until a later call finds rows in the list.
            For ActiveSheetColumn = 1 To DGW_Arkusze.ColumnCount
                For p = 1 To UsageColumns
                    For bok = 1 To UsageRows
                        If DGW_ListaPlikowI.RowCount > 0 Then
                            If CutPlacementB(bok, p, ActiveSheetColumn, 0) <> 0 And CutPlacementB(bok, p, ActiveSheetColumn, 0) > DGW_ListaPlikowI.RowCount Then
                                CutPlacementB(bok, p, ActiveSheetColumn, 0) = 0
                            End If
                            If CutPlacementB(bok, p, ActiveSheetColumn, 1) <> 0 And CutPlacementB(bok, p, ActiveSheetColumn, 1) > DGW_ListaPlikowI.RowCount Then
                                CutPlacementB(bok, p, ActiveSheetColumn, 1) = 0
                            End If
                        End If
                    Next
                Next
            Next

            ' Must run after the clean-up above. Every remaining nonzero placement then names an
            ' existing row, so the index minus 1 stays inside the file list.
            For ActiveSheetColumn = 1 To DGW_Arkusze.ColumnCount
                For p = 1 To UsageColumns
                    For bok = 1 To UsageRows
                        If DGW_ListaPlikowI.RowCount > 0 Then
                            If CutPlacementB(bok, p, ActiveSheetColumn, 0) <> 0 Then
                                ' Marks the file as placed and flags its sheet as used. A file
                                ' placed on several cells or sheets simply gets the same mark
                                ' again.
                                DGW_ListaPlikowI.Item(9, CutPlacementB(bok, p, ActiveSheetColumn, 0) - 1).Value = CStr(ChrW(8594))
                                SheetFlags(ActiveSheetColumn) = True
                            End If
                            If CutPlacementB(bok, p, ActiveSheetColumn, 1) <> 0 Then
                                DGW_ListaPlikowI.Item(9, CutPlacementB(bok, p, ActiveSheetColumn, 1) - 1).Value = CStr(ChrW(8594))
                                SheetFlags(ActiveSheetColumn) = True
                            End If
                        End If
                    Next
                Next
            Next
            ' GridRows is recounted from zero on each call as the number of sheets holding at
            ' least one placement.
            SettingsFileWriter.GridRows = 0
            For ActiveSheetColumn = 1 To DGW_Arkusze.ColumnCount
                ' A used sheet gets its number plus a check mark in bold, and an unused one shows
                ' its bare number in regular weight. The visibility test further down depends on
                ' that check mark.
                If SheetFlags(ActiveSheetColumn) = True Then
                    DGW_Arkusze.Item(ActiveSheetColumn - 1, 0).Value = ActiveSheetColumn & " " & "✓"
                    DGW_Arkusze.Columns(ActiveSheetColumn - 1).DefaultCellStyle.Font = New Font("Sylfaen", 9.75, FontStyle.Bold)
                    SettingsFileWriter.GridRows += 1
                    ' The used-sheet count is shown in this label only when the current open mode
                    ' equals the looked-up text. In other modes the label keeps its previous
                    ' value.
                    If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
                        Label_IloscPelnychArkuszy_I.Text = SettingsFileWriter.GridRows
                    End If
                Else
                    DGW_Arkusze.Item(ActiveSheetColumn - 1, 0).Value = ActiveSheetColumn
                    DGW_Arkusze.Columns(ActiveSheetColumn - 1).DefaultCellStyle.Font = New Font("Sylfaen", 9.75, FontStyle.Regular)
                End If
                ' The minimum width of 42 keeps sheet numbers readable when many columns share the
                ' strip.
                DGW_Arkusze.Columns(ActiveSheetColumn - 1).MinimumWidth = 42
                DGW_Arkusze.Rows.Item(0).Height = 22
                ' Integer division of (Width + ColumnCount) by ColumnCount equals Width \
                ' ColumnCount + 1, so with width 420 and 10 sheets each column gets 43. The 42
                ' minimum applies when the result is smaller.
                DGW_Arkusze.Columns(ActiveSheetColumn - 1).Width = (DGW_Arkusze.Width + DGW_Arkusze.ColumnCount) \ DGW_Arkusze.ColumnCount
            Next
            ' Restores the active sheet saved before the loops so later code works on the sheet
            ' the user had selected.
            ActiveSheetColumn = Ktory_bok

            ' The template action button shows only if the first sheet carries the check mark
            ' written above and the file list is not empty.
            If InStr(DGW_Arkusze.Item(0, 0).Value, "✓") > 0 And DGW_ListaPlikowI.RowCount > 0 Then
                btnWykonajSzablon.Visible = True
            Else
                btnWykonajSzablon.Visible = False
            End If
            ' Sheet deletion is blocked when only one sheet remains.
            If DGW_Arkusze.ColumnCount = 1 Then
                ButtonX_UsunArkusz.Enabled = False
            Else
                ButtonX_UsunArkusz.Enabled = True
            End If
            ' Header text joins the localized captions with the total sheet count and the
            ' used-sheet count just recomputed, separated by " | ".
            GP_Arkusze_Impozycjoner.Text = Messages.txtArkusze & ": " & Messages.txtWszystkich & " | " & CStr(DGW_Arkusze.ColumnCount) & " | " & Messages.txtAktywnych & " | " & SettingsFileWriter.GridRows & " | "
        End Sub
    End Class
End Namespace
