' Puts per-cell cut placement values back to a base state across a rows-by-columns grid held in
' shared ImpositionHelper arrays, and separately turns one cell's stored value pair by half a turn
' in one of seven GridLabelModule array pairs. The reset handler keeps its loop positions in
' shared helper fields rather than locals, so PageIndexA, PageIndexB and ActiveSheetColumn are all
' overwritten while it runs. It calls Podsumuj_skladke_I, Przenumeruj and rysuj_ctp in that order,
' and only after every cell has been updated. Neither method returns a value; both work purely by
' changing module-level arrays.
Imports DevComponents.DotNetBar

Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits Office2007RibbonForm

    ''' <summary>
    ''' For each cell of the UsageColumns by UsageRows grid, resets both slots (last index 0 and 1)
    ''' in the active sheet column: B is set to 0, F is copied from H and E is copied from G. A slot
    ''' whose CekinyI flag is True gets the same reset in every sheet column of DGW_Arkusze, not
    ''' just the active one.
    ''' </summary>
    Private Sub Item_Wyczysc_wszystkie_uzytki_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Item_Wyczysc_wszystkie_uzytki.Click

        ' The loop counters are shared fields, not locals, so after the loops they are left at
        ' UsageColumns + 1 and UsageRows + 1, and any later reader sees those values. A zero
        ' column or row count skips the whole body.
        For Imposition.ImpositionHelper.PageIndexA = 1 To Imposition.ImpositionHelper.UsageColumns

            For Imposition.ImpositionHelper.PageIndexB = 1 To Imposition.ImpositionHelper.UsageRows

                ' Index order is row counter PageIndexB, then column counter PageIndexA, then
                ' sheet column, then slot. Slot 0 is reset before slot 1, and each clears B, then
                ' refills F and E from H and G of the same cell.
                Imposition.ImpositionHelper.CutPlacementB(Imposition.ImpositionHelper.PageIndexB, Imposition.ImpositionHelper.PageIndexA, Imposition.ImpositionHelper.ActiveSheetColumn, 0) = 0
                Imposition.ImpositionHelper.CutPlacementF(Imposition.ImpositionHelper.PageIndexB, Imposition.ImpositionHelper.PageIndexA, Imposition.ImpositionHelper.ActiveSheetColumn, 0) = Imposition.ImpositionHelper.CutPlacementH(Imposition.ImpositionHelper.PageIndexB, Imposition.ImpositionHelper.PageIndexA, Imposition.ImpositionHelper.ActiveSheetColumn, 0)
                Imposition.ImpositionHelper.CutPlacementE(Imposition.ImpositionHelper.PageIndexB, Imposition.ImpositionHelper.PageIndexA, Imposition.ImpositionHelper.ActiveSheetColumn, 0) = Imposition.ImpositionHelper.CutPlacementG(Imposition.ImpositionHelper.PageIndexB, Imposition.ImpositionHelper.PageIndexA, Imposition.ImpositionHelper.ActiveSheetColumn, 0)
                Imposition.ImpositionHelper.CutPlacementB(Imposition.ImpositionHelper.PageIndexB, Imposition.ImpositionHelper.PageIndexA, Imposition.ImpositionHelper.ActiveSheetColumn, 1) = 0
                Imposition.ImpositionHelper.CutPlacementF(Imposition.ImpositionHelper.PageIndexB, Imposition.ImpositionHelper.PageIndexA, Imposition.ImpositionHelper.ActiveSheetColumn, 1) = Imposition.ImpositionHelper.CutPlacementH(Imposition.ImpositionHelper.PageIndexB, Imposition.ImpositionHelper.PageIndexA, Imposition.ImpositionHelper.ActiveSheetColumn, 1)
                Imposition.ImpositionHelper.CutPlacementE(Imposition.ImpositionHelper.PageIndexB, Imposition.ImpositionHelper.PageIndexA, Imposition.ImpositionHelper.ActiveSheetColumn, 1) = Imposition.ImpositionHelper.CutPlacementG(Imposition.ImpositionHelper.PageIndexB, Imposition.ImpositionHelper.PageIndexA, Imposition.ImpositionHelper.ActiveSheetColumn, 1)

                ' CekinyI has no sheet-column index, so a single flag per cell and slot decides
                ' whether the reset spreads across all sheet columns.
                If Imposition.ImpositionHelper.CekinyI(Imposition.ImpositionHelper.PageIndexB, Imposition.ImpositionHelper.PageIndexA, 0) = True Then
                    ' ActiveSheetColumn doubles as the inner loop counter, so it is saved here and
                    ' restored afterwards. For example, with ActiveSheetColumn at 2 and three grid
                    ' columns, the loop ends with it at 4. Without the restore, the next cell's
                    ' reset would address sheet column 4 instead of 2.
                    Dim savedColumnI As Integer = Imposition.ImpositionHelper.ActiveSheetColumn
                    ' Sheet columns run from 1 to DGW_Arkusze.ColumnCount. If the grid has no
                    ' columns, this loop does nothing and only the active column has been reset.
                    For Imposition.ImpositionHelper.ActiveSheetColumn = 1 To DGW_Arkusze.ColumnCount
                        Imposition.ImpositionHelper.CutPlacementB(Imposition.ImpositionHelper.PageIndexB, Imposition.ImpositionHelper.PageIndexA, Imposition.ImpositionHelper.ActiveSheetColumn, 0) = 0
                        Imposition.ImpositionHelper.CutPlacementF(Imposition.ImpositionHelper.PageIndexB, Imposition.ImpositionHelper.PageIndexA, Imposition.ImpositionHelper.ActiveSheetColumn, 0) = Imposition.ImpositionHelper.CutPlacementH(Imposition.ImpositionHelper.PageIndexB, Imposition.ImpositionHelper.PageIndexA, Imposition.ImpositionHelper.ActiveSheetColumn, 0)
                        Imposition.ImpositionHelper.CutPlacementE(Imposition.ImpositionHelper.PageIndexB, Imposition.ImpositionHelper.PageIndexA, Imposition.ImpositionHelper.ActiveSheetColumn, 0) = Imposition.ImpositionHelper.CutPlacementG(Imposition.ImpositionHelper.PageIndexB, Imposition.ImpositionHelper.PageIndexA, Imposition.ImpositionHelper.ActiveSheetColumn, 0)
                    Next
                    Imposition.ImpositionHelper.ActiveSheetColumn = savedColumnI
                End If

                ' Slot 1 spreads on its own flag, independently of slot 0, and keeps its own saved
                ' column so the two blocks do not interact.
                If Imposition.ImpositionHelper.CekinyI(Imposition.ImpositionHelper.PageIndexB, Imposition.ImpositionHelper.PageIndexA, 1) = True Then
                    Dim savedColumnII As Integer = Imposition.ImpositionHelper.ActiveSheetColumn
                    For Imposition.ImpositionHelper.ActiveSheetColumn = 1 To DGW_Arkusze.ColumnCount
                        Imposition.ImpositionHelper.CutPlacementB(Imposition.ImpositionHelper.PageIndexB, Imposition.ImpositionHelper.PageIndexA, Imposition.ImpositionHelper.ActiveSheetColumn, 1) = 0
                        Imposition.ImpositionHelper.CutPlacementF(Imposition.ImpositionHelper.PageIndexB, Imposition.ImpositionHelper.PageIndexA, Imposition.ImpositionHelper.ActiveSheetColumn, 1) = Imposition.ImpositionHelper.CutPlacementH(Imposition.ImpositionHelper.PageIndexB, Imposition.ImpositionHelper.PageIndexA, Imposition.ImpositionHelper.ActiveSheetColumn, 1)
                        Imposition.ImpositionHelper.CutPlacementE(Imposition.ImpositionHelper.PageIndexB, Imposition.ImpositionHelper.PageIndexA, Imposition.ImpositionHelper.ActiveSheetColumn, 1) = Imposition.ImpositionHelper.CutPlacementG(Imposition.ImpositionHelper.PageIndexB, Imposition.ImpositionHelper.PageIndexA, Imposition.ImpositionHelper.ActiveSheetColumn, 1)
                    Next
                    Imposition.ImpositionHelper.ActiveSheetColumn = savedColumnII
                End If

            Next
        Next

        ' These three calls see the finished state because they run once, after the nested loops
        ' complete.
        Podsumuj_skladke_I()
        Przenumeruj()
        rysuj_ctp()

    End Sub
    ''' <summary>
    ''' Adds 180 to both values of one array pair at (kolumna, wiersz, kpage), with szereg choosing
    ''' the pair: 1 GridOne, 2 GridTwo, 3 FifthSaved, 4 FourthSaved, 5 GridFive, 6 FirstSaved, 7
    ''' GridSix. Any other szereg changes nothing. A value in 0..359 stays in that range, and two
    ''' calls bring it back to where it started; for example, 270 becomes 90 and then 270 again.
    ''' </summary>
    Sub Obrot_uzytka_kreator(ByVal szereg As Integer, ByVal kolumna As Integer, ByVal wiersz As Integer, ByVal kpage As Integer)


        ' Each szereg test is a separate If rather than an ElseIf, but only one value can match,
        ' so at most one pair changes per call.
        If szereg = 1 Then
            LabelGridLayout.GridLabelModule.GridOneAngleA(kolumna, wiersz, kpage) = LabelGridLayout.GridLabelModule.GridOneAngleA(kolumna, wiersz, kpage) + 180
            LabelGridLayout.GridLabelModule.GridOneShiftA(kolumna, wiersz, kpage) = LabelGridLayout.GridLabelModule.GridOneShiftA(kolumna, wiersz, kpage) + 180
            ' Only one 360 is subtracted, so a stored 400 would become 580 and then 220. Values
            ' are kept in 0..359 only if they start there.
            If LabelGridLayout.GridLabelModule.GridOneAngleA(kolumna, wiersz, kpage) >= 360 Then
                LabelGridLayout.GridLabelModule.GridOneAngleA(kolumna, wiersz, kpage) = LabelGridLayout.GridLabelModule.GridOneAngleA(kolumna, wiersz, kpage) - 360
            End If

            ' The second value of the pair is wrapped by its own test, so each value is checked
            ' against 360 independently.
            If LabelGridLayout.GridLabelModule.GridOneShiftA(kolumna, wiersz, kpage) >= 360 Then
                LabelGridLayout.GridLabelModule.GridOneShiftA(kolumna, wiersz, kpage) = LabelGridLayout.GridLabelModule.GridOneShiftA(kolumna, wiersz, kpage) - 360
            End If

        End If
        If szereg = 2 Then
            LabelGridLayout.GridLabelModule.GridTwoAngleA(kolumna, wiersz, kpage) = LabelGridLayout.GridLabelModule.GridTwoAngleA(kolumna, wiersz, kpage) + 180
            LabelGridLayout.GridLabelModule.GridTwoShiftA(kolumna, wiersz, kpage) = LabelGridLayout.GridLabelModule.GridTwoShiftA(kolumna, wiersz, kpage) + 180

            If LabelGridLayout.GridLabelModule.GridTwoAngleA(kolumna, wiersz, kpage) >= 360 Then
                LabelGridLayout.GridLabelModule.GridTwoAngleA(kolumna, wiersz, kpage) = LabelGridLayout.GridLabelModule.GridTwoAngleA(kolumna, wiersz, kpage) - 360
            End If
            If LabelGridLayout.GridLabelModule.GridTwoShiftA(kolumna, wiersz, kpage) >= 360 Then
                LabelGridLayout.GridLabelModule.GridTwoShiftA(kolumna, wiersz, kpage) = LabelGridLayout.GridLabelModule.GridTwoShiftA(kolumna, wiersz, kpage) - 360
            End If

        End If
        If szereg = 3 Then

            ' Here the B array is updated before A. The two updates do not read each other, so
            ' their order has no effect on the result.
            LabelGridLayout.GridLabelModule.FifthSavedB(kolumna, wiersz, kpage) = LabelGridLayout.GridLabelModule.FifthSavedB(kolumna, wiersz, kpage) + 180
            LabelGridLayout.GridLabelModule.FifthSavedA(kolumna, wiersz, kpage) = LabelGridLayout.GridLabelModule.FifthSavedA(kolumna, wiersz, kpage) + 180

            If LabelGridLayout.GridLabelModule.FifthSavedB(kolumna, wiersz, kpage) >= 360 Then
                LabelGridLayout.GridLabelModule.FifthSavedB(kolumna, wiersz, kpage) = LabelGridLayout.GridLabelModule.FifthSavedB(kolumna, wiersz, kpage) - 360
            End If
            If LabelGridLayout.GridLabelModule.FifthSavedA(kolumna, wiersz, kpage) >= 360 Then
                LabelGridLayout.GridLabelModule.FifthSavedA(kolumna, wiersz, kpage) = LabelGridLayout.GridLabelModule.FifthSavedA(kolumna, wiersz, kpage) - 360
            End If
        End If

        If szereg = 4 Then

            LabelGridLayout.GridLabelModule.FourthSavedB(kolumna, wiersz, kpage) = LabelGridLayout.GridLabelModule.FourthSavedB(kolumna, wiersz, kpage) + 180
            LabelGridLayout.GridLabelModule.FourthSavedA(kolumna, wiersz, kpage) = LabelGridLayout.GridLabelModule.FourthSavedA(kolumna, wiersz, kpage) + 180

            If LabelGridLayout.GridLabelModule.FourthSavedB(kolumna, wiersz, kpage) >= 360 Then
                LabelGridLayout.GridLabelModule.FourthSavedB(kolumna, wiersz, kpage) = LabelGridLayout.GridLabelModule.FourthSavedB(kolumna, wiersz, kpage) - 360
            End If
            If LabelGridLayout.GridLabelModule.FourthSavedA(kolumna, wiersz, kpage) >= 360 Then
                LabelGridLayout.GridLabelModule.FourthSavedA(kolumna, wiersz, kpage) = LabelGridLayout.GridLabelModule.FourthSavedA(kolumna, wiersz, kpage) - 360
            End If

        End If

        If szereg = 5 Then

            LabelGridLayout.GridLabelModule.GridFiveAngleA(kolumna, wiersz, kpage) = LabelGridLayout.GridLabelModule.GridFiveAngleA(kolumna, wiersz, kpage) + 180
            LabelGridLayout.GridLabelModule.GridFiveShiftA(kolumna, wiersz, kpage) = LabelGridLayout.GridLabelModule.GridFiveShiftA(kolumna, wiersz, kpage) + 180

            If LabelGridLayout.GridLabelModule.GridFiveAngleA(kolumna, wiersz, kpage) >= 360 Then
                LabelGridLayout.GridLabelModule.GridFiveAngleA(kolumna, wiersz, kpage) = LabelGridLayout.GridLabelModule.GridFiveAngleA(kolumna, wiersz, kpage) - 360
            End If
            If LabelGridLayout.GridLabelModule.GridFiveShiftA(kolumna, wiersz, kpage) >= 360 Then
                LabelGridLayout.GridLabelModule.GridFiveShiftA(kolumna, wiersz, kpage) = LabelGridLayout.GridLabelModule.GridFiveShiftA(kolumna, wiersz, kpage) - 360
            End If

        End If

        If szereg = 6 Then

            LabelGridLayout.GridLabelModule.FirstSavedB(kolumna, wiersz, kpage) = LabelGridLayout.GridLabelModule.FirstSavedB(kolumna, wiersz, kpage) + 180
            LabelGridLayout.GridLabelModule.FirstSavedA(kolumna, wiersz, kpage) = LabelGridLayout.GridLabelModule.FirstSavedA(kolumna, wiersz, kpage) + 180

            If LabelGridLayout.GridLabelModule.FirstSavedB(kolumna, wiersz, kpage) >= 360 Then
                LabelGridLayout.GridLabelModule.FirstSavedB(kolumna, wiersz, kpage) = LabelGridLayout.GridLabelModule.FirstSavedB(kolumna, wiersz, kpage) - 360
            End If
            If LabelGridLayout.GridLabelModule.FirstSavedA(kolumna, wiersz, kpage) >= 360 Then
                LabelGridLayout.GridLabelModule.FirstSavedA(kolumna, wiersz, kpage) = LabelGridLayout.GridLabelModule.FirstSavedA(kolumna, wiersz, kpage) - 360
            End If

        End If
        ' szereg 7 selects the GridSix arrays, while 5 selects GridFive and 6 selects FirstSaved,
        ' so the szereg number does not follow the array names.
        If szereg = 7 Then

            LabelGridLayout.GridLabelModule.GridSixAngleA(kolumna, wiersz, kpage) = LabelGridLayout.GridLabelModule.GridSixAngleA(kolumna, wiersz, kpage) + 180
            LabelGridLayout.GridLabelModule.GridSixShiftA(kolumna, wiersz, kpage) = LabelGridLayout.GridLabelModule.GridSixShiftA(kolumna, wiersz, kpage) + 180

            If LabelGridLayout.GridLabelModule.GridSixAngleA(kolumna, wiersz, kpage) >= 360 Then
                LabelGridLayout.GridLabelModule.GridSixAngleA(kolumna, wiersz, kpage) = LabelGridLayout.GridLabelModule.GridSixAngleA(kolumna, wiersz, kpage) - 360
            End If
            If LabelGridLayout.GridLabelModule.GridSixShiftA(kolumna, wiersz, kpage) >= 360 Then
                LabelGridLayout.GridLabelModule.GridSixShiftA(kolumna, wiersz, kpage) = LabelGridLayout.GridLabelModule.GridSixShiftA(kolumna, wiersz, kpage) - 360
            End If

        End If
    End Sub

End Class
End Namespace
