' Makes sure a set of settings files under BasePath exists and is non-empty, writing small default
' contents when needed. Each method handles its own files the same way: it checks whether the file
' exists and whether it has zero length, then writes a fixed skeleton with a StreamWriter.
' BasePath is joined directly to each file name, so it must already end with a directory
' separator. Only the three methods that take nadpisz can rewrite a non-empty file. A write
' failure is caught and reported through ShowMessageDialog, with the file name appended to the
' message, and execution then moves on.
Namespace SettingsExport
Partial Module SettingsFileWriter
    ''' <summary>
    ''' Sprawdza czy plik ustawien istnieje; jesli nie, to tworzy go z domyslnymi ustawieniami
    ''' </summary>
    ''' <param name="nadpisz">Czy nadpisywac plik, gdy juz istnieje</param>
    Public Sub WriteVersionFilesAndCopyDefaults(ByVal nadpisz As Boolean) '4 plik ustawien
        ' pusty is set only for a file that exists with length 0; a missing file leaves it False
        ' and is caught by the separate existence test below.
        Dim pusty As Boolean = False
        If IO.File.Exists(BasePath & "Impo3.ini") Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & "Impo3.ini").Length = 0 Then pusty = True
        End If

        ' This reduces to: missing, forced by nadpisz, or empty. A non-empty file is kept unless nadpisz is
        ' True.
        If IO.File.Exists(BasePath & "Impo3.ini") = False Or (IO.File.Exists(BasePath & "Impo3.ini") = True And nadpisz = True) Or pusty = True Then
            Try
                Cursor.Current = Cursors.WaitCursor
                ' Opening a StreamWriter on a path alone creates the file or truncates it, so a
                ' forced rewrite discards all earlier content and leaves only these three lines.
                Dim objWriter As New System.IO.StreamWriter(BasePath & "Impo3.ini")
                objWriter.WriteLine("[Start]")
                objWriter.WriteLine("#Ver=" & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor)
                objWriter.WriteLine("[End]")
                objWriter.Close()
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                ' After the dialog the method continues, so a failure on Impo3.ini does not stop
                ' PrawaPodstrony.ini or Ustaw04.wls from being handled.
                ShowMessageDialog(Impozycjoner.Messages.txtNie_mozna_zapisac_ustawien_do_pliku & "Impo3.ini", Impozycjoner.Messages.txtKomunikat, Impozycjoner.Messages.txtBlad, " ", " ", "!"c)
            End Try
        End If

        ' The flag is reset before reuse; otherwise an empty Impo3.ini would force a rewrite of a
        ' non-empty PrawaPodstrony.ini.
        pusty = False
        If IO.File.Exists(BasePath & "PrawaPodstrony.ini") Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & "PrawaPodstrony.ini").Length = 0 Then pusty = True
        End If

        ' Same rule as for Impo3.ini: the file is written when it is missing, when nadpisz is
        ' True, or when it is empty.
        If IO.File.Exists(BasePath & "PrawaPodstrony.ini") = False Or (IO.File.Exists(BasePath & "PrawaPodstrony.ini") = True And nadpisz = True) Or pusty = True Then
            Try
                Cursor.Current = Cursors.WaitCursor
                Dim objWriter As New System.IO.StreamWriter(BasePath & "PrawaPodstrony.ini")
                objWriter.WriteLine("[Start]")
                objWriter.WriteLine("#Ver=" & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor)
                objWriter.WriteLine("[End]")
                objWriter.Close()
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                ShowMessageDialog(Impozycjoner.Messages.txtNie_mozna_zapisac_ustawien_do_pliku & "PrawaPodstrony.ini", Impozycjoner.Messages.txtKomunikat, Impozycjoner.Messages.txtBlad, " ", " ", "!"c)
            End Try
        End If

        ' nowy marks that Ustaw04.wls needs filling; here it starts with the zero-length case.
        Dim nowy As Boolean = False
        If IO.File.Exists(BasePath & "Ustaw04.wls") Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & "Ustaw04.wls").Length = 0 Then nowy = True
        End If

        ' Ustaw04.wls is never rewritten because of nadpisz. It is filled only when it is missing or
        ' empty, and only if the selected preset file exists. Otherwise nothing is created.
        If IO.File.Exists(BasePath & "Ustaw04.wls") = False Then nowy = True

        If nowy = True Then
            ' The source name comes from My.Settings.Zestaw; if it holds 2, the source is BasePath
            ' & "Ustawienia2.wls".
            If IO.File.Exists(BasePath & "Ustawienia" & My.Settings.Zestaw & ".wls") Then
                ' Overwrite is set because an empty Ustaw04.wls may already be there.
                Try
                    IO.File.Copy(BasePath & "Ustawienia" & My.Settings.Zestaw & ".wls", BasePath & "Ustaw04.wls", True)
                Catch ex As Exception
                    ' A failed copy, for example a locked target, is reported under the target
                    ' name Ustaw04.wls, not the preset file.
                    ShowMessageDialog(Impozycjoner.Messages.txtNie_mozna_zapisac_ustawien_do_pliku & "Ustaw04.wls", Impozycjoner.Messages.txtKomunikat, Impozycjoner.Messages.txtBlad, " ", " ", "!"c)
                End Try
            End If
        End If

    End Sub
    ''' <summary>
    ''' Writes one [Ustawienia] section of "#name=Y/N" options. Only the first option defaults to Y.
    ''' With nadpisz True, any options the user changed are reset to these values.
    ''' </summary>
    Public Sub WriteDefaultConfig(ByVal nadpisz As Boolean) '4 plik rozmieszczenia ISO
        Dim pusty As Boolean = False
        If IO.File.Exists(BasePath & "IsoWylozenia.wls") Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & "IsoWylozenia.wls").Length = 0 Then pusty = True
        End If

        If IO.File.Exists(BasePath & "IsoWylozenia.wls") = False Or (IO.File.Exists(BasePath & "IsoWylozenia.wls") = True And nadpisz = True) Or pusty = True Then
            Try
                Cursor.Current = Cursors.WaitCursor
                Dim objWriter As New System.IO.StreamWriter(BasePath & "IsoWylozenia.wls")
                ' Each option line starts with '#' and ends in "=Y" or "=N", between the opening
                ' and closing section lines.
                objWriter.WriteLine("[Ustawienia]")
                objWriter.WriteLine("#Wydanie ksiazkowe=Y")
                objWriter.WriteLine("#Ciagnik pelnokolorowy=N")
                objWriter.WriteLine("#Zadruk numeru brany bezposrednio z zamowienia=N")
                objWriter.WriteLine("#Zadruk srednicy kalibracyjnej brany bezposrednio z zamowienia=N")
                objWriter.WriteLine("#Tylko arkusze drukowane z obu stron=N")
                objWriter.WriteLine("#Wystepuje lak pelny=N")
                objWriter.WriteLine("#Wystepuje lak partialny=N")
                objWriter.WriteLine("#Wystepuje lak strukturalny=N")
                objWriter.WriteLine("#Wystepuje inny rodzaj laki=N")
                objWriter.WriteLine("#Oprawa twarda=N")
                objWriter.WriteLine("#Oprawa miekka=N")
                objWriter.WriteLine("#Oprawa lamowana=N")
                objWriter.WriteLine("#Oprawa szyta=N")
                objWriter.WriteLine("#Oprawa klejona=N")
                objWriter.WriteLine("[Koniec]")
                objWriter.Close()
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                ShowMessageDialog(Impozycjoner.Messages.txtNie_mozna_zapisac_ustawien_do_pliku & "IsoWylozenia.wls", Impozycjoner.Messages.txtKomunikat, Impozycjoner.Messages.txtBlad, " ", " ", "!"c)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' The prefix depends on AppLanguage at write time. An existing file keeps its wording until it
    ''' is empty or nadpisz forces a rewrite.
    ''' </summary>
    Public Sub WriteLanguageConfig(ByVal nadpisz As Boolean) '4 plik resetowania
        Dim pusty As Boolean = False
        If IO.File.Exists(BasePath & "Reset.wls") Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & "Reset.wls").Length = 0 Then pusty = True
        End If

        ' The same missing, forced or empty rule as above, applied to Reset.wls.
        If IO.File.Exists(BasePath & "Reset.wls") = False Or (IO.File.Exists(BasePath & "Reset.wls") = True And nadpisz = True) Or pusty = True Then
            Try
                Cursor.Current = Cursors.WaitCursor
                Dim objWriter As New System.IO.StreamWriter(BasePath & "Reset.wls")
                objWriter.WriteLine("[Ustawienia]")

                ' This initial value is the fallback for any AppLanguage other than the three
                ' checked below.
                Dim ekst As String = "Czy zresetowac "

                ' The checks are independent Ifs, so at most one matches. A value such as "FR"
                ' keeps the initial prefix, which is the same as the PL one.
                If My.Settings.AppLanguage = "PL" Then ekst = "Czy zresetowac "
                If My.Settings.AppLanguage = "EN" Then ekst = "Reset "
                If My.Settings.AppLanguage = "DE" Then ekst = "Soll "

                ' Only the prefix depends on the language. The rest of each line is fixed, and
                ' every entry ends in "?=N", so all five start as N.
                objWriter.WriteLine(ekst & "ustawienia ogolne?=N")
                objWriter.WriteLine(ekst & "ustawienia wielka ksiazka?=N")
                objWriter.WriteLine(ekst & "ustawienia arkuszy?=N")
                objWriter.WriteLine(ekst & "ustawienia marginesow?=N")
                objWriter.WriteLine(ekst & "ustawienia listew naswietlajacych?=N")
                objWriter.Close()
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                ShowMessageDialog(Impozycjoner.Messages.txtNie_mozna_zapisac_ustawien_do_pliku & "Reset.wls", Impozycjoner.Messages.txtKomunikat, Impozycjoner.Messages.txtBlad, " ", " ", "!"c)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Has no nadpisz parameter. A non-empty Nadd02.wls is never rewritten here; only a missing or
    ''' zero-length file gets the version skeleton.
    ''' </summary>
    Public Sub WriteVersionFile() '4 plik listy naddny
        Dim nowy As Boolean = False

        If IO.File.Exists(BasePath & "Nadd02.wls") Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & "Nadd02.wls").Length = 0 Then nowy = True
        End If

        ' nowy is True only for an existing empty file; the existence test covers the missing
        ' case.
        If IO.File.Exists(BasePath & "Nadd02.wls") = False Or nowy = True Then
            Try
                Cursor.Current = Cursors.WaitCursor
                Dim objWriter As New System.IO.StreamWriter(BasePath & "Nadd02.wls")
                objWriter.WriteLine("[Ustawienia]")
                objWriter.WriteLine("#Ver=" & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor)
                objWriter.WriteLine("[Koniec]")
                objWriter.Close()
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                ShowMessageDialog(Impozycjoner.Messages.txtNie_mozna_zapisac_ustawien_do_pliku & "Nadd02.wls", Impozycjoner.Messages.txtKomunikat, Impozycjoner.Messages.txtBlad, " ", " ", "!"c)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Follows the same pattern as WriteVersionFile but targets Projekty.wls, with the same section
    ''' markers and version line.
    ''' </summary>
    Public Sub WriteVersionInfoFile() '4 plik projektow
        Dim nowy As Boolean = False

        If IO.File.Exists(BasePath & "Projekty.wls") Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & "Projekty.wls").Length = 0 Then nowy = True
        End If

        If IO.File.Exists(BasePath & "Projekty.wls") = False Or nowy = True Then
            Try
                Cursor.Current = Cursors.WaitCursor
                Dim objWriter As New System.IO.StreamWriter(BasePath & "Projekty.wls")
                objWriter.WriteLine("[Ustawienia]")
                objWriter.WriteLine("#Ver=" & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor)
                objWriter.WriteLine("[Koniec]")
                objWriter.Close()
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                ShowMessageDialog(Impozycjoner.Messages.txtNie_mozna_zapisac_ustawien_do_pliku & "Projekty.wls", Impozycjoner.Messages.txtKomunikat, Impozycjoner.Messages.txtBlad, " ", " ", "!"c)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Fills only a missing or empty kolory.wls. This skeleton uses the section markers [Perc] and
    ''' [End] instead of [Ustawienia] and [Koniec].
    ''' </summary>
    Public Sub WriteVersionLogFile() '4 plik kolorow
        Dim nowy As Boolean = False

        If IO.File.Exists(BasePath & "kolory.wls") Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & "kolory.wls").Length = 0 Then nowy = True
        End If

        If IO.File.Exists(BasePath & "kolory.wls") = False Or nowy = True Then
            Try
                Cursor.Current = Cursors.WaitCursor
                Dim objWriter As New System.IO.StreamWriter(BasePath & "kolory.wls")
                objWriter.WriteLine("[Perc]")
                ' Writes the same major.minor version line as the other skeletons, so every file
                ' created by this module records the application version that made it.
                objWriter.WriteLine("#Ver=" & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor)
                objWriter.WriteLine("[End]")
                objWriter.Close()
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                ShowMessageDialog(Impozycjoner.Messages.txtNie_mozna_zapisac_ustawien_do_pliku & "kolory.wls", Impozycjoner.Messages.txtKomunikat, Impozycjoner.Messages.txtBlad, " ", " ", "!"c)
            End Try
        End If
    End Sub

End Module
End Namespace
