' Handles events on the main form: choosing how many pages go on a sheet, clearing rows of the
' page table, setting up the page-table context menu, linking the bleed inputs, and reacting when
' rows leave the two file lists. The pages-per-sheet handler writes signature and half-fold sizes
' into shared SheetLayout state and enables or disables the binding options. While
' SettingsFileWriter.IsRegistered is False, it then recalculates the layout, renumbers, and may
' reopen the lower sheet panel. ImpositionHelper.ReverseOrder is read by the context-menu handler
' and reset to False by the row-removed handlers once a list becomes empty.
Imports System.IO
Imports System.IO.File
Imports DevComponents.DotNetBar
Imports O2S.Components.PDF4NET.Graphics
Imports O2S.Components.PDF4NET.PDFFile
Imports O2S.Components.PDFView4NET.Annotations
Imports System.Security.Cryptography
Imports System.text
Imports System.Management
Imports System.Drawing.Printing
Imports System.Printing
Imports System.Runtime.InteropServices
Imports DevComponents.DotNetBar.Metro
Imports DevComponents.DotNetBar.Metro.ColorTables
Imports PrintLayout
Imports SettingsExport
Imports Imposition
Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm


    ''' <summary>
    ''' Shared handler for the five pages-per-sheet buttons.
    ''' </summary>
    Private Sub OnPagesPerSheetClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX_2.Click, ButtonX_4.Click, ButtonX_8.Click, ButtonX_12.Click, ButtonX_16.Click
        Dim schowaj As Integer = SplitContainer_ArkuszeM.SplitterDistance
        ' The panel is collapsed here and reopened only by the valid-page-count branch below. On
        ' every other path it stays hidden with the splitter at 0.
        SplitContainer_ArkuszeM.Panel2.Hide()
        SplitContainer_ArkuszeM.SplitterDistance = 0


        ' ActionLabels and ActionButtons are used as parallel arrays over indices 1 to 5. The
        ' sender property named by the looked-up string is compared with each label, so only the
        ' matching button ends up checked, like a radio group.
        For n = 1 To 5
            If CallByName(sender, Resources2.StringTable.LookupText(17238), CallType.Get).ToString = SheetLayout.ActionLabels(n).ToString Then
                SheetLayout.ActionButtons(n).Checked = True
            Else
                SheetLayout.ActionButtons(n).Checked = False
            End If
        Next
        ' When the sender property equals "colorpick", conflicting binding choices are switched to
        ' a glued type. The two If blocks are independent, so both KlejonaAOA and KlejonaANA are
        ' clicked when options from both groups are checked.
        If CallByName(sender, Resources2.StringTable.LookupText(17238), CallType.Get).ToString = "colorpick" Then
            If ButtonItem_ZeszytowaAWA.Checked Or ButtonItem_SzytoKlejona.Checked Then
                ButtonItem_KlejonaAOA.RaiseClick()
                ButtonItem_KlejonaAOA.Checked = True
            End If
            If ButtonItem_StronyPowielone.Checked Or ButtonItem_ZeszytowaANA.Checked Or ButtonItem_KartyPowielone.Checked Or ButtonItem_KartyPowieloneK.Checked Or ButtonItem_SzytoKlejonaCyfra.Checked Then
                ButtonItem_KlejonaANA.RaiseClick()
                ButtonItem_KlejonaANA.Checked = True
            End If
        End If

        ' All seven binding options are re-enabled first, so an earlier 2-page choice does not
        ' leave them disabled. Only the 2-page branch below disables them again.
        ButtonItem_ZeszytowaAWA.Enabled = True
        ButtonItem_ZeszytowaANA.Enabled = True
        ButtonItem_SzytoKlejona.Enabled = True
        ButtonItem_SzytoKlejonaCyfra.Enabled = True
        ButtonItem_KartyPowielone.Enabled = True
        ButtonItem_KartyPowieloneK.Enabled = True
        ButtonItem_StronyPowielone.Enabled = True

        ' The 2-page case disables every binding option. No HalfFoldSize branch below matches it,
        ' so HalfFoldSize keeps whatever value it had before.
        If ButtonX_2.Checked = True Then
            SheetLayout.SignatureSize = 2
            ButtonItem_ZeszytowaAWA.Enabled = False
            ButtonItem_SzytoKlejona.Enabled = False
            ButtonItem_ZeszytowaANA.Enabled = False
            ButtonItem_StronyPowielone.Enabled = False
            ButtonItem_KartyPowielone.Enabled = False
            ButtonItem_KartyPowieloneK.Enabled = False
            ButtonItem_SzytoKlejonaCyfra.Enabled = False

        End If
        If ButtonX_4.Checked = True Then
            SheetLayout.SignatureSize = 4

        End If
        If ButtonX_8.Checked = True Then
            SheetLayout.SignatureSize = 8

        End If
        If ButtonX_12.Checked = True Then
            SheetLayout.SignatureSize = 12

        End If
        If ButtonX_16.Checked = True Then
            SheetLayout.SignatureSize = 16

        End If




        ' HalfFoldSize is always half of SignatureSize. For example, the 12-page button gives
        ' SignatureSize 12 and HalfFoldSize 6.
        If ButtonX_4.Checked = True Then
            SheetLayout.HalfFoldSize = 2
        End If
        If ButtonX_8.Checked = True Then
            SheetLayout.HalfFoldSize = 4
        End If

        If ButtonX_12.Checked = True Then
            SheetLayout.HalfFoldSize = 6
        End If
        If ButtonX_16.Checked = True Then
            SheetLayout.HalfFoldSize = 8
        End If


        ' The flag is tested again after RecalculateLayout. The numbering and panel steps
        ' therefore run only if it is still False at that point.
        If SettingsFileWriter.IsRegistered = False Then
            SheetLayout.RefreshSchematicList()
            CBox_SchematFalcowania.Focus()
            SettingsFileWriter.RecalculateLayout()
            If SettingsFileWriter.IsRegistered = False Then
                ' On a valid page count, the signature is rebuilt, placed files are marked, pages
                ' are renumbered and the controls refreshed before the panel is shown. On an
                ' invalid count, only marking and renumbering run.
                If SheetLayout.ValidatePageCount() Then
                    Zmien_skladke_M()
                    SettingsFileWriter.MarkPlacedFiles()
                    PrzenumerujM()
                    SheetLayout.RefreshImpositionControls(False)
                    SplitContainer_ArkuszeM.Panel2.Show()
                    ' This leaves 95 pixels for Panel2. For example, a container height of 600
                    ' gives a splitter distance of 505.
                    SplitContainer_ArkuszeM.SplitterDistance = SplitContainer_ArkuszeM.Height - 95
                    sc_VieweryM.Visible = True
                Else
                    SettingsFileWriter.MarkPlacedFiles()
                    PrzenumerujM()
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Clears every selected row of tabela cell by cell. Column 1 then gets its back and selection
    ''' colours copied from column 3 of the same row. The update call runs once, after all rows are
    ''' cleared, and the wait cursor is shown during the work.
    ''' </summary>
    Private Sub ClearSelectedRows(ByVal sender As Object, ByVal e As System.EventArgs) Handles Item_WyczyscWiersz.Click
        Dim r As Integer
        Me.Cursor = Cursors.WaitCursor
        For Each row As DataGridViewRow In tabela.SelectedRows
            r = row.Index
            tabela.Rows(r).Cells(6).Value = ""
            ' The shared field ImpositionHelper.PageIndexA is the loop counter. After the loop it
            ' holds tabela.ColumnCount, and any code that reads it later sees that value.
            For ImpositionHelper.PageIndexA = 0 To tabela.ColumnCount - 1

                tabela.Rows(r).Cells(ImpositionHelper.PageIndexA).Value = Nothing

                If ImpositionHelper.PageIndexA = 1 Then
                    tabela.Rows(r).Cells(ImpositionHelper.PageIndexA).Style.BackColor = tabela.Rows(r).Cells(3).Style.BackColor
                    tabela.Rows(r).Cells(ImpositionHelper.PageIndexA).Style.SelectionBackColor = tabela.Rows(r).Cells(3).Style.SelectionBackColor
                End If

            Next
        Next
        Aktualizuj_po_zmianie_TSDI(False)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Rebuilds the menu item captions from column 6 of the current row. It uses DGW_ListaPlikowI
    ''' or DGW_ListaPlikowM, depending on which looked-up mode string CurrentOpenMode equals.
    ''' Captions change only when ReverseOrder is True, and that path needs a current row on the
    ''' grid. An empty column 6 shows the uppercased vacancy text instead of a file name.
    ''' </summary>
    Private Sub MenuPK_TabelaStron_PopupOpen(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.PopupOpenEventArgs) Handles MenuPK_TabelaStron.PopupOpen
        If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
            If ImpositionHelper.SingleCutMode = False Then
                If ImpositionHelper.ReverseOrder = True Then
                    Me.Item_UsunStronyZPlikiem.Text = Messages.txtUsun_wszystkie_wiersze_z_plikiem & " " & Path.GetFileName(DGW_ListaPlikowI.Rows(DGW_ListaPlikowI.CurrentRow.Index).Cells(6).Value) & "?"
                    If DGW_ListaPlikowI.Rows(DGW_ListaPlikowI.CurrentRow.Index).Cells(6).Value <> "" Then Me.Item_ZamienPlik.Text = Messages.txtZamien_wszystkie_wiersze_z_plikiem & " " & Path.GetFileName(DGW_ListaPlikowI.Rows(DGW_ListaPlikowI.CurrentRow.Index).Cells(6).Value) & " " & Messages.txtZamien_na
                    If DGW_ListaPlikowI.Rows(DGW_ListaPlikowI.CurrentRow.Index).Cells(6).Value = "" Then Me.Item_ZamienPlik.Text = Messages.txtZamien_wszystkie_wiersze_z_plikiem & " '" & Messages.txtwakat.ToUpper & "' " & Messages.txtZamien_na
                End If

                ' The three sizing and fill items are visible only in this mode and only when
                ' SingleCutMode is False. In every other handled case they are hidden.
                Ustaw_parametry_uzytka.Visible = True
                Item_SzerokoscWysokosc.Visible = True
                Item_AutoWypelnianiePelne.Visible = True
            Else
                If ImpositionHelper.ReverseOrder = True Then
                    Me.Item_UsunStronyZPlikiem.Text = Messages.txtUsun_wszystkie_wiersze_z_plikiem & " " & Path.GetFileName(DGW_ListaPlikowI.Rows(DGW_ListaPlikowI.CurrentRow.Index).Cells(6).Value) & "?"
                    If DGW_ListaPlikowI.Rows(DGW_ListaPlikowI.CurrentRow.Index).Cells(6).Value <> "" Then Me.Item_ZamienPlik.Text = Messages.txtZamien_wszystkie_wiersze_z_plikiem & " " & Path.GetFileName(DGW_ListaPlikowI.Rows(DGW_ListaPlikowI.CurrentRow.Index).Cells(6).Value) & " " & Messages.txtZamien_na
                    If DGW_ListaPlikowI.Rows(DGW_ListaPlikowI.CurrentRow.Index).Cells(6).Value = "" Then Me.Item_ZamienPlik.Text = Messages.txtZamien_wszystkie_wiersze_z_plikiem & " '" & Messages.txtwakat.ToUpper & "' " & Messages.txtZamien_na
                End If

                Ustaw_parametry_uzytka.Visible = False
                Item_SzerokoscWysokosc.Visible = False
                Item_AutoWypelnianiePelne.Visible = False
            End If
        End If
        ' In this mode the captions come from DGW_ListaPlikowM. The three sizing and fill items
        ' are always hidden here.
        If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570) Then
            Item_AutoWypelnianiePelne.Visible = False
            If ImpositionHelper.ReverseOrder = True Then
                Me.Item_UsunStronyZPlikiem.Text = Messages.txtUsun_wszystkie_wiersze_z_plikiem & " " & Path.GetFileName(DGW_ListaPlikowM.Rows(DGW_ListaPlikowM.CurrentRow.Index).Cells(6).Value) & "?"
                If DGW_ListaPlikowM.Rows(DGW_ListaPlikowM.CurrentRow.Index).Cells(6).Value <> "" Then Me.Item_ZamienPlik.Text = Messages.txtZamien_wszystkie_wiersze_z_plikiem & " " & Path.GetFileName(DGW_ListaPlikowM.Rows(DGW_ListaPlikowM.CurrentRow.Index).Cells(6).Value) & " " & Messages.txtZamien_na
                If DGW_ListaPlikowM.Rows(DGW_ListaPlikowM.CurrentRow.Index).Cells(6).Value = "" Then Me.Item_ZamienPlik.Text = Messages.txtZamien_wszystkie_wiersze_z_plikiem & " '" & Messages.txtwakat.ToUpper & "' " & Messages.txtZamien_na
            End If

            Ustaw_parametry_uzytka.Visible = False
            Item_SzerokoscWysokosc.Visible = False
            Item_AutoWypelnianiePelne.Visible = False

        End If

    End Sub

    ''' <summary>
    ''' When the box is checked, the bottom and top bleed inputs copy the NUD_Sz_m value and are
    ''' locked. Unchecking unlocks them but keeps the copied values. Both branches recalculate the
    ''' layout.
    ''' </summary>
    Private Sub OnEqualBleedsCheckChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles ChB_SpadyRowne_m.CheckedChanged
        If ChB_SpadyRowne_m.Checked = True Then

            NUD_Sd_m.Enabled = False
            NUD_Sg_m.Enabled = False
            Label_Gorny_m.Enabled = False
            Label_Dolny_m.Enabled = False
            NUD_Sd_m.Value = NUD_Sz_m.Value
            NUD_Sg_m.Value = NUD_Sz_m.Value
            SettingsFileWriter.RecalculateLayout()
        Else
            NUD_Sd_m.Enabled = True
            NUD_Sg_m.Enabled = True
            Label_Gorny_m.Enabled = True
            Label_Dolny_m.Enabled = True
            SettingsFileWriter.RecalculateLayout()
        End If

    End Sub

    ''' <summary>
    ''' Runs only while IsRegistered is False. When the last row is removed, the grid loses its
    ''' context menu and ReverseOrder resets. The label shows the remaining row count, converted
    ''' from Integer to Text.
    ''' </summary>
    Private Sub OnFileListRowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles DGW_ListaPlikowI.RowsRemoved
        If Not SettingsFileWriter.IsRegistered Then
            If Me.DGW_ListaPlikowI.RowCount = 0 Then
                ContextMenuBar1.SetContextMenuEx(Me.DGW_ListaPlikowI, Nothing)
                ImpositionHelper.ReverseOrder = False
            End If
            Me.Label_StronDoImpozycji_I.Text = DGW_ListaPlikowI.RowCount
        End If

    End Sub

    ''' <summary>
    ''' Works like the handler for the other file list but has no IsRegistered guard, so the label
    ''' and the reset always run.
    ''' </summary>
    Private Sub OnMainListRowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles DGW_ListaPlikowM.RowsRemoved
        If Me.DGW_ListaPlikowM.RowCount = 0 Then
            ContextMenuBar1.SetContextMenuEx(Me.DGW_ListaPlikowM, Nothing)
            ImpositionHelper.ReverseOrder = False
        End If
        Me.Label_StronDoImpozycji_M.Text = DGW_ListaPlikowM.RowCount
    End Sub

End Class
End Namespace
