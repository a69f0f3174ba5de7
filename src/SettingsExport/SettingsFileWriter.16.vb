' Reads marker-delimited settings blocks from a text file into the margin and die-cut option
' forms, and writes the die-cut block back out. Each loader reads line by line until it finds its
' block's marker. If the file ends first, it deletes the file, calls a writer routine and reopens
' the same path. After the marker, the first field of the next line gives a row count n, and the
' next n lines are buffered and split into fields for form controls. SaveSettings3 opens the
' target file and hands the writer to WriteSettings, which writes the marker, a version line and
' six rows in the order LoadCropSettings reads them.
Imports System.Globalization

Imports System.IO

Namespace SettingsExport
Partial Module SettingsFileWriter


    ''' <summary>
    ''' The reader is opened before Try, so a missing or locked file throws to the caller without
    ''' reaching Finally.
    ''' </summary>
    Sub LoadMarginSettings(ByVal path As String)
        'Odczyt ustawien dla Marginesy
        Dim sr As StreamReader = New StreamReader(path)
        Dim line As String = ""
        Dim counter As Integer = 1
        Dim reset As Boolean = False
        Try
        ' On exit, line holds the marker and the reader is positioned at the count line.
        While line <> Resources2.StringTable.LookupText(196066)
            line = sr.ReadLine()
            ' EndOfStream turns True right after the last line is read, so reaching the final line
            ' takes the reset path, whether or not that line is the marker.
            If sr.EndOfStream = True Then
                reset = True
                ' The reader must be closed before Delete, because deleting a file that is still
                ' open fails.
                sr.Close()
                If System.IO.File.Exists(path) = True Then
                    System.IO.File.Delete(path)
                End If
                ' The same path is reopened below, so this call must leave a file there or the
                ' StreamReader constructor throws.
                WriteBasicSettings(False)
                Exit While
            End If
        End While
        If reset = True Then
            sr = New StreamReader(path)
            ' Only the first line of the new file is skipped before the count line; a file with
            ' nothing after that line ends the load with no form changes.
            line = sr.ReadLine()
            If sr.EndOfStream = True Then
                sr.Close()
                Exit Sub
            End If
        End If
        ' Split with no arguments splits on whitespace, and the first token is converted
        ' implicitly to Integer, so a non-numeric token throws.
        Dim n As Integer = sr.ReadLine().Split()(0)
        ' tablica has n+1 slots: index 0 stays unused and rows go in 1 to n, so n of 0 fails when
        ' tablica(1) is split.
        Dim tablica(n) As String

        For counter = 1 To n Step 1
            tablica(counter) = sr.ReadLine()
        Next

        'WSTAWIENIE DO FORMY
        Dim temp() As String

        'MARGINESY
        temp = tablica(1).Split()
        ' One string is replaced by another before parsing with the invariant culture, so the
        ' value reads the same under any user locale.
        My.Forms.Znaczniki_Marginesy.nud_OdstepDodatkowy.Value = Decimal.Parse(temp(0).Replace(Resources2.StringTable.LookupText(16998), Resources2.StringTable.LookupText(17332)), System.Globalization.CultureInfo.InvariantCulture)
        ' CBool, CInt and CByte use the current culture and throw on text they cannot convert; a
        ' row with fewer than 11 fields throws IndexOutOfRange.
        My.Forms.Znaczniki_Marginesy.sb_DodajAple.Value = CBool(temp(1))
        My.Forms.Znaczniki_Marginesy.kaSpot = CBool(temp(2))
        My.Forms.Znaczniki_Marginesy.kaC = CInt(temp(3))
        My.Forms.Znaczniki_Marginesy.kaK = CInt(temp(4))
        My.Forms.Znaczniki_Marginesy.kaM = CInt(temp(5))
        My.Forms.Znaczniki_Marginesy.kaY = CInt(temp(6))
        My.Forms.Znaczniki_Marginesy.sb_Spad_Zewnetrzne.Value = CBool(temp(7))
        ' Reverses the substitution WriteSettings applies to spot names, restoring separator text
        ' inside the name.
        My.Forms.Znaczniki_Marginesy.kaSpotName = temp(8).Replace(Resources2.StringTable.LookupText(17196), Resources2.StringTable.LookupText(10574))
        If My.Forms.Znaczniki_Marginesy.kaSpotName = Resources2.StringTable.LookupText(17250) Then My.Forms.Znaczniki_Marginesy.kaSpotName = Resources2.StringTable.LookupText(16958)
        My.Forms.Znaczniki_Marginesy.kaSpotTinta = CByte(temp(9))

        My.Forms.Znaczniki_Marginesy.sb_MARGINESY.Value = CBool(temp(10))
        ' The main form's button mirrors the margin switch.
        My.Forms.Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = My.Forms.Znaczniki_Marginesy.sb_MARGINESY.Value
        'END MARGINESY
        Finally
            ' Runs on success and on exception, including after the reset path has closed and
            ' replaced sr.
            sr.Close()
        End Try
    End Sub

    Sub LoadCropSettings(ByVal path As String)
        Dim sr As StreamReader = New StreamReader(path)
        Dim line As String = ""
        Dim counter As Integer = 1
        Dim reset As Boolean = False
        Try
        ' Same scan-and-reset flow as LoadMarginSettings, looking for the marker that
        ' WriteSettings writes first and recreating the file with WriteFullSettings(False).
        While line <> Resources2.StringTable.LookupText(195686)
            line = sr.ReadLine()
            If sr.EndOfStream = True Then
                reset = True
                sr.Close()
                If System.IO.File.Exists(path) = True Then
                    System.IO.File.Delete(path)
                End If
                WriteFullSettings(False)
                Exit While
            End If
        End While
        If reset = True Then
            sr = New StreamReader(path)
            line = sr.ReadLine()
            If sr.EndOfStream = True Then
                sr.Close()
                Exit Sub
            End If
        End If
        ' Fields here are split on the separator string that WriteSettings places between values,
        ' not on whitespace.
        Dim n As Integer = Split(sr.ReadLine(), Resources2.StringTable.LookupText(10574))(0)
        ' Rows 1 to 6 are read below, so a count under 6 throws IndexOutOfRange.
        Dim tablica(n) As String

        For counter = 1 To n Step 1
            tablica(counter) = sr.ReadLine()
        Next

        'WSTAWIENIE DO FORMY
        Dim temp() As String

        'WYCINKA
        temp = Split(tablica(1), Resources2.StringTable.LookupText(10574))
        ' tablica(1) to tablica(6) hold, in order, the six rows that WriteSettings writes after
        ' its version line.
        My.Forms.Znaczniki_Wycinka.NUD_WycinkaPionowa.Value = CDec(temp(0))
        My.Forms.Znaczniki_Wycinka.sb_ZaznaczSrodekWycinkiPionowej.Value = CBool(temp(1))
        My.Forms.Znaczniki_Wycinka.sb_DodajPasekKalibracyjny.Value = CBool(temp(2))

        temp = Split(tablica(2), Resources2.StringTable.LookupText(10574))
        My.Forms.Znaczniki_Wycinka.nud_WycinkaPozioma.Value = CDec(temp(0))
        My.Forms.Znaczniki_Wycinka.sb_ZaznaczSrodekWycinkiPoziomej.Value = CBool(temp(1))

        temp = Split(tablica(3), Resources2.StringTable.LookupText(10574))
        ' Only this field is parsed with the invariant culture, matching the invariant ToString
        ' used on write; the other numbers go through CDec with the current culture.
        My.Forms.Znaczniki_Wycinka.nud_WycinkaZnacznikiGrubosc.Value = Decimal.Parse(temp(0).Replace(Resources2.StringTable.LookupText(16998), Resources2.StringTable.LookupText(17332)), System.Globalization.CultureInfo.InvariantCulture)
        My.Forms.Znaczniki_Wycinka.sb_ZnacznikPoleZadruku.Value = CBool(temp(1))
        My.Forms.Znaczniki_Wycinka.nud_WycinkaZnacznikiDlugosc.Value = CDec(temp(2))

        temp = Split(tablica(4), Resources2.StringTable.LookupText(10574))
        My.Forms.Znaczniki_Wycinka.zwSpot = CBool(temp(0))
        My.Forms.Znaczniki_Wycinka.zwC = CInt(temp(1))
        My.Forms.Znaczniki_Wycinka.zwK = CInt(temp(2))
        My.Forms.Znaczniki_Wycinka.zwM = CInt(temp(3))
        My.Forms.Znaczniki_Wycinka.zwY = CInt(temp(4))
        My.Forms.Znaczniki_Wycinka.zwSpotName = temp(5).Replace(Resources2.StringTable.LookupText(17196), Resources2.StringTable.LookupText(10574))
        If My.Forms.Znaczniki_Wycinka.zwSpotName = Resources2.StringTable.LookupText(17250) Then My.Forms.Znaczniki_Wycinka.zwSpotName = Resources2.StringTable.LookupText(16958)
        My.Forms.Znaczniki_Wycinka.zwSpotTinta = CByte(temp(6))

        'Kontrola - jak źle dobrany rozmiar pasków do wycinki i wypusku
        Dim wymiaryKalibracji As Single = CSng(Split(tablica(5), Resources2.StringTable.LookupText(10574))(0))
        If My.Forms.Znaczniki_Wycinka.sb_DodajPasekKalibracyjny.Value = True Then
            ' The strip is turned off only when it is on and the rounded SheetLeftMm times 0.35278
            ' exceeds both the saved row-5 value and the vertical cut width; for example,
            ' SheetLeftMm 100 gives 35.3, so a saved 30 and a width of 20 switch it off, while a
            ' width of 40 keeps it.
            If Math.Round(Imposition.ImpositionHelper.SheetLeftMm * 0.35278, 1) > wymiaryKalibracji Then
                If Math.Round(Imposition.ImpositionHelper.SheetLeftMm * 0.35278, 1) > My.Forms.Znaczniki_Wycinka.NUD_WycinkaPionowa.Value Then
                    My.Forms.Znaczniki_Wycinka.sb_DodajPasekKalibracyjny.Value = False
                End If
            End If
        End If

        'END WYCINKA

        temp = Split(tablica(6), Resources2.StringTable.LookupText(10574))
        ' The last row restores the die-cut switch, and the main form's button is set to match.
        My.Forms.Znaczniki_Wycinka.sb_WYCINKA.Value = CBool(temp(0))
        My.Forms.Form_Glowna.ButtonX_ZnacznikiWycinka.Checked = My.Forms.Znaczniki_Wycinka.sb_WYCINKA.Value
        Finally
            sr.Close()
        End Try
    End Sub

    Sub SaveSettings3(ByVal nr As Integer, ByVal NewVersion As Boolean)

        ' With NewVersion True, nr is placed between a prefix and a suffix to build a numbered
        ' file name; otherwise a fixed name is used.
        Dim temppath As String = BasePath & Resources2.StringTable.LookupText(183232)
        If NewVersion = True Then

            temppath = BasePath & Resources2.StringTable.LookupText(183190) & CStr(nr) & Resources2.StringTable.LookupText(182590)
        End If
        'Zapis ustawien do pliku
        Dim sw As StreamWriter = New StreamWriter(temppath)

        ' The writer is created before Try, so failing to open temppath throws to the caller
        ' instead of showing the dialog.
        Try
            Cursor.Current = Cursors.WaitCursor

            WriteSettings(sw)
            sw.Close()
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            ' On a write failure, the writer is closed and a dialog is shown, and the exception
            ' goes no further, so the caller carries on as after a normal return.
            sw.Close()
            ShowMessageDialog(Impozycjoner.Messages.txtNie_mozna_zapisac_ustawien_do_pliku & Resources2.StringTable.LookupText(197178), Impozycjoner.Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "!"c)
        End Try

    End Sub

    ''' <summary>
    ''' The caller owns sw and closes it after this returns.
    ''' </summary>
    Sub WriteSettings(ByVal sw As StreamWriter)

        sw.WriteLine(Resources2.StringTable.LookupText(195686))
        ' Major and minor application version numbers are joined by the field separator.
        sw.WriteLine(Resources2.StringTable.LookupText(195716) & My.Application.Info.Version.Major & Resources2.StringTable.LookupText(10574) & My.Application.Info.Version.Minor)

        'WYCINKA
        sw.WriteLine(My.Forms.Znaczniki_Wycinka.NUD_WycinkaPionowa.Value & Resources2.StringTable.LookupText(10574) & My.Forms.Znaczniki_Wycinka.sb_ZaznaczSrodekWycinkiPionowej.Value & Resources2.StringTable.LookupText(10574) & My.Forms.Znaczniki_Wycinka.sb_DodajPasekKalibracyjny.Value)
        sw.WriteLine(My.Forms.Znaczniki_Wycinka.nud_WycinkaPozioma.Value & Resources2.StringTable.LookupText(10574) & My.Forms.Znaczniki_Wycinka.sb_ZaznaczSrodekWycinkiPoziomej.Value)
        ' Only the first value uses invariant formatting; the rest use current-culture conversion,
        ' which LoadCropSettings reverses with CDec and CBool.
        sw.WriteLine(My.Forms.Znaczniki_Wycinka.nud_WycinkaZnacznikiGrubosc.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & Resources2.StringTable.LookupText(10574) & My.Forms.Znaczniki_Wycinka.sb_ZnacznikPoleZadruku.Value & Resources2.StringTable.LookupText(10574) & My.Forms.Znaczniki_Wycinka.nud_WycinkaZnacznikiDlugosc.Value)

        ' The spot name has separators substituted so it stays one field; the next lines write the
        ' rounded left and right sheet values, which LoadCropSettings reads as row 5, and then the
        ' button state, read as row 6.
        sw.WriteLine(My.Forms.Znaczniki_Wycinka.zwSpot & Resources2.StringTable.LookupText(10574) & My.Forms.Znaczniki_Wycinka.zwC & Resources2.StringTable.LookupText(10574) & My.Forms.Znaczniki_Wycinka.zwK & Resources2.StringTable.LookupText(10574) & My.Forms.Znaczniki_Wycinka.zwM & Resources2.StringTable.LookupText(10574) & My.Forms.Znaczniki_Wycinka.zwY & Resources2.StringTable.LookupText(10574) & My.Forms.Znaczniki_Wycinka.zwSpotName.Replace(Resources2.StringTable.LookupText(10574), Resources2.StringTable.LookupText(17196)) & Resources2.StringTable.LookupText(10574) & My.Forms.Znaczniki_Wycinka.zwSpotTinta)
        'Kontrola - jak źle dobrany rozmiar pasków do wycinki i wypusku
        sw.WriteLine(Math.Round(Imposition.ImpositionHelper.SheetLeftMm * 0.35278, 1) & Resources2.StringTable.LookupText(10574) & Math.Round(Imposition.ImpositionHelper.SheetRightMm * 0.35278, 1))
        'END WYCINKA

        sw.WriteLine(My.Forms.Form_Glowna.ButtonX_ZnacznikiWycinka.Checked)

    End Sub

End Module
End Namespace
