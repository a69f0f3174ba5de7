' Event handlers for the form's crop-correction view, keeping four margin spinners, two net-size
' spinners and the net-area annotation in the PDF viewer consistent with the page's original size.
' Data flows both ways: editing a margin recomputes either the net size or the opposite margin and
' then redraws through RysujCropPDF, while moving or resizing the annotation writes its rectangle
' back into the spinners, mapped by the rotation read from the main form's grid. The shared
' zamiana flag blocks OnCropValueChanged during programmatic updates, so code that sets these
' spinners clears it first and restores it afterwards. The remaining handlers drive zoom, fit
' modes, annotation visibility and highlight colour.
Imports System.Drawing.Printing
Imports DevComponents.DotNetBar.Controls

Namespace Impozycjoner
Partial Public Class Form_Koryguj
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Runs only when zamiana is True and a preview is loaded. Each axis keeps the rule margin +
    ''' margin + net = original size. With sb_Blokada off, the net size follows the two margins.
    ''' With it on, the net size is held and the opposite margin absorbs the change. For example,
    ''' with PDF_H_oryg 210, HNetto 200 and the lock on, setting Hnp to 8 gives Hnl = 210 - 208 = 2.
    ''' A result outside a spinner's Minimum/Maximum makes NumericUpDown throw
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub OnCropValueChanged(sender As Object, e As EventArgs) Handles NUD_Crop_Hnp.ValueChanged, NUD_Crop_Hnl.ValueChanged, NUD_Crop_Vng.ValueChanged, NUD_Crop_Vnd.ValueChanged
        If zamiana = True Then
            If PDFprev_Wczytany = True Then
                ' The sender is matched by control name, so at most one of the four branches runs
                ' for a given event.
                If DirectCast(sender, NumericUpDown).Name = NUD_Crop_Hnp.Name Then
                    ' Clearing zamiana before writing another spinner stops that write from
                    ' re-entering this handler and cascading back onto the spinner being edited.
                    zamiana = False
                    If sb_Blokada.Value = False Then
                        NUD_HNetto.Value = PDF_H_oryg - Convert.ToSingle(NUD_Crop_Hnl.Value) - Convert.ToSingle(NUD_Crop_Hnp.Value)
                    End If
                    If sb_Blokada.Value = True Then
                        NUD_Crop_Hnl.Value = PDF_H_oryg - Convert.ToSingle(NUD_Crop_Hnp.Value + NUD_HNetto.Value)
                    End If
                    ' The flag is restored before redrawing, so RysujCropPDF sees the final,
                    ' consistent set of values.
                    zamiana = True
                    RysujCropPDF()
                End If
                If DirectCast(sender, NumericUpDown).Name = NUD_Crop_Hnl.Name Then
                    zamiana = False
                    If sb_Blokada.Value = False Then
                        NUD_HNetto.Value = PDF_H_oryg - Convert.ToSingle(NUD_Crop_Hnl.Value) - Convert.ToSingle(NUD_Crop_Hnp.Value)
                    End If
                    If sb_Blokada.Value = True Then
                        NUD_Crop_Hnp.Value = PDF_H_oryg - Convert.ToSingle(NUD_Crop_Hnl.Value + NUD_HNetto.Value)
                    End If
                    zamiana = True
                    RysujCropPDF()
                End If
                ' The vertical branches mirror the horizontal ones, using PDF_V_oryg and VNetto.
                If DirectCast(sender, NumericUpDown).Name = NUD_Crop_Vnd.Name Then
                    zamiana = False
                    If sb_Blokada.Value = False Then
                        NUD_VNetto.Value = PDF_V_oryg - Convert.ToSingle(NUD_Crop_Vnd.Value) - Convert.ToSingle(NUD_Crop_Vng.Value)
                    End If
                    If sb_Blokada.Value = True Then
                        NUD_Crop_Vng.Value = PDF_V_oryg - Convert.ToSingle(NUD_Crop_Vnd.Value + NUD_VNetto.Value)
                    End If
                    zamiana = True
                    RysujCropPDF()
                End If
                If DirectCast(sender, NumericUpDown).Name = NUD_Crop_Vng.Name Then
                    zamiana = False
                    If sb_Blokada.Value = False Then
                        NUD_VNetto.Value = PDF_V_oryg - Convert.ToSingle(NUD_Crop_Vnd.Value) - Convert.ToSingle(NUD_Crop_Vng.Value)
                    End If
                    If sb_Blokada.Value = True Then
                        NUD_Crop_Vnd.Value = PDF_V_oryg - Convert.ToSingle(NUD_Crop_Vng.Value + NUD_VNetto.Value)
                    End If
                    zamiana = True
                    RysujCropPDF()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reading Viewer.Zoom back into nud_Zoom makes the spinner show the zoom the fit mode chose.
    ''' That write also fires OnZoomValueChanged, which assigns the same value back to the viewer.
    ''' </summary>
    Private Sub OnFitWidthClick(sender As Object, e As EventArgs) Handles btn_Wys.Click
        Viewer.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitWidth
        nud_Zoom.Value = CDec(Viewer.Zoom)
        Viewer.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.Pan
    End Sub

    ''' <summary>
    ''' All preset buttons and fit modes end up here, because they change the spinner rather than
    ''' the viewer.
    ''' </summary>
    Private Sub OnZoomValueChanged(sender As Object, e As EventArgs) Handles nud_Zoom.ValueChanged
        Viewer.Zoom = nud_Zoom.Value
    End Sub

    ''' <summary>
    ''' RB_RegionNetto acts as a show/hide toggle. Its caption is switched to the opposite action's
    ''' text from Messages.
    ''' </summary>
    Private Sub OnShowAnnotationsToggled(sender As Object, e As EventArgs) Handles RB_RegionNetto.Click
        If RB_RegionNetto.Checked Then
            Viewer.ShowAnnotations = True
            RB_RegionNetto.Text = Messages.txtUkryj
        Else
            Viewer.ShowAnnotations = False
            RB_RegionNetto.Text = Messages.txtPokaz
        End If
    End Sub

    ''' <summary>
    ''' Unlike the toggle above, this hides annotations without changing RB_RegionNetto's state or
    ''' caption.
    ''' </summary>
    Private Sub OnHideAnnotationsClick(sender As Object, e As EventArgs)
        Viewer.ShowAnnotations = False
    End Sub

    ''' <summary>
    ''' Each preset assigns nud_Zoom, which fires OnZoomValueChanged. The value must lie within the
    ''' spinner's range, or NumericUpDown throws.
    ''' </summary>
    Private Sub OnZoom50Click(sender As Object, e As EventArgs) Handles btn_50.Click
        nud_Zoom.Value = 50
    End Sub

    Private Sub OnZoom100Click(sender As Object, e As EventArgs) Handles btn_100.Click
        nud_Zoom.Value = 100
    End Sub

    Private Sub OnZoom500Click(sender As Object, e As EventArgs) Handles btn_500.Click
        nud_Zoom.Value = 500
    End Sub

    Private Sub OnZoom1000Click(sender As Object, e As EventArgs) Handles btn_1000.Click
        nud_Zoom.Value = 1000
    End Sub

    ''' <summary>
    ''' Column 18 of the main grid's current row holds the page rotation. Only 0, 90, 180 and 270
    ''' are handled; any other value leaves the spinners unchanged. A move keeps the net size, so
    ''' only the margins are rewritten. One margin comes from the annotation's lower-left corner
    ''' offset from the media box, converted from PDF points to millimetres by 0.35278 (25.4 / 72).
    ''' The opposite margin is then derived as original minus margin minus net.
    ''' </summary>
    Private Sub OnAnnotationMoved(sender As Object, e As O2S.Components.PDFView4NET.AfterAnnotationMoveEventArgs) Handles Viewer.AfterAnnotationMove
        Select Case CType(Form_Glowna.tabela(18, Form_Glowna.tabela.CurrentRow.Index).Value, Integer)
            Case 0
                ' zamiana stays False through all four writes, so OnCropValueChanged neither
                ' recomputes nor redraws the annotation the user has just placed.
                zamiana = False
                ' Worked example: LLX 100 pt with MediaBoxLeft 72 gives 28 × 0.35278 ≈ 9.88 mm.
                ' With PDF_H_oryg 210 and HNetto 190, Hnp becomes 210 - 199.88 ≈ 10.12 mm.
                NUD_Crop_Hnl.Value = (CType(netto_prev, O2S.Components.PDFView4NET.Annotations.PDFTextMarkupAnnotation).PDFRectangle.LLX - Imposition.ImpositionHelper.MediaBoxLeft) * 0.35278
                NUD_Crop_Hnp.Value = PDF_H_oryg - Convert.ToSingle(NUD_Crop_Hnl.Value + NUD_HNetto.Value)
                NUD_Crop_Vnd.Value = (CType(netto_prev, O2S.Components.PDFView4NET.Annotations.PDFTextMarkupAnnotation).PDFRectangle.LLY - Imposition.ImpositionHelper.MediaBoxTop) * 0.35278
                NUD_Crop_Vng.Value = PDF_V_oryg - Convert.ToSingle(NUD_Crop_Vnd.Value + NUD_VNetto.Value)
                zamiana = True
            Case 90
                zamiana = False
                ' At 90° the page axes are swapped: the annotation's Y offset feeds the left
                ' margin and its X offset feeds Vng.
                NUD_Crop_Hnl.Value = (CType(netto_prev, O2S.Components.PDFView4NET.Annotations.PDFTextMarkupAnnotation).PDFRectangle.LLY - Imposition.ImpositionHelper.MediaBoxLeft) * 0.35278
                NUD_Crop_Hnp.Value = PDF_H_oryg - Convert.ToSingle(NUD_Crop_Hnl.Value + NUD_HNetto.Value)
                NUD_Crop_Vng.Value = (CType(netto_prev, O2S.Components.PDFView4NET.Annotations.PDFTextMarkupAnnotation).PDFRectangle.LLX - Imposition.ImpositionHelper.MediaBoxTop) * 0.35278
                NUD_Crop_Vnd.Value = PDF_V_oryg - Convert.ToSingle(NUD_Crop_Vng.Value + NUD_VNetto.Value)
                zamiana = True
            Case 180
                zamiana = False
                ' At 180° both sides are flipped, so the X offset sets Hnp and the Y offset sets
                ' Vng, with Hnl and Vnd derived.
                NUD_Crop_Hnp.Value = (CType(netto_prev, O2S.Components.PDFView4NET.Annotations.PDFTextMarkupAnnotation).PDFRectangle.LLX - Imposition.ImpositionHelper.MediaBoxLeft) * 0.35278
                NUD_Crop_Hnl.Value = PDF_H_oryg - Convert.ToSingle(NUD_Crop_Hnp.Value + NUD_HNetto.Value)
                NUD_Crop_Vng.Value = (CType(netto_prev, O2S.Components.PDFView4NET.Annotations.PDFTextMarkupAnnotation).PDFRectangle.LLY - Imposition.ImpositionHelper.MediaBoxTop) * 0.35278
                NUD_Crop_Vnd.Value = PDF_V_oryg - Convert.ToSingle(NUD_Crop_Vng.Value + NUD_VNetto.Value)
                zamiana = True
            Case 270
                zamiana = False
                ' At 270° the axes are swapped and flipped: Y sets Hnp and X sets Vnd.
                NUD_Crop_Hnp.Value = (CType(netto_prev, O2S.Components.PDFView4NET.Annotations.PDFTextMarkupAnnotation).PDFRectangle.LLY - Imposition.ImpositionHelper.MediaBoxLeft) * 0.35278
                NUD_Crop_Hnl.Value = PDF_H_oryg - Convert.ToSingle(NUD_Crop_Hnp.Value + NUD_HNetto.Value)
                NUD_Crop_Vnd.Value = (CType(netto_prev, O2S.Components.PDFView4NET.Annotations.PDFTextMarkupAnnotation).PDFRectangle.LLX - Imposition.ImpositionHelper.MediaBoxTop) * 0.35278
                NUD_Crop_Vng.Value = PDF_V_oryg - Convert.ToSingle(NUD_Crop_Vnd.Value + NUD_VNetto.Value)
                zamiana = True

        End Select
    End Sub

    ''' <summary>
    ''' Each colour handler sets the same colour on the radial menu button and on the net-area
    ''' annotation, then repaints the form. The four handlers that follow differ only in the colour.
    ''' </summary>
    Private Sub OnYellowColorClick(sender As Object, e As EventArgs) Handles yellow.Click
        Me.RadialMenu1.Colors.RadialMenuButtonBackground = Color.Yellow
        RadialMenu1.BackColor = Color.Transparent
        Me.netto_prev.Color = New O2S.Components.PDFView4NET.Graphics.PDFRgbColor(Color.Yellow)
        Me.Refresh()
    End Sub

    Private Sub OnGreenColorClick(sender As Object, e As EventArgs) Handles green.Click
        Me.RadialMenu1.Colors.RadialMenuButtonBackground = Color.Green
        RadialMenu1.BackColor = Color.Transparent
        Me.netto_prev.Color = New O2S.Components.PDFView4NET.Graphics.PDFRgbColor(Color.Green)
        Me.Refresh()
    End Sub

    Private Sub OnBlueColorClick(sender As Object, e As EventArgs) Handles blue.Click
        Me.RadialMenu1.Colors.RadialMenuButtonBackground = Color.Blue
        RadialMenu1.BackColor = Color.Transparent
        Me.netto_prev.Color = New O2S.Components.PDFView4NET.Graphics.PDFRgbColor(Color.Blue)
        Me.Refresh()
    End Sub

    Private Sub OnRedColorClick(sender As Object, e As EventArgs) Handles red.Click
        Me.RadialMenu1.Colors.RadialMenuButtonBackground = Color.Red
        RadialMenu1.BackColor = Color.Transparent
        Me.netto_prev.Color = New O2S.Components.PDFView4NET.Graphics.PDFRgbColor(Color.Red)
        Me.Refresh()
    End Sub

    Private Sub OnBlackColorClick(sender As Object, e As EventArgs) Handles black.Click
        Me.RadialMenu1.Colors.RadialMenuButtonBackground = Color.Black
        RadialMenu1.BackColor = Color.Transparent
        Me.netto_prev.Color = New O2S.Components.PDFView4NET.Graphics.PDFRgbColor(Color.Black)
        Me.Refresh()
    End Sub

    Private Sub OnFitPageClick(sender As Object, e As EventArgs) Handles btn_Fit.Click
        Viewer.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitPage
        nud_Zoom.Value = CDec(Viewer.Zoom)
        Viewer.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.Pan
    End Sub

    ''' <summary>
    ''' A resize changes the net size itself, so both net spinners are first taken from the
    ''' annotation's width and height, and then the margins are rebuilt exactly as in
    ''' OnAnnotationMoved. The margin derivations read NUD_HNetto and NUD_VNetto, so those two must
    ''' be written first.
    ''' </summary>
    Private Sub OnAnnotationResized(sender As Object, e As O2S.Components.PDFView4NET.AfterAnnotationResizeEventArgs) Handles Viewer.AfterAnnotationResize
        ' The lock is cleared because the net size now comes from the drag. Later margin edits
        ' then recompute the net size instead of holding it.
        sb_Blokada.Value = False
        Select Case CType(Form_Glowna.tabela(18, Form_Glowna.tabela.CurrentRow.Index).Value, Integer)
            Case 0
                zamiana = False
                NUD_HNetto.Value = CType(Me.netto_prev, O2S.Components.PDFView4NET.Annotations.PDFTextMarkupAnnotation).PDFRectangle.Width * 0.35278
                NUD_VNetto.Value = CType(Me.netto_prev, O2S.Components.PDFView4NET.Annotations.PDFTextMarkupAnnotation).PDFRectangle.Height * 0.35278
                NUD_Crop_Hnl.Value = (CType(Me.netto_prev, O2S.Components.PDFView4NET.Annotations.PDFTextMarkupAnnotation).PDFRectangle.LLX - Imposition.ImpositionHelper.MediaBoxLeft) * 0.35278
                NUD_Crop_Hnp.Value = PDF_H_oryg - Convert.ToSingle(NUD_Crop_Hnl.Value + NUD_HNetto.Value)
                NUD_Crop_Vnd.Value = (CType(Me.netto_prev, O2S.Components.PDFView4NET.Annotations.PDFTextMarkupAnnotation).PDFRectangle.LLY - Imposition.ImpositionHelper.MediaBoxTop) * 0.35278
                NUD_Crop_Vng.Value = PDF_V_oryg - Convert.ToSingle(NUD_Crop_Vnd.Value + NUD_VNetto.Value)
                zamiana = True
            Case 90
                zamiana = False
                ' At 90° and 270° the annotation's height is the page's horizontal net size and
                ' its width the vertical one.
                NUD_HNetto.Value = CType(Me.netto_prev, O2S.Components.PDFView4NET.Annotations.PDFTextMarkupAnnotation).PDFRectangle.Height * 0.35278
                NUD_VNetto.Value = CType(Me.netto_prev, O2S.Components.PDFView4NET.Annotations.PDFTextMarkupAnnotation).PDFRectangle.Width * 0.35278
                NUD_Crop_Hnl.Value = (CType(Me.netto_prev, O2S.Components.PDFView4NET.Annotations.PDFTextMarkupAnnotation).PDFRectangle.LLY - Imposition.ImpositionHelper.MediaBoxLeft) * 0.35278
                NUD_Crop_Hnp.Value = PDF_H_oryg - Convert.ToSingle(NUD_Crop_Hnl.Value + NUD_HNetto.Value)
                NUD_Crop_Vng.Value = (CType(Me.netto_prev, O2S.Components.PDFView4NET.Annotations.PDFTextMarkupAnnotation).PDFRectangle.LLX - Imposition.ImpositionHelper.MediaBoxTop) * 0.35278
                NUD_Crop_Vnd.Value = PDF_V_oryg - Convert.ToSingle(NUD_Crop_Vng.Value + NUD_VNetto.Value)
                zamiana = True
            Case 180
                zamiana = False
                NUD_HNetto.Value = CType(Me.netto_prev, O2S.Components.PDFView4NET.Annotations.PDFTextMarkupAnnotation).PDFRectangle.Width * 0.35278
                NUD_VNetto.Value = CType(Me.netto_prev, O2S.Components.PDFView4NET.Annotations.PDFTextMarkupAnnotation).PDFRectangle.Height * 0.35278
                NUD_Crop_Hnp.Value = (CType(Me.netto_prev, O2S.Components.PDFView4NET.Annotations.PDFTextMarkupAnnotation).PDFRectangle.LLX - Imposition.ImpositionHelper.MediaBoxLeft) * 0.35278
                NUD_Crop_Hnl.Value = PDF_H_oryg - Convert.ToSingle(NUD_Crop_Hnp.Value + NUD_HNetto.Value)
                NUD_Crop_Vng.Value = (CType(Me.netto_prev, O2S.Components.PDFView4NET.Annotations.PDFTextMarkupAnnotation).PDFRectangle.LLY - Imposition.ImpositionHelper.MediaBoxTop) * 0.35278
                NUD_Crop_Vnd.Value = PDF_V_oryg - Convert.ToSingle(NUD_Crop_Vng.Value + NUD_VNetto.Value)
                zamiana = True
            Case 270
                zamiana = False
                NUD_HNetto.Value = CType(Me.netto_prev, O2S.Components.PDFView4NET.Annotations.PDFTextMarkupAnnotation).PDFRectangle.Height * 0.35278
                NUD_VNetto.Value = CType(Me.netto_prev, O2S.Components.PDFView4NET.Annotations.PDFTextMarkupAnnotation).PDFRectangle.Width * 0.35278
                NUD_Crop_Hnp.Value = (CType(Me.netto_prev, O2S.Components.PDFView4NET.Annotations.PDFTextMarkupAnnotation).PDFRectangle.LLY - Imposition.ImpositionHelper.MediaBoxLeft) * 0.35278
                NUD_Crop_Hnl.Value = PDF_H_oryg - Convert.ToSingle(NUD_Crop_Hnp.Value + NUD_HNetto.Value)
                NUD_Crop_Vnd.Value = (CType(Me.netto_prev, O2S.Components.PDFView4NET.Annotations.PDFTextMarkupAnnotation).PDFRectangle.LLX - Imposition.ImpositionHelper.MediaBoxTop) * 0.35278
                NUD_Crop_Vng.Value = PDF_V_oryg - Convert.ToSingle(NUD_Crop_Vnd.Value + NUD_VNetto.Value)
                zamiana = True
        End Select
    End Sub

    ''' <summary>
    ''' The switch's Boolean value directly shows or hides the panel holding the correction-range
    ''' controls.
    ''' </summary>
    Private Sub OnCropRangeVisibilityChanged(sender As Object, e As EventArgs) Handles sb_KorektaZakres.ValueChanged
        tlp_Zakres.Visible = sb_KorektaZakres.Value
    End Sub

End Class
End Namespace
