' Draws one cell of an imposition simulation onto the current PDF page as DynamicPDF page
' elements. NarysujSymulacjeI reads the cell's colour, label and underline flag from
' ImpositionHelper arrays indexed by column, row and sheet side. It takes the cell's geometry
' either from SettingsFileWriter grid values in millimetres or, when an ImportedPageArea is
' passed, from that area's size and the class fields _originX and _originY. In the imported-page
' case it insets an inner rectangle by the margin inputs on Form_Glowna and then adds a chamfered
' frame marker whose shape follows the rotation and the parity of ImpositionHelper.PageTotalA.
' Unless the preview button is checked, grey strips labelled with net sizes are added along the
' edge rows and columns; every element goes to ImpositionHelper.CurrentPage, so that page must
' exist before the call.
Imports ceTe.DynamicPDF.Merger
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports Imposition
Imports SettingsExport

Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' With ipa Nothing it draws a placeholder cell from the grid settings; otherwise it draws a
    ''' simulated imported page rotated by Obrot_sym. Both paths expect Obrot_sym to be 0, 90, 180
    ''' or 270, because the label and marker are only built for those four angles. Note that
    ''' CellDrawColors, CellLabels and Podkreslenie take kolumna before wiersz.
    ''' </summary>
    Sub NarysujSymulacjeI(ByVal ipa As ImportedPageArea, ByVal wiersz As Integer, ByVal kolumna As Integer, ByVal Obrot_sym As Integer, ByVal Strona_arkusza As Integer)
        ' Points per millimetre (72 / 25.4); every millimetre value is multiplied by it before
        ' reaching the PDF, so 10 mm becomes about 28.35 pt.
        Const mm_To_pt As Double = 2.8346456692913384

        ' Anchor offsets that are reused by the placeholder label and later by the marker
        ' geometry; each angle branch resets them before use.
        Dim xmn As Single = 0
        Dim ymn As Single = 0

        'gotowanie kolorów
        Dim R_sym As Single = CSng(ImpositionHelper.CellDrawColors(kolumna, wiersz, Strona_arkusza).R / 256)
        Dim G_sym As Single = CSng(ImpositionHelper.CellDrawColors(kolumna, wiersz, Strona_arkusza).G / 256)
        Dim B_sym As Single = CSng(ImpositionHelper.CellDrawColors(kolumna, wiersz, Strona_arkusza).B / 256)
        Dim KolorSymulacji As RgbColor = New RgbColor(R_sym, G_sym, B_sym)
        ' The mask colour is the cell colour darkened by 35 per channel; R = 200 gives 165 / 256 ≈
        ' 0.645, while R = 20 gives a negative value that the clamp below raises to 0.
        Dim R_mask As Single = CSng((ImpositionHelper.CellDrawColors(kolumna, wiersz, Strona_arkusza).R - 35) / 256)
        Dim G_mask As Single = CSng((ImpositionHelper.CellDrawColors(kolumna, wiersz, Strona_arkusza).G - 35) / 256)
        Dim B_mask As Single = CSng((ImpositionHelper.CellDrawColors(kolumna, wiersz, Strona_arkusza).B - 35) / 256)
        ' Clamping keeps the components non-negative, so a very dark cell colour turns into pure
        ' black for the mask.
        If R_mask < 0 Then R_mask = 0
        If G_mask < 0 Then G_mask = 0
        If B_mask < 0 Then B_mask = 0
        Dim KolorMaski As RgbColor = New RgbColor(R_mask, G_mask, B_mask)


        'ramy rozciągnięcie bloków
        Dim prostokat As Rectangle = Nothing
        If ipa Is Nothing Then
            ' When the mask has come out fully black, the rectangle uses the mask colour for both
            ' border and fill with no border width; otherwise it is filled with the cell colour
            ' inside a 3 pt border in the mask colour.
            If KolorMaski.R = 0 And KolorMaski.G = 0 And KolorMaski.B = 0 Then
                ' Position is column or row start plus the page margin, grip offset and the
                ' _offsetX/_offsetY shift, all in mm, then converted; for example, a start of 10
                ' with margin 5 and zero offsets gives 15 mm ≈ 42.52 pt. Size is the column and
                ' row step.
                prostokat = New Rectangle(CSng((SettingsFileWriter.ColumnStartX(kolumna, Strona_arkusza) + My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + _offsetX) * mm_To_pt), CSng((SettingsFileWriter.RowStartY(wiersz, Strona_arkusza) + My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + _offsetY) * mm_To_pt), CSng(SettingsFileWriter.ColumnStepX(kolumna, Strona_arkusza) * mm_To_pt), CSng(SettingsFileWriter.RowStepY(wiersz, Strona_arkusza) * mm_To_pt), KolorMaski, KolorMaski, 0)
            Else
                prostokat = New Rectangle(CSng((SettingsFileWriter.ColumnStartX(kolumna, Strona_arkusza) + My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + _offsetX) * mm_To_pt), CSng((SettingsFileWriter.RowStartY(wiersz, Strona_arkusza) + My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + _offsetY) * mm_To_pt), CSng(SettingsFileWriter.ColumnStepX(kolumna, Strona_arkusza) * mm_To_pt), CSng(SettingsFileWriter.RowStepY(wiersz, Strona_arkusza) * mm_To_pt), KolorMaski, KolorSymulacji, 3)
            End If
            ' The placeholder rectangle itself is never rotated; only the label inside it is
            ' turned by Obrot_sym.
            prostokat.Angle = 0
            ImpositionHelper.CurrentPage.Elements.Add(prostokat)
            Dim Font_size As Single
            ' The font is an eighth of the shorter side, so a 300 × 200 pt cell gets 25 pt text.
            If prostokat.Width > prostokat.Height Then
                Font_size = prostokat.Height / 8.0F
            Else
                Font_size = prostokat.Width / 8.0F
            End If
            ' A label turns about its anchor, so the anchor is moved to the corner from which the
            ' turned label again covers the rectangle: the bottom-right corner for 180, top-right
            ' for 90 and bottom-left for 270.
            If Obrot_sym = 0 Then xmn = 0 : ymn = 0
            If Obrot_sym = 180 Then xmn = prostokat.Width : ymn = prostokat.Height
            If Obrot_sym = 90 Then xmn = prostokat.Width : ymn = 0
            If Obrot_sym = 270 Then xmn = 0 : ymn = prostokat.Height


            Dim InsDes As Label = Nothing

            ' For 90 and 270 the label's width and height are swapped, because after turning, its
            ' width runs along the rectangle's height.
            If Obrot_sym = 0 Or Obrot_sym = 180 Then InsDes = New Label(ImpositionHelper.CellLabels(kolumna, wiersz, Strona_arkusza), prostokat.X + xmn, prostokat.Y + ymn, (prostokat.Width), (prostokat.Height), MyFontBold, Font_size, TextAlign.Center, SegmentColorD)
            If Obrot_sym = 90 Or Obrot_sym = 270 Then InsDes = New Label(ImpositionHelper.CellLabels(kolumna, wiersz, Strona_arkusza), prostokat.X + xmn, prostokat.Y + ymn, (prostokat.Height), (prostokat.Width), MyFontBold, Font_size, TextAlign.Center, SegmentColorD)

            ' InsDes is still Nothing here if Obrot_sym was not one of the four handled angles.
            InsDes.VAlign = VAlign.Center
            InsDes.Angle = Obrot_sym
            ' The underline follows the per-cell flag, so it is written explicitly in both cases.
            If ImpositionHelper.Podkreslenie(kolumna, wiersz, Strona_arkusza) = True Then
                InsDes.Underline = True
            Else
                InsDes.Underline = False

            End If
            ImpositionHelper.CurrentPage.Elements.Add(InsDes)

        Else
            ' In the imported-page branch, the outer rectangle is sized to the imported area and
            ' coloured with the mask colour. It is anchored at _originX/_originY, which are
            ' already in points because they never get the mm_To_pt factor.
            prostokat = New Rectangle(_originX, _originY, ipa.Width, ipa.Height, 0, KolorMaski)
            ' Rotating this rectangle about its anchor sets the angle that the inner rectangle and
            ' the label copy later.
            prostokat.Angle = Obrot_sym
            ImpositionHelper.CurrentPage.Elements.Add(prostokat)

        End If
        'wstawianie z ImportedPage
        If Not ipa Is Nothing Then
            ' Inner-rectangle anchor: the outer anchor moved inward by the horizontal inset
            ' (SpacingInput) and the top inset (NUD_Sg_i). The signs and axes turn with the
            ' rotation, so the inset lands on the same sides of the turned page.
            Dim x_ark_img As Single = 0
            Dim y_ark_img As Single = 0
            ' For example, a 3 mm SpacingInput moves the anchor 3 × 2.8346 ≈ 8.50 pt to the right
            ' at angle 0, and the same distance to the left at 180.
            If Obrot_sym = 0 Then x_ark_img = CSng(_originX + Form_Glowna.SpacingInput.Value * mm_To_pt) : y_ark_img = CSng(_originY + Form_Glowna.NUD_Sg_i.Value * mm_To_pt)
            If Obrot_sym = 180 Then x_ark_img = CSng(_originX - Form_Glowna.SpacingInput.Value * mm_To_pt) : y_ark_img = CSng(_originY - Form_Glowna.NUD_Sg_i.Value * mm_To_pt)
            If Obrot_sym = 90 Then x_ark_img = CSng(_originX - Form_Glowna.NUD_Sg_i.Value * mm_To_pt) : y_ark_img = CSng(_originY + Form_Glowna.SpacingInput.Value * mm_To_pt)
            If Obrot_sym = 270 Then x_ark_img = CSng(_originX + Form_Glowna.NUD_Sg_i.Value * mm_To_pt) : y_ark_img = CSng(_originY - Form_Glowna.SpacingInput.Value * mm_To_pt)
            ' On side 0 with both checkboxes set, columns in the upper half use NUD_Sp_i instead
            ' of SpacingInput as the horizontal inset. The half is taken with floating division,
            ' so SheetCountB = 4 selects columns 3 and up, and SheetCountB = 5 selects columns 4
            ' and up.
            If Strona_arkusza = 0 And Form_Glowna.ButtonX_SpadySymetryczne.Checked = True And Form_Glowna.ButtonX_DwustronnyNiepelnyB.Checked = True And kolumna >= (ImpositionHelper.SheetCountB / 2) + 1 Then

                If Obrot_sym = 0 Then x_ark_img = CSng(_originX + Form_Glowna.NUD_Sp_i.Value * mm_To_pt) : y_ark_img = CSng(_originY + Form_Glowna.NUD_Sg_i.Value * mm_To_pt)
                If Obrot_sym = 180 Then x_ark_img = CSng(_originX - Form_Glowna.NUD_Sp_i.Value * mm_To_pt) : y_ark_img = CSng(_originY - Form_Glowna.NUD_Sg_i.Value * mm_To_pt)
                If Obrot_sym = 90 Then x_ark_img = CSng(_originX - Form_Glowna.NUD_Sg_i.Value * mm_To_pt) : y_ark_img = CSng(_originY + Form_Glowna.NUD_Sp_i.Value * mm_To_pt)
                If Obrot_sym = 270 Then x_ark_img = CSng(_originX + Form_Glowna.NUD_Sg_i.Value * mm_To_pt) : y_ark_img = CSng(_originY - Form_Glowna.NUD_Sp_i.Value * mm_To_pt)
            End If
            ' This is the same substitution for rows in the upper half of SheetCountA. Because it
            ' runs after the column block, whichever of the two matches last sets the anchor.
            If Strona_arkusza = 0 And Form_Glowna.ButtonX_SpadySymetryczne.Checked = True And Form_Glowna.ButtonX_DwustronnyNiepelnyC.Checked = True And wiersz >= (ImpositionHelper.SheetCountA / 2) + 1 Then
                If Obrot_sym = 0 Then x_ark_img = CSng(_originX + Form_Glowna.NUD_Sp_i.Value * mm_To_pt) : y_ark_img = CSng(_originY + Form_Glowna.NUD_Sg_i.Value * mm_To_pt)
                If Obrot_sym = 180 Then x_ark_img = CSng(_originX - Form_Glowna.NUD_Sp_i.Value * mm_To_pt) : y_ark_img = CSng(_originY - Form_Glowna.NUD_Sg_i.Value * mm_To_pt)
                If Obrot_sym = 90 Then x_ark_img = CSng(_originX - Form_Glowna.NUD_Sg_i.Value * mm_To_pt) : y_ark_img = CSng(_originY + Form_Glowna.NUD_Sp_i.Value * mm_To_pt)
                If Obrot_sym = 270 Then x_ark_img = CSng(_originX + Form_Glowna.NUD_Sg_i.Value * mm_To_pt) : y_ark_img = CSng(_originY - Form_Glowna.NUD_Sp_i.Value * mm_To_pt)
            End If
            ' On side 1 the NUD_Sp_i inset applies to every cell whenever the symmetric option is
            ' checked, whatever the column or row.
            If Strona_arkusza = 1 And Form_Glowna.ButtonX_SpadySymetryczne.Checked = True Then
                If Obrot_sym = 0 Then x_ark_img = CSng(_originX + Form_Glowna.NUD_Sp_i.Value * mm_To_pt) : y_ark_img = CSng(_originY + Form_Glowna.NUD_Sg_i.Value * mm_To_pt)
                If Obrot_sym = 180 Then x_ark_img = CSng(_originX - Form_Glowna.NUD_Sp_i.Value * mm_To_pt) : y_ark_img = CSng(_originY - Form_Glowna.NUD_Sg_i.Value * mm_To_pt)
                If Obrot_sym = 90 Then x_ark_img = CSng(_originX - Form_Glowna.NUD_Sg_i.Value * mm_To_pt) : y_ark_img = CSng(_originY + Form_Glowna.NUD_Sp_i.Value * mm_To_pt)
                If Obrot_sym = 270 Then x_ark_img = CSng(_originX + Form_Glowna.NUD_Sg_i.Value * mm_To_pt) : y_ark_img = CSng(_originY - Form_Glowna.NUD_Sp_i.Value * mm_To_pt)
            End If
            ' The inner size is the imported area minus both horizontal insets (SpacingInput and
            ' NUD_Sp_i) and both vertical insets (NUD_Sg_i and NUD_Sd_i). For example, 300 × 200
            ' pt with all four set to 3 mm gives about 282.99 × 182.99 pt.
            Dim Obrazek As New Rectangle(
            (x_ark_img),
            (y_ark_img), CSng(ipa.Width - (Form_Glowna.SpacingInput.Value * mm_To_pt) - (Form_Glowna.NUD_Sp_i.Value * mm_To_pt)), CSng(ipa.Height - (Form_Glowna.NUD_Sg_i.Value * mm_To_pt) - (Form_Glowna.NUD_Sd_i.Value * mm_To_pt)), 0, KolorSymulacji)

            ' Sharing the outer rectangle's angle makes the inner rectangle turn about its own
            ' anchor by the same amount as the outer one.
            Obrazek.Angle = prostokat.Angle
            ImpositionHelper.CurrentPage.Elements.Add(Obrazek)


            ' The marker colour starts as FrameColor and switches to SegmentColorD when any of the
            ' compared cut values below differ.
            Dim CzarnyColor As CmykColor = FrameColor
            'Chomikowy pasek
            Dim TrimBox As Path = Nothing
            Dim Zap As Path = Nothing
            Dim linia1 As Line = Nothing
            Dim linia2 As Line = Nothing

            ' These are default stroke and spacing units of a fifteenth of the area. CInt rounds
            ' to the nearest integer, so all marker coordinates step by whole points.
            Dim Lpx As Integer = CInt(ipa.Width / 15.0F)
            Dim Lpy As Integer = CInt(ipa.Height / 15.0F)
            ' The grid row is CutPlacementB minus one, so CutPlacementB is one-based. For numeric
            ' cells this test and the next one are complementary, so exactly one of them replaces
            ' Lpx and Lpy.
            If CSng(Form_Glowna.DGW_ListaPlikowI(3, ImpositionHelper.CutPlacementB(kolumna, wiersz, ImpositionHelper.ActiveSheetColumn, Strona_arkusza) - 1).Value) <= CSng(Form_Glowna.DGW_ListaPlikowI(4, ImpositionHelper.CutPlacementB(kolumna, wiersz, ImpositionHelper.ActiveSheetColumn, Strona_arkusza) - 1).Value) Then
                'rameczka wokół całości
                If ImpositionHelper.CutPlacementG(kolumna, wiersz, ImpositionHelper.ActiveSheetColumn, Strona_arkusza) <> ImpositionHelper.CutPlacementE(kolumna, wiersz, ImpositionHelper.ActiveSheetColumn, Strona_arkusza) Then CzarnyColor = SegmentColorD
                If ImpositionHelper.CutLabelsB(kolumna, wiersz, ImpositionHelper.ActiveSheetColumn, Strona_arkusza) <> ImpositionHelper.CutLabels(kolumna, wiersz, ImpositionHelper.ActiveSheetColumn, Strona_arkusza) Then CzarnyColor = SegmentColorD
                ' When grid column 3 does not exceed column 4, Lpx comes from the inner width and
                ' Lpy from the inner height. For example, 283 × 183 pt gives Lpx = 19 and Lpy =
                ' 20. In VB, obrazek and Obrazek name the same variable.
                Lpx = CInt(Obrazek.Width / 15.0F)
                Lpy = CInt(obrazek.Height / 9.0F)
            End If
            ' Otherwise the colour check uses CutPlacementH against CutPlacementF. Both units are
            ' then derived from the inner height: fifteenths for Lpx and ninths for Lpy.
            If CSng(Form_Glowna.DGW_ListaPlikowI(3, ImpositionHelper.CutPlacementB(kolumna, wiersz, ImpositionHelper.ActiveSheetColumn, Strona_arkusza) - 1).Value) > CSng(Form_Glowna.DGW_ListaPlikowI(4, ImpositionHelper.CutPlacementB(kolumna, wiersz, ImpositionHelper.ActiveSheetColumn, Strona_arkusza) - 1).Value) Then
                If ImpositionHelper.CutPlacementH(kolumna, wiersz, ImpositionHelper.ActiveSheetColumn, Strona_arkusza) <> ImpositionHelper.CutPlacementF(kolumna, wiersz, ImpositionHelper.ActiveSheetColumn, Strona_arkusza) Then CzarnyColor = SegmentColorD
                If ImpositionHelper.CutLabelsB(kolumna, wiersz, ImpositionHelper.ActiveSheetColumn, Strona_arkusza) <> ImpositionHelper.CutLabels(kolumna, wiersz, ImpositionHelper.ActiveSheetColumn, Strona_arkusza) Then CzarnyColor = SegmentColorD
                Lpx = CInt(obrazek.Height / 15.0F)
                Lpy = CInt(obrazek.Height / 9.0F)
            End If

            ' At angle 0 the marker is laid out directly in the unrotated footprint. None of the
            ' marker elements get an Angle, so each rotation branch computes coordinates inside
            ' the already turned footprint instead.
            If Obrazek.Angle = 0 Then
                xmn = 0
                ymn = 0
                ' With an odd PageTotalA, the frame is inset by Lpx and its top-right corner is
                ' cut from (W−4L, L) to (W−L, 4L). Because the Path is created with closing set,
                ' it returns to its start point.
                If ImpositionHelper.PageTotalA Mod 2 = 1 Then

                    TrimBox = New Path(x_ark_img + Lpx + xmn, y_ark_img + Lpx + ymn, CzarnyColor, Nothing, CSng(Lpx / 2), LineStyle.Solid, True)
                    TrimBox.SubPaths.Add(New LineSubPath(x_ark_img + Lpx + xmn, y_ark_img + (obrazek.Height) - Lpx + ymn))
                    TrimBox.SubPaths.Add(New LineSubPath(x_ark_img + (obrazek.Width) - Lpx + xmn, y_ark_img + (obrazek.Height) - Lpx + ymn))
                    TrimBox.SubPaths.Add(New LineSubPath(x_ark_img + (obrazek.Width) - Lpx + xmn, y_ark_img + Lpx + Lpx + Lpx + Lpx + ymn))
                    TrimBox.SubPaths.Add(New LineSubPath(x_ark_img + (obrazek.Width) - Lpx - Lpx - Lpx - Lpx + xmn, y_ark_img + Lpx + ymn))


                    ' Zap is a filled triangle with corners (W−4L, L), (W−4L, 4L) and (W−L, 4L),
                    ' which fills the cut-off corner of the frame.
                    Zap = New PageElements.Path(x_ark_img + (obrazek.Width) - Lpx - Lpx - Lpx - Lpx + xmn, y_ark_img + Lpx + ymn, CzarnyColor, CzarnyColor, 0, LineStyle.Solid, True)

                    Zap.SubPaths.Add(New LineSubPath(x_ark_img + (obrazek.Width) - Lpx - Lpx - Lpx - Lpx + xmn, y_ark_img + Lpx + Lpx + Lpx + Lpx + ymn))
                    Zap.SubPaths.Add(New LineSubPath(x_ark_img + (obrazek.Width) - Lpx + xmn, y_ark_img + Lpx + Lpx + Lpx + Lpx + ymn))
                    Zap.ClosePath = True
                    ' Two short vertical strokes sit at x + 2·Lpx, spanning Lpy 3–4 and 5–6, near
                    ' the edge opposite the cut corner.
                    linia1 = New Line((x_ark_img + 2 * Lpx) + xmn, (y_ark_img + 3 * Lpy) + ymn, (x_ark_img + 2 * Lpx) + xmn, (y_ark_img + 4 * Lpy) + ymn, CSng(Lpx / 3), CzarnyColor)
                    linia2 = New Line((x_ark_img + 2 * Lpx) + xmn, (y_ark_img + 5 * Lpy) + ymn, (x_ark_img + 2 * Lpx) + xmn, (y_ark_img + 6 * Lpy) + ymn, CSng(Lpx / 3), CzarnyColor)
                End If
                ' With an even PageTotalA the marker is mirrored: the cut moves to the top-left
                ' corner, no triangle is drawn, and the strokes move to the right edge at W −
                ' 2·Lpx.
                If ImpositionHelper.PageTotalA Mod 2 = 0 Then
                    TrimBox = New Path(x_ark_img + Lpx + xmn, y_ark_img + Lpx + Lpx + Lpx + Lpx + ymn, CzarnyColor, Nothing, CSng(Lpx / 2), LineStyle.Solid, True)
                    TrimBox.SubPaths.Add(New LineSubPath(x_ark_img + Lpx + xmn, y_ark_img + (obrazek.Height) - Lpx + ymn))
                    TrimBox.SubPaths.Add(New LineSubPath(x_ark_img + (obrazek.Width) - Lpx + xmn, y_ark_img + (obrazek.Height) - Lpx + ymn))
                    TrimBox.SubPaths.Add(New LineSubPath(x_ark_img + (obrazek.Width) - Lpx + xmn, y_ark_img + Lpx + ymn))
                    TrimBox.SubPaths.Add(New LineSubPath(x_ark_img + Lpx + Lpx + Lpx + Lpx + xmn, y_ark_img + Lpx + ymn))

                    linia1 = New Line((x_ark_img + (obrazek.Width - 2 * Lpx)) + xmn, (y_ark_img + 3 * Lpy) + ymn, (x_ark_img + (obrazek.Width - 2 * Lpx)) + xmn, (y_ark_img + 4 * Lpy) + ymn, CSng(Lpx / 3), CzarnyColor)
                    linia2 = New Line((x_ark_img + (obrazek.Width - 2 * Lpx)) + xmn, (y_ark_img + 5 * Lpy) + ymn, (x_ark_img + (obrazek.Width - 2 * Lpx)) + xmn, (y_ark_img + 6 * Lpy) + ymn, CSng(Lpx / 3), CzarnyColor)

                End If
            End If

            ' At 180 the inner rectangle covers the area up and to the left of its anchor, so both
            ' offsets are negative by its full size.
            If Obrazek.Angle = 180 Then
                xmn = -obrazek.Width
                ymn = -obrazek.Height
                ' Here the odd layout cuts the bottom-left corner and puts the strokes on the
                ' right, which is the angle-0 odd marker turned half round.
                If ImpositionHelper.PageTotalA Mod 2 = 1 Then

                    TrimBox = New Path(x_ark_img + Lpx + xmn, y_ark_img + Lpx + ymn, CzarnyColor, Nothing, CSng(Lpx / 2), LineStyle.Solid, True)
                    TrimBox.SubPaths.Add(New LineSubPath(x_ark_img + Lpx + xmn, y_ark_img + (obrazek.Height) - Lpx - Lpx - Lpx - Lpx + ymn))
                    TrimBox.SubPaths.Add(New LineSubPath(x_ark_img + Lpx + Lpx + Lpx + Lpx + xmn, y_ark_img + (obrazek.Height) - Lpx + ymn))
                    TrimBox.SubPaths.Add(New LineSubPath(x_ark_img + (obrazek.Width) - Lpx + xmn, y_ark_img + (obrazek.Height) - Lpx + ymn))
                    TrimBox.SubPaths.Add(New LineSubPath(x_ark_img + (obrazek.Width) - Lpx + xmn, y_ark_img + Lpx + ymn))

                    Zap = New PageElements.Path(x_ark_img + Lpx + xmn, y_ark_img + (obrazek.Height) - Lpx - Lpx - Lpx - Lpx + ymn, CzarnyColor, CzarnyColor, 0, LineStyle.Solid, True)
                    Zap.SubPaths.Add(New LineSubPath(x_ark_img + Lpx + Lpx + Lpx + Lpx + xmn, y_ark_img + (obrazek.Height) - Lpx - Lpx - Lpx - Lpx + ymn))
                    Zap.SubPaths.Add(New LineSubPath(x_ark_img + Lpx + Lpx + Lpx + Lpx + xmn, y_ark_img + (obrazek.Height) - Lpx + ymn))

                    Zap.ClosePath = True
                    linia1 = New Line((x_ark_img + (obrazek.Width - 2 * Lpx)) + xmn, (y_ark_img + 3 * Lpy) + ymn, (x_ark_img + (obrazek.Width - 2 * Lpx)) + xmn, (y_ark_img + 4 * Lpy) + ymn, CSng(Lpx / 3), CzarnyColor)
                    linia2 = New Line((x_ark_img + (obrazek.Width - 2 * Lpx)) + xmn, (y_ark_img + 5 * Lpy) + ymn, (x_ark_img + (obrazek.Width - 2 * Lpx)) + xmn, (y_ark_img + 6 * Lpy) + ymn, CSng(Lpx / 3), CzarnyColor)

                End If
                ' In the even layout at 180 the cut is at the bottom-right and the strokes are at
                ' 2·Lpx from the left edge.
                If ImpositionHelper.PageTotalA Mod 2 = 0 Then
                    TrimBox = New Path(x_ark_img + Lpx + xmn, y_ark_img + Lpx + ymn, CzarnyColor, Nothing, CSng(Lpx / 2), LineStyle.Solid, True)
                    TrimBox.SubPaths.Add(New LineSubPath(x_ark_img + Lpx + xmn, y_ark_img + (obrazek.Height) - Lpx + ymn))

                    TrimBox.SubPaths.Add(New LineSubPath(x_ark_img + (obrazek.Width) - Lpx - Lpx - Lpx - Lpx + xmn, y_ark_img + (obrazek.Height) - Lpx + ymn))
                    TrimBox.SubPaths.Add(New LineSubPath(x_ark_img + (obrazek.Width) - Lpx + xmn, y_ark_img + (obrazek.Height) - Lpx - Lpx - Lpx - Lpx + ymn))
                    TrimBox.SubPaths.Add(New LineSubPath(x_ark_img + (obrazek.Width) - Lpx + xmn, y_ark_img + Lpx + ymn))
                    linia1 = New Line((x_ark_img + 2 * Lpx) + xmn, (y_ark_img + 3 * Lpy) + ymn, (x_ark_img + 2 * Lpx) + xmn, (y_ark_img + 4 * Lpy) + ymn, CSng(Lpx / 3), CzarnyColor)
                    linia2 = New Line((x_ark_img + 2 * Lpx) + xmn, (y_ark_img + 5 * Lpy) + ymn, (x_ark_img + 2 * Lpx) + xmn, (y_ark_img + 6 * Lpy) + ymn, CSng(Lpx / 3), CzarnyColor)
                End If
            End If
            ' At 90 the footprint extends left of the anchor by the inner height and down by the
            ' inner width, so obrazek.Height runs along x and obrazek.Width along y.
            If Obrazek.Angle = 90 Then
                xmn = -obrazek.Height
                ymn = 0
                ' The odd marker at 90 cuts the bottom-right corner. Its strokes are horizontal at
                ' y + 2·Lpx and are spaced by Lpy along x.
                If ImpositionHelper.PageTotalA Mod 2 = 1 Then

                    TrimBox = New Path(x_ark_img + Lpx + xmn, y_ark_img + Lpx + ymn, CzarnyColor, Nothing, CSng(Lpx / 2), LineStyle.Solid, True)
                    TrimBox.SubPaths.Add(New LineSubPath(x_ark_img + Lpx + xmn, y_ark_img + (obrazek.Width) - Lpx + ymn))

                    TrimBox.SubPaths.Add(New LineSubPath(x_ark_img + (obrazek.Height) - Lpx - Lpx - Lpx - Lpx + xmn, y_ark_img + (obrazek.Width) - Lpx + ymn))
                    TrimBox.SubPaths.Add(New LineSubPath(x_ark_img + (obrazek.Height) - Lpx + xmn, y_ark_img + (obrazek.Width) - Lpx - Lpx - Lpx - Lpx + ymn))
                    TrimBox.SubPaths.Add(New LineSubPath(x_ark_img + (obrazek.Height) - Lpx + xmn, y_ark_img + Lpx + ymn))
                    Zap = New PageElements.Path(x_ark_img + (obrazek.Height) - Lpx + xmn, y_ark_img + (obrazek.Width) - Lpx - Lpx - Lpx - Lpx + ymn, CzarnyColor, CzarnyColor, 0, LineStyle.Solid, True)
                    Zap.SubPaths.Add(New LineSubPath(x_ark_img + (obrazek.Height) - Lpx - Lpx - Lpx - Lpx + xmn, y_ark_img + (obrazek.Width) - Lpx - Lpx - Lpx - Lpx + ymn))
                    Zap.SubPaths.Add(New LineSubPath(x_ark_img + (obrazek.Height) - Lpx - Lpx - Lpx - Lpx + xmn, y_ark_img + (obrazek.Width) - Lpx + ymn))
                    Zap.ClosePath = True

                    linia1 = New Line((x_ark_img + 3 * Lpy) + xmn, (y_ark_img + 2 * Lpx) + ymn, (x_ark_img + 4 * Lpy) + xmn, (y_ark_img + 2 * Lpx) + ymn, CSng(Lpx / 3), CzarnyColor)
                    linia2 = New Line((x_ark_img + 5 * Lpy) + xmn, (y_ark_img + 2 * Lpx) + ymn, (x_ark_img + 6 * Lpy) + xmn, (y_ark_img + 2 * Lpx) + ymn, CSng(Lpx / 3), CzarnyColor)
                End If
                ' In the even layout at 90 the cut moves to the top-right corner and the strokes
                ' to y + W − 2·Lpx.
                If ImpositionHelper.PageTotalA Mod 2 = 0 Then

                    TrimBox = New Path(x_ark_img + Lpx + xmn, y_ark_img + Lpx + ymn, CzarnyColor, Nothing, CSng(Lpx / 2), LineStyle.Solid, True)
                    TrimBox.SubPaths.Add(New LineSubPath(x_ark_img + Lpx + xmn, y_ark_img + (obrazek.Width) - Lpx + ymn))

                    TrimBox.SubPaths.Add(New LineSubPath(x_ark_img + (obrazek.Height) - Lpx + xmn, y_ark_img + (obrazek.Width) - Lpx + ymn))
                    TrimBox.SubPaths.Add(New LineSubPath(x_ark_img + (obrazek.Height) - Lpx + xmn, y_ark_img + Lpx + Lpx + Lpx + Lpx + ymn))
                    TrimBox.SubPaths.Add(New LineSubPath(x_ark_img + (obrazek.Height) - Lpx - Lpx - Lpx - Lpx + xmn, y_ark_img + Lpx + ymn))

                    linia1 = New Line((x_ark_img + 3 * Lpy) + xmn, (y_ark_img + (obrazek.Width - 2 * Lpx)) + ymn, (x_ark_img + 4 * Lpy) + xmn, (y_ark_img + (obrazek.Width - 2 * Lpx)) + ymn, CSng(Lpx / 3), CzarnyColor)
                    linia2 = New Line((x_ark_img + 5 * Lpy) + xmn, (y_ark_img + (obrazek.Width - 2 * Lpx)) + ymn, (x_ark_img + 6 * Lpy) + xmn, (y_ark_img + (obrazek.Width - 2 * Lpx)) + ymn, CSng(Lpx / 3), CzarnyColor)
                End If

            End If
            ' At 270 the footprint extends right of the anchor by the inner height and up by the
            ' inner width.
            If Obrazek.Angle = 270 Then
                xmn = 0
                ymn = -obrazek.Width
                ' The odd marker at 270 cuts the top-left corner, with the triangle filling it and
                ' the strokes near the far y edge.
                If ImpositionHelper.PageTotalA Mod 2 = 1 Then

                    TrimBox = New Path(x_ark_img + Lpx + xmn, y_ark_img + Lpx + Lpx + Lpx + Lpx + ymn, CzarnyColor, Nothing, CSng(Lpx / 2), LineStyle.Solid, True)

                    TrimBox.SubPaths.Add(New LineSubPath(x_ark_img + Lpx + xmn, y_ark_img + (obrazek.Width) - Lpx + ymn))

                    TrimBox.SubPaths.Add(New LineSubPath(x_ark_img + (obrazek.Height) - Lpx + xmn, y_ark_img + (obrazek.Width) - Lpx + ymn))
                    TrimBox.SubPaths.Add(New LineSubPath(x_ark_img + (obrazek.Height) - Lpx + xmn, y_ark_img + Lpx + ymn))
                    TrimBox.SubPaths.Add(New LineSubPath(x_ark_img + Lpx + Lpx + Lpx + Lpx + xmn, y_ark_img + Lpx + ymn))

                    Zap = New PageElements.Path(x_ark_img + Lpx + xmn, y_ark_img + Lpx + Lpx + Lpx + Lpx + ymn, CzarnyColor, CzarnyColor, 0, LineStyle.Solid, True)
                    Zap.SubPaths.Add(New LineSubPath(x_ark_img + Lpx + Lpx + Lpx + Lpx + xmn, y_ark_img + Lpx + Lpx + Lpx + Lpx + ymn))
                    Zap.SubPaths.Add(New LineSubPath(x_ark_img + Lpx + Lpx + Lpx + Lpx + xmn, y_ark_img + Lpx + ymn))

                    Zap.ClosePath = True
                    linia1 = New Line((x_ark_img + 3 * Lpy) + xmn, (y_ark_img + (obrazek.Width - 2 * Lpx)) + ymn, (x_ark_img + 4 * Lpy) + xmn, (y_ark_img + (obrazek.Width - 2 * Lpx)) + ymn, CSng(Lpx / 3), CzarnyColor)
                    linia2 = New Line((x_ark_img + 5 * Lpy) + xmn, (y_ark_img + (obrazek.Width - 2 * Lpx)) + ymn, (x_ark_img + 6 * Lpy) + xmn, (y_ark_img + (obrazek.Width - 2 * Lpx)) + ymn, CSng(Lpx / 3), CzarnyColor)

                End If
                ' The even marker at 270 cuts the bottom-left corner and puts its strokes at y +
                ' 2·Lpx.
                If ImpositionHelper.PageTotalA Mod 2 = 0 Then
                    TrimBox = New Path(x_ark_img + Lpx + xmn, y_ark_img + Lpx + ymn, CzarnyColor, Nothing, CSng(Lpx / 2), LineStyle.Solid, True)
                    TrimBox.SubPaths.Add(New LineSubPath(x_ark_img + Lpx + xmn, y_ark_img + (obrazek.Width) - Lpx - Lpx - Lpx - Lpx + ymn))
                    TrimBox.SubPaths.Add(New LineSubPath(x_ark_img + Lpx + Lpx + Lpx + Lpx + xmn, y_ark_img + (obrazek.Width) - Lpx + ymn))
                    TrimBox.SubPaths.Add(New LineSubPath(x_ark_img + (obrazek.Height) - Lpx + xmn, y_ark_img + (obrazek.Width) - Lpx + ymn))
                    TrimBox.SubPaths.Add(New LineSubPath(x_ark_img + (obrazek.Height) - Lpx + xmn, y_ark_img + Lpx + ymn))
                    linia1 = New Line((x_ark_img + 3 * Lpy) + xmn, (y_ark_img + 2 * Lpx) + ymn, (x_ark_img + 4 * Lpy) + xmn, (y_ark_img + 2 * Lpx) + ymn, CSng(Lpx / 3), CzarnyColor)
                    linia2 = New Line((x_ark_img + 5 * Lpy) + xmn, (y_ark_img + 2 * Lpx) + ymn, (x_ark_img + 6 * Lpy) + xmn, (y_ark_img + 2 * Lpx) + ymn, CSng(Lpx / 3), CzarnyColor)

                End If
            End If

            ' The frame and both strokes always go into the group. The triangle is added only for
            ' an odd PageTotalA, because only the odd branches create it.
            Dim ChomikGroup As New Group
            ChomikGroup.Add(TrimBox)
            ChomikGroup.Add(linia1)
            ChomikGroup.Add(linia2)
            If ImpositionHelper.PageTotalA Mod 2 = 1 Then
                ChomikGroup.Add(Zap)
            End If

            ImpositionHelper.CurrentPage.Elements.Add(ChomikGroup)
            'koniec chomikowego paska

            Dim Font_size As Single
            ' The font size is again an eighth of the shorter side, this time taken from the outer
            ' rectangle sized to the imported area.
            If prostokat.Width > prostokat.Height Then
                Font_size = prostokat.Height / 8.0F
            Else
                Font_size = prostokat.Width / 8.0F
            End If

            ' The label shares the outer rectangle's anchor, size and angle, so it turns onto the
            ' same footprint without any anchor offsets.
            Dim InsDes As Label = New Label(ImpositionHelper.CellLabels(kolumna, wiersz, Strona_arkusza), _originX, _originY, prostokat.Width, prostokat.Height, MyFontBold, Font_size, TextAlign.Center, SegmentColorD)


            InsDes.VAlign = VAlign.Center

            InsDes.Angle = prostokat.Angle
            If ImpositionHelper.Podkreslenie(kolumna, wiersz, Strona_arkusza) = True Then

                InsDes.Underline = True
            Else
                InsDes.Underline = False


            End If


            ImpositionHelper.CurrentPage.Elements.Add(InsDes)
            ' This only clears the local reference; the rectangle remains on the page's element
            ' list.
            obrazek = Nothing


        End If


        ' The grey dimension strips and net-size labels are drawn only when the preview button is
        ' not checked.
        If Form_Glowna.btn_PreviewTrueI.Checked = False Then

            ' For a selected column in row 1, an 8 mm grey strip is drawn at the top margin. No
            ' row start or _offsetY is added, so the strip stays pinned to the margin.
            If wiersz = 1 And ImpositionHelper.CellSelectedFlags(kolumna, Strona_arkusza) = True Then
                ImpositionHelper.CurrentPage.Elements.Add(New Rectangle(CSng((SettingsFileWriter.ColumnStartX(kolumna, Strona_arkusza) + My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + _offsetX) * mm_To_pt), CSng((My.Settings.MarginesGorny + ImpositionHelper.MarginTopA) * mm_To_pt), CSng(SettingsFileWriter.ColumnStepX(kolumna, Strona_arkusza) * mm_To_pt), CSng(8 * mm_To_pt), _greyColor, _greyColor, 0))
                ' The label shows the column's net width in mm: the step minus both horizontal
                ' insets. For example, 100 − 3 − 3 prints "94". It sits 1 mm into the strip with a
                ' height of 6 mm.
                ImpositionHelper.CurrentPage.Elements.Add(New Label(CStr((SettingsFileWriter.ColumnStepX(kolumna, Strona_arkusza) - CSng(Form_Glowna.SpacingInput.Value) - CSng(Form_Glowna.NUD_Sp_i.Value))), CSng((SettingsFileWriter.ColumnStartX(kolumna, Strona_arkusza) + My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + _offsetX) * mm_To_pt), CSng((My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + 1) * mm_To_pt), CSng((SettingsFileWriter.ColumnStepX(kolumna, Strona_arkusza) * mm_To_pt)), CSng(6 * mm_To_pt), MyFontBold, 16, TextAlign.Center, FrameColor))

            End If

            ' When wiersz equals ImpositionHelper.UsageColumns, the matching strip is placed 8 mm
            ' above MarginBottomA less GripOffsetB, with its label 1 mm lower than the strip.
            If wiersz = ImpositionHelper.UsageColumns And ImpositionHelper.CellSelectedFlags(kolumna, Strona_arkusza) = True Then
                ImpositionHelper.CurrentPage.Elements.Add(New Rectangle(CSng((SettingsFileWriter.ColumnStartX(kolumna, Strona_arkusza) + My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + _offsetX) * mm_To_pt), CSng((My.Settings.MarginesGorny + ImpositionHelper.MarginBottomA - ImpositionHelper.GripOffsetB - 8) * mm_To_pt), CSng(SettingsFileWriter.ColumnStepX(kolumna, Strona_arkusza) * mm_To_pt), CSng(8 * mm_To_pt), _greyColor, _greyColor, 0))
                ImpositionHelper.CurrentPage.Elements.Add(New Label(CStr((SettingsFileWriter.ColumnStepX(kolumna, Strona_arkusza) - CSng(Form_Glowna.SpacingInput.Value) - CSng(Form_Glowna.NUD_Sp_i.Value))), CSng((SettingsFileWriter.ColumnStartX(kolumna, Strona_arkusza) + My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + _offsetX) * mm_To_pt), CSng((My.Settings.MarginesGorny + ImpositionHelper.MarginBottomA - ImpositionHelper.GripOffsetB - 7) * mm_To_pt), CSng((SettingsFileWriter.ColumnStepX(kolumna, Strona_arkusza) * mm_To_pt)), CSng(6 * mm_To_pt), MyFontBold, 16, TextAlign.Center, FrameColor))

            End If


            ' For an enabled row in column 1, an 8 mm wide strip is drawn at the left margin plus
            ' the grip offset; _offsetX is not added.
            If kolumna = 1 And ImpositionHelper.CellEnabledFlags(wiersz, Strona_arkusza) = True Then
                ImpositionHelper.CurrentPage.Elements.Add(New Rectangle(CSng((My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA) * mm_To_pt), CSng((SettingsFileWriter.RowStartY(wiersz, Strona_arkusza) + My.Settings.MarginesGorny + ImpositionHelper.MarginTopA) * mm_To_pt), CSng(8 * mm_To_pt), CSng(SettingsFileWriter.RowStepY(wiersz, Strona_arkusza) * mm_To_pt), _greyColor, _greyColor, 0))
                ' The label shows the row's net height: the step minus the top and bottom insets.
                ' It is anchored at the row's bottom edge, so after the 270 turn its length of one
                ' row step runs up along the strip.
                Dim InsDes2 As New Label(CStr((SettingsFileWriter.RowStepY(wiersz, Strona_arkusza) - CSng(Form_Glowna.NUD_Sg_i.Value) - CSng(Form_Glowna.NUD_Sd_i.Value))), CSng((My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + 1) * mm_To_pt), CSng((SettingsFileWriter.RowStartY(wiersz, Strona_arkusza) + My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + SettingsFileWriter.RowStepY(wiersz, Strona_arkusza)) * mm_To_pt), CSng((SettingsFileWriter.RowStepY(wiersz, Strona_arkusza) * mm_To_pt)), CSng(8 * mm_To_pt), MyFontBold, 16, TextAlign.Center, FrameColor)
                InsDes2.Angle = 270
                ImpositionHelper.CurrentPage.Elements.Add(InsDes2)
            End If
            ' When kolumna equals ImpositionHelper.UsageRows, the strip is placed 8 mm inside
            ' MarginTopB less GripOffsetA, and its label is 1 mm further in.
            If kolumna = ImpositionHelper.UsageRows And ImpositionHelper.CellEnabledFlags(wiersz, Strona_arkusza) = True Then
                ImpositionHelper.CurrentPage.Elements.Add(New Rectangle(CSng((ImpositionHelper.MarginTopB - ImpositionHelper.GripOffsetA - 8 + My.Settings.MarginesLewy) * mm_To_pt), CSng((SettingsFileWriter.RowStartY(wiersz, Strona_arkusza) + My.Settings.MarginesGorny + ImpositionHelper.MarginTopA) * mm_To_pt), CSng(8 * mm_To_pt), CSng(SettingsFileWriter.RowStepY(wiersz, Strona_arkusza) * mm_To_pt), _greyColor, _greyColor, 0))
                Dim InsDes2 As New Label(CStr((SettingsFileWriter.RowStepY(wiersz, Strona_arkusza) - CSng(Form_Glowna.NUD_Sg_i.Value) - CSng(Form_Glowna.NUD_Sd_i.Value))), CSng((ImpositionHelper.MarginTopB - ImpositionHelper.GripOffsetA - 7 + My.Settings.MarginesLewy) * mm_To_pt), CSng((SettingsFileWriter.RowStartY(wiersz, Strona_arkusza) + My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + SettingsFileWriter.RowStepY(wiersz, Strona_arkusza)) * mm_To_pt), CSng((SettingsFileWriter.RowStepY(wiersz, Strona_arkusza) * mm_To_pt)), CSng(8 * mm_To_pt), MyFontBold, 16, TextAlign.Center, FrameColor)
                InsDes2.Angle = 270
                ImpositionHelper.CurrentPage.Elements.Add(InsDes2)

            End If
        End If
        ' Each call appends to CurrentPageText, so the text grows by one entry per drawn cell
        ' until something else resets it.
        prostokat = Nothing
        CurrentPageText += CStr(ImpositionHelper.PageTotalA) + Resources2.StringTable.LookupText(17046)
    End Sub
End Class
End Namespace
