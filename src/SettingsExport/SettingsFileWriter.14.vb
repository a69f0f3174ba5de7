Imports System.IO
Imports System.Management
Imports System.Reflection
Imports DevComponents.DotNetBar


Namespace SettingsExport
Partial Module SettingsFileWriter

#Region "Writing ways of impose files"

    ''' <summary>
    ''' Method for writing setting file with all settings sections.
    ''' </summary>
    ''' <param name="UPDATE"> boolean value for rewrite file if it is true and file
    ''' already exist. If exist and value is false don't write anything. </param>
    ''' <remarks></remarks>
    Public Sub WriteFullSettings(ByVal UPDATE As Boolean)
        ' A zero-length settings file counts as missing, so it is rewritten even when UPDATE is
        ' False.
        Dim is_file_length0 As Boolean = False
        If File.Exists(BasePath & "\exactly.cfg") Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & "\exactly.cfg").
                Length = 0 Then
                is_file_length0 = True
            End If
        End If
        ' And binds tighter than Or, so this reads: file missing, or (file exists and UPDATE), or
        ' file empty. An existing non-empty file is left untouched when UPDATE is False.
        If Not File.Exists(BasePath & "\exactly.cfg") Or
            File.Exists(BasePath & "\exactly.cfg") And UPDATE Or
            is_file_length0 = True Then 'do it only if file don't exist or is needed update
            Try
                Cursor.Current = Cursors.WaitCursor

                ' This StreamWriter constructor truncates an existing file and writes UTF-8, which
                ' keeps the Polish characters in the lines below.
                Using filewrite As New StreamWriter(BasePath & "\exactly.cfg")
                filewrite.WriteLine(";Plik ustawień dla zestawu: Exactly")
                filewrite.WriteLine("[_subp] ;Program: Impozycjoner wersja " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor)
                ' Settings file format version, kept separate from the program version above.
                filewrite.WriteLine("_ver=0 ;Wersja pliku ustawień")
                filewrite.WriteLine("[Komunikaty] ;Ustawienia komunikatów")
                filewrite.WriteLine("ckbBrakWymagArkusza=True ;Komunikat o braku wymaganego szablonu w formacie")
                filewrite.WriteLine("ckbBrakRozmiaruPapieru=True ;Komunikat o braku definicji papieru dla formatu oraz sugestia rozwiązania")
                ' Up to 8 pages the message about missing pages is still shown.
                filewrite.WriteLine("txtIloscStronImp=8 ;Maksymalna ilość stron, po których jeszcze pojawia się komunikat o brakujących stronach")
                ' This section header is written with no keys under it.
                filewrite.WriteLine(
                    "[ImportDruk] ;Zakładka Wejście - wyjście, sekcja: zestaw oraz wyjście (import i druk)")
                End Using

                Cursor.Current = Cursors.Default
            Catch ex As Exception
                Cursor.Current = Cursors.Default
                ' Any exception from opening or writing the file lands here. The dialog is shown
                ' and the method goes on to the next steps.
                ShowMessageDialog(Impozycjoner.Messages.txtNie_mozna_zapisac_ustawien_do_pliku & ".impuwt",
                               Impozycjoner.Messages.txtKomunikat, "LACENT", "", "", "!"c)
            End Try
        End If

        ' Reset so the result of the first check does not carry over. The file is tested again
        ' after the write above.
        is_file_length0 = False
        If File.Exists(BasePath & "\exactly.cfg") Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & "\exactly.cfg").
                Length = 0 Then
                is_file_length0 = True
            End If
        End If
        If Not File.Exists(BasePath & "\exactly.cfg") Or
            File.Exists(BasePath & "\exactly.cfg") And UPDATE Or
            is_file_length0 = True Then 'do it only if file don't exist or is needed update
            Try
                Cursor.Current = Cursors.WaitCursor

                Using filewrite As New StreamWriter(BasePath & "\exactly.cfg")
                filewrite.WriteLine(";Plik ustawień dla zestawu: Exactly")
                filewrite.WriteLine("[_subp] ;Program: Impozycjoner wersja " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor)
                filewrite.WriteLine("_ver=0 ;Wersja pliku ustawień")
                filewrite.WriteLine("[Komunikaty] ;Ustawienia komunikatów")
                filewrite.WriteLine("ckbBrakWymagArkusza=True ;Komunikat o braku wymaganego szablonu w formacie")
                filewrite.WriteLine("ckbBrakRozmiaruPapieru=True ;Komunikat o braku definicji papieru dla formatu oraz sugestia rozwiązania")
                filewrite.WriteLine("txtIloscStronImp=8 ;Maksymalna ilość stron, po których jeszcze pojawia się komunikat o brakujących stronach")
                filewrite.WriteLine(
                    "[ImportDruk] ;Zakładka Wejście - wyjście, sekcja: zestaw oraz wyjście (import i druk)")
                End Using

                Cursor.Current = Cursors.Default
            Catch ex As Exception
                Cursor.Current = Cursors.Default
                ShowMessageDialog(Impozycjoner.Messages.txtNie_mozna_zapisac_ustawien_do_pliku & ".cfg",
                               Impozycjoner.Messages.txtKomunikat, "LACENT", "", "", "!"c)
            End Try
        End If

        ' Check if files in presets list
        ' if not then add new position by copy of predefined settings file
        is_file_length0 = False
        ' An empty preset list is treated the same as a missing one and is seeded from the
        ' template.
        If File.Exists(BasePath & "\exactly_cfg.txt") Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & "\exactly_cfg.txt").
                Length = 0 Then
                is_file_length0 = True
            End If
        End If
        If Not File.Exists(BasePath & "\exactly_cfg.txt") Then
            is_file_length0 = True
        End If

        If is_file_length0 Then
            ' The template is chosen by My.Settings.Zestaw, not by this preset's own name. For
            ' Zestaw "Exactly" this is Paski\PredefinedSettings_Exactly.cfg. If the template is
            ' missing, the list stays missing or empty and no message is shown.
            If File.Exists(BasePath & "\Paski\PredefinedSettings_" & My.Settings.Zestaw & ".cfg") Then
                ' Overwrite must be True because an empty list file may already exist. A copy
                ' failure is reported like a failed write.
                Try
                    File.Copy(BasePath & "\Paski\PredefinedSettings_" & My.Settings.Zestaw & ".cfg",
                              BasePath & "\exactly_cfg.txt", True)
                Catch ex As Exception
                    ShowMessageDialog(Impozycjoner.Messages.txtNie_mozna_zapisac_ustawien_do_pliku & ".cfg",
                                   Impozycjoner.Messages.txtKomunikat, "LACENT", "", "", "!"c)
                End Try
            End If
        End If
    End Sub


    ''' <summary>
    ''' Method for writing setting file with basic settings.
    ''' </summary>
    ''' <param name="UPDATE"> boolean value for rewrite file if it is true and file
    ''' already exist. If exist and value is false don't write anything.</param>
    ''' <remarks></remarks>
    Public Sub WriteBasicSettings(ByVal UPDATE As Boolean)
        ' Writes exactly1.cfg with the header, program version and file version only. It uses the
        ' same exist/empty/UPDATE rules as WriteFullSettings.
        Dim is_file_length0 As Boolean = False
        If File.Exists(BasePath & "\exactly1.cfg") Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & "\exactly1.cfg").
                Length = 0 Then
                is_file_length0 = True
            End If
        End If
        If Not File.Exists(BasePath & "\exactly1.cfg") Or
            File.Exists(BasePath & "\exactly1.cfg") And UPDATE Or
            is_file_length0 = True Then 'do it only if file don't exist or is needed update
            Try
                Cursor.Current = Cursors.WaitCursor

                Using filewrite As New StreamWriter(BasePath & "\exactly1.cfg")
                filewrite.WriteLine(";Plik ustawień dla zestawu: Exactly")
                filewrite.WriteLine("[_subp] ;Program: Impozycjoner wersja " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor)
                filewrite.WriteLine("_ver=0 ;Wersja pliku ustawień")
                End Using

                Cursor.Current = Cursors.Default
            Catch ex As Exception
                Cursor.Current = Cursors.Default
                ShowMessageDialog(Impozycjoner.Messages.txtNie_mozna_zapisac_ustawien_do_pliku & ".impuwt",
                               Impozycjoner.Messages.txtKomunikat, "LACENT", "", "", "!"c)
            End Try
        End If

        is_file_length0 = False
        If File.Exists(BasePath & "\exactly1.cfg") Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & "\exactly1.cfg").
                Length = 0 Then
                is_file_length0 = True
            End If
        End If
        If Not File.Exists(BasePath & "\exactly1.cfg") Or
            File.Exists(BasePath & "\exactly1.cfg") And UPDATE Or
            is_file_length0 = True Then 'do it only if file don't exist or is needed update
            Try
                Cursor.Current = Cursors.WaitCursor

                Using filewrite As New StreamWriter(BasePath & "\exactly1.cfg")
                filewrite.WriteLine(";Plik ustawień dla zestawu: Exactly")
                filewrite.WriteLine("[_subp] ;Program: Impozycjoner wersja " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor)
                filewrite.WriteLine("_ver=0 ;Wersja pliku ustawień")
                End Using

                Cursor.Current = Cursors.Default
            Catch ex As Exception
                Cursor.Current = Cursors.Default
                ShowMessageDialog(Impozycjoner.Messages.txtNie_mozna_zapisac_ustawien_do_pliku & ".cfg",
                               Impozycjoner.Messages.txtKomunikat, "LACENT", "", "", "!"c)
            End Try
        End If

        ' Check if files in presets list
        ' if not then add new position by copy of predefined settings file
        is_file_length0 = False
        ' The list for this preset is exactly1_cfg.txt. It is seeded from the same Zestaw-based
        ' template as the other presets.
        If File.Exists(BasePath & "\exactly1_cfg.txt") Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & "\exactly1_cfg.txt").
                Length = 0 Then
                is_file_length0 = True
            End If
        End If
        If Not File.Exists(BasePath & "\exactly1_cfg.txt") Then
            is_file_length0 = True
        End If

        If is_file_length0 Then
            If File.Exists(BasePath & "\Paski\PredefinedSettings_" & My.Settings.Zestaw & ".cfg") Then
                Try
                    File.Copy(BasePath & "\Paski\PredefinedSettings_" & My.Settings.Zestaw & ".cfg",
                              BasePath & "\exactly1_cfg.txt", True)
                Catch ex As Exception
                    ShowMessageDialog(Impozycjoner.Messages.txtNie_mozna_zapisac_ustawien_do_pliku & ".cfg",
                                   Impozycjoner.Messages.txtKomunikat, "LACENT", "", "", "!"c)
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Method for writing setting file with minimal settings.
    ''' </summary>
    ''' <param name="UPDATE"> boolean value for rewrite file if it is true and file
    ''' already exist. If exist and value is false don't write anything.</param>
    ''' <remarks></remarks>
    Public Sub WriteMinimalSettings(ByVal UPDATE As Boolean)
        ' Writes phoenix.cfg with the Phoenix header, program version and file version only. It
        ' uses the same exist/empty/UPDATE rules as the other writers.
        Dim is_file_length0 As Boolean = False
        If File.Exists(BasePath & "\phoenix.cfg") Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & "\phoenix.cfg").
                Length = 0 Then
                is_file_length0 = True
            End If
        End If
        If Not File.Exists(BasePath & "\phoenix.cfg") Or
            File.Exists(BasePath & "\phoenix.cfg") And UPDATE Or
            is_file_length0 = True Then 'do it only if file don't exist or is needed update
            Try
                Cursor.Current = Cursors.WaitCursor

                Using filewrite As New StreamWriter(BasePath & "\phoenix.cfg")
                filewrite.WriteLine(";Plik ustawień dla zestawu: Phoenix")
                filewrite.WriteLine("[_subp] ;Program: Impozycjoner wersja " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor)
                filewrite.WriteLine("_ver=0 ;Wersja pliku ustawień")
                End Using

                Cursor.Current = Cursors.Default
            Catch ex As Exception
                Cursor.Current = Cursors.Default
                ShowMessageDialog(Impozycjoner.Messages.txtNie_mozna_zapisac_ustawien_do_pliku & ".impuwt",
                               Impozycjoner.Messages.txtKomunikat, "LACENT", "", "", "!"c)
            End Try
        End If

        is_file_length0 = False
        If File.Exists(BasePath & "\phoenix.cfg") Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & "\phoenix.cfg").
                Length = 0 Then
                is_file_length0 = True
            End If
        End If
        If Not File.Exists(BasePath & "\phoenix.cfg") Or
            File.Exists(BasePath & "\phoenix.cfg") And UPDATE Or
            is_file_length0 = True Then 'do it only if file don't exist or is needed update
            Try
                Cursor.Current = Cursors.WaitCursor

                Using filewrite As New StreamWriter(BasePath & "\phoenix.cfg")
                filewrite.WriteLine(";Plik ustawień dla zestawu: Phoenix")
                filewrite.WriteLine("[_subp] ;Program: Impozycjoner wersja " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor)
                filewrite.WriteLine("_ver=0 ;Wersja pliku ustawień")
                End Using

                Cursor.Current = Cursors.Default
            Catch ex As Exception
                Cursor.Current = Cursors.Default
                ShowMessageDialog(Impozycjoner.Messages.txtNie_mozna_zapisac_ustawien_do_pliku & ".cfg",
                               Impozycjoner.Messages.txtKomunikat, "LACENT", "", "", "!"c)
            End Try
        End If

        ' Check if files in presets list
        ' if not then add new position by copy of predefined settings file
        is_file_length0 = False
        ' The list for this preset is phoenix_cfg.txt. It is also seeded from the template named
        ' by My.Settings.Zestaw, not from a Phoenix-specific one.
        If File.Exists(BasePath & "\phoenix_cfg.txt") Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & "\phoenix_cfg.txt").
                Length = 0 Then
                is_file_length0 = True
            End If
        End If
        If Not File.Exists(BasePath & "\phoenix_cfg.txt") Then
            is_file_length0 = True
        End If

        If is_file_length0 Then
            If File.Exists(BasePath & "\Paski\PredefinedSettings_" & My.Settings.Zestaw & ".cfg") Then
                Try
                    File.Copy(BasePath & "\Paski\PredefinedSettings_" & My.Settings.Zestaw & ".cfg",
                              BasePath & "\phoenix_cfg.txt", True)
                Catch ex As Exception
                    ShowMessageDialog(Impozycjoner.Messages.txtNie_mozna_zapisac_ustawien_do_pliku & ".cfg",
                                   Impozycjoner.Messages.txtKomunikat, "LACENT", "", "", "!"c)
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as WriteMinimalSettings, for the second Phoenix settings file and its presets list.
    ''' </summary>
    Public Sub WriteMinimalSettings2(ByVal UPDATE As Boolean)
        WriteSettingsHeaderFile(UPDATE, "\phoenix2.cfg", "Phoenix")
    End Sub

    ''' <summary>
    ''' Same as WriteMinimalSettings, for the Default settings file and its presets list.
    ''' </summary>
    Public Sub WriteDefaultSettings(ByVal UPDATE As Boolean)
        WriteSettingsHeaderFile(UPDATE, "\default.cfg", "Default")
    End Sub

    ' Writes the header, program version and file version when the file is missing, empty or
    ' UPDATE is set, then seeds its presets list (name_cfg.txt) from the set's template.
    Private Sub WriteSettingsHeaderFile(ByVal UPDATE As Boolean, ByVal name As String, ByVal setName As String)
        Dim list As String = BasePath & name.Replace(".cfg", "_cfg.txt")
        If Not File.Exists(BasePath & name) OrElse My.Computer.FileSystem.GetFileInfo(BasePath & name).Length = 0 OrElse UPDATE Then
            Try
                Cursor.Current = Cursors.WaitCursor
                Using filewrite As New StreamWriter(BasePath & name)
                filewrite.WriteLine(";Plik ustawień dla zestawu: " & setName)
                filewrite.WriteLine("[_subp] ;Program: Impozycjoner wersja " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor)
                filewrite.WriteLine("_ver=0 ;Wersja pliku ustawień")
                End Using
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                Cursor.Current = Cursors.Default
                ShowMessageDialog(Impozycjoner.Messages.txtNie_mozna_zapisac_ustawien_do_pliku & ".cfg",
                               Impozycjoner.Messages.txtKomunikat, "LACENT", "", "", "!"c)
            End Try
        End If
        If Not File.Exists(list) OrElse My.Computer.FileSystem.GetFileInfo(list).Length = 0 Then
            If File.Exists(BasePath & "\Paski\PredefinedSettings_" & My.Settings.Zestaw & ".cfg") Then
                Try
                    File.Copy(BasePath & "\Paski\PredefinedSettings_" & My.Settings.Zestaw & ".cfg", list, True)
                Catch ex As Exception
                    ShowMessageDialog(Impozycjoner.Messages.txtNie_mozna_zapisac_ustawien_do_pliku & ".cfg",
                                   Impozycjoner.Messages.txtKomunikat, "LACENT", "", "", "!"c)
                End Try
            End If
        End If
    End Sub

#End Region
End Module
End Namespace
