' Handles the mouse on the imposition preview viewers: a press records the cell where a drag
' starts, and a release hit-tests the point where the button comes up. A release can then open a
' context menu or, with the left button, put the file selected in the file list into every cell of
' the rectangle between press and release. The handlers share form fields for the chosen column,
' row and side with the Sprawdz* hit-test helpers, and they read and write ImpositionHelper state
' such as ActiveSheetColumn, CutMarginX and CutMarginY. MouseDown must run before MouseUp, because
' the drag-fill only reads the *_DOWN fields that FindDragStartCell set. Each press or release
' ends in recalculation, renumbering and a redraw of the sheet.
Imports O2S.Components.PDFView4NET
Imports System.IO.Compression
Imports Impozycjoner.Raport_Class
Imports System.Management
Imports System.Drawing.Printing
Imports Imposition
Imports SettingsExport
Imports LabelGridLayout

Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm
    ''' <summary>
    ''' Finds the column and row under the pointer at MouseDown and stores them in
    ''' wybrana_kolumna_DOWN and wybrany_wiersz_DOWN. A stored value of 0 means no cell was hit, and
    ''' HandleCellClick then skips the rectangle fill.
    ''' </summary>
    Private Sub FindDragStartCell(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Viewer1I.MouseDown, Viewer2I.MouseDown
        ' Nothing happens while the work-mode or magnifier button is checked, or when IsRegistered
        ' is set. The drag start then keeps whatever values it had before.
        If btn_WorkMode_I.Checked = False And btn_Lupka_I.Checked = False And SettingsFileWriter.IsRegistered = False Then
            ' Runs only in the non-single-cut case, the same case in which HandleCellClick reads
            ' the *_DOWN values.
            If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) And ImpositionHelper.SingleCutMode = False Then

                ' 0.35278 is 25.4/72, the number of millimetres in one PDF point, so 100 points
                ' gives 35.278 mm. X is therefore in the same units as the column offsets and
                ' margins.
                Dim X As Single = sender.ToPDFPointF(e.Location).X * 0.35278
                ' PDF y grows upward, so it is subtracted from SheetHeight (in millimetres) to
                ' measure from the top edge. For example, 200 points on a 700 mm SheetHeight gives
                ' 700 - 70.56 = 629.44.
                Dim Y As Single = SettingsFileWriter.SheetHeight - sender.ToPDFPointF(e.Location).Y * 0.35278

                ' Loop counters for the column and row searches, with the cut-gap shift each cell
                ' gets.
                Dim XI As Int32 = 0
                Dim YI As Int32 = 0
                Dim SumDrbX As Single = 0
                Dim SumDrbY As Single = 0

                ' Tests columns in order (UsageRows is the bound here) and stops at the first one
                ' whose range holds X. A miss resets the result to 0, so it ends as 0 when no
                ' column contains the point. The comparisons are strict, so a point exactly on a
                ' cell edge matches no cell.
                For XI = 1 To ImpositionHelper.UsageRows
                    If SettingsFileWriter.DieCutGapVertical > 0 Then
                        ' Cells past half of SheetCountB are shifted by DieCutGapVertical. The half is a
                        ' fractional division, so with SheetCountB = 5 cells 1 and 2 get 0 and
                        ' cells 3 to 5 get DieCutGapVertical.
                        If XI <= ImpositionHelper.SheetCountB / 2 Then SumDrbX = 0
                        If XI > ImpositionHelper.SheetCountB / 2 Then SumDrbX = SettingsFileWriter.DieCutGapVertical
                    Else
                        SumDrbX = 0
                    End If

                    If RB_TrybOffsetowy.Value = True Then
                        ' Offset mode: the cell starts at GripOffsetA + ColumnStartX + gap +
                        ' MarginesLewy and is ColumnStepX wide. With 10 + 20 + 0 + 5 the start is
                        ' 35, and with a step of 50 the cell covers X from 35 to 85. The result is
                        ' also left in the shared CutMarginX.
                        ImpositionHelper.CutMarginX = ImpositionHelper.GripOffsetA + SettingsFileWriter.ColumnStartX(XI, wybrana_strona) + SumDrbX + My.Settings.MarginesLewy
                        If (X > ImpositionHelper.CutMarginX And X < ImpositionHelper.CutMarginX + SettingsFileWriter.ColumnStepX(XI, wybrana_strona)) Then
                            wybrana_kolumna_DOWN = XI
                            Exit For
                        Else
                            wybrana_kolumna_DOWN = 0
                        End If
                    Else
                        ' Side 0 in the other mode takes its margin from the layout button that is
                        ' checked. Full double-sided B is the only layout that measures from
                        ' MarginesPrawy; the other four use MarginesLewy.
                        If wybrana_strona = 0 Then
                            If ButtonX_DwustronnyPelnyB.Checked = True Then ImpositionHelper.CutMarginX = ImpositionHelper.GripOffsetA + SettingsFileWriter.ColumnStartX(XI, wybrana_strona) + SumDrbX + My.Settings.MarginesPrawy
                            If ButtonX_DwustronnyPelnyC.Checked = True Then ImpositionHelper.CutMarginX = ImpositionHelper.GripOffsetA + SettingsFileWriter.ColumnStartX(XI, wybrana_strona) + SumDrbX + My.Settings.MarginesLewy

                            If ButtonX_Jednostronny.Checked = True Then ImpositionHelper.CutMarginX = ImpositionHelper.GripOffsetA + SettingsFileWriter.ColumnStartX(XI, wybrana_strona) + SumDrbX + My.Settings.MarginesLewy
                            If ButtonX_DwustronnyNiepelnyB.Checked = True Then ImpositionHelper.CutMarginX = ImpositionHelper.GripOffsetA + SettingsFileWriter.ColumnStartX(XI, wybrana_strona) + SumDrbX + My.Settings.MarginesLewy
                            If ButtonX_DwustronnyNiepelnyC.Checked = True Then ImpositionHelper.CutMarginX = ImpositionHelper.GripOffsetA + SettingsFileWriter.ColumnStartX(XI, wybrana_strona) + SumDrbX + My.Settings.MarginesLewy
                        Else
                            ' Any side other than 0 uses the left margin whatever the layout.
                            ImpositionHelper.CutMarginX = ImpositionHelper.GripOffsetA + SettingsFileWriter.ColumnStartX(XI, wybrana_strona) + SumDrbX + My.Settings.MarginesLewy
                        End If

                        If (X > ImpositionHelper.CutMarginX And X < ImpositionHelper.CutMarginX + SettingsFileWriter.ColumnStepX(XI, wybrana_strona)) Then
                            wybrana_kolumna_DOWN = XI
                            Exit For
                        Else
                            wybrana_kolumna_DOWN = 0
                        End If
                    End If

                Next

                ' Row search over UsageColumns, built the same way as the column search but with
                ' MarginTopA, RowStartY and RowStepY.
                For YI = 1 To ImpositionHelper.UsageColumns
                    If SettingsFileWriter.DieCutGapHorizontal > 0 Then
                        ' Same split as for X, using SheetCountA and DieCutGapHorizontal.
                        If YI <= ImpositionHelper.SheetCountA / 2 Then SumDrbY = 0
                        If YI > ImpositionHelper.SheetCountA / 2 Then SumDrbY = SettingsFileWriter.DieCutGapHorizontal
                    Else
                        SumDrbY = 0
                    End If

                    If RB_TrybOffsetowy.Value = True Then
                        ImpositionHelper.CutMarginY = ImpositionHelper.MarginTopA + SettingsFileWriter.RowStartY(YI, wybrana_strona) + SumDrbY + My.Settings.MarginesGorny
                    Else
                        If wybrana_strona = 0 Then
                            ' On side 0, full double-sided C is the only layout measured from the
                            ' bottom margin; the others use MarginesGorny.
                            If ButtonX_DwustronnyPelnyB.Checked = True Then ImpositionHelper.CutMarginY = ImpositionHelper.MarginTopA + SettingsFileWriter.RowStartY(YI, wybrana_strona) + SumDrbY + My.Settings.MarginesGorny
                            If ButtonX_DwustronnyPelnyC.Checked = True Then ImpositionHelper.CutMarginY = ImpositionHelper.MarginTopA + SettingsFileWriter.RowStartY(YI, wybrana_strona) + SumDrbY + My.Settings.MarginesDolny

                            If ButtonX_Jednostronny.Checked = True Then ImpositionHelper.CutMarginY = ImpositionHelper.MarginTopA + SettingsFileWriter.RowStartY(YI, wybrana_strona) + SumDrbY + My.Settings.MarginesGorny
                            If ButtonX_DwustronnyNiepelnyB.Checked = True Then ImpositionHelper.CutMarginY = ImpositionHelper.MarginTopA + SettingsFileWriter.RowStartY(YI, wybrana_strona) + SumDrbY + My.Settings.MarginesGorny
                            If ButtonX_DwustronnyNiepelnyC.Checked = True Then ImpositionHelper.CutMarginY = ImpositionHelper.MarginTopA + SettingsFileWriter.RowStartY(YI, wybrana_strona) + SumDrbY + My.Settings.MarginesGorny
                        Else
                            ImpositionHelper.CutMarginY = ImpositionHelper.MarginTopA + SettingsFileWriter.RowStartY(YI, wybrana_strona) + SumDrbY + My.Settings.MarginesGorny
                        End If
                    End If

                    ' The test is strict here too, so a boundary value leaves wybrany_wiersz_DOWN
                    ' at 0.
                    If (Y > ImpositionHelper.CutMarginY And Y < ImpositionHelper.CutMarginY + SettingsFileWriter.RowStepY(YI, wybrana_strona)) Then
                        wybrany_wiersz_DOWN = YI
                        Exit For
                    Else
                        wybrany_wiersz_DOWN = 0
                    End If
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Right-click handler for the multi viewers. It opens the multi dialog only when the release
    ''' point lands on a cell.
    ''' </summary>
    Private Sub ShowMultiMenuOnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Viewer1M.MouseUp, Viewer2M.MouseUp
        If btn_WorkMode_I.Checked = False And btn_Lupka_I.Checked = False Then

            ' The fields are cleared first, so they stay 0 unless SprawdzKliknietyUzytekMulti sets
            ' them for a hit.
            wybrana_kolumna = 0
            wybrany_wiersz = 0
            ' Here the hit test gets PDF points, with SheetHeight turned into points at 72/25.4 =
            ' 2.8346 per millimetre and y flipped to count from the top.
            SprawdzKliknietyUzytekMulti(sender.ToPDFPointF(e.Location).X, (SettingsFileWriter.SheetHeight * 2.8346456692913384) - sender.ToPDFPointF(e.Location).Y)
            ' Unlike the impositioner viewers, this handler does not check IsRegistered.
            If wybrana_kolumna > 0 And wybrany_wiersz > 0 Then
                If e.Button = Windows.Forms.MouseButtons.Right Then
                    ' Shown modally, so this handler waits until the dialog is closed.
                    My.Forms.Form_PKlawiszMulti.ShowDialog()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' MouseUp handler for the impositioner viewers. It hit-tests the release point and then either
    ''' rebuilds the wizard layout or opens menus and fills cells, depending on SingleCutMode.
    ''' </summary>
    Private Sub HandleCellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Viewer1I.MouseUp, Viewer2I.MouseUp
        If btn_WorkMode_I.Checked = False And btn_Lupka_I.Checked = False And SettingsFileWriter.IsRegistered = False Then
            ' Cleared so that a miss in the hit test leaves no stale selection from an earlier
            ' click.
            wybrana_kolumna = 0
            wybrany_wiersz = 0
            ' Single-cut branch: the hit test gets PDF points with y flipped, as in the multi
            ' viewer.
            If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) And ImpositionHelper.SingleCutMode = True Then
                SprawdzKliknietyUzytekKreator(sender.ToPDFPointF(e.Location).X, (SettingsFileWriter.SheetHeight * 2.8346456692913384) - sender.ToPDFPointF(e.Location).Y)
                If e.Button = Windows.Forms.MouseButtons.Left Then
                    'Kreator jest włączony, sprawdzamy czy znacznik (jest użytek) jakis jest pobrany

                    If GridLabelModule.GridEnabled = False Then
                        ' No grid: check the sheet size for the chosen cell, then summarise,
                        ' renumber and redraw.
                        ValidateSheetSizeDifference(ImpositionHelper.CountC, wybrana_kolumna, wybrany_wiersz, GridLabelModule.SelectedIndex)
                        Podsumuj_skladke_I_KreatorTrue()
                        Przenumeruj()
                        rysuj_ctp()
                    End If
                    If GridLabelModule.GridEnabled = True Then

                        ' With the grid on, paired row sizes are also checked, and the summary is
                        ' run for SelectedIndex 0 and then 1. SelectedIndex is left at 1
                        ' afterwards.
                        ValidateSheetSizeDifference(ImpositionHelper.CountC, wybrana_kolumna, wybrany_wiersz, GridLabelModule.SelectedIndex)
                        ValidatePairedRowSizes(ImpositionHelper.CountC, wybrana_kolumna, wybrany_wiersz, GridLabelModule.SelectedIndex)
                        GridLabelModule.SelectedIndex = 0
                        Podsumuj_skladke_I_KreatorTrue()
                        GridLabelModule.SelectedIndex = 1
                        Podsumuj_skladke_I_KreatorTrue()
                        Przenumeruj()
                        rysuj_ctp()
                    End If
                End If

                If e.Button = Windows.Forms.MouseButtons.Right Then
                    ' MousePosition is in screen coordinates, which is what the popup is placed
                    ' by.
                    MenuPK_Kreator.Popup(MousePosition)
                End If
            End If

            ' Normal branch. It pairs with FindDragStartCell, which fills the *_DOWN fields only
            ' in this same case.
            If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) And ImpositionHelper.SingleCutMode = False Then
                ' Unlike the other hit tests, this one gets the raw PDF y without the flip from
                ' the top.
                SprawdzKliknietyUzytekNormal(sender.ToPDFPointF(e.Location).X, sender.ToPDFPointF(e.Location).Y)
                If e.Button = Windows.Forms.MouseButtons.Right Then
                    If wybrana_kolumna >= 1 And wybrany_wiersz >= 1 Then
                        ' Syncs the five anchor menu items with the cut label stored for this cell
                        ' on the active sheet column and side. Each matching label checks exactly
                        ' one item; a label that matches none leaves the checks as they were.
                        If ImpositionHelper.CutLabels(wybrana_kolumna, wybrany_wiersz, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = Messages.ResourceStringCC Then
                            Centralnie_Item.Checked = True
                            LewegoDolnego_Item.Checked = False
                            PrawegoDolnego_Item.Checked = False
                            LewegoGórnego_Item.Checked = False
                            PrawegoGórnego_Item.Checked = False
                        End If
                        If ImpositionHelper.CutLabels(wybrana_kolumna, wybrany_wiersz, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = Messages.ResourceStringLG Then
                            Centralnie_Item.Checked = False
                            LewegoDolnego_Item.Checked = False
                            PrawegoDolnego_Item.Checked = False
                            LewegoGórnego_Item.Checked = True
                            PrawegoGórnego_Item.Checked = False
                        End If
                        If ImpositionHelper.CutLabels(wybrana_kolumna, wybrany_wiersz, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = Messages.ResourceStringLD Then
                            Centralnie_Item.Checked = False
                            LewegoDolnego_Item.Checked = True
                            PrawegoDolnego_Item.Checked = False
                            LewegoGórnego_Item.Checked = False
                            PrawegoGórnego_Item.Checked = False
                        End If
                        If ImpositionHelper.CutLabels(wybrana_kolumna, wybrany_wiersz, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = Messages.ResourceStringPG Then
                            Centralnie_Item.Checked = False
                            LewegoDolnego_Item.Checked = False
                            PrawegoDolnego_Item.Checked = False
                            LewegoGórnego_Item.Checked = False
                            PrawegoGórnego_Item.Checked = True
                        End If
                        If ImpositionHelper.CutLabels(wybrana_kolumna, wybrany_wiersz, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = Messages.ResourceStringPD Then
                            Centralnie_Item.Checked = False
                            LewegoDolnego_Item.Checked = False
                            PrawegoDolnego_Item.Checked = True
                            LewegoGórnego_Item.Checked = False
                            PrawegoGórnego_Item.Checked = False
                        End If

                        Cursor.Position = New Point(Cursor.Position.X, Cursor.Position.Y)
                        ' The lock item's text and icon glyph follow ARK_ZAPAMIETANY, so the menu
                        ' offers the opposite of the cell's current state.
                        If ImpositionHelper.ARK_ZAPAMIETANY(wybrana_kolumna, wybrany_wiersz, wybrana_strona) = True Then
                            item_ZablokujUzytek.Text = Messages.txtUzytekWieloNaZwykly
                            item_ZablokujUzytek.Symbol = Char.ConvertFromUtf32(&HF1BE)
                        Else
                            item_ZablokujUzytek.Text = Messages.txtUzytekZwyklyNaWielo
                            item_ZablokujUzytek.Symbol = Char.ConvertFromUtf32(&HF1C0)
                        End If

                        ' The menu opens at the cursor, which is in screen coordinates.
                        MenuPK_Impozycjoner.Popup(Cursor.Position)
                    End If
                End If

                'Lewy klawisz myszy, pobiera parametry uzytkow, zaznacza kolumny/wiersze lub pojedyncze uzytki
                'Rozkładamy plik
                If e.Button = Windows.Forms.MouseButtons.Left Then

                    ' The fill needs both the press cell and the release cell to be real cells.
                    If wybrana_kolumna >= 1 And wybrany_wiersz >= 1 And wybrana_kolumna_DOWN >= 1 And wybrany_wiersz_DOWN >= 1 Then
                        Dim i As Integer = 0
                        Dim j As Integer = 0
                        Dim k_dol As Integer = 0
                        Dim k_gora As Integer = 0
                        Dim w_dol As Integer = 0
                        Dim w_gora As Integer = 0

                        ' Orders the ends so that the loops run upward. A press at column 3, row 1
                        ' and a release at column 1, row 2 give columns 1 to 3 and rows 1 to 2,
                        ' which is six cells.
                        If wybrana_kolumna >= wybrana_kolumna_DOWN Then
                            k_gora = wybrana_kolumna
                            k_dol = wybrana_kolumna_DOWN
                        Else
                            k_dol = wybrana_kolumna
                            k_gora = wybrana_kolumna_DOWN
                        End If

                        If wybrany_wiersz >= wybrany_wiersz_DOWN Then
                            w_gora = wybrany_wiersz
                            w_dol = wybrany_wiersz_DOWN
                        Else
                            w_dol = wybrany_wiersz
                            w_gora = wybrany_wiersz_DOWN
                        End If

                        ' When something is highlighted, the release triggers the +180 action
                        ' rather than assigning files.
                        If GridLabelModule.IsHighlighted = True Then
                            Item_Plus180.RaiseClick()
                        End If

                        ' Assigns the value in the first column of the current file-list row, and
                        ' only when the list has rows.
                        If GridLabelModule.IsHighlighted = False And DGW_ListaPlikowI.RowCount > 0 Then
                            For i = k_dol To k_gora
                                For j = w_dol To w_gora
                                    'Zapis ktory plik nalezy do ktorego uzytku
                                    ImpositionHelper.CutPlacementB(i, j, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = DGW_ListaPlikowI.Item(0, DGW_ListaPlikowI.CurrentRow.Index).Value
                                    ' The colour index cycles from 1 to 25 by file number: file 27
                                    ' gives (26 Mod 25) + 1 = 2, the same colour as file 2.
                                    ImpositionHelper.CellDrawColors(i, j, wybrana_strona) = ImpositionHelper.PaletteColors((ImpositionHelper.CutPlacementB(i, j, ImpositionHelper.ActiveSheetColumn, wybrana_strona) - 1) Mod 25 + 1)
                                    If ImpositionHelper.ARK_ZAPAMIETANY(i, j, wybrana_strona) = True Then
                                        Dim wchody As Integer = ImpositionHelper.CutPlacementB(i, j, ImpositionHelper.ActiveSheetColumn, wybrana_strona)
                                        Dim aktualna As Integer = ImpositionHelper.ActiveSheetColumn
                                        ' ActiveSheetColumn itself is the loop variable because
                                        ' CutPlacementB is indexed by it. It is restored
                                        ' afterwards so that later cells and the redraw still use
                                        ' the sheet the user is on.
                                        For ImpositionHelper.ActiveSheetColumn = 1 To DGW_Arkusze.ColumnCount
                                            ImpositionHelper.CutPlacementB(i, j, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = wchody
                                        Next
                                        ImpositionHelper.ActiveSheetColumn = aktualna
                                    End If

                                    ' In double-sided grid layouts, each filled cell is also
                                    ' mirrored onto the other side.
                                    If GridLabelModule.GridEnabled And ButtonX_Jednostronny.Checked = False Then
                                        If DGW_ListaPlikowI.RowCount > 0 Then
                                            PrzelozStronyDwustronne(i, j)
                                        End If
                                    End If

                                Next
                            Next
                        End If

                        ' Runs whenever both cells were valid, even if the list was empty or the
                        ' highlight path was taken, so the totals, numbering and preview always
                        ' match the data.
                        Podsumuj_skladke_I()
                        Przenumeruj()
                        rysuj_ctp()
                    End If
                End If
            End If
        End If
    End Sub


End Class


End Namespace
