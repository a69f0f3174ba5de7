' Builds one or two imposed PDF sheets, one per pass of a loop, and saves each with DynamicPDF.
' Each pass sizes the sheet, picks the output path in ImpositionHelper.ProgressMessage, and draws
' onto the shared ImpositionHelper.CurrentPage in a fixed order: makieta underneath, paper axes,
' the impozycja, then strips, marks, description and an optional topmost makieta. It can then set
' trim and bleed boxes before saving. The four My.Settings margins are overwritten per pass in
' digital-paper mode and put back on every exit path. After the loop, imported PDFs in the vector
' folder are deleted.
Imports System.IO
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports Imposition
Imports LabelGridLayout
Imports SettingsExport

Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    Public Sub GenerujSkladke_Kreator()

        ' The wait cursor is set before the long drawing and saving work; nothing in this routine
        ' sets it back.
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ImpositionHelper.UseSpotColors = False
        ImpositionHelper.ApplyMarginSettings()

        ' [MARGINESY]
        Dim zapamietany_lewy As Single = My.Settings.MarginesLewy
        ' All four margins are saved here because passes in digital-paper mode overwrite
        ' My.Settings with odd or even page margins. Each Exit Sub and the code after the loop
        ' write these values back.
        Dim zapamietany_prawy As Single = My.Settings.MarginesPrawy
        Dim zapamietany_gorny As Single = My.Settings.MarginesGorny
        Dim zapamietany_dolny As Single = My.Settings.MarginesDolny
        ' ShowPreview starts False and is read again right after WykonajImpozycje_Kreator; if it
        ' is True by then, the routine stops without saving.
        ImpositionHelper.ShowPreview = False

        Me.Refresh()

        CurrentPage = 0
        Dim ilosc_impozycji As Integer = 0
        Dim paczka_idx As Integer = 1

        ' GridRows is forced to 1 before any pass runs.
        SettingsFileWriter.GridRows = 1


        ' The number of passes is 2 when side borders or extra layer B are on, or when the
        ' even-page checkbox is both enabled and checked. Otherwise it is 1. For example, with
        ' only the even-page option on, the loop runs for paczka_idx 1 and 2.
        If GridLabelModule.ShowSideBorders Or GridLabelModule.ExtraLayerEnabledB Then
            ilosc_impozycji = 2 'cyfra
        ElseIf Form_Glowna.ChB_Cyfra_DodajParzysta.Enabled = True And Form_Glowna.ChB_Cyfra_DodajParzysta.Value = True Then
            ilosc_impozycji = 2 'cyfra
        Else
            ilosc_impozycji = 1 'cyfra
        End If

        ' Maximum equals the pass count, so the bar is full when the last pass starts.
        ProgressBarX2.Maximum = ilosc_impozycji

        For paczka_idx = 1 To ilosc_impozycji Step 1

            ' The text shows the current pass and the total, e.g. pass 1 of 2, followed by the ESC
            ' hint message.
            ProgressBarX2.Text = Messages.txtPlik & " " & paczka_idx & " " & Messages.txtZ & " " & ilosc_impozycji & " " & Messages.txtESC

            ProgressBarX2.Value = paczka_idx


            If Form_Glowna.RB_TrybOffsetowy.Value = True Then

                ' SheetWidth becomes the sheet width and SheetHeight the height, in millimetres,
                ' built from the margins unless digital paper size is chosen.
                SettingsFileWriter.SheetWidth = ImpositionHelper.MarginTopB + My.Settings.MarginesPrawy + My.Settings.MarginesLewy
                SettingsFileWriter.SheetHeight = ImpositionHelper.MarginBottomA + My.Settings.MarginesDolny + My.Settings.MarginesGorny

            End If

            ' In digital mode without a chosen paper size, the sheet uses the same margin-based
            ' formula as offset mode. With a chosen paper size, width and height come straight
            ' from the two numeric inputs, in millimetres.
            If Form_Glowna.RB_TrybOffsetowy.Value = False Then

                If Form_Glowna.SB_PZ_CyfraPapier.Value = False Then

                    SettingsFileWriter.SheetWidth = ImpositionHelper.MarginTopB + My.Settings.MarginesPrawy + My.Settings.MarginesLewy
                    SettingsFileWriter.SheetHeight = ImpositionHelper.MarginBottomA + My.Settings.MarginesDolny + My.Settings.MarginesGorny

                End If

                If Form_Glowna.SB_PZ_CyfraPapier.Value = True Then

                    SettingsFileWriter.SheetWidth = Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value
                    SettingsFileWriter.SheetHeight = Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value

                End If

            End If


            ' Millimetres are converted to PDF points (72 per inch, 25.4 mm per inch). For
            ' example, a 210 mm width becomes about 595.3 pt.
            Dim h_und As Single = SettingsFileWriter.SheetWidth * 2.8346456692913384
            Dim v_und As Single = SettingsFileWriter.SheetHeight * 2.8346456692913384


            ' In digital-paper mode, pass 1 loads the odd-page margins and pass 2 the even-page
            ' margins into My.Settings. This happens after the sheet size is fixed, so only later
            ' drawing and the trim box read them.
            If paczka_idx = 1 Then

                If Form_Glowna.RB_TrybOffsetowy.Value = False And Form_Glowna.SB_PZ_CyfraPapier.Value = True Then

                    My.Settings.MarginesPrawy = SettingsFileWriter.OddPageRightMargin
                    My.Settings.MarginesLewy = SettingsFileWriter.OddPageLeftMargin
                    My.Settings.MarginesGorny = SettingsFileWriter.OddPageTopMargin
                    My.Settings.MarginesDolny = SettingsFileWriter.OddPageBottomMargin

                End If

            End If

            If paczka_idx = 2 Then

                If Form_Glowna.RB_TrybOffsetowy.Value = False And Form_Glowna.SB_PZ_CyfraPapier.Value = True Then

                    My.Settings.MarginesPrawy = SettingsFileWriter.EvenPageRightMargin
                    My.Settings.MarginesLewy = SettingsFileWriter.EvenPageLeftMargin
                    My.Settings.MarginesGorny = SettingsFileWriter.EvenPageTopMargin
                    My.Settings.MarginesDolny = SettingsFileWriter.EvenPageBottomMargin

                End If
            End If

            ' The phrase suffix is only added when the option is on; it is inserted before ".pdf"
            ' in every generated name below.
            Dim ustawiona_fraza As String = ""

            If Form_Opcje.SB_fraza.Value = True Then
                ustawiona_fraza = "-" & Messages.txtFraza_impozycja
            Else
                ustawiona_fraza = ""
            End If


            ' Each of these blocks overwrites ProgressMessage, so if several flags are set, the
            ' last matching block decides the name. The name is built from the output file's
            ' folder and base name, joined with hyphens to the uppercase wizard tag, a layout tag
            ' and usually the pass number.
            If GridLabelModule.ShowSideBorders Then

                ImpositionHelper.ProgressMessage = IO.Path.GetDirectoryName(ImpositionHelper.OutputFileName) + "\" + IO.Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) + "-" + Messages.txtKreator.ToUpper + "-" + Messages.txtDPB + "-" & Messages.txtS.ToLower & paczka_idx & ustawiona_fraza & ".pdf"

            End If

            If GridLabelModule.ExtraLayerEnabledB Then

                ImpositionHelper.ProgressMessage = IO.Path.GetDirectoryName(ImpositionHelper.OutputFileName) + "\" + IO.Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) + "-" + Messages.txtKreator.ToUpper + "-" + Messages.txtDPC + "-" & Messages.txtS.ToLower & paczka_idx & ustawiona_fraza & ".pdf"

            End If

            If GridLabelModule.HasBottomBorder Then

                ImpositionHelper.ProgressMessage = IO.Path.GetDirectoryName(ImpositionHelper.OutputFileName) + "\" + IO.Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) + "-" + Messages.txtKreator.ToUpper + "-" + Messages.txtJ + ustawiona_fraza & ".pdf"

            End If

            ' With the even-page option active, the name carries the pass number (1 or 2).
            ' Otherwise a literal "x" stands in that position.
            If GridLabelModule.IsEnabledByDefault Then

                If Form_Glowna.ChB_Cyfra_DodajParzysta.Enabled = True And Form_Glowna.ChB_Cyfra_DodajParzysta.Value = True Then

                    ImpositionHelper.ProgressMessage = IO.Path.GetDirectoryName(ImpositionHelper.OutputFileName) + "\" + IO.Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) + "-" + Messages.txtKreator.ToUpper + "-" + Messages.txtDNB + "-" + Messages.txtNs & paczka_idx & ustawiona_fraza & ".pdf"

                Else

                    ImpositionHelper.ProgressMessage = IO.Path.GetDirectoryName(ImpositionHelper.OutputFileName) + "\" + IO.Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) + "-" + Messages.txtKreator.ToUpper + "-" + Messages.txtDNB + "-" + Messages.txtNs & "x" & ustawiona_fraza & ".pdf"

                End If

            End If

            If GridLabelModule.ShowRowBorders Then

                If Form_Glowna.ChB_Cyfra_DodajParzysta.Enabled = True And Form_Glowna.ChB_Cyfra_DodajParzysta.Value = True Then

                    ImpositionHelper.ProgressMessage = IO.Path.GetDirectoryName(ImpositionHelper.OutputFileName) + "\" + IO.Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) + "-" + Messages.txtKreator.ToUpper + "-" + Messages.txtDNC + "-" + Messages.txtNs & paczka_idx & ustawiona_fraza & ".pdf"

                Else

                    ImpositionHelper.ProgressMessage = IO.Path.GetDirectoryName(ImpositionHelper.OutputFileName) + "\" + IO.Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) + "-" + Messages.txtKreator.ToUpper + "-" + Messages.txtDNC + "-" + Messages.txtNs & "x" & ustawiona_fraza & ".pdf"

                End If

            End If

            ' The folder comes from OutputFileName, not ProgressMessage, so previews go next to
            ' the chosen output even when a loaded settings file redirects the PDF.
            Dim katalog_pdf As String = IO.Path.GetDirectoryName(ImpositionHelper.OutputFileName)

            ' A loaded settings file overrides every name chosen above with redyna.pdf in its base
            ' path.
            If SettingsFileWriter.IsLoaded Then

                ImpositionHelper.ProgressMessage = SettingsFileWriter.BasePath & "\redyna.pdf"

            End If


            Me.Refresh()

            ' The check repeats until CanCreateOutputFile returns True. FileLocked is then read to
            ' decide whether to abort.
            Do
            Loop While Not ImpositionHelper.CanCreateOutputFile(ImpositionHelper.ProgressMessage)

            ' Returning here skips the margin restore after the loop, so the saved margins are
            ' put back first.
            If ImpositionHelper.FileLocked Then
                ' The folder of the target file is passed to Process.Start before the margins are
                ' restored and the form is closed.
                Process.Start(IO.Path.GetDirectoryName(ImpositionHelper.ProgressMessage), CStr(TopMost))
                My.Settings.MarginesLewy = zapamietany_lewy
                My.Settings.MarginesPrawy = zapamietany_prawy
                My.Settings.MarginesGorny = zapamietany_gorny
                My.Settings.MarginesDolny = zapamietany_dolny
                Close()
                Exit Sub
            End If

            ' A new document is created on every pass, so each pass writes its own separate file.
            Dim document As New ceTe.DynamicPDF.Document

            ' The page has the sheet size in points and zero margin. The drawing helpers called
            ' below add their elements to this shared page.
            ImpositionHelper.CurrentPage = New ceTe.DynamicPDF.Page(h_und, v_und, 0.0F)

            Dim BlackColor As New ceTe.DynamicPDF.CmykColor(0, 0, 0, 0)
            Dim RedColor As New ceTe.DynamicPDF.CmykColor(0, 1.0F, 1.0F, 0) 'red nadruk

            ' A light yellow CMYK tint (30% Y) is used for the centre cross lines drawn just
            ' below.
            Dim SafetyTintColor As New ceTe.DynamicPDF.CmykColor(0, 0, 0.3F, 0)


            ' The centre cross is drawn only when a settings file is loaded, digital paper size is
            ' chosen and offset mode is off.
            If SettingsFileWriter.IsLoaded = True And Form_Glowna.SB_PZ_CyfraPapier.Value = True And Form_Glowna.RB_TrybOffsetowy.Value = False Then

                ImpositionHelper.CurrentPage.Elements.Add(New Line(h_und / 2, 0, h_und / 2, v_und, 0.5F, SafetyTintColor))
                ImpositionHelper.CurrentPage.Elements.Add(New Line(0, v_und / 2, h_und, v_und / 2, 0.5F, SafetyTintColor))

            End If

            ' Use sizes are computed before any makieta, impozycja or mark drawing in this pass.
            ObliczRozmiaryUzytkow_Kreator()

            ' Elements added earlier lie underneath later ones. The makieta is therefore added
            ' here only when "topmost" is not selected; otherwise the matching block after the
            ' marks adds it.
            If Form_Glowna.RB_TrybOffsetowy.Value = True Then

                If Form_Glowna.sb_RozmiarMakiety.Checked = True And Form_Glowna.sb_RozmiarMakiety.Enabled = True Then

                    If Form_Glowna.RB_MakietaNajwyzej.Value = False Then

                        'MAKIETA
                        RysujMakiete(paczka_idx)

                    End If

                End If

            End If


            If Form_Glowna.RB_TrybOffsetowy.Value = False Then

                ' Makieta dla cyfry
                If Form_Glowna.SB_DodajMakieteCyfra.Value = True And Form_Glowna.SB_DodajMakieteCyfra.Enabled = True Then

                    If Form_Glowna.RB_MakietaCyfraNajwyzej.Value = False Then

                        'MAKIETA
                        RysujMakiete_cyfra(paczka_idx)

                    End If

                End If
                'end dnd makieta

            End If


            If Form_Glowna.RB_TrybOffsetowy.Value = False Then

                If Form_Glowna.SB_PZ_CyfraPapier.Value = True Then

                    If Form_Glowna.sb_OsiePapieru.Value = True Then

                        ' The paper axes are shifted from the sheet centre by the DI offsets,
                        ' given in mm. Pass 1 uses the odd-page values and pass 2 the even-page
                        ' values. For example, DI_X = 2 puts the vertical axis at h_und/2 + 5.67
                        ' pt.
                        Dim FullPageBlackColor As New ceTe.DynamicPDF.CmykColor(0, 0, 0, 0.25F) 'black full page

                        If paczka_idx = 1 Then

                            ImpositionHelper.CurrentPage.Elements.Add(New Line(h_und / 2 + CDbl(Form_Glowna.DI_X_Nieparzysta.Value) * 2.83464, 0, h_und / 2 + CDbl(Form_Glowna.DI_X_Nieparzysta.Value) * 2.83464, v_und, 0.5F, FullPageBlackColor, ceTe.DynamicPDF.LineStyle.Solid))
                            ImpositionHelper.CurrentPage.Elements.Add(New Line(0, v_und / 2 + CDbl(Form_Glowna.DI_Y_Nieparzysta.Value) * 2.83464, h_und, v_und / 2 + CDbl(Form_Glowna.DI_Y_Nieparzysta.Value) * 2.83464, 0.5F, FullPageBlackColor, ceTe.DynamicPDF.LineStyle.Solid))

                        End If

                        If paczka_idx = 2 Then

                            ImpositionHelper.CurrentPage.Elements.Add(New Line(h_und / 2 + CDbl(Form_Glowna.DI_X_Parzysta.Value) * 2.83464, 0, h_und / 2 + CDbl(Form_Glowna.DI_X_Parzysta.Value) * 2.83464, v_und, 0.5F, FullPageBlackColor, ceTe.DynamicPDF.LineStyle.Solid))
                            ImpositionHelper.CurrentPage.Elements.Add(New Line(0, v_und / 2 + CDbl(Form_Glowna.DI_Y_Parzysta.Value) * 2.83464, h_und, v_und / 2 + CDbl(Form_Glowna.DI_Y_Parzysta.Value) * 2.83464, 0.5F, FullPageBlackColor, ceTe.DynamicPDF.LineStyle.Solid))

                        End If

                        ' Dashed lines at the unshifted centre are drawn alongside, so the offset
                        ' axes can be compared with the true middle.
                        Dim BlackColorSolid As New ceTe.DynamicPDF.CmykColor(0, 0, 0, 0.5F)

                        ImpositionHelper.CurrentPage.Elements.Add(New Line(h_und / 2, 0, h_und / 2, v_und, 0.5F, BlackColorSolid, ceTe.DynamicPDF.LineStyle.DashLarge))
                        ImpositionHelper.CurrentPage.Elements.Add(New Line(0, v_und / 2, h_und, v_und / 2, 0.5F, BlackColorSolid, ceTe.DynamicPDF.LineStyle.DashLarge))

                        RysujPozycjonowanie()

                    End If

                End If

            End If
            ' =================================================================================================


            If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then

                ' The paper outline is drawn only when the margin markers toggle is on, and before
                ' the impozycja so that it lies beneath it.
                RysujPapier()

            End If

            'IMPOZYCJA

            WykonajImpozycje_Kreator(paczka_idx)

            ' If ShowPreview is set by this point, the sheet is dropped, nothing is saved and
            ' the saved margins are restored.
            If ImpositionHelper.ShowPreview Then
                My.Settings.MarginesLewy = zapamietany_lewy
                My.Settings.MarginesPrawy = zapamietany_prawy
                My.Settings.MarginesGorny = zapamietany_gorny
                My.Settings.MarginesDolny = zapamietany_dolny
                document = Nothing
                ImpositionHelper.CurrentPage = Nothing
                Exit Sub
            End If

            ' The toggle chooses between external strips and user-defined strips; only one of the
            ' two is drawn.
            If Form_Glowna.ButtonX_ZnacznikiPaski.Checked Then

                If Not Znaczniki_Paski.sb_PaskiZewnetrzne.Value Then
                    RysujBrodzikiDefiniowane()
                Else
                    RysujBrodzikiZewnetrzne()
                End If

            End If

            If Form_Glowna.ButtonX_ZnacznikiWycinka.Checked Then

                ' The vertical strip is drawn before the register marks and cut marks, so those
                ' are placed over it.
                RysujPasekPionowy(paczka_idx)

            End If

            ' The longest bleed and mark are computed first because the register marks and cut
            ' marks drawn after it depend on this order.
            Oblicz_NajdluzszySpad_NajdluzszyZnacznik()
            RysujPasery()

            ' znaczniki ======================================================================================
            If Form_Glowna.ButtonX_ZnacznikiWycinka.Checked Then

                RysujZnacznikiWycinki(paczka_idx)

            End If

            If Form_Glowna.ButtonX_ZnacznikiOpis.Checked Then

                ' The description is prepared for the active sheet column and pass.
                ' CurrentPageText is cleared just before DodajOpis adds it.
                PrzygotujOpis(0, ImpositionHelper.ActiveSheetColumn, paczka_idx)
                CurrentPageText = ""
                DodajOpis()
            End If

            ' ================================================================================================

            'MAKIETA

            If Form_Glowna.RB_TrybOffsetowy.Value = True Then

                If Form_Glowna.sb_RozmiarMakiety.Checked = True And Form_Glowna.sb_RozmiarMakiety.Enabled = True Then

                    If Form_Glowna.RB_MakietaNajwyzej.Value = True Then

                        'MAKIETA
                        RysujMakiete(paczka_idx)

                    End If

                End If

            End If

            If Form_Glowna.RB_TrybOffsetowy.Value = False Then

                ' Makieta dla cyfry

                If Form_Glowna.SB_DodajMakieteCyfra.Value = True And Form_Glowna.SB_DodajMakieteCyfra.Enabled = True Then

                    If Form_Glowna.RB_MakietaCyfraNajwyzej.Value = True Then

                        'MAKIETA
                        RysujMakiete_cyfra(paczka_idx)

                    End If

                End If
                'end dnd makieta

            End If


            ' The side marks and the horizontal strip are drawn on every pass, whatever the
            ' toggles, and they are added last apart from the topmost makieta above.
            RysujZnacznikiMarkiBocznej(paczka_idx)
            RysujPasekPoziomy(ImpositionHelper.CurrentPage)


            Dim pgDims As PageDimensions = ImpositionHelper.CurrentPage.Dimensions
            ' All four indents read the same SpacingInput value, so they are always equal here.
            Dim wspX_LewyIndent As Single = Form_Glowna.SpacingInput.Value
            Dim wspY_LewyIndent As Single = Form_Glowna.SpacingInput.Value
            Dim wspX_PrawyIndent As Single = Form_Glowna.SpacingInput.Value
            Dim wspY_PrawyIndent As Single = Form_Glowna.SpacingInput.Value

            If Form_Glowna.SB_DodajTrimBox.Value Then

                ' HV_DI shifts the trim box horizontally in digital mode: odd-page X on pass 1,
                ' even-page X on pass 2.
                Dim HV_DI As Single = 0

                If Form_Glowna.RB_TrybOffsetowy.Value = False Then

                    If paczka_idx = 1 Then

                        HV_DI = Form_Glowna.DI_X_Nieparzysta.Value

                    End If
                    If paczka_idx = 2 Then

                        HV_DI = Form_Glowna.DI_X_Parzysta.Value

                    End If

                End If

                Dim pgDims_extended = New ExtendedPageDimensions(pgDims.Edge, pgDims.Body)

                ' Width is the sheet minus the left and right margin, grip and spacing, converted
                ' to points. For example, a 595.28 pt sheet with 10 mm margins and zero grip and
                ' spacing gives 595.28 − 28.35 − 28.35 ≈ 538.6 pt.
                pgDims_extended.TrimBox.Width = h_und - (My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + wspX_LewyIndent) * 2.8346456692913384 - (My.Settings.MarginesPrawy + ImpositionHelper.GripOffsetA + wspY_LewyIndent) * 2.8346456692913384
                pgDims_extended.TrimBox.Height = v_und - (My.Settings.MarginesDolny + ImpositionHelper.GripOffsetB + wspY_PrawyIndent) * 2.8346456692913384 - (My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + wspX_PrawyIndent) * 2.8346456692913384

                ' Top is measured from the bottom margin plus grip B and spacing. Bottom subtracts
                ' the top margin plus MarginTopA from the sheet height.
                pgDims_extended.TrimBox.Top = (My.Settings.MarginesDolny + ImpositionHelper.GripOffsetB + wspY_PrawyIndent) * 2.8346456692913384
                pgDims_extended.TrimBox.Bottom = v_und - (My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + wspX_PrawyIndent) * 2.8346456692913384

                pgDims_extended.TrimBox.Left = (My.Settings.MarginesPrawy + ImpositionHelper.GripOffsetA + wspX_LewyIndent + HV_DI) * 2.8346456692913384
                ' HV_DI shifts both Left and Right by HV_DI mm. At 1 mm that is about 2.83 pt.
                ' It stays 0 in offset mode.
                pgDims_extended.TrimBox.Right = h_und - (My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + wspY_LewyIndent - HV_DI) * 2.8346456692913384

                ' The bleed box is the media box grown by 1 pt on each side, so width and height
                ' are each 2 pt larger.
                pgDims_extended.BleedBox.Width = pgDims_extended.MediaBox.Width + 2.0F
                pgDims_extended.BleedBox.Height = pgDims_extended.MediaBox.Height + 2.0F

                pgDims_extended.BleedBox.Left = pgDims_extended.MediaBox.Left - 1.0F
                pgDims_extended.BleedBox.Top = pgDims_extended.MediaBox.Top - 1.0F

                pgDims_extended.BleedBox.Right = pgDims_extended.MediaBox.Right + 1.0F
                pgDims_extended.BleedBox.Bottom = pgDims_extended.MediaBox.Bottom + 1.0F

                ' The extended dimensions replace the page's dimensions only when the trim box
                ' option is on; otherwise the page keeps its plain media size.
                ImpositionHelper.CurrentPage.Dimensions = pgDims_extended


            End If

            ' The page is added only after all drawing, so everything drawn above ends up in this
            ' single-page document.
            document.Pages.Add(ImpositionHelper.CurrentPage)

            document.Producer = My.Settings.docProducer
            document.Creator = My.Settings.docCreator

            ' Title, author, subject and keywords each fall back to the output file name when
            ' their text box is empty.
            If Form_Opcje.TextBoxX_Tytul.Text <> "" Then
                document.Title = Form_Opcje.TextBoxX_Tytul.Text
            Else
                document.Title = IO.Path.GetFileName(ImpositionHelper.ProgressMessage)
            End If

            If Form_Opcje.TextBoxX_Autor.Text <> "" Then
                document.Author = Form_Opcje.TextBoxX_Autor.Text
            Else
                document.Author = IO.Path.GetFileName(ImpositionHelper.ProgressMessage)
            End If

            If Form_Opcje.TextBoxX_Temat.Text <> "" Then
                document.Subject = Form_Opcje.TextBoxX_Temat.Text
            Else
                document.Subject = IO.Path.GetFileName(ImpositionHelper.ProgressMessage)
            End If

            If Form_Opcje.TextBoxX_Keywords.Text <> "" Then
                document.Keywords = Form_Opcje.TextBoxX_Keywords.Text
            Else
                document.Keywords = IO.Path.GetFileName(ImpositionHelper.ProgressMessage)
            End If

            ' With the perfector on, pass 2 is saved and then passed to Obroc_strone_o_180_stopni.
            ' The path is then renamed with the "-REVERVERS" suffix, so the preview, the button
            ' cache and the size correction below all use that new name.
            If Form_Glowna.SB_Perfector.Value = True And paczka_idx = 2 Then
                Try
                    document.Draw(ImpositionHelper.ProgressMessage)

                Catch ex As Exception

                    SettingsFileWriter.ShowMessageDialog(Messages.txtNie_mozna_poprawnie_zapisac_pliku & vbNewLine & "(" & ImpositionHelper.ProgressMessage & ")." & vbNewLine & Messages.txtNie_mozna_poprawnie_zapisac_pliku_d & Messages.txtOstrzezenieWakat, Messages.txtKomunikat, "", "", "", "!"c)
                    ' A failed save leaves the loop early, so later passes do not run; the
                    ' saved margins are restored first.
                    My.Settings.MarginesLewy = zapamietany_lewy
                    My.Settings.MarginesPrawy = zapamietany_prawy
                    My.Settings.MarginesGorny = zapamietany_gorny
                    My.Settings.MarginesDolny = zapamietany_dolny
                    Exit Sub
                End Try

                Obroc_strone_o_180_stopni(ImpositionHelper.ProgressMessage, h_und, v_und)
                ImpositionHelper.ProgressMessage = System.IO.Path.GetDirectoryName(ImpositionHelper.ProgressMessage) + "\" + System.IO.Path.GetFileNameWithoutExtension(ImpositionHelper.ProgressMessage) + "-REVERVERS" + ".pdf"


                If SettingsFileWriter.IsLoaded = False Then
                    If Form_Glowna.ChB_GenerujPrevJpg.Value = True Then
                        GenerujPreviewJPG(ImpositionHelper.ProgressMessage, katalog_pdf)
                    End If
                End If

                ' The counter is incremented before it is used as an index, so the first stored
                ' name lands one past its previous value.
                ImpositionHelper.CutColumnCount += 1
                ImpositionHelper.ButtonNameCache(ImpositionHelper.CutColumnCount) = ImpositionHelper.ProgressMessage
            Else
                ' Ordinary saves also generate the preview inside the Try, so a preview failure is
                ' reported the same way as a save failure and ends the routine.
                Try
                    document.Draw(ImpositionHelper.ProgressMessage)
                    If SettingsFileWriter.IsLoaded = False Then
                        If Form_Glowna.ChB_GenerujPrevJpg.Value = True Then
                            GenerujPreviewJPG(ImpositionHelper.ProgressMessage, katalog_pdf)
                        End If
                    End If

                Catch ex As Exception

                    SettingsFileWriter.ShowMessageDialog(Messages.txtNie_mozna_poprawnie_zapisac_pliku & vbNewLine & "(" & ImpositionHelper.ProgressMessage & ")." & vbNewLine & Messages.txtNie_mozna_poprawnie_zapisac_pliku_d & Messages.txtOstrzezenieWakat, Messages.txtKomunikat, "", "", "", "!"c)
                    My.Settings.MarginesLewy = zapamietany_lewy
                    My.Settings.MarginesPrawy = zapamietany_prawy
                    My.Settings.MarginesGorny = zapamietany_gorny
                    My.Settings.MarginesDolny = zapamietany_dolny
                    Exit Sub
                End Try
                ' Names are cached only when no settings file is loaded, unlike the perfector
                ' branch, which always caches.
                If SettingsFileWriter.IsLoaded = False Then
                    ImpositionHelper.CutColumnCount += 1
                    ImpositionHelper.ButtonNameCache(ImpositionHelper.CutColumnCount) = ImpositionHelper.ProgressMessage
                End If
            End If

            ' The size correction in digital mode runs on whatever path ProgressMessage holds
            ' after saving, once per pass.
            If Form_Glowna.SB_KorektaRozmiaru.Value = True And Form_Glowna.RB_TrybOffsetowy.Value = False Then
                KorygujROzmiarWDrukuCyfrowym(ImpositionHelper.ProgressMessage)
            End If

        Next


        ' After a normal finish, the margins that passes overwrote are written back.
        My.Settings.MarginesLewy = zapamietany_lewy
        My.Settings.MarginesPrawy = zapamietany_prawy
        My.Settings.MarginesGorny = zapamietany_gorny
        My.Settings.MarginesDolny = zapamietany_dolny

        Try
            ' All PDFs in the vector subfolder of the base path are deleted. A missing folder is
            ' only written to the console, and other exceptions are not caught here.
            Dim filePaths As String() = System.IO.Directory.GetFiles(SettingsFileWriter.BasePath + "\vector", "*.pdf") 'usuniecie plikow zaimportwanych vector
            Dim filePath As String
            For Each filePath In filePaths
                System.IO.File.Delete(filePath)
            Next

        Catch ex As System.IO.DirectoryNotFoundException

            Console.WriteLine(ex.Message)

        End Try

    End Sub

End Class
End Namespace
