' Fills the multi-page imposition preview from the selected row of DataGridView_Skladka_M.
' RefreshImpositionControls does this work only when ImpositionHelper.ReverseOrder is True. It
' first sets which ordering and move buttons are visible, using the checked binding options and
' the GroupPageCounts array. It then fills LabelTexts and RowColors from the page grid and the
' rotation grid, which share page column names and row positions. Rows whose D6 value is not "A"
' are shown as a pair in two viewer panels, while "A" rows use one panel and only the first half
' of the labels. Form_Glowna.RenderCtpMulti runs after this, and the viewer container's visibility
' is set last.
Imports System.Drawing.Printing
Imports System.Management
Imports System.Data.OleDb
Imports System.Type
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports Impozycjoner
Imports Imposition
Imports SettingsExport

Namespace PrintLayout
    Partial Module SheetLayout
        ''' <summary>
        ''' Refreshes the preview for the current row of DataGridView_Skladka_M. The viewer stays
        ''' hidden unless ReverseOrder is True and the method runs to the end; only then does showViewer
        ''' decide its visibility.
        ''' </summary>
        Public Sub RefreshImpositionControls(ByVal showViewer As Boolean)
            ' The viewer is hidden before anything else, so the early exit further down leaves it
            ' hidden.
            Form_Glowna.sc_VieweryM.Visible = False

            ' rij is the current row of the page grid. rij2 is the first row of the pair shown in
            ' the two-panel case.
            Dim rij As Integer = 0
            Dim rij2 As Integer = 0

            If ImpositionHelper.ReverseOrder = True Then
                ' VB's And does not short-circuit, so both conditions are always evaluated. When
                ' this test fails, no button or label is touched, but the viewer's visibility is
                ' still set from showViewer at the end.
                If Form_Glowna.ButtonX3_WykonajImpozycje_M.Enabled = True And SettingsFileWriter.CurrentOpenMode = "sOK" Then
                    Form_Glowna.DataGridView_Skladka_M.Select()
                    Form_Glowna.DataGridView_Skladka_M.Focus()
                    rij = Form_Glowna.DataGridView_Skladka_M.CurrentCellAddress.Y
                    ' CurrentCellAddress.Y is -1 when the grid has no current cell. Making cell
                    ' (0,0) current is tried once before giving up.
                    If rij = -1 And Form_Glowna.DataGridView_Skladka_M.RowCount > 0 And Form_Glowna.DataGridView_Skladka_M.ColumnCount > 0 Then
                        Form_Glowna.DataGridView_Skladka_M.CurrentCell = Form_Glowna.DataGridView_Skladka_M.Item(0, 0)
                        rij = Form_Glowna.DataGridView_Skladka_M.CurrentCellAddress.Y
                    End If
                    If rij = -1 Then
                        Exit Sub
                    End If

                    ' All three branches hide the same three NP16 controls, so whatever ButtonX_16
                    ' and the D4 value are, those controls end up hidden.
                    If Form_Glowna.ButtonX_16.Checked = True Then
                        If CStr(Form_Glowna.DataGridView_Skladka_M.Item("D4", rij).Value) = FormPodglad.PodgladEngB._3645_ & Messages.ResourceStringSB Or CStr(Form_Glowna.DataGridView_Skladka_M.Item("D4", rij).Value) = FormPodglad.PodgladEngB._3645_ & Messages.ResourceStringSC Then
                            Form_Glowna.NP16_Default.Visible = False
                            Form_Glowna.NP16_BezKrzyzowego.Visible = False
                            Form_Glowna.NP16_PrzezCzolowa.Visible = False
                        Else
                            Form_Glowna.NP16_Default.Visible = False
                            Form_Glowna.NP16_BezKrzyzowego.Visible = False
                            Form_Glowna.NP16_PrzezCzolowa.Visible = False
                        End If
                    Else
                        Form_Glowna.NP16_Default.Visible = False
                        Form_Glowna.NP16_BezKrzyzowego.Visible = False
                        Form_Glowna.NP16_PrzezCzolowa.Visible = False
                    End If


                    ' This is the same condition as the block below. It decides whether the
                    ' partial-signature placement button appears alongside the move buttons.
                    If Form_Glowna.ButtonItem_SzytoKlejona.Checked = True And ActiveStep > 0 And Form_Glowna.ButtonX_12.Checked = False Then
                        Form_Glowna.btn_PolozenieSkladkiNiepelnej.Visible = True
                    Else
                        Form_Glowna.btn_PolozenieSkladkiNiepelnej.Visible = False
                    End If

                    If Form_Glowna.ButtonItem_SzytoKlejona.Checked = True And ActiveStep > 0 And Form_Glowna.ButtonX_12.Checked = False Then
                        ' Val turns the D10 cell into a number, and non-numeric text gives 0. The
                        ' result is the 1-based segment index used to look up GroupPageCounts.
                        Dim y1 As Integer = Val(Form_Glowna.DataGridView_Skladka_M.Item("D10", rij).Value)
                        Dim y2 As Integer = GroupPageCounts(y1)
                        ' y3 stays 0 when the D4 prefix matches neither case or SignatureSize is
                        ' neither 8 nor 16. The move buttons then appear only if GroupPageCounts(y1) is
                        ' also 0.
                        Dim y3 As Integer = 0
                        ' y3 is the page count a segment needs before it can be moved. The
                        ' three-character D4 prefix picks it: 4 for the _3625_ prefix, and 8 for
                        ' the _3645_ prefix when SignatureSize is 16.
                        If SignatureSize = 8 Then
                            If Left(CStr(Form_Glowna.DataGridView_Skladka_M.Item("D4", rij).Value), 3) = FormPodglad.PodgladEng._3625_ Then
                                y3 = 4
                            End If
                        End If
                        If SignatureSize = 16 Then
                            If Left(CStr(Form_Glowna.DataGridView_Skladka_M.Item("D4", rij).Value), 3) = FormPodglad.PodgladEng._3625_ Then
                                y3 = 4
                            End If

                            If Left(CStr(Form_Glowna.DataGridView_Skladka_M.Item("D4", rij).Value), 3) = FormPodglad.PodgladEng._3645_ Then
                                y3 = 8
                            End If
                        End If

                        ' Example: SignatureSize 16, D4 starts with _3645_, so y3 = 8. If
                        ' GroupPageCounts(y1) is also 8 and GroupPageCounts(y1 + 1) equals
                        ' GroupSize, the move-to-next button is shown.
                        If y2 = y3 Then
                            ' Reading GroupPageCounts(y1 + 1) only when y1 < SegmentCount keeps the
                            ' lookup inside the segment range. The last segment never shows the
                            ' move-to-next button.
                            If y1 < SegmentCount Then
                                If GroupPageCounts(y1 + 1) = GroupSize Then
                                    Form_Glowna.btn_PrzerzucDoNastepnej.Visible = True
                                End If
                                If GroupPageCounts(y1 + 1) <> GroupSize Then
                                    Form_Glowna.btn_PrzerzucDoNastepnej.Visible = False
                                End If
                            Else
                                Form_Glowna.btn_PrzerzucDoNastepnej.Visible = False
                            End If

                            ' y1 > 1 keeps y1 - 1 at segment 1 or above, so the first segment
                            ' never shows the move-to-previous button.
                            If y1 > 1 Then
                                If GroupPageCounts(y1 - 1) = GroupSize Then
                                    Form_Glowna.btn_PrzerzucDoPoprzedniej.Visible = True
                                End If
                                If GroupPageCounts(y1 - 1) <> GroupSize Then
                                    Form_Glowna.btn_PrzerzucDoPoprzedniej.Visible = False
                                End If
                            Else
                                Form_Glowna.btn_PrzerzucDoPoprzedniej.Visible = False
                            End If
                        Else
                            Form_Glowna.btn_PrzerzucDoNastepnej.Visible = False
                            Form_Glowna.btn_PrzerzucDoPoprzedniej.Visible = False
                        End If
                    Else
                        Form_Glowna.btn_PrzerzucDoNastepnej.Visible = False
                        Form_Glowna.btn_PrzerzucDoPoprzedniej.Visible = False
                    End If

                    ' The button for placing partial sheets appears only for the KlejonaAOA or
                    ' ZeszytowaAWA bindings, and only when ExtraPageCount is positive.
                    If Form_Glowna.ButtonItem_KlejonaAOA.Checked = True Or Form_Glowna.ButtonItem_ZeszytowaAWA.Checked = True Then
                        If ExtraPageCount > 0 Then
                            Form_Glowna.btn_PolozenieArkuszyNiepelnych.Visible = True
                        Else
                            Form_Glowna.btn_PolozenieArkuszyNiepelnych.Visible = False
                        End If
                    Else
                        Form_Glowna.btn_PolozenieArkuszyNiepelnych.Visible = False
                    End If

                    If Form_Glowna.ButtonItem_SzytoKlejona.Checked = True Or Form_Glowna.ButtonItem_KlejonaAOA.Checked = True Or Form_Glowna.ButtonItem_ZeszytowaAWA.Checked = True Then
                        Form_Glowna.btn_KolejnoscDomyslna.Visible = True
                    Else
                        Form_Glowna.btn_KolejnoscDomyslna.Visible = False
                    End If

                    ' A D6 value other than "A" means a pair of rows is shown in two panels; "A"
                    ' uses a single panel.
                    If CStr(Form_Glowna.DataGridView_Skladka_M.Item("D6", rij).Value) <> "A" Then
                        ' The second panel is expanded, its sizes evened out and Viewer1M's zoom
                        ' mode set only on the change from collapsed. Later refreshes keep
                        ' whatever the user has adjusted.
                        If Form_Glowna.sc_VieweryM.Panel2Collapsed = True Then
                            Form_Glowna.sc_VieweryM.Panel2Collapsed = False
                            Form_Glowna.btn_PaneleRowne_M.PerformClick()
                            Form_Glowna.Viewer1M.ZoomMode = CType(3, O2S.Components.PDFView4NET.PDFZoomMode)

                        End If
                        rij = Form_Glowna.DataGridView_Skladka_M.CurrentCellAddress.Y
                        ' D6 must be numeric here, since CInt throws on other text. Example:
                        ' current row 5 with D6 = 2 gives rij2 = 4, so rows 4 and 5 fill the two
                        ' halves; with D6 = 1, rows 5 and 6 are used.
                        If CInt(Form_Glowna.DataGridView_Skladka_M.Item("D6", rij).Value) = 1 Then
                            rij2 = Form_Glowna.DataGridView_Skladka_M.CurrentCellAddress.Y
                        Else
                            rij2 = Form_Glowna.DataGridView_Skladka_M.CurrentCellAddress.Y - 1
                        End If


                        ' rij2 is -1 when row 0 has a D6 other than 1. The labels are then not
                        ' refreshed, and RenderCtpMulti still runs with the values already in
                        ' LabelTexts and RowColors.
                        If rij2 >= 0 Then
                            ' The loop counter is the shared field ImpositionHelper.LoopIndex, so
                            ' after the second loop it holds SignatureSize + 1.
                            For ImpositionHelper.LoopIndex = 1 To HalfFoldSize
                                ' tmp is reset for each page, so a rotation code matching none of
                                ' 0, 18, 91 or 27 adds no suffix instead of keeping the previous
                                ' page's suffix.
                                Dim tmp As String = ""
                                ' DataGridView_Obroty_M is read at the same column name and row as
                                ' the page grid, so the two grids must keep the same row and
                                ' column layout.
                                If Form_Glowna.DataGridView_Obroty_M.Item(PageColumnName(ImpositionHelper.LoopIndex), rij2).Value = 0 Then
                                    tmp = FormPodglad.ObrotyP._0
                                End If
                                If Form_Glowna.DataGridView_Obroty_M.Item(PageColumnName(ImpositionHelper.LoopIndex), rij2).Value = 18 Then
                                    tmp = FormPodglad.ObrotyP._180
                                End If
                                If Form_Glowna.DataGridView_Obroty_M.Item(PageColumnName(ImpositionHelper.LoopIndex), rij2).Value = 91 Then
                                    tmp = FormPodglad.ObrotyP._90CL
                                End If
                                If Form_Glowna.DataGridView_Obroty_M.Item(PageColumnName(ImpositionHelper.LoopIndex), rij2).Value = 27 Then
                                    tmp = FormPodglad.ObrotyP._90CC
                                End If

                                ' A page number of 0 or less leaves the label empty, but the
                                ' cell's back color is still copied, so RowColors is set for every
                                ' position.
                                If Form_Glowna.DataGridView_Skladka_M.Item(PageColumnName(ImpositionHelper.LoopIndex), rij2).Value > 0 Then
                                    LabelTexts(ImpositionHelper.LoopIndex) = Form_Glowna.DataGridView_Skladka_M.Item(PageColumnName(ImpositionHelper.LoopIndex), rij2).Value & tmp
                                Else
                                    LabelTexts(ImpositionHelper.LoopIndex) = ""
                                End If
                                RowColors(ImpositionHelper.LoopIndex) = Form_Glowna.DataGridView_Skladka_M.Item(PageColumnName(ImpositionHelper.LoopIndex), rij2).Style.BackColor

                            Next


                            ' The second half of the labels comes from the next row, read from
                            ' columns 1 onward. Example: with SignatureSize 16 and HalfFoldSize 8,
                            ' label 9 comes from page column 1 of row rij2 + 1.
                            For ImpositionHelper.LoopIndex = HalfFoldSize + 1 To SignatureSize
                                Dim tmp As String = ""
                                ' The row after rij2 must exist in both grids, because Item with
                                ' an index past the last row throws.
                                If Form_Glowna.DataGridView_Obroty_M.Item(PageColumnName(ImpositionHelper.LoopIndex - HalfFoldSize), rij2 + 1).Value = 0 Then
                                    tmp = FormPodglad.ObrotyP._0
                                End If
                                If Form_Glowna.DataGridView_Obroty_M.Item(PageColumnName(ImpositionHelper.LoopIndex - HalfFoldSize), rij2 + 1).Value = 18 Then
                                    tmp = FormPodglad.ObrotyP._180
                                End If
                                If Form_Glowna.DataGridView_Obroty_M.Item(PageColumnName(ImpositionHelper.LoopIndex - HalfFoldSize), rij2 + 1).Value = 91 Then
                                    tmp = FormPodglad.ObrotyP._90CL
                                End If
                                If Form_Glowna.DataGridView_Obroty_M.Item(PageColumnName(ImpositionHelper.LoopIndex - HalfFoldSize), rij2 + 1).Value = 27 Then
                                    tmp = FormPodglad.ObrotyP._90CC
                                End If
                                If Form_Glowna.DataGridView_Skladka_M.Item(PageColumnName(ImpositionHelper.LoopIndex - HalfFoldSize), rij2 + 1).Value > 0 Then
                                    LabelTexts(ImpositionHelper.LoopIndex) = Form_Glowna.DataGridView_Skladka_M.Item(PageColumnName(ImpositionHelper.LoopIndex - HalfFoldSize), rij2 + 1).Value & tmp
                                Else
                                    LabelTexts(ImpositionHelper.LoopIndex) = ""
                                End If
                                RowColors(ImpositionHelper.LoopIndex) = Form_Glowna.DataGridView_Skladka_M.Item(PageColumnName(ImpositionHelper.LoopIndex - HalfFoldSize), rij2 + 1).Style.BackColor
                            Next

                            ' Label1 describes row rij2 and Label2 describes row rij2 + 1. Each
                            ' label joins the sheet number, the D6 page value and the D4 value.
                            Form_Glowna.Label1.Text = Messages.txtArkusz & ": " & CStr(Form_Glowna.DataGridView_Skladka_M.Item("Arkusz", rij2).Value) & ", " & Messages.txtStrona & ": " & CStr(Form_Glowna.DataGridView_Skladka_M.Item("D6", rij2).Value) & " = " & CStr(Form_Glowna.DataGridView_Skladka_M.Item("D4", rij2).Value) & "Strona A"
                            Form_Glowna.Label2.Text = Messages.txtArkusz & ": " & CStr(Form_Glowna.DataGridView_Skladka_M.Item("Arkusz", rij2 + 1).Value) & ", " & Messages.txtStrona & ": " & CStr(Form_Glowna.DataGridView_Skladka_M.Item("D6", rij2 + 1).Value) & " = " & CStr(Form_Glowna.DataGridView_Skladka_M.Item("D4", rij2 + 1).Value) & "Strona A"

                        End If
                    Else
                        ' With one panel, the second panel is collapsed each time, and Viewer2M's
                        ' zoom mode is set on every refresh.
                        Form_Glowna.sc_VieweryM.Panel2Collapsed = True
                        Form_Glowna.Viewer2M.ZoomMode = CType(3, O2S.Components.PDFView4NET.PDFZoomMode)

                        rij = Form_Glowna.DataGridView_Skladka_M.CurrentCellAddress.Y
                        ' Only positions 1 to HalfFoldSize are refilled here. LabelTexts and
                        ' RowColors above HalfFoldSize, and Label2, keep whatever they last held.
                        For ImpositionHelper.LoopIndex = 1 To HalfFoldSize
                            Dim tmp As String = ""
                            If Form_Glowna.DataGridView_Obroty_M.Item(PageColumnName(ImpositionHelper.LoopIndex), rij).Value = 0 Then
                                tmp = FormPodglad.ObrotyP._0
                            End If
                            If Form_Glowna.DataGridView_Obroty_M.Item(PageColumnName(ImpositionHelper.LoopIndex), rij).Value = 18 Then
                                tmp = FormPodglad.ObrotyP._180
                            End If
                            If Form_Glowna.DataGridView_Obroty_M.Item(PageColumnName(ImpositionHelper.LoopIndex), rij).Value = 91 Then
                                tmp = FormPodglad.ObrotyP._90CL
                            End If
                            If Form_Glowna.DataGridView_Obroty_M.Item(PageColumnName(ImpositionHelper.LoopIndex), rij).Value = 27 Then
                                tmp = FormPodglad.ObrotyP._90CC
                            End If
                            If Form_Glowna.DataGridView_Skladka_M.Item(PageColumnName(ImpositionHelper.LoopIndex), rij).Value > 0 Then
                                LabelTexts(ImpositionHelper.LoopIndex) = Form_Glowna.DataGridView_Skladka_M.Item(PageColumnName(ImpositionHelper.LoopIndex), rij).Value & tmp
                            Else
                                LabelTexts(ImpositionHelper.LoopIndex) = ""
                            End If
                            RowColors(ImpositionHelper.LoopIndex) = Form_Glowna.DataGridView_Skladka_M.Item(PageColumnName(ImpositionHelper.LoopIndex), rij).Style.BackColor
                        Next
                        Form_Glowna.Label1.Text = Messages.txtArkusz & ": " & CStr(Form_Glowna.DataGridView_Skladka_M.Item("Arkusz", rij).Value) & " = " & CStr(Form_Glowna.DataGridView_Skladka_M.Item("D4", rij).Value) & "Strona A"
                    End If
                    ' This is called only after the label and color arrays have been refilled, or
                    ' left as they were when rij2 < 0 skipped the refill.
                    Form_Glowna.RenderCtpMulti()
                End If

                ' showViewer takes effect whenever ReverseOrder is True and the method did not
                ' exit early, even if the check on ButtonX3_WykonajImpozycje_M and CurrentOpenMode
                ' failed.
                Form_Glowna.sc_VieweryM.Visible = showViewer
            End If
        End Sub
    End Module
End Namespace
