' Links the signature grid DataGridView_Skladka_M to the sheet layout and the file list, and adds
' keyboard shortcuts and close handling to the main form. Ticking or unticking a row's checkbox
' marks the pages listed in that row in column 9 of DGW_ListaPlikowM, stores the flag in
' SheetLayout.IsEnabled, renumbers, and enables the imposition button only if some row is ticked.
' When ReverseOrder is set, selection changes also refresh the imposition controls. Letter keys
' open the matching marks dialogs and copy each dialog's on/off value back to its ribbon button.
#Region "Imports"
Imports DevComponents.DotNetBar
#End Region

Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits Office2007RibbonForm
    ' Column keys of DataGridView_Skladka_M, as SheetLayout.BuildGridColumns names them.
    Private ReadOnly COLUMN_CHB_SET As String = Resources2.StringTable.LookupText(106292)
    ''' <summary>
    ''' Both column keys are read once per form instance from the string table; the click handler
    ''' uses them to address the checkbox column and the path column by name.
    ''' </summary>
    Private ReadOnly COLUMN_PATH As String = Resources2.StringTable.LookupText(56644)

#Region "InternalFields"
#End Region

#Region "Methods"

    ''' <summary>
    ''' Zestawienie ogólne
    ''' </summary>
    Public Sub Podsumuj_skladke_I()
        'Kreator
        If Imposition.ImpositionHelper.SingleCutMode Then Podsumuj_skladke_I_KreatorTrue()
        'aplikacja
        If Not Imposition.ImpositionHelper.SingleCutMode Then Podsumuj_skladke_I_KreatorFalse()
    End Sub

#End Region

#Region "Bound Methods"

    ''' <summary>
    ''' Acts only when the committed checkbox value differs from SheetLayout.IsEnabled; the unticked
    ''' and ticked branches are checked in sequence, and only one can match the new value.
    ''' </summary>
    Private Sub DataGridView_Skladka_M_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView_Skladka_M.CellContentClick

        ' The row comes from the current cell, not from e.RowIndex.
        Dim tn_wiersz As Integer = Me.DataGridView_Skladka_M.CurrentCellAddress.Y 'wiersz w zaleźności o nału na którym wykonano przypsianie
        Dim l As Integer ' zmienna robocza
        ' EndEdit commits the pending checkbox edit; without the commit, Value would still hold
        ' the state from before the click.
        If DataGridView_Skladka_M.EndEdit = True Then
            If PrintLayout.SheetLayout.IsEnabled <> DataGridView_Skladka_M.Item(COLUMN_CHB_SET, tn_wiersz).Value Then
                If DataGridView_Skladka_M.Item(COLUMN_CHB_SET, tn_wiersz).Value = False Then
                    DataGridView_Skladka_M.Item(COLUMN_CHB_SET, tn_wiersz).Style.BackColor = Color.Red
                    DataGridView_Skladka_M.Item(COLUMN_CHB_SET, tn_wiersz).Style.SelectionBackColor = Color.Red
                    ' Page columns start at index 5 and SignatureSize/2 of them are read, e.g.
                    ' SignatureSize 16 covers columns 5 to 12. A value above zero is a 1-based
                    ' page number, so value 3 writes row 2 of the file list.
                    For l = 1 To CInt(PrintLayout.SheetLayout.SignatureSize / 2)
                        If DataGridView_Skladka_M.Item(l + 4, tn_wiersz).Value > 0 Then
                            Me.DGW_ListaPlikowM.Item(9, CInt(DataGridView_Skladka_M.Item(l + 4, tn_wiersz).Value - 1)).Value = Resources2.StringTable.LookupText(56794)
                        End If
                    Next
                    PrintLayout.SheetLayout.IsEnabled = DataGridView_Skladka_M.Item(COLUMN_CHB_SET, tn_wiersz).Value
                End If
                If DataGridView_Skladka_M.Item(COLUMN_CHB_SET, tn_wiersz).Value = True Then


                    ' InStr with CompareMethod.Text matches case-insensitively and returns 0 when
                    ' the path does not contain Messages.ResourceStringAN; such rows turn white,
                    ' the others light gray.
                    If InStr(DataGridView_Skladka_M.Item(COLUMN_PATH, tn_wiersz).Value, Messages.ResourceStringAN, CompareMethod.Text) = 0 Then

                        DataGridView_Skladka_M.Item(COLUMN_CHB_SET, tn_wiersz).Style.BackColor = Color.White
                        DataGridView_Skladka_M.Item(COLUMN_CHB_SET, tn_wiersz).Style.SelectionBackColor = Color.Black
                    Else
                        DataGridView_Skladka_M.Item(COLUMN_CHB_SET, tn_wiersz).Style.BackColor = Color.LightGray
                        DataGridView_Skladka_M.Item(COLUMN_CHB_SET, tn_wiersz).Style.SelectionBackColor = Color.Black

                    End If

                    ' Same page walk as the unticked branch, writing the other looked-up text into
                    ' column 9.
                    For l = 1 To CInt(PrintLayout.SheetLayout.SignatureSize / 2)
                        If DataGridView_Skladka_M.Item(l + 4, tn_wiersz).Value > 0 Then
                            Me.DGW_ListaPlikowM.Item(9, CInt(DataGridView_Skladka_M.Item(l + 4, tn_wiersz).Value - 1)).Value = Resources2.StringTable.LookupText(17214)
                        End If
                    Next
                    PrintLayout.SheetLayout.IsEnabled = DataGridView_Skladka_M.Item(COLUMN_CHB_SET, tn_wiersz).Value
                End If
                ' Runs after either branch, so renumbering sees the new IsEnabled value and the
                ' updated file-list marks.
                PrzenumerujM()
                'Jeśli włączona jest automatyczna aktualizacja 
                If Imposition.ImpositionHelper.ReverseOrder Then PrintLayout.SheetLayout.RefreshImpositionControls(True)

                ' Leaves the loop at the first ticked row with the button enabled; if no row is
                ' ticked, the last pass disables it. With zero rows the loop body never runs and
                ' the button keeps its state.
                For wiersz = 0 To DataGridView_Skladka_M.RowCount - 1
                    If DataGridView_Skladka_M.Item(COLUMN_CHB_SET, wiersz).Value = True Then
                        ButtonX3_WykonajImpozycje_M.Enabled = True
                        Exit For
                    Else
                        ButtonX3_WykonajImpozycje_M.Enabled = False
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' While ReverseOrder is set, the grid is disabled for the length of the refresh and re-enabled
    ''' afterwards; no refresh happens while SettingsFileWriter.IsImporting is True.
    ''' </summary>
    Private Sub DataGridView_Skladka_M_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView_Skladka_M.SelectionChanged
        If Imposition.ImpositionHelper.ReverseOrder Then
            DataGridView_Skladka_M.Enabled = False
            If SettingsExport.SettingsFileWriter.IsImporting = False Then PrintLayout.SheetLayout.RefreshImpositionControls(True)
            DataGridView_Skladka_M.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The message and the two folders appear only when powodzenie is False; My.Settings.Save runs
    ''' on every close.
    ''' </summary>
    Private Sub HandleFormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'task 405
        If powodzenie = False Then
            SettingsExport.SettingsFileWriter.ShowMessageDialog(Messages.txtProblem_Run1 + vbNewLine & Messages.txtProblem_Run2, Messages.txtKomunikat, Messages.txtOtworz_folder, "", "", "?"c)
            ' Process.Start on a folder path opens it in the shell, once for the startup folder
            ' and once for BasePath.
            System.Diagnostics.Process.Start(System.Windows.Forms.Application.StartupPath)
            System.Diagnostics.Process.Start(SettingsExport.SettingsFileWriter.BasePath)
        End If
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Asc gives the character code, and each shortcut tests both its uppercase and lowercase code.
    ''' The first seven shortcuts (N, B, P, O, K, M, W) always open their dialog and then call
    ''' RecalculateLayout. The last five run only when their ribbon button is both enabled and
    ''' visible, and skip the recalculation. Every branch returns focus to tabela.
    ''' </summary>
    Private Sub HandleKeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim strVkod As Integer
        'Linijki
        'znaczniki
        'Znaczniki netto
        strVkod = Asc(e.KeyChar)
        If strVkod = 78 Or strVkod = 110 Then 'Litera N netto 
            SettingsExport.SettingsFileWriter.ShowFormDialog(Znaczniki_Netto, Me)
            ' Copies the dialog's sb_NETTO value onto the ribbon button after ShowFormDialog
            ' returns, so the button shows the setting chosen in the dialog.
            Me.ButtonX_ZnacznikiNetto.Checked = Znaczniki_Netto.sb_NETTO.Value
            SettingsExport.SettingsFileWriter.RecalculateLayout()
            tabela.Focus()
        End If
        'Znaczniki brutto
        If strVkod = 66 Or strVkod = 98 Then 'Litera B brutto
            SettingsExport.SettingsFileWriter.ShowFormDialog(Znaczniki_Brutto, Me)
            Me.ButtonX_ZnacznikiBrutto.Checked = Znaczniki_Brutto.sb_BRUTTO.Value
            SettingsExport.SettingsFileWriter.RecalculateLayout()
            tabela.Focus()
        End If
        'paski z seria i numerem
        If strVkod = 80 Or strVkod = 112 Then 'Litera P pasery 
            SettingsExport.SettingsFileWriter.ShowFormDialog(Znaczniki_Pasery, Me)
            Me.ButtonX_ZnacznikiPasery.Checked = Znaczniki_Pasery.sb_PASERY.Value
            SettingsExport.SettingsFileWriter.RecalculateLayout()
            tabela.Focus()
        End If
        'Opis 
        If strVkod = 79 Or strVkod = 111 Then 'Litera O opisy
            SettingsExport.SettingsFileWriter.ShowFormDialog(Znaczniki_Opis, Me)
            Me.ButtonX_ZnacznikiOpis.Checked = Znaczniki_Opis.sb_OPIS.Value
            SettingsExport.SettingsFileWriter.RecalculateLayout()
            tabela.Focus()
        End If
        'Paski
        If strVkod = 75 Or strVkod = 107 Then 'Litera K paski
            SettingsExport.SettingsFileWriter.ShowFormDialog(Znaczniki_Paski, Me)
            Me.ButtonX_ZnacznikiPaski.Checked = Znaczniki_Paski.sb_PASKI.Value
            SettingsExport.SettingsFileWriter.RecalculateLayout()
            tabela.Focus()
        End If
        'Marginesy
        If strVkod = 77 Or strVkod = 109 Then 'Litera m Marginesy
            SettingsExport.SettingsFileWriter.ShowFormDialog(Znaczniki_Marginesy, Me)
            Me.ButtonX_ZnacznikiMarginesy.Checked = Znaczniki_Marginesy.sb_MARGINESY.Value
            SettingsExport.SettingsFileWriter.RecalculateLayout()
            tabela.Focus()
        End If
        'Wycinka 
        If strVkod = 87 Or strVkod = 119 Then 'Litera W przelicz
            SettingsExport.SettingsFileWriter.ShowFormDialog(Znaczniki_Wycinka, Me)
            Me.ButtonX_ZnacznikiWycinka.Checked = Znaczniki_Wycinka.sb_WYCINKA.Value
            SettingsExport.SettingsFileWriter.RecalculateLayout()
            tabela.Focus()
        End If
        'Wycinarki
        If (strVkod = 67 Or strVkod = 99) Then 'Litera C wycinarki
            ' A hidden or disabled cutter button makes the C key do nothing.
            If ButtonX_ZnacznikiWycinarek.Enabled = True And ButtonX_ZnacznikiWycinarek.Visible = True Then
                SettingsExport.SettingsFileWriter.ShowFormDialog(Znaczniki_UCHIDA, Me)
                Me.ButtonX_ZnacznikiWycinarek.Checked = Znaczniki_UCHIDA.sb_UCHIDA.Value
                tabela.Focus()
            End If
        End If
        '5 Falcowanie
        If (strVkod = 70 Or strVkod = 102) Then 'Litera F Falcowanie
            If ButtonX_ZnacznikiFalcowanie.Enabled = True And ButtonX_ZnacznikiFalcowanie.Visible = True Then
                SettingsExport.SettingsFileWriter.ShowFormDialog(Znaczniki_Falcowanie, Me)
                Me.ButtonX_ZnacznikiFalcowanie.Checked = Znaczniki_Falcowanie.sb_FALCOWANIE.Value
                tabela.Focus()
            End If
        End If
        'Redukcja
        If (strVkod = 82 Or strVkod = 114) Then 'Litera Redukcja
            If ButtonX_ZnacznikiRedukcja.Enabled = True And ButtonX_ZnacznikiRedukcja.Visible = True Then
                SettingsExport.SettingsFileWriter.ShowFormDialog(Znaczniki_Redukcja, Me)
                Me.ButtonX_ZnacznikiRedukcja.Checked = Znaczniki_Redukcja.sb_REDUKCJA.Value
                tabela.Focus()
            End If
        End If
        'Sygnatura G 
        If (strVkod = 71 Or strVkod = 103) Then
            If ButtonX_ZnacznikiSygnaturaG.Enabled = True And ButtonX_ZnacznikiSygnaturaG.Visible = True Then
                SettingsExport.SettingsFileWriter.ShowFormDialog(Znaczniki_Sygnatura, Me)
                Me.ButtonX_ZnacznikiSygnaturaG.Checked = Znaczniki_Sygnatura.sb_SYGNATURA.Value
                tabela.Focus()
            End If
        End If
        'Crop 
        If (strVkod = 84 Or strVkod = 116) Then
            If ButtonX_ZnacznikiCrop.Enabled = True And ButtonX_ZnacznikiCrop.Visible = True Then
                SettingsExport.SettingsFileWriter.ShowFormDialog(Znaczniki_Crop, Me)
                Me.ButtonX_ZnacznikiCrop.Checked = Znaczniki_Crop.sb_CROP.Value
                tabela.Focus()
            End If
        End If

    End Sub

#End Region

End Class
End Namespace
