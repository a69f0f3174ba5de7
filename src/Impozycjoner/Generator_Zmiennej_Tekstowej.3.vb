' Handles the events of a form that previews variable text in a PDF viewer and writes a numeric
' sequence to a text file. Most edits to text, font, offsets, spacing or grid end in BuildPreview,
' which rebuilds the preview from the form's current fields. The background colour passes to and
' from the Form_Kolor dialog only through shared fields on ImpositionHelper, so they are loaded
' before the dialog opens and read back after it closes with OK. Zoom buttons also turn off pan
' mode so the toggle button and the viewer stay in step.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.Text

Imports System.Windows.Forms
Imports System.IO
Imports O2S.Components.PDFView4NET

Namespace Impozycjoner
Partial Public Class Generator_Zmiennej_Tekstowej
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Rebuilds _backgroundColor and calls BuildPreview even when the dialog is cancelled, because
    ''' the steps from the colour build onward sit outside the OK check; on cancel the colour is
    ''' simply rebuilt from the unchanged fields.
    ''' </summary>
    Private Sub OnChooseColorClick(sender As Object, e As EventArgs) Handles ButtonX_KolorTlo.Click
        Imposition.ImpositionHelper.ScanCountA = _backgroundCyan
        Imposition.ImpositionHelper.ScanCountC = _backgroundMagenta
        Imposition.ImpositionHelper.ScanCountD = _backgroundYellow
        Imposition.ImpositionHelper.ScanCountB = _backgroundBlack
        Imposition.ImpositionHelper.ScanEnabled = _backgroundIsSpot
        Imposition.ImpositionHelper.ScanLabel = _backgroundSpotName
        Imposition.ImpositionHelper.ScanByteCode = _backgroundSpotTint
        ' The dialog receives no arguments; it sees the current colour only through the shared
        ' helper fields set above.
        Form_Kolor.ShowDialog()
        If Form_Kolor.DialogResult = Windows.Forms.DialogResult.OK Then
            _backgroundCyan = Imposition.ImpositionHelper.ScanCountA
            _backgroundMagenta = Imposition.ImpositionHelper.ScanCountC
            _backgroundYellow = Imposition.ImpositionHelper.ScanCountD
            _backgroundBlack = Imposition.ImpositionHelper.ScanCountB
            _backgroundIsSpot = Imposition.ImpositionHelper.ScanEnabled
            _backgroundSpotName = Imposition.ImpositionHelper.ScanLabel
            _backgroundSpotTint = Imposition.ImpositionHelper.ScanByteCode
            ' The caption shows either the four CMYK numbers or the spot name and tint, matching
            ' whichever mode the dialog returned.
            If _backgroundIsSpot = False Then
                ButtonX_KolorTlo.Text = Messages.txtKolor + "CMYK" + _backgroundCyan.ToString + "," + _backgroundMagenta.ToString + "," + _backgroundYellow.ToString + "," + _backgroundBlack.ToString
            End If
            If _backgroundIsSpot Then
                ButtonX_KolorTlo.Text = Messages.txtKolor + "CMS: " + _backgroundSpotName + "" + Messages.txtOdcien + "CMS: " + _backgroundSpotTint.ToString + ")"

            End If
        End If
        ' VB's "/" divides as floating point, so percentages become fractions: cyan 40 gives 0.4
        ' rather than 0.
        If _backgroundIsSpot = False Then _backgroundColor = New CmykColor(_backgroundCyan / 100, _backgroundMagenta / 100, _backgroundYellow / 100, _backgroundBlack / 100)
        ' When _backgroundIsSpot is True the background is a spot colour. The CMYK values only give
        ' the ink its alternate colour, and the tint is scaled the same way, so 40 becomes 0.40.
        If _backgroundIsSpot Then
            Dim TempColor As New CmykColor(_backgroundCyan / 100, _backgroundMagenta / 100, _backgroundYellow / 100, _backgroundBlack / 100)
            Dim spotInk1 As New SpotColorInk(_backgroundSpotName, TempColor)
            _backgroundColor = New SpotColor(_backgroundSpotTint / 100, spotInk1)
            ' A spot named "BLACK" uses the helper's RegistrationSpotInk instead of the ink built
            ' just above, so in that case spotInk1 is discarded.
            If _backgroundSpotName = "BLACK" Then
                _backgroundColor = New SpotColor(_backgroundSpotTint / 100, Imposition.ImpositionHelper.RegistrationSpotInk)

            End If
            If _backgroundSpotName <> "BLACK" Then
                ' Removing before adding keeps one entry per spot name, so choosing the same name
                ' again replaces its stored CMYK string, for example "0,  100,  0,  0".
                SettingsExport.SettingsFileWriter.ResourceMap.Remove(_backgroundSpotName)
                SettingsExport.SettingsFileWriter.ResourceMap.Add(_backgroundSpotName, _backgroundCyan.ToString & ",  " & _backgroundMagenta.ToString & ",  " & _backgroundYellow.ToString & ",  " & _backgroundBlack.ToString)
            End If

        End If
        BuildPreview()
    End Sub


#Region "Wczytanie i Zapis do pliku TXT"


    ''' <summary>
    ''' Counts the lines of the chosen file and stores the count in _lineCount, enabling
    ''' ButtonX_Wykonaj.
    ''' </summary>
    Private Sub OnBrowseInputClick(sender As System.Object, e As System.EventArgs)

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            _inputFilePath = OpenFileDialog1.FileName
            ' The legacy file API uses fixed file number 1, which must be closed again before any
            ' other code opens that number.
            FileOpen(1, _inputFilePath, OpenMode.Input)
            Dim licznik As Integer = 0

            Do While Not EOF(1)
                Dim Odczyt As String = LineInput(1)
                licznik += 1
            Loop
            FileClose(1)
            _lineCount = licznik
            ButtonX_Wykonaj.Enabled = True
        Else
            ' A cancelled dialog clears the path but leaves _lineCount and the button's enabled
            ' state as they were.
            _inputFilePath = ""
        End If

    End Sub


#End Region


    Private Sub OnFormatToggled(sender As System.Object, e As System.EventArgs) Handles sb_Format.ValueChanged
        ' The padding settings can only be edited while the format switch is on.
        tlp_Format.Enabled = sb_Format.Value

    End Sub


    Private Sub OnSaveSequenceClick(sender As System.Object, e As System.EventArgs) Handles ButtonX1.Click
        If SaveFileDialog2.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Only the first character of the pad text is used, so "0x" becomes "0".
            If Len(TextBox2.Text) > 1 Then TextBox2.Text = Strings.Left(TextBox2.Text, 1)
            Dim licznik As Integer = 0
            Dim tmp As String = ""
            Dim SavePath As String = SaveFileDialog2.FileName
            ' Repeats the helper's check until the file can be created, leaving early only when
            ' FileLocked is set; in that case the method returns without writing.
            While Not Imposition.ImpositionHelper.CanCreateOutputFile(SavePath)
                If Imposition.ImpositionHelper.FileLocked Then
                    Exit While
                End If
            End While
            If Imposition.ImpositionHelper.FileLocked Then Exit Sub
            _cancelRequested = False
            Try
                Cursor.Current = Cursors.WaitCursor
                Dim plik As New StreamWriter(SavePath)
                Dim wartosc = 0
                ' The two ranges are exclusive: equal start and end are handled here as a single
                ' value, and the reverse case below.
                If nud_OD.Value <= nud_DO.Value Then
                    ' Counts upward by the step: from 1 to 10 with step 3 it writes 1, 4, 7, 10.
                    For wartosc = CType(nud_OD.Value, Integer) To CType(nud_DO.Value, Integer) Step CType(nud_SKOK.Value, Integer)
                        If sb_Format.Value Then
                            ' Len(CStr(Val(...))) is the printed length of the number, including a
                            ' minus sign for negatives.
                            If CType(Len(CStr(Val(wartosc))), Decimal) < nud_CyfrWNumerze.Value Then
                                tmp = ""
                                ' The shortfall sets how many pad characters go in front: 7 with 3
                                ' digits and pad "0" gives "007".
                                Dim illo = CType(nud_CyfrWNumerze.Value - CType(Len(CStr(Val(wartosc))), Decimal), Integer)
                                For licznik = 1 To illo
                                    tmp = tmp + TextBox2.Text
                                Next
                                tmp = tmp + wartosc.ToString
                                plik.WriteLine(tmp)
                            Else
                                plik.WriteLine(wartosc)
                            End If

                        Else
                            plik.WriteLine(wartosc)
                        End If
                    Next
                End If


                If nud_OD.Value > nud_DO.Value Then
                    ' Descending runs negate the step: from 10 to 1 with step 4 it writes 10, 6,
                    ' 2.
                    For wartosc = CType(nud_OD.Value, Integer) To CType(nud_DO.Value, Integer) Step CType(-nud_SKOK.Value, Integer)
                        If sb_Format.Value Then
                            If CType(Len(CStr(Val(wartosc))), Decimal) < nud_CyfrWNumerze.Value Then
                                tmp = ""
                                Dim illo = CType(nud_CyfrWNumerze.Value - CType(Len(CStr(Val(wartosc))), Decimal), Integer)
                                For licznik = 1 To illo
                                    tmp = tmp + TextBox2.Text
                                Next
                                tmp = tmp + wartosc.ToString
                                plik.WriteLine(tmp)
                            Else
                                plik.WriteLine(wartosc)
                            End If

                        Else
                            plik.WriteLine(wartosc)
                        End If
                    Next
                End If
                plik.Close()
                ' Opens the finished file with the program the shell associates with its type.
                Process.Start(SavePath, Me.TopMost)
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                ' Any exception in the block, including one from opening the file afterwards,
                ' shows the cannot-create-file message.
                SettingsExport.SettingsFileWriter.ShowMessageDialog(Messages.txtNie_mozna_utworzyc_pliku & vbNewLine & SavePath, Messages.txtKomunikat, Messages.Error_, "", "", "!"c)
                Cursor.Current = Cursors.Default
            End Try

        End If
    End Sub


    Private Sub OnSaveTextSettingClick(sender As System.Object, e As System.EventArgs) Handles ButtonX_Zapisz.Click
        ' Stores the sample text in the GeneratorTXT user setting and saves it at once, so it
        ' persists across sessions.
        My.Settings.GeneratorTXT = txtCiagTestowy.Text
        My.Settings.Save()
    End Sub

    Private Sub OnClearTextClick(sender As System.Object, e As System.EventArgs) Handles txtCiagTestowy.ButtonCustom2Click
        txtCiagTestowy.Text = ""
        BuildPreview()
    End Sub

    Private Sub OnFontSelectionChanged(sender As System.Object, e As System.EventArgs) Handles cb_NameFont.SelectedIndexChanged
        ' Selection changes made before _fontsLoaded is set are ignored; after that, _fontFiles
        ' maps the shown name to the font file path.
        If _fontsLoaded Then
            _selectedFontPath = _fontFiles.Item(cb_NameFont.Text)
            _selectedFont = New OpenTypeFont(_fontFiles.Item(cb_NameFont.Text))
            ' Embedding is switched on for every font picked here.
            _selectedFont.Embed = True
            BuildPreview()
        End If
    End Sub


    Private Sub OnPreviewPaint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles tlp_ZoomViewer.Paint

    End Sub

    Private Sub OnRulerPaint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs)

    End Sub

    Private Sub OnViewerMouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs)
    End Sub

    Private Sub OnZoomFitHeightClick(sender As System.Object, e As System.EventArgs) Handles btn_ViewerWysokosc.Click
        btn_WorkMode.Checked = False
        ' Returning to no work mode with the default cursor undoes pan mode, matching the
        ' unchecked toggle.
        Viewer2.WorkMode = UserInteractiveWorkMode.None
        Viewer2.Cursor = Cursors.Default
        Viewer2.ZoomMode = PDFZoomMode.FitHeight
    End Sub

    Private Sub OnZoomFitWidthClick(sender As System.Object, e As System.EventArgs) Handles btn_ViewerSzerokosc.Click
        btn_WorkMode.Checked = False
        Viewer2.WorkMode = UserInteractiveWorkMode.None
        Viewer2.Cursor = Cursors.Default
        Viewer2.ZoomMode = PDFZoomMode.FitWidth
    End Sub


    Private Sub OnZoomFitPageClick(sender As System.Object, e As System.EventArgs) Handles btn_ViewerFit.Click
        btn_WorkMode.Checked = False
        Viewer2.WorkMode = UserInteractiveWorkMode.None
        Viewer2.Cursor = Cursors.Default
        Viewer2.ZoomMode = PDFZoomMode.FitPage
        ' After fitting the page, the zoom is reduced by 2 more.
        Viewer2.Zoom = Viewer2.Zoom - 2
    End Sub

    Private Sub OnZoomActualSizeClick(sender As System.Object, e As System.EventArgs) Handles btn_Zoom100.Click
        btn_WorkMode.Checked = False
        Viewer2.WorkMode = UserInteractiveWorkMode.None
        Viewer2.Cursor = Cursors.Default
        Viewer2.Zoom = 100
    End Sub

    Private Sub OnZoomInClick(sender As System.Object, e As System.EventArgs) Handles btn_Zoom200.Click
        btn_WorkMode.Checked = False
        Viewer2.WorkMode = UserInteractiveWorkMode.None
        Viewer2.Cursor = Cursors.Default
        ' Each press adds 30 to the current zoom, with no upper bound checked here.
        Viewer2.Zoom = Viewer2.Zoom + 30
    End Sub

    Private Sub OnZoomOutClick(sender As System.Object, e As System.EventArgs) Handles btn_Zoom500.Click
        btn_WorkMode.Checked = False
        Viewer2.WorkMode = UserInteractiveWorkMode.None
        Viewer2.Cursor = Cursors.Default
        ' Zooms out only while above 30, so 45 becomes 15 but 30 stays, and the zoom never drops
        ' to zero or below through this button.
        If Viewer2.Zoom > 30 Then Viewer2.Zoom = Viewer2.Zoom - 30
    End Sub

    Private Sub OnWorkModeToggled(sender As System.Object, e As System.EventArgs) Handles btn_WorkMode.Click
        ' Pan mode uses the hand cursor; leaving it restores the default cursor and no work mode.
        If btn_WorkMode.Checked Then
            Viewer2.WorkMode = UserInteractiveWorkMode.Pan
            Viewer2.Cursor = Cursors.Hand
        Else
            Viewer2.WorkMode = UserInteractiveWorkMode.None
            Viewer2.Cursor = Cursors.Default
        End If
    End Sub


    ''' <summary>
    ''' Offsets, the four spacing values and font size all share this handler, so changing any one
    ''' of them rebuilds the preview.
    ''' </summary>
    Private Sub OnLayoutValueChanged(sender As System.Object, e As System.EventArgs) Handles NUP_PrzesuniecieH.ValueChanged, NUP_PrzesuniecieV.ValueChanged, DI_OdstepPrzed.ValueChanged, DI_OdstepNad.ValueChanged, DI_OdstepPo.ValueChanged, DI_OdstepPod.ValueChanged, NUP_FontRozmiar.ValueChanged
        BuildPreview()
    End Sub


    Private Sub OnSampleTextChanged(sender As System.Object, e As System.EventArgs) Handles txtCiagTestowy.TextChanged
        BuildPreview()
    End Sub

    Private Sub OnPrefixTextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox_TekstPRZED.TextChanged
        BuildPreview()
    End Sub

    Private Sub OnSuffixTextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox_TekstPO.TextChanged
        BuildPreview()
    End Sub

    Private Sub OnGridClick(sender As System.Object, e As System.EventArgs) Handles btn_SIATKA.Click
        BuildPreview()
    End Sub


    Private Sub OnProgressBarClick(sender As System.Object, e As System.EventArgs) Handles ProgressBar_Postep.Click

    End Sub

    Private Sub OnPanelClick(sender As System.Object, e As System.EventArgs) Handles ExP.Click

    End Sub

    Private Sub OnExpandedChanged(sender As System.Object, e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ExP.ExpandedChanged
        ' Expanding the panel moves focus to the sequence start field.
        If ExP.Expanded Then nud_OD.Focus()
    End Sub

    Private Sub OnGroupPanelClick(sender As System.Object, e As System.EventArgs) Handles GroupPanel7.Click

    End Sub
End Class
End Namespace
