' Draws two short vertical marks on the current PDF page, one at each side of a single column near
' the bottom edge of the sheet. The method works in millimetres and converts every coordinate to
' PDF points only when it builds each line. It first writes the chosen series' gross sizes into
' ImpositionHelper.ScaleFactorA/B and copies the usage row and column counts into SheetCountB/A.
' It then reads those shared values back to place the marks. Any other code that reads those
' helper fields afterwards sees the values left by the last call.
Imports Imposition
Imports LabelGridLayout
Imports SettingsExport

Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits Form

#Region "Rysowanie Gui"


    ''' <summary>
    ''' Positions column k's marks from margins, the grip offset, k-1 whole column pitches and two
    ''' offsets: a pair offset between odd and even columns, and a gap added to the second half of
    ''' the columns. The w argument is not read here. If szereg_t is outside 1–7, ScaleFactorA/B
    ''' keep whatever earlier code set.
    ''' </summary>
    Public Sub RysujZnacznikiBruttoNettoKreator_DolnaKrawedz_preview(ByVal szereg_t As Integer, ByVal w As Integer, ByVal k As Integer)

        Dim pozX As Single
        Dim pozXnext As Single


        Dim pozPom As Single
        Dim pozXbruttoL As Single

        Dim przesuniecie_gora As Single
        Dim przesuniecie_dol As Single

        przesuniecie_gora = 0
        przesuniecie_dol = 0

        Dim N_arkusz As Integer
        If nr_rzutu Mod 2 = 1 Then
            N_arkusz = Messages.ResourceStringL
        Else
            N_arkusz = Messages.ResourceStringP
        End If

        If nr_rzutu Mod 2 = 1 And GridLabelModule.LayoutMode = 2 And ImpositionHelper.CountC = 2 Then
            N_arkusz = Messages.ResourceStringP
        End If
        If nr_rzutu Mod 2 = 1 And GridLabelModule.LayoutMode = 1 And ImpositionHelper.CountC = 1 Then
            N_arkusz = Messages.ResourceStringP
        End If
        If nr_rzutu Mod 2 = 1 And GridLabelModule.LayoutMode = 3 And ImpositionHelper.CountC = 3 Then
            N_arkusz = Messages.ResourceStringP
        End If

        ' Each series number 1–7 picks its horizontal and vertical gross size. ScaleFactorA then
        ' acts as the column pitch for all X positions below.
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

        ' With this prefix, przesuniecie_dol is the horizontal gross size minus a fixed width plus
        ' twice the spacing. Which width is used depends on whether the horizontal size is at
        ' least the vertical one. Example for szereg_t 4 with BruttoH 310, BruttoV 220 and spacing
        ' 3: 310 − (297 + 6) = 7. If the prefix matches neither lookup, przesuniecie_dol stays 0
        ' and odd and even columns are spaced alike.
        If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then

            If szereg_t = 1 And BruttoH_A1 >= BruttoV_A1 Then
                przesuniecie_dol = BruttoH_A1 - Convert.ToSingle(841 + 2 * Form_Glowna.SpacingInput.Value)
            End If
            If szereg_t = 1 And BruttoH_A1 < BruttoV_A1 Then
                przesuniecie_dol = BruttoH_A1 - Convert.ToSingle(594 + 2 * Form_Glowna.SpacingInput.Value)
            End If


            If szereg_t = 2 And BruttoH_A2 >= BruttoV_A2 Then
                przesuniecie_dol = BruttoH_A2 - Convert.ToSingle(594 + 2 * Form_Glowna.SpacingInput.Value)
            End If
            If szereg_t = 2 And BruttoH_A2 < BruttoV_A2 Then
                przesuniecie_dol = BruttoH_A2 - Convert.ToSingle(420 + 2 * Form_Glowna.SpacingInput.Value)
            End If


            If szereg_t = 3 And BruttoH_A3 >= BruttoV_A3 Then
                przesuniecie_dol = BruttoH_A3 - Convert.ToSingle(420 + 2 * Form_Glowna.SpacingInput.Value)
            End If
            If szereg_t = 3 And BruttoH_A3 < BruttoV_A3 Then
                przesuniecie_dol = BruttoH_A3 - Convert.ToSingle(297 + 2 * Form_Glowna.SpacingInput.Value)
            End If


            If szereg_t = 4 And BruttoH_A4 >= BruttoV_A4 Then
                przesuniecie_dol = BruttoH_A4 - Convert.ToSingle(297 + 2 * Form_Glowna.SpacingInput.Value)
            End If
            If szereg_t = 4 And BruttoH_A4 < BruttoV_A4 Then
                przesuniecie_dol = BruttoH_A4 - Convert.ToSingle(210 + 2 * Form_Glowna.SpacingInput.Value)
            End If


            If szereg_t = 5 And BruttoH_A5 >= BruttoV_A5 Then
                przesuniecie_dol = BruttoH_A5 - Convert.ToSingle(210 + 2 * Form_Glowna.SpacingInput.Value)
            End If
            If szereg_t = 5 And BruttoH_A5 < BruttoV_A5 Then
                przesuniecie_dol = BruttoH_A5 - Convert.ToSingle(148 + 2 * Form_Glowna.SpacingInput.Value)
            End If


            If szereg_t = 6 And BruttoH_A6 >= BruttoV_A6 Then
                przesuniecie_dol = BruttoH_A6 - Convert.ToSingle(148 + 2 * Form_Glowna.SpacingInput.Value)
            End If
            If szereg_t = 6 And BruttoH_A6 < BruttoV_A6 Then
                przesuniecie_dol = BruttoH_A6 - Convert.ToSingle(105 + 2 * Form_Glowna.SpacingInput.Value)
            End If


            If szereg_t = 7 And BruttoH_DL >= BruttoV_DL Then
                przesuniecie_dol = BruttoH_DL - Convert.ToSingle(210 + 2 * Form_Glowna.SpacingInput.Value)
            End If
            If szereg_t = 7 And BruttoH_DL < BruttoV_DL Then
                przesuniecie_dol = BruttoH_DL - Convert.ToSingle(99 + 2 * Form_Glowna.SpacingInput.Value)
            End If

        End If

        ' Same rule as the block above, but with a second table of fixed widths for the other
        ' prefix. Only one of the two blocks can match, since both compare the same prefix.
        If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then

            If szereg_t = 1 And BruttoH_A1 >= BruttoV_A1 Then
                przesuniecie_dol = BruttoH_A1 - Convert.ToSingle(1000 + 2 * Form_Glowna.SpacingInput.Value)
            End If
            If szereg_t = 1 And BruttoH_A1 < BruttoV_A1 Then
                przesuniecie_dol = BruttoH_A1 - Convert.ToSingle(707 + 2 * Form_Glowna.SpacingInput.Value)
            End If


            If szereg_t = 2 And BruttoH_A2 >= BruttoV_A2 Then
                przesuniecie_dol = BruttoH_A2 - Convert.ToSingle(707 + 2 * Form_Glowna.SpacingInput.Value)
            End If
            If szereg_t = 2 And BruttoH_A2 < BruttoV_A2 Then
                przesuniecie_dol = BruttoH_A2 - Convert.ToSingle(500 + 2 * Form_Glowna.SpacingInput.Value)
            End If


            If szereg_t = 3 And BruttoH_A3 >= BruttoV_A3 Then
                przesuniecie_dol = BruttoH_A3 - Convert.ToSingle(500 + 2 * Form_Glowna.SpacingInput.Value)
            End If
            If szereg_t = 3 And BruttoH_A3 < BruttoV_A3 Then
                przesuniecie_dol = BruttoH_A3 - Convert.ToSingle(353 + 2 * Form_Glowna.SpacingInput.Value)
            End If


            If szereg_t = 4 And BruttoH_A4 >= BruttoV_A4 Then
                przesuniecie_dol = BruttoH_A4 - Convert.ToSingle(353 + 2 * Form_Glowna.SpacingInput.Value)
            End If
            If szereg_t = 4 And BruttoH_A4 < BruttoV_A4 Then
                przesuniecie_dol = BruttoH_A4 - Convert.ToSingle(250 + 2 * Form_Glowna.SpacingInput.Value)
            End If


            If szereg_t = 5 And BruttoH_A5 >= BruttoV_A5 Then
                przesuniecie_dol = BruttoH_A5 - Convert.ToSingle(250 + 2 * Form_Glowna.SpacingInput.Value)
            End If
            If szereg_t = 5 And BruttoH_A5 < BruttoV_A5 Then
                przesuniecie_dol = BruttoH_A5 - Convert.ToSingle(176 + 2 * Form_Glowna.SpacingInput.Value)
            End If


            If szereg_t = 6 And BruttoH_A6 >= BruttoV_A6 Then
                przesuniecie_dol = BruttoH_A6 - Convert.ToSingle(176 + 2 * Form_Glowna.SpacingInput.Value)
            End If
            If szereg_t = 6 And BruttoH_A6 < BruttoV_A6 Then
                przesuniecie_dol = BruttoH_A6 - Convert.ToSingle(125 + 2 * Form_Glowna.SpacingInput.Value)
            End If


            If szereg_t = 7 And BruttoH_DL >= BruttoV_DL Then
                przesuniecie_dol = BruttoH_DL - Convert.ToSingle(250 + 2 * Form_Glowna.SpacingInput.Value)
            End If
            If szereg_t = 7 And BruttoH_DL < BruttoV_DL Then
                przesuniecie_dol = BruttoH_DL - Convert.ToSingle(117 + 2 * Form_Glowna.SpacingInput.Value)
            End If

        End If

        ' These counts are stored in shared helper state before the half-split test below reads
        ' SheetCountB.
        ImpositionHelper.SheetCountB = ImpositionHelper.UsageRows
        ImpositionHelper.SheetCountA = ImpositionHelper.UsageColumns

        If SettingsFileWriter.DieCutGapVertical + ImpositionHelper.DefaultBleed > 0 Then
            ' The division is floating point, so with 5 rows the limit is 2.5 and k = 3 already
            ' falls in the shifted half. With no die-cut gap and no bleed, no column is shifted.
            If k <= ImpositionHelper.SheetCountB / 2 Then
                przesuniecie_gora = 0
            End If
            If k > ImpositionHelper.SheetCountB / 2 Then
                przesuniecie_gora = SettingsFileWriter.DieCutGapVertical + ImpositionHelper.DefaultBleed
            End If
        Else
            przesuniecie_gora = 0
        End If

        Dim HMargin As Single
        Dim zposh As Single
        Dim zposv As Single
        Dim fposy As Single
        Dim vposy As Single

        HMargin = My.Settings.MarginesGorny
        zposh = ImpositionHelper.MarginBottomA
        zposv = ImpositionHelper.MarginRightB
        fposy = ImpositionHelper.MarginBottomA / 2
        ' Reduces to top margin + MarginBottomA/2 − MarginRightB. Example: 10 + 20 − 5 − 10 = 15,
        ' so both marks run from Y 15 down to Y 25 (15 + 20/2).
        vposy = HMargin + zposh - zposv - fposy

        ' Odd columns start at the plain pitch position; even columns are pushed right by
        ' przesuniecie_dol. Example with left margin 10, grip 5, pitch 100, no gap, pair offset 7:
        ' k=1 gives 15 and k=2 gives 10 + 5 + 100 + 7 = 122.
        If k Mod 2 = 1 Then
            pozX = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + (k - 1) * ImpositionHelper.ScaleFactorA + przesuniecie_gora
        End If
        If k Mod 2 = 0 Then
            pozX = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + (k - 1) * ImpositionHelper.ScaleFactorA + przesuniecie_gora + przesuniecie_dol
        End If

        ' The right-hand mark sits one spacing inside the column's start, so with spacing 3 it
        ' lands at 18 for k=1 and 125 for k=2. Both parity branches give the same result.
        If k Mod 2 = 1 Then
            pozPom = pozX + Convert.ToSingle(Form_Glowna.SpacingInput.Value)
        End If
        If k Mod 2 = 0 Then
            pozPom = pozX + Convert.ToSingle(Form_Glowna.SpacingInput.Value)
        End If

        'BruttoR
        ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(CSng(pozPom * 2.83464), CSng(vposy * 2.83464), CSng(pozPom * 2.83464), CSng((vposy + ImpositionHelper.MarginBottomA / 2) * 2.83464), Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), _lineColor, ceTe.DynamicPDF.LineStyle.Solid))

        ' The column end for odd k is one pitch past its start, less the pair offset: 15 + 100 − 7
        ' = 108. For even k it is recomputed from k full pitches with no pair offset: 10 + 5 + 200
        ' = 215. An odd and even pair therefore together spans exactly two pitches.
        If k Mod 2 = 1 Then
            pozXnext = pozX + ImpositionHelper.ScaleFactorA - przesuniecie_dol
        End If
        If k Mod 2 = 0 Then
            pozXnext = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + k * ImpositionHelper.ScaleFactorA + przesuniecie_gora
        End If

        ' The left-hand mark sits one spacing inside the column end (105 and 212 in the example).
        ' Every X and Y value is multiplied by 2.83464 when the line is built, turning millimetres
        ' into PDF points. The stroke width comes from the net-mark thickness control.
        If k Mod 2 = 1 Then
            pozXbruttoL = pozXnext - Convert.ToSingle(Form_Glowna.SpacingInput.Value)
        End If
        If k Mod 2 = 0 Then
            pozXbruttoL = pozXnext - Convert.ToSingle(Form_Glowna.SpacingInput.Value)
        End If

        'BruttoL
        ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(CSng(pozXbruttoL * 2.83464), CSng(vposy * 2.83464), CSng(pozXbruttoL * 2.83464), CSng((vposy + ImpositionHelper.MarginBottomA / 2) * 2.83464), Convert.ToSingle(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), _lineColor, ceTe.DynamicPDF.LineStyle.Solid))

    End Sub


#End Region

#Region "Zmienne globalne"

    ''' <summary>
    ''' Only its parity is read by the drawing method, which uses it together with LayoutMode and
    ''' CountC to choose between two resource values.
    ''' </summary>
    Private nr_rzutu As Integer


#End Region

End Class
End Namespace
