' Holds the handlers of the plotter-marks form, which draw a millimetre grid on a PDF page and
' keep the controls, preview and saved settings in step. Opening a file sets the crop size and
' `_gridEnabled`, and that flag gates the orientation swap and the side-margin slider. Most
' handlers end by calling `Narysuj_podglad`, so any change to markers, margins, grid or
' orientation redraws the preview. Loop counters and the hand-off to the colour dialog live in
' shared `ImpositionHelper` fields. Their values are therefore overwritten by every call that uses
' them.
Imports Imposition
Imports SettingsExport

Namespace Impozycjoner
Partial Public Class Dodatkowe_Ploterownica
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Shade percentage of the named marker colour. It is set only from the colour dialog, saved as
    ''' the seventh settings field and shown on the colour button. As a Byte it holds 0 to 255.
    ''' </summary>
    Private _shadePercent As Byte
#Region "Siatka prostokatna w mm"
    ''' <summary>
    ''' Draws vertical and horizontal lines one millimetre apart across a page of H_strony by
    ''' V_strony mm. The factor 2.8346456692913384 is 72/25.4, which turns millimetres into PDF
    ''' points. Lines at every 5 mm and every 10 mm are drawn again over the thin ones with widths
    ''' 0.3 and 0.6. For a 297 mm side that gives 298 thin, 60 medium and 30 thick lines.
    ''' </summary>
    Sub Rysuj_Siatke_mm(ByVal MyPage As ceTe.DynamicPDF.Page, ByVal H_strony As Single, ByVal V_strony As Single)
        ' The same grey is used for all three line weights, so only the width tells them apart.
        Dim Kolor_perelk As Single = 0.3 'Kolor siatki w %
        Dim LineColor As New ceTe.DynamicPDF.CmykColor(0, 0, 0, Kolor_perelk)
        'x
        For ImpositionHelper.PageIndexA = 0 To CInt(H_strony)
            ' CInt rounds to the nearest whole number, so for a side of 210.6 mm the last line
            ' falls at 211 mm, just past the edge.
            MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(ImpositionHelper.PageIndexA * 2.8346456692913384, 0, ImpositionHelper.PageIndexA * 2.8346456692913384, V_strony * 2.8346456692913384, 0.1, LineColor))
        Next
        For ImpositionHelper.PageIndexA = 0 To CInt(H_strony) Step 5
            MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(ImpositionHelper.PageIndexA * 2.8346456692913384, 0, ImpositionHelper.PageIndexA * 2.8346456692913384, V_strony * 2.8346456692913384, 0.3, LineColor))
        Next
        For ImpositionHelper.PageIndexA = 0 To CInt(H_strony) Step 10
            MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(ImpositionHelper.PageIndexA * 2.8346456692913384, 0, ImpositionHelper.PageIndexA * 2.8346456692913384, V_strony * 2.8346456692913384, 0.6, LineColor))
        Next
        'y
        For ImpositionHelper.PageIndexA = 0 To CInt(V_strony)
            MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, ImpositionHelper.PageIndexA * 2.8346456692913384, H_strony * 2.8346456692913384, ImpositionHelper.PageIndexA * 2.8346456692913384, 0.1, LineColor))
        Next
        For ImpositionHelper.PageIndexA = 0 To CInt(V_strony) Step 5
            MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, ImpositionHelper.PageIndexA * 2.8346456692913384, H_strony * 2.8346456692913384, ImpositionHelper.PageIndexA * 2.8346456692913384, 0.3, LineColor))
        Next
        For ImpositionHelper.PageIndexA = 0 To CInt(V_strony) Step 10
            MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, ImpositionHelper.PageIndexA * 2.8346456692913384, H_strony * 2.8346456692913384, ImpositionHelper.PageIndexA * 2.8346456692913384, 0.6, LineColor))
        Next
    End Sub
#End Region
    ''' <summary>
    ''' Swaps the crop width and height and flips the orientation flag. It does nothing until a file
    ''' has been opened successfully. The label gets a different suffix text for each orientation.
    ''' </summary>
    Private Sub SwapOrientation(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ZmianaRozmiaru.Click
        If _gridEnabled = True Then
            Dim temp As Single = _cropWidth
            _cropWidth = _cropHeight
            _cropHeight = temp
            _isLandscape = Not _isLandscape
            If _isLandscape = False Then GP_RozmiarNettoStrony.Text = Messages.txtAktualnyRozmiar & CStr(_cropWidth) & Messages.txtPrzez_pionowy & CStr(_cropHeight) & " " & Messages.txtNieGetUntouch
            If _isLandscape = True Then GP_RozmiarNettoStrony.Text = Messages.txtAktualnyRozmiar & CStr(_cropWidth) & Messages.txtPrzez_pionowy & CStr(_cropHeight) & " " & Messages.txtNieDoTable
            Narysuj_podglad()
        End If
    End Sub

    ''' <summary>
    ''' The knife-width field is usable only while the KN switch is on. The long intermediate
    ''' markers switch shares this handler just to trigger the redraw.
    ''' </summary>
    Private Sub OnMarkerSwitchChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sb_KN.ValueChanged, sb_MarkeryPosrednieDlugie.ValueChanged
        nud_SzerKN.Enabled = sb_KN.Value
        Narysuj_podglad()
    End Sub
    Private Sub OnGridSwitchChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sb_siatkaMM.ValueChanged
        Narysuj_podglad()
    End Sub

    ''' <summary>
    ''' Makes the five marker buttons behave like one radio group. The clicked button is found by
    ''' comparing its Name with `_markerButtonNames`, whose order must match `_markerButtons` index
    ''' for index.
    ''' </summary>
    Private Sub OnMarkerModeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_MarkerB.Click, btn_MarkerD.Click, btn_MarkerA.Click, btn_MarkerC.Click, btn_MarkerE.Click
        ' The flag stays false while checks and minimums change and is set again just before the
        ' single redraw at the end.
        _initialized = False
        _markerButtons(0).Checked = False
        _markerButtons(1).Checked = False
        _markerButtons(2).Checked = False
        _markerButtons(3).Checked = False
        _markerButtons(4).Checked = False
        For ImpositionHelper.PageIndexA = 0 To 4
            If sender.Name.ToString = _markerButtonNames(ImpositionHelper.PageIndexA).ToString Then
                _markerButtons(ImpositionHelper.PageIndexA).Checked = True
                _markerButtons(ImpositionHelper.PageIndexA).HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
            Else
                _markerButtons(ImpositionHelper.PageIndexA).Checked = False
                _markerButtons(ImpositionHelper.PageIndexA).HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.None
            End If
        Next
        ' Marker D is the only type that disables the marker-count panel.
        If btn_MarkerA.Checked Or btn_MarkerB.Checked Or btn_MarkerC.Checked Or btn_MarkerE.Checked Then
            tlp_LiczbaMarkerow.Enabled = True
        Else
            tlp_LiczbaMarkerow.Enabled = False
        End If
        ' Marker type B needs each margin to be at least half the marker thickness, rounded up. A
        ' thickness of 3 gives a minimum of 2. Raising a NumericUpDown minimum above its current
        ' value also pulls the value up to it.
        If btn_MarkerB.Checked = True Then
            nud_MarginesCzolowy.Minimum = Math.Ceiling(nud_GruboscMarkera.Value / 2)
            nud_MarginesLP.Minimum = Math.Ceiling(nud_GruboscMarkera.Value / 2)
            nud_MarginesTylny.Minimum = Math.Ceiling(nud_GruboscMarkera.Value / 2)
        Else
            nud_MarginesCzolowy.Minimum = 0
            nud_MarginesLP.Minimum = 0
            nud_MarginesTylny.Minimum = 0
        End If
        _initialized = True
        Narysuj_podglad()
    End Sub
    ''' <summary>
    ''' Writes the settings file as three lines: a header text, the major and minor version joined
    ''' by ';', and one line of space-separated values.
    ''' </summary>
    Private Sub SaveSettings(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        Dim pathStr As String = SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(47004)
        Dim SW As System.IO.StreamWriter = Nothing
        Try
            SW = New System.IO.StreamWriter(pathStr)
            Cursor.Current = Cursors.WaitCursor
            SW.WriteLine(Resources2.StringTable.LookupText(46980))
            SW.WriteLine("1 version=" & CStr(My.Application.Info.Version.Major) & ";" & CStr(My.Application.Info.Version.Minor))
            Dim linia As String = ""
            ' The line has 22 fields split by " ". They are colour mode, cyan, black, green,
            ' alpha, colour name, shade %, marker type, length, thickness, LM top, LM bottom,
            ' front, back and LP margin, MM X, MM Y, pages, KN, 270, long markers and KN width.
            linia = CStr(_useShadeColor) & " " & CStr(_colorCyan) & " " & CStr(_colorBlack) & " " & CStr(_colorMagenta) & " " & CStr(_colorYellow) & " " & _markerColorName.Replace(Resources2.StringTable.LookupText(10574), Resources2.StringTable.LookupText(17196)) & " " & CStr(_shadePercent)
            Dim Marker_TYP As String = ""
            ' If more than one button is checked, the last code wins. With none checked the
            ' field is empty.
            If btn_MarkerA.Checked = True Then Marker_TYP = Resources2.StringTable.LookupText(47044)
            If btn_MarkerB.Checked = True Then Marker_TYP = Resources2.StringTable.LookupText(17220)
            If btn_MarkerC.Checked = True Then Marker_TYP = Resources2.StringTable.LookupText(17146)
            If btn_MarkerD.Checked = True Then Marker_TYP = Resources2.StringTable.LookupText(47050)
            If btn_MarkerE.Checked = True Then Marker_TYP = Resources2.StringTable.LookupText(47056)
            ' Thickness and the side margin are written with the invariant culture, so 0.5 stays
            ' "0.5". The other numbers go through CStr and follow the current culture.
            linia = linia & " " & Marker_TYP & " " & CStr(nud_DlugoscMarkera.Value) & " " & nud_GruboscMarkera.Value.ToString(Globalization.CultureInfo.InvariantCulture) & " " & CStr(nud_LMTop.Value) & " " & CStr(nud_LMBottom.Value) & " " & CStr(nud_MarginesCzolowy.Value) & " " & CStr(nud_MarginesTylny.Value) & " " & nud_MarginesLP.Value.ToString(Globalization.CultureInfo.InvariantCulture) & " " & CStr(nud_MM_X.Value) & " " & CStr(nud_MM_Y.Value)
            ' Page selection is written as the codes the load compares for all, even and odd.
            If btn_All.Checked = True Then Marker_TYP = Resources2.StringTable.LookupText(47044)
            If btn_Even.Checked = True Then Marker_TYP = Resources2.StringTable.LookupText(47056)
            If btn_Odd.Checked = True Then Marker_TYP = Resources2.StringTable.LookupText(47062)
            linia = linia & " " & Marker_TYP & " " & CStr(sb_KN.Value) & " " & CStr(sb_270.Value) & " " & CStr(sb_MarkeryPosrednieDlugie.Value) & " " & CStr(nud_SzerKN.Value)
            SW.WriteLine(linia)
            SW.Close()
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            ' The writer is closed only if it was created, since the constructor itself may have
            ' thrown.
            If SW IsNot Nothing Then SW.Close()
            SettingsFileWriter.ShowMessageDialog(Messages.txtNie_mozna_zapisac_ustawien_do_pliku & vbCrLf, Messages.txtKomunikat, "OK", "", "", "!"c)
        End Try
    End Sub
    ''' <summary>
    ''' Hands the current colour to the colour dialog through shared fields. The fields map A to
    ''' cyan, C to magenta, D to yellow and B to black. The fields are read back only on OK, so
    ''' cancelling keeps the form's colour.
    ''' </summary>
    Private Sub PickColor(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_KolorMarkera.Click
        ImpositionHelper.ScanCountA = _colorCyan
        ImpositionHelper.ScanCountC = _colorMagenta
        ImpositionHelper.ScanCountD = _colorYellow
        ImpositionHelper.ScanCountB = _colorBlack
        ImpositionHelper.ScanEnabled = _useShadeColor
        ImpositionHelper.ScanLabel = _markerColorName
        ImpositionHelper.ScanByteCode = _shadePercent
        My.Forms.Form_Kolor.ShowDialog()
        If My.Forms.Form_Kolor.DialogResult = DialogResult.OK Then
            _colorCyan = ImpositionHelper.ScanCountA
            _colorMagenta = ImpositionHelper.ScanCountC
            _colorYellow = ImpositionHelper.ScanCountD
            _colorBlack = ImpositionHelper.ScanCountB
            _useShadeColor = ImpositionHelper.ScanEnabled
            _markerColorName = ImpositionHelper.ScanLabel
            _shadePercent = ImpositionHelper.ScanByteCode
            ' The button shows either the four CMYK values or the colour name with its shade
            ' percentage, depending on the colour mode.
            If _useShadeColor = False Then btn_KolorMarkera.Text = Messages.txtKolor & " " & _colorCyan & "," & _colorMagenta & "," & _colorYellow & "," & _colorBlack
            If _useShadeColor = True Then btn_KolorMarkera.Text = Messages.txtKolor & " " & _markerColorName & " - " & Messages.txtOdcien & " " & _shadePercent & "%"
        End If
    End Sub
    ''' <summary>
    ''' Keeps exactly the clicked one of the three page-selection buttons checked, matching by Name
    ''' against `_oddEvenButtonNames`.
    ''' </summary>
    Private Sub SyncPageSelectors(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Odd.Click, btn_Even.Click, btn_All.Click
        For ImpositionHelper.PageIndexA = 0 To 2
            If sender.Name.ToString = _oddEvenButtonNames(ImpositionHelper.PageIndexA).ToString Then
                _oddEvenButtons(ImpositionHelper.PageIndexA).Checked = True
            Else
                _oddEvenButtons(ImpositionHelper.PageIndexA).Checked = False
            End If
        Next
    End Sub
    ''' <summary>
    ''' A non-empty result from `ProcessInputFile` counts as success. Only then are the crop size,
    ''' page range, preview and execute button set up. A cancelled dialog or a failed load clears
    ''' `_gridEnabled`.
    ''' </summary>
    Private Sub OpenFile(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX_Otworz.Click
        If OpenFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            _filePath = OpenFileDialog1.FileName
            nud_Filepage.Value = 1
            If ImpositionHelper.ProcessInputFile(_filePath, CInt(nud_Filepage.Value), False) <> "" Then
                ButtonX_Otworz.Text = SettingsFileWriter.ShortenMiddle(IO.Path.GetFileName(_filePath), 28)
                ' The reported size is multiplied by 0.35278 (25.4/72) to go from points to
                ' millimetres and rounded to one decimal. For example, 595 gives 209.9.
                _cropWidth = Math.Round(Math.Abs(ImpositionHelper.ImageWidthMm) * 0.35278, 1)
                _cropHeight = Math.Round(Math.Abs(ImpositionHelper.ImageHeightMm) * 0.35278, 1)
                _isLandscape = False
                GP_RozmiarNettoStrony.Text = Messages.txtAktualnyRozmiar & _cropWidth & Messages.txtPrzez_pionowy & _cropHeight & " " & Messages.txtNieGetUntouch
                ' The page spinner is bounded to 1 through the page count before being reset to 1.
                nud_Filepage.Maximum = ImpositionHelper.PageCountText
                nud_Filepage.Minimum = 1
                nud_Filepage.Value = 1
                nud_Filepage.Enabled = True
                Viewer.Visible = False
                _gridEnabled = True
                _initialized = True
                Narysuj_podglad()
                ButtonX_Wykonaj.Enabled = True
            Else
                _gridEnabled = False
            End If
        Else
            _gridEnabled = False
        End If
    End Sub
    ''' <summary>
    ''' The slider runs from the base vertical size to 500 above it and starts at the current crop
    ''' height. Without a loaded file it is disabled.
    ''' </summary>
    Private Sub OnSliderPopupOpen(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.PopupOpenEventArgs) Handles MenuPK_Margines_LP.PopupOpen
        If _gridEnabled = True Then
            SliderItem3.Enabled = True
            SliderItem3.Minimum = CInt(_baseVerticalSize)
            SliderItem3.Maximum = SliderItem3.Minimum + 500
            SliderItem3.Value = CInt(_cropY)
            SliderItem3.Text = Messages.txtPloterownicaRozmiarPionowy & ";" & _baseVerticalSize & Messages.txtPrzez_pionowy_w_mm & CStr(_cropY)
        Else
            SliderItem3.Enabled = False
        End If
    End Sub
    Private Sub UpdateSideMargin(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuPK_Margines_LP.PopupClose
        ' The extra height chosen on the slider is split evenly between both sides, but never
        ' below the margin's minimum. With a base of 300 and a slider value of 321, the margin
        ' becomes 10.5.
        nud_MarginesLP.Value = Math.Max(nud_MarginesLP.Minimum, CDec((SliderItem3.Value - _baseVerticalSize) / 2))

    End Sub
    ''' <summary>
    ''' Keeps the slider caption showing the live value while it is dragged, in the same format used
    ''' when the popup opens.
    ''' </summary>
    Private Sub UpdateSliderText(ByVal sender As Object, ByVal e As System.EventArgs) Handles SliderItem3.ValueChanged
        SliderItem3.Text = Messages.txtPloterownicaRozmiarPionowy & ";" & _baseVerticalSize & Messages.txtPrzez_pionowy_w_mm & CStr(SliderItem3.Value)
    End Sub
End Class
End Namespace
