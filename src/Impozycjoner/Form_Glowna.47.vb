' Moves the pages of the signature set selected in DataGridView_Skladka_M into the set before or
' after it, drops the emptied set and rebuilds the SheetLayout arrays from the remaining page
' counts. The handler copies GroupPageCounts and GroupNames into temporary arrays with the emptied
' slot removed, then shrinks SegmentCount. It then recomputes each set's number, start page and
' end page, and rebuilds the layout tables and grid columns. Each set is exported again through
' ExportLayout, the file list is reset and marked, and the form renumbers and refreshes its
' imposition controls. The SheetLayout arrays keep totals in slot 0 and sets in slots 1 to
' SegmentCount.
Imports PrintLayout
Imports Imposition

Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm
    ' File name suffix and layout mode as SheetLayout.18.vb passes them to ExportLayout.
    Private ReadOnly Wklejka2 As String = Resources2.StringTable.LookupText(26946)
    Private ReadOnly Strona_wiersza As String = Resources2.StringTable.LookupText(69520)
    ''' <summary>
    ''' Name given to the set that receives the moved pages; the export loop below gives sets with
    ''' this name the suffixed file name.
    ''' </summary>
    Private Const Transpozycja As String = "Transpozycja"
    ' Column keys of DataGridView_Skladka_M: the set number and the signature name.
    Private ReadOnly col_Id_Pozycji As String = Resources2.StringTable.LookupText(110510)
    Private ReadOnly col_Rodzaj_wydruku As String = Resources2.StringTable.LookupText(60008)

    Private Sub OnMovePagesToAdjacentSectionClick(sender As Object, e As EventArgs) Handles btn_PrzerzucDoPoprzedniej_Wew.Click, btn_PrzerzucDoPoprzedniej_Zew.Click, btn_PrzerzucDoNastepnej_Wew.Click, btn_PrzerzucDoNastepnej_Zew.Click


        ' ReverseOrder stays False while the arrays are rebuilt and exported, and is set back to
        ' True only after export.
        ImpositionHelper.ReverseOrder = False
        ' Wew buttons set the label "Przod" and Zew buttons set "Tyl"; the Poprzedniej or
        ' Nastepnej part of the name only picks the direction.
        If sender Is btn_PrzerzucDoPoprzedniej_Wew Then SheetLayout.DefaultLabel = "Przod"
        If sender Is btn_PrzerzucDoPoprzedniej_Zew Then SheetLayout.DefaultLabel = "Tyl"
        If sender Is btn_PrzerzucDoNastepnej_Wew Then SheetLayout.DefaultLabel = "Przod"
        If sender Is btn_PrzerzucDoNastepnej_Zew Then SheetLayout.DefaultLabel = "Tyl"


        ' PageIndexA is reused further down as the loop counter over the file list, so after this
        ' handler it holds that list's row count, not this row index.
        ImpositionHelper.PageIndexA = DataGridView_Skladka_M.CurrentCellAddress.Y

        Dim ix As New Integer
        ix = 1
        Dim nr_sekcji As Integer
        ' Val gives 0 for text that is not numeric, which would select slot 0, the totals slot.
        nr_sekcji = Val(DataGridView_Skladka_M.Item(col_Id_Pozycji, ImpositionHelper.PageIndexA).Value)
        Dim liczba_przerzucanych_stron As Integer
        liczba_przerzucanych_stron = SheetLayout.GroupPageCounts(nr_sekcji)
        Dim dodatek As Integer

        ' dodatek is the page count added to the receiving set. It stays 0 unless SignatureSize is
        ' 8 or 16 and the print type starts with "Arc" or "Ark". For example, size 16 with "Ark"
        ' gives 8, and size 8 with "Ark" gives 0.
        dodatek = 0
        'zmiana 27.05.2015 (bo na zewnetrznej nie moglo byc)
        If SheetLayout.SignatureSize = 8 Then
            If Strings.Left(DataGridView_Skladka_M.Item(col_Rodzaj_wydruku, ImpositionHelper.PageIndexA).Value, 3) = "Arc" Then dodatek = 4
        End If
        If SheetLayout.SignatureSize = 16 Then
            If Strings.Left(DataGridView_Skladka_M.Item(col_Rodzaj_wydruku, ImpositionHelper.PageIndexA).Value, 3) = "Arc" Then dodatek = 4
            If Strings.Left(DataGridView_Skladka_M.Item(col_Rodzaj_wydruku, ImpositionHelper.PageIndexA).Value, 3) = "Ark" Then dodatek = 8
        End If


        ' These arrays take the old count, so they hold slots 0 to the new SegmentCount after
        ' entry nr_sekcji is dropped.
        Dim Tablica_przej_IX(SheetLayout.SegmentCount - 1) As Integer
        Dim Tablica_przej_Liczba_Cyfrowych(SheetLayout.SegmentCount - 1) As String

        If sender Is btn_PrzerzucDoNastepnej_Wew Or sender Is btn_PrzerzucDoNastepnej_Zew Then
            ' nr_sekcji + 1 must not exceed the old SegmentCount.
            SheetLayout.GroupPageCounts(nr_sekcji + 1) = SheetLayout.GroupPageCounts(nr_sekcji + 1) + dodatek
            ' The source set is emptied here, and the loop below then removes its slot.
            SheetLayout.GroupPageCounts(nr_sekcji) = 0
            SheetLayout.GroupNames(nr_sekcji + 1) = Transpozycja

            ' ReDim without Preserve clears these three arrays. Their new upper bound, the old
            ' SegmentCount - 1, equals the new SegmentCount, so the loops below fill every slot.
            ReDim SheetLayout.GroupStartPages(SheetLayout.SegmentCount - 1)
            ReDim SheetLayout.SegmentEnds(SheetLayout.SegmentCount - 1)
            ReDim SheetLayout.GroupNumbers(SheetLayout.SegmentCount - 1)


            ' Example: with an old SegmentCount of 3 and nr_sekcji 2, temp slots 0 and 1 copy
            ' slots 0 and 1, and temp slot 2 takes old slot 3.
            For ix = 0 To SheetLayout.SegmentCount - 1

                'zmiana 15.07.2015
                If ix < nr_sekcji Then Tablica_przej_IX(ix) = SheetLayout.GroupPageCounts(ix)
                ' From nr_sekcji on, each entry moves down one slot, so the emptied section is removed.
                If ix >= nr_sekcji Then Tablica_przej_IX(ix) = SheetLayout.GroupPageCounts(ix + 1)
                If ix < nr_sekcji Then Tablica_przej_Liczba_Cyfrowych(ix) = SheetLayout.GroupNames(ix)
                If ix >= nr_sekcji Then Tablica_przej_Liczba_Cyfrowych(ix) = SheetLayout.GroupNames(ix + 1)
            Next
        End If

        If sender Is btn_PrzerzucDoPoprzedniej_Wew Or sender Is btn_PrzerzucDoPoprzedniej_Zew Then
            ' nr_sekcji - 1 must be at least 0.
            SheetLayout.GroupPageCounts(nr_sekcji - 1) = SheetLayout.GroupPageCounts(nr_sekcji - 1) + dodatek
            SheetLayout.GroupPageCounts(nr_sekcji) = 0
            SheetLayout.GroupNames(nr_sekcji - 1) = Transpozycja

            ReDim SheetLayout.GroupStartPages(SheetLayout.SegmentCount - 1)
            ReDim SheetLayout.SegmentEnds(SheetLayout.SegmentCount - 1)
            ReDim SheetLayout.GroupNumbers(SheetLayout.SegmentCount - 1)


            For ix = 0 To SheetLayout.SegmentCount - 1
                'zmiana 15.07.2015
                If ix < nr_sekcji Then Tablica_przej_IX(ix) = SheetLayout.GroupPageCounts(ix)
                If ix >= nr_sekcji Then Tablica_przej_IX(ix) = SheetLayout.GroupPageCounts(ix + 1)
                If ix < nr_sekcji Then Tablica_przej_Liczba_Cyfrowych(ix) = SheetLayout.GroupNames(ix)
                If ix >= nr_sekcji Then Tablica_przej_Liczba_Cyfrowych(ix) = SheetLayout.GroupNames(ix + 1)
            Next
        End If

        ' Decremented only after the shift loops, because they use the old count as their bound.
        SheetLayout.SegmentCount -= 1
        SheetLayout.ActiveStep -= 1
        SheetLayout.GroupCount = SheetLayout.GroupCount

        ' Cleared and resized to the new count; the temp arrays have the same upper bound, so the
        ' copy below fills each slot.
        ReDim SheetLayout.GroupPageCounts(SheetLayout.SegmentCount)
        ReDim SheetLayout.GroupNames(SheetLayout.SegmentCount)

        For ix = 0 To SheetLayout.SegmentCount
            SheetLayout.GroupPageCounts(ix) = Tablica_przej_IX(ix)
            SheetLayout.GroupNames(ix) = Tablica_przej_Liczba_Cyfrowych(ix)
        Next


        ' Slot 0 holds totals rather than a set: the set count, ActiveStep and GroupCount.
        SheetLayout.GroupNumbers(0) = SheetLayout.SegmentCount
        SheetLayout.GroupStartPages(0) = SheetLayout.ActiveStep
        SheetLayout.SegmentEnds(0) = SheetLayout.GroupCount

        SheetLayout.GroupNumbers(1) = 1
        SheetLayout.GroupStartPages(1) = 1
        ' Set ranges run one after another. For example, counts of 8 and 12 give set 1 pages 1 to
        ' 8 and set 2 pages 9 to 20.
        SheetLayout.SegmentEnds(1) = SheetLayout.GroupStartPages(1) + SheetLayout.GroupPageCounts(1) - 1

        For ix = 2 To SheetLayout.SegmentCount
            SheetLayout.GroupNumbers(ix) = ix
            SheetLayout.GroupStartPages(ix) = SheetLayout.SegmentEnds(ix - 1) + 1
            SheetLayout.SegmentEnds(ix) = SheetLayout.GroupStartPages(ix) + SheetLayout.GroupPageCounts(ix) - 1
        Next

        ' These are built from the new ranges before ExportLayout reads them.
        SheetLayout.BuildLayoutTables()
        SheetLayout.BuildGridColumns()

        Dim sekw As Integer
        sekw = 0
        For sekw = 1 To SheetLayout.SegmentCount

            ' Sets named ResourceStringSN or Transpozycja are exported under their number, a
            ' hyphen, their name and Wklejka2, such as "2-Transpozycja" plus the suffix. Any other
            ' set is exported under its number alone.
            If SheetLayout.GroupNames(sekw) = Messages.ResourceStringSN Then
                SheetLayout.ExportLayout(SheetLayout.GroupStartPages(sekw), SheetLayout.SegmentEnds(sekw), SheetLayout.GroupNumbers(sekw) & "-" & SheetLayout.GroupNames(sekw) & Wklejka2, Strona_wiersza)
            ElseIf SheetLayout.GroupNames(sekw) = Transpozycja Then
                SheetLayout.ExportLayout(SheetLayout.GroupStartPages(sekw), SheetLayout.SegmentEnds(sekw), SheetLayout.GroupNumbers(sekw) & "-" & SheetLayout.GroupNames(sekw) & Wklejka2, Strona_wiersza)
            Else
                SheetLayout.ExportLayout(SheetLayout.GroupStartPages(sekw), SheetLayout.SegmentEnds(sekw), CStr(SheetLayout.GroupNumbers(sekw)), Strona_wiersza)
            End If
        Next

        ImpositionHelper.ReverseOrder = True

        ' Column 9 of every file list row is set to "Nie" before MarkPlacedFiles runs.
        For ImpositionHelper.PageIndexA = 0 To ((DGW_ListaPlikowM.Rows.Count) - 1)
            DGW_ListaPlikowM.Item(9, ImpositionHelper.PageIndexA).Value = "Nie"
        Next
        SettingsExport.SettingsFileWriter.MarkPlacedFiles()
        Przenumeruj()
        Cursor.Current = Cursors.Default
        DataGridView_Skladka_M.Refresh()

        SheetLayout.RefreshImpositionControls(True)
        DataGridView_Skladka_M.Focus()


    End Sub


End Class
End Namespace
