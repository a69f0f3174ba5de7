Imports DevComponents.DotNetBar
Imports O2S.Components.PDFView4NET
Imports Imposition

Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region "Synchronizowany PDF & Zoom"
    ''' <summary>
    ''' Syncing runs one way only: a zoom change on Viewer1I is copied to Viewer2I, but a change
    ''' made on Viewer2I is not copied back.
    ''' </summary>
    Private Sub SyncZoomI(ByVal s As System.Object, ByVal e As System.EventArgs) Handles Viewer1I.ZoomChanged
        Viewer2I.Zoom = Viewer1I.Zoom
    End Sub
    Private Sub SyncZoomM(ByVal s As System.Object, ByVal e As System.EventArgs) Handles Viewer1M.ZoomChanged
        Viewer2M.Zoom = Viewer1M.Zoom
    End Sub
    ''' <summary>
    ''' Only the sign of Delta matters, so each wheel notch moves zoom by exactly 1 whatever its
    ''' size; a zero delta changes nothing. Because this is Viewer2I, the first viewer is left
    ''' untouched.
    ''' </summary>
    Private Sub WheelZoomViewer2I(ByVal s As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Viewer2I.MouseWheel
        If e.Delta > 0 Then
            Viewer2I.Zoom = (Viewer2I.Zoom + 1)
        End If
        If e.Delta < 0 Then
            Viewer2I.Zoom = (Viewer2I.Zoom - 1)
        End If
    End Sub
    ''' <summary>
    ''' Changing Viewer1I.Zoom here raises ZoomChanged, so SyncZoomI also moves Viewer2I to the same
    ''' value.
    ''' </summary>
    Private Sub WheelZoomViewer1I(ByVal s As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Viewer1I.MouseWheel
        If e.Delta > 0 Then
            Viewer1I.Zoom = (Viewer1I.Zoom + 1)
        End If
        If e.Delta < 0 Then
            Viewer1I.Zoom = (Viewer1I.Zoom - 1)
        End If
    End Sub
    ''' <summary>
    ''' Only Viewer2M changes; nothing is propagated to Viewer1M.
    ''' </summary>
    Private Sub WheelZoomViewer2M(ByVal s As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Viewer2M.MouseWheel
        If e.Delta > 0 Then
            Viewer2M.Zoom = (Viewer2M.Zoom + 1)
        End If
        If e.Delta < 0 Then
            Viewer2M.Zoom = (Viewer2M.Zoom - 1)
        End If
    End Sub
    ''' <summary>
    ''' Viewer2M follows through SyncZoomM, because Zoom on Viewer1M raises ZoomChanged.
    ''' </summary>
    Private Sub WheelZoomViewer1M(ByVal s As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Viewer1M.MouseWheel
        If e.Delta > 0 Then
            Viewer1M.Zoom = (Viewer1M.Zoom + 1)
        End If
        If e.Delta < 0 Then
            Viewer1M.Zoom = (Viewer1M.Zoom - 1)
        End If
    End Sub
    ''' <summary>
    ''' Hovering gives the viewer keyboard focus and marks side 0 as current, so later lock
    ''' operations affect side 0. When IsRegistered is True the handler leaves at once and both the
    ''' focus and the current side stay as they were.
    ''' </summary>
    Private Sub FocusViewer1I(ByVal s As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Viewer1I.MouseMove
        If SettingsExport.SettingsFileWriter.IsRegistered = True Then Exit Sub
        Viewer1I.Focus()
        wybrana_strona = 0
        LabelGridLayout.GridLabelModule.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Same as FocusViewer1I but for side 1, which also sets the grid label selector to index 1.
    ''' </summary>
    Private Sub FocusViewer2I(ByVal s As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Viewer2I.MouseMove
        If SettingsExport.SettingsFileWriter.IsRegistered = True Then Exit Sub
        Viewer2I.Focus()
        wybrana_strona = 1
        LabelGridLayout.GridLabelModule.SelectedIndex = 1
    End Sub
    ''' <summary>
    ''' The M viewers set only wybrana_strona and leave the grid label selector alone.
    ''' </summary>
    Private Sub FocusViewer1M(ByVal s As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Viewer1M.MouseMove
        If SettingsExport.SettingsFileWriter.IsRegistered = True Then Exit Sub
        Viewer1M.Focus()
        wybrana_strona = 0
    End Sub
    Private Sub FocusViewer2M(ByVal s As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Viewer2M.MouseMove
        If SettingsExport.SettingsFileWriter.IsRegistered = True Then Exit Sub
        Viewer2M.Focus()
        wybrana_strona = 1
    End Sub

    ''' <summary>
    ''' Like SyncZoomI, zoom mode flows only from Viewer1I to Viewer2I.
    ''' </summary>
    Private Sub SyncZoomModeI(ByVal s As System.Object, ByVal e As System.EventArgs) Handles Viewer1I.ZoomModeChanged
        Viewer2I.ZoomMode = Viewer1I.ZoomMode
    End Sub
    Private Sub SyncZoomModeM(ByVal s As System.Object, ByVal e As System.EventArgs) Handles Viewer1M.ZoomModeChanged
        Viewer2M.ZoomMode = Viewer1M.ZoomMode
    End Sub
    ''' <summary>
    ''' Restores an even split of the sender's viewer pair. Each Select Case checks the sender
    ''' against a different looked-up text, so a sender matching neither does nothing.
    ''' </summary>
    Private Sub FitSplitViews(ByVal s As System.Object, ByVal e As System.EventArgs) Handles sc_VieweryI.DoubleClick, _
        sc_VieweryM.DoubleClick
        Select Case CallByName(s, Resources2.StringTable.LookupText(17238), CallType.Get)
            Case Resources2.StringTable.LookupText(127250)
                ' The container is hidden while it is resized and shown again at the end, so the
                ' steps in between are not drawn one by one.
                sc_VieweryI.Visible = False
                ' Width / 2 gives a Double that is converted to an Integer with
                ' round-half-to-even. For example, Width 1000 gives 494, and Width 1001 gives
                ' 494.5, which rounds to 494.
                sc_VieweryI.SplitterDistance = (sc_VieweryI.Width / 2 - 6)
                Viewer2I.Width = Viewer1I.Width
                ' The order matters: fit-to-width first sets Zoom to the fitted value, then
                ' switching to Custom lets the next line take 2 off that value. Both changes reach
                ' Viewer2I through SyncZoomModeI and SyncZoomI.
                Viewer1I.ZoomMode = PDFZoomMode.FitToWidth
                Viewer1I.ZoomMode = PDFZoomMode.Custom
                Viewer1I.Zoom = (Viewer1I.Zoom - 2)
                sc_VieweryI.Visible = True
            Case Else
        End Select

        Select Case CallByName(s, Resources2.StringTable.LookupText(17238), CallType.Get)
            Case Resources2.StringTable.LookupText(147642)
                sc_VieweryM.Visible = False
                sc_VieweryM.SplitterDistance = (sc_VieweryM.Width / 2 - 6)
                Viewer2M.Width = Viewer1M.Width
                Viewer1M.ZoomMode = PDFZoomMode.FitToWidth
                Viewer1M.ZoomMode = PDFZoomMode.Custom
                Viewer1M.Zoom = (Viewer1M.Zoom - 2)
                sc_VieweryM.Visible = True
            Case Else
        End Select
    End Sub
    ''' <summary>
    ''' Switches rendering options for both viewers of the sender's set, then redraws that set with
    ''' its own render routine.
    ''' </summary>
    Private Sub ApplyRenderingProgress(ByVal s As System.Object, ByVal e As System.EventArgs) Handles btn_PreviewTrueI.Click, _
        btn_PreviewTrueM.Click
        Select Case CallByName(s, Resources2.StringTable.LookupText(17238), CallType.Get)
            Case Resources2.StringTable.LookupText(121580)
                ' When checked, the progress border is hidden and pages are not re-rendered on
                ' zoom-out. When unchecked, a dotted border is shown and zoom-out re-renders.
                If btn_PreviewTrueI.Checked Then
                    Viewer1I.RenderingProgressDisplay = PDFRenderingProgressDisplayMode.None
                    Viewer2I.RenderingProgressDisplay = PDFRenderingProgressDisplayMode.None

                    Viewer1I.RenderPageOnZoomOut = False
                    Viewer2I.RenderPageOnZoomOut = False
                Else
                    Viewer1I.RenderingProgressDisplay = PDFRenderingProgressDisplayMode.DottedBorder
                    Viewer2I.RenderingProgressDisplay = PDFRenderingProgressDisplayMode.DottedBorder
                    Viewer1I.RenderPageOnZoomOut = True
                    Viewer2I.RenderPageOnZoomOut = True
                End If
                ' Runs in both branches so the preview shows the new rendering setting at once.
                RenderCtpNormal()
            Case Else
        End Select

        Select Case CallByName(s, Resources2.StringTable.LookupText(17238), CallType.Get)
            Case Resources2.StringTable.LookupText(141972)
                If btn_PreviewTrueM.Checked Then
                    Viewer1M.RenderingProgressDisplay = PDFRenderingProgressDisplayMode.None
                    Viewer2M.RenderingProgressDisplay = PDFRenderingProgressDisplayMode.None

                    Viewer1M.RenderPageOnZoomOut = False
                    Viewer2M.RenderPageOnZoomOut = False
                Else
                    Viewer1M.RenderingProgressDisplay = PDFRenderingProgressDisplayMode.DottedBorder
                    Viewer2M.RenderingProgressDisplay = PDFRenderingProgressDisplayMode.DottedBorder
                    Viewer1M.RenderPageOnZoomOut = True
                    Viewer2M.RenderPageOnZoomOut = True
                End If
                RenderCtpMulti()
            Case Else
        End Select

    End Sub
    ''' <summary>
    ''' Does the same even-split steps as FitSplitViews, but first turns off the magnifier and
    ''' work-mode buttons and puts both viewers back to the default interaction mode and cursor.
    ''' </summary>
    Private Sub ResetWorkModeAndSplit(ByVal s As System.Object, ByVal e As System.EventArgs) Handles btn_PaneleRowne_I.Click, _
        btn_PaneleRowne_M.Click
        Select Case CallByName(s, Resources2.StringTable.LookupText(17238), CallType.Get)
            Case Resources2.StringTable.LookupText(120918)
                btn_Lupka_I.Checked = False
                btn_WorkMode_I.Checked = False
                Viewer1I.WorkMode = UserInteractiveWorkMode.Default
                Viewer2I.WorkMode = UserInteractiveWorkMode.Default
                Viewer1I.Cursor = Cursors.Default
                Viewer2I.Cursor = Cursors.Default

                sc_VieweryI.Visible = False
                sc_VieweryI.SplitterDistance = (sc_VieweryI.Width / 2 - 6)
                Viewer2I.Width = Viewer1I.Width
                Viewer1I.ZoomMode = PDFZoomMode.FitToWidth
                Viewer1I.ZoomMode = PDFZoomMode.Custom
                Viewer1I.Zoom = (Viewer1I.Zoom - 2)
                sc_VieweryI.Visible = True
            Case Else
        End Select

        Select Case CallByName(s, Resources2.StringTable.LookupText(17238), CallType.Get)
            Case Resources2.StringTable.LookupText(141342)
                btn_Lupka_M.Checked = False
                btn_WorkMode_M.Checked = False
                Viewer1M.WorkMode = UserInteractiveWorkMode.Default
                Viewer2M.WorkMode = UserInteractiveWorkMode.Default
                Viewer1M.Cursor = Cursors.Default
                Viewer2M.Cursor = Cursors.Default

                sc_VieweryM.Visible = False
                sc_VieweryM.SplitterDistance = (sc_VieweryM.Width / 2 - 6)
                Viewer2M.Width = Viewer1M.Width
                Viewer1M.ZoomMode = PDFZoomMode.FitToWidth
                Viewer1M.ZoomMode = PDFZoomMode.Custom
                Viewer1M.Zoom = (Viewer1M.Zoom - 2)
                sc_VieweryM.Visible = True
            Case Else
        End Select

    End Sub
#End Region
    ''' <summary>
    ''' These two panels exclude each other. Expanding one collapses the other, which raises the
    ''' other's ExpandedChanged and sets its colours back to the form's BackColor.
    ''' </summary>
    Private Sub OnKorektaPapieruExpandedChanged(ByVal s As System.Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) _
    Handles exp_KorektaPapieru_I.ExpandedChanged
        ' An expanded panel is highlighted with the progress bar's chunk colour.
        If exp_KorektaPapieru_I.Expanded Then
            exp_KorektaPapieru_I.Style.BackColor1.Color = ProgressBar.ChunkColor
            exp_KorektaPapieru_I.Style.BackColor2.Color = ProgressBar.ChunkColor
            exp_PrzesunieciePolaZadruku_I.Expanded = False
        Else
            exp_KorektaPapieru_I.Style.BackColor1.Color = Me.BackColor
            exp_KorektaPapieru_I.Style.BackColor2.Color = Me.BackColor
        End If
    End Sub
    Private Sub OnPrzesunieciePolaZadrukuExpandedChanged(ByVal s As System.Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) _
    Handles exp_PrzesunieciePolaZadruku_I.ExpandedChanged
        If exp_PrzesunieciePolaZadruku_I.Expanded Then
            exp_PrzesunieciePolaZadruku_I.Style.BackColor1.Color = ProgressBar.ChunkColor
            exp_PrzesunieciePolaZadruku_I.Style.BackColor2.Color = ProgressBar.ChunkColor
            exp_KorektaPapieru_I.Expanded = False
        Else
            exp_PrzesunieciePolaZadruku_I.Style.BackColor1.Color = Me.BackColor
            exp_PrzesunieciePolaZadruku_I.Style.BackColor2.Color = Me.BackColor
        End If
    End Sub
    ''' <summary>
    ''' Clears any active viewer tool for the sender's set and redraws through rysuj_ctp. Both
    ''' branches call the same redraw routine.
    ''' </summary>
    Private Sub ResetWorkMode(ByVal s As System.Object, ByVal e As System.EventArgs) Handles btn_SIATKA_I.Click, _
    btn_SIATKA_M.Click
        Select Case CallByName(s, Resources2.StringTable.LookupText(17238), CallType.Get)
            Case Resources2.StringTable.LookupText(122940)
                btn_Lupka_I.Checked = False
                btn_WorkMode_I.Checked = False
                Viewer1I.WorkMode = UserInteractiveWorkMode.Default
                Viewer2I.WorkMode = UserInteractiveWorkMode.Default
                Viewer1I.Cursor = Cursors.Default
                Viewer2I.Cursor = Cursors.Default

                rysuj_ctp()
            Case Else
        End Select

        Select Case CallByName(s, Resources2.StringTable.LookupText(17238), CallType.Get)
            Case Resources2.StringTable.LookupText(143332)
                btn_Lupka_M.Checked = False
                btn_WorkMode_M.Checked = False
                Viewer1M.WorkMode = UserInteractiveWorkMode.Default
                Viewer2M.WorkMode = UserInteractiveWorkMode.Default
                Viewer1M.Cursor = Cursors.Default
                Viewer2M.Cursor = Cursors.Default

                rysuj_ctp()
            Case Else
        End Select
    End Sub
    ''' <summary>
    ''' Acts only when OutputIsPdf is set and UseSpotColors is not. In that case the panel for
    ''' shifting the even page is enabled only while the switch is on, and the drawing is redrawn.
    ''' </summary>
    Private Sub OnParityIndependentChanged(ByVal s As System.Object, ByVal e As System.EventArgs) _
    Handles sb_ParzystaNiezaleznie.ValueChanged
        If ImpositionHelper.OutputIsPdf And Not ImpositionHelper.UseSpotColors Then
            If sb_ParzystaNiezaleznie.Value = False Then
                TLP_PrzesuniecieParzystej_I.Enabled = False
            Else
                TLP_PrzesuniecieParzystej_I.Enabled = True
            End If
            ImpositionHelper.UseSpotColors = False
            rysuj_ctp()
        End If
    End Sub
    ''' <summary>
    ''' Redraws on a change of this value, under the same PDF and spot-colour condition as
    ''' OnParityIndependentChanged.
    ''' </summary>
    Private Sub RefreshDrawingIfReady(ByVal s As System.Object, ByVal e As System.EventArgs) _
    Handles nud_OstatniaScinka.ValueChanged
        If ImpositionHelper.OutputIsPdf And Not ImpositionHelper.UseSpotColors Then
            rysuj_ctp()
        End If
    End Sub
    ''' <summary>
    ''' Unlike the two panels above, collapsing restores the panel's own title colours rather than
    ''' the form's BackColor, and no other panel is collapsed.
    ''' </summary>
    Private Sub OnPlytyPapieryOffsetExpandedChanged(ByVal s As System.Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles exp_PlytyPapieryOffset_I.ExpandedChanged
        If exp_PlytyPapieryOffset_I.Expanded Then
            exp_PlytyPapieryOffset_I.Style.BackColor1.Color = ProgressBar.ChunkColor
            exp_PlytyPapieryOffset_I.Style.BackColor2.Color = ProgressBar.ChunkColor
        Else
            exp_PlytyPapieryOffset_I.Style.BackColor1.Color = exp_PlytyPapieryOffset_I.TitleStyle.BackColor1.Color
            exp_PlytyPapieryOffset_I.Style.BackColor2.Color = exp_PlytyPapieryOffset_I.TitleStyle.BackColor2.Color
        End If
    End Sub
    Private Sub OnOpcjeDodatkoweExpandedChanged(ByVal s As System.Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles exp_OpcjeDodatkowe_I.ExpandedChanged
        If exp_OpcjeDodatkowe_I.Expanded Then
            exp_OpcjeDodatkowe_I.Style.BackColor1.Color = ProgressBar.ChunkColor
            exp_OpcjeDodatkowe_I.Style.BackColor2.Color = ProgressBar.ChunkColor
        Else
            exp_OpcjeDodatkowe_I.Style.BackColor1.Color = exp_OpcjeDodatkowe_I.TitleStyle.BackColor1.Color
            exp_OpcjeDodatkowe_I.Style.BackColor2.Color = exp_OpcjeDodatkowe_I.TitleStyle.BackColor2.Color
        End If
    End Sub
    ''' <summary>
    ''' Toggles the lock on every cell in the rectangle between the two selected corners, on side
    ''' wybrana_strona. Index 0 on either corner counts as no selection and skips the toggle, but
    ''' the summary, renumbering and redraw at the end still run.
    ''' </summary>
    Private Sub ToggleSelectedCells(ByVal s As System.Object, ByVal e As System.EventArgs) Handles item_ZablokujUzytek.Click
        If wybrana_kolumna >= 1 And wybrany_wiersz >= 1 And wybrana_kolumna_DOWN >= 1 And wybrany_wiersz_DOWN >= 1 Then
            Dim ik As Int32 = 0 'Kolumna
            Dim j As Int32 = 0 'Wiersz
            Dim kolumna_od As Int32 = 0
            Dim kolumna_do As Int32 = 0
            Dim wiersz_od As Int32 = 0
            Dim wiersz_do As Int32 = 0
            '===============================
            If wybrana_kolumna >= wybrana_kolumna_DOWN Then
                kolumna_do = wybrana_kolumna
                kolumna_od = wybrana_kolumna_DOWN
            Else
                kolumna_od = wybrana_kolumna
                kolumna_do = wybrana_kolumna_DOWN
            End If
            If wybrany_wiersz >= wybrany_wiersz_DOWN Then
                wiersz_do = wybrany_wiersz
                wiersz_od = wybrany_wiersz_DOWN
            Else
                wiersz_od = wybrany_wiersz
                wiersz_do = wybrany_wiersz_DOWN
            End If
            For ik = kolumna_od To kolumna_do
                For j = wiersz_od To wiersz_do
                    If ImpositionHelper.Pozycja_Zablokowana(ik, j, wybrana_strona) = True Then
                        ImpositionHelper.Pozycja_Zablokowana(ik, j, wybrana_strona) = False
                    Else
                        ImpositionHelper.Pozycja_Zablokowana(ik, j, wybrana_strona) = True
                    End If
                    ' Only a cell that has just been locked gets its CutPlacementB value, taken
                    ' from the active sheet column, copied to every sheet column. A cell that has
                    ' just been unlocked keeps its per-sheet values.
                    If ImpositionHelper.Pozycja_Zablokowana(ik, j, wybrana_strona) = True Then
                        Dim wchody As Int32 = ImpositionHelper.CutPlacementB(ik, j, ImpositionHelper.ActiveSheetColumn, wybrana_strona)
                        Dim aktualna As Int32 = ImpositionHelper.ActiveSheetColumn
                        ' The shared ActiveSheetColumn serves as the loop counter and ends at
                        ' ColumnCount + 1, so it must be saved first and put back afterwards or
                        ' every later read would use the wrong column.
                        For ImpositionHelper.ActiveSheetColumn = 1 To DGW_Arkusze.ColumnCount Step 1
                            ImpositionHelper.CutPlacementB(ik, j, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = wchody
                        Next
                        ImpositionHelper.ActiveSheetColumn = aktualna
                    End If
                Next
            Next
        End If
        ' Summary, renumbering and redraw run in this order after any lock change, so the drawing
        ' reflects the new numbering.
        Podsumuj_skladke_I()
        Przenumeruj()
        rysuj_ctp()
    End Sub
    ''' <summary>
    ''' Locks every cell on side wybrana_strona and copies each cell's CutPlacementB value from the
    ''' active sheet column to all sheet columns. ImpositionHelper's shared PageIndexA, PageIndexB
    ''' and ActiveSheetColumn serve as the loop counters.
    ''' </summary>
    Private Sub LockAllCells(ByVal s As System.Object, ByVal e As System.EventArgs) Handles item_ZablokujWszystkieUzytki.Click
        ' The active column is captured before the loops, because they overwrite
        ' ActiveSheetColumn. It is the source column for every copy and is restored at the end.
        Dim lkol As Int32 = ImpositionHelper.ActiveSheetColumn
        Dim lwier As Int32 = ImpositionHelper.UsageRows
        Dim wchody As Integer
        Dim larkuszy As Integer
        ImpositionHelper.PageIndexA = 1
        ' PageIndexA runs to UsageRows and PageIndexB to UsageColumns, so with zero rows or
        ' columns nothing is locked. The page indexes are not restored and end one past their
        ' limits.
        Do While ImpositionHelper.PageIndexA <= lwier
            Dim lkolumny As Int32 = ImpositionHelper.UsageColumns
            ImpositionHelper.PageIndexB = 1
            Do While ImpositionHelper.PageIndexB <= lkolumny
                ImpositionHelper.Pozycja_Zablokowana(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, wybrana_strona) = True
                wchody = ImpositionHelper.CutPlacementB(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, lkol, wybrana_strona)
                larkuszy = DGW_Arkusze.ColumnCount
                ImpositionHelper.ActiveSheetColumn = 1
                Do While ImpositionHelper.ActiveSheetColumn <= larkuszy
                    ImpositionHelper.CutPlacementB(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, wybrana_strona) = wchody
                    ImpositionHelper.ActiveSheetColumn = ImpositionHelper.ActiveSheetColumn + 1
                Loop
                ImpositionHelper.PageIndexB = ImpositionHelper.PageIndexB + 1
            Loop
            ImpositionHelper.PageIndexA = ImpositionHelper.PageIndexA + 1
        Loop
        ImpositionHelper.ActiveSheetColumn = lkol
        Podsumuj_skladke_I()
        Przenumeruj()
        rysuj_ctp()
    End Sub
    ''' <summary>
    ''' Clears the lock on every cell of the current side, using the shared page indexes as
    ''' counters. CutPlacementB values are left as they are.
    ''' </summary>
    Private Sub UnlockAllCells(ByVal s As System.Object, ByVal e As System.EventArgs) Handles item_OdblokujWszystkieUzytki.Click
        Dim lwier As Int32 = ImpositionHelper.UsageRows
        ImpositionHelper.PageIndexA = 1
        Do While ImpositionHelper.PageIndexA <= lwier
            Dim lkol As Int32 = ImpositionHelper.UsageColumns
            ImpositionHelper.PageIndexB = 1
            Do While ImpositionHelper.PageIndexB <= lkol
                ImpositionHelper.Pozycja_Zablokowana(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, wybrana_strona) = False
                ImpositionHelper.PageIndexB = ImpositionHelper.PageIndexB + 1
            Loop
            ImpositionHelper.PageIndexA = ImpositionHelper.PageIndexA + 1
        Loop
        ' Refreshes the summary, numbering and drawing in the same order as the lock handlers.
        Podsumuj_skladke_I()
        Przenumeruj()
        rysuj_ctp()
    End Sub
End Class
End Namespace
