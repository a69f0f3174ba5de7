' Interleaves the pages of a main PDF with pages of a second insert PDF and saves the merged
' result next to the main file. The two open buttons store each file's processed path and page
' count. The start button checks that both files are chosen, then runs one of two passes depending
' on the sb_StronyPrzekladki switch. Each pass draws every output page as its own temporary
' one-page PDF under SettingsFileWriter.BasePath, records the paths in Sciezki_plikow in output
' order, merges them with a MergeDocument, sets metadata, deletes the temporaries and opens the
' folder and the result. Page sizes and rotation come through shared ImpositionHelper and
' SettingsFileWriter fields that TryReadPageGeometry refills, so geometry is read immediately
' before each page is built, and Escape raises a flag that the loops poll through DoEvents.
Imports DevComponents.DotNetBar, System.IO, Imposition, SettingsExport
Namespace Impozycjoner
Public Class Dodatkowe_Przekladacz
    ''' <summary>
    ''' Cancel flag raised by Escape in KeyDown and polled after DoEvents in every page, merge and
    ''' delete loop; when the user answers No to the prompt it is cleared again, so the loop carries
    ''' on.
    ''' </summary>
    Dim Przerwane As Boolean = False
    ''' <summary>
    ''' Paths returned by ImpositionHelper.ProcessInputFile for the two files; an empty string means
    ''' no file is chosen, and Button_Przeloz_Click refuses to start in that case.
    ''' </summary>
    Dim Sciezka_plik_glowny As String = ""
    Dim Sciezka_plik_przekladki As String = ""
    ''' <summary>
    ''' Page count of the main file, parsed from PageCountText when it is opened; it bounds every
    ''' page loop and sizes the temporary-path array.
    ''' </summary>
    Dim Stron_plik_glowny As Integer
    Dim Stron_plik_przekladki As Integer
    Dim rot_plik_glowny As Boolean = False
    ''' <summary>
    ''' Imported page areas for the current main page and insert page, replaced for every page
    ''' before being added to that page's document.
    ''' </summary>
    Dim RozmiarA4_Gl As ceTe.DynamicPDF.Merger.ImportedPageArea
    Dim RozmiarA4_Pr As ceTe.DynamicPDF.Merger.ImportedPageArea
    ''' <summary>
    ''' Width and height of the insert page as last read; the 180-degree placement uses them both as
    ''' size and as its anchor point.
    ''' </summary>
    Dim a4_H_B As Single
    Dim a4_H_H As Single
    ''' <summary>
    ''' Temporary file paths in final page order, used from index 1; index 0 stays empty, and empty
    ''' slots are skipped when merging. Each pass resizes it with ReDim before filling it.
    ''' </summary>
    Dim Sciezki_plikow(0) As String

    ''' <summary>
    ''' Escape only raises the flag; the running loop notices it at its next DoEvents call and asks
    ''' whether to stop.
    ''' </summary>
    Private Sub Przeloz_Form_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Przerwane = True
        End If

    End Sub
    ''' <summary>
    ''' Puts the form in its idle state: no files chosen, progress area collapsed with the spinner
    ''' stopped, and the single-page mode off with its page picker hidden.
    ''' </summary>
    Private Sub Przeloz_Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SettingsFileWriter.ApplyTheme(Me)
        ' Light progress-bar text for interface colour settings 1 and 4, dark text for every other
        ' value.
        If My.Settings.KolorInterfejsu = 1 Or My.Settings.KolorInterfejsu = 4 Then
            ProgressBar_Postep.BackgroundStyle.TextColor = Color.White
        Else
            ProgressBar_Postep.BackgroundStyle.TextColor = Color.Black
        End If
        TLP.Dock = DockStyle.None
        CP.Visible = False
        CP.IsRunning = False
        ' While idle, Escape closes the form; each pass clears CancelButton so that during a run
        ' Escape only raises the cancel flag.
        Me.CancelButton = ButtonX_Anuluj
        Przerwane = False
        ProgressBar_Postep.BackColor = Me.BackColor
        ' Placeholder range until a pass sets Maximum to the main file's page count.
        ProgressBar_Postep.Maximum = 1
        ProgressBar_Postep.Value = 0
        ProgressBar_Postep.Text = ""
        GroupPanel1.Text = Messages.txtPDF_przetwarzany & ":"
        GroupPanel2.Text = Messages.txtPrzekladka & ":"
        Button_Otworz1.Text = Messages.txtOtworz
        Button_Otworz2.Text = Messages.txtOtworz
        Sciezka_plik_glowny = ""
        Sciezka_plik_przekladki = ""
        ' The picker starts at page 1 and is hidden because the switch starts off.
        Me.NUD_StronPrzekladki.Value = 1
        Me.sb_StronyPrzekladki.Value = False
        Me.tlp_StronyPrzekladki.Visible = Me.sb_StronyPrzekladki.Value
        Me.Refresh()
    End Sub

    Private Sub ButtonX_Anuluj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Close()
    End Sub
    ''' <summary>
    ''' Splits on commas and returns the last piece, so "a,b,c" gives "c", text without a comma
    ''' comes back whole, and "a," gives an empty string.
    ''' </summary>
    Function Prawy_przecinek(ByVal txt As String) As String
        Dim txt_split() As String = txt.Split(","c)
        Prawy_przecinek = txt_split(txt_split.GetUpperBound(0))
    End Function

    ''' <summary>
    ''' Both files must be chosen first; each missing one shows a message and stops.
    ''' </summary>
    Private Sub Button_Przeloz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Przeloz.Click
        If Sciezka_plik_glowny = "" Then SettingsFileWriter.ShowMessageDialog(Messages.txtWybierz_plik_do_przekladania, Messages.txtKomunikat, "OK", "", "", "!"c) : Exit Sub
        If Sciezka_plik_przekladki = "" Then SettingsFileWriter.ShowMessageDialog(Messages.txtWybierz_plik_przekladki, Messages.txtKomunikat, "OK", "", "", "!"c) : Exit Sub
        ' The output path is the main file's folder plus its name without extension. The check is
        ' retried until it succeeds, and it gives up as soon as FileLocked reports the file is
        ' held.
        Do Until ImpositionHelper.CanCreateOutputFile(Path.GetDirectoryName(Sciezka_plik_glowny) & "\" & Path.GetFileNameWithoutExtension(Sciezka_plik_glowny) & "")
            If ImpositionHelper.FileLocked Then Exit Sub
        Loop
        If Not (ImpositionHelper.FileLocked) Then
            ' Switch on inserts one chosen insert page after every main page; switch off pairs
            ' main page q with insert page q.
            If sb_StronyPrzekladki.Value = True Then
                Przeloz_Pojedynczo()
            End If
            If sb_StronyPrzekladki.Value = False Then
                Przeloz_Zbiorowo()
            End If
            ' Restores Escape-to-close once the pass returns, including when it stopped early.
            Me.CancelButton = ButtonX_Anuluj
        End If
    End Sub
    ''' <summary>
    ''' Collective mode: for each main page q it writes one temporary file for main page q and,
    ''' while q is within the insert's page count, a second one for insert page q. It then merges
    ''' all of them in counter order.
    ''' </summary>
    Sub Przeloz_Zbiorowo()
        Me.CancelButton = Nothing
        Dim numerek_glowny As Integer = 1
        Dim numerek_przekladki As Integer = 1
        Dim Sciezka_tmp As String = ""
        Dim i_string As String = ""
        Przerwane = False
        ProgressBar_Postep.Visible = True
        ProgressBar_Postep.Value = 0
        Dim doc As New ceTe.DynamicPDF.Document
        Dim ile_razem As Integer = 0
        ' ile_razem is the total number of temporary files. With 5 main and 3 insert pages it is 5
        ' + 3 = 8, giving M1 I1 M2 I2 M3 I3 M4 M5. With 3 main and 5 insert pages it is 3 × 2 = 6,
        ' and insert pages 4 and 5 are not used.
        If Stron_plik_glowny <= Me.NUD_StronPrzekladki.MaxValue Then ile_razem = Stron_plik_glowny * 2
        If Stron_plik_glowny > Me.NUD_StronPrzekladki.MaxValue Then ile_razem = Stron_plik_glowny + Me.NUD_StronPrzekladki.MaxValue

        ' ReDim to ile_razem gives slots 0 to ile_razem, so the 1-based counter fits.
        ReDim Sciezki_plikow(ile_razem)
        ProgressBar_Postep.Maximum = Stron_plik_glowny
        'DODAWANIE STRON DO PLIKU TYMCZASOWEGO
        For q = 1 To Stron_plik_glowny
            ' A fresh Document for every page, because each one is drawn to its own one-page
            ' temporary file.
            doc = New ceTe.DynamicPDF.Document
            ProgressBar_Postep.Value = q
            ProgressBar_Postep.Text = Messages.txtStrona & " " & q & ": " & Messages.txtESC
            System.Windows.Forms.Application.DoEvents()
            If Przerwane Then
                If SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_dzialanie_modulu, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 1 Then
                    ProgressBar_Postep.Value = 0
                    ProgressBar_Postep.Text = ""
                    ProgressBar_Postep.Visible = False
                    Exit Sub
                End If
                Przerwane = False
            End If

            numerek_glowny = q
            Sciezka_tmp = Sciezka_plik_glowny
            ' Reads page q's geometry into the shared fields. A rotated page is replaced by a
            ' turned copy from Wykonaj_plik_rotate, whose page 1 is used, and geometry is re-read
            ' from that copy so the sizes below match what is imported.
            SettingsFileWriter.TryReadPageGeometry(Sciezka_plik_glowny, q, True)
            If SettingsFileWriter.PageRotation <> 0 Then
                Sciezka_tmp = Form_PasekWykonaj.Wykonaj_plik_rotate(Sciezka_plik_glowny, q)
                numerek_glowny = 1
                SettingsFileWriter.TryReadPageGeometry(Sciezka_tmp, numerek_glowny, False)
            End If

            ' The new page takes the image width and height just read for this page.
            Dim page As New ceTe.DynamicPDF.Page(ImpositionHelper.ImageWidthMm, ImpositionHelper.ImageHeightMm, 0.0F)
            Dim pageDimensions As ceTe.DynamicPDF.PageDimensions = page.Dimensions
            Dim Rozmiar As New ceTe.DynamicPDF.ExtendedPageDimensions(pageDimensions.Edge, pageDimensions.Body)
            ' The trim box is PrintMarginLeft wide and PrintMarginRight high, starting at
            ' (RegistrationSizeMm, FoldOffsetMm). Right and Bottom are kept equal to the start
            ' plus that size.
            Rozmiar.TrimBox.Width = ImpositionHelper.PrintMarginLeft
            Rozmiar.TrimBox.Height = ImpositionHelper.PrintMarginRight
            Rozmiar.TrimBox.Top = ImpositionHelper.FoldOffsetMm
            Rozmiar.TrimBox.Bottom = Rozmiar.TrimBox.Top + ImpositionHelper.PrintMarginRight
            Rozmiar.TrimBox.Left = ImpositionHelper.RegistrationSizeMm
            Rozmiar.TrimBox.Right = Rozmiar.TrimBox.Left + ImpositionHelper.PrintMarginLeft
            ' Bleed box is the media box grown by 1 on every side: a media box from 0 to 595 wide
            ' gives a bleed box from -1 to 596, width 597.
            Rozmiar.BleedBox.Width = Rozmiar.MediaBox.Width + 2
            Rozmiar.BleedBox.Height = Rozmiar.MediaBox.Height + 2
            Rozmiar.BleedBox.Left = Rozmiar.MediaBox.Left - 1
            Rozmiar.BleedBox.Top = Rozmiar.MediaBox.Top - 1
            Rozmiar.BleedBox.Right = Rozmiar.MediaBox.Right + 1
            Rozmiar.BleedBox.Bottom = Rozmiar.MediaBox.Bottom + 1
            page.Dimensions = Rozmiar
            ' The main page is imported at the origin at scale 1, then set to the full page size.
            RozmiarA4_Gl = New ceTe.DynamicPDF.Merger.ImportedPageArea(Sciezka_tmp, numerek_glowny, 0F, 0F, 1.0F)
            RozmiarA4_Gl.Width = ImpositionHelper.ImageWidthMm
            RozmiarA4_Gl.Height = ImpositionHelper.ImageHeightMm
            page.Elements.Add(RozmiarA4_Gl)
            doc.Pages.Add(page)
            ' Counter zero-padded to as many digits as ile_razem has. With ile_razem 12, counter 3
            ' becomes "03", and the file is named main-name-03 in BasePath.
            i_string = numerek_przekladki
            If Len(CStr(Val(numerek_przekladki))) < Len(CStr(Val(ile_razem))) Then
                Dim i_iter As Integer = 0
                Dim i_str As String = ""
                For i_iter = 1 To Len(CStr(Val(ile_razem))) - Len(CStr(Val(numerek_przekladki)))
                    i_str = i_str & "0"
                Next
                i_string = i_str & i_string
            End If
            ' Waits until the temporary name can be written. A lock ends the pass and resets the
            ' progress bar and cursor.
            Do Until ImpositionHelper.CanCreateOutputFile(SettingsFileWriter.BasePath & "\" & Path.GetFileNameWithoutExtension(Sciezka_plik_glowny) & "-" & i_string & "")
                If ImpositionHelper.FileLocked Then
                    ProgressBar_Postep.Visible = False
                    ProgressBar_Postep.Text = ""
                    ProgressBar_Postep.Value = 0
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            Loop
            ' Catches the case where the wait loop ended with FileLocked still set.
            If ImpositionHelper.FileLocked Then
                ProgressBar_Postep.Visible = False
                ProgressBar_Postep.Text = ""
                ProgressBar_Postep.Value = 0
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            doc.Draw(SettingsFileWriter.BasePath & "\" & Path.GetFileNameWithoutExtension(Sciezka_plik_glowny) & "-" & i_string & "")
            ' The path goes into the slot of the same counter, so array order is output order.
            Sciezki_plikow(numerek_przekladki) = SettingsFileWriter.BasePath & "\" & Path.GetFileNameWithoutExtension(Sciezka_plik_glowny) & "-" & i_string & ""
            numerek_przekladki = numerek_przekladki + 1
            ' The insert page is added only while q does not exceed the insert's page count, which
            ' is stored as the picker's MaxValue when the insert is opened.
            If q <= NUD_StronPrzekladki.MaxValue Then
                doc = New ceTe.DynamicPDF.Document
                Sciezka_tmp = Sciezka_plik_przekladki
                numerek_glowny = q
                SettingsFileWriter.TryReadPageGeometry(Sciezka_plik_przekladki, q, True)
                If SettingsFileWriter.PageRotation <> 0 Then
                    Sciezka_tmp = Form_PasekWykonaj.Wykonaj_plik_rotate(Sciezka_plik_przekladki, q)
                    ' numerek_glowny also serves as the insert's page index: 1 in the turned copy.
                    numerek_glowny = 1
                    SettingsFileWriter.TryReadPageGeometry(Sciezka_tmp, 1, False)
                End If
                ' Saves the insert page size read just above for the placement below.
                a4_H_B = ImpositionHelper.ImageWidthMm
                a4_H_H = ImpositionHelper.ImageHeightMm
                Dim page2 As New ceTe.DynamicPDF.Page(ImpositionHelper.ImageWidthMm, ImpositionHelper.ImageHeightMm, 0.0F)
                Dim pageDimensions2 As ceTe.DynamicPDF.PageDimensions = page2.Dimensions
                Dim Rozmiar2 As New ceTe.DynamicPDF.ExtendedPageDimensions(pageDimensions2.Edge, pageDimensions2.Body)
                ' Unturned inserts get the same trim box as main pages. Turned inserts keep the
                ' trim size but start it at (RegistrationOffsetMm, FoldLengthMm).
                If Not CheckBox_180.Value Then
                    Rozmiar2.TrimBox.Width = ImpositionHelper.PrintMarginLeft
                    Rozmiar2.TrimBox.Height = ImpositionHelper.PrintMarginRight
                    Rozmiar2.TrimBox.Top = ImpositionHelper.FoldOffsetMm
                    Rozmiar2.TrimBox.Bottom = Rozmiar2.TrimBox.Top + ImpositionHelper.PrintMarginRight
                    Rozmiar2.TrimBox.Left = ImpositionHelper.RegistrationSizeMm
                    Rozmiar2.TrimBox.Right = Rozmiar2.TrimBox.Left + ImpositionHelper.PrintMarginLeft
                Else
                    Rozmiar2.TrimBox.Width = ImpositionHelper.PrintMarginLeft
                    Rozmiar2.TrimBox.Height = ImpositionHelper.PrintMarginRight
                    Rozmiar2.TrimBox.Top = ImpositionHelper.FoldLengthMm
                    Rozmiar2.TrimBox.Bottom = Rozmiar2.TrimBox.Top + ImpositionHelper.PrintMarginRight
                    Rozmiar2.TrimBox.Left = ImpositionHelper.RegistrationOffsetMm
                    Rozmiar2.TrimBox.Right = Rozmiar2.TrimBox.Left + ImpositionHelper.PrintMarginLeft
                End If
                Rozmiar2.BleedBox.Width = Rozmiar2.MediaBox.Width + 2
                Rozmiar2.BleedBox.Height = Rozmiar2.MediaBox.Height + 2
                Rozmiar2.BleedBox.Left = Rozmiar2.MediaBox.Left - 1
                Rozmiar2.BleedBox.Top = Rozmiar2.MediaBox.Top - 1
                Rozmiar2.BleedBox.Right = Rozmiar2.MediaBox.Right + 1
                Rozmiar2.BleedBox.Bottom = Rozmiar2.MediaBox.Bottom + 1
                page2.Dimensions = Rozmiar2

                ' A turned insert is anchored at the point (width, height) instead of 0,0 and
                ' given Angle 180, so after turning it covers the same page rectangle upside down.
                If CheckBox_180.Value Then
                    RozmiarA4_Pr = New ceTe.DynamicPDF.Merger.ImportedPageArea(Sciezka_tmp, numerek_glowny, a4_H_B, a4_H_H, 1.0F)
                    RozmiarA4_Pr.Width = a4_H_B
                    RozmiarA4_Pr.Height = a4_H_H
                    RozmiarA4_Pr.Angle = 180
                End If
                If CheckBox_180.Value = False Then
                    RozmiarA4_Pr = New ceTe.DynamicPDF.Merger.ImportedPageArea(Sciezka_tmp, numerek_glowny, 0.0F, 0, 1.0F)
                    RozmiarA4_Pr.Width = a4_H_B
                    RozmiarA4_Pr.Height = a4_H_H
                    RozmiarA4_Pr.Angle = 0
                End If
                page2.Dimensions = Rozmiar2
                page2.Elements.Add(RozmiarA4_Pr)
                doc.Pages.Add(page2)
                ' Same zero-padding as for the main page, using the counter already advanced past
                ' the main page.
                i_string = numerek_przekladki
                If Len(CStr(Val(numerek_przekladki))) < Len(CStr(Val(ile_razem))) Then
                    Dim i_iter As Integer = 0
                    Dim i_str As String = ""
                    For i_iter = 1 To Len(CStr(Val(ile_razem))) - Len(CStr(Val(numerek_przekladki)))
                        i_str = i_str & "0"
                    Next
                    i_string = i_str & i_string
                End If
                Do Until ImpositionHelper.CanCreateOutputFile(SettingsFileWriter.BasePath & "\" & Path.GetFileNameWithoutExtension(Sciezka_plik_glowny) & "-" & i_string & "")
                    If ImpositionHelper.FileLocked Then
                        ProgressBar_Postep.Visible = False
                        ProgressBar_Postep.Text = ""
                        ProgressBar_Postep.Value = 0
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If
                Loop
                If ImpositionHelper.FileLocked Then
                    ProgressBar_Postep.Visible = False
                    ProgressBar_Postep.Text = ""
                    ProgressBar_Postep.Value = 0
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                doc.Draw(SettingsFileWriter.BasePath & "\" & Path.GetFileNameWithoutExtension(Sciezka_plik_glowny) & "-" & i_string & "")
                Sciezki_plikow(numerek_przekladki) = SettingsFileWriter.BasePath & "\" & Path.GetFileNameWithoutExtension(Sciezka_plik_glowny) & "-" & i_string & ""
                numerek_przekladki = numerek_przekladki + 1
            End If
        Next
        ' Merge phase: appends temporary files 1 to ile_razem in index order, and empty slots are
        ' skipped.
        Dim i As Integer = 0
        ProgressBar_Postep.Text = Messages.txtCzekaj_trwa_laczenie_plikow & ": " & Messages.txtESC
        Dim t As New ceTe.DynamicPDF.Merger.MergeDocument
        For i = 1 To ile_razem
            System.Windows.Forms.Application.DoEvents()
            If Przerwane Then
                If SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_dzialanie_modulu, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 1 Then
                    ProgressBar_Postep.Visible = False
                    ProgressBar_Postep.Value = 0
                    ProgressBar_Postep.Text = ""
                    Me.Cursor = Cursors.Default
                    Me.CancelButton = ButtonX_Anuluj
                    Exit Sub

                End If
                Przerwane = False
            End If
            ' The progress bar follows the merge index.
            ProgressBar_Postep.Value = i + 1
            Me.Refresh()
            If Not Sciezki_plikow(i) = Nothing Then
                Dim mergePDF As New ceTe.DynamicPDF.Merger.PdfDocument(Sciezki_plikow(i))
                t.Append(mergePDF)
            End If
        Next

        ' Same output path that Button_Przeloz_Click checked before the pass.
        Dim SciezkaPDF As String = Nothing
        SciezkaPDF = Path.GetDirectoryName(Sciezka_plik_glowny) & "\" & Path.GetFileNameWithoutExtension(Sciezka_plik_glowny) & ""
        ' If the output is locked, the wait loop stops and the pass ends before anything is
        ' written.
        Do Until ImpositionHelper.CanCreateOutputFile(SciezkaPDF)
            If ImpositionHelper.FileLocked Then Exit Do
        Loop
        If ImpositionHelper.FileLocked Then Exit Sub
        ' Producer and creator come from settings. Author, title, subject and keywords come from
        ' the options form, or fall back to the output file name when a box is blank.
        t.Producer = My.Settings.docProducer
        t.Creator = My.Settings.docCreator
        If Not Form_Opcje.TextBoxX_Autor.Text = "" Then
            t.Author = Form_Opcje.TextBoxX_Autor.Text
        Else
            t.Author = Path.GetFileName(SciezkaPDF)
        End If
        If Not Form_Opcje.TextBoxX_Tytul.Text = "" Then
            t.Title = Form_Opcje.TextBoxX_Tytul.Text
        Else
            t.Title = Path.GetFileName(SciezkaPDF)
        End If
        If Not Form_Opcje.TextBoxX_Temat.Text = "" Then
            t.Subject = Form_Opcje.TextBoxX_Temat.Text
        Else
            t.Subject = Path.GetFileName(SciezkaPDF)
        End If
        If Not Form_Opcje.TextBoxX_Keywords.Text = "" Then
            t.Keywords = Form_Opcje.TextBoxX_Keywords.Text
        Else
            t.Keywords = Path.GetFileName(SciezkaPDF)
        End If
        Dim o As Exception
        ' Writes only if the merge produced pages. A failure shows an error and ends the pass
        ' before the temporary files are deleted.
        If t.Pages.Count > 0 Then
            ProgressBar_Postep.Text = Messages.txtCzekaj_zapisywanie_pliku & "... "
            ProgressBar_Postep.Value = 0
            Try
                t.Draw(SciezkaPDF)
            Catch o
                ProgressBar_Postep.Visible = False
                ProgressBar_Postep.Text = ""
                ProgressBar_Postep.Value = 0
                SettingsFileWriter.ShowMessageDialog(Messages.txtProgram_nie_moze_polaczyc1, Messages.txtBlad, "OK", "", "", "!"c)
                Me.Cursor = Cursors.Default
                Me.CancelButton = ButtonX_Anuluj
                Exit Sub
            End Try
        End If
        ' Deletes the temporary files in slot order. Escape can stop this loop too, and the files
        ' not yet reached are kept.
        For i = 1 To ile_razem
            System.Windows.Forms.Application.DoEvents()
            If Przerwane Then
                If SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_dzialanie_modulu, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 1 Then
                    ProgressBar_Postep.Visible = False
                    ProgressBar_Postep.Text = ""
                    ProgressBar_Postep.Value = 0
                    Me.Cursor = Cursors.Default
                    Me.CancelButton = ButtonX_Anuluj
                    Exit Sub
                End If
                Przerwane = False
            End If
            ProgressBar_Postep.Text = Messages.txtCzekaj_trwa_usuwanie & ": " & Messages.txtESC
            If IO.File.Exists(Sciezki_plikow(i)) Then
                IO.File.Delete(Sciezki_plikow(i))
            End If
        Next
        ' Opens the containing folder, then the result file, through the shell.
        System.Diagnostics.Process.Start(Path.GetDirectoryName(SciezkaPDF), Me.TopMost)
        System.Diagnostics.Process.Start(SciezkaPDF, Me.TopMost)
        ProgressBar_Postep.Value = 0
        ProgressBar_Postep.Text = ""
        Cursor.Current = System.Windows.Forms.Cursors.Default
        ' Re-enables the inputs and the start button, and closes the form when ChB_Zamknij is
        ' checked.
        Me.GroupPanel1.Enabled = True
        Me.GroupPanel2.Enabled = True
        Me.Button_Przeloz.Enabled = True
        ProgressBar_Postep.Visible = False
        If ChB_Zamknij.Value Then Me.Close()
    End Sub

    ''' <summary>
    ''' Single mode: the insert page chosen in the picker is drawn once to BasePath\-1. Each main
    ''' page is drawn to its own temporary file, and the -1 path is listed after every main page, so
    ''' the output has twice the main page count.
    ''' </summary>
    Sub Przeloz_Pojedynczo()
        Me.CancelButton = Nothing
        Dim numerek_glowny As Integer = 1
        ' Starts as the chosen insert page, and becomes 1 if a turned copy is used.
        Dim numerek_przekladki As Integer = Me.NUD_StronPrzekladki.Value
        Dim Sciezka_przekladki As String = Sciezka_plik_przekladki
        Przerwane = False
        ProgressBar_Postep.Visible = True
        ProgressBar_Postep.Value = 0

        Dim doc As New ceTe.DynamicPDF.Document
        Dim ile_razem As Integer = 0

        ' Geometry of the chosen insert page; a rotated page is replaced by page 1 of a turned
        ' copy, as in collective mode.
        SettingsFileWriter.TryReadPageGeometry(Sciezka_plik_przekladki, Me.NUD_StronPrzekladki.Value, True)
        If SettingsFileWriter.PageRotation <> 0 Then
            Sciezka_przekladki = Form_PasekWykonaj.Wykonaj_plik_rotate(Sciezka_plik_przekladki, Me.NUD_StronPrzekladki.Value)
            numerek_przekladki = 1
            SettingsFileWriter.TryReadPageGeometry(Sciezka_przekladki, numerek_przekladki, False)
        End If

        a4_H_B = ImpositionHelper.ImageWidthMm
        a4_H_H = ImpositionHelper.ImageHeightMm

        Dim page2 As New ceTe.DynamicPDF.Page(ImpositionHelper.ImageWidthMm, ImpositionHelper.ImageHeightMm, 0.0F)
        Dim pageDimensions2 As ceTe.DynamicPDF.PageDimensions = page2.Dimensions
        Dim Rozmiar2 As New ceTe.DynamicPDF.ExtendedPageDimensions(pageDimensions2.Edge, pageDimensions2.Body)
        ' Trim box rules match the insert branch of collective mode: the same size, started at the
        ' alternative origin when turned.
        If Not CheckBox_180.Value Then
            Rozmiar2.TrimBox.Width = ImpositionHelper.PrintMarginLeft
            Rozmiar2.TrimBox.Height = ImpositionHelper.PrintMarginRight
            Rozmiar2.TrimBox.Top = ImpositionHelper.FoldOffsetMm
            Rozmiar2.TrimBox.Bottom = Rozmiar2.TrimBox.Top + ImpositionHelper.PrintMarginRight
            Rozmiar2.TrimBox.Left = ImpositionHelper.RegistrationSizeMm
            Rozmiar2.TrimBox.Right = Rozmiar2.TrimBox.Left + ImpositionHelper.PrintMarginLeft
        Else
            Rozmiar2.TrimBox.Width = ImpositionHelper.PrintMarginLeft
            Rozmiar2.TrimBox.Height = ImpositionHelper.PrintMarginRight
            Rozmiar2.TrimBox.Top = ImpositionHelper.FoldLengthMm
            Rozmiar2.TrimBox.Bottom = Rozmiar2.TrimBox.Top + ImpositionHelper.PrintMarginRight
            Rozmiar2.TrimBox.Left = ImpositionHelper.RegistrationOffsetMm
            Rozmiar2.TrimBox.Right = Rozmiar2.TrimBox.Left + ImpositionHelper.PrintMarginLeft
        End If
        Rozmiar2.BleedBox.Width = Rozmiar2.MediaBox.Width + 2
        Rozmiar2.BleedBox.Height = Rozmiar2.MediaBox.Height + 2
        Rozmiar2.BleedBox.Left = Rozmiar2.MediaBox.Left - 1
        Rozmiar2.BleedBox.Top = Rozmiar2.MediaBox.Top - 1
        Rozmiar2.BleedBox.Right = Rozmiar2.MediaBox.Right + 1
        Rozmiar2.BleedBox.Bottom = Rozmiar2.MediaBox.Bottom + 1
        page2.Dimensions = Rozmiar2

        ' Same corner anchoring for a 180-degree turn as in collective mode.
        If CheckBox_180.Value Then
            RozmiarA4_Pr = New ceTe.DynamicPDF.Merger.ImportedPageArea(Sciezka_przekladki, numerek_przekladki, a4_H_B, a4_H_H, 1.0F)
            RozmiarA4_Pr.Width = a4_H_B
            RozmiarA4_Pr.Height = a4_H_H
            RozmiarA4_Pr.Angle = 180
        End If
        If CheckBox_180.Value = False Then
            RozmiarA4_Pr = New ceTe.DynamicPDF.Merger.ImportedPageArea(Sciezka_przekladki, numerek_przekladki, 0.0F, 0, 1.0F)
            RozmiarA4_Pr.Width = a4_H_B
            RozmiarA4_Pr.Height = a4_H_H
            RozmiarA4_Pr.Angle = 0
        End If

        page2.Elements.Add(RozmiarA4_Pr)
        doc.Pages.Add(page2)

        ' Fixed name for the single insert file, written before the main loop and listed in every
        ' even slot.
        Do Until ImpositionHelper.CanCreateOutputFile(SettingsFileWriter.BasePath & "\-1")
            If ImpositionHelper.FileLocked Then
                ProgressBar_Postep.Visible = False
                ProgressBar_Postep.Text = ""
                ProgressBar_Postep.Value = 0
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        Loop
        If ImpositionHelper.FileLocked Then
            ProgressBar_Postep.Visible = False
            ProgressBar_Postep.Text = ""
            ProgressBar_Postep.Value = 0
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        doc.Draw(SettingsFileWriter.BasePath & "\-1")

        ' Slots 1 to 2N: odd slots hold main pages, even slots hold the shared insert file. For N
        ' = 3: 1 M1, 2 -1, 3 M2, 4 -1, 5 M3, 6 -1.
        ReDim Sciezki_plikow(Stron_plik_glowny * 2)

        ProgressBar_Postep.Maximum = Stron_plik_glowny

        For i_glowny = 1 To Stron_plik_glowny

            doc = New ceTe.DynamicPDF.Document
            ProgressBar_Postep.Value = i_glowny
            ProgressBar_Postep.Text = Messages.txtStrona & " " & i_glowny & ": " & Messages.txtESC
            System.Windows.Forms.Application.DoEvents()

            If Przerwane Then
                If SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_dzialanie_modulu, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 1 Then
                    ProgressBar_Postep.Value = 0
                    ProgressBar_Postep.Text = ""
                    ProgressBar_Postep.Visible = False
                    Exit Sub
                End If
                Przerwane = False
            End If

            ' numerek_przekladki and Sciezka_przekladki are reused here for the main page's index
            ' and path, which may be a turned copy.
            numerek_przekladki = i_glowny
            Sciezka_przekladki = Sciezka_plik_glowny

            SettingsFileWriter.TryReadPageGeometry(Sciezka_plik_glowny, i_glowny, True)
            If SettingsFileWriter.PageRotation <> 0 Then
                Sciezka_przekladki = Form_PasekWykonaj.Wykonaj_plik_rotate(Sciezka_plik_glowny, i_glowny)
                numerek_przekladki = 1
                SettingsFileWriter.TryReadPageGeometry(Sciezka_przekladki, numerek_przekladki, False)
            End If


            Dim page As New ceTe.DynamicPDF.Page(ImpositionHelper.ImageWidthMm, ImpositionHelper.ImageHeightMm, 0.0F)
            Dim pageDimensions As ceTe.DynamicPDF.PageDimensions = page.Dimensions
            Dim Rozmiar As New ceTe.DynamicPDF.ExtendedPageDimensions(pageDimensions.Edge, pageDimensions.Body)
            Rozmiar.TrimBox.Width = ImpositionHelper.PrintMarginLeft
            Rozmiar.TrimBox.Height = ImpositionHelper.PrintMarginRight
            Rozmiar.TrimBox.Top = ImpositionHelper.FoldOffsetMm
            Rozmiar.TrimBox.Bottom = Rozmiar.TrimBox.Top + ImpositionHelper.PrintMarginRight
            Rozmiar.TrimBox.Left = ImpositionHelper.RegistrationSizeMm
            Rozmiar.TrimBox.Right = Rozmiar.TrimBox.Left + ImpositionHelper.PrintMarginLeft
            Rozmiar.BleedBox.Width = Rozmiar.MediaBox.Width + 2
            Rozmiar.BleedBox.Height = Rozmiar.MediaBox.Height + 2
            Rozmiar.BleedBox.Left = Rozmiar.MediaBox.Left - 1
            Rozmiar.BleedBox.Top = Rozmiar.MediaBox.Top - 1
            Rozmiar.BleedBox.Right = Rozmiar.MediaBox.Right + 1
            Rozmiar.BleedBox.Bottom = Rozmiar.MediaBox.Bottom + 1
            page.Dimensions = Rozmiar
            RozmiarA4_Gl = New ceTe.DynamicPDF.Merger.ImportedPageArea(Sciezka_przekladki, numerek_przekladki, 0.0F, 0, 1.0F)
            RozmiarA4_Gl.Width = ImpositionHelper.ImageWidthMm
            RozmiarA4_Gl.Height = ImpositionHelper.ImageHeightMm
            page.Elements.Add(RozmiarA4_Gl)
            doc.Pages.Add(page)
            ' Pads only when i_glowny has fewer digits than the page count, adding zeros up to the
            ' digit count of twice the page count. With 10 pages, page 3 becomes "03"; with 50
            ' pages, page 7 becomes "007" and page 12 stays "12".
            Dim i_string As String = i_glowny
            If Len(CStr(Val(i_glowny))) < Len(CStr(Val(Stron_plik_glowny))) Then
                Dim i_iter As Integer = 0
                Dim i_str As String = ""
                For i_iter = 1 To Len(CStr(Val(Stron_plik_glowny * 2))) - Len(CStr(Val(i_glowny)))
                    i_str = i_str & "0"
                Next
                i_string = i_str & i_string
            End If
            Do Until ImpositionHelper.CanCreateOutputFile(SettingsFileWriter.BasePath & "\" & Path.GetFileNameWithoutExtension(Sciezka_plik_glowny) & "-" & i_string & "")
                If ImpositionHelper.FileLocked Then
                    ProgressBar_Postep.Visible = False
                    ProgressBar_Postep.Text = ""
                    ProgressBar_Postep.Value = 0
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            Loop

            If ImpositionHelper.FileLocked Then
                ProgressBar_Postep.Visible = False
                ProgressBar_Postep.Text = ""
                ProgressBar_Postep.Value = 0
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            doc.Draw(SettingsFileWriter.BasePath & "\" & Path.GetFileNameWithoutExtension(Sciezka_plik_glowny) & "-" & i_string & "")
            ' numerek_glowny is the slot counter in this mode: it starts at 1 and advances by two
            ' per main page, once for the main file and once for the insert.
            Sciezki_plikow(numerek_glowny) = SettingsFileWriter.BasePath & "\" & Path.GetFileNameWithoutExtension(Sciezka_plik_glowny) & "-" & i_string & ""
            numerek_glowny = numerek_glowny + 1
            Sciezki_plikow(numerek_glowny) = SettingsFileWriter.BasePath & "\-1"
            numerek_glowny = numerek_glowny + 1
        Next
        Dim i As Integer = 0
        ProgressBar_Postep.Text = Messages.txtCzekaj_trwa_laczenie_plikow & ": " & Messages.txtESC
        Dim t As New ceTe.DynamicPDF.Merger.MergeDocument
        ' The merge covers all 2N slots, so the -1 file is appended after every main page.
        For i = 1 To Stron_plik_glowny * 2
            System.Windows.Forms.Application.DoEvents()
            If Przerwane Then
                If SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_dzialanie_modulu, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 1 Then
                    ProgressBar_Postep.Visible = False
                    ProgressBar_Postep.Value = 0
                    ProgressBar_Postep.Text = ""
                    Me.Cursor = Cursors.Default
                    Me.CancelButton = ButtonX_Anuluj
                    Exit Sub

                End If
                Przerwane = False
            End If
            ProgressBar_Postep.Value = i + 1
            Me.Refresh()
            If Not Sciezki_plikow(i) = Nothing Then
                Dim mergePDF As New ceTe.DynamicPDF.Merger.PdfDocument(Sciezki_plikow(i))
                t.Append(mergePDF)
            End If
        Next

        Dim SciezkaPDF As String = Nothing
        ' Same output path that Button_Przeloz_Click checked before the pass.
        SciezkaPDF = Path.GetDirectoryName(Sciezka_plik_glowny) & "\" & Path.GetFileNameWithoutExtension(Sciezka_plik_glowny) & ""
        Do Until ImpositionHelper.CanCreateOutputFile(SciezkaPDF)
            If ImpositionHelper.FileLocked Then Exit Do
        Loop
        If ImpositionHelper.FileLocked Then Exit Sub
        ' Metadata follows the same settings-or-file-name rules as in collective mode.
        t.Producer = My.Settings.docProducer
        t.Creator = My.Settings.docCreator
        If Not Form_Opcje.TextBoxX_Autor.Text = "" Then
            t.Author = Form_Opcje.TextBoxX_Autor.Text
        Else
            t.Author = Path.GetFileName(SciezkaPDF)
        End If
        If Not Form_Opcje.TextBoxX_Tytul.Text = "" Then
            t.Title = Form_Opcje.TextBoxX_Tytul.Text
        Else
            t.Title = Path.GetFileName(SciezkaPDF)
        End If
        If Not Form_Opcje.TextBoxX_Temat.Text = "" Then
            t.Subject = Form_Opcje.TextBoxX_Temat.Text
        Else
            t.Subject = Path.GetFileName(SciezkaPDF)
        End If
        If Not Form_Opcje.TextBoxX_Keywords.Text = "" Then
            t.Keywords = Form_Opcje.TextBoxX_Keywords.Text
        Else
            t.Keywords = Path.GetFileName(SciezkaPDF)
        End If
        Dim o As Exception
        If t.Pages.Count > 0 Then
            ProgressBar_Postep.Text = Messages.txtCzekaj_zapisywanie_pliku & "... "
            ProgressBar_Postep.Value = 0
            Try
                t.Draw(SciezkaPDF)
            Catch o
                ProgressBar_Postep.Visible = False
                ProgressBar_Postep.Text = ""
                ProgressBar_Postep.Value = 0
                SettingsFileWriter.ShowMessageDialog(Messages.txtProgram_nie_moze_polaczyc1, Messages.txtBlad, "OK", "", "", "!"c)
                Me.Cursor = Cursors.Default
                Me.CancelButton = ButtonX_Anuluj
                Exit Sub
            End Try
        End If
        ' The shared -1 file is deleted at the first even slot; later slots that name it fail the
        ' Exists check and are skipped.
        For i = 1 To Stron_plik_glowny * 2
            System.Windows.Forms.Application.DoEvents()
            If Przerwane Then
                If SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_dzialanie_modulu, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 1 Then
                    ProgressBar_Postep.Visible = False
                    ProgressBar_Postep.Text = ""
                    ProgressBar_Postep.Value = 0
                    Me.Cursor = Cursors.Default
                    Me.CancelButton = ButtonX_Anuluj
                    Exit Sub
                End If
                Przerwane = False
            End If
            ProgressBar_Postep.Text = Messages.txtCzekaj_trwa_usuwanie & ": " & Messages.txtESC
            If IO.File.Exists(Sciezki_plikow(i)) Then
                IO.File.Delete(Sciezki_plikow(i))
            End If
        Next
        ' Opens the containing folder, then the result file, through the shell.
        System.Diagnostics.Process.Start(Path.GetDirectoryName(SciezkaPDF), Me.TopMost)
        System.Diagnostics.Process.Start(SciezkaPDF, Me.TopMost)
        ProgressBar_Postep.Value = 0
        ProgressBar_Postep.Text = ""
        Cursor.Current = System.Windows.Forms.Cursors.Default
        Me.GroupPanel1.Enabled = True
        Me.GroupPanel2.Enabled = True
        Me.Button_Przeloz.Enabled = True
        ProgressBar_Postep.Visible = False
        If ChB_Zamknij.Value Then Me.Close()
    End Sub


    ''' <summary>
    ''' ProcessInputFile returns the path to use, or an empty string. On success, the page count is
    ''' parsed from PageCountText, and the button shows the path shortened to 48 characters.
    ''' </summary>
    Private Sub Button_Otworz1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Otworz1.Click
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Sciezka_plik_glowny = ImpositionHelper.ProcessInputFile(OpenFileDialog1.FileName, 0, False)
            If Not Sciezka_plik_glowny = "" Then
                GroupPanel1.Text = Messages.txtPDF_przetwarzany & ": " & ImpositionHelper.PageCountText
                Stron_plik_glowny = CInt(ImpositionHelper.PageCountText)
            End If
            Button_Otworz1.Text = SettingsFileWriter.ShortenMiddle(Sciezka_plik_glowny, 48)
        End If
    End Sub

    ''' <summary>
    ''' The insert's page count becomes the picker's upper limit, which collective mode also uses as
    ''' the insert page count; the picker is reset to page 1.
    ''' </summary>
    Private Sub Button_Otworz2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Otworz2.Click
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Sciezka_plik_przekladki = ImpositionHelper.ProcessInputFile(OpenFileDialog1.FileName, 0, False)
            If Not Sciezka_plik_przekladki = "" Then
                GroupPanel2.Text = Messages.txtPrzekladka & ": " & ImpositionHelper.PageCountText
                NUD_StronPrzekladki.MaxValue = CInt(ImpositionHelper.PageCountText)
                NUD_StronPrzekladki.Value = 1
            End If
            Button_Otworz2.Text = SettingsFileWriter.ShortenMiddle(Sciezka_plik_przekladki, 48)
        End If
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Close()
    End Sub

    ''' <summary>
    ''' Ties the spinner and the layout fill to the progress bar's visibility, so every place that
    ''' hides the bar also stops the spinner.
    ''' </summary>
    Private Sub ProgressBar_Postep_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProgressBar_Postep.VisibleChanged
        If ProgressBar_Postep.Visible = True Then
            TLP.Dock = DockStyle.Fill
            CP.Visible = True
            CP.IsRunning = True
        Else
            TLP.Dock = DockStyle.None
            CP.Visible = False
            CP.IsRunning = False
        End If
    End Sub

    Private Sub ButtonX_Anuluj_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX_Anuluj.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' The page picker is visible only while the single-page switch is on.
    ''' </summary>
    Private Sub sb_StronyPrzekladki_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sb_StronyPrzekladki.ValueChanged
        tlp_StronyPrzekladki.Visible = sb_StronyPrzekladki.Value
    End Sub
End Class
End Namespace
