' Drives the ribbon's view and setup controls for two preview areas, whose controls end in _I and
' _M, each with a Viewer1/Viewer2 PDF viewer pair. Each view handler serves both areas and picks
' the branch by the sender's control name. Every branch first turns off the magnifier and
' work-mode toggles and resets both viewers' work mode and cursor, then changes the zoom of
' Viewer1 only. Other handlers switch the finishing panel between offset and digital layouts and
' copy paper and plate sizes from combo item text into locked numeric fields. Several of them end
' by calling rysuj_ctp to redraw the preview.
Imports DevComponents.DotNetBar
Imports O2S.Components.PDFView4NET

Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits Office2007RibbonForm

    ''' <summary>
    ''' sender is typed Object, so sender.name is resolved late at run time. Both name tests are
    ''' always evaluated, and at most one matches. The split container is hidden while the zoom mode
    ''' and zoom change and shown again afterwards. FitPage computes a zoom, and 2 is then taken off
    ''' it. For example, a fitted zoom of 85 ends at 83.
    ''' </summary>
    Private Sub OnFitPageClick(sender As Object, e As EventArgs) Handles btn_ViewerFit_I.Click, btn_ViewerFit_M.Click
        If sender.name = "btn_ViewerFit_I" Then
            btn_Lupka_I.Checked = False
            btn_WorkMode_I.Checked = False
            Viewer1I.WorkMode = UserInteractiveWorkMode.None
            Viewer2I.WorkMode = UserInteractiveWorkMode.None
            Viewer1I.Cursor = Cursors.Default
            Viewer2I.Cursor = Cursors.Default
            sc_VieweryI.Visible = False
            Viewer1I.ZoomMode = PDFZoomMode.FitPage
            Viewer1I.Zoom = Viewer1I.Zoom - 2.0
            sc_VieweryI.Visible = True
        End If
        If sender.name = "btn_ViewerFit_M" Then
            btn_Lupka_M.Checked = False
            btn_WorkMode_M.Checked = False
            Viewer1M.WorkMode = UserInteractiveWorkMode.None
            Viewer2M.WorkMode = UserInteractiveWorkMode.None
            Viewer1M.Cursor = Cursors.Default
            Viewer2M.Cursor = Cursors.Default
            sc_VieweryM.Visible = False
            Viewer1M.ZoomMode = PDFZoomMode.FitPage
            Viewer1M.Zoom = Viewer1M.Zoom - 2.0
            sc_VieweryM.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Only Viewer1 of the pair gets the FitWidth zoom mode. Viewer2 gets only the work-mode and
    ''' cursor reset. Unlike fit-page, the split container is not hidden here.
    ''' </summary>
    Private Sub OnFitWidthClick(sender As Object, e As EventArgs) Handles btn_ViewerSzerokosc_I.Click, btn_ViewerSzerokosc_M.Click
        If sender.name = "btn_ViewerSzerokosc_I" Then
            btn_Lupka_I.Checked = False
            btn_WorkMode_I.Checked = False
            Viewer1I.WorkMode = UserInteractiveWorkMode.None
            Viewer2I.WorkMode = UserInteractiveWorkMode.None
            Viewer1I.Cursor = Cursors.Default
            Viewer2I.Cursor = Cursors.Default
            Viewer1I.ZoomMode = PDFZoomMode.FitWidth
        End If
        If sender.name = "btn_ViewerSzerokosc_M" Then
            btn_Lupka_M.Checked = False
            btn_WorkMode_M.Checked = False
            Viewer1M.WorkMode = UserInteractiveWorkMode.None
            Viewer2M.WorkMode = UserInteractiveWorkMode.None
            Viewer1M.Cursor = Cursors.Default
            Viewer2M.Cursor = Cursors.Default
            Viewer1M.ZoomMode = PDFZoomMode.FitWidth
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the fit-width handler but sets FitHeight. The cursor and work-mode reset still
    ''' covers both viewers of the pair.
    ''' </summary>
    Private Sub OnFitHeightClick(sender As Object, e As EventArgs) Handles btn_ViewerWysokosc_I.Click, btn_ViewerWysokosc_M.Click
        If sender.name = "btn_ViewerWysokosc_I" Then
            btn_Lupka_I.Checked = False
            btn_WorkMode_I.Checked = False
            Viewer1I.WorkMode = UserInteractiveWorkMode.None
            Viewer2I.WorkMode = UserInteractiveWorkMode.None
            Viewer1I.Cursor = Cursors.Default
            Viewer2I.Cursor = Cursors.Default
            Viewer1I.ZoomMode = PDFZoomMode.FitHeight
        End If
        If sender.name = "btn_ViewerWysokosc_M" Then
            btn_Lupka_M.Checked = False
            btn_WorkMode_M.Checked = False
            Viewer1M.WorkMode = UserInteractiveWorkMode.None
            Viewer2M.WorkMode = UserInteractiveWorkMode.None
            Viewer1M.Cursor = Cursors.Default
            Viewer2M.Cursor = Cursors.Default
            Viewer1M.ZoomMode = PDFZoomMode.FitHeight
        End If
    End Sub

    ''' <summary>
    ''' Sets an absolute zoom of 100 on Viewer1, whatever the current zoom mode or value.
    ''' </summary>
    Private Sub OnActualSizeClick(sender As Object, e As EventArgs) Handles btn_Zoom100_I.Click, btn_Zoom100_M.Click
        If sender.name = "btn_Zoom100_I" Then
            btn_Lupka_I.Checked = False
            btn_WorkMode_I.Checked = False
            Viewer1I.WorkMode = UserInteractiveWorkMode.None
            Viewer2I.WorkMode = UserInteractiveWorkMode.None
            Viewer1I.Cursor = Cursors.Default
            Viewer2I.Cursor = Cursors.Default
            Viewer1I.Zoom = 100
        End If
        If sender.name = "btn_Zoom100_M" Then
            btn_Lupka_M.Checked = False
            btn_WorkMode_M.Checked = False
            Viewer1M.WorkMode = UserInteractiveWorkMode.None
            Viewer2M.WorkMode = UserInteractiveWorkMode.None
            Viewer1M.Cursor = Cursors.Default
            Viewer2M.Cursor = Cursors.Default
            Viewer1M.Zoom = 100
        End If
    End Sub

    ''' <summary>
    ''' Adds 30 to Viewer1's current zoom with no upper limit checked here, so 110 becomes 140.
    ''' </summary>
    Private Sub btn_ZoomPlus30_I_Click(sender As Object, e As EventArgs) Handles btn_ZoomPlus30_I.Click, btn_ZoomPlus30_M.Click
        If sender.name = "btn_ZoomPlus30_I" Then
            btn_Lupka_I.Checked = False
            btn_WorkMode_I.Checked = False
            Viewer1I.WorkMode = UserInteractiveWorkMode.None
            Viewer2I.WorkMode = UserInteractiveWorkMode.None
            Viewer1I.Cursor = Cursors.Default
            Viewer2I.Cursor = Cursors.Default
            Viewer1I.Zoom = Viewer1I.Zoom + 30
        End If
        If sender.name = "btn_ZoomPlus30_M" Then
            btn_Lupka_M.Checked = False
            btn_WorkMode_M.Checked = False
            Viewer1M.WorkMode = UserInteractiveWorkMode.None
            Viewer2M.WorkMode = UserInteractiveWorkMode.None
            Viewer1M.Cursor = Cursors.Default
            Viewer2M.Cursor = Cursors.Default
            Viewer1M.Zoom = Viewer1M.Zoom + 30
        End If
    End Sub

    ''' <summary>
    ''' The greater-than-30 guard keeps the result above zero. A zoom of 45 becomes 15, while 30 or
    ''' 25 stays unchanged because the subtraction is skipped.
    ''' </summary>
    Private Sub OnZoomOutClick(sender As Object, e As EventArgs) Handles btn_ZoomMinus30_I.Click, btn_ZoomMinus30_M.Click
        If sender.name = "btn_ZoomMinus30_I" Then
            btn_Lupka_I.Checked = False
            btn_WorkMode_I.Checked = False
            Viewer1I.WorkMode = UserInteractiveWorkMode.None
            Viewer2I.WorkMode = UserInteractiveWorkMode.None
            Viewer1I.Cursor = Cursors.Default
            Viewer2I.Cursor = Cursors.Default
            If Viewer1I.Zoom > 30 Then
                Viewer1I.Zoom = Viewer1I.Zoom - 30
            End If
        End If
        If sender.name = "btn_ZoomMinus30_M" Then
            btn_Lupka_M.Checked = False
            btn_WorkMode_M.Checked = False
            Viewer1M.WorkMode = UserInteractiveWorkMode.None
            Viewer2M.WorkMode = UserInteractiveWorkMode.None
            Viewer1M.Cursor = Cursors.Default
            Viewer2M.Cursor = Cursors.Default
            If Viewer1M.Zoom > 30 Then
                Viewer1M.Zoom = Viewer1M.Zoom - 30
            End If
        End If
    End Sub

    ''' <summary>
    ''' Both branches clear the interaction modes before redrawing. The _I branch always calls
    ''' rysuj_ctp. The _M branch redraws only when PrintLayout.SheetLayout.ValidatePageCount returns
    ''' True, so a failed page-count check leaves the old preview in place.
    ''' </summary>
    Private Sub OnRedrawPreviewClick(sender As Object, e As EventArgs) Handles btn_OznaczeniaArkuszy_I.Click, btn_OznaczeniaArkuszy_M.Click
        If sender.name = "btn_OznaczeniaArkuszy_I" Then
            btn_Lupka_I.Checked = False
            btn_WorkMode_I.Checked = False
            Viewer1I.WorkMode = UserInteractiveWorkMode.None
            Viewer2I.WorkMode = UserInteractiveWorkMode.None
            Viewer1I.Cursor = Cursors.Default
            Viewer2I.Cursor = Cursors.Default
            rysuj_ctp()
        End If
        If sender.name = "btn_OznaczeniaArkuszy_M" Then
            btn_Lupka_M.Checked = False
            btn_WorkMode_M.Checked = False
            Viewer1M.WorkMode = UserInteractiveWorkMode.None
            Viewer2M.WorkMode = UserInteractiveWorkMode.None
            Viewer1M.Cursor = Cursors.Default
            Viewer2M.Cursor = Cursors.Default
            If PrintLayout.SheetLayout.ValidatePageCount() Then
                rysuj_ctp()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on both expand and collapse. On expand it turns off ImpositionHelper.ShowPreview,
    ''' colours the offset switch from My.Settings.Zestaw, and shows either the offset or the
    ''' digital group. The table rows are resized so the visible group gets a height of 100 and the
    ''' other gets 0. It then brings the panels' visibility and enabled state in line with their
    ''' switches. On collapse it only docks the expander to the right.
    ''' </summary>
    Private Sub OnFinishingOptionsExpandedChanged(sender As Object, e As ExpandedChangeEventArgs) Handles exp_OpcjeWykonczeniowe.ExpandedChanged
        If exp_OpcjeWykonczeniowe.Expanded Then
            Imposition.ImpositionHelper.ShowPreview = False
            ' A Zestaw of 1 gives Color1 with white text. Any other value gives Color2 with black
            ' text. The same colour is set for both the on and off states, so the switch looks the
            ' same either way.
            If My.Settings.Zestaw = 1 Then
                RB_TrybOffsetowy.OffBackColor = Color1
                RB_TrybOffsetowy.OnBackColor = Color1
                RB_TrybOffsetowy.OffTextColor = Color.White
                RB_TrybOffsetowy.OnTextColor = Color.White
            Else
                RB_TrybOffsetowy.OffBackColor = Color2
                RB_TrybOffsetowy.OnBackColor = Color2
                RB_TrybOffsetowy.OffTextColor = Color.Black
                RB_TrybOffsetowy.OnTextColor = Color.Black
            End If
            If RB_TrybOffsetowy.Value Then
                GB_Offset_I.Visible = True
                GB_CyfraI.Visible = False
                TLP_Wspolny.RowStyles(2).Height = 100
                TLP_Wspolny.RowStyles(1).Height = 0
            Else
                GB_Offset_I.Visible = False
                GB_CyfraI.Visible = True
                TLP_Wspolny.RowStyles(1).Height = 100
                TLP_Wspolny.RowStyles(2).Height = 0
            End If
            TLP_Makieta.Visible = SB_DodajMakieteCyfra.Value
            TLP_PZPapier_I.Visible = SB_PZ_CyfraPapier.Value
            TLP_Korekta_I.Visible = SB_KorektaRozmiaru.Value
            If sb_ParzystaNiezaleznie.Value = True Then
                TLP_PrzesuniecieParzystej_I.Enabled = True
            Else
                TLP_PrzesuniecieParzystej_I.Enabled = False
            End If
            ' The last-cut switch drives three controls. When it is on, the odd-page offset panel
            ' and the centring button are disabled and nud_OstatniaScinka is enabled. When it is
            ' off, the reverse holds.
            TLP_PrzesuniecieNieparzystej_I.Enabled = Not sb_OstatniaScinka.Value
            nud_OstatniaScinka.Enabled = sb_OstatniaScinka.Value
            btn_Centrowanie.Enabled = Not sb_OstatniaScinka.Value
            TLP_PZPapier_I.Visible = SB_PZ_CyfraPapier.Value
        End If
        If Not exp_OpcjeWykonczeniowe.Expanded Then
            exp_OpcjeWykonczeniowe.Dock = DockStyle.Right
        End If
    End Sub


    ''' <summary>
    ''' The title text follows whichever of the switch's two captions matches its value. The three
    ''' impose buttons show their sub-items only in digital mode, when the value is False. The
    ''' generated-file count is recalculated before the layout changes.
    ''' </summary>
    Private Sub OnOffsetModeChanged(sender As Object, e As EventArgs) Handles RB_TrybOffsetowy.ValueChanged
        If RB_TrybOffsetowy.Value Then exp_OpcjeWykonczeniowe.TitleText = RB_TrybOffsetowy.OnText
        If Not RB_TrybOffsetowy.Value Then exp_OpcjeWykonczeniowe.TitleText = RB_TrybOffsetowy.OffText
        ButtonX3_WykonajImpozycje_I.ShowSubItems = Not RB_TrybOffsetowy.Value
        ButtonX3_WykonajImpozycje_M.ShowSubItems = Not RB_TrybOffsetowy.Value
        ButtonX3_WykonajImpozycje.ShowSubItems = Not RB_TrybOffsetowy.Value
        ObliczIloscGenerowanychPlikow()
        Imposition.ImpositionHelper.UseSpotColors = True
        ' The offset branch shows the offset group with row 2 at height 100 and row 1 at 0. Both
        ' branches set ImpositionHelper.UseSpotColors to False right before calling rysuj_ctp.
        If RB_TrybOffsetowy.Value = True Then
            GB_CyfraI.Visible = False
            GB_Offset_I.Visible = True
            TLP_Wspolny.RowStyles(2).Height = 100
            TLP_Wspolny.RowStyles(1).Height = 0
            Imposition.ImpositionHelper.UseSpotColors = False
            rysuj_ctp()
        Else
            GB_Offset_I.Visible = False
            GB_CyfraI.Visible = True
            TLP_Wspolny.RowStyles(1).Height = 100
            TLP_Wspolny.RowStyles(2).Height = 0


            ' Only when the digital paper switch is on is the size read from the selected paper
            ' item. The width and height fields are then locked and the swap button is enabled.
            ' CInt rounds Val's result half to even, so a part reading 330.5 gives 330.
            If SB_PZ_CyfraPapier.Value Then

                Dim wymiary() As String
                ' The item's part before its name separator must hold width and height joined by
                ' their separator, as the paper list builds them. Val reads only the leading number of
                ' each part and gives 0 when none is there. With no separator, wymiary(1) is out of range.
                wymiary = Split(Split(CB_papier_cyfra.SelectedItem.ToString, Resources2.StringTable.LookupText(60246))(0), Resources2.StringTable.LookupText(10634))
                NUD_RPapieru_Szer_Cyfra.Value = CInt(Val(wymiary(0)))
                NUD_RPapieru_Wys_Cyfra.Value = CInt(Val(wymiary(1)))
                NUD_RPapieru_Szer_Cyfra.Enabled = False

                NUD_RPapieru_Wys_Cyfra.Enabled = False
                ButtonX_Zamiana.Enabled = True

            End If
            Imposition.ImpositionHelper.UseSpotColors = False
            rysuj_ctp()
        End If
    End Sub

    ''' <summary>
    ''' CheckedChanged also fires when the button is unchecked. That case changes nothing here,
    ''' because the values are written only when it becomes checked. A4 sets H to 297 and V to 210.
    ''' </summary>
    Private Sub OnCorrectionA4Checked(sender As Object, e As EventArgs) Handles RB_korektaA4.CheckedChanged
        If RB_korektaA4.Checked = True Then
            NUD_Korekta_H.Value = 297
            NUD_Korekta_V.Value = 210
            L12.Text = Messages.txtOryg & "148"
            L14.Text = Messages.txtOryg & "148"
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the A4 handler, with H set to 420 and V to 297. L12 gets a different number
    ''' from L14 here, while the A4 handler gives both labels the same one.
    ''' </summary>
    Private Sub OnCorrectionA3Checked(sender As Object, e As EventArgs) Handles RB_korektaA3.CheckedChanged
        If RB_korektaA3.Checked = True Then
            NUD_Korekta_H.Value = 420
            NUD_Korekta_V.Value = 297
            L12.Text = Messages.txtOryg & "149"
            L14.Text = Messages.txtOryg & "148"

        End If
    End Sub

    ''' <summary>
    ''' Choosing the Messages.txtTymczasowy item unlocks the paper fields for manual entry and
    ''' leaves their current values as they are. Any other item overwrites and locks them. Only in
    ''' that case is the item text stored in CB_papier_offset_text.
    ''' </summary>
    Private Sub OnPaperSelectionChanged(sender As Object, e As EventArgs) Handles CB_papier_I.SelectedIndexChanged
        If CB_papier_I.SelectedItem = Messages.txtTymczasowy Then
            NUD_RPapieru_Szer_I.Enabled = True
            NUD_RPapieru_Wys_I.Enabled = True
        Else
            Dim wymiary() As String
            ' Same format as the digital paper list: width and height before the name separator. A
            ' NumericUpDown rejects a value outside its Minimum/Maximum with an exception, so the
            ' preset sizes must fit those ranges.
            wymiary = Split(Split(CB_papier_I.SelectedItem.ToString, Resources2.StringTable.LookupText(60246))(0), Resources2.StringTable.LookupText(10634))
            NUD_RPapieru_Szer_I.Value = CInt(Val(wymiary(0)))
            NUD_RPapieru_Wys_I.Value = CInt(Val(wymiary(1)))
            NUD_RPapieru_Szer_I.Enabled = False
            NUD_RPapieru_Wys_I.Enabled = False
            CB_papier_offset_text = CB_papier_I.SelectedItem.ToString
        End If
    End Sub

    ''' <summary>
    ''' Choosing the Messages.txtTymczasowy item unlocks size, bottom margin and NUD_Lapki_I. Any
    ''' other item fills all four from its text and locks them.
    ''' </summary>
    Private Sub OnPlateSelectionChanged(sender As Object, e As EventArgs) Handles CB_plyty_I.SelectedIndexChanged
        If CB_plyty_I.SelectedItem = Messages.txtTymczasowy Then
            NUD_RPlyty_Szer_I.Enabled = True
            NUD_RPlyty_Wys_I.Enabled = True
            NUD_MarginesDolny_I.Enabled = True
            NUD_Lapki_I.Enabled = True
        Else
            Dim wymiary() As String
            wymiary = Split(Split(CB_plyty_I.SelectedItem.ToString, Resources2.StringTable.LookupText(60246))(0), Resources2.StringTable.LookupText(10634))
            NUD_RPlyty_Szer_I.Value = CInt(Val(wymiary(0)))
            NUD_RPlyty_Wys_I.Value = CInt(Val(wymiary(1)))

            Dim pola() As String
            ' The plate item must have at least four fields between its separators. Index 2 feeds
            ' the bottom margin and index 3 feeds NUD_Lapki_I, e.g. fields 12 and 8 give margin
            ' 12 and 8. Val skips leading spaces and stops at the first non-numeric character.
            pola = Split(CB_plyty_I.SelectedItem.ToString, Resources2.StringTable.LookupText(60246))
            NUD_Lapki_I.Value = CInt(Val(pola(3)))
            NUD_MarginesDolny_I.Value = CInt(Val(pola(2)))
            NUD_RPlyty_Szer_I.Enabled = False
            NUD_RPlyty_Wys_I.Enabled = False
            NUD_MarginesDolny_I.Enabled = False
            NUD_Lapki_I.Enabled = False
        End If
        ' Unlike the paper handler, the item text is stored for every selection, including the
        ' Messages.txtTymczasowy item.
        CB_plates_text = CB_plyty_I.SelectedItem.ToString
    End Sub

    ''' <summary>
    ''' ChB_UsunAll is enabled only while ChB_PolaczAll is both on and enabled. Disabling
    ''' ChB_PolaczAll while it is on therefore also disables ChB_UsunAll.
    ''' </summary>
    Private Sub OnJoinAllEnabledChanged(sender As Object, e As EventArgs) Handles ChB_PolaczAll.ValueChanged
        If ChB_PolaczAll.Value And ChB_PolaczAll.Enabled Then
            ChB_UsunAll.Enabled = True
        Else
            ChB_UsunAll.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same test as the ValueChanged handler. Handling EnabledChanged too keeps ChB_UsunAll in step
    ''' whichever of the two properties changes.
    ''' </summary>
    Private Sub OnJoinAllValueChanged(sender As Object, e As EventArgs) Handles ChB_PolaczAll.EnabledChanged
        If ChB_PolaczAll.Value And ChB_PolaczAll.Enabled Then
            ChB_UsunAll.Enabled = True
        Else
            ChB_UsunAll.Enabled = False
        End If
    End Sub
End Class
End Namespace
