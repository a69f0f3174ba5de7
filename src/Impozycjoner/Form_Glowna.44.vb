' Event handlers for the main ribbon form. Two of them build one PDF from the selected rows of the
' grid tabela: the first crops each page to its size, the second adds 3 mm on every side. The save
' steps run in order: pick a target, reject a name found in ImpositionHelper.kol_pliki, wait for
' CanCreateOutputFile or FileLocked, build pages into a MergeDocument, add metadata, draw and open
' the file. The other handlers save settings, clear temp PDFs and restart, switch all mark panels
' off, keep the bleed fields in step, redraw the preview and switch the language.
Imports System.Security.Permissions
Imports System.IO
Imports System.Globalization.CultureInfo
Imports System.Management
Imports DevComponents.DotNetBar
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.Merger
Imports Imposition
Imports SettingsExport
Imports PrintLayout
Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Private Sub SaveMergedPdf(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_TrimKorekta0Spad.Click
        ' bm_ok ends up False only when the chosen path is already in ImpositionHelper.kol_pliki,
        ' which sends control to the warning dialog instead of the export.
        Dim bm_ok As Boolean
        bm_ok = True
        SaveFileDialog1.InitialDirectory = ImpositionHelper.SourceDirectory
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim Target As String = SaveFileDialog1.FileName

            If Not ImpositionHelper.kol_pliki.Contains(Target) Then 'jesli nazwa pliku NIE jest juz zajeta
                bm_ok = True
            Else
                bm_ok = False
            End If


            If bm_ok Then
                'czekaj, az nazwa bedzie dostepna


                While Not ImpositionHelper.CanCreateOutputFile(Target)
                    'file odblokowany?
                    If ImpositionHelper.FileLocked Then
                        Exit While
                    End If
                End While

                ' When the file stays locked, the target's folder is opened and the handler
                ' returns. The reset lines at the end are skipped, but the cursor and progress bar
                ' have not been changed yet.
                If ImpositionHelper.FileLocked Then
                    Process.Start(System.IO.Path.GetDirectoryName(Target), Me.TopMost)
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                Dim i As Integer = 1
                Me.ProgressBar.Value = 0
                ' The maximum equals the selected count, and the value rises once per selected
                ' row, so the bar ends full.
                Me.ProgressBar.Maximum = Me.tabela.SelectedRows.Count
                ProgressBar.Text = Messages.txtLaczenie_stron
                Dim merge As New MergeDocument

                ' The loop walks every row by index rather than SelectedRows, so pages appear in
                ' grid order, not in the order rows were selected.
                For i = 0 To Me.tabela.RowCount - 1
                    If (Me.tabela.Rows.Item(i).Selected) Then
                        Me.ProgressBar.Value += 1
                        ' The first number is the grid row position (i + 1), not the count of
                        ' pages written so far. It can exceed the total when unselected rows come
                        ' earlier.
                        Me.Label_nazwa.Text = Messages.txtZapisuje_strone & "(" & (i + 1) & "/" & Me.tabela.SelectedRows.Count

                        ' A row with no file in column 6 still takes its place in the output, as a
                        ' blank page of BlankPageWidth by BlankPageHeight.
                        If Me.tabela.Item(6, i).Value <> "" Then

                            ' Columns 10 and 11 are used directly as page width and height, with
                            ' no unit conversion and zero margin.
                            ImpositionHelper.CurrentPage = New Page(CSng(Me.tabela.Item(10, i).Value), CSng(Me.tabela.Item(11, i).Value), 0)

                            ' 2.8346456692913384 equals 72 / 25.4, so the millimetre values in
                            ' columns 12 and 14 become points. They are negated, which shifts the
                            ' imported page left and up so that strip falls outside the page. Val
                            ' takes the leading number of column 1, so "3a" gives page 3.
                            Dim Merge_obraz As New ImportedPageArea(CStr(Me.tabela.Item(6, i).Value), CInt(Val(Me.tabela.Item(1, i).Value)), -CSng(Me.tabela.Item(12, i).Value * 2.8346456692913384), -CSng(Me.tabela.Item(14, i).Value * 2.8346456692913384), 1)


                            Dim pd As PageDimensions = ImpositionHelper.CurrentPage.Dimensions
                            ' The new dimensions are built from the current page's edge and body.
                            ' They then replace the page's Dimensions, so the TrimBox can cover
                            ' the whole page from the origin.
                            Dim custDim As New ExtendedPageDimensions(pd.Edge, pd.Body)
                            custDim.TrimBox.Width = Me.tabela.Item(10, i).Value
                            custDim.TrimBox.Height = Me.tabela.Item(11, i).Value
                            custDim.TrimBox.Top = 0
                            custDim.TrimBox.Bottom = custDim.TrimBox.Top + Me.tabela.Item(11, i).Value
                            custDim.TrimBox.Left = 0
                            custDim.TrimBox.Right = custDim.TrimBox.Left + Me.tabela.Item(10, i).Value

                            ' The BleedBox is the MediaBox grown by 1 point on each side, so width
                            ' and height each grow by 2.
                            custDim.BleedBox.Width = custDim.MediaBox.Width + 2
                            custDim.BleedBox.Height = custDim.MediaBox.Height + 2
                            custDim.BleedBox.Left = custDim.MediaBox.Left - 1
                            custDim.BleedBox.Top = custDim.MediaBox.Top - 1
                            custDim.BleedBox.Right = custDim.MediaBox.Right + 1
                            custDim.BleedBox.Bottom = custDim.MediaBox.Bottom + 1

                            ImpositionHelper.CurrentPage.Dimensions = custDim

                            ImpositionHelper.CurrentPage.Elements.Add(Merge_obraz)
                            ' Only pages with content get the PageRotation setting; blank pages
                            ' are added without it.
                            ImpositionHelper.CurrentPage.Rotate = SettingsFileWriter.PageRotation
                            merge.Pages.Add(ImpositionHelper.CurrentPage)
                        Else
                            ImpositionHelper.CurrentPage = New Page(ImpositionHelper.BlankPageWidth, ImpositionHelper.BlankPageHeight, 0)
                            merge.Pages.Add(ImpositionHelper.CurrentPage)
                        End If
                    End If

                Next
                ' Document metadata is read from the text boxes of Form_Opcje at save time, once
                ' for the whole file.
                merge.Author = My.Forms.Form_Opcje.TextBoxX_Autor.Text
                merge.Title = My.Forms.Form_Opcje.TextBoxX_Tytul.Text
                merge.Subject = My.Forms.Form_Opcje.TextBoxX_Temat.Text
                merge.Keywords = My.Forms.Form_Opcje.TextBoxX_Keywords.Text
                merge.Producer = My.Settings.docProducer
                merge.Creator = My.Settings.docCreator

                ' Draw writes the merged file, and it is then opened through the shell with its
                ' full path.
                merge.Draw(Target)
                Process.Start(System.IO.Path.GetFullPath(Target), Me.TopMost)
            Else
                SettingsFileWriter.ShowMessageDialog(Messages.txtNazwa_zajeta & "||" & Messages.txtPodaj_inna_nazwa_pliku, Messages.txtOstrzezenie, vbOKOnly, "", "", "?"c)
            End If
        End If
        ' This runs after a cancelled dialog, a refused name or a finished export, returning the
        ' progress bar, label and cursor to idle.
        ProgressBar.Value = 0
        Label_nazwa.Text = ""
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Same flow as SaveMergedPdf, but each page is enlarged by 3 mm on every side and the content
    ''' is moved 3 mm in. For example, width 595 gives a page of 595 + 17.0079 = 612.0079 points,
    ''' with the TrimBox starting at 8.5039.
    ''' </summary>
    Private Sub SaveMergedPdfWithMargins(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_TrimKorekta3Spad.Click
        Dim bm_ok As Boolean

        bm_ok = True
        SaveFileDialog1.InitialDirectory = ImpositionHelper.SourceDirectory
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim Target As String = SaveFileDialog1.FileName
            If Not ImpositionHelper.kol_pliki.Contains(Target) Then 'jesli nazwa pliku NIE jest juz zajeta
                bm_ok = True
            Else
                bm_ok = False
            End If


            If bm_ok Then
                'czekaj, az nazwa bedzie dostepna
                While Not ImpositionHelper.CanCreateOutputFile(Target)
                    'file odblokowany?
                    If ImpositionHelper.FileLocked Then
                        Exit While
                    End If
                End While

                If ImpositionHelper.FileLocked Then
                    Process.Start(System.IO.Path.GetDirectoryName(Target), Me.TopMost)
                    Exit Sub
                End If


                Cursor.Current = Cursors.WaitCursor
                Dim i As Integer = 1
                Me.ProgressBar.Value = 0
                Me.ProgressBar.Maximum = Me.tabela.SelectedRows.Count
                ProgressBar.Text = Messages.txtLaczenie_stron
                Dim merge As New MergeDocument

                For i = 0 To Me.tabela.RowCount - 1
                    If (Me.tabela.Rows.Item(i).Selected) Then
                        Me.ProgressBar.Value += 1
                        Me.Label_nazwa.Text = Messages.txtZapisuje_strone & "(" & (i + 1) & "/" & Me.tabela.SelectedRows.Count

                        If Me.tabela.Item(6, i).Value <> "" Then

                            ' 17.00787401574803 is 6 × 72 / 25.4, which is 6 mm in points, or 3 mm
                            ' for each side.
                            ImpositionHelper.CurrentPage = New Page(CSng(Me.tabela.Item(10, i).Value + 17.00787401574803), CSng(Me.tabela.Item(11, i).Value + 17.00787401574803), 0)

                            ' Adding 3 mm in points (8.5039) to each negated offset moves the
                            ' content into the new margin. A column 12 value of 3 mm gives an x
                            ' offset of −8.5039 + 8.5039 = 0.
                            Dim Merge_obraz As New ImportedPageArea(CStr(Me.tabela.Item(6, i).Value), CInt(Val(Me.tabela.Item(1, i).Value)), CSng(-CSng(Me.tabela.Item(12, i).Value * 2.8346456692913384) + ((3 / 25.4) * 72)), CSng(-CSng(Me.tabela.Item(14, i).Value * 2.8346456692913384) + ((3 / 25.4) * 72)), 1)


                            Dim pd As PageDimensions = ImpositionHelper.CurrentPage.Dimensions
                            Dim custDim As New ExtendedPageDimensions(pd.Edge, pd.Body)
                            custDim.TrimBox.Width = Me.tabela.Item(10, i).Value + 17.00787401574803
                            custDim.TrimBox.Height = Me.tabela.Item(11, i).Value + 17.00787401574803
                            ' The TrimBox origin is 3 mm in from the top and left. Its Right and
                            ' Bottom add the unenlarged column 10 and 11 sizes, while Width and
                            ' Height are set to the enlarged page size.
                            custDim.TrimBox.Top = 3 / 25.4 * 72
                            custDim.TrimBox.Bottom = custDim.TrimBox.Top + Me.tabela.Item(11, i).Value
                            custDim.TrimBox.Left = 3 / 25.4 * 72
                            custDim.TrimBox.Right = custDim.TrimBox.Left + Me.tabela.Item(10, i).Value

                            custDim.BleedBox.Width = custDim.MediaBox.Width + 2
                            custDim.BleedBox.Height = custDim.MediaBox.Height + 2
                            custDim.BleedBox.Left = custDim.MediaBox.Left - 1
                            custDim.BleedBox.Top = custDim.MediaBox.Top - 1
                            custDim.BleedBox.Right = custDim.MediaBox.Right + 1
                            custDim.BleedBox.Bottom = custDim.MediaBox.Bottom + 1

                            ImpositionHelper.CurrentPage.Dimensions = custDim

                            ImpositionHelper.CurrentPage.Elements.Add(Merge_obraz)
                            ImpositionHelper.CurrentPage.Rotate = SettingsFileWriter.PageRotation
                            merge.Pages.Add(ImpositionHelper.CurrentPage)
                        Else
                            ImpositionHelper.CurrentPage = New Page(ImpositionHelper.BlankPageWidth, ImpositionHelper.BlankPageHeight, 0)
                            merge.Pages.Add(ImpositionHelper.CurrentPage)
                        End If
                    End If

                Next
                merge.Author = My.Forms.Form_Opcje.TextBoxX_Autor.Text
                merge.Title = My.Forms.Form_Opcje.TextBoxX_Tytul.Text
                merge.Subject = My.Forms.Form_Opcje.TextBoxX_Temat.Text
                merge.Keywords = My.Forms.Form_Opcje.TextBoxX_Keywords.Text
                merge.Producer = My.Settings.docProducer
                merge.Creator = My.Settings.docCreator

                merge.Draw(Target)
                Process.Start(System.IO.Path.GetFullPath(Target), Me.TopMost)
            Else
                SettingsFileWriter.ShowMessageDialog(Messages.txtNazwa_zajeta & "||" & Messages.txtPodaj_inna_nazwa_pliku, Messages.txtOstrzezenie, vbOKOnly, "", "", "?"c)
            End If
        End If
        ProgressBar.Value = 0
        Label_nazwa.Text = ""
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Settings are written to ImpositionHelper.LastOutputPath through Zapisz_ustawienia.
    ''' </summary>
    Private Sub SaveSettingsClick2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem_ZapiszUstawienia.Click
        Zapisz_ustawienia(ImpositionHelper.LastOutputPath)
    End Sub
    Private Sub ResetApplication(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem4.Click
        ' Nothing happens unless the dialog returns MsgBoxResult.Ok.
        If SettingsFileWriter.ShowMessageDialog(Messages.txt_KomunikatPrzedReset & vbCrLf & vbCrLf & Messages.txtKontynuowac, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = MsgBoxResult.Ok Then
            Try
                ' Only *.pdf files in the TEMP folder under BasePath are deleted. The first
                ' exception stops the remaining deletions, and its full text is shown.
                Dim fileList() As String = Directory.GetFiles(SettingsFileWriter.BasePath & "\TEMP", "*.pdf")

                For Each plik As String In fileList
                    File.Delete(plik)
                Next
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try

            ' The restart runs whether or not the deletion succeeded.
            System.Windows.Forms.Application.Restart()
        End If

    End Sub
    ''' <summary>
    ''' Every mark panel's switch is set to False and saved for the current set My.Settings.Zestaw.
    ''' The layout is recalculated once and the preview redrawn once.
    ''' </summary>
    Private Sub ResetMarkCheckboxes(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem5.Click
        ' zmiana_kolorow stays True while the switches change and is cleared before the single
        ' redraw.
        zmiana_kolorow = True
        My.Forms.Znaczniki_Netto.sb_NETTO.Value = False
        SettingsFileWriter.SaveNettoSettings(My.Settings.Zestaw, False)
        My.Forms.Znaczniki_Brutto.sb_BRUTTO.Value = False
        SettingsFileWriter.SaveBruttoSettings(My.Settings.Zestaw, False)
        My.Forms.Znaczniki_Falcowanie.sb_FALCOWANIE.Value = False
        SettingsFileWriter.SaveFoldingSettingsFile(My.Settings.Zestaw, False)
        My.Forms.Znaczniki_Marginesy.sb_MARGINESY.Value = False
        SettingsFileWriter.SaveMarginSettings(My.Settings.Zestaw, False)
        My.Forms.Znaczniki_Opis.sb_OPIS.Value = False
        SettingsFileWriter.SaveSettings(My.Settings.Zestaw, False)
        My.Forms.Znaczniki_Pasery.sb_PASERY.Value = False
        SettingsFileWriter.SavePaserySettings(My.Settings.Zestaw, False)
        My.Forms.Znaczniki_Paski.sb_PASKI.Value = False
        SettingsFileWriter.SaveNumberedSettingsFile(My.Settings.Zestaw, False)
        My.Forms.Znaczniki_Redukcja.sb_REDUKCJA.Value = False
        SettingsFileWriter.SaveReductionSettingsFile(My.Settings.Zestaw, False)
        My.Forms.Znaczniki_Sygnatura.sb_SYGNATURA.Value = False
        SettingsFileWriter.SaveOtherMarkSettings(My.Settings.Zestaw, False)
        My.Forms.Znaczniki_Wycinka.sb_WYCINKA.Value = False
        SettingsFileWriter.SaveSettings3(My.Settings.Zestaw, False)
        My.Forms.Znaczniki_Crop.sb_CROP.Value = False
        SettingsFileWriter.SaveCropSettingsFile(My.Settings.Zestaw, False)
        SettingsFileWriter.RecalculateLayout()
        zmiana_kolorow = False
        rysuj_ctp()
    End Sub
    ''' <summary>
    ''' When equal bleeds are ticked, the value of NUD_Sz_m is copied to NUD_Sg_m and NUD_Sd_m, and
    ''' those fields are locked.
    ''' </summary>
    Private Sub SyncEqualBleedsValuesM(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUD_Sz_m.ValueChanged
        If ChB_SpadyRowne_m.Checked Then
            ' IsRegistered is True only while the copies are assigned. Those assignments raise the
            ' other two fields' ValueChanged handlers.
            SettingsFileWriter.IsRegistered = True
            NUD_Sg_m.Value = NUD_Sz_m.Value
            NUD_Sd_m.Value = NUD_Sz_m.Value
            NUD_Sg_m.Enabled = False
            NUD_Sd_m.Enabled = False
            SettingsFileWriter.IsRegistered = False
        End If
        ' The recalculation runs on every change. The preview is redrawn only when
        ' ValidatePageCount passes.
        SettingsFileWriter.RecalculateLayout()
        If SheetLayout.ValidatePageCount() Then
            rysuj_ctp()
        End If
    End Sub
    ''' <summary>
    ''' NUD_Sw_m has no syncing, so each change recalculates and redraws when the page count is
    ''' valid.
    ''' </summary>
    Private Sub RefreshPreview(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUD_Sw_m.ValueChanged

        SettingsFileWriter.RecalculateLayout()
        If SheetLayout.ValidatePageCount() Then
            rysuj_ctp()
        End If
    End Sub
    Private Sub OnPreviewValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUD_Sg_m.ValueChanged

        ' With equal bleeds on, this change comes from the copy in SyncEqualBleedsValuesM, which
        ' recalculates itself. Skipping here avoids repeated redraws.
        If Not ChB_SpadyRowne_m.Checked Then
            SettingsFileWriter.RecalculateLayout()
            If SheetLayout.ValidatePageCount() Then
                rysuj_ctp()
            End If
        End If
    End Sub
    Private Sub NUD_Sd_m_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUD_Sd_m.ValueChanged

        ' Follows the same rule as the NUD_Sg_m handler: no work while equal bleeds are ticked.
        If Not ChB_SpadyRowne_m.Checked Then
            SettingsFileWriter.RecalculateLayout()
            If SheetLayout.ValidatePageCount() Then
                rysuj_ctp()
            End If


        End If
    End Sub
    Private Sub ApplyLanguageAndRestart(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem_Polski.Click
        ' The language is saved before Restart, so the restarted process reads the new value.
        My.Settings.AppLanguage = "pl-PL"
        My.Settings.Save()
        System.Windows.Forms.Application.Restart()
    End Sub
    Private Sub ApplyOtherLanguageAndRestart(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem_English.Click
        ' Works like the Polish option but stores "en".
        My.Settings.AppLanguage = "en"
        My.Settings.Save()
        System.Windows.Forms.Application.Restart()
    End Sub

End Class
End Namespace
