Imports DevComponents.DotNetBar


Namespace Impozycjoner
Partial Public Class Dodatkowe_NakStary
    Inherits DevComponents.DotNetBar.Office2007Form

#Region "formularz"

    Public Sub New()
        InitializeComponent()
        ' Every array built here holds ten controls in slot order, so index i of each array
        ' belongs to row i, and the handlers below reach a row through the digit at the end of the
        ' clicked button's name. A control listed out of place here would tie that row to the
        ' wrong input. This matters most in the two ComboBox arrays, whose names do not all follow
        ' one pattern.
        EditButtons = New DevComponents.DotNetBar.ButtonX() {Button_O0, Button_O1, Button_O2, Button_O3, Button_O4, Button_O5, Button_O6, Button_O7, Button_O8, Button_O9}
        ApplyButtons = New DevComponents.DotNetBar.ButtonX() {Button_E0, Button_E1, Button_E2, Button_E3, Button_E4, Button_E5, Button_E6, Button_E7, Button_E8, Button_E9}
        ClearButtons = New DevComponents.DotNetBar.ButtonX() {Button_K0, Button_K1, Button_K2, Button_K3, Button_K4, Button_K5, Button_K6, Button_K7, Button_K8, Button_K9}
        ToPageInputs = New DevComponents.Editors.IntegerInput() {II_Do_strony_0, II_Do_strony_1, II_Do_strony_2, II_Do_strony_3, II_Do_strony_4, II_Do_strony_5, II_Do_strony_6, II_Do_strony_7, II_Do_strony_8, II_Do_strony_9}
        FromPageInputs = New DevComponents.Editors.IntegerInput() {II_Od_strony_0, II_Od_strony_1, II_Od_strony_2, II_Od_strony_3, II_Od_strony_4, II_Od_strony_5, II_Od_strony_6, II_Od_strony_7, II_Od_strony_8, II_Od_strony_9}
        SheetInputs = New DevComponents.Editors.IntegerInput() {II_Zacznij_0, II_Zacznij_1, II_Zacznij_2, II_Zacznij_3, II_Zacznij_4, II_Zacznij_5, II_Zacznij_6, II_Zacznij_7, II_Zacznij_8, II_Zacznij_9}
        XPositionInputs = New DevComponents.Editors.DoubleInput() {DI_poziom_0, DI_poziom_1, DI_poziom_2, DI_poziom_3, DI_poziom_4, DI_poziom_5, DI_poziom_6, DI_poziom_7, DI_poziom_8, DI_poziom_9}
        YPositionInputs = New DevComponents.Editors.DoubleInput() {DI_pion_0, DI_pion_1, DI_pion_2, DI_pion_3, DI_pion_4, DI_pion_5, DI_pion_6, DI_pion_7, DI_pion_8, DI_pion_9}
        FileLabels = New DevComponents.DotNetBar.LabelX() {Label_S0, Label_S1, Label_S2, Label_S3, Label_S4, Label_S5, Label_S6, Label_S7, Label_S8, Label_S9}
        HorizontalAlignBoxes = New ComboBox() {WH0, WH1, WH2, SettingComboBoxH3, SettingComboBoxH4, SettingComboBoxH5, SettingComboBoxH6, SettingComboBoxH7, SettingComboBoxH8, WH9}
        VerticalAlignBoxes = New ComboBox() {WV0, SettingComboBoxV1, SettingComboBoxV2, SettingComboBoxV3, SettingComboBoxV4, SettingComboBoxV5, SettingComboBoxV6, SettingComboBoxV7, WV8, WV9}
        AllSwitches = New DevComponents.DotNetBar.Controls.SwitchButton() {CHB_all0, CHB_all1, CHB_all2, CHB_all3, CHB_all4, CHB_all5, CHB_all6, CHB_all7, CHB_all8, CHB_all9}
        ' FilePaths gets indexes 0 to 9 to match the ten rows. Each element stays Nothing until
        ' the browse handler stores a path for that row.
        ReDim FilePaths(9)
    End Sub

    Private Sub OnFormKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        ' Escape only sets the IsProcessing flag that other code in the class can read. The
        ' CancelButton set on load separately links Escape to ButtonX_Anuluj.
        If e.KeyCode = Keys.Escape Then IsProcessing = True
    End Sub

    Private Sub OnFormLoad(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        SettingsExport.SettingsFileWriter.ApplyTheme(Me)
        Me.CancelButton = Me.ButtonX_Anuluj
        ' IsLoaded is set before the first UpdateControlStates call, so that call already sees the
        ' form as loaded.
        IsLoaded = True
        UpdateControlStates()
    End Sub

#End Region

#Region "Wybór pliku póżniej uzupełnianie komponentów z nim związanych"

    ''' <summary>
    ''' Wybór pliku
    ''' </summary>
    Private Sub OnBrowseFileClicked(ByVal sender As Object, ByVal e As EventArgs) Handles Button_O0.Click, Button_O9.Click, Button_O8.Click, Button_O7.Click, Button_O6.Click, Button_O5.Click, Button_O4.Click, Button_O3.Click, Button_O2.Click, Button_O1.Click
        ' sender is typed as Object, so sender.Name is resolved at run time. This needs late
        ' binding, which Option Strict On forbids. Only the last character of the name is used,
        ' which limits rows to the single digits 0 to 9.
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            OutputFolder = OpenFileDialog1.FileName
            ' The path kept for the slot is the one returned by ProcessInputFile, not the picked
            ' file. An empty result stops the method before any slot control is touched.
            OutputFolder = Imposition.ImpositionHelper.ProcessInputFile(OpenFileDialog1.FileName, 1, False)
            'Extrakcja pliku pdf
            If OutputFolder = "" Then
                ' The form is re-enabled on this early exit so the window stays usable after the
                ' processing step.
                Me.Enabled = True
                Exit Sub
            End If
            'Aktywowanie wszystkich potrzebnych do dalszej pracy komponentów
            'wybór arkuszy
            ApplyButtons(CInt(Microsoft.VisualBasic.Right(sender.Name, 1))).Enabled = True
            ClearButtons(CInt(Microsoft.VisualBasic.Right(sender.Name, 1))).Enabled = True
            ToPageInputs(CInt(Microsoft.VisualBasic.Right(sender.Name, 1))).Enabled = True
            ' PageCountText is read only after ProcessInputFile has run on this file. MaxValue is
            ' raised before Value so the page count fits the input's range when assigned.
            ToPageInputs(CInt(Microsoft.VisualBasic.Right(sender.Name, 1))).MaxValue = CInt(Imposition.ImpositionHelper.PageCountText)
            ' The "to" input opens at the last page. A 12-page file gets MaxValue 12 and Value 12.
            ToPageInputs(CInt(Microsoft.VisualBasic.Right(sender.Name, 1))).Value = CInt(Imposition.ImpositionHelper.PageCountText)
            '----
            FromPageInputs(CInt(Microsoft.VisualBasic.Right(sender.Name, 1))).Enabled = True
            ' The "from" input shares the page-count ceiling, but it opens at page 1. MinValue is
            ' not changed here, so it keeps the 1 that ResetControls leaves.
            FromPageInputs(CInt(Microsoft.VisualBasic.Right(sender.Name, 1))).MaxValue = CInt(Imposition.ImpositionHelper.PageCountText)
            FromPageInputs(CInt(Microsoft.VisualBasic.Right(sender.Name, 1))).Value = 1
            '----
            FileLabels(CInt(Microsoft.VisualBasic.Right(sender.Name, 1))).Enabled = True
            ' The label shows only the file name. The full path goes into FilePaths and into the
            ' tooltip added below.
            FileLabels(CInt(Microsoft.VisualBasic.Right(sender.Name, 1))).Text = IO.Path.GetFileName(OutputFolder)
            ' OpenFileLink later hands this stored path to Process.Start for the same row.
            FilePaths(CInt(Microsoft.VisualBasic.Right(sender.Name, 1))) = OutputFolder
            '----
            XPositionInputs(CInt(Microsoft.VisualBasic.Right(sender.Name, 1))).Enabled = True
            YPositionInputs(CInt(Microsoft.VisualBasic.Right(sender.Name, 1))).Enabled = True
            '----
            SheetInputs(CInt(Microsoft.VisualBasic.Right(sender.Name, 1))).Enabled = True
            ' The sheet input for a newly loaded row always starts at 1.
            SheetInputs(CInt(Microsoft.VisualBasic.Right(sender.Name, 1))).Value = 1
            '----
            HorizontalAlignBoxes(CInt(Microsoft.VisualBasic.Right(sender.Name, 1))).Enabled = True
            VerticalAlignBoxes(CInt(Microsoft.VisualBasic.Right(sender.Name, 1))).Enabled = True
            ' The first input starts at the page count and the second at 1, so they are equal only
            ' for a one-page file. For example, a 1-page PDF gives 1 and 1, which enables the
            ' switch. A 12-page PDF gives 12 and 1, which disables it.
            If FromPageInputs(CInt(Microsoft.VisualBasic.Right(sender.Name, 1))).Value = ToPageInputs(CInt(Microsoft.VisualBasic.Right(sender.Name, 1))).Value Then
                AllSwitches(CInt(Microsoft.VisualBasic.Right(sender.Name, 1))).Enabled = True
            Else
                AllSwitches(CInt(Microsoft.VisualBasic.Right(sender.Name, 1))).Enabled = False
            End If
            '----
            SuperTooltip1.SetSuperTooltip(FileLabels(CInt(Microsoft.VisualBasic.Right(sender.Name, 1))), New DevComponents.DotNetBar.SuperTooltipInfo("", Nothing, OutputFolder, Nothing, Nothing, CType(18, DevComponents.DotNetBar.eTooltipColor)))
            ' UpdateControlStates runs only after the row is fully filled in, so it sees the new
            ' file.
            UpdateControlStates()

        End If
    End Sub

    ''' <summary>
    ''' Usunięcie pliku, skasowanie ustawień
    ''' </summary>
    Private Sub ResetControls(ByVal sender As Object, ByVal e As EventArgs) Handles Button_K0.Click, Button_K9.Click, Button_K8.Click, Button_K7.Click, Button_K6.Click, Button_K5.Click, Button_K4.Click, Button_K3.Click, Button_K2.Click, Button_K1.Click
        ' Same name-suffix indexing as the browse buttons: Button_K3 clears slot 3 back to its
        ' defaults.
        ToPageInputs(CInt(Microsoft.VisualBasic.Right(sender.Name, 1))).Enabled = False
        ' Both page inputs end this handler with a range of 1 to 1 and a value of 1. A later
        ' browse on this row then raises MaxValue from that point.
        ToPageInputs(CInt(Microsoft.VisualBasic.Right(sender.Name, 1))).MaxValue = 1
        ToPageInputs(CInt(Microsoft.VisualBasic.Right(sender.Name, 1))).MinValue = 1
        ToPageInputs(CInt(Microsoft.VisualBasic.Right(sender.Name, 1))).Value = 1

        FromPageInputs(CInt(Microsoft.VisualBasic.Right(sender.Name, 1))).Enabled = False
        ' For this input, Value drops to 1 before MaxValue is lowered to 1, so the value already
        ' fits the narrowed range.
        FromPageInputs(CInt(Microsoft.VisualBasic.Right(sender.Name, 1))).Value = 1
        FromPageInputs(CInt(Microsoft.VisualBasic.Right(sender.Name, 1))).MaxValue = 1
        FromPageInputs(CInt(Microsoft.VisualBasic.Right(sender.Name, 1))).MinValue = 1


        FileLabels(CInt(Microsoft.VisualBasic.Right(sender.Name, 1))).Enabled = False
        FileLabels(CInt(Microsoft.VisualBasic.Right(sender.Name, 1))).Text = Nothing
        ' The stored path is cleared together with the label. The row then holds no file for
        ' OpenFileLink or for other code that reads FilePaths.
        FilePaths(CInt(Microsoft.VisualBasic.Right(sender.Name, 1))) = Nothing

        XPositionInputs(CInt(Microsoft.VisualBasic.Right(sender.Name, 1))).Enabled = False
        ' The horizontal and vertical positions go back to 0.0, the neutral offset.
        XPositionInputs(CInt(Microsoft.VisualBasic.Right(sender.Name, 1))).Value = 0.0
        YPositionInputs(CInt(Microsoft.VisualBasic.Right(sender.Name, 1))).Enabled = False
        YPositionInputs(CInt(Microsoft.VisualBasic.Right(sender.Name, 1))).Value = 0.0

        SheetInputs(CInt(Microsoft.VisualBasic.Right(sender.Name, 1))).Enabled = False
        SheetInputs(CInt(Microsoft.VisualBasic.Right(sender.Name, 1))).Value = 1

        HorizontalAlignBoxes(CInt(Microsoft.VisualBasic.Right(sender.Name, 1))).Enabled = False
        ' Setting SelectedIndex to 0 picks the first entry. The box must hold at least one item,
        ' because ComboBox throws ArgumentOutOfRangeException for index 0 when it is empty.
        HorizontalAlignBoxes(CInt(Microsoft.VisualBasic.Right(sender.Name, 1))).SelectedIndex = 0

        VerticalAlignBoxes(CInt(Microsoft.VisualBasic.Right(sender.Name, 1))).Enabled = False
        VerticalAlignBoxes(CInt(Microsoft.VisualBasic.Right(sender.Name, 1))).SelectedIndex = 0

        ' The switch is turned off before it is disabled, so a cleared row does not keep an "all"
        ' setting the user can no longer see or change.
        AllSwitches(CInt(Microsoft.VisualBasic.Right(sender.Name, 1))).Value = False
        AllSwitches(CInt(Microsoft.VisualBasic.Right(sender.Name, 1))).Enabled = False

        ApplyButtons(CInt(Microsoft.VisualBasic.Right(sender.Name, 1))).Enabled = False
        SheetInputs(CInt(Microsoft.VisualBasic.Right(sender.Name, 1))).Enabled = False

        ' The clear button disables itself. In this file only the browse handler enables it again
        ' for the same row.
        ClearButtons(CInt(Microsoft.VisualBasic.Right(sender.Name, 1))).Enabled = False

        ' UpdateControlStates runs after every control in the row has been reset, so it works on
        ' the emptied row.
        UpdateControlStates()


    End Sub

    ''' <summary>
    ''' Podgląd
    ''' </summary>
    Private Sub OpenFileLink(ByVal sender As Object, ByVal e As EventArgs) Handles Button_E0.Click, Button_E1.Click, Button_E2.Click, Button_E3.Click, Button_E4.Click, Button_E5.Click, Button_E6.Click, Button_E7.Click, Button_E8.Click, Button_E9.Click
        ' Opens the path stored for the slot with the program the system associates with it.
        Process.Start(FilePaths(CInt(Microsoft.VisualBasic.Right(sender.Name, 1))))
    End Sub


#End Region

End Class
End Namespace
