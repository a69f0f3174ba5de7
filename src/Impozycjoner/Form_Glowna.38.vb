' Two ribbon commands on the main form. One adds a half turn to three rotation values of each page
' in the selected row and sheet side, keeps them below 360, optionally copies them to every sheet
' column, then recalculates and redraws. The other switches the interface colour scheme, records
' it in settings, and re-runs the layout routine for the current open mode before renumbering,
' saving and repainting. Both work on shared ImpositionHelper state and on the form's selected row
' and page.
Imports DevComponents.DotNetBar
Imports Imposition

Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits Office2007RibbonForm
    ' The two open modes (the values Form_Glowna.25.vb stores in CurrentOpenMode).
    Private ReadOnly Tekst_MLDP As String = Resources2.StringTable.LookupText(104850)
    Private ReadOnly Tekst_M As String = Resources2.StringTable.LookupText(96570)

    ''' <summary>
    ''' The loop counter is the shared ImpositionHelper.PageIndexB field, so once the loop finishes
    ''' it holds UsageRows + 1 for any code that reads it later.
    ''' </summary>
    Private Sub ShiftRotationsByHalfTurn(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item_Plus180Rzad.Click

        For ImpositionHelper.PageIndexB = 1 To ImpositionHelper.UsageRows
            ImpositionHelper.CutPlacementE(ImpositionHelper.PageIndexB, wybrany_wiersz, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = ImpositionHelper.CutPlacementE(ImpositionHelper.PageIndexB, wybrany_wiersz, ImpositionHelper.ActiveSheetColumn, wybrana_strona) + 180
            ImpositionHelper.CutPlacementF(ImpositionHelper.PageIndexB, wybrany_wiersz, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = ImpositionHelper.CutPlacementF(ImpositionHelper.PageIndexB, wybrany_wiersz, ImpositionHelper.ActiveSheetColumn, wybrana_strona) + 180
            ImpositionHelper.CutPlacementA(ImpositionHelper.PageIndexB, wybrany_wiersz, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = ImpositionHelper.CutPlacementA(ImpositionHelper.PageIndexB, wybrany_wiersz, ImpositionHelper.ActiveSheetColumn, wybrana_strona) + 180
            ' A single subtraction wraps correctly only if the angle started in 0 to 359: 270
            ' becomes 450 and then 90, while 90 becomes 270 and stays.
            If ImpositionHelper.CutPlacementE(ImpositionHelper.PageIndexB, wybrany_wiersz, ImpositionHelper.ActiveSheetColumn, wybrana_strona) >= 360 Then
                ImpositionHelper.CutPlacementE(ImpositionHelper.PageIndexB, wybrany_wiersz, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = ImpositionHelper.CutPlacementE(ImpositionHelper.PageIndexB, wybrany_wiersz, ImpositionHelper.ActiveSheetColumn, wybrana_strona) - 360
            End If
            If ImpositionHelper.CutPlacementF(ImpositionHelper.PageIndexB, wybrany_wiersz, ImpositionHelper.ActiveSheetColumn, wybrana_strona) >= 360 Then
                ImpositionHelper.CutPlacementF(ImpositionHelper.PageIndexB, wybrany_wiersz, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = ImpositionHelper.CutPlacementF(ImpositionHelper.PageIndexB, wybrany_wiersz, ImpositionHelper.ActiveSheetColumn, wybrana_strona) - 360
            End If
            If ImpositionHelper.CutPlacementA(ImpositionHelper.PageIndexB, wybrany_wiersz, ImpositionHelper.ActiveSheetColumn, wybrana_strona) >= 360 Then
                ImpositionHelper.CutPlacementA(ImpositionHelper.PageIndexB, wybrany_wiersz, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = ImpositionHelper.CutPlacementA(ImpositionHelper.PageIndexB, wybrany_wiersz, ImpositionHelper.ActiveSheetColumn, wybrana_strona) - 360
            End If

            ' With the option off, the new angles of the active column are copied to columns 1
            ' through DGW_Arkusze.ColumnCount, so every sheet gets this row's rotation. With it
            ' on, only the active column changes. The copy runs per page, after that page's wrap.
            If Form_Opcje.SB_DodakowyObrot.Value = False Then

                For ImpositionHelper.PageIndexA = 1 To DGW_Arkusze.ColumnCount
                    ImpositionHelper.CutPlacementE(ImpositionHelper.PageIndexB, wybrany_wiersz, ImpositionHelper.PageIndexA, wybrana_strona) = ImpositionHelper.CutPlacementE(ImpositionHelper.PageIndexB, wybrany_wiersz, ImpositionHelper.ActiveSheetColumn, wybrana_strona)
                    ImpositionHelper.CutPlacementF(ImpositionHelper.PageIndexB, wybrany_wiersz, ImpositionHelper.PageIndexA, wybrana_strona) = ImpositionHelper.CutPlacementF(ImpositionHelper.PageIndexB, wybrany_wiersz, ImpositionHelper.ActiveSheetColumn, wybrana_strona)
                    ImpositionHelper.CutPlacementA(ImpositionHelper.PageIndexB, wybrany_wiersz, ImpositionHelper.PageIndexA, wybrana_strona) = ImpositionHelper.CutPlacementA(ImpositionHelper.PageIndexB, wybrany_wiersz, ImpositionHelper.ActiveSheetColumn, wybrana_strona)
                Next
            End If

        Next

        ' The summary is recalculated before rysuj_ctp, so the drawing uses the updated rotations.
        Podsumuj_skladke_I_KreatorFalse()
        rysuj_ctp()
    End Sub

    Private Sub ChangeInterfaceColor(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonBialy2014.Click, buttonCzarny2014.Click, buttonSzary2014.Click, buttonCzarny2012.Click


        ' sender is an Object, so sender.Name and sender.Checked are late-bound. This works
        ' because only the four scheme buttons are wired to this handler.
        Select Case sender.Name

            Case "buttonCzarny2014"
                ' KolorInterfejsu stores 1 to 4, one code per button. Zestaw picks the accent
                ' colour, Color1 or Color2. Any other Zestaw value leaves the Metro colour
                ' parameters as ChangeStyle set them.
                My.Settings.KolorInterfejsu = 1
                StyleManager.ChangeStyle(eStyle.Metro, Color.Empty)

                If My.Settings.Zestaw = 1 Then GetStyleManager().MetroColorParameters = New DevComponents.DotNetBar.Metro.ColorTables.MetroColorGeneratorParameters(ColorBlack, Color1)
                If My.Settings.Zestaw = 2 Then GetStyleManager().MetroColorParameters = New DevComponents.DotNetBar.Metro.ColorTables.MetroColorGeneratorParameters(ColorBlack, Color2)

            Case "buttonBialy2014"
                My.Settings.KolorInterfejsu = 2
                StyleManager.ChangeStyle(eStyle.Metro, Color.Empty)

                If My.Settings.Zestaw = 1 Then GetStyleManager().MetroColorParameters = New DevComponents.DotNetBar.Metro.ColorTables.MetroColorGeneratorParameters(ColorWhite, Color1)
                If My.Settings.Zestaw = 2 Then GetStyleManager().MetroColorParameters = New DevComponents.DotNetBar.Metro.ColorTables.MetroColorGeneratorParameters(ColorWhite, Color2)

            Case "buttonSzary2014"
                My.Settings.KolorInterfejsu = 3
                StyleManager.ChangeStyle(eStyle.Metro, Color.Empty)

                If My.Settings.Zestaw = 1 Then GetStyleManager().MetroColorParameters = New DevComponents.DotNetBar.Metro.ColorTables.MetroColorGeneratorParameters(ColorSilver, Color1)
                If My.Settings.Zestaw = 2 Then GetStyleManager().MetroColorParameters = New DevComponents.DotNetBar.Metro.ColorTables.MetroColorGeneratorParameters(ColorSilver, Color2)

            Case "buttonCzarny2012"
                My.Settings.KolorInterfejsu = 4
                ' The Office2007Black scheme sets no Metro colour parameters.
                StyleManager.ChangeStyle(eStyle.Office2007Black, Color.Empty)

        End Select

        ' Clearing all four buttons and then checking the sender makes them behave as a radio
        ' group.
        buttonCzarny2014.Checked = False
        buttonBialy2014.Checked = False
        buttonSzary2014.Checked = False
        buttonCzarny2012.Checked = False

        sender.Checked = True

        ZamienKoloryInterfejsu()

        ' The open mode is compared with the two looked-up strings. If it matches neither, no
        ' layout routine runs, but Przenumeruj still renumbers.
        If SettingsExport.SettingsFileWriter.CurrentOpenMode = Tekst_MLDP Then

            Podsumuj_skladke_I()

        End If

        If SettingsExport.SettingsFileWriter.CurrentOpenMode = Tekst_M Then

            Zmien_skladke_M()

        End If

        Przenumeruj()

        ' Settings are saved only after the scheme and layout are updated, so the choice persists
        ' across sessions.
        My.Settings.Save()

        ' Invalidate queues a repaint of the whole form so the new colours appear.
        Me.Invalidate()

    End Sub

End Class
End Namespace
