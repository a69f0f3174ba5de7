' Sets up the form that edits UCHIDA mark settings for the active settings set and handles changes
' to its switches and checkboxes. PrepareView themes the labels and switches and binds the five
' definition buttons into Tabela_definicji_znacznika. It then checks the button for
' SettingsFileWriter.ActiveSetNumber, places the form beside Form_Glowna and calls
' OdrysujInterface. Each handler writes its new value into a per-set array indexed by
' ActiveSetNumber, picking the 1el or 2el array from SB_ElementNr2, then updates which inputs are
' visible and calls Form_Glowna.rysuj_ctp to redraw. The three horizontal and three vertical
' switches keep each other in step, and _triggerName with ImpositionHelper.UseSpotColors marks a
' cascade of nested ValueChanged events.
Imports SettingsExport
Imports Imposition

Namespace Impozycjoner
Partial Public Class Znaczniki_UCHIDA
    Inherits DevComponents.DotNetBar.Office2007Form


    Private Sub PrepareView(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' IsOffline stays True for the rest of this method and is cleared only after
        ' OdrysujInterface returns, so every setting touched during the load runs with it set.
        SettingsFileWriter.IsOffline = True
        SettingsFileWriter.ApplyTheme(Me)

        TitleLabel.BackColor = Color.White
        WidthLabel.BackColor = Color.White
        NameLabel.BackColor = Color.White
        TypeLabel.BackColor = Color.White
        DescriptionLabel.BackColor = Color.White
        StatusLabel.BackColor = Color.White
        ScaleLabel.BackColor = Color.White
        OffsetLabel.BackColor = Color.White

        TitleLabel.ForeColor = Color.DarkOrange
        WidthLabel.ForeColor = Color.Red
        NameLabel.ForeColor = Color.DarkOrange
        TypeLabel.ForeColor = Color.DarkOrange
        DescriptionLabel.ForeColor = Color.Red
        StatusLabel.ForeColor = Color.Red
        ScaleLabel.ForeColor = Color.Silver
        OffsetLabel.ForeColor = Color.Silver

        NoteLabel.BackColor = Color.White
        HintLabel.BackColor = Color.White
        DetailsLabel.BackColor = Color.White
        L9.BackColor = Color.White

        DetailsLabel.ForeColor = Color.DarkOrange
        L9.ForeColor = Color.Red
        HintLabel.ForeColor = Color.Red
        NoteLabel.ForeColor = Color.Red

        ' My.Settings.Zestaw picks the colours for SB_ElementNr2: a value of 1 gives
        ' Form_Glowna.Color1 with white text, and any other value gives Color2 with black text.
        ' The on and off states share the same colours, so only the switch position shows the
        ' state.
        If My.Settings.Zestaw = 1 Then
            SB_ElementNr2.OffBackColor = Form_Glowna.Color1
            SB_ElementNr2.OnBackColor = Form_Glowna.Color1
            SB_ElementNr2.OffTextColor = Color.White
            SB_ElementNr2.OnTextColor = Color.White

        Else
            SB_ElementNr2.OffBackColor = Form_Glowna.Color2
            SB_ElementNr2.OnBackColor = Form_Glowna.Color2
            SB_ElementNr2.OffTextColor = Color.Black
            SB_ElementNr2.OnTextColor = Color.Black

        End If

        ' The panel starts collapsed on every load. Both ends of its gradient take the main form's
        ' progress bar chunk colour, so it shows as a flat fill.
        ExpandablePanel1.Expanded = False
        ExpandablePanel1.Style.BackColor1.Color = Form_Glowna.ProgressBar.ChunkColor
        ExpandablePanel1.Style.BackColor2.Color = Form_Glowna.ProgressBar.ChunkColor


        ' Only slots 1 to 5 are filled, so each index equals a set number directly, and the loop
        ' below relies on this.
        Tabela_definicji_znacznika(1) = btn_dz1
        Tabela_definicji_znacznika(2) = btn_dz2
        Tabela_definicji_znacznika(3) = btn_dz3
        Tabela_definicji_znacznika(4) = btn_dz4
        Tabela_definicji_znacznika(5) = btn_dz5

        Tabela_definicji_znacznika_nazwy(1) = btn_dz1.Name
        Tabela_definicji_znacznika_nazwy(2) = btn_dz2.Name
        Tabela_definicji_znacznika_nazwy(3) = btn_dz3.Name
        Tabela_definicji_znacznika_nazwy(4) = btn_dz4.Name
        Tabela_definicji_znacznika_nazwy(5) = btn_dz5.Name


        ' Exactly one button is checked and expanded: the one whose index equals ActiveSetNumber.
        ' If ActiveSetNumber is outside 1 to 5, all five end up unchecked and collapsed.
        For k = 1 To 5
            If k = SettingsFileWriter.ActiveSetNumber Then

                Tabela_definicji_znacznika(k).Checked = True
                Tabela_definicji_znacznika(k).ShowSubItems = True

            Else
                Tabela_definicji_znacznika(k).Checked = False
                Tabela_definicji_znacznika(k).ShowSubItems = False

            End If


        Next


        ' Places the form against the right edge of Form_Glowna with a 68-pixel inset and centres
        ' it vertically. Example: a main form at (100, 50) sized 1200 by 800, with this form 400
        ' by 600, gives X = 100 + 1200 - 400 - 68 = 832 and Y = 50 + (800 - 600) / 2 = 150. The /
        ' yields a Double, which is narrowed to Integer for Point.
        Me.Location = New System.Drawing.Point(Form_Glowna.Location.X + Form_Glowna.Width - Me.Width - 68, Form_Glowna.Location.Y + (Form_Glowna.Height - Me.Height) / 2)


        ' Runs while IsOffline is still True; the flag is cleared only after it returns.
        OdrysujInterface()
        SettingsFileWriter.IsOffline = False

        ' Both editing areas follow sb_UCHIDA, so while that switch is off the panel and the mark
        ' table are disabled as a whole.
        ExpandablePanel1.Enabled = sb_UCHIDA.Value
        tlp_Znaczniki.Enabled = sb_UCHIDA.Value

        ' _closeRequested is reset on every load.
        _closeRequested = False

    End Sub
#Region "Kontrolki z wartością"
    Private Sub OnBarHChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HorizontalSwitch.ValueChanged
        ' Only the outermost handler records the sender's value. Handlers raised by
        ' the switch assignments below find it already set.
        If _triggerName = "" Then _triggerName = CallByName(sender, Resources2.StringTable.LookupText(17238), CallType.Get).ToString
        ' UseSpotColors stays True for the whole cascade and is set back to False only by the
        ' outermost handler, at its end.
        ImpositionHelper.UseSpotColors = True
        ' Turning one of the three horizontal switches off forces the other two on, so at most one
        ' of them is off at any time. Each of these assignments that changes a partner raises that
        ' partner's handler, nested inside this one.
        If HorizontalSwitch.Value = False Then
            HorizontalSwitchOne.Value = True
            HorizontalSwitchTwo.Value = True
        End If

        ' A switch that is off is disabled, so the user cannot turn it back on directly. It
        ' returns to on only when one of its two partners is turned off.
        HorizontalSwitch.Enabled = HorizontalSwitch.Value

        ' The value is stored for the active set only: into the 1el array when SB_ElementNr2 is
        ' off and into the 2el array when it is on.
        If SB_ElementNr2.Value = False Then
            UCHIDA_1el_SB_H_value(SettingsFileWriter.ActiveSetNumber) = HorizontalSwitch.Value
        End If

        If SB_ElementNr2.Value = True Then
            UCHIDA_2el_SB_H_value(SettingsFileWriter.ActiveSetNumber) = HorizontalSwitch.Value
        End If

        ' Each numeric input is shown only when its switch is both on and visible; H1 also carries
        ' LockCheckBox and H2 carries PinCheckBox. All three are re-evaluated because the cascade
        ' above may have changed the partner switches.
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


        ' Only the handler whose sender value matches the recorded one clears the guard, so nested
        ' handlers leave it set for the outer handler to clear.
        If CallByName(sender, Resources2.StringTable.LookupText(17238), CallType.Get).ToString = _triggerName Then
            _triggerName = "" : ImpositionHelper.UseSpotColors = False
        End If

        ' The redraw also runs in the nested handlers, so a change that flips a partner switch
        ' redraws the main form once for each handler that ran.
        Form_Glowna.rysuj_ctp()


    End Sub
    Private Sub OnBarH1Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles HorizontalSwitchOne.ValueChanged
        ' The sender is recorded only when no cascade is already in progress.
        If _triggerName = "" Then _triggerName = CallByName(sender, Resources2.StringTable.LookupText(17238), CallType.Get).ToString
        ImpositionHelper.UseSpotColors = True
        ' Same rule as OnBarHChanged, with HorizontalSwitchOne as the changed switch and
        ' HorizontalSwitch and HorizontalSwitchTwo as its partners.
        If HorizontalSwitchOne.Value = False Then
            HorizontalSwitch.Value = True
            HorizontalSwitchTwo.Value = True
        End If

        HorizontalSwitchOne.Enabled = HorizontalSwitchOne.Value

        If SB_ElementNr2.Value = False Then
            UCHIDA_1el_SB_H1_value(SettingsFileWriter.ActiveSetNumber) = HorizontalSwitchOne.Value
        End If

        If SB_ElementNr2.Value = True Then
            UCHIDA_2el_SB_H1_value(SettingsFileWriter.ActiveSetNumber) = HorizontalSwitchOne.Value
        End If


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

        If CallByName(sender, Resources2.StringTable.LookupText(17238), CallType.Get).ToString = _triggerName Then
            _triggerName = "" : ImpositionHelper.UseSpotColors = False
        End If

        Form_Glowna.rysuj_ctp()

    End Sub
    Private Sub OnBarH2Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles HorizontalSwitchTwo.ValueChanged
        If _triggerName = "" Then _triggerName = CallByName(sender, Resources2.StringTable.LookupText(17238), CallType.Get).ToString
        ImpositionHelper.UseSpotColors = True

        ' Same rule again, with HorizontalSwitchTwo as the changed switch; the partners are set in
        ' the reverse order, HorizontalSwitchOne first.
        If HorizontalSwitchTwo.Value = False Then
            HorizontalSwitchOne.Value = True
            HorizontalSwitch.Value = True
        End If

        HorizontalSwitchTwo.Enabled = HorizontalSwitchTwo.Value

        If SB_ElementNr2.Value = False Then
            UCHIDA_1el_SB_H2_value(SettingsFileWriter.ActiveSetNumber) = HorizontalSwitchTwo.Value
        End If

        If SB_ElementNr2.Value = True Then
            UCHIDA_2el_SB_H2_value(SettingsFileWriter.ActiveSetNumber) = HorizontalSwitchTwo.Value
        End If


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


        If CallByName(sender, Resources2.StringTable.LookupText(17238), CallType.Get).ToString = _triggerName Then
            _triggerName = "" : ImpositionHelper.UseSpotColors = False
        End If

        Form_Glowna.rysuj_ctp()

    End Sub
    Private Sub OnBarVChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles VerticalSwitch.ValueChanged
        If _triggerName = "" Then _triggerName = CallByName(sender, Resources2.StringTable.LookupText(17238), CallType.Get).ToString
        ImpositionHelper.UseSpotColors = True
        ' Vertical counterpart of OnBarHChanged: at most one of the three vertical switches is off
        ' at any time, and the same guard and per-set storage apply. No checkboxes are tied to the
        ' vertical inputs.
        If VerticalSwitch.Value = False Then
            VerticalSwitchOne.Value = True
            VerticalSwitchTwo.Value = True
        End If


        VerticalSwitch.Enabled = VerticalSwitch.Value
        If SB_ElementNr2.Value = False Then
            UCHIDA_1el_SB_V_value(SettingsFileWriter.ActiveSetNumber) = VerticalSwitch.Value
        End If

        If SB_ElementNr2.Value = True Then
            UCHIDA_2el_SB_V_value(SettingsFileWriter.ActiveSetNumber) = VerticalSwitch.Value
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

        If CallByName(sender, Resources2.StringTable.LookupText(17238), CallType.Get).ToString = _triggerName Then
            _triggerName = "" : ImpositionHelper.UseSpotColors = False
        End If


        Form_Glowna.rysuj_ctp()

    End Sub
    Private Sub OnBarV1Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles VerticalSwitchOne.ValueChanged
        If _triggerName = "" Then _triggerName = CallByName(sender, Resources2.StringTable.LookupText(17238), CallType.Get).ToString
        ImpositionHelper.UseSpotColors = True

        ' Turning VerticalSwitchOne off forces VerticalSwitch and VerticalSwitchTwo on, each
        ' through its own nested handler.
        If VerticalSwitchOne.Value = False Then
            VerticalSwitch.Value = True
            VerticalSwitchTwo.Value = True
        End If
        VerticalSwitchOne.Enabled = VerticalSwitchOne.Value
        If SB_ElementNr2.Value = False Then
            UCHIDA_1el_SB_V1_value(SettingsFileWriter.ActiveSetNumber) = VerticalSwitchOne.Value
        End If

        If SB_ElementNr2.Value = True Then
            UCHIDA_2el_SB_V1_value(SettingsFileWriter.ActiveSetNumber) = VerticalSwitchOne.Value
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
        If CallByName(sender, Resources2.StringTable.LookupText(17238), CallType.Get).ToString = _triggerName Then
            _triggerName = "" : ImpositionHelper.UseSpotColors = False
        End If


        Form_Glowna.rysuj_ctp()

    End Sub
    Private Sub OnBarV2Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles VerticalSwitchTwo.ValueChanged
        If _triggerName = "" Then _triggerName = CallByName(sender, Resources2.StringTable.LookupText(17238), CallType.Get).ToString
        ImpositionHelper.UseSpotColors = True

        ' Turning VerticalSwitchTwo off forces the other two vertical switches on, keeping the
        ' at-most-one-off rule.
        If VerticalSwitchTwo.Value = False Then
            VerticalSwitchOne.Value = True
            VerticalSwitch.Value = True
        End If
        VerticalSwitchTwo.Enabled = VerticalSwitchTwo.Value
        If SB_ElementNr2.Value = False Then
            UCHIDA_1el_SB_V2_value(SettingsFileWriter.ActiveSetNumber) = VerticalSwitchTwo.Value
        End If

        If SB_ElementNr2.Value = True Then
            UCHIDA_2el_SB_V2_value(SettingsFileWriter.ActiveSetNumber) = VerticalSwitchTwo.Value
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

        If CallByName(sender, Resources2.StringTable.LookupText(17238), CallType.Get).ToString = _triggerName Then
            _triggerName = "" : ImpositionHelper.UseSpotColors = False
        End If


        Form_Glowna.rysuj_ctp()

    End Sub
#End Region
#Region "Miary z lewej i górnej"
    Private Sub OnH1CheckChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LockCheckBox.CheckedChanged
        ' The checkbox is disabled while its change is stored and the main form redrawn, and it is
        ' re-enabled only after rysuj_ctp returns.
        LockCheckBox.Enabled = False

        ' A checked LockCheckBox disables nud_H1, so that value cannot be edited until the box is
        ' cleared.
        nud_H1.Enabled = Not LockCheckBox.Checked
        If SB_ElementNr2.Value = False Then
            UCHIDA_1el_DI_H1_ml(SettingsFileWriter.ActiveSetNumber) = LockCheckBox.Checked
        End If
        If SB_ElementNr2.Value = True Then
            UCHIDA_2el_DI_H1_ml(SettingsFileWriter.ActiveSetNumber) = LockCheckBox.Checked
        End If
        Form_Glowna.rysuj_ctp()
        LockCheckBox.Enabled = True
    End Sub
    Private Sub OnH2CheckChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PinCheckBox.CheckedChanged

        PinCheckBox.Enabled = False
        ' A checked PinCheckBox disables nud_H2; its state is stored in the mp arrays, not in the
        ' ml arrays used for LockCheckBox.
        nud_H2.Enabled = Not PinCheckBox.Checked

        If SB_ElementNr2.Value = False Then
            UCHIDA_1el_DI_H2_mp(SettingsFileWriter.ActiveSetNumber) = PinCheckBox.Checked
        End If
        If SB_ElementNr2.Value = True Then
            UCHIDA_2el_DI_H2_mp(SettingsFileWriter.ActiveSetNumber) = PinCheckBox.Checked
        End If
        Form_Glowna.rysuj_ctp()
        PinCheckBox.Enabled = True
    End Sub
#End Region
#Region "Wspólne"

    Private Sub OnDrawElementChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SB_RysujElement.ValueChanged
        ' The element definition table is shown only while SB_RysujElement is on.
        If SB_RysujElement.Value = False Then : tlp_DefinicjaElementu.Visible = False
        Else : tlp_DefinicjaElementu.Visible = True

        End If

        ' Taken together, the four branches store SB_RysujElement.Value for the active set, in the
        ' 1el or 2el array chosen by SB_ElementNr2.
        If SB_ElementNr2.Value = False And SB_RysujElement.Value = False Then
            UCHIDA_1el_rysuj(SettingsFileWriter.ActiveSetNumber) = False
        End If

        If SB_ElementNr2.Value = False And SB_RysujElement.Value = True Then
            UCHIDA_1el_rysuj(SettingsFileWriter.ActiveSetNumber) = True
        End If

        If SB_ElementNr2.Value = True And SB_RysujElement.Value = False Then
            UCHIDA_2el_rysuj(SettingsFileWriter.ActiveSetNumber) = False
        End If

        If SB_ElementNr2.Value = True And SB_RysujElement.Value = True Then
            UCHIDA_2el_rysuj(SettingsFileWriter.ActiveSetNumber) = True
        End If


        ' Rebuilds this form for the new flag, then redraws the main form.
        OdrysujInterface()
        Form_Glowna.rysuj_ctp()
    End Sub
    Private Sub OnRefreshRequested(ByVal sender As Object, ByVal e As System.EventArgs) Handles SB_ElementNr2.ValueChanged
        ' Switching between the 1el and 2el arrays stores nothing and does not redraw the main
        ' form; it only rebuilds this form through OdrysujInterface.
        OdrysujInterface()
    End Sub

    Private Sub OnCenteredChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SB_Wycentrowany.ValueChanged
        ' The value is stored for the active set in the array chosen by SB_ElementNr2. This form
        ' is rebuilt before the main form is redrawn.
        If SB_ElementNr2.Value = False Then
            UCHIDA_1el_centrowany_value(SettingsFileWriter.ActiveSetNumber) = SB_Wycentrowany.Value
        End If

        If SB_ElementNr2.Value = True Then
            UCHIDA_2el_centrowany_value(SettingsFileWriter.ActiveSetNumber) = SB_Wycentrowany.Value
        End If
        OdrysujInterface()

        Form_Glowna.rysuj_ctp()
    End Sub

#End Region

End Class
End Namespace
