' Draws die-cut centre marks as PDF lines on the current page. Positions come from the middle
' column and row of the sheet layout, and millimetre values are converted to points by multiplying
' by 2.83464. Each of the two flag-guarded blocks builds its own CMYK or spot colour from the
' Znaczniki_Wycinka form, records any custom spot ink in ResourceMap, and then adds its lines. The
' first block draws vertical marks and the second draws horizontal ones. Each block draws either
' one short mark at the middle gutter crossing or a line spanning the print-area gutter.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements

Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits Form

    Public Sub RysujZnacznikiWycinki_Normal(ByVal Strona_p_n As Integer)
        ' SheetCountB and SheetCountA choose the middle indices used below. They are refreshed
        ' from the usage counts only in this mode; otherwise they keep whatever values were set
        ' earlier.
        If SettingsExport.SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) AndAlso Not Imposition.ImpositionHelper.SingleCutMode Then '* i jest to kafel
            Imposition.ImpositionHelper.SheetCountB = Imposition.ImpositionHelper.UsageRows
            Imposition.ImpositionHelper.SheetCountA = Imposition.ImpositionHelper.UsageColumns
        End If
        ' Both are in points in the middle-mark branches. In the print-area branches one of them
        ' temporarily holds millimetres and is converted when the line is built.
        Dim swX, swY As Single
        '-------------------------------------------------------------------------------------------------- Jak Kafle
        '---------------------------------------------------------------------------------- Znaczniki Wyciecia
        If SettingsExport.SettingsFileWriter.IsTrial Then
            ' zwSpot is either true or false, so exactly one of the next two branches assigns
            ' Kolor before any line is drawn.
            Dim Kolor As ceTe.DynamicPDF.Color = Nothing
            If Not My.Forms.Znaczniki_Wycinka.zwSpot Then
                Kolor = New CmykColor(CSng(My.Forms.Znaczniki_Wycinka.zwC / 100), CSng(My.Forms.Znaczniki_Wycinka.zwM / 100), CSng(My.Forms.Znaczniki_Wycinka.zwY / 100), CSng(My.Forms.Znaczniki_Wycinka.zwK / 100))
            End If
            If My.Forms.Znaczniki_Wycinka.zwSpot Then
                Dim SpotColor1 As ceTe.DynamicPDF.CmykColor
                ' The form holds percentages, so each component is divided by 100 to give the 0–1
                ' fraction the colour takes. For example, zwC = 40 becomes 0.4.
                SpotColor1 = New ceTe.DynamicPDF.CmykColor(CSng(My.Forms.Znaczniki_Wycinka.zwC / 100), CSng(My.Forms.Znaczniki_Wycinka.zwM / 100), CSng(My.Forms.Znaczniki_Wycinka.zwY / 100), CSng(My.Forms.Znaczniki_Wycinka.zwK / 100))
                Dim col1 As SpotColorInk
                col1 = New SpotColorInk(My.Forms.Znaczniki_Wycinka.zwSpotName, SpotColor1)
                Kolor = New SpotColor(CSng(My.Forms.Znaczniki_Wycinka.zwSpotTinta / 100), col1)
                ' A spot name equal to this looked-up text draws with the shared registration ink
                ' instead of a newly named ink.
                If My.Forms.Znaczniki_Wycinka.zwSpotName = Resources2.StringTable.LookupText(16958) Then Kolor = New SpotColor(CSng(My.Forms.Znaczniki_Wycinka.zwSpotTinta / 100), Imposition.ImpositionHelper.RegistrationSpotInk)
                If My.Forms.Znaczniki_Wycinka.zwSpotName <> Resources2.StringTable.LookupText(16958) Then
                    ' Removing before adding replaces any entry left by an earlier call under the
                    ' same name. The stored value is the raw C, M, Y and K percentages joined by
                    ' the looked-up separator text.
                    SettingsExport.SettingsFileWriter.ResourceMap.Remove(My.Forms.Znaczniki_Wycinka.zwSpotName)
                    SettingsExport.SettingsFileWriter.ResourceMap.Add(My.Forms.Znaczniki_Wycinka.zwSpotName, My.Forms.Znaczniki_Wycinka.zwC & Resources2.StringTable.LookupText(16998) & My.Forms.Znaczniki_Wycinka.zwM & Resources2.StringTable.LookupText(16998) & My.Forms.Znaczniki_Wycinka.zwY & Resources2.StringTable.LookupText(16998) & My.Forms.Znaczniki_Wycinka.zwK)
                End If
            End If
            ' `And` evaluates both operands here. The mark is drawn only when the option is both
            ' checked and enabled.
            If My.Forms.Znaczniki_Wycinka.sb_ZaznaczSrodekWycinkiPionowej.Value And My.Forms.Znaczniki_Wycinka.sb_ZaznaczSrodekWycinkiPionowej.Enabled Then
                ' `Not` binds tighter than `And`, so this reads as (not print-area mode) and (even
                ' column count). With an odd column count, no middle mark is drawn.
                If Not My.Forms.Znaczniki_Wycinka.sb_ZnacznikPoleZadruku.Value And Imposition.ImpositionHelper.UsageColumns Mod 2 = 0 Then
                    'punkt posrodku pasa papieru pionowego
                    swX = CSng((My.Settings.MarginesLewy + Imposition.ImpositionHelper.GripOffsetA + (SettingsExport.SettingsFileWriter.ColumnStartX(CInt(Imposition.ImpositionHelper.SheetCountB / 2), Strona_p_n - 1) + SettingsExport.SettingsFileWriter.ColumnStepX(CInt(Imposition.ImpositionHelper.SheetCountB / 2), Strona_p_n - 1))) * 2.83464)
                    ' Adding half of DieCutGapVertical puts the mark halfway across that width.
                    swX += CSng((Imposition.ImpositionHelper.CellOffsetsX(CInt(Imposition.ImpositionHelper.SheetCountB / 2), Strona_p_n - 1) + SettingsExport.SettingsFileWriter.DieCutGapVertical / 2) * 2.83464)
                    ' CInt rounds halves to even. A count of 4 gives index 2, 3 gives 2 (from
                    ' 1.5), and 5 gives 2 (from 2.5). Start plus step gives the far edge of the
                    ' cell before the middle one.
                    swY = CSng((My.Settings.MarginesGorny + Imposition.ImpositionHelper.MarginTopA + (SettingsExport.SettingsFileWriter.RowStartY(CInt(Imposition.ImpositionHelper.SheetCountA / 2), Strona_p_n - 1) + SettingsExport.SettingsFileWriter.RowStepY(CInt(Imposition.ImpositionHelper.SheetCountA / 2), Strona_p_n - 1))) * 2.83464)
                    ' Adding the cell offset and half of DieCutGapHorizontal places the point
                    ' halfway down the gap.
                    swY += CSng((Imposition.ImpositionHelper.CellOffsetsY(CInt(Imposition.ImpositionHelper.SheetCountA / 2), Strona_p_n - 1) + SettingsExport.SettingsFileWriter.DieCutGapHorizontal / 2) * 2.83464)
                    ' The mark is a vertical segment centred on the point. A length of 10 mm
                    ' reaches 5 × 2.83464 ≈ 14.17 pt above and below swY. The thickness value is
                    ' passed unconverted.
                    Imposition.ImpositionHelper.CurrentPage.Elements.Add(New Line(swX, swY - (My.Forms.Znaczniki_Wycinka.nud_WycinkaZnacznikiDlugosc.Value / 2) * 2.83464, swX, swY + (My.Forms.Znaczniki_Wycinka.nud_WycinkaZnacznikiDlugosc.Value / 2) * 2.83464, My.Forms.Znaczniki_Wycinka.nud_WycinkaZnacznikiGrubosc.Value, Kolor))
                End If
                ' In print-area mode, the vertical line is placed at the same middle-gap X but
                ' spans the top gutter instead of being centred.
                If (My.Forms.Znaczniki_Wycinka.sb_ZnacznikPoleZadruku.Value) Then
                    swX = CSng((My.Settings.MarginesLewy + Imposition.ImpositionHelper.GripOffsetA + (SettingsExport.SettingsFileWriter.ColumnStartX(CInt(Imposition.ImpositionHelper.SheetCountB / 2), Strona_p_n - 1) + SettingsExport.SettingsFileWriter.ColumnStepX(CInt(Imposition.ImpositionHelper.SheetCountB / 2), Strona_p_n - 1))) * 2.83464)
                    swX += CSng((Imposition.ImpositionHelper.CellOffsetsX(CInt(Imposition.ImpositionHelper.SheetCountB / 2), Strona_p_n - 1) + SettingsExport.SettingsFileWriter.DieCutGapVertical / 2) * 2.83464)
                    ' swY stays in millimetres here. Margin 10 plus MarginRightA 5 gives 15 mm.
                    swY = CSng(My.Settings.MarginesGorny + Imposition.ImpositionHelper.MarginRightA)
                    ' Both Y ends are converted together. With TopGutterMm 8, the line runs from
                    ' 15 mm to 23 mm, about 42.52 pt to 65.20 pt.
                    Imposition.ImpositionHelper.CurrentPage.Elements.Add(New Line(swX, swY * 2.83464, swX, (swY + Imposition.ImpositionHelper.TopGutterMm) * 2.83464, My.Forms.Znaczniki_Wycinka.nud_WycinkaZnacznikiGrubosc.Value, Kolor))
                End If
            End If
        End If
        ' This block builds its colour and updates ResourceMap independently of the block above.
        ' When both flags are set, the spot entry is simply replaced a second time.
        If SettingsExport.SettingsFileWriter.IsExpired Then
            Dim Kolor As ceTe.DynamicPDF.Color = Nothing
            If Not My.Forms.Znaczniki_Wycinka.zwSpot Then
                Kolor = New CmykColor(CSng(My.Forms.Znaczniki_Wycinka.zwC / 100), CSng(My.Forms.Znaczniki_Wycinka.zwM / 100), CSng(My.Forms.Znaczniki_Wycinka.zwY / 100), CSng(My.Forms.Znaczniki_Wycinka.zwK / 100))
            End If
            If My.Forms.Znaczniki_Wycinka.zwSpot Then
                Dim SpotColor1 As ceTe.DynamicPDF.CmykColor
                SpotColor1 = New ceTe.DynamicPDF.CmykColor(CSng(My.Forms.Znaczniki_Wycinka.zwC / 100), CSng(My.Forms.Znaczniki_Wycinka.zwM / 100), CSng(My.Forms.Znaczniki_Wycinka.zwY / 100), CSng(My.Forms.Znaczniki_Wycinka.zwK / 100))
                Dim col1 As SpotColorInk
                col1 = New SpotColorInk(My.Forms.Znaczniki_Wycinka.zwSpotName, SpotColor1)
                Kolor = New SpotColor(CSng(My.Forms.Znaczniki_Wycinka.zwSpotTinta / 100), col1)
                If My.Forms.Znaczniki_Wycinka.zwSpotName = Resources2.StringTable.LookupText(16958) Then Kolor = New SpotColor(CSng(My.Forms.Znaczniki_Wycinka.zwSpotTinta / 100), Imposition.ImpositionHelper.RegistrationSpotInk)
                If My.Forms.Znaczniki_Wycinka.zwSpotName <> Resources2.StringTable.LookupText(16958) Then
                    SettingsExport.SettingsFileWriter.ResourceMap.Remove(My.Forms.Znaczniki_Wycinka.zwSpotName)
                    SettingsExport.SettingsFileWriter.ResourceMap.Add(My.Forms.Znaczniki_Wycinka.zwSpotName, My.Forms.Znaczniki_Wycinka.zwC & Resources2.StringTable.LookupText(16998) & My.Forms.Znaczniki_Wycinka.zwM & Resources2.StringTable.LookupText(16998) & My.Forms.Znaczniki_Wycinka.zwY & Resources2.StringTable.LookupText(16998) & My.Forms.Znaczniki_Wycinka.zwK)
                End If
            End If
            ' Horizontal marks follow the same rules as the vertical ones, but are controlled by
            ' the horizontal-centre option.
            If My.Forms.Znaczniki_Wycinka.sb_ZaznaczSrodekWycinkiPoziomej.Value And My.Forms.Znaczniki_Wycinka.sb_ZaznaczSrodekWycinkiPoziomej.Enabled Then
                ' Here the parity test uses UsageRows. An odd row count skips the centred
                ' horizontal mark.
                If Not My.Forms.Znaczniki_Wycinka.sb_ZnacznikPoleZadruku.Value And Imposition.ImpositionHelper.UsageRows Mod 2 = 0 Then
                    swX = CSng((My.Settings.MarginesLewy + Imposition.ImpositionHelper.GripOffsetA + (SettingsExport.SettingsFileWriter.ColumnStartX(CInt(Imposition.ImpositionHelper.SheetCountB / 2), Strona_p_n - 1) + SettingsExport.SettingsFileWriter.ColumnStepX(CInt(Imposition.ImpositionHelper.SheetCountB / 2), Strona_p_n - 1))) * 2.83464)
                    swX += CSng((Imposition.ImpositionHelper.CellOffsetsX(CInt(Imposition.ImpositionHelper.SheetCountB / 2), Strona_p_n - 1) + SettingsExport.SettingsFileWriter.DieCutGapVertical / 2) * 2.83464)
                    swY = CSng((My.Settings.MarginesGorny + Imposition.ImpositionHelper.MarginTopA + (SettingsExport.SettingsFileWriter.RowStartY(CInt(Imposition.ImpositionHelper.SheetCountA / 2), Strona_p_n - 1) + SettingsExport.SettingsFileWriter.RowStepY(CInt(Imposition.ImpositionHelper.SheetCountA / 2), Strona_p_n - 1))) * 2.83464)
                    swY += CSng((Imposition.ImpositionHelper.CellOffsetsY(CInt(Imposition.ImpositionHelper.SheetCountA / 2), Strona_p_n - 1) + SettingsExport.SettingsFileWriter.DieCutGapHorizontal / 2) * 2.83464)
                    ' The segment is centred horizontally on the same gap-crossing point used for
                    ' vertical marks, extending half the mark length left and right.
                    Imposition.ImpositionHelper.CurrentPage.Elements.Add(New Line(swX - (My.Forms.Znaczniki_Wycinka.nud_WycinkaZnacznikiDlugosc.Value / 2) * 2.83464, swY, swX + (My.Forms.Znaczniki_Wycinka.nud_WycinkaZnacznikiDlugosc.Value / 2) * 2.83464, swY, My.Forms.Znaczniki_Wycinka.nud_WycinkaZnacznikiGrubosc.Value, Kolor))
                End If
                If (My.Forms.Znaczniki_Wycinka.sb_ZnacznikPoleZadruku.Value) Then
                    ' swX stays in millimetres, starting at the left margin plus FoldTolerance,
                    ' and is converted only in the Line call.
                    swX = CSng(My.Settings.MarginesLewy + Imposition.ImpositionHelper.FoldTolerance)
                    swY = CSng((My.Settings.MarginesGorny + Imposition.ImpositionHelper.MarginTopA + (SettingsExport.SettingsFileWriter.RowStartY(CInt(Imposition.ImpositionHelper.SheetCountA / 2), Strona_p_n - 1) + SettingsExport.SettingsFileWriter.RowStepY(CInt(Imposition.ImpositionHelper.SheetCountA / 2), Strona_p_n - 1))) * 2.83464)
                    ' Half of DieCutGapHorizontal centres the line vertically in the middle row
                    ' gap.
                    swY += CSng((Imposition.ImpositionHelper.CellOffsetsY(CInt(Imposition.ImpositionHelper.SheetCountA / 2), Strona_p_n - 1) + SettingsExport.SettingsFileWriter.DieCutGapHorizontal / 2) * 2.83464)
                    ' The line runs rightward across LeftGutterMm from swX. Both X ends are scaled
                    ' to points, while swY is already in points.
                    Imposition.ImpositionHelper.CurrentPage.Elements.Add(New Line(swX * 2.83464, swY, (swX + Imposition.ImpositionHelper.LeftGutterMm) * 2.83464, swY, My.Forms.Znaczniki_Wycinka.nud_WycinkaZnacznikiGrubosc.Value, Kolor))
                End If
            End If
        End If
    End Sub
End Class
End Namespace
