' Saves the current settings to a text file under BasePath, using either a fixed file name or a
' numbered variant, and reports any write failure in a message dialog.
Imports System.Windows.Forms.Cursors
Imports System.IO
Namespace SettingsExport
Partial Module SettingsFileWriter

#Region " xml - specjalny Playlist"
#End Region

    ''' <summary>
    ''' When zapis_pod_numerem is True, presetNumber goes into the file name, so each set saves its own variant file.
    ''' </summary>
    Public Sub SaveSettings(ByVal presetNumber As Integer, ByVal zapis_pod_numerem As Boolean)
        Dim filePath As String = BasePath & Resources2.StringTable.LookupText(91564)
        If zapis_pod_numerem = True Then
            ' The numbered name places presetNumber between two looked-up text pieces, so preset 3
            ' puts "3" in the middle of the name.
            filePath = BasePath & Resources2.StringTable.LookupText(182840) & CStr(presetNumber) & Resources2.StringTable.LookupText(182590)
        End If
        Dim writer As StreamWriter = Nothing
        Try
            writer = New StreamWriter(filePath)
            Cursor.Current = Windows.Forms.Cursors.WaitCursor
            WriteReport2(writer)
            ' Closing flushes the StreamWriter's buffered text into the file.
            writer.Close()
            Cursor.Current = Windows.Forms.Cursors.Default
        Catch ex As Exception
            ' The writer is still Nothing if opening the file failed, so it is only closed when it
            ' was created.
            If writer IsNot Nothing Then writer.Close()
            ShowMessageDialog(Impozycjoner.Messages.txtNie_mozna_zapisac_ustawien_do_pliku + Resources2.StringTable.LookupText(197264), Impozycjoner.Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "!"c)
        End Try
    End Sub

End Module
End Namespace
