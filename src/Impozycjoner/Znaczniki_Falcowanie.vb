' Edits the folding-mark settings and their colour. The colour is kept in the zFK_* fields: Load
' writes it on btn_Kolor, and btn_Kolor passes the fields by reference to EdytujKolor, which
' replaces them only when Form_Kolor returns OK. Toggling sb_FALCOWANIE mirrors its state on the
' main form's folding-mark button, enables gp1 and redraws the preview at once. On closing without
' OK or save-as-default, LoadFoldMarkers reads the stored settings back before the layout is
' recalculated.
Imports SettingsExport
Imports PrintLayout

Namespace Impozycjoner

Public Class Znaczniki_Falcowanie
    'Kolor znacznika (CMYK albo PANTONE), edytowany przez Form_Kolor
    Public zFK_Spot As Boolean
    ''' <summary>
    ''' These fields are passed ByRef, so EdytujKolor writes straight into them. OpiszKolor shows
    ''' the spot name and tint when zFK_Spot is True, and the four CMYK numbers otherwise.
    ''' </summary>
    Public zFK_SpotName As String = ""
    Public zFK_SpotTinta As Byte
    Public zFK_C, zFK_M, zFK_Y, zFK_K As Integer

    ''' <summary>
    ''' Only OK and save-as-default set this; closing without it reads the saved values back.
    ''' </summary>
    Private bZapisano As Boolean = False

    Private Sub btn_Kolor_Click(sender As Object, e As EventArgs) Handles btn_Kolor.Click
        EdytujKolor(zFK_C, zFK_M, zFK_Y, zFK_K, zFK_Spot, zFK_SpotName, zFK_SpotTinta, btn_Kolor)
    End Sub

    Private Sub btn_OK_Click(sender As Object, e As EventArgs) Handles btn_OK.Click
        SettingsFileWriter.SaveFoldingSettingsFile(My.Settings.Zestaw, False)
        bZapisano = True
        Me.Close()
    End Sub

    Private Sub btn_ZapiszDomyslne_Click(sender As Object, e As EventArgs) Handles btn_ZapiszDomyslne.Click
        SettingsFileWriter.SaveFoldingSettingsFile(My.Settings.Zestaw, True)
        ' This is the same False write as OK, made after the True one.
        SettingsFileWriter.SaveFoldingSettingsFile(My.Settings.Zestaw, False)
        bZapisano = True
        Me.Close()
    End Sub

    Private Sub btn_Anuluj_Click(sender As Object, e As EventArgs) Handles btn_Anuluj.Click
        Me.Close()
    End Sub

    Private Sub Znaczniki_Falcowanie_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SettingsFileWriter.ApplyTheme(Me)
        OpiszKolor(zFK_C, zFK_M, zFK_Y, zFK_K, zFK_Spot, zFK_SpotName, zFK_SpotTinta, btn_Kolor)
        Form_Glowna.ButtonX_ZnacznikiFalcowanie.Checked = sb_FALCOWANIE.Value
        gp1.Enabled = sb_FALCOWANIE.Value
        bZapisano = False
    End Sub

    Private Sub Znaczniki_Falcowanie_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If Not bZapisano Then SettingsFileWriter.LoadFoldMarkers(SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(90570))
        SettingsFileWriter.RecalculateLayout()
        If SheetLayout.ValidatePageCount() Then Form_Glowna.rysuj_ctp()
    End Sub

    Private Sub sb_FALCOWANIE_ValueChanged(sender As Object, e As EventArgs) Handles sb_FALCOWANIE.ValueChanged
        Form_Glowna.ButtonX_ZnacznikiFalcowanie.Checked = sb_FALCOWANIE.Value
        gp1.Enabled = sb_FALCOWANIE.Value
        SettingsFileWriter.RecalculateLayout()
        Form_Glowna.rysuj_ctp()
    End Sub

End Class
End Namespace
