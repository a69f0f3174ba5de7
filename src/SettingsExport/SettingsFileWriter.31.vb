' Reads and writes the plain-text settings files behind the UCHIDA marker form. LoadMarkers fills
' the form's per-set arrays for sets 1 to 5 from a sectioned file. LoadMarkerSettings then reads a
' header section for the active set number and labels the five set buttons with the names
' LoadMarkers stored, so LoadMarkers must run first for the labels to be current. SaveSettings2
' writes that header through WriteHeader to the main file or to a per-set file. CreateMissingFiles
' writes default headers for two fixed files and restores an empty or missing main file from the
' current set's file; LoadMarkerSettings calls it when the header marker is absent.
Imports System.IO
Imports Impozycjoner

Namespace SettingsExport
Partial Module SettingsFileWriter

#Region " UCHIDA "

    ''' <summary>
    ''' Expected layout: a first line whose first field is the number of lines per set, then for
    ''' each set n a header line equal to the marker text followed by n, then that many lines: the
    ''' name, a 6-field spacing line, and two 16-field lines for the first and second element. Fewer
    ''' than 4 lines per set makes the ar_um indexing below throw.
    ''' </summary>
    Public Sub LoadMarkers(ByVal plik_UCHIDA_sciezka As String)
        Dim sr_um As New StreamReader(plik_UCHIDA_sciezka)
        Try
        Dim s_um As String = ""
        Dim i_um As Integer = 1
        Dim l_um As Integer = 1
        Dim s() As String
        Dim j_um As Integer

        s = Split(sr_um.ReadLine(), Resources2.StringTable.LookupText(10574))
        i_um = s(0)

        ' Extra fields of the first line are read if present, and the exception from a short line
        ' is swallowed; the For loop below overwrites j_um in any case.
        Try
            j_um = s(1) & s(2)
        Catch ex As Exception

        End Try

        For j_um = 1 To 5 'ilość zestawów w systemie
            ' The search resumes wherever the previous set stopped, so sets must appear in
            ' ascending order; a set-2 header placed before set 1 is read past and never found.
            ' EndOfStream is checked after each read, so a header on the file's last line also
            ' ends the load, and sets already loaded stay in the form.
            Do While s_um <> Resources2.StringTable.LookupText(95106) & j_um
                s_um = sr_um.ReadLine()
                If sr_um.EndOfStream() Then
                    sr_um.Close()
                    Exit Sub
                End If
            Loop

            ' Index 0 is unused and lines go to 1..i_um; for example, i_um = 4 puts the name in
            ' ar_um(1) and the second-element line in ar_um(4).
            Dim ar_um(i_um) As String
            For l_um = 1 To i_um
                ar_um(l_um) = sr_um.ReadLine()
            Next


            My.Forms.Znaczniki_UCHIDA.UCHIDA_Nazwa(j_um) = ar_um(1)
            ' Fields are split on the separator the writer joins them with. The string values are converted
            ' implicitly into the form's typed arrays, so a non-numeric token throws here.
            Dim ar_ul() As String = Split(ar_um(2), Resources2.StringTable.LookupText(10574))
            My.Forms.Znaczniki_UCHIDA.UCHIDA_II_OdstepWzdluzne(j_um) = ar_ul(0)
            My.Forms.Znaczniki_UCHIDA.UCHIDA_II_OdstepPoprzeczne(j_um) = ar_ul(1)
            My.Forms.Znaczniki_UCHIDA.UCHIDA_SB_OdstepWzdluzneMinimalny(j_um) = ar_ul(2)
            My.Forms.Znaczniki_UCHIDA.UCHIDA_SB_OdstepPoprzeczneMinimalny(j_um) = ar_ul(3)
            My.Forms.Znaczniki_UCHIDA.UCHIDA_SB_RysujOstatniaScinka(j_um) = ar_ul(4)
            My.Forms.Znaczniki_UCHIDA.UCHIDA_SB_DI_OstatniaScinka(j_um) = ar_ul(5)


            ' Needs at least 16 fields; a shorter line throws IndexOutOfRangeException before the
            ' rest of this set's arrays are filled.
            Dim ar() As String = Split(ar_um(3), Resources2.StringTable.LookupText(10574))


            My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_rysuj(j_um) = ar(0)
            My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_centrowany_value(j_um) = ar(1)
            My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_value(j_um) = ar(2)
            My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H_value(j_um) = ar(3)
            My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_value(j_um) = ar(4)
            My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_SB_H1_value(j_um) = ar(5)
            My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_SB_H_value(j_um) = ar(6)
            My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_SB_H2_value(j_um) = ar(7)

            My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_ml(j_um) = ar(8)
            My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_mp(j_um) = ar(9)

            My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_V1_value(j_um) = ar(10)
            My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_V_value(j_um) = ar(11)
            My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_V2_value(j_um) = ar(12)

            My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_SB_V1_value(j_um) = ar(13)
            My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_SB_V_value(j_um) = ar(14)
            My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_SB_V2_value(j_um) = ar(15)

            ' Uses the same 16-field order as the first-element line, mapped onto the 2el arrays.
            Dim ark() As String = Split(ar_um(4), Resources2.StringTable.LookupText(10574))

            My.Forms.Znaczniki_UCHIDA.UCHIDA_2el_rysuj(j_um) = ark(0)
            My.Forms.Znaczniki_UCHIDA.UCHIDA_2el_centrowany_value(j_um) = ark(1)
            My.Forms.Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_value(j_um) = ark(2)
            My.Forms.Znaczniki_UCHIDA.UCHIDA_2el_DI_H_value(j_um) = ark(3)
            My.Forms.Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_value(j_um) = ark(4)
            My.Forms.Znaczniki_UCHIDA.UCHIDA_2el_SB_H1_value(j_um) = ark(5)
            My.Forms.Znaczniki_UCHIDA.UCHIDA_2el_SB_H_value(j_um) = ark(6)
            My.Forms.Znaczniki_UCHIDA.UCHIDA_2el_SB_H2_value(j_um) = ark(7)

            My.Forms.Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_ml(j_um) = ark(8)
            My.Forms.Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_mp(j_um) = ark(9)

            My.Forms.Znaczniki_UCHIDA.UCHIDA_2el_DI_V1_value(j_um) = ark(10)
            My.Forms.Znaczniki_UCHIDA.UCHIDA_2el_DI_V_value(j_um) = ark(11)
            My.Forms.Znaczniki_UCHIDA.UCHIDA_2el_DI_V2_value(j_um) = ark(12)

            My.Forms.Znaczniki_UCHIDA.UCHIDA_2el_SB_V1_value(j_um) = ark(13)
            My.Forms.Znaczniki_UCHIDA.UCHIDA_2el_SB_V_value(j_um) = ark(14)
            My.Forms.Znaczniki_UCHIDA.UCHIDA_2el_SB_V2_value(j_um) = ark(15)

        Next

        Finally
            ' Also runs after the Exit Sub above; closing an already closed StreamReader has no
            ' further effect.
            sr_um.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Finds the bare marker line (with no set number) that WriteHeader writes and takes the next
    ''' line's first field as a line count. It then reads that many lines; the first of them carries
    ''' the active set number and the value for sb_UCHIDA.
    ''' </summary>
    Public Sub LoadMarkerSettings(ByVal plik_settings_kolekcja As String)
        Dim sr_um As New StreamReader(plik_settings_kolekcja)
        Try
        Dim s_um As String = ""
        Dim i_um As Integer = 1

        Dim czy_brak_pliku_za_dlugi As Boolean = False


        ' If the marker is never found, the file is deleted and CreateMissingFiles(False)
        ' regenerates defaults. The reopen below succeeds only if this path is one of the files
        ' CreateMissingFiles writes; otherwise the StreamReader constructor throws.
        Do While s_um <> Resources2.StringTable.LookupText(95106)
            s_um = sr_um.ReadLine()
            If sr_um.EndOfStream() Then
                czy_brak_pliku_za_dlugi = True
                sr_um.Close()
                If System.IO.File.Exists(plik_settings_kolekcja) Then
                    System.IO.File.Delete(plik_settings_kolekcja)
                End If
                CreateMissingFiles(False)
                Exit Do
            End If

        Loop
        If czy_brak_pliku_za_dlugi Then
            sr_um = New StreamReader(plik_settings_kolekcja)
            ' Skips the regenerated marker line; a file that ends here leaves the form unchanged.
            s_um = sr_um.ReadLine()
            If sr_um.EndOfStream() Then
                sr_um.Close()
                Exit Sub
            End If
        End If

        Dim s() As String = Split(sr_um.ReadLine, Resources2.StringTable.LookupText(10574))
        i_um = s(0)

        Dim storedLines(i_um) As String
        ' The To bound is evaluated once when the loop starts, so reusing i_um as the counter
        ' still reads the original count; for example, a count of 2 fills storedLines(1) and
        ' storedLines(2).
        For i_um = 1 To i_um
            storedLines(i_um) = sr_um.ReadLine()
        Next
        ' The names come from UCHIDA_Nazwa, which LoadMarkers fills. They are set before the
        ' header line is parsed, so a parse failure below still leaves the labels updated.
        My.Forms.Znaczniki_UCHIDA.btn_dz1.Text = My.Forms.Znaczniki_UCHIDA.UCHIDA_Nazwa(1)
        My.Forms.Znaczniki_UCHIDA.btn_dz2.Text = My.Forms.Znaczniki_UCHIDA.UCHIDA_Nazwa(2)
        My.Forms.Znaczniki_UCHIDA.btn_dz3.Text = My.Forms.Znaczniki_UCHIDA.UCHIDA_Nazwa(3)
        My.Forms.Znaczniki_UCHIDA.btn_dz4.Text = My.Forms.Znaczniki_UCHIDA.UCHIDA_Nazwa(4)
        My.Forms.Znaczniki_UCHIDA.btn_dz5.Text = My.Forms.Znaczniki_UCHIDA.UCHIDA_Nazwa(5)

        Dim so() As String = Split(storedLines(1), Resources2.StringTable.LookupText(10574))
        ' Matches the third line of WriteHeader: the active set number, the separator, then the
        ' checked state of ButtonX_ZnacznikiWycinarek, which is converted implicitly into
        ' sb_UCHIDA.Value.
        ActiveSetNumber = so(0)

        My.Forms.Znaczniki_UCHIDA.sb_UCHIDA.Value = so(1)

        Finally
            sr_um.Close()
        End Try


    End Sub
    ' The start-up load and the set switch read the section written by SaveSettings2
    ' (WriteHeader) under these names.
    Public Sub LoadMarkerOptions(ByVal plik_settings_kolekcja As String)
        LoadMarkerSettings(plik_settings_kolekcja)
    End Sub
    Public Sub LoadSetSettings(ByVal plik_settings_kolekcja As String)
        LoadMarkerSettings(plik_settings_kolekcja)
    End Sub
#End Region

    ''' <summary>
    ''' With czy_zapis_zz_pliku False the main file is written; with True the per-set file for
    ''' nr_zest_fas is written instead, so set 3 gives BasePath, prefix, 3, suffix, the same name
    ''' CreateMissingFiles copies from. The StreamWriter is opened outside the Try, so a failure to
    ''' open it propagates to the caller rather than showing the dialog.
    ''' </summary>
    Public Sub SaveSettings2(ByVal nr_zest_fas As Integer, ByVal czy_zapis_zz_pliku As Boolean)
        Dim sciezka_do_pliku As String = BasePath & Resources2.StringTable.LookupText(95004)
        If czy_zapis_zz_pliku Then
            sciezka_do_pliku = BasePath & Resources2.StringTable.LookupText(183278) & nr_zest_fas & Resources2.StringTable.LookupText(182590)
        End If

        Dim sw As New StreamWriter(sciezka_do_pliku)
        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor


            WriteHeader(sw)

            sw.Close()
            System.Windows.Forms.Cursor.Current = Cursors.Default

        Catch ex As Exception
            sw.Close()
            ShowMessageDialog(Messages.txtNie_mozna_zapisac_ustawien_do_pliku & Resources2.StringTable.LookupText(95134), Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "!"c)

        End Try

    End Sub

    ''' <summary>
    ''' Writes three lines in the order LoadMarkerSettings reads them: the bare marker, the version
    ''' line built from the major and minor numbers, and the active set number with the button
    ''' state. The caller owns the writer and closes it.
    ''' </summary>
    Public Sub WriteHeader(ByVal sw As StreamWriter)
        sw.WriteLine(Resources2.StringTable.LookupText(95106))

        sw.WriteLine(Resources2.StringTable.LookupText(47118) & My.Application.Info.Version.Major & Resources2.StringTable.LookupText(10574) & My.Application.Info.Version.Minor)

        sw.WriteLine(ActiveSetNumber & Resources2.StringTable.LookupText(10574) & My.Forms.Form_Glowna.ButtonX_ZnacznikiWycinarek.Checked)
    End Sub

    ''' <summary>
    ''' Each of the two fixed files is rewritten when it is missing, when it is empty, or when
    ''' wymus_zapis is True. The main file ignores wymus_zapis and is only restored from the set
    ''' file when it is missing or empty.
    ''' </summary>
    Public Sub CreateMissingFiles(ByVal wymus_zapis As Boolean)
        Dim czyZerowyRozmiar As Boolean = False

        If System.IO.File.Exists(BasePath & Resources2.StringTable.LookupText(197832)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & Resources2.StringTable.LookupText(197832)).Length = 0 Then
                czyZerowyRozmiar = True
            End If
        End If

        ' Example: an existing non-empty file with wymus_zapis False evaluates to False Or False
        ' Or False, so the file is kept as it is.
        If System.IO.File.Exists(BasePath & Resources2.StringTable.LookupText(197832)) = False Or (System.IO.File.Exists(BasePath & Resources2.StringTable.LookupText(197832)) And wymus_zapis) Or czyZerowyRozmiar Then
            Try
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

                ' The default content repeats the marker and version lines of WriteHeader but ends
                ' with the fixed line from lookup 197890 instead of the set-number line.
                Using sw As New StreamWriter(BasePath & Resources2.StringTable.LookupText(197832))
                sw.WriteLine(Resources2.StringTable.LookupText(95106))

                sw.WriteLine(Resources2.StringTable.LookupText(47118) & My.Application.Info.Version.Major & Resources2.StringTable.LookupText(10574) & My.Application.Info.Version.Minor)
                sw.WriteLine(Resources2.StringTable.LookupText(197890))
                End Using

                System.Windows.Forms.Cursor.Current = Cursors.Default

            Catch ex As Exception
                ShowMessageDialog(Messages.txtNie_mozna_zapisac_ustawien_do_pliku & Resources2.StringTable.LookupText(197908), Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "!"c)
            End Try
        End If

        czyZerowyRozmiar = False
        If System.IO.File.Exists(BasePath & Resources2.StringTable.LookupText(197948)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & Resources2.StringTable.LookupText(197948)).Length = 0 Then
                czyZerowyRozmiar = True
            End If
        End If

        ' Applies the same missing, forced or empty rule to the second fixed file, with its own
        ' error message suffix.
        If System.IO.File.Exists(BasePath & Resources2.StringTable.LookupText(197948)) = False Or (System.IO.File.Exists(BasePath & Resources2.StringTable.LookupText(197948)) And wymus_zapis) Or czyZerowyRozmiar Then
            Try
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

                Using sw As New StreamWriter(BasePath & Resources2.StringTable.LookupText(197948))
                sw.WriteLine(Resources2.StringTable.LookupText(95106))

                sw.WriteLine(Resources2.StringTable.LookupText(47118) & My.Application.Info.Version.Major & Resources2.StringTable.LookupText(10574) & My.Application.Info.Version.Minor)
                sw.WriteLine(Resources2.StringTable.LookupText(197890))
                End Using

                System.Windows.Forms.Cursor.Current = Cursors.Default

            Catch ex As Exception
                ShowMessageDialog(Messages.txtNie_mozna_zapisac_ustawien_do_pliku & Resources2.StringTable.LookupText(198006), Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "!"c)
            End Try
        End If


        czyZerowyRozmiar = False
        If System.IO.File.Exists(BasePath & Resources2.StringTable.LookupText(95004)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & Resources2.StringTable.LookupText(95004)).Length = 0 Then
                czyZerowyRozmiar = True
            End If
        End If

        If System.IO.File.Exists(BasePath & Resources2.StringTable.LookupText(95004)) = False Then
            czyZerowyRozmiar = True
        End If

        ' Copies the per-set file for My.Settings.Zestaw over the main file; for example, Zestaw 2
        ' copies the set-2 file. If that file is missing too, the main file stays missing or
        ' empty.
        If czyZerowyRozmiar Then
            If System.IO.File.Exists(BasePath & Resources2.StringTable.LookupText(183278) & My.Settings.Zestaw & Resources2.StringTable.LookupText(182590)) Then
                System.IO.File.Copy(BasePath & Resources2.StringTable.LookupText(183278) & My.Settings.Zestaw & Resources2.StringTable.LookupText(182590), BasePath & Resources2.StringTable.LookupText(95004), True)
            End If
        End If
    End Sub

End Module
End Namespace
