' Edits the crop-mark settings. Flipping sb_CROP mirrors its state on the main form's crop-mark
' button, enables the option group gp1, and recalculates and redraws the preview at once, so
' changes show before they are saved. On closing, unless OK or save-as-default wrote them with
' SaveCropSettingsFile, LoadCropMarkers reads the stored values back from a path built from
' BasePath and a string-table entry. The layout is then recalculated in every case.
Imports SettingsExport
Imports PrintLayout

Namespace Impozycjoner

Public Class Znaczniki_Crop

    ''' <summary>
    ''' Only OK and save-as-default set this; closing without it reads the saved values back.
    ''' </summary>
    Private bZapisano As Boolean = False

    Private Sub btn_OK_Click(sender As Object, e As EventArgs) Handles btn_OK.Click
        SettingsFileWriter.SaveCropSettingsFile(My.Settings.Zestaw, False)
        bZapisano = True
        Me.Close()
    End Sub

    Private Sub btn_ZapiszDomyslne_Click(sender As Object, e As EventArgs) Handles btn_ZapiszDomyslne.Click
        SettingsFileWriter.SaveCropSettingsFile(My.Settings.Zestaw, True)
        ' The True write runs first, then the same False write that OK makes, so both are done
        ' before the form closes.
        SettingsFileWriter.SaveCropSettingsFile(My.Settings.Zestaw, False)
        bZapisano = True
        Me.Close()
    End Sub

    Private Sub btn_Anuluj_Click(sender As Object, e As EventArgs) Handles btn_Anuluj.Click
        Me.Close()
    End Sub

    Private Sub Znaczniki_Crop_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SettingsFileWriter.ApplyTheme(Me)
        Form_Glowna.ButtonX_ZnacznikiCrop.Checked = sb_CROP.Value
        gp1.Enabled = sb_CROP.Value
        ' Reset on each load, so that only a save made during this showing skips the read-back on
        ' closing.
        bZapisano = False
    End Sub

    Private Sub Znaczniki_Crop_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If Not bZapisano Then SettingsFileWriter.LoadCropMarkers(SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(88440))
        SettingsFileWriter.RecalculateLayout()
        ' Closing redraws only when ValidatePageCount returns True, while the switch handler below
        ' always redraws.
        If SheetLayout.ValidatePageCount() Then Form_Glowna.rysuj_ctp()
    End Sub

    Private Sub sb_CROP_ValueChanged(sender As Object, e As EventArgs) Handles sb_CROP.ValueChanged
        Form_Glowna.ButtonX_ZnacznikiCrop.Checked = sb_CROP.Value
        gp1.Enabled = sb_CROP.Value
        SettingsFileWriter.RecalculateLayout()
        Form_Glowna.rysuj_ctp()
    End Sub

End Class
End Namespace
