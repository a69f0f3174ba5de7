' Draws two short horizontal trim marks on the left margin of ImpositionHelper.CurrentPage for one
' grid row w. The format index szereg_t picks the gross cell sizes, which become the shared
' ImpositionHelper scale factors. An extra offset y comes from a constant table chosen by
' LabelPrefix and by orientation. The top and bottom edges of the row are then computed in
' millimetres, offset by one spacing and added as two PDF lines. CurrentPage, UsageRows and
' UsageColumns must already be set, and this method overwrites ScaleFactorA/B and SheetCountA/B
' for any later reader.
Imports ceTe.DynamicPDF
Imports Imposition
Imports LabelGridLayout
Imports SettingsExport

Namespace Impozycjoner

	Partial Public Class Form_PasekWykonaj
		Inherits System.Windows.Forms.Form

		Public Sub RysujZnacznikiBruttoNettoKreator_LewaKrawedz_preview(szereg_t As Integer, w As Integer, k As Integer)
			Dim Y1_Gora, Y1_Dol, margines_modyfikacja_poziom, Y2_Gora, Y2_Dol As Single
			Dim x As Single = 0
			Dim y As Single = 0

			' These assignments must run before Y1_Gora and Y1_Dol are computed, because ScaleFactorB is used
			' as the row pitch there.
			If szereg_t = 1 Then
				' Each format index 1–7 assigns a pair of BruttoH/BruttoV values. Any other index
				' leaves both scale factors at whatever an earlier call set.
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

			' The two LabelPrefix branches hold different constant tables. If neither prefix
			' matches, y stays 0, so even and odd rows are positioned identically.
			If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
				If szereg_t = 1 And BruttoH_A1 >= BruttoV_A1 Then
					' Within a format, the landscape test (H >= V) picks the larger or smaller
					' constant. For example, BruttoV_A1 = 620 and spacing 3 give y = 620 - (594 +
					' 6) = 20.
					y = BruttoV_A1 - CSng(594 + 2 * My.Forms.Form_Glowna.SpacingInput.Value)
				End If
				If szereg_t = 1 And BruttoH_A1 < BruttoV_A1 Then
					y = BruttoV_A1 - CSng(841 + 2 * My.Forms.Form_Glowna.SpacingInput.Value)
				End If
				If szereg_t = 2 And BruttoH_A2 >= BruttoV_A2 Then
					y = BruttoV_A2 - CSng(420 + 2 * My.Forms.Form_Glowna.SpacingInput.Value)
				End If
				If szereg_t = 2 And BruttoH_A2 < BruttoV_A2 Then
					y = BruttoV_A2 - CSng(594 + 2 * My.Forms.Form_Glowna.SpacingInput.Value)
				End If
				If szereg_t = 3 And BruttoH_A3 >= BruttoV_A3 Then
					y = BruttoV_A3 - CSng(297 + 2 * My.Forms.Form_Glowna.SpacingInput.Value)
				End If
				If szereg_t = 3 And BruttoH_A3 < BruttoV_A3 Then
					y = BruttoV_A3 - CSng(420 + 2 * My.Forms.Form_Glowna.SpacingInput.Value)
				End If
				If szereg_t = 4 And BruttoH_A4 >= BruttoV_A4 Then
					y = BruttoV_A4 - CSng(210 + 2 * My.Forms.Form_Glowna.SpacingInput.Value)
				End If
				If szereg_t = 4 And BruttoH_A4 < BruttoV_A4 Then
					y = BruttoV_A4 - CSng(297 + 2 * My.Forms.Form_Glowna.SpacingInput.Value)
				End If
				If szereg_t = 5 And BruttoH_A5 >= BruttoV_A5 Then
					y = BruttoV_A5 - CSng(148 + 2 * My.Forms.Form_Glowna.SpacingInput.Value)
				End If
				If szereg_t = 5 And BruttoH_A5 < BruttoV_A5 Then
					y = BruttoV_A5 - CSng(210 + 2 * My.Forms.Form_Glowna.SpacingInput.Value)
				End If
				If szereg_t = 6 And BruttoH_A6 >= BruttoV_A6 Then
					y = BruttoV_A6 - CSng(105 + 2 * My.Forms.Form_Glowna.SpacingInput.Value)
				End If
				If szereg_t = 6 And BruttoH_A6 < BruttoV_A6 Then
					y = BruttoV_A6 - CSng(148 + 2 * My.Forms.Form_Glowna.SpacingInput.Value)
				End If
				If szereg_t = 7 And BruttoH_DL >= BruttoV_DL Then
					y = BruttoV_DL - CSng(99 + 2 * My.Forms.Form_Glowna.SpacingInput.Value)
				End If
				If szereg_t = 7 And BruttoH_DL < BruttoV_DL Then
					y = BruttoV_DL - CSng(210 + 2 * My.Forms.Form_Glowna.SpacingInput.Value)
				End If
			End If

			' This branch mirrors the one above, with its own constants per format and
			' orientation. Only the subtracted constant differs, while the spacing term is still
			' doubled.
			If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
				If szereg_t = 1 And BruttoH_A1 >= BruttoV_A1 Then
					y = BruttoV_A1 - CSng(707 + 2 * My.Forms.Form_Glowna.SpacingInput.Value)
				End If
				If szereg_t = 1 And BruttoH_A1 < BruttoV_A1 Then
					y = BruttoV_A1 - CSng(1000 + 2 * My.Forms.Form_Glowna.SpacingInput.Value)
				End If
				If szereg_t = 2 And BruttoH_A2 >= BruttoV_A2 Then
					y = BruttoV_A2 - CSng(500 + 2 * My.Forms.Form_Glowna.SpacingInput.Value)
				End If
				If szereg_t = 2 And BruttoH_A2 < BruttoV_A2 Then
					y = BruttoV_A2 - CSng(707 + 2 * My.Forms.Form_Glowna.SpacingInput.Value)
				End If
				If szereg_t = 3 And BruttoH_A3 >= BruttoV_A3 Then
					y = BruttoV_A3 - CSng(353 + 2 * My.Forms.Form_Glowna.SpacingInput.Value)
				End If
				If szereg_t = 3 And BruttoH_A3 < BruttoV_A3 Then
					y = BruttoV_A3 - CSng(500 + 2 * My.Forms.Form_Glowna.SpacingInput.Value)
				End If
				If szereg_t = 4 And BruttoH_A4 >= BruttoV_A4 Then
					y = BruttoV_A4 - CSng(250 + 2 * My.Forms.Form_Glowna.SpacingInput.Value)
				End If
				If szereg_t = 4 And BruttoH_A4 < BruttoV_A4 Then
					y = BruttoV_A4 - CSng(353 + 2 * My.Forms.Form_Glowna.SpacingInput.Value)
				End If
				If szereg_t = 5 And BruttoH_A5 >= BruttoV_A5 Then
					y = BruttoV_A5 - CSng(176 + 2 * My.Forms.Form_Glowna.SpacingInput.Value)
				End If
				If szereg_t = 5 And BruttoH_A5 < BruttoV_A5 Then
					y = BruttoV_A5 - CSng(250 + 2 * My.Forms.Form_Glowna.SpacingInput.Value)
				End If
				If szereg_t = 6 And BruttoH_A6 >= BruttoV_A6 Then
					y = BruttoV_A6 - CSng(125 + 2 * My.Forms.Form_Glowna.SpacingInput.Value)
				End If
				If szereg_t = 6 And BruttoH_A6 < BruttoV_A6 Then
					y = BruttoV_A6 - CSng(176 + 2 * My.Forms.Form_Glowna.SpacingInput.Value)
				End If
				If szereg_t = 7 And BruttoH_DL >= BruttoV_DL Then
					y = BruttoV_DL - CSng(117 + 2 * My.Forms.Form_Glowna.SpacingInput.Value)
				End If
				If szereg_t = 7 And BruttoH_DL < BruttoV_DL Then
					y = BruttoV_DL - CSng(250 + 2 * My.Forms.Form_Glowna.SpacingInput.Value)
				End If
			End If

			' These copy the current usage grid into the shared sheet counts. The split test below
			' reads SheetCountA.
			ImpositionHelper.SheetCountB = ImpositionHelper.UsageRows
			ImpositionHelper.SheetCountA = ImpositionHelper.UsageColumns

			' When the gap plus margin is zero or negative, no half-sheet shift is applied and x
			' is 0 for every row.
			If SettingsFileWriter.DieCutGapHorizontal + ImpositionHelper.DefaultMargin > 0 Then
				' VB "/" is floating division, so 5 columns split at 2.5. Rows 1–2 get no offset,
				' and rows 3–5 are shifted by DieCutGapHorizontal + DefaultMargin.
				If w <= ImpositionHelper.SheetCountA / 2 Then
					x = 0
				End If
				If w > ImpositionHelper.SheetCountA / 2 Then
					x = SettingsFileWriter.DieCutGapHorizontal + ImpositionHelper.DefaultMargin
				End If
			Else
				x = 0
			End If

			' This is the horizontal start of both marks in millimetres: the left margin plus
			' FoldTolerance.
			margines_modyfikacja_poziom = My.Settings.MarginesLewy + ImpositionHelper.FoldTolerance

			' Odd rows take the plain row start, and even rows also add y. With a top margin of
			' 10, MarginTopA 5, pitch 100, x 0 and y 20, row 2 starts at 10 + 5 + 100 + 20 = 135.
			If w Mod 2 = 1 Then
				Y1_Gora = My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + (w - 1) * ImpositionHelper.ScaleFactorB + x
			End If
			If w Mod 2 = 0 Then
				Y1_Gora = My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + (w - 1) * ImpositionHelper.ScaleFactorB + x + y
			End If
			' The upper mark is placed one spacing past the computed top edge, so 135 with spacing
			' 3 draws at 138.
			If w Mod 2 = 1 Then
				Y2_Gora = Y1_Gora + CSng(My.Forms.Form_Glowna.SpacingInput.Value)
			End If
			If w Mod 2 = 0 Then
				Y2_Gora = Y1_Gora + CSng(My.Forms.Form_Glowna.SpacingInput.Value)
			End If

			' 2.83464 converts millimetres to PDF points (72 / 25.4), so 10 mm becomes 28.35 pt.
			' The mark starts at margines_modyfikacja_poziom and runs right for half of MarginTopB.
			ImpositionHelper.CurrentPage.Elements.Add(New PageElements.Line(CSng(margines_modyfikacja_poziom * 2.83464), CSng(Y2_Gora * 2.83464), CSng((margines_modyfikacja_poziom + ImpositionHelper.MarginTopB / 2) * 2.83464), CSng(Y2_Gora * 2.83464), CSng(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), _lineColor, LineStyle.Solid))

			' The bottom edge is one pitch further down than the top edge. Odd rows subtract y,
			' and even rows don't. With the same numbers, row 1 ends at 10 + 5 + 100 - 20 = 95,
			' and its mark is drawn at 92.
			If w Mod 2 = 1 Then
				Y1_Dol = My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + w * ImpositionHelper.ScaleFactorB + x - y
			End If
			If w Mod 2 = 0 Then
				Y1_Dol = My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + w * ImpositionHelper.ScaleFactorB + x
			End If
			If w Mod 2 = 1 Then
				' The lower mark sits one spacing above the computed edge, mirroring Y2_Gora.
				Y2_Dol = Y1_Dol - CSng(My.Forms.Form_Glowna.SpacingInput.Value)
			End If
			If w Mod 2 = 0 Then
				Y2_Dol = Y1_Dol - CSng(My.Forms.Form_Glowna.SpacingInput.Value)
			End If

			' This line has the same horizontal extent, thickness and colour as the upper mark.
			' The thickness comes straight from the Znaczniki_Netto control without the
			' millimetre-to-point factor, so it is taken as points.
			ImpositionHelper.CurrentPage.Elements.Add(New PageElements.Line(CSng(margines_modyfikacja_poziom * 2.83464), CSng(Y2_Dol * 2.83464), CSng((margines_modyfikacja_poziom + ImpositionHelper.MarginTopB / 2) * 2.83464), CSng(Y2_Dol * 2.83464), CSng(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), _lineColor, LineStyle.Solid))
		End Sub

	End Class

End Namespace
