' Loads the row selected in Form_Glowna.tabela into this form and previews that row's PDF page
' with a highlighted rectangle. On load, the row supplies the page number (column 1), file path
' (6), page size in points (7, 8), size in mm (3, 4), crop margins (12 to 15) and a rotation (18).
' The margins are copied into the NUD_Crop controls and then read back from them to build the
' highlight. PdfDocumentPrev is shared by all three handlers: load closes and reopens it, and the
' cancel click and form closing release it.
Imports O2S.Components.PDFView4NET.Annotations
Imports O2S.Components.PDFView4NET


Namespace Impozycjoner
Partial Public Class Form_Koryguj
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Switch that load resets to False; the tlp_Zakres panel declared below is hidden in the same
    ''' step.
    ''' </summary>
    Friend WithEvents sb_KorektaZakres As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents tlp_Zakres As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents sb_ZakresPlik As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel

    ''' <summary>
    ''' Only releases the preview document; this handler does not close the form itself.
    ''' </summary>
    Private Sub OnCloseButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX_Anuluj.Click

        PdfDocumentPrev.Close()
    End Sub
    ''' <summary>
    ''' Runs on every close, including the Me.Close in the load error path, so the document is
    ''' closed a second time there.
    ''' </summary>
    Private Sub HandleFormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        PdfDocumentPrev.Close()
    End Sub

    Private Sub OnFormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Kept hidden until the page and highlight are ready; it is shown again only at the end of
        ' a successful Try.
        Viewer.Visible = False
        ' Releases any document still held from an earlier showing of the form before anything
        ' reads the row.
        PdfDocumentPrev.Close()

        SettingsExport.SettingsFileWriter.ApplyTheme(Me)

        ' Only Zestaw values 1 and 2 pick a color table; any other value leaves ColorTable
        ' unchanged while ForeColor is still set.
        If My.Settings.KolorInterfejsu = 4 Then
            If My.Settings.Zestaw = 2 Then Wczytaj_na_nowo.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
            If My.Settings.Zestaw = 1 Then Wczytaj_na_nowo.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
            Wczytaj_na_nowo.ForeColor = Me.ForeColor
        Else
            Wczytaj_na_nowo.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
            Wczytaj_na_nowo.ForeColor = Me.ForeColor
        End If

        ButtonX_Koryguj.ShowSubItems = True
        GP_PDF.Enabled = True
        GP_PrzycinaniePDF.Enabled = True
        GP_RozmiarNettoStrony.Enabled = True
        GP_Powiekszenie.Enabled = True
        GP_PokazRozmiar.Enabled = True

        sb_KorektaZakres.Value = False
        tlp_Zakres.Visible = False
        rb_WszystkieStrony.Checked = True
        ' Column 1 is the page number, so its parity picks which option can be used. For page 4,
        ' even is enabled and odd disabled.
        If Val(Form_Glowna.tabela.Item(1, Form_Glowna.tabela.CurrentRow.Index).Value) Mod 2 = 0 Then
            rb_StronyParzyste.Enabled = True
            rb_StronyNieparzyste.Enabled = False
        Else
            rb_StronyParzyste.Enabled = False
            rb_StronyNieparzyste.Enabled = True
        End If

        lblIloscStron.Text = Form_Glowna.tabela.Item(5, Form_Glowna.tabela.CurrentRow.Index).Value & " întinse: " & Form_Glowna.tabela.Item(1, Form_Glowna.tabela.CurrentRow.Index).Value
        ' Points are converted to mm (0.35278 mm per point), so 595 pt becomes 209.9 mm.
        lblHPDF.Text = Math.Round(Form_Glowna.tabela.Item(7, Form_Glowna.tabela.CurrentRow.Index).Value * 0.35278, 1)
        lblVPDF.Text = Math.Round(Form_Glowna.tabela.Item(8, Form_Glowna.tabela.CurrentRow.Index).Value * 0.35278, 1)
        ' Holds the same rounded values as the labels, so later code keeps the size read from the
        ' row even if the labels change.
        PDF_H_oryg = Math.Round(Form_Glowna.tabela.Item(7, Form_Glowna.tabela.CurrentRow.Index).Value * 0.35278, 1)
        PDF_V_oryg = Math.Round(Form_Glowna.tabela.Item(8, Form_Glowna.tabela.CurrentRow.Index).Value * 0.35278, 1)

        GP_RozmiarNettoStrony.Text = Messages.txtOdczytany_rozmiar_netto & ": " & (Math.Round(CSng(Form_Glowna.tabela.Item(3, Form_Glowna.tabela.CurrentRow.Index).Value), 1) & " mm x " & Math.Round(CSng(Form_Glowna.tabela.Item(4, Form_Glowna.tabela.CurrentRow.Index).Value), 1))
        ' Equal width and height fall to the Else branch and show txtPionowa.
        If Form_Glowna.tabela.Item(3, Form_Glowna.tabela.CurrentRow.Index).Value > Form_Glowna.tabela.Item(4, Form_Glowna.tabela.CurrentRow.Index).Value Then lblOrientacja.Text = Messages.txtPozioma Else lblOrientacja.Text = Messages.txtPionowa

        sb_Blokada.Value = False

        LabelX4.Text = Messages.txtUstalony_rozmiar_uzytka & ": " & Math.Round(Form_Glowna.NUD_HNetto_i.Value, 1) & " mm x " & Math.Round(Form_Glowna.NUD_VNetto_i.Value, 1)

        RB_RegionNetto.Checked = True

        Cursor.Current = Cursors.WaitCursor
        btn_Szer.Checked = True

        PDFprev_Wczytany = False
        ' zamiana stays False while the row values are copied into the NUD controls and turns True
        ' only after all six are set.
        zamiana = False

        NUD_Crop_Hnl.Value = CSng(Form_Glowna.tabela.Item(12, Form_Glowna.tabela.CurrentRow.Index).Value)
        NUD_Crop_Hnp.Value = CSng(Form_Glowna.tabela.Item(13, Form_Glowna.tabela.CurrentRow.Index).Value) 'wartość przycinania w nowym zakresie
        NUD_Crop_Vnd.Value = CSng(Form_Glowna.tabela.Item(15, Form_Glowna.tabela.CurrentRow.Index).Value)
        NUD_Crop_Vng.Value = CSng(Form_Glowna.tabela.Item(14, Form_Glowna.tabela.CurrentRow.Index).Value)

        NUD_HNetto.Value = CSng(Form_Glowna.tabela.Item(3, Form_Glowna.tabela.CurrentRow.Index).Value)
        NUD_VNetto.Value = CSng(Form_Glowna.tabela.Item(4, Form_Glowna.tabela.CurrentRow.Index).Value)

        zamiana = True
        Try
            PdfDocumentPrev.Close()
            PdfDocumentPrev.OpenFile(Form_Glowna.tabela.Item(6, Form_Glowna.tabela.CurrentRow.Index).Value)
            ' Column 1 is 1-based and the viewer is 0-based, so page 4 becomes PageNumber 3.
            Viewer.PageNumber = Val(Form_Glowna.tabela.Item(1, Form_Glowna.tabela.CurrentRow.Index).Value) - 1
            ' Clears annotations on that page so that netto_prev is the only annotation on it.
            PdfDocumentPrev.Pages(Viewer.PageNumber).Annotations.Clear()
            _pageHeight = PdfDocumentPrev.Pages(Viewer.PageNumber).Height
            _pageWidth = PdfDocumentPrev.Pages(Viewer.PageNumber).Width
            netto_prev = New PDFHighlightAnnotation()
            PdfDocumentPrev.Pages(Viewer.PageNumber).Annotations.Add(netto_prev)
            ' Runs before the Select Case, which reads ImpositionHelper.MediaBoxLeft and
            ' MediaBoxTop.
            SettingsExport.SettingsFileWriter.TryReadPageGeometry(Form_Glowna.tabela.Item(6, Form_Glowna.tabela.CurrentRow.Index).Value, CInt(Val(Form_Glowna.tabela.Item(1, Form_Glowna.tabela.CurrentRow.Index).Value)), False)
            PDFprev_Wczytany = True

            ' Each quarter turn moves every margin to the next edge of the rectangle. A value
            ' other than 0, 90, 180 or 270 builds no new rectangle, so rect_prev keeps its earlier
            ' value.
            Select Case CInt(Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value)

                Case 0
                    ' Crop margins are in mm and are converted to points by 72/25.4 (e.g. 10 mm
                    ' gives 28.35 pt); MediaBoxLeft/Top is added to both corners, so it shifts the
                    ' box rather than shrinking it.
                    rect_prev = New PDFRectangle(System.Convert.ToDouble(NUD_Crop_Hnl.Value) * 2.8346456692913384 + Imposition.ImpositionHelper.MediaBoxLeft, System.Convert.ToDouble(NUD_Crop_Vnd.Value) * 2.8346456692913384 + Imposition.ImpositionHelper.MediaBoxTop, _pageWidth - System.Convert.ToDouble(NUD_Crop_Hnp.Value) * 2.8346456692913384 + Imposition.ImpositionHelper.MediaBoxLeft, _pageHeight - System.Convert.ToDouble(NUD_Crop_Vng.Value) * 2.8346456692913384 + Imposition.ImpositionHelper.MediaBoxTop)
                ' At 90 degrees the left edge takes Vng, the bottom Hnl, the right Vnd and the top
                ' Hnp.
                Case 90
                    rect_prev = New PDFRectangle(System.Convert.ToDouble(NUD_Crop_Vng.Value) * 2.8346456692913384 + Imposition.ImpositionHelper.MediaBoxLeft, System.Convert.ToDouble(NUD_Crop_Hnl.Value) * 2.8346456692913384 + Imposition.ImpositionHelper.MediaBoxTop, _pageWidth - System.Convert.ToDouble(NUD_Crop_Vnd.Value) * 2.8346456692913384 + Imposition.ImpositionHelper.MediaBoxLeft, _pageHeight - System.Convert.ToDouble(NUD_Crop_Hnp.Value) * 2.8346456692913384 + Imposition.ImpositionHelper.MediaBoxTop)
                Case 180
                    rect_prev = New PDFRectangle(System.Convert.ToDouble(NUD_Crop_Hnp.Value) * 2.8346456692913384 + Imposition.ImpositionHelper.MediaBoxLeft, System.Convert.ToDouble(NUD_Crop_Vng.Value) * 2.8346456692913384 + Imposition.ImpositionHelper.MediaBoxTop, _pageWidth - System.Convert.ToDouble(NUD_Crop_Hnl.Value) * 2.8346456692913384 + Imposition.ImpositionHelper.MediaBoxLeft, _pageHeight - System.Convert.ToDouble(NUD_Crop_Vnd.Value) * 2.8346456692913384 + Imposition.ImpositionHelper.MediaBoxTop)
                Case 270
                    rect_prev = New PDFRectangle(System.Convert.ToDouble(NUD_Crop_Vnd.Value) * 2.8346456692913384 + Imposition.ImpositionHelper.MediaBoxLeft, System.Convert.ToDouble(NUD_Crop_Hnp.Value) * 2.8346456692913384 + Imposition.ImpositionHelper.MediaBoxTop, _pageWidth - System.Convert.ToDouble(NUD_Crop_Vng.Value) * 2.8346456692913384 + Imposition.ImpositionHelper.MediaBoxLeft, _pageHeight - System.Convert.ToDouble(NUD_Crop_Hnl.Value) * 2.8346456692913384 + Imposition.ImpositionHelper.MediaBoxTop)
            End Select
            ' The highlight covers the region left after the crop margins are removed.
            netto_prev.PDFRectangle = rect_prev
            ' Raises the click handlers of these controls as if the user had clicked them, after
            ' the annotation is in place.
            btn_Fit.PerformClick()
            yellow.RaiseClick()
            Viewer.Visible = True
        Catch ex As Exception

            ' The message names the page number and only the file name, not its full path.
            SettingsExport.SettingsFileWriter.ShowMessageDialog(Messages.txtProgram_nie_moze_wyswietlic_strony & " " & Val(Form_Glowna.tabela.Item(1, Form_Glowna.tabela.CurrentRow.Index).Value) & " " & Messages.txtStrony_z_pliku & ": " & System.IO.Path.GetFileName(Form_Glowna.tabela.Item(6, Form_Glowna.tabela.CurrentRow.Index).Value) & " " & Messages.txtSprawdz_plik, Messages.txtBlad, MessageBoxButtons.OK, "", "", "!"c)
            PdfDocumentPrev.Close()
            ' Sets blad, closes the form and exits at once, so the check below never sees this
            ' failure.
            blad = True
            Me.Close()
            Exit Sub
        End Try

        ' Reached only when the Try succeeded, so the form hides here only if blad was already
        ' True before this load began.
        If blad = True Then Hide() : Exit Sub

        Viewer.ShowAnnotations = True
        ' RB_RegionNetto is checked earlier in load, and here it gets the txtUkryj caption while
        ' annotations are shown.
        RB_RegionNetto.Text = Messages.txtUkryj

    End Sub

End Class
End Namespace
