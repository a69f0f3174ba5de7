' A netto-marks options dialog that holds the mark colour in its public fields, copies it to and
' from shared ImpositionHelper values around the Form_Kolor dialog, and redraws the main form's
' preview after each change. The private OK flag records whether the dialog was closed through a
' saving button, and the closing handler uses it to decide whether to redraw again.
Namespace Impozycjoner
Public Class Znaczniki_Netto
    Public znSpot As Boolean
    Public znSpotName As String
    Public znSpotTinta As Byte
    Public znC As Integer
    Public znM As Integer
    Public znY As Integer
    Public znK As Integer
    ''' <summary>
    ''' Set to False on each load and by the cancel button, and set to True only by the two saving
    ''' buttons, just before they close the form.
    ''' </summary>
    Private OK As Boolean = False
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Copies the current colour into the shared helper fields, shows the colour dialog modally,
    ''' and reads the fields back only when it returns OK. On any other result the fields keep their
    ''' earlier values.
    ''' </summary>
    Private Sub btn_KolorZnacznikaNetto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_KolorZnacznikaNetto.Click
        ' The field-to-helper mapping is crossed (znM goes to ScanCountC, znK to ScanCountB), so
        ' it must match the read-back below exactly.
        Imposition.ImpositionHelper.ScanCountA = znC
        Imposition.ImpositionHelper.ScanCountC = znM
        Imposition.ImpositionHelper.ScanCountD = znY
        Imposition.ImpositionHelper.ScanCountB = znK

        Imposition.ImpositionHelper.ScanEnabled = Me.znSpot
        Imposition.ImpositionHelper.ScanLabel = Me.znSpotName
        Imposition.ImpositionHelper.ScanByteCode = Me.znSpotTinta

        Form_Kolor.ShowDialog()

        If Form_Kolor.DialogResult = DialogResult.OK Then

            Me.znC = Imposition.ImpositionHelper.ScanCountA
            Me.znM = Imposition.ImpositionHelper.ScanCountC
            Me.znY = Imposition.ImpositionHelper.ScanCountD
            Me.znK = Imposition.ImpositionHelper.ScanCountB

            Me.znSpot = Imposition.ImpositionHelper.ScanEnabled
            Me.znSpotName = Imposition.ImpositionHelper.ScanLabel
            Me.znSpotTinta = Imposition.ImpositionHelper.ScanByteCode

            ' The two conditions exclude each other, so exactly one caption format is set.
            If Not (znSpot) Then btn_KolorZnacznikaNetto.Text = Messages.txtKolor + ": " + CStr(znC) + Messages.txtTintaCyan + CStr(znM) + Messages.txtTintaMagenta + CStr(znY) + Messages.txtTintaZolty + CStr(znK)
            If znSpot Then btn_KolorZnacznikaNetto.Text = Messages.txtKolor + ": " + Me.znSpotName + "; " + Messages.txtOdcien + ": " + CStr(Me.znSpotTinta) + "%"

        End If
        ' The preview is redrawn even when the colour dialog was cancelled.
        Form_Glowna.rysuj_ctp()
    End Sub
    Private Sub btn_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        ' Writes the settings under the current My.Settings.Zestaw before closing, so the closing
        ' handler sees OK as True.
        SettingsExport.SettingsFileWriter.SaveNettoSettings(My.Settings.Zestaw, False)

        OK = True
        Me.Close()
    End Sub
    Private Sub form_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing

        ' UseSpotColors is True only for the duration of this load call and is switched off
        ' straight after it.
        Imposition.ImpositionHelper.UseSpotColors = True
        SettingsExport.SettingsFileWriter.LoadNettoLabels(SettingsExport.SettingsFileWriter.BasePath + Resources2.StringTable.LookupText(182610))
        Imposition.ImpositionHelper.UseSpotColors = False

        ' Redraws only after cancel or a plain close, and only when ValidatePageCount returns
        ' True.
        If OK = False And PrintLayout.SheetLayout.ValidatePageCount() = True Then Form_Glowna.rysuj_ctp()

    End Sub
    Private Sub form_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        SettingsExport.SettingsFileWriter.ApplyTheme(Me)

        ' Loads from the same path the closing handler uses, before the captions below read the
        ' colour fields.
        SettingsExport.SettingsFileWriter.LoadNettoLabels(SettingsExport.SettingsFileWriter.BasePath + Resources2.StringTable.LookupText(182610))

        If Not znSpot Then
            ' When no spot colour is set, the name becomes "NONE", so it is never left empty.
            znSpotName = "NONE"
            btn_KolorZnacznikaNetto.Text = Messages.txtKolor + ": " + CStr(znC) + Messages.txtTintaCyan + CStr(znM) + Messages.txtTintaMagenta + CStr(znY) + Messages.txtTintaZolty + CStr(znK)
        End If
        If znSpot = True Then btn_KolorZnacznikaNetto.Text = Messages.txtKolor + ": " + Me.znSpotName + "; " + Messages.txtOdcien + ": " + CStr(znSpotTinta) + "%"

        Form_Glowna.ButtonX_ZnacznikiNetto.Checked = sb_NETTO.Value
        OptionsPanel.Enabled = sb_NETTO.Value
        nud_ZnacznikiNettoDlugosc.Select()

        If SettingsExport.SettingsFileWriter.CurrentOpenMode = "off" Then
            sb_ZaznaczNaroznikiN.Enabled = False
        Else
            sb_ZaznaczNaroznikiN.Enabled = True
        End If
        ' Places the dialog 68 px inside the main form's right edge and 70 px below its top. For
        ' example, with the main form at X=100 and width 1000 and this form 300 wide, X =
        ' 100+1000-300-68 = 732.
        Me.Location = New Point(Form_Glowna.Location.X + Form_Glowna.Width - Me.Width - 68, Form_Glowna.Location.Y + 70)
        OK = False
    End Sub

    Private Sub btn_Anuluj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Anuluj.Click
        OK = False
        Me.Close()
    End Sub

    Private Sub sb_NETTO_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sb_NETTO.ValueChanged
        Form_Glowna.ButtonX_ZnacznikiNetto.Checked = sb_NETTO.Value
        OptionsPanel.Enabled = sb_NETTO.Value
        SettingsExport.SettingsFileWriter.RecalculateLayout()
        Form_Glowna.rysuj_ctp()
        Me.Refresh()
    End Sub

    Private Sub btn_ZapiszDomyslne_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ZapiszDomyslne.Click
        ' Calls the save with True and then with False, so both variants get written.
        SettingsExport.SettingsFileWriter.SaveNettoSettings(My.Settings.Zestaw, True)
        SettingsExport.SettingsFileWriter.SaveNettoSettings(My.Settings.Zestaw, False)

        OK = True
        Me.Close()
    End Sub
    Private Sub nud_ZnacznikiNettoDlugosc_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nud_ZnacznikiNettoDlugosc.ValueChanged
        ' The control is disabled while the layout is recalculated and the preview redrawn, so it
        ' cannot be changed again until both have finished.
        nud_ZnacznikiNettoDlugosc.Enabled = False
        SettingsExport.SettingsFileWriter.RecalculateLayout()
        Form_Glowna.rysuj_ctp()
        nud_ZnacznikiNettoDlugosc.Enabled = True
    End Sub

    Private Sub CenterSwitch_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles sb_ZaznaczSrodekNetto.ValueChanged
        Form_Glowna.rysuj_ctp()
    End Sub
    Private Sub CornersSwitch_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles sb_ZaznaczNaroznikiN.ValueChanged
        Form_Glowna.rysuj_ctp()
    End Sub
    Private Sub nud_ZnacznikiNettoGrubosc_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nud_ZnacznikiNettoGrubosc.ValueChanged
        ' Same pattern as the length control, but only the redraw is needed here, not a layout
        ' recalculation.
        nud_ZnacznikiNettoGrubosc.Enabled = False
        Form_Glowna.rysuj_ctp()
        nud_ZnacznikiNettoGrubosc.Enabled = True
    End Sub
End Class
End Namespace
