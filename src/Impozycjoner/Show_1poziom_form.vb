Imports SettingsExport

Namespace Impozycjoner
''' <summary>
''' The first-level overlay of SettingsFileWriter.ShowFormDialog: it lies over SizeSourceForm (whose
''' size ShowFormDialog gives it), shows ResultForm modally over itself and closes when that closes.
''' </summary>
Public Class Show_1poziom_form

    ''' <summary>
    ''' Runs each time the overlay appears. Shown is not raised again under Mono when the form is
    ''' reshown after closing from its own Shown handler, so the prompt is posted from here instead.
    ''' </summary>
    Private Sub Show_1poziom_form_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Not Me.Visible Then Exit Sub
        Me.Location = SettingsFileWriter.SizeSourceForm.Location
        Me.BeginInvoke(New MethodInvoker(AddressOf ShowResultForm))
    End Sub

    Private Sub ShowResultForm()
        Try
            SettingsFileWriter.ResultForm.ShowDialog(Me)
        Finally
            Me.Close()
        End Try
    End Sub

End Class
End Namespace
