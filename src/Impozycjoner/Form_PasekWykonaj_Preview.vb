' Renders the imposition preview for one set as a PDF per printed side. It runs two passes when
' either full-duplex button is checked and one pass otherwise. Each pass sizes the page from the
' offset plate, the mock-up size or the digital paper, and rewrites the My.Settings margins that
' the drawing routines read. It then builds a DynamicPDF page in layers: background and
' plate/paper guides, an optional mock-up underneath, the imposition, the enabled mark groups, an
' optional mock-up on top, and the non-true-preview overlays. Each page is drawn either to the
' path in ImpositionHelper.ProgressMessage or to Form_Glowna.outputStreamN, and afterwards files
' matching a looked-up pattern in a BasePath subfolder are deleted.
Imports System.IO
Imports ceTe.DynamicPDF
Imports Imposition
Imports SettingsExport

Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits Form


    ''' <summary>
    ''' Komplet is the set number; it is passed to WykonajImpozycje_normal and PrzygotujOpis, and
    ''' becomes the sheet number in the name unless DetailLevel selects MinValue.
    ''' </summary>
    Sub GenerujSkladke_NormalPreview(ByVal Komplet As Integer)
        ' IsLoaded is forced True before anything here reads it, so its later tests in this method
        ' see True unless a routine called in between changes it.
        SettingsFileWriter.IsLoaded = True
        Cursor.Current = Cursors.WaitCursor
        ImpositionHelper.UseSpotColors = False


        ' ShowPreview starts False so that the early exit after WykonajImpozycje_normal happens
        ' only if a routine called during the pass sets it.
        ImpositionHelper.ShowPreview = False
        CurrentPage = 0
        Dim liczbaStronArkusza As Integer = 0
        ' The user's margins are captured once because every pass overwrites the My.Settings
        ' margins and must start again from these values; after the loop My.Settings keeps
        ' whatever the last pass wrote.
        Dim MarginesLewy As Single = My.Settings.MarginesLewy
        Dim MarginesPrawy As Single = My.Settings.MarginesPrawy
        Dim MarginesGorny As Single = My.Settings.MarginesGorny
        Dim MarginesDolny As Single = My.Settings.MarginesDolny

        ' Two sides are rendered only for full duplex (B or C); single-sided and both
        ' incomplete-duplex modes render one.
        If Form_Glowna.ButtonX_DwustronnyPelnyB.Checked Or Form_Glowna.ButtonX_DwustronnyPelnyC.Checked Then liczbaStronArkusza = 2 Else liczbaStronArkusza = 1


        For N As Integer = 1 To liczbaStronArkusza

            ' Restore the captured margins so the second pass does not build on the first pass's
            ' corrections.
            My.Settings.MarginesLewy = MarginesLewy
            My.Settings.MarginesPrawy = MarginesPrawy
            My.Settings.MarginesGorny = MarginesGorny
            My.Settings.MarginesDolny = MarginesDolny

            ' Incremented once per pass, so each call adds 1 or 2.
            _copyCountFirst += 1

            If Form_Glowna.RB_TrybOffsetowy.Value = True Then

                ' With the sheet hidden the page is only the imposed area, MarginTopB wide and
                ' MarginBottomA high, with all margins and plate corrections zeroed so no offset
                ' is added.
                If Form_Glowna.sb_PokazujArkusz.Value = False Then
                    SettingsFileWriter.SheetWidth = ImpositionHelper.MarginTopB
                    SettingsFileWriter.SheetHeight = ImpositionHelper.MarginBottomA
                    My.Settings.MarginesLewy = 0
                    My.Settings.MarginesPrawy = 0
                    My.Settings.MarginesDolny = 0
                    My.Settings.MarginesGorny = 0

                    korektaH_prev_plyta = 0
                    korektaV_prev_plyta = 0

                Else

                    ' The page takes the plate size, or the mock-up size (Final_HPZ by Final_VPZ)
                    ' when sb_RozmiarMakiety is checked; the two tests cover both states.
                    If Form_Glowna.sb_RozmiarMakiety.Checked = False Then
                        SettingsFileWriter.SheetWidth = Form_Glowna.NUD_RPlyty_Szer_I.Value
                        SettingsFileWriter.SheetHeight = Form_Glowna.NUD_RPlyty_Wys_I.Value
                    End If
                    If Form_Glowna.sb_RozmiarMakiety.Checked = True Then
                        SettingsFileWriter.SheetWidth = Form_Glowna.Final_HPZ
                        SettingsFileWriter.SheetHeight = Form_Glowna.Final_VPZ
                    End If


                    ' SheetWidth is the page width and SheetHeight the height, as szer_prev and
                    ' wys_prev use them. The horizontal correction splits the spare plate width
                    ' equally, e.g. (720 - 500 - 10 - 10) / 2 = 100 mm on each side.
                    korektaH_prev_plyta = ((SettingsFileWriter.SheetWidth - ImpositionHelper.MarginTopB - My.Settings.MarginesPrawy - My.Settings.MarginesLewy) / 2)
                    ' Unlike the horizontal correction, the vertical spare is not halved, e.g. 520
                    ' - 400 - 10 - 10 = 100 mm for a 520 mm sheet, 400 mm content and 10 mm top
                    ' and bottom margins.
                    korektaV_prev_plyta = (SettingsFileWriter.SheetHeight - ImpositionHelper.MarginBottomA) - My.Settings.MarginesGorny - My.Settings.MarginesDolny

                    If Form_Glowna.sb_PoleZadruku.Checked = True Then
                        ' With the print field enabled the bottom margin field is also taken off,
                        ' e.g. 100 - 15 = 85 mm.
                        korektaV_prev_plyta -= CSng(Form_Glowna.NUD_MarginesDolny_I.Value)
                    End If


                    ' Left grows by the horizontal correction and right is set to the new left, so
                    ' both sides match, e.g. 10 + 100 = 110 mm each; the whole vertical spare goes
                    ' to the top margin (10 + 85 = 95 mm) and the bottom margin is left as it was.
                    My.Settings.MarginesLewy = My.Settings.MarginesLewy + korektaH_prev_plyta
                    My.Settings.MarginesPrawy = My.Settings.MarginesLewy
                    My.Settings.MarginesGorny = My.Settings.MarginesGorny + korektaV_prev_plyta


                End If
            End If

            If Form_Glowna.RB_TrybOffsetowy.Value = False Then
                If Form_Glowna.SB_PZ_CyfraPapier.Value = False Then
                    ' Without a digital paper size the page wraps the content plus margins, e.g.
                    ' 300 + 5 + 5 = 310 mm wide.
                    SettingsFileWriter.SheetWidth = ImpositionHelper.MarginTopB + My.Settings.MarginesPrawy + My.Settings.MarginesLewy
                    SettingsFileWriter.SheetHeight = ImpositionHelper.MarginBottomA + My.Settings.MarginesDolny + My.Settings.MarginesGorny
                End If

                If Form_Glowna.SB_PZ_CyfraPapier.Value = True Then
                    SettingsFileWriter.SheetWidth = Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value
                    SettingsFileWriter.SheetHeight = Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value
                End If

                ' On digital paper the first pass uses the odd-page margins and the second the
                ' even-page margins, replacing the restored user margins.
                If N = 1 AndAlso Form_Glowna.SB_PZ_CyfraPapier.Value = True Then
                    My.Settings.MarginesLewy = SettingsFileWriter.OddPageLeftMargin
                    My.Settings.MarginesPrawy = SettingsFileWriter.OddPageRightMargin
                    My.Settings.MarginesGorny = SettingsFileWriter.OddPageTopMargin
                    My.Settings.MarginesDolny = SettingsFileWriter.OddPageBottomMargin
                End If
                If N = 2 AndAlso Form_Glowna.SB_PZ_CyfraPapier.Value = True Then
                    My.Settings.MarginesPrawy = SettingsFileWriter.EvenPageRightMargin
                    My.Settings.MarginesLewy = SettingsFileWriter.EvenPageLeftMargin
                    My.Settings.MarginesGorny = SettingsFileWriter.EvenPageTopMargin
                    My.Settings.MarginesDolny = SettingsFileWriter.EvenPageBottomMargin
                End If
            End If


            ' Millimetres to PDF points (72 / 25.4), e.g. 210 mm becomes about 595.28 pt.
            Dim szer_prev As Single = SettingsFileWriter.SheetWidth * 2.8346456692913384
            Dim wys_prev As Single = SettingsFileWriter.SheetHeight * 2.8346456692913384

            Dim tekst_dodatkowy_preview As String = ""
            ' The optional phrase is appended to the file names built below.
            If Form_Opcje.SB_fraza.Value = True Then
                tekst_dodatkowy_preview = Resources2.StringTable.LookupText(42408) & Messages.txtFraza_impozycja
            Else
                tekst_dodatkowy_preview = ""
            End If

            Dim TK As Integer
            ' The sheet number in the name is MinValue when DetailLevel equals a looked-up text,
            ' otherwise the set number.
            If SettingsFileWriter.DetailLevel = Resources2.StringTable.LookupText(118536) Then
                TK = SettingsFileWriter.MinValue
            Else

                TK = Komplet
            End If

            Dim dodakatalog As String = ""
            ' Output goes to the BasePath subfolder only when ChB_UsunAll is both checked and
            ' enabled. Otherwise it goes to the folder of OutputFileName.
            If Form_Glowna.ChB_UsunAll.Value = True And Form_Glowna.ChB_UsunAll.Enabled = True Then
                dodakatalog = SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(55724)
            End If
            If Form_Glowna.ChB_UsunAll.Value = True And Form_Glowna.ChB_UsunAll.Enabled = False Then
                dodakatalog = IO.Path.GetDirectoryName(ImpositionHelper.OutputFileName)
            End If
            If Form_Glowna.ChB_UsunAll.Value = False Then
                dodakatalog = IO.Path.GetDirectoryName(ImpositionHelper.OutputFileName)
            End If


            ' Each layout mode builds the same pattern: target folder, a looked-up text, output
            ' file stem, column and row counts and their product, a mode code, the upper-cased
            ' first letter of txtArkusz with TK, then the side number where the mode has one, the
            ' optional phrase and a closing looked-up text. If none of the five mode buttons is
            ' checked, ProgressMessage keeps its earlier value.
            If Form_Glowna.ButtonX_DwustronnyPelnyB.Checked = True Then

                ImpositionHelper.ProgressMessage = dodakatalog & Resources2.StringTable.LookupText(10526) & IO.Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & Resources2.StringTable.LookupText(42408) & Messages.txtW & CStr(ImpositionHelper.UsageColumns) & Messages.txtK & CStr(ImpositionHelper.UsageRows) & Messages.txtR & CStr(ImpositionHelper.UsageColumns * ImpositionHelper.UsageRows) & Messages.txtDPB & Resources2.StringTable.LookupText(42408) & Microsoft.VisualBasic.Strings.Left(Messages.txtArkusz, 1).ToUpper & CStr(TK) & Messages.txtS.ToLower & CStr(N) & tekst_dodatkowy_preview & Resources2.StringTable.LookupText(10686)
            End If

            If Form_Glowna.ButtonX_DwustronnyPelnyC.Checked = True Then

                ImpositionHelper.ProgressMessage = dodakatalog & Resources2.StringTable.LookupText(10526) & IO.Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & Resources2.StringTable.LookupText(42408) & Messages.txtW & CStr(ImpositionHelper.UsageColumns) & Messages.txtK & CStr(ImpositionHelper.UsageRows) & Messages.txtR & CStr(ImpositionHelper.UsageColumns * ImpositionHelper.UsageRows) & Messages.txtDPC & Resources2.StringTable.LookupText(42408) & Microsoft.VisualBasic.Strings.Left(Messages.txtArkusz, 1).ToUpper & CStr(TK) & Messages.txtS.ToLower & CStr(N) & tekst_dodatkowy_preview & Resources2.StringTable.LookupText(10686)
            End If

            ' Single-sided names carry no side number.
            If Form_Glowna.ButtonX_Jednostronny.Checked = True Then

                ImpositionHelper.ProgressMessage = dodakatalog & Resources2.StringTable.LookupText(10526) & IO.Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & Resources2.StringTable.LookupText(42408) & Messages.txtW & CStr(ImpositionHelper.UsageColumns) & Messages.txtK & CStr(ImpositionHelper.UsageRows) & Messages.txtR & CStr(ImpositionHelper.UsageColumns * ImpositionHelper.UsageRows) & Messages.txtJ & Resources2.StringTable.LookupText(42408) & Microsoft.VisualBasic.Strings.Left(Messages.txtArkusz, 1).ToUpper & CStr(TK) & tekst_dodatkowy_preview & Resources2.StringTable.LookupText(10686)
            End If

            If Form_Glowna.ButtonX_DwustronnyNiepelnyB.Checked = True Then
                ' Incomplete duplex appends the pass number only when ChB_Cyfra_DodajParzysta is
                ' both enabled and checked; otherwise a fixed looked-up text stands in its place.
                If Form_Glowna.ChB_Cyfra_DodajParzysta.Enabled = True And Form_Glowna.ChB_Cyfra_DodajParzysta.Value = True Then

                    ImpositionHelper.ProgressMessage = dodakatalog & Resources2.StringTable.LookupText(10526) & IO.Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & Resources2.StringTable.LookupText(42408) & Messages.txtW & CStr(ImpositionHelper.UsageColumns) & Messages.txtK & CStr(ImpositionHelper.UsageRows) & Messages.txtR & CStr(ImpositionHelper.UsageColumns * ImpositionHelper.UsageRows) & Messages.txtDNB & Resources2.StringTable.LookupText(42408) & Microsoft.VisualBasic.Strings.Left(Messages.txtArkusz, 1).ToUpper & CStr(TK) & Messages.txtNs & CStr(N) & tekst_dodatkowy_preview & Resources2.StringTable.LookupText(10686)
                Else
                    ImpositionHelper.ProgressMessage = dodakatalog & Resources2.StringTable.LookupText(10526) & IO.Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & Resources2.StringTable.LookupText(42408) & Messages.txtW & CStr(ImpositionHelper.UsageColumns) & Messages.txtK & CStr(ImpositionHelper.UsageRows) & Messages.txtR & CStr(ImpositionHelper.UsageColumns * ImpositionHelper.UsageRows) & Messages.txtDNB & Resources2.StringTable.LookupText(42408) & Microsoft.VisualBasic.Strings.Left(Messages.txtArkusz, 1).ToUpper & CStr(TK) & Messages.txtNs & Resources2.StringTable.LookupText(118354) & tekst_dodatkowy_preview & Resources2.StringTable.LookupText(10686)
                End If
            End If

            If Form_Glowna.ButtonX_DwustronnyNiepelnyC.Checked = True Then
                If Form_Glowna.ChB_Cyfra_DodajParzysta.Enabled = True And Form_Glowna.ChB_Cyfra_DodajParzysta.Value = True Then

                    ImpositionHelper.ProgressMessage = dodakatalog & Resources2.StringTable.LookupText(10526) & IO.Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & Resources2.StringTable.LookupText(42408) & Messages.txtW & CStr(ImpositionHelper.UsageColumns) & Messages.txtK & CStr(ImpositionHelper.UsageRows) & Messages.txtR & CStr(ImpositionHelper.UsageColumns * ImpositionHelper.UsageRows) & Messages.txtDNC & Resources2.StringTable.LookupText(42408) & Microsoft.VisualBasic.Strings.Left(Messages.txtArkusz, 1).ToUpper & CStr(TK) & Messages.txtNs & CStr(N) & tekst_dodatkowy_preview & Resources2.StringTable.LookupText(10686)
                Else
                    ImpositionHelper.ProgressMessage = dodakatalog & Resources2.StringTable.LookupText(10526) & IO.Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & Resources2.StringTable.LookupText(42408) & Messages.txtW & CStr(ImpositionHelper.UsageColumns) & Messages.txtK & CStr(ImpositionHelper.UsageRows) & Messages.txtR & CStr(ImpositionHelper.UsageColumns * ImpositionHelper.UsageRows) & Messages.txtDNC & Resources2.StringTable.LookupText(42408) & Microsoft.VisualBasic.Strings.Left(Messages.txtArkusz, 1).ToUpper & CStr(TK) & Messages.txtNs & Resources2.StringTable.LookupText(118354) & tekst_dodatkowy_preview & Resources2.StringTable.LookupText(10686)
                End If
            End If

            ' Each pass gets its own preview path built from BasePath and the pass number; it then
            ' replaces ProgressMessage, so this path is what Draw and the error dialog use.
            Form_Glowna.aktualny_preview = SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(118364) & CStr(N) & Resources2.StringTable.LookupText(118396)

            ImpositionHelper.ProgressMessage = Form_Glowna.aktualny_preview

            ' A new document per pass holds exactly one page, sized in points with zero page
            ' margin.
            Dim myDocument As New Document
            ImpositionHelper.CurrentPage = New Page(szer_prev, wys_prev, 0)
            ' CmykColor takes cyan, magenta, yellow and black as fractions from 0 to 1, e.g. the
            ' light grey is 5% yellow and the dark grey adds 7% black.
            Dim CmykReflex As ceTe.DynamicPDF.Color = New ceTe.DynamicPDF.CmykColor(0, 1, 1, 0)
            Dim kolorLiniiSrodkowych As ceTe.DynamicPDF.Color = New ceTe.DynamicPDF.CmykColor(0, 0, 0.3, 0)
            Dim CmykBlueDark As ceTe.DynamicPDF.Color = New ceTe.DynamicPDF.CmykColor(0.73, 0, 0.24, 0)
            Dim CmykBlueDarkFull As ceTe.DynamicPDF.Color = New ceTe.DynamicPDF.CmykColor(0.73, 0, 0.24, 0.1)
            Dim CmykGreyLight As ceTe.DynamicPDF.Color = New ceTe.DynamicPDF.CmykColor(0, 0, 0.05, 0)
            Dim CmykGreyDark As ceTe.DynamicPDF.Color = New ceTe.DynamicPDF.CmykColor(0, 0, 0.05, 0.07)

            ' On digital paper the whole page is filled first and crossed by two 0.5 pt centre
            ' lines; elements added later are drawn over them.
            If SettingsFileWriter.IsLoaded = True And Form_Glowna.SB_PZ_CyfraPapier.Value = True And Form_Glowna.RB_TrybOffsetowy.Value = False Then

                ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(0, 0, szer_prev, wys_prev, 0, CmykGreyLight))

                ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((szer_prev / 2), 0, (szer_prev / 2), wys_prev, 0.5, kolorLiniiSrodkowych))
                ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, wys_prev / 2, szer_prev, (wys_prev / 2), 0.5, kolorLiniiSrodkowych))
            End If


            ' The mock-up goes below everything else unless its "topmost" option is set; the
            ' matching calls after the marks draw it on top instead, so for a given setting only
            ' one of the two runs.
            If Form_Glowna.RB_TrybOffsetowy.Value = True Then
                If Form_Glowna.sb_RozmiarMakiety.Checked = True AndAlso Form_Glowna.RB_MakietaNajwyzej.Value = False Then
                    RysujMakiete(N)
                End If
            End If
            If Form_Glowna.RB_TrybOffsetowy.Value = False Then

                If Form_Glowna.SB_DodajMakieteCyfra.Value = True AndAlso Form_Glowna.RB_MakietaCyfraNajwyzej.Value = False Then
                    RysujMakiete_cyfra(N)
                End If
            End If

            ' Plate and paper guides are drawn only in offset mode with the sheet shown and no
            ' mock-up size.
            If Form_Glowna.RB_TrybOffsetowy.Value = True And Form_Glowna.sb_PokazujArkusz.Value = True AndAlso Form_Glowna.sb_RozmiarMakiety.Checked = False Then

                ' Plate outline filled from the page origin at full plate size.
                ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(0, 0, CSng(Form_Glowna.NUD_RPlyty_Szer_I.Value * 2.8346456692913384), CSng(Form_Glowna.NUD_RPlyty_Wys_I.Value * 2.8346456692913384), 0, CmykBlueDark))
                ' The paper is centred horizontally and placed vertically by plate height minus
                ' paper height minus bottom margin plus grippers, e.g. plate 720 by 520, paper 700
                ' by 500, margin 10, grippers 0 gives x = 10 mm and y = 10 mm; with 12 mm grippers
                ' y becomes 22 mm.
                ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(CSng(((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2) * 2.8346456692913384), CSng(((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value + Form_Glowna.NUD_Lapki_I.Value)) * 2.8346456692913384), CSng(Form_Glowna.NUD_RPapieru_Szer_I.Value * 2.8346456692913384), CSng((Form_Glowna.NUD_RPapieru_Wys_I.Value) * 2.8346456692913384), 0, CmykGreyLight))

                If Form_Glowna.NUD_Lapki_I.Value > 0 Then

                    ' The gripper strip starts at plate height minus bottom margin and is grippers
                    ' high, so it covers the last grippers millimetres of the paper, e.g. 510 to
                    ' 522 mm when the paper runs from 22 to 522 mm.
                    ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(CSng(((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2) * 2.8346456692913384), CSng(((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_Lapki_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value + Form_Glowna.NUD_Lapki_I.Value) * 2.8346456692913384)), CSng(Form_Glowna.NUD_RPapieru_Szer_I.Value * 2.8346456692913384), CSng((Form_Glowna.NUD_Lapki_I.Value) * 2.8346456692913384), 0, CmykGreyDark))
                End If
                If Form_Glowna.NUD_Lapki_I.Value > 0 Then

                    ' The gripper size label is centred in 14 pt bold inside the same box as the
                    ' strip.
                    ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Label(CStr(Form_Glowna.NUD_Lapki_I.Value) & Resources2.StringTable.LookupText(10640), CSng(((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2) * 2.834645669291338), CSng((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_Lapki_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value + Form_Glowna.NUD_Lapki_I.Value) * 2.8346456692913384), CSng(Form_Glowna.NUD_RPapieru_Szer_I.Value * 2.8346456692913384), CSng(Form_Glowna.NUD_Lapki_I.Value * 2.8346456692913384), MyFontBold, 14, TextAlign.Center, CmykGreyLight))
                End If

                'linie skladania
                ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(CSng((Form_Glowna.NUD_RPlyty_Szer_I.Value / 2) * 2.8346456692913384), CSng((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value + Form_Glowna.NUD_Lapki_I.Value) * 2.8346456692913384), CSng((Form_Glowna.NUD_RPlyty_Szer_I.Value / 2) * 2.8346456692913384), CSng((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value + Form_Glowna.NUD_Lapki_I.Value) * 2.8346456692913384), 0.5, kolorLiniiSrodkowych))

                ' Horizontal fold line across the paper width at half the paper height below the
                ' paper top, matching the vertical one drawn at the plate's centre.
                ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(CSng(((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2) * 2.8346456692913384), CSng((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value + Form_Glowna.NUD_Lapki_I.Value + (Form_Glowna.NUD_RPapieru_Wys_I.Value / 2)) * 2.8346456692913384), CSng((((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2) + Form_Glowna.NUD_RPapieru_Szer_I.Value) * 2.8346456692913384), CSng((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value + Form_Glowna.NUD_Lapki_I.Value + (Form_Glowna.NUD_RPapieru_Wys_I.Value / 2)) * 2.8346456692913384), 0.5, kolorLiniiSrodkowych))

                'mikroperforacje
                If Form_Glowna.NUD_MarginesDolny_I.Value > 0 Then
                    ' Perforation line across the full plate width at plate height minus bottom
                    ' margin, e.g. 520 - 10 = 510 mm; skipped when that margin is zero.
                    ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, CSng((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value) * 2.8346456692913384), CSng(Form_Glowna.NUD_RPlyty_Szer_I.Value * 2.8346456692913384), CSng((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value) * 2.8346456692913384), 0.5, CmykBlueDarkFull))
                End If

                If Form_Glowna.NUD_MarginesDolny_I.Value > 0 Then
                    ' The bottom margin label is centred in 14 pt bold at the perforation line's
                    ' height.
                    ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Label(CStr(Form_Glowna.NUD_MarginesDolny_I.Value) & Resources2.StringTable.LookupText(10640), 0, CSng((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value) * 2.8346456692913384), CSng(Form_Glowna.NUD_RPapieru_Szer_I.Value * 2.8346456692913384), CSng(Form_Glowna.NUD_RPlyty_Szer_I.Value * 2.8346456692913384), MyFontBold, 14, TextAlign.Center, CmykBlueDarkFull))
                End If

                ' Outline of the mock-up area at the plate corrections, using a rounded point
                ' factor; a stroke of 1.41732 pt is 0.5 mm.
                ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(korektaH_prev_plyta * 2.83464, korektaV_prev_plyta * 2.83464, Form_Glowna.Final_HPZ * 2.83464, Form_Glowna.Final_VPZ * 2.83464, CmykReflex, 1.41732, LineStyle.Solid))

            End If

            ' Always drawn, with the page size in points and the pass number.
            RysowanieOsiPrzesuniecia(szer_prev, wys_prev, N)

            If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then
                RysujPapier()

            End If


            'instrukcja rozmieszczania

            WykonajImpozycje_normal(N, Komplet)

            ' When a routine called during this pass sets ShowPreview, the document and page are
            ' dropped and the method returns without drawing, without later passes and without the
            ' folder cleanup.
            If ImpositionHelper.ShowPreview = True Then
                myDocument = Nothing
                ImpositionHelper.CurrentPage = Nothing
                Exit Sub
            End If
            'paski do wycinania impozycja
            'paski do wycinania impozycja
            If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True Then
                ' The switch picks either the defined strips or the external strips, never both.
                If Znaczniki_Paski.sb_PaskiZewnetrzne.Value = False Then
                    RysujBrodzikiDefiniowane()
                End If
                If Znaczniki_Paski.sb_PaskiZewnetrzne.Value = True Then
                    RysujBrodzikiZewnetrzne()
                End If
            End If


            If Form_Glowna.ButtonX_ZnacznikiWycinka.Checked = True Then

                ' The vertical strip is drawn with the cut marks enabled, before the register
                ' marks.
                RysujPasekPionowy(N)

            End If


            ' Runs every pass, after the strips and before the register marks and the optional
            ' mark groups.
            Oblicz_NajdluzszySpad_NajdluzszyZnacznik()

            RysujPasery()
            If Form_Glowna.ButtonX_ZnacznikiBrutto.Checked = True Then

                RysujZnacznikiBrutto(N)

            End If
            If Form_Glowna.ButtonX_ZnacznikiNetto.Checked = True Then
                RysujZnacznikiNetto(N)
            End If

            If Form_Glowna.ButtonX_ZnacznikiWycinka.Checked = True Then

                RysujZnacznikiWycinki(N)

            End If
            If Form_Glowna.ButtonX_ZnacznikiOpis.Checked = True Then

                ' The description is prepared for this set and pass, and CurrentPageText is
                ' emptied before DodajOpis adds it.
                PrzygotujOpis(0, Komplet, N)
                CurrentPageText = ""
                DodajOpis()
            End If
            ' This mark is placed on the first side only.
            If Form_Glowna.ButtonX_ZnacznikiWycinarek.Checked = True And N = 1 Then

                RysujZnacznikUchida()
            End If

            If Form_Glowna.RB_TrybOffsetowy.Value = True Then
                If Form_Glowna.sb_RozmiarMakiety.Checked = True AndAlso Form_Glowna.RB_MakietaNajwyzej.Value = True Then

                    RysujMakiete(N)
                End If
            End If
            If Form_Glowna.RB_TrybOffsetowy.Value = False Then
                If Form_Glowna.SB_DodajMakieteCyfra.Value = True AndAlso Form_Glowna.RB_MakietaCyfraNajwyzej.Value = True Then

                    RysujMakiete_cyfra(N)
                End If
            End If

            ' Side marks are added on every pass regardless of mode.
            RysujZnacznikiMarkiBocznej(N)

            ' The horizontal strip follows sb_PokazujArkusz alone, in offset and digital mode
            ' alike.
            If Form_Glowna.sb_PokazujArkusz.Value = True Then
                RysujPasekPoziomy(ImpositionHelper.CurrentPage)
            End If

            ' Called after all marks have been placed on the page.
            SettingsFileWriter.ComputeMinimumMargins(N)

            If SettingsFileWriter.IsLoaded = True Then
                RysowanieSiatkiMM()
            End If

            ' These overlays are added only when btn_PreviewTrueI is unchecked; the RysowanieMarek
            ' call is also skipped when the mock-up size is used.
            If Form_Glowna.btn_PreviewTrueI.Checked = False Then
                RysowanieOstatniejScinki(N)

                If Form_Glowna.sb_RozmiarMakiety.Checked = False Then
                    RysowanieMarek(szer_prev, wys_prev)
                End If

                RysowanieNumerowStron(N)
            End If
            ' The page joins the document only after every element is on it.
            myDocument.Pages.Add(ImpositionHelper.CurrentPage)

            Try
                ' True preview writes a file at the ProgressMessage path; otherwise the page goes
                ' to the stream for this side.
                If Form_Glowna.btn_PreviewTrueI.Checked = True Then
                    myDocument.Draw(ImpositionHelper.ProgressMessage)
                Else
                    ' Stream errors are caught and ignored by the inner Try, so only the file
                    ' branch can reach the dialog below.
                    If N > 2 Then N = 2
                    Try
                        myDocument.Draw(Form_Glowna.outputStreamN(N))
                    Catch ex As Exception
                    End Try
                End If

            Catch ex As Exception
                ' A failed file write shows the dialog and returns, skipping any remaining pass
                ' and the folder cleanup.
                SettingsFileWriter.ShowMessageDialog(Messages.txtNie_mozna_poprawnie_zapisac_pliku & Resources2.StringTable.LookupText(10486) & ImpositionHelper.ProgressMessage & Resources2.StringTable.LookupText(10574) & Messages.txtNie_mozna_poprawnie_zapisac_pliku_b & Resources2.StringTable.LookupText(10574) & CStr(Komplet) & Resources2.StringTable.LookupText(10574) & Messages.txtNie_mozna_poprawnie_zapisac_pliku_c & Resources2.StringTable.LookupText(50726) & Messages.txtNie_mozna_poprawnie_zapisac_pliku_d & Resources2.StringTable.LookupText(50726) & Messages.txtOstrzezenieWakat, Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "!"c)
                Exit Sub
            End Try

            ' The counter is incremented before use, so entries are stored from one above its
            ' previous value.
            If SettingsFileWriter.IsLoaded = False Then
                ImpositionHelper.CutColumnCount += 1
                ImpositionHelper.ButtonNameCache(ImpositionHelper.CutColumnCount) = ImpositionHelper.ProgressMessage
            End If

        Next

        Try
            Dim Plik As String
            ' Only a missing folder is caught and written to the console; other IO errors during
            ' listing or deletion reach the caller.
            For Each Plik In System.IO.Directory.GetFiles(SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(55724), Resources2.StringTable.LookupText(55738))
                System.IO.File.Delete(Plik)
            Next
        Catch ex As System.IO.DirectoryNotFoundException
            Console.WriteLine(ex.Message)
        End Try

    End Sub

End Class

End Namespace
