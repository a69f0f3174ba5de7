' Draws horizontal gross and net cut-mark ticks for one row of an imposed sheet onto the current
' DynamicPDF page. Positions are worked out in millimetres from the application's margin settings
' and converted to points as each line is created. A format index picks the row pitch from the
' per-format gross sizes and publishes it through ImpositionHelper's shared scale factors. Two
' label layouts also add a per-format offset that groups rows into pairs. Mark colours come from
' the gross and net mark settings, named spot inks are recorded in SettingsFileWriter.ResourceMap,
' and ImpositionHelper.CurrentPage must be set before the call because every line is added to it.
Imports System.Drawing.Text
Imports System.Drawing.Printing
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports System.Text
Imports O2S.Components.PDFRender4NET
Imports System.Drawing.Imaging
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Rendering
Imports O2S.Components.PDFView4NET
Imports O2S.Components.PDFView4NET.Annotations
Imports System.Drawing.Drawing2D
Imports Imposition
Imports SettingsExport
Imports LabelGridLayout

Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Called for row w, each call adds up to four lines: a gross tick at the row's top and bottom
    ''' edges, and a net tick set SpacingInput inward from each of them. Which of these appear
    ''' depends on the two mark toggle buttons on Form_Glowna.
    ''' </summary>
    Public Sub RysujZnacznikiBruttoNettoKreator_PrawaKrawedz(ByVal szereg_t As Integer, ByVal w As Integer, ByVal k As Integer)
        Dim x_brutto As Single

        ' x_polowa_b is the shift for rows in the second half of the sheet, and y_polowa_b is the
        ' pair offset used by the two label layouts. Each stays 0 when its condition does not
        ' hold.
        Dim x_polowa_b As Single = 0
        Dim y_polowa_b As Single = 0

        ' Format index 1 to 7 picks the gross horizontal and vertical sizes, and ScaleFactorB
        ' becomes the vertical row pitch used below. Any other index leaves both scale factors at
        ' whatever an earlier call set.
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

        ' For this layout the pair offset is the format's gross height minus two spacings and
        ' minus a constant chosen by format and by whether the gross width is at least the gross
        ' height. For example, format 4 with gross height 300, width at least height and spacing 3
        ' gives 300 - (210 + 6) = 84.
        If GridLabelModule.LabelPrefix = "20x30cm" Then

            If szereg_t = 1 And BruttoH_A1 >= BruttoV_A1 Then y_polowa_b = BruttoV_A1 - (594 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 1 And BruttoH_A1 < BruttoV_A1 Then y_polowa_b = BruttoV_A1 - (841 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 2 And BruttoH_A2 >= BruttoV_A2 Then y_polowa_b = BruttoV_A2 - (420 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 2 And BruttoH_A2 < BruttoV_A2 Then y_polowa_b = BruttoV_A2 - (594 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 3 And BruttoH_A3 >= BruttoV_A3 Then y_polowa_b = BruttoV_A3 - (297 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 3 And BruttoH_A3 < BruttoV_A3 Then y_polowa_b = BruttoV_A3 - (420 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 4 And BruttoH_A4 >= BruttoV_A4 Then y_polowa_b = BruttoV_A4 - (210 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 4 And BruttoH_A4 < BruttoV_A4 Then y_polowa_b = BruttoV_A4 - (297 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 5 And BruttoH_A5 >= BruttoV_A5 Then y_polowa_b = BruttoV_A5 - (148 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 5 And BruttoH_A5 < BruttoV_A5 Then y_polowa_b = BruttoV_A5 - (210 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 6 And BruttoH_A6 >= BruttoV_A6 Then y_polowa_b = BruttoV_A6 - (105 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 6 And BruttoH_A6 < BruttoV_A6 Then y_polowa_b = BruttoV_A6 - (148 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 7 And BruttoH_DL >= BruttoV_DL Then y_polowa_b = BruttoV_DL - (99 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 7 And BruttoH_DL < BruttoV_DL Then y_polowa_b = BruttoV_DL - (210 + (2 * Form_Glowna.SpacingInput.Value))

        End If

        ' Same rule with a second table of constants for the other layout. Any other LabelPrefix
        ' keeps the offset at 0, so rows are spaced evenly by the pitch.
        If GridLabelModule.LabelPrefix = "14,1x20,4cm" Then

            If szereg_t = 1 And BruttoH_A1 >= BruttoV_A1 Then y_polowa_b = BruttoV_A1 - (707 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 1 And BruttoH_A1 < BruttoV_A1 Then y_polowa_b = BruttoV_A1 - (1000 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 2 And BruttoH_A2 >= BruttoV_A2 Then y_polowa_b = BruttoV_A2 - (500 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 2 And BruttoH_A2 < BruttoV_A2 Then y_polowa_b = BruttoV_A2 - (707 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 3 And BruttoH_A3 >= BruttoV_A3 Then y_polowa_b = BruttoV_A3 - (353 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 3 And BruttoH_A3 < BruttoV_A3 Then y_polowa_b = BruttoV_A3 - (500 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 4 And BruttoH_A4 >= BruttoV_A4 Then y_polowa_b = BruttoV_A4 - (250 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 4 And BruttoH_A4 < BruttoV_A4 Then y_polowa_b = BruttoV_A4 - (353 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 5 And BruttoH_A5 >= BruttoV_A5 Then y_polowa_b = BruttoV_A5 - (176 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 5 And BruttoH_A5 < BruttoV_A5 Then y_polowa_b = BruttoV_A5 - (250 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 6 And BruttoH_A6 >= BruttoV_A6 Then y_polowa_b = BruttoV_A6 - (125 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 6 And BruttoH_A6 < BruttoV_A6 Then y_polowa_b = BruttoV_A6 - (176 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 7 And BruttoH_DL >= BruttoV_DL Then y_polowa_b = BruttoV_DL - (117 + (2 * Form_Glowna.SpacingInput.Value))
            If szereg_t = 7 And BruttoH_DL < BruttoV_DL Then y_polowa_b = BruttoV_DL - (250 + (2 * Form_Glowna.SpacingInput.Value))

        End If

        ' Publishes the current usage grid on ImpositionHelper; SheetCountA is read by the
        ' half-sheet test below.
        ImpositionHelper.SheetCountB = ImpositionHelper.UsageRows
        ImpositionHelper.SheetCountA = ImpositionHelper.UsageColumns
        ' Stays Nothing when gross marks are off, which does no harm because every gross line
        ' below is drawn only under the same check.
        Dim kolorznacznikow As ceTe.DynamicPDF.Color = Nothing
        If Form_Glowna.ButtonX_ZnacznikiBrutto.Checked Then
            ' Settings hold ink percentages from 0 to 100, and dividing by 100 gives the 0 to 1
            ' range the colour constructors take, so C = 100 becomes 1.0.
            If Znaczniki_Brutto.zbSpot = False Then kolorznacznikow = New ceTe.DynamicPDF.CmykColor(Znaczniki_Brutto.zbC / 100, Znaczniki_Brutto.zbM / 100, Znaczniki_Brutto.zbY / 100, Znaczniki_Brutto.zbK / 100)
            If Znaczniki_Brutto.zbSpot = True Then
                Dim cmykk As New CmykColor(Znaczniki_Brutto.zbC / 100, Znaczniki_Brutto.zbM / 100, Znaczniki_Brutto.zbY / 100, Znaczniki_Brutto.zbK / 100)
                Dim spotinkkk As New SpotColorInk(Znaczniki_Brutto.zbSpotName, cmykk)
                kolorznacznikow = New SpotColor(Znaczniki_Brutto.zbSpotTinta / 100, spotinkkk)
                ' The name All swaps in the shared registration ink, replacing the spot colour
                ' built just above while keeping the same tint.
                If Znaczniki_Brutto.zbSpotName = "All" Then
                    kolorznacznikow = New SpotColor(Znaczniki_Brutto.zbSpotTinta / 100, ImpositionHelper.RegistrationSpotInk)
                End If
                If Znaczniki_Brutto.zbSpotName <> "All" Then
                    ' Any named spot ink other than All is recorded as its space-separated CMYK
                    ' values. Removing the key first means a repeated call replaces the entry
                    ' rather than adding the same key twice.
                    SettingsFileWriter.ResourceMap.Remove(Znaczniki_Brutto.zbSpotName)
                    SettingsFileWriter.ResourceMap.Add(Znaczniki_Brutto.zbSpotName, Znaczniki_Brutto.zbC & " " & Znaczniki_Brutto.zbM & " " & Znaczniki_Brutto.zbY & " " & Znaczniki_Brutto.zbK)
                End If
            End If
        End If
        ' Net mark colour follows the same rules as the gross colour, using the net mark settings.
        Dim kolorznacznikon As ceTe.DynamicPDF.Color = Nothing
        If Form_Glowna.ButtonX_ZnacznikiNetto.Checked Then
            If Znaczniki_Netto.znSpot = False Then kolorznacznikon = New ceTe.DynamicPDF.CmykColor(Znaczniki_Netto.znC / 100, Znaczniki_Netto.znM / 100, Znaczniki_Netto.znY / 100, Znaczniki_Netto.znK / 100)
            If Znaczniki_Netto.znSpot = True Then
                Dim cmykk As New CmykColor(Znaczniki_Netto.znC / 100, Znaczniki_Netto.znM / 100, Znaczniki_Netto.znY / 100, Znaczniki_Netto.znK / 100)
                Dim spotinkkk As New SpotColorInk(Znaczniki_Netto.znSpotName, cmykk)
                kolorznacznikon = New SpotColor(Znaczniki_Netto.znSpotTinta / 100, spotinkkk)
                If Znaczniki_Netto.znSpotName = "All" Then
                    kolorznacznikon = New SpotColor(Znaczniki_Netto.znSpotTinta / 100, ImpositionHelper.RegistrationSpotInk)
                End If
                If Znaczniki_Netto.znSpotName <> "All" Then
                    SettingsFileWriter.ResourceMap.Remove(Znaczniki_Netto.znSpotName)
                    SettingsFileWriter.ResourceMap.Add(Znaczniki_Netto.znSpotName, Znaczniki_Netto.znC & " " & Znaczniki_Netto.znM & " " & Znaczniki_Netto.znY & " " & Znaczniki_Netto.znK)
                End If
            End If
        End If
        ' Rows past half of SheetCountA are pushed down by DieCutGapHorizontal + DefaultMargin. The division
        ' is not integer division, so with 5 columns the half is 2.5 and the shift starts at w =
        ' 3.
        If SettingsFileWriter.DieCutGapHorizontal + ImpositionHelper.DefaultMargin > 0 Then
            If w <= ImpositionHelper.SheetCountA / 2 Then x_polowa_b = 0
            If w > ImpositionHelper.SheetCountA / 2 Then x_polowa_b = SettingsFileWriter.DieCutGapHorizontal + ImpositionHelper.DefaultMargin
        Else
            x_polowa_b = 0
        End If

        ' Ticks are horizontal and end at left margin + MarginTopB - FoldTolerance, so each start
        ' x is that point minus the tick length. Net ticks use their own length and keep their
        ' start in ImpositionHelper.CutMarginX.
        x_brutto = My.Settings.MarginesLewy + ImpositionHelper.MarginTopB - ImpositionHelper.FoldTolerance - System.Convert.ToSingle(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value)
        ImpositionHelper.CutMarginX = My.Settings.MarginesLewy + ImpositionHelper.MarginTopB - ImpositionHelper.FoldTolerance - System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value)

        ' yy is the row's top edge and yc the net tick under it. ys is the bottom edge, later
        ' moved up for the bottom net tick.
        Dim yy, yc, ys As Single

        ' Odd rows place their top at (w - 1) pitches, even rows add the pair offset, and the
        ' bottom calculation pulls odd rows up by the same offset. With pitch 100, offset 10, zero
        ' margins and no shift, row 1 spans 0 to 90, row 2 spans 110 to 200 and row 3 spans 200 to
        ' 290. Partners in a pair are therefore two offsets apart, while neighbouring pairs touch.
        If w Mod 2 = 1 Then yy = My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + (w - 1) * ImpositionHelper.ScaleFactorB + x_polowa_b
        If w Mod 2 = 0 Then yy = My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + (w - 1) * ImpositionHelper.ScaleFactorB + x_polowa_b + y_polowa_b

        If Form_Glowna.ButtonX_ZnacznikiBrutto.Checked Then
            ' Coordinates stay in millimetres until multiplied by 2.83464, the millimetre-to-point
            ' factor; the thickness value is passed without scaling.
            ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(x_brutto * 2.83464, yy * 2.83464, (x_brutto + System.Convert.ToSingle(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value)) * 2.83464, yy * 2.83464, System.Convert.ToSingle(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value), kolorznacznikow))
        End If
        ' The net tick sits SpacingInput millimetres below the gross top edge; both branches give
        ' the same value.
        If w Mod 2 = 1 Then yc = yy + System.Convert.ToSingle(Form_Glowna.SpacingInput.Value)
        If w Mod 2 = 0 Then yc = yy + System.Convert.ToSingle(Form_Glowna.SpacingInput.Value)
        If Form_Glowna.ButtonX_ZnacznikiNetto.Checked Then
            ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(ImpositionHelper.CutMarginX * 2.83464, yc * 2.83464, (ImpositionHelper.CutMarginX + System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value)) * 2.83464, yc * 2.83464, System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), kolorznacznikon))
        End If

        ' The bottom edge is w pitches down plus the shift. For odd rows it is pulled up by the
        ' pair offset, mirroring the even rows' top.
        If w Mod 2 = 1 Then ys = My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + w * ImpositionHelper.ScaleFactorB + x_polowa_b - y_polowa_b
        If w Mod 2 = 0 Then ys = My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + w * ImpositionHelper.ScaleFactorB + x_polowa_b
        If Form_Glowna.ButtonX_ZnacznikiBrutto.Checked Then
            ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(x_brutto * 2.83464, ys * 2.83464, (x_brutto + System.Convert.ToSingle(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value)) * 2.83464, ys * 2.83464, System.Convert.ToSingle(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value), kolorznacznikow))
        End If
        ' The bottom net tick sits SpacingInput above the gross bottom edge. Because ys is
        ' overwritten here, this step must come after the gross bottom line is added.
        If w Mod 2 = 1 Then ys = ys - System.Convert.ToSingle(Form_Glowna.SpacingInput.Value)
        If w Mod 2 = 0 Then ys = ys - System.Convert.ToSingle(Form_Glowna.SpacingInput.Value)
        If Form_Glowna.ButtonX_ZnacznikiNetto.Checked Then
            ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(ImpositionHelper.CutMarginX * 2.83464, ys * 2.83464, (ImpositionHelper.CutMarginX + System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value)) * 2.83464, ys * 2.83464, System.Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), kolorznacznikon))
        End If

    End Sub

End Class
End Namespace
