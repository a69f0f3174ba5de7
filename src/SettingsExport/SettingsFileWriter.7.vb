' Reads one PDF page's box geometry into the shared ImpositionHelper fields and PageRotation, and
' writes three small one-page PDF graphics (a vertical sidebar strip, a footer bar and a
' registration mark) under BasePath. TryReadPageGeometry tries the crop and trim boxes first,
' falls back to the plain page size, and reports success only when a positive width and height
' were stored. The three Save routines share one pattern: sizes in points (2.83464 per
' millimetre), CMYK colours, document metadata from the Form_Opcje text boxes and My.Settings,
' then Draw to a file name looked up in the string table.
Imports Imposition

Namespace SettingsExport
    Partial Module SettingsFileWriter


        ''' <summary>
        ''' Fills the ImpositionHelper page fields for page pageNumber of filePath and returns True
        ''' only if the stored image width and height are both positive; on failure it may show a
        ''' dialog, depending on showError and DetailLevel.
        ''' </summary>
        Function TryReadPageGeometry(ByVal filePath As String, ByVal pageNumber As Integer, ByVal showError As Boolean) As Boolean
            Cursor.Current = Cursors.WaitCursor
            Dim res As Boolean = True

            Try
                ' Dimensions holds the page boxes in points; any exception from opening the file
                ' or reading the page goes to the fallback in the Catch block.
                ImpositionHelper.ExtendedPageSize = New ceTe.DynamicPDF.Merger.ImportedPage(filePath, pageNumber).Dimensions
                PageRotation = New ceTe.DynamicPDF.Merger.ImportedPage(filePath, pageNumber).Rotate


                ' Image size and media box origin stay in points; only the trim and mark fields
                ' below are converted to millimetres.
                ImpositionHelper.ImageWidthMm = ImpositionHelper.ExtendedPageSize.CropBox.Width
                ImpositionHelper.ImageHeightMm = ImpositionHelper.ExtendedPageSize.CropBox.Height
                ImpositionHelper.MediaBoxLeft = ImpositionHelper.ExtendedPageSize.MediaBox.Left
                ImpositionHelper.MediaBoxTop = ImpositionHelper.ExtendedPageSize.MediaBox.Top

                ' A trim box counts only if both sides are positive; otherwise the crop box is
                ' treated as the trim.
                If ImpositionHelper.ExtendedPageSize.TrimBox.Width > 0.0F And ImpositionHelper.ExtendedPageSize.TrimBox.Height > 0.0F Then
                    ' 0.35278 is millimetres per point, rounded to five decimals, so a 595 pt trim
                    ' width becomes 209.9041 mm.
                    ImpositionHelper.TrimWidthMm = CSng(Math.Round(ImpositionHelper.ExtendedPageSize.TrimBox.Width * 0.35278, 5))
                    ImpositionHelper.TrimHeightMm = CSng(Math.Round(ImpositionHelper.ExtendedPageSize.TrimBox.Height * 0.35278, 5))
                    ' PrintMarginLeft and PrintMarginRight keep the trim width and height in
                    ' points; the registration and fold offsets below subtract them.
                    ImpositionHelper.PrintMarginLeft = ImpositionHelper.ExtendedPageSize.TrimBox.Width
                    ImpositionHelper.PrintMarginRight = ImpositionHelper.ExtendedPageSize.TrimBox.Height

                    ' MarkLengthMm is the gap between the left edges of the crop and trim boxes,
                    ' and MarkOffsetMm is the rest of the crop width. Example: crop 612 pt, trim
                    ' 595 pt, left gap 8.5 pt gives 215.90136 - 209.9041 - 2.99863 = 2.99863 mm.
                    ImpositionHelper.MarkLengthMm = CSng(Math.Round(Math.Abs(ImpositionHelper.ExtendedPageSize.TrimBox.Left - ImpositionHelper.ExtendedPageSize.CropBox.Left) * 0.35278, 5))
                    ImpositionHelper.MarkOffsetMm = CSng(Math.Round(ImpositionHelper.ExtendedPageSize.CropBox.Width * 0.35278, 5) - ImpositionHelper.TrimWidthMm - _
                                                                    ImpositionHelper.MarkLengthMm)

                    ' The same split vertically: MarkWidthMm is the gap between the crop and trim
                    ' bottoms, and MarkThicknessMm is what remains of the crop height.
                    ImpositionHelper.MarkWidthMm = CSng(Math.Round(Math.Abs(ImpositionHelper.ExtendedPageSize.CropBox.Bottom - ImpositionHelper.ExtendedPageSize.TrimBox.Bottom) * 0.35278, 5))
                    ImpositionHelper.MarkThicknessMm = CSng(Math.Round(ImpositionHelper.ExtendedPageSize.CropBox.Height * 0.35278, 5) - ImpositionHelper.TrimHeightMm - _
                                                                    ImpositionHelper.MarkWidthMm)
                    ' Registration and fold values repeat the horizontal and vertical gap split,
                    ' but stay in points with no rounding.
                    ImpositionHelper.RegistrationSizeMm = ImpositionHelper.ExtendedPageSize.TrimBox.Left - ImpositionHelper.ExtendedPageSize.CropBox.Left
                    ImpositionHelper.RegistrationOffsetMm = ImpositionHelper.ExtendedPageSize.CropBox.Width - ImpositionHelper.PrintMarginLeft - ImpositionHelper.RegistrationSizeMm
                    ImpositionHelper.FoldLengthMm = ImpositionHelper.ExtendedPageSize.CropBox.Bottom - ImpositionHelper.ExtendedPageSize.TrimBox.Bottom
                    ImpositionHelper.FoldOffsetMm = ImpositionHelper.ExtendedPageSize.CropBox.Height - ImpositionHelper.PrintMarginRight - ImpositionHelper.FoldLengthMm

                Else
                    ' With no usable trim box, the crop size becomes the trim size, so the two
                    ' stored sizes match.
                    ImpositionHelper.TrimWidthMm = CSng(Math.Round(ImpositionHelper.ImageWidthMm * 0.35278, 5))
                    ImpositionHelper.TrimHeightMm = CSng(Math.Round(ImpositionHelper.ImageHeightMm * 0.35278, 5))
                    ImpositionHelper.PrintMarginLeft = ImpositionHelper.ImageWidthMm
                    ImpositionHelper.PrintMarginRight = ImpositionHelper.ImageHeightMm
                    ' Writes the crop size back into the stored TrimBox, so later readers of
                    ' ExtendedPageSize see a trim box equal to the crop box.
                    ImpositionHelper.ExtendedPageSize.TrimBox.Width = ImpositionHelper.PrintMarginLeft
                    ImpositionHelper.ExtendedPageSize.TrimBox.Height = ImpositionHelper.PrintMarginRight
                    ' Zero origin and zero mark, registration and fold values mean no margin
                    ' between trim and crop.
                    ImpositionHelper.MediaBoxLeft = 0.0F
                    ImpositionHelper.MediaBoxTop = 0.0F
                    ImpositionHelper.MarkLengthMm = 0.0F
                    ImpositionHelper.MarkOffsetMm = 0.0F
                    ImpositionHelper.MarkThicknessMm = 0.0F
                    ImpositionHelper.MarkWidthMm = 0.0F
                    ImpositionHelper.RegistrationSizeMm = 0.0F
                    ImpositionHelper.RegistrationOffsetMm = 0.0F
                    ImpositionHelper.FoldLengthMm = 0.0F
                    ImpositionHelper.FoldOffsetMm = 0.0F
                End If

            Catch ex As Exception

                Try
                    ' Second attempt: it uses the page's Dimensions.Width and Height instead of
                    ' the crop box and zeroes every margin field, so a page whose box reading
                    ' threw can still be sized.
                    Dim sourcePage As New ceTe.DynamicPDF.Merger.ImportedPage(filePath, pageNumber)
                    PageRotation = New ceTe.DynamicPDF.Merger.ImportedPage(filePath, pageNumber).Rotate

                    ImpositionHelper.ImageWidthMm = sourcePage.Dimensions.Width
                    ImpositionHelper.ImageHeightMm = sourcePage.Dimensions.Height


                    ImpositionHelper.TrimWidthMm = CSng(Math.Round(ImpositionHelper.ImageWidthMm * 0.35278, 5))
                    ImpositionHelper.TrimHeightMm = CSng(Math.Round(ImpositionHelper.ImageHeightMm * 0.35278, 5))
                    ImpositionHelper.PrintMarginLeft = ImpositionHelper.ImageWidthMm
                    ImpositionHelper.PrintMarginRight = ImpositionHelper.ImageHeightMm
                    ImpositionHelper.MediaBoxLeft = 0.0F
                    ImpositionHelper.MediaBoxTop = 0.0F
                    ImpositionHelper.MarkLengthMm = 0.0F
                    ImpositionHelper.MarkOffsetMm = 0.0F
                    ImpositionHelper.MarkThicknessMm = 0.0F
                    ImpositionHelper.MarkWidthMm = 0.0F
                    ImpositionHelper.RegistrationSizeMm = 0.0F
                    ImpositionHelper.RegistrationOffsetMm = 0.0F
                    ImpositionHelper.FoldLengthMm = 0.0F
                    ImpositionHelper.FoldOffsetMm = 0.0F
                Catch err As Exception
                    ' The dialog appears only when showError is True and DetailLevel is not 2;
                    ' either way the method returns False here without reaching the final size
                    ' check.
                    If showError = True Then
                        If CDbl(DetailLevel) <> 2 Then
                            ShowMessageDialog(Impozycjoner.Messages.txtProgram_nie_moze_ustalic_rozmiaru + Resources2.StringTable.LookupText(10574) + CStr(pageNumber) + Resources2.StringTable.LookupText(10574) + Impozycjoner.Messages.txtStrony_z_pliku + Resources2.StringTable.LookupText(10574) + _
                                   System.IO.Path.GetFileName(filePath) + Resources2.StringTable.LookupText(17058) + Impozycjoner.Messages.txtSprawdz_plik, Impozycjoner.Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "!"c)
                        End If
                    End If
                    res = False
                    Return res
                End Try

            End Try

            ' An exception-free read can still fail here, for example a crop box of zero width
            ' leaves ImageWidthMm at 0 and gives False.
            If (ImpositionHelper.ImageWidthMm > 0.0F) And _
              (ImpositionHelper.ImageHeightMm > 0.0F) Then
                res = True
            Else
                res = False
            End If
            Return res
        End Function

        ''' <summary>
        ''' Writes a one-page strip: two 50% grey end bands, a 10% grey middle band and a title
        ''' label turned 270 degrees.
        ''' </summary>
        Sub SaveSidebarDocument()
            Dim doc As New ceTe.DynamicPDF.Document()

            ' Create a new page.
            Dim pageWidth As Single = 56.6928F
            ' 56.6928 by 1133.856 points is 20 by 400 mm at 2.83464 points per mm.
            Dim pageHeight As Single = 1133.856F

            Dim page As New ceTe.DynamicPDF.Page(pageWidth, pageHeight, 0)


            Dim CmykGray50 As ceTe.DynamicPDF.Color = New ceTe.DynamicPDF.CmykColor(1.0F / 2, 1.0F / 2, 1.0F / 2, 1.0F / 2)
            Dim CmykGray10 As ceTe.DynamicPDF.Color = New ceTe.DynamicPDF.CmykColor(1.0F / 10, 1.0F / 10, 1.0F / 10, 1.0F / 10)
            Dim CmykGray100 As ceTe.DynamicPDF.Color = New ceTe.DynamicPDF.CmykColor(0.0F, 0.0F, 0.0F, 1.0F)

            ' Each end band is 198.4248 pt (70 mm) long and spans the full strip width.
            page.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(0.0F, 0.0F, 56.6928F, 198.4248F, 0.0F, CmykGray50))
            ' The second band starts at 1133.856 - 198.4248 = 935.4312, so it ends exactly at the
            ' page edge.
            page.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(0.0F, pageHeight - (70 * 2.83464), 56.6928F, 198.4248F, 0.0F, CmykGray50))

            ' The middle band starts at 566.928 - 311.8104 = 255.1176 and is 623.6208 pt (220 mm)
            ' long, so it ends at 878.7384 and is centred on the page.
            page.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(0.0F, pageHeight / 2 - (110 * 2.83464), 56.6928F, 623.6208F, 0.0F, CmykGray10))


            ' The font file comes from the string table; Embed puts the font into the output PDF.
            Dim labelFont As ceTe.DynamicPDF.Text.OpenTypeFont = New ceTe.DynamicPDF.Text.OpenTypeFont(Resources2.StringTable.LookupText(105996))
            labelFont.Embed = True
            Dim tekstLabel As String = Resources2.StringTable.LookupText(184900)

            Dim TitleLabel As ceTe.DynamicPDF.PageElements.Label = New ceTe.DynamicPDF.PageElements.Label(tekstLabel, 10.0F, 830.0F, 512.0F, 14.0F, labelFont, 32.0F, ceTe.DynamicPDF.TextAlign.Right, CmykGray100)
            ' The 270 degree angle runs the title along the long side of the strip.
            TitleLabel.Angle = 270.0F
            page.Elements.Add(TitleLabel)


            doc.Pages.Add(page)

            ' Metadata is read from the options form at call time, so the same text goes into all
            ' three generated files.
            doc.Author = Form_Opcje.TextBoxX_Autor.Text
            doc.Title = Form_Opcje.TextBoxX_Tytul.Text
            doc.Subject = Form_Opcje.TextBoxX_Temat.Text
            doc.Keywords = Form_Opcje.TextBoxX_Keywords.Text
            doc.Producer = My.Settings.docProducer
            doc.Creator = My.Settings.docCreator

            ' BasePath and the looked-up name are joined with no separator added, so the separator
            ' must come from one of them.
            doc.Draw(BasePath + Resources2.StringTable.LookupText(118634))

        End Sub

        ''' <summary>
        ''' Writes a one-page footer bar, 170 by 10 mm, with a 30% black background and a
        ''' right-aligned label.
        ''' </summary>
        Sub SaveFooterDocument()


            Dim doc As New ceTe.DynamicPDF.Document()

            ' Create a new page.
            Dim pageWidth As Single = 481.8888F
            Dim pageHeight As Single = 28.3464F

            Dim page As New ceTe.DynamicPDF.Page(pageWidth, pageHeight, 0)


            ' The colour is 30% K only.
            Dim CmykGray30 As ceTe.DynamicPDF.Color = New ceTe.DynamicPDF.CmykColor(0.0F, 0.0F, 0.0F, 0.3F)
            Dim CmykGray100 As ceTe.DynamicPDF.Color = New ceTe.DynamicPDF.CmykColor(0.0F, 0.0F, 0.0F, 1.0F)

            ' The background rectangle covers the whole page.
            page.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(0.0F, 0.0F, pageWidth, pageHeight, 0.0F, CmykGray30))


            Dim labelFont As ceTe.DynamicPDF.Text.OpenTypeFont = New ceTe.DynamicPDF.Text.OpenTypeFont(Resources2.StringTable.LookupText(105996))
            labelFont.Embed = True
            Dim tekstLabel As String = Resources2.StringTable.LookupText(184948)

            ' The label box is the full page, so right alignment places the text against the right
            ' edge of the bar.
            Dim TitleLabel As ceTe.DynamicPDF.PageElements.Label = New ceTe.DynamicPDF.PageElements.Label(tekstLabel, 0.0F, 0.0F, pageWidth, pageHeight, labelFont, 24.0F, ceTe.DynamicPDF.TextAlign.Right, CmykGray100)
            TitleLabel.Angle = 0.0F
            page.Elements.Add(TitleLabel)


            doc.Pages.Add(page)

            doc.Author = Form_Opcje.TextBoxX_Autor.Text
            doc.Title = Form_Opcje.TextBoxX_Tytul.Text
            doc.Subject = Form_Opcje.TextBoxX_Temat.Text
            doc.Keywords = Form_Opcje.TextBoxX_Keywords.Text
            doc.Producer = My.Settings.docProducer
            doc.Creator = My.Settings.docCreator

            doc.Draw(BasePath + Resources2.StringTable.LookupText(118664))

        End Sub

        ''' <summary>
        ''' Writes a 6 by 10 mm registration mark: a diamond outline with a centre line and three
        ''' shorter lines on each side.
        ''' </summary>
        Sub SaveRegistrationMarkDocument()

            Dim doc As New ceTe.DynamicPDF.Document()

            ' Create a new page.
            Dim pageWidth As Single = 17.00784F
            Dim pageHeight As Single = 28.3464F

            Dim page As New ceTe.DynamicPDF.Page(pageWidth, pageHeight, 0)


            Dim CmykGray100 As ceTe.DynamicPDF.Color = New ceTe.DynamicPDF.CmykColor(0.0F, 0.0F, 0.0F, 1.0F)
            Dim setkaGray0 As ceTe.DynamicPDF.Color = New ceTe.DynamicPDF.CmykColor(0.0F, 0.0F, 0.0F, 0.0F)
            Dim path As ceTe.DynamicPDF.PageElements.Path
            ' The outer diamond touches the middle of each page edge: left (0, 14.1732), then
            ' (8.50392, 0), right (17.00784, 14.1732) and (8.50392, 28.3464).
            path = New ceTe.DynamicPDF.PageElements.Path(0.0F, 14.1732F, setkaGray0, CmykGray100, 0.0F, ceTe.DynamicPDF.LineStyle.Solid, True)
            path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(8.50392F, 0.0F))
            path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(17.00784F, 14.1732F))
            path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(8.50392F, 28.3464F))
            page.Elements.Add(path)

            ' The second diamond sits 1.41732 pt (0.5 mm) inside at the sides and 2.12598 pt (0.75
            ' mm) at the ends and uses zero-ink colour, so only a thin band of the first shows.
            path = New ceTe.DynamicPDF.PageElements.Path(1.41732F, 14.1732F, setkaGray0, setkaGray0, 0.0F, ceTe.DynamicPDF.LineStyle.Solid, True)
            path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(8.50392F, 2.12598F))
            path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(15.59052F, 14.1732F))
            path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(8.50392F, 26.22042F))
            page.Elements.Add(path)
            ' The centre line at x = 8.50392 (3 mm) is drawn heavier, at 0.75 pt.
            page.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(8.50392F, 1.41732F, 8.50392F, 26.92908F, 0.75F, CmykGray100, ceTe.DynamicPDF.LineStyle.Solid))

            ' The lines to the right step 1.41732 pt (0.5 mm) apart and lose 2.83464 pt (1 mm) at
            ' each end per step, keeping them inside the narrowing diamond.
            page.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(9.92124F, 2.83464F, 9.92124F, 25.51176F, 0.5F, CmykGray100, ceTe.DynamicPDF.LineStyle.Solid))
            page.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(11.33856F, 5.66928F, 11.33856F, 22.67712F, 0.5F, CmykGray100, ceTe.DynamicPDF.LineStyle.Solid))
            page.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(12.75588F, 8.50392F, 12.75588F, 19.84248F, 0.5F, CmykGray100, ceTe.DynamicPDF.LineStyle.Solid))


            ' These mirror the right-hand lines about the centre, at 7.0866, 5.66928 and 4.25196
            ' pt.
            page.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(7.0866F, 2.83464F, 7.0866F, 25.51176F, 0.5F, CmykGray100, ceTe.DynamicPDF.LineStyle.Solid))
            page.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(5.66928F, 5.66928F, 5.66928F, 22.67712F, 0.5F, CmykGray100, ceTe.DynamicPDF.LineStyle.Solid))
            page.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(4.25196F, 8.50392F, 4.25196F, 19.84248F, 0.5F, CmykGray100, ceTe.DynamicPDF.LineStyle.Solid))


            doc.Pages.Add(page)

            doc.Author = Form_Opcje.TextBoxX_Autor.Text
            doc.Title = Form_Opcje.TextBoxX_Tytul.Text
            doc.Subject = Form_Opcje.TextBoxX_Temat.Text
            doc.Keywords = Form_Opcje.TextBoxX_Keywords.Text
            doc.Producer = My.Settings.docProducer
            doc.Creator = My.Settings.docCreator

            ' Same output rule as the other files: BasePath plus a name from the string table.
            doc.Draw(BasePath + Resources2.StringTable.LookupText(118606))

        End Sub

    End Module
End Namespace
