' Builds a numbering plan for placing items on sheets and then runs generation, for either of two
' buttons. The handler first counts the items to place, either pages from one data file or rows of
' the DGW_ListaPlikowI grid. It then fills the shared ImpositionHelper.PlacementCodes array with
' one number per slot, indexed (column, row, sheet), so that each slot position across the full
' sheets carries a run of consecutive numbers; any remainder goes on one extra sheet numbered in
' plain sequence. Fill order comes from Form_KierunekWypelniania: a start corner, rows or columns
' first, and all, even or odd items. After that it picks the output name, runs verification and
' bleed checks, shows the save dialog and Form_PasekWykonaj, and restores shared state, most of
' which lives in ImpositionHelper and SettingsFileWriter rather than in parameters.
Imports System.IO

Imports DevComponents.DotNetBar.SuperGrid
Imports DevComponents.Editors
Imports DevComponents.DotNetBar
Imports SD = DevComponents.DotNetBar.SuperGrid
Imports SDG = DevComponents.DotNetBar.SuperGrid
Imports DCO = DevComponents.DotNetBar.Office2007ColorTable
Imports Imposition
Imports SettingsExport

Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm


    ''' <summary>
    ''' Both generate buttons share this handler, and the sender's Tag text picks the source: "PLIK"
    ''' reads a single data file and "STOS" counts grid rows. Each path sets SheetIndex to the
    ''' number of items to place and then joins the shared numbering, warning, verification and
    ''' output steps. A cancel in the mode dialogs returns before any code is written to
    ''' PlacementCodes.
    ''' </summary>
    Private Sub OnGenerateClick(sender As Object, e As EventArgs) Handles Button_WykonajImpozycje_TrybTabelaStos.Click, Button_WykonajImpozycje_TrybPlikStos.Click
        ' Every run starts from a zero progress bar, offset mode off and no preselected file name,
        ' whichever mode is chosen.
        ProgressBar.Value = 0
        ImpositionHelper.OffsetModeEnabled = False
        OpenFileDialog1.FileName = ""

        ' Tag is read late-bound from sender and compared as text. If it matches neither "PLIK"
        ' nor "STOS", both mode blocks are skipped and SheetIndex keeps the value from the
        ' previous run.
        If sender.Tag = "PLIK" Then
            ' Only one data file is read per run. Multiselect is set back to True at the end, on
            ' the too-few-pages exit and when this data-file step stops early.
            OpenFileDialog1.Multiselect = False
            ' A cancel here exits before DetailLevel or any ImpositionHelper value has been
            ' touched, so only Multiselect needs restoring.
            If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then
                OpenFileDialog1.Multiselect = True
                Exit Sub
            End If

            ' The single-file run mode marks the run as data-file driven. It selects the default save
            ' path below and is set back to "PLIK" after generation.
            SettingsFileWriter.DetailLevel = Resources2.StringTable.LookupText(118286)

            ' ProcessInputFile gets the chosen path, 0 and True. Its string result is kept in
            ' OutputFolderText, which later supplies the default save file name and folder in
            ' data-file mode.
            ImpositionHelper.OutputFolderText = ImpositionHelper.ProcessInputFile(OpenFileDialog1.FileName, 0, True)
            ' An empty result ends the run. This exit is the only one in the method that sets
            ' Me.Enabled back to True.
            If ImpositionHelper.OutputFolderText = "" Then
                Me.Enabled = True
                OpenFileDialog1.Multiselect = True
                Exit Sub
            End If

            'Sprawdzanie kierunku wypełniania
            Call SettingsFileWriter.ShowFormDialog(Form_KierunekWypelniania, Me)
            ' The direction form is shown modally through ShowFormDialog, and only its
            ' DialogResult and controls are read afterwards. The same form instance supplies the
            ' fill corner, order and page choice for the rest of the method, so its state must
            ' stay unchanged until the codes are built.
            If Form_KierunekWypelniania.DialogResult <> DialogResult.OK Then
                OpenFileDialog1.Multiselect = True
                Exit Sub
            Else
                ' SheetIndex becomes the number of items to place. With all pages chosen it is
                ' ImpositionHelper.PageTotal.
                If Form_KierunekWypelniania.RB_All.Checked = True Then
                    ImpositionHelper.SheetIndex = ImpositionHelper.PageTotal
                End If
                ' Even pages come to PageTotal \ 2. The two lines test the parity of the grid row
                ' count, but both assign the same value, so that parity does not affect the
                ' result. For example, 7 pages give 3 even pages (2, 4, 6).
                If Form_KierunekWypelniania.RB_Parzyste.Checked = True Then
                    If DGW_ListaPlikowI.RowCount Mod 2 = 0 Then ImpositionHelper.SheetIndex = ImpositionHelper.PageTotal \ 2
                    If DGW_ListaPlikowI.RowCount Mod 2 = 1 Then ImpositionHelper.SheetIndex = ImpositionHelper.PageTotal \ 2
                End If
                ' Odd pages round up. For example, 7 pages give 7 \ 2 + 1 = 4 (1, 3, 5, 7), and 8
                ' pages give 8 \ 2 = 4.
                If Form_KierunekWypelniania.RB_Nieparzyste.Checked = True Then
                    If ImpositionHelper.PageTotal Mod 2 = 0 Then ImpositionHelper.SheetIndex = ImpositionHelper.PageTotal \ 2
                    If ImpositionHelper.PageTotal Mod 2 = 1 Then ImpositionHelper.SheetIndex = ImpositionHelper.PageTotal \ 2 + 1
                End If
            End If


        End If

        ' Grid mode: each row of DGW_ListaPlikowI is one item. Multiselect is left alone in this
        ' mode, so a cancel needs no restore.
        If sender.Tag = "STOS" Then
            ' DetailLevel is set to string-table text 118316 here and to 118286 in data-file mode.
            ' The save dialog step below tells the two modes apart by these values.
            SettingsFileWriter.DetailLevel = Resources2.StringTable.LookupText(118316)
            Call SettingsFileWriter.ShowFormDialog(Form_KierunekWypelniania, Me)
            If Form_KierunekWypelniania.DialogResult <> DialogResult.OK Then
                Exit Sub
            Else
                ' All rows: SheetIndex equals RowCount.
                If Form_KierunekWypelniania.RB_All.Checked = True Then
                    ImpositionHelper.SheetIndex = DGW_ListaPlikowI.RowCount
                End If
                ' Even rows give RowCount \ 2 for both odd and even counts. For example, 5 rows
                ' give 2 and 6 rows give 3.
                If Form_KierunekWypelniania.RB_Parzyste.Checked = True Then
                    If DGW_ListaPlikowI.RowCount Mod 2 = 0 Then ImpositionHelper.SheetIndex = DGW_ListaPlikowI.RowCount \ 2
                    If DGW_ListaPlikowI.RowCount Mod 2 = 1 Then ImpositionHelper.SheetIndex = DGW_ListaPlikowI.RowCount \ 2
                End If
                ' Odd rows round up. For example, 5 rows give 5 \ 2 + 1 = 3 and 4 rows give 2.
                If Form_KierunekWypelniania.RB_Nieparzyste.Checked = True Then
                    If DGW_ListaPlikowI.RowCount Mod 2 = 0 Then ImpositionHelper.SheetIndex = DGW_ListaPlikowI.RowCount \ 2
                    If DGW_ListaPlikowI.RowCount Mod 2 = 1 Then ImpositionHelper.SheetIndex = DGW_ListaPlikowI.RowCount \ 2 + 1
                End If
            End If

        End If

        ' UsageRows * UsageColumns is the slot count per sheet. Fewer items than one sheet's slots
        ' stop the run with a warning before any array is resized, and Multiselect and DetailLevel
        ' are restored. For example, 3 items on a 2 x 2 layout stop here, while 4 go on.
        If ImpositionHelper.SheetIndex < (ImpositionHelper.UsageRows * ImpositionHelper.UsageColumns) Then
            SettingsFileWriter.ShowMessageDialog(Messages.txtStos_blad, Messages.txtOstrzezenie, "OK", "", "", "?"c)
            OpenFileDialog1.Multiselect = True
            SettingsFileWriter.DetailLevel = "PLIK"
            Exit Sub
        End If

        ' ColumnCount is the number of full sheets, and CopiesPerSheet becomes 1 when a remainder
        ' needs one extra sheet. For example, SheetIndex 10 on 4 slots gives ColumnCount 2; since
        ' 2 * 4 = 8 < 10, CopiesPerSheet is 1, making three sheets. SheetIndex 8 gives 2 and 0.
        ImpositionHelper.CopiesPerSheet = 0
        ImpositionHelper.ColumnCount = ImpositionHelper.SheetIndex \ (ImpositionHelper.UsageRows * ImpositionHelper.UsageColumns)

        If ImpositionHelper.ColumnCount * (ImpositionHelper.UsageRows * ImpositionHelper.UsageColumns) < ImpositionHelper.SheetIndex Then ImpositionHelper.CopiesPerSheet = 1

        ' Both arrays are sized for the full sheets plus the possible extra one. ReDim without
        ' Preserve drops the previous run's values. PlacementCodes is indexed (column, row, sheet)
        ' from 1, so index 0 in every dimension stays unused. Its column and row bounds come from
        ' the same NUD controls that the fill loops walk.
        ReDim ImpositionHelper.ButtonNameCache(ImpositionHelper.ColumnCount + ImpositionHelper.CopiesPerSheet)
        ReDim ImpositionHelper.PlacementCodes(NUD_UzytkiKolumny.Value, NUD_UzytkiWiersze.Value, ImpositionHelper.ColumnCount + ImpositionHelper.CopiesPerSheet)


        Dim WierszUzytek As Integer
        Dim KolumnaUzytek As Integer
        ' NRArkuszaWSTOS is a slot's place in fill order within one sheet, counted from 0.
        ' NR_Arkusza is the sheet number, counted from 1.
        Dim NRArkuszaWSTOS As Integer
        Dim NR_Arkusza As Integer = 0


        '*************************************************************************************
        '1.0 Obsługa Kierunku wypełniania arkusza
        For NR_Arkusza = 1 To ImpositionHelper.ColumnCount
            ' Slot k in fill order gets k * ColumnCount + sheet for all items, k * 2 * ColumnCount
            ' + 2 * sheet for even items, and one less than that for odd items. For example, with
            ' 2 full sheets of 4 slots, all items give sheet 1 the values 1, 3, 5, 7 and sheet 2
            ' the values 2, 4, 6, 8, so each slot position holds consecutive numbers across the
            ' sheets. Even items give 2, 6, 10, 14 and 4, 8, 12, 16; odd items give 1, 5, 9, 13
            ' and 3, 7, 11, 15.
            NRArkuszaWSTOS = 0

            '*************************************************************************************
            '3.0 Obsługa Kierunek formatowania Kolumy/Wiersze
            If Form_KierunekWypelniania.sb_KierunekWypelnianiaKolumny.Value = False Then

                '3.2o KIERUNEK FORMATOWANIA WIERSZE

                '3.2.1 Kierunek Lewo Góra
                If Form_KierunekWypelniania.sb_LG.Value = True Then
                    ' Rows first from the top-left: rows ascend in the outer loop and columns
                    ' ascend in the inner one. On a 2 x 2 sheet the (column, row) order is (1,1),
                    ' (2,1), (1,2), (2,2).
                    For WierszUzytek = 1 To NUD_UzytkiWiersze.Value
                        For KolumnaUzytek = 1 To NUD_UzytkiKolumny.Value
                            'Wypełnij kolejno wg kierunku Narożnika Lewo Górnego (LG)
                            If Form_KierunekWypelniania.RB_All.Checked = True Then ImpositionHelper.PlacementCodes(KolumnaUzytek, WierszUzytek, NR_Arkusza) =
                                (NRArkuszaWSTOS * ImpositionHelper.ColumnCount) + NR_Arkusza
                            ' Each page choice is tested on its own, and only the checked radio
                            ' button writes the cell.
                            If Form_KierunekWypelniania.RB_Parzyste.Checked = True Then
                                ImpositionHelper.PlacementCodes(KolumnaUzytek, WierszUzytek, NR_Arkusza) =
                                (NRArkuszaWSTOS * (ImpositionHelper.ColumnCount * 2)) + (NR_Arkusza * 2)
                            End If
                            If Form_KierunekWypelniania.RB_Nieparzyste.Checked = True Then
                                ImpositionHelper.PlacementCodes(KolumnaUzytek, WierszUzytek, NR_Arkusza) =
                                (NRArkuszaWSTOS * (ImpositionHelper.ColumnCount * 2)) + ((NR_Arkusza * 2) - 1)
                            End If
                            ' The slot counter advances once per visited cell whatever choice is
                            ' checked, so it always equals the cell's place in the fill order.
                            NRArkuszaWSTOS += 1
                        Next
                    Next
                End If

                '3.2.2 Kierunek Prawo Góra
                If Form_KierunekWypelniania.sb_PG.Value = True Then
                    ' Top-right start, rows first: rows ascend and columns run from the last back
                    ' to 1, so slot 0 is the rightmost cell of the top row. The numbering formulas
                    ' match the top-left block; only the visiting order differs.
                    For WierszUzytek = 1 To NUD_UzytkiWiersze.Value
                        For KolumnaUzytek = NUD_UzytkiKolumny.Value To 1 Step -1
                            'Wypełnij kolejno wg kierunku Narożnika Prawo Górnego (PG)
                            If Form_KierunekWypelniania.RB_All.Checked = True Then ImpositionHelper.PlacementCodes(KolumnaUzytek, WierszUzytek, NR_Arkusza) =
                                (NRArkuszaWSTOS * ImpositionHelper.ColumnCount) + NR_Arkusza
                            If Form_KierunekWypelniania.RB_Parzyste.Checked = True Then
                                ImpositionHelper.PlacementCodes(KolumnaUzytek, WierszUzytek, NR_Arkusza) =
                                 (NRArkuszaWSTOS * (ImpositionHelper.ColumnCount * 2)) + (NR_Arkusza * 2)
                            End If
                            If Form_KierunekWypelniania.RB_Nieparzyste.Checked = True Then
                                ImpositionHelper.PlacementCodes(KolumnaUzytek, WierszUzytek, NR_Arkusza) =
                                 (NRArkuszaWSTOS * (ImpositionHelper.ColumnCount * 2)) + ((NR_Arkusza * 2) - 1)
                            End If
                            ' The counter moves on per cell, as in the top-left block.
                            NRArkuszaWSTOS += 1
                        Next
                    Next
                End If

                '3.2.3 Kierunek Lewo Dół
                If Form_KierunekWypelniania.sb_LD.Value = True Then
                    ' Bottom-left start, rows first: rows run from the last back to 1 and columns
                    ' ascend, so slot 0 is the first column of the last row.
                    For WierszUzytek = NUD_UzytkiWiersze.Value To 1 Step -1
                        For KolumnaUzytek = 1 To NUD_UzytkiKolumny.Value
                            'Wypełnij kolejno wg kierunku Narożnika Lewo Dolnego (LD)
                            If Form_KierunekWypelniania.RB_All.Checked = True Then ImpositionHelper.PlacementCodes(KolumnaUzytek, WierszUzytek, NR_Arkusza) =
                                (NRArkuszaWSTOS * ImpositionHelper.ColumnCount) + NR_Arkusza
                            If Form_KierunekWypelniania.RB_Parzyste.Checked = True Then
                                ImpositionHelper.PlacementCodes(KolumnaUzytek, WierszUzytek, NR_Arkusza) =
                                 (NRArkuszaWSTOS * (ImpositionHelper.ColumnCount * 2)) + (NR_Arkusza * 2)
                            End If
                            If Form_KierunekWypelniania.RB_Nieparzyste.Checked = True Then
                                ImpositionHelper.PlacementCodes(KolumnaUzytek, WierszUzytek, NR_Arkusza) =
                                 (NRArkuszaWSTOS * (ImpositionHelper.ColumnCount * 2)) + ((NR_Arkusza * 2) - 1)
                            End If
                            ' The counter moves on per cell, as in the top-left block.
                            NRArkuszaWSTOS += 1
                        Next
                    Next
                End If

                '3.1.4 Kierunek Prawo Dół
                If Form_KierunekWypelniania.sb_PD.Value = True Then
                    ' Bottom-right start, rows first: both loops run backward, so slot 0 is the
                    ' last column of the last row. On a 2 x 2 sheet the order is (2,2), (1,2),
                    ' (2,1), (1,1).
                    For WierszUzytek = NUD_UzytkiWiersze.Value To 1 Step -1
                        For KolumnaUzytek = NUD_UzytkiKolumny.Value To 1 Step -1
                            'Wypełnij kolejno wg kierunku Narożnika Prawo Dolnego (PD)
                            If Form_KierunekWypelniania.RB_All.Checked = True Then ImpositionHelper.PlacementCodes(KolumnaUzytek, WierszUzytek, NR_Arkusza) =
                                (NRArkuszaWSTOS * ImpositionHelper.ColumnCount) + NR_Arkusza
                            If Form_KierunekWypelniania.RB_Parzyste.Checked = True Then
                                ImpositionHelper.PlacementCodes(KolumnaUzytek, WierszUzytek, NR_Arkusza) =
                                    (NRArkuszaWSTOS * (ImpositionHelper.ColumnCount * 2)) + (NR_Arkusza * 2)
                            End If
                            If Form_KierunekWypelniania.RB_Nieparzyste.Checked = True Then
                                ImpositionHelper.PlacementCodes(KolumnaUzytek, WierszUzytek, NR_Arkusza) =
                                    (NRArkuszaWSTOS * (ImpositionHelper.ColumnCount * 2)) + ((NR_Arkusza * 2) - 1)
                            End If
                            ' The counter moves on per cell, as in the top-left block.
                            NRArkuszaWSTOS += 1
                        Next
                    Next

                End If

            End If

            '3.1 KIERUNEK FORMATOWANIA KOLUMNY JAKO PIERWSZE
            If Form_KierunekWypelniania.sb_KierunekWypelnianiaKolumny.Value = True Then

                '3.2.1 Kierunek Lewo Góra
                If Form_KierunekWypelniania.sb_LG.Value = True Then
                    ' Columns first from the top-left: columns ascend in the outer loop and rows
                    ' in the inner one. A 2 x 2 sheet is visited (1,1), (1,2), (2,1), (2,2), so
                    ' the second number lands below the first rather than beside it.
                    For KolumnaUzytek = 1 To NUD_UzytkiKolumny.Value
                        For WierszUzytek = 1 To NUD_UzytkiWiersze.Value
                            'Wypełnij kolejno wg kierunku Narożnika Lewo Górnego (LG)
                            If Form_KierunekWypelniania.RB_All.Checked = True Then ImpositionHelper.PlacementCodes(KolumnaUzytek, WierszUzytek, NR_Arkusza) =
                                (NRArkuszaWSTOS * ImpositionHelper.ColumnCount) + NR_Arkusza
                            If Form_KierunekWypelniania.RB_Parzyste.Checked = True Then
                                ImpositionHelper.PlacementCodes(KolumnaUzytek, WierszUzytek, NR_Arkusza) =
                                (NRArkuszaWSTOS * (ImpositionHelper.ColumnCount * 2)) + (NR_Arkusza * 2)
                            End If
                            If Form_KierunekWypelniania.RB_Nieparzyste.Checked = True Then
                                ImpositionHelper.PlacementCodes(KolumnaUzytek, WierszUzytek, NR_Arkusza) =
                                (NRArkuszaWSTOS * (ImpositionHelper.ColumnCount * 2)) + ((NR_Arkusza * 2) - 1)
                            End If
                            ' The counter follows the column-first visiting order, so the same
                            ' formulas give a different placement than in the row-first blocks.
                            NRArkuszaWSTOS += 1
                        Next
                    Next
                End If

                '3.2.2 Kierunek Prawo Góra
                If Form_KierunekWypelniania.sb_PG.Value = True Then
                    ' Top-right start, columns first: columns run from the last back to 1, and
                    ' rows ascend within each column.
                    For KolumnaUzytek = NUD_UzytkiKolumny.Value To 1 Step -1
                        For WierszUzytek = 1 To NUD_UzytkiWiersze.Value
                            'Wypełnij kolejno wg kierunku Narożnika Prawo Górnego (PG)
                            If Form_KierunekWypelniania.RB_All.Checked = True Then ImpositionHelper.PlacementCodes(KolumnaUzytek, WierszUzytek, NR_Arkusza) =
                                (NRArkuszaWSTOS * ImpositionHelper.ColumnCount) + NR_Arkusza
                            If Form_KierunekWypelniania.RB_Parzyste.Checked = True Then
                                ImpositionHelper.PlacementCodes(KolumnaUzytek, WierszUzytek, NR_Arkusza) =
                                 (NRArkuszaWSTOS * (ImpositionHelper.ColumnCount * 2)) + (NR_Arkusza * 2)
                            End If
                            If Form_KierunekWypelniania.RB_Nieparzyste.Checked = True Then
                                ImpositionHelper.PlacementCodes(KolumnaUzytek, WierszUzytek, NR_Arkusza) =
                                 (NRArkuszaWSTOS * (ImpositionHelper.ColumnCount * 2)) + ((NR_Arkusza * 2) - 1)
                            End If
                            ' The counter moves on per cell, as in the other blocks.
                            NRArkuszaWSTOS += 1
                        Next
                    Next
                End If

                '3.2.3 Kierunek Lewo Dół
                If Form_KierunekWypelniania.sb_LD.Value = True Then
                    ' Bottom-left start, columns first: columns ascend, and rows run from the last
                    ' up within each column.
                    For KolumnaUzytek = 1 To NUD_UzytkiKolumny.Value
                        For WierszUzytek = NUD_UzytkiWiersze.Value To 1 Step -1
                            'Wypełnij kolejno wg kierunku Narożnika Lewo Dolnego (LD)
                            If Form_KierunekWypelniania.RB_All.Checked = True Then ImpositionHelper.PlacementCodes(KolumnaUzytek, WierszUzytek, NR_Arkusza) =
                                (NRArkuszaWSTOS * ImpositionHelper.ColumnCount) + NR_Arkusza
                            If Form_KierunekWypelniania.RB_Parzyste.Checked = True Then
                                ImpositionHelper.PlacementCodes(KolumnaUzytek, WierszUzytek, NR_Arkusza) =
                                 (NRArkuszaWSTOS * (ImpositionHelper.ColumnCount * 2)) + (NR_Arkusza * 2)
                            End If
                            If Form_KierunekWypelniania.RB_Nieparzyste.Checked = True Then
                                ImpositionHelper.PlacementCodes(KolumnaUzytek, WierszUzytek, NR_Arkusza) =
                                 (NRArkuszaWSTOS * (ImpositionHelper.ColumnCount * 2)) + ((NR_Arkusza * 2) - 1)
                            End If
                            ' The counter moves on per cell, as in the other blocks.
                            NRArkuszaWSTOS += 1
                        Next
                    Next
                End If

                '3.1.4 Kierunek Prawo Dół
                If Form_KierunekWypelniania.sb_PD.Value = True Then
                    ' Bottom-right start, columns first: both loops run backward, starting from
                    ' the last row of the last column.
                    For KolumnaUzytek = NUD_UzytkiKolumny.Value To 1 Step -1
                        For WierszUzytek = NUD_UzytkiWiersze.Value To 1 Step -1
                            'Wypełnij kolejno wg kierunku Narożnika Prawo Dolnego (PD)
                            If Form_KierunekWypelniania.RB_All.Checked = True Then ImpositionHelper.PlacementCodes(KolumnaUzytek, WierszUzytek, NR_Arkusza) =
                                (NRArkuszaWSTOS * ImpositionHelper.ColumnCount) + NR_Arkusza
                            If Form_KierunekWypelniania.RB_Parzyste.Checked = True Then
                                ImpositionHelper.PlacementCodes(KolumnaUzytek, WierszUzytek, NR_Arkusza) =
                                    (NRArkuszaWSTOS * (ImpositionHelper.ColumnCount * 2)) + (NR_Arkusza * 2)
                            End If
                            If Form_KierunekWypelniania.RB_Nieparzyste.Checked = True Then
                                ImpositionHelper.PlacementCodes(KolumnaUzytek, WierszUzytek, NR_Arkusza) =
                                    (NRArkuszaWSTOS * (ImpositionHelper.ColumnCount * 2)) + ((NR_Arkusza * 2) - 1)
                            End If
                            ' The counter moves on per cell, as in the other blocks.
                            NRArkuszaWSTOS += 1
                        Next
                    Next
                End If

            End If

        Next
        '*************************************************************************************

        Dim NumerArkuszaSTOS As Integer
        ' NumerArkuszaSTOS is set only when one of the three radio buttons is checked. Otherwise
        ' it stays 0 and the remainder numbering starts at 1.
        Dim NumerArkuszaWSTOS_Licznik As Integer


        ' With all items, the highest code on the full sheets is slots * ColumnCount, the last
        ' slot of the last full sheet. For example, 4 slots and 2 sheets give 3 * 2 + 2 = 8.
        If Form_KierunekWypelniania.RB_All.Checked = True Then
            NumerArkuszaSTOS = ((ImpositionHelper.UsageRows * ImpositionHelper.UsageColumns) - 1) * ImpositionHelper.ColumnCount + ImpositionHelper.ColumnCount
        End If
        ' Even items give slots * 2 * ColumnCount. For example, 4 slots and 2 sheets give 3 * 4 +
        ' 4 = 16.
        If Form_KierunekWypelniania.RB_Parzyste.Checked = True Then
            NumerArkuszaSTOS = ((ImpositionHelper.UsageRows * ImpositionHelper.UsageColumns) - 1) * (ImpositionHelper.ColumnCount * 2) + (ImpositionHelper.ColumnCount * 2)
        End If
        ' Odd items give one less than the even case. For example, 4 slots and 2 sheets give 3 * 4
        ' + 3 = 15.
        If Form_KierunekWypelniania.RB_Nieparzyste.Checked = True Then
            NumerArkuszaSTOS = ((ImpositionHelper.UsageRows * ImpositionHelper.UsageColumns) - 1) * (ImpositionHelper.ColumnCount * 2) + ((ImpositionHelper.ColumnCount * 2) - 1)
        End If

        ' The remainder counter starts one past the last code on the full sheets.
        NumerArkuszaWSTOS_Licznik = NumerArkuszaSTOS + 1

        ' NR_Arkusza now names the extra sheet, ColumnCount + 1 when CopiesPerSheet is 1. The
        ' block below runs only in that case.
        NR_Arkusza = ImpositionHelper.ColumnCount + ImpositionHelper.CopiesPerSheet

        '*************************************************************************************
        '1.0 Obsługa Kierunku wypełniania arkusza
        If ImpositionHelper.CopiesPerSheet > 0 Then


            '3.2 KIERUNEK FORMATOWANIA WIERSZE
            If Form_KierunekWypelniania.sb_KierunekWypelnianiaKolumny.Value = False Then

                ' The extra sheet uses the same corner and row/column order, but with one counter
                ' running across all its slots, so its numbers are sequential. For example, with 2
                ' full sheets of 4 slots, all items give 9, 10, 11, 12. Every slot gets a number
                ' even when fewer items remain than slots: with SheetIndex 10 the codes still
                ' reach 12.
                If Form_KierunekWypelniania.sb_LG.Value = True Then
                    For WierszUzytek = 1 To NUD_UzytkiWiersze.Value
                        For KolumnaUzytek = 1 To NUD_UzytkiKolumny.Value
                            'Wypełnij kolejno wg kierunku Narożnika Lewo Górnego (LG)
                            If Form_KierunekWypelniania.RB_All.Checked = True Then
                                ' In all-items mode the counter is written unchanged.
                                ImpositionHelper.PlacementCodes(KolumnaUzytek, WierszUzytek, NR_Arkusza) = NumerArkuszaWSTOS_Licznik
                            End If
                            ' For even items an odd counter is first raised to the next even
                            ' value, so codes step by two. For example, the counter starts at 17
                            ' after 16, so the first code is 18; the next 19 becomes 20, and so
                            ' on. After the raise, the inner test always passes.
                            If Form_KierunekWypelniania.RB_Parzyste.Checked = True Then
                                If NumerArkuszaWSTOS_Licznik Mod 2 = 1 Then NumerArkuszaWSTOS_Licznik = NumerArkuszaWSTOS_Licznik + 1
                                If NumerArkuszaWSTOS_Licznik Mod 2 = 0 Then
                                    ImpositionHelper.PlacementCodes(KolumnaUzytek, WierszUzytek, NR_Arkusza) = NumerArkuszaWSTOS_Licznik
                                End If
                            End If
                            ' Odd items mirror this. For example, the counter starts at 16 after
                            ' 15, is raised to 17, and later values go 19, 21, 23.
                            If Form_KierunekWypelniania.RB_Nieparzyste.Checked = True Then
                                If NumerArkuszaWSTOS_Licznik Mod 2 = 0 Then NumerArkuszaWSTOS_Licznik = NumerArkuszaWSTOS_Licznik + 1
                                If NumerArkuszaWSTOS_Licznik Mod 2 = 1 Then
                                    ImpositionHelper.PlacementCodes(KolumnaUzytek, WierszUzytek, NR_Arkusza) = NumerArkuszaWSTOS_Licznik
                                End If
                            End If
                            ' The counter moves on after every slot, and the parity raise above
                            ' skips the numbers of the wrong parity.
                            NumerArkuszaWSTOS_Licznik += 1
                        Next
                    Next
                End If

                '3.2.2 Kierunek Prawo Góra
                If Form_KierunekWypelniania.sb_PG.Value = True Then
                    ' Top-right start, rows first, for the extra sheet: rows ascend and columns
                    ' run backward.
                    For WierszUzytek = 1 To NUD_UzytkiWiersze.Value
                        For KolumnaUzytek = NUD_UzytkiKolumny.Value To 1 Step -1
                            'Wypełnij kolejno wg kierunku Narożnika Prawo Górnego (PG)
                            If Form_KierunekWypelniania.RB_All.Checked = True Then
                                ImpositionHelper.PlacementCodes(KolumnaUzytek, WierszUzytek, NR_Arkusza) = NumerArkuszaWSTOS_Licznik
                            End If
                            If Form_KierunekWypelniania.RB_Parzyste.Checked = True Then
                                If NumerArkuszaWSTOS_Licznik Mod 2 = 1 Then NumerArkuszaWSTOS_Licznik = NumerArkuszaWSTOS_Licznik + 1
                                If NumerArkuszaWSTOS_Licznik Mod 2 = 0 Then
                                    ImpositionHelper.PlacementCodes(KolumnaUzytek, WierszUzytek, NR_Arkusza) = NumerArkuszaWSTOS_Licznik
                                End If
                            End If
                            If Form_KierunekWypelniania.RB_Nieparzyste.Checked = True Then
                                If NumerArkuszaWSTOS_Licznik Mod 2 = 0 Then NumerArkuszaWSTOS_Licznik = NumerArkuszaWSTOS_Licznik + 1
                                If NumerArkuszaWSTOS_Licznik Mod 2 = 1 Then
                                    ImpositionHelper.PlacementCodes(KolumnaUzytek, WierszUzytek, NR_Arkusza) = NumerArkuszaWSTOS_Licznik
                                End If
                            End If
                            ' The counter moves on per slot, and the parity raise handles even and
                            ' odd modes.
                            NumerArkuszaWSTOS_Licznik += 1
                        Next
                    Next
                End If

                '3.2.3 Kierunek Lewo Dół
                If Form_KierunekWypelniania.sb_LD.Value = True Then
                    ' Bottom-left start, rows first, for the extra sheet: rows run backward and
                    ' columns ascend.
                    For WierszUzytek = NUD_UzytkiWiersze.Value To 1 Step -1
                        For KolumnaUzytek = 1 To NUD_UzytkiKolumny.Value
                            'Wypełnij kolejno wg kierunku Narożnika Lewo Dolnego (LD)
                            If Form_KierunekWypelniania.RB_All.Checked = True Then
                                ImpositionHelper.PlacementCodes(KolumnaUzytek, WierszUzytek, NR_Arkusza) = NumerArkuszaWSTOS_Licznik
                            End If
                            If Form_KierunekWypelniania.RB_Parzyste.Checked = True Then
                                If NumerArkuszaWSTOS_Licznik Mod 2 = 1 Then NumerArkuszaWSTOS_Licznik = NumerArkuszaWSTOS_Licznik + 1
                                If NumerArkuszaWSTOS_Licznik Mod 2 = 0 Then
                                    ImpositionHelper.PlacementCodes(KolumnaUzytek, WierszUzytek, NR_Arkusza) = NumerArkuszaWSTOS_Licznik
                                End If
                            End If
                            If Form_KierunekWypelniania.RB_Nieparzyste.Checked = True Then
                                If NumerArkuszaWSTOS_Licznik Mod 2 = 0 Then NumerArkuszaWSTOS_Licznik = NumerArkuszaWSTOS_Licznik + 1
                                If NumerArkuszaWSTOS_Licznik Mod 2 = 1 Then
                                    ImpositionHelper.PlacementCodes(KolumnaUzytek, WierszUzytek, NR_Arkusza) = NumerArkuszaWSTOS_Licznik
                                End If
                            End If
                            ' The counter moves on per slot, and the parity raise handles even and
                            ' odd modes.
                            NumerArkuszaWSTOS_Licznik += 1
                        Next
                    Next
                End If

                '3.1.4 Kierunek Prawo Dół
                If Form_KierunekWypelniania.sb_PD.Value = True Then
                    ' Bottom-right start, rows first, for the extra sheet: both loops run
                    ' backward.
                    For WierszUzytek = NUD_UzytkiWiersze.Value To 1 Step -1
                        For KolumnaUzytek = NUD_UzytkiKolumny.Value To 1 Step -1
                            'Wypełnij kolejno wg kierunku Narożnika Prawo Dolnego (PD)
                            If Form_KierunekWypelniania.RB_All.Checked = True Then
                                ImpositionHelper.PlacementCodes(KolumnaUzytek, WierszUzytek, NR_Arkusza) = NumerArkuszaWSTOS_Licznik
                            End If
                            If Form_KierunekWypelniania.RB_Parzyste.Checked = True Then
                                If NumerArkuszaWSTOS_Licznik Mod 2 = 1 Then NumerArkuszaWSTOS_Licznik = NumerArkuszaWSTOS_Licznik + 1
                                If NumerArkuszaWSTOS_Licznik Mod 2 = 0 Then
                                    ImpositionHelper.PlacementCodes(KolumnaUzytek, WierszUzytek, NR_Arkusza) = NumerArkuszaWSTOS_Licznik
                                End If
                            End If
                            If Form_KierunekWypelniania.RB_Nieparzyste.Checked = True Then
                                If NumerArkuszaWSTOS_Licznik Mod 2 = 0 Then NumerArkuszaWSTOS_Licznik = NumerArkuszaWSTOS_Licznik + 1
                                If NumerArkuszaWSTOS_Licznik Mod 2 = 1 Then
                                    ImpositionHelper.PlacementCodes(KolumnaUzytek, WierszUzytek, NR_Arkusza) = NumerArkuszaWSTOS_Licznik
                                End If
                            End If
                            ' The counter moves on per slot, and the parity raise handles even and
                            ' odd modes.
                            NumerArkuszaWSTOS_Licznik += 1
                        Next
                    Next
                End If

            End If

            '3.1 KIERUNEK FORMATOWANIA KOLUMNY JAKO PIERWSZE
            If Form_KierunekWypelniania.sb_KierunekWypelnianiaKolumny.Value = True Then

                '3.2.1 Kierunek Lewo Góra
                If Form_KierunekWypelniania.sb_LG.Value = True Then
                    ' Columns first from the top-left for the extra sheet: columns ascend outer
                    ' and rows inner. Numbering is sequential as in the row-first remainder
                    ' blocks.
                    For KolumnaUzytek = 1 To NUD_UzytkiKolumny.Value
                        For WierszUzytek = 1 To NUD_UzytkiWiersze.Value
                            'Wypełnij kolejno wg kierunku Narożnika Lewo Górnego (LG)
                            If Form_KierunekWypelniania.RB_All.Checked = True Then ImpositionHelper.PlacementCodes(KolumnaUzytek, WierszUzytek, NR_Arkusza) = NumerArkuszaWSTOS_Licznik
                            If Form_KierunekWypelniania.RB_Parzyste.Checked = True Then
                                If NumerArkuszaWSTOS_Licznik Mod 2 = 1 Then NumerArkuszaWSTOS_Licznik = NumerArkuszaWSTOS_Licznik + 1
                                If NumerArkuszaWSTOS_Licznik Mod 2 = 0 Then
                                    ImpositionHelper.PlacementCodes(KolumnaUzytek, WierszUzytek, NR_Arkusza) = NumerArkuszaWSTOS_Licznik
                                End If
                            End If
                            If Form_KierunekWypelniania.RB_Nieparzyste.Checked = True Then
                                If NumerArkuszaWSTOS_Licznik Mod 2 = 0 Then NumerArkuszaWSTOS_Licznik = NumerArkuszaWSTOS_Licznik + 1
                                If NumerArkuszaWSTOS_Licznik Mod 2 = 1 Then
                                    ImpositionHelper.PlacementCodes(KolumnaUzytek, WierszUzytek, NR_Arkusza) = NumerArkuszaWSTOS_Licznik
                                End If
                            End If
                            ' The counter moves on per slot, and the parity raise handles even and
                            ' odd modes.
                            NumerArkuszaWSTOS_Licznik += 1
                        Next
                    Next
                End If

                '3.2.2 Kierunek Prawo Góra
                If Form_KierunekWypelniania.sb_PG.Value = True Then
                    ' Top-right start, columns first, for the extra sheet: columns run backward
                    ' and rows ascend.
                    For KolumnaUzytek = NUD_UzytkiKolumny.Value To 1 Step -1
                        For WierszUzytek = 1 To NUD_UzytkiWiersze.Value
                            'Wypełnij kolejno wg kierunku Narożnika Prawo Górnego (PG)
                            If Form_KierunekWypelniania.RB_All.Checked = True Then ImpositionHelper.PlacementCodes(KolumnaUzytek, WierszUzytek, NR_Arkusza) = NumerArkuszaWSTOS_Licznik
                            If Form_KierunekWypelniania.RB_Parzyste.Checked = True Then
                                If NumerArkuszaWSTOS_Licznik Mod 2 = 1 Then NumerArkuszaWSTOS_Licznik = NumerArkuszaWSTOS_Licznik + 1
                                If NumerArkuszaWSTOS_Licznik Mod 2 = 0 Then
                                    ImpositionHelper.PlacementCodes(KolumnaUzytek, WierszUzytek, NR_Arkusza) = NumerArkuszaWSTOS_Licznik
                                End If
                            End If
                            If Form_KierunekWypelniania.RB_Nieparzyste.Checked = True Then
                                If NumerArkuszaWSTOS_Licznik Mod 2 = 0 Then NumerArkuszaWSTOS_Licznik = NumerArkuszaWSTOS_Licznik + 1
                                If NumerArkuszaWSTOS_Licznik Mod 2 = 1 Then
                                    ImpositionHelper.PlacementCodes(KolumnaUzytek, WierszUzytek, NR_Arkusza) = NumerArkuszaWSTOS_Licznik
                                End If
                            End If
                            ' The counter moves on per slot, and the parity raise handles even and
                            ' odd modes.
                            NumerArkuszaWSTOS_Licznik += 1
                        Next
                    Next
                End If

                '3.2.3 Kierunek Lewo Dół
                If Form_KierunekWypelniania.sb_LD.Value = True Then
                    ' Bottom-left start, columns first, for the extra sheet: columns ascend and
                    ' rows run backward.
                    For KolumnaUzytek = 1 To NUD_UzytkiKolumny.Value
                        For WierszUzytek = NUD_UzytkiWiersze.Value To 1 Step -1
                            'Wypełnij kolejno wg kierunku Narożnika Lewo Dolnego (LD)
                            If Form_KierunekWypelniania.RB_All.Checked = True Then ImpositionHelper.PlacementCodes(KolumnaUzytek, WierszUzytek, NR_Arkusza) = NumerArkuszaWSTOS_Licznik
                            If Form_KierunekWypelniania.RB_Parzyste.Checked = True Then
                                If NumerArkuszaWSTOS_Licznik Mod 2 = 1 Then NumerArkuszaWSTOS_Licznik = NumerArkuszaWSTOS_Licznik + 1
                                If NumerArkuszaWSTOS_Licznik Mod 2 = 0 Then
                                    ImpositionHelper.PlacementCodes(KolumnaUzytek, WierszUzytek, NR_Arkusza) = NumerArkuszaWSTOS_Licznik
                                End If
                            End If
                            If Form_KierunekWypelniania.RB_Nieparzyste.Checked = True Then
                                If NumerArkuszaWSTOS_Licznik Mod 2 = 0 Then NumerArkuszaWSTOS_Licznik = NumerArkuszaWSTOS_Licznik + 1
                                If NumerArkuszaWSTOS_Licznik Mod 2 = 1 Then
                                    ImpositionHelper.PlacementCodes(KolumnaUzytek, WierszUzytek, NR_Arkusza) = NumerArkuszaWSTOS_Licznik
                                End If
                            End If
                            ' The counter moves on per slot, and the parity raise handles even and
                            ' odd modes.
                            NumerArkuszaWSTOS_Licznik += 1
                        Next
                    Next
                End If

                '3.1.4 Kierunek Prawo Dół
                If Form_KierunekWypelniania.sb_PD.Value = True Then
                    ' Bottom-right start, columns first, for the extra sheet: both loops run
                    ' backward.
                    For KolumnaUzytek = NUD_UzytkiKolumny.Value To 1 Step -1
                        For WierszUzytek = NUD_UzytkiWiersze.Value To 1 Step -1
                            'Wypełnij kolejno wg kierunku Narożnika Prawo Dolnego (PD)
                            If Form_KierunekWypelniania.RB_All.Checked = True Then ImpositionHelper.PlacementCodes(KolumnaUzytek, WierszUzytek, NR_Arkusza) = NumerArkuszaWSTOS_Licznik
                            If Form_KierunekWypelniania.RB_Parzyste.Checked = True Then
                                If NumerArkuszaWSTOS_Licznik Mod 2 = 1 Then NumerArkuszaWSTOS_Licznik = NumerArkuszaWSTOS_Licznik + 1
                                If NumerArkuszaWSTOS_Licznik Mod 2 = 0 Then
                                    ImpositionHelper.PlacementCodes(KolumnaUzytek, WierszUzytek, NR_Arkusza) = NumerArkuszaWSTOS_Licznik
                                End If
                            End If
                            If Form_KierunekWypelniania.RB_Nieparzyste.Checked = True Then
                                If NumerArkuszaWSTOS_Licznik Mod 2 = 0 Then NumerArkuszaWSTOS_Licznik = NumerArkuszaWSTOS_Licznik + 1
                                If NumerArkuszaWSTOS_Licznik Mod 2 = 1 Then
                                    ImpositionHelper.PlacementCodes(KolumnaUzytek, WierszUzytek, NR_Arkusza) = NumerArkuszaWSTOS_Licznik
                                End If
                            End If
                            ' The counter moves on per slot, and the parity raise handles even and
                            ' odd modes.
                            NumerArkuszaWSTOS_Licznik += 1
                        Next
                    Next
                End If

            End If
        End If

        If sender.Tag = "PLIK" Then
            ' The warning appears only when the full sheets hold fewer pages than SheetIndex. It
            ' gives the numbering from the last stacked code and the last sheet number,
            ' ColumnCount + CopiesPerSheet. It does not stop the run.
            If ImpositionHelper.ColumnCount * (ImpositionHelper.UsageRows * ImpositionHelper.UsageColumns) < ImpositionHelper.SheetIndex Then
                ' The three messages differ only in the page qualifier: none for all pages,
                ' txtNieparzyste for odd and txtParzyste for even. Each ends with
                ' txtKolejno_zamiast_Stos.
                If Form_KierunekWypelniania.RB_All.Checked = True Then
                    SettingsFileWriter.ShowMessageDialog(Messages.txtStrony & " od " & NumerArkuszaSTOS & " powtórzą się na " & Messages.txtArkusz.ToLower _
                        & " " & ImpositionHelper.ColumnCount + ImpositionHelper.CopiesPerSheet & ". " & Messages.txtKolejno_zamiast_Stos, Messages.txtOstrzezenie, "OK", "", "", "?"c)
                End If
                If Form_KierunekWypelniania.RB_Nieparzyste.Checked = True Then
                    SettingsFileWriter.ShowMessageDialog(Messages.txtStrony & " " & Messages.txtNieparzyste.ToLower _
                        & " od " & NumerArkuszaSTOS & " powtórzą się na " & Messages.txtArkusz.ToLower _
                        & " " & ImpositionHelper.ColumnCount + ImpositionHelper.CopiesPerSheet & ". " & Messages.txtKolejno_zamiast_Stos, Messages.txtOstrzezenie, "OK", "", "", "?"c)
                End If
                If Form_KierunekWypelniania.RB_Parzyste.Checked = True Then
                    SettingsFileWriter.ShowMessageDialog(Messages.txtStrony & " " & Messages.txtParzyste.ToLower _
                        & " od " & NumerArkuszaSTOS & " powtórzą się na " & Messages.txtArkusz.ToLower _
                        & " " & ImpositionHelper.ColumnCount + ImpositionHelper.CopiesPerSheet & ". " & Messages.txtKolejno_zamiast_Stos, Messages.txtOstrzezenie, "OK", "", "", "?"c)
                End If
            End If
        End If
        ' Grid mode shows the same three warnings with txtWiersz in place of txtStrony, since its
        ' items are grid rows. Like the data-file warnings, they do not stop the run.
        If sender.Tag = "STOS" Then
            ' This condition is the same remainder test that set CopiesPerSheet to 1.
            If ImpositionHelper.ColumnCount * (ImpositionHelper.UsageRows * ImpositionHelper.UsageColumns) < ImpositionHelper.SheetIndex Then
                If Form_KierunekWypelniania.RB_All.Checked = True Then
                    SettingsFileWriter.ShowMessageDialog(Messages.txtWiersz & " od " & NumerArkuszaSTOS & " powtórzą się na " & Messages.txtArkusz.ToLower _
                                  & " " & ImpositionHelper.ColumnCount + ImpositionHelper.CopiesPerSheet & ". " _
                                  & Messages.txtKolejno_zamiast_Stos, Messages.txtOstrzezenie, "OK", "", "", "?"c)
                End If
                If Form_KierunekWypelniania.RB_Nieparzyste.Checked = True Then
                    SettingsFileWriter.ShowMessageDialog(Messages.txtWiersz & " " & Messages.txtNieparzyste.ToLower _
                                  & " od " & NumerArkuszaSTOS & " powtórzą się na " & Messages.txtArkusz.ToLower _
                                  & " " & ImpositionHelper.ColumnCount + ImpositionHelper.CopiesPerSheet & ". " _
                                  & Messages.txtKolejno_zamiast_Stos, Messages.txtOstrzezenie, "OK", "", "", "?"c)
                End If
                If Form_KierunekWypelniania.RB_Parzyste.Checked = True Then
                    SettingsFileWriter.ShowMessageDialog(Messages.txtWiersz & " " & Messages.txtParzyste.ToLower _
                                  & " od " & NumerArkuszaSTOS & " powtórzą się na " & Messages.txtArkusz.ToLower _
                                  & " " & ImpositionHelper.ColumnCount + ImpositionHelper.CopiesPerSheet & ". " _
                                  & Messages.txtKolejno_zamiast_Stos, Messages.txtOstrzezenie, "OK", "", "", "?"c)
                End If

            End If
        End If


        '*************************************************************************************
        SettingsFileWriter.IsLoaded = False
        ' IsLoaded is switched off just before this export and set back to True only after the
        ' save step further down. ExportSettings is given My.Settings.Zestaw and False.
        SettingsFileWriter.ExportSettings(My.Settings.Zestaw, False)
        '==========================================================================================================================
        'ROZPOCZECIE ALGORYTMU WYKONANIA STOSU
        '==========================================================================================================================

        ImpositionHelper.UseSpotColors = False

        ' The default output name comes from the first grid row whose column 6 is not empty and
        ' whose column 17 is 0, split into file name and folder. An empty grid clears
        ' OutputFileName. If rows exist but none match, the name and folder keep their previous
        ' values.
        If DGW_ListaPlikowI.RowCount > 0 Then
            ' The shared PageIndexA is the loop counter. After the loop it holds the matching
            ' row's index, or RowCount when no row matches.
            For ImpositionHelper.PageIndexA = 0 To DGW_ListaPlikowI.RowCount - 1
                ' VB's And does not short-circuit, so column 17 is read even when column 6 is
                ' empty.
                If DGW_ListaPlikowI.Item(6, ImpositionHelper.PageIndexA).Value <> "" And DGW_ListaPlikowI.Item(17, ImpositionHelper.PageIndexA).Value = 0 Then
                    ImpositionHelper.OutputFileName = System.IO.Path.GetFileName(DGW_ListaPlikowI.Item(6, ImpositionHelper.PageIndexA).Value)
                    ImpositionHelper.OutputDirectory = System.IO.Path.GetDirectoryName(DGW_ListaPlikowI.Item(6, ImpositionHelper.PageIndexA).Value)
                    Exit For
                End If
            Next
        Else
            ImpositionHelper.OutputFileName = ""
        End If
        ' Save dialog defaults are set only when CurrentOpenMode equals string-table text 104850.
        ' Grid mode starts from the first matching row's file, and data-file mode from the path
        ' ProcessInputFile returned. Overwrite prompting is off in both.
        If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
            If SettingsFileWriter.DetailLevel = Resources2.StringTable.LookupText(118316) Then
                SaveFileDialog1.FileName = ImpositionHelper.OutputFileName
                SaveFileDialog1.InitialDirectory = ImpositionHelper.OutputDirectory
                SaveFileDialog1.OverwritePrompt = False
            End If
            If SettingsFileWriter.DetailLevel = Resources2.StringTable.LookupText(118286) Then
                SaveFileDialog1.FileName = System.IO.Path.GetFileName(ImpositionHelper.OutputFolderText)
                SaveFileDialog1.InitialDirectory = System.IO.Path.GetDirectoryName(ImpositionHelper.OutputFolderText)
                SaveFileDialog1.OverwritePrompt = False
            End If
        End If

        ' The flag is set to True before the call, so a False left by an earlier run cannot carry
        ' over. The call's result is read only from this field, and False stops the run after a
        ' warning.
        _verificationOk = True
        Weryfikuj_przed_wykonaj()

        If _verificationOk = False Then
            SettingsFileWriter.ShowMessageDialog(Messages.txtBladWeryfikacji, Messages.txtOstrzezenie, "OK", "", "", "?"c)
            Exit Sub
        End If

        ' When ChB_SpadyRowne_i is unchecked, all six pairs of NUD_Sd_i, NUD_Sg_i, NUD_Sl_i and
        ' NUD_Sp_i are compared, so any difference among the four values is caught. The first
        ' unequal pair asks once whether to continue: a return of 2 ends the run, and any other
        ' answer clears Kontynuuj so no later pair asks again. For example, with Sd = Sg = Sl = 3
        ' and Sp = 5, the Sl against Sp test asks.
        If ChB_SpadyRowne_i.Checked = False Then
            Dim Kontynuuj As Boolean = True
            ' Each test checks Kontynuuj as well, so it is skipped once an earlier pair has
            ' already asked.
            If NUD_Sd_i.Value <> NUD_Sg_i.Value And Kontynuuj = True Then
                If SettingsFileWriter.ShowMessageDialog(Messages.txtAkcydensy_rozne_spady1 & " " & Messages.txtKontynuowac, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 2 Then
                    Exit Sub
                Else
                    Kontynuuj = False
                End If
            End If
            If NUD_Sl_i.Value <> NUD_Sp_i.Value And Kontynuuj = True Then
                If SettingsFileWriter.ShowMessageDialog(Messages.txtAkcydensy_rozne_spady1 & " " & Messages.txtKontynuowac, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 2 Then
                    Exit Sub
                Else
                    Kontynuuj = False
                End If
            End If
            If NUD_Sd_i.Value <> NUD_Sl_i.Value And Kontynuuj = True Then
                If SettingsFileWriter.ShowMessageDialog(Messages.txtAkcydensy_rozne_spady1 & " " & Messages.txtKontynuowac, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 2 Then
                    Exit Sub
                Else
                    Kontynuuj = False
                End If
            End If
            If NUD_Sd_i.Value <> NUD_Sp_i.Value And Kontynuuj = True Then
                If SettingsFileWriter.ShowMessageDialog(Messages.txtAkcydensy_rozne_spady1 & " " & Messages.txtKontynuowac, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 2 Then
                    Exit Sub
                Else
                    Kontynuuj = False
                End If
            End If
            If NUD_Sg_i.Value <> NUD_Sl_i.Value And Kontynuuj = True Then
                If SettingsFileWriter.ShowMessageDialog(Messages.txtAkcydensy_rozne_spady1 & " " & Messages.txtKontynuowac, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 2 Then
                    Exit Sub
                Else
                    Kontynuuj = False
                End If
            End If
            If NUD_Sg_i.Value <> NUD_Sp_i.Value And Kontynuuj = True Then
                If SettingsFileWriter.ShowMessageDialog(Messages.txtAkcydensy_rozne_spady1 & " " & Messages.txtKontynuowac, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 2 Then
                    Exit Sub
                Else
                    Kontynuuj = False
                End If
            End If
        End If

        'Ustawienie domyślne
        ImpositionHelper.ShowPreview = False

        ' ActiveSheetColumn is saved here and put back after the save step, whether the dialog was
        ' accepted or cancelled.
        Dim ZapamietanaKolumna As Integer = ImpositionHelper.ActiveSheetColumn

        ' CutColumnCount is zeroed before ObliczIloscGenerowanychPlikow runs, so it does not start
        ' from the previous run's count.
        ImpositionHelper.CutColumnCount = 0

        ' This runs after verification and before the save dialog opens.
        Call ObliczIloscGenerowanychPlikow()


        ' Cancelling the save dialog skips generation but still runs the restore steps below. The
        ' chosen path replaces OutputFileName.
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ImpositionHelper.OutputFileName = SaveFileDialog1.FileName
            ' Form_PasekWykonaj is shown modally, so execution resumes here only after it closes.
            Form_PasekWykonaj.ShowDialog()
        End If

        ' These restores run after both accept and cancel. DetailLevel goes back to the literal
        ' "PLIK", the same text the too-few-items exit sets.
        ImpositionHelper.ActiveSheetColumn = ZapamietanaKolumna
        SettingsFileWriter.IsLoaded = True
        SettingsFileWriter.DetailLevel = "PLIK"

        ' ShowPreview was set False before the save step, so True here means code called in
        ' between set it. This exit skips the cursor reset and the cleanup below, so
        ' PlacementCodes, the progress bar, the labels and Multiselect keep this run's state.
        If ImpositionHelper.ShowPreview = True Then
            Exit Sub
        End If

        ' The cursor is set back to the default only on the non-preview path.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        '==========================================================================================================================
        'ZAKONCZENIE ALGORYTMU WYKONANIA STOSU
        '==========================================================================================================================


        ReDim ImpositionHelper.PlacementCodes(1, 1, 1)

        ' Just above, PlacementCodes is shrunk to bounds (1, 1, 1), dropping this run's codes. The
        ' progress bar and both labels are then cleared, and Multiselect returns to True for the
        ' next file dialog.
        ProgressBar.Value = 0
        Label_nazwa.Text = ""
        Label1.Text = ""
        OpenFileDialog1.Multiselect = True
    End Sub




End Class
End Namespace
