' Three button handlers that each merge the selected rows of the page table into one PDF, trimmed
' in a different way: the plain variant keeps the full source page, the 0-spad variant crops it to
' the trim area, and the 3mm-spad variant keeps a margin around the trim. Each handler follows the
' same steps: pick a file, reject a reserved name, wait until the output can be created, then
' build one DynamicPDF Page per selected row. Per-row sizes come from shared ImpositionHelper and
' SettingsFileWriter fields that TryReadPageGeometry is called to fill first.
' ImpositionHelper.CurrentPage is shared state, overwritten for every row before it is added to
' the MergeDocument.
Imports System.IO
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.Merger
Imports Imposition
Imports SettingsExport

Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm


    'Zapisywanie przycinanie wszystkie strony
    Private Sub Button_TrimOryginal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_TrimOryginal.Click
        Dim nazwapliku_check As String
        Dim zapisz As Boolean = True
        SaveFileDialog1.InitialDirectory = ImpositionHelper.SourceDirectory
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            nazwapliku_check = SaveFileDialog1.FileName
            ' The chosen full path is refused when Nazwa_wyjs_tmpl contains it; zapisz carries
            ' that result to the branch below, which writes the file or shows the warning.
            If ImpositionHelper.Nazwa_wyjs_tmpl.Contains(nazwapliku_check) = False Then
                zapisz = True
            Else
                zapisz = False
            End If

            If zapisz = True Then



                'sprawdza czy mozna konczyc prace z plikiem!
                Do Until ImpositionHelper.CanCreateOutputFile(nazwapliku_check)
                    ' CanCreateOutputFile is retried until it returns True; the only other way out
                    ' of the loop is FileLocked becoming True.
                    If ImpositionHelper.FileLocked = True Then
                        Exit Do
                    End If
                Loop

                ' On a locked file the handler starts the output folder and returns; the cursor
                ' and progress bar have not been changed yet, so nothing needs restoring.
                If ImpositionHelper.FileLocked = True Then
                    Process.Start(System.IO.Path.GetDirectoryName(nazwapliku_check), Me.TopMost)
                    Exit Sub
                End If


                Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                Dim counter As Integer = 1

                ProgressBar.Value = 0
                ' Value is raised once per selected row, so it reaches exactly this Maximum by the
                ' end of the loop.
                ProgressBar.Maximum = tabela.SelectedRows.Count
                ProgressBar.Text = Messages.txtLaczenie_stron

                Dim merge As New MergeDocument

                ' Rows are walked by index rather than through SelectedRows, so pages come out in
                ' grid order whatever order the rows were selected in.
                For counter = 0 To tabela.RowCount - 1
                    If tabela.Rows(counter).Selected = True Then
                        ProgressBar.Value += 1
                        Label_nazwa.Text = Messages.txtZapisuje_strone & ": " & (counter + 1) & " z " & tabela.SelectedRows.Count

                        ' Column 6 holds the source file; a selected row with an empty cell still
                        ' produces a page (a blank one below), so the output has one page per
                        ' selected row.
                        If tabela(6, counter).Value <> "" Then
                            ' Column 1 is the page number; Val reads its leading number and gives
                            ' 0 for non-numeric text. This call runs first because the lines below
                            ' size the page from shared ImpositionHelper fields and rotate it with
                            ' SettingsFileWriter.PageRotation, not from the row itself.
                            SettingsFileWriter.TryReadPageGeometry(CStr(tabela(6, counter).Value), CInt(Val(tabela(1, counter).Value)), True)

                            ' The page is ImageWidthMm by ImageHeightMm and the source page is
                            ' placed at 0,0 at scale 1, so the whole source is kept and only the
                            ' trim box marks the finished area inside it.
                            ImpositionHelper.CurrentPage = New Page(ImpositionHelper.ImageWidthMm, ImpositionHelper.ImageHeightMm, 0)
                            Dim pdf As New ImportedPageArea(CStr(tabela(6, counter).Value), CInt(Val(tabela(1, counter).Value)), 0, 0, 1.0F)
                            Dim dim_bleed = ImpositionHelper.CurrentPage.Dimensions
                            Dim [dim] As New ExtendedPageDimensions(dim_bleed.Edge, dim_bleed.Body)
                            ' The trim box is PrintMarginLeft wide and PrintMarginRight high,
                            ' offset by RegistrationSizeMm and FoldOffsetMm. Right and Bottom are
                            ' its far edges, e.g. Left 10 and width 500 give Right 510.
                            [dim].TrimBox.Width = ImpositionHelper.PrintMarginLeft
                            [dim].TrimBox.Height = ImpositionHelper.PrintMarginRight
                            [dim].TrimBox.Top = ImpositionHelper.FoldOffsetMm
                            [dim].TrimBox.Bottom = [dim].TrimBox.Top + ImpositionHelper.PrintMarginRight
                            [dim].TrimBox.Left = ImpositionHelper.RegistrationSizeMm
                            [dim].TrimBox.Right = [dim].TrimBox.Left + ImpositionHelper.PrintMarginLeft
                            ' The bleed box is the media box grown by 1 on every side, e.g. a
                            ' media box from 0 to 600 wide gives a bleed box from -1 to 601, 602
                            ' wide.
                            [dim].BleedBox.Width = [dim].MediaBox.Width + (1 * 2)
                            [dim].BleedBox.Height = [dim].MediaBox.Height + (1 * 2)
                            [dim].BleedBox.Left = [dim].MediaBox.Left - 1
                            [dim].BleedBox.Top = [dim].MediaBox.Top - 1
                            [dim].BleedBox.Right = [dim].MediaBox.Right + 1
                            [dim].BleedBox.Bottom = [dim].MediaBox.Bottom + 1
                            ' The new dimensions replace the page's own, and rotation is applied
                            ' after the content is added; both are set before the page joins the
                            ' merge.
                            ImpositionHelper.CurrentPage.Dimensions = [dim]
                            ImpositionHelper.CurrentPage.Elements.Add(pdf)
                            ImpositionHelper.CurrentPage.Rotate = SettingsFileWriter.PageRotation
                            merge.Pages.Add(ImpositionHelper.CurrentPage)
                        Else
                            ' Blank pages use the shared BlankPageWidth and BlankPageHeight, so
                            ' they match whatever those fields currently hold.
                            ImpositionHelper.CurrentPage = New Page(ImpositionHelper.BlankPageWidth, ImpositionHelper.BlankPageHeight, 0)
                            merge.Pages.Add(ImpositionHelper.CurrentPage) 'pusta strona
                        End If
                    End If
                Next

                ' Document metadata comes from the options form's text boxes and the application
                ' settings and must be set before Draw writes the file.
                merge.Author = Form_Opcje.TextBoxX_Autor.Text
                merge.Title = Form_Opcje.TextBoxX_Tytul.Text
                merge.Subject = Form_Opcje.TextBoxX_Temat.Text
                merge.Keywords = Form_Opcje.TextBoxX_Keywords.Text
                merge.Producer = My.Settings.docProducer
                merge.Creator = My.Settings.docCreator

                ' Draw writes the whole merged document to the chosen path, then the written file
                ' is started with Process.Start.
                merge.Draw(nazwapliku_check)
                Process.Start(IO.Path.GetFullPath(nazwapliku_check), Me.TopMost)
            Else
                ' Shown when the chosen path is already in Nazwa_wyjs_tmpl; nothing is written and
                ' the user can press the button again with another name.
                SettingsFileWriter.ShowMessageDialog(Messages.txtNazwa_zajeta & System.Environment.NewLine & Messages.txtPodaj_inna_nazwa_pliku, Messages.txtOstrzezenie, "OK", "", "", "?"c)
            End If
        End If
        ' Runs after a cancelled dialog and a refused name too, returning the progress bar, label
        ' and cursor to their idle state.
        ProgressBar.Value = 0
        Label_nazwa.Text = ""
        Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    'Zapisywanie przycinanie wszystkie strony 0 spad 
    Private Sub Button_TrimOryginal0Spad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_TrimOryginal0Spad.Click
        ' Same flow as the handler above; only the page geometry differs, cropping each page to
        ' the trim area with no margin around it.
        Dim nazwapliku_check As String
        Dim zapisz As Boolean = True
        SaveFileDialog1.InitialDirectory = ImpositionHelper.SourceDirectory
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            nazwapliku_check = SaveFileDialog1.FileName
            If ImpositionHelper.Nazwa_wyjs_tmpl.Contains(nazwapliku_check) = False Then
                zapisz = True
            Else
                zapisz = False
            End If

            If zapisz = True Then


                'sprawdza czy mozna konczyc prace z plikiem!
                Do Until ImpositionHelper.CanCreateOutputFile(nazwapliku_check)
                    If ImpositionHelper.FileLocked = True Then
                        Exit Do
                    End If
                Loop

                If ImpositionHelper.FileLocked = True Then
                    Process.Start(System.IO.Path.GetDirectoryName(nazwapliku_check), Me.TopMost)
                    Exit Sub
                End If

                Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                Dim counter As Integer = 1

                ProgressBar.Value = 0
                ProgressBar.Maximum = tabela.SelectedRows.Count
                ProgressBar.Text = Messages.txtLaczenie_stron

                Dim merge As New MergeDocument

                For counter = 0 To tabela.RowCount - 1

                    If tabela.Rows(counter).Selected = True Then
                        ProgressBar.Value += 1
                        Label_nazwa.Text = Messages.txtZapisuje_strone & ": " & (counter + 1) & " z " & tabela.SelectedRows.Count
                        If tabela(6, counter).Value <> "" Then
                            SettingsFileWriter.TryReadPageGeometry(CStr(tabela(6, counter).Value), CInt(Val(tabela(1, counter).Value)), True)
                            'tworzenie strony
                            ImpositionHelper.CurrentPage = New Page(ImpositionHelper.PrintMarginLeft, ImpositionHelper.PrintMarginRight, 0)
                            'malowanie na niej zawartosci z pliku
                            Dim pdf As New ImportedPageArea(CStr(tabela(6, counter).Value), CInt(Val(tabela(1, counter).Value)), -ImpositionHelper.RegistrationSizeMm, -ImpositionHelper.FoldLengthMm, 1.0F)
                            ' The page is exactly PrintMarginLeft by PrintMarginRight and the
                            ' source is drawn at (-RegistrationSizeMm, -FoldLengthMm), so the part
                            ' of the source starting at that offset lands at the page origin. E.g.
                            ' RegistrationSizeMm 10 and width 500 show source x from 10 to 510 and
                            ' cut away the rest.
                            Dim dim_bleed = ImpositionHelper.CurrentPage.Dimensions
                            Dim [dim] As New ExtendedPageDimensions(dim_bleed.Edge, dim_bleed.Body)
                            ' The trim box starts at 0,0 and has the page's own size, so trim and
                            ' media coincide.
                            [dim].TrimBox.Width = ImpositionHelper.PrintMarginLeft
                            [dim].TrimBox.Height = ImpositionHelper.PrintMarginRight
                            [dim].TrimBox.Top = 0
                            [dim].TrimBox.Bottom = [dim].TrimBox.Top + ImpositionHelper.PrintMarginRight
                            [dim].TrimBox.Left = 0
                            [dim].TrimBox.Right = [dim].TrimBox.Left + ImpositionHelper.PrintMarginLeft
                            ' As in the first handler, the bleed box is the media box grown by 1
                            ' on each side.
                            [dim].BleedBox.Width = [dim].MediaBox.Width + (1 * 2)
                            [dim].BleedBox.Height = [dim].MediaBox.Height + (1 * 2)
                            [dim].BleedBox.Left = [dim].MediaBox.Left - 1
                            [dim].BleedBox.Top = [dim].MediaBox.Top - 1
                            [dim].BleedBox.Right = [dim].MediaBox.Right + 1
                            [dim].BleedBox.Bottom = [dim].MediaBox.Bottom + 1
                            ImpositionHelper.CurrentPage.Dimensions = [dim]
                            ImpositionHelper.CurrentPage.Elements.Add(pdf)
                            ImpositionHelper.CurrentPage.Rotate = SettingsFileWriter.PageRotation
                            merge.Pages.Add(ImpositionHelper.CurrentPage)
                        Else
                            ' Rows without a source file still give a blank page in this variant,
                            ' sized from the shared blank-page fields.
                            ImpositionHelper.CurrentPage = New Page(ImpositionHelper.BlankPageWidth, ImpositionHelper.BlankPageHeight, 0)
                            merge.Pages.Add(ImpositionHelper.CurrentPage) 'pusta strona
                        End If
                    End If
                Next

                merge.Author = Form_Opcje.TextBoxX_Autor.Text
                merge.Title = Form_Opcje.TextBoxX_Tytul.Text
                merge.Subject = Form_Opcje.TextBoxX_Temat.Text
                merge.Keywords = Form_Opcje.TextBoxX_Keywords.Text
                merge.Producer = My.Settings.docProducer
                merge.Creator = My.Settings.docCreator

                ' The file is written only after every selected row has been added, then started
                ' as in the first handler.
                merge.Draw(nazwapliku_check)
                Process.Start(IO.Path.GetFullPath(nazwapliku_check), Me.TopMost)
            Else
                SettingsFileWriter.ShowMessageDialog(Messages.txtNazwa_zajeta & System.Environment.NewLine & Messages.txtPodaj_inna_nazwa_pliku, Messages.txtOstrzezenie, "OK", "", "", "?"c)
            End If

        End If
        ProgressBar.Value = 0
        Label_nazwa.Text = ""
        Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    'Zapisywanie przycinanie wszystkie strony 3mm spadu
    Private Sub Button_TrimOryginal3Spad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_TrimOryginal3Spad.Click
        ' Same flow again, but each page keeps a margin of 8.503937 around the trim area on every
        ' side.
        Dim nazwapliku_check As String
        Dim zapisz As Boolean = True
        SaveFileDialog1.InitialDirectory = ImpositionHelper.SourceDirectory
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            nazwapliku_check = SaveFileDialog1.FileName
            If ImpositionHelper.Nazwa_wyjs_tmpl.Contains(nazwapliku_check) = False Then
                zapisz = True
            Else
                zapisz = False
            End If

            If zapisz = True Then


                'sprawdza czy mozna konczyc prace z plikiem!
                Do Until ImpositionHelper.CanCreateOutputFile(nazwapliku_check)
                    If ImpositionHelper.FileLocked = True Then
                        Exit Do
                    End If
                Loop

                If ImpositionHelper.FileLocked = True Then
                    Process.Start(System.IO.Path.GetDirectoryName(nazwapliku_check), Me.TopMost)
                    Exit Sub
                End If

                Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                Dim counter As Integer = 1

                ProgressBar.Value = 0
                ProgressBar.Maximum = tabela.SelectedRows.Count
                ProgressBar.Text = Messages.txtLaczenie_stron

                Dim merge As New MergeDocument

                For counter = 0 To tabela.RowCount - 1
                    If tabela.Rows(counter).Selected = True Then
                        ProgressBar.Value += 1
                        Label_nazwa.Text = Messages.txtZapisuje_strone & ": " & (counter + 1) & " z " & tabela.SelectedRows.Count

                        If tabela(6, counter).Value <> "" Then
                            SettingsFileWriter.TryReadPageGeometry(CStr(tabela(6, counter).Value), CInt(Val(tabela(1, counter).Value)), True)

                            ' 8.503937007874015 is 3 × 72 / 25.4, 3 mm expressed in 1/72-inch PDF
                            ' units, and 17.00787401574803 is twice that, one margin per side.
                            ' E.g. PrintMarginLeft 500 gives a page 517.0079 wide.
                            ImpositionHelper.CurrentPage = New Page(ImpositionHelper.PrintMarginLeft + 17.00787401574803, ImpositionHelper.PrintMarginRight + 17.00787401574803, 0)
                            ' Drawing the source 8.5039 further in than in the 0-spad variant
                            ' leaves that strip of the source visible around the trim area. E.g.
                            ' RegistrationSizeMm 10 places the source at x -1.4961.
                            Dim pdf As New ImportedPageArea(CStr(tabela(6, counter).Value), CInt(Val(tabela(1, counter).Value)), -ImpositionHelper.RegistrationSizeMm + 8.503937007874015, -ImpositionHelper.FoldLengthMm + 8.503937007874015, 1.0F)

                            Dim dim_bleed = ImpositionHelper.CurrentPage.Dimensions
                            Dim [dim] As New ExtendedPageDimensions(dim_bleed.Edge, dim_bleed.Body)
                            [dim].TrimBox.Width = ImpositionHelper.PrintMarginLeft
                            [dim].TrimBox.Height = ImpositionHelper.PrintMarginRight
                            ' The trim box is inset by the same 8.503937 on the top and left and
                            ' keeps the trim size, so with width 500 it runs from 8.5039 to
                            ' 508.5039, leaving an equal strip on the far side.
                            [dim].TrimBox.Top = 8.503937F
                            [dim].TrimBox.Bottom = [dim].TrimBox.Top + ImpositionHelper.PrintMarginRight
                            [dim].TrimBox.Left = 8.503937F
                            [dim].TrimBox.Right = [dim].TrimBox.Left + ImpositionHelper.PrintMarginLeft
                            ' The bleed box again follows the enlarged media box plus 1 per side,
                            ' e.g. a page 517.0079 wide gives a bleed box 519.0079 wide.
                            [dim].BleedBox.Width = [dim].MediaBox.Width + (1 * 2)
                            [dim].BleedBox.Height = [dim].MediaBox.Height + (1 * 2)
                            [dim].BleedBox.Left = [dim].MediaBox.Left - 1
                            [dim].BleedBox.Top = [dim].MediaBox.Top - 1
                            [dim].BleedBox.Right = [dim].MediaBox.Right + 1
                            [dim].BleedBox.Bottom = [dim].MediaBox.Bottom + 1
                            ImpositionHelper.CurrentPage.Dimensions = [dim]
                            ImpositionHelper.CurrentPage.Elements.Add(pdf)
                            ImpositionHelper.CurrentPage.Rotate = SettingsFileWriter.PageRotation
                            merge.Pages.Add(ImpositionHelper.CurrentPage)
                        Else
                            ImpositionHelper.CurrentPage = New Page(ImpositionHelper.BlankPageWidth, ImpositionHelper.BlankPageHeight, 0)
                            merge.Pages.Add(ImpositionHelper.CurrentPage) 'pusta strona
                        End If


                    End If
                Next

                merge.Author = Form_Opcje.TextBoxX_Autor.Text
                merge.Title = Form_Opcje.TextBoxX_Tytul.Text
                merge.Subject = Form_Opcje.TextBoxX_Temat.Text
                merge.Keywords = Form_Opcje.TextBoxX_Keywords.Text
                merge.Producer = My.Settings.docProducer
                merge.Creator = My.Settings.docCreator

                ' Metadata is set above and the file is drawn once after the loop, then started.
                merge.Draw(nazwapliku_check)
                Process.Start(IO.Path.GetFullPath(nazwapliku_check), Me.TopMost)
            Else
                SettingsFileWriter.ShowMessageDialog(Messages.txtNazwa_zajeta & System.Environment.NewLine & Messages.txtPodaj_inna_nazwa_pliku, Messages.txtOstrzezenie, "OK", "", "", "?"c)
            End If
        End If
        ' Runs on every path that reaches the end of the handler, including a cancelled dialog and
        ' a refused name.
        ProgressBar.Value = 0
        Label_nazwa.Text = ""
        Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

End Class
End Namespace
