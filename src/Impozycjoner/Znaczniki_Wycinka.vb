' Dialog for crop-mark settings: switches, spinners and a colour button that is either four CMYK
' values or a named spot colour with a tint. Load reads settings from a file, sets which controls
' are enabled and builds their labels. Nearly every control change recalculates the layout through
' SettingsFileWriter, redraws the main form's preview through Form_Glowna.rysuj_ctp, or both. OK
' and save-as-default write through SaveSettings3 and set czy_zapisano, which closing reads to
' decide on one last redraw. Colour values reach Form_Kolor and come back through shared
' ImpositionHelper fields.
Imports Imposition
Imports PrintLayout
Imports SettingsExport

Namespace Impozycjoner
Public Class Znaczniki_Wycinka

    ''' <summary>
    ''' Chooses the colour model: when True the button label and Form_Kolor use zwSpotName and
    ''' zwSpotTinta, otherwise the four CMYK integers below.
    ''' </summary>
    Public zwSpot As Boolean
    Public zwSpotName As String
    Public zwSpotTinta As Byte


    ''' <summary>
    ''' CMYK components shown in the button label; for example 0, 100, 0, 0 gives the text "C0 M100
    ''' Y0 K0" after the colour caption.
    ''' </summary>
    Public zwC As Integer
    Public zwM As Integer
    Public zwY As Integer
    Public zwK As Integer

#Region "ZMIENNE LOKALNE"


    ''' <summary>
    ''' Set True only by OK and save-as-default, and reset to False on every Load.
    ''' </summary>
    Private czy_zapisano As Boolean = False

#End Region


    ''' <summary>
    ''' With `And`, ValidatePageCount runs even when czy_zapisano is True. czy_zapisano is True only
    ''' after OK or save-as-default, so the preview is redrawn here only when the dialog closes another
    ''' way, such as Cancel, Esc or the title bar.
    ''' </summary>
    Private Sub Znaczniki_Wycinka_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' UseSpotColors is True only while the settings file is reloaded from the same path that
        ' Load reads, then set back to False.
        ImpositionHelper.UseSpotColors = True
        SettingsFileWriter.LoadCropSettings(SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(183232))
        ImpositionHelper.UseSpotColors = False

        If Not czy_zapisano And SheetLayout.ValidatePageCount() Then Form_Glowna.rysuj_ctp()
    End Sub
    Private Sub Znaczniki_Wycinka_Load(sender As Object, e As EventArgs) Handles Me.Load

        SettingsFileWriter.ApplyTheme(Me)

        SettingsFileWriter.LoadCropSettings(SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(183232))

        ' The calibration strip switch is enabled only when crop marks are shown and the vertical
        ' value reaches SheetLeftMm times 0.35278, rounded to 5 places; SheetLeftMm 100 gives
        ' 35.278, so 35.278 enables the switch and 35.27 does not.
        If CDbl(NUD_WycinkaPionowa.Value) >= Math.Round(ImpositionHelper.SheetLeftMm * 0.35278, 5) And ImpositionHelper.ShowCropMarks Then
            sb_DodajPasekKalibracyjny.Enabled = True
        Else
            sb_DodajPasekKalibracyjny.Enabled = False
        End If

        If sb_ZnacznikPoleZadruku.Value Then
            nud_WycinkaZnacznikiDlugosc.Enabled = True
        Else
            nud_WycinkaZnacznikiDlugosc.Enabled = False
        End If

        If ImpositionHelper.ShowCropMarks = False Then
            sb_DodajPasekKalibracyjny.Text = Messages.txtDodaj_pionowy_pasek_kontrolny_brak
        Else
            ' With SheetLeftMm 100 and SheetRightMm 200 the suffix reads "35.3 x 70.6 mm".
            sb_DodajPasekKalibracyjny.Text = Messages.txtDodaj_pionowy_pasek_kontrolny & " - " & Math.Round(ImpositionHelper.SheetLeftMm * 0.35278, 1) & " x " & Math.Round(ImpositionHelper.SheetRightMm * 0.35278, 1) & " mm"
        End If

        ' zwSpot is a Boolean, so exactly one of these two label forms is applied.
        If zwSpot = False Then
            btn_KolorZnacznikaWycinki.Text = Messages.txtKolor & " C" & zwC & " M" & zwM & " Y" & zwY & " K" & zwK
        End If

        If zwSpot = True Then
            btn_KolorZnacznikaWycinki.Text = Messages.txtKolor & " " & zwSpotName & " - " & Messages.txtOdcien & " " & zwSpotTinta & "%"
        End If

        nud_WycinkaZnacznikiDlugosc.Enabled = Not sb_ZnacznikPoleZadruku.Value

        Form_Glowna.ButtonX_ZnacznikiWycinka.Checked = sb_WYCINKA.Value
        ContentLayout.Enabled = sb_WYCINKA.Value

        ' Puts the dialog at the main form's right edge, 68 px in from it and 70 px below the main
        ' form's top.
        Me.Location = New Point(Form_Glowna.Location.X + Form_Glowna.Width - Me.Width - 68, Form_Glowna.Location.Y + 70)
        ' Clearing the flag on each Load keeps an OK from an earlier showing from suppressing the
        ' redraw on the next close.
        czy_zapisano = False
        SettingsFileWriter.RecalculateLayout()
    End Sub


    Private Sub btn_KolorZnacznikaWycinki_Click(sender As Object, e As EventArgs) Handles btn_KolorZnacznikaWycinki.Click
        ' Mapping between fields is fixed: C to ScanCountA, M to ScanCountC, Y to ScanCountD, K to
        ' ScanCountB; the read-back below must use the same pairing.
        ImpositionHelper.ScanCountA = zwC
        ImpositionHelper.ScanCountC = zwM
        ImpositionHelper.ScanCountD = zwY
        ImpositionHelper.ScanCountB = zwK
        ImpositionHelper.ScanEnabled = zwSpot
        ImpositionHelper.ScanLabel = zwSpotName
        ImpositionHelper.ScanByteCode = zwSpotTinta
        Form_Kolor.ShowDialog()

        ' Only OK copies values back; on any other result the fields keep their values, but the
        ' preview is still redrawn at the end.
        If Form_Kolor.DialogResult = System.Windows.Forms.DialogResult.OK Then
            zwC = ImpositionHelper.ScanCountA
            zwM = ImpositionHelper.ScanCountC
            zwY = ImpositionHelper.ScanCountD
            zwK = ImpositionHelper.ScanCountB
            zwSpot = ImpositionHelper.ScanEnabled
            zwSpotName = ImpositionHelper.ScanLabel
            zwSpotTinta = ImpositionHelper.ScanByteCode

            If zwSpot = False Then
                btn_KolorZnacznikaWycinki.Text = Messages.txtKolor & " C" & zwC & " M" & zwM & " Y" & zwY & " K" & zwK
            End If

            If zwSpot = True Then
                btn_KolorZnacznikaWycinki.Text = Messages.txtKolor & " " & zwSpotName & " - " & Messages.txtOdcien & " " & zwSpotTinta & "%"
            End If
        End If
        Form_Glowna.rysuj_ctp()
    End Sub
    ''' <summary>
    ''' Walks RotationButtons indices 1 and 2 and checks the one whose label text equals the
    ''' sender's text, unchecking the other; PageIndexA is shared state and holds 3 afterwards.
    ''' </summary>
    Private Sub ZaznaczLinieWycinka(sender As Object, e As EventArgs)
        ImpositionHelper.PageIndexA = 1
        Do
            If sender.Text.ToString = ImpositionHelper.RotationButtonLabels(ImpositionHelper.PageIndexA).ToString Then
                ImpositionHelper.RotationButtons(ImpositionHelper.PageIndexA).Checked = True
            Else
                ImpositionHelper.RotationButtons(ImpositionHelper.PageIndexA).Checked = False
            End If
            ImpositionHelper.PageIndexA = ImpositionHelper.PageIndexA + 1
        Loop Until ImpositionHelper.PageIndexA > 2
        ' Changes Visible, not Enabled as the other handlers do.
        If sb_ZnacznikPoleZadruku.Value Then
            nud_WycinkaZnacznikiDlugosc.Visible = True
        Else
            nud_WycinkaZnacznikiDlugosc.Visible = False
        End If
    End Sub
    Private Sub Btn_Anuluj_Click(sender As Object, e As EventArgs) Handles btn_Anuluj.Click
        Me.Close()
    End Sub
    Private Sub Znaczniki_Wycinka_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        NUD_WycinkaPionowa.Focus()
    End Sub

    Private Sub sb_ZnacznikPoleZadruku_ValueChanged(sender As Object, e As EventArgs) Handles sb_ZnacznikPoleZadruku.ValueChanged
        ' The length spinner is editable only while the print-area marker switch is off.
        nud_WycinkaZnacznikiDlugosc.Enabled = Not sb_ZnacznikPoleZadruku.Value
        Form_Glowna.rysuj_ctp()
    End Sub

    Private Sub btn_OK_Click(sender As Object, e As EventArgs) Handles btn_OK.Click
        ' Writes the current set with False; save-as-default calls the same method with True
        ' before this False call.
        SettingsFileWriter.SaveSettings3(My.Settings.Zestaw, False)
        czy_zapisano = True
        Me.Close()
    End Sub
    Private Sub sb_Wycinka_ValueChanged(sender As Object, e As EventArgs) Handles sb_WYCINKA.ValueChanged
        Form_Glowna.ButtonX_ZnacznikiWycinka.Checked = sb_WYCINKA.Value
        ' Content panel and the main form's crop-marks button both follow this switch, matching
        ' what Load sets.
        ContentLayout.Enabled = sb_WYCINKA.Value
        SettingsFileWriter.RecalculateLayout()
        Form_Glowna.rysuj_ctp()
        Me.Refresh()
    End Sub

    Private Sub ZapiszDomyslnie(sender As Object, e As EventArgs) Handles btn_ZapiszDomyslne.Click
        SettingsFileWriter.SaveSettings3(My.Settings.Zestaw, True)
        SettingsFileWriter.SaveSettings3(My.Settings.Zestaw, False)
        czy_zapisano = True
        Me.Close()
    End Sub

    Private Sub sb_ZaznaczSrodekWycinkiPionowej_ValueChanged(sender As Object, e As EventArgs) Handles sb_ZaznaczSrodekWycinkiPionowej.ValueChanged
        Form_Glowna.rysuj_ctp()
    End Sub

    Private Sub sb_ZaznaczSrodekWycinkiPoziomej_ValueChanged(sender As Object, e As EventArgs) Handles sb_ZaznaczSrodekWycinkiPoziomej.ValueChanged
        Form_Glowna.rysuj_ctp()
    End Sub


    Private Sub NUD_WycinkaPionowa_ValueChanged(sender As Object, e As EventArgs) Handles NUD_WycinkaPionowa.ValueChanged
        ' Disabled during recalculation and redraw and re-enabled at the end; if either call
        ' throws, the spinner stays disabled.
        NUD_WycinkaPionowa.Enabled = False

        ' Same enable rule and label text as in Load; a change to one needs the same change in the
        ' other.
        If CDbl(NUD_WycinkaPionowa.Value) >= Math.Round(ImpositionHelper.SheetLeftMm * 0.35278, 5) And ImpositionHelper.ShowCropMarks Then
            sb_DodajPasekKalibracyjny.Enabled = True
        Else
            sb_DodajPasekKalibracyjny.Enabled = False
        End If

        If Not sb_ZnacznikPoleZadruku.Value Then
            nud_WycinkaZnacznikiDlugosc.Enabled = True
        Else
            nud_WycinkaZnacznikiDlugosc.Enabled = False
        End If

        If ImpositionHelper.ShowCropMarks = False Then
            sb_DodajPasekKalibracyjny.Text = Messages.txtDodaj_pionowy_pasek_kontrolny_brak
        Else
            sb_DodajPasekKalibracyjny.Text = Messages.txtDodaj_pionowy_pasek_kontrolny & " - " & Math.Round(ImpositionHelper.SheetLeftMm * 0.35278, 1) & " x " & Math.Round(ImpositionHelper.SheetRightMm * 0.35278, 1) & " mm"
        End If

        SettingsFileWriter.RecalculateLayout()
        Form_Glowna.rysuj_ctp()

        NUD_WycinkaPionowa.Enabled = True
    End Sub

    Private Sub nud_WycinkaPozioma_ValueChanged(sender As Object, e As EventArgs) Handles nud_WycinkaPozioma.ValueChanged
        ' Same disable, recalculate, redraw and re-enable pattern as the vertical spinner, without
        ' the label updates.
        nud_WycinkaPozioma.Enabled = False
        SettingsFileWriter.RecalculateLayout()
        Form_Glowna.rysuj_ctp()
        nud_WycinkaPozioma.Enabled = True
    End Sub


    Private Sub nud_WycinkaZnacznikiGrubosc_ValueChanged(sender As Object, e As EventArgs) Handles nud_WycinkaZnacznikiGrubosc.ValueChanged
        ' Thickness only triggers a redraw, with no layout recalculation.
        nud_WycinkaZnacznikiGrubosc.Enabled = False
        Form_Glowna.rysuj_ctp()
        nud_WycinkaZnacznikiGrubosc.Enabled = True
    End Sub


    Private Sub nud_WycinkaZnacznikiDlugosc_ValueChanged(sender As Object, e As EventArgs) Handles nud_WycinkaZnacznikiDlugosc.ValueChanged
        nud_WycinkaZnacznikiDlugosc.Enabled = False
        Form_Glowna.rysuj_ctp()
        nud_WycinkaZnacznikiDlugosc.Enabled = True
    End Sub

    ''' <summary>
    ''' Toggling the calibration strip only redraws the preview.
    ''' </summary>
    Private Sub sb_DodajPasekKalibracyjny_ValueChanged(sender As Object, e As EventArgs) Handles sb_DodajPasekKalibracyjny.ValueChanged
        Form_Glowna.rysuj_ctp()
    End Sub
End Class
End Namespace
