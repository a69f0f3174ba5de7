' Handles the fold-marker colour choice, the busy indicator, the symmetric-layout option and
' cancelling. The colour choice is passed to the colour dialog through shared fields on
' ImpositionHelper. They are written before the dialog opens and read back only when it returns
' OK, so the form keeps its own copy of the four values and the shade settings between dialogs.
Namespace Impozycjoner
Partial Public Class Dodatkowe_Falcownica_OK
    Inherits DevComponents.DotNetBar.Office2007Form

    Private Sub ChooseColor(sender As System.Object, e As System.EventArgs) Handles Button_KolorZnacznikaFalcu.Click
        ' The mapping is not in letter order (second to C, third to D, fourth to B). The read-back
        ' below uses the same mapping, so changing one side alone would swap values on each round
        ' trip.
        Imposition.ImpositionHelper.ScanCountA = FirstValue
        Imposition.ImpositionHelper.ScanCountC = SecondValue
        Imposition.ImpositionHelper.ScanCountD = ThirdValue
        Imposition.ImpositionHelper.ScanCountB = FourthValue
        Imposition.ImpositionHelper.ScanEnabled = UseShade
        Imposition.ImpositionHelper.ScanLabel = ShadeName
        Imposition.ImpositionHelper.ScanByteCode = ShadeIntensity
        Form_Kolor.ShowDialog()
        ' On any result other than OK, the form's own values and the button text stay unchanged.
        If Form_Kolor.DialogResult = System.Windows.Forms.DialogResult.OK Then
            FirstValue = Imposition.ImpositionHelper.ScanCountA
            SecondValue = Imposition.ImpositionHelper.ScanCountC
            ThirdValue = Imposition.ImpositionHelper.ScanCountD
            FourthValue = Imposition.ImpositionHelper.ScanCountB
            UseShade = Imposition.ImpositionHelper.ScanEnabled
            ShadeName = Imposition.ImpositionHelper.ScanLabel
            ShadeIntensity = Imposition.ImpositionHelper.ScanByteCode
            ' Without a shade the button lists the four percentages; for example 0, 100, 50, 0
            ' gives the looked-up prefix followed by "0% x 100% x 50% x 0".
            If Not UseShade Then
                Button_KolorZnacznikaFalcu.Text = Resources2.StringTable.LookupText(17146) & FirstValue & "% x " & SecondValue & "% x " & ThirdValue & "% x " & FourthValue
            End If
            If UseShade Then
                Button_KolorZnacznikaFalcu.Text = ShadeName & ", odcień: " & Messages.txtOdcien & ", " & ShadeIntensity & "%"
            End If
        End If
    End Sub

    Private Sub CloseForm(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Close()
    End Sub

    Private Sub UpdateBusyState(sender As Object, e As System.EventArgs) Handles ProgressBar_Postep.VisibleChanged

        ' CP runs only while the progress bar is visible. TLP fills the form during that time and
        ' is undocked afterwards.
        If ProgressBar_Postep.Visible Then
            TLP.Dock = DockStyle.Fill
            CP.Visible = True
            CP.IsRunning = True
        Else
            TLP.Dock = DockStyle.None
            CP.Visible = False
            CP.IsRunning = False
        End If

    End Sub

    Private Sub OnSymmetryCheckedChanged(sender As Object, e As EventArgs) Handles RB_Symetrycznie.CheckedChanged
        ' Runs on both check and uncheck, so the panel follows the radio button either way.
        TableLayoutPanel5.Enabled = RB_Symetrycznie.Checked
    End Sub

    Private Sub OnCancelClicked(sender As Object, e As EventArgs) Handles ButtonX_Anuluj.Click
        Close()
    End Sub
End Class
End Namespace
