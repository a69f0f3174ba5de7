Imports DevComponents.DotNetBar


Namespace Impozycjoner
Partial Public Class Dodatkowe_NakStary
    Inherits DevComponents.DotNetBar.Office2007Form

#Region "Wybór pliku póżniej uzupełnianie komponentów z nim związanych"

    ''' <summary>
    ''' Wybór pliku
    ''' </summary>
    Private Sub OnBrowseFileClicked(ByVal e As Object, ByVal i As EventArgs) Handles Button_O0.Click, Button_O9.Click, Button_O8.Click, Button_O7.Click, Button_O6.Click, Button_O5.Click, Button_O4.Click, Button_O3.Click, Button_O2.Click, Button_O1.Click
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
            ApplyButtons(CInt(Microsoft.VisualBasic.Right(e.Name, 1))).Enabled = True
            ClearButtons(CInt(Microsoft.VisualBasic.Right(e.Name, 1))).Enabled = True
            FirstCountInputs(CInt(Microsoft.VisualBasic.Right(e.Name, 1))).Enabled = True
            ' PageCountText is read only after ProcessInputFile has run on this file. MaxValue is
            ' raised before Value so the page count fits the input's range when assigned.
            FirstCountInputs(CInt(Microsoft.VisualBasic.Right(e.Name, 1))).MaxValue = CInt(Imposition.ImpositionHelper.PageCountText)
            FirstCountInputs(CInt(Microsoft.VisualBasic.Right(e.Name, 1))).Value = CInt(Imposition.ImpositionHelper.PageCountText)
            '----
            EndIndexInputs(CInt(Microsoft.VisualBasic.Right(e.Name, 1))).Enabled = True
            EndIndexInputs(CInt(Microsoft.VisualBasic.Right(e.Name, 1))).MaxValue = CInt(Imposition.ImpositionHelper.PageCountText)
            EndIndexInputs(CInt(Microsoft.VisualBasic.Right(e.Name, 1))).Value = 1
            '----
            FileLabels(CInt(Microsoft.VisualBasic.Right(e.Name, 1))).Enabled = True
            FileLabels(CInt(Microsoft.VisualBasic.Right(e.Name, 1))).Text = IO.Path.GetFileName(OutputFolder)
            FilePaths(CInt(Microsoft.VisualBasic.Right(e.Name, 1))) = OutputFolder
            '----
            FirstRatioInputs(CInt(Microsoft.VisualBasic.Right(e.Name, 1))).Enabled = True
            HorizontalInputs(CInt(Microsoft.VisualBasic.Right(e.Name, 1))).Enabled = True
            '----
            SheetInputs(CInt(Microsoft.VisualBasic.Right(e.Name, 1))).Enabled = True
            SheetInputs(CInt(Microsoft.VisualBasic.Right(e.Name, 1))).Value = 1
            '----
            FirstChoiceBoxes(CInt(Microsoft.VisualBasic.Right(e.Name, 1))).Enabled = True
            SecondChoiceBoxes(CInt(Microsoft.VisualBasic.Right(e.Name, 1))).Enabled = True
            ' The first input starts at the page count and the second at 1, so they are equal only
            ' for a one-page file. For example, a 1-page PDF gives 1 and 1, which enables the
            ' switch. A 12-page PDF gives 12 and 1, which disables it.
            If EndIndexInputs(CInt(Microsoft.VisualBasic.Right(e.Name, 1))).Value = FirstCountInputs(CInt(Microsoft.VisualBasic.Right(e.Name, 1))).Value Then
                AllSwitches(CInt(Microsoft.VisualBasic.Right(e.Name, 1))).Enabled = True
            Else
                AllSwitches(CInt(Microsoft.VisualBasic.Right(e.Name, 1))).Enabled = False
            End If
            '----
            SuperTooltip1.SetSuperTooltip(FileLabels(CInt(Microsoft.VisualBasic.Right(e.Name, 1))), New DevComponents.DotNetBar.SuperTooltipInfo("", Nothing, OutputFolder, Nothing, Nothing, CType(18, DevComponents.DotNetBar.eTooltipColor)))
            UpdateControlStates()

        End If
    End Sub

    ''' <summary>
    ''' Usunięcie pliku, skasowanie ustawień
    ''' </summary>
    Private Sub ResetControls(ByVal e As Object, ByVal i As EventArgs) Handles Button_K0.Click, Button_K9.Click, Button_K8.Click, Button_K7.Click, Button_K6.Click, Button_K5.Click, Button_K4.Click, Button_K3.Click, Button_K2.Click, Button_K1.Click
        ' Same name-suffix indexing as the browse buttons: Button_K3 clears slot 3 back to its
        ' defaults.
        FirstCountInputs(CInt(Microsoft.VisualBasic.Right(e.Name, 1))).Enabled = False
        FirstCountInputs(CInt(Microsoft.VisualBasic.Right(e.Name, 1))).MaxValue = 1
        FirstCountInputs(CInt(Microsoft.VisualBasic.Right(e.Name, 1))).MinValue = 1
        FirstCountInputs(CInt(Microsoft.VisualBasic.Right(e.Name, 1))).Value = 1

        EndIndexInputs(CInt(Microsoft.VisualBasic.Right(e.Name, 1))).Enabled = False
        EndIndexInputs(CInt(Microsoft.VisualBasic.Right(e.Name, 1))).Value = 1
        EndIndexInputs(CInt(Microsoft.VisualBasic.Right(e.Name, 1))).MaxValue = 1
        EndIndexInputs(CInt(Microsoft.VisualBasic.Right(e.Name, 1))).MinValue = 1


        FileLabels(CInt(Microsoft.VisualBasic.Right(e.Name, 1))).Enabled = False
        FileLabels(CInt(Microsoft.VisualBasic.Right(e.Name, 1))).Text = Nothing
        FilePaths(CInt(Microsoft.VisualBasic.Right(e.Name, 1))) = Nothing

        FirstRatioInputs(CInt(Microsoft.VisualBasic.Right(e.Name, 1))).Enabled = False
        FirstRatioInputs(CInt(Microsoft.VisualBasic.Right(e.Name, 1))).Value = 0.0
        HorizontalInputs(CInt(Microsoft.VisualBasic.Right(e.Name, 1))).Enabled = False
        HorizontalInputs(CInt(Microsoft.VisualBasic.Right(e.Name, 1))).Value = 0.0

        SheetInputs(CInt(Microsoft.VisualBasic.Right(e.Name, 1))).Enabled = False
        SheetInputs(CInt(Microsoft.VisualBasic.Right(e.Name, 1))).Value = 1

        FirstChoiceBoxes(CInt(Microsoft.VisualBasic.Right(e.Name, 1))).Enabled = False
        FirstChoiceBoxes(CInt(Microsoft.VisualBasic.Right(e.Name, 1))).SelectedIndex = 0

        SecondChoiceBoxes(CInt(Microsoft.VisualBasic.Right(e.Name, 1))).Enabled = False
        SecondChoiceBoxes(CInt(Microsoft.VisualBasic.Right(e.Name, 1))).SelectedIndex = 0

        AllSwitches(CInt(Microsoft.VisualBasic.Right(e.Name, 1))).Value = False
        AllSwitches(CInt(Microsoft.VisualBasic.Right(e.Name, 1))).Enabled = False

        ApplyButtons(CInt(Microsoft.VisualBasic.Right(e.Name, 1))).Enabled = False
        SheetInputs(CInt(Microsoft.VisualBasic.Right(e.Name, 1))).Enabled = False

        ClearButtons(CInt(Microsoft.VisualBasic.Right(e.Name, 1))).Enabled = False

        UpdateControlStates()


    End Sub

    ''' <summary>
    ''' Podgląd
    ''' </summary>
    Private Sub OpenFileLink(ByVal e As Object, ByVal i As EventArgs)
        ' Opens the path stored for the slot with the program the system associates with it.
        Process.Start(FilePaths(CInt(Microsoft.VisualBasic.Right(e.Name, 1))))
    End Sub


#End Region

End Class
End Namespace
