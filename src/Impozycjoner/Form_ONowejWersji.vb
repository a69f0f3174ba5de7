' Dialog that applies the saved theme on load, focuses OK, closes on OK, and opens a web page from
' a second button.
Namespace Impozycjoner
Public Class Form_ONowejWersji
	Private Sub Form_ONowejWersji_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		SettingsExport.SettingsFileWriter.ApplyTheme(Me)
		btn_OK.Focus()
	End Sub

	Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
		Me.Close()
	End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        ' Process.Start with a URL opens it in the default browser.
        Process.Start("http://product-blog.example/")
    End Sub


End Class
End Namespace
