' Converts every image of the chosen kinds in one folder into its own single-page PDF written next
' to the source file, with the page sized from the image's pixel size and resolution. The user
' picks a folder with Button_Otworz_Click, and ButtonX_Wykonaj_Click then walks the files format
' by format. The form-level fields carry state between handlers: m_folder is set by the folder
' picker, and stop_button is set by the Escape key handler and polled inside the conversion loop.
' The progress bar's visibility also drives the spinner and the layout.
Imports ceTe.DynamicPDF
Imports System.IO
Imports SettingsExport
Imports Imposition


Namespace Impozycjoner
Public Class Generator_PDF_z_Bitmap

    Dim il As Integer = 0
    ''' <summary>
    ''' An empty string means no folder has been picked yet, and the conversion refuses to start in
    ''' that case.
    ''' </summary>
    Dim m_folder As String = ""
    ''' <summary>
    ''' This is set by Escape in the KeyDown handler and read between files during a run. It is
    ''' cleared when a run starts and again when the user declines to abort.
    ''' </summary>
    Dim stop_button As Boolean = False
    Dim iip As ceTe.DynamicPDF.Merger.ImportedPageArea
    Dim FormLoaded As Boolean = False
    Private Sub Generator_PDF_z_Bitmap_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then stop_button = True
    End Sub

    Private Sub Generator_PDF_z_Bitmap_Load(sender As Object, e As EventArgs) Handles Me.Load

        SettingsFileWriter.ApplyTheme(Me)
        ' The progress text turns white for interface colour settings 1 and 4 and black for every
        ' other value.
        If My.Settings.KolorInterfejsu = 1 Or My.Settings.KolorInterfejsu = 4 Then
            ProgressBar_Postep.BackgroundStyle.TextColor = System.Drawing.Color.White
        Else
            ProgressBar_Postep.BackgroundStyle.TextColor = System.Drawing.Color.Black
        End If

        CloseOnFinishSwitch.Value = False
        ProgressBar_Postep.Maximum = 1
        ProgressBar_Postep.Value = 0
        ProgressBar_Postep.Text = ""
        ProgressBar_Postep.Visible = False
        Button_Otworz.Text = txtOtworz
        m_folder = ""
        BmpSwitch.Value = False
        GifSwitch.Value = False
        JpgSwitch.Value = False
        PNG.Value = False
        TifSwitch.Value = False
        ResolutionInput.Value = 300

    End Sub

    Private Sub ProgressBar_Postep_VisibleChanged(sender As Object, e As EventArgs) Handles ProgressBar_Postep.VisibleChanged

        ' The spinner and the filled layout follow the progress bar's visibility, so showing or
        ' hiding the bar is the only switch needed to mark a run as active.
        If ProgressBar_Postep.Visible Then
            ProgressLayout.Dock = DockStyle.Fill
            ProgressSpinner.Visible = True
            ProgressSpinner.IsRunning = True
        Else
            ProgressLayout.Dock = DockStyle.None
            ProgressSpinner.Visible = False
            ProgressSpinner.IsRunning = False
        End If
    End Sub

    Private Sub ButtonX_Wykonaj_Click(sender As Object, e As EventArgs) Handles ButtonX_Wykonaj.Click


        ' With no CancelButton, Escape reaches the KeyDown handler as a stop request instead of
        ' clicking ButtonX_Anuluj. Every exit path below puts the cancel button back.
        Me.CancelButton = Nothing

        'sprawdz czy jest folder
        If m_folder = "" Then
            SettingsFileWriter.ShowMessageDialog(txtWskaz_folder_z_bitmapami, txtKomunikat, , "", "", "i"c)
            Me.CancelButton = ButtonX_Anuluj
            Exit Sub
        End If

        ' A switch set to True excludes its format. Because the checks are joined with And, this
        ' message appears only when all six formats are excluded at once.
        If BmpSwitch.Value And GifSwitch.Value And JpgSwitch.Value And PNG.Value And TifSwitch.Value And Jp2Switch.Value Then
            SettingsFileWriter.ShowMessageDialog(txtWybierz_jeden_format, txtKomunikat, , "", "", "?"c)
            Me.CancelButton = ButtonX_Anuluj
            Exit Sub
        End If





        'pobierz liste plikow
        Dim pliki_gif As String() = Directory.GetFiles(m_folder, "*.gif")
        Dim pliki_bmp As String() = Directory.GetFiles(m_folder, "*.bmp")
        Dim pliki_jpg As String() = Directory.GetFiles(m_folder, "*.jpg")
        Dim pliki_jp2 As String() = Directory.GetFiles(m_folder, "*.jp2")
        Dim pliki_png As String() = Directory.GetFiles(m_folder, "*.png")
        Dim pliki_tif As String() = Directory.GetFiles(m_folder, "*.tif")

        Dim pliki As String()
        pliki = pliki_bmp
        Dim i As Integer


        ' The maximum counts only the files of formats that are not excluded. Each one adds one
        ' step, so Value can reach exactly this number.
        ProgressBar_Postep.Maximum = 0
        If GifSwitch.Value = False Then
            ProgressBar_Postep.Maximum += pliki_gif.GetLength(0)
        End If
        If BmpSwitch.Value = False Then
            ProgressBar_Postep.Maximum += pliki_bmp.GetLength(0)
        End If
        If JpgSwitch.Value = False Then
            ProgressBar_Postep.Maximum += pliki_jpg.GetLength(0)
        End If
        If Jp2Switch.Value = False Then
            ProgressBar_Postep.Maximum += pliki_jp2.GetLength(0)
        End If
        If PNG.Value = False Then
            ProgressBar_Postep.Maximum += pliki_png.GetLength(0)
        End If
        If TifSwitch.Value = False Then
            ProgressBar_Postep.Maximum += pliki_tif.GetLength(0)
        End If

        ' The folder holds no file of any included format, so the run stops before the progress
        ' bar is shown.
        If ProgressBar_Postep.Maximum = 0 Then
            SettingsFileWriter.ShowMessageDialog(txtWskaz_inny_folder, txtKomunikat, , "", "", "i"c)
            ProgressBar_Postep.Visible = False
            ProgressBar_Postep.Value = 0
            ProgressBar_Postep.Text = ""
            Me.Cursor = Cursors.Default
            Me.CancelButton = ButtonX_Anuluj
            Exit Sub
        End If
        ProgressBar_Postep.Visible = True
        stop_button = False
        Cursor.Current = Cursors.WaitCursor


        ' The formats are processed in the fixed order gif, bmp, jpg, jp2, png, tif. The catch
        ' block relies on i = 5 meaning PNG.
        For i = 1 To 6

            ' The array is reset on every pass so that an excluded format loops over nothing.
            ' Without the reset, the previous format's files would be converted again.
            pliki = New String() {}
            If i = 1 And GifSwitch.Value = False Then pliki = pliki_gif
            If i = 2 And BmpSwitch.Value = False Then pliki = pliki_bmp
            If i = 3 And JpgSwitch.Value = False Then pliki = pliki_jpg
            If i = 4 And Jp2Switch.Value = False Then pliki = pliki_jp2
            If i = 5 And PNG.Value = False Then pliki = pliki_png
            If i = 6 And TifSwitch.Value = False Then pliki = pliki_tif

            For Each pliczek As String In pliki

                ' A new document for each file makes every image its own one-page PDF.
                Dim doc As New ceTe.DynamicPDF.Document

                ' DoEvents lets the Escape key press be handled while the loop runs. A result of 1
                ' from the dialog means the user confirmed the abort.
                Application.DoEvents()
                If stop_button Then
                    If SettingsFileWriter.ShowMessageDialog(txtPrzerwac_dzialanie_modulu, txtKomunikat, txtTak, txtNie, "", "?"c) = 1 Then
                        ProgressBar_Postep.Visible = False
                        ProgressBar_Postep.Value = 0
                        ProgressBar_Postep.Text = ""
                        Me.Cursor = Cursors.Default
                        Me.CancelButton = ButtonX_Anuluj
                        Exit Sub
                    Else
                        stop_button = False
                    End If
                End If

                ' The step is counted before conversion, so files that fail still advance the bar.
                ProgressBar_Postep.Value += 1
                ProgressBar_Postep.Text = txtTrwa_konwertowanie_plikow & " " & """" & txtESC & """"
                Me.Refresh()

                Try

                    Dim img As New ceTe.DynamicPDF.PageElements.Image(ceTe.DynamicPDF.Imaging.ImageData.GetImage(pliczek), 0, 0)
                    Dim rh As Integer = ResolutionInput.Value
                    Dim rv As Integer = ResolutionInput.Value
                    ' With the switch off, the resolution stored in the image is used instead of
                    ' the typed value.
                    If ResolutionSwitch.Value = False Then
                        rh = CInt(img.HorizontalDpi)
                        rv = CInt(img.VerticalDpi)
                    End If
                    img.ScaleX = 1
                    img.ScaleY = 1

                    ' The page size is the pixel count divided by the resolution, times 72.281143.
                    ' For example, 3000 px at 300 dpi gives 3000 / 300 * 72.281143 = 722.81 units.
                    Dim page As New Page(CSng(img.Width / rh * 72.281143), CSng(img.Height / rv * 72.281143), 0)
                    ' The image is stretched to the page's exact size, so it fills the page with
                    ' no margin.
                    img.Width = page.Dimensions.Width
                    img.Height = page.Dimensions.Height

                    page.Elements.Add(img)

                    doc.Pages.Add(page)


                    ' The output name is the full source path plus ".pdf", e.g. C:\scans\a.png
                    ' becomes C:\scans\a.png.pdf. The loop retries
                    ' until the file can be created or ImpositionHelper reports it locked.
                    Do Until ImpositionHelper.CanCreateOutputFile(Path.GetFullPath(pliczek) & ".pdf")
                        If ImpositionHelper.FileLocked Then Exit Do
                    Loop
                    ' Exit For leaves only this format's file list. Conversion then continues with
                    ' the next format.
                    If ImpositionHelper.FileLocked Then Exit For

                    doc.Producer = My.Settings.docProducer
                    doc.Creator = My.Settings.docCreator
                    ' Each empty field on the options form falls back to the source path with
                    ' separators replaced by "_" plus ".pdf".
                    If Form_Opcje.TextBoxX_Autor.Text <> "" Then
                        doc.Author = Form_Opcje.TextBoxX_Autor.Text
                    Else
                        doc.Author = Replace(Path.GetFullPath(pliczek), Path.DirectorySeparatorChar, "_") & ".pdf"
                    End If

                    If Form_Opcje.TextBoxX_Tytul.Text <> "" Then
                        doc.Title = Form_Opcje.TextBoxX_Tytul.Text
                    Else
                        doc.Title = Replace(Path.GetFullPath(pliczek), Path.DirectorySeparatorChar, "_") & ".pdf"
                    End If

                    If Form_Opcje.TextBoxX_Temat.Text <> "" Then
                        doc.Subject = Form_Opcje.TextBoxX_Temat.Text
                    Else
                        doc.Subject = Replace(Path.GetFullPath(pliczek), Path.DirectorySeparatorChar, "_") & ".pdf"
                    End If

                    If Form_Opcje.TextBoxX_Keywords.Text <> "" Then
                        doc.Keywords = Form_Opcje.TextBoxX_Keywords.Text
                    Else
                        doc.Keywords = Replace(Path.GetFullPath(pliczek), Path.DirectorySeparatorChar, "_") & ".pdf"
                    End If
                    ' The file is written under the same name that CanCreateOutputFile was just
                    ' checked with.
                    doc.Draw(Path.GetFullPath(pliczek) & ".pdf")

                    Me.Refresh()
                Catch ex As Exception
                    ' Any failure while loading or writing the file shows a message and skips to
                    ' the next file. A PNG that fails with the interlace error gets its own
                    ' message.
                    If i = 5 And Err.Description = "Invalid interlace value." Then
                        SettingsFileWriter.ShowMessageDialog(txtPlik & " " & Path.GetFileName(pliczek) & " " & txtPNG_przeplot1, txtKomunikat, , "", "", "!"c)
                    Else
                        SettingsFileWriter.ShowMessageDialog(txtPlik & " " & Path.GetFileName(pliczek) & " " & txtWystapil_blad1, txtKomunikat, , "", "", "?"c)
                    End If

                End Try
            Next
        Next
        ProgressBar_Postep.Visible = False
        ProgressBar_Postep.Text = ""
        ProgressBar_Postep.Value = 0

        ' When the run finishes, the source folder, which now holds the new PDFs, is opened. It is
        ' opened even if some files failed.
        Process.Start(m_folder, CStr(Me.TopMost))
        Me.Cursor = Cursors.Default
        ' The form closes only when CloseOnFinishSwitch is on. Otherwise it stays open for another
        ' run.
        If CloseOnFinishSwitch.Value Then Me.Close()
        Me.CancelButton = ButtonX_Anuluj
    End Sub

    Private Sub Button_Otworz_Click(sender As Object, e As EventArgs) Handles Button_Otworz.Click
        If FolderDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            m_folder = FolderDialog.SelectedPath
            ' The button shows the chosen path, passed through ShortenMiddle with a limit of 48.
            Button_Otworz.Text = SettingsFileWriter.ShortenMiddle(m_folder, 48)
        End If
    End Sub

 
    Private Sub SB_Rozdzielczosc_ValueChanged(sender As Object, e As EventArgs) Handles ResolutionSwitch.ValueChanged
        ' The typed resolution field is shown only while the switch is on, which is the same case
        ' in which the conversion loop uses it.
        ResolutionInput.Visible = ResolutionSwitch.Value
        If ResolutionInput.Visible Then ResolutionInput.Focus()
    End Sub
End Class
End Namespace
