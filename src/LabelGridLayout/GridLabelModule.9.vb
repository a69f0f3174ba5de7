' Sets the maximum of a progress bar on Form_PasekWykonaj by counting the grid cells that hold
' data. CalculateMaxProgress walks seven value arrays, each paired with a Boolean flag array. It
' counts a cell when its flag is True and its value is not Nothing. Layer 0 of the third dimension
' is always counted. Layer 1 is counted only when ShowSideBorders or ExtraLayerEnabledB is True.
' The total goes to Max_progress_kreator and then to ProgressBarX2.Maximum, so the arrays and
' flags must already be filled when this runs.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Namespace LabelGridLayout
Partial Module GridLabelModule

    ''' <summary>
    ''' Rebuilds the total from zero on each call, so calling it twice gives the same maximum rather
    ''' than a doubled one.
    ''' </summary>
    Public Sub CalculateMaxProgress()
        ' Resetting first matters because every branch below only increments this field on the
        ' form.
        My.Forms.Form_PasekWykonaj.Max_progress_kreator = 0
            Dim i As Integer
            Dim iH As Integer

            ' Loop bounds come from the value array, not from its flag array. Each flag array must
            ' be at least as large in its first two dimensions and must have index 0 in the third,
            ' or the lookup throws IndexOutOfRangeException.
            For i = 0 To FirstLevel.GetLength(0) - 1
                For iH = 0 To FirstLevel.GetLength(1) - 1
                    ' VB's And does not short-circuit, so both the flag and the value are read for
                    ' every cell. A cell counts only when its flag is True and its value differs
                    ' from Nothing, the element type's default. A flagged cell that holds the
                    ' default value adds nothing.
                    If CellOccupied(i, iH, 0) = True And FirstLevel(i, iH, 0) <> Nothing Then
                        My.Forms.Form_PasekWykonaj.Max_progress_kreator = My.Forms.Form_PasekWykonaj.Max_progress_kreator + 1
                    End If
                Next
            Next

            ' The same test repeats for each value array with its own flag array: Group2Counts
            ' with GridSixActive, then Group3Counts with GridFiveActive, FourthLevel with
            ' CellOccupied2, FifthLevel with FifthAlive, Group6Counts with CellPendingFlags and
            ' Group7Counts with GridOneActive.
            For i = 0 To Group2Counts.GetLength(0) - 1
                For iH = 0 To Group2Counts.GetLength(1) - 1
                    If GridSixActive(i, iH, 0) = True And Group2Counts(i, iH, 0) <> Nothing Then
                        My.Forms.Form_PasekWykonaj.Max_progress_kreator = My.Forms.Form_PasekWykonaj.Max_progress_kreator + 1
                    End If
                Next
            Next
            For i = 0 To Group3Counts.GetLength(0) - 1
                For iH = 0 To Group3Counts.GetLength(1) - 1
                    If GridFiveActive(i, iH, 0) = True And Group3Counts(i, iH, 0) <> Nothing Then
                        My.Forms.Form_PasekWykonaj.Max_progress_kreator = My.Forms.Form_PasekWykonaj.Max_progress_kreator + 1
                    End If
                Next
            Next
            For i = 0 To FourthLevel.GetLength(0) - 1
                For iH = 0 To FourthLevel.GetLength(1) - 1
                    If CellOccupied2(i, iH, 0) = True And FourthLevel(i, iH, 0) <> Nothing Then
                        My.Forms.Form_PasekWykonaj.Max_progress_kreator = My.Forms.Form_PasekWykonaj.Max_progress_kreator + 1
                    End If
                Next
            Next
            For i = 0 To FifthLevel.GetLength(0) - 1
                For iH = 0 To FifthLevel.GetLength(1) - 1
                    If FifthAlive(i, iH, 0) = True And FifthLevel(i, iH, 0) <> Nothing Then
                        My.Forms.Form_PasekWykonaj.Max_progress_kreator = My.Forms.Form_PasekWykonaj.Max_progress_kreator + 1
                    End If
                Next
            Next
            For i = 0 To Group6Counts.GetLength(0) - 1
                For iH = 0 To Group6Counts.GetLength(1) - 1
                    If CellPendingFlags(i, iH, 0) = True And Group6Counts(i, iH, 0) <> Nothing Then
                        My.Forms.Form_PasekWykonaj.Max_progress_kreator = My.Forms.Form_PasekWykonaj.Max_progress_kreator + 1
                    End If
                Next
            Next
            For i = 0 To Group7Counts.GetLength(0) - 1
                For iH = 0 To Group7Counts.GetLength(1) - 1
                    If GridOneActive(i, iH, 0) = True And Group7Counts(i, iH, 0) <> Nothing Then
                        My.Forms.Form_PasekWykonaj.Max_progress_kreator = My.Forms.Form_PasekWykonaj.Max_progress_kreator + 1
                    End If
                Next
            Next

            ' Layer 1 is counted only when either option is enabled. For example, 5 qualifying
            ' cells in layer 0 and 2 in layer 1 give a maximum of 5 with both options off, and 7
            ' with either one on.
            If ShowSideBorders = True Or ExtraLayerEnabledB = True Then
                ' This pass mirrors the layer 0 loops with the third index set to 1. Every array
                ' in it must therefore have a third dimension of at least two when this branch
                ' runs.
                For i = 0 To FirstLevel.GetLength(0) - 1
                    For iH = 0 To FirstLevel.GetLength(1) - 1
                        If CellOccupied(i, iH, 1) = True And FirstLevel(i, iH, 1) <> Nothing Then
                            My.Forms.Form_PasekWykonaj.Max_progress_kreator = My.Forms.Form_PasekWykonaj.Max_progress_kreator + 1
                        End If
                    Next
                Next

                For i = 0 To Group2Counts.GetLength(0) - 1
                    For iH = 0 To Group2Counts.GetLength(1) - 1
                        If GridSixActive(i, iH, 1) = True And Group2Counts(i, iH, 1) <> Nothing Then
                            My.Forms.Form_PasekWykonaj.Max_progress_kreator = My.Forms.Form_PasekWykonaj.Max_progress_kreator + 1
                        End If
                    Next
                Next
                For i = 0 To Group3Counts.GetLength(0) - 1
                    For iH = 0 To Group3Counts.GetLength(1) - 1
                        If GridFiveActive(i, iH, 1) = True And Group3Counts(i, iH, 1) <> Nothing Then
                            My.Forms.Form_PasekWykonaj.Max_progress_kreator = My.Forms.Form_PasekWykonaj.Max_progress_kreator + 1
                        End If
                    Next
                Next
                For i = 0 To FourthLevel.GetLength(0) - 1
                    For iH = 0 To FourthLevel.GetLength(1) - 1
                        If CellOccupied2(i, iH, 1) = True And FourthLevel(i, iH, 1) <> Nothing Then
                            My.Forms.Form_PasekWykonaj.Max_progress_kreator = My.Forms.Form_PasekWykonaj.Max_progress_kreator + 1
                        End If
                    Next
                Next
                For i = 0 To FifthLevel.GetLength(0) - 1
                    For iH = 0 To FifthLevel.GetLength(1) - 1
                        If FifthAlive(i, iH, 1) = True And FifthLevel(i, iH, 1) <> Nothing Then
                            My.Forms.Form_PasekWykonaj.Max_progress_kreator = My.Forms.Form_PasekWykonaj.Max_progress_kreator + 1
                        End If
                    Next
                Next
                For i = 0 To Group6Counts.GetLength(0) - 1
                    For iH = 0 To Group6Counts.GetLength(1) - 1
                        If CellPendingFlags(i, iH, 1) = True And Group6Counts(i, iH, 1) <> Nothing Then
                            My.Forms.Form_PasekWykonaj.Max_progress_kreator = My.Forms.Form_PasekWykonaj.Max_progress_kreator + 1
                        End If
                    Next
                Next
                For i = 0 To Group7Counts.GetLength(0) - 1
                    For iH = 0 To Group7Counts.GetLength(1) - 1
                        If GridOneActive(i, iH, 1) = True And Group7Counts(i, iH, 1) <> Nothing Then
                            My.Forms.Form_PasekWykonaj.Max_progress_kreator = My.Forms.Form_PasekWykonaj.Max_progress_kreator + 1
                        End If
                    Next
                Next
            End If
            ' The bar's Maximum is set only after all counting is done. If no cells qualify, the
            ' Maximum becomes 0.
            My.Forms.Form_PasekWykonaj.ProgressBarX2.Maximum = My.Forms.Form_PasekWykonaj.Max_progress_kreator
        End Sub

    End Module
End Namespace
