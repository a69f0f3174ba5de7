' Handles editing of file rows in the main form's grid and clearing of cut-placement cells.
' Opening a file from the menu loads it through ImpositionHelper, picks a page from the current
' row and primes Form_DodajPlik. Edytuj_wiersz then shows that dialog and copies the file's
' geometry into every selected row of tabela, with values swapped or reordered by page rotation. A
' double-click on a file-list row opens Form_Koryguj instead, and the two clear handlers reset the
' B, E and F placement arrays for one row or column. State passes between these steps through
' members of ImpositionHelper and SettingsFileWriter, so the order of calls matters.
Imports System.IO
Imports System.Drawing.Imaging
Imports DevComponents.DotNetBar
Imports DevComponents.Editors
Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar.Controls
Imports O2S.Components.PDFView4NET
Imports DevComponents.DotNetBar.SuperGrid
Imports O2S.Components.PDFRender4NET
Imports Imposition
Imports SettingsExport

Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region "PLIKI"
    ''' <summary>
    ''' The chosen path goes into ScanOutputPath first because the processing, geometry read and
    ''' dialog setup below all read it from there. A non-empty result from ProcessInputFile counts
    ''' as success. On an empty result the page choice and dialog setup are skipped, but
    ''' Edytuj_wiersz still runs with whatever the dialog already holds.
    ''' </summary>
    Private Sub OnOpenFileClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item_EdytujWiersz.Click
        If Form_DodajPlik.OpenFileDialog2.ShowDialog = Windows.Forms.DialogResult.OK Then
            ImpositionHelper.ScanOutputPath = Form_DodajPlik.OpenFileDialog2.FileName

            If ImpositionHelper.ProcessInputFile(ImpositionHelper.ScanOutputPath, 0, False) <> "" Then
                ' The starting page comes from column 1 of the current row. For example, with 8
                ' pages a stored 5 selects page 5, while a stored 0 or 12 falls back to page 1.
                If tabela.Item(1, tabela.CurrentRow.Index).Value = 0 Then
                    ImpositionHelper.ScanPageIndex = 1
                ElseIf tabela.Item(1, tabela.CurrentRow.Index).Value <= ImpositionHelper.PageCountText Then
                    ImpositionHelper.ScanPageIndex = Val(tabela.Item(1, tabela.CurrentRow.Index).Value)
                Else
                    ImpositionHelper.ScanPageIndex = 1
                End If
                ' The page spinner is set only when the geometry read succeeds. Its maximum is
                ' assigned before its value, so the chosen page is already within range when it is
                ' set.
                If SettingsFileWriter.TryReadPageGeometry(ImpositionHelper.ScanOutputPath, ImpositionHelper.ScanPageIndex, True) Then
                    Form_DodajPlik.Label_IloscStron.Text = Messages.txtIlosc_stron_w_dokumencie & " strona: 1 z " & ImpositionHelper.PageCountText
                    Form_DodajPlik.NUD_Strona.MaxValue = ImpositionHelper.PageCountText
                    Form_DodajPlik.NUD_Strona.Value = ImpositionHelper.ScanPageIndex
                    Form_DodajPlik.NUD_Strona.Enabled = True
                End If
                ' The button caption holds the full path. Edytuj_wiersz reads it back as the file
                ' to use and stores it in column 6.
                Form_DodajPlik.Button_Open.Text = ImpositionHelper.ScanOutputPath
                Cursor.Current = Cursors.Arrow
            End If
            Edytuj_wiersz()
            If _verificationOk = False Then Weryfikuj_po_wczytaniu()
        End If
    End Sub
    ''' <summary>
    ''' Shows the add-file dialog modally and, on OK only, writes one file's page data into each
    ''' selected row, not just the current one. Afterwards it runs the mode-dependent summary or
    ''' change routine, then Przenumeruj and ZmienMenu_DGW_ListaPlikow.
    ''' </summary>
    Sub Edytuj_wiersz()
        Cursor.Current = Cursors.WaitCursor
        SettingsFileWriter.ShowFormDialog(Form_DodajPlik, Me)

        Dim p As String = tabela.Item(6, tabela.CurrentRow.Index).Value
        Dim s As Integer = Val(tabela.Item(1, tabela.CurrentRow.Index).Value)

        Cursor.Current = Cursors.Default
        If Form_DodajPlik.DialogResult = Windows.Forms.DialogResult.OK Then
            ' The geometry is read again because the user may have changed the file or page inside
            ' the dialog. The writes below take their values from ImpositionHelper and
            ' SettingsFileWriter after this call.
            SettingsFileWriter.TryReadPageGeometry(Form_DodajPlik.Button_Open.Text, Form_DodajPlik.NUD_Strona.Value, True)
            For wiersz As Integer = 0 To tabela.RowCount - 1
                If tabela.Rows(wiersz).Selected = True Then

                    tabela.Item(1, wiersz).Value = Form_DodajPlik.NUD_Strona.Value

                    tabela.Item(2, wiersz).Value = Path.GetFileName(Form_DodajPlik.Button_Open.Text)
                    ' At 0 and 180 degrees the widths, heights and side margins keep their
                    ' columns. Any other rotation swaps 3 with 4, 7 with 8 and 10 with 11, so the
                    ' row holds the page as it lies when rotated.
                    If SettingsFileWriter.PageRotation = 0 Or SettingsFileWriter.PageRotation = 180 Then
                        tabela.Item(3, wiersz).Value = Math.Round(ImpositionHelper.TrimWidthMm, 1)
                        tabela.Item(4, wiersz).Value = Math.Round(ImpositionHelper.TrimHeightMm, 1)
                        tabela.Item(7, wiersz).Value = ImpositionHelper.ImageWidthMm
                        tabela.Item(8, wiersz).Value = ImpositionHelper.ImageHeightMm
                        tabela.Item(10, wiersz).Value = ImpositionHelper.PrintMarginLeft
                        tabela.Item(11, wiersz).Value = ImpositionHelper.PrintMarginRight
                    Else
                        tabela.Item(3, wiersz).Value = Math.Round(ImpositionHelper.TrimHeightMm, 1)
                        tabela.Item(4, wiersz).Value = Math.Round(ImpositionHelper.TrimWidthMm, 1)
                        tabela.Item(7, wiersz).Value = ImpositionHelper.ImageHeightMm
                        tabela.Item(8, wiersz).Value = ImpositionHelper.ImageWidthMm
                        tabela.Item(10, wiersz).Value = ImpositionHelper.PrintMarginRight
                        tabela.Item(11, wiersz).Value = ImpositionHelper.PrintMarginLeft
                    End If
                    tabela.Item(5, wiersz).Value = ImpositionHelper.PageCountText
                    tabela.Item(6, wiersz).Value = Form_DodajPlik.Button_Open.Text

                    ' The four mark values are reordered across columns 12 to 15 for each quarter
                    ' turn. For example, at 90 column 12 gets MarkThicknessMm and column 14 gets
                    ' MarkLengthMm. A rotation other than 0, 90, 180 or 270 leaves these columns
                    ' untouched.
                    If SettingsFileWriter.PageRotation = 0 Then
                        tabela.Item(12, wiersz).Value = ImpositionHelper.MarkLengthMm
                        tabela.Item(13, wiersz).Value = ImpositionHelper.MarkOffsetMm
                        tabela.Item(14, wiersz).Value = ImpositionHelper.MarkWidthMm
                        tabela.Item(15, wiersz).Value = ImpositionHelper.MarkThicknessMm
                    End If
                    If SettingsFileWriter.PageRotation = 180 Then
                        tabela.Item(12, wiersz).Value = ImpositionHelper.MarkOffsetMm
                        tabela.Item(13, wiersz).Value = ImpositionHelper.MarkLengthMm
                        tabela.Item(14, wiersz).Value = ImpositionHelper.MarkThicknessMm
                        tabela.Item(15, wiersz).Value = ImpositionHelper.MarkWidthMm
                    End If
                    If SettingsFileWriter.PageRotation = 90 Then
                        tabela.Item(12, wiersz).Value = ImpositionHelper.MarkThicknessMm
                        tabela.Item(13, wiersz).Value = ImpositionHelper.MarkWidthMm
                        tabela.Item(14, wiersz).Value = ImpositionHelper.MarkLengthMm
                        tabela.Item(15, wiersz).Value = ImpositionHelper.MarkOffsetMm
                    End If
                    If SettingsFileWriter.PageRotation = 270 Then
                        tabela.Item(12, wiersz).Value = ImpositionHelper.MarkWidthMm
                        tabela.Item(13, wiersz).Value = ImpositionHelper.MarkThicknessMm
                        tabela.Item(14, wiersz).Value = ImpositionHelper.MarkOffsetMm
                        tabela.Item(15, wiersz).Value = ImpositionHelper.MarkLengthMm
                    End If

                    ' Column 17 is 0, as for every row whose file was just read.
                    tabela.Item(17, wiersz).Value = 0
                    tabela.Item(18, wiersz).Value = SettingsFileWriter.PageRotation.ToString 'informacja o obrocie dla ctp
                    tabela.Item(19, wiersz).Value = CStr(ImpositionHelper.PdfXCompliant)
                End If
            Next

            ' Which follow-up routine runs depends on which looked-up text matches the current
            ' open mode. Renumbering and the menu update run in both cases.
            If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then Podsumuj_skladke_I()

            If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570) Then Zmien_skladke_M()
            Przenumeruj()
            ZmienMenu_DGW_ListaPlikow()
        End If
    End Sub
#End Region

#Region "TABELA"
    Private Sub OnFileListCellEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGW_ListaPlikowI.CellDoubleClick
        ' The file-path column must be non-empty and column 17 must be 0. The type test first
        ' rejects a non-numeric string in column 17, because comparing such a string with 0 would
        ' throw an invalid-cast error under late binding.
        If DGW_ListaPlikowI.Item(6, DGW_ListaPlikowI.CurrentRow.Index).Value <> "" AndAlso Not (TypeOf DGW_ListaPlikowI.Item(17, DGW_ListaPlikowI.CurrentRow.Index).Value Is String AndAlso Not IsNumeric(DGW_ListaPlikowI.Item(17, DGW_ListaPlikowI.CurrentRow.Index).Value)) AndAlso DGW_ListaPlikowI.Item(17, DGW_ListaPlikowI.CurrentRow.Index).Value = 0 Then
            ' ReverseOrder is False only while Form_Koryguj is open and is True again once this
            ' handler finishes, whether the dialog was confirmed or cancelled.
            ImpositionHelper.ReverseOrder = False
            If SettingsFileWriter.ShowFormDialog(Form_Koryguj, Me) <> Windows.Forms.DialogResult.Cancel Then
                ImpositionHelper.ReverseOrder = True
                If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then Podsumuj_skladke_I()

                Przenumeruj()
            End If
            ImpositionHelper.ReverseOrder = True
        End If
    End Sub
    Private Sub OnLayoutFormClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item_ObliczIloscUzytkow.Click
        Form_RozmiescWstepnie.ShowDialog()
    End Sub


    ''' <summary>
    ''' Clears the selected row, using placement indices from 1 to UsageRows. B goes to 0, F is
    ''' reset from H and E from G. When ClearOnAllSheets holds for an entry, that entry is cleared in every sheet
    ''' column, not just the active one.
    ''' </summary>
    Private Sub ClearRowValues(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item_Wyczysc_wiersz.Click
        ' PageIndexB is a shared ImpositionHelper member used here as the loop counter, and it is
        ' left at UsageRows + 1 afterwards. If UsageRows is 0, nothing is cleared but the refresh
        ' calls at the end still run.
        Dim ilosc_wierszy As Integer = ImpositionHelper.UsageRows
        ImpositionHelper.PageIndexB = 1
        While ImpositionHelper.PageIndexB <= ilosc_wierszy
            ImpositionHelper.CutPlacementB(ImpositionHelper.PageIndexB, wybrany_wiersz, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = 0
            ImpositionHelper.CutPlacementF(ImpositionHelper.PageIndexB, wybrany_wiersz, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = ImpositionHelper.CutPlacementH(ImpositionHelper.PageIndexB, wybrany_wiersz, ImpositionHelper.ActiveSheetColumn, wybrana_strona)
            ImpositionHelper.CutPlacementE(ImpositionHelper.PageIndexB, wybrany_wiersz, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = ImpositionHelper.CutPlacementG(ImpositionHelper.PageIndexB, wybrany_wiersz, ImpositionHelper.ActiveSheetColumn, wybrana_strona)
            If ImpositionHelper.ClearOnAllSheets(ImpositionHelper.PageIndexB, wybrany_wiersz, wybrana_strona) Then
                ' The all-sheets pass walks the shared ActiveSheetColumn from 1 to the number of
                ' DGW_Arkusze columns, then restores it. With 3 sheets and sheet 2 active, it
                ' visits 1, 2 and 3 and goes back to 2. Without the restore, the next entry and
                ' everything after would use column 4.
                Dim aktualna As Integer = ImpositionHelper.ActiveSheetColumn
                Dim ilosc_arkuszy As Integer = DGW_Arkusze.ColumnCount
                ImpositionHelper.ActiveSheetColumn = 1
                While ImpositionHelper.ActiveSheetColumn <= ilosc_arkuszy
                    ImpositionHelper.CutPlacementB(ImpositionHelper.PageIndexB, wybrany_wiersz, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = 0
                    ImpositionHelper.CutPlacementF(ImpositionHelper.PageIndexB, wybrany_wiersz, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = ImpositionHelper.CutPlacementH(ImpositionHelper.PageIndexB, wybrany_wiersz, ImpositionHelper.ActiveSheetColumn, wybrana_strona)
                    ImpositionHelper.CutPlacementE(ImpositionHelper.PageIndexB, wybrany_wiersz, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = ImpositionHelper.CutPlacementG(ImpositionHelper.PageIndexB, wybrany_wiersz, ImpositionHelper.ActiveSheetColumn, wybrana_strona)
                    ImpositionHelper.ActiveSheetColumn = ImpositionHelper.ActiveSheetColumn + 1
                End While
                ImpositionHelper.ActiveSheetColumn = aktualna
            End If
            ImpositionHelper.PageIndexB = ImpositionHelper.PageIndexB + 1
        End While
        ' The summary, renumbering and CTP redraw run after all entries are reset, so they see the
        ' finished arrays.
        Podsumuj_skladke_I()
        Przenumeruj()
        rysuj_ctp()
    End Sub
    ''' <summary>
    ''' Mirrors ClearRowValues with the axes exchanged. The first index is fixed at wybrana_kolumna
    ''' and the second runs from 1 to UsageColumns through the shared PageIndexA. The entries for
    ''' the active sheet are always reset, and also those on every sheet where ClearOnAllSheets
    ''' holds.
    ''' </summary>
    Private Sub ClearColumnValues(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item_WyczyscKolumne.Click
        Dim ilk As Integer = ImpositionHelper.UsageColumns
        ImpositionHelper.PageIndexA = 1
        While ImpositionHelper.PageIndexA <= ilk
            ImpositionHelper.CutPlacementB(wybrana_kolumna, ImpositionHelper.PageIndexA, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = 0
            ImpositionHelper.CutPlacementF(wybrana_kolumna, ImpositionHelper.PageIndexA, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = ImpositionHelper.CutPlacementH(wybrana_kolumna, ImpositionHelper.PageIndexA, ImpositionHelper.ActiveSheetColumn, wybrana_strona)
            ImpositionHelper.CutPlacementE(wybrana_kolumna, ImpositionHelper.PageIndexA, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = ImpositionHelper.CutPlacementG(wybrana_kolumna, ImpositionHelper.PageIndexA, ImpositionHelper.ActiveSheetColumn, wybrana_strona)
            If ImpositionHelper.ClearOnAllSheets(wybrana_kolumna, ImpositionHelper.PageIndexA, wybrana_strona) Then
                ' ActiveSheetColumn is saved and restored here for the same reason as in
                ' ClearRowValues, so later iterations and callers still target the active sheet.
                Dim aktualna As Integer = ImpositionHelper.ActiveSheetColumn
                Dim ilosc_arkuszy As Integer = DGW_Arkusze.ColumnCount
                ImpositionHelper.ActiveSheetColumn = 1
                While ImpositionHelper.ActiveSheetColumn <= ilosc_arkuszy
                    ImpositionHelper.CutPlacementB(wybrana_kolumna, ImpositionHelper.PageIndexA, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = 0
                    ImpositionHelper.CutPlacementF(wybrana_kolumna, ImpositionHelper.PageIndexA, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = ImpositionHelper.CutPlacementH(wybrana_kolumna, ImpositionHelper.PageIndexA, ImpositionHelper.ActiveSheetColumn, wybrana_strona)
                    ImpositionHelper.CutPlacementE(wybrana_kolumna, ImpositionHelper.PageIndexA, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = ImpositionHelper.CutPlacementG(wybrana_kolumna, ImpositionHelper.PageIndexA, ImpositionHelper.ActiveSheetColumn, wybrana_strona)
                    ImpositionHelper.ActiveSheetColumn = ImpositionHelper.ActiveSheetColumn + 1
                End While
                ImpositionHelper.ActiveSheetColumn = aktualna
            End If
            ImpositionHelper.PageIndexA = ImpositionHelper.PageIndexA + 1
        End While
        Podsumuj_skladke_I()
        Przenumeruj()
        rysuj_ctp()
    End Sub
#End Region

End Class
End Namespace
