' Edits the settings of five numbered marker sets. Each setting lives in a table indexed by
' SettingsFileWriter.ActiveSetNumber, and per-element settings have separate 1el and 2el tables,
' chosen by SB_ElementNr2. A set button stores the chosen number, highlights that row and calls
' OdrysujInterface, which copies the tables into the controls and decides which panels and inputs
' are shown. Each input's change handler writes its value back into the active set's table, then
' asks Form_Glowna to redraw through rysuj_ctp. The sb_UCHIDA switch couples the feature to the
' main form, and OK or save-as-default persist the settings through SaveSettings2 before closing.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.SuperGrid
Imports SettingsExport
Imports Imposition

Namespace Impozycjoner
Partial Public Class Znaczniki_UCHIDA
    Inherits Office2007Form

#Region "Zmienne"
#End Region

    ''' <summary>
    ''' Refreshes every control from the active set in three stages: load values, derive visibility
    ''' from them, then write the centered state back. UseSpotColors is held True for the whole
    ''' refresh and cleared only at the end, so a caller that sets it beforehand finds it False
    ''' afterwards.
    ''' </summary>
    Public Sub OdrysujInterface()
        ImpositionHelper.UseSpotColors = True
        txt_NazwaZnacznika.Text = UCHIDA_Nazwa(SettingsFileWriter.ActiveSetNumber)
        nud_OdstepKolumny.Value = UCHIDA_II_OdstepWzdluzne(SettingsFileWriter.ActiveSetNumber)
        nud_OdstepWiersze.Value = UCHIDA_II_OdstepPoprzeczne(SettingsFileWriter.ActiveSetNumber)
        ' The switches' Enabled state is taken from their Value before the reload below, so it
        ' reflects the previously shown set, not the one being loaded.
        HorizontalSwitchOne.Enabled = HorizontalSwitchOne.Value
        HorizontalSwitchTwo.Enabled = HorizontalSwitchTwo.Value
        HorizontalSwitch.Enabled = HorizontalSwitch.Value
        VerticalSwitchOne.Enabled = VerticalSwitchOne.Value
        VerticalSwitchTwo.Enabled = VerticalSwitchTwo.Value
        VerticalSwitch.Enabled = VerticalSwitch.Value
        ' The name and the two gaps are shared by both elements, but every value from here on
        ' comes from the 1el or 2el table, depending on SB_ElementNr2.
        If SB_ElementNr2.Value = False Then
            SB_Wycentrowany.Value = UCHIDA_1el_centrowany_value(SettingsFileWriter.ActiveSetNumber)
            nud_H1.Value = UCHIDA_1el_DI_H1_value(SettingsFileWriter.ActiveSetNumber)
            nud_H.Value = UCHIDA_1el_DI_H_value(SettingsFileWriter.ActiveSetNumber)
            nud_H2.Value = UCHIDA_1el_DI_H2_value(SettingsFileWriter.ActiveSetNumber)
            HorizontalSwitchOne.Value = UCHIDA_1el_SB_H1_value(SettingsFileWriter.ActiveSetNumber)
            HorizontalSwitch.Value = UCHIDA_1el_SB_H_value(SettingsFileWriter.ActiveSetNumber)
            HorizontalSwitchTwo.Value = UCHIDA_1el_SB_H2_value(SettingsFileWriter.ActiveSetNumber)
            LockCheckBox.Checked = UCHIDA_1el_DI_H1_ml(SettingsFileWriter.ActiveSetNumber)
            PinCheckBox.Checked = UCHIDA_1el_DI_H2_mp(SettingsFileWriter.ActiveSetNumber)
            nud_V1.Value = UCHIDA_1el_DI_V1_value(SettingsFileWriter.ActiveSetNumber)
            nud_V.Value = UCHIDA_1el_DI_V_value(SettingsFileWriter.ActiveSetNumber)
            nud_V2.Value = UCHIDA_1el_DI_V2_value(SettingsFileWriter.ActiveSetNumber)
            VerticalSwitchOne.Value = UCHIDA_1el_SB_V1_value(SettingsFileWriter.ActiveSetNumber)
            VerticalSwitch.Value = UCHIDA_1el_SB_V_value(SettingsFileWriter.ActiveSetNumber)
            VerticalSwitchTwo.Value = UCHIDA_1el_SB_V2_value(SettingsFileWriter.ActiveSetNumber)
            SB_RysujElement.Value = UCHIDA_1el_rysuj(SettingsFileWriter.ActiveSetNumber)
        Else
            SB_Wycentrowany.Value = UCHIDA_2el_centrowany_value(SettingsFileWriter.ActiveSetNumber)
            nud_H1.Value = UCHIDA_2el_DI_H1_value(SettingsFileWriter.ActiveSetNumber)
            nud_H.Value = UCHIDA_2el_DI_H_value(SettingsFileWriter.ActiveSetNumber)
            nud_H2.Value = UCHIDA_2el_DI_H2_value(SettingsFileWriter.ActiveSetNumber)
            HorizontalSwitchOne.Value = UCHIDA_2el_SB_H1_value(SettingsFileWriter.ActiveSetNumber)
            HorizontalSwitch.Value = UCHIDA_2el_SB_H_value(SettingsFileWriter.ActiveSetNumber)
            HorizontalSwitchTwo.Value = UCHIDA_2el_SB_H2_value(SettingsFileWriter.ActiveSetNumber)
            LockCheckBox.Checked = UCHIDA_2el_DI_H1_ml(SettingsFileWriter.ActiveSetNumber)
            PinCheckBox.Checked = UCHIDA_2el_DI_H2_mp(SettingsFileWriter.ActiveSetNumber)
            nud_V1.Value = UCHIDA_2el_DI_V1_value(SettingsFileWriter.ActiveSetNumber)
            nud_V.Value = UCHIDA_2el_DI_V_value(SettingsFileWriter.ActiveSetNumber)
            nud_V2.Value = UCHIDA_2el_DI_V2_value(SettingsFileWriter.ActiveSetNumber)
            VerticalSwitchOne.Value = UCHIDA_2el_SB_V1_value(SettingsFileWriter.ActiveSetNumber)
            VerticalSwitch.Value = UCHIDA_2el_SB_V_value(SettingsFileWriter.ActiveSetNumber)
            VerticalSwitchTwo.Value = UCHIDA_2el_SB_V2_value(SettingsFileWriter.ActiveSetNumber)
            SB_RysujElement.Value = UCHIDA_2el_rysuj(SettingsFileWriter.ActiveSetNumber)
        End If
        ' Centered mode shows Panel_S instead of Panel_LP and hides both side horizontal switches.
        ' It also locks the middle switch, and forces the first side switch off when the middle
        ' one is off.
        If SB_Wycentrowany.Value = True Then
            Panel_S.Visible = True
            Panel_LP.Visible = False
            If HorizontalSwitch.Value = False Then
                HorizontalSwitchOne.Value = False
            End If
            HorizontalSwitch.IsReadOnly = True
            HorizontalSwitchOne.Visible = False
            HorizontalSwitchTwo.Visible = False
        Else
            Panel_S.Visible = False
            Panel_LP.Visible = True
            HorizontalSwitchOne.Visible = True
            HorizontalSwitchTwo.Visible = True
            HorizontalSwitch.IsReadOnly = False
        End If
        ' Each input is shown only if its switch is both on and visible. For example, in centered
        ' mode with HorizontalSwitch on, only nud_H appears among the horizontal inputs, and
        ' nud_H1, nud_H2 and both check boxes stay hidden.
        If HorizontalSwitch.Value = True And HorizontalSwitch.Visible = True Then
            nud_H.Visible = True
        Else
            nud_H.Visible = False
        End If
        If HorizontalSwitchOne.Value = True And HorizontalSwitchOne.Visible = True Then
            nud_H1.Visible = True
            LockCheckBox.Visible = True
        Else
            nud_H1.Visible = False
            LockCheckBox.Visible = False
        End If
        If HorizontalSwitchTwo.Value = True And HorizontalSwitchTwo.Visible = True Then
            nud_H2.Visible = True
            PinCheckBox.Visible = True
        Else
            nud_H2.Visible = False
            PinCheckBox.Visible = False
        End If
        If VerticalSwitch.Value = True And VerticalSwitch.Visible = True Then
            nud_V.Visible = True
        Else
            nud_V.Visible = False
        End If
        If VerticalSwitchOne.Value = True And VerticalSwitchOne.Visible = True Then
            nud_V1.Visible = True
        Else
            nud_V1.Visible = False
        End If
        If VerticalSwitchTwo.Value = True And VerticalSwitchTwo.Visible = True Then
            nud_V2.Visible = True
        Else
            nud_V2.Visible = False
        End If

        ' Stores the centered state into the table of the selected element. It is the only value
        ' this refresh writes back.
        If SB_ElementNr2.Value = False Then
            UCHIDA_1el_centrowany_value(SettingsFileWriter.ActiveSetNumber) = SB_Wycentrowany.Value
        End If
        If SB_ElementNr2.Value = True Then
            UCHIDA_2el_centrowany_value(SettingsFileWriter.ActiveSetNumber) = SB_Wycentrowany.Value
        End If
        ImpositionHelper.UseSpotColors = False

    End Sub

    ''' <summary>
    ''' Column and row gaps are stored once per set, not per element. The input is disabled while
    ''' cutter bleeds and layout are recomputed, and the redraw runs last, after UseSpotColors is
    ''' cleared.
    ''' </summary>
    Private Sub OnColumnGapChanged(sender As Object, e As EventArgs) Handles nud_OdstepKolumny.ValueChanged
        ImpositionHelper.UseSpotColors = True
        nud_OdstepKolumny.Enabled = False
        ' The gap must be stored before Zmien_Spady_Wycinarka and RecalculateLayout run, so that
        ' both read the new value.
        UCHIDA_II_OdstepWzdluzne(SettingsFileWriter.ActiveSetNumber) = nud_OdstepKolumny.Value
        Form_Glowna.Zmien_Spady_Wycinarka()
        SettingsFileWriter.RecalculateLayout()
        nud_OdstepKolumny.Enabled = True
        ImpositionHelper.UseSpotColors = False
        Form_Glowna.rysuj_ctp()
    End Sub

    ''' <summary>
    ''' Same sequence as the column gap, but for the gap stored in UCHIDA_II_OdstepPoprzeczne.
    ''' </summary>
    Private Sub OnRowGapChanged(sender As Object, e As EventArgs) Handles nud_OdstepWiersze.ValueChanged
        ImpositionHelper.UseSpotColors = True
        nud_OdstepWiersze.Enabled = False
        UCHIDA_II_OdstepPoprzeczne(SettingsFileWriter.ActiveSetNumber) = nud_OdstepWiersze.Value
        Form_Glowna.Zmien_Spady_Wycinarka()
        SettingsFileWriter.RecalculateLayout()
        nud_OdstepWiersze.Enabled = True
        ImpositionHelper.UseSpotColors = False
        Form_Glowna.rysuj_ctp()
    End Sub

    ''' <summary>
    ''' Writes the value into the 1el or 2el table, whichever SB_ElementNr2 selects, then redraws.
    ''' The input stays disabled until rysuj_ctp returns. The other five offset handlers follow the
    ''' same pattern.
    ''' </summary>
    Private Sub OnH1Changed(sender As Object, e As EventArgs) Handles nud_H1.ValueChanged
        nud_H1.Enabled = False
        If SB_ElementNr2.Value = False Then
            UCHIDA_1el_DI_H1_value(SettingsFileWriter.ActiveSetNumber) = nud_H1.Value
        End If
        If SB_ElementNr2.Value = True Then
            UCHIDA_2el_DI_H1_value(SettingsFileWriter.ActiveSetNumber) = nud_H1.Value
        End If
        Form_Glowna.rysuj_ctp()
        nud_H1.Enabled = True
    End Sub

    Private Sub OnHChanged(sender As Object, e As EventArgs) Handles nud_H.ValueChanged
        nud_H.Enabled = False
        If SB_ElementNr2.Value = False Then
            UCHIDA_1el_DI_H_value(SettingsFileWriter.ActiveSetNumber) = nud_H.Value
        End If
        If SB_ElementNr2.Value = True Then
            UCHIDA_2el_DI_H_value(SettingsFileWriter.ActiveSetNumber) = nud_H.Value
        End If
        Form_Glowna.rysuj_ctp()
        nud_H.Enabled = True
    End Sub

    Private Sub OnH2Changed(sender As Object, e As EventArgs) Handles nud_H2.ValueChanged
        nud_H2.Enabled = False
        If SB_ElementNr2.Value = False Then
            UCHIDA_1el_DI_H2_value(SettingsFileWriter.ActiveSetNumber) = nud_H2.Value
        End If
        If SB_ElementNr2.Value = True Then
            UCHIDA_2el_DI_H2_value(SettingsFileWriter.ActiveSetNumber) = nud_H2.Value
        End If
        Form_Glowna.rysuj_ctp()
        nud_H2.Enabled = True
    End Sub

    Private Sub OnV1Changed(sender As Object, e As EventArgs) Handles nud_V1.ValueChanged
        nud_V1.Enabled = False
        If SB_ElementNr2.Value = False Then
            UCHIDA_1el_DI_V1_value(SettingsFileWriter.ActiveSetNumber) = nud_V1.Value
        End If
        If SB_ElementNr2.Value = True Then
            UCHIDA_2el_DI_V1_value(SettingsFileWriter.ActiveSetNumber) = nud_V1.Value
        End If
        Form_Glowna.rysuj_ctp()
        nud_V1.Enabled = True
    End Sub

    Private Sub OnVChanged(sender As Object, e As EventArgs) Handles nud_V.ValueChanged
        nud_V.Enabled = False
        If SB_ElementNr2.Value = False Then
            UCHIDA_1el_DI_V_value(SettingsFileWriter.ActiveSetNumber) = nud_V.Value
        End If
        If SB_ElementNr2.Value = True Then
            UCHIDA_2el_DI_V_value(SettingsFileWriter.ActiveSetNumber) = nud_V.Value
        End If
        Form_Glowna.rysuj_ctp()
        nud_V.Enabled = True
    End Sub

    Private Sub OnV2Changed(sender As Object, e As EventArgs) Handles nud_V2.ValueChanged
        nud_V2.Enabled = False
        If SB_ElementNr2.Value = False Then
            UCHIDA_1el_DI_V2_value(SettingsFileWriter.ActiveSetNumber) = nud_V2.Value
        End If
        If SB_ElementNr2.Value = True Then
            UCHIDA_2el_DI_V2_value(SettingsFileWriter.ActiveSetNumber) = nud_V2.Value
        End If
        Form_Glowna.rysuj_ctp()
        nud_V2.Enabled = True
    End Sub

    ''' <summary>
    ''' Only stores the name; no redraw is triggered.
    ''' </summary>
    Private Sub OnNameChanged(sender As Object, e As EventArgs) Handles txt_NazwaZnacznika.TextChanged
        UCHIDA_Nazwa(SettingsFileWriter.ActiveSetNumber) = txt_NazwaZnacznika.Text
    End Sub

    ''' <summary>
    ''' Turns the marker feature on or off and keeps the main form consistent with it. IsOffline
    ''' stays True until just before the final redraw.
    ''' </summary>
    Private Sub sb_UCHIDA_ValueChanged(sender As System.Object, e As System.EventArgs) Handles sb_UCHIDA.ValueChanged
        SettingsFileWriter.IsOffline = True
        Form_Glowna.ButtonX_ZnacznikiWycinarek.Checked = sb_UCHIDA.Value
        ExpandablePanel1.Enabled = sb_UCHIDA.Value
        tlp_Znaczniki.Enabled = sb_UCHIDA.Value
        ' Turning off only re-enables the paper and offset controls. The values forced when
        ' turning on are not restored.
        If sb_UCHIDA.Value = False Then
            Form_Glowna.SB_PZ_CyfraPapier.Enabled = True
        End If
        If sb_UCHIDA.Value = False Then
            Form_Glowna.RB_TrybOffsetowy.Enabled = True
        End If
        ' While the feature is on, offset mode is forced off and SB_PZ_CyfraPapier is forced on,
        ' and both controls are locked.
        If sb_UCHIDA.Value = True Then
            Form_Glowna.RB_TrybOffsetowy.Value = False
            Form_Glowna.SB_PZ_CyfraPapier.Value = True
            Form_Glowna.SB_PZ_CyfraPapier.Enabled = False
            Form_Glowna.RB_TrybOffsetowy.Enabled = False
        End If


        ' ButtonX_ZnacznikiWycinarek was just set from sb_UCHIDA, so this branch follows the
        ' switch. Turning on snapshots five main-form inputs into Scale, Angle, Brightness,
        ' Contrast and IsLocked.
        If Form_Glowna.ButtonX_ZnacznikiWycinarek.Checked = True Then
            Form_Glowna.RibbonBar11.Enabled = False
            Form_Glowna.btn_WlasnyRozmiarUzytka.Enabled = False
            SettingsFileWriter.Scale = Form_Glowna.NUD_Sg_i.Value
            SettingsFileWriter.Angle = Form_Glowna.NUD_Sd_i.Value
            SettingsFileWriter.Brightness = Form_Glowna.SpacingInput.Value
            SettingsFileWriter.Contrast = Form_Glowna.NUD_Sp_i.Value
            SettingsFileWriter.IsLocked = Form_Glowna.ChB_SpadyRowne_i.Checked
        End If
        ' Turning off copies the snapshot back into the same five inputs. If the feature was never
        ' turned on, whatever those properties hold is written instead.
        If Form_Glowna.ButtonX_ZnacznikiWycinarek.Checked = False Then
            Form_Glowna.RibbonBar11.Enabled = True
            Form_Glowna.btn_WlasnyRozmiarUzytka.Enabled = True
            Form_Glowna.NUD_Sg_i.Value = SettingsFileWriter.Scale
            Form_Glowna.NUD_Sd_i.Value = SettingsFileWriter.Angle
            Form_Glowna.SpacingInput.Value = SettingsFileWriter.Brightness
            Form_Glowna.NUD_Sp_i.Value = SettingsFileWriter.Contrast
            Form_Glowna.ChB_SpadyRowne_i.Checked = SettingsFileWriter.IsLocked

        End If
        Form_Glowna.Zmien_Spady_Wycinarka()
        ' The button state is assigned again after Zmien_Spady_Wycinarka, so it matches the switch
        ' when the layout is recalculated.
        Form_Glowna.ButtonX_ZnacznikiWycinarek.Checked = sb_UCHIDA.Value
        SettingsFileWriter.RecalculateLayout()
        ' Focus moves to the main form's table only when the output is PDF.
        If ImpositionHelper.OutputIsPdf = True Then
            Form_Glowna.tabela.Focus()
        End If
        SettingsFileWriter.IsOffline = False
        Form_Glowna.rysuj_ctp()
    End Sub

    ''' <summary>
    ''' OK calls SaveSettings2 with False only. The extra call with True is the only thing
    ''' save-as-default adds.
    ''' </summary>
    Private Sub OnOkClicked(sender As System.Object, e As System.EventArgs) Handles btn_OK.Click
        SettingsFileWriter.SaveSettings2(My.Settings.Zestaw, False)
        ' The flag is set before Close so that it is already True while the form closes.
        _closeRequested = True
        Close()
    End Sub

    Private Sub OnSaveDefaultsClicked(sender As System.Object, e As System.EventArgs) Handles btn_ZapiszDomyslne.Click
        ' The default-set write runs first, then the same write OK performs. After either button,
        ' the current set is saved before the form closes.
        SettingsFileWriter.SaveSettings2(My.Settings.Zestaw, True)
        SettingsFileWriter.SaveSettings2(My.Settings.Zestaw, False)
        _closeRequested = True
        Close()
    End Sub

    ''' <summary>
    ''' Shared by the five set buttons. The set number is the last character of the sender's Tag,
    ''' converted to a number, so a Tag ending in 3 selects set 3. Only one digit is read.
    ''' </summary>
    Private Sub OnMarkerSelected(sender As System.Object, e As System.EventArgs) Handles btn_dz1.Click, btn_dz2.Click, btn_dz3.Click, btn_dz4.Click, btn_dz5.Click
        Dim k As Integer
        SettingsFileWriter.ActiveSetNumber = Microsoft.VisualBasic.Right(sender.Tag, 1)
        ImpositionHelper.UseSpotColors = True
        ' Exactly one of the five rows ends checked and expanded, the one matching the new set
        ' number; all others are unchecked and collapsed.
        For k = 1 To 5
            If k = SettingsFileWriter.ActiveSetNumber Then
                Tabela_definicji_znacznika(k).Checked = True
                Tabela_definicji_znacznika(k).ShowSubItems = True
            Else
                Tabela_definicji_znacznika(k).Checked = False
                Tabela_definicji_znacznika(k).ShowSubItems = False
            End If
        Next
        ' IsOffline is True only during the refresh. The single redraw happens after it is
        ' cleared, so the refresh itself does not request one.
        SettingsFileWriter.IsOffline = True
        OdrysujInterface()
        SettingsFileWriter.IsOffline = False
        ImpositionHelper.UseSpotColors = False
        Form_Glowna.rysuj_ctp()
    End Sub


    Private Sub Znaczniki_UCHIDA_PaintFrame1(sender As Object, e As System.EventArgs)
    End Sub
End Class
End Namespace
