' Both routines restore saved settings from a text file into Form_Glowna: one fills the controls
' ending in _i and one fills those ending in _m. Each scans for the line "[PARAMETRY FALCOWANIA]"
' and reads a count line after it. It then reads that many lines and splits only the first of them
' into whitespace tokens, which go to controls by position. IsImporting is True while the values
' are set and is cleared before the last selections. Any exception is swallowed after IsImporting
' is reset and the reader is closed, so controls set before the failure keep their new values.
Imports System.IO
Imports System.Drawing.Printing
Imports O2S.Components.PDFView4NET
Imports O2S.Components.PDFRender4NET

Namespace SettingsExport
Partial Friend Module SettingsFileWriter

    'WYELACZA FORMULARZE

    'ODCZYT PARAMETROW FALCOWANIA PO NAZWIE PLIKU
    Public Sub ImportPrimarySettings(ByVal filePath As String)
        ' Declared outside the Try so the Catch block can close it.
        Dim reader As StreamReader = Nothing
        Try

            'WCZYTANIE danych o arkuszu
            IsImporting = True
            reader = New StreamReader(filePath)
            Dim line As String = ""
            Dim lineIndex As Integer = 1

            'czy plik ma separator sekcji
            Dim plik_bez_separatora As Boolean = False
            ' EndOfStream is tested after each read, so a marker on the file's last line is still
            ' handled as a missing marker. An empty file is handled the same way.
            While line <> "[PARAMETRY FALCOWANIA]"
                line = reader.ReadLine()
                If reader.EndOfStream = True Then
                    'jesli plik bez separatora
                    plik_bez_separatora = True
                    ' The reader is closed before the delete, because the file cannot be removed
                    ' while this reader still has it open.
                    reader.Close()
                    If File.Exists(filePath) Then
                        File.Delete(filePath)
                    End If
                    WriteVersionFile()
                    Exit While
                End If
            End While

            'ODCZYTYWANIE parametru falcowania
            If plik_bez_separatora = True Then
                ' The path is reopened after WriteVersionFile, and its first line is skipped where
                ' the marker would be. If that line is the last one, the routine returns with
                ' nothing applied. If the file is gone, opening it throws into the Catch.
                reader = New StreamReader(filePath)
                line = reader.ReadLine()
                If reader.EndOfStream = True Then
                    reader.Close()
                    Exit Sub
                End If
            End If

            Dim lineCount As Integer = reader.ReadLine().Split()(0) 'odczyt liczby wierszy

            'odczyt wszystkie parametry
            Dim lines(lineCount) As String
            For lineIndex = 1 To lineCount
                lines(lineIndex) = reader.ReadLine()
            Next
            ' Split() with no arguments breaks on whitespace, and a double space yields an empty
            ' token that shifts every later index by one.
            Dim values As String() = lines(1).Split()

            ' Commas are turned into dots before the invariant parse, so "12,5" and "12.5" both
            ' give 12.5. A value outside the control's Minimum or Maximum throws, which skips
            ' every later field.
            Form_Glowna.NUD_HNetto_i.Value = Decimal.Parse(values(0).Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)
            Form_Glowna.NUD_VNetto_i.Value = Decimal.Parse(values(1).Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)
            ' Orientation is set only for "PP" or "LEFT". Any other token leaves the current
            ' rotation as it is.
            If values(2) = "PP" Then Form_Glowna.ButtonX_Obrot_0.PerformClick()
            If values(2) = "LEFT" Then Form_Glowna.ButtonX_Obrot_90.PerformClick()
            Form_Glowna.NUD_UzytkiKolumny.Value = Decimal.Parse(values(3).Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)
            Form_Glowna.NUD_UzytkiWiersze.Value = Decimal.Parse(values(4).Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)
            ' The token is compared with a Boolean by late conversion, so "True" and "False" work.
            ' A token that cannot convert throws into the outer Catch.
            If values(5) = True Then Form_Glowna.ChB_SpadyRowne_i.Checked = True
            If values(5) = False Then Form_Glowna.ChB_SpadyRowne_i.Checked = False
            Form_Glowna.SpacingInput.Value = Decimal.Parse(values(6).Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)
            Form_Glowna.NUD_Sp_i.Value = Decimal.Parse(values(7).Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)
            Form_Glowna.NUD_Sg_i.Value = Decimal.Parse(values(8).Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)
            Form_Glowna.NUD_Sd_i.Value = Decimal.Parse(values(9).Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)

            ' IsImporting is cleared here, so the mode and bleed clicks below run with the flag
            ' already off, unlike the values set above.
            IsImporting = False

            ' Codes 1 to 5 pick one of five modes. Any other code clicks none of them.
            If values(10) = 1 Then Form_Glowna.ButtonX_Jednostronny.PerformClick()
            If values(10) = 2 Then Form_Glowna.ButtonX_DwustronnyPelnyB.PerformClick()
            If values(10) = 3 Then Form_Glowna.ButtonX_DwustronnyPelnyC.PerformClick()
            If values(10) = 4 Then Form_Glowna.ButtonX_DwustronnyNiepelnyB.PerformClick()
            If values(10) = 5 Then Form_Glowna.ButtonX_DwustronnyNiepelnyC.PerformClick()
            ' The button is clicked once without a condition, and then its resulting Checked state
            ' is compared with token 11. A second click happens only when the two differ.
            Form_Glowna.ButtonX_SpadySymetryczne.PerformClick()
            Try
                ' A file with only 11 tokens throws IndexOutOfRange here, and the inner Catch then
                ' leaves the button unchecked.
                If values(11) = True And Form_Glowna.ButtonX_SpadySymetryczne.Checked = False Then Form_Glowna.ButtonX_SpadySymetryczne.PerformClick()
                If values(11) = False And Form_Glowna.ButtonX_SpadySymetryczne.Checked = True Then Form_Glowna.ButtonX_SpadySymetryczne.PerformClick()
            Catch ex As Exception
                Form_Glowna.ButtonX_SpadySymetryczne.Checked = False
            End Try
            reader.Close()
        Catch ex As Exception
            IsImporting = False
            If reader IsNot Nothing Then reader.Close()
        End Try
    End Sub

    'ODCZYT PARAMETROW FALCOWANIA PO NAZWIE PLIKU
    Public Sub ImportSecondarySettings(ByVal filePath As String)
        Dim reader As StreamReader = Nothing
        Try
            'WCZYTANIE danych o arkuszu
            IsImporting = True
            ' The marker scan, file removal and reopening below behave exactly as in
            ' ImportPrimarySettings.
            reader = New StreamReader(filePath)
            Dim line As String = ""
            Dim lineIndex As Integer = 1

            'czy plik ma separator sekcji
            Dim plik_bez_separatora As Boolean = False
            While line <> "[PARAMETRY FALCOWANIA]"
                line = reader.ReadLine()
                If reader.EndOfStream = True Then
                    'jesli plik bez separatora
                    plik_bez_separatora = True
                    reader.Close()
                    If File.Exists(filePath) Then
                        File.Delete(filePath)
                    End If
                    WriteVersionFile()
                    Exit While
                End If
            End While

            'ODCZYTYWANIE parametru falcowania
            If plik_bez_separatora = True Then
                reader = New StreamReader(filePath)
                line = reader.ReadLine()
                If reader.EndOfStream = True Then
                    reader.Close()
                    Exit Sub
                End If
            End If

            Dim lineCount As Integer = reader.ReadLine().Split()(0)
            Dim lines(lineCount) As String
            For lineIndex = 1 To lineCount
                lines(lineIndex) = reader.ReadLine()
            Next
            Dim values As String() = lines(1).Split()

            Form_Glowna.NUD_HNetto_m.Value = Decimal.Parse(values(0).Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)
            Form_Glowna.NUD_VNetto_m.Value = Decimal.Parse(values(1).Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)
            ' The spacing fields get the control values just set, converted to Single. A value out
            ' of range would already have thrown on the line above.
            Imposition.ImpositionHelper.SpacingE = System.Convert.ToSingle(Form_Glowna.NUD_HNetto_m.Value)
            Imposition.ImpositionHelper.SpacingF = System.Convert.ToSingle(Form_Glowna.NUD_VNetto_m.Value)
            If values(2) = True Then Form_Glowna.ChB_SpadyRowne_m.Checked = True
            If values(2) = False Then Form_Glowna.ChB_SpadyRowne_m.Checked = False
            Form_Glowna.NUD_Sz_m.Value = Decimal.Parse(values(3).Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)
            Form_Glowna.NUD_Sw_m.Value = Decimal.Parse(values(4).Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)
            Form_Glowna.NUD_Sg_m.Value = Decimal.Parse(values(5).Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)
            Form_Glowna.NUD_Sd_m.Value = Decimal.Parse(values(6).Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)
            ' Token 7 must be 2, 4, 8, 12 or 16. Other numbers select no count button.
            If values(7) = 2 Then Form_Glowna.ButtonX_2.PerformClick()
            If values(7) = 4 Then Form_Glowna.ButtonX_4.PerformClick()
            If values(7) = 8 Then Form_Glowna.ButtonX_8.PerformClick()
            If values(7) = 12 Then Form_Glowna.ButtonX_12.PerformClick()
            If values(7) = 16 Then Form_Glowna.ButtonX_16.PerformClick()
            ' Token 9 picks AWS1 to AWS8, token 10 picks AWSC1 to AWSC4 and token 11 picks one of
            ' nine binding items. Out-of-range codes leave those selections unchanged.
            If values(9) = 1 Then Form_Glowna.AWS1.RaiseClick()
            If values(9) = 2 Then Form_Glowna.AWS2.RaiseClick()
            If values(9) = 3 Then Form_Glowna.AWS3.RaiseClick()
            If values(9) = 4 Then Form_Glowna.AWS4.RaiseClick()
            If values(9) = 5 Then Form_Glowna.AWS5.RaiseClick()
            If values(9) = 6 Then Form_Glowna.AWS6.RaiseClick()
            If values(9) = 7 Then Form_Glowna.AWS7.RaiseClick()
            If values(9) = 8 Then Form_Glowna.AWS8.RaiseClick()
            If values(10) = 1 Then Form_Glowna.AWSC1.RaiseClick()
            If values(10) = 2 Then Form_Glowna.AWSC2.RaiseClick()
            If values(10) = 3 Then Form_Glowna.AWSC3.RaiseClick()
            If values(10) = 4 Then Form_Glowna.AWSC4.RaiseClick()
            If values(11) = 1 Then Form_Glowna.ButtonItem_KlejonaAOA.RaiseClick()
            If values(11) = 2 Then Form_Glowna.ButtonItem_ZeszytowaAWA.RaiseClick()
            If values(11) = 3 Then Form_Glowna.ButtonItem_SzytoKlejona.RaiseClick()
            If values(11) = 4 Then Form_Glowna.ButtonItem_KlejonaANA.RaiseClick()
            If values(11) = 5 Then Form_Glowna.ButtonItem_StronyPowielone.RaiseClick()
            If values(11) = 6 Then Form_Glowna.ButtonItem_KartyPowieloneK.RaiseClick()
            If values(11) = 7 Then Form_Glowna.ButtonItem_ZeszytowaANA.RaiseClick()
            If values(11) = 8 Then Form_Glowna.ButtonItem_KartyPowielone.RaiseClick()
            If values(11) = 9 Then Form_Glowna.ButtonItem_SzytoKlejonaCyfra.RaiseClick()

            IsImporting = False
            ' Token 8 is used last, after IsImporting is cleared. An index outside the item list
            ' throws into the Catch, so the reader is still closed.
            Form_Glowna.CBox_SchematFalcowania.SelectedIndex = values(8)
            reader.Close()
        Catch ex As Exception
            IsImporting = False
            If reader IsNot Nothing Then reader.Close()
        End Try
    End Sub
End Module
End Namespace
