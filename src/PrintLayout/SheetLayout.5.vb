' Rebuilds the folding-scheme combo box on the main form from the checked sheet-size button, the
' current ImpositionHelper.ModeName and the checked binding options, and stores a paper-size text
' in ImpositionHelper.PaperSizeName. Every list entry is a string-table text passed through
' Translate. When SettingsFileWriter.IsRegistered is False, it then restores a stored scheme index
' from SettingsFileWriter.PaperSizes and splits the selected item into FoldingSchemeParts. It then
' calls BuildLayoutTables, either renumbering or the print summary and page layout, and finally
' SettingsFileWriter.RecalculateLayout, in that order. The viewer container is hidden at the start
' and is shown again only on the unregistered path.
Imports SettingsExport
Imports Imposition

Namespace PrintLayout
Partial Module SheetLayout
#Region "Ustawianie Pierwszych Plikow Do Imp"
    ''' <summary>
    ''' The five size blocks are separate If statements, not ElseIf, so every checked size button
    ''' overwrites PaperSizeName and appends to the same list. Within one size block, a later
    ''' binding block that calls Items.Clear discards what the mode blocks added. Reordering the
    ''' blocks therefore changes the final list.
    ''' </summary>
    Public Sub RefreshSchematicList()
        ' This container becomes visible again only at the end and only when IsRegistered is
        ' False, so on the registered path it stays hidden after this call.
        Form_Glowna.sc_VieweryM.Visible = False
        ' Because the list is cleared first, it holds only what this call adds. If no size button
        ' is checked, it stays empty.
        Form_Glowna.CBox_SchematFalcowania.Items.Clear()

        ' For this size, both mode texts add the same two entries, 106388 and 106464. A ModeName
        ' matching neither text adds nothing here.
        If Form_Glowna.ButtonX_2.Checked = True Then
            ImpositionHelper.PaperSizeName = Resources2.StringTable.LookupText(110414)
            ' ModeName is compared by plain string equality with two string-table texts, 28476 and
            ' 17202. The same two comparisons recur in every size block below.
            If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(28476) Then

                Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(106388)))
                Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(106464)))

            End If
            If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(17202) Then
                Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(106388)))
                Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(106464)))

            End If
        End If

        ' For this size, the 28476 mode gives two entries. The 17202 mode gives the same two, plus
        ' the smaller size's pair when one of three bindings is checked.
        If Form_Glowna.ButtonX_4.Checked = True Then
            ImpositionHelper.PaperSizeName = Resources2.StringTable.LookupText(56702)
            If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(28476) Then
                Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(106522)))
                Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(106558)))
            End If

            If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(17202) Then
                Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(106522)))
                Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(106558)))

                ' The two identical conditions append 106388 and then 106464, so with one of these
                ' bindings checked the list ends with four entries, in that order.
                If (Form_Glowna.ButtonItem_KlejonaAOA.Checked = True) Or (Form_Glowna.ButtonItem_KlejonaANA.Checked = True) Or Form_Glowna.ButtonItem_KartyPowieloneK.Checked = True Then
                    Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(106388)))

                End If
                If (Form_Glowna.ButtonItem_KlejonaAOA.Checked = True) Or (Form_Glowna.ButtonItem_KlejonaANA.Checked = True) Or Form_Glowna.ButtonItem_KartyPowieloneK.Checked = True Then
                    Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(106464)))
                End If
            End If

            ' This test follows the mode blocks, so its Clear replaces everything added above for
            ' this size. It leaves exactly two entries whatever the mode is.
            If Form_Glowna.ButtonItem_StronyPowielone.Checked = True Then

                Form_Glowna.CBox_SchematFalcowania.Items.Clear()

                Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(106598)))
                Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(106642)))

            End If
        End If

        ' Each mode gets its own four base entries. Checking either of the two listed bindings
        ' adds a mode-specific pair, giving four or six entries.
        If Form_Glowna.ButtonX_8.Checked = True Then
            ImpositionHelper.PaperSizeName = Resources2.StringTable.LookupText(56692)
            If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(28476) Then
                Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(106778)))
                Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(106830)))
                Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(106882)))
                Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(106934)))

                If (Form_Glowna.ButtonItem_KlejonaAOA.Checked = True) Or (Form_Glowna.ButtonItem_ZeszytowaAWA.Checked = True) Then
                    Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(107014)))
                    Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(107120)))

                End If
            End If

            If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(17202) Then
                Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(107198)))
                Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(107250)))
                Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(107302)))
                Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(107354)))

                If (Form_Glowna.ButtonItem_KlejonaAOA.Checked = True) Or (Form_Glowna.ButtonItem_ZeszytowaAWA.Checked = True) Then
                    Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(107434)))
                    Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(107540)))
                End If

            End If

            ' The replacement list depends on the mode: four entries for 28476 and two for 17202.
            ' Any other ModeName keeps the list built above.
            If Form_Glowna.ButtonItem_StronyPowielone.Checked = True Then

                If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(28476) Then
                    Form_Glowna.CBox_SchematFalcowania.Items.Clear()
                    Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(106598)))
                    Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(106642)))
                    Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(106686)))
                    Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(106730)))
                End If

                If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(17202) Then
                    Form_Glowna.CBox_SchematFalcowania.Items.Clear()
                    Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(106598)))
                    Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(106642)))
                End If

            End If

            ' This block is last in the size branch, so it overrides both the mode entries and the
            ' block above. It leaves three entries when any of these three bindings is checked.
            If (Form_Glowna.ButtonItem_KartyPowielone.Checked = True) Or (Form_Glowna.ButtonItem_KartyPowieloneK.Checked = True) Or (Form_Glowna.ButtonItem_SzytoKlejonaCyfra.Checked = True) Then

                Form_Glowna.CBox_SchematFalcowania.Items.Clear()

                Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(106598)))
                Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(106642)))
                Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(106686)))


            End If
        End If

        ' Unlike the previous size, both modes here add the same four base entries and the same
        ' optional pair, 107014 and 107120, which the previous size used for its 28476 mode.
        If Form_Glowna.ButtonX_12.Checked = True Then
            ImpositionHelper.PaperSizeName = Resources2.StringTable.LookupText(56680)
            If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(28476) Then
                Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(107630)))
                Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(107706)))
                Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(107782)))
                Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(107858)))

                If (Form_Glowna.ButtonItem_KlejonaAOA.Checked = True) Or (Form_Glowna.ButtonItem_ZeszytowaAWA.Checked = True) Then
                    Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(107014)))
                    Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(107120)))

                End If
            End If


            If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(17202) Then
                Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(107630)))
                Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(107706)))
                Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(107782)))
                Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(107858)))

                If (Form_Glowna.ButtonItem_KlejonaAOA.Checked = True) Or (Form_Glowna.ButtonItem_ZeszytowaAWA.Checked = True) Then
                    Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(107014)))
                    Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(107120)))

                End If
            End If

            ' As with the smaller sizes, this Clear comes after the mode blocks and reduces the
            ' list to the shared two-entry pair.
            If Form_Glowna.ButtonItem_StronyPowielone.Checked = True Then

                Form_Glowna.CBox_SchematFalcowania.Items.Clear()

                Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(106598)))
                Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(106642)))

            End If

            ' Only one entry remains, so index 0 is the only selection that can succeed later for
            ' these bindings.
            If (Form_Glowna.ButtonItem_KartyPowielone.Checked = True) Or (Form_Glowna.ButtonItem_KartyPowieloneK.Checked = True) Or (Form_Glowna.ButtonItem_SzytoKlejonaCyfra.Checked = True) Then
                Form_Glowna.CBox_SchematFalcowania.Items.Clear()
                Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(106598)))
            End If

        End If

        ' The 28476 mode gives eight entries, or nine with either listed binding. The 17202 mode
        ' gives five, with no binding-dependent extras.
        If Form_Glowna.ButtonX_16.Checked = True Then
            ImpositionHelper.PaperSizeName = Resources2.StringTable.LookupText(56632)
            If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(28476) Then
                Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(107934)))
                Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(108010)))
                Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(108086)))
                Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(108162)))
                Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(108238)))
                Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(108314)))
                Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(108390)))
                Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(108466)))
                If (Form_Glowna.ButtonItem_KlejonaAOA.Checked = True) Or (Form_Glowna.ButtonItem_ZeszytowaAWA.Checked = True) Then
                    Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(108574)))
                End If
            End If

            If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(17202) Then
                Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(108682)))
                Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(108758)))
                Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(108834)))
                Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(108910)))
                Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(108994)))
            End If

            ' For this size, the override keeps two entries when StronyPowielone is checked. It
            ' keeps three entries when the binding block below applies.
            If Form_Glowna.ButtonItem_StronyPowielone.Checked = True Then

                Form_Glowna.CBox_SchematFalcowania.Items.Clear()

                Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(106598)))
                Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(106642)))

            End If

            ' This comes after the StronyPowielone block, so if both conditions hold, the
            ' three-entry list wins.
            If (Form_Glowna.ButtonItem_KartyPowielone.Checked = True) Or (Form_Glowna.ButtonItem_KartyPowieloneK.Checked = True) Or (Form_Glowna.ButtonItem_SzytoKlejonaCyfra.Checked = True) Then

                Form_Glowna.CBox_SchematFalcowania.Items.Clear()

                Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(106598)))
                Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(106642)))
                Form_Glowna.CBox_SchematFalcowania.Items.Add(Translate(Resources2.StringTable.LookupText(106686)))
            End If
        End If


        ' When registered, the method ends after filling the list, with no selection restored, no
        ' layout rebuilt and the viewer left hidden.
        If SettingsFileWriter.IsRegistered = False Then

            ' Each binding maps to a code from 1 to 9, which becomes part of the lookup key. If
            ' several bindings are checked, the last one wins. If none is checked, BindingKind
            ' keeps its earlier value.
            If Form_Glowna.ButtonItem_KlejonaAOA.Checked = True Then SettingsFileWriter.BindingKind = 1
            If Form_Glowna.ButtonItem_ZeszytowaAWA.Checked = True Then SettingsFileWriter.BindingKind = 2
            If Form_Glowna.ButtonItem_SzytoKlejona.Checked = True Then SettingsFileWriter.BindingKind = 3
            If Form_Glowna.ButtonItem_KlejonaANA.Checked = True Then SettingsFileWriter.BindingKind = 4
            If Form_Glowna.ButtonItem_StronyPowielone.Checked = True Then SettingsFileWriter.BindingKind = 5
            If Form_Glowna.ButtonItem_ZeszytowaANA.Checked = True Then SettingsFileWriter.BindingKind = 6
            If Form_Glowna.ButtonItem_KartyPowielone.Checked = True Then SettingsFileWriter.BindingKind = 7
            If Form_Glowna.ButtonItem_KartyPowieloneK.Checked = True Then SettingsFileWriter.BindingKind = 8
            If Form_Glowna.ButtonItem_SzytoKlejonaCyfra.Checked = True Then SettingsFileWriter.BindingKind = 9

            ' LayoutName is always set to the 28476 text here, whatever the current ModeName is.
            ImpositionHelper.LayoutName = Resources2.StringTable.LookupText(28476)
            ' OutputIsPdf is cleared before the Try and set to True after it whether or not the
            ' lookup failed, so the If below is entered on every unregistered pass.
            ImpositionHelper.OutputIsPdf = False

            Try
                ' The key joins ModeName, separator text 17046, SignatureSize, the separator again
                ' and BindingKind. For example, mode M, size 8 and binding 2 give M, separator, 8,
                ' separator, 2. The stored value is converted with CInt and used directly as the
                ' list index.
                Form_Glowna.CBox_SchematFalcowania.SelectedIndex = CInt(SettingsFileWriter.PaperSizes(ImpositionHelper.ModeName & Resources2.StringTable.LookupText(17046) & SignatureSize & Resources2.StringTable.LookupText(17046) & SettingsFileWriter.BindingKind))
            Catch ex As Exception
                ' Any exception from the lookup, the CInt conversion or an index outside the
                ' rebuilt list leads here, and the first entry is selected instead.
                ImpositionHelper.OutputIsPdf = False
                Form_Glowna.CBox_SchematFalcowania.SelectedIndex = 0
            End Try
            ImpositionHelper.OutputIsPdf = True

            If ImpositionHelper.OutputIsPdf = True Then

                ' The selected item goes through CStr and LocalizeString and is split on single
                ' spaces. Two adjacent spaces give an empty element. The parts are assigned before
                ' BuildLayoutTables is called.
                FoldingSchemeParts = LocalizeString(CStr(Form_Glowna.CBox_SchematFalcowania.SelectedItem)).Split(" "c)

                BuildLayoutTables()

                ' With fewer than four rows, the five listed bindings call PrzenumerujM instead.
                ' Other bindings, and every binding at four or more rows, run the summary and the
                ' layout only for a positive, even row count. For example, three rows with binding
                ' 1 does nothing, while six rows runs both.
                If Form_Glowna.DGW_ListaPlikowM.RowCount < 4 Then
                    If Form_Glowna.ButtonItem_ZeszytowaAWA.Checked = True Or Form_Glowna.ButtonItem_ZeszytowaANA.Checked = True Or Form_Glowna.ButtonItem_SzytoKlejona.Checked = True Or Form_Glowna.ButtonItem_SzytoKlejonaCyfra.Checked = True Or Form_Glowna.ButtonItem_KartyPowielone.Checked = True Then
                        Form_Glowna.PrzenumerujM()
                    Else
                        ' And evaluates both operands. The two identical tests let
                        ' UpdatePrintSummary run before ApplyPageLayout, with the row count read
                        ' again before the layout call.
                        If Form_Glowna.DGW_ListaPlikowM.RowCount > 0 And Form_Glowna.DGW_ListaPlikowM.RowCount Mod 2 = 0 Then
                            UpdatePrintSummary()
                        End If
                        If Form_Glowna.DGW_ListaPlikowM.RowCount > 0 And Form_Glowna.DGW_ListaPlikowM.RowCount Mod 2 = 0 Then
                            ApplyPageLayout()

                        End If
                    End If
                Else
                    ' This is the same even, non-zero row-count rule as above, applied for four or
                    ' more rows regardless of binding.
                    If Form_Glowna.DGW_ListaPlikowM.RowCount > 0 And Form_Glowna.DGW_ListaPlikowM.RowCount Mod 2 = 0 Then
                        UpdatePrintSummary()
                    End If
                    If Form_Glowna.DGW_ListaPlikowM.RowCount > 0 And Form_Glowna.DGW_ListaPlikowM.RowCount Mod 2 = 0 Then
                        ApplyPageLayout()

                    End If
                End If


                ' This runs on every unregistered pass, after the branches above, even when
                ' neither the summary nor the layout ran.
                SettingsFileWriter.RecalculateLayout()

            End If
        End If
        ' Each of the two trailing lines repeats the registration test. Together they move focus
        ' to the Skladka grid and show the viewer again only on the unregistered path.
        If SettingsFileWriter.IsRegistered = False Then Form_Glowna.DataGridView_Skladka_M.Focus()
        If SettingsFileWriter.IsRegistered = False Then Form_Glowna.sc_VieweryM.Visible = True


    End Sub

#End Region

End Module

End Namespace
