' Duplicates pages of a chosen PDF and merges them back into one file saved beside the source with
' SettingsFileWriter.PendingText added to its name. The user picks a file, which sets Plik_PDF and
' the page count, then may give a page range. The duplicate button validates input, fills the
' per-page flag array Strony_Powielic and calls Powiel. Powiel writes one numbered temporary PDF
' per source page, where flagged pages are repeated nud_LicznikPowielen.Value times, then merges
' those files in page order, saves the result, deletes the temporaries and opens the folder and
' the output. Pressing Escape sets Przerwanie, which Powiel polls once per page.
Imports ceTe.DynamicPDF
Imports System.IO
Imports Imposition
Imports SettingsExport

Namespace Impozycjoner
Public Class Dodatkowe_Powielacz
    ''' <summary>
    ''' Set by Escape in KeyDown and read once per page in Powiel; Powiel resets it at start and
    ''' after the user chooses to continue.
    ''' </summary>
    Private Przerwanie As Boolean = False
    Private Plik_PDF As String
    ''' <summary>
    ''' Joined between directory and file name in every output and temporary path built below.
    ''' </summary>
    Private Const d2 As String = "\"
    Dim Strona_Zeskalowana As Integer
    Dim Window_Width As Single
    Dim Window_Height As Single

    Dim WybranyZakres As Boolean = False
    ''' <summary>
    ''' One flag per source page, indexed from 1, so element 0 is never read; resized in
    ''' Button_Obroc_Click before each run.
    ''' </summary>
    Dim Strony_Powielic() As Boolean = New Boolean(1) {}
    Public Break_OB As Boolean

    Private Strona_PDF As Page

    Private Sub Dodatkowe_Powielacz_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Przerwanie = True
        End If
    End Sub

    ''' <summary>
    ''' Resets the form to its idle state: no file chosen, range mode off, progress hidden and
    ''' Cancel wired to the close button.
    ''' </summary>
    Private Sub Dodatkowe_Powielacz_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SettingsFileWriter.ApplyTheme(Me)
        ' Interface colour values 1 and 4 get white progress text; every other value gets black.
        If My.Settings.KolorInterfejsu = 1 Or My.Settings.KolorInterfejsu = 4 Then
            ProgressBar_Postep.BackgroundStyle.TextColor = System.Drawing.Color.White
        Else
            ProgressBar_Postep.BackgroundStyle.TextColor = System.Drawing.Color.Black
        End If
        Me.CancelButton = ButtonX_Anuluj
        ProgressBar_Postep.Maximum = 1
        ProgressBar_Postep.Value = 0
        ProgressBar_Postep.Text = ""
        ' Setting Visible fires ProgressBar_Postep_VisibleChanged, which also hides the busy
        ' indicator and undocks the layout.
        ProgressBar_Postep.Visible = False
        ProgressLayout.Dock = DockStyle.None
        BusyIndicator.Visible = False
        BusyIndicator.IsRunning = False
        Przerwanie = False
        SB_ZakresStron.Value = False
        GroupPanel3.Text = Messages.txtPDF_przetwarzany & ": ..."
        Plik_PDF = ""
        TextBox_Zakres.Text = ""
        Button_Otworz.Text = Messages.txtOtworz
    End Sub

    ''' <summary>
    ''' Entry point for a run: needs a chosen file, waits for the output path to become writable,
    ''' checks the range text, builds the page flags and calls Powiel.
    ''' </summary>
    Private Sub Button_Obroc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Obroc.Click

        If Plik_PDF = "" Then
            SettingsFileWriter.ShowMessageDialog(Messages.txtWybierz_plik_do_przetworzenia, Messages.txtKomunikat, , "", "", "!"c)
            Exit Sub
        End If
        ' PendingText is read here once and used as the name suffix for the final file and every
        ' temporary file.
        SettingsFileWriter.PendingText = Dodatkowe_Opcje.tb_Powielacz.Text

        ' Repeats the check until the output path can be created; if the helper reports a locked
        ' file the run is dropped without a message.
        Do Until ImpositionHelper.CanCreateOutputFile(Path.GetDirectoryName(Plik_PDF) & d2 & Path.GetFileNameWithoutExtension(Plik_PDF) & SettingsFileWriter.PendingText & ".pdf")
            If ImpositionHelper.FileLocked = True Then
                Exit Sub
            End If
        Loop

        If Not ImpositionHelper.FileLocked = True Then

            Dim i As Integer
            If SB_ZakresStron.Value = True Then
                ' Length compared with Nothing is compared with 0, so this catches an empty range
                ' box.
                If TextBox_Zakres.Text.Length = Nothing Then
                    SettingsFileWriter.ShowMessageDialog(Messages.txtPodaj_numery_stron_do_obrocenia, Messages.txtKomunikat, , "", "", "?"c)
                    Exit Sub
                Else
                    For i = 1 To TextBox_Zakres.Text.Length
                        ' Only digits, '-', ',' and ';' pass; for "1-3,5" every character passes,
                        ' while "1 3" stops at the space and the dialog names the offending
                        ' character.
                        If Mid(TextBox_Zakres.Text, i, 1) = "1" Or Mid(TextBox_Zakres.Text, i, 1) = "2" Or Mid(TextBox_Zakres.Text, i, 1) = "3" Or Mid(TextBox_Zakres.Text, i, 1) = "4" Or Mid(TextBox_Zakres.Text, i, 1) = "5" Or Mid(TextBox_Zakres.Text, i, 1) = "6" _
                        Or Mid(TextBox_Zakres.Text, i, 1) = "7" Or Mid(TextBox_Zakres.Text, i, 1) = "8" Or Mid(TextBox_Zakres.Text, i, 1) = "9" Or Mid(TextBox_Zakres.Text, i, 1) = "0" Or Mid(TextBox_Zakres.Text, i, 1) = "-" Or Mid(TextBox_Zakres.Text, i, 1) = "," Or Mid(TextBox_Zakres.Text, i, 1) = ";" Then
                        Else
                            SettingsFileWriter.ShowMessageDialog(Messages.txtNiedozwolony_znak_w_definicji_zakresu & ";" & Mid(TextBox_Zakres.Text, i, 1), Messages.txtKomunikat, , "", "", "!"c)
                            Exit Sub
                        End If
                    Next
                End If
            End If
            ReDim Strony_Powielic(0)
            ' A ReDim without Preserve gives a fresh all-False array of PageCountText + 1 items,
            ' so pages not flagged below stay False; for 10 pages, indices 0 to 10.
            ReDim Strony_Powielic(CInt(ImpositionHelper.PageCountText))
            If SB_ZakresStron.Value = False Then
                ' Without a range every page from 1 to the count is flagged for duplication.
                For i = 1 To CInt(ImpositionHelper.PageCountText)
                    Strony_Powielic(i) = True
                Next

                Powiel()

                ProgressBar_Postep.Visible = False
            Else
                ' ParsePageRanges fills the flags from the range text; when it returns False,
                ' Powiel is skipped and nothing is written.
                If SettingsFileWriter.ParsePageRanges(TextBox_Zakres.Text, Strony_Powielic) Then
                    Powiel()
                End If
                ProgressBar_Postep.Visible = False
            End If
            ' Powiel clears CancelButton while it runs, and its normal exit does not restore it,
            ' so it is put back here.
            Me.CancelButton = ButtonX_Anuluj
        End If
    End Sub

    ''' <summary>
    ''' Builds and merges the output for the file in Plik_PDF using the flags in Strony_Powielic,
    ''' which must be sized to the page count first.
    ''' </summary>
    Public Sub Powiel()
        ' With no CancelButton, Escape no longer clicks ButtonX_Anuluj while work runs, so it can
        ' reach the interrupt flag; the error exits below restore it.
        Me.CancelButton = Nothing

        ' Holds the temporary file path written for each source page, indexed from 1 like the
        ' flags; merge and cleanup both walk it.
        Dim Page_Powielony() As String
        ReDim Page_Powielony(CInt(ImpositionHelper.PageCountText))
        Dim i As Integer
        i = CInt(ImpositionHelper.PageCountText)
        Dim Breed As Single
        Dim Hight As Single

        Przerwanie = False

        ProgressBar_Postep.Visible = True
        ProgressBar_Postep.Value = 0
        ProgressBar_Postep.Maximum = i

        Me.Refresh()

        For i = 1 To CInt(ImpositionHelper.PageCountText)
            ' Lets the form handle the Escape key and repaint between pages, because the loop runs
            ' on the UI thread.
            Application.DoEvents()
            If Przerwanie = True Then
                ' A dialog result of 1 stops here; temporary files already written for earlier
                ' pages are left in place. Any other result resumes.
                If SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_dzialanie_modulu, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 1 Then
                    ProgressBar_Postep.Value = 0
                    ProgressBar_Postep.Text = ""
                    ProgressBar_Postep.Visible = False
                    Exit Sub
                Else
                    Przerwanie = False 'Kontynuja dzialanie modulu
                End If
            End If

            ' Loads the geometry of page i; the ImageWidthMm and ImageHeightMm values read below
            ' come from this call.
            SettingsFileWriter.TryReadPageGeometry(Plik_PDF, i, True)

            Dim Page_Powielony_Plik As String = Plik_PDF
            Dim StronaZLicznikiem As Integer = i

            ' A new document for each source page collects that page's copies and is written to
            ' its own numbered file.
            Dim doc As New ceTe.DynamicPDF.Document

            ProgressBar_Postep.Value = i
            ProgressBar_Postep.Text = Messages.txtStrona & ": " & StronaZLicznikiem & " (" & Messages.txtESC & ")"
            ' Flagged pages go through this block and unflagged ones through the next, so each
            ' source page appears 1 time or nud_LicznikPowielen.Value times; a count of 0 gives a
            ' file with no pages.
            If Strony_Powielic(StronaZLicznikiem) Then
                Dim j As Integer
                For j = 1 To nud_LicznikPowielen.Value
                    Breed = ImpositionHelper.ImageWidthMm
                    Hight = ImpositionHelper.ImageHeightMm
                    Strona_PDF = New Page(Breed, Hight, 0)

                    ' Imports the whole source page at the origin at scale 1 as the content of the
                    ' new page.
                    Dim myexternalgraphicsAll As New Merger.ImportedPageArea(Page_Powielony_Plik, StronaZLicznikiem, 0, 0, 1)

                    Dim Wymiary As PageDimensions = Strona_PDF.Dimensions
                    Dim WymiaryRozszerzone As New ExtendedPageDimensions(Wymiary.Edge, Wymiary.Body)

                    ' The trim box is set from helper values: width from PrintMarginLeft, height
                    ' from PrintMarginRight, offset by FoldOffsetMm from the top and
                    ' RegistrationSizeMm from the left.
                    WymiaryRozszerzone.TrimBox.Width = ImpositionHelper.PrintMarginLeft
                    WymiaryRozszerzone.TrimBox.Height = ImpositionHelper.PrintMarginRight
                    WymiaryRozszerzone.TrimBox.Top = ImpositionHelper.FoldOffsetMm
                    WymiaryRozszerzone.TrimBox.Bottom = WymiaryRozszerzone.TrimBox.Top + ImpositionHelper.PrintMarginRight
                    WymiaryRozszerzone.TrimBox.Left = ImpositionHelper.RegistrationSizeMm
                    WymiaryRozszerzone.TrimBox.Right = WymiaryRozszerzone.TrimBox.Left + ImpositionHelper.PrintMarginLeft

                    ' The bleed box is the media box grown by 1 on each side: a 595 x 842 media
                    ' box at 0,0 gives a 597 x 844 bleed box from -1,-1 to 596,843.
                    WymiaryRozszerzone.BleedBox.Width = WymiaryRozszerzone.MediaBox.Width + 2
                    WymiaryRozszerzone.BleedBox.Height = WymiaryRozszerzone.MediaBox.Height + 2
                    WymiaryRozszerzone.BleedBox.Left = WymiaryRozszerzone.MediaBox.Left - 1
                    WymiaryRozszerzone.BleedBox.Top = WymiaryRozszerzone.MediaBox.Top - 1
                    WymiaryRozszerzone.BleedBox.Right = WymiaryRozszerzone.MediaBox.Right + 1
                    WymiaryRozszerzone.BleedBox.Bottom = WymiaryRozszerzone.MediaBox.Bottom + 1

                    Strona_PDF.Dimensions = WymiaryRozszerzone
                    Strona_PDF.Elements.Add(myexternalgraphicsAll)
                    ' Every copy gets the same rotation from SettingsFileWriter.PageRotation.
                    Strona_PDF.Rotate = SettingsFileWriter.PageRotation

                    doc.Pages.Add(Strona_PDF)
                Next
            End If

            ' Same page construction as the block above, done once for a page that is not
            ' duplicated.
            If Strony_Powielic(StronaZLicznikiem) = False Then
                Breed = ImpositionHelper.ImageWidthMm
                Hight = ImpositionHelper.ImageHeightMm
                Strona_PDF = New Page(Breed, Hight, 0)

                Dim myexternalgraphicsAll As New Merger.ImportedPageArea(Page_Powielony_Plik, StronaZLicznikiem, 0, 0, 1)

                Dim Wymiary As PageDimensions = Strona_PDF.Dimensions
                Dim WymiaryRozszerzone As New ExtendedPageDimensions(Wymiary.Edge, Wymiary.Body)

                WymiaryRozszerzone.TrimBox.Width = ImpositionHelper.PrintMarginLeft
                WymiaryRozszerzone.TrimBox.Height = ImpositionHelper.PrintMarginRight
                WymiaryRozszerzone.TrimBox.Top = ImpositionHelper.FoldOffsetMm
                WymiaryRozszerzone.TrimBox.Bottom = WymiaryRozszerzone.TrimBox.Top + ImpositionHelper.PrintMarginRight
                WymiaryRozszerzone.TrimBox.Left = ImpositionHelper.RegistrationSizeMm
                WymiaryRozszerzone.TrimBox.Right = WymiaryRozszerzone.TrimBox.Left + ImpositionHelper.PrintMarginLeft

                WymiaryRozszerzone.BleedBox.Width = WymiaryRozszerzone.MediaBox.Width + 2
                WymiaryRozszerzone.BleedBox.Height = WymiaryRozszerzone.MediaBox.Height + 2
                WymiaryRozszerzone.BleedBox.Left = WymiaryRozszerzone.MediaBox.Left - 1
                WymiaryRozszerzone.BleedBox.Top = WymiaryRozszerzone.MediaBox.Top - 1
                WymiaryRozszerzone.BleedBox.Right = WymiaryRozszerzone.MediaBox.Right + 1
                WymiaryRozszerzone.BleedBox.Bottom = WymiaryRozszerzone.MediaBox.Bottom + 1

                Strona_PDF.Dimensions = WymiaryRozszerzone
                Strona_PDF.Elements.Add(myexternalgraphicsAll)
                Strona_PDF.Rotate = SettingsFileWriter.PageRotation

                doc.Pages.Add(Strona_PDF)
            End If

            ' Each metadata field takes the text from the options form, and the output file name
            ' when that text is empty.
            doc.Producer = My.Settings.docProducer
            doc.Creator = My.Settings.docCreator
            If Form_Opcje.TextBoxX_Autor.Text <> "" Then
                doc.Author = Form_Opcje.TextBoxX_Autor.Text
            Else
                doc.Author = Path.GetFileNameWithoutExtension(Plik_PDF) & SettingsFileWriter.PendingText & ".pdf"
            End If

            If Form_Opcje.TextBoxX_Tytul.Text <> "" Then
                doc.Title = Form_Opcje.TextBoxX_Tytul.Text
            Else
                doc.Title = Path.GetFileNameWithoutExtension(Plik_PDF) & SettingsFileWriter.PendingText & ".pdf"
            End If

            If Form_Opcje.TextBoxX_Temat.Text <> "" Then
                doc.Subject = Form_Opcje.TextBoxX_Temat.Text
            Else
                doc.Subject = Path.GetFileNameWithoutExtension(Plik_PDF) & SettingsFileWriter.PendingText & ".pdf"
            End If

            If Form_Opcje.TextBoxX_Keywords.Text <> "" Then
                doc.Keywords = Form_Opcje.TextBoxX_Keywords.Text
            Else
                doc.Keywords = Path.GetFileNameWithoutExtension(Plik_PDF) & SettingsFileWriter.PendingText & ".pdf"
            End If

            ' The temporary name adds the page number after the suffix: for "a.pdf", suffix "_x"
            ' and page 3 it is "a_x3.pdf" in the same folder.
            doc.Draw(Path.GetDirectoryName(Plik_PDF) & d2 & Path.GetFileNameWithoutExtension(Plik_PDF) & SettingsFileWriter.PendingText & i & ".pdf")
            Page_Powielony(i) = Path.GetDirectoryName(Plik_PDF) & d2 & Path.GetFileNameWithoutExtension(Plik_PDF) & SettingsFileWriter.PendingText & i & ".pdf"
            doc = Nothing
        Next i

        ProgressBar_Postep.Text = Messages.txtCzekaj_zapisywanie_pliku & " ..."
        Me.Refresh()

        ' The merge target gets the same metadata rules as the per-page documents.
        Dim Output_File As New Merger.MergeDocument

        Output_File.Producer = My.Settings.docProducer
        Output_File.Creator = My.Settings.docCreator
        If Form_Opcje.TextBoxX_Autor.Text <> "" Then
            Output_File.Author = Form_Opcje.TextBoxX_Autor.Text
        Else
            Output_File.Author = Path.GetFileNameWithoutExtension(Plik_PDF) & SettingsFileWriter.PendingText & ".pdf"
        End If
        If Form_Opcje.TextBoxX_Tytul.Text <> "" Then
            Output_File.Title = Form_Opcje.TextBoxX_Tytul.Text
        Else
            Output_File.Title = Path.GetFileNameWithoutExtension(Plik_PDF) & SettingsFileWriter.PendingText & ".pdf"
        End If
        If Form_Opcje.TextBoxX_Temat.Text <> "" Then
            Output_File.Subject = Form_Opcje.TextBoxX_Temat.Text
        Else
            Output_File.Subject = Path.GetFileNameWithoutExtension(Plik_PDF) & SettingsFileWriter.PendingText & ".pdf"
        End If
        If Form_Opcje.TextBoxX_Keywords.Text <> "" Then
            Output_File.Keywords = Form_Opcje.TextBoxX_Keywords.Text
        Else
            Output_File.Keywords = Path.GetFileNameWithoutExtension(Plik_PDF) & SettingsFileWriter.PendingText & ".pdf"
        End If

        ' The loop counter is ImpositionHelper.LoopIndex itself, so that member holds
        ' Page_Powielony.Length when the loop ends.
        For ImpositionHelper.LoopIndex = 1 To Page_Powielony.Length - 1 Step 1
            ' Indices with no path are skipped, which also covers element 0.
            If Page_Powielony(ImpositionHelper.LoopIndex) <> Nothing Then
                Try
                    Dim i_doc As New Merger.PdfDocument(Page_Powielony(ImpositionHelper.LoopIndex))
                    ' Appending in index order keeps source page order, with each page's copies
                    ' kept together.
                    Output_File.Append(i_doc, Merger.MergeOptions.None)
                Catch ex As Exception
                    ProgressBar_Postep.Visible = False
                    ProgressBar_Postep.Text = ""
                    ProgressBar_Postep.Value = 0
                    SettingsFileWriter.ShowMessageDialog(Messages.txtProgram_nie_moze_polaczyc1, Messages.txtBlad, , "", "", "!"c)
                    Cursor = Cursors.Default
                    Me.CancelButton = ButtonX_Anuluj
                    Exit Sub
                End Try
            End If
        Next

        ' Spins until CanCreateOutputFile returns True or reports a lock, which the check below handles.
        Do Until ImpositionHelper.CanCreateOutputFile(Path.GetDirectoryName(Plik_PDF) & d2 & Path.GetFileNameWithoutExtension(Plik_PDF) & SettingsFileWriter.PendingText & ".pdf") = True OrElse ImpositionHelper.FileLocked = True
        Loop

        ' When the output is locked, the containing folder is opened and the form closes without
        ' saving.
        If ImpositionHelper.FileLocked = True Then
            ' The first argument is the folder of the output path; the form's TopMost value is
            ' passed as the argument string.
            Process.Start(Path.GetDirectoryName(Path.GetDirectoryName(Plik_PDF) & d2 & Path.GetFileNameWithoutExtension(Plik_PDF) & SettingsFileWriter.PendingText & ".pdf"), TopMost.ToString)
            Me.Close()
            Exit Sub
        End If

        ' Saving is skipped when nothing was appended, though cleanup and the Process.Start calls
        ' below still run.
        If Output_File.Pages.Count > 0 Then
            ProgressBar_Postep.Text = Messages.txtCzekaj_zapisywanie_pliku & " ..."
            ProgressBar_Postep.Value = 0
            Try
                ' Overwrites the final output named from the source file name and the suffix, with
                ' no page number added.
                Output_File.Draw(Path.GetDirectoryName(Plik_PDF) & d2 & Path.GetFileNameWithoutExtension(Plik_PDF) & SettingsFileWriter.PendingText & ".pdf")
            Catch ex As Exception
                ProgressBar_Postep.Visible = False
                ProgressBar_Postep.Text = ""
                ProgressBar_Postep.Value = 0
                SettingsFileWriter.ShowMessageDialog(Messages.txtProgram_nie_moze_polaczyc1, Messages.txtBlad, , "", "", "!"c)
                Cursor = Cursors.Default
                Me.CancelButton = ButtonX_Anuluj
                Exit Sub
            End Try
        End If

        ' Deletes each temporary file. A file that cannot be deleted only produces a warning, and
        ' the loop goes on to the next index.
        Dim ostatniIndeks As Integer = Page_Powielony.Length - 1
        ImpositionHelper.LoopIndex = 1
        While ImpositionHelper.LoopIndex <= ostatniIndeks
            Try
                If File.Exists(Page_Powielony(ImpositionHelper.LoopIndex)) Then
                    File.Delete(Page_Powielony(ImpositionHelper.LoopIndex))
                End If
            Catch ex As Exception
                SettingsFileWriter.ShowMessageDialog(Messages.txtNie_mozna_usunac_pliku & ": " & Page_Powielony(ImpositionHelper.LoopIndex) & "." & Messages.txtPlik_zajety_inna_aplikacja, Messages.txtOstrzezenie, , "", "", "!"c)
            End Try
            ImpositionHelper.LoopIndex = ImpositionHelper.LoopIndex + 1
        End While

        ' Opens the output folder and then the merged file, both through the shell.
        Process.Start(Path.GetDirectoryName(Path.GetDirectoryName(Plik_PDF) & d2 & Path.GetFileNameWithoutExtension(Plik_PDF) & SettingsFileWriter.PendingText & ".pdf"), TopMost.ToString)
        Process.Start(Path.GetDirectoryName(Plik_PDF) & d2 & Path.GetFileNameWithoutExtension(Plik_PDF) & SettingsFileWriter.PendingText & ".pdf", TopMost.ToString)

        ProgressBar_Postep.Value = 0
        ProgressBar_Postep.Text = ""
        ProgressBar_Postep.Visible = False
        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Stores the chosen file in Plik_PDF when ProcessInputFile returns a non-empty path; otherwise
    ''' Plik_PDF becomes empty, so a later run stops at its first check.
    ''' </summary>
    Private Sub Button_Otworz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Otworz.Click
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Plik_PDF = ImpositionHelper.ProcessInputFile(OpenFileDialog1.FileName, 1, False)
            If Plik_PDF <> "" Then
                ' The button shows the path shortened to 48 characters.
                Button_Otworz.Text = SettingsFileWriter.ShortenMiddle(Plik_PDF, 48)
                Window_Width = ImpositionHelper.ImageWidthMm
                Window_Height = ImpositionHelper.ImageHeightMm
                WybranyZakres = True

                ' The page count shown here is the same ImpositionHelper.PageCountText that later
                ' sizes the flag and path arrays.
                GroupPanel3.Text = Messages.txtPDF_przetwarzany & ": " & ImpositionHelper.PageCountText & " " & Messages.txtStron.ToLower & "."
            Else
                WybranyZakres = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Progress visibility drives the layout: when shown, the progress area fills the form and the
    ''' busy indicator runs; when hidden, both revert.
    ''' </summary>
    Private Sub ProgressBar_Postep_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProgressBar_Postep.VisibleChanged
        If ProgressBar_Postep.Visible Then
            ProgressLayout.Dock = DockStyle.Fill
            BusyIndicator.Visible = True
            BusyIndicator.IsRunning = True
        Else
            ProgressLayout.Dock = DockStyle.None
            BusyIndicator.Visible = False
            BusyIndicator.IsRunning = False
        End If

    End Sub

    ''' <summary>
    ''' The range box and its label are visible only in range mode, and the range box takes focus
    ''' when the switch changes.
    ''' </summary>
    Private Sub SB_ZakresStron_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SB_ZakresStron.ValueChanged
        TextBox_Zakres.Visible = SB_ZakresStron.Value
        LabelX1.Visible = SB_ZakresStron.Value
        TextBox_Zakres.Focus()
    End Sub

    Private Sub Cancel_ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX_Anuluj.Click
        Me.Close()
    End Sub
End Class
End Namespace
