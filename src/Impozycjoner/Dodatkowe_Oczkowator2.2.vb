' Builds the eyelet preview PDF for this form and shows it in the viewer. Narysuj_podglad first
' saves the viewer's scroll and zoom and turns the colour settings into DynamicPDF colours. It
' then closes the current preview and composes a single page: the bleed band, the imported source
' page and the dashed frame guides. Eyelets are added through Rysuj_Oczko at positions set by the
' chosen frame mode, followed by optional solid frames, two rotated description labels, and cut
' lines with named cells read from _eyeSizes and _eyeOffsets. The page is written to tmpPDF.pdf
' under SettingsExport.SettingsFileWriter.BasePath and loaded back into the viewer, and the saved
' view is then restored. Millimetre inputs are converted to PDF points throughout, and eyelet
' spacings are converted back to millimetres for the GP_Viewer caption.
Namespace Impozycjoner
    Partial Public Class Dodatkowe_Oczkowator2
        Inherits DevComponents.DotNetBar.Office2007Form

        'narysuj podgląd oczek

        Sub Narysuj_podglad(tryb As Boolean)
            ' Runs only when both _isFileLoaded and _isAutoFit are set. Otherwise the call leaves
            ' the viewer, the temporary file and every field as they were, because all the work
            ' below, down to restoring the cursor, sits inside this block.
            If _isFileLoaded And _isAutoFit Then

                ' The wait cursor stays on until the final step sets Cursors.Default back, after
                ' the regenerated preview has been loaded and the view restored.
                Cursor = Cursors.WaitCursor

                '---------------------------------------------------------------''
                '            z a p a m i e t a n i e   p o z y c j  i
                '---------------------------------------------------------------''
                _zoomLevel = Viewer.ScrollPosition.X
                ' The viewer's scroll X and Y go into _zoomLevel and _pageCount, and its zoom into
                ' _pageScale. These three values are read back only at the very end, after the new
                ' file is loaded, so the user keeps the same view across redraws.
                _pageCount = Viewer.ScrollPosition.Y
                _pageScale = Viewer.Zoom

                '####################################################################################################''
                ' d e k l a r a c j e   z m i e n n y c h   p o t r z e b n y c h   d o   o c z k o w a n i a 
                '###################################################################################################''
                Dim PozycjaTop As Integer = 0
                ' Whole-millimetre distances between neighbouring eyelets on the top, bottom, left
                ' and right edges. They are filled by whichever frame mode is checked and shown in
                ' the GP_Viewer caption, and they stay 0 when none of the three mode buttons is
                ' checked.
                Dim PozycjaBottom As Integer = 0
                Dim PozycjaLeft As Integer = 0
                Dim PozycjaRight As Integer = 0
                '-------------------------------------------------------''
                '      kolor markera
                '-------------------------------------------------------''
                Dim KOLOR_M As ceTe.DynamicPDF.Color = Nothing
                ' Without the spot option the marker colour is plain CMYK, with _currentPage,
                ' _columnOffset, _bottomMargin and _frameBlack as its C, M, Y and K. The settings
                ' are percentages, so dividing by 100 gives the 0 to 1 range: 100 becomes 1.0 and
                ' 35 becomes 0.35.
                If _isFramed = False Then KOLOR_M = New ceTe.DynamicPDF.CmykColor(_currentPage / 100, _columnOffset / 100, _bottomMargin / 100, _frameBlack / 100)
                If _isFramed = True Then
                    ' The two If blocks test opposite values of _isFramed, so exactly one of them
                    ' assigns KOLOR_M. In the spot branch the same CMYK mix is built again for the
                    ' ink.
                    Dim CMYK_M As New ceTe.DynamicPDF.CmykColor(_currentPage / 100, _columnOffset / 100, _bottomMargin / 100, _frameBlack / 100)
                    Dim Ink_M As New ceTe.DynamicPDF.SpotColorInk(_frameColorName, CMYK_M)
                    ' The spot colour has its own ink named _frameColorName, with the CMYK mix as
                    ' its alternate colour, and _frameShade as its tint.
                    KOLOR_M = New ceTe.DynamicPDF.SpotColor(CSng(_frameShade), Ink_M)
                    ' When the ink name equals string-table entry 16958, the newly built ink is
                    ' replaced by the shared ImpositionHelper.RegistrationSpotInk at the same
                    ' tint. In that case ResourceMap is left untouched, because the next test
                    ' fails.
                    If _frameColorName = Resources2.StringTable.LookupText(16958) Then
                        KOLOR_M = New ceTe.DynamicPDF.SpotColor(CSng(_frameShade), Imposition.ImpositionHelper.RegistrationSpotInk)
                    End If
                    If _frameColorName <> Resources2.StringTable.LookupText(16958) Then
                        ' Remove runs before Add so that the Add finds no entry under this ink
                        ' name. This lets the preview be redrawn any number of times with changed
                        ' values.
                        SettingsExport.SettingsFileWriter.ResourceMap.Remove(_frameColorName)
                        ' The stored value is the four CMYK percentages, as entered, joined by
                        ' string-table entry 16998. ResourceMap lives on SettingsFileWriter, so
                        ' this entry remains after the preview is finished.
                        SettingsExport.SettingsFileWriter.ResourceMap.Add(_frameColorName, _currentPage & Resources2.StringTable.LookupText(16998) & _columnOffset & Resources2.StringTable.LookupText(16998) & _bottomMargin & Resources2.StringTable.LookupText(16998) & _frameBlack)
                    End If
                End If
                '-------------------------------------------------------''
                '      kolor ramki NETTO
                '-------------------------------------------------------''
                Dim KOLOR_RN As ceTe.DynamicPDF.Color = Nothing
                ' The contour colour KOLOR_RN follows the marker-colour scheme, switched by
                ' _isBackOnly, with _backRows, _backOffsetX, _backOffsetY and _backColumns as C,
                ' M, Y and K. It is passed to every eyelet call and colours the solid frames and
                ' both description labels.
                If _isBackOnly = False Then KOLOR_RN = New ceTe.DynamicPDF.CmykColor(_backRows / 100, _backOffsetX / 100, _backOffsetY / 100, _backColumns / 100)
                If _isBackOnly = True Then
                    Dim CMYK_RN As New ceTe.DynamicPDF.CmykColor(_backRows / 100, _backOffsetX / 100, _backOffsetY / 100, _backColumns / 100)
                    Dim Ink_RN As New ceTe.DynamicPDF.SpotColorInk(_contourColorName, CMYK_RN)
                    ' _contourShade is the tint of this spot colour.
                    KOLOR_RN = New ceTe.DynamicPDF.SpotColor(CSng(_contourShade), Ink_RN)
                    ' The same registration-ink substitution as for the marker colour, keyed on
                    ' the same string-table entry.
                    If _contourColorName = Resources2.StringTable.LookupText(16958) Then
                        KOLOR_RN = New ceTe.DynamicPDF.SpotColor(CSng(_contourShade), Imposition.ImpositionHelper.RegistrationSpotInk)
                    End If
                    If _contourColorName <> Resources2.StringTable.LookupText(16958) Then
                        ' Registered in ResourceMap in the same way as the marker ink, replacing
                        ' any earlier entry of the same name.
                        SettingsExport.SettingsFileWriter.ResourceMap.Remove(_contourColorName)
                        SettingsExport.SettingsFileWriter.ResourceMap.Add(_contourColorName, _backRows & Resources2.StringTable.LookupText(16998) & _backOffsetX & Resources2.StringTable.LookupText(16998) & _backOffsetY & Resources2.StringTable.LookupText(16998) & _backColumns)
                    End If
                End If
                '-------------------------------------------------------''
                '      kolor oczka
                '-------------------------------------------------------''
                Dim KOLOR_OCZKA As ceTe.DynamicPDF.Color = Nothing
                ' The eyelet colour is switched by _isDoubleEye, with _eyeletCyan, _columnCount,
                ' _eyeletYellow and _endPage as the C, M, Y and K percentages.
                If _isDoubleEye = False Then KOLOR_OCZKA = New ceTe.DynamicPDF.CmykColor(_eyeletCyan / 100, _columnCount / 100, _eyeletYellow / 100, _endPage / 100)
                If _isDoubleEye = True Then
                    Dim CMYK_O As New ceTe.DynamicPDF.CmykColor(_eyeletCyan / 100, _columnCount / 100, _eyeletYellow / 100, _endPage / 100)
                    Dim Ink_O As New ceTe.DynamicPDF.SpotColorInk(_eyeletColorName, CMYK_O)
                    ' _cornerRadius supplies the tint of the eyelet spot colour.
                    KOLOR_OCZKA = New ceTe.DynamicPDF.SpotColor(CSng(_cornerRadius), Ink_O)
                    If _eyeletColorName = Resources2.StringTable.LookupText(16958) Then
                        KOLOR_OCZKA = New ceTe.DynamicPDF.SpotColor(CSng(_cornerRadius), Imposition.ImpositionHelper.RegistrationSpotInk)
                    End If
                    If _eyeletColorName <> Resources2.StringTable.LookupText(16958) Then
                        ' The ink is recorded under its name with the four percentages, replacing
                        ' any earlier entry, just like the other two inks.
                        SettingsExport.SettingsFileWriter.ResourceMap.Remove(_eyeletColorName)
                        SettingsExport.SettingsFileWriter.ResourceMap.Add(_eyeletColorName, _eyeletCyan & Resources2.StringTable.LookupText(16998) & _columnCount & Resources2.StringTable.LookupText(16998) & _eyeletYellow & Resources2.StringTable.LookupText(16998) & _endPage)
                    End If
                End If
                ' Turning off sb_KolorOczka overrides whatever colour was built above. Every
                ' Rysuj_Oczko call below then receives Nothing in the eyelet-colour argument,
                ' while KOLOR_RN is still passed beside it.
                If sb_KolorOczka.Value = False Then KOLOR_OCZKA = Nothing

                ' Marker line thickness in points: 1 mm gives 2.83 pt.
                Dim gruoscka As Single = Me.nud_GruboscMarkera.Value * 2.8346456692913384
                ' Half the entered diameter in points, that is, the radius: 10 mm gives 5 × 2.8346
                ' = 14.17 pt. Every eyelet call passes this radius minus half the thickness, so 10
                ' mm with 1 mm thickness gives 14.17 − 1.42 = 12.76 pt.
                Dim srednica_mzacki As Single = (Me.nud_SrednicaMarkera.Value / 2) * 2.8346456692913384

                ' _lastSavedPath is the file from which every imported page area below reads.
                Dim Path_X As String = _lastSavedPath

                Dim numer_strony As Integer = 0

                ' The page of that file to import, taken from nud_Filepage. Convert.ToInt32 rounds
                ' a fractional value to the nearest integer, with ties going to the even one.
                numer_strony = System.Convert.ToInt32(Me.nud_Filepage.Value)

                ' _markerDiameter keeps the entered diameter as a whole number. It does not feed
                ' any drawing in this method.
                _markerDiameter = Convert.ToInt32(Me.nud_SrednicaMarkera.Value)

                '---------------------------------------------------------------------------''
                '          z a m k n i e c i e   d o k u m e n t u
                '---------------------------------------------------------------------------''
                Viewer.Visible = False
                ' The viewer is hidden and its document closed before tmpPDF.pdf is deleted and
                ' rewritten at the same path. This way the viewer no longer has the old file
                ' loaded while it is replaced.
                GetPdfDocument().Close()

                '_________________USTAWIENIE DUPLIKATORA_______________________________________________''
                pdfFile = New ceTe.DynamicPDF.Document
                ' Any previous preview file is removed first. Draw later writes a fresh one under
                ' the same name.
                If System.IO.File.Exists(SettingsExport.SettingsFileWriter.BasePath & "\tmpPDF.pdf") Then
                    System.IO.File.Delete(SettingsExport.SettingsFileWriter.BasePath & "\tmpPDF.pdf")
                End If

                Dim strona As New ceTe.DynamicPDF.Page(Imposition.ImpositionHelper.ImageWidthMm, Imposition.ImpositionHelper.ImageHeightMm, 0)

                ' _pageWidth holds the full page width in points, and _pageHeight the full
                ' height. Each is the imported size plus the added bleed (nud_SpadDodany mm) on
                ' both sides. 2.8346456692913384 is 72 / 25.4, points per millimetre. Example:
                ' 2834.65 pt with 5 mm bleed gives 2834.65 + 28.35 = 2863.0 pt. Everything drawn
                ' below is placed relative to these two values.
                _pageWidth = Imposition.ImpositionHelper.ImageWidthMm + 2 * Me.nud_SpadDodany.Value * 2.8346456692913384
                _pageHeight = Imposition.ImpositionHelper.ImageHeightMm + (2 * Me.nud_SpadDodany.Value * 2.8346456692913384)

                ' Every element below is positioned in this page's coordinate space, which
                ' DynamicPDF measures in points from the top-left corner, with y growing downward.
                strona = New ceTe.DynamicPDF.Page(_pageWidth, _pageHeight, 0)

                Dim areX As ceTe.DynamicPDF.Merger.ImportedPageArea = Nothing
                ' The source page at scale 1, offset by the bleed on both axes so that a
                ' bleed-wide band surrounds it. With 5 mm of bleed it starts at (14.17, 14.17) pt.
                ' It is added to the page only after the bleed elements, so it is drawn over them.
                areX = New ceTe.DynamicPDF.Merger.ImportedPageArea(Path_X, numer_strony, Me.nud_SpadDodany.Value * 2.8346456692913384, Me.nud_SpadDodany.Value * 2.8346456692913384, (1 / 1))

                'UMIESZCZANIE SPADU DO PDF
                If (Me.nud_SpadDodany.Value > 0) And (Me.sb_WypelnienieWycinkiem.Value = False) Then
                    ' This branch is taken only when there is bleed and sb_WypelnienieWycinkiem is
                    ' off. A page-sized rectangle in KOLOR_M goes in first, so once the source
                    ' page is drawn on top, only the bleed band shows this colour.
                    strona.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(0, 0, _pageWidth, _pageHeight, 0, KOLOR_M))
                Else
                    ' Every other case, including zero bleed, builds the band from the source page
                    ' itself. It uses eight clipped copies: four edge strips and four corner
                    ' squares. Each copy keeps a strip Swl mm wide that starts Owl mm in from the
                    ' matching source edge, and places it in the margin on that side.
                    Dim areXLeft As ceTe.DynamicPDF.Merger.ImportedPageArea = Nothing
                    areXLeft = New ceTe.DynamicPDF.Merger.ImportedPageArea(Path_X, numer_strony, 0, Me.nud_SpadDodany.Value * 2.8346456692913384, (1 / 1))

                    ' ClipLeft skips the first Owl mm, and ClipRight trims everything beyond Owl +
                    ' Swl mm from the left, leaving a column Swl wide. Example: for a 2834.65 pt
                    ' wide source with Owl 2 mm and Swl 10 mm, ClipLeft is 5.67 pt and ClipRight
                    ' is 2834.65 − 34.02 = 2800.63 pt.
                    areXLeft.Contents.ClipLeft = OwlNumeric.Value * 2.8346456692913384
                    areXLeft.Contents.ClipRight = Imposition.ImpositionHelper.ImageWidthMm - ((OwlNumeric.Value + SwlNumeric.Value) * 2.8346456692913384)
                    ' Zero top and bottom clips keep the strip at the full source height.
                    areXLeft.Contents.ClipTop = 0
                    areXLeft.Contents.ClipBottom = 0
                    ' The strip's width spans Owl + Swl + bleed mm, so with the example values and
                    ' 5 mm bleed it is 17 × 2.8346 = 48.19 pt. Its height is the unclipped source
                    ' height, and it starts at y = bleed, level with the source page.
                    areXLeft.Width = (OwlNumeric.Value + SwlNumeric.Value + Me.nud_SpadDodany.Value) * 2.8346456692913384
                    areXLeft.Height = Imposition.ImpositionHelper.ImageHeightMm
                    Dim areXRight As ceTe.DynamicPDF.Merger.ImportedPageArea = Nothing
                    ' The right strip mirrors the left one. Its left edge sits Owl + Swl + bleed
                    ' mm in from the page's right edge, and its clips keep the Swl-wide column
                    ' that ends Owl mm before the source's right edge.
                    areXRight = New ceTe.DynamicPDF.Merger.ImportedPageArea(Path_X, numer_strony, (_pageWidth - (OwlNumeric.Value + SwlNumeric.Value + Me.nud_SpadDodany.Value) * 2.8346456692913384), (Me.nud_SpadDodany.Value * 2.8346456692913384), (1 / 1))
                    areXRight.Contents.ClipLeft = Imposition.ImpositionHelper.ImageWidthMm - ((OwlNumeric.Value + SwlNumeric.Value) * 2.8346456692913384)
                    areXRight.Contents.ClipRight = OwlNumeric.Value * 2.8346456692913384
                    areXRight.Contents.ClipTop = 0
                    areXRight.Contents.ClipBottom = 0
                    areXRight.Width = (OwlNumeric.Value + SwlNumeric.Value + Me.nud_SpadDodany.Value) * 2.8346456692913384
                    areXRight.Height = Imposition.ImpositionHelper.ImageHeightMm

                    Dim areXTop As ceTe.DynamicPDF.Merger.ImportedPageArea = Nothing
                    ' The top strip starts at x = bleed, y = 0 and clips vertically instead. It
                    ' keeps the Swl-high row that starts Owl mm below the source's top edge, at
                    ' the full source width.
                    areXTop = New ceTe.DynamicPDF.Merger.ImportedPageArea(Path_X, numer_strony, Me.nud_SpadDodany.Value * 2.8346456692913384, 0, (1 / 1))
                    areXTop.Contents.ClipLeft = 0
                    areXTop.Contents.ClipRight = 0
                    areXTop.Contents.ClipTop = OwlNumeric.Value * 2.8346456692913384
                    areXTop.Contents.ClipBottom = Imposition.ImpositionHelper.ImageHeightMm - ((OwlNumeric.Value + SwlNumeric.Value) * 2.8346456692913384)
                    areXTop.Width = Imposition.ImpositionHelper.ImageWidthMm
                    areXTop.Height = (OwlNumeric.Value + SwlNumeric.Value + Me.nud_SpadDodany.Value) * 2.8346456692913384
                    Dim areXBottom As ceTe.DynamicPDF.Merger.ImportedPageArea = Nothing
                    ' The bottom strip mirrors the top one. It is placed Owl + Swl + bleed mm
                    ' above the page's bottom edge and keeps the row that ends Owl mm above the
                    ' source's bottom.
                    areXBottom = New ceTe.DynamicPDF.Merger.ImportedPageArea(Path_X, numer_strony, Me.nud_SpadDodany.Value * 2.8346456692913384, (_pageHeight - (OwlNumeric.Value + SwlNumeric.Value + Me.nud_SpadDodany.Value) * 2.8346456692913384), (1 / 1))
                    areXBottom.Contents.ClipLeft = 0
                    areXBottom.Contents.ClipRight = 0
                    areXBottom.Contents.ClipTop = Imposition.ImpositionHelper.ImageHeightMm - ((OwlNumeric.Value + SwlNumeric.Value) * 2.8346456692913384)
                    areXBottom.Contents.ClipBottom = OwlNumeric.Value * 2.8346456692913384
                    areXBottom.Width = Imposition.ImpositionHelper.ImageWidthMm
                    areXBottom.Height = (OwlNumeric.Value + SwlNumeric.Value + Me.nud_SpadDodany.Value) * 2.8346456692913384

                    Dim areLeftTopCorner As ceTe.DynamicPDF.Merger.ImportedPageArea = Nothing
                    ' Corner pieces clip on both axes. Each keeps the Swl × Swl square that lies
                    ' Owl mm in from the matching source corner, and fills the page corner with a
                    ' square of side Owl + Swl + bleed mm.
                    areLeftTopCorner = New ceTe.DynamicPDF.Merger.ImportedPageArea(Path_X, numer_strony, 0, 0, (1 / 1))

                    areLeftTopCorner.Contents.ClipLeft = OwlNumeric.Value * 2.8346456692913384
                    areLeftTopCorner.Contents.ClipRight = Imposition.ImpositionHelper.ImageWidthMm - ((OwlNumeric.Value + SwlNumeric.Value) * 2.8346456692913384)
                    areLeftTopCorner.Contents.ClipTop = OwlNumeric.Value * 2.8346456692913384
                    areLeftTopCorner.Contents.ClipBottom = Imposition.ImpositionHelper.ImageHeightMm - ((OwlNumeric.Value + SwlNumeric.Value) * 2.8346456692913384)
                    areLeftTopCorner.Width = (OwlNumeric.Value + SwlNumeric.Value + Me.nud_SpadDodany.Value) * 2.8346456692913384
                    areLeftTopCorner.Height = (OwlNumeric.Value + SwlNumeric.Value + Me.nud_SpadDodany.Value) * 2.8346456692913384

                    Dim areRightTopCorner As ceTe.DynamicPDF.Merger.ImportedPageArea = Nothing
                    ' Top-right corner: x is taken from the right strip and y is 0. It is clipped
                    ' horizontally like the right strip and vertically like the top strip.
                    areRightTopCorner = New ceTe.DynamicPDF.Merger.ImportedPageArea(Path_X, numer_strony, (_pageWidth - (OwlNumeric.Value + SwlNumeric.Value + Me.nud_SpadDodany.Value) * 2.8346456692913384), 0, (1 / 1))

                    areRightTopCorner.Contents.ClipLeft = Imposition.ImpositionHelper.ImageWidthMm - ((OwlNumeric.Value + SwlNumeric.Value) * 2.8346456692913384)
                    areRightTopCorner.Contents.ClipRight = OwlNumeric.Value * 2.8346456692913384
                    areRightTopCorner.Contents.ClipTop = OwlNumeric.Value * 2.8346456692913384
                    areRightTopCorner.Contents.ClipBottom = Imposition.ImpositionHelper.ImageHeightMm - ((OwlNumeric.Value + SwlNumeric.Value) * 2.8346456692913384)
                    areRightTopCorner.Width = (OwlNumeric.Value + SwlNumeric.Value + Me.nud_SpadDodany.Value) * 2.8346456692913384
                    areRightTopCorner.Height = (OwlNumeric.Value + SwlNumeric.Value + Me.nud_SpadDodany.Value) * 2.8346456692913384

                    Dim areLeftBottomCorner As ceTe.DynamicPDF.Merger.ImportedPageArea = Nothing
                    ' Bottom-left corner: x is 0 and y is taken from the bottom strip. Its clips
                    ' combine the left-strip and bottom-strip rules.
                    areLeftBottomCorner = New ceTe.DynamicPDF.Merger.ImportedPageArea(Path_X, numer_strony, 0, (_pageHeight - (OwlNumeric.Value + SwlNumeric.Value + Me.nud_SpadDodany.Value) * 2.8346456692913384), (1 / 1))

                    areLeftBottomCorner.Contents.ClipLeft = OwlNumeric.Value * 2.8346456692913384
                    areLeftBottomCorner.Contents.ClipRight = Imposition.ImpositionHelper.ImageWidthMm - ((OwlNumeric.Value + SwlNumeric.Value) * 2.8346456692913384)
                    areLeftBottomCorner.Contents.ClipTop = Imposition.ImpositionHelper.ImageHeightMm - ((OwlNumeric.Value + SwlNumeric.Value) * 2.8346456692913384)
                    areLeftBottomCorner.Contents.ClipBottom = OwlNumeric.Value * 2.8346456692913384
                    areLeftBottomCorner.Width = (OwlNumeric.Value + SwlNumeric.Value + Me.nud_SpadDodany.Value) * 2.8346456692913384
                    areLeftBottomCorner.Height = (OwlNumeric.Value + SwlNumeric.Value + Me.nud_SpadDodany.Value) * 2.8346456692913384

                    Dim areRightBottomCorner As ceTe.DynamicPDF.Merger.ImportedPageArea = Nothing
                    ' Bottom-right corner: both offsets are measured Owl + Swl + bleed mm back
                    ' from the far page edges.
                    areRightBottomCorner = New ceTe.DynamicPDF.Merger.ImportedPageArea(Path_X, numer_strony, (_pageWidth - (OwlNumeric.Value + SwlNumeric.Value + Me.nud_SpadDodany.Value) * 2.8346456692913384), (_pageHeight - (OwlNumeric.Value + SwlNumeric.Value + Me.nud_SpadDodany.Value) * 2.8346456692913384), (1 / 1))
                    areRightBottomCorner.Contents.ClipLeft = Imposition.ImpositionHelper.ImageWidthMm - ((OwlNumeric.Value + SwlNumeric.Value) * 2.8346456692913384)
                    areRightBottomCorner.Contents.ClipRight = OwlNumeric.Value * 2.8346456692913384
                    areRightBottomCorner.Contents.ClipTop = Imposition.ImpositionHelper.ImageHeightMm - ((OwlNumeric.Value + SwlNumeric.Value) * 2.8346456692913384)
                    areRightBottomCorner.Contents.ClipBottom = OwlNumeric.Value * 2.8346456692913384
                    areRightBottomCorner.Width = (OwlNumeric.Value + SwlNumeric.Value + Me.nud_SpadDodany.Value) * 2.8346456692913384
                    areRightBottomCorner.Height = (OwlNumeric.Value + SwlNumeric.Value + Me.nud_SpadDodany.Value) * 2.8346456692913384
                    ' All eight pieces go in before the source page, which is added right after
                    ' this block. The source therefore covers any part of them that reaches past
                    ' the bleed band into its own area.
                    strona.Elements.Add(areXLeft)
                    strona.Elements.Add(areXRight)
                    strona.Elements.Add(areXTop)
                    strona.Elements.Add(areXBottom)
                    strona.Elements.Add(areLeftTopCorner)
                    strona.Elements.Add(areRightTopCorner)
                    strona.Elements.Add(areLeftBottomCorner)
                    strona.Elements.Add(areRightBottomCorner)

                End If
                '___________________Spady_____________________________________________________________''
                'UMIESZCZANIE OBRAZKA O ROZMIARACH PO CIĘCIU
                strona.Elements.Add(areX)

                '_________________RAMKA NETTO______________________________________________''
                strona.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle((_leftPadding * 2) * 2.8346456692913384, (_leftPadding * 2) * 2.8346456692913384, _pageWidth - (((_leftPadding * 2) * 2.8346456692913384) * 2), _pageHeight - (((_leftPadding * 2) * 2.8346456692913384) * 2), _cyanColor, 1.0, ceTe.DynamicPDF.LineStyle.Dash))

                '__________________RAMKA BRUTTO_________________________________________________''
                strona.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle((_leftPadding / 1) * 2.8346456692913384, (_leftPadding / 1) * 2.8346456692913384, _pageWidth - ((_leftPadding * 2) * 2.8346456692913384), _pageHeight - ((_leftPadding * 2) * 2.8346456692913384), _cyanColor, 1.0, ceTe.DynamicPDF.LineStyle.Dash)) '_pageWidth - ramka szerokosc, _pageHeight - wysokosc 

                '------------------------zmienne dla pozycji oczkowania odcinka gornego------------------------------------'
                Dim Pozycja_OGX_ As Single = 0
                ' Pozycja_OGX_ and Pozycja_OGY_ hold the top-left eyelet reference and _X and _Y
                ' the bottom-right one, all in points. Each frame mode sets all four before
                ' placing eyelets between them.
                Dim Pozycja_OGY_ As Single = 0
                Dim _X As Single = 0
                Dim _Y As Single = 0
                'na potrzeby podwojnego oczkowania
                Dim ROZNICAP As Single = Me.nud_OdstepSrodkow.Value * 2.8346456692913384
                ' ROZNICAP is the centre distance of a doubled eyelet pair, in points. For
                ' example, 20 mm gives 56.69 pt, and pairs are placed ±28.35 pt around a position.
                ' With doubling off it is 0, which also removes it from the spacing sums below.
                If sb_Podwojne.Value = False Then ROZNICAP = 0

                ' Back-frame mode: four dashed diagonals cut the page corners, running from the
                ' page edge to the dashed frame at twice _leftPadding. Eyelets sit half a
                ' _leftPadding in from the page edge, with at least two at each corner.
                If rb_OczkaNaRamceBack.Checked = True Then
                    strona.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, (_leftPadding * 2) * 2.8346456692913384, (_leftPadding * 2) * 2.8346456692913384, 0, 1.0, _cyanColor, ceTe.DynamicPDF.LineStyle.DashLarge))
                    strona.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, _pageHeight - ((_leftPadding * 2) * 2.8346456692913384), (_leftPadding * 2) * 2.8346456692913384, _pageHeight, 1.0, _cyanColor, ceTe.DynamicPDF.LineStyle.DashLarge))
                    strona.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(_pageWidth - ((_leftPadding * 2) * 2.8346456692913384), 0, _pageWidth, (_leftPadding * 2) * 2.8346456692913384, 1.0, _cyanColor, ceTe.DynamicPDF.LineStyle.DashLarge))
                    strona.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(_pageWidth - ((_leftPadding * 2) * 2.8346456692913384), _pageHeight, _pageWidth, _pageHeight - ((_leftPadding * 2) * 2.8346456692913384), 1.0, _cyanColor, ceTe.DynamicPDF.LineStyle.DashLarge))

                    ' Reference corners lie 1.5 × _leftPadding in from each edge. With
                    ' _leftPadding at 20 mm that is 30 mm = 85.04 pt, and on a 2863 pt wide page
                    ' _X becomes 2863 − 85.04 = 2777.96 pt.
                    Pozycja_OGX_ = ((_leftPadding / 2) * 3) * 2.8346456692913384
                    Pozycja_OGY_ = ((_leftPadding / 2) * 3) * 2.8346456692913384
                    _X = _pageWidth - (((_leftPadding / 2) * 3) * 2.8346456692913384)
                    _Y = _pageHeight - (((_leftPadding / 2) * 3) * 2.8346456692913384)

                    '###########################################################################
                    '            r o g i    g o r n e    l e w y  ' i     p r a w y  
                    '###########################################################################|
                    Rysuj_Oczko(Pozycja_OGX_, Pozycja_OGY_ - (_leftPadding * 2.8346456692913384), srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                    ' Top-corner eyelets keep the corner reference x but are lifted one
                    ' _leftPadding above the reference line. This puts them 0.5 × _leftPadding
                    ' below the top edge, which is 10 mm in the example.
                    Rysuj_Oczko(_X, Pozycja_OGY_ - (_leftPadding * 2.8346456692913384), srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                    '###########################################################################
                    '            r o g i    d o l n e     l e w y        i      p r a w y
                    '###########################################################################|
                    Rysuj_Oczko(Pozycja_OGX_, _Y + (_leftPadding * 2.8346456692913384), srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                    ' Bottom corners mirror this: they are pushed one _leftPadding below _Y, to
                    ' 0.5 × _leftPadding above the bottom edge.
                    Rysuj_Oczko(_X, _Y + (_leftPadding * 2.8346456692913384), srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)

                    ' Doubling adds a second top- and bottom-edge eyelet at each corner, moved
                    ' ROZNICAP inward along x.
                    If sb_Podwojne.Value = True Then
                        '###########################################################################
                        '            r o g i    g o r n e  1   l e w y   po    d w o j n y m    o c z k o w a n i u  ' i     p r a w y   1 
                        '###########################################################################|
                        Rysuj_Oczko(Pozycja_OGX_ + ROZNICAP, Pozycja_OGY_ - (_leftPadding * 2.8346456692913384), srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                        Rysuj_Oczko(_X - ROZNICAP, Pozycja_OGY_ - (_leftPadding * 2.8346456692913384), srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                        '###########################################################################
                        '            r o g i    d o l n e    1   l e w y       p o    d w o j n y m   oczkowaniu  i      p r a w y    1
                        '###########################################################################|
                        Rysuj_Oczko(Pozycja_OGX_ + ROZNICAP, _Y + (_leftPadding * 2.8346456692913384), srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                        Rysuj_Oczko(_X - ROZNICAP, _Y + (_leftPadding * 2.8346456692913384), srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)

                    End If


                    '####################################################################################################################################################################
                    '                   r o g i    L E W Y    |   |   p r a w y
                    '####################################################################################################################################################################
                    Rysuj_Oczko(Pozycja_OGX_ - (_leftPadding * 2.8346456692913384), Pozycja_OGY_, srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                    ' The side eyelets of each corner keep the reference y and move one
                    ' _leftPadding outward in x. Every corner thus gets one eyelet in the
                    ' horizontal edge band and one in the vertical band.
                    Rysuj_Oczko(_X + (_leftPadding * 2.8346456692913384), Pozycja_OGY_, srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)

                    Rysuj_Oczko(Pozycja_OGX_ - (_leftPadding * 2.8346456692913384), _Y, srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                    Rysuj_Oczko(_X + (_leftPadding * 2.8346456692913384), _Y, srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                    ' Doubled side eyelets are moved ROZNICAP inward along y from each corner.
                    If sb_Podwojne.Value = True Then
                        '####################################################################################################################################################################
                        '                   r o g i    L E W Y    |   po d w o j n y m  o c z k o w a n i u   |   p r a w y
                        '####################################################################################################################################################################
                        Rysuj_Oczko(Pozycja_OGX_ - (_leftPadding * 2.8346456692913384), Pozycja_OGY_ + ROZNICAP, srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                        Rysuj_Oczko(_X + (_leftPadding * 2.8346456692913384), Pozycja_OGY_ + ROZNICAP, srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                        Rysuj_Oczko(Pozycja_OGX_ - (_leftPadding * 2.8346456692913384), _Y - ROZNICAP, srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                        Rysuj_Oczko(_X + (_leftPadding * 2.8346456692913384), _Y - ROZNICAP, srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)

                    End If
                    ' Default spacing when no eyelets lie between the corners: the
                    ' corner-to-corner distance minus ROZNICAP, converted with 0.35278 (25.4 / 72,
                    ' millimetres per point) and rounded to whole millimetres. Example: 2777.96 −
                    ' 85.04 = 2692.92 pt gives 950 mm.
                    PozycjaTop = Math.Round(((_X - Pozycja_OGX_) - ROZNICAP) * 0.35278, 0)
                    PozycjaBottom = Math.Round(((_X - Pozycja_OGX_) - ROZNICAP) * 0.35278, 0)

                    If Me.nud_Top.Value > 2 Then

                        ' nud_Top counts the corners too, so Top − 2 eyelets go between them and
                        ' the span is split into Top − 1 equal steps. Example: Top = 5 over
                        ' 2692.92 pt gives a step of 673.23 pt, with eyelets 1, 2 and 3 steps from
                        ' Pozycja_OGX_. The loop counter is ImpositionHelper.PageIndexA, so that
                        ' value is overwritten on every redraw.
                        For Imposition.ImpositionHelper.PageIndexA = 1 To (Me.nud_Top.Value - 2)
                            'może iść na oczkach
                            Dim PozycjaOczkaX As Single = (Imposition.ImpositionHelper.PageIndexA * ((_X - Pozycja_OGX_) / ((Me.nud_Top.Value - 2) + 1))) + Pozycja_OGX_
                            ' A single eyelet goes at the step position. In double mode a pair
                            ' centred on the step, ROZNICAP apart, replaces it.
                            If sb_Podwojne.Value = False Then
                                Rysuj_Oczko(PozycjaOczkaX, Pozycja_OGY_ - (_leftPadding * 2.8346456692913384), srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                            End If
                            If sb_Podwojne.Value = True Then
                                Rysuj_Oczko(PozycjaOczkaX - (ROZNICAP / 2), Pozycja_OGY_ - (_leftPadding * 2.8346456692913384), srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                                Rysuj_Oczko(PozycjaOczkaX + (ROZNICAP / 2), Pozycja_OGY_ - (_leftPadding * 2.8346456692913384), srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                            End If
                        Next
                        ' With intermediate eyelets the reported spacing becomes (span − ROZNICAP)
                        ' / (Top − 1). In the example, 673.23 pt × 0.35278 = 237.50, which
                        ' Math.Round takes to the even neighbour, 238 mm.
                        PozycjaTop = Math.Round((((_X - Pozycja_OGX_) - ROZNICAP) / ((Me.nud_Top.Value - 2) + 1)) * 0.35278, 0)
                    End If
                    ' The bottom edge repeats the top-edge placement on the band one _leftPadding
                    ' below _Y, using nud_Bottom for the count.
                    If Me.nud_Bottom.Value > 2 Then

                        For Imposition.ImpositionHelper.PageIndexA = 1 To (Me.nud_Bottom.Value - 2)
                            'może iść na oczkach
                            Dim PozycjaOczkaX As Single = (Imposition.ImpositionHelper.PageIndexA * ((_X - Pozycja_OGX_) / ((Me.nud_Bottom.Value - 2) + 1))) + Pozycja_OGX_
                            If sb_Podwojne.Value = False Then
                                ' Bottom intermediates sit in the same band as the bottom corner
                                ' eyelets.
                                Rysuj_Oczko(PozycjaOczkaX, _Y + (_leftPadding * 2.8346456692913384), srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                            End If
                            If sb_Podwojne.Value = True Then
                                Rysuj_Oczko(PozycjaOczkaX - (ROZNICAP / 2), _Y + (_leftPadding * 2.8346456692913384), srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                                Rysuj_Oczko(PozycjaOczkaX + (ROZNICAP / 2), _Y + (_leftPadding * 2.8346456692913384), srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                            End If

                        Next
                        PozycjaBottom = Math.Round(((_X - Pozycja_OGX_) / ((Me.nud_Bottom.Value - 2) + 1)) * 0.35278, 0)
                    End If

                    ' Left and right defaults take the vertical corner-to-corner span in the same
                    ' way the top and bottom defaults take the horizontal one.
                    PozycjaLeft = Math.Round(((_Y - Pozycja_OGY_) - ROZNICAP) * 0.35278, 0)
                    PozycjaRight = Math.Round(((_Y - Pozycja_OGY_) - ROZNICAP) * 0.35278, 0)

                    ' Side intermediates are spaced along y by (_Y − Pozycja_OGY_) / (Left − 1).
                    If Me.nud_Left.Value > 2 Then

                        For Imposition.ImpositionHelper.PageIndexA = 1 To (Me.nud_Left.Value - 2) Step 1
                            'może iść na oczkach
                            Dim PozycjaOczkaY As Single = (Imposition.ImpositionHelper.PageIndexA * ((_Y - Pozycja_OGY_) / ((Me.nud_Left.Value - 2) + 1))) + Pozycja_OGY_
                            If sb_Podwojne.Value = False Then
                                ' Left-side intermediates use the x of the side corner eyelets,
                                ' one _leftPadding left of Pozycja_OGX_.
                                Rysuj_Oczko(Pozycja_OGX_ - (_leftPadding * 2.8346456692913384), PozycjaOczkaY, srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                            End If
                            If sb_Podwojne.Value = True Then
                                Rysuj_Oczko(Pozycja_OGX_ - (_leftPadding * 2.8346456692913384), PozycjaOczkaY - (ROZNICAP / 2), srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                                Rysuj_Oczko(Pozycja_OGX_ - (_leftPadding * 2.8346456692913384), PozycjaOczkaY + (ROZNICAP / 2), srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                            End If
                        Next

                        ' Side spacing with intermediates is (span − ROZNICAP) / (Left − 1), in
                        ' whole millimetres.
                        PozycjaLeft = Math.Round((((_Y - Pozycja_OGY_) - ROZNICAP) / ((Me.nud_Left.Value - 2) + 1)) * 0.35278, 0)

                    End If

                    If Me.nud_Right.Value > 2 Then

                        For Imposition.ImpositionHelper.PageIndexA = 1 To (Me.nud_Right.Value - 2) Step 1
                            'może iść na oczkach
                            Dim PozycjaOczkaY As Single = (Imposition.ImpositionHelper.PageIndexA * ((_Y - Pozycja_OGY_) / ((Me.nud_Right.Value - 2) + 1))) + Pozycja_OGY_
                            If sb_Podwojne.Value = False Then
                                ' Right-side intermediates sit one _leftPadding right of _X, level
                                ' with the right corner side eyelets.
                                Rysuj_Oczko((_X + (_leftPadding * 2.8346456692913384)), PozycjaOczkaY, srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                            End If
                            If sb_Podwojne.Value = True Then
                                Rysuj_Oczko((_X + (_leftPadding * 2.8346456692913384)), PozycjaOczkaY - (ROZNICAP / 2), srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                                Rysuj_Oczko((_X + (_leftPadding * 2.8346456692913384)), PozycjaOczkaY + (ROZNICAP / 2), srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                            End If

                        Next

                        PozycjaRight = Math.Round((((_Y - Pozycja_OGY_) - ROZNICAP) / ((Me.nud_Right.Value - 2) + 1)) * 0.35278, 0)

                    End If
                End If

                '###############################################################################################################################################################################################33
                '                                                 ramka WEWNĘTRZNA            lustro
                '###############################################################################################################################################################################################33
                If rb_OczkaNaRamceFront.Checked = True Then


                    ' Front-frame mode places the four corner eyelets directly on the reference
                    ' points, 1.5 × _leftPadding from each edge. That is halfway between the
                    ' dashed frames at one and two _leftPadding. No corner diagonals are drawn in
                    ' this mode.
                    Pozycja_OGX_ = ((_leftPadding / 2) * 3) * 2.8346456692913384
                    Pozycja_OGY_ = ((_leftPadding / 2) * 3) * 2.8346456692913384
                    _X = _pageWidth - (((_leftPadding / 2) * 3) * 2.8346456692913384)
                    _Y = _pageHeight - (((_leftPadding / 2) * 3) * 2.8346456692913384)

                    '###########################################################################
                    '            r o g i    g o r n e    l e w y  ' i     p r a w y  
                    '###########################################################################|
                    Rysuj_Oczko(Pozycja_OGX_, Pozycja_OGY_, srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                    Rysuj_Oczko(_X, Pozycja_OGY_, srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                    '###########################################################################
                    '            r o g i    d o l n e     l e w y        i      p r a w y
                    '###########################################################################|
                    Rysuj_Oczko(Pozycja_OGX_, _Y, srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                    Rysuj_Oczko(_X, _Y, srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)

                    ' Default top and bottom spacings are set here, before the doubled corners are
                    ' placed. The subtraction still holds without doubling, because ROZNICAP is
                    ' then 0.
                    PozycjaTop = Math.Round(((_X - Pozycja_OGX_) - ROZNICAP) * 0.35278, 0)
                    PozycjaBottom = Math.Round(((_X - Pozycja_OGX_) - ROZNICAP) * 0.35278, 0)

                    ' In this mode doubled corners get two extra eyelets each, ROZNICAP inward
                    ' along x and ROZNICAP inward along y, for three per corner.
                    If sb_Podwojne.Value = True Then
                        '###########################################################################
                        '            r o g i    g o r n e  1   l e w y   i     p r a w y   1 
                        '###########################################################################|
                        Rysuj_Oczko(Pozycja_OGX_ + ROZNICAP, Pozycja_OGY_, srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                        Rysuj_Oczko(_X - ROZNICAP, Pozycja_OGY_, srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)

                        Rysuj_Oczko(Pozycja_OGX_, Pozycja_OGY_ + ROZNICAP, srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                        Rysuj_Oczko(_X, Pozycja_OGY_ + ROZNICAP, srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                        '###########################################################################
                        '            r o g i    d o l n e    1   l e w y       p o    d w o j n y m   oczkowaniu  i      p r a w y    1
                        '###########################################################################|
                        Rysuj_Oczko(Pozycja_OGX_ + ROZNICAP, _Y, srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                        Rysuj_Oczko(_X - ROZNICAP, _Y, srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                        Rysuj_Oczko(Pozycja_OGX_, _Y - ROZNICAP, srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                        Rysuj_Oczko(_X, _Y - ROZNICAP, srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)

                    End If
                    'oczkowanie  górne
                    If Me.nud_Top.Value > 2 Then
                        ' Top intermediates use the same step rule as back mode, but sit on the
                        ' reference line itself rather than above it.
                        For Imposition.ImpositionHelper.PageIndexA = 1 To (Me.nud_Top.Value - 2)
                            'może iść na oczkach
                            Dim PozycjaOczkaX As Single = (Imposition.ImpositionHelper.PageIndexA * ((_X - Pozycja_OGX_) / ((Me.nud_Top.Value - 2) + 1))) + Pozycja_OGX_
                            If sb_Podwojne.Value = False Then
                                Rysuj_Oczko(PozycjaOczkaX, Pozycja_OGY_, srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                            End If
                            If sb_Podwojne.Value = True Then
                                Rysuj_Oczko(PozycjaOczkaX - (ROZNICAP / 2), Pozycja_OGY_, srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                                Rysuj_Oczko(PozycjaOczkaX + (ROZNICAP / 2), Pozycja_OGY_, srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                            End If

                        Next
                        PozycjaTop = Math.Round((((_X - Pozycja_OGX_) - ROZNICAP) / ((Me.nud_Top.Value - 2) + 1)) * 0.35278, 0)

                    End If
                    'oczkowanie  dolne
                    If Me.nud_Bottom.Value > 2 Then

                        ' Bottom intermediates sit on the _Y line, with the step taken from
                        ' nud_Bottom.
                        For Imposition.ImpositionHelper.PageIndexA = 1 To (Me.nud_Bottom.Value - 2)
                            'może iść na oczkach
                            Dim PozycjaOczkaX As Single = (Imposition.ImpositionHelper.PageIndexA * ((_X - Pozycja_OGX_) / ((Me.nud_Bottom.Value - 2) + 1))) + Pozycja_OGX_
                            If sb_Podwojne.Value = False Then
                                Rysuj_Oczko(PozycjaOczkaX, _Y, srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                            End If
                            If sb_Podwojne.Value = True Then
                                Rysuj_Oczko(PozycjaOczkaX - (ROZNICAP / 2), _Y, srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                                Rysuj_Oczko(PozycjaOczkaX + (ROZNICAP / 2), _Y, srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                            End If
                        Next
                        PozycjaBottom = Math.Round((((_X - Pozycja_OGX_) - ROZNICAP) / ((Me.nud_Bottom.Value - 2) + 1)) * 0.35278, 0)
                    End If

                    ' Side defaults are the vertical corner-to-corner span in millimetres. They
                    ' are replaced below when a side has intermediate eyelets.
                    PozycjaLeft = Math.Round((_Y - Pozycja_OGY_) * 0.35278, 1)
                    PozycjaRight = Math.Round((_Y - Pozycja_OGY_) * 0.35278, 1)

                    ' Left-edge eyelets stay at x = Pozycja_OGX_ and step along y.
                    If Me.nud_Left.Value > 2 Then

                        For Imposition.ImpositionHelper.PageIndexA = 1 To (Me.nud_Left.Value - 2) Step 1
                            'może iść na oczkach
                            Dim PozycjaOczkaY As Single = (Imposition.ImpositionHelper.PageIndexA * ((_Y - Pozycja_OGY_) / ((Me.nud_Left.Value - 2) + 1))) + Pozycja_OGY_
                            If sb_Podwojne.Value = False Then
                                Rysuj_Oczko(Pozycja_OGX_, PozycjaOczkaY, srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                            End If
                            If sb_Podwojne.Value = True Then
                                Rysuj_Oczko(Pozycja_OGX_, PozycjaOczkaY - (ROZNICAP / 2), srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                                Rysuj_Oczko(Pozycja_OGX_, PozycjaOczkaY + (ROZNICAP / 2), srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                            End If


                        Next

                        PozycjaLeft = Math.Round(((_Y - Pozycja_OGY_) - ROZNICAP) / ((Me.nud_Left.Value - 2) + 1) * 0.35278, 0)

                    End If

                    ' Right-edge eyelets stay at x = _X, with the same step rule using nud_Right.
                    If Me.nud_Right.Value > 2 Then

                        For Imposition.ImpositionHelper.PageIndexA = 1 To (Me.nud_Right.Value - 2) Step 1
                            'może iść na oczkach
                            Dim PozycjaOczkaY As Single = (Imposition.ImpositionHelper.PageIndexA * ((_Y - Pozycja_OGY_) / ((Me.nud_Right.Value - 2) + 1))) + Pozycja_OGY_
                            If sb_Podwojne.Value = False Then
                                Rysuj_Oczko(_X, PozycjaOczkaY, srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                            End If
                            If sb_Podwojne.Value = True Then
                                Rysuj_Oczko(_X, PozycjaOczkaY - (ROZNICAP / 2), srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                                Rysuj_Oczko(_X, PozycjaOczkaY + (ROZNICAP / 2), srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                            End If

                        Next

                        PozycjaRight = Math.Round(((_Y - Pozycja_OGY_) - ROZNICAP) / ((Me.nud_Right.Value - 2) + 1) * 0.35278, 0)
                    End If

                End If

                '###############################################################################################################################################################################################33
                '                                                 ramka własna
                '###############################################################################################################################################################################################33
                If rb_OczkaUser.Checked = True Then

                    ' User mode moves the reference points nud_Odsuniecie mm inside the dashed
                    ' frame at one _leftPadding. With a 15 mm offset and 20 mm padding, each
                    ' corner sits 35 mm = 99.21 pt from both edges.
                    Pozycja_OGX_ = (Me.nud_Odsuniecie.Value + (_leftPadding * 1)) * 2.8346456692913384
                    Pozycja_OGY_ = (Me.nud_Odsuniecie.Value + (_leftPadding * 1)) * 2.8346456692913384
                    _X = _pageWidth - ((Me.nud_Odsuniecie.Value + (_leftPadding * 1)) * 2.8346456692913384)
                    _Y = _pageHeight - ((Me.nud_Odsuniecie.Value + (_leftPadding * 1)) * 2.8346456692913384)

                    '###########################################################################
                    '            r o g i    g o r n e    l e w y  ' i     p r a w y  
                    '###########################################################################|
                    Rysuj_Oczko(Pozycja_OGX_, Pozycja_OGY_, srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                    Rysuj_Oczko(_X, Pozycja_OGY_, srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                    '###########################################################################
                    '            r o g i    d o l n e     l e w y        i      p r a w y
                    '###########################################################################|
                    Rysuj_Oczko(Pozycja_OGX_, _Y, srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                    Rysuj_Oczko(_X, _Y, srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                    ' Doubling adds the same eight extra corner eyelets as front mode.
                    If sb_Podwojne.Value = True Then
                        '###########################################################################
                        '            r o g i    g o r n e  1   l e w y   i     p r a w y   1 
                        '###########################################################################|
                        Rysuj_Oczko(Pozycja_OGX_ + ROZNICAP, Pozycja_OGY_, srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                        Rysuj_Oczko(_X - ROZNICAP, Pozycja_OGY_, srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)

                        Rysuj_Oczko(Pozycja_OGX_, Pozycja_OGY_ + ROZNICAP, srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                        Rysuj_Oczko(_X, Pozycja_OGY_ + ROZNICAP, srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                        '###########################################################################
                        '            r o g i    d o l n e    1   l e w y       p o    d w o j n y m   oczkowaniu  i      p r a w y    1
                        '###########################################################################|
                        Rysuj_Oczko(Pozycja_OGX_ + ROZNICAP, _Y, srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                        Rysuj_Oczko(_X - ROZNICAP, _Y, srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                        Rysuj_Oczko(Pozycja_OGX_, _Y - ROZNICAP, srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                        Rysuj_Oczko(_X, _Y - ROZNICAP, srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                    End If

                    ' Spacings and intermediate eyelets follow the same step rule as the other
                    ' modes, measured between these user-placed corners.
                    PozycjaTop = Math.Round(((_X - Pozycja_OGX_) - ROZNICAP) * 0.35278, 0)
                    PozycjaBottom = Math.Round(((_X - Pozycja_OGX_) - ROZNICAP) * 0.35278, 0)


                    If nud_Top.Value > 2 Then
                        'oczkowanie górne
                        For Imposition.ImpositionHelper.PageIndexA = 1 To (nud_Top.Value - 2)
                            'może iść na oczkach
                            Dim PozycjaX As Single = (Imposition.ImpositionHelper.PageIndexA * ((_X - Pozycja_OGX_) / ((nud_Top.Value - 2) + 1))) + Pozycja_OGX_
                            If sb_Podwojne.Value = False Then
                                Rysuj_Oczko(PozycjaX, Pozycja_OGY_, srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                            End If
                            If sb_Podwojne.Value = True Then
                                Rysuj_Oczko(PozycjaX - (ROZNICAP / 2), Pozycja_OGY_, srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                                Rysuj_Oczko(PozycjaX + (ROZNICAP / 2), Pozycja_OGY_, srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                            End If
                        Next
                        PozycjaTop = Math.Round((((_X - Pozycja_OGX_) - ROZNICAP) / ((nud_Top.Value - 2) + 1)) * 0.35278, 0)
                    End If
                    If nud_Bottom.Value > 2 Then
                        'oczkowanie dolne
                        For Imposition.ImpositionHelper.PageIndexA = 1 To (nud_Bottom.Value - 2)

                            'może iść na oczkach
                            Dim PozycjaX As Single = (Imposition.ImpositionHelper.PageIndexA * ((_X - Pozycja_OGX_) / ((nud_Bottom.Value - 2) + 1))) + Pozycja_OGX_
                            If sb_Podwojne.Value = False Then
                                Rysuj_Oczko(PozycjaX, _Y, srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                            End If
                            If sb_Podwojne.Value = True Then
                                Rysuj_Oczko(PozycjaX - (ROZNICAP / 2), _Y, srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                                Rysuj_Oczko(PozycjaX + (ROZNICAP / 2), _Y, srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                            End If
                        Next
                        PozycjaBottom = Math.Round((((_X - Pozycja_OGX_) - ROZNICAP) / ((nud_Bottom.Value - 2) + 1)) * 0.35278, 0)
                    End If

                    ' Side defaults, used until a side has intermediate eyelets.
                    PozycjaLeft = Math.Round((_Y - Pozycja_OGY_) * 0.35278, 0)
                    PozycjaRight = Math.Round((_Y - Pozycja_OGY_) * 0.35278, 0)

                    If Me.nud_Left.Value > 2 Then

                        For Imposition.ImpositionHelper.PageIndexA = 1 To (Me.nud_Left.Value - 2) Step 1
                            'może iść na oczkach
                            Dim PozycjaOczkaY As Single = (Imposition.ImpositionHelper.PageIndexA * ((_Y - Pozycja_OGY_) / ((Me.nud_Left.Value - 2) + 1))) + Pozycja_OGY_
                            If sb_Podwojne.Value = False Then
                                Rysuj_Oczko(Pozycja_OGX_, PozycjaOczkaY, srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                            End If
                            If sb_Podwojne.Value = True Then
                                Rysuj_Oczko(Pozycja_OGX_, PozycjaOczkaY - (ROZNICAP / 2), srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                                Rysuj_Oczko(Pozycja_OGX_, PozycjaOczkaY + (ROZNICAP / 2), srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                            End If
                        Next

                        PozycjaLeft = Math.Round((((_Y - Pozycja_OGY_) - ROZNICAP) / ((Me.nud_Left.Value - 2) + 1)) * 0.35278, 0)

                    End If

                    If Me.nud_Right.Value > 2 Then

                        For Imposition.ImpositionHelper.PageIndexA = 1 To (Me.nud_Right.Value - 2) Step 1
                            'może iść na oczkach
                            Dim PozycjaOczkaY As Single = (Imposition.ImpositionHelper.PageIndexA * ((_Y - Pozycja_OGY_) / ((Me.nud_Right.Value - 2) + 1))) + Pozycja_OGY_
                            If sb_Podwojne.Value = False Then
                                Rysuj_Oczko(_X, PozycjaOczkaY, srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                            End If
                            If sb_Podwojne.Value = True Then
                                Rysuj_Oczko(_X, PozycjaOczkaY - (ROZNICAP / 2), srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                                Rysuj_Oczko(_X, PozycjaOczkaY + (ROZNICAP / 2), srednica_mzacki - (gruoscka / 2), KOLOR_RN, KOLOR_OCZKA, gruoscka, strona)
                            End If
                        Next

                        PozycjaRight = Math.Round((((_Y - Pozycja_OGY_) - ROZNICAP) / ((Me.nud_Right.Value - 2) + 1)) * 0.35278, 0)

                    End If

                End If
                ' The caption shows output size and spacings. Each size is the source size in
                ' points × 0.35278, rounded to one decimal, plus twice the bleed. Because + binds
                ' tighter than &, the sum is formed before concatenation, so 2834.65 pt with 5 mm
                ' bleed reads 1000 + 10 = 1010.
                If _isCorrected = False Then
                    Me.GP_Viewer.Text = Messages.txtRozmiary_wynikowego_PDF & ": " & Math.Round((Math.Abs(Imposition.ImpositionHelper.ImageWidthMm) * 0.35278), 1) + (Me.nud_SpadDodany.Value * 2) & "x" & Math.Round((Math.Abs(Imposition.ImpositionHelper.ImageHeightMm) * 0.35278), 1) + (Me.nud_SpadDodany.Value * 2) & " mm (" & Messages.txtodstępyGD & ": " & PozycjaTop & "mm i " & PozycjaBottom & "mm; " & Messages.txtodstępyLP & ": " & PozycjaLeft & "mm i " & PozycjaRight & "mm)"
                End If

                ' With _isCorrected set, the two dimensions are shown height first. A string-table
                ' entry also takes the place of the literal separator before the spacings.
                If _isCorrected = True Then
                    Me.GP_Viewer.Text = Messages.txtRozmiary_wynikowego_PDF & ": " & Math.Round((Math.Abs(Imposition.ImpositionHelper.ImageHeightMm) * 0.35278), 1) + (Me.nud_SpadDodany.Value * 2) & "x" & Math.Round((Math.Abs(Imposition.ImpositionHelper.ImageWidthMm) * 0.35278), 1) + (Me.nud_SpadDodany.Value * 2) & Resources2.StringTable.LookupText(42288) & Messages.txtodstępyGD & ": " & PozycjaTop & "mm i " & PozycjaBottom & "mm; " & Messages.txtodstępyLP & ": " & PozycjaLeft & "mm i " & PozycjaRight & "mm)"
                End If

                '----------------------------ramka netto-------------------------------------
                If sb_RamkaNetto.Value = True Then
                    ' Optional solid frame in KOLOR_RN, 2.8346457 pt (1 mm) wide, on the same
                    ' rectangle as the dashed guide at one _leftPadding.
                    strona.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(((_leftPadding / 1) * 2.8346456692913384), ((_leftPadding / 1) * 2.8346456692913384), _pageWidth - ((_leftPadding * 2) * 2.8346456692913384), _pageHeight - ((_leftPadding * 2) * 2.8346456692913384), KOLOR_RN, 2.8346457, ceTe.DynamicPDF.LineStyle.Solid))

                End If

                '--------------------ramka brutto----------------------------------------'
                If sb_RamkaBrutto.Value = True Then
                    ' This second optional frame is inset by nud_GruboscMarkera millimetres on
                    ' every side, not by _leftPadding.
                    strona.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(((Me.nud_GruboscMarkera.Value / 1) * 2.8346456692913384), ((Me.nud_GruboscMarkera.Value / 1) * 2.8346456692913384), _pageWidth - ((Me.nud_GruboscMarkera.Value / 1) * 2 * 2.8346456692913384), _pageHeight - ((Me.nud_GruboscMarkera.Value / 1) * 2 * 2.8346456692913384), KOLOR_RN, 2.8346457, ceTe.DynamicPDF.LineStyle.Solid))

                End If

                'ewentualny opis pliku - obecnie nazwa pliku
                Dim opiss As String = ""
                ' The description defaults to the file name of _currentFilePath without its
                ' folders. With sb_OpisWlasny on, the text of tb_Opis is used instead.
                If Me.sb_OpisWlasny.Value = False Then
                    opiss = IO.Path.GetFileName(_currentFilePath)
                End If

                If Me.sb_OpisWlasny.Value = True Then
                    opiss = Me.tb_Opis.Text
                End If

                '######################################################################################''
                '   k s z t a l t o w a n i e   c z c i o n k i    !!!!!!!!!!!
                Dim Czcionka As ceTe.DynamicPDF.Text.OpenTypeFont = Nothing
                ' The bold switch picks one string-table font entry and regular picks another. If
                ' loading the chosen font throws, the regular entry is loaded again outside any
                ' handler, so a failure there propagates out of this method.
                Try
                    If sb_Bold.Value = True Then Czcionka = New ceTe.DynamicPDF.Text.OpenTypeFont(Resources2.StringTable.LookupText(42318))
                    If sb_Bold.Value = False Then Czcionka = New ceTe.DynamicPDF.Text.OpenTypeFont(Resources2.StringTable.LookupText(17292))
                Catch ex As Exception
                    Czcionka = New ceTe.DynamicPDF.Text.OpenTypeFont(Resources2.StringTable.LookupText(17292))
                End Try

                ' Embedding places the font data in the PDF, so the labels do not depend on fonts
                ' installed where the preview is opened.
                Czcionka.Embed = True
                '######################################################################################''
                '   k s z t a l t o w a n i e   l a b e l  ' i
                Dim ETYKIETKA As New ceTe.DynamicPDF.PageElements.Label(opiss, _pageWidth, 0, _pageHeight, _pageWidth, Czcionka, Me.nud_StopienPisma.Value, KOLOR_RN)
                ' The first description label is anchored at the page's top-right corner, in a box
                ' as wide as the page height. It is rotated 90 degrees so the text runs along the
                ' right edge, right-aligned along that run and centred across it.
                ETYKIETKA.Angle = 90
                ETYKIETKA.Align = ceTe.DynamicPDF.TextAlign.Right
                ETYKIETKA.VAlign = ceTe.DynamicPDF.VAlign.Center
                strona.Elements.Add(ETYKIETKA)

                '___________________TEKSTY LUSTRZANE________________________________________________''
                Dim ETYKIETKA2 As New ceTe.DynamicPDF.PageElements.Label(opiss, 0, _pageHeight, _pageHeight, _pageHeight, Czcionka, Me.nud_StopienPisma.Value, KOLOR_RN)
                ' Its mirror starts at the bottom-left corner and is rotated 270 degrees, putting
                ' the same text along the left edge facing the other way.
                ETYKIETKA2.Angle = 270.0F
                ETYKIETKA2.Align = ceTe.DynamicPDF.TextAlign.Right
                ETYKIETKA2.VAlign = ceTe.DynamicPDF.VAlign.Center
                strona.Elements.Add(ETYKIETKA2)

                ' Cut lines are drawn only when at least one of the two cut counts is above zero.
                ' The cell labels further down sit inside the same condition.
                If (Me.nud_CiecPZ.Value > 0) Or (Me.nud_CiecPI.Value > 0) Then
                    If (Me.nud_CiecPZ.Value > 0) Then
                        'linia poziomo
                        For _horizontalIndex = 1 To Me.nud_CiecPZ.Value
                            ' nud_CiecPZ vertical cut lines, 2 pt magenta, at x = _eyeSizes(1)
                            ' through _eyeSizes(n) in points, each spanning the full page height.
                            strona.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(_eyeSizes(_horizontalIndex), 0, _eyeSizes(_horizontalIndex), _pageHeight, 2.0, _magentaColor, ceTe.DynamicPDF.LineStyle.Solid))

                            '##################################################################################################################################''
                            '                          o d l a d k i
                            '##################################################################################################################################''
                            'prawa strona
                            If (Me.sb_ZzPrawej.Value = True) And (Me.TabNumeric.Value > 0) Then
                                ' Overlap guide: a thinner dashed line TabNumeric mm to the right
                                ' of the cut when sb_ZzPrawej is on, and to the left otherwise. No
                                ' guide is drawn at zero overlap. Example: a cut at 500 pt with 10
                                ' mm overlap puts the dashed line at 528.35 pt.
                                strona.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(_eyeSizes(_horizontalIndex) + (Me.TabNumeric.Value * 2.8346456692913384), 0, _eyeSizes(_horizontalIndex) + (Me.TabNumeric.Value * 2.8346456692913384), _pageHeight, 1.0, _magentaColor, ceTe.DynamicPDF.LineStyle.DashLarge))
                            End If
                            'lewa strona
                            If (Me.sb_ZzPrawej.Value = False) And (Me.TabNumeric.Value > 0) Then
                                strona.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(_eyeSizes(_horizontalIndex) - (Me.TabNumeric.Value * 2.8346456692913384), 0, _eyeSizes(_horizontalIndex) - (Me.TabNumeric.Value * 2.8346456692913384), _pageHeight, 1.0, _magentaColor, ceTe.DynamicPDF.LineStyle.DashLarge))
                            End If
                        Next

                    End If

                    If (Me.nud_CiecPI.Value > 0) Then
                        'linia pionowo
                        For _startIndex = 1 To Me.nud_CiecPI.Value
                            ' nud_CiecPI horizontal cuts at y = _eyeOffsets(1) through
                            ' _eyeOffsets(n), spanning the full page width.
                            strona.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, _eyeOffsets(_startIndex), _pageWidth, _eyeOffsets(_startIndex), 2.0, _magentaColor, ceTe.DynamicPDF.LineStyle.Solid))

                            '##################################################################################################################################''
                            '                          o d l a d k a   D O L
                            '##################################################################################################################################''
                            If (Me.sb_ZDolu.Value = True) And (Me.nud_ZakladkaGD.Value > 0) Then
                                ' With sb_ZDolu on, the overlap line goes nud_ZakladkaGD mm lower
                                ' (larger y). With it off, the line goes the same distance higher.
                                strona.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, _eyeOffsets(_startIndex) + (Me.nud_ZakladkaGD.Value * 2.8346456692913384), _pageWidth, _eyeOffsets(_startIndex) + (Me.nud_ZakladkaGD.Value * 2.8346456692913384), 1.0, _magentaColor, ceTe.DynamicPDF.LineStyle.DashLarge))
                            End If

                            '##################################################################################################################################''
                            '                          o d l a d k a   G O R A 
                            '##################################################################################################################################''
                            If (Me.sb_ZDolu.Value = False) And (Me.nud_ZakladkaGD.Value > 0) Then
                                strona.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, _eyeOffsets(_startIndex) - (Me.nud_ZakladkaGD.Value * 2.8346456692913384), _pageWidth, _eyeOffsets(_startIndex) - (Me.nud_ZakladkaGD.Value * 2.8346456692913384), 1.0, _magentaColor, ceTe.DynamicPDF.LineStyle.DashLarge))
                            End If

                        Next

                    End If

                    'rysowanie kwadracików
                    For _horizontalIndex = 0 To Me.nud_CiecPZ.Value
                        ' Cell labels: n vertical and m horizontal cuts make (n + 1) × (m + 1)
                        ' cells. Index 0 of each array is read as the start of the first cell, so
                        ' these loops start at 0 while the cut-line loops above start at 1.
                        For _startIndex = 0 To Me.nud_CiecPI.Value
                            ' An exception for one cell skips only that cell's label, and the
                            ' loops carry on with the next cell.
                            Try

                                ' X_Ob and Y_Ob are the cell's top-left corner in points, taken
                                ' from the cut arrays.
                                Dim X_Ob As Single = _eyeSizes(_horizontalIndex)
                                Dim Y_Ob As Single = _eyeOffsets(_startIndex)
                                Dim Width_Ob As Single = 0

                                If Me.nud_CiecPZ.Value > 0 Then
                                    ' Width is the gap to the next cut, and the last cell runs to
                                    ' the right page edge. Example: with _eyeSizes holding 0, 500
                                    ' and 1000 on a 1500 pt page, the widths are 500, 500 and 500.
                                    If _horizontalIndex < Me.nud_CiecPZ.Value Then Width_Ob = (_eyeSizes(_horizontalIndex + 1) - _eyeSizes(_horizontalIndex))
                                    If _horizontalIndex = Me.nud_CiecPZ.Value Then Width_Ob = _pageWidth - _eyeSizes(_horizontalIndex)
                                End If
                                ' With no vertical cuts there is one column, as wide as the page.
                                If (Me.nud_CiecPZ.Value = 0) Then Width_Ob = _pageWidth

                                Dim Height_Ob As Single = 0
                                ' Heights follow the same rule along y, using _eyeOffsets and the
                                ' page height, and become the whole page height when there are no
                                ' horizontal cuts.
                                If Me.nud_CiecPI.Value > 0 Then
                                    If _startIndex < Me.nud_CiecPI.Value Then Height_Ob = (_eyeOffsets(_startIndex + 1) - _eyeOffsets(_startIndex))
                                    If _startIndex = Me.nud_CiecPI.Value Then Height_Ob = _pageHeight - _eyeOffsets(_startIndex)

                                End If
                                If (Me.nud_CiecPI.Value = 0) Then Height_Ob = Me._pageHeight


                                ' Cell names count from 1: column index 0 with row index 2 gives
                                ' X1Y3.
                                Dim SzablomOBJ As String = "X" & (_horizontalIndex + 1) & "Y" & (_startIndex + 1)

                                'obiekt docelowy 
                                _labelGrid(_horizontalIndex, _startIndex) = New ceTe.DynamicPDF.PageElements.Label(SzablomOBJ, X_Ob, Y_Ob, Width_Ob, Height_Ob, Czcionka, 144.0F, _magentaColor)
                                ' Each label is kept in _labelGrid under the same indices and
                                ' drawn at 144 pt in magenta, aligned to the cell's bottom-right
                                ' corner.
                                _labelGrid(_horizontalIndex, _startIndex).Angle = 0
                                _labelGrid(_horizontalIndex, _startIndex).Align = ceTe.DynamicPDF.TextAlign.Right
                                _labelGrid(_horizontalIndex, _startIndex).VAlign = ceTe.DynamicPDF.VAlign.Bottom

                                ' Cell labels are added after the cut lines, so they draw over
                                ' them.
                                strona.Elements.Add(_labelGrid(_horizontalIndex, _startIndex))
                            Catch ex As Exception
                            End Try

                        Next

                    Next

                End If

                ' The finished page is the only page of the new document.
                pdfFile.Pages.Add(strona)

                'obsluga metadanych
                pdfFile.Producer = My.Settings.docProducer
                ' Producer and Creator come from application settings. The four text fields below
                ' come from Form_Opcje. When a box is empty, its field falls back to the file name
                ' of _hintText without extension, followed by PendingText and a string-table
                ' entry.
                pdfFile.Creator = My.Settings.docCreator

                If Form_Opcje.TextBoxX_Autor.Text <> "" Then
                    pdfFile.Author = Form_Opcje.TextBoxX_Autor.Text
                Else
                    pdfFile.Author = IO.Path.GetFileNameWithoutExtension(_hintText) & SettingsExport.SettingsFileWriter.PendingText & Resources2.StringTable.LookupText(10686)
                End If

                If Form_Opcje.TextBoxX_Tytul.Text <> "" Then
                    pdfFile.Title = Form_Opcje.TextBoxX_Tytul.Text
                Else
                    pdfFile.Title = IO.Path.GetFileNameWithoutExtension(_hintText) & SettingsExport.SettingsFileWriter.PendingText & Resources2.StringTable.LookupText(10686)
                End If

                If Form_Opcje.TextBoxX_Temat.Text <> "" Then
                    pdfFile.Subject = Form_Opcje.TextBoxX_Temat.Text
                Else
                    pdfFile.Subject = IO.Path.GetFileNameWithoutExtension(_hintText) & SettingsExport.SettingsFileWriter.PendingText & Resources2.StringTable.LookupText(10686)
                End If

                If Form_Opcje.TextBoxX_Keywords.Text <> "" Then
                    pdfFile.Keywords = Form_Opcje.TextBoxX_Keywords.Text
                Else
                    pdfFile.Keywords = IO.Path.GetFileNameWithoutExtension(_hintText) & SettingsExport.SettingsFileWriter.PendingText & Resources2.StringTable.LookupText(10686)
                End If

                ' Draw writes the whole document to tmpPDF.pdf in BasePath, the path deleted
                ' earlier and the one the viewer loads next.
                pdfFile.Draw(SettingsExport.SettingsFileWriter.BasePath & "\tmpPDF.pdf")

                ' pdfFile stays Nothing until the next redraw creates a new document.
                pdfFile = Nothing
                '----------------------------------------------------------''
                '     przeladowanie PDF VIEWERA
                '----------------------------------------------------------''
                GetPdfDocument().Load(SettingsExport.SettingsFileWriter.BasePath & "\tmpPDF.pdf")


                ' The zoom is set back before the scroll position. Math.Abs makes the saved scroll
                ' values non-negative before they are applied.
                Viewer.Zoom = _pageScale
                Viewer.ScrollPosition = New Point(System.Math.Abs(_zoomLevel), System.Math.Abs(_pageCount))
                ' The viewer becomes visible again only now, after the load and the view restore,
                ' and the normal cursor returns at the same point.
                Viewer.Visible = True
                Cursor = Cursors.Default

            End If

        End Sub
    End Class
End Namespace
