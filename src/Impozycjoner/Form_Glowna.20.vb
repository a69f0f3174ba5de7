' Inserts the pages of input files into the grid tabela and provides commands that change which
' grid rows are selected. The open-files command collects the chosen paths in ListaPlikow. For
' each selected row it calls WstawPilkPO once per file, and that method reads each page through
' SettingsFileWriter and ImpositionHelper and writes one grid row per page directly below that
' row. Page sizes, margins and mark values go into fixed columns that are swapped or reordered by
' the page rotation. The selection commands pick rows by the page number in column 0, by the
' status text in column 9, or by flipping the current selection.
Imports System.IO
Imports DevComponents.DotNetBar
Imports O2S.Components.PDFView4NET
Imports System.Linq
Imports System.Threading.Thread
Imports O2S.Components.PDFView4NET.Presentation
Imports System.Drawing.Printing
Imports O2S.Components.PDFRender4NET
Imports Microsoft.Win32
Imports Imposition
Imports SettingsExport

Namespace Impozycjoner

Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' Inserts one row per page of plik_dodawany, with page n at row od_wiersza + n, so the first
    ''' page lands directly under row od_wiersza and the rows below are pushed down. With
    ''' UseSpotColors only one row is written. Otherwise the file goes through ProcessInputFile and
    ''' the page count comes from PageCountText. Reading stops early when a page can't be read or
    ''' the user stops the load, and rows already written stay in the grid.
    ''' </summary>
    Sub WstawPilkPO(ByVal plik_dodawany As String, ByVal od_wiersza As Integer, ByVal aktualizowanie_listy As Boolean, ByVal odczytaj_pdf_komunikat As Boolean)
        ImpositionHelper.ProcessEnabled = False

        Dim ile As Integer = 0, iterator As Integer = 0
        ' An empty path adds nothing, and the form is re-enabled before leaving.
        If plik_dodawany = "" Then
            Enabled = True : Exit Sub
        End If

        If ImpositionHelper.UseSpotColors Then iterator = 1
        ' ProcessInputFile may return a different path. An empty result leaves iterator at 0, so
        ' the loop below writes no rows.
        If Not ImpositionHelper.UseSpotColors Then plik_dodawany = ImpositionHelper.ProcessInputFile(plik_dodawany, 0, False)
        If Not ImpositionHelper.UseSpotColors AndAlso plik_dodawany <> "" Then



            ' The page count arrives as text. For example, "12" makes the loop run over pages 1 to
            ' 12.
            iterator = CInt(ImpositionHelper.PageCountText)

        End If

        ProgressBar.Value = 0
        ' The bar counts pages, and each pass of the loop sets its Value to the current page
        ' number ile.
        ProgressBar.Maximum = iterator

        Dim przerwanie_petli_czy_ostrzegac As Boolean = False

        ile = 1
        Do While ile <= iterator
            ' Runs pending event handlers between pages so the form stays responsive before
            ' ShowPreview is tested.
            Application.DoEvents()
            If ImpositionHelper.ShowPreview And Not ImpositionHelper.UseSpotColors Then
                ' From page 3 on, for files of more than 3 pages, a three-way prompt appears.
                ' Answer 1 stops the load and keeps the rows already written. Answer 2 sets the
                ' skip flag, so the remaining pages are copied from pages 1 and 2 instead of read.
                ' Answer 3 only turns off ShowPreview and keeps reading. Once the flag is set,
                ' this prompt is not shown again.
                If ile > 2 And ImpositionHelper.PageCountText > 3 And przerwanie_petli_czy_ostrzegac = False Then
                    Dim odp As Integer = SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_wczytywanie2 & vbCrLf & vbCrLf & Messages.txtPomin_wczytywanie, Messages.txtOstrzezenie, Messages.txtPrzerwij, Messages.txtPomin, Messages.txtAnuluj, "?"c)
                    If odp = 1 Then
                        Enabled = True
                        ProgressBar.Value = 0
                        Label_nazwa.Text = ""
                        ImpositionHelper.ShowPreview = False
                        przerwanie_petli_czy_ostrzegac = False
                        Exit Do
                    ElseIf odp = 2 Then
                        ImpositionHelper.ShowPreview = False
                        przerwanie_petli_czy_ostrzegac = True
                    ElseIf odp = 3 Then
                        ImpositionHelper.ShowPreview = False
                    End If
                Else
                    ' Pages 1 and 2, short files, and loads with the skip flag already set get a
                    ' yes/no prompt instead. Yes stops the load, and no carries on with
                    ' ShowPreview off.
                    Dim odp As Integer = SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_wczytywanie, Messages.txtOstrzezenie, Messages.txtTak, Messages.txtNie, "", "?"c)
                    If odp = 1 Then      'TAK                       'NIE
                        Enabled = True
                        ProgressBar.Value = 0
                        Label_nazwa.Text = ""
                        ImpositionHelper.ShowPreview = False
                        przerwanie_petli_czy_ostrzegac = False
                        Exit Do
                    Else
                        ImpositionHelper.ShowPreview = False
                    End If
                End If
            End If
            If ImpositionHelper.UseSpotColors = False Then Me.Label_nazwa.Text = Messages.txtSprawdzam_strone & ": " & CStr(ile) & " / " & Messages.txtESC

            If ImpositionHelper.UseSpotColors = False Then Me.ProgressBar.Value = ile


            ' The skip flag only becomes true at page 3 or later, so the rows for pages 1 and 2 of
            ' this file already exist when the copy branch runs.
            If przerwanie_petli_czy_ostrzegac = False Then

                ' The ImpositionHelper values and PageRotation used below are read after this call
                ' for page ile. A false result ends the load without inserting a row for this
                ' page.
                Dim CzyDodawacPlik As Boolean = SettingsFileWriter.TryReadPageGeometry(plik_dodawany, ile, True)
                If CzyDodawacPlik = False Then Exit Do
                tabela.Rows.Insert(od_wiersza + ile, 1)
                ' Columns 0 and 1 both start as the page number within this file.
                tabela.Item(0, od_wiersza + ile).Value = ile
                tabela.Item(1, od_wiersza + ile).Value = ile
                tabela.Item(2, od_wiersza + ile).Value = Path.GetFileName(plik_dodawany)
                ' Columns 3 and 4 hold the trim width and height rounded to 0.1, columns 7 and 8
                ' the image size, and columns 10 and 11 the left and right margins. Any rotation
                ' other than 0 or 180 swaps each pair. Example: a 210 x 297 trim at rotation 90
                ' stores 297 in column 3 and 210 in column 4.
                If SettingsFileWriter.PageRotation = 0 Or SettingsFileWriter.PageRotation = 180 Then

                    tabela.Item(3, od_wiersza + ile).Value = Math.Round(ImpositionHelper.TrimWidthMm, 1)
                    tabela.Item(4, od_wiersza + ile).Value = Math.Round(ImpositionHelper.TrimHeightMm, 1)

                    tabela.Item(7, od_wiersza + ile).Value = ImpositionHelper.ImageWidthMm
                    tabela.Item(8, od_wiersza + ile).Value = ImpositionHelper.ImageHeightMm

                    tabela.Item(10, od_wiersza + ile).Value = ImpositionHelper.PrintMarginLeft
                    tabela.Item(11, od_wiersza + ile).Value = ImpositionHelper.PrintMarginRight

                Else

                    tabela.Item(3, od_wiersza + ile).Value = Math.Round(ImpositionHelper.TrimHeightMm, 1)
                    tabela.Item(4, od_wiersza + ile).Value = Math.Round(ImpositionHelper.TrimWidthMm, 1)

                    tabela.Item(7, od_wiersza + ile).Value = ImpositionHelper.ImageHeightMm
                    tabela.Item(8, od_wiersza + ile).Value = ImpositionHelper.ImageWidthMm

                    tabela.Item(10, od_wiersza + ile).Value = ImpositionHelper.PrintMarginRight
                    tabela.Item(11, od_wiersza + ile).Value = ImpositionHelper.PrintMarginLeft

                End If
                ' Column 5 holds the file's page count and column 6 the full path, while column 2
                ' holds only the file name.
                tabela.Item(5, od_wiersza + ile).Value = ImpositionHelper.PageCountText
                tabela.Item(6, od_wiersza + ile).Value = plik_dodawany


                tabela.Item(9, od_wiersza + ile).Value = Messages.txtDodany
                ' Columns 12 to 15 take the four mark values in an order set by the rotation. A
                ' rotation other than 0, 90, 180 or 270 leaves these columns empty.
                If SettingsFileWriter.PageRotation = 0 Then
                    tabela.Item(12, od_wiersza + ile).Value = ImpositionHelper.MarkLengthMm
                    tabela.Item(13, od_wiersza + ile).Value = ImpositionHelper.MarkOffsetMm
                    tabela.Item(14, od_wiersza + ile).Value = ImpositionHelper.MarkWidthMm
                    tabela.Item(15, od_wiersza + ile).Value = ImpositionHelper.MarkThicknessMm
                End If
                If SettingsFileWriter.PageRotation = 180 Then
                    tabela.Item(12, od_wiersza + ile).Value = ImpositionHelper.MarkOffsetMm
                    tabela.Item(13, od_wiersza + ile).Value = ImpositionHelper.MarkLengthMm
                    tabela.Item(14, od_wiersza + ile).Value = ImpositionHelper.MarkThicknessMm
                    tabela.Item(15, od_wiersza + ile).Value = ImpositionHelper.MarkWidthMm
                End If
                If SettingsFileWriter.PageRotation = 90 Then
                    tabela.Item(12, od_wiersza + ile).Value = ImpositionHelper.MarkThicknessMm
                    tabela.Item(13, od_wiersza + ile).Value = ImpositionHelper.MarkWidthMm
                    tabela.Item(14, od_wiersza + ile).Value = ImpositionHelper.MarkLengthMm
                    tabela.Item(15, od_wiersza + ile).Value = ImpositionHelper.MarkOffsetMm
                End If
                If SettingsFileWriter.PageRotation = 270 Then
                    tabela.Item(12, od_wiersza + ile).Value = ImpositionHelper.MarkWidthMm
                    tabela.Item(13, od_wiersza + ile).Value = ImpositionHelper.MarkThicknessMm
                    tabela.Item(14, od_wiersza + ile).Value = ImpositionHelper.MarkOffsetMm
                    tabela.Item(15, od_wiersza + ile).Value = ImpositionHelper.MarkLengthMm
                End If
                tabela.Item(17, od_wiersza + ile).Value = 0
                ' The rotation is kept as text, and copied rows store "0" here instead.
                tabela.Item(18, od_wiersza + ile).Value = SettingsFileWriter.PageRotation.ToString
                tabela.Item(19, od_wiersza + ile).Value = CStr(ImpositionHelper.PdfXCompliant)
            Else
                ' Skipped pages are not read. Even pages copy the row of page 2 and odd pages copy
                ' the row of page 1 of this file, counted from od_wiersza. Rotation is
                ' stored as "0" whatever those rows hold.
                tabela.Rows.Insert(od_wiersza + ile, 1)
                If ile Mod 2 = 0 Then
                    tabela.Item(0, od_wiersza + ile).Value = ile
                    tabela.Item(1, od_wiersza + ile).Value = ile
                    tabela.Item(2, od_wiersza + ile).Value = tabela.Item(2, od_wiersza + 2).Value
                    tabela.Item(3, od_wiersza + ile).Value = tabela.Item(3, od_wiersza + 2).Value
                    tabela.Item(4, od_wiersza + ile).Value = tabela.Item(4, od_wiersza + 2).Value
                    tabela.Item(7, od_wiersza + ile).Value = tabela.Item(7, od_wiersza + 2).Value
                    tabela.Item(8, od_wiersza + ile).Value = tabela.Item(8, od_wiersza + 2).Value

                    tabela.Item(10, od_wiersza + ile).Value = tabela.Item(10, od_wiersza + 2).Value
                    tabela.Item(11, od_wiersza + ile).Value = tabela.Item(11, od_wiersza + 2).Value
                    tabela.Item(5, od_wiersza + ile).Value = tabela.Item(5, od_wiersza + 2).Value
                    tabela.Item(6, od_wiersza + ile).Value = tabela.Item(6, od_wiersza + 2).Value
                    tabela.Item(12, od_wiersza + ile).Value = tabela.Item(12, od_wiersza + 2).Value
                    tabela.Item(13, od_wiersza + ile).Value = tabela.Item(13, od_wiersza + 2).Value
                    tabela.Item(14, od_wiersza + ile).Value = tabela.Item(14, od_wiersza + 2).Value
                    tabela.Item(15, od_wiersza + ile).Value = tabela.Item(15, od_wiersza + 2).Value
                    tabela.Item(9, od_wiersza + ile).Value = Messages.txtDodany
                    tabela.Item(17, od_wiersza + ile).Value = 0
                    tabela.Item(18, od_wiersza + ile).Value = "0"
                    tabela.Item(19, od_wiersza + ile).Value = CStr(ImpositionHelper.PdfXCompliant)
                Else
                    ' Column 0 gets the page number here, which is the column the even and odd
                    ' selection commands test.
                    tabela.Item(0, od_wiersza + ile).Value = ile
                    tabela.Item(1, od_wiersza + ile).Value = ile
                    tabela.Item(2, od_wiersza + ile).Value = tabela.Item(2, od_wiersza + 1).Value
                    tabela.Item(3, od_wiersza + ile).Value = tabela.Item(3, od_wiersza + 1).Value
                    tabela.Item(4, od_wiersza + ile).Value = tabela.Item(4, od_wiersza + 1).Value
                    tabela.Item(7, od_wiersza + ile).Value = tabela.Item(7, od_wiersza + 1).Value
                    tabela.Item(8, od_wiersza + ile).Value = tabela.Item(8, od_wiersza + 1).Value
                    tabela.Item(10, od_wiersza + ile).Value = tabela.Item(10, od_wiersza + 1).Value
                    tabela.Item(11, od_wiersza + ile).Value = tabela.Item(11, od_wiersza + 1).Value
                    tabela.Item(5, od_wiersza + ile).Value = tabela.Item(5, od_wiersza + 1).Value
                    tabela.Item(6, od_wiersza + ile).Value = tabela.Item(6, od_wiersza + 1).Value
                    tabela.Item(12, od_wiersza + ile).Value = tabela.Item(12, od_wiersza + 1).Value
                    tabela.Item(13, od_wiersza + ile).Value = tabela.Item(13, od_wiersza + 1).Value
                    tabela.Item(14, od_wiersza + ile).Value = tabela.Item(14, od_wiersza + 1).Value
                    tabela.Item(15, od_wiersza + ile).Value = tabela.Item(15, od_wiersza + 1).Value
                    tabela.Item(9, od_wiersza + ile).Value = Messages.txtDodany
                    tabela.Item(17, od_wiersza + ile).Value = 0
                    tabela.Item(18, od_wiersza + ile).Value = "0"
                    tabela.Item(19, od_wiersza + ile).Value = CStr(ImpositionHelper.PdfXCompliant)
                End If
            End If

            ile = ile + 1
        Loop
        ' However the loop ends, the bar is cleared and ShowPreview is turned off before the next
        ' file.
        ProgressBar.Value = 0
        ImpositionHelper.ShowPreview = False
    End Sub


    ''' <summary>
    ''' Lets the user pick files, then inserts every page of each file under each selected row.
    ''' Files are processed last to first, and each one is inserted directly below the same row, so
    ''' every earlier file pushes the later ones down. Example: with files A, B and C and row 4
    ''' selected, C goes in at row 5 onward, then B above it, then A, which leaves A, B, C in the
    ''' chosen order.
    ''' </summary>
    Private Sub OnOpenFilesClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item_WstawPilkPO.Click
        Cursor = Cursors.WaitCursor
        Dim nr_pliku, plik_ustaw As Integer
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' ListaPlikow is cleared so it holds only the files picked in this dialog.
            ListaPlikow.Items.Clear()
            For Each nazwa_pliku As String In OpenFileDialog1.FileNames
                ListaPlikow.Items.Add(nazwa_pliku)

            Next
            ListaPlikow.Sorted = False
            For Each wiersz As DataGridViewRow In tabela.SelectedRows
                nr_pliku = wiersz.Index
                For plik_ustaw = ListaPlikow.Items.Count - 1 To 0 Step -1

                    ' The last file in the list is passed with aktualizowanie_listy False and
                    ' every other file with True. Apart from that, the two blocks are the same.
                    If plik_ustaw = ListaPlikow.Items.Count - 1 Then
                        ' An empty result from ProcessInputFile stops inserting the remaining
                        ' files for this row and restores the cursor. The next selected row is
                        ' still processed.
                        If ImpositionHelper.ProcessInputFile(ListaPlikow.Items(plik_ustaw), 0, True) = "" Then Cursor.Current = Cursors.Default : Exit For
                        WstawPilkPO(ListaPlikow.Items(plik_ustaw), nr_pliku, False, False)
                    End If

                    If plik_ustaw >= 0 And plik_ustaw < ListaPlikow.Items.Count - 1 Then
                        If ImpositionHelper.ProcessInputFile(ListaPlikow.Items(plik_ustaw), 0, True) = "" Then Cursor.Current = Cursors.Default : Exit For
                        WstawPilkPO(ListaPlikow.Items(plik_ustaw), nr_pliku, True, False)
                    End If

                Next

            Next wiersz
            ' Runs once, after all insertions, rather than after each file.
            Aktualizuj_po_zmianie_TSDI(False)

        End If
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Each selection command ends with ZmienMenu_DGW_ListaPlikow once the new selection is in
    ''' place.
    ''' </summary>
    Private Sub OnSelectAllClick(sender As Object, e As EventArgs) Handles Item_ZaznaczWszystko.Click
        tabela.SelectAll()
        ZmienMenu_DGW_ListaPlikow()
    End Sub


    ''' <summary>
    ''' Selects rows whose page number in column 0 is even. The number counts pages within each
    ''' file, so this picks the even pages of every file.
    ''' </summary>
    Private Sub OnSelectEvenRowsClick(sender As Object, e As EventArgs) Handles Iten_ZaznaczParzyste.Click
        tabela.ClearSelection()
        Dim sel As Integer = 0
        For sel = 0 To tabela.Rows.Count - 1
            If tabela.Item(0, sel).Value Mod 2 = 0 Then
                tabela.Rows(sel).Selected = True
            End If
        Next
        ZmienMenu_DGW_ListaPlikow()
    End Sub

    Private Sub OnSelectOddRowsClick(sender As Object, e As EventArgs) Handles Item_ZaznaczNieparzyste.Click
        tabela.ClearSelection()
        Dim sel As Integer = 0
        For sel = 0 To tabela.Rows.Count - 1
            If tabela.Item(0, sel).Value Mod 2 = 1 Then
                tabela.Rows(sel).Selected = True
            End If
        Next
        ZmienMenu_DGW_ListaPlikow()
    End Sub

    ''' <summary>
    ''' Inverts the selection. The selected rows are recorded first because changing Selected while
    ''' reading SelectedRows would change which rows count as selected. The array has Rows.Count + 1
    ''' slots and is indexed by row index + 1, so slot 0 stays unused.
    ''' </summary>
    Private Sub OnInvertSelectionClick(sender As Object, e As EventArgs) Handles Item_OdwrocZaznaczenie.Click
        Dim zazn(tabela.Rows.Count) As Boolean
        For Each wiersz As DataGridViewRow In tabela.SelectedRows
            zazn(wiersz.Index + 1) = True
        Next
        For Each wiersz As DataGridViewRow In tabela.Rows
            If zazn(wiersz.Index + 1) = True Then
                tabela.Rows(wiersz.Index).Selected = False
            Else
                tabela.Rows(wiersz.Index).Selected = True
            End If
        Next
        ZmienMenu_DGW_ListaPlikow()
    End Sub

    Private Sub OnSelectMatchingStatusClick(sender As Object, e As EventArgs) Handles Item_ZaznaczNieujete.Click

        For Each c As DataGridViewRow In tabela.Rows
            ' Column 9 holds the redraw's not-placed mark on every page no sheet uses. This selects
            ' those rows and clears every other.
            If tabela.Item(9, c.Index).Value = Resources2.StringTable.LookupText(56794) Then
                tabela.Rows(c.Index).Selected = True
            Else
                tabela.Rows(c.Index).Selected = False
            End If
        Next
        ZmienMenu_DGW_ListaPlikow()
    End Sub

    ''' <summary>
    ''' Selects every row whose column 9 status differs from the not-placed text, such as rows still
    ''' showing the added status, and clears the selection on the rest.
    ''' </summary>
    Private Sub OnSelectNonMatchingStatusClick(sender As Object, e As EventArgs) Handles Item_ZaznaczUjete.Click
        For Each c As DataGridViewRow In tabela.Rows
            If tabela.Item(9, c.Index).Value <> Resources2.StringTable.LookupText(56794) Then
                tabela.Rows(c.Index).Selected = True
            Else
                tabela.Rows(c.Index).Selected = False
            End If
        Next
        ZmienMenu_DGW_ListaPlikow()
    End Sub

End Class
End Namespace
