' Draws a preview of the gross-size box for one row of an imposed sheet onto the shared PDF page
' held by ImpositionHelper. The format index picks the gross width and height, which are written
' into ImpositionHelper's scale factors. For two specific label stocks, even rows get an extra
' vertical shift. The box is then added to ImpositionHelper.CurrentPage as a CMYK-stroked
' rectangle, so that page must already exist when the method runs.
Imports ceTe.DynamicPDF
Imports Imposition
Imports LabelGridLayout
Imports SettingsExport

Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits Form


#Region "NOWE ZMIENNE ZNACZNIKI BRUTTO"


#End Region

    ''' <summary>
    ''' Stroke colour for each gross box rectangle added to the page.
    ''' </summary>
    Private GrossBoxColor As CmykColor

#Region "NOWE ZNACZNIKI BRUTTO"

    ''' <summary>
    ''' szereg_t picks the format (1 to 7) and w is the 1-based row. Any other szereg_t leaves
    ''' ScaleFactorA and ScaleFactorB at whatever an earlier call set, and every later position uses
    ''' those values.
    ''' </summary>
    Public Sub RysujZnacznikiBruttoNettoKreator_PrawaKrawedz_preview(ByVal szereg_t As Integer, ByVal w As Integer, ByVal k As Integer)

        Dim PozycjaY As Single
        Dim CropTopPreview As Single
        Dim PozycjaX As Single
        Dim TopY As Single = 0
        Dim PrzesuniecieZnakow_Caly As Single = 0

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

        ' For any other LabelPrefix the shift stays 0, so odd and even rows are placed on the same
        ' pitch. The constant is chosen by orientation: the first one when gross H is at least
        ' gross V, the second one otherwise. Worked example: format 4, BruttoH_A4 = 220,
        ' BruttoV_A4 = 307 and spacing 3. Here H < V, so the shift is 307 - (297 + 6) = 4.
        If GridLabelModule.LabelPrefix = "Mitsubishi Diamond Digital 170g" Then

            If szereg_t = 1 And BruttoH_A1 >= BruttoV_A1 Then PrzesuniecieZnakow_Caly = BruttoV_A1 - (594 + 2 * Form_Glowna.SpacingInput.Value)
            If szereg_t = 1 And BruttoH_A1 < BruttoV_A1 Then PrzesuniecieZnakow_Caly = BruttoV_A1 - (841 + 2 * Form_Glowna.SpacingInput.Value)
            If szereg_t = 2 And BruttoH_A2 >= BruttoV_A2 Then PrzesuniecieZnakow_Caly = BruttoV_A2 - (420 + 2 * Form_Glowna.SpacingInput.Value)
            If szereg_t = 2 And BruttoH_A2 < BruttoV_A2 Then PrzesuniecieZnakow_Caly = BruttoV_A2 - (594 + 2 * Form_Glowna.SpacingInput.Value)
            If szereg_t = 3 And BruttoH_A3 >= BruttoV_A3 Then PrzesuniecieZnakow_Caly = BruttoV_A3 - (297 + 2 * Form_Glowna.SpacingInput.Value)
            If szereg_t = 3 And BruttoH_A3 < BruttoV_A3 Then PrzesuniecieZnakow_Caly = BruttoV_A3 - (420 + 2 * Form_Glowna.SpacingInput.Value)
            If szereg_t = 4 And BruttoH_A4 >= BruttoV_A4 Then PrzesuniecieZnakow_Caly = BruttoV_A4 - (210 + 2 * Form_Glowna.SpacingInput.Value)
            If szereg_t = 4 And BruttoH_A4 < BruttoV_A4 Then PrzesuniecieZnakow_Caly = BruttoV_A4 - (297 + 2 * Form_Glowna.SpacingInput.Value)
            If szereg_t = 5 And BruttoH_A5 >= BruttoV_A5 Then PrzesuniecieZnakow_Caly = BruttoV_A5 - (148 + 2 * Form_Glowna.SpacingInput.Value)
            If szereg_t = 5 And BruttoH_A5 < BruttoV_A5 Then PrzesuniecieZnakow_Caly = BruttoV_A5 - (210 + 2 * Form_Glowna.SpacingInput.Value)
            If szereg_t = 6 And BruttoH_A6 >= BruttoV_A6 Then PrzesuniecieZnakow_Caly = BruttoV_A6 - (105 + 2 * Form_Glowna.SpacingInput.Value)
            If szereg_t = 6 And BruttoH_A6 < BruttoV_A6 Then PrzesuniecieZnakow_Caly = BruttoV_A6 - (148 + 2 * Form_Glowna.SpacingInput.Value)
            If szereg_t = 7 And BruttoH_DL >= BruttoV_DL Then PrzesuniecieZnakow_Caly = BruttoV_DL - (99 + 2 * Form_Glowna.SpacingInput.Value)
            If szereg_t = 7 And BruttoH_DL < BruttoV_DL Then PrzesuniecieZnakow_Caly = BruttoV_DL - (210 + 2 * Form_Glowna.SpacingInput.Value)

        End If


        ' This stock follows the same pattern with its own larger constants. Only one of the two
        ' prefix blocks can match.
        If GridLabelModule.LabelPrefix = "Mitsubishi Diamond Digital 250g" Then

            If szereg_t = 1 And BruttoH_A1 >= BruttoV_A1 Then PrzesuniecieZnakow_Caly = BruttoV_A1 - (707 + 2 * Form_Glowna.SpacingInput.Value)
            If szereg_t = 1 And BruttoH_A1 < BruttoV_A1 Then PrzesuniecieZnakow_Caly = BruttoV_A1 - (1000 + 2 * Form_Glowna.SpacingInput.Value)
            If szereg_t = 2 And BruttoH_A2 >= BruttoV_A2 Then PrzesuniecieZnakow_Caly = BruttoV_A2 - (500 + 2 * Form_Glowna.SpacingInput.Value)
            If szereg_t = 2 And BruttoH_A2 < BruttoV_A2 Then PrzesuniecieZnakow_Caly = BruttoV_A2 - (707 + 2 * Form_Glowna.SpacingInput.Value)
            If szereg_t = 3 And BruttoH_A3 >= BruttoV_A3 Then PrzesuniecieZnakow_Caly = BruttoV_A3 - (353 + 2 * Form_Glowna.SpacingInput.Value)
            If szereg_t = 3 And BruttoH_A3 < BruttoV_A3 Then PrzesuniecieZnakow_Caly = BruttoV_A3 - (500 + 2 * Form_Glowna.SpacingInput.Value)
            If szereg_t = 4 And BruttoH_A4 >= BruttoV_A4 Then PrzesuniecieZnakow_Caly = BruttoV_A4 - (250 + 2 * Form_Glowna.SpacingInput.Value)
            If szereg_t = 4 And BruttoH_A4 < BruttoV_A4 Then PrzesuniecieZnakow_Caly = BruttoV_A4 - (353 + 2 * Form_Glowna.SpacingInput.Value)
            If szereg_t = 5 And BruttoH_A5 >= BruttoV_A5 Then PrzesuniecieZnakow_Caly = BruttoV_A5 - (176 + 2 * Form_Glowna.SpacingInput.Value)
            If szereg_t = 5 And BruttoH_A5 < BruttoV_A5 Then PrzesuniecieZnakow_Caly = BruttoV_A5 - (250 + 2 * Form_Glowna.SpacingInput.Value)
            If szereg_t = 6 And BruttoH_A6 >= BruttoV_A6 Then PrzesuniecieZnakow_Caly = BruttoV_A6 - (125 + 2 * Form_Glowna.SpacingInput.Value)
            If szereg_t = 6 And BruttoH_A6 < BruttoV_A6 Then PrzesuniecieZnakow_Caly = BruttoV_A6 - (176 + 2 * Form_Glowna.SpacingInput.Value)
            If szereg_t = 7 And BruttoH_DL >= BruttoV_DL Then PrzesuniecieZnakow_Caly = BruttoV_DL - (117 + 2 * Form_Glowna.SpacingInput.Value)
            If szereg_t = 7 And BruttoH_DL < BruttoV_DL Then PrzesuniecieZnakow_Caly = BruttoV_DL - (250 + 2 * Form_Glowna.SpacingInput.Value)

        End If


        ' LINE DLA DTP
        ImpositionHelper.SheetCountB = ImpositionHelper.UsageRows
        ' SheetCountA takes the column count. It is the threshold that the half-sheet test below
        ' compares w against.
        ImpositionHelper.SheetCountA = ImpositionHelper.UsageColumns


        ' When the die-cut gap plus the default margin is positive, rows past half of SheetCountA
        ' move down by that sum. The division is floating-point: with SheetCountA = 5 the half is
        ' 2.5, so rows 1 and 2 stay at 0 and row 3 onward are offset.
        If (SettingsFileWriter.DieCutGapHorizontal + ImpositionHelper.DefaultMargin) > 0 Then
            If w <= ImpositionHelper.SheetCountA / 2 Then TopY = 0.0
            If w > ImpositionHelper.SheetCountA / 2 Then TopY = (SettingsFileWriter.DieCutGapHorizontal + ImpositionHelper.DefaultMargin)
        Else
            TopY = 0.0
        End If

        ' Unlike CutMarginX below, this also subtracts MarkBandSide and the extra spacing.
        PozycjaX = My.Settings.MarginesLewy + ImpositionHelper.MarginTopB - ImpositionHelper.FoldTolerance - ImpositionHelper.MarkBandSide - Znaczniki_Marginesy.nud_OdstepDodatkowy.Value

        ' CutMarginX is stored on ImpositionHelper for other code to read. It is the same X
        ' without the mark band and the extra spacing.
        ImpositionHelper.CutMarginX = My.Settings.MarginesLewy + ImpositionHelper.MarginTopB - ImpositionHelper.FoldTolerance


        ' Odd rows sit on the plain row pitch (w - 1) * ScaleFactorB, with no shift added.
        If w Mod 2 = 1 Then
            PozycjaY = My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + (w - 1) * ImpositionHelper.ScaleFactorB + TopY
        End If

        ' Even rows add the stock-specific shift. Worked example: top margin 10, MarginTopA 5,
        ' ScaleFactorB 100, TopY 0, shift 4, w = 2. That gives 10 + 5 + 100 + 0 + 4 = 119.
        If w Mod 2 = 0 Then
            PozycjaY = My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + (w - 1) * ImpositionHelper.ScaleFactorB + TopY + PrzesuniecieZnakow_Caly
        End If

        ' Positions are in millimetres, and multiplying by 2.83464 converts them to PDF points.
        ' The rectangle's left edge is PozycjaX - ScaleFactorA, so the box ends at PozycjaX and
        ' extends leftward by the gross width. Line thickness comes from the net-mark thickness
        ' control.
        ImpositionHelper.CurrentPage.Elements.Add(New PageElements.Rectangle((PozycjaX - ImpositionHelper.ScaleFactorA) * 2.83464, PozycjaY * 2.83464, ImpositionHelper.ScaleFactorA * 2.83464, ImpositionHelper.ScaleFactorB * 2.83464, GrossBoxColor, Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), LineStyle.Solid))


        '############################################################################################

        If w Mod 2 = 1 Then
            ' OFFSET X
            Dim XRF As Single = Convert.ToSingle(Form_Glowna.SpacingInput.Value)
        End If

        If w Mod 2 = 0 Then
            ' OFFSET X
            Dim XRF As Single = Convert.ToSingle(Form_Glowna.SpacingInput.Value)
        End If

        If w Mod 2 = 1 Then
            CropTopPreview = My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + (w) * ImpositionHelper.ScaleFactorB + TopY - PrzesuniecieZnakow_Caly

        End If
        If w Mod 2 = 0 Then
            CropTopPreview = My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + (w) * ImpositionHelper.ScaleFactorB + TopY
        End If

        If w Mod 2 = 1 Then
            ' OFFSET Y
            Dim XTF As Single = Convert.ToSingle(Form_Glowna.SpacingInput.Value)
        End If

        If w Mod 2 = 0 Then
            ' OFFSET Y
            Dim XTF As Single = Convert.ToSingle(Form_Glowna.SpacingInput.Value)
        End If

    End Sub

#End Region

End Class
End Namespace
