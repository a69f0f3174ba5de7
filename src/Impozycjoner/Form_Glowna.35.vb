' Event handlers of the main ribbon form: one starts the wizard after its dialog, one reacts to
' key releases, and one recomputes the imposition when a rotation button is clicked. The handlers
' share module-level state in GridLabelModule, ImpositionHelper and SettingsFileWriter, and they
' set those fields before calling the recalculation routines. The routines run in this order:
' Podsumuj_skladke_I, then SettingsFileWriter.RecalculateLayout, then rysuj_ctp for the final
' redraw. The wizard handler also changes which viewer panels are shown and disables ribbon
' commands.
Imports System.Data.OleDb
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports Microsoft.Win32
Imports O2S.Components.PDFView4NET
Imports O2S.Components.PDFView4NET.Printing
Imports DevComponents.DotNetBar
Imports System.Runtime.InteropServices.Marshal

Imports O2S.Components.PDFRender4NET
Imports Imposition
Imports SettingsExport
Imports LabelGridLayout

Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm


    ''' <summary>
    ''' Nothing changes unless the wizard dialog returns OK.
    ''' </summary>
    Private Sub Kreator_Start_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Kreator_Start.Click
        SettingsFileWriter.ShowFormDialog(Form_WyborKreatora, Me)
        If Form_WyborKreatora.DialogResult = DialogResult.OK Then

            ' zmiana_kolorow stays True for the whole setup below and is reset just before
            ' rysuj_ctp, so any code that reads it in between sees True.
            zmiana_kolorow = True
            GetPdfDocumentOne().Close()
            GetPdfDocumentTwo().Close()
            ' The four current values and the checkbox state are copied into the old* fields
            ' before being overwritten, so the values from before the wizard are still available
            ' afterwards.
            oldNUD_Sl_i = NUD_Sl_i.Value
            oldNUD_Sp_i = NUD_Sp_i.Value
            oldNUD_Sg_i = NUD_Sg_i.Value
            oldNUD_Sd_i = NUD_Sd_i.Value

            oldChB_SpadyRowne_i = ChB_SpadyRowne_i.Checked
            ' This forces equal values: the other three take NUD_Sl_i's value, so a value of 3 in
            ' NUD_Sl_i makes all four 3. All three are then disabled, together with the checkbox,
            ' so they cannot be changed to differ.
            ChB_SpadyRowne_i.Checked = True
            NUD_Sp_i.Value = NUD_Sl_i.Value
            NUD_Sg_i.Value = NUD_Sl_i.Value
            NUD_Sd_i.Value = NUD_Sl_i.Value
            NUD_Sp_i.Enabled = False
            NUD_Sg_i.Enabled = False
            NUD_Sd_i.Enabled = False
            ChB_SpadyRowne_i.Enabled = False


            ' ReDim without Preserve discards old contents and resets every element to its
            ' default. VB bounds are upper limits, so a grid with GetLength 4 and 3 gives arrays
            ' of 5 x 4 x 2, covering indices 0..4, 0..3 and 0..1.
            ReDim GridLabelModule.Step2Order(GridLabelModule.GridOneActive.GetLength(0), GridLabelModule.GridOneActive.GetLength(1), 1)
            ReDim GridLabelModule.Step2Offset(GridLabelModule.GridOneActive.GetLength(0), GridLabelModule.GridOneActive.GetLength(1), 1)
            ReDim GridLabelModule.Step2Weight(GridLabelModule.GridOneActive.GetLength(0), GridLabelModule.GridOneActive.GetLength(1), 1)
            ReDim GridLabelModule.Step2Span(GridLabelModule.GridOneActive.GetLength(0), GridLabelModule.GridOneActive.GetLength(1), 1)

            ReDim GridLabelModule.Step3Order(GridLabelModule.CellPendingFlags.GetLength(0), GridLabelModule.CellPendingFlags.GetLength(1), 1)
            ReDim GridLabelModule.Step3Offset(GridLabelModule.CellPendingFlags.GetLength(0), GridLabelModule.CellPendingFlags.GetLength(1), 1)
            ReDim GridLabelModule.Step3Weight(GridLabelModule.CellPendingFlags.GetLength(0), GridLabelModule.CellPendingFlags.GetLength(1), 1)
            ReDim GridLabelModule.Step3Span(GridLabelModule.CellPendingFlags.GetLength(0), GridLabelModule.CellPendingFlags.GetLength(1), 1)

            ReDim GridLabelModule.Step4Order(GridLabelModule.FifthAlive.GetLength(0), GridLabelModule.FifthAlive.GetLength(1), 1)
            ReDim GridLabelModule.Step4Offset(GridLabelModule.FifthAlive.GetLength(0), GridLabelModule.FifthAlive.GetLength(1), 1)
            ReDim GridLabelModule.Step4Weight(GridLabelModule.FifthAlive.GetLength(0), GridLabelModule.FifthAlive.GetLength(1), 1)
            ReDim GridLabelModule.Step4Span(GridLabelModule.FifthAlive.GetLength(0), GridLabelModule.FifthAlive.GetLength(1), 1)

            ReDim GridLabelModule.Step5Order(GridLabelModule.CellOccupied2.GetLength(0), GridLabelModule.CellOccupied2.GetLength(1), 1)
            ReDim GridLabelModule.Step5Offset(GridLabelModule.CellOccupied2.GetLength(0), GridLabelModule.CellOccupied2.GetLength(1), 1)
            ReDim GridLabelModule.Step5Weight(GridLabelModule.CellOccupied2.GetLength(0), GridLabelModule.CellOccupied2.GetLength(1), 1)
            ReDim GridLabelModule.Step5Span(GridLabelModule.CellOccupied2.GetLength(0), GridLabelModule.CellOccupied2.GetLength(1), 1)

            ReDim GridLabelModule.Step6Order(GridLabelModule.GridFiveActive.GetLength(0), GridLabelModule.GridFiveActive.GetLength(1), 1)
            ReDim GridLabelModule.Step6Offset(GridLabelModule.GridFiveActive.GetLength(0), GridLabelModule.GridFiveActive.GetLength(1), 1)
            ReDim GridLabelModule.Step6Weight(GridLabelModule.GridFiveActive.GetLength(0), GridLabelModule.GridFiveActive.GetLength(1), 1)
            ReDim GridLabelModule.Step6Span(GridLabelModule.GridFiveActive.GetLength(0), GridLabelModule.GridFiveActive.GetLength(1), 1)

            ReDim GridLabelModule.Step8Order(GridLabelModule.CellOccupied.GetLength(0), GridLabelModule.CellOccupied.GetLength(1), 1)
            ReDim GridLabelModule.Step8Offset(GridLabelModule.CellOccupied.GetLength(0), GridLabelModule.CellOccupied.GetLength(1), 1)
            ReDim GridLabelModule.Step8Weight(GridLabelModule.CellOccupied.GetLength(0), GridLabelModule.CellOccupied.GetLength(1), 1)
            ReDim GridLabelModule.Step8Span(GridLabelModule.CellOccupied.GetLength(0), GridLabelModule.CellOccupied.GetLength(1), 1)

            ' Each Step group is sized from its own grid, for example Step7 from GridSixActive and
            ' Step8 from CellOccupied. The groups are independent, so the order of the blocks does
            ' not matter.
            ReDim GridLabelModule.Step7Order(GridLabelModule.GridSixActive.GetLength(0), GridLabelModule.GridSixActive.GetLength(1), 1)
            ReDim GridLabelModule.Step7Offset(GridLabelModule.GridSixActive.GetLength(0), GridLabelModule.GridSixActive.GetLength(1), 1)
            ReDim GridLabelModule.Step7Weight(GridLabelModule.GridSixActive.GetLength(0), GridLabelModule.GridSixActive.GetLength(1), 1)
            ReDim GridLabelModule.Step7Span(GridLabelModule.GridSixActive.GetLength(0), GridLabelModule.GridSixActive.GetLength(1), 1)

            ' Ribbon sections and the settings and new-imposition commands are disabled while the
            ' wizard layout is active.
            RibbonBar5.Enabled = False
            RibbonBar3.Enabled = False
            RibbonBar_Uzytek_i.Enabled = False
            GP_Arkusze_Impozycjoner.Visible = False
            RibbonTabItem_MULTI.Enabled = False
            ButtonItem_WczytajUstawienia.Enabled = False
            ButtonItem_ZapiszUstawieniaJako.Enabled = False
            ButtonItem_ZapiszUstawienia.Enabled = False
            ButtonItem_NowaImpozycja.Enabled = False

            sc_VieweryI.Visible = False

            ' SingleCutMode is set before the summary and layout run, so both run under it. It
            ' also stops OnRecalculateImposition from calling Przenumeruj.
            ImpositionHelper.SingleCutMode = True
            Me.Podsumuj_skladke_I()
            SettingsFileWriter.RecalculateLayout()
            ' For the two full two-sided choices, both viewers are shown side by side. For
            ' example, a container 800 pixels wide puts the splitter at 394.
            If Form_WyborKreatora.ButtonX_DwustronnyPelnyKB.Checked Or Form_WyborKreatora.ButtonX_DwustronnyPelnyKC.Checked Then
                Me.Label1.Visible = False
                Me.Label2.Visible = False
                Me.sc_VieweryI.Panel2Collapsed = False
                ' The viewer container stays hidden during layout and drawing, and it is shown
                ' again only after rysuj_ctp.
                Me.sc_VieweryI.Visible = False
                Me.sc_VieweryI.SplitterDistance = (sc_VieweryI.Width / 2) - 6
                Me.Viewer2I.Width = Me.Viewer1I.Width

                ' The zoom mode is set twice, and the final mode is fit-width.
                Me.Viewer1I.ZoomMode = PDFZoomMode.zmFitVisible
                Me.Viewer1I.ZoomMode = PDFZoomMode.zmFitWidth
            End If
            ' For the one-sided choice and the incomplete two-sided choices, the second panel is
            ' collapsed so only Viewer1I shows. If neither group is checked, the viewer layout is
            ' left unchanged.
            If Form_WyborKreatora.ButtonX_JednostronnyK.Checked Or Form_WyborKreatora.ButtonX_DwustronnyNiepelnyKB.Checked Or Form_WyborKreatora.ButtonX_DwustronnyNiepelnyKC.Checked Then
                Me.Label1.Visible = False
                Me.Label2.Visible = False
                Me.sc_VieweryI.Panel2Collapsed = True
                Me.sc_VieweryI.Visible = False

                Me.Viewer1I.ZoomMode = PDFZoomMode.zmFitVisible
                Me.Viewer1I.ZoomMode = PDFZoomMode.zmFitWidth
            End If
            ' DetailLevel is set from a string-table entry before the final redraw.
            SettingsFileWriter.DetailLevel = Resources2.StringTable.LookupText(118980)

            zmiana_kolorow = False
            Me.rysuj_ctp()

            Me.sc_VieweryI.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Each listed key clears one GridLabelModule flag on release: F4, F3, F2, Shift and F9. The
    ''' checks are independent, and any other key is ignored.
    ''' </summary>
    Private Sub OnMainFormKeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F4 Then
            GridLabelModule.IsAutoSized = False
        End If
        If e.KeyCode = Keys.F3 Then
            GridLabelModule.IsCentered = False
        End If
        If e.KeyCode = Keys.F2 Then
            GridLabelModule.GridEnabled = False
        End If
        If e.KeyCode = Keys.ShiftKey Then
            GridLabelModule.IsHighlighted = False
        End If
        If e.KeyCode = Keys.F9 Then
            GridLabelModule.IsWrapped = False
        End If


    End Sub

    ''' <summary>
    ''' Both rotation buttons share this handler, so the sender decides which option becomes
    ''' checked.
    ''' </summary>
    Private Sub OnRecalculateImposition(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX_Obrot_90.Click, ButtonX_Obrot_0.Click
        Cursor.Current = Cursors.WaitCursor

        ' The shared field PageIndexA is the loop counter, so it is left at 2 afterwards. A sender
        ' property, whose name comes from the string table, is compared with options 0 and 1. The
        ' matching button is checked and the other is unchecked, so exactly one stays selected
        ' when the sender matches.
        For ImpositionHelper.PageIndexA = 0 To 1
            If CallByName(sender, Resources2.StringTable.LookupText(17238), CallType.Get).ToString = ImpositionHelper.RotationOptionNames.GetValue(ImpositionHelper.PageIndexA).ToString Then

                ImpositionHelper.RotationOptionButtons(ImpositionHelper.PageIndexA).Checked = True
            Else
                ImpositionHelper.RotationOptionButtons(ImpositionHelper.PageIndexA).Checked = False
            End If
        Next

        ' OutputIsPdf is kept False while the spacings are rebuilt and is set True again before
        ' Oblicz_Obroty.
        ImpositionHelper.OutputIsPdf = False
        ' At 0 degrees, C takes the horizontal size and D the vertical size; at 90 degrees they
        ' swap. For example, H=90 and V=50 rotated gives C=50 and D=90. If neither button is
        ' checked, the previous values are kept.
        If ButtonX_Obrot_0.Checked = True Then
            ImpositionHelper.SpacingC = NUD_HNetto_i.Value
            ImpositionHelper.SpacingD = NUD_VNetto_i.Value
        End If
        If ButtonX_Obrot_90.Checked = True Then
            ImpositionHelper.SpacingC = NUD_VNetto_i.Value
            ImpositionHelper.SpacingD = NUD_HNetto_i.Value
        End If

        ' For columns 1..UsageColumns, any CellHeights entry whose CellEnabledFlags entry is False
        ' is reset to SpacingD. Entries whose flag is True keep their custom values, and index 0
        ' of the first dimension is never touched.
        For ImpositionHelper.PageIndexB = 1 To ImpositionHelper.UsageColumns
            If ImpositionHelper.CellEnabledFlags(ImpositionHelper.PageIndexB, 1) = False Then
                ImpositionHelper.CellHeights(ImpositionHelper.PageIndexB, 1) = ImpositionHelper.SpacingD
            End If
            If ImpositionHelper.CellEnabledFlags(ImpositionHelper.PageIndexB, 0) = False Then
                ImpositionHelper.CellHeights(ImpositionHelper.PageIndexB, 0) = ImpositionHelper.SpacingD
            End If
        Next
        ' This does the same for rows: CellWidths entries whose CellSelectedFlags entry is False
        ' are reset to SpacingC.
        For ImpositionHelper.PageIndexA = 1 To ImpositionHelper.UsageRows
            If ImpositionHelper.CellSelectedFlags(ImpositionHelper.PageIndexA, 1) = False Then
                ImpositionHelper.CellWidths(ImpositionHelper.PageIndexA, 1) = ImpositionHelper.SpacingC
            End If
            If ImpositionHelper.CellSelectedFlags(ImpositionHelper.PageIndexA, 0) = False Then
                ImpositionHelper.CellWidths(ImpositionHelper.PageIndexA, 0) = ImpositionHelper.SpacingC
            End If
        Next


        ' ProcessName depends on the unrotated net sizes only, and equal sizes count as Portrait.
        ' For example, 100 x 100 gives Portrait.
        If NUD_HNetto_i.Value <= NUD_VNetto_i.Value Then ImpositionHelper.ProcessName = "Portrait"
        If NUD_HNetto_i.Value > NUD_VNetto_i.Value Then ImpositionHelper.ProcessName = "Landscape"



        ImpositionHelper.OutputIsPdf = True
        Oblicz_Obroty()
        SettingsFileWriter.RecalculateLayout()
        ' Renumbering runs only when the open mode matches the string-table entry and single-cut
        ' mode is off.
        If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) And ImpositionHelper.SingleCutMode = False Then Przenumeruj()

        Cursor.Current = Cursors.WaitCursor

        ' ActiveSheetColumn is borrowed as the loop counter, so its value is saved first. The
        ' summary then runs once per DGW_Arkusze column, and the saved value is restored even when
        ' there are zero columns.
        Dim x_old_zwykla As Integer
        x_old_zwykla = ImpositionHelper.ActiveSheetColumn
        For ImpositionHelper.ActiveSheetColumn = 1 To DGW_Arkusze.ColumnCount
            Podsumuj_skladke_I()
        Next
        ImpositionHelper.ActiveSheetColumn = x_old_zwykla

        ' After the per-column summaries, the KreatorFalse variant runs, and then the sheet is
        ' redrawn.
        Podsumuj_skladke_I_KreatorFalse()

        rysuj_ctp()

        Cursor.Current = Cursors.Default
    End Sub

End Class
End Namespace
