' Writes the main form's imposition state to a text file as a fixed sequence of lines. Any change
' to the order or number of lines changes the file layout. Zapisz_ustawienia opens a StreamWriter
' on the given path and writes several groups in turn: a header of version and settings values,
' the two file-list grids, the sheet and layout controls, per-cell cut placements and cell sizes
' from ImpositionHelper, and the folding grids with their cell colours. The sections written by
' SettingsFileWriter come last. Groups are separated by marker lines looked up from
' Resources2.StringTable, and grid rows are written as lists of cells, each ending in '*'. On
' success the method returns True, records the path and enables the save button. Any exception
' closes the writer, shows a warning and returns False.
Imports System.IO
Imports System.Globalization
Imports Imposition
Imports SettingsExport

Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Public Function Zapisz_ustawienia(ByVal nazwa_pliku As String) As Boolean

        ' The writer is created outside the Try, so an invalid or inaccessible path throws to the
        ' caller instead of reaching the warning dialog. An existing file at this path is
        ' overwritten, not appended to.
        Dim objSW As New StreamWriter(nazwa_pliku)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' i, j and u are reused in every loop below as the column, row and sheet (or side)
        ' indexes. wiersz accumulates the text of one grid row.
        Dim i As Integer = 1, j As Integer = 1, u As Integer = 1, wiersz As String = ""

        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' The header is a marker line followed by the major and minor version of the running
            ' application.
            objSW.WriteLine(Resources2.StringTable.LookupText(106020))
            objSW.WriteLine(My.Application.Info.Version.Major)
            objSW.WriteLine(My.Application.Info.Version.Minor)

            objSW.WriteLine(SettingsFileWriter.CurrentOpenMode)
            objSW.WriteLine(nazwa_pliku)
            objSW.WriteLine(My.Settings.AppLanguage)
            objSW.WriteLine(My.Settings.Version)
            ' CStr formats the date with the current culture, so this line depends on the
            ' machine's regional settings.
            objSW.WriteLine(CStr(System.DateTime.Today))
            objSW.WriteLine(Resources2.StringTable.LookupText(104764))
            objSW.WriteLine(My.Settings.Zestaw)
            objSW.WriteLine(My.Forms.Form_Opcje.SB_ChwytNew.Value)
            objSW.WriteLine(Resources2.StringTable.LookupText(106328))
            ' The row count is written before the rows and gives the number of row lines that
            ' follow.
            objSW.WriteLine(Me.DGW_ListaPlikowI.RowCount)

            ' One line per row, with every cell followed by "*", so each line ends in "*". Columns
            ' 3, 4, 7, 8 and 10 to 15 are cast to Decimal and written with a dot separator. For
            ' example, 12,5 becomes "12.5" under a comma culture. A non-numeric value in those
            ' columns throws, and the save then fails with the warning.
            For j = 0 To Me.DGW_ListaPlikowI.RowCount - 1
                wiersz = ""
                For i = 0 To Me.DGW_ListaPlikowI.ColumnCount - 1
                    ' This comparison is late-bound. A cell holding Nothing, an empty string, zero
                    ' or False matches and is written as the reader's empty-cell text.
                    If Me.DGW_ListaPlikowI.Item(i, j).Value = Nothing Then
                        wiersz = wiersz + Resources2.StringTable.LookupText(10574) + "*"
                        Continue For
                    End If
                    ' Columns 0 to 2 use plain ToString, so any numbers in them follow the current
                    ' culture.
                    If i <= 2 Then wiersz = wiersz + Me.DGW_ListaPlikowI.Item(i, j).Value.ToString + "*"
                    If i = 3 Then wiersz = wiersz + CType(Me.DGW_ListaPlikowI.Item(i, j).Value, Decimal).ToString(CultureInfo.InvariantCulture) + "*"
                    If i = 4 Then wiersz = wiersz + CType(Me.DGW_ListaPlikowI.Item(i, j).Value, Decimal).ToString(CultureInfo.InvariantCulture) + "*"
                    If i = 5 Then wiersz = wiersz + Me.DGW_ListaPlikowI.Item(i, j).Value.ToString + "*"
                    If i = 6 Then wiersz = wiersz + Me.DGW_ListaPlikowI.Item(i, j).Value.ToString + "*"
                    If i = 7 Then wiersz = wiersz + CType(Me.DGW_ListaPlikowI.Item(i, j).Value, Decimal).ToString(CultureInfo.InvariantCulture) + "*"
                    If i = 8 Then wiersz = wiersz + CType(Me.DGW_ListaPlikowI.Item(i, j).Value, Decimal).ToString(CultureInfo.InvariantCulture) + "*"
                    If i = 9 Then wiersz = wiersz + Me.DGW_ListaPlikowI.Item(i, j).Value.ToString + "*"
                    If i = 10 Then wiersz = wiersz + CType(Me.DGW_ListaPlikowI.Item(i, j).Value, Decimal).ToString(CultureInfo.InvariantCulture) + "*"
                    If i = 11 Then wiersz = wiersz + CType(Me.DGW_ListaPlikowI.Item(i, j).Value, Decimal).ToString(CultureInfo.InvariantCulture) + "*"
                    If i = 12 Then wiersz = wiersz + CType(Me.DGW_ListaPlikowI.Item(i, j).Value, Decimal).ToString(CultureInfo.InvariantCulture) + "*"
                    If i = 13 Then wiersz = wiersz + CType(Me.DGW_ListaPlikowI.Item(i, j).Value, Decimal).ToString(CultureInfo.InvariantCulture) + "*"
                    If i = 14 Then wiersz = wiersz + CType(Me.DGW_ListaPlikowI.Item(i, j).Value, Decimal).ToString(CultureInfo.InvariantCulture) + "*"
                    If i = 15 Then wiersz = wiersz + CType(Me.DGW_ListaPlikowI.Item(i, j).Value, Decimal).ToString(CultureInfo.InvariantCulture) + "*"
                    ' Every column from 16 up to the grid's last column is written as text, with
                    ' no escaping of '*'.
                    If i >= 16 Then wiersz = wiersz + Me.DGW_ListaPlikowI.Item(i, j).Value.ToString + "*"
                Next
                objSW.WriteLine(wiersz)
            Next

            ' A second file grid follows with the same row format and the same per-column
            ' conversions.
            objSW.WriteLine(Resources2.StringTable.LookupText(106304))
            objSW.WriteLine(Me.DGW_ListaPlikowM.RowCount)
            For j = 0 To Me.DGW_ListaPlikowM.RowCount - 1
                wiersz = ""
                For i = 0 To Me.DGW_ListaPlikowM.ColumnCount - 1
                    If Me.DGW_ListaPlikowM.Item(i, j).Value = Nothing Then
                        wiersz = wiersz + Resources2.StringTable.LookupText(10574) + "*"
                        Continue For
                    End If
                    If i <= 2 Then wiersz = wiersz + Me.DGW_ListaPlikowM.Item(i, j).Value.ToString + "*"
                    If i = 3 Then wiersz = wiersz + CType(Me.DGW_ListaPlikowM.Item(i, j).Value, Decimal).ToString(CultureInfo.InvariantCulture) + "*"
                    If i = 4 Then wiersz = wiersz + CType(Me.DGW_ListaPlikowM.Item(i, j).Value, Decimal).ToString(CultureInfo.InvariantCulture) + "*"
                    If i = 5 Then wiersz = wiersz + Me.DGW_ListaPlikowM.Item(i, j).Value.ToString + "*"
                    If i = 6 Then wiersz = wiersz + Me.DGW_ListaPlikowM.Item(i, j).Value.ToString + "*"
                    If i = 7 Then wiersz = wiersz + CType(Me.DGW_ListaPlikowM.Item(i, j).Value, Decimal).ToString(CultureInfo.InvariantCulture) + "*"
                    If i = 8 Then wiersz = wiersz + CType(Me.DGW_ListaPlikowM.Item(i, j).Value, Decimal).ToString(CultureInfo.InvariantCulture) + "*"
                    If i = 9 Then wiersz = wiersz + Me.DGW_ListaPlikowM.Item(i, j).Value.ToString + "*"
                    If i = 10 Then wiersz = wiersz + CType(Me.DGW_ListaPlikowM.Item(i, j).Value, Decimal).ToString(CultureInfo.InvariantCulture) + "*"
                    If i = 11 Then wiersz = wiersz + CType(Me.DGW_ListaPlikowM.Item(i, j).Value, Decimal).ToString(CultureInfo.InvariantCulture) + "*"
                    If i = 12 Then wiersz = wiersz + CType(Me.DGW_ListaPlikowM.Item(i, j).Value, Decimal).ToString(CultureInfo.InvariantCulture) + "*"
                    If i = 13 Then wiersz = wiersz + CType(Me.DGW_ListaPlikowM.Item(i, j).Value, Decimal).ToString(CultureInfo.InvariantCulture) + "*"
                    If i = 14 Then wiersz = wiersz + CType(Me.DGW_ListaPlikowM.Item(i, j).Value, Decimal).ToString(CultureInfo.InvariantCulture) + "*"
                    If i = 15 Then wiersz = wiersz + CType(Me.DGW_ListaPlikowM.Item(i, j).Value, Decimal).ToString(CultureInfo.InvariantCulture) + "*"
                    If i >= 16 Then wiersz = wiersz + Me.DGW_ListaPlikowM.Item(i, j).Value.ToString + "*"
                Next
                objSW.WriteLine(wiersz)
            Next
            ' The line after this marker holds three space-separated values: the extra-rotation
            ' option, the sheet column count and the current sheet cell parsed with Val. Val reads
            ' only a leading number with '.' as the decimal point. For example, "3abc" gives 3 and
            ' a non-numeric value gives 0.
            objSW.WriteLine(Resources2.StringTable.LookupText(106184))

            objSW.WriteLine(My.Forms.Form_Opcje.SB_DodakowyObrot.Value & " " & Me.DGW_Arkusze.ColumnCount & " " & Val(Me.DGW_Arkusze.CurrentCell.Value))

            ' Fields are separated by spaces. Booleans are written as "True" or "False". The column
            ' and row counts use default formatting, not the invariant culture.
            objSW.WriteLine(Me.NUD_HNetto_i.Value.ToString(CultureInfo.InvariantCulture) & " " & Me.NUD_VNetto_i.Value.ToString(CultureInfo.InvariantCulture) & " " & Me.NUD_Sl_i.Value.ToString(CultureInfo.InvariantCulture) & " " & Me.NUD_UzytkiKolumny.Value & " " & Me.NUD_UzytkiWiersze.Value & " " & Me.ButtonX_DwustronnyPelnyB.Enabled & " " & Me.ButtonX_Jednostronny.Enabled & " " & Me.ButtonX_DwustronnyNiepelnyB.Enabled & " " & Me.ButtonX_DwustronnyNiepelnyC.Enabled & " " & Me.ButtonX_DwustronnyPelnyB.Checked & " " & Me.ButtonX_Jednostronny.Checked & " " & Me.ButtonX_DwustronnyNiepelnyB.Checked & " " & Me.ButtonX_DwustronnyNiepelnyC.Checked & " " & Me.ButtonX_DwustronnyPelnyC.Enabled & " " & Me.ButtonX_DwustronnyPelnyC.Checked & " " & Me.ButtonX_SpadySymetryczne.Checked)

            ' These holders are reused for unrelated values in later sections, so their names only
            ' fit this first block.
            Dim wz As String = ""
            Dim wto As String = ""
            Dim spr As String = ""
            Dim spp As String = ""
            Dim spl As String = ""
            Dim spg As String = ""
            Dim spd As String = ""
            Dim pdsp As String = ""

            ' Loop order is sheet, then row, then column, giving one line of eight space-separated
            ' placement values per cell. The last argument 0 selects the first of two passes. With
            ' 2 sheet columns, 3 rows and 4 columns this block writes 24 lines.
            For u = 1 To DGW_Arkusze.ColumnCount
                For j = 1 To Convert.ToInt32(Me.NUD_UzytkiWiersze.Value)
                    For i = 1 To Convert.ToInt32(Me.NUD_UzytkiKolumny.Value)
                        wz = ImpositionHelper.CutPlacementB(i, j, u, 0)
                        wto = ImpositionHelper.CutPlacementA(i, j, u, 0)
                        spr = ImpositionHelper.CutPlacementE(i, j, u, 0)
                        spp = ImpositionHelper.CutPlacementG(i, j, u, 0)
                        spl = ImpositionHelper.CutPlacementF(i, j, u, 0)
                        spg = ImpositionHelper.CutPlacementH(i, j, u, 0)
                        spd = ImpositionHelper.CutLabels(i, j, u, 0)
                        pdsp = ImpositionHelper.CutLabelsB(i, j, u, 0)
                        objSW.WriteLine(wz & " " & wto & " " & spr & " " & spp & " " & spl & " " & spg & " " & spd & " " & pdsp)
                    Next
                Next
            Next
            ' This pass repeats the same loop with argument 1, so the two passes together write 48
            ' lines in the example above. The 0 pass must come first.
            For u = 1 To DGW_Arkusze.ColumnCount
                For j = 1 To Convert.ToInt32(Me.NUD_UzytkiWiersze.Value)
                    For i = 1 To Convert.ToInt32(Me.NUD_UzytkiKolumny.Value)
                        wz = ImpositionHelper.CutPlacementB(i, j, u, 1)
                        wto = ImpositionHelper.CutPlacementA(i, j, u, 1)
                        spr = ImpositionHelper.CutPlacementE(i, j, u, 1)
                        spp = ImpositionHelper.CutPlacementG(i, j, u, 1)
                        spl = ImpositionHelper.CutPlacementF(i, j, u, 1)
                        spg = ImpositionHelper.CutPlacementH(i, j, u, 1)
                        spd = ImpositionHelper.CutLabels(i, j, u, 1)
                        pdsp = ImpositionHelper.CutLabelsB(i, j, u, 1)
                        objSW.WriteLine(wz & " " & wto & " " & spr & " " & spp & " " & spl & " " & spg & " " & spd & " " & pdsp)
                    Next
                Next
            Next

            ' The sheet column count and the parsed current sheet cell are written again, in the
            ' same form as on the line after the first marker.
            objSW.WriteLine(Me.DGW_Arkusze.ColumnCount & " " & Val(Me.DGW_Arkusze.CurrentCell.Value))

            ' The equal-bleed checkbox comes first here, followed by four bleed values in
            ' invariant culture.
            objSW.WriteLine(Me.ChB_SpadyRowne_i.Checked & " " & Me.NUD_Sl_i.Value.ToString(CultureInfo.InvariantCulture) & " " & Me.NUD_Sp_i.Value.ToString(CultureInfo.InvariantCulture) & " " & Me.NUD_Sg_i.Value.ToString(CultureInfo.InvariantCulture) & " " & Me.NUD_Sd_i.Value.ToString(CultureInfo.InvariantCulture))

            ' Written as "True False" or similar, one value for each rotation button.
            objSW.WriteLine(Me.ButtonX_Obrot_0.Checked & " " & Me.ButtonX_Obrot_90.Checked)

            objSW.WriteLine(Resources2.StringTable.LookupText(106064))
            ' Column and row counts precede the cell-size lists so the number of lines that follow
            ' can be derived.
            objSW.WriteLine(Me.NUD_UzytkiKolumny.Value & " " & Me.NUD_UzytkiWiersze.Value)
            ' For side 0 and then side 1, there is one line per column holding width, X offset and
            ' flag. Heights then follow one line per row. With 4 columns and 3 rows this gives 8
            ' column lines and then 6 row lines.
            For u = 0 To 1
                For i = 1 To Me.NUD_UzytkiKolumny.Value
                    wz = ImpositionHelper.CellWidths(i, u).ToString(CultureInfo.InvariantCulture)
                    wto = ImpositionHelper.CellOffsetsX(i, u).ToString(CultureInfo.InvariantCulture)
                    spr = ImpositionHelper.CellSelectedFlags(i, u)
                    objSW.WriteLine(wz & " " & wto & " " & spr)
                Next
            Next
            For u = 0 To 1
                For j = 1 To Me.NUD_UzytkiWiersze.Value
                    wz = ImpositionHelper.CellHeights(j, u).ToString(CultureInfo.InvariantCulture)
                    wto = ImpositionHelper.CellOffsetsY(j, u).ToString(CultureInfo.InvariantCulture)
                    spr = ImpositionHelper.CellEnabledFlags(j, u)
                    objSW.WriteLine(wz & " " & wto & " " & spr)
                Next
            Next
            objSW.WriteLine(Resources2.StringTable.LookupText(106088))

            ' The counts are repeated before this block.
            objSW.WriteLine(Me.NUD_UzytkiKolumny.Value & " " & Me.NUD_UzytkiWiersze.Value)
            ' Here the column index is the outer loop and the row index the inner one, which is
            ' the reverse of the cut-placement blocks. Each value gets its own line, so 4 columns
            ' by 3 rows gives 12 lines per side and 24 in all.
            For u = 0 To 1
                For i = 1 To Me.NUD_UzytkiKolumny.Value
                    For j = 1 To Me.NUD_UzytkiWiersze.Value
                        objSW.WriteLine(ImpositionHelper.moznaDzielicRownosc(i, j, u).ToString(CultureInfo.InvariantCulture))
                    Next j
                Next i
            Next u

            objSW.WriteLine(Resources2.StringTable.LookupText(106204))

            ' Unlike the earlier bleed line, this line puts the equal-bleed checkbox last, after
            ' six values in invariant culture.
            objSW.WriteLine(Me.NUD_HNetto_m.Value.ToString(CultureInfo.InvariantCulture) & " " & Me.NUD_VNetto_m.Value.ToString(CultureInfo.InvariantCulture) & " " & Me.NUD_Sz_m.Value.ToString(CultureInfo.InvariantCulture) & " " & Me.NUD_Sw_m.Value.ToString(CultureInfo.InvariantCulture) & " " & Me.NUD_Sg_m.Value.ToString(CultureInfo.InvariantCulture) & " " & Me.NUD_Sd_m.Value.ToString(CultureInfo.InvariantCulture) & " " & Me.ChB_SpadyRowne_m.Checked)

            ' One True/False value is written for each of the five page-count buttons, in this
            ' fixed order.
            objSW.WriteLine(Me.ButtonX_2.Checked & " " & Me.ButtonX_4.Checked & " " & Me.ButtonX_8.Checked & " " & Me.ButtonX_12.Checked & " " & Me.ButtonX_16.Checked)

            ' WriteLine(Object) writes the item's ToString text. When nothing is selected it
            ' writes an empty line, so the line count stays the same.
            objSW.WriteLine(CBox_SchematFalcowania.SelectedItem)
            ' Two SettingsFileWriter counters are written on one space-separated line.
            objSW.WriteLine(SettingsFileWriter.RetryCount & " " & SettingsFileWriter.Counter)

            ' Nine binding-type toggles are written in this order, separated by spaces.
            objSW.WriteLine(Me.ButtonItem_KlejonaAOA.Checked & " " & Me.ButtonItem_ZeszytowaAWA.Checked & " " & Me.ButtonItem_SzytoKlejona.Checked & " " & Me.ButtonItem_KlejonaANA.Checked & " " & Me.ButtonItem_StronyPowielone.Checked & " " & Me.ButtonItem_ZeszytowaANA.Checked & " " & Me.ButtonItem_KartyPowielone.Checked & " " & Me.ButtonItem_KartyPowieloneK.Checked & " " & ButtonItem_SzytoKlejonaCyfra.Checked)

            objSW.WriteLine(Resources2.StringTable.LookupText(106270))
            ' Rows of this grid are written as '*'-terminated cells, and an empty cell is handled
            ' the same way as in the file grids.
            objSW.WriteLine(Me.DataGridView_Skladka_M.RowCount)
            For j = 0 To Me.DataGridView_Skladka_M.RowCount - 1
                wiersz = ""
                For i = 0 To Me.DataGridView_Skladka_M.ColumnCount - 1
                    If Me.DataGridView_Skladka_M.Item(i, j).Value = Nothing Then
                        wiersz = wiersz + Resources2.StringTable.LookupText(10574) + "*"
                        Continue For
                    End If
                    ' There is no Decimal conversion in this grid, so numeric cells are formatted
                    ' with the current culture.
                    wiersz = wiersz + Me.DataGridView_Skladka_M.Item(i, j).Value.ToString + "*"
                Next
                objSW.WriteLine(wiersz)
            Next
            ' The second folding grid is written with the same row count and cell format.
            objSW.WriteLine(Me.DataGridView_Obroty_M.RowCount)
            For j = 0 To Me.DataGridView_Obroty_M.RowCount - 1
                wiersz = ""
                For i = 0 To Me.DataGridView_Obroty_M.ColumnCount - 1
                    If Me.DataGridView_Obroty_M.Item(i, j).Value = Nothing Then
                        wiersz = wiersz + Resources2.StringTable.LookupText(10574) + "*"
                        Continue For
                    End If
                    wiersz = wiersz + Me.DataGridView_Obroty_M.Item(i, j).Value.ToString + "*"
                Next
                objSW.WriteLine(wiersz)
            Next

            Dim wier As String = ""
            For j = 0 To Me.DataGridView_Skladka_M.RowCount - 1
                ' Lists the indexes of rows whose print-check cell is False or Nothing, for example
                ' "1 4 ". The line is empty when every row is visible.
                If Me.DataGridView_Skladka_M.Item(COLUMN_CHB_SET, j).Value = False Then wier = wier + j.ToString + " "
            Next
            ' This line is always written, even when empty, so the lines after it keep their
            ' positions.
            objSW.WriteLine(wier)

            ' The spacing value comes from the options form and uses Decimal's default formatting.
            objSW.WriteLine(form_opcje.NUD_Odstep12.Value)

            objSW.WriteLine(Resources2.StringTable.LookupText(106224))
            ' The row count is repeated so the colour block can be read on its own. Each cell
            ' writes its background Color.Name, with no empty-cell substitution.
            objSW.WriteLine(Me.DataGridView_Skladka_M.RowCount)
            For j = 0 To Me.DataGridView_Skladka_M.RowCount - 1
                wiersz = ""
                For i = 0 To Me.DataGridView_Skladka_M.ColumnCount - 1
                    ' A known colour is written by name, for example "White". Other colours are
                    ' written as their ARGB value in hexadecimal, and an unset colour is written
                    ' as "0".
                    wiersz = wiersz + Me.DataGridView_Skladka_M.Item(i, j).Style.BackColor.Name.ToString + "*"
                Next
                objSW.WriteLine(wiersz)
            Next

            ' The remaining sections are written by SettingsFileWriter to the same stream in this
            ' fixed order, after everything the form writes itself.
            SettingsFileWriter.WriteNettoSettings(objSW)
            SettingsFileWriter.WriteBruttoSettings(objSW)
            SettingsFileWriter.WritePaserySettings(objSW)
            SettingsFileWriter.WriteReport2(objSW)
            SettingsFileWriter.WriteReport(objSW)
            SettingsFileWriter.WriteMarginSettings(objSW)
            SettingsFileWriter.WriteSettings(objSW)
            SettingsFileWriter.WriteFoldingSettings(objSW)
            SettingsFileWriter.WriteReductionSettings(objSW)
            SettingsFileWriter.WriteMarkSignatureSettings(objSW)
            SettingsFileWriter.WriteSettings2(objSW)
            SettingsFileWriter.WriteCropSettings(objSW)
            SettingsFileWriter.WriteHeader(objSW)

            ' Closing flushes buffered text to disk and releases the file. It must happen before
            ' the path is recorded as the last output.
            objSW.Close()
            Cursor.Current = Cursors.Default

            ' True is returned only after every section has been written and the stream has been
            ' closed.
            Zapisz_ustawienia = True
            ' Recording the path is what enables the save-settings button.
            ImpositionHelper.LastOutputPath = nazwa_pliku
            If ImpositionHelper.LastOutputPath <> "" Then
                Me.ButtonItem_ZapiszUstawienia.Enabled = True
            Else
                Me.ButtonItem_ZapiszUstawienia.Enabled = False
            End If
        Catch ex As Exception
            ' The writer is closed so the file handle is released. Whatever had already been
            ' flushed stays in the file.
            objSW.Close()
            ' The warning shows the failure message with the target path on a new line.
            SettingsFileWriter.ShowMessageDialog(Messages.txtNie_mozna_zapisac_ustawien_do_pliku & vbNewLine & nazwa_pliku, Messages.txtOstrzezenie, Messages.Caption_okno, "", "", "?"c)
            Zapisz_ustawienia = False
        End Try

    End Function

End Class
End Namespace
