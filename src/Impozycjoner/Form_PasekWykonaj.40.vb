' Draws die-cut centre marks onto the current DynamicPDF page and chooses between two drawing
' routines by open mode and single-cut flag. The multi routine first works out the cell pitch and
' the counts SheetCountA and SheetCountB from the active layout, writing those counts back into
' shared ImpositionHelper state. It then builds a CMYK or spot color from the Znaczniki_Wycinka
' form. A vertical mark is drawn when IsTrial is True and a horizontal mark when IsExpired is
' True. Each mark is either short and centred on the grid midpoint or spans a gutter when the
' print-area switch is on, and all positions are millimetres multiplied by 2.83464 to get PDF
' points.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports SettingsExport
Imports Imposition
Imports PrintLayout
Imports LabelGridLayout

Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The Normal routine runs only when the open mode equals lookup text 104850 and single-cut is
    ''' off; every other combination goes to MultiKreator.
    ''' </summary>
    Public Sub RysujZnacznikiWycinki(ByVal Strona_p_n As Integer)

        If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) And ImpositionHelper.SingleCutMode = False Then

            RysujZnacznikiWycinki_Normal(Strona_p_n)

        Else

            RysujZnacznikiWycinki_MultiKreator(Strona_p_n)

        End If

    End Sub

    Public Sub RysujZnacznikiWycinki_MultiKreator(ByVal Strona_p_n As Integer)

        ' Both locals start at 0, so an open mode, angle or LayoutMode not matched below leaves
        ' the pitch at 0 and pulls the marks onto the margin offsets.
        Dim BruttoH_Slupek, BruttoV_Wiersz As Single


        If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
            ' Coming through RysujZnacznikiWycinki, this mode always has single-cut on, so this
            ' branch runs only when the method is called directly.
            If ImpositionHelper.SingleCutMode = False Then
                BruttoH_Slupek = ImpositionHelper.SpacingG
                BruttoV_Wiersz = ImpositionHelper.SpacingH
                ImpositionHelper.SheetCountB = ImpositionHelper.UsageRows
                ImpositionHelper.SheetCountA = ImpositionHelper.UsageColumns
            End If

            If ImpositionHelper.SingleCutMode = True Then

                ' Single cut treats the sheet as one cell, so half of a count of 1 places the mark
                ' half a pitch in from the margin.
                ImpositionHelper.SheetCountB = 1
                ImpositionHelper.SheetCountA = 1

                ' LayoutMode values outside 1 to 3 leave both pitches at 0.
                If GridLabelModule.LayoutMode = 1 Then BruttoH_Slupek = BruttoH_A1
                If GridLabelModule.LayoutMode = 2 Then BruttoH_Slupek = BruttoH_A2
                If GridLabelModule.LayoutMode = 3 Then BruttoH_Slupek = BruttoH_A3

                If GridLabelModule.LayoutMode = 1 Then BruttoV_Wiersz = BruttoV_A1
                If GridLabelModule.LayoutMode = 2 Then BruttoV_Wiersz = BruttoV_A2
                If GridLabelModule.LayoutMode = 3 Then BruttoV_Wiersz = BruttoV_A3

            End If
        End If

        If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570) Then

            ' Only right-angle rotations of the first cell are handled. At 90 or 270 the G and H
            ' spacings swap, so SpacingG 50 and SpacingH 30 give a column pitch of 30.
            If SheetLayout.AngleGrid(1, 1) = 0 Or SheetLayout.AngleGrid(1, 1) = 180 Then
                BruttoH_Slupek = ImpositionHelper.SpacingG
                BruttoV_Wiersz = ImpositionHelper.SpacingH
            End If

            If SheetLayout.AngleGrid(1, 1) = 90 Or SheetLayout.AngleGrid(1, 1) = 270 Then
                BruttoH_Slupek = ImpositionHelper.SpacingH
                BruttoV_Wiersz = ImpositionHelper.SpacingG
            End If

            ' These counts overwrite shared ImpositionHelper state, so later readers see this
            ' layout's counts.
            ImpositionHelper.SheetCountB = SheetLayout.RowCount
            ImpositionHelper.SheetCountA = SheetLayout.ColumnCount

        End If

        If SettingsFileWriter.IsTrial = True Then

            Dim X, Y As Single

            Dim color2 As Color = Nothing

            If My.Forms.Znaczniki_Wycinka.zwSpot = False Then
                ' Form percentages become fractions, so zwC 100 gives 1.0 and zwK 40 gives 0.4.
                color2 = New CmykColor(My.Forms.Znaczniki_Wycinka.zwC / 100.0R, My.Forms.Znaczniki_Wycinka.zwM / 100.0R, My.Forms.Znaczniki_Wycinka.zwY / 100.0R, My.Forms.Znaczniki_Wycinka.zwK / 100.0R)
            End If

            If My.Forms.Znaczniki_Wycinka.zwSpot = True Then

                Dim SPOT_Color As CmykColor = New CmykColor(My.Forms.Znaczniki_Wycinka.zwC / 100.0R, My.Forms.Znaczniki_Wycinka.zwM / 100.0R, My.Forms.Znaczniki_Wycinka.zwY / 100.0R, My.Forms.Znaczniki_Wycinka.zwK / 100.0R)
                Dim Ink As SpotColorInk = New SpotColorInk(My.Forms.Znaczniki_Wycinka.zwSpotName, SPOT_Color)
                ' The tint is scaled the same way, so zwSpotTinta 100 gives a full-strength spot.
                color2 = New SpotColor(My.Forms.Znaczniki_Wycinka.zwSpotTinta / 100.0R, Ink)

                ' This one spot name drops the freshly built ink and reuses RegistrationSpotInk,
                ' and it is also kept out of ResourceMap below.
                If My.Forms.Znaczniki_Wycinka.zwSpotName = Form_Nazwij_Spot.QuareTra_Kolor_Biały Then
                    color2 = New SpotColor(My.Forms.Znaczniki_Wycinka.zwSpotTinta / 100.0R, ImpositionHelper.RegistrationSpotInk)
                End If

                If My.Forms.Znaczniki_Wycinka.zwSpotName <> Form_Nazwij_Spot.QuareTra_Kolor_Biały Then
                    ' Removing before adding keeps one entry per spot name holding the latest
                    ' C_M_Y_K string, for example "0_100_0_0".
                    SettingsFileWriter.ResourceMap.Remove(My.Forms.Znaczniki_Wycinka.zwSpotName)
                    SettingsFileWriter.ResourceMap.Add(My.Forms.Znaczniki_Wycinka.zwSpotName, My.Forms.Znaczniki_Wycinka.zwC & "_" & My.Forms.Znaczniki_Wycinka.zwM & "_" & My.Forms.Znaczniki_Wycinka.zwY & "_" & My.Forms.Znaczniki_Wycinka.zwK)
                End If

            End If


            ' The switch must be both on and enabled, so a switch that is set but disabled draws
            ' nothing.
            If My.Forms.Znaczniki_Wycinka.sb_ZaznaczSrodekWycinkiPionowej.Value = True And My.Forms.Znaczniki_Wycinka.sb_ZaznaczSrodekWycinkiPionowej.Enabled = True Then

                If My.Forms.Znaczniki_Wycinka.sb_ZnacznikPoleZadruku.Value = False Then

                    ' "/" gives a floating-point result, so an odd count of 3 gives 1.5 cells and
                    ' places the mark mid-cell. For example, margin 10 + offset 5 + 2 × 50 gives
                    ' 115 mm before the DieCutGapVertical half.
                    X = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA _
                    + (ImpositionHelper.SheetCountB / 2) * BruttoH_Slupek + SettingsFileWriter.DieCutGapVertical / 2

                    ' Y follows the same half-count rule down the rows and adds half of the
                    ' horizontal die-cut gap.
                    Y = My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + ((ImpositionHelper.SheetCountA / 2) * BruttoV_Wiersz) + SettingsFileWriter.DieCutGapHorizontal / 2

                    ' The mark is centred on Y, so a length of 10 runs from Y−5 to Y+5 mm before
                    ' conversion. The thickness is passed as is, without the ×2.83464 factor.
                    ImpositionHelper.CurrentPage.Elements.Add(New Line(X * 2.83464, (Y - My.Forms.Znaczniki_Wycinka.nud_WycinkaZnacznikiDlugosc.Value / 2) * 2.83464, X * 2.83464, (Y + My.Forms.Znaczniki_Wycinka.nud_WycinkaZnacznikiDlugosc.Value / 2) * 2.83464, My.Forms.Znaczniki_Wycinka.nud_WycinkaZnacznikiGrubosc.Value, color2))

                End If


                If My.Forms.Znaczniki_Wycinka.sb_ZnacznikPoleZadruku.Value = True Then

                    X = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA _
                    + (ImpositionHelper.SheetCountB / 2) * BruttoH_Slupek + SettingsFileWriter.DieCutGapVertical / 2

                    ' In the print-area variant the mark keeps the same X but starts at the top
                    ' margin plus MarginRightA and runs down TopGutterMm instead of centring on
                    ' the grid.
                    Y = My.Settings.MarginesGorny + ImpositionHelper.MarginRightA

                    ImpositionHelper.CurrentPage.Elements.Add(New Line(X * 2.83464, Y * 2.83464, X * 2.83464, (Y + ImpositionHelper.TopGutterMm) * 2.83464, My.Forms.Znaczniki_Wycinka.nud_WycinkaZnacznikiGrubosc.Value, color2))

                End If


            End If


        End If

        ' This block repeats the color setup above because color2 is scoped to each If block.
        If SettingsFileWriter.IsExpired = True Then

            Dim X, Y As Single

            Dim color2 As Color = Nothing

            If My.Forms.Znaczniki_Wycinka.zwSpot = False Then
                color2 = New CmykColor(My.Forms.Znaczniki_Wycinka.zwC / 100.0R, My.Forms.Znaczniki_Wycinka.zwM / 100.0R, My.Forms.Znaczniki_Wycinka.zwY / 100.0R, My.Forms.Znaczniki_Wycinka.zwK / 100.0R)
            End If

            If My.Forms.Znaczniki_Wycinka.zwSpot = True Then

                Dim SPOT_Color As CmykColor = New CmykColor(My.Forms.Znaczniki_Wycinka.zwC / 100.0R, My.Forms.Znaczniki_Wycinka.zwM / 100.0R, My.Forms.Znaczniki_Wycinka.zwY / 100.0R, My.Forms.Znaczniki_Wycinka.zwK / 100.0R)
                Dim Ink As SpotColorInk = New SpotColorInk(My.Forms.Znaczniki_Wycinka.zwSpotName, SPOT_Color)
                color2 = New SpotColor(My.Forms.Znaczniki_Wycinka.zwSpotTinta / 100.0R, Ink)

                If My.Forms.Znaczniki_Wycinka.zwSpotName = Form_Nazwij_Spot.QuareTra_Kolor_Biały Then
                    color2 = New SpotColor(My.Forms.Znaczniki_Wycinka.zwSpotTinta / 100.0R, ImpositionHelper.RegistrationSpotInk)
                End If


                If My.Forms.Znaczniki_Wycinka.zwSpotName <> Form_Nazwij_Spot.QuareTra_Kolor_Biały Then
                    SettingsFileWriter.ResourceMap.Remove(My.Forms.Znaczniki_Wycinka.zwSpotName)
                    SettingsFileWriter.ResourceMap.Add(My.Forms.Znaczniki_Wycinka.zwSpotName, My.Forms.Znaczniki_Wycinka.zwC & "_" & My.Forms.Znaczniki_Wycinka.zwM & "_" & My.Forms.Znaczniki_Wycinka.zwY & "_" & My.Forms.Znaczniki_Wycinka.zwK)
                End If

            End If


            ' This block is governed by the horizontal-centre switch, not the vertical one used
            ' above.
            If My.Forms.Znaczniki_Wycinka.sb_ZaznaczSrodekWycinkiPoziomej.Value = True And My.Forms.Znaczniki_Wycinka.sb_ZaznaczSrodekWycinkiPoziomej.Enabled = True Then

                If My.Forms.Znaczniki_Wycinka.sb_ZnacznikPoleZadruku.Value = False Then

                    X = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA _
                    + (ImpositionHelper.SheetCountB / 2) * BruttoH_Slupek + SettingsFileWriter.DieCutGapVertical / 2

                    Y = My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + ((ImpositionHelper.SheetCountA / 2) * BruttoV_Wiersz) + SettingsFileWriter.DieCutGapHorizontal / 2

                    ' The line spans X plus and minus half the mark length at a fixed Y, so a
                    ' length of 10 gives 10 mm across.
                    ImpositionHelper.CurrentPage.Elements.Add(New Line((X - My.Forms.Znaczniki_Wycinka.nud_WycinkaZnacznikiDlugosc.Value / 2) * 2.83464, Y * 2.83464, (X + My.Forms.Znaczniki_Wycinka.nud_WycinkaZnacznikiDlugosc.Value / 2) * 2.83464, Y * 2.83464, My.Forms.Znaczniki_Wycinka.nud_WycinkaZnacznikiGrubosc.Value, color2))

                End If

                If My.Forms.Znaczniki_Wycinka.sb_ZnacznikPoleZadruku.Value = True Then

                    ' The print-area variant starts at the left margin plus FoldTolerance and runs
                    ' right by LeftGutterMm along the grid's vertical midpoint.
                    X = My.Settings.MarginesLewy + ImpositionHelper.FoldTolerance
                    Y = My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + ((ImpositionHelper.SheetCountA / 2) * BruttoV_Wiersz) + SettingsFileWriter.DieCutGapHorizontal / 2

                    ImpositionHelper.CurrentPage.Elements.Add(New Line(X * 2.83464, Y * 2.83464, (X + ImpositionHelper.LeftGutterMm) * 2.83464, Y * 2.83464, My.Forms.Znaczniki_Wycinka.nud_WycinkaZnacznikiGrubosc.Value, color2))

                End If

            End If


        End If


    End Sub

End Class
End Namespace
