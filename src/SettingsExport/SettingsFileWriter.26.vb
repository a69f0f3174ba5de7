' Loads saved option values from a plain-text settings file into controls and fields of several
' application forms. Each of the three loaders scans forward to its own section-header line, reads
' a count line, reads that many following lines into a 1-based array and copies the entries onto a
' form. Trailing entries that older files may lack fall back to defaults through Try/Catch blocks.
' Each loader closes its reader in a Finally block, including on the early exits.
Imports System.IO

Namespace SettingsExport
Partial Module SettingsFileWriter

    Sub LoadExtraOptions(ByVal filePath As String)
        Dim reader As New StreamReader(filePath)
        Try
        Dim line As String = ""
        Dim index As Integer = 1

        ' Searches for the header line. EndOfStream is tested after each ReadLine, so a missing
        ' header, or a header on the last line with nothing after it, ends the method without
        ' touching the form.
        Do While line <> My.Resources.Dodatkowe_opcje_quiet_mode
            line = reader.ReadLine()
            If reader.EndOfStream = True Then
                reader.Close()
                Exit Sub
            End If
        Loop

        ' The count is the first space-separated token of the line after the header and is
        ' converted to Integer implicitly, so a line such as "18 x" gives 18.
        Dim tabsize As Integer = reader.ReadLine.Split()(0)
        ' The array bound is tabsize, giving tabsize + 1 slots. Slot 0 stays unused so that tab(n)
        ' holds the nth line after the count.
        Dim tab(tabsize) As String
        For index = 1 To tabsize
            ' ReadLine returns Nothing once the stream is exhausted, so a count larger than the
            ' remaining lines leaves Nothing entries rather than throwing.
            tab(index) = reader.ReadLine()
        Next

        My.Forms.Dodatkowe_Opcje.tb_Obracacz.Text = tab(1)
        My.Forms.Dodatkowe_Opcje.tb_Skalowacz.Text = tab(2)
        My.Forms.Dodatkowe_Opcje.tb_Spadododawacz.Text = tab(3)

        My.Forms.Dodatkowe_Opcje.tb_Wydzielacz_Wydzielone.Text = tab(4)
        My.Forms.Dodatkowe_Opcje.tb_Wydzielacz_PoWydzieleniu.Text = tab(5)
        My.Forms.Dodatkowe_Opcje.tb_Wydzielacz_Okladka.Text = tab(6)
        My.Forms.Dodatkowe_Opcje.tb_Wydzielacz_Wklad.Text = tab(7)
        My.Forms.Dodatkowe_Opcje.tb_Wydzielacz_Parzyste.Text = tab(8)
        My.Forms.Dodatkowe_Opcje.tb_Wydzielacz_Nieparzyste.Text = tab(9)

        My.Forms.Dodatkowe_Opcje.tb_Tasowacz.Text = tab(10)
        My.Forms.Dodatkowe_Opcje.tb_Nakladacz.Text = tab(11)
        My.Forms.Dodatkowe_Opcje.tb_Falcownica.Text = tab(12)
        My.Forms.Dodatkowe_Opcje.tb_Przekladacz.Text = tab(13)
        My.Forms.Dodatkowe_Opcje.tb_Scalony.Text = tab(14)
        My.Forms.Dodatkowe_Opcje.tb_Wypelniacz.Text = tab(15)
        My.Forms.Dodatkowe_Opcje.tb_Ploterownica.Text = tab(16)

        ' Files written with fewer entries have no slot 17. With a count of 16, tab(17) is out of
        ' range and the resource default is used instead; tab(18) is handled the same way below.
        Try
            My.Forms.Dodatkowe_Opcje.tb_Oczkowator.Text = tab(17)
        Catch ex As Exception
            My.Forms.Dodatkowe_Opcje.tb_Oczkowator.Text = My.Resources.Dodatkowe_opcje_termo
        End Try

        Try
            My.Forms.Dodatkowe_Opcje.tb_Powielacz.Text = tab(18)
        Catch ex As Exception
            My.Forms.Dodatkowe_Opcje.tb_Powielacz.Text = My.Resources.Dodatkowe_opcje_ts
        End Try

        Finally
            reader.Close()
        End Try
    End Sub
    Sub LoadFormOptions(ByVal filePath As String)
        Dim reader As New StreamReader(filePath)
        Try
        Dim line As String = ""
        Dim lineCount As Integer = 1
        Dim P_w As Integer = 1

        Do While line <> My.Resources.ustawienia_pozostale
            line = reader.ReadLine()
            If reader.EndOfStream = True Then
                reader.Close()
                Exit Sub
            End If
        Loop

        ' The count line here is ';'-separated. Field 0 is the line count, and fields 1 and 2
        ' together form a format number.
        Dim tmp As String() = reader.ReadLine.Split(";"c)

        lineCount = tmp(0)
        Dim formatVersion As Integer = 0
        Try
            ' The two fields are concatenated as strings and then converted, so "3;4" after the
            ' count yields 34. A line with fewer than three fields throws, and 33 is assumed.
            formatVersion = tmp(1) & tmp(2)
        Catch ex As Exception
            formatVersion = 33
        End Try
        Dim tabsize As Integer = lineCount
        Dim tab(tabsize) As String
        For P_w = 1 To tabsize
            tab(P_w) = reader.ReadLine
        Next


        Dim tmf As String() = tab(1).Split(";"c)

        ' Comparing the string entry with True converts the string to Boolean, so "True" and
        ' "False" map to switch states. A value that cannot convert throws and is not caught here.
        My.Forms.Form_Opcje.SB_Aktualizacje.Value = tmf(0) = True
        My.Forms.Form_Opcje.SB_zmiana_rozmiaru.Value = tmf(1) = True
        My.Forms.Form_Opcje.SB_fraza.Value = tmf(2) = True
        My.Forms.Form_Opcje.SB_DodakowyObrot.Value = tmf(3) = True
        My.Forms.Form_Opcje.SB_ZapisujUstawienia.Value = tmf(4) = True
        My.Forms.Form_Opcje.SB_Nadpisuj.Value = tmf(5) = True
        My.Forms.Form_Opcje.SB_ChwytNew.Value = tmf(6) = True
        My.Forms.Form_Opcje.SB_KreatorRoznicaRozmiarow.Value = tmf(7) = True
        ' CDec parses with the current culture, unlike the cut-mark values below.
        My.Forms.Form_Opcje.NUD_RoznicaRozmiarow.Value = CDec(tmf(8))
        My.Forms.Form_Opcje.NUD_Odstep12.Value = CDec(tmf(9))
        My.Forms.Form_Opcje.SB_ObliczAutomatycznie.Value = tmf(10) = True
        My.Forms.Form_Opcje.SB_RozdzielczoscWPliku.Value = tmf(11) = True
        My.Forms.Form_Opcje.II_Rozdzielczosc.Value = tmf(12)
        Try
            My.Forms.Form_Opcje.SB_Ukryj.Value = tmf(13) = True
        Catch ex As Exception
            My.Forms.Form_Opcje.SB_Ukryj.Value = False
        End Try
        Dim tmcc As String() = tab(2).Split(";"c)
        ' Commas are replaced with dots before an invariant-culture parse, so both "1,5" and "1.5"
        ' give 1.5.
        My.Forms.Form_Opcje.ZnacznikiCieciaOdleglosc.Value = Decimal.Parse(tmcc(0).Replace(",", "."),
                                                                   System.Globalization.CultureInfo.InvariantCulture)
        My.Forms.Form_Opcje.ZnacznikiCieciaGrubosc.Value = Decimal.Parse(tmcc(1).Replace(",", "."),
                                                                System.Globalization.CultureInfo.InvariantCulture)
        My.Forms.Form_Opcje.zcSpot = tmcc(2)
        My.Forms.Form_Opcje.zcC = tmcc(3)
        My.Forms.Form_Opcje.zcK = tmcc(4)
        My.Forms.Form_Opcje.zcM = tmcc(5)
        My.Forms.Form_Opcje.zcY = tmcc(6)
        ' "(None)" is stored as an empty name, and the literal "Wszystkie kolory" is normalised to
        ' "All".
        My.Forms.Form_Opcje.zcName = tmcc(7).Replace("(None)", "")
        If My.Forms.Form_Opcje.zcName = "Wszystkie kolory" Then My.Forms.Form_Opcje.zcName = "All"
        My.Forms.Form_Opcje.zcTinta = tmcc(8)
        My.Forms.Form_Opcje.SB_KreatorDodajZnacznikiCiecia.Value = tmcc(9)
        ' This call comes after all the cut-mark fields above have been assigned from the file.
        My.Forms.Form_Glowna.Wyrownaj_ustawienia_na_arkuszach(Imposition.ImpositionHelper.ActiveSheetColumn)

        My.Forms.Form_Opcje.TextBoxX_Tytul.Text = tab(3)
        My.Forms.Form_Opcje.TextBoxX_Autor.Text = tab(4)
        My.Forms.Form_Opcje.TextBoxX_Temat.Text = tab(5)
        My.Forms.Form_Opcje.TextBoxX_Keywords.Text = tab(6)
        Try
            My.Forms.Form_Opcje.SwitchButton_UsuwajPdfy.Value = tab(7)
        Catch ex As Exception
            My.Forms.Form_Opcje.SwitchButton_UsuwajPdfy.Value = True
        End Try
        Try
            If tab(8) = False Then My.Settings.Kod_default = "1253"
            If tab(8) = True Then My.Settings.Kod_default = "65001"
            My.Settings.Save()
        Catch ex As Exception
        End Try
        If formatVersion < 34 Then
            Try
                My.Forms.Form_Glowna.SB_DodajTrimBox.Value = CBool(tab(12))
            Catch
                My.Forms.Form_Glowna.SB_DodajTrimBox.Value = False
            End Try
        End If

        Finally
            reader.Close()
        End Try
        ' Runs only when the header was found, because the early Exit Sub inside the Try skips it.
        ' The saved PDF version string is matched against four looked-up strings. If an exception
        ' occurs, the 1.5 box is checked.
        Try
            If My.Settings.Pdf_version = Resources2.StringTable.LookupText(104802) Then
                My.Forms.Form_Opcje.ChB_PdfVersion_13.Checked = True
            End If
            If My.Settings.Pdf_version = Resources2.StringTable.LookupText(104814) Then
                My.Forms.Form_Opcje.ChB_PdfVersion_14.Checked = True
            End If
            If My.Settings.Pdf_version = Resources2.StringTable.LookupText(104826) Then
                My.Forms.Form_Opcje.ChB_PdfVersion_15.Checked = True
            End If
            If My.Settings.Pdf_version = Resources2.StringTable.LookupText(104838) Then
                My.Forms.Form_Opcje.ChB_PdfVersion_16.Checked = True
            End If
        Catch
            My.Forms.Form_Opcje.ChB_PdfVersion_15.Checked = True
        End Try
    End Sub

    Sub LoadSignatureOptions(ByVal filePath As String)
        Dim reader As New StreamReader(filePath)
        Try
        Dim line As String = ""
        Dim index As Integer = 1
        Dim delete As Boolean = False
        ' If the header is missing, the file is deleted and EnsureSecondarySettingsFiles(False) is
        ' called before the same path is reopened below.
        Do While line <> Resources2.StringTable.LookupText(191462)
            line = reader.ReadLine()
            If reader.EndOfStream = True Then
                delete = True
                reader.Close()
                If File.Exists(filePath) Then File.Delete(filePath)
                EnsureSecondarySettingsFiles(False)
                Exit Do
            End If
        Loop

        If delete = True Then
            ' The reopened reader replaces the variable, so the Finally block closes this new
            ' reader. Its first line is skipped and the second is taken as the count line; a file
            ' of one line or less ends the method.
            reader = New StreamReader(filePath)
            line = reader.ReadLine()
            If reader.EndOfStream = True Then
                reader.Close()
                Exit Sub
            End If
        End If
        ' The separator comes from the string table, and the first field of the count line is the
        ' number of entries.
        Dim tabsize As Integer = Split(reader.ReadLine, Resources2.StringTable.LookupText(10574))(0)
        Dim tab(tabsize) As String
        For index = 1 To tabsize
            tab(index) = reader.ReadLine
        Next
        Dim td As String() = Split(tab(1), Resources2.StringTable.LookupText(10574))
        ' Decimal fields use the comma-to-dot replacement with an invariant parse, as in
        ' LoadFormOptions.
        My.Forms.Znaczniki_Sygnatura.SignatureValue.Value = Decimal.Parse(td(0).Replace(",", "."),
                                         System.Globalization.CultureInfo.InvariantCulture)
        My.Forms.Znaczniki_Sygnatura.zSG_Spot = td(1)
        My.Forms.Znaczniki_Sygnatura.zSG_C = td(2)
        My.Forms.Znaczniki_Sygnatura.zSG_K = td(3)
        My.Forms.Znaczniki_Sygnatura.zSG_M = td(4)
        My.Forms.Znaczniki_Sygnatura.zSG_Y = td(5)
        My.Forms.Znaczniki_Sygnatura.zSG_SpotName = td(6).Replace("(None)", "")
        If My.Forms.Znaczniki_Sygnatura.zSG_SpotName = "Wszystkie kolory" Then My.Forms.Znaczniki_Sygnatura.zSG_SpotName = "All"
        My.Forms.Znaczniki_Sygnatura.zSG_SpotTinta = td(7)
        My.Forms.Znaczniki_Sygnatura.nud_PasekKlejowy.Value = Decimal.Parse(td(8).Replace(",", "."),
                                                   System.Globalization.CultureInfo.InvariantCulture)
        My.Forms.Znaczniki_Sygnatura.sb_SYGNATURA.Value = CBool(td(9))
        ' Fields 10 to 12 may be absent in older files. When they are, the defaults are False, 14
        ' and 25.
        Try
            My.Forms.Znaczniki_Sygnatura.SB_SygnaturaPolozenieStale.Value = CBool(td(10))
        Catch ex As Exception
            My.Forms.Znaczniki_Sygnatura.SB_SygnaturaPolozenieStale.Value = False
        End Try
        Try
            My.Forms.Znaczniki_Sygnatura.nud_DlugoscSygnatury.Value = Decimal.Parse(td(11).Replace(",", "."),
                                                           System.Globalization.CultureInfo.InvariantCulture)
        Catch ex As Exception
            My.Forms.Znaczniki_Sygnatura.nud_DlugoscSygnatury.Value = 14
        End Try
        Try
            My.Forms.Znaczniki_Sygnatura.nud_PoczatekSygnatury.Value = Decimal.Parse(td(12).Replace(",", "."),
                                                            System.Globalization.CultureInfo.InvariantCulture)
        Catch ex As Exception
            My.Forms.Znaczniki_Sygnatura.nud_PoczatekSygnatury.Value = 25
        End Try
        ' The main form's signature toggle button is set to match the switch value that was just
        ' loaded.
        My.Forms.Form_Glowna.ButtonX_ZnacznikiSygnaturaG.Checked = My.Forms.Znaczniki_Sygnatura.sb_SYGNATURA.Value
        Finally
            reader.Close()
        End Try
    End Sub
End Module
End Namespace
