' Lets the user load a base PDF (slot 0) into the viewer and up to five more PDFs (slots 1–5),
' each of which is marked on the viewer's current page by a coloured highlight annotation sized to
' its page. Every handler takes its slot number from the last character of the sending control's
' name, so _fileNames, FileNameLabels, PageNumberSpinners, the Highlight* arrays and the size
' labels are all indexed 0–5 in step. Each file is measured through
' ImpositionHelper.ProcessInputFile, and its size, page count and media box, together with
' SettingsFileWriter.PageRotation, are read right after that call. Moving or resizing a highlight
' in the viewer writes its rectangle back into the same arrays, and loading a new base file resets
' slots 1–5.
Option Strict Off
Option Explicit On
Imports O2S.Components.PDFView4NET
Imports O2S.Components.PDFRender4NET
Imports System.Runtime.InteropServices.Marshal
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports O2S.Components.PDFView4NET.Annotations
Imports O2S.Components.PDFView4NET.Graphics
Imports System.IO
Imports DevComponents.DotNetBar
Imports SettingsExport
Imports Imposition
Namespace Impozycjoner
Partial Public Class Dodatkowe_Wypelniacz
    Inherits DevComponents.DotNetBar.Office2007Form

#Region "deklaracje"




#End Region


    Private Sub ZoomTo500(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_500.Click
        nud_Zoom.Value = 500

    End Sub

    Private Sub ZoomTo1000(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_1000.Click
        nud_Zoom.Value = 1000
    End Sub

    ''' <summary>
    ''' Przenosi napis
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub OnAfterAnnotationMove(ByVal sender As System.Object, ByVal e As O2S.Components.PDFView4NET.AfterAnnotationMoveEventArgs) Handles Viewer.AfterAnnotationMove
        ' The moved annotation is matched by reference against all six slots, and the slot that
        ' holds it takes the new lower-left corner. Slots with no annotation never match, and an
        ' annotation that belongs to no slot changes nothing.
        SelectedAnnotation = e.Annotation
        For index As Integer = 0 To 5
            If SelectedAnnotation Is _highlightAnnotations(index) Then
                HighlightXPositions(index) = SelectedAnnotation.PDFRectangle.LLX
                HighlightYPositions(index) = SelectedAnnotation.PDFRectangle.LLY
            End If
        Next
    End Sub

    Private Sub ZoomToFitPage(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Fit.Click
        ' Zoom mode 3 is applied first so that Viewer.Zoom reflects the new mode when it is copied
        ' into the spinner. The viewer is then left in rectangle-zoom work mode.
        Viewer.ZoomMode = 3
        nud_Zoom.Value = Viewer.Zoom
        Viewer.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.ZoomRectangle
    End Sub
    'zmiana wielkosci napisu
    Private Sub OnAfterAnnotationResize(ByVal sender As Object, ByVal e As O2S.Components.PDFView4NET.AfterAnnotationResizeEventArgs) Handles Viewer.AfterAnnotationResize
        ' A resize changes the corner and the size labels but leaves HighlightWidths and
        ' HighlightHeights alone. A later rebuild from those arrays in UpdateHighlightRectangle
        ' therefore brings the highlight back to the page size.
        SelectedAnnotation = e.Annotation
        For index As Integer = 0 To 5
            If SelectedAnnotation Is _highlightAnnotations(index) Then
                WidthLabels(index) = CType(_highlightAnnotations(index), O2S.Components.PDFView4NET.Annotations.PDFTextMarkupAnnotation).PDFRectangle.Width
                HeightLabels(index) = CType(_highlightAnnotations(index), O2S.Components.PDFView4NET.Annotations.PDFTextMarkupAnnotation).PDFRectangle.Height
                HighlightXPositions(index) = SelectedAnnotation.PDFRectangle.LLX
                HighlightYPositions(index) = SelectedAnnotation.PDFRectangle.LLY
            End If
        Next
    End Sub

    Private Sub BrowseFirstFile(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OpenFile0.Click
        ' The slot comes from the last character of the button name, so btn_OpenFile0 gives 0. Val
        ' returns 0 for a non-digit, so a name not ending in a digit also lands on slot 0.
        Dim fileIndex As Integer = Val(Strings.Right(sender.Name, 1))
        If OpenFileDialog1.ShowDialog = DialogResult.OK Then
            _fileNames(fileIndex) = OpenFileDialog1.FileName
            Me.PageNumberSpinners(fileIndex).Value = 1
            ' Everything below runs only when ProcessInputFile returns a non-empty string.
            ' Otherwise the slot keeps the new file name but gets no label, size or viewer update.
            If ImpositionHelper.ProcessInputFile(_fileNames(fileIndex), Me.PageNumberSpinners(fileIndex).Value, False) <> "" Then
                FileNameLabels(fileIndex).Text = SettingsFileWriter.ShortenMiddle(System.IO.Path.GetFileName(_fileNames(fileIndex)), 28)
                HighlightWidths(fileIndex) = ImpositionHelper.ImageWidthMm
                HighlightHeights(fileIndex) = ImpositionHelper.ImageHeightMm

                ' The page count comes from the last ProcessInputFile call, so these reads must
                ' stay after it. The value is reset to 1 once the range is set, keeping it inside
                ' 1 to the page count.
                PageNumberSpinners(fileIndex).Maximum = ImpositionHelper.PageCountText
                PageNumberSpinners(fileIndex).Minimum = 1

                PageNumberSpinners(fileIndex).Value = 1
                PageNumberSpinners(fileIndex).Enabled = True

                ' The viewer is hidden while the document reloads and is then shown at the
                ' spinner's page. PageNumber is zero-based, hence the −1, and that page's rotation
                ' is forced to Rotate0 before it is displayed.
                Viewer.Visible = False
                GetPdfDocument().Load(_fileNames(fileIndex))
                Viewer.PageNumber = PageNumberSpinners(fileIndex).Value - 1
                GetPdfDocument().Pages(Viewer.PageNumber).Rotation = O2S.Components.PDFView4NET.PDFPageRotation.Rotate0
                Viewer.Visible = True

                ' This reuses ZoomToFitPage to fit the newly loaded page.
                btn_Fit.PerformClick()
                ButtonX_Wykonaj.Enabled = True

                ' The media box corner becomes the offset that the reset below gives to every
                ' highlight slot, so new highlights start at the base page's corner.
                OffsetX = ImpositionHelper.MediaBoxLeft
                OffsetY = ImpositionHelper.MediaBoxTop

                Me.tlp_NakladanePDF.Enabled = True
                ' The labels show the absolute size scaled by 0.35278 and rounded to one decimal;
                ' for example, a width of 595 gives 209.9.
                lblHPDF.Text = Math.Round(Math.Abs(ImpositionHelper.ImageWidthMm) * 0.35278, 1)
                lblVPDF.Text = Math.Round(Math.Abs(ImpositionHelper.ImageHeightMm) * 0.35278, 1)

                ' A new base file clears every placement. Slots 1–5 lose their file, sizes,
                ' rotation and labels, their positions return to the offset, and their controls
                ' are disabled.
                For otherIndex As Integer = 1 To 5
                    WidthLabels(otherIndex) = 0
                    HeightLabels(otherIndex) = 0
                    HighlightWidths(otherIndex) = 0
                    HighlightHeights(otherIndex) = 0
                    HighlightXPositions(otherIndex) = 0 + OffsetX
                    HighlightYPositions(otherIndex) = 0 + OffsetY
                    PageRotations(otherIndex) = 0

                    FileNameLabels(otherIndex).Text = ""
                    SelectButtons(otherIndex).Checked = 0
                    ReplaceButtons(otherIndex).Enabled = False
                    PageNumberSpinners(otherIndex).Enabled = False
                    ReloadButtons(otherIndex).Enabled = False
                    _fileNames(otherIndex) = ""
                    PageNumberSpinners(otherIndex).Value = 1
                Next

                Viewer.Visible = True


            End If
        End If
    End Sub

    Private Sub BrowseAdditionalFile(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OpenFile1.Click, btn_OpenFile2.Click, _
            btn_OpenFile3.Click, btn_OpenFile4.Click, btn_OpenFile5.Click
        ' Slots 1–5 share this handler, and the digit that ends the button name picks the slot.
        ' The file name is stored before the spinner is set to 1, so any value-changed handling
        ' triggered by that change, such as ApplyPageNumberChange, already sees the new file.
        Dim fileIndex As Integer = Val(Strings.Right(sender.Name, 1))
        If OpenFileDialog1.ShowDialog = DialogResult.OK Then
            _fileNames(fileIndex) = OpenFileDialog1.FileName
            Me.PageNumberSpinners(fileIndex).Value = 1
            If ImpositionHelper.ProcessInputFile(_fileNames(fileIndex), PageNumberSpinners(fileIndex).Value, False) <> "" Then
                FileNameLabels(fileIndex).Text = SettingsFileWriter.ShortenMiddle(System.IO.Path.GetFileName(_fileNames(fileIndex)), 28)

                ' PageRotation is read after ProcessInputFile, and any value other than 0 or 180
                ' swaps width and height. For example, a 100 × 200 page at 90 gives a highlight
                ' 200 wide and 100 high.
                If SettingsFileWriter.PageRotation = 0 Or SettingsFileWriter.PageRotation = 180 Then
                    HighlightWidths(fileIndex) = ImpositionHelper.ImageWidthMm
                    HighlightHeights(fileIndex) = ImpositionHelper.ImageHeightMm
                Else

                    HighlightWidths(fileIndex) = ImpositionHelper.ImageHeightMm
                    HighlightHeights(fileIndex) = ImpositionHelper.ImageWidthMm
                End If

                PageNumberSpinners(fileIndex).Maximum = ImpositionHelper.PageCountText
                PageNumberSpinners(fileIndex).Minimum = 1

                PageNumberSpinners(fileIndex).Value = 1
                PageNumberSpinners(fileIndex).Enabled = True
                If fileIndex > 0 Then
                    ReplaceButtons(fileIndex).Enabled = True
                    ReloadButtons(fileIndex).Enabled = True

                    ' Rotation is remembered per slot and shown as the symbol on the slot's
                    ' rotation menu. The size labels start equal to the full page size.
                    PageRotations(fileIndex) = SettingsFileWriter.PageRotation
                    RotationMenus(fileIndex).Symbol = SettingsFileWriter.PageRotation
                    WidthLabels(fileIndex) = HighlightWidths(fileIndex)
                    HeightLabels(fileIndex) = HighlightHeights(fileIndex)
                    ' Any previous highlight of this slot is first taken off the current page. Any
                    ' exception from the removal is ignored, so a slot with no earlier highlight
                    ' still loads.
                    Try
                        GetPdfDocument().Pages(Viewer.PageNumber).Annotations.Remove(_highlightAnnotations(fileIndex))
                    Catch ex As Exception
                    End Try

                    ' A fresh highlight is built in the slot's colour. Its rectangle runs from the
                    ' stored lower-left corner to that corner plus the page size; for example,
                    ' corner (10, 20) with size 100 × 200 gives (10, 20)–(110, 220).
                    _highlightAnnotations(fileIndex) = New O2S.Components.PDFView4NET.Annotations.PDFHighlightAnnotation 'tworzenie nowej adnotacji
                    _highlightAnnotations(fileIndex).Color = New O2S.Components.PDFView4NET.Graphics.PDFRgbColor(_highlightColors(fileIndex)) 'nadawanie kolorów ramki adnotacji
                    CType(_highlightAnnotations(fileIndex), PDFTextMarkupAnnotation).PDFRectangle = New O2S.Components.PDFView4NET.PDFRectangle((HighlightXPositions(fileIndex)), (HighlightYPositions(fileIndex)), (HighlightXPositions(fileIndex) + HighlightWidths(fileIndex)), (HighlightYPositions(fileIndex) + HighlightHeights(fileIndex)))

                    ' The arrays are read back from the rectangle so they hold exactly what the
                    ' annotation stores.
                    HighlightWidths(fileIndex) = CType(_highlightAnnotations(fileIndex), O2S.Components.PDFView4NET.Annotations.PDFTextMarkupAnnotation).PDFRectangle.Width
                    HighlightHeights(fileIndex) = CType(_highlightAnnotations(fileIndex), O2S.Components.PDFView4NET.Annotations.PDFTextMarkupAnnotation).PDFRectangle.Height
                    HighlightXPositions(fileIndex) = CType(_highlightAnnotations(fileIndex), O2S.Components.PDFView4NET.Annotations.PDFTextMarkupAnnotation).PDFRectangle.LLX
                    HighlightYPositions(fileIndex) = CType(_highlightAnnotations(fileIndex), O2S.Components.PDFView4NET.Annotations.PDFTextMarkupAnnotation).PDFRectangle.LLY
                    _highlightAnnotations(fileIndex).Color = New O2S.Components.PDFView4NET.Graphics.PDFRgbColor(_highlightColors(fileIndex)) 'nadawanie kolorów ramki adnotacji
                    'dodanie do dokumentu
                    GetPdfDocument().Pages(Viewer.PageNumber).Annotations.Add(_highlightAnnotations(fileIndex)) 'dodanie adnotacji do dokumentu


                    Viewer.Visible = True

                    btn_Fit.PerformClick()
                    ButtonX_Wykonaj.Enabled = True
                End If

            End If
        End If
    End Sub

    Private Sub CancelFile(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CancelFile1.Click, btn_CancelFile2.Click, _
            btn_CancelFile3.Click, btn_CancelFile4.Click, btn_CancelFile5.Click
        ' The file name is emptied before the page spinner is reset. ApplyPageNumberChange skips
        ' slots with no file name, so it does nothing if the reset raises it.
        Dim fileIndex As Integer = Val(Strings.Right(sender.Name, 1))
        _fileNames(fileIndex) = ""
        FileNameLabels(fileIndex).Text = ""

        ' Positions and rotation are not cleared, so a file opened again into this slot is placed
        ' at the same corner.
        HighlightWidths(fileIndex) = 0
        HighlightHeights(fileIndex) = 0
        ReplaceButtons(fileIndex).Enabled = False
        ReloadButtons(fileIndex).Enabled = False
        WidthLabels(fileIndex) = 0
        HeightLabels(fileIndex) = 0

        ' Value goes to 1 before Maximum drops to 1, so the value stays inside the range at each
        ' step.
        PageNumberSpinners(fileIndex).Value = 1
        PageNumberSpinners(fileIndex).Maximum = 1
        PageNumberSpinners(fileIndex).Minimum = 1
        PageNumberSpinners(fileIndex).Enabled = False
        ' Slot 0 holds the loaded document, so clearing it closes the document, disables the
        ' execute button and hides the viewer. Slots 1–5 hold only their highlight, which is
        ' removed from the current page.
        If fileIndex = 0 Then
            GetPdfDocument().Close()
            Me.ButtonX_Wykonaj.Enabled = False
            Viewer.Visible = False

        End If
        If fileIndex > 0 Then
            GetPdfDocument().Pages(Viewer.PageNumber).Annotations.Remove(_highlightAnnotations(fileIndex))
        End If
    End Sub

    Private Sub UpdateHighlightRectangle(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ReloadFile1.Click, btn_ReloadFile2.Click, _
            btn_ReloadFile3.Click, btn_ReloadFile4.Click, btn_ReloadFile5.Click
        ' The highlight is rebuilt from the stored corner and page size. This undoes a user
        ' resize, since resizes change only the labels, but it keeps the last dragged position,
        ' and the labels are set back to that size.
        Dim fileIndex As Integer = Val(Strings.Right(sender.Name, 1))
        CType(_highlightAnnotations(fileIndex), PDFTextMarkupAnnotation).PDFRectangle = New O2S.Components.PDFView4NET.PDFRectangle((HighlightXPositions(fileIndex)), (HighlightYPositions(fileIndex)), (HighlightXPositions(fileIndex) + HighlightWidths(fileIndex)), (HighlightYPositions(fileIndex) + HighlightHeights(fileIndex)))
        WidthLabels(fileIndex) = HighlightWidths(fileIndex)
        HeightLabels(fileIndex) = HighlightHeights(fileIndex)
    End Sub

    Private Sub ApplyPageNumberChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nud_Filepage1.ValueChanged, nud_Filepage2.ValueChanged, _
            nud_Filepage3.ValueChanged, nud_Filepage4.ValueChanged, nud_Filepage5.ValueChanged

        ' Changing a slot's page measures that page again and rebuilds its highlight at the same
        ' corner. Slots with no file are skipped, which keeps the spinner reset in CancelFile
        ' harmless.
        Dim fileIndex As Integer = Val(Strings.Right(sender.Name, 1))
        If _fileNames(fileIndex) <> "" Then


            ' The new page may differ in size and rotation, so the size and the orientation swap
            ' are worked out again as in BrowseAdditionalFile.
            If ImpositionHelper.ProcessInputFile(_fileNames(fileIndex), PageNumberSpinners(fileIndex).Value, False) <> "" Then


                FileNameLabels(fileIndex).Text = SettingsFileWriter.ShortenMiddle(System.IO.Path.GetFileName(_fileNames(fileIndex)), 28)
                If SettingsFileWriter.PageRotation = 0 Or SettingsFileWriter.PageRotation = 180 Then
                    HighlightWidths(fileIndex) = ImpositionHelper.ImageWidthMm
                    HighlightHeights(fileIndex) = ImpositionHelper.ImageHeightMm
                Else
                    HighlightWidths(fileIndex) = ImpositionHelper.ImageHeightMm
                    HighlightHeights(fileIndex) = ImpositionHelper.ImageWidthMm
                End If
                If fileIndex > 0 Then

                    ' The old highlight is removed and a new one is built from the kept corner and
                    ' the new size, in the same order as on first load. Here the size labels are
                    ' set from the read-back rectangle.
                    PageRotations(fileIndex) = SettingsFileWriter.PageRotation
                    RotationMenus(fileIndex).Symbol = SettingsFileWriter.PageRotation
                    Try
                        GetPdfDocument().Pages(Viewer.PageNumber).Annotations.Remove(_highlightAnnotations(fileIndex))
                    Catch ex As Exception

                    End Try

                    _highlightAnnotations(fileIndex) = New O2S.Components.PDFView4NET.Annotations.PDFHighlightAnnotation 'tworzenie nowej adnotacji
                    _highlightAnnotations(fileIndex).Color = New O2S.Components.PDFView4NET.Graphics.PDFRgbColor(_highlightColors(fileIndex)) 'nadawanie kolorów ramki adnotacji
                    CType(_highlightAnnotations(fileIndex), PDFTextMarkupAnnotation).PDFRectangle = New O2S.Components.PDFView4NET.PDFRectangle((HighlightXPositions(fileIndex)), (HighlightYPositions(fileIndex)), (HighlightXPositions(fileIndex) + HighlightWidths(fileIndex)), (HighlightYPositions(fileIndex) + HighlightHeights(fileIndex)))

                    HighlightWidths(fileIndex) = CType(_highlightAnnotations(fileIndex), O2S.Components.PDFView4NET.Annotations.PDFTextMarkupAnnotation).PDFRectangle.Width
                    HighlightHeights(fileIndex) = CType(_highlightAnnotations(fileIndex), O2S.Components.PDFView4NET.Annotations.PDFTextMarkupAnnotation).PDFRectangle.Height
                    HighlightXPositions(fileIndex) = CType(_highlightAnnotations(fileIndex), O2S.Components.PDFView4NET.Annotations.PDFTextMarkupAnnotation).PDFRectangle.LLX
                    HighlightYPositions(fileIndex) = CType(_highlightAnnotations(fileIndex), O2S.Components.PDFView4NET.Annotations.PDFTextMarkupAnnotation).PDFRectangle.LLY
                    WidthLabels(fileIndex) = HighlightWidths(fileIndex)
                    HeightLabels(fileIndex) = HighlightHeights(fileIndex)
                    _highlightAnnotations(fileIndex).Color = New O2S.Components.PDFView4NET.Graphics.PDFRgbColor(_highlightColors(fileIndex)) 'nadawanie kolorów ramki adnotacji
                    'dodanie do dokumentu
                    GetPdfDocument().Pages(Viewer.PageNumber).Annotations.Add(_highlightAnnotations(fileIndex)) 'dodanie adnotacji do dokumentu

                End If
            End If
        End If
    End Sub
End Class
End Namespace
