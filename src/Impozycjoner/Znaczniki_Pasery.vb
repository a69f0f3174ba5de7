' Edits the register-mark settings and their colour. The colour sits in the zp* fields: Load
' writes it on btn_Kolor, and EdytujKolor, reached through btn_Kolor, updates the fields by
' reference only when Form_Kolor returns OK. Two switches rearrange the dialog: one shows one of
' two panels, and the other hides tlp12. sb_PASERY mirrors the main form's register-mark button,
' enables gp1, and recalculates and redraws at once. Closing without OK or save-as-default makes
' LoadPaseryLabels read the stored settings back.
Imports SettingsExport
Imports PrintLayout

Namespace Impozycjoner

Public Class Znaczniki_Pasery
    'Kolor znacznika (CMYK albo PANTONE), edytowany przez Form_Kolor
    Public zpSpot As Boolean
    Public zpSpotName As String = ""
    Public zpSpotTinta As Byte
    ''' <summary>
    ''' The four CMYK values shown on btn_Kolor when zpSpot is False; when it is True, the spot name
    ''' and tint are shown instead.
    ''' </summary>
    Public zpC, zpM, zpY, zpK As Integer

    ''' <summary>
    ''' Only OK and save-as-default set this; closing without it reads the saved values back.
    ''' </summary>
    Private bZapisano As Boolean = False

    Private Sub btn_Kolor_Click(sender As Object, e As EventArgs) Handles btn_Kolor.Click
        EdytujKolor(zpC, zpM, zpY, zpK, zpSpot, zpSpotName, zpSpotTinta, btn_Kolor)
    End Sub

    ' LoadPaseryLabels applies the same visibility rules when it reads the switches.
    Private Sub sb_PaseryPRZYRogach_ValueChanged(sender As Object, e As EventArgs) Handles sb_PaseryPRZYRogach.ValueChanged
        ' Exactly one of the two panels is visible: PanelExPRZY when the switch is on, PanelExW
        ' when it is off.
        PanelExW.Visible = Not sb_PaseryPRZYRogach.Value
        PanelExPRZY.Visible = sb_PaseryPRZYRogach.Value
    End Sub

    Private Sub sb_PaseryNarozneIKrawedziowe_ValueChanged(sender As Object, e As EventArgs) Handles sb_PaseryNarozneIKrawedziowe.ValueChanged
        ' tlp12 is shown only while this switch is off.
        tlp12.Visible = Not sb_PaseryNarozneIKrawedziowe.Value
    End Sub

    Private Sub btn_OK_Click(sender As Object, e As EventArgs) Handles btn_OK.Click
        SettingsFileWriter.SavePaserySettings(My.Settings.Zestaw, False)
        bZapisano = True
        Me.Close()
    End Sub

    Private Sub btn_ZapiszDomyslne_Click(sender As Object, e As EventArgs) Handles btn_ZapiszDomyslne.Click
        SettingsFileWriter.SavePaserySettings(My.Settings.Zestaw, True)
        ' The True write comes first, followed by the same False write as OK.
        SettingsFileWriter.SavePaserySettings(My.Settings.Zestaw, False)
        bZapisano = True
        Me.Close()
    End Sub

    Private Sub btn_Anuluj_Click(sender As Object, e As EventArgs) Handles btn_Anuluj.Click
        Me.Close()
    End Sub

    Private Sub Znaczniki_Pasery_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SettingsFileWriter.ApplyTheme(Me)
        OpiszKolor(zpC, zpM, zpY, zpK, zpSpot, zpSpotName, zpSpotTinta, btn_Kolor)
        Form_Glowna.ButtonX_ZnacznikiPasery.Checked = sb_PASERY.Value
        gp1.Enabled = sb_PASERY.Value
        bZapisano = False
    End Sub

    Private Sub Znaczniki_Pasery_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If Not bZapisano Then SettingsFileWriter.LoadPaseryLabels(SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(96158))
        SettingsFileWriter.RecalculateLayout()
        ' The preview is redrawn only if ValidatePageCount returns True, whereas sb_PASERY's
        ' handler always redraws.
        If SheetLayout.ValidatePageCount() Then Form_Glowna.rysuj_ctp()
    End Sub

    Private Sub sb_PASERY_ValueChanged(sender As Object, e As EventArgs) Handles sb_PASERY.ValueChanged
        Form_Glowna.ButtonX_ZnacznikiPasery.Checked = sb_PASERY.Value
        gp1.Enabled = sb_PASERY.Value
        SettingsFileWriter.RecalculateLayout()
        Form_Glowna.rysuj_ctp()
    End Sub

End Class
End Namespace
