' Draws the collation marks on the imposed sheet into the current PDF page held by
' ImpositionHelper. It draws a signature mark, with an optional glue strip, on one row line, and a
' cross-shaped fold mark at a column line. Both methods first work out a vertical shift from the
' strip settings. They then overwrite the shared ImpositionHelper.ScaleFactorA/B from the tile
' rotation before using them, so callers see those fields changed. Positions are computed in
' millimetres from form controls and settings, then multiplied by 2.83464 to get PDF points.
' CurrentPage must already exist when either method is called.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements

Imports System.Net.Mail

Imports O2S.Components.PDFView4NET
Imports O2S.Components.PDFRender4NET
Imports System.Drawing.Imaging

Imports System.Math

Imports Imposition
Imports SettingsExport
Imports PrintLayout


Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits Form


    ''' <summary>
    ''' Places one signature mark on the line below row po_wierszu_od_gory, inside column
    ''' na_kolumnie; the column's right edge lies at na_kolumnie * ScaleFactorA. KolejnyArkusz picks
    ''' the mark's slot among LIA sheets only in floating mode. A glue strip is drawn first when its
    ''' thickness is set. The strip uses FrameColor while the mark uses kolor.
    ''' </summary>
    Public Sub Rysuj_ZnacznikSG_poziomy(ByVal KolejnyArkusz As Integer, ByVal LIA As Integer, ByVal na_kolumnie As Integer, ByVal po_wierszu_od_gory As Integer, ByVal PierwszyZPrawej As Boolean, ByVal kolor As ceTe.DynamicPDF.Color)
        Dim SG As Single
        Dim GruboscPaska As Single ' wysokość paska klejowego
        Dim X, Y, marg_pion, x_SG As Single
        Dim szerA4 As Single
        Dim margines_SG As Single

        'Wyliczenie czy znacznik ma zostać przesunięty na górę obrazu, pod paski wykonawcze,
        'w przypadku braku pasków, żeby był widoczny na ogrodzeniu
        If (My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = False And My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value = False) Then margines_SG = 0
        ' Only the top-strip-only case gives a positive shift. When both strips are on, no branch
        ' assigns and the value stays at the Single default of zero.
        If (My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = True And My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value = False) Then margines_SG = SettingsFileWriter.StripWidth + My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value
        If (My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = False And My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value = True) Then margines_SG = -(SettingsFileWriter.StripWidth + My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)
        ' A negative shift is clamped to zero, so marks are never moved upward.
        If margines_SG < 0 Then margines_SG = 0
        ' With the strips button unchecked, the shift is dropped whatever the strip switches say.
        If My.Forms.Form_Glowna.ButtonX_ZnacznikiPaski.Checked = False Then margines_SG = 0

        'Dla stron o innej orientacji niz krotsze strony - zamiana w pionie pozioma
        'powodem tego ma byc to, ze krotsze strony sa zawsze w poprzek, natomiast dluzsze strony nie musza
        If ImpositionHelper.TileRotation = 0 Or ImpositionHelper.TileRotation = 180 Then
            ' ScaleFactorA is the horizontal column pitch and ScaleFactorB the vertical row pitch;
            ' a 90 or 270 rotation swaps them. Any other rotation leaves the values a previous
            ' call stored.
            ImpositionHelper.ScaleFactorA = ImpositionHelper.SpacingG
            ImpositionHelper.ScaleFactorB = ImpositionHelper.SpacingH
        End If
        If ImpositionHelper.TileRotation = 90 Or ImpositionHelper.TileRotation = 270 Then
            ImpositionHelper.ScaleFactorA = ImpositionHelper.SpacingH
            ImpositionHelper.ScaleFactorB = ImpositionHelper.SpacingG
        End If


        x_SG = 0
        ' An extra horizontal offset applies only to 12-page signatures whose first optimisation
        ' kind matches the resource string.
        If (SheetLayout.SignatureSize = 12) And (SheetLayout.rodzaj_optymalizacji(0) = My.Resources.rodzaj_optymalizacji_aaa) Then
            x_SG = My.Forms.Form_Opcje.NUD_Odstep12.Value
        Else
            x_SG = 0
        End If

        ' SG is the mark height and GruboscPaska the strip height; a zero in either skips that
        ' part.
        SG = My.Forms.Znaczniki_Sygnatura.nud_SG.Value
        GruboscPaska = My.Forms.Znaczniki_Sygnatura.nud_PasekKlejowy.Value


        'pasek klejący
        If GruboscPaska > 0 Then
            ' The strip spans one whole column width.
            szerA4 = ImpositionHelper.ScaleFactorA

            ' The right edge of the column minus one column width gives its left edge. Example:
            ' MarginesLewy 10, GripOffsetA 5, column 2, pitch 100, SheetCountB 4, x_SG 0 gives 10
            ' + 5 + 200 - 100 = 115 mm. Column 3 gives 215 mm plus DieCutGapVertical.
            marg_pion = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + na_kolumnie * ImpositionHelper.ScaleFactorA - szerA4 + If(na_kolumnie > ImpositionHelper.SheetCountB / 2, SettingsFileWriter.DieCutGapVertical, 0) + x_SG
            ' SheetCountA / 2 is a floating division. With 4 rows, row 2 takes half of DieCutGapHorizontal
            ' and rows 3 and 4 take all of it. With 3 rows the middle value is 1.5, which no row
            ' equals, so the equality branch never runs.
            If po_wierszu_od_gory > ImpositionHelper.SheetCountA / 2 Then
                ' Y is the row's bottom line minus half the strip, so the strip is centred on it.
                ' Example: GripOffsetB 8, MarginesGorny 10, row 1 of 4, pitch 150, strip 4 gives 8
                ' + 10 + 150 - 2 = 166 mm.
                Y = ImpositionHelper.GripOffsetB + My.Settings.MarginesGorny + SettingsFileWriter.DieCutGapHorizontal + margines_SG + ImpositionHelper.ScaleFactorB * po_wierszu_od_gory - GruboscPaska / 2
            End If
            If po_wierszu_od_gory < ImpositionHelper.SheetCountA / 2 Then
                Y = ImpositionHelper.GripOffsetB + My.Settings.MarginesGorny + margines_SG + ImpositionHelper.ScaleFactorB * po_wierszu_od_gory - GruboscPaska / 2
            End If
            If po_wierszu_od_gory = ImpositionHelper.SheetCountA / 2 Then
                Y = ImpositionHelper.GripOffsetB + My.Settings.MarginesGorny + SettingsFileWriter.DieCutGapHorizontal / 2 + margines_SG + ImpositionHelper.ScaleFactorB * po_wierszu_od_gory - GruboscPaska / 2
            End If
            ' Millimetres become points here; the strip's rectangle is added before the mark, so
            ' the mark is painted over it.
            ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(marg_pion * 2.83464, Y * 2.83464, szerA4 * 2.83464, GruboscPaska * 2.83464, 0, FrameColor))
        End If


        If SG > 0 Then

            If My.Forms.Znaczniki_Sygnatura.SB_SygnaturaPolozenieStale.Value = False Then
                ' In floating mode the column width is split into LIA + 2 equal slots, and the
                ' mark fills one slot. Example: pitch 100 and LIA 8 give a 10 mm mark.
                X = ImpositionHelper.ScaleFactorA / (LIA + 2)
            Else
                ' In fixed mode the mark length comes straight from the form and does not depend
                ' on the sheet count.
                X = My.Forms.Znaczniki_Sygnatura.nud_DlugoscSygnatury.Value
            End If


            If My.Forms.Znaczniki_Sygnatura.SB_SygnaturaPolozenieStale.Value = False Then

                ' Left-first ordering counts back (LIA + 2 - KolejnyArkusz) slots from the
                ' column's right edge. This puts sheet k in slot k from the left. With 10 slots of
                ' 10 mm, sheet 1 starts 10 mm and sheet 8 starts 80 mm from the column's left
                ' edge, which leaves an empty slot at each end.
                If PierwszyZPrawej = False Then
                    ' Columns past the middle add the full DieCutGapVertical. The middle column itself
                    ' takes the branch without it.
                    If na_kolumnie > ImpositionHelper.SheetCountB / 2 Then
                        marg_pion = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + na_kolumnie * ImpositionHelper.ScaleFactorA + SettingsFileWriter.DieCutGapVertical _
                                    - (LIA + 2 - KolejnyArkusz) * X + x_SG
                    End If
                    If na_kolumnie <= ImpositionHelper.SheetCountB / 2 Then
                        marg_pion = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + na_kolumnie * ImpositionHelper.ScaleFactorA - (LIA + 2 - KolejnyArkusz) * X _
                                    + x_SG
                    End If
                End If
                ' Right-first ordering counts back KolejnyArkusz + 1 slots from the right edge, so
                ' the marks step leftward. Sheet 1 starts 20 mm before the right edge, which is
                ' slot 8 of 10.
                If PierwszyZPrawej = True Then
                    If na_kolumnie > ImpositionHelper.SheetCountB / 2 Then
                        marg_pion = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + na_kolumnie * ImpositionHelper.ScaleFactorA + SettingsFileWriter.DieCutGapVertical _
                                    - (KolejnyArkusz + 1) * X + x_SG
                    End If
                    If na_kolumnie <= ImpositionHelper.SheetCountB / 2 Then
                        marg_pion = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + na_kolumnie * ImpositionHelper.ScaleFactorA - (KolejnyArkusz + 1) * X _
                                    + x_SG
                    End If
                End If
            End If
            ' In fixed mode KolejnyArkusz is not used, so every sheet's mark lands on the same
            ' spot.
            If My.Forms.Znaczniki_Sygnatura.SB_SygnaturaPolozenieStale.Value = True Then

                If PierwszyZPrawej = False Then
                    If na_kolumnie > ImpositionHelper.SheetCountB / 2 Then
                        ' The column's left edge, (na_kolumnie - 1) * pitch, plus the start
                        ' distance from the form.
                        marg_pion = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + (na_kolumnie - 1) * ImpositionHelper.ScaleFactorA + System.Convert.ToSingle(My.Forms.Znaczniki_Sygnatura.nud_PoczatekSygnatury.Value) _
                                    + SettingsFileWriter.DieCutGapVertical + x_SG
                    End If
                    If na_kolumnie <= ImpositionHelper.SheetCountB / 2 Then
                        marg_pion = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + (na_kolumnie - 1) * ImpositionHelper.ScaleFactorA + System.Convert.ToSingle(My.Forms.Znaczniki_Sygnatura.nud_PoczatekSygnatury.Value) _
                                    + x_SG
                    End If
                End If
                If PierwszyZPrawej = True Then
                    If na_kolumnie > ImpositionHelper.SheetCountB / 2 Then
                        ' Mirrored for right-first: the mark ends the start distance before the
                        ' column's right edge, which is why X is also subtracted.
                        marg_pion = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + na_kolumnie * ImpositionHelper.ScaleFactorA - System.Convert.ToSingle(My.Forms.Znaczniki_Sygnatura.nud_PoczatekSygnatury.Value) - X _
                                    + SettingsFileWriter.DieCutGapVertical + x_SG
                    End If
                    If na_kolumnie <= ImpositionHelper.SheetCountB / 2 Then
                        marg_pion = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + na_kolumnie * ImpositionHelper.ScaleFactorA - System.Convert.ToSingle(My.Forms.Znaczniki_Sygnatura.nud_PoczatekSygnatury.Value) - X _
                                    + x_SG
                    End If
                End If

            End If

            ' Same row rule as the strip, centred on half of SG, so a strip and a mark of
            ' different heights share one centre line.
            If po_wierszu_od_gory > ImpositionHelper.SheetCountA / 2 Then
                Y = ImpositionHelper.GripOffsetB + My.Settings.MarginesGorny + SettingsFileWriter.DieCutGapHorizontal + margines_SG + ImpositionHelper.ScaleFactorB * po_wierszu_od_gory - SG / 2
            End If
            If po_wierszu_od_gory < ImpositionHelper.SheetCountA / 2 Then
                Y = ImpositionHelper.GripOffsetB + My.Settings.MarginesGorny + margines_SG + ImpositionHelper.ScaleFactorB * po_wierszu_od_gory - SG / 2
            End If
            If po_wierszu_od_gory = ImpositionHelper.SheetCountA / 2 Then
                Y = ImpositionHelper.GripOffsetB + My.Settings.MarginesGorny + SettingsFileWriter.DieCutGapHorizontal / 2 + margines_SG + ImpositionHelper.ScaleFactorB * po_wierszu_od_gory - SG / 2
            End If

            ' Only the mark uses the caller's colour.
            ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(marg_pion * 2.83464, Y * 2.83464, X * 2.83464, SG * 2.83464, 0, kolor))
        End If

    End Sub

    ''' <summary>
    ''' Draws a cross-shaped fold mark on column line po_kolumnie, in the gap above the first row.
    ''' Each arm is a thick FrameColor line with a thinner line in kolor on top.
    ''' </summary>
    Public Sub Rysuj_ZnacznikLamaniaKrzyzowego(ByVal po_kolumnie As Integer, ByVal kolor As ceTe.DynamicPDF.Color)
        Dim X, Y, margines_SG As Single

        'Wyliczenie czy znacznik ma zostać przesunięty na górę obrazu, pod paski wykonawcze,
        'w przypadku braku pasków, żeby był widoczny na ogrodzeniu
        If (My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = False And My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value = False) Then margines_SG = 0
        If (My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = True And My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value = False) Then margines_SG = SettingsFileWriter.StripWidth + My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value
        If (My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = False And My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value = True) Then margines_SG = -(SettingsFileWriter.StripWidth + My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)
        If margines_SG < 0 Then margines_SG = 0
        If My.Forms.Form_Glowna.ButtonX_ZnacznikiPaski.Checked = False Then margines_SG = 0

        'Dla stron o innej orientacji niz krotsze strony - zamiana w pionie pozioma
        'powodem tego ma byc to, ze krotsze strony sa zawsze w poprzek, natomiast dluzsze strony nie musza
        If ImpositionHelper.TileRotation = 0 Or ImpositionHelper.TileRotation = 180 Then
            ImpositionHelper.ScaleFactorA = ImpositionHelper.SpacingG
            ImpositionHelper.ScaleFactorB = ImpositionHelper.SpacingH
        End If
        If ImpositionHelper.TileRotation = 90 Or ImpositionHelper.TileRotation = 270 Then
            ImpositionHelper.ScaleFactorA = ImpositionHelper.SpacingH
            ImpositionHelper.ScaleFactorB = ImpositionHelper.SpacingG
        End If


        ' Columns past the middle add the full vertical die-cut gap, and columns before it add
        ' none.
        If po_kolumnie > ImpositionHelper.SheetCountB / 2 Then
            X = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + po_kolumnie * ImpositionHelper.ScaleFactorA + SettingsFileWriter.DieCutGapVertical
        End If
        If po_kolumnie < ImpositionHelper.SheetCountB / 2 Then
            X = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + po_kolumnie * ImpositionHelper.ScaleFactorA
        End If
        ' The middle column sits in the centre gutter, so it takes half of DieCutGapVertical.
        If po_kolumnie = ImpositionHelper.SheetCountB / 2 Then
            X = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + po_kolumnie * ImpositionHelper.ScaleFactorA + SettingsFileWriter.DieCutGapVertical / 2
        End If
        ' The vertical arm begins half the mark length above the cross's centre. The centre is
        ' found from the page margins, one row pitch back and half the horizontal gap, plus the
        ' strip shift.
        Y = ImpositionHelper.MarginBottomA - SettingsFileWriter.DieCutGapHorizontal / 2 - ImpositionHelper.ScaleFactorB + My.Settings.MarginesGorny _
            - My.Forms.Znaczniki_Falcowanie.nud_ZnacznikFalcowanieDlugosc.Value / 2 - ImpositionHelper.MarginTopA + margines_SG

        'Pion Linia gruba
        ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(X * 2.83464, Y * 2.83464, X * 2.83464, (Y + System.Convert.ToSingle(My.Forms.Znaczniki_Falcowanie.nud_ZnacznikFalcowanieDlugosc.Value)) * 2.83464, My.Forms.Znaczniki_Falcowanie.nud_ZnacznikFalcowanieGrubosc.Value * 2, FrameColor))
        'Pion Linia cienka
        ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(X * 2.83464, Y * 2.83464, X * 2.83464, (Y + System.Convert.ToSingle(My.Forms.Znaczniki_Falcowanie.nud_ZnacznikFalcowanieDlugosc.Value)) * 2.83464, System.Convert.ToSingle(My.Forms.Znaczniki_Falcowanie.nud_ZnacznikFalcowanieGrubosc.Value), kolor))

        ' Shifting X back by half the length centres the horizontal arm on the vertical one.
        ' Example: length 10 makes both arms run from 5 mm before the centre to 5 mm after it.
        X -= My.Forms.Znaczniki_Falcowanie.nud_ZnacznikFalcowanieDlugosc.Value / 2
        ' This Y leaves out the half-length term used for the vertical arm, so it is the centre
        ' point where the two arms cross.
        Y = ImpositionHelper.MarginBottomA - SettingsFileWriter.DieCutGapHorizontal / 2 - ImpositionHelper.ScaleFactorB + My.Settings.MarginesGorny _
                - ImpositionHelper.MarginTopA + margines_SG

        'Poziom Linia gruba
        ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(X * 2.83464, Y * 2.83464, (X + System.Convert.ToSingle(My.Forms.Znaczniki_Falcowanie.nud_ZnacznikFalcowanieDlugosc.Value)) * 2.83464, Y * 2.83464, My.Forms.Znaczniki_Falcowanie.nud_ZnacznikFalcowanieGrubosc.Value * 2, FrameColor))
        'Poziom Linia cienka
        ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(X * 2.83464, Y * 2.83464, (X + System.Convert.ToSingle(My.Forms.Znaczniki_Falcowanie.nud_ZnacznikFalcowanieDlugosc.Value)) * 2.83464, Y * 2.83464, System.Convert.ToSingle(My.Forms.Znaczniki_Falcowanie.nud_ZnacznikFalcowanieGrubosc.Value), kolor))

    End Sub

End Class
End Namespace
