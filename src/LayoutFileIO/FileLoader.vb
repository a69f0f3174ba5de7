' Restores a saved imposition project from a line-based text file into the main form, the options
' form and the shared arrays of ImpositionHelper. ValidateFileVersion has to run first: it checks
' the header, builds a two-digit format number from the next two lines and stores them, with the
' file's language id, in SettingsFileWriter. Every other loader reads that state to decide whether
' its section exists and how to translate names. Each loader opens its own reader on the same file
' and scans from the top to its own marker line, so sections are found by marker rather than by
' position. A missing marker closes the reader and raises EndOfStreamException; most fields are
' whitespace-split and assigned through implicit conversion, so a malformed field ends the load
' with a conversion or index exception.
Imports Impozycjoner
Imports Resources2
Imports SettingsExport
Imports Imposition
Imports PrintLayout

Namespace LayoutFileIO
Module FileLoader

    ''' Weryfikacja czy plik o rozszerzeniu .pro nadawaania jest plikiem pro programu Impozycjoner i  
    ''' załadowanie danych z pliku
    Public Function ValidateFileVersion(ByVal FileNazwa As String) As Boolean


        ''''''''''''''''''''''''ZMIENNE'''''''''''''''''''''''''''''''''
        Dim wynik As Boolean = True
        ' The reader is closed on both branches: directly in the rejection branch, and by the
        ' Finally block in the other.
        Dim strumien As IO.StreamReader = New IO.StreamReader(FileNazwa)

        ' The first line must equal the header text from StringTable exactly; any other first line
        ' takes the rejection branch and the function returns False.
        If strumien.ReadLine <> StringTable.LookupText(106020) Then
            SettingsFileWriter.ShowMessageDialog(Messages.txtPlik_nie_Impozycjoner_33, Messages.txtOstrzezenie & StringTable.LookupText(10574) & System.IO.Path.GetFileName(FileNazwa), StringTable.LookupText(10596), "", "", "!"c)
            ' OutputIsPdf is set True on each of the three rejection paths, just as the project
            ' and options loaders set it when they apply data.
            ImpositionHelper.OutputIsPdf = True
            wynik = False
            ' This branch closes the reader itself because the Try/Finally below covers only the
            ' branch for a matching header.
            strumien.Close()
        Else
            ' The second and third lines hold the two parts of the format number. They are kept as
            ' strings and later joined, not added: lines "3" and "5" give "35", which CInt turns
            ' into 35.
            SettingsFileWriter.DisplayName = strumien.ReadLine
            SettingsFileWriter.ProductName = strumien.ReadLine
            SettingsFileWriter.CompanyName = SettingsFileWriter.DisplayName
            SettingsFileWriter.ReferenceCode = SettingsFileWriter.ProductName
            ' This Try has no Catch: a non-numeric version line makes CInt throw, the Finally
            ' still closes the reader, and the exception leaves the function.
            Try
            ' The application's major and minor version are joined the same way, so a build at 3.5
            ' gives 35 and refuses a file giving 36. The comparison assumes single-digit parts,
            ' since 3 and 12 would join to 312.
            If CInt(SettingsFileWriter.DisplayName + SettingsFileWriter.ProductName) > CInt(My.Application.Info.Version.Major & My.Application.Info.Version.Minor) Then
                SettingsFileWriter.ShowMessageDialog(Messages.txtPlik_z_nowszej_wersji & StringTable.LookupText(10580) & SettingsFileWriter.DisplayName & StringTable.LookupText(17332) & SettingsFileWriter.ProductName & StringTable.LookupText(106052) & Messages.txtUaktualnij_program, Messages.txtOstrzezenie, StringTable.LookupText(10596), "", "", "!"c)
                ImpositionHelper.OutputIsPdf = True
                wynik = False
            ElseIf CInt(SettingsFileWriter.DisplayName + SettingsFileWriter.ProductName) < 33 Then
                SettingsFileWriter.ShowMessageDialog(Messages.txtPlik_ze_starszej_wersji1 & StringTable.LookupText(10580) & SettingsFileWriter.DisplayName & StringTable.LookupText(17332) & SettingsFileWriter.ProductName & StringTable.LookupText(106052) & Messages.txtPlik_ze_starszej_wersji2, Messages.txtOstrzezenie, StringTable.LookupText(10596), "", "", "!"c)
                ImpositionHelper.OutputIsPdf = True
                wynik = False
            Else
                ' Only accepted files are read further: the style name and the last input path
                ' come straight after the two version lines.
                SettingsFileWriter.StyleName = strumien.ReadLine
                ImpositionHelper.LastInputPath = strumien.ReadLine
                ' Only files above 33 carry a language line. For a 33 file Plik_LangId takes
                ' the same fallback id as a failed read, and TranslateName works from that
                ' value.
                SettingsFileWriter.Plik_LangId = StringTable.LookupText(17788)
                If CInt(SettingsFileWriter.DisplayName + SettingsFileWriter.ProductName) > 33 Then
                    Try
                        SettingsFileWriter.Plik_LangId = strumien.ReadLine
                    Catch ex As Exception
                        SettingsFileWriter.Plik_LangId = StringTable.LookupText(17788)
                    End Try
                End If
            End If
            Finally
                strumien.Close()
            End Try
        End If
        ' True only when the header matched and the format number lies from 33 up to the
        ' application's own number.
        Return wynik
    End Function

    ''' Weryfikacja czy jest to plik programu wersji wcześniejszej niż v 3.4.0.0
    ''' Pobranie danych o użytkach z formatki
    Public Sub LoadLayoutGrids(ByVal nazwa As String)
        ' The grid-size section exists only from format 34 on. For older files the arrays are left
        ' untouched here, and LoadProjectFile fills them with uniform sizes instead in its branch
        ' for format 33 and below.
        If CInt(SettingsFileWriter.DisplayName + SettingsFileWriter.ProductName) < 34 Then Exit Sub

        Dim strumien As IO.StreamReader = New IO.StreamReader(nazwa)
        Dim linia As String = ""
        Dim kol As Integer = 1
        Dim wie As Integer = 1
        Dim knb As Integer = 1
        While linia <> StringTable.LookupText(106064)
            linia = strumien.ReadLine
            If linia Is Nothing Then strumien.Close() : Throw New IO.EndOfStreamException()
        End While
        ' The first line after the marker gives the column count, then the row count. Both are
        ' written to the form's numeric controls, and those control values then size the arrays.
        Dim wart() As String = strumien.ReadLine.Split
        Form_Glowna.NUD_UzytkiKolumny.Value = wart(0)
        Form_Glowna.NUD_UzytkiWiersze.Value = wart(1)
        ' Each array is dimensioned 0..count by 0..1. The loops fill from index 1, so index 0 of
        ' the first dimension keeps its default, and the second index selects one of two passes.
        ' For example, 3 columns gives CellWidths(3,1), which has 4 by 2 elements.
        ReDim ImpositionHelper.CellWidths(CInt(Form_Glowna.NUD_UzytkiKolumny.Value), 1), ImpositionHelper.CellOffsetsX(CInt(Form_Glowna.NUD_UzytkiKolumny.Value), 1), ImpositionHelper.CellSelectedFlags(CInt(Form_Glowna.NUD_UzytkiKolumny.Value), 1)
        ReDim ImpositionHelper.CellHeights(CInt(Form_Glowna.NUD_UzytkiWiersze.Value), 1), ImpositionHelper.CellOffsetsY(CInt(Form_Glowna.NUD_UzytkiWiersze.Value), 1), ImpositionHelper.CellEnabledFlags(CInt(Form_Glowna.NUD_UzytkiWiersze.Value), 1)
        knb = 0
        ' Reads count × 2 column lines, all of pass 0 before pass 1, each holding width, X offset
        ' and flag. With 3 columns and 2 rows that is 6 column lines followed by 4 row lines.
        Do
            For kol = 1 To CInt(Form_Glowna.NUD_UzytkiKolumny.Value)
                wart = strumien.ReadLine.Split
                ' One looked-up text is replaced by another before parsing with the invariant
                ' culture, so the result does not depend on the machine's regional settings.
                ImpositionHelper.CellWidths(kol, knb) = Decimal.Parse(wart(0).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), System.Globalization.CultureInfo.InvariantCulture)
                ImpositionHelper.CellOffsetsX(kol, knb) = Decimal.Parse(wart(1).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), System.Globalization.CultureInfo.InvariantCulture)
                ' The third field is converted implicitly to the flag array's element type; a line
                ' with fewer than three fields raises IndexOutOfRangeException.
                ImpositionHelper.CellSelectedFlags(kol, knb) = wart(2)
            Next
            knb += 1
        Loop Until knb >= 2
        knb = 0
        ' Row lines follow the column lines directly in the same two-pass layout, holding height,
        ' Y offset and flag.
        Do
            For wie = 1 To CInt(Form_Glowna.NUD_UzytkiWiersze.Value)
                wart = strumien.ReadLine.Split
                ImpositionHelper.CellHeights(wie, knb) = Decimal.Parse(wart(0).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), System.Globalization.CultureInfo.InvariantCulture)
                ImpositionHelper.CellOffsetsY(wie, knb) = Decimal.Parse(wart(1).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), System.Globalization.CultureInfo.InvariantCulture)
                ImpositionHelper.CellEnabledFlags(wie, knb) = wart(2)
            Next
            knb += 1
        Loop Until knb >= 2
        strumien.Close()
    End Sub

    ''' Weryfikacja czy jest to plik programu wersji wcześniejszej niż v 3.5.0.0
    ''' Pobranie z pliku danych o pozycji spadu (z linijek)
    Public Sub LoadBoolGrid(ByVal nazwa As String)
        ' This section exists only from format 35 on; for older files moznaDzielicRownosc keeps
        ' whatever it held before.
        If CInt(SettingsFileWriter.DisplayName + SettingsFileWriter.ProductName) < 35 Then Exit Sub

        Dim strumien As IO.StreamReader = New IO.StreamReader(nazwa)
        Dim linia As String = ""
        Dim kol As Integer = 1
        Dim wie As Integer = 1
        Dim knb As Integer = 1
        While linia <> StringTable.LookupText(106088)
            linia = strumien.ReadLine
            If linia Is Nothing Then strumien.Close() : Throw New IO.EndOfStreamException()
        End While
        ' The counts are read again from this section and overwrite the form controls with this
        ' section's values.
        Dim wart() As String = strumien.ReadLine.Split
        Form_Glowna.NUD_UzytkiKolumny.Value = wart(0)
        Form_Glowna.NUD_UzytkiWiersze.Value = wart(1)
        ' Three dimensions: column, row and one of two passes. Index 0 of the first two dimensions
        ' is never filled.
        ReDim ImpositionHelper.moznaDzielicRownosc(CInt(Form_Glowna.NUD_UzytkiKolumny.Value), CInt(Form_Glowna.NUD_UzytkiWiersze.Value), 1)
        knb = 0
        ' One value per line, with columns outer and rows inner, all of pass 0 before pass 1. For
        ' example, 2 columns by 3 rows is 12 lines, each converted implicitly to the element type.
        Do
            For kol = 1 To CInt(Form_Glowna.NUD_UzytkiKolumny.Value)
                For wie = 1 To CInt(Form_Glowna.NUD_UzytkiWiersze.Value)
                    ImpositionHelper.moznaDzielicRownosc(kol, wie, knb) = strumien.ReadLine
                Next
            Next
            knb += 1
        Loop Until knb >= 2
        strumien.Close()
    End Sub

    ''' Przekłada tekst zapisany w wersji polskiej na odpowiednik w języku wybranym w konfiguracji programu
    Public Function TranslateName(ByVal s As String) As String
        ' Names are translated only when the file's language id differs from the current
        ' AppLanguage setting; when the ids are equal the text is returned as read.
        Dim wynik As String = s
        If SettingsFileWriter.Plik_LangId = My.Settings.AppLanguage Then
            wynik = s
        Else
            ' Three known language ids are checked. For each one, five specific stored texts map
            ' onto the five Messages resource strings, and any other text, or any other language
            ' id, comes back unchanged.
            If SettingsFileWriter.Plik_LangId = StringTable.LookupText(17788) Then
                If s = StringTable.LookupText(69560) Then wynik = Messages.ResourceStringCC
                If s = StringTable.LookupText(69576) Then wynik = Messages.ResourceStringLG
                If s = StringTable.LookupText(69568) Then wynik = Messages.ResourceStringLD
                If s = StringTable.LookupText(69592) Then wynik = Messages.ResourceStringPG
                If s = StringTable.LookupText(69584) Then wynik = Messages.ResourceStringPD
            End If
            ' The first two language ids share the same stored text for the CC entry but differ
            ' for the other four.
            If SettingsFileWriter.Plik_LangId = StringTable.LookupText(49990) Then
                If s = StringTable.LookupText(69560) Then wynik = Messages.ResourceStringCC
                If s = StringTable.LookupText(106112) Then wynik = Messages.ResourceStringLG
                If s = StringTable.LookupText(106120) Then wynik = Messages.ResourceStringLD
                If s = StringTable.LookupText(106128) Then wynik = Messages.ResourceStringPG
                If s = StringTable.LookupText(106136) Then wynik = Messages.ResourceStringPD
            End If
            If SettingsFileWriter.Plik_LangId = StringTable.LookupText(17644) Then
                If s = StringTable.LookupText(106144) Then wynik = Messages.ResourceStringCC
                If s = StringTable.LookupText(106152) Then wynik = Messages.ResourceStringLG
                If s = StringTable.LookupText(106160) Then wynik = Messages.ResourceStringLD
                If s = StringTable.LookupText(106168) Then wynik = Messages.ResourceStringPG
                If s = StringTable.LookupText(106176) Then wynik = Messages.ResourceStringPD
            End If
        End If
        Return wynik
    End Function

    ''' Pobranie danych z nowego formatu pliku
    Public Sub LoadProjectFile(ByVal FileNazwa As String)
        ' The format number is taken once at the start; at the end it decides whether the column
        ' and row size arrays get default values.
        Dim i As Integer = CInt(SettingsFileWriter.DisplayName + SettingsFileWriter.ProductName)
        Dim strumien As IO.StreamReader = New IO.StreamReader(FileNazwa)
        Dim linia As String = ""
        Dim ii As Integer = 1
        Dim j As Integer = 1
        Dim kk As Integer = 1
        Dim ArkuszAktualnyDruk As Integer = 0

        While linia <> StringTable.LookupText(106184)
            linia = strumien.ReadLine
            If linia Is Nothing Then
                strumien.Close()
                Throw New IO.EndOfStreamException()
            End If
        End While
        ' The first line of the section holds the rotation switch state, the item count and the
        ' current sheet number.
        Dim wart() As String = strumien.ReadLine.Split
        ' When the saved rotation switch differs from the options form, the user is asked. A reply
        ' of 1 (the first button) copies the file's value into the option; otherwise the current
        ' option stays.
        If wart(0) <> CStr(Form_Opcje.SB_DodakowyObrot.Value) Then
            Dim tmp1 As String = (If(CBool(wart(0)), Messages.txtTak, Messages.txtNie))
            If SettingsFileWriter.ShowMessageDialog(Messages.txtInny_stan_przelacznika_Obrot1, Messages.txtOstrzezenie, Messages.txtTak, Messages.txtNie, "", "!"c) = 1 Then Form_Opcje.SB_DodakowyObrot.Value = wart(0)
        End If
        ' ItemCount falls back to 15 when the field is missing or can't be converted. It sets the
        ' number of sheet-grid columns and the third dimension of every cut array.
        Try
            SettingsFileWriter.ItemCount = wart(1)
        Catch ex As Exception
            SettingsFileWriter.ItemCount = 15
        End Try

        ' _sheetChanged is False while the grid's column count changes and its first cell is
        ' selected, and True again before the second line is read.
        Form_Glowna._sheetChanged = False
        Form_Glowna.DGW_Arkusze.ColumnCount = SettingsFileWriter.ItemCount
        ' These arrays are sized here with the row and column counts ImpositionHelper held before
        ' this load. They are sized again below once the file's counts are known, and ReDim
        ' without Preserve clears their contents both times.
        ReDim ImpositionHelper.CutPlacementB(ImpositionHelper.UsageRows, ImpositionHelper.UsageColumns, SettingsFileWriter.ItemCount, 1)
        ReDim ImpositionHelper.CutPlacementA(ImpositionHelper.UsageRows, ImpositionHelper.UsageColumns, SettingsFileWriter.ItemCount, 1)
        ReDim ImpositionHelper.CutLabels(ImpositionHelper.UsageRows, ImpositionHelper.UsageColumns, SettingsFileWriter.ItemCount, 1)
        ReDim ImpositionHelper.CutLabelsB(ImpositionHelper.UsageRows, ImpositionHelper.UsageColumns, SettingsFileWriter.ItemCount, 1)
        ReDim ImpositionHelper.CutPlacementE(ImpositionHelper.UsageRows, ImpositionHelper.UsageColumns, SettingsFileWriter.ItemCount, 1)
        ReDim ImpositionHelper.CutPlacementF(ImpositionHelper.UsageRows, ImpositionHelper.UsageColumns, SettingsFileWriter.ItemCount, 1)
        ReDim ImpositionHelper.CutPlacementG(ImpositionHelper.UsageRows, ImpositionHelper.UsageColumns, SettingsFileWriter.ItemCount, 1)
        ReDim ImpositionHelper.CutPlacementH(ImpositionHelper.UsageRows, ImpositionHelper.UsageColumns, SettingsFileWriter.ItemCount, 1)

        ' SheetFlags gets one element per sheet column, plus index 0.
        ReDim ImpositionHelper.SheetFlags(Form_Glowna.DGW_Arkusze.ColumnCount)
        Form_Glowna.DGW_Arkusze.Item(0, 0).Selected = True
        ' ActiveSheetColumn takes the first cell's value for now; the file's own sheet number is
        ' applied near the end of this method.
        ImpositionHelper.ActiveSheetColumn = Val(Form_Glowna.DGW_Arkusze.CurrentCell.Value)
        ' The saved sheet number is 1-based and defaults to 1 when missing. It is later used as a
        ' column index after subtracting 1, so a stored 3 selects column 2.
        Try
            ArkuszAktualnyDruk = wart(2)
        Catch ex As Exception
            ArkuszAktualnyDruk = 1
        End Try
        Form_Glowna._sheetChanged = True
        ' The second line holds net width and height, spacing, the two usage counts, and the
        ' enabled and checked states of the side-mode buttons at fixed positions up to 15.
        wart = strumien.ReadLine.Split
        ImpositionHelper.OutputIsPdf = True
        Form_Glowna.NUD_HNetto_i.Value = Decimal.Parse(wart(0).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), System.Globalization.CultureInfo.InvariantCulture)
        Form_Glowna.NUD_VNetto_i.Value = Decimal.Parse(wart(1).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), System.Globalization.CultureInfo.InvariantCulture)
        Form_Glowna.SpacingInput.Value = Decimal.Parse(wart(2).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), System.Globalization.CultureInfo.InvariantCulture)
        ' Position 3 goes to both UsageRows and the columns control, and position 4 to
        ' UsageColumns and the rows control. The cut loops below use UsageRows for the first array
        ' index and UsageColumns for the second.
        ImpositionHelper.UsageRows = wart(3)
        ImpositionHelper.UsageColumns = wart(4)
        Form_Glowna.NUD_UzytkiKolumny.Value = wart(3)
        Form_Glowna.NUD_UzytkiWiersze.Value = wart(4)
        ' Positions 5 to 8 are the enabled states and 9 to 12 the checked states of the same four
        ' buttons, converted from text implicitly.
        Form_Glowna.ButtonX_DwustronnyPelnyB.Enabled = wart(5)
        Form_Glowna.ButtonX_Jednostronny.Enabled = wart(6)
        Form_Glowna.ButtonX_DwustronnyNiepelnyB.Enabled = wart(7)
        Form_Glowna.ButtonX_DwustronnyNiepelnyC.Enabled = wart(8)
        Form_Glowna.ButtonX_DwustronnyPelnyB.Checked = wart(9)
        Form_Glowna.ButtonX_Jednostronny.Checked = wart(10)
        Form_Glowna.ButtonX_DwustronnyNiepelnyB.Checked = wart(11)
        Form_Glowna.ButtonX_DwustronnyNiepelnyC.Checked = wart(12)
        ' Positions 13 and 14 are optional: on a shorter line the index exception is caught and
        ' the button keeps its current state. Position 15 defaults to False.
        Try
            Form_Glowna.ButtonX_DwustronnyPelnyC.Enabled = wart(13)
            Form_Glowna.ButtonX_DwustronnyPelnyC.Checked = wart(14)
        Catch ex As Exception

        End Try
        Try
            Form_Glowna.ButtonX_SpadySymetryczne.Checked = wart(15)
        Catch ex As Exception
            Form_Glowna.ButtonX_SpadySymetryczne.Checked = False
        End Try

        ' Sized again now that UsageRows, UsageColumns and ItemCount come from the file; the cut
        ' loops below depend on these bounds.
        ReDim ImpositionHelper.CutPlacementB(ImpositionHelper.UsageRows, ImpositionHelper.UsageColumns, SettingsFileWriter.ItemCount, 1)
        ReDim ImpositionHelper.CutPlacementA(ImpositionHelper.UsageRows, ImpositionHelper.UsageColumns, SettingsFileWriter.ItemCount, 1)
        ReDim ImpositionHelper.CutLabels(ImpositionHelper.UsageRows, ImpositionHelper.UsageColumns, SettingsFileWriter.ItemCount, 1)
        ReDim ImpositionHelper.CutLabelsB(ImpositionHelper.UsageRows, ImpositionHelper.UsageColumns, SettingsFileWriter.ItemCount, 1)
        ReDim ImpositionHelper.CutPlacementE(ImpositionHelper.UsageRows, ImpositionHelper.UsageColumns, SettingsFileWriter.ItemCount, 1)
        ReDim ImpositionHelper.CutPlacementF(ImpositionHelper.UsageRows, ImpositionHelper.UsageColumns, SettingsFileWriter.ItemCount, 1)
        ReDim ImpositionHelper.CutPlacementG(ImpositionHelper.UsageRows, ImpositionHelper.UsageColumns, SettingsFileWriter.ItemCount, 1)
        ReDim ImpositionHelper.CutPlacementH(ImpositionHelper.UsageRows, ImpositionHelper.UsageColumns, SettingsFileWriter.ItemCount, 1)

        ' The label and colour arrays get the same row and column bounds with two passes, and are
        ' reset to default values.
        ReDim ImpositionHelper.CellLabels(ImpositionHelper.UsageRows, ImpositionHelper.UsageColumns, 1)
        ReDim ImpositionHelper.CellRgbColors(ImpositionHelper.UsageRows, ImpositionHelper.UsageColumns, 1)
        ReDim ImpositionHelper.CellDrawColors(ImpositionHelper.UsageRows, ImpositionHelper.UsageColumns, 1)


        ' PerformClick replays the click handler of each checked mode button, in this fixed order.
        ' The checked buttons then take focus in the same order, so the last checked one keeps it.
        If Form_Glowna.ButtonX_DwustronnyPelnyB.Checked Then Form_Glowna.ButtonX_DwustronnyPelnyB.PerformClick()
        If Form_Glowna.ButtonX_Jednostronny.Checked Then Form_Glowna.ButtonX_Jednostronny.PerformClick()
        If Form_Glowna.ButtonX_DwustronnyNiepelnyB.Checked Then Form_Glowna.ButtonX_DwustronnyNiepelnyB.PerformClick()
        If Form_Glowna.ButtonX_DwustronnyNiepelnyC.Checked Then Form_Glowna.ButtonX_DwustronnyNiepelnyC.PerformClick()
        If Form_Glowna.ButtonX_DwustronnyPelnyC.Checked Then Form_Glowna.ButtonX_DwustronnyPelnyC.PerformClick()

        If Form_Glowna.ButtonX_DwustronnyPelnyB.Checked Then Form_Glowna.ButtonX_DwustronnyPelnyB.Focus()
        If Form_Glowna.ButtonX_Jednostronny.Checked Then Form_Glowna.ButtonX_Jednostronny.Focus()
        If Form_Glowna.ButtonX_DwustronnyNiepelnyB.Checked Then Form_Glowna.ButtonX_DwustronnyNiepelnyB.Focus()
        If Form_Glowna.ButtonX_DwustronnyNiepelnyC.Checked Then Form_Glowna.ButtonX_DwustronnyNiepelnyC.Focus()
        If Form_Glowna.ButtonX_DwustronnyPelnyC.Checked Then Form_Glowna.ButtonX_DwustronnyPelnyC.Focus()

        ' Pass 0 of the cut data: for each item, column and row, one line of eight
        ' whitespace-separated fields. Fields 2 to 5 go to E, G, F and H in that order, and both
        ' labels pass through TranslateName with the language id set by ValidateFileVersion. For
        ' example, 2 items, 3 columns and 2 rows read 12 lines.
        For kk = 1 To SettingsFileWriter.ItemCount
            For j = 1 To ImpositionHelper.UsageColumns
                For ii = 1 To ImpositionHelper.UsageRows
                    wart = strumien.ReadLine.Split
                    ImpositionHelper.CutPlacementB(ii, j, kk, 0) = wart(0)
                    ImpositionHelper.CutPlacementA(ii, j, kk, 0) = wart(1)
                    ImpositionHelper.CutPlacementE(ii, j, kk, 0) = wart(2)
                    ImpositionHelper.CutPlacementG(ii, j, kk, 0) = wart(3)
                    ImpositionHelper.CutPlacementF(ii, j, kk, 0) = wart(4)
                    ImpositionHelper.CutPlacementH(ii, j, kk, 0) = wart(5)
                    ImpositionHelper.CutLabels(ii, j, kk, 0) = TranslateName(wart(6))
                    ImpositionHelper.CutLabelsB(ii, j, kk, 0) = TranslateName(wart(7))
                Next
            Next
        Next
        ' Pass 1 follows directly in the same order, so the whole block is twice one pass: 24
        ' lines in the example above.
        For kk = 1 To SettingsFileWriter.ItemCount
            For j = 1 To ImpositionHelper.UsageColumns
                For ii = 1 To ImpositionHelper.UsageRows
                    wart = strumien.ReadLine.Split
                    ImpositionHelper.CutPlacementB(ii, j, kk, 1) = wart(0)
                    ImpositionHelper.CutPlacementA(ii, j, kk, 1) = wart(1)
                    ImpositionHelper.CutPlacementE(ii, j, kk, 1) = wart(2)
                    ImpositionHelper.CutPlacementG(ii, j, kk, 1) = wart(3)
                    ImpositionHelper.CutPlacementF(ii, j, kk, 1) = wart(4)
                    ImpositionHelper.CutPlacementH(ii, j, kk, 1) = wart(5)
                    ImpositionHelper.CutLabels(ii, j, kk, 1) = TranslateName(wart(6))
                    ImpositionHelper.CutLabelsB(ii, j, kk, 1) = TranslateName(wart(7))
                Next
            Next
        Next
        ' One line is read here and not stored, which moves the reader to the bleed line that
        ' follows.
        wart = strumien.ReadLine.Split

        Form_Glowna._sheetChanged = False
        Form_Glowna._sheetChanged = True
        ' Applies the saved sheet number, which must lie from 1 to ItemCount for column
        ' ArkuszAktualnyDruk - 1 to exist in the grid.
        Form_Glowna.DGW_Arkusze.Item(ArkuszAktualnyDruk - 1, 0).Selected = True
        ImpositionHelper.ActiveSheetColumn = ArkuszAktualnyDruk
        ' The bleed line holds the equal-bleeds flag, a spacing value that replaces the one read
        ' from the second line, and three bleed values.
        Dim tabSpady() As String = strumien.ReadLine.Split
        Form_Glowna.ChB_SpadyRowne_i.Checked = tabSpady(0)
        Form_Glowna.SpacingInput.Value = Decimal.Parse(tabSpady(1).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), System.Globalization.CultureInfo.InvariantCulture)
        Form_Glowna.NUD_Sp_i.Value = Decimal.Parse(tabSpady(2).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), System.Globalization.CultureInfo.InvariantCulture)
        Form_Glowna.NUD_Sg_i.Value = Decimal.Parse(tabSpady(3).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), System.Globalization.CultureInfo.InvariantCulture)
        Form_Glowna.NUD_Sd_i.Value = Decimal.Parse(tabSpady(4).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), System.Globalization.CultureInfo.InvariantCulture)
        ' The rotation line holds the checked states for 0 and 90 degrees. They are written both
        ' to the form buttons and to ImpositionHelper.RotationOptionButtons.
        Dim tabObrot() As String = strumien.ReadLine.Split
        Form_Glowna.ButtonX_Obrot_0.Checked = tabObrot(0)
        Form_Glowna.ButtonX_Obrot_90.Checked = tabObrot(1)
        ImpositionHelper.RotationOptionButtons(0).Checked = tabObrot(0)
        ImpositionHelper.RotationOptionButtons(1).Checked = tabObrot(1)

        ' SpacingC and SpacingD take the net sizes in the chosen orientation: at 0 degrees C is
        ' the width and D the height, and at 90 degrees they swap. For example, width 210 and
        ' height 297 give C 210, D 297 at 0 degrees but C 297, D 210 at 90. If neither button is
        ' checked, both keep their earlier values.
        If Form_Glowna.ButtonX_Obrot_0.Checked Then
            ImpositionHelper.SpacingC = Form_Glowna.NUD_HNetto_i.Value
            ImpositionHelper.SpacingD = Form_Glowna.NUD_VNetto_i.Value
        End If
        If Form_Glowna.ButtonX_Obrot_90.Checked Then
            ImpositionHelper.SpacingC = Form_Glowna.NUD_VNetto_i.Value
            ImpositionHelper.SpacingD = Form_Glowna.NUD_HNetto_i.Value
        End If
        ' The two tests are complementary, so exactly one ProcessName text is chosen. In the
        ' example, 210 ≤ 297 picks the first at 0 degrees, and 297 > 210 picks the second at 90.
        If ImpositionHelper.SpacingC <= ImpositionHelper.SpacingD Then ImpositionHelper.ProcessName = StringTable.LookupText(28476)
        If ImpositionHelper.SpacingC > ImpositionHelper.SpacingD Then ImpositionHelper.ProcessName = StringTable.LookupText(17202)


        ' Files of format 33 or lower have no grid-size section, and LoadLayoutGrids returns early
        ' for them. So every column width and row height is set to the net size for both passes,
        ' with zero offsets and cleared flags. For example, 3 columns at 0 degrees with net width
        ' 100 give CellWidths(1..3, 0..1) = 100.
        If i <= 33 Then
            ReDim ImpositionHelper.CellWidths(CInt(Form_Glowna.NUD_UzytkiKolumny.Value), 1), ImpositionHelper.CellOffsetsX(CInt(Form_Glowna.NUD_UzytkiKolumny.Value), 1), ImpositionHelper.CellSelectedFlags(CInt(Form_Glowna.NUD_UzytkiKolumny.Value), 1)
            ReDim ImpositionHelper.CellHeights(CInt(Form_Glowna.NUD_UzytkiWiersze.Value), 1), ImpositionHelper.CellOffsetsY(CInt(Form_Glowna.NUD_UzytkiWiersze.Value), 1), ImpositionHelper.CellEnabledFlags(CInt(Form_Glowna.NUD_UzytkiWiersze.Value), 1)
            If Form_Glowna.ButtonX_Obrot_0.Checked Then
                For kk = 0 To 1
                    For ii = 1 To CInt(Form_Glowna.NUD_UzytkiKolumny.Value)
                        ImpositionHelper.CellWidths(ii, kk) = CSng(Form_Glowna.NUD_HNetto_i.Value)
                        ImpositionHelper.CellOffsetsX(ii, kk) = 0
                        ImpositionHelper.CellSelectedFlags(ii, kk) = False
                    Next
                Next
                For kk = 0 To 1
                    For j = 1 To CInt(Form_Glowna.NUD_UzytkiWiersze.Value)
                        ImpositionHelper.CellHeights(j, kk) = CSng(Form_Glowna.NUD_VNetto_i.Value)
                        ImpositionHelper.CellOffsetsY(j, kk) = 0
                        ImpositionHelper.CellEnabledFlags(j, kk) = False
                    Next
                Next
            Else
                ' Any state other than 0 degrees checked uses swapped sizes: columns take the net
                ' height and rows the net width.
                For kk = 0 To 1
                    For ii = 1 To CInt(Form_Glowna.NUD_UzytkiKolumny.Value)
                        ImpositionHelper.CellWidths(ii, kk) = CSng(Form_Glowna.NUD_VNetto_i.Value)
                        ImpositionHelper.CellOffsetsX(ii, kk) = 0
                        ImpositionHelper.CellSelectedFlags(ii, kk) = False
                    Next
                Next
                For kk = 0 To 1
                    For j = 1 To CInt(Form_Glowna.NUD_UzytkiWiersze.Value)
                        ImpositionHelper.CellHeights(j, kk) = CSng(Form_Glowna.NUD_HNetto_i.Value)
                        ImpositionHelper.CellOffsetsY(j, kk) = 0
                        ImpositionHelper.CellEnabledFlags(j, kk) = False
                    Next
                Next
            End If
        End If

        strumien.Close()
    End Sub

    ''' Pobranie z pliku danych standardowych z formatki "Makrna" zakladka 1
    Public Sub LoadOptionsFile(ByVal nazwa As String)
        Dim strumien As IO.StreamReader = New IO.StreamReader(nazwa)
        Dim linia As String = ""
        Dim wart() As String
        While linia <> StringTable.LookupText(106204)
            linia = strumien.ReadLine
            If linia Is Nothing Then strumien.Close() : Throw New IO.EndOfStreamException()
        End While

        ' The first line after the marker is kept whole in SheetLayout.RowHeaders and is applied
        ' only at the end, after the clicks below have run. Its seven fields feed six numeric
        ' controls and then the checkbox.
        SheetLayout.RowHeaders = strumien.ReadLine.Split

        'arkusz
        wart = strumien.ReadLine.Split
        ' The sheet-count buttons; the file gives their checked states in this order.
        Form_Glowna.ButtonX_2.Checked = wart(0)
        Form_Glowna.ButtonX_4.Checked = wart(1)
        Form_Glowna.ButtonX_8.Checked = wart(2)
        Form_Glowna.ButtonX_12.Checked = wart(3)
        Form_Glowna.ButtonX_16.Checked = wart(4)
        ' OutputIsPdf and ReverseOrder are set True before the clicks are replayed, and
        ' ReverseOrder is set back to False afterwards, so these click handlers run while
        ' ReverseOrder is True.
        ImpositionHelper.OutputIsPdf = True
        ImpositionHelper.ReverseOrder = True
        If Form_Glowna.ButtonX_2.Checked Then Form_Glowna.ButtonX_2.PerformClick()
        If Form_Glowna.ButtonX_4.Checked Then Form_Glowna.ButtonX_4.PerformClick()
        If Form_Glowna.ButtonX_8.Checked Then Form_Glowna.ButtonX_8.PerformClick()
        If Form_Glowna.ButtonX_12.Checked Then Form_Glowna.ButtonX_12.PerformClick()
        If Form_Glowna.ButtonX_16.Checked Then Form_Glowna.ButtonX_16.PerformClick()

        SheetLayout.Caption = strumien.ReadLine
        Dim wart2() As String = strumien.ReadLine.Split
        ' RetryCount from the first field selects one of AWS1 to AWS8, and a value outside 1 to 8
        ' raises no click. Counter defaults to 1 when its field is missing, which selects AWSC1;
        ' values outside 1 to 4 raise none.
        SettingsFileWriter.RetryCount = wart2(0)
        Try
            SettingsFileWriter.Counter = wart2(1)
        Catch ex As Exception
            SettingsFileWriter.Counter = 1
        End Try
        If SettingsFileWriter.RetryCount = 1 Then Form_Glowna.AWS1.RaiseClick()
        If SettingsFileWriter.RetryCount = 2 Then Form_Glowna.AWS2.RaiseClick()
        If SettingsFileWriter.RetryCount = 3 Then Form_Glowna.AWS3.RaiseClick()
        If SettingsFileWriter.RetryCount = 4 Then Form_Glowna.AWS4.RaiseClick()
        If SettingsFileWriter.RetryCount = 5 Then Form_Glowna.AWS5.RaiseClick()
        If SettingsFileWriter.RetryCount = 6 Then Form_Glowna.AWS6.RaiseClick()
        If SettingsFileWriter.RetryCount = 7 Then Form_Glowna.AWS7.RaiseClick()
        If SettingsFileWriter.RetryCount = 8 Then Form_Glowna.AWS8.RaiseClick()
        If SettingsFileWriter.Counter = 1 Then Form_Glowna.AWSC1.RaiseClick()
        If SettingsFileWriter.Counter = 2 Then Form_Glowna.AWSC2.RaiseClick()
        If SettingsFileWriter.Counter = 3 Then Form_Glowna.AWSC3.RaiseClick()
        If SettingsFileWriter.Counter = 4 Then Form_Glowna.AWSC4.RaiseClick()

        ' Nine option states. The ninth is optional and keeps its current state when the line is
        ' shorter.
        Dim wart3() As String = strumien.ReadLine.Split
        Form_Glowna.ButtonItem_KlejonaAOA.Checked = wart3(0)
        Form_Glowna.ButtonItem_ZeszytowaAWA.Checked = wart3(1)
        Form_Glowna.ButtonItem_SzytoKlejona.Checked = wart3(2)
        Form_Glowna.ButtonItem_KlejonaANA.Checked = wart3(3)
        Form_Glowna.ButtonItem_StronyPowielone.Checked = wart3(4)
        Form_Glowna.ButtonItem_ZeszytowaANA.Checked = wart3(5)
        Form_Glowna.ButtonItem_KartyPowielone.Checked = wart3(6)
        Form_Glowna.ButtonItem_KartyPowieloneK.Checked = wart3(7)
        Try
            Form_Glowna.ButtonItem_SzytoKlejonaCyfra.Checked = wart3(8)
        Catch ex As Exception

        End Try
        ' IsRegistered is True only while the checked options' clicks are replayed, and is cleared
        ' right after.
        SettingsFileWriter.IsRegistered = True
        If Form_Glowna.ButtonItem_KlejonaAOA.Checked Then Form_Glowna.ButtonItem_KlejonaAOA.RaiseClick()
        If Form_Glowna.ButtonItem_ZeszytowaAWA.Checked Then Form_Glowna.ButtonItem_ZeszytowaAWA.RaiseClick()
        If Form_Glowna.ButtonItem_SzytoKlejona.Checked Then Form_Glowna.ButtonItem_SzytoKlejona.RaiseClick()
        If Form_Glowna.ButtonItem_KlejonaANA.Checked Then Form_Glowna.ButtonItem_KlejonaANA.RaiseClick()
        If Form_Glowna.ButtonItem_StronyPowielone.Checked Then Form_Glowna.ButtonItem_StronyPowielone.RaiseClick()
        If Form_Glowna.ButtonItem_ZeszytowaANA.Checked Then Form_Glowna.ButtonItem_ZeszytowaANA.RaiseClick()
        If Form_Glowna.ButtonItem_KartyPowielone.Checked Then Form_Glowna.ButtonItem_KartyPowielone.RaiseClick()
        If Form_Glowna.ButtonItem_KartyPowieloneK.Checked Then Form_Glowna.ButtonItem_KartyPowieloneK.RaiseClick()
        If Form_Glowna.ButtonItem_SzytoKlejonaCyfra.Checked Then Form_Glowna.ButtonItem_SzytoKlejonaCyfra.RaiseClick()
        ImpositionHelper.ReverseOrder = False
        SettingsFileWriter.IsRegistered = False
        ' Both controls are set to 1000 before the stored values, so the final assignments are
        ' changes from 1000 rather than from the values held before the load.
        Form_Glowna.NUD_HNetto_m.Value = 1000
        Form_Glowna.NUD_VNetto_m.Value = 1000
        SettingsFileWriter.IsRegistered = False
        ' RowHeaders fields 0 to 5 are parsed like the other decimals in this file; field 6 is the
        ' checkbox state.
        Form_Glowna.NUD_HNetto_m.Value = Decimal.Parse(SheetLayout.RowHeaders(0).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), System.Globalization.CultureInfo.InvariantCulture)
        Form_Glowna.NUD_VNetto_m.Value = Decimal.Parse(SheetLayout.RowHeaders(1).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), System.Globalization.CultureInfo.InvariantCulture)
        Form_Glowna.NUD_Sz_m.Value = Decimal.Parse(SheetLayout.RowHeaders(2).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), System.Globalization.CultureInfo.InvariantCulture)
        Form_Glowna.NUD_Sw_m.Value = Decimal.Parse(SheetLayout.RowHeaders(3).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), System.Globalization.CultureInfo.InvariantCulture)
        Form_Glowna.NUD_Sg_m.Value = Decimal.Parse(SheetLayout.RowHeaders(4).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), System.Globalization.CultureInfo.InvariantCulture)
        Form_Glowna.NUD_Sd_m.Value = Decimal.Parse(SheetLayout.RowHeaders(5).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), System.Globalization.CultureInfo.InvariantCulture)
        Form_Glowna.ChB_SpadyRowne_m.Checked = SheetLayout.RowHeaders(6)
        ' SheetLayout.Caption, read right after the sheet-count line, chooses the list entry.
        Form_Glowna.CBox_SchematFalcowania.SelectedItem = SheetLayout.Caption
        ImpositionHelper.ReverseOrder = False
        strumien.Close()
    End Sub

    ''' Pobranie z pliku kolorów komórek tabeli składki
    Public Sub ApplyCellColors(ByVal nazwa As String)
        Dim strumien As IO.StreamReader = New IO.StreamReader(nazwa)
        Dim linia As String = ""
        Dim kol As Integer = 1
        Dim wie As Integer = 1
        While linia <> StringTable.LookupText(106224)
            linia = strumien.ReadLine
            If linia Is Nothing Then strumien.Close() : Throw New IO.EndOfStreamException()
        End While
        ' The loop's bounds come from the grid, not from the count line read here. So the grid
        ' must already have its rows, which LoadSheetGrids sets, and the file must hold at least
        ' that many colour lines.
        Dim liczbaWierszy As Integer = CInt(strumien.ReadLine)
        For wie = 0 To Form_Glowna.DataGridView_Skladka_M.RowCount - 1
            ' Each row is one line of '*'-separated fields, one per grid column; fewer fields than
            ' columns raises an index exception.
            Dim wart() As String = strumien.ReadLine.Split("*"c)
            For kol = 0 To Form_Glowna.DataGridView_Skladka_M.ColumnCount - 1
                ' Two looked-up tokens mean default styling: one clears the back colour, the other
                ' sets LightGray, and both use black selection with white text. Any other field is
                ' taken as a colour name. The selection then keeps that same back colour with
                ' black text, so selecting the cell changes only its text colour.
                If wart(kol) = StringTable.LookupText(10628) Or wart(kol) = StringTable.LookupText(106248) Then
                    If wart(kol) = StringTable.LookupText(10628) Then Form_Glowna.DataGridView_Skladka_M.Item(kol, wie).Style.BackColor = Color.Empty
                    If wart(kol) = StringTable.LookupText(106248) Then Form_Glowna.DataGridView_Skladka_M.Item(kol, wie).Style.BackColor = Color.LightGray
                    Form_Glowna.DataGridView_Skladka_M.Item(kol, wie).Style.SelectionBackColor = Color.Black
                    Form_Glowna.DataGridView_Skladka_M.Item(kol, wie).Style.SelectionForeColor = Color.White
                Else
                    Form_Glowna.DataGridView_Skladka_M.Item(kol, wie).Style.BackColor = Color.FromName(wart(kol))
                    Form_Glowna.DataGridView_Skladka_M.Item(kol, wie).Style.SelectionBackColor = Form_Glowna.DataGridView_Skladka_M.Item(kol, wie).Style.BackColor
                    Form_Glowna.DataGridView_Skladka_M.Item(kol, wie).Style.SelectionForeColor = Color.Black
                End If
            Next
        Next
        strumien.Close()
    End Sub

    ''' Pobranie z pliku tabel składki i obrotów
    Public Sub LoadSheetGrids(ByVal nazwa As String)
        Dim strumien As IO.StreamReader = New IO.StreamReader(nazwa)
        Dim linia As String = ""
        Dim kol As Integer = 1
        Dim wie As Integer = 1
        While linia <> StringTable.LookupText(106270)
            linia = strumien.ReadLine
            If linia Is Nothing Then strumien.Close() : Throw New IO.EndOfStreamException()
        End While
        ' IsEnabled is set True before reading and cleared when the stored row count is 0. In that
        ' case nothing more is read, including the rotation table, the marked rows and the spacing
        ' check.
        SettingsFileWriter.IsEnabled = True
        ' The count line is assigned straight to RowCount by implicit conversion, then each row is
        ' one '*'-separated line. A field equal to the looked-up empty-cell token becomes Nothing;
        ' any other field is stored as text.
        Form_Glowna.DataGridView_Skladka_M.RowCount = strumien.ReadLine
        If Form_Glowna.DataGridView_Skladka_M.RowCount = 0 Then
            SettingsFileWriter.IsEnabled = False
            strumien.Close()
            Exit Sub
        End If
        Dim s As Integer
        For wie = 0 To Form_Glowna.DataGridView_Skladka_M.RowCount - 1
            Dim wart() As String = strumien.ReadLine.Split("*"c)
            For kol = 0 To Form_Glowna.DataGridView_Skladka_M.ColumnCount - 1
                If wart(kol) = StringTable.LookupText(10574) Then
                    Form_Glowna.DataGridView_Skladka_M.Item(kol, wie).Value = Nothing
                Else
                    Form_Glowna.DataGridView_Skladka_M.Item(kol, wie).Value = wart(kol)
                End If
            Next
        Next
        ' The rotation table follows directly, in the same count-then-rows form.
        Form_Glowna.DataGridView_Obroty_M.RowCount = strumien.ReadLine
        For wie = 0 To Form_Glowna.DataGridView_Obroty_M.RowCount - 1
            Dim wart() As String = strumien.ReadLine.Split("*"c)
            For kol = 0 To Form_Glowna.DataGridView_Obroty_M.ColumnCount - 1
                If wart(kol) = StringTable.LookupText(10574) Then
                    Form_Glowna.DataGridView_Obroty_M.Item(kol, wie).Value = Nothing
                Else
                    Form_Glowna.DataGridView_Obroty_M.Item(kol, wie).Value = wart(kol)
                End If
            Next
        Next
        ' A whitespace-separated list of signature-grid row numbers. Split with no arguments
        ' yields empty entries for repeated spaces, and the check below skips them.
        SheetLayout.ColumnHeaders = strumien.ReadLine.Split
        For wie = 0 To SheetLayout.ColumnHeaders.Length - 1
            If SheetLayout.ColumnHeaders(wie) <> "" Then
                ' In each listed row, the column named by a looked-up key is set False and
                ' coloured red, including its selection colour.
                Form_Glowna.DataGridView_Skladka_M.Item(StringTable.LookupText(106292), CInt(Val(SheetLayout.ColumnHeaders(wie)))).Value = False
                Form_Glowna.DataGridView_Skladka_M.Item(StringTable.LookupText(106292), CInt(Val(SheetLayout.ColumnHeaders(wie)))).Style.BackColor = Color.Red
                Form_Glowna.DataGridView_Skladka_M.Item(StringTable.LookupText(106292), CInt(Val(SheetLayout.ColumnHeaders(wie)))).Style.SelectionBackColor = Color.Red
                ' For a listed row, columns 5 to 4 + SignatureSize/2 hold 1-based numbers of
                ' file-list rows, and each positive one marks column 9 of that row with a
                ' looked-up text. For example, SignatureSize 8 checks columns 5 to 8, and a value
                ' 3 marks file-list row 2, so the file list must already hold those rows.
                For s = 1 To CInt(SheetLayout.SignatureSize / 2)
                    If Form_Glowna.DataGridView_Skladka_M.Item(s + 4, CInt(Val(SheetLayout.ColumnHeaders(wie)))).Value > 0 Then
                        Form_Glowna.DGW_ListaPlikowM.Item(9, CInt(Form_Glowna.DataGridView_Skladka_M.Item(s + 4, CInt(Val(SheetLayout.ColumnHeaders(wie)))).Value - 1)).Value = StringTable.LookupText(56794)
                    End If
                Next
            End If
        Next
        ' The last line is a spacing value. AndAlso shows the dialog only when the value differs
        ' from the option, and a reply of 1 copies it in.
        linia = strumien.ReadLine
        If CDbl(linia) <> CDbl(Form_Opcje.NUD_Odstep12.Value) AndAlso SettingsFileWriter.ShowMessageDialog(Messages.txtInna_wartosc_12_w_C1, Messages.txtOstrzezenie, Messages.txtTak, Messages.txtNie, "", "!"c) = 1 Then
            Form_Opcje.NUD_Odstep12.Value = linia
        End If
        strumien.Close()
    End Sub

    ''' Pobranie z pliku listy plików
    Public Sub LoadFileListGrid(ByVal nazwa As String)
        Dim strumien As IO.StreamReader = New IO.StreamReader(nazwa)
        Dim linia As String = ""
        Dim kol As Integer = 1
        Dim wie As Integer = 1
        ' Files below format 36 have no separate section for this list. The internal list's marker
        ' is used instead, so both grids are filled from the same section.
        Dim wersja As Integer = CInt(SettingsFileWriter.DisplayName + SettingsFileWriter.ProductName)
        Dim znacznik As String = StringTable.LookupText(106304)
        If wersja < 36 Then znacznik = StringTable.LookupText(106328)
        While linia <> znacznik
            linia = strumien.ReadLine
            If linia Is Nothing Then strumien.Close() : Throw New IO.EndOfStreamException()
        End While
        ' The row count comes first, then one '*'-separated line per row. The last grid column is
        ' never read, since the loop stops at ColumnCount - 2.
        Form_Glowna.DGW_ListaPlikowM.RowCount = strumien.ReadLine
        For wie = 0 To Form_Glowna.DGW_ListaPlikowM.RowCount - 1
            Dim wart() As String = strumien.ReadLine.Split("*"c)
            ' Columns are typed by index: 0 to 2, 5, 6, 9 and 16 upward keep the text, while 3, 4,
            ' 7, 8 and 10 to 15 are decimals. A field equal to the empty-cell token becomes
            ' Nothing in any column.
            For kol = 0 To Form_Glowna.DGW_ListaPlikowM.ColumnCount - 2
                If wart(kol) = StringTable.LookupText(10574) Then
                    Form_Glowna.DGW_ListaPlikowM.Item(kol, wie).Value = Nothing
                Else
                    If kol <= 2 Then Form_Glowna.DGW_ListaPlikowM.Item(kol, wie).Value = wart(kol)
                    If kol = 3 Or kol = 4 Then
                        ' The decimal parse has two fallbacks. If the full field fails, Val takes
                        ' the leading number from its first 9 characters and the result is parsed
                        ' again; if that fails too, only the first 6 characters are used. A third
                        ' failure propagates out of the method.
                        Try
                            Form_Glowna.DGW_ListaPlikowM.Item(kol, wie).Value = Decimal.Parse(wart(kol).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), System.Globalization.CultureInfo.InvariantCulture)
                        Catch ex As Exception
                            Try
                                wart(kol) = CStr(Val(Left(wart(kol), 9)))
                                Form_Glowna.DGW_ListaPlikowM.Item(kol, wie).Value = Decimal.Parse(wart(kol).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), System.Globalization.CultureInfo.InvariantCulture)
                            Catch ex2 As Exception
                                wart(kol) = CStr(Val(Left(wart(kol), 6)))
                                Form_Glowna.DGW_ListaPlikowM.Item(kol, wie).Value = Decimal.Parse(wart(kol).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), System.Globalization.CultureInfo.InvariantCulture)
                            End Try
                        End Try
                    End If
                    If kol = 5 Then Form_Glowna.DGW_ListaPlikowM.Item(kol, wie).Value = wart(kol)
                    If kol = 6 Then Form_Glowna.DGW_ListaPlikowM.Item(kol, wie).Value = wart(kol)
                    If kol = 7 Or kol = 8 Then
                        Try
                            Form_Glowna.DGW_ListaPlikowM.Item(kol, wie).Value = Decimal.Parse(wart(kol).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), System.Globalization.CultureInfo.InvariantCulture)
                        Catch ex As Exception
                            Try
                                wart(kol) = CStr(Val(Left(wart(kol), 9)))
                                Form_Glowna.DGW_ListaPlikowM.Item(kol, wie).Value = Decimal.Parse(wart(kol).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), System.Globalization.CultureInfo.InvariantCulture)
                            Catch ex2 As Exception
                                wart(kol) = CStr(Val(Left(wart(kol), 6)))
                                Form_Glowna.DGW_ListaPlikowM.Item(kol, wie).Value = Decimal.Parse(wart(kol).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), System.Globalization.CultureInfo.InvariantCulture)
                            End Try
                        End Try
                    End If
                    If kol = 9 Then Form_Glowna.DGW_ListaPlikowM.Item(kol, wie).Value = wart(kol)
                    If kol >= 10 And kol <= 15 Then
                        Try
                            Form_Glowna.DGW_ListaPlikowM.Item(kol, wie).Value = Decimal.Parse(wart(kol).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), System.Globalization.CultureInfo.InvariantCulture)
                        Catch ex As Exception
                            Try
                                wart(kol) = CStr(Val(Left(wart(kol), 9)))
                                Form_Glowna.DGW_ListaPlikowM.Item(kol, wie).Value = Decimal.Parse(wart(kol).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), System.Globalization.CultureInfo.InvariantCulture)
                            Catch ex2 As Exception
                                wart(kol) = CStr(Val(Left(wart(kol), 6)))
                                Form_Glowna.DGW_ListaPlikowM.Item(kol, wie).Value = Decimal.Parse(wart(kol).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), System.Globalization.CultureInfo.InvariantCulture)
                            End Try
                        End Try
                    End If
                    If kol >= 16 Then Form_Glowna.DGW_ListaPlikowM.Item(kol, wie).Value = wart(kol)
                End If
            Next
        Next
        strumien.Close()
    End Sub

    ''' Pobranie z pliku wewnętrznej listy plików
    Public Sub LoadInternalFileList(ByVal nazwa As String)
        Dim strumien As IO.StreamReader = New IO.StreamReader(nazwa)
        Dim linia As String = ""
        Dim kol As Integer = 1
        Dim wie As Integer = 1
        ' This section feeds DGW_ListaPlikowI with the same row format as the other list; for
        ' files below format 36, LoadFileListGrid reads this same section into its own grid.
        While linia <> StringTable.LookupText(106328)
            linia = strumien.ReadLine
            If linia Is Nothing Then strumien.Close() : Throw New IO.EndOfStreamException()
        End While
        Form_Glowna.DGW_ListaPlikowI.RowCount = strumien.ReadLine
        For wie = 0 To Form_Glowna.DGW_ListaPlikowI.RowCount - 1
            Dim wart() As String = strumien.ReadLine.Split("*"c)
            ' Same column typing as the other list: text columns are kept, numeric ones are parsed
            ' with the 9- and then 6-character Val retries, and the last column is skipped.
            For kol = 0 To Form_Glowna.DGW_ListaPlikowI.ColumnCount - 2
                If wart(kol) = StringTable.LookupText(10574) Then
                    Form_Glowna.DGW_ListaPlikowI.Item(kol, wie).Value = Nothing
                Else
                    If kol <= 2 Then Form_Glowna.DGW_ListaPlikowI.Item(kol, wie).Value = wart(kol)
                    If kol = 3 Or kol = 4 Then
                        Try
                            Form_Glowna.DGW_ListaPlikowI.Item(kol, wie).Value = Decimal.Parse(wart(kol).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), System.Globalization.CultureInfo.InvariantCulture)
                        Catch ex As Exception
                            Try
                                wart(kol) = CStr(Val(Left(wart(kol), 9)))
                                Form_Glowna.DGW_ListaPlikowI.Item(kol, wie).Value = Decimal.Parse(wart(kol).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), System.Globalization.CultureInfo.InvariantCulture)
                            Catch ex2 As Exception
                                wart(kol) = CStr(Val(Left(wart(kol), 6)))
                                Form_Glowna.DGW_ListaPlikowI.Item(kol, wie).Value = Decimal.Parse(wart(kol).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), System.Globalization.CultureInfo.InvariantCulture)
                            End Try
                        End Try
                    End If
                    If kol = 5 Then Form_Glowna.DGW_ListaPlikowI.Item(kol, wie).Value = wart(kol)
                    If kol = 6 Then Form_Glowna.DGW_ListaPlikowI.Item(kol, wie).Value = wart(kol)
                    If kol = 7 Or kol = 8 Then
                        Try
                            Form_Glowna.DGW_ListaPlikowI.Item(kol, wie).Value = Decimal.Parse(wart(kol).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), System.Globalization.CultureInfo.InvariantCulture)
                        Catch ex As Exception
                            Try
                                wart(kol) = CStr(Val(Left(wart(kol), 9)))
                                Form_Glowna.DGW_ListaPlikowI.Item(kol, wie).Value = Decimal.Parse(wart(kol).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), System.Globalization.CultureInfo.InvariantCulture)
                            Catch ex2 As Exception
                                wart(kol) = CStr(Val(Left(wart(kol), 6)))
                                Form_Glowna.DGW_ListaPlikowI.Item(kol, wie).Value = Decimal.Parse(wart(kol).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), System.Globalization.CultureInfo.InvariantCulture)
                            End Try
                        End Try
                    End If
                    If kol = 9 Then Form_Glowna.DGW_ListaPlikowI.Item(kol, wie).Value = wart(kol)
                    If kol >= 10 And kol <= 15 Then
                        Try
                            Form_Glowna.DGW_ListaPlikowI.Item(kol, wie).Value = Decimal.Parse(wart(kol).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), System.Globalization.CultureInfo.InvariantCulture)
                        Catch ex As Exception
                            Try
                                wart(kol) = CStr(Val(Left(wart(kol), 9)))
                                Form_Glowna.DGW_ListaPlikowI.Item(kol, wie).Value = Decimal.Parse(wart(kol).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), System.Globalization.CultureInfo.InvariantCulture)
                            Catch ex2 As Exception
                                wart(kol) = CStr(Val(Left(wart(kol), 6)))
                                Form_Glowna.DGW_ListaPlikowI.Item(kol, wie).Value = Decimal.Parse(wart(kol).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), System.Globalization.CultureInfo.InvariantCulture)
                            End Try
                        End Try
                    End If
                    If kol >= 16 Then Form_Glowna.DGW_ListaPlikowI.Item(kol, wie).Value = wart(kol)
                End If
            Next
        Next
        strumien.Close()
    End Sub

    ''' Pobranie z pliku ustawień zestawu i chwytu
    Public Sub LoadSettingsFile(ByVal nazwa As String)
        Dim strumien As IO.StreamReader = New IO.StreamReader(nazwa)
        Dim linia As String = ""
        While linia <> StringTable.LookupText(104764)
            linia = strumien.ReadLine
            If linia Is Nothing Then strumien.Close() : Throw New IO.EndOfStreamException()
        End While
        ' The first value is compared numerically with the Zestaw setting; any difference runs
        ' ButtonX_CO's click handler without asking.
        linia = strumien.ReadLine
        If CDbl(linia) <> My.Settings.Zestaw Then Form_Glowna.ButtonX_CO.PerformClick()
        ' The second value is a grip switch state, compared as text with the option. When it
        ' differs the user decides, and a reply of 1 adopts the file's value.
        linia = strumien.ReadLine
        If linia <> CStr(Form_Opcje.SB_ChwytNew.Value) Then
            Dim tmp1 As String = (If(CBool(linia), Messages.txtChwyt_B, Messages.txtChwyt_A))
            If SettingsFileWriter.ShowMessageDialog(Messages.txtInna_wartosc_chwytu, Messages.txtOstrzezenie, Messages.txtTak, Messages.txtNie, "", "!"c) = 1 Then Form_Opcje.SB_ChwytNew.Value = linia
        End If
        strumien.Close()
    End Sub

End Module
End Namespace
