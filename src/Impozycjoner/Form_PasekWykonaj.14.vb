' Places the side marks on the current imposed PDF page, and puts the selected template page
' underneath it, using the DynamicPDF merger and page-element classes. All three methods read
' their options from Form_Glowna and from settings held in SettingsFileWriter, and they add
' elements to ImpositionHelper.CurrentPage, so that page must already be set before any of them
' runs. The mark routine works out two x positions and one y position in points, then draws the
' same imported mark page at both x positions. Next to each mark it adds a rotated table that
' shows the paper width as text. The two template routines pick page 2 or page 1 of the selected
' template from the page number's parity: one places it at the origin, the other centres it on the
' sheet.
Imports ceTe.DynamicPDF
Imports SettingsExport
Imports Imposition

Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits Form

    'definicja Czarnego obrysu

    'definicja Elementu Tabeli
    ''' <summary>
    ''' Draws the two side marks and their paper-width labels onto the current page. It does nothing
    ''' outside offset mode, or when no mark option is enabled.
    ''' </summary>
    Public Sub RysujZnacznikiMarkiBocznej(ByVal aktualna_strona As Integer)
        ' These hold positions in PDF points. Millimetre values are multiplied by 2.83464, which
        ' is 72/25.4, to give points.
        Dim xm, ym As Single
        Dim xp As Single
        ' This stays 0 unless the page is 1 or 2, and a value of 0 cancels the MarginBottomB shift
        ' in every ym formula.
        Dim str_index As Integer = 0

        If Form_Glowna.RB_TrybOffsetowy.Value Then

            Dim napis_pole As String
            ' The numeric width value becomes the label text through an implicit conversion to
            ' String, so 700 gives "700".
            napis_pole = Form_Glowna.NUD_RPapieru_Szer_I.Value

            Dim fontPrzebitkaClassic As New ceTe.DynamicPDF.Text.OpenTypeFont(Resources2.StringTable.LookupText(105996))
            Dim fontPrzebitka As New ceTe.DynamicPDF.Text.OpenTypeFont(Resources2.StringTable.LookupText(118586))
            ' Both fonts come from string-table lookups and are set to embed, so the label prints
            ' without relying on fonts installed on the output device.
            fontPrzebitkaClassic.Embed = True

            fontPrzebitka.Embed = True

            ' The character count sizes the label column. For "700", ile is 3 and the width is (3
            ' + 1) * 3.118104, about 12.47 pt.
            Dim ile As Integer = Len(napis_pole)

            Dim rozmiar_czcionki As Single = 3.118104

            ' One ImportedPageContents, page 1 of the mark document under BasePath, is built once
            ' and shared by both marks.
            Dim ImportedPageArea_Marka As ceTe.DynamicPDF.Merger.ImportedPageArea

            '-----
            Dim ImportedPage_Marka As New ceTe.DynamicPDF.Merger.ImportedPageContents(SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(118606), 1)
            '-----

            If ImpositionHelper.ShowBleedMarks AndAlso (SettingsFileWriter.IsLoaded = False Or Form_Glowna.sb_PokazujArkusz.Value And SettingsFileWriter.IsLoaded) Then
                ' Drawing needs bleed marks on, and either no loaded settings or the sheet-display
                ' switch on. It also needs at least one of six checkbox and flag pairs to be set.
                Dim rysuj_znacznik As Boolean = False
                If Form_Glowna.sb_PoleZadruku.Checked And Form_Glowna.sb_PoleZadruku_ZMB.Value Then rysuj_znacznik = True
                If Form_Glowna.sb_PoleZadrukuChwyt.Checked And Form_Glowna.sb_PoleZadrukuChwyt_ZMB.Value Then rysuj_znacznik = True
                If Form_Glowna.sb_RozmiarPapieru.Checked And Form_Glowna.sb_RozmiarPapieru_ZMB.Value Then rysuj_znacznik = True
                If Form_Glowna.sb_RozmiarPapieruChwyt.Checked And Form_Glowna.sb_RozmiarPapieruChwyt_ZMB.Value Then rysuj_znacznik = True
                If Form_Glowna.sb_RozmiarPlyty.Checked And Form_Glowna.sb_RozmiarPlyty_ZMB.Value Then rysuj_znacznik = True
                If Form_Glowna.sb_RozmiarMakiety.Checked And Form_Glowna.sb_RozmiarMakiety_ZMB.Value Then rysuj_znacznik = True

                If rysuj_znacznik Then

                    ' Page 1 always uses step 1. On page 2 the step is 2 only when SB_ZMBNP_na13_I
                    ' is set, otherwise 1.
                    If aktualna_strona = 1 Then str_index = 1
                    If aktualna_strona = 2 Then
                        If Form_Glowna.SB_ZMBNP_na13_I.Value = False Then str_index = 1
                        If Form_Glowna.SB_ZMBNP_na13_I.Value Then str_index = 2
                    End If

                    ' This is the default placement. ym starts from plate height minus bottom
                    ' margin, drops MarginBottomB/3 per step, subtracts half of PaperHeightMm and
                    ' adds the grip margin. With MarginBottomB = 9 mm and step 2, the mark sits
                    ' 9/3*2*2.83464 ≈ 17.0 pt lower.
                    xm = 0
                    xp = ((ImpositionHelper.MarginTopB + My.Settings.MarginesLewy + My.Settings.MarginesPrawy) * 2.83464) - ImpositionHelper.PaperWidthMm
                    ym = (Form_Glowna.NUD_RPlyty_Wys_I.Value * 2.8346456692913384#) - (Form_Glowna.NUD_MarginesDolny_I.Value * 2.8346456692913384#) - (ImpositionHelper.MarginBottomB / 3 * str_index * 2.83464) - (ImpositionHelper.PaperHeightMm / 2) + (ImpositionHelper.GripMarginValue * 2.83464)

                    ' Without loaded settings, ym is rebuilt from Final_VPZ. When one of the three
                    ' grip or plate options below is set, the bottom margin is also subtracted,
                    ' and each of the three applies the same formula.
                    If SettingsFileWriter.IsLoaded = False Then
                        ym = (Form_Glowna.Final_VPZ * 2.8346456692913384#) - (ImpositionHelper.MarginBottomB / 3 * str_index * 2.83464) - (ImpositionHelper.PaperHeightMm / 2) + (ImpositionHelper.GripMarginValue * 2.83464)
                        If Form_Glowna.sb_PoleZadrukuChwyt.Checked And Form_Glowna.sb_PoleZadrukuChwyt_ZMB.Value Then
                            ym = (Form_Glowna.Final_VPZ * 2.8346456692913384#) - (Form_Glowna.NUD_MarginesDolny_I.Value * 2.8346456692913384#) - (ImpositionHelper.MarginBottomB / 3 * str_index * 2.83464) - (ImpositionHelper.PaperHeightMm / 2) + (ImpositionHelper.GripMarginValue * 2.83464)
                        End If
                        If Form_Glowna.sb_RozmiarPapieruChwyt.Checked And Form_Glowna.sb_RozmiarPapieruChwyt_ZMB.Value Then
                            ym = (Form_Glowna.Final_VPZ * 2.8346456692913384#) - (Form_Glowna.NUD_MarginesDolny_I.Value * 2.8346456692913384#) - (ImpositionHelper.MarginBottomB / 3 * str_index * 2.83464) - (ImpositionHelper.PaperHeightMm / 2) + (ImpositionHelper.GripMarginValue * 2.83464)
                        End If
                        If Form_Glowna.sb_RozmiarPlyty.Checked And Form_Glowna.sb_RozmiarPlyty_ZMB.Value Then
                            ym = (Form_Glowna.Final_VPZ * 2.8346456692913384#) - (Form_Glowna.NUD_MarginesDolny_I.Value * 2.8346456692913384#) - (ImpositionHelper.MarginBottomB / 3 * str_index * 2.83464) - (ImpositionHelper.PaperHeightMm / 2) + (ImpositionHelper.GripMarginValue * 2.83464)
                        End If
                    End If

                    ' With loaded settings, both marks move inward by half the plate-paper width
                    ' difference. A 1030 mm plate and 1000 mm paper give 15 mm, about 42.5 pt, and
                    ' half of PaperWidthMm is also taken off.
                    If SettingsFileWriter.IsLoaded Then
                        xm = xm + (Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2 * 2.8346456692913384# - ImpositionHelper.PaperWidthMm / 2
                    End If
                    If SettingsFileWriter.IsLoaded Then
                        xp = xp - (Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2 * 2.8346456692913384# + ImpositionHelper.PaperWidthMm / 2
                    End If

                    ' The layout option checks only Checked, not its _ZMB flag. It overrides x and
                    ' y for any run that reached this point, centring the paper width inside
                    ' Final_HPZ.
                    If Form_Glowna.sb_RozmiarMakiety.Checked Then
                        xm = ((Form_Glowna.Final_HPZ - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2 * 2.83464) - ImpositionHelper.PaperWidthMm / 2
                        xp = (Form_Glowna.Final_HPZ * 2.83464) - ((Form_Glowna.Final_HPZ - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2 * 2.83464) - ImpositionHelper.PaperWidthMm / 2

                        ym = (Form_Glowna.NUD_RPlyty_Wys_I.Value * 2.8346456692913384#) - (Form_Glowna.NUD_MarginesDolny_I.Value * 2.8346456692913384#) - (ImpositionHelper.MarginBottomB / 3 * str_index * 2.83464) - (ImpositionHelper.PaperHeightMm / 2) + (ImpositionHelper.GripMarginValue * 2.83464)
                    End If

                    ' This runs after the layout block, so the plate option wins for x. Using the
                    ' same 1030/1000 example, xm is 42.5 pt and xp is 1015*2.83464 ≈ 2877.2 pt,
                    ' and each then has half of PaperWidthMm taken off.
                    If Form_Glowna.sb_RozmiarPlyty.Checked And Form_Glowna.sb_RozmiarPlyty_ZMB.Value Then
                        xm = (Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2 * 2.83464 - ImpositionHelper.PaperWidthMm / 2

                        xp = ((Form_Glowna.NUD_RPlyty_Szer_I.Value - ((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2)) * 2.83464) - ImpositionHelper.PaperWidthMm / 2
                    End If

                    ' The grip offset is taken off in every case, so it shifts both marks and both
                    ' labels the same way.
                    ym = ym - ImpositionHelper.GripOffset * 2.8346456692913384#


                    '----------TUTAJ DEFINIOWANE JEST PLOTOWANIE MARKI BOCZNEJ

                    ImportedPageArea_Marka = New ceTe.DynamicPDF.Merger.ImportedPageArea(
                        ImportedPage_Marka, xm,
                            ym, 1.0F)
                    ' Zero clipping on all four sides keeps the whole imported page visible.
                    ImportedPageArea_Marka.Contents.ClipLeft = 0.0F
                    ImportedPageArea_Marka.Contents.ClipRight = 0.0F
                    ImportedPageArea_Marka.Contents.ClipTop = 0.0F
                    ImportedPageArea_Marka.Contents.ClipBottom = 0.0F
                    ImpositionHelper.CurrentPage.Elements.Add(ImportedPageArea_Marka)

                    ' A new area is created for the right mark. It reuses the same imported
                    ' contents and y and changes only the x position.
                    ImportedPageArea_Marka = New ceTe.DynamicPDF.Merger.ImportedPageArea(ImportedPage_Marka,
                        xp, ym, 1.0F)
                    ImportedPageArea_Marka.Contents.ClipLeft = 0.0F
                    ImportedPageArea_Marka.Contents.ClipRight = 0.0F
                    ImportedPageArea_Marka.Contents.ClipTop = 0.0F
                    ImportedPageArea_Marka.Contents.ClipBottom = 0.0F
                    ImpositionHelper.CurrentPage.Elements.Add(ImportedPageArea_Marka)

                    ' The label anchor is the mark's centre, found by adding back half of
                    ' PaperWidthMm, minus 1 mm (2.83464 pt) on each axis. _tableX and _tableY are
                    ' fields that are overwritten for the second label.
                    _tableX = (xm + ImpositionHelper.PaperWidthMm / 2) - 2.83464
                    _tableY = ym - 2.83464


                    Dim rotatingTable As ceTe.DynamicPDF.PageElements.Table
                    ' A width and height of zero are replaced by the explicit width and the row
                    ' added below.
                    rotatingTable = New ceTe.DynamicPDF.PageElements.Table(_tableX, _tableY, 0, 0)
                    rotatingTable.BorderWidth = 0
                    rotatingTable.Padding = 0
                    ' Rotating by 270 degrees makes the label run along the side of the sheet, in
                    ' the same direction as the mark.
                    rotatingTable.Angle = 270
                    rotatingTable.Align = TextAlign.Center
                    rotatingTable.VAlign = VAlign.Bottom


                    rotatingTable.Columns.Add((ile + 1) * rozmiar_czcionki)
                    rotatingTable.Width = (ile + 1) * rozmiar_czcionki

                    ' The label is a single cell with a 5 pt font in SegmentColorD and no
                    ' background colour.
                    rotatingTable.Rows.Add.Cells.Add(napis_pole, fontPrzebitkaClassic, 5.0F, SegmentColorD, Nothing, 0)

                    ImpositionHelper.CurrentPage.Elements.Add(rotatingTable)



                    ' The right label uses the same offsets from the right mark's centre, so the
                    ' two labels stay symmetric about the sheet.
                    _tableX = (xp + ImpositionHelper.PaperWidthMm / 2) - 2.83464
                    _tableY = ym - 2.83464


                    Dim rotatingTable2 As New ceTe.DynamicPDF.PageElements.Table(_tableX, _tableY, 0, 0)
                    rotatingTable2.BorderWidth = 0
                    rotatingTable2.Padding = 0
                    rotatingTable2.Angle = 270
                    rotatingTable2.Align = TextAlign.Center
                    rotatingTable2.VAlign = VAlign.Bottom


                    ' Define Columns for our table
                    rotatingTable2.Columns.Add((ile + 1) * rozmiar_czcionki)
                    rotatingTable2.Width = (ile + 1) * rozmiar_czcionki

                    ' This has the same text, font, size and colour as the left label, so both
                    ' sides read the same value.
                    rotatingTable2.Rows.Add.Cells.Add(napis_pole, fontPrzebitkaClassic, 5.0F, SegmentColorD, Nothing, 0)

                    ImpositionHelper.CurrentPage.Elements.Add(rotatingTable2)

                End If
            End If

        End If

    End Sub
    ''' <summary>
    ''' Puts the selected template page at the page origin with no scaling. Page 2 of the template
    ''' is used on even pages when that template's enabled flag is set.
    ''' </summary>
    Public Sub RysujMakiete(ByVal strona As Integer)

        If ((strona Mod 2) = 0) And ImpositionHelper.TemplateEnabledFlags(Form_Glowna.CB_template_I.SelectedIndex + 1) Then
            ' The template arrays are indexed by the combo selection plus one. A selection of -1,
            ' meaning none, reads entry 0.
            Dim ImportedPage_1 As ceTe.DynamicPDF.Merger.ImportedPageContents
            Dim ImportedPageArea_1 As ceTe.DynamicPDF.Merger.ImportedPageArea


            ImportedPage_1 = New ceTe.DynamicPDF.Merger.ImportedPageContents(
                   ImpositionHelper.TemplateWidthsMm(Form_Glowna.CB_template_I.SelectedIndex + 1), 2)
            ImportedPageArea_1 = New ceTe.DynamicPDF.Merger.ImportedPageArea(
                    ImportedPage_1,
                            0.0F, 0.0F, 1.0F)
            ImportedPageArea_1.Contents.ClipLeft = 0.0F
            ImportedPageArea_1.Contents.ClipRight = 0.0F
            ImportedPageArea_1.Contents.ClipTop = 0.0F
            ImportedPageArea_1.Contents.ClipBottom = 0.0F

            ImpositionHelper.CurrentPage.Elements.Add(ImportedPageArea_1)
        Else
            ' This is reached for odd pages, or when the enabled flag is off, and it takes page 1
            ' of the template.
            Dim ImportedPage_1 As ceTe.DynamicPDF.Merger.ImportedPageContents
            Dim ImportedPageArea_1 As ceTe.DynamicPDF.Merger.ImportedPageArea


            ImportedPage_1 = New ceTe.DynamicPDF.Merger.ImportedPageContents(
                   ImpositionHelper.TemplateWidthsMm(Form_Glowna.CB_template_I.SelectedIndex + 1), 1)
            ImportedPageArea_1 = New ceTe.DynamicPDF.Merger.ImportedPageArea(
                    ImportedPage_1,
                            0.0F, 0.0F, 1.0F)
            ImportedPageArea_1.Contents.ClipLeft = 0.0F
            ImportedPageArea_1.Contents.ClipRight = 0.0F
            ImportedPageArea_1.Contents.ClipTop = 0.0F
            ImportedPageArea_1.Contents.ClipBottom = 0.0F

            ImpositionHelper.CurrentPage.Elements.Add(ImportedPageArea_1)
        End If
        ' Odd page numbers pass this parity test, and this block also adds page 1 of the same
        ' template.
        If (strona Mod 2) = 1 Then
            Dim ImportedPage_1 As ceTe.DynamicPDF.Merger.ImportedPageContents
            Dim ImportedPageArea_1 As ceTe.DynamicPDF.Merger.ImportedPageArea


            ImportedPage_1 = New ceTe.DynamicPDF.Merger.ImportedPageContents(
                   ImpositionHelper.TemplateWidthsMm(Form_Glowna.CB_template_I.SelectedIndex + 1), 1)
            ImportedPageArea_1 = New ceTe.DynamicPDF.Merger.ImportedPageArea(
                    ImportedPage_1,
                            0.0F, 0.0F, 1.0F)
            ImportedPageArea_1.Contents.ClipLeft = 0.0F
            ImportedPageArea_1.Contents.ClipRight = 0.0F
            ImportedPageArea_1.Contents.ClipTop = 0.0F
            ImportedPageArea_1.Contents.ClipBottom = 0.0F

            ImpositionHelper.CurrentPage.Elements.Add(ImportedPageArea_1)

        End If


    End Sub
    ''' <summary>
    ''' Works the same way as RysujMakiete but uses the second combo box, TemplateVisibleFlags and
    ''' TemplateNotesA. It centres the template on the sheet size from the loaded settings instead
    ''' of placing it at the origin.
    ''' </summary>
    Public Sub RysujMakiete_cyfra(ByVal strona As Integer)

        If (strona Mod 2 = 0) And ImpositionHelper.TemplateVisibleFlags(Form_Glowna.CB_template_cyfra.SelectedIndex + 1) = True Then
            Dim ImportedPage_1 As ceTe.DynamicPDF.Merger.ImportedPageContents
            Dim ImportedPageArea_1 As ceTe.DynamicPDF.Merger.ImportedPageArea


            ImportedPage_1 = New ceTe.DynamicPDF.Merger.ImportedPageContents(
                   ImpositionHelper.TemplateNotesA(Form_Glowna.CB_template_cyfra.SelectedIndex + 1), 2)
            ' The offset is half the leftover width. A SheetWidth of 330 mm is about 935.4 pt, so
            ' with a TemplateNotesB of 841.9 pt, x is about 46.8 pt. A template wider than the
            ' sheet gives a negative offset.
            Dim x As Single = (CSng(SettingsFileWriter.SheetWidth * 2.83464) - CDbl(ImpositionHelper.TemplateNotesB(Form_Glowna.CB_template_cyfra.SelectedIndex + 1))) / 2
            ' The vertical offset follows the same rule, using SheetHeight and TemplateHeights.
            Dim y As Single = (CSng(SettingsFileWriter.SheetHeight * 2.83464) - CDbl(ImpositionHelper.TemplateNotesC(Form_Glowna.CB_template_cyfra.SelectedIndex + 1))) / 2

            ImportedPageArea_1 = New ceTe.DynamicPDF.Merger.ImportedPageArea(
                    ImportedPage_1,
                            x, y, 1.0F)

            ' Zero clipping keeps the whole template page.
            ImportedPageArea_1.Contents.ClipLeft = 0.0F
            ImportedPageArea_1.Contents.ClipRight = 0.0F
            ImportedPageArea_1.Contents.ClipTop = 0.0F
            ImportedPageArea_1.Contents.ClipBottom = 0.0F

            ImpositionHelper.CurrentPage.Elements.Add(ImportedPageArea_1)
        Else
            Dim ImportedPage_1 As ceTe.DynamicPDF.Merger.ImportedPageContents
            Dim ImportedPageArea_1 As ceTe.DynamicPDF.Merger.ImportedPageArea


            ' This is the page-1 branch, for odd pages or a hidden template. It uses the same
            ' centring arithmetic as the even-page branch.
            ImportedPage_1 = New ceTe.DynamicPDF.Merger.ImportedPageContents(
                   ImpositionHelper.TemplateNotesA(Form_Glowna.CB_template_cyfra.SelectedIndex + 1), 1)

            ' The sheet size is rounded to Single before the template size, held as Double, is
            ' subtracted, and the halved result is narrowed to Single again.
            Dim x As Single = (CSng(SettingsFileWriter.SheetWidth * 2.83464) - CDbl(ImpositionHelper.TemplateNotesB(Form_Glowna.CB_template_cyfra.SelectedIndex + 1))) / 2
            Dim y As Single = (CSng(SettingsFileWriter.SheetHeight * 2.83464) - CDbl(ImpositionHelper.TemplateNotesC(Form_Glowna.CB_template_cyfra.SelectedIndex + 1))) / 2


            ImportedPageArea_1 = New ceTe.DynamicPDF.Merger.ImportedPageArea(
                    ImportedPage_1,
                            x, y, 1.0F)
            ImportedPageArea_1.Contents.ClipLeft = 0.0F
            ImportedPageArea_1.Contents.ClipRight = 0.0F
            ImportedPageArea_1.Contents.ClipTop = 0.0F
            ImportedPageArea_1.Contents.ClipBottom = 0.0F

            ImpositionHelper.CurrentPage.Elements.Add(ImportedPageArea_1)
        End If
        ' For odd pages this block adds page 1 of the selected template with the same centred
        ' offsets.
        If (strona Mod 2) = 1 Then
            Dim ImportedPage_1 As ceTe.DynamicPDF.Merger.ImportedPageContents
            Dim ImportedPageArea_1 As ceTe.DynamicPDF.Merger.ImportedPageArea

            ImportedPage_1 = New ceTe.DynamicPDF.Merger.ImportedPageContents(
                   ImpositionHelper.TemplateNotesA(Form_Glowna.CB_template_cyfra.SelectedIndex + 1), 1)

            Dim x As Single = (CSng(SettingsFileWriter.SheetWidth * 2.83464) - CDbl(ImpositionHelper.TemplateNotesB(Form_Glowna.CB_template_cyfra.SelectedIndex + 1))) / 2
            Dim y As Single = (CSng(SettingsFileWriter.SheetHeight * 2.83464) - CDbl(ImpositionHelper.TemplateNotesC(Form_Glowna.CB_template_cyfra.SelectedIndex + 1))) / 2

            ImportedPageArea_1 = New ceTe.DynamicPDF.Merger.ImportedPageArea(
                    ImportedPage_1,
                            x, y, 1.0F)
            ImportedPageArea_1.Contents.ClipLeft = 0.0F
            ImportedPageArea_1.Contents.ClipRight = 0.0F
            ImportedPageArea_1.Contents.ClipTop = 0.0F
            ImportedPageArea_1.Contents.ClipBottom = 0.0F

            ImpositionHelper.CurrentPage.Elements.Add(ImportedPageArea_1)
        End If


    End Sub

End Class
End Namespace
