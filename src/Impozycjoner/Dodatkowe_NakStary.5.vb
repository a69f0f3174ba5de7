' Builds a single test PDF sheet from up to ten input slots, each with a file, a page range and a
' placement, and keeps the form's controls in step with those slots. UpdateControlStates works out
' the page count shown in lblIloscStron and which slot is CurrentPage; most event handlers simply
' rerun it. GeneratePages reads that count and CurrentPage, lays the slots' pages onto SourcePage,
' optionally adds a millimetre grid, then writes the file and opens it. TryReadPageGeometry
' reports sizes through shared ImpositionHelper fields, so those fields must be copied right after
' each call, before the next read replaces them.
Imports System.IO
Imports Imposition
Imports SettingsExport

Namespace Impozycjoner
Partial Public Class Dodatkowe_NakStary
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Draws a grey grid, one line per step of the loop counter, with the counter times 72/25.4
    ''' giving the position in PDF points (10 becomes 28.35 pt). Every 5th line is drawn again at
    ''' width 0.3 and every 10th at 0.6, so those lines get thicker by overprinting. The counter is
    ''' the shared ImpositionHelper.PageIndexA, so each call overwrites that value.
    ''' </summary>
    Sub Rysuj_Siatke_mm(ByVal MyPage As ceTe.DynamicPDF.Page, ByVal H_strony As Single, ByVal V_strony As Single)
        Dim GreyColor As New ceTe.DynamicPDF.CmykColor(0, 0, 0, 0.3F)
        For ImpositionHelper.PageIndexA = 0 To H_strony
            MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(ImpositionHelper.PageIndexA * 2.8346456692913384, 0, ImpositionHelper.PageIndexA * 2.8346456692913384, V_strony, 0.1, GreyColor))
        Next
        For ImpositionHelper.PageIndexA = 0 To H_strony Step 5
            MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(ImpositionHelper.PageIndexA * 2.8346456692913384, 0, ImpositionHelper.PageIndexA * 2.8346456692913384, V_strony, 0.3, GreyColor))
        Next
        For ImpositionHelper.PageIndexA = 0 To H_strony Step 10
            MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(ImpositionHelper.PageIndexA * 2.8346456692913384, 0, ImpositionHelper.PageIndexA * 2.8346456692913384, V_strony, 0.6, GreyColor))
        Next
        For ImpositionHelper.PageIndexA = 0 To V_strony
            MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, ImpositionHelper.PageIndexA * 2.8346456692913384, H_strony, ImpositionHelper.PageIndexA * 2.8346456692913384, 0.1, GreyColor))
        Next
        For ImpositionHelper.PageIndexA = 0 To V_strony Step 5
            MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, ImpositionHelper.PageIndexA * 2.8346456692913384, H_strony, ImpositionHelper.PageIndexA * 2.8346456692913384, 0.3, GreyColor))
        Next
        For ImpositionHelper.PageIndexA = 0 To V_strony Step 10
            MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, ImpositionHelper.PageIndexA * 2.8346456692913384, H_strony, ImpositionHelper.PageIndexA * 2.8346456692913384, 0.6, GreyColor))
        Next
    End Sub

    ''' <summary>
    ''' Recomputes the page count label and the enabled state of the sheet inputs. It does nothing
    ''' until the form reports IsLoaded, so events raised while controls are being set up are
    ''' ignored.
    ''' </summary>
    Private Sub UpdateControlStates()
        If Not IsLoaded Then Exit Sub

        Dim i As Integer
        Dim Pol_Przedni As Integer

        ' With a custom page size, the count comes straight from the numeric input, and every slot
        ' that has a file keeps its sheet input enabled.
        If SB_RozmiarStronyDefiniowany.Value = True Then
            lblIloscStron.Text = NUD_ilosc_stron_NK.Value
            For i = 0 To 9
                If FileLabels(i).Text <> "" Then
                    SheetInputs(i).Enabled = True
                End If
            Next i
        Else
            ' Without a custom size, the count starts at 0 and becomes 1 once any slot has a file,
            ' which lets UpdateButtonsEnabled turn the buttons on.
            lblIloscStron.Text = 0
            For i = 0 To 9
                If FileLabels(i).Text <> "" Then
                    SheetInputs(i).Enabled = True
                    lblIloscStron.Text = 1
                End If
            Next i

            ' The first loaded slot whose "all" switch is off sets the count to the length of its
            ' range, in either direction. From 3 to 7 gives 5, and from 7 to 3 gives Abs(3 - 7 -
            ' 1) = 5. The early exit means CurrentPage is left unchanged on this path.
            For i = 0 To 9
                If FileLabels(i).Text <> "" And AllSwitches(i).Value = False Then
                    If ToPageInputs(i).Value >= FromPageInputs(i).Value Then
                        Pol_Przedni = ToPageInputs(i).Value - FromPageInputs(i).Value + 1
                    End If
                    If ToPageInputs(i).Value < FromPageInputs(i).Value Then
                        Pol_Przedni = Math.Abs(ToPageInputs(i).Value - FromPageInputs(i).Value - 1)
                    End If
                    SheetInputs(i).Enabled = False
                    lblIloscStron.Text = Pol_Przedni
                    Exit Sub
                End If
            Next i

            If SB_RozmiarStronyDefiniowany.Value = False Then
                ' Otherwise CurrentPage becomes the lowest slot index that has a file.
                ' GeneratePages uses that slot as the background page.
                For i = 0 To 9
                    If FileLabels(i).Text <> "" Then
                        CurrentPage = i
                        Exit For
                    End If
                Next i
            End If
        End If
    End Sub

    Private Sub OnCustomSizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SB_RozmiarStronyDefiniowany.ValueChanged
        ' Shows the custom-size fields only while custom sizing is on, then recounts, because the
        ' source of the count changes with the mode.
        GP_WlasneRozmiary.Visible = SB_RozmiarStronyDefiniowany.Value
        UpdateControlStates()
    End Sub

    Private Sub OnTextGeneratorClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Generator_Zmiennej_Tekstowej.ShowDialog()
    End Sub

    Private Sub OnRangeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUD_ilosc_stron_NK.ValueChanged
        UpdateControlStates()
    End Sub

    Private Sub UpdateProgressVisibility(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProgressBar_Postep.VisibleChanged
        ' Ties the spinning indicator CP to the progress bar. It is shown and running only while
        ' the bar is visible, and TLP fills the form in that state.
        If ProgressBar_Postep.Visible = True Then
            TLP.Dock = DockStyle.Fill
            CP.Visible = True
            CP.IsRunning = True
        Else
            TLP.Dock = DockStyle.None
            CP.Visible = False
            CP.IsRunning = False
        End If
    End Sub

    Private Sub OnBitmapGeneratorClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        Generator_PDF_z_Bitmap.ShowDialog()
    End Sub

    Private Sub OnCloseClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX_Anuluj.Click
        Me.Close()
    End Sub

    Private Sub OnPageToggled(ByVal sender As Object, ByVal e As System.EventArgs) Handles CHB_all9.ValueChanged, CHB_all8.ValueChanged, CHB_all0.ValueChanged, CHB_all7.ValueChanged, CHB_all1.ValueChanged, CHB_all6.ValueChanged, CHB_all2.ValueChanged, CHB_all5.ValueChanged, CHB_all3.ValueChanged, CHB_all4.ValueChanged
        ' The last character of the sender's name gives the slot index, so CHB_all7 maps to slot
        ' 7. The sheet input is enabled only while that slot's "all" switch is off.
        SheetInputs(CInt(Strings.Right(sender.Name, 1))).Enabled = Not AllSwitches(CInt(Strings.Right(sender.Name, 1))).Value
        UpdateControlStates()
    End Sub

    Private Sub GeneratePages(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX_WykonajTest.Click

        ' Clearing CancelButton stops the Escape key from closing the form during work. Every exit
        ' path below sets it back to ButtonX_Anuluj.
        Me.CancelButton = Nothing

        Me.Cursor = Cursors.WaitCursor

        ' These hold the last size read for each slot and stay 0 for any slot never read.
        Dim width(9) As Single
        Dim height(9) As Single

        IsProcessing = False
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Me.Refresh()
        ' Runs before the loop, which reads GridValues.
        Wypelnij_tablice_stron()

        Dim I As Integer = 0

        For I = CInt(lblIloscStron.Text) \ 2 To CInt(lblIloscStron.Text) \ 2
            ' DoEvents lets pending UI events run. If IsProcessing has become True meanwhile, the
            ' user is asked whether to stop. Answer 1 restores the idle UI and leaves; any other
            ' answer clears the flag and carries on.
            Application.DoEvents()
            If IsProcessing Then
                If SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_dzialanie_modulu, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 1 Then
                    ProgressBar_Postep.Visible = False
                    ProgressBar_Postep.Value = 0
                    ProgressBar_Postep.Text = ""
                    Me.Cursor = Cursors.Default
                    Me.CancelButton = ButtonX_Anuluj
                    Exit Sub
                Else
                    IsProcessing = False
                End If
            End If

            Dim myDoc As New ceTe.DynamicPDF.Document

            Me.Refresh()

            If SB_RozmiarStronyDefiniowany.Value = False Then
                ' Background mode: the page of slot CurrentPage used on this sheet defines the
                ' page size through ImageWidthMm and ImageHeightMm, and that page is imported at
                ' 0,0 at full size.
                SettingsFileWriter.TryReadPageGeometry(FilePaths(CurrentPage), GridValues(CurrentPage, I), True)
                SourcePage = New ceTe.DynamicPDF.Page(ImpositionHelper.ImageWidthMm, ImpositionHelper.ImageHeightMm, 0)
                Dim TrimBoxDims As ceTe.DynamicPDF.PageDimensions = SourcePage.Dimensions
                ' TrimBox is placed from helper values read by the call above. BleedBox is the
                ' MediaBox grown by 1 point on each side, so its width and height each rise by 2.
                Dim NewDimensions As ceTe.DynamicPDF.ExtendedPageDimensions = New ceTe.DynamicPDF.ExtendedPageDimensions(TrimBoxDims.Edge, TrimBoxDims.Body)
                NewDimensions.TrimBox.Width = ImpositionHelper.PrintMarginLeft
                NewDimensions.TrimBox.Height = ImpositionHelper.PrintMarginRight
                NewDimensions.TrimBox.Top = ImpositionHelper.FoldOffsetMm
                NewDimensions.TrimBox.Bottom = NewDimensions.TrimBox.Top + ImpositionHelper.PrintMarginRight
                NewDimensions.TrimBox.Left = ImpositionHelper.RegistrationSizeMm
                NewDimensions.TrimBox.Right = NewDimensions.TrimBox.Left + ImpositionHelper.PrintMarginLeft
                NewDimensions.BleedBox.Width = NewDimensions.MediaBox.Width + 2
                NewDimensions.BleedBox.Height = NewDimensions.MediaBox.Height + 2
                NewDimensions.BleedBox.Left = NewDimensions.MediaBox.Left - 1
                NewDimensions.BleedBox.Top = NewDimensions.MediaBox.Top - 1
                NewDimensions.BleedBox.Right = NewDimensions.MediaBox.Right + 1
                NewDimensions.BleedBox.Bottom = NewDimensions.MediaBox.Bottom + 1
                SourcePage.Dimensions = NewDimensions

                ImportedArea = New ceTe.DynamicPDF.Merger.ImportedPageArea(FilePaths(CurrentPage), _
                                                                           GridValues(CurrentPage, I), _
                                                                           0, _
                                                                            0, 1)
                ImportedArea.Width = ImpositionHelper.ImageWidthMm
                ImportedArea.Height = ImpositionHelper.ImageHeightMm

                SourcePage.Elements.Add(ImportedArea)
            End If

            If SB_RozmiarStronyDefiniowany.Value = True Then
                ' Custom mode starts from a blank page whose millimetre inputs are converted to
                ' points, so 210 mm becomes 595.28 pt.
                SourcePage = New ceTe.DynamicPDF.Page(NUD_szerokosc_strony_NK.Value * 2.8346456692913384, NUD_wysokosc_strony_NK.Value * 2.8346456692913384, 0)
            End If


            Dim j As Integer = 0
            Dim p As Integer = 0
            ' In background mode, slot CurrentPage is already on the page, so overlays start at
            ' the next slot. In custom mode, every slot from 0 is an overlay.
            If SB_RozmiarStronyDefiniowany.Value = False Then
                p = CurrentPage + 1
            Else
                p = 0
            End If

            For j = p To 9
                If FilePaths(j) <> Nothing Then
                    ' The test sheet is the middle one, so the sizes are read on that first pass.
                    If I = CInt(lblIloscStron.Text) \ 2 Then
                        If GridValues(j, I) <> 0 Then
                            SettingsFileWriter.TryReadPageGeometry(FilePaths(j), GridValues(j, I), True)
                            width(j) = ImpositionHelper.ImageWidthMm
                            height(j) = ImpositionHelper.ImageHeightMm
                        End If
                    End If

                    If I > 0 Then
                        ' On a later sheet, the size is reread only when the page number differs
                        ' from the previous sheet's. Otherwise the stored width and height are
                        ' reused.
                        If GridValues(j, I) <> 0 Then
                            If GridValues(j, I) <> GridValues(j, I - 1) Then
                                SettingsFileWriter.TryReadPageGeometry(FilePaths(j), GridValues(j, I), True)
                                width(j) = ImpositionHelper.ImageWidthMm
                                height(j) = ImpositionHelper.ImageHeightMm
                            End If
                        End If
                    End If

                    ' A GridValues entry of 0 means the slot puts nothing on this sheet, so it is
                    ' skipped.
                    If GridValues(j, I) <> 0 Then

                        Dim pozycjaX As Single = 0
                        Dim pozycjaY As Single = 0

                        ' The anchor in millimetres becomes points, then the box is shifted by its
                        ' own size. The first choice puts the left edge on the anchor, the second
                        ' the centre, the third the right edge. For example, 100 mm centred with
                        ' width 200 gives 283.46 - 100 = 183.46. With no match, pozycjaX stays 0.
                        If HorizontalAlignBoxes(j).Text = Messages.ResourceStringL Then
                            pozycjaX = XPositionInputs(j).Value * 2.8346456692913384
                        End If
                        If HorizontalAlignBoxes(j).Text = Messages.ResourceStringC Then
                            pozycjaX = XPositionInputs(j).Value * 2.8346456692913384 - width(j) / 2
                        End If
                        If HorizontalAlignBoxes(j).Text = Messages.ResourceStringP Then
                            pozycjaX = XPositionInputs(j).Value * 2.8346456692913384 - width(j)
                        End If
                        If VerticalAlignBoxes(j).Text = Messages.ResourceStringG Then
                            pozycjaY = YPositionInputs(j).Value * 2.8346456692913384
                        End If
                        If VerticalAlignBoxes(j).Text = Messages.ResourceStringC Then
                            pozycjaY = YPositionInputs(j).Value * 2.8346456692913384 - height(j) / 2
                        End If
                        If VerticalAlignBoxes(j).Text = Messages.ResourceStringD Then
                            pozycjaY = YPositionInputs(j).Value * 2.8346456692913384 - height(j)
                        End If

                        ' Add an imported page
                        ImportedArea = New ceTe.DynamicPDF.Merger.ImportedPageArea(FilePaths(j), _
                                                                                   GridValues(j, I), _
                                                                                   pozycjaX, _
                                                                                   pozycjaY, 1)
                        ImportedArea.Width = width(j)
                        ImportedArea.Height = height(j)
                        SourcePage.Elements.Add(ImportedArea)
                    End If
                End If
            Next j


            ' The grid receives the page size in points as its loop bounds.
            If SB_SiatkaMM.Value = True Then
                Rysuj_Siatke_mm(SourcePage, SourcePage.Dimensions.Width, SourcePage.Dimensions.Height)
            End If

            myDoc.Pages.Add(SourcePage)
            ' The sheet number is I + 1, left-padded with zeros to the digit count of the total.
            ' With a total of 12 and I = 6, "7" becomes "07".
            Dim Strona As String = I + 1
            If Len(CStr(Val(Strona))) < Len(CStr(Val(lblIloscStron.Text))) Then
                Dim nrZera As Integer = 0
                Dim tekstPomocniczy4 As String = ""
                For nrZera = 1 To Len(CStr(Val(lblIloscStron.Text))) - Len(CStr(Val(Strona)))
                    tekstPomocniczy4 = tekstPomocniczy4 & "0"
                Next
                Strona = tekstPomocniczy4 & Strona
            End If

            myDoc.Producer = My.Settings.docProducer
            myDoc.Creator = My.Settings.docCreator

            ' The output name is taken from a text box on Dodatkowe_Opcje and is the same on every
            ' run, so each run overwrites the previous test file.
            SettingsFileWriter.PendingText = Dodatkowe_Opcje.tb_Nakladacz.Text

            ' The wait loop only ends when the file can be created or FileLocked is set. Either
            ' FileLocked check restores the idle UI and leaves without drawing.
            While Not ImpositionHelper.CanCreateOutputFile(SettingsFileWriter.BasePath & "\" & ".pdf" & SettingsFileWriter.PendingText & ".pdf")
                If ImpositionHelper.FileLocked Then
                    ProgressBar_Postep.Visible = False
                    ProgressBar_Postep.Text = ""
                    ProgressBar_Postep.Value = 0
                    Me.Cursor = Cursors.Default
                    Me.CancelButton = ButtonX_Anuluj
                    Exit Sub
                End If
            End While
            If ImpositionHelper.FileLocked Then
                ProgressBar_Postep.Visible = False
                ProgressBar_Postep.Text = ""
                ProgressBar_Postep.Value = 0
                Me.Cursor = Cursors.Default
                Me.CancelButton = ButtonX_Anuluj
                Exit Sub
            End If
            myDoc.Draw(SettingsFileWriter.BasePath & "\" & ".pdf" & SettingsFileWriter.PendingText & ".pdf")
        Next I

        ' Opens the written file with the shell's default handler, but only if it exists.
        If File.Exists(SettingsFileWriter.BasePath & "\" & ".pdf" & SettingsFileWriter.PendingText & ".pdf") Then
            Process.Start(SettingsFileWriter.BasePath & "\" & ".pdf" & SettingsFileWriter.PendingText & ".pdf")
        End If

        ' Restores the idle state whether or not a file was opened.
        ProgressBar_Postep.Visible = False
        ProgressBar_Postep.Text = ""
        ProgressBar_Postep.Value = 0
        Me.Cursor = Cursors.Default
        Me.CancelButton = ButtonX_Anuluj
    End Sub

    Private Sub UpdateButtonsEnabled(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblIloscStron.TextChanged
        ' The label text is compared as a number. A count of 0 disables both the run and test
        ' buttons, and any other value enables them.
        If lblIloscStron.Text = 0 Then
            ButtonX_Wykonaj.Enabled = False
            ButtonX_WykonajTest.Enabled = False
        Else
            ButtonX_Wykonaj.Enabled = True
            ButtonX_WykonajTest.Enabled = True
        End If
    End Sub

    Private Sub OnEmptyHandler(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
End Class
End Namespace
