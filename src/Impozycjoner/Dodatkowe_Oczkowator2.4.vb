' Builds an eyelet-marked copy of one page of the loaded PDF when the execute button is clicked,
' and saves it next to the source file. Form values first become three colours, and each one is
' either process CMYK or a named spot ink whose recipe is stored in
' SettingsFileWriter.ResourceMap. A page enlarged by the added bleed then receives, in order, the
' bleed content, the source page, eyelets placed through Rysuj_Oczko in one of three modes,
' optional frames and rotated side labels. Once that page is drawn to disk, it can be read back
' and cut into overlapping tiles, each saved as its own PDF. The shell then opens the result and
' its folder.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.Merger
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF.Text

Namespace Impozycjoner
Partial Public Class Dodatkowe_Oczkowator2
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Does nothing unless _isFileLoaded is set. While it works, the cursor is a wait cursor and
    ''' Viewer is hidden. Every exit path restores both before returning: a locked output file, a
    ''' failed Draw and normal completion. All millimetre values are turned into PDF points with the
    ''' factor 72/25.4 = 2.8346456692913384, so 10 mm becomes 28.35 pt.
    ''' </summary>
    Private Sub ExportEyeletPdf(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX_Wykonaj.Click

        'sprawdzamy czy jest wybrany plik
        If _isFileLoaded = True Then
            Me.Cursor = Cursors.WaitCursor
            Viewer.Visible = False

            ' KolorCutDodatkowy colours the bleed area when the bleed is filled flat. As a process
            ' colour, its four CMYK components are _currentPage, _columnOffset, _bottomMargin and
            ' _frameBlack, each read as a percentage and divided by 100. For example, 100, 0, 50,
            ' 0 becomes 1.0, 0.0, 0.5, 0.0.
            Dim KolorCutDodatkowy As ceTe.DynamicPDF.Color = Nothing

            If _isFramed = False Then
                KolorCutDodatkowy = New CmykColor(Convert.ToSingle(_currentPage / 100), Convert.ToSingle(_columnOffset / 100), Convert.ToSingle(_bottomMargin / 100), Convert.ToSingle(_frameBlack / 100))
            End If

            ' When _isFramed is set, the same four percentages become the alternate CMYK recipe of
            ' a spot ink named _frameColorName, and _frameShade is passed as the spot tint without
            ' scaling. The two branches test opposite values of one flag, so the colour ends up
            ' either process or spot.
            If _isFramed = True Then
                'dodatkowa farba
                Dim CMYKTemp As New CmykColor(Convert.ToSingle(_currentPage / 100), Convert.ToSingle(_columnOffset / 100), Convert.ToSingle(_bottomMargin / 100), Convert.ToSingle(_frameBlack / 100))
                Dim SpotColorInk As New SpotColorInk(_frameColorName, CMYKTemp)
                KolorCutDodatkowy = New ceTe.DynamicPDF.SpotColor(Convert.ToSingle(_frameShade), SpotColorInk)
                ' An ink name equal to string-table entry 16958 replaces the ink built from the
                ' form recipe with ImpositionHelper.RegistrationSpotInk, keeping the same tint.
                If _frameColorName = Resources2.StringTable.LookupText(16958) Then KolorCutDodatkowy = New ceTe.DynamicPDF.SpotColor(Convert.ToSingle(_frameShade), Imposition.ImpositionHelper.RegistrationSpotInk)


                ' Every other ink name is recorded in ResourceMap as a comma-joined percentage
                ' string such as "100,0,50,0". Removing the key before adding it leaves only the
                ' latest recipe under that name when the same ink is used again.
                If _frameColorName <> Resources2.StringTable.LookupText(16958) Then
                    SettingsExport.SettingsFileWriter.ResourceMap.Remove(_frameColorName)
                    SettingsExport.SettingsFileWriter.ResourceMap.Add(_frameColorName, _currentPage & "," & _columnOffset & "," & _bottomMargin & "," & _frameBlack)
                End If

            End If

            ' KolorKonturu is passed to every Rysuj_Oczko call just before KolorCut, and it also
            ' colours the frames and the side labels. Its percentages come from _backRows,
            ' _backOffsetX, _backOffsetY and _backColumns. _isBackOnly chooses process or spot in
            ' the same way as for the bleed colour.
            Dim KolorKonturu As ceTe.DynamicPDF.Color = Nothing

            If _isBackOnly = False Then
                KolorKonturu = New CmykColor(Convert.ToSingle(_backRows / 100), Convert.ToSingle(_backOffsetX / 100), Convert.ToSingle(_backOffsetY / 100), Convert.ToSingle(_backColumns / 100))
            End If

            If _isBackOnly = True Then
                'dodatkowa farba
                Dim CMYKTemp As New CmykColor(Convert.ToSingle(_backRows / 100), Convert.ToSingle(_backOffsetX / 100), Convert.ToSingle(_backOffsetY / 100), Convert.ToSingle(_backColumns / 100))
                Dim SpotColorInk As New SpotColorInk(_contourColorName, CMYKTemp)
                KolorKonturu = New ceTe.DynamicPDF.SpotColor(Convert.ToSingle(_contourShade), SpotColorInk)
                ' The same registration-ink swap as above applies, with _contourShade as the tint;
                ' that entry is also kept out of ResourceMap.
                If _contourColorName = Resources2.StringTable.LookupText(16958) Then KolorKonturu = New ceTe.DynamicPDF.SpotColor(Convert.ToSingle(_contourShade), Imposition.ImpositionHelper.RegistrationSpotInk)

                If _contourColorName <> Resources2.StringTable.LookupText(16958) Then
                    SettingsExport.SettingsFileWriter.ResourceMap.Remove(_contourColorName)
                    SettingsExport.SettingsFileWriter.ResourceMap.Add(_contourColorName, _backRows & "," & _backOffsetX & "," & _backOffsetY & "," & _backColumns)
                End If
            End If

            ' KolorCut is the last colour given to Rysuj_Oczko. Its percentages are _eyeletCyan,
            ' _columnCount, _eyeletYellow and _endPage. _isDoubleEye selects a spot ink named
            ' _eyeletColorName, with _cornerRadius as its tint.
            Dim KolorCut As ceTe.DynamicPDF.Color = Nothing

            If _isDoubleEye = False Then
                KolorCut = New CmykColor(Convert.ToSingle(_eyeletCyan / 100), Convert.ToSingle(_columnCount / 100), Convert.ToSingle(_eyeletYellow / 100), Convert.ToSingle(_endPage / 100))
            End If



            If _isDoubleEye = True Then
                'dodatkowa farba
                Dim CMYKTemp = New CmykColor(Convert.ToSingle(_eyeletCyan / 100), Convert.ToSingle(_columnCount / 100), Convert.ToSingle(_eyeletYellow / 100), Convert.ToSingle(_endPage / 100))
                Dim SpotColorInk As New SpotColorInk(_eyeletColorName, CMYKTemp)
                KolorCut = New ceTe.DynamicPDF.SpotColor(Convert.ToSingle(_cornerRadius), SpotColorInk)

                ' The registration entry again bypasses the form recipe and is not written to
                ' ResourceMap; any other name overwrites its stored recipe with the four current
                ' percentages.
                If _eyeletColorName = Resources2.StringTable.LookupText(16958) Then KolorCut = New ceTe.DynamicPDF.SpotColor(Convert.ToSingle(_cornerRadius), Imposition.ImpositionHelper.RegistrationSpotInk)
                If _eyeletColorName <> Resources2.StringTable.LookupText(16958) Then
                    SettingsExport.SettingsFileWriter.ResourceMap.Remove(_eyeletColorName)
                    SettingsExport.SettingsFileWriter.ResourceMap.Add(_eyeletColorName, _eyeletCyan & "," & _columnCount & "," & _eyeletYellow & "," & _endPage)
                End If
            End If

            ' Turning sb_KolorOczka off throws away the colour just built, so every Rysuj_Oczko
            ' call below receives Nothing for that argument. A spot recipe recorded above stays in
            ' ResourceMap even so.
            If sb_KolorOczka.Value = False Then
                KolorCut = Nothing
            End If


            Dim Linia As Single
            ' Linia is the marker line width in points, and PromienOczka is half the marker
            ' diameter in points. Each eyelet call passes PromienOczka minus Linia/2 as its
            ' radius. A 10 mm diameter with a 1 mm line gives 14.17 − 1.42 = 12.76 pt.
            Linia = Convert.ToSingle(nud_GruboscMarkera.Value * 2.8346456692913384)
            Dim PromienOczka As Single = Convert.ToSingle(nud_SrednicaMarkera.Value / 2 * 2.8346456692913384)
            'laczenie
            'sciezka dlu
            Dim SciezkaPliku As String = _currentFilePath
            'nr strony
            Dim NrStrony As Integer = 0
            ' NrStrony is the page number from nud_Filepage. Every ImportedPageArea built from
            ' SciezkaPliku below pulls this same page of _currentFilePath.
            NrStrony = Convert.ToInt32(nud_Filepage.Value)

            ' _eyeletDiameter stores the diameter in whole millimetres. Convert.ToInt32 on a
            ' Decimal rounds halves to even, so 12.5 is stored as 12.
            _eyeletDiameter = Convert.ToInt32(nud_SrednicaMarkera.Value)
            ' pdfFile is a form-level field that holds the output document. It is set to Nothing
            ' after Draw, whether Draw succeeds or fails.
            pdfFile = New Document
            Dim ptemp As New Page(Imposition.ImpositionHelper.ImageWidthMm, Imposition.ImpositionHelper.ImageHeightMm, 0)
            'tworzymy bazową strone
            'nowsze wymiary
            'dorobiony spad
            _pageWidth = Convert.ToSingle(Imposition.ImpositionHelper.ImageWidthMm + (nud_SpadDodany.Value * 2 * 2.8346456692913384))
            ' _pageWidth holds the output page width and _pageHeight its height. Each is the
            ' source size plus the added bleed on both sides, so a 3 mm bleed adds 2 × 3 × 2.8346
            ' = 17.01 pt to each.
            _pageHeight = Convert.ToSingle(Imposition.ImpositionHelper.ImageHeightMm + (nud_SpadDodany.Value * 2 * 2.8346456692913384))
            ' The working page uses the bleed-enlarged size computed just above, so bleed is added
            ' on all four sides.
            ptemp = New Page(_pageWidth, _pageHeight, 0)

            Dim ImportedPageArea1 As ImportedPageArea = Nothing
            ' ImportedPageArea1 is the whole source page, offset by the bleed on both axes so that
            ' it sits centred on the enlarged page. It is added only after the bleed content, so
            ' it is drawn on top of that content.
            ImportedPageArea1 = New ImportedPageArea(SciezkaPliku, NrStrony, Convert.ToSingle(nud_SpadDodany.Value * 2.8346456692913384), Convert.ToSingle(nud_SpadDodany.Value * 2.8346456692913384), 1)



            ' A flat bleed fill is used only when the bleed is positive and
            ' sb_WypelnienieWycinkiem is off. It adds a page-sized rectangle in KolorCutDodatkowy,
            ' then a rectangle in CMYK 0,0,0,0 over the image area. Any other combination goes to
            ' the strip-copy branch, including zero bleed.
            If nud_SpadDodany.Value > 0 And sb_WypelnienieWycinkiem.Value = False Then
                ptemp.Elements.Add(New Rectangle(0, 0, _pageWidth, _pageHeight, 0, KolorCutDodatkowy))
                ptemp.Elements.Add(New Rectangle(Convert.ToSingle(nud_SpadDodany.Value * 2.8346456692913384), Convert.ToSingle(nud_SpadDodany.Value * 2.8346456692913384), Imposition.ImpositionHelper.ImageWidthMm, Imposition.ImpositionHelper.ImageHeightMm, 0, New CmykColor(0, 0, 0, 0)))
            Else
                ' This branch fills the bleed with eight clipped copies of the source page. Areas
                ' 2 and 3 are the left and right columns, 4 and 5 the top and bottom rows, and 6
                ' to 9 the corners. Each area spans OwlNumeric + SwlNumeric + bleed across its
                ' edge: with 5, 10 and 3 mm that is 18 × 2.8346 = 51.02 pt.
                Dim ImportedPageArea2 = New ImportedPageArea(SciezkaPliku, NrStrony, 0, Convert.ToSingle(nud_SpadDodany.Value * 2.8346456692913384), 1)
                ' ClipLeft drops the outer OwlNumeric millimetres, and ClipRight drops everything
                ' beyond OwlNumeric + SwlNumeric, which leaves a band SwlNumeric wide. With 5 and
                ' 10 mm, the band kept runs from 14.17 pt to 42.52 pt of the source.
                ImportedPageArea2.Contents.ClipLeft = Convert.ToSingle(OwlNumeric.Value * 2.8346456692913384)
                ImportedPageArea2.Contents.ClipRight = Convert.ToSingle(Imposition.ImpositionHelper.ImageWidthMm - ((OwlNumeric.Value + SwlNumeric.Value) * 2.8346456692913384))
                ImportedPageArea2.Contents.ClipTop = 0
                ImportedPageArea2.Contents.ClipBottom = 0
                ImportedPageArea2.Width = Convert.ToSingle((OwlNumeric.Value + SwlNumeric.Value + nud_SpadDodany.Value) * 2.8346456692913384)
                ImportedPageArea2.Height = Imposition.ImpositionHelper.ImageHeightMm

                ' The right column starts at _pageWidth minus the strip width, so it ends exactly
                ' at the right page edge. Its clips mirror the left strip and keep the band that
                ' lies OwlNumeric to OwlNumeric + SwlNumeric mm in from the right edge.
                Dim ImportedPageArea3 = New ImportedPageArea(SciezkaPliku, NrStrony, Convert.ToSingle(_pageWidth - ((OwlNumeric.Value + SwlNumeric.Value + nud_SpadDodany.Value) * 2.8346456692913384)), Convert.ToSingle(nud_SpadDodany.Value * 2.8346456692913384), 1)
                ImportedPageArea3.Contents.ClipLeft = Convert.ToSingle(Imposition.ImpositionHelper.ImageWidthMm - ((OwlNumeric.Value + SwlNumeric.Value) * 2.8346456692913384))
                ImportedPageArea3.Contents.ClipRight = Convert.ToSingle(OwlNumeric.Value * 2.8346456692913384)
                ImportedPageArea3.Contents.ClipTop = 0
                ImportedPageArea3.Contents.ClipBottom = 0
                ImportedPageArea3.Width = Convert.ToSingle((OwlNumeric.Value + SwlNumeric.Value + nud_SpadDodany.Value) * 2.8346456692913384)
                ImportedPageArea3.Height = Imposition.ImpositionHelper.ImageHeightMm

                ' The top and bottom rows start at x = bleed and span the image width. They repeat
                ' the band logic through ClipTop and ClipBottom. The bottom row is placed at
                ' _pageHeight minus the strip height, so it ends at the bottom edge.
                Dim ImportedPageArea4 = New ImportedPageArea(SciezkaPliku, NrStrony, Convert.ToSingle(nud_SpadDodany.Value * 2.8346456692913384), 0, 1)
                ImportedPageArea4.Contents.ClipLeft = 0
                ImportedPageArea4.Contents.ClipRight = 0
                ImportedPageArea4.Contents.ClipTop = Convert.ToSingle(OwlNumeric.Value * 2.8346456692913384)
                ImportedPageArea4.Contents.ClipBottom = Convert.ToSingle(Imposition.ImpositionHelper.ImageHeightMm - ((OwlNumeric.Value + SwlNumeric.Value) * 2.8346456692913384))
                ImportedPageArea4.Width = Imposition.ImpositionHelper.ImageWidthMm
                ImportedPageArea4.Height = Convert.ToSingle((OwlNumeric.Value + SwlNumeric.Value + nud_SpadDodany.Value) * 2.8346456692913384)

                Dim ImportedPageArea5 = New ImportedPageArea(SciezkaPliku, NrStrony, Convert.ToSingle(nud_SpadDodany.Value * 2.8346456692913384), Convert.ToSingle(_pageHeight - ((OwlNumeric.Value + SwlNumeric.Value + nud_SpadDodany.Value) * 2.8346456692913384)), 1)
                ImportedPageArea5.Contents.ClipLeft = 0
                ImportedPageArea5.Contents.ClipRight = 0
                ImportedPageArea5.Contents.ClipTop = Convert.ToSingle(Imposition.ImpositionHelper.ImageHeightMm - ((OwlNumeric.Value + SwlNumeric.Value) * 2.8346456692913384))
                ImportedPageArea5.Contents.ClipBottom = Convert.ToSingle(OwlNumeric.Value * 2.8346456692913384)
                ImportedPageArea5.Width = Imposition.ImpositionHelper.ImageWidthMm
                ImportedPageArea5.Height = Convert.ToSingle((OwlNumeric.Value + SwlNumeric.Value + nud_SpadDodany.Value) * 2.8346456692913384)

                ' Each corner piece is clipped on both axes and sized as a square of the strip
                ' width, so it receives the small patch where the two edge bands cross. The four
                ' pieces sit at the four page corners.
                Dim ImportedPageArea6 = New ImportedPageArea(SciezkaPliku, NrStrony, 0, 0, 1)
                ImportedPageArea6.Contents.ClipLeft = Convert.ToSingle(OwlNumeric.Value * 2.8346456692913384)
                ImportedPageArea6.Contents.ClipRight = Convert.ToSingle(Imposition.ImpositionHelper.ImageWidthMm - ((OwlNumeric.Value + SwlNumeric.Value) * 2.8346456692913384))
                ImportedPageArea6.Contents.ClipTop = Convert.ToSingle(OwlNumeric.Value * 2.8346456692913384)
                ImportedPageArea6.Contents.ClipBottom = Convert.ToSingle(Imposition.ImpositionHelper.ImageHeightMm - ((OwlNumeric.Value + SwlNumeric.Value) * 2.8346456692913384))
                ImportedPageArea6.Width = Convert.ToSingle((OwlNumeric.Value + SwlNumeric.Value + nud_SpadDodany.Value) * 2.8346456692913384)
                ImportedPageArea6.Height = Convert.ToSingle((OwlNumeric.Value + SwlNumeric.Value + nud_SpadDodany.Value) * 2.8346456692913384)

                Dim ImportedPageArea7 = New ImportedPageArea(SciezkaPliku, NrStrony, Convert.ToSingle(_pageWidth - ((OwlNumeric.Value + SwlNumeric.Value + nud_SpadDodany.Value) * 2.8346456692913384)), 0, 1)
                ImportedPageArea7.Contents.ClipLeft = Convert.ToSingle(Imposition.ImpositionHelper.ImageWidthMm - ((OwlNumeric.Value + SwlNumeric.Value) * 2.8346456692913384))
                ImportedPageArea7.Contents.ClipRight = Convert.ToSingle(OwlNumeric.Value * 2.8346456692913384)
                ImportedPageArea7.Contents.ClipTop = Convert.ToSingle(OwlNumeric.Value * 2.8346456692913384)
                ImportedPageArea7.Contents.ClipBottom = Convert.ToSingle(Imposition.ImpositionHelper.ImageHeightMm - ((OwlNumeric.Value + SwlNumeric.Value) * 2.8346456692913384))
                ImportedPageArea7.Width = Convert.ToSingle((OwlNumeric.Value + SwlNumeric.Value + nud_SpadDodany.Value) * 2.8346456692913384)
                ImportedPageArea7.Height = Convert.ToSingle((OwlNumeric.Value + SwlNumeric.Value + nud_SpadDodany.Value) * 2.8346456692913384)

                Dim ImportedPageArea8 = New ImportedPageArea(SciezkaPliku, NrStrony, 0, Convert.ToSingle(_pageHeight - ((OwlNumeric.Value + SwlNumeric.Value + nud_SpadDodany.Value) * 2.8346456692913384)), 1)
                ImportedPageArea8.Contents.ClipLeft = Convert.ToSingle(OwlNumeric.Value * 2.8346456692913384)
                ImportedPageArea8.Contents.ClipRight = Convert.ToSingle(Imposition.ImpositionHelper.ImageWidthMm - ((OwlNumeric.Value + SwlNumeric.Value) * 2.8346456692913384))
                ImportedPageArea8.Contents.ClipTop = Convert.ToSingle(Imposition.ImpositionHelper.ImageHeightMm - ((OwlNumeric.Value + SwlNumeric.Value) * 2.8346456692913384))
                ImportedPageArea8.Contents.ClipBottom = Convert.ToSingle(OwlNumeric.Value * 2.8346456692913384)
                ImportedPageArea8.Width = Convert.ToSingle((OwlNumeric.Value + SwlNumeric.Value + nud_SpadDodany.Value) * 2.8346456692913384)
                ImportedPageArea8.Height = Convert.ToSingle((OwlNumeric.Value + SwlNumeric.Value + nud_SpadDodany.Value) * 2.8346456692913384)

                Dim ImportedPageArea9 = New ImportedPageArea(SciezkaPliku, NrStrony, Convert.ToSingle(_pageWidth - ((OwlNumeric.Value + SwlNumeric.Value + nud_SpadDodany.Value) * 2.8346456692913384)), Convert.ToSingle(_pageHeight - ((OwlNumeric.Value + SwlNumeric.Value + nud_SpadDodany.Value) * 2.8346456692913384)), 1)
                ImportedPageArea9.Contents.ClipLeft = Convert.ToSingle(Imposition.ImpositionHelper.ImageWidthMm - ((OwlNumeric.Value + SwlNumeric.Value) * 2.8346456692913384))
                ImportedPageArea9.Contents.ClipRight = Convert.ToSingle(OwlNumeric.Value * 2.8346456692913384)
                ImportedPageArea9.Contents.ClipTop = Convert.ToSingle(Imposition.ImpositionHelper.ImageHeightMm - ((OwlNumeric.Value + SwlNumeric.Value) * 2.8346456692913384))
                ImportedPageArea9.Contents.ClipBottom = Convert.ToSingle(OwlNumeric.Value * 2.8346456692913384)
                ImportedPageArea9.Width = Convert.ToSingle((OwlNumeric.Value + SwlNumeric.Value + nud_SpadDodany.Value) * 2.8346456692913384)
                ImportedPageArea9.Height = Convert.ToSingle((OwlNumeric.Value + SwlNumeric.Value + nud_SpadDodany.Value) * 2.8346456692913384)

                ' The strips go on the page before ImportedPageArea1. Where they overlap the image
                ' area, as they do when the bleed is zero, the full page covers them.
                ptemp.Elements.Add(ImportedPageArea2)
                ptemp.Elements.Add(ImportedPageArea3)
                ptemp.Elements.Add(ImportedPageArea4)
                ptemp.Elements.Add(ImportedPageArea5)
                ptemp.Elements.Add(ImportedPageArea6)
                ptemp.Elements.Add(ImportedPageArea7)
                ptemp.Elements.Add(ImportedPageArea8)
                ptemp.Elements.Add(ImportedPageArea9)

            End If

            ptemp.Elements.Add(ImportedPageArea1)
            Dim UstawieniaA3Top As Single = 0
            Dim UstawieniaA3Bottom As Single = 0
            Dim UstawieniaA3Left As Single = 0
            Dim UstawieniaA3Right As Single = 0

            ' WyrownanieODOUk is the distance between the two eyelets of a double pair, in points;
            ' 20 mm gives 56.69 pt. Forcing it to 0 when sb_Podwojne is off keeps it out of the
            ' span arithmetic below.
            Dim WyrownanieODOUk As Single = Convert.ToSingle(nud_OdstepSrodkow.Value * 2.8346456692913384)

            If sb_Podwojne.Value = False Then
                WyrownanieODOUk = 0
            End If

            'tu rysujemy

            If rb_OczkaNaRamceBack.Checked = True Then
                ' In this mode and in front mode, the near coordinate is 1.5 × _leftPadding mm
                ' from the page edge, and the far coordinates are measured back from _pageWidth
                ' and _pageHeight. UstawieniaA3Top and UstawieniaA3Left always feed Rysuj_Oczko's
                ' first argument, which runs along the width. Bottom and Right feed the second,
                ' which runs along the height. For example, a 10 mm padding on a 595.28 pt wide
                ' page gives 42.52 pt and 552.76 pt.
                UstawieniaA3Top = ((_leftPadding / 2) * 3) * 2.8346456692913384
                UstawieniaA3Bottom = ((_leftPadding / 2) * 3) * 2.8346456692913384

                UstawieniaA3Left = _pageWidth - (((_leftPadding / 2) * 3) * 2.8346456692913384)
                UstawieniaA3Right = _pageHeight - (((_leftPadding / 2) * 3) * 2.8346456692913384)

                'narozniki
                Rysuj_Oczko(UstawieniaA3Top, UstawieniaA3Bottom - (_leftPadding * 2.8346456692913384), PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                ' Together with the call before it, these corner calls place eyelets half of
                ' _leftPadding from the top and bottom edges, 1.5 × _leftPadding in along the
                ' width. With 10 mm padding, the top-left one lands at (15, 5) mm.
                Rysuj_Oczko(UstawieniaA3Left, UstawieniaA3Bottom - (_leftPadding * 2.8346456692913384), PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                Rysuj_Oczko(UstawieniaA3Top, UstawieniaA3Right + (_leftPadding * 2.8346456692913384), PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                Rysuj_Oczko(UstawieniaA3Left, UstawieniaA3Right + (_leftPadding * 2.8346456692913384), PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)

                ' For double eyelets, each of those edge eyelets gets a partner moved
                ' WyrownanieODOUk inward along the first axis, that is, along the edge it lies on.
                If sb_Podwojne.Value = True Then
                    Rysuj_Oczko(UstawieniaA3Top + WyrownanieODOUk, UstawieniaA3Bottom - (_leftPadding * 2.8346456692913384), PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                    Rysuj_Oczko(UstawieniaA3Left - WyrownanieODOUk, UstawieniaA3Bottom - (_leftPadding * 2.8346456692913384), PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                    Rysuj_Oczko(UstawieniaA3Top + WyrownanieODOUk, UstawieniaA3Right + (_leftPadding * 2.8346456692913384), PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                    Rysuj_Oczko(UstawieniaA3Left - WyrownanieODOUk, UstawieniaA3Right + (_leftPadding * 2.8346456692913384), PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                End If

                ' The second set of corner eyelets sits half of _leftPadding from the left and
                ' right edges, for example at (5, 15) mm with 10 mm padding. As a result, back
                ' mode puts one eyelet on each edge next to every corner.
                Rysuj_Oczko(UstawieniaA3Top - (_leftPadding * 2.8346456692913384), UstawieniaA3Bottom, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                Rysuj_Oczko(UstawieniaA3Left + (_leftPadding * 2.8346456692913384), UstawieniaA3Bottom, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                Rysuj_Oczko(UstawieniaA3Top - (_leftPadding * 2.8346456692913384), UstawieniaA3Right, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                Rysuj_Oczko(UstawieniaA3Left + (_leftPadding * 2.8346456692913384), UstawieniaA3Right, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)

                ' These side eyelets get their double partners moved inward along the second axis
                ' instead.
                If sb_Podwojne.Value = True Then
                    Rysuj_Oczko(UstawieniaA3Top - (_leftPadding * 2.8346456692913384), UstawieniaA3Bottom + WyrownanieODOUk, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                    Rysuj_Oczko(UstawieniaA3Left + (_leftPadding * 2.8346456692913384), UstawieniaA3Bottom + WyrownanieODOUk, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                    Rysuj_Oczko(UstawieniaA3Top - (_leftPadding * 2.8346456692913384), UstawieniaA3Right - WyrownanieODOUk, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                    Rysuj_Oczko(UstawieniaA3Left + (_leftPadding * 2.8346456692913384), UstawieniaA3Right - WyrownanieODOUk, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                End If

                ' TOffset and BOffset hold the corner-to-corner span along the width, minus the
                ' double spacing, converted to whole millimetres at 0.35278 mm per point. A span
                ' of 552.76 − 42.52 = 510.24 pt gives 180 mm.
                Dim TOffset As Integer = Convert.ToInt32(Math.Round(Math.Round((UstawieniaA3Left - UstawieniaA3Top - WyrownanieODOUk) * 0.35278, 0)))
                Dim BOffset As Integer = Convert.ToInt32(Math.Round(Math.Round((UstawieniaA3Left - UstawieniaA3Top - WyrownanieODOUk) * 0.35278, 0)))

                ' nud_Top counts the eyelets on the near horizontal edge, including both corners.
                ' Only values above 2 add intermediate eyelets, nud_Top − 2 of them, and smaller
                ' values leave just the corners drawn above.
                If nud_Top.Value > 2 Then
                    'ciagnienie
                    Dim IloscOczek As Integer = Convert.ToInt32(nud_Top.Value - 2)
                    ' The loop counter is the ImpositionHelper.PageIndexA member, not a local, so
                    ' the loop leaves it at one past the count: 3 after two eyelets. The counter
                    ' is zero-free: it starts at 1, so no intermediate eyelet lands on a corner.
                    For Imposition.ImpositionHelper.PageIndexA = 1 To IloscOczek
                        ' The intermediate positions split the span into nud_Top − 1 equal gaps.
                        ' With nud_Top 4 and a 510.24 pt span, each gap is 170.08 pt, which puts
                        ' the centres at 212.60 and 382.68 pt.
                        Dim Offset As Single = (Imposition.ImpositionHelper.PageIndexA * ((UstawieniaA3Left - UstawieniaA3Top) / (nud_Top.Value - 2 + 1))) + UstawieniaA3Top
                        If sb_Podwojne.Value = False Then
                            Rysuj_Oczko(Offset, UstawieniaA3Bottom - (_leftPadding * 2.8346456692913384), PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                        End If
                        If sb_Podwojne.Value = True Then
                            ' In double mode, each computed position becomes a pair straddling it,
                            ' half the spacing to each side, so the pair stays centred on that
                            ' position.
                            Rysuj_Oczko(Offset - WyrownanieODOUk / 2, UstawieniaA3Bottom - (_leftPadding * 2.8346456692913384), PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                            Rysuj_Oczko(Offset + WyrownanieODOUk / 2, UstawieniaA3Bottom - (_leftPadding * 2.8346456692913384), PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                        End If
                    Next
                    ' TOffset2 is the gap between neighbouring positions in whole millimetres:
                    ' 510.24 pt over 3 gaps is 170.08 pt, about 60 mm.
                    Dim TOffset2 As Integer = Convert.ToInt32(Math.Round(Math.Round(((UstawieniaA3Left - UstawieniaA3Top - WyrownanieODOUk) / ((nud_Top.Value - 2) + 1)) * 0.35278, 0)))
                End If
                ' nud_Bottom works like nud_Top for the far horizontal edge. In back mode, its
                ' second-axis coordinate is pushed out by _leftPadding toward the bottom edge.
                If nud_Bottom.Value > 2 Then
                    'ciagnienie
                    Dim IloscOczek As Integer = Convert.ToInt32(nud_Bottom.Value - 2)
                    For Imposition.ImpositionHelper.PageIndexA = 1 To IloscOczek
                        Dim Offset As Single = (Imposition.ImpositionHelper.PageIndexA * ((UstawieniaA3Left - UstawieniaA3Top) / (nud_Bottom.Value - 2 + 1))) + UstawieniaA3Top
                        If sb_Podwojne.Value = False Then
                            Rysuj_Oczko(Offset, UstawieniaA3Right + (_leftPadding * 2.8346456692913384), PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                        End If
                        If sb_Podwojne.Value = True Then
                            Rysuj_Oczko(Offset - WyrownanieODOUk / 2, UstawieniaA3Right + (_leftPadding * 2.8346456692913384), PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                            Rysuj_Oczko(Offset + WyrownanieODOUk / 2, UstawieniaA3Right + (_leftPadding * 2.8346456692913384), PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                        End If
                    Next
                    Dim TOffset2 As Integer = Convert.ToInt32(Math.Round(Math.Round(((UstawieniaA3Left - UstawieniaA3Top) / ((nud_Bottom.Value - 2) + 1)) * 0.35278, 0)))

                End If

                ' LOffset and ROffset are the same span-to-millimetre conversion, taken along the
                ' height between UstawieniaA3Bottom and UstawieniaA3Right.
                Dim LOffset As Integer = Convert.ToInt32(Math.Round(Math.Round((UstawieniaA3Right - UstawieniaA3Bottom - WyrownanieODOUk) * 0.35278, 0)))
                Dim ROffset As Integer = Convert.ToInt32(Math.Round(Math.Round((UstawieniaA3Right - UstawieniaA3Bottom - WyrownanieODOUk) * 0.35278, 0)))
                ' nud_Left and nud_Right add intermediate eyelets on the near and far vertical
                ' edges. Their spacing comes from the height span, and in back mode they sit half
                ' of _leftPadding from the side edges.
                If nud_Left.Value > 2 Then
                    'ciagnienie
                    Dim IloscOczek As Integer = Convert.ToInt32(nud_Left.Value - 2)
                    For Imposition.ImpositionHelper.PageIndexA = 1 To IloscOczek
                        Dim Offset As Single = (Imposition.ImpositionHelper.PageIndexA * ((UstawieniaA3Right - UstawieniaA3Bottom) / (nud_Left.Value - 2 + 1))) + UstawieniaA3Bottom
                        If sb_Podwojne.Value = False Then
                            Rysuj_Oczko(UstawieniaA3Top - (_leftPadding * 2.8346456692913384), Offset, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                        End If
                        If sb_Podwojne.Value = True Then
                            Rysuj_Oczko(UstawieniaA3Top - (_leftPadding * 2.8346456692913384), Offset - WyrownanieODOUk / 2, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                            Rysuj_Oczko(UstawieniaA3Top - (_leftPadding * 2.8346456692913384), Offset + WyrownanieODOUk / 2, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                        End If
                    Next
                    Dim LOffset2 As Integer = Convert.ToInt32(Math.Round(Math.Round(((UstawieniaA3Right - UstawieniaA3Bottom - WyrownanieODOUk) / ((nud_Left.Value - 2) + 1)) * 0.35278, 0)))
                End If
                ' The right edge mirrors the left one, with its first-axis coordinate pushed out
                ' toward the right edge by _leftPadding.
                If nud_Right.Value > 2 Then

                    'ciagnienie
                    Dim IloscOczek As Integer = Convert.ToInt32(nud_Right.Value - 2)
                    For Imposition.ImpositionHelper.PageIndexA = 1 To IloscOczek
                        Dim Offset As Single = (Imposition.ImpositionHelper.PageIndexA * ((UstawieniaA3Right - UstawieniaA3Bottom) / (nud_Right.Value - 2 + 1))) + UstawieniaA3Bottom
                        If sb_Podwojne.Value = False Then
                            Rysuj_Oczko(UstawieniaA3Left + (_leftPadding * 2.8346456692913384), Offset, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                        End If
                        If sb_Podwojne.Value = True Then
                            Rysuj_Oczko(UstawieniaA3Left + (_leftPadding * 2.8346456692913384), Offset - WyrownanieODOUk / 2, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                            Rysuj_Oczko(UstawieniaA3Left + (_leftPadding * 2.8346456692913384), Offset + WyrownanieODOUk / 2, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                        End If
                    Next

                    Dim LOffset2 As Integer = Convert.ToInt32(Math.Round(Math.Round(((UstawieniaA3Right - UstawieniaA3Bottom - WyrownanieODOUk) / ((nud_Right.Value - 2) + 1)) * 0.35278, 0)))
                End If

            End If

            ' Front mode uses the same 1.5 × _leftPadding inset, but puts one eyelet per corner at
            ' the inset point on both axes, with no shift toward the edge.
            If rb_OczkaNaRamceFront.Checked = True Then
                UstawieniaA3Top = ((_leftPadding / 2) * 3) * 2.8346456692913384
                UstawieniaA3Bottom = ((_leftPadding / 2) * 3) * 2.8346456692913384

                UstawieniaA3Left = _pageWidth - (((_leftPadding / 2) * 3) * 2.8346456692913384)
                UstawieniaA3Right = _pageHeight - (((_leftPadding / 2) * 3) * 2.8346456692913384)


                'narozniki
                Rysuj_Oczko(UstawieniaA3Top, UstawieniaA3Bottom, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                Rysuj_Oczko(UstawieniaA3Left, UstawieniaA3Bottom, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                Rysuj_Oczko(UstawieniaA3Top, UstawieniaA3Right, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                Rysuj_Oczko(UstawieniaA3Left, UstawieniaA3Right, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)

                ' These two values measure the width span less the double spacing in whole
                ' millimetres, exactly as in back mode.
                Dim TOffset As Integer = Convert.ToInt32(Math.Round(Math.Round((UstawieniaA3Left - UstawieniaA3Top - WyrownanieODOUk) * 0.35278, 0)))
                Dim BOffset As Integer = Convert.ToInt32(Math.Round(Math.Round((UstawieniaA3Left - UstawieniaA3Top - WyrownanieODOUk) * 0.35278, 0)))


                ' For double corners in front mode, each corner gets two partners, one moved
                ' inward along each axis, so every corner draws three eyelets.
                If sb_Podwojne.Value = True Then
                    Rysuj_Oczko(UstawieniaA3Top + WyrownanieODOUk, UstawieniaA3Bottom, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                    Rysuj_Oczko(UstawieniaA3Left - WyrownanieODOUk, UstawieniaA3Bottom, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                    Rysuj_Oczko(UstawieniaA3Top, UstawieniaA3Bottom + WyrownanieODOUk, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                    Rysuj_Oczko(UstawieniaA3Left, UstawieniaA3Bottom + WyrownanieODOUk, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                    Rysuj_Oczko(UstawieniaA3Top + WyrownanieODOUk, UstawieniaA3Right, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                    Rysuj_Oczko(UstawieniaA3Left - WyrownanieODOUk, UstawieniaA3Right, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                    Rysuj_Oczko(UstawieniaA3Top, UstawieniaA3Right - WyrownanieODOUk, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                    Rysuj_Oczko(UstawieniaA3Left, UstawieniaA3Right - WyrownanieODOUk, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                End If



                ' The edge loops match back mode, except that every eyelet stays on the inset
                ' lines themselves.
                If nud_Top.Value > 2 Then
                    'ciagnienie
                    Dim IloscOczek As Integer = Convert.ToInt32(nud_Top.Value - 2)
                    For Imposition.ImpositionHelper.PageIndexA = 1 To IloscOczek
                        Dim Offset As Single = (Imposition.ImpositionHelper.PageIndexA * ((UstawieniaA3Left - UstawieniaA3Top) / (nud_Top.Value - 2 + 1))) + UstawieniaA3Top
                        If sb_Podwojne.Value = False Then
                            Rysuj_Oczko(Offset, UstawieniaA3Bottom, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                        End If
                        If sb_Podwojne.Value = True Then
                            Rysuj_Oczko(Offset - WyrownanieODOUk / 2, UstawieniaA3Bottom, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                            Rysuj_Oczko(Offset + WyrownanieODOUk / 2, UstawieniaA3Bottom, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                        End If
                    Next
                    Dim TOffset2 As Integer = Convert.ToInt32(Math.Round(Math.Round(((UstawieniaA3Left - UstawieniaA3Top - WyrownanieODOUk) / ((nud_Top.Value - 2) + 1)) * 0.35278, 0)))
                End If
                If nud_Bottom.Value > 2 Then
                    'ciagnienie
                    Dim IloscOczek As Integer = Convert.ToInt32(nud_Bottom.Value - 2)
                    For Imposition.ImpositionHelper.PageIndexA = 1 To IloscOczek
                        Dim Offset As Single = (Imposition.ImpositionHelper.PageIndexA * ((UstawieniaA3Left - UstawieniaA3Top) / (nud_Bottom.Value - 2 + 1))) + UstawieniaA3Top
                        If sb_Podwojne.Value = False Then
                            Rysuj_Oczko(Offset, UstawieniaA3Right, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                        End If
                        If sb_Podwojne.Value = True Then
                            Rysuj_Oczko(Offset - WyrownanieODOUk / 2, UstawieniaA3Right, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                            Rysuj_Oczko(Offset + WyrownanieODOUk / 2, UstawieniaA3Right, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                        End If
                    Next
                    Dim TOffset2 As Integer = Convert.ToInt32(Math.Round(Math.Round(((UstawieniaA3Left - UstawieniaA3Top - WyrownanieODOUk) / ((nud_Bottom.Value - 2) + 1)) * 0.35278, 0)))

                End If

                ' Here the inner rounding keeps one decimal place, and the outer Math.Round and
                ' Convert.ToInt32 then bring the value to a whole number of millimetres.
                Dim LOffset As Integer = Convert.ToInt32(Math.Round(Math.Round((UstawieniaA3Right - UstawieniaA3Bottom) * 0.35278, 1)))
                Dim ROffset As Integer = Convert.ToInt32(Math.Round(Math.Round((UstawieniaA3Right - UstawieniaA3Bottom) * 0.35278, 1)))
                If nud_Left.Value > 2 Then
                    'ciagnienie
                    Dim IloscOczek As Integer = Convert.ToInt32(nud_Left.Value - 2)
                    For Imposition.ImpositionHelper.PageIndexA = 1 To IloscOczek
                        Dim Offset As Single = (Imposition.ImpositionHelper.PageIndexA * ((UstawieniaA3Right - UstawieniaA3Bottom) / (nud_Left.Value - 2 + 1))) + UstawieniaA3Bottom
                        If sb_Podwojne.Value = False Then
                            Rysuj_Oczko(UstawieniaA3Top, Offset, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                        End If
                        If sb_Podwojne.Value = True Then
                            Rysuj_Oczko(UstawieniaA3Top, Offset - WyrownanieODOUk / 2, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                            Rysuj_Oczko(UstawieniaA3Top, Offset + WyrownanieODOUk / 2, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                        End If
                    Next
                    Dim TOffset2 As Integer = Convert.ToInt32(Math.Round(Math.Round(((UstawieniaA3Right - UstawieniaA3Bottom - WyrownanieODOUk) / ((nud_Left.Value - 2) + 1)) * 0.35278, 0)))
                End If
                If nud_Right.Value > 2 Then

                    'ciagnienie
                    Dim IloscOczek As Integer = Convert.ToInt32(nud_Right.Value - 2)
                    For Imposition.ImpositionHelper.PageIndexA = 1 To IloscOczek
                        Dim Offset As Single = (Imposition.ImpositionHelper.PageIndexA * ((UstawieniaA3Right - UstawieniaA3Bottom) / (nud_Right.Value - 2 + 1))) + UstawieniaA3Bottom
                        If sb_Podwojne.Value = False Then
                            Rysuj_Oczko(UstawieniaA3Left, Offset, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                        End If
                        If sb_Podwojne.Value = True Then
                            Rysuj_Oczko(UstawieniaA3Left, Offset - WyrownanieODOUk / 2, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                            Rysuj_Oczko(UstawieniaA3Left, Offset + WyrownanieODOUk / 2, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                        End If
                    Next

                    Dim TOffset2 As Integer = Convert.ToInt32(Math.Round(Math.Round(((UstawieniaA3Right - UstawieniaA3Bottom - WyrownanieODOUk) / ((nud_Right.Value - 2) + 1)) * 0.35278, 0)))
                End If
            End If

            ' User mode takes its inset from nud_Odsuniecie plus _leftPadding, both in
            ' millimetres, so 5 + 10 mm gives 42.52 pt from each edge. Corners, double partners
            ' and intermediate eyelets then follow the front-mode pattern with this inset.
            If rb_OczkaUser.Checked = True Then
                UstawieniaA3Top = Convert.ToSingle((nud_Odsuniecie.Value + _leftPadding) * 2.8346456692913384)
                UstawieniaA3Bottom = Convert.ToSingle((nud_Odsuniecie.Value + _leftPadding) * 2.8346456692913384)

                UstawieniaA3Left = Convert.ToSingle(_pageWidth - ((nud_Odsuniecie.Value + _leftPadding) * 2.8346456692913384))
                UstawieniaA3Right = Convert.ToSingle(_pageHeight - ((nud_Odsuniecie.Value + _leftPadding) * 2.8346456692913384))
                'narozniki
                Rysuj_Oczko(UstawieniaA3Top, UstawieniaA3Bottom, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                Rysuj_Oczko(UstawieniaA3Left, UstawieniaA3Bottom, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                Rysuj_Oczko(UstawieniaA3Top, UstawieniaA3Right, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                Rysuj_Oczko(UstawieniaA3Left, UstawieniaA3Right, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)

                If sb_Podwojne.Value = True Then
                    Rysuj_Oczko(UstawieniaA3Top + WyrownanieODOUk, UstawieniaA3Bottom, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                    Rysuj_Oczko(UstawieniaA3Left - WyrownanieODOUk, UstawieniaA3Bottom, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                    Rysuj_Oczko(UstawieniaA3Top, UstawieniaA3Bottom + WyrownanieODOUk, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                    Rysuj_Oczko(UstawieniaA3Left, UstawieniaA3Bottom + WyrownanieODOUk, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                    Rysuj_Oczko(UstawieniaA3Top + WyrownanieODOUk, UstawieniaA3Right, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                    Rysuj_Oczko(UstawieniaA3Left - WyrownanieODOUk, UstawieniaA3Right, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                    Rysuj_Oczko(UstawieniaA3Top, UstawieniaA3Right - WyrownanieODOUk, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                    Rysuj_Oczko(UstawieniaA3Left, UstawieniaA3Right - WyrownanieODOUk, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                End If
                ' The same span-to-millimetre values are computed from the user-mode inset.
                Dim TOffset As Integer = Convert.ToInt32(Math.Round(Math.Round((UstawieniaA3Left - UstawieniaA3Top - WyrownanieODOUk) * 0.35278, 0)))
                Dim BOffset As Integer = Convert.ToInt32(Math.Round(Math.Round((UstawieniaA3Left - UstawieniaA3Top - WyrownanieODOUk) * 0.35278, 0)))
                If nud_Top.Value > 2 Then
                    'ciagnienie
                    Dim IloscOczek As Integer = Convert.ToInt32(nud_Top.Value - 2)
                    For Imposition.ImpositionHelper.PageIndexA = 1 To IloscOczek
                        Dim Offset As Single = (Imposition.ImpositionHelper.PageIndexA * ((UstawieniaA3Left - UstawieniaA3Top) / (nud_Top.Value - 2 + 1))) + UstawieniaA3Top
                        If sb_Podwojne.Value = False Then
                            Rysuj_Oczko(Offset, UstawieniaA3Bottom, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                        End If
                        If sb_Podwojne.Value = True Then
                            Rysuj_Oczko(Offset - WyrownanieODOUk / 2, UstawieniaA3Bottom, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                            Rysuj_Oczko(Offset + WyrownanieODOUk / 2, UstawieniaA3Bottom, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                        End If
                    Next
                    Dim TOffset2 As Integer = Convert.ToInt32(Math.Round(Math.Round(((UstawieniaA3Left - UstawieniaA3Top - WyrownanieODOUk) / ((nud_Top.Value - 2) + 1)) * 0.35278, 0)))

                End If
                If nud_Bottom.Value > 2 Then
                    'ciagnienie
                    Dim IloscOczek As Integer = Convert.ToInt32(nud_Bottom.Value - 2)
                    For Imposition.ImpositionHelper.PageIndexA = 1 To IloscOczek
                        Dim Offset As Single = (Imposition.ImpositionHelper.PageIndexA * ((UstawieniaA3Left - UstawieniaA3Top) / (nud_Bottom.Value - 2 + 1))) + UstawieniaA3Top
                        If sb_Podwojne.Value = False Then
                            Rysuj_Oczko(Offset, UstawieniaA3Right, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                        End If
                        If sb_Podwojne.Value = True Then
                            Rysuj_Oczko(Offset - WyrownanieODOUk / 2, UstawieniaA3Right, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                            Rysuj_Oczko(Offset + WyrownanieODOUk / 2, UstawieniaA3Right, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                        End If
                    Next
                    Dim TOffset2 As Integer = Convert.ToInt32(Math.Round(Math.Round(((UstawieniaA3Left - UstawieniaA3Top - WyrownanieODOUk) / ((nud_Bottom.Value - 2) + 1)) * 0.35278, 0)))
                End If

                Dim LOffset As Integer = Convert.ToInt32(Math.Round(Math.Round((UstawieniaA3Right - UstawieniaA3Bottom) * 0.35278, 0)))
                Dim ROffset As Integer = Convert.ToInt32(Math.Round(Math.Round((UstawieniaA3Right - UstawieniaA3Bottom) * 0.35278, 0)))
                If nud_Left.Value > 2 Then
                    'ciagnienie
                    Dim IloscOczek As Integer = Convert.ToInt32(nud_Left.Value - 2)
                    For Imposition.ImpositionHelper.PageIndexA = 1 To IloscOczek
                        Dim Offset As Single = (Imposition.ImpositionHelper.PageIndexA * ((UstawieniaA3Right - UstawieniaA3Bottom) / (nud_Left.Value - 2 + 1))) + UstawieniaA3Bottom
                        If sb_Podwojne.Value = False Then
                            Rysuj_Oczko(UstawieniaA3Top, Offset, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                        End If
                        If sb_Podwojne.Value = True Then
                            Rysuj_Oczko(UstawieniaA3Top, Offset - WyrownanieODOUk / 2, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                            Rysuj_Oczko(UstawieniaA3Top, Offset + WyrownanieODOUk / 2, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                        End If
                    Next
                    Dim TOffset2 As Integer = Convert.ToInt32(Math.Round(Math.Round(((UstawieniaA3Right - UstawieniaA3Bottom - WyrownanieODOUk) / ((nud_Left.Value - 2) + 1)) * 0.35278, 0)))
                End If
                If nud_Right.Value > 2 Then

                    'ciagnienie
                    Dim IloscOczek As Integer = Convert.ToInt32(nud_Right.Value - 2)
                    For Imposition.ImpositionHelper.PageIndexA = 1 To IloscOczek
                        Dim Offset As Single = (Imposition.ImpositionHelper.PageIndexA * ((UstawieniaA3Right - UstawieniaA3Bottom) / (nud_Right.Value - 2 + 1))) + UstawieniaA3Bottom
                        If sb_Podwojne.Value = False Then
                            Rysuj_Oczko(UstawieniaA3Left, Offset, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                        End If
                        If sb_Podwojne.Value = True Then
                            Rysuj_Oczko(UstawieniaA3Left, Offset - WyrownanieODOUk / 2, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                            Rysuj_Oczko(UstawieniaA3Left, Offset + WyrownanieODOUk / 2, PromienOczka - (Linia / 2), KolorKonturu, KolorCut, Linia, ptemp)
                        End If
                    Next

                    Dim TOffset2 As Integer = Convert.ToInt32(Math.Round(Math.Round(((UstawieniaA3Right - UstawieniaA3Bottom - WyrownanieODOUk) / ((nud_Right.Value - 2) + 1)) * 0.35278, 0)))
                End If

            End If

            'rysowanie ramki
            If sb_RamkaNetto.Value = True Then
                ptemp.Elements.Add(New Rectangle(Convert.ToSingle(_leftPadding / 1 * 2.8346456692913384), Convert.ToSingle(_leftPadding / 1 * 2.8346456692913384), Convert.ToSingle(_pageWidth - (_leftPadding * 2 * 2.8346456692913384)), Convert.ToSingle(_pageHeight - (_leftPadding * 2 * 2.8346456692913384)), KolorKonturu, Convert.ToSingle(72 / 25.4), LineStyle.Solid))
            End If
            ' The gross frame uses the marker thickness from nud_GruboscMarkera as its inset
            ' instead, with the same colour and line.
            If sb_RamkaBrutto.Value = True Then
                ptemp.Elements.Add(New Rectangle(Convert.ToSingle((nud_GruboscMarkera.Value / 1) * 2.8346456692913384), Convert.ToSingle((nud_GruboscMarkera.Value / 1) * 2.8346456692913384), Convert.ToSingle(_pageWidth - ((nud_GruboscMarkera.Value / 1) * 2 * 2.8346456692913384)), Convert.ToSingle(_pageHeight - ((nud_GruboscMarkera.Value / 1) * 2 * 2.8346456692913384)), KolorKonturu, Convert.ToSingle(72 / 25.4), LineStyle.Solid))
            End If

            'opis pliku
            Dim TekstOpisu As String = ""

            ' The side text is the source file name with its extension, unless sb_OpisWlasny
            ' selects the text typed in tb_Opis.
            If sb_OpisWlasny.Value = False Then
                TekstOpisu = System.IO.Path.GetFileName(_currentFilePath)
            End If

            If sb_OpisWlasny.Value = True Then
                TekstOpisu = tb_Opis.Text
            End If

            Dim font As OpenTypeFont = Nothing

            ' Any exception while loading the bold or regular Arial file falls back to regular
            ' Arial. If that load fails too, the exception leaves the handler with the cursor
            ' still set to wait.
            Try
                If sb_Bold.Value = True Then
                    font = New OpenTypeFont("arialbd.ttf")
                End If
                If sb_Bold.Value = False Then
                    font = New OpenTypeFont("arial.ttf")
                End If
            Catch ex As Exception
                font = New OpenTypeFont("arial.ttf")
            End Try


            ' The font is embedded, so the labels render the same without Arial installed where
            ' the PDF is opened.
            font.Embed = True

            ' Both labels use the page size with width and height swapped as their box, so their
            ' text runs along the page height. The first is anchored at the right edge and turned
            ' 90 degrees. The second is anchored at the bottom-left corner and turned 270 degrees.
            ' Both are right-aligned, vertically centred, sized by nud_StopienPisma and coloured
            ' with KolorKonturu.
            Dim PdfLabelOpisDodatkowyTop = New Label(TekstOpisu, _pageWidth, 0, _pageHeight, _pageWidth, font, Convert.ToSingle(nud_StopienPisma.Value), KolorKonturu)
            PdfLabelOpisDodatkowyTop.Angle = 90
            PdfLabelOpisDodatkowyTop.Align = TextAlign.Right
            PdfLabelOpisDodatkowyTop.VAlign = VAlign.Center

            ptemp.Elements.Add(PdfLabelOpisDodatkowyTop)

            Dim PdfLabelOpisDodatkowyBottom = New Label(TekstOpisu, 0, _pageHeight, _pageHeight, _pageWidth, font, Convert.ToSingle(nud_StopienPisma.Value), KolorKonturu)

            PdfLabelOpisDodatkowyBottom.Angle = 270
            PdfLabelOpisDodatkowyBottom.Align = TextAlign.Right
            PdfLabelOpisDodatkowyBottom.VAlign = VAlign.Center

            ptemp.Elements.Add(PdfLabelOpisDodatkowyBottom)

            pdfFile.Pages.Add(ptemp)

            ' PendingText holds the suffix from the Dodatkowe_Opcje form. It is reused in the
            ' output name, the fallback metadata and the final Process.Start path, so all of these
            ' agree.
            SettingsExport.SettingsFileWriter.PendingText = Dodatkowe_Opcje.tb_Oczkowator.Text

            ' The output goes next to the source: directory, backslash, source name without
            ' extension, a dot, the page number, the suffix and extPDF. For a source named poster,
            ' page 2 and suffix _x, this gives poster.2_x followed by extPDF.
            Dim temp As String = System.IO.Path.GetDirectoryName(_currentFilePath) & BackSlash & System.IO.Path.GetFileNameWithoutExtension(_currentFilePath) & "." & nud_Filepage.Value & SettingsExport.SettingsFileWriter.PendingText & extPDF
            ' CanCreateOutputFile is polled until it returns true. If ImpositionHelper.FileLocked
            ' becomes set in the meantime, the handler restores the UI and returns without writing
            ' anything.
            While Not Imposition.ImpositionHelper.CanCreateOutputFile(temp)
                If Imposition.ImpositionHelper.FileLocked Then
                    Me.Cursor = Cursors.Default
                    Viewer.Visible = True
                    Exit Sub
                End If
            End While

            ' FileLocked is checked once more after the wait, so a lock set during the final
            ' successful poll still stops the export.
            If Imposition.ImpositionHelper.FileLocked Then
                Me.Cursor = Cursors.Default
                Viewer.Visible = True
                Exit Sub
            End If

            ' Producer and Creator come from application settings. The other four metadata fields
            ' use the options form's text when it is not empty, and otherwise fall back to the
            ' output file name without its directory.
            pdfFile.Producer = My.Settings.docProducer
            pdfFile.Creator = My.Settings.docCreator


            If Form_Opcje.TextBoxX_Autor.Text <> "" Then
                pdfFile.Author = Form_Opcje.TextBoxX_Autor.Text
            Else
                pdfFile.Author = System.IO.Path.GetFileNameWithoutExtension(_currentFilePath) & "." & nud_Filepage.Value & SettingsExport.SettingsFileWriter.PendingText & extPDF
            End If
            If Form_Opcje.TextBoxX_Tytul.Text <> "" Then
                pdfFile.Title = Form_Opcje.TextBoxX_Tytul.Text
            Else
                pdfFile.Title = System.IO.Path.GetFileNameWithoutExtension(_currentFilePath) & "." & nud_Filepage.Value & SettingsExport.SettingsFileWriter.PendingText & extPDF
            End If
            If Form_Opcje.TextBoxX_Temat.Text <> "" Then
                pdfFile.Subject = Form_Opcje.TextBoxX_Temat.Text
            Else
                pdfFile.Subject = System.IO.Path.GetFileNameWithoutExtension(_currentFilePath) & "." & nud_Filepage.Value & SettingsExport.SettingsFileWriter.PendingText & extPDF
            End If
            If Form_Opcje.TextBoxX_Keywords.Text <> "" Then
                pdfFile.Keywords = Form_Opcje.TextBoxX_Keywords.Text
            Else
                pdfFile.Keywords = System.IO.Path.GetFileNameWithoutExtension(_currentFilePath) & "." & nud_Filepage.Value & SettingsExport.SettingsFileWriter.PendingText & extPDF
            End If

            Try
                ' Draw writes the single eyelet page to temp. On any failure, the warning shown
                ' depends on sb_WypelnienieWycinkiem. The document and page are then released and
                ' the UI restored before returning, so no tiles are produced.
                pdfFile.Draw(temp)
                pdfFile = Nothing
                ptemp = Nothing
            Catch ex As Exception
                If sb_WypelnienieWycinkiem.Value = True Then
                    SettingsExport.SettingsFileWriter.ShowMessageDialog(Messages.txtOczkowator1, Messages.txtOstrzezenie, Resources2.StringTable.LookupText(10596), "", "", "i"c)
                Else
                    SettingsExport.SettingsFileWriter.ShowMessageDialog(Messages.txtOczkowator2, Messages.txtOstrzezenie, Resources2.StringTable.LookupText(10596), "", "", "i"c)
                End If

                pdfFile = Nothing
                ptemp = Nothing
                Me.Cursor = Cursors.Default
                Viewer.Visible = True
                Exit Sub
            End Try

            'kad czy wycinamy podzial czy nie
            If nud_CiecPZ.Value > 0 Or nud_CiecPI.Value > 0 Then
                'jesli przesuniecie jest 0 to nie przesuwamy

                Dim PrzesunieciePoziome As Single = Convert.ToSingle(TabNumeric.Value * 2.8346456692913384)
                ' Tiling runs only when at least one division count is positive. TabNumeric and
                ' nud_ZakladkaGD give the horizontal and vertical overlap in millimetres,
                ' converted here to points.
                Dim PrzesunieciePionowe As Single = Convert.ToSingle(nud_ZakladkaGD.Value * 2.8346456692913384)

                Dim ImportedPageArea0 As ImportedPageArea = Nothing
                ' ImportedPageArea0 reads back page 1 of the file just written, so the tiles
                ' include the eyelets, frames and labels. This single instance is placed on every
                ' tile page, and its clips are rewritten on each pass. Each tile is drawn to disk
                ' before the next pass changes them.
                ImportedPageArea0 = New ImportedPageArea(temp, 1, 0, 0, 1)


                ' _horizontalIndex and _startIndex are form fields. Each loop runs from 0 to its
                ' division count, so it yields count + 1 columns or rows; nud_CiecPZ 2 and
                ' nud_CiecPI 1 make 3 × 2 = 6 tiles. _eyeSizes holds the column boundaries and
                ' _eyeOffsets the row boundaries, in points from the left and the top.
                For _horizontalIndex = 0 To (nud_CiecPZ.Value)
                    For _startIndex = 0 To (nud_CiecPI.Value)
                        ' Each tile body sits inside a Try with an empty Catch. Any exception in
                        ' one tile skips that tile and the loops continue, for example an index
                        ' past the end of _eyeSizes or _eyeOffsets.
                        Try
                            Dim XPosLabel As Single = _eyeSizes(_horizontalIndex)
                            Dim YPosLabel As Single = _eyeOffsets(_startIndex)
                            Dim width As Single = 0
                            Dim Height As Single = 0

                            If nud_CiecPZ.Value > 0 Then
                                If _horizontalIndex = 0 Then
                                    ' sb_ZzPrawej decides which side carries the horizontal
                                    ' overlap. When set, every column but the last extends
                                    ' PrzesunieciePoziome to the right through ClipRight. When
                                    ' clear, every column but the first extends to the left
                                    ' through ClipLeft. With boundaries 0, 200 and 400 pt, a 600
                                    ' pt page and a 10 pt overlap, the widths are 210, 210, 200
                                    ' when set and 200, 210, 210 when clear.
                                    If sb_ZzPrawej.Value = True Then
                                        width = _eyeSizes(_horizontalIndex + 1) - _eyeSizes(_horizontalIndex) + PrzesunieciePoziome
                                        ImportedPageArea0.Contents.ClipLeft = Convert.ToSingle(_eyeSizes(_horizontalIndex))
                                        ImportedPageArea0.Contents.ClipRight = Convert.ToSingle(_pageWidth - _eyeSizes(_horizontalIndex + 1) - PrzesunieciePoziome)
                                    Else
                                        'wycinanie po lewej
                                        width = _eyeSizes(_horizontalIndex + 1) - _eyeSizes(_horizontalIndex)
                                        ImportedPageArea0.Contents.ClipLeft = Convert.ToSingle(_eyeSizes(_horizontalIndex))
                                        ImportedPageArea0.Contents.ClipRight = Convert.ToSingle(_pageWidth - _eyeSizes(_horizontalIndex + 1))
                                    End If
                                End If
                                ' Middle columns always include the overlap in their width.
                                ' sb_ZzPrawej only decides which clip gives up the extra points.
                                If _horizontalIndex < nud_CiecPZ.Value And _horizontalIndex > 0 Then
                                    width = _eyeSizes(_horizontalIndex + 1) - _eyeSizes(_horizontalIndex) + PrzesunieciePoziome
                                    If sb_ZzPrawej.Value = True Then
                                        ImportedPageArea0.Contents.ClipLeft = Convert.ToSingle(_eyeSizes(_horizontalIndex))
                                        ImportedPageArea0.Contents.ClipRight = Convert.ToSingle(_pageWidth - _eyeSizes(_horizontalIndex + 1) - PrzesunieciePoziome)
                                    Else
                                        ImportedPageArea0.Contents.ClipLeft = _eyeSizes(_horizontalIndex) - PrzesunieciePoziome
                                        ImportedPageArea0.Contents.ClipRight = Convert.ToSingle(_pageWidth - _eyeSizes(_horizontalIndex + 1))
                                    End If
                                End If
                                ' The last column runs to the right page edge, so its ClipRight is
                                ' 0 and its width is _pageWidth minus its left boundary, plus the
                                ' overlap when it extends leftward.
                                If _horizontalIndex = nud_CiecPZ.Value Then
                                    If sb_ZzPrawej.Value = True Then
                                        width = _pageWidth - _eyeSizes(_horizontalIndex)
                                        ImportedPageArea0.Contents.ClipLeft = Convert.ToSingle(_eyeSizes(_horizontalIndex))
                                        ImportedPageArea0.Contents.ClipRight = 0
                                    Else
                                        width = _pageWidth - _eyeSizes(_horizontalIndex) + PrzesunieciePoziome
                                        ImportedPageArea0.Contents.ClipLeft = _eyeSizes(_horizontalIndex) - PrzesunieciePoziome
                                        ImportedPageArea0.Contents.ClipRight = 0
                                    End If
                                End If
                            End If

                            ' With no horizontal division, each tile spans the full page width,
                            ' and this pass never sets the horizontal clips.
                            If nud_CiecPZ.Value = 0 Then
                                width = _pageWidth
                            End If

                            If nud_CiecPI.Value > 0 Then

                                If _startIndex = 0 Then
                                    ' sb_ZDolu does the same for rows. When set, each row but the
                                    ' last extends PrzesunieciePionowe downward through
                                    ' ClipBottom. When clear, each row but the first extends
                                    ' upward through ClipTop.
                                    If sb_ZDolu.Value = True Then
                                        Height = _eyeOffsets(_startIndex + 1) - _eyeOffsets(_startIndex) + PrzesunieciePionowe
                                        ImportedPageArea0.Contents.ClipTop = Convert.ToSingle(_eyeOffsets(_startIndex))
                                        ImportedPageArea0.Contents.ClipBottom = Convert.ToSingle(_pageHeight - _eyeOffsets(_startIndex + 1) - PrzesunieciePionowe)
                                    Else
                                        Height = _eyeOffsets(_startIndex + 1) - _eyeOffsets(_startIndex)
                                        ImportedPageArea0.Contents.ClipTop = Convert.ToSingle(_eyeOffsets(_startIndex))
                                        ImportedPageArea0.Contents.ClipBottom = Convert.ToSingle(_pageHeight - _eyeOffsets(_startIndex + 1))
                                    End If
                                End If
                                If _startIndex < nud_CiecPI.Value And _startIndex > 0 Then
                                    Height = _eyeOffsets(_startIndex + 1) - _eyeOffsets(_startIndex) + PrzesunieciePionowe
                                    If sb_ZDolu.Value = True Then
                                        ImportedPageArea0.Contents.ClipTop = Convert.ToSingle(_eyeOffsets(_startIndex))
                                        ImportedPageArea0.Contents.ClipBottom = Convert.ToSingle(_pageHeight - _eyeOffsets(_startIndex + 1) - PrzesunieciePionowe)
                                    Else
                                        ImportedPageArea0.Contents.ClipTop = _eyeOffsets(_startIndex) - PrzesunieciePionowe
                                        ImportedPageArea0.Contents.ClipBottom = Convert.ToSingle(_pageHeight - _eyeOffsets(_startIndex + 1))
                                    End If

                                End If
                                ' The bottom row runs to the bottom page edge, so its ClipBottom
                                ' is 0.
                                If _startIndex = nud_CiecPI.Value Then
                                    If sb_ZDolu.Value = True Then
                                        Height = _pageHeight - _eyeOffsets(_startIndex)
                                        ImportedPageArea0.Contents.ClipTop = Convert.ToSingle(_eyeOffsets(_startIndex))
                                        ImportedPageArea0.Contents.ClipBottom = 0
                                    Else
                                        Height = _pageHeight - _eyeOffsets(_startIndex) + PrzesunieciePionowe
                                        ImportedPageArea0.Contents.ClipTop = _eyeOffsets(_startIndex) - PrzesunieciePionowe
                                        ImportedPageArea0.Contents.ClipBottom = 0
                                    End If
                                End If
                            End If

                            ' With no vertical division, each tile spans the full page height, and
                            ' the vertical clips are left alone.
                            If nud_CiecPI.Value = 0 Then
                                Height = _pageHeight
                            End If

                            ' Tile names carry the 1-based column and row, so _2x1 is the second
                            ' column of the first row. The name is placed after the output file
                            ' name and string-table entry 26952, and is followed by extPDF.
                            Dim nazwapliku As String = "_" & (_horizontalIndex + 1) & "x" & (_startIndex + 1)

                            Dim PdfFilep As New Document
                            ' Each tile page takes the computed width and height, so the clipped
                            ' content and any overlap fill it exactly.
                            Dim ptempp As New Page(width, Height, 0)

                            ptempp.Elements.Add(ImportedPageArea0)

                            PdfFilep.Pages.Add(ptempp)

                            ' Each tile file goes through the same CanCreateOutputFile and
                            ' FileLocked wait as the main output. A lock ends the whole handler,
                            ' and tiles already written stay on disk.
                            While Not Imposition.ImpositionHelper.CanCreateOutputFile(System.IO.Path.GetDirectoryName(temp) & BackSlash & System.IO.Path.GetFileNameWithoutExtension(temp) & Resources2.StringTable.LookupText(26952) & nazwapliku & extPDF)
                                If Imposition.ImpositionHelper.FileLocked Then
                                    Me.Cursor = Cursors.Default
                                    Viewer.Visible = True
                                    Exit Sub
                                End If
                            End While

                            If Imposition.ImpositionHelper.FileLocked Then
                                Me.Cursor = Cursors.Default
                                Viewer.Visible = True
                                Exit Sub
                            End If
                            Try


                                ' A Draw failure here shows the same warning as for the main
                                ' output and ends the handler, so later tiles are not produced.
                                PdfFilep.Draw(System.IO.Path.GetDirectoryName(temp) & BackSlash & System.IO.Path.GetFileNameWithoutExtension(temp) & Resources2.StringTable.LookupText(26952) & nazwapliku & extPDF)

                                PdfFilep = Nothing
                            Catch ex As Exception
                                If sb_WypelnienieWycinkiem.Value = True Then
                                    SettingsExport.SettingsFileWriter.ShowMessageDialog(Messages.txtOczkowator1, Messages.txtOstrzezenie, Resources2.StringTable.LookupText(10596), "", "", "i"c)
                                Else
                                    SettingsExport.SettingsFileWriter.ShowMessageDialog(Messages.txtOczkowator2, Messages.txtOstrzezenie, Resources2.StringTable.LookupText(10596), "", "", "i"c)
                                End If
                                PdfFilep = Nothing
                                Me.Cursor = Cursors.Default
                                Viewer.Visible = True
                                Exit Sub

                            End Try

                            ' The tile name is kept as a Label in _labelGrid at the tile's column
                            ' and row. It sits at the tile's left and top boundary with the tile's
                            ' size, in 144 pt text coloured _greenColor, aligned right and to the
                            ' bottom.
                            _labelGrid(_horizontalIndex, _startIndex) = New Label(nazwapliku, XPosLabel, YPosLabel, width, Height, font, 144, _greenColor)
                            _labelGrid(_horizontalIndex, _startIndex).Angle = 0
                            _labelGrid(_horizontalIndex, _startIndex).Align = TextAlign.Right

                            _labelGrid(_horizontalIndex, _startIndex).VAlign = VAlign.Bottom

                        Catch
                        End Try
                    Next
                Next

            End If

            ' Both shell calls rebuild the same path as temp from the source path, page number and
            ' suffix. The first opens the exported PDF and the second opens the folder that holds
            ' it and any tiles.
            Process.Start(System.IO.Path.GetDirectoryName(_currentFilePath) & BackSlash & System.IO.Path.GetFileNameWithoutExtension(_currentFilePath) & "." & nud_Filepage.Value & SettingsExport.SettingsFileWriter.PendingText & extPDF, Me.TopMost)
            Process.Start(System.IO.Path.GetDirectoryName(_currentFilePath), Me.TopMost)

            ' The UI is restored here just as on the early-exit paths above, so every run ends
            ' with Viewer visible and the default cursor.
            Viewer.Visible = True
            Me.Cursor = Cursors.Default

        End If
    End Sub

End Class
End Namespace
