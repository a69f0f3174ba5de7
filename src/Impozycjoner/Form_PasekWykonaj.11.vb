' Places registration strips on the current imposed PDF page at up to three heights: along the top
' margin, along the bottom margin, and centred in the gap between them. RysujBrodzikiDefiniowane
' only works out each height in millimetres and passes it to RysujPasekPelneSekwencje.
' RysujBrodzikiZewnetrzne imports page 1 of the template picked in Znaczniki_Paski.ListBox1 as an
' ImportedPageArea and adds it to ImpositionHelper.CurrentPage, which must already hold a page.
' Millimetres become PDF points with 2.83464, and template sizes in points become millimetres with
' 0.35278. Which strips appear, and how they are clipped, is read from the Znaczniki_Paski form's
' switches and numeric fields on every call.
Imports Imposition
Imports SettingsExport

Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

#Region "Stemple"


    ''' <summary>
    ''' Rysuje brodziki na definiowanych na ekranie podglądu wymiarach arkusza (tzn dla sztap
    ''' definiowanych ograniczniami danymi przez parametry arkusza papieru)
    ''' </summary>
    Public Sub RysujBrodzikiDefiniowane()

        Dim Poz_Y As Single = 0

        ' The top strip sits at the top margin shifted by MarginTopA minus MarginLeftA, all in mm;
        ' e.g. 10 + 15 - 5 gives Y = 20.
        If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value Then
            Poz_Y = (My.Settings.MarginesGorny + ImpositionHelper.MarginTopA - ImpositionHelper.MarginLeftA)
            RysujPasekPelneSekwencje(Poz_Y)
        End If

        If My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value Then
            ' The bottom position mirrors the top offset up from MarginBottomA and then subtracts
            ' the strip height, so the strip's lower edge lands on that line; e.g. 10 + 300 - (15
            ' - 5) - 5 gives 295.
            Poz_Y = (My.Settings.MarginesGorny + ImpositionHelper.MarginBottomA - (ImpositionHelper.MarginTopA - ImpositionHelper.MarginLeftA)) - Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_Paski_WysokoscKostki.Value)
            RysujPasekPelneSekwencje(Poz_Y)
        End If

        ' Because this uses And rather than AndAlso, IsStripeHeightWithinThreshold is called even
        ' when the middle-strip switch is off.
        If My.Forms.Znaczniki_Paski.SB_PaseknaWycince.Value And (SettingsFileWriter.IsStripeHeightWithinThreshold()) Then

            ' The strip is centred on the midpoint of the span from MarginRightA to MarginBottomA
            ' minus MarginRightB, less half its height; e.g. with 10, 20, 300, 30 and height 5,
            ' this gives 10 + 20 + (300 - 30 - 20) / 2 - 2.5 = 152.5.
            Poz_Y = My.Settings.MarginesGorny + ImpositionHelper.MarginRightA + (ImpositionHelper.MarginBottomA - ImpositionHelper.MarginRightB - ImpositionHelper.MarginRightA) / 2 _
                - Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_Paski_WysokoscKostki.Value / 2)


            RysujPasekPelneSekwencje(Poz_Y)
        End If

    End Sub

    ''' <summary>
    ''' Rysuje brodziki w lewej bocznej wycinie w przypadku duzego papieru 
    ''' </summary>
    Public Sub RysujBrodzikiZewnetrzne()
        '******************************************************************************************
        ' Procedura rysująca pozostały do narysowania brodzik na zewnetrznej bocznej krawedzi papieru
        ' Odwzorowywana na odpowiednie strony papieru (jezeli dotyczy)

        Dim Poz_Y As Single = 0
        ' With no template selected nothing is drawn; every TemplateLabels lookup below reads the
        ' entry at SelectedIndex + 1.
        If My.Forms.Znaczniki_Paski.ListBox1.SelectedIndex >= 0 Then

            'Wartosc dla strony bez odciec
            If My.Forms.Znaczniki_Paski.SB_PrzytnijPasek.Value = False Then

                Poz_Y = 0

                Dim Pozx As Single = ((My.Settings.MarginesLewy + ImpositionHelper.MarginTopB / 2) * 2.83464)
                Dim Pozy = 0!

                If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value Then
                    Poz_Y = (My.Settings.MarginesGorny + ImpositionHelper.MarginTopA - ImpositionHelper.MarginLeftA)
                    Dim PagesInGroup = 1
                    ' Page 1 of the template is imported at scale 1.0, so its native size in
                    ' points is kept; X and Y are the mm positions multiplied by 2.83464.
                    Dim TwojaStronaImportowana_TOP = New ceTe.DynamicPDF.Merger.ImportedPageArea(ImpositionHelper.TemplateLabelsA(My.Forms.Znaczniki_Paski.ListBox1.SelectedIndex + 1), PagesInGroup,
                                                                        CSng((My.Settings.MarginesLewy) * 2.83464),
                                                                        CSng(Poz_Y * 2.83464), 1.0F)


                    TwojaStronaImportowana_TOP.Contents.ClipLeft = Pozy
                    TwojaStronaImportowana_TOP.Contents.ClipRight = TwojaStronaImportowana_TOP.Contents.ClipLeft


                    ImpositionHelper.CurrentPage.Elements.Add(TwojaStronaImportowana_TOP)
                End If


                If My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value Then
                    ' Here the strip height is TemplateLabelsC in points turned into mm and
                    ' rounded to 5 places (e.g. 14.17 pt gives 4.99889 mm), not the height field
                    ' used by RysujBrodzikiDefiniowane.
                    Poz_Y = (My.Settings.MarginesGorny + ImpositionHelper.MarginBottomA - (ImpositionHelper.MarginTopA - ImpositionHelper.MarginLeftA)) - Math.Round(CSng(CDbl(ImpositionHelper.TemplateLabelsC(My.Forms.Znaczniki_Paski.ListBox1.SelectedIndex + 1)) * 0.35278), 5)

                    'Konstruujemy obiekt importowanej strony. Pamietac o numerowaniu stron od 1 zamiast od 0 (przy innych odwolaniach strona 0 to 1 strona dokumentu
                    Dim PagesInGroup = 1
                    ' X is the left margin, as for the top strip. No cut-off is applied to the
                    ' untrimmed strip, so no clip is set below.
                    Dim TwojaStronaImportowana_BOTTOM = New ceTe.DynamicPDF.Merger.ImportedPageArea(ImpositionHelper.TemplateLabelsA(My.Forms.Znaczniki_Paski.ListBox1.SelectedIndex + 1), PagesInGroup,
                                                                        CSng((My.Settings.MarginesLewy) * 2.83464),
                                                                        Poz_Y * 2.83464, 1.0F)


                    TwojaStronaImportowana_BOTTOM.Contents.ClipLeft = Pozy
                    TwojaStronaImportowana_BOTTOM.Contents.ClipRight = TwojaStronaImportowana_BOTTOM.Contents.ClipLeft


                    ImpositionHelper.CurrentPage.Elements.Add(TwojaStronaImportowana_BOTTOM)
                End If

                If My.Forms.Znaczniki_Paski.SB_PaseknaWycince.Value And (SettingsFileWriter.IsStripeHeightWithinThreshold()) Then
                    ' Operator precedence makes / 2.0 apply only to the rounded template height,
                    ' so the strip is lifted by half its height from the centred line.
                    Poz_Y = (My.Settings.MarginesGorny + ImpositionHelper.MarginRightA + (ImpositionHelper.MarginBottomA - ImpositionHelper.MarginRightB - ImpositionHelper.MarginRightA) / 2) - Math.Round(CSng(CDbl(ImpositionHelper.TemplateLabelsC(My.Forms.Znaczniki_Paski.ListBox1.SelectedIndex + 1)) * 0.35278), 5) / 2.0

                    'Konstruujemy obiekt importowanej strony. Pamietac o numerowaniu stron od 1 zamiast od 0 (przy innych odwolaniach strona 0 to 1 strona dokumentu
                    Dim PagesInGroup = 1
                    Dim TwojaStronaImportowana_MIDDLE = New ceTe.DynamicPDF.Merger.ImportedPageArea(ImpositionHelper.TemplateLabelsA(My.Forms.Znaczniki_Paski.ListBox1.SelectedIndex + 1), PagesInGroup,
                                                                        CSng((My.Settings.MarginesLewy) * 2.83464),
                                                                        Poz_Y * 2.83464, 1.0F)


                    TwojaStronaImportowana_MIDDLE.Contents.ClipLeft = Pozy
                    TwojaStronaImportowana_MIDDLE.Contents.ClipRight = TwojaStronaImportowana_MIDDLE.Contents.ClipLeft


                    ImpositionHelper.CurrentPage.Elements.Add(TwojaStronaImportowana_MIDDLE)
                End If

            Else
                'wycieta strona. Srodkowanie paska jezeli aktywne
                If My.Forms.Znaczniki_Paski.SB_Wycentrowany.Value Then

                    Poz_Y = 0
                    Dim Pozx As Single = ((My.Settings.MarginesLewy + ImpositionHelper.MarginTopB / 2) * 2.83464)

                    'Srodkowanie paska
                    Dim Pozxx = CSng((CDbl(ImpositionHelper.TemplateLabelsB(My.Forms.Znaczniki_Paski.ListBox1.SelectedIndex + 1)) - ImpositionHelper.MarginTopB * 2.83464) / 2)

                    If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value Then
                        Poz_Y = (My.Settings.MarginesGorny + ImpositionHelper.MarginTopA - ImpositionHelper.MarginLeftA)
                        Dim PagesInGroup = 1
                        ' X moves right by the cut-off (nud_OdcieciePaska, mm) from the left
                        ' margin, and the clips below remove the same cut-off on the left side.
                        Dim TwojaStronaImportowana_TOP = New ceTe.DynamicPDF.Merger.ImportedPageArea(ImpositionHelper.TemplateLabelsA(My.Forms.Znaczniki_Paski.ListBox1.SelectedIndex + 1), PagesInGroup,
                                                                            (Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdcieciePaska.Value) + My.Settings.MarginesLewy) * 2.83464,
                                                                            Poz_Y * 2.83464, 1.0F)


                        ' Both clips get Pozxx plus the cut-off in points; continuing the example,
                        ' a 2 mm cut-off gives 8.268 + 5.66928 = 13.93728 pt off each side.
                        TwojaStronaImportowana_TOP.Contents.ClipLeft = Pozxx + (Convert.ToDouble(My.Forms.Znaczniki_Paski.nud_OdcieciePaska.Value) * 2.83464)
                        TwojaStronaImportowana_TOP.Contents.ClipRight = TwojaStronaImportowana_TOP.Contents.ClipLeft


                        ImpositionHelper.CurrentPage.Elements.Add(TwojaStronaImportowana_TOP)
                    End If

                    If My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value Then
                        ' The height is derived from the template as in the untrimmed branch, so
                        ' top, bottom and middle strips line up with it across both trim modes.
                        Poz_Y = (My.Settings.MarginesGorny + ImpositionHelper.MarginBottomA - (ImpositionHelper.MarginTopA - ImpositionHelper.MarginLeftA)) - Math.Round(CSng(CDbl(ImpositionHelper.TemplateLabelsC(My.Forms.Znaczniki_Paski.ListBox1.SelectedIndex + 1)) * 0.35278), 5)
                        'Konstruujemy obiekt importowanej strony. Pamietac o numerowaniu stron od 1 zamiast od 0 (przy innych odwolaniach strona 0 to 1 strona dokumentu
                        Dim PagesInGroup = 1
                        Dim TwojaStronaImportowana_BOTTOM = New ceTe.DynamicPDF.Merger.ImportedPageArea(ImpositionHelper.TemplateLabelsA(My.Forms.Znaczniki_Paski.ListBox1.SelectedIndex + 1), PagesInGroup,
                                                                            (Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdcieciePaska.Value) + My.Settings.MarginesLewy) * 2.83464,
                                                                            Poz_Y * 2.83464, 1.0F)


                        TwojaStronaImportowana_BOTTOM.Contents.ClipLeft = Pozxx + (Convert.ToDouble(My.Forms.Znaczniki_Paski.nud_OdcieciePaska.Value) * 2.83464)
                        TwojaStronaImportowana_BOTTOM.Contents.ClipRight = TwojaStronaImportowana_BOTTOM.Contents.ClipLeft


                        ImpositionHelper.CurrentPage.Elements.Add(TwojaStronaImportowana_BOTTOM)
                    End If

                    If My.Forms.Znaczniki_Paski.SB_PaseknaWycince.Value And (SettingsFileWriter.IsStripeHeightWithinThreshold()) Then
                        Poz_Y = (My.Settings.MarginesGorny + ImpositionHelper.MarginRightA + (ImpositionHelper.MarginBottomA - ImpositionHelper.MarginRightB - ImpositionHelper.MarginRightA) / 2) - Math.Round(CSng(CDbl(ImpositionHelper.TemplateLabelsC(My.Forms.Znaczniki_Paski.ListBox1.SelectedIndex + 1)) * 0.35278), 5) / 2.0

                        'Konstruujemy obiekt importowanej strony. Pamietac o numerowaniu stron od 1 zamiast od 0 (przy innych odwolaniach strona 0 to 1 strona dokumentu
                        Dim PagesInGroup = 1
                        Dim TwojaStronaImportowana_MIDDLE = New ceTe.DynamicPDF.Merger.ImportedPageArea(ImpositionHelper.TemplateLabelsA(My.Forms.Znaczniki_Paski.ListBox1.SelectedIndex + 1), PagesInGroup,
                                                                            (Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdcieciePaska.Value) + My.Settings.MarginesLewy) * 2.83464,
                                                                            Poz_Y * 2.83464, 1.0F)


                        TwojaStronaImportowana_MIDDLE.Contents.ClipLeft = Pozxx + (Convert.ToDouble(My.Forms.Znaczniki_Paski.nud_OdcieciePaska.Value) * 2.83464)
                        TwojaStronaImportowana_MIDDLE.Contents.ClipRight = TwojaStronaImportowana_MIDDLE.Contents.ClipLeft


                        ImpositionHelper.CurrentPage.Elements.Add(TwojaStronaImportowana_MIDDLE)
                    End If

                End If

                ' Trimmed and not centred; this If and the one above test opposite values of the
                ' same switch, so exactly one of them runs.
                If My.Forms.Znaczniki_Paski.SB_Wycentrowany.Value = False Then

                    Poz_Y = 0
                    Dim Pozx As Single = ((My.Settings.MarginesLewy + ImpositionHelper.MarginTopB / 2) * 2.83464)
                    ' Pozxx is the width to remove from the right only: template width minus
                    ' MarginTopB in points, plus twice the cut-off in points; e.g. 300 - 283.464 +
                    ' 11.33856 = 27.87456 pt for a 2 mm cut-off.
                    Dim Pozxx = CSng(CDbl(ImpositionHelper.TemplateLabelsB(My.Forms.Znaczniki_Paski.ListBox1.SelectedIndex + 1)) - (ImpositionHelper.MarginTopB * 2.83464 - Convert.ToDouble(2 * My.Forms.Znaczniki_Paski.nud_OdcieciePaska.Value) * 2.83464))


                    If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value Then
                        Poz_Y = (My.Settings.MarginesGorny + ImpositionHelper.MarginTopA - ImpositionHelper.MarginLeftA)
                        Dim PagesInGroup = 1
                        Dim TwojaStronaImportowana_TOP = New ceTe.DynamicPDF.Merger.ImportedPageArea(ImpositionHelper.TemplateLabelsA(My.Forms.Znaczniki_Paski.ListBox1.SelectedIndex + 1), PagesInGroup,
                                                                            (Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdcieciePaska.Value) + My.Settings.MarginesLewy) * 2.83464,
                                                                            Poz_Y * 2.83464, 1.0F)

                        ' The left edge is left intact while everything beyond Pozxx is clipped
                        ' from the right, so the one-sided cut-off applies only to the right edge.
                        TwojaStronaImportowana_TOP.Contents.ClipLeft = 0
                        TwojaStronaImportowana_TOP.Contents.ClipRight = Pozxx


                        ImpositionHelper.CurrentPage.Elements.Add(TwojaStronaImportowana_TOP)
                    End If


                    If My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value Then
                        ' The bottom strip drops by the template height in mm, so its lower edge
                        ' meets the bottom line computed from the margins.
                        Poz_Y = (My.Settings.MarginesGorny + ImpositionHelper.MarginBottomA - (ImpositionHelper.MarginTopA - ImpositionHelper.MarginLeftA)) - Math.Round(CSng(CDbl(ImpositionHelper.TemplateLabelsC(My.Forms.Znaczniki_Paski.ListBox1.SelectedIndex + 1)) * 0.35278), 5)

                        'Konstruujemy obiekt importowanej strony. Pamietac o numerowaniu stron od 1 zamiast od 0 (przy innych odwolaniach strona 0 to 1 strona dokumentu
                        Dim PagesInGroup = 1
                        Dim TwojaStronaImportowana_BOTTOM = New ceTe.DynamicPDF.Merger.ImportedPageArea(ImpositionHelper.TemplateLabelsA(My.Forms.Znaczniki_Paski.ListBox1.SelectedIndex + 1), PagesInGroup,
                                                                            (Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdcieciePaska.Value) + My.Settings.MarginesLewy) * 2.83464,
                                                                            Poz_Y * 2.83464, 1.0F)

                        TwojaStronaImportowana_BOTTOM.Contents.ClipLeft = 0
                        TwojaStronaImportowana_BOTTOM.Contents.ClipRight = Pozxx


                        ImpositionHelper.CurrentPage.Elements.Add(TwojaStronaImportowana_BOTTOM)
                    End If

                    If My.Forms.Znaczniki_Paski.SB_PaseknaWycince.Value And (SettingsFileWriter.IsStripeHeightWithinThreshold()) Then
                        ' The middle strip appears only when its switch is on and
                        ' IsStripeHeightWithinThreshold returns True. Its Y is the same centred
                        ' line used in the other branches.
                        Poz_Y = (My.Settings.MarginesGorny + ImpositionHelper.MarginRightA + (ImpositionHelper.MarginBottomA - ImpositionHelper.MarginRightB - ImpositionHelper.MarginRightA) / 2) - Math.Round(CSng(CDbl(ImpositionHelper.TemplateLabelsC(My.Forms.Znaczniki_Paski.ListBox1.SelectedIndex + 1)) * 0.35278), 5) / 2.0

                        'Konstruujemy obiekt importowanej strony. Pamietac o numerowaniu stron od 1 zamiast od 0 (przy innych odwolaniach strona 0 to 1 strona dokumentu
                        Dim PagesInGroup = 1
                        Dim TwojaStronaImportowana_MIDDLE = New ceTe.DynamicPDF.Merger.ImportedPageArea(ImpositionHelper.TemplateLabelsA(My.Forms.Znaczniki_Paski.ListBox1.SelectedIndex + 1), PagesInGroup,
                                                                            (Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdcieciePaska.Value) + My.Settings.MarginesLewy) * 2.83464,
                                                                            Poz_Y * 2.83464, 1.0F)

                        TwojaStronaImportowana_MIDDLE.Contents.ClipLeft = 0
                        TwojaStronaImportowana_MIDDLE.Contents.ClipRight = Pozxx


                        ' Elements are added to CurrentPage in the order top, bottom, middle, so
                        ' when they overlap the later ones are drawn over the earlier.
                        ImpositionHelper.CurrentPage.Elements.Add(TwojaStronaImportowana_MIDDLE)
                    End If
                End If

            End If

        End If

    End Sub

#End Region

End Class
End Namespace
