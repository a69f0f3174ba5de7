' Draws the vertical gross and net marks for one column k of the imposed sheet as Line elements on
' the PDF page held in ImpositionHelper.CurrentPage. It first publishes shared state in
' ImpositionHelper: the gross column size picked by series number in ScaleFactorA/B, and the row
' and column counts in SheetCountB/A. Those values then feed the x positions. Mark colours come
' from the Znaczniki_Brutto and Znaczniki_Netto forms, and each named spot colour is also recorded
' in SettingsFileWriter.ResourceMap. Each call can add up to four lines: gross left, net left,
' gross right, net right, each guarded by its checkbox on Form_Glowna.
Imports System.Drawing.Graphics
Imports System.Drawing.Drawing2D

Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements

Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the parity of this value is read: odd selects ResourceStringL for
    ''' odstep_miedzyfoliowy_dla_Al and even selects ResourceStringP.
    ''' </summary>
    Private Margines_od_lewej_ramki_do_znacznikow As Integer

    ''' <summary>
    ''' szereg_t 1 to 7 chooses which BruttoH_/BruttoV_ pair is copied into the shared ScaleFactorA
    ''' and ScaleFactorB. Any other value leaves whatever an earlier call stored there. k is the
    ''' 1-based column number, and its parity decides where BoostRamki is applied.
    ''' </summary>
    Public Sub RysujZnacznikiBruttoNettoKreator_DolnaKrawedz(ByVal szereg_t As Integer, ByVal w As Integer, ByVal k As Integer)

        Dim ZnacznikBrutto_Gora As Single
        Dim ZnacznikBrutto_X1 As Single
        Dim ZnacznikBrutto_X2 As Single
        Dim ZnacznikNetto_Gora As Single
        Dim ZnacznikNetto_X As Single
        ' Stays 0 unless LabelPrefix matches one of the two looked-up texts below. It is added to
        ' the left x of even columns and subtracted from the right x of odd ones.
        Dim BoostRamki As Single = 0
        ' Horizontal shift for columns in the second half of the sheet, set from SheetCountB
        ' further down.
        Dim DmiennaPomocniczaDoObsluzeniaSztywnejOprawionegoPionowego As Single = 0
        Dim odstep_miedzyfoliowy_dla_Al As String

        If (Margines_od_lewej_ramki_do_znacznikow Mod 2 = 1) Then odstep_miedzyfoliowy_dla_Al = Messages.ResourceStringL Else odstep_miedzyfoliowy_dla_Al = Messages.ResourceStringP

        ' An odd margin still falls back to ResourceStringP when LayoutMode and CountC are both 1,
        ' both 2 or both 3. Any other pairing keeps the choice made on the line above.
        If (Margines_od_lewej_ramki_do_znacznikow Mod 2 = 1 And Global.LabelGridLayout.GridLabelModule.LayoutMode = 2 And Global.Imposition.ImpositionHelper.CountC = 2) Then odstep_miedzyfoliowy_dla_Al = Messages.ResourceStringP
        If (Margines_od_lewej_ramki_do_znacznikow Mod 2 = 1 And Global.LabelGridLayout.GridLabelModule.LayoutMode = 1 And Global.Imposition.ImpositionHelper.CountC = 1) Then odstep_miedzyfoliowy_dla_Al = Messages.ResourceStringP
        If (Margines_od_lewej_ramki_do_znacznikow Mod 2 = 1 And Global.LabelGridLayout.GridLabelModule.LayoutMode = 3 And Global.Imposition.ImpositionHelper.CountC = 3) Then odstep_miedzyfoliowy_dla_Al = Messages.ResourceStringP


        ' wymiary ogólne netto i brutto przepisane do jednej zmiennej
        ' -------------------------------------------------
        If szereg_t = 1 Then Global.Imposition.ImpositionHelper.ScaleFactorA = Me.BruttoH_A1
        If szereg_t = 1 Then Global.Imposition.ImpositionHelper.ScaleFactorB = Me.BruttoV_A1
        '-------------------------------------------------
        If szereg_t = 2 Then Global.Imposition.ImpositionHelper.ScaleFactorA = Me.BruttoH_A2
        If szereg_t = 2 Then Global.Imposition.ImpositionHelper.ScaleFactorB = Me.BruttoV_A2
        '-------------------------------------------------
        If szereg_t = 3 Then Global.Imposition.ImpositionHelper.ScaleFactorA = Me.BruttoH_A3
        If szereg_t = 3 Then Global.Imposition.ImpositionHelper.ScaleFactorB = Me.BruttoV_A3
        '-------------------------------------------------
        If szereg_t = 4 Then Global.Imposition.ImpositionHelper.ScaleFactorA = Me.BruttoH_A4
        If szereg_t = 4 Then Global.Imposition.ImpositionHelper.ScaleFactorB = Me.BruttoV_A4
        '-------------------------------------------------
        If szereg_t = 5 Then Global.Imposition.ImpositionHelper.ScaleFactorA = Me.BruttoH_A5
        If szereg_t = 5 Then Global.Imposition.ImpositionHelper.ScaleFactorB = Me.BruttoV_A5
        '-------------------------------------------------
        If szereg_t = 6 Then Global.Imposition.ImpositionHelper.ScaleFactorA = Me.BruttoH_A6
        If szereg_t = 6 Then Global.Imposition.ImpositionHelper.ScaleFactorB = Me.BruttoV_A6
        '-------------------------------------------------
        If szereg_t = 7 Then Global.Imposition.ImpositionHelper.ScaleFactorA = Me.BruttoH_DL
        If szereg_t = 7 Then Global.Imposition.ImpositionHelper.ScaleFactorB = Me.BruttoV_DL
        ' -------------------------------------------------

        If Global.LabelGridLayout.GridLabelModule.LabelPrefix = Global.Resources2.StringTable.LookupText(47044) Then

            ' BoostRamki is the gross horizontal size minus a fixed constant for the series plus
            ' twice SpacingInput. The constant depends on whether the horizontal size is at least
            ' the vertical one. Example with szereg_t 4, BruttoH_A4 310, BruttoV_A4 220 and
            ' SpacingInput 3: 310 >= 220, so BoostRamki = 310 - (297 + 6) = 7.
            If szereg_t = 1 And Me.BruttoH_A1 >= Me.BruttoV_A1 Then BoostRamki = Me.BruttoH_A1 - (841 + 2 * Global.My.Forms.Form_Glowna.SpacingInput.Value)

            If szereg_t = 1 And Me.BruttoH_A1 < Me.BruttoV_A1 Then BoostRamki = Me.BruttoH_A1 - (594 + 2 * Global.My.Forms.Form_Glowna.SpacingInput.Value)

            If szereg_t = 2 And Me.BruttoH_A2 >= Me.BruttoV_A2 Then BoostRamki = Me.BruttoH_A2 - (594 + 2 * Global.My.Forms.Form_Glowna.SpacingInput.Value)

            If szereg_t = 2 And Me.BruttoH_A2 < Me.BruttoV_A2 Then BoostRamki = Me.BruttoH_A2 - (420 + 2 * Global.My.Forms.Form_Glowna.SpacingInput.Value)

            If szereg_t = 3 And Me.BruttoH_A3 >= Me.BruttoV_A3 Then BoostRamki = Me.BruttoH_A3 - (420 + 2 * Global.My.Forms.Form_Glowna.SpacingInput.Value)

            If szereg_t = 3 And Me.BruttoH_A3 < Me.BruttoV_A3 Then BoostRamki = Me.BruttoH_A3 - (297 + 2 * Global.My.Forms.Form_Glowna.SpacingInput.Value)

            If szereg_t = 4 And Me.BruttoH_A4 >= Me.BruttoV_A4 Then BoostRamki = Me.BruttoH_A4 - (297 + 2 * Global.My.Forms.Form_Glowna.SpacingInput.Value)

            If szereg_t = 4 And Me.BruttoH_A4 < Me.BruttoV_A4 Then BoostRamki = Me.BruttoH_A4 - (210 + 2 * Global.My.Forms.Form_Glowna.SpacingInput.Value)

            If szereg_t = 5 And Me.BruttoH_A5 >= Me.BruttoV_A5 Then BoostRamki = Me.BruttoH_A5 - (210 + 2 * Global.My.Forms.Form_Glowna.SpacingInput.Value)

            If szereg_t = 5 And Me.BruttoH_A5 < Me.BruttoV_A5 Then BoostRamki = Me.BruttoH_A5 - (148 + 2 * Global.My.Forms.Form_Glowna.SpacingInput.Value)

            If szereg_t = 6 And Me.BruttoH_A6 >= Me.BruttoV_A6 Then BoostRamki = Me.BruttoH_A6 - (148 + 2 * Global.My.Forms.Form_Glowna.SpacingInput.Value)

            If szereg_t = 6 And Me.BruttoH_A6 < Me.BruttoV_A6 Then BoostRamki = Me.BruttoH_A6 - (105 + 2 * Global.My.Forms.Form_Glowna.SpacingInput.Value)

            If szereg_t = 7 And Me.BruttoH_DL >= Me.BruttoV_DL Then BoostRamki = Me.BruttoH_DL - (210 + 2 * Global.My.Forms.Form_Glowna.SpacingInput.Value)

            If szereg_t = 7 And Me.BruttoH_DL < Me.BruttoV_DL Then BoostRamki = Me.BruttoH_DL - (99 + 2 * Global.My.Forms.Form_Glowna.SpacingInput.Value)
        End If

        ' Same scheme with a second table of constants. If LabelPrefix matches neither text,
        ' BoostRamki keeps its initial 0 and no column is adjusted.
        If Global.LabelGridLayout.GridLabelModule.LabelPrefix = Global.Resources2.StringTable.LookupText(17220) Then

            If szereg_t = 1 And Me.BruttoH_A1 >= Me.BruttoV_A1 Then BoostRamki = Me.BruttoH_A1 - (1000 + 2 * Global.My.Forms.Form_Glowna.SpacingInput.Value)

            If szereg_t = 1 And Me.BruttoH_A1 < Me.BruttoV_A1 Then BoostRamki = Me.BruttoH_A1 - (707 + 2 * Global.My.Forms.Form_Glowna.SpacingInput.Value)

            If szereg_t = 2 And Me.BruttoH_A2 >= Me.BruttoV_A2 Then BoostRamki = Me.BruttoH_A2 - (707 + 2 * Global.My.Forms.Form_Glowna.SpacingInput.Value)

            If szereg_t = 2 And Me.BruttoH_A2 < Me.BruttoV_A2 Then BoostRamki = Me.BruttoH_A2 - (500 + 2 * Global.My.Forms.Form_Glowna.SpacingInput.Value)

            If szereg_t = 3 And Me.BruttoH_A3 >= Me.BruttoV_A3 Then BoostRamki = Me.BruttoH_A3 - (500 + 2 * Global.My.Forms.Form_Glowna.SpacingInput.Value)

            If szereg_t = 3 And Me.BruttoH_A3 < Me.BruttoV_A3 Then BoostRamki = Me.BruttoH_A3 - (353 + 2 * Global.My.Forms.Form_Glowna.SpacingInput.Value)

            If szereg_t = 4 And Me.BruttoH_A4 >= Me.BruttoV_A4 Then BoostRamki = Me.BruttoH_A4 - (353 + 2 * Global.My.Forms.Form_Glowna.SpacingInput.Value)

            If szereg_t = 4 And Me.BruttoH_A4 < Me.BruttoV_A4 Then BoostRamki = Me.BruttoH_A4 - (250 + 2 * Global.My.Forms.Form_Glowna.SpacingInput.Value)

            If szereg_t = 5 And Me.BruttoH_A5 >= Me.BruttoV_A5 Then BoostRamki = Me.BruttoH_A5 - (250 + 2 * Global.My.Forms.Form_Glowna.SpacingInput.Value)

            If szereg_t = 5 And Me.BruttoH_A5 < Me.BruttoV_A5 Then BoostRamki = Me.BruttoH_A5 - (176 + 2 * Global.My.Forms.Form_Glowna.SpacingInput.Value)

            If szereg_t = 6 And Me.BruttoH_A6 >= Me.BruttoV_A6 Then BoostRamki = Me.BruttoH_A6 - (176 + 2 * Global.My.Forms.Form_Glowna.SpacingInput.Value)

            If szereg_t = 6 And Me.BruttoH_A6 < Me.BruttoV_A6 Then BoostRamki = Me.BruttoH_A6 - (125 + 2 * Global.My.Forms.Form_Glowna.SpacingInput.Value)

            If szereg_t = 7 And Me.BruttoH_DL >= Me.BruttoV_DL Then BoostRamki = Me.BruttoH_DL - (250 + 2 * Global.My.Forms.Form_Glowna.SpacingInput.Value)

            If szereg_t = 7 And Me.BruttoH_DL < Me.BruttoV_DL Then BoostRamki = Me.BruttoH_DL - (117 + 2 * Global.My.Forms.Form_Glowna.SpacingInput.Value)
        End If

        ' These must be set before the column-shift test below, which reads SheetCountB.
        Global.Imposition.ImpositionHelper.SheetCountB = Global.Imposition.ImpositionHelper.UsageRows   ' tymczasowo ustawienie zmiennej 
        Global.Imposition.ImpositionHelper.SheetCountA = Global.Imposition.ImpositionHelper.UsageColumns       ' tymczasowo ustawienie zmiennej

        ' kolorBrutto stays Nothing when gross marks are off. Every gross line below is guarded by the
        ' same check, so Nothing never reaches a Line.
        Dim kolorBrutto As ceTe.DynamicPDF.Color = Nothing
        ' With plain CMYK, the four settings are percentages and are divided by 100 into the 0..1
        ' range CmykColor takes, so 100 becomes 1.0.
        If Global.My.Forms.Form_Glowna.ButtonX_ZnacznikiBrutto.Checked = True Then
            If Global.My.Forms.Znaczniki_Brutto.zbSpot = False Then
                kolorBrutto = New ceTe.DynamicPDF.CmykColor(Global.My.Forms.Znaczniki_Brutto.zbC / 100, Global.My.Forms.Znaczniki_Brutto.zbM / 100, Global.My.Forms.Znaczniki_Brutto.zbY / 100, Global.My.Forms.Znaczniki_Brutto.zbK / 100)
            End If
            If Global.My.Forms.Znaczniki_Brutto.zbSpot = True Then
                Dim myCMYKColor As New CmykColor(Global.My.Forms.Znaczniki_Brutto.zbC / 100, Global.My.Forms.Znaczniki_Brutto.zbM / 100, Global.My.Forms.Znaczniki_Brutto.zbY / 100, Global.My.Forms.Znaczniki_Brutto.zbK / 100)
                ' The spot ink carries the CMYK values as its alternate colour under the chosen
                ' spot name.
                Dim myInk As New SpotColorInk(Global.My.Forms.Znaczniki_Brutto.zbSpotName, myCMYKColor)
                ' The gross tint is a percentage and is scaled to 0..1, as the net tint is.
                kolorBrutto = New SpotColor(Global.My.Forms.Znaczniki_Brutto.zbSpotTinta / 100, myInk)

                ' When the name equals the looked-up text, the shared RegistrationSpotInk replaces
                ' the ink built above, keeping the same tint.
                If Global.My.Forms.Znaczniki_Brutto.zbSpotName = Global.Resources2.StringTable.LookupText(16958) Then kolorBrutto = New SpotColor(Global.My.Forms.Znaczniki_Brutto.zbSpotTinta / 100, Global.Imposition.ImpositionHelper.RegistrationSpotInk)
                If Global.My.Forms.Znaczniki_Brutto.zbSpotName <> Global.Resources2.StringTable.LookupText(16958) Then
                    ' Removing the name before adding it means the map always ends up holding this
                    ' call's C, M, Y and K values, joined by the looked-up separator text, for
                    ' every other spot name.
                    Global.SettingsExport.SettingsFileWriter.ResourceMap.Remove(Global.My.Forms.Znaczniki_Brutto.zbSpotName)
                    Global.SettingsExport.SettingsFileWriter.ResourceMap.Add(Global.My.Forms.Znaczniki_Brutto.zbSpotName, CStr(Global.My.Forms.Znaczniki_Brutto.zbC) & Global.Resources2.StringTable.LookupText(16998) & CStr(Global.My.Forms.Znaczniki_Brutto.zbM) & Global.Resources2.StringTable.LookupText(16998) & CStr(Global.My.Forms.Znaczniki_Brutto.zbY) & Global.Resources2.StringTable.LookupText(16998) & CStr(Global.My.Forms.Znaczniki_Brutto.zbK))
                End If
            End If
        End If

        Dim kolorNetto As ceTe.DynamicPDF.Color = Nothing
        ' Net colour is built exactly like the gross one, from the Znaczniki_Netto settings, and
        ' also records its spot name in ResourceMap.
        If Global.My.Forms.Form_Glowna.ButtonX_ZnacznikiNetto.Checked = True Then
            If Global.My.Forms.Znaczniki_Netto.znSpot = False Then
                kolorNetto = New ceTe.DynamicPDF.CmykColor(Global.My.Forms.Znaczniki_Netto.znC / 100, Global.My.Forms.Znaczniki_Netto.znM / 100, Global.My.Forms.Znaczniki_Netto.znY / 100, Global.My.Forms.Znaczniki_Netto.znK / 100)
            End If
            If Global.My.Forms.Znaczniki_Netto.znSpot = True Then
                Dim myCMYKColor2 As New CmykColor(Global.My.Forms.Znaczniki_Netto.znC / 100, Global.My.Forms.Znaczniki_Netto.znM / 100, Global.My.Forms.Znaczniki_Netto.znY / 100, Global.My.Forms.Znaczniki_Netto.znK / 100)
                Dim myInk2 As New SpotColorInk(Global.My.Forms.Znaczniki_Netto.znSpotName, myCMYKColor2)
                kolorNetto = New SpotColor(Global.My.Forms.Znaczniki_Netto.znSpotTinta / 100, myInk2)

                If Global.My.Forms.Znaczniki_Netto.znSpotName = Global.Resources2.StringTable.LookupText(16958) Then kolorNetto = New SpotColor(Global.My.Forms.Znaczniki_Netto.znSpotTinta / 100, Global.Imposition.ImpositionHelper.RegistrationSpotInk)
                If Global.My.Forms.Znaczniki_Netto.znSpotName <> Global.Resources2.StringTable.LookupText(16958) Then
                    Global.SettingsExport.SettingsFileWriter.ResourceMap.Remove(Global.My.Forms.Znaczniki_Netto.znSpotName)
                    Global.SettingsExport.SettingsFileWriter.ResourceMap.Add(Global.My.Forms.Znaczniki_Netto.znSpotName, CStr(Global.My.Forms.Znaczniki_Netto.znC) & Global.Resources2.StringTable.LookupText(16998) & CStr(Global.My.Forms.Znaczniki_Netto.znM) & Global.Resources2.StringTable.LookupText(16998) & CStr(Global.My.Forms.Znaczniki_Netto.znY) & Global.Resources2.StringTable.LookupText(16998) & CStr(Global.My.Forms.Znaczniki_Netto.znK))
                End If
            End If
        End If

        ' Columns past half of SheetCountB are shifted right by DieCutGapVertical + DefaultBleed, and
        ' earlier ones are not shifted. Example with SheetCountB 5, DieCutGapVertical 2 and DefaultBleed
        ' 3: the limit is 2.5, so k 1 and 2 get 0 and k 3 to 5 get 5. A sum of zero or below
        ' leaves every column unshifted.
        If Global.SettingsExport.SettingsFileWriter.DieCutGapVertical + Global.Imposition.ImpositionHelper.DefaultBleed > 0 Then
            If k <= Global.Imposition.ImpositionHelper.SheetCountB / 2.0 Then DmiennaPomocniczaDoObsluzeniaSztywnejOprawionegoPionowego = 0
            If k > Global.Imposition.ImpositionHelper.SheetCountB / 2.0 Then DmiennaPomocniczaDoObsluzeniaSztywnejOprawionegoPionowego = Global.SettingsExport.SettingsFileWriter.DieCutGapVertical + Global.Imposition.ImpositionHelper.DefaultBleed
        Else
            DmiennaPomocniczaDoObsluzeniaSztywnejOprawionegoPionowego = 0
        End If

        ' brutto na wiersz
        ZnacznikBrutto_Gora = My.Settings.MarginesGorny + Global.Imposition.ImpositionHelper.MarginBottomA - Global.Imposition.ImpositionHelper.MarginRightB - System.Convert.ToSingle(Global.My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value)

        ' netto na siatke
        ZnacznikNetto_Gora = My.Settings.MarginesGorny + Global.Imposition.ImpositionHelper.MarginBottomA - Global.Imposition.ImpositionHelper.MarginRightB - System.Convert.ToSingle(Global.My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value)

        ' Left gross x is the left margin plus GripOffsetA plus (k - 1) column widths plus the
        ' half-sheet shift. Example with MarginesLewy 10, GripOffsetA 5, ScaleFactorA 100 and no
        ' shift: k 1 gives 15.
        If k Mod 2 = 1 Then 'numer slupka: nieparzyste
            ZnacznikBrutto_X1 = My.Settings.MarginesLewy + Global.Imposition.ImpositionHelper.GripOffsetA + (k - 1) * Global.Imposition.ImpositionHelper.ScaleFactorA + DmiennaPomocniczaDoObsluzeniaSztywnejOprawionegoPionowego
        End If

        ' Even columns also add BoostRamki. With BoostRamki 7, k 2 gives 10 + 5 + 100 + 7 = 122.
        If k Mod 2 = 0 Then 'numer slupka: parzyste
            ZnacznikBrutto_X1 = My.Settings.MarginesLewy + Global.Imposition.ImpositionHelper.GripOffsetA + (k - 1) * Global.Imposition.ImpositionHelper.ScaleFactorA + DmiennaPomocniczaDoObsluzeniaSztywnejOprawionegoPionowego + BoostRamki
        End If

        ' Coordinates are multiplied by 2.83464, the number of PDF points per millimetre. The line
        ' is vertical, running from ZnacznikBrutto_Gora down by the gross mark length. Its lower
        ' end therefore sits at MarginesGorny + MarginBottomA - MarginRightB whatever the length,
        ' which the net mark shares.
        If Global.My.Forms.Form_Glowna.ButtonX_ZnacznikiBrutto.Checked = True Then Global.Imposition.ImpositionHelper.CurrentPage.Elements.Add(New PageElements.Line((ZnacznikBrutto_X1) * 2.83464, (ZnacznikBrutto_Gora) * 2.83464, (ZnacznikBrutto_X1) * 2.83464, (ZnacznikBrutto_Gora + Global.My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value) * 2.83464, CSng(Global.My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value), kolorBrutto))

        If k Mod 2 = 1 Then 'numer slupka: nieparzyste
            ' The left net mark sits SpacingInput inside the left gross mark. Both parity branches
            ' compute the same value.
            ZnacznikNetto_X = ZnacznikBrutto_X1 + Global.My.Forms.Form_Glowna.SpacingInput.Value
        End If

        If k Mod 2 = 0 Then 'numer slupka: parzyste
            ZnacznikNetto_X = ZnacznikBrutto_X1 + Global.My.Forms.Form_Glowna.SpacingInput.Value
        End If

        ' The net line uses its own length and thickness settings, and kolorNetto is Nothing only
        ' when this check is false.
        If Global.My.Forms.Form_Glowna.ButtonX_ZnacznikiNetto.Checked = True Then Global.Imposition.ImpositionHelper.CurrentPage.Elements.Add(New PageElements.Line((ZnacznikNetto_X) * 2.83464, (ZnacznikNetto_Gora) * 2.83464, (ZnacznikNetto_X) * 2.83464, (ZnacznikNetto_Gora + Global.My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value) * 2.83464, CSng(Global.My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), kolorNetto))

        If k Mod 2 = 1 Then 'numer slupka: nieparzyste
            ' Odd columns end one column width after their start, less BoostRamki. With the
            ' numbers above, k 1 gives 15 + 100 - 7 = 108.
            ZnacznikBrutto_X2 = ZnacznikBrutto_X1 + Global.Imposition.ImpositionHelper.ScaleFactorA - BoostRamki
        End If

        If k Mod 2 = 0 Then 'numer slupka: parzyste
            ' Even columns end at k full widths and carry no BoostRamki, so k 2 gives 10 + 5 + 200
            ' = 210. Both columns of a pair are therefore ScaleFactorA - BoostRamki wide, here 93.
            ' A gap of 2 * BoostRamki, here 14, is left between 108 and 122.
            ZnacznikBrutto_X2 = My.Settings.MarginesLewy + Global.Imposition.ImpositionHelper.GripOffsetA + (k) * Global.Imposition.ImpositionHelper.ScaleFactorA + DmiennaPomocniczaDoObsluzeniaSztywnejOprawionegoPionowego
        End If

        If Global.My.Forms.Form_Glowna.ButtonX_ZnacznikiBrutto.Checked = True Then Global.Imposition.ImpositionHelper.CurrentPage.Elements.Add(New PageElements.Line((ZnacznikBrutto_X2) * 2.83464, (ZnacznikBrutto_Gora) * 2.83464, (ZnacznikBrutto_X2) * 2.83464, (ZnacznikBrutto_Gora + Global.My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value) * 2.83464, CSng(Global.My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value), kolorBrutto))

        If k Mod 2 = 1 Then 'numer slupka: nieparzyste
            ' The right net mark sits SpacingInput inside the right gross mark. Together with the
            ' left one, it frames the net area SpacingInput in from each gross edge.
            ZnacznikNetto_X = ZnacznikBrutto_X2 - Global.My.Forms.Form_Glowna.SpacingInput.Value
        End If

        If k Mod 2 = 0 Then 'numer slupka: parzyste
            ZnacznikNetto_X = ZnacznikBrutto_X2 - Global.My.Forms.Form_Glowna.SpacingInput.Value
        End If

        ' Last of the four lines, skipped with the others when its checkbox is off, so a call may
        ' add nothing to CurrentPage.
        If Global.My.Forms.Form_Glowna.ButtonX_ZnacznikiNetto.Checked = True Then Global.Imposition.ImpositionHelper.CurrentPage.Elements.Add(New PageElements.Line((ZnacznikNetto_X) * 2.83464, (ZnacznikNetto_Gora) * 2.83464, (ZnacznikNetto_X) * 2.83464, (ZnacznikNetto_Gora + Global.My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value) * 2.83464, CSng(Global.My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), kolorNetto))

    End Sub


End Class
End Namespace
