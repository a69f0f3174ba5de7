Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls

Namespace Impozycjoner
Partial Public Class Dodatkowe_Opcje
    Inherits DevComponents.DotNetBar.Office2007Form

#Region "Procedury Obsługi Zdarzeń"
    ''' <summary>
    ''' Writes the options dialog's settings to a text file when OK is clicked, then closes the
    ''' form. The file is overwritten with a header line and a version line. If the language setting
    ''' matches one of three known values, one line follows for each of eighteen text boxes, in a
    ''' fixed order. An empty box is written as a default string from the string table, chosen by
    ''' the current language. A filled box is written as its text passed through
    ''' StripForbiddenChars. Any exception shows an error dialog, and Cancel closes the form without
    ''' writing anything.
    ''' </summary>
    Private Sub SaveSettings(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click

        ' Everything from creating the file to closing it sits in one Try. A failure at any step,
        ' including opening the file, goes to the Catch below instead of escaping the click
        ' handler.
        Try
            ' The wait cursor covers all the writes. It is set back to the default only on the
            ' success path at the end of the Try.
            Cursor.Current = Cursors.WaitCursor
            ' The path is the base path followed by a looked-up file name, with no separator added
            ' here, so the two parts must already combine into a valid path. The StreamWriter
            ' constructor taking only a path creates the file or overwrites an existing one rather
            ' than appending, so each save replaces the whole file. The target folder must already
            ' exist, otherwise an exception goes to the Catch.
            Dim linkEdit_Odczyt_z_Pliku As New System.IO.StreamWriter(SettingsExport.SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(53286))
            linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(53328))
            ' The version line is a prefix, the major version, a separator and the minor version,
            ' concatenated as text. For version 3.2 it is the prefix text, then 3, the separator
            ' text, then 2. Build and revision numbers are not written.
            linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(53354) & My.Application.Info.Version.Major & Resources2.StringTable.LookupText(10574) & My.Application.Info.Version.Minor)

            ' Three independent If blocks follow, one per known language value. A language value
            ' matching none of them leaves the file with only the header and version lines. The
            ' blocks write the same boxes in the same order and differ only in the defaults used
            ' for empty boxes.
            If My.Settings.AppLanguage = Resources2.StringTable.LookupText(17788) Then
                ' Len of an empty Text is 0, so only a completely empty box falls back to the
                ' default. A box holding only spaces counts as filled and goes through
                ' StripForbiddenChars.
                If Len(tb_Obracacz.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(53364)) ' jesli jest cos wpisane w TB to ustawienie pobiore z TB
                Else
                    ' User text is filtered through StripForbiddenChars before it becomes a line.
                    ' The default strings are written exactly as the string table returns them,
                    ' without this filtering.
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Obracacz.Text))
                End If

                If Len(tb_Skalowacz.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(53376))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Skalowacz.Text))
                End If

                If Len(tb_Spadododawacz.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(53388))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Spadododawacz.Text))
                End If

                If Len(tb_Wydzielacz_Wydzielone.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(53400))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Wydzielacz_Wydzielone.Text))
                End If

                If Len(tb_Wydzielacz_PoWydzieleniu.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(53428))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Wydzielacz_PoWydzieleniu.Text))
                End If

                If Len(tb_Wydzielacz_Okladka.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(53464))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Wydzielacz_Okladka.Text))
                End If

                If Len(tb_Wydzielacz_Wklad.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(53486))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Wydzielacz_Wklad.Text))
                End If

                If Len(tb_Wydzielacz_Parzyste.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(53504))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Wydzielacz_Parzyste.Text))
                End If

                If Len(tb_Wydzielacz_Nieparzyste.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(53528))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Wydzielacz_Nieparzyste.Text))
                End If


                If Len(tb_Tasowacz.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(53558))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Tasowacz.Text))
                End If


                If Len(tb_Nakladacz.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(53572))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Nakladacz.Text))
                End If

                If Len(tb_Falcownica.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(53584))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Falcownica.Text))
                End If


                ' Each box adds exactly one line, either its default or its filtered text, never
                ' both. The line count per block therefore does not depend on which boxes are
                ' empty.
                If Len(tb_Przekladacz.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(53596))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Przekladacz.Text))
                End If

                If Len(tb_Scalony.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(53608))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Scalony.Text))
                End If


                If Len(tb_Wypelniacz.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(53630))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Wypelniacz.Text))
                End If

                If Len(tb_Ploterownica.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(53644))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Ploterownica.Text))
                End If


                If Len(tb_Oczkowator.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(53660))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Oczkowator.Text))
                End If

                If Len(tb_Powielacz.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(53688))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Powielacz.Text))
                End If

            End If

            ' The second language block writes the same eighteen boxes in the same order. Its
            ' defaults for empty boxes are its own, except where an entry is shared with the first
            ' block.
            If My.Settings.AppLanguage = Resources2.StringTable.LookupText(17644) Then
                If Len(tb_Obracacz.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(53714)) ' jesli jest cos wpisane w TB to ustawienie pobiore z TB
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Obracacz.Text))
                End If

                If Len(tb_Skalowacz.Text) = 0 Then
                    ' The empty default for Skalowacz here is the same string-table entry the
                    ' first block uses, so both languages write identical text for an empty
                    ' Skalowacz box.
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(53376))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Skalowacz.Text))
                End If

                If Len(tb_Spadododawacz.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(53726))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Spadododawacz.Text))
                End If

                If Len(tb_Wydzielacz_Wydzielone.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(53738))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Wydzielacz_Wydzielone.Text))
                End If

                If Len(tb_Wydzielacz_PoWydzieleniu.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(53770))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Wydzielacz_PoWydzieleniu.Text))
                End If

                If Len(tb_Wydzielacz_Okladka.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(53812))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Wydzielacz_Okladka.Text))
                End If

                If Len(tb_Wydzielacz_Wklad.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(53836))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Wydzielacz_Wklad.Text))
                End If

                If Len(tb_Wydzielacz_Parzyste.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(53858))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Wydzielacz_Parzyste.Text))
                End If

                If Len(tb_Wydzielacz_Nieparzyste.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(53878))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Wydzielacz_Nieparzyste.Text))
                End If

                If Len(tb_Tasowacz.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(53902))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Tasowacz.Text))
                End If

                If Len(tb_Nakladacz.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(53914))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Nakladacz.Text))
                End If

                If Len(tb_Falcownica.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(53926))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Falcownica.Text))
                End If

                If Len(tb_Przekladacz.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(53938))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Przekladacz.Text))
                End If

                If Len(tb_Scalony.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(53950))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Scalony.Text))
                End If

                If Len(tb_Wypelniacz.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(53966))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Wypelniacz.Text))
                End If

                If Len(tb_Ploterownica.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(53982))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Ploterownica.Text))
                End If

                If Len(tb_Oczkowator.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(53998))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Oczkowator.Text))
                End If

                If Len(tb_Powielacz.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(54018))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Powielacz.Text))
                End If
            End If

            ' The third language block also writes eighteen lines. Whichever block runs, the
            ' finished file holds twenty lines.
            If My.Settings.AppLanguage = Resources2.StringTable.LookupText(49990) Then
                If Len(tb_Obracacz.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(54056)) ' jesli jest cos wpisane w TB to ustawienie pobiore z TB
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Obracacz.Text))
                End If

                If Len(tb_Skalowacz.Text) = 0 Then
                    ' Unlike the second block, this block uses its own string-table entry for an
                    ' empty Skalowacz box.
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(54070))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Skalowacz.Text))
                End If

                If Len(tb_Spadododawacz.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(54084))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Spadododawacz.Text))
                End If

                If Len(tb_Wydzielacz_Wydzielone.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(54098))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Wydzielacz_Wydzielone.Text))
                End If

                If Len(tb_Wydzielacz_PoWydzieleniu.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(54124))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Wydzielacz_PoWydzieleniu.Text))
                End If

                If Len(tb_Wydzielacz_Okladka.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(54158))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Wydzielacz_Okladka.Text))
                End If

                If Len(tb_Wydzielacz_Wklad.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(54176))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Wydzielacz_Wklad.Text))
                End If

                If Len(tb_Wydzielacz_Parzyste.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(54196))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Wydzielacz_Parzyste.Text))
                End If

                If Len(tb_Wydzielacz_Nieparzyste.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(54212))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Wydzielacz_Nieparzyste.Text))
                End If

                If Len(tb_Tasowacz.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(54226))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Tasowacz.Text))
                End If

                If Len(tb_Nakladacz.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(54240))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Nakladacz.Text))
                End If

                If Len(tb_Falcownica.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(54254))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Falcownica.Text))
                End If

                If Len(tb_Przekladacz.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(54268))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Przekladacz.Text))
                End If

                If Len(tb_Scalony.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(54282))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Scalony.Text))
                End If

                If Len(tb_Wypelniacz.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(54296))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Wypelniacz.Text))
                End If

                If Len(tb_Ploterownica.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(54312))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Ploterownica.Text))
                End If

                If Len(tb_Oczkowator.Text) = 0 Then
                    ' For Oczkowator and Powielacz, this block reuses the first block's
                    ' string-table entries as defaults instead of having entries of its own.
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(53660))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Oczkowator.Text))
                End If

                If Len(tb_Powielacz.Text) = 0 Then
                    linkEdit_Odczyt_z_Pliku.WriteLine(Resources2.StringTable.LookupText(53688))
                Else
                    linkEdit_Odczyt_z_Pliku.WriteLine(StripForbiddenChars(tb_Powielacz.Text))
                End If
            End If

            ' Closing the writer flushes its buffered text to disk, so until here some lines may
            ' not have reached the file. This line runs only when every earlier write succeeded.
            linkEdit_Odczyt_z_Pliku.Close()
            ' Restores the normal cursor. On the exception path this line is skipped.
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            ' Any exception inside the Try lands here. The dialog gets its message and caption
            ' from Messages, a third text from the string table, two empty strings and the
            ' character '!' as its remaining arguments.
            SettingsExport.SettingsFileWriter.ShowMessageDialog(Messages.txtNie_mozna_zapisac_ustawien, Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "!"c)
            ' The form is closed after the error dialog. Execution then continues past End Try to
            ' the Close call below, so Close runs on this path as well.
            Me.Close()
        End Try

        ' This is reached after a successful save and also after the Catch block. Clicking OK
        ' therefore always ends with the form closed, whether or not the file was written.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancel closes the form without opening or touching the settings file. Any previously saved
    ''' file stays as it was.
    ''' </summary>
    Private Sub CloseForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Anuluj.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The handler for the tlp2 Paint event has an empty body, so it adds no drawing of its own to
    ''' that control.
    ''' </summary>
    Private Sub HandlePaint(sender As Object, e As PaintEventArgs) Handles tlp2.Paint

    End Sub
#End Region

End Class
End Namespace
