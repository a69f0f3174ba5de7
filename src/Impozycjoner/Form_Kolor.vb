' Lets the user pick either a process CMYK colour or a named spot colour with a tint, shows a
' preview, and writes the choice into shared ImpositionHelper fields. On Shown the form reads
' those fields into the C, M, Y and K spinners, the tint slider and the name combo. It then clicks
' the CMYK or the spot toggle, depending on ScanEnabled. Any spinner or slider change redraws the
' preview swatch through Pokaz_kolor. Spot colours live in SettingsFileWriter.ColorDefinitions as
' "C,M,Y,K" strings keyed by name; Zapisz and Usun edit that collection, persist it and rebind the
' combo.
Imports Imposition
Imports SettingsExport

Namespace Impozycjoner
Public Class Form_Kolor

#Region "Procedury ogólne"

    ''' <summary>
    ''' Turns ink percentages into an approximate RGB preview. Each ink is scaled by 2.55, and each
    ''' channel is 255 minus its complementary ink plus black, clamped at 0. For example, C=20 and
    ''' K=30 give 51+76.5=127.5, so red is about 127.5 before assignment. C=60 and K=50 give 280.5,
    ''' which is not below 255, so red is 0. The tint sets alpha as Tinta*2.5, so a 100% tint gives
    ''' 250 and 0% gives a fully transparent swatch.
    ''' </summary>
    Public Sub Pokaz_kolor(ByVal Tinta As Integer, ByVal C As Integer, ByVal M As Integer, ByVal Y As Integer, ByVal K As Integer)

        If C * (2.55) + K * (2.55) < 255 Then ImpositionHelper.PreviewRed = 255 - (C * (2.55) + K * (2.55)) Else ImpositionHelper.PreviewRed = 0
        If M * (2.55) + K * (2.55) < 255 Then ImpositionHelper.PreviewGreen = 255 - (M * (2.55) + K * (2.55)) Else ImpositionHelper.PreviewGreen = 0
        If Y * (2.55) + K * (2.55) < 255 Then ImpositionHelper.PreviewBlue = 255 - (Y * (2.55) + K * (2.55)) Else ImpositionHelper.PreviewBlue = 0

        lbl_Kolor.BackColor = Color.FromArgb((Tinta * 2.5), ImpositionHelper.PreviewRed, ImpositionHelper.PreviewGreen, ImpositionHelper.PreviewBlue)

    End Sub

#End Region

#Region "procedury kontrolek"

    ''' <summary>
    ''' Each ink handler copies its spinner into the matching progress bar and redraws the preview.
    ''' These handlers also fire whenever code sets a spinner, so loading four values redraws four
    ''' times.
    ''' </summary>
    Private Sub nudC_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudC.ValueChanged
        ProgressBar_Cyan.Value = nudC.Value()
        Pokaz_kolor(SliderTinta.Value, nudC.Value, nudM.Value, nudY.Value, nudK.Value)
    End Sub
    Private Sub nudM_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudM.ValueChanged
        ProgressBar_Magenta.Value = nudM.Value()
        Pokaz_kolor(SliderTinta.Value, nudC.Value, nudM.Value, nudY.Value, nudK.Value)
    End Sub
    Private Sub nudY_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudY.ValueChanged
        ProgressBar_Yellow.Value = nudY.Value()
        Pokaz_kolor(SliderTinta.Value, nudC.Value, nudM.Value, nudY.Value, nudK.Value)
    End Sub
    Private Sub nudK_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudK.ValueChanged
        ProgressBar_Black.Value = nudK.Value()
        Pokaz_kolor(SliderTinta.Value, nudC.Value, nudM.Value, nudY.Value, nudK.Value)
    End Sub
    ''' <summary>
    ''' Commits the dialog. Process mode stores the label "Color 3030", ScanEnabled False and
    ''' ScanByteCode 100. Spot mode refuses an empty name or that same label, shows an error and
    ''' keeps the form open; otherwise it stores the name, ScanEnabled True and the slider tint. If
    ''' neither toggle is checked, only the ink values below are written.
    ''' </summary>
    Private Sub ButtonOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonOK.Click

        If ButtonX_ColorCMYK.Checked = True Then
            ImpositionHelper.ScanLabel = "Color 3030"
            ImpositionHelper.ScanEnabled = False
            ImpositionHelper.ScanByteCode = 100
        End If

        If ButtonX_ColorSpot.Checked = True Then
            If ComboBoxEx1.Text = "" Or ComboBoxEx1.Text = "Color 3030" Then
                SettingsFileWriter.ShowMessageDialog(Messages.txtBledna_nazwa_koloru, Messages.txtBlad, "OK", "", "", "!"c)
                ComboBoxEx1.Focus()
                Exit Sub
            Else
                ImpositionHelper.ScanLabel = ComboBoxEx1.Text
                ImpositionHelper.ScanEnabled = True
                ImpositionHelper.ScanByteCode = CByte(SliderTinta.Value)
            End If
        End If

        ' Spinners map to ScanCountA, C, D, B in the order C, M, Y, K. Form_Kolor_Shown and both
        ' toggle handlers read back with the same mapping, so change them all together.
        ImpositionHelper.ScanCountA = nudC.Value
        ImpositionHelper.ScanCountC = nudM.Value
        ImpositionHelper.ScanCountD = nudY.Value
        ImpositionHelper.ScanCountB = nudK.Value

        Me.DialogResult = MsgBoxResult.Ok
        Me.Close()

    End Sub
    Private Sub ButtonAnuluj_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonAnuluj.Click
        'anulowanie zmian
        Me.DialogResult = MsgBoxResult.Cancel
        Me.Close()
    End Sub
    Private Sub ComboBoxEx1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBoxEx1.SelectedIndexChanged

        ' Picking a name loads its inks only when OutputIsPdf is True; otherwise only the combo
        ' text changes. "Overprint" locks the ink grid and the save and delete buttons.
        If ImpositionHelper.OutputIsPdf = True Then

            If ComboBoxEx1.Text = "Overprint" Then
                TableLayoutPanel1.Enabled = False
                ButtonX_Zapisz.Enabled = False
                ButtonX_Usun.Enabled = False
            Else
                TableLayoutPanel1.Enabled = True
                ButtonX_Zapisz.Enabled = True
                ButtonX_Usun.Enabled = True
            End If

            ' The stored value is split on commas into C, M, Y, K, so "0,100,100,10" fills 0, 100,
            ' 100 and 10. Each part passes through CInt, so a malformed entry throws here.
            Dim tabBarwa() As String = Split(SettingsFileWriter.ColorDefinitions(ComboBoxEx1.Text).ToString, ",")

            'wyswietl dane
            nudC.Value = CInt(tabBarwa(0))
            nudM.Value = CInt(tabBarwa(1))
            nudY.Value = CInt(tabBarwa(2))
            nudK.Value = CInt(tabBarwa(3))

        End If

    End Sub
    ''' <summary>
    ''' Removes the shown name, persists the collection, then rebinds the combo so the list shows
    ''' only the remaining keys.
    ''' </summary>
    Private Sub ButtonX_Usun_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonX_Usun.Click
        'usun kolor

        SettingsFileWriter.ColorDefinitions.Remove(ComboBoxEx1.Text)
        SettingsFileWriter.SaveColorDefinitions()

        ComboBoxEx1.DataSource = New BindingSource(SettingsFileWriter.ColorDefinitions, Nothing)
        ComboBoxEx1.DisplayMember = "Key"

        ComboBoxEx1.Refresh()

    End Sub
    ''' <summary>
    ''' Saves the spinner values under the typed name and rejects the same names as ButtonOK.
    ''' Removing before adding turns the save into an overwrite when the name already exists.
    ''' </summary>
    Private Sub ButtonX_Zapisz_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonX_Zapisz.Click

        If ComboBoxEx1.Text = "" Or ComboBoxEx1.Text = "Color 3030" Then
            SettingsFileWriter.ShowMessageDialog(Messages.txtBledna_nazwa_koloru, Messages.txtBlad, "OK", "", "", "!"c)
            ComboBoxEx1.Focus()
            Exit Sub
        End If

        ' The name is kept because rebinding the DataSource changes the combo text; the last line
        ' puts it back.
        Dim nazwa As String = ComboBoxEx1.Text

        'usun kolor
        SettingsFileWriter.ColorDefinitions.Remove(ComboBoxEx1.Text)

        'zapisz nowy kolor
        SettingsFileWriter.ColorDefinitions.Add(ComboBoxEx1.Text, CStr(nudC.Value) & "," & CStr(nudM.Value) & "," & CStr(nudY.Value) & "," & CStr(nudK.Value))

        'odswiez pozycje powiazane
        ComboBoxEx1.DataSource = New BindingSource(SettingsFileWriter.ColorDefinitions, Nothing)

        ComboBoxEx1.DisplayMember = "Key"
        ComboBoxEx1.Refresh()

        SettingsFileWriter.SaveColorDefinitions()

        ComboBoxEx1.Text = nazwa

    End Sub
    ''' <summary>
    ''' Starts a new colour with every ink at 50 and an empty name, and unlocks editing even after
    ''' "Overprint" locked it.
    ''' </summary>
    Private Sub ButtonX_Nowy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonX_Nowy.Click
        'nowy kolor
        ComboBoxEx1.Text = ""

        nudC.Value = 50
        nudM.Value = 50
        nudY.Value = 50
        nudK.Value = 50

        TableLayoutPanel1.Enabled = True

        ComboBoxEx1.Focus()

        ButtonX_Usun.Enabled = True
        ButtonX_Zapisz.Enabled = True
    End Sub
    ''' <summary>
    ''' Switches to spot mode. With no earlier spot label ("Color 3030", empty or Nothing), it binds
    ''' the saved colours and selects index 0, so the collection needs at least one entry, then
    ''' loads that colour's inks. Otherwise it restores the stored label, inks and tint; for
    ''' "Overprint" the stored inks are first forced to 100 and editing is locked.
    ''' </summary>
    Private Sub ButtonX_ColorSpot_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonX_ColorSpot.Click

        ButtonX_ColorSpot.Checked = True
        ButtonX_ColorCMYK.Checked = False

        TableLayoutPanel4.Enabled = True
        TableLayoutPanel1.Enabled = True

        If ImpositionHelper.ScanLabel = "Color 3030" Or ImpositionHelper.ScanLabel = "" Or ImpositionHelper.ScanLabel Is Nothing Then
            ComboBoxEx1.DataSource = New BindingSource(SettingsFileWriter.ColorDefinitions, Nothing)
            ComboBoxEx1.DisplayMember = "Key"

            ComboBoxEx1.SelectedIndex = 0

            ComboBoxEx1.Refresh()

            Dim tabBarwa() As String = Split(SettingsFileWriter.ColorDefinitions(ComboBoxEx1.Text).ToString, ",")

            'wyswietl dane
            nudC.Value = CInt(tabBarwa(0))
            nudM.Value = CInt(tabBarwa(1))
            nudY.Value = CInt(tabBarwa(2))
            nudK.Value = CInt(tabBarwa(3))

            SliderTinta.Enabled = True
            Exit Sub

        End If

        If ImpositionHelper.ScanLabel = "Overprint" Then
            ImpositionHelper.ScanCountA = 100
            ImpositionHelper.ScanCountC = 100
            ImpositionHelper.ScanCountD = 100
            ImpositionHelper.ScanCountB = 100

            TableLayoutPanel1.Enabled = False
            ButtonX_Zapisz.Enabled = False
            ButtonX_Usun.Enabled = False
        Else
            TableLayoutPanel1.Enabled = True
            ButtonX_Zapisz.Enabled = True
            ButtonX_Usun.Enabled = True
        End If

        ComboBoxEx1.Text = ImpositionHelper.ScanLabel

        If ImpositionHelper.ScanLabel = "" Then
            ComboBoxEx1.Text = ""
        End If

        nudC.Value = ImpositionHelper.ScanCountA
        nudM.Value = ImpositionHelper.ScanCountC
        nudY.Value = ImpositionHelper.ScanCountD
        nudK.Value = ImpositionHelper.ScanCountB

        SliderTinta.Value = ImpositionHelper.ScanByteCode
        SliderTinta.Enabled = True

    End Sub
    ''' <summary>
    ''' Switches to process mode: the slider goes to 100 and is disabled, the spot panel is
    ''' disabled, the name is cleared and the stored inks are loaded. Setting the slider runs
    ''' SliderTinta_ValueChanged, which writes ScanByteCode when the value changes.
    ''' </summary>
    Private Sub ButtonX_ColorCMYK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonX_ColorCMYK.Click

        SliderTinta.Value = 100

        ButtonX_ColorSpot.Checked = False
        ButtonX_ColorCMYK.Checked = True

        TableLayoutPanel4.Enabled = False
        TableLayoutPanel1.Enabled = True

        nudC.Value = ImpositionHelper.ScanCountA
        nudM.Value = ImpositionHelper.ScanCountC
        nudY.Value = ImpositionHelper.ScanCountD
        nudK.Value = ImpositionHelper.ScanCountB

        SliderTinta.Enabled = False
        ComboBoxEx1.Text = ""

    End Sub

#End Region

#Region "Procedury formatki"

    ''' <summary>
    ''' Applies the shared theme first, then gives the three list buttons a flat, transparent,
    ''' unchecked look.
    ''' </summary>
    Private Sub Form_Kolor_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        SettingsFileWriter.ApplyTheme(Me)

        ButtonX_Zapisz.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        ButtonX_Usun.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        ButtonX_Nowy.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat

        ButtonX_Zapisz.BackColor = Color.Transparent
        ButtonX_Usun.BackColor = Color.Transparent
        ButtonX_Nowy.BackColor = Color.Transparent

        ButtonX_Zapisz.Checked = False
        ButtonX_Usun.Checked = False
        ButtonX_Nowy.Checked = False

        TLP.BackColor = Color.White

    End Sub
    ''' <summary>
    ''' Loads the stored state into the controls before choosing a mode, then hands off to a toggle
    ''' handler that may reload them. The label is set again after the spot click because that
    ''' handler can select the first saved colour instead. The final Pokaz_kolor call draws the
    ''' swatch even when no value changed.
    ''' </summary>
    Private Sub Form_Kolor_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown

        nudC.Focus()

        nudC.Value = ImpositionHelper.ScanCountA
        nudM.Value = ImpositionHelper.ScanCountC
        nudY.Value = ImpositionHelper.ScanCountD
        nudK.Value = ImpositionHelper.ScanCountB

        SliderTinta.Value = ImpositionHelper.ScanByteCode

        ComboBoxEx1.Text = ImpositionHelper.ScanLabel

        'Kolor z bazy
        If ImpositionHelper.ScanEnabled = False Then
            ButtonX_ColorCMYK.PerformClick()
        End If

        If ImpositionHelper.ScanEnabled = True Then
            ButtonX_ColorSpot.PerformClick()
            ComboBoxEx1.Text = ImpositionHelper.ScanLabel
        End If

        Pokaz_kolor(SliderTinta.Value, nudC.Value, nudM.Value, nudY.Value, nudK.Value)

        ButtonOK.Focus()

    End Sub
    ''' <summary>
    ''' Shows the translated tint caption, such as "&lt;text&gt;: 40 %", and writes the tint
    ''' straight into ScanByteCode. A moved slider therefore keeps its value there even if the
    ''' dialog is cancelled.
    ''' </summary>
    Private Sub SliderTinta_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SliderTinta.ValueChanged

        SliderTinta.Text = Messages.txtOdcien & ": " & SliderTinta.Value & " %"

        ImpositionHelper.ScanByteCode = CByte(SliderTinta.Value)

        Pokaz_kolor(SliderTinta.Value, nudC.Value, nudM.Value, nudY.Value, nudK.Value)

    End Sub

#End Region

End Class
End Namespace
