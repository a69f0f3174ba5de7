Imports Imposition
Imports SettingsExport

Namespace Impozycjoner
Partial Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' Both checks run independently of each other, so if the open mode matches neither looked-up
    ''' text, nothing is renumbered.
    ''' </summary>
    Sub Przenumeruj()
        If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then PrzenumerujI()
        If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570) Then PrzenumerujM()
    End Sub

    ''' <summary>
    ''' Removes each selected row of tabela and then refreshes once with
    ''' Aktualizuj_po_zmianie_TSDI(True); the wait cursor covers the whole removal.
    ''' </summary>
    Private Sub RemoveSelectedRows(sender As System.Object, e As System.EventArgs) Handles Item_UsunWiersz.Click
        Me.Cursor = Cursors.WaitCursor
        For Each row As DataGridViewRow In tabela.SelectedRows
            tabela.Rows.RemoveAt(row.Index)
        Next
        Aktualizuj_po_zmianie_TSDI(True)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Moving the pointer over the grid gives it keyboard focus without a click.
    ''' </summary>
    Private Sub FocusFileGridI(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles DGW_ListaPlikowI.MouseMove
        DGW_ListaPlikowI.Focus()
    End Sub

    Private Sub FocusFileGridM(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles DGW_ListaPlikowM.MouseMove
        DGW_ListaPlikowM.Focus()
    End Sub

    ''' <summary>
    ''' Runs only on RowsAdded, so the label is refreshed after additions; the Integer row count is
    ''' converted to text implicitly.
    ''' </summary>
    Private Sub UpdateCountLabelI(sender As System.Object, e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DGW_ListaPlikowI.RowsAdded
        Label_StronDoImpozycji_I.Text = DGW_ListaPlikowI.RowCount
    End Sub

    Private Sub UpdateCountLabelM(sender As Object, e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DGW_ListaPlikowM.RowsAdded
        Label_StronDoImpozycji_M.Text = DGW_ListaPlikowM.RowCount
    End Sub

    ''' <summary>
    ''' Shared by both grids but reads tabela. Nothing happens unless OutputIsPdf is set and
    ''' IsRegistered is false. The label shows column 6, the full path written by WstawPilkPRZED,
    ''' only when exactly one row is selected, while the menu refresh runs for any selection change.
    ''' </summary>
    Private Sub UpdateNameLabel(sender As System.Object, e As System.EventArgs) Handles DGW_ListaPlikowI.SelectionChanged, DGW_ListaPlikowM.SelectionChanged
        If ImpositionHelper.OutputIsPdf And Not SettingsFileWriter.IsRegistered Then
            If tabela.SelectedRows.Count = 1 Then
                Label_nazwa.Text = tabela.Item(6, tabela.CurrentRow.Index).Value
            End If
            ZmienMenu_DGW_ListaPlikow()
        End If
    End Sub

    Private Sub RemoveRowsWithSameName(sender As System.Object, e As System.EventArgs) Handles Item_UsunStronyZPlikiem.Click
        Me.Cursor = Cursors.WaitCursor

        Dim j As Integer = 0
        ' Matching uses column 6, the full path, so rows from another file that merely has the
        ' same file name in column 2 are kept.
        Dim nazwa_pliku As String = tabela.Item(6, tabela.CurrentRow.Index).Value
        ' After a removal j is stepped back, so the row that moved up into slot j is checked too.
        ' Example: names A, A, B with A current: j=0 removes, leaving A, B; j returns to 0 and
        ' removes again, leaving B; B is kept at j=0 and j=1 ends the loop.
        While j <= tabela.Rows.Count - 1
            If tabela.Item(6, j).Value = nazwa_pliku Then
                tabela.Rows.RemoveAt(j)
                j -= 1
            End If
            j += 1
        End While
        Aktualizuj_po_zmianie_TSDI(True)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Inserts one row per page of plik_dodawany, with page k going to row od_wiersza + k - 1, so
    ''' the pages keep their order ahead of the row that was at od_wiersza. Example: od_wiersza = 5
    ''' puts page 1 at row 5 and page 3 at row 7.
    ''' </summary>
    Sub WstawPilkPRZED(ByVal plik_dodawany As String, ByVal od_wiersza As Integer, ByVal aktualizowanie_listy As Boolean, ByVal odczytaj_pdf_komunikat As Boolean)
        'pobieranie danych o każdej stronie dodawanego pliku i dodawanie stron do tabeli
        ImpositionHelper.ProcessEnabled = False
        ' An empty name re-enables the form and returns before any rows or the progress bar
        ' change.
        If plik_dodawany = "" Then
            Me.Enabled = True
            Exit Sub
        End If
        ' When spot colours are off, ProcessInputFile may replace the path, and SheetCountA is set
        ' only when a non-empty path comes back.
        If Not ImpositionHelper.UseSpotColors Then plik_dodawany = ImpositionHelper.ProcessInputFile(plik_dodawany, 0, False)
        If Not ImpositionHelper.UseSpotColors AndAlso plik_dodawany <> "" Then ImpositionHelper.SheetCountA = ImpositionHelper.PageCountText

        ProgressBar.Value = 0
        ProgressBar.Maximum = ImpositionHelper.PageCountText

        Dim strony_wczytano As Integer
        Dim omin_wszystkie As Boolean = False
        For strony_wczytano = 1 To ImpositionHelper.PageCountText
            ' ShowPreview is read right after this on every page, so a change made while pending
            ' events are processed takes effect at this page.
            System.Windows.Forms.Application.DoEvents()
            If ImpositionHelper.ShowPreview Then
                ' The three-button dialog is offered only from page 3 on and only for files of
                ' more than three pages. Rows od_wiersza and od_wiersza+1 therefore already hold
                ' pages 1 and 2 of this file when skipping is chosen. In every other case a yes/no
                ' dialog is shown.
                If strony_wczytano > 2 And ImpositionHelper.PageCountText > 3 And omin_wszystkie = False Then
                    Dim Wynik As Integer = SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_wczytywanie2 & vbCrLf & Messages.txtPomin_wczytywanie, Messages.txtOstrzezenie, Messages.txtPrzerwij, Messages.txtPomin, Messages.txtAnuluj, "?"c)
                    ' Choice 1 aborts: the loop ends, the form is re-enabled, and rows already
                    ' inserted stay in the table.
                    If Wynik = 1 Then
                        Me.Enabled = True
                        ProgressBar.Value = 0
                        Label_nazwa.Text = ""
                        ImpositionHelper.ShowPreview = False
                        omin_wszystkie = False
                        Exit For
                    End If
                    ' Choice 2 stops reading geometry; every remaining page is then filled by
                    ' copying from pages 1 and 2 in the branch below.
                    If Wynik = 2 Then
                        ImpositionHelper.ShowPreview = False
                        omin_wszystkie = True
                    End If
                    ' Choice 3 only clears ShowPreview, so no dialog appears again until it is set
                    ' once more.
                    If Wynik = 3 Then
                        ImpositionHelper.ShowPreview = False
                    End If
                Else
                    Dim Wynik As Integer = SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_wczytywanie, Messages.txtOstrzezenie, Messages.txtTak, Messages.txtNie, "", "?"c)
                    If Wynik = 1 Then
                        Me.Enabled = True
                        ProgressBar.Value = 0
                        Label_nazwa.Text = ""
                        ImpositionHelper.ShowPreview = False
                        omin_wszystkie = False
                        Exit For
                    Else
                        ImpositionHelper.ShowPreview = False
                    End If
                End If
            End If
            Label_nazwa.Text = Messages.txtSprawdzam_strone & ": " & strony_wczytano & "   [" & Messages.txtESC
            ProgressBar.Value = strony_wczytano
            If Not omin_wszystkie Then
                ' A failed read ends the loop, and pages inserted so far remain in tabela.
                If Not SettingsFileWriter.TryReadPageGeometry(plik_dodawany, strony_wczytano, True) Then
                    Exit For
                End If
                tabela.Rows.Insert(od_wiersza + strony_wczytano - 1, 1)
                tabela.Item(0, od_wiersza + strony_wczytano - 1).Value = strony_wczytano
                tabela.Item(1, od_wiersza + strony_wczytano - 1).Value = strony_wczytano
                ' Column 2 holds only the file name, while column 6 below keeps the full path and
                ' column 5 the file's page count.
                tabela.Item(2, od_wiersza + strony_wczytano - 1).Value = System.IO.Path.GetFileName(plik_dodawany)
                ' For rotations 0 and 180 the width and height values go in as read; for any other
                ' rotation, each of the pairs in columns 3/4, 7/8 and 10/11 is swapped.
                If SettingsFileWriter.PageRotation = 0 Or SettingsFileWriter.PageRotation = 180 Then
                    tabela.Item(3, od_wiersza + strony_wczytano - 1).Value = System.Math.Round(ImpositionHelper.TrimWidthMm, 1)
                    tabela.Item(4, od_wiersza + strony_wczytano - 1).Value = System.Math.Round(ImpositionHelper.TrimHeightMm, 1)
                    tabela.Item(7, od_wiersza + strony_wczytano - 1).Value = ImpositionHelper.ImageWidthMm
                    tabela.Item(8, od_wiersza + strony_wczytano - 1).Value = ImpositionHelper.ImageHeightMm
                    tabela.Item(10, od_wiersza + strony_wczytano - 1).Value = ImpositionHelper.PrintMarginLeft
                    tabela.Item(11, od_wiersza + strony_wczytano - 1).Value = ImpositionHelper.PrintMarginRight
                Else
                    tabela.Item(3, od_wiersza + strony_wczytano - 1).Value = System.Math.Round(ImpositionHelper.TrimHeightMm, 1)
                    tabela.Item(4, od_wiersza + strony_wczytano - 1).Value = System.Math.Round(ImpositionHelper.TrimWidthMm, 1)
                    tabela.Item(7, od_wiersza + strony_wczytano - 1).Value = ImpositionHelper.ImageHeightMm
                    tabela.Item(8, od_wiersza + strony_wczytano - 1).Value = ImpositionHelper.ImageWidthMm
                    tabela.Item(10, od_wiersza + strony_wczytano - 1).Value = ImpositionHelper.PrintMarginRight
                    tabela.Item(11, od_wiersza + strony_wczytano - 1).Value = ImpositionHelper.PrintMarginLeft
                End If
                tabela.Item(5, od_wiersza + strony_wczytano - 1).Value = ImpositionHelper.PageCountText
                tabela.Item(6, od_wiersza + strony_wczytano - 1).Value = plik_dodawany
                tabela.Item(9, od_wiersza + strony_wczytano - 1).Value = "3"
                ' Each of the rotations 0, 90, 180 and 270 writes the four mark values into
                ' columns 12-15 in its own order; any other rotation value leaves these columns
                ' empty.
                If SettingsFileWriter.PageRotation = 0 Then
                    tabela.Item(12, od_wiersza + strony_wczytano - 1).Value = ImpositionHelper.MarkLengthMm
                    tabela.Item(13, od_wiersza + strony_wczytano - 1).Value = ImpositionHelper.MarkOffsetMm
                    tabela.Item(14, od_wiersza + strony_wczytano - 1).Value = ImpositionHelper.MarkWidthMm
                    tabela.Item(15, od_wiersza + strony_wczytano - 1).Value = ImpositionHelper.MarkThicknessMm
                End If
                If SettingsFileWriter.PageRotation = 180 Then
                    tabela.Item(12, od_wiersza + strony_wczytano - 1).Value = ImpositionHelper.MarkOffsetMm
                    tabela.Item(13, od_wiersza + strony_wczytano - 1).Value = ImpositionHelper.MarkLengthMm
                    tabela.Item(14, od_wiersza + strony_wczytano - 1).Value = ImpositionHelper.MarkThicknessMm
                    tabela.Item(15, od_wiersza + strony_wczytano - 1).Value = ImpositionHelper.MarkWidthMm
                End If
                If SettingsFileWriter.PageRotation = 90 Then
                    tabela.Item(12, od_wiersza + strony_wczytano - 1).Value = ImpositionHelper.MarkThicknessMm
                    tabela.Item(13, od_wiersza + strony_wczytano - 1).Value = ImpositionHelper.MarkWidthMm
                    tabela.Item(14, od_wiersza + strony_wczytano - 1).Value = ImpositionHelper.MarkLengthMm
                    tabela.Item(15, od_wiersza + strony_wczytano - 1).Value = ImpositionHelper.MarkOffsetMm
                End If
                If SettingsFileWriter.PageRotation = 270 Then
                    tabela.Item(12, od_wiersza + strony_wczytano - 1).Value = ImpositionHelper.MarkWidthMm
                    tabela.Item(13, od_wiersza + strony_wczytano - 1).Value = ImpositionHelper.MarkThicknessMm
                    tabela.Item(14, od_wiersza + strony_wczytano - 1).Value = ImpositionHelper.MarkOffsetMm
                    tabela.Item(15, od_wiersza + strony_wczytano - 1).Value = ImpositionHelper.MarkLengthMm
                End If
                tabela.Item(17, od_wiersza + strony_wczytano - 1).Value = 0
                tabela.Item(18, od_wiersza + strony_wczytano - 1).Value = SettingsFileWriter.PageRotation.ToString
                tabela.Item(19, od_wiersza + strony_wczytano - 1).Value = CStr(ImpositionHelper.PdfXCompliant)
            Else
                ' This is the skip-all path, where no geometry is read. Even pages copy from row
                ' od_wiersza+1 (page 2) and odd pages from row od_wiersza (page 1), and column 18
                ' is fixed at "90". Example: page 6 copies page 2 and page 7 copies page 1.
                tabela.Rows.Insert(od_wiersza + strony_wczytano - 1, 1)
                If strony_wczytano Mod 2 = 0 Then
                    tabela.Item(0, od_wiersza + strony_wczytano - 1).Value = strony_wczytano
                    tabela.Item(1, od_wiersza + strony_wczytano - 1).Value = strony_wczytano
                    tabela.Item(2, od_wiersza + strony_wczytano - 1).Value = tabela.Item(2, od_wiersza + 1).Value
                    tabela.Item(3, od_wiersza + strony_wczytano - 1).Value = tabela.Item(3, od_wiersza + 1).Value
                    tabela.Item(4, od_wiersza + strony_wczytano - 1).Value = tabela.Item(4, od_wiersza + 1).Value
                    tabela.Item(7, od_wiersza + strony_wczytano - 1).Value = tabela.Item(7, od_wiersza + 1).Value
                    tabela.Item(8, od_wiersza + strony_wczytano - 1).Value = tabela.Item(8, od_wiersza + 1).Value
                    tabela.Item(10, od_wiersza + strony_wczytano - 1).Value = tabela.Item(10, od_wiersza + 1).Value
                    tabela.Item(11, od_wiersza + strony_wczytano - 1).Value = tabela.Item(11, od_wiersza + 1).Value
                    tabela.Item(5, od_wiersza + strony_wczytano - 1).Value = tabela.Item(5, od_wiersza + 1).Value
                    tabela.Item(6, od_wiersza + strony_wczytano - 1).Value = tabela.Item(6, od_wiersza + 1).Value
                    tabela.Item(12, od_wiersza + strony_wczytano - 1).Value = tabela.Item(12, od_wiersza + 1).Value
                    tabela.Item(13, od_wiersza + strony_wczytano - 1).Value = tabela.Item(13, od_wiersza + 1).Value
                    tabela.Item(14, od_wiersza + strony_wczytano - 1).Value = tabela.Item(14, od_wiersza + 1).Value
                    tabela.Item(15, od_wiersza + strony_wczytano - 1).Value = tabela.Item(15, od_wiersza + 1).Value
                    tabela.Item(9, od_wiersza + strony_wczytano - 1).Value = "3"
                    tabela.Item(17, od_wiersza + strony_wczytano - 1).Value = 0
                    tabela.Item(18, od_wiersza + strony_wczytano - 1).Value = "90"
                    tabela.Item(19, od_wiersza + strony_wczytano - 1).Value = CStr(ImpositionHelper.PdfXCompliant)
                Else
                    tabela.Item(0, od_wiersza + strony_wczytano - 1).Value = strony_wczytano
                    tabela.Item(1, od_wiersza + strony_wczytano - 1).Value = strony_wczytano
                    tabela.Item(2, od_wiersza + strony_wczytano - 1).Value = tabela.Item(2, od_wiersza).Value
                    tabela.Item(3, od_wiersza + strony_wczytano - 1).Value = tabela.Item(3, od_wiersza).Value
                    tabela.Item(4, od_wiersza + strony_wczytano - 1).Value = tabela.Item(4, od_wiersza).Value
                    tabela.Item(7, od_wiersza + strony_wczytano - 1).Value = tabela.Item(7, od_wiersza).Value
                    tabela.Item(8, od_wiersza + strony_wczytano - 1).Value = tabela.Item(8, od_wiersza).Value
                    tabela.Item(10, od_wiersza + strony_wczytano - 1).Value = tabela.Item(10, od_wiersza).Value
                    tabela.Item(11, od_wiersza + strony_wczytano - 1).Value = tabela.Item(11, od_wiersza).Value
                    tabela.Item(5, od_wiersza + strony_wczytano - 1).Value = tabela.Item(5, od_wiersza).Value
                    tabela.Item(6, od_wiersza + strony_wczytano - 1).Value = tabela.Item(6, od_wiersza).Value
                    tabela.Item(12, od_wiersza + strony_wczytano - 1).Value = tabela.Item(12, od_wiersza).Value
                    tabela.Item(13, od_wiersza + strony_wczytano - 1).Value = tabela.Item(13, od_wiersza).Value
                    tabela.Item(14, od_wiersza + strony_wczytano - 1).Value = tabela.Item(14, od_wiersza).Value
                    tabela.Item(15, od_wiersza + strony_wczytano - 1).Value = tabela.Item(15, od_wiersza).Value
                    tabela.Item(9, od_wiersza + strony_wczytano - 1).Value = "3"
                    tabela.Item(17, od_wiersza + strony_wczytano - 1).Value = 0
                    tabela.Item(18, od_wiersza + strony_wczytano - 1).Value = "90"
                    tabela.Item(19, od_wiersza + strony_wczytano - 1).Value = CStr(ImpositionHelper.PdfXCompliant)
                End If
            End If
        Next
        ' Reached on every way out of the loop, whether it completed, was aborted or a read
        ' failed, so the progress bar and ShowPreview are always reset.
        ProgressBar.Value = 0
        ImpositionHelper.ShowPreview = False
    End Sub

    ''' <summary>
    ''' Each selected row gets every chosen file inserted before it. Files are walked last to first,
    ''' always at the same index nr_pliku, so each later insert pushes the earlier ones down and the dialog
    ''' order is kept. For example, with files A, B and nr_pliku = 5, B goes in at 5, then A at 5, giving
    ''' A, B. An empty result from ProcessInputFile stops the remaining files for that row only.
    ''' </summary>
    Private Sub AddFilesFromDialog(sender As System.Object, e As System.EventArgs) Handles Item_WstawPlikPRZED.Click
        Me.Cursor = Cursors.WaitCursor
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim i As Integer = 0
            ' ListaPlikow is cleared and refilled with the dialog's file names on each confirmed
            ' run and is then read by index.
            ListaPlikow.Items.Clear()
            For Each fName As String In OpenFileDialog1.FileNames
                ListaPlikow.Items.Add(fName)
            Next
            ListaPlikow.Sorted = False
            For Each wiersz As DataGridViewRow In tabela.SelectedRows
                Dim nr_pliku As Integer = wiersz.Index
                For i = ListaPlikow.Items.Count - 1 To 0 Step -1
                    If i = ListaPlikow.Items.Count - 1 Then
                        ' ProcessInputFile is called here with True before each insert and again
                        ' inside WstawPilkPRZED with False.
                        If ImpositionHelper.ProcessInputFile(CStr(ListaPlikow.Items(i)), 0, True) = "" Then
                            Cursor.Current = Cursors.Default
                            Exit For
                        End If
                        WstawPilkPRZED(CStr(ListaPlikow.Items(i)), nr_pliku, False, False)
                    End If
                    ' The last file in the list passes False as aktualizowanie_listy and every
                    ' other file passes True; apart from that, both branches insert at nr_pliku in
                    ' the same way.
                    If i >= 0 And i < ListaPlikow.Items.Count - 1 Then
                        If ImpositionHelper.ProcessInputFile(CStr(ListaPlikow.Items(i)), 0, True) = "" Then
                            Cursor.Current = Cursors.Default
                            Exit For
                        End If
                        WstawPilkPRZED(CStr(ListaPlikow.Items(i)), nr_pliku, True, False)
                    End If
                Next i
            Next
            ' The table refresh runs once, after all selected rows and files are handled, and only
            ' when the dialog was confirmed.
            Aktualizuj_po_zmianie_TSDI(False)
        End If
        Me.Cursor = Cursors.Default
    End Sub

End Class
End Namespace
