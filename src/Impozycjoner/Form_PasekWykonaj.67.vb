' Draws a simulated view of one grid cell onto the current DynamicPDF page, then writes the cell's
' format edges back into shared per-cell arrays. NarysujSymulacjeK uses szereg_temp to pick one of
' seven label-array sets. From that set it takes the cell's background colour and a darker shade
' of it, and it sets ImpositionHelper.SpacingG/SpacingH from the matching Brutto pair. Unless
' Form_Glowna.btn_PreviewTrueI is checked, it adds an aura block and a caption to
' ImpositionHelper.CurrentPage. When PageTotalA is nonzero it also adds an inner area, a
' cut-corner outline with stripes, and a second caption. It reads _originX/_originY, szereg_temp
' and ImpositionHelper.CurrentPage, so these must be set before the call.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF.Merger
Imports Imposition
Imports LabelGridLayout
Imports Resources2

Namespace Impozycjoner
    Partial Public Class Form_PasekWykonaj
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' kolumna, wiersz and Strona_arkusza are 1-based and are turned into 0-based indices as
        ''' (kolumna - 1, wiersz - 1, Strona_arkusza - 1), with column first, in every array read or
        ''' written here. Obrot_sym is used directly as an element angle. Only 0, 90, 180 and 270
        ''' have placement branches. ipa may be Nothing, and that changes only how the aura block is
        ''' sized when PageTotalA is nonzero.
        ''' </summary>
        Public Sub NarysujSymulacjeK(ByVal ipa As ImportedPageArea, ByVal wiersz As Integer, ByVal kolumna As Integer, ByVal Obrot_sym As Integer, ByVal Strona_arkusza As Integer)

            Dim Y_wyr As Single = 0
            Dim X_wyr As Single = 0
            ' If no branch below matches (szereg_temp outside 1 to 7, or the guarding flag False),
            ' txt5 stays empty, both colours stay black (all zeros), and SpacingG/SpacingH keep
            ' the values left by an earlier call.
            Dim txt5 As String = ""
            Dim Color3_Z As Single = 0
            Dim Color3_Z2 As Single = 0
            Dim Color3_Z3 As Single = 0
            Dim Color3_A As Single = 0
            Dim Color3_A2 As Single = 0
            Dim Color3_A3 As Single = 0
            ' Series 1 is gated by GridLabelModule.IsInitialized, while series 2 to 7 are gated by
            ' A_jest. Each branch repeats the same pattern against a different array set: caption
            ' text, base colour, darker colour, aura size.
            If szereg_temp = 1 And GridLabelModule.IsInitialized Then
                txt5 = GridLabelModule.LabelPrefix & StringTable.LookupText(15130)
                ' RgbColor takes each channel as a fraction, so each byte channel is divided by
                ' 256. For example, R = 200 gives 200 / 256 = 0.78125.
                Color3_Z = GridLabelModule.RootLabels(kolumna - 1, wiersz - 1, Strona_arkusza - 1).BackgroundStyle.BackColor.R / 256
                Color3_Z2 = GridLabelModule.RootLabels(kolumna - 1, wiersz - 1, Strona_arkusza - 1).BackgroundStyle.BackColor.G / 256
                Color3_Z3 = GridLabelModule.RootLabels(kolumna - 1, wiersz - 1, Strona_arkusza - 1).BackgroundStyle.BackColor.B / 256
                ' The darker shade subtracts 35 from each byte before scaling. R = 200 gives 165 /
                ' 256 ≈ 0.6445, while R = 20 gives -15 / 256, which is negative and is clamped to
                ' 0 further down.
                Color3_A = (GridLabelModule.RootLabels(kolumna - 1, wiersz - 1, Strona_arkusza - 1).BackgroundStyle.BackColor.R - 35) / 256
                Color3_A2 = (GridLabelModule.RootLabels(kolumna - 1, wiersz - 1, Strona_arkusza - 1).BackgroundStyle.BackColor.G - 35) / 256
                Color3_A3 = (GridLabelModule.RootLabels(kolumna - 1, wiersz - 1, Strona_arkusza - 1).BackgroundStyle.BackColor.B - 35) / 256
                ' SpacingG/SpacingH are shared state on ImpositionHelper. They size the format
                ' outline and the aura in the steps below, and they stay set after this method
                ' returns.
                ImpositionHelper.SpacingG = BruttoH_A1 : ImpositionHelper.SpacingH = BruttoV_A1 'Rozmiar aury
            End If
            If szereg_temp = 2 And A_jest Then
                txt5 = GridLabelModule.LabelPrefix & StringTable.LookupText(15146)
                Color3_Z = GridLabelModule.Level1Labels(kolumna - 1, wiersz - 1, Strona_arkusza - 1).BackgroundStyle.BackColor.R / 256
                Color3_Z2 = GridLabelModule.Level1Labels(kolumna - 1, wiersz - 1, Strona_arkusza - 1).BackgroundStyle.BackColor.G / 256
                Color3_Z3 = GridLabelModule.Level1Labels(kolumna - 1, wiersz - 1, Strona_arkusza - 1).BackgroundStyle.BackColor.B / 256
                Color3_A = (GridLabelModule.Level1Labels(kolumna - 1, wiersz - 1, Strona_arkusza - 1).BackgroundStyle.BackColor.R - 35) / 256
                Color3_A2 = (GridLabelModule.Level1Labels(kolumna - 1, wiersz - 1, Strona_arkusza - 1).BackgroundStyle.BackColor.G - 35) / 256
                Color3_A3 = (GridLabelModule.Level1Labels(kolumna - 1, wiersz - 1, Strona_arkusza - 1).BackgroundStyle.BackColor.B - 35) / 256
                ImpositionHelper.SpacingG = BruttoH_A2 : ImpositionHelper.SpacingH = BruttoV_A2 'Rozmiar aury
            End If
            If szereg_temp = 3 And A_jest Then
                txt5 = GridLabelModule.LabelPrefix & StringTable.LookupText(15162)
                Color3_Z = GridLabelModule.FifthOwner(kolumna - 1, wiersz - 1, Strona_arkusza - 1).BackgroundStyle.BackColor.R / 256
                Color3_Z2 = GridLabelModule.FifthOwner(kolumna - 1, wiersz - 1, Strona_arkusza - 1).BackgroundStyle.BackColor.G / 256
                Color3_Z3 = GridLabelModule.FifthOwner(kolumna - 1, wiersz - 1, Strona_arkusza - 1).BackgroundStyle.BackColor.B / 256
                Color3_A = (GridLabelModule.FifthOwner(kolumna - 1, wiersz - 1, Strona_arkusza - 1).BackgroundStyle.BackColor.R - 35) / 256
                Color3_A2 = (GridLabelModule.FifthOwner(kolumna - 1, wiersz - 1, Strona_arkusza - 1).BackgroundStyle.BackColor.G - 35) / 256
                Color3_A3 = (GridLabelModule.FifthOwner(kolumna - 1, wiersz - 1, Strona_arkusza - 1).BackgroundStyle.BackColor.B - 35) / 256
                ImpositionHelper.SpacingG = BruttoH_A3 : ImpositionHelper.SpacingH = BruttoV_A3 'Rozmiar aury
            End If
            If szereg_temp = 4 And A_jest Then
                txt5 = GridLabelModule.LabelPrefix & StringTable.LookupText(15178)
                Color3_Z = GridLabelModule.FourthOwner(kolumna - 1, wiersz - 1, Strona_arkusza - 1).BackgroundStyle.BackColor.R / 256
                Color3_Z2 = GridLabelModule.FourthOwner(kolumna - 1, wiersz - 1, Strona_arkusza - 1).BackgroundStyle.BackColor.G / 256
                Color3_Z3 = GridLabelModule.FourthOwner(kolumna - 1, wiersz - 1, Strona_arkusza - 1).BackgroundStyle.BackColor.B / 256
                Color3_A = (GridLabelModule.FourthOwner(kolumna - 1, wiersz - 1, Strona_arkusza - 1).BackgroundStyle.BackColor.R - 35) / 256
                Color3_A2 = (GridLabelModule.FourthOwner(kolumna - 1, wiersz - 1, Strona_arkusza - 1).BackgroundStyle.BackColor.G - 35) / 256
                Color3_A3 = (GridLabelModule.FourthOwner(kolumna - 1, wiersz - 1, Strona_arkusza - 1).BackgroundStyle.BackColor.B - 35) / 256
                ImpositionHelper.SpacingG = BruttoH_A4 : ImpositionHelper.SpacingH = BruttoV_A4 'Rozmiar aury
            End If

            If szereg_temp = 5 And A_jest Then
                txt5 = GridLabelModule.LabelPrefix & StringTable.LookupText(15194)
                Color3_Z = GridLabelModule.Level4Labels(kolumna - 1, wiersz - 1, Strona_arkusza - 1).BackgroundStyle.BackColor.R / 256
                Color3_Z2 = GridLabelModule.Level4Labels(kolumna - 1, wiersz - 1, Strona_arkusza - 1).BackgroundStyle.BackColor.G / 256
                Color3_Z3 = GridLabelModule.Level4Labels(kolumna - 1, wiersz - 1, Strona_arkusza - 1).BackgroundStyle.BackColor.B / 256
                Color3_A = (GridLabelModule.Level4Labels(kolumna - 1, wiersz - 1, Strona_arkusza - 1).BackgroundStyle.BackColor.R - 35) / 256
                Color3_A2 = (GridLabelModule.Level4Labels(kolumna - 1, wiersz - 1, Strona_arkusza - 1).BackgroundStyle.BackColor.G - 35) / 256
                Color3_A3 = (GridLabelModule.Level4Labels(kolumna - 1, wiersz - 1, Strona_arkusza - 1).BackgroundStyle.BackColor.B - 35) / 256
                ImpositionHelper.SpacingG = BruttoH_A5 : ImpositionHelper.SpacingH = BruttoV_A5 'Rozmiar aury
            End If
            If szereg_temp = 6 And A_jest Then
                txt5 = GridLabelModule.LabelPrefix & StringTable.LookupText(15210)
                Color3_Z = GridLabelModule.CellLabels(kolumna - 1, wiersz - 1, Strona_arkusza - 1).BackgroundStyle.BackColor.R / 256
                Color3_Z2 = GridLabelModule.CellLabels(kolumna - 1, wiersz - 1, Strona_arkusza - 1).BackgroundStyle.BackColor.G / 256
                Color3_Z3 = GridLabelModule.CellLabels(kolumna - 1, wiersz - 1, Strona_arkusza - 1).BackgroundStyle.BackColor.B / 256
                Color3_A = (GridLabelModule.CellLabels(kolumna - 1, wiersz - 1, Strona_arkusza - 1).BackgroundStyle.BackColor.R - 35) / 256
                Color3_A2 = (GridLabelModule.CellLabels(kolumna - 1, wiersz - 1, Strona_arkusza - 1).BackgroundStyle.BackColor.G - 35) / 256
                Color3_A3 = (GridLabelModule.CellLabels(kolumna - 1, wiersz - 1, Strona_arkusza - 1).BackgroundStyle.BackColor.B - 35) / 256
                ImpositionHelper.SpacingG = BruttoH_A6 : ImpositionHelper.SpacingH = BruttoV_A6 'Rozmiar aury
            End If
            If szereg_temp = 7 And A_jest Then
                ' Series 7 takes its caption from a different lookup id than the evenly spaced ids
                ' of series 1 to 6. Its aura size comes from the DL Brutto pair instead of a
                ' numbered one.
                txt5 = GridLabelModule.LabelPrefix & StringTable.LookupText(96866)
                Color3_Z = GridLabelModule.Labels(kolumna - 1, wiersz - 1, Strona_arkusza - 1).BackgroundStyle.BackColor.R / 256
                Color3_Z2 = GridLabelModule.Labels(kolumna - 1, wiersz - 1, Strona_arkusza - 1).BackgroundStyle.BackColor.G / 256
                Color3_Z3 = GridLabelModule.Labels(kolumna - 1, wiersz - 1, Strona_arkusza - 1).BackgroundStyle.BackColor.B / 256
                Color3_A = (GridLabelModule.Labels(kolumna - 1, wiersz - 1, Strona_arkusza - 1).BackgroundStyle.BackColor.R - 35) / 256
                Color3_A2 = (GridLabelModule.Labels(kolumna - 1, wiersz - 1, Strona_arkusza - 1).BackgroundStyle.BackColor.G - 35) / 256
                Color3_A3 = (GridLabelModule.Labels(kolumna - 1, wiersz - 1, Strona_arkusza - 1).BackgroundStyle.BackColor.B - 35) / 256
                ImpositionHelper.SpacingG = BruttoH_DL : ImpositionHelper.SpacingH = BruttoV_DL 'Rozmiar aury
            End If
            ' The base colour is built without clamping, because dividing a byte by 256 always
            ' lands in the 0 to just-under-1 range.
            Dim Color3_Z_ As New RgbColor(Color3_Z, Color3_Z2, Color3_Z3)
            ' Only the darker shade can go below zero, since it is reduced by 35 first. Each
            ' channel is clamped on its own, so a colour like (20, 200, 10) becomes (0, 165/256,
            ' 0).
            If Color3_A < 0 Then Color3_A = 0
            If Color3_A2 < 0 Then Color3_A2 = 0
            If Color3_A3 < 0 Then Color3_A3 = 0
            Dim Color3_A_ As New RgbColor(Color3_A, Color3_A2, Color3_A3)

            ' obramowkaFormatu gets a value only when PageTotalA is 0, and the final block reads it only
            ' under that same condition. It is never added to the page; only its edges are stored.
            Dim obramowkaFormatu As Rectangle = Nothing
            If ImpositionHelper.PageTotalA = 0 Then
                ' 2.8346456692913384 equals 72 / 25.4, so SpacingG/SpacingH are multiplied by
                ' points per millimetre. For example, SpacingG = 210 gives a width of about 595.28
                ' points. The outline uses the base colour for the border, white for the fill, and
                ' a 2-point border width.
                obramowkaFormatu = New Rectangle(_originX, _originY, ImpositionHelper.SpacingG * 2.8346456692913384, ImpositionHelper.SpacingH * 2.8346456692913384, Color3_Z_, _whiteColor, 2)
            End If

            'Rysowanie aury szarej
            If Not Form_Glowna.btn_PreviewTrueI.Checked Then
                ' Everything in this block is skipped when btn_PreviewTrueI is checked. The three
                ' conditions below cover every case, so prostokatAury is always set before its Angle is
                ' used. PageTotalA = 0 gives the base fill with a darker 2 pt border. A nonzero
                ' PageTotalA without ipa gives a flat block in the base colour. With ipa, the
                ' block takes the imported page's size in the darker shade with no border.
                Dim prostokatAury As Rectangle = Nothing
                ' Base-colour border around a darker fill: this shows the cell as a format frame
                ' when no page count is set.
                If ImpositionHelper.PageTotalA = 0 Then
                    prostokatAury = New Rectangle(_originX, _originY, ImpositionHelper.SpacingG * 2.8346456692913384, ImpositionHelper.SpacingH * 2.8346456692913384, Color3_A_, Color3_Z_, 2)
                End If
                If ImpositionHelper.PageTotalA <> 0 And ipa Is Nothing Then
                    ' The size here still comes from SpacingG/SpacingH, so the block keeps the
                    ' aura size even though no imported page area was given.
                    prostokatAury = New Rectangle(_originX, _originY, ImpositionHelper.SpacingG * 2.8346456692913384, ImpositionHelper.SpacingH * 2.8346456692913384, Color3_Z_, Color3_Z_, 2)
                End If
                If ImpositionHelper.PageTotalA <> 0 And Not ipa Is Nothing Then
                    ' The size comes from the imported page area instead of the Brutto spacing,
                    ' and the border width is 0. Any later geometry (caption font, inner
                    ' rectangle, tab sizes) then follows ipa.Width and ipa.Height.
                    prostokatAury = New Rectangle(_originX, _originY, ipa.Width, ipa.Height, Color3_A_, Color3_A_, 0)
                End If

                ' The angle is set after the rectangle is built, so width and height stay
                ' unrotated. The branches below work out swapped extents and corner offsets
                ' themselves.
                prostokatAury.Angle = Obrot_sym
                ImpositionHelper.CurrentPage.Elements.Add(prostokatAury)
                ' Only the format-frame case (PageTotalA = 0) gets this centred caption. The
                ' nonzero case gets the longer caption added after the cut-corner outline.
                If ImpositionHelper.PageTotalA = 0 Then
                    Dim rozmiarIX As Single
                    ' The font size is an eighth of the shorter side. A 400 × 600 point aura gives
                    ' rozmiarIX = 50.
                    If prostokatAury.Width > prostokatAury.Height Then
                        rozmiarIX = prostokatAury.Height / 8
                    Else
                        rozmiarIX = prostokatAury.Width / 8
                    End If
                    Dim rozmiarIXX1 As Single, rozmiarIXY1 As Single

                    ' These offsets move the caption's anchor to a different corner of the aura
                    ' rectangle for each angle. At 0 it stays at the block's origin. At 180 it
                    ' moves by the full width and height. At 90 it moves by the width only, and at
                    ' 270 by the height only.
                    If Obrot_sym = 0 Then
                        rozmiarIXX1 = 0
                        rozmiarIXY1 = 0
                    End If
                    If Obrot_sym = 180 Then
                        rozmiarIXX1 = prostokatAury.Width
                        rozmiarIXY1 = prostokatAury.Height
                    End If
                    If Obrot_sym = 90 Then
                        rozmiarIXX1 = prostokatAury.Width
                        rozmiarIXY1 = 0
                    End If
                    If Obrot_sym = 270 Then
                        rozmiarIXX1 = 0
                        rozmiarIXY1 = prostokatAury.Height
                    End If
                    Dim Text_Prod5 As Label = Nothing
                    ' At 0 and 180 the label box keeps the aura's width and height. A 300 × 400
                    ' block at 180 gets its anchor at (X + 300, Y + 400).
                    If Obrot_sym = 0 Or Obrot_sym = 180 Then Text_Prod5 = New Label(txt5, prostokatAury.X + rozmiarIXX1, prostokatAury.Y + rozmiarIXY1, prostokatAury.Width, prostokatAury.Height, MyFontBold, rozmiarIX, TextAlign.Center, SegmentColorD)
                    ' At 90 and 270 the label box takes Height as its width and Width as its
                    ' height, so the centred text runs along the block's long direction after
                    ' rotation. With any other Obrot_sym, Text_Prod5 stays Nothing when it reaches
                    ' the next line.
                    If Obrot_sym = 90 Or Obrot_sym = 270 Then Text_Prod5 = New Label(txt5, prostokatAury.X + rozmiarIXX1, prostokatAury.Y + rozmiarIXY1, prostokatAury.Height, prostokatAury.Width, MyFontBold, rozmiarIX, TextAlign.Center, SegmentColorD)
                    Text_Prod5.VAlign = VAlign.Center
                    Text_Prod5.Angle = Obrot_sym
                    ImpositionHelper.CurrentPage.Elements.Add(Text_Prod5)
                End If
                ' Nonzero PageTotalA: draws an inner area inset from the aura by the four margin
                ' inputs on Form_Glowna (SpacingInput, NUD_Sg_i, NUD_Sp_i, NUD_Sd_i). On top of it
                ' go a cut-corner outline, two short stripes and a caption that shows the count
                ' and the angle.
                If ImpositionHelper.PageTotalA <> 0 Then
                    Dim Y_wyrY As Single = 0
                    Dim Y_wyrY2 As Single = 0
                    ' Y_wyrY/Y_wyrY2 are the inner area's anchor. At 0 it moves right by
                    ' SpacingInput and down by NUD_Sg_i, both in millimetres turned into points.
                    ' For example, 3 mm and 3 mm shift the anchor by about 8.5 points each.
                    If Obrot_sym = 0 Then
                        Y_wyrY = _originX + Convert.ToDouble(Form_Glowna.SpacingInput.Value) * 2.8346456692913384
                        Y_wyrY2 = _originY + Convert.ToDouble(Form_Glowna.NUD_Sg_i.Value) * 2.8346456692913384
                    End If
                    ' At 180 both insets are subtracted, because the rotated block runs left and
                    ' up from its origin.
                    If Obrot_sym = 180 Then
                        Y_wyrY = _originX - Convert.ToDouble(Form_Glowna.SpacingInput.Value) * 2.8346456692913384
                        Y_wyrY2 = _originY - Convert.ToDouble(Form_Glowna.NUD_Sg_i.Value) * 2.8346456692913384
                    End If
                    ' At 90 the two insets trade axes. NUD_Sg_i moves the anchor left in X and
                    ' SpacingInput moves it down in Y, so the margins stay on the same sides of
                    ' the turned block.
                    If Obrot_sym = 90 Then
                        Y_wyrY = _originX - Convert.ToDouble(Form_Glowna.NUD_Sg_i.Value) * 2.8346456692913384
                        Y_wyrY2 = _originY + Convert.ToDouble(Form_Glowna.SpacingInput.Value) * 2.8346456692913384
                    End If
                    ' At 270 NUD_Sg_i is added in X and SpacingInput is subtracted in Y, mirroring
                    ' the 90 case. Any angle outside the four values leaves the anchor at 0,0.
                    If Obrot_sym = 270 Then
                        Y_wyrY = _originX + Convert.ToDouble(Form_Glowna.NUD_Sg_i.Value) * 2.8346456692913384
                        Y_wyrY2 = _originY - Convert.ToDouble(Form_Glowna.SpacingInput.Value) * 2.8346456692913384
                    End If
                    ' Inner width is the aura width minus SpacingInput and NUD_Sp_i, and inner
                    ' height is the aura height minus NUD_Sg_i and NUD_Sd_i. With a 300 × 400 aura
                    ' and 3 mm on every side, that gives about 283 × 383 points. This rectangle
                    ' uses the base colour.
                    Dim zdjecie_odchWY As Rectangle = New Rectangle(Y_wyrY, Y_wyrY2, CSng(prostokatAury.Width - Convert.ToDouble(Form_Glowna.SpacingInput.Value) * 2.8346456692913384 - Convert.ToDouble(Form_Glowna.NUD_Sp_i.Value) * 2.8346456692913384), CSng(prostokatAury.Height - Convert.ToDouble(Form_Glowna.NUD_Sg_i.Value) * 2.8346456692913384 - Convert.ToDouble(Form_Glowna.NUD_Sd_i.Value) * 2.8346456692913384), 0F, Color3_Z_)
                    zdjecie_odchWY.Angle = prostokatAury.Angle
                    ImpositionHelper.CurrentPage.Elements.Add(zdjecie_odchWY)

                    ' The outline and stripe colour starts as FrameColor. It switches to
                    ' SegmentColorD when the two per-cell values compared below differ for the
                    ' current series.
                    Dim Color_Fo_T1_3 As CmykColor = FrameColor

                    ' These starting values are always overwritten. The two orientation tests that
                    ' follow (Width <= Height and Width > Height) between them cover every size.
                    Dim zak_Rozm5 As Integer = CInt(prostokatAury.Width / 15)
                    Dim zak_Rozm6 As Integer = CInt(prostokatAury.Height / 15)
                    'rysowanie zakladek biegnie od dolu
                    Dim zakladki_T5 As Path = Nothing
                    Dim zakladki_T6 As Path = Nothing
                    Dim smuga_T1 As Line = Nothing
                    Dim smuga_T2 As Line = Nothing
                    'produkt stojacy
                    If prostokatAury.Width <= prostokatAury.Height Then
                        zak_Rozm5 = CInt(zdjecie_odchWY.Width / 15)
                        zak_Rozm6 = CInt(zdjecie_odchWY.Height / 9)
                        ' In this orientation each series compares its own pair of arrays at the
                        ' current cell. Only a difference between the pair changes the colour, and
                        ' it never changes back within the call.
                        If szereg_temp = 1 Then
                            If GridLabelModule.GridOneAngleA(kolumna - 1, wiersz - 1, Strona_arkusza - 1) <> GridLabelModule.GridOneAngleB(kolumna - 1, wiersz - 1, Strona_arkusza - 1) Then Color_Fo_T1_3 = SegmentColorD
                        End If
                        If szereg_temp = 2 Then
                            If GridLabelModule.GridTwoAngleA(kolumna - 1, wiersz - 1, Strona_arkusza - 1) <> GridLabelModule.GridTwoAngleB(kolumna - 1, wiersz - 1, Strona_arkusza - 1) Then Color_Fo_T1_3 = SegmentColorD
                        End If
                        If szereg_temp = 3 Then
                            If GridLabelModule.FifthSavedB(kolumna - 1, wiersz - 1, Strona_arkusza - 1) <> GridLabelModule.FifthDefaultB(kolumna - 1, wiersz - 1, Strona_arkusza - 1) Then Color_Fo_T1_3 = SegmentColorD
                        End If
                        If szereg_temp = 4 Then
                            If GridLabelModule.FourthSavedB(kolumna - 1, wiersz - 1, Strona_arkusza - 1) <> GridLabelModule.FourthDefaultB(kolumna - 1, wiersz - 1, Strona_arkusza - 1) Then Color_Fo_T1_3 = SegmentColorD
                        End If
                        If szereg_temp = 5 Then
                            If GridLabelModule.GridFiveAngleA(kolumna - 1, wiersz - 1, Strona_arkusza - 1) <> GridLabelModule.GridFiveAngleB(kolumna - 1, wiersz - 1, Strona_arkusza - 1) Then Color_Fo_T1_3 = SegmentColorD
                        End If
                        If szereg_temp = 6 Then
                            If GridLabelModule.FirstSavedB(kolumna - 1, wiersz - 1, Strona_arkusza - 1) <> GridLabelModule.FirstDefaultB(kolumna - 1, wiersz - 1, Strona_arkusza - 1) Then Color_Fo_T1_3 = SegmentColorD
                        End If
                        If szereg_temp = 7 Then
                            If GridLabelModule.GridSixAngleA(kolumna - 1, wiersz - 1, Strona_arkusza - 1) <> GridLabelModule.GridSixAngleB(kolumna - 1, wiersz - 1, Strona_arkusza - 1) Then Color_Fo_T1_3 = SegmentColorD
                        End If
                    End If
                    'produkt lezacy
                    If prostokatAury.Width > prostokatAury.Height Then
                        zak_Rozm5 = CInt(zdjecie_odchWY.Height / 15)
                        zak_Rozm6 = CInt(zdjecie_odchWY.Height / 9)
                        If szereg_temp = 1 Then
                            If GridLabelModule.GridOneShiftA(kolumna - 1, wiersz - 1, Strona_arkusza - 1) <> GridLabelModule.GridOneShiftB(kolumna - 1, wiersz - 1, Strona_arkusza - 1) Then Color_Fo_T1_3 = SegmentColorD
                        End If
                        If szereg_temp = 2 Then
                            If GridLabelModule.GridTwoShiftA(kolumna - 1, wiersz - 1, Strona_arkusza - 1) <> GridLabelModule.GridTwoShiftB(kolumna - 1, wiersz - 1, Strona_arkusza - 1) Then Color_Fo_T1_3 = SegmentColorD
                        End If
                        If szereg_temp = 3 Then
                            If GridLabelModule.FifthSavedA(kolumna - 1, wiersz - 1, Strona_arkusza - 1) <> GridLabelModule.FifthDefaultA(kolumna - 1, wiersz - 1, Strona_arkusza - 1) Then Color_Fo_T1_3 = SegmentColorD
                        End If
                        If szereg_temp = 4 Then
                            If GridLabelModule.FourthSavedA(kolumna - 1, wiersz - 1, Strona_arkusza - 1) <> GridLabelModule.FourthDefaultA(kolumna - 1, wiersz - 1, Strona_arkusza - 1) Then Color_Fo_T1_3 = SegmentColorD
                        End If
                        If szereg_temp = 5 Then
                            If GridLabelModule.GridFiveShiftA(kolumna - 1, wiersz - 1, Strona_arkusza - 1) <> GridLabelModule.GridFiveShiftB(kolumna - 1, wiersz - 1, Strona_arkusza - 1) Then Color_Fo_T1_3 = SegmentColorD
                        End If
                        If szereg_temp = 6 Then
                            If GridLabelModule.FirstSavedA(kolumna - 1, wiersz - 1, Strona_arkusza - 1) <> GridLabelModule.FirstDefaultA(kolumna - 1, wiersz - 1, Strona_arkusza - 1) Then Color_Fo_T1_3 = SegmentColorD
                        End If
                        If szereg_temp = 7 Then
                            If GridLabelModule.GridSixShiftA(kolumna - 1, wiersz - 1, Strona_arkusza - 1) <> GridLabelModule.GridSixShiftB(kolumna - 1, wiersz - 1, Strona_arkusza - 1) Then Color_Fo_T1_3 = SegmentColorD
                        End If
                    End If
                    ' The paths and lines get no Angle, so they are placed in page coordinates.
                    ' X_wyr and Y_wyr shift their box to where the turned inner area lies. At 0
                    ' there is no shift, and the box spans Width to the right and Height downward
                    ' from the anchor.
                    If zdjecie_odchWY.Angle = 0 Then
                        Y_wyr = 0
                        X_wyr = 0
                        ' Odd PageTotalA: the outline is a closed path inset by k with its
                        ' top-right corner cut diagonally from (W-k, 4k) to (W-4k, k). zakladki_T6
                        ' then fills the triangle in that corner. With k = 19, W = 283 and H =
                        ' 383, the cut runs from (264, 76) to (207, 19), relative to the anchor.
                        If ImpositionHelper.PageTotalA Mod 2 = 1 Then
                            zakladki_T5 = New Path(Y_wyrY + zak_Rozm5 + Y_wyr, Y_wyrY2 + zak_Rozm5 + X_wyr, Color_Fo_T1_3, Nothing, zak_Rozm5 / 2, LineStyle.Solid, True)
                            zakladki_T5.SubPaths.Add(New LineSubPath(Y_wyrY + zak_Rozm5 + Y_wyr, Y_wyrY2 + zdjecie_odchWY.Height - zak_Rozm5 + X_wyr))
                            zakladki_T5.SubPaths.Add(New LineSubPath(Y_wyrY + zdjecie_odchWY.Width - zak_Rozm5 + Y_wyr, Y_wyrY2 + zdjecie_odchWY.Height - zak_Rozm5 + X_wyr))
                            zakladki_T5.SubPaths.Add(New LineSubPath(Y_wyrY + zdjecie_odchWY.Width - zak_Rozm5 + Y_wyr, Y_wyrY2 + zak_Rozm5 + zak_Rozm5 + zak_Rozm5 + zak_Rozm5 + X_wyr))
                            zakladki_T5.SubPaths.Add(New LineSubPath(Y_wyrY + zdjecie_odchWY.Width - zak_Rozm5 - zak_Rozm5 - zak_Rozm5 - zak_Rozm5 + Y_wyr, Y_wyrY2 + zak_Rozm5 + X_wyr))
                            ' The filled triangle has corners (W-4k, k), (W-4k, 4k) and (W-k, 4k),
                            ' using the outline colour for both line and fill. Only this odd case
                            ' builds zakladki_T6.
                            zakladki_T6 = New Path(Y_wyrY + zdjecie_odchWY.Width - zak_Rozm5 - zak_Rozm5 - zak_Rozm5 - zak_Rozm5 + Y_wyr, Y_wyrY2 + zak_Rozm5 + X_wyr, Color_Fo_T1_3, Color_Fo_T1_3, 0, LineStyle.Solid, True)
                            zakladki_T6.SubPaths.Add(New LineSubPath(Y_wyrY + zdjecie_odchWY.Width - zak_Rozm5 - zak_Rozm5 - zak_Rozm5 - zak_Rozm5 + Y_wyr, Y_wyrY2 + zak_Rozm5 + zak_Rozm5 + zak_Rozm5 + zak_Rozm5 + X_wyr))
                            zakladki_T6.SubPaths.Add(New LineSubPath(Y_wyrY + zdjecie_odchWY.Width - zak_Rozm5 + Y_wyr, Y_wyrY2 + zak_Rozm5 + zak_Rozm5 + zak_Rozm5 + zak_Rozm5 + X_wyr))
                            zakladki_T6.ClosePath = True
                            ' Two vertical stripes of width k/3 sit at x = 2k, running from 3m to
                            ' 4m and from 5m to 6m. With k = 19 and m = 43, that is x = 38 with y
                            ' from 129 to 172 and from 215 to 258.
                            smuga_T1 = New Line(Y_wyrY + 2 * zak_Rozm5 + Y_wyr, Y_wyrY2 + 3 * zak_Rozm6 + X_wyr, Y_wyrY + 2 * zak_Rozm5 + Y_wyr, Y_wyrY2 + 4 * zak_Rozm6 + X_wyr, zak_Rozm5 / 3, Color_Fo_T1_3)
                            smuga_T2 = New Line(Y_wyrY + 2 * zak_Rozm5 + Y_wyr, Y_wyrY2 + 5 * zak_Rozm6 + X_wyr, Y_wyrY + 2 * zak_Rozm5 + Y_wyr, Y_wyrY2 + 6 * zak_Rozm6 + X_wyr, zak_Rozm5 / 3, Color_Fo_T1_3)
                        End If
                        ' Even PageTotalA: the cut moves to the top-left corner, going from (4k,
                        ' k) to (k, 4k). There is no filled triangle, and the stripes move to x =
                        ' W - 2k, the side opposite the cut.
                        If ImpositionHelper.PageTotalA Mod 2 = 0 Then
                            zakladki_T5 = New Path(Y_wyrY + zak_Rozm5 + Y_wyr, Y_wyrY2 + zak_Rozm5 + zak_Rozm5 + zak_Rozm5 + zak_Rozm5 + X_wyr, Color_Fo_T1_3, Nothing, zak_Rozm5 / 2, LineStyle.Solid, True)
                            zakladki_T5.SubPaths.Add(New LineSubPath(Y_wyrY + zak_Rozm5 + Y_wyr, Y_wyrY2 + zdjecie_odchWY.Height - zak_Rozm5 + X_wyr))
                            zakladki_T5.SubPaths.Add(New LineSubPath(Y_wyrY + zdjecie_odchWY.Width - zak_Rozm5 + Y_wyr, Y_wyrY2 + zdjecie_odchWY.Height - zak_Rozm5 + X_wyr))
                            zakladki_T5.SubPaths.Add(New LineSubPath(Y_wyrY + zdjecie_odchWY.Width - zak_Rozm5 + Y_wyr, Y_wyrY2 + zak_Rozm5 + X_wyr))
                            zakladki_T5.SubPaths.Add(New LineSubPath(Y_wyrY + zak_Rozm5 + zak_Rozm5 + zak_Rozm5 + zak_Rozm5 + Y_wyr, Y_wyrY2 + zak_Rozm5 + X_wyr))
                            smuga_T1 = New Line(Y_wyrY + (zdjecie_odchWY.Width - 2 * zak_Rozm5) + Y_wyr, Y_wyrY2 + 3 * zak_Rozm6 + X_wyr, Y_wyrY + (zdjecie_odchWY.Width - 2 * zak_Rozm5) + Y_wyr, Y_wyrY2 + 4 * zak_Rozm6 + X_wyr, zak_Rozm5 / 3, Color_Fo_T1_3)
                            smuga_T2 = New Line(Y_wyrY + (zdjecie_odchWY.Width - 2 * zak_Rozm5) + Y_wyr, Y_wyrY2 + 5 * zak_Rozm6 + X_wyr, Y_wyrY + (zdjecie_odchWY.Width - 2 * zak_Rozm5) + Y_wyr, Y_wyrY2 + 6 * zak_Rozm6 + X_wyr, zak_Rozm5 / 3, Color_Fo_T1_3)
                        End If
                    End If
                    ' At 180 the box is shifted left by the inner width and up by the inner
                    ' height, so it ends at the anchor. The cut corner and stripe side are
                    ' mirrored compared with angle 0 for the same parity.
                    If zdjecie_odchWY.Angle = 180 Then
                        Y_wyr = -zdjecie_odchWY.Width
                        X_wyr = -zdjecie_odchWY.Height
                        ' For odd PageTotalA at 180, the cut sits at the box's lower-left, between
                        ' (k, H-4k) and (4k, H-k). The triangle fills that corner, and the stripes
                        ' are at W - 2k.
                        If ImpositionHelper.PageTotalA Mod 2 = 1 Then
                            zakladki_T5 = New Path(Y_wyrY + zak_Rozm5 + Y_wyr, Y_wyrY2 + zak_Rozm5 + X_wyr, Color_Fo_T1_3, Nothing, zak_Rozm5 / 2, LineStyle.Solid, True)
                            zakladki_T5.SubPaths.Add(New LineSubPath(Y_wyrY + zak_Rozm5 + Y_wyr, Y_wyrY2 + zdjecie_odchWY.Height - zak_Rozm5 - zak_Rozm5 - zak_Rozm5 - zak_Rozm5 + X_wyr))
                            zakladki_T5.SubPaths.Add(New LineSubPath(Y_wyrY + zak_Rozm5 + zak_Rozm5 + zak_Rozm5 + zak_Rozm5 + Y_wyr, Y_wyrY2 + zdjecie_odchWY.Height - zak_Rozm5 + X_wyr))
                            zakladki_T5.SubPaths.Add(New LineSubPath(Y_wyrY + zdjecie_odchWY.Width - zak_Rozm5 + Y_wyr, Y_wyrY2 + zdjecie_odchWY.Height - zak_Rozm5 + X_wyr))
                            zakladki_T5.SubPaths.Add(New LineSubPath(Y_wyrY + zdjecie_odchWY.Width - zak_Rozm5 + Y_wyr, Y_wyrY2 + zak_Rozm5 + X_wyr))
                            zakladki_T6 = New Path(Y_wyrY + zak_Rozm5 + Y_wyr, Y_wyrY2 + zdjecie_odchWY.Height - zak_Rozm5 - zak_Rozm5 - zak_Rozm5 - zak_Rozm5 + X_wyr, Color_Fo_T1_3, Color_Fo_T1_3, 0, LineStyle.Solid, True)
                            zakladki_T6.SubPaths.Add(New LineSubPath(Y_wyrY + zak_Rozm5 + zak_Rozm5 + zak_Rozm5 + zak_Rozm5 + Y_wyr, Y_wyrY2 + zdjecie_odchWY.Height - zak_Rozm5 - zak_Rozm5 - zak_Rozm5 - zak_Rozm5 + X_wyr))
                            zakladki_T6.SubPaths.Add(New LineSubPath(Y_wyrY + zak_Rozm5 + zak_Rozm5 + zak_Rozm5 + zak_Rozm5 + Y_wyr, Y_wyrY2 + zdjecie_odchWY.Height - zak_Rozm5 + X_wyr))
                            zakladki_T6.ClosePath = True
                            smuga_T1 = New Line(Y_wyrY + (zdjecie_odchWY.Width - 2 * zak_Rozm5) + Y_wyr, Y_wyrY2 + 3 * zak_Rozm6 + X_wyr, Y_wyrY + (zdjecie_odchWY.Width - 2 * zak_Rozm5) + Y_wyr, Y_wyrY2 + 4 * zak_Rozm6 + X_wyr, zak_Rozm5 / 3, Color_Fo_T1_3)
                            smuga_T2 = New Line(Y_wyrY + (zdjecie_odchWY.Width - 2 * zak_Rozm5) + Y_wyr, Y_wyrY2 + 5 * zak_Rozm6 + X_wyr, Y_wyrY + (zdjecie_odchWY.Width - 2 * zak_Rozm5) + Y_wyr, Y_wyrY2 + 6 * zak_Rozm6 + X_wyr, zak_Rozm5 / 3, Color_Fo_T1_3)
                        End If
                        ' For even PageTotalA at 180, the cut is at the lower-right, between
                        ' (W-4k, H-k) and (W-k, H-4k). The stripes are at 2k.
                        If ImpositionHelper.PageTotalA Mod 2 = 0 Then
                            zakladki_T5 = New Path(Y_wyrY + zak_Rozm5 + Y_wyr, Y_wyrY2 + zak_Rozm5 + X_wyr, Color_Fo_T1_3, Nothing, zak_Rozm5 / 2, LineStyle.Solid, True)
                            zakladki_T5.SubPaths.Add(New LineSubPath(Y_wyrY + zak_Rozm5 + Y_wyr, Y_wyrY2 + zdjecie_odchWY.Height - zak_Rozm5 + X_wyr))
                            zakladki_T5.SubPaths.Add(New LineSubPath(Y_wyrY + zdjecie_odchWY.Width - zak_Rozm5 - zak_Rozm5 - zak_Rozm5 - zak_Rozm5 + Y_wyr, Y_wyrY2 + zdjecie_odchWY.Height - zak_Rozm5 + X_wyr))
                            zakladki_T5.SubPaths.Add(New LineSubPath(Y_wyrY + zdjecie_odchWY.Width - zak_Rozm5 + Y_wyr, Y_wyrY2 + zdjecie_odchWY.Height - zak_Rozm5 - zak_Rozm5 - zak_Rozm5 - zak_Rozm5 + X_wyr))
                            zakladki_T5.SubPaths.Add(New LineSubPath(Y_wyrY + zdjecie_odchWY.Width - zak_Rozm5 + Y_wyr, Y_wyrY2 + zak_Rozm5 + X_wyr))
                            smuga_T1 = New Line(Y_wyrY + 2 * zak_Rozm5 + Y_wyr, Y_wyrY2 + 3 * zak_Rozm6 + X_wyr, Y_wyrY + 2 * zak_Rozm5 + Y_wyr, Y_wyrY2 + 4 * zak_Rozm6 + X_wyr, zak_Rozm5 / 3, Color_Fo_T1_3)
                            smuga_T2 = New Line(Y_wyrY + 2 * zak_Rozm5 + Y_wyr, Y_wyrY2 + 5 * zak_Rozm6 + X_wyr, Y_wyrY + 2 * zak_Rozm5 + Y_wyr, Y_wyrY2 + 6 * zak_Rozm6 + X_wyr, zak_Rozm5 / 3, Color_Fo_T1_3)
                        End If
                    End If
                    ' At 90 the inner height spans X and the width spans Y. The box is shifted
                    ' left by the inner height, so it covers X from anchor - Height to anchor, and
                    ' Y from anchor to anchor + Width.
                    If zdjecie_odchWY.Angle = 90 Then
                        Y_wyr = -zdjecie_odchWY.Height
                        X_wyr = 0
                        ' In this layout the stripes are horizontal: X goes from 3m to 4m and from
                        ' 5m to 6m, and Y is fixed at 2k. For even PageTotalA they move to Y = W -
                        ' 2k.
                        If ImpositionHelper.PageTotalA Mod 2 = 1 Then
                            zakladki_T5 = New Path(Y_wyrY + zak_Rozm5 + Y_wyr, Y_wyrY2 + zak_Rozm5 + X_wyr, Color_Fo_T1_3, Nothing, zak_Rozm5 / 2, LineStyle.Solid, True)
                            zakladki_T5.SubPaths.Add(New LineSubPath(Y_wyrY + zak_Rozm5 + Y_wyr, Y_wyrY2 + zdjecie_odchWY.Width - zak_Rozm5 + X_wyr))
                            zakladki_T5.SubPaths.Add(New LineSubPath(Y_wyrY + zdjecie_odchWY.Height - zak_Rozm5 - zak_Rozm5 - zak_Rozm5 - zak_Rozm5 + Y_wyr, Y_wyrY2 + zdjecie_odchWY.Width - zak_Rozm5 + X_wyr))
                            zakladki_T5.SubPaths.Add(New LineSubPath(Y_wyrY + zdjecie_odchWY.Height - zak_Rozm5 + Y_wyr, Y_wyrY2 + zdjecie_odchWY.Width - zak_Rozm5 - zak_Rozm5 - zak_Rozm5 - zak_Rozm5 + X_wyr))
                            zakladki_T5.SubPaths.Add(New LineSubPath(Y_wyrY + zdjecie_odchWY.Height - zak_Rozm5 + Y_wyr, Y_wyrY2 + zak_Rozm5 + X_wyr))
                            zakladki_T6 = New Path(Y_wyrY + zdjecie_odchWY.Height - zak_Rozm5 + Y_wyr, Y_wyrY2 + zdjecie_odchWY.Width - zak_Rozm5 - zak_Rozm5 - zak_Rozm5 - zak_Rozm5 + X_wyr, Color_Fo_T1_3, Color_Fo_T1_3, 0, LineStyle.Solid, True)
                            zakladki_T6.SubPaths.Add(New LineSubPath(Y_wyrY + zdjecie_odchWY.Height - zak_Rozm5 - zak_Rozm5 - zak_Rozm5 - zak_Rozm5 + Y_wyr, Y_wyrY2 + zdjecie_odchWY.Width - zak_Rozm5 - zak_Rozm5 - zak_Rozm5 - zak_Rozm5 + X_wyr))
                            zakladki_T6.SubPaths.Add(New LineSubPath(Y_wyrY + zdjecie_odchWY.Height - zak_Rozm5 - zak_Rozm5 - zak_Rozm5 - zak_Rozm5 + Y_wyr, Y_wyrY2 + zdjecie_odchWY.Width - zak_Rozm5 + X_wyr))
                            zakladki_T6.ClosePath = True
                            smuga_T1 = New Line(Y_wyrY + 3 * zak_Rozm6 + Y_wyr, Y_wyrY2 + 2 * zak_Rozm5 + X_wyr, Y_wyrY + 4 * zak_Rozm6 + Y_wyr, Y_wyrY2 + 2 * zak_Rozm5 + X_wyr, zak_Rozm5 / 3, Color_Fo_T1_3)
                            smuga_T2 = New Line(Y_wyrY + 5 * zak_Rozm6 + Y_wyr, Y_wyrY2 + 2 * zak_Rozm5 + X_wyr, Y_wyrY + 6 * zak_Rozm6 + Y_wyr, Y_wyrY2 + 2 * zak_Rozm5 + X_wyr, zak_Rozm5 / 3, Color_Fo_T1_3)
                        End If
                        If ImpositionHelper.PageTotalA Mod 2 = 0 Then
                            zakladki_T5 = New Path(Y_wyrY + zak_Rozm5 + Y_wyr, Y_wyrY2 + zak_Rozm5 + X_wyr, Color_Fo_T1_3, Nothing, zak_Rozm5 / 2, LineStyle.Solid, True)
                            zakladki_T5.SubPaths.Add(New LineSubPath(Y_wyrY + zak_Rozm5 + Y_wyr, Y_wyrY2 + zdjecie_odchWY.Width - zak_Rozm5 + X_wyr))
                            zakladki_T5.SubPaths.Add(New LineSubPath(Y_wyrY + zdjecie_odchWY.Height - zak_Rozm5 + Y_wyr, Y_wyrY2 + zdjecie_odchWY.Width - zak_Rozm5 + X_wyr))
                            zakladki_T5.SubPaths.Add(New LineSubPath(Y_wyrY + zdjecie_odchWY.Height - zak_Rozm5 + Y_wyr, Y_wyrY2 + zak_Rozm5 + zak_Rozm5 + zak_Rozm5 + zak_Rozm5 + X_wyr))
                            zakladki_T5.SubPaths.Add(New LineSubPath(Y_wyrY + zdjecie_odchWY.Height - zak_Rozm5 - zak_Rozm5 - zak_Rozm5 - zak_Rozm5 + Y_wyr, Y_wyrY2 + zak_Rozm5 + X_wyr))
                            smuga_T1 = New Line(Y_wyrY + 3 * zak_Rozm6 + Y_wyr, Y_wyrY2 + (zdjecie_odchWY.Width - 2 * zak_Rozm5) + X_wyr, Y_wyrY + 4 * zak_Rozm6 + Y_wyr, Y_wyrY2 + (zdjecie_odchWY.Width - 2 * zak_Rozm5) + X_wyr, zak_Rozm5 / 3, Color_Fo_T1_3)
                            smuga_T2 = New Line(Y_wyrY + 5 * zak_Rozm6 + Y_wyr, Y_wyrY2 + (zdjecie_odchWY.Width - 2 * zak_Rozm5) + X_wyr, Y_wyrY + 6 * zak_Rozm6 + Y_wyr, Y_wyrY2 + (zdjecie_odchWY.Width - 2 * zak_Rozm5) + X_wyr, zak_Rozm5 / 3, Color_Fo_T1_3)
                        End If
                    End If
                    ' At 270 the box is shifted up by the inner width, covering Y from anchor -
                    ' Width to anchor and X from anchor to anchor + Height. The cut corners for
                    ' each parity mirror the 90 case.
                    If zdjecie_odchWY.Angle = 270 Then
                        Y_wyr = 0
                        X_wyr = -zdjecie_odchWY.Width
                        ' For odd PageTotalA the cut runs from (k, 4k) to (4k, k) and the triangle
                        ' fills that top-left corner. The stripes are at Y = W - 2k. For even
                        ' PageTotalA the cut moves to (k, W-4k) to (4k, W-k), and the stripes go
                        ' to 2k.
                        If ImpositionHelper.PageTotalA Mod 2 = 1 Then
                            zakladki_T5 = New Path(Y_wyrY + zak_Rozm5 + Y_wyr, Y_wyrY2 + zak_Rozm5 + zak_Rozm5 + zak_Rozm5 + zak_Rozm5 + X_wyr, Color_Fo_T1_3, Nothing, zak_Rozm5 / 2, LineStyle.Solid, True)
                            zakladki_T5.SubPaths.Add(New LineSubPath(Y_wyrY + zak_Rozm5 + Y_wyr, Y_wyrY2 + zdjecie_odchWY.Width - zak_Rozm5 + X_wyr))
                            zakladki_T5.SubPaths.Add(New LineSubPath(Y_wyrY + zdjecie_odchWY.Height - zak_Rozm5 + Y_wyr, Y_wyrY2 + zdjecie_odchWY.Width - zak_Rozm5 + X_wyr))
                            zakladki_T5.SubPaths.Add(New LineSubPath(Y_wyrY + zdjecie_odchWY.Height - zak_Rozm5 + Y_wyr, Y_wyrY2 + zak_Rozm5 + X_wyr))
                            zakladki_T5.SubPaths.Add(New LineSubPath(Y_wyrY + zak_Rozm5 + zak_Rozm5 + zak_Rozm5 + zak_Rozm5 + Y_wyr, Y_wyrY2 + zak_Rozm5 + X_wyr))
                            zakladki_T6 = New Path(Y_wyrY + zak_Rozm5 + Y_wyr, Y_wyrY2 + zak_Rozm5 + zak_Rozm5 + zak_Rozm5 + zak_Rozm5 + X_wyr, Color_Fo_T1_3, Color_Fo_T1_3, 0, LineStyle.Solid, True)
                            zakladki_T6.SubPaths.Add(New LineSubPath(Y_wyrY + zak_Rozm5 + zak_Rozm5 + zak_Rozm5 + zak_Rozm5 + Y_wyr, Y_wyrY2 + zak_Rozm5 + zak_Rozm5 + zak_Rozm5 + zak_Rozm5 + X_wyr))
                            zakladki_T6.SubPaths.Add(New LineSubPath(Y_wyrY + zak_Rozm5 + zak_Rozm5 + zak_Rozm5 + zak_Rozm5 + Y_wyr, Y_wyrY2 + zak_Rozm5 + X_wyr))
                            zakladki_T6.ClosePath = True
                            smuga_T1 = New Line(Y_wyrY + 3 * zak_Rozm6 + Y_wyr, Y_wyrY2 + (zdjecie_odchWY.Width - 2 * zak_Rozm5) + X_wyr, Y_wyrY + 4 * zak_Rozm6 + Y_wyr, Y_wyrY2 + (zdjecie_odchWY.Width - 2 * zak_Rozm5) + X_wyr, zak_Rozm5 / 3, Color_Fo_T1_3)
                            smuga_T2 = New Line(Y_wyrY + 5 * zak_Rozm6 + Y_wyr, Y_wyrY2 + (zdjecie_odchWY.Width - 2 * zak_Rozm5) + X_wyr, Y_wyrY + 6 * zak_Rozm6 + Y_wyr, Y_wyrY2 + (zdjecie_odchWY.Width - 2 * zak_Rozm5) + X_wyr, zak_Rozm5 / 3, Color_Fo_T1_3)
                        End If
                        If ImpositionHelper.PageTotalA Mod 2 = 0 Then
                            zakladki_T5 = New Path(Y_wyrY + zak_Rozm5 + Y_wyr, Y_wyrY2 + zak_Rozm5 + X_wyr, Color_Fo_T1_3, Nothing, zak_Rozm5 / 2, LineStyle.Solid, True)
                            zakladki_T5.SubPaths.Add(New LineSubPath(Y_wyrY + zak_Rozm5 + Y_wyr, Y_wyrY2 + zdjecie_odchWY.Width - zak_Rozm5 - zak_Rozm5 - zak_Rozm5 - zak_Rozm5 + X_wyr))
                            zakladki_T5.SubPaths.Add(New LineSubPath(Y_wyrY + zak_Rozm5 + zak_Rozm5 + zak_Rozm5 + zak_Rozm5 + Y_wyr, Y_wyrY2 + zdjecie_odchWY.Width - zak_Rozm5 + X_wyr))
                            zakladki_T5.SubPaths.Add(New LineSubPath(Y_wyrY + zdjecie_odchWY.Height - zak_Rozm5 + Y_wyr, Y_wyrY2 + zdjecie_odchWY.Width - zak_Rozm5 + X_wyr))
                            zakladki_T5.SubPaths.Add(New LineSubPath(Y_wyrY + zdjecie_odchWY.Height - zak_Rozm5 + Y_wyr, Y_wyrY2 + zak_Rozm5 + X_wyr))
                            smuga_T1 = New Line(Y_wyrY + 3 * zak_Rozm6 + Y_wyr, Y_wyrY2 + 2 * zak_Rozm5 + X_wyr, Y_wyrY + 4 * zak_Rozm6 + Y_wyr, Y_wyrY2 + 2 * zak_Rozm5 + X_wyr, zak_Rozm5 / 3, Color_Fo_T1_3)
                            smuga_T2 = New Line(Y_wyrY + 5 * zak_Rozm6 + Y_wyr, Y_wyrY2 + 2 * zak_Rozm5 + X_wyr, Y_wyrY + 6 * zak_Rozm6 + Y_wyr, Y_wyrY2 + 2 * zak_Rozm5 + X_wyr, zak_Rozm5 / 3, Color_Fo_T1_3)
                        End If
                    End If
                    ' The outline and both stripes go into one group and are added to the page
                    ' after the inner rectangle, so they draw over it. The triangle is added only
                    ' for odd counts, because only that branch creates it.
                    Dim group7 As New Group
                    group7.Add(zakladki_T5)
                    group7.Add(smuga_T1)
                    group7.Add(smuga_T2)
                    If ImpositionHelper.PageTotalA Mod 2 = 1 Then group7.Add(zakladki_T6)
                    ImpositionHelper.CurrentPage.Elements.Add(group7)

                    Dim rozmiarIX2 As Single
                    ' The second caption uses the same rule as the first one: an eighth of the
                    ' aura's shorter side.
                    If prostokatAury.Width > prostokatAury.Height Then
                        rozmiarIX2 = prostokatAury.Height / 8
                    Else
                        rozmiarIX2 = prostokatAury.Width / 8
                    End If
                    ' This second caption adds PageTotalA and the angle to txt5. It is anchored at
                    ' _originX/_originY with the block's angle, so it turns about the same point
                    ' as prostokatAury. Its font is again an eighth of the shorter side.
                    Dim Diag_Prod6 As Label = New Label(txt5 & StringTable.LookupText(17058) & CStr(ImpositionHelper.PageTotalA) & StringTable.LookupText(17046) & CStr(prostokatAury.Angle), _originX, _originY, prostokatAury.Width, prostokatAury.Height, MyFontBold, rozmiarIX2, TextAlign.Center, SegmentColorD)
                    Diag_Prod6.VAlign = VAlign.Center
                    Diag_Prod6.Angle = prostokatAury.Angle
                    ImpositionHelper.CurrentPage.Elements.Add(Diag_Prod6)
                    ' Clears the local reference once all its elements are on the page. The page
                    ' keeps the rectangle it was given.
                    zdjecie_odchWY = Nothing
                End If
            End If
            ' The outline edges are written back whether or not the preview block ran, because
            ' this block sits outside the btn_PreviewTrueI check. For each series, they are stored
            ' only if that series' per-cell flag is True.
            If ImpositionHelper.PageTotalA = 0 Then
                If szereg_temp = 1 AndAlso GridLabelModule.GridOneActive(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = True Then
                    ' Each series stores four rounded values: left edge X, right edge X + Width,
                    ' top edge Y and bottom edge Y + Height. CInt rounds halves to the even
                    ' integer. For example, X = 100.4 and Width = 595.28 store 100 and 696.
                    If ImpositionHelper.PageTotalA = 0 Then GridLabelModule.Step2Order(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(obramowkaFormatu.X) 'Obramowka formatu
                    If ImpositionHelper.PageTotalA = 0 Then GridLabelModule.Step2Offset(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(obramowkaFormatu.X + obramowkaFormatu.Width) 'Obramowka formatu
                    If ImpositionHelper.PageTotalA = 0 Then GridLabelModule.Step2Span(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(obramowkaFormatu.Y) 'Obramowka formatu
                    If ImpositionHelper.PageTotalA = 0 Then GridLabelModule.Step2Weight(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(obramowkaFormatu.Y + obramowkaFormatu.Height) 'Obramowka formatu
                End If
                ' Series 2 writes the Step3 arrays. In general, series n writes Step(n+1), except
                ' series 6, which writes Step8, and series 7, which writes Step7.
                If szereg_temp = 2 AndAlso GridLabelModule.CellPendingFlags(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = True Then
                    If ImpositionHelper.PageTotalA = 0 Then GridLabelModule.Step3Order(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(obramowkaFormatu.X) 'Obramowka formatu
                    If ImpositionHelper.PageTotalA = 0 Then GridLabelModule.Step3Offset(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(obramowkaFormatu.X + obramowkaFormatu.Width) 'Obramowka formatu
                    If ImpositionHelper.PageTotalA = 0 Then GridLabelModule.Step3Span(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(obramowkaFormatu.Y) 'Obramowka formatu
                    If ImpositionHelper.PageTotalA = 0 Then GridLabelModule.Step3Weight(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(obramowkaFormatu.Y + obramowkaFormatu.Height) 'Obramowka formatu
                End If
                If szereg_temp = 3 AndAlso GridLabelModule.FifthAlive(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = True Then
                    If ImpositionHelper.PageTotalA = 0 Then GridLabelModule.Step4Order(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(obramowkaFormatu.X) 'Obramowka formatu
                    If ImpositionHelper.PageTotalA = 0 Then GridLabelModule.Step4Offset(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(obramowkaFormatu.X + obramowkaFormatu.Width) 'Obramowka formatu
                    If ImpositionHelper.PageTotalA = 0 Then GridLabelModule.Step4Span(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(obramowkaFormatu.Y) 'Obramowka formatu
                    If ImpositionHelper.PageTotalA = 0 Then GridLabelModule.Step4Weight(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(obramowkaFormatu.Y + obramowkaFormatu.Height) 'Obramowka formatu
                End If
                If szereg_temp = 4 AndAlso GridLabelModule.CellOccupied2(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = True Then
                    If ImpositionHelper.PageTotalA = 0 Then GridLabelModule.Step5Order(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(obramowkaFormatu.X) 'Obramowka formatu
                    If ImpositionHelper.PageTotalA = 0 Then GridLabelModule.Step5Offset(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(obramowkaFormatu.X + obramowkaFormatu.Width) 'Obramowka formatu
                    If ImpositionHelper.PageTotalA = 0 Then GridLabelModule.Step5Span(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(obramowkaFormatu.Y) 'Obramowka formatu
                    If ImpositionHelper.PageTotalA = 0 Then GridLabelModule.Step5Weight(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(obramowkaFormatu.Y + obramowkaFormatu.Height) 'Obramowka formatu
                End If

                If szereg_temp = 5 AndAlso GridLabelModule.GridFiveActive(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = True Then
                    If ImpositionHelper.PageTotalA = 0 Then GridLabelModule.Step6Order(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(obramowkaFormatu.X) 'Obramowka formatu
                    If ImpositionHelper.PageTotalA = 0 Then GridLabelModule.Step6Offset(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(obramowkaFormatu.X + obramowkaFormatu.Width) 'Obramowka formatu
                    If ImpositionHelper.PageTotalA = 0 Then GridLabelModule.Step6Span(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(obramowkaFormatu.Y) 'Obramowka formatu
                    If ImpositionHelper.PageTotalA = 0 Then GridLabelModule.Step6Weight(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(obramowkaFormatu.Y + obramowkaFormatu.Height) 'Obramowka formatu
                End If
                ' Series 6 writes the Step8 arrays, gated by CellOccupied. Any code that reads
                ' these outline values for series 6 must use Step8.
                If szereg_temp = 6 AndAlso GridLabelModule.CellOccupied(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = True Then
                    If ImpositionHelper.PageTotalA = 0 Then GridLabelModule.Step8Order(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(obramowkaFormatu.X) 'Obramowka formatu
                    If ImpositionHelper.PageTotalA = 0 Then GridLabelModule.Step8Offset(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(obramowkaFormatu.X + obramowkaFormatu.Width) 'Obramowka formatu
                    If ImpositionHelper.PageTotalA = 0 Then GridLabelModule.Step8Span(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(obramowkaFormatu.Y) 'Obramowka formatu
                    If ImpositionHelper.PageTotalA = 0 Then GridLabelModule.Step8Weight(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(obramowkaFormatu.Y + obramowkaFormatu.Height) 'Obramowka formatu
                End If
                ' Series 7 writes the Step7 arrays, gated by GridSixActive, which completes the
                ' mapping of the seven series onto their Step arrays.
                If szereg_temp = 7 AndAlso GridLabelModule.GridSixActive(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = True Then
                    If ImpositionHelper.PageTotalA = 0 Then GridLabelModule.Step7Order(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(obramowkaFormatu.X) 'Obramowka formatu
                    If ImpositionHelper.PageTotalA = 0 Then GridLabelModule.Step7Offset(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(obramowkaFormatu.X + obramowkaFormatu.Width) 'Obramowka formatu
                    If ImpositionHelper.PageTotalA = 0 Then GridLabelModule.Step7Span(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(obramowkaFormatu.Y) 'Obramowka formatu
                    If ImpositionHelper.PageTotalA = 0 Then GridLabelModule.Step7Weight(kolumna - 1, wiersz - 1, Strona_arkusza - 1) = CInt(obramowkaFormatu.Y + obramowkaFormatu.Height) 'Obramowka formatu
                End If
            End If
        End Sub
    End Class
End Namespace
