Namespace Impozycjoner
Public Class Form_OProgramie
    Private Sub Form_OProgramie_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = Messages.txtLicencja & "v" & My.Settings.Version & " )"
        ' Only the pl-PL and de-DE settings replace the license text; any other language leaves
        ' the designer text.
        If My.Settings.AppLanguage = "pl-PL" Then TextBox_licencja.Text = My.Resources.licencja
        If My.Settings.AppLanguage = "de-DE" Then TextBox_licencja.Text = My.Resources.Lizenz
        Label_Copyright.Text = "Copyright Example Software (contact(at)software.example)" & My.Application.Info.Copyright
        Label_user.Text = Messages.txtLicencjobiorca & "" & Global.SettingsExport.SettingsFileWriter.ActivationKey
        ' Focusing OK lets one key press close the dialog.
        btn_OK.Select()
    End Sub

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        Me.Close()
    End Sub

    Private Sub LabelX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelX1.Click
        ' The mailto: prefix hands the label text to the default mail handler as recipient.
        System.Diagnostics.Process.Start("mailto:" & LabelX1.Text)
    End Sub
End Class
End Namespace
