Imports SettingsExport
Imports PrintLayout

Namespace Impozycjoner

''' <summary>
''' Edits the description marks: the colours of the file name, sheet/page and additional-information
''' texts, the colours of lines K1..K8, and the on/off switch mirrored on the main form's button.
''' Each colour button goes through EdytujKolor, which writes the fields back only on OK and
''' relabels the button. OK saves the current set, and save-as-default saves the defaults and then
''' the current set. Any other close re-imports the saved file, discarding edits. Every close
''' recalculates the layout and redraws the preview only if the page count validates.
''' </summary>
Public Class Znaczniki_Opis
    'Kolory opisu: arkusz/strona (ip), informacje dodatkowe (id), nazwa pliku (iplik)
    Public ipSpot, idSpot, iplikSpot As Boolean
    Public ipSpotName As String = ""
    Public idSpotName As String = ""
    Public iplikSpotName As String = ""
    Public ipSpotTinta, idSpotTinta, iplikSpotTinta As Byte
    Public ipC, ipM, ipY, ipK, idC, idM, idY, idK, iplikC, iplikM, iplikY, iplikK As Integer
    'Kolory linii K1..K8 opisu (indeksy 1..8)
    Public Tablica_C_Opis(8), Tablica_M_Opis(8), Tablica_Y_Opis(8), Tablica_K_Opis(8) As Integer
    Public Tablica_Spot_Opis(8) As Boolean
    Public Tablica_Tinta_Opis(8) As Byte
    ''' <summary>
    ''' Entries start as Nothing; VB's &amp; in OpiszKolor treats Nothing as an empty string.
    ''' </summary>
    Public Tablica_SpotName_Opis(8) As String

    ''' <summary>
    ''' Only OK and save-as-default set this; closing without it reads the saved values back.
    ''' </summary>
    Private bZapisano As Boolean = False

    Private Sub btn_KolorPlik_Click(sender As Object, e As EventArgs) Handles btn_KolorPlik.Click
        EdytujKolor(iplikC, iplikM, iplikY, iplikK, iplikSpot, iplikSpotName, iplikSpotTinta, btn_KolorPlik)
    End Sub

    Private Sub btn_KolorArkuszStrona_Click(sender As Object, e As EventArgs) Handles btn_KolorArkuszStrona.Click
        EdytujKolor(ipC, ipM, ipY, ipK, ipSpot, ipSpotName, ipSpotTinta, btn_KolorArkuszStrona)
    End Sub

    Private Sub btn_KolorDod_Click(sender As Object, e As EventArgs) Handles btn_KolorDod.Click
        EdytujKolor(idC, idM, idY, idK, idSpot, idSpotName, idSpotTinta, btn_KolorDod)
    End Sub

    ''' <summary>
    ''' The colour buttons of lines K1..K8 end in their line number.
    ''' </summary>
    Private Sub btn_KolorK_Click(sender As Object, e As EventArgs) Handles btn_KolorK1.Click, btn_KolorK2.Click, btn_KolorK3.Click, btn_KolorK4.Click, btn_KolorK5.Click, btn_KolorK6.Click, btn_KolorK7.Click, btn_KolorK8.Click
        ' sender is late-bound; e.g. btn_KolorK3 gives "3", so i = 3.
        Dim i As Integer = CInt(Microsoft.VisualBasic.Right(sender.Name, 1))
        ' Array elements are passed ByRef, so EdytujKolor writes straight into the arrays.
        EdytujKolor(Tablica_C_Opis(i), Tablica_M_Opis(i), Tablica_Y_Opis(i), Tablica_K_Opis(i), Tablica_Spot_Opis(i), Tablica_SpotName_Opis(i), Tablica_Tinta_Opis(i), sender)
    End Sub

    Private Sub btn_OK_Click(sender As Object, e As EventArgs) Handles btn_OK.Click
        SettingsFileWriter.SaveSettings(My.Settings.Zestaw, False)
        ' Set before Close so FormClosing sees it and skips the re-import.
        bZapisano = True
        Me.Close()
    End Sub

    Private Sub btn_ZapiszDomyslne_Click(sender As Object, e As EventArgs) Handles btn_ZapiszDomyslne.Click
        ' Writes the defaults first, then the current set.
        SettingsFileWriter.SaveSettings(My.Settings.Zestaw, True)
        SettingsFileWriter.SaveSettings(My.Settings.Zestaw, False)
        bZapisano = True
        Me.Close()
    End Sub

    Private Sub btn_Anuluj_Click(sender As Object, e As EventArgs) Handles btn_Anuluj.Click
        ' bZapisano stays False, so FormClosing restores the saved values.
        Me.Close()
    End Sub

    Private Sub Znaczniki_Opis_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SettingsFileWriter.ApplyTheme(Me)
        OpiszKolor(iplikC, iplikM, iplikY, iplikK, iplikSpot, iplikSpotName, iplikSpotTinta, btn_KolorPlik)
        OpiszKolor(ipC, ipM, ipY, ipK, ipSpot, ipSpotName, ipSpotTinta, btn_KolorArkuszStrona)
        OpiszKolor(idC, idM, idY, idK, idSpot, idSpotName, idSpotTinta, btn_KolorDod)
        Dim przyciski() As DevComponents.DotNetBar.ButtonX = {btn_KolorK1, btn_KolorK2, btn_KolorK3, btn_KolorK4, btn_KolorK5, btn_KolorK6, btn_KolorK7, btn_KolorK8}
        For i = 1 To 8
            ' Buttons are indexed from 0 while the colour arrays use 1..8.
            OpiszKolor(Tablica_C_Opis(i), Tablica_M_Opis(i), Tablica_Y_Opis(i), Tablica_K_Opis(i), Tablica_Spot_Opis(i), Tablica_SpotName_Opis(i), Tablica_Tinta_Opis(i), przyciski(i - 1))
        Next
        Form_Glowna.ButtonX_ZnacznikiOpis.Checked = sb_OPIS.Value
        gp1.Enabled = sb_OPIS.Value
        ' Reset on every Load so a reshown form does not keep the flag from its last close.
        bZapisano = False
    End Sub

    Private Sub Znaczniki_Opis_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Also runs when the window's close box is used, undoing colour edits not saved by OK.
        If Not bZapisano Then SettingsFileWriter.ImportSettingsFile(SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(91564))
        SettingsFileWriter.RecalculateLayout()
        ' Redraws only when ValidatePageCount returns True, unlike the switch handler below.
        If SheetLayout.ValidatePageCount() Then Form_Glowna.rysuj_ctp()
    End Sub

    Private Sub sb_OPIS_ValueChanged(sender As Object, e As EventArgs) Handles sb_OPIS.ValueChanged
        Form_Glowna.ButtonX_ZnacznikiOpis.Checked = sb_OPIS.Value
        gp1.Enabled = sb_OPIS.Value
        ' Each toggle recalculates and redraws at once, before any save.
        SettingsFileWriter.RecalculateLayout()
        Form_Glowna.rysuj_ctp()
    End Sub

End Class
End Namespace
