' Paints a filled rectangle onto ImpositionHelper.CurrentPage when the sb_DodajAple switch in
' Znaczniki_Marginesy is on. The fill is either a CMYK colour or a spot colour built from the same
' settings. Its width and height are derived from ImpositionHelper grid data, chosen by
' SettingsFileWriter.CurrentOpenMode. Along the way the method overwrites the shared
' ImpositionHelper fields SheetCountA/B, ScaleFactorA/B and SpacingA/B/G/H, so code that reads
' them afterwards sees these values. CurrentPage must already exist before the call.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF.PageElements.Image
Imports Imposition
Imports SettingsExport
Imports PrintLayout
Imports LabelGridLayout


Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Every step runs only when the switch is on; otherwise nothing is drawn and no shared state
    ''' changes.
    ''' </summary>
    Sub RysujPapier()

        If Znaczniki_Marginesy.sb_DodajAple.Value = True Then
            ' Extra width added to the horizontal extent only; the vertical extent uses
            ' DieCutGapHorizontal instead.
            Dim Antyhit As Integer = 0


            Dim colorStrona As ceTe.DynamicPDF.Color = Nothing
            ' The settings hold percentages, so they are divided by 100. For example, kaC = 40
            ' gives 0.4.
            If Znaczniki_Marginesy.kaSpot = False Then colorStrona = New ceTe.DynamicPDF.CmykColor(Znaczniki_Marginesy.kaC / 100, Znaczniki_Marginesy.kaM / 100, Znaczniki_Marginesy.kaY / 100, Znaczniki_Marginesy.kaK / 100)

            If Znaczniki_Marginesy.kaSpot = True Then
                Dim cmykPaletaSpot2 As CmykColor = New ceTe.DynamicPDF.CmykColor(Znaczniki_Marginesy.kaC / 100, Znaczniki_Marginesy.kaM / 100, Znaczniki_Marginesy.kaY / 100, Znaczniki_Marginesy.kaK / 100)
                Dim spotInk As New SpotColorInk(Znaczniki_Marginesy.kaSpotName, cmykPaletaSpot2)
                ' The tint also comes from a percentage, while the ink keeps the CMYK values as
                ' its alternate colour.
                colorStrona = New ceTe.DynamicPDF.SpotColor(Znaczniki_Marginesy.kaSpotTinta / 100, spotInk)

                ' The name "BIAŁY" swaps in ImpositionHelper.RegistrationSpotInk at the same tint
                ' instead of the custom ink.
                If Znaczniki_Marginesy.kaSpotName = "BIAŁY" Then colorStrona = New ceTe.DynamicPDF.SpotColor(Znaczniki_Marginesy.kaSpotTinta / 100, ImpositionHelper.RegistrationSpotInk)
                If Znaczniki_Marginesy.sb_DodajAple.Value = True Then
                    If Znaczniki_Marginesy.kaSpot = True Then
                        ' "BIAŁY" is never written into ResourceMap, so this jump skips the
                        ' update.
                        If Znaczniki_Marginesy.kaSpotName = "BIAŁY" Then GoTo Nieaktualizuj1
                        ' Removing before adding lets the entry for this spot name end up holding
                        ' the current values, stored as "C;M;Y;K", e.g. "0;100;0;0".
                        SettingsFileWriter.ResourceMap.Remove(Znaczniki_Marginesy.kaSpotName)
                        SettingsFileWriter.ResourceMap.Add(Znaczniki_Marginesy.kaSpotName, Znaczniki_Marginesy.kaC & ";" & Znaczniki_Marginesy.kaM & ";" & Znaczniki_Marginesy.kaY & ";" & Znaczniki_Marginesy.kaK)
Nieaktualizuj1:
                    End If
                End If
            End If


            If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
                If ImpositionHelper.SingleCutMode = False Then
                    ' Outside single-cut mode, the grid counts and cell pitch come straight from
                    ' the usage grid and spacing fields.
                    ImpositionHelper.SheetCountB = ImpositionHelper.UsageRows
                    ImpositionHelper.SheetCountA = ImpositionHelper.UsageColumns
                    ImpositionHelper.ScaleFactorA = ImpositionHelper.SpacingG
                    ImpositionHelper.ScaleFactorB = ImpositionHelper.SpacingH
                End If
                Antyhit = CInt(SettingsFileWriter.DieCutGapVertical)


                ' Single-cut mode treats the layout as a single 1×1 cell whose size is picked by
                ' LayoutMode. For any LayoutMode other than 1 to 3, ScaleFactorA/B keep whatever
                ' they held before.
                If ImpositionHelper.SingleCutMode = True Then
                    ImpositionHelper.SheetCountB = 1
                    ImpositionHelper.SheetCountA = 1

                    If GridLabelModule.LayoutMode = 1 Then
                        ImpositionHelper.ScaleFactorA = Me.BruttoH_A1
                    End If
                    If GridLabelModule.LayoutMode = 2 Then
                        ImpositionHelper.ScaleFactorA = Me.BruttoH_A2
                    End If
                    If GridLabelModule.LayoutMode = 3 Then
                        ImpositionHelper.ScaleFactorA = Me.BruttoH_A3
                    End If

                    If GridLabelModule.LayoutMode = 1 Then
                        ImpositionHelper.ScaleFactorB = Me.BruttoV_A1
                    End If
                    If GridLabelModule.LayoutMode = 2 Then
                        ImpositionHelper.ScaleFactorB = Me.BruttoV_A2
                    End If
                    If GridLabelModule.LayoutMode = 3 Then
                        ImpositionHelper.ScaleFactorB = Me.BruttoV_A3
                    End If
                End If

            End If

            If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570) Then

                ImpositionHelper.SheetCountB = SheetLayout.RowCount
                ImpositionHelper.SheetCountA = SheetLayout.ColumnCount

                ' The rotation of the first cell decides the orientation. At 90 or 270 degrees,
                ' SpacingG and SpacingH are swapped; any other angle leaves ScaleFactorA/B
                ' unchanged.
                If SheetLayout.AngleGrid(1, 1) = 0 Or SheetLayout.AngleGrid(1, 1) = 180 Then
                    ImpositionHelper.ScaleFactorA = ImpositionHelper.SpacingG
                    ImpositionHelper.ScaleFactorB = ImpositionHelper.SpacingH
                End If

                If SheetLayout.AngleGrid(1, 1) = 90 Or SheetLayout.AngleGrid(1, 1) = 270 Then
                    ImpositionHelper.ScaleFactorA = ImpositionHelper.SpacingH
                    ImpositionHelper.ScaleFactorB = ImpositionHelper.SpacingG
                End If

                Antyhit = CInt(SettingsFileWriter.DieCutGapVertical)


                ' For signature size 12, the gap is a fixed 6 for the two named papers and 0 for
                ' every other paper. Any of the listed Form_Glowna options then forces it back to
                ' 0.
                If SheetLayout.SignatureSize = 12 Then
                    If SheetLayout.nazwaPaper1(0) = "PAPIER OFFSETOWY 90g/m2" Then
                        Antyhit = 6
                    End If
                    If SheetLayout.nazwaPaper1(0) = "PAPIER OFFSETOWY 115g/m2" Then
                        Antyhit = 6
                    End If



                    If SheetLayout.nazwaPaper1(0) <> "PAPIER OFFSETOWY 115g/m2" And SheetLayout.nazwaPaper1(0) <> "PAPIER OFFSETOWY 90g/m2" Then
                        Antyhit = 0
                    End If

                    If Form_Glowna.ButtonItem_KartyPowielone.Checked = True Or Form_Glowna.ButtonItem_KartyPowieloneK.Checked = True Or Form_Glowna.ButtonItem_StronyPowielone.Checked = True _
        Or Form_Glowna.ButtonItem_KlejonaANA.Checked = True Or Form_Glowna.ButtonItem_ZeszytowaANA.Checked = True Then
                        Antyhit = 0
                    End If


                Else
                    ' Every other signature size falls back to the vertical die-cut gap, like the
                    ' first mode.
                    Antyhit = CInt(SettingsFileWriter.DieCutGapVertical)
                End If


            End If


            Dim PowierzchniaH As Single = 0
            Dim PowierzchniaV As Single = 0


            If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) And ImpositionHelper.SingleCutMode = False Then
                ' pobiera rozmiary 
                Dim y As Integer = 0
                Dim i As Integer = 0
                ' The width is accumulated row by row. The pitch of each row is its width plus the
                ' spacing fields for the selected rotation plus its X offset. If neither rotation
                ' button is checked, SpacingG keeps its previous value and is still summed.
                For y = 1 To ImpositionHelper.UsageRows
                    ImpositionHelper.SpacingA = ImpositionHelper.CellWidths(y, 0)

                    If Form_Glowna.ButtonX_Obrot_0.Checked = True Then ImpositionHelper.SpacingG = ImpositionHelper.SpacingA + Convert.ToSingle(Form_Glowna.SpacingInput.Value) + Convert.ToSingle(Form_Glowna.NUD_Sp_i.Value) + ImpositionHelper.CellOffsetsX(y, 0)
                    If Form_Glowna.ButtonX_Obrot_90.Checked = True Then ImpositionHelper.SpacingG = ImpositionHelper.SpacingA + Convert.ToSingle(Form_Glowna.NUD_Sd_i.Value) + Convert.ToSingle(Form_Glowna.NUD_Sg_i.Value) + ImpositionHelper.CellOffsetsX(y, 0)
                    PowierzchniaH = PowierzchniaH + ImpositionHelper.SpacingG
                Next y

                ' For example, rows 50 and 60 wide with spacings 3 and 2 and no offsets give
                ' SpacingG values of 55 and 65, so the sum is 120. With Antyhit 0 and an extra
                ' margin of 5, the width becomes 120 + 0 + 10 = 130.
                PowierzchniaH = PowierzchniaH + Antyhit + Convert.ToSingle(2 * Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)

                ' The height is built the same way per column, with the roles of the spacing
                ' fields swapped between the two rotations.
                For i = 1 To ImpositionHelper.UsageColumns
                    ImpositionHelper.SpacingB = ImpositionHelper.CellHeights(i, 0)
                    If Form_Glowna.ButtonX_Obrot_0.Checked = True Then ImpositionHelper.SpacingH = ImpositionHelper.SpacingB + Convert.ToSingle(Form_Glowna.NUD_Sd_i.Value) + Convert.ToSingle(Form_Glowna.NUD_Sg_i.Value) + ImpositionHelper.CellOffsetsY(i, 0)
                    If Form_Glowna.ButtonX_Obrot_90.Checked = True Then ImpositionHelper.SpacingH = ImpositionHelper.SpacingB + Convert.ToSingle(Form_Glowna.SpacingInput.Value) + Convert.ToSingle(Form_Glowna.NUD_Sp_i.Value) + ImpositionHelper.CellOffsetsY(i, 0)
                    PowierzchniaV = PowierzchniaV + ImpositionHelper.SpacingH
                Next i

                PowierzchniaV = PowierzchniaV + SettingsFileWriter.DieCutGapHorizontal + Convert.ToSingle(2 * Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)


            Else
                ' Uniform grid: count × pitch plus the gap plus the extra margin on both sides.
                ' For example, 4 × 55 + 6 + 2 × 2 = 230.
                PowierzchniaH = ImpositionHelper.SheetCountB * ImpositionHelper.ScaleFactorA + Antyhit + Convert.ToSingle(2 * Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)


                PowierzchniaV = ImpositionHelper.SheetCountA * ImpositionHelper.ScaleFactorB + SettingsFileWriter.DieCutGapHorizontal + Convert.ToSingle(2 * Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)

            End If


            If Znaczniki_Marginesy.sb_DodajAple.Value = True Then
                ' The origin is shifted left and up by the extra margin, which matches the 2×
                ' margin added to each size so the rectangle overhangs equally on every side. All
                ' values are multiplied by 2.83464 (72/25.4) to turn millimetres into PDF points.
                ImpositionHelper.CurrentPage.Elements.Add _
         (New ceTe.DynamicPDF.PageElements.Rectangle _
       ((My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA - Convert.ToSingle(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)) * 2.83464, _
      (My.Settings.MarginesGorny + ImpositionHelper.MarginTopA - Convert.ToSingle(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)) * 2.83464, PowierzchniaH * 2.83464, PowierzchniaV * 2.83464, 0, colorStrona))
            End If
        End If

    End Sub

End Class
End Namespace
