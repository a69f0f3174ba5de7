' Writes three text files under BasePath (a settings file, a default code file and an info file),
' each of which can later be rewritten on request. Each public Sub follows the same steps: it
' checks whether its file is missing or zero-length, decides from that and nadpisz whether to
' write, and then rebuilds the whole file line by line from StringTable.LookupText keys. The
' settings and default code files also embed the running application's major and minor version.
' The settings file's body further depends on My.Settings.AppLanguage, and the default code file
' ends with My.Settings.Kod_default. The three Subs share no state of their own beyond BasePath,
' StringTable and My.Settings, and the code needs no particular order of calls between them.
Imports System.IO
Imports Resources2

Namespace SettingsExport
Partial Module SettingsFileWriter

    ''' <summary>
    ''' Writes the settings file in the interface language. nadpisz set to True overwrites an existing
    ''' file. Whatever nadpisz is, a missing or zero-length file is always written.
    ''' </summary>
    Public Sub WriteSettingsFile(ByVal nadpisz As Boolean)
        ' A zero-length file is treated like a missing one, so an emptied file is rebuilt even
        ' when nadpisz is False.
        Dim pustyPlik As Boolean = False
        ' The path is built by plain concatenation, so any directory separator must already be at
        ' the end of BasePath or the start of the looked-up name.
        If File.Exists(BasePath & StringTable.LookupText(53286)) Then
            ' GetFileInfo is only reached once the file is known to exist. Length is in bytes, so
            ' a file holding even a single newline counts as non-empty and is not treated as
            ' pustyPlik.
            If My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.LookupText(53286)).Length() = 0 Then
                pustyPlik = True
            End If
        End If
        ' And binds tighter than Or, so this reads as: missing, or (existing and nadpisz is True), or
        ' empty. With nadpisz False, a non-empty existing file is left untouched.
        If (Not File.Exists(BasePath & StringTable.LookupText(53286))) Or ((File.Exists(BasePath & StringTable.LookupText(53286)) = True) And (nadpisz = True) Or (pustyPlik = True)) Then
            ' Worked cases for the condition above: a missing file is written; an existing
            ' 120-byte file with nadpisz False is skipped; a 0-byte file with nadpisz False is
            ' written because pustyPlik is True. VB Or and And evaluate every operand, so
            ' File.Exists runs more than once here.
            Try
                Windows.Forms.Cursor.Current = Cursors.WaitCursor
                ' This StreamWriter constructor creates the file or truncates an existing one, so
                ' nothing from the old content survives a rewrite.
                Dim plik As StreamWriter = New StreamWriter(BasePath & StringTable.LookupText(53286))
                plik.WriteLine(StringTable.LookupText(53328))
                ' Example: for application version 3.7, this line is the looked-up prefix, then 3,
                ' then the looked-up separator text, then 7. Build and revision numbers are not
                ' written.
                plik.WriteLine(StringTable.LookupText(188920) & My.Application.Info.Version.Major & StringTable.LookupText(10574) & My.Application.Info.Version.Minor)
                ' The three language checks are separate Ifs rather than ElseIf. Each matching
                ' block appends 18 lines, so a recognised language gives a 20-line file. An
                ' AppLanguage value matching none of the three keys leaves only the two header
                ' lines.
                If My.Settings.AppLanguage = StringTable.LookupText(17788) Then
                    plik.WriteLine(StringTable.LookupText(53364))
                    ' Key 53376 is also used by the second block, so this line is identical in
                    ' both of those languages.
                    plik.WriteLine(StringTable.LookupText(53376))
                    plik.WriteLine(StringTable.LookupText(53388))
                    plik.WriteLine(StringTable.LookupText(53400))
                    plik.WriteLine(StringTable.LookupText(53428))
                    plik.WriteLine(StringTable.LookupText(53464))
                    plik.WriteLine(StringTable.LookupText(53486))
                    plik.WriteLine(StringTable.LookupText(53504))
                    plik.WriteLine(StringTable.LookupText(53528))
                    plik.WriteLine(StringTable.LookupText(53558))
                    plik.WriteLine(StringTable.LookupText(53572))
                    plik.WriteLine(StringTable.LookupText(53584))
                    plik.WriteLine(StringTable.LookupText(53596))
                    plik.WriteLine(StringTable.LookupText(53608))
                    plik.WriteLine(StringTable.LookupText(53630))
                    plik.WriteLine(StringTable.LookupText(53644))
                    plik.WriteLine(StringTable.LookupText(53660))
                    plik.WriteLine(StringTable.LookupText(53688))
                End If
                If My.Settings.AppLanguage = StringTable.LookupText(17644) Then
                    ' This block mirrors the first one line for line, with the same count of 18,
                    ' but uses its own keys except for the shared one on the next line.
                    plik.WriteLine(StringTable.LookupText(53714))
                    plik.WriteLine(StringTable.LookupText(53376))
                    plik.WriteLine(StringTable.LookupText(53726))
                    plik.WriteLine(StringTable.LookupText(53738))
                    plik.WriteLine(StringTable.LookupText(53770))
                    plik.WriteLine(StringTable.LookupText(53812))
                    plik.WriteLine(StringTable.LookupText(53836))
                    plik.WriteLine(StringTable.LookupText(53858))
                    plik.WriteLine(StringTable.LookupText(53878))
                    plik.WriteLine(StringTable.LookupText(53902))
                    plik.WriteLine(StringTable.LookupText(53914))
                    plik.WriteLine(StringTable.LookupText(53926))
                    plik.WriteLine(StringTable.LookupText(53938))
                    plik.WriteLine(StringTable.LookupText(53950))
                    plik.WriteLine(StringTable.LookupText(53966))
                    plik.WriteLine(StringTable.LookupText(53982))
                    plik.WriteLine(StringTable.LookupText(53998))
                    plik.WriteLine(StringTable.LookupText(54018))
                End If
                If My.Settings.AppLanguage = StringTable.LookupText(49990) Then
                    plik.WriteLine(StringTable.LookupText(188930))
                    plik.WriteLine(StringTable.LookupText(188942))
                    plik.WriteLine(StringTable.LookupText(188954))
                    plik.WriteLine(StringTable.LookupText(188966))
                    plik.WriteLine(StringTable.LookupText(188978))
                    plik.WriteLine(StringTable.LookupText(188992))
                    plik.WriteLine(StringTable.LookupText(189004))
                    plik.WriteLine(StringTable.LookupText(189018))
                    plik.WriteLine(StringTable.LookupText(189030))
                    plik.WriteLine(StringTable.LookupText(189042))
                    plik.WriteLine(StringTable.LookupText(189054))
                    plik.WriteLine(StringTable.LookupText(189066))
                    plik.WriteLine(StringTable.LookupText(189078))
                    plik.WriteLine(StringTable.LookupText(189090))
                    ' Keys 53630, 53660 and 53688 also appear in the first block. A change to
                    ' those strings affects both languages.
                    plik.WriteLine(StringTable.LookupText(53630))
                    plik.WriteLine(StringTable.LookupText(189102))
                    plik.WriteLine(StringTable.LookupText(53660))
                    plik.WriteLine(StringTable.LookupText(53688))
                End If
                ' Close flushes the buffered text to disk. Before this call the file may still be
                ' empty or only partly written.
                plik.Close()
                Windows.Forms.Cursor.Current = Cursors.Default
            Catch ex As Exception
                ' Any exception from opening or writing the file lands here. The message combines
                ' a shared text with a lookup that differs per file. The Sub then returns
                ' normally, so the caller receives no signal that the write failed.
                ShowMessageDialog(Messages.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.LookupText(189114), Messages.txtKomunikat, StringTable.LookupText(10596), "", "", "!"c)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Uses the same write-or-skip rule as WriteSettingsFile: missing, or existing with nadpisz
    ''' True, or zero bytes. It writes a fixed ten-line file whose last line is
    ''' My.Settings.Kod_default. Its body does not depend on the interface language.
    ''' </summary>
    Public Sub WriteDefaultCodeFile(ByVal nadpisz As Boolean)
        Dim pustyPlik As Boolean = False
        ' This is the same zero-length check as in WriteSettingsFile, applied to the file named by
        ' key 104714.
        If File.Exists(BasePath & StringTable.LookupText(104714)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.LookupText(104714)).Length() = 0 Then
                pustyPlik = True
            End If
        End If
        ' Worked case: with nadpisz False, an existing non-empty file is left exactly as it is, so
        ' an edited Kod_default does not reach the file.
        If (Not File.Exists(BasePath & StringTable.LookupText(104714))) Or ((File.Exists(BasePath & StringTable.LookupText(104714)) = True) And (nadpisz = True) Or (pustyPlik = True)) Then
            Try
                Windows.Forms.Cursor.Current = Cursors.WaitCursor
                ' The file is opened for overwrite here, which truncates any earlier content
                ' before the new lines are written.
                Dim plik As StreamWriter = New StreamWriter(BasePath & StringTable.LookupText(104714))
                plik.WriteLine(StringTable.LookupText(104764))
                ' This builds the same major-and-separator-and-minor version line as the settings
                ' file, but with its own prefix key 104794.
                plik.WriteLine(StringTable.LookupText(104794) & My.Application.Info.Version.Major & StringTable.LookupText(10574) & My.Application.Info.Version.Minor)
                plik.WriteLine(StringTable.LookupText(189138))
                plik.WriteLine(StringTable.LookupText(189276))
                plik.WriteLine("")
                plik.WriteLine("")
                plik.WriteLine("")
                plik.WriteLine("")
                plik.WriteLine(StringTable.LookupText(183576))
                ' WriteLine appends a single line break after the value. If Kod_default itself
                ' contains line breaks, it spans several lines of the file, and the file is then
                ' longer than ten lines.
                plik.WriteLine(My.Settings.Kod_default)
                plik.Close()
                Windows.Forms.Cursor.Current = Cursors.Default
            Catch ex As Exception
                ' The second argument to the message uses key 189366, which is what distinguishes
                ' this failure message from those of the other two Subs.
                ShowMessageDialog(Messages.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.LookupText(189366), Messages.txtKomunikat, StringTable.LookupText(10596), "", "", "!"c)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Uses the same write-or-skip rule as the other two Subs. It writes exactly 89 looked-up
    ''' lines, with no version line and no language branching, so the file's content depends only on
    ''' StringTable.
    ''' </summary>
    Public Sub WriteInfoFile(ByVal nadpisz As Boolean)
        Dim pustyPlik As Boolean = False
        If File.Exists(BasePath & StringTable.LookupText(183744)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & StringTable.LookupText(183744)).Length() = 0 Then
                pustyPlik = True
            End If
        End If
        If (Not File.Exists(BasePath & StringTable.LookupText(183744))) Or ((File.Exists(BasePath & StringTable.LookupText(183744)) = True) And (nadpisz = True) Or (pustyPlik = True)) Then
            Try
                Windows.Forms.Cursor.Current = Cursors.WaitCursor
                Dim plik As StreamWriter = New StreamWriter(BasePath & StringTable.LookupText(183744))
                ' Every line from here to the Close call uses its own key, and none repeats.
                ' Inserting or removing a line shifts the position of every line after it.
                plik.WriteLine(StringTable.LookupText(183800))
                plik.WriteLine(StringTable.LookupText(189398))
                plik.WriteLine(StringTable.LookupText(189416))
                plik.WriteLine(StringTable.LookupText(189434))
                plik.WriteLine(StringTable.LookupText(189452))
                plik.WriteLine(StringTable.LookupText(189470))
                plik.WriteLine(StringTable.LookupText(189488))
                plik.WriteLine(StringTable.LookupText(189506))
                plik.WriteLine(StringTable.LookupText(189524))
                plik.WriteLine(StringTable.LookupText(189542))
                plik.WriteLine(StringTable.LookupText(189560))
                plik.WriteLine(StringTable.LookupText(189578))
                plik.WriteLine(StringTable.LookupText(189596))
                plik.WriteLine(StringTable.LookupText(189614))
                plik.WriteLine(StringTable.LookupText(189632))
                plik.WriteLine(StringTable.LookupText(189650))
                plik.WriteLine(StringTable.LookupText(189668))
                plik.WriteLine(StringTable.LookupText(189686))
                plik.WriteLine(StringTable.LookupText(189704))
                plik.WriteLine(StringTable.LookupText(189722))
                plik.WriteLine(StringTable.LookupText(189740))
                plik.WriteLine(StringTable.LookupText(189758))
                plik.WriteLine(StringTable.LookupText(189776))
                plik.WriteLine(StringTable.LookupText(189794))
                plik.WriteLine(StringTable.LookupText(189812))
                plik.WriteLine(StringTable.LookupText(189830))
                plik.WriteLine(StringTable.LookupText(189848))
                plik.WriteLine(StringTable.LookupText(189866))
                plik.WriteLine(StringTable.LookupText(189884))
                plik.WriteLine(StringTable.LookupText(189904))
                plik.WriteLine(StringTable.LookupText(189924))
                plik.WriteLine(StringTable.LookupText(189944))
                plik.WriteLine(StringTable.LookupText(189964))
                plik.WriteLine(StringTable.LookupText(189984))
                plik.WriteLine(StringTable.LookupText(190004))
                plik.WriteLine(StringTable.LookupText(190024))
                plik.WriteLine(StringTable.LookupText(190044))
                plik.WriteLine(StringTable.LookupText(190064))
                plik.WriteLine(StringTable.LookupText(190084))
                plik.WriteLine(StringTable.LookupText(190104))
                plik.WriteLine(StringTable.LookupText(190124))
                plik.WriteLine(StringTable.LookupText(190144))
                plik.WriteLine(StringTable.LookupText(190164))
                plik.WriteLine(StringTable.LookupText(190184))
                plik.WriteLine(StringTable.LookupText(190204))
                plik.WriteLine(StringTable.LookupText(190224))
                plik.WriteLine(StringTable.LookupText(190242))
                plik.WriteLine(StringTable.LookupText(190260))
                plik.WriteLine(StringTable.LookupText(190278))
                plik.WriteLine(StringTable.LookupText(190296))
                plik.WriteLine(StringTable.LookupText(190314))
                plik.WriteLine(StringTable.LookupText(190332))
                plik.WriteLine(StringTable.LookupText(190350))
                plik.WriteLine(StringTable.LookupText(190368))
                plik.WriteLine(StringTable.LookupText(190386))
                plik.WriteLine(StringTable.LookupText(190404))
                plik.WriteLine(StringTable.LookupText(190422))
                plik.WriteLine(StringTable.LookupText(190440))
                plik.WriteLine(StringTable.LookupText(190458))
                plik.WriteLine(StringTable.LookupText(190476))
                plik.WriteLine(StringTable.LookupText(190494))
                plik.WriteLine(StringTable.LookupText(190512))
                plik.WriteLine(StringTable.LookupText(190530))
                plik.WriteLine(StringTable.LookupText(190548))
                plik.WriteLine(StringTable.LookupText(190566))
                plik.WriteLine(StringTable.LookupText(190584))
                plik.WriteLine(StringTable.LookupText(190602))
                plik.WriteLine(StringTable.LookupText(190620))
                plik.WriteLine(StringTable.LookupText(190638))
                plik.WriteLine(StringTable.LookupText(190656))
                plik.WriteLine(StringTable.LookupText(190674))
                plik.WriteLine(StringTable.LookupText(190692))
                plik.WriteLine(StringTable.LookupText(190710))
                plik.WriteLine(StringTable.LookupText(190730))
                plik.WriteLine(StringTable.LookupText(190750))
                plik.WriteLine(StringTable.LookupText(190770))
                plik.WriteLine(StringTable.LookupText(190790))
                plik.WriteLine(StringTable.LookupText(190810))
                plik.WriteLine(StringTable.LookupText(190830))
                plik.WriteLine(StringTable.LookupText(190850))
                plik.WriteLine(StringTable.LookupText(190870))
                plik.WriteLine(StringTable.LookupText(190890))
                plik.WriteLine(StringTable.LookupText(190910))
                plik.WriteLine(StringTable.LookupText(190930))
                plik.WriteLine(StringTable.LookupText(190950))
                plik.WriteLine(StringTable.LookupText(190970))
                plik.WriteLine(StringTable.LookupText(190990))
                plik.WriteLine(StringTable.LookupText(191010))
                plik.WriteLine(StringTable.LookupText(191030))
                ' Close must run before the cursor reset so that the text is flushed while the
                ' wait cursor is still showing.
                plik.Close()
                Windows.Forms.Cursor.Current = Cursors.Default
            Catch ex As Exception
                ' The failure message for this file uses key 191050. As in the other two Subs, the
                ' exception object is not passed on, and the Sub returns normally after the
                ' dialog.
                ShowMessageDialog(Messages.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.LookupText(191050), Messages.txtKomunikat, StringTable.LookupText(10596), "", "", "!"c)
            End Try
        End If
    End Sub
End Module
End Namespace
