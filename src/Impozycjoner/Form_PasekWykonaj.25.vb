' Draws the net (trim) marks of one printed sheet as DynamicPDF Line elements on
' ImpositionHelper.CurrentPage. Mark settings come from the Znaczniki_Netto form, layout switches
' from Form_Glowna and Form_Opcje, and cell geometry from SettingsFileWriter and ImpositionHelper.
' Once a colour is resolved, three passes follow: short vertical ticks at the top and bottom of
' each position's left and right trim edges, short horizontal ticks at the left and right of each
' row's top and bottom trim edges, and optional L-shaped corner marks inside every cell. All
' positions are worked out in millimetres and multiplied by 2.83464, the number of PDF points in a
' millimetre, while line widths are passed through unconverted. ImpositionHelper.CurrentPage must
' already hold the target page, and the inset arrays must be filled for the current counts, before
' the method is called.
Imports System
Imports System.Drawing
Imports System.Collections.Generic

Imports DevComponents.DotNetBar
Imports DevComponents.AdvTree

Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF.ReaderWriter

Imports Imposition
Imports PrintLayout
Imports SettingsExport

Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Strona_p_n selects the sheet. It is used as is for the row of DataGridView_Skladka_M, and as
    ''' Strona_p_n - 1 for the per-sheet geometry in ColumnStartX, ColumnStepX, RowStartY and
    ''' RowStepY.
    ''' </summary>
    Sub RysujZnacznikiNetto_Normal(ByVal Strona_p_n As Integer)
        'rysuję znaczniki netto

        If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
            ImpositionHelper.ScaleFactorA = ImpositionHelper.SpacingG
            ImpositionHelper.ScaleFactorB = ImpositionHelper.SpacingH
            Dim Arkusz_netto_x As Single = CType(My.Forms.Form_Glowna.NUD_HNetto_i.Value, Single)
            Dim Arkusz_netto_y As Single = CType(My.Forms.Form_Glowna.NUD_VNetto_i.Value, Single)
            ' With the 90 degree rotation button on, the horizontal and vertical net sizes are
            ' read the other way round.
            If My.Forms.Form_Glowna.ButtonX_Obrot_90.Checked Then
                Arkusz_netto_x = CType(My.Forms.Form_Glowna.NUD_VNetto_i.Value, Single)
                Arkusz_netto_y = CType(My.Forms.Form_Glowna.NUD_HNetto_i.Value, Single)
            End If
            ImpositionHelper.SheetCountB = ImpositionHelper.UsageRows
            ImpositionHelper.SheetCountA = ImpositionHelper.UsageColumns
        End If

        ' przesuniecieX is the horizontal shift of a column of marks and przesuniecieY the vertical shift of a row of
        ' marks. Both are in millimetres and are added to every coordinate of the marks they apply
        ' to.
        Dim przesuniecieX As Single = 0
        Dim przesuniecieY As Single = 0
        ' Nothing is drawn unless the net-marks button on the main form is checked; the colour and
        ' all three passes sit inside this block.
        If My.Forms.Form_Glowna.ButtonX_ZnacznikiNetto.Checked = True Then
            Dim kolorNetto As ceTe.DynamicPDF.Color = Nothing
            ' The CMYK components are held as percentages, while DynamicPDF takes values from 0 to
            ' 1, hence the division by 100: a znC of 100 becomes 1.0.
            If My.Forms.Znaczniki_Netto.znSpot = False Then
                kolorNetto = New CmykColor(My.Forms.Znaczniki_Netto.znC / 100, My.Forms.Znaczniki_Netto.znM / 100, My.Forms.Znaczniki_Netto.znY / 100, My.Forms.Znaczniki_Netto.znK / 100)
            End If

            Dim cmyk As ceTe.DynamicPDF.CmykColor
            Dim spotInk As ceTe.DynamicPDF.SpotColorInk
            ' Spot colour: the CMYK values become the alternate colour of a named ink, and
            ' znSpotTinta is its tint in percent, so 50 gives a 0.5 tint. Exactly one of the two
            ' branches runs, so kolorNetto is always set before any line is drawn.
            If My.Forms.Znaczniki_Netto.znSpot = True Then

                cmyk = New CmykColor(My.Forms.Znaczniki_Netto.znC / 100, My.Forms.Znaczniki_Netto.znM / 100, My.Forms.Znaczniki_Netto.znY / 100, My.Forms.Znaczniki_Netto.znK / 100)
                spotInk = New SpotColorInk(My.Forms.Znaczniki_Netto.znSpotName, cmyk)
                kolorNetto = New SpotColor(My.Forms.Znaczniki_Netto.znSpotTinta / 100, spotInk)

                ' One reserved ink name is drawn with the shared RegistrationSpotInk instead of a
                ' new ink built from this form's CMYK values, and the tint is applied to that ink.
                If My.Forms.Znaczniki_Netto.znSpotName = Resources2.StringTable.LookupText(16958) Then
                    kolorNetto = New SpotColor(My.Forms.Znaczniki_Netto.znSpotTinta / 100, ImpositionHelper.RegistrationSpotInk)
                End If

                ' Any other ink name is recorded in SettingsFileWriter.ResourceMap, with its C, M,
                ' Y and K values joined by a looked-up separator. The entry is removed and added
                ' again so that it holds the values of this call.
                If My.Forms.Znaczniki_Netto.znSpotName <> Resources2.StringTable.LookupText(16958) Then
                    SettingsFileWriter.ResourceMap.Remove(My.Forms.Znaczniki_Netto.znSpotName)
                    SettingsFileWriter.ResourceMap.Add(My.Forms.Znaczniki_Netto.znSpotName, My.Forms.Znaczniki_Netto.znC & Resources2.StringTable.LookupText(16998) & My.Forms.Znaczniki_Netto.znM & Resources2.StringTable.LookupText(16998) & My.Forms.Znaczniki_Netto.znY & Resources2.StringTable.LookupText(16998) & My.Forms.Znaczniki_Netto.znK)
                End If
            End If

            Dim Y As Single
            Dim X As Single

            ' i indexes the inset arrays. It is shared by the vertical and horizontal tick passes,
            ' which is why it is reset between them.
            Dim i As Integer = 0

            Dim Y1, Y2 As Single
            ' One pass per horizontal position j. Each pass draws a tick at the top and bottom of
            ' the left trim edge and of the right trim edge. i advances by two per pass: odd
            ' indices of ScaleStepsB and ScaleStepsC hold left insets and even ones hold right
            ' insets, so both need at least 2 * SheetCountB entries. przesuniecieX is not reset here; when no
            ' branch below assigns it, the value from the previous pass is kept.
            For j As Integer = 1 To ImpositionHelper.SheetCountB
                ' przesuniecieX is chosen per position before any tick of that position is drawn.
                ' In the open mode tested here it depends on the signature size, and in the open
                ' mode tested further down it depends on the die-cut gap. In any other mode no
                ' branch assigns it, so it stays zero.
                If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570) Then
                    ' For 12-page signatures the gap NUD_Odstep12 from the options form is added
                    ' to later positions. Which positions get it depends on the first binding mode
                    ' and on the value in the sheet's row of DataGridView_Skladka_M. For one group
                    ' of values, positions 1 and 2 stay unshifted and position 3 onward is
                    ' shifted; for the other group, only position 1 stays unshifted. If the cell
                    ' matches none of the compared texts, the shift from the previous pass is
                    ' kept.
                    If SheetLayout.SignatureSize = 12 Then
                        If SheetLayout.BindingModes(0) = Resources2.StringTable.LookupText(110614) Then
                            If CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(Resources2.StringTable.LookupText(56664), Strona_p_n).Value) = Resources2.StringTable.LookupText(15130) Or CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(Resources2.StringTable.LookupText(56664), Strona_p_n).Value) = Resources2.StringTable.LookupText(117104) Then
                                If j > 2 Then
                                    przesuniecieX = CType(My.Forms.Form_Opcje.NUD_Odstep12.Value, Single)
                                End If
                                If j <= 2 Then
                                    przesuniecieX = 0
                                End If
                            End If
                            If CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(Resources2.StringTable.LookupText(56664), Strona_p_n).Value) = Resources2.StringTable.LookupText(15146) Then
                                If j = 1 Then
                                    przesuniecieX = 0
                                End If
                                If j > 1 Then
                                    przesuniecieX = CType(My.Forms.Form_Opcje.NUD_Odstep12.Value, Single)
                                End If
                            End If
                        End If

                        ' The second binding mode uses the same two rules with the groups of cell
                        ' values swapped. A value that shifts from position 3 under the first mode
                        ' therefore shifts from position 2 here.
                        If SheetLayout.BindingModes(0) = Resources2.StringTable.LookupText(110640) Then
                            If CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(Resources2.StringTable.LookupText(56664), Strona_p_n).Value) = Resources2.StringTable.LookupText(15146) Then
                                If j > 2 Then
                                    przesuniecieX = CType(My.Forms.Form_Opcje.NUD_Odstep12.Value, Single)
                                End If
                                If j <= 2 Then
                                    przesuniecieX = 0
                                End If
                            End If
                            If CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(Resources2.StringTable.LookupText(56664), Strona_p_n).Value) = Resources2.StringTable.LookupText(15130) Or CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(Resources2.StringTable.LookupText(56664), Strona_p_n).Value) = Resources2.StringTable.LookupText(117104) Then
                                If j = 1 Then
                                    przesuniecieX = 0
                                End If
                                If j > 1 Then
                                    przesuniecieX = CType(My.Forms.Form_Opcje.NUD_Odstep12.Value, Single)
                                End If
                            End If
                        End If

                        ' Any other binding mode sets the shift to zero for every position,
                        ' provided the cell holds one of the compared values.
                        If Not SheetLayout.BindingModes(0) = Resources2.StringTable.LookupText(110640) And Not SheetLayout.BindingModes(0) = Resources2.StringTable.LookupText(110614) Then
                            If CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(Resources2.StringTable.LookupText(56664), Strona_p_n).Value) = Resources2.StringTable.LookupText(15146) Then
                                If j > 2 Then
                                    przesuniecieX = 0
                                End If
                                If j <= 2 Then
                                    przesuniecieX = 0
                                End If
                            End If
                            If CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(Resources2.StringTable.LookupText(56664), Strona_p_n).Value) = Resources2.StringTable.LookupText(15130) Or CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(Resources2.StringTable.LookupText(56664), Strona_p_n).Value) = Resources2.StringTable.LookupText(117104) Then
                                If j = 1 Then
                                    przesuniecieX = 0
                                End If
                                If j > 1 Then
                                    przesuniecieX = 0
                                End If
                            End If
                        End If
                        ' When any of these layout buttons is checked, the shift is forced back to
                        ' zero, overriding the binding-mode rules above for every position of a
                        ' 12-page signature.
                        If My.Forms.Form_Glowna.ButtonItem_KartyPowielone.Checked = True Or My.Forms.Form_Glowna.ButtonItem_KartyPowieloneK.Checked = True _
                            Or My.Forms.Form_Glowna.ButtonItem_StronyPowielone.Checked = True Or My.Forms.Form_Glowna.ButtonItem_KlejonaANA.Checked = True Or My.Forms.Form_Glowna.ButtonItem_ZeszytowaANA.Checked = True Then
                            przesuniecieX = 0
                        End If
                    Else
                        ' Outside 12-page signatures, DieCutGapVertical shifts only the second half of the
                        ' positions. The comparison is against a real half, so with SheetCountB =
                        ' 5 positions 1 and 2 get no shift and positions 3 to 5 get DieCutGapVertical; the
                        ' middle position counts as shifted.
                        If SettingsFileWriter.DieCutGapVertical > 0 Then
                            If j <= ImpositionHelper.SheetCountB / 2 Then
                                przesuniecieX = 0
                            End If
                            If j > ImpositionHelper.SheetCountB / 2 Then
                                przesuniecieX = SettingsFileWriter.DieCutGapVertical
                            End If
                        Else
                            przesuniecieX = 0
                        End If
                    End If
                End If

                ' In this open mode only the die-cut gap decides the shift, using the same half
                ' rule as the branch above for signatures other than 12 pages.
                If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
                    If SettingsFileWriter.DieCutGapVertical > 0 Then
                        If j <= ImpositionHelper.SheetCountB / 2 Then
                            przesuniecieX = 0
                        End If
                        If j > ImpositionHelper.SheetCountB / 2 Then
                            przesuniecieX = SettingsFileWriter.DieCutGapVertical
                        End If
                    Else
                        przesuniecieX = 0
                    End If
                End If

                ' Y1 is the top of the upper ticks and Y2 the top of the lower ticks. Y2 is pulled
                ' up by the tick length, so the lower ticks end at MarginBottomA - MarginRightB
                ' below the top margin. Neither value depends on j.
                Y1 = My.Settings.MarginesGorny + ImpositionHelper.MarginRightA
                Y2 = My.Settings.MarginesGorny + ImpositionHelper.MarginBottomA - ImpositionHelper.MarginRightB - CType(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value, Single)

                ' First index of the pair: the left insets of position j.
                i = i + 1
                ' The left trim edge is the start of the cell on the sheet plus the top left inset
                ' ScaleStepsB(i). For example, if the left margin and GripOffsetA add up to 10,
                ' ColumnStartX is 50, the inset is 3 and there is no shift, X is 63 mm, drawn at
                ' 178.58 pt.
                X = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + SettingsFileWriter.ColumnStartX(j, Strona_p_n - 1) + ImpositionHelper.ScaleStepsB(i) + przesuniecieX
                ' Each vertical tick keeps X fixed and runs from Y1 down by the tick length. Its
                ' width comes from nud_ZnacznikiNettoGrubosc and is already in points.
                ImpositionHelper.CurrentPage.Elements.Add(New Line(X * 2.83464, Y1 * 2.83464, X * 2.83464, (Y1 + CType(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value, Single)) * 2.83464, CType(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value, Single), kolorNetto))
                ' The centre tick sits half the net width to the right of the left edge, where the
                ' net width is ColumnStepX less both insets. With ColumnStepX 100, a left inset of
                ' 3 and a right inset of 5, the net width is 92, so the tick is 46 mm right of X.
                ' That puts it 49 mm into the cell, midway between the edges at 3 and 95.
                If My.Forms.Znaczniki_Netto.sb_ZaznaczSrodekNetto.Value = True Then
                    ImpositionHelper.CurrentPage.Elements.Add(New Line((X + ((SettingsFileWriter.ColumnStepX(j, Strona_p_n - 1) - ImpositionHelper.ScaleStepsB(i + 1) - ImpositionHelper.ScaleStepsB(i)) / 2)) * 2.83464, Y1 * 2.83464, (X + ((SettingsFileWriter.ColumnStepX(j, Strona_p_n - 1) - ImpositionHelper.ScaleStepsB(i + 1) - ImpositionHelper.ScaleStepsB(i)) / 2)) * 2.83464, (Y1 + CType(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value, Single)) * 2.83464, CType(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value, Single), kolorNetto))
                End If

                ' The lower left tick uses the bottom inset ScaleStepsC(i), so the left edge may
                ' sit at a different X at the bottom than at the top.
                X = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + SettingsFileWriter.ColumnStartX(j, Strona_p_n - 1) + ImpositionHelper.ScaleStepsC(i) + przesuniecieX
                ImpositionHelper.CurrentPage.Elements.Add(New Line(X * 2.83464, Y2 * 2.83464, X * 2.83464, (Y2 + CType(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value, Single)) * 2.83464, CType(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value, Single), kolorNetto))
                ' The lower centre tick is offset from this lower left X by half the net width
                ' computed from the top insets in ScaleStepsB, not from ScaleStepsC.
                If My.Forms.Znaczniki_Netto.sb_ZaznaczSrodekNetto.Value = True Then
                    ImpositionHelper.CurrentPage.Elements.Add(New Line((X + ((SettingsFileWriter.ColumnStepX(j, Strona_p_n - 1) - ImpositionHelper.ScaleStepsB(i + 1) - ImpositionHelper.ScaleStepsB(i)) / 2)) * 2.83464, Y2 * 2.83464, (X + ((SettingsFileWriter.ColumnStepX(j, Strona_p_n - 1) - ImpositionHelper.ScaleStepsB(i + 1) - ImpositionHelper.ScaleStepsB(i)) / 2)) * 2.83464, (Y2 + CType(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value, Single)) * 2.83464, CType(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value, Single), kolorNetto))
                End If

                ' Second index of the pair: the right insets of position j.
                i = i + 1
                ' The right trim edge is measured back from the cell's right side (ColumnStartX +
                ' ColumnStepX) by the right inset.
                X = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + SettingsFileWriter.ColumnStartX(j, Strona_p_n - 1) + SettingsFileWriter.ColumnStepX(j, Strona_p_n - 1) - ImpositionHelper.ScaleStepsB(i) + przesuniecieX
                ' For the upper right tick, the top right inset ScaleStepsB(i) is subtracted from
                ' the cell's right side. With ColumnStepX 100 and a right inset of 5, the tick is
                ' 95 mm into the cell.
                ImpositionHelper.CurrentPage.Elements.Add(New Line(X * 2.83464, Y1 * 2.83464, X * 2.83464, (Y1 + CType(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value, Single)) * 2.83464, CType(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value, Single), kolorNetto))

                ' The lower right tick is measured back from the same cell right side with the
                ' bottom right inset ScaleStepsC(i). No centre tick is drawn from the right edges.
                X = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + SettingsFileWriter.ColumnStartX(j, Strona_p_n - 1) + SettingsFileWriter.ColumnStepX(j, Strona_p_n - 1) - ImpositionHelper.ScaleStepsC(i) + przesuniecieX
                ImpositionHelper.CurrentPage.Elements.Add(New Line(X * 2.83464, Y2 * 2.83464, X * 2.83464, (Y2 + CType(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value, Single)) * 2.83464, CType(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value, Single), kolorNetto))
            Next

            ' Horizontal ticks along the left side (X_R) and right side (X_R2) of the sheet, one
            ' group per row k. X_R2 is pulled back by the tick length so those ticks end at the
            ' right limit. przesuniecieY is set only in the open mode tested at the top; in any other mode it
            ' stays zero.
            Dim X_R, Y_R, X_R2 As Single
            ' X_R does not depend on the row: the left ticks start FoldTolerance right of the left
            ' margin and extend right by the tick length.
            X_R = My.Settings.MarginesLewy + ImpositionHelper.FoldTolerance
            ' X_R2 mirrors X_R from the far side. With a MarginTopB of 300, a FoldTolerance of 4
            ' and a 5 mm tick, the right ticks span 291 to 296 mm past the left margin.
            X_R2 = My.Settings.MarginesLewy + ImpositionHelper.MarginTopB - ImpositionHelper.FoldTolerance - CType(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value, Single)
            ' The inset index restarts because the first loop left it at 2 * SheetCountB, and the
            ' row pairs begin again at index 1.
            i = 0
            For k As Integer = 1 To ImpositionHelper.SheetCountA

                If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
                    ' DieCutGapHorizontal shifts the second half of the rows the same way DieCutGapVertical shifts
                    ' the second half of the positions, with the same rule for an odd count.
                    If SettingsFileWriter.DieCutGapHorizontal > 0 Then
                        If k <= ImpositionHelper.SheetCountA / 2 Then
                            przesuniecieY = 0
                        End If
                        If k > ImpositionHelper.SheetCountA / 2 Then
                            przesuniecieY = SettingsFileWriter.DieCutGapHorizontal
                        End If
                    Else
                        przesuniecieY = 0
                    End If
                End If

                ' Odd index: the top insets of row k, with ScaleStepsA for the left side and
                ' ScaleStepsD for the right side. Both arrays need at least 2 * SheetCountA
                ' entries.
                i = i + 1
                ' The top trim edge on the left side is the cell top from RowStartY plus the
                ' left-side top inset. With a top margin of 10, MarginTopA 5, RowStartY 40 and an
                ' inset of 2, it lies at 57 mm, drawn at 161.57 pt.
                Y_R = My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + SettingsFileWriter.RowStartY(k, Strona_p_n - 1) + ImpositionHelper.ScaleStepsA(i) + przesuniecieY
                ImpositionHelper.CurrentPage.Elements.Add(New Line(X_R * 2.83464, Y_R * 2.83464, (X_R + CType(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value, Single)) * 2.83464, Y_R * 2.83464, CType(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value, Single), kolorNetto))

                If My.Forms.Znaczniki_Netto.sb_ZaznaczSrodekNetto.Value = True Then
                    ' The centre tick is halfway between the top and bottom trim edges. It is
                    ' computed like the vertical centre ticks, with RowStepY as the cell
                    ' height.
                    ImpositionHelper.CurrentPage.Elements.Add(New Line(X_R * 2.83464, (Y_R + ((SettingsFileWriter.RowStepY(k, Strona_p_n - 1) - ImpositionHelper.ScaleStepsA(i + 1) - ImpositionHelper.ScaleStepsA(i)) / 2)) * 2.83464, (X_R + CType(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value, Single)) * 2.83464, (Y_R + ((SettingsFileWriter.RowStepY(k, Strona_p_n - 1) - ImpositionHelper.ScaleStepsA(i + 1) - ImpositionHelper.ScaleStepsA(i)) / 2)) * 2.83464, CType(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value, Single), kolorNetto))
                End If

                ' The right-side tick for the same top edge uses ScaleStepsD, so each side of the
                ' sheet can carry its own inset.
                Y_R = My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + SettingsFileWriter.RowStartY(k, Strona_p_n - 1) + ImpositionHelper.ScaleStepsD(i) + przesuniecieY
                ImpositionHelper.CurrentPage.Elements.Add(New Line(X_R2 * 2.83464, Y_R * 2.83464, (X_R2 + CType(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value, Single)) * 2.83464, Y_R * 2.83464, CType(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value, Single), kolorNetto))
                ' The right-side centre tick is offset from this Y by half the net height computed
                ' from the left-side insets in ScaleStepsA.
                If My.Forms.Znaczniki_Netto.sb_ZaznaczSrodekNetto.Value = True Then
                    ImpositionHelper.CurrentPage.Elements.Add(New Line(X_R2 * 2.83464, (Y_R + ((SettingsFileWriter.RowStepY(k, Strona_p_n - 1) - ImpositionHelper.ScaleStepsA(i + 1) - ImpositionHelper.ScaleStepsA(i)) / 2)) * 2.83464, (X_R2 + CType(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value, Single)) * 2.83464, (Y_R + ((SettingsFileWriter.RowStepY(k, Strona_p_n - 1) - ImpositionHelper.ScaleStepsA(i + 1) - ImpositionHelper.ScaleStepsA(i)) / 2)) * 2.83464, CType(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value, Single), kolorNetto))
                End If

                ' Even index: the bottom insets of row k.
                i = i + 1
                ' The bottom trim edge is measured up from the cell bottom (RowStartY + RowStepY).
                ' Bottom edges get no centre tick.
                Y_R = My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + SettingsFileWriter.RowStartY(k, Strona_p_n - 1) + SettingsFileWriter.RowStepY(k, Strona_p_n - 1) - ImpositionHelper.ScaleStepsA(i) + przesuniecieY
                ImpositionHelper.CurrentPage.Elements.Add(New Line(X_R * 2.83464, Y_R * 2.83464, (X_R + CType(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value, Single)) * 2.83464, Y_R * 2.83464, CType(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value, Single), kolorNetto))
                Y_R = My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + SettingsFileWriter.RowStartY(k, Strona_p_n - 1) + SettingsFileWriter.RowStepY(k, Strona_p_n - 1) - ImpositionHelper.ScaleStepsD(i) + przesuniecieY
                ImpositionHelper.CurrentPage.Elements.Add(New Line(X_R2 * 2.83464, Y_R * 2.83464, (X_R2 + CType(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value, Single)) * 2.83464, Y_R * 2.83464, CType(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value, Single), kolorNetto))
            Next

            'zaznaczam naroznki netto
            przesuniecieX = 0
            przesuniecieY = 0
            ' Both shifts were reset to zero just above, and only the open mode tested inside the
            ' loop assigns them again, so in any other mode the corners are drawn unshifted. When
            ' enabled, corner marks are drawn for each of the SheetCountB × SheetCountA cells,
            ' with four corners per cell.
            If My.Forms.Znaczniki_Netto.sb_ZaznaczNaroznikiN.Value = True Then
                ' j and k together pick one cell, and the shifts are recomputed per cell with the
                ' same half rules as the tick passes.
                For j As Integer = 1 To ImpositionHelper.SheetCountB
                    For k As Integer = 1 To ImpositionHelper.SheetCountA

                        If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
                            If SettingsFileWriter.DieCutGapVertical > 0 Then
                                If j <= ImpositionHelper.SheetCountB / 2 Then
                                    przesuniecieX = 0
                                End If
                                If j > ImpositionHelper.SheetCountB / 2 Then
                                    przesuniecieX = SettingsFileWriter.DieCutGapVertical
                                End If
                            Else
                                przesuniecieX = 0
                            End If
                        End If

                        If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
                            If SettingsFileWriter.DieCutGapHorizontal > 0 Then
                                If k <= ImpositionHelper.SheetCountA / 2 Then
                                    przesuniecieY = 0
                                End If
                                If k > ImpositionHelper.SheetCountA / 2 Then
                                    przesuniecieY = SettingsFileWriter.DieCutGapHorizontal
                                End If
                            Else
                                przesuniecieY = 0
                            End If
                        End If

                        ' Corner positions use GridCellWidths and GridCellHeights instead of the
                        ' ScaleSteps arrays, so each cell has its own four insets. Widths are
                        ' indexed by 2j - 1 for the left inset or 2j for the right, then row k.
                        ' Heights are indexed by 2k - 1 for the top inset or 2k for the bottom,
                        ' then column j.
                        X = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + SettingsFileWriter.ColumnStartX(j, Strona_p_n - 1) + przesuniecieX
                        Y = My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + SettingsFileWriter.RowStartY(k, Strona_p_n - 1) + przesuniecieY

                        ' Top-left corner: arms of 2 mm, about 5.67 pt, run right and down from
                        ' the inset point into the net area.
                        X += ImpositionHelper.GridCellWidths(j * 2 - 1, k)
                        Y += ImpositionHelper.GridCellHeights(k * 2 - 1, j)

                        ' Each arm is drawn twice: first in FrameColor at double width, then in
                        ' kolorNetto at normal width. Later elements are painted over earlier
                        ' ones, so the FrameColor stroke shows as a border on both sides. With
                        ' 0.25 pt marks the border is 0.125 pt on each side. Swapping the order
                        ' would cover the mark.
                        ImpositionHelper.CurrentPage.Elements.Add(New Line(X * 2.83464, Y * 2.83464, (X + 2) * 2.83464, Y * 2.83464, CType(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value * 2, Single), FrameColor))
                        ImpositionHelper.CurrentPage.Elements.Add(New Line(X * 2.83464, Y * 2.83464, X * 2.83464, (Y + 2) * 2.83464, CType(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value * 2, Single), FrameColor))

                        ImpositionHelper.CurrentPage.Elements.Add(New Line(X * 2.83464, Y * 2.83464, (X + 2) * 2.83464, Y * 2.83464, CType(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value, Single), kolorNetto))
                        ImpositionHelper.CurrentPage.Elements.Add(New Line(X * 2.83464, Y * 2.83464, X * 2.83464, (Y + 2) * 2.83464, CType(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value, Single), kolorNetto))

                        ' Top-right corner: the point is measured back from the cell's right side,
                        ' and its arms run left and down.
                        X = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + SettingsFileWriter.ColumnStartX(j, Strona_p_n - 1) + SettingsFileWriter.ColumnStepX(j, Strona_p_n - 1) + przesuniecieX
                        Y = My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + SettingsFileWriter.RowStartY(k, Strona_p_n - 1) + przesuniecieY

                        X -= ImpositionHelper.GridCellWidths(j * 2, k)
                        Y += ImpositionHelper.GridCellHeights(k * 2 - 1, j)

                        ' The horizontal arm is drawn from X - 2 to X, so it ends exactly at the
                        ' corner point, like the right-pointing arms that start there.
                        ImpositionHelper.CurrentPage.Elements.Add(New Line((X - 2) * 2.83464, Y * 2.83464, X * 2.83464, Y * 2.83464, CType(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value * 2, Single), FrameColor))
                        ImpositionHelper.CurrentPage.Elements.Add(New Line(X * 2.83464, Y * 2.83464, X * 2.83464, (Y + 2) * 2.83464, CType(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value * 2, Single), FrameColor))

                        ImpositionHelper.CurrentPage.Elements.Add(New Line((X - 2) * 2.83464, Y * 2.83464, X * 2.83464, Y * 2.83464, CType(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value, Single), kolorNetto))
                        ImpositionHelper.CurrentPage.Elements.Add(New Line(X * 2.83464, Y * 2.83464, X * 2.83464, (Y + 2) * 2.83464, CType(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value, Single), kolorNetto))

                        ' Bottom-left corner: the point is measured up from the cell's bottom, and
                        ' its arms run right and up.
                        X = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + SettingsFileWriter.ColumnStartX(j, Strona_p_n - 1) + przesuniecieX
                        Y = My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + SettingsFileWriter.RowStartY(k, Strona_p_n - 1) + SettingsFileWriter.RowStepY(k, Strona_p_n - 1) + przesuniecieY

                        X += ImpositionHelper.GridCellWidths(j * 2 - 1, k)
                        Y -= ImpositionHelper.GridCellHeights(k * 2, j)

                        ImpositionHelper.CurrentPage.Elements.Add(New Line(X * 2.83464, Y * 2.83464, (X + 2) * 2.83464, Y * 2.83464, CType(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value * 2, Single), FrameColor))
                        ImpositionHelper.CurrentPage.Elements.Add(New Line(X * 2.83464, (Y - 2) * 2.83464, X * 2.83464, Y * 2.83464, CType(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value * 2, Single), FrameColor))

                        ImpositionHelper.CurrentPage.Elements.Add(New Line(X * 2.83464, Y * 2.83464, (X + 2) * 2.83464, Y * 2.83464, CType(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value, Single), kolorNetto))
                        ImpositionHelper.CurrentPage.Elements.Add(New Line(X * 2.83464, (Y - 2) * 2.83464, X * 2.83464, Y * 2.83464, CType(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value, Single), kolorNetto))

                        ' Bottom-right corner: the arms run left and up, so all four corners of a
                        ' cell point into it.
                        X = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + SettingsFileWriter.ColumnStartX(j, Strona_p_n - 1) + SettingsFileWriter.ColumnStepX(j, Strona_p_n - 1) + przesuniecieX
                        Y = My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + SettingsFileWriter.RowStartY(k, Strona_p_n - 1) + SettingsFileWriter.RowStepY(k, Strona_p_n - 1) + przesuniecieY

                        X -= ImpositionHelper.GridCellWidths(j * 2, k)
                        Y -= ImpositionHelper.GridCellHeights(k * 2, j)

                        ImpositionHelper.CurrentPage.Elements.Add(New Line((X - 2) * 2.83464, Y * 2.83464, X * 2.83464, Y * 2.83464, CType(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value * 2, Single), FrameColor))
                        ImpositionHelper.CurrentPage.Elements.Add(New Line(X * 2.83464, (Y - 2) * 2.83464, X * 2.83464, Y * 2.83464, CType(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value * 2, Single), FrameColor))

                        ImpositionHelper.CurrentPage.Elements.Add(New Line((X - 2) * 2.83464, Y * 2.83464, X * 2.83464, Y * 2.83464, CType(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value, Single), kolorNetto))
                        ImpositionHelper.CurrentPage.Elements.Add(New Line(X * 2.83464, (Y - 2) * 2.83464, X * 2.83464, Y * 2.83464, CType(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value, Single), kolorNetto))
                    Next
                Next
            End If
        End If
    End Sub

End Class
End Namespace
