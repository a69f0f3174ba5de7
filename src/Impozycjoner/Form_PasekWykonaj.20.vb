' Builds a rotated one-row description table and places it on the current imposition PDF page.
' DodajOpis_cz first copies the enabled label texts K1–K4 into form fields and records any enabled
' spot colours K5–K8 in SettingsFileWriter.ResourceMap. It then binds that map to
' Form_Kolor.ComboBoxEx2 and walks the combo's items twice: once to size columns and once to fill
' cells. Each enabled label, each map entry and the two generated summary strings become one
' column and one matching cell, added in the same order.
Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits Form

    ''' <summary>
    ''' Cells are added in the same order as columns (K1–K4, map entries, Opis1, Opis2), so the two
    ''' sequences must stay in step or text lands in a column sized for another string. The combo's
    ''' SelectedIndex is changed as a side effect and stays on the last item.
    ''' </summary>
    Public Sub DodajOpis_cz()
        'Dodawanie opisu
        If Znaczniki_Opis.sb_K1.Value = True Then
            ' A disabled label is stored as an empty string, so its length later counts as zero in
            ' the table width.
            _labelTextOne = CType(Znaczniki_Opis.K1_text, TextBox).Text
        Else
            _labelTextOne = ""
        End If
        If Znaczniki_Opis.sb_K2.Value = True Then
            _labelTextTwo = CType(Znaczniki_Opis.K2_text, TextBox).Text
        Else
            _labelTextTwo = ""
        End If
        If Znaczniki_Opis.sb_K3.Value = True Then
            _labelTextThree = CType(Znaczniki_Opis.K3_text, TextBox).Text
        Else
            _labelTextThree = ""
        End If
        If Znaczniki_Opis.sb_K4.Value = True Then
            _labelTextFour = CType(Znaczniki_Opis.K4_text, TextBox).Text
        Else
            _labelTextFour = ""
        End If
        ' The colour name is recorded only when it is non-empty and differs from the looked-up
        ' text. Remove comes before Add so that re-running the method replaces an existing entry
        ' with the same name instead of adding a second one. The stored value is C, M, Y and K
        ' from slot 5 of the Tablica_*_Opis arrays, joined by the LookupText(16998) separator that
        ' the parsing step further down splits on.
        If Znaczniki_Opis.sb_K5.Value = True And Znaczniki_Opis.K5_text.Text <> "" And Znaczniki_Opis.K5_text.Text <> Resources2.StringTable.LookupText(32318) Then
            SettingsExport.SettingsFileWriter.ResourceMap.Remove(Znaczniki_Opis.K5_text.Text)
            SettingsExport.SettingsFileWriter.ResourceMap.Add(Znaczniki_Opis.K5_text.Text, CStr(Znaczniki_Opis.Tablica_C_Opis(5)) & Resources2.StringTable.LookupText(16998) & CStr(Znaczniki_Opis.Tablica_M_Opis(5)) & Resources2.StringTable.LookupText(16998) & CStr(Znaczniki_Opis.Tablica_Y_Opis(5)) & Resources2.StringTable.LookupText(16998) & CStr(Znaczniki_Opis.Tablica_K_Opis(5)))
        End If
        If Znaczniki_Opis.sb_K6.Value = True And Znaczniki_Opis.K6_text.Text <> "" And Znaczniki_Opis.K6_text.Text <> Resources2.StringTable.LookupText(32318) Then
            SettingsExport.SettingsFileWriter.ResourceMap.Remove(Znaczniki_Opis.K6_text.Text)
            SettingsExport.SettingsFileWriter.ResourceMap.Add(Znaczniki_Opis.K6_text.Text, CStr(Znaczniki_Opis.Tablica_C_Opis(6)) & Resources2.StringTable.LookupText(16998) & CStr(Znaczniki_Opis.Tablica_M_Opis(6)) & Resources2.StringTable.LookupText(16998) & CStr(Znaczniki_Opis.Tablica_Y_Opis(6)) & Resources2.StringTable.LookupText(16998) & CStr(Znaczniki_Opis.Tablica_K_Opis(6)))
        End If
        If Znaczniki_Opis.sb_K7.Value = True And Znaczniki_Opis.K7_text.Text <> "" And Znaczniki_Opis.K7_text.Text <> Resources2.StringTable.LookupText(32318) Then
            SettingsExport.SettingsFileWriter.ResourceMap.Remove(Znaczniki_Opis.K7_text.Text)
            SettingsExport.SettingsFileWriter.ResourceMap.Add(Znaczniki_Opis.K7_text.Text, CStr(Znaczniki_Opis.Tablica_C_Opis(7)) & Resources2.StringTable.LookupText(16998) & CStr(Znaczniki_Opis.Tablica_M_Opis(7)) & Resources2.StringTable.LookupText(16998) & CStr(Znaczniki_Opis.Tablica_Y_Opis(7)) & Resources2.StringTable.LookupText(16998) & CStr(Znaczniki_Opis.Tablica_K_Opis(7)))
        End If
        If Znaczniki_Opis.sb_K8.Value = True And Znaczniki_Opis.K8_text.Text <> "" And Znaczniki_Opis.K8_text.Text <> Resources2.StringTable.LookupText(32318) Then
            SettingsExport.SettingsFileWriter.ResourceMap.Remove(Znaczniki_Opis.K8_text.Text)
            SettingsExport.SettingsFileWriter.ResourceMap.Add(Znaczniki_Opis.K8_text.Text, CStr(Znaczniki_Opis.Tablica_C_Opis(8)) & Resources2.StringTable.LookupText(16998) & CStr(Znaczniki_Opis.Tablica_M_Opis(8)) & Resources2.StringTable.LookupText(16998) & CStr(Znaczniki_Opis.Tablica_Y_Opis(8)) & Resources2.StringTable.LookupText(16998) & CStr(Znaczniki_Opis.Tablica_K_Opis(8)))
        End If
        ' For a cut at 0 or 180 degrees, SpacingG/SpacingH map straight to ScaleFactorA/B; at 90
        ' or 270 they are swapped. Any other angle leaves both factors as they were. This must run
        ' before _tableY, which reads ScaleFactorB.
        If Imposition.ImpositionHelper.CutPlacementA(1, 1, Imposition.ImpositionHelper.ActiveSheetColumn, 0) = 0 Or Imposition.ImpositionHelper.CutPlacementA(1, 1, Imposition.ImpositionHelper.ActiveSheetColumn, 0) = 180 Then
            Imposition.ImpositionHelper.ScaleFactorA = Imposition.ImpositionHelper.SpacingG
            Imposition.ImpositionHelper.ScaleFactorB = Imposition.ImpositionHelper.SpacingH
        End If
        If Imposition.ImpositionHelper.CutPlacementA(1, 1, Imposition.ImpositionHelper.ActiveSheetColumn, 0) = 90 Or Imposition.ImpositionHelper.CutPlacementA(1, 1, Imposition.ImpositionHelper.ActiveSheetColumn, 0) = 270 Then
            Imposition.ImpositionHelper.ScaleFactorA = Imposition.ImpositionHelper.SpacingH
            Imposition.ImpositionHelper.ScaleFactorB = Imposition.ImpositionHelper.SpacingG
        End If
        ' Percentages are divided by 100 into the 0–1 range the colour constructors take, e.g. ipC
        ' = 50 gives 0.5.
        Dim ipSpotColorCMYK As ceTe.DynamicPDF.Color = Nothing
        If Znaczniki_Opis.ipSpot = False Then
            ipSpotColorCMYK = New ceTe.DynamicPDF.CmykColor(CSng(Znaczniki_Opis.ipC / 100), CSng(Znaczniki_Opis.ipM / 100), CSng(Znaczniki_Opis.ipY / 100), CSng(Znaczniki_Opis.ipK / 100))
        End If
        If Znaczniki_Opis.ipSpot = True Then
            Dim ipSpotC_CMYK As New ceTe.DynamicPDF.CmykColor(CSng(Znaczniki_Opis.ipC / 100), CSng(Znaczniki_Opis.ipM / 100), CSng(Znaczniki_Opis.ipY / 100), CSng(Znaczniki_Opis.ipK / 100))
            Dim ipSpotColorInk1 As New ceTe.DynamicPDF.SpotColorInk(Znaczniki_Opis.ipSpotName, ipSpotC_CMYK)
            ipSpotColorCMYK = New ceTe.DynamicPDF.SpotColor(CSng(Znaczniki_Opis.ipSpotTinta / 100), ipSpotColorInk1)
            ' A spot name equal to this looked-up text switches to the shared RegistrationSpotInk
            ' instead of a custom ink, keeping the tint.
            If Znaczniki_Opis.ipSpotName = Resources2.StringTable.LookupText(16958) Then
                ipSpotColorCMYK = New ceTe.DynamicPDF.SpotColor(CSng(Znaczniki_Opis.ipSpotTinta / 100), Imposition.ImpositionHelper.RegistrationSpotInk)
            End If
        End If
        Dim idSpotColorCMYK As ceTe.DynamicPDF.Color = Nothing
        If Znaczniki_Opis.idSpot = False Then
            idSpotColorCMYK = New ceTe.DynamicPDF.CmykColor(CSng(Znaczniki_Opis.idC / 100), CSng(Znaczniki_Opis.idM / 100), CSng(Znaczniki_Opis.idY / 100), CSng(Znaczniki_Opis.idK / 100))
        End If

        ' Same spot/process choice as above, for the second summary line's colour.
        If Znaczniki_Opis.idSpot = True Then
            Dim idSpotC_CMYK As New ceTe.DynamicPDF.CmykColor(CSng(Znaczniki_Opis.idC / 100), CSng(Znaczniki_Opis.idM / 100), CSng(Znaczniki_Opis.idY / 100), CSng(Znaczniki_Opis.idK / 100))
            Dim idSpotColorInk1 As New ceTe.DynamicPDF.SpotColorInk(Znaczniki_Opis.idSpotName, idSpotC_CMYK)
            idSpotColorCMYK = New ceTe.DynamicPDF.SpotColor(CSng(Znaczniki_Opis.idSpotTinta / 100), idSpotColorInk1)
            If Znaczniki_Opis.idSpotName = Resources2.StringTable.LookupText(16958) Then
                idSpotColorCMYK = New ceTe.DynamicPDF.SpotColor(CSng(Znaczniki_Opis.idSpotTinta / 100), Imposition.ImpositionHelper.RegistrationSpotInk)
            End If
        End If

        ' Opis1 reports the cut grid and its product, e.g. CutCountX = 3 and CutCountY = 4 give 3,
        ' 4 and 12.
        Dim Opis1 As String = Resources2.StringTable.LookupText(118836) & CStr(Imposition.ImpositionHelper.CutCountX) & Resources2.StringTable.LookupText(118852) & CStr(Imposition.ImpositionHelper.CutCountY) & Resources2.StringTable.LookupText(118864) & CStr(Imposition.ImpositionHelper.CutCountX * Imposition.ImpositionHelper.CutCountY)
        Dim Opis2 As String = Resources2.StringTable.LookupText(118876) & CStr(Imposition.ImpositionHelper.SpacingA) & Resources2.StringTable.LookupText(10634) & CStr(Imposition.ImpositionHelper.SpacingB) & Resources2.StringTable.LookupText(118900) & CStr(Imposition.ImpositionHelper.SpacingG) & Resources2.StringTable.LookupText(10634) & CStr(Imposition.ImpositionHelper.SpacingH) & Resources2.StringTable.LookupText(118922) & CStr(Form_Glowna.SpacingInput.Value) & Resources2.StringTable.LookupText(118950) & CStr(Form_Glowna.NUD_Sp_i.Value) & Resources2.StringTable.LookupText(118960) & CStr(Form_Glowna.NUD_Sg_i.Value) & Resources2.StringTable.LookupText(118970) & CStr(Form_Glowna.NUD_Sd_i.Value)
        ' Both fonts are embedded so the PDF shows the text without relying on fonts installed on
        ' the viewer's machine.
        Dim opis_font As New ceTe.DynamicPDF.Text.OpenTypeFont(Resources2.StringTable.LookupText(105996))
        Dim opis_font2 As New ceTe.DynamicPDF.Text.OpenTypeFont(Resources2.StringTable.LookupText(118586))
        opis_font.Embed = True
        opis_font2.Embed = True
        'Opis wewnetrzny
        Dim length_K1 As Integer = Len(_labelTextOne)
        Dim length_K2 As Integer = Len(_labelTextTwo)
        Dim length_K3 As Integer = Len(_labelTextThree)
        Dim length_K4 As Integer = Len(_labelTextFour)
        Dim length_K5 As Integer = Len(Opis1)
        Dim length_K6 As Integer = Len(Opis2)
        ' Each column is (characters + 1) * margines points wide; a 9-character label gives 10 *
        ' 3.118104 ≈ 31.18 points.
        Dim margines As Single = 3.118104
        ' 2.83464 converts millimetres to PDF points. With BleedBottomMm = 5, _tableX = (5 - 2) *
        ' 2.83464 ≈ 8.50 points.
        _tableX = CSng((Imposition.ImpositionHelper.BleedBottomMm - 2) * 2.83464)
        ' The vertical position adds CutCountY rows of ScaleFactorB to the left bleed and
        ' subtracts ScaleStepsA at index CutCountY * 2, before the millimetre-to-point conversion.
        ' This relies on ScaleFactorB having been set by the angle check above.
        _tableY = CSng(((-2 + Imposition.ImpositionHelper.BleedLeftMm + (Imposition.ImpositionHelper.CutCountY * Imposition.ImpositionHelper.ScaleFactorB)) - Imposition.ImpositionHelper.ScaleStepsA(Imposition.ImpositionHelper.CutCountY * 2)) * 2.83464)
        Dim tabela_opis As New ceTe.DynamicPDF.PageElements.Table(_tableX, _tableY, 0, 0)
        tabela_opis.BorderWidth = 0
        tabela_opis.Padding = 0
        ' The 270-degree angle rotates the table so the row runs along the sheet edge, not across
        ' it.
        tabela_opis.Angle = 270
        tabela_opis.Align = ceTe.DynamicPDF.TextAlign.Center
        tabela_opis.VAlign = ceTe.DynamicPDF.VAlign.Bottom

        ' Columns for K1–K4 exist only when their switch is on, matching the conditional cell adds
        ' further down.
        If Znaczniki_Opis.sb_K1.Value = True Then tabela_opis.Columns.Add(CSng((length_K1 + 1) * margines))
        If Znaczniki_Opis.sb_K2.Value = True Then tabela_opis.Columns.Add(CSng((length_K2 + 1) * margines))
        If Znaczniki_Opis.sb_K3.Value = True Then tabela_opis.Columns.Add(CSng((length_K3 + 1) * margines))
        If Znaczniki_Opis.sb_K4.Value = True Then tabela_opis.Columns.Add(CSng((length_K4 + 1) * margines))

        'Wypelnienie Comba Box w formularzu

        Form_Kolor.ComboBoxEx2.DataSource = New BindingSource(SettingsExport.SettingsFileWriter.ResourceMap.ToList(), Nothing)
        ' Binding the map's list to the combo is what lets the loops below enumerate the map
        ' entries in a fixed order.
        Form_Kolor.ComboBoxEx2.DisplayMember = Resources2.StringTable.LookupText(17080)
        Dim lenght_form_ls As Integer = 0
        Dim index As Integer = 0
        Dim Total_length_K5 As Integer = 0
        If SettingsExport.SettingsFileWriter.ResourceMap.Count > 0 Then
            Dim Combo_item_nr As Integer = Form_Kolor.ComboBoxEx2.Items.Count
            index = 1
            ' Indexes run from 1 to the item count and are shifted by one, because SelectedIndex
            ' is zero-based.
            While index <= Combo_item_nr
                Form_Kolor.ComboBoxEx2.SelectedIndex = index - 1
                Dim Length_K As Integer = 0
                ' The item's text is cut at the first comma and a looked-up text is stripped; only
                ' the remaining name is measured.
                Length_K = Len(Form_Kolor.ComboBoxEx2.SelectedItem.ToString.Split(","c)(0).Replace(Resources2.StringTable.LookupText(50776), ""))
                tabela_opis.Columns.Add(CSng((Length_K + 1) * margines))
                Total_length_K5 = Total_length_K5 + Length_K
                index = index + 1
                lenght_form_ls = lenght_form_ls + 1
            End While
        End If

        If Len(Opis1) <> 0 Then tabela_opis.Columns.Add(CSng((length_K5 + 1) * margines))
        If Len(Opis2) <> 0 Then tabela_opis.Columns.Add(CSng((length_K6 + 1) * margines))
        ' The width sums all text lengths plus one extra unit per column: 6 for K1–K4 and the two
        ' summaries, plus one per map entry. With labels of 5, 0, 0, 0 characters, no map entries
        ' and summaries of 20 and 30, the width is (55 + 6) * margines ≈ 190.2 points. Disabled
        ' labels still count one unit each.
        tabela_opis.Width = CSng((length_K1 + length_K2 + length_K3 + length_K4 + Total_length_K5 + length_K5 + length_K6 + 6 + lenght_form_ls) * margines)
        Dim tabela_wiersz As ceTe.DynamicPDF.PageElements.Row = tabela_opis.Rows.Add

        Const size1 As Single = 5

        ' Each label gets its own fixed colour field; size1 is the font size in points for every
        ' cell.
        If Znaczniki_Opis.sb_K1.Value = True Then tabela_wiersz.Cells.Add(_labelTextOne, opis_font, size1, _cyanColor, Nothing, 0)
        If Znaczniki_Opis.sb_K2.Value = True Then tabela_wiersz.Cells.Add(_labelTextTwo, opis_font, size1, _lineColor, Nothing, 0)
        If Znaczniki_Opis.sb_K3.Value = True Then tabela_wiersz.Cells.Add(_labelTextThree, opis_font, size1, SegmentColorC, Nothing, 0)
        If Znaczniki_Opis.sb_K4.Value = True Then tabela_wiersz.Cells.Add(_labelTextFour, opis_font, size1, SegmentColorD, Nothing, 0)

        'Wypelnenie wiersza tablicy kolorami specjalnymi
        If SettingsExport.SettingsFileWriter.ResourceMap.Count > 0 Then
            Dim Combo_item_nr As Integer = Form_Kolor.ComboBoxEx2.Items.Count
            index = 1
            While index <= Combo_item_nr
                Form_Kolor.ComboBoxEx2.SelectedIndex = index - 1
                ' The name is recovered the same way as in the sizing loop so each cell matches
                ' the column built for it.
                Dim Selected_colorname As String() = Form_Kolor.ComboBoxEx2.SelectedItem.ToString.Split(","c)
                Selected_colorname(0) = Selected_colorname(0).Replace(Resources2.StringTable.LookupText(50776), "")
                ' The stored value is split on the same separator used when it was written, after
                ' removing another looked-up text. For example, a value holding 20, 0, 100 and 0
                ' becomes CmykColor(0.2, 0, 1, 0). Fewer than four parts, or non-numeric parts,
                ' make the conversions below throw.
                Dim splitString() As String = Split(SettingsExport.SettingsFileWriter.ResourceMap.Item(Selected_colorname(0)).ToString.Replace(Resources2.StringTable.LookupText(50782), ""), Resources2.StringTable.LookupText(16998), -1)
                Dim c As Integer = CType(splitString(0), Integer)
                Dim m As Integer = CType(splitString(1), Integer)
                Dim y As Integer = CType(splitString(2), Integer)
                Dim k As Integer = CType(splitString(3), Integer)
                Dim Kolor_idSpotC_CMYK As New ceTe.DynamicPDF.CmykColor(CSng(CDbl(splitString(0)) / 100), CSng(CDbl(splitString(1)) / 100), CSng(CDbl(splitString(2)) / 100), CSng(CDbl(splitString(3)) / 100))
                Dim Kolor_idSpotColorInk1 As New ceTe.DynamicPDF.SpotColorInk(Selected_colorname(0), Kolor_idSpotC_CMYK)
                ' Tint 1 prints each named spot colour at full strength, unlike the summary
                ' colours, which use their stored tint.
                Dim Kolor_idSpotColorCMYK As ceTe.DynamicPDF.Color = New ceTe.DynamicPDF.SpotColor(1, Kolor_idSpotColorInk1)
                tabela_wiersz.Cells.Add(Selected_colorname(0), opis_font, size1, Kolor_idSpotColorCMYK, Nothing, 0)
                index = index + 1
            End While
        End If


        ' Opis1 and Opis2 use the colours chosen earlier; Opis2 uses the second font.
        If Len(Opis1) <> 0 Then tabela_wiersz.Cells.Add(Opis1, opis_font, size1, ipSpotColorCMYK, Nothing, 0)
        If Len(Opis2) <> 0 Then tabela_wiersz.Cells.Add(Opis2, opis_font2, size1, idSpotColorCMYK, Nothing, 0)
        ' The table is attached to whatever page ImpositionHelper.CurrentPage refers to at call
        ' time, so that page must already be set.
        Imposition.ImpositionHelper.CurrentPage.Elements.Add(tabela_opis)
    End Sub

End Class
End Namespace
