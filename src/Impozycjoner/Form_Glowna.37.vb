' Handles three menu clicks that edit the placement arrays held in ImpositionHelper. Each array is
' indexed by two grid positions, a sheet number and a side. One handler resets every position on
' every sheet from the H and G arrays. The other two add 180 degrees to the E, F and A values,
' either for a selected rectangle or for one grid column on the active sheet. All three use
' ImpositionHelper fields as loop counters, so those fields keep their past-the-end values
' afterwards, and each handler ends by calling the Podsumuj_skladke_I routines and rysuj_ctp.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar.SuperGrid
Imports Imposition

Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits Office2007RibbonForm

#Region "Zmienne_Select_Area"

#End Region

    ' ############################################################

    Private Sub ResetGridFromSource(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item_Wyczysc_wszystkie_uzytki_all.Click

        ' Only the loop below uses arkusz, so its starting value of 1 is overwritten before it is
        ' ever read.
        Dim arkusz As Int32 = 1

        ' When SingleCutMode is True nothing happens at all, including the summary, renumbering
        ' and rysuj_ctp calls below.
        If ImpositionHelper.SingleCutMode = False Then

            ' PageIndexA and PageIndexB are shared ImpositionHelper fields, not locals, so after
            ' these loops they hold UsageColumns + 1 and UsageRows + 1 (5 and 4 for a 4 by 3
            ' grid). PageIndexB goes into the first array index and PageIndexA into the second.
            For ImpositionHelper.PageIndexA = 1 To ImpositionHelper.UsageColumns
                For ImpositionHelper.PageIndexB = 1 To ImpositionHelper.UsageRows
                    ' Every sheet counted by DGW_Arkusze.ColumnCount is reset, not only the active
                    ' one, so the arrays must have room for that many sheets.
                    For arkusz = 1 To DGW_Arkusze.ColumnCount
                        ' For side 0, B is zeroed, F takes the H value and E takes the G value,
                        ' all at the same position and sheet.
                        ImpositionHelper.CutPlacementB(ImpositionHelper.PageIndexB, ImpositionHelper.PageIndexA, arkusz, 0) = 0
                        ImpositionHelper.CutPlacementF(ImpositionHelper.PageIndexB, ImpositionHelper.PageIndexA, arkusz, 0) = ImpositionHelper.CutPlacementH(ImpositionHelper.PageIndexB, ImpositionHelper.PageIndexA, arkusz, 0)
                        ImpositionHelper.CutPlacementE(ImpositionHelper.PageIndexB, ImpositionHelper.PageIndexA, arkusz, 0) = ImpositionHelper.CutPlacementG(ImpositionHelper.PageIndexB, ImpositionHelper.PageIndexA, arkusz, 0)

                        ' Side 1 gets the same reset, so both sides end up matching their H and G
                        ' sources.
                        ImpositionHelper.CutPlacementB(ImpositionHelper.PageIndexB, ImpositionHelper.PageIndexA, arkusz, 1) = 0
                        ImpositionHelper.CutPlacementF(ImpositionHelper.PageIndexB, ImpositionHelper.PageIndexA, arkusz, 1) = ImpositionHelper.CutPlacementH(ImpositionHelper.PageIndexB, ImpositionHelper.PageIndexA, arkusz, 1)
                        ImpositionHelper.CutPlacementE(ImpositionHelper.PageIndexB, ImpositionHelper.PageIndexA, arkusz, 1) = ImpositionHelper.CutPlacementG(ImpositionHelper.PageIndexB, ImpositionHelper.PageIndexA, arkusz, 1)
                    Next
                Next
            Next

            ' These run only after every entry has been reset, so they see the complete new state.
            Podsumuj_skladke_I()
            Przenumeruj()
            rysuj_ctp()
        End If

    End Sub

    ''' <summary>
    ''' Adds 180 to the E, F and A values of every cell in the rectangle between the two selected
    ''' corners, on the active sheet and the selected side wybrana_strona.
    ''' </summary>
    Private Sub RotateSelectionBy180(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item_Plus180.Click

        ' All four corner coordinates must be at least 1. If any is below 1, no value changes, but
        ' the two calls after End If still run.
        If wybrana_kolumna >= 1 And wybrany_wiersz >= 1 And wybrana_kolumna_DOWN >= 1 And wybrany_wiersz_DOWN >= 1 Then

            Dim wiersz_START As Int32 = 0
            Dim kolumna_START As Int32 = 0
            Dim wiersz_STOP As Int32 = 0
            Dim kolumna_STOP As Int32 = 0

            Dim LOOP_wiersz_START As Int32 = 0
            Dim LOOP_kolumna_START As Int32 = 0

            ' The corners may be picked in either order, so each axis is put into START <= STOP
            ' order. With wybrana_kolumna = 5 and wybrana_kolumna_DOWN = 2, the loop covers
            ' columns 2 to 5.
            If wybrana_kolumna >= wybrana_kolumna_DOWN Then
                kolumna_STOP = wybrana_kolumna
                kolumna_START = wybrana_kolumna_DOWN
            Else
                kolumna_START = wybrana_kolumna
                kolumna_STOP = wybrana_kolumna_DOWN
            End If

            ' Rows are put in order the same way, so a drag from bottom to top covers the same
            ' cells as one from top to bottom.
            If wybrany_wiersz >= wybrany_wiersz_DOWN Then
                wiersz_STOP = wybrany_wiersz
                wiersz_START = wybrany_wiersz_DOWN
            Else
                wiersz_START = wybrany_wiersz
                wiersz_STOP = wybrany_wiersz_DOWN
            End If

            For LOOP_kolumna_START = kolumna_START To kolumna_STOP
                For LOOP_wiersz_START = wiersz_START To wiersz_STOP

                    ' Each array is indexed with the column first, the row second, the active
                    ' sheet third and the side fourth.
                    ImpositionHelper.CutPlacementE(LOOP_kolumna_START, LOOP_wiersz_START, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = ImpositionHelper.CutPlacementE(LOOP_kolumna_START, LOOP_wiersz_START, ImpositionHelper.ActiveSheetColumn, wybrana_strona) + 180
                    ImpositionHelper.CutPlacementF(LOOP_kolumna_START, LOOP_wiersz_START, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = ImpositionHelper.CutPlacementF(LOOP_kolumna_START, LOOP_wiersz_START, ImpositionHelper.ActiveSheetColumn, wybrana_strona) + 180
                    ImpositionHelper.CutPlacementA(LOOP_kolumna_START, LOOP_wiersz_START, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = ImpositionHelper.CutPlacementA(LOOP_kolumna_START, LOOP_wiersz_START, ImpositionHelper.ActiveSheetColumn, wybrana_strona) + 180

                    ' A single subtraction keeps an angle that started in 0 to 359 inside that
                    ' range. For example, 270 + 180 = 450 becomes 90, while 90 becomes 270 with no
                    ' wrap.
                    If ImpositionHelper.CutPlacementE(LOOP_kolumna_START, LOOP_wiersz_START, ImpositionHelper.ActiveSheetColumn, wybrana_strona) >= 360 Then
                        ImpositionHelper.CutPlacementE(LOOP_kolumna_START, LOOP_wiersz_START, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = ImpositionHelper.CutPlacementE(LOOP_kolumna_START, LOOP_wiersz_START, ImpositionHelper.ActiveSheetColumn, wybrana_strona) - 360
                    End If

                    If ImpositionHelper.CutPlacementF(LOOP_kolumna_START, LOOP_wiersz_START, ImpositionHelper.ActiveSheetColumn, wybrana_strona) >= 360 Then
                        ImpositionHelper.CutPlacementF(LOOP_kolumna_START, LOOP_wiersz_START, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = ImpositionHelper.CutPlacementF(LOOP_kolumna_START, LOOP_wiersz_START, ImpositionHelper.ActiveSheetColumn, wybrana_strona) - 360
                    End If

                    If ImpositionHelper.CutPlacementA(LOOP_kolumna_START, LOOP_wiersz_START, ImpositionHelper.ActiveSheetColumn, wybrana_strona) >= 360 Then
                        ImpositionHelper.CutPlacementA(LOOP_kolumna_START, LOOP_wiersz_START, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = ImpositionHelper.CutPlacementA(LOOP_kolumna_START, LOOP_wiersz_START, ImpositionHelper.ActiveSheetColumn, wybrana_strona) - 360
                    End If

                    ' When the option switch is off, the active sheet's rotated values are copied
                    ' to every sheet from 1 to DGW_Arkusze.ColumnCount, so all sheets keep the
                    ' same angle at this cell. When it is on, only the active sheet changes.
                    If Form_Opcje.SB_DodakowyObrot.Value = False Then
                        ' This reuses the shared PageIndexA field as the sheet counter. The pass
                        ' onto the active sheet itself just rewrites the same value.
                        For ImpositionHelper.PageIndexA = 1 To DGW_Arkusze.ColumnCount
                            ImpositionHelper.CutPlacementE(LOOP_kolumna_START, LOOP_wiersz_START, ImpositionHelper.PageIndexA, wybrana_strona) = ImpositionHelper.CutPlacementE(LOOP_kolumna_START, LOOP_wiersz_START, ImpositionHelper.ActiveSheetColumn, wybrana_strona)
                            ImpositionHelper.CutPlacementF(LOOP_kolumna_START, LOOP_wiersz_START, ImpositionHelper.PageIndexA, wybrana_strona) = ImpositionHelper.CutPlacementF(LOOP_kolumna_START, LOOP_wiersz_START, ImpositionHelper.ActiveSheetColumn, wybrana_strona)
                            ImpositionHelper.CutPlacementA(LOOP_kolumna_START, LOOP_wiersz_START, ImpositionHelper.PageIndexA, wybrana_strona) = ImpositionHelper.CutPlacementA(LOOP_kolumna_START, LOOP_wiersz_START, ImpositionHelper.ActiveSheetColumn, wybrana_strona)
                        Next
                    End If

                Next LOOP_wiersz_START
            Next LOOP_kolumna_START

        End If
        ' These run whether or not the selection check passed, so a click with no valid selection
        ' still triggers the summary and rysuj_ctp.
        Podsumuj_skladke_I_KreatorFalse()
        rysuj_ctp()
    End Sub

    ''' <summary>
    ''' Rotates one line of cells by 180. The first array index is fixed at wybrana_kolumna and the
    ''' second runs from 1 to UsageColumns, on the active sheet and the selected side.
    ''' </summary>
    Private Sub RotateColumnBy180(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item_Plus180Kolumna.Click

        For ImpositionHelper.PageIndexA = 1 To ImpositionHelper.UsageColumns
            ImpositionHelper.CutPlacementE(wybrana_kolumna, ImpositionHelper.PageIndexA, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = ImpositionHelper.CutPlacementE(wybrana_kolumna, ImpositionHelper.PageIndexA, ImpositionHelper.ActiveSheetColumn, wybrana_strona) + 180
            ImpositionHelper.CutPlacementF(wybrana_kolumna, ImpositionHelper.PageIndexA, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = ImpositionHelper.CutPlacementF(wybrana_kolumna, ImpositionHelper.PageIndexA, ImpositionHelper.ActiveSheetColumn, wybrana_strona) + 180
            ImpositionHelper.CutPlacementA(wybrana_kolumna, ImpositionHelper.PageIndexA, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = ImpositionHelper.CutPlacementA(wybrana_kolumna, ImpositionHelper.PageIndexA, ImpositionHelper.ActiveSheetColumn, wybrana_strona) + 180

            ' The same single-wrap rule as in the rectangle rotation keeps each value in 0 to 359,
            ' provided it started there.
            If ImpositionHelper.CutPlacementE(wybrana_kolumna, ImpositionHelper.PageIndexA, ImpositionHelper.ActiveSheetColumn, wybrana_strona) >= 360 Then
                ImpositionHelper.CutPlacementE(wybrana_kolumna, ImpositionHelper.PageIndexA, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = ImpositionHelper.CutPlacementE(wybrana_kolumna, ImpositionHelper.PageIndexA, ImpositionHelper.ActiveSheetColumn, wybrana_strona) - 360
            End If

            If ImpositionHelper.CutPlacementF(wybrana_kolumna, ImpositionHelper.PageIndexA, ImpositionHelper.ActiveSheetColumn, wybrana_strona) >= 360 Then
                ImpositionHelper.CutPlacementF(wybrana_kolumna, ImpositionHelper.PageIndexA, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = ImpositionHelper.CutPlacementF(wybrana_kolumna, ImpositionHelper.PageIndexA, ImpositionHelper.ActiveSheetColumn, wybrana_strona) - 360
            End If

            If ImpositionHelper.CutPlacementA(wybrana_kolumna, ImpositionHelper.PageIndexA, ImpositionHelper.ActiveSheetColumn, wybrana_strona) >= 360 Then
                ImpositionHelper.CutPlacementA(wybrana_kolumna, ImpositionHelper.PageIndexA, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = ImpositionHelper.CutPlacementA(wybrana_kolumna, ImpositionHelper.PageIndexA, ImpositionHelper.ActiveSheetColumn, wybrana_strona) - 360
            End If

            ' With the switch off, each rotated cell is copied from the active sheet to every
            ' sheet. PageIndexB counts sheets here while PageIndexA still counts cells, so the
            ' inner loop must not touch PageIndexA.
            If Form_Opcje.SB_DodakowyObrot.Value = False Then
                For ImpositionHelper.PageIndexB = 1 To DGW_Arkusze.ColumnCount

                    ImpositionHelper.CutPlacementE(wybrana_kolumna, ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, wybrana_strona) = ImpositionHelper.CutPlacementE(wybrana_kolumna, ImpositionHelper.PageIndexA, ImpositionHelper.ActiveSheetColumn, wybrana_strona)
                    ImpositionHelper.CutPlacementF(wybrana_kolumna, ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, wybrana_strona) = ImpositionHelper.CutPlacementF(wybrana_kolumna, ImpositionHelper.PageIndexA, ImpositionHelper.ActiveSheetColumn, wybrana_strona)
                    ImpositionHelper.CutPlacementA(wybrana_kolumna, ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, wybrana_strona) = ImpositionHelper.CutPlacementA(wybrana_kolumna, ImpositionHelper.PageIndexA, ImpositionHelper.ActiveSheetColumn, wybrana_strona)

                Next
            End If

        Next

        ' Called once after all cells are rotated, the same as in the rectangle rotation, so the
        ' summary and rysuj_ctp see every change at once.
        Podsumuj_skladke_I_KreatorFalse()
        rysuj_ctp()

    End Sub

End Class
End Namespace
