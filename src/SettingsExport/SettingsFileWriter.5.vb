Imports Imposition
Imports PrintLayout

Namespace SettingsExport
    Partial Module SettingsFileWriter

        Public Sub RebuildFileGrid()

            IsRegistered = True
            ImpositionHelper.ShowPreview = False

            Cursor.Current = Cursors.WaitCursor ' sumuje się ze setem WaitCursor na samym okienku
            Dim index As Integer = 0 'zapamiętuje indeks aktualnie zaznaczonego rekordu
            ' CurrentRow is read only when the grid has rows; with an empty grid the saved index
            ' stays 0.
            If Form_Glowna.DGW_ListaPlikowI.RowCount > 0 Then
                index = Form_Glowna.DGW_ListaPlikowI.CurrentRow.Index
            End If

            For i = 0 To Form_Glowna.ListaPlikow.Items.Count - 1
                ' The grid is emptied only on the first pass and only when the drag-and-drop flag
                ' is off. The flag is cleared on every pass, so it matters only for the first
                ' path. With an empty list the loop does not run and the grid keeps its old rows.
                If i = 0 And Form_Glowna.wczytywanie_dragdrop = False Then
                    Form_Glowna.DGW_ListaPlikowI.RowCount = 0
                End If
                Form_Glowna.wczytywanie_dragdrop = False
                If i >= 0 Then
                    ' Each path is inserted with RowCount - 1 as the position argument, which is
                    ' -1 while the grid is still empty.
                    Form_Glowna.WstawPilkPO(CType(Form_Glowna.ListaPlikow.Items.Item(i), String), Form_Glowna.DGW_ListaPlikowI.RowCount - 1, False, True)
                End If
            Next
            ImpositionHelper.OutputIsPdf = True
            Form_Glowna.zmiana_kolorow = False

            If ImpositionHelper.SingleCutMode = False And Form_Opcje.SB_zmiana_rozmiaru.Value = True And Form_Glowna.DGW_ListaPlikowI.RowCount > 0 Then
                IsRegistered = True
                ' This reads row 0, so it runs only when a file gave the grid a row.
                Form_Glowna.NUD_HNetto_i.Value = Form_Glowna.DGW_ListaPlikowI(3, 0).Value
                Form_Glowna.NUD_VNetto_i.Value = Form_Glowna.DGW_ListaPlikowI(4, 0).Value
                IsRegistered = False
                ImpositionHelper.SpacingC = CType(Form_Glowna.NUD_HNetto_i.Value, Single)
                ImpositionHelper.SpacingD = CType(Form_Glowna.NUD_VNetto_i.Value, Single)
                ' The checks compare the horizontal net size with the vertical one: 210 by 297
                ' gives PDF, 297 by 210 gives GumDrop, and equal sizes fall into the first case.
                If ImpositionHelper.SpacingC <= ImpositionHelper.SpacingD Then
                    ImpositionHelper.ProcessName = "PDF"
                End If
                If ImpositionHelper.SpacingC > ImpositionHelper.SpacingD Then
                    ImpositionHelper.ProcessName = "GumDrop"
                End If
            End If

            RecalculateLayout()

            Form_Glowna.ZmienMenu_DGW_ListaPlikow()

            IsRegistered = True
            Form_Glowna.Aktualizuj_po_zmianie_TSDI(True)
            IsRegistered = False

            ' Reruns the Click handler of whichever rotation button is already checked, so the
            ' current rotation choice is applied again after the rebuild.
            If Form_Glowna.ButtonX_Obrot_0.Checked = True Then
                Form_Glowna.ButtonX_Obrot_0.PerformClick()
            End If
            If Form_Glowna.ButtonX_Obrot_90.Checked = True Then
                Form_Glowna.ButtonX_Obrot_90.PerformClick()
            End If

            ImpositionHelper.OutputIsPdf = True
            Form_Glowna.zmiana_kolorow = False

            If Form_Glowna.DGW_ListaPlikowI.RowCount > 0 Then

                ' The saved index is reused only if that row still exists. For example, with row 5
                ' selected before and 3 rows now, selection falls back to row 0. Column 2 is the
                ' cell that receives focus.
                If Form_Glowna.DGW_ListaPlikowI.RowCount > index Then
                    Form_Glowna.DGW_ListaPlikowI.CurrentCell = Form_Glowna.DGW_ListaPlikowI(2, index)
                Else
                    Form_Glowna.DGW_ListaPlikowI.CurrentCell = Form_Glowna.DGW_ListaPlikowI(2, 0)
                End If
                Form_Glowna.DGW_ListaPlikowI.Focus()

            End If

            ' The name label takes column 6 of the current row, but only when exactly one row is
            ' selected.
            If Form_Glowna.DGW_ListaPlikowI.SelectedRows.Count = 1 Then
                Form_Glowna.Label_nazwa.Text = CType(Form_Glowna.DGW_ListaPlikowI(6, Form_Glowna.DGW_ListaPlikowI.CurrentRow.Index).Value, String)
            End If

        End Sub

        ''' <summary>
        ''' Refills the M grid the same way, then sets the second spacing pair from row 0. It
        ''' refreshes the schematic list, the layout tables and the imposition controls before
        ''' recalculating. The folding-scheme index is stored in SheetLayout.FooterHeight first, so
        ''' it can be restored at the end.
        ''' </summary>
        Public Sub RebuildSecondFileGrid()

            SheetLayout.FooterHeight = Form_Glowna.CBox_SchematFalcowania.SelectedIndex
            IsRegistered = True
            ImpositionHelper.ShowPreview = False

            Cursor.Current = Cursors.WaitCursor ' sumuje się ze setem WaitCursor na samym okienku

            For i = 0 To Form_Glowna.ListaPlikow.Items.Count - 1
                If i = 0 And Form_Glowna.wczytywanie_dragdrop = False Then
                    Form_Glowna.DGW_ListaPlikowM.RowCount = 0
                End If
                Form_Glowna.wczytywanie_dragdrop = False
                If i >= 0 Then
                    Form_Glowna.WstawPilkPO(CType(Form_Glowna.ListaPlikow.Items.Item(i), String), Form_Glowna.DGW_ListaPlikowM.RowCount - 1, False, True)
                End If
            Next


            ImpositionHelper.OutputIsPdf = True
            Form_Glowna.zmiana_kolorow = False

            ImpositionHelper.ReverseOrder = True
            IsRegistered = True
            Form_Glowna.NUD_HNetto_m.Value = Form_Glowna.DGW_ListaPlikowM(3, 0).Value
            Form_Glowna.NUD_VNetto_m.Value = Form_Glowna.DGW_ListaPlikowM(4, 0).Value
            ImpositionHelper.SpacingE = CType(Form_Glowna.NUD_HNetto_m.Value, Single)
            ImpositionHelper.SpacingF = CType(Form_Glowna.NUD_VNetto_m.Value, Single)
            ImpositionHelper.OutputIsPdf = True
            If ImpositionHelper.OutputIsPdf = True Then
                SheetLayout.RefreshSchematicList()

                Form_Glowna.Aktualizuj_po_zmianie_TSDI(False)

                SheetLayout.BuildLayoutTables()
                SheetLayout.RefreshImpositionControls(True)
            End If


            IsRegistered = False
            RecalculateLayout()
            IsRegistered = False


            ' Selection moves to row 0 whenever the file list has items; any earlier selection is
            ' not kept.
            If Form_Glowna.ListaPlikow.Items.Count() > 0 Then

                Form_Glowna.DGW_ListaPlikowM.CurrentCell = Form_Glowna.DGW_ListaPlikowM(2, 0)
                Form_Glowna.DGW_ListaPlikowM.Focus()

            End If

            If Form_Glowna.DGW_ListaPlikowM.SelectedRows.Count = 1 Then
                Form_Glowna.Label_nazwa.Text = CType(Form_Glowna.DGW_ListaPlikowM(6, Form_Glowna.DGW_ListaPlikowM.CurrentRow.Index).Value, String)
            End If

            ' Falls back to 0 when the stored index no longer fits the combo box. For example, a
            ' stored index of 4 with only 4 items selects item 0.
            If Form_Glowna.CBox_SchematFalcowania.Items.Count() <= SheetLayout.FooterHeight Then
                Form_Glowna.CBox_SchematFalcowania.SelectedIndex = 0
            Else
                Form_Glowna.CBox_SchematFalcowania.SelectedIndex = SheetLayout.FooterHeight
            End If

        End Sub


#Region "Dialogowe otwieranie plików"

        ''' <summary>
        ''' Shows the multi-select open dialog; a cancelled dialog only resets the cursor.
        ''' </summary>
        Public Sub BrowseFiles()

            If Form_Glowna.OpenFileDialog1.ShowDialog() = DialogResult.OK Then


                ' In this mode the lower sheets panel is hidden while loading and the M grid is
                ' rebuilt. If page validation passes, the panel is shown again. Otherwise pages
                ' are renumbered and the title and first page size are read from the page table.
                If CurrentOpenMode = Resources2.StringTable.LookupText(96570) Then
                    Form_Glowna.SplitContainer_ArkuszeM.Panel2.Hide()
                    Form_Glowna.SplitContainer_ArkuszeM.SplitterDistance = 0

                    Cursor.Current = Cursors.WaitCursor ' sumuje się ze setem WaitCursor na samym okienku

                    Form_Glowna.ListaPlikow.Items.Clear()

                    ' The list is cleared and refilled in the dialog's order, and Sorted is turned
                    ' off after the paths are added.
                    For Each FileName In Form_Glowna.OpenFileDialog1.FileNames
                        Form_Glowna.ListaPlikow.Items.Add(FileName)
                    Next

                    Form_Glowna.ListaPlikow.Sorted = False

                    Form_Glowna.wczytywanie_dragdrop = False

                    RebuildSecondFileGrid()

                    If SheetLayout.ValidatePageCount() Then

                        Form_Glowna.Aktualizuj_po_zmianie_TSDI(False)
                        ' Places the viewer splitter at half the width less 6, so a width of 800
                        ' gives 394.
                        Form_Glowna.sc_VieweryM.SplitterDistance = (Form_Glowna.sc_VieweryM.Width / 2) - 6

                        Form_Glowna.SplitContainer_ArkuszeM.Panel2.Show()
                        ' Places the splitter 95 pixels above the bottom, so a height of 600 gives
                        ' 505.
                        Form_Glowna.SplitContainer_ArkuszeM.SplitterDistance = Form_Glowna.SplitContainer_ArkuszeM.Height - 95
                    Else
                        Form_Glowna.PrzenumerujM()
                        Form_Glowna.sc_VieweryM.SplitterDistance = (Form_Glowna.sc_VieweryM.Width / 2) - 6

                        ' The title and page size are taken from the first page row, and only
                        ' when the table has rows.
                        If Form_Glowna.tabela.RowCount > 0 Then
                            ImpositionHelper.DocTitle = Form_Glowna.tabela(6, 0).Value
                            ImpositionHelper.FirstPageWidth = Form_Glowna.tabela(7, 0).Value
                            ImpositionHelper.FirstPageHeight = Form_Glowna.tabela(8, 0).Value


                            ImpositionHelper.MirrorPages = True
                            Form_Glowna.ContextMenuBar1.SetContextMenuEx(Form_Glowna.tabela, Form_Glowna.MenuPK_TabelaStron)
                        End If
                    End If

                    Form_Glowna.ZmienMenu_DGW_ListaPlikow()

                    IsRegistered = False
                    ImpositionHelper.ReverseOrder = True
                    IsRegistered = False
                    Form_Glowna.DGW_ListaPlikowM.Focus()

                End If

                If CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then

                    Cursor.Current = Cursors.WaitCursor ' sumuje się ze setem WaitCursor na samym okienku

                    Form_Glowna.ListaPlikow.Items.Clear()

                    For Each FileName In Form_Glowna.OpenFileDialog1.FileNames
                        Form_Glowna.ListaPlikow.Items.Add(FileName)
                    Next

                    Form_Glowna.ListaPlikow.Sorted = False

                    Form_Glowna.wczytywanie_dragdrop = False

                    RebuildFileGrid()
                    IsRegistered = False
                    ImpositionHelper.ReverseOrder = True
                    Form_Glowna.ZmienMenu_DGW_ListaPlikow()

                    IsRegistered = False
                    Form_Glowna.DGW_ListaPlikowI.Focus()

                End If

            End If
            ' The cursor is reset on every path through the method, including a cancelled dialog.
            Cursor.Current = Cursors.Default
        End Sub

#End Region

    End Module
End Namespace
