' Makes sure the settings files under BasePath exist before they are used, in three groups handled
' by three public methods. Each group has two options files and one working settings file. An
' options file gets a three-line header (format tag, program version, section marker) when it is
' missing, zero bytes long, or when nadpisz is True. The working file is copied from a per-set
' file chosen by My.Settings.Zestaw, only when it is missing or empty. Failed writes or copies are
' caught and reported through ShowMessageDialog, and the next file is still processed.
Namespace SettingsExport
Partial Module SettingsFileWriter

    ''' <summary>
    ''' Handles the A3 group: $$$$$_Opcje_A3.tmp, $$$$$_Opcje_Wklejacz.tmp and
    ''' $$$$$_Ustawienia_A3.tmp. Both options files get the same header, "Wersja A3" and
    ''' "[ustawienia]" around the version line.
    ''' </summary>
    Public Sub EnsureSettingsFiles(ByVal nadpisz As Boolean)

        ' The AndAlso short-circuit means GetFileInfo is only called for a file that exists, so
        ' the length check cannot fail on a missing file.
        Dim pustyPlik As Boolean = False
        If System.IO.File.Exists(BasePath & "\$$$$$_Opcje_A3.tmp") AndAlso _
           My.Computer.FileSystem.GetFileInfo(BasePath & "\$$$$$_Opcje_A3.tmp").Length = 0 Then
            pustyPlik = True
        End If

        ' The file is rewritten when it is missing, when it is empty, or when nadpisz is True. With nadpisz
        ' True, any existing content is replaced by the bare header.
        If (Not System.IO.File.Exists(BasePath & "\$$$$$_Opcje_A3.tmp")) Or _
                (System.IO.File.Exists(BasePath & "\$$$$$_Opcje_A3.tmp") And nadpisz) Or pustyPlik Then
            ' Example: an existing non-empty file with nadpisz False fails all three tests and is
            ' left untouched. A zero-byte file with nadpisz False is rewritten through pustyPlik.
            Try
                Windows.Forms.Cursor.Current = Cursors.WaitCursor
                ' This StreamWriter constructor creates the file or truncates an existing one, so
                ' the header replaces everything rather than being appended.
                Dim sw As New System.IO.StreamWriter(BasePath & "\$$$$$_Opcje_A3.tmp")
                sw.WriteLine("Wersja A3")
                ' Only Major and Minor are written. For version 3.1.x.x the line reads
                ' "Wersja_programu=3.1".
                sw.WriteLine("Wersja_programu=" & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor)
                sw.WriteLine("[ustawienia]")
                sw.Close()

                Windows.Forms.Cursor.Current = Cursors.Default
            Catch ex As Exception
                ' The message appends the short file name on a new line, so the user can tell
                ' which of the files failed.
                Call ShowMessageDialog(Impozycjoner.Messages.txtNie_mozna_zapisac_ustawien_do_pliku & vbCrLf & "(Opcje_A3.tmp)", Impozycjoner.Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "!"c)
            End Try
        End If

        ' Reset before the second file, otherwise an empty Opcje_A3 file would force
        ' Opcje_Wklejacz to be rewritten too.
        pustyPlik = False
        If System.IO.File.Exists(BasePath & "\$$$$$_Opcje_Wklejacz.tmp") AndAlso _
           My.Computer.FileSystem.GetFileInfo(BasePath & "\$$$$$_Opcje_Wklejacz.tmp").Length = 0 Then
            pustyPlik = True
        End If

        If (Not System.IO.File.Exists(BasePath & "\$$$$$_Opcje_Wklejacz.tmp")) Or _
                (System.IO.File.Exists(BasePath & "\$$$$$_Opcje_Wklejacz.tmp") And nadpisz) Or pustyPlik Then
            Try
                Windows.Forms.Cursor.Current = Cursors.WaitCursor
                Dim sw As New System.IO.StreamWriter(BasePath & "\$$$$$_Opcje_Wklejacz.tmp")
                sw.WriteLine("Wersja A3")
                sw.WriteLine("Wersja_programu=" & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor)
                sw.WriteLine("[ustawienia]")
                sw.Close()

                Windows.Forms.Cursor.Current = Cursors.Default
            Catch ex As Exception
                Call ShowMessageDialog(Impozycjoner.Messages.txtNie_mozna_zapisac_ustawien_do_pliku & vbCrLf & "(Opcje_Wklejacz.tmp)", Impozycjoner.Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "!"c)
            End Try
        End If


        ' nowy is True when the working file is zero bytes long. The next condition also sets it
        ' when the file is missing.
        Dim nowy As Boolean = False
        If System.IO.File.Exists(BasePath & "\$$$$$_Ustawienia_A3.tmp") AndAlso _
           My.Computer.FileSystem.GetFileInfo(BasePath & "\$$$$$_Ustawienia_A3.tmp").Length = 0 Then
            nowy = True
        End If

        ' The working settings file ignores nadpisz. It is only filled when it is missing or empty,
        ' never reset over existing content.
        If (Not System.IO.File.Exists(BasePath & "\$$$$$_Ustawienia_A3.tmp")) Then nowy = True
        If nowy Then
            ' The source name includes the current set, for example Ustawienia_A3_2.tmp when
            ' Zestaw is 2. If that source is absent nothing is copied and no message is shown, so
            ' the working file stays missing or empty.
            If System.IO.File.Exists(BasePath & "\Ustawienia_A3_" & My.Settings.Zestaw & ".tmp") Then
                Try
                    ' Overwrite is True because the target may already exist as a zero-byte file,
                    ' and a copy without overwrite would throw in that case.
                    System.IO.File.Copy(BasePath & "\Ustawienia_A3_" & My.Settings.Zestaw & ".tmp", _
                                        BasePath & "\$$$$$_Ustawienia_A3.tmp", True)
                Catch ex As Exception
                    Call ShowMessageDialog(Impozycjoner.Messages.txtNie_mozna_zapisac_ustawien_do_pliku & vbCrLf & "(Ustawienia_A3.tmp)", Impozycjoner.Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "!"c)
                End Try
            End If
        End If


    End Sub

    ''' <summary>
    ''' Same steps as EnsureSettingsFiles for the A4 group: $$$$$_Opcje_A4.tmp,
    ''' $$$$$_Opcje_Drukarka.tmp and $$$$$_Ustawienia_A4.tmp. The header starts with "Wersja A4".
    ''' </summary>
    Public Sub EnsureSecondarySettingsFiles(ByVal nadpisz As Boolean)

        Dim pustyPlik As Boolean = False
        If System.IO.File.Exists(BasePath & "\$$$$$_Opcje_A4.tmp") AndAlso _
           My.Computer.FileSystem.GetFileInfo(BasePath & "\$$$$$_Opcje_A4.tmp").Length = 0 Then
            pustyPlik = True
        End If

        If (Not System.IO.File.Exists(BasePath & "\$$$$$_Opcje_A4.tmp")) Or _
                (System.IO.File.Exists(BasePath & "\$$$$$_Opcje_A4.tmp") And nadpisz) Or pustyPlik Then
            Try
                Windows.Forms.Cursor.Current = Cursors.WaitCursor
                Dim sw As New System.IO.StreamWriter(BasePath & "\$$$$$_Opcje_A4.tmp")
                sw.WriteLine("Wersja A4")
                sw.WriteLine("Wersja_programu=" & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor)
                ' The third header line comes from the string table instead of a literal. Both
                ' A4-group options files use the same entry.
                sw.WriteLine(Resources2.StringTable.LookupText(191496))
                sw.Close()

                Windows.Forms.Cursor.Current = Cursors.Default
            Catch ex As Exception
                Call ShowMessageDialog(Impozycjoner.Messages.txtNie_mozna_zapisac_ustawien_do_pliku & vbCrLf & "(Opcje_A4.tmp)", Impozycjoner.Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "!"c)
            End Try
        End If

        ' Cleared so the Opcje_A4 empty-file result does not carry over to Opcje_Drukarka.
        pustyPlik = False
        If System.IO.File.Exists(BasePath & "\$$$$$_Opcje_Drukarka.tmp") AndAlso _
           My.Computer.FileSystem.GetFileInfo(BasePath & "\$$$$$_Opcje_Drukarka.tmp").Length = 0 Then
            pustyPlik = True
        End If

        If (Not System.IO.File.Exists(BasePath & "\$$$$$_Opcje_Drukarka.tmp")) Or _
                (System.IO.File.Exists(BasePath & "\$$$$$_Opcje_Drukarka.tmp") And nadpisz) Or pustyPlik Then
            Try
                Windows.Forms.Cursor.Current = Cursors.WaitCursor
                Dim sw As New System.IO.StreamWriter(BasePath & "\$$$$$_Opcje_Drukarka.tmp")
                sw.WriteLine("Wersja A4")
                sw.WriteLine("Wersja_programu=" & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor)
                sw.WriteLine(Resources2.StringTable.LookupText(191496))
                sw.Close()

                Windows.Forms.Cursor.Current = Cursors.Default
            Catch ex As Exception
                Call ShowMessageDialog(Impozycjoner.Messages.txtNie_mozna_zapisac_ustawien_do_pliku & vbCrLf & "(Opcje_Drukarka.tmp)", Impozycjoner.Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "!"c)
            End Try
        End If


        ' Same rule as the A3 working file: filled only when missing or zero bytes, whatever
        ' nadpisz is.
        Dim nowy As Boolean = False
        If System.IO.File.Exists(BasePath & "\$$$$$_Ustawienia_A4.tmp") AndAlso _
           My.Computer.FileSystem.GetFileInfo(BasePath & "\$$$$$_Ustawienia_A4.tmp").Length = 0 Then
            nowy = True
        End If
        If (Not System.IO.File.Exists(BasePath & "\$$$$$_Ustawienia_A4.tmp")) Then nowy = True
        If nowy Then
            ' The source is Ustawienia_A4_ followed by the current Zestaw value. Without it the
            ' working file is left as it is.
            If System.IO.File.Exists(BasePath & "\Ustawienia_A4_" & My.Settings.Zestaw & ".tmp") Then
                Try
                    ' Overwrite is needed for the zero-byte case, where the target already exists.
                    System.IO.File.Copy(BasePath & "\Ustawienia_A4_" & My.Settings.Zestaw & ".tmp", _
                                        BasePath & "\$$$$$_Ustawienia_A4.tmp", True)
                Catch ex As Exception
                    Call ShowMessageDialog(Impozycjoner.Messages.txtNie_mozna_zapisac_ustawien_do_pliku & vbCrLf & "(Ustawienia_A4.tmp)", Impozycjoner.Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "!"c)
                End Try
            End If
        End If


    End Sub


    ''' <summary>
    ''' Same pattern for the third group: $$$$$_Opcje_Wzory.tmp, $$$$$_Opcje_Impozycja.tmp and
    ''' $$$$$_Ustawienia_Impozycja.tmp. Both options headers start with "Wersja 1".
    ''' </summary>
    Public Sub EnsureTertiarySettingsFiles(ByVal nadpisz As Boolean)

        Dim pustyPlik As Boolean = False
        If System.IO.File.Exists(BasePath & "\$$$$$_Opcje_Wzory.tmp") AndAlso _
           My.Computer.FileSystem.GetFileInfo(BasePath & "\$$$$$_Opcje_Wzory.tmp").Length = 0 Then
            pustyPlik = True
        End If

        If (Not System.IO.File.Exists(BasePath & "\$$$$$_Opcje_Wzory.tmp")) Or _
                (System.IO.File.Exists(BasePath & "\$$$$$_Opcje_Wzory.tmp") And nadpisz) Or pustyPlik Then
            Try
                Windows.Forms.Cursor.Current = Cursors.WaitCursor
                Dim sw As New System.IO.StreamWriter(BasePath & "\$$$$$_Opcje_Wzory.tmp")
                sw.WriteLine("Wersja 1")
                sw.WriteLine("Wersja_programu=" & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor)
                ' The section line is string-table entry 191842, shared with the Impozycja options
                ' file below.
                sw.WriteLine(Resources2.StringTable.LookupText(191842))
                sw.Close()

                Windows.Forms.Cursor.Current = Cursors.Default
            Catch ex As Exception
                ' Unlike the other handlers, the text after the base message comes from a
                ' string-table lookup and is not a literal line break plus file name.
                Call ShowMessageDialog(Impozycjoner.Messages.txtNie_mozna_zapisac_ustawien_do_pliku & Resources2.StringTable.LookupText(191866), Impozycjoner.Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "!"c)
            End Try
        End If

        ' Reset so the Wzory empty-file check does not trigger a rewrite of Opcje_Impozycja.
        pustyPlik = False
        If System.IO.File.Exists(BasePath & "\$$$$$_Opcje_Impozycja.tmp") AndAlso _
           My.Computer.FileSystem.GetFileInfo(BasePath & "\$$$$$_Opcje_Impozycja.tmp").Length = 0 Then
            pustyPlik = True
        End If

        ' nadpisz True rewrites this file even when it already has settings in it. Its earlier
        ' content is lost.
        If (Not System.IO.File.Exists(BasePath & "\$$$$$_Opcje_Impozycja.tmp")) Or _
                (System.IO.File.Exists(BasePath & "\$$$$$_Opcje_Impozycja.tmp") And nadpisz) Or pustyPlik Then
            Try
                Windows.Forms.Cursor.Current = Cursors.WaitCursor
                Dim sw As New System.IO.StreamWriter(BasePath & "\$$$$$_Opcje_Impozycja.tmp")
                sw.WriteLine("Wersja 1")
                sw.WriteLine("Wersja_programu=" & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor)
                sw.WriteLine(Resources2.StringTable.LookupText(191842))
                sw.Close()

                Windows.Forms.Cursor.Current = Cursors.Default
            Catch ex As Exception
                Call ShowMessageDialog(Impozycjoner.Messages.txtNie_mozna_zapisac_ustawien_do_pliku & vbCrLf & "(Opcje_Impozycja.tmp)", Impozycjoner.Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "!"c)
            End Try
        End If


        ' The working imposition file follows the same missing-or-empty rule as the other two
        ' groups.
        Dim nowy As Boolean = False
        If System.IO.File.Exists(BasePath & "\$$$$$_Ustawienia_Impozycja.tmp") AndAlso _
           My.Computer.FileSystem.GetFileInfo(BasePath & "\$$$$$_Ustawienia_Impozycja.tmp").Length = 0 Then
            nowy = True
        End If
        If (Not System.IO.File.Exists(BasePath & "\$$$$$_Ustawienia_Impozycja.tmp")) Then nowy = True
        If nowy Then
            ' Copies from Ustawienia_Impozycja_ plus the current set value, and only when that
            ' file exists.
            If System.IO.File.Exists(BasePath & "\Ustawienia_Impozycja_" & My.Settings.Zestaw & ".tmp") Then
                Try
                    ' Overwrite True covers the case where the target exists but is empty.
                    System.IO.File.Copy(BasePath & "\Ustawienia_Impozycja_" & My.Settings.Zestaw & ".tmp", _
                                        BasePath & "\$$$$$_Ustawienia_Impozycja.tmp", True)
                Catch ex As Exception
                    Call ShowMessageDialog(Impozycjoner.Messages.txtNie_mozna_zapisac_ustawien_do_pliku & vbCrLf & "(Ustawienia_Impozycja.tmp)", Impozycjoner.Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "!"c)
                End Try
            End If
        End If


    End Sub

End Module
End Namespace
