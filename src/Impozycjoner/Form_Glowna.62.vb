' Three click handlers of the main ribbon form, each ending with the same refresh sequence. One
' restores the edit state held in the old* fields, re-enables the ribbon, closes both PDF
' documents and rebuilds the preview. The other two clear or rotate cells of the label grid kept
' in LabelGridLayout.GridLabelModule. The two single-cell handlers pick their target from
' wybrana_kolumna, wybrany_wiersz, GridLabelModule.SelectedIndex and ImpositionHelper.CountC. All
' three then refresh the grid state, call Przenumeruj and redraw with rysuj_ctp, in that order, so
' numbering is settled before drawing.
Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm



    ''' <summary>
    ''' Handles Kreator_End.Click. The old* fields must already hold the values to restore, since
    ''' they are copied back unchecked.
    ''' </summary>
    Private Sub RestoreSavedSettings(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Kreator_End.Click

        ' zmiana_kolorow stays True from here until just before rysuj_ctp, so every control change
        ' and recalculation in between runs with the flag set, and the final redraw runs with it
        ' cleared.
        zmiana_kolorow = True

        NUD_Sl_i.Value = oldNUD_Sl_i
        NUD_Sp_i.Value = oldNUD_Sp_i
        NUD_Sg_i.Value = oldNUD_Sg_i
        NUD_Sd_i.Value = oldNUD_Sd_i
        ChB_SpadyRowne_i.Checked = oldChB_SpadyRowne_i

        ' The checkbox is always re-enabled. The four margin inputs are re-enabled only when it is
        ' unchecked; when it is checked their Enabled state is left as it was.
        ChB_SpadyRowne_i.Enabled = True
        If ChB_SpadyRowne_i.Checked = False Then
            NUD_Sl_i.Enabled = True
            NUD_Sp_i.Enabled = True
            NUD_Sg_i.Enabled = True
            NUD_Sd_i.Enabled = True
        End If

        RibbonBar5.Enabled = True
        RibbonBar3.Enabled = True
        RibbonBar4.Enabled = True
        RibbonBar_Uzytek_i.Enabled = True
        GP_Arkusze_Impozycjoner.Visible = True
        RibbonTabItem_MULTI.Enabled = True
        ButtonItem_WczytajUstawienia.Enabled = True
        ButtonItem_ZapiszUstawienia.Enabled = True
        ButtonItem_NowaImpozycja.Enabled = True




        Imposition.ImpositionHelper.UsageColumns = NUD_UzytkiWiersze.Value
        Imposition.ImpositionHelper.UsageRows = NUD_UzytkiKolumny.Value



        ' Each time this handler runs, single-cut mode is switched off on the shared helper before
        ' the layout is recalculated below.
        Imposition.ImpositionHelper.SingleCutMode = False


        ' Both documents are closed and the viewer container is hidden before the rebuild. It
        ' stays hidden until the end of the method, including during the two fit clicks.
        GetPdfDocumentOne.Close()
        GetPdfDocumentTwo.Close()
        sc_VieweryI.Visible = False

        ' Refreshes the form after the restored values, passing True, then raises the click of the
        ' IMPOZYCJONER tab so that tab's Click handling runs as if the user had selected it.
        Aktualizuj_po_zmianie_TSDI(True)

        RibbonTabItem_IMPOZYCJONER.RaiseClick()


        ' The detail level comes from the resource string table by numeric id, not from any
        ' control on the form.
        SettingsExport.SettingsFileWriter.DetailLevel = Resources2.StringTable.LookupText(118998)


        ' Summary, renumbering and layout recalculation run in this order before the flag is
        ' cleared and the preview is drawn, so rysuj_ctp sees the finished layout.
        Podsumuj_skladke_I_KreatorFalse()

        Call Przenumeruj()
        SettingsExport.SettingsFileWriter.RecalculateLayout()


        zmiana_kolorow = False


        rysuj_ctp()

        ' Two consecutive programmatic clicks on the fit button. Each one goes through the
        ' button's normal Click handling.
        btn_ViewerFit_I.PerformClick()
        btn_ViewerFit_I.PerformClick()

        ' Or evaluates both checkboxes. If either duplex option is checked, the preview uses two
        ' side-by-side viewers; otherwise it uses only the first.
        If ButtonX_DwustronnyPelnyB.Checked = True Or ButtonX_DwustronnyPelnyC.Checked = True Then
            sc_VieweryI.Panel2Collapsed = False
            ' The width is divided as a Double and the result is rounded into the Integer
            ' property. Example: width 800 gives 400 - 6 = 394; width 801 gives 394.5, which
            ' banker's rounding turns into 394.
            sc_VieweryI.SplitterDistance = sc_VieweryI.Width / 2 - 6
            Viewer1I.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitAvailSpace
            Viewer2I.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitAvailSpace
            Viewer1I.Visible = True
            Viewer2I.Visible = True

        Else
            ' In single-viewer mode only the first viewer's zoom mode is set; Viewer2I keeps
            ' whatever visibility and zoom it already had.
            sc_VieweryI.Panel2Collapsed = True
            Viewer1I.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitAvailSpace
        End If
        sc_VieweryI.Visible = True
    End Sub

    ''' <summary>
    ''' Clears only the currently selected wizard cell, then resets column 9 of every file row,
    ''' whatever that row held.
    ''' </summary>
    Private Sub ClearSelectedWizardUsage(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item_Wyczysc_uzytekKreator.Click


        Czyszczenie_uzytka_kreator(Imposition.ImpositionHelper.CountC, wybrana_kolumna, wybrany_wiersz, LabelGridLayout.GridLabelModule.SelectedIndex)

        ' With no rows the loop does nothing. The grid must have at least ten columns, because
        ' index 9 is written for every row.
        For i = 0 To DGW_ListaPlikowI.Rows.Count - 1
            DGW_ListaPlikowI(9, i).Value = Resources2.StringTable.LookupText(56794)
        Next


        ' The group state is refreshed before renumbering and redrawing, so both of those work
        ' from the cleared cell. Unlike the rotate handler, no summary recalculation is done here.
        LabelGridLayout.GridLabelModule.RefreshGroupStates()
        Przenumeruj()
        rysuj_ctp()
    End Sub


    ''' <summary>
    ''' Resets every occupied cell in seven parallel grids. Each grid pairs a Boolean flag array
    ''' with a counter array and a label array, all indexed (k, j, layer). For each flagged cell it
    ''' zeroes the counter and blanks the label. The flag arrays themselves are not cleared.
    ''' </summary>
    Private Sub ResetAllGridCells(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item_Wyczysc_wszystkie_uzytkiKreator.Click

        ' Loop bounds come from the flag array only. The counter and label arrays of the same
        ' group must be at least that large in their first two dimensions, or indexing throws.
        For k = 0 To LabelGridLayout.GridLabelModule.CellOccupied.GetLength(0) - 1
            For j = 0 To LabelGridLayout.GridLabelModule.CellOccupied.GetLength(1) - 1
                ' Layer 0 is reset whenever its flag is True. The label gets its group's
                ' placeholder text, loses its image and is painted white on white.
                If LabelGridLayout.GridLabelModule.CellOccupied(k, j, 0) = True Then

                    LabelGridLayout.GridLabelModule.FirstLevel(k, j, 0) = 0
                    LabelGridLayout.GridLabelModule.CellLabels(k, j, 0).Text = Resources2.StringTable.LookupText(183636)
                    LabelGridLayout.GridLabelModule.CellLabels(k, j, 0).BackgroundStyle.BackgroundImage = Nothing
                    LabelGridLayout.GridLabelModule.CellLabels(k, j, 0).ForeColor = Color.White
                    LabelGridLayout.GridLabelModule.CellLabels(k, j, 0).BackgroundStyle.BackColor = Color.White

                End If

                ' Layer 1 is touched only when side borders or the extra layer B is enabled.
                ' AndAlso skips reading the layer-1 flag otherwise, so layer-1 cells keep their
                ' counts and labels while both options are off.
                If (LabelGridLayout.GridLabelModule.ShowSideBorders Or LabelGridLayout.GridLabelModule.ExtraLayerEnabledB) AndAlso LabelGridLayout.GridLabelModule.CellOccupied(k, j, 1) = True Then


                    LabelGridLayout.GridLabelModule.FirstLevel(k, j, 1) = 0
                    LabelGridLayout.GridLabelModule.CellLabels(k, j, 1).Text = Resources2.StringTable.LookupText(183636)
                    LabelGridLayout.GridLabelModule.CellLabels(k, j, 1).BackgroundStyle.BackgroundImage = Nothing
                    LabelGridLayout.GridLabelModule.CellLabels(k, j, 1).ForeColor = Color.White
                    LabelGridLayout.GridLabelModule.CellLabels(k, j, 1).BackgroundStyle.BackColor = Color.White


                End If
            Next
        Next



        ' Same reset for the GridSixActive group: Group2Counts are zeroed and Labels get their own
        ' placeholder id.
        For k = 0 To LabelGridLayout.GridLabelModule.GridSixActive.GetLength(0) - 1
            For j = 0 To LabelGridLayout.GridLabelModule.GridSixActive.GetLength(1) - 1

                If LabelGridLayout.GridLabelModule.GridSixActive(k, j, 0) = True Then

                    LabelGridLayout.GridLabelModule.Group2Counts(k, j, 0) = 0

                    LabelGridLayout.GridLabelModule.Labels(k, j, 0).Text = Resources2.StringTable.LookupText(96866)
                    LabelGridLayout.GridLabelModule.Labels(k, j, 0).BackgroundStyle.BackgroundImage = Nothing
                    LabelGridLayout.GridLabelModule.Labels(k, j, 0).ForeColor = Color.White
                    LabelGridLayout.GridLabelModule.Labels(k, j, 0).BackgroundStyle.BackColor = Color.White

                End If

                If (LabelGridLayout.GridLabelModule.ShowSideBorders Or LabelGridLayout.GridLabelModule.ExtraLayerEnabledB) AndAlso LabelGridLayout.GridLabelModule.GridSixActive(k, j, 1) = True Then


                    LabelGridLayout.GridLabelModule.Group2Counts(k, j, 1) = 0

                    LabelGridLayout.GridLabelModule.Labels(k, j, 1).Text = Resources2.StringTable.LookupText(96866)
                    LabelGridLayout.GridLabelModule.Labels(k, j, 1).BackgroundStyle.BackgroundImage = Nothing
                    LabelGridLayout.GridLabelModule.Labels(k, j, 1).ForeColor = Color.White
                    LabelGridLayout.GridLabelModule.Labels(k, j, 1).BackgroundStyle.BackColor = Color.White


                End If
            Next
        Next


        ' The GridFiveActive group pairs with Group3Counts and Level4Labels.
        For k = 0 To LabelGridLayout.GridLabelModule.GridFiveActive.GetLength(0) - 1
            For j = 0 To LabelGridLayout.GridLabelModule.GridFiveActive.GetLength(1) - 1

                If LabelGridLayout.GridLabelModule.GridFiveActive(k, j, 0) = True Then

                    LabelGridLayout.GridLabelModule.Group3Counts(k, j, 0) = 0

                    LabelGridLayout.GridLabelModule.Level4Labels(k, j, 0).Text = Resources2.StringTable.LookupText(183628)
                    LabelGridLayout.GridLabelModule.Level4Labels(k, j, 0).BackgroundStyle.BackgroundImage = Nothing
                    LabelGridLayout.GridLabelModule.Level4Labels(k, j, 0).ForeColor = Color.White
                    LabelGridLayout.GridLabelModule.Level4Labels(k, j, 0).BackgroundStyle.BackColor = Color.White

                End If

                If (LabelGridLayout.GridLabelModule.ShowSideBorders Or LabelGridLayout.GridLabelModule.ExtraLayerEnabledB) AndAlso LabelGridLayout.GridLabelModule.GridFiveActive(k, j, 1) = True Then


                    LabelGridLayout.GridLabelModule.Group3Counts(k, j, 1) = 0

                    LabelGridLayout.GridLabelModule.Level4Labels(k, j, 1).Text = Resources2.StringTable.LookupText(183628)
                    LabelGridLayout.GridLabelModule.Level4Labels(k, j, 1).BackgroundStyle.BackgroundImage = Nothing
                    LabelGridLayout.GridLabelModule.Level4Labels(k, j, 1).ForeColor = Color.White
                    LabelGridLayout.GridLabelModule.Level4Labels(k, j, 1).BackgroundStyle.BackColor = Color.White


                End If
            Next
        Next

        ' The CellOccupied2 group pairs with FourthLevel and FourthOwner.
        For k = 0 To LabelGridLayout.GridLabelModule.CellOccupied2.GetLength(0) - 1
            For j = 0 To LabelGridLayout.GridLabelModule.CellOccupied2.GetLength(1) - 1

                If LabelGridLayout.GridLabelModule.CellOccupied2(k, j, 0) = True Then

                    LabelGridLayout.GridLabelModule.FourthLevel(k, j, 0) = 0

                    LabelGridLayout.GridLabelModule.FourthOwner(k, j, 0).Text = Resources2.StringTable.LookupText(183620)
                    LabelGridLayout.GridLabelModule.FourthOwner(k, j, 0).BackgroundStyle.BackgroundImage = Nothing
                    LabelGridLayout.GridLabelModule.FourthOwner(k, j, 0).ForeColor = Color.White
                    LabelGridLayout.GridLabelModule.FourthOwner(k, j, 0).BackgroundStyle.BackColor = Color.White

                End If

                If (LabelGridLayout.GridLabelModule.ShowSideBorders Or LabelGridLayout.GridLabelModule.ExtraLayerEnabledB) AndAlso LabelGridLayout.GridLabelModule.CellOccupied2(k, j, 1) = True Then


                    LabelGridLayout.GridLabelModule.FourthLevel(k, j, 1) = 0

                    LabelGridLayout.GridLabelModule.FourthOwner(k, j, 1).Text = Resources2.StringTable.LookupText(183620)
                    LabelGridLayout.GridLabelModule.FourthOwner(k, j, 1).BackgroundStyle.BackgroundImage = Nothing
                    LabelGridLayout.GridLabelModule.FourthOwner(k, j, 1).ForeColor = Color.White
                    LabelGridLayout.GridLabelModule.FourthOwner(k, j, 1).BackgroundStyle.BackColor = Color.White


                End If
            Next
        Next


        ' The FifthAlive group pairs with FifthLevel and FifthOwner.
        For k = 0 To LabelGridLayout.GridLabelModule.FifthAlive.GetLength(0) - 1
            For j = 0 To LabelGridLayout.GridLabelModule.FifthAlive.GetLength(1) - 1

                If LabelGridLayout.GridLabelModule.FifthAlive(k, j, 0) = True Then

                    LabelGridLayout.GridLabelModule.FifthLevel(k, j, 0) = 0

                    LabelGridLayout.GridLabelModule.FifthOwner(k, j, 0).Text = Resources2.StringTable.LookupText(63966)
                    LabelGridLayout.GridLabelModule.FifthOwner(k, j, 0).BackgroundStyle.BackgroundImage = Nothing
                    LabelGridLayout.GridLabelModule.FifthOwner(k, j, 0).ForeColor = Color.White
                    LabelGridLayout.GridLabelModule.FifthOwner(k, j, 0).BackgroundStyle.BackColor = Color.White

                End If

                If (LabelGridLayout.GridLabelModule.ShowSideBorders Or LabelGridLayout.GridLabelModule.ExtraLayerEnabledB) AndAlso LabelGridLayout.GridLabelModule.FifthAlive(k, j, 1) = True Then


                    LabelGridLayout.GridLabelModule.FifthLevel(k, j, 1) = 0

                    LabelGridLayout.GridLabelModule.FifthOwner(k, j, 1).Text = Resources2.StringTable.LookupText(63966)
                    LabelGridLayout.GridLabelModule.FifthOwner(k, j, 1).BackgroundStyle.BackgroundImage = Nothing
                    LabelGridLayout.GridLabelModule.FifthOwner(k, j, 1).ForeColor = Color.White
                    LabelGridLayout.GridLabelModule.FifthOwner(k, j, 1).BackgroundStyle.BackColor = Color.White


                End If
            Next
        Next

        ' The CellPendingFlags group pairs with Group6Counts and Level1Labels.
        For k = 0 To LabelGridLayout.GridLabelModule.CellPendingFlags.GetLength(0) - 1
            For j = 0 To LabelGridLayout.GridLabelModule.CellPendingFlags.GetLength(1) - 1

                If LabelGridLayout.GridLabelModule.CellPendingFlags(k, j, 0) = True Then

                    LabelGridLayout.GridLabelModule.Group6Counts(k, j, 0) = 0

                    LabelGridLayout.GridLabelModule.Level1Labels(k, j, 0).Text = Resources2.StringTable.LookupText(64006)
                    LabelGridLayout.GridLabelModule.Level1Labels(k, j, 0).BackgroundStyle.BackgroundImage = Nothing
                    LabelGridLayout.GridLabelModule.Level1Labels(k, j, 0).ForeColor = Color.White
                    LabelGridLayout.GridLabelModule.Level1Labels(k, j, 0).BackgroundStyle.BackColor = Color.White

                End If

                If (LabelGridLayout.GridLabelModule.ShowSideBorders Or LabelGridLayout.GridLabelModule.ExtraLayerEnabledB) AndAlso LabelGridLayout.GridLabelModule.CellPendingFlags(k, j, 1) = True Then


                    LabelGridLayout.GridLabelModule.Group6Counts(k, j, 1) = 0

                    LabelGridLayout.GridLabelModule.Level1Labels(k, j, 1).Text = Resources2.StringTable.LookupText(64006)
                    LabelGridLayout.GridLabelModule.Level1Labels(k, j, 1).BackgroundStyle.BackgroundImage = Nothing
                    LabelGridLayout.GridLabelModule.Level1Labels(k, j, 1).ForeColor = Color.White
                    LabelGridLayout.GridLabelModule.Level1Labels(k, j, 1).BackgroundStyle.BackColor = Color.White

                End If
            Next
        Next

        ' The GridOneActive group pairs with Group7Counts and RootLabels, and is the last of the
        ' seven groups.
        For k = 0 To LabelGridLayout.GridLabelModule.GridOneActive.GetLength(0) - 1
            For j = 0 To LabelGridLayout.GridLabelModule.GridOneActive.GetLength(1) - 1

                If LabelGridLayout.GridLabelModule.GridOneActive(k, j, 0) = True Then

                    LabelGridLayout.GridLabelModule.Group7Counts(k, j, 0) = 0

                    LabelGridLayout.GridLabelModule.RootLabels(k, j, 0).Text = Resources2.StringTable.LookupText(63926)
                    LabelGridLayout.GridLabelModule.RootLabels(k, j, 0).BackgroundStyle.BackgroundImage = Nothing
                    LabelGridLayout.GridLabelModule.RootLabels(k, j, 0).ForeColor = Color.White
                    LabelGridLayout.GridLabelModule.RootLabels(k, j, 0).BackgroundStyle.BackColor = Color.White

                End If

                If (LabelGridLayout.GridLabelModule.ShowSideBorders Or LabelGridLayout.GridLabelModule.ExtraLayerEnabledB) AndAlso LabelGridLayout.GridLabelModule.GridOneActive(k, j, 1) = True Then


                    LabelGridLayout.GridLabelModule.Group7Counts(k, j, 1) = 0

                    LabelGridLayout.GridLabelModule.RootLabels(k, j, 1).Text = Resources2.StringTable.LookupText(63926)
                    LabelGridLayout.GridLabelModule.RootLabels(k, j, 1).BackgroundStyle.BackgroundImage = Nothing
                    LabelGridLayout.GridLabelModule.RootLabels(k, j, 1).ForeColor = Color.White
                    LabelGridLayout.GridLabelModule.RootLabels(k, j, 1).BackgroundStyle.BackColor = Color.White

                End If
            Next
        Next


        ' After the grids are reset, every file row gets the same column-9 text as in the
        ' single-cell clear, so the list matches the empty grid.
        For wiersz = 0 To DGW_ListaPlikowI.Rows.Count - 1
            DGW_ListaPlikowI(9, wiersz).Value = Resources2.StringTable.LookupText(56794)
        Next


        ' This ends with the same tail as the single-cell clear and, like it, does not call
        ' RecalculateSummaries.
        LabelGridLayout.GridLabelModule.RefreshGroupStates()
        Przenumeruj()
        rysuj_ctp()

    End Sub

    ''' <summary>
    ''' Rotates the selected wizard cell using the same four selection arguments as the clear
    ''' handler.
    ''' </summary>
    Private Sub RotateUsageHandler(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item_Plus180Kreator.Click


        Obrot_uzytka_kreator(Imposition.ImpositionHelper.CountC, wybrana_kolumna, wybrany_wiersz, LabelGridLayout.GridLabelModule.SelectedIndex)
        ' This is the only handler here that recalculates summaries, passing False, and it does so
        ' before refreshing group states. Renumbering and drawing then follow in the shared order.
        LabelGridLayout.GridLabelModule.RecalculateSummaries(False)
        LabelGridLayout.GridLabelModule.RefreshGroupStates()
        Przenumeruj()
        rysuj_ctp()
    End Sub


End Class
End Namespace
