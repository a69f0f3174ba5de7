' Exports a multi-slot overlay job to PDF, one file per output page, and can then merge those
' files into one document. For each output page it builds one DynamicPDF Page. The page size comes
' either from a source page of slot 0 or from the width, height and bleed entered in millimetres.
' Pages from slots 1 to 8 are then stacked on it at positions taken from each slot's offset and
' alignment. PageTable(slot, outputPage) picks the source page for each slot. The per-page files
' are written next to the path chosen in the save dialog; when merging is on they are appended
' into one PDF, written and then deleted. Cancel requests are polled through _cancelRequested2,
' and the cancel and locked-file paths end at zalecenie_zatrzymania, which restores the UI.
Imports System.IO

Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.Merger

Imports DevComponents.DotNetBar

Imports Imposition
Imports SettingsExport


Namespace Impozycjoner
Partial Public Class Dodatkowe_Nakladacz
    Inherits Office2007Form

    ''' <summary>
    ''' Runs the whole export synchronously on the UI thread when ButtonX_Wykonaj is clicked, and
    ''' uses Application.DoEvents between pages so progress updates and cancel input are still
    ''' processed.
    ''' </summary>
    Private Sub ExportPagesToPdf(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX_Wykonaj.Click

        ' Clears the form's CancelButton so Esc no longer clicks ButtonX_Anuluj while the export
        ' runs; the label at the end and the merge error handler both put it back.
        Me.CancelButton = Nothing

        Dim ii As Integer = 0
        Form_Glowna.SaveFileDialog1.FileName = ""


        ' Seeds the save dialog from the first slot, in order 0 to 8, whose file name is set; a VB
        ' string compared with Nothing also matches "", so empty names are skipped too.
        ' OverwritePrompt is off because the chosen name only serves as a base for the names
        ' actually written.
        For ii = 0 To 8
            If _overlayFileNames(ii) <> Nothing Then
                Form_Glowna.SaveFileDialog1.FileName = System.IO.Path.GetFileName(_overlayFileNames(ii))
                Form_Glowna.SaveFileDialog1.InitialDirectory = Path.GetDirectoryName(_overlayFileNames(ii))
                Form_Glowna.SaveFileDialog1.OverwritePrompt = False


                Exit For
            End If
        Next

        ' If the dialog is cancelled, nothing is exported and control falls through to
        ' zalecenie_zatrzymania, which only resets the UI.
        If Form_Glowna.SaveFileDialog1.ShowDialog() = DialogResult.OK Then

            TLP.Visible = True
            TLP.Dock = DockStyle.Fill
            CP.Visible = True
            CP.IsRunning = True
            Me.Refresh()

            Me.Cursor = Cursors.WaitCursor
            Dim plik As String = Form_Glowna.SaveFileDialog1.FileName

            ' Indexed by output page number 1..PageCount, so element 0 stays unused; it records
            ' every file written, which the merge and cleanup loops read back.
            Dim Plik_tmp(PageCount) As String
            ProgressBar_Postep.Maximum = PageCount

            ' Per-slot sizes, indexed by slot number 1..8.
            Dim imagWidth(9) As Single
            Dim imagHeight(9) As Single

            ' Cleared before the loop so a stale request does not trigger the abort prompt on the
            ' first page.
            _cancelRequested2 = False
            Cursor.Current = Cursors.WaitCursor
            Me.Refresh()

            For a As Integer = 1 To PageCount
                ' Gives queued input a chance to set _cancelRequested2; a dialog result of 1
                ' confirms the abort, and any other answer clears the flag and continues with this
                ' page.
                Application.DoEvents()
                If _cancelRequested2 = True Then
                    If SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_dzialanie_modulu, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 1 Then
                        ProgressBar_Postep.Value = 0
                        ProgressBar_Postep.Text = ""
                        Me.Cursor = Cursors.Default
                        Me.CancelButton = ButtonX_Anuluj
                        GoTo zalecenie_zatrzymania
                    Else
                        _cancelRequested2 = False
                    End If
                End If

                ' A fresh Document for each output page, because each page is written to its own
                ' file.
                Dim Generowany_Plik_Pdf As New Document()
                ProgressBar_Postep.Value = a
                ProgressBar_Postep.Text = Messages.txtCzekaj_zapisywanie_pliku & vbNewLine & Messages.txtNr & vbNewLine & a & vbNewLine & Messages.txtESC
                Me.Refresh()

                OverlayPage = New Page(100, 100, 0)

                ' Base-size mode: the page takes the size of page PageTable(0, a) in the slot 0
                ' file.
                If SB_RozmiarStronyDefiniowany.Value = False Then
                    If a > 1 Then
                        ' Geometry is re-read only on page 1 and when the slot 0 page number
                        ' differs from the previous output page; otherwise the fields keep their
                        ' values from the last read. For example, with slot 0 pages 3, 3, 4 the
                        ' reads happen on output pages 1 and 3.
                        If PageTable(0, a) <> PageTable(0, a - 1) Then
                            ' The ImpositionHelper values are read immediately after this call, so
                            ' the call must come first.
                            SettingsFileWriter.TryReadPageGeometry(_overlayFileNames(0), PageTable(0, a), True)

                            ' These fields hold page geometry. _pageWidth and _pageHeight become
                            ' the page width and height, _trimWidth and _trimHeight the trim
                            ' width and height, _trimTop the trim top and _trimLeft the trim
                            ' left.
                            _pageWidth = ImpositionHelper.ImageWidthMm
                            _pageHeight = ImpositionHelper.ImageHeightMm
                            _trimWidth = ImpositionHelper.PrintMarginLeft
                            _trimHeight = ImpositionHelper.PrintMarginRight
                            _trimTop = ImpositionHelper.FoldOffsetMm
                            _trimLeft = ImpositionHelper.RegistrationSizeMm
                        End If
                    Else
                        SettingsFileWriter.TryReadPageGeometry(_overlayFileNames(0), PageTable(0, a), True)

                        _pageWidth = ImpositionHelper.ImageWidthMm
                        _pageHeight = ImpositionHelper.ImageHeightMm
                        _trimWidth = ImpositionHelper.PrintMarginLeft
                        _trimHeight = ImpositionHelper.PrintMarginRight
                        _trimTop = ImpositionHelper.FoldOffsetMm
                        _trimLeft = ImpositionHelper.RegistrationSizeMm
                    End If

                    OverlayPage = New Page(_pageWidth, _pageHeight, 0)

                    ' Built from the page's own Edge and Body so that TrimBox and BleedBox can be
                    ' set next to the existing MediaBox.
                    Dim Strona_Tymczasowa_ExtendedPageDimensions As New ExtendedPageDimensions(OverlayPage.Dimensions.Edge, OverlayPage.Dimensions.Body)


                    Strona_Tymczasowa_ExtendedPageDimensions.TrimBox.Width = _trimWidth
                    Strona_Tymczasowa_ExtendedPageDimensions.TrimBox.Height = _trimHeight
                    Strona_Tymczasowa_ExtendedPageDimensions.TrimBox.Top = _trimTop
                    ' Bottom and Right are derived as Top plus height and Left plus width, which
                    ' keeps the box consistent with its size; for example, Left 8.5 and width 595
                    ' give Right 603.5.
                    Strona_Tymczasowa_ExtendedPageDimensions.TrimBox.Bottom = Strona_Tymczasowa_ExtendedPageDimensions.TrimBox.Top + _trimHeight
                    Strona_Tymczasowa_ExtendedPageDimensions.TrimBox.Left = _trimLeft
                    Strona_Tymczasowa_ExtendedPageDimensions.TrimBox.Right = Strona_Tymczasowa_ExtendedPageDimensions.TrimBox.Left + _trimWidth


                    ' BleedBox reaches one unit past MediaBox on each side, hence +2 on width and
                    ' height; if MediaBox spans 0 to 612, BleedBox spans -1 to 613.
                    Strona_Tymczasowa_ExtendedPageDimensions.BleedBox.Width = Strona_Tymczasowa_ExtendedPageDimensions.MediaBox.Width + 2
                    Strona_Tymczasowa_ExtendedPageDimensions.BleedBox.Height = Strona_Tymczasowa_ExtendedPageDimensions.MediaBox.Height + 2
                    Strona_Tymczasowa_ExtendedPageDimensions.BleedBox.Left = Strona_Tymczasowa_ExtendedPageDimensions.MediaBox.Left - 1
                    Strona_Tymczasowa_ExtendedPageDimensions.BleedBox.Top = Strona_Tymczasowa_ExtendedPageDimensions.MediaBox.Top - 1
                    Strona_Tymczasowa_ExtendedPageDimensions.BleedBox.Right = Strona_Tymczasowa_ExtendedPageDimensions.MediaBox.Right + 1
                    Strona_Tymczasowa_ExtendedPageDimensions.BleedBox.Bottom = Strona_Tymczasowa_ExtendedPageDimensions.MediaBox.Bottom + 1

                    ' Assigned back to the page so the boxes are written when the page is drawn.
                    OverlayPage.Dimensions = Strona_Tymczasowa_ExtendedPageDimensions


                    ' The slot 0 page is imported at the origin at scale 1 and sized to the full
                    ' page. It is added first, so the slot 1 to 8 pages placed later lie above it.
                    _importedArea = New ImportedPageArea(_overlayFileNames(0), PageTable(0, a), 0, 0, 1)
                    _importedArea.Width = _pageWidth
                    _importedArea.Height = _pageHeight

                    OverlayPage.Elements.Add(_importedArea)

                End If

                ' Defined-size mode: millimetres become points through 2.8346456692913384
                ' (72/25.4), and the page is the trim size plus bleed on both sides. For example,
                ' 210 + 3 + 3 = 216 mm gives about 612.3 pt. No slot 0 page is imported in this
                ' mode.
                If SB_RozmiarStronyDefiniowany.Value = True Then

                    OverlayPage = New Page(CSng((NUD_szerokosc_strony_NK.Value + nud_Spad.Value + nud_Spad.Value) * 2.8346456692913384), CSng((NUD_wysokosc_strony_NK.Value + nud_Spad.Value + nud_Spad.Value) * 2.8346456692913384), 0) 'rozmiar wraz ze spadami


                    Dim Strona_Tymczasowa_ExtendedPageDimensions As New ExtendedPageDimensions(OverlayPage.Dimensions.Edge, OverlayPage.Dimensions.Body)


                    ' The trim box is inset by the bleed; with 3 mm bleed and 210 mm width, Left
                    ' is about 8.50 pt and Right about 8.50 + 595.28 = 603.78 pt.
                    Strona_Tymczasowa_ExtendedPageDimensions.TrimBox.Width = CSng(NUD_szerokosc_strony_NK.Value * 2.8346456692913384)
                    Strona_Tymczasowa_ExtendedPageDimensions.TrimBox.Height = CSng(NUD_wysokosc_strony_NK.Value * 2.8346456692913384)
                    Strona_Tymczasowa_ExtendedPageDimensions.TrimBox.Top = CSng(nud_Spad.Value * 2.8346456692913384)
                    Strona_Tymczasowa_ExtendedPageDimensions.TrimBox.Bottom = CSng((nud_Spad.Value * 2.8346456692913384) + (NUD_wysokosc_strony_NK.Value * 2.8346456692913384))
                    Strona_Tymczasowa_ExtendedPageDimensions.TrimBox.Left = CSng(nud_Spad.Value * 2.8346456692913384)
                    Strona_Tymczasowa_ExtendedPageDimensions.TrimBox.Right = CSng((nud_Spad.Value * 2.8346456692913384) + (NUD_szerokosc_strony_NK.Value * 2.8346456692913384))

                    Strona_Tymczasowa_ExtendedPageDimensions.BleedBox.Width = Strona_Tymczasowa_ExtendedPageDimensions.MediaBox.Width + 2
                    Strona_Tymczasowa_ExtendedPageDimensions.BleedBox.Height = Strona_Tymczasowa_ExtendedPageDimensions.MediaBox.Height + 2
                    Strona_Tymczasowa_ExtendedPageDimensions.BleedBox.Left = Strona_Tymczasowa_ExtendedPageDimensions.MediaBox.Left - 1
                    Strona_Tymczasowa_ExtendedPageDimensions.BleedBox.Top = Strona_Tymczasowa_ExtendedPageDimensions.MediaBox.Top - 1
                    Strona_Tymczasowa_ExtendedPageDimensions.BleedBox.Right = Strona_Tymczasowa_ExtendedPageDimensions.MediaBox.Right + 1
                    Strona_Tymczasowa_ExtendedPageDimensions.BleedBox.Bottom = Strona_Tymczasowa_ExtendedPageDimensions.MediaBox.Bottom + 1


                    OverlayPage.Dimensions = Strona_Tymczasowa_ExtendedPageDimensions


                End If

                Dim apage As Integer = 0
                apage = 1

                ' Visits slots 1 to 8 in order; each area is added after the previous one, so
                ' higher-numbered slots lie above lower ones.
                Do Until apage > 8
                    If BaseFileNames(apage) <> "" Then

                        ' A slot adds nothing to this output page unless its BaseFileNames entry
                        ' is non-empty and PageTable gives a non-zero page for it.
                        If PageTable(apage, a) <> 0 Then
                            ' The measured ImageWidthMm and ImageHeightMm become both the placed
                            ' size and the input to the alignment arithmetic below.
                            SettingsFileWriter.TryReadPageGeometry(_overlayFileNames(apage), PageTable(apage, a), True)

                            imagWidth(apage) = ImpositionHelper.ImageWidthMm
                            imagHeight(apage) = ImpositionHelper.ImageHeightMm

                            Dim posX As Single = 0
                            Dim posY As Single = 0
                            ' The slot's offset (converted from mm) marks where the left edge (L),
                            ' centre (C) or right edge (P) goes, matched against the Messages
                            ' resource strings; if none match, posX stays 0. For example, with
                            ' offset 100 mm (283.46) and width 200, C gives 183.46.
                            If (HorizontalAlignments(apage)) = Messages.ResourceStringL Then
                                posX = CSng(HorizontalOffsets(apage) * 2.8346456692913384)
                            End If
                            If (HorizontalAlignments(apage)) = Messages.ResourceStringC Then
                                posX = CSng(HorizontalOffsets(apage) * 2.8346456692913384 - imagWidth(apage) / 2)
                            End If

                            If (HorizontalAlignments(apage)) = Messages.ResourceStringP Then
                                posX = CSng(HorizontalOffsets(apage) * 2.8346456692913384 - imagWidth(apage))
                            End If

                            ' Vertical placement works the same way: the offset marks the top edge
                            ' (G), centre (C) or bottom edge (D), and posY stays 0 if nothing
                            ' matches.
                            If (VerticalAlignments(apage)) = Messages.ResourceStringG Then
                                posY = CSng(OffsetY(apage) * 2.8346456692913384)
                            End If
                            If (VerticalAlignments(apage)) = Messages.ResourceStringC Then
                                posY = CSng(OffsetY(apage) * 2.8346456692913384 - imagHeight(apage) / 2)
                            End If
                            If (VerticalAlignments(apage)) = Messages.ResourceStringD Then
                                posY = CSng(OffsetY(apage) * 2.8346456692913384 - imagHeight(apage))
                            End If
                            ' Imported at scale 1 and then forced to the measured size of that
                            ' source page.
                            _importedArea = New ImportedPageArea(_overlayFileNames(apage), PageTable(apage, a), posX, posY, 1)
                            _importedArea.Width = imagWidth(apage)
                            _importedArea.Height = imagHeight(apage)


                            OverlayPage.Elements.Add(_importedArea)
                        End If

                    End If
                    apage = apage + 1
                Loop


                ' Added only after all its elements are in place.
                Generowany_Plik_Pdf.Pages.Add(OverlayPage)


                ' Zero-pads the page number to the digit count of the total in lblIloscStron; for
                ' example, page 7 of 120 becomes "007". Because Val is used, a non-numeric label
                ' gives length 1 and no padding.
                Dim pageNumber As String = CStr(a)
                If Len(CStr(Val(pageNumber))) < Len(CStr(Val(lblIloscStron.Text))) Then
                    Dim zeroIndex As Integer = 0
                    Dim zeros As String = ""
                    For zeroIndex = 1 To (Len(CStr(Val(lblIloscStron.Text))) - Len(CStr(Val(pageNumber))))
                        zeros &= "0"
                    Next

                    pageNumber = zeros & pageNumber
                End If

                ' The tb_Nakladacz text is inserted into every output name between the base name
                ' and "_Str_".
                SettingsFileWriter.PendingText = Dodatkowe_Opcje.tb_Nakladacz.Text


                Generowany_Plik_Pdf.Producer = My.Settings.docProducer
                Generowany_Plik_Pdf.Creator = My.Settings.docCreator


                ' Each of the four metadata fields uses its Form_Opcje text when that is
                ' non-empty. Otherwise it uses the output name without folder or extension; for
                ' example, chosen job.pdf and suffix _X give job_X_Str_007.
                If Form_Opcje.TextBoxX_Autor.Text <> "" Then
                    Generowany_Plik_Pdf.Author = Form_Opcje.TextBoxX_Autor.Text
                Else
                    Generowany_Plik_Pdf.Author = System.IO.Path.GetFileNameWithoutExtension(IO.Path.GetFileNameWithoutExtension(plik) & SettingsFileWriter.PendingText & "_Str_" & pageNumber & ".pdf")
                End If

                If Form_Opcje.TextBoxX_Tytul.Text <> "" Then
                    Generowany_Plik_Pdf.Title = Form_Opcje.TextBoxX_Tytul.Text
                Else
                    Generowany_Plik_Pdf.Title = System.IO.Path.GetFileNameWithoutExtension(IO.Path.GetFileNameWithoutExtension(plik) & SettingsFileWriter.PendingText & "_Str_" & pageNumber & ".pdf")
                End If

                If Form_Opcje.TextBoxX_Temat.Text <> "" Then
                    Generowany_Plik_Pdf.Subject = Form_Opcje.TextBoxX_Temat.Text
                Else
                    Generowany_Plik_Pdf.Subject = System.IO.Path.GetFileNameWithoutExtension(IO.Path.GetFileNameWithoutExtension(plik) & SettingsFileWriter.PendingText & "_Str_" & pageNumber & ".pdf")
                End If

                If Form_Opcje.TextBoxX_Keywords.Text <> "" Then
                    Generowany_Plik_Pdf.Keywords = Form_Opcje.TextBoxX_Keywords.Text
                Else

                    Generowany_Plik_Pdf.Keywords = System.IO.Path.GetFileNameWithoutExtension(IO.Path.GetFileNameWithoutExtension(plik) & SettingsFileWriter.PendingText & "_Str_" & pageNumber & ".pdf")
                End If

                ' Target is the chosen folder plus base name, PendingText, "_Str_", padded number
                ' and ".pdf". The check repeats until CanCreateOutputFile returns True; only
                ' FileLocked leaves early, resetting the progress bar and jumping to the label.
                Do Until ImpositionHelper.CanCreateOutputFile(System.IO.Path.GetDirectoryName(plik) & "\" & System.IO.Path.GetFileNameWithoutExtension(plik) & SettingsFileWriter.PendingText & "_Str_" & pageNumber & ".pdf") = True
                    If ImpositionHelper.FileLocked = True Then

                        ProgressBar_Postep.Text = ""
                        ProgressBar_Postep.Value = 0
                        Me.Cursor = Cursors.Default
                        GoTo zalecenie_zatrzymania
                    End If
                Loop

                ' FileLocked is honoured here even when the check above returned True.
                If ImpositionHelper.FileLocked = True Then
                    ProgressBar_Postep.Text = ""
                    ProgressBar_Postep.Value = 0
                    Me.Cursor = Cursors.Default
                    GoTo zalecenie_zatrzymania

                End If

                Generowany_Plik_Pdf.Draw(System.IO.Path.GetDirectoryName(plik) & "\" & System.IO.Path.GetFileNameWithoutExtension(plik) & SettingsFileWriter.PendingText & "_Str_" & pageNumber & ".pdf")

                ' Must be built exactly like the path passed to Draw, because merge and cleanup
                ' open and delete files by this stored name.
                Plik_tmp(a) = System.IO.Path.GetDirectoryName(plik) & "\" & System.IO.Path.GetFileNameWithoutExtension(plik) & SettingsFileWriter.PendingText & "_Str_" & pageNumber & ".pdf"

            Next


            ' Merging happens only when SB_Polacz is both enabled and on; otherwise the per-page
            ' files are the final result.
            If SB_Polacz.Enabled = True And SB_Polacz.Value = True Then
                Dim a As Integer = 0

                ProgressBar_Postep.Text = Messages.txtCzekaj_trwa_laczenie_plikow & vbNewLine & Messages.txtESC

                Dim PlikDoJoin As MergeDocument = New MergeDocument
                ' The merged name drops "_Str_" and the number; with empty PendingText it is the
                ' file picked in the dialog with a .pdf extension, and the dialog gave no
                ' overwrite warning.
                _baseFileName = System.IO.Path.GetDirectoryName(plik) & "\" & System.IO.Path.GetFileNameWithoutExtension(plik) & SettingsFileWriter.PendingText & ".pdf"


                ' Pobieranie kolejnych plikow i dodawanie ich do tego pliku

                Dim docP As PdfDocument

                ' Appends the per-page files in page order; confirming a cancel here leaves all of
                ' them on disk.
                For a = 1 To PageCount
                    Application.DoEvents()
                    If _cancelRequested2 = True Then
                        If SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_dzialanie_modulu, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 1 Then
                            ProgressBar_Postep.Value = 0
                            ProgressBar_Postep.Text = ""
                            Me.Cursor = Cursors.Default
                            Me.CancelButton = ButtonX_Anuluj
                            GoTo zalecenie_zatrzymania
                        Else
                            _cancelRequested2 = False
                        End If
                    End If

                    ProgressBar_Postep.Value = a
                    Me.Refresh()

                    ' Skips pages that have no recorded file.
                    If Plik_tmp(a) <> Nothing Then

                        docP = New PdfDocument(Plik_tmp(a))
                        PlikDoJoin.Append(docP)

                    End If

                Next

                ' On a locked target the method jumps to the label before the final UI reset.
                Do Until ImpositionHelper.CanCreateOutputFile(_baseFileName) = True
                    If ImpositionHelper.FileLocked = True Then
                        GoTo zalecenie_zatrzymania
                    End If
                Loop

                If ImpositionHelper.FileLocked = True Then
                    GoTo zalecenie_zatrzymania

                End If



                ' Unlike the per-page files, the metadata fallback here is the merged file name
                ' including its extension.
                PlikDoJoin.Producer = My.Settings.docProducer
                PlikDoJoin.Creator = My.Settings.docCreator

                If Form_Opcje.TextBoxX_Autor.Text <> "" Then
                    PlikDoJoin.Author = Form_Opcje.TextBoxX_Autor.Text
                Else
                    PlikDoJoin.Author = System.IO.Path.GetFileName(_baseFileName)
                End If

                If Form_Opcje.TextBoxX_Tytul.Text <> "" Then
                    PlikDoJoin.Title = Form_Opcje.TextBoxX_Tytul.Text
                Else
                    PlikDoJoin.Title = System.IO.Path.GetFileName(_baseFileName)
                End If

                If Form_Opcje.TextBoxX_Temat.Text <> "" Then
                    PlikDoJoin.Subject = Form_Opcje.TextBoxX_Temat.Text
                Else
                    PlikDoJoin.Subject = System.IO.Path.GetFileName(_baseFileName)
                End If

                If Form_Opcje.TextBoxX_Keywords.Text <> "" Then
                    PlikDoJoin.Keywords = Form_Opcje.TextBoxX_Keywords.Text
                Else
                    PlikDoJoin.Keywords = System.IO.Path.GetFileName(_baseFileName)
                End If

                ' Draw is attempted only when at least one page was appended.
                If PlikDoJoin.Pages.Count > 0 Then

                    ProgressBar_Postep.Text = Messages.txtCzekaj_zapisywanie_pliku

                    ProgressBar_Postep.Value = 0

                    ' On a write failure the merge error is shown. Exit Sub skips
                    ' zalecenie_zatrzymania, so the cursor and CancelButton are restored here
                    ' directly.
                    Try
                        PlikDoJoin.Draw(_baseFileName)

                    Catch ex As Exception
                        ProgressBar_Postep.Text = ""
                        ProgressBar_Postep.Value = 0

                        SettingsFileWriter.ShowMessageDialog(Messages.txtProgram_nie_moze_polaczyc1, Messages.txtBlad, Messages.txtOK, "", "", "!"c)


                        Me.Cursor = Cursors.Default
                        Me.CancelButton = ButtonX_Anuluj
                        Exit Sub
                    End Try
                End If

                ' Per-page files are removed only after the merged file has been written;
                ' confirming a cancel midway leaves the rest in place.
                For a = 1 To PageCount
                    Application.DoEvents()
                    If _cancelRequested2 = True Then
                        If SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_dzialanie_modulu, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 1 Then
                            ProgressBar_Postep.Text = ""
                            ProgressBar_Postep.Value = 0
                            Me.Cursor = Cursors.Default
                            Me.CancelButton = ButtonX_Anuluj
                            GoTo zalecenie_zatrzymania
                        Else
                            _cancelRequested2 = False
                        End If
                    End If

                    ProgressBar_Postep.Text = Messages.txtCzekaj_trwa_usuwanie & vbNewLine & Messages.txtESC

                    If System.IO.File.Exists(Plik_tmp(a)) = True Then
                        System.IO.File.Delete(Plik_tmp(a))
                    End If
                Next


                ' Opens the output folder and the merged PDF.
                Process.Start(System.IO.Path.GetDirectoryName(plik))
                Process.Start(_baseFileName)

            End If

            ' After the export, whether merged or not, opens the folder of each slot 0 to 8 whose
            ' name is non-empty; slots sharing a folder open it more than once. Nothing also
            ' equals "" here, so unset slots are skipped.
            If _overlayFileNames(0) <> "" Then
                Process.Start(System.IO.Path.GetDirectoryName(_overlayFileNames(0)))
            End If

            If _overlayFileNames(1) <> "" Then
                Process.Start(System.IO.Path.GetDirectoryName(_overlayFileNames(1)))
            End If

            If _overlayFileNames(2) <> "" Then
                Process.Start(System.IO.Path.GetDirectoryName(_overlayFileNames(2)))
            End If

            If _overlayFileNames(3) <> "" Then
                Process.Start(System.IO.Path.GetDirectoryName(_overlayFileNames(3)))
            End If

            If _overlayFileNames(4) <> "" Then
                Process.Start(System.IO.Path.GetDirectoryName(_overlayFileNames(4)))
            End If

            If _overlayFileNames(5) <> "" Then
                Process.Start(System.IO.Path.GetDirectoryName(_overlayFileNames(5)))
            End If

            If _overlayFileNames(6) <> "" Then
                Process.Start(System.IO.Path.GetDirectoryName(_overlayFileNames(6)))
            End If

            If _overlayFileNames(7) <> "" Then
                Process.Start(System.IO.Path.GetDirectoryName(_overlayFileNames(7)))
            End If

            If _overlayFileNames(8) <> "" Then
                Process.Start(System.IO.Path.GetDirectoryName(_overlayFileNames(8)))
            End If

            ' Resets the progress bar, then falls through to the shared exit below.
            ProgressBar_Postep.Text = ""
            ProgressBar_Postep.Value = 0
            Me.Cursor = Cursors.Default
        End If

' Shared exit, reached after success, after a cancelled save dialog and from every GoTo; it hides
' the progress panel, stops CP and maps Esc back to ButtonX_Anuluj.
zalecenie_zatrzymania:
        Me.Cursor = Cursors.Default
        TLP.Visible = False
        TLP.Dock = DockStyle.None
        CP.Visible = False
        CP.IsRunning = False
        Me.CancelButton = ButtonX_Anuluj

    End Sub

End Class
End Namespace
