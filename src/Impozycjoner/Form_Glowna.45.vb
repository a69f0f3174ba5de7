' Handlers on the main ribbon form open the incomplete-sheet dialogs and write the chosen file
' into cut slots, and one routine auto-fills sheets with files not yet placed. A file's value from
' column 0 of DGW_ListaPlikowI goes into ImpositionHelper.CutPlacementB, indexed by two slot
' positions, a sheet column and a page, where 0 means an empty slot. A slot flagged in
' SharedAcrossSheets is copied to every sheet column. The three placing handlers then call
' Podsumuj_skladke_I, Przenumeruj and rysuj_ctp in that order. The auto-fill uses column 9 of the
' file list as a placed marker, and pozostalo_do_ujecia as the count of placements still to make.
Imports System.Runtime.InteropServices.Marshal
Imports System.Math
Imports System.Drawing.Drawing2D
Imports DevComponents.DotNetBar.Controls
Imports System.Drawing.Printing
Imports DevComponents.DotNetBar
Imports O2S.Components.PDFRender4NET
Imports DevComponents.DotNetBar.SuperGrid
Imports SettingsExport
Imports Imposition

Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm


    ''' <summary>
    ''' The dialog is modal, so MarkPlacedFiles and the renumbering run only after it closes and see
    ''' whatever it changed.
    ''' </summary>
    Private Sub OpenIncompleteOrderForm(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_PolozenieArkuszyNiepelnych.Click
        SettingsFileWriter.ShowFormDialog(Form_KolejnoscNiepelnych, Me)
        SettingsFileWriter.MarkPlacedFiles()

        Przenumeruj()
    End Sub

    ''' <summary>
    ''' Same sequence as the handler above, only with the dialog for incomplete signatures.
    ''' </summary>
    Private Sub OpenIncompleteSignaturesForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_PolozenieSkladkiNiepelnej.Click
        SettingsFileWriter.ShowFormDialog(Form_NiepelneSkladki, Me)
        SettingsFileWriter.MarkPlacedFiles()

        Przenumeruj()
    End Sub

    ''' <summary>
    ''' Places the file selected in the file list into every slot of the active sheet on the current
    ''' page. It runs only in one open mode.
    ''' </summary>
    Private Sub FillMissingSheetValues(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item_UmiescNaUzytkach.Click

        ' Holds the answer to the overwrite question. 1 means not asked yet, 2 means leave
        ' occupied slots alone, 3 means overwrite them. Because of this, the question is asked at
        ' most once per run.
        Dim ile_powtorzen As Integer
        ile_powtorzen = 1

        ' In any other mode, no slot is touched, but the summary, renumbering and redraw below
        ' still run.
        If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then

            Try
                ' Both loops start at 1. The first CutPlacementB index runs over UsageRows and the
                ' second over UsageColumns.
                For k = 1 To ImpositionHelper.UsageColumns

                    For w = 1 To ImpositionHelper.UsageRows

                        'zapis plików na użytki
                        If ImpositionHelper.CutPlacementB(w, k, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = 0 Then

                            ' Empty slots always take the selected file, whatever the overwrite
                            ' answer.
                            ImpositionHelper.CutPlacementB(w, k, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = DGW_ListaPlikowI(0, DGW_ListaPlikowI.CurrentCell.RowIndex).Value

                        Else


                            If ImpositionHelper.CutPlacementB(w, k, ImpositionHelper.ActiveSheetColumn, wybrana_strona) <> 0 And ile_powtorzen = 1 Then

                                ' A return of 2 keeps occupied slots for the rest of the run. Any
                                ' other return overwrites this slot and every later occupied one
                                ' without asking again.
                                If SettingsFileWriter.ShowMessageDialog(Messages.txtNadpisacUzytkiZajete, Messages.txtPytanie, Messages.txtTak, Messages.txtNie, "", "?"c) = 2 Then

                                    ile_powtorzen = 2
                                Else

                                    ile_powtorzen = 3
                                End If

                            End If

                            If ImpositionHelper.CutPlacementB(w, k, ImpositionHelper.ActiveSheetColumn, wybrana_strona) <> 0 And ile_powtorzen = 3 Then

                                ImpositionHelper.CutPlacementB(w, k, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = DGW_ListaPlikowI(0, DGW_ListaPlikowI.CurrentCell.RowIndex).Value
                            End If
                        End If


                        ' A slot shared across sheets gets its current value copied into the same
                        ' position on every sheet column. Those sheets then show the same file
                        ' there.
                        If ImpositionHelper.SharedAcrossSheets(w, k, wybrana_strona) = True Then

                            Dim mySaveValue As Integer = ImpositionHelper.CutPlacementB(w, k, ImpositionHelper.ActiveSheetColumn, wybrana_strona)
                            Dim saveIndex As Integer = ImpositionHelper.ActiveSheetColumn
                            ' ActiveSheetColumn itself is the loop variable. After the loop it
                            ' holds ColumnCount + 1, so it is saved beforehand and restored
                            ' afterwards.
                            For ImpositionHelper.ActiveSheetColumn = 1 To DGW_Arkusze.ColumnCount
                                ImpositionHelper.CutPlacementB(w, k, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = mySaveValue


                            Next
                            ImpositionHelper.ActiveSheetColumn = saveIndex
                        End If
                    Next

                Next
            Catch ex As Exception
                ' An exception ends the filling at the slot where it happened, so earlier slots
                ' keep their new values.
                SettingsFileWriter.ShowMessageDialog(ex.Message, Messages.txtKomunikat, "OK", "", "", "!"c)
            End Try

        End If

        ' Totals, numbering and the drawing are refreshed after every change to CutPlacementB.
        Podsumuj_skladke_I()
        Przenumeruj()


        rysuj_ctp()

    End Sub

    ''' <summary>
    ''' Writes the selected file into every slot whose second index is wybrany_wiersz. Occupied
    ''' slots are overwritten without asking.
    ''' </summary>
    Private Sub FillSelectedRow(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item_UmiescNaUzytkachWiersz.Click

        ' The range starts at 0, so index 0 is written too, along with 1 to UsageRows.
        For w = 0 To ImpositionHelper.UsageRows
            ImpositionHelper.CutPlacementB(w, wybrany_wiersz, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = DGW_ListaPlikowI(0, DGW_ListaPlikowI.CurrentCell.RowIndex).Value
            If ImpositionHelper.SharedAcrossSheets(w, wybrany_wiersz, wybrana_strona) = True Then

                Dim mySaveValue As Integer = ImpositionHelper.CutPlacementB(w, wybrany_wiersz, ImpositionHelper.ActiveSheetColumn, wybrana_strona)
                Dim saveIndex As Integer = ImpositionHelper.ActiveSheetColumn
                For ImpositionHelper.ActiveSheetColumn = 1 To DGW_Arkusze.ColumnCount
                    ImpositionHelper.CutPlacementB(w, wybrany_wiersz, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = mySaveValue


                Next
                ImpositionHelper.ActiveSheetColumn = saveIndex
            End If
        Next

        Podsumuj_skladke_I()
        Przenumeruj()

        rysuj_ctp()

    End Sub

    ''' <summary>
    ''' Writes the selected file into every slot whose first index is wybrana_kolumna, overwriting
    ''' without asking. The second index runs from 0 to UsageColumns.
    ''' </summary>
    Private Sub FillSelectedColumn(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item_UmiescNaUzytkachKolumna.Click

        For k = 0 To ImpositionHelper.UsageColumns
            ImpositionHelper.CutPlacementB(wybrana_kolumna, k, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = DGW_ListaPlikowI(0, DGW_ListaPlikowI.CurrentCell.RowIndex).Value
            If ImpositionHelper.SharedAcrossSheets(wybrana_kolumna, k, wybrana_strona) = True Then

                Dim mySaveValue As Integer = ImpositionHelper.CutPlacementB(wybrana_kolumna, k, ImpositionHelper.ActiveSheetColumn, wybrana_strona)
                Dim saveIndex As Integer = ImpositionHelper.ActiveSheetColumn
                For ImpositionHelper.ActiveSheetColumn = 1 To DGW_Arkusze.ColumnCount
                    ImpositionHelper.CutPlacementB(wybrana_kolumna, k, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = mySaveValue


                Next
                ImpositionHelper.ActiveSheetColumn = saveIndex
            End If

        Next

        Podsumuj_skladke_I()
        Przenumeruj()

        rysuj_ctp()
    End Sub

    ''' <summary>
    ''' Auto-fills sheet Komplet, and the sheets after it when needed, with files whose column 9
    ''' still holds the unplaced marker text. In two-sided modes, the following file goes into the
    ''' mirrored slot. It stops when pozostalo_do_ujecia reaches exactly 0, or when the current
    ''' sheet is full and only the current sheet is allowed.
    ''' </summary>
    Sub AutowypelnianieArkusza(ByVal Komplet As Integer, ByVal ilosc_powtorzen As Integer)

        Dim ilosc_kolumn As Integer
        ilosc_kolumn = 0

        Dim ilosc_wierszy As Integer
        ilosc_wierszy = 0

        ' The grid size comes from the checked mode button. If several are checked, later checks
        ' overwrite earlier ones. If none is checked, both sizes stay 0 and nothing is placed.
        If ButtonX_Jednostronny.Checked = True Then
            ilosc_kolumn = ImpositionHelper.UsageColumns

        End If

        If ButtonX_Jednostronny.Checked = True Then
            ilosc_wierszy = ImpositionHelper.UsageRows

        End If

        If ButtonX_DwustronnyPelnyB.Checked = True Then
            ilosc_kolumn = ImpositionHelper.UsageColumns

        End If

        If ButtonX_DwustronnyPelnyB.Checked = True Then
            ilosc_wierszy = ImpositionHelper.UsageRows

        End If


        If ButtonX_DwustronnyPelnyC.Checked = True Then
            ilosc_kolumn = ImpositionHelper.UsageColumns
        End If

        If ButtonX_DwustronnyPelnyC.Checked = True Then
            ilosc_wierszy = ImpositionHelper.UsageRows
        End If

        If ButtonX_DwustronnyNiepelnyB.Checked = True Then

            ilosc_kolumn = ImpositionHelper.UsageColumns
        End If

        If ButtonX_DwustronnyNiepelnyB.Checked = True Then
            ' Halving gives a Double, and assigning it to an Integer rounds half to even.
            ' UsageRows 4 gives 2, 5 gives 2 (2.5 rounds down), and 7 gives 4 (3.5 rounds up).
            ilosc_wierszy = ImpositionHelper.UsageRows / 2
        End If

        If ButtonX_DwustronnyNiepelnyC.Checked = True Then
            ' Halved the same way as the rows above. Only half of the columns are filled here,
            ' because the other half takes the mirrored back files.
            ilosc_kolumn = (ImpositionHelper.UsageColumns / 2)
        End If


        If ButtonX_DwustronnyNiepelnyC.Checked = True Then
            ilosc_wierszy = ImpositionHelper.UsageRows

        End If


        'PRZYPADEK 1 Wierszami

        If ButtonX_Jednostronny.Checked = False Then

            ' The second CutPlacementB index is the outer loop and the first is the inner, so the
            ' first index advances fastest.
            If Form_Powielanie.sb_KierunekPowielaniaWiersze.Value = False Then

                For wiersz_arkusza = 1 To ilosc_kolumn

                    For kolumna_arkusza = 1 To ilosc_wierszy


                        ' Only slots on page 0 that are empty start a placement. Occupied slots
                        ' are passed over.
                        If ImpositionHelper.CutPlacementB(kolumna_arkusza, wiersz_arkusza, Komplet, 0) = 0 Then

                            ' Searches the file list from the top for the first row still holding
                            ' the unplaced marker. Exit For below then limits each empty slot to
                            ' one file.
                            For i = 0 To (Me.DGW_ListaPlikowI.RowCount - 1)
                                If DGW_ListaPlikowI(9, i).Value = Resources2.StringTable.LookupText(56794) Then

                                    ' In this direction, the repeat count comes from NUD_Strona on
                                    ' Form_Powielanie, not from the ilosc_powtorzen argument.
                                    For a As Integer = 1 To CInt(Form_Powielanie.NUD_Strona.Value)
                                        ImpositionHelper.CutPlacementB(kolumna_arkusza, wiersz_arkusza, Komplet, 0) = DGW_ListaPlikowI(0, i).Value
                                        ' Marking the row as placed keeps later searches from
                                        ' picking it again.
                                        DGW_ListaPlikowI(9, i).Value = Resources2.StringTable.LookupText(17214)

                                        'odczyt bloczka dwustronnego
                                        If i < (Me.DGW_ListaPlikowI.RowCount - 1) Then

                                            ' The next list row becomes the mirror file. Mirroring
                                            ' the first index maps 1 to UsageRows: with UsageRows
                                            ' 4, position 1 pairs with 4 and 2 with 3.
                                            If ButtonX_DwustronnyNiepelnyB.Checked = True Then

                                                ImpositionHelper.CutPlacementB(ImpositionHelper.UsageRows - kolumna_arkusza + 1, wiersz_arkusza, Komplet, 0) = DGW_ListaPlikowI(0, i + 1).Value

                                            End If

                                            If ButtonX_DwustronnyNiepelnyC.Checked = True Then

                                                ImpositionHelper.CutPlacementB(kolumna_arkusza, ImpositionHelper.UsageColumns - wiersz_arkusza + 1, Komplet, 0) = DGW_ListaPlikowI(0, i + 1).Value


                                            End If

                                            ' The full-sheet modes put the mirror file on page 1
                                            ' (the back). The incomplete modes put it on page 0,
                                            ' in the half that was left unfilled.
                                            If ButtonX_DwustronnyPelnyC.Checked = True Then

                                                ImpositionHelper.CutPlacementB(kolumna_arkusza, ImpositionHelper.UsageColumns - wiersz_arkusza + 1, Komplet, 1) = DGW_ListaPlikowI(0, i + 1).Value

                                            End If

                                            If ButtonX_DwustronnyPelnyB.Checked = True Then

                                                ImpositionHelper.CutPlacementB(ImpositionHelper.UsageRows - kolumna_arkusza + 1, wiersz_arkusza, Komplet, 1) = DGW_ListaPlikowI(0, i + 1).Value

                                            End If
                                            ' The mirror row is marked as placed whatever its
                                            ' marker held, so it is not offered again as a front
                                            ' file.
                                            DGW_ListaPlikowI(9, i + 1).Value = Resources2.StringTable.LookupText(17214)
                                        End If

                                        ostatni_F5_komplet = Komplet 'aktualizowanie informacji o ost komp
                                        ' A front and its mirror together count as one placement.
                                        pozostalo_do_ujecia -= 1
                                        If pozostalo_do_ujecia = 0 Then GoTo jest_lipa

                                        ' The loop variable is moved on by hand so repeats fill
                                        ' the following slots. After the last repeat it is left
                                        ' alone because Next does the step. The wrap below then
                                        ' carries the position onto the next row and, if needed,
                                        ' the next sheet. Occupied slots are stepped over.
                                        Do
                                        If a < Form_Powielanie.NUD_Strona.Value Then kolumna_arkusza += 1
                                        If kolumna_arkusza > ilosc_wierszy Then
                                            kolumna_arkusza = 1
                                            wiersz_arkusza += 1
                                            If wiersz_arkusza > ilosc_kolumn Then ' jesli doszlismy do ostatniego elementu skladki (ostatni wiersz i ost col) to dodaj nowy
                                                ' With the current-sheet-only range, a full grid
                                                ' ends the whole fill instead of moving to a new
                                                ' sheet.
                                                If Form_Powielanie.sb_ZakresBiezacyArkusz.Value Then GoTo jest_lipa
                                                Komplet += 1

                                                ' When the position passes the last existing sheet
                                                ' column, a new sheet is added before the next slot
                                                ' is read.
                                                If Komplet > DGW_Arkusze.ColumnCount Then DodajArkusz() 'dodawanie nowych kolumn

                                                wiersz_arkusza = 1
                                                kolumna_arkusza = 1
                                            End If
                                        End If
                                        Loop While a < Form_Powielanie.NUD_Strona.Value AndAlso ImpositionHelper.CutPlacementB(kolumna_arkusza, wiersz_arkusza, Komplet, 0) <> 0
                                    Next

                                    ' After one file's repeats, the search ends and the outer
                                    ' loops go on from wherever the position was moved to.
                                    Exit For
                                End If
                            Next i
                        End If

                    Next kolumna_arkusza

                Next wiersz_arkusza

                'Przypadek 2 Kolumna
            End If

            ' Column direction: the first index is the outer loop and the second advances fastest.
            ' Repeats come from the ilosc_powtorzen argument.
            If Form_Powielanie.sb_KierunekPowielaniaWiersze.Value = True Then

                For kolumna_arkusza = 1 To ilosc_wierszy


                    For wiersz_arkusza = 1 To ilosc_kolumn


                        If ImpositionHelper.CutPlacementB(kolumna_arkusza, wiersz_arkusza, Komplet, 0) = 0 Then

                            For i = 0 To (Me.DGW_ListaPlikowI.RowCount - 1)
                                If DGW_ListaPlikowI(9, i).Value = Resources2.StringTable.LookupText(56794) Then

                                    For a = 1 To ilosc_powtorzen
                                        ImpositionHelper.CutPlacementB(kolumna_arkusza, wiersz_arkusza, Komplet, 0) = DGW_ListaPlikowI(0, i).Value

                                        DGW_ListaPlikowI(9, i).Value = Resources2.StringTable.LookupText(17214)

                                        ' Back-side placement uses the same mirroring as the row
                                        ' direction above, but the repeats step along the second
                                        ' index.
                                        If i < (Me.DGW_ListaPlikowI.RowCount - 1) Then

                                            'odczyt bloczka dwustronnego

                                            If ButtonX_DwustronnyNiepelnyB.Checked = True Then
                                                ImpositionHelper.CutPlacementB(ImpositionHelper.UsageRows - kolumna_arkusza + 1, wiersz_arkusza, Komplet, 0) = DGW_ListaPlikowI(0, i + 1).Value

                                            End If

                                            If ButtonX_DwustronnyNiepelnyC.Checked = True Then
                                                ImpositionHelper.CutPlacementB(kolumna_arkusza, ImpositionHelper.UsageColumns - wiersz_arkusza + 1, Komplet, 0) = DGW_ListaPlikowI(0, i + 1).Value

                                            End If

                                            If ButtonX_DwustronnyPelnyC.Checked = True Then
                                                ImpositionHelper.CutPlacementB(kolumna_arkusza, ImpositionHelper.UsageColumns - wiersz_arkusza + 1, Komplet, 1) = DGW_ListaPlikowI(0, i + 1).Value


                                            End If

                                            If ButtonX_DwustronnyPelnyB.Checked = True Then

                                                ImpositionHelper.CutPlacementB(ImpositionHelper.UsageRows - kolumna_arkusza + 1, wiersz_arkusza, Komplet, 1) = DGW_ListaPlikowI(0, i + 1).Value


                                            End If
                                            DGW_ListaPlikowI(9, i + 1).Value = Resources2.StringTable.LookupText(17214)
                                        End If

                                        ostatni_F5_komplet = Komplet 'aktualizowanie informacji o ost komp
                                        pozostalo_do_ujecia -= 1
                                        If pozostalo_do_ujecia = 0 Then GoTo jest_lipa
                                        Do
                                        ' Same as a < ilosc_powtorzen. On the last repeat the
                                        ' position is left for Next to step.
                                        If Not a >= ilosc_powtorzen Then wiersz_arkusza += 1
                                        If wiersz_arkusza > ilosc_kolumn Then
                                            wiersz_arkusza = 1
                                            kolumna_arkusza += 1
                                            If kolumna_arkusza > ilosc_wierszy Then ' jesli doszlismy do ostatniego elementu skladki (ostatni wiersz i ost col) to dodaj nowy
                                                ' A full current sheet with the single-sheet range
                                                ' ends the fill, as in the row direction.
                                                If Form_Powielanie.sb_ZakresBiezacyArkusz.Value Then GoTo jest_lipa
                                                Komplet += 1

                                                If Komplet > DGW_Arkusze.ColumnCount Then DodajArkusz() 'dodawanie nowych kolumn

                                                wiersz_arkusza = 1
                                                kolumna_arkusza = 1
                                            End If
                                        End If
                                        Loop While a < ilosc_powtorzen AndAlso ImpositionHelper.CutPlacementB(kolumna_arkusza, wiersz_arkusza, Komplet, 0) <> 0
                                    Next
                                    Exit For
                                End If
                            Next i
                        End If

                    Next wiersz_arkusza

                Next kolumna_arkusza

            End If

        End If


        ' Single-sided mode fills only page 0 and writes no mirror file. Each placed file uses one
        ' count of pozostalo_do_ujecia.
        If ButtonX_Jednostronny.Checked = True Then
            If Form_Powielanie.sb_KierunekPowielaniaWiersze.Value = False Then

                For wiersz_arkusza = 1 To ilosc_kolumn

                    For kolumna_arkusza = 1 To ilosc_wierszy


                        If ImpositionHelper.CutPlacementB(kolumna_arkusza, wiersz_arkusza, Komplet, 0) = 0 Then

                            For i = 0 To (Me.DGW_ListaPlikowI.RowCount - 1)
                                If DGW_ListaPlikowI(9, i).Value = Resources2.StringTable.LookupText(56794) Then
                                    ' The repeat count again comes from NUD_Strona here, and from
                                    ' ilosc_powtorzen in the column direction below.
                                    For a As Integer = 1 To CInt(Form_Powielanie.NUD_Strona.Value)
                                        ImpositionHelper.CutPlacementB(kolumna_arkusza, wiersz_arkusza, Komplet, 0) = DGW_ListaPlikowI(0, i).Value
                                        DGW_ListaPlikowI(9, i).Value = Resources2.StringTable.LookupText(17214)
                                        ostatni_F5_komplet = Komplet
                                        pozostalo_do_ujecia -= 1
                                        If pozostalo_do_ujecia = 0 Then GoTo jest_lipa
                                        Do
                                        If a < Form_Powielanie.NUD_Strona.Value Then kolumna_arkusza += 1
                                        If kolumna_arkusza > ilosc_wierszy Then
                                            kolumna_arkusza = 1
                                            wiersz_arkusza += 1
                                            If wiersz_arkusza > ilosc_kolumn Then ' jesli doszlismy do ostatniego elementu skladki (ostatni wiersz i ost col) to dodaj nowy
                                                If Form_Powielanie.sb_ZakresBiezacyArkusz.Value Then GoTo jest_lipa
                                                Komplet += 1

                                                If Komplet > DGW_Arkusze.ColumnCount Then DodajArkusz() 'dodawanie nowych kolumn

                                                wiersz_arkusza = 1
                                                kolumna_arkusza = 1
                                            End If
                                        End If
                                        Loop While a < Form_Powielanie.NUD_Strona.Value AndAlso ImpositionHelper.CutPlacementB(kolumna_arkusza, wiersz_arkusza, Komplet, 0) <> 0
                                    Next

                                    Exit For
                                End If
                            Next i
                        End If

                    Next kolumna_arkusza

                Next wiersz_arkusza
            End If

            'Przypadek 2 Kolumna
            If Form_Powielanie.sb_KierunekPowielaniaWiersze.Value = True Then

                ' Column direction for one side: the first index is the outer loop and the second
                ' index wraps into it.
                For kolumna_arkusza = 1 To ilosc_wierszy

                    For wiersz_arkusza = 1 To ilosc_kolumn


                        If ImpositionHelper.CutPlacementB(kolumna_arkusza, wiersz_arkusza, Komplet, 0) = 0 Then

                            For i = 0 To (Me.DGW_ListaPlikowI.RowCount - 1)
                                If DGW_ListaPlikowI(9, i).Value = Resources2.StringTable.LookupText(56794) Then
                                    For a = 1 To ilosc_powtorzen
                                        ImpositionHelper.CutPlacementB(kolumna_arkusza, wiersz_arkusza, Komplet, 0) = DGW_ListaPlikowI(0, i).Value

                                        DGW_ListaPlikowI(9, i).Value = Resources2.StringTable.LookupText(17214)
                                        ostatni_F5_komplet = Komplet
                                        pozostalo_do_ujecia -= 1
                                        If pozostalo_do_ujecia = 0 Then GoTo jest_lipa
                                        Do
                                        If Not a >= ilosc_powtorzen Then wiersz_arkusza += 1
                                        If wiersz_arkusza > ilosc_kolumn Then
                                            wiersz_arkusza = 1
                                            kolumna_arkusza += 1
                                            If kolumna_arkusza > ilosc_wierszy Then ' jesli doszlismy do ostatniego elementu skladki (ostatni wiersz i ost col) to dodaj nowy
                                                If Form_Powielanie.sb_ZakresBiezacyArkusz.Value Then GoTo jest_lipa
                                                Komplet += 1

                                                If Komplet > DGW_Arkusze.ColumnCount Then DodajArkusz() 'dodawanie nowych kolumn

                                                wiersz_arkusza = 1
                                                kolumna_arkusza = 1
                                            End If
                                        End If
                                        Loop While a < ilosc_powtorzen AndAlso ImpositionHelper.CutPlacementB(kolumna_arkusza, wiersz_arkusza, Komplet, 0) <> 0
                                    Next
                                    Exit For
                                End If
                            Next i
                        End If

                    Next wiersz_arkusza

                Next kolumna_arkusza

            End If


        End If

' Target of every early exit, reached when the placement count hits 0 or the current sheet is full
' in single-sheet mode.
jest_lipa:
    End Sub
End Class
End Namespace
