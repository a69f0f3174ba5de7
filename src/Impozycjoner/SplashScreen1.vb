Imports IO = System.IO.Path
Namespace Impozycjoner
Public Class SplashScreen1
    Public Sub SplashScreen1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Application.DoEvents()
        ' Appends, so the designer text stays as the prefix.
        Version.Text &= ": " & My.Settings.Version
        Copyright.Text = My.Application.Info.Copyright + vbNewLine + Messages.txtAllRightReserved
    End Sub

    Sub New()
        Control.CheckForIllegalCrossThreadCalls = False
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub SplashScreen1_MouseDoubleClick(ByVal senderObject As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDoubleClick
        ' The Logs folder is opened only when it exists, so the install folder below still opens.
        Dim logsPath As String = IO.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Impozycjoner\Logs")
        If System.IO.Directory.Exists(logsPath) Then System.Diagnostics.Process.Start(logsPath)
        System.Diagnostics.Process.Start(Application.StartupPath)

    End Sub

    Private Sub SplashScreen1_Load1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Application.DoEvents()
    End Sub

    Private Sub ProgressBar_Splash1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProgressBar_Splash1.ValueChanged
        ' Repaints at once, so each value shows even when startup work blocks paint messages.
        ProgressBar_Splash1.Refresh()
    End Sub
End Class
End Namespace
