' Builds a one-page plotter sheet from the form's settings and shows it in the viewer.
' Narysuj_podglad first picks the marker colour. It then sizes the sheet from the margin, strip
' and marker-length controls, rounds the far-edge marker spacing up to whole millimetres and
' widens the artwork area so the outer markers land exactly on that spacing. It draws either the
' imported artwork page (when _previewEnabled) or a layout view of coloured strips and red guide
' cells, and then the marks for each checked btn_MarkerA to btn_MarkerE. The layout results are
' kept in class fields, and the page is written to Tempplik.pdf under SettingsFileWriter.BasePath
' and loaded back into the viewer.
Imports ceTe.DynamicPDF

Namespace Impozycjoner
Partial Public Class Dodatkowe_Ploterownica
    Inherits DevComponents.DotNetBar.Office2007Form


    ''' <summary>
    ''' Rebuilds the whole sheet on every call. The fields it sets (_markerLength, _markerBandWidth,
    ''' _artworkWidth, both spacings, _cropX, _cropY and the rest) are overwritten each time and
    ''' only hold the current layout once the sizing steps below have run. Every mark position is
    ''' rebuilt from the numeric controls rather than read from an earlier draw, so changing one
    ''' control and calling this again gives a consistent sheet.
    ''' </summary>
    Sub Narysuj_podglad()
        ' And evaluates both flags. When either is False the method does nothing at all: no cursor
        ' change, no new document and no field updates.
        If _gridEnabled And _initialized Then

            ' The wait cursor is put back to Cursors.Default only at the very end of this block,
            ' after the PDF has been written and reloaded.
            Me.Cursor = Cursors.WaitCursor

            ' p collects every element in the order it is added. Later elements paint over earlier
            ' ones, so the grid, strips and red guides go in before the marks that sit on top of
            ' them.
            Dim p As Page

            ' i is shared by both intermediate-marker loops and is set to 0 before the first of
            ' them.
            Dim i As Integer

            ' The colour depends on _previewEnabled. The preview gets the configured process or
            ' spot colour, while the layout view draws every mark in _overlayColor, assigned
            ' further down.
            If _previewEnabled Then
                If Not _useShadeColor Then
                    ' Each channel field is divided by 100, so 40 becomes 0.4. The four fields are
                    ' passed in the order _colorCyan, _colorMagenta, _colorYellow, _colorBlack.
                    _markerColor = New CmykColor(_colorCyan / 100, _colorMagenta / 100, _colorYellow / 100, _colorBlack / 100)
                End If


                ' In spot mode the CMYK mix is only the alternate colour for a named ink, and
                ' _markerShade sets the tint.
                If _useShadeColor Then
                    Dim kolorCmyk As New CmykColor(_colorCyan / 100, _colorMagenta / 100, _colorYellow / 100, _colorBlack / 100)
                    ' The ink pairs _markerColorName with the CMYK mix. It is built even for the
                    ' name Registration, whose colour is replaced two steps later.
                    Dim sp As New SpotColorInk(_markerColorName, kolorCmyk)


                    ' _markerShade is passed as the tint. For every name other than Registration,
                    ' this SpotColor is the colour all marks use.
                    _markerColor = New SpotColor(_markerShade, sp)

                    ' Only the exact name Registration switches to
                    ' ImpositionHelper.RegistrationSpotInk. It keeps _markerShade as the tint, but
                    ' the CMYK mix entered in the form no longer takes part.
                    If _markerColorName = "Registration" Then
                        _markerColor = New SpotColor(_markerShade, Imposition.ImpositionHelper.RegistrationSpotInk)
                    End If

                    ' Registration is kept out of ResourceMap, and any other spot name is recorded
                    ' there together with its CMYK percentages.
                    If _markerColorName <> "Registration" Then

                        ' The entry for this name is removed and then added again. Repeated
                        ' redraws with the same name therefore leave one entry for it, carrying
                        ' the percentages from the latest call.
                        SettingsExport.SettingsFileWriter.ResourceMap.Remove(_markerColorName)
                        ' The stored value is the four percentages joined by "|". For example,
                        ' cyan 40, magenta 0, yellow 100 and black 10 are stored as 40|0|100|10.
                        SettingsExport.SettingsFileWriter.ResourceMap.Add(_markerColorName, _colorCyan & "|" & _colorMagenta & "|" & _colorYellow & "|" & _colorBlack)

                    End If
                End If

            End If


            If Not _previewEnabled Then
                ' With preview off, the CMYK and spot settings play no part and ResourceMap is
                ' left unchanged. Every mark and the KN line take _overlayColor.
                _markerColor = _overlayColor


            End If

            ' From here on _markerLength holds the value of nud_DlugoscMarkera. It is the side of the
            ' square cell that each corner and intermediate marker occupies, and the size of the
            ' red guide squares.
            _markerLength = nud_DlugoscMarkera.Value

            ' Viewer is made visible on every redraw, before its document is closed and later
            ' reloaded.
            Viewer.Visible = True
            ' The loaded document is closed before Tempplik.pdf is drawn again at the end of this
            ' method and loaded back in.
            GetPdfDocument().Close()


            ' A new Document is created on each call, so nothing from a previous redraw carries
            ' over. It receives the single page built below.
            pdfFile = New Document

            ' _markerBandWidth is the width of the band set aside for markers, between the margin and the
            ' nud_MM_X / nud_MM_Y strips. Marker B has no such band. Its cells are pulled inward
            ' by nud_DlugoscMarkera instead, so a B sheet comes out 2 × _markerLength narrower and
            ' shorter than the other shapes.
            _markerBandWidth = nud_DlugoscMarkera.Value
            If btn_MarkerB.Checked = True Then
                _markerBandWidth = 0
            End If

            ' The crop size is rounded up to whole millimetres, so 290.2 × 199.4 becomes 291 ×
            ' 200. The height keeps this value to the end, while the width can still grow below
            ' for A, B, C and E.
            _artworkWidth = Math.Ceiling(_cropWidth)
            _artworkHeight = Math.Ceiling(_cropHeight)

            ' _offsetX adds the front margin, one nud_MM_X strip and _markerLength. _offsetY adds
            ' the side margin and one nud_MM_Y strip.
            _offsetX = nud_MarginesCzolowy.Value + nud_MM_X.Value + _markerLength
            ' This first width has no marker bands. It is replaced below for A, B, C and E, so
            ' only marker D keeps it.
            _pageWidth = nud_MarginesCzolowy.Value + nud_MM_X.Value + _artworkWidth + nud_MM_X.Value


            _offsetY = nud_MarginesLP.Value + nud_MM_Y.Value
            ' nud_MarginesLP is counted once here, and no marker band is included.
            _pageHeight = nud_MarginesLP.Value + nud_MM_Y.Value + _artworkHeight + nud_MM_Y.Value

            ' _markerSpanX is the horizontal span the markers along an edge must cover, and
            ' _markerSpanY the vertical one. C, D and E add _markerLength because their spacing runs
            ' from the start of one cell to the start of the next, and that includes one whole
            ' cell. A measures between the inner corners of the outer cells. B measures between
            ' the outer edges of the strips. Neither of these includes a cell.
            If btn_MarkerC.Checked Or btn_MarkerD.Checked Or btn_MarkerE.Checked Then
                _markerSpanX = _artworkWidth + (2 * nud_MM_X.Value) + _markerLength
                _markerSpanY = _artworkHeight + (2 * nud_MM_Y.Value) + _markerLength
            End If

            If btn_MarkerA.Checked Then
                _markerSpanX = _artworkWidth + (2 * nud_MM_X.Value)
                _markerSpanY = _artworkHeight + (2 * nud_MM_Y.Value)
            End If

            ' B takes the same span as A. Because its _markerBandWidth is 0, its cells overlap the
            ' strips rather than lying outside them.
            If btn_MarkerB.Checked Then
                _markerSpanX = _artworkWidth + (2 * nud_MM_X.Value)
                _markerSpanY = _artworkHeight + (2 * nud_MM_Y.Value)
            End If



            ' This is the spacing between markers on the far edge. nud_LMBottom counts both corner
            ' markers, so the span is split into nud_LMBottom − 1 gaps. The result is then rounded
            ' up to whole millimetres. Example: _markerSpanX 301 with 4 markers gives 301 / 3 =
            ' 100.33, so 101.
            _farEdgeSpacing = _markerSpanX / (nud_LMBottom.Value - 1)
            ' _roundedMarkerSpanY is the whole vertical span rounded up, not divided by any count. It is
            ' only shown in lbl_OdstepMarkeryY.
            _roundedMarkerSpanY = _markerSpanY
            ' Ceiling acts on the quotient, so the spacing becomes whole and the span may grow. A
            ' span that divides exactly, such as 300 / 3 = 100, is left as it is and the sheet
            ' does not widen. nud_LMBottom of 1 would make the divisor above zero.
            _farEdgeSpacing = Math.Ceiling(_farEdgeSpacing)
            ' _roundedMarkerSpanY is read only by the Y label below, so rounding it moves nothing
            ' on the sheet.
            _roundedMarkerSpanY = Math.Ceiling(_roundedMarkerSpanY)


            ' Across, the sheet width is rebuilt from the rounded spacing, and the artwork width
            ' is then worked back from it. This puts the outer markers exactly (count − 1) ×
            ' _farEdgeSpacing apart. Example for C, with nud_MarginesCzolowy 10, nud_MM_X 3,
            ' _markerLength 5 and a 290 mm artwork: _markerSpanX is 290 + 6 + 5 = 301. Four markers
            ' give a spacing of 101, so _pageWidth is 10 + 303 + 5 = 318. _artworkWidth then grows
            ' to 318 − 10 − 10 − 6 = 292. The two extra millimetres are split evenly around the
            ' imported page when it is placed.
            If btn_MarkerC.Checked Or btn_MarkerE.Checked Then
                _pageWidth = CSng(nud_MarginesCzolowy.Value) + (_farEdgeSpacing * (nud_LMBottom.Value - 1) + +_markerBandWidth)
                ' Both bands, the front margin and both strips are subtracted, so any surplus from
                ' the Ceiling step ends up in the artwork width. For C and E the right cell then
                ' starts exactly at nud_MarginesCzolowy + (count − 1) × spacing.
                _artworkWidth = _pageWidth - _markerBandWidth - _markerBandWidth - CSng(nud_MarginesCzolowy.Value) - CSng(nud_MM_X.Value) - CSng(nud_MM_X.Value)
            End If

            If btn_MarkerA.Checked Then
                ' For A the width is margin + one cell + (count − 1) × spacing. Example with
                ' margin 10, cell 5, nud_MM_X 3 and a 290 mm artwork: the span is 296, and 296 / 3
                ' = 98.67 rounds to 99, so _pageWidth is 10 + 5 + 297 = 312.
                _pageWidth = CSng(nud_MarginesCzolowy.Value + nud_DlugoscMarkera.Value) + (_farEdgeSpacing * (nud_LMBottom.Value - 1))
                ' Only one band is subtracted, so the artwork becomes 312 − 5 − 10 − 6 = 291. The
                ' right A cell then runs from 312 to 317, with its vertex at 312, exactly three
                ' spacings from the left vertex at 15.
                _artworkWidth = _pageWidth - _markerBandWidth - CSng(nud_MarginesCzolowy.Value) - CSng(nud_MM_X.Value) - CSng(nud_MM_X.Value)
            End If

            If btn_MarkerB.Checked Then
                ' B has no cell allowance. With the same inputs the span is 296, the spacing 99
                ' and _pageWidth 10 + 297 = 307.
                _pageWidth = CSng(nud_MarginesCzolowy.Value) + (_farEdgeSpacing * (nud_LMBottom.Value - 1))
                ' With _markerBandWidth 0 the artwork becomes 307 − 10 − 6 = 291, and the right
                ' strip ends exactly at 307, where the right B vertices sit.
                _artworkWidth = _pageWidth - _markerBandWidth - CSng(nud_MarginesCzolowy.Value) - CSng(nud_MM_X.Value) - CSng(nud_MM_X.Value)
            End If


            ' _markerSpanX is recomputed from the adjusted width. For A, B, C and E it now equals
            ' _farEdgeSpacing × (nud_LMBottom − 1) exactly, which is 303 in the example above.
            ' Marker D is in none of the branches above, so it keeps the whole-mm artwork width
            ' from the Math.Ceiling step.
            If btn_MarkerC.Checked Or btn_MarkerD.Checked Or btn_MarkerE.Checked Then
                _markerSpanX = _artworkWidth + (2 * nud_MM_X.Value) + _markerLength
            End If

            If btn_MarkerA.Checked Then
                ' For A the recomputed span is 291 + 6 = 297, three spacings of 99.
                _markerSpanX = _artworkWidth + (2 * nud_MM_X.Value)
            End If

            If btn_MarkerB.Checked Then
                ' B gives 297 as well, even though its sheet is narrower, because its vertices sit
                ' on the strip edges rather than one cell in.
                _markerSpanX = _artworkWidth + (2 * nud_MM_X.Value)
            End If


            ' This is the spacing for the near edge, which has nud_LMTop markers. It is not
            ' rounded, so marks there can fall on fractions of a millimetre. With a 303 mm span
            ' and 5 markers it is 75.75, giving marks at 75.75, 151.5 and 227.25. With equal
            ' counts on both edges it equals _farEdgeSpacing.
            _nearEdgeSpacing = _markerSpanX / (nud_LMTop.Value - 1)


            ' _cropX is the full sheet width: front margin, strip, band, artwork, strip, band and
            ' back margin. C example with nud_MarginesTylny 10: 10 + 3 + 5 + 292 + 3 + 5 + 10 =
            ' 328. For B both bands are 0.
            _cropX = CSng(nud_MarginesCzolowy.Value + nud_MM_X.Value) + _markerBandWidth + _artworkWidth + CSng(nud_MM_X.Value) + _markerBandWidth + CSng(nud_MarginesTylny.Value)

            ' _cropY uses nud_MarginesLP on both sides, so the sheet is symmetric top to bottom.
            ' With a 200 mm artwork and the C values it is 10 + 5 + 3 + 200 + 3 + 5 + 10 = 236.
            _cropY = CSng(nud_MarginesLP.Value) + _markerBandWidth + CSng(nud_MM_Y.Value) + _artworkHeight + CSng(nud_MM_Y.Value) + _markerBandWidth + CSng(nud_MarginesLP.Value)
            ' Only the two end margins are removed, which leaves bands, strips and artwork: 328 −
            ' 10 − 10 = 308 in the example.
            _overlayWidth = _cropX - CSng(nud_MarginesTylny.Value) - CSng(nud_MarginesCzolowy.Value)
            ' The same for the height: 236 − 10 − 10 = 216.
            _baseVerticalSize = _cropY - CSng(nud_MarginesLP.Value) - CSng(nud_MarginesLP.Value)


            ' The X label shows the rounded far-edge spacing (101 in the C example), not
            ' _nearEdgeSpacing.
            lbl_OdstepMarkeryX.Text = _farEdgeSpacing
            ' The Y label depends on nud_LMTop, not on any vertical marker count. When it is shown
            ' it holds the whole rounded vertical span.
            If nud_LMTop.Value > 0 Then
                lbl_OdstepMarkeryY.Text = _roundedMarkerSpanY
            Else
                lbl_OdstepMarkeryY.Text = "0"
            End If


            ' The window title gets the sheet size in millimetres, for example [328x236mm].
            Text = Messages.txtPloterownicaTytul & " [" & _cropX & "x" & _cropY & "mm]"
            ' 2.8346456692913384 is 72 / 25.4, the number of points in a millimetre, so the page
            ' measures exactly _cropX × _cropY mm. Every element below converts its millimetre
            ' values with the five-decimal factor 2.83464.
            p = New Page(_cropX * 2.8346456692913384,
                                       _cropY * 2.8346456692913384, 0)




            ' The millimetre grid comes first and only in the layout view, so every strip, guide
            ' and mark added later lies over it.
            If sb_siatkaMM.Value = True And _previewEnabled = False Then
                Rysuj_Siatke_mm(p, _cropX, _cropY)
            End If


            ' Portrait and landscape share the artwork-area origin and the silver background. They
            ' differ only in how the imported page is sized, anchored and turned.
            If _isLandscape = False Then

                '---Rysowanie tła-Lewe-obszar---------------------------
                '---------------dolny----------------------------------
                _artworkX = CSng(nud_MarginesCzolowy.Value) + _markerBandWidth + CSng(nud_MM_X.Value)

                ' _artworkX and _artworkY form the top-left of the artwork area, just inside the
                ' margin, band and one strip. In the C example that is 10 + 5 + 3 = 18 mm on both
                ' axes.
                _artworkY = CSng(nud_MarginesLP.Value) + _markerBandWidth + CSng(nud_MM_Y.Value)
                If _previewEnabled = False Then
                    ' The Silver rectangle covers _artworkWidth × _artworkHeight, the rounded and
                    ' possibly widened area, which can be larger than the crop drawn in preview.
                    p.Elements.Add(New PageElements.Rectangle(_artworkX * 2.83464, _
                                                              _artworkY * 2.83464, _
                                                              _artworkWidth * 2.83464, _
                                                              _artworkHeight * 2.83464, _
                                                              0, RgbColor.Silver))
                End If

                ' The imported page is centred in the artwork area. Across, it is shifted by half
                ' of what _artworkWidth exceeds _cropWidth, which is 1 mm in the example. Down, it
                ' is centred in the whole sheet height.
                Dim pozycjaX As Single = ((_artworkX) + ((_artworkWidth - _cropWidth) / 2)) * 2.83464
                ' The vertical layout is symmetric, so centring in the sheet also centres in the
                ' artwork area. A 199.4 mm crop gives (236 − 199.4) / 2 = 18.3, which is 0.3 mm
                ' below the area's top edge at 18.
                Dim pozycjaY As Single = ((_cropY - _cropHeight) / 2) * 2.83464

                ' The area takes page nud_Filepage of _filePath, converted to Integer by CInt, and
                ' is anchored at the centred position in points.
                Dim BB As New Merger.ImportedPageArea(_filePath, _
                                                      CInt(nud_Filepage.Value), _
                                                      pozycjaX, pozycjaY, 1)
                ' The area is given the unrounded crop size, not the artwork area size, which is
                ' why the centring offsets above are needed.
                BB.Width = _cropWidth * 2.83464
                BB.Height = _cropHeight * 2.83464


                ' The artwork appears only in preview. The layout view shows the silver rectangle
                ' in its place.
                If _previewEnabled = True Then
                    p.Elements.Add(BB)

                End If


                ' Angle 0 leaves the page upright, in contrast with the 90 used in the landscape
                ' branch.
                BB.Angle = 0

            End If


            If _isLandscape = True Then

                _artworkX = CSng(nud_MarginesCzolowy.Value) + _markerBandWidth + CSng(nud_MM_X.Value)

                _artworkY = CSng(nud_MarginesLP.Value) + _markerBandWidth + CSng(nud_MM_Y.Value)
                If _previewEnabled = False Then
                    p.Elements.Add(New PageElements.Rectangle(_artworkX * 2.83464, _
                                                              _artworkY * 2.83464, _
                                                              _artworkWidth * 2.83464, _
                                                              _artworkHeight * 2.83464, _
                                                              0, RgbColor.Silver))
                End If


                ' Landscape swaps width and height and sets the angle to 90. The anchor x is taken
                ' from the right edge of the artwork area (_artworkX + _artworkWidth), and the
                ' centring shift is subtracted there instead of added.
                Dim pozycjaX As Single = ((_artworkX) - ((_artworkWidth - _cropWidth) / 2) + _artworkWidth) * 2.83464
                ' Subtracting _cropWidth from the x anchor gives the portrait pozycjaX. With
                ' _artworkX 18, _artworkWidth 292 and _cropWidth 290, the anchor is 18 − 1 + 292 =
                ' 309, and 309 − 290 = 19, the same as 18 + 1 in portrait.
                Dim pozycjaY As Single = ((_cropY - _cropHeight) / 2) * 2.83464

                Dim BB As New Merger.ImportedPageArea(_filePath, _
                                                      CInt(nud_Filepage.Value), _
                                                      pozycjaX, pozycjaY, 1)
                ' Width takes _cropHeight and Height takes _cropWidth, because Angle below gives
                ' the area a quarter turn.
                BB.Width = _cropHeight * 2.83464
                BB.Height = _cropWidth * 2.83464


                If _previewEnabled = True Then
                    p.Elements.Add(BB)

                End If


                ' The 90-degree angle matches the swapped Width and Height set above.
                BB.Angle = 90
            End If


            '---------------lewy------------------------------------
            If _previewEnabled = False And nud_MarginesCzolowy.Value > 0 Then
                ' These are the layout-view strips, each drawn only when its size is above zero:
                ' LightSkyBlue for nud_MarginesCzolowy, Gold for the two nud_MM_X strips,
                ' SteelBlue for nud_MarginesTylny, DeepSkyBlue for nud_MarginesLP on both sides,
                ' and Orange for the two nud_MM_Y strips. Vertical strips are _artworkHeight high
                ' and horizontal ones _artworkWidth wide, so the corners and marker bands stay
                ' uncoloured.
                p.Elements.Add(New PageElements.Rectangle(0 * 2.83464, _
                                                          (CSng(nud_MarginesLP.Value) + _markerBandWidth + CSng(nud_MM_Y.Value)) * 2.83464, _
                                                          nud_MarginesCzolowy.Value * 2.83464, _
                                                          _artworkHeight * 2.83464, _
                                                          0, RgbColor.LightSkyBlue))
            End If

            '------------------------------------------------------------
            If _previewEnabled = False And nud_MM_X.Value > 0 Then
                ' The left Gold strip starts after the front margin and the left marker band and
                ' ends where the artwork area begins.
                p.Elements.Add(New PageElements.Rectangle((CSng(nud_MarginesCzolowy.Value) + _markerBandWidth) * 2.83464, _
                                                          (CSng(nud_MarginesLP.Value) + _markerBandWidth + CSng(nud_MM_Y.Value)) * 2.83464, _
                                                          nud_MM_X.Value * 2.83464, _
                                                          _artworkHeight * 2.83464, _
                                                          0, RgbColor.Gold))
            End If

            '--------------prawy-------------------------------------------------------------------
            If _previewEnabled = False And nud_MM_X.Value > 0 Then
                ' The right Gold strip starts at the artwork's right edge, so both strips together
                ' with the artwork span _markerSpanX minus any cell.
                p.Elements.Add(New PageElements.Rectangle((CSng(nud_MarginesCzolowy.Value) + _markerBandWidth + CSng(nud_MM_X.Value) + _artworkWidth) * 2.83464, _
                                                          (CSng(nud_MarginesLP.Value) + _markerBandWidth + CSng(nud_MM_Y.Value)) * 2.83464, _
                                                          nud_MM_X.Value * 2.83464, _
                                                          _artworkHeight * 2.83464, _
                                                          0, RgbColor.Gold))
            End If
            '-----------------------------------------------------------------------------------------
            If _previewEnabled = False And nud_MarginesTylny.Value > 0 Then
                ' The SteelBlue back margin starts after the right strip and the right band, and
                ' it ends at _cropX.
                p.Elements.Add(New PageElements.Rectangle((CSng(nud_MarginesCzolowy.Value) + _markerBandWidth + CSng(nud_MM_X.Value) + _artworkWidth + CSng(nud_MM_X.Value) + _markerBandWidth) * 2.83464, _
                                                          (CSng(nud_MarginesLP.Value) + _markerBandWidth + CSng(nud_MM_Y.Value)) * 2.83464, _
                                                          nud_MarginesTylny.Value * 2.83464, _
                                                          _artworkHeight * 2.83464, _
                                                          0, RgbColor.SteelBlue))
            End If


            'gora------------------------------------------------------------------------------
            If _previewEnabled = False And nud_MarginesLP.Value > 0 Then
                ' The near DeepSkyBlue margin starts at y 0 and, like all horizontal strips, only
                ' spans the artwork width.
                p.Elements.Add(New PageElements.Rectangle((CSng(nud_MarginesCzolowy.Value) + _markerBandWidth + CSng(nud_MM_X.Value)) * 2.83464, _
                                                        0 * 2.83464, _
                                                        _artworkWidth * 2.83464, _
                                                        nud_MarginesLP.Value * 2.83464, _
                                                        0, RgbColor.DeepSkyBlue))
            End If
            If _previewEnabled = False And nud_MM_Y.Value > 0 Then
                ' The near Orange strip lies between the near marker band and the artwork area.
                p.Elements.Add(New PageElements.Rectangle((CSng(nud_MarginesCzolowy.Value) + _markerBandWidth + CSng(nud_MM_X.Value)) * 2.83464, _
                                                          (CSng(nud_MarginesLP.Value) + _markerBandWidth) * 2.83464, _
                                                          _artworkWidth * 2.83464, _
                                                          nud_MM_Y.Value * 2.83464, _
                                                          0, RgbColor.Orange))
            End If


            If _previewEnabled = False And nud_MM_Y.Value > 0 Then
                ' The far Orange strip lies directly below the artwork area.
                p.Elements.Add(New PageElements.Rectangle((CSng(nud_MarginesCzolowy.Value) + _markerBandWidth + CSng(nud_MM_X.Value)) * 2.83464, _
                                                          (CSng(nud_MarginesLP.Value) + _markerBandWidth + CSng(nud_MM_Y.Value) + _artworkHeight) * 2.83464, _
                                                          _artworkWidth * 2.83464, _
                                                          nud_MM_Y.Value * 2.83464, _
                                                          0, RgbColor.Orange))
            End If

            'dol------------------------------------------------------------------------------------
            If _previewEnabled = False And nud_MarginesLP.Value > 0 Then
                ' The far DeepSkyBlue margin starts after the far band and ends at _cropY.
                p.Elements.Add(New PageElements.Rectangle((CSng(nud_MarginesCzolowy.Value) + _markerBandWidth + CSng(nud_MM_X.Value)) * 2.83464, _
                                                          (CSng(nud_MarginesLP.Value) + _markerBandWidth + CSng(nud_MM_Y.Value) + _artworkHeight + CSng(nud_MM_Y.Value) + _markerBandWidth) * 2.83464, _
                                                          _artworkWidth * 2.83464, _
                                                          nud_MarginesLP.Value * 2.83464, _
                                                          0, RgbColor.DeepSkyBlue))
            End If

            ' Half of nud_GruboscMarkera, already in points. A 1 mm mark gives about 1.417 pt.
            _halfMarkerThickness = (nud_GruboscMarkera.Value / 2) * 2.83464
            ' _scaleFactor is the inset that centres a nud_GruboscMarkera square in a cell of side
            ' _markerBandWidth. With 5 and 3 it is (5 − 3) / 2 = 1 mm. Only marker C uses it.
            _scaleFactor = (_markerBandWidth - nud_GruboscMarkera.Value) / 2

            '------------------ngormarker-Lewy-hajs---------------------------------------------------------

            If btn_MarkerD.Checked = True Then

                ' In the layout view a red frame is stroked along the same path as the D frame,
                ' with nud_DlugoscMarkera as its line width, so it covers the whole band. Example
                ' with margin 10, cell 5, nud_MM_X 3 and a 290 mm artwork: the frame runs from x
                ' 12.5 to 12.5 + 5 + 6 + 290 = 313.5, the centre of the right band 311–316.
                If _previewEnabled = False Then
                    p.Elements.Add(New PageElements.Rectangle((CDbl((nud_MarginesCzolowy.Value) + _markerLength / 2)) * 2.83464, _
                                                              (CDbl((nud_MarginesLP.Value) + _markerLength / 2)) * 2.83464, _
                                                              ((_markerBandWidth + CSng(nud_MM_X.Value) + _artworkWidth + CSng(nud_MM_X.Value))) * 2.83464, _
                                                              ((_markerBandWidth + CSng(nud_MM_Y.Value) + _artworkHeight + CSng(nud_MM_Y.Value))) * 2.83464, RgbColor.Red, (CDbl(nud_DlugoscMarkera.Value)) * 2.83464))
                End If

                ' Marker D is a single frame, not separate marks. Its edges run through the middle
                ' of the marker bands. x starts at nud_MarginesCzolowy + _markerLength / 2 and spans
                ' _markerBandWidth + 2 × nud_MM_X + _artworkWidth, which ends at the centre of the right
                ' band; y follows the same pattern. D gets no corner marks or intermediate marks.
                p.Elements.Add(New PageElements.Rectangle((CDbl((nud_MarginesCzolowy.Value) + _markerLength / 2)) * 2.83464, _
                                                          (CDbl((nud_MarginesLP.Value) + _markerLength / 2)) * 2.83464, _
                                                          ((_markerBandWidth + CSng(nud_MM_X.Value) + _artworkWidth + CSng(nud_MM_X.Value))) * 2.83464, _
                                                          ((_markerBandWidth + CSng(nud_MM_Y.Value) + _artworkHeight + CSng(nud_MM_Y.Value))) * 2.83464, _
                                                          _markerColor, CDbl((nud_GruboscMarkera.Value)) * 2.83464))

            End If


            'nnndol+lewy
            If nud_LMTop.Value >= 1 Then
                ' Corner markers: nud_LMTop of 1 or more draws the near-left corner, and more than
                ' 1 also draws the near-right corner. nud_LMBottom does the same for the far edge
                ' below. Each red square is the _markerLength cell, shown only in the layout view.
                If btn_MarkerA.Checked = True Or _
                btn_MarkerB.Checked = True Or _
                btn_MarkerC.Checked = True Then


                    ' The red guide for the near-left corner is the _markerLength square at
                    ' (nud_MarginesCzolowy, nud_MarginesLP), shared by A, B and C.
                    If _previewEnabled = False Then
                        p.Elements.Add(New PageElements.Rectangle((CDbl(nud_MarginesCzolowy.Value)) * 2.83464, _
                                                                  (CDbl(nud_MarginesLP.Value)) * 2.83464, _
                                                                  ((CDbl(_markerLength))) * 2.83464, _
                                                                  ((CDbl(_markerLength))) * 2.83464, 0, RgbColor.Red))
                    End If

                    If btn_MarkerA.Checked = True Then

                        ' An A corner is an L whose vertex sits at the corner of the cell facing
                        ' the artwork. Here that is (nud_MarginesCzolowy + _markerLength,
                        ' nud_MarginesLP + _markerLength), with legs of _markerLength.
                        Dim ZawilecPoszarpanaPolka = New PageElements.Path(CDbl((nud_MarginesCzolowy.Value) + _markerLength) * 2.83464, _
                                                                           (CDbl(nud_MarginesLP.Value)) * 2.83464, _
                                                                           _markerColor, Nothing, CDbl(nud_GruboscMarkera.Value) * 2.83464, LineStyle.Solid, False)
                        ' The path starts at the top of the cell's right side, runs down to the
                        ' vertex and then left along the cell's bottom. It is left open, and no
                        ' fill is given.
                        ZawilecPoszarpanaPolka.SubPaths.Add(New PageElements.LineSubPath(CDbl((nud_MarginesCzolowy.Value) + _markerLength) * 2.83464, _
                                                                                        CDbl((nud_MarginesLP.Value) + _markerLength) * 2.83464))
                        ZawilecPoszarpanaPolka.SubPaths.Add(New PageElements.LineSubPath(CDbl((nud_MarginesCzolowy.Value)) * 2.83464, _
                                                                                        CDbl((nud_MarginesLP.Value) + _markerLength) * 2.83464))

                        p.Elements.Add(ZawilecPoszarpanaPolka)
                    End If

                    If btn_MarkerB.Checked = True Then

                        ' B's near-left L runs up the left side of the cell and then right along
                        ' its top. Its vertex is the outer corner (nud_MarginesCzolowy,
                        ' nud_MarginesLP). With no band, that is also the outer corner of the
                        ' frame the strips form.
                        Dim ZawilecPoszarpanaPolka = New PageElements.Path(CDbl((nud_MarginesCzolowy.Value)) * 2.83464, _
                                                                CDbl((nud_MarginesLP.Value) + _markerLength) * 2.83464, _
                                                                _markerColor, Nothing, CDbl(nud_GruboscMarkera.Value) * 2.83464, LineStyle.Solid, False)
                        ZawilecPoszarpanaPolka.SubPaths.Add(New PageElements.LineSubPath(CDbl((nud_MarginesCzolowy.Value)) * 2.83464, _
                                                                                        CDbl((nud_MarginesLP.Value)) * 2.83464))
                        ZawilecPoszarpanaPolka.SubPaths.Add(New PageElements.LineSubPath(CDbl((nud_MarginesCzolowy.Value) + _markerLength) * 2.83464, _
                                                                                       CDbl((nud_MarginesLP.Value)) * 2.83464))
                        p.Elements.Add(ZawilecPoszarpanaPolka)
                    End If

                    'MARKER C
                    If btn_MarkerC.Checked = True Then
                        ' The C mark is a filled square nud_GruboscMarkera on a side, inset by
                        ' _scaleFactor. With margin 10, cell 5 and thickness 3 it spans 11 to 14
                        ' on both axes.
                        p.Elements.Add(New PageElements.Rectangle((CSng(nud_MarginesCzolowy.Value) + _scaleFactor) * 2.83464, _
                                                                  (CSng(nud_MarginesLP.Value) + _scaleFactor) * 2.83464, _
                                                                  CDbl(nud_GruboscMarkera.Value) * 2.83464, _
                                                                  CDbl(nud_GruboscMarkera.Value) * 2.83464, _
                                                                  0, _markerColor))
                    End If
                End If


                '-----------E-----------------------------------------------------
                If btn_MarkerE.Checked = True Then

                    If _previewEnabled = False Then
                        ' In the layout view a red circle of radius _markerLength / 2 fills the cell.
                        ' The mark itself is a filled circle of radius nud_GruboscMarkera / 2 at
                        ' the cell centre.
                        p.Elements.Add(New PageElements.Circle((CDbl((nud_MarginesCzolowy.Value) + _markerLength / 2)) * 2.83464, _
                                                               (CDbl((nud_MarginesLP.Value) + _markerLength / 2)) * 2.83464, _
                                                               (CDbl(_markerLength / 2)) * 2.83464, RgbColor.Red, RgbColor.Red, 0))
                    End If

                    ' _markerColor is used for both outline and fill, and the radius is half of
                    ' nud_GruboscMarkera, so a 3 mm setting gives a 3 mm dot.
                    p.Elements.Add(New PageElements.Circle((CDbl((nud_MarginesCzolowy.Value) + _markerLength / 2)) * 2.83464, _
                                                               (CDbl((nud_MarginesLP.Value) + _markerLength / 2)) * 2.83464, _
                                                               (CDbl(nud_GruboscMarkera.Value / 2)) * 2.83464, _markerColor, _markerColor, 0))

                End If
            End If

            '-------------------------------------------------------------------------------------


            If nud_LMTop.Value > 1 Then
                ' A and C share the right cell that starts after the right strip. B places its own
                ' right cell one cell further in, in the block below.
                If btn_MarkerA.Checked = True Or _
               btn_MarkerC.Checked = True Then

                    If _previewEnabled = False Then
                        ' The right cells start at nud_MarginesCzolowy + _markerBandWidth + 2 × nud_MM_X +
                        ' _artworkWidth. In the example that is 10 + 5 + 6 + 292 = 313, exactly 3 ×
                        ' 101 from the left cell at 10.
                        p.Elements.Add(New PageElements.Rectangle((CSng(nud_MarginesCzolowy.Value) + _markerBandWidth + CSng(nud_MM_X.Value) + _artworkWidth + CSng(nud_MM_X.Value)) * 2.83464, _
                                                                  (CDbl(nud_MarginesLP.Value)) * 2.83464, _
                                                                  ((CDbl(_markerLength))) * 2.83464, _
                                                                  ((CDbl(_markerLength))) * 2.83464, 0, RgbColor.Red))

                    End If


                    If btn_MarkerA.Checked = True Then

                        ' The A vertex is at the inner corner of the right cell, which is its left
                        ' side at nud_MarginesLP + _markerLength.
                        Dim ZawilecPoszarpanaPolka = New PageElements.Path((CSng(nud_MarginesCzolowy.Value) + _markerBandWidth + CSng(nud_MM_X.Value) + _artworkWidth + CSng(nud_MM_X.Value)) * 2.83464, _
                                                                           (CDbl(nud_MarginesLP.Value)) * 2.83464, _
                                                                           _markerColor, Nothing, CDbl(nud_GruboscMarkera.Value) * 2.83464, LineStyle.Solid, False)
                        ' The path runs down the cell's left side to the vertex and then right
                        ' along the side facing the artwork.
                        ZawilecPoszarpanaPolka.SubPaths.Add(New PageElements.LineSubPath((CSng(nud_MarginesCzolowy.Value) + _markerBandWidth + CSng(nud_MM_X.Value) + _artworkWidth + CSng(nud_MM_X.Value)) * 2.83464, _
                                                                                        CDbl((nud_MarginesLP.Value) + _markerLength) * 2.83464))
                        ZawilecPoszarpanaPolka.SubPaths.Add(New PageElements.LineSubPath((CSng(nud_MarginesCzolowy.Value) + _markerBandWidth + CSng(nud_MM_X.Value) + _artworkWidth + CSng(nud_MM_X.Value) + _markerLength) * 2.83464, _
                                                                                        CDbl((nud_MarginesLP.Value) + _markerLength) * 2.83464))

                        p.Elements.Add(ZawilecPoszarpanaPolka)
                    End If

                    If btn_MarkerC.Checked = True Then
                        ' The C square sits in the right cell with the same inset: 313 + 1 = 314
                        ' to 317 across in the C example.
                        p.Elements.Add(New PageElements.Rectangle((CSng(nud_MarginesCzolowy.Value) + _markerBandWidth + CSng(nud_MM_X.Value) + _artworkWidth + CSng(nud_MM_X.Value) + _scaleFactor) * 2.83464, _
                                                                  (CSng(nud_MarginesLP.Value) + _scaleFactor) * 2.83464, _
                                                                  CDbl(nud_GruboscMarkera.Value) * 2.83464, _
                                                                  CDbl(nud_GruboscMarkera.Value) * 2.83464, _
                                                                  0, _markerColor))
                    End If
                End If

                '--------------------------------------------------------------------
                If btn_MarkerB.Checked = True Then
                    'Bbb
                    If _previewEnabled = False Then
                        ' B has no band, so its right cell is pulled back one nud_DlugoscMarkera
                        ' from the end of the right strip. In the B example it spans 302 to 307.
                        p.Elements.Add(New PageElements.Rectangle((CSng(nud_MarginesCzolowy.Value) + _markerBandWidth + CSng(nud_MM_X.Value) + _artworkWidth + CSng(nud_MM_X.Value) - CSng(nud_DlugoscMarkera.Value)) * 2.83464, _
                                                                  (CDbl(nud_MarginesLP.Value)) * 2.83464, _
                                                                  ((CDbl(_markerLength))) * 2.83464, _
                                                                  ((CDbl(_markerLength))) * 2.83464, 0, RgbColor.Red))
                    End If

                    If btn_MarkerB.Checked = True Then

                        ' The path starts at the cell's top-left, runs right to the vertex at the
                        ' strip corner (307 in the B example) and then down the cell's right side.
                        Dim ZawilecPoszarpanaPolka = New PageElements.Path((CSng(nud_MarginesCzolowy.Value) + _markerBandWidth + CSng(nud_MM_X.Value) + _artworkWidth + CSng(nud_MM_X.Value) - CSng(nud_DlugoscMarkera.Value)) * 2.83464, _
                                                                           (CDbl(nud_MarginesLP.Value)) * 2.83464, _
                                                                          _markerColor, Nothing, CDbl(nud_GruboscMarkera.Value) * 2.83464, LineStyle.Solid, False)

                        ZawilecPoszarpanaPolka.SubPaths.Add(New PageElements.LineSubPath((CSng(nud_MarginesCzolowy.Value) + _markerBandWidth + CSng(nud_MM_X.Value) + _artworkWidth + CSng(nud_MM_X.Value) - CSng(nud_DlugoscMarkera.Value) + _markerLength) * 2.83464, _
                                                                                            CDbl((nud_MarginesLP.Value)) * 2.83464))
                        ZawilecPoszarpanaPolka.SubPaths.Add(New PageElements.LineSubPath((CSng(nud_MarginesCzolowy.Value) + _markerBandWidth + CSng(nud_MM_X.Value) + _artworkWidth + CSng(nud_MM_X.Value) - CSng(nud_DlugoscMarkera.Value) + _markerLength) * 2.83464, _
                                                                                       CDbl((nud_MarginesLP.Value) + _markerLength) * 2.83464))
                        p.Elements.Add(ZawilecPoszarpanaPolka)
                    End If

                End If
                '-----------E---------------------------------------------------
                If btn_MarkerE.Checked = True Then


                    If _previewEnabled = False Then
                        ' The E right-cell centre lies half a cell past the start of the right
                        ' cell: 313 + 2.5 = 315.5 in the C/E example.
                        p.Elements.Add(New PageElements.Circle((CSng(nud_MarginesCzolowy.Value) + _markerBandWidth + CSng(nud_MM_X.Value) + _artworkWidth + CSng(nud_MM_X.Value) + (CDbl(_markerLength / 2))) * 2.83464, _
                                                               (CDbl((nud_MarginesLP.Value) + _markerLength / 2)) * 2.83464, _
                                                               (CDbl(_markerLength / 2)) * 2.83464, RgbColor.Red, RgbColor.Red, 0))
                    End If

                    p.Elements.Add(New PageElements.Circle((CSng(nud_MarginesCzolowy.Value) + _markerBandWidth + CSng(nud_MM_X.Value) + _artworkWidth + CSng(nud_MM_X.Value) + (CDbl(_markerLength / 2))) * 2.83464, _
                                                               (CDbl((nud_MarginesLP.Value) + _markerLength / 2)) * 2.83464, _
                                                               (CDbl(nud_GruboscMarkera.Value / 2)) * 2.83464, _markerColor, _markerColor, 0))

                End If
            End If


            'GOR+DOL
            If nud_LMBottom.Value >= 1 Then
                ' The far-edge corners depend only on nud_LMBottom, so the near and far edges can
                ' show their corners independently of each other.
                If btn_MarkerA.Checked = True Or _
                 btn_MarkerC.Checked = True Then

                    '-----------------------bkGORA-hajs-------------------------------------------------------------

                    If _previewEnabled = False Then
                        ' Far-edge cells start at y = nud_MarginesLP + _markerBandWidth + 2 × nud_MM_Y +
                        ' _artworkHeight, just past the far Orange strip.
                        p.Elements.Add(New PageElements.Rectangle((CDbl(nud_MarginesCzolowy.Value)) * 2.83464, _
                                                                  (CSng(nud_MarginesLP.Value) + _markerBandWidth + CSng(nud_MM_Y.Value) + _artworkHeight + CSng(nud_MM_Y.Value)) * 2.83464, _
                                                                  ((CDbl(_markerLength))) * 2.83464, _
                                                                  ((CDbl(_markerLength))) * 2.83464, 0, RgbColor.Red))
                    End If

                    If btn_MarkerA.Checked = True Then

                        ' The path runs along the top of the far cell to the vertex at
                        ' (nud_MarginesCzolowy + _markerLength, far cell top) and then down its
                        ' right side, so the vertex again faces the artwork.
                        Dim ZawilecPoszarpanaPolka = New PageElements.Path((CDbl(nud_MarginesCzolowy.Value)) * 2.83464, _
                                                                           (CSng(nud_MarginesLP.Value) + _markerBandWidth + CSng(nud_MM_Y.Value) + _artworkHeight + CSng(nud_MM_Y.Value)) * 2.83464, _
                                                                           _markerColor, Nothing, nud_GruboscMarkera.Value * 2.83464, LineStyle.Solid, False)
                        ZawilecPoszarpanaPolka.SubPaths.Add(New PageElements.LineSubPath((CDbl(nud_MarginesCzolowy.Value + _markerLength)) * 2.83464, _
                                                                                        (CSng(nud_MarginesLP.Value) + _markerBandWidth + CSng(nud_MM_Y.Value) + _artworkHeight + CSng(nud_MM_Y.Value)) * 2.83464))
                        ZawilecPoszarpanaPolka.SubPaths.Add(New PageElements.LineSubPath((CDbl(nud_MarginesCzolowy.Value + _markerLength)) * 2.83464, _
                                                                                        (CSng(nud_MarginesLP.Value) + _markerBandWidth + CSng(nud_MM_Y.Value) + _artworkHeight + CSng(nud_MM_Y.Value) + _markerLength) * 2.83464))
                        p.Elements.Add(ZawilecPoszarpanaPolka)
                    End If


                    If btn_MarkerC.Checked = True Then


                        ' The far cell's top is just past the far strip. In the C example that is
                        ' 10 + 5 + 3 + 200 + 3 = 221, so this square spans 222 to 225 down.
                        p.Elements.Add(New PageElements.Rectangle((CSng(nud_MarginesCzolowy.Value) + _scaleFactor) * 2.83464, _
                                                                  (nud_MarginesLP.Value + _markerBandWidth + CSng(nud_MM_Y.Value) + _artworkHeight + CSng(nud_MM_Y.Value) + _scaleFactor) * 2.83464, _
                                                                  (nud_GruboscMarkera.Value) * 2.83464, _
                                                                  (nud_GruboscMarkera.Value) * 2.83464, _
                                                                  0, _markerColor))
                    End If
                End If
                '--------------------------------------------------------------------
                If btn_MarkerB.Checked = True Then
                    'dBB
                    If _previewEnabled = False Then
                        ' B's far cell is pulled up one nud_DlugoscMarkera so that it ends on the
                        ' outer edge of the far strip. With nud_MarginesLP 10, nud_MM_Y 3 and a
                        ' 200 mm artwork it spans 211 to 216.
                        p.Elements.Add(New PageElements.Rectangle((CDbl(nud_MarginesCzolowy.Value)) * 2.83464, _
                                                                  (CDbl(CSng(nud_MarginesLP.Value) + _markerBandWidth + CSng(nud_MM_Y.Value) + _artworkHeight + CSng(nud_MM_Y.Value) - CSng(nud_DlugoscMarkera.Value))) * 2.83464, _
                                                                  ((CDbl(_markerLength))) * 2.83464, _
                                                                  ((CDbl(_markerLength))) * 2.83464, _
                                                                  0, RgbColor.Red))
                    End If


                    If btn_MarkerB.Checked = True Then


                        ' The path runs down the cell's left side to its bottom-left corner, which
                        ' is the vertex at the sheet's outer strip corner, and then right along
                        ' the bottom.
                        Dim ZawilecPoszarpanaPolka = New PageElements.Path((CDbl(nud_MarginesCzolowy.Value)) * 2.83464, _
                                                                           (CDbl(CSng(nud_MarginesLP.Value) + _markerBandWidth + CSng(nud_MM_Y.Value) + _artworkHeight + CSng(nud_MM_Y.Value) - CSng(nud_DlugoscMarkera.Value))) * 2.83464, _
                                                                          _markerColor, Nothing, CDbl(nud_GruboscMarkera.Value) * 2.83464, LineStyle.Solid, False)

                        ZawilecPoszarpanaPolka.SubPaths.Add(New PageElements.LineSubPath((CDbl(nud_MarginesCzolowy.Value)) * 2.83464, _
                                                                                        (CDbl(CSng(nud_MarginesLP.Value) + _markerBandWidth + CSng(nud_MM_Y.Value) + _artworkHeight + CSng(nud_MM_Y.Value) - CSng(nud_DlugoscMarkera.Value) + _markerLength)) * 2.83464))
                        ZawilecPoszarpanaPolka.SubPaths.Add(New PageElements.LineSubPath((CDbl(nud_MarginesCzolowy.Value + _markerLength)) * 2.83464, _
                                                                                        (CDbl(CSng(nud_MarginesLP.Value) + _markerBandWidth + CSng(nud_MM_Y.Value) + _artworkHeight + CSng(nud_MM_Y.Value) - CSng(nud_DlugoscMarkera.Value) + _markerLength)) * 2.83464))
                        p.Elements.Add(ZawilecPoszarpanaPolka)
                    End If

                End If
                '-----------E---------------------------------------------------
                If btn_MarkerE.Checked = True Then

                    If _previewEnabled = False Then
                        ' The E circle sits in the far cell, half a cell below the far strip: 221
                        ' + 2.5 = 223.5 in the C/E example.
                        p.Elements.Add(New PageElements.Circle((CDbl(nud_MarginesCzolowy.Value) + (CDbl(_markerLength / 2))) * 2.83464, _
                                                               (CDbl((nud_MarginesLP.Value) + _markerBandWidth + CSng(nud_MM_Y.Value) + _artworkHeight + CSng(nud_MM_Y.Value) + _markerLength / 2)) * 2.83464, _
                                                               (CDbl(_markerLength / 2)) * 2.83464, RgbColor.Red, RgbColor.Red, 0))
                    End If

                    p.Elements.Add(New PageElements.Circle((CDbl((nud_MarginesCzolowy.Value) + _markerLength / 2)) * 2.83464, _
                                                             (CDbl((nud_MarginesLP.Value) + _markerBandWidth + CSng(nud_MM_Y.Value) + _artworkHeight + CSng(nud_MM_Y.Value) + _markerLength / 2)) * 2.83464, _
                                                             (CDbl(nud_GruboscMarkera.Value / 2)) * 2.83464, _markerColor, _markerColor, 0))

                End If
            End If

            ' The far-right corner needs more than one far-edge marker, in the same way as the
            ' near-right corner needs nud_LMTop above 1.
            If (nud_LMBottom.Value) > 1 Then
                If btn_MarkerA.Checked = True Or _
                btn_MarkerC.Checked = True Then
                    'ddddgbd
                    If _previewEnabled = False Then
                        ' This cell uses both the right x offset and the far y offset. In the C
                        ' example it starts at (313, 221).
                        p.Elements.Add(New PageElements.Rectangle((CSng(nud_MarginesCzolowy.Value) + _markerBandWidth + CSng(nud_MM_X.Value) + _artworkWidth + CSng(nud_MM_X.Value)) * 2.83464, _
                                                                  (CSng(nud_MarginesLP.Value) + _markerBandWidth + CSng(nud_MM_Y.Value) + _artworkHeight + CSng(nud_MM_Y.Value)) * 2.83464, _
                                                                  ((CDbl(_markerLength))) * 2.83464, _
                                                                  ((CDbl(_markerLength))) * 2.83464, 0, RgbColor.Red))
                    End If


                    If btn_MarkerA.Checked = True Then


                        ' The path starts at the cell's bottom-left, goes up to the vertex at its
                        ' top-left and then right along its top.
                        Dim ZawilecPoszarpanaPolka = New PageElements.Path((CSng(nud_MarginesCzolowy.Value) + _markerBandWidth + CSng(nud_MM_X.Value) + _artworkWidth + CSng(nud_MM_X.Value)) * 2.83464, _
                                                                           (CSng(nud_MarginesLP.Value) + _markerBandWidth + CSng(nud_MM_Y.Value) + _artworkHeight + CSng(nud_MM_Y.Value) + _markerLength) * 2.83464, _
                                                                           _markerColor, Nothing, CDbl(nud_GruboscMarkera.Value) * 2.83464, LineStyle.Solid, False)
                        ZawilecPoszarpanaPolka.SubPaths.Add(New PageElements.LineSubPath((CSng(nud_MarginesCzolowy.Value) + _markerBandWidth + CSng(nud_MM_X.Value) + _artworkWidth + CSng(nud_MM_X.Value)) * 2.83464, _
                                                                                        (CSng(nud_MarginesLP.Value) + _markerBandWidth + CSng(nud_MM_Y.Value) + _artworkHeight + CSng(nud_MM_Y.Value)) * 2.83464))
                        ZawilecPoszarpanaPolka.SubPaths.Add(New PageElements.LineSubPath((CSng(nud_MarginesCzolowy.Value) + _markerBandWidth + CSng(nud_MM_X.Value) + _artworkWidth + CSng(nud_MM_X.Value) + _markerLength) * 2.83464, _
                                                                                        (CSng(nud_MarginesLP.Value) + _markerBandWidth + CSng(nud_MM_Y.Value) + _artworkHeight + CSng(nud_MM_Y.Value)) * 2.83464))
                        p.Elements.Add(ZawilecPoszarpanaPolka)
                    End If

                    If btn_MarkerC.Checked = True Then
                        ' The C square sits in the far-right cell with the same _scaleFactor inset
                        ' on both axes.
                        p.Elements.Add(New PageElements.Rectangle((CSng(nud_MarginesCzolowy.Value) + _markerBandWidth + CSng(nud_MM_X.Value) + _artworkWidth + CSng(nud_MM_X.Value) + _scaleFactor) * 2.83464, _
                                                                  (CSng(nud_MarginesLP.Value) + _markerBandWidth + CSng(nud_MM_Y.Value) + _artworkHeight + CSng(nud_MM_Y.Value) + _scaleFactor) * 2.83464, _
                                                                  (CDbl(nud_GruboscMarkera.Value)) * 2.83464, _
                                                                  (CDbl(nud_GruboscMarkera.Value)) * 2.83464, _
                                                                  0, _markerColor))
                    End If

                End If
                '----------------------------------------------------------------------------------------------
                If btn_MarkerB.Checked = True Then
                    'bkdddGBD
                    If _previewEnabled = False Then
                        ' B's far-right cell is pulled in one cell on both axes, so its
                        ' bottom-right corner is the outer strip corner, (307, 216) in the B
                        ' example.
                        p.Elements.Add(New PageElements.Rectangle((CSng(nud_MarginesCzolowy.Value) + _markerBandWidth + CSng(nud_MM_X.Value) + _artworkWidth + CSng(nud_MM_X.Value) - CSng(nud_DlugoscMarkera.Value)) * 2.83464, _
                                                                  (CSng(nud_MarginesLP.Value) + _markerBandWidth + CSng(nud_MM_Y.Value) + _artworkHeight + CSng(nud_MM_Y.Value) - CSng(nud_DlugoscMarkera.Value)) * 2.83464, _
                                                                  (CDbl(_markerLength)) * 2.83464, _
                                                                  (CDbl(_markerLength)) * 2.83464, _
                                                                  0, RgbColor.Red))
                    End If


                    If btn_MarkerB.Checked = True Then

                        ' The path starts at the cell's top-right, runs down to the vertex at its
                        ' bottom-right and then left along the bottom edge.
                        Dim ZawilecPoszarpanaPolka = New PageElements.Path((CSng(nud_MarginesCzolowy.Value) + _markerBandWidth + CSng(nud_MM_X.Value) + _artworkWidth + CSng(nud_MM_X.Value)) * 2.83464, _
                                                                           (CSng(nud_MarginesLP.Value) + _markerBandWidth + CSng(nud_MM_Y.Value) + _artworkHeight + CSng(nud_MM_Y.Value) - CSng(nud_DlugoscMarkera.Value)) * 2.83464, _
                                                                          _markerColor, Nothing, (nud_GruboscMarkera.Value) * 2.83464, LineStyle.Solid, False)

                        ZawilecPoszarpanaPolka.SubPaths.Add(New PageElements.LineSubPath((CSng(nud_MarginesCzolowy.Value) + _markerBandWidth + CSng(nud_MM_X.Value) + _artworkWidth + CSng(nud_MM_X.Value)) * 2.83464, _
                                                                                        (CDbl(CSng(nud_MarginesLP.Value) + _markerBandWidth + CSng(nud_MM_Y.Value) + _artworkHeight + CSng(nud_MM_Y.Value) - CSng(nud_DlugoscMarkera.Value) + _markerLength)) * 2.83464))
                        ZawilecPoszarpanaPolka.SubPaths.Add(New PageElements.LineSubPath(CDbl(CSng(nud_MarginesCzolowy.Value) + _markerBandWidth + CSng(nud_MM_X.Value) + _artworkWidth + CSng(nud_MM_X.Value) - _markerLength) * 2.83464, _
                                                                                        (CDbl(CSng(nud_MarginesLP.Value) + _markerBandWidth + CSng(nud_MM_Y.Value) + _artworkHeight + CSng(nud_MM_Y.Value) - CSng(nud_DlugoscMarkera.Value) + _markerLength)) * 2.83464))
                        p.Elements.Add(ZawilecPoszarpanaPolka)

                    End If

                End If
                '-----------E---------------------------------------------------
                If btn_MarkerE.Checked = True Then

                    If _previewEnabled = False Then
                        ' The E circle is centred in the cell at the right and far offsets,
                        ' (315.5, 223.5) in the C/E example.
                        p.Elements.Add(New PageElements.Circle((CSng(nud_MarginesCzolowy.Value) + _markerBandWidth + CSng(nud_MM_X.Value) + _artworkWidth + CSng(nud_MM_X.Value) + (CDbl(_markerLength / 2))) * 2.83464, _
                                                               (CSng(nud_MarginesLP.Value) + _markerBandWidth + CSng(nud_MM_Y.Value) + _artworkHeight + CSng(nud_MM_Y.Value) + (CDbl(_markerLength / 2))) * 2.83464, _
                                                               (CDbl(_markerLength / 2)) * 2.83464, RgbColor.Red, RgbColor.Red, 0))
                    End If

                    p.Elements.Add(New PageElements.Circle((CSng(nud_MarginesCzolowy.Value) + _markerBandWidth + CSng(nud_MM_X.Value) + _artworkWidth + CSng(nud_MM_X.Value) + (CDbl(_markerLength / 2))) * 2.83464, _
                                                               (CSng(nud_MarginesLP.Value) + _markerBandWidth + CSng(nud_MM_Y.Value) + _artworkHeight + CSng(nud_MM_Y.Value) + (CDbl(_markerLength / 2))) * 2.83464, _
                                                               (CDbl(nud_GruboscMarkera.Value / 2)) * 2.83464, _markerColor, _markerColor, 0))

                End If


            End If
            '--------------------------------------------------------------------------------------------------
            '-----------------------------------------------------------------
            '-dlugosc juz jest--------------------------------------------------------------------------------
            i = 0
            ' These are the intermediate markers on the far edge. nud_LMBottom includes the two
            ' corners, so only nud_LMBottom − 2 are drawn here, at multiples of _farEdgeSpacing from
            ' nud_MarginesCzolowy. Example: 4 markers at 101 mm give i = 1 and 2, at 101 and 202.
            ' With 2 or fewer markers the loop is skipped.
            If Not nud_LMBottom.Value <= 2 Then
                ' The bound is taken once when the loop starts. With nud_LMBottom at 5 this runs
                ' for i = 1, 2 and 3.
                For i = 1 To nud_LMBottom.Value - 2
                    ' Each shape is tested on its own for every i, so the loop body draws
                    ' whichever of A, B, C and E is checked.
                    If btn_MarkerA.Checked = True Then


                        ' A intermediates are T shapes. The stem sits at nud_MarginesCzolowy +
                        ' _farEdgeSpacing × i + _markerLength, in line with the corner A vertices. The
                        ' bar lies on the side of the cell facing the artwork and is centred on
                        ' the stem. It is _markerLength wide here, or twice that when
                        ' sb_MarkeryPosrednieDlugie is on.
                        If sb_MarkeryPosrednieDlugie.Value = False Then
                            If _previewEnabled = False Then
                                ' The short-bar guide is shifted half a cell right of the spacing
                                ' multiple, so it is centred on the stem at + _markerLength.
                                p.Elements.Add(New PageElements.Rectangle((CSng(nud_MarginesCzolowy.Value) + (_farEdgeSpacing * i) + _markerLength / 2) * 2.83464, _
                                                                          (CSng(nud_MarginesLP.Value) + _markerBandWidth + CSng(nud_MM_Y.Value) + _artworkHeight + CSng(nud_MM_Y.Value)) * 2.83464, _
                                                                          ((CDbl(_markerLength))) * 2.83464, _
                                                                          ((CDbl(_markerLength))) * 2.83464, 0, RgbColor.Red))
                            End If


                            ' In the A example (margin 10, spacing 99, cell 5) the bar at i = 1
                            ' runs from 111.5 to 116.5 mm across, with the stem at 114.
                            p.Elements.Add(New PageElements.Line((CSng(nud_MarginesCzolowy.Value) + (_farEdgeSpacing * i) + _markerLength / 2) * 2.83464, _
                                                                 (CSng(nud_MarginesLP.Value) + _markerBandWidth + CSng(nud_MM_Y.Value) + _artworkHeight + CSng(nud_MM_Y.Value)) * 2.83464, _
                                                                 (CSng(nud_MarginesCzolowy.Value) + (_farEdgeSpacing * i) + _markerLength + _markerLength / 2) * 2.83464, _
                                                                 (CSng(nud_MarginesLP.Value) + _markerBandWidth + CSng(nud_MM_Y.Value) + _artworkHeight + CSng(nud_MM_Y.Value)) * 2.83464, _
                                                                 CDbl(nud_GruboscMarkera.Value) * 2.83464, _markerColor))
                        End If


                        ' In this variant the bar starts at the cell start and is 2 × _markerLength
                        ' long, so it stays centred on the stem at + _markerLength. The red guide
                        ' widens to match.
                        If sb_MarkeryPosrednieDlugie.Value = True Then
                            If _previewEnabled = False Then
                                p.Elements.Add(New PageElements.Rectangle((CSng(nud_MarginesCzolowy.Value) + (_farEdgeSpacing * i)) * 2.83464, _
                                                                          (CSng(nud_MarginesLP.Value) + _markerBandWidth + CSng(nud_MM_Y.Value) + _artworkHeight + CSng(nud_MM_Y.Value)) * 2.83464, _
                                                                          ((CDbl(2 * _markerLength))) * 2.83464, _
                                                                          ((CDbl(_markerLength))) * 2.83464, 0, RgbColor.Red))
                            End If


                            ' In the same example the long bar runs from 109 to 119 around the
                            ' stem at 114.
                            p.Elements.Add(New PageElements.Line((CSng(nud_MarginesCzolowy.Value) + (_farEdgeSpacing * i)) * 2.83464, _
                                                                 (CSng(nud_MarginesLP.Value) + _markerBandWidth + CSng(nud_MM_Y.Value) + _artworkHeight + CSng(nud_MM_Y.Value)) * 2.83464, _
                                                                 (CSng(nud_MarginesCzolowy.Value) + (_farEdgeSpacing * i) + _markerLength + _markerLength) * 2.83464, _
                                                                 (CSng(nud_MarginesLP.Value) + _markerBandWidth + CSng(nud_MM_Y.Value) + _artworkHeight + CSng(nud_MM_Y.Value)) * 2.83464, _
                                                                 CDbl(nud_GruboscMarkera.Value) * 2.83464, _markerColor))
                        End If


                        ' This is the stem of the T, drawn in both variants. It is _markerLength long
                        ' and runs outward from the bar.
                        p.Elements.Add(New PageElements.Line((CSng(nud_MarginesCzolowy.Value) + (_farEdgeSpacing * i) + _markerLength) * 2.83464, _
                                                             (CSng(nud_MarginesLP.Value) + _markerBandWidth + CSng(nud_MM_Y.Value) + _artworkHeight + CSng(nud_MM_Y.Value)) * 2.83464, _
                                                             (CSng(nud_MarginesCzolowy.Value) + (_farEdgeSpacing * i) + _markerLength) * 2.83464, _
                                                             (CSng(nud_MarginesLP.Value) + _markerBandWidth + CSng(nud_MM_Y.Value) + _artworkHeight + CSng(nud_MM_Y.Value) + _markerLength) * 2.83464, _
                                                             CDbl(nud_GruboscMarkera.Value) * 2.83464, _markerColor))
                    End If

                    ' B intermediates have their stem at nud_MarginesCzolowy + _farEdgeSpacing × i,
                    ' in line with B's outer vertices. The bar lies on the outer edge of the far
                    ' strip, and the stem reaches _markerLength inward from it.
                    If btn_MarkerB.Checked = True Then
                        If sb_MarkeryPosrednieDlugie.Value = False Then
                            If _previewEnabled = False Then
                                ' The red guide covers the cell the B stem occupies. It ends on
                                ' the far strip's outer edge and is centred on the stem.
                                p.Elements.Add(New PageElements.Rectangle((CSng(nud_MarginesCzolowy.Value) + (_farEdgeSpacing * i) - _markerLength / 2) * 2.83464, _
                                                                          (nud_MarginesLP.Value + nud_MM_Y.Value + _artworkHeight + nud_MM_Y.Value - _markerLength) * 2.83464, _
                                                                          ((CDbl(_markerLength))) * 2.83464, _
                                                                          ((CDbl(_markerLength))) * 2.83464, 0, RgbColor.Red))
                            End If


                            ' The short B bar extends half a cell either side of the stem. In the
                            ' B example at i = 1 it runs from 106.5 to 111.5 at y 216.
                            p.Elements.Add(New PageElements.Line((CSng(nud_MarginesCzolowy.Value) + (_farEdgeSpacing * i) - _markerLength / 2) * 2.83464, _
                                                                 (nud_MarginesLP.Value + nud_MM_Y.Value + _artworkHeight + nud_MM_Y.Value) * 2.83464, _
                                                                 (CSng(nud_MarginesCzolowy.Value) + (_farEdgeSpacing * i) + _markerLength / 2) * 2.83464, _
                                                                 (CSng(nud_MarginesLP.Value) + _markerBandWidth + CSng(nud_MM_Y.Value) + _artworkHeight + CSng(nud_MM_Y.Value)) * 2.83464, _
                                                                 CDbl(nud_GruboscMarkera.Value) * 2.83464, _markerColor))
                        End If


                        If sb_MarkeryPosrednieDlugie.Value = True Then
                            If _previewEnabled = False Then
                                p.Elements.Add(New PageElements.Rectangle((CSng(nud_MarginesCzolowy.Value) + (_farEdgeSpacing * i) - _markerLength) * 2.83464, _
                                                                          (nud_MarginesLP.Value + nud_MM_Y.Value + _artworkHeight + nud_MM_Y.Value - _markerLength) * 2.83464, _
                                                                          ((CDbl(2 * _markerLength))) * 2.83464, _
                                                                          ((CDbl(_markerLength))) * 2.83464, 0, RgbColor.Red))
                            End If


                            ' The long variant extends a whole cell either side, from 104 to 114
                            ' in the same example.
                            p.Elements.Add(New PageElements.Line((CSng(nud_MarginesCzolowy.Value) + (_farEdgeSpacing * i) - _markerLength) * 2.83464, _
                                                                 (nud_MarginesLP.Value + nud_MM_Y.Value + _artworkHeight + nud_MM_Y.Value) * 2.83464, _
                                                                 (CSng(nud_MarginesCzolowy.Value) + (_farEdgeSpacing * i) + _markerLength) * 2.83464, _
                                                                 (CSng(nud_MarginesLP.Value) + _markerBandWidth + CSng(nud_MM_Y.Value) + _artworkHeight + CSng(nud_MM_Y.Value)) * 2.83464, _
                                                                 CDbl(nud_GruboscMarkera.Value) * 2.83464, _markerColor))
                        End If


                        ' In the B example the stem spans y 211 to 216 at x 109.
                        p.Elements.Add(New PageElements.Line((CSng(nud_MarginesCzolowy.Value) + (_farEdgeSpacing * i)) * 2.83464, _
                                                             (nud_MarginesLP.Value + nud_MM_Y.Value + _artworkHeight + nud_MM_Y.Value - _markerLength) * 2.83464, _
                                                             (CSng(nud_MarginesCzolowy.Value) + (_farEdgeSpacing * i)) * 2.83464, _
                                                             (CSng(nud_MarginesLP.Value) + _markerBandWidth + CSng(nud_MM_Y.Value) + _artworkHeight + CSng(nud_MM_Y.Value)) * 2.83464, _
                                                             CDbl(nud_GruboscMarkera.Value) * 2.83464, _markerColor))
                    End If

                    ' C intermediate cells start at nud_MarginesCzolowy + _farEdgeSpacing × i. The
                    ' corner C cells also start at multiples of the spacing (0 and count − 1), so
                    ' all C squares are evenly spaced.
                    If btn_MarkerC.Checked = True Then
                        If _previewEnabled = False Then
                            ' In the C example the cell at i = 1 starts at 10 + 101 = 111, and the
                            ' filled square covers 112 to 115.
                            p.Elements.Add(New PageElements.Rectangle((CSng(nud_MarginesCzolowy.Value) + (_farEdgeSpacing * i)) * 2.83464, _
                                                                      (CSng(nud_MarginesLP.Value) + _markerBandWidth + CSng(nud_MM_Y.Value) + _artworkHeight + CSng(nud_MM_Y.Value)) * 2.83464, _
                                                                      (CDbl(_markerLength)) * 2.83464, _
                                                                      (CDbl(_markerLength)) * 2.83464, _
                                                                      0, RgbColor.Red))
                        End If

                        p.Elements.Add(New PageElements.Rectangle((CSng(nud_MarginesCzolowy.Value) + (_farEdgeSpacing * i) + _scaleFactor) * 2.83464, _
                                                                         (CSng(nud_MarginesLP.Value) + _markerBandWidth + CSng(nud_MM_Y.Value) + _artworkHeight + CSng(nud_MM_Y.Value) + _scaleFactor) * 2.83464, _
                                                                         (CDbl(nud_GruboscMarkera.Value)) * 2.83464, _
                                                                         (CDbl(nud_GruboscMarkera.Value)) * 2.83464, _
                                                                         0, _markerColor))

                    End If


                    ' The E circle sits at the centre of a cell that starts at the same multiple
                    ' of _farEdgeSpacing.
                    If btn_MarkerE.Checked = True Then

                        If _previewEnabled = False Then
                            ' In the C/E example the circle centre at i = 1 is 10 + 101 + 2.5 =
                            ' 113.5 mm across.
                            p.Elements.Add(New PageElements.Circle((CSng(nud_MarginesCzolowy.Value) + (_farEdgeSpacing * i) + _markerLength / 2) * 2.83464, _
                                                                   (CSng(nud_MarginesLP.Value) + _markerBandWidth + CSng(nud_MM_Y.Value) + _artworkHeight + CSng(nud_MM_Y.Value) + _markerLength / 2) * 2.83464, _
                                                                       (CDbl(_markerLength / 2)) * 2.83464, RgbColor.Red, RgbColor.Red, 0))
                        End If

                        p.Elements.Add(New PageElements.Circle((CSng(nud_MarginesCzolowy.Value) + (_farEdgeSpacing * i) + _markerLength / 2) * 2.83464, _
                                                               (CSng(nud_MarginesLP.Value) + _markerBandWidth + CSng(nud_MM_Y.Value) + _artworkHeight + CSng(nud_MM_Y.Value) + _markerLength / 2) * 2.83464, _
                                                                   (CDbl(nud_GruboscMarkera.Value / 2)) * 2.83464, _markerColor, _markerColor, 0))

                    End If


                Next
            End If


            '--------------------------------------------------------
            '-----------------------------------------------------------------
            If Not nud_LMTop.Value <= 2 Then

                ' Near-edge intermediates step by _nearEdgeSpacing, driven by nud_LMTop. The shapes
                ' mirror the far edge: the A bar sits on the artwork side and the B bar on the
                ' outer edge.
                For i = 1 To nud_LMTop.Value - 2
                    If btn_MarkerA.Checked = True Then

                        ' The A bar lies on nud_MarginesLP + _markerLength, the cell side facing the
                        ' artwork, and the stem reaches out to nud_MarginesLP.
                        If sb_MarkeryPosrednieDlugie.Value = False Then
                            If _previewEnabled = False Then
                                ' The near guides sit at nud_MarginesLP, the band of the near
                                ' corners. Their x values come from _nearEdgeSpacing, so they can
                                ' fall on fractions of a millimetre.
                                p.Elements.Add(New PageElements.Rectangle((CSng(nud_MarginesCzolowy.Value) + (_nearEdgeSpacing * i) + _markerLength / 2) * 2.83464, _
                                                                         (CDbl(nud_MarginesLP.Value)) * 2.83464, _
                                                                         ((CDbl(_markerLength))) * 2.83464, _
                                                                         ((CDbl(_markerLength))) * 2.83464, 0, RgbColor.Red))
                            End If

                            ' The short bar lies at y nud_MarginesLP + _markerLength. With margin
                            ' 10, _nearEdgeSpacing 75.75, cell 5 and i = 1, it runs from 88.25 to
                            ' 93.25, with the stem at 90.75.
                            p.Elements.Add(New PageElements.Line((CSng(nud_MarginesCzolowy.Value) + (_nearEdgeSpacing * i) + _markerLength / 2) * 2.83464, _
                                                                 (nud_MarginesLP.Value + _markerLength) * 2.83464, _
                                                                 (CSng(nud_MarginesCzolowy.Value) + (_nearEdgeSpacing * i) + _markerLength + _markerLength / 2) * 2.83464, _
                                                                 (nud_MarginesLP.Value + _markerLength) * 2.83464, _
                                                                 (nud_GruboscMarkera.Value) * 2.83464, _markerColor))
                        End If


                        If sb_MarkeryPosrednieDlugie.Value = True Then
                            If _previewEnabled = False Then
                                p.Elements.Add(New PageElements.Rectangle((CSng(nud_MarginesCzolowy.Value) + (_nearEdgeSpacing * i)) * 2.83464, _
                                                                         (CDbl(nud_MarginesLP.Value)) * 2.83464, _
                                                                         ((CDbl(2 * _markerLength))) * 2.83464, _
                                                                         ((CDbl(_markerLength))) * 2.83464, 0, RgbColor.Red))
                            End If

                            ' The long bar starts at the spacing multiple and runs two cells past
                            ' it, from 85.75 to 95.75 in the same case.
                            p.Elements.Add(New PageElements.Line((CSng(nud_MarginesCzolowy.Value) + (_nearEdgeSpacing * i)) * 2.83464, _
                                                                 (nud_MarginesLP.Value + _markerLength) * 2.83464, _
                                                                 (CSng(nud_MarginesCzolowy.Value) + (_nearEdgeSpacing * i) + _markerLength + _markerLength) * 2.83464, _
                                                                 (nud_MarginesLP.Value + _markerLength) * 2.83464, _
                                                                 (nud_GruboscMarkera.Value) * 2.83464, _markerColor))
                        End If

                        ' The stem x is the multiple plus _markerLength, in line with the near A
                        ' vertices at nud_MarginesCzolowy + _markerLength.
                        p.Elements.Add(New PageElements.Line((CSng(nud_MarginesCzolowy.Value) + (_nearEdgeSpacing * i) + _markerLength) * 2.83464, _
                                                                 (nud_MarginesLP.Value) * 2.83464, _
                                                                 (CSng(nud_MarginesCzolowy.Value) + (_nearEdgeSpacing * i) + _markerLength) * 2.83464, _
                                                                 (nud_MarginesLP.Value + _markerLength) * 2.83464, _
                                                                 (nud_GruboscMarkera.Value) * 2.83464, _markerColor))

                    End If

                    ' The B bar lies on nud_MarginesLP, and the stem reaches _markerLength inward.
                    If btn_MarkerB.Checked = True Then
                        If sb_MarkeryPosrednieDlugie.Value = False Then
                            If _previewEnabled = False Then
                                p.Elements.Add(New PageElements.Rectangle((CSng(nud_MarginesCzolowy.Value) + (_nearEdgeSpacing * i) - _markerLength / 2) * 2.83464, _
                                                                         (CDbl(nud_MarginesLP.Value)) * 2.83464, _
                                                                          ((CDbl(_markerLength))) * 2.83464, _
                                                                          ((CDbl(_markerLength))) * 2.83464, 0, RgbColor.Red))
                            End If

                            ' The short B bar is centred on the stem at the multiple, half a cell
                            ' each side, along y = nud_MarginesLP.
                            p.Elements.Add(New PageElements.Line((CSng(nud_MarginesCzolowy.Value) + (_nearEdgeSpacing * i) - _markerLength / 2) * 2.83464, _
                                                                 (nud_MarginesLP.Value) * 2.83464, _
                                                                 (CSng(nud_MarginesCzolowy.Value) + (_nearEdgeSpacing * i) + _markerLength / 2) * 2.83464, _
                                                                 (nud_MarginesLP.Value) * 2.83464, _
                                                                  CDbl(nud_GruboscMarkera.Value) * 2.83464, _markerColor))
                        End If


                        If sb_MarkeryPosrednieDlugie.Value = True Then
                            If _previewEnabled = False Then
                                p.Elements.Add(New PageElements.Rectangle((CSng(nud_MarginesCzolowy.Value) + (_nearEdgeSpacing * i) - _markerLength) * 2.83464, _
                                                                         (CDbl(nud_MarginesLP.Value)) * 2.83464, _
                                                                          ((CDbl(2 * _markerLength))) * 2.83464, _
                                                                          ((CDbl(_markerLength))) * 2.83464, 0, RgbColor.Red))
                            End If

                            ' The long B bar extends a whole cell each side of the stem.
                            p.Elements.Add(New PageElements.Line((CSng(nud_MarginesCzolowy.Value) + (_nearEdgeSpacing * i) - _markerLength) * 2.83464, _
                                                                 (CDbl(nud_MarginesLP.Value)) * 2.83464, _
                                                                 (CSng(nud_MarginesCzolowy.Value) + (_nearEdgeSpacing * i) + _markerLength) * 2.83464, _
                                                                 (CDbl(nud_MarginesLP.Value)) * 2.83464, _
                                                                  CDbl(nud_GruboscMarkera.Value) * 2.83464, _markerColor))
                        End If

                        p.Elements.Add(New PageElements.Line((CSng(nud_MarginesCzolowy.Value) + (_nearEdgeSpacing * i)) * 2.83464, _
                                                             (CDbl(nud_MarginesLP.Value)) * 2.83464, _
                                                             (CSng(nud_MarginesCzolowy.Value) + (_nearEdgeSpacing * i)) * 2.83464, _
                                                             (nud_MarginesLP.Value + _markerLength) * 2.83464, _
                                                             CDbl(nud_GruboscMarkera.Value) * 2.83464, _markerColor))
                    End If

                    If btn_MarkerC.Checked = True Then
                        If _previewEnabled = False Then
                            ' C near cells start at the unrounded multiple, 10 + 75.75 = 85.75 for
                            ' i = 1.
                            p.Elements.Add(New PageElements.Rectangle((CSng(nud_MarginesCzolowy.Value) + (_nearEdgeSpacing * i)) * 2.83464, _
                                                                      (nud_MarginesLP.Value) * 2.83464, _
                                                                      (CDbl(_markerLength)) * 2.83464, _
                                                                      (CDbl(_markerLength)) * 2.83464, _
                                                                      0, RgbColor.Red))
                        End If
                        ' With cell 5 and thickness 3 the square spans 86.75 to 89.75 across.
                        p.Elements.Add(New PageElements.Rectangle((CSng(nud_MarginesCzolowy.Value) + (_nearEdgeSpacing * i) + _scaleFactor) * 2.83464, _
                                                                               (nud_MarginesLP.Value + _scaleFactor) * 2.83464, _
                                                                               (CDbl(nud_GruboscMarkera.Value)) * 2.83464, _
                                                                               (CDbl(nud_GruboscMarkera.Value)) * 2.83464, _
                                                                               0, _markerColor))
                    End If

                    If btn_MarkerE.Checked = True Then


                        If _previewEnabled = False Then
                            ' The E near-circle centre is the multiple plus half a cell, at y
                            ' nud_MarginesLP + _markerLength / 2.
                            p.Elements.Add(New PageElements.Circle((CSng(nud_MarginesCzolowy.Value) + (_nearEdgeSpacing * i) + _markerLength / 2) * 2.83464, _
                                                                   (nud_MarginesLP.Value + _markerLength / 2) * 2.83464, _
                                                                       (CDbl(_markerLength / 2)) * 2.83464, RgbColor.Red, RgbColor.Red, 0))
                        End If

                        p.Elements.Add(New PageElements.Circle((CSng(nud_MarginesCzolowy.Value) + (_nearEdgeSpacing * i) + _markerLength / 2) * 2.83464, _
                                                               (nud_MarginesLP.Value + _markerLength / 2) * 2.83464, _
                                                                   (CDbl(nud_GruboscMarkera.Value / 2)) * 2.83464, _markerColor, _markerColor, 0))

                    End If


                Next

            End If


            ' sb_KN adds one vertical line down the left side. Its line width is nud_SzerKN, held
            ' in _knLineWidth. B has _markerBandWidth 0 and subtracts three _markerLength at each end. The
            ' others subtract _markerBandWidth plus two _markerLength. While _markerBandWidth equals _markerLength,
            ' every shape therefore runs from nud_MarginesLP + 3 × _markerLength to _cropY minus the
            ' same. With nud_MarginesLP 10 and _markerLength 5, that is 25 mm in from each end.
            ' Marker D draws no line here.
            If sb_KN.Value = True Then


                ' _knLineWidth stays in millimetres, and each variant below converts it to points
                ' both for its x offset and for the line width.
                _knLineWidth = nud_SzerKN.Value
                If btn_MarkerB.Checked = True Then

                    ' For B the line is centred on x = nud_MarginesCzolowy, the edge the B
                    ' vertices lie on, so half its width falls into the margin.
                    p.Elements.Add(New PageElements.Line(CDbl(nud_MarginesCzolowy.Value) * 2.83464, _
                                                         CDbl(((CSng(nud_MarginesLP.Value) + _markerBandWidth + _markerLength + _markerLength + _markerLength))) * 2.83464, _
                                                          CDbl(nud_MarginesCzolowy.Value) * 2.83464, _
                                                           CDbl(((_cropY - CSng(nud_MarginesLP.Value) - _markerBandWidth - _markerLength - _markerLength - _markerLength))) * 2.83464, _
                                                           (CDbl(_knLineWidth)) * 2.83464, _markerColor))
                End If

                If btn_MarkerA.Checked = True Then

                    ' For A the line is moved in by half its width, so its outer edge sits on
                    ' nud_MarginesCzolowy. With nud_SzerKN 2 the centre is at margin + 1.
                    p.Elements.Add(New PageElements.Line(CDbl(((CSng(nud_MarginesCzolowy.Value) + _knLineWidth / 2))) * 2.83464, _
                                                         CDbl(((CSng(nud_MarginesLP.Value) + _markerBandWidth + _markerLength + _markerLength))) * 2.83464, _
                                                          CDbl(((CSng(nud_MarginesCzolowy.Value) + _knLineWidth / 2))) * 2.83464, _
                                                           CDbl(((_cropY - CSng(nud_MarginesLP.Value) - _markerBandWidth - _markerLength - _markerLength))) * 2.83464, _
                                                           (CDbl(_knLineWidth)) * 2.83464, _markerColor))
                End If


                If btn_MarkerC.Checked = True Then


                    ' For C the line runs down the column of the left corner cells, at
                    ' nud_MarginesCzolowy + _markerLength / 2, through the centres of the C
                    ' squares.
                    p.Elements.Add(New PageElements.Line(CDbl(((CDbl(nud_MarginesCzolowy.Value + _markerLength / 2)))) * 2.83464, _
                                                         CDbl(((CSng(nud_MarginesLP.Value) + _markerBandWidth + _markerLength + _markerLength))) * 2.83464, _
                                                          CDbl(((CDbl(nud_MarginesCzolowy.Value + _markerLength / 2)))) * 2.83464, _
                                                           CDbl(((_cropY - CSng(nud_MarginesLP.Value) - _markerBandWidth - _markerLength - _markerLength))) * 2.83464, _
                                                           (CDbl(_knLineWidth)) * 2.83464, _markerColor))

                End If


                If btn_MarkerE.Checked = True Then

                    ' E uses the same x, through the centres of the left E circles.
                    p.Elements.Add(New PageElements.Line(CDbl(((CDbl(nud_MarginesCzolowy.Value + _markerLength / 2)))) * 2.83464, _
                                                         CDbl(((CSng(nud_MarginesLP.Value) + _markerBandWidth + _markerLength + _markerLength))) * 2.83464, _
                                                          CDbl(((CDbl(nud_MarginesCzolowy.Value + _markerLength / 2)))) * 2.83464, _
                                                           CDbl(((_cropY - CSng(nud_MarginesLP.Value) - _markerBandWidth - _markerLength - _markerLength))) * 2.83464, _
                                                           (CDbl(_knLineWidth)) * 2.83464, _markerColor))
                End If
            End If


            ' The page is added only after all elements, and it is the only page of the new
            ' document.
            pdfFile.Pages.Add(p)
            ' Producer and Creator are taken from the application settings on every redraw.
            pdfFile.Producer = My.Settings.docProducer
            pdfFile.Creator = My.Settings.docCreator
            ' The PDF is written to the same fixed file name under BasePath on each redraw.
            pdfFile.Draw(SettingsExport.SettingsFileWriter.BasePath & "Tempplik.pdf")
            ' The viewer loads the freshly drawn file, the same document that was closed near the
            ' start of the method.
            GetPdfDocument().Load(SettingsExport.SettingsFileWriter.BasePath & "Tempplik.pdf")

            ' PerformClick raises btn_Fit's Click event, so its handler runs once the new file is
            ' loaded.
            btn_Fit.PerformClick()


            ' The cursor is restored only here, at the end of the drawing path.
            Me.Cursor = Cursors.Default

        End If

    End Sub


End Class
End Namespace
