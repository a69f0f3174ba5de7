' Three readers load marker settings from a text settings file into controls on the marker forms,
' and each one copies its enable switch onto a toggle on the main form. Each reader takes the same
' path. It scans lines until it finds a section header taken from the string table, reads a count
' line, reads that many record lines, then splits the first record on the separator and assigns
' its fields by position. If the header is never found, the file is deleted, a writer routine is
' called with False, and the file is reopened at its first line. Two extra entry points pass
' straight to the folding reader.
Imports System.IO

Namespace SettingsExport
Partial Module SettingsFileWriter

    Public Sub LoadCropMarkers(ByVal Pfile As String)
        Dim sr As New IO.StreamReader(Pfile)
        Try
        Dim linia As String = ""
        Dim i As Integer = 1
        Dim zm_flaga As Boolean = False

        ' EndOfStream is checked right after each read, so the scan takes the missing-header
        ' branch as soon as the last line has been read, even when that last line is the header
        ' itself.
        Do Until linia = Resources2.StringTable.LookupText(191818)
            linia = sr.ReadLine
            If sr.EndOfStream Then
                zm_flaga = True
                sr.Close()
                ' The reader is closed before the delete so the file is not held open. The writer
                ' called next must create Pfile again, because Pfile is reopened straight after.
                If File.Exists(Pfile) Then File.Delete(Pfile)
                EnsureTertiarySettingsFiles(False)
                Exit Do
            End If
        Loop
        If zm_flaga Then
            ' The reopened reader starts at the first line, which is read and skipped as the
            ' header. A file holding only that line ends the method with nothing loaded.
            sr = New IO.StreamReader(Pfile)
            linia = sr.ReadLine
            If sr.EndOfStream Then
                sr.Close()
                Exit Sub 'Jezeli w pliku jest sama flaga
            End If
        End If
        ' Field 0 of this line is the record count. The array is sized count plus one and filled
        ' from index 1, so index 0 stays unused; for example, a count of 2 reads the next two
        ' lines into dane(1) and dane(2). Only dane(1) is used below.
        Dim linia_dane() As String = Split(sr.ReadLine, Resources2.StringTable.LookupText(10574)) 'Pobiera liczbe znacznikow
        Dim ilość_znaczników As Integer = CInt(linia_dane(0))
        Dim dane(ilość_znaczników) As String
        For i = 1 To ilość_znaczników 'Odczytuje dane poszczegolnych znacznikow
            dane(i) = sr.ReadLine()
        Next
        'Odczytywanie
        Dim dane_crop() As String = Split(dane(1), Resources2.StringTable.LookupText(10574))
        ' A text substitution from the string table runs before the number is parsed with the
        ' invariant culture, so the stored value parses the same under any regional settings.
        My.Forms.Znaczniki_Crop.nud_CropTrimBox.Value = Decimal.Parse(dane_crop(0).Replace(Resources2.StringTable.LookupText(16998), Resources2.StringTable.LookupText(17332)), Globalization.CultureInfo.InvariantCulture)
        My.Forms.Znaczniki_Crop.sb_CROP.Value = CBool(dane_crop(1))
        ' The main-form toggle takes the switch state just loaded, so the two stay in step.
        My.Forms.Form_Glowna.ButtonX_ZnacznikiCrop.Checked = My.Forms.Znaczniki_Crop.sb_CROP.Value
        Finally
            ' The reader is closed on every exit, including the early Exit Sub and any parse or
            ' conversion failure.
            sr.Close()
        End Try
    End Sub
    Public Sub LoadReductionMarkers(ByVal Pfile As String)
        Dim sr As New IO.StreamReader(Pfile)
        Try
        Dim linia As String = ""
        Dim i As Integer = 1
        Dim zm_flaga As Boolean = False

        Do Until linia = Resources2.StringTable.LookupText(192048)
            linia = sr.ReadLine
            If sr.EndOfStream Then
                zm_flaga = True
                sr.Close()
                If File.Exists(Pfile) Then File.Delete(Pfile)
                WriteVersionFilesAndCopyDefaults(False)
                Exit Do
            End If
        Loop
        If zm_flaga Then
            sr = New IO.StreamReader(Pfile)
            linia = sr.ReadLine
            If sr.EndOfStream Then
                sr.Close()
                Exit Sub 'Jezeli w pliku jest sama flaga
            End If
        End If
        Dim linia_dane() As String = Split(sr.ReadLine, Resources2.StringTable.LookupText(10574)) 'Pobiera liczbe znacznikow
        Dim ilość_znaczników As Integer = CInt(linia_dane(0))
        Dim dane(ilość_znaczników) As String
        For i = 1 To ilość_znaczników 'Odczytuje dane poszczegolnych znacznikow
            dane(i) = sr.ReadLine()
        Next
        'Odczytywanie
        Dim dane_redukcja() As String = Split(dane(1), Resources2.StringTable.LookupText(10574))
        ' The fields come in this order: a switch, three decimals, the enable switch at index 4,
        ' then an optional switch at index 5.
        My.Forms.Znaczniki_Redukcja.SB_RedukcjaMetodaReczna.Value = CBool(dane_redukcja(0))
        My.Forms.Znaczniki_Redukcja.nud_RedukcjaReczna.Value = Decimal.Parse(dane_redukcja(1).Replace(Resources2.StringTable.LookupText(16998), Resources2.StringTable.LookupText(17332)), Globalization.CultureInfo.InvariantCulture)
        My.Forms.Znaczniki_Redukcja.nud_RedukcjaGrubosc.Value = Decimal.Parse(dane_redukcja(2).Replace(Resources2.StringTable.LookupText(16998), Resources2.StringTable.LookupText(17332)), Globalization.CultureInfo.InvariantCulture)
        My.Forms.Znaczniki_Redukcja.nud_RedukcjaJakosc.Value = Decimal.Parse(dane_redukcja(3).Replace(Resources2.StringTable.LookupText(16998), Resources2.StringTable.LookupText(17332)), Globalization.CultureInfo.InvariantCulture)
        My.Forms.Znaczniki_Redukcja.sb_REDUKCJA.Value = CBool(dane_redukcja(4))
        My.Forms.Form_Glowna.ButtonX_ZnacznikiRedukcja.Checked = My.Forms.Znaczniki_Redukcja.sb_REDUKCJA.Value
        ' A record with only five fields makes index 5 throw, and text that CBool cannot convert
        ' also throws. In either case the catch sets sb_MetodaKadrowanie to True.
        Try
            My.Forms.Znaczniki_Redukcja.sb_MetodaKadrowanie.Value = CBool(dane_redukcja(5))
        Catch ex As Exception
            My.Forms.Znaczniki_Redukcja.sb_MetodaKadrowanie.Value = True
        End Try

        Finally
            sr.Close()
        End Try
    End Sub
    Public Sub LoadFoldMarkers(ByVal Pfile As String)
        Dim sr As New IO.StreamReader(Pfile)
        Try
        Dim linia As String = ""
        Dim i As Integer = 1
        Dim zm_flaga As Boolean = False

        Do Until linia = Resources2.StringTable.LookupText(191148)
            linia = sr.ReadLine
            If sr.EndOfStream Then
                zm_flaga = True
                sr.Close()
                If File.Exists(Pfile) Then File.Delete(Pfile)
                EnsureSettingsFiles(False)
                Exit Do
            End If
        Loop
        If zm_flaga Then
            sr = New IO.StreamReader(Pfile)
            linia = sr.ReadLine
            If sr.EndOfStream Then
                sr.Close()
                Exit Sub 'Jezeli w pliku jest sama flaga
            End If
        End If
        Dim linia_dane() As String = Split(sr.ReadLine, Resources2.StringTable.LookupText(10574)) 'Pobiera liczbe znacznikow
        Dim ilość_znaczników As Integer = CInt(linia_dane(0))
        Dim dane(ilość_znaczników) As String
        For i = 1 To ilość_znaczników 'Odczytuje dane poszczegolnych znacznikow
            dane(i) = sr.ReadLine()
        Next
        'Odczytywanie
        Dim dane_zgięciePrzehylnia() As String = Split(dane(1), Resources2.StringTable.LookupText(10574))
        ' The fields come in this order: two decimals, the zFK_Spot flag, four integers for zFK_C,
        ' zFK_K, zFK_M and zFK_Y, the spot name, the tint, and the enable switch at index 9.
        My.Forms.Znaczniki_Falcowanie.nud_ZnacznikFalcowanieDlugosc.Value = Decimal.Parse(dane_zgięciePrzehylnia(0).Replace(Resources2.StringTable.LookupText(16998), Resources2.StringTable.LookupText(17332)), Globalization.CultureInfo.InvariantCulture)
        My.Forms.Znaczniki_Falcowanie.nud_ZnacznikFalcowanieGrubosc.Value = Decimal.Parse(dane_zgięciePrzehylnia(1).Replace(Resources2.StringTable.LookupText(16998), Resources2.StringTable.LookupText(17332)), Globalization.CultureInfo.InvariantCulture)
        My.Forms.Znaczniki_Falcowanie.zFK_Spot = CBool(dane_zgięciePrzehylnia(2))
        My.Forms.Znaczniki_Falcowanie.zFK_C = CInt(dane_zgięciePrzehylnia(3))
        My.Forms.Znaczniki_Falcowanie.zFK_K = CInt(dane_zgięciePrzehylnia(4))
        My.Forms.Znaczniki_Falcowanie.zFK_M = CInt(dane_zgięciePrzehylnia(5))
        My.Forms.Znaczniki_Falcowanie.zFK_Y = CInt(dane_zgięciePrzehylnia(6))
        ' One stored text sequence is turned back into the field separator, so a name can hold the
        ' separator without splitting the record.
        My.Forms.Znaczniki_Falcowanie.zFK_SpotName = dane_zgięciePrzehylnia(7).Replace(Resources2.StringTable.LookupText(17196), Resources2.StringTable.LookupText(10574))
        ' One stored name value is swapped for another from the string table.
        If My.Forms.Znaczniki_Falcowanie.zFK_SpotName = Resources2.StringTable.LookupText(17250) Then My.Forms.Znaczniki_Falcowanie.zFK_SpotName = Resources2.StringTable.LookupText(16958)
        ' CByte throws an OverflowException for tint text outside 0 to 255.
        My.Forms.Znaczniki_Falcowanie.zFK_SpotTinta = CByte(dane_zgięciePrzehylnia(8))
        My.Forms.Znaczniki_Falcowanie.sb_FALCOWANIE.Value = CBool(dane_zgięciePrzehylnia(9))
        My.Forms.Form_Glowna.ButtonX_ZnacznikiFalcowanie.Checked = My.Forms.Znaczniki_Falcowanie.sb_FALCOWANIE.Value
        Finally
            sr.Close()
        End Try
    End Sub
    ' The start-up load and the job-file load read the folding-mark section written by
    ' SaveFoldingSettingsFile under these names.
    Public Sub LoadFoldSettings(ByVal Pfile As String)
        LoadFoldMarkers(Pfile)
    End Sub
    Public Sub LoadFoldingSettings(ByVal Pfile As String)
        LoadFoldMarkers(Pfile)
    End Sub
End Module
End Namespace
