' Handles events on the main ribbon form. It re-runs the layout steps when the folding scheme
' changes, and it fills the current row of the grids from one of three preset rows. It also keeps
' the preset menu's check marks in step and opens dialogs and folders. The preset handlers and the
' popup handler share SheetLayout.SchemeGrid4x9(0, 0): each preset click stores its number there,
' and opening MenuPK_Multi reads that number back to tick the matching item. The folding-scheme
' handler does nothing unless ImpositionHelper.OutputIsPdf is True, and it then calls the
' SheetLayout steps in a fixed order before any refresh.
Imports System.Drawing.Drawing2D
Imports DevComponents.DotNetBar
Imports System.Drawing.Printing
Imports Imposition
Imports PrintLayout
Imports SettingsExport
Imports LabelGridLayout

Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits Office2007RibbonForm

    ''' <summary>
    ''' Rebuilds the layout from the newly chosen folding scheme. It then either renumbers or
    ''' reapplies the summary and page layout, and finally recalculates and may refresh the
    ''' controls.
    ''' </summary>
    Public Sub CBox_SchematFalcowania_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBox_SchematFalcowania.SelectedIndexChanged
        ' zmiana opcji falcowania gdy jest imnpozycja
        If ImpositionHelper.OutputIsPdf = True Then
            ' The localized text of the selected item is split on single spaces, so each
            ' space-separated token becomes one element of FoldingSchemeParts; two spaces in a row
            ' would give an empty element.
            SheetLayout.FoldingSchemeParts = SheetLayout.LocalizeString(CStr(CBox_SchematFalcowania.SelectedItem)).Split(" "c)
            ' Must follow the assignment above so that the tables are built from the new scheme
            ' parts and not the previous ones.
            SheetLayout.BuildLayoutTables()
            ' Renumbering is only considered for lists of fewer than four rows. With four or more
            ' rows the five ButtonItems below are ignored, and only the reverse-order branch can
            ' run.
            If DGW_ListaPlikowM.RowCount < 4 Then
                ' One checked item among these five is enough to send control to Przenumeruj
                ' instead of the summary and layout pair.
                If (ButtonItem_ZeszytowaAWA.Checked = True) Or (ButtonItem_ZeszytowaANA.Checked = True) Or (ButtonItem_SzytoKlejona.Checked = True) Or (ButtonItem_SzytoKlejonaCyfra.Checked = True) Or (ButtonItem_KartyPowielone.Checked = True) Then
                    Przenumeruj()
                Else
                    ' Both calls need ReverseOrder True and an even row count. With 2 rows, 2 Mod
                    ' 2 = 0, so UpdatePrintSummary runs and then ApplyPageLayout; with 3 rows
                    ' neither runs. The summary is always updated before the layout is applied.
                    If ImpositionHelper.ReverseOrder = True And DGW_ListaPlikowM.RowCount Mod 2 = 0 Then SheetLayout.UpdatePrintSummary()
                    If ImpositionHelper.ReverseOrder = True And DGW_ListaPlikowM.RowCount Mod 2 = 0 Then SheetLayout.ApplyPageLayout()
                End If
            Else
                ' Same rule for four or more rows: 8 rows in reverse order run both calls, while 9
                ' rows skip both.
                If ImpositionHelper.ReverseOrder = True And DGW_ListaPlikowM.RowCount Mod 2 = 0 Then SheetLayout.UpdatePrintSummary()
                If ImpositionHelper.ReverseOrder = True And DGW_ListaPlikowM.RowCount Mod 2 = 0 Then SheetLayout.ApplyPageLayout()
            End If
            ' Reached on every path inside the PDF branch, after whichever renumbering or layout
            ' step ran above.
            SettingsFileWriter.RecalculateLayout()
            ' Controls are refreshed only when the page count validates and
            ' SettingsFileWriter.IsRegistered is False. VB's And does not short-circuit, so
            ' ValidatePageCount is called here even when IsRegistered is True.
            If SheetLayout.ValidatePageCount() = True And Not SettingsFileWriter.IsRegistered Then
                SheetLayout.RefreshImpositionControls(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies preset row 1 into the current row over the eight columns named by string-table
    ''' entries 15130 to 15242. ValueGrid4x9 values go to DataGridView_Obroty_M, while SchemeGrid4x9
    ''' values and ColorGrid4x9 back colors go to DataGridView_Skladka_M. ApplyRow2Values and
    ''' ApplyRow3Values do the same for rows 2 and 3.
    ''' </summary>
    Private Sub ApplyRow1Values(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NP16_Default.Click
        ' The row index comes from DataGridView_Skladka_M but is used for both grids, so their
        ' rows must line up. With no current cell the index is -1 and the indexers throw.
        Dim odszukiwanie As Integer = DataGridView_Skladka_M.CurrentCellAddress.Y
        ' Both grids must have columns with these looked-up names. Preset column k (1 to 8) goes
        ' to the k-th name in this sequence, and the same order is repeated for the scheme values
        ' and colors.
        DataGridView_Obroty_M(Resources2.StringTable.LookupText(15130), odszukiwanie).Value = SheetLayout.ValueGrid4x9(1, 1)
        DataGridView_Obroty_M(Resources2.StringTable.LookupText(15146), odszukiwanie).Value = SheetLayout.ValueGrid4x9(1, 2)
        DataGridView_Obroty_M(Resources2.StringTable.LookupText(15162), odszukiwanie).Value = SheetLayout.ValueGrid4x9(1, 3)
        DataGridView_Obroty_M(Resources2.StringTable.LookupText(15178), odszukiwanie).Value = SheetLayout.ValueGrid4x9(1, 4)
        DataGridView_Obroty_M(Resources2.StringTable.LookupText(15194), odszukiwanie).Value = SheetLayout.ValueGrid4x9(1, 5)
        DataGridView_Obroty_M(Resources2.StringTable.LookupText(15210), odszukiwanie).Value = SheetLayout.ValueGrid4x9(1, 6)
        DataGridView_Obroty_M(Resources2.StringTable.LookupText(15226), odszukiwanie).Value = SheetLayout.ValueGrid4x9(1, 7)
        DataGridView_Obroty_M(Resources2.StringTable.LookupText(15242), odszukiwanie).Value = SheetLayout.ValueGrid4x9(1, 8)
        DataGridView_Skladka_M(Resources2.StringTable.LookupText(15130), odszukiwanie).Value = SheetLayout.SchemeGrid4x9(1, 1)
        DataGridView_Skladka_M(Resources2.StringTable.LookupText(15146), odszukiwanie).Value = SheetLayout.SchemeGrid4x9(1, 2)
        DataGridView_Skladka_M(Resources2.StringTable.LookupText(15162), odszukiwanie).Value = SheetLayout.SchemeGrid4x9(1, 3)
        DataGridView_Skladka_M(Resources2.StringTable.LookupText(15178), odszukiwanie).Value = SheetLayout.SchemeGrid4x9(1, 4)
        DataGridView_Skladka_M(Resources2.StringTable.LookupText(15194), odszukiwanie).Value = SheetLayout.SchemeGrid4x9(1, 5)
        DataGridView_Skladka_M(Resources2.StringTable.LookupText(15210), odszukiwanie).Value = SheetLayout.SchemeGrid4x9(1, 6)
        DataGridView_Skladka_M(Resources2.StringTable.LookupText(15226), odszukiwanie).Value = SheetLayout.SchemeGrid4x9(1, 7)
        DataGridView_Skladka_M(Resources2.StringTable.LookupText(15242), odszukiwanie).Value = SheetLayout.SchemeGrid4x9(1, 8)
        DataGridView_Skladka_M(Resources2.StringTable.LookupText(15130), odszukiwanie).Style.BackColor = SheetLayout.ColorGrid4x9(1, 1)
        DataGridView_Skladka_M(Resources2.StringTable.LookupText(15146), odszukiwanie).Style.BackColor = SheetLayout.ColorGrid4x9(1, 2)
        DataGridView_Skladka_M(Resources2.StringTable.LookupText(15162), odszukiwanie).Style.BackColor = SheetLayout.ColorGrid4x9(1, 3)
        DataGridView_Skladka_M(Resources2.StringTable.LookupText(15178), odszukiwanie).Style.BackColor = SheetLayout.ColorGrid4x9(1, 4)
        DataGridView_Skladka_M(Resources2.StringTable.LookupText(15194), odszukiwanie).Style.BackColor = SheetLayout.ColorGrid4x9(1, 5)
        DataGridView_Skladka_M(Resources2.StringTable.LookupText(15210), odszukiwanie).Style.BackColor = SheetLayout.ColorGrid4x9(1, 6)
        DataGridView_Skladka_M(Resources2.StringTable.LookupText(15226), odszukiwanie).Style.BackColor = SheetLayout.ColorGrid4x9(1, 7)
        DataGridView_Skladka_M(Resources2.StringTable.LookupText(15242), odszukiwanie).Style.BackColor = SheetLayout.ColorGrid4x9(1, 8)
        ' Records which preset was applied; OnMultiMenuPopupOpen reads this cell to tick
        ' NP16_Default.
        SheetLayout.SchemeGrid4x9(0, 0) = 1
        ' The path column of the same row gets the looked-up text followed by ResourceStringSB.
        DataGridView_Skladka_M.Item(COLUMN_PATH, odszukiwanie).Value = Resources2.StringTable.LookupText(56536) & Messages.ResourceStringSB
        ' Called after every cell and the selector are written, so the refresh sees the complete
        ' row.
        SheetLayout.RefreshImpositionControls(True)
    End Sub

    Private Sub ApplyRow2Values(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NP16_BezKrzyzowego.Click
        ' Same row rule as ApplyRow1Values: the current row of DataGridView_Skladka_M indexes both
        ' grids.
        Dim odszukiwanie As Integer = DataGridView_Skladka_M.CurrentCellAddress.Y
        DataGridView_Obroty_M(Resources2.StringTable.LookupText(15130), odszukiwanie).Value = SheetLayout.ValueGrid4x9(2, 1)
        DataGridView_Obroty_M(Resources2.StringTable.LookupText(15146), odszukiwanie).Value = SheetLayout.ValueGrid4x9(2, 2)
        DataGridView_Obroty_M(Resources2.StringTable.LookupText(15162), odszukiwanie).Value = SheetLayout.ValueGrid4x9(2, 3)
        DataGridView_Obroty_M(Resources2.StringTable.LookupText(15178), odszukiwanie).Value = SheetLayout.ValueGrid4x9(2, 4)
        DataGridView_Obroty_M(Resources2.StringTable.LookupText(15194), odszukiwanie).Value = SheetLayout.ValueGrid4x9(2, 5)
        DataGridView_Obroty_M(Resources2.StringTable.LookupText(15210), odszukiwanie).Value = SheetLayout.ValueGrid4x9(2, 6)
        DataGridView_Obroty_M(Resources2.StringTable.LookupText(15226), odszukiwanie).Value = SheetLayout.ValueGrid4x9(2, 7)
        DataGridView_Obroty_M(Resources2.StringTable.LookupText(15242), odszukiwanie).Value = SheetLayout.ValueGrid4x9(2, 8)
        DataGridView_Skladka_M(Resources2.StringTable.LookupText(15130), odszukiwanie).Value = SheetLayout.SchemeGrid4x9(2, 1)
        DataGridView_Skladka_M(Resources2.StringTable.LookupText(15146), odszukiwanie).Value = SheetLayout.SchemeGrid4x9(2, 2)
        DataGridView_Skladka_M(Resources2.StringTable.LookupText(15162), odszukiwanie).Value = SheetLayout.SchemeGrid4x9(2, 3)
        DataGridView_Skladka_M(Resources2.StringTable.LookupText(15178), odszukiwanie).Value = SheetLayout.SchemeGrid4x9(2, 4)
        DataGridView_Skladka_M(Resources2.StringTable.LookupText(15194), odszukiwanie).Value = SheetLayout.SchemeGrid4x9(2, 5)
        DataGridView_Skladka_M(Resources2.StringTable.LookupText(15210), odszukiwanie).Value = SheetLayout.SchemeGrid4x9(2, 6)
        DataGridView_Skladka_M(Resources2.StringTable.LookupText(15226), odszukiwanie).Value = SheetLayout.SchemeGrid4x9(2, 7)
        DataGridView_Skladka_M(Resources2.StringTable.LookupText(15242), odszukiwanie).Value = SheetLayout.SchemeGrid4x9(2, 8)
        DataGridView_Skladka_M(Resources2.StringTable.LookupText(15130), odszukiwanie).Style.BackColor = SheetLayout.ColorGrid4x9(2, 1)
        DataGridView_Skladka_M(Resources2.StringTable.LookupText(15146), odszukiwanie).Style.BackColor = SheetLayout.ColorGrid4x9(2, 2)
        DataGridView_Skladka_M(Resources2.StringTable.LookupText(15162), odszukiwanie).Style.BackColor = SheetLayout.ColorGrid4x9(2, 3)
        DataGridView_Skladka_M(Resources2.StringTable.LookupText(15178), odszukiwanie).Style.BackColor = SheetLayout.ColorGrid4x9(2, 4)
        DataGridView_Skladka_M(Resources2.StringTable.LookupText(15194), odszukiwanie).Style.BackColor = SheetLayout.ColorGrid4x9(2, 5)
        DataGridView_Skladka_M(Resources2.StringTable.LookupText(15210), odszukiwanie).Style.BackColor = SheetLayout.ColorGrid4x9(2, 6)
        DataGridView_Skladka_M(Resources2.StringTable.LookupText(15226), odszukiwanie).Style.BackColor = SheetLayout.ColorGrid4x9(2, 7)
        DataGridView_Skladka_M(Resources2.StringTable.LookupText(15242), odszukiwanie).Style.BackColor = SheetLayout.ColorGrid4x9(2, 8)
        ' Records preset 2, so the next popup opening ticks NP16_BezKrzyzowego.
        SheetLayout.SchemeGrid4x9(0, 0) = 2
        DataGridView_Skladka_M.Item(COLUMN_PATH, odszukiwanie).Value = Resources2.StringTable.LookupText(56536) & Messages.ResourceStringSB
        SheetLayout.RefreshImpositionControls(True)
    End Sub

    Private Sub ApplyRow3Values(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NP16_PrzezCzolowa.Click
        Dim odszukiwanie As Integer = DataGridView_Skladka_M.CurrentCellAddress.Y
        DataGridView_Obroty_M(Resources2.StringTable.LookupText(15130), odszukiwanie).Value = SheetLayout.ValueGrid4x9(3, 1)
        DataGridView_Obroty_M(Resources2.StringTable.LookupText(15146), odszukiwanie).Value = SheetLayout.ValueGrid4x9(3, 2)
        DataGridView_Obroty_M(Resources2.StringTable.LookupText(15162), odszukiwanie).Value = SheetLayout.ValueGrid4x9(3, 3)
        DataGridView_Obroty_M(Resources2.StringTable.LookupText(15178), odszukiwanie).Value = SheetLayout.ValueGrid4x9(3, 4)
        DataGridView_Obroty_M(Resources2.StringTable.LookupText(15194), odszukiwanie).Value = SheetLayout.ValueGrid4x9(3, 5)
        DataGridView_Obroty_M(Resources2.StringTable.LookupText(15210), odszukiwanie).Value = SheetLayout.ValueGrid4x9(3, 6)
        DataGridView_Obroty_M(Resources2.StringTable.LookupText(15226), odszukiwanie).Value = SheetLayout.ValueGrid4x9(3, 7)
        DataGridView_Obroty_M(Resources2.StringTable.LookupText(15242), odszukiwanie).Value = SheetLayout.ValueGrid4x9(3, 8)
        DataGridView_Skladka_M(Resources2.StringTable.LookupText(15130), odszukiwanie).Value = SheetLayout.SchemeGrid4x9(3, 1)
        DataGridView_Skladka_M(Resources2.StringTable.LookupText(15146), odszukiwanie).Value = SheetLayout.SchemeGrid4x9(3, 2)
        DataGridView_Skladka_M(Resources2.StringTable.LookupText(15162), odszukiwanie).Value = SheetLayout.SchemeGrid4x9(3, 3)
        DataGridView_Skladka_M(Resources2.StringTable.LookupText(15178), odszukiwanie).Value = SheetLayout.SchemeGrid4x9(3, 4)
        DataGridView_Skladka_M(Resources2.StringTable.LookupText(15194), odszukiwanie).Value = SheetLayout.SchemeGrid4x9(3, 5)
        DataGridView_Skladka_M(Resources2.StringTable.LookupText(15210), odszukiwanie).Value = SheetLayout.SchemeGrid4x9(3, 6)
        DataGridView_Skladka_M(Resources2.StringTable.LookupText(15226), odszukiwanie).Value = SheetLayout.SchemeGrid4x9(3, 7)
        DataGridView_Skladka_M(Resources2.StringTable.LookupText(15242), odszukiwanie).Value = SheetLayout.SchemeGrid4x9(3, 8)
        DataGridView_Skladka_M(Resources2.StringTable.LookupText(15130), odszukiwanie).Style.BackColor = SheetLayout.ColorGrid4x9(3, 1)
        DataGridView_Skladka_M(Resources2.StringTable.LookupText(15146), odszukiwanie).Style.BackColor = SheetLayout.ColorGrid4x9(3, 2)
        DataGridView_Skladka_M(Resources2.StringTable.LookupText(15162), odszukiwanie).Style.BackColor = SheetLayout.ColorGrid4x9(3, 3)
        DataGridView_Skladka_M(Resources2.StringTable.LookupText(15178), odszukiwanie).Style.BackColor = SheetLayout.ColorGrid4x9(3, 4)
        DataGridView_Skladka_M(Resources2.StringTable.LookupText(15194), odszukiwanie).Style.BackColor = SheetLayout.ColorGrid4x9(3, 5)
        DataGridView_Skladka_M(Resources2.StringTable.LookupText(15210), odszukiwanie).Style.BackColor = SheetLayout.ColorGrid4x9(3, 6)
        DataGridView_Skladka_M(Resources2.StringTable.LookupText(15226), odszukiwanie).Style.BackColor = SheetLayout.ColorGrid4x9(3, 7)
        DataGridView_Skladka_M(Resources2.StringTable.LookupText(15242), odszukiwanie).Style.BackColor = SheetLayout.ColorGrid4x9(3, 8)
        ' Records preset 3, so the next popup opening ticks NP16_PrzezCzolowa.
        SheetLayout.SchemeGrid4x9(0, 0) = 3
        ' Unlike presets 1 and 2, this row's path text ends with ResourceStringSC.
        DataGridView_Skladka_M.Item(COLUMN_PATH, odszukiwanie).Value = Resources2.StringTable.LookupText(56536) & Messages.ResourceStringSC
        SheetLayout.RefreshImpositionControls(True)
    End Sub

    ''' <summary>
    ''' Clears all three items first so that at most one stays checked. A stored value outside 1 to
    ''' 3 leaves all three unchecked.
    ''' </summary>
    Private Sub OnMultiMenuPopupOpen(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.PopupOpenEventArgs) Handles MenuPK_Multi.PopupOpen
        NP16_Default.Checked = False
        NP16_BezKrzyzowego.Checked = False
        NP16_PrzezCzolowa.Checked = False
        If SheetLayout.SchemeGrid4x9(0, 0) = 1 Then NP16_Default.Checked = True
        If SheetLayout.SchemeGrid4x9(0, 0) = 2 Then NP16_BezKrzyzowego.Checked = True
        If SheetLayout.SchemeGrid4x9(0, 0) = 3 Then NP16_PrzezCzolowa.Checked = True
    End Sub

    ''' <summary>
    ''' Opens Form_Opcje through SettingsFileWriter.ShowFormDialog with this form as owner; the
    ''' about and work-type handlers follow the same pattern.
    ''' </summary>
    Private Sub OpenOptionsForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Ustawienia.Click
        SettingsFileWriter.ShowFormDialog(My.Forms.Form_Opcje, Me)
    End Sub

    Private Sub OpenAboutForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OProgramie.Click
        SettingsFileWriter.ShowFormDialog(My.Forms.Form_OProgramie, Me)
    End Sub

    Private Sub OpenMyImpozycjonerFolders(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OtworzMyImpozycjoner.Click
        ' When GridLabelModule.IsHighlighted is True the application's startup folder is opened as
        ' well. SettingsFileWriter.BasePath is opened in every case, each through Process.Start.
        If GridLabelModule.IsHighlighted Then System.Diagnostics.Process.Start(Application.StartupPath)
        System.Diagnostics.Process.Start(SettingsFileWriter.BasePath)
    End Sub

    ''' <summary>
    ''' The ButtonItem2 click opens Form_OznaczenieRodzajuPracy the same way, owned by this form.
    ''' </summary>
    Private Sub OpenWorkTypeForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem2.Click
        SettingsFileWriter.ShowFormDialog(My.Forms.Form_OznaczenieRodzajuPracy, Me)
    End Sub

End Class
End Namespace
