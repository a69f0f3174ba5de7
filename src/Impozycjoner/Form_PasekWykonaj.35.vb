' Draws edge and corner marks for one imposed sheet onto the current PDF page, using the
' DynamicPDF Line element. It first copies spacing values and grid counts into shared
' ImpositionHelper fields, and which sources it uses depends on the open mode. It then builds a
' single mark colour from the Znaczniki_Brutto form, either process CMYK or a spot ink. Column
' edges get short vertical ticks at the sheet's top and bottom, and row edges get short horizontal
' ticks at its left and right. In the mode looked up by key 104850, each cell can also get four
' corner marks. All positions are summed in millimetres from settings and from per-page arrays
' indexed by Strona_p_n - 1, then multiplied by 2.83464 to convert them to PDF points.
Imports ceTe.DynamicPDF.PageElements
Imports SettingsExport
Imports Imposition
Imports PrintLayout

Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits Form

    ''' <summary>
    ''' Strona_p_n is used directly as the row of DataGridView_Skladka_M, and minus one as the
    ''' second index of the ColumnStartX, ColumnStepX, RowStartY and RowStepY arrays. Every mark is
    ''' appended to ImpositionHelper.CurrentPage, so that page must already be the one being built
    ''' when this runs.
    ''' </summary>
    Public Sub RysujZnacznikiBrutto_Normal(ByVal Strona_p_n As Integer)
        Dim XTmp5 As Single
        Dim YTmp5 As Single
        Dim licznikKrawedzi As Integer
        Dim wiersz As Integer
        Dim kolumna As Integer
        Dim PRZESUN_R As Single = 0
        Dim PRZESUN_S As Single = 0


        ' In the mode for key 104850 the counts come from ImpositionHelper itself: UsageRows goes
        ' into SheetCountB and UsageColumns into SheetCountA. SheetCountB bounds the kolumna loops
        ' below and SheetCountA bounds the wiersz loops.
        If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
            ImpositionHelper.ScaleFactorA = ImpositionHelper.SpacingG
            ImpositionHelper.ScaleFactorB = ImpositionHelper.SpacingH
            ImpositionHelper.SheetCountB = ImpositionHelper.UsageRows
            ImpositionHelper.SheetCountA = ImpositionHelper.UsageColumns

        End If

        ' In the mode for key 96570, the angle of the first grid cell decides the scale factors.
        ' At 0 or 180 SpacingG goes to A and SpacingH to B, and at 90 or 270 they swap. Any other
        ' angle leaves ScaleFactorA and ScaleFactorB as they were. If neither mode matches,
        ' SheetCountA and SheetCountB keep whatever values an earlier call left in them.
        If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570) Then
            If SheetLayout.AngleGrid(1, 1) = 0 Or SheetLayout.AngleGrid(1, 1) = 180 Then
                ImpositionHelper.ScaleFactorA = ImpositionHelper.SpacingG
                ImpositionHelper.ScaleFactorB = ImpositionHelper.SpacingH
            End If
            If SheetLayout.AngleGrid(1, 1) = 90 Or SheetLayout.AngleGrid(1, 1) = 270 Then
                ImpositionHelper.ScaleFactorA = ImpositionHelper.SpacingH
                ImpositionHelper.ScaleFactorB = ImpositionHelper.SpacingG
            End If
            ImpositionHelper.SheetCountB = SheetLayout.RowCount
            ImpositionHelper.SheetCountA = SheetLayout.ColumnCount

        End If

        ' The mode setup above runs even when this toggle is off, so the shared ImpositionHelper
        ' fields are updated even when no marks are drawn.
        If My.Forms.Form_Glowna.ButtonX_ZnacznikiBrutto.Checked = True Then
            Dim Cmyk_Brutto_Ramka As ceTe.DynamicPDF.Color = Nothing
            If My.Forms.Znaczniki_Brutto.zbSpot = False Then
                ' The form holds percentages from 0 to 100, while CmykColor takes values from 0 to
                ' 1. For example, zbK = 100 gives 1.0, which is full black.
                Cmyk_Brutto_Ramka = New ceTe.DynamicPDF.CmykColor(My.Forms.Znaczniki_Brutto.zbC / 100, My.Forms.Znaczniki_Brutto.zbM / 100, My.Forms.Znaczniki_Brutto.zbY / 100, My.Forms.Znaczniki_Brutto.zbK / 100)
            End If
            If My.Forms.Znaczniki_Brutto.zbSpot = True Then
                Dim Cmyk_Brutto_Ramka2 As New ceTe.DynamicPDF.CmykColor(My.Forms.Znaczniki_Brutto.zbC / 100, My.Forms.Znaczniki_Brutto.zbM / 100, My.Forms.Znaczniki_Brutto.zbY / 100, My.Forms.Znaczniki_Brutto.zbK / 100)
                ' The spot ink carries the name zbSpotName, with the same CMYK values as its
                ' alternate colour, and it is applied at tint zbSpotTinta.
                Dim SIBrutto_Ramka As New ceTe.DynamicPDF.SpotColorInk(My.Forms.Znaczniki_Brutto.zbSpotName, Cmyk_Brutto_Ramka2)
                Cmyk_Brutto_Ramka = New ceTe.DynamicPDF.SpotColor(My.Forms.Znaczniki_Brutto.zbSpotTinta, SIBrutto_Ramka)
                ' The name "Registration" swaps in the shared RegistrationSpotInk, so the custom
                ' ink built just above is not used for that name.
                If My.Forms.Znaczniki_Brutto.zbSpotName = "Registration" Then
                    Cmyk_Brutto_Ramka = New ceTe.DynamicPDF.SpotColor(My.Forms.Znaczniki_Brutto.zbSpotTinta, ImpositionHelper.RegistrationSpotInk)
                End If
                If My.Forms.Znaczniki_Brutto.zbSpotName <> "Registration" Then
                    ' For any other name, the ink's values are stored in ResourceMap as text such
                    ' as "0;100;0;0". Removing the key before Add lets a name already stored from
                    ' an earlier page be written again with its current values.
                    SettingsFileWriter.ResourceMap.Remove(My.Forms.Znaczniki_Brutto.zbSpotName)
                    SettingsFileWriter.ResourceMap.Add(My.Forms.Znaczniki_Brutto.zbSpotName, CStr(My.Forms.Znaczniki_Brutto.zbC) & ";" & CStr(My.Forms.Znaczniki_Brutto.zbM) & ";" & CStr(My.Forms.Znaczniki_Brutto.zbY) & ";" & CStr(My.Forms.Znaczniki_Brutto.zbK))
                End If
            End If
            licznikKrawedzi = 0
            ' Vertical ticks: each kolumna has two edges, its start from ColumnStartX and its start
            ' plus the width in ColumnStepX. Each edge gets a tick at the top and at the bottom
            ' of the sheet.
            For kolumna = 1 To ImpositionHelper.SheetCountB
                If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570) Then
                    ' For twelve-page signatures the shift is the NUD_Odstep12 gap. Which columns
                    ' it applies to depends on BindingSides(0) and on the Skladka cell text for
                    ' this page. If that text matches none of the listed types, PRZESUN_S is not
                    ' assigned and keeps the previous column's value, which is 0 on the first
                    ' column.
                    If SheetLayout.SignatureSize = 12 Then
                        ' With side "L", the B/B types shift every column from the third on, and
                        ' S/S shifts every column from the second on. For example, with B/B,
                        ' SheetCountB = 4 and a gap of 4 mm, columns 1 and 2 stay put and columns
                        ' 3 and 4 move by 4 mm.
                        If SheetLayout.BindingSides(0) = "L" Then
                            If CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item("Skladka", Strona_p_n).Value) = "B/B" Or CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item("Skladka", Strona_p_n).Value) = "B/B z ZAPASEM" Then
                                If kolumna > 2 Then
                                    PRZESUN_S = My.Forms.Form_Opcje.NUD_Odstep12.Value
                                End If
                                If kolumna <= 2 Then
                                    PRZESUN_S = 0
                                End If
                            End If
                            If CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item("Skladka", Strona_p_n).Value) = "S/S" Then
                                If kolumna = 1 Then
                                    PRZESUN_S = 0
                                End If
                                If kolumna > 1 Then
                                    PRZESUN_S = My.Forms.Form_Opcje.NUD_Odstep12.Value
                                End If
                            End If
                        End If
                        ' Side "P" mirrors the "L" rules: here S/S shifts from the third column
                        ' and the B/B types shift from the second.
                        If SheetLayout.BindingSides(0) = "P" Then
                            If CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item("Skladka", Strona_p_n).Value) = "S/S" Then
                                If kolumna > 2 Then
                                    PRZESUN_S = My.Forms.Form_Opcje.NUD_Odstep12.Value
                                End If
                                If kolumna <= 2 Then
                                    PRZESUN_S = 0
                                End If
                            End If
                            If CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item("Skladka", Strona_p_n).Value) = "B/B" Or CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item("Skladka", Strona_p_n).Value) = "B/B z ZAPASEM" Then
                                If kolumna = 1 Then
                                    PRZESUN_S = 0
                                End If
                                If kolumna > 1 Then
                                    PRZESUN_S = My.Forms.Form_Opcje.NUD_Odstep12.Value
                                End If
                            End If
                        End If
                        ' Any other side letter sets the shift to 0 for every column and every
                        ' type.
                        If SheetLayout.BindingSides(0) <> "P" And SheetLayout.BindingSides(0) <> "L" Then
                            If CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item("Skladka", Strona_p_n).Value) = "S/S" Then
                                If kolumna > 2 Then
                                    PRZESUN_S = 0
                                End If
                                If kolumna <= 2 Then
                                    PRZESUN_S = 0
                                End If
                            End If
                            If CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item("Skladka", Strona_p_n).Value) = "B/B" Or CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item("Skladka", Strona_p_n).Value) = "B/B z ZAPASEM" Then
                                If kolumna = 1 Then
                                    PRZESUN_S = 0
                                End If
                                If kolumna > 1 Then
                                    PRZESUN_S = 0
                                End If
                            End If
                        End If
                        ' This check comes after the side rules so that any of these five menu
                        ' options overrides them and forces a zero shift.
                        If My.Forms.Form_Glowna.ButtonItem_KartyPowielone.Checked = True Or My.Forms.Form_Glowna.ButtonItem_KartyPowieloneK.Checked = True Or My.Forms.Form_Glowna.ButtonItem_StronyPowielone.Checked = True Or My.Forms.Form_Glowna.ButtonItem_KlejonaANA.Checked = True Or My.Forms.Form_Glowna.ButtonItem_ZeszytowaANA.Checked = True Then
                            PRZESUN_S = 0
                        End If
                    Else
                        ' For signatures other than 12 in "S" mode, DieCutGapVertical shifts only the
                        ' second half of the columns. The division is floating-point: with
                        ' SheetCountB = 4, columns 3 and 4 move; with SheetCountB = 5, the half is
                        ' 2.5, so columns 3 to 5 move.
                        If SettingsFileWriter.DieCutGapVertical > 0 Then
                            If kolumna <= ImpositionHelper.SheetCountB / 2 Then
                                PRZESUN_S = 0
                            End If
                            If kolumna > ImpositionHelper.SheetCountB / 2 Then
                                PRZESUN_S = SettingsFileWriter.DieCutGapVertical
                            End If
                        Else
                            PRZESUN_S = 0
                        End If

                    End If
                End If
                ' This mode uses the same half split as the non-12 branch, but it never checks
                ' SignatureSize, so the split applies to every signature size.
                If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
                    If SettingsFileWriter.DieCutGapVertical > 0 Then
                        If kolumna <= ImpositionHelper.SheetCountB / 2 Then
                            PRZESUN_S = 0
                        End If
                        If kolumna > ImpositionHelper.SheetCountB / 2 Then
                            PRZESUN_S = SettingsFileWriter.DieCutGapVertical
                        End If
                    Else
                        PRZESUN_S = 0
                    End If
                End If

                licznikKrawedzi = licznikKrawedzi + 1
                ' The X position is the left margin plus GripOffsetA, the column start and the
                ' signature or die-cut gap shift, all in millimetres.
                XTmp5 = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + SettingsFileWriter.ColumnStartX(kolumna, Strona_p_n - 1) + PRZESUN_S
                ' The top tick starts at the top margin plus MarginRightA and runs toward larger Y
                ' by the configured length.
                YTmp5 = My.Settings.MarginesGorny + ImpositionHelper.MarginRightA

                ' Every coordinate is multiplied by 2.83464 to turn millimetres into points; for
                ' example, X = 25 mm becomes about 70.87 pt. The line width Grubosc is passed
                ' without that factor.
                ImpositionHelper.CurrentPage.Elements.Add(New Line(XTmp5 * 2.83464, YTmp5 * 2.83464, XTmp5 * 2.83464, (YTmp5 + CSng(My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value)) * 2.83464, CSng(My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value), Cmyk_Brutto_Ramka))

                ' The bottom tick starts one tick length early so that its far end lands exactly
                ' on MarginesGorny + MarginBottomA - MarginRightB. For example, with values 0 +
                ' 330 - 5 and a 3 mm length, the tick starts at 322 mm and ends at 325 mm.
                YTmp5 = My.Settings.MarginesGorny + ImpositionHelper.MarginBottomA - ImpositionHelper.MarginRightB - CSng(My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value)
                ImpositionHelper.CurrentPage.Elements.Add(New Line(XTmp5 * 2.83464, YTmp5 * 2.83464, XTmp5 * 2.83464, (YTmp5 + CSng(My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value)) * 2.83464, CSng(My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value), Cmyk_Brutto_Ramka))

                licznikKrawedzi = licznikKrawedzi + 1

                ' Second edge of the same column: same shift, offset by the ColumnStepX width.
                XTmp5 = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + SettingsFileWriter.ColumnStartX(kolumna, Strona_p_n - 1) + SettingsFileWriter.ColumnStepX(kolumna, Strona_p_n - 1) + PRZESUN_S
                ' YTmp5 must be set back to the top position here, because the bottom tick above
                ' overwrote it.
                YTmp5 = My.Settings.MarginesGorny + ImpositionHelper.MarginRightA

                ImpositionHelper.CurrentPage.Elements.Add(New Line(XTmp5 * 2.83464, YTmp5 * 2.83464, XTmp5 * 2.83464, (YTmp5 + CSng(My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value)) * 2.83464, CSng(My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value), Cmyk_Brutto_Ramka))

                YTmp5 = My.Settings.MarginesGorny + ImpositionHelper.MarginBottomA - ImpositionHelper.MarginRightB - CSng(My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value)
                ImpositionHelper.CurrentPage.Elements.Add(New Line(XTmp5 * 2.83464, YTmp5 * 2.83464, XTmp5 * 2.83464, (YTmp5 + CSng(My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value)) * 2.83464, CSng(My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value), Cmyk_Brutto_Ramka))
            Next


            licznikKrawedzi = 0
            ' Horizontal ticks: the shift uses DieCutGapHorizontal and applies only in "Q" mode. In "S" mode
            ' PRZESUN_R stays 0 for every row.
            For wiersz = 1 To ImpositionHelper.SheetCountA
                If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
                    If SettingsFileWriter.DieCutGapHorizontal > 0 Then
                        ' Same half split as the columns: rows above SheetCountA / 2 move by
                        ' DieCutGapHorizontal.
                        If wiersz <= ImpositionHelper.SheetCountA / 2 Then
                            PRZESUN_R = 0
                        End If
                        If wiersz > ImpositionHelper.SheetCountA / 2 Then
                            PRZESUN_R = SettingsFileWriter.DieCutGapHorizontal
                        End If
                    Else
                        PRZESUN_R = 0
                    End If

                End If

                licznikKrawedzi = licznikKrawedzi + 1
                ' The row edge Y is the top margin plus MarginTopA plus the row start for this
                ' page, plus the die-cut shift. It plays the same role as the column X above, but
                ' on the other axis.
                YTmp5 = My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + SettingsFileWriter.RowStartY(wiersz, Strona_p_n - 1) + PRZESUN_R
                ' The left tick starts at the left margin plus FoldTolerance and runs toward
                ' larger X by the tick length.
                XTmp5 = My.Settings.MarginesLewy + ImpositionHelper.FoldTolerance

                ImpositionHelper.CurrentPage.Elements.Add(New Line(XTmp5 * 2.83464, YTmp5 * 2.83464, (XTmp5 + CSng(My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value)) * 2.83464, YTmp5 * 2.83464, CSng(My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value), Cmyk_Brutto_Ramka))

                ' The right tick starts one length early so that it ends exactly at MarginesLewy +
                ' MarginTopB - FoldTolerance.
                XTmp5 = My.Settings.MarginesLewy + ImpositionHelper.MarginTopB - ImpositionHelper.FoldTolerance - CSng(My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value)
                ImpositionHelper.CurrentPage.Elements.Add(New Line(XTmp5 * 2.83464, YTmp5 * 2.83464, (XTmp5 + CSng(My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value)) * 2.83464, YTmp5 * 2.83464, CSng(My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value), Cmyk_Brutto_Ramka))

                licznikKrawedzi = licznikKrawedzi + 1

                ' Second edge of the same row, offset by the RowStepY height.
                YTmp5 = My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + SettingsFileWriter.RowStartY(wiersz, Strona_p_n - 1) + SettingsFileWriter.RowStepY(wiersz, Strona_p_n - 1) + PRZESUN_R
                ' XTmp5 is reset because the right tick above changed it, and the left tick of the
                ' second edge needs the starting value again.
                XTmp5 = My.Settings.MarginesLewy + ImpositionHelper.FoldTolerance

                ImpositionHelper.CurrentPage.Elements.Add(New Line(XTmp5 * 2.83464, YTmp5 * 2.83464, (XTmp5 + CSng(My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value)) * 2.83464, YTmp5 * 2.83464, CSng(My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value), Cmyk_Brutto_Ramka))

                XTmp5 = My.Settings.MarginesLewy + ImpositionHelper.MarginTopB - ImpositionHelper.FoldTolerance - CSng(My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value)
                ImpositionHelper.CurrentPage.Elements.Add(New Line(XTmp5 * 2.83464, YTmp5 * 2.83464, (XTmp5 + CSng(My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value)) * 2.83464, YTmp5 * 2.83464, CSng(My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value), Cmyk_Brutto_Ramka))
            Next

            ' After the column loop, PRZESUN_S still holds the last column's shift, so both shifts
            ' start the corner pass from zero.
            PRZESUN_S = 0
            PRZESUN_R = 0
            ' Corner marks are drawn only in the mode for key 104850 and only when
            ' sb_ZaznaczNaroznikiB is on. Each cell of the SheetCountB by SheetCountA grid gets
            ' four corners with four lines each, so a 4 by 3 grid adds 192 lines.
            If My.Forms.Znaczniki_Brutto.sb_ZaznaczNaroznikiB.Value = True And SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
                For kolumna = 1 To ImpositionHelper.SheetCountB
                    For wiersz = 1 To ImpositionHelper.SheetCountA
                        If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then

                            ' The shifts are worked out again for every cell, using the same half
                            ' split on both axes as the tick loops. A cell in the upper half of
                            ' columns or rows moves by the matching die-cut gap.
                            If SettingsFileWriter.DieCutGapVertical > 0 Then
                                If kolumna <= ImpositionHelper.SheetCountB / 2 Then
                                    PRZESUN_S = 0
                                End If
                                If kolumna > ImpositionHelper.SheetCountB / 2 Then
                                    PRZESUN_S = SettingsFileWriter.DieCutGapVertical
                                End If
                            Else
                                PRZESUN_S = 0
                            End If

                        End If
                        If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then

                            If SettingsFileWriter.DieCutGapHorizontal > 0 Then
                                If wiersz <= ImpositionHelper.SheetCountA / 2 Then
                                    PRZESUN_R = 0
                                End If
                                If wiersz > ImpositionHelper.SheetCountA / 2 Then
                                    PRZESUN_R = SettingsFileWriter.DieCutGapHorizontal
                                End If
                            Else
                                PRZESUN_R = 0
                            End If

                        End If

                        ' The top-left corner has arms of 2 mm (about 5.67 pt) running toward
                        ' larger X and larger Y, which is into the cell. CutMarginX and CutMarginY
                        ' are shared ImpositionHelper fields; they are overwritten for every
                        ' corner, and after the loops they hold the last cell's bottom-right
                        ' corner.
                        ImpositionHelper.CutMarginX = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + SettingsFileWriter.ColumnStartX(kolumna, Strona_p_n - 1) + PRZESUN_S
                        ImpositionHelper.CutMarginY = My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + SettingsFileWriter.RowStartY(wiersz, Strona_p_n - 1) + PRZESUN_R

                        ' Each corner is drawn twice. It is first drawn at double width in
                        ' FrameColor, then the same arms are drawn at normal width in the mark
                        ' colour. Elements added later paint over earlier ones, so the thin
                        ' coloured arm sits on a wider FrameColor edge, and swapping the order
                        ' would hide the mark colour.
                        ImpositionHelper.CurrentPage.Elements.Add(New Line(ImpositionHelper.CutMarginX * 2.83464, ImpositionHelper.CutMarginY * 2.83464, (ImpositionHelper.CutMarginX + 2) * 2.83464, ImpositionHelper.CutMarginY * 2.83464, (My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value * 2), FrameColor))
                        ImpositionHelper.CurrentPage.Elements.Add(New Line(ImpositionHelper.CutMarginX * 2.83464, ImpositionHelper.CutMarginY * 2.83464, ImpositionHelper.CutMarginX * 2.83464, (ImpositionHelper.CutMarginY + 2) * 2.83464, (My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value * 2), FrameColor))
                        ImpositionHelper.CurrentPage.Elements.Add(New Line(ImpositionHelper.CutMarginX * 2.83464, ImpositionHelper.CutMarginY * 2.83464, (ImpositionHelper.CutMarginX + 2) * 2.83464, ImpositionHelper.CutMarginY * 2.83464, CSng(My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value), Cmyk_Brutto_Ramka))
                        ImpositionHelper.CurrentPage.Elements.Add(New Line(ImpositionHelper.CutMarginX * 2.83464, ImpositionHelper.CutMarginY * 2.83464, ImpositionHelper.CutMarginX * 2.83464, (ImpositionHelper.CutMarginY + 2) * 2.83464, CSng(My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value), Cmyk_Brutto_Ramka))

                        ' For the top-right corner the X edge is moved by ColumnStepX. The
                        ' horizontal arm runs from X - 2 back to the edge, so it still points into
                        ' the cell.
                        ImpositionHelper.CutMarginX = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + SettingsFileWriter.ColumnStartX(kolumna, Strona_p_n - 1) + SettingsFileWriter.ColumnStepX(kolumna, Strona_p_n - 1) + PRZESUN_S
                        ImpositionHelper.CutMarginY = My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + SettingsFileWriter.RowStartY(wiersz, Strona_p_n - 1) + PRZESUN_R
                        ImpositionHelper.CurrentPage.Elements.Add(New Line((ImpositionHelper.CutMarginX - 2) * 2.83464, ImpositionHelper.CutMarginY * 2.83464, ImpositionHelper.CutMarginX * 2.83464, ImpositionHelper.CutMarginY * 2.83464, (My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value * 2), FrameColor))
                        ImpositionHelper.CurrentPage.Elements.Add(New Line(ImpositionHelper.CutMarginX * 2.83464, ImpositionHelper.CutMarginY * 2.83464, ImpositionHelper.CutMarginX * 2.83464, (ImpositionHelper.CutMarginY + 2) * 2.83464, (My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value * 2), FrameColor))
                        ImpositionHelper.CurrentPage.Elements.Add(New Line((ImpositionHelper.CutMarginX - 2) * 2.83464, ImpositionHelper.CutMarginY * 2.83464, ImpositionHelper.CutMarginX * 2.83464, ImpositionHelper.CutMarginY * 2.83464, CSng(My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value), Cmyk_Brutto_Ramka))
                        ImpositionHelper.CurrentPage.Elements.Add(New Line(ImpositionHelper.CutMarginX * 2.83464, ImpositionHelper.CutMarginY * 2.83464, ImpositionHelper.CutMarginX * 2.83464, (ImpositionHelper.CutMarginY + 2) * 2.83464, CSng(My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value), Cmyk_Brutto_Ramka))

                        ' For the bottom-left corner the Y edge is moved by RowStepY. The vertical
                        ' arm runs from Y - 2 to the edge, so it points back up into the cell.
                        ImpositionHelper.CutMarginX = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + SettingsFileWriter.ColumnStartX(kolumna, Strona_p_n - 1) + PRZESUN_S
                        ImpositionHelper.CutMarginY = My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + SettingsFileWriter.RowStartY(wiersz, Strona_p_n - 1) + SettingsFileWriter.RowStepY(wiersz, Strona_p_n - 1) + PRZESUN_R

                        ImpositionHelper.CurrentPage.Elements.Add(New Line(ImpositionHelper.CutMarginX * 2.83464, ImpositionHelper.CutMarginY * 2.83464, (ImpositionHelper.CutMarginX + 2) * 2.83464, ImpositionHelper.CutMarginY * 2.83464, (My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value * 2), FrameColor))
                        ImpositionHelper.CurrentPage.Elements.Add(New Line(ImpositionHelper.CutMarginX * 2.83464, (ImpositionHelper.CutMarginY - 2) * 2.83464, ImpositionHelper.CutMarginX * 2.83464, ImpositionHelper.CutMarginY * 2.83464, (My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value * 2), FrameColor))

                        ImpositionHelper.CurrentPage.Elements.Add(New Line(ImpositionHelper.CutMarginX * 2.83464, ImpositionHelper.CutMarginY * 2.83464, (ImpositionHelper.CutMarginX + 2) * 2.83464, ImpositionHelper.CutMarginY * 2.83464, CSng(My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value), Cmyk_Brutto_Ramka))
                        ImpositionHelper.CurrentPage.Elements.Add(New Line(ImpositionHelper.CutMarginX * 2.83464, (ImpositionHelper.CutMarginY - 2) * 2.83464, ImpositionHelper.CutMarginX * 2.83464, ImpositionHelper.CutMarginY * 2.83464, CSng(My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value), Cmyk_Brutto_Ramka))

                        ' For the bottom-right corner both offsets are added, and both arms run
                        ' back from the corner by 2 mm, so the mark stays inside the cell.
                        ImpositionHelper.CutMarginX = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + SettingsFileWriter.ColumnStartX(kolumna, Strona_p_n - 1) + SettingsFileWriter.ColumnStepX(kolumna, Strona_p_n - 1) + PRZESUN_S
                        ImpositionHelper.CutMarginY = My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + SettingsFileWriter.RowStartY(wiersz, Strona_p_n - 1) + SettingsFileWriter.RowStepY(wiersz, Strona_p_n - 1) + PRZESUN_R

                        ImpositionHelper.CurrentPage.Elements.Add(New Line((ImpositionHelper.CutMarginX - 2) * 2.83464, ImpositionHelper.CutMarginY * 2.83464, ImpositionHelper.CutMarginX * 2.83464, ImpositionHelper.CutMarginY * 2.83464, (My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value * 2), FrameColor))
                        ImpositionHelper.CurrentPage.Elements.Add(New Line(ImpositionHelper.CutMarginX * 2.83464, (ImpositionHelper.CutMarginY - 2) * 2.83464, ImpositionHelper.CutMarginX * 2.83464, ImpositionHelper.CutMarginY * 2.83464, (My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value * 2), FrameColor))

                        ImpositionHelper.CurrentPage.Elements.Add(New Line((ImpositionHelper.CutMarginX - 2) * 2.83464, ImpositionHelper.CutMarginY * 2.83464, ImpositionHelper.CutMarginX * 2.83464, ImpositionHelper.CutMarginY * 2.83464, CSng(My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value), Cmyk_Brutto_Ramka))
                        ImpositionHelper.CurrentPage.Elements.Add(New Line(ImpositionHelper.CutMarginX * 2.83464, (ImpositionHelper.CutMarginY - 2) * 2.83464, ImpositionHelper.CutMarginX * 2.83464, ImpositionHelper.CutMarginY * 2.83464, CSng(My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value), Cmyk_Brutto_Ramka))
                    Next
                Next

            End If
        End If

    End Sub

End Class
End Namespace
