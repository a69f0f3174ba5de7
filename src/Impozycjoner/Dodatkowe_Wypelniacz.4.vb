' Builds an imposed PDF from the form's state and keeps the on-screen placement rectangles in step
' with each slot's chosen rotation. The rotation handler swaps a slot's width and height when its
' orientation changes, and redraws its highlight annotation. It writes the result into the arrays
' (HighlightWidths, WidthLabels, PageRotations and the annotations). CreateImposedPdf reads those
' same arrays on the button click. It places up to five extra pages over the base page from slot 0
' and saves the result next to the first source file.
Imports System.IO
Imports DevComponents.DotNetBar
Imports O2S.Components.PDFView4NET
Imports O2S.Components.PDFView4NET.Annotations
Imports O2S.Components.PDFView4NET.Graphics
Imports SettingsExport
Imports Imposition

Namespace Impozycjoner
Partial Public Class Dodatkowe_Wypelniacz
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Slot 0 is the base page and sets the sheet size. Slots 1 to 5 are overlaid at their
    ''' highlight positions. Extra slots go through _fileNames, PageNumberSpinners,
    ''' _highlightAnnotations, PageRotations, WidthLabels and HeightLabels by the same index.
    ''' </summary>
    Private Sub CreateImposedPdf(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX_Wykonaj.Click
        Dim Plik_PDF As ceTe.DynamicPDF.Document
        Dim Page As ceTe.DynamicPDF.Page
        Dim ImportedPage As ceTe.DynamicPDF.Merger.ImportedPageArea
        Dim ImportedPage1 As ceTe.DynamicPDF.Merger.ImportedPageArea
        Plik_PDF = New ceTe.DynamicPDF.Document()
        Page = New ceTe.DynamicPDF.Page(HighlightWidths(0), HighlightHeights(0), 0)
        Application.DoEvents()
        ' While a previous run is still flagged as ready, the user must confirm before going on.
        ' Answer 1 leaves the method and nothing is written.
        If _isReady = True Then
            If SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_dzialanie_modulu, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 1 Then Exit Sub
            _isReady = False
        End If

        SettingsFileWriter.TryReadPageGeometry(_fileNames(0), nud_Filepage0.Value, False)
        ImportedPage = New ceTe.DynamicPDF.Merger.ImportedPageArea(_fileNames(0), nud_Filepage0.Value, 0, 0, 1)
        Dim pageDimensions As ceTe.DynamicPDF.PageDimensions = Page.Dimensions
        Dim customPageDimensions As ceTe.DynamicPDF.ExtendedPageDimensions = New ceTe.DynamicPDF.ExtendedPageDimensions(pageDimensions.Edge, pageDimensions.Body)
        ' The trim box takes its size and offsets from ImpositionHelper settings, not from the
        ' imported page.
        customPageDimensions.TrimBox.Width = ImpositionHelper.PrintMarginLeft
        customPageDimensions.TrimBox.Height = ImpositionHelper.PrintMarginRight
        customPageDimensions.TrimBox.Top = ImpositionHelper.FoldOffsetMm
        customPageDimensions.TrimBox.Bottom = customPageDimensions.TrimBox.Top + ImpositionHelper.PrintMarginRight
        customPageDimensions.TrimBox.Left = ImpositionHelper.RegistrationSizeMm
        customPageDimensions.TrimBox.Right = customPageDimensions.TrimBox.Left + ImpositionHelper.PrintMarginLeft
        ' The bleed box is the media box grown by one unit on every side, so width and height each
        ' gain 2.
        customPageDimensions.BleedBox.Width = customPageDimensions.MediaBox.Width + 2
        customPageDimensions.BleedBox.Height = customPageDimensions.MediaBox.Height + 2
        customPageDimensions.BleedBox.Left = customPageDimensions.MediaBox.Left - 1
        customPageDimensions.BleedBox.Top = customPageDimensions.MediaBox.Top - 1
        customPageDimensions.BleedBox.Right = customPageDimensions.MediaBox.Right + 1
        customPageDimensions.BleedBox.Bottom = customPageDimensions.MediaBox.Bottom + 1
        Page.Dimensions = customPageDimensions
        Page.Elements.Add(ImportedPage)
        Page.Rotate = 0
        Dim j As Integer = 0

        ' Slots with an empty file name are skipped. A rotation other than 0, 90, 180 or 270 adds
        ' nothing for that slot.
        For j = 1 To 5
            If _fileNames(j) = "" Then Continue For
            ImportedPage1 = New ceTe.DynamicPDF.Merger.ImportedPageArea(_fileNames(j), PageNumberSpinners(j).Value, _highlightAnnotations(j).DisplayRectangle.Left, _highlightAnnotations(j).DisplayRectangle.Top, 1)
            If PageRotations(j) = 0 Then
                ImportedPage1.Width = WidthLabels(j)
                ImportedPage1.Height = HeightLabels(j)
                Page.Elements.Add(ImportedPage1)
                ImportedPage1.Angle = PageRotations(j)
            End If
            ' Rotation turns the area about its X/Y anchor, so the anchor moves to the far corner.
            ' For example, a 100 by 50 area at Left 20, Top 30 is anchored at 120, 80.
            If PageRotations(j) = 180 Then
                ImportedPage1.Width = (WidthLabels(j))
                ImportedPage1.Height = (HeightLabels(j))
                Page.Elements.Add(ImportedPage1)
                ImportedPage1.Angle = PageRotations(j)
                ImportedPage1.X = (_highlightAnnotations(j).DisplayRectangle.Left) + ImportedPage1.Width
                ImportedPage1.Y = (_highlightAnnotations(j).DisplayRectangle.Top) + ImportedPage1.Height
            End If
            ' At 90 degrees the box is swapped, so Height holds WidthLabels. X moves right by the
            ' original width, and Y stays at Top.
            If PageRotations(j) = 90 Then
                ImportedPage1.Width = HeightLabels(j)
                ImportedPage1.Height = WidthLabels(j)
                Page.Elements.Add(ImportedPage1)
                ImportedPage1.Angle = PageRotations(j)
                ImportedPage1.X = (_highlightAnnotations(j).DisplayRectangle.Left) + ImportedPage1.Height
            End If
            ' At 270 degrees only Y moves, by Width, which here is the original height.
            If PageRotations(j) = 270 Then
                ImportedPage1.Width = HeightLabels(j)
                ImportedPage1.Height = WidthLabels(j)
                Page.Elements.Add(ImportedPage1)
                ImportedPage1.Angle = PageRotations(j)
                ImportedPage1.Y = (_highlightAnnotations(j).DisplayRectangle.Top) + ImportedPage1.Width
            End If
        Next

        Plik_PDF.Pages.Add(Page)
        Plik_PDF.Producer = My.Settings.docProducer
        Plik_PDF.Creator = My.Settings.docCreator
        SettingsFileWriter.PendingText = Dodatkowe_Opcje.tb_Wypelniacz.Text
        ' The output name is the first file's folder and base name plus the suffix from
        ' Dodatkowe_Opcje, ending in .pdf. The loop repeats until the file can be created, and
        ' exits the method once ImpositionHelper reports the file as locked.
        While Not ImpositionHelper.CanCreateOutputFile(Path.GetDirectoryName(_fileNames(0)) & "\" & Path.GetFileNameWithoutExtension(_fileNames(0)) & SettingsFileWriter.PendingText & ".pdf")
            If ImpositionHelper.FileLocked Then Exit Sub
        End While
        If ImpositionHelper.FileLocked = False Then
           ' For each metadata field, a non-empty value from Form_Opcje wins. Otherwise the output
           ' file name is used.
           If Form_Opcje.TextBoxX_Autor.Text <> "" Then
               Plik_PDF.Author = Form_Opcje.TextBoxX_Autor.Text
           Else
               Plik_PDF.Author = Path.GetFileNameWithoutExtension(_fileNames(0)) & SettingsFileWriter.PendingText & ".pdf"
           End If
           If Form_Opcje.TextBoxX_Tytul.Text <> "" Then
               Plik_PDF.Title = Form_Opcje.TextBoxX_Tytul.Text
           Else
               Plik_PDF.Title = Path.GetFileNameWithoutExtension(_fileNames(0)) & SettingsFileWriter.PendingText & ".pdf"
           End If
           If Form_Opcje.TextBoxX_Temat.Text <> "" Then
               Plik_PDF.Subject = Form_Opcje.TextBoxX_Temat.Text
           Else
               Plik_PDF.Subject = Path.GetFileNameWithoutExtension(_fileNames(0)) & SettingsFileWriter.PendingText & ".pdf"
           End If
           If Form_Opcje.TextBoxX_Keywords.Text <> "" Then
               Plik_PDF.Keywords = Form_Opcje.TextBoxX_Keywords.Text
           Else
               Plik_PDF.Keywords = Path.GetFileNameWithoutExtension(_fileNames(0)) & SettingsFileWriter.PendingText & ".pdf"
           End If
           ' After saving, the containing folder and then the new PDF are opened with the shell.
           Plik_PDF.Draw(Path.GetDirectoryName(_fileNames(0)) & "\" & Path.GetFileNameWithoutExtension(_fileNames(0)) & SettingsFileWriter.PendingText & ".pdf")
           Process.Start(Path.GetDirectoryName(_fileNames(0)), Me.TopMost)
           Process.Start(Path.GetDirectoryName(_fileNames(0)) & "\" & Path.GetFileNameWithoutExtension(_fileNames(0)) & SettingsFileWriter.PendingText & ".pdf")
        End If
    End Sub

    ''' <summary>
    ''' The slot number comes from the last character of the sender's name. For example, "K270_3"
    ''' gives slot 3. A name that does not end in a digit gives 0.
    ''' </summary>
    Private Sub UpdateRotationFromMenu(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item0Deg5.Click, Item90Deg5.Click, Item180Deg5.Click, Item270Deg5.Click, Item0Deg1.Click, Item90Deg1.Click, Item180Deg1.Click, Item270Deg1.Click, Item0Deg2.Click, Item90Deg2.Click, Item180Deg2.Click, Item270Deg2.Click, Item0Deg3.Click, Item90Deg3.Click, Item180Deg3.Click, Item270Deg3.Click, Item0Deg4.Click, Item90Deg4.Click, Item180Deg4.Click, Item270Deg4.Click
        Dim n As Integer = CInt(Val(Microsoft.VisualBasic.Right(sender.Name, 1)))
        Dim poprzedniObrot As Integer = CInt(RotationMenus(n).Symbol)
        Dim zmiana As Boolean = False
        ' The new angle is picked by matching the full control name. RotationMenus(n).Symbol holds
        ' the current angle as text.
        If sender.Name = "K0_1" Or sender.Name = "K0_2" Or sender.Name = "K0_3" Or sender.Name = "K0_4" Or sender.Name = "K0_5" Then RotationMenus(n).Symbol = 0
        If sender.Name = "K90_1" Or sender.Name = "K90_2" Or sender.Name = "K90_3" Or sender.Name = "K90_4" Or sender.Name = "K90_5" Then RotationMenus(n).Symbol = 90
        If sender.Name = "K180_1" Or sender.Name = "K180_2" Or sender.Name = "K180_3" Or sender.Name = "K180_4" Or sender.Name = "K180_5" Then RotationMenus(n).Symbol = 180
        If sender.Name = "K270_1" Or sender.Name = "K270_2" Or sender.Name = "K270_3" Or sender.Name = "K270_4" Or sender.Name = "K270_5" Then RotationMenus(n).Symbol = 270
        ' Nothing is redrawn unless the angle differs from the stored PageRotations value.
        If PageRotations(n) <> CDbl(RotationMenus(n).Symbol) Then
            PageRotations(n) = CSng(RotationMenus(n).Symbol)
            ' Only a switch between the upright pair (0/180) and the sideways pair (90/270)
            ' changes the footprint. A change from 0 to 180, or from 90 to 270, keeps the size.
            If (poprzedniObrot = 0 Or poprzedniObrot = 180) And (CDbl(RotationMenus(n).Symbol) = 90 Or CDbl(RotationMenus(n).Symbol) = 270) Then zmiana = True
            If (poprzedniObrot = 90 Or poprzedniObrot = 270) And (CDbl(RotationMenus(n).Symbol) = 0 Or CDbl(RotationMenus(n).Symbol) = 180) Then zmiana = True
            ' The size is swapped, and the lower-left corner stays fixed. For example, 100 by 50
            ' at (10, 20) becomes the rectangle (10, 20)–(60, 120).
            If zmiana = True Then
                Dim staraSzerokosc As Single = HighlightWidths(n)
                HighlightWidths(n) = HighlightHeights(n)
                HighlightHeights(n) = staraSzerokosc
                ' Any failure while removing the old annotation from the viewer's current page is
                ' ignored, so a new one is still built.
                Try
                    GetPdfDocument().Pages(Viewer.PageNumber).Annotations.Remove(_highlightAnnotations(n))
                Catch ex As Exception
                End Try
                _highlightAnnotations(n) = New PDFHighlightAnnotation()
                _highlightAnnotations(n).Color = New PDFRgbColor(_highlightColors(n))
                _highlightAnnotations(n).PDFRectangle = New PDFRectangle(HighlightXPositions(n), HighlightYPositions(n), HighlightXPositions(n) + HighlightWidths(n), HighlightYPositions(n) + HighlightHeights(n))
                ' The sizes and corner are read back from the new rectangle, and the labels are
                ' copied from them. CreateImposedPdf later uses these labels and the annotation's
                ' display rectangle.
                HighlightWidths(n) = _highlightAnnotations(n).PDFRectangle.Width
                HighlightHeights(n) = _highlightAnnotations(n).PDFRectangle.Height
                HighlightXPositions(n) = _highlightAnnotations(n).PDFRectangle.LLX
                HighlightYPositions(n) = _highlightAnnotations(n).PDFRectangle.LLY
                WidthLabels(n) = HighlightWidths(n)
                HeightLabels(n) = HighlightHeights(n)
                _highlightAnnotations(n).Color = New PDFRgbColor(_highlightColors(n))
                GetPdfDocument().Pages(Viewer.PageNumber).Annotations.Add(_highlightAnnotations(n))
            End If
        End If

    End Sub

End Class
End Namespace
