' Draws one registration mark onto ImpositionHelper.CurrentPage at a position given in
' millimetres, in one of three styles chosen by SettingsFileWriter.RegistrationMarkStyle. Size,
' stroke width and ink come from the Znaczniki_Pasery form, which supplies either a process CMYK
' color or a named spot color. For named spot colors, the CMYK values are also recorded in
' SettingsFileWriter.ResourceMap. Every coordinate is multiplied by 2.83464, the number of PDF
' points in a millimetre (72 / 25.4), while the stroke width is passed through unscaled. In styles
' 1 and 2 the gdzie argument only changes how far the crosshair lines reach.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports Imposition
Imports SettingsExport

Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits Form

    ''' <summary>
    ''' One of the four colors rotated through the segments of the style-3 grid; this method only
    ''' reads it.
    ''' </summary>
    Private SegmentColorK As CmykColor

    ''' <summary>
    ''' Xp and Yp are the top-left corner, in millimetres, of a square mark whose side is the
    ''' diameter pSred. If gdzie is not "gora_l", "dol_l" or "gora_p", styles 1 and 2 draw no
    ''' crosshair. A RegistrationMarkStyle other than 1, 2 or 3 adds nothing to the page.
    ''' </summary>
    Public Sub RysujPaseryZnacznik(ByVal Yp As Single, ByVal Xp As Single, ByVal gdzie As String)
        ' The numeric up-down values are converted to Single: pGrubosc is used as a stroke width
        ' in points, while pSred is in millimetres and gets scaled.
        Dim pGrubosc As Single = My.Forms.Znaczniki_Pasery.nud_PaseryGrubosc.Value
        Dim pSred As Single = My.Forms.Znaczniki_Pasery.nud_PaserySrednica.Value

        If ImpositionHelper.UseSpotColors Then
            pSred = My.Forms.Znaczniki_Pasery.nud_PaserySrednica.Value
        Else
            pSred = My.Forms.Znaczniki_Pasery.nud_PaserySrednica.Value
        End If

        Dim ktoryKolor As Color = Nothing
        ' Process color: the form holds percentages from 0 to 100, so zpC = 50 becomes a cyan of
        ' 0.5.
        If My.Forms.Znaczniki_Pasery.zpSpot = False Then
            ktoryKolor = New CmykColor(My.Forms.Znaczniki_Pasery.zpC / 100, My.Forms.Znaczniki_Pasery.zpM / 100, My.Forms.Znaczniki_Pasery.zpY / 100, My.Forms.Znaczniki_Pasery.zpK / 100)
        End If


        Dim ktoryKolor2 As Color = Nothing
        If My.Forms.Znaczniki_Pasery.zpSpot = True Then
            ktoryKolor2 = New CmykColor(My.Forms.Znaczniki_Pasery.zpC / 100, My.Forms.Znaczniki_Pasery.zpM / 100, My.Forms.Znaczniki_Pasery.zpY / 100, My.Forms.Znaczniki_Pasery.zpK / 100)
            ' The spot ink carries the form's CMYK values as its alternate color, and the tint is
            ' a percentage scaled the same way, so zpSpotTinta = 100 gives full tint.
            Dim NewSpot As New ceTe.DynamicPDF.SpotColorInk(My.Forms.Znaczniki_Pasery.zpSpotName, ktoryKolor2)
            ktoryKolor = New SpotColor(My.Forms.Znaczniki_Pasery.zpSpotTinta / 100, NewSpot)
            ' For the name "White", the shared RegistrationSpotInk is used instead of a new ink,
            ' and that name is kept out of ResourceMap below.
            If My.Forms.Znaczniki_Pasery.zpSpotName = "White" Then
                ktoryKolor = New SpotColor(My.Forms.Znaczniki_Pasery.zpSpotTinta / 100, ImpositionHelper.RegistrationSpotInk)
            End If

            If Not My.Forms.Znaczniki_Pasery.zpSpotName = "White" Then
                ' Removing before adding replaces an entry left under the same name by an earlier
                ' call. The stored value is the four percentages joined by spaces, e.g. "0 100 0
                ' 0".
                SettingsFileWriter.ResourceMap.Remove(My.Forms.Znaczniki_Pasery.zpSpotName)
                SettingsFileWriter.ResourceMap.Add(My.Forms.Znaczniki_Pasery.zpSpotName, My.Forms.Znaczniki_Pasery.zpC & " " & My.Forms.Znaczniki_Pasery.zpM & " " & My.Forms.Znaczniki_Pasery.zpY & " " & My.Forms.Znaczniki_Pasery.zpK)
            End If
        End If
        ' One sixth of the diameter, the step of the style-3 grid; pSred = 12 gives 2 mm.
        Dim pLinia As Single = pSred / 6
        'stary celownik

        If SettingsFileWriter.RegistrationMarkStyle = 1 Then
            ' A square the size of the whole mark is laid down in FrameColor beneath the strokes.
            ImpositionHelper.CurrentPage.Elements.Add(New Rectangle(Xp * 2.83464, Yp * 2.83464, pSred * 2.83464, pSred * 2.83464, 0, FrameColor))
            ' The radius is half the diameter in points, less half the stroke, times 0.8. With
            ' pSred = 10 and pGrubosc = 0.25, that is (14.1732 - 0.125) * 0.8 ≈ 11.24 pt, so the
            ' circle sits inside the square.
            ImpositionHelper.CurrentPage.Elements.Add(New Circle((Xp + pSred / 2) * 2.83464, (Yp + pSred / 2) * 2.83464, ((pSred / 2 * 2.83464) - pGrubosc / 2) * 0.8, ktoryKolor, FrameColor, pGrubosc))

            If gdzie = "gora_l" Then
                ' "gora_l": both lines span exactly the square, through its centre.
                ImpositionHelper.CurrentPage.Elements.Add(New Line((Xp + pSred / 2) * 2.83464, (Yp) * 2.83464, ((Xp + pSred / 2) * 2.83464), (Yp + pSred) * 2.83464, pGrubosc, ktoryKolor))
                ImpositionHelper.CurrentPage.Elements.Add(New Line((Xp) * 2.83464, (Yp + pSred / 2) * 2.83464, ((Xp + pSred) * 2.83464), (Yp + pSred / 2) * 2.83464, pGrubosc, ktoryKolor))
            End If
            If gdzie = "dol_l" Then
                ' "dol_l": the vertical line runs half a diameter past the square at both ends.
                ' With Yp = 20 and pSred = 10, it runs from 15 to 35 mm.
                ImpositionHelper.CurrentPage.Elements.Add(New Line((Xp + pSred / 2) * 2.83464, (Yp - pSred / 2) * 2.83464, ((Xp + pSred / 2) * 2.83464), (Yp + pSred + pSred / 2) * 2.83464, pGrubosc, ktoryKolor))
                ImpositionHelper.CurrentPage.Elements.Add(New Line((Xp) * 2.83464, (Yp + pSred / 2) * 2.83464, ((Xp + pSred) * 2.83464), (Yp + pSred / 2) * 2.83464, pGrubosc, ktoryKolor))
            End If
            If gdzie = "gora_p" Then
                ImpositionHelper.CurrentPage.Elements.Add(New Line((Xp + pSred / 2) * 2.83464, (Yp) * 2.83464, ((Xp + pSred / 2) * 2.83464), (Yp + pSred) * 2.83464, pGrubosc, ktoryKolor))
                ' "gora_p": here the horizontal line runs half a diameter past both sides instead.
                ImpositionHelper.CurrentPage.Elements.Add(New Line((Xp - pSred / 2) * 2.83464, (Yp + pSred / 2) * 2.83464, ((Xp + pSred + pSred / 2) * 2.83464), (Yp + pSred / 2) * 2.83464, pGrubosc, ktoryKolor))
            End If
        End If


        ' Style 2 repeats every step of style 1, then adds a smaller inverted target at the same
        ' centre.
        If SettingsFileWriter.RegistrationMarkStyle = 2 Then
            ImpositionHelper.CurrentPage.Elements.Add(New Rectangle(Xp * 2.83464, Yp * 2.83464, pSred * 2.83464, pSred * 2.83464, 0, FrameColor))
            ImpositionHelper.CurrentPage.Elements.Add(New Circle((Xp + pSred / 2) * 2.83464, (Yp + pSred / 2) * 2.83464, ((pSred / 2 * 2.83464) - pGrubosc / 2) * 0.8, ktoryKolor, FrameColor, pGrubosc))

            If gdzie = "gora_l" Then
                ImpositionHelper.CurrentPage.Elements.Add(New Line((Xp + pSred / 2) * 2.83464, (Yp) * 2.83464, ((Xp + pSred / 2) * 2.83464), (Yp + pSred) * 2.83464, pGrubosc, ktoryKolor))
                ImpositionHelper.CurrentPage.Elements.Add(New Line((Xp) * 2.83464, (Yp + pSred / 2) * 2.83464, ((Xp + pSred) * 2.83464), (Yp + pSred / 2) * 2.83464, pGrubosc, ktoryKolor))
            End If


            If gdzie = "dol_l" Then
                ImpositionHelper.CurrentPage.Elements.Add(New Line((Xp + pSred / 2) * 2.83464, (Yp - pSred / 2) * 2.83464, ((Xp + pSred / 2) * 2.83464), (Yp + pSred + pSred / 2) * 2.83464, pGrubosc, ktoryKolor))
                ImpositionHelper.CurrentPage.Elements.Add(New Line((Xp) * 2.83464, (Yp + pSred / 2) * 2.83464, ((Xp + pSred) * 2.83464), (Yp + pSred / 2) * 2.83464, pGrubosc, ktoryKolor))
            End If

            If gdzie = "gora_p" Then
                ImpositionHelper.CurrentPage.Elements.Add(New Line((Xp + pSred / 2) * 2.83464, (Yp) * 2.83464, ((Xp + pSred / 2) * 2.83464), (Yp + pSred) * 2.83464, pGrubosc, ktoryKolor))
                ImpositionHelper.CurrentPage.Elements.Add(New Line((Xp - pSred / 2) * 2.83464, (Yp + pSred / 2) * 2.83464, ((Xp + pSred + pSred / 2) * 2.83464), (Yp + pSred / 2) * 2.83464, pGrubosc, ktoryKolor))
            End If


            ' The inner circle has a quarter-diameter radius, without the 0.8 factor. Its two
            ' colors are swapped relative to the outer circle, so it stands out against it.
            ImpositionHelper.CurrentPage.Elements.Add(New Circle((Xp + pSred / 2) * 2.83464, (Yp + pSred / 2) * 2.83464, (pSred / 4 * 2.83464) - pGrubosc / 2, FrameColor, ktoryKolor, pGrubosc))
            ' A short cross from one quarter to three quarters of the side, drawn in FrameColor
            ' over the ink-colored inner circle.
            ImpositionHelper.CurrentPage.Elements.Add(New Line((Xp + pSred / 2) * 2.83464, (Yp + pSred / 4) * 2.83464, ((Xp + pSred / 2) * 2.83464), (Yp + pSred / 4 * 3) * 2.83464, pGrubosc, FrameColor))
            ImpositionHelper.CurrentPage.Elements.Add(New Line((Xp + pSred / 4) * 2.83464, (Yp + pSred / 2) * 2.83464, ((Xp + pSred / 4 * 3) * 2.83464), (Yp + pSred / 2) * 2.83464, pGrubosc, FrameColor))


        End If

        ' Style 3 draws no circles and never uses ktoryKolor. It draws a grid of two vertical and
        ' two horizontal lines, each split into four colored segments.
        If SettingsFileWriter.RegistrationMarkStyle = 3 Then
            ImpositionHelper.CurrentPage.Elements.Add(New Rectangle(Xp * 2.83464, Yp * 2.83464, pSred * 2.83464, pSred * 2.83464, 0, FrameColor))

            ' The vertical line at 4/6 of the width breaks at 1/6, 3/6 and 5/6 of the height, each
            ' piece in a different color.
            ImpositionHelper.CurrentPage.Elements.Add(New Line((Xp + (pLinia * 4)) * 2.83464, (Yp) * 2.83464, ((Xp + (pLinia * 4)) * 2.83464), (Yp + (pLinia * 1)) * 2.83464, pGrubosc, SegmentColorC))
            ImpositionHelper.CurrentPage.Elements.Add(New Line((Xp + (pLinia * 4)) * 2.83464, (Yp + (pLinia * 1)) * 2.83464, ((Xp + (pLinia * 4)) * 2.83464), (Yp + (pLinia * 3)) * 2.83464, pGrubosc, _lineColor))
            ImpositionHelper.CurrentPage.Elements.Add(New Line((Xp + (pLinia * 4)) * 2.83464, (Yp + (pLinia * 3)) * 2.83464, ((Xp + (pLinia * 4)) * 2.83464), (Yp + (pLinia * 5)) * 2.83464, pGrubosc, SegmentColorD))
            ImpositionHelper.CurrentPage.Elements.Add(New Line((Xp + (pLinia * 4)) * 2.83464, (Yp + (pLinia * 5)) * 2.83464, ((Xp + (pLinia * 4)) * 2.83464), (Yp + pSred) * 2.83464, pGrubosc, SegmentColorK))

            ' The vertical line at 2/6 uses the same breakpoints with the four colors in another
            ' order.
            ImpositionHelper.CurrentPage.Elements.Add(New Line((Xp + (pLinia * 2)) * 2.83464, (Yp) * 2.83464, ((Xp + (pLinia * 2)) * 2.83464), (Yp + (pLinia * 1)) * 2.83464, pGrubosc, _lineColor))
            ImpositionHelper.CurrentPage.Elements.Add(New Line((Xp + (pLinia * 2)) * 2.83464, (Yp + (pLinia * 1)) * 2.83464, ((Xp + (pLinia * 2)) * 2.83464), (Yp + (pLinia * 3)) * 2.83464, pGrubosc, SegmentColorK))
            ImpositionHelper.CurrentPage.Elements.Add(New Line((Xp + (pLinia * 2)) * 2.83464, (Yp + (pLinia * 3)) * 2.83464, ((Xp + (pLinia * 2)) * 2.83464), (Yp + (pLinia * 5)) * 2.83464, pGrubosc, SegmentColorC))
            ImpositionHelper.CurrentPage.Elements.Add(New Line((Xp + (pLinia * 2)) * 2.83464, (Yp + (pLinia * 5)) * 2.83464, ((Xp + (pLinia * 2)) * 2.83464), (Yp + pSred) * 2.83464, pGrubosc, SegmentColorD))

            ' The horizontal line at 4/6 of the height breaks at the same fractions of the width.
            ImpositionHelper.CurrentPage.Elements.Add(New Line((Xp) * 2.83464, (Yp + (pLinia * 4)) * 2.83464, ((Xp + (pLinia * 1)) * 2.83464), (Yp + (pLinia * 4)) * 2.83464, pGrubosc, SegmentColorK))
            ImpositionHelper.CurrentPage.Elements.Add(New Line((Xp + (pLinia * 1)) * 2.83464, (Yp + (pLinia * 4)) * 2.83464, ((Xp + (pLinia * 3)) * 2.83464), (Yp + (pLinia * 4)) * 2.83464, pGrubosc, SegmentColorC))
            ImpositionHelper.CurrentPage.Elements.Add(New Line((Xp + (pLinia * 3)) * 2.83464, (Yp + (pLinia * 4)) * 2.83464, ((Xp + (pLinia * 5)) * 2.83464), (Yp + (pLinia * 4)) * 2.83464, pGrubosc, SegmentColorD))
            ImpositionHelper.CurrentPage.Elements.Add(New Line((Xp + (pLinia * 5)) * 2.83464, (Yp + (pLinia * 4)) * 2.83464, ((Xp + (pSred)) * 2.83464), (Yp + (pLinia * 4)) * 2.83464, pGrubosc, _lineColor))

            ' The horizontal line at 2/6 uses another color order again.
            ImpositionHelper.CurrentPage.Elements.Add(New Line((Xp) * 2.83464, (Yp + (pLinia * 2)) * 2.83464, ((Xp + (pLinia * 1)) * 2.83464), (Yp + (pLinia * 2)) * 2.83464, pGrubosc, SegmentColorD))
            ImpositionHelper.CurrentPage.Elements.Add(New Line((Xp + (pLinia * 1)) * 2.83464, (Yp + (pLinia * 2)) * 2.83464, ((Xp + (pLinia * 3)) * 2.83464), (Yp + (pLinia * 2)) * 2.83464, pGrubosc, SegmentColorK))
            ImpositionHelper.CurrentPage.Elements.Add(New Line((Xp + (pLinia * 3)) * 2.83464, (Yp + (pLinia * 2)) * 2.83464, ((Xp + (pLinia * 5)) * 2.83464), (Yp + (pLinia * 2)) * 2.83464, pGrubosc, _lineColor))
            ImpositionHelper.CurrentPage.Elements.Add(New Line((Xp + (pLinia * 5)) * 2.83464, (Yp + (pLinia * 2)) * 2.83464, ((Xp + (pSred)) * 2.83464), (Yp + (pLinia * 2)) * 2.83464, pGrubosc, SegmentColorC))

            'ŚRODEK
            ImpositionHelper.CurrentPage.Elements.Add(New Line((Xp + (pSred / 2)) * 2.83464, (Yp + ((pSred / 12) * 5)) * 2.83464, ((Xp + (pSred / 2)) * 2.83464), (Yp + ((pSred / 12) * 7)) * 2.83464, pGrubosc, ImpositionHelper.RegistrationSpotColor))
            ' Together with the line above, this forms a centre cross from 5/12 to 7/12 of the
            ' side in RegistrationSpotColor. With pSred = 12, that is a 2 mm cross from 5 to 7 mm.
            ImpositionHelper.CurrentPage.Elements.Add(New Line((Xp + ((pSred / 12) * 5)) * 2.83464, (Yp + (pSred / 2)) * 2.83464, ((Xp + ((pSred / 12) * 7)) * 2.83464), (Yp + (pSred / 2)) * 2.83464, pGrubosc, ImpositionHelper.RegistrationSpotColor))
        End If
    End Sub

End Class
End Namespace
