' A form that writes a copy of a chosen PDF with the selected pages rotated, saved next to the
' input under the input name plus a suffix. Button_Otworz_Click loads the file and keeps its path.
' The radial menu items put the chosen angle character into RM.Symbol. Button_Obroc_Click checks
' the output path and the page range, fills the per-page flag array and calls Obroc. Obroc renders
' every page into its own one-page PDF, then renames or merges those files into the final name,
' deletes them and opens the result. Escape sets przerwano, which Obroc checks once per page.
Imports System.IO
Imports ceTe.DynamicPDF
Imports PdfMerge = ceTe.DynamicPDF.Merger
Imports DevComponents.DotNetBar
Imports Imposition
Imports SettingsExport
Namespace Impozycjoner
Public Class Dodatkowe_Obracacz_OK
    Inherits DevComponents.DotNetBar.Office2007Form
    ''' <summary>
    ''' Abort request set by the Escape key. Obroc clears it on entry and again when the user
    ''' declines to stop.
    ''' </summary>
    Dim przerwano As Boolean = False
    ''' <summary>
    ''' Path returned by ImpositionHelper.ProcessInputFile. An empty string means no usable file has
    ''' been opened, and Button_Obroc_Click refuses to run in that case.
    ''' </summary>
    Dim sciezka_do_pliku As String
    Dim il_stron As Integer
    Dim szer_p As Single
    Dim wys_p As Single
    Dim temp As Boolean = False
    ''' <summary>
    ''' Per-page rotate flags, indexed by page number from 1. Slot 0 is never read.
    ''' Button_Obroc_Click sizes and fills it before every run.
    ''' </summary>
    Dim flaga(1) As Boolean
    Public Break_OB As Boolean
    ''' <summary>
    ''' Page built for the current loop pass in Obroc. Each pass replaces it before it is added to
    ''' that pass's single-page Document.
    ''' </summary>
    Dim myPage As Page
    ''' <summary>
    ''' Only raises the flag. Nothing stops until Obroc reaches its next page and asks for
    ''' confirmation.
    ''' </summary>
    Private Sub Dodatkowe_Obracacz_OK_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            przerwano = True
        End If
    End Sub
    ''' <summary>
    ''' Resets the form to a no-file state on every load: empty path, range switch off, progress bar
    ''' hidden.
    ''' </summary>
    Private Sub Dodatkowe_Obracacz_OK_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        SettingsFileWriter.ApplyTheme(Me)
        ' Interface colour settings 1 and 4 get white progress text. Every other value gets black.
        If My.Settings.KolorInterfejsu = 1 Or My.Settings.KolorInterfejsu = 4 Then
            Me.ProgressBar_Postep.BackgroundStyle.TextColor = System.Drawing.Color.White
        Else
            Me.ProgressBar_Postep.BackgroundStyle.TextColor = System.Drawing.Color.Black
        End If
        Me.CancelButton = Me.ButtonX_Anuluj

        Me.ProgressBar_Postep.Maximum = 1
        Me.ProgressBar_Postep.Value = 0
        Me.ProgressBar_Postep.Text = ""
        ' Hiding the bar also runs ProgressBar_Postep_VisibleChanged, which undocks TLP and stops
        ' CP.
        Me.ProgressBar_Postep.Visible = False

        Me.TLP.Dock = DockStyle.None
        Me.CP.Visible = False
        Me.CP.IsRunning = False
        przerwano = False
        SB_ZakresStron.Value = False
        Me.GroupPanel3.Text = Messages.txtPDF_przetwarzany & ""
        sciezka_do_pliku = ""
        Me.TextBox_Zakres.Text = ""
        Me.Button_Otworz.Text = Messages.txtOtworz
    End Sub
    Private Sub Button_Obroc_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Obroc.Click
        If sciezka_do_pliku = "" Then
            SettingsFileWriter.ShowMessageDialog(Messages.txtWybierz_plik_do_przetworzenia, Messages.txtKomunikat, vbInformation, "", "", "!"c)
        Else
            ' The suffix from the options form is stored once here. Every output, temporary and
            ' metadata name built later in Obroc reads it from PendingText.
            SettingsFileWriter.PendingText = Dodatkowe_Opcje.tb_Obracacz.Text
            ' Retries until the output, for example C:\a\doc.pdf with suffix _r giving
            ' C:\a\doc_r.pdf, can be created. If ImpositionHelper.FileLocked becomes set, the jump
            ' to tutaj skips all processing.
            While Not ImpositionHelper.CanCreateOutputFile(Path.GetDirectoryName(sciezka_do_pliku) & "\" & Path.GetFileNameWithoutExtension(sciezka_do_pliku) & SettingsFileWriter.PendingText & ".pdf")
                If ImpositionHelper.FileLocked Then GoTo tutaj
            End While
            If Not ImpositionHelper.FileLocked Then
                If SB_ZakresStron.Value Then
                    If TextBox_Zakres.Text.Length = 0 Then
                        SettingsFileWriter.ShowMessageDialog(Messages.txtPodaj_numery_stron_do_obrocenia, Messages.txtKomunikat, vbInformation, "", "", "?"c)
                        Exit Sub
                    Else
                        ' Only digits, spaces, hyphens and commas pass. "1-3, 5" is accepted.
                        ' "1;3" stops at the first bad character and reports ";".
                        For i = 1 To TextBox_Zakres.Text.Length
                            If Mid(TextBox_Zakres.Text, i, 1) = "1" Or Mid(TextBox_Zakres.Text, i, 1) = "2" Or Mid(TextBox_Zakres.Text, i, 1) = "3" _
                                Or Mid(TextBox_Zakres.Text, i, 1) = "4" Or Mid(TextBox_Zakres.Text, i, 1) = "5" Or Mid(TextBox_Zakres.Text, i, 1) = "6" _
                                Or Mid(TextBox_Zakres.Text, i, 1) = "7" Or Mid(TextBox_Zakres.Text, i, 1) = "8" Or Mid(TextBox_Zakres.Text, i, 1) = "9" _
                                Or Mid(TextBox_Zakres.Text, i, 1) = "0" Or Mid(TextBox_Zakres.Text, i, 1) = " " Or Mid(TextBox_Zakres.Text, i, 1) = "-" _
                                Or Mid(TextBox_Zakres.Text, i, 1) = "," Then
                            Else
                                SettingsFileWriter.ShowMessageDialog(Messages.txtNiedozwolony_znak_w_definicji_zakresu & " " & Mid(TextBox_Zakres.Text, i, 1), Messages.txtKomunikat, vbInformation, "", "", "!"c)
                                Exit Sub
                            End If
                        Next
                    End If
                End If
                ReDim flaga(0)
                ' ReDim without Preserve leaves PageCount+1 slots, all False. For 4 pages that is
                ' indexes 0 to 4, so flags can be addressed by page number.
                ReDim flaga(CInt(ImpositionHelper.PageCountText))
                If Not SB_ZakresStron.Value Then
                    ' With no range given, every page from 1 to the page count is marked for
                    ' rotation.
                    For i = 1 To CInt(ImpositionHelper.PageCountText)
                        flaga(i) = True
                    Next
                    Obroc()
                    ProgressBar_Postep.Visible = False
                Else
                    ' Obroc runs only when ParsePageRanges returns True after filling flaga from
                    ' the range text. Otherwise nothing is written.
                    If SettingsFileWriter.ParsePageRanges(TextBox_Zakres.Text, flaga) Then
                        Obroc()
                    End If
                    ProgressBar_Postep.Visible = False
                End If
                ' Restores the Escape-to-cancel binding that Obroc removes while it runs.
                Me.CancelButton = Me.ButtonX_Anuluj
            End If
tutaj:
        End If
    End Sub
    Sub Obroc()
        ' With no CancelButton, Escape reaches the KeyDown handler and asks to stop, instead of
        ' closing the form mid-run.
        Me.CancelButton = Nothing
        ' Holds the per-page file paths at indexes 1 to page count. The merge later walks the same
        ' range.
        Dim tablica_po_obrocie(CInt(ImpositionHelper.PageCountText)) As String
        Dim ile_stron As Integer = CInt(ImpositionHelper.PageCountText)

        przerwano = False
        Me.ProgressBar_Postep.Visible = True
        Me.ProgressBar_Postep.Value = 0
        Me.ProgressBar_Postep.Maximum = ile_stron
        Me.Refresh()

        ' Every page is written, not only flagged ones, so the output has the same page count as
        ' the input.
        For ii = 1 To CInt(ImpositionHelper.PageCountText)
            ' Lets the form process the Escape key and repaint between pages.
            System.Windows.Forms.Application.DoEvents()
            Dim numerStrony As Integer
            Dim plikStrony As String
            If przerwano Then
                ' A dialog answer of 1 stops at once. Any other answer clears the flag and
                ' continues with this page.
                If SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_dzialanie_modulu, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 1 Then
                    Me.ProgressBar_Postep.Value = 0
                    Me.ProgressBar_Postep.Text = ""
                    Me.ProgressBar_Postep.Visible = False
                    Exit Sub
                Else
                    przerwano = False
                End If
            End If
            ' Page geometry is read before the ImpositionHelper sizes and
            ' SettingsFileWriter.PageRotation are consulted below for this page.
            SettingsFileWriter.TryReadPageGeometry(sciezka_do_pliku, ii, True)
            plikStrony = sciezka_do_pliku
            numerStrony = ii
            ' With SB_DodajAA on and a page rotation other than 0, the page is first run through
            ' Wykonaj_plik_rotate. The content then comes from page 1 of the file it returns, and
            ' the geometry is re-read from that file.
            If SB_DodajAA.Value Then
                If SettingsFileWriter.PageRotation <> 0 Then
                    plikStrony = Form_PasekWykonaj.Wykonaj_plik_rotate(sciezka_do_pliku, ii)
                    numerStrony = 1

                    SettingsFileWriter.TryReadPageGeometry(plikStrony, 1, False)
                End If
            End If
            Dim page_theOriginal As New Document
            Dim pageOriginal_theOriginal As PdfMerge.ImportedPageArea

            Dim przesuniecieX As Single
            Dim przesuniecieY As Single
            Dim szerokosc As Single
            Dim wysokosc As Single
            Dim ang As Integer

            ProgressBar_Postep.Value = ii
            ProgressBar_Postep.Text = Messages.txtStrona & " " & numerStrony & " / " & Messages.txtESC & ""
            ' Flagged pages take the angle from the menu. Unflagged pages fall through to the
            ' branch below and are copied at 0 degrees in their own size.
            If flaga(ii) Then
                ' RM.Symbol must be one of these four characters, or szerokosc and wysokosc stay 0. The
                ' designer default, ChrW(57418), is &HE04A, so a run with no menu choice uses the
                ' 0 branch. For 90 and 270, width and height swap: a 210 by 297 page gives a 297
                ' by 210 page.
                If RM.Symbol = ChrW(&HE052) Or RM.Symbol = ChrW(&HE05A) Then
                    szerokosc = ImpositionHelper.ImageHeightMm
                    wysokosc = ImpositionHelper.ImageWidthMm
                End If
                If RM.Symbol = ChrW(&HE04A) Or RM.Symbol = ChrW(&HE04B) Then
                    szerokosc = ImpositionHelper.ImageWidthMm
                    wysokosc = ImpositionHelper.ImageHeightMm
                End If
                ' A margin of 0 means the import offsets below are measured from the page edge.
                myPage = New Page(szerokosc, wysokosc, 0)
                ' przesuniecieX and przesuniecieY are the import offsets that put the rotated content back on the page.
                ' 90 shifts by the new width, 270 by the new height, and 180 by both. With
                ' SB_Parzyste180 on, even pages take the opposite angle: 90 and 270 swap, and 0
                ' and 180 swap.
                If RM.Symbol = ChrW(&HE052) Then
                    ang = 90
                    przesuniecieX = szerokosc
                    przesuniecieY = 0
                    ' Parity comes from the page number ii, not from a count of flagged pages.
                    ' With range "2-3", 90 chosen and SB_Parzyste180 on, page 2 gets 270 and page
                    ' 3 gets 90.
                    If ii Mod 2 = 0 And SB_Parzyste180.Value = True Then
                        ang = 270
                        przesuniecieX = 0
                        przesuniecieY = wysokosc
                    End If
                End If
                If RM.Symbol = ChrW(&HE05A) Then
                    ang = 270
                    przesuniecieX = 0
                    przesuniecieY = wysokosc
                    If ii Mod 2 = 0 And SB_Parzyste180.Value = True Then
                        ang = 90
                        przesuniecieX = szerokosc
                        przesuniecieY = 0
                    End If
                End If
                If RM.Symbol = ChrW(&HE04A) Then
                    ang = 0
                    przesuniecieX = 0
                    przesuniecieY = 0
                    If ii Mod 2 = 0 And SB_Parzyste180.Value = True Then
                        ang = 180
                        przesuniecieX = szerokosc
                        przesuniecieY = wysokosc
                    End If
                End If
                If RM.Symbol = ChrW(&HE04B) Then
                    ang = 180
                    przesuniecieX = szerokosc
                    przesuniecieY = wysokosc
                    If ii Mod 2 = 0 And SB_Parzyste180.Value = True Then
                        ang = 0
                        przesuniecieX = 0
                        przesuniecieY = 0
                    End If
                End If
            End If
            ' Unflagged pages keep their own width and height and get zero offsets, so they pass
            ' through unchanged.
            If ((flaga(ii) = False)) Then
                ang = 0
                przesuniecieX = 0
                przesuniecieY = 0
                szerokosc = ImpositionHelper.ImageWidthMm
                wysokosc = ImpositionHelper.ImageHeightMm
                myPage = New Page(szerokosc, wysokosc, 0)
            End If

            ' Scale 1 imports the page at its original size, placed at the offsets chosen for the
            ' angle.
            pageOriginal_theOriginal = New PdfMerge.ImportedPageArea(plikStrony, numerStrony, przesuniecieX, przesuniecieY, 1)
            Dim wymiary As PageDimensions = myPage.Dimensions
            ' The four angle branches differ only in which ImpositionHelper values place the trim
            ' box. For 90 and 270 they also swap which margin value sets its vertical and
            ' horizontal extent.
            If ang = 0 Then
                ' Built from the page's own Edge and Body, so the MediaBox matches the page size
                ' set above.
                Dim pageSize As New ExtendedPageDimensions(wymiary.Edge, wymiary.Body)

                pageSize.TrimBox.Width = ImpositionHelper.PrintMarginLeft
                pageSize.TrimBox.Height = ImpositionHelper.PrintMarginRight
                pageSize.TrimBox.Top = ImpositionHelper.FoldOffsetMm
                pageSize.TrimBox.Bottom = pageSize.TrimBox.Top + ImpositionHelper.PrintMarginRight
                pageSize.TrimBox.Left = ImpositionHelper.RegistrationSizeMm
                pageSize.TrimBox.Right = pageSize.TrimBox.Left + ImpositionHelper.PrintMarginLeft

                ' The bleed box is the media box grown by 1 on each side. A box from 0 to 210
                ' becomes -1 to 211, which gives the +2 width.
                pageSize.BleedBox.Width = pageSize.MediaBox.Width + 2
                pageSize.BleedBox.Height = pageSize.MediaBox.Height + 2
                pageSize.BleedBox.Left = pageSize.MediaBox.Left - 1
                pageSize.BleedBox.Top = pageSize.MediaBox.Top - 1
                pageSize.BleedBox.Right = pageSize.MediaBox.Right + 1
                pageSize.BleedBox.Bottom = pageSize.MediaBox.Bottom + 1

                myPage.Dimensions = pageSize

                ' The angle is set on the import area only inside these four branches, after the
                ' page dimensions are replaced.
                pageOriginal_theOriginal.Angle = ang
            End If
            If ang = 180 Then
                Dim pageSize As New ExtendedPageDimensions(wymiary.Edge, wymiary.Body)

                pageSize.TrimBox.Width = ImpositionHelper.PrintMarginLeft
                pageSize.TrimBox.Height = ImpositionHelper.PrintMarginRight
                pageSize.TrimBox.Top = ImpositionHelper.FoldLengthMm
                pageSize.TrimBox.Bottom = pageSize.TrimBox.Top + ImpositionHelper.PrintMarginRight
                pageSize.TrimBox.Left = ImpositionHelper.RegistrationOffsetMm
                pageSize.TrimBox.Right = pageSize.TrimBox.Left + ImpositionHelper.PrintMarginLeft

                pageSize.BleedBox.Width = pageSize.MediaBox.Width + 2
                pageSize.BleedBox.Height = pageSize.MediaBox.Height + 2
                pageSize.BleedBox.Left = pageSize.MediaBox.Left - 1
                pageSize.BleedBox.Top = pageSize.MediaBox.Top - 1
                pageSize.BleedBox.Right = pageSize.MediaBox.Right + 1
                pageSize.BleedBox.Bottom = pageSize.MediaBox.Bottom + 1
                myPage.Dimensions = pageSize

                pageOriginal_theOriginal.Angle = ang
            End If
            If ang = 90 Then
                Dim pageSize As New ExtendedPageDimensions(wymiary.Edge, wymiary.Body)

                pageSize.TrimBox.Width = ImpositionHelper.PrintMarginLeft
                pageSize.TrimBox.Height = ImpositionHelper.PrintMarginRight
                pageSize.TrimBox.Top = ImpositionHelper.RegistrationOffsetMm
                pageSize.TrimBox.Bottom = pageSize.TrimBox.Top + ImpositionHelper.PrintMarginLeft
                pageSize.TrimBox.Left = ImpositionHelper.FoldOffsetMm
                pageSize.TrimBox.Right = pageSize.TrimBox.Left + ImpositionHelper.PrintMarginRight

                pageSize.BleedBox.Width = pageSize.MediaBox.Width + 2
                pageSize.BleedBox.Height = pageSize.MediaBox.Height + 2
                pageSize.BleedBox.Left = pageSize.MediaBox.Left - 1
                pageSize.BleedBox.Top = pageSize.MediaBox.Top - 1
                pageSize.BleedBox.Right = pageSize.MediaBox.Right + 1
                pageSize.BleedBox.Bottom = pageSize.MediaBox.Bottom + 1
                myPage.Dimensions = pageSize
                pageOriginal_theOriginal.Angle = ang
            End If
            If ang = 270 Then
                Dim pageSize As New ExtendedPageDimensions(wymiary.Edge, wymiary.Body)

                pageSize.TrimBox.Width = ImpositionHelper.PrintMarginLeft
                pageSize.TrimBox.Height = ImpositionHelper.PrintMarginRight
                pageSize.TrimBox.Top = ImpositionHelper.RegistrationSizeMm
                pageSize.TrimBox.Bottom = pageSize.TrimBox.Top + ImpositionHelper.PrintMarginLeft
                pageSize.TrimBox.Left = ImpositionHelper.FoldLengthMm
                pageSize.TrimBox.Right = pageSize.TrimBox.Left + ImpositionHelper.PrintMarginRight
                pageSize.BleedBox.Width = pageSize.MediaBox.Width + 2
                pageSize.BleedBox.Height = pageSize.MediaBox.Height + 2
                pageSize.BleedBox.Left = pageSize.MediaBox.Left - 1
                pageSize.BleedBox.Top = pageSize.MediaBox.Top - 1
                pageSize.BleedBox.Right = pageSize.MediaBox.Right + 1
                pageSize.BleedBox.Bottom = pageSize.MediaBox.Bottom + 1
                myPage.Dimensions = pageSize
                pageOriginal_theOriginal.Angle = ang
            End If


            ' Each pass produces a one-page Document holding one imported page area.
            myPage.Elements.Add(pageOriginal_theOriginal)
            page_theOriginal.Pages.Add(myPage)

            page_theOriginal.Producer = My.Settings.docProducer
            page_theOriginal.Creator = My.Settings.docCreator

            ' Each metadata field uses the options form's text when filled. Otherwise it falls
            ' back to the output file name, such as doc_r.pdf.
            If Form_Opcje.TextBoxX_Autor.Text <> "" Then
                page_theOriginal.Author = Form_Opcje.TextBoxX_Autor.Text
            Else
                page_theOriginal.Author = Path.GetFileNameWithoutExtension(sciezka_do_pliku) & SettingsFileWriter.PendingText & ".pdf"
            End If
            If Form_Opcje.TextBoxX_Tytul.Text <> "" Then
                page_theOriginal.Title = Form_Opcje.TextBoxX_Tytul.Text
            Else
                page_theOriginal.Title = Path.GetFileNameWithoutExtension(sciezka_do_pliku) & SettingsFileWriter.PendingText & ".pdf"
            End If
            If Form_Opcje.TextBoxX_Temat.Text <> "" Then
                page_theOriginal.Subject = Form_Opcje.TextBoxX_Temat.Text
            Else
                page_theOriginal.Subject = Path.GetFileNameWithoutExtension(sciezka_do_pliku) & SettingsFileWriter.PendingText & ".pdf"
            End If
            If Form_Opcje.TextBoxX_Keywords.Text <> "" Then
                page_theOriginal.Keywords = Form_Opcje.TextBoxX_Keywords.Text
            Else
                page_theOriginal.Keywords = Path.GetFileNameWithoutExtension(sciezka_do_pliku) & SettingsFileWriter.PendingText & ".pdf"
            End If
            ' Each page goes to its own file with the page number appended before the extension.
            ' Page 3 of C:\a\doc.pdf with suffix _r becomes C:\a\doc_r3.pdf.
            page_theOriginal.Draw(Path.GetDirectoryName(sciezka_do_pliku) & "\" & Path.GetFileNameWithoutExtension(sciezka_do_pliku) & SettingsFileWriter.PendingText & ii & ".pdf")
            ' The same path is recorded so the merge and the cleanup can find it.
            tablica_po_obrocie(ii) = Path.GetDirectoryName(sciezka_do_pliku) & "\" & Path.GetFileNameWithoutExtension(sciezka_do_pliku) & SettingsFileWriter.PendingText & ii & ".pdf"
            page_theOriginal = Nothing
        Next
        Me.ProgressBar_Postep.Text = Messages.txtCzekaj_zapisywanie_pliku & ""
        Me.Refresh()
        ' A one-page input skips the merge. Its single file, doc_r1.pdf, is renamed to doc_r.pdf.
        If ile_stron = 1 Then
            Rename(System.IO.Path.GetDirectoryName(sciezka_do_pliku) & "\" & Path.GetFileNameWithoutExtension(sciezka_do_pliku) & SettingsFileWriter.PendingText & "1" & ".pdf", System.IO.Path.GetDirectoryName(sciezka_do_pliku) & "\" & Path.GetFileNameWithoutExtension(sciezka_do_pliku) & SettingsFileWriter.PendingText & ".pdf")
            ' The output folder is opened first, then the output file through the shell.
            Process.Start(System.IO.Path.GetDirectoryName(System.IO.Path.GetDirectoryName(sciezka_do_pliku) & "\" & Path.GetFileNameWithoutExtension(sciezka_do_pliku) & SettingsFileWriter.PendingText & ".pdf"), CStr(TopMost))
            Process.Start(System.IO.Path.GetDirectoryName(sciezka_do_pliku) & "\" & Path.GetFileNameWithoutExtension(sciezka_do_pliku) & SettingsFileWriter.PendingText & ".pdf", CStr(TopMost))
        Else
            ' Collects the per-page files in page order into the final document.
            Dim theMerge As New PdfMerge.MergeDocument
            theMerge.Producer = My.Settings.docProducer
            theMerge.Creator = My.Settings.docCreator

            If Form_Opcje.TextBoxX_Autor.Text <> "" Then
                theMerge.Author = Form_Opcje.TextBoxX_Autor.Text
            Else
                theMerge.Author = Path.GetFileNameWithoutExtension(sciezka_do_pliku) & SettingsFileWriter.PendingText & ".pdf"
            End If
            If Form_Opcje.TextBoxX_Tytul.Text <> "" Then
                theMerge.Title = Form_Opcje.TextBoxX_Tytul.Text
            Else
                theMerge.Title = Path.GetFileNameWithoutExtension(sciezka_do_pliku) & SettingsFileWriter.PendingText & ".pdf"
            End If
            If Form_Opcje.TextBoxX_Temat.Text <> "" Then
                theMerge.Subject = Form_Opcje.TextBoxX_Temat.Text
            Else
                theMerge.Subject = Path.GetFileNameWithoutExtension(sciezka_do_pliku) & SettingsFileWriter.PendingText & ".pdf"
            End If
            If Form_Opcje.TextBoxX_Keywords.Text <> "" Then
                theMerge.Keywords = Form_Opcje.TextBoxX_Keywords.Text
            Else
                theMerge.Keywords = Path.GetFileNameWithoutExtension(sciezka_do_pliku) & SettingsFileWriter.PendingText & ".pdf"
            End If
            ' The loop counter is ImpositionHelper.LoopIndex itself, so this merge overwrites its
            ' value. Empty slots are skipped.
            For ImpositionHelper.LoopIndex = 1 To tablica_po_obrocie.Length - 1
                If tablica_po_obrocie(ImpositionHelper.LoopIndex) <> Nothing Then
                    Try
                        Dim PdfOriginal_theMerge As PdfMerge.PdfDocument
                        PdfOriginal_theMerge = New PdfMerge.PdfDocument(tablica_po_obrocie(ImpositionHelper.LoopIndex))
                        theMerge.Append(PdfOriginal_theMerge, PdfMerge.MergeOptions.None)
                    Catch ex1 As Exception
                        Me.ProgressBar_Postep.Visible = False
                        Me.ProgressBar_Postep.Text = ""
                        Me.ProgressBar_Postep.Value = 0
                        SettingsFileWriter.ShowMessageDialog(Messages.txtProgram_nie_moze_polaczyc1, Messages.txtBlad, vbInformation, "", "", "!"c)
                        Me.Cursor = Cursors.Default
                        Me.CancelButton = Me.ButtonX_Anuluj
                        Exit Sub
                    End Try
                End If
            Next
' Repeats until the output file can be created; a lock leaves the loop for the branch below.
tutaj4:     While Not ImpositionHelper.CanCreateOutputFile(Path.GetDirectoryName(sciezka_do_pliku) & "\" & Path.GetFileNameWithoutExtension(sciezka_do_pliku) & SettingsFileWriter.PendingText & ".pdf")
                If ImpositionHelper.FileLocked Then Exit While
            End While
            ' When the output is locked, the folder is opened and the form closes without drawing
            ' the merged file.
            If ImpositionHelper.FileLocked Then
                Process.Start(System.IO.Path.GetDirectoryName(System.IO.Path.GetDirectoryName(sciezka_do_pliku) & "\" & Path.GetFileNameWithoutExtension(sciezka_do_pliku) & SettingsFileWriter.PendingText & ".pdf"), CStr(TopMost))
                Me.Close()
                Exit Sub
            End If
            ' The merged file is drawn only when at least one page was appended.
            If theMerge.Pages.Count > 0 Then
                Me.ProgressBar_Postep.Text = Messages.txtCzekaj_zapisywanie_pliku & ""
                Me.ProgressBar_Postep.Value = 0
                Try
                    theMerge.Draw(Path.GetDirectoryName(sciezka_do_pliku) & "\" & Path.GetFileNameWithoutExtension(sciezka_do_pliku) & SettingsFileWriter.PendingText & ".pdf")
                Catch ex2 As Exception
                    Me.ProgressBar_Postep.Visible = False
                    Me.ProgressBar_Postep.Text = ""
                    Me.ProgressBar_Postep.Value = 0
                    SettingsFileWriter.ShowMessageDialog(Messages.txtProgram_nie_moze_polaczyc1, Messages.txtBlad, vbInformation, "", "", "!"c)
                    Me.Cursor = Cursors.Default
                    Me.CancelButton = Me.ButtonX_Anuluj
                    Exit Sub
                End Try
            End If
            ' Removes the per-page files. A file that cannot be deleted is reported, and the loop
            ' moves on to the next one.
            For ImpositionHelper.LoopIndex = 1 To tablica_po_obrocie.Length - 1
                Try
                    If File.Exists(tablica_po_obrocie(ImpositionHelper.LoopIndex)) Then
                        System.IO.File.Delete(tablica_po_obrocie(ImpositionHelper.LoopIndex))
                    End If
                Catch ex2 As Exception
                    SettingsFileWriter.ShowMessageDialog(Messages.txtNie_mozna_usunac_pliku & " " & tablica_po_obrocie(ImpositionHelper.LoopIndex) & "." & Messages.txtPlik_zajety_inna_aplikacja, Messages.txtOstrzezenie, vbInformation, "", "", "!"c)
                End Try
            Next
            ' Same opening sequence as the single-page case: folder first, then the merged file.
            Process.Start(System.IO.Path.GetDirectoryName(System.IO.Path.GetDirectoryName(sciezka_do_pliku) & "\" & Path.GetFileNameWithoutExtension(sciezka_do_pliku) & SettingsFileWriter.PendingText & ".pdf"), CStr(TopMost))
            Process.Start(System.IO.Path.GetDirectoryName(sciezka_do_pliku) & "\" & Path.GetFileNameWithoutExtension(sciezka_do_pliku) & SettingsFileWriter.PendingText & ".pdf", CStr(TopMost))
        End If

        Try
            ' Clears every PDF in the TMP folder under SettingsFileWriter.BasePath. A missing
            ' folder is only written to the console.
            Dim yFiles() As String = System.IO.Directory.GetFiles(SettingsFileWriter.BasePath & "TMP\", "*.pdf")
            For Each TmpToDelete As String In yFiles
                System.IO.File.Delete(TmpToDelete)
            Next
        Catch errorException As System.IO.DirectoryNotFoundException
            System.Console.WriteLine(errorException.Message)
        End Try

        ' Final reset. Hiding the bar also stops CP through the VisibleChanged handler.
        Me.ProgressBar_Postep.Value = 0
        Me.ProgressBar_Postep.Text = ""
        Me.ProgressBar_Postep.Visible = False
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub Button_Otworz_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Otworz.Click
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' ProcessInputFile returns the path to work on, or an empty string when the file
            ' cannot be used. In that case the button text and panel text are left as they were.
            sciezka_do_pliku = ImpositionHelper.ProcessInputFile(OpenFileDialog1.FileName, 1, False)
            If Not sciezka_do_pliku = "" Then
                ' Shows the path shortened in the middle to 48 characters.
                Button_Otworz.Text = SettingsFileWriter.ShortenMiddle(sciezka_do_pliku, 48)

                szer_p = ImpositionHelper.ImageWidthMm
                wys_p = ImpositionHelper.ImageHeightMm

                temp = True
                ' Shows the page count that Obroc and Button_Obroc_Click later read from
                ' ImpositionHelper.PageCountText.
                Me.GroupPanel3.Text = Messages.txtPDF_przetwarzany & " / " & ImpositionHelper.PageCountText & " " & Messages.txtStron.ToLower() & ""
            Else
                temp = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Each radial item copies its Text into RM.Symbol. Obroc chooses the angle by comparing
    ''' RM.Symbol with its four characters, so each item's Text must be one of them.
    ''' </summary>
    Private Sub RadialMenuItem3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles dziewieczero.Click
        RM.Symbol = dziewieczero.Text
    End Sub

    Private Sub RadialMenuItem4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles dwasiedemzero.Click
        RM.Symbol = dwasiedemzero.Text
    End Sub

    Private Sub RadialMenuItem2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles jedenosiemzero.Click
        RM.Symbol = jedenosiemzero.Text
    End Sub

    Private Sub RadialMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Zero.Click
        RM.Symbol = Zero.Text
    End Sub

    ''' <summary>
    ''' Progress bar visibility drives the busy layout: TLP fills the form and CP spins while a run
    ''' is in progress.
    ''' </summary>
    Private Sub ProgressBar_Postep_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProgressBar_Postep.VisibleChanged
        If Me.ProgressBar_Postep.Visible Then
            Me.TLP.Dock = DockStyle.Fill
            Me.CP.Visible = True
            Me.CP.IsRunning = True
        Else
            Me.TLP.Dock = DockStyle.None
            Me.CP.Visible = False
            Me.CP.IsRunning = False
        End If
    End Sub

    ''' <summary>
    ''' Switching the range on shows the range box and its label and moves focus to the box.
    ''' Switching it off hides both, and Button_Obroc_Click then ignores the box text.
    ''' </summary>
    Private Sub SB_ZakresStron_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SB_ZakresStron.ValueChanged
        Me.TextBox_Zakres.Visible = SB_ZakresStron.Value
        Me.LabelX1.Visible = SB_ZakresStron.Value
        Me.TextBox_Zakres.Focus()
    End Sub

    Private Sub ProgressBar_Postep_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProgressBar_Postep.Click

    End Sub

    ''' <summary>
    ''' During Obroc, CancelButton is cleared, so Escape does not reach this button until the run
    ''' ends.
    ''' </summary>
    Private Sub ButtonX_Anuluj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX_Anuluj.Click
        Me.Close()
    End Sub
End Class
End Namespace
