' Keeps the form's numeric fields and check boxes in step with their switches when the expandable
' panel opens or closes, saves per-slot settings to a text file, and closes the form. Saving first
' writes a version line. Then, for each slot index 1 to 5, it writes a label line, a name line and
' three value lines, each joined by one separator string. The loop counter is the member
' PageIndexA on ImpositionHelper rather than a local, so the loop leaves it at 6 for any code that
' reads it later. After the file is written, the five slot buttons are relabelled with the slot
' names.
Imports DevComponents.DotNetBar

Namespace Impozycjoner
Partial Public Class Znaczniki_UCHIDA
    Inherits DevComponents.DotNetBar.Office2007Form

    ' 1 element drukowy

    ' 2 elementy drukowe

    Private Sub ExpandablePanelExpandedChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ExpandablePanel1.ExpandedChanged
        ' A numeric field is shown only when its switch is on and the switch itself is visible. A
        ' hidden switch therefore hides its field even if its value is still True.
        If HorizontalSwitch.Value = True And HorizontalSwitch.Visible = True Then
            nud_H.Visible = True
        Else
            nud_H.Visible = False
        End If

        ' The first horizontal field shares its visibility with the lock check box, so both appear
        ' and disappear together.
        If HorizontalSwitchOne.Value = True And HorizontalSwitchOne.Visible = True Then
            nud_H1.Visible = True
            LockCheckBox.Visible = True
        Else
            nud_H1.Visible = False
            LockCheckBox.Visible = False
        End If

        ' The second horizontal field shares its visibility with the pin check box in the same
        ' way.
        If HorizontalSwitchTwo.Value = True And HorizontalSwitchTwo.Visible = True Then
            nud_H2.Visible = True
            PinCheckBox.Visible = True
        Else
            nud_H2.Visible = False
            PinCheckBox.Visible = False
        End If

        ' The three vertical fields follow the same rule but have no companion check box.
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

        ' While the panel is expanded, the title-bar control box is removed, so the window cannot
        ' be closed from the title bar. Collapsing the panel restores it.
        If ExpandablePanel1.Expanded = True Then
            Me.ControlBox = False
        Else
            Me.ControlBox = True
        End If
    End Sub

    ''' <summary>
    ''' The file is built entirely from per-slot values indexed 1 to 5 that are already held in
    ''' memory. The form's controls are not read here, so edits must already be stored in those
    ''' values before OK is pressed.
    ''' </summary>
    Private Sub SaveSettingsToFile(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX_OK.Click
        Try

            ' The wait cursor covers the file write and the caption refresh.
            Cursor.Current = Cursors.WaitCursor

            ' nazwa pliku z danymi
            Dim plik As String
            ' The file path is the settings base path joined with a file name from the string
            ' table. Constructing a StreamWriter on a path creates the file or overwrites it, so
            ' each save replaces the whole file.
            plik = SettingsExport.SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(95048)

            Using sw As New System.IO.StreamWriter(plik)

            ' Wersja programu
            sw.WriteLine(Resources2.StringTable.LookupText(95098) & CStr(My.Application.Info.Version.Major) & Resources2.StringTable.LookupText(10574) & CStr(My.Application.Info.Version.Minor))

            'wielokrotnosc/format
            For Imposition.ImpositionHelper.PageIndexA = 1 To 5

                ' etykieta
                sw.WriteLine(Resources2.StringTable.LookupText(95106) & CStr(Imposition.ImpositionHelper.PageIndexA))
                ' nazwa opisowa wielokrotnosci/formatu
                sw.WriteLine(UCHIDA_Nazwa(Imposition.ImpositionHelper.PageIndexA))
                ' This line holds the six spacing values for the slot, in a fixed order and joined
                ' by the same separator as the version line. Any reader of the file has to split
                ' on that separator and expect these fields in this order. The single-element and
                ' two-element lines that follow use the same layout, with sixteen fields each.
                sw.WriteLine(CStr(UCHIDA_II_OdstepWzdluzne(Imposition.ImpositionHelper.PageIndexA)) & Resources2.StringTable.LookupText(10574) & _
                             CStr(UCHIDA_II_OdstepPoprzeczne(Imposition.ImpositionHelper.PageIndexA)) & Resources2.StringTable.LookupText(10574) & _
                             CStr(UCHIDA_SB_OdstepWzdluzneMinimalny(Imposition.ImpositionHelper.PageIndexA)) & Resources2.StringTable.LookupText(10574) & _
                             CStr(UCHIDA_SB_OdstepPoprzeczneMinimalny(Imposition.ImpositionHelper.PageIndexA)) & Resources2.StringTable.LookupText(10574) & _
                             CStr(UCHIDA_SB_RysujOstatniaScinka(Imposition.ImpositionHelper.PageIndexA)) & Resources2.StringTable.LookupText(10574) & _
                             CStr(UCHIDA_SB_DI_OstatniaScinka(Imposition.ImpositionHelper.PageIndexA)))

                ' 1 element
                sw.WriteLine(CStr(UCHIDA_1el_rysuj(Imposition.ImpositionHelper.PageIndexA)) & Resources2.StringTable.LookupText(10574) & _
                             CStr(UCHIDA_1el_centrowany_value(Imposition.ImpositionHelper.PageIndexA)) & Resources2.StringTable.LookupText(10574) & _
                             CStr(UCHIDA_1el_DI_H1_value(Imposition.ImpositionHelper.PageIndexA)) & Resources2.StringTable.LookupText(10574) & _
                             CStr(UCHIDA_1el_DI_H_value(Imposition.ImpositionHelper.PageIndexA)) & Resources2.StringTable.LookupText(10574) & _
                             CStr(UCHIDA_1el_DI_H2_value(Imposition.ImpositionHelper.PageIndexA)) & Resources2.StringTable.LookupText(10574) & _
                             CStr(UCHIDA_1el_SB_H1_value(Imposition.ImpositionHelper.PageIndexA)) & Resources2.StringTable.LookupText(10574) & _
                             CStr(UCHIDA_1el_SB_H_value(Imposition.ImpositionHelper.PageIndexA)) & Resources2.StringTable.LookupText(10574) & _
                             CStr(UCHIDA_1el_SB_H2_value(Imposition.ImpositionHelper.PageIndexA)) & Resources2.StringTable.LookupText(10574) & _
                             CStr(UCHIDA_1el_DI_H1_ml(Imposition.ImpositionHelper.PageIndexA)) & Resources2.StringTable.LookupText(10574) & _
                             CStr(UCHIDA_1el_DI_H2_mp(Imposition.ImpositionHelper.PageIndexA)) & Resources2.StringTable.LookupText(10574) & _
                             CStr(UCHIDA_1el_DI_V1_value(Imposition.ImpositionHelper.PageIndexA)) & Resources2.StringTable.LookupText(10574) & _
                             CStr(UCHIDA_1el_DI_V_value(Imposition.ImpositionHelper.PageIndexA)) & Resources2.StringTable.LookupText(10574) & _
                             CStr(UCHIDA_1el_DI_V2_value(Imposition.ImpositionHelper.PageIndexA)) & Resources2.StringTable.LookupText(10574) & _
                             CStr(UCHIDA_1el_SB_V1_value(Imposition.ImpositionHelper.PageIndexA)) & Resources2.StringTable.LookupText(10574) & _
                             CStr(UCHIDA_1el_SB_V_value(Imposition.ImpositionHelper.PageIndexA)) & Resources2.StringTable.LookupText(10574) & _
                             CStr(UCHIDA_1el_SB_V2_value(Imposition.ImpositionHelper.PageIndexA)))

                ' 2 elementy
                sw.WriteLine(CStr(UCHIDA_2el_rysuj(Imposition.ImpositionHelper.PageIndexA)) & Resources2.StringTable.LookupText(10574) & _
                             CStr(UCHIDA_2el_centrowany_value(Imposition.ImpositionHelper.PageIndexA)) & Resources2.StringTable.LookupText(10574) & _
                             CStr(UCHIDA_2el_DI_H1_value(Imposition.ImpositionHelper.PageIndexA)) & Resources2.StringTable.LookupText(10574) & _
                             CStr(UCHIDA_2el_DI_H_value(Imposition.ImpositionHelper.PageIndexA)) & Resources2.StringTable.LookupText(10574) & _
                             CStr(UCHIDA_2el_DI_H2_value(Imposition.ImpositionHelper.PageIndexA)) & Resources2.StringTable.LookupText(10574) & _
                             CStr(UCHIDA_2el_SB_H1_value(Imposition.ImpositionHelper.PageIndexA)) & Resources2.StringTable.LookupText(10574) & _
                             CStr(UCHIDA_2el_SB_H_value(Imposition.ImpositionHelper.PageIndexA)) & Resources2.StringTable.LookupText(10574) & _
                             CStr(UCHIDA_2el_SB_H2_value(Imposition.ImpositionHelper.PageIndexA)) & Resources2.StringTable.LookupText(10574) & _
                             CStr(UCHIDA_2el_DI_H1_ml(Imposition.ImpositionHelper.PageIndexA)) & Resources2.StringTable.LookupText(10574) & _
                             CStr(UCHIDA_2el_DI_H2_mp(Imposition.ImpositionHelper.PageIndexA)) & Resources2.StringTable.LookupText(10574) & _
                             CStr(UCHIDA_2el_DI_V1_value(Imposition.ImpositionHelper.PageIndexA)) & Resources2.StringTable.LookupText(10574) & _
                             CStr(UCHIDA_2el_DI_V_value(Imposition.ImpositionHelper.PageIndexA)) & Resources2.StringTable.LookupText(10574) & _
                             CStr(UCHIDA_2el_DI_V2_value(Imposition.ImpositionHelper.PageIndexA)) & Resources2.StringTable.LookupText(10574) & _
                             CStr(UCHIDA_2el_SB_V1_value(Imposition.ImpositionHelper.PageIndexA)) & Resources2.StringTable.LookupText(10574) & _
                             CStr(UCHIDA_2el_SB_V_value(Imposition.ImpositionHelper.PageIndexA)) & Resources2.StringTable.LookupText(10574) & _
                             CStr(UCHIDA_2el_SB_V2_value(Imposition.ImpositionHelper.PageIndexA)))

            Next

            ' Closing flushes the buffered lines to disk before the captions are updated. End
            ' Using then disposes the writer that is already closed.
            sw.Close()
            End Using

            ' The captions are taken from the same names just written, so the five buttons show
            ' the saved slot names.
            btn_dz1.Text = UCHIDA_Nazwa(1)
            btn_dz2.Text = UCHIDA_Nazwa(2)
            btn_dz3.Text = UCHIDA_Nazwa(3)
            btn_dz4.Text = UCHIDA_Nazwa(4)
            btn_dz5.Text = UCHIDA_Nazwa(5)

            ' This line runs only when every step above has succeeded.
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            ' An exception from opening or writing the file, or from reading a slot value or name,
            ' lands here and shows a message dialog instead of propagating. Any captions not yet
            ' reached keep their previous text.
            SettingsExport.SettingsFileWriter.ShowMessageDialog(Messages.txtNie_mozna_zapisac_ustawien_do_pliku & Resources2.StringTable.LookupText(95134), Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "!"c)
        End Try
    End Sub

    ''' <summary>
    ''' This handler closes the form without writing anything. Only the OK handler saves, so changes
    ''' made since the last OK are not written by this button.
    ''' </summary>
    Private Sub CloseForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Me.Close()
    End Sub

End Class

End Namespace
