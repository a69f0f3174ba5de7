' Draws a preview outline of one net-size cell, cell k of a row along the top edge, onto the
' current PDF page. The series number picks the gross cell size, the label prefix picks an inset
' that trims the cell, and the cell's place in the row picks a horizontal shift. The result is
' added as a rectangle to ImpositionHelper.CurrentPage. Along the way it writes the shared
' ImpositionHelper fields ScaleFactorA/B, SheetCountA/B and CutMarginY, which keep their values
' after the call.
Imports LabelGridLayout
Imports Imposition
Imports SettingsExport

Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits Form

    ''' <summary>
    ''' Only its parity is read here: odd values select ResourceStringL as the orientation text, and
    ''' even values select ResourceStringP.
    ''' </summary>
    Private OrientationIndex As Integer
    ''' <summary>
    ''' Colour of the rectangle outline that the method adds to the page.
    ''' </summary>
    Private K1Color As ceTe.DynamicPDF.CmykColor

    ''' <summary>
    ''' k is used as a 1-based cell index, because the cell's left edge is offset by (k - 1) cell
    ''' widths. szereg_t chooses which pair of BruttoH_/BruttoV_ sizes the cell takes.
    ''' </summary>
    Public Sub RysujZnacznikiBruttoNettoKreator_GornaKrawedz_preview(ByVal szereg_t As Integer, ByVal w As Integer, ByVal k As Integer)
        Dim XPom As Single
        Dim xpomodstep_B As Single = 0
        Dim xpomodstep As Single = 0
        Dim orientacja As String

        Dim Ypom_B As Single

        If OrientationIndex Mod 2 = 1 Then
            orientacja = Messages.ResourceStringL
        Else
            orientacja = Messages.ResourceStringP
        End If

        ' These three checks turn an odd orientation back to ResourceStringP, but only when
        ' LayoutMode and CountC are equal and both are 1, 2 or 3.
        If OrientationIndex Mod 2 = 1 And GridLabelModule.LayoutMode = 2 And ImpositionHelper.CountC = 2 Then
            orientacja = Messages.ResourceStringP
        End If

        If OrientationIndex Mod 2 = 1 And GridLabelModule.LayoutMode = 1 And ImpositionHelper.CountC = 1 Then
            orientacja = Messages.ResourceStringP
        End If

        If OrientationIndex Mod 2 = 1 And GridLabelModule.LayoutMode = 3 And ImpositionHelper.CountC = 3 Then
            orientacja = Messages.ResourceStringP
        End If

        ' Each szereg_t from 1 to 7 copies its horizontal and vertical gross sizes into the shared
        ' ScaleFactorA and ScaleFactorB. Any other value leaves both as they were from an earlier
        ' call.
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

        ' The inset is the gross width minus a constant plus twice the spacing. The constant
        ' depends on the series and on whether the cell is wider than it is tall. For example,
        ' with szereg_t = 4, BruttoH_A4 = 320, BruttoV_A4 = 300 and spacing 5, the inset is 320 -
        ' (297 + 10) = 13. When neither prefix matches, the inset stays 0.
        If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(
47044) Then
            If szereg_t = 1 And BruttoH_A1 >= BruttoV_A1 Then
                xpomodstep_B = BruttoH_A1 - (841 + 2 * Form_Glowna.SpacingInput.Value)
            End If
            If szereg_t = 1 And BruttoH_A1 < BruttoV_A1 Then
                xpomodstep_B = BruttoH_A1 - (594 + 2 * Form_Glowna.SpacingInput.Value)
            End If

            If szereg_t = 2 And BruttoH_A2 >= BruttoV_A2 Then
                xpomodstep_B = BruttoH_A2 - (594 + 2 * Form_Glowna.SpacingInput.Value)
            End If
            If szereg_t = 2 And BruttoH_A2 < BruttoV_A2 Then
                xpomodstep_B = BruttoH_A2 - (420 + 2 * Form_Glowna.SpacingInput.Value)
            End If

            If szereg_t = 3 And BruttoH_A3 >= BruttoV_A3 Then
                xpomodstep_B = BruttoH_A3 - (420 + 2 * Form_Glowna.SpacingInput.Value)
            End If
            If szereg_t = 3 And BruttoH_A3 < BruttoV_A3 Then
                xpomodstep_B = BruttoH_A3 - (297 + 2 * Form_Glowna.SpacingInput.Value)
            End If

            If szereg_t = 4 And BruttoH_A4 >= BruttoV_A4 Then
                xpomodstep_B = BruttoH_A4 - (297 + 2 * Form_Glowna.SpacingInput.Value)
            End If
            If szereg_t = 4 And BruttoH_A4 < BruttoV_A4 Then
                xpomodstep_B = BruttoH_A4 - (210 + 2 * Form_Glowna.SpacingInput.Value)
            End If

            If szereg_t = 5 And BruttoH_A5 >= BruttoV_A5 Then
                xpomodstep_B = BruttoH_A5 - (210 + 2 * Form_Glowna.SpacingInput.Value)
            End If
            If szereg_t = 5 And BruttoH_A5 < BruttoV_A5 Then
                xpomodstep_B = BruttoH_A5 - (148 + 2 * Form_Glowna.SpacingInput.Value)
            End If

            If szereg_t = 6 And BruttoH_A6 >= BruttoV_A6 Then
                xpomodstep_B = BruttoH_A6 - (148 + 2 * Form_Glowna.SpacingInput.Value)
            End If
            If szereg_t = 6 And BruttoH_A6 < BruttoV_A6 Then
                xpomodstep_B = BruttoH_A6 - (105 + 2 * Form_Glowna.SpacingInput.Value)
            End If

            If szereg_t = 7 And BruttoH_DL >= BruttoV_DL Then
                xpomodstep_B = BruttoH_DL - (210 + 2 * Form_Glowna.SpacingInput.Value)
            End If
            If szereg_t = 7 And BruttoH_DL < BruttoV_DL Then
                xpomodstep_B = BruttoH_DL - (99 + 2 * Form_Glowna.SpacingInput.Value)
            End If


        End If

        ' Same rule as above, with a larger set of constants. If both lookups return the same
        ' text, this block runs second, so its value is the one kept.
        If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(
17220) Then
            If szereg_t = 1 And BruttoH_A1 >= BruttoV_A1 Then
                xpomodstep_B = BruttoH_A1 - (1000 + 2 * Form_Glowna.SpacingInput.Value)
            End If
            If szereg_t = 1 And BruttoH_A1 < BruttoV_A1 Then
                xpomodstep_B = BruttoH_A1 - (707 + 2 * Form_Glowna.SpacingInput.Value)
            End If

            If szereg_t = 2 And BruttoH_A2 >= BruttoV_A2 Then
                xpomodstep_B = BruttoH_A2 - (707 + 2 * Form_Glowna.SpacingInput.Value)
            End If
            If szereg_t = 2 And BruttoH_A2 < BruttoV_A2 Then
                xpomodstep_B = BruttoH_A2 - (500 + 2 * Form_Glowna.SpacingInput.Value)
            End If

            If szereg_t = 3 And BruttoH_A3 >= BruttoV_A3 Then
                xpomodstep_B = BruttoH_A3 - (500 + 2 * Form_Glowna.SpacingInput.Value)
            End If
            If szereg_t = 3 And BruttoH_A3 < BruttoV_A3 Then
                xpomodstep_B = BruttoH_A3 - (353 + 2 * Form_Glowna.SpacingInput.Value)
            End If

            If szereg_t = 4 And BruttoH_A4 >= BruttoV_A4 Then
                xpomodstep_B = BruttoH_A4 - (353 + 2 * Form_Glowna.SpacingInput.Value)
            End If
            If szereg_t = 4 And BruttoH_A4 < BruttoV_A4 Then
                xpomodstep_B = BruttoH_A4 - (250 + 2 * Form_Glowna.SpacingInput.Value)
            End If

            If szereg_t = 5 And BruttoH_A5 >= BruttoV_A5 Then
                xpomodstep_B = BruttoH_A5 - (250 + 2 * Form_Glowna.SpacingInput.Value)
            End If
            If szereg_t = 5 And BruttoH_A5 < BruttoV_A5 Then
                xpomodstep_B = BruttoH_A5 - (176 + 2 * Form_Glowna.SpacingInput.Value)
            End If

            If szereg_t = 6 And BruttoH_A6 >= BruttoV_A6 Then
                xpomodstep_B = BruttoH_A6 - (176 + 2 * Form_Glowna.SpacingInput.Value)
            End If
            If szereg_t = 6 And BruttoH_A6 < BruttoV_A6 Then
                xpomodstep_B = BruttoH_A6 - (125 + 2 * Form_Glowna.SpacingInput.Value)
            End If

            If szereg_t = 7 And BruttoH_DL >= BruttoV_DL Then
                xpomodstep_B = BruttoH_DL - (250 + 2 * Form_Glowna.SpacingInput.Value)
            End If
            If szereg_t = 7 And BruttoH_DL < BruttoV_DL Then
                xpomodstep_B = BruttoH_DL - (117 + 2 * Form_Glowna.SpacingInput.Value)
            End If


        End If


        ' The row count copied here is the one the half-row test below divides by two.
        ImpositionHelper.SheetCountB = ImpositionHelper.UsageRows
        ImpositionHelper.SheetCountA = ImpositionHelper.UsageColumns

        ' "/" is floating division, so with 5 rows the half is 2.5, and cells from k = 3 on are
        ' shifted right by die-cut gap plus bleed.
        If SettingsFileWriter.DieCutGapVertical + ImpositionHelper.DefaultBleed > 0 Then
            If k <= ImpositionHelper.SheetCountB / 2 Then
                xpomodstep = 0
            End If
            If k > ImpositionHelper.SheetCountB / 2 Then
                xpomodstep = SettingsFileWriter.DieCutGapVertical + ImpositionHelper.DefaultBleed
            End If
        Else
            xpomodstep = 0
        End If
        ' Top edge of the rectangle: the top margin, the margin offset, the mark band and the
        ' extra spacing added together.
        Ypom_B = My.Settings.MarginesGorny + ImpositionHelper.MarginRightA + ImpositionHelper.MarkBandTopBottom + Znaczniki_Marginesy.nud_OdstepDodatkowy.Value

        ' This is shared state. It leaves out MarkBandTopBottom and the extra spacing used for
        ' Ypom_B.
        ImpositionHelper.CutMarginY = My.Settings.MarginesGorny + ImpositionHelper.MarginRightA


        ' Odd cells start at the left edge of their gross cell. Even cells start further right by
        ' the inset. With left margin 10, grip 5, width 100, no half shift and inset 13, cell 1
        ' starts at 15 and cell 2 starts at 10 + 5 + 100 + 13 = 128.
        If k Mod 2 = 1 Then
            XPom = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + (k - 1) * ImpositionHelper.ScaleFactorA + xpomodstep
        End If

        If k Mod 2 = 0 Then
            XPom = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + (k - 1) * ImpositionHelper.ScaleFactorA + xpomodstep + xpomodstep_B

        End If


        ' Width and height are both the gross size less the inset, and every value is multiplied
        ' by the same factor 2.83464 for the PDF rectangle. With the numbers above, cell 1 spans
        ' 15 to 102 and cell 2 spans 128 to 215, so the pair has a gap of twice the inset between
        ' them.
        ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(XPom * 2.83464, Ypom_B * 2.83464, (ImpositionHelper.ScaleFactorA - xpomodstep_B) * 2.83464, (ImpositionHelper.ScaleFactorB - xpomodstep_B) * 2.83464, K1Color, Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value, ceTe.DynamicPDF.LineStyle.Solid))

        If k Mod 2 = 1 Then
            Dim odstep As Single
            odstep = Form_Glowna.SpacingInput.Value
        End If
        If k Mod 2 = 0 Then
            Dim odstep As Single
            odstep = Form_Glowna.SpacingInput.Value
        End If
        Dim XPomWiersz As Single

        ' For odd k this is the rectangle's right edge, 102 in the example. For even k it is the
        ' right edge of the gross cell without the inset, 10 + 5 + 2 * 100 = 215.
        If k Mod 2 = 1 Then
            XPomWiersz = XPom + ImpositionHelper.ScaleFactorA - xpomodstep_B
        End If
        If k Mod 2 = 0 Then
            XPomWiersz = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + k * ImpositionHelper.ScaleFactorA + xpomodstep

        End If

        If k Mod 2 = 1 Then
            Dim odstep As Single
            odstep = Form_Glowna.SpacingInput.Value
        End If
        If k Mod 2 = 0 Then
            Dim odstep As Single
            odstep = Form_Glowna.SpacingInput.Value
        End If
    End Sub


End Class
End Namespace
