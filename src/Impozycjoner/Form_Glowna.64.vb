' Maps a click position on the sheet preview to a column and row index, stored in the form fields
' wybrana_kolumna and wybrany_wiersz. SprawdzKliknietyUzytekKreator tests the point against
' per-cell bounding boxes held in seven groups of three-dimensional arrays in
' LabelGridLayout.GridLabelModule. It uses ImpositionHelper.CountC as the shared counter of the
' group being scanned and leaves it pointing at the group it settled on.
' SprawdzKliknietyUzytekNormal instead rescales the point and searches columns and rows
' separately, against start positions and step sizes from SettingsFileWriter plus margins and
' die-cut gaps. Both methods overwrite shared ImpositionHelper state (CountC, CutMarginX,
' CutMarginY), so any code that reads those values afterwards sees what the last click left
' behind.
Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' Scans groups 1 to 7 in order, and within each group every (i, k) cell for the current
    ''' SelectedIndex. A cell is hit when xpoint lies strictly between its Order and Offset values
    ''' and ypoint strictly between its Span and Weight values. When the group's flag array is True
    ''' for the hit cell, the method stops at once; otherwise the hit is remembered and scanning
    ''' goes on. If nothing is hit at all, wybrana_kolumna and wybrany_wiersz keep their previous
    ''' values.
    ''' </summary>
    Public Sub SprawdzKliknietyUzytekKreator(ByVal xpoint As Integer, ByVal ypoint As Integer)
        Dim wybrany_uzytek As Integer = 0
        Dim i As Integer = 0
        Dim k As Integer = 0
        ' CountC is both the loop counter and the result, so it must start at 1 here regardless of
        ' what an earlier call left in it.
        Imposition.ImpositionHelper.CountC = 1
        Do
            If Imposition.ImpositionHelper.CountC = 1 Then
                ' The bounds come from the flag array's first two dimensions but index the Step
                ' arrays. Those arrays must therefore be at least as large in both dimensions, or
                ' the lookup throws.
                For i = 0 To LabelGridLayout.GridLabelModule.GridOneActive.GetLength(0) - 1
                    For k = 0 To LabelGridLayout.GridLabelModule.GridOneActive.GetLength(1) - 1
                        ' And and AndAlso share precedence and group left to right, so the range
                        ' test is evaluated first and then the Order >= 0 check. A negative Order
                        ' therefore excludes the cell even if the point falls in range. Example:
                        ' Order 100, Offset 180 and xpoint 120 passes; xpoint 100 fails because
                        ' the bounds are exclusive.
                        If xpoint > LabelGridLayout.GridLabelModule.Step2Order(i, k, LabelGridLayout.GridLabelModule.SelectedIndex) And xpoint < LabelGridLayout.GridLabelModule.Step2Offset(i, k, LabelGridLayout.GridLabelModule.SelectedIndex) AndAlso LabelGridLayout.GridLabelModule.Step2Order(i, k, LabelGridLayout.GridLabelModule.SelectedIndex) >= 0 Then
                            ' The same test on the vertical axis: Span and Weight are the lower
                            ' and upper bounds, and a negative Span rules the cell out.
                            If ypoint > LabelGridLayout.GridLabelModule.Step2Span(i, k, LabelGridLayout.GridLabelModule.SelectedIndex) And ypoint < LabelGridLayout.GridLabelModule.Step2Weight(i, k, LabelGridLayout.GridLabelModule.SelectedIndex) AndAlso LabelGridLayout.GridLabelModule.Step2Span(i, k, LabelGridLayout.GridLabelModule.SelectedIndex) >= 0 Then
                                wybrana_kolumna = i
                                wybrany_wiersz = k
                                ' Records which group produced the hit. Later hits in this or
                                ' later groups overwrite it, along with the column and row.
                                wybrany_uzytek = Imposition.ImpositionHelper.CountC
                                ' Jumping to nn skips the final assignment, so CountC stays equal
                                ' to this group number, and the column and row are those of this
                                ' cell.
                                If LabelGridLayout.GridLabelModule.GridOneActive(i, k, LabelGridLayout.GridLabelModule.SelectedIndex) Then GoTo nn
                            End If
                        End If
                    Next
                Next
            End If
            ' Groups 2 to 7 repeat the same test, each with its own bound arrays and flag array;
            ' only the array names differ.
            If Imposition.ImpositionHelper.CountC = 2 Then
                For i = 0 To LabelGridLayout.GridLabelModule.CellPendingFlags.GetLength(0) - 1
                    For k = 0 To LabelGridLayout.GridLabelModule.CellPendingFlags.GetLength(1) - 1
                        If xpoint > LabelGridLayout.GridLabelModule.Step3Order(i, k, LabelGridLayout.GridLabelModule.SelectedIndex) And xpoint < LabelGridLayout.GridLabelModule.Step3Offset(i, k, LabelGridLayout.GridLabelModule.SelectedIndex) AndAlso LabelGridLayout.GridLabelModule.Step3Order(i, k, LabelGridLayout.GridLabelModule.SelectedIndex) >= 0 Then
                            If ypoint > LabelGridLayout.GridLabelModule.Step3Span(i, k, LabelGridLayout.GridLabelModule.SelectedIndex) And ypoint < LabelGridLayout.GridLabelModule.Step3Weight(i, k, LabelGridLayout.GridLabelModule.SelectedIndex) AndAlso LabelGridLayout.GridLabelModule.Step3Span(i, k, LabelGridLayout.GridLabelModule.SelectedIndex) >= 0 Then
                                wybrana_kolumna = i
                                wybrany_wiersz = k
                                wybrany_uzytek = Imposition.ImpositionHelper.CountC
                                If LabelGridLayout.GridLabelModule.CellPendingFlags(i, k, LabelGridLayout.GridLabelModule.SelectedIndex) Then GoTo nn
                            End If
                        End If
                    Next
                Next
            End If
            If Imposition.ImpositionHelper.CountC = 3 Then
                For i = 0 To LabelGridLayout.GridLabelModule.FifthAlive.GetLength(0) - 1
                    For k = 0 To LabelGridLayout.GridLabelModule.FifthAlive.GetLength(1) - 1
                        If xpoint > LabelGridLayout.GridLabelModule.Step4Order(i, k, LabelGridLayout.GridLabelModule.SelectedIndex) And xpoint < LabelGridLayout.GridLabelModule.Step4Offset(i, k, LabelGridLayout.GridLabelModule.SelectedIndex) AndAlso LabelGridLayout.GridLabelModule.Step4Order(i, k, LabelGridLayout.GridLabelModule.SelectedIndex) >= 0 Then
                            If ypoint > LabelGridLayout.GridLabelModule.Step4Span(i, k, LabelGridLayout.GridLabelModule.SelectedIndex) And ypoint < LabelGridLayout.GridLabelModule.Step4Weight(i, k, LabelGridLayout.GridLabelModule.SelectedIndex) AndAlso LabelGridLayout.GridLabelModule.Step4Span(i, k, LabelGridLayout.GridLabelModule.SelectedIndex) >= 0 Then
                                wybrana_kolumna = i
                                wybrany_wiersz = k
                                wybrany_uzytek = Imposition.ImpositionHelper.CountC
                                If LabelGridLayout.GridLabelModule.FifthAlive(i, k, LabelGridLayout.GridLabelModule.SelectedIndex) Then GoTo nn
                            End If
                        End If
                    Next
                Next
            End If
            If Imposition.ImpositionHelper.CountC = 4 Then
                For i = 0 To LabelGridLayout.GridLabelModule.CellOccupied2.GetLength(0) - 1
                    For k = 0 To LabelGridLayout.GridLabelModule.CellOccupied2.GetLength(1) - 1
                        If xpoint > LabelGridLayout.GridLabelModule.Step5Order(i, k, LabelGridLayout.GridLabelModule.SelectedIndex) And xpoint < LabelGridLayout.GridLabelModule.Step5Offset(i, k, LabelGridLayout.GridLabelModule.SelectedIndex) AndAlso LabelGridLayout.GridLabelModule.Step5Order(i, k, LabelGridLayout.GridLabelModule.SelectedIndex) >= 0 Then
                            If ypoint > LabelGridLayout.GridLabelModule.Step5Span(i, k, LabelGridLayout.GridLabelModule.SelectedIndex) And ypoint < LabelGridLayout.GridLabelModule.Step5Weight(i, k, LabelGridLayout.GridLabelModule.SelectedIndex) AndAlso LabelGridLayout.GridLabelModule.Step5Span(i, k, LabelGridLayout.GridLabelModule.SelectedIndex) >= 0 Then
                                wybrana_kolumna = i
                                wybrany_wiersz = k
                                wybrany_uzytek = Imposition.ImpositionHelper.CountC
                                If LabelGridLayout.GridLabelModule.CellOccupied2(i, k, LabelGridLayout.GridLabelModule.SelectedIndex) Then GoTo nn
                            End If
                        End If
                    Next
                Next
            End If
            If Imposition.ImpositionHelper.CountC = 5 Then
                For i = 0 To LabelGridLayout.GridLabelModule.GridFiveActive.GetLength(0) - 1
                    For k = 0 To LabelGridLayout.GridLabelModule.GridFiveActive.GetLength(1) - 1
                        If xpoint > LabelGridLayout.GridLabelModule.Step6Order(i, k, LabelGridLayout.GridLabelModule.SelectedIndex) And xpoint < LabelGridLayout.GridLabelModule.Step6Offset(i, k, LabelGridLayout.GridLabelModule.SelectedIndex) AndAlso LabelGridLayout.GridLabelModule.Step6Order(i, k, LabelGridLayout.GridLabelModule.SelectedIndex) >= 0 Then
                            If ypoint > LabelGridLayout.GridLabelModule.Step6Span(i, k, LabelGridLayout.GridLabelModule.SelectedIndex) And ypoint < LabelGridLayout.GridLabelModule.Step6Weight(i, k, LabelGridLayout.GridLabelModule.SelectedIndex) AndAlso LabelGridLayout.GridLabelModule.Step6Span(i, k, LabelGridLayout.GridLabelModule.SelectedIndex) >= 0 Then
                                wybrana_kolumna = i
                                wybrany_wiersz = k
                                wybrany_uzytek = Imposition.ImpositionHelper.CountC
                                If LabelGridLayout.GridLabelModule.GridFiveActive(i, k, LabelGridLayout.GridLabelModule.SelectedIndex) Then GoTo nn
                            End If
                        End If
                    Next
                Next
            End If
            ' Group 6 reads the Step8 bound arrays, and group 7 below reads the Step7 ones.
            If Imposition.ImpositionHelper.CountC = 6 Then
                For i = 0 To LabelGridLayout.GridLabelModule.CellOccupied.GetLength(0) - 1
                    For k = 0 To LabelGridLayout.GridLabelModule.CellOccupied.GetLength(1) - 1
                        If xpoint > LabelGridLayout.GridLabelModule.Step8Order(i, k, LabelGridLayout.GridLabelModule.SelectedIndex) And xpoint < LabelGridLayout.GridLabelModule.Step8Offset(i, k, LabelGridLayout.GridLabelModule.SelectedIndex) AndAlso LabelGridLayout.GridLabelModule.Step8Order(i, k, LabelGridLayout.GridLabelModule.SelectedIndex) >= 0 Then
                            If ypoint > LabelGridLayout.GridLabelModule.Step8Span(i, k, LabelGridLayout.GridLabelModule.SelectedIndex) And ypoint < LabelGridLayout.GridLabelModule.Step8Weight(i, k, LabelGridLayout.GridLabelModule.SelectedIndex) AndAlso LabelGridLayout.GridLabelModule.Step8Span(i, k, LabelGridLayout.GridLabelModule.SelectedIndex) >= 0 Then
                                wybrana_kolumna = i
                                wybrany_wiersz = k
                                wybrany_uzytek = Imposition.ImpositionHelper.CountC
                                If LabelGridLayout.GridLabelModule.CellOccupied(i, k, LabelGridLayout.GridLabelModule.SelectedIndex) Then GoTo nn
                            End If
                        End If
                    Next
                Next
            End If
            If Imposition.ImpositionHelper.CountC = 7 Then
                For i = 0 To LabelGridLayout.GridLabelModule.GridSixActive.GetLength(0) - 1
                    For k = 0 To LabelGridLayout.GridLabelModule.GridSixActive.GetLength(1) - 1
                        If xpoint > LabelGridLayout.GridLabelModule.Step7Order(i, k, LabelGridLayout.GridLabelModule.SelectedIndex) And xpoint < LabelGridLayout.GridLabelModule.Step7Offset(i, k, LabelGridLayout.GridLabelModule.SelectedIndex) AndAlso LabelGridLayout.GridLabelModule.Step7Order(i, k, LabelGridLayout.GridLabelModule.SelectedIndex) >= 0 Then
                            If ypoint > LabelGridLayout.GridLabelModule.Step7Span(i, k, LabelGridLayout.GridLabelModule.SelectedIndex) And ypoint < LabelGridLayout.GridLabelModule.Step7Weight(i, k, LabelGridLayout.GridLabelModule.SelectedIndex) AndAlso LabelGridLayout.GridLabelModule.Step7Span(i, k, LabelGridLayout.GridLabelModule.SelectedIndex) >= 0 Then
                                wybrana_kolumna = i
                                wybrany_wiersz = k
                                wybrany_uzytek = Imposition.ImpositionHelper.CountC
                                If LabelGridLayout.GridLabelModule.GridSixActive(i, k, LabelGridLayout.GridLabelModule.SelectedIndex) Then GoTo nn
                            End If
                        End If
                    Next
                Next
            End If
            ' Advances to the next group. After group 7 this makes CountC 8, which ends the loop.
            Imposition.ImpositionHelper.CountC += 1
        Loop While Imposition.ImpositionHelper.CountC <= 7
        ' Reached only when no hit had its flag set. CountC becomes the group of the last
        ' geometric hit, or 0 when the point hit no cell in any group.
        Imposition.ImpositionHelper.CountC = wybrany_uzytek
' Target of every GoTo above: CountC is left as the group where the flagged hit was found.
nn:
        Exit Sub
    End Sub
    ''' <summary>
    ''' Converts the click into sheet units, then finds the first column whose horizontal span
    ''' contains x and the first row whose vertical span contains y. A value of 0 means no match,
    ''' since both searches count from 1. The column and row searches are independent, so a click
    ''' can match a column while missing every row.
    ''' </summary>
    Public Sub SprawdzKliknietyUzytekNormal(ByVal xpoint As Integer, ByVal ypoint As Integer)
        ' Scales the pixel coordinate by the fixed factor 0.35278 so it can be compared with the
        ' ColumnStartX and ColumnStepX values.
        Dim x As Single = xpoint * 0.35278
        ' Flips the vertical axis so y grows upward from SheetHeight. With SheetHeight 450 and
        ' ypoint 200, y is about 379.44.
        Dim y As Single = SettingsExport.SettingsFileWriter.SheetHeight - ypoint * 0.35278
        Dim i As Integer = 0
        Dim k As Integer = 0
        Dim rozziew_x As Single = 0.0
        Dim rozziew_y As Single = 0.0
        ' Columns are counted up to ImpositionHelper.UsageRows. Each candidate's left edge is
        ' GripOffsetA + ColumnStartX(i, page) + gap + side margin, written into the shared
        ' CutMarginX.
        For i = 1 To Imposition.ImpositionHelper.UsageRows
            If (SettingsExport.SettingsFileWriter.DieCutGapVertical > 0.0) Then
                ' / is floating-point division, so with SheetCountB 5 the half is 2.5. Rows 1 and
                ' 2 get no gap, and 3 to 5 are shifted by DieCutGapVertical.
                If i <= Imposition.ImpositionHelper.SheetCountB / 2 Then
                    rozziew_x = 0.0
                End If
                If i > Imposition.ImpositionHelper.SheetCountB / 2 Then
                    rozziew_x = SettingsExport.SettingsFileWriter.DieCutGapVertical
                End If
            Else
                rozziew_x = 0.0
            End If
            ' In offset mode the left margin is used for every page and every duplex setting.
            If RB_TrybOffsetowy.Value = True Then
                Imposition.ImpositionHelper.CutMarginX = Imposition.ImpositionHelper.GripOffsetA + SettingsExport.SettingsFileWriter.ColumnStartX(i, wybrana_strona) + rozziew_x + My.Settings.MarginesLewy
                If x > Imposition.ImpositionHelper.CutMarginX And x < Imposition.ImpositionHelper.CutMarginX + SettingsExport.SettingsFileWriter.ColumnStepX(i, wybrana_strona) Then
                    wybrana_kolumna = i
                    Exit For
                Else
                    wybrana_kolumna = 0
                End If
            Else
                ' On the first page the margin depends on the duplex buttons: MarginesPrawy only
                ' for DwustronnyPelnyB, MarginesLewy for the others. The checks run in sequence,
                ' so if several buttons were checked the last one wins. If none is checked,
                ' CutMarginX keeps its previous value.
                If (wybrana_strona = 0) Then
                    If (ButtonX_DwustronnyPelnyB.Checked = True) Then
                        ' MARGINES PRAWO
                        Imposition.ImpositionHelper.CutMarginX = Imposition.ImpositionHelper.GripOffsetA + SettingsExport.SettingsFileWriter.ColumnStartX(i, wybrana_strona) + rozziew_x + My.Settings.MarginesPrawy
                    End If
                    If (ButtonX_DwustronnyPelnyC.Checked = True) Then
                        ' MARGINES LEWY
                        Imposition.ImpositionHelper.CutMarginX = Imposition.ImpositionHelper.GripOffsetA + SettingsExport.SettingsFileWriter.ColumnStartX(i, wybrana_strona) + rozziew_x + My.Settings.MarginesLewy
                    End If
                    If (ButtonX_Jednostronny.Checked = True) Then
                        ' MARGINES LEWY
                        Imposition.ImpositionHelper.CutMarginX = Imposition.ImpositionHelper.GripOffsetA + SettingsExport.SettingsFileWriter.ColumnStartX(i, wybrana_strona) + rozziew_x + My.Settings.MarginesLewy
                    End If
                    If (ButtonX_DwustronnyNiepelnyB.Checked = True) Then
                        Imposition.ImpositionHelper.CutMarginX = Imposition.ImpositionHelper.GripOffsetA + SettingsExport.SettingsFileWriter.ColumnStartX(i, wybrana_strona) + rozziew_x + My.Settings.MarginesLewy
                    End If
                    If (ButtonX_DwustronnyNiepelnyC.Checked = True) Then
                        ' MARGINES LEWY
                        Imposition.ImpositionHelper.CutMarginX = Imposition.ImpositionHelper.GripOffsetA + SettingsExport.SettingsFileWriter.ColumnStartX(i, wybrana_strona) + rozziew_x + My.Settings.MarginesLewy
                    End If
                Else
                    ' Pages other than the first always use the left margin.
                    Imposition.ImpositionHelper.CutMarginX = Imposition.ImpositionHelper.GripOffsetA + SettingsExport.SettingsFileWriter.ColumnStartX(i, wybrana_strona) + rozziew_x + My.Settings.MarginesLewy
                End If
                ' Strict bounds on both sides: a click exactly on a column edge matches neither
                ' neighbour. Example: GripOffsetA 10, ColumnStartX 20, gap 0 and MarginesLewy 5
                ' give 35, and with ColumnStepX 50 the span is 35 to 85. xpoint 120 gives x of
                ' about 42.33, so column i is chosen.
                If x > Imposition.ImpositionHelper.CutMarginX And x < Imposition.ImpositionHelper.CutMarginX + SettingsExport.SettingsFileWriter.ColumnStepX(i, wybrana_strona) Then
                    wybrana_kolumna = i
                    Exit For
                Else
                    ' Cleared on each miss, so after the loop ends without an Exit For the column
                    ' is 0.
                    wybrana_kolumna = 0
                End If
            End If
        Next
        ' Rows are counted up to ImpositionHelper.UsageColumns. Each bottom edge is MarginTopA +
        ' RowStartY(k, page) + gap + vertical margin, written into CutMarginY.
        For k = 1 To Imposition.ImpositionHelper.UsageColumns
            If (SettingsExport.SettingsFileWriter.DieCutGapHorizontal > 0.0) Then
                ' Same half split as for columns, using SheetCountA and DieCutGapHorizontal. With
                ' SheetCountA 4, k 3 and 4 get the gap.
                If k <= Imposition.ImpositionHelper.SheetCountA / 2 Then
                    rozziew_y = 0.0
                End If
                If k > Imposition.ImpositionHelper.SheetCountA / 2 Then
                    rozziew_y = SettingsExport.SettingsFileWriter.DieCutGapHorizontal
                End If
            Else
                rozziew_y = 0.0
            End If
            ' In offset mode the top margin is used for every page.
            If RB_TrybOffsetowy.Value = True Then
                Imposition.ImpositionHelper.CutMarginY = Imposition.ImpositionHelper.MarginTopA + SettingsExport.SettingsFileWriter.RowStartY(k, wybrana_strona) + rozziew_y + My.Settings.MarginesGorny
            Else
                If (wybrana_strona = 0) Then
                        ' On the first page every duplex button selects MarginesGorny except
                        ' DwustronnyPelnyC, which selects MarginesDolny. As with columns, the last
                        ' checked button wins, and with none checked CutMarginY keeps its old
                        ' value.
                        If (ButtonX_DwustronnyPelnyB.Checked = True) Then
                            ' MARGINES GORA
                            Imposition.ImpositionHelper.CutMarginY = Imposition.ImpositionHelper.MarginTopA + SettingsExport.SettingsFileWriter.RowStartY(k, wybrana_strona) + rozziew_y + My.Settings.MarginesGorny
                        End If
                        If (ButtonX_DwustronnyPelnyC.Checked = True) Then
                            ' MARGINES DOL - TYLNA STRONA JEST PRZESUNIETA W DOL
                            Imposition.ImpositionHelper.CutMarginY = Imposition.ImpositionHelper.MarginTopA + SettingsExport.SettingsFileWriter.RowStartY(k, wybrana_strona) + rozziew_y + My.Settings.MarginesDolny
                        End If
                        If (ButtonX_Jednostronny.Checked = True) Then
                            ' MARGINES GORA
                            Imposition.ImpositionHelper.CutMarginY = Imposition.ImpositionHelper.MarginTopA + SettingsExport.SettingsFileWriter.RowStartY(k, wybrana_strona) + rozziew_y + My.Settings.MarginesGorny
                        End If
                        If (ButtonX_DwustronnyNiepelnyB.Checked = True) Then
                            ' MARGINES GORA - RATOWNICZE
                            Imposition.ImpositionHelper.CutMarginY = Imposition.ImpositionHelper.MarginTopA + SettingsExport.SettingsFileWriter.RowStartY(k, wybrana_strona) + rozziew_y + My.Settings.MarginesGorny
                        End If
                        If (ButtonX_DwustronnyNiepelnyC.Checked = True) Then
                            ' MARGINES GORA - RATOWNICZE
                            Imposition.ImpositionHelper.CutMarginY = Imposition.ImpositionHelper.MarginTopA + SettingsExport.SettingsFileWriter.RowStartY(k, wybrana_strona) + rozziew_y + My.Settings.MarginesGorny
                        End If
                Else
                        Imposition.ImpositionHelper.CutMarginY = Imposition.ImpositionHelper.MarginTopA + SettingsExport.SettingsFileWriter.RowStartY(k, wybrana_strona) + rozziew_y + My.Settings.MarginesGorny
                End If
            End If
            ' Tests the flipped y against the row span, with the same exclusive bounds as the
            ' column test. A miss clears the row to 0.
            If (y > Imposition.ImpositionHelper.CutMarginY And y < Imposition.ImpositionHelper.CutMarginY + SettingsExport.SettingsFileWriter.RowStepY(k, wybrana_strona)) Then
                wybrany_wiersz = k
                Exit For
            Else
                wybrany_wiersz = 0
            End If
        Next
        ' The status shows a position only when both searches succeeded; a click between cells
        ' clears it.
        If wybrany_wiersz > 0 And wybrana_kolumna > 0 Then
            ' Because + binds tighter than &, wybrana_strona + 1 is added numerically before
            ' concatenation. Page 0 therefore shows as 1.
            LabelX_Status.Text = Messages.txtStrona & ": " & wybrana_strona + 1 & ", " & Messages.txtK & wybrana_kolumna & ", " & Messages.txtW & wybrany_wiersz
        Else
            LabelX_Status.Text = ""
        End If
    End Sub

End Class
End Namespace
