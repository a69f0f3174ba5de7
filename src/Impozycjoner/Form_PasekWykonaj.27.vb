' Draws the left-edge gross (brutto) and net (netto) marks for one row of the imposed sheet onto
' the current DynamicPDF page. The method first picks per-format sizes from szereg_t, then
' computes a format offset op and a lower-half shift op2. Next it builds each mark colour as plain
' CMYK or as a spot ink, and finally adds up to four short horizontal lines. It reads and writes
' shared ImpositionHelper state (ScaleFactorA/B, SheetCountA/B, CurrentPage) and records spot ink
' names in SettingsFileWriter.ResourceMap. ImpositionHelper.CurrentPage must therefore already
' hold a page before the call.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF.Forms
Imports ceTe.DynamicPDF.Text
Imports Imposition
Imports SettingsExport
Imports LabelGridLayout

Namespace Impozycjoner
Partial Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Row w sets the vertical positions. Odd and even rows are paired, so the boundary between
    ''' rows 1 and 2 gets its marks pulled apart by op. For example, take a base (top margins plus
    ''' op2) of 20, ScaleFactorB = 150 and op = 10. Row 1 gets marks at 20 and 160, and row 2 gets
    ''' marks at 180 and 320.
    ''' </summary>
    Public Sub RysujZnacznikiBruttoNettoKreator_LewaKrawedz(ByVal szereg_t As Integer, ByVal w As Integer, ByVal k As Integer)
        Dim op As Single = 0
        Dim op2 As Single = 0
        ' Only szereg_t values 1 to 7 pick a BruttoH_/BruttoV_ pair. Any other value leaves
        ' ScaleFactorA/B as a previous call set them, and leaves op at 0.
        If szereg_t = 1 Then ImpositionHelper.ScaleFactorA = BruttoH_A1
        If szereg_t = 1 Then ImpositionHelper.ScaleFactorB = BruttoV_A1
        If szereg_t = 2 Then ImpositionHelper.ScaleFactorA = BruttoH_A2
        If szereg_t = 2 Then ImpositionHelper.ScaleFactorB = BruttoV_A2
        If szereg_t = 3 Then ImpositionHelper.ScaleFactorA = BruttoH_A3
        If szereg_t = 3 Then ImpositionHelper.ScaleFactorB = BruttoV_A3
        If szereg_t = 4 Then ImpositionHelper.ScaleFactorA = BruttoH_A4
        If szereg_t = 4 Then ImpositionHelper.ScaleFactorB = BruttoV_A4
        If szereg_t = 5 Then ImpositionHelper.ScaleFactorA = BruttoH_A5
        If szereg_t = 5 Then ImpositionHelper.ScaleFactorB = BruttoV_A5
        If szereg_t = 6 Then ImpositionHelper.ScaleFactorA = BruttoH_A6
        If szereg_t = 6 Then ImpositionHelper.ScaleFactorB = BruttoV_A6
        If szereg_t = 7 Then ImpositionHelper.ScaleFactorA = BruttoH_DL
        If szereg_t = 7 Then ImpositionHelper.ScaleFactorB = BruttoV_DL
        ' op is the BruttoV_ size minus a fixed constant plus twice the spacing. Which constant
        ' applies depends on whether BruttoH_ is at least BruttoV_. For example, with BruttoV_A4 =
        ' 303, spacing 3 and BruttoH_A4 >= BruttoV_A4, op = 303 - (210 + 6) = 87.
        If GridLabelModule.LabelPrefix = "Standard" Then               'Dla formatów standardowych wydłużamy znaczniki wykrojnika
            If szereg_t = 1 And BruttoH_A1 >= BruttoV_A1 Then op = BruttoV_A1 - CSng(594 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 1 And BruttoH_A1 < BruttoV_A1 Then op = BruttoV_A1 - CSng(841 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 2 And BruttoH_A2 >= BruttoV_A2 Then op = BruttoV_A2 - CSng(420 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 2 And BruttoH_A2 < BruttoV_A2 Then op = BruttoV_A2 - CSng(594 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 3 And BruttoH_A3 >= BruttoV_A3 Then op = BruttoV_A3 - CSng(297 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 3 And BruttoH_A3 < BruttoV_A3 Then op = BruttoV_A3 - CSng(420 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 4 And BruttoH_A4 >= BruttoV_A4 Then op = BruttoV_A4 - CSng(210 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 4 And BruttoH_A4 < BruttoV_A4 Then op = BruttoV_A4 - CSng(297 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 5 And BruttoH_A5 >= BruttoV_A5 Then op = BruttoV_A5 - CSng(148 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 5 And BruttoH_A5 < BruttoV_A5 Then op = BruttoV_A5 - CSng(210 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 6 And BruttoH_A6 >= BruttoV_A6 Then op = BruttoV_A6 - CSng(105 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 6 And BruttoH_A6 < BruttoV_A6 Then op = BruttoV_A6 - CSng(148 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 7 And BruttoH_DL >= BruttoV_DL Then op = BruttoV_DL - CSng(99 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 7 And BruttoH_DL < BruttoV_DL Then op = BruttoV_DL - CSng(210 + (2 * Form_Glowna.SpacingInput.Value))
        End If
        ' Same rule with larger constants. For a LabelPrefix other than "Standard" or "Precyzja",
        ' op stays 0, so the marks sit exactly on the row boundaries.
        If GridLabelModule.LabelPrefix = "Precyzja" Then
            If szereg_t = 1 And BruttoH_A1 >= BruttoV_A1 Then op = BruttoV_A1 - CSng(707 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 1 And BruttoH_A1 < BruttoV_A1 Then op = BruttoV_A1 - CSng(1000 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 2 And BruttoH_A2 >= BruttoV_A2 Then op = BruttoV_A2 - CSng(500 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 2 And BruttoH_A2 < BruttoV_A2 Then op = BruttoV_A2 - CSng(707 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 3 And BruttoH_A3 >= BruttoV_A3 Then op = BruttoV_A3 - CSng(353 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 3 And BruttoH_A3 < BruttoV_A3 Then op = BruttoV_A3 - CSng(500 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 4 And BruttoH_A4 >= BruttoV_A4 Then op = BruttoV_A4 - CSng(250 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 4 And BruttoH_A4 < BruttoV_A4 Then op = BruttoV_A4 - CSng(353 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 5 And BruttoH_A5 >= BruttoV_A5 Then op = BruttoV_A5 - CSng(176 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 5 And BruttoH_A5 < BruttoV_A5 Then op = BruttoV_A5 - CSng(250 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 6 And BruttoH_A6 >= BruttoV_A6 Then op = BruttoV_A6 - CSng(125 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 6 And BruttoH_A6 < BruttoV_A6 Then op = BruttoV_A6 - CSng(176 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 7 And BruttoH_DL >= BruttoV_DL Then op = BruttoV_DL - CSng(117 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 7 And BruttoH_DL < BruttoV_DL Then op = BruttoV_DL - CSng(250 + (2 * Form_Glowna.SpacingInput.Value))
        End If
        ' These assignments must come before the op2 test below, which reads SheetCountA.
        ImpositionHelper.SheetCountB = ImpositionHelper.UsageRows
        ImpositionHelper.SheetCountA = ImpositionHelper.UsageColumns
        ' The colour stays Nothing when its button is unchecked. Every Line below is added only
        ' under the same Checked test, so a Nothing colour is never drawn.
        Dim znacznik_brutto As ceTe.DynamicPDF.Color = Nothing
        If Form_Glowna.ButtonX_ZnacznikiBrutto.Checked = True Then
            If Znaczniki_Brutto.zbSpot = False Then
                ' The components are percentages scaled to 0–1, so zbK = 100 becomes 1.0.
                znacznik_brutto = New CmykColor(Znaczniki_Brutto.zbC / 100.0, Znaczniki_Brutto.zbM / 100.0, Znaczniki_Brutto.zbY / 100.0, Znaczniki_Brutto.zbK / 100.0)
            End If
            If Znaczniki_Brutto.zbSpot = True Then
                Dim kolorCMYK As New CmykColor(Znaczniki_Brutto.zbC / 100.0, Znaczniki_Brutto.zbM / 100.0, Znaczniki_Brutto.zbY / 100.0, Znaczniki_Brutto.zbK / 100.0)
                ' The spot ink carries the CMYK values as its alternate colour, and zbSpotTinta /
                ' 100 gives the tint.
                Dim spotInk As New SpotColorInk(Znaczniki_Brutto.zbSpotName, kolorCMYK)
                znacznik_brutto = New SpotColor(Znaczniki_Brutto.zbSpotTinta / 100.0, spotInk)
                ' The name "Zaznacz" swaps in the shared RegistrationSpotInk and is never recorded
                ' in ResourceMap.
                If Znaczniki_Brutto.zbSpotName = "Zaznacz" Then znacznik_brutto = New SpotColor(Znaczniki_Brutto.zbSpotTinta / 100.0, ImpositionHelper.RegistrationSpotInk)
                ' Removing before adding replaces any earlier entry for this ink name with the
                ' current values.
                If Znaczniki_Brutto.zbSpotName <> "Zaznacz" Then SettingsFileWriter.ResourceMap.Remove(Znaczniki_Brutto.zbSpotName)
                ' The stored value is the four percentages joined with "|", for example
                ' "0|100|0|0".
                If Znaczniki_Brutto.zbSpotName <> "Zaznacz" Then SettingsFileWriter.ResourceMap.Add(Znaczniki_Brutto.zbSpotName, Znaczniki_Brutto.zbC & "|" & Znaczniki_Brutto.zbM & "|" & Znaczniki_Brutto.zbY & "|" & Znaczniki_Brutto.zbK)
            End If
        End If
        '------ZNACZNIKI-NETTO------------------------------------------------------------------------
        Dim znacznik_netto As ceTe.DynamicPDF.Color = Nothing
        ' Net marks follow the same colour rules as the gross marks, using the Znaczniki_Netto
        ' settings.
        If Form_Glowna.ButtonX_ZnacznikiNetto.Checked = True Then
            If Znaczniki_Netto.znSpot = False Then
                znacznik_netto = New CmykColor(Znaczniki_Netto.znC / 100.0, Znaczniki_Netto.znM / 100.0, Znaczniki_Netto.znY / 100.0, Znaczniki_Netto.znK / 100.0)
            End If
            If Znaczniki_Netto.znSpot = True Then
                Dim kolorCMYK As New CmykColor(Znaczniki_Netto.znC / 100.0, Znaczniki_Netto.znM / 100.0, Znaczniki_Netto.znY / 100.0, Znaczniki_Netto.znK / 100.0)
                Dim spotInk As New SpotColorInk(Znaczniki_Netto.znSpotName, kolorCMYK)
                znacznik_netto = New SpotColor(Znaczniki_Netto.znSpotTinta / 100.0, spotInk)
                If Znaczniki_Netto.znSpotName = "Zaznacz" Then znacznik_netto = New SpotColor(Znaczniki_Netto.znSpotTinta / 100.0, ImpositionHelper.RegistrationSpotInk)
                If Znaczniki_Netto.znSpotName <> "Zaznacz" Then SettingsFileWriter.ResourceMap.Remove(Znaczniki_Netto.znSpotName)
                If Znaczniki_Netto.znSpotName <> "Zaznacz" Then SettingsFileWriter.ResourceMap.Add(Znaczniki_Netto.znSpotName, Znaczniki_Netto.znC & "|" & Znaczniki_Netto.znM & "|" & Znaczniki_Netto.znY & "|" & Znaczniki_Netto.znK)
            End If
        End If
        '------ZNACZNIKI-netto----------------------------------------------------------------------
        If SettingsFileWriter.DieCutGapHorizontal + ImpositionHelper.DefaultMargin > 0 Then
            ' Rows past half of SheetCountA are shifted down by DieCutGapHorizontal + DefaultMargin.
            ' Example: with SheetCountA = 5 the half is 2.5, so rows 3 and up are shifted. If that
            ' sum is 0 or less, nothing is shifted.
            If w <= ImpositionHelper.SheetCountA / 2.0 Then op2 = 0
            If w > ImpositionHelper.SheetCountA / 2.0 Then op2 = SettingsFileWriter.DieCutGapHorizontal + ImpositionHelper.DefaultMargin
        Else
            op2 = 0
        End If
        ' Every mark starts at this x position and runs right by its configured length.
        Dim margines_modyfikacja_poziom As Single = My.Settings.MarginesLewy + ImpositionHelper.FoldTolerance
        Dim Y1_Gora, Y2_Gora, Y2_Dol, Y1_Dol As Single
        '--LEWA-----------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
        If w Mod 2 = 1 Then
            ' Odd rows put their top mark at the base plus (w - 1) row heights. For example, w = 3
            ' gives base + 2 × ScaleFactorB.
            Y1_Gora = My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + (w - 1) * ImpositionHelper.ScaleFactorB + op2
        End If
        If w Mod 2 = 0 Then
            ' Even rows push their top mark down by op, away from the odd row above.
            Y1_Gora = My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + (w - 1) * ImpositionHelper.ScaleFactorB + op2 + op
        End If
        '---- gorny-lewy-y---------------------------------------------------------------------------------------------------s
        If Form_Glowna.ButtonX_ZnacznikiBrutto.Checked = True Then ImpositionHelper.CurrentPage.Elements.Add(New PageElements.Line(margines_modyfikacja_poziom * 2.83464, Y1_Gora * 2.83464, CSng(margines_modyfikacja_poziom + Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value) * 2.83464, Y1_Gora * 2.83464, Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, znacznik_brutto))              'Linia pozioma / wyliczenie digital
        ' The net mark sits one spacing below the top gross mark. Both parities use the same
        ' formula.
        If w Mod 2 = 1 Then Y2_Gora = Y1_Gora + Form_Glowna.SpacingInput.Value
        If w Mod 2 = 0 Then Y2_Gora = Y1_Gora + Form_Glowna.SpacingInput.Value
        If Form_Glowna.ButtonX_ZnacznikiNetto.Checked = True Then ImpositionHelper.CurrentPage.Elements.Add(New PageElements.Line(margines_modyfikacja_poziom * 2.83464, Y2_Gora * 2.83464, CSng(margines_modyfikacja_poziom + Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value) * 2.83464, Y2_Gora * 2.83464, Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value, znacznik_netto))
        '---- gorny-lewy-y---------------------------------------------------------------------------------------------------e


        '---- dolny-lewy-y---------------------------------------------------------------------------------------------------s
        If w Mod 2 = 1 Then Y1_Dol = My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + w * ImpositionHelper.ScaleFactorB + op2 - op
        ' Bottom marks sit at the base plus w row heights, and odd rows lift theirs up by op,
        ' toward the top of their own row. For example, w = 1 with base 20, ScaleFactorB 150 and
        ' op 10 gives 160.
        If w Mod 2 = 0 Then Y1_Dol = My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + w * ImpositionHelper.ScaleFactorB + op2
        If Form_Glowna.ButtonX_ZnacznikiBrutto.Checked = True Then ImpositionHelper.CurrentPage.Elements.Add(New PageElements.Line(margines_modyfikacja_poziom * 2.83464, Y1_Dol * 2.83464, CSng(margines_modyfikacja_poziom + Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value) * 2.83464, Y1_Dol * 2.83464, Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value, znacznik_brutto))              'Linia pozioma / wyliczenie digital
        ' The net mark sits one spacing above the bottom gross mark, mirroring the top pair.
        If w Mod 2 = 1 Then Y2_Dol = Y1_Dol - Form_Glowna.SpacingInput.Value
        If w Mod 2 = 0 Then Y2_Dol = Y1_Dol - Form_Glowna.SpacingInput.Value
        ' Unlike the gross marks, the net lines take their length and thickness from the
        ' Znaczniki_Netto controls.
        If Form_Glowna.ButtonX_ZnacznikiNetto.Checked = True Then ImpositionHelper.CurrentPage.Elements.Add(New PageElements.Line(margines_modyfikacja_poziom * 2.83464, Y2_Dol * 2.83464, CSng(margines_modyfikacja_poziom + Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value) * 2.83464, Y2_Dol * 2.83464, Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value, znacznik_netto))
        '---- dolny-lewy-y---------------------------------------------------------------------------------------------------e
        '--END LEWA-----------------------------------------------------------------------------------------------------------------------------------------------------------------------------------


    End Sub


End Class
End Namespace
