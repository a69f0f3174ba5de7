' Turns each page of the PDF at _filePath into its own output PDF: a sheet of _cropX by _cropY mm
' with the page placed on it and optional marks drawn around it in one chosen colour. The click
' handler asks where to save and builds the mark colour once. Then, for every page, it builds a
' Document with a single Page, places the source page (turned 90° in landscape mode), and adds the
' marks picked by style buttons A–E and the counts nud_LMTop and nud_LMBottom. It writes each file
' as it goes. All geometry is worked in millimetres from the form's numeric controls and class
' fields and turned into points by multiplying by 2.83464 (about 72/25.4). Each output name is the
' chosen folder and base name plus a page label, the page number and text taken from
' Dodatkowe_Opcje. When sb_270 is on, each written file is read back through a temporary _OBR.pdf
' and written again turned by 270°.
Imports DevComponents.DotNetBar
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.Merger
Imports System.IO
Imports DevComponents.AdvTree

Namespace Impozycjoner
Partial Public Class Dodatkowe_Ploterownica
    Inherits DevComponents.DotNetBar.Office2007Form

    Private Sub SaveButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX_Wykonaj.Click
        ' Nothing in this method sets CancelButton back, so after one run Escape no longer
        ' triggers the form's cancel button, even if the dialog below is cancelled.
        Me.CancelButton = Nothing ' usuniecie escape button by umozliwi anulowanie zadania

        ' The dialog opens on the source file's own name and folder, so accepting it unchanged
        ' builds the output names from the source's base name.
        SaveFileDialog1.FileName = Path.GetFileName(_filePath)
        SaveFileDialog1.InitialDirectory = Path.GetDirectoryName(_filePath)

        ' The overwrite prompt is off because the name picked here is never written as is. Each
        ' real output name gets a page label and number added, and existing files are checked one
        ' page at a time further down through CanCreateOutputFile.
        SaveFileDialog1.OverwritePrompt = False
        ' Only OK goes on. Cancel leaves the files, _markerColor and the ResourceMap untouched.
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Only the folder and the base name of savePath are used; its extension is dropped.
            Dim savePath As String = SaveFileDialog1.FileName
            ' The wait cursor stays until the method ends or returns early. Both early returns and
            ' the normal end set it back to Default.
            Cursor = Cursors.WaitCursor

            ' kolorystyka markeryA,B,C,D
            If _useShadeColor = False Then
                ' The four colour fields are percentages, scaled here to 0–1 for CmykColor. For
                ' example, 100, 0, 0, 0 becomes 1, 0, 0, 0, which is pure cyan.
                _markerColor = New CmykColor(_colorCyan / 100, _colorMagenta / 100, _colorYellow / 100, _colorBlack / 100)
            End If

            If _useShadeColor = True Then
                ' In shade mode the same CMYK values become the alternate colour of a named spot
                ' ink, and _markerShade is used as the tint of that ink.
                Dim mmCol1 As New CmykColor(_colorCyan / 100, _colorMagenta / 100, _colorYellow / 100, _colorBlack / 100)

                Dim spinCol As New SpotColorInk(_markerColorName, mmCol1)
                _markerColor = New SpotColor(_markerShade, spinCol)

                ' The name "Rejestracja" replaces the spot colour just built with
                ' ImpositionHelper.RegistrationSpotInk, so for that name the CMYK fields have no
                ' effect on the marks.
                If _markerColorName = "Rejestracja" Then
                    _markerColor = New SpotColor(_markerShade, Imposition.ImpositionHelper.RegistrationSpotInk)
                End If

                If _markerColorName <> "Rejestracja" Then
                    ' Removing before adding keeps a single ResourceMap entry per ink name, so a
                    ' reused name has its stored values replaced. The value is the four
                    ' percentages joined by commas, for example "100,0,0,0". The registration name
                    ' is never stored.
                    SettingsExport.SettingsFileWriter.ResourceMap.Remove(_markerColorName)
                    SettingsExport.SettingsFileWriter.ResourceMap.Add(_markerColorName, _colorCyan & "," & _colorMagenta & "," & _colorYellow & "," & _colorBlack)
                End If
            End If

            Cursor = Cursors.WaitCursor
            ' PDFFiles is both the source page number handed to ImportedPageArea and the number
            ' written into the output file name.
            Dim PDFFiles As Integer = 0
            ' The page spinner's Maximum is taken as the page count. If it is below 1 the loop
            ' does not run, no file is written, and the output folder is still opened at the end.
            For PDFFiles = 1 To nud_Filepage.Maximum
                Dim pdfFile As New Document()
                ' _markersVisible is reset for every page, so the even and odd choice is made page
                ' by page.
                _markersVisible = False
                ' With more than one page, the All, Even and Odd buttons pick which pages get
                ' marks. For example, four pages with Even checked put marks on pages 2 and 4
                ' only, leaving 1 and 3 plain. If none of the three is checked, no page gets
                ' marks.
                If nud_Filepage.Maximum > 1 Then
                    If btn_All.Checked = True Then _markersVisible = True
                    If btn_Even.Checked = True And PDFFiles Mod 2 = 0 Then _markersVisible = True
                    If btn_Odd.Checked = True And PDFFiles Mod 2 = 1 Then _markersVisible = True
                End If

                ' A single-page file always gets marks, whatever the three buttons say.
                If nud_Filepage.Maximum = 1 Then _markersVisible = True

                ' The sheet is _cropX by _cropY mm converted to points. For example, 320 by 450 mm
                ' gives a page of about 907.09 by 1275.59 pt. The page is built without margins.
                Dim sheet As New Page(_cropX * (72 / 25.4), _cropY * (72 / 25.4), 0)

                If _isLandscape = False Then
                    ' _artworkX is the left margin plus the marker band plus the X gap. For
                    ' example, 10 + 5 + 3 gives 18 mm. Both orientations compute the two fields
                    ' the same way.
                    _artworkX = nud_MarginesCzolowy.Value + _markerBandWidth + nud_MM_X.Value
                    _artworkY = nud_MarginesLP.Value + _markerBandWidth + nud_MM_Y.Value

                    ' Places source page PDFFiles centred in a span of _artworkWidth mm that starts
                    ' _artworkX mm in, and centres it vertically on the sheet. For example,
                    ' _cropY 300 and _cropHeight 280 give a 10 mm top offset, which is 28.35 pt.
                    Dim placePg As New ImportedPageArea(_filePath, PDFFiles, (_artworkX + (_artworkWidth - _cropWidth) / 2) * 2.83464, (_cropY - _cropHeight) / 2 * 2.83464, 1)
                    ' The placed area is the crop size in points, at scale 1. For example,
                    ' _artworkX 18, _artworkWidth 200 and _cropWidth 190 give an x of (18 + 5) mm,
                    ' which is about 65.20 pt.
                    placePg.Width = _cropWidth * 2.83464
                    placePg.Height = _cropHeight * 2.83464
                    sheet.Elements.Add(placePg)
                    ' The angle is set after the area is added to the sheet; the value 0 leaves
                    ' the page upright.
                    placePg.Angle = 0
                End If

                If _isLandscape = True Then
                    _artworkX = nud_MarginesCzolowy.Value + _markerBandWidth + nud_MM_X.Value
                    _artworkY = nud_MarginesLP.Value + _markerBandWidth + nud_MM_Y.Value

                    ' For the quarter turn, x is measured from the far end of the _artworkWidth
                    ' span instead of the near one, with the same centring offset.
                    Dim placePgR As New ImportedPageArea(_filePath, PDFFiles, (_artworkX - (_artworkWidth - _cropWidth) / 2 + _artworkWidth) * 2.83464, (_cropY - _cropHeight) / 2 * 2.83464, 1)

                    ' Width and height are swapped for the turned page. With the same numbers as
                    ' above, x is 18 − 5 + 200 = 213 mm, about 603.78 pt.
                    placePgR.Width = _cropHeight * 2.83464
                    placePgR.Height = _cropWidth * 2.83464
                    sheet.Elements.Add(placePgR)
                    placePgR.Angle = 90
                End If


                ' Every mark and the KN line sit inside this test. The placed page itself is drawn
                ' on every sheet whether marks are on or not.
                If _markersVisible = True Then
                    ' Frame D is drawn in addition to any of the other styles, not instead of
                    ' them. It is an outline of thickness nud_GruboscMarkera in _markerColor.
                    If btn_MarkerD.Checked = True Then
                        ' Frame D runs through the centres of the corner cells, hence the
                        ' _markerLength/2 inset. Its width and height equal the spans between the
                        ' left and right corners and between the top and bottom corners used
                        ' below.
                        sheet.Elements.Add(New PageElements.Rectangle((nud_MarginesCzolowy.Value + _markerLength / 2) * 2.83464, (nud_MarginesLP.Value + _markerLength / 2) * 2.83464, (_markerBandWidth + nud_MM_X.Value + _artworkWidth + nud_MM_X.Value) * 2.83464, (_markerBandWidth + nud_MM_Y.Value + _artworkHeight + nud_MM_Y.Value) * 2.83464, _markerColor, nud_GruboscMarkera.Value * 2.83464))
                    End If

                    ' Markery narożniki-------------------
                    If nud_LMTop.Value >= 1 Then

                        ' The top-left marks need nud_LMTop of at least 1, while the top-right
                        ' marks need more than 1. The count therefore includes both corners, and a
                        ' value of 1 gives only the left-hand marks.
                        If btn_MarkerA.Checked = True Or btn_MarkerB.Checked = True Or btn_MarkerC.Checked = True Then
                            If btn_MarkerA.Checked = True Then
                                ' A is an L with arms _markerLength long and its inner corner at
                                ' _markerLength from both margins. For example, _markerLength 5 gives
                                ' arms of 14.17 pt.
                                Dim cornerPath As New PageElements.Path((nud_MarginesCzolowy.Value + _markerLength) * 2.83464, nud_MarginesLP.Value * 2.83464, _markerColor, Nothing, nud_GruboscMarkera.Value * 2.83464, LineStyle.Solid, False)
                                cornerPath.SubPaths.Add(New PageElements.LineSubPath((nud_MarginesCzolowy.Value + _markerLength) * 2.83464, (nud_MarginesLP.Value + _markerLength) * 2.83464))
                                cornerPath.SubPaths.Add(New PageElements.LineSubPath(nud_MarginesCzolowy.Value * 2.83464, (nud_MarginesLP.Value + _markerLength) * 2.83464))

                                sheet.Elements.Add(cornerPath)
                            End If


                            If btn_MarkerB.Checked = True Then
                                ' B is an L whose corner lies on the margin point itself. It runs
                                ' from _markerLength below that point, up to the corner, and then
                                ' _markerLength to the right along the top margin.
                                Dim cornerPath As New PageElements.Path(nud_MarginesCzolowy.Value * 2.83464, (nud_MarginesLP.Value + _markerLength) * 2.83464, _markerColor, Nothing, nud_GruboscMarkera.Value * 2.83464, LineStyle.Solid, False)
                                cornerPath.SubPaths.Add(New PageElements.LineSubPath(nud_MarginesCzolowy.Value * 2.83464, nud_MarginesLP.Value * 2.83464))
                                cornerPath.SubPaths.Add(New PageElements.LineSubPath((nud_MarginesCzolowy.Value + _markerLength) * 2.83464, nud_MarginesLP.Value * 2.83464))

                                sheet.Elements.Add(cornerPath)
                            End If

                            If btn_MarkerC.Checked = True Then
                                ' C is a solid square with sides of nud_GruboscMarkera, placed
                                ' _scaleFactor in from both margins. For example, a thickness of
                                ' 0.5 gives a square of about 1.42 pt.
                                sheet.Elements.Add(New PageElements.Rectangle((nud_MarginesCzolowy.Value + _scaleFactor) * 2.83464, (nud_MarginesLP.Value + _scaleFactor) * 2.83464, nud_GruboscMarkera.Value * 2.83464, nud_GruboscMarkera.Value * 2.83464, 0, _markerColor))
                            End If
                        End If

                        If btn_MarkerE.Checked = True Then
                            ' E is a filled circle whose diameter equals the thickness, centred in
                            ' the _markerLength cell.
                            sheet.Elements.Add(New PageElements.Circle((nud_MarginesCzolowy.Value + _markerLength / 2) * 2.83464, (nud_MarginesLP.Value + _markerLength / 2) * 2.83464, nud_GruboscMarkera.Value / 2 * 2.83464, _markerColor, _markerColor, 0))
                        End If
                    End If

                    ' Markery naroznniki 2 ile----------------------
                    If nud_LMTop.Value > 1 Then
                        ' Call the right-hand x R: the left margin plus _markerBandWidth, plus
                        ' twice nud_MM_X, plus _artworkWidth. For example, 10 + 5 + 6 + 200 gives
                        ' 221 mm, about 626.46 pt. All right-hand marks on both rows are placed
                        ' from R.
                        If btn_MarkerA.Checked = True Or btn_MarkerC.Checked = True Then
                            If btn_MarkerA.Checked = True Then
                                ' Right-hand x is the left margin plus _markerBandWidth, plus nud_MM_X
                                ' twice, plus _artworkWidth. This is the same span that frame D
                                ' uses.
                                Dim cornerPath As New PageElements.Path((nud_MarginesCzolowy.Value + _markerBandWidth + nud_MM_X.Value + _artworkWidth + nud_MM_X.Value) * 2.83464, nud_MarginesLP.Value * 2.83464, _markerColor, Nothing, nud_GruboscMarkera.Value * 2.83464, LineStyle.Solid, False)
                                ' The top-right A mirrors the left one. It drops _markerLength
                                ' from the top margin at R and then runs _markerLength to the
                                ' right, so its inner corner sits at R on the line _markerLength
                                ' below the margin.
                                cornerPath.SubPaths.Add(New PageElements.LineSubPath((nud_MarginesCzolowy.Value + _markerBandWidth + nud_MM_X.Value + _artworkWidth + nud_MM_X.Value) * 2.83464, (nud_MarginesLP.Value + _markerLength) * 2.83464))
                                cornerPath.SubPaths.Add(New PageElements.LineSubPath((nud_MarginesCzolowy.Value + _markerBandWidth + nud_MM_X.Value + _artworkWidth + nud_MM_X.Value + _markerLength) * 2.83464, (nud_MarginesLP.Value + _markerLength) * 2.83464))
                                sheet.Elements.Add(cornerPath)
                            End If

                            If btn_MarkerC.Checked = True Then
                                sheet.Elements.Add(New PageElements.Rectangle((nud_MarginesCzolowy.Value + _markerBandWidth + nud_MM_X.Value + _artworkWidth + nud_MM_X.Value + _scaleFactor) * 2.83464, (nud_MarginesLP.Value + _scaleFactor) * 2.83464, nud_GruboscMarkera.Value * 2.83464, nud_GruboscMarkera.Value * 2.83464, 0, _markerColor))
                            End If
                        End If
                        If btn_MarkerB.Checked = True AndAlso btn_MarkerB.Checked = True Then
                            ' The top-right B starts nud_DlugoscMarkera left of R and runs
                            ' _markerLength right, then _markerLength down. When
                            ' nud_DlugoscMarkera equals _markerLength, its corner lands exactly on
                            ' R at the top margin.
                            Dim cornerPath As New PageElements.Path((nud_MarginesCzolowy.Value + _markerBandWidth + nud_MM_X.Value + _artworkWidth + nud_MM_X.Value - nud_DlugoscMarkera.Value) * 2.83464, nud_MarginesLP.Value * 2.83464, _markerColor, Nothing, nud_GruboscMarkera.Value * 2.83464, LineStyle.Solid, False)
                            cornerPath.SubPaths.Add(New PageElements.LineSubPath((nud_MarginesCzolowy.Value + _markerBandWidth + nud_MM_X.Value + _artworkWidth + nud_MM_X.Value - nud_DlugoscMarkera.Value + _markerLength) * 2.83464, nud_MarginesLP.Value * 2.83464))
                            cornerPath.SubPaths.Add(New PageElements.LineSubPath((nud_MarginesCzolowy.Value + _markerBandWidth + nud_MM_X.Value + _artworkWidth + nud_MM_X.Value - nud_DlugoscMarkera.Value + _markerLength) * 2.83464, (nud_MarginesLP.Value + _markerLength) * 2.83464))
                            sheet.Elements.Add(cornerPath)
                        End If

                        If btn_MarkerE.Checked = True Then
                            ' The top-right E circle sits _markerLength / 2 to the right of R and
                            ' _markerLength / 2 below the top margin, with a radius of half the
                            ' thickness.
                            sheet.Elements.Add(New PageElements.Circle((nud_MarginesCzolowy.Value + _markerBandWidth + nud_MM_X.Value + _artworkWidth + nud_MM_X.Value + _markerLength / 2) * 2.83464, (nud_MarginesLP.Value + _markerLength / 2) * 2.83464, nud_GruboscMarkera.Value / 2 * 2.83464, _markerColor, _markerColor, 0))
                        End If
                    End If

                    ' Lewy Dolny
                    If nud_LMBottom.Value >= 1 Then

                        ' Call the bottom y Bt; the bottom-left marks need nud_LMBottom of at
                        ' least 1. For example, a top margin of 10, band 5, two Y gaps of 3 and
                        ' _artworkHeight 280 give a Bt of 301 mm.
                        If btn_MarkerA.Checked = True Or btn_MarkerC.Checked = True Then
                            If btn_MarkerA.Checked = True Then
                                ' Bottom y is the top margin plus _markerBandWidth, plus nud_MM_Y twice,
                                ' plus _artworkHeight.
                                Dim cornerPath As New PageElements.Path(nud_MarginesCzolowy.Value * 2.83464, (nud_MarginesLP.Value + _markerBandWidth + nud_MM_Y.Value + _artworkHeight + nud_MM_Y.Value) * 2.83464, _markerColor, Nothing, nud_GruboscMarkera.Value * 2.83464, LineStyle.Solid, False)
                                cornerPath.SubPaths.Add(New PageElements.LineSubPath((nud_MarginesCzolowy.Value + _markerLength) * 2.83464, (nud_MarginesLP.Value + _markerBandWidth + nud_MM_Y.Value + _artworkHeight + nud_MM_Y.Value) * 2.83464))
                                cornerPath.SubPaths.Add(New PageElements.LineSubPath((nud_MarginesCzolowy.Value + _markerLength) * 2.83464, (nud_MarginesLP.Value + _markerBandWidth + nud_MM_Y.Value + _artworkHeight + nud_MM_Y.Value + _markerLength) * 2.83464))
                                sheet.Elements.Add(cornerPath)
                            End If
                            If btn_MarkerC.Checked = True Then
                                ' The bottom C square uses the same _scaleFactor inset as the top
                                ' one, measured from Bt instead of from the top margin.
                                sheet.Elements.Add(New PageElements.Rectangle((nud_MarginesCzolowy.Value + _scaleFactor) * 2.83464, (nud_MarginesLP.Value + _markerBandWidth + nud_MM_Y.Value + _artworkHeight + nud_MM_Y.Value + _scaleFactor) * 2.83464, nud_GruboscMarkera.Value * 2.83464, nud_GruboscMarkera.Value * 2.83464, 0, _markerColor))
                            End If
                        End If

                        If btn_MarkerB.Checked = True AndAlso btn_MarkerB.Checked = True Then
                            ' The bottom-left B starts nud_DlugoscMarkera above Bt on the left
                            ' margin and runs _markerLength down, then _markerLength right. Its
                            ' corner is at the left margin.
                            Dim cornerPath As New PageElements.Path(nud_MarginesCzolowy.Value * 2.83464, (nud_MarginesLP.Value + _markerBandWidth + nud_MM_Y.Value + _artworkHeight + nud_MM_Y.Value - nud_DlugoscMarkera.Value) * 2.83464, _markerColor, Nothing, nud_GruboscMarkera.Value * 2.83464, LineStyle.Solid, False)
                            cornerPath.SubPaths.Add(New PageElements.LineSubPath(nud_MarginesCzolowy.Value * 2.83464, (nud_MarginesLP.Value + _markerBandWidth + nud_MM_Y.Value + _artworkHeight + nud_MM_Y.Value - nud_DlugoscMarkera.Value + _markerLength) * 2.83464))
                            cornerPath.SubPaths.Add(New PageElements.LineSubPath((nud_MarginesCzolowy.Value + _markerLength) * 2.83464, (nud_MarginesLP.Value + _markerBandWidth + nud_MM_Y.Value + _artworkHeight + nud_MM_Y.Value - nud_DlugoscMarkera.Value + _markerLength) * 2.83464))
                            sheet.Elements.Add(cornerPath)
                        End If
                        If btn_MarkerE.Checked = True Then
                            ' The bottom-left E circle is centred _markerLength / 2 to the right
                            ' of the left margin and _markerLength / 2 below Bt.
                            sheet.Elements.Add(New PageElements.Circle((nud_MarginesCzolowy.Value + _markerLength / 2) * 2.83464, (nud_MarginesLP.Value + _markerBandWidth + nud_MM_Y.Value + _artworkHeight + nud_MM_Y.Value + _markerLength / 2) * 2.83464, nud_GruboscMarkera.Value / 2 * 2.83464, _markerColor, _markerColor, 0))
                        End If
                    End If
                    ' The bottom-right marks need nud_LMBottom above 1, the same corner-counting
                    ' rule as the top row.
                    If nud_LMBottom.Value > 1 Then
                        If btn_MarkerA.Checked = True Or btn_MarkerC.Checked = True Then
                            If btn_MarkerA.Checked = True Then
                                ' The bottom-right A starts _markerLength below Bt at R, rises to
                                ' (R, Bt) and then runs _markerLength to the right. Its corner is
                                ' therefore exactly at (R, Bt).
                                Dim cornerPath As New PageElements.Path((nud_MarginesCzolowy.Value + _markerBandWidth + nud_MM_X.Value + _artworkWidth + nud_MM_X.Value) * 2.83464, (nud_MarginesLP.Value + _markerBandWidth + nud_MM_Y.Value + _artworkHeight + nud_MM_Y.Value + _markerLength) * 2.83464, _markerColor, Nothing, nud_GruboscMarkera.Value * 2.83464, LineStyle.Solid, False)
                                cornerPath.SubPaths.Add(New PageElements.LineSubPath((nud_MarginesCzolowy.Value + _markerBandWidth + nud_MM_X.Value + _artworkWidth + nud_MM_X.Value) * 2.83464, (nud_MarginesLP.Value + _markerBandWidth + nud_MM_Y.Value + _artworkHeight + nud_MM_Y.Value) * 2.83464))
                                cornerPath.SubPaths.Add(New PageElements.LineSubPath((nud_MarginesCzolowy.Value + _markerBandWidth + nud_MM_X.Value + _artworkWidth + nud_MM_X.Value + _markerLength) * 2.83464, (nud_MarginesLP.Value + _markerBandWidth + nud_MM_Y.Value + _artworkHeight + nud_MM_Y.Value) * 2.83464))
                                sheet.Elements.Add(cornerPath)
                            End If
                            If btn_MarkerC.Checked = True Then
                                sheet.Elements.Add(New PageElements.Rectangle((nud_MarginesCzolowy.Value + _markerBandWidth + nud_MM_X.Value + _artworkWidth + nud_MM_X.Value + _scaleFactor) * 2.83464, (nud_MarginesLP.Value + _markerBandWidth + nud_MM_Y.Value + _artworkHeight + nud_MM_Y.Value + _scaleFactor) * 2.83464, nud_GruboscMarkera.Value * 2.83464, nud_GruboscMarkera.Value * 2.83464, 0, _markerColor))
                            End If
                        End If

                        If btn_MarkerB.Checked = True AndAlso btn_MarkerB.Checked = True Then
                            ' The bottom-right B starts nud_DlugoscMarkera above Bt at R and runs
                            ' _markerLength down, then _markerLength back to the left. It mirrors
                            ' the bottom-left B.
                            Dim cornerPath As New PageElements.Path((nud_MarginesCzolowy.Value + _markerBandWidth + nud_MM_X.Value + _artworkWidth + nud_MM_X.Value) * 2.83464, (nud_MarginesLP.Value + _markerBandWidth + nud_MM_Y.Value + _artworkHeight + nud_MM_Y.Value - nud_DlugoscMarkera.Value) * 2.83464, _markerColor, Nothing, nud_GruboscMarkera.Value * 2.83464, LineStyle.Solid, False)
                            cornerPath.SubPaths.Add(New PageElements.LineSubPath((nud_MarginesCzolowy.Value + _markerBandWidth + nud_MM_X.Value + _artworkWidth + nud_MM_X.Value) * 2.83464, (nud_MarginesLP.Value + _markerBandWidth + nud_MM_Y.Value + _artworkHeight + nud_MM_Y.Value - nud_DlugoscMarkera.Value + _markerLength) * 2.83464))
                            cornerPath.SubPaths.Add(New PageElements.LineSubPath((nud_MarginesCzolowy.Value + _markerBandWidth + nud_MM_X.Value + _artworkWidth + nud_MM_X.Value - _markerLength) * 2.83464, (nud_MarginesLP.Value + _markerBandWidth + nud_MM_Y.Value + _artworkHeight + nud_MM_Y.Value - nud_DlugoscMarkera.Value + _markerLength) * 2.83464))
                            sheet.Elements.Add(cornerPath)
                        End If

                        If btn_MarkerE.Checked = True Then
                            ' The bottom-right E circle is offset _markerLength / 2 right of R and
                            ' _markerLength / 2 below Bt.
                            sheet.Elements.Add(New PageElements.Circle((nud_MarginesCzolowy.Value + _markerBandWidth + nud_MM_X.Value + _artworkWidth + nud_MM_X.Value + _markerLength / 2) * 2.83464, (nud_MarginesLP.Value + _markerBandWidth + nud_MM_Y.Value + _artworkHeight + nud_MM_Y.Value + _markerLength / 2) * 2.83464, nud_GruboscMarkera.Value / 2 * 2.83464, _markerColor, _markerColor, 0))
                        End If
                    End If
                    ' --- markery posrednie
                    Dim markerNo As Integer = 0
                    ' nud_LMBottom counts both corners, so LMBottom - 2 intermediate marks sit
                    ' between them at steps of _farEdgeSpacing. For example, 5 gives marks at 1, 2
                    ' and 3 steps.
                    If nud_LMBottom.Value > 2 Then
                        ' CInt turns the decimal count into the loop bound. markerNo restarts at 1
                        ' for each row, so every middle mark is measured from the left margin and
                        ' none is drawn at step 0, where the corner already sits.
                        For markerNo = 1 To CInt(nud_LMBottom.Value - 2)
                            If btn_MarkerA.Checked = True Then
                                ' The short variant spans one _markerLength, from 0.5 to 1.5 ×
                                ' _markerLength after the step. The long variant spans 0 to 2 ×
                                ' _markerLength. For example, with _markerLength 5 that is 2.5–7.5 mm
                                ' against 0–10 mm.
                                If sb_MarkeryPosrednieDlugie.Value = False Then sheet.Elements.Add(New PageElements.Line((nud_MarginesCzolowy.Value + _farEdgeSpacing * markerNo + _markerLength / 2) * 2.83464, (nud_MarginesLP.Value + _markerBandWidth + nud_MM_Y.Value + _artworkHeight + nud_MM_Y.Value) * 2.83464, (nud_MarginesCzolowy.Value + _farEdgeSpacing * markerNo + _markerLength + _markerLength / 2) * 2.83464, (nud_MarginesLP.Value + _markerBandWidth + nud_MM_Y.Value + _artworkHeight + nud_MM_Y.Value) * 2.83464, nud_GruboscMarkera.Value * 2.83464, _markerColor))
                                If sb_MarkeryPosrednieDlugie.Value = True Then

                                    sheet.Elements.Add(New PageElements.Line((nud_MarginesCzolowy.Value + _farEdgeSpacing * markerNo) * 2.83464, (nud_MarginesLP.Value + _markerBandWidth + nud_MM_Y.Value + _artworkHeight + nud_MM_Y.Value) * 2.83464, (nud_MarginesCzolowy.Value + _farEdgeSpacing * markerNo + _markerLength + _markerLength) * 2.83464, (nud_MarginesLP.Value + _markerBandWidth + nud_MM_Y.Value + _artworkHeight + nud_MM_Y.Value) * 2.83464, nud_GruboscMarkera.Value * 2.83464, _markerColor))
                                End If
                                ' A vertical tick at step + _markerLength forms a T with the
                                ' horizontal line.
                                sheet.Elements.Add(New PageElements.Line((nud_MarginesCzolowy.Value + _farEdgeSpacing * markerNo + _markerLength) * 2.83464, (nud_MarginesLP.Value + _markerBandWidth + nud_MM_Y.Value + _artworkHeight + nud_MM_Y.Value) * 2.83464, (nud_MarginesCzolowy.Value + _farEdgeSpacing * markerNo + _markerLength) * 2.83464, (nud_MarginesLP.Value + _markerBandWidth + nud_MM_Y.Value + _artworkHeight + nud_MM_Y.Value + _markerLength) * 2.83464, nud_GruboscMarkera.Value * 2.83464, _markerColor))
                            End If

                            If btn_MarkerB.Checked = True Then
                                ' Middle B marks are centred on the step point itself, while
                                ' middle A marks are shifted right by _markerLength. The short
                                ' line spans half a _markerLength each side of the point and the
                                ' long line a full one each side.
                                If sb_MarkeryPosrednieDlugie.Value = False Then sheet.Elements.Add(New PageElements.Line((nud_MarginesCzolowy.Value + _farEdgeSpacing * markerNo - _markerLength / 2) * 2.83464, (nud_MarginesLP.Value + nud_MM_Y.Value + _artworkHeight + nud_MM_Y.Value) * 2.83464, (nud_MarginesCzolowy.Value + _farEdgeSpacing * markerNo + _markerLength / 2) * 2.83464, (nud_MarginesLP.Value + _markerBandWidth + nud_MM_Y.Value + _artworkHeight + nud_MM_Y.Value) * 2.83464, nud_GruboscMarkera.Value * 2.83464, _markerColor))
                                If sb_MarkeryPosrednieDlugie.Value = True Then

                                    sheet.Elements.Add(New PageElements.Line((nud_MarginesCzolowy.Value + _farEdgeSpacing * markerNo - _markerLength) * 2.83464, (nud_MarginesLP.Value + nud_MM_Y.Value + _artworkHeight + nud_MM_Y.Value) * 2.83464, (nud_MarginesCzolowy.Value + _farEdgeSpacing * markerNo + _markerLength) * 2.83464, (nud_MarginesLP.Value + _markerBandWidth + nud_MM_Y.Value + _artworkHeight + nud_MM_Y.Value) * 2.83464, nud_GruboscMarkera.Value * 2.83464, _markerColor))
                                End If
                                ' The B tick stands at the step point and ends on the Bt line.
                                sheet.Elements.Add(New PageElements.Line((nud_MarginesCzolowy.Value + _farEdgeSpacing * markerNo) * 2.83464, (nud_MarginesLP.Value + nud_MM_Y.Value + _artworkHeight + nud_MM_Y.Value - _markerLength) * 2.83464, (nud_MarginesCzolowy.Value + _farEdgeSpacing * markerNo) * 2.83464, (nud_MarginesLP.Value + _markerBandWidth + nud_MM_Y.Value + _artworkHeight + nud_MM_Y.Value) * 2.83464, nud_GruboscMarkera.Value * 2.83464, _markerColor))
                            End If
                            If btn_MarkerC.Checked = True Then
                                ' Middle C squares take the same _scaleFactor inset from the step
                                ' point as the corner squares take from the margin.
                                sheet.Elements.Add(New PageElements.Rectangle((nud_MarginesCzolowy.Value + _farEdgeSpacing * markerNo + _scaleFactor) * 2.83464, (nud_MarginesLP.Value + _markerBandWidth + nud_MM_Y.Value + _artworkHeight + nud_MM_Y.Value + _scaleFactor) * 2.83464, nud_GruboscMarkera.Value * 2.83464, nud_GruboscMarkera.Value * 2.83464, 0, _markerColor))
                            End If

                            If btn_MarkerE.Checked = True Then
                                ' Middle E circles are centred half a _markerLength past the step
                                ' point and half a _markerLength below Bt.
                                sheet.Elements.Add(New PageElements.Circle((nud_MarginesCzolowy.Value + _farEdgeSpacing * markerNo + _markerLength / 2) * 2.83464, (nud_MarginesLP.Value + _markerBandWidth + nud_MM_Y.Value + _artworkHeight + nud_MM_Y.Value + _markerLength / 2) * 2.83464, nud_GruboscMarkera.Value / 2 * 2.83464, _markerColor, _markerColor, 0))
                            End If
                        Next
                    End If
                    ' The top row steps by _nearEdgeSpacing, not by _farEdgeSpacing.
                    If nud_LMTop.Value > 2 Then
                        ' The loop bound is nud_LMTop − 2, for the same reason as the bottom row:
                        ' both corners are included in the count.
                        For markerNo = 1 To CInt(nud_LMTop.Value - 2)
                            If btn_MarkerA.Checked = True Then
                                ' In the top row the horizontal line of A lies _markerLength below
                                ' the top margin, and its tick rises to the margin. The T
                                ' therefore points up, while in the bottom row it points down.
                                If sb_MarkeryPosrednieDlugie.Value = False Then sheet.Elements.Add(New PageElements.Line((nud_MarginesCzolowy.Value + _nearEdgeSpacing * markerNo + _markerLength / 2) * 2.83464, (nud_MarginesLP.Value + _markerLength) * 2.83464, (nud_MarginesCzolowy.Value + _nearEdgeSpacing * markerNo + _markerLength + _markerLength / 2) * 2.83464, (nud_MarginesLP.Value + _markerLength) * 2.83464, nud_GruboscMarkera.Value * 2.83464, _markerColor))
                                If sb_MarkeryPosrednieDlugie.Value = True Then

                                    sheet.Elements.Add(New PageElements.Line((nud_MarginesCzolowy.Value + _nearEdgeSpacing * markerNo) * 2.83464, (nud_MarginesLP.Value + _markerLength) * 2.83464, (nud_MarginesCzolowy.Value + _nearEdgeSpacing * markerNo + _markerLength + _markerLength) * 2.83464, (nud_MarginesLP.Value + _markerLength) * 2.83464, nud_GruboscMarkera.Value * 2.83464, _markerColor))

                                End If
                                ' This is the vertical stroke of the top A, at step +
                                ' _markerLength, running from the top margin down to the
                                ' horizontal line.
                                sheet.Elements.Add(New PageElements.Line((nud_MarginesCzolowy.Value + _nearEdgeSpacing * markerNo + _markerLength) * 2.83464, nud_MarginesLP.Value * 2.83464, (nud_MarginesCzolowy.Value + _nearEdgeSpacing * markerNo + _markerLength) * 2.83464, (nud_MarginesLP.Value + _markerLength) * 2.83464, nud_GruboscMarkera.Value * 2.83464, _markerColor))
                            End If

                            If btn_MarkerB.Checked = True Then
                                ' Top B lines lie on the top margin itself and are centred on the
                                ' step point, the same as the bottom B.
                                If sb_MarkeryPosrednieDlugie.Value = False Then sheet.Elements.Add(New PageElements.Line((nud_MarginesCzolowy.Value + _nearEdgeSpacing * markerNo - _markerLength / 2) * 2.83464, nud_MarginesLP.Value * 2.83464, (nud_MarginesCzolowy.Value + _nearEdgeSpacing * markerNo + _markerLength / 2) * 2.83464, nud_MarginesLP.Value * 2.83464, nud_GruboscMarkera.Value * 2.83464, _markerColor))
                                If sb_MarkeryPosrednieDlugie.Value = True Then

                                    sheet.Elements.Add(New PageElements.Line((nud_MarginesCzolowy.Value + _nearEdgeSpacing * markerNo - _markerLength) * 2.83464, nud_MarginesLP.Value * 2.83464, (nud_MarginesCzolowy.Value + _nearEdgeSpacing * markerNo + _markerLength) * 2.83464, nud_MarginesLP.Value * 2.83464, nud_GruboscMarkera.Value * 2.83464, _markerColor))
                                End If

                                ' The top B tick hangs down _markerLength from the margin at the
                                ' step point.
                                sheet.Elements.Add(New PageElements.Line((nud_MarginesCzolowy.Value + _nearEdgeSpacing * markerNo) * 2.83464, nud_MarginesLP.Value * 2.83464, (nud_MarginesCzolowy.Value + _nearEdgeSpacing * markerNo) * 2.83464, (nud_MarginesLP.Value + _markerLength) * 2.83464, nud_GruboscMarkera.Value * 2.83464, _markerColor))
                            End If
                            If btn_MarkerC.Checked = True Then
                                ' Top C squares sit _scaleFactor below the top margin, in line
                                ' with the top corner squares.
                                sheet.Elements.Add(New PageElements.Rectangle((nud_MarginesCzolowy.Value + _nearEdgeSpacing * markerNo + _scaleFactor) * 2.83464, (nud_MarginesLP.Value + _scaleFactor) * 2.83464, nud_GruboscMarkera.Value * 2.83464, nud_GruboscMarkera.Value * 2.83464, 0, _markerColor))
                            End If

                            If btn_MarkerE.Checked = True Then
                                ' Top E circles are centred half a _markerLength below the top
                                ' margin, in line with the top corner circles.
                                sheet.Elements.Add(New PageElements.Circle((nud_MarginesCzolowy.Value + _nearEdgeSpacing * markerNo + _markerLength / 2) * 2.83464, (nud_MarginesLP.Value + _markerLength / 2) * 2.83464, nud_GruboscMarkera.Value / 2 * 2.83464, _markerColor, _markerColor, 0))
                            End If
                        Next
                    End If

                    ' kn------------------------------------------------------------------------------------------------
                    ' warunki na rodzaj marker
                    If sb_KN.Value = True Then

                        ' The KN width comes from its own spinner, not from nud_GruboscMarkera,
                        ' and is used for all four variants below. In variant A it also sets the
                        ' line's x offset.
                        _knLineWidth = nud_SzerKN.Value
                        ' The B side line sits on the margin and stops _markerBandWidth plus 3 ×
                        ' _markerLength short of each margin. For example, _cropY 300, nud_MarginesLP
                        ' 10, _markerBandWidth 5 and _markerLength 5 give a line from 30 to 270 mm.
                        If btn_MarkerB.Checked = True Then sheet.Elements.Add(New PageElements.Line(nud_MarginesCzolowy.Value * 2.83464, (nud_MarginesLP.Value + _markerBandWidth + _markerLength + _markerLength + _markerLength) * 2.83464, nud_MarginesCzolowy.Value * 2.83464, (_cropY - nud_MarginesLP.Value - _markerBandWidth - _markerLength - _markerLength - _markerLength) * 2.83464, _knLineWidth * 2.83464, _markerColor))

                        ' srodek kn-tny
                        If btn_MarkerA.Checked = True Then sheet.Elements.Add(New PageElements.Line((nud_MarginesCzolowy.Value + _knLineWidth / 2) * 2.83464, (nud_MarginesLP.Value + _markerBandWidth + _markerLength + _markerLength) * 2.83464, (nud_MarginesCzolowy.Value + _knLineWidth / 2) * 2.83464, (_cropY - nud_MarginesLP.Value - _markerBandWidth - _markerLength - _markerLength) * 2.83464, _knLineWidth * 2.83464, _markerColor))
                        ' C and E draw the same line, centred in the _markerLength cell and inset 2 ×
                        ' _markerLength at each end.
                        If btn_MarkerC.Checked = True Then sheet.Elements.Add(New PageElements.Line((nud_MarginesCzolowy.Value + _markerLength / 2) * 2.83464, (nud_MarginesLP.Value + _markerBandWidth + _markerLength + _markerLength) * 2.83464, (nud_MarginesCzolowy.Value + _markerLength / 2) * 2.83464, (_cropY - nud_MarginesLP.Value - _markerBandWidth - _markerLength - _markerLength) * 2.83464, _knLineWidth * 2.83464, _markerColor))
                        If btn_MarkerE.Checked = True Then sheet.Elements.Add(New PageElements.Line((nud_MarginesCzolowy.Value + _markerLength / 2) * 2.83464, (nud_MarginesLP.Value + _markerBandWidth + _markerLength + _markerLength) * 2.83464, (nud_MarginesCzolowy.Value + _markerLength / 2) * 2.83464, (_cropY - nud_MarginesLP.Value - _markerBandWidth - _markerLength - _markerLength) * 2.83464, _knLineWidth * 2.83464, _markerColor))
                    End If
                End If


                ' Each output document holds exactly one page. Producer and Creator come from the
                ' application settings.
                pdfFile.Pages.Add(sheet)
                pdfFile.Producer = My.Settings.docProducer
                pdfFile.Creator = My.Settings.docCreator

                ' OpisStrony is built from a string-table entry and the first letter of
                ' Messages.txtStrona in upper case. It separates the base name from the page
                ' number in every output name, so one run's files differ only by that number.
                Dim OpisStrony As String = Resources2.StringTable.LookupText(42408) & Strings.Left(Messages.txtStrona, 1).ToUpper
                ' PendingText is set from the Dodatkowe_Opcje text box before any name is built.
                ' Every output name on this page ends with that text, so it must not change
                ' between the check and the write.
                SettingsExport.SettingsFileWriter.PendingText = Dodatkowe_Opcje.tb_Ploterownica.Text
                ' An empty author, title or subject box on Form_Opcje makes that field the output
                ' file name instead. For example, base "job", page 3 and an empty PendingText give
                ' a name that starts "job", followed by OpisStrony and "3.pdf".
                If Form_Opcje.TextBoxX_Autor.Text <> "" Then
                    pdfFile.Author = Form_Opcje.TextBoxX_Autor.Text
                Else
                    pdfFile.Author = Path.GetFileNameWithoutExtension(savePath) & OpisStrony & PDFFiles & SettingsExport.SettingsFileWriter.PendingText & ".pdf"
                End If

                If Form_Opcje.TextBoxX_Tytul.Text <> "" Then
                    pdfFile.Title = Form_Opcje.TextBoxX_Tytul.Text
                Else
                    pdfFile.Title = Path.GetFileNameWithoutExtension(savePath) & OpisStrony & PDFFiles & SettingsExport.SettingsFileWriter.PendingText & ".pdf"
                End If
                If Form_Opcje.TextBoxX_Temat.Text <> "" Then
                    pdfFile.Subject = Form_Opcje.TextBoxX_Temat.Text
                Else
                    pdfFile.Subject = Path.GetFileNameWithoutExtension(savePath) & OpisStrony & PDFFiles & SettingsExport.SettingsFileWriter.PendingText & ".pdf"
                End If

                ' Keywords record the marker spacing labels, the bottom mark count, the marker
                ' size and the marker thickness. They are rebuilt the same way for the turned
                ' copy.
                pdfFile.Keywords = Messages.txtOdleglosc_markerow_w_osi_X & ": " & lbl_OdstepMarkeryX.Text & ", " & Messages.txtIlosc_markerow_w_osi_X & ": " & nud_LMBottom.Value & " | " & Messages.txtOdleglosc_markerow_w_osi_Y & ": " & lbl_OdstepMarkeryY.Text & ", " & Messages.txtWymiary_markera & ": " & nud_DlugoscMarkera.Value & ", " & Messages.txtGrubosc_markera & ": " & nud_GruboscMarkera.Value & "."

                ' sprawdzenie czy pliku juz istnieje----------------------------------------------------------------------
                While Not Imposition.ImpositionHelper.CanCreateOutputFile(Path.GetDirectoryName(savePath) & "\" & Path.GetFileNameWithoutExtension(savePath) & OpisStrony & PDFFiles & SettingsExport.SettingsFileWriter.PendingText & ".pdf")
                    ' CanCreateOutputFile is called again and again until it returns True. The
                    ' loop ends early only when FileLocked is True; the run then stops with
                    ' earlier pages already on disk and the folder not opened.
                    If Imposition.ImpositionHelper.FileLocked = True Then
                        Cursor = Cursors.Default
                        Exit Sub
                    End If
                End While

                ' Repeating the lock check here means a FileLocked value of True also stops the
                ' run when CanCreateOutputFile returned True on its first call and the loop body
                ' never ran.
                If Imposition.ImpositionHelper.FileLocked = True Then
                    Cursor = Cursors.Default
                    Exit Sub
                End If

                ' Draw writes the finished document to the folder chosen in the dialog. The name
                ' is the base name, OpisStrony, the page number, PendingText and ".pdf".
                pdfFile.Draw(Path.GetDirectoryName(savePath) & "\" & Path.GetFileNameWithoutExtension(savePath) & OpisStrony & PDFFiles & SettingsExport.SettingsFileWriter.PendingText & ".pdf")

                ' Clearing both references lets the names be reused for the turned copy built
                ' below.
                pdfFile = Nothing
                sheet = Nothing

                ' The turned copy goes through a fixed file name ending in _OBR.pdf that has no
                ' page number. Every page reuses it, and it is deleted at the end of each pass.
                If sb_270.Value = True Then
                    If System.IO.File.Exists(Path.GetDirectoryName(savePath) & "\" & Path.GetFileNameWithoutExtension(savePath) & "_OBR.pdf") = True Then
                        ' Any leftover _OBR.pdf is removed first, so the rename below does not
                        ' find its target taken.
                        System.IO.File.Delete(Path.GetDirectoryName(savePath) & "\" & Path.GetFileNameWithoutExtension(savePath) & "_OBR.pdf")
                    End If
                    ' Rename moves the page just written to the temporary name, which frees its
                    ' real name for the turned version.
                    Rename(Path.GetDirectoryName(savePath) & "\" & Path.GetFileNameWithoutExtension(savePath) & OpisStrony & PDFFiles & SettingsExport.SettingsFileWriter.PendingText & ".pdf", Path.GetDirectoryName(savePath) & "\" & Path.GetFileNameWithoutExtension(savePath) & "_OBR.pdf")
                    pdfFile = New Document()

                    ' The new page swaps the sheet sides: _cropY wide and _cropX tall.
                    sheet = New Page(_cropY * (72 / 25.4), _cropX * (72 / 25.4), 0)
                    ' Page 1 of the temporary file is placed at x 0 and y _cropX in points, at
                    ' scale 1. With Angle 270 it is turned to fit the swapped sheet.
                    Dim placePg As New ImportedPageArea(Path.GetDirectoryName(savePath) & "\" & Path.GetFileNameWithoutExtension(savePath) & "_OBR.pdf", 1, 0, _cropX * (72 / 25.4), 1)
                    placePg.Angle = 270
                    sheet.Elements.Add(placePg)
                    pdfFile.Pages.Add(sheet)
                    ' The metadata is set again because this is a new Document. It uses the same
                    ' rules and the same text as the first pass.
                    pdfFile.Producer = My.Settings.docProducer
                    pdfFile.Creator = My.Settings.docCreator

                    If Form_Opcje.TextBoxX_Autor.Text <> "" Then
                        pdfFile.Author = Form_Opcje.TextBoxX_Autor.Text
                    Else
                        pdfFile.Author = Path.GetFileNameWithoutExtension(savePath) & OpisStrony & PDFFiles & SettingsExport.SettingsFileWriter.PendingText & ".pdf"
                    End If

                    If Form_Opcje.TextBoxX_Tytul.Text <> "" Then
                        pdfFile.Title = Form_Opcje.TextBoxX_Tytul.Text
                    Else
                        pdfFile.Title = Path.GetFileNameWithoutExtension(savePath) & OpisStrony & PDFFiles & SettingsExport.SettingsFileWriter.PendingText & ".pdf"
                    End If

                    If Form_Opcje.TextBoxX_Temat.Text <> "" Then
                        pdfFile.Subject = Form_Opcje.TextBoxX_Temat.Text
                    Else
                        pdfFile.Subject = Path.GetFileNameWithoutExtension(savePath) & OpisStrony & PDFFiles & SettingsExport.SettingsFileWriter.PendingText & ".pdf"
                    End If

                    pdfFile.Keywords = Messages.txtOdleglosc_markerow_w_osi_X & ": " & lbl_OdstepMarkeryX.Text & ", " & Messages.txtIlosc_markerow_w_osi_X & ": " & nud_LMBottom.Value & " | " & Messages.txtOdleglosc_markerow_w_osi_Y & ": " & lbl_OdstepMarkeryY.Text & ", " & Messages.txtWymiary_markera & ": " & nud_DlugoscMarkera.Value & ", " & Messages.txtGrubosc_markera & ": " & nud_GruboscMarkera.Value & "."

                    ' The turned document is written under the page's original output name. That
                    ' name is free because the unturned file was renamed away.
                    pdfFile.Draw(Path.GetDirectoryName(savePath) & "\" & Path.GetFileNameWithoutExtension(savePath) & OpisStrony & PDFFiles & SettingsExport.SettingsFileWriter.PendingText & ".pdf")
                    ' The temporary file is deleted straight away, so only the turned file remains
                    ' for this page.
                    If System.IO.File.Exists(Path.GetDirectoryName(savePath) & "\" & Path.GetFileNameWithoutExtension(savePath) & "_OBR.pdf") = True Then System.IO.File.Delete(Path.GetDirectoryName(savePath) & "\" & Path.GetFileNameWithoutExtension(savePath) & "_OBR.pdf")
                End If
            Next
            ' The output folder is opened only after every page has been written. An early return
            ' for a locked file skips this step.
            Process.Start(Path.GetDirectoryName(savePath), Me.TopMost)
            Cursor = Cursors.Default
        End If
    End Sub

End Class
End Namespace
