' Saves marker settings to small text files by reading the current values straight from the
' application's forms. The settings are signature, crop, reduction and folding markers, plus one
' group written by WriteReport. Each Save method picks a file path, opens a StreamWriter on it,
' shows a wait cursor, passes the writer to its matching Write method and then closes it. The
' Write methods take any open writer, so the same lines can also go into a larger file. Each Write
' method here emits three lines: a section header, the application's major and minor version, and
' one data line whose fields are joined by the text from lookup 10574.
Imports Resources2

Namespace SettingsExport
Partial Module SettingsFileWriter
    ''' <summary>
    ''' Writes the signature marker section to an already open writer. The caller keeps ownership of
    ''' the writer and closes it.
    ''' </summary>
    Public Sub WriteMarkSignatureSettings(ByVal plik As IO.StreamWriter)
        plik.WriteLine(StringTable.LookupText(191462))
        ' The version line is the lookup 47118 prefix, the major version, the 10574 joiner and the
        ' minor version. For version 4.2 it reads prefix, 4, joiner, 2.
        plik.WriteLine(StringTable.LookupText(47118) & My.Application.Info.Version.Major & StringTable.LookupText(10574) & My.Application.Info.Version.Minor)
        ' Field order is the file format, so adding or reordering fields changes what the line
        ' means. Decimals use the invariant culture, so the decimal separator does not depend on
        ' the user's locale. Booleans such as Checked become True or False. Inside the spot name,
        ' any text matching the joiner is replaced by lookup 17196, so the name cannot split into
        ' extra fields.
        plik.WriteLine(My.Forms.Znaczniki_Sygnatura.SignatureValue.Value.ToString(Globalization.CultureInfo.InvariantCulture) & StringTable.LookupText(10574) & My.Forms.Znaczniki_Sygnatura.zSG_Spot & StringTable.LookupText(10574) & My.Forms.Znaczniki_Sygnatura.zSG_C & StringTable.LookupText(10574) & My.Forms.Znaczniki_Sygnatura.zSG_K & StringTable.LookupText(10574) & My.Forms.Znaczniki_Sygnatura.zSG_M & StringTable.LookupText(10574) & My.Forms.Znaczniki_Sygnatura.zSG_Y & StringTable.LookupText(10574) & My.Forms.Znaczniki_Sygnatura.zSG_SpotName.Replace(StringTable.LookupText(10574), StringTable.LookupText(17196)) & StringTable.LookupText(10574) & My.Forms.Znaczniki_Sygnatura.zSG_SpotTinta & StringTable.LookupText(10574) & My.Forms.Znaczniki_Sygnatura.nud_PasekKlejowy.Value.ToString(Globalization.CultureInfo.InvariantCulture) & StringTable.LookupText(10574) & My.Forms.Form_Glowna.ButtonX_ZnacznikiSygnaturaG.Checked & StringTable.LookupText(10574) & My.Forms.Znaczniki_Sygnatura.SB_SygnaturaPolozenieStale.Value & StringTable.LookupText(10574) & My.Forms.Znaczniki_Sygnatura.nud_DlugoscSygnatury.Value.ToString(Globalization.CultureInfo.InvariantCulture) & StringTable.LookupText(10574) & My.Forms.Znaczniki_Sygnatura.nud_PoczatekSygnatury.Value.ToString(Globalization.CultureInfo.InvariantCulture))
    End Sub
    ''' <summary>
    ''' When zapis_pod_numerem is False, presetNumber is ignored and the fixed crop file under
    ''' BasePath is used.
    ''' </summary>
    Public Sub SaveCropSettingsFile(ByVal presetNumber As Integer, ByVal zapis_pod_numerem As Boolean)
        Dim iniFile As String = BasePath & StringTable.LookupText(88440)
        ' The numbered path is BasePath, a crop-specific prefix, the number and the shared suffix
        ' from lookup 182590. For presetNumber 7 that is prefix, 7, suffix.
        If zapis_pod_numerem = True Then iniFile = BasePath & StringTable.LookupText(183024) & presetNumber & StringTable.LookupText(182590)
        Dim SW_Preset_Sygnaura As IO.StreamWriter = Nothing
        Try
            ' This constructor creates the file if it is absent and overwrites an existing one, so
            ' the previous contents are lost.
            SW_Preset_Sygnaura = New IO.StreamWriter(iniFile)
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            WriteCropSettings(SW_Preset_Sygnaura)
            ' Closing flushes the buffered lines to disk. The file is complete only after this
            ' call returns.
            SW_Preset_Sygnaura.Close()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
            ' The writer may still be Nothing if the file could not be opened, so it is closed
            ' only when it exists. The user sees a generic cannot-save message with a
            ' crop-specific suffix.
            If SW_Preset_Sygnaura IsNot Nothing Then SW_Preset_Sygnaura.Close()
            ShowMessageDialog(Impozycjoner.Messages.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.LookupText(197460), Impozycjoner.Messages.txtKomunikat, StringTable.LookupText(10596), "", "", "!"c)
        End Try
    End Sub
    ''' <summary>
    ''' Writes the crop section. Its data line has two fields: the trim box value and whether the
    ''' crop marker button is checked.
    ''' </summary>
    Public Sub WriteCropSettings(ByVal plik As IO.StreamWriter)
        plik.WriteLine(StringTable.LookupText(191818))
        plik.WriteLine(StringTable.LookupText(47118) & My.Application.Info.Version.Major & StringTable.LookupText(10574) & My.Application.Info.Version.Minor)
        ' For a trim box of 3.5 with the button on, the line reads 3.5, joiner, True.
        plik.WriteLine(My.Forms.Znaczniki_Crop.nud_CropTrimBox.Value.ToString(Globalization.CultureInfo.InvariantCulture) & StringTable.LookupText(10574) & My.Forms.Form_Glowna.ButtonX_ZnacznikiCrop.Checked)
    End Sub
    ''' <summary>
    ''' Same flow as SaveCropSettingsFile. Only the default file lookup, the numbered prefix, the
    ''' Write method called and the error-message suffix differ.
    ''' </summary>
    Public Sub SaveReductionSettingsFile(ByVal presetNumber As Integer, ByVal zapis_pod_numerem As Boolean)
        Dim iniFile As String = BasePath & StringTable.LookupText(93176)
        If zapis_pod_numerem = True Then iniFile = BasePath & StringTable.LookupText(182890) & presetNumber & StringTable.LookupText(182590)
        Dim SW_Preset_Sygnaura As IO.StreamWriter = Nothing
        Try
            SW_Preset_Sygnaura = New IO.StreamWriter(iniFile)
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            WriteReductionSettings(SW_Preset_Sygnaura)
            SW_Preset_Sygnaura.Close()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
            If SW_Preset_Sygnaura IsNot Nothing Then SW_Preset_Sygnaura.Close()
            ShowMessageDialog(Impozycjoner.Messages.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.LookupText(197484), Impozycjoner.Messages.txtKomunikat, StringTable.LookupText(10596), "", "", "!"c)
        End Try
    End Sub
    ''' <summary>
    ''' Writes the reduction section. Its data line carries the manual-method switch, three numeric
    ''' reduction values, the button state and the cropping-method switch.
    ''' </summary>
    Public Sub WriteReductionSettings(ByVal plik As IO.StreamWriter)
        plik.WriteLine(StringTable.LookupText(192048))
        plik.WriteLine(StringTable.LookupText(47118) & My.Application.Info.Version.Major & StringTable.LookupText(10574) & My.Application.Info.Version.Minor)
        ' The two switch values are concatenated as they are, with no explicit culture. The three
        ' numeric boxes use the invariant culture.
        plik.WriteLine(My.Forms.Znaczniki_Redukcja.SB_RedukcjaMetodaReczna.Value & StringTable.LookupText(10574) & My.Forms.Znaczniki_Redukcja.nud_RedukcjaReczna.Value.ToString(Globalization.CultureInfo.InvariantCulture) & StringTable.LookupText(10574) & My.Forms.Znaczniki_Redukcja.nud_RedukcjaGrubosc.Value.ToString(Globalization.CultureInfo.InvariantCulture) & StringTable.LookupText(10574) & My.Forms.Znaczniki_Redukcja.nud_RedukcjaJakosc.Value.ToString(Globalization.CultureInfo.InvariantCulture) & StringTable.LookupText(10574) & My.Forms.Form_Glowna.ButtonX_ZnacznikiRedukcja.Checked & StringTable.LookupText(10574) & My.Forms.Znaczniki_Redukcja.sb_MetodaKadrowanie.Value)
    End Sub
    ''' <summary>
    ''' Same flow as the other Save methods, using the folding file names, WriteFoldingSettings and
    ''' the folding message suffix.
    ''' </summary>
    Public Sub SaveFoldingSettingsFile(ByVal presetNumber As Integer, ByVal zapis_pod_numerem As Boolean)
        Dim iniFile As String = BasePath & StringTable.LookupText(90570)
        If zapis_pod_numerem = True Then iniFile = BasePath & StringTable.LookupText(183060) & presetNumber & StringTable.LookupText(182590)
        Dim SW_Preset_Sygnaura As IO.StreamWriter = Nothing
        Try
            SW_Preset_Sygnaura = New IO.StreamWriter(iniFile)
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            WriteFoldingSettings(SW_Preset_Sygnaura)
            SW_Preset_Sygnaura.Close()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
            If SW_Preset_Sygnaura IsNot Nothing Then SW_Preset_Sygnaura.Close()
            ShowMessageDialog(Impozycjoner.Messages.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.LookupText(197510), Impozycjoner.Messages.txtKomunikat, StringTable.LookupText(10596), "", "", "!"c)
        End Try
    End Sub
    ''' <summary>
    ''' Writes the folding section. Its colour fields follow the same spot, C, K, M, Y, spot-name
    ''' and tint order as the signature section.
    ''' </summary>
    Public Sub WriteFoldingSettings(ByVal plik As IO.StreamWriter)
        plik.WriteLine(StringTable.LookupText(191148))
        plik.WriteLine(StringTable.LookupText(47118) & My.Application.Info.Version.Major & StringTable.LookupText(10574) & My.Application.Info.Version.Minor)
        ' Ten fields in total, ending with the folding button state. The spot name gets the same
        ' joiner replacement as in the signature line, so the field count stays fixed.
        plik.WriteLine(My.Forms.Znaczniki_Falcowanie.nud_ZnacznikFalcowanieDlugosc.Value.ToString(Globalization.CultureInfo.InvariantCulture) & StringTable.LookupText(10574) & My.Forms.Znaczniki_Falcowanie.nud_ZnacznikFalcowanieGrubosc.Value.ToString(Globalization.CultureInfo.InvariantCulture) & StringTable.LookupText(10574) & My.Forms.Znaczniki_Falcowanie.zFK_Spot & StringTable.LookupText(10574) & My.Forms.Znaczniki_Falcowanie.zFK_C & StringTable.LookupText(10574) & My.Forms.Znaczniki_Falcowanie.zFK_K & StringTable.LookupText(10574) & My.Forms.Znaczniki_Falcowanie.zFK_M & StringTable.LookupText(10574) & My.Forms.Znaczniki_Falcowanie.zFK_Y & StringTable.LookupText(10574) & My.Forms.Znaczniki_Falcowanie.zFK_SpotName.Replace(StringTable.LookupText(10574), StringTable.LookupText(17196)) & StringTable.LookupText(10574) & My.Forms.Znaczniki_Falcowanie.zFK_SpotTinta & StringTable.LookupText(10574) & My.Forms.Form_Glowna.ButtonX_ZnacznikiFalcowanie.Checked)
    End Sub
    ''' <summary>
    ''' Same path rules and error handling as the other Save methods. The content comes from
    ''' WriteReport instead of a marker-specific Write method.
    ''' </summary>
    Public Sub SaveNumberedSettingsFile(ByVal presetNumber As Integer, ByVal zapis_pod_numerem As Boolean)
        Dim iniFile As String = BasePath & StringTable.LookupText(182796)
        If zapis_pod_numerem = True Then iniFile = BasePath & StringTable.LookupText(182744) & presetNumber & StringTable.LookupText(182590)
        Dim SW_Preset_Sygnaura As IO.StreamWriter = Nothing
        Try
            SW_Preset_Sygnaura = New IO.StreamWriter(iniFile)
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            ' WriteReport receives the open writer and must not close it, because it is closed on
            ' the next line.
            WriteReport(SW_Preset_Sygnaura)
            SW_Preset_Sygnaura.Close()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
            If SW_Preset_Sygnaura IsNot Nothing Then SW_Preset_Sygnaura.Close()
            ShowMessageDialog(Impozycjoner.Messages.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.LookupText(197540), Impozycjoner.Messages.txtKomunikat, StringTable.LookupText(10596), "", "", "!"c)
        End Try
    End Sub
End Module
End Namespace
