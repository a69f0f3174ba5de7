Imports SettingsExport
Imports PrintLayout

Namespace Impozycjoner

Public Class Znaczniki_Paski

    ''' <summary>
    ''' Only OK and save-as-default set this; closing without it reads the saved values back.
    ''' </summary>
    Private bZapisano As Boolean = False

    Private Sub btn_OK_Click(sender As Object, e As EventArgs) Handles btn_OK.Click
        SettingsFileWriter.SaveNumberedSettingsFile(My.Settings.Zestaw, False)
        bZapisano = True
        Me.Close()
    End Sub

    Private Sub btn_ZapiszDomyslne_Click(sender As Object, e As EventArgs) Handles btn_ZapiszDomyslne.Click
        ' Writes the defaults first, then the current set.
        SettingsFileWriter.SaveNumberedSettingsFile(My.Settings.Zestaw, True)
        SettingsFileWriter.SaveNumberedSettingsFile(My.Settings.Zestaw, False)
        bZapisano = True
        Me.Close()
    End Sub

    Private Sub btn_Anuluj_Click(sender As Object, e As EventArgs) Handles btn_Anuluj.Click
        Me.Close()
    End Sub

    Private Sub Znaczniki_Paski_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SettingsFileWriter.ApplyTheme(Me)
        Form_Glowna.ButtonX_ZnacznikiPaski.Checked = sb_PASKI.Value
        gp1.Enabled = sb_PASKI.Value
        ' Reset on every Load so a reshown form does not keep the flag from its last close.
        bZapisano = False
    End Sub

    Private Sub Znaczniki_Paski_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If Not bZapisano Then SettingsFileWriter.LoadStripSettings(SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(182796))
        SettingsFileWriter.RecalculateLayout()
        If SheetLayout.ValidatePageCount() Then Form_Glowna.rysuj_ctp()
    End Sub

    Private Sub sb_PASKI_ValueChanged(sender As Object, e As EventArgs) Handles sb_PASKI.ValueChanged
        Form_Glowna.ButtonX_ZnacznikiPaski.Checked = sb_PASKI.Value
        gp1.Enabled = sb_PASKI.Value
        SettingsFileWriter.RecalculateLayout()
        Form_Glowna.rysuj_ctp()
    End Sub

    ''' <summary>
    ''' The patches K1..K12 of the defined strip, in order.
    ''' </summary>
    Private Function Kostki() As DevComponents.DotNetBar.Controls.CheckBoxX()
        Return {K1, K2, K3, K4, K5, K6, K7, K8, K9, K10, K11, K12}
    End Function

    ''' <summary>
    ''' The defined strip (no strip file): the checked patches give the colour sequence drawn by
    ''' RysujSekwencje (codes 1..12 into the colour rows of SettingsFileWriter), one sequence is
    ''' PaperMarginLeft mm long, it is repeated once per zone (StripZoneCount copies) and the
    ''' strip is PaperMarginRight mm long.
    ''' </summary>
    Public Sub ObliczDlugoscPaska_definiowanego()
        Dim kody As New List(Of Integer)
        Dim k() As DevComponents.DotNetBar.Controls.CheckBoxX = Kostki()
        For i = 1 To 12
            If k(i - 1).Checked Then kody.Add(i)
        Next
        Imposition.ImpositionHelper.RowLineCodes = kody.ToArray()
        Imposition.ImpositionHelper.PaperMarginLeft = kody.Count * CSng(nud_Paski_SzerokoscKostki.Value)
        Imposition.ImpositionHelper.StripZoneCount = CInt(nud_IloscStref.Value)
        Imposition.ImpositionHelper.PaperMarginRight = Imposition.ImpositionHelper.PaperMarginLeft * Imposition.ImpositionHelper.StripZoneCount
    End Sub

    ''' <summary>
    ''' Shows each patch's colour, as LoadStripSettings read it, on its check box.
    ''' </summary>
    Public Sub Odswiez_kostki()
        Dim k() As DevComponents.DotNetBar.Controls.CheckBoxX = Kostki()
        For i = 1 To 12
            If SettingsFileWriter.StripIsSpot(i) Then
                k(i - 1).Text = SettingsFileWriter.StripSpotNames(i) & " - " & Messages.txtOdcien & ": " & SettingsFileWriter.StripTint(i) & " %"
            Else
                k(i - 1).Text = "C" & SettingsFileWriter.StripCyan(i) & " M" & SettingsFileWriter.StripMagenta(i) & " Y" & SettingsFileWriter.StripYellow(i) & " K" & SettingsFileWriter.StripBlack(i)
            End If
        Next
    End Sub

End Class
End Namespace
