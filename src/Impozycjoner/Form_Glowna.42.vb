' Handles mouse-up on a row of ribbon buttons, each tied to one mark type's settings form held in
' My.Forms. A left click opens that form through SettingsFileWriter.ShowFormDialog, with this form
' as owner, then copies the form's sb_ switch value onto the button's Checked state. A right click
' skips the dialog: it flips the switch, saves through that type's own SettingsFileWriter save
' method with My.Settings.Zestaw and False, and syncs the button. The Netto, Brutto, Pasery, Opis,
' Paski, Marginesy and Wycinka handlers then call RecalculateLayout, while Crop, Falcowanie,
' Redukcja and Sygnatura skip it. Each branch ends by returning focus to tabela.
Imports DevComponents.DotNetBar
Imports SettingsExport
Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm
#Region "Zmienne ogólne"
    ''' <summary>
    ''' MouseUp is used rather than Click because the handler needs e.Button to tell left from
    ''' right. The two Ifs are separate, but a release carries one button, so at most one branch
    ''' runs. Middle and other buttons do nothing.
    ''' </summary>
    Private Sub NettoMarkClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonX_ZnacznikiNetto.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' The Checked sync and layout step below only run once ShowFormDialog returns, so they
            ' see whatever sb_NETTO ended up as after the user's edits.
            SettingsFileWriter.ShowFormDialog(My.Forms.Znaczniki_Netto, Me)
            ' Checked is read back from the form's switch rather than kept separately, so the
            ' button and the form cannot disagree after the dialog.
            ButtonX_ZnacznikiNetto.Checked = My.Forms.Znaczniki_Netto.sb_NETTO.Value
            ' The Netto switch affects layout, so RecalculateLayout runs after both a dialog edit
            ' and a quick toggle.
            SettingsFileWriter.RecalculateLayout()
            ' Focus goes back to tabela so keyboard input lands on the table rather than on the
            ' ribbon button.
            tabela.Focus()
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' The quick toggle writes to the same My.Forms default instance the dialog shows. A
            ' later left click therefore opens with the toggled value already set. For example, if
            ' sb_NETTO is True, a right click sets it to False, saves, and unchecks the button.
            My.Forms.Znaczniki_Netto.sb_NETTO.Value = Not My.Forms.Znaczniki_Netto.sb_NETTO.Value
            ' The switch is flipped before this call and the button is synced after it. Each mark
            ' type has its own save method, and swapping one for another would store the toggle
            ' under the wrong mark.
            SettingsFileWriter.SaveNettoSettings(My.Settings.Zestaw, False)
            ButtonX_ZnacznikiNetto.Checked = My.Forms.Znaczniki_Netto.sb_NETTO.Value
            SettingsFileWriter.RecalculateLayout()
            tabela.Focus()
        End If
    End Sub
    ''' <summary>
    ''' This follows the same left/right pattern, but neither branch calls RecalculateLayout.
    ''' Toggling crop marks only changes the button state and the saved settings.
    ''' </summary>
    Private Sub CropMarkClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonX_ZnacznikiCrop.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            SettingsFileWriter.ShowFormDialog(My.Forms.Znaczniki_Crop, Me)
            ButtonX_ZnacznikiCrop.Checked = My.Forms.Znaczniki_Crop.sb_CROP.Value
            tabela.Focus()
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
            My.Forms.Znaczniki_Crop.sb_CROP.Value = Not My.Forms.Znaczniki_Crop.sb_CROP.Value
            ' Crop settings are saved with the current Zestaw value, the same argument every
            ' right-click branch in this region passes.
            SettingsFileWriter.SaveCropSettingsFile(My.Settings.Zestaw, False)
            ButtonX_ZnacznikiCrop.Checked = My.Forms.Znaczniki_Crop.sb_CROP.Value
            tabela.Focus()
        End If
    End Sub

    ''' <summary>
    ''' This follows the same pattern as the Netto handler, paired with the Znaczniki_Brutto form,
    ''' its sb_BRUTTO switch and SaveBruttoSettings.
    ''' </summary>
    Private Sub BruttoMarkClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonX_ZnacznikiBrutto.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            SettingsFileWriter.ShowFormDialog(My.Forms.Znaczniki_Brutto, Me)
            ButtonX_ZnacznikiBrutto.Checked = My.Forms.Znaczniki_Brutto.sb_BRUTTO.Value
            SettingsFileWriter.RecalculateLayout()
            tabela.Focus()
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
            My.Forms.Znaczniki_Brutto.sb_BRUTTO.Value = Not My.Forms.Znaczniki_Brutto.sb_BRUTTO.Value
            SettingsFileWriter.SaveBruttoSettings(My.Settings.Zestaw, False)
            ButtonX_ZnacznikiBrutto.Checked = My.Forms.Znaczniki_Brutto.sb_BRUTTO.Value
            SettingsFileWriter.RecalculateLayout()
            tabela.Focus()
        End If
    End Sub

    ''' <summary>
    ''' This pairs the Pasery form and sb_PASERY with SavePaserySettings, and recalculates layout in
    ''' both branches.
    ''' </summary>
    Private Sub PaseryMarkClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonX_ZnacznikiPasery.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            SettingsFileWriter.ShowFormDialog(My.Forms.Znaczniki_Pasery, Me)
            ButtonX_ZnacznikiPasery.Checked = My.Forms.Znaczniki_Pasery.sb_PASERY.Value
            SettingsFileWriter.RecalculateLayout()
            tabela.Focus()
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
            My.Forms.Znaczniki_Pasery.sb_PASERY.Value = Not My.Forms.Znaczniki_Pasery.sb_PASERY.Value
            SettingsFileWriter.SavePaserySettings(My.Settings.Zestaw, False)
            ButtonX_ZnacznikiPasery.Checked = My.Forms.Znaczniki_Pasery.sb_PASERY.Value
            SettingsFileWriter.RecalculateLayout()
            tabela.Focus()
        End If
    End Sub
    ''' <summary>
    ''' The Opis toggle is saved through SaveSettings, the general-named save method, rather than a
    ''' type-specific one.
    ''' </summary>
    Private Sub OpisMarkClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonX_ZnacznikiOpis.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            SettingsFileWriter.ShowFormDialog(My.Forms.Znaczniki_Opis, Me)
            ButtonX_ZnacznikiOpis.Checked = My.Forms.Znaczniki_Opis.sb_OPIS.Value
            SettingsFileWriter.RecalculateLayout()
            tabela.Focus()
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
            My.Forms.Znaczniki_Opis.sb_OPIS.Value = Not My.Forms.Znaczniki_Opis.sb_OPIS.Value
            SettingsFileWriter.SaveSettings(My.Settings.Zestaw, False)
            ButtonX_ZnacznikiOpis.Checked = My.Forms.Znaczniki_Opis.sb_OPIS.Value
            SettingsFileWriter.RecalculateLayout()
            tabela.Focus()
        End If
    End Sub
    ''' <summary>
    ''' This pairs the Paski form and sb_PASKI with SaveNumberedSettingsFile, and recalculates
    ''' layout after either branch.
    ''' </summary>
    Private Sub PaskiMarkClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonX_ZnacznikiPaski.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            SettingsFileWriter.ShowFormDialog(My.Forms.Znaczniki_Paski, Me)
            ButtonX_ZnacznikiPaski.Checked = My.Forms.Znaczniki_Paski.sb_PASKI.Value
            SettingsFileWriter.RecalculateLayout()
            tabela.Focus()
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
            My.Forms.Znaczniki_Paski.sb_PASKI.Value = Not My.Forms.Znaczniki_Paski.sb_PASKI.Value
            SettingsFileWriter.SaveNumberedSettingsFile(My.Settings.Zestaw, False)
            ButtonX_ZnacznikiPaski.Checked = My.Forms.Znaczniki_Paski.sb_PASKI.Value
            SettingsFileWriter.RecalculateLayout()
            tabela.Focus()
        End If
    End Sub
    ''' <summary>
    ''' This pairs the Marginesy form and sb_MARGINESY with SaveMarginSettings, and recalculates
    ''' layout after either branch.
    ''' </summary>
    Private Sub MarginesyMarkClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonX_ZnacznikiMarginesy.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            SettingsFileWriter.ShowFormDialog(My.Forms.Znaczniki_Marginesy, Me)
            ButtonX_ZnacznikiMarginesy.Checked = My.Forms.Znaczniki_Marginesy.sb_MARGINESY.Value
            SettingsFileWriter.RecalculateLayout()
            tabela.Focus()
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
            My.Forms.Znaczniki_Marginesy.sb_MARGINESY.Value = Not My.Forms.Znaczniki_Marginesy.sb_MARGINESY.Value
            SettingsFileWriter.SaveMarginSettings(My.Settings.Zestaw, False)
            ButtonX_ZnacznikiMarginesy.Checked = My.Forms.Znaczniki_Marginesy.sb_MARGINESY.Value
            SettingsFileWriter.RecalculateLayout()
            tabela.Focus()
        End If
    End Sub

    ''' <summary>
    ''' This pairs the Wycinka form and sb_WYCINKA with SaveSettings3, and recalculates layout after
    ''' either branch.
    ''' </summary>
    Private Sub WycinkaMarkClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonX_ZnacznikiWycinka.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            SettingsFileWriter.ShowFormDialog(My.Forms.Znaczniki_Wycinka, Me)
            ButtonX_ZnacznikiWycinka.Checked = My.Forms.Znaczniki_Wycinka.sb_WYCINKA.Value
            SettingsFileWriter.RecalculateLayout()
            tabela.Focus()
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
            My.Forms.Znaczniki_Wycinka.sb_WYCINKA.Value = Not My.Forms.Znaczniki_Wycinka.sb_WYCINKA.Value
            SettingsFileWriter.SaveSettings3(My.Settings.Zestaw, False)
            ButtonX_ZnacznikiWycinka.Checked = My.Forms.Znaczniki_Wycinka.sb_WYCINKA.Value
            SettingsFileWriter.RecalculateLayout()
            tabela.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Like the Crop handler, this has no RecalculateLayout call in either branch, so a folding
    ''' toggle leaves the layout as it was.
    ''' </summary>
    Private Sub FalcowanieMarkClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonX_ZnacznikiFalcowanie.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            SettingsFileWriter.ShowFormDialog(My.Forms.Znaczniki_Falcowanie, Me)
            ButtonX_ZnacznikiFalcowanie.Checked = My.Forms.Znaczniki_Falcowanie.sb_FALCOWANIE.Value
            tabela.Focus()
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
            My.Forms.Znaczniki_Falcowanie.sb_FALCOWANIE.Value = Not My.Forms.Znaczniki_Falcowanie.sb_FALCOWANIE.Value
            ' Folding settings go through SaveFoldingSettingsFile. The left-click branch has no
            ' explicit save here, so any saving from the dialog has to happen inside
            ' ShowFormDialog or the form.
            SettingsFileWriter.SaveFoldingSettingsFile(My.Settings.Zestaw, False)
            ButtonX_ZnacznikiFalcowanie.Checked = My.Forms.Znaczniki_Falcowanie.sb_FALCOWANIE.Value
            tabela.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Like Crop and Falcowanie, neither branch recalculates layout. Only the button state and the
    ''' reduction settings change.
    ''' </summary>
    Private Sub RedukcjaMarkClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonX_ZnacznikiRedukcja.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            SettingsFileWriter.ShowFormDialog(My.Forms.Znaczniki_Redukcja, Me)
            ButtonX_ZnacznikiRedukcja.Checked = My.Forms.Znaczniki_Redukcja.sb_REDUKCJA.Value
            tabela.Focus()
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
            My.Forms.Znaczniki_Redukcja.sb_REDUKCJA.Value = Not My.Forms.Znaczniki_Redukcja.sb_REDUKCJA.Value
            SettingsFileWriter.SaveReductionSettingsFile(My.Settings.Zestaw, False)
            ButtonX_ZnacznikiRedukcja.Checked = My.Forms.Znaczniki_Redukcja.sb_REDUKCJA.Value
            tabela.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The button is ButtonX_ZnacznikiSygnaturaG, while the form is Znaczniki_Sygnatura. Its
    ''' right-click save goes through SaveOtherMarkSettings, and there is no layout step.
    ''' </summary>
    Private Sub SygnaturaMarkClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonX_ZnacznikiSygnaturaG.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            SettingsFileWriter.ShowFormDialog(My.Forms.Znaczniki_Sygnatura, Me)
            ButtonX_ZnacznikiSygnaturaG.Checked = My.Forms.Znaczniki_Sygnatura.sb_SYGNATURA.Value
            tabela.Focus()
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
            My.Forms.Znaczniki_Sygnatura.sb_SYGNATURA.Value = Not My.Forms.Znaczniki_Sygnatura.sb_SYGNATURA.Value
            SettingsFileWriter.SaveOtherMarkSettings(My.Settings.Zestaw, False)
            ButtonX_ZnacznikiSygnaturaG.Checked = My.Forms.Znaczniki_Sygnatura.sb_SYGNATURA.Value
            tabela.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Only the left button does anything here. It opens the MenuOpcjeiUstawienia popup instead of
    ''' a settings form, and it neither touches a switch nor moves focus to tabela.
    ''' </summary>
    Private Sub SettingsMenuClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonX_ZnacznikiOpcje.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' MousePosition is the cursor's screen position at the time the handler runs, so the
            ' popup appears where the user released the button.
            MenuOpcjeiUstawienia.Popup(MousePosition)
        End If
    End Sub

#End Region
End Class
End Namespace
