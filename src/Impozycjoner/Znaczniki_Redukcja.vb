' Edits the reduction-mark settings. Toggling sb_REDUCKJA mirrors its state on the main form's
' reduction-mark button, enables gp1, and recalculates and redraws the preview immediately. OK and
' save-as-default store the values through SaveReductionSettingsFile. Any other close makes
' LoadReductionMarkers read the stored values back, after which the layout is recalculated in all
' cases.
Imports SettingsExport
Imports PrintLayout

Namespace Impozycjoner

Public Class Znaczniki_Redukcja

    ''' <summary>
    ''' Only OK and save-as-default set this; closing without it reads the saved values back.
    ''' </summary>
    Private bZapisano As Boolean = False

    Private Sub btn_OK_Click(sender As Object, e As EventArgs) Handles btn_OK.Click
        SettingsFileWriter.SaveReductionSettingsFile(My.Settings.Zestaw, False)
        bZapisano = True
        Me.Close()
    End Sub

    Private Sub btn_ZapiszDomyslne_Click(sender As Object, e As EventArgs) Handles btn_ZapiszDomyslne.Click
        SettingsFileWriter.SaveReductionSettingsFile(My.Settings.Zestaw, True)
        ' This is the same False write as OK, made after the True write.
        SettingsFileWriter.SaveReductionSettingsFile(My.Settings.Zestaw, False)
        bZapisano = True
        Me.Close()
    End Sub

    Private Sub btn_Anuluj_Click(sender As Object, e As EventArgs) Handles btn_Anuluj.Click
        Me.Close()
    End Sub

    Private Sub Znaczniki_Redukcja_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SettingsFileWriter.ApplyTheme(Me)
        Form_Glowna.ButtonX_ZnacznikiRedukcja.Checked = sb_REDUKCJA.Value
        gp1.Enabled = sb_REDUKCJA.Value
        ' Cleared at each load, so a save from an earlier showing cannot suppress the read-back on
        ' the next close.
        bZapisano = False
    End Sub

    Private Sub Znaczniki_Redukcja_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If Not bZapisano Then SettingsFileWriter.LoadReductionMarkers(SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(93176))
        SettingsFileWriter.RecalculateLayout()
        ' The redraw here depends on ValidatePageCount, unlike the unconditional redraw in the
        ' switch handler.
        If SheetLayout.ValidatePageCount() Then Form_Glowna.rysuj_ctp()
    End Sub

    Private Sub sb_REDUKCJA_ValueChanged(sender As Object, e As EventArgs) Handles sb_REDUKCJA.ValueChanged
        Form_Glowna.ButtonX_ZnacznikiRedukcja.Checked = sb_REDUKCJA.Value
        gp1.Enabled = sb_REDUKCJA.Value
        SettingsFileWriter.RecalculateLayout()
        Form_Glowna.rysuj_ctp()
    End Sub

End Class
End Namespace
