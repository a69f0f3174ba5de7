' Prepares the imposition grid and draws a positioning frame on a DynamicPDF page. Both methods
' first fill the shared ImpositionHelper counts (SheetCountA/B) and pitches (ScaleFactorA/B) for
' one of two open modes. The mode is chosen by comparing SettingsFileWriter.CurrentOpenMode with
' two looked-up strings, and a strip height is picked along the way. RysujPozycjonowanie then sums
' a total width and height, either cell by cell or as count times pitch, and adds one rectangle to
' ImpositionHelper.CurrentPage. All data passes through shared module state, so values written
' here, such as SpacingG and SpacingH, are what later readers of ImpositionHelper see.
Imports ceTe.DynamicPDF
Imports Imposition
Imports PrintLayout
Imports LabelGridLayout
Imports SettingsExport

Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits Form


    ''' <summary>
    ''' Its only lasting effect is on ImpositionHelper's SheetCountA/B and ScaleFactorA/B. These are
    ''' set by the same rules that open RysujPozycjonowanie, so keep the two copies in step when
    ''' changing either.
    ''' </summary>
    Public Sub RysujPreview()


        Dim ColorWhite As New CmykColor(0, 0, 0.05, 0)
        Dim BleedColor As New CmykColor(0.73, 0, 0.24, 0)
        Dim NoneColor = New CmykColor(0, 0, 0, 0)
        Dim Black As New CmykColor(0, 1, 1, 0)
        Dim WysokoscPaska As Integer = 0

        If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then


            ' Outside single-cut mode the grid takes the usage counts, and the pitches are copied
            ' from SpacingG and SpacingH as they stand when the method is called.
            If Not ImpositionHelper.SingleCutMode Then
                ImpositionHelper.SheetCountB = ImpositionHelper.UsageRows
                ImpositionHelper.SheetCountA = ImpositionHelper.UsageColumns
                ImpositionHelper.ScaleFactorA = ImpositionHelper.SpacingG
                ImpositionHelper.ScaleFactorB = ImpositionHelper.SpacingH
            End If

            WysokoscPaska = SettingsFileWriter.DieCutGapVertical

            ' Single-cut mode forces a 1 by 1 grid and takes the pitches from the gross sizes for
            ' the layout mode. A LayoutMode other than 1, 2 or 3 leaves ScaleFactorA and
            ' ScaleFactorB at their earlier values.
            If ImpositionHelper.SingleCutMode Then

                ImpositionHelper.SheetCountB = 1
                ImpositionHelper.SheetCountA = 1

                If GridLabelModule.LayoutMode = 1 Then
                    ImpositionHelper.ScaleFactorA = BruttoH_A1
                End If
                If GridLabelModule.LayoutMode = 2 Then
                    ImpositionHelper.ScaleFactorA = BruttoH_A2
                End If
                If GridLabelModule.LayoutMode = 3 Then
                    ImpositionHelper.ScaleFactorA = BruttoH_A3
                End If

                If GridLabelModule.LayoutMode = 1 Then
                    ImpositionHelper.ScaleFactorB = BruttoV_A1
                End If
                If GridLabelModule.LayoutMode = 2 Then
                    ImpositionHelper.ScaleFactorB = BruttoV_A2
                End If
                If GridLabelModule.LayoutMode = 3 Then
                    ImpositionHelper.ScaleFactorB = BruttoV_A3
                End If

            End If
        End If
        If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570) Then


            ImpositionHelper.SheetCountB = SheetLayout.RowCount
            ImpositionHelper.SheetCountA = SheetLayout.ColumnCount


            ' Only the angle of cell (1,1) is checked. 0 or 180 keep the G/H order, 90 or 270 swap
            ' them, and any other angle leaves the pitches as they were.
            If SheetLayout.AngleGrid(1, 1) = 0 Or SheetLayout.AngleGrid(1, 1) = 180 Then
                ImpositionHelper.ScaleFactorA = ImpositionHelper.SpacingG
                ImpositionHelper.ScaleFactorB = ImpositionHelper.SpacingH
            End If
            If SheetLayout.AngleGrid(1, 1) = 90 Or SheetLayout.AngleGrid(1, 1) = 270 Then
                ImpositionHelper.ScaleFactorA = ImpositionHelper.SpacingH
                ImpositionHelper.ScaleFactorB = ImpositionHelper.SpacingG
            End If

            WysokoscPaska = SettingsFileWriter.DieCutGapVertical

            ' For signature size 12 the strip height depends on the first colour mode: "4/0" or
            ' "4/1" give 6 and anything else gives 0. Any of the five checked options on
            ' Form_Glowna then overrides it to 0. Other sizes use the vertical die-cut gap.
            If SheetLayout.SignatureSize = 12 Then

                If SheetLayout.ColorModes(0) = "4/0" Then
                    WysokoscPaska = 6
                End If
                If SheetLayout.ColorModes(0) = "4/1" Then
                    WysokoscPaska = 6
                End If
                If SheetLayout.ColorModes(0) <> "4/1" And SheetLayout.ColorModes(0) <> "4/0" Then
                    WysokoscPaska = 0
                End If
                If Form_Glowna.ButtonItem_KartyPowielone.Checked Or Form_Glowna.ButtonItem_KartyPowieloneK.Checked Or Form_Glowna.ButtonItem_StronyPowielone.Checked Or Form_Glowna.ButtonItem_KlejonaANA.Checked Or Form_Glowna.ButtonItem_ZeszytowaANA.Checked Then
                    WysokoscPaska = 0
                End If
            Else
                WysokoscPaska = SettingsFileWriter.DieCutGapVertical
            End If

        End If


    End Sub
    ''' <summary>
    ''' After the same grid setup as RysujPreview, this measures the whole block including the strip
    ''' and extra spacing, then adds a single frame rectangle to the current page.
    ''' </summary>
    Public Sub RysujPozycjonowanie()
        Dim WysokoscPaska As Integer = 0


        If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then


            If Not ImpositionHelper.SingleCutMode Then
                ImpositionHelper.SheetCountB = ImpositionHelper.UsageRows
                ImpositionHelper.SheetCountA = ImpositionHelper.UsageColumns
                ImpositionHelper.ScaleFactorA = ImpositionHelper.SpacingG
                ImpositionHelper.ScaleFactorB = ImpositionHelper.SpacingH
            End If


            WysokoscPaska = SettingsFileWriter.DieCutGapVertical

            If ImpositionHelper.SingleCutMode Then

                ImpositionHelper.SheetCountB = 1
                ImpositionHelper.SheetCountA = 1

                If GridLabelModule.LayoutMode = 1 Then
                    ImpositionHelper.ScaleFactorA = BruttoH_A1
                End If
                If GridLabelModule.LayoutMode = 2 Then
                    ImpositionHelper.ScaleFactorA = BruttoH_A2
                End If
                If GridLabelModule.LayoutMode = 3 Then
                    ImpositionHelper.ScaleFactorA = BruttoH_A3
                End If

                If GridLabelModule.LayoutMode = 1 Then
                    ImpositionHelper.ScaleFactorB = BruttoV_A1
                End If
                If GridLabelModule.LayoutMode = 2 Then
                    ImpositionHelper.ScaleFactorB = BruttoV_A2
                End If
                If GridLabelModule.LayoutMode = 3 Then
                    ImpositionHelper.ScaleFactorB = BruttoV_A3
                End If

            End If
        End If

        If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570) Then


            ImpositionHelper.SheetCountB = SheetLayout.RowCount
            ImpositionHelper.SheetCountA = SheetLayout.ColumnCount


            If SheetLayout.AngleGrid(1, 1) = 0 Or SheetLayout.AngleGrid(1, 1) = 180 Then
                ImpositionHelper.ScaleFactorA = ImpositionHelper.SpacingG
                ImpositionHelper.ScaleFactorB = ImpositionHelper.SpacingH
            End If
            If SheetLayout.AngleGrid(1, 1) = 90 Or SheetLayout.AngleGrid(1, 1) = 270 Then
                ImpositionHelper.ScaleFactorA = ImpositionHelper.SpacingH
                ImpositionHelper.ScaleFactorB = ImpositionHelper.SpacingG
            End If

            WysokoscPaska = SettingsFileWriter.DieCutGapVertical

            If SheetLayout.SignatureSize = 12 Then

                If SheetLayout.ColorModes(0) = "4/0" Then
                    WysokoscPaska = 6
                End If
                If SheetLayout.ColorModes(0) = "4/1" Then

                    WysokoscPaska = 6
                End If
                If SheetLayout.ColorModes(0) <> "4/1" And SheetLayout.ColorModes(0) <> "4/0" Then
                    WysokoscPaska = 0
                End If
                If Form_Glowna.ButtonItem_KartyPowielone.Checked Or Form_Glowna.ButtonItem_KartyPowieloneK.Checked Or Form_Glowna.ButtonItem_StronyPowielone.Checked Or Form_Glowna.ButtonItem_KlejonaANA.Checked Or Form_Glowna.ButtonItem_ZeszytowaANA.Checked Then
                    WysokoscPaska = 0
                End If
            Else
                WysokoscPaska = SettingsFileWriter.DieCutGapVertical
            End If

        End If

        Dim W1 As Single = 0
        Dim H1 As Single = 0

        ' The per-cell sum is used only in the first mode outside single-cut mode. Every other
        ' case uses count times pitch.
        If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) And Not ImpositionHelper.SingleCutMode Then

            Dim i As Integer
            Dim i2 As Integer

            ' Each row adds its own width plus gaps and its X offset. Example with 0-degree
            ' rotation: widths 50 and 60, SpacingInput 3, NUD_Sp_i 2 and zero offsets give 55 + 65
            ' = 120. With a vertical gap of 4 and extra spacing of 5, W1 becomes 120 + 4 + 10 =
            ' 134. If UsageRows is 0 the loop adds nothing.
            For i = 1 To ImpositionHelper.UsageRows

                ' SpacingA, SpacingG, SpacingB and SpacingH are shared fields. After the loops
                ' they hold the last row's and last column's values, and a later call copies
                ' SpacingG/SpacingH into the scale factors.
                ImpositionHelper.SpacingA = ImpositionHelper.CellWidths(i, 0)


                ' If neither rotation button is checked, SpacingG keeps the value from the
                ' previous row or an earlier call, so that value is summed again.
                If Form_Glowna.ButtonX_Obrot_0.Checked Then


                    ImpositionHelper.SpacingG = ImpositionHelper.SpacingA + CType(Form_Glowna.SpacingInput.Value, Single) + CType(Form_Glowna.NUD_Sp_i.Value, Single) + ImpositionHelper.CellOffsetsX(i, 0)

                End If

                If Form_Glowna.ButtonX_Obrot_90.Checked Then

                    ImpositionHelper.SpacingG = ImpositionHelper.SpacingA + CType(Form_Glowna.NUD_Sd_i.Value, Single) + CType(Form_Glowna.NUD_Sg_i.Value, Single) + ImpositionHelper.CellOffsetsX(i, 0)

                End If

                W1 += ImpositionHelper.SpacingG

            Next


            ' The extra spacing is added twice, once for each side. This matches the rectangle's
            ' origin being moved back by the same amount.
            W1 = W1 + WysokoscPaska + CType(2 * Znaczniki_Marginesy.nud_OdstepDodatkowy.Value, Single)

            ' Works like the row loop but with CellHeights and CellOffsetsY, and for each rotation
            ' the gap inputs are swapped relative to the width loop.
            For i2 = 1 To ImpositionHelper.UsageColumns

                ImpositionHelper.SpacingB = ImpositionHelper.CellHeights(i2, 0)

                If Form_Glowna.ButtonX_Obrot_0.Checked Then

                    ImpositionHelper.SpacingH = ImpositionHelper.SpacingB + CType(Form_Glowna.NUD_Sd_i.Value, Single) + CType(Form_Glowna.NUD_Sg_i.Value, Single) + ImpositionHelper.CellOffsetsY(i2, 0)

                End If

                If Form_Glowna.ButtonX_Obrot_90.Checked Then

                    ImpositionHelper.SpacingH = ImpositionHelper.SpacingB + CType(Form_Glowna.SpacingInput.Value, Single) + CType(Form_Glowna.NUD_Sp_i.Value, Single) + ImpositionHelper.CellOffsetsY(i2, 0)
                End If


                H1 += ImpositionHelper.SpacingH

            Next

            ' Height gets DieCutGapHorizontal where width gets the strip height, the same as the count ×
            ' pitch branch below.
            H1 = H1 + SettingsFileWriter.DieCutGapHorizontal + CType(2 * Znaczniki_Marginesy.nud_OdstepDodatkowy.Value, Single)

        Else


            ' Width pairs SheetCountB with ScaleFactorA, and height pairs SheetCountA with
            ' ScaleFactorB. Example: 3 at a pitch of 40 with strip height 6 and extra spacing 5
            ' give W1 = 120 + 6 + 10 = 136.
            W1 = ImpositionHelper.SheetCountB * ImpositionHelper.ScaleFactorA + WysokoscPaska + CType(2 * Znaczniki_Marginesy.nud_OdstepDodatkowy.Value, Single)


            H1 = ImpositionHelper.SheetCountA * ImpositionHelper.ScaleFactorB + SettingsFileWriter.DieCutGapHorizontal + CType(2 * Znaczniki_Marginesy.nud_OdstepDodatkowy.Value, Single)

        End If
        ' The origin is the left and top margins plus the grip and top offsets, pulled back by the
        ' extra spacing so the frame surrounds the block by that amount on every side. Each value
        ' is multiplied by 2.83464, which is 72/25.4, converting millimetres into PDF points.
        ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle((My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA - CType(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value, Single)) * 2.83464, (My.Settings.MarginesGorny + ImpositionHelper.MarginTopA - CType(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value, Single)) * 2.83464, W1 * 2.83464, H1 * 2.83464, 0, FrameColor))


    End Sub

End Class
End Namespace
