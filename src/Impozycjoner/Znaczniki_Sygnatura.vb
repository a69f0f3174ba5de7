' Edits the signature-mark settings and the mark's colour, held in the zSG_* fields. Load writes
' that colour on btn_Kolor. btn_Kolor passes the fields by reference to EdytujKolor, which
' overwrites them only if Form_Kolor returns OK. Toggling sb_SYGNATURA updates the main form's
' ButtonX_ZnacznikiSygnaturaG and gp1, and redraws at once. Closing without OK or save-as-default
' calls LoadSignatureOptions to restore the stored settings before the layout is recalculated.
Imports SettingsExport
Imports PrintLayout

Namespace Impozycjoner

Public Class Znaczniki_Sygnatura
    'Kolor znacznika (CMYK albo PANTONE), edytowany przez Form_Kolor
    Public zSG_Spot As Boolean
    ''' <summary>
    ''' Because EdytujKolor takes these fields ByRef, its writes land directly in them. OpiszKolor
    ''' picks the spot name and tint when zSG_Spot is True, and the CMYK numbers otherwise.
    ''' </summary>
    Public zSG_SpotName As String = ""
    Public zSG_SpotTinta As Byte
    Public zSG_C, zSG_M, zSG_Y, zSG_K As Integer

    ''' <summary>
    ''' Only OK and save-as-default set this; closing without it reads the saved values back.
    ''' </summary>
    Private bZapisano As Boolean = False

    Private Sub btn_Kolor_Click(sender As Object, e As EventArgs) Handles btn_Kolor.Click
        EdytujKolor(zSG_C, zSG_M, zSG_Y, zSG_K, zSG_Spot, zSG_SpotName, zSG_SpotTinta, btn_Kolor)
    End Sub

    Private Sub btn_OK_Click(sender As Object, e As EventArgs) Handles btn_OK.Click
        SettingsFileWriter.SaveOtherMarkSettings(My.Settings.Zestaw, False)
        bZapisano = True
        Me.Close()
    End Sub

    Private Sub btn_ZapiszDomyslne_Click(sender As Object, e As EventArgs) Handles btn_ZapiszDomyslne.Click
        SettingsFileWriter.SaveOtherMarkSettings(My.Settings.Zestaw, True)
        ' This repeats OK's False write after the True one.
        SettingsFileWriter.SaveOtherMarkSettings(My.Settings.Zestaw, False)
        bZapisano = True
        Me.Close()
    End Sub

    Private Sub btn_Anuluj_Click(sender As Object, e As EventArgs) Handles btn_Anuluj.Click
        Me.Close()
    End Sub

    Private Sub Znaczniki_Sygnatura_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SettingsFileWriter.ApplyTheme(Me)
        OpiszKolor(zSG_C, zSG_M, zSG_Y, zSG_K, zSG_Spot, zSG_SpotName, zSG_SpotTinta, btn_Kolor)
        Form_Glowna.ButtonX_ZnacznikiSygnaturaG.Checked = sb_SYGNATURA.Value
        gp1.Enabled = sb_SYGNATURA.Value
        bZapisano = False
    End Sub

    Private Sub Znaczniki_Sygnatura_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' This discards the switch changes that were applied live since Load.
        If Not bZapisano Then SettingsFileWriter.LoadSignatureOptions(SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(182974))
        SettingsFileWriter.RecalculateLayout()
        If SheetLayout.ValidatePageCount() Then Form_Glowna.rysuj_ctp()
    End Sub

    Private Sub sb_SYGNATURA_ValueChanged(sender As Object, e As EventArgs) Handles sb_SYGNATURA.ValueChanged
        Form_Glowna.ButtonX_ZnacznikiSygnaturaG.Checked = sb_SYGNATURA.Value
        gp1.Enabled = sb_SYGNATURA.Value
        SettingsFileWriter.RecalculateLayout()
        Form_Glowna.rysuj_ctp()
    End Sub

End Class
End Namespace
