' Creates the program's configuration files under BasePath when they are missing or zero bytes
' long, and rewrites the text-generated ones when the caller passes nadpisz = True. Each of the
' three routines repeats one pattern per file: check existence and length, decide whether to
' write, write fixed lines through a StreamWriter inside a Try with a wait cursor shown, and
' report any exception through ShowMessageDialog. Print.pdf.conf and Print.Printer.conf are not
' generated as text but copied from a preset file chosen by My.Settings.Zestaw. The routines read
' only BasePath and My.Settings and each writes its own files, so they can be called in any order.
Imports System.IO
Imports Impozycjoner

Namespace SettingsExport
Partial Module SettingsFileWriter

    ''' <summary>
    ''' Writes Default.conf and majusz.conf, then fills Print.pdf.conf from the chosen preset. nadpisz =
    ''' True rewrites only the two .conf files.
    ''' </summary>
    Sub CreateDefaultConfigs(ByVal nadpisz As Boolean)
        'ustawienia Default.conf
        Dim pustyPlik As Boolean = False
        ' pustyPlik is set only for an existing zero-byte file. GetFileInfo runs only after
        ' File.Exists has returned True, so a missing file never reaches the length check.
        If File.Exists(BasePath & "Default.conf") = True Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & "Default.conf").Length = 0 Then pustyPlik = True
        End If
        ' The file is written when it is missing, when it exists and nadpisz forces a rewrite, or when
        ' it is zero bytes long. An existing non-empty file is kept unless nadpisz is True.
        If (((File.Exists(BasePath & "Default.conf") = False) Or ((File.Exists(BasePath & "Default.conf") = True) And (nadpisz = True))) Or (pustyPlik = True)) Then
            Try
                Cursor.Current = Cursors.WaitCursor

                ' The StreamWriter constructor that takes only a path truncates an existing file,
                ' so a forced rewrite replaces the whole content instead of appending. Its default
                ' UTF-8 encoding carries the Polish and Czech characters in the text.
                Dim plik As StreamWriter = New StreamWriter(BasePath & "Default.conf") 'nadpisywanie lub tworzenie nowego pliku
                plik.WriteLine("#############################################################################################")
                plik.WriteLine("# Wersja " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor)
                plik.WriteLine("# Plik definicji nazw konfiguracji wydruku oraz mapa nazw czcionek dla programu Impozycjonera")
                plik.WriteLine("# Uwaga: plik może być edytowany w celu zmiany nazw ROLL, SHEET, CUSTOM SETUP oraz FileRead.")
                plik.WriteLine("# Polecenia:")
                plik.WriteLine("#")

                ' A ROLL line is written only when AppLanguage is Czech, English or Deutsch. Czech
                ' and Deutsch write the same value and English writes an empty one. For any other
                ' AppLanguage value, the file gets no ROLL line at all.
                If My.Settings.AppLanguage = "Czech" Then
                    plik.WriteLine("ROLL=@XT!~Roll výek~1~@!~1~@IMPY01@1@")
                End If
                If My.Settings.AppLanguage = "English" Then
                    plik.WriteLine("ROLL=")
                End If
                If My.Settings.AppLanguage = "Deutsch" Then
                    plik.WriteLine("ROLL=@XT!~Roll výek~1~@!~1~@IMPY01@1@")
                End If
                plik.WriteLine("#")
                plik.WriteLine("FileRead=@XT!~FileRead~~")
                plik.WriteLine("")
                plik.WriteLine("# Mapa nazw czcionek do zamiany.")
                plik.WriteLine("# Uwaga: składnia kodów jest następująca znaki @ ! ~ ... wskazują zamianę czcionki")
                plik.WriteLine("#             @!~ -> ( nie do zmiany )")
                plik.WriteLine("#          @XT!~~ -> (czcionka nadrzędna została dopisana po tekście)")
                plik.WriteLine("#        @XT~Courier New~~ -> (czcionka nadrzędna to Courier New)")
                plik.WriteLine("#           @!~Arial -> zamiana czcionki Arial na czcionkę system trial")
                plik.WriteLine("# Czcionka systemowa do wyboru przez uzytkownika: w przypadku utraty czcionki przez aplikację")
                plik.WriteLine("# stosowana jest czcionka podstawowa wybrana przez uzytkownika.")
                plik.WriteLine("#############################################################################################")
                ' These font map samples start with #, the same marker as the header text, so only
                ' the ROLL and FileRead lines above are written without it.
                plik.WriteLine("#@!~Arial")
                plik.WriteLine("# FreeShape czcionki są na twardo umieszczone w programie")
                plik.WriteLine("#@!~FreeShape=@XT~Tex Gyre Adventor~~")

                ' Close flushes the buffered lines to disk, so the file is only complete once this
                ' call has run.
                plik.Close() 'zamykamy plik

                Cursor.Current = Cursors.Default
            Catch ex As Exception
                ' A failure while opening or writing, such as a denied write in the program
                ' folder, is shown in a dialog and not rethrown. The routine then goes on to the
                ' next file.
                ShowMessageDialog(Messages.txtNie_mozna_zapisac_ustawien_do_pliku & vbCrLf & "Zaloguj się do systemu jako Administrator.", Messages.txtKomunikat, "", "", "", "!"c)
            End Try
        End If
        'ustawienia dla majusz.conf

        pustyPlik = False
        ' majusz.conf uses the same decision rule and almost the same text as Default.conf. Only
        ' the fifth line differs: a bare # here, where Default.conf writes the Polecenia line. Any
        ' change to the shared text has to be made in both blocks.
        If File.Exists(BasePath & "majusz.conf") = True Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & "majusz.conf").Length = 0 Then pustyPlik = True
        End If
        If (((File.Exists(BasePath & "majusz.conf") = False) Or ((File.Exists(BasePath & "majusz.conf") = True) And (nadpisz = True))) Or (pustyPlik = True)) Then
            Try
                Cursor.Current = Cursors.WaitCursor

                Dim plik As StreamWriter = New StreamWriter(BasePath & "majusz.conf") 'nadpisywanie lub tworzenie nowego pliku
                plik.WriteLine("#############################################################################################")
                plik.WriteLine("# Wersja " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor)
                plik.WriteLine("# Plik definicji nazw konfiguracji wydruku oraz mapa nazw czcionek dla programu Impozycjonera")
                plik.WriteLine("# Uwaga: plik może być edytowany w celu zmiany nazw ROLL, SHEET, CUSTOM SETUP oraz FileRead.")
                plik.WriteLine("#")
                plik.WriteLine("#")

                If My.Settings.AppLanguage = "Czech" Then
                    plik.WriteLine("ROLL=@XT!~Roll výek~1~@!~1~@IMPY01@1@")
                End If
                If My.Settings.AppLanguage = "English" Then
                    plik.WriteLine("ROLL=")
                End If
                If My.Settings.AppLanguage = "Deutsch" Then
                    plik.WriteLine("ROLL=@XT!~Roll výek~1~@!~1~@IMPY01@1@")
                End If
                plik.WriteLine("#")
                plik.WriteLine("FileRead=@XT!~FileRead~~")
                plik.WriteLine("")
                plik.WriteLine("# Mapa nazw czcionek do zamiany.")
                plik.WriteLine("# Uwaga: składnia kodów jest następująca znaki @ ! ~ ... wskazują zamianę czcionki")
                plik.WriteLine("#             @!~ -> ( nie do zmiany )")
                plik.WriteLine("#          @XT!~~ -> (czcionka nadrzędna została dopisana po tekście)")
                plik.WriteLine("#        @XT~Courier New~~ -> (czcionka nadrzędna to Courier New)")
                plik.WriteLine("#           @!~Arial -> zamiana czcionki Arial na czcionkę system trial")
                plik.WriteLine("# Czcionka systemowa do wyboru przez uzytkownika: w przypadku utraty czcionki przez aplikację")
                plik.WriteLine("# stosowana jest czcionka podstawowa wybrana przez uzytkownika.")
                plik.WriteLine("#############################################################################################")
                plik.WriteLine("#@!~Arial")
                plik.WriteLine("# FreeShape czcionki są na twardo umieszczone w programie")
                plik.WriteLine("#@!~FreeShape=@XT~Tex Gyre Adventor~~")

                plik.Close() 'zamykamy plik

                Cursor.Current = Cursors.Default
            Catch ex As Exception
                ShowMessageDialog(Messages.txtNie_mozna_zapisac_ustawien_do_pliku & vbCrLf & "Zaloguj się do systemu jako Administrator.", Messages.txtKomunikat, "", "", "", "!"c)
            End Try
        End If

        'ustawienia druku do pliku Print.pdf.conf
        pustyPlik = False
        ' A zero-byte Print.pdf.conf counts as missing here as well, so an empty file left in
        ' place is filled on the next call.
        If File.Exists(BasePath & "Print.pdf.conf") = True Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & "Print.pdf.conf").Length = 0 Then pustyPlik = True
        End If
        ' This file is not forced by nadpisz. It is only filled when it is missing or zero bytes long,
        ' so a forced rewrite keeps an existing copied preset.
        If ((File.Exists(BasePath & "Print.pdf.conf") = False) Or (pustyPlik = True)) Then
            Try
                ' The preset path is built by plain concatenation. For example, Zestaw "2" gives
                ' BasePath & "Preferred.conf2.pdf". If that preset does not exist, nothing is
                ' copied and no message is shown, so the target stays missing or empty. The True
                ' argument lets the copy overwrite a zero-byte target.
                If File.Exists(BasePath & "Preferred.conf" & My.Settings.Zestaw & ".pdf") = True Then File.Copy(BasePath & "Preferred.conf" & My.Settings.Zestaw & ".pdf", BasePath & "Print.pdf.conf", True)
            Catch ex As Exception
                ShowMessageDialog(Messages.txtNie_mozna_zapisac_ustawien_do_pliku & vbCrLf & "Zaloguj się do systemu jako Administrator.", Messages.txtKomunikat, "", "", "", "!"c)
            End Try
        End If
    End Sub
    'ustawienia dla Printer.conf przy i nie przy nazwach domyślnych
    Sub CreateLegacyConfigs(ByVal nadpisz As Boolean)
        ' Writes Printer.conf and Print.conf, then fills Print.Printer.conf from the preset. nadpisz =
        ' True rewrites only the two .conf files. The flag tells a zero-length file apart from a
        ' missing one.
        Dim pustyPlik As Boolean = False
        If File.Exists(BasePath & "Printer.conf") = True Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & "Printer.conf").Length = 0 Then pustyPlik = True
        End If
        ' Example: Printer.conf exists with content and nadpisz = False. The first two terms are
        ' False and pustyPlik is False, so the file is kept. With nadpisz = True the same file is
        ' overwritten.
        If (((File.Exists(BasePath & "Printer.conf") = False) Or ((File.Exists(BasePath & "Printer.conf") = True) And (nadpisz = True))) Or (pustyPlik = True)) Then
            Try
                Cursor.Current = Cursors.WaitCursor
                ' Unlike Default.conf, this text does not depend on AppLanguage. The ROLL, SHEET,
                ' CUSTOM_SETUP, LINIATURA and FileRead entries carry a cm prefix and are written
                ' without a leading #.
                Dim plik As StreamWriter = New StreamWriter(BasePath & "Printer.conf") 'nadpisywanie lub tworzenie nowego pliku
                plik.WriteLine("# Plik definicji nazw konfiguracji wydruku oraz mapa nazw czcionek dla programu Impozycjonera")
                plik.WriteLine("# Wersja " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor)
                plik.WriteLine("#############################################################################################")
                plik.WriteLine("# Mapa nazw czcionek do zamiany.")
                plik.WriteLine("cmROLL=@XT!~pdf Impozycjoner~1~@!~1~@")
                plik.WriteLine("cmSHEET=@XT!~pdf Impozycjoner~1~@!~1~@")
                plik.WriteLine("cmCUSTOM_SETUP=@XT~pdf Impozycjoner~1~@!~1~@")
                plik.WriteLine("cmLINIATURA=@XT~LINIATURA~1~2~5'~Tex Gyre Adventor~true~")
                plik.WriteLine("cmFileRead=@XT!~FileRead~~")
                plik.WriteLine("# Uwaga: składnia kodów jest następująca znaki @ ! ~ ... wskazują zamianę czcionki")
                plik.WriteLine("#             @!~ -> ( nie do zmiany )")
                plik.WriteLine("#          @XT!~~ -> (czcionka nadrzędna została dopisana po tekście)")
                plik.WriteLine("#        @XT~Courier New~~ -> (czcionka nadrzędna to Courier New)")
                plik.WriteLine("#           @!~Arial -> zamiana czcionki Arial na czcionkę system trial")
                plik.WriteLine("#@!~FreeShape=@XT~Tex Gyre Adventor~~")
                plik.WriteLine("#############################################################################################")
                plik.Close() 'zamykamy plik
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                ShowMessageDialog(Messages.txtNie_mozna_zapisac_ustawien_do_pliku & vbCrLf & "Zaloguj się do systemu jako Administrator.", Messages.txtKomunikat, "", "", "", "!"c)
            End Try
        End If

        'ustawienia dla Print.conf
        pustyPlik = False
        If File.Exists(BasePath & "Print.conf") = True Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & "Print.conf").Length = 0 Then pustyPlik = True
        End If
        If (((File.Exists(BasePath & "Print.conf") = False) Or ((File.Exists(BasePath & "Print.conf") = True) And (nadpisz = True))) Or (pustyPlik = True)) Then
            Try
                Cursor.Current = Cursors.WaitCursor
                ' Print.conf gets the same entries as Printer.conf. The two blocks differ only in
                ' their last lines: Printer.conf closes with a rule line, while Print.conf ends
                ' with a commented #@!~Arial.
                Dim plik As StreamWriter = New StreamWriter(BasePath & "Print.conf") 'nadpisywanie lub tworzenie nowego pliku
                plik.WriteLine("# Plik definicji nazw konfiguracji wydruku oraz mapa nazw czcionek dla programu Impozycjonera")
                plik.WriteLine("# Wersja " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor)
                plik.WriteLine("#############################################################################################")
                plik.WriteLine("# Mapa nazw czcionek do zamiany.")
                plik.WriteLine("cmROLL=@XT!~pdf Impozycjoner~1~@!~1~@")
                plik.WriteLine("cmSHEET=@XT!~pdf Impozycjoner~1~@!~1~@")
                plik.WriteLine("cmCUSTOM_SETUP=@XT~pdf Impozycjoner~1~@!~1~@")
                plik.WriteLine("cmLINIATURA=@XT~LINIATURA~1~2~5'~Tex Gyre Adventor~true~")
                plik.WriteLine("cmFileRead=@XT!~FileRead~~")
                plik.WriteLine("# Uwaga: składnia kodów jest następująca znaki @ ! ~ ... wskazują zamianę czcionki")
                plik.WriteLine("#             @!~ -> ( nie do zmiany )")
                plik.WriteLine("#          @XT!~~ -> (czcionka nadrzędna została dopisana po tekście)")
                plik.WriteLine("#        @XT~Courier New~~ -> (czcionka nadrzędna to Courier New)")
                plik.WriteLine("#           @!~Arial -> zamiana czcionki Arial na czcionkę system trial")
                plik.WriteLine("#@!~FreeShape=@XT~Tex Gyre Adventor~~")
                plik.WriteLine("#@!~Arial")
                plik.Close() 'zamykamy plik
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                ShowMessageDialog(Messages.txtNie_mozna_zapisac_ustawien_do_pliku & vbCrLf & "Zaloguj się do systemu jako Administrator.", Messages.txtKomunikat, "", "", "", "!"c)
            End Try
        End If

        ' This reset keeps the Print.conf result out of the test for Print.Printer.conf. Without
        ' it, a zero-byte Print.conf would leave pustyPlik True and force a copy over an existing,
        ' non-empty Print.Printer.conf.
        pustyPlik = False
        'ustawienia druku do pliku Print.Printer.conf
        If File.Exists(BasePath & "Print.Printer.conf") = True Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & "Print.Printer.conf").Length = 0 Then pustyPlik = True
        End If
        If (((File.Exists(BasePath & "Print.Printer.conf") = False)) Or (pustyPlik = True)) Then
            ' This copies from the same preset as Print.pdf.conf, so both targets get identical
            ' content. It also is not forced by nadpisz.
            Try
                ' When the preset is absent, Print.Printer.conf is left as it was and no message
                ' is shown. Only a failing File.Copy reaches the dialog below.
                If File.Exists(BasePath & "Preferred.conf" & My.Settings.Zestaw & ".pdf") = True Then File.Copy(BasePath & "Preferred.conf" & My.Settings.Zestaw & ".pdf", BasePath & "Print.Printer.conf", True)
            Catch ex As Exception
                ShowMessageDialog(Messages.txtNie_mozna_zapisac_ustawien_do_pliku & vbCrLf & "Zaloguj się do systemu jako Administrator.", Messages.txtKomunikat, "", "", "", "!"c)
            End Try
        End If
    End Sub
    'ustawienia dla pliku stanu
    Sub CreateStatusFile(ByVal nadpisz As Boolean)
        ' Status.conf follows the same rule as the other generated text files. It is written when
        ' missing or zero bytes long, and rewritten when nadpisz = True.
        Dim pustyPlik As Boolean = False
        If File.Exists(BasePath & "Status.conf") = True Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & "Status.conf").Length = 0 Then pustyPlik = True
        End If
        ' Example: a zero-byte Status.conf with nadpisz = False still passes through pustyPlik, so
        ' it is rewritten and gets Status=0.
        If (((File.Exists(BasePath & "Status.conf") = False) Or ((File.Exists(BasePath & "Status.conf") = True) And (nadpisz = True))) Or (pustyPlik = True)) Then
            Try
                Cursor.Current = Cursors.WaitCursor
                Dim plik As StreamWriter = New StreamWriter(BasePath & "Status.conf") 'nadpisywanie lub tworzenie nowego pliku
                plik.WriteLine("# Plik stanu programu Impozycjoner")
                plik.WriteLine("# Plik tworzony automatycznie przez program.")
                plik.WriteLine("# Uwaga: nie należy edytować tego pliku.")
                ' A newly written status file always starts at 0, so forcing with nadpisz = True resets
                ' any stored status.
                plik.WriteLine("Status=0")
                plik.WriteLine("# Koniec pliku")
                plik.Close() 'zamykamy plik
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                ' As in the other routines, the error is shown and then swallowed. This Sub
                ' returns nothing, so its caller cannot tell whether Status.conf was written.
                ShowMessageDialog(Messages.txtNie_mozna_zapisac_ustawien_do_pliku & vbCrLf & "Zaloguj się do systemu jako Administrator.", Messages.txtKomunikat, "", "", "", "!"c)
            End Try
        End If
    End Sub

End Module
End Namespace
