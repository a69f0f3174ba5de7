' Turns each line of a chosen text file into its own PDF page, with the prefix and suffix text
' boxes wrapped around it, and builds a one-page preview of the same layout from the test string.
' Both builders size the page from the margin controls, the font size and the measured text width,
' and share _selectedFont, _textColor, _backgroundColor and the background switch. PickColor swaps
' colour values with Form_Kolor through shared ImpositionHelper fields, then rebuilds _textColor
' for both builders. Showing or hiding the progress bar swaps the panel layout through
' UpdateProgressVisibility. Both builders call DoEvents and then check _cancelRequested, which
' they reset to False before starting.
Option Explicit On

Imports DevComponents.DotNetBar

Imports System.IO

Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF.Text

Namespace Impozycjoner
Partial Public Class Generator_Zmiennej_Tekstowej
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' The file is read twice: a first pass only counts lines so that the array and the progress
    ''' maximum can be sized before any page is built.
    ''' </summary>
    Private Sub BrowseAndGeneratePdf(sender As System.Object, e As System.EventArgs) Handles ButtonX_Wykonaj.Click
        ' Clearing CancelButton stops Esc from triggering ButtonX_Anuluj while pages are built;
        ' every exit path below sets it back.
        Me.CancelButton = Nothing
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            _inputFilePath = OpenFileDialog1.FileName
            FileOpen(1, _inputFilePath, OpenMode.Input)
            Dim lineCounter As Integer = 0
            Do While Not EOF(1)
                LineInput(1)
                lineCounter += 1
            Loop
            FileClose(1)
            _lineCount = lineCounter

            ' The output sits beside the input and takes its base name plus a looked-up ending.
            Dim outputPath As String = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(_inputFilePath), System.IO.Path.GetFileNameWithoutExtension(_inputFilePath) & Resources2.StringTable.LookupText(10686))
            ' Loops until the file can be created, and gives up only when FileLocked is set, which
            ' skips the whole generation.
            While Imposition.ImpositionHelper.CanCreateOutputFile(outputPath) = False
                If Imposition.ImpositionHelper.FileLocked = True Then
                    Exit While
                End If
            End While

            If Imposition.ImpositionHelper.FileLocked = False Then
                ' Making the bar visible fires UpdateProgressVisibility, which swaps in the
                ' progress panel and spinner.
                Me.ProgressBar_Postep.Visible = True
                Me.ProgressBar_Postep.Maximum = _lineCount
                _cancelRequested = False
                Cursor.Current = Cursors.WaitCursor
                Me.Refresh()
                Dim doc As New Document()
                Dim iCtr As Integer = 0

                FileOpen(1, _inputFilePath, OpenMode.Input)
                Dim lines() As String
                Dim line As String = ""
                ' ReDim gives indices 0 to _lineCount, one slot more than the loops use.
                ReDim lines(_lineCount)

                For iCtr = 0 To _lineCount - 1
                    ' A failed read is swallowed and leaves that slot Nothing; VB concatenation
                    ' then treats it as empty, so the page holds only the prefix and suffix.
                    Try
                        line = LineInput(1)
                        lines(iCtr) = line
                    Catch ex As Exception

                    End Try
                Next
                FileClose(1)

                For iCtr = 0 To _lineCount - 1
                    Application.DoEvents()
                    ' DoEvents lets input set _cancelRequested; when the dialog returns 1 the
                    ' method leaves before Draw, so no file is written and the built pages are
                    ' dropped.
                    If _cancelRequested = True Then
                        If SettingsExport.SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_dzialanie_modulu, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 1 Then
                            Me.ProgressBar_Postep.Visible = False
                            Me.ProgressBar_Postep.Value = 0
                            Me.ProgressBar_Postep.Text = ""
                            Me.Cursor = Cursors.Default
                            Me.CancelButton = ButtonX_Anuluj
                            Exit Sub
                        Else
                            ' Any other answer clears the flag and generation carries on with the
                            ' same line.
                            _cancelRequested = False
                        End If
                    End If

                    line = lines(iCtr)
                    line = Me.TextBox_TekstPRZED.Text & line & Me.TextBox_TekstPO.Text

                    ' The box starts at the left and top margins plus the shift values, is exactly
                    ' as wide as the measured text and as tall as the font size.
                    Dim myTextArea As New TextArea(line, Convert.ToSingle(Me.DI_OdstepPrzed.Value) + Convert.ToSingle(Me.NUP_PrzesuniecieH.Value), Convert.ToSingle(Me.DI_OdstepNad.Value) + Convert.ToSingle(Me.NUP_PrzesuniecieV.Value), _selectedFont.GetTextWidth(line, Convert.ToSingle(Me.NUP_FontRozmiar.Value)), Convert.ToSingle(Me.NUP_FontRozmiar.Value), _selectedFont, Convert.ToSingle(Me.NUP_FontRozmiar.Value), _textColor)

                    ' Page width is left margin + text width + right margin, height is top margin
                    ' + font size + bottom margin; for example 5 + 40 + 5 = 50 by 3 + 12 + 3 = 18.
                    _currentPage = New Page(Convert.ToSingle(Me.DI_OdstepPrzed.Value) + myTextArea.Width + Convert.ToSingle(Me.DI_OdstepPo.Value), Convert.ToSingle(Me.DI_OdstepNad.Value) + Convert.ToSingle(Me.NUP_FontRozmiar.Value) + Convert.ToSingle(Me.DI_OdstepPod.Value), 0)
                    If Me.SB_ZTlem.Value = True Then
                        ' The background rectangle goes in before the text so the text is drawn
                        ' over it.
                        _currentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(0, 0, _currentPage.Dimensions.Width, _currentPage.Dimensions.Height, 0, _backgroundColor))
                    End If
                    _currentPage.Elements.Add(myTextArea)

                    doc.Pages.Add(_currentPage)
                    Me.ProgressBar_Postep.Value = iCtr
                    Me.ProgressBar_Postep.Text = Messages.txtCzekaj_zapisywanie_pliku & Resources2.StringTable.LookupText(10574) & Messages.txtNr & Resources2.StringTable.LookupText(10574) & iCtr & Resources2.StringTable.LookupText(10580) & Messages.txtESC & Resources2.StringTable.LookupText(26946)
                    Me.Refresh()
                Next

                ' Shrinks the array to a single slot so the line strings are released before the
                ' document is written.
                ReDim lines(0)

                doc.Producer = My.Settings.docProducer
                doc.Creator = My.Settings.docCreator

                ' Each metadata field takes its Form_Opcje text box when it is not empty and falls
                ' back to the output path otherwise.
                If My.Forms.Form_Opcje.TextBoxX_Autor.Text <> "" Then
                    doc.Author = My.Forms.Form_Opcje.TextBoxX_Autor.Text
                Else
                    doc.Author = outputPath
                End If
                If My.Forms.Form_Opcje.TextBoxX_Tytul.Text <> "" Then
                    doc.Title = My.Forms.Form_Opcje.TextBoxX_Tytul.Text
                Else
                    doc.Title = outputPath
                End If
                If My.Forms.Form_Opcje.TextBoxX_Temat.Text <> "" Then
                    doc.Subject = My.Forms.Form_Opcje.TextBoxX_Temat.Text
                Else
                    doc.Subject = outputPath
                End If
                If My.Forms.Form_Opcje.TextBoxX_Keywords.Text <> "" Then
                    doc.Keywords = My.Forms.Form_Opcje.TextBoxX_Keywords.Text
                Else
                    doc.Keywords = outputPath
                End If

                doc.Draw(outputPath)

                Me.ProgressBar_Postep.Visible = False
                Me.ProgressBar_Postep.Text = ""
                Me.ProgressBar_Postep.Value = 0

                ' Opens the finished PDF and then its folder through their shell handlers, passing
                ' TopMost as a text argument.
                Process.Start(outputPath, CStr(Me.TopMost))
                Process.Start(System.IO.Path.GetDirectoryName(outputPath), CStr(Me.TopMost))

                Me.Cursor = Cursors.Default
                ' The form closes only when the close switch is on; otherwise it stays open for
                ' another run.
                If Me.SB_Zamknij.Value = True Then
                    Me.Close()
                End If
                Me.CancelButton = ButtonX_Anuluj
            End If
        End If
        Me.CancelButton = ButtonX_Anuluj
    End Sub

    ''' <summary>
    ''' Only visibility changes drive this: a visible bar hides ExP and fills the form with TLP and
    ''' a running CP, hidden restores the editing panel.
    ''' </summary>
    Private Sub UpdateProgressVisibility(sender As Object, e As EventArgs) Handles ProgressBar_Postep.VisibleChanged

        If Me.ProgressBar_Postep.Visible = True Then
            ExP.Visible = False
            Me.TLP.Visible = True
            Me.TLP.Dock = DockStyle.Fill

            Me.CP.Visible = True
            Me.CP.IsRunning = True
        Else
            ExP.Visible = True
            Me.TLP.Visible = False
            Me.TLP.Dock = DockStyle.None
            Me.CP.Visible = False
            Me.CP.IsRunning = False
        End If

    End Sub

    Public Sub Rysuj_Siatke_mm(ByVal MyPage As Page, ByVal H_strony As Single, ByVal V_strony As Single)

        Dim color As New CmykColor(0.0F, 0.0F, 0.0F, 0.3F)

        ' The counter is the shared ImpositionHelper.PageIndexA field, so it keeps its last value
        ' after the loops.
        For Imposition.ImpositionHelper.PageIndexA = 0 To H_strony Step 1
            MyPage.Elements.Add(New Line(Imposition.ImpositionHelper.PageIndexA, 0, Imposition.ImpositionHelper.PageIndexA, V_strony, 0.05F, color))
        Next
        For Imposition.ImpositionHelper.PageIndexA = 0 To V_strony Step 1
            MyPage.Elements.Add(New Line(0, Imposition.ImpositionHelper.PageIndexA, H_strony, Imposition.ImpositionHelper.PageIndexA, 0.05F, color))
        Next

    End Sub

    ''' <summary>
    ''' _isActive guards against re-entry, so a call made while a build is running, for example
    ''' through DoEvents, returns at once; it is cleared on every exit.
    ''' </summary>
    Private Sub BuildPreview()
        If _isActive = False Then
            _isActive = True
            If _fontsLoaded Then
                ' The viewer is closed first so the temporary file it shows can be overwritten.
                Me.PdfDocument1.Close()
                If _selectedFont Is Nothing Then
                    SettingsExport.SettingsFileWriter.ShowMessageDialog(Messages.txtWskaz_font, Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "i"c)
                    _isActive = False
                    Exit Sub
                End If
                ' The preview is written to a fixed temporary file under BasePath and reloaded
                ' into PdfDocument1 afterwards.
                Dim Plik_Tymczasowy As String = SettingsExport.SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(66182)
                While Imposition.ImpositionHelper.CanCreateOutputFile(Plik_Tymczasowy) = False
                    If Imposition.ImpositionHelper.FileLocked = True Then
                        Exit While
                    End If
                End While
                If Imposition.ImpositionHelper.FileLocked = True Then
                    _isActive = False
                    Exit Sub
                End If

                ' The bar is never made visible here, so the editing panel stays in place during a
                ' preview.
                Me.ProgressBar_Postep.Maximum = 1
                _cancelRequested = False
                Cursor.Current = Cursors.WaitCursor
                Me.Refresh()
                Dim doc As New Document()

                Application.DoEvents()
                If _cancelRequested = True Then
                    If SettingsExport.SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_dzialanie_modulu, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 1 Then
                        Me.ProgressBar_Postep.Value = 0
                        ProgressBar_Postep.Text = ""
                        Me.ProgressBar_Postep.Visible = False
                        _isActive = False
                        Exit Sub
                    Else
                        _cancelRequested = False
                    End If
                End If

                ' Three looked-up substrings in the test string are replaced with the same
                ' looked-up text, and the result is written back into the box.
                Me.txtCiagTestowy.Text = Me.txtCiagTestowy.Text.Replace(Resources2.StringTable.LookupText(17058), Resources2.StringTable.LookupText(10574))
                Me.txtCiagTestowy.Text = Me.txtCiagTestowy.Text.Replace(Resources2.StringTable.LookupText(63488), Resources2.StringTable.LookupText(10574))
                Me.txtCiagTestowy.Text = Me.txtCiagTestowy.Text.Replace(Resources2.StringTable.LookupText(63494), Resources2.StringTable.LookupText(10574))

                Dim sCT As String = Me.txtCiagTestowy.Text
                ' An empty test string falls back to a default looked-up text so the page always
                ' has something to measure.
                If sCT = "" Then
                    sCT = Resources2.StringTable.LookupText(10604)
                End If

                sCT = Me.TextBox_TekstPRZED.Text & sCT & Me.TextBox_TekstPO.Text

                ' Layout matches the generated pages exactly, so the preview shows the real page
                ' size.
                Dim myTextArea As New TextArea(sCT, Convert.ToSingle(Me.DI_OdstepPrzed.Value) + Convert.ToSingle(Me.NUP_PrzesuniecieH.Value), Convert.ToSingle(Me.DI_OdstepNad.Value) + Convert.ToSingle(Me.NUP_PrzesuniecieV.Value), _selectedFont.GetTextWidth(sCT, Convert.ToSingle(Me.NUP_FontRozmiar.Value)), Convert.ToSingle(Me.NUP_FontRozmiar.Value), _selectedFont, Convert.ToSingle(Me.NUP_FontRozmiar.Value), _textColor)

                _currentPage = New Page(Convert.ToSingle(Me.DI_OdstepPrzed.Value) + myTextArea.Width + Convert.ToSingle(Me.DI_OdstepPo.Value), Convert.ToSingle(Me.DI_OdstepNad.Value) + Convert.ToSingle(Me.NUP_FontRozmiar.Value) + Convert.ToSingle(Me.DI_OdstepPod.Value), 0)
                If Me.SB_ZTlem.Value = True Then
                    _currentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(0, 0, _currentPage.Dimensions.Width, _currentPage.Dimensions.Height, 0, _backgroundColor))
                End If
                ' Without a background the page is filled with a 1 by 1 checkerboard: cells where
                ' x + y is even use _cmykForeground, odd ones _cmykBackground. A 50 by 18 page
                ' adds 51 × 19 = 969 rectangles.
                If Me.SB_ZTlem.Value = False Then
                    Dim x As Integer = 0
                    Dim y As Integer = 0
                    For x = 0 To _currentPage.Dimensions.Width
                        For y = 0 To _currentPage.Dimensions.Height
                            If y Mod 2 = 0 Then
                                If x Mod 2 = 0 Then
                                    _currentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(x, y, 1, 1, 0, _cmykForeground))
                                End If
                                If x Mod 2 = 1 Then
                                    _currentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(x, y, 1, 1, 0, _cmykBackground))
                                End If
                            End If
                            If y Mod 2 = 1 Then
                                If x Mod 2 = 0 Then
                                    _currentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(x, y, 1, 1, 0, _cmykBackground))
                                End If
                                If x Mod 2 = 1 Then
                                    _currentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(x, y, 1, 1, 0, _cmykForeground))
                                End If
                            End If
                        Next
                    Next
                End If
                ' The text is added after the pattern so it draws on top.
                _currentPage.Elements.Add(myTextArea)

                ' The grid is added last so it lies over the text; only the preview gets it.
                If Me.btn_SIATKA.Checked = True Then
                    Rysuj_Siatke_mm(_currentPage, _currentPage.Dimensions.Width, _currentPage.Dimensions.Height)
                End If

                doc.Pages.Add(_currentPage)
                doc.Draw(Plik_Tymczasowy)

                Me.PdfDocument1.Load(Plik_Tymczasowy)
                Me.ProgressBar_Postep.Text = ""
                Me.ProgressBar_Postep.Value = 0
                Me.Cursor = Cursors.Default

            End If
            _isActive = False

        End If
    End Sub

    ''' <summary>
    ''' Clearing the prefix rebuilds the preview at once; the suffix handler below works the same
    ''' way.
    ''' </summary>
    Private Sub ClearPrefixText(sender As System.Object, e As System.EventArgs) Handles TextBox_TekstPRZED.ButtonCustom2Click
        Me.TextBox_TekstPRZED.Text = ""
        BuildPreview()
    End Sub

    Private Sub ClearSuffixText(sender As System.Object, e As System.EventArgs) Handles TextBox_TekstPO.ButtonCustom2Click
        Me.TextBox_TekstPO.Text = ""
        BuildPreview()
    End Sub

    Private Sub PickColor(sender As System.Object, e As System.EventArgs) Handles ButtonX_KolorTXT.Click

        ' Form_Kolor exchanges its values through these shared fields. They are loaded before the
        ' dialog and read back only on OK. _yellowValue is the third CMYK component.
        Imposition.ImpositionHelper.ScanCountA = _cyanValue
        Imposition.ImpositionHelper.ScanCountC = _magentaValue
        Imposition.ImpositionHelper.ScanCountD = _yellowValue
        Imposition.ImpositionHelper.ScanCountB = _blackValue

        Imposition.ImpositionHelper.ScanEnabled = _textIsSpot
        Imposition.ImpositionHelper.ScanLabel = _textSpotName
        Imposition.ImpositionHelper.ScanByteCode = _textSpotTint

        My.Forms.Form_Kolor.ShowDialog()

        If My.Forms.Form_Kolor.DialogResult = Windows.Forms.DialogResult.OK Then

            ' Values are read back only on OK; on cancel the old values stay.
            _cyanValue = Imposition.ImpositionHelper.ScanCountA
            _magentaValue = Imposition.ImpositionHelper.ScanCountC
            _yellowValue = Imposition.ImpositionHelper.ScanCountD
            _blackValue = Imposition.ImpositionHelper.ScanCountB

            _textIsSpot = Imposition.ImpositionHelper.ScanEnabled
            _textSpotName = Imposition.ImpositionHelper.ScanLabel
            _textSpotTint = Imposition.ImpositionHelper.ScanByteCode

            ' The button label shows either the four CMYK percentages or the spot name with its
            ' tint.
            If _textIsSpot = False Then
                ButtonX_KolorTXT.Text = Messages.txtKolor & Resources2.StringTable.LookupText(10440) & _cyanValue & Resources2.StringTable.LookupText(10450) & _magentaValue & Resources2.StringTable.LookupText(10462) & _yellowValue & Resources2.StringTable.LookupText(10474) & _blackValue
            End If

            If _textIsSpot = True Then
                ButtonX_KolorTXT.Text = Messages.txtKolor & Resources2.StringTable.LookupText(10486) & _textSpotName & Resources2.StringTable.LookupText(10580) & Messages.txtOdcien & Resources2.StringTable.LookupText(10486) & _textSpotTint & Resources2.StringTable.LookupText(17152)
            End If

        End If

        ' This runs whatever the dialog result, so _textColor is always rebuilt from the current
        ' values. Percentages become fractions, so 100, 0, 0, 20 gives CmykColor(1, 0, 0, 0.2).
        If _textIsSpot = False Then
            _textColor = New CmykColor(_cyanValue / 100, _magentaValue / 100, _yellowValue / 100, _blackValue / 100)
        End If

        If _textIsSpot = True Then

            Dim myShade As New CmykColor(_cyanValue / 100, _magentaValue / 100, _yellowValue / 100, _blackValue / 100)
            Dim MySpotColor As New SpotColorInk(_textSpotName, myShade)
            ' Tint is _textSpotTint / 100, so 50 gives a half-strength spot. The CMYK shade is the
            ' ink's alternate colour.
            _textColor = New SpotColor(_textSpotTint / 100, MySpotColor)

            ' One looked-up spot name is mapped to the shared registration ink instead of a new
            ' ink built from the CMYK values.
            If _textSpotName = Resources2.StringTable.LookupText(16958) Then
                _textColor = New SpotColor(_textSpotTint / 100, Imposition.ImpositionHelper.RegistrationSpotInk)
            End If

            ' Other spot names are recorded in ResourceMap with their four CMYK values joined by a
            ' looked-up separator; removing the name first lets Add replace an earlier entry for
            ' the same ink.
            If Not _textSpotName = Resources2.StringTable.LookupText(16958) Then
                SettingsExport.SettingsFileWriter.ResourceMap.Remove(_textSpotName)
                SettingsExport.SettingsFileWriter.ResourceMap.Add(_textSpotName, _cyanValue & Resources2.StringTable.LookupText(16998) & _magentaValue & Resources2.StringTable.LookupText(16998) & _yellowValue & Resources2.StringTable.LookupText(16998) & _blackValue)
            End If

        End If

        BuildPreview()
    End Sub

    ''' <summary>
    ''' The background colour button is shown only while the background is on, and the preview is
    ''' rebuilt so it switches between the background and the checkerboard.
    ''' </summary>
    Private Sub SB_ZTlem_ValueChanged(sender As System.Object, e As System.EventArgs) Handles SB_ZTlem.ValueChanged
        Me.ButtonX_KolorTlo.Visible = SB_ZTlem.Value
        BuildPreview()
    End Sub

End Class
End Namespace
