' Crops one page of a source PDF to a net size, or to a net size plus a 3 mm margin on each side,
' and saves it as a new PDF next to the source. It also copies the dialog's size and crop values
' into matching grid rows of the main form, and pushes the net size to the main form's inputs.
' Kadruj reads the net size and four crop margins from the dialog's numeric inputs (in
' millimetres). Both toolbar handlers pass it the file path and page number taken from the main
' grid's current row.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF.Merger
Imports System.IO

Namespace Impozycjoner
Partial Public Class Form_Koryguj
    Inherits DevComponents.DotNetBar.Office2007Form

    Public Sub Kadruj(rozmiar As String, plik As String, strona As Integer)

        Cursor.Current = Cursors.WaitCursor

        Dim dokument As New Document()
        Dim dim_str As PageDimensions
        Dim dim_nowe As ExtendedPageDimensions
        Dim str_nowa As ceTe.DynamicPDF.Page


        ' The imported page is placed at the origin at scale 1; the clip values set below decide
        ' which part of it stays visible.
        Dim str_zad As New ImportedPageArea(plik, strona, 0, 0, 1)

        Dim sFileToSave As String = ""

        ' Every millimetre value is multiplied by 2.8346456692913384 (72/25.4) to get PDF points.
        ' For example, a 210 mm net width gives a 595.28 pt page.
        If rozmiar = Messages.txtUzytkiem_netto Then
            str_nowa = New ceTe.DynamicPDF.Page(NUD_HNetto.Value * 2.8346456692913384, NUD_VNetto.Value * 2.8346456692913384, 0)

            ' Each margin is cut away from its own side of the source page, so what remains must
            ' match the net page size for the content to fill it.
            str_zad.Contents.ClipLeft = NUD_Crop_Hnl.Value * 2.8346456692913384
            str_zad.Contents.ClipTop = NUD_Crop_Vng.Value * 2.8346456692913384
            str_zad.Contents.ClipRight = NUD_Crop_Hnp.Value * 2.8346456692913384
            str_zad.Contents.ClipBottom = NUD_Crop_Vnd.Value * 2.8346456692913384

            str_nowa.Elements.Add(str_zad)
            dokument.Pages.Add(str_nowa)

            dim_str = str_nowa.Dimensions
            dim_nowe = New ExtendedPageDimensions(dim_str.Edge, dim_str.Body)
            dim_nowe.TrimBox.Width = NUD_HNetto.Value * 2.8346456692913384
            dim_nowe.TrimBox.Height = NUD_VNetto.Value * 2.8346456692913384


            ' For a net page the trim box matches the page itself, starting at the top-left
            ' corner.
            dim_nowe.TrimBox.Top = 0
            dim_nowe.TrimBox.Bottom = dim_nowe.TrimBox.Top + NUD_VNetto.Value * 2.8346456692913384
            dim_nowe.TrimBox.Left = 0
            dim_nowe.TrimBox.Right = dim_nowe.TrimBox.Left + NUD_HNetto.Value * 2.8346456692913384

            ' The bleed box is the media box grown by 1 pt on every side, so width and height each
            ' gain 2 pt.
            dim_nowe.BleedBox.Width = dim_nowe.MediaBox.Width + 2
            dim_nowe.BleedBox.Height = dim_nowe.MediaBox.Height + 2
            dim_nowe.BleedBox.Left = dim_nowe.MediaBox.Left - 1
            dim_nowe.BleedBox.Top = dim_nowe.MediaBox.Top - 1
            dim_nowe.BleedBox.Right = dim_nowe.MediaBox.Right + 1
            dim_nowe.BleedBox.Bottom = dim_nowe.MediaBox.Bottom + 1
            str_nowa.Dimensions = dim_nowe

            ' The output name is the source name plus a marker and the page number, in the
            ' source's folder, so a repeat run for the same page targets the same file.
            sFileToSave = System.IO.Path.GetDirectoryName(plik) & "\" & System.IO.Path.GetFileNameWithoutExtension(plik) & "-" & Messages.txtELEMENT & "-" & CStr(strona) & ".pdf"
        End If


        If rozmiar = Messages.txtUzytkiem_brutto Then
            ' The page is 6 mm larger in each direction than the net size. For example, 210 mm
            ' becomes 216 mm, or 612.28 pt.
            str_nowa = New ceTe.DynamicPDF.Page((NUD_HNetto.Value + 6) * 2.8346456692913384, (NUD_VNetto.Value + 6) * 2.8346456692913384, 0)

            ' Each margin is reduced by 3 mm, so 3 mm of the source content around the net area
            ' stays on the enlarged page.
            str_zad.Contents.ClipLeft = (NUD_Crop_Hnl.Value - 3) * 2.8346456692913384
            str_zad.Contents.ClipTop = (NUD_Crop_Vng.Value - 3) * 2.8346456692913384
            str_zad.Contents.ClipRight = (NUD_Crop_Hnp.Value - 3) * 2.8346456692913384
            str_zad.Contents.ClipBottom = (NUD_Crop_Vnd.Value - 3) * 2.8346456692913384

            str_nowa.Elements.Add(str_zad)
            dokument.Pages.Add(str_nowa)

            dim_str = str_nowa.Dimensions
            dim_nowe = New ExtendedPageDimensions(dim_str.Edge, dim_str.Body)
            dim_nowe.TrimBox.Width = NUD_HNetto.Value * 2.8346456692913384
            dim_nowe.TrimBox.Height = NUD_VNetto.Value * 2.8346456692913384


            ' 30 × 0.2834645669291339 is 8.5 pt, which is 3 mm, so the trim box sits centred
            ' inside the 6 mm larger page.
            dim_nowe.TrimBox.Top = 30 * 0.2834645669291339
            dim_nowe.TrimBox.Bottom = dim_nowe.TrimBox.Top + NUD_VNetto.Value * 2.8346456692913384
            dim_nowe.TrimBox.Left = 30 * 0.2834645669291339
            dim_nowe.TrimBox.Right = dim_nowe.TrimBox.Left + NUD_HNetto.Value * 2.8346456692913384

            dim_nowe.BleedBox.Width = dim_nowe.MediaBox.Width + 2
            dim_nowe.BleedBox.Height = dim_nowe.MediaBox.Height + 2
            dim_nowe.BleedBox.Left = dim_nowe.MediaBox.Left - 1
            dim_nowe.BleedBox.Top = dim_nowe.MediaBox.Top - 1
            dim_nowe.BleedBox.Right = dim_nowe.MediaBox.Right + 1
            dim_nowe.BleedBox.Bottom = dim_nowe.MediaBox.Bottom + 1
            str_nowa.Dimensions = dim_nowe

            sFileToSave = System.IO.Path.GetDirectoryName(plik) & "\" & System.IO.Path.GetFileNameWithoutExtension(plik) & "-" & Messages.txtArkusz_brutto & "-" & CStr(strona) & ".pdf"

        End If


        Try
            ' Any existing output file is deleted first, so a file locked by another program fails
            ' here and is reported by the handler below.
            If IO.File.Exists(sFileToSave) = True Then
                IO.File.Delete(sFileToSave)
            End If


            dokument.Draw(sFileToSave)


            SettingsExport.SettingsFileWriter.ShowMessageDialog(Messages.txtPlik & ": " & sFileToSave & " " & Messages.txtZostal_utworzony, Messages.txtKomunikat, "", "", "", "!"c)


            ' After a successful save, a process is started on the source file's folder.
            System.Diagnostics.Process.Start(System.IO.Path.GetDirectoryName(plik), Me.TopMost)
        Catch ex As Exception
            ' The exception is matched by its exact type name, so types derived from IOException
            ' get the generic message instead of the "file in use" one.
            If ex.GetType().Name = "IOException" Then
                SettingsExport.SettingsFileWriter.ShowMessageDialog(Messages.txtNie_mozna_utworzyc_pliku & ": " & sFileToSave & vbCrLf & Messages.txtPlik_zajety_inna_aplikacja, Messages.txtOstrzezenie, "", "", "", "!"c)
            Else
                SettingsExport.SettingsFileWriter.ShowMessageDialog(Messages.txtNie_mozna_utworzyc_pliku & ": " & sFileToSave, Messages.txtOstrzezenie, "", "", "", "!"c)
            End If
            ' Leaving here skips the cursor reset below, so the wait cursor stays after a failure.
            Exit Sub
        End Try


        Cursor.Current = Cursors.Default

    End Sub

    Private Sub OnCropNettoClick(sender As System.Object, e As System.EventArgs) Handles ToolStrip_KadrujNetto.Click
        ' Column 6 of the current grid row holds the file path and column 1 holds the page number
        ' passed to Kadruj.
        Kadruj(Messages.txtUzytkiem_netto, Form_Glowna.tabela.Item(6, Form_Glowna.tabela.CurrentRow.Index).Value, Form_Glowna.tabela.Item(1, Form_Glowna.tabela.CurrentRow.Index).Value)
    End Sub

    Private Sub OnCropBruttoClick(sender As System.Object, e As System.EventArgs) Handles ToolStrip_KadrujBrutto.Click
        Kadruj(Messages.txtUzytkiem_brutto, Form_Glowna.tabela.Item(6, Form_Glowna.tabela.CurrentRow.Index).Value, Form_Glowna.tabela.Item(1, Form_Glowna.tabela.CurrentRow.Index).Value)
    End Sub



    ''' <summary>
    ''' When even pages are selected, this updates rows of plik_korekta at odd zero-based grid
    ''' indices. A row changes only if its stored width and height (columns 7 and 8) equal
    ''' szer_korekta and wys_korekta after rounding to one decimal; for example, 210.04 and 209.96
    ''' both round to 210.0 and match.
    ''' </summary>
    Private Sub ApplyCorrectionToEvenRows()
        Dim x As Integer = 0
        If rb_StronyParzyste.Checked = True Then
            For x = 0 To Form_Glowna.tabela.RowCount - 1
                If Form_Glowna.tabela.Item(6, x).Value = plik_korekta Then
                    If x Mod 2 = 1 Then
                        If Math.Round(szer_korekta, 1) = Math.Round(Form_Glowna.tabela.Item(7, x).Value, 1) And Math.Round(wys_korekta, 1) = Math.Round(Form_Glowna.tabela.Item(8, x).Value, 1) Then
                            Form_Glowna.tabela.Item(3, x).Value = NUD_HNetto.Value
                            Form_Glowna.tabela.Item(4, x).Value = NUD_VNetto.Value
                            ' Columns 10 and 11 hold the net size in points, while columns 3 and 4
                            ' keep millimetres.
                            Form_Glowna.tabela.Item(10, x).Value = NUD_HNetto.Value * 2.8346456692913384
                            Form_Glowna.tabela.Item(11, x).Value = NUD_VNetto.Value * 2.8346456692913384
                            Form_Glowna.tabela.Item(12, x).Value = NUD_Crop_Hnl.Value
                            Form_Glowna.tabela.Item(13, x).Value = NUD_Crop_Hnp.Value
                            Form_Glowna.tabela.Item(14, x).Value = NUD_Crop_Vng.Value
                            Form_Glowna.tabela.Item(15, x).Value = NUD_Crop_Vnd.Value
                            Form_Glowna.tabela.Item(16, x).Value = "0.24"
                        Else
                            ' The column 0 value of each row that did not match is appended to
                            ' pominiete, comma-separated with a trailing ", ".
                            pominiete = pominiete & CStr(Form_Glowna.tabela.Item(0, x).Value) & ", "
                        End If
                    End If
                End If
            Next
        End If

    End Sub


    ''' <summary>
    ''' The odd-page twin of ApplyCorrectionToEvenRows: rows of the same file at even zero-based
    ''' indices (pages 1, 3, 5, ...).
    ''' </summary>
    Private Sub Korekta_Kiltow_ZakresPlk_StrNiep()
        Dim x As Integer = 0
        If rb_StronyNieparzyste.Checked = True Then
            For x = 0 To Form_Glowna.tabela.RowCount - 1
                If Form_Glowna.tabela.Item(6, x).Value = plik_korekta Then
                    If x Mod 2 = 0 Then
                        If Math.Round(szer_korekta, 1) = Math.Round(Form_Glowna.tabela.Item(7, x).Value, 1) And Math.Round(wys_korekta, 1) = Math.Round(Form_Glowna.tabela.Item(8, x).Value, 1) Then
                            Form_Glowna.tabela.Item(3, x).Value = NUD_HNetto.Value
                            Form_Glowna.tabela.Item(4, x).Value = NUD_VNetto.Value
                            Form_Glowna.tabela.Item(10, x).Value = NUD_HNetto.Value * 2.8346456692913384
                            Form_Glowna.tabela.Item(11, x).Value = NUD_VNetto.Value * 2.8346456692913384
                            Form_Glowna.tabela.Item(12, x).Value = NUD_Crop_Hnl.Value
                            Form_Glowna.tabela.Item(13, x).Value = NUD_Crop_Hnp.Value
                            Form_Glowna.tabela.Item(14, x).Value = NUD_Crop_Vng.Value
                            Form_Glowna.tabela.Item(15, x).Value = NUD_Crop_Vnd.Value
                            Form_Glowna.tabela.Item(16, x).Value = "0.24"
                        Else
                            pominiete = pominiete & CStr(Form_Glowna.tabela.Item(0, x).Value) & ", "
                        End If
                    End If
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Copies the dialog's net size into both horizontal and both vertical inputs on the main form,
    ''' then refreshes the labels.
    ''' </summary>
    Private Sub ApplyNetSizeToMainForm(sender As System.Object, e As System.EventArgs) Handles ButtonX_NoweRozmiaryUzytka.Click

        ' PDFprev_Wczytany is False only while the horizontal values are assigned. The vertical
        ' assignments run with it True.
        PDFprev_Wczytany = False
        Form_Glowna.NUD_HNetto_i.Value = NUD_HNetto.Value
        Form_Glowna.NUD_HNetto_m.Value = NUD_HNetto.Value
        PDFprev_Wczytany = True
        Form_Glowna.NUD_VNetto_i.Value = NUD_VNetto.Value
        Form_Glowna.NUD_VNetto_m.Value = NUD_VNetto.Value

        ButtonX_Koryguj.ShowSubItems = True
        ' The label shows the current grid row's stored net size (columns 3 and 4), rounded to one
        ' decimal, next to the newly set size below.
        GP_RozmiarNettoStrony.Text = Messages.txtOdczytany_rozmiar_netto & ": " & CStr(Math.Round(Form_Glowna.tabela.Item(3, Form_Glowna.tabela.CurrentRow.Index).Value, 1)) & " x " & CStr(Math.Round(Form_Glowna.tabela.Item(4, Form_Glowna.tabela.CurrentRow.Index).Value, 1))


        LabelX4.Text = Messages.txtUstalony_rozmiar_uzytka & ": " & Math.Round(Form_Glowna.NUD_HNetto_i.Value, 1) & " x " & Math.Round(Form_Glowna.NUD_VNetto_i.Value, 1)
        Me.Refresh()

    End Sub

End Class
End Namespace
