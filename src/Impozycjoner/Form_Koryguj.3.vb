' Lets the user adjust the crop margins and net size of the current row's PDF page in a preview,
' and applies the result to that row or to a page range. Changing either net-size field calls
' SynchronizeCropFields, which rebuilds the opposite margins around the chosen anchor. It then
' calls RysujCropPDF to redraw the crop rectangle on netto_prev. The centred anchors compare the
' new size with that drawn rectangle, so it must be redrawn after every change.
' ButtonX_Koryguj_Click rounds the values, dispatches to the correction routine chosen by the
' range switches and closes the form.
Imports DevComponents.DotNetBar
Imports O2S.Components.PDFView4NET
Imports O2S.Components.PDFView4NET.Annotations

Namespace Impozycjoner
Partial Public Class Form_Koryguj
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Runs only when zamiana is True and a preview is loaded. zamiana is cleared during the
    ''' rewrite, so a call arriving while margins are being set does nothing. Each anchor radio
    ''' button keeps the margins on its own side and recomputes the others so that margins plus net
    ''' size equal PDF_H_oryg or PDF_V_oryg.
    ''' </summary>
    Private Sub SynchronizeCropFields(sender As Object, e As EventArgs) Handles NUD_HNetto.ValueChanged, NUD_VNetto.ValueChanged
        If zamiana = True Then
            If PDFprev_Wczytany = True Then
                zamiana = False
                If rbLB.Checked = True Then
                    ' For example, PDF_H_oryg 220, NUD_Crop_Hnl 5 and NUD_HNetto 210 give
                    ' NUD_Crop_Hnp 5.
                    NUD_Crop_Hnp.Value = PDF_H_oryg - NUD_Crop_Hnl.Value - NUD_HNetto.Value
                    NUD_Crop_Vng.Value = PDF_V_oryg - NUD_Crop_Vnd.Value - NUD_VNetto.Value
                End If
                If rbLT.Checked = True Then
                    NUD_Crop_Hnp.Value = PDF_H_oryg - NUD_Crop_Hnl.Value - NUD_HNetto.Value
                    NUD_Crop_Vnd.Value = PDF_V_oryg - NUD_Crop_Vng.Value - NUD_VNetto.Value
                End If
                If rbRB.Checked = True Then
                    NUD_Crop_Hnl.Value = PDF_H_oryg - NUD_Crop_Hnp.Value - NUD_HNetto.Value
                    NUD_Crop_Vng.Value = PDF_V_oryg - NUD_Crop_Vnd.Value - NUD_VNetto.Value
                End If
                If rbRT.Checked = True Then
                    NUD_Crop_Hnl.Value = PDF_H_oryg - NUD_Crop_Hnp.Value - NUD_HNetto.Value
                    NUD_Crop_Vnd.Value = PDF_V_oryg - NUD_Crop_Vng.Value - NUD_VNetto.Value
                End If
                If rbLC.Checked = True Then
                    NUD_Crop_Hnp.Value = PDF_H_oryg - NUD_Crop_Hnl.Value - NUD_HNetto.Value
                    ' x is half the growth of the vertical net size, measured against the crop
                    ' rectangle drawn before this change. It stays 0 when column 18 holds an angle
                    ' other than 0, 90, 180 or 270.
                    Dim x As Single
                    x = 0
                    If CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value) = 90 Or CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value) = 270 Then
                        ' At 90 or 270 degrees the rectangle's Width lies along the vertical net
                        ' size. 0.35278 converts points to millimetres.
                        x = CSng((CDbl(NUD_VNetto.Value) - netto_prev.PDFRectangle.Width * 0.35278) / 2)
                    End If
                    If CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value) = 0 Or CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value) = 180 Then
                        ' For example, NUD_VNetto 300 and a height of 841.89 pt (about 297 mm)
                        ' give x = 1.5.
                        x = CSng((CDbl(NUD_VNetto.Value) - netto_prev.PDFRectangle.Height * 0.35278) / 2)
                    End If
                    ' Subtracting x from both opposite margins splits the change evenly, which
                    ' keeps the page centred.
                    NUD_Crop_Vnd.Value = NUD_Crop_Vnd.Value - x
                    NUD_Crop_Vng.Value = NUD_Crop_Vng.Value - x
                End If
                If rbRC.Checked = True Then
                    NUD_Crop_Hnl.Value = PDF_H_oryg - NUD_Crop_Hnp.Value - NUD_HNetto.Value
                    Dim x As Single
                    x = 0
                    If CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value) = 90 Or CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value) = 270 Then
                        x = CSng((CDbl(NUD_VNetto.Value) - netto_prev.PDFRectangle.Width * 0.35278) / 2)
                    End If
                    If CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value) = 0 Or CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value) = 180 Then
                        x = CSng((CDbl(NUD_VNetto.Value) - netto_prev.PDFRectangle.Height * 0.35278) / 2)
                    End If
                    NUD_Crop_Vnd.Value = NUD_Crop_Vnd.Value - x
                    NUD_Crop_Vng.Value = NUD_Crop_Vng.Value - x
                End If
                If rbCT.Checked = True Then
                    Dim x As Single
                    x = 0
                    If CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value) = 90 Or CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value) = 270 Then
                        ' For horizontal centring the axes swap the other way: Height is used at
                        ' 90/270 and Width at 0/180.
                        x = CSng((CDbl(NUD_HNetto.Value) - netto_prev.PDFRectangle.Height * 0.35278) / 2)
                    End If
                    If CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value) = 0 Or CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value) = 180 Then
                        x = CSng((CDbl(NUD_HNetto.Value) - netto_prev.PDFRectangle.Width * 0.35278) / 2)
                    End If
                    NUD_Crop_Hnl.Value = NUD_Crop_Hnl.Value - x
                    NUD_Crop_Hnp.Value = NUD_Crop_Hnp.Value - x
                    ' Only the horizontal axis is centred here. The vertical axis keeps
                    ' NUD_Crop_Vng and recomputes NUD_Crop_Vnd.
                    NUD_Crop_Vnd.Value = PDF_V_oryg - NUD_Crop_Vng.Value - NUD_VNetto.Value
                End If
                If rbCB.Checked = True Then
                    Dim x As Single
                    x = 0
                    If CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value) = 90 Or CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value) = 270 Then
                        x = CSng((CDbl(NUD_HNetto.Value) - netto_prev.PDFRectangle.Height * 0.35278) / 2)
                    End If
                    If CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value) = 0 Or CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value) = 180 Then
                        x = CSng((CDbl(NUD_HNetto.Value) - netto_prev.PDFRectangle.Width * 0.35278) / 2)
                    End If
                    NUD_Crop_Hnl.Value = NUD_Crop_Hnl.Value - x
                    NUD_Crop_Hnp.Value = NUD_Crop_Hnp.Value - x
                    NUD_Crop_Vng.Value = PDF_V_oryg - NUD_Crop_Vnd.Value - NUD_VNetto.Value
                End If
                ' Centres both axes using the same half-difference rule as the single-axis cases
                ' above.
                If rbCC.Checked = True Then
                    Dim x As Single
                    x = 0
                    If CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value) = 90 Or CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value) = 270 Then
                        x = CSng((CDbl(NUD_HNetto.Value) - netto_prev.PDFRectangle.Height * 0.35278) / 2)
                    End If
                    If CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value) = 0 Or CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value) = 180 Then
                        x = CSng((CDbl(NUD_HNetto.Value) - netto_prev.PDFRectangle.Width * 0.35278) / 2)
                    End If
                    NUD_Crop_Hnl.Value = NUD_Crop_Hnl.Value - x
                    NUD_Crop_Hnp.Value = NUD_Crop_Hnp.Value - x

                    Dim y As Single
                    y = 0
                    If CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value) = 90 Or CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value) = 270 Then
                        y = CSng((CDbl(NUD_VNetto.Value) - netto_prev.PDFRectangle.Width * 0.35278) / 2)
                    End If
                    If CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value) = 0 Or CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value) = 180 Then
                        y = CSng((CDbl(NUD_VNetto.Value) - netto_prev.PDFRectangle.Height * 0.35278) / 2)
                    End If
                    NUD_Crop_Vnd.Value = NUD_Crop_Vnd.Value - y
                    NUD_Crop_Vng.Value = NUD_Crop_Vng.Value - y
                End If
                ' The guard is restored before redrawing. The redraw refreshes netto_prev, which
                ' the next centred calculation reads.
                zamiana = True
                RysujCropPDF()

                ' The button is enabled only while either net size differs from the main form's
                ' values at one decimal place.
                If Math.Round(Form_Glowna.NUD_HNetto_i.Value, 1) = Math.Round(NUD_HNetto.Value, 1) And Math.Round(Form_Glowna.NUD_VNetto_i.Value, 1) = Math.Round(NUD_VNetto.Value, 1) Then
                    ButtonX_NoweRozmiaryUzytka.Enabled = False
                Else
                    ButtonX_NoweRozmiaryUzytka.Enabled = True
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Converts the millimetre margins to points (2.83465 = 72 / 25.4) and offsets them by the
    ''' MediaBox origin. The first pair is measured from the page origin and the second back from
    ''' _pageWidth and _pageHeight. Column 18 picks which margin faces which page edge. For an angle
    ''' outside the four cases, rect_prev keeps its previous value and is reassigned unchanged.
    ''' </summary>
    Public Sub RysujCropPDF()
        If PDFprev_Wczytany = True Then
            Select Case CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value)
                Case 0
                    ' For example, NUD_Crop_Hnl 3 mm becomes about 8.50 pt from MediaBoxLeft.
                    rect_prev = New PDFRectangle(CDbl(NUD_Crop_Hnl.Value) * 2.8346456692913384 + Imposition.ImpositionHelper.MediaBoxLeft, CDbl(NUD_Crop_Vnd.Value) * 2.8346456692913384 + Imposition.ImpositionHelper.MediaBoxTop, _pageWidth - CDbl(NUD_Crop_Hnp.Value) * 2.8346456692913384 + Imposition.ImpositionHelper.MediaBoxLeft, _pageHeight - CDbl(NUD_Crop_Vng.Value) * 2.8346456692913384 + Imposition.ImpositionHelper.MediaBoxTop)
                Case 90
                    ' At 90 degrees the margins rotate one step: NUD_Crop_Vng takes the first
                    ' edge, and NUD_Crop_Hnp is subtracted from _pageHeight.
                    rect_prev = New PDFRectangle(CDbl(NUD_Crop_Vng.Value) * 2.8346456692913384 + Imposition.ImpositionHelper.MediaBoxLeft, CDbl(NUD_Crop_Hnl.Value) * 2.8346456692913384 + Imposition.ImpositionHelper.MediaBoxTop, _pageWidth - CDbl(NUD_Crop_Vnd.Value) * 2.8346456692913384 + Imposition.ImpositionHelper.MediaBoxLeft, _pageHeight - CDbl(NUD_Crop_Hnp.Value) * 2.8346456692913384 + Imposition.ImpositionHelper.MediaBoxTop)
                Case 180
                    rect_prev = New PDFRectangle(CDbl(NUD_Crop_Hnp.Value) * 2.8346456692913384 + Imposition.ImpositionHelper.MediaBoxLeft, CDbl(NUD_Crop_Vng.Value) * 2.8346456692913384 + Imposition.ImpositionHelper.MediaBoxTop, _pageWidth - CDbl(NUD_Crop_Hnl.Value) * 2.8346456692913384 + Imposition.ImpositionHelper.MediaBoxLeft, _pageHeight - CDbl(NUD_Crop_Vnd.Value) * 2.8346456692913384 + Imposition.ImpositionHelper.MediaBoxTop)
                Case 270
                    rect_prev = New PDFRectangle(CDbl(NUD_Crop_Vnd.Value) * 2.8346456692913384 + Imposition.ImpositionHelper.MediaBoxLeft, CDbl(NUD_Crop_Hnp.Value) * 2.8346456692913384 + Imposition.ImpositionHelper.MediaBoxTop, _pageWidth - CDbl(NUD_Crop_Vng.Value) * 2.8346456692913384 + Imposition.ImpositionHelper.MediaBoxLeft, _pageHeight - CDbl(NUD_Crop_Hnl.Value) * 2.8346456692913384 + Imposition.ImpositionHelper.MediaBoxTop)
            End Select
            netto_prev.PDFRectangle = rect_prev
        End If
    End Sub

    ''' <summary>
    ''' Fits the page to the viewer width first, so nud_Zoom reads the resulting zoom before the
    ''' mode changes.
    ''' </summary>
    Private Sub ResetViewerMode(sender As Object, e As EventArgs) Handles btn_Szer.Click
        Viewer.ZoomMode = PDFZoomMode.FitWidth
        nud_Zoom.Value = Viewer.Zoom
        Viewer.WorkMode = UserInteractiveWorkMode.Zoom
    End Sub

    Private Sub ButtonX_Koryguj_Click(sender As Object, e As EventArgs) Handles ButtonX_Koryguj.Click
        ' CanClose starts True, and the form closes at the end only if it is still True.
        CanClose = True
        ' pominiete is seeded with a fixed lookup text and serves as a marker. If it differs after
        ' the correction, a warning listing its content is shown.
        pominiete = Resources2.StringTable.LookupText(60246)
        szer_korekta = Form_Glowna.tabela.Item(7, Form_Glowna.tabela.CurrentRow.Index).Value
        wys_korekta = Form_Glowna.tabela.Item(8, Form_Glowna.tabela.CurrentRow.Index).Value
        plik_korekta = Form_Glowna.tabela.Item(6, Form_Glowna.tabela.CurrentRow.Index).Value

        ' Encodes the range choice. 0 means the range switch is off. 1–3 are all, odd and even
        ' pages with sb_ZakresPlik off, and 4–6 are the same with it on. With the range switch on
        ' but no radio button checked, the value stays 0 and the current row is filled.
        Dim jak_strony As Integer = 0
        If sb_KorektaZakres.Value = False Then
            jak_strony = 0
        End If
        If sb_KorektaZakres.Value = True And sb_ZakresPlik.Value = False And rb_WszystkieStrony.Checked = True Then
            jak_strony = 1
        End If
        If sb_KorektaZakres.Value = True And sb_ZakresPlik.Value = False And rb_StronyNieparzyste.Checked = True Then
            jak_strony = 2
        End If
        If sb_KorektaZakres.Value = True And sb_ZakresPlik.Value = False And rb_StronyParzyste.Checked = True Then
            jak_strony = 3
        End If

        If sb_KorektaZakres.Value = True And sb_ZakresPlik.Value = True And rb_WszystkieStrony.Checked = True Then
            jak_strony = 4
        End If
        If sb_KorektaZakres.Value = True And sb_ZakresPlik.Value = True And rb_StronyNieparzyste.Checked = True Then
            jak_strony = 5
        End If
        If sb_KorektaZakres.Value = True And sb_ZakresPlik.Value = True And rb_StronyParzyste.Checked = True Then
            jak_strony = 6
        End If

        ' Rounding the net sizes can fire SynchronizeCropFields, which rewrites the margins. That
        ' is why the margins are rounded afterwards.
        NUD_HNetto.Value = Math.Round(NUD_HNetto.Value, 1)
        NUD_VNetto.Value = Math.Round(NUD_VNetto.Value, 1)

        NUD_Crop_Hnl.Value = Math.Round(NUD_Crop_Hnl.Value, 2)
        NUD_Crop_Hnp.Value = Math.Round(NUD_Crop_Hnp.Value, 2)
        NUD_Crop_Vng.Value = Math.Round(NUD_Crop_Vng.Value, 2)
        NUD_Crop_Vnd.Value = Math.Round(NUD_Crop_Vnd.Value, 2)

        ' Exactly one routine runs, chosen by jak_strony.
        Select Case jak_strony
            Case 0
                FillCurrentRowFromNumerics()
            Case 1
                ApplyCorrectionWithWarning2()
            Case 2
                ApplyOddPagesCorrection()
            Case 3
                ApplyEvenPagesCorrection()

            Case 4
                ApplyCorrectionWithWarning()
            Case 5
                Korekta_Kiltow_ZakresPlk_StrNiep()
            Case 6
                ApplyCorrectionToEvenRows()
        End Select
        If pominiete <> Resources2.StringTable.LookupText(60246) Then
            SettingsExport.SettingsFileWriter.ShowMessageDialog(Messages.txtBlad_korekty_1 & Resources2.StringTable.LookupText(17058) & pominiete & Resources2.StringTable.LookupText(17058) & Messages.txtBlad_korekty_2, Messages.txtOstrzezenie, Resources2.StringTable.LookupText(10596), "", "", "!"c)
        End If

        ' The main form is redrawn before this form closes, so it shows the corrected values.
        If CanClose = True Then
            Me.DialogResult = DialogResult.OK
            Form_Glowna.rysuj_ctp()
            Me.Close()
        End If
    End Sub

End Class
End Namespace
