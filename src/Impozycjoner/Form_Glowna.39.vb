' Runs a sequential imposition from either of two buttons. The source is either one file passed
' through ImpositionHelper.ProcessInputFile (the ..TrybTabelaKolejno button) or the rows of
' DGW_ListaPlikowI (the ..TrybPlikKolejno button). Form_KierunekWypelniania supplies fill
' direction and page parity, and the method then numbers every placement slot on every sheet in
' ImpositionHelper.PlacementCodes. Results travel through shared ImpositionHelper and
' SettingsFileWriter fields rather than return values, so order matters: SheetIndex comes before
' the sheet count, and the sheet count before the arrays are sized and filled. Verification and
' bleed checks can still stop the run before the save dialog passes OutputFileName to
' Form_PasekWykonaj, after which shared state is restored.
Imports System
Imports System.IO
Imports DevComponents.DotNetBar

Imports DevComponents.DotNetBar.SuperGrid
Imports DevComponents.DotNetBar.SuperGrid.Style

Imports Imposition
Imports SettingsExport

Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm
    ''' <summary>
    ''' Passed as the third argument of ShowMessageDialog in the verification-failure message below.
    ''' </summary>
    Private Const MB_ICONINFORMATION As Integer = &H40

    ''' <summary>
    ''' One Click handler serves both buttons. The sender's Name picks the source branch, and
    ''' everything after the two branches is shared. Cancelling the open dialog or the
    ''' fill-direction dialog returns before the placement arrays are resized.
    ''' </summary>
    Private Sub Button_WykonajImpozycje_TrybPlikKolejno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_WykonajImpozycje_TrybTabelaKolejno.Click, Button_WykonajImpozycje_TrybPlikKolejno.Click

        'Przewijanie do 0
        ProgressBar.Value = 0
        'Zresetowanie zmiennej
        ImpositionHelper.OffsetModeEnabled = False

        '--------------------------------------------------- Pobieranie danych ----------------------------------------------
        '-------------------------------------------------------------------------------------------------------------------

        OpenFileDialog1.FileName = ""

        ' The Name lookup on an Object sender is late bound, so it needs Option Strict off. This
        ' branch takes a single file.
        If sender.name = "Button_WykonajImpozycje_TrybTabelaKolejno" Then

            ' Single selection is only for this branch. Every exit from the branch sets
            ' Multiselect back to True, restoring the dialog's usual multi-file mode.
            OpenFileDialog1.Multiselect = False

            If OpenFileDialog1.ShowDialog() = Global.System.Windows.Forms.DialogResult.OK Then

                ' DetailLevel records which branch ran. The save-dialog defaults later compare
                ' against the same looked-up text.
                SettingsFileWriter.DetailLevel = Resources2.StringTable.LookupText(118286)

                ' The returned text is later split into the save name and folder. An empty result
                ' is treated as failure.
                ImpositionHelper.OutputFolderText = ImpositionHelper.ProcessInputFile(OpenFileDialog1.FileName, 0, True)

                If ImpositionHelper.OutputFolderText = "" Then
                    ' Nothing below runs, so the form is re-enabled and multi-select restored
                    ' before leaving.
                    Me.Enabled = True
                    OpenFileDialog1.Multiselect = True
                    Exit Sub
                End If

                OpenFileDialog1.Multiselect = True

                ' Shows Form_KierunekWypelniania modally. Its radio buttons and switches are read
                ' straight from that form after it closes.
                Call SettingsFileWriter.ShowFormDialog(Form_KierunekWypelniania, Me)

                ' On cancel, Multiselect is already restored, and SheetIndex and the arrays keep
                ' their previous contents.
                If Form_KierunekWypelniania.DialogResult <> DialogResult.OK Then Exit Sub

                'Ustawia liczność układu z ustawien w oknie kierunku wypełniania
                If Form_KierunekWypelniania.RB_All.Checked Then ImpositionHelper.SheetIndex = ImpositionHelper.PageTotal
                ' SheetIndex becomes the number of pages to place: all pages, half of PageTotal
                ' for even, or half rounded up for odd. Example PageTotal = 7: even gives 3 (pages
                ' 2, 4, 6) and odd gives 7 \ 2 + 1 = 4 (pages 1, 3, 5, 7).
                If Form_KierunekWypelniania.RB_Parzyste.Checked Then If DGW_ListaPlikowI.RowCount Mod 2 = 0 Then ImpositionHelper.SheetIndex = ImpositionHelper.PageTotal \ 2
                If Form_KierunekWypelniania.RB_Parzyste.Checked Then If DGW_ListaPlikowI.RowCount Mod 2 = 1 Then ImpositionHelper.SheetIndex = ImpositionHelper.PageTotal \ 2
                If Form_KierunekWypelniania.RB_Nieparzyste.Checked Then If ImpositionHelper.PageTotal Mod 2 = 0 Then ImpositionHelper.SheetIndex = ImpositionHelper.PageTotal \ 2
                If Form_KierunekWypelniania.RB_Nieparzyste.Checked Then If ImpositionHelper.PageTotal Mod 2 = 1 Then ImpositionHelper.SheetIndex = ImpositionHelper.PageTotal \ 2 + 1

            Else
                ' The open dialog was cancelled, so multi-select is restored and the run stops.
                OpenFileDialog1.Multiselect = True
                Exit Sub
            End If
        End If

        If sender.name = "Button_WykonajImpozycje_TrybPlikKolejno" Then

            ' This branch takes its page count from the grid rows instead of a processed file.
            SettingsFileWriter.DetailLevel = Resources2.StringTable.LookupText(118316)

            'Ustawia kierunek wypełniania 
            Call SettingsFileWriter.ShowFormDialog(Form_KierunekWypelniania, Me)

            If Form_KierunekWypelniania.DialogResult <> DialogResult.OK Then Exit Sub

            'Ustawia liczność układu z ustawien w oknie kierunku wypełniania
            If Form_KierunekWypelniania.RB_All.Checked Then ImpositionHelper.SheetIndex = DGW_ListaPlikowI.RowCount
            ' Same parity rule as the other branch, counted over grid rows. With 5 rows, all gives
            ' 5, even gives 2 and odd gives 3.
            If Form_KierunekWypelniania.RB_Parzyste.Checked Then If DGW_ListaPlikowI.RowCount Mod 2 = 0 Then ImpositionHelper.SheetIndex = DGW_ListaPlikowI.RowCount \ 2
            If Form_KierunekWypelniania.RB_Parzyste.Checked Then If DGW_ListaPlikowI.RowCount Mod 2 = 1 Then ImpositionHelper.SheetIndex = DGW_ListaPlikowI.RowCount \ 2
            If Form_KierunekWypelniania.RB_Nieparzyste.Checked Then If DGW_ListaPlikowI.RowCount Mod 2 = 0 Then ImpositionHelper.SheetIndex = DGW_ListaPlikowI.RowCount \ 2
            If Form_KierunekWypelniania.RB_Nieparzyste.Checked Then If DGW_ListaPlikowI.RowCount Mod 2 = 1 Then ImpositionHelper.SheetIndex = DGW_ListaPlikowI.RowCount \ 2 + 1

        End If

        ' CopiesPerSheet acts here as a 0/1 flag for one extra, partly filled sheet. It is added
        ' to ColumnCount wherever the total sheet count is needed.
        ImpositionHelper.CopiesPerSheet = 0

        'Ustawia ilosc stron w zaleznosci od ilosci uzytkow
        ImpositionHelper.ColumnCount = ImpositionHelper.SheetIndex \ (ImpositionHelper.UsageRows * ImpositionHelper.UsageColumns)
        ' Integer division gives the whole sheets and any remainder adds one more. Example:
        ' SheetIndex 10 on a 2 x 2 layout gives ColumnCount 2; since 2 * 4 = 8 < 10, there are 3
        ' sheets in total.
        If ImpositionHelper.ColumnCount * (ImpositionHelper.UsageRows * ImpositionHelper.UsageColumns) < ImpositionHelper.SheetIndex Then ImpositionHelper.CopiesPerSheet = 1

        'Redimensionuje tablice nazw
        ReDim ImpositionHelper.ButtonNameCache(0 To ImpositionHelper.ColumnCount + ImpositionHelper.CopiesPerSheet)

        'Redimensionuje tablice spadów
        ReDim ImpositionHelper.PlacementCodes(0 To System.Convert.ToInt32(NUD_UzytkiKolumny.Value), 0 To System.Convert.ToInt32(NUD_UzytkiWiersze.Value), 0 To ImpositionHelper.ColumnCount + ImpositionHelper.CopiesPerSheet)

        '-----------------------------------------------Wypełnianie tablic-------------------------------------------------------
        '------------------------------------------------------------------------------------------------------------------------

        Dim Akt_kol, Akt_wiersz, Akt_wyp, licznikI As Integer

        ' licznikI is the next page number to place and is never reset per sheet, so numbering
        ' runs on across sheets; on a 2 x 2 layout the second sheet starts at 5. PlacementCodes
        ' was sized from the NUD controls, and index 0 stays unused in every dimension because all
        ' loops start at 1. On the extra sheet the counter runs past SheetIndex, giving 9 to 12
        ' for the 10-page example in all mode.
        licznikI = 1

        'Wypełnia tablice przeznaczone do wypełniona wierszami jako pierwszy
        For Akt_wyp = 1 To ImpositionHelper.ColumnCount + ImpositionHelper.CopiesPerSheet

            ' Row-first filling: the outer loop walks rows and the inner loop columns. The four
            ' corner switches are tested independently. Each one that is on fills the same sheet
            ' again with the following numbers, and if none is on the sheet stays all zeros.
            If Not Form_KierunekWypelniania.sb_KierunekWypelnianiaKolumny.Value Then

                '-- L>G ----------------------------------------------------------------------------------
                If Form_KierunekWypelniania.sb_LG.Value Then

                    ' Rows from 1 upward, columns from 1 upward.
                    For Akt_wiersz = 1 To System.Convert.ToInt32(NUD_UzytkiWiersze.Value)

                        For Akt_kol = 1 To System.Convert.ToInt32(NUD_UzytkiKolumny.Value)

                            'Wszystkie pliki
                            If Form_KierunekWypelniania.RB_All.Checked Then ImpositionHelper.PlacementCodes(Akt_kol, Akt_wiersz, Akt_wyp) = licznikI

                            ' Parity modes bump the counter to the next matching number before
                            ' storing it, and the shared increment then steps past it. Even trace:
                            ' 1 becomes 2 and is stored, 3 becomes 4, giving 2, 4, 6 and so on;
                            ' odd mode gives 1, 3, 5.
                            If Form_KierunekWypelniania.RB_Parzyste.Checked Then If licznikI Mod 2 = 1 Then licznikI += 1
                            If Form_KierunekWypelniania.RB_Parzyste.Checked Then If licznikI Mod 2 = 0 Then ImpositionHelper.PlacementCodes(Akt_kol, Akt_wiersz, Akt_wyp) = licznikI

                            If Form_KierunekWypelniania.RB_Nieparzyste.Checked Then If licznikI Mod 2 = 0 Then licznikI += 1
                            If Form_KierunekWypelniania.RB_Nieparzyste.Checked Then If licznikI Mod 2 = 1 Then ImpositionHelper.PlacementCodes(Akt_kol, Akt_wiersz, Akt_wyp) = licznikI

                            'Nowy plik
                            licznikI += 1

                        Next

                    Next

                End If

                '- P>G --------------------------------------------------------------------------------------------
                If Form_KierunekWypelniania.sb_PG.Value Then

                    ' Rows upward, columns from the last index down to 1.
                    For Akt_wiersz = 1 To System.Convert.ToInt32(NUD_UzytkiWiersze.Value)

                        For Akt_kol = System.Convert.ToInt32(NUD_UzytkiKolumny.Value) To 1 Step -1

                            'Wszystkie pliki
                            If Form_KierunekWypelniania.RB_All.Checked Then ImpositionHelper.PlacementCodes(Akt_kol, Akt_wiersz, Akt_wyp) = licznikI

                            If Form_KierunekWypelniania.RB_Parzyste.Checked Then If licznikI Mod 2 = 1 Then licznikI += 1
                            If Form_KierunekWypelniania.RB_Parzyste.Checked Then If licznikI Mod 2 = 0 Then ImpositionHelper.PlacementCodes(Akt_kol, Akt_wiersz, Akt_wyp) = licznikI

                            If Form_KierunekWypelniania.RB_Nieparzyste.Checked Then If licznikI Mod 2 = 0 Then licznikI += 1
                            If Form_KierunekWypelniania.RB_Nieparzyste.Checked Then If licznikI Mod 2 = 1 Then ImpositionHelper.PlacementCodes(Akt_kol, Akt_wiersz, Akt_wyp) = licznikI

                            'Nowy plik
                            licznikI += 1

                        Next

                    Next

                End If

                '- L>D --------------------------------------------------------------------------------------------
                If Form_KierunekWypelniania.sb_LD.Value Then

                    ' Rows from the last index down to 1, columns upward.
                    For Akt_wiersz = System.Convert.ToInt32(NUD_UzytkiWiersze.Value) To 1 Step -1

                        For Akt_kol = 1 To System.Convert.ToInt32(NUD_UzytkiKolumny.Value)

                            'Wszystkie pliki
                            If Form_KierunekWypelniania.RB_All.Checked Then ImpositionHelper.PlacementCodes(Akt_kol, Akt_wiersz, Akt_wyp) = licznikI

                            If Form_KierunekWypelniania.RB_Parzyste.Checked Then If licznikI Mod 2 = 1 Then licznikI += 1
                            If Form_KierunekWypelniania.RB_Parzyste.Checked Then If licznikI Mod 2 = 0 Then ImpositionHelper.PlacementCodes(Akt_kol, Akt_wiersz, Akt_wyp) = licznikI

                            If Form_KierunekWypelniania.RB_Nieparzyste.Checked Then If licznikI Mod 2 = 0 Then licznikI += 1
                            If Form_KierunekWypelniania.RB_Nieparzyste.Checked Then If licznikI Mod 2 = 1 Then ImpositionHelper.PlacementCodes(Akt_kol, Akt_wiersz, Akt_wyp) = licznikI

                            'Nowy plik
                            licznikI += 1

                        Next

                    Next

                End If

                '- P>D -------------------------------------------------------------------------------------------
                If Form_KierunekWypelniania.sb_PD.Value Then

                    ' Rows and columns both run from the last index down to 1.
                    For Akt_wiersz = System.Convert.ToInt32(NUD_UzytkiWiersze.Value) To 1 Step -1

                        For Akt_kol = System.Convert.ToInt32(NUD_UzytkiKolumny.Value) To 1 Step -1

                            'Wszystkie pliki
                            If Form_KierunekWypelniania.RB_All.Checked Then ImpositionHelper.PlacementCodes(Akt_kol, Akt_wiersz, Akt_wyp) = licznikI

                            If Form_KierunekWypelniania.RB_Parzyste.Checked Then If licznikI Mod 2 = 1 Then licznikI += 1
                            If Form_KierunekWypelniania.RB_Parzyste.Checked Then If licznikI Mod 2 = 0 Then ImpositionHelper.PlacementCodes(Akt_kol, Akt_wiersz, Akt_wyp) = licznikI

                            If Form_KierunekWypelniania.RB_Nieparzyste.Checked Then If licznikI Mod 2 = 0 Then licznikI += 1
                            If Form_KierunekWypelniania.RB_Nieparzyste.Checked Then If licznikI Mod 2 = 1 Then ImpositionHelper.PlacementCodes(Akt_kol, Akt_wiersz, Akt_wyp) = licznikI

                            'Nowy plik
                            licznikI += 1

                        Next

                    Next

                End If

            End If

            '------------------------------------------------------------------------------------------------------------------------------------------------------
            '------------------------------------------------------------------------------------------------------------------------------------------------------
            '------------------------------------------------------------------------------------------------------------------------------------------------------

            If Form_KierunekWypelniania.sb_KierunekWypelnianiaKolumny.Value Then

                '-- L>G ----------------------------------------------------------------------------------
                If Form_KierunekWypelniania.sb_LG.Value Then

                    ' Column-first filling: the outer loop walks columns and the inner loop rows,
                    ' with the same counter and parity rules as the row-first block.
                    For Akt_kol = 1 To System.Convert.ToInt32(NUD_UzytkiKolumny.Value)

                        For Akt_wiersz = 1 To System.Convert.ToInt32(NUD_UzytkiWiersze.Value)

                            'Wszystkie pliki
                            If Form_KierunekWypelniania.RB_All.Checked Then ImpositionHelper.PlacementCodes(Akt_kol, Akt_wiersz, Akt_wyp) = licznikI

                            If Form_KierunekWypelniania.RB_Parzyste.Checked Then If licznikI Mod 2 = 1 Then licznikI += 1
                            If Form_KierunekWypelniania.RB_Parzyste.Checked Then If licznikI Mod 2 = 0 Then ImpositionHelper.PlacementCodes(Akt_kol, Akt_wiersz, Akt_wyp) = licznikI

                            If Form_KierunekWypelniania.RB_Nieparzyste.Checked Then If licznikI Mod 2 = 0 Then licznikI += 1
                            If Form_KierunekWypelniania.RB_Nieparzyste.Checked Then If licznikI Mod 2 = 1 Then ImpositionHelper.PlacementCodes(Akt_kol, Akt_wiersz, Akt_wyp) = licznikI

                            'Nowy plik
                            licznikI += 1

                        Next

                    Next

                End If

                '- P>G --------------------------------------------------------------------------------------------
                If Form_KierunekWypelniania.sb_PG.Value Then

                    ' Columns from the last index down to 1, rows upward.
                    For Akt_kol = System.Convert.ToInt32(NUD_UzytkiKolumny.Value) To 1 Step -1

                        For Akt_wiersz = 1 To System.Convert.ToInt32(NUD_UzytkiWiersze.Value)

                            'Wszystkie pliki
                            If Form_KierunekWypelniania.RB_All.Checked Then ImpositionHelper.PlacementCodes(Akt_kol, Akt_wiersz, Akt_wyp) = licznikI

                            If Form_KierunekWypelniania.RB_Parzyste.Checked Then If licznikI Mod 2 = 1 Then licznikI += 1
                            If Form_KierunekWypelniania.RB_Parzyste.Checked Then If licznikI Mod 2 = 0 Then ImpositionHelper.PlacementCodes(Akt_kol, Akt_wiersz, Akt_wyp) = licznikI

                            If Form_KierunekWypelniania.RB_Nieparzyste.Checked Then If licznikI Mod 2 = 0 Then licznikI += 1
                            If Form_KierunekWypelniania.RB_Nieparzyste.Checked Then If licznikI Mod 2 = 1 Then ImpositionHelper.PlacementCodes(Akt_kol, Akt_wiersz, Akt_wyp) = licznikI

                            'Nowy plik
                            licznikI += 1

                        Next

                    Next

                End If

                '- L>D --------------------------------------------------------------------------------------------
                If Form_KierunekWypelniania.sb_LD.Value Then

                    ' Columns upward, rows from the last index down to 1.
                    For Akt_kol = 1 To System.Convert.ToInt32(NUD_UzytkiKolumny.Value)

                        For Akt_wiersz = System.Convert.ToInt32(NUD_UzytkiWiersze.Value) To 1 Step -1

                            'Wszystkie pliki
                            If Form_KierunekWypelniania.RB_All.Checked Then ImpositionHelper.PlacementCodes(Akt_kol, Akt_wiersz, Akt_wyp) = licznikI

                            If Form_KierunekWypelniania.RB_Parzyste.Checked Then If licznikI Mod 2 = 1 Then licznikI += 1
                            If Form_KierunekWypelniania.RB_Parzyste.Checked Then If licznikI Mod 2 = 0 Then ImpositionHelper.PlacementCodes(Akt_kol, Akt_wiersz, Akt_wyp) = licznikI

                            If Form_KierunekWypelniania.RB_Nieparzyste.Checked Then If licznikI Mod 2 = 0 Then licznikI += 1
                            If Form_KierunekWypelniania.RB_Nieparzyste.Checked Then If licznikI Mod 2 = 1 Then ImpositionHelper.PlacementCodes(Akt_kol, Akt_wiersz, Akt_wyp) = licznikI

                            'Nowy plik
                            licznikI += 1

                        Next

                    Next

                End If

                '- P>D -------------------------------------------------------------------------------------------
                If Form_KierunekWypelniania.sb_PD.Value Then

                    ' Columns and rows both descend to 1.
                    For Akt_kol = System.Convert.ToInt32(NUD_UzytkiKolumny.Value) To 1 Step -1

                        For Akt_wiersz = System.Convert.ToInt32(NUD_UzytkiWiersze.Value) To 1 Step -1

                            'Wszystkie pliki
                            If Form_KierunekWypelniania.RB_All.Checked Then ImpositionHelper.PlacementCodes(Akt_kol, Akt_wiersz, Akt_wyp) = licznikI

                            If Form_KierunekWypelniania.RB_Parzyste.Checked Then If licznikI Mod 2 = 1 Then licznikI += 1
                            If Form_KierunekWypelniania.RB_Parzyste.Checked Then If licznikI Mod 2 = 0 Then ImpositionHelper.PlacementCodes(Akt_kol, Akt_wiersz, Akt_wyp) = licznikI

                            If Form_KierunekWypelniania.RB_Nieparzyste.Checked Then If licznikI Mod 2 = 0 Then licznikI += 1
                            If Form_KierunekWypelniania.RB_Nieparzyste.Checked Then If licznikI Mod 2 = 1 Then ImpositionHelper.PlacementCodes(Akt_kol, Akt_wiersz, Akt_wyp) = licznikI

                            'Nowy plik
                            licznikI += 1

                        Next

                    Next

                End If

            End If

        Next

        'Ustawia tak jakby to nie był zestaw
        SettingsFileWriter.IsLoaded = False

        'Wyświetla na pasku ostrzeżenie ze nie ma zadnego otwartego zestawu
        Call SettingsFileWriter.ExportSettings(My.Settings.Zestaw, False)

        ' Spot colours are forced off for this run.
        ImpositionHelper.UseSpotColors = False

        'Sprawdzenie czy są pliki na liście WyborPlikow - liczba zwraca ilosc plików
        If DGW_ListaPlikowI.RowCount > 0 Then

            ' Index of the last grid row, the upper bound of the scan.
            Dim licznik_zb As Integer = DGW_ListaPlikowI.RowCount - 1

            ImpositionHelper.PageIndexA = 0

            ' Finds the first row whose column 6 holds a path and whose column 17 is 0, and uses
            ' its file name and folder as the default save target. If no row matches, PageIndexA
            ' ends at RowCount and OutputFileName and OutputDirectory keep their previous values.
            While ImpositionHelper.PageIndexA <= licznik_zb

                ' And is not short-circuiting, so both cells are read even when the path is empty.
                If DGW_ListaPlikowI(6, ImpositionHelper.PageIndexA).Value <> "" And DGW_ListaPlikowI(17, ImpositionHelper.PageIndexA).Value = 0 Then

                    ImpositionHelper.OutputFileName = Path.GetFileName(DGW_ListaPlikowI(6, ImpositionHelper.PageIndexA).Value)
                    ImpositionHelper.OutputDirectory = Path.GetDirectoryName(DGW_ListaPlikowI(6, ImpositionHelper.PageIndexA).Value)

                    Exit While

                End If

                ImpositionHelper.PageIndexA = ImpositionHelper.PageIndexA + 1

            End While
        Else
            ' With no rows at all, the default name is cleared.
            ImpositionHelper.OutputFileName = ""
        End If

        ' Save defaults are set only when CurrentOpenMode matches this looked-up text. Otherwise
        ' SaveFileDialog1 keeps its previous name and folder.
        If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
            'Ustawia domyślna nazwę pliku do zapisu
            If SettingsFileWriter.DetailLevel = Resources2.StringTable.LookupText(118316) Then
                'Ustawia domyślną nazwę i sciezke dla zapisu plików

                SaveFileDialog1.FileName = ImpositionHelper.OutputFileName
                SaveFileDialog1.InitialDirectory = ImpositionHelper.OutputDirectory 'ścieżka pliku źródłowego
                ' With the overwrite prompt off, an existing file with the chosen name is accepted
                ' without asking.
                SaveFileDialog1.OverwritePrompt = False

            End If
            ' The single-file branch splits the path returned by ProcessInputFile into name and
            ' folder.
            If SettingsFileWriter.DetailLevel = Resources2.StringTable.LookupText(118286) Then
                SaveFileDialog1.FileName = Path.GetFileName(ImpositionHelper.OutputFolderText)
                SaveFileDialog1.InitialDirectory = Path.GetDirectoryName(ImpositionHelper.OutputFolderText) 'ścieżka pliku źródłowego
                'Ustawia zapytanie czy nadpisac plik po zapis
                SaveFileDialog1.OverwritePrompt = False
            End If
        End If

        '--------------------------------------Weryfikacja Zaznaczonow---------------------------------------------
        '--------------------------------------------------------------------------------------------------------
        '----------------------------------------------------------------------------------------------------------

        _verificationOk = True
        ' Weryfikuj_przed_wykonaj reports through _verificationOk. Because that flag is set True
        ' just before the call, only a failure found in this call stops the run.
        Call Weryfikuj_przed_wykonaj()

        If _verificationOk = False Then
            ' Leaving here skips the restore steps at the end of the method.
            Call SettingsFileWriter.ShowMessageDialog(Messages.txtBladWeryfikacji, Messages.txtOstrzezenie, MB_ICONINFORMATION, "", "", "?"c)
            Exit Sub
        End If

        'Weryfikacja Różnych spadów
        '--------------------------
        If ChB_SpadyRowne_i.Checked = False Then

            ' OK limits the bleed warning to a single prompt: the first unequal pair among the
            ' four bleed fields asks, and no later pair is checked. Example: Sd = Sg = Sp = 3 and
            ' Sl = 5, so the Sd/Sg pair passes, the Sl/Sp pair prompts, and the remaining pairs
            ' are skipped.
            Dim OK As Boolean = True

            If NUD_Sd_i.Value <> NUD_Sg_i.Value And OK = True Then
                ' A return value of 2 stops the run; any other value continues with OK cleared.
                If SettingsFileWriter.ShowMessageDialog(Messages.txtAkcydensy_rozne_spady1 & vbCrLf + vbCrLf & Messages.txtKontynuowac, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 2 Then Exit Sub
                OK = False
            End If
            If NUD_Sl_i.Value <> NUD_Sp_i.Value And OK = True Then
                If SettingsFileWriter.ShowMessageDialog(Messages.txtAkcydensy_rozne_spady1 & vbCrLf + vbCrLf & Messages.txtKontynuowac, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 2 Then Exit Sub
                OK = False
            End If
            If NUD_Sd_i.Value <> NUD_Sl_i.Value And OK = True Then
                If SettingsFileWriter.ShowMessageDialog(Messages.txtAkcydensy_rozne_spady1 & vbCrLf + vbCrLf & Messages.txtKontynuowac, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 2 Then Exit Sub
                OK = False
            End If
            If NUD_Sd_i.Value <> NUD_Sp_i.Value And OK = True Then
                If SettingsFileWriter.ShowMessageDialog(Messages.txtAkcydensy_rozne_spady1 & vbCrLf + vbCrLf & Messages.txtKontynuowac, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 2 Then Exit Sub
                OK = False
            End If
            If NUD_Sg_i.Value <> NUD_Sl_i.Value And OK = True Then
                If SettingsFileWriter.ShowMessageDialog(Messages.txtAkcydensy_rozne_spady1 & vbCrLf + vbCrLf & Messages.txtKontynuowac, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 2 Then Exit Sub
                OK = False
            End If
            If NUD_Sg_i.Value <> NUD_Sp_i.Value And OK = True Then
                If SettingsFileWriter.ShowMessageDialog(Messages.txtAkcydensy_rozne_spady1 & vbCrLf + vbCrLf & Messages.txtKontynuowac, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 2 Then Exit Sub
                OK = False
            End If
        End If

        ' ShowPreview starts False, and its value after the run dialog decides whether the cleanup
        ' at the end happens.
        ImpositionHelper.ShowPreview = False

        ' ActiveSheetColumn is saved here and written back after the save dialog, whether or not
        ' the user saved.
        Dim NumerPlikuCyfra_zb As Integer = ImpositionHelper.ActiveSheetColumn

        ' Cleared before ObliczIloscGenerowanychPlikow counts the files to generate.
        ImpositionHelper.CutColumnCount = 0

        'Zlicza ile pracuje obslug i pliki do wygenerowania
        ObliczIloscGenerowanychPlikow()

        ' Only a confirmed save runs the job. The chosen path replaces OutputFileName as the base
        ' name for the generated sequence.
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

            'Nadaje parametry Old_Name - to jest nazwa z której generuje nazwy będące sekwencjami.
            ImpositionHelper.OutputFileName = SaveFileDialog1.FileName

            ' Form_PasekWykonaj is modal, so the restore steps below wait until it closes.
            Form_PasekWykonaj.ShowDialog()

        End If

        ' Puts back the value saved before the run.
        ImpositionHelper.ActiveSheetColumn = NumerPlikuCyfra_zb

        'Załadowanie parametrów
        SettingsFileWriter.IsLoaded = True

        'Na pasku napisuje ze juz jest załadowany zestaw        
        SettingsFileWriter.DetailLevel = "z"

        ' Cleanup happens only if ShowPreview is still False at this point.
        If Not ImpositionHelper.ShowPreview Then
            'Zresetowanie okna do wartości domyślnych
            Cursor.Current = System.Windows.Forms.Cursors.Default

            ' Shrinks PlacementCodes to a 2 x 2 x 2 placeholder. The next run resizes it again
            ' before filling.
            ReDim ImpositionHelper.PlacementCodes(0 To 1, 0 To 1, 0 To 1)

            'Przesuniecie progress bar do 0
            ProgressBar.Value = 0

            Label_nazwa.Text = ""
            Label1.Text = ""

            ' Restores multi-select for the file dialog's usual use.
            OpenFileDialog1.Multiselect = True
        End If

    End Sub

End Class
End Namespace
