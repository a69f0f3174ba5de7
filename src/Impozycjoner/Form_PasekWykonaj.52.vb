' Draws signature marks for one sheet of a signature sequence onto ImpositionHelper.CurrentPage as
' filled rectangles, and optionally a glue-strip rectangle. Sizes come from millimetre settings
' and are scaled to PDF points. Each mark is placed at a column boundary of the imposition grid. A
' vertical offset from the strip toggles shifts everything, and the tile rotation decides which
' spacing is the cell width and which the cell height. In floating mode the mark steps by its own
' length per sheet, so the sheets of a set form a staircase; in fixed mode it sits at a set start
' position.
Imports SettingsExport
Imports Imposition
Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj

    Inherits Form

    ''' <summary>
    ''' KolejnyArkusz picks the step in the staircase, and LIA sets how many steps share the cell
    ''' height. PierwszyNaDoleWiersza flips the direction in which the steps run.
    ''' </summary>
    Sub Rysuj_ZnacznikSG_pionowy(ByVal KolejnyArkusz As Integer, ByVal LIA As Integer, ByVal po_kolumnie As Integer, ByVal wiersz_od_dolu As Integer, ByVal PierwszyNaDoleWiersza As Boolean, ByVal kolor As ceTe.DynamicPDF.Color)

        Dim X, Y, Z As Single
        Dim odleglosc_od_PD As Single
        Dim offset_w_pionie As Single
        Dim marginesy_Y As Single
        Dim marginesy_X As Single
        ' ---MARGIES Y = 0 JAK SĄ WYŁĄCZONE BRODZIKI NA GÓRZE I DOLE---
        If Znaczniki_Paski.SB_PasekNaGorze.Value = False And Znaczniki_Paski.SB_PasekNaDole.Value = False Then
            ' When both strips are on, none of these three branches runs and the offset keeps its
            ' default of 0.
            offset_w_pionie = 0
        End If
        ' ---MARGIES DOLNY NA PLUS JAK SĄ WŁĄCZONE BRODZIKI NA GÓRZE---
        If Znaczniki_Paski.SB_PasekNaGorze.Value = True And Znaczniki_Paski.SB_PasekNaDole.Value = False Then
            ' With StripWidth 5 and a spacing of 2, the offset is 7 mm.
            offset_w_pionie = SettingsFileWriter.StripWidth + Convert.ToSingle(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)
        End If
        ' ---MARGIES DOLNY NA MINUS JAK SĄ WŁĄCZONE BRODZIKI NA DOLE---
        If Znaczniki_Paski.SB_PasekNaGorze.Value = False And Znaczniki_Paski.SB_PasekNaDole.Value = True Then
            offset_w_pionie = (SettingsFileWriter.StripWidth + Convert.ToSingle(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)) * -1
        End If
        ' This toggle on the main form overrides the rest. With the clamp below, only the
        ' top-strip-only case gives a non-zero offset.
        If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = False Then offset_w_pionie = 0
        ' ---KONIEC OFFSET---
        If offset_w_pionie < 0 Then offset_w_pionie = 0

        ' These writes to the shared ScaleFactorA and ScaleFactorB happen on every call. For any
        ' other rotation value they keep whatever was set earlier.
        If ImpositionHelper.TileRotation = 0 Or ImpositionHelper.TileRotation = 180 Then ' sprawdzenie, czy strona pionowo, czy poziomo
            ImpositionHelper.ScaleFactorA = ImpositionHelper.SpacingG
            ImpositionHelper.ScaleFactorB = ImpositionHelper.SpacingH
        End If
        If ImpositionHelper.TileRotation = 90 Or ImpositionHelper.TileRotation = 270 Then ' sprawdzenie, czy strona pionowo, czy poziomo
            ImpositionHelper.ScaleFactorA = ImpositionHelper.SpacingH
            ImpositionHelper.ScaleFactorB = ImpositionHelper.SpacingG
        End If


        ' X is the mark width and Z the glue-strip width, both in millimetres; a value of 0 skips
        ' that rectangle.
        X = Convert.ToSingle(Znaczniki_Sygnatura.nud_SG.Value)
        Z = Convert.ToSingle(Znaczniki_Sygnatura.nud_PasekKlejowy.Value)

        If Z > 0 Then
            ' The glue strip is exactly one cell high.
            marginesy_Y = ImpositionHelper.ScaleFactorB
            ' Columns past the middle add the full DieCutGapVertical and columns before it add none. The
            ' exact middle adds half, which happens only when SheetCountB is even, since
            ' po_kolumnie is an integer.
            If po_kolumnie > ImpositionHelper.SheetCountB / 2 Then
                ' Subtracting Z / 2 centres the strip on the boundary. With MarginesLewy 10,
                ' GripOffsetA 5, column 3, ScaleFactorA 100, DieCutGapVertical 4, Z 6 and
                ' SheetCountB 4: 3 > 2, so 10 + 5 + 300 + 4 - 3 = 316 mm.
                marginesy_X = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + po_kolumnie * ImpositionHelper.ScaleFactorA + SettingsFileWriter.DieCutGapVertical - Z / 2
            End If
            If po_kolumnie < ImpositionHelper.SheetCountB / 2 Then
                marginesy_X = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + po_kolumnie * ImpositionHelper.ScaleFactorA - Z / 2
            End If
            If po_kolumnie = ImpositionHelper.SheetCountB / 2 Then
                marginesy_X = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + po_kolumnie * ImpositionHelper.ScaleFactorA + SettingsFileWriter.DieCutGapVertical / 2 - Z / 2
            End If
            odleglosc_od_PD = ImpositionHelper.MarginBottomA - SettingsFileWriter.DieCutGapHorizontal + My.Settings.MarginesGorny - marginesy_Y - ImpositionHelper.MarginTopA + offset_w_pionie

            ' 2.83464 converts millimetres to points (72 / 25.4). This rectangle takes FrameColor
            ' rather than the kolor argument.
            ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(marginesy_X * 2.83464, odleglosc_od_PD * 2.83464, Z * 2.83464, marginesy_Y * 2.83464, 0, FrameColor))

        End If
        If X > 0 Then

            If Znaczniki_Sygnatura.SB_SygnaturaPolozenieStale.Value = False Then
                ' In floating mode the cell height is split into LIA + 2 slots. For example,
                ' ScaleFactorB 150 and LIA 4 give Y = 25 mm.
                Y = ImpositionHelper.ScaleFactorB / (LIA + 2)
            Else
                Y = Znaczniki_Sygnatura.nud_DlugoscSygnatury.Value
            End If
            ' Uses the same before, middle and after-centre column rule as the glue strip, now
            ' centred on X.
            If po_kolumnie > ImpositionHelper.SheetCountB / 2 Then
                marginesy_X = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + po_kolumnie * ImpositionHelper.ScaleFactorA + SettingsFileWriter.DieCutGapVertical - X / 2
            End If
            If po_kolumnie < ImpositionHelper.SheetCountB / 2 Then
                marginesy_X = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + po_kolumnie * ImpositionHelper.ScaleFactorA - X / 2
            End If
            If po_kolumnie = ImpositionHelper.SheetCountB / 2 Then
                marginesy_X = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + po_kolumnie * ImpositionHelper.ScaleFactorA + SettingsFileWriter.DieCutGapVertical / 2 - X / 2
            End If

            If Znaczniki_Sygnatura.SB_SygnaturaPolozenieStale.Value = False Then

                If PierwszyNaDoleWiersza = True Then
                    ' Rows in the upper half also subtract DieCutGapHorizontal. The lower-half branches
                    ' below leave it out.
                    If wiersz_od_dolu > ImpositionHelper.SheetCountA / 2 Then
                        ' Each later sheet moves the mark down by one Y. With Y 25, KolejnyArkusz
                        ' 0 subtracts 25 and KolejnyArkusz 4 subtracts 125.
                        odleglosc_od_PD = ImpositionHelper.MarginBottomA - SettingsFileWriter.DieCutGapHorizontal - ImpositionHelper.ScaleFactorB * (wiersz_od_dolu - 1) + My.Settings.MarginesGorny - Y - ImpositionHelper.MarginTopA + offset_w_pionie - KolejnyArkusz * Y
                    End If
                    If wiersz_od_dolu <= ImpositionHelper.SheetCountA / 2 Then
                        odleglosc_od_PD = ImpositionHelper.MarginBottomA - ImpositionHelper.ScaleFactorB * (wiersz_od_dolu - 1) + My.Settings.MarginesGorny - Y - ImpositionHelper.MarginTopA + offset_w_pionie - KolejnyArkusz * Y
                    End If
                End If
                If PierwszyNaDoleWiersza = False Then
                    If wiersz_od_dolu > ImpositionHelper.SheetCountA / 2 Then
                        ' (LIA + 1 - KolejnyArkusz) runs the staircase the other way. With LIA 4,
                        ' sheet 1 is shifted by 4·Y and sheet 4 by 1·Y before the fixed -Y.
                        odleglosc_od_PD = ImpositionHelper.MarginBottomA - SettingsFileWriter.DieCutGapHorizontal - ImpositionHelper.ScaleFactorB * (wiersz_od_dolu - 1) + My.Settings.MarginesGorny - Y - ImpositionHelper.MarginTopA + offset_w_pionie - (LIA + 1 - KolejnyArkusz) * Y
                    End If
                    If wiersz_od_dolu <= ImpositionHelper.SheetCountA / 2 Then
                        odleglosc_od_PD = ImpositionHelper.MarginBottomA - ImpositionHelper.ScaleFactorB * (wiersz_od_dolu - 1) + My.Settings.MarginesGorny - Y - ImpositionHelper.MarginTopA + offset_w_pionie - (LIA + 1 - KolejnyArkusz) * Y
                    End If
                End If
            End If

            ' Fixed mode ignores KolejnyArkusz, so every sheet's mark lands at the same height.
            If Znaczniki_Sygnatura.SB_SygnaturaPolozenieStale.Value = True Then
                If PierwszyNaDoleWiersza = True Then
                    If wiersz_od_dolu > ImpositionHelper.SheetCountA / 2 Then
                        ' The start value from nud_PoczatekSygnatury is subtracted here, pushing
                        ' the mark down from the row's edge.
                        odleglosc_od_PD = ImpositionHelper.MarginBottomA - SettingsFileWriter.DieCutGapHorizontal - ImpositionHelper.ScaleFactorB * (wiersz_od_dolu - 1) - Convert.ToSingle(Znaczniki_Sygnatura.nud_PoczatekSygnatury.Value) + My.Settings.MarginesGorny - Y - ImpositionHelper.MarginTopA + offset_w_pionie
                    End If
                    If wiersz_od_dolu <= ImpositionHelper.SheetCountA / 2 Then
                        odleglosc_od_PD = ImpositionHelper.MarginBottomA - Convert.ToSingle(Znaczniki_Sygnatura.nud_PoczatekSygnatury.Value) + My.Settings.MarginesGorny - Y - ImpositionHelper.MarginTopA + offset_w_pionie
                    End If
                End If
                If PierwszyNaDoleWiersza = False Then
                    If wiersz_od_dolu > ImpositionHelper.SheetCountA / 2 Then
                        ' When counting from the other end, the start value is added instead. The
                        ' row term also uses the full wiersz_od_dolu, not wiersz_od_dolu - 1.
                        odleglosc_od_PD = ImpositionHelper.MarginBottomA - ImpositionHelper.ScaleFactorB * wiersz_od_dolu + Convert.ToSingle(Znaczniki_Sygnatura.nud_PoczatekSygnatury.Value) - SettingsFileWriter.DieCutGapHorizontal + My.Settings.MarginesGorny - ImpositionHelper.MarginTopA + offset_w_pionie
                    End If
                    If wiersz_od_dolu <= ImpositionHelper.SheetCountA / 2 Then
                        ' The +Y and -Y cancel, leaving MarginBottomA - ScaleFactorB + start +
                        ' MarginesGorny - MarginTopA + offset, with no row term.
                        odleglosc_od_PD = ImpositionHelper.MarginBottomA - (ImpositionHelper.ScaleFactorB + Y) + Convert.ToSingle(Znaczniki_Sygnatura.nud_PoczatekSygnatury.Value) + My.Settings.MarginesGorny + Y - ImpositionHelper.MarginTopA + offset_w_pionie
                    End If
                End If
            End If

            ' The row and column branches above always assign odleglosc_od_PD and marginesy_X
            ' before this rectangle is drawn in kolor.
            ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(marginesy_X * 2.83464, odleglosc_od_PD * 2.83464, X * 2.83464, Y * 2.83464, 0, kolor))
        End If
    End Sub

End Class
End Namespace
