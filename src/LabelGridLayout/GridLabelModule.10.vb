Namespace LabelGridLayout
Partial Module GridLabelModule

    ''' <summary>
    ''' Brings flags, counts and current pairs in line with which labels still exist. Run it before
    ''' UpdateActiveFlags or ReportActiveGroup, since both read only the flags set here. Every array
    ''' it touches must already be allocated, because UBound on an unallocated array throws.
    ''' </summary>
    Public Sub RefreshGroupStates()

        ' The same row and column variables drive every loop below. Each loop takes its bounds
        ' from its own count array, so the seven grids may differ in size. Every other array read
        ' inside a loop, such as CellLabels, CellOccupied and the saved and default pairs, must
        ' reach at least those bounds in its first two dimensions, or the index throws.
        Dim row, column As Integer
        ' Dimension 1 is walked as rows and dimension 2 as columns. The third index is the layer:
        ' it is fixed at 0 in these first seven loops and at 1 in the block further down.
        For row = 0 To UBound(FirstLevel, 1)
            For column = 0 To UBound(FirstLevel, 2)
                ' With no label stored, the inner test always takes its first branch, so the flag
                ' ends False and the count is reset to 0.
                If CellLabels(row, column, 0) Is Nothing Then
                    If CellLabels(row, column, 0) Is Nothing Then
                        CellOccupied(row, column, 0) = False
                    Else
                        CellOccupied(row, column, 0) = True
                    End If
                    ' This test reads the flag written just above, so the flag has to be set
                    ' first. If the two steps were swapped, the count would follow the flag left
                    ' by the previous call rather than the current state of the cell.
                    If CellOccupied(row, column, 0) = False Then
                        FirstLevel(row, column, 0) = 0
                    End If

                Else
                    ' A disposed control still leaves a non-Nothing reference, so the reference is
                    ' dropped before the flag is set. Without this step the flag would stay True
                    ' for a label that is gone. IsDisposed is read only in this branch, where the
                    ' reference is known to be set.
                    If CellLabels(row, column, 0).IsDisposed = True Then
                        ' Once the reference is cleared, the test below sees Nothing, so a
                        ' disposed label ends exactly like an empty cell. A label that is not
                        ' disposed keeps its reference, gets flag True and keeps its count; for
                        ' example, FirstLevel 2 stays 2.
                        CellLabels(row, column, 0) = Nothing
                    End If
                    If CellLabels(row, column, 0) Is Nothing Then
                        CellOccupied(row, column, 0) = False
                    Else
                        CellOccupied(row, column, 0) = True
                    End If
                    ' Only a missing label zeroes the count. This method never raises a count and
                    ' never changes the count of a live label.
                    If CellOccupied(row, column, 0) = False Then
                        FirstLevel(row, column, 0) = 0
                    End If

                End If

                ' This runs for every cell, not only removed ones: a live label whose count is
                ' already 0 also gets its current pair reset. Example: a disposed label with
                ' FirstLevel 3, FirstSavedA 12 and FirstDefaultA 0 ends with reference Nothing,
                ' flag False, FirstLevel 0 and FirstSavedA 0.
                If FirstLevel(row, column, 0) = 0 Then
                    ' The saved pair is restored from the default arrays of the same cell and
                    ' layer. The defaults are only read here, so repeated calls write the same
                    ' values. With a count above 0, for example FirstLevel 1, the saved pair keeps
                    ' whatever it held.
                    FirstSavedA(row, column, 0) = FirstDefaultA(row, column, 0)
                    FirstSavedB(row, column, 0) = FirstDefaultB(row, column, 0)
                End If

            Next
        Next
        ' Same steps for the grid of Labels, using GridSixActive, Group2Counts and the shift/angle
        ' pair.
        For row = 0 To UBound(Group2Counts, 1)
            ' Bounds come from Group2Counts, so Labels, GridSixActive and the four shift and angle
            ' arrays must be at least that large in the first two dimensions.
            For column = 0 To UBound(Group2Counts, 2)
                If Labels(row, column, 0) Is Nothing Then
                    If Labels(row, column, 0) Is Nothing Then
                        GridSixActive(row, column, 0) = False
                    Else
                        GridSixActive(row, column, 0) = True
                    End If
                    If GridSixActive(row, column, 0) = False Then
                        Group2Counts(row, column, 0) = 0
                    End If

                Else
                    If Labels(row, column, 0).IsDisposed = True Then
                        Labels(row, column, 0) = Nothing
                    End If
                    ' After a disposed entry is cleared here, any other code that reads Labels for
                    ' this cell sees Nothing. Later calls then take the empty-cell branch straight
                    ' away.
                    If Labels(row, column, 0) Is Nothing Then
                        GridSixActive(row, column, 0) = False
                    Else
                        GridSixActive(row, column, 0) = True
                    End If
                    If GridSixActive(row, column, 0) = False Then
                        Group2Counts(row, column, 0) = 0
                    End If

                End If

                If Group2Counts(row, column, 0) = 0 Then
                    ' Unlike the first grid, this grid fills the current pair from the B arrays of
                    ' the same cell, not from default arrays. The B arrays are only read, so
                    ' GridSixShiftB 5 and GridSixAngleB 90 give ShiftA 5 and AngleA 90 on every
                    ' call while Group2Counts stays 0.
                    GridSixShiftA(row, column, 0) = GridSixShiftB(row, column, 0)
                    GridSixAngleA(row, column, 0) = GridSixAngleB(row, column, 0)
                End If

            Next
        Next
        ' Same steps for Level4Labels, using GridFiveActive and Group3Counts.
        For row = 0 To UBound(Group3Counts, 1)
            ' Bounds come from Group3Counts, so Level4Labels, GridFiveActive and the GridFive
            ' shift and angle arrays must cover the same rows and columns.
            For column = 0 To UBound(Group3Counts, 2)
                If Level4Labels(row, column, 0) Is Nothing Then
                    If Level4Labels(row, column, 0) Is Nothing Then
                        GridFiveActive(row, column, 0) = False
                    Else
                        GridFiveActive(row, column, 0) = True
                    End If
                    If GridFiveActive(row, column, 0) = False Then
                        Group3Counts(row, column, 0) = 0
                    End If

                Else
                    If Level4Labels(row, column, 0).IsDisposed = True Then
                        Level4Labels(row, column, 0) = Nothing
                    End If
                    ' A disposed Level4Labels entry reaches this test as Nothing, so
                    ' GridFiveActive goes False and Group3Counts goes to 0 in the same pass.
                    If Level4Labels(row, column, 0) Is Nothing Then
                        GridFiveActive(row, column, 0) = False
                    Else
                        GridFiveActive(row, column, 0) = True
                    End If
                    If GridFiveActive(row, column, 0) = False Then
                        Group3Counts(row, column, 0) = 0
                    End If

                End If

                If Group3Counts(row, column, 0) = 0 Then
                    ' A live Level4Labels entry with Group3Counts 4 skips this step, so
                    ' GridFiveShiftA and GridFiveAngleA keep the values they already held.
                    GridFiveShiftA(row, column, 0) = GridFiveShiftB(row, column, 0)
                    GridFiveAngleA(row, column, 0) = GridFiveAngleB(row, column, 0)
                End If

            Next
        Next
        ' Same steps for FourthOwner, using CellOccupied2 and FourthLevel.
        For row = 0 To UBound(FourthLevel, 1)
            ' Bounds come from FourthLevel, so FourthOwner, CellOccupied2 and the FourthSaved and
            ' FourthDefault arrays must be at least that large.
            For column = 0 To UBound(FourthLevel, 2)
                If FourthOwner(row, column, 0) Is Nothing Then
                    If FourthOwner(row, column, 0) Is Nothing Then
                        CellOccupied2(row, column, 0) = False
                    Else
                        CellOccupied2(row, column, 0) = True
                    End If
                    If CellOccupied2(row, column, 0) = False Then
                        FourthLevel(row, column, 0) = 0
                    End If

                Else
                    If FourthOwner(row, column, 0).IsDisposed = True Then
                        FourthOwner(row, column, 0) = Nothing
                    End If
                    ' A disposed owner reaches this test as Nothing, so CellOccupied2 goes False
                    ' and FourthLevel goes to 0 in the same pass.
                    If FourthOwner(row, column, 0) Is Nothing Then
                        CellOccupied2(row, column, 0) = False
                    Else
                        CellOccupied2(row, column, 0) = True
                    End If
                    If CellOccupied2(row, column, 0) = False Then
                        FourthLevel(row, column, 0) = 0
                    End If

                End If

                If FourthLevel(row, column, 0) = 0 Then
                    ' Like the first grid, this grid restores from default arrays rather than from
                    ' a B pair. A cell with FourthLevel 0 therefore always ends with FourthSavedA
                    ' equal to FourthDefaultA.
                    FourthSavedA(row, column, 0) = FourthDefaultA(row, column, 0)
                    FourthSavedB(row, column, 0) = FourthDefaultB(row, column, 0)
                End If

            Next
        Next
        ' Same steps for FifthOwner, using FifthAlive and FifthLevel.
        For row = 0 To UBound(FifthLevel, 1)
            ' Bounds come from FifthLevel, so FifthOwner, FifthAlive and the FifthSaved and
            ' FifthDefault arrays must be at least that large.
            For column = 0 To UBound(FifthLevel, 2)
                If FifthOwner(row, column, 0) Is Nothing Then
                    If FifthOwner(row, column, 0) Is Nothing Then
                        FifthAlive(row, column, 0) = False
                    Else
                        FifthAlive(row, column, 0) = True
                    End If
                    If FifthAlive(row, column, 0) = False Then
                        FifthLevel(row, column, 0) = 0
                    End If

                Else
                    If FifthOwner(row, column, 0).IsDisposed = True Then
                        FifthOwner(row, column, 0) = Nothing
                    End If
                    ' A disposed owner reaches this test as Nothing, so FifthAlive goes False and
                    ' FifthLevel goes to 0 in the same pass.
                    If FifthOwner(row, column, 0) Is Nothing Then
                        FifthAlive(row, column, 0) = False
                    Else
                        FifthAlive(row, column, 0) = True
                    End If
                    If FifthAlive(row, column, 0) = False Then
                        FifthLevel(row, column, 0) = 0
                    End If

                End If

                If FifthLevel(row, column, 0) = 0 Then
                    ' This restore runs for every cell whose FifthLevel is 0, including cells that
                    ' are still live.
                    FifthSavedA(row, column, 0) = FifthDefaultA(row, column, 0)
                    FifthSavedB(row, column, 0) = FifthDefaultB(row, column, 0)
                End If

            Next
        Next
        ' Same steps for Level1Labels, using CellPendingFlags and Group6Counts.
        For row = 0 To UBound(Group6Counts, 1)
            ' Bounds come from Group6Counts, which pairs with Level1Labels and CellPendingFlags.
            ' Its current pair comes from the GridTwo shift and angle arrays.
            For column = 0 To UBound(Group6Counts, 2)
                If Level1Labels(row, column, 0) Is Nothing Then
                    If Level1Labels(row, column, 0) Is Nothing Then
                        CellPendingFlags(row, column, 0) = False
                    Else
                        CellPendingFlags(row, column, 0) = True
                    End If
                    If CellPendingFlags(row, column, 0) = False Then
                        Group6Counts(row, column, 0) = 0
                    End If

                Else
                    If Level1Labels(row, column, 0).IsDisposed = True Then
                        Level1Labels(row, column, 0) = Nothing
                    End If
                    ' A disposed Level1Labels entry reaches this test as Nothing, so
                    ' CellPendingFlags goes False and Group6Counts goes to 0 in the same pass.
                    If Level1Labels(row, column, 0) Is Nothing Then
                        CellPendingFlags(row, column, 0) = False
                    Else
                        CellPendingFlags(row, column, 0) = True
                    End If
                    If CellPendingFlags(row, column, 0) = False Then
                        Group6Counts(row, column, 0) = 0
                    End If

                End If

                If Group6Counts(row, column, 0) = 0 Then
                    ' The GridTwo B values are copied into A only while Group6Counts is 0. The B
                    ' arrays are read and never written in this method.
                    GridTwoShiftA(row, column, 0) = GridTwoShiftB(row, column, 0)
                    GridTwoAngleA(row, column, 0) = GridTwoAngleB(row, column, 0)
                End If

            Next
        Next
        ' Same steps for RootLabels, using GridOneActive and Group7Counts.
        For row = 0 To UBound(Group7Counts, 1)
            ' Bounds come from Group7Counts, which pairs with RootLabels, GridOneActive and the
            ' GridOne shift and angle arrays.
            For column = 0 To UBound(Group7Counts, 2)
                If RootLabels(row, column, 0) Is Nothing Then
                    If RootLabels(row, column, 0) Is Nothing Then
                        GridOneActive(row, column, 0) = False
                    Else
                        GridOneActive(row, column, 0) = True
                    End If
                    If GridOneActive(row, column, 0) = False Then
                        Group7Counts(row, column, 0) = 0
                    End If

                Else
                    If RootLabels(row, column, 0).IsDisposed = True Then
                        RootLabels(row, column, 0) = Nothing
                    End If
                    ' A disposed RootLabels entry reaches this test as Nothing, so GridOneActive
                    ' goes False and Group7Counts goes to 0 in the same pass.
                    If RootLabels(row, column, 0) Is Nothing Then
                        GridOneActive(row, column, 0) = False
                    Else
                        GridOneActive(row, column, 0) = True
                    End If
                    If GridOneActive(row, column, 0) = False Then
                        Group7Counts(row, column, 0) = 0
                    End If

                End If

                If Group7Counts(row, column, 0) = 0 Then
                    ' This is the last layer-0 step. Every layer-0 flag is settled after it, which
                    ' UpdateActiveFlags and ReportActiveGroup rely on.
                    GridOneShiftA(row, column, 0) = GridOneShiftB(row, column, 0)
                    GridOneAngleA(row, column, 0) = GridOneAngleB(row, column, 0)
                End If

            Next
        Next
        ' Layer 1 repeats the seven grids above in the same order. It is skipped entirely when
        ' both switches are False.
        If ShowSideBorders = True Or ExtraLayerEnabledB = True Then

            ' With either switch True, every array used below is indexed at layer 1, so its third
            ' dimension must reach 1. With both False, layer-1 references, flags, counts and pairs
            ' keep what they had, even for labels that have since been disposed.
            For row = 0 To UBound(FirstLevel, 1)
                ' Bounds are read again from the same count arrays as layer 0, so both layers of a
                ' grid share one row and column range.
                For column = 0 To UBound(FirstLevel, 2)
                    If CellLabels(row, column, 1) Is Nothing Then
                        If CellLabels(row, column, 1) Is Nothing Then
                            CellOccupied(row, column, 1) = False
                        Else
                            CellOccupied(row, column, 1) = True
                        End If
                        If CellOccupied(row, column, 1) = False Then
                            FirstLevel(row, column, 1) = 0
                        End If

                    Else
                        If CellLabels(row, column, 1).IsDisposed = True Then
                            CellLabels(row, column, 1) = Nothing
                        End If
                        ' As in layer 0, a disposed layer-1 label reaches this test as Nothing.
                        ' Example: a disposed label at (0,2,1) ends with CellOccupied False and
                        ' FirstLevel 0.
                        If CellLabels(row, column, 1) Is Nothing Then
                            CellOccupied(row, column, 1) = False
                        Else
                            CellOccupied(row, column, 1) = True
                        End If
                        If CellOccupied(row, column, 1) = False Then
                            FirstLevel(row, column, 1) = 0
                        End If

                    End If

                    If FirstLevel(row, column, 1) = 0 Then
                        ' Layer 1 restores from its own defaults at index 1. It does not copy from
                        ' layer 0.
                        FirstSavedA(row, column, 1) = FirstDefaultA(row, column, 1)
                        FirstSavedB(row, column, 1) = FirstDefaultB(row, column, 1)
                    End If

                Next
            Next
            For row = 0 To UBound(Group2Counts, 1)
                ' Bounds come from Group2Counts, as in layer 0, but every read and write here uses
                ' layer index 1.
                For column = 0 To UBound(Group2Counts, 2)
                    If Labels(row, column, 1) Is Nothing Then
                        If Labels(row, column, 1) Is Nothing Then
                            GridSixActive(row, column, 1) = False
                        Else
                            GridSixActive(row, column, 1) = True
                        End If
                        If GridSixActive(row, column, 1) = False Then
                            Group2Counts(row, column, 1) = 0
                        End If

                    Else
                        If Labels(row, column, 1).IsDisposed = True Then
                            Labels(row, column, 1) = Nothing
                        End If
                        If Labels(row, column, 1) Is Nothing Then
                            GridSixActive(row, column, 1) = False
                        Else
                            GridSixActive(row, column, 1) = True
                        End If
                        If GridSixActive(row, column, 1) = False Then
                            Group2Counts(row, column, 1) = 0
                        End If

                    End If

                    If Group2Counts(row, column, 1) = 0 Then
                        ' The layer-1 B values are copied into the layer-1 A values. Layer-0
                        ' values are left untouched.
                        GridSixShiftA(row, column, 1) = GridSixShiftB(row, column, 1)
                        GridSixAngleA(row, column, 1) = GridSixAngleB(row, column, 1)
                    End If

                Next
            Next
            For row = 0 To UBound(Group3Counts, 1)
                ' Bounds come from Group3Counts. Level4Labels, GridFiveActive and the GridFive
                ' arrays are all read and written at layer 1.
                For column = 0 To UBound(Group3Counts, 2)
                    If Level4Labels(row, column, 1) Is Nothing Then
                        If Level4Labels(row, column, 1) Is Nothing Then
                            GridFiveActive(row, column, 1) = False
                        Else
                            GridFiveActive(row, column, 1) = True
                        End If
                        If GridFiveActive(row, column, 1) = False Then
                            Group3Counts(row, column, 1) = 0
                        End If

                    Else
                        If Level4Labels(row, column, 1).IsDisposed = True Then
                            Level4Labels(row, column, 1) = Nothing
                        End If
                        If Level4Labels(row, column, 1) Is Nothing Then
                            GridFiveActive(row, column, 1) = False
                        Else
                            GridFiveActive(row, column, 1) = True
                        End If
                        If GridFiveActive(row, column, 1) = False Then
                            Group3Counts(row, column, 1) = 0
                        End If

                    End If

                    If Group3Counts(row, column, 1) = 0 Then
                        ' Only the layer-1 GridFive shift and angle arrays change here, and only
                        ' while Group3Counts at layer 1 is 0.
                        GridFiveShiftA(row, column, 1) = GridFiveShiftB(row, column, 1)
                        GridFiveAngleA(row, column, 1) = GridFiveAngleB(row, column, 1)
                    End If

                Next
            Next
            For row = 0 To UBound(FourthLevel, 1)
                ' Bounds come from FourthLevel. FourthOwner, CellOccupied2 and the Fourth pairs
                ' are all read and written at layer 1.
                For column = 0 To UBound(FourthLevel, 2)
                    If FourthOwner(row, column, 1) Is Nothing Then
                        If FourthOwner(row, column, 1) Is Nothing Then
                            CellOccupied2(row, column, 1) = False
                        Else
                            CellOccupied2(row, column, 1) = True
                        End If
                        If CellOccupied2(row, column, 1) = False Then
                            FourthLevel(row, column, 1) = 0
                        End If

                    Else
                        If FourthOwner(row, column, 1).IsDisposed = True Then
                            FourthOwner(row, column, 1) = Nothing
                        End If
                        If FourthOwner(row, column, 1) Is Nothing Then
                            CellOccupied2(row, column, 1) = False
                        Else
                            CellOccupied2(row, column, 1) = True
                        End If
                        If CellOccupied2(row, column, 1) = False Then
                            FourthLevel(row, column, 1) = 0
                        End If

                    End If

                    If FourthLevel(row, column, 1) = 0 Then
                        ' The layer-1 saved pair is restored from the layer-1 defaults whenever
                        ' FourthLevel at layer 1 is 0.
                        FourthSavedA(row, column, 1) = FourthDefaultA(row, column, 1)
                        FourthSavedB(row, column, 1) = FourthDefaultB(row, column, 1)
                    End If

                Next
            Next
            For row = 0 To UBound(FifthLevel, 1)
                ' Bounds come from FifthLevel. FifthOwner, FifthAlive and the Fifth pairs are all
                ' read and written at layer 1.
                For column = 0 To UBound(FifthLevel, 2)
                    If FifthOwner(row, column, 1) Is Nothing Then
                        If FifthOwner(row, column, 1) Is Nothing Then
                            FifthAlive(row, column, 1) = False
                        Else
                            FifthAlive(row, column, 1) = True
                        End If
                        If FifthAlive(row, column, 1) = False Then
                            FifthLevel(row, column, 1) = 0
                        End If

                    Else
                        If FifthOwner(row, column, 1).IsDisposed = True Then
                            FifthOwner(row, column, 1) = Nothing
                        End If
                        If FifthOwner(row, column, 1) Is Nothing Then
                            FifthAlive(row, column, 1) = False
                        Else
                            FifthAlive(row, column, 1) = True
                        End If
                        If FifthAlive(row, column, 1) = False Then
                            FifthLevel(row, column, 1) = 0
                        End If

                    End If

                    If FifthLevel(row, column, 1) = 0 Then
                        ' The layer-1 saved pair is restored from the layer-1 defaults whenever
                        ' FifthLevel at layer 1 is 0.
                        FifthSavedA(row, column, 1) = FifthDefaultA(row, column, 1)
                        FifthSavedB(row, column, 1) = FifthDefaultB(row, column, 1)
                    End If

                Next
            Next
            For row = 0 To UBound(Group6Counts, 1)
                ' Bounds come from Group6Counts. Level1Labels, CellPendingFlags and the GridTwo
                ' arrays are all read and written at layer 1.
                For column = 0 To UBound(Group6Counts, 2)
                    If Level1Labels(row, column, 1) Is Nothing Then
                        If Level1Labels(row, column, 1) Is Nothing Then
                            CellPendingFlags(row, column, 1) = False
                        Else
                            CellPendingFlags(row, column, 1) = True
                        End If
                        If CellPendingFlags(row, column, 1) = False Then
                            Group6Counts(row, column, 1) = 0
                        End If

                    Else
                        If Level1Labels(row, column, 1).IsDisposed = True Then
                            Level1Labels(row, column, 1) = Nothing
                        End If
                        If Level1Labels(row, column, 1) Is Nothing Then
                            CellPendingFlags(row, column, 1) = False
                        Else
                            CellPendingFlags(row, column, 1) = True
                        End If
                        If CellPendingFlags(row, column, 1) = False Then
                            Group6Counts(row, column, 1) = 0
                        End If

                    End If

                    If Group6Counts(row, column, 1) = 0 Then
                        ' The GridTwo B values at layer 1 are copied into A while Group6Counts at
                        ' layer 1 is 0.
                        GridTwoShiftA(row, column, 1) = GridTwoShiftB(row, column, 1)
                        GridTwoAngleA(row, column, 1) = GridTwoAngleB(row, column, 1)
                    End If

                Next
            Next
            For row = 0 To UBound(Group7Counts, 1)
                ' This is the last layer-1 grid. Its bounds come from Group7Counts, and
                ' RootLabels, GridOneActive and the GridOne arrays are all used at layer 1.
                For column = 0 To UBound(Group7Counts, 2)
                    If RootLabels(row, column, 1) Is Nothing Then
                        If RootLabels(row, column, 1) Is Nothing Then
                            GridOneActive(row, column, 1) = False
                        Else
                            GridOneActive(row, column, 1) = True
                        End If
                        If GridOneActive(row, column, 1) = False Then
                            Group7Counts(row, column, 1) = 0
                        End If

                    Else
                        If RootLabels(row, column, 1).IsDisposed = True Then
                            RootLabels(row, column, 1) = Nothing
                        End If
                        If RootLabels(row, column, 1) Is Nothing Then
                            GridOneActive(row, column, 1) = False
                        Else
                            GridOneActive(row, column, 1) = True
                        End If
                        If GridOneActive(row, column, 1) = False Then
                            Group7Counts(row, column, 1) = 0
                        End If

                    End If

                    If Group7Counts(row, column, 1) = 0 Then
                        ' Once this step runs, both layers are settled, but only layer-0 flags are
                        ' read by the two methods below.
                        GridOneShiftA(row, column, 1) = GridOneShiftB(row, column, 1)
                        GridOneAngleA(row, column, 1) = GridOneAngleB(row, column, 1)
                    End If

                Next
            Next

        End If
    End Sub
    ''' <summary>
    ''' Chooses the status text from the layer-0 flags only. Every grid after the first stops at its
    ''' first live cell. So the earliest matching grid in the order CellOccupied, GridFiveActive,
    ''' CellOccupied2, FifthAlive, CellPendingFlags, GridOneActive decides the text.
    ''' </summary>
    Public Sub ReportActiveGroup()

        ' The method only reads the flag arrays and LabelPrefix. It writes just LabelSuffix and,
        ' in the first loop, IsHeaderVisible.
        Dim row, column As Integer
        ' This loop does not exit, so its text survives only when none of the later grids has a
        ' live cell, since any later match overwrites LabelSuffix. IsHeaderVisible is set here but
        ' never cleared by this method.
        For row = 0 To UBound(GridSixActive, 1) Step +1
            ' Step +1 is the default step, so each loop walks its grid in ascending order from
            ' index 0.
            For column = 0 To UBound(GridSixActive, 2) Step +1
                If GridSixActive(row, column, 0) = True Then
                    IsHeaderVisible = True
                    ' LabelSuffix is rebuilt from LabelPrefix on each match rather than appended
                    ' to, so repeated calls do not accumulate text. Example: GridSixActive live
                    ' and CellOccupied live gives the CellOccupied text, while IsHeaderVisible
                    ' stays True.
                    LabelSuffix = LabelPrefix & Resources2.StringTable.LookupText(96866)
                End If

            Next
        Next
        ' From here on the first live cell ends the whole method, so later grids are not examined.
        For row = 0 To UBound(CellOccupied, 1) Step +1
            ' Bounds come from CellOccupied itself. Each later loop likewise bounds itself by the
            ' flag array it tests.
            For column = 0 To UBound(CellOccupied, 2) Step +1
                If CellOccupied(row, column, 0) = True Then
                    LabelSuffix = LabelPrefix & Resources2.StringTable.LookupText(15210)
                    ' Exit Sub leaves both nested loops and the method, so the remaining grids are
                    ' never scanned. Example: with no live CellOccupied cell, GridFiveActive live
                    ' at (2,3,0) and CellOccupied2 live at (0,0,0), the GridFiveActive text wins.
                    Exit Sub
                End If

            Next
        Next
        For row = 0 To UBound(GridFiveActive, 1) Step +1
            For column = 0 To UBound(GridFiveActive, 2) Step +1
                If GridFiveActive(row, column, 0) = True Then
                    LabelSuffix = LabelPrefix & Resources2.StringTable.LookupText(15194)
                    ' A live GridFiveActive cell is reached only when every CellOccupied cell at
                    ' layer 0 is False.
                    Exit Sub
                End If

            Next
        Next
        For row = 0 To UBound(CellOccupied2, 1) Step +1
            For column = 0 To UBound(CellOccupied2, 2) Step +1
                If CellOccupied2(row, column, 0) = True Then
                    LabelSuffix = LabelPrefix & Resources2.StringTable.LookupText(15178)
                    ' A live CellOccupied2 cell is reached only when no earlier grid after the
                    ' first had a live layer-0 cell.
                    Exit Sub
                End If

            Next
        Next
        For row = 0 To UBound(FifthAlive, 1) Step +1
            For column = 0 To UBound(FifthAlive, 2) Step +1
                If FifthAlive(row, column, 0) = True Then
                    LabelSuffix = LabelPrefix & Resources2.StringTable.LookupText(15162)
                    ' A live FifthAlive cell decides the text only when CellOccupied,
                    ' GridFiveActive and CellOccupied2 had no live layer-0 cell.
                    Exit Sub
                End If

            Next
        Next
        For row = 0 To UBound(CellPendingFlags, 1) Step +1
            For column = 0 To UBound(CellPendingFlags, 2) Step +1
                If CellPendingFlags(row, column, 0) = True Then
                    LabelSuffix = LabelPrefix & Resources2.StringTable.LookupText(15146)
                    ' A live CellPendingFlags cell decides the text only when the four grids
                    ' before it had no live layer-0 cell.
                    Exit Sub
                End If

            Next

        Next
        ' If this last loop also finds nothing, and the first grid had no live cell either,
        ' LabelSuffix keeps whatever value it had before the call.
        For row = 0 To UBound(GridOneActive, 1) Step +1
            For column = 0 To UBound(GridOneActive, 2) Step +1
                If GridOneActive(row, column, 0) = True Then
                    LabelSuffix = LabelPrefix & Resources2.StringTable.LookupText(15130)
                    ' A live GridOneActive cell can decide the text only when every grid scanned
                    ' before it, the first one included, has no live layer-0 cell. If the first
                    ' grid did match and nothing else does, its text remains.
                    Exit Sub
                End If

            Next
        Next
    End Sub
    ''' <summary>
    ''' Recomputes all seven summary flags from layer 0 alone. Layer-1 flags never affect them.
    ''' </summary>
    Public Sub UpdateActiveFlags()

        ' Each flag below depends on exactly one grid at layer 0. IsHeaderVisible follows
        ' GridSixActive, FirstAny CellOccupied, IsCompact GridFiveActive, FourthAny CellOccupied2,
        ' FifthAny FifthAlive, IsLocked CellPendingFlags and IsInitialized GridOneActive.
        Dim row, column As Integer
        ' Cleared first so that a grid which has lost all its labels since the last call reads
        ' False. The loops below only ever set True.
        IsHeaderVisible = False
        ' Example: if CellOccupied is True only at layer 1, for instance at (1,2,1), FirstAny
        ' stays False after this call.
        FirstAny = False
        IsCompact = False
        FourthAny = False
        FifthAny = False
        IsLocked = False
        IsInitialized = False

        ' Each loop scans the whole grid without exiting, which gives the same result as stopping
        ' at the first live cell.
        For row = 0 To UBound(GridSixActive, 1) Step +1
            ' IsHeaderVisible is derived from the same layer-0 cells that ReportActiveGroup tests.
            ' So after one refresh, both methods agree whenever at least one GridSixActive cell is
            ' live. When none is, only this method clears it.
            For column = 0 To UBound(GridSixActive, 2) Step +1
                If GridSixActive(row, column, 0) = True Then
                    IsHeaderVisible = True
                End If

            Next
        Next
        ' Bounds come from each flag array itself, so a flag array smaller than its count array
        ' limits the scan to its own size.
        For row = 0 To UBound(CellOccupied, 1) Step +1
            For column = 0 To UBound(CellOccupied, 2) Step +1
                If CellOccupied(row, column, 0) = True Then
                    FirstAny = True
                End If

            Next
        Next
        For row = 0 To UBound(GridFiveActive, 1) Step +1
            For column = 0 To UBound(GridFiveActive, 2) Step +1
                If GridFiveActive(row, column, 0) = True Then
                    ' IsCompact is True exactly when at least one GridFiveActive cell at layer 0
                    ' is True.
                    IsCompact = True
                End If

            Next
        Next
        For row = 0 To UBound(CellOccupied2, 1) Step +1
            For column = 0 To UBound(CellOccupied2, 2) Step +1
                If CellOccupied2(row, column, 0) = True Then
                    ' FourthAny is True exactly when at least one CellOccupied2 cell at layer 0 is
                    ' True.
                    FourthAny = True
                End If

            Next
        Next
        For row = 0 To UBound(FifthAlive, 1) Step +1
            For column = 0 To UBound(FifthAlive, 2) Step +1
                If FifthAlive(row, column, 0) = True Then
                    ' FifthAny is True exactly when at least one FifthAlive cell at layer 0 is
                    ' True.
                    FifthAny = True
                End If

            Next
        Next
        For row = 0 To UBound(CellPendingFlags, 1) Step +1
            For column = 0 To UBound(CellPendingFlags, 2) Step +1
                If CellPendingFlags(row, column, 0) = True Then
                    ' IsLocked is True exactly when at least one CellPendingFlags cell at layer 0
                    ' is True.
                    IsLocked = True
                End If

            Next

        Next
        For row = 0 To UBound(GridOneActive, 1) Step +1
            For column = 0 To UBound(GridOneActive, 2) Step +1
                If GridOneActive(row, column, 0) = True Then
                    ' IsInitialized is True exactly when at least one GridOneActive cell at layer
                    ' 0 is True. With every flag False, all seven summaries stay at the False set
                    ' at the start.
                    IsInitialized = True
                End If

            Next
        Next
    End Sub

End Module
End Namespace
