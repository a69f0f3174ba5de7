' Event handlers of the Dodatkowe_Oczkowator2 form: they load an input file, keep option controls
' consistent with each other, and call Narysuj_podglad(False) after nearly every setting change.
' LoadPdfFile drives the main path. It turns the chosen file into a PDF path through
' ImpositionHelper.ProcessInputFile when needed, passes it to PDFImage and processes the result
' again, then uses the helper's image size and page count as limits for the offset and page
' controls. The three colour buttons share one hand-off: seven fields are copied into
' ImpositionHelper's Scan* properties, Form_Kolor is shown, and the properties are copied back
' only on OK. The _isFileLoaded flag is shared across handlers and decides whether page changes
' redraw.
Imports System.IO

Namespace Impozycjoner
Partial Public Class Dodatkowe_Oczkowator2
    Inherits DevComponents.DotNetBar.Office2007Form


#Region "Przycisk otwórz plik, jeśli wybrany to obrazem PDF"
    Private Sub LoadPdfFile(sender As System.Object, e As System.EventArgs) Handles ButtonX_Otworz.Click

        ' The current cut values are kept in locals because both controls are zeroed during
        ' loading and restored at the end, once _isFileLoaded is True again; the Decimal values
        ' are narrowed to Integer on the way.
        Dim _PionMm As Integer = nud_CiecPZ.Value
        Dim _PoziomMm As Integer = nud_CiecPI.Value

        ' On cancel the only change is that _isFileLoaded is cleared, so page changes stop
        ' redrawing until another file loads.
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.Cursor = Cursors.WaitCursor

            _currentFilePath = OpenFileDialog1.FileName

            ' Only a .pdf extension, in any letter case because of ToLower, is used as is; any
            ' other file goes through ProcessInputFile with 1 and False, and its return value
            ' replaces the path.
            If IO.Path.GetExtension(_currentFilePath).ToLower <> ".pdf" Then
                _currentFilePath = Imposition.ImpositionHelper.ProcessInputFile(OpenFileDialog1.FileName, 1, False)
            End If

            ' An empty path from ProcessInputFile ends the load here, with the cursor restored.
            If _currentFilePath = "" Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' PDFImage's result becomes _lastSavedPath, which is what the second ProcessInputFile
            ' call below works on; the helper's size and page count are read only after that call.
            _lastSavedPath = PDFImage(_currentFilePath)
            ' _isFileLoaded is cleared before nud_Filepage is reset so that RedrawIfFileLoaded
            ' skips drawing while the new file is only half set up.
            _isFileLoaded = False
            _isAutoFit = False
            nud_Filepage.Value = 1

            ' A non-empty return counts as success; an empty one leaves _isFileLoaded False and
            ' ButtonX_Wykonaj's state as it was.
            If Imposition.ImpositionHelper.ProcessInputFile(_lastSavedPath, 1, False) <> "" Then

                ' With both cut values at zero, the two checks below take their Else branches and
                ' tlp_KorektaPZ and tlp_KorektaPI end up disabled; the saved values go back into
                ' these controls further down.
                nud_CiecPZ.Value = 0
                nud_CiecPI.Value = 0

                If nud_CiecPZ.Value > 0 Then
                    tlp_KorektaPZ.Enabled = True
                Else
                    tlp_KorektaPZ.Enabled = False
                End If

                If nud_CiecPI.Value > 0 Then
                    tlp_KorektaPI.Enabled = True
                Else
                    tlp_KorektaPI.Enabled = False
                End If

                nud_NrKorektyPZ.Value = 1
                nud_NrKorektyPI.Value = 1

                nud_KLewa.Minimum = 0
                nud_KGora.Minimum = 0

                ' Minimum and Maximum are set before the Value of 0 is assigned, so the offsets
                ' are bounded by the image size in millimetres; for a 210 × 297 mm image,
                ' nud_KLewa runs 0 to 210 and nud_KGora 0 to 297.
                nud_KLewa.Maximum = CDec(Imposition.ImpositionHelper.ImageWidthMm)
                nud_KGora.Maximum = CDec(Imposition.ImpositionHelper.ImageHeightMm)

                nud_KLewa.Value = 0
                nud_KGora.Value = 0

                ' The button shows _currentFilePath, the user's file or the path ProcessInputFile
                ' returned for it, passed through ShortenMiddle with 28, not _lastSavedPath.
                ButtonX_Otworz.Text = SettingsExport.SettingsFileWriter.ShortenMiddle(_currentFilePath, 28)
                ' The page picker is capped at the helper's PageTotal, read after the file was
                ' processed.
                nud_Filepage.Maximum = CDec(Imposition.ImpositionHelper.PageTotal)

                _eyeWidth = Imposition.ImpositionHelper.ImageWidthMm
                _eyeHeight = Imposition.ImpositionHelper.ImageHeightMm

                ' Both flags are True before the saved cut values are restored, so from here on
                ' nud_Filepage changes redraw through RedrawIfFileLoaded.
                _isFileLoaded = True
                _isAutoFit = False
                _isAutoFit = True
                _isFileLoaded = True

                nud_CiecPZ.Value = _PionMm
                nud_CiecPI.Value = _PoziomMm

                ' The preview is drawn first, then btn_Szer's Click handlers run through
                ' PerformClick, and only then is ButtonX_Wykonaj enabled.
                Narysuj_podglad(False)
                btn_Szer.PerformClick()
                ButtonX_Wykonaj.Enabled = True
                Me.Cursor = Cursors.Default
            Else
                _isFileLoaded = False
                Me.Cursor = Cursors.Default
            End If

        Else
            _isFileLoaded = False
        End If
    End Sub

    ''' <summary>
    ''' Leaves _isAutoFit True; because the flag is set just before the test, Narysuj_podglad(False)
    ''' is called on every run.
    ''' </summary>
    Private Sub RefreshPreviewOnToggle(sender As System.Object, e As System.EventArgs)
        _isAutoFit = False
        _isAutoFit = True
        If _isAutoFit Then
            Narysuj_podglad(False)
        End If
    End Sub
#End Region

#Region "ZMiana grubości / średnicy markerów"
    ''' <summary>
    ''' Marker thickness and diameter changes call Narysuj_podglad(False) with no _isFileLoaded
    ''' guard, so they draw even when no file is loaded.
    ''' </summary>
    Private Sub RedrawOnThicknessChange(sender As Object, e As EventArgs) Handles nud_GruboscMarkera.ValueChanged
        Narysuj_podglad(False)
    End Sub

    Private Sub RedrawOnDiameterChange(sender As Object, e As EventArgs) Handles nud_SrednicaMarkera.ValueChanged
        Narysuj_podglad(False)
    End Sub
#End Region

#Region "Przyciski wyboru koloru markera"

    ''' <summary>
    ''' Seven frame fields go out through ImpositionHelper's Scan* properties and come back from
    ''' them only when Form_Kolor closes with OK; on any other result the fields and the button text
    ''' keep their values, but the preview is drawn either way.
    ''' </summary>
    Private Sub EditFrameColor(sender As System.Object, e As System.EventArgs) Handles btn_KolorRamki.Click
        Imposition.ImpositionHelper.ScanCountA = _currentPage
        Imposition.ImpositionHelper.ScanCountC = _columnOffset
        Imposition.ImpositionHelper.ScanCountD = _bottomMargin
        Imposition.ImpositionHelper.ScanCountB = _frameBlack
        Imposition.ImpositionHelper.ScanEnabled = _isFramed
        Imposition.ImpositionHelper.ScanLabel = _frameColorName
        Imposition.ImpositionHelper.ScanByteCode = _frameShade

        ' ShowDialog blocks until the form closes; its DialogResult is read from the form
        ' afterwards.
        Form_Kolor.ShowDialog()

        If Form_Kolor.DialogResult = Windows.Forms.DialogResult.OK Then
            _currentPage = Imposition.ImpositionHelper.ScanCountA
            _columnOffset = Imposition.ImpositionHelper.ScanCountC
            _bottomMargin = Imposition.ImpositionHelper.ScanCountD
            _frameBlack = Imposition.ImpositionHelper.ScanCountB
            _isFramed = Imposition.ImpositionHelper.ScanEnabled
            _frameColorName = Imposition.ImpositionHelper.ScanLabel
            _frameShade = Imposition.ImpositionHelper.ScanByteCode

            ' ScanEnabled False selects the text built from the four numeric fields joined by
            ' string-table texts 10440, 10450, 10462 and 10474; True selects the name-and-shade
            ' text ending with text 17152.
            If _isFramed = False Then
                btn_KolorRamki.Text = Messages.txtKolor & Resources2.StringTable.LookupText(10440) & _currentPage & Resources2.StringTable.LookupText(10450) & _columnOffset & Resources2.StringTable.LookupText(10462) & _bottomMargin & Resources2.StringTable.LookupText(10474) & _frameBlack
            Else
                btn_KolorRamki.Text = Messages.txtKolor & ": " & _frameColorName & ", " & Messages.txtOdcien & ": " & _frameShade & Resources2.StringTable.LookupText(17152)
            End If
        End If


        Narysuj_podglad(False)
    End Sub
#End Region

#Region "Ustawnienie odstępu dodanego"
    ''' <summary>
    ''' Runs for either bleed control, and _leftPadding is their sum: for example, 3 + 2 = 5 enables
    ''' both on-frame eyelet radios, while 0 + 0 = 0 forces the user-position mode.
    ''' </summary>
    Private Sub OnSpadValueChanged(sender As System.Object, e As System.EventArgs) Handles nud_SpadDodany.ValueChanged, nud_SpadPlik.ValueChanged
        _isAutoFit = False

        _leftPadding = nud_SpadPlik.Value + nud_SpadDodany.Value

        ' With a zero total, rb_OczkaUser is checked before the frame radios are disabled; if it
        ' was not already checked, that runs OnUserEyeletChecked, which enables
        ' tlp_OdsuniecieOczka and calls Narysuj_podglad while _isAutoFit is still False.
        If _leftPadding = 0 Then
            rb_OczkaUser.Checked = True
            rb_OczkaNaRamceFront.Enabled = False
            rb_OczkaNaRamceBack.Enabled = False
        Else
            rb_OczkaNaRamceFront.Enabled = True
            rb_OczkaNaRamceBack.Enabled = True
        End If

        _isAutoFit = True

        Narysuj_podglad(False)
    End Sub
#End Region

#Region "Zmiana prostokąta zaznaczonego do wydruku"

    ''' <summary>
    ''' LabelX9 turns red while nud_Bottom and nud_Top differ and otherwise takes LabelX11's colour;
    ''' the preview is drawn in both cases.
    ''' </summary>
    Private Sub UpdateBottomTopLabelColor(sender As System.Object, e As System.EventArgs) Handles nud_Bottom.ValueChanged
        If nud_Bottom.Value <> nud_Top.Value Then
            LabelX9.ForeColor = Color.Red
        Else
            LabelX9.ForeColor = LabelX11.ForeColor
        End If
        Narysuj_podglad(False)
    End Sub

    ''' <summary>
    ''' Copying Left into Right raises nud_Right.ValueChanged when the value actually changes, so
    ''' UpdateRightLeftLabelColor runs and draws inside this method before the draw at the end.
    ''' After the copy both values are equal, so the check below gives LabelX14 LabelX17's colour.
    ''' </summary>
    Private Sub SyncRightToLeft(sender As System.Object, e As System.EventArgs) Handles nud_Left.ValueChanged
        _isAutoFit = False
        nud_Right.Value = nud_Left.Value
        _isAutoFit = True
        If nud_Right.Value <> nud_Left.Value Then
            LabelX14.ForeColor = Color.Red
        Else
            LabelX14.ForeColor = LabelX17.ForeColor
        End If
        Narysuj_podglad(False)
    End Sub

    ''' <summary>
    ''' Runs when nud_Right is edited directly or copied from nud_Left; LabelX14 is red while right
    ''' and left differ.
    ''' </summary>
    Private Sub UpdateRightLeftLabelColor(sender As System.Object, e As System.EventArgs) Handles nud_Right.ValueChanged
        If nud_Right.Value <> nud_Left.Value Then
            LabelX14.ForeColor = Color.Red
        Else
            LabelX14.ForeColor = LabelX17.ForeColor
        End If
        Narysuj_podglad(False)
    End Sub

#End Region

#Region "Zmienne do wybranie koloru oczek"
    ''' <summary>
    ''' This is the same hand-off as EditFrameColor, applied to the eyelet fields. The
    ''' field-to-property pairing must match in both directions, or after OK a value would land in a
    ''' different field.
    ''' </summary>
    Private Sub EditEyeletColor(sender As System.Object, e As System.EventArgs) Handles btn_KolorOczko.Click
        Imposition.ImpositionHelper.ScanCountA = _eyeletCyan
        Imposition.ImpositionHelper.ScanCountC = _columnCount
        Imposition.ImpositionHelper.ScanCountD = _eyeletYellow
        Imposition.ImpositionHelper.ScanCountB = _endPage
        Imposition.ImpositionHelper.ScanEnabled = _isDoubleEye
        Imposition.ImpositionHelper.ScanLabel = _eyeletColorName
        Imposition.ImpositionHelper.ScanByteCode = _cornerRadius

        Form_Kolor.ShowDialog()

        If Form_Kolor.DialogResult = Windows.Forms.DialogResult.OK Then
            _eyeletCyan = Imposition.ImpositionHelper.ScanCountA
            _columnCount = Imposition.ImpositionHelper.ScanCountC
            _eyeletYellow = Imposition.ImpositionHelper.ScanCountD
            _endPage = Imposition.ImpositionHelper.ScanCountB
            _isDoubleEye = Imposition.ImpositionHelper.ScanEnabled
            _eyeletColorName = Imposition.ImpositionHelper.ScanLabel
            _cornerRadius = Imposition.ImpositionHelper.ScanByteCode

            ' _isDoubleEye False selects the four-number text; True selects the name-and-shade
            ' text.
            If _isDoubleEye = False Then
                btn_KolorOczko.Text = Messages.txtOczko & Resources2.StringTable.LookupText(10440) & _eyeletCyan & Resources2.StringTable.LookupText(10450) & _columnCount & Resources2.StringTable.LookupText(10462) & _eyeletYellow & Resources2.StringTable.LookupText(10474) & _endPage
            Else
                btn_KolorOczko.Text = Messages.txtOczko & ": " & _eyeletColorName & ", " & Messages.txtOdcien & ": " & _cornerRadius & Resources2.StringTable.LookupText(17152)
            End If
        End If

        Narysuj_podglad(False)
    End Sub
#End Region

#Region "Zmienne do wymgienienia kształtowanego oczka"
    ''' <summary>
    ''' This is the same hand-off again, for the contour fields; _isBackOnly takes the ScanEnabled
    ''' slot and decides which button text is built.
    ''' </summary>
    Private Sub EditContourColor(sender As System.Object, e As System.EventArgs) Handles btn_KolorKontur.Click
        Imposition.ImpositionHelper.ScanCountA = _backRows
        Imposition.ImpositionHelper.ScanCountC = _backOffsetX
        Imposition.ImpositionHelper.ScanCountD = _backOffsetY
        Imposition.ImpositionHelper.ScanCountB = _backColumns
        Imposition.ImpositionHelper.ScanEnabled = _isBackOnly
        Imposition.ImpositionHelper.ScanLabel = _contourColorName
        Imposition.ImpositionHelper.ScanByteCode = _contourShade

        Form_Kolor.ShowDialog()

        If Form_Kolor.DialogResult = Windows.Forms.DialogResult.OK Then
            _backRows = Imposition.ImpositionHelper.ScanCountA
            _backOffsetX = Imposition.ImpositionHelper.ScanCountC
            _backOffsetY = Imposition.ImpositionHelper.ScanCountD
            _backColumns = Imposition.ImpositionHelper.ScanCountB
            _isBackOnly = Imposition.ImpositionHelper.ScanEnabled
            _contourColorName = Imposition.ImpositionHelper.ScanLabel
            _contourShade = Imposition.ImpositionHelper.ScanByteCode

            If _isBackOnly = False Then
                btn_KolorKontur.Text = Messages.txtKontur & Resources2.StringTable.LookupText(10440) & _backRows & Resources2.StringTable.LookupText(10450) & _backOffsetX & Resources2.StringTable.LookupText(10462) & _backOffsetY & Resources2.StringTable.LookupText(10474) & _backColumns
            Else
                btn_KolorKontur.Text = Messages.txtKontur & ": " & _contourColorName & ", " & Messages.txtOdcien & ": " & _contourShade & Resources2.StringTable.LookupText(17152)
            End If
        End If

        Narysuj_podglad(False)
    End Sub
#End Region

#Region "Zmiana grubości ramki netto oraz brutto"

    Private Sub RedrawOnNetFrameChange(sender As System.Object, e As System.EventArgs) Handles sb_RamkaNetto.ValueChanged
        Narysuj_podglad(False)
    End Sub

    Private Sub RedrawOnGrossFrameChange(sender As System.Object, e As System.EventArgs) Handles sb_RamkaBrutto.ValueChanged
        Narysuj_podglad(False)
    End Sub

#End Region

#Region "Zmiana położenia oczek na ramce"

    ''' <summary>
    ''' CheckedChanged fires for both the radio being checked and the one being unchecked. The guard
    ''' makes a switch between radios draw once, from the newly checked one.
    ''' </summary>
    Private Sub RedrawOnFrontSideChecked(sender As System.Object, e As System.EventArgs) Handles rb_OczkaNaRamceFront.CheckedChanged
        If rb_OczkaNaRamceFront.Checked Then
            Narysuj_podglad(False)
        End If
    End Sub

    Private Sub RedrawOnBackSideChecked(sender As System.Object, e As System.EventArgs) Handles rb_OczkaNaRamceBack.CheckedChanged
        If rb_OczkaNaRamceBack.Checked Then
            Narysuj_podglad(False)
        End If
    End Sub

    ''' <summary>
    ''' The offset panel is enabled exactly while the user-position radio is checked, but drawing
    ''' happens only when it becomes checked.
    ''' </summary>
    Private Sub OnUserEyeletChecked(sender As System.Object, e As System.EventArgs) Handles rb_OczkaUser.CheckedChanged
        tlp_OdsuniecieOczka.Enabled = rb_OczkaUser.Checked
        If rb_OczkaUser.Checked Then
            Narysuj_podglad(False)
        End If

    End Sub

    Private Sub RedrawOnOffsetChange(sender As System.Object, e As System.EventArgs) Handles nud_Odsuniecie.ValueChanged
        Narysuj_podglad(False)
    End Sub

#End Region

#Region "Włączanie oraz wyłączanie prostokąta do zaznaczania "
    ''' <summary>
    ''' sb_KolorOczka.Value directly enables btn_KolorOczko, so the eyelet colour can be edited only
    ''' while the switch is on.
    ''' </summary>
    Private Sub OnEyeletColorToggled(sender As Object, e As EventArgs) Handles sb_KolorOczka.ValueChanged
        btn_KolorOczko.Enabled = sb_KolorOczka.Value
        Narysuj_podglad(False)
    End Sub
#End Region

#Region "Zmiana strony na pliku PDF"
    ''' <summary>
    ''' Page changes redraw only after a completed load, which also stops the reset of nud_Filepage
    ''' to 1 inside LoadPdfFile from drawing.
    ''' </summary>
    Private Sub RedrawIfFileLoaded(sender As Object, e As EventArgs) Handles nud_Filepage.ValueChanged
        If _isFileLoaded Then
            Narysuj_podglad(False)
        End If
    End Sub
#End Region

#Region "Expand panele"
    ''' <summary>
    ''' Expanding panel 1 collapses panels 2 to 5. Each collapse raises that panel's own
    ''' ExpandedChanged handler, which takes its Else branch and sets its title font back to
    ''' Regular. The four handlers below follow the same pattern.
    ''' </summary>
    Private Sub OnPanel1ExpandedChanged(sender As Object, e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ExpandablePanel1.ExpandedChanged
        If ExpandablePanel1.Expanded Then
            ExpandablePanel2.Expanded = False
            ExpandablePanel3.Expanded = False
            ExpandablePanel4.Expanded = False
            ExpandablePanel5.Expanded = False
        End If

        ' The expanded panel's title gets bold 9-point Tahoma and a collapsed one gets regular; a
        ' new Font object is created on every change.
        If ExpandablePanel1.Expanded Then
            ExpandablePanel1.TitleStyle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Else
            ExpandablePanel1.TitleStyle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        End If
    End Sub

    Private Sub OnPanel2ExpandedChanged(sender As Object, e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ExpandablePanel2.ExpandedChanged
        If ExpandablePanel2.Expanded Then
            ExpandablePanel1.Expanded = False
            ExpandablePanel3.Expanded = False
            ExpandablePanel4.Expanded = False
            ExpandablePanel5.Expanded = False
        End If

        If ExpandablePanel2.Expanded Then
            ExpandablePanel2.TitleStyle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Else
            ExpandablePanel2.TitleStyle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        End If
    End Sub

    Private Sub OnPanel3ExpandedChanged(sender As Object, e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ExpandablePanel3.ExpandedChanged
        If ExpandablePanel3.Expanded Then
            ExpandablePanel1.Expanded = False
            ExpandablePanel2.Expanded = False
            ExpandablePanel4.Expanded = False
            ExpandablePanel5.Expanded = False
        End If

        If ExpandablePanel3.Expanded Then
            ExpandablePanel3.TitleStyle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Else
            ExpandablePanel3.TitleStyle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        End If
    End Sub

    Private Sub OnPanel4ExpandedChanged(sender As Object, e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ExpandablePanel4.ExpandedChanged
        If ExpandablePanel4.Expanded Then
            ExpandablePanel1.Expanded = False
            ExpandablePanel2.Expanded = False
            ExpandablePanel3.Expanded = False
            ExpandablePanel5.Expanded = False
        End If

        If ExpandablePanel4.Expanded Then
            ExpandablePanel4.TitleStyle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Else
            ExpandablePanel4.TitleStyle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        End If
    End Sub

    Private Sub OnPanel5ExpandedChanged(sender As Object, e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ExpandablePanel5.ExpandedChanged
        If ExpandablePanel5.Expanded Then
            ExpandablePanel1.Expanded = False
            ExpandablePanel2.Expanded = False
            ExpandablePanel3.Expanded = False
            ExpandablePanel4.Expanded = False
        End If

        If ExpandablePanel5.Expanded Then
            ExpandablePanel5.TitleStyle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Else
            ExpandablePanel5.TitleStyle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        End If
    End Sub
#End Region

#Region "Pisanie w programie"

    Private Sub RedrawOnEyeletChange(sender As Object, e As EventArgs)
        Narysuj_podglad(False)
    End Sub

    Private Sub RedrawOnDescriptionChange(sender As Object, e As EventArgs)
        Narysuj_podglad(False)
    End Sub

    ''' <summary>
    ''' tb_Opis accepts input only while sb_OpisWlasny is on.
    ''' </summary>
    Private Sub OnCustomDescriptionToggled(sender As Object, e As EventArgs) Handles sb_OpisWlasny.ValueChanged
        tb_Opis.Enabled = sb_OpisWlasny.Value
        Narysuj_podglad(False)
    End Sub

    Private Sub RedrawOnFontSizeChange(sender As Object, e As EventArgs) Handles nud_StopienPisma.ValueChanged
        Narysuj_podglad(False)
    End Sub

    ''' <summary>
    ''' Handling LostFocus rather than each keystroke means the preview is drawn once when the user
    ''' leaves tb_Opis, and only in custom-description mode.
    ''' </summary>
    Private Sub RedrawIfCustomDescription(sender As Object, e As EventArgs) Handles tb_Opis.LostFocus
        If sb_OpisWlasny.Value Then
            Narysuj_podglad(False)
        End If
    End Sub

    Private Sub RedrawOnStrokeChange(sender As Object, e As EventArgs) Handles sb_Bold.ValueChanged
        Narysuj_podglad(False)
    End Sub

#End Region

#Region "Pokazywanie na środku oczka znacznika na ramce"
    Private Sub RedrawOnCentreMarkChange(sender As Object, e As EventArgs) Handles sb_SrodekOczka.ValueChanged
        Narysuj_podglad(False)
    End Sub
#End Region

    ''' <summary>
    ''' Adds one eyelet to the given DynamicPDF page as a Circle centred on (x, y) with radius r.
    ''' kolor_kontur, kolor_oczko and kontur are passed to the Circle in that order.
    ''' </summary>
    Public Sub Rysuj_Oczko(ByVal x As Single, ByVal y As Single, ByVal r As Single, ByVal kolor_kontur As ceTe.DynamicPDF.Color, ByVal kolor_oczko As ceTe.DynamicPDF.Color, ByVal kontur As Single, ByVal Page As ceTe.DynamicPDF.Page)
        Page.Elements.Add(New ceTe.DynamicPDF.PageElements.Circle(x, y, r, kolor_kontur, kolor_oczko, kontur))

        ' The two tests add a horizontal line and then a vertical one, each one diameter long,
        ' centred on (x, y) and drawn with width kontur in kolor_kontur. For example, x=100, y=50,
        ' r=5 gives lines from (95,50) to (105,50) and from (100,45) to (100,55).
        If sb_SrodekOczka.Value Then
            Page.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(x - r, y, x + r, y, kontur, kolor_kontur))
        End If

        If sb_SrodekOczka.Value Then
            Page.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(x, y - r, x, y + r, kontur, kolor_kontur))
        End If
    End Sub

#Region "Odstęp pomiędzy oczkami"
    ''' <summary>
    ''' Changes to the spacing between eyelet centres only trigger Narysuj_podglad(False), with no
    ''' file-loaded guard.
    ''' </summary>
    Private Sub RedrawOnSpacingChange(sender As System.Object, e As System.EventArgs) Handles nud_OdstepSrodkow.ValueChanged
        Narysuj_podglad(False)
    End Sub

#End Region

End Class
End Namespace
