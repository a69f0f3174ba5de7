' Edits the margin-mark settings and the mark's colour, which is kept in the ka* fields. Load
' describes that colour on btn_Kolor, and btn_Kolor hands the fields by reference to EdytujKolor,
' which changes them only on an OK from Form_Kolor. Each toggle of sb_MARGINESY updates the main
' form's margin-mark button and gp1, then recalculates and redraws. On closing without OK or
' save-as-default, LoadMarginSettings restores the stored values first, and the layout is
' recalculated and redrawn.
Imports SettingsExport
Imports PrintLayout

Namespace Impozycjoner

Public Class Znaczniki_Marginesy
    'Kolor znacznika (CMYK albo PANTONE), edytowany przez Form_Kolor
    Public kaSpot As Boolean
    ''' <summary>
    ''' EdytujKolor receives these fields by reference and overwrites them. When kaSpot is True, the
    ''' button shows kaSpotName and kaSpotTinta instead of the CMYK values.
    ''' </summary>
    Public kaSpotName As String = ""
    Public kaSpotTinta As Byte
    Public kaC, kaM, kaY, kaK As Integer

    ''' <summary>
    ''' Only OK and save-as-default set this; closing without it reads the saved values back.
    ''' </summary>
    Private bZapisano As Boolean = False

    Private Sub btn_Kolor_Click(sender As Object, e As EventArgs) Handles btn_Kolor.Click
        EdytujKolor(kaC, kaM, kaY, kaK, kaSpot, kaSpotName, kaSpotTinta, btn_Kolor)
    End Sub

    Private Sub btn_OK_Click(sender As Object, e As EventArgs) Handles btn_OK.Click
        SettingsFileWriter.SaveMarginSettings(My.Settings.Zestaw, False)
        bZapisano = True
        Me.Close()
    End Sub

    Private Sub btn_ZapiszDomyslne_Click(sender As Object, e As EventArgs) Handles btn_ZapiszDomyslne.Click
        SettingsFileWriter.SaveMarginSettings(My.Settings.Zestaw, True)
        ' This False write is the same one OK makes, and it follows the True write.
        SettingsFileWriter.SaveMarginSettings(My.Settings.Zestaw, False)
        bZapisano = True
        Me.Close()
    End Sub

    Private Sub btn_Anuluj_Click(sender As Object, e As EventArgs) Handles btn_Anuluj.Click
        Me.Close()
    End Sub

    Private Sub Znaczniki_Marginesy_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SettingsFileWriter.ApplyTheme(Me)
        OpiszKolor(kaC, kaM, kaY, kaK, kaSpot, kaSpotName, kaSpotTinta, btn_Kolor)
        Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = sb_MARGINESY.Value
        gp1.Enabled = sb_MARGINESY.Value
        bZapisano = False
    End Sub

    Private Sub Znaczniki_Marginesy_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Any live switch changes made since Load are discarded here, because the stored margin
        ' settings replace them.
        If Not bZapisano Then SettingsFileWriter.LoadMarginSettings(SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(183144))
        SettingsFileWriter.RecalculateLayout()
        If SheetLayout.ValidatePageCount() Then Form_Glowna.rysuj_ctp()
    End Sub

    Private Sub sb_MARGINESY_ValueChanged(sender As Object, e As EventArgs) Handles sb_MARGINESY.ValueChanged
        Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = sb_MARGINESY.Value
        gp1.Enabled = sb_MARGINESY.Value
        SettingsFileWriter.RecalculateLayout()
        Form_Glowna.rysuj_ctp()
    End Sub

End Class
End Namespace
