' On load, the form collects its per-slot controls (slot 0 plus slots 1 to 5) into indexed arrays,
' applies the theme, clears every slot and sets the panels to their starting state. The zoom
' handlers keep the PDF viewer and nud_Zoom in step. Any code that sets nud_Zoom.Value raises its
' ValueChanged event, so ApplyZoomValue is the single place that writes Viewer.Zoom from the
' spinner. RB_RegionNetto switches annotation display and its own caption.
Namespace Impozycjoner
Partial Public Class Dodatkowe_Wypelniacz
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Slot 0 gets only a label, a page spinner and an open button. Slots 1 to 5 also get replace
    ''' and reload buttons, a rotation menu, four rotation items and a highlight color, so code that
    ''' loops over those arrays must start at 1.
    ''' </summary>
    Private Sub ResetControls(sender As Object, e As EventArgs) Handles Me.Load
        'Pętla plików
        FileNameLabels(0) = lbl_FileName0
        FileNameLabels(1) = lbl_FileName1
        FileNameLabels(2) = lbl_FileName2
        FileNameLabels(3) = lbl_FileName3
        FileNameLabels(4) = lbl_FileName4
        FileNameLabels(5) = lbl_FileName5
        PageNumberSpinners(0) = nud_Filepage0
        PageNumberSpinners(1) = nud_Filepage1
        PageNumberSpinners(2) = nud_Filepage2
        PageNumberSpinners(3) = nud_Filepage3
        PageNumberSpinners(4) = nud_Filepage4
        PageNumberSpinners(5) = nud_Filepage5
        SelectButtons(0) = btn_OpenFile0
        SelectButtons(1) = btn_OpenFile1
        SelectButtons(2) = btn_OpenFile2
        SelectButtons(3) = btn_OpenFile3
        SelectButtons(4) = btn_OpenFile4
        SelectButtons(5) = btn_OpenFile5
        ReplaceButtons(1) = btn_CancelFile1
        ReplaceButtons(2) = btn_CancelFile2
        ReplaceButtons(3) = btn_CancelFile3
        ReplaceButtons(4) = btn_CancelFile4
        ReplaceButtons(5) = btn_CancelFile5
        ReloadButtons(1) = btn_ReloadFile1
        ReloadButtons(2) = btn_ReloadFile2
        ReloadButtons(3) = btn_ReloadFile3
        ReloadButtons(4) = btn_ReloadFile4
        ReloadButtons(5) = btn_ReloadFile5
        RotationMenus(1) = FileRadialMenu
        RotationMenus(2) = SecondRadialMenu
        RotationMenus(3) = ThirdRadialMenu
        RotationMenus(4) = FourthRadialMenu
        RotationMenus(5) = FifthRadialMenu
        _zeroDegreeItems(1) = Item0Deg1
        _zeroDegreeItems(2) = Item0Deg2
        _zeroDegreeItems(3) = Item0Deg3
        _zeroDegreeItems(4) = Item0Deg4
        _zeroDegreeItems(5) = Item0Deg5
        _ninetyDegreeItems(1) = Item90Deg1
        _ninetyDegreeItems(2) = Item90Deg2
        _ninetyDegreeItems(3) = Item90Deg3
        _ninetyDegreeItems(4) = Item90Deg4
        _ninetyDegreeItems(5) = Item90Deg5
        _oneEightyDegreeItems(1) = Item180Deg1
        _oneEightyDegreeItems(2) = Item180Deg2
        _oneEightyDegreeItems(3) = Item180Deg3
        _oneEightyDegreeItems(4) = Item180Deg4
        _oneEightyDegreeItems(5) = Item180Deg5
        _twoSeventyDegreeItems(1) = Item270Deg1
        _twoSeventyDegreeItems(2) = Item270Deg2
        _twoSeventyDegreeItems(3) = Item270Deg3
        _twoSeventyDegreeItems(4) = Item270Deg4
        _twoSeventyDegreeItems(5) = Item270Deg5
        _highlightColors(1) = Drawing.Color.Orange
        _highlightColors(2) = Drawing.Color.Tomato
        _highlightColors(3) = Drawing.Color.MediumSeaGreen
        _highlightColors(4) = Drawing.Color.CornflowerBlue
        _highlightColors(5) = Drawing.Color.Silver

        ' The loop below runs after this call, so the per-slot label colors are assigned after the
        ' theme is applied.
        SettingsExport.SettingsFileWriter.ApplyTheme(Me)

        ' Slot 0 is skipped here because it has no color, rotation menu, replace or reload button.
        ' Its open button and label are cleared separately below.
        For i As Integer = 1 To 5
            FileNameLabels(i).BackColor = _highlightColors(i) 'Label koloru tła
            FileNameLabels(i).Text = ""
            SelectButtons(i).Checked = False
            ReplaceButtons(i).Checked = False
            ReloadButtons(i).Checked = False
            _fileNames(i) = "" 'Nazwa pliku
            ' Both the stored rotation and the menu symbol are zeroed, so each slot starts with no
            ' rotation.
            PageRotations(i) = 0
            RotationMenus(i).Symbol = 0
        Next
        btn_OpenFile0.Checked = False

        'Panele
        ButtonX_Wykonaj.Enabled = False
        GP_PDF.Enabled = True
        tlp_NakladanePDF.Enabled = False
        GP_RozmiarNettoStrony.Enabled = True
        GP_Powiekszenie.Enabled = True
        GP_PokazRozmiar.Enabled = True

        Viewer.Visible = False
        ' ToggleAnnotations handles Click, not CheckedChanged, so setting Checked here does not
        ' change Viewer.ShowAnnotations or the button text.
        RB_RegionNetto.Checked = True

        FileNameLabels(0).Text = ""
        lblHPDF.Text = ""
        lblVPDF.Text = ""

        Refresh()

    End Sub

    Sub RysujCropPDF()

    End Sub

    Private Sub ZoomToFitWidth(sender As Object, e As EventArgs) Handles btn_Szer.Click
        Viewer.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitToWidth
        ' Copies the zoom the viewer computed for the fit. If the value changes, ApplyZoomValue
        ' runs and writes the same number back to Viewer.Zoom.
        nud_Zoom.Value = CDec(Viewer.Zoom)
        Viewer.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.ScrollAndSelect
    End Sub

    Private Sub ZoomToFitHeight(sender As Object, e As EventArgs) Handles btn_Wys.Click
        Viewer.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitToHeight
        nud_Zoom.Value = CDec(Viewer.Zoom)
        Viewer.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.ScrollAndSelect
    End Sub

    Private Sub ApplyZoomValue(sender As Object, e As EventArgs) Handles nud_Zoom.ValueChanged
        ' Converts the spinner's Decimal to Double. For example, 75 in the spinner becomes
        ' Viewer.Zoom = 75.0.
        Viewer.Zoom = CDbl(nud_Zoom.Value)
    End Sub

    Private Sub ToggleAnnotations(sender As Object, e As EventArgs) Handles RB_RegionNetto.Click
        ' Runs after the click has already changed Checked. The caption therefore offers the
        ' opposite action: hide while annotations are shown, show while they are hidden.
        If RB_RegionNetto.Checked Then
            Viewer.ShowAnnotations = True
            RB_RegionNetto.Text = Messages.txtUkryj
        Else
            Viewer.ShowAnnotations = False
            RB_RegionNetto.Text = Messages.txtPokaz
        End If
    End Sub

    Private Sub HideAnnotations(sender As Object, e As EventArgs)
        Viewer.ShowAnnotations = False
    End Sub

    Private Sub SetZoom50Percent(sender As Object, e As EventArgs) Handles btn_50.Click
        ' The viewer zoom changes through ApplyZoomValue. If the spinner already reads 50, no
        ' event fires and nothing changes.
        nud_Zoom.Value = 50
    End Sub

    Private Sub SetZoom100Percent(sender As Object, e As EventArgs) Handles btn_100.Click
        nud_Zoom.Value = 100
    End Sub
End Class
End Namespace
