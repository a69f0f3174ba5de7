' Draws one cell of an imposition sheet onto ImpositionHelper.CurrentPage and records where that
' cell landed. Without an imported page, the cell is a solid placeholder sized from the net size
' and margins entered on Form_Glowna. With one, the cell becomes a darker bleed box, an inner trim
' box, an outlined page glyph with a cut corner and two short marks, and a centred label. Colour
' and label text come from SheetLayout.RowColors and LabelTexts, indexed by a cell number built
' from row, column and _currentIndex, and the cell's rotated bounds go into SheetLayout's four
' per-cell arrays. _originX, _originY, Strona_wylaczona and the current page are read but never
' set here, so they must be prepared before each call.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports Imposition
Imports PrintLayout

Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws cell (wiersz, kolumna) rotated by Obrot_sym; only 0, 90, 180 and 270 update the stored
    ''' bounds. Strona_arkusza is 1-based and selects the last index of the SheetLayout bound
    ''' arrays, and a Nothing ipa selects the placeholder path.
    ''' </summary>
    Public Sub NarysujSymulacjeM(ByVal ipa As ceTe.DynamicPDF.Merger.ImportedPageArea, ByVal wiersz As Integer, ByVal kolumna As Integer, ByVal Obrot_sym As Integer, ByVal Strona_arkusza As Integer)

        ' The cell number indexes RowColors and LabelTexts. Row 1 uses the column directly, row 2
        ' continues after SheetLayout.RowCount, and any other row leaves it at 0.
        Dim nrPola As Integer
        If wiersz = 1 Then nrPola = kolumna
        ' Example: with RowCount 4, row 2 and column 3 give 7; when _currentIndex is 2 and
        ' HalfFoldSize is 8, the number becomes 15.
        If wiersz = 2 Then nrPola = SheetLayout.RowCount + kolumna
        If _currentIndex = 2 Then nrPola = nrPola + SheetLayout.HalfFoldSize

        Dim _x As Single
        Dim _y As Single
        _x = 0
        _y = 0

        Dim T_odcinekR As Single
        Dim T_odcinekG As Single
        Dim T_odcinekB As Single

        ' Dividing the byte channels by 256 gives RgbColor components from 0 to 255/256; for
        ' example, R 128 becomes 0.5.
        T_odcinekR = SheetLayout.RowColors(nrPola).R / 256
        T_odcinekG = SheetLayout.RowColors(nrPola).G / 256
        T_odcinekB = SheetLayout.RowColors(nrPola).B / 256

        Dim myColor As New ceTe.DynamicPDF.RgbColor(T_odcinekR, T_odcinekG, T_odcinekB)

        Dim T_odcinekR35 As Single
        Dim T_odcinekG35 As Single
        Dim T_odcinekB35 As Single

        ' This darker variant fills the bleed box. Each channel is lowered by 35 before scaling,
        ' so 200 gives 165/256, about 0.645.
        T_odcinekR35 = (SheetLayout.RowColors(nrPola).R - 35) / 256
        T_odcinekG35 = (SheetLayout.RowColors(nrPola).G - 35) / 256
        T_odcinekB35 = (SheetLayout.RowColors(nrPola).B - 35) / 256

        ' Channels below 35 would go negative, so they are clamped to 0; R 20 gives 0 rather than
        ' a negative component.
        If T_odcinekR35 < 0 Then T_odcinekR35 = 0
        If T_odcinekG35 < 0 Then T_odcinekG35 = 0
        If T_odcinekB35 < 0 Then T_odcinekB35 = 0

        Dim myColor35 As New ceTe.DynamicPDF.RgbColor(T_odcinekR35, T_odcinekG35, T_odcinekB35)

        ' When Strona_wylaczona is False, both fills become the same neutral grey and the row
        ' colour is not used.
        If Strona_wylaczona = False Then
            myColor35 = New ceTe.DynamicPDF.RgbColor(0.7, 0.7, 0.7)
            myColor = New ceTe.DynamicPDF.RgbColor(0.7, 0.7, 0.7)
        End If


        Dim rect1 As ceTe.DynamicPDF.PageElements.Rectangle = Nothing
        Dim napis1 As ceTe.DynamicPDF.PageElements.Label = Nothing

        ' rozmiar is the label font size: one eighth of the shorter side of the cell box.
        Dim rozmiar As Single
        If ipa Is Nothing Then

            ' The placeholder size is in points: the millimetre inputs are multiplied by 72/25.4.
            ' Width is HNetto plus Sw and Sz, height is VNetto plus Sg and Sd, so 100 + 3 + 3 mm
            ' gives about 300.5 pt. Line and fill both use myColor, with a zero border.
            rect1 = New Rectangle(Me._originX, Me._originY, (CType(Form_Glowna.NUD_HNetto_m.Value + Form_Glowna.NUD_Sw_m.Value + Form_Glowna.NUD_Sz_m.Value, Double) * 2.8346456692913384), (CType(Form_Glowna.NUD_Sg_m.Value + Form_Glowna.NUD_Sd_m.Value + Form_Glowna.NUD_VNetto_m.Value, Double) * 2.8346456692913384), myColor, myColor, 0)
            rect1.Angle = Obrot_sym
            ' Example: a 300 × 420 pt box gives rozmiar 37.5.
            If rect1.Width > rect1.Height Then
                rozmiar = rect1.Height / 8
            Else
                rozmiar = rect1.Width / 8
            End If

            ' The box is added before its label, so the text is painted over the fill.
            ImpositionHelper.CurrentPage.Elements.Add(rect1)

            ' The label spans the same box and origin as rect1 and takes the same angle, so the
            ' text stays centred in the rotated cell.
            napis1 = New Label(SheetLayout.LabelTexts(nrPola), Me._originX, Me._originY, rect1.Width, rect1.Height, MyFontBold, rozmiar, TextAlign.Center, SegmentColorD)
            napis1.VAlign = VAlign.Center

            napis1.Angle = Obrot_sym
            ImpositionHelper.CurrentPage.Elements.Add(napis1)
        Else
            ' With an imported page, the box takes that page's own width and height and is filled
            ' with the darker colour at zero border width.
            rect1 = New Rectangle(Me._originX, Me._originY, ipa.Width, ipa.Height, 0, myColor35)
            rect1.Angle = Obrot_sym
            ImpositionHelper.CurrentPage.Elements.Add(rect1)
        End If

        ' Bounds are stored per (column, row, side): Front and Back get the left and right x, Left
        ' and BottomMargins the top and bottom y of the area the rotated box covers. At 0 the box
        ' extends right and down from its origin.
        If Obrot_sym = 0 Then
            _x = 0
            _y = 0
            SheetLayout.FrontSamples(kolumna, wiersz, Strona_arkusza - 1) = rect1.X + _x
            SheetLayout.BackSamples(kolumna, wiersz, Strona_arkusza - 1) = rect1.X + rect1.Width + _x
            SheetLayout.LeftSamples(kolumna, wiersz, Strona_arkusza - 1) = rect1.Y + _y
            SheetLayout.BottomMargins(kolumna, wiersz, Strona_arkusza - 1) = rect1.Y + rect1.Height + _y
        End If
        ' At 180 the box covers the area up and left of the origin, so both offsets are negative
        ' by the full width and height.
        If Obrot_sym = 180 Then
            _x = -rect1.Width
            _y = -rect1.Height
            SheetLayout.FrontSamples(kolumna, wiersz, Strona_arkusza - 1) = rect1.X + _x
            SheetLayout.BackSamples(kolumna, wiersz, Strona_arkusza - 1) = rect1.X + rect1.Width + _x
            SheetLayout.LeftSamples(kolumna, wiersz, Strona_arkusza - 1) = rect1.Y + _y
            SheetLayout.BottomMargins(kolumna, wiersz, Strona_arkusza - 1) = rect1.Y + rect1.Height + _y
        End If
        ' At 90 and 270 the width and height swap on the page. Example: origin (500, 100), width
        ' 200 and height 300 at 90 give Front 200, Back 500, Left 100 and Bottom 300.
        If Obrot_sym = 90 Then
            _x = -rect1.Height
            _y = 0
            SheetLayout.FrontSamples(kolumna, wiersz, Strona_arkusza - 1) = rect1.X + _x
            SheetLayout.BackSamples(kolumna, wiersz, Strona_arkusza - 1) = rect1.X + rect1.Height + _x
            SheetLayout.LeftSamples(kolumna, wiersz, Strona_arkusza - 1) = rect1.Y + _y
            SheetLayout.BottomMargins(kolumna, wiersz, Strona_arkusza - 1) = rect1.Y + rect1.Width + _y
        End If
        ' At 270 the footprint lies above the origin by the box width and starts at the origin's
        ' x.
        If Obrot_sym = 270 Then
            _x = 0
            _y = -rect1.Width
            SheetLayout.FrontSamples(kolumna, wiersz, Strona_arkusza - 1) = rect1.X + _x
            SheetLayout.BackSamples(kolumna, wiersz, Strona_arkusza - 1) = rect1.X + rect1.Height + _x
            SheetLayout.LeftSamples(kolumna, wiersz, Strona_arkusza - 1) = rect1.Y + _y
            SheetLayout.BottomMargins(kolumna, wiersz, Strona_arkusza - 1) = rect1.Y + rect1.Width + _y
        End If

        ' Without an imported page, only the placeholder and its label are drawn; the jump still
        ' runs the bookkeeping at KoniecRysowania.
        If ipa Is Nothing Then
            GoTo KoniecRysowania
        End If

        ' N_X and N_Y are the trim box origin: the imported page origin moved inward by the
        ' margins. They stay 0 if ipa.Angle is not one of the four right angles.
        Dim N_X As Single = 0
        Dim N_Y As Single = 0

        ' The parity of PageTotalA selects the horizontal margin: even pages use Sz and odd pages
        ' use Sw, while the top margin Sg applies to both.
        If ImpositionHelper.PageTotalA Mod 2 = 0 Then
            If ipa.Angle = 0 Then
                ' At 0 the insets are added; at 180 they are subtracted because the rotated page
                ' grows up and left from its origin; at 90 and 270 the two margins change axes.
                ' Example: with Sz 3 mm and origin x 100, N_X is about 108.5.
                N_X = Me._originX + Convert.ToDouble(Form_Glowna.NUD_Sz_m.Value) * 2.8346456692913384
                N_Y = Me._originY + Convert.ToDouble(Form_Glowna.NUD_Sg_m.Value) * 2.8346456692913384
            End If
            If ipa.Angle = 180 Then
                N_X = Me._originX - Convert.ToDouble(Form_Glowna.NUD_Sz_m.Value) * 2.8346456692913384
                N_Y = Me._originY - Convert.ToDouble(Form_Glowna.NUD_Sg_m.Value) * 2.8346456692913384
            End If
            If ipa.Angle = 90 Then
                N_X = Me._originX - Convert.ToDouble(Form_Glowna.NUD_Sg_m.Value) * 2.8346456692913384
                N_Y = Me._originY + Convert.ToDouble(Form_Glowna.NUD_Sz_m.Value) * 2.8346456692913384
            End If
            If ipa.Angle = 270 Then
                N_X = Me._originX + Convert.ToDouble(Form_Glowna.NUD_Sg_m.Value) * 2.8346456692913384
                N_Y = Me._originY - Convert.ToDouble(Form_Glowna.NUD_Sz_m.Value) * 2.8346456692913384
            End If
        End If
        If ImpositionHelper.PageTotalA Mod 2 = 1 Then
            If ipa.Angle = 0 Then
                N_X = Me._originX + Convert.ToDouble(Form_Glowna.NUD_Sw_m.Value) * 2.8346456692913384
                N_Y = Me._originY + Convert.ToDouble(Form_Glowna.NUD_Sg_m.Value) * 2.8346456692913384
            End If
            If ipa.Angle = 180 Then
                N_X = Me._originX - Convert.ToDouble(Form_Glowna.NUD_Sw_m.Value) * 2.8346456692913384
                N_Y = Me._originY - Convert.ToDouble(Form_Glowna.NUD_Sg_m.Value) * 2.8346456692913384
            End If
            If ipa.Angle = 90 Then
                N_X = Me._originX - Convert.ToDouble(Form_Glowna.NUD_Sg_m.Value) * 2.8346456692913384
                N_Y = Me._originY + Convert.ToDouble(Form_Glowna.NUD_Sw_m.Value) * 2.8346456692913384
            End If
            If ipa.Angle = 270 Then
                N_X = Me._originX + Convert.ToDouble(Form_Glowna.NUD_Sg_m.Value) * 2.8346456692913384
                N_Y = Me._originY - Convert.ToDouble(Form_Glowna.NUD_Sw_m.Value) * 2.8346456692913384
            End If
        End If

        ' The trim box is the page size less the left and right margins horizontally and the top
        ' and bottom margins vertically. It is filled with the lighter colour and rotated with the
        ' imported page.
        Dim rect11 As New Rectangle(N_X, N_Y, _
         CType(ipa.Width - Convert.ToDouble(Form_Glowna.NUD_Sw_m.Value) * 2.8346456692913384 - Convert.ToDouble(Form_Glowna.NUD_Sz_m.Value) * 2.8346456692913384, Single), _
         CType(ipa.Height - Convert.ToDouble(Form_Glowna.NUD_Sg_m.Value) * 2.8346456692913384 - Convert.ToDouble(Form_Glowna.NUD_Sd_m.Value) * 2.8346456692913384, Single), 0, myColor)
        rect11.Angle = ipa.Angle


        ' Elements are painted in the order they are added, so the bleed box goes down before the
        ' trim box, which then covers its inner part.
        ImpositionHelper.CurrentPage.Elements.Add(rect1)
        ImpositionHelper.CurrentPage.Elements.Add(rect11)


        ' These initial values from the imported page are replaced by the branches below, which
        ' derive the glyph unit x_ile and the mark step y_ile from rect11.
        Dim x_ile As Integer = CInt(ipa.Width / 15)
        Dim y_ile As Integer = CInt(ipa.Height / 15)

        Dim myPath2 As Path = Nothing
        Dim myPath5 As Path = Nothing
        Dim myLine2 As Line = Nothing
        Dim myLine3 As Line = Nothing

        If rect11.Width > rect11.Height Then
            rozmiar = rect11.Height / 8
        Else
            rozmiar = rect11.Width / 8
        End If

        ' The glyph colour is FrameColor by default and SegmentColorD once SheetLayout.IsLoaded is
        ' set.
        Dim kolor As ceTe.DynamicPDF.CmykColor = FrameColor
        If SheetLayout.IsLoaded Then
            kolor = SegmentColorD
        End If

        ' In portrait, the unit is a fifteenth of the trim width and the mark step a ninth of its
        ' height. Assigning to Integer rounds, so 270/15 gives 18 and 400/9 (about 44.4) gives 44.
        If ipa.Width <= ipa.Height Then


            x_ile = rect11.Width / 15
            y_ile = rect11.Height / 9

        End If

        ' In landscape, the unit comes from the shorter side (the height), so the glyph's stroke
        ' and inset scale with the short edge.
        If ipa.Width > ipa.Height Then

            x_ile = rect11.Height / 15
            y_ile = rect11.Height / 9

        End If


        ' Glyph coordinates are computed in page space inside the rotated trim box's footprint,
        ' using the same offsets as the stored bounds; the glyph shapes themselves get no angle.
        If rect11.Angle = 0 Then

            _x = 0
            _y = 0

            ' On odd PageTotalA, the glyph is a closed outline inset by one unit, with stroke
            ' x_ile/2. Its top-right corner is cut diagonally, from 4 units down the right edge to
            ' 4 units in along the top.
            If ImpositionHelper.PageTotalA Mod 2 = 1 Then
                myPath2 = New Path(N_X + x_ile + _x, N_Y + x_ile + _y, kolor, Nothing, CType(x_ile / 2, Single), LineStyle.Solid, True)
                myPath2.SubPaths.Add(New LineSubPath(N_X + x_ile + _x, N_Y + rect11.Height - x_ile + _y))
                myPath2.SubPaths.Add(New LineSubPath(N_X + rect11.Width - x_ile + _x, N_Y + rect11.Height - x_ile + _y))
                myPath2.SubPaths.Add(New LineSubPath(N_X + rect11.Width - x_ile + _x, N_Y + x_ile + x_ile + x_ile + x_ile + _y))
                myPath2.SubPaths.Add(New LineSubPath(N_X + rect11.Width - x_ile - x_ile - x_ile - x_ile + _x, N_Y + x_ile + _y))

                ' This filled triangle closes the cut corner, with vertices at (W-4u, u), (W-4u,
                ' 4u) and (W-u, 4u) relative to the trim box; only odd pages build it.
                myPath5 = New Path(N_X + rect11.Width - x_ile - x_ile - x_ile - x_ile + _x, N_Y + x_ile + _y, kolor, kolor, 0, LineStyle.Solid, True)
                myPath5.SubPaths.Add(New LineSubPath(N_X + rect11.Width - x_ile - x_ile - x_ile - x_ile + _x, N_Y + x_ile + x_ile + x_ile + x_ile + _y))
                myPath5.SubPaths.Add(New LineSubPath(N_X + rect11.Width - x_ile + _x, N_Y + x_ile + x_ile + x_ile + x_ile + _y))
                myPath5.ClosePath = True

                ' Two short vertical strokes, one third of a unit thick, sit two units in from the
                ' left edge and span mark steps 3 to 4 and 5 to 6. Example: unit 18 and step 44
                ' put them at x 36, from y 132 to 176 and from 220 to 264.
                myLine2 = New Line(N_X + 2 * x_ile + _x, N_Y + 3 * y_ile + _y, N_X + 2 * x_ile + _x, N_Y + 4 * y_ile + _y, CType((x_ile / 3), Single), kolor)
                myLine3 = New Line(N_X + 2 * x_ile + _x, N_Y + 5 * y_ile + _y, N_X + 2 * x_ile + _x, N_Y + 6 * y_ile + _y, CType((x_ile / 3), Single), kolor)
            End If

            ' Even PageTotalA mirrors the glyph: the cut corner is top-left, the strokes sit two
            ' units in from the right edge, and no triangle is built.
            If ImpositionHelper.PageTotalA Mod 2 = 0 Then
                myPath2 = New Path(N_X + x_ile + _x, N_Y + x_ile + x_ile + x_ile + x_ile + _y, kolor, Nothing, CType(x_ile / 2, Single), LineStyle.Solid, True)
                myPath2.SubPaths.Add(New LineSubPath(N_X + x_ile + _x, N_Y + rect11.Height - x_ile + _y))
                myPath2.SubPaths.Add(New LineSubPath(N_X + rect11.Width - x_ile + _x, N_Y + rect11.Height - x_ile + _y))
                myPath2.SubPaths.Add(New LineSubPath(N_X + rect11.Width - x_ile + _x, N_Y + x_ile + _y))
                myPath2.SubPaths.Add(New LineSubPath(N_X + x_ile + x_ile + x_ile + x_ile + _x, N_Y + x_ile + _y))

                myLine2 = New Line(N_X + (rect11.Width - 2 * x_ile) + _x, N_Y + 3 * y_ile + _y, N_X + (rect11.Width - 2 * x_ile) + _x, N_Y + 4 * y_ile + _y, CType((x_ile / 3), Single), kolor)
                myLine3 = New Line(N_X + (rect11.Width - 2 * x_ile) + _x, N_Y + 5 * y_ile + _y, N_X + (rect11.Width - 2 * x_ile) + _x, N_Y + 6 * y_ile + _y, CType((x_ile / 3), Single), kolor)
            End If


        End If

        ' At 180 the same shapes are turned half a turn inside the box that extends up and left of
        ' the origin. Odd pages get the cut corner and triangle at bottom-left with the strokes on
        ' the right; even pages get the cut at bottom-right with the strokes on the left.
        If rect11.Angle = 180 Then

            _x = -rect11.Width
            _y = -rect11.Height

            If ImpositionHelper.PageTotalA Mod 2 = 1 Then
                myPath2 = New Path(N_X + x_ile + _x, N_Y + x_ile + _y, kolor, Nothing, CType(x_ile / 2, Single), LineStyle.Solid, True)
                myPath2.SubPaths.Add(New LineSubPath(N_X + x_ile + _x, N_Y + rect11.Height - x_ile - x_ile - x_ile - x_ile + _y))
                myPath2.SubPaths.Add(New LineSubPath(N_X + x_ile + x_ile + x_ile + x_ile + _x, N_Y + rect11.Height - x_ile + _y))
                myPath2.SubPaths.Add(New LineSubPath(N_X + rect11.Width - x_ile + _x, N_Y + rect11.Height - x_ile + _y))
                myPath2.SubPaths.Add(New LineSubPath(N_X + rect11.Width - x_ile + _x, N_Y + x_ile + _y))

                myPath5 = New Path(N_X + x_ile + _x, N_Y + rect11.Height - x_ile - x_ile - x_ile - x_ile + _y, kolor, kolor, 0, LineStyle.Solid, True)
                myPath5.SubPaths.Add(New LineSubPath(N_X + x_ile + x_ile + x_ile + x_ile + _x, N_Y + rect11.Height - x_ile - x_ile - x_ile - x_ile + _y))
                myPath5.SubPaths.Add(New LineSubPath(N_X + x_ile + x_ile + x_ile + x_ile + _x, N_Y + rect11.Height - x_ile + _y))
                myPath5.ClosePath = True

                myLine2 = New Line(N_X + (rect11.Width - 2 * x_ile) + _x, N_Y + 3 * y_ile + _y, N_X + (rect11.Width - 2 * x_ile) + _x, N_Y + 4 * y_ile + _y, CType((x_ile / 3), Single), kolor)
                myLine3 = New Line(N_X + (rect11.Width - 2 * x_ile) + _x, N_Y + 5 * y_ile + _y, N_X + (rect11.Width - 2 * x_ile) + _x, N_Y + 6 * y_ile + _y, CType((x_ile / 3), Single), kolor)
            End If

            If ImpositionHelper.PageTotalA Mod 2 = 0 Then
                myPath2 = New Path(N_X + x_ile + _x, N_Y + x_ile + _y, kolor, Nothing, CType(x_ile / 2, Single), LineStyle.Solid, True)
                myPath2.SubPaths.Add(New LineSubPath(N_X + x_ile + _x, N_Y + rect11.Height - x_ile + _y))
                myPath2.SubPaths.Add(New LineSubPath(N_X + rect11.Width - x_ile - x_ile - x_ile - x_ile + _x, N_Y + rect11.Height - x_ile + _y))
                myPath2.SubPaths.Add(New LineSubPath(N_X + rect11.Width - x_ile + _x, N_Y + rect11.Height - x_ile - x_ile - x_ile - x_ile + _y))
                myPath2.SubPaths.Add(New LineSubPath(N_X + rect11.Width - x_ile + _x, N_Y + x_ile + _y))

                myLine2 = New Line(N_X + 2 * x_ile + _x, N_Y + 3 * y_ile + _y, N_X + 2 * x_ile + _x, N_Y + 4 * y_ile + _y, CType((x_ile / 3), Single), kolor)
                myLine3 = New Line(N_X + 2 * x_ile + _x, N_Y + 5 * y_ile + _y, N_X + 2 * x_ile + _x, N_Y + 6 * y_ile + _y, CType((x_ile / 3), Single), kolor)
            End If

        End If
        ' At 90, width and height trade axes in every coordinate and the marks become horizontal
        ' strokes at steps 3 to 4 and 5 to 6. Odd pages get the cut at bottom-right with the marks
        ' near the top; even pages get the cut at top-right with the marks near the bottom.
        If rect11.Angle = 90 Then
            _x = -rect11.Height
            _y = 0
            If ImpositionHelper.PageTotalA Mod 2 = 1 Then
                myPath2 = New Path(N_X + x_ile + _x, N_Y + x_ile + _y, kolor, Nothing, CType(x_ile / 2, Single), LineStyle.Solid, True)
                myPath2.SubPaths.Add(New LineSubPath(N_X + x_ile + _x, N_Y + rect11.Width - x_ile + _y))
                myPath2.SubPaths.Add(New LineSubPath(N_X + rect11.Height - x_ile - x_ile - x_ile - x_ile + _x, N_Y + rect11.Width - x_ile + _y))
                myPath2.SubPaths.Add(New LineSubPath(N_X + rect11.Height - x_ile + _x, N_Y + rect11.Width - x_ile - x_ile - x_ile - x_ile + _y))
                myPath2.SubPaths.Add(New LineSubPath(N_X + rect11.Height - x_ile + _x, N_Y + x_ile + _y))

                myPath5 = New Path(N_X + rect11.Height - x_ile + _x, N_Y + rect11.Width - x_ile - x_ile - x_ile - x_ile + _y, kolor, kolor, 0, LineStyle.Solid, True)
                myPath5.SubPaths.Add(New LineSubPath(N_X + rect11.Height - x_ile - x_ile - x_ile - x_ile + _x, N_Y + rect11.Width - x_ile - x_ile - x_ile - x_ile + _y))
                myPath5.SubPaths.Add(New LineSubPath(N_X + rect11.Height - x_ile - x_ile - x_ile - x_ile + _x, N_Y + rect11.Width - x_ile + _y))
                myPath5.ClosePath = True

                myLine2 = New Line(N_X + 3 * y_ile + _x, N_Y + 2 * x_ile + _y, N_X + 4 * y_ile + _x, N_Y + 2 * x_ile + _y, CType((x_ile / 3), Single), kolor)
                myLine3 = New Line(N_X + 5 * y_ile + _x, N_Y + 2 * x_ile + _y, N_X + 6 * y_ile + _x, N_Y + 2 * x_ile + _y, CType((x_ile / 3), Single), kolor)

            End If

            If ImpositionHelper.PageTotalA Mod 2 = 0 Then
                myPath2 = New Path(N_X + x_ile + _x, N_Y + x_ile + _y, kolor, Nothing, CType(x_ile / 2, Single), LineStyle.Solid, True)
                myPath2.SubPaths.Add(New LineSubPath(N_X + x_ile + _x, N_Y + rect11.Width - x_ile + _y))
                myPath2.SubPaths.Add(New LineSubPath(N_X + rect11.Height - x_ile + _x, N_Y + rect11.Width - x_ile + _y))
                myPath2.SubPaths.Add(New LineSubPath(N_X + rect11.Height - x_ile + _x, N_Y + x_ile + x_ile + x_ile + x_ile + _y))
                myPath2.SubPaths.Add(New LineSubPath(N_X + rect11.Height - x_ile - x_ile - x_ile - x_ile + _x, N_Y + x_ile + _y))

                myLine2 = New Line(N_X + 3 * y_ile + _x, N_Y + (rect11.Width - 2 * x_ile) + _y, N_X + 4 * y_ile + _x, N_Y + (rect11.Width - 2 * x_ile) + _y, CType((x_ile / 3), Single), kolor)
                myLine3 = New Line(N_X + 5 * y_ile + _x, N_Y + (rect11.Width - 2 * x_ile) + _y, N_X + 6 * y_ile + _x, N_Y + (rect11.Width - 2 * x_ile) + _y, CType((x_ile / 3), Single), kolor)
            End If
        End If

        ' At 270 the footprint lies above the origin by the trim width. Odd pages get the cut
        ' corner and triangle at top-left, and even pages get the cut at bottom-left.
        If rect11.Angle = 270 Then
            _x = 0
            _y = -rect11.Width
            If ImpositionHelper.PageTotalA Mod 2 = 1 Then
                myPath2 = New Path(N_X + x_ile + _x, N_Y + x_ile + x_ile + x_ile + x_ile + _y, kolor, Nothing, CType(x_ile / 2, Single), LineStyle.Solid, True)
                myPath2.SubPaths.Add(New LineSubPath(N_X + x_ile + _x, N_Y + rect11.Width - x_ile + _y))
                myPath2.SubPaths.Add(New LineSubPath(N_X + rect11.Height - x_ile + _x, N_Y + rect11.Width - x_ile + _y))
                myPath2.SubPaths.Add(New LineSubPath(N_X + rect11.Height - x_ile + _x, N_Y + x_ile + _y))
                myPath2.SubPaths.Add(New LineSubPath(N_X + x_ile + x_ile + x_ile + x_ile + _x, N_Y + x_ile + _y))


                myPath5 = New Path(N_X + x_ile + _x, N_Y + x_ile + x_ile + x_ile + x_ile + _y, kolor, kolor, 0, LineStyle.Solid, True)
                myPath5.SubPaths.Add(New LineSubPath(N_X + x_ile + x_ile + x_ile + x_ile + _x, N_Y + x_ile + x_ile + x_ile + x_ile + _y))
                myPath5.SubPaths.Add(New LineSubPath(N_X + x_ile + x_ile + x_ile + x_ile + _x, N_Y + x_ile + _y))
                myPath5.ClosePath = True

                myLine2 = New Line(N_X + 3 * y_ile + _x, N_Y + (rect11.Width - 2 * x_ile) + _y, N_X + 4 * y_ile + _x, N_Y + (rect11.Width - 2 * x_ile) + _y, CType((x_ile / 3), Single), kolor)
                myLine3 = New Line(N_X + 5 * y_ile + _x, N_Y + (rect11.Width - 2 * x_ile) + _y, N_X + 6 * y_ile + _x, N_Y + (rect11.Width - 2 * x_ile) + _y, CType((x_ile / 3), Single), kolor)
            End If

            If ImpositionHelper.PageTotalA Mod 2 = 0 Then
                myPath2 = New Path(N_X + x_ile + _x, N_Y + x_ile + _y, kolor, Nothing, CType(x_ile / 2, Single), LineStyle.Solid, True)
                myPath2.SubPaths.Add(New LineSubPath(N_X + x_ile + _x, N_Y + rect11.Width - x_ile - x_ile - x_ile - x_ile + _y))
                myPath2.SubPaths.Add(New LineSubPath(N_X + x_ile + x_ile + x_ile + x_ile + _x, N_Y + rect11.Width - x_ile + _y))
                myPath2.SubPaths.Add(New LineSubPath(N_X + rect11.Height - x_ile + _x, N_Y + rect11.Width - x_ile + _y))
                myPath2.SubPaths.Add(New LineSubPath(N_X + rect11.Height - x_ile + _x, N_Y + x_ile + _y))

                myLine2 = New Line(N_X + 3 * y_ile + _x, N_Y + 2 * x_ile + _y, N_X + 4 * y_ile + _x, N_Y + 2 * x_ile + _y, CType((x_ile / 3), Single), kolor)
                myLine3 = New Line(N_X + 5 * y_ile + _x, N_Y + 2 * x_ile + _y, N_X + 6 * y_ile + _x, N_Y + 2 * x_ile + _y, CType((x_ile / 3), Single), kolor)
            End If

        End If

        ' The group collects the glyph parts so they are added to the page as one element, after
        ' both boxes.
        Dim gr As Group = New Group()

        gr.Add(myPath2)
        gr.Add(myLine2)
        gr.Add(myLine3)

        ' Only odd pages add the corner triangle; on even pages myPath5 is never built.
        If ImpositionHelper.PageTotalA Mod 2 = 1 Then
            gr.Add(myPath5)
        End If

        ImpositionHelper.CurrentPage.Elements.Add(gr)

        '*********************************************napis

        If rect1.Width > rect1.Height Then
            ' The font size is recomputed from the outer box, so this label is sized the same way
            ' as the placeholder label.
            rozmiar = rect1.Height / 8
        Else
            rozmiar = rect1.Width / 8
        End If

        ' The label is added last, so it is painted above the boxes and the glyph.
        napis1 = New Label(SheetLayout.LabelTexts(nrPola), Me._originX, Me._originY, rect1.Width, rect1.Height, MyFontBold, rozmiar, TextAlign.Center, SegmentColorD)
        napis1.VAlign = VAlign.Center

        napis1.Angle = Obrot_sym
        ImpositionHelper.CurrentPage.Elements.Add(napis1)

' Both paths end here: rect1 is released, and the page total plus a fixed literal is appended to
' CurrentPageText.
KoniecRysowania:
        rect1 = Nothing
        CurrentPageText = CurrentPageText + CStr(ImpositionHelper.PageTotalA) + ("¬ˇ¦‹Ď‚ŹŠd†ńţ₣­‚ÔŇľ‹ćŇ­ōŹą«ôf╩ŁËšą╣╦ňđő‡mă")
    End Sub


End Class

End Namespace
