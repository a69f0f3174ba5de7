' Splits the open source PDF into two new PDF files placed beside it, either even pages and odd
' pages or cover pages and inner pages. Each routine walks the pages from 1 to the page count,
' keeping the UI responsive and checking for a cancel request on every page. It appends each page
' to one of two DynamicPDF MergeDocuments, then copies the document properties from the options
' form. A document is written only if it has pages. The routines share the source path, the cancel
' flag, the progress bar and the form's cancel button, and they open the output folder when they
' finish.
Imports System.IO
Imports System.Drawing.Printing

Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls

Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.Merger

Imports Imposition
Imports SettingsExport

Namespace Impozycjoner
Partial Public Class Dodatkowe_Wydzielacz_OK
    Inherits Office2007Form


#Region "Zmienne - Procedury - Funkcje"
    ' zmienne
#End Region


#Region "Wydzielanie"

    ' ##############################
    ' ###                        ###
    ' ###    WYDZIELANIE         ###
    ' ###                        ###
    ' ##############################

    '#######################################################
    '#
    '# Wydzielanie Parzyste - Wydzielanie 1 Pliki
    '#
    '#######################################################

    Public Sub WydzielParzyste3()
        '
        Me.CancelButton = Nothing
        ' The form's cancel button is cleared above so that pressing Esc during the run does not
        ' click it. Each exit path of this method that resets the UI restores it. The cancel flag
        ' is cleared here so that a request left over from an earlier run cannot stop this one.
        _cancelRequested = False
        ProgressBar_Postep.Visible = True
        ProgressBar_Postep.Value = 0
        ' The maximum is the page count, so the per-page value i, from 1 to that count, always
        ' stays within the bar's range.
        ProgressBar_Postep.Maximum = CInt(ImpositionHelper.PageCountText)

        ' Repaints the form so that the progress bar appears before the loop starts.
        Refresh()
        '
        Dim MergeSourceDocument = New MergeDocument()
        ' Pages are appended only to MergeSourceDocument (even pages) and
        ' MergeSourceDocument_Nieparzyste (odd pages). These two are the only documents given
        ' properties and written.
        Dim MergeSourceDocument_Nieparzyste = New MergeDocument()
        Dim MergeSourceDocument_Wkladay = New MergeDocument()
        Dim MergeWynikowy As New MergeDocument()

        '
        ' progress bar
        For i = 1 To CInt(ImpositionHelper.PageCountText)

            ' Processes pending window messages so the form stays responsive and _cancelRequested
            ' can change between pages.
            Application.DoEvents()
            ' Sprawdzanie czy nie ma breaka
            If _cancelRequested = True Then
                ' A result of 1 resets the progress bar, restores the cancel button and returns
                ' before any file is written.
                Dim MsgBoxWynik = SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_dzialanie_modulu, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c)
                If MsgBoxWynik = 1 Then
                    ProgressBar_Postep.Value = 0
                    ProgressBar_Postep.Text = ""
                    ProgressBar_Postep.Visible = False
                    Me.CancelButton = ButtonX_Anuluj
                    Exit Sub
                Else
                    ' Any other answer clears the flag, and the loop goes on to append the current
                    ' page.
                    _cancelRequested = False
                End If
            End If
            '
            ProgressBar_Postep.Value = i
            ProgressBar_Postep.Text = Messages.txtStrona & " " & i & " " & Messages.txtESC & Resources2.StringTable.LookupText(26946)
            '
            ' Dokladanie stron do pliku PARZYSTE
            Try
                ' Appends page i to the document matching its parity: even pages to the first
                ' document, odd pages to the second; with 5 pages they hold 2, 4 and 1, 3, 5.
                If i Mod 2 = 0 Then MergeSourceDocument.Append(_sourcePath, i, 1)

                ' Dokladanie stron do pliku NIEPARZYSTE
                If i Mod 2 = 1 Then MergeSourceDocument_Nieparzyste.Append(_sourcePath, i, 1)
            Catch ex As Exception
                ' After a failed append, the UI is reset, the user is told, and no file is written.
                ProgressBar_Postep.Visible = False
                ProgressBar_Postep.Text = ""
                ProgressBar_Postep.Value = 0
                SettingsFileWriter.ShowMessageDialog(Messages.txtProgram_nie_moze_polaczyc1, Messages.txtBlad, Resources2.StringTable.LookupText(10596), "", "", "!"c)
                Me.Cursor = Cursors.Default
                Me.CancelButton = ButtonX_Anuluj
                Exit Sub
            End Try

        Next
        '
        Dim endPlik_Parzyste As String = Dodatkowe_Opcje.tb_Wydzielacz_Parzyste.Text
        ' The suffixes come from the options form and are added to the source file name to form
        ' each output name.
        Dim endPlik_Nieparzyste As String = Dodatkowe_Opcje.tb_Wydzielacz_Nieparzyste.Text
        '
        Dim SourecFile_Parzyste = Path.GetDirectoryName(_sourcePath) & "\" & Path.GetFileNameWithoutExtension(_sourcePath) & endPlik_Parzyste & ".pdf"
        ' Both outputs go into the source folder. For example, dir\book.pdf with suffix _P gives
        ' dir\book_P.pdf. An existing file with that name is the target of Draw.
        Dim SourecFile_Nieparzyste = Path.GetDirectoryName(_sourcePath) & "\" & Path.GetFileNameWithoutExtension(_sourcePath) & endPlik_Nieparzyste & ".pdf"
        '
        ' *** Parametry pliku wynikowego ***
        MergeSourceDocument.Producer = My.Settings.docProducer
        ' Producer and Creator always come from the settings. Each of the other four properties
        ' uses the options form's text when it is not blank, and otherwise uses the output file
        ' name.
        MergeSourceDocument.Creator = My.Settings.docCreator
        '
        ' --- Style ---
        If Form_Opcje.TextBoxX_Autor.Text <> "" Then
            MergeSourceDocument.Author = Form_Opcje.TextBoxX_Autor.Text
        Else
            ' With a blank author on the options form, the even-page file is given its own file
            ' name, for example book_P.pdf, as author.
            MergeSourceDocument.Author = Path.GetFileName(SourecFile_Parzyste)
        End If
        '
        If Form_Opcje.TextBoxX_Tytul.Text <> "" Then
            MergeSourceDocument.Title = Form_Opcje.TextBoxX_Tytul.Text
        Else
            MergeSourceDocument.Title = Path.GetFileName(SourecFile_Parzyste)
        End If
        '
        If Form_Opcje.TextBoxX_Temat.Text <> "" Then
            MergeSourceDocument.Subject = Form_Opcje.TextBoxX_Temat.Text
        Else
            MergeSourceDocument.Subject = Path.GetFileName(SourecFile_Parzyste)
        End If
        '
        If Form_Opcje.TextBoxX_Keywords.Text <> "" Then
            MergeSourceDocument.Keywords = Form_Opcje.TextBoxX_Keywords.Text
        Else
            MergeSourceDocument.Keywords = Path.GetFileName(SourecFile_Parzyste)
        End If
        '
        ' --- Style ---
        MergeSourceDocument_Nieparzyste.Producer = My.Settings.docProducer
        ' Same property rules as above, but the fallback values use the odd-page file's name, so
        ' the two outputs get different defaults.
        MergeSourceDocument_Nieparzyste.Creator = My.Settings.docCreator
        If Form_Opcje.TextBoxX_Autor.Text <> "" Then
            MergeSourceDocument_Nieparzyste.Author = Form_Opcje.TextBoxX_Autor.Text
        Else
            MergeSourceDocument_Nieparzyste.Author = Path.GetFileName(SourecFile_Nieparzyste)
        End If
        '
        If Form_Opcje.TextBoxX_Tytul.Text <> "" Then
            MergeSourceDocument_Nieparzyste.Title = Form_Opcje.TextBoxX_Tytul.Text
        Else
            MergeSourceDocument_Nieparzyste.Title = Path.GetFileName(SourecFile_Nieparzyste)
        End If
        '
        If Form_Opcje.TextBoxX_Temat.Text <> "" Then
            MergeSourceDocument_Nieparzyste.Subject = Form_Opcje.TextBoxX_Temat.Text
        Else
            MergeSourceDocument_Nieparzyste.Subject = Path.GetFileName(SourecFile_Nieparzyste)
        End If
        '
        If Form_Opcje.TextBoxX_Keywords.Text <> "" Then
            MergeSourceDocument_Nieparzyste.Keywords = Form_Opcje.TextBoxX_Keywords.Text
        Else
            MergeSourceDocument_Nieparzyste.Keywords = Path.GetFileName(SourecFile_Nieparzyste)
        End If

        '
        ' --- Style ---
        If MergeSourceDocument.Pages.Count > 0 Then

            ' Draw runs only when the document has pages. A one-page source leaves the even
            ' document empty, so only the odd-page file is written. While the file is saved, the
            ' bar shows a wait message with its value at 0.
            ProgressBar_Postep.Text = Messages.txtCzekaj_zapisywanie_pliku & "..."
            ProgressBar_Postep.Value = 0
            Try
                MergeSourceDocument.Draw(SourecFile_Parzyste)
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

        ' The bar is reset between the two saves, so the second save starts from a clean state.
        ProgressBar_Postep.Value = 0
        ProgressBar_Postep.Text = ""
        '

        '
        If MergeSourceDocument_Nieparzyste.Pages.Count > 0 Then

            ProgressBar_Postep.Text = Messages.txtCzekaj_zapisywanie_pliku & "..."
            ProgressBar_Postep.Value = 0
            Try
                ' If this save fails, the even-page file written just before stays on disk. The
                ' method then returns without opening the output folder.
                MergeSourceDocument_Nieparzyste.Draw(SourecFile_Nieparzyste)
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
        '
        Process.Start(Path.GetDirectoryName(SourecFile_Parzyste), TopMost)
        '
        ProgressBar_Postep.Value = 0
        ProgressBar_Postep.Text = ""
        ProgressBar_Postep.Visible = False
        ' Restores the Esc button once both files are written and the folder has been opened,
        ' which ends the normal path.
        Me.CancelButton = ButtonX_Anuluj
        Refresh()
        '
    End Sub
    '
    '
    '#######################################################
    '#
    '# Wydzielenie Okladka
    '#
    '#######################################################
    '
    Public Sub WydzielOkladke()
        '
        Me.CancelButton = Nothing
        ' Same setup as the even/odd split: the Esc button is cleared, the cancel flag is reset,
        ' and the bar's range is set to the page count.
        _cancelRequested = False
        ProgressBar_Postep.Visible = True
        ProgressBar_Postep.Value = 0
        ProgressBar_Postep.Maximum = CInt(ImpositionHelper.PageCountText)
        '
        Refresh()
        '
        Dim MergeSourceDocument_Okladka = New MergeDocument()
        ' Pages 1 and 2, plus every page at or above PageTotal - 1, go to the cover; all others go
        ' to the inner document. With PageTotal 8, the cover gets pages 1, 2, 7 and 8 and the
        ' inner document gets pages 3 to 6. Appends in this loop are made outside a Try block.
        Dim MergeSourceDocument_Wkladki = New MergeDocument()
        '
        ' progress bar
        For i = 1 To CInt(ImpositionHelper.PageCountText)
            '
            Application.DoEvents()
            ' Sprawdzanie czy nie ma breaka
            If _cancelRequested = True Then
                Dim MsgBoxWynik = SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_dzialanie_modulu, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c)
                ' A result of 1 hides and resets the progress bar and returns before any file is
                ' written. Any other answer clears the flag and continues with the current page.
                If MsgBoxWynik = 1 Then
                    ProgressBar_Postep.Value = 0
                    ProgressBar_Postep.Text = ""
                    ProgressBar_Postep.Visible = False
                    Exit Sub
                Else
                    _cancelRequested = False
                End If
            End If
            '
            ' Dokladanie stron do pliku "okladka"
            If i <= 2 Or i >= ImpositionHelper.PageTotal - 1 Then MergeSourceDocument_Okladka.Append(_sourcePath, i, 1)
            ' Dokladanie stron do pliku "wkladka"
            If i > 2 And i < ImpositionHelper.PageTotal - 1 Then MergeSourceDocument_Wkladki.Append(_sourcePath, i, 1)
        Next
        '
        Dim endPlik_Okladka As String = Dodatkowe_Opcje.tb_Wydzielacz_Okladka.Text
        Dim endPlik_Wklad As String = Dodatkowe_Opcje.tb_Wydzielacz_Wklad.Text
        '
        Dim SourecFile_Okladka As String = Path.GetDirectoryName(_sourcePath) & "\" & Path.GetFileNameWithoutExtension(_sourcePath) & endPlik_Okladka & ".pdf"
        ' Output names follow the same pattern as the even/odd split, using the cover and inner
        ' suffixes from the options form.
        Dim SourecFile_Wklad As String = Path.GetDirectoryName(_sourcePath) & "\" & Path.GetFileNameWithoutExtension(_sourcePath) & endPlik_Wklad & ".pdf"
        '
        ' *** Parametry pliku wynikowego ***
        MergeSourceDocument_Okladka.Producer = My.Settings.docProducer
        ' Document properties follow the same rules as in the even/odd split. Here the fallbacks
        ' are the cover and inner file names.
        MergeSourceDocument_Okladka.Creator = My.Settings.docCreator
        ' --- Style ---
        If Form_Opcje.TextBoxX_Autor.Text <> "" Then
            MergeSourceDocument_Okladka.Author = Form_Opcje.TextBoxX_Autor.Text
        Else
            MergeSourceDocument_Okladka.Author = Path.GetFileName(SourecFile_Okladka)
        End If
        '
        If Form_Opcje.TextBoxX_Tytul.Text <> "" Then
            MergeSourceDocument_Okladka.Title = Form_Opcje.TextBoxX_Tytul.Text
        Else
            MergeSourceDocument_Okladka.Title = Path.GetFileName(SourecFile_Okladka)
        End If
        '
        If Form_Opcje.TextBoxX_Temat.Text <> "" Then
            MergeSourceDocument_Okladka.Subject = Form_Opcje.TextBoxX_Temat.Text
        Else
            MergeSourceDocument_Okladka.Subject = Path.GetFileName(SourecFile_Okladka)
        End If
        '
        If Form_Opcje.TextBoxX_Keywords.Text <> "" Then
            MergeSourceDocument_Okladka.Keywords = Form_Opcje.TextBoxX_Keywords.Text
        Else
            MergeSourceDocument_Okladka.Keywords = Path.GetFileName(SourecFile_Okladka)
        End If
        '
        ' --- Style ---
        MergeSourceDocument_Wkladki.Producer = My.Settings.docProducer
        MergeSourceDocument_Wkladki.Creator = My.Settings.docCreator
        If Form_Opcje.TextBoxX_Autor.Text <> "" Then
            MergeSourceDocument_Wkladki.Author = Form_Opcje.TextBoxX_Autor.Text
        Else
            MergeSourceDocument_Wkladki.Author = Path.GetFileName(SourecFile_Wklad)
        End If
        '
        If Form_Opcje.TextBoxX_Tytul.Text <> "" Then
            MergeSourceDocument_Wkladki.Title = Form_Opcje.TextBoxX_Tytul.Text
        Else
            MergeSourceDocument_Wkladki.Title = Path.GetFileName(SourecFile_Wklad)
        End If
        '
        If Form_Opcje.TextBoxX_Temat.Text <> "" Then
            MergeSourceDocument_Wkladki.Subject = Form_Opcje.TextBoxX_Temat.Text
        Else
            MergeSourceDocument_Wkladki.Subject = Path.GetFileName(SourecFile_Wklad)
        End If
        '
        If Form_Opcje.TextBoxX_Keywords.Text <> "" Then
            MergeSourceDocument_Wkladki.Keywords = Form_Opcje.TextBoxX_Keywords.Text
        Else
            MergeSourceDocument_Wkladki.Keywords = Path.GetFileName(SourecFile_Wklad)
        End If
        '
        ' --- Style ---
        If MergeSourceDocument_Okladka.Pages.Count > 0 Then

            ' With PageTotal 3 the cover condition, i <= 2 or i >= 2, takes all three pages. The
            ' inner document stays empty and only the cover file is written.
            ProgressBar_Postep.Text = Messages.txtCzekaj_zapisywanie_pliku & "..."
            ProgressBar_Postep.Value = 0
            Try
                MergeSourceDocument_Okladka.Draw(SourecFile_Okladka)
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

        ProgressBar_Postep.Value = 0
        ProgressBar_Postep.Text = ""
        '

        '
        If MergeSourceDocument_Wkladki.Pages.Count > 0 Then

            ProgressBar_Postep.Text = Messages.txtCzekaj_zapisywanie_pliku & "..."
            ProgressBar_Postep.Value = 0
            Try
                ' A failure here returns after the cover file has already been written, and the
                ' output folder is not opened.
                MergeSourceDocument_Wkladki.Draw(SourecFile_Wklad)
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
        '
        Process.Start(Path.GetDirectoryName(SourecFile_Okladka), TopMost)
        '
        ProgressBar_Postep.Value = 0
        ProgressBar_Postep.Text = ""
        ProgressBar_Postep.Visible = False
        ' The output folder has just been opened even if neither document had pages, for example
        ' when the page count is 0.
        Refresh()
        '

        '
    End Sub
    '
    '
#End Region

    '
End Class
End Namespace
