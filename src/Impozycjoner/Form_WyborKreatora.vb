' Runs a modal chooser where the user picks one of five sheet-side layouts and one of six output
' variants, and rebuilds a preview in one or two panels after every change. Each click handler
' keeps its group to a single checked button by matching the sender's Tag, then calls
' Kreator_Start. Kreator_Start disposes the previous top-level preview panels, reallocates the
' shared GridLabelModule arrays, sets LayoutMode and one layout flag from the checked buttons, and
' calls the module's builders. State lives in GridLabelModule and ImpositionHelper, so the order
' of those steps matters. Confirming writes up to seven blank PDF pages, and closing any other way
' clears ImpositionHelper.SingleCutMode.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports ceTe.DynamicPDF
Imports LabelGridLayout
Imports Imposition
Imports SettingsExport

Namespace Impozycjoner
Public Class Form_WyborKreatora
    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        ' The For loop reassigns pageNumber, so the initial 1 has no effect.
        Dim pageNumber As Integer = 1
        For pageNumber = 1 To 7
            ' Each pass builds a fresh one-page DynamicPDF Document holding a single square page
            ' with zero margin. The file is written only when it is absent, so an existing
            ' strona1.pdf to strona7.pdf keeps its content. For example, pass 3 checks and may
            ' create BasePath & "\strona3.pdf".
            Dim document As New Document()
            Dim page As New Page(1984.248, 1984.248, 0)
            document.Pages.Add(page)
            If System.IO.File.Exists(SettingsFileWriter.BasePath & "\strona" & pageNumber & ".pdf") = False Then
                document.Draw(SettingsFileWriter.BasePath & "\strona" & pageNumber & ".pdf")
            End If
        Next

        ' DialogResult is set to OK before Close so that the Closed handler sees OK and leaves
        ' SingleCutMode set.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ' Double-clicking a preview tile (GridLabelModule attaches this) confirms like OK.
    Public Sub LabelX_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        ' Going through PerformClick runs the same PDF-writing and close path as pressing OK.
        btn_OK.PerformClick()
    End Sub

    ''' <summary>
    ''' While F2, F3, F4 or Shift is held, the matching GridLabelModule flag is True. KeyUp clears
    ''' each flag, so the flags act as held-key modifiers rather than toggles.
    ''' </summary>
    Private Sub Form_WyborKreatora_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.F2 Then GridLabelModule.GridEnabled = True
        If e.KeyCode = Keys.F3 Then GridLabelModule.IsCentered = True
        If e.KeyCode = Keys.F4 Then GridLabelModule.IsAutoSized = True
        If e.KeyCode = Keys.ShiftKey Then GridLabelModule.IsHighlighted = True

    End Sub

    Private Sub Form_WyborKreatora_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp

        If e.KeyCode = Keys.F4 Then GridLabelModule.IsAutoSized = False
        If e.KeyCode = Keys.F3 Then GridLabelModule.IsCentered = False
        If e.KeyCode = Keys.F2 Then GridLabelModule.GridEnabled = False
        If e.KeyCode = Keys.ShiftKey Then GridLabelModule.IsHighlighted = False

    End Sub

    ''' <summary>
    ''' The theme is applied first, then the five side buttons are recoloured. The buttons are
    ''' initialized only when SingleCutMode is False. On that path Kreator_Start runs three times:
    ''' once through each PerformClick below and once at the end.
    ''' </summary>
    Private Sub Form_WyborKreatora_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SettingsFileWriter.ApplyTheme(Me)

        ButtonX_JednostronnyK.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        ButtonX_DwustronnyPelnyKB.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        ButtonX_DwustronnyPelnyKC.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        ButtonX_DwustronnyNiepelnyKB.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        ButtonX_DwustronnyNiepelnyKC.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground

        ' SingleCutMode works as an "already initialized" marker. It is set True here and reset to
        ' False in the Closed handler unless the dialog ended with OK. When it is already True,
        ' the buttons keep whatever Checked state they have.
        If ImpositionHelper.SingleCutMode = False Then

            ButtonX_JednostronnyK.Checked = False
            ButtonX_DwustronnyPelnyKB.Checked = False
            ButtonX_DwustronnyPelnyKC.Checked = False
            ButtonX_DwustronnyNiepelnyKB.Checked = False
            ButtonX_DwustronnyNiepelnyKC.Checked = False

            RB_Wyjsciowy_1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
            RB_Wyjsciowy_2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
            RB_Wyjsciowy_3.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
            RB_Wyjsciowy_4.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
            RB_Wyjsciowy_5.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
            RB_Wyjsciowy_6.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground

            RB_Wyjsciowy_1.Checked = False
            RB_Wyjsciowy_2.Checked = False
            RB_Wyjsciowy_3.Checked = False
            RB_Wyjsciowy_4.Checked = False
            RB_Wyjsciowy_5.Checked = False
            RB_Wyjsciowy_6.Checked = False

            ' PerformClick is used instead of setting Checked directly, so the shared click
            ' handlers run. Those handlers set panel sizes and call Kreator_Start. They match on
            ' Tag, so each button's Tag must equal its control name.
            ButtonX_JednostronnyK.PerformClick()
            RB_Wyjsciowy_1.PerformClick()

            ImpositionHelper.SingleCutMode = True
        End If

        Kreator_Start()
    End Sub

    ''' <summary>
    ''' One handler serves all five side buttons and dispatches on sender.Tag through late binding,
    ''' so a Tag of Nothing would throw on ToString. The single-sided button and the two Niepelny
    ''' buttons use one 700×500 preview and hide the second panel. The two Pelny buttons show both
    ''' panels.
    ''' </summary>
    Private Sub ButtonX_DwustronnyPelnyKB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX_JednostronnyK.Click, ButtonX_DwustronnyPelnyKB.Click, ButtonX_DwustronnyPelnyKC.Click, ButtonX_DwustronnyNiepelnyKB.Click, ButtonX_DwustronnyNiepelnyKC.Click

        If sender.Tag.ToString = "ButtonX_JednostronnyK" Then
            ButtonX_JednostronnyK.Checked = True
            ButtonX_DwustronnyPelnyKB.Checked = False
            ButtonX_DwustronnyPelnyKC.Checked = False
            ButtonX_DwustronnyNiepelnyKB.Checked = False
            ButtonX_DwustronnyNiepelnyKC.Checked = False

            Panel_Strona1_Kreator.Width = 700
            Panel_Strona1_Kreator.Height = 500

            Panel_Strona2_Kreator.Visible = False
        End If

        If sender.Tag.ToString = "ButtonX_DwustronnyPelnyKB" Then
            ButtonX_JednostronnyK.Checked = False
            ButtonX_DwustronnyPelnyKB.Checked = True
            ButtonX_DwustronnyPelnyKC.Checked = False
            ButtonX_DwustronnyNiepelnyKB.Checked = False
            ButtonX_DwustronnyNiepelnyKC.Checked = False

            ' In the two-panel case each panel is half the single-panel width and height (350×250
            ' against 700×500), so both sides fit where one stood.
            Panel_Strona1_Kreator.Width = 350
            Panel_Strona2_Kreator.Width = 350

            Panel_Strona1_Kreator.Height = 250
            Panel_Strona2_Kreator.Height = 250

            Panel_Strona2_Kreator.Visible = True
        End If

        If sender.Tag.ToString = "ButtonX_DwustronnyPelnyKC" Then
            ButtonX_JednostronnyK.Checked = False
            ButtonX_DwustronnyPelnyKB.Checked = False
            ButtonX_DwustronnyPelnyKC.Checked = True
            ButtonX_DwustronnyNiepelnyKB.Checked = False
            ButtonX_DwustronnyNiepelnyKC.Checked = False

            Panel_Strona1_Kreator.Width = 350
            Panel_Strona2_Kreator.Width = 350

            Panel_Strona1_Kreator.Height = 250
            Panel_Strona2_Kreator.Height = 250

            Panel_Strona2_Kreator.Visible = True
        End If

        If sender.Tag.ToString = "ButtonX_DwustronnyNiepelnyKB" Then
            ButtonX_JednostronnyK.Checked = False
            ButtonX_DwustronnyPelnyKB.Checked = False
            ButtonX_DwustronnyPelnyKC.Checked = False
            ButtonX_DwustronnyNiepelnyKB.Checked = True
            ButtonX_DwustronnyNiepelnyKC.Checked = False

            Panel_Strona1_Kreator.Width = 700
            Panel_Strona1_Kreator.Height = 500

            Panel_Strona2_Kreator.Visible = False

        End If

        If sender.Tag.ToString = "ButtonX_DwustronnyNiepelnyKC" Then
            ButtonX_JednostronnyK.Checked = False
            ButtonX_DwustronnyPelnyKB.Checked = False
            ButtonX_DwustronnyPelnyKC.Checked = False
            ButtonX_DwustronnyNiepelnyKB.Checked = False
            ButtonX_DwustronnyNiepelnyKC.Checked = True

            Panel_Strona1_Kreator.Width = 700
            Panel_Strona1_Kreator.Height = 500

            Panel_Strona2_Kreator.Visible = False

        End If

        ' The preview is rebuilt on every click, including a click on the button that is already
        ' checked.
        Kreator_Start()

    End Sub

    Private Sub Form_WyborKreatora_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' Giving the OK button focus lets Enter or Space confirm the dialog right after it
        ' appears.
        btn_OK.Focus()

    End Sub

    ''' <summary>
    ''' The six output buttons form a second single-choice group, dispatched by Tag like the side
    ''' buttons. Kreator_Start maps buttons 1 and 4 to LayoutMode 1, buttons 2 and 5 to LayoutMode
    ''' 2, and buttons 3 and 6 to LayoutMode 3. The two halves differ only in LabelPrefix.
    ''' </summary>
    Private Sub RB_Wyjsciowy_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_Wyjsciowy_1.Click, RB_Wyjsciowy_2.Click, RB_Wyjsciowy_3.Click, RB_Wyjsciowy_4.Click, RB_Wyjsciowy_5.Click, RB_Wyjsciowy_6.Click

        If sender.Tag.ToString = "RB_Wyjsciowy_1" Then
            RB_Wyjsciowy_1.Checked = True
            RB_Wyjsciowy_2.Checked = False
            RB_Wyjsciowy_3.Checked = False
            RB_Wyjsciowy_4.Checked = False
            RB_Wyjsciowy_5.Checked = False
            RB_Wyjsciowy_6.Checked = False

        End If

        If sender.Tag.ToString = "RB_Wyjsciowy_2" Then
            RB_Wyjsciowy_1.Checked = False
            RB_Wyjsciowy_2.Checked = True
            RB_Wyjsciowy_3.Checked = False
            RB_Wyjsciowy_4.Checked = False
            RB_Wyjsciowy_5.Checked = False
            RB_Wyjsciowy_6.Checked = False

        End If

        If sender.Tag.ToString = "RB_Wyjsciowy_3" Then
            RB_Wyjsciowy_1.Checked = False
            RB_Wyjsciowy_2.Checked = False
            RB_Wyjsciowy_3.Checked = True
            RB_Wyjsciowy_4.Checked = False
            RB_Wyjsciowy_5.Checked = False
            RB_Wyjsciowy_6.Checked = False

        End If

        If sender.Tag.ToString = "RB_Wyjsciowy_4" Then
            RB_Wyjsciowy_1.Checked = False
            RB_Wyjsciowy_2.Checked = False
            RB_Wyjsciowy_3.Checked = False
            RB_Wyjsciowy_4.Checked = True
            RB_Wyjsciowy_5.Checked = False
            RB_Wyjsciowy_6.Checked = False

        End If

        If sender.Tag.ToString = "RB_Wyjsciowy_5" Then
            RB_Wyjsciowy_1.Checked = False
            RB_Wyjsciowy_2.Checked = False
            RB_Wyjsciowy_3.Checked = False
            RB_Wyjsciowy_4.Checked = False
            RB_Wyjsciowy_5.Checked = True
            RB_Wyjsciowy_6.Checked = False

        End If

        If sender.Tag.ToString = "RB_Wyjsciowy_6" Then
            RB_Wyjsciowy_1.Checked = False
            RB_Wyjsciowy_2.Checked = False
            RB_Wyjsciowy_3.Checked = False
            RB_Wyjsciowy_4.Checked = False
            RB_Wyjsciowy_5.Checked = False
            RB_Wyjsciowy_6.Checked = True

        End If

        ' The rebuild reads the Checked state just set, so it must follow the Checked updates
        ' above.
        Kreator_Start()

    End Sub

#Region "KREATOR... KOD"

    ''' <summary>
    ''' Rebuilds the whole preview from the checked buttons. The steps run in order: dispose the old
    ''' top panels using the previous LayoutMode, reallocate every shared array, set LayoutMode and
    ''' LabelPrefix, set exactly one layout flag, create new top panels, run the builder branch for
    ''' that flag, and finally compute rotations.
    ''' </summary>
    Public Sub Kreator_Start()

        ' The panels to dispose are chosen by the LayoutMode left from the previous call. That is
        ' why this runs before LayoutMode is reassigned and before the arrays are reallocated.
        ' ReDim would drop these references and leave the old controls inside
        ' Panel_Strona1_Kreator.
        If GridLabelModule.LayoutMode = 3 Then
            GridLabelModule.ColumnPanels(0, 0, 0).Dispose()
        End If
        If GridLabelModule.LayoutMode = 2 Then
            GridLabelModule.Level1Panels(0, 0, 0).Dispose()
        End If
        If GridLabelModule.LayoutMode = 1 Then
            GridLabelModule.RootPanels(0, 0, 0).Dispose()
        End If

        ' The second-side panel at index 1 is disposed in the same way, even when
        ' Panel_Strona2_Kreator is hidden.
        If GridLabelModule.LayoutMode = 3 Then
            GridLabelModule.ColumnPanels(0, 0, 1).Dispose()
        End If
        If GridLabelModule.LayoutMode = 2 Then
            GridLabelModule.Level1Panels(0, 0, 1).Dispose()
        End If
        If GridLabelModule.LayoutMode = 1 Then
            GridLabelModule.RootPanels(0, 0, 1).Dispose()
        End If

        ' ReDim without Preserve replaces each array with a new one of bounds (0,0,1): two
        ' elements, with every value reset to Nothing, 0 or False. For the top panel arrays, the
        ' last index selects the preview side: 0 goes into Panel_Strona1_Kreator and 1 into
        ' Panel_Strona2_Kreator.
        ReDim GridLabelModule.Step1Labels(0, 0, 1)
        ReDim GridLabelModule.Step1Visible(0, 0, 1)
        ReDim GridLabelModule.Step1Order(0, 0, 1)
        ReDim GridLabelModule.Step1Offset(0, 0, 1)
        ReDim GridLabelModule.Step1Weight(0, 0, 1)
        ReDim GridLabelModule.Step1Span(0, 0, 1)
        ReDim GridLabelModule.Step1Index(0, 0, 1)
        ReDim GridLabelModule.Step1Flags(0, 0, 1)
        ReDim GridLabelModule.Step1Captions(0, 0, 1)
        ReDim GridLabelModule.RootPanels(0, 0, 1)
        ReDim GridLabelModule.RootLabels(0, 0, 1)
        ReDim GridLabelModule.GridOneActive(0, 0, 1)
        ReDim GridLabelModule.Group7Counts(0, 0, 1)
        ReDim GridLabelModule.GridOneAngleA(0, 0, 1)
        ReDim GridLabelModule.GridOneShiftA(0, 0, 1)
        ReDim GridLabelModule.GridOneAngleB(0, 0, 1)
        ReDim GridLabelModule.GridOneShiftB(0, 0, 1)
        ReDim GridLabelModule.Step2Gap(0, 0, 1)
        ReDim GridLabelModule.GridOneLabel(0, 0, 1)
        ReDim GridLabelModule.Level1Panels(0, 0, 1)
        ReDim GridLabelModule.Level1Labels(0, 0, 1)
        ReDim GridLabelModule.CellPendingFlags(0, 0, 1)
        ReDim GridLabelModule.Group6Counts(0, 0, 1)
        ReDim GridLabelModule.GridTwoAngleA(0, 0, 1)
        ReDim GridLabelModule.GridTwoShiftA(0, 0, 1)
        ReDim GridLabelModule.GridTwoAngleB(0, 0, 1)
        ReDim GridLabelModule.GridTwoShiftB(0, 0, 1)
        ReDim GridLabelModule.Level1Value6(0, 0, 1)
        ReDim GridLabelModule.GridTwoLabel(0, 0, 1)
        ReDim GridLabelModule.ColumnPanels(0, 0, 1)
        ReDim GridLabelModule.FifthOwner(0, 0, 1)
        ReDim GridLabelModule.FifthAlive(0, 0, 1)
        ReDim GridLabelModule.FifthLevel(0, 0, 1)
        ReDim GridLabelModule.FifthSavedB(0, 0, 1)
        ReDim GridLabelModule.FifthSavedA(0, 0, 1)
        ReDim GridLabelModule.FifthDefaultB(0, 0, 1)
        ReDim GridLabelModule.FifthDefaultA(0, 0, 1)
        ReDim GridLabelModule.Level2Value6(0, 0, 1)
        ReDim GridLabelModule.GridThreeLabel(0, 0, 1)
        ReDim GridLabelModule.CellPanels2(0, 0, 1)
        ReDim GridLabelModule.FourthOwner(0, 0, 1)
        ReDim GridLabelModule.CellOccupied2(0, 0, 1)
        ReDim GridLabelModule.FourthLevel(0, 0, 1)
        ReDim GridLabelModule.FourthSavedB(0, 0, 1)
        ReDim GridLabelModule.FourthSavedA(0, 0, 1)
        ReDim GridLabelModule.FourthDefaultB(0, 0, 1)
        ReDim GridLabelModule.FourthDefaultA(0, 0, 1)
        ReDim GridLabelModule.Level3Value6(0, 0, 1)
        ReDim GridLabelModule.GridFourLabel(0, 0, 1)
        ReDim GridLabelModule.Level4Panels(0, 0, 1)
        ReDim GridLabelModule.GridFiveActive(0, 0, 1)
        ReDim GridLabelModule.Level4Labels(0, 0, 1)
        ReDim GridLabelModule.Group3Counts(0, 0, 1)
        ReDim GridLabelModule.GridFiveAngleA(0, 0, 1)
        ReDim GridLabelModule.GridFiveShiftA(0, 0, 1)
        ReDim GridLabelModule.GridFiveAngleB(0, 0, 1)
        ReDim GridLabelModule.GridFiveShiftB(0, 0, 1)
        ReDim GridLabelModule.Level4Value6(0, 0, 1)
        ReDim GridLabelModule.GridFiveLabel(0, 0, 1)
        ReDim GridLabelModule.Level5Panels(0, 0, 1)
        ReDim GridLabelModule.Labels(0, 0, 1)
        ReDim GridLabelModule.GridSixActive(0, 0, 1)
        ReDim GridLabelModule.Group2Counts(0, 0, 1)
        ReDim GridLabelModule.GridSixAngleA(0, 0, 1)
        ReDim GridLabelModule.GridSixShiftA(0, 0, 1)
        ReDim GridLabelModule.GridSixAngleB(0, 0, 1)
        ReDim GridLabelModule.GridSixShiftB(0, 0, 1)
        ReDim GridLabelModule.Level5Value6(0, 0, 1)
        ReDim GridLabelModule.GridSixLabel(0, 0, 1)
        ReDim GridLabelModule.CellPanels(0, 0, 1)
        ReDim GridLabelModule.CellLabels(0, 0, 1)
        ReDim GridLabelModule.CellOccupied(0, 0, 1)
        ReDim GridLabelModule.FirstLevel(0, 0, 1)
        ReDim GridLabelModule.FirstSavedB(0, 0, 1)
        ReDim GridLabelModule.FirstSavedA(0, 0, 1)
        ReDim GridLabelModule.FirstDefaultB(0, 0, 1)
        ReDim GridLabelModule.FirstDefaultA(0, 0, 1)
        ReDim GridLabelModule.Level6Value6(0, 0, 1)
        ReDim GridLabelModule.GridSevenLabel(0, 0, 1)

        ' If no output button is checked, none of these assignments run and LayoutMode keeps its
        ' previous value.
        If RB_Wyjsciowy_1.Checked = True Then
            GridLabelModule.LayoutMode = 1
        End If
        If RB_Wyjsciowy_2.Checked = True Then
            GridLabelModule.LayoutMode = 2
        End If
        If RB_Wyjsciowy_3.Checked = True Then
            GridLabelModule.LayoutMode = 3
        End If

        ' Buttons 1–3 all take the text with id 47044 from Resources2.StringTable, and buttons 4–6
        ' take id 17220. For example, RB_Wyjsciowy_5 gives LayoutMode 2 together with the 17220
        ' prefix.
        If RB_Wyjsciowy_1.Checked = True Then
            GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044)
        End If
        If RB_Wyjsciowy_2.Checked = True Then
            GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044)
        End If
        If RB_Wyjsciowy_3.Checked = True Then
            GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044)
        End If

        If RB_Wyjsciowy_4.Checked = True Then
            GridLabelModule.LayoutMode = 1
        End If
        If RB_Wyjsciowy_5.Checked = True Then
            GridLabelModule.LayoutMode = 2
        End If
        If RB_Wyjsciowy_6.Checked = True Then
            GridLabelModule.LayoutMode = 3
        End If

        If RB_Wyjsciowy_4.Checked = True Then
            GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220)
        End If
        If RB_Wyjsciowy_5.Checked = True Then
            GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220)
        End If
        If RB_Wyjsciowy_6.Checked = True Then
            GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220)
        End If

        ' Each side button sets exactly one of the five flags True and the other four False:
        ' single-sided sets HasBottomBorder, PelnyKB sets ShowSideBorders, PelnyKC sets
        ' ExtraLayerEnabledB, NiepelnyKB sets IsEnabledByDefault, and NiepelnyKC sets
        ' ShowRowBorders. As a result, only one of the builder branches below runs.
        If ButtonX_JednostronnyK.Checked = True Then
            GridLabelModule.HasBottomBorder = True
            GridLabelModule.IsEnabledByDefault = False
            GridLabelModule.ShowRowBorders = False
            GridLabelModule.ShowSideBorders = False
            GridLabelModule.ExtraLayerEnabledB = False
        End If

        If ButtonX_DwustronnyPelnyKB.Checked = True Then
            GridLabelModule.HasBottomBorder = False
            GridLabelModule.IsEnabledByDefault = False
            GridLabelModule.ShowSideBorders = True
            GridLabelModule.ExtraLayerEnabledB = False
            GridLabelModule.ShowRowBorders = False
        End If

        If ButtonX_DwustronnyPelnyKC.Checked = True Then
            GridLabelModule.HasBottomBorder = False
            GridLabelModule.IsEnabledByDefault = False
            GridLabelModule.ShowSideBorders = False
            GridLabelModule.ExtraLayerEnabledB = True
            GridLabelModule.ShowRowBorders = False
        End If

        If ButtonX_DwustronnyNiepelnyKB.Checked = True Then
            GridLabelModule.HasBottomBorder = False
            GridLabelModule.IsEnabledByDefault = True
            GridLabelModule.ShowRowBorders = False
            GridLabelModule.ShowSideBorders = False
            GridLabelModule.ExtraLayerEnabledB = False
        End If

        If ButtonX_DwustronnyNiepelnyKC.Checked = True Then
            GridLabelModule.HasBottomBorder = False
            GridLabelModule.IsEnabledByDefault = False
            GridLabelModule.ShowRowBorders = True
            GridLabelModule.ShowSideBorders = False
            GridLabelModule.ExtraLayerEnabledB = False
        End If

        ' The new panel is stored in the same array slot that the dispose step at the top reads,
        ' so the next call can remove it. Only the array for the current LayoutMode gets a panel.
        If GridLabelModule.LayoutMode = 1 Then
            GridLabelModule.RootPanels(0, 0, 0) = New TableLayoutPanel
        End If
        If GridLabelModule.LayoutMode = 1 Then
            Panel_Strona1_Kreator.Controls.Add(GridLabelModule.RootPanels(0, 0, 0))
        End If

        If GridLabelModule.LayoutMode = 2 Then
            GridLabelModule.Level1Panels(0, 0, 0) = New TableLayoutPanel
        End If
        If GridLabelModule.LayoutMode = 2 Then
            Panel_Strona1_Kreator.Controls.Add(GridLabelModule.Level1Panels(0, 0, 0))
        End If

        If GridLabelModule.LayoutMode = 3 Then
            GridLabelModule.ColumnPanels(0, 0, 0) = New TableLayoutPanel
        End If
        If GridLabelModule.LayoutMode = 3 Then
            Panel_Strona1_Kreator.Controls.Add(GridLabelModule.ColumnPanels(0, 0, 0))
        End If

        ' A second-side panel is always created and added, even for layouts where
        ' Panel_Strona2_Kreator stays hidden.
        If GridLabelModule.LayoutMode = 1 Then
            GridLabelModule.RootPanels(0, 0, 1) = New TableLayoutPanel
        End If
        If GridLabelModule.LayoutMode = 1 Then
            Panel_Strona2_Kreator.Controls.Add(GridLabelModule.RootPanels(0, 0, 1))
        End If

        If GridLabelModule.LayoutMode = 2 Then
            GridLabelModule.Level1Panels(0, 0, 1) = New TableLayoutPanel
        End If
        If GridLabelModule.LayoutMode = 2 Then
            Panel_Strona2_Kreator.Controls.Add(GridLabelModule.Level1Panels(0, 0, 1))
        End If

        If GridLabelModule.LayoutMode = 3 Then
            GridLabelModule.ColumnPanels(0, 0, 1) = New TableLayoutPanel
        End If
        If GridLabelModule.LayoutMode = 3 Then
            Panel_Strona2_Kreator.Controls.Add(GridLabelModule.ColumnPanels(0, 0, 1))
        End If

        ' NiepelnyKB branch: DefaultDpi is set to 8 and SelectedIndex to 0, and only side 0 is
        ' built. In each mode the label slot that the first builder fills is disposed before the
        ' nested builder runs with an empty string. The wait cursor covers the build.
        If GridLabelModule.IsEnabledByDefault = True Then
            ImpositionHelper.DefaultDpi = 8
            GridLabelModule.SelectedIndex = 0
            Me.Cursor = Cursors.WaitCursor

            If GridLabelModule.LayoutMode = 1 Then
                GridLabelModule.BuildRootPanel(0)
                GridLabelModule.RootLabels(0, 0, 0).Dispose()
                GridLabelModule.BuildLeafPanel("")
            End If

            If GridLabelModule.LayoutMode = 2 Then
                GridLabelModule.BuildLevel1Panel(0)
                GridLabelModule.Level1Labels(0, 0, 0).Dispose()
                GridLabelModule.BuildPrimaryPanel("")
            End If

            If GridLabelModule.LayoutMode = 3 Then
                GridLabelModule.CreatePagePanel(0)
                GridLabelModule.FifthOwner(0, 0, 0).Dispose()
                GridLabelModule.BuildCellPanel2("")
            End If

            Me.Cursor = Cursors.Default
        End If

        ' Pelny branch, reached by either ShowSideBorders or ExtraLayerEnabledB: DefaultDpi is set
        ' to 6 and both sides, 0 and 1, are built with the builder for the current LayoutMode.
        ' Refresh repaints the form before the second panel is made visible.
        If GridLabelModule.ShowSideBorders Or GridLabelModule.ExtraLayerEnabledB Then
            ImpositionHelper.DefaultDpi = 6
            Me.Cursor = Cursors.WaitCursor
            TLP_Strony_Arkusza_Impozycjoner.Visible = True

            If GridLabelModule.LayoutMode = 1 Then
                GridLabelModule.BuildRootPanel(0)
            End If
            If GridLabelModule.LayoutMode = 2 Then
                GridLabelModule.BuildLevel1Panel(0)
            End If
            If GridLabelModule.LayoutMode = 3 Then
                GridLabelModule.CreatePagePanel(0)
            End If

            If GridLabelModule.LayoutMode = 1 Then
                GridLabelModule.BuildRootPanel(1)
            End If
            If GridLabelModule.LayoutMode = 2 Then
                GridLabelModule.BuildLevel1Panel(1)
            End If
            If GridLabelModule.LayoutMode = 3 Then
                GridLabelModule.CreatePagePanel(1)
            End If

            Me.Refresh()
            Panel_Strona2_Kreator.Visible = True
            Me.Cursor = Cursors.Default
            TableLayoutPanel2.Visible = True
        End If

        ' NiepelnyKC branch: DefaultDpi is set to 8 and SelectedIndex to 0, so each SelectedIndex
        ' below reads as 0. Each mode builds side 0, then disposes one slot before each nested
        ' builder call. The outer first index (0, then 1) picks which nested entry is rebuilt.
        If GridLabelModule.ShowRowBorders = True Then
            ImpositionHelper.DefaultDpi = 8
            GridLabelModule.SelectedIndex = 0
            Me.Cursor = Cursors.WaitCursor

            If GridLabelModule.LayoutMode = 2 Then
                GridLabelModule.BuildLevel1Panel(0)
                GridLabelModule.Level1Labels(0, 0, GridLabelModule.SelectedIndex).Dispose()
                GridLabelModule.BuildPrimaryPanel("")
                GridLabelModule.FifthOwner(0, 0, GridLabelModule.SelectedIndex).Dispose()
                GridLabelModule.BuildCellPanel2("")
                GridLabelModule.FifthOwner(1, 0, GridLabelModule.SelectedIndex).Dispose()
                GridLabelModule.BuildCellPanel2("")
            End If

            If GridLabelModule.LayoutMode = 1 Then
                GridLabelModule.BuildRootPanel(0)
                GridLabelModule.RootLabels(0, 0, GridLabelModule.SelectedIndex).Dispose()
                GridLabelModule.BuildLeafPanel("")
                GridLabelModule.Level1Labels(0, 0, GridLabelModule.SelectedIndex).Dispose()
                GridLabelModule.BuildPrimaryPanel("")
                GridLabelModule.Level1Labels(1, 0, GridLabelModule.SelectedIndex).Dispose()
                GridLabelModule.BuildPrimaryPanel("")
            End If

            ' In mode 3, GridEnabled is forced True and IsCentered False around the two
            ' BuildGridPanel calls, overriding any F2 or F3 held-key state. GridEnabled is cleared
            ' afterwards; IsCentered stays False.
            If GridLabelModule.LayoutMode = 3 Then
                GridLabelModule.CreatePagePanel(0)
                GridLabelModule.FifthOwner(0, 0, GridLabelModule.SelectedIndex).Dispose()
                GridLabelModule.BuildCellPanel2("")
                GridLabelModule.FourthOwner(0, 0, GridLabelModule.SelectedIndex).Dispose()
                GridLabelModule.GridEnabled = True
                GridLabelModule.IsCentered = False
                GridLabelModule.BuildGridPanel("")
                GridLabelModule.FourthOwner(1, 0, GridLabelModule.SelectedIndex).Dispose()
                GridLabelModule.BuildGridPanel("")
                GridLabelModule.GridEnabled = False
            End If

            Me.Cursor = Cursors.Default
            TableLayoutPanel2.Visible = True
        End If

        ' Single-sided branch: only side 0 is built, matching the single 700×500 preview panel.
        If GridLabelModule.HasBottomBorder = True Then
            ImpositionHelper.DefaultDpi = 8
            GridLabelModule.SelectedIndex = 0
            Me.Cursor = Cursors.WaitCursor

            If GridLabelModule.LayoutMode = 1 Then
                GridLabelModule.BuildRootPanel(0)
            End If
            If GridLabelModule.LayoutMode = 2 Then
                GridLabelModule.BuildLevel1Panel(0)
            End If
            If GridLabelModule.LayoutMode = 3 Then
                GridLabelModule.CreatePagePanel(0)
            End If

            GridLabelModule.SelectedIndex = 0
            Me.Cursor = Cursors.Default
            TableLayoutPanel2.Visible = True
        End If

        ' ComputeRotations runs after every rebuild, including when no flag branch ran.
        GridLabelModule.ComputeRotations()

    End Sub


#End Region

#Region "OK/ANULUJ"

    Private Sub ButtonX_Anuluj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX_Anuluj.Click
        ' DialogResult is set to Cancel, so the Closed handler clears SingleCutMode and the next
        ' Load resets the button selection.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    ''' <summary>
    ''' Any close other than OK, including Cancel or the window's close box, clears SingleCutMode.
    ''' On the next Load the button groups are reset to their first entries.
    ''' </summary>
    Private Sub Form_WyborKreatora_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed

        If Me.DialogResult <> Windows.Forms.DialogResult.OK Then
            ImpositionHelper.SingleCutMode = False
        End If

    End Sub


#End Region


End Class
End Namespace
