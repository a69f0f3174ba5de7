' Turns the stored placement angles of the layout by 180 degrees when ButtonX16 is clicked,
' wrapping each result back below 360. ImpositionHelper.SingleCutMode picks which shared arrays
' change. When it is False, the five CutPlacement arrays in ImpositionHelper are updated and then
' Podsumuj_skladke_I_KreatorFalse runs. When it is True, four angle arrays in each of seven groups
' in GridLabelModule are updated and then GridLabelModule.RecalculateSummaries(False) runs. In
' both modes GridLabelModule.IsHighlighted limits the change to cells whose companion marker array
' holds a nonzero value, and rysuj_ctp is called last, after every array write.
Imports DevComponents.DotNetBar
Imports Imposition
Imports LabelGridLayout

Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits Office2007RibbonForm

    ''' <summary>
    ''' Works in place on module-level arrays and returns nothing. Running it twice restores every
    ''' angle it touched, because two half turns add up to 360 and the wrap removes that: 90 becomes
    ''' 270, then 450, which wraps to 90. The wrap subtracts 360 only once, so each angle must
    ''' already lie in 0 to 359 for the result to stay in that range; a stored 540 would end at 360.
    ''' </summary>
    Private Sub ApplyRotationClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX16.Click

        ' Multi-cut path. Angles are held per position in the ImpositionHelper.CutPlacement
        ' arrays. Their first three indices are walked from 1, and their last index takes the
        ' values 0 and 1.
        If ImpositionHelper.SingleCutMode = False Then
            'obrót co 180 stopni 

            Dim obrot_od As Integer = 0
            Dim obrot_do As Integer = 0
            ' These counters are declared once so both highlight branches can reuse them. The
            ' names are used as they stand: wiersz, not kolumna, walks the range chosen from
            ' DGW_Arkusze.
            Dim arkusz As Integer
            Dim kolumna As Integer
            Dim wiersz As Integer
            Dim strona As Integer


            ' When the SB_DodakowyObrot switch on Form_Opcje is on, only
            ' ImpositionHelper.ActiveSheetColumn is turned, so the range collapses to a single
            ' value, for example 3 to 3. Otherwise every column from 1 to DGW_Arkusze.ColumnCount
            ' is turned, such as 1 to 4 for a four-column grid. With zero columns the range is 1
            ' to 0 and the innermost loop body never runs.
            If Form_Opcje.SB_DodakowyObrot.Value = True Then
                obrot_od = ImpositionHelper.ActiveSheetColumn
                obrot_do = ImpositionHelper.ActiveSheetColumn
            Else
                ' Starting at 1 means third-index position 0 of the CutPlacement arrays is never
                ' changed on this path.
                obrot_od = 1
                obrot_do = DGW_Arkusze.ColumnCount
            End If

            'standardowy
            If GridLabelModule.IsHighlighted = False Then
                ' No highlight is active, so every position in the chosen range is turned whatever
                ' its CutPlacementB value. This is done for both values 0 and 1 of the last index.
                For strona = 0 To 1
                    ' UsageRows bounds the first index and UsageColumns the second, both walked
                    ' from 1. If either is 0, nothing in this branch is changed.
                    For arkusz = 1 To ImpositionHelper.UsageRows

                        For kolumna = 1 To ImpositionHelper.UsageColumns
                            For wiersz = obrot_od To obrot_do
                                ' A, E, F, G and H each receive the same half turn at every
                                ' position, so the differences between them are kept.
                                ' CutPlacementB is only read, and only as the filter in the
                                ' highlighted branch. Example: 200 plus 180 is 380, which the test
                                ' below brings back to 20.
                                ImpositionHelper.CutPlacementA(arkusz, kolumna, wiersz, strona) = ImpositionHelper.CutPlacementA(arkusz, kolumna, wiersz, strona) + 180
                                ' The test is >= rather than >, so 180 plus 180 = 360 is stored as
                                ' 0 and never as 360, which keeps the stored range at 0 to 359.
                                If ImpositionHelper.CutPlacementA(arkusz, kolumna, wiersz, strona) >= 360 Then
                                    ImpositionHelper.CutPlacementA(arkusz, kolumna, wiersz, strona) = ImpositionHelper.CutPlacementA(arkusz, kolumna, wiersz, strona) - 360
                                End If
                                ' The same add-then-wrap rule as for A is applied to E, then F, G
                                ' and H. Each array is tested on its own, so one wrapping does not
                                ' affect the others.
                                ImpositionHelper.CutPlacementE(arkusz, kolumna, wiersz, strona) = ImpositionHelper.CutPlacementE(arkusz, kolumna, wiersz, strona) + 180
                                If ImpositionHelper.CutPlacementE(arkusz, kolumna, wiersz, strona) >= 360 Then
                                    ImpositionHelper.CutPlacementE(arkusz, kolumna, wiersz, strona) = ImpositionHelper.CutPlacementE(arkusz, kolumna, wiersz, strona) - 360
                                End If
                                ImpositionHelper.CutPlacementF(arkusz, kolumna, wiersz, strona) = ImpositionHelper.CutPlacementF(arkusz, kolumna, wiersz, strona) + 180
                                If ImpositionHelper.CutPlacementF(arkusz, kolumna, wiersz, strona) >= 360 Then
                                    ImpositionHelper.CutPlacementF(arkusz, kolumna, wiersz, strona) = ImpositionHelper.CutPlacementF(arkusz, kolumna, wiersz, strona) - 360
                                End If
                                ImpositionHelper.CutPlacementG(arkusz, kolumna, wiersz, strona) = ImpositionHelper.CutPlacementG(arkusz, kolumna, wiersz, strona) + 180
                                If ImpositionHelper.CutPlacementG(arkusz, kolumna, wiersz, strona) >= 360 Then
                                    ImpositionHelper.CutPlacementG(arkusz, kolumna, wiersz, strona) = ImpositionHelper.CutPlacementG(arkusz, kolumna, wiersz, strona) - 360
                                End If
                                ImpositionHelper.CutPlacementH(arkusz, kolumna, wiersz, strona) = ImpositionHelper.CutPlacementH(arkusz, kolumna, wiersz, strona) + 180
                                If ImpositionHelper.CutPlacementH(arkusz, kolumna, wiersz, strona) >= 360 Then
                                    ImpositionHelper.CutPlacementH(arkusz, kolumna, wiersz, strona) = ImpositionHelper.CutPlacementH(arkusz, kolumna, wiersz, strona) - 360
                                End If

                            Next
                        Next


                    Next

                Next
            End If

            ' Highlighted branch. It uses the same loops and the same half-turn rule, but a
            ' position changes only when its CutPlacementB entry is nonzero. The flag is tested
            ' again instead of using Else; the shown loops never assign IsHighlighted, so only one
            ' of the two branches does its work.
            If GridLabelModule.IsHighlighted = True Then
                For strona = 0 To 1
                    For arkusz = 1 To ImpositionHelper.UsageRows

                        For kolumna = 1 To ImpositionHelper.UsageColumns
                            For wiersz = obrot_od To obrot_do
                                ' CutPlacementB is the marker. With B = 1 at (2, 1, 3, 0), the
                                ' angles there turn, for example A goes from 90 to 270. With B = 0
                                ' at (2, 2, 3, 0), all five angles keep their values.
                                If ImpositionHelper.CutPlacementB(arkusz, kolumna, wiersz, strona) <> 0 Then
                                    ImpositionHelper.CutPlacementA(arkusz, kolumna, wiersz, strona) = ImpositionHelper.CutPlacementA(arkusz, kolumna, wiersz, strona) + 180
                                    If ImpositionHelper.CutPlacementA(arkusz, kolumna, wiersz, strona) >= 360 Then
                                        ImpositionHelper.CutPlacementA(arkusz, kolumna, wiersz, strona) = ImpositionHelper.CutPlacementA(arkusz, kolumna, wiersz, strona) - 360
                                    End If
                                    ' E, F, G and H are turned under the same marker test as A, so
                                    ' a marked position always has all five angles changed
                                    ' together.
                                    ImpositionHelper.CutPlacementE(arkusz, kolumna, wiersz, strona) = ImpositionHelper.CutPlacementE(arkusz, kolumna, wiersz, strona) + 180
                                    If ImpositionHelper.CutPlacementE(arkusz, kolumna, wiersz, strona) >= 360 Then
                                        ImpositionHelper.CutPlacementE(arkusz, kolumna, wiersz, strona) = ImpositionHelper.CutPlacementE(arkusz, kolumna, wiersz, strona) - 360
                                    End If
                                    ImpositionHelper.CutPlacementF(arkusz, kolumna, wiersz, strona) = ImpositionHelper.CutPlacementF(arkusz, kolumna, wiersz, strona) + 180
                                    If ImpositionHelper.CutPlacementF(arkusz, kolumna, wiersz, strona) >= 360 Then
                                        ImpositionHelper.CutPlacementF(arkusz, kolumna, wiersz, strona) = ImpositionHelper.CutPlacementF(arkusz, kolumna, wiersz, strona) - 360
                                    End If
                                    ImpositionHelper.CutPlacementG(arkusz, kolumna, wiersz, strona) = ImpositionHelper.CutPlacementG(arkusz, kolumna, wiersz, strona) + 180
                                    If ImpositionHelper.CutPlacementG(arkusz, kolumna, wiersz, strona) >= 360 Then
                                        ImpositionHelper.CutPlacementG(arkusz, kolumna, wiersz, strona) = ImpositionHelper.CutPlacementG(arkusz, kolumna, wiersz, strona) - 360
                                    End If
                                    ImpositionHelper.CutPlacementH(arkusz, kolumna, wiersz, strona) = ImpositionHelper.CutPlacementH(arkusz, kolumna, wiersz, strona) + 180
                                    If ImpositionHelper.CutPlacementH(arkusz, kolumna, wiersz, strona) >= 360 Then
                                        ImpositionHelper.CutPlacementH(arkusz, kolumna, wiersz, strona) = ImpositionHelper.CutPlacementH(arkusz, kolumna, wiersz, strona) - 360
                                    End If
                                End If
                            Next
                        Next


                    Next

                Next
            End If
            ' Called once, after both highlight branches, so it sees the finished angles. It runs
            ' only on the multi-cut path; the single-cut path calls RecalculateSummaries instead.
            Podsumuj_skladke_I_KreatorFalse()
        End If

        ' Single-cut path. Angles live in GridLabelModule as seven groups of four
        ' three-dimensional arrays. The first two indices are walked from 0, and the third is n,
        ' which is 0 or 1.
        If ImpositionHelper.SingleCutMode = True Then
            'obrót co 180 stopni 
            'standardowy
            If GridLabelModule.IsHighlighted = False Then
                ' For each n, all seven groups are processed before moving on to the next n. The
                ' order across groups does not affect the result, because each cell is turned
                ' once.
                Dim n As Integer = 0
                For n = 0 To 1
                    Dim l As Integer, j As Integer
                    ' The GridOne angle arrays take their bounds from GridOneActive, not from
                    ' themselves. Each angle array must therefore be at least as large as
                    ' GridOneActive in its first two dimensions and have at least two entries in
                    ' its third, otherwise an IndexOutOfRangeException is thrown. An empty
                    ' GridOneActive skips the group.
                    For l = 0 To GridLabelModule.GridOneActive.GetLength(0) - 1
                        For j = 0 To GridLabelModule.GridOneActive.GetLength(1) - 1

                            ' All four values are increased first and wrapped afterwards. Each is
                            ' tested separately, so this order gives the same result as wrapping
                            ' each one right after its increase. Example: AngleA 90 becomes 270
                            ' with no wrap, while ShiftB 270 becomes 450 and is wrapped to 90.
                            GridLabelModule.GridOneAngleA(l, j, n) = GridLabelModule.GridOneAngleA(l, j, n) + 180
                            GridLabelModule.GridOneAngleB(l, j, n) = GridLabelModule.GridOneAngleB(l, j, n) + 180
                            GridLabelModule.GridOneShiftA(l, j, n) = GridLabelModule.GridOneShiftA(l, j, n) + 180
                            GridLabelModule.GridOneShiftB(l, j, n) = GridLabelModule.GridOneShiftB(l, j, n) + 180

                            ' As on the multi-cut path, >= maps exactly 360 to 0 and relies on
                            ' each value starting below 360.
                            If GridLabelModule.GridOneAngleA(l, j, n) >= 360 Then
                                GridLabelModule.GridOneAngleA(l, j, n) = GridLabelModule.GridOneAngleA(l, j, n) - 360
                            End If
                            If GridLabelModule.GridOneAngleB(l, j, n) >= 360 Then
                                GridLabelModule.GridOneAngleB(l, j, n) = GridLabelModule.GridOneAngleB(l, j, n) - 360
                            End If
                            If GridLabelModule.GridOneShiftA(l, j, n) >= 360 Then
                                GridLabelModule.GridOneShiftA(l, j, n) = GridLabelModule.GridOneShiftA(l, j, n) - 360
                            End If
                            If GridLabelModule.GridOneShiftB(l, j, n) >= 360 Then
                                GridLabelModule.GridOneShiftB(l, j, n) = GridLabelModule.GridOneShiftB(l, j, n) - 360
                            End If

                        Next
                    Next

                    ' The GridTwo arrays take their bounds from CellPendingFlags, so the same size
                    ' rule applies to them.
                    For l = 0 To GridLabelModule.CellPendingFlags.GetLength(0) - 1
                        For j = 0 To GridLabelModule.CellPendingFlags.GetLength(1) - 1

                            GridLabelModule.GridTwoAngleA(l, j, n) = GridLabelModule.GridTwoAngleA(l, j, n) + 180
                            GridLabelModule.GridTwoAngleB(l, j, n) = GridLabelModule.GridTwoAngleB(l, j, n) + 180
                            GridLabelModule.GridTwoShiftA(l, j, n) = GridLabelModule.GridTwoShiftA(l, j, n) + 180
                            GridLabelModule.GridTwoShiftB(l, j, n) = GridLabelModule.GridTwoShiftB(l, j, n) + 180

                            If GridLabelModule.GridTwoAngleA(l, j, n) >= 360 Then
                                GridLabelModule.GridTwoAngleA(l, j, n) = GridLabelModule.GridTwoAngleA(l, j, n) - 360
                            End If
                            If GridLabelModule.GridTwoAngleB(l, j, n) >= 360 Then
                                GridLabelModule.GridTwoAngleB(l, j, n) = GridLabelModule.GridTwoAngleB(l, j, n) - 360
                            End If
                            If GridLabelModule.GridTwoShiftA(l, j, n) >= 360 Then
                                GridLabelModule.GridTwoShiftA(l, j, n) = GridLabelModule.GridTwoShiftA(l, j, n) - 360
                            End If
                            If GridLabelModule.GridTwoShiftB(l, j, n) >= 360 Then
                                GridLabelModule.GridTwoShiftB(l, j, n) = GridLabelModule.GridTwoShiftB(l, j, n) - 360
                            End If

                        Next
                    Next

                    ' The Fifth group takes its bounds from FifthAlive and holds Saved and Default
                    ' variants for both A and B. All four are turned, so a saved angle and its
                    ' default stay the same distance apart; turning only some of them would leave
                    ' the pair 180 degrees out of step.
                    For l = 0 To GridLabelModule.FifthAlive.GetLength(0) - 1
                        For j = 0 To GridLabelModule.FifthAlive.GetLength(1) - 1

                            GridLabelModule.FifthSavedB(l, j, n) = GridLabelModule.FifthSavedB(l, j, n) + 180
                            GridLabelModule.FifthDefaultB(l, j, n) = GridLabelModule.FifthDefaultB(l, j, n) + 180
                            GridLabelModule.FifthSavedA(l, j, n) = GridLabelModule.FifthSavedA(l, j, n) + 180
                            GridLabelModule.FifthDefaultA(l, j, n) = GridLabelModule.FifthDefaultA(l, j, n) + 180

                            If GridLabelModule.FifthSavedB(l, j, n) >= 360 Then
                                GridLabelModule.FifthSavedB(l, j, n) = GridLabelModule.FifthSavedB(l, j, n) - 360
                            End If
                            If GridLabelModule.FifthDefaultB(l, j, n) >= 360 Then
                                GridLabelModule.FifthDefaultB(l, j, n) = GridLabelModule.FifthDefaultB(l, j, n) - 360
                            End If
                            If GridLabelModule.FifthSavedA(l, j, n) >= 360 Then
                                GridLabelModule.FifthSavedA(l, j, n) = GridLabelModule.FifthSavedA(l, j, n) - 360
                            End If
                            If GridLabelModule.FifthDefaultA(l, j, n) >= 360 Then
                                GridLabelModule.FifthDefaultA(l, j, n) = GridLabelModule.FifthDefaultA(l, j, n) - 360
                            End If


                        Next
                    Next

                    ' The Fourth group takes its bounds from CellOccupied2 and follows the Saved
                    ' and Default pattern of the Fifth group.
                    For l = 0 To GridLabelModule.CellOccupied2.GetLength(0) - 1
                        For j = 0 To GridLabelModule.CellOccupied2.GetLength(1) - 1

                            GridLabelModule.FourthSavedB(l, j, n) = GridLabelModule.FourthSavedB(l, j, n) + 180
                            GridLabelModule.FourthDefaultB(l, j, n) = GridLabelModule.FourthDefaultB(l, j, n) + 180
                            GridLabelModule.FourthSavedA(l, j, n) = GridLabelModule.FourthSavedA(l, j, n) + 180
                            GridLabelModule.FourthDefaultA(l, j, n) = GridLabelModule.FourthDefaultA(l, j, n) + 180

                            If GridLabelModule.FourthSavedB(l, j, n) >= 360 Then
                                GridLabelModule.FourthSavedB(l, j, n) = GridLabelModule.FourthSavedB(l, j, n) - 360
                            End If
                            If GridLabelModule.FourthDefaultB(l, j, n) >= 360 Then
                                GridLabelModule.FourthDefaultB(l, j, n) = GridLabelModule.FourthDefaultB(l, j, n) - 360
                            End If
                            If GridLabelModule.FourthSavedA(l, j, n) >= 360 Then
                                GridLabelModule.FourthSavedA(l, j, n) = GridLabelModule.FourthSavedA(l, j, n) - 360
                            End If
                            If GridLabelModule.FourthDefaultA(l, j, n) >= 360 Then
                                GridLabelModule.FourthDefaultA(l, j, n) = GridLabelModule.FourthDefaultA(l, j, n) - 360
                            End If

                        Next
                    Next

                    ' The GridFive arrays take their bounds from GridFiveActive and use the same
                    ' Angle and Shift layout as GridOne.
                    For l = 0 To GridLabelModule.GridFiveActive.GetLength(0) - 1
                        For j = 0 To GridLabelModule.GridFiveActive.GetLength(1) - 1

                            GridLabelModule.GridFiveAngleA(l, j, n) = GridLabelModule.GridFiveAngleA(l, j, n) + 180
                            GridLabelModule.GridFiveAngleB(l, j, n) = GridLabelModule.GridFiveAngleB(l, j, n) + 180
                            GridLabelModule.GridFiveShiftA(l, j, n) = GridLabelModule.GridFiveShiftA(l, j, n) + 180
                            GridLabelModule.GridFiveShiftB(l, j, n) = GridLabelModule.GridFiveShiftB(l, j, n) + 180

                            If GridLabelModule.GridFiveAngleA(l, j, n) >= 360 Then
                                GridLabelModule.GridFiveAngleA(l, j, n) = GridLabelModule.GridFiveAngleA(l, j, n) - 360
                            End If
                            If GridLabelModule.GridFiveAngleB(l, j, n) >= 360 Then
                                GridLabelModule.GridFiveAngleB(l, j, n) = GridLabelModule.GridFiveAngleB(l, j, n) - 360
                            End If
                            If GridLabelModule.GridFiveShiftA(l, j, n) >= 360 Then
                                GridLabelModule.GridFiveShiftA(l, j, n) = GridLabelModule.GridFiveShiftA(l, j, n) - 360
                            End If
                            If GridLabelModule.GridFiveShiftB(l, j, n) >= 360 Then
                                GridLabelModule.GridFiveShiftB(l, j, n) = GridLabelModule.GridFiveShiftB(l, j, n) - 360
                            End If

                        Next
                    Next

                    ' The GridSix arrays take their bounds from GridSixActive and use the same
                    ' Angle and Shift layout.
                    For l = 0 To GridLabelModule.GridSixActive.GetLength(0) - 1
                        For j = 0 To GridLabelModule.GridSixActive.GetLength(1) - 1

                            GridLabelModule.GridSixAngleA(l, j, n) = GridLabelModule.GridSixAngleA(l, j, n) + 180
                            GridLabelModule.GridSixAngleB(l, j, n) = GridLabelModule.GridSixAngleB(l, j, n) + 180
                            GridLabelModule.GridSixShiftA(l, j, n) = GridLabelModule.GridSixShiftA(l, j, n) + 180
                            GridLabelModule.GridSixShiftB(l, j, n) = GridLabelModule.GridSixShiftB(l, j, n) + 180

                            If GridLabelModule.GridSixAngleA(l, j, n) >= 360 Then
                                GridLabelModule.GridSixAngleA(l, j, n) = GridLabelModule.GridSixAngleA(l, j, n) - 360
                            End If
                            If GridLabelModule.GridSixAngleB(l, j, n) >= 360 Then
                                GridLabelModule.GridSixAngleB(l, j, n) = GridLabelModule.GridSixAngleB(l, j, n) - 360
                            End If
                            If GridLabelModule.GridSixShiftA(l, j, n) >= 360 Then
                                GridLabelModule.GridSixShiftA(l, j, n) = GridLabelModule.GridSixShiftA(l, j, n) - 360
                            End If
                            If GridLabelModule.GridSixShiftB(l, j, n) >= 360 Then
                                GridLabelModule.GridSixShiftB(l, j, n) = GridLabelModule.GridSixShiftB(l, j, n) - 360
                            End If

                        Next
                    Next

                    ' The First group takes its bounds from CellOccupied and follows the Saved and
                    ' Default pattern of the Fifth and Fourth groups.
                    For l = 0 To GridLabelModule.CellOccupied.GetLength(0) - 1
                        For j = 0 To GridLabelModule.CellOccupied.GetLength(1) - 1

                            GridLabelModule.FirstSavedB(l, j, n) = GridLabelModule.FirstSavedB(l, j, n) + 180
                            GridLabelModule.FirstDefaultB(l, j, n) = GridLabelModule.FirstDefaultB(l, j, n) + 180
                            GridLabelModule.FirstSavedA(l, j, n) = GridLabelModule.FirstSavedA(l, j, n) + 180
                            GridLabelModule.FirstDefaultA(l, j, n) = GridLabelModule.FirstDefaultA(l, j, n) + 180

                            If GridLabelModule.FirstSavedB(l, j, n) >= 360 Then
                                GridLabelModule.FirstSavedB(l, j, n) = GridLabelModule.FirstSavedB(l, j, n) - 360
                            End If
                            If GridLabelModule.FirstDefaultB(l, j, n) >= 360 Then
                                GridLabelModule.FirstDefaultB(l, j, n) = GridLabelModule.FirstDefaultB(l, j, n) - 360
                            End If
                            If GridLabelModule.FirstSavedA(l, j, n) >= 360 Then
                                GridLabelModule.FirstSavedA(l, j, n) = GridLabelModule.FirstSavedA(l, j, n) - 360
                            End If
                            If GridLabelModule.FirstDefaultA(l, j, n) >= 360 Then
                                GridLabelModule.FirstDefaultA(l, j, n) = GridLabelModule.FirstDefaultA(l, j, n) - 360
                            End If

                        Next
                    Next
                Next
                ' Called once, after both n passes over all seven groups, so it reads only fully
                ' turned angles. The highlighted branch passes the same False argument.
                GridLabelModule.RecalculateSummaries(False)
            End If

            ' Highlighted single-cut branch. For each group, a companion array at the same (l, j,
            ' n) decides which cells turn: Group7Counts for GridOne, Group6Counts for GridTwo,
            ' FifthLevel, FourthLevel, Group3Counts for GridFive, Group2Counts for GridSix and
            ' FirstLevel. Cells whose companion value is 0 keep their angles. Each companion array
            ' must cover the same index range as the bounds array of its group.
            If GridLabelModule.IsHighlighted = True Then
                Dim n As Integer = 0
                For n = 0 To 1
                    Dim l As Integer, j As Integer
                    For l = 0 To GridLabelModule.GridOneActive.GetLength(0) - 1
                        For j = 0 To GridLabelModule.GridOneActive.GetLength(1) - 1

                            ' With Group7Counts(0, 1, 0) = 2, all four GridOne values at (0, 1, 0)
                            ' turn, for example AngleA goes from 0 to 180. With 0 stored there,
                            ' all four values stay as they were.
                            If GridLabelModule.Group7Counts(l, j, n) <> 0 Then
                                GridLabelModule.GridOneAngleA(l, j, n) = GridLabelModule.GridOneAngleA(l, j, n) + 180
                                GridLabelModule.GridOneAngleB(l, j, n) = GridLabelModule.GridOneAngleB(l, j, n) + 180
                                GridLabelModule.GridOneShiftA(l, j, n) = GridLabelModule.GridOneShiftA(l, j, n) + 180
                                GridLabelModule.GridOneShiftB(l, j, n) = GridLabelModule.GridOneShiftB(l, j, n) + 180

                                If GridLabelModule.GridOneAngleA(l, j, n) >= 360 Then
                                    GridLabelModule.GridOneAngleA(l, j, n) = GridLabelModule.GridOneAngleA(l, j, n) - 360
                                End If
                                If GridLabelModule.GridOneAngleB(l, j, n) >= 360 Then
                                    GridLabelModule.GridOneAngleB(l, j, n) = GridLabelModule.GridOneAngleB(l, j, n) - 360
                                End If
                                If GridLabelModule.GridOneShiftA(l, j, n) >= 360 Then
                                    GridLabelModule.GridOneShiftA(l, j, n) = GridLabelModule.GridOneShiftA(l, j, n) - 360
                                End If
                                If GridLabelModule.GridOneShiftB(l, j, n) >= 360 Then
                                    GridLabelModule.GridOneShiftB(l, j, n) = GridLabelModule.GridOneShiftB(l, j, n) - 360
                                End If
                            End If
                        Next
                    Next

                    For l = 0 To GridLabelModule.CellPendingFlags.GetLength(0) - 1
                        For j = 0 To GridLabelModule.CellPendingFlags.GetLength(1) - 1

                            ' Group6Counts filters the GridTwo cells, which are walked over the
                            ' CellPendingFlags bounds.
                            If GridLabelModule.Group6Counts(l, j, n) <> 0 Then
                                GridLabelModule.GridTwoAngleA(l, j, n) = GridLabelModule.GridTwoAngleA(l, j, n) + 180
                                GridLabelModule.GridTwoAngleB(l, j, n) = GridLabelModule.GridTwoAngleB(l, j, n) + 180
                                GridLabelModule.GridTwoShiftA(l, j, n) = GridLabelModule.GridTwoShiftA(l, j, n) + 180
                                GridLabelModule.GridTwoShiftB(l, j, n) = GridLabelModule.GridTwoShiftB(l, j, n) + 180

                                If GridLabelModule.GridTwoAngleA(l, j, n) >= 360 Then
                                    GridLabelModule.GridTwoAngleA(l, j, n) = GridLabelModule.GridTwoAngleA(l, j, n) - 360
                                End If
                                If GridLabelModule.GridTwoAngleB(l, j, n) >= 360 Then
                                    GridLabelModule.GridTwoAngleB(l, j, n) = GridLabelModule.GridTwoAngleB(l, j, n) - 360
                                End If
                                If GridLabelModule.GridTwoShiftA(l, j, n) >= 360 Then
                                    GridLabelModule.GridTwoShiftA(l, j, n) = GridLabelModule.GridTwoShiftA(l, j, n) - 360
                                End If
                                If GridLabelModule.GridTwoShiftB(l, j, n) >= 360 Then
                                    GridLabelModule.GridTwoShiftB(l, j, n) = GridLabelModule.GridTwoShiftB(l, j, n) - 360
                                End If
                            End If
                        Next
                    Next

                    For l = 0 To GridLabelModule.FifthAlive.GetLength(0) - 1
                        For j = 0 To GridLabelModule.FifthAlive.GetLength(1) - 1

                            ' FifthLevel gates all four Fifth arrays together, so a cell's Saved
                            ' and Default angles are either all turned or all left alone.
                            If GridLabelModule.FifthLevel(l, j, n) <> 0 Then
                                GridLabelModule.FifthSavedB(l, j, n) = GridLabelModule.FifthSavedB(l, j, n) + 180
                                GridLabelModule.FifthDefaultB(l, j, n) = GridLabelModule.FifthDefaultB(l, j, n) + 180
                                GridLabelModule.FifthSavedA(l, j, n) = GridLabelModule.FifthSavedA(l, j, n) + 180
                                GridLabelModule.FifthDefaultA(l, j, n) = GridLabelModule.FifthDefaultA(l, j, n) + 180

                                If GridLabelModule.FifthSavedB(l, j, n) >= 360 Then
                                    GridLabelModule.FifthSavedB(l, j, n) = GridLabelModule.FifthSavedB(l, j, n) - 360
                                End If
                                If GridLabelModule.FifthDefaultB(l, j, n) >= 360 Then
                                    GridLabelModule.FifthDefaultB(l, j, n) = GridLabelModule.FifthDefaultB(l, j, n) - 360
                                End If
                                If GridLabelModule.FifthSavedA(l, j, n) >= 360 Then
                                    GridLabelModule.FifthSavedA(l, j, n) = GridLabelModule.FifthSavedA(l, j, n) - 360
                                End If
                                If GridLabelModule.FifthDefaultA(l, j, n) >= 360 Then
                                    GridLabelModule.FifthDefaultA(l, j, n) = GridLabelModule.FifthDefaultA(l, j, n) - 360
                                End If
                            End If
                        Next
                    Next

                    For l = 0 To GridLabelModule.CellOccupied2.GetLength(0) - 1
                        For j = 0 To GridLabelModule.CellOccupied2.GetLength(1) - 1

                            ' FourthLevel gates the Fourth group in the same way, using the
                            ' CellOccupied2 bounds.
                            If GridLabelModule.FourthLevel(l, j, n) <> 0 Then
                                GridLabelModule.FourthSavedB(l, j, n) = GridLabelModule.FourthSavedB(l, j, n) + 180
                                GridLabelModule.FourthDefaultB(l, j, n) = GridLabelModule.FourthDefaultB(l, j, n) + 180
                                GridLabelModule.FourthSavedA(l, j, n) = GridLabelModule.FourthSavedA(l, j, n) + 180
                                GridLabelModule.FourthDefaultA(l, j, n) = GridLabelModule.FourthDefaultA(l, j, n) + 180

                                If GridLabelModule.FourthSavedB(l, j, n) >= 360 Then
                                    GridLabelModule.FourthSavedB(l, j, n) = GridLabelModule.FourthSavedB(l, j, n) - 360
                                End If
                                If GridLabelModule.FourthDefaultB(l, j, n) >= 360 Then
                                    GridLabelModule.FourthDefaultB(l, j, n) = GridLabelModule.FourthDefaultB(l, j, n) - 360
                                End If
                                If GridLabelModule.FourthSavedA(l, j, n) >= 360 Then
                                    GridLabelModule.FourthSavedA(l, j, n) = GridLabelModule.FourthSavedA(l, j, n) - 360
                                End If
                                If GridLabelModule.FourthDefaultA(l, j, n) >= 360 Then
                                    GridLabelModule.FourthDefaultA(l, j, n) = GridLabelModule.FourthDefaultA(l, j, n) - 360
                                End If
                            End If
                        Next
                    Next

                    For l = 0 To GridLabelModule.GridFiveActive.GetLength(0) - 1
                        For j = 0 To GridLabelModule.GridFiveActive.GetLength(1) - 1

                            ' Group3Counts filters the GridFive cells, which are walked over the
                            ' GridFiveActive bounds.
                            If GridLabelModule.Group3Counts(l, j, n) <> 0 Then
                                GridLabelModule.GridFiveAngleA(l, j, n) = GridLabelModule.GridFiveAngleA(l, j, n) + 180
                                GridLabelModule.GridFiveAngleB(l, j, n) = GridLabelModule.GridFiveAngleB(l, j, n) + 180
                                GridLabelModule.GridFiveShiftA(l, j, n) = GridLabelModule.GridFiveShiftA(l, j, n) + 180
                                GridLabelModule.GridFiveShiftB(l, j, n) = GridLabelModule.GridFiveShiftB(l, j, n) + 180

                                If GridLabelModule.GridFiveAngleA(l, j, n) >= 360 Then
                                    GridLabelModule.GridFiveAngleA(l, j, n) = GridLabelModule.GridFiveAngleA(l, j, n) - 360
                                End If
                                If GridLabelModule.GridFiveAngleB(l, j, n) >= 360 Then
                                    GridLabelModule.GridFiveAngleB(l, j, n) = GridLabelModule.GridFiveAngleB(l, j, n) - 360
                                End If
                                If GridLabelModule.GridFiveShiftA(l, j, n) >= 360 Then
                                    GridLabelModule.GridFiveShiftA(l, j, n) = GridLabelModule.GridFiveShiftA(l, j, n) - 360
                                End If
                                If GridLabelModule.GridFiveShiftB(l, j, n) >= 360 Then
                                    GridLabelModule.GridFiveShiftB(l, j, n) = GridLabelModule.GridFiveShiftB(l, j, n) - 360
                                End If
                            End If
                        Next
                    Next

                    For l = 0 To GridLabelModule.GridSixActive.GetLength(0) - 1
                        For j = 0 To GridLabelModule.GridSixActive.GetLength(1) - 1

                            ' Group2Counts filters the GridSix cells, which are walked over the
                            ' GridSixActive bounds.
                            If GridLabelModule.Group2Counts(l, j, n) <> 0 Then
                                GridLabelModule.GridSixAngleA(l, j, n) = GridLabelModule.GridSixAngleA(l, j, n) + 180
                                GridLabelModule.GridSixAngleB(l, j, n) = GridLabelModule.GridSixAngleB(l, j, n) + 180
                                GridLabelModule.GridSixShiftA(l, j, n) = GridLabelModule.GridSixShiftA(l, j, n) + 180
                                GridLabelModule.GridSixShiftB(l, j, n) = GridLabelModule.GridSixShiftB(l, j, n) + 180

                                If GridLabelModule.GridSixAngleA(l, j, n) >= 360 Then
                                    GridLabelModule.GridSixAngleA(l, j, n) = GridLabelModule.GridSixAngleA(l, j, n) - 360
                                End If
                                If GridLabelModule.GridSixAngleB(l, j, n) >= 360 Then
                                    GridLabelModule.GridSixAngleB(l, j, n) = GridLabelModule.GridSixAngleB(l, j, n) - 360
                                End If
                                If GridLabelModule.GridSixShiftA(l, j, n) >= 360 Then
                                    GridLabelModule.GridSixShiftA(l, j, n) = GridLabelModule.GridSixShiftA(l, j, n) - 360
                                End If
                                If GridLabelModule.GridSixShiftB(l, j, n) >= 360 Then
                                    GridLabelModule.GridSixShiftB(l, j, n) = GridLabelModule.GridSixShiftB(l, j, n) - 360
                                End If
                            End If
                        Next
                    Next

                    For l = 0 To GridLabelModule.CellOccupied.GetLength(0) - 1
                        For j = 0 To GridLabelModule.CellOccupied.GetLength(1) - 1

                            ' FirstLevel gates the First group's Saved and Default angles, which
                            ' are walked over the CellOccupied bounds.
                            If GridLabelModule.FirstLevel(l, j, n) <> 0 Then
                                GridLabelModule.FirstSavedB(l, j, n) = GridLabelModule.FirstSavedB(l, j, n) + 180
                                GridLabelModule.FirstDefaultB(l, j, n) = GridLabelModule.FirstDefaultB(l, j, n) + 180
                                GridLabelModule.FirstSavedA(l, j, n) = GridLabelModule.FirstSavedA(l, j, n) + 180
                                GridLabelModule.FirstDefaultA(l, j, n) = GridLabelModule.FirstDefaultA(l, j, n) + 180

                                If GridLabelModule.FirstSavedB(l, j, n) >= 360 Then
                                    GridLabelModule.FirstSavedB(l, j, n) = GridLabelModule.FirstSavedB(l, j, n) - 360
                                End If
                                If GridLabelModule.FirstDefaultB(l, j, n) >= 360 Then
                                    GridLabelModule.FirstDefaultB(l, j, n) = GridLabelModule.FirstDefaultB(l, j, n) - 360
                                End If
                                If GridLabelModule.FirstSavedA(l, j, n) >= 360 Then
                                    GridLabelModule.FirstSavedA(l, j, n) = GridLabelModule.FirstSavedA(l, j, n) - 360
                                End If
                                If GridLabelModule.FirstDefaultA(l, j, n) >= 360 Then
                                    GridLabelModule.FirstDefaultA(l, j, n) = GridLabelModule.FirstDefaultA(l, j, n) - 360
                                End If
                            End If
                        Next
                    Next
                Next
                ' The same recalculation as in the unhighlighted branch runs after the filtered
                ' turns. It runs even if no companion value was nonzero and nothing changed.
                GridLabelModule.RecalculateSummaries(False)
            End If

        End If
        ' Runs on every click, whichever mode and branch ran, and comes after every angle write
        ' and summary call, so it reads the final values.
        rysuj_ctp()
    End Sub

End Class
End Namespace
