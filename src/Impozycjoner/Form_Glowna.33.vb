' Switches the application between two saved settings sets, numbered 1 and 2, when ButtonX_CO is
' clicked. The handler flips My.Settings.Zestaw and reapplies the interface colour style for the
' newly active set. It then copies that set's numbered files over fixed working file names under
' SettingsFileWriter.BasePath and reloads every working file through the SettingsFileWriter
' loaders. Two flags, zmiana_kolorow and SettingsFileWriter.IsRegistered, are held True for the
' whole sequence. The four NUD_S*_i values are captured first and written back after the reload.
Imports Microsoft.Win32
Imports System.Security.Permissions
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.SuperGrid
Imports DevComponents.Tree
Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar.Rendering
Imports DevComponents.DotNetBar.Metro
Imports DevComponents.DotNetBar.Metro.ColorTables
Imports SettingsExport
Imports Resources2

Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' Runs as one fixed sequence: toggle the set, restyle, copy the set files, load them, restore
    ''' the four NUD values, clear the flags, then call rysuj_ctp. Loading depends on the copies
    ''' finishing first, because each loader reads the fixed working name that a copy has just
    ''' overwritten.
    ''' </summary>
    Private Sub SwitchColorSet(sender As Object, e As EventArgs) Handles ButtonX_CO.Click
        Me.Cursor = Cursors.WaitCursor

        ' Stays True until near the end of the handler. If any copy or load throws, the handler
        ' exits before the reset, so this flag stays True.
        zmiana_kolorow = True

        ' Set True before any file work and cleared only after every loader has run. As with
        ' zmiana_kolorow, an exception in between leaves it True.
        SettingsFileWriter.IsRegistered = True
        Dim spadLewy As Single
        Dim spadPrawy As Single
        Dim spadGorny As Single
        Dim spadDolny As Single

        ' The four NUD values are captured before the reload. Whatever the loaders below put into
        ' these controls is overwritten with these pre-switch values, so they carry across a set
        ' switch.
        spadLewy = NUD_Sl_i.Value
        spadPrawy = NUD_Sp_i.Value
        spadGorny = NUD_Sg_i.Value
        spadDolny = NUD_Sd_i.Value

        ' Only the value 2 leads to set 1. Any other stored value, including 1 or an out-of-range
        ' number, leads to set 2, so repeated clicks alternate between 1 and 2.
        If My.Settings.Zestaw = 2 Then
            My.Settings.Zestaw = 1
            ButtonX_CO.Checked = True
            ' The caption shows the label of the set that is not active. Switching to set 1
            ' displays Oznaczenie_Zestawu_2, and the Else branch does the reverse. The button is
            ' marked Checked in both branches.
            ButtonX_CO.Text = CStr(My.Settings.Oznaczenie_Zestawu_2)
        Else
            My.Settings.Zestaw = 2
            ButtonX_CO.Checked = True
            ButtonX_CO.Text = CStr(My.Settings.Oznaczenie_Zestawu_1)
        End If

        ' Cases 1 to 3 select the Metro style with a base colour of ColorBlack, ColorWhite or
        ' ColorSilver. The accent is Color1 or Color2, depending on the Zestaw value just chosen.
        ' Case 4 uses Office2007Black and sets no accent. Any other value changes no style, but
        ' ZamienKoloryInterfejsu still runs.
        Select Case My.Settings.KolorInterfejsu
            Case 1
                StyleManager.ChangeStyle(eStyle.Metro, Color.Empty)
                ' Zestaw is already 1 or 2 at this point, so exactly one of the two If blocks
                ' assigns MetroColorParameters.
                If My.Settings.Zestaw = 1 Then
                    GetStyleManager().MetroColorParameters = New MetroColorGeneratorParameters(ColorBlack, Color1)
                End If
                If My.Settings.Zestaw = 2 Then
                    GetStyleManager().MetroColorParameters = New MetroColorGeneratorParameters(ColorBlack, Color2)
                End If

            Case 2
                StyleManager.ChangeStyle(eStyle.Metro, Color.Empty)
                If My.Settings.Zestaw = 1 Then
                    GetStyleManager().MetroColorParameters = New MetroColorGeneratorParameters(ColorWhite, Color1)
                End If
                If My.Settings.Zestaw = 2 Then
                    GetStyleManager().MetroColorParameters = New MetroColorGeneratorParameters(ColorWhite, Color2)
                End If

            Case 3
                StyleManager.ChangeStyle(eStyle.Metro, Color.Empty)
                If My.Settings.Zestaw = 1 Then
                    GetStyleManager().MetroColorParameters = New MetroColorGeneratorParameters(ColorSilver, Color1)
                End If
                If My.Settings.Zestaw = 2 Then
                    GetStyleManager().MetroColorParameters = New MetroColorGeneratorParameters(ColorSilver, Color2)
                End If

            ' Case 4 does not read Zestaw, so switching sets under this style changes only the
            ' files and loaded settings, not the colours.
            Case 4
                StyleManager.ChangeStyle(eStyle.Office2007Black, Color.Empty)
        End Select

        ' Runs after the style manager has its new style, so it works against the colours selected
        ' above.
        ZamienKoloryInterfejsu()

        ' Each source path is BasePath, a per-file prefix, the set number and a common suffix.
        ' With Zestaw = 2, the file built from prefix 182552 plus "2" replaces the working file
        ' named by 182610. A missing source is skipped, and the working file keeps its previous
        ' contents, so the next load reads the old data. Copies overwrite because the third
        ' argument is True.
        If File.Exists(SettingsFileWriter.BasePath & StringTable.LookupText(182552) & My.Settings.Zestaw & StringTable.LookupText(182590)) Then
            File.Copy(SettingsFileWriter.BasePath & StringTable.LookupText(182552) & My.Settings.Zestaw & StringTable.LookupText(182590), SettingsFileWriter.BasePath & StringTable.LookupText(182610), True)
        End If
        If File.Exists(SettingsFileWriter.BasePath & StringTable.LookupText(182652) & My.Settings.Zestaw & StringTable.LookupText(182590)) Then
            File.Copy(SettingsFileWriter.BasePath & StringTable.LookupText(182652) & My.Settings.Zestaw & StringTable.LookupText(182590), SettingsFileWriter.BasePath & StringTable.LookupText(96526), True)
        End If
        If File.Exists(SettingsFileWriter.BasePath & StringTable.LookupText(182692) & My.Settings.Zestaw & StringTable.LookupText(182590)) Then
            File.Copy(SettingsFileWriter.BasePath & StringTable.LookupText(182692) & My.Settings.Zestaw & StringTable.LookupText(182590), SettingsFileWriter.BasePath & StringTable.LookupText(96158), True)
        End If
        If File.Exists(SettingsFileWriter.BasePath & StringTable.LookupText(182744) & My.Settings.Zestaw & StringTable.LookupText(182590)) Then
            File.Copy(SettingsFileWriter.BasePath & StringTable.LookupText(182744) & My.Settings.Zestaw & StringTable.LookupText(182590), SettingsFileWriter.BasePath & StringTable.LookupText(182796), True)
        End If
        If File.Exists(SettingsFileWriter.BasePath & StringTable.LookupText(182840) & My.Settings.Zestaw & StringTable.LookupText(182590)) Then
            File.Copy(SettingsFileWriter.BasePath & StringTable.LookupText(182840) & My.Settings.Zestaw & StringTable.LookupText(182590), SettingsFileWriter.BasePath & StringTable.LookupText(91564), True)
        End If
        If File.Exists(SettingsFileWriter.BasePath & StringTable.LookupText(182890) & My.Settings.Zestaw & StringTable.LookupText(182590)) Then
            File.Copy(SettingsFileWriter.BasePath & StringTable.LookupText(182890) & My.Settings.Zestaw & StringTable.LookupText(182590), SettingsFileWriter.BasePath & StringTable.LookupText(93176), True)
        End If
        If File.Exists(SettingsFileWriter.BasePath & StringTable.LookupText(182928) & My.Settings.Zestaw & StringTable.LookupText(182590)) Then
            File.Copy(SettingsFileWriter.BasePath & StringTable.LookupText(182928) & My.Settings.Zestaw & StringTable.LookupText(182590), SettingsFileWriter.BasePath & StringTable.LookupText(182974), True)
        End If
        If File.Exists(SettingsFileWriter.BasePath & StringTable.LookupText(183024) & My.Settings.Zestaw & StringTable.LookupText(182590)) Then
            File.Copy(SettingsFileWriter.BasePath & StringTable.LookupText(183024) & My.Settings.Zestaw & StringTable.LookupText(182590), SettingsFileWriter.BasePath & StringTable.LookupText(88440), True)
        End If
        If File.Exists(SettingsFileWriter.BasePath & StringTable.LookupText(183060) & My.Settings.Zestaw & StringTable.LookupText(182590)) Then
            File.Copy(SettingsFileWriter.BasePath & StringTable.LookupText(183060) & My.Settings.Zestaw & StringTable.LookupText(182590), SettingsFileWriter.BasePath & StringTable.LookupText(90570), True)
        End If
        If File.Exists(SettingsFileWriter.BasePath & StringTable.LookupText(183102) & My.Settings.Zestaw & StringTable.LookupText(182590)) Then
            File.Copy(SettingsFileWriter.BasePath & StringTable.LookupText(183102) & My.Settings.Zestaw & StringTable.LookupText(182590), SettingsFileWriter.BasePath & StringTable.LookupText(183144), True)
        End If
        If File.Exists(SettingsFileWriter.BasePath & StringTable.LookupText(183190) & My.Settings.Zestaw & StringTable.LookupText(182590)) Then
            File.Copy(SettingsFileWriter.BasePath & StringTable.LookupText(183190) & My.Settings.Zestaw & StringTable.LookupText(182590), SettingsFileWriter.BasePath & StringTable.LookupText(183232), True)
        End If
        If File.Exists(SettingsFileWriter.BasePath & StringTable.LookupText(183318) & My.Settings.Zestaw & StringTable.LookupText(182590)) Then
            File.Copy(SettingsFileWriter.BasePath & StringTable.LookupText(183318) & My.Settings.Zestaw & StringTable.LookupText(182590), SettingsFileWriter.BasePath & StringTable.LookupText(183356), True)
        End If
        If File.Exists(SettingsFileWriter.BasePath & StringTable.LookupText(183278) & My.Settings.Zestaw & StringTable.LookupText(182590)) Then
            ' Thirteen copies in all. Each destination name matches one of the thirteen loader
            ' calls below.
            File.Copy(SettingsFileWriter.BasePath & StringTable.LookupText(183278) & My.Settings.Zestaw & StringTable.LookupText(182590), SettingsFileWriter.BasePath & StringTable.LookupText(95004), True)
        End If

        ' The loaders run in an order different from the copies, and every one of them reads a
        ' working file name, never a set-numbered one.
        SettingsFileWriter.LoadNettoLabels(SettingsFileWriter.BasePath & StringTable.LookupText(182610))
        SettingsFileWriter.LoadBruttoLabels(SettingsFileWriter.BasePath & StringTable.LookupText(96526))
        SettingsFileWriter.LoadPaseryLabels(SettingsFileWriter.BasePath & StringTable.LookupText(96158))
        SettingsFileWriter.ImportSettingsFile(SettingsFileWriter.BasePath & StringTable.LookupText(91564))
        SettingsFileWriter.LoadStripSettings(SettingsFileWriter.BasePath & StringTable.LookupText(182796))
        SettingsFileWriter.LoadMarginSettings(SettingsFileWriter.BasePath & StringTable.LookupText(183144))
        SettingsFileWriter.LoadCropSettings(SettingsFileWriter.BasePath & StringTable.LookupText(183232))
        SettingsFileWriter.LoadFoldMarkers(SettingsFileWriter.BasePath & StringTable.LookupText(90570))
        SettingsFileWriter.LoadReductionMarkers(SettingsFileWriter.BasePath & StringTable.LookupText(93176))
        SettingsFileWriter.LoadSignatureOptions(SettingsFileWriter.BasePath & StringTable.LookupText(182974))
        SettingsFileWriter.LoadCropMarkers(SettingsFileWriter.BasePath & StringTable.LookupText(88440))
        ' Unlike the other loaders, this call passes an extra False argument.
        SettingsFileWriter.LoadSettings(SettingsFileWriter.BasePath & StringTable.LookupText(183356), False)
        SettingsFileWriter.LoadSetSettings(SettingsFileWriter.BasePath & StringTable.LookupText(95004))

        ' Assigning a Single back to the NUD converts it to Decimal. This replaces any values the
        ' loaders wrote into these controls.
        NUD_Sl_i.Value = spadLewy
        NUD_Sp_i.Value = spadPrawy
        NUD_Sg_i.Value = spadGorny
        NUD_Sd_i.Value = spadDolny

        ' Both flags are cleared before rysuj_ctp, so the final drawing call runs with
        ' zmiana_kolorow False.
        zmiana_kolorow = False

        SettingsFileWriter.IsRegistered = False
        rysuj_ctp()
        ' The cursor returns to default only on the normal path. An exception above leaves the
        ' wait cursor showing.
        Me.Cursor = Cursors.Default
    End Sub

End Class
End Namespace
