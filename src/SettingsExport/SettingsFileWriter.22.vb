Imports System.IO
Imports System.Globalization
Imports Impozycjoner


Namespace SettingsExport
    Partial Friend Module SettingsFileWriter

        '*******************************************************************************************************
        'Zapis ustawień
        '*******************************************************************************************************

        Public Sub SaveMarginSettings(ByVal e As Integer, ByVal i As Boolean)
            Dim Sciezka As String = BasePath & Resources2.StringTable.LookupText(183144)
            ' When i is True, e picks the numbered preset file of set e instead of the file
            ' LoadMarginSettings reads.
            If i = True Then Sciezka = BasePath & Resources2.StringTable.LookupText(183102) & e & Resources2.StringTable.LookupText(182590)
            ' A new StreamWriter replaces any existing file, so afterwards the file holds only
            ' this block. It is created before the Try, so a failure to open the file goes to the
            ' caller and no dialog is shown.
            Dim OdczytZapis As New StreamWriter(Sciezka)
            Try
                Cursor.Current = Cursors.WaitCursor
                WriteMarginSettings(OdczytZapis)
                ' Close flushes the buffered lines to disk; before this, part of the output may
                ' not have been written.
                OdczytZapis.Close()
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                ' Closing here releases the file so a later save can open it again; the file may
                ' be left only partly written.
                OdczytZapis.Close()
                ShowMessageDialog(Messages.txtNie_mozna_zapisac_ustawien_do_pliku & Resources2.StringTable.LookupText(197302), Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "!"c)
            End Try
        End Sub

        Public Sub WriteMarginSettings(ByVal e As StreamWriter)
            e.WriteLine(Resources2.StringTable.LookupText(196066))
            ' Version line: a lookup text followed by major and minor version.
            e.WriteLine(Resources2.StringTable.LookupText(47118) & My.Application.Info.Version.Major & Resources2.StringTable.LookupText(10574) & My.Application.Info.Version.Minor) 'Informacja o wersji programu..
            ' Fields have no names; each is known only by its position between separators.
            ' Decimals use the invariant culture so the file reads the same under any regional
            ' setting, e.g. 0.25 rather than 0,25. Booleans are written as True or False.
            e.WriteLine(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value.ToString(CultureInfo.InvariantCulture) & Resources2.StringTable.LookupText(10574) & Znaczniki_Marginesy.sb_DodajAple.Value & Resources2.StringTable.LookupText(10574) & Znaczniki_Marginesy.kaSpot & Resources2.StringTable.LookupText(10574) & Znaczniki_Marginesy.kaC & Resources2.StringTable.LookupText(10574) & Znaczniki_Marginesy.kaK & Resources2.StringTable.LookupText(10574) & Znaczniki_Marginesy.kaM & Resources2.StringTable.LookupText(10574) & Znaczniki_Marginesy.kaY & Resources2.StringTable.LookupText(10574) & Znaczniki_Marginesy.sb_Spad_Zewnetrzne.Value & Resources2.StringTable.LookupText(10574) & Znaczniki_Marginesy.kaSpotName.Replace(Resources2.StringTable.LookupText(10574), Resources2.StringTable.LookupText(17196)) & Resources2.StringTable.LookupText(10574) & Znaczniki_Marginesy.kaSpotTinta & Resources2.StringTable.LookupText(10574) & Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked)
        End Sub

        '*******************************************************************************************************
        'Pola netto
        '*******************************************************************************************************
        Public Sub SaveNettoSettings(ByVal e As Integer, ByVal i As Boolean)
            Dim Sciezka As String = BasePath & Resources2.StringTable.LookupText(182610)
            If i = True Then Sciezka = BasePath & Resources2.StringTable.LookupText(182552) & e & Resources2.StringTable.LookupText(182590)
            Dim OdczytZapis As New StreamWriter(Sciezka)
            Try
                Cursor.Current = Cursors.WaitCursor
                WriteNettoSettings(OdczytZapis)
                OdczytZapis.Close()
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                OdczytZapis.Close()
                ShowMessageDialog(Messages.txtNie_mozna_zapisac_ustawien_do_pliku & Resources2.StringTable.LookupText(197332), Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "!"c)
            End Try
        End Sub

        Public Sub WriteNettoSettings(ByVal e As StreamWriter)
            e.WriteLine("# Jeżeli chcesz modyfikować swoje ustawienia domyślne Impozycjoner odczytuje je zawsze jako pierwsze! Powodzenia !")
            e.WriteLine(Resources2.StringTable.LookupText(47118) & My.Application.Info.Version.Major & Resources2.StringTable.LookupText(10574) & My.Application.Info.Version.Minor) 'Informacja o wersji programu.
            ' Spaces in the spot name become '_', as the reader expects, keeping the twelve fields of
            ' this line in place.
            e.WriteLine(Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value.ToString(CultureInfo.InvariantCulture) & Resources2.StringTable.LookupText(10574) & Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value.ToString(CultureInfo.InvariantCulture) & Resources2.StringTable.LookupText(10574) & Znaczniki_Netto.znSpot & Resources2.StringTable.LookupText(10574) & Znaczniki_Netto.znC & Resources2.StringTable.LookupText(10574) & Znaczniki_Netto.znK & Resources2.StringTable.LookupText(10574) & Znaczniki_Netto.znM & Resources2.StringTable.LookupText(10574) & Znaczniki_Netto.znY & Resources2.StringTable.LookupText(10574) & Znaczniki_Netto.znSpotName.Replace(" ", "_") & Resources2.StringTable.LookupText(10574) & Znaczniki_Netto.znSpotTinta & Resources2.StringTable.LookupText(10574) & Znaczniki_Netto.sb_ZaznaczSrodekNetto.Value & Resources2.StringTable.LookupText(10574) & Form_Glowna.ButtonX_ZnacznikiNetto.Checked & Resources2.StringTable.LookupText(10574) & Znaczniki_Netto.sb_ZaznaczNaroznikiN.Value)
        End Sub

        '*******************************************************************************************************
        'Pola brutto
        '*******************************************************************************************************
        Public Sub SaveBruttoSettings(ByVal e As Integer, ByVal i As Boolean)
            Dim Sciezka As String = BasePath & Resources2.StringTable.LookupText(96526)
            If i = True Then Sciezka = BasePath & Resources2.StringTable.LookupText(182652) & e & Resources2.StringTable.LookupText(182590)
            Dim OdczytZapis As New StreamWriter(Sciezka)
            Try
                Cursor.Current = Cursors.WaitCursor
                WriteBruttoSettings(OdczytZapis)
                OdczytZapis.Close()
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                OdczytZapis.Close()
                ShowMessageDialog(Messages.txtNie_mozna_zapisac_ustawien_do_pliku & Resources2.StringTable.LookupText(197358), Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "!"c)
            End Try
        End Sub

        Public Sub WriteBruttoSettings(ByVal e As StreamWriter)
            e.WriteLine("# Jeżeli chcesz modyfikować swoje ustawienia domyślne Impozycjoner odczytuje je zawsze jako pierwsze! Powodzenia !")
            e.WriteLine(Resources2.StringTable.LookupText(47118) & My.Application.Info.Version.Major & Resources2.StringTable.LookupText(10574) & My.Application.Info.Version.Minor) 'Informacja o wersji programu.
            ' Spaces in the spot name become '_', as the reader expects, keeping the eleven fields of
            ' this line in place.
            e.WriteLine(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value.ToString(CultureInfo.InvariantCulture) & Resources2.StringTable.LookupText(10574) & Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value.ToString(CultureInfo.InvariantCulture) & Resources2.StringTable.LookupText(10574) & Znaczniki_Brutto.zbSpot & Resources2.StringTable.LookupText(10574) & Znaczniki_Brutto.zbC & Resources2.StringTable.LookupText(10574) & Znaczniki_Brutto.zbK & Resources2.StringTable.LookupText(10574) & Znaczniki_Brutto.zbM & Resources2.StringTable.LookupText(10574) & Znaczniki_Brutto.zbY & Resources2.StringTable.LookupText(10574) & Znaczniki_Brutto.zbSpotName.Replace(" ", "_") & Resources2.StringTable.LookupText(10574) & Znaczniki_Brutto.zbSpotTinta & Resources2.StringTable.LookupText(10574) & Form_Glowna.ButtonX_ZnacznikiBrutto.Checked & Resources2.StringTable.LookupText(10574) & Znaczniki_Brutto.sb_ZaznaczNaroznikiB.Value)
        End Sub

        '*******************************************************************************************************
        'Pola Paserowe
        '******************************************************************************************************
        Public Sub SavePaserySettings(ByVal e As Integer, ByVal i As Boolean)
            Dim Sciezka As String = BasePath & Resources2.StringTable.LookupText(96158)
            If i = True Then Sciezka = BasePath & Resources2.StringTable.LookupText(182692) & e & Resources2.StringTable.LookupText(182590)
            Dim OdczytZapis As New StreamWriter(Sciezka)
            Try
                Cursor.Current = Cursors.WaitCursor
                WritePaserySettings(OdczytZapis)
                OdczytZapis.Close()
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                OdczytZapis.Close()
                ShowMessageDialog(Messages.txtNie_mozna_zapisac_ustawien_do_pliku & Resources2.StringTable.LookupText(197386), Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "!"c)
            End Try
        End Sub

        Public Sub WritePaserySettings(ByVal e As StreamWriter)

            ' Header, count line and fields as LoadParserLabels reads them.
            e.WriteLine("# Jeżeli chcesz modyfikować swoje ustawienia domyślne Impozycjoner odczytuje je zawsze jako pierwsze! Powodzenia !")
            e.WriteLine(Resources2.StringTable.LookupText(185640) & My.Application.Info.Version.Major & Resources2.StringTable.LookupText(10574) & My.Application.Info.Version.Minor) 'Informacja o wersji programu.
            ' Registration marks take two data lines: this one with the mark shape and placement,
            ' led by the module-level RegistrationMarkStyle value, and the next one with the colours.
            e.WriteLine(RegistrationMarkStyle & Resources2.StringTable.LookupText(10574) & Znaczniki_Pasery.nud_PaserySrednica.Value & Resources2.StringTable.LookupText(10574) & Znaczniki_Pasery.nud_PaseryGrubosc.Value.ToString(CultureInfo.InvariantCulture) & Resources2.StringTable.LookupText(10574) & Znaczniki_Pasery.nud_PaseryLongBok.Value & Resources2.StringTable.LookupText(10574) & Znaczniki_Pasery.nud_PaseryShortBok.Value & Resources2.StringTable.LookupText(10574) & Znaczniki_Pasery.sb_PaseryPRZYRogach.Value & Resources2.StringTable.LookupText(10574) & Znaczniki_Pasery.sb_OdlegloscPaserowWlasna.Value & Resources2.StringTable.LookupText(10574) & Znaczniki_Pasery.nud_OdlegloscPaserowWlasna.Value & Resources2.StringTable.LookupText(10574) & Form_Glowna.ButtonX_ZnacznikiPasery.Checked & Resources2.StringTable.LookupText(10574) & Znaczniki_Pasery.sb_PaseryNarozneIKrawedziowe.Value)
            ' The colour line uses the same order as the other blocks: spot, C, K, M, Y, spot
            ' name, spot tint.
            e.WriteLine(Znaczniki_Pasery.zpSpot & Resources2.StringTable.LookupText(10574) & Znaczniki_Pasery.zpC & Resources2.StringTable.LookupText(10574) & Znaczniki_Pasery.zpK & Resources2.StringTable.LookupText(10574) & Znaczniki_Pasery.zpM & Resources2.StringTable.LookupText(10574) & Znaczniki_Pasery.zpY & Resources2.StringTable.LookupText(10574) & Znaczniki_Pasery.zpSpotName.Replace(" ", "_") & Resources2.StringTable.LookupText(10574) & Znaczniki_Pasery.zpSpotTinta)
        End Sub

        ' The job-file load, the save-all button and the mark reset save the registration marks
        ' under these names.
        Public Sub SaveParserSettings(ByVal e As Integer, ByVal i As Boolean)
            SavePaserySettings(e, i)
        End Sub
        Public Sub SaveMarkSettings(ByVal e As Integer, ByVal i As Boolean)
            SavePaserySettings(e, i)
        End Sub
        Public Sub zmianaUstNacinanie(ByVal e As Integer, ByVal i As Boolean)
            SavePaserySettings(e, i)
        End Sub

        '*******************************************************************************************************
        Public Sub SaveOtherMarkSettings(ByVal e As Integer, ByVal i As Boolean)
            Dim Sciezka As String = BasePath & Resources2.StringTable.LookupText(182974) ' Plik.
            If i = True Then Sciezka = BasePath & Resources2.StringTable.LookupText(182928) & e & Resources2.StringTable.LookupText(182590)
            Dim OdczytZapis As New StreamWriter(Sciezka)
            Try
                Cursor.Current = Cursors.WaitCursor
                WriteMarkSignatureSettings(OdczytZapis)
                OdczytZapis.Close()
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                OdczytZapis.Close()
                ShowMessageDialog(Messages.txtNie_mozna_zapisac_ustawien_do_pliku & Resources2.StringTable.LookupText(197426), Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "!"c)
            End Try
        End Sub


    End Module
End Namespace
