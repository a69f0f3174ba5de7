' Handles commands and control events on the main ribbon form. The grid commands cut whole rows to
' the clipboard and then recompute. The net-dimension controls write sizes and orientation into
' shared static state in Imposition.ImpositionHelper (ProcessName, ModeName, SpacingC to SpacingF,
' and the cell width and height arrays). Other handlers open a correction dialog, browse for PDF
' files or close the form. After any change the usual order is: update the shared state, call
' RecalculateLayout, apply rotation, recompute the summary, redraw with rysuj_ctp, and finally
' renumber with Przenumeruj.
Imports DevComponents.DotNetBar
Imports System.Runtime.InteropServices

Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits Office2007RibbonForm

#Region "Wklejanie,Wytnij, Kopiuj, Wstaw"

    ''' <summary>
    ''' Copies every selected row, including the columns that are normally hidden, to the clipboard.
    ''' The rows are removed only if the copy succeeded, so a failed clipboard never loses data. The
    ''' summary for the current open mode is then recomputed, placed files are marked again, rows
    ''' are renumbered and the menu is refreshed.
    ''' </summary>
    Private Sub CopyAndRemoveSelectedRows(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item_Wytnij.Click

        'schowek
        Dim row As DataGridViewRow
        ' Stays True when nothing is selected, so the removal loop below still runs; it then works
        ' over an empty SelectedRows.
        Dim schowekOk As Boolean = True
        'tymczsowo pokazujemy zawsze kolumny koszt,sztuk,opis
        For col As Integer = 5 To tabela.ColumnCount - 2
            tabela.Columns(col).Visible = True
        Next

        If tabela.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
            Try
                'zaznacz całe wiersze
                For Each row In tabela.SelectedRows
                    For col As Integer = 0 To tabela.ColumnCount - 1
                        tabela.Item(col, row.Index).Selected = True
                    Next
                Next

                ' Clipboard raises ExternalException when another process holds the clipboard,
                ' which is why only that exception is caught here.
                Clipboard.SetDataObject(tabela.GetClipboardContent())
            Catch er As ExternalException
                schowekOk = False
                SettingsExport.SettingsFileWriter.ShowMessageDialog(Messages.txtSchowek_niedostepny, Messages.txtOstrzezenie, Resources2.StringTable.LookupText(10596), "", "", "!"c)
            End Try
        End If
        'ukryj ponownie kolumny koszt,sztuk,opis
        For col As Integer = 5 To tabela.ColumnCount - 2
            ' The columns are hidden again whether or not the copy worked, so the grid always
            ' returns to its usual layout.
            tabela.Columns(col).Visible = False
        Next
        If Not schowekOk Then Exit Sub

        'usuń wiersze
        For Each row In tabela.SelectedRows
            tabela.Rows.RemoveAt(row.Index)
        Next
        'nowa skladka staego
        If SettingsExport.SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then Podsumuj_skladke_I()
        'nowa skladka M
        If SettingsExport.SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570) Then Zmien_skladke_M()

        ' Runs only after the rows are gone, so the marks match the remaining list.
        SettingsExport.SettingsFileWriter.MarkPlacedFiles()
        'renumeracja
        Przenumeruj()
        'refresh menu
        ZmienMenu_DGW_ListaPlikow()
        'ustaw focus
        tabela.Focus()

    End Sub
#End Region

    ''' <summary>
    ''' Sends the key string looked up from the string table to the focused control through
    ''' SendKeys. The two handlers below send the same entry on other clicks and on focus.
    ''' </summary>
    Private Sub PressKeysFirst(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUD_HNetto_m.Click, NUD_VNetto_m.Click, NUD_UzytkiWiersze.Click, NUD_UzytkiKolumny.Click
        SendKeys.Send(Resources2.StringTable.LookupText(183548))
    End Sub

    Private Sub PressKeysSecond(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUD_VNetto_i.Click, NUD_HNetto_i.Click
        SendKeys.Send(Resources2.StringTable.LookupText(183548))
    End Sub

    Private Sub PressKeysThird(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUD_VNetto_i.GotFocus, NUD_HNetto_i.GotFocus, NUD_HNetto_m.GotFocus, NUD_VNetto_m.GotFocus, NUD_UzytkiWiersze.GotFocus, NUD_UzytkiKolumny.GotFocus
        SendKeys.Send(Resources2.StringTable.LookupText(183548))
    End Sub

#Region "Przelicz (zmiana wymiarów netto)"
    ''' <summary>
    ''' Sets ProcessName from the net width and height. For example, H=210 and V=297 gives H&lt;=V
    ''' and picks entry 28476, while H=297 and V=210 picks entry 17202. With rotation 0, SpacingC=H
    ''' and SpacingD=V; with rotation 90, the two are swapped. Every cell width or height whose flag
    ''' is False is then overwritten before the layout is recalculated.
    ''' </summary>
    Public Sub NUD_HNetto_i_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NUD_HNetto_i.ValueChanged
        Cursor.Current = Cursors.WaitCursor
        Dim S_Uzytek_bak As String = Imposition.ImpositionHelper.ProcessName
        Dim potrzebny_obrotm As Boolean = False

        If Me.NUD_HNetto_i.Value <= Me.NUD_VNetto_i.Value Then Imposition.ImpositionHelper.ProcessName = Resources2.StringTable.LookupText(28476)
        If Me.NUD_HNetto_i.Value > Me.NUD_VNetto_i.Value Then Imposition.ImpositionHelper.ProcessName = Resources2.StringTable.LookupText(17202)
        ' When output is not PDF, only ProcessName has changed at this point.
        If Imposition.ImpositionHelper.OutputIsPdf = True Then

            If Me.ButtonX_Obrot_0.Checked = True Then
                Imposition.ImpositionHelper.SpacingC = Me.NUD_HNetto_i.Value
                Imposition.ImpositionHelper.SpacingD = Me.NUD_VNetto_i.Value
            End If
            If Me.ButtonX_Obrot_90.Checked = True Then
                Imposition.ImpositionHelper.SpacingC = Me.NUD_VNetto_i.Value
                Imposition.ImpositionHelper.SpacingD = Me.NUD_HNetto_i.Value
            End If
            If S_Uzytek_bak <> Imposition.ImpositionHelper.ProcessName Then potrzebny_obrotm = True
            ' PageIndexA is a shared field used as the loop counter, so after the loop it holds
            ' UsageRows+1. Columns 0 and 1 of CellWidths are each overwritten only where the
            ' matching CellSelectedFlags entry is False.
            For Imposition.ImpositionHelper.PageIndexA = 1 To Imposition.ImpositionHelper.UsageRows
                If Imposition.ImpositionHelper.CellSelectedFlags(Imposition.ImpositionHelper.PageIndexA, 1) = False Then Imposition.ImpositionHelper.CellWidths(Imposition.ImpositionHelper.PageIndexA, 1) = Imposition.ImpositionHelper.SpacingC
                If Imposition.ImpositionHelper.CellSelectedFlags(Imposition.ImpositionHelper.PageIndexA, 0) = False Then Imposition.ImpositionHelper.CellWidths(Imposition.ImpositionHelper.PageIndexA, 0) = Imposition.ImpositionHelper.SpacingC
            Next
            For Imposition.ImpositionHelper.PageIndexB = 1 To Imposition.ImpositionHelper.UsageColumns
                ' When IsHighlighted is True, no height is written for any column.
                If LabelGridLayout.GridLabelModule.IsHighlighted = False Then
                    If Imposition.ImpositionHelper.CellEnabledFlags(Imposition.ImpositionHelper.PageIndexB, 1) = False Then Imposition.ImpositionHelper.CellHeights(Imposition.ImpositionHelper.PageIndexB, 1) = Imposition.ImpositionHelper.SpacingD
                    If Imposition.ImpositionHelper.CellEnabledFlags(Imposition.ImpositionHelper.PageIndexB, 0) = False Then Imposition.ImpositionHelper.CellHeights(Imposition.ImpositionHelper.PageIndexB, 0) = Imposition.ImpositionHelper.SpacingD
                End If
            Next
            ' The whole recalculation runs only when IsRegistered is False.
            If SettingsExport.SettingsFileWriter.IsRegistered = False Then
                SettingsExport.SettingsFileWriter.RecalculateLayout()
                If S_Uzytek_bak <> Imposition.ImpositionHelper.ProcessName Then
                    ' Clicking the rotation button that is already checked applies the rotation
                    ' again, so it fits the new orientation.
                    If ButtonX_Obrot_0.Checked Then ButtonX_Obrot_0.PerformClick()
                    If ButtonX_Obrot_90.Checked Then ButtonX_Obrot_90.PerformClick()
                End If
                ' Oblicz_Obroty runs only when the orientation actually flipped.
                If potrzebny_obrotm = True Then Oblicz_Obroty()
                Podsumuj_skladke_I_KreatorFalse()
                If SettingsExport.SettingsFileWriter.IsRegistered = False Then
                    rysuj_ctp()
                End If
                If SettingsExport.SettingsFileWriter.IsRegistered = False Then Przenumeruj()

            End If
        End If
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Stores the width in SpacingE and picks the mode by comparing it with SpacingF. Equal values
    ''' fall into the Else branch: E=100 and F=100 gives the vertical text and entry 28476.
    ''' </summary>
    Public Sub NUD_HNetto_m_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NUD_HNetto_m.ValueChanged
        If Imposition.ImpositionHelper.OutputIsPdf = True Then
            Cursor.Current = Cursors.WaitCursor
            Dim S_Uzytek_bak As String = Imposition.ImpositionHelper.ModeName
            Imposition.ImpositionHelper.SpacingE = CType(Me.NUD_HNetto_m.Value, Single)
            If Imposition.ImpositionHelper.SpacingE > Imposition.ImpositionHelper.SpacingF Then
                RibbonBar_Uzytek_m.Text = Messages.txt_Uzytek_poziomy
                Imposition.ImpositionHelper.ModeName = Resources2.StringTable.LookupText(17202)
            Else
                RibbonBar_Uzytek_m.Text = Messages.txt_Uzytek_pionowy
                Imposition.ImpositionHelper.ModeName = Resources2.StringTable.LookupText(28476)
            End If
            If SettingsExport.SettingsFileWriter.IsRegistered = False Then
                ' A change of mode first rebuilds the schematic list, the layout tables and the
                ' imposition controls, and only then is the layout recalculated.
                If S_Uzytek_bak <> Imposition.ImpositionHelper.ModeName Then
                    If Imposition.ImpositionHelper.OutputIsPdf = True Then
                        PrintLayout.SheetLayout.RefreshSchematicList()
                        PrintLayout.SheetLayout.BuildLayoutTables()
                        PrintLayout.SheetLayout.RefreshImpositionControls(True)
                    End If
                End If
                SettingsExport.SettingsFileWriter.RecalculateLayout()
                ' VB And does not short-circuit, so ValidatePageCount is called even when
                ' IsRegistered is True.
                If PrintLayout.SheetLayout.ValidatePageCount() And SettingsExport.SettingsFileWriter.IsRegistered = False Then rysuj_ctp()
                If SettingsExport.SettingsFileWriter.IsRegistered = False Then Przenumeruj()
                Cursor.Current = Cursors.Default
            End If
        End If
    End Sub
    ''' <summary>
    ''' Mirrors the width handler but writes SpacingF. Because both handlers use the same E&gt;F
    ''' test, whichever control changes last decides the mode.
    ''' </summary>
    Public Sub NUD_VNetto_m_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NUD_VNetto_m.ValueChanged
        If Imposition.ImpositionHelper.OutputIsPdf = True Then
            Cursor.Current = Cursors.WaitCursor
            Dim S_Uzytek_bak As String = Imposition.ImpositionHelper.ModeName
            Imposition.ImpositionHelper.SpacingF = CType(Me.NUD_VNetto_m.Value, Single)
            If Imposition.ImpositionHelper.SpacingE > Imposition.ImpositionHelper.SpacingF Then
                RibbonBar_Uzytek_m.Text = Messages.txt_Uzytek_poziomy
                Imposition.ImpositionHelper.ModeName = Resources2.StringTable.LookupText(17202)
            Else
                RibbonBar_Uzytek_m.Text = Messages.txt_Uzytek_pionowy
                Imposition.ImpositionHelper.ModeName = Resources2.StringTable.LookupText(28476)
            End If
            If SettingsExport.SettingsFileWriter.IsRegistered = False Then
                If S_Uzytek_bak <> Imposition.ImpositionHelper.ModeName Then
                    If Imposition.ImpositionHelper.OutputIsPdf = True Then
                        PrintLayout.SheetLayout.RefreshSchematicList()
                        PrintLayout.SheetLayout.BuildLayoutTables()
                        PrintLayout.SheetLayout.RefreshImpositionControls(True)
                    End If
                End If
                SettingsExport.SettingsFileWriter.RecalculateLayout()
                If PrintLayout.SheetLayout.ValidatePageCount() And SettingsExport.SettingsFileWriter.IsRegistered = False Then rysuj_ctp()

                If SettingsExport.SettingsFileWriter.IsRegistered = False Then Przenumeruj()
                Cursor.Current = Cursors.Default
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does the same work as the width handler, but only while SingleCutMode is False. Inside the
    ''' IsRegistered block, rysuj_ctp and Przenumeruj are called without further checks.
    ''' </summary>
    Public Sub NUD_VNetto_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NUD_VNetto_i.ValueChanged
        If Imposition.ImpositionHelper.SingleCutMode = False Then
            Cursor.Current = Cursors.WaitCursor
            Dim S_Uzytek_bak As String = Imposition.ImpositionHelper.ProcessName
            Dim potrzebny_obrotm As Boolean = False
            If Me.NUD_HNetto_i.Value <= Me.NUD_VNetto_i.Value Then Imposition.ImpositionHelper.ProcessName = Resources2.StringTable.LookupText(28476)
            If Me.NUD_HNetto_i.Value > Me.NUD_VNetto_i.Value Then Imposition.ImpositionHelper.ProcessName = Resources2.StringTable.LookupText(17202)
            If Imposition.ImpositionHelper.OutputIsPdf = True Then

                If Me.ButtonX_Obrot_0.Checked = True Then
                    Imposition.ImpositionHelper.SpacingC = Me.NUD_HNetto_i.Value
                    Imposition.ImpositionHelper.SpacingD = Me.NUD_VNetto_i.Value
                End If
                If Me.ButtonX_Obrot_90.Checked = True Then
                    Imposition.ImpositionHelper.SpacingC = Me.NUD_VNetto_i.Value
                    Imposition.ImpositionHelper.SpacingD = Me.NUD_HNetto_i.Value
                End If
                If S_Uzytek_bak <> Imposition.ImpositionHelper.ProcessName Then potrzebny_obrotm = True

                For Imposition.ImpositionHelper.PageIndexA = 1 To Imposition.ImpositionHelper.UsageRows
                    If Imposition.ImpositionHelper.CellSelectedFlags(Imposition.ImpositionHelper.PageIndexA, 1) = False Then Imposition.ImpositionHelper.CellWidths(Imposition.ImpositionHelper.PageIndexA, 1) = Imposition.ImpositionHelper.SpacingC
                    If Imposition.ImpositionHelper.CellSelectedFlags(Imposition.ImpositionHelper.PageIndexA, 0) = False Then Imposition.ImpositionHelper.CellWidths(Imposition.ImpositionHelper.PageIndexA, 0) = Imposition.ImpositionHelper.SpacingC
                Next
                For Imposition.ImpositionHelper.PageIndexB = 1 To Imposition.ImpositionHelper.UsageColumns
                    If LabelGridLayout.GridLabelModule.IsHighlighted = False Then
                        If Imposition.ImpositionHelper.CellEnabledFlags(Imposition.ImpositionHelper.PageIndexB, 1) = False Then Imposition.ImpositionHelper.CellHeights(Imposition.ImpositionHelper.PageIndexB, 1) = Imposition.ImpositionHelper.SpacingD
                        If Imposition.ImpositionHelper.CellEnabledFlags(Imposition.ImpositionHelper.PageIndexB, 0) = False Then Imposition.ImpositionHelper.CellHeights(Imposition.ImpositionHelper.PageIndexB, 0) = Imposition.ImpositionHelper.SpacingD
                    End If
                Next
                If SettingsExport.SettingsFileWriter.IsRegistered = False Then

                    SettingsExport.SettingsFileWriter.RecalculateLayout()
                    If S_Uzytek_bak <> Imposition.ImpositionHelper.ProcessName Then
                        If ButtonX_Obrot_0.Checked Then ButtonX_Obrot_0.PerformClick()
                        If ButtonX_Obrot_90.Checked Then ButtonX_Obrot_90.PerformClick()
                    End If
                    If potrzebny_obrotm = True Then Oblicz_Obroty()


                    Podsumuj_skladke_I_KreatorFalse()

                    rysuj_ctp()

                    Przenumeruj()

                End If
            End If
        End If
        Cursor.Current = Cursors.Default
    End Sub

#End Region

#Region "KorygujToolStripMenuItem"
    ''' <summary>
    ''' Shows Form_Koryguj as a modal dialog. Only on OK does it set ReverseOrder, recompute the
    ''' summary for the current open mode and renumber.
    ''' </summary>
    Private Sub KorygujToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles KorygujToolStripMenuItem.Click
        Dim rv As Windows.Forms.DialogResult = SettingsExport.SettingsFileWriter.ShowFormDialog(My.Forms.Form_Koryguj, Me)
        If rv = Windows.Forms.DialogResult.OK Then
            Imposition.ImpositionHelper.ReverseOrder = True
            If SettingsExport.SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then Podsumuj_skladke_I()
            'nowa skladka M
            If SettingsExport.SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570) Then Zmien_skladke_M()
            Przenumeruj()
        End If
    End Sub
#End Region

#Region "Button_WczytajPDF_Click"
    ''' <summary>
    ''' Uses the same file browse as ButtonItem3.
    ''' </summary>
    Private Sub LoadPdfFilesClick(sender As System.Object, e As System.EventArgs) Handles Button_WczytajPDF.Click
        SettingsExport.SettingsFileWriter.BrowseFiles()
    End Sub
#End Region

#Region "ButtonItem13_Click"
    ''' <summary>
    ''' Closes the form through the normal Close path, so the form's closing events still run.
    ''' </summary>
    Private Sub CloseForm(sender As System.Object, e As System.EventArgs) Handles ButtonItem13.Click
        Me.Close()
    End Sub
#End Region

#Region "ButtonItem3_Click"
    Private Sub LoadPdfFilesClick2(sender As System.Object, e As System.EventArgs) Handles ButtonItem3.Click
        SettingsExport.SettingsFileWriter.BrowseFiles()
    End Sub
#End Region

End Class
End Namespace
