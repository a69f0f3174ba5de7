' Reloads the page selected in the main form's grid into this correction form and syncs its
' geometry both ways. The handler reads page geometry for the file path in column 6 and the page
' number in column 1. It writes trimmed size, image size, margins and mark values back into the
' grid row, placing them in columns chosen by the page rotation. It then fills the form's numeric
' fields from those same cells and places the netto_prev annotation on the viewer page before
' redrawing through RysujCropPDF. If the read fails or throws, it reports the file and page,
' closes the preview document and closes the form.
Imports O2S.Components.PDFView4NET
Imports O2S.Components.PDFView4NET.Annotations
Imports Imposition
Imports SettingsExport


Namespace Impozycjoner
Partial Public Class Form_Koryguj
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Handles the Wczytaj_na_nowo click and works on the current row of Form_Glowna.tabela. If
    ''' CurrentRow is Nothing, the first grid access inside the Try throws, and the handler takes
    ''' the error path.
    ''' </summary>
    Private Sub LoadSelectedPage(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Wczytaj_na_nowo.Click
        ' Marks the preview as not loaded for the whole reload. It becomes True again only just
        ' before RysujCropPDF.
        PDFprev_Wczytany = False
        Try

            ' Column 6 holds the PDF path, whose file name appears in the error text, and column 1
            ' holds the page number. A False result goes to the Else branch and an exception goes
            ' to the Catch; both end the form.
            If SettingsFileWriter.TryReadPageGeometry(Form_Glowna.tabela.Item(6, Form_Glowna.tabela.CurrentRow.Index).Value, Form_Glowna.tabela.Item(1, Form_Glowna.tabela.CurrentRow.Index).Value, True) Then

                Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

                'Prze³animy do obrotu strony w DataGridView
                If SettingsFileWriter.PageRotation = 0 Or SettingsFileWriter.PageRotation = 180 Then
                    ' Rotations 0 and 180 keep the page axes, so ShiftA follows the image width
                    ' and ShiftB the height. For example, ImageWidthMm 595 gives ShiftA =
                    ' Round(595 × 0.35278, 5) = 209.9041.
                    ImpositionHelper.ShiftA = Math.Round(ImpositionHelper.ImageWidthMm * 0.35278, 5)
                    ImpositionHelper.ShiftB = Math.Round(ImpositionHelper.ImageHeightMm * 0.35278, 5)
                    Form_Glowna.tabela.Item(3, Form_Glowna.tabela.CurrentRow.Index).Value = Math.Round(ImpositionHelper.TrimWidthMm, 1) 'netto h
                    Form_Glowna.tabela.Item(4, Form_Glowna.tabela.CurrentRow.Index).Value = Math.Round(ImpositionHelper.TrimHeightMm, 1) 'netto v
                    Form_Glowna.tabela.Item(7, Form_Glowna.tabela.CurrentRow.Index).Value = ImpositionHelper.ImageWidthMm  'Nowe dla obsluga list
                    Form_Glowna.tabela.Item(8, Form_Glowna.tabela.CurrentRow.Index).Value = ImpositionHelper.ImageHeightMm  'Nowe dla obsluga list
                    Form_Glowna.tabela.Item(10, Form_Glowna.tabela.CurrentRow.Index).Value = ImpositionHelper.PrintMarginLeft  'Nowe dla obsluga list
                    Form_Glowna.tabela.Item(11, Form_Glowna.tabela.CurrentRow.Index).Value = ImpositionHelper.PrintMarginRight  'Nowe dla obsluga list
                Else
                    ' Every rotation other than 0 and 180 lands here, including values that are
                    ' not 90 or 270. The axes are swapped: ShiftB takes the width, ShiftA the
                    ' height, and the netto, image-size and margin columns are written crosswise.
                    ImpositionHelper.ShiftB = Math.Round(ImpositionHelper.ImageWidthMm * 0.35278, 5)
                    ImpositionHelper.ShiftA = Math.Round(ImpositionHelper.ImageHeightMm * 0.35278, 5)
                    Form_Glowna.tabela.Item(3, Form_Glowna.tabela.CurrentRow.Index).Value = Math.Round(ImpositionHelper.TrimHeightMm, 1) 'netto h
                    Form_Glowna.tabela.Item(4, Form_Glowna.tabela.CurrentRow.Index).Value = Math.Round(ImpositionHelper.TrimWidthMm, 1) 'netto v
                    Form_Glowna.tabela.Item(7, Form_Glowna.tabela.CurrentRow.Index).Value = ImpositionHelper.ImageHeightMm 'Nowe dla obsluga list
                    Form_Glowna.tabela.Item(8, Form_Glowna.tabela.CurrentRow.Index).Value = ImpositionHelper.ImageWidthMm 'Nowe dla obsluga list
                    Form_Glowna.tabela.Item(10, Form_Glowna.tabela.CurrentRow.Index).Value = ImpositionHelper.PrintMarginRight 'Nowe dla obsluga list
                    Form_Glowna.tabela.Item(11, Form_Glowna.tabela.CurrentRow.Index).Value = ImpositionHelper.PrintMarginLeft 'Nowe dla obsluga list
                End If

                ' Columns 12–15 get the four mark values in an order set by the rotation. Rotation
                ' 0 writes them straight, 180 swaps 12 with 13 and 14 with 15, and 90 and 270
                ' exchange the pair in 12–13 with the pair in 14–15, each in its own order. Any
                ' other rotation leaves these four columns as they were.
                If SettingsFileWriter.PageRotation = 0 Then 'Orginalna orientacja strony PDF-ü
                    Form_Glowna.tabela.Item(12, Form_Glowna.tabela.CurrentRow.Index).Value = ImpositionHelper.MarkLengthMm 'CROP-Hnl
                    Form_Glowna.tabela.Item(13, Form_Glowna.tabela.CurrentRow.Index).Value = ImpositionHelper.MarkOffsetMm 'CROP-Hnp
                    Form_Glowna.tabela.Item(14, Form_Glowna.tabela.CurrentRow.Index).Value = ImpositionHelper.MarkWidthMm 'CROP-Vng
                    Form_Glowna.tabela.Item(15, Form_Glowna.tabela.CurrentRow.Index).Value = ImpositionHelper.MarkThicknessMm 'CROP-Vnd
                End If

                If SettingsFileWriter.PageRotation = 180 Then 'Obrÿcona 180 stopni
                    Form_Glowna.tabela.Item(12, Form_Glowna.tabela.CurrentRow.Index).Value = ImpositionHelper.MarkOffsetMm 'CROP-Hnp
                    Form_Glowna.tabela.Item(13, Form_Glowna.tabela.CurrentRow.Index).Value = ImpositionHelper.MarkLengthMm 'CROP-Hnl
                    Form_Glowna.tabela.Item(14, Form_Glowna.tabela.CurrentRow.Index).Value = ImpositionHelper.MarkThicknessMm 'CROP-Vnd
                    Form_Glowna.tabela.Item(15, Form_Glowna.tabela.CurrentRow.Index).Value = ImpositionHelper.MarkWidthMm 'CROP-Vng
                End If

                If SettingsFileWriter.PageRotation = 90 Then 'Obrÿcona 90 stopni
                    Form_Glowna.tabela.Item(12, Form_Glowna.tabela.CurrentRow.Index).Value = ImpositionHelper.MarkThicknessMm 'CROP-Vnd
                    Form_Glowna.tabela.Item(13, Form_Glowna.tabela.CurrentRow.Index).Value = ImpositionHelper.MarkWidthMm 'CROP-Vng
                    Form_Glowna.tabela.Item(14, Form_Glowna.tabela.CurrentRow.Index).Value = ImpositionHelper.MarkLengthMm 'CROP-Hnl
                    Form_Glowna.tabela.Item(15, Form_Glowna.tabela.CurrentRow.Index).Value = ImpositionHelper.MarkOffsetMm 'CROP-Hnp
                End If

                If SettingsFileWriter.PageRotation = 270 Then 'Obrÿcona 270 stopni
                    Form_Glowna.tabela.Item(12, Form_Glowna.tabela.CurrentRow.Index).Value = ImpositionHelper.MarkWidthMm 'CROP-Vng
                    Form_Glowna.tabela.Item(13, Form_Glowna.tabela.CurrentRow.Index).Value = ImpositionHelper.MarkThicknessMm 'CROP-Vnd
                    Form_Glowna.tabela.Item(14, Form_Glowna.tabela.CurrentRow.Index).Value = ImpositionHelper.MarkOffsetMm 'CROP-Hnp
                    Form_Glowna.tabela.Item(15, Form_Glowna.tabela.CurrentRow.Index).Value = ImpositionHelper.MarkLengthMm 'CROP-Hnl
                End If

                ' Column 18 keeps the rotation as text next to the values that were written for
                ' it.
                Form_Glowna.tabela.Item(16, Form_Glowna.tabela.CurrentRow.Index).Value = "X" 'Dla wszystkich stron strona
                Form_Glowna.tabela.Item(18, Form_Glowna.tabela.CurrentRow.Index).Value = SettingsFileWriter.PageRotation.ToString 'orientacja

            Else
                ' On the failure path, the message names the page (Val of column 1) and the quoted
                ' file name. blad is set before the form closes, and Exit Sub stops the handler
                ' before any field below is filled.
                SettingsFileWriter.ShowMessageDialog(
                   Messages.txtProgram_nie_moze_wyswietlic_strony & " " & Val(Form_Glowna.tabela.Item(1, Form_Glowna.tabela.CurrentRow.Index).Value) & " " & Messages.txtStrony_z_pliku & Chr(34) & System.IO.Path.GetFileName(Form_Glowna.tabela.Item(6, Form_Glowna.tabela.CurrentRow.Index).Value) & Chr(34) & ". " & Messages.txtSprawdz_plik,
                   Messages.txtBlad, "s. ", "", "", "!"c)
                PdfDocumentPrev.Close()
                blad = True
                Me.Close()
                Exit Sub
            End If
            'Czyscimy adnotacje na PDF-ie do zmiany kredek

            PdfDocumentPrev.Pages.Item(Viewer.PageNumber).Annotations.Clear()
            ' This runs only after a successful read. The viewer's current page has just had its
            ' annotations cleared, so netto_prev is added below onto an emptied page.
            Viewer.Visible = True


        Catch ex As Exception
            ' Gives the same report and close as the Else branch, for exceptions from the geometry
            ' read, the grid access or the annotation clearing.
            SettingsFileWriter.ShowMessageDialog(
               Messages.txtProgram_nie_moze_wyswietlic_strony & " " & Val(Form_Glowna.tabela.Item(1, Form_Glowna.tabela.CurrentRow.Index).Value) & " " & Messages.txtStrony_z_pliku & Chr(34) & System.IO.Path.GetFileName(Form_Glowna.tabela.Item(6, Form_Glowna.tabela.CurrentRow.Index).Value) & Chr(34) & ". " & Messages.txtSprawdz_plik,
               Messages.txtBlad, "s. ", "", "", "!"c)
            PdfDocumentPrev.Close()
            blad = True
            Me.Close()
            Exit Sub
        End Try

        Cursor.Current = Cursors.Default

        ' Both failure paths above exit before this point, so this check stops the handler only
        ' when blad was already True on entry. The form is then hidden instead of refilled.
        If blad = True Then
            Me.Hide()
            Exit Sub
        End If

        btn_Szer.Checked = True

        PDFprev_Wczytany = False

        'Oznaczenie ze trzeba przeliczaÿ
        zamiana = False


        ' The numeric fields read back the cells just written, so they show the rotation-adjusted
        ' values; Crop_Vnd takes column 15 and Crop_Vng takes column 14. Each cell must hold a
        ' value CSng can convert. zamiana stays False until all six fields are set.
        NUD_Crop_Hnl.Value = CSng(Form_Glowna.tabela.Item(12, Form_Glowna.tabela.CurrentRow.Index).Value) '----------Pozycja CROPa-------▒--------
        NUD_Crop_Hnp.Value = CSng(Form_Glowna.tabela.Item(13, Form_Glowna.tabela.CurrentRow.Index).Value)
        NUD_Crop_Vnd.Value = CSng(Form_Glowna.tabela.Item(15, Form_Glowna.tabela.CurrentRow.Index).Value)
        NUD_Crop_Vng.Value = CSng(Form_Glowna.tabela.Item(14, Form_Glowna.tabela.CurrentRow.Index).Value)

        NUD_HNetto.Value = CSng(Form_Glowna.tabela.Item(3, Form_Glowna.tabela.CurrentRow.Index).Value) ' Wymiar netto strony poziom  
        NUD_VNetto.Value = CSng(Form_Glowna.tabela.Item(4, Form_Glowna.tabela.CurrentRow.Index).Value) ' Wymiar netto strony pion  

        zamiana = True

        ' Both sizes come from the page now shown in the viewer, read after the reload.
        _pageHeight = PdfDocumentPrev.Pages.Item(Viewer.PageNumber).Height
        _pageWidth = PdfDocumentPrev.Pages.Item(Viewer.PageNumber).Width

        ' netto_prev is placed on the current page and made the selected annotation of a new
        ' PDFAnnotationsView. The viewer is then switched to Select mode.
        PdfDocumentPrev.Pages(Viewer.PageNumber).Annotations.Add(netto_prev)
        Dim _pdfAnnotationView As New PDFAnnotationsView()
        _pdfAnnotationView.SelectedAnnotation = netto_prev
        Viewer.WorkMode = UserInteractiveWorkMode.Select

        ' The flag turns True only now, after geometry, fields and annotation are in place, and
        ' RysujCropPDF runs after it.
        PDFprev_Wczytany = True

        RysujCropPDF()

    End Sub

End Class
End Namespace
