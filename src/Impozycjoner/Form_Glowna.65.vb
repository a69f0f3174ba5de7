' Part of the main ribbon form, this code maps a click position on the current page to the column
' and row of the cell under it, duplicates selected table rows, and writes every settings group to
' file. It also keeps viewer panes, splitters and grid column widths in step when controls resize,
' change visibility or change value. The hit test reports through the form fields wybrana_kolumna
' and wybrany_wiersz and the status label, and reads the page from wybrana_strona. Visibility
' handlers chain: hiding a viewer container disables its zoom panel, which in turn hides both
' viewers. Several handlers call rysuj_ctp to redraw after a value changes.
Imports DevComponents.DotNetBar

Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits Office2007RibbonForm

    ''' <summary>
    ''' Scans every cell of the page wybrana_strona; the outer index i, running to RowCount, is
    ''' stored in wybrana_kolumna, and the inner j in wybrany_wiersz. The first cell that matches
    ''' ends the search.
    ''' </summary>
    Sub SprawdzKliknietyUzytekMulti(ByVal xpoint As Integer, ByVal ypoint As Integer)

        ' Both fields start at zero and the status shows the not-found text, so a click that hits
        ' no cell leaves 0 and 0.
        wybrana_kolumna = 0
        wybrany_wiersz = 0


        LabelX_Status.Text = "Brak uzytku 1!"


        Dim i As Integer
        Dim j As Integer


        For i = 1 To PrintLayout.SheetLayout.RowCount
            For j = 1 To PrintLayout.SheetLayout.ColumnCount

                ' Comparisons are strict: with FrontSamples 100 and BackSamples 200, x = 150
                ' passes, but x = 100 or 200 does not, so clicks on an edge miss.
                If xpoint > PrintLayout.SheetLayout.FrontSamples(i, j, wybrana_strona) And xpoint < PrintLayout.SheetLayout.BackSamples(i, j, wybrana_strona) Then

                    ' A cell whose FrontSamples value is not positive is treated as empty even
                    ' when the x test passes.
                    If PrintLayout.SheetLayout.FrontSamples(i, j, wybrana_strona) > 0 Then

                        If ypoint > PrintLayout.SheetLayout.LeftSamples(i, j, wybrana_strona) And ypoint < PrintLayout.SheetLayout.BottomMargins(i, j, wybrana_strona) Then
                            'a czy to jest uzytek, czy nie
                            If PrintLayout.SheetLayout.LeftSamples(i, j, wybrana_strona) > 0 Then
                                wybrana_kolumna = i
                                wybrany_wiersz = j

                                ' The addition binds tighter than &, so page index 0 is shown as
                                ' 1.
                                LabelX_Status.Text = Messages.txtStrona & " " & wybrana_strona + 1 & " " & Messages.txtK & wybrana_kolumna & " " & Messages.txtW & wybrany_wiersz

                                Exit Sub
                            End If
                        End If

                    Else
                        ' A failed cell zeroes the fields, so the only non-zero values left behind
                        ' are those set just before Exit Sub.
                        wybrana_kolumna = 0
                        wybrany_wiersz = 0
                    End If
                Else
                    wybrana_kolumna = 0
                    wybrany_wiersz = 0
                End If
            Next
        Next

    End Sub

    'Powielanie wiersza
    Private Sub DuplicateSelectedRows(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item_Powiel.Click


        ' The wait cursor stays on while the modal dialog is open and is reset at the end whatever
        ' the dialog returns.
        Me.Cursor = Cursors.WaitCursor

        Form_Powtorzenia.ShowDialog()



        If Form_Powtorzenia.DialogResult = Windows.Forms.DialogResult.OK Then


            Dim row As DataGridViewRow
            Dim i As Integer

            For Each row In tabela.SelectedRows

                Dim wiersz_zrodlowy As Integer

                Dim j As Integer
                Dim powtorzenie As Integer

                ' The source row stays above every insertion point, so wiersz_zrodlowy keeps pointing at the
                ' original while copies are added.
                wiersz_zrodlowy = row.Index

                ' j never moves, so each copy goes directly below the source and pushes earlier
                ' copies down: a source at index 3 with two repetitions gets copies inserted at 4
                ' twice.
                j = row.Index

                ' The repeat count comes from the dialog's numeric control; a value of 0 inserts
                ' nothing.
                For powtorzenie = 1 To Form_Powtorzenia.nud_IloscPowtorzen.Value

                    tabela.Rows.Insert(j + 1, 1)


                    For i = 0 To tabela.ColumnCount - 1

                        ' Only cell values are copied, one column at a time from the unchanged
                        ' source row.
                        tabela.Item(i, j + 1).Value = tabela.Item(i, wiersz_zrodlowy).Value
                    Next

                Next

            Next


            ' The update runs once, after all rows have been duplicated, and is skipped when the
            ' dialog is cancelled.
            Aktualizuj_po_zmianie_TSDI(False)


        End If


        Me.Cursor = Cursors.Default

    End Sub


#Region "control buttons"

    ''' <summary>
    ''' Each settings group is written twice, first with True and then with False, always for the
    ''' set named in My.Settings.Zestaw. The calls run one after another on the UI thread, which is
    ''' why the cursor is switched for their duration.
    ''' </summary>
    Private Sub SaveAllMarkSettings(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Zapisz.Click


        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        SettingsExport.SettingsFileWriter.SaveBruttoSettings(My.Settings.Zestaw, True)
        SettingsExport.SettingsFileWriter.SaveBruttoSettings(My.Settings.Zestaw, False)

        SettingsExport.SettingsFileWriter.SaveCropSettingsFile(My.Settings.Zestaw, True)
        SettingsExport.SettingsFileWriter.SaveCropSettingsFile(My.Settings.Zestaw, False)

        SettingsExport.SettingsFileWriter.SaveFoldingSettingsFile(My.Settings.Zestaw, True)
        SettingsExport.SettingsFileWriter.SaveFoldingSettingsFile(My.Settings.Zestaw, False)

        SettingsExport.SettingsFileWriter.SaveMarginSettings(My.Settings.Zestaw, True)
        SettingsExport.SettingsFileWriter.SaveMarginSettings(My.Settings.Zestaw, False)

        SettingsExport.SettingsFileWriter.SaveNettoSettings(My.Settings.Zestaw, True)
        SettingsExport.SettingsFileWriter.SaveNettoSettings(My.Settings.Zestaw, False)

        SettingsExport.SettingsFileWriter.SaveSettings(My.Settings.Zestaw, True)
        SettingsExport.SettingsFileWriter.SaveSettings(My.Settings.Zestaw, False)

        SettingsExport.SettingsFileWriter.SaveMarkSettings(My.Settings.Zestaw, True)
        SettingsExport.SettingsFileWriter.SaveMarkSettings(My.Settings.Zestaw, False)

        SettingsExport.SettingsFileWriter.SaveNumberedSettingsFile(My.Settings.Zestaw, True)
        SettingsExport.SettingsFileWriter.SaveNumberedSettingsFile(My.Settings.Zestaw, False)

        SettingsExport.SettingsFileWriter.SaveReductionSettingsFile(My.Settings.Zestaw, True)
        SettingsExport.SettingsFileWriter.SaveReductionSettingsFile(My.Settings.Zestaw, False)

        SettingsExport.SettingsFileWriter.SaveOtherMarkSettings(My.Settings.Zestaw, True)
        SettingsExport.SettingsFileWriter.SaveOtherMarkSettings(My.Settings.Zestaw, False)

        SettingsExport.SettingsFileWriter.SaveSettings2(My.Settings.Zestaw, True)
        SettingsExport.SettingsFileWriter.SaveSettings2(My.Settings.Zestaw, False)

        SettingsExport.SettingsFileWriter.SaveSettings3(My.Settings.Zestaw, True)
        SettingsExport.SettingsFileWriter.SaveSettings3(My.Settings.Zestaw, False)

        SettingsExport.SettingsFileWriter.ExportSettings(My.Settings.Zestaw, True)
        SettingsExport.SettingsFileWriter.ExportSettings(My.Settings.Zestaw, False)

        System.Windows.Forms.Cursor.Current = Cursors.Default


    End Sub


    ''' <summary>
    ''' The separator settings form is shown through the shared helper, with this form passed as its
    ''' owner.
    ''' </summary>
    Private Sub ShowSeparator2Dialog(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem10.Click  'Wydzielacze

        SettingsExport.SettingsFileWriter.ShowFormDialog(Dodatkowe_Wydzielacz2_OK, Me)


    End Sub

#End Region

    ''' <summary>
    ''' The progress bar is kept as wide as the bar that holds it.
    ''' </summary>
    Private Sub SyncProgressBarWidth(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bar2.Resize
        ProgressBar.Width = Bar2.Width
    End Sub

    Private Sub RedrawCtpOnTemplateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_template_I.SelectedIndexChanged
        rysuj_ctp()
    End Sub

    Private Sub RedrawCtpOnZMBNPChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SB_ZMBNP_na13_I.ValueChanged
        rysuj_ctp()
    End Sub

#Region "narzedzia"
    ''' <summary>
    ''' The zoom panel and both viewers follow the container's visibility; enabling the panel also
    ''' triggers SyncViewersWithZoomI.
    ''' </summary>
    Private Sub SyncZoomViewerI(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sc_VieweryI.VisibleChanged
        tlp_ZoomViewerI.Enabled = sc_VieweryI.Visible
        Viewer1I.Visible = sc_VieweryI.Visible
        Viewer2I.Visible = sc_VieweryI.Visible
    End Sub
    Private Sub SyncZoomViewerM(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sc_VieweryM.VisibleChanged
        tlp_ZoomViewerM.Enabled = sc_VieweryM.Visible
        Viewer1M.Visible = sc_VieweryM.Visible
        Viewer2M.Visible = sc_VieweryM.Visible
    End Sub
#End Region

#Region "ButtonItem"
    ''' <summary>
    ''' The language is saved before the restart so the new process starts with pl-PL.
    ''' </summary>
    Private Sub ChangeLanguageAndRestart(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem24.Click

        My.Settings.AppLanguage = "pl-PL"
        My.Settings.Save()
        Application.Restart()
    End Sub


#End Region

    ''' <summary>
    ''' The columns after index 4, one for every two pages of a signature, are given equal widths
    ''' that keep their total. For example, SignatureSize 8 gives columns 5 to 8; widths 50, 60, 70
    ''' and 80 sum to 260, so each becomes 65. The count test makes sure index 4 plus half the
    ''' signature size exists.
    ''' </summary>
    Private Sub EqualizeSkladkaColumnWidths(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView_Skladka_M.SizeChanged
        If DataGridView_Skladka_M.Columns.Count > 4 + PrintLayout.SheetLayout.SignatureSize / 2 Then


            Dim i As Integer
            Dim suma_szerokosci As Integer = 0


            For i = 1 To PrintLayout.SheetLayout.SignatureSize / 2

                suma_szerokosci = suma_szerokosci + DataGridView_Skladka_M.Columns.Item(4 + i).Width

            Next


            For i = 1 To PrintLayout.SheetLayout.SignatureSize / 2

                DataGridView_Skladka_M.Columns.Item(4 + i).Width = suma_szerokosci / (PrintLayout.SheetLayout.SignatureSize / 2)

            Next


        End If

    End Sub


    Private Sub ResizeSplitters(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize


        If sc_VieweryI.Width > 20 Then
            ' Each viewer pane gets half the width less 6; for a width of 400 the splitter sits at
            ' 194. The 20-pixel test keeps the distance positive.
            sc_VieweryI.SplitterDistance = (sc_VieweryI.Width / 2) - 6
        End If

        If sc_VieweryM.Width > 20 Then
            sc_VieweryM.SplitterDistance = (sc_VieweryM.Width / 2) - 6
        End If

        ' SplitContainer raises an exception for a splitter distance outside its allowed range,
        ' such as when the form is very short, and the empty Catch leaves the old distance in
        ' place.
        Try
            SplitContainer_ArkuszeM.SplitterDistance = SplitContainer_ArkuszeM.Height - 95
        Catch
        End Try

    End Sub

    Private Sub FitArkuszeColumnWidths(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DGW_Arkusze.SizeChanged


        If DGW_Arkusze.ColumnCount > 0 Then

            ' The shared ActiveSheetColumn is used as the loop variable, so its value is saved
            ' here and put back after the loop for other code that reads it.
            Dim poprzednia_kolumna As Integer = Imposition.ImpositionHelper.ActiveSheetColumn


            'automatyczne wypelnianie kolumn

            For Imposition.ImpositionHelper.ActiveSheetColumn = 1 To DGW_Arkusze.ColumnCount

                DGW_Arkusze.Columns(Imposition.ImpositionHelper.ActiveSheetColumn - 1).MinimumWidth = 42


                DGW_Arkusze.Rows(0).Height = 22

                ' Integer division spreads the grid width over the columns, rounding up by at most
                ' one: width 420 with 4 columns gives 424 \ 4 = 106. Each column also keeps at
                ' least 42 pixels.
                DGW_Arkusze.Columns(Imposition.ImpositionHelper.ActiveSheetColumn - 1).Width = (DGW_Arkusze.Width + DGW_Arkusze.ColumnCount) \ DGW_Arkusze.ColumnCount

            Next

            Imposition.ImpositionHelper.ActiveSheetColumn = poprzednia_kolumna

        End If

    End Sub


    Private Sub SyncViewersWithZoomI(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlp_ZoomViewerI.EnabledChanged

        Viewer1I.Visible = tlp_ZoomViewerI.Enabled
        Viewer2I.Visible = tlp_ZoomViewerI.Enabled

    End Sub

    ''' <summary>
    ''' Making a viewer visible while its container is hidden is reversed at once; setting it to
    ''' False raises the event again, but that second pass changes nothing.
    ''' </summary>
    Private Sub HideViewersIfCollapsedI(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Viewer1I.VisibleChanged, Viewer2I.VisibleChanged

        If sc_VieweryI.Visible = False Then Viewer1I.Visible = False
        If sc_VieweryI.Visible = False Then Viewer2I.Visible = False

    End Sub

    Private Sub HideViewersIfCollapsedM(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Viewer1M.VisibleChanged, Viewer2M.VisibleChanged

        If sc_VieweryM.Visible = False Then Viewer1M.Visible = False
        If sc_VieweryM.Visible = False Then Viewer2M.Visible = False


    End Sub

    Private Sub SaveImpoLayout(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZapiszWstegaImpo.Click
        SettingsExport.SettingsFileWriter.SaveRotationSettings()
    End Sub

    Private Sub SaveMultiLayout(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZapiszWstegaMulti.Click
        SettingsExport.SettingsFileWriter.SaveSettingsFile()
    End Sub

    Private Sub ResetViewerM(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_PaneleRowne_M.Click

        Viewer1M.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.None
        Viewer2M.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.None

        Viewer1M.Cursor = Cursors.Default
        Viewer2M.Cursor = Cursors.Default

        ' Hiding the container first makes SyncZoomViewerM hide both viewers and disable the zoom
        ' panel while the layout changes; showing it again at the end brings them back.
        sc_VieweryM.Visible = False
        sc_VieweryM.SplitterDistance = (sc_VieweryM.Width / 2) - 6
        Viewer2M.Width = Viewer1M.Width

        Viewer1M.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.RealSize
        ' After the viewer is fitted to its width, its zoom is lowered by 2.
        Viewer1M.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitWidth

        Viewer1M.Zoom = Viewer1M.Zoom - 2

        sc_VieweryM.Visible = True

    End Sub

    Private Sub UpdateViewerWorkModes(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_WorkMode_I.Click, btn_WorkMode_M.Click


        If sender.name = "btn_WorkMode_I" Then
            ' Turning pan mode on unchecks the matching magnifier button, and both viewers of the
            ' pair switch to pan with a hand cursor. Turning it off returns them to no interaction
            ' with the default cursor.
            If btn_WorkMode_I.Checked = True Then
                btn_Lupka_I.Checked = False

                Viewer1I.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.PanAndScan
                Viewer2I.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.PanAndScan
                Viewer1I.Cursor = Cursors.Hand
                Viewer2I.Cursor = Cursors.Hand

            Else

                Viewer1I.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.None
                Viewer2I.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.None
                Viewer1I.Cursor = Cursors.Default
                Viewer2I.Cursor = Cursors.Default

            End If

        End If

        If sender.name = "btn_WorkMode_M" Then
            If btn_WorkMode_M.Checked = True Then
                btn_Lupka_M.Checked = False

                Viewer1M.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.PanAndScan
                Viewer2M.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.PanAndScan
                Viewer1M.Cursor = Cursors.Hand
                Viewer2M.Cursor = Cursors.Hand

            Else
                Viewer1M.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.None
                Viewer2M.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.None
                Viewer1M.Cursor = Cursors.Default
                Viewer2M.Cursor = Cursors.Default
            End If
        End If


    End Sub

    ''' <summary>
    ''' Any change to the six size and print-area values redraws through rysuj_ctp.
    ''' </summary>
    Private Sub RedrawCtpOnZMBChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sb_PoleZadruku_ZMB.ValueChanged, sb_RozmiarPlyty_ZMB.ValueChanged, sb_RozmiarPapieru_ZMB.ValueChanged, sb_PoleZadrukuChwyt_ZMB.ValueChanged, sb_RozmiarMakiety_ZMB.ValueChanged, sb_RozmiarPapieruChwyt_ZMB.ValueChanged
        rysuj_ctp()
    End Sub

End Class
End Namespace
