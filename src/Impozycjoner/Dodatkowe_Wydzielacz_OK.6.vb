Imports System.IO
Imports Imposition
Imports SettingsExport

Namespace Impozycjoner
Partial Public Class Dodatkowe_Wydzielacz_OK
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Splits the source PDF in _sourcePath into two files beside it, one with the odd pages and
    ''' one with the even pages, each in page order. It first writes every page to its own temporary
    ''' PDF under SettingsFileWriter.BasePath, recording odd-page paths in _inputFiles and even-page
    ''' paths in _outputFiles. It then merges each list into one output file and deletes the
    ''' temporaries. UsunPlikiTymczasowe relies on both arrays having been sized and filled here.
    ''' </summary>
    Public Sub WydzielParzyste()
        ' ********************************************************************************************************************
        ' Wypalanie separacji fragmentu pliku PDF
        ' ********************************************************************************************************************
        ' ********************************************************************************************************************
        ' Wyłaczenie możliwości przerwania procesu przez użytkownika
        ' ********************************************************************************************************************
        Me.CancelButton = Nothing
        ' Clears any request left from before, so the first check after DoEvents does not prompt
        ' at once.
        _cancelRequested = False
        ' ********************************************************************************************************************
        ' Uruchomienie obsługi paska postępu
        ' ********************************************************************************************************************
        ProgressBar_Postep.Visible = True
        ProgressBar_Postep.Value = 0
        ' CInt throws if PageCountText is not numeric. The same count bounds the page loop and all
        ' merge and delete loops.
        ProgressBar_Postep.Maximum = CInt(ImpositionHelper.PageCountText)
        ' Repaints the form so the progress bar shows before the page loop. That loop keeps the UI
        ' thread busy apart from the DoEvents calls.
        Me.Refresh()
        ' ****************************************************************************************************************
        ' Tworzymy nowy obiekt pliku wyjściowego
        ' ****************************************************************************************************************
        Dim doc_Output As New ceTe.DynamicPDF.Document()
        Dim kStrona_Wyjsciowa As Integer
        Dim ds_StronaWstawiana As String
        Dim dx_StronaWstawiana As Integer
        ' Size and import offset of each generated page; all are reset on every pass of the page
        ' loop.
        Dim dPob_Format_Dlugosc, dPob_Format_Szerokosc, dPos_X, dPos_Y As Single
        Dim dStrona_Wyjsciowa As ceTe.DynamicPDF.Page
        Dim doc_Plik_Zadrukowany_PDF_Strona As ceTe.DynamicPDF.Merger.ImportedPageArea
        Dim dPageDims As ceTe.DynamicPDF.PageDimensions
        Dim dExtendedPageDims As ceTe.DynamicPDF.ExtendedPageDimensions
        ' ****************************************************************************************************************
        ' Generujemy arkusze zadrukowane
        ' ****************************************************************************************************************
        ReDim _inputFiles((CInt(ImpositionHelper.PageCountText) + 1) \ 2)
        ReDim _outputFiles((CInt(ImpositionHelper.PageCountText) + 1) \ 2)
        ' Starts at 1, the first used slot of both arrays.
        Dim nrPary As Integer = 1
        ' ****************************************************************************************************************
        ' Wypalanie separacji
        ' ****************************************************************************************************************
        For i1 As Integer = 1 To CInt(ImpositionHelper.PageCountText)
            ' A fresh document on every pass means each temporary file holds exactly one page. The
            ' document created at the declaration is discarded.
            doc_Output = New ceTe.DynamicPDF.Document()
            ' DoEvents lets pending key input be handled, which can set _cancelRequested between
            ' pages. Answering No clears the flag and the loop goes on.
            System.Windows.Forms.Application.DoEvents()
            ' The check sits at the top of each pass, so a request is acted on only between pages
            ' and never in the middle of building one.
            If _cancelRequested = True Then
                ' Only DialogResult.OK from the prompt ends the run. In this first phase the
                ' temporary pages written so far are deleted before leaving.
                If SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_dzialanie_modulu, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = System.Windows.Forms.DialogResult.OK Then
                    ProgressBar_Postep.Value = 0
                    ProgressBar_Postep.Text = ""
                    ProgressBar_Postep.Visible = False
                    UsunPlikiTymczasowe()
                    Exit Sub
                End If
                _cancelRequested = False
            End If
            ' ****************************************************************************************************************
            ' Ustawiam źródło pliku wyjsciowego
            ' ****************************************************************************************************************
            SettingsFileWriter.TryReadPageGeometry(_sourcePath, i1, True)
            ' ****************************************************************************************************************
            ' Ustawiam informacje o postępie wykonywania operacji
            ' ****************************************************************************************************************
            ds_StronaWstawiana = _sourcePath
            ' The page number passed to ImportedPageArea is 1-based, matching i1.
            dx_StronaWstawiana = i1
            ProgressBar_Postep.Value = i1
            ' The label shows the current page number together with the Esc hint text from
            ' Messages.
            ProgressBar_Postep.Text = Messages.txtStrona & " " & CStr(dx_StronaWstawiana) & " " & Messages.txtESC & " " & Messages.txtNacisnij_ESC
            ' ****************************************************************************************************************
            ' Generujemy pojedynczą stronę zadrukowaną
            ' ****************************************************************************************************************
            kStrona_Wyjsciowa = 0
            dPos_X = 0
            dPos_Y = 0
            ' Every output page takes its size from ImageWidthMm and ImageHeightMm rather than
            ' from the source page, so all pages of a run share one size.
            dPob_Format_Szerokosc = ImpositionHelper.ImageWidthMm
            dPob_Format_Dlugosc = ImpositionHelper.ImageHeightMm
            ' Margin 0, the import at 0,0 and scale 1 place the source page unscaled at the page
            ' origin.
            dStrona_Wyjsciowa = New ceTe.DynamicPDF.Page(dPob_Format_Szerokosc, dPob_Format_Dlugosc, 0)
            doc_Plik_Zadrukowany_PDF_Strona = New ceTe.DynamicPDF.Merger.ImportedPageArea(ds_StronaWstawiana, dx_StronaWstawiana, dPos_X, dPos_Y, 1)
            ' ****************************************************************************************************************
            ' PageMarks - miejsce na miejsce obrębu
            ' ****************************************************************************************************************
            dPageDims = dStrona_Wyjsciowa.Dimensions
            ' The extended dimensions start from the new page's edge and body values. The MediaBox
            ' read for the bleed box below comes from this object.
            dExtendedPageDims = New ceTe.DynamicPDF.ExtendedPageDimensions(dPageDims.Edge, dPageDims.Body)
            ' The trim box size comes from PrintMarginLeft (width) and PrintMarginRight (height).
            ' It is placed at RegistrationSizeMm from the left and FoldOffsetMm from the
            ' top. Right and Bottom are derived so the box keeps that size, e.g. left 10 and width
            ' 200 give right 210.
            dExtendedPageDims.TrimBox.Width = ImpositionHelper.PrintMarginLeft
            dExtendedPageDims.TrimBox.Height = ImpositionHelper.PrintMarginRight
            dExtendedPageDims.TrimBox.Top = ImpositionHelper.FoldOffsetMm
            dExtendedPageDims.TrimBox.Bottom = dExtendedPageDims.TrimBox.Top + ImpositionHelper.PrintMarginRight
            dExtendedPageDims.TrimBox.Left = ImpositionHelper.RegistrationSizeMm
            dExtendedPageDims.TrimBox.Right = dExtendedPageDims.TrimBox.Left + ImpositionHelper.PrintMarginLeft
            ' The bleed box is the media box grown by 1 unit on every side, hence +2 on width and
            ' height. A 600×800 media box gives 602×802.
            dExtendedPageDims.BleedBox.Width = dExtendedPageDims.MediaBox.Width + 2
            dExtendedPageDims.BleedBox.Height = dExtendedPageDims.MediaBox.Height + 2
            dExtendedPageDims.BleedBox.Left = dExtendedPageDims.MediaBox.Left - 1
            dExtendedPageDims.BleedBox.Top = dExtendedPageDims.MediaBox.Top - 1
            dExtendedPageDims.BleedBox.Right = dExtendedPageDims.MediaBox.Right + 1
            dExtendedPageDims.BleedBox.Bottom = dExtendedPageDims.MediaBox.Bottom + 1
            ' ****************************************************************************************************************
            ' PageMarks - koniec przypisywania
            ' ****************************************************************************************************************
            dStrona_Wyjsciowa.Dimensions = dExtendedPageDims
            ' kStrona_Wyjsciowa is always 0 here, so the imported content is never rotated. Page
            ' rotation comes only from SettingsFileWriter.PageRotation.
            doc_Plik_Zadrukowany_PDF_Strona.Angle = kStrona_Wyjsciowa
            ' The imported source page is the only element on the output page.
            dStrona_Wyjsciowa.Elements.Add(doc_Plik_Zadrukowany_PDF_Strona)
            ' Rotation applies to the whole output page, and every page of the run uses the same
            ' SettingsFileWriter.PageRotation value.
            dStrona_Wyjsciowa.Rotate = SettingsFileWriter.PageRotation
            doc_Output.Pages.Add(dStrona_Wyjsciowa)
            ' Padding prefix for the page number. It stays empty when the number already has as
            ' many digits as the page count.
            Dim VP_PStr As String = ""
            ' Zero-pads the page number to the width of the page count so the temporary file names
            ' have equal length. With 120 pages, page 7 becomes "007".
            If Len(CStr(i1)) < Len(ImpositionHelper.PageCountText) Then
                For ii0 As Integer = 1 To Len(CStr(Val(ImpositionHelper.PageCountText))) - Len(CStr(Val(i1)))
                    VP_PStr = VP_PStr & "0"
                Next
            End If
            ' ****************************************************************************************************************
            ' Dodanie autora
            ' ****************************************************************************************************************
            If Form_Opcje.TextBoxX_Autor.Text <> "" Then
                doc_Output.Author = Form_Opcje.TextBoxX_Autor.Text
            Else
                doc_Output.Author = IO.Path.GetFileNameWithoutExtension(_sourcePath) & PdfTmpData & VP_PStr & i1 & ".pdf"
            End If
            ' ****************************************************************************************************************
            ' Dodanie tytulu
            ' ****************************************************************************************************************
            If Form_Opcje.TextBoxX_Tytul.Text <> "" Then
                doc_Output.Title = Form_Opcje.TextBoxX_Tytul.Text
            Else
                doc_Output.Title = IO.Path.GetFileNameWithoutExtension(_sourcePath) & PdfTmpData & VP_PStr & i1 & ".pdf"
            End If
            If Form_Opcje.TextBoxX_Temat.Text <> "" Then
                doc_Output.Subject = Form_Opcje.TextBoxX_Temat.Text
            Else
                doc_Output.Subject = IO.Path.GetFileNameWithoutExtension(_sourcePath) & PdfTmpData & VP_PStr & i1 & ".pdf"
            End If
            ' ****************************************************************************************************************
            ' Słowa kluczowe
            ' ****************************************************************************************************************
            If Form_Opcje.TextBoxX_Keywords.Text <> "" Then
                doc_Output.Keywords = Form_Opcje.TextBoxX_Keywords.Text
            Else
                doc_Output.Keywords = IO.Path.GetFileNameWithoutExtension(_sourcePath) & PdfTmpData & VP_PStr & i1 & ".pdf"
            End If
            ' Retries until the temporary path can be written. The only other way out is
            ' FileLocked turning True, which jumps to the end of the method, where the temporary
            ' pages are deleted and the progress bar is hidden.
            Do While ImpositionHelper.CanCreateOutputFile(SettingsFileWriter.BasePath & "\" & IO.Path.GetFileNameWithoutExtension(_sourcePath) & PdfTmpData & VP_PStr & i1 & ".pdf") = False
                If ImpositionHelper.FileLocked = True Then GoTo Przerwij_Wydzielenie_Separacji
            Loop
            ' Re-checked after the loop. If FileLocked is True once CanCreateOutputFile has
            ' returned True, the page is not drawn and the run jumps to cleanup.
            If ImpositionHelper.FileLocked = True Then GoTo Przerwij_Wydzielenie_Separacji
            ' Writes the one-page document. For source book.pdf with 120 pages, page 7 goes to
            ' BasePath, a backslash, then book, PdfTmpData, 007 and .pdf.
            doc_Output.Draw(SettingsFileWriter.BasePath & "\" & IO.Path.GetFileNameWithoutExtension(_sourcePath) & PdfTmpData & VP_PStr & i1 & ".pdf")
            ' ****************************************************************************************************************
            ' Zapianie numerów stron, które będą zapisywane póżniej
            ' ****************************************************************************************************************
            If i1 Mod 2 = 1 Then
                _inputFiles(nrPary) = SettingsFileWriter.BasePath & "\" & IO.Path.GetFileNameWithoutExtension(_sourcePath) & PdfTmpData & VP_PStr & i1 & ".pdf"
            End If
            ' ****************************************************************************************************************
            ' Zapianie numerów stron, które będą zapisywane póżniej
            ' ****************************************************************************************************************
            If i1 Mod 2 = 0 Then
                ' Even pages go to _outputFiles, which feeds the second merge and the file with
                ' the even-page suffix.
                _outputFiles(nrPary) = SettingsFileWriter.BasePath & "\" & IO.Path.GetFileNameWithoutExtension(_sourcePath) & PdfTmpData & VP_PStr & i1 & ".pdf"
                ' The slot index advances only after an even page, so pages 2k-1 and 2k share slot
                ' k.
                nrPary += 1
            End If
        Next
        ' ********************************************************************************************************************
        ' Wypalanie separacji parz/nieparz
        ' ********************************************************************************************************************
        Dim przyrostekParzyste As String = Dodatkowe_Opcje.tb_Wydzielacz_Parzyste.Text
        Dim przyrostekNieparzyste As String = Dodatkowe_Opcje.tb_Wydzielacz_Nieparzyste.Text
        ' Serves as the counter of all four merge and delete loops below.
        Dim nrPliku As Integer = 0
        ' ********************************************************************************************************************
        ' Ustawiam informacje o stanie procesu
        ' ********************************************************************************************************************
        ProgressBar_Postep.Text = Messages.txtCzekaj_trwa_laczenie_plikow & " " & Messages.txtESC & " " & Messages.txtNacisnij_ESC
        ' Collects the odd pages in ascending order, since slot k of _inputFiles holds page 2k-1.
        Dim scalony As New ceTe.DynamicPDF.Merger.MergeDocument()
        For nrPliku = 1 To (CInt(ImpositionHelper.PageCountText) + 1) \ 2
            ' ********************************************************************************************************************
            ' Wyłączamy proces po naciśnięciu klawisza
            ' ********************************************************************************************************************
            System.Windows.Forms.Application.DoEvents()
            ' This and the later cancel checks restore the cursor and CancelButton before leaving.
            ' They do not call UsunPlikiTymczasowe, so temporary pages not yet deleted stay in
            ' BasePath.
            If _cancelRequested = True Then
                If SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_dzialanie_modulu, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = System.Windows.Forms.DialogResult.OK Then
                    ProgressBar_Postep.Visible = False
                    ProgressBar_Postep.Value = 0
                    ProgressBar_Postep.Text = ""
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    Me.CancelButton = ButtonX_Anuluj
                    Exit Sub
                End If
                _cancelRequested = False
            End If
            ' Shows merge progress as the slot number plus one, against the maximum set to the
            ' page count.
            ProgressBar_Postep.Value = nrPliku + 1
            Me.Refresh()
            ' VB string comparison treats Nothing and "" as equal, so both are skipped.
            If _inputFiles(nrPliku) <> Nothing Then
                ' Each temporary file holds one page, so every append adds exactly one page to the
                ' merge.
                Dim dokument As New ceTe.DynamicPDF.Merger.PdfDocument(_inputFiles(nrPliku))
                scalony.Append(dokument)
            End If
        Next nrPliku
        ' The odd-page file goes next to the source PDF, named after it plus the odd-page suffix
        ' in przyrostekNieparzyste. For example, book.pdf with suffix "_n" gives book_n.pdf.
        Dim Out_FileName As String = IO.Path.GetDirectoryName(_sourcePath) & "\" & IO.Path.GetFileNameWithoutExtension(_sourcePath) & przyrostekNieparzyste & ".pdf"
        ' Waits until the odd-page output path can be written. FileLocked turning True leaves
        ' through the cleanup label instead.
        Do While ImpositionHelper.CanCreateOutputFile(Out_FileName) = False
            If ImpositionHelper.FileLocked = True Then GoTo Przerwij_Wydzielenie_Separacji
        Loop
        ' If FileLocked is still True, both the odd and the even outputs are skipped and control
        ' falls through to the cleanup label.
        If ImpositionHelper.FileLocked = False Then
            ' Producer and Creator come from application settings. The other four fields use the
            ' Form_Opcje text or, when it is empty, the output file name with extension, e.g.
            ' book_n.pdf.
            scalony.Producer = My.Settings.docProducer
            scalony.Creator = My.Settings.docCreator
            If Form_Opcje.TextBoxX_Autor.Text <> "" Then
                scalony.Author = Form_Opcje.TextBoxX_Autor.Text
            Else
                scalony.Author = IO.Path.GetFileName(Out_FileName)
            End If
            If Form_Opcje.TextBoxX_Tytul.Text <> "" Then
                scalony.Title = Form_Opcje.TextBoxX_Tytul.Text
            Else
                scalony.Title = IO.Path.GetFileName(Out_FileName)
            End If
            If Form_Opcje.TextBoxX_Temat.Text <> "" Then
                scalony.Subject = Form_Opcje.TextBoxX_Temat.Text
            Else
                scalony.Subject = IO.Path.GetFileName(Out_FileName)
            End If
            If Form_Opcje.TextBoxX_Keywords.Text <> "" Then
                scalony.Keywords = Form_Opcje.TextBoxX_Keywords.Text
            Else
                scalony.Keywords = IO.Path.GetFileName(Out_FileName)
            End If
            ' A merge with no pages writes nothing, e.g. the even file of a one-page job.
            ' Temporary file deletion and the later steps still run.
            If scalony.Pages.Count > 0 Then
                ProgressBar_Postep.Text = Messages.txtCzekaj_zapisywanie_pliku
                ProgressBar_Postep.Value = 0
                ' A failed write shows an error and leaves the method before the deletion loop, so
                ' the odd-page temporaries stay on disk.
                Try
                    scalony.Draw(Out_FileName)
                Catch ex As Exception
                    ProgressBar_Postep.Visible = False
                    ProgressBar_Postep.Text = ""
                    ProgressBar_Postep.Value = 0
                    SettingsFileWriter.ShowMessageDialog(Messages.txtProgram_nie_moze_polaczyc1, Messages.txtBlad, "!!!", "", "", "!"c)
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    Me.CancelButton = ButtonX_Anuluj
                    Exit Sub
                End Try
            End If
            ' Deletes the odd-page temporaries once their merged file has been written, or once
            ' the write was skipped for having no pages.
            For nrPliku = 1 To (CInt(ImpositionHelper.PageCountText) + 1) \ 2
                ' ********************************************************************************************************************
                ' Wyłączamy proces po naciśnięciu klawisza
                ' ********************************************************************************************************************
                System.Windows.Forms.Application.DoEvents()
                If _cancelRequested = True Then
                    If SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_dzialanie_modulu, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = System.Windows.Forms.DialogResult.OK Then
                        ProgressBar_Postep.Visible = False
                        ProgressBar_Postep.Text = ""
                        ProgressBar_Postep.Value = 0
                        Me.Cursor = System.Windows.Forms.Cursors.Default
                        Me.CancelButton = ButtonX_Anuluj
                        Exit Sub
                    End If
                    _cancelRequested = False
                End If
                ProgressBar_Postep.Text = Messages.txtCzekaj_trwa_usuwanie & " " & Messages.txtESC & " " & Messages.txtNacisnij_ESC
                If IO.File.Exists(_inputFiles(nrPliku)) Then
                    IO.File.Delete(_inputFiles(nrPliku))
                End If
            Next nrPliku
            ' Resets the bar between the odd and the even phases.
            ProgressBar_Postep.Value = 0
            ProgressBar_Postep.Text = ""
            ' ********************************************************************************************************************
            ' Wypalanie separacji z nieparz/nieparz
            ' ********************************************************************************************************************
            nrPliku = 0
            ' ********************************************************************************************************************
            ' Ustawiam informacje o stanie procesu
            ' ********************************************************************************************************************
            ProgressBar_Postep.Text = Messages.txtCzekaj_trwa_laczenie_plikow & " " & Messages.txtESC & " " & Messages.txtNacisnij_ESC
            ' A new merge object, so the even-page file contains none of the odd pages appended
            ' above.
            scalony = New ceTe.DynamicPDF.Merger.MergeDocument()
            ' Slot k of _outputFiles holds page 2k, so the even pages come out in ascending order.
            For nrPliku = 1 To (CInt(ImpositionHelper.PageCountText) + 1) \ 2
                ' ********************************************************************************************************************
                ' Wyłączamy proces po naciśnięciu klawisza
                ' ********************************************************************************************************************
                System.Windows.Forms.Application.DoEvents()
                If _cancelRequested = True Then
                    If SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_dzialanie_modulu, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = System.Windows.Forms.DialogResult.OK Then
                        ProgressBar_Postep.Visible = False
                        ProgressBar_Postep.Value = 0
                        ProgressBar_Postep.Text = ""
                        Me.Cursor = System.Windows.Forms.Cursors.Default
                        Me.CancelButton = ButtonX_Anuluj
                        Exit Sub
                    End If
                    _cancelRequested = False
                End If
                ProgressBar_Postep.Value = nrPliku + 1
                Me.Refresh()
                ' For an odd page count the last even slot is Nothing and is skipped here.
                If _outputFiles(nrPliku) <> Nothing Then
                    Dim dokument As New ceTe.DynamicPDF.Merger.PdfDocument(_outputFiles(nrPliku))
                    scalony.Append(dokument)
                End If
            Next nrPliku
            ' The even-page file uses przyrostekParzyste, the even-page suffix, in the same folder as the source.
            Out_FileName = IO.Path.GetDirectoryName(_sourcePath) & "\" & IO.Path.GetFileNameWithoutExtension(_sourcePath) & przyrostekParzyste & ".pdf"
            ' Same wait as for the odd file, now on the even-page output path.
            Do While ImpositionHelper.CanCreateOutputFile(Out_FileName) = False
                If ImpositionHelper.FileLocked = True Then GoTo Przerwij_Wydzielenie_Separacji
            Loop
            ' The even output follows the same metadata rules as the odd one, with its own file
            ' name as the fallback.
            If ImpositionHelper.FileLocked = False Then
                scalony.Producer = My.Settings.docProducer
                scalony.Creator = My.Settings.docCreator
                If Form_Opcje.TextBoxX_Autor.Text <> "" Then
                    scalony.Author = Form_Opcje.TextBoxX_Autor.Text
                Else
                    scalony.Author = IO.Path.GetFileName(Out_FileName)
                End If
                If Form_Opcje.TextBoxX_Tytul.Text <> "" Then
                    scalony.Title = Form_Opcje.TextBoxX_Tytul.Text
                Else
                    scalony.Title = IO.Path.GetFileName(Out_FileName)
                End If
                If Form_Opcje.TextBoxX_Temat.Text <> "" Then
                    scalony.Subject = Form_Opcje.TextBoxX_Temat.Text
                Else
                    scalony.Subject = IO.Path.GetFileName(Out_FileName)
                End If
                If Form_Opcje.TextBoxX_Keywords.Text <> "" Then
                    scalony.Keywords = Form_Opcje.TextBoxX_Keywords.Text
                Else
                    scalony.Keywords = IO.Path.GetFileName(Out_FileName)
                End If
                If scalony.Pages.Count > 0 Then
                    ProgressBar_Postep.Text = Messages.txtCzekaj_zapisywanie_pliku
                    ProgressBar_Postep.Value = 0
                    Try
                        ' On failure the method returns, leaving the even-page temporaries and the
                        ' odd file already written.
                        scalony.Draw(Out_FileName)
                    Catch ex As Exception
                        ProgressBar_Postep.Visible = False
                        ProgressBar_Postep.Text = ""
                        ProgressBar_Postep.Value = 0
                        SettingsFileWriter.ShowMessageDialog(Messages.txtProgram_nie_moze_polaczyc1, Messages.txtBlad, "!!!", "", "", "!"c)
                        Me.Cursor = System.Windows.Forms.Cursors.Default
                        Me.CancelButton = ButtonX_Anuluj
                        Exit Sub
                    End Try
                End If
                ' Deletes the even-page temporaries after the even file is written.
                For nrPliku = 1 To (CInt(ImpositionHelper.PageCountText) + 1) \ 2
                    ' ********************************************************************************************************************
                    ' Wyłączamy proces po naciśnięciu klawisza
                    ' ********************************************************************************************************************
                    System.Windows.Forms.Application.DoEvents()
                    If _cancelRequested = True Then
                        If SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_dzialanie_modulu, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = System.Windows.Forms.DialogResult.OK Then
                            ProgressBar_Postep.Visible = False
                            ProgressBar_Postep.Text = ""
                            ProgressBar_Postep.Value = 0
                            Me.Cursor = System.Windows.Forms.Cursors.Default
                            Me.CancelButton = ButtonX_Anuluj
                            Exit Sub
                        End If
                        _cancelRequested = False
                    End If
                    ProgressBar_Postep.Text = Messages.txtCzekaj_trwa_usuwanie & " " & Messages.txtESC & " " & Messages.txtNacisnij_ESC
                    ' File.Exists returns False for Nothing, so the empty last slot of an odd page
                    ' count is passed over.
                    If IO.File.Exists(_outputFiles(nrPliku)) Then
                        IO.File.Delete(_outputFiles(nrPliku))
                    End If
                Next nrPliku
                ' Opens the folder holding the output files, which is the source PDF's folder.
                Process.Start(Path.GetDirectoryName(Out_FileName), CStr(Me.TopMost))
                Me.Refresh()
                ' ********************************************************************************************************************
                ' Kasujemy pliki pomocnicze, jeżeli istnieją
                ' ********************************************************************************************************************
                Try
                    ' Removes every file in BasePath matching the pattern, including leftovers
                    ' from earlier runs. Only a missing folder is caught; other IO errors
                    ' propagate.
                    For Each filename As String In Directory.GetFiles(SettingsFileWriter.BasePath, "*_strona_*.pdf")
                        File.Delete(filename)
                    Next
                Catch ex As DirectoryNotFoundException
                    Console.WriteLine(ex.Message)
                End Try
                ' Hides the bar; the cleanup label below resets and hides it again.
                ProgressBar_Postep.Value = 0
                ProgressBar_Postep.Text = ""
                ProgressBar_Postep.Visible = False
            End If
        End If
' Reached by every GoTo above and also by falling through after a finished run or one skipped for
' FileLocked. Cleanup therefore runs on all paths except the Exit Sub returns.
Przerwij_Wydzielenie_Separacji:
        ' After a finished run the temporaries are already gone, so File.Exists is False for each
        ' and nothing more is deleted. After a FileLocked skip the pages written so far are
        ' removed here.
        UsunPlikiTymczasowe()
        ProgressBar_Postep.Value = 0
        ProgressBar_Postep.Text = ""
        ProgressBar_Postep.Visible = False
        Exit Sub
    End Sub

    ''' <summary>
    ''' Deletes every temporary page file recorded in _inputFiles and _outputFiles. Both arrays must
    ''' already be sized by ReDim, since UBound is taken on them. Slots holding Nothing, such as
    ''' slot 0 and the last even slot for an odd page count, make File.Exists return False and are
    ''' skipped.
    ''' </summary>
    Private Sub UsunPlikiTymczasowe()
        ' Starts at 0 although slot 0 is never filled; File.Exists returns False for it.
        For i As Integer = 0 To UBound(_inputFiles)
            If IO.File.Exists(_inputFiles(i)) Then IO.File.Delete(_inputFiles(i))
        Next
        ' Same walk for the even-page paths, including any empty last slot.
        For i As Integer = 0 To UBound(_outputFiles)
            If IO.File.Exists(_outputFiles(i)) Then IO.File.Delete(_outputFiles(i))
        Next
    End Sub

End Class
End Namespace
