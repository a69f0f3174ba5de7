' Saves the main form's current settings as plain-text files under BasePath, reading control
' states directly from the form. Each method builds a path, opens a StreamWriter, writes, and
' closes it. On any exception it closes the writer if one was opened and shows a message dialog
' instead of rethrowing. The first two methods write a section header, a version line and one
' space-separated data line. ExportSettings leaves the content to WriteSettings2. BasePath must be
' set before any call, since every path starts with it.
Namespace SettingsExport
Partial Module SettingsFileWriter
    ''' <summary>
    ''' Directory prefix shared by all three writers; each appends a file name, and the first two
    ''' names begin with a backslash, so BasePath should not end with a separator.
    ''' </summary>
    Public BasePath As String
    Public Sub SaveSettingsFile()
        Dim Fpath As String = BasePath + "\LayoutMulti.TaltelioMulti"
        Dim objStreamWriter As IO.StreamWriter = Nothing
        Try
            ' The StreamWriter constructor creates the file or truncates an existing one, so a
            ' failure later leaves a partial file. If the constructor itself throws, for example
            ' on a missing directory, objStreamWriter stays Nothing, which is why the handler
            ' tests it.
            objStreamWriter = New IO.StreamWriter(Fpath)
            objStreamWriter.WriteLine("[PARAMETRY FALCOWANIA]")
            ' The count of data lines, then "V#major minor", so version 3.2 is written as "1 V#3 2".
            objStreamWriter.WriteLine("1 V#" & My.Application.Info.Version.Major & " " & My.Application.Info.Version.Minor)

            ' The If statements are independent, so when several buttons are checked the last one
            ' tested wins: ButtonX_4 and ButtonX_12 both checked gives 12. With none checked the
            ' value stays 0.
            Dim SpadTekst As Integer = 0
            If My.Forms.Form_Glowna.ButtonX_2.Checked = True Then SpadTekst = 2
            If My.Forms.Form_Glowna.ButtonX_4.Checked = True Then SpadTekst = 4
            If My.Forms.Form_Glowna.ButtonX_8.Checked = True Then SpadTekst = 8
            If My.Forms.Form_Glowna.ButtonX_12.Checked = True Then SpadTekst = 12
            If My.Forms.Form_Glowna.ButtonX_16.Checked = True Then SpadTekst = 16
            ' Same rule as above, giving 0 when no button is checked or 1 to 8 otherwise.
            Dim AWS As Integer = 0
            If My.Forms.Form_Glowna.AWS1.Checked = True Then AWS = 1
            If My.Forms.Form_Glowna.AWS2.Checked = True Then AWS = 2
            If My.Forms.Form_Glowna.AWS3.Checked = True Then AWS = 3
            If My.Forms.Form_Glowna.AWS4.Checked = True Then AWS = 4
            If My.Forms.Form_Glowna.AWS5.Checked = True Then AWS = 5
            If My.Forms.Form_Glowna.AWS6.Checked = True Then AWS = 6
            If My.Forms.Form_Glowna.AWS7.Checked = True Then AWS = 7
            If My.Forms.Form_Glowna.AWS8.Checked = True Then AWS = 8
            ' Same rule, with a range of 0 to 4.
            Dim AWSC As Integer = 0
            If My.Forms.Form_Glowna.AWSC1.Checked = True Then AWSC = 1
            If My.Forms.Form_Glowna.AWSC2.Checked = True Then AWSC = 2
            If My.Forms.Form_Glowna.AWSC3.Checked = True Then AWSC = 3
            If My.Forms.Form_Glowna.AWSC4.Checked = True Then AWSC = 4
            Dim DrukJ1, DrukJ2, DrukJ3, DrukJ4, DrukJ5 As Boolean
            DrukJ1 = My.Forms.Form_Glowna.ButtonX_Jednostronny.Checked
            DrukJ2 = My.Forms.Form_Glowna.ButtonX_DwustronnyPelnyB.Checked
            DrukJ3 = My.Forms.Form_Glowna.ButtonX_DwustronnyPelnyC.Checked
            DrukJ4 = My.Forms.Form_Glowna.ButtonX_DwustronnyNiepelnyB.Checked
            DrukJ5 = My.Forms.Form_Glowna.ButtonX_DwustronnyNiepelnyC.Checked

            ' The codes follow the order of these tests, not anything in the button names:
            ' SzytoKlejona gives 3 and SzytoKlejonaCyfra gives 9.
            Dim Oprawa As Integer = 0
            If My.Forms.Form_Glowna.ButtonItem_KlejonaAOA.Checked = True Then Oprawa = 1
            If My.Forms.Form_Glowna.ButtonItem_ZeszytowaAWA.Checked = True Then Oprawa = 2
            If My.Forms.Form_Glowna.ButtonItem_SzytoKlejona.Checked = True Then Oprawa = 3
            If My.Forms.Form_Glowna.ButtonItem_KlejonaANA.Checked = True Then Oprawa = 4
            If My.Forms.Form_Glowna.ButtonItem_StronyPowielone.Checked = True Then Oprawa = 5
            If My.Forms.Form_Glowna.ButtonItem_KartyPowieloneK.Checked = True Then Oprawa = 6
            If My.Forms.Form_Glowna.ButtonItem_ZeszytowaANA.Checked = True Then Oprawa = 7
            If My.Forms.Form_Glowna.ButtonItem_KartyPowielone.Checked = True Then Oprawa = 8
            If My.Forms.Form_Glowna.ButtonItem_SzytoKlejonaCyfra.Checked = True Then Oprawa = 9
            ' The field order on this line is the file format. Readers split on spaces, so
            ' reordering or inserting a field shifts every later value. Decimals use the invariant
            ' culture so 210.5 is written with a dot under any regional setting. Booleans are
            ' written as True or False, and SelectedIndex is -1 when no fold scheme is chosen.
            objStreamWriter.WriteLine(My.Forms.Form_Glowna.NUD_HNetto_m.Value.ToString(Globalization.CultureInfo.InvariantCulture) & " " & My.Forms.Form_Glowna.NUD_VNetto_m.Value.ToString(Globalization.CultureInfo.InvariantCulture) & " " & My.Forms.Form_Glowna.ChB_SpadyRowne_m.Checked & " " & My.Forms.Form_Glowna.NUD_Sz_m.Value.ToString(Globalization.CultureInfo.InvariantCulture) & " " & My.Forms.Form_Glowna.NUD_Sw_m.Value.ToString(Globalization.CultureInfo.InvariantCulture) & " " & My.Forms.Form_Glowna.NUD_Sg_m.Value.ToString(Globalization.CultureInfo.InvariantCulture) & " " & My.Forms.Form_Glowna.NUD_Sd_m.Value.ToString(Globalization.CultureInfo.InvariantCulture) & " " & SpadTekst & " " & My.Forms.Form_Glowna.CBox_SchematFalcowania.SelectedIndex & " " & AWS & " " & AWSC & " " & Oprawa)
            ' Close flushes the buffered text to disk and releases the file; without it the data
            ' line may never be written.
            objStreamWriter.Close()
            System.Windows.Forms.Cursor.Current = Cursors.Default
        Catch Exp As Exception
            ' Closing here releases the handle after a failed write, so the file is not left
            ' locked. The truncated file stays on disk.
            If objStreamWriter IsNot Nothing Then objStreamWriter.Close()
            ' The exception is swallowed, so callers get no return value or error and cannot tell
            ' that the save failed.
            ShowMessageDialog(Messages.txtNie_mozna_zapisac_ustawien_do_pliku + vbNewLine + vbNewLine, Messages.txtKomunikat, "48", "", "", "!"c)
        End Try
    End Sub
    ''' <summary>
    ''' Writes the impositioning layout to its own fixed file, with the same header and version
    ''' lines as SaveSettingsFile but a different data line.
    ''' </summary>
    Public Sub SaveRotationSettings()
        Dim Fpath As String = BasePath + "\LayoutImpozycjoner.TaltelioImpozycjoner"
        Dim objStreamWriter As IO.StreamWriter = Nothing
        Try
            objStreamWriter = New IO.StreamWriter(Fpath)
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            objStreamWriter.WriteLine("[PARAMETRY FALCOWANIA]")
            objStreamWriter.WriteLine("1 V#" & My.Application.Info.Version.Major & " " & My.Application.Info.Version.Minor)

            ' The rotation is written as the reader's PP (0 degrees) or LEFT (90 degrees), and it
            ' stays PP when neither button is checked.
            Dim ObrotStrony As String = "PP"
            If My.Forms.Form_Glowna.ButtonX_Obrot_0.Checked = True Then ObrotStrony = "PP"
            If My.Forms.Form_Glowna.ButtonX_Obrot_90.Checked = True Then ObrotStrony = "LEFT"
            ' The five print-mode buttons collapse to 1 to 5; the last checked one wins, and 0
            ' means none is checked.
            Dim DrukJType As Integer = 0
            If My.Forms.Form_Glowna.ButtonX_Jednostronny.Checked = True Then DrukJType = 1
            If My.Forms.Form_Glowna.ButtonX_DwustronnyPelnyB.Checked = True Then DrukJType = 2
            If My.Forms.Form_Glowna.ButtonX_DwustronnyPelnyC.Checked = True Then DrukJType = 3
            If My.Forms.Form_Glowna.ButtonX_DwustronnyNiepelnyB.Checked = True Then DrukJType = 4
            If My.Forms.Form_Glowna.ButtonX_DwustronnyNiepelnyC.Checked = True Then DrukJType = 5

            ' Field order: net width, net height, rotation, columns, rows, equal-bleeds flag,
            ' spacing, three bleed values, print-mode code, symmetric-bleeds flag. The column and
            ' row counts are converted without InvariantCulture, so a fractional value would use
            ' the regional decimal separator.
            objStreamWriter.WriteLine(My.Forms.Form_Glowna.NUD_HNetto_i.Value.ToString(Globalization.CultureInfo.InvariantCulture) & " " & My.Forms.Form_Glowna.NUD_VNetto_i.Value.ToString(Globalization.CultureInfo.InvariantCulture) & " " & ObrotStrony & " " & My.Forms.Form_Glowna.NUD_UzytkiKolumny.Value & " " & My.Forms.Form_Glowna.NUD_UzytkiWiersze.Value & " " & My.Forms.Form_Glowna.ChB_SpadyRowne_i.Checked & " " & My.Forms.Form_Glowna.SpacingInput.Value.ToString(Globalization.CultureInfo.InvariantCulture) & " " & My.Forms.Form_Glowna.NUD_Sp_i.Value.ToString(Globalization.CultureInfo.InvariantCulture) & " " & My.Forms.Form_Glowna.NUD_Sg_i.Value.ToString(Globalization.CultureInfo.InvariantCulture) & " " & My.Forms.Form_Glowna.NUD_Sd_i.Value.ToString(Globalization.CultureInfo.InvariantCulture) & " " & DrukJType & " " & My.Forms.Form_Glowna.ButtonX_SpadySymetryczne.Checked)
            objStreamWriter.Close()
            System.Windows.Forms.Cursor.Current = Cursors.Default
        Catch Exp As Exception
            If objStreamWriter IsNot Nothing Then objStreamWriter.Close()
            ShowMessageDialog(Messages.txtNie_mozna_zapisac_ustawien_do_pliku + vbNewLine + vbNewLine, Messages.txtKomunikat, "48", "", "", "!"c)
        End Try
    End Sub
    ''' <summary>
    ''' Lo affects the file name only when LiczbaRodzajowArkuszy is True: it writes set Lo's file, the
    ''' one the start and the set switch copy over the fixed working file written otherwise.
    ''' </summary>
    Public Sub ExportSettings(ByVal Lo As Integer, ByVal LiczbaRodzajowArkuszy As Boolean)
        ' The default target is one fixed working file whose name comes from the string table.
        Dim Fpath As String = BasePath + Resources2.StringTable.LookupText(183356)
        If LiczbaRodzajowArkuszy Then
            ' With Lo = 2 the name is the prefix text, then "2", then the suffix text, so each set
            ' gets its own file.
            Fpath = BasePath + Resources2.StringTable.LookupText(183318) + CStr(Lo) + Resources2.StringTable.LookupText(182590)
        End If
        Dim objStreamWriter As IO.StreamWriter = Nothing

        Try
            objStreamWriter = New IO.StreamWriter(Fpath)
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            ' WriteSettings2 receives the open writer and writes the whole content; closing the
            ' writer stays with this method, on both the success and the error path.
            WriteSettings2(objStreamWriter)
            objStreamWriter.Close()
            System.Windows.Forms.Cursor.Current = Cursors.Default
        Catch Exp As Exception
            If objStreamWriter IsNot Nothing Then objStreamWriter.Close()
            ' Uses the same message and dialog arguments as the other two writers, so a failure
            ' here looks the same to the user.
            ShowMessageDialog(Messages.txtNie_mozna_zapisac_ustawien_do_pliku + vbNewLine + vbNewLine, Messages.txtKomunikat, "48", "", "", "!"c)
        End Try
    End Sub
End Module
End Namespace
