' Prepares the extraction form for a fresh run when it loads: it themes the window, empties and
' hides the progress display, clears the cancel flag and input fields, and lets the Escape key set
' that same cancel flag.
#If DEBUG Then
#Const MyPro = 0
#End If
Imports O2S.Components.PDF4NET
Imports System.Security.Cryptography
Imports System.Management
Imports O2S.Components.PDFRender4NET
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Math
Imports DevComponents.DotNetBar


Namespace Impozycjoner
Partial Public Class Dodatkowe_Wydzielacz_OK
    Inherits DevComponents.DotNetBar.Office2007Form

    Dim StWybranaSciezka As String

#Region " Zamykanie ESCAPE"
    Private Sub HandleKeyDown(ByVal sender As Object, _
                             ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape only sets the flag and stops nothing by itself; the flag is reset to False on
        ' every form load.
        If e.KeyCode = Keys.Escape Then _cancelRequested = True
    End Sub
#End Region

    Private Sub HandleFormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        SettingsExport.SettingsFileWriter.ApplyTheme(Me)
        ' Interface colour settings 1 and 4 get white progress-bar text, and any other value,
        ' including 0, gets black.
        If My.Settings.KolorInterfejsu = 1 Or My.Settings.KolorInterfejsu = 4 Then
            ProgressBar_Postep.BackgroundStyle.TextColor = Color.White
        Else
            ProgressBar_Postep.BackgroundStyle.TextColor = Color.Black
        End If
        Me.CancelButton = ButtonX_Anuluj


        ' A maximum of 1 keeps the range non-empty while Value 0 shows nothing done.
        ProgressBar_Postep.Maximum = 1
        ProgressBar_Postep.Value = 0
        ProgressBar_Postep.Text = ""
        ProgressBar_Postep.Visible = False
        TLP.Dock = DockStyle.None

        CP.Visible = False
        CP.IsRunning = False
        _cancelRequested = False

        'Nazwa pliku
        WydzielacznaOsobnoStrony = "Strona" & Microsoft.VisualBasic.Left(Messages.txtStrona, 1).ToUpper

        GroupPanel3.Text = Messages.txtPDF_przetwarzany & "..."

        ' Clearing the source path and range means each load starts with no PDF chosen.
        _sourcePath = ""
        TextBox_Zakres.Text = ""
        Button_Otworz.Text = Messages.txtOtworz
    End Sub


End Class
End Namespace
