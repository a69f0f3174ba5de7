' Draws short vertical marker lines along the top edge of one imposed cell onto
' ImpositionHelper.CurrentPage, using the DynamicPDF Line element. The caller passes a size series
' (szereg_t) and a cell index k. These select the cell pitch and an extra offset, PPT. The marker
' colours and styles come from the Znaczniki_Brutto and Znaczniki_Netto settings, and the switches
' come from the toggle buttons on Form_Glowna. The method reads and writes state shared through
' ImpositionHelper and SettingsFileWriter, so the current page and the usage counts must already
' be set before it is called.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports Imposition
Imports LabelGridLayout
Imports SettingsExport
Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits Form

    Private SideNumber As Integer


    ''' <summary>
    ''' Draws up to four vertical lines for cell k: two brutto lines (xk1 and xk5) and two netto
    ''' lines (xk2 and xk6). Each netto line sits one SpacingInput inside its brutto line. The
    ''' parameter w is not read.
    ''' </summary>
    Sub RysujZnacznikiBruttoNettoKreator_GornaKrawedz(ByVal szereg_t As Integer, ByVal w As Integer, ByVal k As Integer)
        Dim PPT As Single = 0
        Dim mm As Single = 0
        Dim xk1 As Single
        Dim xk2 As Single
        Dim xk5 As Single
        Dim xk6 As Single
        Dim jednostki As String
        If SideNumber Mod 2 = 1 Then
            jednostki = Messages.ResourceStringL
        Else
            jednostki = Messages.ResourceStringP
        End If
        If SideNumber Mod 2 = 1 And GridLabelModule.LayoutMode = 2 And ImpositionHelper.CountC = 2 Then
            jednostki = Messages.ResourceStringP
        End If
        If SideNumber Mod 2 = 1 And GridLabelModule.LayoutMode = 1 And ImpositionHelper.CountC = 1 Then
            jednostki = Messages.ResourceStringP
        End If
        If SideNumber Mod 2 = 1 And GridLabelModule.LayoutMode = 3 And ImpositionHelper.CountC = 3 Then
            jednostki = Messages.ResourceStringP
        End If
        ' The series number picks the BruttoH/BruttoV pair that is stored in the shared
        ' ScaleFactorA/B. A szereg_t outside 1..7 leaves whatever ScaleFactor values an earlier
        ' call set. Only ScaleFactorA is used further down, as the horizontal pitch between cells.
        If szereg_t = 1 Then
            ImpositionHelper.ScaleFactorA = BruttoH_A1
        End If
        If szereg_t = 1 Then
            ImpositionHelper.ScaleFactorB = BruttoV_A1
        End If
        If szereg_t = 2 Then
            ImpositionHelper.ScaleFactorA = BruttoH_A2
        End If
        If szereg_t = 2 Then
            ImpositionHelper.ScaleFactorB = BruttoV_A2
        End If
        If szereg_t = 3 Then
            ImpositionHelper.ScaleFactorA = BruttoH_A3
        End If
        If szereg_t = 3 Then
            ImpositionHelper.ScaleFactorB = BruttoV_A3
        End If
        If szereg_t = 4 Then
            ImpositionHelper.ScaleFactorA = BruttoH_A4
        End If
        If szereg_t = 4 Then
            ImpositionHelper.ScaleFactorB = BruttoV_A4
        End If
        If szereg_t = 5 Then
            ImpositionHelper.ScaleFactorA = BruttoH_A5
        End If
        If szereg_t = 5 Then
            ImpositionHelper.ScaleFactorB = BruttoV_A5
        End If
        If szereg_t = 6 Then
            ImpositionHelper.ScaleFactorA = BruttoH_A6
        End If
        If szereg_t = 6 Then
            ImpositionHelper.ScaleFactorB = BruttoV_A6
        End If
        If szereg_t = 7 Then
            ImpositionHelper.ScaleFactorA = BruttoH_DL
        End If
        If szereg_t = 7 Then
            ImpositionHelper.ScaleFactorB = BruttoV_DL
        End If
        ' PPT stays 0 unless LabelPrefix matches one of the two looked-up strings. When it
        ' matches, the gross width of the series minus a fixed size and twice the spacing becomes
        ' PPT. Which fixed size is used depends on whether BruttoH is at least BruttoV. For
        ' example, with szereg_t = 4, BruttoH_A4 = 310, BruttoV_A4 = 200 and spacing 3, PPT = 310
        ' - (297 + 6) = 7.
        If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
            If szereg_t = 1 And BruttoH_A1 >= BruttoV_A1 Then : PPT = BruttoH_A1 - System.Convert.ToSingle(841 + 2 * Form_Glowna.SpacingInput.Value) : End If
            If szereg_t = 1 And BruttoH_A1 < BruttoV_A1 Then : PPT = BruttoH_A1 - System.Convert.ToSingle(594 + 2 * Form_Glowna.SpacingInput.Value) : End If
            If szereg_t = 2 And BruttoH_A2 >= BruttoV_A2 Then : PPT = BruttoH_A2 - System.Convert.ToSingle(594 + 2 * Form_Glowna.SpacingInput.Value) : End If
            If szereg_t = 2 And BruttoH_A2 < BruttoV_A2 Then : PPT = BruttoH_A2 - System.Convert.ToSingle(420 + 2 * Form_Glowna.SpacingInput.Value) : End If
            If szereg_t = 3 And BruttoH_A3 >= BruttoV_A3 Then : PPT = BruttoH_A3 - System.Convert.ToSingle(420 + 2 * Form_Glowna.SpacingInput.Value) : End If
            If szereg_t = 3 And BruttoH_A3 < BruttoV_A3 Then : PPT = BruttoH_A3 - System.Convert.ToSingle(297 + 2 * Form_Glowna.SpacingInput.Value) : End If
            If szereg_t = 4 And BruttoH_A4 >= BruttoV_A4 Then : PPT = BruttoH_A4 - System.Convert.ToSingle(297 + 2 * Form_Glowna.SpacingInput.Value) : End If
            If szereg_t = 4 And BruttoH_A4 < BruttoV_A4 Then : PPT = BruttoH_A4 - System.Convert.ToSingle(210 + 2 * Form_Glowna.SpacingInput.Value) : End If
            If szereg_t = 5 And BruttoH_A5 >= BruttoV_A5 Then : PPT = BruttoH_A5 - System.Convert.ToSingle(210 + 2 * Form_Glowna.SpacingInput.Value) : End If
            If szereg_t = 5 And BruttoH_A5 < BruttoV_A5 Then : PPT = BruttoH_A5 - System.Convert.ToSingle(148 + 2 * Form_Glowna.SpacingInput.Value) : End If
            If szereg_t = 6 And BruttoH_A6 >= BruttoV_A6 Then : PPT = BruttoH_A6 - System.Convert.ToSingle(148 + 2 * Form_Glowna.SpacingInput.Value) : End If
            If szereg_t = 6 And BruttoH_A6 < BruttoV_A6 Then : PPT = BruttoH_A6 - System.Convert.ToSingle(105 + 2 * Form_Glowna.SpacingInput.Value) : End If
            If szereg_t = 7 And BruttoH_DL >= BruttoV_DL Then : PPT = BruttoH_DL - System.Convert.ToSingle(210 + 2 * Form_Glowna.SpacingInput.Value) : End If
            If szereg_t = 7 And BruttoH_DL < BruttoV_DL Then : PPT = BruttoH_DL - System.Convert.ToSingle(99 + 2 * Form_Glowna.SpacingInput.Value) : End If
        End If
        ' This block has the same structure as the block above, with a second table of fixed
        ' sizes. If both lookups returned the same text, this block would run last and its value
        ' would win.
        If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
            If szereg_t = 1 And BruttoH_A1 >= BruttoV_A1 Then : PPT = BruttoH_A1 - System.Convert.ToSingle(1000 + 2 * Form_Glowna.SpacingInput.Value) : End If
            If szereg_t = 1 And BruttoH_A1 < BruttoV_A1 Then : PPT = BruttoH_A1 - System.Convert.ToSingle(707 + 2 * Form_Glowna.SpacingInput.Value) : End If
            If szereg_t = 2 And BruttoH_A2 >= BruttoV_A2 Then : PPT = BruttoH_A2 - System.Convert.ToSingle(707 + 2 * Form_Glowna.SpacingInput.Value) : End If
            If szereg_t = 2 And BruttoH_A2 < BruttoV_A2 Then : PPT = BruttoH_A2 - System.Convert.ToSingle(500 + 2 * Form_Glowna.SpacingInput.Value) : End If
            If szereg_t = 3 And BruttoH_A3 >= BruttoV_A3 Then : PPT = BruttoH_A3 - System.Convert.ToSingle(500 + 2 * Form_Glowna.SpacingInput.Value) : End If
            If szereg_t = 3 And BruttoH_A3 < BruttoV_A3 Then : PPT = BruttoH_A3 - System.Convert.ToSingle(353 + 2 * Form_Glowna.SpacingInput.Value) : End If
            If szereg_t = 4 And BruttoH_A4 >= BruttoV_A4 Then : PPT = BruttoH_A4 - System.Convert.ToSingle(353 + 2 * Form_Glowna.SpacingInput.Value) : End If
            If szereg_t = 4 And BruttoH_A4 < BruttoV_A4 Then : PPT = BruttoH_A4 - System.Convert.ToSingle(250 + 2 * Form_Glowna.SpacingInput.Value) : End If
            If szereg_t = 5 And BruttoH_A5 >= BruttoV_A5 Then : PPT = BruttoH_A5 - System.Convert.ToSingle(250 + 2 * Form_Glowna.SpacingInput.Value) : End If
            If szereg_t = 5 And BruttoH_A5 < BruttoV_A5 Then : PPT = BruttoH_A5 - System.Convert.ToSingle(176 + 2 * Form_Glowna.SpacingInput.Value) : End If
            If szereg_t = 6 And BruttoH_A6 >= BruttoV_A6 Then : PPT = BruttoH_A6 - System.Convert.ToSingle(176 + 2 * Form_Glowna.SpacingInput.Value) : End If
            If szereg_t = 6 And BruttoH_A6 < BruttoV_A6 Then : PPT = BruttoH_A6 - System.Convert.ToSingle(125 + 2 * Form_Glowna.SpacingInput.Value) : End If
            If szereg_t = 7 And BruttoH_DL >= BruttoV_DL Then : PPT = BruttoH_DL - System.Convert.ToSingle(250 + 2 * Form_Glowna.SpacingInput.Value) : End If
            If szereg_t = 7 And BruttoH_DL < BruttoV_DL Then : PPT = BruttoH_DL - System.Convert.ToSingle(117 + 2 * Form_Glowna.SpacingInput.Value) : End If
        End If

        ' SheetCountB is taken from the row count and is used below as the split point for the
        ' shift mm. So that split is measured against rows, although k also steps the x position.
        ImpositionHelper.SheetCountB = ImpositionHelper.UsageRows
        ImpositionHelper.SheetCountA = ImpositionHelper.UsageColumns
        ' kol1 stays Nothing when brutto marks are switched off. That is harmless, because every
        ' brutto line below is added under the same Checked test. kol2 follows the same rule for
        ' netto marks.
        Dim kol1 As ceTe.DynamicPDF.Color = Nothing
        Dim kol2 As ceTe.DynamicPDF.Color
        If Form_Glowna.ButtonX_ZnacznikiBrutto.Checked = True Then
            If Znaczniki_Brutto.zbSpot = False Then
                ' Each colour component, and the spot tint, is divided by 100 before it goes to
                ' the DynamicPDF colour constructors.
                kol1 = New CmykColor(CType(Znaczniki_Brutto.zbC / 100, Single), CType(Znaczniki_Brutto.zbM / 100, Single), CType(Znaczniki_Brutto.zbY / 100, Single), CType(Znaczniki_Brutto.zbK / 100, Single))
            End If
            If Znaczniki_Brutto.zbSpot = True Then
                Dim myCmykColor As New CmykColor(CType(Znaczniki_Brutto.zbC / 100, Single), CType(Znaczniki_Brutto.zbM / 100, Single), CType(Znaczniki_Brutto.zbY / 100, Single), CType(Znaczniki_Brutto.zbK / 100, Single)) ' 100%
                ' A spot colour first gets its own ink, built from the CMYK values. If the spot
                ' name equals the special looked-up name, that ink is replaced by the shared
                ' ImpositionHelper.RegistrationSpotInk.
                Dim mySpotColorInk As New SpotColorInk(Znaczniki_Brutto.zbSpotName, myCmykColor)
                kol1 = New SpotColor(CType(Znaczniki_Brutto.zbSpotTinta / 100, Single), mySpotColorInk)
                If Znaczniki_Brutto.zbSpotName = Resources2.StringTable.LookupText(16958) Then : kol1 = New SpotColor(CType(Znaczniki_Brutto.zbSpotTinta / 100, Single), ImpositionHelper.RegistrationSpotInk) : End If
                ' For every other spot name, the CMYK values are written to ResourceMap as one
                ' delimited string under the spot name. Calling Remove before Add keeps a single
                ' entry per name, holding the values from the latest call.
                If Znaczniki_Brutto.zbSpotName <> Resources2.StringTable.LookupText(16958) Then : SettingsFileWriter.ResourceMap.Remove(Znaczniki_Brutto.zbSpotName) : SettingsFileWriter.ResourceMap.Add(Znaczniki_Brutto.zbSpotName, CStr(Znaczniki_Brutto.zbC) & Resources2.StringTable.LookupText(16998) & CStr(Znaczniki_Brutto.zbM) & Resources2.StringTable.LookupText(16998) & CStr(Znaczniki_Brutto.zbY) & Resources2.StringTable.LookupText(16998) & CStr(Znaczniki_Brutto.zbK)) : End If
            End If
        End If
        kol2 = Nothing
        If Form_Glowna.ButtonX_ZnacznikiNetto.Checked = True Then
            If Znaczniki_Netto.znSpot = False Then
                kol2 = New CmykColor(CType(Znaczniki_Netto.znC / 100, Single), CType(Znaczniki_Netto.znM / 100, Single), CType(Znaczniki_Netto.znY / 100, Single), CType(Znaczniki_Netto.znK / 100, Single))
            End If
            If Znaczniki_Netto.znSpot = True Then
                ' The netto colour is built the same way as the brutto colour, from the
                ' Znaczniki_Netto fields. It writes to the same ResourceMap, so a netto spot that
                ' shares a name with the brutto spot overwrites its entry.
                Dim myCmykColor As New CmykColor(CType(Znaczniki_Netto.znC / 100, Single), CType(Znaczniki_Netto.znM / 100, Single), CType(Znaczniki_Netto.znY / 100, Single), CType(Znaczniki_Netto.znK / 100, Single)) ' 100%
                Dim mySpotColorInk As New SpotColorInk(Znaczniki_Netto.znSpotName, myCmykColor)
                kol2 = New SpotColor(CType(Znaczniki_Netto.znSpotTinta / 100, Single), mySpotColorInk)
                If Znaczniki_Netto.znSpotName = Resources2.StringTable.LookupText(16958) Then : kol2 = New SpotColor(CType(Znaczniki_Netto.znSpotTinta / 100, Single), ImpositionHelper.RegistrationSpotInk) : End If
                If Znaczniki_Netto.znSpotName <> Resources2.StringTable.LookupText(16958) Then : SettingsFileWriter.ResourceMap.Remove(Znaczniki_Netto.znSpotName) : SettingsFileWriter.ResourceMap.Add(Znaczniki_Netto.znSpotName, CStr(Znaczniki_Netto.znC) & Resources2.StringTable.LookupText(16998) & CStr(Znaczniki_Netto.znM) & Resources2.StringTable.LookupText(16998) & CStr(Znaczniki_Netto.znY) & Resources2.StringTable.LookupText(16998) & CStr(Znaczniki_Netto.znK)) : End If
            End If
        End If
        ' When die-cut gap plus bleed is positive, cells in the second half are shifted right by that
        ' sum. The division is not integer, so with SheetCountB = 5 the cells k = 1 and 2 stay put
        ' while cells 3 to 5 move.
        If SettingsFileWriter.DieCutGapVertical + ImpositionHelper.DefaultBleed > 0 Then
            If k <= ImpositionHelper.SheetCountB / 2 Then

                mm = 0

            End If
            If k > ImpositionHelper.SheetCountB / 2 Then

                mm = SettingsFileWriter.DieCutGapVertical + ImpositionHelper.DefaultBleed

            End If
        Else
            mm = 0
        End If
        Dim yZnacznikow As Single
        ' All four lines start at the same y: the top margin plus MarginRightA. Each line then
        ' extends by its configured length from that start.
        yZnacznikow = My.Settings.MarginesGorny + ImpositionHelper.MarginRightA
        ' For odd k, the left brutto line sits at the cell's plain start. For even k, it is pushed
        ' right by PPT. For example, with left margin 10, GripOffsetA 5, pitch 100, mm 0 and PPT
        ' 7: k = 1 gives xk1 = 15, and k = 2 gives xk1 = 122.
        If k Mod 2 = 1 Then : xk1 = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + ((k - 1) * ImpositionHelper.ScaleFactorA) + mm : End If
        If k Mod 2 = 0 Then : xk1 = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + ((k - 1) * ImpositionHelper.ScaleFactorA) + mm + PPT : End If
        ' Coordinates are computed in the same units as the margins and the cell pitch. Every
        ' coordinate is multiplied by 2.83464 when it is handed to the Line constructor. The line
        ' thickness is passed without scaling.
        If Form_Glowna.ButtonX_ZnacznikiBrutto.Checked = True Then : ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(CSng(xk1 * 2.83464), CSng(yZnacznikow * 2.83464), CSng(xk1 * 2.83464), CSng((yZnacznikow + System.Convert.ToSingle(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value)) * 2.83464), System.Convert.ToSingle(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value), kol1)) : End If
        ' Both parities use the same offset. The netto line always sits one spacing to the right
        ' of the left brutto line: 18 for k = 1 and 125 for k = 2 in the example above.
        If k Mod 2 = 1 Then : xk2 = xk1 + System.Convert.ToSingle(Form_Glowna.SpacingInput.Value) : End If
        If k Mod 2 = 0 Then : xk2 = xk1 + System.Convert.ToSingle(Form_Glowna.SpacingInput.Value) : End If
        If Form_Glowna.ButtonX_ZnacznikiNetto.Checked = True Then : ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(CSng(xk2 * 2.83464), CSng(yZnacznikow * 2.83464), CSng(xk2 * 2.83464), CSng((yZnacznikow + System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value)) * 2.83464), System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), kol2)) : End If
        ' For odd k, the right brutto line is pulled in by PPT from the cell's end, which gives 15
        ' + 100 - 7 = 108. For even k, it sits at the cell's full end, k × pitch, which gives 215.
        ' Each odd/even pair of cells therefore leaves a gap of 2 × PPT = 14 between 108 and 122.
        If k Mod 2 = 1 Then : xk5 = xk1 + ImpositionHelper.ScaleFactorA - PPT : End If
        If k Mod 2 = 0 Then : xk5 = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + (k * ImpositionHelper.ScaleFactorA) + mm : End If
        If Form_Glowna.ButtonX_ZnacznikiBrutto.Checked = True Then : ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(CSng(xk5 * 2.83464), CSng(yZnacznikow * 2.83464), CSng(xk5 * 2.83464), CSng((yZnacznikow + System.Convert.ToSingle(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value)) * 2.83464), System.Convert.ToSingle(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value), kol1)) : End If
        ' The right netto line mirrors the left netto line, one spacing inside the right brutto
        ' line: 105 for k = 1 and 212 for k = 2.
        If k Mod 2 = 1 Then : xk6 = xk5 - System.Convert.ToSingle(Form_Glowna.SpacingInput.Value) : End If
        If k Mod 2 = 0 Then : xk6 = xk5 - System.Convert.ToSingle(Form_Glowna.SpacingInput.Value) : End If
        ' This is the last line drawn. If no toggle is checked, the method adds nothing to the
        ' page, but it still updates ScaleFactorA/B, SheetCountA/B and, for spot colours,
        ' ResourceMap.
        If Form_Glowna.ButtonX_ZnacznikiNetto.Checked = True Then : ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(CSng(xk6 * 2.83464), CSng(yZnacznikow * 2.83464), CSng(xk6 * 2.83464), CSng((yZnacznikow + System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value)) * 2.83464), System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), kol2)) : End If

    End Sub

End Class
End Namespace
