' Keyboard shortcuts, the cut-label grid and the file table of the main form are handled here, all
' working on shared static state in ImpositionHelper and GridLabelModule and on the form's
' selection fields and the tabela grid. The five corner-code menu handlers write a code into the
' rectangle spanned by the two selected cells on the active sheet column. They then copy that
' column's settings to every sheet column through Wyrownaj_ustawienia_na_arkuszach, recompute the
' summary and redraw. The table handlers move, copy and paste rows, and after changes they run the
' recalculation for whichever open mode is current and renumber the list.
Option Explicit On

Imports Imposition
Imports LabelGridLayout
Imports SettingsExport

Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' Program sprawdza czy nacisnielismy ktorys z trzech skrotow klawiaturowych i
    ''' jezeli tak to wywoluje okienko drukowania.
    ''' </summary>
    Private Sub OnMainKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'Wewnatrz skrotu klawiaturowego
        If e.Control = True And e.KeyCode = Keys.D0 Then
            ' Ctrl+0, Ctrl+1 and Ctrl+2 differ only in the template index they store. Each also
            ' turns on spot colours and shows Form_PasekWykonaj modally, so the wait cursor stays
            ' up until that dialog closes. Only one key code arrives per event, so at most one of
            ' the three blocks runs.
            ImpositionHelper.SelectedTemplateIndex = 0

            ImpositionHelper.UseSpotColors = True
            Cursor.Current = Cursors.WaitCursor 'Ustawiamy kursor myszki.
            Form_PasekWykonaj.ShowDialog()
            Cursor.Current = Cursors.Default 'Ustawiamy kursor myszki.
        End If

        'Wewnatrz skrotu klawiaturowego
        If e.Control = True And e.KeyCode = Keys.D1 Then
            ImpositionHelper.SelectedTemplateIndex = 1

            ImpositionHelper.UseSpotColors = True
            Cursor.Current = Cursors.WaitCursor 'Ustawiamy kursor myszki.
            Form_PasekWykonaj.ShowDialog()
            Cursor.Current = Cursors.Default 'Ustawiamy kursor myszki.
        End If

        'Wewnatrz skrotu klawiaturowego
        If e.Control = True And e.KeyCode = Keys.D2 Then
            ImpositionHelper.SelectedTemplateIndex = 2

            ImpositionHelper.UseSpotColors = True
            Cursor.Current = Cursors.WaitCursor 'Ustawiamy kursor myszki.
            Form_PasekWykonaj.ShowDialog()
            Cursor.Current = Cursors.Default 'Ustawiamy kursor myszki.
        End If

        ' F2, F3, F4, F9 and Shift only ever set their GridLabelModule flags to True. This handler
        ' never sets them back to False, so that must happen elsewhere.
        If e.KeyCode = Keys.F2 Then
            GridLabelModule.GridEnabled = True
        End If

        If e.KeyCode = Keys.F3 Then
            GridLabelModule.IsCentered = True
        End If

        If e.KeyCode = Keys.F4 Then
            GridLabelModule.IsAutoSized = True
        End If

        If e.KeyCode = Keys.F9 Then
            GridLabelModule.IsWrapped = True
        End If

        If e.KeyCode = Keys.ShiftKey Then
            GridLabelModule.IsHighlighted = True
        End If
        If e.KeyCode = Keys.Escape Then
            ' Escape likewise only switches the preview flag on.
            ImpositionHelper.ShowPreview = True
        End If

    End Sub

#Region "PrzesunZaznaczone"

    ''' <summary>
    ''' Wyrownaj ustawienia na arkuszach.
    ''' </summary>
    ''' <param name="komplet_wzorcowy">Z ktorego kompletu brac wzorzec.</param>
    Public Sub Wyrownaj_ustawienia_na_arkuszach(ByVal komplet_wzorcowy As Integer)
        ' The copy runs only when the extra-rotation switch is off. Otherwise every sheet column
        ' keeps its own labels and placements.
        If Form_Opcje.SB_DodakowyObrot.Value = False Then
            Dim k, l, arkusze As Integer

            For k = 1 To DGW_Arkusze.ColumnCount
                For l = 1 To ImpositionHelper.UsageColumns
                    For arkusze = 1 To ImpositionHelper.UsageRows
                        ' Both sides (last index 0 and 1) of CutLabels and CutPlacementA are
                        ' copied from the template column into every column from 1 to
                        ' DGW_Arkusze.ColumnCount. The template column is included and simply
                        ' overwritten with itself. Indices start at 1, so slot 0 of each dimension
                        ' is never touched.
                        ImpositionHelper.CutLabels(arkusze, l, k, 0) = ImpositionHelper.CutLabels(arkusze, l, komplet_wzorcowy, 0)
                        ImpositionHelper.CutLabels(arkusze, l, k, 1) = ImpositionHelper.CutLabels(arkusze, l, komplet_wzorcowy, 1)

                        ImpositionHelper.CutPlacementA(arkusze, l, k, 0) = ImpositionHelper.CutPlacementA(arkusze, l, komplet_wzorcowy, 0)
                        ImpositionHelper.CutPlacementA(arkusze, l, k, 1) = ImpositionHelper.CutPlacementA(arkusze, l, komplet_wzorcowy, 1)
                    Next
                Next
            Next
        End If
    End Sub

    Private Sub FillSelectionWithCodeLG(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LewegoGórnego_Item.Click
        ' Both corners of the selection must be real cells (index 1 or more). Otherwise nothing is
        ' written, but the alignment, summary and redraw below still run.
        If wybrana_kolumna >= 1 And wybrany_wiersz >= 1 And wybrana_kolumna_DOWN >= 1 And wybrany_wiersz_DOWN >= 1 Then
            Dim k, l As Integer

            k = 0 : l = 0

            Dim x_beg As Integer = 0
            Dim y_beg As Integer = 0

            Dim x_end As Integer = 0
            Dim y_end As Integer = 0

            ' The two corners may have been picked in either order, so begin and end are swapped
            ' as needed. For example, column 5 at the first corner and column 2 at the DOWN corner
            ' gives x_beg = 2 and x_end = 5.
            If wybrana_kolumna >= wybrana_kolumna_DOWN Then
                x_end = wybrana_kolumna : x_beg = wybrana_kolumna_DOWN
            Else
                x_beg = wybrana_kolumna : x_end = wybrana_kolumna_DOWN
            End If


            If wybrany_wiersz >= wybrany_wiersz_DOWN Then
                y_end = wybrany_wiersz : y_beg = wybrany_wiersz_DOWN
            Else
                y_beg = wybrany_wiersz : y_end = wybrany_wiersz_DOWN
            End If

            For k = x_beg To x_end
                For l = y_beg To y_end
                    ' Only the active sheet column and the currently chosen side wybrana_strona
                    ' receive the code. The alignment call that follows then spreads it to the
                    ' other columns.
                    ImpositionHelper.CutLabels(k, l, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = Messages.ResourceStringLG
                Next
            Next
        End If
        ' This order matters: the columns are aligned first, so the summary and the CTP drawing
        ' see the updated labels on every sheet.
        Wyrownaj_ustawienia_na_arkuszach(ImpositionHelper.ActiveSheetColumn)
        Podsumuj_skladke_I_KreatorFalse()
        rysuj_ctp()
    End Sub

    ''' <summary>
    ''' Works the same as FillSelectionWithCodeLG, but writes Messages.ResourceStringCC into the
    ''' selected rectangle.
    ''' </summary>
    Private Sub FillSelectionWithCodeCC(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Centralnie_Item.Click
        If wybrana_kolumna >= 1 And wybrany_wiersz >= 1 And wybrana_kolumna_DOWN >= 1 And wybrany_wiersz_DOWN >= 1 Then
            Dim k, l As Integer

            k = 0 : l = 0

            Dim x_beg As Integer = 0
            Dim y_beg As Integer = 0

            Dim x_end As Integer = 0
            Dim y_end As Integer = 0

            If wybrana_kolumna >= wybrana_kolumna_DOWN Then
                x_end = wybrana_kolumna : x_beg = wybrana_kolumna_DOWN
            Else
                x_beg = wybrana_kolumna : x_end = wybrana_kolumna_DOWN
            End If


            If wybrany_wiersz >= wybrany_wiersz_DOWN Then
                y_end = wybrany_wiersz : y_beg = wybrany_wiersz_DOWN
            Else
                y_beg = wybrany_wiersz : y_end = wybrany_wiersz_DOWN
            End If

            For k = x_beg To x_end
                For l = y_beg To y_end
                    ImpositionHelper.CutLabels(k, l, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = Messages.ResourceStringCC
                Next
            Next
        End If
        Wyrownaj_ustawienia_na_arkuszach(ImpositionHelper.ActiveSheetColumn)
        Podsumuj_skladke_I_KreatorFalse()
        rysuj_ctp()
    End Sub


    ''' <summary>
    ''' Works the same as FillSelectionWithCodeLG, but writes Messages.ResourceStringLD.
    ''' </summary>
    Private Sub FillSelectionWithCodeLD(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LewegoDolnego_Item.Click
        If wybrana_kolumna >= 1 And wybrany_wiersz >= 1 And wybrana_kolumna_DOWN >= 1 And wybrany_wiersz_DOWN >= 1 Then
            Dim k, l As Integer

            k = 0 : l = 0

            Dim x_beg As Integer = 0
            Dim y_beg As Integer = 0

            Dim x_end As Integer = 0
            Dim y_end As Integer = 0

            If wybrana_kolumna >= wybrana_kolumna_DOWN Then
                x_end = wybrana_kolumna : x_beg = wybrana_kolumna_DOWN
            Else
                x_beg = wybrana_kolumna : x_end = wybrana_kolumna_DOWN
            End If


            If wybrany_wiersz >= wybrany_wiersz_DOWN Then
                y_end = wybrany_wiersz : y_beg = wybrany_wiersz_DOWN
            Else
                y_beg = wybrany_wiersz : y_end = wybrany_wiersz_DOWN
            End If

            For k = x_beg To x_end
                For l = y_beg To y_end
                    ImpositionHelper.CutLabels(k, l, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = Messages.ResourceStringLD
                Next
            Next
        End If
        Wyrownaj_ustawienia_na_arkuszach(ImpositionHelper.ActiveSheetColumn)
        Podsumuj_skladke_I_KreatorFalse()
        rysuj_ctp()
    End Sub

    ''' <summary>
    ''' Works the same as FillSelectionWithCodeLG, but writes Messages.ResourceStringPG.
    ''' </summary>
    Private Sub FillSelectionWithCodePG(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrawegoGórnego_Item.Click
        If wybrana_kolumna >= 1 And wybrany_wiersz >= 1 And wybrana_kolumna_DOWN >= 1 And wybrany_wiersz_DOWN >= 1 Then
            Dim k, l As Integer

            k = 0 : l = 0

            Dim x_beg As Integer = 0
            Dim y_beg As Integer = 0

            Dim x_end As Integer = 0
            Dim y_end As Integer = 0

            If wybrana_kolumna >= wybrana_kolumna_DOWN Then
                x_end = wybrana_kolumna : x_beg = wybrana_kolumna_DOWN
            Else
                x_beg = wybrana_kolumna : x_end = wybrana_kolumna_DOWN
            End If


            If wybrany_wiersz >= wybrany_wiersz_DOWN Then
                y_end = wybrany_wiersz : y_beg = wybrany_wiersz_DOWN
            Else
                y_beg = wybrany_wiersz : y_end = wybrany_wiersz_DOWN
            End If

            For k = x_beg To x_end
                For l = y_beg To y_end
                    ImpositionHelper.CutLabels(k, l, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = Messages.ResourceStringPG
                Next
            Next
        End If
        Wyrownaj_ustawienia_na_arkuszach(ImpositionHelper.ActiveSheetColumn)
        Podsumuj_skladke_I_KreatorFalse()
        rysuj_ctp()
    End Sub

    ''' <summary>
    ''' Works the same as FillSelectionWithCodeLG, but writes Messages.ResourceStringPD.
    ''' </summary>
    Private Sub FillSelectionWithCodePD(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrawegoDolnego_Item.Click
        If wybrana_kolumna >= 1 And wybrany_wiersz >= 1 And wybrana_kolumna_DOWN >= 1 And wybrany_wiersz_DOWN >= 1 Then
            Dim k, l As Integer

            k = 0 : l = 0

            Dim x_beg As Integer = 0
            Dim y_beg As Integer = 0

            Dim x_end As Integer = 0
            Dim y_end As Integer = 0

            If wybrana_kolumna >= wybrana_kolumna_DOWN Then
                x_end = wybrana_kolumna : x_beg = wybrana_kolumna_DOWN
            Else
                x_beg = wybrana_kolumna : x_end = wybrana_kolumna_DOWN
            End If


            If wybrany_wiersz >= wybrany_wiersz_DOWN Then
                y_end = wybrany_wiersz : y_beg = wybrany_wiersz_DOWN
            Else
                y_beg = wybrany_wiersz : y_end = wybrany_wiersz_DOWN
            End If

            For k = x_beg To x_end
                For l = y_beg To y_end
                    ImpositionHelper.CutLabels(k, l, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = Messages.ResourceStringPD
                Next
            Next
        End If
        Wyrownaj_ustawienia_na_arkuszach(ImpositionHelper.ActiveSheetColumn)
        Podsumuj_skladke_I_KreatorFalse()
        rysuj_ctp()
    End Sub


#End Region

    ''' <summary>
    ''' Ustaw wymiary netto na najwieksze wymiary z tabeli.
    ''' </summary>
    Private Sub ComputeMaxNetValues(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item_SzerokoscWysokosc.Click
        ' The two maxima are found independently, so width and height can come from different
        ' rows.
        Dim szerokosc_brutto, wysokosc_brutto As Single
        szerokosc_brutto = 0 : wysokosc_brutto = 0

        For Each Wiersz As DataGridViewRow In tabela.Rows
            ' The cell values are compared late-bound against the Single running maximum. Column 3
            ' supplies the width and column 4 the height.
            If tabela(3, Wiersz.Index).Value > szerokosc_brutto Then
                szerokosc_brutto = tabela(3, Wiersz.Index).Value
            End If
        Next

        For Each Wiersz As DataGridViewRow In tabela.Rows
            If tabela(4, Wiersz.Index).Value > wysokosc_brutto Then
                wysokosc_brutto = tabela(4, Wiersz.Index).Value
            End If
        Next


        ' The net size is changed only when both maxima are positive. An empty table, or one with
        ' no positive sizes, leaves the current values alone.
        If szerokosc_brutto > 0 And wysokosc_brutto > 0 Then
            ' The open mode decides which pair of numeric controls receives the values: the _i
            ' pair for one mode string and the _m pair for every other mode.
            If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
                NUD_HNetto_i.Value = szerokosc_brutto
                NUD_VNetto_i.Value = wysokosc_brutto
            Else
                NUD_HNetto_m.Value = szerokosc_brutto
                NUD_VNetto_m.Value = wysokosc_brutto
            End If


        End If

        ' Renumbering and the menu refresh run even when no size was changed.
        Przenumeruj()
        ZmienMenu_DGW_ListaPlikow()
    End Sub


    ''' <remarks>
    ''' Zmienilismy jeden z formatow programu - pozmieniaj tez numerki wstawianych stron do nowego.
    ''' </remarks>
    Private Sub OnTableKeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DGW_ListaPlikowI.KeyPress, DGW_ListaPlikowM.KeyPress
        If ImpositionHelper.ReverseOrder Then
            ' The key codes are characters '8' (56) and '2' (50), which move the selected rows up
            ' or down by one. This happens only while both ReverseOrder and IsWrapped are on.
            If Asc(e.KeyChar) = 56 And GridLabelModule.IsWrapped = True Then
                'Przesuwamy w gore.
                MoveSelectedRows(-1)

            End If
            If Asc(e.KeyChar) = 50 And GridLabelModule.IsWrapped = True Then
                MoveSelectedRows(1)
            End If
        End If


        ' Every key press in either list triggers the recalculation for the current open mode,
        ' whether or not rows were moved.
        If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
            Podsumuj_skladke_I()
        End If

        'Jezeli zmieniamy zaznaczone wiersze w skladce M.
        If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570) Then
            Zmien_skladke_M()
        End If

        Przenumeruj()
        tabela.Focus()
    End Sub

    Private Sub MoveSelectedRows(ByVal PrzesunOIle As Integer)
        'Przesuwamy elementy tylko wtedy gdy mamy co przesuwac ;-)

        Dim k As Integer = 0
        Dim licznik As Integer = 0

        Cursor.Current = Cursors.WaitCursor 'Ustawiamy kursor myszki.

        Try

            If tabela.SelectedRows.Count > 0 Then
                ' The array gets RowCount + 1 slots, because a VB array bound is its upper index.
                ' Each slot records whether that row was selected before any row is moved.
                Dim Orginalne_Zaznaczenie(tabela.RowCount) As Boolean

                For Each wybrany As DataGridViewRow In tabela.SelectedRows
                    Orginalne_Zaznaczenie(wybrany.Index) = True
                    licznik = wybrany.Index
                Next
                For k = 0 To tabela.RowCount - 1
                    If Orginalne_Zaznaczenie(k) Then
                        ' After this loop, licznik holds the highest selected index, whatever
                        ' order SelectedRows reported.
                        licznik = k
                    Else
                        Orginalne_Zaznaczenie(k) = False
                    End If
                Next

                ' This check stops a downward move past the end. For example, with 10 rows and row
                ' 9 selected, moving by 1 gives 10 >= 10, so nothing moves.
                If (licznik + PrzesunOIle) >= tabela.RowCount Then
                    'Nie mozemy przesuwac o ta odleglosc.
                    Cursor.Current = Cursors.Default 'Ustawiamy kursor myszki.
                    Exit Sub
                End If

                'Przesuniecie o wymagana odleglosc.
                If PrzesunOIle < 0 Then
                    'Przesuwamy w gore.

                    For k = 0 To tabela.RowCount - 1
                        ' Rows are visited in ascending order, so the lowest selected row is
                        ' checked first. If it would go above row 0, the method exits before any
                        ' row has moved.
                        If Orginalne_Zaznaczenie(k) Then
                            If k + PrzesunOIle < 0 Then
                                'Nie mozemy przesuwac o ta odleglosc.
                                Cursor.Current = Cursors.Default 'Ustawiamy kursor myszki.
                                Exit Sub
                            End If

                            'Jak przesuwamy do gory to lece od indexu 1 i przesuwam do indexa -1.
                            Dim kopia As DataGridViewRow = tabela.Rows(k)
                            ' The row object is removed and reinserted one place up. Going
                            ' top-down keeps the indices of rows still waiting to move unchanged.
                            tabela.Rows.Remove(kopia)

                            tabela.Rows.Insert((k + PrzesunOIle), kopia)
                            tabela.CurrentCell = tabela(1, k + PrzesunOIle)
                        End If
                    Next
                    ' The moved rows are selected again at their new positions from the saved
                    ' flags, because the removes, inserts and CurrentCell changes disturb the
                    ' selection.
                    For k = 0 To tabela.RowCount - 1
                        If Orginalne_Zaznaczenie(k) Then
                            tabela.Rows(k + PrzesunOIle).Selected = True
                        End If
                    Next
                End If


                'Przesuwamy w dol.
                If PrzesunOIle > 0 Then
                    ' Moving down walks from the bottom up, so a row being moved never lands on a
                    ' selected row that has not moved yet.
                    For k = tabela.RowCount - 1 To 0 Step -1
                        If Orginalne_Zaznaczenie(k) Then
                            Dim kopia As DataGridViewRow = tabela.Rows(k)

                            tabela.Rows.Remove(kopia)

                            tabela.Rows.Insert((k + PrzesunOIle), kopia)
                            tabela.CurrentCell = tabela(1, k + PrzesunOIle)
                        End If
                    Next
                    For k = 0 To tabela.RowCount - 1
                        If Orginalne_Zaznaczenie(k) Then
                            tabela.Rows(k + PrzesunOIle).Selected = True
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            ' Any failure during the move is swallowed, and only the cursor is reset.
            Cursor.Current = Cursors.Default 'Ustawiamy kursor myszki.
        End Try
        Cursor.Current = Cursors.Default 'Ustawiamy kursor myszki.
    End Sub


    Private Sub CopySelectedRowsToClipboard(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item_Kopiuj.Click
        Dim licznik_kolumn As Integer = 0

        'Odkrywamy niewidoczne kolumny.
        For licznik_kolumn = 5 To tabela.ColumnCount - 2
            ' Columns 5 through ColumnCount - 2 are shown for the copy, so their values are
            ' included in the clipboard content. The first five columns and the last one keep
            ' their visibility. For example, with 9 columns, columns 5, 6 and 7 are toggled.
            tabela.Columns(licznik_kolumn).Visible = True
        Next

        'Tylko jezeli mamy zaznaczenie w komorce.
        If tabela.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
            Try
                ' Every cell of each selected row is selected, so whole rows are copied even if
                ' only some of their cells were selected.
                For Each wiersz As DataGridViewRow In tabela.SelectedRows
                    For licznik_kolumn = 0 To tabela.ColumnCount - 1
                        tabela.Item(licznik_kolumn, wiersz.Index).Selected = True
                    Next
                Next
                Clipboard.SetDataObject(tabela.GetClipboardContent())

            Catch ex As System.Runtime.InteropServices.ExternalException
                ' ExternalException is thrown when the clipboard cannot be opened. The user then
                ' gets a warning instead of a crash.
                SettingsFileWriter.ShowMessageDialog(Messages.txtSchowek_niedostepny, Messages.txtOstrzezenie, Resources2.StringTable.LookupText(10596), "", "", "!"c)
            End Try
        End If

        'Chowamy niewidoczne kolumny.
        For licznik_kolumn = 5 To tabela.ColumnCount - 2
            ' The same range of columns is hidden again whether or not the copy succeeded.
            tabela.Columns(licznik_kolumn).Visible = False
        Next

        tabela.Focus()

    End Sub

    Private Sub OnPasteClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item_Wklej.Click
        ' Pasting needs a selected cell as the anchor, so an empty table is skipped.
        If tabela.Rows.Count > 0 Then
            pastefromclipboardtodatagridview(tabela)
        End If
    End Sub


    Public Sub pastefromclipboardtodatagridview(ByVal dgv As DataGridView)

        Try
            Dim delimiterRow() As Char = {vbCr, vbLf}
            Dim delimiterCell() As Char = {vbTab}

            ' Splitting on both CR and LF with RemoveEmptyEntries turns each CRLF pair into one
            ' break and drops blank lines. Each remaining text line becomes one grid row.
            Dim newRows() As String = CType(Clipboard.GetDataObject.GetData(DataFormats.Text), String).Split(delimiterRow, StringSplitOptions.RemoveEmptyEntries)

            ' The cell at index 0 of SelectedCells is the top-left anchor of the paste.
            Dim startRow As Integer = dgv.SelectedCells(0).RowIndex
            Dim startColumn As Integer = dgv.SelectedCells(0).ColumnIndex

            ' Missing rows are added first. For example, with 5 rows, an anchor in row 3 and 4
            ' pasted lines, 3 + 4 = 7 > 5, so 2 rows are added.
            If dgv.Rows.Count < startRow + newRows.Length Then
                'If allow new rows are needed by next line
                dgv.Rows.Add(startRow + newRows.Length - dgv.Rows.Count)
            End If

            For nr As Integer = 0 To newRows.Length - 1
                Dim cells_old() As String = newRows(nr).Split(delimiterCell)

                For nc As Integer = 0 To cells_old.Length - 1
                    ' Tab-separated values that would fall past the last column are dropped.
                    If dgv.ColumnCount - 1 >= startColumn + nc Then
                        dgv.Rows(startRow + nr).Cells(startColumn + nc).Value = cells_old(nc)
                    End If
                Next
            Next

            'Jesli zmieniamy zaznaczone wiersze w skladce I.
            If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
                Podsumuj_skladke_I()
            End If

            'Jesli zmieniamy zaznaczone wiersze w skladce M.
            If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570) Then
                Zmien_skladke_M()
            End If

            SettingsFileWriter.MarkPlacedFiles()

            Przenumeruj()

            ZmienMenu_DGW_ListaPlikow()


            tabela.Focus()

        Catch ex As Exception

        End Try

    End Sub

End Class

End Namespace
