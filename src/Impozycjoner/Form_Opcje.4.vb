' Handles events of the options form, which keeps the plate and paper size grids, resolution
' switches, cut mark settings and grip panels in step with the main window. Most handlers read a
' switch or grid row, update controls on this form or a child dialog, and redraw the main form's
' plate preview only when the current open mode and imposition flags allow it. Plate and paper
' dialogs are prefilled with values and told through tryb_plyty or tryb_papiery whether to save a
' new entry ("zapisz") or edit the selected one ("edytuj"). The cut mark color is passed to
' Form_Kolor and back through shared ImpositionHelper fields.
Namespace Impozycjoner
Partial Public Class Form_Opcje
    Inherits DevComponents.DotNetBar.Office2007Form

    Private Sub InitResolutionControls(sender As Object, e As EventArgs) Handles Me.Shown
        ' Runs on Shown and selects the first plate row, which needs the grid to hold at least one
        ' row. The visibility lines repeat the two ValueChanged handlers so that switch values set
        ' before the form appeared are applied too.
        DGWX_RozmiaryPlyt.Rows(0).Selected = True

        II_Rozdzielczosc.Visible = SB_RozdzielczoscWPliku.Value
        GP_Rozdzielczosc.Visible = SB_ObliczAutomatycznie.Value
        If II_Rozdzielczosc.Visible = True Then II_Rozdzielczosc.Focus()
    End Sub

    Private Sub ConfirmReplacePlates(sender As Object, e As EventArgs) Handles ButtonX_PrzywrocPlyty.Click
        ' Only a result of 1 goes ahead. 1 pairs with txtTak, the first button label passed. Any
        ' other answer leaves the plate definitions as they are.
        If SettingsExport.SettingsFileWriter.ShowMessageDialog(Messages.txtDefnicje_plyt_zastapione + Resources2.StringTable.LookupText(17058) + Messages.txtKontynuowac, Messages.txtOstrzezenie, Messages.txtTak, Messages.txtNie, "", "?"c) = 1 Then
            ' Writes the config with True before LoadPlateSizes refills the plate list.
            SettingsExport.SettingsFileWriter.WriteLanguageConfig(True)
            SettingsExport.SettingsFileWriter.LoadPlateSizes()
        End If
    End Sub

    Private Sub Button_KolorZnacznikaCiecia_Click(sender As Object, e As EventArgs) Handles Button_KolorZnacznikaCiecia.Click
        ' The current values are staged in shared ImpositionHelper fields for Form_Kolor. They are
        ' copied back only on OK, so cancelling keeps this form's color unchanged.
        Imposition.ImpositionHelper.ScanCountA = Cyan
        Imposition.ImpositionHelper.ScanCountC = Magenta
        Imposition.ImpositionHelper.ScanCountD = Yellow
        Imposition.ImpositionHelper.ScanCountB = Black
        Imposition.ImpositionHelper.ScanEnabled = zcSpot
        Imposition.ImpositionHelper.ScanLabel = zcName
        Imposition.ImpositionHelper.ScanByteCode = zcTinta
        Form_Kolor.ShowDialog()
        If Form_Kolor.DialogResult = Windows.Forms.DialogResult.OK Then
            Cyan = Imposition.ImpositionHelper.ScanCountA
            Magenta = Imposition.ImpositionHelper.ScanCountC
            Yellow = Imposition.ImpositionHelper.ScanCountD
            Black = Imposition.ImpositionHelper.ScanCountB
            zcSpot = Imposition.ImpositionHelper.ScanEnabled
            zcName = Imposition.ImpositionHelper.ScanLabel
            zcTinta = Imposition.ImpositionHelper.ScanByteCode
            ' The button caption shows process values when zcSpot is off. For example, Cyan=0,
            ' Magenta=100, Yellow=0, Black=0 gives ": C0 M100 Y0 K0" after txtKolor. When zcSpot
            ' is on, it shows the name and the zcTinta percentage instead.
            If zcSpot = False Then
                Button_KolorZnacznikaCiecia.Text = Messages.txtKolor + ": C" + CStr(Cyan) + " M" + CStr(Magenta) + " Y" + CStr(Yellow) + " K" + CStr(Black)
            End If
            If zcSpot = True Then
                Button_KolorZnacznikaCiecia.Text = Messages.txtKolor + ": " + zcName + " (" + Messages.txtOdcien + ": " + CStr(zcTinta) + "%)"
            End If
        End If
    End Sub

    Private Sub UpdateCutMarkWizardState(sender As Object, e As EventArgs) Handles SB_KreatorDodajZnacznikiCiecia.ValueChanged
        ZC_Parametry.Enabled = SB_KreatorDodajZnacznikiCiecia.Value
        ' The condition does not check the switch value, so the preview is redrawn when cut marks
        ' are turned on and again when they are turned off.
        If SettingsExport.SettingsFileWriter.CurrentOpenMode = "IMPOZYCJA_CTP" And Imposition.ImpositionHelper.SingleCutMode = True Then
            Form_Glowna.rysuj_ctp()
        End If
    End Sub

    Private Sub SB_KreatorRoznicaRozmiarow_ValueChanged(sender As Object, e As EventArgs) Handles SB_KreatorRoznicaRozmiarow.ValueChanged
        GP_RoznicaRozmiarow.Enabled = SB_KreatorRoznicaRozmiarow.Value
    End Sub

    Private Sub RefreshPreviewAfterSetup(sender As Object, e As EventArgs)
        ' Recalculates the layout first, so any redraw below uses the new values. The redraw
        ' happens only when ReverseOrder is set, the mode matches, and ButtonX_12 is checked.
        SettingsExport.SettingsFileWriter.RecalculateLayout()

        If Imposition.ImpositionHelper.ReverseOrder = True Then
            If SettingsExport.SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570) And Form_Glowna.ButtonX_12.Checked = True Then
                Form_Glowna.rysuj_ctp()
            End If
        End If
    End Sub

    Private Sub UpdateGripPanelStates(sender As Object, e As EventArgs) Handles SB_ChwytNew.ValueChanged
        ' Panels A and B are mutually exclusive. The enabled side's shape is filled CadetBlue and
        ' the other DarkGray, and each label copies its shape's color.
        Panel_B.Enabled = SB_ChwytNew.Value
        Panel_A.Enabled = Not Panel_B.Enabled
        If (Panel_A.Enabled) Then
            RSA.FillColor = System.Drawing.Color.CadetBlue
        Else
            RSA.FillColor = System.Drawing.Color.DarkGray
        End If
        LabelCA.BackColor = RSA.FillColor
        Me.Refresh()

        If (Panel_B.Enabled) Then
            RSB.FillColor = System.Drawing.Color.CadetBlue
        Else
            RSB.FillColor = System.Drawing.Color.DarkGray
        End If
        LabelCB.BackColor = RSB.FillColor
        Me.Refresh()

        If SettingsExport.SettingsFileWriter.CurrentOpenMode = "IMPOZYCJA_CTP" Then
            Form_Glowna.rysuj_ctp()
        End If

        ' VB's And evaluates both operands, so ValidatePageCount is called on every toggle,
        ' whatever the open mode.
        If SettingsExport.SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570) And PrintLayout.SheetLayout.ValidatePageCount() = True Then
            Form_Glowna.rysuj_ctp()
        End If
    End Sub

    Private Sub AddPaperDefinition(sender As Object, e As EventArgs) Handles ButtonX_DodajPapier.Click
        'Formularz dodawania nowych mozliwosci (rozmiar arkusza)
        Form_DodajPapier.TB_Nazwa.Text = ""
        Form_DodajPapier.II_WymiarDluzszy.Value = 100
        Form_DodajPapier.II_WymiarKrotszy.Value = 100
        Form_DodajPapier.SB_DrukOffsetowy.Value = False
        Form_DodajPapier.SB_DrukCyfrowy.Value = False
        Form_DodajPapier.tryb_papiery = "zapisz"
        Form_DodajPapier.Text = Messages.txtDodaj_nowa_definicje_papieru
        Form_DodajPapier.ShowDialog()
    End Sub

    Private Sub EditPaperDefinition(sender As Object, e As EventArgs) Handles ButtonX_EdytujPapiery.Click
        ' The current row's columns are read by position: 0 name, 1 longer side, 2 shorter side, 3
        ' offset flag, 4 digital flag. These must match the grid's column order.
        Form_DodajPapier.TB_Nazwa.Text = CStr(DGWX_RozmiaryPapierow.Item(0, DGWX_RozmiaryPapierow.CurrentCell.RowIndex).Value)
        Form_DodajPapier.II_WymiarDluzszy.Value = CInt(DGWX_RozmiaryPapierow.Item(1, DGWX_RozmiaryPapierow.CurrentCell.RowIndex).Value)
        Form_DodajPapier.II_WymiarKrotszy.Value = CInt(DGWX_RozmiaryPapierow.Item(2, DGWX_RozmiaryPapierow.CurrentCell.RowIndex).Value)
        Form_DodajPapier.SB_DrukOffsetowy.Value = CBool(DGWX_RozmiaryPapierow.Item(3, DGWX_RozmiaryPapierow.CurrentCell.RowIndex).Value)
        Form_DodajPapier.SB_DrukCyfrowy.Value = CBool(DGWX_RozmiaryPapierow.Item(4, DGWX_RozmiaryPapierow.CurrentCell.RowIndex).Value)
        Form_DodajPapier.tryb_papiery = "edytuj"
        Form_DodajPapier.Text = Messages.txtEdycja_definicji_papieru
        Form_DodajPapier.ShowDialog()
    End Sub

    Private Sub DeletePaperDefinition(sender As Object, e As EventArgs) Handles ButtonX_UsunPapiery.Click
        ' Does nothing when no cell is current, so no row is removed.
        If DGWX_RozmiaryPapierow.CurrentCell Is Nothing Then Return
        DGWX_RozmiaryPapierow.Rows.RemoveAt(DGWX_RozmiaryPapierow.CurrentCell.RowIndex)
    End Sub

    Private Sub EditPlateDefinition(sender As Object, e As EventArgs) Handles ButtonX_EdytujPlyty.Click
        ' Plate columns are read by position: 0 name, 1 longer side, 2 shorter side, 3 punch, 4
        ' grip.
        Form_DodajPlyte.TB_Nazwa.Text = CStr(DGWX_RozmiaryPlyt.Item(0, DGWX_RozmiaryPlyt.CurrentCell.RowIndex).Value)
        Form_DodajPlyte.II_WymiarDluzszy.Value = CInt(DGWX_RozmiaryPlyt.Item(1, DGWX_RozmiaryPlyt.CurrentCell.RowIndex).Value)
        Form_DodajPlyte.II_WymiarKrotszy.Value = CInt(DGWX_RozmiaryPlyt.Item(2, DGWX_RozmiaryPlyt.CurrentCell.RowIndex).Value)
        Form_DodajPlyte.II_Punch.Value = CInt(DGWX_RozmiaryPlyt.Item(3, DGWX_RozmiaryPlyt.CurrentCell.RowIndex).Value)
        Form_DodajPlyte.II_Chwyt.Value = CInt(DGWX_RozmiaryPlyt.Item(4, DGWX_RozmiaryPlyt.CurrentCell.RowIndex).Value)
        Form_DodajPlyte.tryb_plyty = "edytuj"
        Form_DodajPlyte.Text = Messages.txtEdycja_definicji_plyty
        Form_DodajPlyte.ShowDialog()
    End Sub

    Private Sub DeletePlateDefinition(sender As Object, e As EventArgs) Handles ButtonX_UsunPlyty.Click
        DGWX_RozmiaryPlyt.Rows.RemoveAt(DGWX_RozmiaryPlyt.CurrentCell.RowIndex)
    End Sub

    Private Sub AddPlateDefinition(sender As Object, e As EventArgs) Handles ButtonX_DodajPlyte.Click
        Form_DodajPlyte.TB_Nazwa.Text = ""
        Form_DodajPlyte.II_WymiarDluzszy.Value = 100
        Form_DodajPlyte.II_WymiarKrotszy.Value = 100
        ' New plates start at 100 by 100 with punch and grip of 10. The "zapisz" mode tells the
        ' dialog to save a new entry.
        Form_DodajPlyte.II_Punch.Value = 10
        Form_DodajPlyte.II_Chwyt.Value = 10
        Form_DodajPlyte.tryb_plyty = "zapisz"
        Form_DodajPlyte.Text = Messages.txtDodaj_nowa_definicje_plyty
        Form_DodajPlyte.ShowDialog()
    End Sub

    Private Sub UpdateResolutionInputVisibility(sender As Object, e As EventArgs) Handles SB_RozdzielczoscWPliku.ValueChanged
        II_Rozdzielczosc.Visible = SB_RozdzielczoscWPliku.Value
        ' Moving focus to the resolution input as soon as it appears lets the user type a value
        ' without clicking it first.
        If II_Rozdzielczosc.Visible = True Then II_Rozdzielczosc.Focus()
    End Sub

    Private Sub UpdateAutoResolutionVisibility(sender As Object, e As EventArgs) Handles SB_ObliczAutomatycznie.ValueChanged
        GP_Rozdzielczosc.Visible = SB_ObliczAutomatycznie.Value
    End Sub

    Private Sub SelectSignatureRowWithWarning(sender As Object, e As EventArgs)
        If Form_Glowna.ButtonX_16.Checked = True AndAlso (Form_Glowna.ButtonItem_ZeszytowaAWA.Checked = True Or Form_Glowna.ButtonItem_SzytoKlejona.Checked = True) Then
            If Form_Glowna.DataGridView_Skladka_M.Rows.Count > 0 Then
                Dim zaznacz_ID As Integer = 0
                ' Stores the row index of the current signature cell before PerformClick, so the
                ' same row can be reselected after the click changes the main form's state.
                zaznacz_ID = Form_Glowna.DataGridView_Skladka_M.CurrentCellAddress.Y
                Form_Glowna.ButtonX_16.PerformClick()
                Form_Glowna.DataGridView_Skladka_M.Focus()
                ' Focus and Select bring the grid forward again, then column 0 of the stored row
                ' is marked selected. After that the imposition controls are refreshed and a
                ' warning is shown with a single button.
                Form_Glowna.DataGridView_Skladka_M.Select()
                Form_Glowna.DataGridView_Skladka_M.Item(0, zaznacz_ID).Selected = True
                PrintLayout.SheetLayout.RefreshImpositionControls(True)
                SettingsExport.SettingsFileWriter.ShowMessageDialog(Resources2.StringTable.LookupText(104878), Messages.txtOstrzezenie, Resources2.StringTable.LookupText(10596), "", "", "!"c)
            End If
        End If
    End Sub

    Private Sub ShowDefaultIncompleteOrderDialog(sender As Object, e As EventArgs)
        Form_DomyslnaKolejnoscNiepelnych.ShowDialog()
    End Sub

    Private Sub CloseForm(sender As Object, e As EventArgs) Handles btn_Anuluj.Click
        Me.Close()
    End Sub

    Private Sub OnCutMarkThicknessChanged(sender As Object, e As EventArgs) Handles ZnacznikiCieciaGrubosc.ValueChanged
        ' The preview is redrawn only in "IMPOZYCJA_CTP" mode with SingleCutMode set and cut marks
        ' switched on. Otherwise a thickness change is just kept in the control.
        If SettingsExport.SettingsFileWriter.CurrentOpenMode = "IMPOZYCJA_CTP" And Imposition.ImpositionHelper.SingleCutMode = True And SB_KreatorDodajZnacznikiCiecia.Value = True Then
            Form_Glowna.rysuj_ctp()
        End If
    End Sub

    Private Sub OnCutMarkDistanceChanged(sender As Object, e As EventArgs) Handles ZnacznikiCieciaOdleglosc.ValueChanged
        ' Uses the same three conditions as the thickness handler, so distance and thickness
        ' changes update the preview in the same cases.
        If SettingsExport.SettingsFileWriter.CurrentOpenMode = "IMPOZYCJA_CTP" And Imposition.ImpositionHelper.SingleCutMode = True And SB_KreatorDodajZnacznikiCiecia.Value = True Then
            Form_Glowna.rysuj_ctp()
        End If
    End Sub

    Private Sub ToggleExecuteImpositionButtons(sender As Object, e As EventArgs) Handles SB_Ukryj.ValueChanged
        ' When SB_Ukryj is on, both execute-imposition buttons on the main form are hidden
        ' together. When it is off, both are shown again.
        If SB_Ukryj.Value = True Then
            Form_Glowna.ButtonX3_WykonajImpozycje_I.Visible = False
            Form_Glowna.ButtonX3_WykonajImpozycje_M.Visible = False
        Else
            Form_Glowna.ButtonX3_WykonajImpozycje_I.Visible = True
            Form_Glowna.ButtonX3_WykonajImpozycje_M.Visible = True
        End If
    End Sub
End Class
End Namespace
