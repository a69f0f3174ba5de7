' Fills the main form's page table from a file, one row per page, while keeping the UI responsive
' and letting the user interrupt. LoadPages reads each page's geometry through
' TryReadPageGeometry, then writes sizes, margins and mark values into fixed columns, swapping or
' reordering them by the PageRotation value that read leaves behind. ImpositionHelper carries both
' the read results and the ShowPreview interrupt flag between this loop and whatever runs during
' DoEvents. The user may stop, or may skip reading so the remaining rows are copied from the first
' two. The same cleanup runs whether the loop finishes, is stopped or hits a failed read.
Imports System.IO
Imports Impozycjoner
Imports Imposition
Namespace SettingsExport
Partial Module SettingsFileWriter

    ''' <summary>
    ''' Each row is written at index strona right after RowCount grows by one, so rows line up with
    ''' the appended rows only when tabela is empty on entry. A page count of zero skips the loop
    ''' and goes straight to cleanup.
    ''' </summary>
    Public Sub LoadPages(ByVal Plik As String)
        ' ShowPreview is cleared here and after every prompt, so a True seen inside the loop means
        ' something set it since the last check, such as a handler run by DoEvents; the loop
        ' treats it as an interrupt request.
        ImpositionHelper.ShowPreview = False
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Form_Glowna.ProgressBar.Value = 0
        Form_Glowna.ProgressBar.Maximum = ImpositionHelper.PageCountText
        Form_Glowna.Label_nazwa.Text = Plik
        ImpositionHelper.ProcessEnabled = False
        ' pomijaj switches the loop from reading pages to copying rows; once set it stays set,
        ' because only the stop paths reset it, and those leave the loop.
        Dim pomijaj As Boolean = False
        Dim strona As Integer
        For strona = 0 To ImpositionHelper.PageCountText - 1
            Form_Glowna.Enabled = False
            ' Pumps pending window messages so the progress display repaints and queued events are
            ' handled between pages.
            System.Windows.Forms.Application.DoEvents()
            If ImpositionHelper.ShowPreview Then
                ' The three-button prompt, which offers skipping, appears only from the third page
                ' of a file with more than three pages, and only before skipping has begun.
                ' Example: with 5 pages, an interrupt at strona 2 gets stop/skip/cancel, while one
                ' at strona 1 gets only a yes/no stop question.
                If strona > 1 And ImpositionHelper.PageCountText > 3 And pomijaj = False Then
                    Dim result1 As Integer = ShowMessageDialog(Messages.txtPrzerwac_wczytywanie2 + vbCrLf + _
                    " " + vbCrLf + Messages.txtPomin_wczytywanie, Messages.txtOstrzezenie, Messages.txtPrzerwij, Messages.txtPomin, Messages.txtAnuluj, "?"c)
                    ' Answer 1 stops: the display is reset and Exit For jumps to the common
                    ' cleanup, keeping rows already added. Answer 2 starts copying rows, and
                    ' answer 3 only clears the flag and keeps reading.
                    If result1 = 1 Then
                        Form_Glowna.Enabled = True
                        Form_Glowna.ProgressBar.Value = 0
                        Form_Glowna.Label_nazwa.Text = ""
                        ImpositionHelper.ShowPreview = False
                        pomijaj = False
                        Exit For
                    ElseIf result1 = 2 Then
                        ImpositionHelper.ShowPreview = False
                        pomijaj = True
                    ElseIf result1 = 3 Then
                        ImpositionHelper.ShowPreview = False
                    End If
                Else

                    Dim result1 As Integer = ShowMessageDialog(Messages.txtPrzerwac_wczytywanie, Messages.txtOstrzezenie, Messages.txtTak, Messages.txtNie, "", "?"c)
                    If result1 = 1 Then
                        Form_Glowna.Enabled = True
                        Form_Glowna.ProgressBar.Value = 0
                        Form_Glowna.Label_nazwa.Text = ""
                        ImpositionHelper.ShowPreview = False
                        pomijaj = False
                        Exit For
                    End If
                    ' Any answer other than 1 resumes reading with the flag cleared.
                    ImpositionHelper.ShowPreview = False
                End If
            End If
            Form_Glowna.ProgressBar.Value = strona + 1
            ' The label shows the 1-based page number followed by a slash and the Messages.txtESC
            ' text, not the page total.
            Form_Glowna.Label_nazwa.Text = Messages.txtSprawdzam_strone + " " + CStr(strona + 1) + "/" + Messages.txtESC
            If pomijaj = False Then

                'Wczytanie strony strona
                Dim Czy_Wyskalowano As Boolean = TryReadPageGeometry(Plik, strona + 1, True)
                ' TryReadPageGeometry takes a 1-based page number. A False result ends the loop
                ' before a row is added for that page, leaving earlier rows in place.
                If Czy_Wyskalowano = False Then
                    Exit For
                End If

                Form_Glowna.tabela.RowCount = Form_Glowna.tabela.RowCount + 1
                Form_Glowna.tabela.Item(0, strona).Value = strona + 1
                Form_Glowna.tabela.Item(1, strona).Value = strona + 1
                Form_Glowna.tabela.Item(2, strona).Value = System.IO.Path.GetFileName(Plik)
                ' Rotation 0 or 180 keeps the page's own orientation. Any other value, including
                ' 90 and 270, swaps each width/height pair and the left/right margins. ShiftA and
                ' ShiftB are the image dimensions times 0.35278, rounded to five places: a width
                ' of 595 gives 209.9041.
                If PageRotation = 0 Or PageRotation = 180 Then
                    ImpositionHelper.ShiftA = CSng(Math.Round(ImpositionHelper.ImageWidthMm * 0.35278, 5))
                    ImpositionHelper.ShiftB = CSng(Math.Round(ImpositionHelper.ImageHeightMm * 0.35278, 5))
                    ' Column 3 gets the trim height and column 4 the trim width, each rounded to
                    ' one decimal, so 297.04 becomes 297.0.
                    Form_Glowna.tabela.Item(3, strona).Value = System.Math.Round(ImpositionHelper.TrimHeightMm, 1)
                    Form_Glowna.tabela.Item(4, strona).Value = System.Math.Round(ImpositionHelper.TrimWidthMm, 1)
                    Form_Glowna.tabela.Item(7, strona).Value = ImpositionHelper.ImageWidthMm
                    Form_Glowna.tabela.Item(8, strona).Value = ImpositionHelper.ImageHeightMm
                    Form_Glowna.tabela.Item(10, strona).Value = ImpositionHelper.PrintMarginLeft
                    Form_Glowna.tabela.Item(11, strona).Value = ImpositionHelper.PrintMarginRight
                Else
                    ImpositionHelper.ShiftB = CSng(Math.Round(ImpositionHelper.ImageWidthMm * 0.35278, 5))
                    ImpositionHelper.ShiftA = CSng(Math.Round(ImpositionHelper.ImageHeightMm * 0.35278, 5))
                    Form_Glowna.tabela.Item(3, strona).Value = System.Math.Round(ImpositionHelper.TrimWidthMm, 1)
                    Form_Glowna.tabela.Item(4, strona).Value = System.Math.Round(ImpositionHelper.TrimHeightMm, 1)
                    Form_Glowna.tabela.Item(7, strona).Value = ImpositionHelper.ImageHeightMm
                    Form_Glowna.tabela.Item(8, strona).Value = ImpositionHelper.ImageWidthMm
                    Form_Glowna.tabela.Item(10, strona).Value = ImpositionHelper.PrintMarginRight
                    Form_Glowna.tabela.Item(11, strona).Value = ImpositionHelper.PrintMarginLeft
                End If
                ' Column 5 repeats the file's page count on every row. Column 6 holds the full
                ' path, while column 2 holds only the file name.
                Form_Glowna.tabela.Item(5, strona).Value = ImpositionHelper.PageCountText
                Form_Glowna.tabela.Item(6, strona).Value = Plik
                Form_Glowna.tabela.Item(9, strona).Value = "nie"
                ' The four mark values are permuted per quarter turn. Rotation 0 puts length,
                ' offset, width and thickness in columns 12 to 15, and 180 swaps within each pair.
                ' Rotations 90 and 270 move the width/thickness pair to the front, in opposite
                ' orders. A rotation outside these four values leaves columns 12 to 15 unset.
                If PageRotation = 0 Then
                    Form_Glowna.tabela.Item(12, strona).Value = ImpositionHelper.MarkLengthMm
                    Form_Glowna.tabela.Item(13, strona).Value = ImpositionHelper.MarkOffsetMm
                    Form_Glowna.tabela.Item(14, strona).Value = ImpositionHelper.MarkWidthMm
                    Form_Glowna.tabela.Item(15, strona).Value = ImpositionHelper.MarkThicknessMm
                End If
                If PageRotation = 180 Then
                    Form_Glowna.tabela.Item(12, strona).Value = ImpositionHelper.MarkOffsetMm
                    Form_Glowna.tabela.Item(13, strona).Value = ImpositionHelper.MarkLengthMm
                    Form_Glowna.tabela.Item(14, strona).Value = ImpositionHelper.MarkThicknessMm
                    Form_Glowna.tabela.Item(15, strona).Value = ImpositionHelper.MarkWidthMm
                End If
                If PageRotation = 90 Then
                    Form_Glowna.tabela.Item(12, strona).Value = ImpositionHelper.MarkThicknessMm
                    Form_Glowna.tabela.Item(13, strona).Value = ImpositionHelper.MarkWidthMm
                    Form_Glowna.tabela.Item(14, strona).Value = ImpositionHelper.MarkLengthMm
                    Form_Glowna.tabela.Item(15, strona).Value = ImpositionHelper.MarkOffsetMm
                End If
                If PageRotation = 270 Then
                    Form_Glowna.tabela.Item(12, strona).Value = ImpositionHelper.MarkWidthMm
                    Form_Glowna.tabela.Item(13, strona).Value = ImpositionHelper.MarkThicknessMm
                    Form_Glowna.tabela.Item(14, strona).Value = ImpositionHelper.MarkOffsetMm
                    Form_Glowna.tabela.Item(15, strona).Value = ImpositionHelper.MarkLengthMm
                End If
                Form_Glowna.tabela.Item(16, strona).Value = "nie"
                ' Column 18 stores the rotation as text and column 19 the PDF/X flag as text;
                ' column 17 is not written anywhere in this method.
                Form_Glowna.tabela.Item(18, strona).Value = PageRotation.ToString()
                Form_Glowna.tabela.Item(19, strona).Value = CStr(ImpositionHelper.PdfXCompliant)
            Else

                Form_Glowna.tabela.RowCount = Form_Glowna.tabela.RowCount + 1
                ' Skipping is offered only once at least rows 0 and 1 exist, so these copies
                ' always have a source. Even page indexes copy row 0 and odd ones copy row 1.
                ' Column 16 is left empty, and the rotation is written as "0.0" whatever the page
                ' holds.
                If strona Mod 2 = 1 Then
                    Form_Glowna.tabela.Item(0, strona).Value = strona + 1
                    Form_Glowna.tabela.Item(1, strona).Value = strona + 1
                    Form_Glowna.tabela.Item(2, strona).Value = Form_Glowna.tabela.Item(2, 1).Value
                    Form_Glowna.tabela.Item(3, strona).Value = Form_Glowna.tabela.Item(3, 1).Value
                    Form_Glowna.tabela.Item(4, strona).Value = Form_Glowna.tabela.Item(4, 1).Value
                    Form_Glowna.tabela.Item(7, strona).Value = Form_Glowna.tabela.Item(7, 1).Value
                    Form_Glowna.tabela.Item(8, strona).Value = Form_Glowna.tabela.Item(8, 1).Value
                    Form_Glowna.tabela.Item(10, strona).Value = Form_Glowna.tabela.Item(10, 1).Value
                    Form_Glowna.tabela.Item(11, strona).Value = Form_Glowna.tabela.Item(11, 1).Value
                    Form_Glowna.tabela.Item(5, strona).Value = Form_Glowna.tabela.Item(5, 1).Value
                    Form_Glowna.tabela.Item(6, strona).Value = Form_Glowna.tabela.Item(6, 1).Value
                    Form_Glowna.tabela.Item(12, strona).Value = Form_Glowna.tabela.Item(12, 1).Value
                    Form_Glowna.tabela.Item(13, strona).Value = Form_Glowna.tabela.Item(13, 1).Value
                    Form_Glowna.tabela.Item(14, strona).Value = Form_Glowna.tabela.Item(14, 1).Value
                    Form_Glowna.tabela.Item(15, strona).Value = Form_Glowna.tabela.Item(15, 1).Value
                    Form_Glowna.tabela.Item(9, strona).Value = "nie"
                    Form_Glowna.tabela.Item(18, strona).Value = "0.0"
                    ' No page is read while copying, so this is whatever value
                    ' ImpositionHelper.PdfXCompliant holds at this point.
                    Form_Glowna.tabela.Item(19, strona).Value = CStr(ImpositionHelper.PdfXCompliant)
                Else
                    Form_Glowna.tabela.Item(0, strona).Value = strona + 1
                    Form_Glowna.tabela.Item(1, strona).Value = strona + 1
                    Form_Glowna.tabela.Item(2, strona).Value = Form_Glowna.tabela.Item(2, 0).Value
                    Form_Glowna.tabela.Item(3, strona).Value = Form_Glowna.tabela.Item(3, 0).Value
                    Form_Glowna.tabela.Item(4, strona).Value = Form_Glowna.tabela.Item(4, 0).Value
                    Form_Glowna.tabela.Item(7, strona).Value = Form_Glowna.tabela.Item(7, 0).Value
                    Form_Glowna.tabela.Item(8, strona).Value = Form_Glowna.tabela.Item(8, 0).Value
                    Form_Glowna.tabela.Item(10, strona).Value = Form_Glowna.tabela.Item(10, 0).Value
                    Form_Glowna.tabela.Item(11, strona).Value = Form_Glowna.tabela.Item(11, 0).Value
                    Form_Glowna.tabela.Item(5, strona).Value = Form_Glowna.tabela.Item(5, 0).Value
                    Form_Glowna.tabela.Item(6, strona).Value = Form_Glowna.tabela.Item(6, 0).Value
                    Form_Glowna.tabela.Item(12, strona).Value = Form_Glowna.tabela.Item(12, 0).Value
                    Form_Glowna.tabela.Item(13, strona).Value = Form_Glowna.tabela.Item(13, 0).Value
                    Form_Glowna.tabela.Item(14, strona).Value = Form_Glowna.tabela.Item(14, 0).Value
                    Form_Glowna.tabela.Item(15, strona).Value = Form_Glowna.tabela.Item(15, 0).Value
                    Form_Glowna.tabela.Item(9, strona).Value = "nie"
                    Form_Glowna.tabela.Item(18, strona).Value = "0.0"
                    ' Same as the odd branch, but with row 0 as the source.
                    Form_Glowna.tabela.Item(19, strona).Value = CStr(ImpositionHelper.PdfXCompliant)
                End If

            End If
        Next
        ' Cleanup runs after normal completion, a stop answer or a failed read. ReverseOrder is
        ' set to True and the table's context menu is attached in every one of these cases.
        Form_Glowna.Enabled = True
        ImpositionHelper.ReverseOrder = True
        Form_Glowna.ContextMenuBar1.SetContextMenuEx(Form_Glowna.tabela, Form_Glowna.MenuPK_TabelaStron)
        Form_Glowna.ProgressBar.Value = 0
        Form_Glowna.Label_nazwa.Text = ""
        ImpositionHelper.ShowPreview = False
        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

End Module
End Namespace
