' Event handlers for the main form that keep its two file grids, sheet list, PDF viewers and
' labels in step with the imposition state. Most of them read or write shared static fields on
' ImpositionHelper and SettingsFileWriter rather than passing values along. They then call the
' form's summary, renumbering and drawing routines (Podsumuj_skladke_I, Przenumeruj, rysuj_ctp) so
' the display matches the changed state. Several handlers branch on
' SettingsFileWriter.CurrentOpenMode, so the same click can do less in one mode than in another.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.SuperGrid
Imports System.Text
Imports System.Drawing.Point
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Imports System.Security.Permissions
Imports Resources2
Imports SettingsExport
Imports Imposition
Imports LabelGridLayout

Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Private Sub SyncFileListAndRecalculate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX_SkopiujDoAkcydensów.Click
        DGW_ListaPlikowI.RowCount = DGW_ListaPlikowM.RowCount
        Dim r As Integer = 0
        Dim c As Integer = 0

        ' zmiana_kolorow stays True through the copy and all setup below and is reset only just
        ' before the final recalculation.
        zmiana_kolorow = True
        For r = 0 To DGW_ListaPlikowM.RowCount - 1
            For c = 0 To DGW_ListaPlikowM.ColumnCount - 1
                DGW_ListaPlikowI(c, r).Value = DGW_ListaPlikowM(c, r).Value
            Next
        Next

        ImpositionHelper.OutputIsPdf = True
        ' Only the first row whose columns 3 and 4 are both positive supplies the net size, and
        ' Exit For stops the search there. A 210 x 297 size gives SpacingC <= SpacingD and the
        ' first ProcessName text; 297 x 210 gives the second.
        If Form_Opcje.SB_zmiana_rozmiaru.Value Then
            For r = 0 To DGW_ListaPlikowI.RowCount - 1
                If DGW_ListaPlikowI.Item(3, r).Value > 0 And DGW_ListaPlikowI.Item(4, r).Value > 0 And DGW_ListaPlikowI.Item(3, r).Value <> Nothing And DGW_ListaPlikowI.Item(4, r).Value <> Nothing Then
                    NUD_HNetto_i.Value = DGW_ListaPlikowI.Item(3, r).Value
                    NUD_VNetto_i.Value = DGW_ListaPlikowI.Item(4, r).Value
                    ImpositionHelper.SpacingC = System.Convert.ToSingle(NUD_HNetto_i.Value)
                    ImpositionHelper.SpacingD = System.Convert.ToSingle(NUD_VNetto_i.Value)
                    If ImpositionHelper.SpacingC <= ImpositionHelper.SpacingD Then ImpositionHelper.ProcessName = StringTable.LookupText(28476)
                    If ImpositionHelper.SpacingC > ImpositionHelper.SpacingD Then
                        ImpositionHelper.ProcessName = StringTable.LookupText(17202)
                    End If
                    Exit For
                End If
            Next
        End If
        ImpositionHelper.OutputIsPdf = True

        ' Column 2 of row 0 is made current only when ListaPlikow has items, which relies on the
        ' copied grid then having a row 0.
        If ListaPlikow.Items.Count > 0 Then
            DGW_ListaPlikowI.CurrentCell = DGW_ListaPlikowI.Item(2, 0)
            DGW_ListaPlikowI.Focus()
        End If
        ' The name label is filled from column 6 of the current row only when exactly one row is
        ' selected.
        If DGW_ListaPlikowI.SelectedRows.Count = 1 Then Label_nazwa.Text = DGW_ListaPlikowI.Item(6, DGW_ListaPlikowI.CurrentRow.Index).Value

        ' Every slot on every sheet is checked, and either of its two stored entries that refers
        ' to a row number beyond the copied grid is reset to 0. With 5 rows, an entry of 7 becomes
        ' 0, so no placement points at a file row that does not exist.
        For ImpositionHelper.PageIndexA = 1 To DGW_Arkusze.ColumnCount
            For ImpositionHelper.CountA = 1 To NUD_UzytkiWiersze.Value
                For ImpositionHelper.CountB = 1 To NUD_UzytkiKolumny.Value
                    If ImpositionHelper.CutPlacementB(ImpositionHelper.CountB, ImpositionHelper.CountA, ImpositionHelper.PageIndexA, 0) > DGW_ListaPlikowI.Rows.Count Then ImpositionHelper.CutPlacementB(ImpositionHelper.CountB, ImpositionHelper.CountA, ImpositionHelper.PageIndexA, 0) = 0
                    If ImpositionHelper.CutPlacementB(ImpositionHelper.CountB, ImpositionHelper.CountA, ImpositionHelper.PageIndexA, 1) > DGW_ListaPlikowI.Rows.Count Then ImpositionHelper.CutPlacementB(ImpositionHelper.CountB, ImpositionHelper.CountA, ImpositionHelper.PageIndexA, 1) = 0
                Next
            Next
        Next

        ' IsRegistered is cleared here and again further down, so it is False both while the
        ' simulated tab click runs and afterwards.
        SettingsFileWriter.IsRegistered = False
        ImpositionHelper.zmiana_arkusza_bylo = True
        RibbonTabItem_IMPOZYCJONER.RaiseClick()

        ' The title and page size come only from the first row of tabela, and only when it has rows.
        If tabela.RowCount > 0 Then
            ImpositionHelper.Rozmiar_strony_od_M = tabela.Item(6, 0).Value
            ImpositionHelper.FirstPageWidthInkjet = tabela.Item(7, 0).Value
            ImpositionHelper.FirstPageHeightInkjet = tabela.Item(8, 0).Value
            ImpositionHelper.zmiana_arkusza_bylo = True
            ContextMenuBar1.SetContextMenuEx(tabela, MenuPK_TabelaStron)
        End If

        ZmienMenu_DGW_ListaPlikow()

        SettingsFileWriter.DetailLevel = StringTable.LookupText(118998)
        SettingsFileWriter.CurrentOpenMode = StringTable.LookupText(104850)
        SettingsFileWriter.IsRegistered = False
        zmiana_kolorow = False
        ' Both branches mark placed files, renumber and redraw. They differ only in the summary
        ' step: GridLabelModule.RecalculateSummaries in single-cut mode, Podsumuj_skladke_I
        ' otherwise.
        If ImpositionHelper.SingleCutMode Then
            SettingsFileWriter.MarkPlacedFiles()
            GridLabelModule.RecalculateSummaries(True)
            Przenumeruj()
            rysuj_ctp()
        Else
            SettingsFileWriter.MarkPlacedFiles()
            Podsumuj_skladke_I()
            Przenumeruj()
            rysuj_ctp()
        End If
        Cursor.Current = Cursors.Default
        DGW_ListaPlikowI.Focus()

    End Sub

    Private Sub ExpandOffsetPanelOnResize(ByVal sender As Object, ByVal e As System.EventArgs) Handles exp_OpcjeWykonczeniowe.Resize
        ' The offset plates panel is only ever expanded here, never collapsed, and only when the
        ' panel is at least 696 tall and offset mode is on.
        If exp_OpcjeWykonczeniowe.Height >= 696 Then
            If RB_TrybOffsetowy.Value Then
                exp_PlytyPapieryOffset_I.Expanded = True
            End If
        End If
    End Sub

    Private Sub ToggleViewerMagnifierMode(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Lupka_I.Click, btn_Lupka_M.Click
        If CallByName(sender, StringTable.LookupText(17238), CallType.Get) = StringTable.LookupText(119838) Then
            If btn_Lupka_I.Checked Then
                btn_WorkMode_I.Checked = False
                Viewer1I.WorkMode = CType(516, O2S.Components.PDFView4NET.UserInteractiveWorkMode)
                Viewer2I.WorkMode = CType(516, O2S.Components.PDFView4NET.UserInteractiveWorkMode)
                Viewer1I.Cursor = System.Windows.Forms.Cursors.Cross
                Viewer2I.Cursor = System.Windows.Forms.Cursors.Cross
            Else
                Viewer1I.WorkMode = CType(0, O2S.Components.PDFView4NET.UserInteractiveWorkMode)
                Viewer2I.WorkMode = CType(0, O2S.Components.PDFView4NET.UserInteractiveWorkMode)
                Viewer1I.Cursor = System.Windows.Forms.Cursors.Default
                Viewer2I.Cursor = System.Windows.Forms.Cursors.Default
            End If
        End If
        If CallByName(sender, StringTable.LookupText(17238), CallType.Get) = StringTable.LookupText(140262) Then
            If btn_Lupka_M.Checked Then
                btn_WorkMode_M.Checked = False
                Viewer1M.WorkMode = CType(516, O2S.Components.PDFView4NET.UserInteractiveWorkMode)
                Viewer2M.WorkMode = CType(516, O2S.Components.PDFView4NET.UserInteractiveWorkMode)
                Viewer1M.Cursor = System.Windows.Forms.Cursors.Cross
                Viewer2M.Cursor = System.Windows.Forms.Cursors.Cross
            Else
                Viewer1M.WorkMode = CType(0, O2S.Components.PDFView4NET.UserInteractiveWorkMode)
                Viewer2M.WorkMode = CType(0, O2S.Components.PDFView4NET.UserInteractiveWorkMode)
                Viewer1M.Cursor = System.Windows.Forms.Cursors.Default
                Viewer2M.Cursor = System.Windows.Forms.Cursors.Default
            End If
        End If
    End Sub

    Private Sub UpdateSymmetryLabels(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX_SpadySymetryczne.Click
        ' Symmetric mode labels the sides with the first character of txtW_F and with txtZ;
        ' otherwise the L and P resource strings are used. Both cases share the same suffix, and
        ' the CTP preview is redrawn afterwards.
        If Me.ButtonX_SpadySymetryczne.Checked Then
            Me.LabelItemLS.Text = Strings.Left(Messages.txtW_F, 1) + StringTable.LookupText(17046)
            Me.LabelItemPS.Text = Messages.txtZ + StringTable.LookupText(17046)
        Else
            Me.LabelItemLS.Text = Messages.ResourceStringL + StringTable.LookupText(17046)
            Me.LabelItemPS.Text = Messages.ResourceStringP + StringTable.LookupText(17046)
        End If

        Me.Refresh()
        RenderCtpNormal()
    End Sub

    Private Sub Button_UsunNieaktywne_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_UsunNieaktywne.Click
        Dim i As Integer = 0
        ' _sheetChanged stays False for the whole loop and is set back to True only after the
        ' single final redraw.
        _sheetChanged = False
        ' Sheets are visited from last to first so that removing column i does not shift the
        ' columns still to be checked. A sheet whose flag is False is removed unless it is the
        ' only one left.
        For i = DGW_Arkusze.ColumnCount To 1 Step -1
            If Not ImpositionHelper.SheetFlags(i) And DGW_Arkusze.ColumnCount > 1 Then UsunArkusz(i)
            ' After a removal past the end, the last remaining column is selected. The active
            ' sheet number then comes from that cell through Val, which gives 0 for non-numeric
            ' text. Summary and numbering are recomputed on every pass.
            If i > DGW_Arkusze.ColumnCount Then DGW_Arkusze.Item(DGW_Arkusze.ColumnCount - 1, 0).Selected = True
            ImpositionHelper.ActiveSheetColumn = Val(DGW_Arkusze.CurrentCell.Value)
            Podsumuj_skladke_I_KreatorFalse()
            Przenumeruj()
        Next
        rysuj_ctp()
        _sheetChanged = True
    End Sub

    Private Sub EditSelectedFileRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGW_ListaPlikowM.CellDoubleClick
        ' The correction dialog opens only for a row with a non-empty column 6 and a zero in
        ' column 17. A non-numeric string in column 17 rules the row out before the numeric test.
        ' ReverseOrder is False while the dialog is open and True afterwards, whatever the result.
        ' Zmien_skladke_M runs only in one open mode.
        If DGW_ListaPlikowM.Item(6, DGW_ListaPlikowM.CurrentRow.Index).Value <> "" AndAlso Not (TypeOf DGW_ListaPlikowM.Item(17, DGW_ListaPlikowM.CurrentRow.Index).Value Is String AndAlso Not IsNumeric(DGW_ListaPlikowM.Item(17, DGW_ListaPlikowM.CurrentRow.Index).Value)) AndAlso DGW_ListaPlikowM.Item(17, DGW_ListaPlikowM.CurrentRow.Index).Value = 0 Then
            ImpositionHelper.ReverseOrder = False
            If SettingsFileWriter.ShowFormDialog(Form_Koryguj, Me) <> DialogResult.Cancel Then
                ImpositionHelper.ReverseOrder = True
                If SettingsFileWriter.CurrentOpenMode = StringTable.LookupText(96570) Then
                    Zmien_skladke_M()
                End If
                Przenumeruj()
            End If
            ImpositionHelper.ReverseOrder = True
        End If
    End Sub

    Private Sub SyncWarningPanelVisibility(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label_Ostrzezenie_M.VisibleChanged
        ' TableLayoutPanel47 is visible exactly when the warning label is hidden.
        TableLayoutPanel47.Visible = Not Label_Ostrzezenie_M.Visible
    End Sub

    Private Sub SyncExecuteButtonState(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX3_WykonajImpozycje_M.EnabledChanged
        ' The M execute button's enabled state is mirrored onto the other execute button only in
        ' one open mode; in other modes they change independently.
        If SettingsFileWriter.CurrentOpenMode = StringTable.LookupText(96570) Then ButtonX3_WykonajImpozycje.Enabled = ButtonX3_WykonajImpozycje_M.Enabled
    End Sub

    ''' <summary>
    ''' Lets the markers options button reuse SettingsMenuClick, which takes mouse event data.
    ''' </summary>
    Private Sub ForwardMouseEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX_ZnacznikiOpcje.Click
        ' Event data other than MouseEventArgs is forwarded as a single left click.
        Dim mouseArgs As MouseEventArgs = TryCast(e, MouseEventArgs)
        If mouseArgs Is Nothing Then mouseArgs = New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)
        SettingsMenuClick(sender, mouseArgs)
    End Sub

End Class
End Namespace
