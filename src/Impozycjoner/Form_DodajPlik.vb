Imports Imposition
Imports SettingsExport

Namespace Impozycjoner
''' <summary>
''' Picks a file and a page within its page count. The main form's row editor reads Button_Open.Text
''' (the file), NUD_Strona.Value (the page) and DialogResult.
''' </summary>
Public Class Form_DodajPlik

    ''' <summary>
    ''' Reads the picked file the way the main form's row editor does before it opens this dialog.
    ''' </summary>
    Private Sub Button_Open_Click(sender As Object, e As EventArgs) Handles Button_Open.Click
        If OpenFileDialog2.ShowDialog = DialogResult.OK Then
            If ImpositionHelper.ProcessInputFile(OpenFileDialog2.FileName, 0, False) <> "" Then
                If SettingsFileWriter.TryReadPageGeometry(OpenFileDialog2.FileName, 1, True) Then
                    Label_IloscStron.Text = Messages.txtIlosc_stron_w_dokumencie & " " & ImpositionHelper.PageCountText
                    ' The maximum is set before the value, as in the row editor.
                    NUD_Strona.MaxValue = ImpositionHelper.PageCountText
                    NUD_Strona.Value = 1
                    NUD_Strona.Enabled = True
                End If
                Button_Open.Text = OpenFileDialog2.FileName
            End If
            Cursor.Current = Cursors.Default
        End If
    End Sub

End Class
End Namespace
