Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements

Namespace Impozycjoner
Partial Public Class Dodatkowe_Falcownica_OK
    Inherits DevComponents.DotNetBar.Office2007Form

#Region "Skladania faldow"


    ''' <summary>
    ''' Builds one output page per source page, draws fold marks on it, writes the document to a
    ''' subfolder beside the source and opens it. Everything runs on the UI thread, and DoEvents
    ''' between pages keeps the form responsive.
    ''' </summary>
    Public Sub RunFolding()
        ' Clearing CancelButton stops Esc from clicking a cancel button on this form while pages
        ' are built. The loop polls _cancelRequested instead.
        Me.CancelButton = Nothing
        ' Resets the flag so a request left over from an earlier run does not stop this one at the
        ' first page.
        _cancelRequested = False
        'Tworzenie koloru dla
        Dim spot_color_falc As ceTe.DynamicPDF.Color = Nothing
        ' Process colour. Each of the four values is a percentage brought into the 0 to 1 range,
        ' so 100 gives 1.0 and 25 gives 0.25. When UseShade is True this is skipped and the spot
        ' branch below sets the colour.
        If UseShade = False Then
            ' Division with "/" in Visual Basic always gives a floating value, even when both
            ' operands are whole numbers, so 25 / 100 is 0.25 and not 0. CSng then narrows each
            ' result to the Single that the constructor takes. The four values map in order to
            ' cyan, magenta, yellow and black. Every mark drawn later uses whatever
            ' spot_color_falc ends up holding, so this branch and the spot branch below decide the
            ' colour of the whole run.
            spot_color_falc = New ceTe.DynamicPDF.CmykColor(CSng(FirstValue / 100), CSng(SecondValue / 100), CSng(ThirdValue / 100), CSng(FourthValue / 100))
        End If
        ' This variable is declared without a value and assigned only inside the UseShade branch
        ' below. It is read nowhere else, so its only job is to carry the alternate colour into
        ' the SpotColorInk constructor.
        Dim spot_color_falc_printer_grayscale As ceTe.DynamicPDF.CmykColor
        ' This tests the same flag as the check above, in the opposite sense. When this branch
        ' runs, the process colour is never built. The result is instead a tint of a named ink, or
        ' of the registration ink, and every line in the output shares that one colour object.
        If UseShade = True Then
            ' The same four percentages become the CMYK alternate of a named spot ink, used by
            ' output that cannot render the separation itself.
            spot_color_falc_printer_grayscale = New CmykColor(CSng(FirstValue / 100), CSng(SecondValue / 100), CSng(ThirdValue / 100), CSng(FourthValue / 100))
            ' The ink takes ShadeName exactly as it stands. It is rebuilt on every call, so its
            ' alternate always reflects the four percentages current at the start of this run.
            Dim pdfInk As New SpotColorInk(ShadeName, spot_color_falc_printer_grayscale)
            ' ShadeIntensity is a percentage tint of that ink, so 40 gives 0.4.
            spot_color_falc = New SpotColor(CSng(ShadeIntensity / 100), pdfInk)

            ' When this test matches, the ink built just above is not used. spot_color_falc is
            ' replaced outright, and only the registration ink carries the tint. The test is a
            ' plain string equality against the looked-up text, so any other ShadeName keeps the
            ' named ink.
            If ShadeName = Resources2.StringTable.LookupText(16958) Then
                ' When ShadeName equals blackc, the tint goes onto RegistrationSpotInk instead of
                ' the newly named ink, at the same intensity.
                spot_color_falc = New SpotColor(CSng(ShadeIntensity / 100), Imposition.ImpositionHelper.RegistrationSpotInk)
            End If

        End If

        ' The bar is shown here, before the loop starts. It is hidden again only on a confirmed
        ' cancel or after the file has been written.
        ProgressBar_Postep.Visible = True
        ' Starting at 0 shows the bar empty for this run, wherever an earlier run left it. The
        ' first loop pass moves it straight to 1.
        ProgressBar_Postep.Value = 0
        ' The maximum equals the page count, so a Value of the current page number fills the bar
        ' on the last page.
        ProgressBar_Postep.Maximum = Imposition.ImpositionHelper.PageCountText

        ' docOUT only gathers pages in memory. Nothing reaches disk until Draw runs after the
        ' loop, which is why a confirmed cancel can simply leave the method and drop every page
        ' built so far.
        Dim docOUT As New Document
        ' The starting 0 is never observed, because the For statement assigns 1 before the first
        ' pass. The variable is not read after the loop.
        Dim num_strony_falc As Integer = 0
        ' A Visual Basic For statement evaluates its upper bound once, on entry, so the number of
        ' passes is fixed when the loop below starts. A later change to PageCountText does not add
        ' or remove passes.
        ProgressBar_Postep.Maximum = Imposition.ImpositionHelper.PageCountText
        ' Pages run 1 to PageCountText inclusive. With a count of zero the body never runs and the
        ' document is drawn with no pages.
        For num_strony_falc = 1 To Imposition.ImpositionHelper.PageCountText
            ' DoEvents lets pending input, including whatever sets _cancelRequested, be handled
            ' between pages. Without it the flag could not change while this loop holds the UI
            ' thread.
            Application.DoEvents()
            ' The check comes first in each pass, before any geometry is read or a page is built.
            ' A page is therefore either wholly built and added, or not started at all. A request
            ' made while a page is being built is only seen at the start of the next pass. On the
            ' last page it is never seen, and the file is written anyway.
            If _cancelRequested = True Then
                ' A result of 1 is the first (yes) button. Confirming leaves before Draw, so
                ' nothing is saved and the pages built so far are discarded. This exit also skips
                ' the control re-enabling at the end of the method.
                If SettingsExport.SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_dzialanie_modulu, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 1 Then
                    ' These three steps repeat the progress-bar cleanup from the end of the
                    ' method, because the Exit Sub below skips that cleanup.
                    ProgressBar_Postep.Value = 0
                    ProgressBar_Postep.Text = ""
                    ProgressBar_Postep.Visible = False
                    ' Leaving here also skips the Producer, Creator and metadata assignments and
                    ' the Draw. A cancelled run therefore writes no file, opens no shell windows
                    ' and never consults ChB_Zamknij.
                    Exit Sub
                Else
                    ' Declining clears the flag so the run carries on and a later request asks
                    ' again.
                    _cancelRequested = False
                End If
            End If
            ' By default the source file and the loop page are imported; only a rotated page
            ' changes both.
            Dim Powt_nazwa As String = _selectedFilePath

            ' This is the page number inside the file that is actually imported. It starts equal
            ' to the loop page, and only the rotation branch changes it, always to 1.
            Dim Powt_PDF_Strona_Faktycznie As Integer = num_strony_falc
            ' PageRotation is read right after this call, so the geometry for this page must be
            ' loaded before the check.
            SettingsExport.SettingsFileWriter.TryReadPageGeometry(_selectedFilePath, Powt_PDF_Strona_Faktycznie, True)

            ' PageRotation is shared state left by the TryReadPageGeometry call just above, so
            ' this test always describes the current source page. Any nonzero value takes the
            ' branch. A page with rotation 0 is imported straight from _selectedFilePath.
            If SettingsExport.SettingsFileWriter.PageRotation <> 0 Then
                ' A rotated page goes through Wykonaj_plik_rotate. The import below then takes
                ' page 1 of the returned file instead of page num_strony_falc of the source, and
                ' the geometry is reloaded from that file.
                Powt_nazwa = My.Forms.Form_PasekWykonaj.Wykonaj_plik_rotate(_selectedFilePath, num_strony_falc)
                ' The import below reads page 1 of Powt_nazwa. This relies on the wanted page
                ' being the first page of the file that Wykonaj_plik_rotate returns.
                Powt_PDF_Strona_Faktycznie = 1
                ' Reading again from the returned file, page 1, means whatever this call sets now
                ' comes from the page that is actually imported, not from the rotated original.
                ' This call passes False where the first call passed True.
                SettingsExport.SettingsFileWriter.TryReadPageGeometry(Powt_nazwa, 1, False)
            End If

            ' The text is rebuilt on every pass. For page 3 it is txtStrona, a space, "3", a full
            ' stop and a space, followed directly by the txtESC text and the looked-up string with
            ' no separator between them.
            ProgressBar_Postep.Text = Messages.txtStrona & " " & CStr(num_strony_falc) & ". " & Messages.txtESC & Resources2.StringTable.LookupText(26946)
            ' Value is the 1-based page number, always within 1 to Maximum.
            ProgressBar_Postep.Value = num_strony_falc
            ' Refresh repaints the form at once. The page work that follows pumps no messages, so
            ' without this call the new text and value would not show until the next DoEvents.
            Me.Refresh()
            ' Width and height are read again on every pass, after the geometry calls above, so
            ' each output page takes whatever size the helper reports for that pass.
            Dim SZEROK_STRONY As Single = Imposition.ImpositionHelper.ImageWidthMm
            Dim WYSOK_STRONY As Single = Imposition.ImpositionHelper.ImageHeightMm

            ' A new Page is made for every source page. _sourcePage only holds the current one
            ' until it is added to docOUT. Margin 0 makes element coordinates start at the page
            ' edge.
            _sourcePage = New Page(SZEROK_STRONY, WYSOK_STRONY, 0)
            ' These three values are fixed at zero, and nothing in the loop changes them. Rotation
            ' is handled by importing a rotated file instead, so the imported page is always
            ' placed unrotated at the origin.
            Dim page_rot_angle As Integer = 0
            Dim page_rot_x As Single = 0
            Dim page_rot_y As Single = 0
            ' Position 0,0 and scale 1 put the source page at the top-left corner at full size.
            Dim importedPage As New Merger.ImportedPageArea(Powt_nazwa, Powt_PDF_Strona_Faktycznie, page_rot_x, page_rot_y, 1)
            ' m keeps the dimensions the page was created with. Every mark below measures from
            ' m.Edge, so mark positions follow the page size given to the Page constructor, not
            ' the trim or bleed boxes set next.
            Dim m As PageDimensions
            m = _sourcePage.Dimensions

            ' ExtendedPageDimensions is used so that trim and bleed boxes can be set. It is seeded
            ' from the current edge and body so the page size stays as created.
            Dim d As New ExtendedPageDimensions(m.Edge, m.Body)

            ' Trim box width comes from PrintMarginLeft and height from PrintMarginRight. Right
            ' and Bottom are recomputed from the same values so the corners agree with the size.
            ' FoldOffsetMm 20 and PrintMarginRight 500 give Bottom 520.
            d.TrimBox.Width = Imposition.ImpositionHelper.PrintMarginLeft
            ' With Top and Left also set below, the trim box is a PrintMarginLeft by
            ' PrintMarginRight rectangle. Its top-left corner sits RegistrationSizeMm across and
            ' FoldOffsetMm down.
            d.TrimBox.Height = Imposition.ImpositionHelper.PrintMarginRight

            ' FoldOffsetMm sets the gap above the trim box. The same value, measured up from the
            ' bottom edge, sets where each lower vertical mark starts.
            d.TrimBox.Top = Imposition.ImpositionHelper.FoldOffsetMm
            d.TrimBox.Bottom = d.TrimBox.Top + Imposition.ImpositionHelper.PrintMarginRight
            ' The trim box left edge is RegistrationSizeMm, the same origin the vertical marks are
            ' measured from.
            d.TrimBox.Left = Imposition.ImpositionHelper.RegistrationSizeMm
            ' Right is Left plus the width, so RegistrationSizeMm 30 and PrintMarginLeft 400 give
            ' Right 430.
            d.TrimBox.Right = d.TrimBox.Left + Imposition.ImpositionHelper.PrintMarginLeft


            ' The bleed box extends one unit past the media box on every side, so width and height
            ' each grow by 2. A 600 by 800 media box gives a 602 by 802 bleed box starting at -1,
            ' -1.
            d.BleedBox.Width = d.MediaBox.Width + (1 * 2)
            d.BleedBox.Height = d.MediaBox.Height + (1 * 2)
            ' Setting Left and Top to -1, and Right and Bottom one past the media box, keeps Right
            ' minus Left equal to the width set above. A media box running from 0 to 600 gives a
            ' bleed box from -1 to 601, a span of 602.
            d.BleedBox.Left = d.MediaBox.Left - 1
            d.BleedBox.Top = d.MediaBox.Top - 1
            d.BleedBox.Right = d.MediaBox.Right + 1
            d.BleedBox.Bottom = d.MediaBox.Bottom + 1

            ' The boxes take effect only once this new dimensions object is assigned back to the
            ' page.
            _sourcePage.Dimensions = d
            ' page_rot_angle is still 0 here, so the imported page keeps its own orientation. Any
            ' turning has already been done by the rotation branch above.
            importedPage.Angle = page_rot_angle
            ' Elements are drawn in the order added. The imported content therefore goes first and
            ' every fold mark is drawn over it.
            _sourcePage.Elements.Add(importedPage)

            ' Output pages are numbered from 1, so the first page is odd. Odd pages always get
            ' marks at the plain spinner positions, whatever the even-page options say.
            If num_strony_falc Mod 2 = 1 Then  'Jak nieparzyste
                ' A spinner at zero or below draws no mark, so each of PZ1 to PZ6 is optional.
                ' Both segments of one mark test the same value.
                If PZ1.Value > 0 Then 'Pionow 1
                    ' 2.83464 converts the spinner millimetres to points (72 / 25.4), so 50 mm
                    ' becomes 141.732. The x is measured from RegistrationSizeMm, the left edge
                    ' given to the trim box, which is added without conversion. PZ1 at 50 and
                    ' RegistrationSizeMm 30 give x = 171.732. This segment runs from the top edge
                    ' (y 0) down to FoldLengthMm less the converted gap ZnacznikiFalcOdleglosc.
                    ' Line width is ZnacznikiFalcGrubosc as given, with no conversion.
                    _sourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(CSng(PZ1.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), 0, CSng(PZ1.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(Imposition.ImpositionHelper.FoldLengthMm - ZnacznikiFalcOdleglosc.Value * 2.83464), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                End If
                ' The top segment ends at FoldLengthMm less the gap. FoldLengthMm 20 and a 3 mm
                ' gap give an end of 20 - 8.50392 = 11.496. If the converted gap exceeds
                ' FoldLengthMm, the end is negative and the segment runs upward off the page.
                If PZ1.Value > 0 Then 'Pionow 1
                    ' Matching segment at the foot of the page. It starts FoldOffsetMm above the bottom
                    ' edge, pushed down by the gap, and runs to the bottom edge. Edge.Height 800,
                    ' FoldOffsetMm 20 and a 3 mm gap give a start at 780 + 8.504 = 788.504.
                    _sourcePage.Elements.Add(New PageElements.Line(CSng(PZ1.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(m.Edge.Height - Imposition.ImpositionHelper.FoldOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PZ1.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), m.Edge.Height, ZnacznikiFalcGrubosc.Value, spot_color_falc))
                End If

                ' PZ2 to PZ6 repeat the PZ1 pair with only the spinner changed, so each mark is
                ' independent. Two spinners holding the same value draw two lines at the same x,
                ' one over the other.
                If PZ2.Value > 0 Then 'Pionow 2
                    ' With RegistrationSizeMm 30, PZ2 at 80 mm gives x = 226.771 + 30 = 256.771.
                    ' The segment runs from the top edge down to FoldLengthMm less the converted
                    ' gap.
                    _sourcePage.Elements.Add(New PageElements.Line(CSng(PZ2.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), 0, CSng(PZ2.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(Imposition.ImpositionHelper.FoldLengthMm - ZnacznikiFalcOdleglosc.Value * 2.83464), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                End If
                If PZ2.Value > 0 Then 'Pionow 2
                    ' With Edge.Height 800, FoldOffsetMm 20 and a 2 mm gap, this segment starts at
                    ' 780 + 5.669 = 785.669 and ends at the bottom edge, 800.
                    _sourcePage.Elements.Add(New PageElements.Line(CSng(PZ2.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(m.Edge.Height - Imposition.ImpositionHelper.FoldOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PZ2.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), m.Edge.Height, ZnacznikiFalcGrubosc.Value, spot_color_falc))
                End If

                ' With RegistrationSizeMm 30, PZ3 at 150 mm places this mark at 150 × 2.83464 + 30
                ' = 455.196.
                If PZ3.Value > 0 Then 'Pionow 3
                    _sourcePage.Elements.Add(New PageElements.Line(CSng(PZ3.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), 0, CSng(PZ3.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(Imposition.ImpositionHelper.FoldLengthMm - ZnacznikiFalcOdleglosc.Value * 2.83464), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                End If
                If PZ3.Value > 0 Then 'Pionow 3
                    ' If the converted gap exceeds FoldOffsetMm, the start lies below Edge.Height.
                    ' The whole segment then falls beneath the page.
                    _sourcePage.Elements.Add(New PageElements.Line(CSng(PZ3.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(m.Edge.Height - Imposition.ImpositionHelper.FoldOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PZ3.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), m.Edge.Height, ZnacznikiFalcGrubosc.Value, spot_color_falc))
                End If

                ' Marks are added in spinner order, PZ1 to PZ6, each as a top segment then a
                ' bottom segment. They share one colour and width, so this order only decides
                ' which line is painted last where two overlap.
                If PZ4.Value > 0 Then 'Pionow 4
                    _sourcePage.Elements.Add(New PageElements.Line(CSng(PZ4.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), 0, CSng(PZ4.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(Imposition.ImpositionHelper.FoldLengthMm - ZnacznikiFalcOdleglosc.Value * 2.83464), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                End If
                If PZ4.Value > 0 Then 'Pionow 4
                    _sourcePage.Elements.Add(New PageElements.Line(CSng(PZ4.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(m.Edge.Height - Imposition.ImpositionHelper.FoldOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PZ4.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), m.Edge.Height, ZnacznikiFalcGrubosc.Value, spot_color_falc))
                End If

                ' The x is not limited to the page width. With Edge.Width 600 and
                ' RegistrationSizeMm 30, any PZ5 above about 201 mm gives x beyond 600, and the
                ' mark falls outside the page.
                If PZ5.Value > 0 Then 'Pionow 5
                    _sourcePage.Elements.Add(New PageElements.Line(CSng(PZ5.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), 0, CSng(PZ5.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(Imposition.ImpositionHelper.FoldLengthMm - ZnacznikiFalcOdleglosc.Value * 2.83464), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                End If
                If PZ5.Value > 0 Then 'Pionow 5
                    ' A gap of 0 makes the top segment run exactly from 0 to FoldLengthMm and the
                    ' lower one from Edge.Height - FoldOffsetMm to Edge.Height. The gap shortens
                    ' each segment only at its inner end.
                    _sourcePage.Elements.Add(New PageElements.Line(CSng(PZ5.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(m.Edge.Height - Imposition.ImpositionHelper.FoldOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PZ5.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), m.Edge.Height, ZnacznikiFalcGrubosc.Value, spot_color_falc))
                End If

                ' PZ6 closes the vertical set. The horizontal marks that follow use the PI
                ' spinners and the same zero-or-below rule.
                If PZ6.Value > 0 Then 'Pionow 6
                    _sourcePage.Elements.Add(New PageElements.Line(CSng(PZ6.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), 0, CSng(PZ6.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(Imposition.ImpositionHelper.FoldLengthMm - ZnacznikiFalcOdleglosc.Value * 2.83464), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                End If
                If PZ6.Value > 0 Then 'Pionow 6
                    _sourcePage.Elements.Add(New PageElements.Line(CSng(PZ6.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(m.Edge.Height - Imposition.ImpositionHelper.FoldOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PZ6.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), m.Edge.Height, ZnacznikiFalcGrubosc.Value, spot_color_falc))
                End If

                'Twuj poziom
                If PI1.Value > 0 Then 'Poziom 1
                    ' Horizontal marks sit at the converted PI offset added to FoldLengthMm. PI1
                    ' at 100 mm with FoldLengthMm 20 gives y = 283.464 + 20 = 303.464. This left
                    ' segment runs from the left edge to RegistrationSizeMm less the gap.
                    _sourcePage.Elements.Add(New PageElements.Line(0, CSng(PI1.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), CSng(Imposition.ImpositionHelper.RegistrationSizeMm - ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PI1.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                End If
                ' With Edge.Width 600, RegistrationOffsetMm 30 and a 3 mm gap, this segment runs
                ' from 570 + 8.504 = 578.504 to 600. The two sides are inset by different values:
                ' RegistrationSizeMm on the left and RegistrationOffsetMm on the right.
                If PI1.Value > 0 Then 'Poziom 1
                    ' Right segment: starts RegistrationOffsetMm in from the right edge, moved
                    ' outward by the gap, and runs to the right edge.
                    _sourcePage.Elements.Add(New PageElements.Line(CSng(m.Edge.Width - Imposition.ImpositionHelper.RegistrationOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PI1.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), m.Edge.Width, CSng(PI1.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                End If

                ' PI2 to PI6 repeat the PI1 pair. PI2 at 50 mm with FoldLengthMm 20 gives y =
                ' 141.732 + 20 = 161.732. FoldLengthMm plays two parts here: it is added to every
                ' horizontal mark, and it also bounds the upper vertical segments.
                If PI2.Value > 0 Then 'Poziom 2
                    _sourcePage.Elements.Add(New PageElements.Line(0, CSng(PI2.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), CSng(Imposition.ImpositionHelper.RegistrationSizeMm - ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PI2.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                End If
                If PI2.Value > 0 Then 'Poziom 2
                    _sourcePage.Elements.Add(New PageElements.Line(CSng(m.Edge.Width - Imposition.ImpositionHelper.RegistrationOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PI2.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), m.Edge.Width, CSng(PI2.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                End If

                ' The left segment ends at RegistrationSizeMm less the gap. RegistrationSizeMm 30
                ' and a 3 mm gap give 30 - 8.504 = 21.496, so the segment stops short of the trim
                ' box left edge by exactly the converted gap.
                If PI3.Value > 0 Then 'Poziom 3
                    _sourcePage.Elements.Add(New PageElements.Line(0, CSng(PI3.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), CSng(Imposition.ImpositionHelper.RegistrationSizeMm - ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PI3.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                End If
                If PI3.Value > 0 Then 'Poziom 3
                    ' The right segment is RegistrationOffsetMm less the converted gap long. With
                    ' the figures above that is 30 - 8.504 = 21.496 points, matching the left
                    ' segment only when the two insets are equal.
                    _sourcePage.Elements.Add(New PageElements.Line(CSng(m.Edge.Width - Imposition.ImpositionHelper.RegistrationOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PI3.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), m.Edge.Width, CSng(PI3.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                End If

                ' As with the vertical marks, y is not limited to the page height. A PI value
                ' whose converted offset plus FoldLengthMm passes Edge.Height places the mark
                ' below the page.
                If PI4.Value > 0 Then 'Poziom 4
                    _sourcePage.Elements.Add(New PageElements.Line(0, CSng(PI4.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), CSng(Imposition.ImpositionHelper.RegistrationSizeMm - ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PI4.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                End If
                If PI4.Value > 0 Then 'Poziom 4
                    _sourcePage.Elements.Add(New PageElements.Line(CSng(m.Edge.Width - Imposition.ImpositionHelper.RegistrationOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PI4.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), m.Edge.Width, CSng(PI4.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                End If

                ' Every mark on every page uses the same ZnacznikiFalcGrubosc width and
                ' ZnacznikiFalcOdleglosc gap. One change to either control therefore alters all
                ' marks in the output at once.
                If PI5.Value > 0 Then 'Poziom 5
                    _sourcePage.Elements.Add(New PageElements.Line(0, CSng(PI5.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), CSng(Imposition.ImpositionHelper.RegistrationSizeMm - ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PI5.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                End If
                If PI5.Value > 0 Then 'Poziom 5
                    _sourcePage.Elements.Add(New PageElements.Line(CSng(m.Edge.Width - Imposition.ImpositionHelper.RegistrationOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PI5.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), m.Edge.Width, CSng(PI5.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                End If

                ' PI6 is the last odd-page mark. The even-page test follows, and since a page
                ' number is either odd or even, exactly one of the two blocks runs for each page.
                If PI6.Value > 0 Then 'Poziom 6
                    _sourcePage.Elements.Add(New PageElements.Line(0, CSng(PI6.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), CSng(Imposition.ImpositionHelper.RegistrationSizeMm - ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PI6.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                End If
                If PI6.Value > 0 Then 'Poziom 6
                    _sourcePage.Elements.Add(New PageElements.Line(CSng(m.Edge.Width - Imposition.ImpositionHelper.RegistrationOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PI6.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), m.Edge.Width, CSng(PI6.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                End If

            End If
            ' Even pages get marks only through the options below. With none of them checked, an
            ' even page carries just its imported content.
            If num_strony_falc Mod 2 = 0 Then  'jak parzyste

                ' Even pages use exactly the odd-page positions.
                If RB_JakNieparzyste.Checked = True Then
                    'Pionowe
                    If PZ1.Value > 0 Then 'Pionow 1
                        ' This block copies the odd-page block line for line. Any change to an
                        ' odd-page mark has to be repeated here, or even pages drawn through
                        ' RB_JakNieparzyste will stop matching odd ones.
                        _sourcePage.Elements.Add(New PageElements.Line(CSng(PZ1.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), 0, CSng(PZ1.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(Imposition.ImpositionHelper.FoldLengthMm - ZnacznikiFalcOdleglosc.Value * 2.83464), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                    End If
                    If PZ1.Value > 0 Then 'Pionow 1
                        _sourcePage.Elements.Add(New PageElements.Line(CSng(PZ1.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(m.Edge.Height - Imposition.ImpositionHelper.FoldOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PZ1.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), m.Edge.Height, ZnacznikiFalcGrubosc.Value, spot_color_falc))
                    End If

                    ' In this mode, PZ2 at 80 mm with RegistrationSizeMm 30 gives x = 256.771, the
                    ' same x as on the odd page before it.
                    If PZ2.Value > 0 Then 'Pionow 2
                        _sourcePage.Elements.Add(New PageElements.Line(CSng(PZ2.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), 0, CSng(PZ2.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(Imposition.ImpositionHelper.FoldLengthMm - ZnacznikiFalcOdleglosc.Value * 2.83464), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                    End If
                    If PZ2.Value > 0 Then 'Pionow 2
                        _sourcePage.Elements.Add(New PageElements.Line(CSng(PZ2.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(m.Edge.Height - Imposition.ImpositionHelper.FoldOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PZ2.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), m.Edge.Height, ZnacznikiFalcGrubosc.Value, spot_color_falc))
                    End If

                    If PZ3.Value > 0 Then 'Pionow 3
                        _sourcePage.Elements.Add(New PageElements.Line(CSng(PZ3.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), 0, CSng(PZ3.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(Imposition.ImpositionHelper.FoldLengthMm - ZnacznikiFalcOdleglosc.Value * 2.83464), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                    End If
                    If PZ3.Value > 0 Then 'Pionow 3
                        _sourcePage.Elements.Add(New PageElements.Line(CSng(PZ3.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(m.Edge.Height - Imposition.ImpositionHelper.FoldOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PZ3.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), m.Edge.Height, ZnacznikiFalcGrubosc.Value, spot_color_falc))
                    End If

                    If PZ4.Value > 0 Then 'Pionow 4
                        _sourcePage.Elements.Add(New PageElements.Line(CSng(PZ4.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), 0, CSng(PZ4.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(Imposition.ImpositionHelper.FoldLengthMm - ZnacznikiFalcOdleglosc.Value * 2.83464), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                    End If
                    If PZ4.Value > 0 Then 'Pionow 4
                        _sourcePage.Elements.Add(New PageElements.Line(CSng(PZ4.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(m.Edge.Height - Imposition.ImpositionHelper.FoldOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PZ4.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), m.Edge.Height, ZnacznikiFalcGrubosc.Value, spot_color_falc))
                    End If

                    If PZ5.Value > 0 Then 'Pionow 5
                        _sourcePage.Elements.Add(New PageElements.Line(CSng(PZ5.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), 0, CSng(PZ5.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(Imposition.ImpositionHelper.FoldLengthMm - ZnacznikiFalcOdleglosc.Value * 2.83464), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                    End If
                    If PZ5.Value > 0 Then 'Pionow 5
                        _sourcePage.Elements.Add(New PageElements.Line(CSng(PZ5.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(m.Edge.Height - Imposition.ImpositionHelper.FoldOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PZ5.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), m.Edge.Height, ZnacznikiFalcGrubosc.Value, spot_color_falc))
                    End If

                    If PZ6.Value > 0 Then 'Pionow 6
                        _sourcePage.Elements.Add(New PageElements.Line(CSng(PZ6.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), 0, CSng(PZ6.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(Imposition.ImpositionHelper.FoldLengthMm - ZnacznikiFalcOdleglosc.Value * 2.83464), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                    End If
                    If PZ6.Value > 0 Then 'Pionow 6
                        _sourcePage.Elements.Add(New PageElements.Line(CSng(PZ6.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(m.Edge.Height - Imposition.ImpositionHelper.FoldOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PZ6.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), m.Edge.Height, ZnacznikiFalcGrubosc.Value, spot_color_falc))
                    End If

                    'Twuj poziom
                    If PI1.Value > 0 Then 'Poziom 1
                        ' The horizontal marks here also match the odd page, so odd and even
                        ' output pages carry marks at identical positions.
                        _sourcePage.Elements.Add(New PageElements.Line(0, CSng(PI1.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), CSng(Imposition.ImpositionHelper.RegistrationSizeMm - ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PI1.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                    End If
                    If PI1.Value > 0 Then 'Poziom 1
                        _sourcePage.Elements.Add(New PageElements.Line(CSng(m.Edge.Width - Imposition.ImpositionHelper.RegistrationOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PI1.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), m.Edge.Width, CSng(PI1.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                    End If

                    If PI2.Value > 0 Then 'Poziom 2
                        _sourcePage.Elements.Add(New PageElements.Line(0, CSng(PI2.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), CSng(Imposition.ImpositionHelper.RegistrationSizeMm - ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PI2.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                    End If
                    If PI2.Value > 0 Then 'Poziom 2
                        _sourcePage.Elements.Add(New PageElements.Line(CSng(m.Edge.Width - Imposition.ImpositionHelper.RegistrationOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PI2.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), m.Edge.Width, CSng(PI2.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                    End If

                    If PI3.Value > 0 Then 'Poziom 3
                        _sourcePage.Elements.Add(New PageElements.Line(0, CSng(PI3.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), CSng(Imposition.ImpositionHelper.RegistrationSizeMm - ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PI3.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                    End If
                    If PI3.Value > 0 Then 'Poziom 3
                        _sourcePage.Elements.Add(New PageElements.Line(CSng(m.Edge.Width - Imposition.ImpositionHelper.RegistrationOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PI3.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), m.Edge.Width, CSng(PI3.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                    End If

                    If PI4.Value > 0 Then 'Poziom 4
                        _sourcePage.Elements.Add(New PageElements.Line(0, CSng(PI4.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), CSng(Imposition.ImpositionHelper.RegistrationSizeMm - ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PI4.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                    End If
                    If PI4.Value > 0 Then 'Poziom 4
                        _sourcePage.Elements.Add(New PageElements.Line(CSng(m.Edge.Width - Imposition.ImpositionHelper.RegistrationOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PI4.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), m.Edge.Width, CSng(PI4.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                    End If

                    If PI5.Value > 0 Then 'Poziom 5
                        _sourcePage.Elements.Add(New PageElements.Line(0, CSng(PI5.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), CSng(Imposition.ImpositionHelper.RegistrationSizeMm - ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PI5.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                    End If
                    If PI5.Value > 0 Then 'Poziom 5
                        _sourcePage.Elements.Add(New PageElements.Line(CSng(m.Edge.Width - Imposition.ImpositionHelper.RegistrationOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PI5.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), m.Edge.Width, CSng(PI5.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                    End If

                    ' This ends the horizontal marks of the RB_JakNieparzyste block. The mirror
                    ' options after it are tested even when this option is checked, so checking
                    ' both adds two sets of marks to each even page.
                    If PI6.Value > 0 Then 'Poziom 6
                        _sourcePage.Elements.Add(New PageElements.Line(0, CSng(PI6.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), CSng(Imposition.ImpositionHelper.RegistrationSizeMm - ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PI6.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                    End If
                    If PI6.Value > 0 Then 'Poziom 6
                        _sourcePage.Elements.Add(New PageElements.Line(CSng(m.Edge.Width - Imposition.ImpositionHelper.RegistrationOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PI6.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), m.Edge.Width, CSng(PI6.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                    End If

                End If
                ' Each mirror sub-option is tested on its own, so every checked one adds its own
                ' set of marks.
                If RB_Symetrycznie.Checked = True Then
                    ' Vertical mirroring moves only the vertical marks. Horizontal marks keep
                    ' their odd-page positions.
                    If RB_Sym_Pionowe.Checked = True Then
                        ' Mirrored vertical marks are measured from the right instead of the left.
                        ' The x below simplifies to Edge.Width minus RegistrationOffsetMm minus
                        ' the converted offset. With Edge.Width 600, RegistrationOffsetMm 30 and
                        ' PZ1 at 50 mm it is 600 - 30 - 141.732 = 428.268. On an odd page with
                        ' RegistrationSizeMm 30 the same mark sits at 30 + 141.732 = 171.732.
                        Dim sym As Single = (m.Edge.Width - Imposition.ImpositionHelper.RegistrationOffsetMm - Imposition.ImpositionHelper.RegistrationSizeMm)
                        ' sym only moves the reference line. The formula still adds
                        ' RegistrationSizeMm, which cancels the RegistrationSizeMm subtracted
                        ' inside sym, so the mirrored x depends on RegistrationOffsetMm but not on
                        ' RegistrationSizeMm.
                        If PZ1.Value > 0 Then 'Pionow 1
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(sym - PZ1.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), 0, CSng(sym - PZ1.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(Imposition.ImpositionHelper.FoldLengthMm - ZnacznikiFalcOdleglosc.Value * 2.83464), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If
                        ' The lower segment keeps the same vertical extent as on odd pages, from
                        ' Edge.Height - FoldOffsetMm plus the gap down to Edge.Height. Only its x
                        ' is mirrored.
                        If PZ1.Value > 0 Then 'Pionow 1
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(sym - PZ1.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(m.Edge.Height - Imposition.ImpositionHelper.FoldOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(sym - PZ1.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), m.Edge.Height, ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If

                        ' PZ2 at 80 mm, mirrored with Edge.Width 600 and RegistrationOffsetMm 30,
                        ' gives 600 - 30 - 226.771 = 343.229.
                        If PZ2.Value > 0 Then 'Pionow 2
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(sym - PZ2.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), 0, CSng(sym - PZ2.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(Imposition.ImpositionHelper.FoldLengthMm - ZnacznikiFalcOdleglosc.Value * 2.83464), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If
                        If PZ2.Value > 0 Then 'Pionow 2
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(sym - PZ2.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(m.Edge.Height - Imposition.ImpositionHelper.FoldOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(sym - PZ2.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), m.Edge.Height, ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If

                        ' Larger spinner values move mirrored marks left, towards the origin,
                        ' while on odd pages they move right. A value large enough to make x
                        ' negative places the mark off the left edge.
                        If PZ3.Value > 0 Then 'Pionow 3
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(sym - PZ3.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), 0, CSng(sym - PZ3.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(Imposition.ImpositionHelper.FoldLengthMm - ZnacznikiFalcOdleglosc.Value * 2.83464), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If
                        If PZ3.Value > 0 Then 'Pionow 3
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(sym - PZ3.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(m.Edge.Height - Imposition.ImpositionHelper.FoldOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(sym - PZ3.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), m.Edge.Height, ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If

                        If PZ4.Value > 0 Then 'Pionow 4
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(sym - PZ4.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), 0, CSng(sym - PZ4.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(Imposition.ImpositionHelper.FoldLengthMm - ZnacznikiFalcOdleglosc.Value * 2.83464), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If
                        If PZ4.Value > 0 Then 'Pionow 4
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(sym - PZ4.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(m.Edge.Height - Imposition.ImpositionHelper.FoldOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(sym - PZ4.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), m.Edge.Height, ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If

                        If PZ5.Value > 0 Then 'Pionow 5
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(sym - PZ5.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), 0, CSng(sym - PZ5.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(Imposition.ImpositionHelper.FoldLengthMm - ZnacznikiFalcOdleglosc.Value * 2.83464), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If
                        If PZ5.Value > 0 Then 'Pionow 5
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(sym - PZ5.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(m.Edge.Height - Imposition.ImpositionHelper.FoldOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(sym - PZ5.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), m.Edge.Height, ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If

                        ' The mirror is taken about the right inset, not the page centre. When
                        ' RegistrationOffsetMm equals RegistrationSizeMm, an odd-page x and its
                        ' mirrored x add up to Edge.Width: 171.732 + 428.268 = 600 with the
                        ' figures above.
                        If PZ6.Value > 0 Then 'Pionow 6
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(sym - PZ6.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), 0, CSng(sym - PZ6.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(Imposition.ImpositionHelper.FoldLengthMm - ZnacznikiFalcOdleglosc.Value * 2.83464), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If
                        If PZ6.Value > 0 Then 'Pionow 6
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(sym - PZ6.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(m.Edge.Height - Imposition.ImpositionHelper.FoldOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(sym - PZ6.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), m.Edge.Height, ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If

                        'Twuj poziom
                        If PI1.Value > 0 Then 'Poziom 1
                            ' In the vertical-mirror mode the horizontal marks are drawn at the
                            ' odd-page heights, so they line up with those on the page before.
                            _sourcePage.Elements.Add(New PageElements.Line(0, CSng(PI1.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), CSng(Imposition.ImpositionHelper.RegistrationSizeMm - ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PI1.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If
                        If PI1.Value > 0 Then 'Poziom 1
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(m.Edge.Width - Imposition.ImpositionHelper.RegistrationOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PI1.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), m.Edge.Width, CSng(PI1.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If

                        If PI2.Value > 0 Then 'Poziom 2
                            _sourcePage.Elements.Add(New PageElements.Line(0, CSng(PI2.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), CSng(Imposition.ImpositionHelper.RegistrationSizeMm - ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PI2.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If
                        If PI2.Value > 0 Then 'Poziom 2
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(m.Edge.Width - Imposition.ImpositionHelper.RegistrationOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PI2.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), m.Edge.Width, CSng(PI2.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If

                        If PI3.Value > 0 Then 'Poziom 3
                            _sourcePage.Elements.Add(New PageElements.Line(0, CSng(PI3.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), CSng(Imposition.ImpositionHelper.RegistrationSizeMm - ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PI3.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If
                        If PI3.Value > 0 Then 'Poziom 3
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(m.Edge.Width - Imposition.ImpositionHelper.RegistrationOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PI3.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), m.Edge.Width, CSng(PI3.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If

                        If PI4.Value > 0 Then 'Poziom 4
                            _sourcePage.Elements.Add(New PageElements.Line(0, CSng(PI4.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), CSng(Imposition.ImpositionHelper.RegistrationSizeMm - ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PI4.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If
                        If PI4.Value > 0 Then 'Poziom 4
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(m.Edge.Width - Imposition.ImpositionHelper.RegistrationOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PI4.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), m.Edge.Width, CSng(PI4.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If

                        If PI5.Value > 0 Then 'Poziom 5
                            _sourcePage.Elements.Add(New PageElements.Line(0, CSng(PI5.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), CSng(Imposition.ImpositionHelper.RegistrationSizeMm - ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PI5.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If
                        If PI5.Value > 0 Then 'Poziom 5
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(m.Edge.Width - Imposition.ImpositionHelper.RegistrationOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PI5.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), m.Edge.Width, CSng(PI5.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If

                        If PI6.Value > 0 Then 'Poziom 6
                            _sourcePage.Elements.Add(New PageElements.Line(0, CSng(PI6.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), CSng(Imposition.ImpositionHelper.RegistrationSizeMm - ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PI6.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If
                        If PI6.Value > 0 Then 'Poziom 6
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(m.Edge.Width - Imposition.ImpositionHelper.RegistrationOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PI6.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), m.Edge.Width, CSng(PI6.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If
                    End If
                    ' Horizontal mirroring moves only the horizontal marks.
                    If RB_Sym_Poziome.Checked = True Then
                        ' Mirrored horizontal marks are measured up from the bottom. The y below
                        ' simplifies to Edge.Height minus FoldOffsetMm minus the converted offset. With
                        ' Edge.Height 800, FoldOffsetMm 20 and PI1 at 100 mm it is 800 - 20 - 283.464 =
                        ' 496.536. Vertical marks in this mode keep their odd-page positions.
                        Dim sym As Single = (m.Edge.Height - Imposition.ImpositionHelper.FoldLengthMm - Imposition.ImpositionHelper.FoldOffsetMm)
                        ' In this mode the vertical marks repeat the odd-page positions unchanged.
                        ' Only the PI marks further down are mirrored.
                        If PZ1.Value > 0 Then 'Pionow 1
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(PZ1.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), 0, CSng(PZ1.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(Imposition.ImpositionHelper.FoldLengthMm - ZnacznikiFalcOdleglosc.Value * 2.83464), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If
                        If PZ1.Value > 0 Then 'Pionow 1
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(PZ1.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(m.Edge.Height - Imposition.ImpositionHelper.FoldOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PZ1.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), m.Edge.Height, ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If

                        If PZ2.Value > 0 Then 'Pionow 2
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(PZ2.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), 0, CSng(PZ2.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(Imposition.ImpositionHelper.FoldLengthMm - ZnacznikiFalcOdleglosc.Value * 2.83464), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If
                        If PZ2.Value > 0 Then 'Pionow 2
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(PZ2.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(m.Edge.Height - Imposition.ImpositionHelper.FoldOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PZ2.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), m.Edge.Height, ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If

                        If PZ3.Value > 0 Then 'Pionow 3
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(PZ3.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), 0, CSng(PZ3.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(Imposition.ImpositionHelper.FoldLengthMm - ZnacznikiFalcOdleglosc.Value * 2.83464), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If
                        If PZ3.Value > 0 Then 'Pionow 3
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(PZ3.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(m.Edge.Height - Imposition.ImpositionHelper.FoldOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PZ3.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), m.Edge.Height, ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If

                        If PZ4.Value > 0 Then 'Pionow 4
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(PZ4.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), 0, CSng(PZ4.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(Imposition.ImpositionHelper.FoldLengthMm - ZnacznikiFalcOdleglosc.Value * 2.83464), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If
                        If PZ4.Value > 0 Then 'Pionow 4
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(PZ4.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(m.Edge.Height - Imposition.ImpositionHelper.FoldOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PZ4.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), m.Edge.Height, ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If

                        If PZ5.Value > 0 Then 'Pionow 5
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(PZ5.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), 0, CSng(PZ5.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(Imposition.ImpositionHelper.FoldLengthMm - ZnacznikiFalcOdleglosc.Value * 2.83464), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If
                        If PZ5.Value > 0 Then 'Pionow 5
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(PZ5.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(m.Edge.Height - Imposition.ImpositionHelper.FoldOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PZ5.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), m.Edge.Height, ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If

                        If PZ6.Value > 0 Then 'Pionow 6
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(PZ6.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), 0, CSng(PZ6.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(Imposition.ImpositionHelper.FoldLengthMm - ZnacznikiFalcOdleglosc.Value * 2.83464), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If
                        If PZ6.Value > 0 Then 'Pionow 6
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(PZ6.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(m.Edge.Height - Imposition.ImpositionHelper.FoldOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(PZ6.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), m.Edge.Height, ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If

                        'Twuj poziom
                        If PI1.Value > 0 Then 'Poziom 1
                            ' Left segment at the mirrored height Edge.Height - FoldOffsetMm - offset.
                            ' Its x range is the same as on odd pages.
                            _sourcePage.Elements.Add(New PageElements.Line(0, CSng(sym - PI1.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), CSng(Imposition.ImpositionHelper.RegistrationSizeMm - ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(sym - PI1.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If
                        ' The right segment keeps its odd-page x range, from Edge.Width -
                        ' RegistrationOffsetMm plus the gap to the right edge. Only its height is
                        ' mirrored.
                        If PI1.Value > 0 Then 'Poziom 1
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(m.Edge.Width - Imposition.ImpositionHelper.RegistrationOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(sym - PI1.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), m.Edge.Width, CSng(sym - PI1.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If

                        ' PI2 at 50 mm, with Edge.Height 800 and FoldOffsetMm 20, lands at 800 -
                        ' 20 - 141.732 = 638.268.
                        If PI2.Value > 0 Then 'Poziom 2
                            _sourcePage.Elements.Add(New PageElements.Line(0, CSng(sym - PI2.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), CSng(Imposition.ImpositionHelper.RegistrationSizeMm - ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(sym - PI2.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If
                        If PI2.Value > 0 Then 'Poziom 2
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(m.Edge.Width - Imposition.ImpositionHelper.RegistrationOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(sym - PI2.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), m.Edge.Width, CSng(sym - PI2.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If

                        ' The mirror pairs FoldOffsetMm at the bottom with FoldLengthMm at the
                        ' top. When the two are equal, an odd-page y and its mirrored y add up to
                        ' Edge.Height: 303.464 + 496.536 = 800 for PI1 at 100 mm.
                        If PI3.Value > 0 Then 'Poziom 3
                            _sourcePage.Elements.Add(New PageElements.Line(0, CSng(sym - PI3.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), CSng(Imposition.ImpositionHelper.RegistrationSizeMm - ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(sym - PI3.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If
                        If PI3.Value > 0 Then 'Poziom 3
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(m.Edge.Width - Imposition.ImpositionHelper.RegistrationOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(sym - PI3.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), m.Edge.Width, CSng(sym - PI3.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If

                        ' Larger PI values move mirrored marks up the page, the reverse of odd
                        ' pages. Once the converted offset exceeds Edge.Height - FoldOffsetMm, y
                        ' becomes negative and the mark lies above the page.
                        If PI4.Value > 0 Then 'Poziom 4
                            _sourcePage.Elements.Add(New PageElements.Line(0, CSng(sym - PI4.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), CSng(Imposition.ImpositionHelper.RegistrationSizeMm - ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(sym - PI4.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If
                        If PI4.Value > 0 Then 'Poziom 4
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(m.Edge.Width - Imposition.ImpositionHelper.RegistrationOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(sym - PI4.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), m.Edge.Width, CSng(sym - PI4.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If

                        If PI5.Value > 0 Then 'Poziom 5
                            _sourcePage.Elements.Add(New PageElements.Line(0, CSng(sym - PI5.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), CSng(Imposition.ImpositionHelper.RegistrationSizeMm - ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(sym - PI5.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If
                        If PI5.Value > 0 Then 'Poziom 5
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(m.Edge.Width - Imposition.ImpositionHelper.RegistrationOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(sym - PI5.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), m.Edge.Width, CSng(sym - PI5.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If

                        If PI6.Value > 0 Then 'Poziom 6
                            _sourcePage.Elements.Add(New PageElements.Line(0, CSng(sym - PI6.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), CSng(Imposition.ImpositionHelper.RegistrationSizeMm - ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(sym - PI6.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If
                        If PI6.Value > 0 Then 'Poziom 6
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(m.Edge.Width - Imposition.ImpositionHelper.RegistrationOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(sym - PI6.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), m.Edge.Width, CSng(sym - PI6.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If

                    End If
                    ' This test does not exclude the two sub-options above. An even page with
                    ' RB_Sym_Pionowe and this option both checked gets the mirrored vertical marks
                    ' twice at the same x, plus horizontal marks at both the plain and the
                    ' mirrored heights.
                    If RB_Sym_PoziomePionowe.Checked = True Then
                        ' Both mirrors at once. sym_w moves vertical marks in from the right as in
                        ' the vertical mode, and sym_h moves horizontal marks up from the bottom
                        ' as in the horizontal mode.
                        Dim sym_h As Single = (m.Edge.Height - Imposition.ImpositionHelper.FoldLengthMm - Imposition.ImpositionHelper.FoldOffsetMm)
                        ' sym_w equals sym in the vertical-mirror block, and sym_h equals sym in
                        ' the horizontal block. Each mark therefore lands where the single-axis
                        ' mode for its direction would put it.
                        Dim sym_w As Single = (m.Edge.Width - Imposition.ImpositionHelper.RegistrationOffsetMm - Imposition.ImpositionHelper.RegistrationSizeMm)
                        If PZ1.Value > 0 Then 'Pionow 1
                            ' With Edge.Width 600 and RegistrationOffsetMm 30, PZ1 at 50 mm gives
                            ' 428.268 here, the same x as in the vertical-mirror mode.
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(sym_w - PZ1.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), 0, CSng(sym_w - PZ1.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(Imposition.ImpositionHelper.FoldLengthMm - ZnacznikiFalcOdleglosc.Value * 2.83464), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If
                        If PZ1.Value > 0 Then 'Pionow 1
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(sym_w - PZ1.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(m.Edge.Height - Imposition.ImpositionHelper.FoldOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(sym_w - PZ1.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), m.Edge.Height, ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If

                        If PZ2.Value > 0 Then 'Pionow 2
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(sym_w - PZ2.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), 0, CSng(sym_w - PZ2.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(Imposition.ImpositionHelper.FoldLengthMm - ZnacznikiFalcOdleglosc.Value * 2.83464), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If
                        If PZ2.Value > 0 Then 'Pionow 2
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(sym_w - PZ2.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(m.Edge.Height - Imposition.ImpositionHelper.FoldOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(sym_w - PZ2.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), m.Edge.Height, ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If

                        If PZ3.Value > 0 Then 'Pionow 3
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(sym_w - PZ3.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), 0, CSng(sym_w - PZ3.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(Imposition.ImpositionHelper.FoldLengthMm - ZnacznikiFalcOdleglosc.Value * 2.83464), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If
                        If PZ3.Value > 0 Then 'Pionow 3
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(sym_w - PZ3.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(m.Edge.Height - Imposition.ImpositionHelper.FoldOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(sym_w - PZ3.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), m.Edge.Height, ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If

                        If PZ4.Value > 0 Then 'Pionow 4
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(sym_w - PZ4.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), 0, CSng(sym_w - PZ4.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(Imposition.ImpositionHelper.FoldLengthMm - ZnacznikiFalcOdleglosc.Value * 2.83464), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If
                        If PZ4.Value > 0 Then 'Pionow 4
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(sym_w - PZ4.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(m.Edge.Height - Imposition.ImpositionHelper.FoldOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(sym_w - PZ4.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), m.Edge.Height, ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If

                        If PZ5.Value > 0 Then 'Pionow 5
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(sym_w - PZ5.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), 0, CSng(sym_w - PZ5.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(Imposition.ImpositionHelper.FoldLengthMm - ZnacznikiFalcOdleglosc.Value * 2.83464), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If
                        If PZ5.Value > 0 Then 'Pionow 5
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(sym_w - PZ5.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(m.Edge.Height - Imposition.ImpositionHelper.FoldOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(sym_w - PZ5.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), m.Edge.Height, ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If

                        If PZ6.Value > 0 Then 'Pionow 6
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(sym_w - PZ6.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), 0, CSng(sym_w - PZ6.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(Imposition.ImpositionHelper.FoldLengthMm - ZnacznikiFalcOdleglosc.Value * 2.83464), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If
                        If PZ6.Value > 0 Then 'Pionow 6
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(sym_w - PZ6.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), CSng(m.Edge.Height - Imposition.ImpositionHelper.FoldOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(sym_w - PZ6.Value * 2.83464 + Imposition.ImpositionHelper.RegistrationSizeMm), m.Edge.Height, ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If

                        'Twuj poziom
                        If PI1.Value > 0 Then 'Poziom 1
                            ' With Edge.Height 800, FoldLengthMm 20 and FoldOffsetMm 20, sym_h is
                            ' 760. PI1 at 100 mm then gives 760 - 283.464 + 20 = 496.536, the same
                            ' height as in the horizontal-mirror mode.
                            _sourcePage.Elements.Add(New PageElements.Line(0, CSng(sym_h - PI1.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), CSng(Imposition.ImpositionHelper.RegistrationSizeMm - ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(sym_h - PI1.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If
                        If PI1.Value > 0 Then 'Poziom 1
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(m.Edge.Width - Imposition.ImpositionHelper.RegistrationOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(sym_h - PI1.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), m.Edge.Width, CSng(sym_h - PI1.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If

                        If PI2.Value > 0 Then 'Poziom 2
                            _sourcePage.Elements.Add(New PageElements.Line(0, CSng(sym_h - PI2.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), CSng(Imposition.ImpositionHelper.RegistrationSizeMm - ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(sym_h - PI2.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If
                        If PI2.Value > 0 Then 'Poziom 2
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(m.Edge.Width - Imposition.ImpositionHelper.RegistrationOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(sym_h - PI2.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), m.Edge.Width, CSng(sym_h - PI2.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If

                        If PI3.Value > 0 Then 'Poziom 3
                            _sourcePage.Elements.Add(New PageElements.Line(0, CSng(sym_h - PI3.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), CSng(Imposition.ImpositionHelper.RegistrationSizeMm - ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(sym_h - PI3.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If
                        If PI3.Value > 0 Then 'Poziom 3
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(m.Edge.Width - Imposition.ImpositionHelper.RegistrationOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(sym_h - PI3.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), m.Edge.Width, CSng(sym_h - PI3.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If

                        If PI4.Value > 0 Then 'Poziom 4
                            _sourcePage.Elements.Add(New PageElements.Line(0, CSng(sym_h - PI4.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), CSng(Imposition.ImpositionHelper.RegistrationSizeMm - ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(sym_h - PI4.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If
                        If PI4.Value > 0 Then 'Poziom 4
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(m.Edge.Width - Imposition.ImpositionHelper.RegistrationOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(sym_h - PI4.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), m.Edge.Width, CSng(sym_h - PI4.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If

                        If PI5.Value > 0 Then 'Poziom 5
                            _sourcePage.Elements.Add(New PageElements.Line(0, CSng(sym_h - PI5.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), CSng(Imposition.ImpositionHelper.RegistrationSizeMm - ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(sym_h - PI5.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If
                        If PI5.Value > 0 Then 'Poziom 5
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(m.Edge.Width - Imposition.ImpositionHelper.RegistrationOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(sym_h - PI5.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), m.Edge.Width, CSng(sym_h - PI5.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If

                        ' PI6 is the last mark of the last mode. Whatever combination of options
                        ' was checked, the page is added to docOUT right after these blocks.
                        If PI6.Value > 0 Then 'Poziom 6
                            _sourcePage.Elements.Add(New PageElements.Line(0, CSng(sym_h - PI6.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), CSng(Imposition.ImpositionHelper.RegistrationSizeMm - ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(sym_h - PI6.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If
                        If PI6.Value > 0 Then 'Poziom 6
                            _sourcePage.Elements.Add(New PageElements.Line(CSng(m.Edge.Width - Imposition.ImpositionHelper.RegistrationOffsetMm + ZnacznikiFalcOdleglosc.Value * 2.83464), CSng(sym_h - PI6.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), m.Edge.Width, CSng(sym_h - PI6.Value * 2.83464 + Imposition.ImpositionHelper.FoldLengthMm), ZnacznikiFalcGrubosc.Value, spot_color_falc))
                        End If
                    End If

                End If
            End If
            ' The page joins the output whether or not any mark was drawn on it.
            docOUT.Pages.Add(_sourcePage)

        Next

        ' Producer and Creator come from application settings. They are set on every completed
        ' run, independently of the option boxes below.
        docOUT.Producer = My.Settings.docProducer
        docOUT.Creator = My.Settings.docCreator

        ' Each metadata field falls back to the output file name when its options box is empty. A
        ' box holding only spaces is not empty and is used as typed.
        If Form_Opcje.TextBoxX_Autor.Text <> "" Then
            ' The text is copied as typed, including any leading or trailing spaces.
            docOUT.Author = Form_Opcje.TextBoxX_Autor.Text
        Else
            ' The fallback joins three parts with no separator: the source name without its
            ' extension, then PendingText, then ini_doc_w_pdf. For a source named "catalogue.pdf",
            ' the value starts with "catalogue" and is followed directly by the other two values.
            docOUT.Author = IO.Path.GetFileNameWithoutExtension(_selectedFilePath) & SettingsExport.SettingsFileWriter.PendingText & Impozycjoner.Dodatkowe_Użyj_Tagow.Form_PDF_Tagi.ini_doc_w_pdf
        End If

        ' Title, Subject and Keywords follow the same pattern as Author, each checked on its own.
        ' Filling one box does not change the fallback used for the others.
        If Form_Opcje.TextBoxX_Tytul.Text <> "" Then
            docOUT.Title = Form_Opcje.TextBoxX_Tytul.Text
        Else
            docOUT.Title = IO.Path.GetFileNameWithoutExtension(_selectedFilePath) & SettingsExport.SettingsFileWriter.PendingText & Impozycjoner.Dodatkowe_Użyj_Tagow.Form_PDF_Tagi.ini_doc_w_pdf
        End If

        If Form_Opcje.TextBoxX_Temat.Text <> "" Then
            docOUT.Subject = Form_Opcje.TextBoxX_Temat.Text
        Else
            ' An empty Subject box yields the same string as the Author and Title fallbacks, so a
            ' run with all four boxes empty gives four identical metadata values.
            docOUT.Subject = IO.Path.GetFileNameWithoutExtension(_selectedFilePath) & SettingsExport.SettingsFileWriter.PendingText & Impozycjoner.Dodatkowe_Użyj_Tagow.Form_PDF_Tagi.ini_doc_w_pdf
        End If

        If Form_Opcje.TextBoxX_Keywords.Text <> "" Then
            docOUT.Keywords = Form_Opcje.TextBoxX_Keywords.Text
        Else
            ' This fallback string is also the name Draw writes below, so with an empty box the
            ' Keywords value equals the output file name.
            docOUT.Keywords = IO.Path.GetFileNameWithoutExtension(_selectedFilePath) & SettingsExport.SettingsFileWriter.PendingText & Impozycjoner.Dodatkowe_Użyj_Tagow.Form_PDF_Tagi.ini_doc_w_pdf
        End If

        ' Draw runs on the UI thread and can take a while for many pages. This text, and the
        ' Refresh after it, are the last update the user sees until the file has been written.
        ProgressBar_Postep.Text = Messages.txtCzekaj_zapisywanie_pliku & "..."
        Me.Refresh()

        ' Output goes to a "- IMP -" subfolder beside the source file. It is named from the source
        ' name plus PendingText and ini_doc_w_pdf, and no extension is added here. The folder is
        ' not created in this method. The same name is built again for the metadata fallbacks and
        ' for the open below, so all of them must change together.
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(_selectedFilePath) & "\- IMP -")
        ' Draw writes the whole document in one call, including every imported page. It is the
        ' first point in the run where anything reaches disk. No Try block surrounds it in this
        ' method, so if writing fails, the exception leaves the method before the cleanup and
        ' re-enabling below.
        docOUT.Draw(IO.Path.GetDirectoryName(_selectedFilePath) & "\- IMP -\" & IO.Path.GetFileNameWithoutExtension(_selectedFilePath) & SettingsExport.SettingsFileWriter.PendingText & Impozycjoner.Dodatkowe_Użyj_Tagow.Form_PDF_Tagi.ini_doc_w_pdf)
        ' Opens the source folder, not the subfolder, through the shell. The form's TopMost state
        ' is passed as the argument text.
        Process.Start(IO.Path.GetDirectoryName(_selectedFilePath), CStr(Me.TopMost))

        ' Opens the written file with its associated program. This must follow Draw so the file
        ' exists.
        Process.Start(IO.Path.GetDirectoryName(_selectedFilePath) & "\- IMP -\" & IO.Path.GetFileNameWithoutExtension(_selectedFilePath) & SettingsExport.SettingsFileWriter.PendingText & Impozycjoner.Dodatkowe_Użyj_Tagow.Form_PDF_Tagi.ini_doc_w_pdf)
        ' Restores the default cursor now that the long work is over. Cursor.Current only holds
        ' until the next mouse message, so it is not a lasting setting.
        Windows.Forms.Cursor.Current = Cursors.Default
        ' Value, Text and Visible are reset in the same order as on the cancel path, so both ways
        ' out leave the bar in the same state.
        ProgressBar_Postep.Value = 0
        ProgressBar_Postep.Text = ""
        ProgressBar_Postep.Visible = False
        Windows.Forms.Cursor.Current = Cursors.Default

        ' Restores the controls to enabled at the end of a completed run.
        GP_PDF.Enabled = True
        ' These controls are set back to enabled only here, and this method never disables them. A
        ' cancelled run or an exception leaves them as they were when the run started.
        GP_PDF.Enabled = True
        GP_Parametry.Enabled = True
        Button_Falcuj.Enabled = True
        TableLayoutPanel4.Enabled = True
        ButtonX_Test.Enabled = True
        ProgressBar_Postep.Visible = False
        ' Repaints so that the re-enabled controls and the hidden bar show at once, before the
        ' form may close below.
        Me.Refresh()
        ' When ChB_Zamknij is set, the form closes once the file is written and opened.
        If ChB_Zamknij.Value Then
            ' Process.Start returns without waiting for the launched programs, so the form can
            ' close while the folder window and the document are still opening.
            Me.Close()
        End If
    End Sub

#End Region


End Class
End Namespace
