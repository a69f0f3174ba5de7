' Turns the computed sheet plan into layout rows and decides whether the multi-file imposition
' button may be enabled. ExportLayout prepares the selection and optional grids, then walks every
' sheet and sends it to a row builder chosen by the signature size and that sheet's page count,
' reading LeftPositions, EndPages, PageNumbers and SheetKinds at the same index. ValidatePageCount
' checks the file list's row count against the checked binding modes, updates the main form's
' warning, button, grid and viewer, and fills the sheet-count label from shared counters that must
' already be computed.
Imports DevComponents.DotNetBar
Imports System.Drawing.Printing
Imports DevComponents.DotNetBar.Controls
Imports System.Management
Imports Impozycjoner

Namespace PrintLayout
Partial Module SheetLayout
    Public Sub ExportLayout(ByVal iLewa As Integer, ByVal iPrawa As Integer, ByVal sNazwaPliku As String, ByVal bRotate As String)
        Dim i As Integer = 0
        ApplyRangeSelection(iLewa, iPrawa, "s")
        ' The match ignores letter case and looks for a substring, so a name such as "strona12"
        ' also gets the simple layout.
        If InStr(sNazwaPliku, "Strona1", CompareMethod.Text) > 0 Then
            BuildSimpleLayout(iLewa, iPrawa, DefaultLabel)
        End If
        ' Grid columns are rebuilt only when bRotate is exactly "right".
        If bRotate = "right" Then
            BuildGridColumns()
        End If
        ' Sheets run from 1 to SheetTotal inclusive. A sheet whose page count fits no branch of
        ' the current signature size gets no row. A signature size other than 16, 12, 8 or 4 adds
        ' nothing.
        For i = 1 To (SheetTotal)
            Select Case SignatureSize

                ' A sheet that fills the whole signature goes to FillPremiumGrid with its bare
                ' page numbers. Smaller sheets get a label built from the page numbers, txtNadruk,
                ' the sheet kind and a closing bracket. For example, with size 16 an 8-page sheet
                ' gets a yellow-green row and a 4-page sheet a sky-blue one.
                Case 16
                    If SheetPageCounts(i) = 16 Then FillPremiumGrid(LeftPositions(i), EndPages(i), PageNumbers(i), sNazwaPliku, "s")
                    If SheetPageCounts(i) = 8 Then SignatureLayout.SignatureGridBuilder.AppendYellowGreenSignatureRow(LeftPositions(i), EndPages(i), PageNumbers(i) & Messages.txtNadruk & SheetKinds(i) & ")", sNazwaPliku, "s")
                    If SheetPageCounts(i) = 4 Then SignatureLayout.SignatureGridBuilder.AppendSkyBlueSignatureRow(LeftPositions(i), EndPages(i), PageNumbers(i) & Messages.txtNadruk & SheetKinds(i) & ")", sNazwaPliku, "s")

                Case 12
                    If SheetPageCounts(i) = 12 Then FillPremiumGrid(LeftPositions(i), EndPages(i), PageNumbers(i), sNazwaPliku, "s")
                    If SheetPageCounts(i) = 8 Then SignatureLayout.SignatureGridBuilder.AppendEightPageRow(LeftPositions(i), EndPages(i), PageNumbers(i) & Messages.txtNadruk & SheetKinds(i) & ")", sNazwaPliku, "s")
                    If SheetPageCounts(i) = 4 Then SignatureLayout.SignatureGridBuilder.AppendFourPageRow(LeftPositions(i), EndPages(i), PageNumbers(i) & Messages.txtNadruk & SheetKinds(i) & ")", sNazwaPliku, "s")

                Case 8
                    If SheetPageCounts(i) = 8 Then FillPremiumGrid(LeftPositions(i), EndPages(i), PageNumbers(i), sNazwaPliku, "s")
                    ' With 8-page signatures the 4-page remainder is drawn by PrintLayout2's
                    ' SheetPainter, not by SignatureGridBuilder.
                    If SheetPageCounts(i) = 4 Then PrintLayout2.SheetPainter.AddSignatureRow(LeftPositions(i), EndPages(i), PageNumbers(i) & Messages.txtNadruk & SheetKinds(i) & ")", sNazwaPliku, "s")
                Case 4
                    If SheetPageCounts(i) = 4 Then FillPremiumGrid(LeftPositions(i), EndPages(i), PageNumbers(i), sNazwaPliku, "s")
            End Select
        Next

    End Sub
    ''' <summary>
    ''' All checks sit inside the PDF branch, so for other output the function returns True. Each
    ''' failing check clears the flag, but the form changes only while the MULTI tab is checked.
    ''' Later failing checks overwrite the warning text. For example, 3 files with SzytoKlejona fail
    ''' the divisible-by-4, fewer-than-4 and odd checks, and the odd-count message is the one left
    ''' showing.
    ''' </summary>
    Public Function ValidatePageCount() As Boolean
        'Sprawdzenie czy jest odzblokowane przyco dynamicznym dodawaniu plikow
        Dim bAlowBtnX3_WykonajImpozycje_M = True
        If Imposition.ImpositionHelper.OutputIsPdf Then
            'Sprawdzenie czy wykonac mechanizm
            If Form_Glowna.DGW_ListaPlikowM.RowCount Mod 4 <> 0 And (Form_Glowna.ButtonItem_SzytoKlejona.Checked Or Form_Glowna.ButtonItem_ZeszytowaANA.Checked Or Form_Glowna.ButtonItem_KartyPowielone.Checked Or Form_Glowna.ButtonItem_SzytoKlejonaCyfra.Checked) Then
                If Form_Glowna.RibbonTabItem_MULTI.Checked Then
                    Form_Glowna.Label_Ostrzezenie_M.Text = Messages.txtIlosc_stron_niepodzielna_przez_4
                    Form_Glowna.Label_Ostrzezenie_M.Visible = True

                    If Form_Glowna.RibbonTabItem_MULTI.Checked = True Then
                        Form_Glowna.ButtonX3_WykonajImpozycje_M.Enabled = False
                    End If

                    Form_Glowna.DataGridView_Skladka_M.Visible = False
                    Form_Glowna.sc_VieweryM.Visible = False
                    Form_Glowna.DataGridView_Skladka_M.Visible = False
                End If

                bAlowBtnX3_WykonajImpozycje_M = False
            End If
            ' An empty list is excluded by the greater-than-zero test and handled by its own check
            ' below.
            If Form_Glowna.DGW_ListaPlikowM.RowCount > 0 And Form_Glowna.DGW_ListaPlikowM.RowCount < 4 And (Form_Glowna.ButtonItem_ZeszytowaANA.Checked Or Form_Glowna.ButtonItem_ZeszytowaAWA.Checked Or Form_Glowna.ButtonItem_KartyPowielone.Checked Or Form_Glowna.ButtonItem_SzytoKlejona.Checked Or Form_Glowna.ButtonItem_SzytoKlejonaCyfra.Checked) Then
                If Form_Glowna.RibbonTabItem_MULTI.Checked Then
                    Form_Glowna.Label_Ostrzezenie_M.Text = Messages.txtIlosc_stron_mniejsza_4
                    Form_Glowna.Label_Ostrzezenie_M.Visible = True
                    Form_Glowna.ButtonX3_WykonajImpozycje_M.Enabled = False
                    Form_Glowna.DataGridView_Skladka_M.Visible = False
                    Form_Glowna.sc_VieweryM.Visible = False
                    Form_Glowna.DataGridView_Skladka_M.Visible = False
                End If

                bAlowBtnX3_WykonajImpozycje_M = False
            End If

            'Sprawdzenie czy nieparzysta liczba
            If Form_Glowna.DGW_ListaPlikowM.RowCount Mod 2 = 1 Then
                If Form_Glowna.RibbonTabItem_MULTI.Checked Then
                    Form_Glowna.Label_Ostrzezenie_M.Text = Messages.txtIlosc_stron_nieparzysta
                    Form_Glowna.Label_Ostrzezenie_M.Visible = True

                    Form_Glowna.ButtonX3_WykonajImpozycje_M.Enabled = False
                    Form_Glowna.sc_VieweryM.Visible = False
                    Form_Glowna.DataGridView_Skladka_M.Visible = False
                End If

                bAlowBtnX3_WykonajImpozycje_M = False

            End If

            ' Zero passes the modulo checks above, so an empty list is handled here. The warning
            ' is cleared rather than shown, and the button stays disabled.
            If Form_Glowna.DGW_ListaPlikowM.RowCount = 0 Then
                If Form_Glowna.RibbonTabItem_MULTI.Checked Then
                    Form_Glowna.Label_Ostrzezenie_M.Text = ""
                    Form_Glowna.Label_Ostrzezenie_M.Visible = False
                    Form_Glowna.ButtonX3_WykonajImpozycje_M.Enabled = False
                    Form_Glowna.sc_VieweryM.Visible = False
                    Form_Glowna.DataGridView_Skladka_M.Visible = False
                End If
                bAlowBtnX3_WykonajImpozycje_M = False
            End If


            ' The mode blocks below run in order, so when several modes are checked the last
            ' matching one decides the count text.
            If Form_Glowna.DGW_ListaPlikowM.RowCount <> 0 And bAlowBtnX3_WykonajImpozycje_M = True Then


                Form_Glowna.Label4m.Text = Messages.txtIlosc_arkuszy + " " + Messages.txtP_N + ":"
                Form_Glowna.Label_IloscPelnychArkuszy_M.Text = FoldCount & " " & ExtraPageCount
                If Form_Glowna.ButtonItem_SzytoKlejona.Checked = True Then
                    Form_Glowna.Label4m.Text = Messages.txtIlosc_skladek + " " + Messages.txtP_N + ":"
                    Form_Glowna.Label_IloscPelnychArkuszy_M.Text = GroupCount & " " & ActiveStep & " " & Messages.txtStron.ToLower & " " + "(" & ModRemainder & ")"
                End If

                If Form_Glowna.ButtonItem_SzytoKlejonaCyfra.Checked = True Then
                    Form_Glowna.Label4m.Text = Messages.txtIlosc_skladek + " " + Messages.txtP_N + ":"
                    ' This writes ActiveStep back into shared state. For example, ModRemainder 2
                    ' sets it to 1, giving the text "FoldCount 1 pages (2)".
                    If ModRemainder > 0 Then
                        ActiveStep = 1
                    Else
                        ActiveStep = 0
                    End If
                    Form_Glowna.Label_IloscPelnychArkuszy_M.Text = FoldCount & " " & ActiveStep & " " & Messages.txtStron.ToLower & " " + "(" & ModRemainder & ")"
                End If

                If Form_Glowna.ButtonItem_StronyPowielone.Checked = True Then
                    ' The / operator yields a Double, so a LastMarkerIndex of 5 prints as 2.5. The
                    ' \ operator below truncates, so 10 gives 2.
                    Form_Glowna.Label_IloscPelnychArkuszy_M.Text = LastMarkerIndex / 2 & Messages.txtArkuszy
                End If
                If Form_Glowna.ButtonItem_KartyPowielone.Checked = True Then
                    Form_Glowna.Label_IloscPelnychArkuszy_M.Text = LastMarkerIndex \ 4 & Messages.txtArkuszy
                End If
                If Form_Glowna.ButtonItem_KartyPowieloneK.Checked = True Then
                    Form_Glowna.Label_IloscPelnychArkuszy_M.Text = LastMarkerIndex / 2 & Messages.txtArkuszy
                End If

                If Form_Glowna.ButtonItem_KartyPowielone.Checked = True Then
                    Form_Glowna.Label_IloscPelnychArkuszy_M.Text = LastMarkerIndex \ 4 & Messages.txtArkuszy
                End If

                Form_Glowna.Label_Ostrzezenie_M.Visible = False
                Form_Glowna.ButtonX3_WykonajImpozycje_M.Enabled = True
                Form_Glowna.DataGridView_Skladka_M.Visible = True
                ' The viewer is shown only when IsRegistered is False; otherwise its visibility is
                ' left unchanged.
                If SettingsExport.SettingsFileWriter.IsRegistered = False Then
                    Form_Glowna.sc_VieweryM.Visible = True
                End If
            End If
        End If

        Return bAlowBtnX3_WykonajImpozycje_M
    End Function 'Kontrola czy mozna odblokowac przycisk do dzialania

End Module
End Namespace
