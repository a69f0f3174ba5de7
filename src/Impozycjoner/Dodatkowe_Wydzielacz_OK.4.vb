' Splits a multi-page PDF into one file per page, then joins those pages back into two separate
' PDFs. WydzielOkladke2 first draws every page of _sourcePath as its own single-page document
' under BasePath. Each path goes into _inputFiles or _outputFiles, depending on whether the page
' is among the first two or lies within the last three positions counted from PageTotal. The
' method then merges the _inputFiles pages into one file and the _outputFiles pages into another,
' both placed beside the source. After each merge it deletes that group's per-page files. Every
' loop polls _cancelRequested, and the shared progress bar reports each phase.
Imports System.IO


Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.Merger
Imports Imposition
Imports SettingsExport

Namespace Impozycjoner
Partial Public Class Dodatkowe_Wydzielacz_OK

    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Runs its phases strictly in order: split, merge and delete the first group, merge and delete
    ''' the second group, open the folder, then empty a work folder. Every early Exit Sub leaves
    ''' behind any files already written by earlier phases.
    ''' </summary>
    Sub WydzielOkladke2()


        ' Cleared while the work runs, so pressing Esc does not fire ButtonX_Anuluj. The cancel
        ' and error paths put it back before returning.
        Me.CancelButton = Nothing

        _cancelRequested = False

        ProgressBar_Postep.Visible = True
        ProgressBar_Postep.Value = 0

        ' The bar's range is the page count, so the split loop's Value = i ends exactly at
        ' Maximum.
        ProgressBar_Postep.Maximum = CInt(ImpositionHelper.PageCountText)


        Me.Refresh()


        Dim NrTX As Integer
        Dim Plik As String
        Dim s As Integer
        Dim i As Integer

        Dim Kat As Integer
        Dim Szerokosc As Single
        Dim Wysokosc As Single
        Dim PozX As Single
        Dim PozY As Single
        Dim Strona As Page
        Dim Obszar As ImportedPageArea
        Dim Wymiary As PageDimensions
        Dim WymiaryRozszerzone As ExtendedPageDimensions
        Dim zaTekst As String

        Dim Dokument As New Document

        ' Both arrays are sized to the page count and slot 0 is never used, because every loop
        ' indexes pages from 1. A slot stays Nothing unless the split loop assigns it, and the
        ' merge and delete loops rely on that.
        ReDim _inputFiles(CInt(ImpositionHelper.PageCountText))
        ReDim _outputFiles(CInt(ImpositionHelper.PageCountText))


        For i = 1 To ImpositionHelper.PageCountText
            ' A fresh Document on each pass means every drawn file holds exactly one page. The
            ' instance created at the declaration is discarded.
            Dokument = New Document()
            ' Pumps pending window messages before the flag is checked, which keeps the form
            ' responsive during the loop.
            System.Windows.Forms.Application.DoEvents()

            If _cancelRequested = True Then
                ' A dialog result of 1 aborts the whole method. Any other answer clears the flag,
                ' and the loop carries on with the current page.
                If SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_dzialanie_modulu, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 1 Then
                    ProgressBar_Postep.Value = 0
                    ProgressBar_Postep.Text = ""
                    ProgressBar_Postep.Visible = False
                    Me.CancelButton = ButtonX_Anuluj
                    Exit Sub
                Else
                    _cancelRequested = False
                End If
            End If

            ' Runs for each page before the size values below are read, so it must stay ahead of
            ' them.
            SettingsFileWriter.TryReadPageGeometry(_sourcePath, i, True)
            Plik = _sourcePath
            NrTX = i

            ProgressBar_Postep.Value = i
            ProgressBar_Postep.Text = Messages.txtStrona & Resources2.StringTable.LookupText(10486) & NrTX & Resources2.StringTable.LookupText(10580) & Messages.txtESC & Resources2.StringTable.LookupText(26946)

            Kat = 0
            PozX = 0
            PozY = 0
            Szerokosc = ImpositionHelper.ImageWidthMm
            Wysokosc = ImpositionHelper.ImageHeightMm

            ' The output page uses the size values for this page. The source page is placed at the
            ' origin at scale 1 with no angle, because Kat, PozX and PozY are all reset to zero
            ' just above.
            Strona = New Page(Szerokosc, Wysokosc, 0)
            Obszar = New ImportedPageArea(Plik, NrTX, PozX, PozY, 1)

            Wymiary = Strona.Dimensions
            WymiaryRozszerzone = New ExtendedPageDimensions(Wymiary.Edge, Wymiary.Body)

            ' The trim box starts at RegistrationSizeMm from the left and FoldOffsetMm from the
            ' top. Its right and bottom edges are those offsets plus its width and height, so the
            ' four edges agree with the two sizes.
            WymiaryRozszerzone.TrimBox.Width = ImpositionHelper.PrintMarginLeft
            WymiaryRozszerzone.TrimBox.Height = ImpositionHelper.PrintMarginRight
            WymiaryRozszerzone.TrimBox.Top = ImpositionHelper.FoldOffsetMm
            WymiaryRozszerzone.TrimBox.Bottom = WymiaryRozszerzone.TrimBox.Top + ImpositionHelper.PrintMarginRight
            WymiaryRozszerzone.TrimBox.Left = ImpositionHelper.RegistrationSizeMm
            WymiaryRozszerzone.TrimBox.Right = WymiaryRozszerzone.TrimBox.Left + ImpositionHelper.PrintMarginLeft

            ' The bleed box is the media box grown by 1 on every side. For a media box spanning 0
            ' to 595 horizontally, the bleed box spans -1 to 596 with width 597.
            WymiaryRozszerzone.BleedBox.Width = WymiaryRozszerzone.MediaBox.Width + 2
            WymiaryRozszerzone.BleedBox.Height = WymiaryRozszerzone.MediaBox.Height + 2
            WymiaryRozszerzone.BleedBox.Left = WymiaryRozszerzone.MediaBox.Left - 1
            WymiaryRozszerzone.BleedBox.Top = WymiaryRozszerzone.MediaBox.Top - 1
            WymiaryRozszerzone.BleedBox.Right = WymiaryRozszerzone.MediaBox.Right + 1
            WymiaryRozszerzone.BleedBox.Bottom = WymiaryRozszerzone.MediaBox.Bottom + 1

            ' Assigning the extended dimensions replaces the page's plain ones, which is how the
            ' trim and bleed boxes set above reach the output.
            Strona.Dimensions = WymiaryRozszerzone
            Obszar.Angle = Kat
            Strona.Elements.Add(Obszar)
            ' The imported area keeps angle 0 while the whole page takes the rotation from
            ' SettingsFileWriter, so any turning happens at page level.
            Strona.Rotate = SettingsFileWriter.PageRotation
            Dokument.Pages.Add(Strona)

            ' Builds padding so that page numbers sort by name. With PageCountText "120" and i =
            ' 7, the inner loop runs 3 - 1 = 2 times, and zaTekst gets two copies of the padding
            ' text.
            zaTekst = ""
            If Len(CStr(i)) < Len(ImpositionHelper.PageCountText) Then
                Dim n As Integer = 0
                For n = 1 To Len(CStr(Val(ImpositionHelper.PageCountText))) - Len(CStr(Val(i)))
                    zaTekst &= Resources2.StringTable.LookupText(10628)
                Next
            End If

            ' Each metadata field uses the text from Form_Opcje when it is filled. Otherwise it
            ' falls back to the same padded per-page name used for the file.
            If Form_Opcje.TextBoxX_Autor.Text <> "" Then
                Dokument.Author = Form_Opcje.TextBoxX_Autor.Text
            Else
                Dokument.Author = Path.GetFileNameWithoutExtension(_sourcePath) & _pageSeparator & zaTekst & i & Resources2.StringTable.LookupText(10686)
            End If

            If Form_Opcje.TextBoxX_Tytul.Text <> "" Then
                Dokument.Title = Form_Opcje.TextBoxX_Tytul.Text
            Else
                Dokument.Title = Path.GetFileNameWithoutExtension(_sourcePath) & _pageSeparator & zaTekst & i & Resources2.StringTable.LookupText(10686)
            End If

            If Form_Opcje.TextBoxX_Temat.Text <> "" Then
                Dokument.Subject = Form_Opcje.TextBoxX_Temat.Text
            Else
                Dokument.Subject = Path.GetFileNameWithoutExtension(_sourcePath) & _pageSeparator & zaTekst & i & Resources2.StringTable.LookupText(10686)
            End If

            If Form_Opcje.TextBoxX_Keywords.Text <> "" Then
                Dokument.Keywords = Form_Opcje.TextBoxX_Keywords.Text
            Else
                Dokument.Keywords = Path.GetFileNameWithoutExtension(_sourcePath) & _pageSeparator & zaTekst & i & Resources2.StringTable.LookupText(10686)
            End If

            ' The loop only ends when CanCreateOutputFile accepts the path or FileLocked becomes
            ' true. In the second case the method returns, and no later pages are produced.
            Do Until ImpositionHelper.CanCreateOutputFile(SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(42516) & Path.GetFileNameWithoutExtension(_sourcePath) & _pageSeparator & zaTekst & i & Resources2.StringTable.LookupText(10686))
                If ImpositionHelper.FileLocked Then Exit Sub
            Loop

            If ImpositionHelper.FileLocked Then Exit Sub

            ' Writes the single-page file into the BasePath subfolder under the padded name built
            ' from the source name, the separator and the page number.
            Dokument.Draw(SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(42516) & Path.GetFileNameWithoutExtension(_sourcePath) & _pageSeparator & zaTekst & i & Resources2.StringTable.LookupText(10686))

            ' Together with the next test, this gives each page exactly one slot. With PageTotal
            ' 10, pages 1, 2, 8, 9 and 10 go to _inputFiles, and pages 3 to 7 go to _outputFiles.
            If i <= 2 Or i >= ImpositionHelper.PageTotal - 2 Then
                _inputFiles(i) = SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(42516) & Path.GetFileNameWithoutExtension(_sourcePath) & _pageSeparator & zaTekst & i & Resources2.StringTable.LookupText(10686)
            End If

            If i > 2 And i < ImpositionHelper.PageTotal - 2 Then
                _outputFiles(i) = SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(42516) & Path.GetFileNameWithoutExtension(_sourcePath) & _pageSeparator & zaTekst & i & Resources2.StringTable.LookupText(10686)
            End If
        Next


        'Tworzenie okładki

        Dim file_name_OKLADKA As String
        Dim file_name_WKLEJKA As String

        ' These suffixes from Dodatkowe_Opcje tell the two merged outputs apart. Both outputs
        ' otherwise share the source's folder and base name.
        file_name_OKLADKA = Dodatkowe_Opcje.tb_Wydzielacz_Okladka.Text
        file_name_WKLEJKA = Dodatkowe_Opcje.tb_Wydzielacz_Wklad.Text

        s = 0


        ' The bar's text changes to the merge message here. Its value is then driven by s inside
        ' the merge loop.
        ProgressBar_Postep.Text = Messages.txtCzekaj_trwa_laczenie_plikow & Resources2.StringTable.LookupText(10580) & Messages.txtESC & Resources2.StringTable.LookupText(26946)


        'okladkę
        Dim doc_target As New MergeDocument

        ' The limit is the page count, so every page slot is visited.
        For s = 1 To ImpositionHelper.PageCountText
            System.Windows.Forms.Application.DoEvents()

            If _cancelRequested = True Then
                If SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_dzialanie_modulu, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 1 Then
                    ProgressBar_Postep.Visible = False
                    ProgressBar_Postep.Value = 0
                    ProgressBar_Postep.Text = ""
                    Me.Cursor = Cursors.Default
                    Me.CancelButton = ButtonX_Anuluj


                    Exit Sub
                Else
                    _cancelRequested = False
                End If

            End If


            ' Value runs one ahead of s while pages are appended.
            ProgressBar_Postep.Value = s + 1
            Me.Refresh()



            ' Appends the first group in ascending page order, skipping slots the split loop left
            ' as Nothing.
            If _inputFiles(s) <> Nothing Then
                Dim target_doc As New PdfDocument(_inputFiles(s))
                doc_target.Append(target_doc)

            End If
        Next

        Dim x As String
        ' The first merged file sits in the source's own folder. Its name is the source base name
        ' followed by the text from tb_Wydzielacz_Okladka.
        x = Path.GetDirectoryName(_sourcePath) & "\" & Path.GetFileNameWithoutExtension(_sourcePath) & file_name_OKLADKA & Resources2.StringTable.LookupText(10686)

        Do Until ImpositionHelper.CanCreateOutputFile(x)
            If ImpositionHelper.FileLocked Then Exit Sub
        Loop

        If ImpositionHelper.FileLocked Then Exit Sub


        ' Producer and Creator always come from application settings, unlike the fields below,
        ' which can be overridden by the user.
        doc_target.Producer = My.Settings.docProducer

        doc_target.Creator = My.Settings.docCreator


        ' For the merged file, the fallback metadata is the output file name including its
        ' extension, not the per-page name.
        If Form_Opcje.TextBoxX_Autor.Text <> "" Then
            doc_target.Author = Form_Opcje.TextBoxX_Autor.Text
        Else
            doc_target.Author = Path.GetFileName(x)
        End If

        If Form_Opcje.TextBoxX_Tytul.Text <> "" Then
            doc_target.Title = Form_Opcje.TextBoxX_Tytul.Text
        Else
            doc_target.Title = Path.GetFileName(x)
        End If


        If Form_Opcje.TextBoxX_Temat.Text <> "" Then
            doc_target.Subject = Form_Opcje.TextBoxX_Temat.Text
        Else
            doc_target.Subject = Path.GetFileName(x)
        End If

        If Form_Opcje.TextBoxX_Keywords.Text <> "" Then
            doc_target.Keywords = Form_Opcje.TextBoxX_Keywords.Text
        Else
            doc_target.Keywords = Path.GetFileName(x)
        End If


        ' Nothing is written when no pages were appended. The deletion loop still runs afterwards.
        If doc_target.Pages.Count > 0 Then
            ProgressBar_Postep.Text = Messages.txtCzekaj_zapisywanie_pliku & Resources2.StringTable.LookupText(26958)
            ProgressBar_Postep.Value = 0

            Try
                doc_target.Draw(x)


            Catch ex As Exception
                ProgressBar_Postep.Visible = False
                ProgressBar_Postep.Text = ""
                ProgressBar_Postep.Value = 0

                ' When drawing fails, the message is shown and the method returns before the
                ' deletion loop, so this group's per-page files stay on disk.
                SettingsFileWriter.ShowMessageDialog(Messages.txtProgram_nie_moze_polaczyc1, Messages.txtBlad, Resources2.StringTable.LookupText(10596), "", "", "!"c)
                Me.Cursor = Cursors.Default
                Me.CancelButton = ButtonX_Anuluj


                Exit Sub
            End Try


        End If

        ' Removes the first group's per-page files now that they are merged. It checks for
        ' cancellation on each pass, just like the other loops.
        For s = 1 To ImpositionHelper.PageCountText
            System.Windows.Forms.Application.DoEvents()

            If _cancelRequested = True Then
                If SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_dzialanie_modulu, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 1 Then
                    ProgressBar_Postep.Visible = False
                    ProgressBar_Postep.Text = ""
                    ProgressBar_Postep.Value = 0
                    Me.Cursor = Cursors.Default
                    Me.CancelButton = ButtonX_Anuluj
                    Exit Sub
                Else
                    _cancelRequested = False
                End If
            End If


            ProgressBar_Postep.Text = Messages.txtCzekaj_trwa_usuwanie & Resources2.StringTable.LookupText(10580) & Messages.txtESC & Resources2.StringTable.LookupText(26946)
            ' File.Exists returns False for a Nothing slot, so slots that belong to the other
            ' group are passed over without error.
            If System.IO.File.Exists(_inputFiles(s)) Then
                System.IO.File.Delete(_inputFiles(s))

            End If


        Next


        ProgressBar_Postep.Value = 0

        ProgressBar_Postep.Text = ""


        s = 0

        ProgressBar_Postep.Text = Messages.txtCzekaj_trwa_laczenie_plikow & Resources2.StringTable.LookupText(10580) & Messages.txtESC & Resources2.StringTable.LookupText(26946)


        ' A new MergeDocument ensures the second output does not also contain the first group's
        ' pages.
        doc_target = New MergeDocument

        For s = 1 To ImpositionHelper.PageCountText
            System.Windows.Forms.Application.DoEvents()

            If _cancelRequested = True Then
                If SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_dzialanie_modulu, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 1 Then
                    ProgressBar_Postep.Visible = False
                    ProgressBar_Postep.Value = 0
                    ProgressBar_Postep.Text = ""
                    Me.Cursor = Cursors.Default
                    Me.CancelButton = ButtonX_Anuluj

                    Exit Sub
                Else
                    _cancelRequested = False
                End If
            End If


            ProgressBar_Postep.Value = s + 1
            Me.Refresh()


            ' Only pages from the middle of the document were recorded in _outputFiles, so only
            ' those are appended here, in page order.
            If _outputFiles(s) <> Nothing Then
                Dim target_doc As New PdfDocument(_outputFiles(s))
                doc_target.Append(target_doc)

            End If
        Next

        ' Same folder and base name as the first output, but with the suffix from
        ' tb_Wydzielacz_Wklad. x is reused, so the later folder opening refers to this path.
        x = Path.GetDirectoryName(_sourcePath) & "\" & Path.GetFileNameWithoutExtension(_sourcePath) & file_name_WKLEJKA & Resources2.StringTable.LookupText(10686)

        Do Until ImpositionHelper.CanCreateOutputFile(x)
            If ImpositionHelper.FileLocked Then Exit Sub
        Loop


        If ImpositionHelper.FileLocked Then Exit Sub


        doc_target.Producer = My.Settings.docProducer

        doc_target.Creator = My.Settings.docCreator


        If Form_Opcje.TextBoxX_Autor.Text <> "" Then
            doc_target.Author = Form_Opcje.TextBoxX_Autor.Text
        Else
            doc_target.Author = Path.GetFileName(x)
        End If

        If Form_Opcje.TextBoxX_Tytul.Text <> "" Then
            doc_target.Title = Form_Opcje.TextBoxX_Tytul.Text
        Else
            doc_target.Title = Path.GetFileName(x)
        End If


        If Form_Opcje.TextBoxX_Temat.Text <> "" Then
            doc_target.Subject = Form_Opcje.TextBoxX_Temat.Text
        Else
            doc_target.Subject = Path.GetFileName(x)
        End If

        If Form_Opcje.TextBoxX_Keywords.Text <> "" Then
            doc_target.Keywords = Form_Opcje.TextBoxX_Keywords.Text
        Else
            doc_target.Keywords = Path.GetFileName(x)
        End If


        ' Same guard and error handling as for the first output. A failure here leaves the second
        ' group's per-page files in place.
        If doc_target.Pages.Count > 0 Then
            ProgressBar_Postep.Text = Messages.txtCzekaj_zapisywanie_pliku & Resources2.StringTable.LookupText(26958)
            ProgressBar_Postep.Value = 0


            Try
                doc_target.Draw(x)

            Catch ex As Exception
                ProgressBar_Postep.Visible = False
                ProgressBar_Postep.Text = ""
                ProgressBar_Postep.Value = 0


                SettingsFileWriter.ShowMessageDialog(Messages.txtProgram_nie_moze_polaczyc1, Messages.txtBlad, Resources2.StringTable.LookupText(10596), "", "", "!"c)
                Me.Cursor = Cursors.Default
                Me.CancelButton = ButtonX_Anuluj

                Exit Sub
            End Try


        End If



        ' Deletes the second group's per-page files. Slots that are Nothing are skipped by the
        ' existence check.
        For s = 1 To ImpositionHelper.PageCountText
            System.Windows.Forms.Application.DoEvents()

            If _cancelRequested = True Then
                If SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_dzialanie_modulu, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 1 Then
                    ProgressBar_Postep.Visible = False
                    ProgressBar_Postep.Text = ""
                    ProgressBar_Postep.Value = 0
                    Me.Cursor = Cursors.Default
                    Me.CancelButton = ButtonX_Anuluj
                    Exit Sub
                Else
                    _cancelRequested = False
                End If
            End If


            ProgressBar_Postep.Text = Messages.txtCzekaj_trwa_usuwanie & Resources2.StringTable.LookupText(10580) & Messages.txtESC & Resources2.StringTable.LookupText(26946)
            If System.IO.File.Exists(_outputFiles(s)) Then
                System.IO.File.Delete(_outputFiles(s))

            End If


        Next


        ' Opens the folder holding both outputs through the shell, passing the form's TopMost
        ' value as a string argument.
        Process.Start(Path.GetDirectoryName(x), CStr(Me.TopMost))
        Me.Refresh()

        Try

            ' Removes every PDF from a second folder under BasePath. The folder name comes from
            ' the string table.
            Dim di As String() = Directory.GetFiles(SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(55724), "*.pdf")


            For Each deleteFile In di
                System.IO.File.Delete(deleteFile)


            Next

        Catch d As DirectoryNotFoundException

            ' Only a missing folder is tolerated: its message goes to the console and the method
            ' goes on to reset the bar. Any other exception from the deletion propagates to the
            ' caller.
            Console.WriteLine(d.Message)

        End Try


        ' Resets and hides the bar on the normal completion path. The early exits do the same on
        ' their own.
        ProgressBar_Postep.Value = 0

        ProgressBar_Postep.Text = ""

        ProgressBar_Postep.Visible = False

        Exit Sub
    End Sub

End Class
End Namespace
