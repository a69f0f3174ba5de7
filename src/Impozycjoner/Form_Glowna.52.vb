' Checks that the source files listed in the grid `tabela` exist on disk, and records the outcome
' per row in column 17. Column 6 holds each row's path. Every row is first set to 8; rows whose
' file is found become 0, and rows whose file is missing become 16. Rows that share a path are
' settled together in one pass. After loading, missing files can also be looked up by name in the
' folder of `ImpositionHelper.LastOutputPath`. The rest of the file holds ribbon handlers that
' open tool dialogs, step between sheets in `DGW_Arkusze`, and switch the cutter-mark option.
Imports System.Management
Imports System.IO
Imports Imposition
Imports SettingsExport
Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm
    ''' <summary>
    ''' Runs after loading and sets `_verificationOk` to False if any file cannot be found. A
    ''' missing file is looked for under the same file name in the last output folder, and when it
    ''' is found there, every row with the old path is repointed to it. Unlike
    ''' `Weryfikuj_przed_wykonaj`, this method changes paths in column 6 as well as statuses.
    ''' </summary>
    Public Sub Weryfikuj_po_wczytaniu()
        _verificationOk = True

        Dim i As Integer
        Dim ostatni_folder As String = ""

        If tabela.RowCount <> 0 Then

            ' When `LastOutputPath` is empty, `ostatni_folder` stays "", and the `ostatni_folder
            ' <> ""` test below turns off relocation entirely.
            If ImpositionHelper.LastOutputPath <> "" Then ostatni_folder = System.IO.Path.GetDirectoryName(ImpositionHelper.LastOutputPath)

            Dim plik_last As String = tabela.Item(6, 0).Value

            ' Setting every row to 8 first lets the main loop handle each distinct path only once.
            ' A row already set to 0 or 16 by an earlier row with the same path fails the `= 8`
            ' test and is skipped.
            For i = 0 To tabela.RowCount - 1
                tabela.Item(17, i).Value = 8
            Next
            For i = 0 To tabela.RowCount - 1
                ' A row with an empty path is not checked here, so its status stays 8.
                If tabela.Item(6, i).Value <> "" Or tabela.Item(6, i).Value <> Nothing Then
                    plik_last = tabela.Item(6, i).Value
                    If tabela.Item(17, i).Value = 8 Then
                        If Not IO.File.Exists(tabela.Item(6, i).Value) Then
                            ' The relocated file is matched on file name alone, using
                            ' `Path.GetFileName`. Directory structure below the last output folder
                            ' is not searched.
                            If ostatni_folder <> "" AndAlso IO.File.Exists(IO.Path.Combine(ostatni_folder, IO.Path.GetFileName(tabela.Item(6, i).Value))) Then
                                tabela.Item(6, i).Value = System.IO.Path.Combine(ostatni_folder, IO.Path.GetFileName(tabela.Item(6, i).Value))
                                tabela.Item(17, i).Value = 0

                                ' The loop counter is the shared field
                                ' `ImpositionHelper.PageIndexA`, so it holds `RowCount` once the
                                ' loop ends. Row i was already rewritten, so only other rows still
                                ' holding the old path match. Example: rows 0 and 1 both hold
                                ' `C:\a\x.pdf`, which is missing, and `D:\out\x.pdf` exists. Row 0
                                ' is repointed, row 1 is repointed here, and both are set to 0. At
                                ' i = 1 the row is then skipped.
                                For ImpositionHelper.PageIndexA = 0 To tabela.RowCount - 1
                                    If tabela.Item(6, ImpositionHelper.PageIndexA).Value = plik_last Then
                                        tabela.Item(6, ImpositionHelper.PageIndexA).Value = System.IO.Path.Combine(ostatni_folder, IO.Path.GetFileName(tabela.Item(6, ImpositionHelper.PageIndexA).Value))
                                        tabela.Item(17, ImpositionHelper.PageIndexA).Value = 0
                                    End If
                                Next
                            Else
                                ' The file is neither at its path nor in the last output folder,
                                ' so every row using this path is marked 16 and the overall result
                                ' becomes False.
                                tabela.Item(17, i).Value = 16
                                For ImpositionHelper.PageIndexA = 0 To tabela.RowCount - 1
                                    If tabela.Item(6, ImpositionHelper.PageIndexA).Value = plik_last Then tabela.Item(17, ImpositionHelper.PageIndexA).Value = 16
                                Next
                                _verificationOk = False
                            End If
                        Else
                            ' The file exists where listed, so all rows that share the path are
                            ' cleared to 0 at once.
                            tabela.Item(17, i).Value = 0
                            For ImpositionHelper.PageIndexA = 0 To tabela.RowCount - 1
                                If tabela.Item(6, ImpositionHelper.PageIndexA).Value = plik_last Then tabela.Item(17, ImpositionHelper.PageIndexA).Value = 0
                            Next
                        End If
                    End If
                End If
            Next
            ' Menu refresh and renumbering run only when the grid has rows.
            ZmienMenu_DGW_ListaPlikow() : Przenumeruj()
        End If
    End Sub
    ''' <summary>
    ''' Runs the same existence check before execution, but without relocation, and returns False if
    ''' any listed file is missing. It also returns True for an empty grid, and the caller can use
    ''' that result to decide whether to proceed.
    ''' </summary>
    Public Function Weryfikuj_przed_wykonaj() As Boolean
        Weryfikuj_przed_wykonaj = True

        If tabela.RowCount <> 0 Then
            Dim i As Integer
            Dim plik_last As String = tabela.Item(6, 0).Value
            For i = 0 To tabela.RowCount - 1
                tabela.Item(17, i).Value = 8
            Next
            For i = 0 To tabela.RowCount - 1
                If tabela.Item(6, i).Value <> "" Or tabela.Item(6, i).Value <> Nothing Then
                    plik_last = tabela.Item(6, i).Value
                    ' The same skip-if-settled rule as above applies, so each distinct path is
                    ' tested with `File.Exists` only once.
                    If tabela.Item(17, i).Value = 8 Then
                        If IO.File.Exists(tabela.Item(6, i).Value) = False Then
                            tabela.Item(17, i).Value = 16
                            For ImpositionHelper.PageIndexA = 0 To tabela.RowCount - 1
                                If tabela.Item(6, ImpositionHelper.PageIndexA).Value = plik_last Then tabela.Item(17, ImpositionHelper.PageIndexA).Value = 16
                            Next
                            Weryfikuj_przed_wykonaj = False
                        Else
                            tabela.Item(17, i).Value = 0
                            For ImpositionHelper.PageIndexA = 0 To tabela.RowCount - 1
                                If tabela.Item(6, ImpositionHelper.PageIndexA).Value = plik_last Then tabela.Item(17, ImpositionHelper.PageIndexA).Value = 0
                            Next
                        End If
                    End If
                Else
                    ' Here, rows with an empty path are set to 0 rather than left at 8, so they
                    ' are never shown as missing.
                    tabela.Item(17, i).Value = 0
                End If
            Next : Przenumeruj()
        End If
    End Function

    ''' <summary>
    ''' This handler and the tool handlers below all follow one pattern. Each passes a default
    ''' `My.Forms` instance to `SettingsFileWriter.ShowFormDialog` along with this form, and does
    ''' nothing else.
    ''' </summary>
    Private Sub OpenEan13Tool(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem25.Click
        SettingsFileWriter.ShowFormDialog(My.Forms.DodatkoweEAN13, Me)
    End Sub
    Private Sub OpenEan8Tool(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem26.Click
        SettingsFileWriter.ShowFormDialog(My.Forms.Dodatkowe_EAN8, Me)
    End Sub
    Private Sub OpenQrTool(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem27.Click
        SettingsFileWriter.ShowFormDialog(My.Forms.Dodatkowe_QR, Me)
    End Sub
    Private Sub OpenPlotterTool(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem23.Click
        SettingsFileWriter.ShowFormDialog(My.Forms.Dodatkowe_Ploterownica, Me)
    End Sub
    Private Sub OpenRgbRasterizerTool(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem15.Click
        SettingsFileWriter.ShowFormDialog(My.Forms.Dodatkowe_RasteryzatorRGB, Me)
    End Sub
    Private Sub OpenFillerTool(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem14.Click
        SettingsFileWriter.ShowFormDialog(My.Forms.Dodatkowe_Wypelniacz, Me)
    End Sub
    Private Sub OpenTranslatorTool(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem20.Click
        SettingsFileWriter.ShowFormDialog(My.Forms.Dodatkowe_Przekladacz, Me)
    End Sub
    Private Sub OpenMergerTool(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem21.Click
        SettingsFileWriter.ShowFormDialog(My.Forms.Dodatkowe_Scalacz_OK, Me)
    End Sub
    Private Sub OpenOldOverlayTool(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_StartNakladacz.Click
        SettingsFileWriter.ShowFormDialog(My.Forms.Dodatkowe_NakStary, Me)
    End Sub
    Private Sub OpenFolderTool(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem12.Click

        SettingsFileWriter.ShowFormDialog(My.Forms.Dodatkowe_Falcownica_OK, Me)
    End Sub
    Private Sub OpenShufflerTool(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem19.Click
        SettingsFileWriter.ShowFormDialog(My.Forms.Dodatkowe_Tasowacz_OK, Me)
    End Sub
    Private Sub OpenSeparatorTool(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem18.Click
        SettingsFileWriter.ShowFormDialog(My.Forms.Dodatkowe_Wydzielacz_OK, Me)
    End Sub
    Private Sub OpenCutterTool(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem17.Click
        SettingsFileWriter.ShowFormDialog(My.Forms.Dodatkowe_Rozcinacz_OK, Me)
    End Sub
    Private Sub OpenDropFeederTool(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem16.Click
        SettingsFileWriter.ShowFormDialog(My.Forms.Dodatkowe_Spadododawacz_OK, Me)
    End Sub
    Private Sub OpenEyeletTool(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem28.Click
        SettingsFileWriter.ShowFormDialog(My.Forms.Dodatkowe_Oczkowator2, Me)
    End Sub
    Private Sub OpenRotatorTool(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem7.Click
        SettingsFileWriter.ShowFormDialog(My.Forms.Dodatkowe_Obracacz_OK, Me)
    End Sub
    Private Sub OpenScalerTool(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem8.Click
        SettingsFileWriter.ShowFormDialog(My.Forms.Dodatkowe_Skalowacz_OK, Me)
    End Sub
    Private Sub OpenOptions(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem22.Click
        SettingsFileWriter.ShowFormDialog(My.Forms.Dodatkowe_Opcje, Me)
    End Sub
    Private Sub OpenCreatorTool(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem6.Click
        SettingsFileWriter.ShowFormDialog(My.Forms.Dodatkowe_KreatorK, Me)
    End Sub
    Private Sub SelectPreviousSheetAndRefresh(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_KompletLeft.Click
        ' The left button uses column `ActiveSheetColumn - 2` and the right button uses column
        ' `ActiveSheetColumn`, both in row 0. For example, with `ActiveSheetColumn` = 3, left
        ' selects column 1 and right selects column 3.
        DGW_Arkusze.CurrentCell = DGW_Arkusze.Item(ImpositionHelper.ActiveSheetColumn - 2, 0)
        ' When the output is not PDF, the selection still moves, but the fold summary, renumbering
        ' and CTP drawing are skipped.
        If Not ImpositionHelper.OutputIsPdf Then Exit Sub

        ' Summary, renumbering and drawing run in this order after the new cell is selected.
        Podsumuj_skladke_I()
        Przenumeruj() : rysuj_ctp()

    End Sub
    Private Sub SelectNextSheetAndRefresh(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_KompletRight.Click
        DGW_Arkusze.CurrentCell = DGW_Arkusze.Item(ImpositionHelper.ActiveSheetColumn, 0)
        If Not ImpositionHelper.OutputIsPdf Then Exit Sub

        Podsumuj_skladke_I()
        Przenumeruj() : rysuj_ctp()

    End Sub
    Private Sub OpenDuplicatorTool(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem9.Click
        SettingsFileWriter.ShowFormDialog(My.Forms.Dodatkowe_Powielacz, Me)
    End Sub
    ''' <summary>
    ''' A left click opens the settings dialog. A right click flips the option directly, without
    ''' showing the dialog.
    ''' </summary>
    Private Sub WycinarekMarkClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonX_ZnacznikiWycinarek.MouseUp
        If e.Button = MouseButtons.Left Then
            SettingsFileWriter.ShowFormDialog(My.Forms.Znaczniki_UCHIDA, Me)
            ' The button's checked state is copied from `sb_UCHIDA` after the dialog closes, so it
            ' reflects whatever was chosen there. `SaveSettings2` is not called on this path.
            ButtonX_ZnacznikiWycinarek.Checked = My.Forms.Znaczniki_UCHIDA.sb_UCHIDA.Value

            SettingsFileWriter.RecalculateLayout()
            tabela.Focus()
        End If
        If e.Button = MouseButtons.Right Then
            ' The right-click toggle is saved at once to the set named by `My.Settings.Zestaw`.
            ' The button then mirrors the new value and the layout is recalculated, just as in the
            ' left-click path.
            My.Forms.Znaczniki_UCHIDA.sb_UCHIDA.Value = Not My.Forms.Znaczniki_UCHIDA.sb_UCHIDA.Value
            SettingsFileWriter.SaveSettings2(My.Settings.Zestaw, False)
            ButtonX_ZnacznikiWycinarek.Checked = My.Forms.Znaczniki_UCHIDA.sb_UCHIDA.Value

            SettingsFileWriter.RecalculateLayout()
            tabela.Focus()
        End If
    End Sub


End Class
End Namespace
