Imports Imposition

Namespace Impozycjoner
''' <summary>
''' The colour of a mark, edited through Form_Kolor the way Znaczniki_Brutto does it: M travels in
''' ScanCountC, Y in ScanCountD and K in ScanCountB. Used by the marks dialogs that keep their
''' colours in C/M/Y/K, Spot, SpotName and SpotTinta fields.
''' </summary>
Friend Module Znaczniki_Kolor

    Friend Sub EdytujKolor(ByRef c As Integer, ByRef m As Integer, ByRef y As Integer, ByRef k As Integer, ByRef spot As Boolean, ByRef spotName As String, ByRef spotTinta As Byte, ByVal przycisk As DevComponents.DotNetBar.ButtonX)
        ImpositionHelper.ScanCountA = c
        ImpositionHelper.ScanCountC = m
        ImpositionHelper.ScanCountD = y
        ImpositionHelper.ScanCountB = k
        ImpositionHelper.ScanEnabled = spot
        ImpositionHelper.ScanLabel = spotName
        ImpositionHelper.ScanByteCode = spotTinta

        Form_Kolor.ShowDialog()

        If Form_Kolor.DialogResult = DialogResult.OK Then
            c = ImpositionHelper.ScanCountA
            m = ImpositionHelper.ScanCountC
            y = ImpositionHelper.ScanCountD
            k = ImpositionHelper.ScanCountB
            spot = ImpositionHelper.ScanEnabled
            spotName = ImpositionHelper.ScanLabel
            spotTinta = ImpositionHelper.ScanByteCode
            OpiszKolor(c, m, y, k, spot, spotName, spotTinta, przycisk)
        End If
        ' As in Znaczniki_Brutto, the preview is redrawn even when the colour dialog is cancelled.
        Form_Glowna.rysuj_ctp()
    End Sub

    ''' <summary>
    ''' Writes the colour on its button, in Znaczniki_Brutto's wording.
    ''' </summary>
    Friend Sub OpiszKolor(ByVal c As Integer, ByVal m As Integer, ByVal y As Integer, ByVal k As Integer, ByVal spot As Boolean, ByVal spotName As String, ByVal spotTinta As Byte, ByVal przycisk As DevComponents.DotNetBar.ButtonX)
        If spot Then
            przycisk.Text = Messages.txtKolor & ": " & spotName & " - " & Messages.txtOdcien & ": " & spotTinta & " %"
        Else
            przycisk.Text = Messages.txtKolor & ": C" & c & " M" & m & " Y" & y & " K" & k
        End If
    End Sub

End Module
End Namespace
