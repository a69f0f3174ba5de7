' Builds a new PDF from the first one or two pages of the file at _selectedFilePath. Each source
' page is placed unscaled on a fresh page with trim and bleed boxes, and straight full-length
' lines are drawn over it at positions taken from the PZ1–PZ6 and PI1–PI6 controls. The line
' colour is prepared once, as plain CMYK or as a spot colour, and every line shares it. Odd pages
' use the entered positions as they are; even pages either repeat them or mirror them against the
' far width edge, the far height edge or both, depending on which radio buttons are checked. Page
' sizes and offsets come from ImpositionHelper, read after SettingsFileWriter.TryReadPageGeometry
' for each page, and the result is saved beside the source with metadata from Form_Opcje before
' the folder and the file are opened.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF.Merger
Imports Imposition
Imports SettingsExport
Namespace Impozycjoner
Partial Public Class Dodatkowe_Falcownica_OK
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Expects _selectedFilePath to name a readable PDF. _cancelRequested is cleared on entry and
    ''' checked once at the top of each page pass, after DoEvents, so a cancel request raised by an
    ''' event handler is acted on only at the start of the next pass. A request that arrives after
    ''' the last check is never seen.
    ''' </summary>
    Public Sub Falcuj_test()
        '----------------
        ' ***** Falcuje plik tymi czterema metodami *****
        '---------------
        _cancelRequested = False

        '----------kolory
        Dim NewColor2 As ceTe.DynamicPDF.Color = Nothing
        ' UseShade is a Boolean, so exactly one of the two branches runs and NewColor2 always
        ' leaves this block set. In plain mode each of FirstValue to FourthValue is a percentage
        ' divided into a 0–1 CMYK component, so 100, 0, 0, 0 becomes 1, 0, 0, 0.
        If UseShade = False Then
            NewColor2 = New ceTe.DynamicPDF.CmykColor((FirstValue / 100), (SecondValue / 100), (ThirdValue / 100), (FourthValue / 100))
        End If
        ' In spot mode the CMYK colour built from the same four percentages becomes the alternate
        ' colour of an ink named ShadeName. ShadeIntensity is the tint in percent, so 50 gives a
        ' 0.5 tint.
        If UseShade Then
            Dim myFillColor As New ceTe.DynamicPDF.CmykColor((FirstValue / 100), (SecondValue / 100), (ThirdValue / 100), (FourthValue / 100))

            Dim spotColor As ceTe.DynamicPDF.SpotColor
            Dim SpotInk As ceTe.DynamicPDF.SpotColorInk

            SpotInk = New ceTe.DynamicPDF.SpotColorInk(ShadeName, myFillColor)
            spotColor = New ceTe.DynamicPDF.SpotColor((ShadeIntensity / 100), SpotInk)

            ' The name CutContour swaps in the shared ImpositionHelper.RegistrationSpotInk at the
            ' same tint. In that case the ink built from ShadeName and the four values above goes
            ' unused.
            If ShadeName = "CutContour" Then
                spotColor = New ceTe.DynamicPDF.SpotColor((ShadeIntensity / 100), ImpositionHelper.RegistrationSpotInk)
            End If

            ' Both CmykColor and SpotColor derive from ceTe.DynamicPDF.Color, so this one variable
            ' can feed every Line constructor below.
            NewColor2 = spotColor
        End If
        '---------------

        GP_PDF.Enabled = False
        GP_PDF.Enabled = False
        ' The parameter group and the fold button stay disabled until the run ends or is
        ' cancelled, so the values read inside the loop cannot change part-way through a document.
        GP_Parametry.Enabled = False
        Button_Falcuj.Enabled = False
        ProgressBar_Postep.Visible = True

        ProgressBar_Postep.Value = 0
        ' This maximum only stays in effect when the path is empty; the path branch below replaces
        ' it before the loop starts.
        ProgressBar_Postep.Maximum = ImpositionHelper.PageCountText
        Cursor.Current = Cursors.WaitCursor
        '------------ falc

        Dim NewDocument As New ceTe.DynamicPDF.Document

        ' With an empty path nothing is built or saved, and the restore block at the end is
        ' skipped too. The controls disabled above then stay disabled and the progress bar stays
        ' visible.
        If _selectedFilePath <> "" Then
            ' Repaints the form so the disabled controls and the visible progress bar appear
            ' before the blocking work starts.
            Me.Refresh()

            Dim i As Integer = 0

            ProgressBar_Postep.Maximum = 1
            ' The page count only decides between one and two passes. A 10-page source gives
            ' Maximum 2, so only pages 1 and 2 are processed and written. A single-page source
            ' gives Maximum 1.
            If ImpositionHelper.PageCountText > 1 Then
                ProgressBar_Postep.Maximum = 2
            Else
                ProgressBar_Postep.Maximum = 1
            End If

            ' The loop variable is the 1-based source page number. It is passed both to the
            ' geometry reader and to ImportedPageArea, and its parity selects the marking rules
            ' below.
            For i = 1 To ProgressBar_Postep.Maximum
                '--------------------
                System.Windows.Forms.Application.DoEvents()
                ' The flag is only set outside this method. The DoEvents call just above lets
                ' pending UI events run, which is the only point where it can change during the
                ' loop.
                If _cancelRequested Then
                    ' A result of 1 restores the progress bar, cursor and controls and exits
                    ' before anything is drawn, so no output file is written and pages built so
                    ' far are discarded. Any other result clears the flag and continues with this
                    ' page.
                    If SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_dzialanie_modulu, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 1 Then
                        ProgressBar_Postep.Value = 0
                        ProgressBar_Postep.Text = ""
                        ProgressBar_Postep.Visible = False
                        Cursor.Current = Cursors.Default
                        GP_PDF.Enabled = True
                        GP_Parametry.Enabled = True
                        Button_Falcuj.Enabled = True
                        Exit Sub
                    Else
                        _cancelRequested = False
                    End If
                End If
                ' Called for page i before the new page is sized from ImpositionHelper, and its
                ' return value is not used. Every ImpositionHelper value read later in this pass
                ' is read after this call.
                SettingsFileWriter.TryReadPageGeometry(_selectedFilePath, i, True)
                ' The progress text joins the page number with the ESC hint text and a
                ' string-table entry, while the bar value follows the page number.
                ProgressBar_Postep.Text = Messages.txtStrona & ": " & i & " z " & Messages.txtESC & Resources2.StringTable.LookupText(26946)
                ProgressBar_Postep.Value = i
                Me.Refresh()
                '---------
                _sourcePage = New ceTe.DynamicPDF.Page(ImpositionHelper.ImageWidthMm, ImpositionHelper.ImageHeightMm, 0)

                Dim katPage As Integer = 0
                Dim PoziomLub2 As Single = 0
                Dim PionowoLew2 As Single = 0
                ' Offsets are zero and the scale is 1, and the angle set below is also zero. The
                ' source page therefore sits unrotated and unscaled at the page origin.
                Dim importedPageTop As New ceTe.DynamicPDF.Merger.ImportedPageArea(_selectedFilePath, i, PoziomLub2, PionowoLew2, 1)
                ' Captured before the page dimensions are replaced. Its Edge size gives every
                ' marking line its full length, and its Edge and Body seed the extended
                ' dimensions.
                Dim dimensions As ceTe.DynamicPDF.PageDimensions = _sourcePage.Dimensions
                Dim ext As New ceTe.DynamicPDF.ExtendedPageDimensions(dimensions.Edge, dimensions.Body)
                ' The trim box is sized from PrintMarginLeft (width) and PrintMarginRight
                ' (height). Its origin is at (RegistrationSizeMm, FoldOffsetMm).
                ext.TrimBox.Width = ImpositionHelper.PrintMarginLeft
                ext.TrimBox.Height = ImpositionHelper.PrintMarginRight

                ext.TrimBox.Top = ImpositionHelper.FoldOffsetMm
                ' Bottom and Right are derived from Top and Left plus the same sizes used for
                ' Height and Width, so the box edges and its size agree.
                ext.TrimBox.Bottom = ext.TrimBox.Top + ImpositionHelper.PrintMarginRight

                ext.TrimBox.Left = ImpositionHelper.RegistrationSizeMm
                ' For example, RegistrationSizeMm 10 and PrintMarginLeft 200 give Left 10 and
                ' Right 210.
                ext.TrimBox.Right = ext.TrimBox.Left + ImpositionHelper.PrintMarginLeft
                ' ''''
                ext.BleedBox.Width = ext.MediaBox.Width + 2
                ' The bleed box is the media box grown by 1 on every side. A 600 by 800 media box
                ' gives a 602 by 802 bleed box starting at -1, -1.
                ext.BleedBox.Height = ext.MediaBox.Height + 2

                ext.BleedBox.Left = ext.MediaBox.Left - 1
                ext.BleedBox.Top = ext.MediaBox.Top - 1
                ext.BleedBox.Right = ext.MediaBox.Right + 1
                ext.BleedBox.Bottom = ext.MediaBox.Bottom + 1
                '-------
                _sourcePage.Dimensions = ext
                importedPageTop.Angle = katPage
                ' The imported content is added before any line, so the lines are drawn over it.
                _sourcePage.Elements.Add(importedPageTop)
                ' On odd page numbers each control with a value above zero adds one line, and zero
                ' adds nothing. Vertical lines run from y 0 to Edge.Height at x = value × 2.83464
                ' + RegistrationSizeMm, so a value of 50 with RegistrationSizeMm 10 gives x ≈
                ' 151.73.
                If i Mod 2 = 1 Then
                    '----pionowe
                    If PZ1.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(PZ1.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm, 0, PZ1.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm, dimensions.Edge.Height, ZnacznikiFalcGrubosc.Value, NewColor2))
                    If PZ2.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(PZ2.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm, 0, PZ2.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm, dimensions.Edge.Height, ZnacznikiFalcGrubosc.Value, NewColor2))
                    If PZ3.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(PZ3.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm, 0, PZ3.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm, dimensions.Edge.Height, ZnacznikiFalcGrubosc.Value, NewColor2))
                    If PZ4.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(PZ4.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm, 0, PZ4.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm, dimensions.Edge.Height, ZnacznikiFalcGrubosc.Value, NewColor2))
                    If PZ5.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(PZ5.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm, 0, PZ5.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm, dimensions.Edge.Height, ZnacznikiFalcGrubosc.Value, NewColor2))
                    If PZ6.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(PZ6.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm, 0, PZ6.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm, dimensions.Edge.Height, ZnacznikiFalcGrubosc.Value, NewColor2))
                    '---poziome
                    If PI1.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, PI1.Value * 2.83464 + ImpositionHelper.FoldLengthMm, dimensions.Edge.Width, PI1.Value * 2.83464 + ImpositionHelper.FoldLengthMm, ZnacznikiFalcGrubosc.Value, NewColor2))
                    If PI2.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, PI2.Value * 2.83464 + ImpositionHelper.FoldLengthMm, dimensions.Edge.Width, PI2.Value * 2.83464 + ImpositionHelper.FoldLengthMm, ZnacznikiFalcGrubosc.Value, NewColor2))
                    If PI3.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, PI3.Value * 2.83464 + ImpositionHelper.FoldLengthMm, dimensions.Edge.Width, PI3.Value * 2.83464 + ImpositionHelper.FoldLengthMm, ZnacznikiFalcGrubosc.Value, NewColor2))
                    If PI4.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, PI4.Value * 2.83464 + ImpositionHelper.FoldLengthMm, dimensions.Edge.Width, PI4.Value * 2.83464 + ImpositionHelper.FoldLengthMm, ZnacznikiFalcGrubosc.Value, NewColor2))
                    If PI5.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, PI5.Value * 2.83464 + ImpositionHelper.FoldLengthMm, dimensions.Edge.Width, PI5.Value * 2.83464 + ImpositionHelper.FoldLengthMm, ZnacznikiFalcGrubosc.Value, NewColor2))
                    If PI6.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, PI6.Value * 2.83464 + ImpositionHelper.FoldLengthMm, dimensions.Edge.Width, PI6.Value * 2.83464 + ImpositionHelper.FoldLengthMm, ZnacznikiFalcGrubosc.Value, NewColor2))
                End If
                '----------
                If i Mod 2 = 0 Then
                    '--jak strony nieparzyste
                    If RB_JakNieparzyste.Checked = True Then
                        '----pionowe
                        If PZ1.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(PZ1.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm, 0, PZ1.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm, dimensions.Edge.Height, ZnacznikiFalcGrubosc.Value, NewColor2))
                        ' In this branch even pages repeat the odd-page positions exactly, with no
                        ' mirroring, from PZ1 through PI6.
                        If PZ2.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(PZ2.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm, 0, PZ2.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm, dimensions.Edge.Height, ZnacznikiFalcGrubosc.Value, NewColor2))
                        If PZ3.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(PZ3.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm, 0, PZ3.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm, dimensions.Edge.Height, ZnacznikiFalcGrubosc.Value, NewColor2))
                        If PZ4.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(PZ4.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm, 0, PZ4.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm, dimensions.Edge.Height, ZnacznikiFalcGrubosc.Value, NewColor2))
                        If PZ5.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(PZ5.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm, 0, PZ5.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm, dimensions.Edge.Height, ZnacznikiFalcGrubosc.Value, NewColor2))
                        If PZ6.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(PZ6.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm, 0, PZ6.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm, dimensions.Edge.Height, ZnacznikiFalcGrubosc.Value, NewColor2))
                        '---poziome
                        If PI1.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, PI1.Value * 2.83464 + ImpositionHelper.FoldLengthMm, dimensions.Edge.Width, PI1.Value * 2.83464 + ImpositionHelper.FoldLengthMm, ZnacznikiFalcGrubosc.Value, NewColor2))
                        If PI2.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, PI2.Value * 2.83464 + ImpositionHelper.FoldLengthMm, dimensions.Edge.Width, PI2.Value * 2.83464 + ImpositionHelper.FoldLengthMm, ZnacznikiFalcGrubosc.Value, NewColor2))
                        If PI3.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, PI3.Value * 2.83464 + ImpositionHelper.FoldLengthMm, dimensions.Edge.Width, PI3.Value * 2.83464 + ImpositionHelper.FoldLengthMm, ZnacznikiFalcGrubosc.Value, NewColor2))
                        If PI4.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, PI4.Value * 2.83464 + ImpositionHelper.FoldLengthMm, dimensions.Edge.Width, PI4.Value * 2.83464 + ImpositionHelper.FoldLengthMm, ZnacznikiFalcGrubosc.Value, NewColor2))
                        If PI5.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, PI5.Value * 2.83464 + ImpositionHelper.FoldLengthMm, dimensions.Edge.Width, PI5.Value * 2.83464 + ImpositionHelper.FoldLengthMm, ZnacznikiFalcGrubosc.Value, NewColor2))
                        If PI6.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, PI6.Value * 2.83464 + ImpositionHelper.FoldLengthMm, dimensions.Edge.Width, PI6.Value * 2.83464 + ImpositionHelper.FoldLengthMm, ZnacznikiFalcGrubosc.Value, NewColor2))
                    End If
                    ' This option is tested separately from RB_JakNieparzyste, and its three
                    ' sub-options are tested as separate Ifs rather than ElseIf. Each checked one
                    ' adds its own set of lines, and with none checked the even page gets only the
                    ' imported content.
                    If RB_Symetrycznie.Checked = True Then
                        'Symetrycznie
                        '-----pionowe
                        If RB_Sym_Pionowe.Checked = True Then
                            '-----------------
                            Dim Serpinez As Single = dimensions.Edge.Width - ImpositionHelper.RegistrationOffsetMm - ImpositionHelper.RegistrationSizeMm
                            ' Serpinez − value × 2.83464 + RegistrationSizeMm reduces to
                            ' Edge.Width − RegistrationOffsetMm − value × 2.83464, measuring from
                            ' the far width edge. With width 600, offset 10, size 10 and value 50,
                            ' Serpinez is 580 and x = 580 − 141.732 + 10 ≈ 448.27.
                            If PZ1.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((Serpinez - PZ1.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm), 0, (Serpinez - PZ1.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm), dimensions.Edge.Height, ZnacznikiFalcGrubosc.Value, NewColor2))
                            If PZ2.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((Serpinez - PZ2.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm), 0, (Serpinez - PZ2.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm), dimensions.Edge.Height, ZnacznikiFalcGrubosc.Value, NewColor2))
                            If PZ3.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((Serpinez - PZ3.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm), 0, (Serpinez - PZ3.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm), dimensions.Edge.Height, ZnacznikiFalcGrubosc.Value, NewColor2))
                            If PZ4.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((Serpinez - PZ4.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm), 0, (Serpinez - PZ4.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm), dimensions.Edge.Height, ZnacznikiFalcGrubosc.Value, NewColor2))
                            If PZ5.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((Serpinez - PZ5.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm), 0, (Serpinez - PZ5.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm), dimensions.Edge.Height, ZnacznikiFalcGrubosc.Value, NewColor2))
                            If PZ6.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((Serpinez - PZ6.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm), 0, (Serpinez - PZ6.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm), dimensions.Edge.Height, ZnacznikiFalcGrubosc.Value, NewColor2))
                            '---poziome
                            If PI1.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, PI1.Value * 2.83464 + ImpositionHelper.FoldLengthMm, dimensions.Edge.Width, PI1.Value * 2.83464 + ImpositionHelper.FoldLengthMm, ZnacznikiFalcGrubosc.Value, NewColor2))
                            ' In this option horizontal lines keep the odd-page positions.
                            If PI2.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, PI2.Value * 2.83464 + ImpositionHelper.FoldLengthMm, dimensions.Edge.Width, PI2.Value * 2.83464 + ImpositionHelper.FoldLengthMm, ZnacznikiFalcGrubosc.Value, NewColor2))
                            If PI3.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, PI3.Value * 2.83464 + ImpositionHelper.FoldLengthMm, dimensions.Edge.Width, PI3.Value * 2.83464 + ImpositionHelper.FoldLengthMm, ZnacznikiFalcGrubosc.Value, NewColor2))
                            If PI4.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, PI4.Value * 2.83464 + ImpositionHelper.FoldLengthMm, dimensions.Edge.Width, PI4.Value * 2.83464 + ImpositionHelper.FoldLengthMm, ZnacznikiFalcGrubosc.Value, NewColor2))
                            If PI5.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, PI5.Value * 2.83464 + ImpositionHelper.FoldLengthMm, dimensions.Edge.Width, PI5.Value * 2.83464 + ImpositionHelper.FoldLengthMm, ZnacznikiFalcGrubosc.Value, NewColor2))
                            If PI6.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, PI6.Value * 2.83464 + ImpositionHelper.FoldLengthMm, dimensions.Edge.Width, PI6.Value * 2.83464 + ImpositionHelper.FoldLengthMm, ZnacznikiFalcGrubosc.Value, NewColor2))
                        End If
                        '----poziome
                        If RB_Sym_Poziome.Checked = True Then
                            ' SerpinezH − value × 2.83464 + FoldLengthMm reduces to Edge.Height −
                            ' FoldOffsetMm − value × 2.83464, measuring from the far height edge.
                            ' With height 800, FoldLengthMm 20, FoldOffsetMm 15 and value 50,
                            ' SerpinezH is 765 and y ≈ 643.27.
                            Dim SerpinezH As Single = dimensions.Edge.Height - ImpositionHelper.FoldLengthMm - ImpositionHelper.FoldOffsetMm
                            ' In this option vertical lines keep the odd-page positions.
                            If PZ1.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(PZ1.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm, 0, PZ1.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm, dimensions.Edge.Height, ZnacznikiFalcGrubosc.Value, NewColor2))
                            If PZ2.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(PZ2.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm, 0, PZ2.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm, dimensions.Edge.Height, ZnacznikiFalcGrubosc.Value, NewColor2))
                            If PZ3.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(PZ3.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm, 0, PZ3.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm, dimensions.Edge.Height, ZnacznikiFalcGrubosc.Value, NewColor2))
                            If PZ4.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(PZ4.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm, 0, PZ4.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm, dimensions.Edge.Height, ZnacznikiFalcGrubosc.Value, NewColor2))
                            If PZ5.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(PZ5.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm, 0, PZ5.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm, dimensions.Edge.Height, ZnacznikiFalcGrubosc.Value, NewColor2))
                            If PZ6.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(PZ6.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm, 0, PZ6.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm, dimensions.Edge.Height, ZnacznikiFalcGrubosc.Value, NewColor2))
                            '--------
                            If PI1.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, ((SerpinezH) - PI1.Value * 2.83464 + ImpositionHelper.FoldLengthMm), dimensions.Edge.Width, ((SerpinezH) - PI1.Value * 2.83464 + ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, NewColor2))
                            If PI2.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, ((SerpinezH) - PI2.Value * 2.83464 + ImpositionHelper.FoldLengthMm), dimensions.Edge.Width, ((SerpinezH) - PI2.Value * 2.83464 + ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, NewColor2))
                            If PI3.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, ((SerpinezH) - PI3.Value * 2.83464 + ImpositionHelper.FoldLengthMm), dimensions.Edge.Width, ((SerpinezH) - PI3.Value * 2.83464 + ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, NewColor2))
                            If PI4.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, ((SerpinezH) - PI4.Value * 2.83464 + ImpositionHelper.FoldLengthMm), dimensions.Edge.Width, ((SerpinezH) - PI4.Value * 2.83464 + ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, NewColor2))
                            If PI5.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, ((SerpinezH) - PI5.Value * 2.83464 + ImpositionHelper.FoldLengthMm), dimensions.Edge.Width, ((SerpinezH) - PI5.Value * 2.83464 + ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, NewColor2))
                            If PI6.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, ((SerpinezH) - PI6.Value * 2.83464 + ImpositionHelper.FoldLengthMm), dimensions.Edge.Width, ((SerpinezH) - PI6.Value * 2.83464 + ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, NewColor2))
                        End If
                        '----Symetrycznie poziome
                        If RB_Sym_PoziomePionowe.Checked = True Then
                            '---Symetrycznie poziome
                            Dim SerpinezH As Single = dimensions.Edge.Height - ImpositionHelper.FoldLengthMm - ImpositionHelper.FoldOffsetMm
                            ' Both mirrors at once, with the same two formulas as the single-axis
                            ' options above, so every line on the page is measured from the far
                            ' edges.
                            Dim Serpinez As Single = dimensions.Edge.Width - ImpositionHelper.RegistrationOffsetMm - ImpositionHelper.RegistrationSizeMm
                            If PZ1.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((Serpinez - PZ1.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm), 0, (Serpinez - PZ1.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm), dimensions.Edge.Height, ZnacznikiFalcGrubosc.Value, NewColor2))
                            If PZ2.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((Serpinez - PZ2.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm), 0, (Serpinez - PZ2.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm), dimensions.Edge.Height, ZnacznikiFalcGrubosc.Value, NewColor2))
                            If PZ3.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((Serpinez - PZ3.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm), 0, (Serpinez - PZ3.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm), dimensions.Edge.Height, ZnacznikiFalcGrubosc.Value, NewColor2))
                            If PZ4.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((Serpinez - PZ4.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm), 0, (Serpinez - PZ4.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm), dimensions.Edge.Height, ZnacznikiFalcGrubosc.Value, NewColor2))
                            If PZ5.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((Serpinez - PZ5.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm), 0, (Serpinez - PZ5.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm), dimensions.Edge.Height, ZnacznikiFalcGrubosc.Value, NewColor2))
                            If PZ6.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((Serpinez - PZ6.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm), 0, (Serpinez - PZ6.Value * 2.83464 + ImpositionHelper.RegistrationSizeMm), dimensions.Edge.Height, ZnacznikiFalcGrubosc.Value, NewColor2))
                            '-----------
                            If PI1.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, ((SerpinezH) - PI1.Value * 2.83464 + ImpositionHelper.FoldLengthMm), dimensions.Edge.Width, ((SerpinezH) - PI1.Value * 2.83464 + ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, NewColor2))
                            If PI2.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, ((SerpinezH) - PI2.Value * 2.83464 + ImpositionHelper.FoldLengthMm), dimensions.Edge.Width, ((SerpinezH) - PI2.Value * 2.83464 + ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, NewColor2))
                            If PI3.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, ((SerpinezH) - PI3.Value * 2.83464 + ImpositionHelper.FoldLengthMm), dimensions.Edge.Width, ((SerpinezH) - PI3.Value * 2.83464 + ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, NewColor2))
                            If PI4.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, ((SerpinezH) - PI4.Value * 2.83464 + ImpositionHelper.FoldLengthMm), dimensions.Edge.Width, ((SerpinezH) - PI4.Value * 2.83464 + ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, NewColor2))
                            If PI5.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, ((SerpinezH) - PI5.Value * 2.83464 + ImpositionHelper.FoldLengthMm), dimensions.Edge.Width, ((SerpinezH) - PI5.Value * 2.83464 + ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, NewColor2))
                            If PI6.Value > 0 Then _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, ((SerpinezH) - PI6.Value * 2.83464 + ImpositionHelper.FoldLengthMm), dimensions.Edge.Width, ((SerpinezH) - PI6.Value * 2.83464 + ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, NewColor2))

                        End If

                    End If

                End If
                ' Each pass adds its page, with or without lines, so the output has one page per
                ' pass in source order.
                NewDocument.Pages.Add(_sourcePage)
            Next
            '---------------------
            NewDocument.Producer = My.Settings.docProducer
            ' Producer and Creator always come from application settings, independent of the
            ' options form.
            NewDocument.Creator = My.Settings.docCreator
            ' Each of the four metadata fields uses the matching Form_Opcje text when it is not
            ' empty. Otherwise it falls back to the source name without extension, then
            ' PendingText, then Impozycjoner, so ulotka.pdf gives ulotka followed by PendingText
            ' and Impozycjoner.
            If Form_Opcje.TextBoxX_Autor.Text <> "" Then NewDocument.Author = Form_Opcje.TextBoxX_Autor.Text Else NewDocument.Author = System.IO.Path.GetFileNameWithoutExtension(_selectedFilePath) & SettingsFileWriter.PendingText & "Impozycjoner"
            If Form_Opcje.TextBoxX_Tytul.Text <> "" Then NewDocument.Title = Form_Opcje.TextBoxX_Tytul.Text Else NewDocument.Title = System.IO.Path.GetFileNameWithoutExtension(_selectedFilePath) & SettingsFileWriter.PendingText & "Impozycjoner"
            If Form_Opcje.TextBoxX_Temat.Text <> "" Then NewDocument.Subject = Form_Opcje.TextBoxX_Temat.Text Else NewDocument.Subject = System.IO.Path.GetFileNameWithoutExtension(_selectedFilePath) & SettingsFileWriter.PendingText & "Impozycjoner"
            If Form_Opcje.TextBoxX_Keywords.Text <> "" Then NewDocument.Keywords = Form_Opcje.TextBoxX_Keywords.Text Else NewDocument.Keywords = System.IO.Path.GetFileNameWithoutExtension(_selectedFilePath) & SettingsFileWriter.PendingText & "Impozycjoner"
            ProgressBar_Postep.Text = Messages.txtCzekaj_zapisywanie_pliku & "..."
            Me.Refresh()
            ' Writes into the source folder as the source name plus PendingText plus "z
            ' naddatkami.pdf". The same path is rebuilt below to open the file, so both
            ' expressions must change together. An exception from reading or drawing leaves the
            ' method here and skips the restore block.
            NewDocument.Draw(System.IO.Path.GetDirectoryName(_selectedFilePath) & "\" & System.IO.Path.GetFileNameWithoutExtension(_selectedFilePath) & SettingsFileWriter.PendingText & "z naddatkami.pdf")
            ' Starts the output folder through the shell and passes CStr(Me.TopMost), "True" or
            ' "False", as the argument string.
            Process.Start(System.IO.Path.GetDirectoryName(_selectedFilePath), CStr(Me.TopMost))
            ' Opens the saved PDF with the application the system associates with PDF files.
            Process.Start(System.IO.Path.GetDirectoryName(_selectedFilePath) & "\" & System.IO.Path.GetFileNameWithoutExtension(_selectedFilePath) & SettingsFileWriter.PendingText & "z naddatkami.pdf")
            ' The progress bar and controls are restored here after a completed save.
            ProgressBar_Postep.Value = 0
            ProgressBar_Postep.Text = ""
            ProgressBar_Postep.Visible = False
            Cursor.Current = Cursors.Default
            GP_PDF.Enabled = True
            GP_PDF.Enabled = True
            GP_Parametry.Enabled = True
            Button_Falcuj.Enabled = True
            ProgressBar_Postep.Visible = False
            ' A final repaint makes the hidden progress bar and the re-enabled controls appear at
            ' once.
            Me.Refresh()
        End If

    End Sub

End Class
End Namespace
