' Draws print marks for an imposed PDF job, reading its settings from the shared state in
' Form_Glowna, Form_Opcje, SheetLayout, ImpositionHelper and Znaczniki_Sygnatura. One method picks
' a signature-mark colour (process CMYK or a spot ink) and hands a page index and count to
' Rysuj_ZnacznikSG_pionowy. It does this only for 16-page signatures in one imposition mode and
' binding type. The other method checks one source page and copies it onto a new page with trim
' and bleed boxes and eight cut-mark lines. It saves that page as a one-page PDF named after its
' table row and returns the path, or an empty string when the page cannot be read.
Imports ceTe.DynamicPDF
Imports Imposition
Imports PrintLayout
Imports SettingsExport
Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' arkusz is treated as a 1-based sheet number: it is mapped to the even page (arkusz - 1) * 2
    ''' + 2, so sheet 1 gives page 2 and sheet 3 gives page 6.
    ''' </summary>
    Public Sub RysujZnacznikSG_na_parzystych(ByVal arkusz As Integer)
        Dim kolor_sygnatury As ceTe.DynamicPDF.Color = Nothing
        Dim tmp_ilosc_str_SA_vert_dod_lewa As Integer = 0
        Dim tmp_ilosc_str_SA_vert_dod_prawa As Integer = 0

        ' The binding checks run in order, so if several are checked the last one wins; with none
        ' checked both counts stay 0. The SzytoKlejona binding reads GroupCount and ActiveStep
        ' rather than FoldCount and ExtraPageCount.
        If Form_Glowna.ButtonItem_KlejonaAOA.Checked = True Then tmp_ilosc_str_SA_vert_dod_lewa = SheetLayout.FoldCount
        If Form_Glowna.ButtonItem_KlejonaAOA.Checked = True Then tmp_ilosc_str_SA_vert_dod_prawa = SheetLayout.ExtraPageCount

        If Form_Glowna.ButtonItem_SzytoKlejonaCyfra.Checked = True Then tmp_ilosc_str_SA_vert_dod_lewa = SheetLayout.FoldCount
        If Form_Glowna.ButtonItem_SzytoKlejonaCyfra.Checked = True Then tmp_ilosc_str_SA_vert_dod_prawa = SheetLayout.ExtraPageCount

        If Form_Glowna.ButtonItem_SzytoKlejona.Checked = True Then tmp_ilosc_str_SA_vert_dod_lewa = SheetLayout.GroupCount
        If Form_Glowna.ButtonItem_SzytoKlejona.Checked = True Then tmp_ilosc_str_SA_vert_dod_prawa = SheetLayout.ActiveStep

        'RYSUJEMY ZNACZNIK SYGNATURY NA PIONOWYM GRZBIECIE AKTUALNEJ STRONY

        Select Case SheetLayout.SignatureSize
            ' Only 16-page signatures get a mark; every other size falls to Case Else and draws
            ' nothing.
            Case 16
                If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(28476) Then


                    If SheetLayout.oprawa_typ(0) = Resources2.StringTable.LookupText(112124) Then
                        'rysuj tylko dla normalnej krawędzi


                        If Znaczniki_Sygnatura.zSG_Spot = False Then

                            ' The settings hold percentages, and DynamicPDF takes fractions, so
                            ' each is divided by 100; for example C = 100 gives 1.0 and K = 40
                            ' gives 0.4.
                            kolor_sygnatury = New ceTe.DynamicPDF.CmykColor(CSng(Znaczniki_Sygnatura.zSG_C / 100), CSng(Znaczniki_Sygnatura.zSG_M / 100), CSng(Znaczniki_Sygnatura.zSG_Y / 100), CSng(Znaczniki_Sygnatura.zSG_K / 100))

                        End If

                        If Znaczniki_Sygnatura.zSG_Spot = True Then
                            ' The CMYK values become the spot ink's alternate colour, and the tint
                            ' percentage is scaled to a 0–1 fraction in the same way.
                            Dim kolor As ceTe.DynamicPDF.CmykColor = New ceTe.DynamicPDF.CmykColor(CSng(Znaczniki_Sygnatura.zSG_C / 100), CSng(Znaczniki_Sygnatura.zSG_M / 100), CSng(Znaczniki_Sygnatura.zSG_Y / 100), CSng(Znaczniki_Sygnatura.zSG_K / 100))
                            Dim spotInk As ceTe.DynamicPDF.SpotColorInk = New ceTe.DynamicPDF.SpotColorInk(Znaczniki_Sygnatura.zSG_SpotName, kolor)
                            kolor_sygnatury = New ceTe.DynamicPDF.SpotColor(CSng(Znaczniki_Sygnatura.zSG_SpotTinta / 100), spotInk)

                            ' For this one name the ink is swapped for
                            ' ImpositionHelper.RegistrationSpotInk, keeping the user's tint.
                            If Znaczniki_Sygnatura.zSG_SpotName = Resources2.StringTable.LookupText(16958) Then
                                'biały
                                kolor_sygnatury = New ceTe.DynamicPDF.SpotColor(CSng(Znaczniki_Sygnatura.zSG_SpotTinta / 100), ImpositionHelper.RegistrationSpotInk)
                            End If

                            ' Removing before adding keeps a single entry per spot name, so a
                            ' repeated call stores the current CMYK values joined by the separator
                            ' text.
                            If Znaczniki_Sygnatura.zSG_SpotName <> Resources2.StringTable.LookupText(16958) Then
                                'sprawdz, czy nie ma już takiego separacja z używany, jeżeli jest to usuń go z dic_listy
                                SettingsFileWriter.ResourceMap.Remove(Znaczniki_Sygnatura.zSG_SpotName)
                                SettingsFileWriter.ResourceMap.Add(Znaczniki_Sygnatura.zSG_SpotName, Znaczniki_Sygnatura.zSG_C & Resources2.StringTable.LookupText(16998) & Znaczniki_Sygnatura.zSG_M & Resources2.StringTable.LookupText(16998) & Znaczniki_Sygnatura.zSG_Y & Resources2.StringTable.LookupText(16998) & Znaczniki_Sygnatura.zSG_K)
                            End If

                        End If

                        ' Sheets before the last use the plain even page, with a count of lewa * 2
                        ' + prawa; for example arkusz = 2, lewa = 2 and prawa = 1 give page 4 and
                        ' count 5.
                        If arkusz < SheetLayout.SheetTotal Then

                            Rysuj_ZnacznikSG_pionowy((arkusz - 1) * 2 + 2, (tmp_ilosc_str_SA_vert_dod_lewa * 2) + tmp_ilosc_str_SA_vert_dod_prawa, 1, 1, True, kolor_sygnatury)

                        End If

                        ' On the last sheet the page index is pulled back by prawa; for example
                        ' arkusz = 3 and prawa = 1 give 6 - 1 = 5. A sheet number above SheetTotal
                        ' draws nothing.
                        If arkusz = SheetLayout.SheetTotal Then

                            Rysuj_ZnacznikSG_pionowy(((arkusz - 1) * 2 + 2) - tmp_ilosc_str_SA_vert_dod_prawa, (tmp_ilosc_str_SA_vert_dod_lewa * 2) + tmp_ilosc_str_SA_vert_dod_prawa, 1, 1, True, kolor_sygnatury)

                        End If
                    End If
                End If
            Case Else
                'Żadnych znaczników sygnatury

        End Select
    End Sub

    ''' <summary>
    ''' Returns the path of the written PDF, or an empty string when the source page cannot be read;
    ''' strona_pliku selects the page in nazwa_pliku, and wiersz_tabeli goes into the output file
    ''' name.
    ''' </summary>
    Public Function DodajZnacznikiCiecia(ByVal nazwa_pliku As String, ByVal strona_pliku As Integer, ByVal wiersz_tabeli As Integer) As String

        Dim KolorZnaczniki As ceTe.DynamicPDF.Color = Nothing

        ' Uses the same colour rules as the signature mark, but reads them from Form_Opcje and
        ' does not record the spot name in ResourceMap.
        If Form_Opcje.zcSpot = False Then
            KolorZnaczniki = New ceTe.DynamicPDF.CmykColor(CSng(Form_Opcje.zcC / 100), CSng(Form_Opcje.zcM / 100), CSng(Form_Opcje.zcY / 100), CSng(Form_Opcje.zcK / 100))
        End If

        If Form_Opcje.zcSpot = True Then
            Dim kolor As ceTe.DynamicPDF.CmykColor = New ceTe.DynamicPDF.CmykColor(CSng(Form_Opcje.zcC / 100), CSng(Form_Opcje.zcM / 100), CSng(Form_Opcje.zcY / 100), CSng(Form_Opcje.zcK / 100))
            Dim spotInk As ceTe.DynamicPDF.SpotColorInk = New ceTe.DynamicPDF.SpotColorInk(Form_Opcje.zcName, kolor)
            KolorZnaczniki = New ceTe.DynamicPDF.SpotColor(CSng(Form_Opcje.zcTinta / 100), spotInk)

            If Form_Opcje.zcName = Resources2.StringTable.LookupText(16958) Then
                KolorZnaczniki = New ceTe.DynamicPDF.SpotColor(CSng(Form_Opcje.zcTinta / 100), ImpositionHelper.RegistrationSpotInk)
            End If
        End If


        Dim document As New Document()

        Try

            ' A False result returns quietly with no dialog; only an exception reaches the message
            ' below.
            If SettingsFileWriter.TryReadPageGeometry(nazwa_pliku, strona_pliku, True) = False Then Return ""
        Catch ex As Exception
            Dim wyl As Integer

            ' The dialog offers skipping the page or stopping the run. A result of 2 sets
            ' ShowPreview, selects the failing row and closes the form, while any other result
            ' just skips this page.
            wyl = SettingsFileWriter.ShowMessageDialog(Messages.txtWiersz & Resources2.StringTable.LookupText(10486) & ImpositionHelper.PageTotalA & Resources2.StringTable.LookupText(50726) & Messages.txtBlad_wyswietlania1 & Resources2.StringTable.LookupText(17058) & Messages.txtMozesz_pominac_strone, Messages.txtKomunikat, Messages.txtPomin_strone, Messages.txtPrzerwij, "", "!"c)
            ' Rows are indexed from zero, hence PageTotalA - 1. Close does not leave this method,
            ' so the return below does, and no page is built or saved.
            If wyl = 2 Then

                ImpositionHelper.ShowPreview = True
                Form_Glowna.DGW_ListaPlikowI.ClearSelection()
                Form_Glowna.DGW_ListaPlikowI.Rows(ImpositionHelper.PageTotalA - 1).Selected = True
                Close()
            End If
            Return ""
        End Try

        ' The page has no margin, so drawing coordinates start at the page corner.
        Dim page As New Page(ImpositionHelper.ImageWidthMm, ImpositionHelper.ImageHeightMm, 0)
        Dim angle As Integer = 0

        Dim x_pos As Single = 0
        Dim y_pos As Single = 0

        'import_oryginalu
        Dim page_area As New Merger.ImportedPageArea(nazwa_pliku, strona_pliku, x_pos, y_pos, 1)


        ' The default dimensions are kept so that their Edge and Body can seed the extended boxes
        ' below.
        Dim dimensions__page As ceTe.DynamicPDF.PageDimensions = page.Dimensions

        '1.Odczytaj wymiary strony

        Dim extended_dimensions As New ExtendedPageDimensions(dimensions__page.Edge, dimensions__page.Body)


        'ustaw wymiar pola trymowania
        extended_dimensions.TrimBox.Width = ImpositionHelper.PrintMarginLeft

        ' The trim rectangle runs across from RegistrationSizeMm to RegistrationSizeMm +
        ' PrintMarginLeft, and down from FoldOffsetMm to FoldOffsetMm + PrintMarginRight.
        extended_dimensions.TrimBox.Height = ImpositionHelper.PrintMarginRight


        extended_dimensions.TrimBox.Top = ImpositionHelper.FoldOffsetMm

        extended_dimensions.TrimBox.Bottom = extended_dimensions.TrimBox.Top + ImpositionHelper.PrintMarginRight

        extended_dimensions.TrimBox.Left = ImpositionHelper.RegistrationSizeMm

        extended_dimensions.TrimBox.Right = extended_dimensions.TrimBox.Left + ImpositionHelper.PrintMarginLeft

        '4. Ustaw wymiary bledbox, jeżeli bez bleeda to jak zakładka używana
        extended_dimensions.BleedBox.Width = dimensions__page.Edge.Width
        ' The bleed box copies the page edge exactly, so it covers the whole page.
        extended_dimensions.BleedBox.Height = dimensions__page.Edge.Height
        extended_dimensions.BleedBox.Left = dimensions__page.Edge.Left
        extended_dimensions.BleedBox.Top = dimensions__page.Edge.Top
        extended_dimensions.BleedBox.Right = dimensions__page.Edge.Right
        extended_dimensions.BleedBox.Bottom = dimensions__page.Edge.Bottom

        extended_dimensions.MediaBox.Width = extended_dimensions.BleedBox.Width
        extended_dimensions.MediaBox.Height = extended_dimensions.BleedBox.Height
        extended_dimensions.MediaBox.Top = extended_dimensions.BleedBox.Top
        extended_dimensions.MediaBox.Bottom = extended_dimensions.BleedBox.Bottom
        extended_dimensions.MediaBox.Left = extended_dimensions.BleedBox.Left
        extended_dimensions.MediaBox.Right = extended_dimensions.BleedBox.Right


        ' The box settings only take effect through this constructor; the trim box is passed for
        ' two of its box arguments.
        extended_dimensions = New ExtendedPageDimensions(dimensions__page.Edge, extended_dimensions.BleedBox, extended_dimensions.TrimBox, extended_dimensions.TrimBox, dimensions__page.Body)

        ' Assigning the rebuilt dimensions replaces the page's default boxes.
        page.Dimensions = CType(extended_dimensions, ceTe.DynamicPDF.PageDimensions)


        ' Angle 0, origin (0, 0) and scale 1 import the source page unrotated and at full size.
        page_area.Angle = angle
        page.Elements.Add(page_area)

        ' Both vertical marks sit on the left trim edge, and the space before each is the distance
        ' option times 2.83464 points per millimetre; for example 3 mm gives about 8.50 points.
        ' The upper mark runs from the top down to that space before FoldLengthMm. The lower mark
        ' starts that space after Edge.Height - FoldOffsetMm and runs to the page bottom.
        page.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(ImpositionHelper.RegistrationSizeMm, 0, ImpositionHelper.RegistrationSizeMm, ImpositionHelper.FoldLengthMm - (Form_Opcje.ZnacznikiCieciaOdleglosc.Value * 2.83464), CSng(Form_Opcje.ZnacznikiCieciaGrubosc.Value), KolorZnaczniki))
        page.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(ImpositionHelper.RegistrationSizeMm, (dimensions__page.Edge.Height - ImpositionHelper.FoldOffsetMm) + (Form_Opcje.ZnacznikiCieciaOdleglosc.Value * 2.83464), ImpositionHelper.RegistrationSizeMm, dimensions__page.Edge.Height, CSng(Form_Opcje.ZnacznikiCieciaGrubosc.Value), KolorZnaczniki))

        ' The same pair repeated at the right trim edge, RegistrationSizeMm + PrintMarginLeft.
        page.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(ImpositionHelper.RegistrationSizeMm + ImpositionHelper.PrintMarginLeft, 0, ImpositionHelper.RegistrationSizeMm + ImpositionHelper.PrintMarginLeft, ImpositionHelper.FoldLengthMm - (Form_Opcje.ZnacznikiCieciaOdleglosc.Value * 2.83464), CSng(Form_Opcje.ZnacznikiCieciaGrubosc.Value), KolorZnaczniki))
        page.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(ImpositionHelper.RegistrationSizeMm + ImpositionHelper.PrintMarginLeft, (dimensions__page.Edge.Height - ImpositionHelper.FoldOffsetMm) + (Form_Opcje.ZnacznikiCieciaOdleglosc.Value * 2.83464), ImpositionHelper.RegistrationSizeMm + ImpositionHelper.PrintMarginLeft, dimensions__page.Edge.Height, CSng(Form_Opcje.ZnacznikiCieciaGrubosc.Value), KolorZnaczniki))

        ' Horizontal marks at y = FoldLengthMm: the left one stops the space short of
        ' RegistrationSizeMm, and the right one starts the space past Edge.Width -
        ' RegistrationOffsetMm and runs to the page width.
        page.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, ImpositionHelper.FoldLengthMm, ImpositionHelper.RegistrationSizeMm - (Form_Opcje.ZnacznikiCieciaOdleglosc.Value * 2.83464), ImpositionHelper.FoldLengthMm, CSng(Form_Opcje.ZnacznikiCieciaGrubosc.Value), KolorZnaczniki))
        page.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(dimensions__page.Edge.Width - ImpositionHelper.RegistrationOffsetMm + (Form_Opcje.ZnacznikiCieciaOdleglosc.Value * 2.83464), ImpositionHelper.FoldLengthMm, dimensions__page.Edge.Width, ImpositionHelper.FoldLengthMm, CSng(Form_Opcje.ZnacznikiCieciaGrubosc.Value), KolorZnaczniki))


        ' The same horizontal pair shifted down by PrintMarginRight.
        page.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, ImpositionHelper.FoldLengthMm + ImpositionHelper.PrintMarginRight, ImpositionHelper.RegistrationSizeMm - (Form_Opcje.ZnacznikiCieciaOdleglosc.Value * 2.83464), ImpositionHelper.FoldLengthMm + ImpositionHelper.PrintMarginRight, CSng(Form_Opcje.ZnacznikiCieciaGrubosc.Value), KolorZnaczniki))
        page.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(dimensions__page.Edge.Width - ImpositionHelper.RegistrationOffsetMm + (Form_Opcje.ZnacznikiCieciaOdleglosc.Value * 2.83464), ImpositionHelper.FoldLengthMm + ImpositionHelper.PrintMarginRight, dimensions__page.Edge.Width, ImpositionHelper.FoldLengthMm + ImpositionHelper.PrintMarginRight, CSng(Form_Opcje.ZnacznikiCieciaGrubosc.Value), KolorZnaczniki))

        ' The producer and creator metadata come from the application settings.
        document.Pages.Add(page)
        document.Producer = My.Settings.docProducer
        document.Creator = My.Settings.docCreator

        Dim filename As String = ""

        ' The row number makes the name unique per table row, so running the same row again
        ' overwrites its earlier file.
        filename = SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(42516) & wiersz_tabeli & Resources2.StringTable.LookupText(119070)

        ' Draw writes the file to disk, and any write error is not caught here, so it goes up to
        ' the caller.
        document.Draw(filename)

        Return filename
    End Function

End Class
End Namespace
