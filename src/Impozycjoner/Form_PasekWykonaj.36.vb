' Draws short edge ticks around every cell of the imposition grid on the shared current PDF page
' and, when enabled, small corner marks at each cell's four corners. Grid size, cell steps and
' offsets come from static ImpositionHelper members, which the method first fills from the layout
' values of the active open mode, so the page and those layout values must be ready before the
' call. A first loop walks the columns along X, a second walks the rows along Y, and a nested loop
' draws the corners. Column and row groups in the second half of the sheet can be pushed apart by
' configured gaps. All positions are worked out in millimetres and scaled to PDF points only when
' each line is created.
Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Strona_p_n is the row index read from DataGridView_Skladka_M when choosing the column gap
    ''' for signature size 12, and it has no other use. Nothing is returned: lines are appended to
    ''' ImpositionHelper.CurrentPage, and ScaleFactorA/B, SheetCountA/B and CutMarginX/Y stay
    ''' changed after the call.
    ''' </summary>
    Public Sub RysujZnacznikiBrutto_MultiKreator(ByVal Strona_p_n As Integer)
        ' In the mode matched by lookup key 104850, the step sizes and counts are copied straight
        ' from SpacingG/H and UsageRows/UsageColumns. SheetCountB then drives the X loop and
        ' SheetCountA the Y loop. If neither mode matches, whatever earlier code left in these
        ' shared fields is used.
        If SettingsExport.SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
            Imposition.ImpositionHelper.ScaleFactorA = Imposition.ImpositionHelper.SpacingG
            Imposition.ImpositionHelper.ScaleFactorB = Imposition.ImpositionHelper.SpacingH
            Imposition.ImpositionHelper.SheetCountB = Imposition.ImpositionHelper.UsageRows
            Imposition.ImpositionHelper.SheetCountA = Imposition.ImpositionHelper.UsageColumns
        End If
        ' In the mode matched by key 96570, the counts come from SheetLayout. Only the rotation of
        ' the first grid cell, AngleGrid(1,1), decides whether the two spacings are swapped.
        If SettingsExport.SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570) Then
            ' At 0 or 180 degrees the cell keeps its orientation. At 90 or 270 its width and
            ' height trade places, so SpacingH becomes the X step. Any other angle assigns neither
            ' factor and keeps the previous values.
            If PrintLayout.SheetLayout.AngleGrid(1, 1) = 0 Or PrintLayout.SheetLayout.AngleGrid(1, 1) = 180 Then
                Imposition.ImpositionHelper.ScaleFactorA = Imposition.ImpositionHelper.SpacingG
                Imposition.ImpositionHelper.ScaleFactorB = Imposition.ImpositionHelper.SpacingH
            ElseIf PrintLayout.SheetLayout.AngleGrid(1, 1) = 90 Or PrintLayout.SheetLayout.AngleGrid(1, 1) = 270 Then
                Imposition.ImpositionHelper.ScaleFactorA = Imposition.ImpositionHelper.SpacingH
                Imposition.ImpositionHelper.ScaleFactorB = Imposition.ImpositionHelper.SpacingG
            End If
            ' SheetCountB sets how many columns the X loop walks, and it takes RowCount here just
            ' as it takes UsageRows in the other mode.
            Imposition.ImpositionHelper.SheetCountB = PrintLayout.SheetLayout.RowCount
            Imposition.ImpositionHelper.SheetCountA = PrintLayout.SheetLayout.ColumnCount
        End If

        Dim Strona_rzecz_X As Single
        Dim Strona_rzecz_Y As Single

        ' Everything below runs only while this toggle is checked; otherwise the method ends after
        ' updating the shared scale and count fields.
        If Form_Glowna.ButtonX_ZnacznikiBrutto.Checked = True Then
            '########################################################################################################################################
            Dim litera As ceTe.DynamicPDF.Color = Nothing
            ' The colour percentages (0 to 100) are divided by 100 because DynamicPDF's CmykColor
            ' takes components from 0 to 1. For example, zbC 100 and zbK 40 become 1.0 and 0.4.
            If Znaczniki_Brutto.zbSpot = False Then litera = New ceTe.DynamicPDF.CmykColor(CType(Znaczniki_Brutto.zbC / 100, Single), CType(Znaczniki_Brutto.zbM / 100, Single), CType(Znaczniki_Brutto.zbY / 100, Single), CType(Znaczniki_Brutto.zbK / 100, Single))
            If Znaczniki_Brutto.zbSpot = True Then
                Dim CMYK As New ceTe.DynamicPDF.CmykColor(CType(Znaczniki_Brutto.zbC / 100, Single), CType(Znaczniki_Brutto.zbM / 100, Single), CType(Znaczniki_Brutto.zbY / 100, Single), CType(Znaczniki_Brutto.zbK / 100, Single))
                ' The spot colour is a named ink with a CMYK equivalent as its alternate.
                ' zbSpotTinta is likewise scaled from percent to 0..1.
                Dim CMYK_SPOT As New ceTe.DynamicPDF.SpotColorInk(Znaczniki_Brutto.zbSpotName, CMYK)
                litera = New ceTe.DynamicPDF.SpotColor(CType(Znaczniki_Brutto.zbSpotTinta / 100, Single), CMYK_SPOT)
                ' For the name "CutContourLine", the shared RegistrationSpotInk replaces the ink
                ' built just above, so the zb CMYK values do not define that ink here.
                If Znaczniki_Brutto.zbSpotName = "CutContourLine" Then litera = New ceTe.DynamicPDF.SpotColor(CType(Znaczniki_Brutto.zbSpotTinta / 100, Single), Imposition.ImpositionHelper.RegistrationSpotInk)
                If Znaczniki_Brutto.zbSpotName <> "CutContourLine" Then
                    ' Every other spot name is written to ResourceMap as "C,M,Y,K" text, e.g.
                    ' "0,100,0,0". Removing the name first lets each call replace the entry rather
                    ' than add a second one under the same key.
                    SettingsExport.SettingsFileWriter.ResourceMap.Remove(Znaczniki_Brutto.zbSpotName)
                    SettingsExport.SettingsFileWriter.ResourceMap.Add(Znaczniki_Brutto.zbSpotName, CStr(Znaczniki_Brutto.zbC) + "," + CStr(Znaczniki_Brutto.zbM) + "," + CStr(Znaczniki_Brutto.zbY) + "," + CStr(Znaczniki_Brutto.zbK))
                End If
            End If

            Dim j As Integer, i As Integer
            ' Dodaj is the extra X shift in millimetres for the current column. It is declared
            ' outside the loop, so when no branch below assigns it for a column, it keeps the
            ' value from the previous column.
            Dim Dodaj As Single = 0

            j = 0
            ' Column pass: for each column i, vertical ticks of length nud_ZnacznikiBruttoDlugosc
            ' are drawn at its left edge ((i-1) steps) and right edge (i steps). Each edge gets
            ' one tick at the top and one at the bottom of the grid.
            For i = 1 To Imposition.ImpositionHelper.SheetCountB
                'warunki
                If SettingsExport.SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570) Then
                    ' For signature size 12, the gap is NUD_Odstep12 from the options form. Where
                    ' the gap starts depends on the first layout code combined with the text in
                    ' grid row Strona_p_n.
                    If PrintLayout.SheetLayout.SignatureSize = 12 Then
                        ' With the layout code from key 110614, the cell texts for keys 15130 and
                        ' 117104 start the gap at column 3, and the text for key 15146 starts it
                        ' at column 2. For example, with NUD_Odstep12 at 4 and text 15130, columns
                        ' 1 and 2 get 0 and columns 3 onward shift 4 mm right.
                        If PrintLayout.SheetLayout.LayoutCodes(0) = Resources2.StringTable.LookupText(110614) Then
                            If CStr(Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(56664), Strona_p_n).Value) = Resources2.StringTable.LookupText(15130) Or CStr(Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(56664), Strona_p_n).Value) = Resources2.StringTable.LookupText(117104) Then
                                If i > 2 Then
                                    Dodaj = Form_Opcje.NUD_Odstep12.Value
                                End If
                                If i <= 2 Then
                                    Dodaj = 0
                                End If
                            End If
                            If CStr(Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(56664), Strona_p_n).Value) = Resources2.StringTable.LookupText(15146) Then
                                If i = 1 Then
                                    Dodaj = 0
                                End If
                                If i > 1 Then
                                    Dodaj = Form_Opcje.NUD_Odstep12.Value
                                End If
                            End If
                        End If
                        ' The layout code from key 110640 reverses the pairing: text 15146 starts
                        ' the gap at column 3, and texts 15130 or 117104 start it at column 2.
                        If PrintLayout.SheetLayout.LayoutCodes(0) = Resources2.StringTable.LookupText(110640) Then
                            If CStr(Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(56664), Strona_p_n).Value) = Resources2.StringTable.LookupText(15146) Then
                                If i > 2 Then
                                    Dodaj = Form_Opcje.NUD_Odstep12.Value
                                End If
                                If i <= 2 Then
                                    Dodaj = 0
                                End If
                            End If
                            If CStr(Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(56664), Strona_p_n).Value) = Resources2.StringTable.LookupText(15130) Or CStr(Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(56664), Strona_p_n).Value) = Resources2.StringTable.LookupText(117104) Then
                                If i = 1 Then
                                    Dodaj = 0
                                End If
                                If i > 1 Then
                                    Dodaj = Form_Opcje.NUD_Odstep12.Value
                                End If
                            End If
                        End If
                        ' Any other layout code gives no gap for these cell texts, whatever the
                        ' column.
                        If PrintLayout.SheetLayout.LayoutCodes(0) <> Resources2.StringTable.LookupText(110640) And PrintLayout.SheetLayout.LayoutCodes(0) <> Resources2.StringTable.LookupText(110614) Then
                            If CStr(Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(56664), Strona_p_n).Value) = Resources2.StringTable.LookupText(15146) Then
                                If i > 2 Then
                                    Dodaj = 0
                                End If
                                If i <= 2 Then
                                    Dodaj = 0
                                End If
                            End If
                            If CStr(Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(56664), Strona_p_n).Value) = Resources2.StringTable.LookupText(15130) Or CStr(Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(56664), Strona_p_n).Value) = Resources2.StringTable.LookupText(117104) Then
                                If i = 1 Then
                                    Dodaj = 0
                                End If
                                If i > 1 Then
                                    Dodaj = 0
                                End If
                            End If
                        End If
                        ' Any of these five menu options forces Dodaj to 0 for every column,
                        ' overriding the layout-code result above.
                        If Form_Glowna.ButtonItem_KartyPowielone.Checked Or Form_Glowna.ButtonItem_KartyPowieloneK.Checked Or Form_Glowna.ButtonItem_StronyPowielone.Checked Or Form_Glowna.ButtonItem_KlejonaANA.Checked Or Form_Glowna.ButtonItem_ZeszytowaANA.Checked Then
                            Dodaj = 0
                        End If
                    ElseIf SettingsExport.SettingsFileWriter.DieCutGapVertical > 0 Then
                        ' VB "/" does not truncate, so with 5 columns the half is 2.5 and the gap
                        ' starts at column 3. With SheetCountB 4 and DieCutGapVertical 5, columns 1 and 2
                        ' get 0 and columns 3 and 4 are shifted 5 mm.
                        If i <= Imposition.ImpositionHelper.SheetCountB / 2 Then
                            Dodaj = 0
                        End If
                        If i > Imposition.ImpositionHelper.SheetCountB / 2 Then
                            Dodaj = SettingsExport.SettingsFileWriter.DieCutGapVertical
                        End If
                    Else
                        ' A DieCutGapVertical of zero or less means no column split in this mode.
                        Dodaj = 0
                    End If
                End If
                ' The other open mode applies only the half-split DieCutGapVertical rule and does
                ' not consult the signature or menu conditions above.
                If SettingsExport.SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
                    If SettingsExport.SettingsFileWriter.DieCutGapVertical > 0 Then
                        If i <= Imposition.ImpositionHelper.SheetCountB / 2 Then
                            Dodaj = 0
                        End If
                        If i > Imposition.ImpositionHelper.SheetCountB / 2 Then
                            Dodaj = SettingsExport.SettingsFileWriter.DieCutGapVertical
                        End If
                    Else
                        Dodaj = 0
                    End If
                End If
                ' The conditions here and below are complementary, so each column is handled by
                ' exactly one branch. The i = 1 guard ensures a lone column is still drawn: with
                ' SheetCountB 1, 1/2 = 0.5, and without the guard column 1 would match neither
                ' branch. Both branches compute the same positions, so any shift of the second
                ' half comes only from Dodaj.
                If i <= Imposition.ImpositionHelper.SheetCountB / 2 Or i = 1 Then
                    ' Left-edge X is the left page margin plus GripOffsetA plus (i-1) steps plus
                    ' the gap. Take margin 10, GripOffsetA 5, step 50, four columns and gap 5: the
                    ' edges fall at 15/65, 65/115, 120/170 and 170/220. Neighbouring columns share
                    ' an edge, except across the gap, where two ticks 5 mm apart mark both sides.
                    j = j + 1 : Strona_rzecz_X = My.Settings.MarginesLewy + Imposition.ImpositionHelper.GripOffsetA + (i - 1) * Imposition.ImpositionHelper.ScaleFactorA + Dodaj
                    ' The top tick starts MarginRightA below the top page margin and runs downward
                    ' by the mark length.
                    Strona_rzecz_Y = My.Settings.MarginesGorny + Imposition.ImpositionHelper.MarginRightA
                    ' Coordinates are multiplied by 2.83464 (72 / 25.4) to turn millimetres into
                    ' PDF points. The thickness from nud_ZnacznikiBruttoGrubosc is passed
                    ' unscaled, so it is taken in points.
                    Imposition.ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(Strona_rzecz_X * 2.83464, Strona_rzecz_Y * 2.83464, Strona_rzecz_X * 2.83464, (Strona_rzecz_Y + CType(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value, Single)) * 2.83464, CType(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Single), litera))
                    ' The bottom tick must end at MarginBottomA - MarginRightB below the top
                    ' margin, so its start is moved up by the mark length. For example,
                    ' MarginBottomA 300, MarginRightB 10 and length 5 give a tick from 285 to 290
                    ' past the margin.
                    Strona_rzecz_Y = My.Settings.MarginesGorny + Imposition.ImpositionHelper.MarginBottomA - Imposition.ImpositionHelper.MarginRightB - CType(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value, Single)
                    Imposition.ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(Strona_rzecz_X * 2.83464, Strona_rzecz_Y * 2.83464, Strona_rzecz_X * 2.83464, (Strona_rzecz_Y + CType(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value, Single)) * 2.83464, CType(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Single), litera))
                    ' The right edge of the same column uses i steps instead of i-1 and the same
                    ' gap, so both edges of a column move together.
                    j = j + 1 : Strona_rzecz_X = My.Settings.MarginesLewy + Imposition.ImpositionHelper.GripOffsetA + i * Imposition.ImpositionHelper.ScaleFactorA + Dodaj
                    Strona_rzecz_Y = My.Settings.MarginesGorny + Imposition.ImpositionHelper.MarginRightA
                    Imposition.ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(Strona_rzecz_X * 2.83464, Strona_rzecz_Y * 2.83464, Strona_rzecz_X * 2.83464, (Strona_rzecz_Y + CType(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value, Single)) * 2.83464, CType(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Single), litera))
                    Strona_rzecz_Y = My.Settings.MarginesGorny + Imposition.ImpositionHelper.MarginBottomA - Imposition.ImpositionHelper.MarginRightB - CType(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value, Single)
                    Imposition.ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(Strona_rzecz_X * 2.83464, Strona_rzecz_Y * 2.83464, Strona_rzecz_X * 2.83464, (Strona_rzecz_Y + CType(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value, Single)) * 2.83464, CType(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Single), litera))
                End If
                If i > (Imposition.ImpositionHelper.SheetCountB / 2) And i > 1 Then
                    j = j + 1 : Strona_rzecz_X = My.Settings.MarginesLewy + Imposition.ImpositionHelper.GripOffsetA + (i - 1) * Imposition.ImpositionHelper.ScaleFactorA + Dodaj
                    Strona_rzecz_Y = My.Settings.MarginesGorny + Imposition.ImpositionHelper.MarginRightA
                    Imposition.ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(Strona_rzecz_X * 2.83464, Strona_rzecz_Y * 2.83464, Strona_rzecz_X * 2.83464, (Strona_rzecz_Y + CType(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value, Single)) * 2.83464, CType(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Single), litera))
                    Strona_rzecz_Y = My.Settings.MarginesGorny + Imposition.ImpositionHelper.MarginBottomA - Imposition.ImpositionHelper.MarginRightB - CType(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value, Single)
                    Imposition.ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(Strona_rzecz_X * 2.83464, Strona_rzecz_Y * 2.83464, Strona_rzecz_X * 2.83464, (Strona_rzecz_Y + CType(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value, Single)) * 2.83464, CType(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Single), litera))

                    j = j + 1 : Strona_rzecz_X = My.Settings.MarginesLewy + Imposition.ImpositionHelper.GripOffsetA + i * Imposition.ImpositionHelper.ScaleFactorA + Dodaj
                    Strona_rzecz_Y = My.Settings.MarginesGorny + Imposition.ImpositionHelper.MarginRightA
                    Imposition.ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(Strona_rzecz_X * 2.83464, Strona_rzecz_Y * 2.83464, Strona_rzecz_X * 2.83464, (Strona_rzecz_Y + CType(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value, Single)) * 2.83464, CType(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Single), litera))
                    Strona_rzecz_Y = My.Settings.MarginesGorny + Imposition.ImpositionHelper.MarginBottomA - Imposition.ImpositionHelper.MarginRightB - CType(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value, Single)
                    Imposition.ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(Strona_rzecz_X * 2.83464, Strona_rzecz_Y * 2.83464, Strona_rzecz_X * 2.83464, (Strona_rzecz_Y + CType(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value, Single)) * 2.83464, CType(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Single), litera))
                End If
            Next i
            j = 0
            ' Row pass: the same pattern turned 90 degrees. It steps down by ScaleFactorB over
            ' SheetCountA rows and draws horizontal ticks at the left and right sides of the grid.
            For i = 1 To Imposition.ImpositionHelper.SheetCountA
                ' As in the column pass, the i = 1 guard keeps a lone row drawn. With SheetCountA
                ' 1, row 1 would otherwise fail both this test and the i > 1 test below and get no
                ' ticks.
                If i <= Imposition.ImpositionHelper.SheetCountA / 2 Or i = 1 Then
                    ' The top Y of row i is the top page margin plus MarginTopA plus (i-1) row
                    ' steps. The left tick starts FoldTolerance in from the left margin and runs
                    ' right by the mark length.
                    j = j + 1 : Strona_rzecz_Y = My.Settings.MarginesGorny + Imposition.ImpositionHelper.MarginTopA + (i - 1) * Imposition.ImpositionHelper.ScaleFactorB : Strona_rzecz_X = My.Settings.MarginesLewy + Imposition.ImpositionHelper.FoldTolerance
                    Imposition.ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(Strona_rzecz_X * 2.83464, Strona_rzecz_Y * 2.83464, (Strona_rzecz_X + CType(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value, Single)) * 2.83464, Strona_rzecz_Y * 2.83464, CType(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Single), litera))
                    ' The right tick must end FoldTolerance short of MarginTopB, so it starts one
                    ' mark length further left.
                    Strona_rzecz_X = My.Settings.MarginesLewy + Imposition.ImpositionHelper.MarginTopB - Imposition.ImpositionHelper.FoldTolerance - CType(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value, Single)
                    Imposition.ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(Strona_rzecz_X * 2.83464, Strona_rzecz_Y * 2.83464, (Strona_rzecz_X + CType(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value, Single)) * 2.83464, Strona_rzecz_Y * 2.83464, CType(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Single), litera))
                    j = j + 1 : Strona_rzecz_Y = My.Settings.MarginesGorny + Imposition.ImpositionHelper.MarginTopA + i * Imposition.ImpositionHelper.ScaleFactorB : Strona_rzecz_X = My.Settings.MarginesLewy + Imposition.ImpositionHelper.FoldTolerance
                    Imposition.ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(Strona_rzecz_X * 2.83464, Strona_rzecz_Y * 2.83464, (Strona_rzecz_X + CType(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value, Single)) * 2.83464, Strona_rzecz_Y * 2.83464, CType(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Single), litera))
                    Strona_rzecz_X = My.Settings.MarginesLewy + Imposition.ImpositionHelper.MarginTopB - Imposition.ImpositionHelper.FoldTolerance - CType(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value, Single)
                    Imposition.ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(Strona_rzecz_X * 2.83464, Strona_rzecz_Y * 2.83464, (Strona_rzecz_X + CType(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value, Single)) * 2.83464, Strona_rzecz_Y * 2.83464, CType(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Single), litera))
                End If
                ' Example with three rows: 3/2 = 1.5, so rows 2 and 3 are drawn
                ' DieCutGapHorizontal lower while row 1 stays put. Row 1's bottom tick and row 2's
                ' top tick then stand apart by that gap.
                If i > (Imposition.ImpositionHelper.SheetCountA / 2) And i > 1 Then
                    ' Rows in the second half are shifted by DieCutGapHorizontal, the row counterpart of
                    ' Dodaj. This shift applies in both open modes and no option turns it off.
                    j = j + 1 : Strona_rzecz_Y = My.Settings.MarginesGorny + Imposition.ImpositionHelper.MarginTopA + (i - 1) * Imposition.ImpositionHelper.ScaleFactorB + SettingsExport.SettingsFileWriter.DieCutGapHorizontal
                    Strona_rzecz_X = My.Settings.MarginesLewy + Imposition.ImpositionHelper.FoldTolerance
                    Imposition.ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(Strona_rzecz_X * 2.83464, Strona_rzecz_Y * 2.83464, (Strona_rzecz_X + CType(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value, Single)) * 2.83464, Strona_rzecz_Y * 2.83464, CType(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Single), litera))
                    Strona_rzecz_X = My.Settings.MarginesLewy + Imposition.ImpositionHelper.MarginTopB - Imposition.ImpositionHelper.FoldTolerance - CType(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value, Single)
                    Imposition.ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(Strona_rzecz_X * 2.83464, Strona_rzecz_Y * 2.83464, (Strona_rzecz_X + CType(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value, Single)) * 2.83464, Strona_rzecz_Y * 2.83464, CType(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Single), litera))

                    j = j + 1 : Strona_rzecz_Y = My.Settings.MarginesGorny + Imposition.ImpositionHelper.MarginTopA + i * Imposition.ImpositionHelper.ScaleFactorB + SettingsExport.SettingsFileWriter.DieCutGapHorizontal
                    Strona_rzecz_X = My.Settings.MarginesLewy + Imposition.ImpositionHelper.FoldTolerance
                    Imposition.ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(Strona_rzecz_X * 2.83464, Strona_rzecz_Y * 2.83464, (Strona_rzecz_X + CType(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value, Single)) * 2.83464, Strona_rzecz_Y * 2.83464, CType(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Single), litera))
                    Strona_rzecz_X = My.Settings.MarginesLewy + Imposition.ImpositionHelper.MarginTopB - Imposition.ImpositionHelper.FoldTolerance - CType(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value, Single)
                    Imposition.ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(Strona_rzecz_X * 2.83464, Strona_rzecz_Y * 2.83464, (Strona_rzecz_X + CType(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value, Single)) * 2.83464, Strona_rzecz_Y * 2.83464, CType(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Single), litera))
                End If
            Next i
            ' Dodaj is cleared so the corner pass does not start with the shift left over from the
            ' last column.
            Dodaj = 0
            'warunki
            If Znaczniki_Brutto.sb_ZaznaczNaroznikiB.Value = True And SettingsExport.SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
                ' Every cell (column i, row j) gets four corner marks, each made of two 2 mm arms
                ' pointing into the cell. j is reused here as the row index.
                For i = 1 To Imposition.ImpositionHelper.SheetCountB
                    For j = 1 To Imposition.ImpositionHelper.SheetCountA
                        'warunki
                        If SettingsExport.SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
                            If SettingsExport.SettingsFileWriter.DieCutGapVertical > 0 Then
                                If i <= Imposition.ImpositionHelper.SheetCountB / 2 Then
                                    Dodaj = 0
                                End If
                                If i > Imposition.ImpositionHelper.SheetCountB / 2 Then
                                    Dodaj = SettingsExport.SettingsFileWriter.DieCutGapVertical
                                End If
                            Else
                                Dodaj = 0
                            End If
                        End If
                        ' Corners use the same positions as the edge ticks: X from the column step
                        ' plus the half-split gap, and Y from the row step plus
                        ' DieCutGapHorizontal for rows past half. CutMarginX/Y are shared fields
                        ' overwritten for each corner, so after the loop they hold the
                        ' bottom-right corner of the last cell.
                        Imposition.ImpositionHelper.CutMarginX = My.Settings.MarginesLewy + Imposition.ImpositionHelper.GripOffsetA + (i - 1) * Imposition.ImpositionHelper.ScaleFactorA + Dodaj
                        ' The inline If repeats the row rule of the row pass. With four rows, 4/2
                        ' = 2, so rows 3 and 4 are lowered by DieCutGapHorizontal.
                        Imposition.ImpositionHelper.CutMarginY = My.Settings.MarginesGorny + Imposition.ImpositionHelper.MarginTopA + (j - 1) * Imposition.ImpositionHelper.ScaleFactorB + If(j > Imposition.ImpositionHelper.SheetCountA / 2 And j > 1, SettingsExport.SettingsFileWriter.DieCutGapHorizontal, 0)
                        ' Each arm is drawn twice: first in FrameColor at double thickness, then
                        ' in the mark colour at normal thickness on top. The wider line shows as
                        ' an outline on both sides. Keep this order, because later page elements
                        ' are painted over earlier ones.
                        Imposition.ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(Imposition.ImpositionHelper.CutMarginX * 2.83464, Imposition.ImpositionHelper.CutMarginY * 2.83464, (Imposition.ImpositionHelper.CutMarginX + 2) * 2.83464, Imposition.ImpositionHelper.CutMarginY * 2.83464, CType(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value * 2, Single), FrameColor))
                        Imposition.ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(Imposition.ImpositionHelper.CutMarginX * 2.83464, Imposition.ImpositionHelper.CutMarginY * 2.83464, Imposition.ImpositionHelper.CutMarginX * 2.83464, (Imposition.ImpositionHelper.CutMarginY + 2) * 2.83464, CType(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value * 2, Single), FrameColor))
                        Imposition.ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(Imposition.ImpositionHelper.CutMarginX * 2.83464, Imposition.ImpositionHelper.CutMarginY * 2.83464, (Imposition.ImpositionHelper.CutMarginX + 2) * 2.83464, Imposition.ImpositionHelper.CutMarginY * 2.83464, CType(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Single), litera))
                        Imposition.ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(Imposition.ImpositionHelper.CutMarginX * 2.83464, Imposition.ImpositionHelper.CutMarginY * 2.83464, Imposition.ImpositionHelper.CutMarginX * 2.83464, (Imposition.ImpositionHelper.CutMarginY + 2) * 2.83464, CType(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Single), litera))

                        ' Top-right corner: X moves to the column's right edge (i steps), and the
                        ' horizontal arm runs 2 mm back to the left.
                        Imposition.ImpositionHelper.CutMarginX = My.Settings.MarginesLewy + Imposition.ImpositionHelper.GripOffsetA + i * Imposition.ImpositionHelper.ScaleFactorA + Dodaj
                        Imposition.ImpositionHelper.CutMarginY = My.Settings.MarginesGorny + Imposition.ImpositionHelper.MarginTopA + (j - 1) * Imposition.ImpositionHelper.ScaleFactorB + If(j > Imposition.ImpositionHelper.SheetCountA / 2 And j > 1, SettingsExport.SettingsFileWriter.DieCutGapHorizontal, 0)
                        Imposition.ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((Imposition.ImpositionHelper.CutMarginX - 2) * 2.83464, Imposition.ImpositionHelper.CutMarginY * 2.83464, Imposition.ImpositionHelper.CutMarginX * 2.83464, Imposition.ImpositionHelper.CutMarginY * 2.83464, CType(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value * 2, Single), FrameColor))
                        Imposition.ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(Imposition.ImpositionHelper.CutMarginX * 2.83464, Imposition.ImpositionHelper.CutMarginY * 2.83464, Imposition.ImpositionHelper.CutMarginX * 2.83464, (Imposition.ImpositionHelper.CutMarginY + 2) * 2.83464, CType(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value * 2, Single), FrameColor))
                        Imposition.ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((Imposition.ImpositionHelper.CutMarginX - 2) * 2.83464, Imposition.ImpositionHelper.CutMarginY * 2.83464, Imposition.ImpositionHelper.CutMarginX * 2.83464, Imposition.ImpositionHelper.CutMarginY * 2.83464, CType(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Single), litera))
                        Imposition.ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(Imposition.ImpositionHelper.CutMarginX * 2.83464, Imposition.ImpositionHelper.CutMarginY * 2.83464, Imposition.ImpositionHelper.CutMarginX * 2.83464, (Imposition.ImpositionHelper.CutMarginY + 2) * 2.83464, CType(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Single), litera))

                        ' Bottom-left corner: Y moves to the row's bottom edge (j steps), and the
                        ' vertical arm runs 2 mm upward.
                        Imposition.ImpositionHelper.CutMarginX = My.Settings.MarginesLewy + Imposition.ImpositionHelper.GripOffsetA + (i - 1) * Imposition.ImpositionHelper.ScaleFactorA + Dodaj
                        Imposition.ImpositionHelper.CutMarginY = My.Settings.MarginesGorny + Imposition.ImpositionHelper.MarginTopA + j * Imposition.ImpositionHelper.ScaleFactorB + If(j > Imposition.ImpositionHelper.SheetCountA / 2 And j > 1, SettingsExport.SettingsFileWriter.DieCutGapHorizontal, 0)
                        Imposition.ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(Imposition.ImpositionHelper.CutMarginX * 2.83464, Imposition.ImpositionHelper.CutMarginY * 2.83464, (Imposition.ImpositionHelper.CutMarginX + 2) * 2.83464, Imposition.ImpositionHelper.CutMarginY * 2.83464, CType(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value * 2, Single), FrameColor))
                        Imposition.ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(Imposition.ImpositionHelper.CutMarginX * 2.83464, (Imposition.ImpositionHelper.CutMarginY - 2) * 2.83464, Imposition.ImpositionHelper.CutMarginX * 2.83464, Imposition.ImpositionHelper.CutMarginY * 2.83464, CType(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value * 2, Single), FrameColor))
                        Imposition.ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(Imposition.ImpositionHelper.CutMarginX * 2.83464, Imposition.ImpositionHelper.CutMarginY * 2.83464, (Imposition.ImpositionHelper.CutMarginX + 2) * 2.83464, Imposition.ImpositionHelper.CutMarginY * 2.83464, CType(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Single), litera))
                        Imposition.ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(Imposition.ImpositionHelper.CutMarginX * 2.83464, (Imposition.ImpositionHelper.CutMarginY - 2) * 2.83464, Imposition.ImpositionHelper.CutMarginX * 2.83464, Imposition.ImpositionHelper.CutMarginY * 2.83464, CType(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Single), litera))

                        ' Bottom-right corner: both arms point back into the cell, one left and
                        ' one up.
                        Imposition.ImpositionHelper.CutMarginX = My.Settings.MarginesLewy + Imposition.ImpositionHelper.GripOffsetA + i * Imposition.ImpositionHelper.ScaleFactorA + Dodaj
                        Imposition.ImpositionHelper.CutMarginY = My.Settings.MarginesGorny + Imposition.ImpositionHelper.MarginTopA + j * Imposition.ImpositionHelper.ScaleFactorB + If(j > Imposition.ImpositionHelper.SheetCountA / 2 And j > 1, SettingsExport.SettingsFileWriter.DieCutGapHorizontal, 0)
                        Imposition.ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((Imposition.ImpositionHelper.CutMarginX - 2) * 2.83464, Imposition.ImpositionHelper.CutMarginY * 2.83464, Imposition.ImpositionHelper.CutMarginX * 2.83464, Imposition.ImpositionHelper.CutMarginY * 2.83464, CType(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value * 2, Single), FrameColor))
                        Imposition.ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(Imposition.ImpositionHelper.CutMarginX * 2.83464, (Imposition.ImpositionHelper.CutMarginY - 2) * 2.83464, Imposition.ImpositionHelper.CutMarginX * 2.83464, Imposition.ImpositionHelper.CutMarginY * 2.83464, CType(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value * 2, Single), FrameColor))
                        Imposition.ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((Imposition.ImpositionHelper.CutMarginX - 2) * 2.83464, Imposition.ImpositionHelper.CutMarginY * 2.83464, Imposition.ImpositionHelper.CutMarginX * 2.83464, Imposition.ImpositionHelper.CutMarginY * 2.83464, CType(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Single), litera))
                        Imposition.ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(Imposition.ImpositionHelper.CutMarginX * 2.83464, (Imposition.ImpositionHelper.CutMarginY - 2) * 2.83464, Imposition.ImpositionHelper.CutMarginX * 2.83464, Imposition.ImpositionHelper.CutMarginY * 2.83464, CType(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, Single), litera))
                    Next j
                Next i
            End If
            '########################################################################################################################################
            '########################################################################################################################################
        End If
    End Sub

End Class
End Namespace
