' Builds and shows a preview PDF for an overlay layout: a base page plus up to eight overlay
' slots, each placed by its own offset and alignment. RenderPreview composes one page with
' DynamicPDF, writes it to a fixed output file and reloads that file into Viewer1. The other
' handlers either change Viewer1's zoom and tool mode, or store a new size, position or alignment
' for the selected slot and call RenderPreview again. The fields _isInitialized and _isCustomSize
' gate rendering, so values can be set without starting a render, and a render cannot start again
' while one is running.
Imports ceTe.DynamicPDF
Imports PDFMerger = ceTe.DynamicPDF.Merger

Namespace Impozycjoner
Partial Public Class Dodatkowe_Nakladacz
    Inherits DevComponents.DotNetBar.Office2007Form


    'definicje dla impozycji


    Private Sub RenderPreview()
        ' Rendering is skipped entirely until _isInitialized is True, so handlers that fire while
        ' controls are being filled do nothing.
        If _isInitialized = True Then
            ' The scroll position is saved before the document is closed and reloaded, and it is
            ' put back at the end of the method.
            Dim scrollX As Integer = Viewer1.ScrollPosition.X
            Dim scrollY As Integer = Viewer1.ScrollPosition.Y

            ' Evaluates as (Not custom size And first overlay name non-empty) Or custom size. The
            ' preview is built only when the page size is user-defined, or when slot 0 has a file
            ' to take its size from.
            If Not SB_RozmiarStronyDefiniowany.Value And _overlayFileNames(0) <> "" Or SB_RozmiarStronyDefiniowany.Value Then
                Dim pageNumber As Integer = System.Convert.ToInt32(II_PokazStrone.Value)

                If _isCustomSize = False Then
                    ' Works as a re-entry guard while DoEvents below pumps messages. It is reset
                    ' to False after the file has been reloaded, or when the render is abandoned.
                    _isCustomSize = True
                    ' The viewer's document is closed before Draw overwrites the file it was
                    ' loaded from. It is reopened after Draw, or when the file is locked.
                    GetPdfDocument().Close()

                    ' The preview is always written to the same path, built from the settings base
                    ' path and a looked-up text, and Viewer1 then reads it back from there.
                    Dim outputPath As String = SettingsExport.SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(27064)
                    ' Retries until the helper reports the file can be created, and stops early if
                    ' the helper sets FileLocked.
                    Do While Not Imposition.ImpositionHelper.CanCreateOutputFile(outputPath)
                        If Imposition.ImpositionHelper.FileLocked = True Then
                            Exit Do
                        End If
                    Loop
                    ' If the file is locked, nothing is drawn and Viewer1 shows the file left from
                    ' the previous render.
                    If Imposition.ImpositionHelper.FileLocked = True Then
                        GetPdfDocument().Load(outputPath)
                        _isCustomSize = False
                        Exit Sub
                    End If

                    _cancelRequested = False
                    System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                    Dim pdfDoc As New Document()
                    ' DoEvents lets a pending cancel click set _cancelRequested before the page
                    ' work begins. If the dialog returns 1, the progress bar is cleared and the
                    ' render is abandoned.
                    Application.DoEvents()
                    If _cancelRequested = True Then
                        If SettingsExport.SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_dzialanie_modulu, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 1 Then
                            ProgressBar_Postep.Value = 0
                            ProgressBar_Postep.Text = ""
                            ProgressBar_Postep.Visible = False
                            _isCustomSize = False
                            Exit Sub
                        End If
                        _cancelRequested = False
                    End If

                    ' A placeholder page that one of the two size branches below replaces, because
                    ' SB_RozmiarStronyDefiniowany.Value is either False or True.
                    OverlayPage = New Page(100, 100, 0)

                    If SB_RozmiarStronyDefiniowany.Value = False Then
                        ' Reads the geometry of slot 0's page into the shared ImpositionHelper
                        ' values. The following lines read ImageWidthMm, ImageHeightMm and the
                        ' margin values, so this call must come first.
                        SettingsExport.SettingsFileWriter.TryReadPageGeometry(_overlayFileNames(0), PageTable(0, pageNumber), True)
                        OverlayPage = New Page(Imposition.ImpositionHelper.ImageWidthMm, Imposition.ImpositionHelper.ImageHeightMm, 0)
                        Dim pageDims As PageDimensions = OverlayPage.Dimensions
                        Dim extDims As New ExtendedPageDimensions(pageDims.Edge, pageDims.Body)
                        ' The trim box is placed from helper values: RegistrationSizeMm for left,
                        ' FoldOffsetMm for top, and PrintMarginLeft and PrintMarginRight used as
                        ' width and height.
                        extDims.TrimBox.Width = Imposition.ImpositionHelper.PrintMarginLeft
                        extDims.TrimBox.Height = Imposition.ImpositionHelper.PrintMarginRight
                        extDims.TrimBox.Top = Imposition.ImpositionHelper.FoldOffsetMm
                        extDims.TrimBox.Bottom = extDims.TrimBox.Top + Imposition.ImpositionHelper.PrintMarginRight
                        extDims.TrimBox.Left = Imposition.ImpositionHelper.RegistrationSizeMm
                        extDims.TrimBox.Right = extDims.TrimBox.Left + Imposition.ImpositionHelper.PrintMarginLeft
                        ' The bleed box is the media box grown by 1 unit on every side. For
                        ' example, a 595 x 842 media box gives a 597 x 844 bleed box starting at
                        ' -1, -1.
                        extDims.BleedBox.Width = extDims.MediaBox.Width + 2
                        extDims.BleedBox.Height = extDims.MediaBox.Height + 2
                        extDims.BleedBox.Left = extDims.MediaBox.Left - 1
                        extDims.BleedBox.Top = extDims.MediaBox.Top - 1
                        extDims.BleedBox.Right = extDims.MediaBox.Right + 1
                        extDims.BleedBox.Bottom = extDims.MediaBox.Bottom + 1
                        OverlayPage.Dimensions = extDims

                        ' Slot 0's page is imported at the origin and stretched to the size read
                        ' above, so it fills the whole preview page.
                        _importedArea = New PDFMerger.ImportedPageArea(_overlayFileNames(0), PageTable(0, pageNumber), 0, 0, 1)
                        _importedArea.Width = Imposition.ImpositionHelper.ImageWidthMm
                        _importedArea.Height = Imposition.ImpositionHelper.ImageHeightMm
                        OverlayPage.Elements.Add(_importedArea)

                        ' The trim-box toggle draws a light green outline of the trim area over
                        ' the imported page.
                        If btn_TB.Checked = True Then
                            OverlayPage.Elements.Add(New PageElements.Rectangle(Imposition.ImpositionHelper.RegistrationSizeMm, Imposition.ImpositionHelper.FoldLengthMm, Imposition.ImpositionHelper.PrintMarginLeft, Imposition.ImpositionHelper.PrintMarginRight, RgbColor.LightGreen, Nothing, 1))
                        End If
                    End If

                    If SB_RozmiarStronyDefiniowany.Value = True Then
                        ' Each size is (page + 2 x bleed) mm times 72/25.4 points per mm. For
                        ' example, a width of 210 with a bleed of 3 gives 216 mm, or about 612.28
                        ' pt.
                        OverlayPage = New Page(CSng((NUD_szerokosc_strony_NK.Value + nud_Spad.Value + nud_Spad.Value) * 2.8346456692913384), CSng((NUD_wysokosc_strony_NK.Value + nud_Spad.Value + nud_Spad.Value) * 2.8346456692913384), 0)
                        Dim customDims As PageDimensions = OverlayPage.Dimensions
                        Dim customExtDims As New ExtendedPageDimensions(customDims.Edge, customDims.Body)
                        customExtDims.TrimBox.Width = CSng(NUD_szerokosc_strony_NK.Value * 2.8346456692913384)
                        customExtDims.TrimBox.Height = CSng(NUD_wysokosc_strony_NK.Value * 2.8346456692913384)
                        ' The trim box is inset by the bleed on the top and left. With a bleed of
                        ' 3 and a width of 210, Left is about 8.50 pt and Right is 8.50 + 595.28 =
                        ' 603.78 pt.
                        customExtDims.TrimBox.Top = CSng(nud_Spad.Value * 2.8346456692913384)
                        customExtDims.TrimBox.Bottom = CSng(nud_Spad.Value * 2.8346456692913384 + NUD_wysokosc_strony_NK.Value * 2.8346456692913384)
                        customExtDims.TrimBox.Left = CSng(nud_Spad.Value * 2.8346456692913384)
                        customExtDims.TrimBox.Right = CSng(nud_Spad.Value * 2.8346456692913384 + NUD_szerokosc_strony_NK.Value * 2.8346456692913384)
                        customExtDims.BleedBox.Width = customExtDims.MediaBox.Width + 2
                        customExtDims.BleedBox.Height = customExtDims.MediaBox.Height + 2
                        customExtDims.BleedBox.Left = customExtDims.MediaBox.Left - 1
                        customExtDims.BleedBox.Top = customExtDims.MediaBox.Top - 1
                        customExtDims.BleedBox.Right = customExtDims.MediaBox.Right + 1
                        customExtDims.BleedBox.Bottom = customExtDims.MediaBox.Bottom + 1
                        OverlayPage.Dimensions = customExtDims

                        If btn_TB.Checked = True Then
                            OverlayPage.Elements.Add(New PageElements.Rectangle(customExtDims.TrimBox.Left, customExtDims.TrimBox.Top, customExtDims.TrimBox.Width, customExtDims.TrimBox.Height, RgbColor.LightGreen, Nothing, 1))
                        End If
                    End If

                    ' The caption shows the page size converted back to mm (x 0.35278) and rounded
                    ' to one decimal. For example, 612.28 pt shows as 216.0.
                    gp_Podglad.Text = Messages.txtPodglad & Resources2.StringTable.LookupText(10580) & Math.Round(Math.Abs(OverlayPage.Dimensions.Width) * 0.35278, 1) & Resources2.StringTable.LookupText(10634) & Math.Round(Math.Abs(OverlayPage.Dimensions.Height) * 0.35278, 1) & Resources2.StringTable.LookupText(27104)

                    ' The grid is added before the overlay elements, so the overlays are drawn
                    ' after it.
                    If btn_SIATKA.Checked = True Then
                        Rysuj_Siatke_mm(OverlayPage, OverlayPage.Dimensions.Width, OverlayPage.Dimensions.Height)
                    End If

                    pdfDoc.Pages.Add(OverlayPage)

                    Dim w As Integer = 0
                    ' Slots 1 to 8 are overlays. Slot 0 is the base page handled above. A slot is
                    ' skipped if it has no base file name or if its page table entry for the shown
                    ' page is 0.
                    For w = 1 To 8
                        If BaseFileNames(w) <> "" AndAlso PageTable(w, pageNumber) <> 0 Then
                            ' Refreshes the shared helper geometry for this slot's page. The width
                            ' and height are copied out at once, because the next slot's read
                            ' overwrites them.
                            SettingsExport.SettingsFileWriter.TryReadPageGeometry(_overlayFileNames(w), PageTable(w, pageNumber), True)
                            _widthValues(w) = Imposition.ImpositionHelper.ImageWidthMm
                            _heightValues(w) = Imposition.ImpositionHelper.ImageHeightMm

                            Dim posX As Single = 0
                            Dim posY As Single = 0

                            ' The offset in mm becomes points, then L, C and P put the anchor at
                            ' the left edge, the centre or the right edge. For example, an offset
                            ' of 100 mm (283.46 pt) with a width of 200 gives posX 283.46, 183.46
                            ' or 83.46.
                            If HorizontalAlignments(w) = Messages.ResourceStringL Then
                                posX = CSng(HorizontalOffsets(w) * 2.8346456692913384)
                            End If
                            If HorizontalAlignments(w) = Messages.ResourceStringC Then
                                posX = CSng(HorizontalOffsets(w) * 2.8346456692913384 - _widthValues(w) / 2)
                            End If
                            If HorizontalAlignments(w) = Messages.ResourceStringP Then
                                posX = CSng(HorizontalOffsets(w) * 2.8346456692913384 - _widthValues(w))
                            End If

                            ' Same rule on the vertical axis: G, C and D put the anchor at the
                            ' top, the middle or the bottom of the slot's area.
                            If VerticalAlignments(w) = Messages.ResourceStringG Then
                                posY = CSng(OffsetY(w) * 2.8346456692913384)
                            End If
                            If VerticalAlignments(w) = Messages.ResourceStringC Then
                                posY = CSng(OffsetY(w) * 2.8346456692913384 - _heightValues(w) / 2)
                            End If
                            If VerticalAlignments(w) = Messages.ResourceStringD Then
                                posY = CSng(OffsetY(w) * 2.8346456692913384 - _heightValues(w))
                            End If

                            ' Schematic mode: a rectangle in the slot's palette colour, two thin
                            ' lines across the whole page through the anchor, a black cross 2 mm
                            ' long and a small white circle, all centred on the anchor point.
                            If btn_PreviewTrue.Checked = False Then
                                OverlayPage.Elements.Add(New PageElements.Rectangle(posX, posY, _widthValues(w), _heightValues(w), 0, _colorPalette(w)))
                                OverlayPage.Elements.Add(New PageElements.Line(CSng(HorizontalOffsets(w) * 2.8346456692913384), 0, CSng(HorizontalOffsets(w) * 2.8346456692913384), OverlayPage.Dimensions.Height, 0.1F, _colorPalette(w)))
                                OverlayPage.Elements.Add(New PageElements.Line(0, CSng(OffsetY(w) * 2.8346456692913384), OverlayPage.Dimensions.Width, CSng(OffsetY(w) * 2.8346456692913384), 0.1F, _colorPalette(w)))
                                OverlayPage.Elements.Add(New PageElements.Line(CSng(HorizontalOffsets(w) * 2.8346456692913384), CSng((OffsetY(w) - 1) * 2.8346456692913384), CSng(HorizontalOffsets(w) * 2.8346456692913384), CSng((OffsetY(w) + 1) * 2.8346456692913384), 0.5F, RgbColor.Black))
                                OverlayPage.Elements.Add(New PageElements.Line(CSng((HorizontalOffsets(w) - 1) * 2.8346456692913384), CSng(OffsetY(w) * 2.8346456692913384), CSng((HorizontalOffsets(w) + 1) * 2.8346456692913384), CSng(OffsetY(w) * 2.8346456692913384), 0.5F, RgbColor.Black))
                                OverlayPage.Elements.Add(New PageElements.Circle(CSng(HorizontalOffsets(w) * 2.8346456692913384), CSng(OffsetY(w) * 2.8346456692913384), 0.25F, RgbColor.White))
                            End If

                            ' True preview mode imports the slot's actual page at the computed
                            ' position, scaled to the slot's width and height.
                            If btn_PreviewTrue.Checked = True Then
                                _importedArea = New PDFMerger.ImportedPageArea(_overlayFileNames(w), PageTable(w, pageNumber), posX, posY, 1)
                                _importedArea.Width = _widthValues(w)
                                _importedArea.Height = _heightValues(w)
                                OverlayPage.Elements.Add(_importedArea)
                            End If
                        End If
                    Next

                    ' The page is written to disk first, and Viewer1 then reloads the same file.
                    ' The flag is cleared only after this, so a render can start again.
                    pdfDoc.Draw(outputPath)
                    GetPdfDocument().Load(outputPath)
                    Me.Cursor = Cursors.Default
                    _isCustomSize = False
                End If
            End If

            ' Restores the scroll position saved at the start, using absolute values.
            Viewer1.ScrollPosition = New System.Drawing.Point(Math.Abs(scrollX), Math.Abs(scrollY))
        End If
    End Sub

    Private Sub UpdateViewerVisibility(sender As Object, e As System.EventArgs) Handles ButtonX_Wykonaj.EnabledChanged
        ' Viewer1 is visible only while ButtonX_Wykonaj is enabled.
        Viewer1.Visible = ButtonX_Wykonaj.Enabled
    End Sub

    ''' <summary>
    ''' Each zoom button clears both tool toggles and returns Viewer1 to plain mode with the default
    ''' cursor before it changes the zoom.
    ''' </summary>
    Private Sub FitPage(sender As System.Object, e As System.EventArgs) Handles btn_ViewerFit.Click
        btn_Lupka.Checked = False
        btn_WorkMode.Checked = False
        Viewer1.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.None
        Viewer1.Cursor = Cursors.Default
        Viewer1.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitBoth
        ' After fitting both dimensions, the zoom is reduced by 2 more.
        Viewer1.Zoom = Viewer1.Zoom - 2
    End Sub

    Private Sub FitWidth(sender As System.Object, e As System.EventArgs) Handles btn_ViewerSzerokosc.Click
        btn_Lupka.Checked = False
        btn_WorkMode.Checked = False
        Viewer1.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.None
        Viewer1.Cursor = Cursors.Default
        Viewer1.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitWidth
    End Sub
    Private Sub FitHeight(sender As System.Object, e As System.EventArgs) Handles btn_ViewerWysokosc.Click
        btn_Lupka.Checked = False
        btn_WorkMode.Checked = False
        Viewer1.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.None
        Viewer1.Cursor = Cursors.Default
        Viewer1.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitHeight
    End Sub
    Private Sub ResetZoom(sender As System.Object, e As System.EventArgs) Handles btn_Zoom100.Click
        btn_Lupka.Checked = False
        btn_WorkMode.Checked = False
        Viewer1.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.None
        Viewer1.Cursor = Cursors.Default
        ' Sets a fixed zoom of 100, whatever the zoom mode was before.
        Viewer1.Zoom = 100
    End Sub

    Private Sub ZoomIn(sender As System.Object, e As System.EventArgs) Handles btn_Zoom200.Click
        btn_Lupka.Checked = False
        btn_WorkMode.Checked = False
        Viewer1.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.None
        Viewer1.Cursor = Cursors.Default
        ' Adds 30 to the current zoom for each click.
        Viewer1.Zoom = Viewer1.Zoom + 30
    End Sub

    Private Sub OnRefreshRequested2(sender As System.Object, e As System.EventArgs) Handles btn_PreviewTrue.Click
        ' The preview-mode toggle switches between the schematic and the imported pages, so the
        ' page is rebuilt.
        RenderPreview()
    End Sub

    Private Sub ZoomOutStep(sender As System.Object, e As System.EventArgs) Handles btn_Zoom500.Click
        btn_Lupka.Checked = False
        btn_WorkMode.Checked = False
        Viewer1.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.None
        Viewer1.Cursor = Cursors.Default

        ' Zoom is reduced by 30 only while it is above 30, so this button never takes it to zero
        ' or below. For example, 40 becomes 10, and 30 stays at 30.
        If Viewer1.Zoom > 30 Then
            Viewer1.Zoom = Viewer1.Zoom - 30
        End If

    End Sub

    Private Sub SetPositionFromClick(sender As System.Object, e As MouseEventArgs) Handles Viewer1.MouseDown
        ' A click sets the selected slot's anchor only when no viewer tool is active and Label_S0
        ' has text.
        If btn_WorkMode.Checked = False And btn_Lupka.Checked = False And Label_S0.Text <> "" Then
            Dim zn_pozY, zn_pozX As Single

            ' Screen point to PDF points, then x 0.35278 to mm. Y is taken from the page height,
            ' so zn_pozY counts from the opposite edge to the viewer's Y value.
            zn_pozX = System.Convert.ToSingle(Viewer1.ConvertScreenPointToPDFPoint(e.Location).X * 0.35278)
            zn_pozY = System.Convert.ToSingle(OverlayPage.Dimensions.Height * 0.35278 - Viewer1.ConvertScreenPointToPDFPoint(e.Location).Y * 0.35278)

            ' Clearing _isInitialized stops renders gated by it while the two values are assigned,
            ' so only the single RenderPreview call below runs.
            _isInitialized = False
            DI_poziom_0.Value = zn_pozX
            DI_pion_0.Value = zn_pozY

            ' The stored offsets are read back from the controls, so the arrays and the controls
            ' hold the same values.
            HorizontalOffsets(SelectedFileIndex) = DI_poziom_0.Value
            OffsetY(SelectedFileIndex) = DI_pion_0.Value

            _isInitialized = True
            RenderPreview()

        End If
    End Sub


    ''' <summary>
    ''' Stores the chosen text as the selected slot's horizontal alignment. RenderPreview compares
    ''' it with the L, C and P resource strings, so combo items that match none of them leave posX
    ''' at 0.
    ''' </summary>
    Private Sub OnHorizontalAlignChanged(sender As System.Object, e As System.EventArgs) Handles BaseCombo.SelectedIndexChanged
        If _isInitialized = True Then
            HorizontalAlignments(SelectedFileIndex) = BaseCombo.SelectedItem.ToString
            RenderPreview()
        End If
    End Sub

    ''' <summary>
    ''' Changes to the user-defined page width, height or bleed rebuild the preview once
    ''' initialization is done.
    ''' </summary>
    Private Sub OnInputChangedRefresh(sender As System.Object, e As System.EventArgs) Handles NUD_szerokosc_strony_NK.ValueChanged
        If _isInitialized = True Then
            RenderPreview()
        End If
    End Sub

    Private Sub OnSpinnerChangedRefresh(sender As System.Object, e As System.EventArgs) Handles NUD_wysokosc_strony_NK.ValueChanged
        If _isInitialized = True Then
            RenderPreview()
        End If
    End Sub

    Private Sub OnBleedChangedRefresh(sender As System.Object, e As System.EventArgs) Handles nud_Spad.ValueChanged
        If _isInitialized = True Then
            RenderPreview()
        End If
    End Sub


    ''' <summary>
    ''' Select mode and the magnifier are mutually exclusive: turning one on unchecks the other.
    ''' Turning a tool off returns Viewer1 to no work mode.
    ''' </summary>
    Private Sub OnWorkModeToggled(sender As System.Object, e As System.EventArgs) Handles btn_WorkMode.Click
        If btn_WorkMode.Checked = True Then
            btn_Lupka.Checked = False
            Viewer1.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.Select
            Viewer1.Cursor = Cursors.Hand
        Else
            Viewer1.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.None
            Viewer1.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub OnMagnifierToggled(sender As System.Object, e As System.EventArgs) Handles btn_Lupka.Click
        If btn_Lupka.Checked = True Then
            btn_WorkMode.Checked = False
            Viewer1.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.ZoomSelect
            Viewer1.Cursor = Cursors.Cross
        Else
            Viewer1.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.None
            Viewer1.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Stores the vertical alignment for the selected slot. It is matched against the G, C and D
    ''' resource strings in RenderPreview.
    ''' </summary>
    Private Sub OnVerticalAlignChanged(sender As System.Object, e As System.EventArgs) Handles OverlayCombo.SelectedIndexChanged
        If _isInitialized = True Then
            VerticalAlignments(SelectedFileIndex) = OverlayCombo.SelectedItem.ToString
            RenderPreview()
        End If
    End Sub

    ''' <summary>
    ''' Button_K0 and Button_E0 are enabled only while Label_S0 has text, the same condition that
    ''' lets viewer clicks set a position.
    ''' </summary>
    Private Sub UpdateButtonsEnabled(sender As System.Object, e As System.EventArgs) Handles Label_S0.TextChanged
        If Label_S0.Text <> "" Then
            Button_K0.Enabled = True
            Button_E0.Enabled = True
        Else
            Button_K0.Enabled = False
            Button_E0.Enabled = False
        End If
    End Sub


End Class

End Namespace
