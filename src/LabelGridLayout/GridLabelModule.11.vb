' Builds per-cell orientation values for seven label grids, over two layers, from the shared
' LayoutMode and four Boolean flags. ComputeRotations walks layer j = 0 and then j = 1. For each
' grid it visits every (i, r) cell inside the first two dimensions of that grid's sizing array. It
' writes base values of 0 and 90 into two pairs of companion arrays, and stores a label text from
' Resources2.StringTable. The flags then turn the 90 into 270 or the 0 into 180 for the upper half
' of the i or r range, or on the second layer. Matching cells are rebuilt from their base values
' on every call, so the method can be rerun after LayoutMode or a flag changes; a grid whose mode
' branch does not match keeps the values it already held.
Namespace LabelGridLayout
Partial Module GridLabelModule

    ''' <summary>
    ''' In each cell the base block runs first and the flag checks follow, so flags only override
    ''' base values. IsEnabledByDefault and ShowSideBorders both set the 90-valued pair to 270, and
    ''' ShowRowBorders and ExtraLayerEnabledB both set the 0-valued pair to 180. Because of this, a
    ''' cell hit by several flags gets the same result in any order. The two arrays of a pair (A and
    ''' B, or Saved and Default) are always given the same value.
    ''' </summary>
    Public Sub ComputeRotations()

        ' j is the third index of every written array, so each of them needs a third dimension of
        ' at least 2. The side-border and extra-layer flags act only on j = 1, so layer 0 holds
        ' just the base values plus the half-range changes.
        For j = 0 To 1
            ' Bounds come from GridOneActive while the writes go to the GridOne angle, shift and
            ' label arrays, so those arrays must be at least as large in the first two dimensions.
            ' A dimension of length 0 gives To -1 and skips the grid.
            For i = 0 To GridOneActive.GetLength(0) - 1
                For r = 0 To GridOneActive.GetLength(1) - 1

                    ' Grid one is written only in LayoutMode 1; under any other mode its cells
                    ' keep their earlier values.
                    If LayoutMode = 1 Then
                        GridOneAngleA(i, r, j) = 90
                        GridOneAngleB(i, r, j) = 90
                        GridOneShiftA(i, r, j) = 0
                        GridOneShiftB(i, r, j) = 0
                        ' In grids one, two, five and six, text 17202 goes with the angles at 90
                        ' and text 28476 with the shifts at 90. The lookup runs again for every
                        ' cell and layer.
                        GridOneLabel(i, r, j) = Resources2.StringTable.LookupText(17202)
                        ' The midpoint uses /, which is floating-point division. For a first
                        ' dimension of 4 the threshold is 1.5, so i = 2 and 3 switch to 270. For 5
                        ' it is 2.0, so only i = 3 and 4 switch, and the middle index keeps 90.
                        If IsEnabledByDefault = True AndAlso i > (GridOneActive.GetLength(0) - 1) / 2 Then
                            GridOneAngleA(i, r, j) = 270
                            GridOneAngleB(i, r, j) = 270
                        End If
                        ' The same half test on the r dimension turns the 0-valued shifts into 180
                        ' and leaves the angles alone, so a cell in both upper halves ends with
                        ' angle 270 and shift 180.
                        If ShowRowBorders = True AndAlso r > (GridOneActive.GetLength(1) - 1) / 2 Then
                            GridOneShiftA(i, r, j) = 180
                            GridOneShiftB(i, r, j) = 180
                        End If
                        ' This applies on the second layer only and gives the same 270 as the i
                        ' test, so a cell matched by both still ends at 270.
                        If ShowSideBorders = True AndAlso j = 1 Then
                            GridOneAngleA(i, r, j) = 270
                            GridOneAngleB(i, r, j) = 270
                        End If
                        ' This applies on the second layer only and gives the same 180 as the r
                        ' test.
                        If ExtraLayerEnabledB = True AndAlso j = 1 Then
                            GridOneShiftA(i, r, j) = 180
                            GridOneShiftB(i, r, j) = 180
                        End If
                    End If
                Next
            Next

            ' Grid two is sized by CellPendingFlags and has branches only for modes 1 and 2, so
            ' under mode 3 it is not touched, unlike the grids that follow.
            For i = 0 To CellPendingFlags.GetLength(0) - 1
                For r = 0 To CellPendingFlags.GetLength(1) - 1

                    ' In mode 2, grid two gets the same layout grid one gets in mode 1: angles at
                    ' 90, shifts at 0, text 17202.
                    If LayoutMode = 2 Then
                        GridTwoAngleA(i, r, j) = 90
                        GridTwoAngleB(i, r, j) = 90
                        GridTwoShiftA(i, r, j) = 0
                        GridTwoShiftB(i, r, j) = 0
                        GridTwoLabel(i, r, j) = Resources2.StringTable.LookupText(17202)
                        If IsEnabledByDefault = True AndAlso i > (CellPendingFlags.GetLength(0) - 1) / 2 Then
                            GridTwoAngleA(i, r, j) = 270
                            GridTwoAngleB(i, r, j) = 270
                        End If
                        If ShowRowBorders = True AndAlso r > (CellPendingFlags.GetLength(1) - 1) / 2 Then
                            GridTwoShiftA(i, r, j) = 180
                            GridTwoShiftB(i, r, j) = 180
                        End If
                        If ShowSideBorders = True AndAlso j = 1 Then
                            GridTwoAngleA(i, r, j) = 270
                            GridTwoAngleB(i, r, j) = 270
                        End If
                        If ExtraLayerEnabledB = True AndAlso j = 1 Then
                            GridTwoShiftA(i, r, j) = 180
                            GridTwoShiftB(i, r, j) = 180
                        End If
                    End If
                    ' Mode 1 swaps the roles: the shifts start at 90 and take the 270 overrides,
                    ' the angles start at 0 and take the 180 overrides, and the text is 28476. The
                    ' two mode branches exclude each other, so the order of the If blocks does not
                    ' matter.
                    If LayoutMode = 1 Then
                        GridTwoAngleA(i, r, j) = 0
                        GridTwoAngleB(i, r, j) = 0
                        GridTwoShiftA(i, r, j) = 90
                        GridTwoShiftB(i, r, j) = 90
                        GridTwoLabel(i, r, j) = Resources2.StringTable.LookupText(28476)
                        If IsEnabledByDefault = True AndAlso i > (CellPendingFlags.GetLength(0) - 1) / 2 Then
                            GridTwoShiftA(i, r, j) = 270
                            GridTwoShiftB(i, r, j) = 270
                        End If
                        If ShowRowBorders = True AndAlso r > (CellPendingFlags.GetLength(1) - 1) / 2 Then
                            GridTwoAngleA(i, r, j) = 180
                            GridTwoAngleB(i, r, j) = 180
                        End If
                        If ShowSideBorders = True AndAlso j = 1 Then
                            GridTwoShiftA(i, r, j) = 270
                            GridTwoShiftB(i, r, j) = 270
                        End If
                        If ExtraLayerEnabledB = True AndAlso j = 1 Then
                            GridTwoAngleA(i, r, j) = 180
                            GridTwoAngleB(i, r, j) = 180
                        End If
                    End If
                Next
            Next

            ' The Fifth arrays are bounded by FifthAlive, and their text goes to GridThreeLabel.
            ' Here the pairs are the A arrays and the B arrays, and Saved and Default of the same
            ' letter always receive the same value.
            For i = 0 To FifthAlive.GetLength(0) - 1
                For r = 0 To FifthAlive.GetLength(1) - 1

                    ' Mode 2 puts 90 on the A arrays and 0 on the B arrays, with text 28476.
                    If LayoutMode = 2 Then
                        FifthSavedB(i, r, j) = 0
                        FifthDefaultB(i, r, j) = 0
                        FifthSavedA(i, r, j) = 90
                        FifthDefaultA(i, r, j) = 90
                        ' In the Fifth, Fourth and First grids, text 28476 goes with the A arrays
                        ' at 90 and text 17202 with the B arrays at 90.
                        GridThreeLabel(i, r, j) = Resources2.StringTable.LookupText(28476)
                        If IsEnabledByDefault = True AndAlso i > (FifthAlive.GetLength(0) - 1) / 2 Then
                            FifthSavedA(i, r, j) = 270
                            FifthDefaultA(i, r, j) = 270
                        End If
                        If ShowRowBorders = True AndAlso r > (FifthAlive.GetLength(1) - 1) / 2 Then
                            FifthSavedB(i, r, j) = 180
                            FifthDefaultB(i, r, j) = 180
                        End If
                        If ShowSideBorders = True AndAlso j = 1 Then
                            FifthSavedA(i, r, j) = 270
                            FifthDefaultA(i, r, j) = 270
                        End If
                        If ExtraLayerEnabledB = True AndAlso j = 1 Then
                            FifthSavedB(i, r, j) = 180
                            FifthDefaultB(i, r, j) = 180
                        End If
                    End If
                    ' Modes 1 and 3 share this branch and reverse the roles: B starts at 90 with
                    ' text 17202, and A starts at 0. Or evaluates both comparisons, which has no
                    ' side effect here.
                    If LayoutMode = 1 Or LayoutMode = 3 Then
                        FifthSavedB(i, r, j) = 90
                        FifthDefaultB(i, r, j) = 90
                        FifthSavedA(i, r, j) = 0
                        FifthDefaultA(i, r, j) = 0
                        GridThreeLabel(i, r, j) = Resources2.StringTable.LookupText(17202)
                        If IsEnabledByDefault = True AndAlso i > (FifthAlive.GetLength(0) - 1) / 2 Then
                            FifthSavedB(i, r, j) = 270
                            FifthDefaultB(i, r, j) = 270
                        End If
                        If ShowRowBorders = True AndAlso r > (FifthAlive.GetLength(1) - 1) / 2 Then
                            FifthSavedA(i, r, j) = 180
                            FifthDefaultA(i, r, j) = 180
                        End If
                        If ShowSideBorders = True AndAlso j = 1 Then
                            FifthSavedB(i, r, j) = 270
                            FifthDefaultB(i, r, j) = 270
                        End If
                        If ExtraLayerEnabledB = True AndAlso j = 1 Then
                            FifthSavedA(i, r, j) = 180
                            FifthDefaultA(i, r, j) = 180
                        End If
                    End If
                Next
            Next

            ' The Fourth arrays are bounded by CellOccupied2, and their text goes to
            ' GridFourLabel. They use the opposite mapping to the Fifth grid: in mode 2 the B
            ' arrays hold the 90, in modes 1 and 3 the A arrays do.
            For i = 0 To CellOccupied2.GetLength(0) - 1
                For r = 0 To CellOccupied2.GetLength(1) - 1

                    ' Mode 2 sets B to 90 with text 17202, so the i-half and side-border flags
                    ' raise B to 270, and the r-half and extra-layer flags raise A to 180.
                    If LayoutMode = 2 Then
                        FourthSavedB(i, r, j) = 90
                        FourthDefaultB(i, r, j) = 90
                        FourthSavedA(i, r, j) = 0
                        FourthDefaultA(i, r, j) = 0
                        GridFourLabel(i, r, j) = Resources2.StringTable.LookupText(17202)
                        If IsEnabledByDefault = True AndAlso i > (CellOccupied2.GetLength(0) - 1) / 2 Then
                            FourthSavedB(i, r, j) = 270
                            FourthDefaultB(i, r, j) = 270
                        End If
                        If ShowRowBorders = True AndAlso r > (CellOccupied2.GetLength(1) - 1) / 2 Then
                            FourthSavedA(i, r, j) = 180
                            FourthDefaultA(i, r, j) = 180
                        End If
                        If ShowSideBorders = True AndAlso j = 1 Then
                            FourthSavedB(i, r, j) = 270
                            FourthDefaultB(i, r, j) = 270
                        End If
                        If ExtraLayerEnabledB = True AndAlso j = 1 Then
                            FourthSavedA(i, r, j) = 180
                            FourthDefaultA(i, r, j) = 180
                        End If
                    End If
                    ' Example: LayoutMode 3, a first dimension of 6 (threshold 2.5), i = 4, j = 0,
                    ' only IsEnabledByDefault True. This gives FourthSavedA = FourthDefaultA = 270
                    ' and both B arrays 0.
                    If LayoutMode = 1 Or LayoutMode = 3 Then
                        FourthSavedB(i, r, j) = 0
                        FourthDefaultB(i, r, j) = 0
                        FourthSavedA(i, r, j) = 90
                        FourthDefaultA(i, r, j) = 90
                        GridFourLabel(i, r, j) = Resources2.StringTable.LookupText(28476)
                        If IsEnabledByDefault = True AndAlso i > (CellOccupied2.GetLength(0) - 1) / 2 Then
                            FourthSavedA(i, r, j) = 270
                            FourthDefaultA(i, r, j) = 270
                        End If
                        If ShowRowBorders = True AndAlso r > (CellOccupied2.GetLength(1) - 1) / 2 Then
                            FourthSavedB(i, r, j) = 180
                            FourthDefaultB(i, r, j) = 180
                        End If
                        If ShowSideBorders = True AndAlso j = 1 Then
                            FourthSavedA(i, r, j) = 270
                            FourthDefaultA(i, r, j) = 270
                        End If
                        If ExtraLayerEnabledB = True AndAlso j = 1 Then
                            FourthSavedB(i, r, j) = 180
                            FourthDefaultB(i, r, j) = 180
                        End If
                    End If
                Next
            Next

            ' Grid five is bounded by GridFiveActive. In mode 2 its shifts hold the 90, and in
            ' modes 1 or 3 its angles do, the reverse of grid two's mapping for modes 1 and 2.
            For i = 0 To GridFiveActive.GetLength(0) - 1
                For r = 0 To GridFiveActive.GetLength(1) - 1

                    ' Mode 2 starts the angles at 0 with text 28476, so the i-half and side-border
                    ' flags set the shifts to 270, and the r-half and extra-layer flags set the
                    ' angles to 180.
                    If LayoutMode = 2 Then
                        GridFiveAngleA(i, r, j) = 0
                        GridFiveAngleB(i, r, j) = 0
                        GridFiveShiftA(i, r, j) = 90
                        GridFiveShiftB(i, r, j) = 90
                        GridFiveLabel(i, r, j) = Resources2.StringTable.LookupText(28476)
                        If IsEnabledByDefault = True AndAlso i > (GridFiveActive.GetLength(0) - 1) / 2 Then
                            GridFiveShiftA(i, r, j) = 270
                            GridFiveShiftB(i, r, j) = 270
                        End If
                        If ShowRowBorders = True AndAlso r > (GridFiveActive.GetLength(1) - 1) / 2 Then
                            GridFiveAngleA(i, r, j) = 180
                            GridFiveAngleB(i, r, j) = 180
                        End If
                        If ShowSideBorders = True AndAlso j = 1 Then
                            GridFiveShiftA(i, r, j) = 270
                            GridFiveShiftB(i, r, j) = 270
                        End If
                        If ExtraLayerEnabledB = True AndAlso j = 1 Then
                            GridFiveAngleA(i, r, j) = 180
                            GridFiveAngleB(i, r, j) = 180
                        End If
                    End If
                    ' Modes 1 and 3 give grid five the same values grid one gets in mode 1, with
                    ' the half thresholds taken from GridFiveActive's own lengths.
                    If LayoutMode = 1 Or LayoutMode = 3 Then
                        GridFiveAngleA(i, r, j) = 90
                        GridFiveAngleB(i, r, j) = 90
                        GridFiveShiftA(i, r, j) = 0
                        GridFiveShiftB(i, r, j) = 0
                        GridFiveLabel(i, r, j) = Resources2.StringTable.LookupText(17202)
                        If IsEnabledByDefault = True AndAlso i > (GridFiveActive.GetLength(0) - 1) / 2 Then
                            GridFiveAngleA(i, r, j) = 270
                            GridFiveAngleB(i, r, j) = 270
                        End If
                        If ShowRowBorders = True AndAlso r > (GridFiveActive.GetLength(1) - 1) / 2 Then
                            GridFiveShiftA(i, r, j) = 180
                            GridFiveShiftB(i, r, j) = 180
                        End If
                        If ShowSideBorders = True AndAlso j = 1 Then
                            GridFiveAngleA(i, r, j) = 270
                            GridFiveAngleB(i, r, j) = 270
                        End If
                        If ExtraLayerEnabledB = True AndAlso j = 1 Then
                            GridFiveShiftA(i, r, j) = 180
                            GridFiveShiftB(i, r, j) = 180
                        End If
                    End If
                Next
            Next

            ' Grid six repeats grid five's rules against its own arrays and the GridSixActive
            ' bounds. The two blocks write identical values, so an edit to one leaves them
            ' different unless it is repeated in the other.
            For i = 0 To GridSixActive.GetLength(0) - 1
                For r = 0 To GridSixActive.GetLength(1) - 1

                    ' As in grid five, mode 2 puts the 90 on the shifts and pairs it with text
                    ' 28476.
                    If LayoutMode = 2 Then
                        GridSixAngleA(i, r, j) = 0
                        GridSixAngleB(i, r, j) = 0
                        GridSixShiftA(i, r, j) = 90
                        GridSixShiftB(i, r, j) = 90
                        GridSixLabel(i, r, j) = Resources2.StringTable.LookupText(28476)
                        If IsEnabledByDefault = True AndAlso i > (GridSixActive.GetLength(0) - 1) / 2 Then
                            GridSixShiftA(i, r, j) = 270
                            GridSixShiftB(i, r, j) = 270
                        End If
                        If ShowRowBorders = True AndAlso r > (GridSixActive.GetLength(1) - 1) / 2 Then
                            GridSixAngleA(i, r, j) = 180
                            GridSixAngleB(i, r, j) = 180
                        End If
                        If ShowSideBorders = True AndAlso j = 1 Then
                            GridSixShiftA(i, r, j) = 270
                            GridSixShiftB(i, r, j) = 270
                        End If
                        If ExtraLayerEnabledB = True AndAlso j = 1 Then
                            GridSixAngleA(i, r, j) = 180
                            GridSixAngleB(i, r, j) = 180
                        End If
                    End If
                    ' As in grid five, modes 1 and 3 put the 90 on the angles and pair it with
                    ' text 17202.
                    If LayoutMode = 1 Or LayoutMode = 3 Then
                        GridSixAngleA(i, r, j) = 90
                        GridSixAngleB(i, r, j) = 90
                        GridSixShiftA(i, r, j) = 0
                        GridSixShiftB(i, r, j) = 0
                        GridSixLabel(i, r, j) = Resources2.StringTable.LookupText(17202)
                        If IsEnabledByDefault = True AndAlso i > (GridSixActive.GetLength(0) - 1) / 2 Then
                            GridSixAngleA(i, r, j) = 270
                            GridSixAngleB(i, r, j) = 270
                        End If
                        If ShowRowBorders = True AndAlso r > (GridSixActive.GetLength(1) - 1) / 2 Then
                            GridSixShiftA(i, r, j) = 180
                            GridSixShiftB(i, r, j) = 180
                        End If
                        If ShowSideBorders = True AndAlso j = 1 Then
                            GridSixAngleA(i, r, j) = 270
                            GridSixAngleB(i, r, j) = 270
                        End If
                        If ExtraLayerEnabledB = True AndAlso j = 1 Then
                            GridSixShiftA(i, r, j) = 180
                            GridSixShiftB(i, r, j) = 180
                        End If
                    End If
                Next
            Next

            ' The First arrays are bounded by CellOccupied, and their text goes to GridSevenLabel.
            ' They follow the same mapping as the Fourth arrays: B holds the 90 in mode 2, and A
            ' holds it in modes 1 and 3.
            For i = 0 To CellOccupied.GetLength(0) - 1
                For r = 0 To CellOccupied.GetLength(1) - 1

                    ' In mode 2 the 270 overrides land on the B arrays and the 180 overrides on
                    ' the A arrays, with text 17202.
                    If LayoutMode = 2 Then
                        FirstSavedB(i, r, j) = 90
                        FirstDefaultB(i, r, j) = 90
                        FirstSavedA(i, r, j) = 0
                        FirstDefaultA(i, r, j) = 0
                        GridSevenLabel(i, r, j) = Resources2.StringTable.LookupText(17202)
                        If IsEnabledByDefault = True AndAlso i > (CellOccupied.GetLength(0) - 1) / 2 Then
                            FirstSavedB(i, r, j) = 270
                            FirstDefaultB(i, r, j) = 270
                        End If
                        If ShowRowBorders = True AndAlso r > (CellOccupied.GetLength(1) - 1) / 2 Then
                            FirstSavedA(i, r, j) = 180
                            FirstDefaultA(i, r, j) = 180
                        End If
                        If ShowSideBorders = True AndAlso j = 1 Then
                            FirstSavedB(i, r, j) = 270
                            FirstDefaultB(i, r, j) = 270
                        End If
                        If ExtraLayerEnabledB = True AndAlso j = 1 Then
                            FirstSavedA(i, r, j) = 180
                            FirstDefaultA(i, r, j) = 180
                        End If
                    End If
                    ' This branch runs for modes 1 and 3. With any LayoutMode outside 1 to 3, no
                    ' grid in this method is written, and all earlier values remain.
                    If LayoutMode = 1 Or LayoutMode = 3 Then
                        FirstSavedB(i, r, j) = 0
                        FirstDefaultB(i, r, j) = 0
                        FirstSavedA(i, r, j) = 90
                        FirstDefaultA(i, r, j) = 90
                        GridSevenLabel(i, r, j) = Resources2.StringTable.LookupText(28476)
                        If IsEnabledByDefault = True AndAlso i > (CellOccupied.GetLength(0) - 1) / 2 Then
                            FirstSavedA(i, r, j) = 270
                            FirstDefaultA(i, r, j) = 270
                        End If
                        If ShowRowBorders = True AndAlso r > (CellOccupied.GetLength(1) - 1) / 2 Then
                            FirstSavedB(i, r, j) = 180
                            FirstDefaultB(i, r, j) = 180
                        End If
                        If ShowSideBorders = True AndAlso j = 1 Then
                            FirstSavedA(i, r, j) = 270
                            FirstDefaultA(i, r, j) = 270
                        End If
                        If ExtraLayerEnabledB = True AndAlso j = 1 Then
                            FirstSavedB(i, r, j) = 180
                            FirstDefaultB(i, r, j) = 180
                        End If
                    End If
                Next
            Next
        Next
    End Sub
End Module
End Namespace
