' Handles the three extraction buttons of the splitting form. It first rejects a missing source
' file or a document that is too short, then for each output the chosen button will produce it
' puts a name suffix from the options form into SettingsFileWriter.PendingText and waits until
' ImpositionHelper reports that the first output file can be created. Only after those checks does
' it either validate the page range, fill _pageSeparateFlags through ParsePageRanges and call
' Wydziel, or call WydzielOkladke or WydzielParzyste. On paths that reach the end, it restores the
' range text box and makes ButtonX_Anuluj the cancel button.
Imports SettingsExport
Imports Imposition


Namespace Impozycjoner
Partial Public Class Dodatkowe_Wydzielacz_OK
    Inherits DevComponents.DotNetBar.Office2007Form

   

    ''' <summary>
    ''' Dispatches on sender.Name, which is resolved by late binding on the Object parameter, so
    ''' each handled control's name must match one of the strings below exactly.
    ''' </summary>
    Private Sub OnExtractClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_WydzielOkladke.Click, ButtonX_Wydziel.Click, ButtonX_WydzielParzyste.Click
        ' Holds the range text so it can be put back at the end; every early Exit Sub skips that
        ' restore.
        Dim sZakres_temp As String

        sZakres_temp = TextBox_Zakres.Text

        ' An empty path means no source file has been chosen, so nothing else runs.
        If _sourcePath = "" Then
            SettingsFileWriter.ShowMessageDialog(Messages.txtWybierz_plik_do_wydzielania, Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "?"c)
            Exit Sub
        End If

        ' Cover extraction needs at least four pages; since And evaluates both sides,
        ' PageCountText is read for every button.
        If sender.Name = "Button_WydzielOkladke" And ImpositionHelper.PageCountText < 4 Then
            SettingsFileWriter.ShowMessageDialog(Messages.txtWydzielacz_blad1 & " " & Messages.txtWybierz_inny_plik, Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "i"c)
            Exit Sub
        End If

        ' A one-page document is rejected for all three buttons.
        If ImpositionHelper.PageCountText = 1 Then
            SettingsFileWriter.ShowMessageDialog(Messages.txtWydzielacz_blad2 & " " & Messages.txtWybierz_inny_plik, Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "i"c)
            Exit Sub
        End If

        Select Case sender.Name


            Case "ButtonX_Wydziel"

                'wydzielone
                SettingsFileWriter.PendingText = My.Forms.Dodatkowe_Opcje.tb_Wydzielacz_Wydzielone.Text

                ' Probes the first numbered output name: C:\a\book.pdf with suffix _x gives
                ' C:\a\book_x00001.pdf. The loop repeats until that file can be created and leaves
                ' the handler if FileLocked becomes set.
                While Not ImpositionHelper.CanCreateOutputFile(System.IO.Path.GetDirectoryName(_sourcePath) & "\" & System.IO.Path.GetFileNameWithoutExtension(_sourcePath) & SettingsFileWriter.PendingText & "00001.pdf")
                    If ImpositionHelper.FileLocked Then Exit Sub
                End While

                ' Also covers FileLocked being set when the loop ends.
                If ImpositionHelper.FileLocked Then Exit Sub

                ' The remainder file is checked only when this switch is on.
                If SB_UtworzBezWydzielonych.Value Then
                    'reszta
                    SettingsFileWriter.PendingText = My.Forms.Dodatkowe_Opcje.tb_Wydzielacz_PoWydzieleniu.Text

                    While Not ImpositionHelper.CanCreateOutputFile(System.IO.Path.GetDirectoryName(_sourcePath) & "\" & System.IO.Path.GetFileNameWithoutExtension(_sourcePath) & SettingsFileWriter.PendingText & "00001.pdf")
                        If ImpositionHelper.FileLocked Then Exit Sub
                    End While

                    If ImpositionHelper.FileLocked Then Exit Sub
                End If

            Case "Button_WydzielOkladke"


                'okładka
                SettingsFileWriter.PendingText = My.Forms.Dodatkowe_Opcje.tb_Wydzielacz_Okladka.Text

                ' Cover and inner part each get their own suffix and are checked in turn, so both
                ' names must be usable before extraction starts.
                While Not ImpositionHelper.CanCreateOutputFile(System.IO.Path.GetDirectoryName(_sourcePath) & "\" & System.IO.Path.GetFileNameWithoutExtension(_sourcePath) & SettingsFileWriter.PendingText & "00001.pdf")
                    If ImpositionHelper.FileLocked Then Exit Sub
                End While

                If ImpositionHelper.FileLocked Then Exit Sub
                'wkład
                SettingsFileWriter.PendingText = My.Forms.Dodatkowe_Opcje.tb_Wydzielacz_Wklad.Text

                While Not ImpositionHelper.CanCreateOutputFile(System.IO.Path.GetDirectoryName(_sourcePath) & "\" & System.IO.Path.GetFileNameWithoutExtension(_sourcePath) & SettingsFileWriter.PendingText & "00001.pdf")
                    If ImpositionHelper.FileLocked Then Exit Sub
                End While

                If ImpositionHelper.FileLocked Then Exit Sub

            Case "ButtonX_WydzielParzyste"

                'parzyste
                SettingsFileWriter.PendingText = My.Forms.Dodatkowe_Opcje.tb_Wydzielacz_Parzyste.Text

                ' Even and odd outputs are checked the same way, one after the other.
                While Not ImpositionHelper.CanCreateOutputFile(System.IO.Path.GetDirectoryName(_sourcePath) & "\" & System.IO.Path.GetFileNameWithoutExtension(_sourcePath) & SettingsFileWriter.PendingText & "00001.pdf")
                    If ImpositionHelper.FileLocked Then Exit Sub
                End While

                If ImpositionHelper.FileLocked Then Exit Sub
                'nieparzyste
                SettingsFileWriter.PendingText = My.Forms.Dodatkowe_Opcje.tb_Wydzielacz_Nieparzyste.Text

                While Not ImpositionHelper.CanCreateOutputFile(System.IO.Path.GetDirectoryName(_sourcePath) & "\" & System.IO.Path.GetFileNameWithoutExtension(_sourcePath) & SettingsFileWriter.PendingText & "00001.pdf")
                    If ImpositionHelper.FileLocked Then Exit Sub
                End While

                If ImpositionHelper.FileLocked Then Exit Sub

        End Select
        ' Range validation comes after the output checks, so file prompts appear before any range
        ' error.
        If sender.Name = "ButtonX_Wydziel" Then
            If TextBox_Zakres.Text.Length = 0 Then
                SettingsFileWriter.ShowMessageDialog(Messages.txtPodaj_numery_stron_do_wydzielenia, Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "?"c)
                Exit Sub
            End If
            ' Allows only digits, comma, dash and asterisk: "1-3,5" passes, while "1;3" stops at
            ' ";" and shows the message followed by "-;".
            For nr_znaku = 1 To TextBox_Zakres.Text.Length
                If Not ((Mid(TextBox_Zakres.Text, nr_znaku, 1) = "0") Or (Mid(TextBox_Zakres.Text, nr_znaku, 1) = "1") Or (Mid(TextBox_Zakres.Text, nr_znaku, 1) = "2") Or
                    (Mid(TextBox_Zakres.Text, nr_znaku, 1) = "3") Or (Mid(TextBox_Zakres.Text, nr_znaku, 1) = "4") Or (Mid(TextBox_Zakres.Text, nr_znaku, 1) = "5") Or
                    (Mid(TextBox_Zakres.Text, nr_znaku, 1) = "6") Or (Mid(TextBox_Zakres.Text, nr_znaku, 1) = "7") Or (Mid(TextBox_Zakres.Text, nr_znaku, 1) = "8") Or
                    (Mid(TextBox_Zakres.Text, nr_znaku, 1) = "9") Or (Mid(TextBox_Zakres.Text, nr_znaku, 1) = ",") Or (Mid(TextBox_Zakres.Text, nr_znaku, 1) = "-") Or
                    (Mid(TextBox_Zakres.Text, nr_znaku, 1) = "*")) Then
                    SettingsFileWriter.ShowMessageDialog(Messages.txtNiedozwolony_znak_w_definicji_zakresu & "-" & Mid(TextBox_Zakres.Text, nr_znaku, 1), Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "!"c)
                    Exit Sub
                End If
            Next

            ReDim _pageSeparateFlags(0)

            ' Makes a fresh array with indices 0 through the page count, so page numbers index it
            ' directly; 8 pages gives 9 slots.
            ReDim _pageSeparateFlags(ImpositionHelper.PageCountText)

            ' Wydziel runs only when ParsePageRanges reports success on the typed ranges.
            If SettingsFileWriter.ParsePageRanges(TextBox_Zakres.Text, _pageSeparateFlags) Then
                Call Wydziel()
            End If


        End If
        If sender.Name = "Button_WydzielOkladke" Then
            Call WydzielOkladke()
        End If

        If sender.Name = "ButtonX_WydzielParzyste" Then
            Call WydzielParzyste()
        End If

        ' Puts back the text saved on entry, so the box shows what was typed before the click.
        TextBox_Zakres.Text = sZakres_temp
        Me.CancelButton = ButtonX_Anuluj
    End Sub

End Class
End Namespace
