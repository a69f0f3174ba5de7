' Writes the mark settings held on the Znaczniki_* forms to plain text files, one file per kind of
' mark. Each SaveXxx method builds a path under BasePath, either the default file or a numbered
' preset file. It opens a StreamWriter and passes it to the matching WriteXxx method. That method
' reads the current control values and toggle states on Form_Glowna, then writes a header line, a
' version line and space-separated data lines. The Save methods own the writer and close it on
' success and on failure, and they report failure with a message dialog instead of throwing.
Imports System.IO
Imports System.Globalization
Imports Impozycjoner


Namespace SettingsExport
    Partial Friend Module SettingsFileWriter


        '*******************************************************************************************************
        'Zapis ustawień
        '*******************************************************************************************************

        Public Sub SaveMarginSettings(ByVal presetNumber As Integer, ByVal zapis_pod_numerem As Boolean)
            ' Default path built by plain concatenation, so any separator between BasePath and the
            ' file name must already belong to one of the two strings.
            Dim Sciezka As String = BasePath & Resources2.StringTable.LookupText(183144)
            ' When zapis_pod_numerem is True, presetNumber picks the numbered preset file instead of the file
            ' LoadMarginSettings reads.
            If zapis_pod_numerem = True Then Sciezka = BasePath & Resources2.StringTable.LookupText(183102) & presetNumber & Resources2.StringTable.LookupText(182590)
            ' A new StreamWriter replaces any existing file, so afterwards the file holds only
            ' this block.
            Dim OdczytZapis As StreamWriter = Nothing
            Try
                ' Creating the writer creates or truncates the file. If the folder is missing or
                ' the file is locked, this throws and OdczytZapis stays Nothing, which the catch
                ' block checks before closing.
                OdczytZapis = New StreamWriter(Sciezka)
                ' The wait cursor is set only after the file opened, so a failed open leaves the
                ' cursor unchanged.
                Cursor.Current = Cursors.WaitCursor
                WriteMarginSettings(OdczytZapis)
                ' Close flushes the buffered text and releases the file; until this call the
                ' written lines may still sit in the writer's buffer.
                OdczytZapis.Close()
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                ' Closing here releases the handle when writing failed partway; the file then
                ' holds whatever lines were flushed before the failure.
                If OdczytZapis IsNot Nothing Then OdczytZapis.Close()
                ' The exception is swallowed. The user sees the shared cannot-save text joined
                ' with a lookup text specific to this section, and the caller gets no sign that
                ' saving failed.
                ShowMessageDialog(Messages.txtNie_mozna_zapisac_ustawien_do_pliku & Resources2.StringTable.LookupText(197302), Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "!"c)
            End Try
        End Sub

        ''' <summary>
        ''' Writes to a writer the caller opened and still owns, and neither flushes nor closes it.
        ''' Output is a header line, the version line and one eleven-field data line ending with the
        ''' margin toggle state; semicolons in kaSpotName are written as dots.
        ''' </summary>
        Public Sub WriteMarginSettings(ByVal plik As StreamWriter)
            plik.WriteLine(Resources2.StringTable.LookupText(196066))
            ' Version line: a lookup text followed by major and minor version, e.g. version 3.7
            ' gives the text then "3 7".
            plik.WriteLine(Resources2.StringTable.LookupText(47118) & My.Application.Info.Version.Major & " " & My.Application.Info.Version.Minor) 'Informacja o wersji programu..
            ' Fields have no names; each is known only by its position between ' ' separators.
            ' Decimals use the invariant culture so the file reads the same under any regional
            ' setting, e.g. 0.25 rather than 0,25. Booleans are written as True or False.
            plik.WriteLine(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value.ToString(CultureInfo.InvariantCulture) & " " & Znaczniki_Marginesy.sb_DodajAple.Value & " " & Znaczniki_Marginesy.kaSpot & " " & Znaczniki_Marginesy.kaC & " " & Znaczniki_Marginesy.kaK & " " & Znaczniki_Marginesy.kaM & " " & Znaczniki_Marginesy.kaY & " " & Znaczniki_Marginesy.sb_Spad_Zewnetrzne.Value & " " & Znaczniki_Marginesy.kaSpotName.Replace(";", ".") & " " & Znaczniki_Marginesy.kaSpotTinta & " " & Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked)
        End Sub

        '*******************************************************************************************************
        'Pola netto
        '*******************************************************************************************************
        Public Sub SaveNettoSettings(ByVal presetNumber As Integer, ByVal zapis_pod_numerem As Boolean)
            ' Same steps as the margin saver, with the netto file names.
            Dim Sciezka As String = BasePath & Resources2.StringTable.LookupText(182610)
            ' Example: presetNumber 2 gives BasePath, the netto prefix, then "2", then the suffix
            ' from lookup 182590, which every saver in this module shares.
            If zapis_pod_numerem = True Then Sciezka = BasePath & Resources2.StringTable.LookupText(182552) & presetNumber & Resources2.StringTable.LookupText(182590)
            Dim OdczytZapis As StreamWriter = Nothing
            Try
                OdczytZapis = New StreamWriter(Sciezka)
                Cursor.Current = Cursors.WaitCursor
                WriteNettoSettings(OdczytZapis)
                OdczytZapis.Close()
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                If OdczytZapis IsNot Nothing Then OdczytZapis.Close()
                ' Only the lookup text appended to the message differs from the other savers.
                ShowMessageDialog(Messages.txtNie_mozna_zapisac_ustawien_do_pliku & Resources2.StringTable.LookupText(197332), Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "!"c)
            End Try
        End Sub

        ''' <summary>
        ''' Writes three lines like the margin writer, but the first is a literal '#' line with a
        ''' note in Polish for users who edit the file by hand, not a looked-up header.
        ''' </summary>
        Public Sub WriteNettoSettings(ByVal plik As StreamWriter)
            plik.WriteLine("# Jeżeli chcesz modyfikować swoje ustawienia domyślne Impozycjoner odczytuje je zawsze jako pierwsze! Powodzenia !")
            ' Version line identical in form to the margin file's, from the same lookup text.
            plik.WriteLine(Resources2.StringTable.LookupText(47118) & My.Application.Info.Version.Major & " " & My.Application.Info.Version.Minor) 'Informacja o wersji programu.
            ' Spaces in the spot name become '_', which the reader turns back, keeping the twelve
            ' fields of this line in place.
            plik.WriteLine(Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value.ToString(CultureInfo.InvariantCulture) & " " & Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value.ToString(CultureInfo.InvariantCulture) & " " & Znaczniki_Netto.znSpot & " " & Znaczniki_Netto.znC & " " & Znaczniki_Netto.znK & " " & Znaczniki_Netto.znM & " " & Znaczniki_Netto.znY & " " & Znaczniki_Netto.znSpotName.Replace(" ", "_") & " " & Znaczniki_Netto.znSpotTinta & " " & Znaczniki_Netto.sb_ZaznaczSrodekNetto.Value & " " & Form_Glowna.ButtonX_ZnacznikiNetto.Checked & " " & Znaczniki_Netto.sb_ZaznaczNaroznikiN.Value)
        End Sub

        '*******************************************************************************************************
        'Pola brutto
        '*******************************************************************************************************
        Public Sub SaveBruttoSettings(ByVal presetNumber As Integer, ByVal zapis_pod_numerem As Boolean)
            ' Brutto saver; it differs from the others only in the file names, the writer it calls
            ' and the lookup text added to the error message.
            Dim Sciezka As String = BasePath & Resources2.StringTable.LookupText(96526)
            If zapis_pod_numerem = True Then Sciezka = BasePath & Resources2.StringTable.LookupText(182652) & presetNumber & Resources2.StringTable.LookupText(182590)
            Dim OdczytZapis As StreamWriter = Nothing
            Try
                OdczytZapis = New StreamWriter(Sciezka)
                Cursor.Current = Cursors.WaitCursor
                WriteBruttoSettings(OdczytZapis)
                OdczytZapis.Close()
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                If OdczytZapis IsNot Nothing Then OdczytZapis.Close()
                ShowMessageDialog(Messages.txtNie_mozna_zapisac_ustawien_do_pliku & Resources2.StringTable.LookupText(197358), Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "!"c)
            End Try
        End Sub

        ''' <summary>
        ''' Writes a literal tag line, the version line and one data line. Unlike netto there is no
        ''' sb_ZaznaczSrodek value, so the ButtonX toggle state is the tenth field here but the
        ''' eleventh in the netto line, and the two layouts are not interchangeable.
        ''' </summary>
        Public Sub WriteBruttoSettings(ByVal plik As StreamWriter)
            plik.WriteLine("<Znaczniki_Brutto>")
            plik.WriteLine(Resources2.StringTable.LookupText(47118) & My.Application.Info.Version.Major & " " & My.Application.Info.Version.Minor) 'Informacja o wersji programu.
            ' Spaces in the spot name become '_', which the reader turns back, keeping the eleven
            ' fields of this line in place.
            plik.WriteLine(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value.ToString(CultureInfo.InvariantCulture) & " " & Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value.ToString(CultureInfo.InvariantCulture) & " " & Znaczniki_Brutto.zbSpot & " " & Znaczniki_Brutto.zbC & " " & Znaczniki_Brutto.zbK & " " & Znaczniki_Brutto.zbM & " " & Znaczniki_Brutto.zbY & " " & Znaczniki_Brutto.zbSpotName.Replace(" ", "_") & " " & Znaczniki_Brutto.zbSpotTinta & " " & Form_Glowna.ButtonX_ZnacznikiBrutto.Checked & " " & Znaczniki_Brutto.sb_ZaznaczNaroznikiB.Value)
        End Sub

        '*******************************************************************************************************
        'Pola Paserowe
        '******************************************************************************************************
        Public Sub SavePaserySettings(ByVal presetNumber As Integer, ByVal zapis_pod_numerem As Boolean)
            ' Registration-mark saver with its own default and numbered file names; the numbered
            ' name uses the same shared suffix.
            Dim Sciezka As String = BasePath & Resources2.StringTable.LookupText(96158)
            If zapis_pod_numerem = True Then Sciezka = BasePath & Resources2.StringTable.LookupText(182692) & presetNumber & Resources2.StringTable.LookupText(182590)
            Dim OdczytZapis As StreamWriter = Nothing
            Try
                OdczytZapis = New StreamWriter(Sciezka)
                Cursor.Current = Cursors.WaitCursor
                WritePaserySettings(OdczytZapis)
                OdczytZapis.Close()
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                If OdczytZapis IsNot Nothing Then OdczytZapis.Close()
                ShowMessageDialog(Messages.txtNie_mozna_zapisac_ustawien_do_pliku & Resources2.StringTable.LookupText(197386), Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "!"c)
            End Try
        End Sub

        ''' <summary>
        ''' Writes four lines: tag, version, the shape and placement line, and the colour line.
        ''' </summary>
        Public Sub WritePaserySettings(ByVal plik As StreamWriter)

            plik.WriteLine("<Znaczniki_Pasery>")
            ' Unlike the other sections, the version line starts with lookup text 185640 instead
            ' of 47118.
            plik.WriteLine(Resources2.StringTable.LookupText(185640) & My.Application.Info.Version.Major & " " & My.Application.Info.Version.Minor) 'Informacja o wersji programu.
            ' Registration marks take two data lines: this one with the mark shape and placement,
            ' led by the module-level RegistrationMarkStyle value, and the next one with the colours.
            plik.WriteLine(RegistrationMarkStyle & " " & Znaczniki_Pasery.nud_PaserySrednica.Value & " " & Znaczniki_Pasery.nud_PaseryGrubosc.Value.ToString(CultureInfo.InvariantCulture) & " " & Znaczniki_Pasery.nud_PaseryLongBok.Value & " " & Znaczniki_Pasery.nud_PaseryShortBok.Value & " " & Znaczniki_Pasery.sb_PaseryPRZYRogach.Value & " " & Znaczniki_Pasery.sb_OdlegloscPaserowWlasna.Value & " " & Znaczniki_Pasery.nud_OdlegloscPaserowWlasna.Value & " " & Form_Glowna.ButtonX_ZnacznikiPasery.Checked & " " & Znaczniki_Pasery.sb_PaseryNarozneIKrawedziowe.Value)
            ' Colour line of seven fields: zpSpot, the C, K, M and Y values, the spot name with
            ' spaces as '_', and zpSpotTinta.
            plik.WriteLine(Znaczniki_Pasery.zpSpot & " " & Znaczniki_Pasery.zpC & " " & Znaczniki_Pasery.zpK & " " & Znaczniki_Pasery.zpM & " " & Znaczniki_Pasery.zpY & " " & Znaczniki_Pasery.zpSpotName.Replace(" ", "_") & " " & Znaczniki_Pasery.zpSpotTinta)
        End Sub

        ' The save-all button saves the registration marks under this name.
        Public Sub SaveMarkSettings(ByVal presetNumber As Integer, ByVal zapis_pod_numerem As Boolean)
            ' Both arguments pass through unchanged, so numbered saving behaves exactly as in
            ' SavePaserySettings.
            SavePaserySettings(presetNumber, zapis_pod_numerem)
        End Sub

        '*******************************************************************************************************
        Public Sub SaveOtherMarkSettings(ByVal presetNumber As Integer, ByVal zapis_pod_numerem As Boolean)
            ' Other marks use their own default and numbered file names but follow the same open,
            ' write, close and report-on-failure sequence.
            Dim Sciezka As String = BasePath & Resources2.StringTable.LookupText(182974) ' Plik.
            If zapis_pod_numerem = True Then Sciezka = BasePath & Resources2.StringTable.LookupText(182928) & presetNumber & Resources2.StringTable.LookupText(182590)
            Dim OdczytZapis As StreamWriter = Nothing
            Try
                OdczytZapis = New StreamWriter(Sciezka)
                Cursor.Current = Cursors.WaitCursor
                ' The content comes from WriteMarkSignatureSettings, which gets the open writer
                ' and, like the other writers here, is expected to leave closing to this method.
                WriteMarkSignatureSettings(OdczytZapis)
                OdczytZapis.Close()
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                If OdczytZapis IsNot Nothing Then OdczytZapis.Close()
                ' The error text again differs only by its section-specific lookup text.
                ShowMessageDialog(Messages.txtNie_mozna_zapisac_ustawien_do_pliku & Resources2.StringTable.LookupText(197426), Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "!"c)
            End Try
        End Sub


    End Module
End Namespace
