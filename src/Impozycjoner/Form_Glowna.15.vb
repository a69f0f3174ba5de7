' Handles a click on one of five layout-mode buttons, and sizes the per-output-file arrays for the
' current open mode. OnLayoutModeClick checks only the mode button whose name matches the sender.
' It clears second-side cut placements outside the full duplex modes and rebuilds the cut labels
' and edge symbols. It then runs the recalculation chain and, for PDF output, the summary,
' renumbering and drawing steps. ObliczIloscGenerowanychPlikow reads the checked mode buttons and
' shared counters on ImpositionHelper, SettingsFileWriter, GridLabelModule and SheetLayout, then
' re-dimensions ImpositionHelper.ButtonNameCache and natemat. Both methods use shared fields as
' loop counters and leave them changed on return.
Imports devComponents.DotNetBar
Imports O2S.Components.PDFView4NET
Imports Imposition
Imports LabelGridLayout
Imports PrintLayout
Imports SettingsExport

Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits Office2007RibbonForm

    Private Sub OnLayoutModeClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX_Jednostronny.Click, ButtonX_DwustronnyNiepelnyC.Click, ButtonX_DwustronnyNiepelnyB.Click, ButtonX_DwustronnyPelnyB.Click, ButtonX_DwustronnyPelnyC.Click
        Dim j As Int32
        ' The viewer split container stays hidden for the whole recalculation and is made visible
        ' again only at the end of this handler.
        sc_VieweryI.Visible = False

        ' UseSpotColors is True only between here and its reset after Oblicz_Obroty, so the layout
        ' routines called in between see it set.
        ImpositionHelper.UseSpotColors = True
        ' PageIndexA is the shared counter over entries 0 to 4 of LayoutModeNames and
        ' LayoutModeButtons and is left at 5 afterwards; checking the match and unchecking the
        ' rest makes the five buttons act as one choice.
        ImpositionHelper.PageIndexA = 0
        Do
            If sender.Name.ToString = ImpositionHelper.LayoutModeNames(ImpositionHelper.PageIndexA).ToString Then
                ImpositionHelper.LayoutModeButtons(ImpositionHelper.PageIndexA).Checked = True
            Else
                ImpositionHelper.LayoutModeButtons(ImpositionHelper.PageIndexA).Checked = False
            End If
            ImpositionHelper.PageIndexA = ImpositionHelper.PageIndexA + 1
        Loop Until ImpositionHelper.PageIndexA = 4 + 1
        'Symulacje wyłączanie sterownia
        Dim k, g As Int32
        ' Outside the two full duplex modes, layer 1 of CutPlacementB is zeroed for each usage
        ' row, usage column and sheet column, while layer 0 is left as it is; CountA and CountB
        ' are shared fields used as counters.
        If Me.ButtonX_DwustronnyPelnyB.Checked = False And Me.ButtonX_DwustronnyPelnyC.Checked = False Then
            j = 1
            For ImpositionHelper.CountA = 1 To ImpositionHelper.UsageColumns
                For ImpositionHelper.CountB = 1 To ImpositionHelper.UsageRows
                    For j = 1 To DGW_Arkusze.ColumnCount
                        If ImpositionHelper.CutPlacementB(ImpositionHelper.CountB, ImpositionHelper.CountA, j, 1) <> 0 Then
                            ImpositionHelper.CutPlacementB(ImpositionHelper.CountB, ImpositionHelper.CountA, j, 1) = 0
                        End If
                    Next j
                Next
            Next
        End If

        'ustawianie symbolu złamu
        If ButtonX_Jednostronny.Checked = True Then
            ButtonX_Jednostronny.ShowSubItems = True
            ' The two table-mode impose buttons are shown only in single-sided mode with at least
            ' one row in the file list; other modes leave their visibility unchanged.
            If DGW_ListaPlikowI.RowCount > 0 Then
                Me.Button_WykonajImpozycje_TrybTabelaKolejno.Visible = True
                Me.Button_WykonajImpozycje_TrybTabelaStos.Visible = True
            Else
                Me.Button_WykonajImpozycje_TrybTabelaKolejno.Visible = False
                Me.Button_WykonajImpozycje_TrybTabelaStos.Visible = False
            End If
        Else
            ButtonX_Jednostronny.ShowSubItems = False
        End If

        ' Layers 0 and 1 of CutLabels get the same label: odd k takes ResourceStringL and even k
        ' takes ResourceStringP, then odd g appends ResourceStringG and even g appends
        ' ResourceStringD. For example, k = 2 and g = 3 gives ResourceStringP followed by
        ' ResourceStringG. The bounds come from the two usage spinners, not from UsageRows and
        ' UsageColumns.
        For j = 1 To DGW_Arkusze.ColumnCount
            For g = 1 To NUD_UzytkiWiersze.Value
                For k = 1 To NUD_UzytkiKolumny.Value
                    If k Mod 2 = 1 Then ImpositionHelper.CutLabels(k, g, j, 0) = Messages.ResourceStringL Else ImpositionHelper.CutLabels(k, g, j, 0) = Messages.ResourceStringP
                    If k Mod 2 = 1 Then ImpositionHelper.CutLabels(k, g, j, 1) = Messages.ResourceStringL Else ImpositionHelper.CutLabels(k, g, j, 1) = Messages.ResourceStringP

                    If g Mod 2 = 1 Then ImpositionHelper.CutLabels(k, g, j, 0) = ImpositionHelper.CutLabels(k, g, j, 0) + Messages.ResourceStringG Else ImpositionHelper.CutLabels(k, g, j, 0) = ImpositionHelper.CutLabels(k, g, j, 0) + Messages.ResourceStringD
                    If g Mod 2 = 1 Then ImpositionHelper.CutLabels(k, g, j, 1) = ImpositionHelper.CutLabels(k, g, j, 1) + Messages.ResourceStringG Else ImpositionHelper.CutLabels(k, g, j, 1) = ImpositionHelper.CutLabels(k, g, j, 1) + Messages.ResourceStringD
                Next k
            Next g
        Next j
        ' Only the edge items that match the mode stay visible: left and right for the B modes,
        ' top and bottom for the C modes, all four for single-sided. KP copies the right or bottom
        ' item's symbol at size 28, and then Zmien_Spady_Wycinarka runs.
        If ButtonX_DwustronnyPelnyB.Checked = True Or ButtonX_DwustronnyNiepelnyB.Checked = True Then
            Me.itemTop.Visible = False
            Me.itemBottom.Visible = False
            Me.itemLeft.Visible = True
            Me.itemRight.Visible = True
            KP.Symbol = itemRight.Symbol
            KP.SymbolSize = 28
            Zmien_Spady_Wycinarka()
        End If
        If ButtonX_DwustronnyPelnyC.Checked = True Or ButtonX_DwustronnyNiepelnyC.Checked = True Then
            Me.itemTop.Visible = True
            Me.itemBottom.Visible = True
            Me.itemLeft.Visible = False
            Me.itemRight.Visible = False
            KP.Symbol = Me.itemBottom.Symbol
            KP.SymbolSize = 28
            Zmien_Spady_Wycinarka()
        End If

        If ButtonX_Jednostronny.Checked = True Then
            Me.itemTop.Visible = True
            Me.itemBottom.Visible = True
            Me.itemLeft.Visible = True
            Me.itemRight.Visible = True
            KP.Symbol = Me.itemRight.Symbol
            KP.SymbolSize = 28
            Zmien_Spady_Wycinarka()
        End If
        ' The recalculation runs only after the labels and symbols are set, in the order
        ' Wyrownaj_rozmiary, RecalculateLayout, Oblicz_Obroty.
        Wyrownaj_rozmiary()
        'ustawianie symbolu złamu end
        SettingsFileWriter.RecalculateLayout()
        Oblicz_Obroty()

        ImpositionHelper.UseSpotColors = False
        ' Summary, renumbering and drawing run only for PDF output, after UseSpotColors is back to
        ' False.
        If ImpositionHelper.OutputIsPdf Then
            Podsumuj_skladke_I()
            Przenumeruj()
            rysuj_ctp()
        End If

        ' The full duplex modes show two viewers side by side, with the splitter at half the
        ' container width minus 6, so a width of 1000 puts it at 494. Other modes collapse the
        ' second panel and leave Viewer2I as it was.
        If ButtonX_DwustronnyPelnyB.Checked = True Or ButtonX_DwustronnyPelnyC.Checked = True Then
            Me.sc_VieweryI.Panel2Collapsed = False
            Me.sc_VieweryI.SplitterDistance = Me.sc_VieweryI.Width / 2 - 6
            Me.Viewer1I.ZoomMode = PDFZoomMode.PageWidth
            Me.Viewer2I.ZoomMode = PDFZoomMode.PageWidth
            Me.Viewer1I.Visible = True
            Me.Viewer2I.Visible = True
        Else
            Me.sc_VieweryI.Panel2Collapsed = True
            Me.Viewer1I.ZoomMode = PDFZoomMode.PageWidth
        End If
        sc_VieweryI.Visible = True
    End Sub
    ''' <summary>
    ''' Each listed input box queues an Enter keystroke to the focused control when it gains focus.
    ''' </summary>
    Private Sub OnSendKeysGotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUD_Sd_m.GotFocus, NUD_Sg_m.GotFocus, NUD_Sw_m.GotFocus, NUD_Sz_m.GotFocus, NUD_Sl_i.GotFocus, NUD_Sp_i.GotFocus, NUD_Sg_i.GotFocus, NUD_Sd_i.GotFocus, NUD_RPlyty_Wys_I.GotFocus, NUD_RPlyty_Szer_I.GotFocus, NUD_RPapieru_Szer_I.GotFocus, NUD_RPapieru_Wys_I.GotFocus, NUD_Lapki_I.GotFocus, NUD_MarginesDolny_I.GotFocus, nud_OstatniaScinka.GotFocus, DI_X_Nieparzysta.GotFocus, DI_Y_Nieparzysta.GotFocus, DI_X_Parzysta.GotFocus, DI_Y_Parzysta.GotFocus, NUD_RPapieru_Wys_Cyfra.GotFocus, NUD_RPapieru_Szer_Cyfra.GotFocus
        SendKeys.Send("{ENTER}")
    End Sub

    ''' <summary>
    ''' The same keystroke is queued on a mouse click; a click that also moves focus into the box
    ''' raises both handlers, so two Enter keystrokes are queued.
    ''' </summary>
    Private Sub OnSendKeysMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NUD_Sd_m.MouseClick, NUD_Sg_m.MouseClick, NUD_Sw_m.MouseClick, NUD_Sz_m.MouseClick, NUD_Sl_i.MouseClick, NUD_Sp_i.MouseClick, NUD_Sg_i.MouseClick, NUD_Sd_i.MouseClick, NUD_RPlyty_Wys_I.MouseClick, NUD_RPlyty_Szer_I.MouseClick, NUD_RPapieru_Szer_I.MouseClick, NUD_RPapieru_Wys_I.MouseClick, NUD_Lapki_I.MouseClick, NUD_MarginesDolny_I.MouseClick, nud_OstatniaScinka.MouseClick, DI_X_Nieparzysta.MouseClick, DI_Y_Nieparzysta.MouseClick, DI_X_Parzysta.MouseClick, DI_Y_Parzysta.MouseClick, NUD_RPapieru_Wys_Cyfra.MouseClick, NUD_RPapieru_Szer_Cyfra.MouseClick
        SendKeys.Send("{ENTER}")
    End Sub


    ''' <summary>
    ''' Sizes ButtonNameCache, then natemat, from CurrentOpenMode and the checked layout button.
    ''' ReDim discards earlier contents, and its argument is the upper index, so ReDim x(6) gives 7
    ''' elements.
    ''' </summary>
    Public Sub ObliczIloscGenerowanychPlikow()
        If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
            ' GridRows counts the sheet columns whose SheetFlags entry is True, using GridColumns
            ' as the shared loop counter.
            If Not ImpositionHelper.SingleCutMode Then
                SettingsFileWriter.GridRows = 0
                For SettingsFileWriter.GridColumns = 1 To DGW_Arkusze.ColumnCount
                    If ImpositionHelper.SheetFlags(SettingsFileWriter.GridColumns) = True Then SettingsFileWriter.GridRows += 1
                Next
                ' With no flagged sheet, the bound is 2 for full duplex and 1 for single-sided;
                ' partial duplex gets 2 when the even-page checkbox is enabled and set, otherwise
                ' 1.
                If SettingsFileWriter.GridRows = 0 Then
                    If Me.ButtonX_DwustronnyPelnyB.Checked Then ReDim ImpositionHelper.ButtonNameCache(2)
                    If Me.ButtonX_DwustronnyPelnyC.Checked Then ReDim ImpositionHelper.ButtonNameCache(2)
                    If Me.ButtonX_Jednostronny.Checked Then ReDim ImpositionHelper.ButtonNameCache(1)
                    If Me.ButtonX_DwustronnyNiepelnyB.Checked = True Or Me.ButtonX_DwustronnyNiepelnyC.Checked = True Then
                        If ChB_Cyfra_DodajParzysta.Enabled And ChB_Cyfra_DodajParzysta.Value Then ReDim ImpositionHelper.ButtonNameCache(2) Else ReDim ImpositionHelper.ButtonNameCache(1)
                    End If
                End If
                ' With flagged sheets the bound scales with their count: 3 sheets give ReDim (6)
                ' in full duplex B and ReDim (3) in single-sided mode.
                If SettingsFileWriter.GridRows > 0 Then
                    If Me.ButtonX_DwustronnyPelnyB.Checked Then ReDim ImpositionHelper.ButtonNameCache(SettingsFileWriter.GridRows * 2)
                    If Me.ButtonX_DwustronnyPelnyC.Checked Then ReDim ImpositionHelper.ButtonNameCache(SettingsFileWriter.GridRows * 2)
                    If Me.ButtonX_Jednostronny.Checked Then ReDim ImpositionHelper.ButtonNameCache(SettingsFileWriter.GridRows)
                    If Me.ButtonX_DwustronnyNiepelnyB.Checked = True Or Me.ButtonX_DwustronnyNiepelnyC.Checked = True Then
                        If ChB_Cyfra_DodajParzysta.Enabled And ChB_Cyfra_DodajParzysta.Value Then ReDim ImpositionHelper.ButtonNameCache(SettingsFileWriter.GridRows * 2) Else ReDim ImpositionHelper.ButtonNameCache(SettingsFileWriter.GridRows)
                    End If
                End If
                ' natemat's bound equals ButtonNameCache's element count, so bound 6 gives Length
                ' 7 and natemat(7). The DetailLevel resizes that follow change ButtonNameCache to
                ' ColumnCount + CopiesPerSheet but leave natemat as sized here.
                ReDim ImpositionHelper.natemat(ImpositionHelper.ButtonNameCache.Length)
                If SettingsFileWriter.DetailLevel = Resources2.StringTable.LookupText(118286) Then ReDim ImpositionHelper.ButtonNameCache(ImpositionHelper.ColumnCount + ImpositionHelper.CopiesPerSheet)
                If SettingsFileWriter.DetailLevel = Resources2.StringTable.LookupText(118316) Then ReDim ImpositionHelper.ButtonNameCache(ImpositionHelper.ColumnCount + ImpositionHelper.CopiesPerSheet)
            Else
                ' In single cut mode the GridLabelModule flags are tested in order and a later
                ' match overrides an earlier one; if none match, ButtonNameCache keeps its
                ' previous size.
                If GridLabelModule.ShowSideBorders Or GridLabelModule.ExtraLayerEnabledB Then
                    ReDim ImpositionHelper.ButtonNameCache(2)
                End If
                If GridLabelModule.HasBottomBorder = True Then
                    ReDim ImpositionHelper.ButtonNameCache(1)
                End If
                If GridLabelModule.IsEnabledByDefault = True Or GridLabelModule.ShowRowBorders = True Then
                    If ChB_Cyfra_DodajParzysta.Enabled And ChB_Cyfra_DodajParzysta.Value Then
                        ReDim ImpositionHelper.ButtonNameCache(2)
                        ReDim ImpositionHelper.natemat(2)
                    Else
                        ReDim ImpositionHelper.ButtonNameCache(1)
                        ReDim ImpositionHelper.natemat(1)
                    End If
                End If
                ' This sizes natemat from the final ButtonNameCache and replaces any size set in
                ' the branch above.
                ReDim ImpositionHelper.natemat(ImpositionHelper.ButtonNameCache.Length)
            End If
        End If

        If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570) Then
            'Dla B
            If Not RB_TrybOffsetowy.Value Then
                ' The If below replaces this size, using (FoldCount + ExtraPageCount) * 2 with the
                ' even-page option or FoldCount * 2 + ExtraPageCount without it. Both use the
                ' counts from before the recount that follows.
                ReDim ImpositionHelper.ButtonNameCache(SheetLayout.FoldCount * 2 + SheetLayout.ExtraPageCount)
                If ChB_Cyfra_DodajParzysta.Enabled And ChB_Cyfra_DodajParzysta.Value Then
                    ReDim ImpositionHelper.ButtonNameCache((SheetLayout.FoldCount + SheetLayout.ExtraPageCount) * 2)
                Else
                    ReDim ImpositionHelper.ButtonNameCache(SheetLayout.FoldCount * 2 + SheetLayout.ExtraPageCount)
                End If
                ' ExtraPageCount becomes the number of rows whose column 4 contains
                ' ResourceStringAN, ignoring case, and FoldCount becomes the remaining rows. For
                ' example, 10 rows with 2 matches give FoldCount 8, ExtraPageCount 2, and a bound
                ' of 12 with the even-page option or 10 without.
                If ButtonItem_SzytoKlejona.Checked Then
                    SheetLayout.ExtraPageCount = 0
                    For i = 0 To Me.DataGridView_Skladka_M.Rows.Count - 1
                        If InStr(DataGridView_Skladka_M.Item(4, i).Value, Messages.ResourceStringAN, CompareMethod.Text) <> 0 Then
                            SheetLayout.ExtraPageCount += 1
                        End If
                    Next i
                    SheetLayout.FoldCount = DataGridView_Skladka_M.Rows.Count - SheetLayout.ExtraPageCount
                    If ChB_Cyfra_DodajParzysta.Enabled And ChB_Cyfra_DodajParzysta.Value Then
                        ReDim ImpositionHelper.ButtonNameCache(DataGridView_Skladka_M.Rows.Count - SheetLayout.ExtraPageCount + SheetLayout.ExtraPageCount * 2)
                    Else
                        ReDim ImpositionHelper.ButtonNameCache(DataGridView_Skladka_M.Rows.Count)
                    End If
                End If
            Else
                ' Offset mode uses FoldCount * 2 + ExtraPageCount, or the row count of
                ' DataGridView_Skladka_M when ButtonItem_SzytoKlejona is checked, without
                ' recounting ExtraPageCount.
                ReDim ImpositionHelper.ButtonNameCache(SheetLayout.FoldCount * 2 + SheetLayout.ExtraPageCount)
                If ButtonItem_SzytoKlejona.Checked Then
                    ReDim ImpositionHelper.ButtonNameCache(DataGridView_Skladka_M.Rows.Count)
                End If
            End If
        End If

    End Sub
End Class
End Namespace
