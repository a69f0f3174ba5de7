Imports System.IO
Imports System.Threading.Thread
Imports System.Drawing
Imports Impozycjoner.Drukarki
Imports Impozycjoner.Operacje_na_Stronach
Imports Impozycjoner.FUNKCJEpomocnicze
Imports DevComponents.DotNetBar.Controls
Imports Imposition
Imports SettingsExport
Imports PrintLayout

Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region "menu główne"

    ''' <summary>
    ''' The clicked button is read late-bound through sender.Name. Only one of the two branches below
    ''' runs because the two button names differ.
    ''' </summary>
    Private Sub ExportViewerImages(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Zapisz_I.Click, btn_Zapisz_M.Click

        Cursor = Cursors.WaitCursor
        SaveFileDialog1.FileName = Slowa_kluczowe.bmp_mono
        If sender.Name = btn_Zapisz_I.Name Then
            If DGW_ListaPlikowI.RowCount > 0 Then
                Dim l As Integer
                l = DGW_ListaPlikowI.RowCount - 1
                ImpositionHelper.PageIndexA = 0
                ' ImpositionHelper.PageIndexA is the loop counter, so afterwards it holds the
                ' matching row or RowCount. If no row has a path in column 6 and 0 in column 17,
                ' InitialDirectory keeps its previous value.
                Do While ImpositionHelper.PageIndexA <= l
                    If DGW_ListaPlikowI.Item(6, ImpositionHelper.PageIndexA).Value <> "" And DGW_ListaPlikowI.Item(17, ImpositionHelper.PageIndexA).Value = 0 Then
                        SaveFileDialog1.InitialDirectory = IO.Path.GetDirectoryName(DGW_ListaPlikowI.Item(6, ImpositionHelper.PageIndexA).Value)
                        Exit Do
                    End If
                    ImpositionHelper.PageIndexA += 1
                Loop
            Else
                SaveFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            End If
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

                Cursor = Cursors.WaitCursor
                ' zapis kont
                If Viewer1I.Visible Then
                    ' This loop ends only when CanCreateOutputFile returns True or FileLocked
                    ' becomes True.
                    Do While Not ImpositionHelper.CanCreateOutputFile(Path.Combine(IO.Path.GetDirectoryName(SaveFileDialog1.FileName), Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName) + Slowa_kluczowe.cont_bmp))
                        If ImpositionHelper.FileLocked = True Then Exit Do
                    Loop
                    If ImpositionHelper.FileLocked = True Then
                        Cursor = Cursors.Default
                        ' When the file is locked, nothing is saved and the target folder is
                        ' opened instead. Exit Sub skips the rect file and the final opening, so
                        ' the cursor is reset here and not at the end.
                        System.Diagnostics.Process.Start(IO.Path.GetDirectoryName(System.IO.Path.Combine(IO.Path.GetDirectoryName(SaveFileDialog1.FileName), Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName) + Slowa_kluczowe.cont_bmp)), TopMost.ToString())
                        Exit Sub
                    Else
                        ' The output name is built from the directory and base name of the chosen
                        ' file plus a suffix. For example, C:\prace\arkusz.pdf gives
                        ' C:\prace\arkusz followed by cont_bmp, so any extension the user typed is
                        ' dropped.
                        GetPdfDocumentOne().Save(Path.Combine(IO.Path.GetDirectoryName(SaveFileDialog1.FileName), Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName) + Slowa_kluczowe.cont_bmp))
                        Cursor = Cursors.Default
                    End If
                End If
                Cursor = Cursors.WaitCursor
                ' zapis rect
                If Viewer2I.Visible Then

                    Do While Not ImpositionHelper.CanCreateOutputFile(Path.Combine(IO.Path.GetDirectoryName(SaveFileDialog1.FileName), Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName) + Slowa_kluczowe.rect_bmp))
                        If ImpositionHelper.FileLocked = True Then Exit Do
                    Loop
                    If ImpositionHelper.FileLocked = True Then
                        Cursor = Cursors.Default
                        System.Diagnostics.Process.Start(IO.Path.GetDirectoryName(System.IO.Path.Combine(IO.Path.GetDirectoryName(SaveFileDialog1.FileName), Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName) + Slowa_kluczowe.rect_bmp)), TopMost.ToString())
                        Exit Sub
                    Else
                        GetPdfDocumentTwo().Save(Path.Combine(IO.Path.GetDirectoryName(SaveFileDialog1.FileName), Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName) + Slowa_kluczowe.rect_bmp))
                        Cursor = Cursors.Default
                    End If
                End If
                ' Files are opened only after every visible view is saved, so an early exit on a
                ' locked file opens none of them.
                If Viewer1I.Visible Then System.Diagnostics.Process.Start(System.IO.Path.Combine(IO.Path.GetDirectoryName(SaveFileDialog1.FileName), Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName) + Slowa_kluczowe.cont_bmp))
                If Viewer2I.Visible Then System.Diagnostics.Process.Start(System.IO.Path.Combine(IO.Path.GetDirectoryName(SaveFileDialog1.FileName), Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName) + Slowa_kluczowe.rect_bmp))
            End If
        End If

        If sender.Name = btn_Zapisz_M.Name Then    ' czy ma być zap na M czyli arkuszach
            If DGW_ListaPlikowM.RowCount > 0 Then
                Dim l As Integer
                l = DGW_ListaPlikowM.RowCount - 1
                ImpositionHelper.PageIndexA = 0
                Do While ImpositionHelper.PageIndexA <= l
                    If DGW_ListaPlikowM.Item(6, ImpositionHelper.PageIndexA).Value <> "" And DGW_ListaPlikowM.Item(17, ImpositionHelper.PageIndexA).Value = 0 Then
                        SaveFileDialog1.InitialDirectory = IO.Path.GetDirectoryName(DGW_ListaPlikowM.Item(6, ImpositionHelper.PageIndexA).Value)
                        Exit Do
                    End If
                    ImpositionHelper.PageIndexA += 1
                Loop
            Else
                SaveFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            End If

            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Cursor = Cursors.WaitCursor
                If Viewer1M.Visible Then  ' zapis kont
                    Do While Not ImpositionHelper.CanCreateOutputFile(Path.Combine(IO.Path.GetDirectoryName(SaveFileDialog1.FileName), Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName) + Slowa_kluczowe.cont_bmp))
                        If ImpositionHelper.FileLocked = True Then Exit Do
                    Loop
                    If ImpositionHelper.FileLocked = True Then
                        Cursor = Cursors.Default
                        System.Diagnostics.Process.Start(IO.Path.GetDirectoryName(System.IO.Path.Combine(IO.Path.GetDirectoryName(SaveFileDialog1.FileName), Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName) + Slowa_kluczowe.cont_bmp)), TopMost.ToString())
                        Exit Sub
                    Else
                        GetPdfDocument1().Save(Path.Combine(IO.Path.GetDirectoryName(SaveFileDialog1.FileName), Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName) + Slowa_kluczowe.cont_bmp))
                        Cursor = Cursors.Default
                    End If

                End If
                Cursor = Cursors.WaitCursor
                If Viewer2M.Visible Then ' zapis rect
                    Do While Not ImpositionHelper.CanCreateOutputFile(Path.Combine(IO.Path.GetDirectoryName(SaveFileDialog1.FileName), Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName) + Slowa_kluczowe.rect_bmp))
                        If ImpositionHelper.FileLocked = True Then Exit Do
                    Loop
                    If ImpositionHelper.FileLocked = True Then
                        Cursor = Cursors.Default
                        System.Diagnostics.Process.Start(IO.Path.GetDirectoryName(System.IO.Path.Combine(IO.Path.GetDirectoryName(SaveFileDialog1.FileName), Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName) + Slowa_kluczowe.rect_bmp)), TopMost.ToString())
                        Exit Sub
                    Else
                        GetPdfDocument2().Save(Path.Combine(IO.Path.GetDirectoryName(SaveFileDialog1.FileName), Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName) + Slowa_kluczowe.rect_bmp))
                        Cursor = Cursors.Default
                    End If

                End If
                If Viewer1M.Visible Then System.Diagnostics.Process.Start(System.IO.Path.Combine(IO.Path.GetDirectoryName(SaveFileDialog1.FileName), Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName) + Slowa_kluczowe.cont_bmp))
                If Viewer2M.Visible Then System.Diagnostics.Process.Start(System.IO.Path.Combine(IO.Path.GetDirectoryName(SaveFileDialog1.FileName), Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName) + Slowa_kluczowe.rect_bmp))
            End If
        End If

        Cursor = Cursors.Default
    End Sub
    ' naniesienie marek
    Private Sub ShowExtraLoader(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_StartNakladacz2.Click
        SettingsFileWriter.ShowFormDialog(Dodatkowe_Nakladacz, Me)
    End Sub


    Private Sub SyncGridsAndRefresh(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX_SkopiujDoKsiazek.Click
        ' The lower panel stays hidden and collapsed while the layout is rebuilt. It is shown
        ' again only when ValidatePageCount passes.
        SplitContainer_ArkuszeM.Panel2.Hide()
        SplitContainer_ArkuszeM.SplitterDistance = 0
        ' Setting RowCount drops rows left over from an earlier copy.
        DGW_ListaPlikowM.RowCount = DGW_ListaPlikowI.RowCount
        Dim k As Integer = 0
        Dim x As Integer = 0
        ' The flag stays True for the whole copy and size pickup and is reset further down.
        zmiana_kolorow = True
        For k = 0 To DGW_ListaPlikowI.RowCount - 1
            For x = 0 To DGW_ListaPlikowI.ColumnCount - 1
                ' The cells are copied by position, so the sheet grid needs at least as many
                ' columns as the page grid.
                DGW_ListaPlikowM.Item(x, k).Value = DGW_ListaPlikowI.Item(x, k).Value
            Next
        Next
        ImpositionHelper.OutputIsPdf = True
        If Form_Opcje.SB_zmiana_rozmiaru.Value = True Then
            For k = 0 To DGW_ListaPlikowM.RowCount - 1
                ' The first row with a positive width in column 3 and a positive height in column
                ' 4 sets the net size. Rows without a size are skipped.
                If DGW_ListaPlikowM.Item(3, k).Value > 0 And DGW_ListaPlikowM.Item(4, k).Value > 0 And DGW_ListaPlikowM.Item(3, k).Value <> Nothing And DGW_ListaPlikowM.Item(4, k).Value <> Nothing Then
                    ' A NumericUpDown throws ArgumentOutOfRangeException when the value lies
                    ' outside its Minimum to Maximum range.
                    NUD_HNetto_m.Value = DGW_ListaPlikowM.Item(3, k).Value
                    NUD_VNetto_m.Value = DGW_ListaPlikowM.Item(4, k).Value
                    ImpositionHelper.SpacingE = NUD_HNetto_m.Value
                    ImpositionHelper.SpacingF = NUD_VNetto_m.Value
                    Exit For
                End If
            Next
        End If
        ImpositionHelper.OutputIsPdf = True
        zmiana_kolorow = False
        ImpositionHelper.ReverseOrder = True
        SettingsFileWriter.IsRegistered = True
        ImpositionHelper.OutputIsPdf = True
        SettingsFileWriter.IsRegistered = False
        If ImpositionHelper.OutputIsPdf = True Then
            SheetLayout.RefreshSchematicList()
            SheetLayout.BuildLayoutTables()
        End If
        If SettingsFileWriter.IsRegistered = False Then Przenumeruj()
        Cursor.Current = Cursors.Default
        ' The label is set only when exactly one row is selected, and it takes the file path from
        ' the current row.
        If DGW_ListaPlikowM.SelectedRows.Count = 1 Then Label_nazwa.Text = DGW_ListaPlikowM.Item(6, DGW_ListaPlikowM.CurrentRow.Index).Value
        ' The sheet tab is opened before the splitters are sized, so the widths used below belong
        ' to the visible tab.
        RibbonTabItem_MULTI.RaiseClick()
        If SheetLayout.ValidatePageCount() = True Then
            ' The splitter goes 6 px left of the middle. For example, a width of 1000 puts it at
            ' 494.
            sc_VieweryM.SplitterDistance = (sc_VieweryM.Width / 2) - 6
            Aktualizuj_po_zmianie_TSDI(False)
            SplitContainer_ArkuszeM.Panel2.Show()
            ' The lower panel keeps 95 px. For example, a height of 700 puts the splitter at 605.
            SplitContainer_ArkuszeM.SplitterDistance = SplitContainer_ArkuszeM.Height - 95
        Else
            PrzenumerujM()
            ' With an empty page table, the display settings and the context menu are left
            ' unchanged.
            If tabela.RowCount > 0 Then
                ImpositionHelper.DocTitle = tabela.Item(6, 0).Value   ' ustawienie pierwszego pliku do wyswietlenia, a co za tym idzie od którego stronicowanie
                ImpositionHelper.FirstPageWidth = tabela.Item(7, 0).Value
                ImpositionHelper.FirstPageHeight = tabela.Item(8, 0).Value
                ImpositionHelper.MirrorPages = True
                ContextMenuBar1.SetContextMenuEx(tabela, MenuPK_TabelaStron)
            End If
        End If
        Cursor.Current = Cursors.Default
        DGW_ListaPlikowM.Focus()
    End Sub

#End Region

End Class
End Namespace
