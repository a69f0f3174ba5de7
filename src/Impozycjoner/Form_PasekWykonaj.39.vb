' Draws the net (trim) marks for one multi-up layout onto ImpositionHelper.CurrentPage, so that
' page must exist before the call. First, one of two open modes sets the step sizes, net sizes and
' pass counts, and writes them into shared ImpositionHelper fields. Then, only when the net-marks
' toggle is on, it builds one mark colour. Two loops then add DynamicPDF lines: short vertical
' marks along the top and bottom edges at each item's two sides, and short horizontal marks along
' the left and right edges at each item's top and bottom. Gap settings shift the passes past the
' half. All positions are computed in millimetres and converted to points only at each Line call.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports Imposition
Imports PrintLayout
Imports Resources2
Imports SettingsExport

Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits Form

    ''' <summary>
    ''' Strona_p_n is used only as a row index into DataGridView_Skladka_M. It is read only in mode
    ''' 96570 with signature size 12, to choose the column offset. Marks are appended to the page
    ''' and never removed, so a second call on the same page draws them again.
    ''' </summary>
    Public Sub RysujZnacznikiNetto_Multi(ByVal Strona_p_n As Int32)

        '======================================================================================================================
        'funkcja rysująca znaczniki netto
        '======================================================================================================================
        Dim l, t, szerNetto, wysNetto, horizoffsetnetto As Single
        ' kontrolaN and kontrolaP are 1-based indexes into the step arrays. Each advances by two
        ' per loop pass, one for each side of an item. StepsB and StepsC therefore need entries 1
        ' to 2*SheetCountB, and StepsA and StepsD need entries 1 to 2*SheetCountA.
        Dim i, j, kontrolaN, kontrolaP As Int32

        ' szerNetto and wysNetto stay 0 when no mode or angle branch below matches. The centre marks then
        ' land on top of the edge marks.
        szerNetto = 0
        wysNetto = 0
        ' In mode 104850 the step sizes copy SpacingG and SpacingH, and the net size comes
        ' straight from the form's numeric inputs.
        If SettingsFileWriter.CurrentOpenMode = StringTable.LookupText(104850) Then
            ImpositionHelper.ScaleFactorA = ImpositionHelper.SpacingG
            ImpositionHelper.ScaleFactorB = ImpositionHelper.SpacingH
            szerNetto = Form_Glowna.NUD_HNetto_i.Value
            wysNetto = Form_Glowna.NUD_VNetto_i.Value

            ' The 90-degree toggle swaps width and height. With HNetto 210 and VNetto 297, a
            ' rotated layout gives szerNetto = 297 and wysNetto = 210.
            If Form_Glowna.ButtonX_Obrot_90.Checked = True Then
                szerNetto = Form_Glowna.NUD_VNetto_i.Value
                wysNetto = Form_Glowna.NUD_HNetto_i.Value
            End If
            ' These are writes to ImpositionHelper fields, not locals, so they stay set after the
            ' method returns. The i loop runs SheetCountB times and the j loop SheetCountA times.
            ' If neither mode matches, both counts keep earlier values.
            ImpositionHelper.SheetCountB = ImpositionHelper.UsageRows
            ImpositionHelper.SheetCountA = ImpositionHelper.UsageColumns
        End If

        ' Only the angle of grid cell (1,1) picks the orientation here, so every item is treated
        ' as sharing the first item's rotation.
        If SettingsFileWriter.CurrentOpenMode = StringTable.LookupText(96570) Then
            ' Only angles 0, 90, 180 and 270 are handled. For any other value, ScaleFactorA and
            ' ScaleFactorB keep whatever they held before, and szerNetto and wysNetto stay 0.
            If SheetLayout.AngleGrid(1, 1) = 0 Or SheetLayout.AngleGrid(1, 1) = 180 Then
                ImpositionHelper.ScaleFactorA = ImpositionHelper.SpacingG
                ImpositionHelper.ScaleFactorB = ImpositionHelper.SpacingH
                szerNetto = ImpositionHelper.SpacingE
                wysNetto = ImpositionHelper.SpacingF
            End If
            ' A quarter turn swaps both the step pair and the net pair. With SpacingG = 100 and
            ' SpacingH = 150 at 90 degrees, ScaleFactorA becomes 150 and the i loop steps 150 mm
            ' per pass.
            If SheetLayout.AngleGrid(1, 1) = 90 Or SheetLayout.AngleGrid(1, 1) = 270 Then
                ImpositionHelper.ScaleFactorA = ImpositionHelper.SpacingH
                ImpositionHelper.ScaleFactorB = ImpositionHelper.SpacingG
                szerNetto = ImpositionHelper.SpacingF
                wysNetto = ImpositionHelper.SpacingE
            End If
            ImpositionHelper.SheetCountB = SheetLayout.RowCount
            ImpositionHelper.SheetCountA = SheetLayout.ColumnCount
        End If

        ' Reset once before the loop, not on each pass. A pass where no branch below assigns it
        ' keeps the offset from the previous pass.
        horizoffsetnetto = 0
        'bez cięcia wzdłużnego
        If Form_Glowna.ButtonX_ZnacznikiNetto.Checked = True Then
            Dim NetKolor As ceTe.DynamicPDF.Color = Nothing

            ' The colour components are kept as percentages. Dividing by 100 maps them to the 0 to
            ' 1 range that CmykColor takes, so znK = 100 becomes 1.0.
            If Znaczniki_Netto.znSpot = False Then
                NetKolor = New CmykColor(Znaczniki_Netto.znC / 100, Znaczniki_Netto.znM / 100, Znaczniki_Netto.znY / 100, Znaczniki_Netto.znK / 100)
            End If
            If Znaczniki_Netto.znSpot = True Then
                ' For a spot colour, this CMYK becomes the alternate colour of the named ink, and
                ' the tint divided by 100 sets its density. A tint of 50 gives 0.5.
                Dim NetKolor_tmp As CmykColor = New CmykColor(Znaczniki_Netto.znC / 100, Znaczniki_Netto.znM / 100, Znaczniki_Netto.znY / 100, Znaczniki_Netto.znK / 100)
                Dim NetSpotColor As SpotColorInk = New SpotColorInk(Znaczniki_Netto.znSpotName, NetKolor_tmp)
                NetKolor = New SpotColor(Znaczniki_Netto.znSpotTinta / 100, NetSpotColor)
                ' A spot name equal to entry 16958 replaces the ink just built with the shared
                ' RegistrationSpotInk. That name is also left out of ResourceMap.
                If Znaczniki_Netto.znSpotName = StringTable.LookupText(16958) Then
                    NetKolor = New SpotColor(Znaczniki_Netto.znSpotTinta / 100, ImpositionHelper.RegistrationSpotInk)
                End If
                If Znaczniki_Netto.znSpotName <> StringTable.LookupText(16958) Then
                    ' Removing before adding leaves one entry per spot name, so a later call with
                    ' the same name replaces the stored value instead of adding a second key. The
                    ' stored value is the four percentages joined by the separator from entry
                    ' 16998.
                    SettingsFileWriter.ResourceMap.Remove(Znaczniki_Netto.znSpotName)
                    SettingsFileWriter.ResourceMap.Add(Znaczniki_Netto.znSpotName, CStr(Znaczniki_Netto.znC) & StringTable.LookupText(16998) & CStr(Znaczniki_Netto.znM) & StringTable.LookupText(16998) & CStr(Znaczniki_Netto.znY) & StringTable.LookupText(16998) & CStr(Znaczniki_Netto.znK))
                End If

            End If

            kontrolaN = 0
            ' Each pass handles one step of l. Its marks sit near (i-1)*ScaleFactorA and
            ' i*ScaleFactorA from the left start, each moved inward by a step-array value.
            For i = 1 To ImpositionHelper.SheetCountB
                If SettingsFileWriter.CurrentOpenMode = StringTable.LookupText(96570) Then
                    ' With signature size 12, the offset depends on the sheet type, the page's
                    ' grid value and i. On sheet 110614, values 15130 or 117104 shift passes 3
                    ' onward by NUD_Odstep12, and value 15146 shifts passes 2 onward. Sheet 110640
                    ' swaps those two thresholds.
                    If SheetLayout.SignatureSize = 12 Then
                        If SheetLayout.Domyslny_Arkusz(0) = StringTable.LookupText(110614) Then
                            If CStr(Form_Glowna.DataGridView_Skladka_M.Item(StringTable.LookupText(56664), Strona_p_n).Value) = StringTable.LookupText(15130) Or CStr(Form_Glowna.DataGridView_Skladka_M.Item(StringTable.LookupText(56664), Strona_p_n).Value) = StringTable.LookupText(117104) Then
                                If i > 2 Then
                                    horizoffsetnetto = Form_Opcje.NUD_Odstep12.Value
                                End If
                                If i <= 2 Then
                                    horizoffsetnetto = 0
                                End If
                            End If
                            If CStr(Form_Glowna.DataGridView_Skladka_M.Item(StringTable.LookupText(56664), Strona_p_n).Value) = StringTable.LookupText(15146) Then
                                If i = 1 Then
                                    horizoffsetnetto = 0
                                End If
                                If i > 1 Then
                                    horizoffsetnetto = Form_Opcje.NUD_Odstep12.Value
                                End If
                            End If
                        End If
                        If SheetLayout.Domyslny_Arkusz(0) = StringTable.LookupText(110640) Then
                            If CStr(Form_Glowna.DataGridView_Skladka_M.Item(StringTable.LookupText(56664), Strona_p_n).Value) = StringTable.LookupText(15146) Then
                                If i > 2 Then
                                    horizoffsetnetto = Form_Opcje.NUD_Odstep12.Value
                                End If
                                If i <= 2 Then
                                    horizoffsetnetto = 0
                                End If
                            End If
                            If CStr(Form_Glowna.DataGridView_Skladka_M.Item(StringTable.LookupText(56664), Strona_p_n).Value) = StringTable.LookupText(15130) Or CStr(Form_Glowna.DataGridView_Skladka_M.Item(StringTable.LookupText(56664), Strona_p_n).Value) = StringTable.LookupText(117104) Then
                                If i = 1 Then
                                    horizoffsetnetto = 0
                                End If
                                If i > 1 Then
                                    horizoffsetnetto = Form_Opcje.NUD_Odstep12.Value
                                End If
                            End If
                        End If

                        ' On any other sheet type, every branch here sets the offset to 0,
                        ' whatever the grid value and pass.
                        If SheetLayout.Domyslny_Arkusz(0) <> StringTable.LookupText(110640) And SheetLayout.Domyslny_Arkusz(0) <> StringTable.LookupText(110614) Then
                            If CStr(Form_Glowna.DataGridView_Skladka_M.Item(StringTable.LookupText(56664), Strona_p_n).Value) = StringTable.LookupText(15146) Then
                                If i > 2 Then
                                    horizoffsetnetto = 0
                                End If
                                If i <= 2 Then
                                    horizoffsetnetto = 0
                                End If
                            End If
                            If CStr(Form_Glowna.DataGridView_Skladka_M.Item(StringTable.LookupText(56664), Strona_p_n).Value) = StringTable.LookupText(15130) Or CStr(Form_Glowna.DataGridView_Skladka_M.Item(StringTable.LookupText(56664), Strona_p_n).Value) = StringTable.LookupText(117104) Then
                                If i = 1 Then
                                    horizoffsetnetto = 0
                                End If
                                If i > 1 Then
                                    horizoffsetnetto = 0
                                End If
                            End If
                        End If

                        ' This check comes after the sheet-type rules, so any one of these five
                        ' toggles overrides the offset chosen above with 0.
                        If Form_Glowna.ButtonItem_KartyPowielone.Checked = True Or Form_Glowna.ButtonItem_KartyPowieloneK.Checked = True Or Form_Glowna.ButtonItem_StronyPowielone.Checked = True Or Form_Glowna.ButtonItem_KlejonaANA.Checked = True Or Form_Glowna.ButtonItem_ZeszytowaANA.Checked = True Then
                            horizoffsetnetto = 0
                        End If
                    Else
                        ' Outside signature size 12, columns past the half move right by
                        ' DieCutGapVertical. With SheetCountB = 4 and DieCutGapVertical = 6, columns 3 and 4 move
                        ' 6 mm. With 5 columns, half is 2.5, so columns 3 to 5 move.
                        If SettingsFileWriter.DieCutGapVertical > 0 Then
                            ' SheetCountB / 2 is a real division, so an odd count splits unevenly,
                            ' for example 1.5 for three passes.
                            If i <= ImpositionHelper.SheetCountB / 2 Then
                                horizoffsetnetto = 0
                            End If
                            If i > ImpositionHelper.SheetCountB / 2 Then
                                horizoffsetnetto = SettingsFileWriter.DieCutGapVertical
                            End If
                        Else
                            horizoffsetnetto = 0
                        End If
                    End If
                End If
                ' Mode 104850 has no signature-size rule and uses only the die-cut gap split, the
                ' same as mode 96570 outside size 12.
                If SettingsFileWriter.CurrentOpenMode = StringTable.LookupText(104850) Then
                    If SettingsFileWriter.DieCutGapVertical > 0 Then
                        If i <= ImpositionHelper.SheetCountB / 2 Then
                            horizoffsetnetto = 0
                        End If
                        If i > ImpositionHelper.SheetCountB / 2 Then
                            horizoffsetnetto = SettingsFileWriter.DieCutGapVertical
                        End If
                    Else
                        horizoffsetnetto = 0
                    End If
                End If
                ' The two blocks are mutually exclusive and cover every pass. Both add
                ' horizoffsetnetto, so the horizontal shift for passes past the half comes from
                ' that variable, not from which block runs.
                If i <= ImpositionHelper.SheetCountB / 2 Or i = 1 Then
                    kontrolaN = kontrolaN + 1
                    ' Worked example: MarginesLewy 10, GripOffsetA 5, ScaleFactorA 100, i = 2,
                    ' StepsB(3) = 3 and no offset give l = 118 mm. Multiplying by 2.83464 (72
                    ' points per 25.4 mm) gives about 334.49 points.
                    l = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + (i - 1) * ImpositionHelper.ScaleFactorA + ImpositionHelper.StepsB(kontrolaN) + horizoffsetnetto
                    ' The top-edge t is the same for every pass. Each vertical mark hangs down
                    ' from t by the mark length.
                    t = My.Settings.MarginesGorny + ImpositionHelper.MarginRightA
                    'Rysowanie linii- pomiar netto górny- lewy
                    ImpositionHelper.CurrentPage.Elements.Add(New Line(l * 2.83464, t * 2.83464, l * 2.83464, (t + CSng(Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value)) * 2.83464, CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), NetKolor))
                    ' Centre marks are drawn only beside the first mark of each pair, half of szerNetto
                    ' to the right of it. With szerNetto = 90, the centre mark sits 45 mm further
                    ' right.
                    If Znaczniki_Netto.sb_ZaznaczSrodekNetto.Value = True Then
                        ' This centre mark shares the top-edge t and length of the mark just
                        ' drawn, only moved right by half the net width.
                        ImpositionHelper.CurrentPage.Elements.Add(New Line((l + szerNetto / 2) * 2.83464, t * 2.83464, (l + szerNetto / 2) * 2.83464, (t + CSng(Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value)) * 2.83464, CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), NetKolor))
                    End If

                    l = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + (i - 1) * ImpositionHelper.ScaleFactorA + ImpositionHelper.StepsC(kontrolaN) + horizoffsetnetto
                    ' The bottom-edge mark starts one mark length above MarginesGorny +
                    ' MarginBottomA - MarginRightB, so its lower end lands exactly on that line.
                    ' StepsC, not StepsB, gives the inset on this edge.
                    t = My.Settings.MarginesGorny + ImpositionHelper.MarginBottomA - ImpositionHelper.MarginRightB - CSng(Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value)
                    'Rysowanie linii- pomiar netto górny- prawy

                    ImpositionHelper.CurrentPage.Elements.Add(New Line(l * 2.83464, t * 2.83464, l * 2.83464, (t + CSng(Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value)) * 2.83464, CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), NetKolor))
                    If Znaczniki_Netto.sb_ZaznaczSrodekNetto.Value = True Then
                        ImpositionHelper.CurrentPage.Elements.Add(New Line((l + szerNetto / 2) * 2.83464, t * 2.83464, (l + szerNetto / 2) * 2.83464, (t + CSng(Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value)) * 2.83464, CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), NetKolor))
                    End If

                    ' The second pair is measured back from i*ScaleFactorA, the item's far side,
                    ' so the step value is subtracted rather than added.
                    kontrolaN = kontrolaN + 1
                    ' Continuing the example with StepsB(4) = 3 gives l = 10 + 5 + 200 - 3 = 212
                    ' mm. Marks at 118 and 212 then frame a net width of 94 mm.
                    l = CSng(My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + i * ImpositionHelper.ScaleFactorA - ImpositionHelper.StepsB(kontrolaN) + horizoffsetnetto)
                    t = CSng(My.Settings.MarginesGorny + ImpositionHelper.MarginRightA)
                    'Rysowanie linii- pomiar netto górny- lewy

                    ImpositionHelper.CurrentPage.Elements.Add(New Line(l * 2.83464, t * 2.83464, l * 2.83464, (t + CSng(Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value)) * 2.83464, CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), NetKolor))

                    ' Same far-side rule on the bottom edge, using StepsC at the same index as the
                    ' top mark above.
                    l = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + i * ImpositionHelper.ScaleFactorA - ImpositionHelper.StepsC(kontrolaN) + horizoffsetnetto
                    t = My.Settings.MarginesGorny + ImpositionHelper.MarginBottomA - ImpositionHelper.MarginRightB - CSng(Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value)
                    'Rysowanie linii- pomiar netto górny- prawy

                    ImpositionHelper.CurrentPage.Elements.Add(New Line(l * 2.83464, t * 2.83464, l * 2.83464, (t + CSng(Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value)) * 2.83464, CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), NetKolor))

                End If
                ' Passes past the half land here. With SheetCountB = 4, passes 3 and 4 use this
                ' block and kontrolaN continues from 4 up to 8.
                If i > ImpositionHelper.SheetCountB / 2 And i > 1 Then
                    kontrolaN = kontrolaN + 1
                    l = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + (i - 1) * ImpositionHelper.ScaleFactorA + ImpositionHelper.StepsB(kontrolaN) + horizoffsetnetto
                    t = My.Settings.MarginesGorny + ImpositionHelper.MarginRightA
                    'Rysowanie linii- pomiar netto dolny- lewy

                    ImpositionHelper.CurrentPage.Elements.Add(New Line(l * 2.83464, t * 2.83464, l * 2.83464, (t + CSng(Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value)) * 2.83464, CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), NetKolor))
                    If Znaczniki_Netto.sb_ZaznaczSrodekNetto.Value = True Then
                        ' As above, this centre mark is drawn only beside the near-side mark,
                        ' never beside the far-side one.
                        ImpositionHelper.CurrentPage.Elements.Add(New Line((l + szerNetto / 2) * 2.83464, t * 2.83464, (l + szerNetto / 2) * 2.83464, (t + CSng(Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value)) * 2.83464, CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), NetKolor))
                    End If
                    l = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + (i - 1) * ImpositionHelper.ScaleFactorA + ImpositionHelper.StepsC(kontrolaN) + horizoffsetnetto
                    t = My.Settings.MarginesGorny + ImpositionHelper.MarginBottomA - ImpositionHelper.MarginRightB - CSng(Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value)
                    'Rysowanie linii- pomiar netto dolny- prawy

                    ImpositionHelper.CurrentPage.Elements.Add(New Line(l * 2.83464, t * 2.83464, l * 2.83464, (t + CSng(Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value)) * 2.83464, CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), NetKolor))
                    If Znaczniki_Netto.sb_ZaznaczSrodekNetto.Value = True Then
                        ImpositionHelper.CurrentPage.Elements.Add(New Line((l + szerNetto / 2) * 2.83464, t * 2.83464, (l + szerNetto / 2) * 2.83464, (t + CSng(Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value)) * 2.83464, CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), NetKolor))
                    End If
                    kontrolaN = kontrolaN + 1
                    ' The far-side top mark of this pass uses the second index of the pair, just
                    ' as in the first block.
                    l = CSng(My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + i * ImpositionHelper.ScaleFactorA - ImpositionHelper.StepsB(kontrolaN) + horizoffsetnetto)
                    t = CSng(My.Settings.MarginesGorny + ImpositionHelper.MarginRightA)
                    'Rysowanie linii- pomiar netto dolny- lewy

                    ImpositionHelper.CurrentPage.Elements.Add(New Line(l * 2.83464, t * 2.83464, l * 2.83464, (t + CSng(Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value)) * 2.83464, CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), NetKolor))
                    ' The far-side bottom mark closes the pass. After it, kontrolaN equals 2*i.
                    l = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + i * ImpositionHelper.ScaleFactorA - ImpositionHelper.StepsC(kontrolaN) + horizoffsetnetto
                    t = My.Settings.MarginesGorny + ImpositionHelper.MarginBottomA - ImpositionHelper.MarginRightB - CSng(Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value)
                    'Rysowanie linii- pomiar netto dolny- prawy

                    ImpositionHelper.CurrentPage.Elements.Add(New Line(l * 2.83464, t * 2.83464, l * 2.83464, (t + CSng(Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value)) * 2.83464, CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), NetKolor))
                End If
            Next
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'Cięcie pionowe pomiar netto poziomy
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            kontrolaP = 0
            ' Each pass draws the horizontal marks for one step of t, near (j-1)*ScaleFactorB and
            ' j*ScaleFactorB from the top start. StepsA gives the left-edge inset and StepsD the
            ' right-edge inset.
            For j = 1 To ImpositionHelper.SheetCountA
                ' Exactly one block runs per row, and "Or j = 1" covers a single row. The second
                ' block differs only by adding DieCutGapHorizontal to t, which moves rows past the half
                ' downward. With 6 rows and DieCutGapHorizontal = 4, rows 4 to 6 move down 4 mm.
                If j <= ImpositionHelper.SheetCountA / 2 Or j = 1 Then
                    kontrolaP = kontrolaP + 1
                    ' Worked example: MarginesGorny 10, MarginTopA 5, ScaleFactorB 150, j = 1 and
                    ' StepsA(1) = 4 give t = 19 mm.
                    t = My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + (j - 1) * ImpositionHelper.ScaleFactorB + ImpositionHelper.StepsA(kontrolaP)
                    ' The left-edge marks start FoldTolerance inside the left margin and run to
                    ' the right by the mark length.
                    l = My.Settings.MarginesLewy + ImpositionHelper.FoldTolerance
                    'Rysowanie linii- pomiar netto lewy- górny

                    ImpositionHelper.CurrentPage.Elements.Add(New Line(l * 2.83464, t * 2.83464, (l + CSng(Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value)) * 2.83464, t * 2.83464, CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), NetKolor))
                    If Znaczniki_Netto.sb_ZaznaczSrodekNetto.Value = True Then
                        ' The row centre mark sits half of wysNetto below the first mark of the pair,
                        ' so wysNetto = 60 puts it 30 mm lower.
                        ImpositionHelper.CurrentPage.Elements.Add(New Line(l * 2.83464, (t + wysNetto / 2) * 2.83464, (l + CSng(Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value)) * 2.83464, (t + wysNetto / 2) * 2.83464, CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), NetKolor))
                    End If

                    t = My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + (j - 1) * ImpositionHelper.ScaleFactorB + ImpositionHelper.StepsD(kontrolaP)
                    ' The right-edge mark starts one mark length before MarginTopB -
                    ' FoldTolerance, so its right end lands on that point.
                    l = My.Settings.MarginesLewy + ImpositionHelper.MarginTopB - ImpositionHelper.FoldTolerance - CSng(Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value)
                    'Rysowanie linii- pomiar netto lewy-dolny

                    ImpositionHelper.CurrentPage.Elements.Add(New Line(l * 2.83464, t * 2.83464, (l + CSng(Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value)) * 2.83464, t * 2.83464, CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), NetKolor))
                    If Znaczniki_Netto.sb_ZaznaczSrodekNetto.Value = True Then
                        ImpositionHelper.CurrentPage.Elements.Add(New Line(l * 2.83464, (t + wysNetto / 2) * 2.83464, (l + CSng(Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value)) * 2.83464, (t + wysNetto / 2) * 2.83464, CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), NetKolor))
                    End If
                    ' The far-side pair is measured back from j*ScaleFactorB. With ScaleFactorB
                    ' 150 and StepsA(2) = 4 at j = 1, t = 10 + 5 + 150 - 4 = 161 mm. No centre
                    ' mark is drawn beside this pair.
                    kontrolaP = kontrolaP + 1
                    t = CSng(My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + j * ImpositionHelper.ScaleFactorB - ImpositionHelper.StepsA(kontrolaP))
                    l = CSng(My.Settings.MarginesLewy + ImpositionHelper.FoldTolerance)
                    'Rysowanie linii- pomiar netto lewy- górny

                    ImpositionHelper.CurrentPage.Elements.Add(New Line(l * 2.83464, t * 2.83464, (l + CSng(Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value)) * 2.83464, t * 2.83464, CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), NetKolor))
                    ' The right-edge far-side mark uses StepsD at the same index, so the two edges
                    ' can have different insets.
                    t = CSng(My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + j * ImpositionHelper.ScaleFactorB - ImpositionHelper.StepsD(kontrolaP))
                    l = CSng(My.Settings.MarginesLewy + ImpositionHelper.MarginTopB - ImpositionHelper.FoldTolerance - CSng(Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value))
                    'Rysowanie linii- pomiar netto lewy- dolny

                    ImpositionHelper.CurrentPage.Elements.Add(New Line(l * 2.83464, t * 2.83464, (l + CSng(Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value)) * 2.83464, t * 2.83464, CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), NetKolor))
                End If
                If j > ImpositionHelper.SheetCountA / 2 And j > 1 Then
                    ' For passes past the half, kontrolaP continues from where the first block
                    ' stopped. With SheetCountA = 4, passes 3 and 4 read indexes 5 to 8.
                    kontrolaP = kontrolaP + 1
                    ' DieCutGapHorizontal is added only in this block. Unlike the column offset,
                    ' it is not zeroed by signature size or sheet type.
                    t = My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + (j - 1) * ImpositionHelper.ScaleFactorB + ImpositionHelper.StepsA(kontrolaP) + SettingsFileWriter.DieCutGapHorizontal
                    l = My.Settings.MarginesLewy + ImpositionHelper.FoldTolerance
                    'Rysowanie linii- pomiar netto lewy- górny

                    ImpositionHelper.CurrentPage.Elements.Add(New Line(l * 2.83464, t * 2.83464, (l + CSng(Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value)) * 2.83464, t * 2.83464, CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), NetKolor))
                    If Znaczniki_Netto.sb_ZaznaczSrodekNetto.Value = True Then
                        ImpositionHelper.CurrentPage.Elements.Add(New Line(l * 2.83464, (t + wysNetto / 2) * 2.83464, (l + CSng(Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value)) * 2.83464, (t + wysNetto / 2) * 2.83464, CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), NetKolor))
                    End If
                    ' The right-edge mark gets the same vertical gap, so both edges stay level for
                    ' each shifted pass.
                    t = My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + (j - 1) * ImpositionHelper.ScaleFactorB + ImpositionHelper.StepsD(kontrolaP) + SettingsFileWriter.DieCutGapHorizontal
                    l = My.Settings.MarginesLewy + ImpositionHelper.MarginTopB - ImpositionHelper.FoldTolerance - CSng(Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value)
                    'Rysowanie linii- pomiar netto lewy- dolny

                    ImpositionHelper.CurrentPage.Elements.Add(New Line(l * 2.83464, t * 2.83464, (l + CSng(Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value)) * 2.83464, t * 2.83464, CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), NetKolor))
                    If Znaczniki_Netto.sb_ZaznaczSrodekNetto.Value = True Then
                        ImpositionHelper.CurrentPage.Elements.Add(New Line(l * 2.83464, (t + wysNetto / 2) * 2.83464, (l + CSng(Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value)) * 2.83464, (t + wysNetto / 2) * 2.83464, CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), NetKolor))
                    End If
                    kontrolaP = kontrolaP + 1
                    ' The far-side pair also carries the gap, so each pass keeps the same net
                    ' height as in the unshifted block.
                    t = CSng(My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + j * ImpositionHelper.ScaleFactorB - ImpositionHelper.StepsA(kontrolaP) + SettingsFileWriter.DieCutGapHorizontal)
                    l = CSng(My.Settings.MarginesLewy + ImpositionHelper.FoldTolerance)
                    'Rysowanie linii- pomiar netto lewy- górny

                    ImpositionHelper.CurrentPage.Elements.Add(New Line(l * 2.83464, t * 2.83464, (l + CSng(Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value)) * 2.83464, t * 2.83464, CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), NetKolor))
                    ' This last mark leaves kontrolaP at 2*j after each pass, so the next pass
                    ' starts on a fresh pair of step entries.
                    t = CSng(My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + j * ImpositionHelper.ScaleFactorB - ImpositionHelper.StepsD(kontrolaP) + SettingsFileWriter.DieCutGapHorizontal)
                    l = CSng(My.Settings.MarginesLewy + ImpositionHelper.MarginTopB - ImpositionHelper.FoldTolerance - CSng(Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value))
                    'Rysowanie linii- pomiar netto lewy- dolny

                    ImpositionHelper.CurrentPage.Elements.Add(New Line(l * 2.83464, t * 2.83464, (l + CSng(Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value)) * 2.83464, t * 2.83464, CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), NetKolor))
                End If
            Next j
        End If
    End Sub
End Class
End Namespace
