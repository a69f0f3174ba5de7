Imports SettingsExport

Namespace Impozycjoner
''' <summary>
''' The first-level overlay of SettingsFileWriter.ShowFormDialog: it lies over SizeSourceForm (whose
''' size ShowFormDialog gives it), shows ResultForm modally over itself and closes when that closes.
''' </summary>
Public Class Show_1poziom_form

    Private Sub Show_1poziom_form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Location = SettingsFileWriter.SizeSourceForm.Location
    End Sub

    Private Sub Show_1poziom_form_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        SettingsFileWriter.ResultForm.ShowDialog(Me)
        Me.Close()
    End Sub

End Class
End Namespace
