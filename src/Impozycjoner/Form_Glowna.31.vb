' Handlers on the main form that react to the binding-type menu, the per-signature count submenus
' and the page-table row commands. Each count submenu stores its number in a shared
' SettingsFileWriter field and then raises a click on its binding item, so UpdateBindingSelection
' rebuilds the layout tables, the button caption, the symbol and the marker buttons from that
' number. Row edits all end in Aktualizuj_po_zmianie_TSDI, which picks one of two refresh paths by
' comparing CurrentOpenMode with looked-up strings. It then clears placements that point past the
' file list, renumbers, and copies the first row's title and size into ImpositionHelper.
Imports Imposition
Imports SettingsExport
Imports PrintLayout
Imports LabelGridLayout

Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Private Sub UpdateBindingSelection(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem_KlejonaAOA.Click, ButtonItem_ZeszytowaAWA.Click, ButtonItem_SzytoKlejona.Click, ButtonItem_KlejonaANA.Click, ButtonItem_ZeszytowaANA.Click, ButtonItem_StronyPowielone.Click, ButtonItem_KartyPowielone.Click, ButtonItem_KartyPowieloneK.Click, ButtonItem_SzytoKlejonaCyfra.Click

        Dim x As Integer = SplitContainer_ArkuszeM.SplitterDistance

        ' The viewer panel is collapsed first and shown again only when the page count validates
        ' below, so a failed validation leaves it hidden.
        SplitContainer_ArkuszeM.Panel2.Hide()
        SplitContainer_ArkuszeM.SplitterDistance = 0
        ' HalfFoldSize is always half of SignatureSize. If no size button is checked, both keep
        ' their previous values; if several are checked, the last test that matches wins.
        If ButtonX_4.Checked Then SheetLayout.SignatureSize = 4
        If ButtonX_8.Checked Then SheetLayout.SignatureSize = 8
        If ButtonX_12.Checked Then SheetLayout.SignatureSize = 12
        If ButtonX_16.Checked Then SheetLayout.SignatureSize = 16

        If ButtonX_4.Checked Then SheetLayout.HalfFoldSize = 2
        If ButtonX_8.Checked Then SheetLayout.HalfFoldSize = 4
        If ButtonX_12.Checked Then SheetLayout.HalfFoldSize = 6
        If ButtonX_16.Checked Then SheetLayout.HalfFoldSize = 8

        SheetLayout.BuildLayoutTables()

        ButtonItem_KlejonaAOA.Checked = False
        ButtonItem_ZeszytowaAWA.Checked = False
        ButtonItem_SzytoKlejona.Checked = False

        ButtonItem_KlejonaANA.Checked = False
        ButtonItem_ZeszytowaANA.Checked = False
        ButtonItem_StronyPowielone.Checked = False
        ButtonItem_KartyPowielone.Checked = False
        ButtonItem_KartyPowieloneK.Checked = False
        ButtonItem_SzytoKlejonaCyfra.Checked = False

        ' sender is late-bound as Object. All nine items are cleared first, so afterwards only the
        ' clicked item is checked, which the symbol tests below rely on.
        sender.Checked = True

        ' The sender's own text is only a fallback; the name matches below replace it. The two
        ' sewn-glued captions append the Counter or RetryCount value set by the count submenus.
        ButtonX_RodzajOprawy.Text = sender.Text

        If sender.Name = ButtonItem_KlejonaAOA.Name Then ButtonX_RodzajOprawy.Text = Messages.txtKlejona_AOA & " / " & Messages.txtArkusze_falcowane
        If sender.Name = ButtonItem_ZeszytowaAWA.Name Then ButtonX_RodzajOprawy.Text = Messages.txtZeszytowa_AWA & " / " & Messages.txtArkusze_falcowane
        If sender.Name = ButtonItem_SzytoKlejona.Name Then ButtonX_RodzajOprawy.Text = Messages.txtSzyto_klejona & " / " & Messages.txtArkuszy_w_skladce & SettingsFileWriter.RetryCount
        If sender.Name = ButtonItem_SzytoKlejonaCyfra.Name Then ButtonX_RodzajOprawy.Text = Messages.txtSzyto_klejona & " / " & Messages.txtKart_w_skladce & SettingsFileWriter.Counter
        If sender.Name = ButtonItem_KlejonaANA.Name Then ButtonX_RodzajOprawy.Text = Messages.txtKlejona_ANA & " / " & Messages.txtArkusze_niefalcowane
        If sender.Name = ButtonItem_StronyPowielone.Name Then ButtonX_RodzajOprawy.Text = Messages.txtKlejona_ANA_strony_powielone & " / " & Messages.txtArkusze_niefalcowane
        If sender.Name = ButtonItem_ZeszytowaANA.Name Then ButtonX_RodzajOprawy.Text = Messages.txtZeszytowa_ANA & " / " & Messages.txtArkusze_niefalcowane
        If sender.Name = ButtonItem_KartyPowielone.Name Then ButtonX_RodzajOprawy.Text = Messages.txtZeszytowa_ANA_karty_powielone & " / " & Messages.txtArkusze_niefalcowane
        If sender.Name = ButtonItem_KartyPowieloneK.Name Then ButtonX_RodzajOprawy.Text = Messages.txtKlejona_ANA_kartki_powielone & " / " & Messages.txtArkusze_niefalcowane

        ' The three groups together cover all nine binding items (4 + 3 + 2), so exactly one
        ' symbol is assigned.
        If ButtonItem_StronyPowielone.Checked Or
            ButtonItem_KlejonaAOA.Checked Or
            ButtonItem_KlejonaANA.Checked Or
            ButtonItem_KartyPowieloneK.Checked Then
            ButtonX_RodzajOprawy.Symbol = Messages.txtSymbol_K
        End If

        If ButtonItem_ZeszytowaAWA.Checked Or
            ButtonItem_ZeszytowaANA.Checked Or
            ButtonItem_KartyPowielone.Checked Then
            ButtonX_RodzajOprawy.Symbol = Messages.txtSymbol_Z
        End If

        If ButtonItem_SzytoKlejona.Checked Or
            ButtonItem_SzytoKlejonaCyfra.Checked Then
            ButtonX_RodzajOprawy.Symbol = Messages.txtSymbol_SK
        End If

        ' Marker buttons are changed only for PDF output. ButtonItem_SzytoKlejonaCyfra is in none
        ' of the three groups, so selecting it leaves both marker buttons as they were.
        If ImpositionHelper.OutputIsPdf Then
            If ButtonItem_ZeszytowaAWA.Checked Or
                ButtonItem_ZeszytowaANA.Checked Or
                ButtonItem_KartyPowielone.Checked Then
                ButtonX_ZnacznikiSygnaturaG.Enabled = False
                ButtonX_ZnacznikiRedukcja.Enabled = True
                If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570) And NUD_Sw_m.Value > 0 Then
                End If
            End If

            If ButtonItem_KlejonaAOA.Checked Or
            ButtonItem_SzytoKlejona.Checked Then
                ButtonX_ZnacznikiSygnaturaG.Enabled = True
                ButtonX_ZnacznikiRedukcja.Enabled = False
            End If
            If ButtonItem_StronyPowielone.Checked Or
                ButtonItem_KartyPowieloneK.Checked Or
                ButtonItem_KlejonaANA.Checked Then
                ButtonX_ZnacznikiSygnaturaG.Enabled = False
                ButtonX_ZnacznikiRedukcja.Enabled = False
            End If
        End If

        ' The panel is shown again only when IsRegistered is False. Otherwise it stays collapsed
        ' from the start of the method.
        If SettingsFileWriter.IsRegistered = False Then
            If ImpositionHelper.OutputIsPdf Then SettingsFileWriter.RecalculateLayout()
            SheetLayout.RefreshSchematicList()

            CBox_SchematFalcowania.Focus() '<--- ustawia focus na CBO
            If SheetLayout.ValidatePageCount() Then
                SettingsFileWriter.MarkPlacedFiles()
                DGW_ListaPlikowM.Focus()
                PrzenumerujM()
                SheetLayout.RefreshImpositionControls(False)
                SplitContainer_ArkuszeM.Panel2.Show()
                ' This leaves 95 pixels for Panel2. For example, a container 600 high gets a
                ' splitter distance of 505.
                SplitContainer_ArkuszeM.SplitterDistance = SplitContainer_ArkuszeM.Height - 95
                sc_VieweryM.Visible = True
            Else
                SettingsFileWriter.MarkPlacedFiles()
                PrzenumerujM()
            End If
        End If
    End Sub

    Private Sub SelectSewnCardCount(ByVal sender As Object, ByVal e As EventArgs) Handles AWSC1.Click, AWSC2.Click, AWSC3.Click, AWSC4.Click
        AWSC1.Checked = False
        AWSC2.Checked = False
        AWSC3.Checked = False
        AWSC4.Checked = False
        sender.Checked = True
        SettingsFileWriter.Counter = CInt(Val(Mid(sender.Text, 4, 1)))
        ButtonItem_SzytoKlejonaCyfra.Text = Messages.txtSzyto_klejona & " " & sender.Text & "kart w z³o¿ce"
        ' RaiseClick re-enters UpdateBindingSelection with this item as sender, which rebuilds the
        ' tables and the caption.
        ButtonItem_SzytoKlejonaCyfra.RaiseClick()
    End Sub
    Private Sub SelectSewnSheetCount(ByVal sender As Object, ByVal e As EventArgs) Handles AWS2.Click, AWS3.Click, AWS4.Click, AWS5.Click, AWS6.Click, AWS7.Click, AWS8.Click, AutoFillMenuItem.Click
        AutoFillMenuItem.Checked = False
        AWS2.Checked = False
        AWS3.Checked = False
        AWS4.Checked = False
        AWS5.Checked = False
        AWS6.Checked = False
        AWS7.Checked = False
        AWS8.Checked = False
        sender.Checked = True
        SettingsFileWriter.RetryCount = CInt(Val(Mid(sender.Text, 4, 1)))
        ButtonItem_SzytoKlejona.Text = Messages.txtSzyto_klejona & " " & sender.Text & "kart w z³o¿ce"
        ButtonItem_SzytoKlejona.RaiseClick()
    End Sub
    Private Sub InsertRowsAfterSelection(sender As Object, e As EventArgs) Handles Item_WierszPo.Click
        Cursor = Cursors.WaitCursor
        Dim i As Integer
        For Each komorka As DataGridViewRow In tabela.SelectedRows
            i = komorka.Index
            ' One blank row goes directly below each selected row, and column 6 of the new row is
            ' set to an empty string. False is passed afterwards because rows were only added.
            tabela.Rows.Insert(i + 1, 1)
            tabela.Item(6, i + 1).Value = ""
        Next
        Aktualizuj_po_zmianie_TSDI(False)
        Cursor = Cursors.Default
    End Sub
    Private Sub InsertRowsBeforeSelection(sender As Object, e As EventArgs) Handles Item_WierszPrzed.Click
        Cursor = Cursors.WaitCursor
        Dim i As Integer
        For Each komorka As DataGridViewRow In tabela.SelectedRows
            i = komorka.Index
            ' The new row takes index i, which pushes the selected row down to i + 1.
            tabela.Rows.Insert(i, 1)
            tabela.Item(6, i).Value = ""
        Next
        Aktualizuj_po_zmianie_TSDI(False)
        Cursor = Cursors.Default
    End Sub

    Private Sub RemoveEmptyRows(sender As Object, e As EventArgs) Handles Item_UsunWakaty.Click

        Dim i As Integer = 0
        While i <= tabela.Rows.Count - 1
            ' Any row whose column 1 value reads as 0 is removed, including empty or non-numeric
            ' values. Decrementing i re-checks the row that slid into position i. For example,
            ' with values 3, 0, 0, 5, both zeros are removed.
            If Val(tabela.Item(1, i).Value) = 0 Then
                tabela.Rows.RemoveAt(i)
                i -= 1
            End If
            i += 1
        End While
        Aktualizuj_po_zmianie_TSDI(True)
    End Sub
    ''' <summary>
    ''' The argument controls whether stale placements are cleared. Only RemoveEmptyRows passes
    ''' True.
    ''' </summary>
    Public Sub Aktualizuj_po_zmianie_TSDI(ByVal mozliwe_zmniejszenie_liczbny_wierszy As Boolean)

        If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
            If mozliwe_zmniejszenie_liczbny_wierszy Then
                ' The loop below uses shared ImpositionHelper fields as its counters, so
                ' ActiveSheetColumn is saved and restored afterwards; CountA and CountB are left
                ' at their final values.
                Dim j_tmp As Integer = ImpositionHelper.ActiveSheetColumn
                For ImpositionHelper.ActiveSheetColumn = 1 To DGW_Arkusze.ColumnCount
                    For ImpositionHelper.CountA = 1 To ImpositionHelper.UsageColumns
                        For ImpositionHelper.CountB = 1 To ImpositionHelper.UsageRows
                            ' Placement indexes in slots 0 and 1 that exceed the number of rows in
                            ' DGW_ListaPlikowI are reset to 0. For example, with 10 files, a slot
                            ' holding 12 becomes 0.
                            If ImpositionHelper.CutPlacementB(ImpositionHelper.CountB, ImpositionHelper.CountA, ImpositionHelper.ActiveSheetColumn, 0) > DGW_ListaPlikowI.Rows.Count Then ImpositionHelper.CutPlacementB(ImpositionHelper.CountB, ImpositionHelper.CountA, ImpositionHelper.ActiveSheetColumn, 0) = 0
                            If ImpositionHelper.CutPlacementB(ImpositionHelper.CountB, ImpositionHelper.CountA, ImpositionHelper.ActiveSheetColumn, 1) > DGW_ListaPlikowI.Rows.Count Then ImpositionHelper.CutPlacementB(ImpositionHelper.CountB, ImpositionHelper.CountA, ImpositionHelper.ActiveSheetColumn, 1) = 0
                        Next
                    Next
                Next
                ImpositionHelper.ActiveSheetColumn = j_tmp
            End If
            ' Both branches mark placed files and renumber. They differ only in which summary is
            ' rebuilt, and the CTP drawing is redrawn only when IsRegistered is False.
            If ImpositionHelper.SingleCutMode Then
                SettingsFileWriter.MarkPlacedFiles()
                GridLabelModule.RecalculateSummaries(True)
                Przenumeruj()
                If SettingsFileWriter.IsRegistered = False Then rysuj_ctp()
            End If
            If ImpositionHelper.SingleCutMode = False Then
                SettingsFileWriter.MarkPlacedFiles()
                Podsumuj_skladke_I_KreatorFalse()
                Przenumeruj()
                If SettingsFileWriter.IsRegistered = False Then rysuj_ctp()
            End If
            ' The first row's columns 6, 7 and 8 become the document title, width and height. The
            ' context menu is attached only when the table has rows.
            If tabela.RowCount > 0 Then
                ImpositionHelper.GluedDocTitle = tabela.Item(6, 0).Value
                ImpositionHelper.FirstPageWidthInkjet = tabela.Item(7, 0).Value
                ImpositionHelper.FirstPageHeightInkjet = tabela.Item(8, 0).Value

                ImpositionHelper.MirrorPagesInkjet = True
                ContextMenuBar1.SetContextMenuEx(tabela, MenuPK_TabelaStron)
            End If
        End If
        'Zeszytowa
        If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570) Then
            ' This follows the same validate-then-show sequence as UpdateBindingSelection. On
            ' failure the viewer panel is collapsed, but files are still marked and renumbered.
            If SheetLayout.ValidatePageCount() Then
                Zmien_skladke_M()
                SettingsFileWriter.MarkPlacedFiles()
                PrzenumerujM()
                SheetLayout.RefreshImpositionControls(False)
                If SettingsFileWriter.IsRegistered = False Then
                    SplitContainer_ArkuszeM.Panel2.Show()
                    SplitContainer_ArkuszeM.SplitterDistance = SplitContainer_ArkuszeM.Height - 95
                    sc_VieweryM.Visible = True
                End If
            Else
                SplitContainer_ArkuszeM.Panel2.Hide()
                SplitContainer_ArkuszeM.SplitterDistance = 0
                SettingsFileWriter.MarkPlacedFiles()
                PrzenumerujM()
            End If
            ' This mirrors the block above but writes the non-inkjet fields DocTitle,
            ' FirstPageWidth, FirstPageHeight and MirrorPages.
            If tabela.RowCount > 0 Then
                ImpositionHelper.DocTitle = tabela.Item(6, 0).Value
                ImpositionHelper.FirstPageWidth = tabela.Item(7, 0).Value
                ImpositionHelper.FirstPageHeight = tabela.Item(8, 0).Value

                ImpositionHelper.MirrorPages = True
                ContextMenuBar1.SetContextMenuEx(tabela, MenuPK_TabelaStron)
            End If
        End If

        ZmienMenu_DGW_ListaPlikow()
        tabela.Focus()
        ' This resets the wait cursor set by the row-insert handlers, and runs whichever open mode
        ' matched.
        Cursor = Cursors.Default
    End Sub
End Class
End Namespace
