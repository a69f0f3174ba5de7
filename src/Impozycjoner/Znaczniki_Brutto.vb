' Edits the settings for the brutto edge marks in a dialog, and every change redraws the main
' form's preview through Form_Glowna.rysuj_ctp. The marker colour is kept in public fields. These
' fields are copied to ImpositionHelper's shared properties before Form_Kolor opens and are read
' back only when it returns OK. The OK and save-default buttons write the settings and set
' bZapisano, so the closing handler skips its redraw. Closing always reloads the labels from the
' same settings file used on Load.
Imports SettingsExport
Imports Imposition
Imports PrintLayout

Namespace Impozycjoner

Public Class Znaczniki_Brutto
    'Publiczna zmienna przechoująca kolory znacznika krawędziowego w przypadku koloru PANTONE
    Public zbSpot As Boolean
    ''' <summary>
    ''' Used only when zbSpot is True, both for the caption and as the spot colour.
    ''' </summary>
    Public zbSpotName As String
    ''' <summary>
    ''' Shown in the caption with a percent sign. As a Byte it holds 0 to 255.
    ''' </summary>
    Public zbSpotTinta As Byte
    'Kolory standardowe
    Public zbC, zbM, zbY, zbK As Integer

    ''' <summary>
    ''' Reset on Load and set by OK and save-default, so FormClosing can tell a saved close from a
    ''' cancelled one.
    ''' </summary>
    Private bZapisano As Boolean = False

    Private Sub btn_KolorZnacznikaBrutto_Click(sender As System.Object, e As System.EventArgs) Handles btn_KolorZnacznikaBrutto.Click
        ' The mapping is not alphabetical (M goes to ScanCountC, K to ScanCountB), so the
        ' read-back below must use the same pairing.
        ImpositionHelper.ScanCountA = zbC
        ImpositionHelper.ScanCountC = zbM
        ImpositionHelper.ScanCountD = zbY
        ImpositionHelper.ScanCountB = zbK
        ImpositionHelper.ScanEnabled = zbSpot
        ImpositionHelper.ScanLabel = zbSpotName
        ImpositionHelper.ScanByteCode = zbSpotTinta

        Form_Kolor.ShowDialog()

        ' On cancel the fields keep their old values, but the preview is still redrawn below.
        If Form_Kolor.DialogResult = DialogResult.OK Then
            zbC = ImpositionHelper.ScanCountA
            zbM = ImpositionHelper.ScanCountC
            zbY = ImpositionHelper.ScanCountD
            zbK = ImpositionHelper.ScanCountB
            zbSpot = ImpositionHelper.ScanEnabled
            zbSpotName = ImpositionHelper.ScanLabel
            zbSpotTinta = ImpositionHelper.ScanByteCode
            ' Example: C0 M100 Y0 K0 gives the caption "<txtKolor>: C0 M100 Y0 K0".
            If zbSpot = False Then btn_KolorZnacznikaBrutto.Text = Messages.txtKolor & ": C" & zbC & " M" & zbM & " Y" & zbY & " K" & zbK
            If zbSpot = True Then btn_KolorZnacznikaBrutto.Text = Messages.txtKolor & ": " & zbSpotName & " - " & Messages.txtOdcien & ": " & zbSpotTinta & " %"
        End If

        Form_Glowna.rysuj_ctp()
    End Sub

    Private Sub btn_OK_Click(sender As System.Object, e As System.EventArgs) Handles btn_OK.Click
        SettingsFileWriter.SaveBruttoSettings(My.Settings.Zestaw, False)
        bZapisano = True
        Me.Close()
    End Sub

    Private Sub Znaczniki_Brutto_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' UseSpotColors is True only while the labels load, then it is switched back off.
        ImpositionHelper.UseSpotColors = True
        SettingsFileWriter.LoadBruttoLabels(SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(96526))
        ImpositionHelper.UseSpotColors = False
        ' Because And does not short-circuit, ValidatePageCount runs on every close, even after a
        ' save.
        If Not bZapisano And SheetLayout.ValidatePageCount() Then Form_Glowna.rysuj_ctp()
    End Sub

    Private Sub Znaczniki_Brutto_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        SettingsFileWriter.ApplyTheme(Me)

        SettingsFileWriter.LoadBruttoLabels(SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(96526))

        If Me.zbSpot = False Then
            ' With process colours the spot name gets a fixed CMYK text.
            Me.zbSpotName = "C=0 M=0 Y=0 K=100"
            Me.btn_KolorZnacznikaBrutto.Text = Messages.txtKolor & ": C" & Me.zbC & " M" & Me.zbM & " Y" & Me.zbY & " K" & Me.zbK
        End If
        If Me.zbSpot = True Then
            Me.btn_KolorZnacznikaBrutto.Text = Messages.txtKolor & ": " & Me.zbSpotName & " - " & Messages.txtOdcien & ": " & Me.zbSpotTinta & " %"
        End If

        ' Example: main form at X=100 and width 1000, dialog width 300, gives X = 100+1000-300-68
        ' = 732, and Y is 70 px below the main form's top.
        Me.Location = New Point(Form_Glowna.Location.X + Form_Glowna.Width - Me.Width - 68, Form_Glowna.Location.Y + 70)
        Form_Glowna.ButtonX_ZnacznikiBrutto.Checked = sb_BRUTTO.Value
        gp1.Enabled = sb_BRUTTO.Value
        nud_ZnacznikiBruttoDlugosc.Select()

        ' The corner-marking switch is unavailable in the "Robin" open mode.
        If (SettingsFileWriter.CurrentOpenMode = "Robin") Then sb_ZaznaczNaroznikiB.Enabled = False Else sb_ZaznaczNaroznikiB.Enabled = True

        bZapisano = False
    End Sub

    Private Sub btn_Anuluj_Click(sender As System.Object, e As System.EventArgs) Handles btn_Anuluj.Click
        Me.Close()
    End Sub

    Private Sub sb_BRUTTO_ValueChanged(sender As Object, e As EventArgs) Handles sb_BRUTTO.ValueChanged
        Form_Glowna.ButtonX_ZnacznikiBrutto.Checked = sb_BRUTTO.Value
        gp1.Enabled = sb_BRUTTO.Value

        ' The layout is recalculated before the redraw so the preview shows the marks switched on
        ' or off.
        SettingsFileWriter.RecalculateLayout()

        Me.Refresh()

        Form_Glowna.rysuj_ctp()
    End Sub

    Private Sub btn_ZapiszDomyslne_Click(sender As Object, e As EventArgs) Handles btn_ZapiszDomyslne.Click
        ' Saves twice, once with the flag True and once with it False, before closing.
        SettingsFileWriter.SaveBruttoSettings(My.Settings.Zestaw, True)
        SettingsFileWriter.SaveBruttoSettings(My.Settings.Zestaw, False)
        bZapisano = True

        Me.Close()
    End Sub

    Private Sub nud_ZnacznikiBruttoDlugosc_ValueChanged(sender As Object, e As EventArgs) Handles nud_ZnacznikiBruttoDlugosc.ValueChanged
        ' The control is disabled so the user cannot change it again until the layout and preview
        ' catch up.
        nud_ZnacznikiBruttoDlugosc.Enabled = False
        SettingsFileWriter.RecalculateLayout()
        Form_Glowna.rysuj_ctp()
        nud_ZnacznikiBruttoDlugosc.Enabled = True
    End Sub

    Private Sub nud_ZnacznikiBruttoGrubosc_ValueChanged(sender As Object, e As EventArgs) Handles nud_ZnacznikiBruttoGrubosc.ValueChanged
        ' Thickness only redraws. Unlike length, it does not recalculate the layout.
        nud_ZnacznikiBruttoGrubosc.Enabled = False
        Form_Glowna.rysuj_ctp()
        nud_ZnacznikiBruttoGrubosc.Enabled = True
    End Sub

    Private Sub sb_ZaznaczNaroznikiB_ValueChanged(sender As Object, e As EventArgs) Handles sb_ZaznaczNaroznikiB.ValueChanged
        Form_Glowna.rysuj_ctp()
    End Sub

End Class
End Namespace
