' Builds one imposed PDF sheet per printed side for a single set (Komplet) and writes each one to
' disk. GenerujSkladke_Normal runs one or two passes, depending on whether the job is
' double-sided. In each pass it sets the sheet size and the margins for that side and builds the
' output file name. It then draws the page elements in a fixed order: mockup, paper axes, trim
' lines, the imposed pages, marks, description and trim box. Finally it saves the document. The
' four margin values in My.Settings are changed while passes run and are restored on every exit
' path from copies taken at the start.
Imports System
Imports System.IO
Imports System.Drawing.Printing
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.ReportWriter
Imports ceTe.DynamicPDF.PageElements


Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form


#Region "##### Generowanie Składki"


    ''' <summary>
    ''' Produces the sheet files for set number Komplet, which goes into the file name and the
    ''' description. It reads its options from Form_Glowna, Form_Opcje and Znaczniki_Paski and
    ''' shares state with the drawing routines through Imposition.ImpositionHelper, mainly
    ''' CurrentPage and ProgressMessage. It closes the form when it finishes, when the output file
    ''' is locked, and when the last pass completes, but not when the user aborts.
    ''' </summary>
    Sub GenerujSkladke_Normal(ByVal Komplet As Integer)

        Cursor.Current = Cursors.WaitCursor
        ' The flag is cleared before any drawing so that the drawing routines called below see it
        ' as False for this run.
        Imposition.ImpositionHelper.UseSpotColors = False

        ' zeruję zmienne nie potrzebne
        Imposition.ImpositionHelper.ApplyMarginSettings()

        '#######################################################################
        '#######################################################################
        '                           P O C Z Ą T E K 
        '#######################################################################
        '#######################################################################

        Dim WidthPage As Single = My.Settings.MarginesLewy
        ' These four copies are taken after ApplyMarginSettings and hold the margins as they stood
        ' before any pass. Each exit path writes them back, because digital-paper passes overwrite
        ' My.Settings with odd-page or even-page margins.
        Dim HeightPage As Single = My.Settings.MarginesPrawy
        Dim Margin_LGDP As Single = My.Settings.MarginesGorny
        Dim Margin_PLDP As Single = My.Settings.MarginesDolny
        ' ShowPreview is reset here and checked again after WykonajImpozycje_normal; a True value
        ' at that point makes the method stop without saving.
        Imposition.ImpositionHelper.ShowPreview = False
        Me.Refresh()

        CurrentPage = 0

        ' definiuje ilośc powtórzeń pętli 
        Dim MaxLoopCount As Integer = 0

        ' definiuje pętlę która powtarzana jest 1 lub dwukrotnie
        ' w zależności od tego czy impozycjujemy dwustronnie czy nie
        Dim ImpoLoop As Integer = 1

        ' Two passes run for full double-sided B or C, or for any other mode when the enabled "add
        ' even" checkbox is ticked; otherwise one pass runs. Pass 1 is the odd side and pass 2 the
        ' even side.
        If Form_Glowna.ButtonX_DwustronnyPelnyB.Checked = True Or Form_Glowna.ButtonX_DwustronnyPelnyC.Checked = True Then
            ' jeżeli chcemy wykonać impozycje dwustronną
            MaxLoopCount = 2
        Else
            If Form_Glowna.ChB_Cyfra_DodajParzysta.Enabled = True And Form_Glowna.ChB_Cyfra_DodajParzysta.Value = True Then
                MaxLoopCount = 2

            Else
                MaxLoopCount = 1
            End If
        End If

        ImpoLoop = 1
        ' rozpoczynam pętle impozycjującą
        While ImpoLoop <= MaxLoopCount

            ' jeżeli impozycjujemy pełnodrukowy dwustronny
            If Form_Glowna.ButtonX_DwustronnyPelnyB.Checked = True Or Form_Glowna.ButtonX_DwustronnyPelnyC.Checked = True Then
                ' The progress text shows the file counter and, for double-sided work, twice
                ' GridRows. For example, GridRows = 5 shows 10 here. The blocks below may replace
                ' this text, and the last assignment that applies is the one shown.
                ProgressBarX2.Text = Messages.txtPlik & "_" & _copyCountFirst & "_ " & SettingsExport.SettingsFileWriter.GridRows * 2 & " - " & Messages.txtESC
            End If
            ' jeżeli impozycjujemy pełnodrukowy jednstronny
            If Form_Glowna.ButtonX_DwustronnyPelnyB.Checked = False And Form_Glowna.ButtonX_DwustronnyPelnyC.Checked = False Then
                ProgressBarX2.Text = Messages.txtPlik & "_" & _copyCountFirst & "_ " & SettingsExport.SettingsFileWriter.GridRows & " - " & Messages.txtESC
            End If


            ' jeżeli impozycjujemy niepełnodrukowy dwustronny
            If Form_Glowna.ButtonX_DwustronnyNiepelnyB.Checked = True And Form_Glowna.ChB_Cyfra_DodajParzysta.Enabled = True And Form_Glowna.ChB_Cyfra_DodajParzysta.Value = True Then
                ProgressBarX2.Text = Messages.txtPlik & "_" & _copyCountFirst & "_ " & SettingsExport.SettingsFileWriter.GridRows * 2 & " - " & Messages.txtESC
            End If

            ' jeżeli impozycjujemy niepełnodrukowy dwustronny
            If Form_Glowna.ButtonX_DwustronnyNiepelnyC.Checked = True And Form_Glowna.ChB_Cyfra_DodajParzysta.Enabled = True And Form_Glowna.ChB_Cyfra_DodajParzysta.Value = True Then
                ProgressBarX2.Text = Messages.txtPlik & "_" & _copyCountFirst & "_ " & SettingsExport.SettingsFileWriter.GridRows * 2 & " - " & Messages.txtESC
            End If


            ' With GridRows = 0, the count is left out of the progress text.
            If SettingsExport.SettingsFileWriter.GridRows = 0 Then
                ' jeżeli impozycjujemy pełnodrukowy dwustronny
                If Form_Glowna.ButtonX_DwustronnyPelnyB.Checked = True Or Form_Glowna.ButtonX_DwustronnyPelnyC.Checked = True Then
                    ProgressBarX2.Text = Messages.txtPlik & "_" & _copyCountFirst & " - " & Messages.txtESC
                End If
                ' jeżeli impozycjujemy pełnodrukowy jednstronny
                If Form_Glowna.ButtonX_DwustronnyPelnyB.Checked = False And Form_Glowna.ButtonX_DwustronnyPelnyC.Checked = False Then
                    ProgressBarX2.Text = Messages.txtPlik & "_" & _copyCountFirst & " - " & Messages.txtESC
                End If
            End If

            ' When DetailLevel equals this looked-up text, MaxValue replaces the row-based count.
            ' This block runs last, so it wins over the earlier ones.
            If SettingsExport.SettingsFileWriter.DetailLevel = Resources2.StringTable.LookupText(118536) Then
                ProgressBarX2.Text = Messages.txtPlik & "_" & _copyCountFirst & "_ " & SettingsExport.SettingsFileWriter.MaxValue & " - " & Messages.txtESC
            End If

            ' zwiększam licznik plików o 1
            _copyCountFirst = _copyCountFirst + 1

            ' odczytuje, wg wybranego trybu naciskanie wymiary arkusza (papieru do pozycjonowania)


            If Form_Glowna.RB_TrybOffsetowy.Value = True Then
                ' In offset mode the sheet size comes from the main form. SheetWidth becomes the
                ' width and SheetHeight the height.
                SettingsExport.SettingsFileWriter.SheetWidth = Form_Glowna.Final_HPZ
                SettingsExport.SettingsFileWriter.SheetHeight = Form_Glowna.Final_VPZ
            End If

            ' In digital mode the sheet size is either computed from the stored margins plus
            ' helper offsets, or taken directly from the width and height fields when the custom
            ' paper switch is on.
            If Form_Glowna.RB_TrybOffsetowy.Value = False Then
                If Form_Glowna.SB_PZ_CyfraPapier.Value = False Then
                    SettingsExport.SettingsFileWriter.SheetWidth = Imposition.ImpositionHelper.MarginTopB + My.Settings.MarginesPrawy + My.Settings.MarginesLewy
                    SettingsExport.SettingsFileWriter.SheetHeight = Imposition.ImpositionHelper.MarginBottomA + My.Settings.MarginesDolny + My.Settings.MarginesGorny

                End If
                If Form_Glowna.SB_PZ_CyfraPapier.Value = True Then
                    SettingsExport.SettingsFileWriter.SheetWidth = Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value
                    SettingsExport.SettingsFileWriter.SheetHeight = Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value
                End If

            End If


            ' jeżeli zaznaczono tryb cyfrowy to od razo moge rysować ramkę PZ
            Dim width As Single = SettingsExport.SettingsFileWriter.SheetWidth * 2.8346456692913384
            ' SheetWidth and SheetHeight are in millimetres; multiplying by 72 / 25.4 gives PDF
            ' points. For example, 210 mm × 2.8346 ≈ 595.3 pt. All later drawing on this page uses
            ' width and height in points.
            Dim height As Single = SettingsExport.SettingsFileWriter.SheetHeight * 2.8346456692913384

            'rozpoczynam rysowanie ramki PZ dla indywidualnych ustawień ramki CYFRA
            If ImpoLoop = 1 Then
                If Form_Glowna.RB_TrybOffsetowy.Value = False Then
                    ' The custom-paper margins overwrite My.Settings only for the duration of the
                    ' run. The copies saved at the start put the user's values back afterwards.
                    If Form_Glowna.SB_PZ_CyfraPapier.Value = True Then
                        ' przepisuję orginalne wartości marginesów (dzięki temu nie ma niespodzianek...)
                        My.Settings.MarginesLewy = SettingsExport.SettingsFileWriter.OddPageLeftMargin
                        My.Settings.MarginesPrawy = SettingsExport.SettingsFileWriter.OddPageRightMargin
                        My.Settings.MarginesGorny = SettingsExport.SettingsFileWriter.OddPageTopMargin
                        My.Settings.MarginesDolny = SettingsExport.SettingsFileWriter.OddPageBottomMargin

                    End If
                End If
            End If

            ' dla drugiego obrotu definiuje wymiar arkuszu podajac wartosc marginesu z PRAWEJ strony (w tym przypadku)
            ' koncze rysowanie ramki PZ dla indywidualnych ustawień ramki CYFRA
            If ImpoLoop = 2 Then
                If Form_Glowna.RB_TrybOffsetowy.Value = False Then
                    If Form_Glowna.SB_PZ_CyfraPapier.Value = True Then
                        ' Pass 2 swaps in the even-page margins, so every element drawn in this
                        ' pass is placed against the even side's margins.
                        My.Settings.MarginesPrawy = SettingsExport.SettingsFileWriter.EvenPageRightMargin
                        My.Settings.MarginesLewy = SettingsExport.SettingsFileWriter.EvenPageLeftMargin
                        My.Settings.MarginesGorny = SettingsExport.SettingsFileWriter.EvenPageTopMargin
                        My.Settings.MarginesDolny = SettingsExport.SettingsFileWriter.EvenPageBottomMargin
                    End If
                End If
            End If

            'Ustalam wartosc fraza (zeby nie bylo 20_20_20)
            Dim il_fraza As String = ""
            ' The optional phrase suffix is only added to the name when the Form_Opcje switch is
            ' on; otherwise the suffix is empty.
            If Form_Opcje.SB_fraza.Value = True Then
                il_fraza = "_" & Messages.txtFraza_impozycja
            Else
                il_fraza = ""
            End If

            Dim Komplet_do_nazwy As Integer

            ' The sheet number used in the file name is MinValue in the DetailLevel case checked
            ' above, and the Komplet argument otherwise.
            If SettingsExport.SettingsFileWriter.DetailLevel = Resources2.StringTable.LookupText(118536) Then

                Komplet_do_nazwy = SettingsExport.SettingsFileWriter.MinValue
            Else
                Komplet_do_nazwy = Komplet
            End If

            Dim nazwa_usun_all As String = ""
            ' The output goes to the start's temporary folder under BasePath only when the delete option is both
            ' checked and enabled. In every other case it goes to the source file's folder.
            If Form_Glowna.ChB_UsunAll.Value = True And Form_Glowna.ChB_UsunAll.Enabled = True Then
                nazwa_usun_all = SettingsExport.SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(55724)
            End If


            If Form_Glowna.ChB_UsunAll.Value = True And Form_Glowna.ChB_UsunAll.Enabled = False Then
                ' With the delete option ticked but disabled, the file goes next to the source
                ' file, the same as when the option is unticked.
                nazwa_usun_all = IO.Path.GetDirectoryName(Imposition.ImpositionHelper.OutputFileName)
            End If

            If Form_Glowna.ChB_UsunAll.Value = False Then
                nazwa_usun_all = IO.Path.GetDirectoryName(Imposition.ImpositionHelper.OutputFileName)
            End If

            ' ProgressMessage receives the full output path. The name is built from the source
            ' file name, the column, row and total page counts, a mode tag, the sheet number and,
            ' for duplex modes, the side number. For example, 2 columns × 3 rows gives the counts
            ' 2, 3 and 6. Only one of the five mode buttons is expected to be checked; if none is,
            ' ProgressMessage keeps its previous value.
            If Form_Glowna.ButtonX_DwustronnyPelnyB.Checked = True Then
                'nazwa pliku wyjscowego (zadrukowany podklad)
                Imposition.ImpositionHelper.ProgressMessage = nazwa_usun_all & "\" & IO.Path.GetFileNameWithoutExtension(Imposition.ImpositionHelper.OutputFileName) & "_" & Messages.txtW & Imposition.ImpositionHelper.UsageColumns & Messages.txtK & Imposition.ImpositionHelper.UsageRows & Messages.txtR & Imposition.ImpositionHelper.UsageColumns * Imposition.ImpositionHelper.UsageRows & Messages.txtDPB & "_" & Strings.Left(Messages.txtArkusz, 1).ToUpper & Komplet_do_nazwy & Messages.txtS.ToLower & ImpoLoop & il_fraza & ".PDF"
            End If
            If Form_Glowna.ButtonX_DwustronnyPelnyC.Checked = True Then
                'nazwa pliku wyjscowego (zadrukowany podklad)
                Imposition.ImpositionHelper.ProgressMessage = nazwa_usun_all & "\" & IO.Path.GetFileNameWithoutExtension(Imposition.ImpositionHelper.OutputFileName) & "_" & Messages.txtW & Imposition.ImpositionHelper.UsageColumns & Messages.txtK & Imposition.ImpositionHelper.UsageRows & Messages.txtR & Imposition.ImpositionHelper.UsageColumns * Imposition.ImpositionHelper.UsageRows & Messages.txtDPC & "_" & Strings.Left(Messages.txtArkusz, 1).ToUpper & Komplet_do_nazwy & Messages.txtS.ToLower & ImpoLoop & il_fraza & ".PDF"
            End If
            ' Single-sided names carry no side number, because only one pass runs for them unless
            ' the even-page option is on.
            If Form_Glowna.ButtonX_Jednostronny.Checked = True Then
                'nazwa pliku wyjscowego (zadrukowany podklad)
                Imposition.ImpositionHelper.ProgressMessage = nazwa_usun_all & "\" & IO.Path.GetFileNameWithoutExtension(Imposition.ImpositionHelper.OutputFileName) & "_" & Messages.txtW & Imposition.ImpositionHelper.UsageColumns & Messages.txtK & Imposition.ImpositionHelper.UsageRows & Messages.txtR & Imposition.ImpositionHelper.UsageColumns * Imposition.ImpositionHelper.UsageRows & Messages.txtJ & "_" & Strings.Left(Messages.txtArkusz, 1).ToUpper & Komplet_do_nazwy & il_fraza & ".PDF"
            End If


            If Form_Glowna.ButtonX_DwustronnyNiepelnyB.Checked = True Then
                'nazwa pliku wyjscowego (zadrukowany podklad)
                If Form_Glowna.ChB_Cyfra_DodajParzysta.Enabled = True And Form_Glowna.ChB_Cyfra_DodajParzysta.Value = True Then
                    Imposition.ImpositionHelper.ProgressMessage = nazwa_usun_all & "\" & IO.Path.GetFileNameWithoutExtension(Imposition.ImpositionHelper.OutputFileName) & "_" & Messages.txtW & Imposition.ImpositionHelper.UsageColumns & Messages.txtK & Imposition.ImpositionHelper.UsageRows & Messages.txtR & Imposition.ImpositionHelper.UsageColumns * Imposition.ImpositionHelper.UsageRows & Messages.txtDNB & "_" & Strings.Left(Messages.txtArkusz, 1).ToUpper & Komplet_do_nazwy & Messages.txtNs & ImpoLoop & il_fraza & ".PDF"
                Else
                    ' Without the even-page option only one pass runs, so the side number is
                    ' written as a fixed "1".
                    Imposition.ImpositionHelper.ProgressMessage = nazwa_usun_all & "\" & IO.Path.GetFileNameWithoutExtension(Imposition.ImpositionHelper.OutputFileName) & "_" & Messages.txtW & Imposition.ImpositionHelper.UsageColumns & Messages.txtK & Imposition.ImpositionHelper.UsageRows & Messages.txtR & Imposition.ImpositionHelper.UsageColumns * Imposition.ImpositionHelper.UsageRows & Messages.txtDNB & "_" & Strings.Left(Messages.txtArkusz, 1).ToUpper & Komplet_do_nazwy & Messages.txtNs & "1" & il_fraza & ".PDF"
                End If

            End If

            If Form_Glowna.ButtonX_DwustronnyNiepelnyC.Checked = True Then
                'nazwa pliku wyjscowego (zadrukowany podklad)
                If Form_Glowna.ChB_Cyfra_DodajParzysta.Enabled = True And Form_Glowna.ChB_Cyfra_DodajParzysta.Value = True Then
                    Imposition.ImpositionHelper.ProgressMessage = nazwa_usun_all & "\" & IO.Path.GetFileNameWithoutExtension(Imposition.ImpositionHelper.OutputFileName) & "_" & Messages.txtW & Imposition.ImpositionHelper.UsageColumns & Messages.txtK & Imposition.ImpositionHelper.UsageRows & Messages.txtR & Imposition.ImpositionHelper.UsageColumns * Imposition.ImpositionHelper.UsageRows & Messages.txtDNC & "_" & Strings.Left(Messages.txtArkusz, 1).ToUpper & Komplet_do_nazwy & Messages.txtNs & ImpoLoop & il_fraza & ".PDF"
                Else
                    Imposition.ImpositionHelper.ProgressMessage = nazwa_usun_all & "\" & IO.Path.GetFileNameWithoutExtension(Imposition.ImpositionHelper.OutputFileName) & "_" & Messages.txtW & Imposition.ImpositionHelper.UsageColumns & Messages.txtK & Imposition.ImpositionHelper.UsageRows & Messages.txtR & Imposition.ImpositionHelper.UsageColumns * Imposition.ImpositionHelper.UsageRows & Messages.txtDNC & "_" & Strings.Left(Messages.txtArkusz, 1).ToUpper & Komplet_do_nazwy & Messages.txtNs & "1" & il_fraza & ".PDF"
                End If


            End If

            ' The folder of the source output file is kept for GenerujPreviewJPG, which receives
            ' it alongside the sheet path.
            Dim tmps As String = IO.Path.GetDirectoryName(Imposition.ImpositionHelper.OutputFileName)

            Me.Refresh()


            ' The availability check is skipped when settings are loaded from file (IsLoaded).
            ' CanCreateOutputFile is called again and again until it returns True; only then is
            ' FileLocked examined.
            If SettingsExport.SettingsFileWriter.IsLoaded = False Then

                Do
                Loop Until Imposition.ImpositionHelper.CanCreateOutputFile(Imposition.ImpositionHelper.ProgressMessage)

                ' jeżeli trwa zapisywanie dysku to przerywa!
                If Imposition.ImpositionHelper.FileLocked Then

                    Dim katalog As String = IO.Path.GetDirectoryName(Imposition.ImpositionHelper.ProgressMessage)
                    ' A locked output file opens its folder and closes the form without saving
                    ' this sheet. The saved margins are restored first.
                    Process.Start(katalog, TopMost)
                    My.Settings.MarginesLewy = WidthPage
                    My.Settings.MarginesPrawy = HeightPage
                    My.Settings.MarginesGorny = Margin_LGDP
                    My.Settings.MarginesDolny = Margin_PLDP
                    Me.Close()
                    ' Leaving here skips the remaining passes and the clean-up of EPS files at the
                    ' end of the method.
                    Exit Sub
                End If
            End If


            ' definiuje obiekt PDF_Imp
            Dim PDF_Imp As New Document()

            ' generuje stronę do kórej będziemy pozycjonować inne strony
            Imposition.ImpositionHelper.CurrentPage = New Page(width, height, 0.0F)

            ' Define the document false color:
            Dim newColor As New CmykColor(0, 0, 0, 0)
            Dim RedColor As New CmykColor(0, 1, 1, 0)

            Dim kolorLiniiSrodkowych As Color = New CmykColor(0, 0, 0.3F, 0.0F)
            ' Pale centre cross-lines through the middle of the sheet, drawn only for loaded
            ' settings on digital custom paper.
            If SettingsExport.SettingsFileWriter.IsLoaded = True And Form_Glowna.SB_PZ_CyfraPapier.Value = True And Form_Glowna.RB_TrybOffsetowy.Value = False Then
                Imposition.ImpositionHelper.CurrentPage.Elements.Add(New Line(width / 2, 0.0F, width / 2, height, 0.5F, kolorLiniiSrodkowych))
                Imposition.ImpositionHelper.CurrentPage.Elements.Add(New Line(0.0F, height / 2, width, height / 2, 0.5F, kolorLiniiSrodkowych))
            End If

            ' rysuje makiete
            If Form_Glowna.RB_TrybOffsetowy.Value = True Then
                ' The mockup is drawn before the imposed pages only when the "topmost" option is
                ' off. Otherwise it is added near the end of the pass. Elements added later are
                ' drawn over earlier ones, so this order decides which is visible.
                If Form_Glowna.sb_RozmiarMakiety.Checked = True And Form_Glowna.sb_RozmiarMakiety.Enabled = True Then
                    ' jezeli jest to makieta offset (mogę ją rysować wcześniej)
                    If Form_Glowna.RB_MakietaNajwyzej.Value = False Then
                        RysujMakiete(ImpoLoop)
                    End If
                End If
            End If
            If Form_Glowna.RB_TrybOffsetowy.Value = False Then
                If Form_Glowna.SB_DodajMakieteCyfra.Value = True And Form_Glowna.SB_DodajMakieteCyfra.Enabled = True Then
                    ' jezeli jest to makieta cyfra (mogę ją rysować na końcu impozcji)
                    If Form_Glowna.RB_MakietaCyfraNajwyzej.Value = False Then
                        RysujMakiete_cyfra(ImpoLoop)

                    End If
                End If
            End If

            ' #################################################################
            ' ################# RYSOWANIE [PZ] OSI PAPIERU ####################
            ' ################ (w przypadku cyfrowym) ##########################
            ' jeżeli tryb cyfra zaznacz rysowania osie papieru !
            If Form_Glowna.RB_TrybOffsetowy.Value = False And Form_Glowna.SB_PZ_CyfraPapier.Value = True Then
                If Form_Glowna.sb_OsiePapieru.Value = True Then
                    Dim color_origin_linii As Color = New CmykColor(0, 0, 0, 0.25F)
                    If ImpoLoop = 1 Then

                        ' The paper axes are shifted from the sheet centre by the odd-side X and Y
                        ' offsets, given in mm. For example, with width 595.3 pt and an X offset
                        ' of 5 mm, the line is at 297.6 + 14.2 ≈ 311.8 pt.
                        Imposition.ImpositionHelper.CurrentPage.Elements.Add(New Line(width / 2 + Convert.ToDouble(Form_Glowna.DI_X_Nieparzysta.Value) * 2.83464, 0.0F, width / 2 + Convert.ToDouble(Form_Glowna.DI_X_Nieparzysta.Value) * 2.83464, height, 0.5F, color_origin_linii, LineStyle.Solid))
                        Imposition.ImpositionHelper.CurrentPage.Elements.Add(New Line(0.0F, height / 2 + Convert.ToDouble(Form_Glowna.DI_Y_Nieparzysta.Value) * 2.83464, width, height / 2 + Convert.ToDouble(Form_Glowna.DI_Y_Nieparzysta.Value) * 2.83464, 0.5F, color_origin_linii, LineStyle.Solid))
                    End If
                    If ImpoLoop = 2 Then

                        Imposition.ImpositionHelper.CurrentPage.Elements.Add(New Line(width / 2 + Convert.ToDouble(Form_Glowna.DI_X_Parzysta.Value) * 2.83464, 0.0F, width / 2 + Convert.ToDouble(Form_Glowna.DI_X_Parzysta.Value) * 2.83464, height, 0.5F, color_origin_linii, LineStyle.Solid))
                        Imposition.ImpositionHelper.CurrentPage.Elements.Add(New Line(0.0F, height / 2 + Convert.ToDouble(Form_Glowna.DI_Y_Parzysta.Value) * 2.83464, width, height / 2 + Convert.ToDouble(Form_Glowna.DI_Y_Parzysta.Value) * 2.83464, 0.5F, color_origin_linii, LineStyle.Solid))
                    End If

                    ' Dashed, darker lines mark the true centre, so the shifted axes above can be
                    ' compared against it.
                    Dim color_origin_linii_srodkowe As Color = New CmykColor(0, 0, 0, 0.5F)
                    ' naniesienie linii srodkowych

                    Imposition.ImpositionHelper.CurrentPage.Elements.Add(New Line(width / 2, 0.0F, width / 2, height, 0.5F, color_origin_linii_srodkowe, LineStyle.DashLarge))
                    Imposition.ImpositionHelper.CurrentPage.Elements.Add(New Line(0.0F, height / 2, width, height / 2, 0.5F, color_origin_linii_srodkowe, LineStyle.DashLarge))


                    ' Positioning marks are drawn only together with the paper axes, meaning in
                    ' digital custom-paper mode with the axes switch on.
                    RysujPozycjonowanie()

                End If

            End If

            ' rysuje linie przycięcia
            If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then
                ' Trim lines go onto the page before the imposed pages are placed, so the pages
                ' are drawn over them.
                RysujPapier()
            End If
            ' #################################################################
            ' #################################################################

            ' IMPOZYCJONOWANIE POW
            ' przechodzi do zpozycjonowania stron w arkuszu
            ' ta many indwiduala dla strony (w zależności od tego czy pionowo/poziomo)
            WykonajImpozycje_normal(ImpoLoop, Komplet)

            ' czy użytkownik przerwał procedurę ???
            If Imposition.ImpositionHelper.ShowPreview = True Then
                ' posprzątaj pamięć:
                PDF_Imp = Nothing
                ' An aborted run exits without saving this pass or closing the form; only the
                ' margins are put back.
                Imposition.ImpositionHelper.CurrentPage = Nothing
                My.Settings.MarginesLewy = WidthPage
                My.Settings.MarginesPrawy = HeightPage
                My.Settings.MarginesGorny = Margin_LGDP
                My.Settings.MarginesDolny = Margin_PLDP
                Exit Sub

            End If

            ' zdarza się tak, że mozna rysować znaczniki po obrocie

            ' dodaje BROBIEGI (OPCJONALNIE)  jeżeli zaznaczono opcje znacznika
            If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True Then

                ' jeżeli wybrano standardowe ZNACZNIKI
                If Znaczniki_Paski.sb_PaskiZewnetrzne.Value = False Then
                    ' Exactly one of the two strip styles is drawn, chosen by the external-strips
                    ' switch.
                    RysujBrodzikiDefiniowane()

                End If



                ' jeżeli wybrano ZNACZNIKI ZEWNĘTRZNE
                If Znaczniki_Paski.sb_PaskiZewnetrzne.Value = True Then

                    RysujBrodzikiZewnetrzne()

                End If

            End If


            ' pasek wycinka
            If Form_Glowna.ButtonX_ZnacznikiWycinka.Checked = True Then
                    RysujPasekPionowy(ImpoLoop)
                End If


                ' This call and RysujPasery run on every pass whatever the die-cut checkbox shows,
                ' and they precede the mark routines below.
                Oblicz_NajdluzszySpad_NajdluzszyZnacznik()


                ' dodaje PASERY w zadanej odległosci
                RysujPasery()

                ' dodaje BROBIEGI ZEWNĘTRZNE W ZADANEJ ODLEGŁOŚCI od spadów

                ' dodaje BROBIEGI (OPCJONALNIE)  jeżeli zaznaczono opcje znacznika
                If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True Then

                ' jeżeli wybrano standardowe ZNACZNIKI
                If Znaczniki_Paski.sb_PaskiZewnetrzne.Value = False Then
                    RysujBrodzikiDefiniowane()

                End If


                ' jeżeli wybrano ZNACZNIKI ZEWNĘTRZNE
                    If Znaczniki_Paski.sb_PaskiZewnetrzne.Value = True Then
                        RysujBrodzikiZewnetrzne()

                    End If

                End If

            ' rysuje krzyzyki ciecia (BRUTTO)
            If Form_Glowna.ButtonX_ZnacznikiBrutto.Checked = True Then
                ' Gross and net crop marks both receive the pass number, so each side gets its own
                ' marks.
                RysujZnacznikiBrutto(ImpoLoop)

            End If

            ' rysuje krzyzyki ciecia (NETTO)
            If Form_Glowna.ButtonX_ZnacznikiNetto.Checked = True Then
                RysujZnacznikiNetto(ImpoLoop)
            End If

            ' dodaje linie wycinki
            If Form_Glowna.ButtonX_ZnacznikiWycinka.Checked = True Then
                RysujZnacznikiWycinki(ImpoLoop)
            End If

            ' dodaje opis
            If Form_Glowna.ButtonX_ZnacznikiOpis.Checked = True Then
                ' muszę odpalic procedure PrzygotujOpis aby przygotowac zmienne i strukture dla opisu
                PrzygotujOpis(0, Komplet, ImpoLoop)

                ' PrzygotujOpis must run first to prepare the description data. CurrentPageText is
                ' then cleared before DodajOpis adds the text to the page.
                CurrentPageText = ""
                DodajOpis()
            End If


            ' rysuje znacznik Uchida (to jedyny znacznik odrzucamy w drugiej iteracji(stronie), w pozostałych przypadkach rysuję również na drugiej stronie
            If Form_Glowna.RB_TrybOffsetowy.Value = False Then
                If Form_Glowna.ButtonX_ZnacznikiWycinarek.Checked = True And ImpoLoop = 1 Then
                    ' The Uchida mark is drawn in digital mode only, and only on pass 1.
                    RysujZnacznikUchida()
                End If
            End If


            'rysuje makiete
            If Form_Glowna.RB_TrybOffsetowy.Value = True Then
                If Form_Glowna.sb_RozmiarMakiety.Checked = True And Form_Glowna.sb_RozmiarMakiety.Enabled = True Then
                    ' jezeli ustawiono mode "Makieta najwyżeJ" ZNacznik makiety jest rysowany po wszystkich 1j!)
                    If Form_Glowna.RB_MakietaNajwyzej.Value = True Then
                        ' jezeli jest to makieta offset (mogę ją rysować wcześniej)
                        RysujMakiete(ImpoLoop)
                    End If
                End If
            End If

            If Form_Glowna.RB_TrybOffsetowy.Value = False Then
                If Form_Glowna.SB_DodajMakieteCyfra.Value = True And Form_Glowna.SB_DodajMakieteCyfra.Enabled = True Then
                    ' jezeli jest to makieta cyfra (mogę ją rysować na końcu impozcji)
                    If Form_Glowna.RB_MakietaCyfraNajwyzej.Value = True Then
                        ' The "topmost" mockup is added after almost all other elements, so it is
                        ' drawn above them.
                        RysujMakiete_cyfra(ImpoLoop)
                    End If
                End If
            End If


            ' rysuje znacznik MARKI BOCZNEJ
            RysujZnacznikiMarkiBocznej(ImpoLoop)
            ' Side marks and the horizontal strip are added on every pass, whatever the options
            ' are.
            RysujPasekPoziomy(Imposition.ImpositionHelper.CurrentPage)

            ' sprawdza zajetosc strony 
            Dim specialPageSize As PageDimensions = Imposition.ImpositionHelper.CurrentPage.Dimensions

            ' Computes the minimum margin values for this side. The Min* values read in the trim
            ' box lines below come from this call.
            SettingsExport.SettingsFileWriter.ComputeMinimumMargins(ImpoLoop)

            ' dodaje trym_box (jeżeli zaznaczono tę opcję!)
            If Form_Glowna.SB_DodajTrimBox.Value = True Then

                If Form_Glowna.RB_TrybOffsetowy.Value = False And Form_Glowna.SB_PZ_CyfraPapier.Value = True Then

                    If ImpoLoop = 1 Then
                        Convert.ToSingle(Form_Glowna.DI_X_Nieparzysta.Value)

                    End If

                    If ImpoLoop = 2 Then
                        Convert.ToSingle(Form_Glowna.DI_X_Parzysta.Value)

                    End If

                End If

                Dim XX As ExtendedPageDimensions = New ExtendedPageDimensions(specialPageSize.Edge, specialPageSize.Body)
                ' Each trim box edge is the sum of a stored margin, a grip offset and a computed
                ' minimum, all in mm, converted to points. Bottom and Right are measured back from
                ' height and width. For example, a sum of 10 mm on a 595.3 pt-wide sheet puts
                ' Right at 595.3 − 28.3 = 567.0 pt.
                XX.TrimBox.Top = Convert.ToSingle((My.Settings.MarginesDolny + Imposition.ImpositionHelper.GripOffsetB + SettingsExport.SettingsFileWriter.MinRightMargin) * 2.8346456692913384)
                XX.TrimBox.Bottom = Convert.ToSingle(height - (My.Settings.MarginesGorny + Imposition.ImpositionHelper.MarginTopA + SettingsExport.SettingsFileWriter.MinFirstColumnLimit) * 2.8346456692913384)
                XX.TrimBox.Left = Convert.ToSingle((My.Settings.MarginesLewy + Imposition.ImpositionHelper.GripOffsetA + SettingsExport.SettingsFileWriter.MinLeftMargin) * 2.8346456692913384)
                XX.TrimBox.Right = Convert.ToSingle(width - (My.Settings.MarginesPrawy + Imposition.ImpositionHelper.GripOffsetA + SettingsExport.SettingsFileWriter.MinBottomLimit) * 2.8346456692913384)

                ' dodaje bleed boxa w oparciu o MediaBox ze stały margines 1 pt
                XX.BleedBox.Width = (XX.MediaBox.Width + 2)
                ' Width and height grow by 2 pt, matching the 1 pt added on each side by the Left,
                ' Top, Right and Bottom lines.
                XX.BleedBox.Height = (XX.MediaBox.Height + 2)
                XX.BleedBox.Left = (XX.MediaBox.Left - 1)
                XX.BleedBox.Top = (XX.MediaBox.Top - 1)
                XX.BleedBox.Right = (XX.MediaBox.Right + 1)
                XX.BleedBox.Bottom = (XX.MediaBox.Bottom + 1)

                ' dopisuje nowe dimensje do strony
                Imposition.ImpositionHelper.CurrentPage.Dimensions = XX

            End If
            'Add Page to Document.Pages collection:
            PDF_Imp.Pages.Add(Imposition.ImpositionHelper.CurrentPage)
            ' Producer and Creator always come from settings. Title, author, subject and keywords
            ' use the Form_Opcje fields when they are filled in and otherwise fall back to the
            ' output file name.
            PDF_Imp.Producer = My.Settings.docProducer
            PDF_Imp.Creator = My.Settings.docCreator

            'Sprawdzam poprawność TXTBox-a
            If Form_Opcje.TextBoxX_Tytul.Text <> "" Then
                PDF_Imp.Title = Form_Opcje.TextBoxX_Tytul.Text
            Else
                PDF_Imp.Title = IO.Path.GetFileName(Imposition.ImpositionHelper.ProgressMessage)
            End If

            'Sprawdzam poprawność TXTBox-a
            If Form_Opcje.TextBoxX_Autor.Text <> "" Then
                PDF_Imp.Author = Form_Opcje.TextBoxX_Autor.Text

            Else
                PDF_Imp.Author = IO.Path.GetFileName(Imposition.ImpositionHelper.ProgressMessage)
            End If

            If Form_Opcje.TextBoxX_Temat.Text <> "" Then
                PDF_Imp.Subject = Form_Opcje.TextBoxX_Temat.Text
            Else
                PDF_Imp.Subject = IO.Path.GetFileName(Imposition.ImpositionHelper.ProgressMessage)
            End If


            'Sprawdzam poprawność TXTBox-a
            If Form_Opcje.TextBoxX_Keywords.Text <> "" Then
                PDF_Imp.Keywords = Form_Opcje.TextBoxX_Keywords.Text
            Else
                PDF_Imp.Keywords = IO.Path.GetFileName(Imposition.ImpositionHelper.ProgressMessage)
            End If

            ' jeżeli odbywa się Impozycjowanie B2 na PERFECTOR to ostatni obrócony zapisutje w pliku (bez informacji Dla drukarza)
            If Form_Glowna.SB_Perfector.Value = True And ImpoLoop = 2 Then

                Try
                    ' On a Perfector job, pass 2 saves the sheet and then rotates it by 180
                    ' degrees. The summary page for the printer is never added on this path.
                    PDF_Imp.Draw(Imposition.ImpositionHelper.ProgressMessage)
                Catch ex As Exception
                    ' A failed save leaves the method, so later sides and closing the form are
                    ' skipped; the saved margins are restored first.
                    SettingsExport.SettingsFileWriter.ShowMessageDialog(Messages.txtNie_mozna_poprawnie_zapisac_pliku & vbCrLf & vbCrLf & Imposition.ImpositionHelper.ProgressMessage & ": " & Messages.txtNie_mozna_poprawnie_zapisac_pliku_b & ": " & Komplet & ": " & Messages.txtNie_mozna_poprawnie_zapisac_pliku_c & vbNewLine & vbNewLine & Messages.txtNie_mozna_poprawnie_zapisac_pliku_d & vbNewLine & vbNewLine & Messages.txtOstrzezenieWakat, Messages.txtKomunikat, "Error", "", "", "!"c)
                    My.Settings.MarginesLewy = WidthPage
                    My.Settings.MarginesPrawy = HeightPage
                    My.Settings.MarginesGorny = Margin_LGDP
                    My.Settings.MarginesDolny = Margin_PLDP
                    Exit Sub
                End Try



                ' Obracam plik o 180 stopni (dla perfectora)
                Obroc_strone_o_180_stopni(Imposition.ImpositionHelper.ProgressMessage, width, height)

                ' After the rotation, ProgressMessage gets the _ST2 suffix. The preview and the
                ' cached name below refer to that path.
                Imposition.ImpositionHelper.ProgressMessage = IO.Path.GetDirectoryName(Imposition.ImpositionHelper.ProgressMessage) & "\" & System.IO.Path.GetFileNameWithoutExtension(Imposition.ImpositionHelper.ProgressMessage) & "_ST2.PDF"


                ' generuje preview JPG / 
                If SettingsExport.SettingsFileWriter.IsLoaded = False Then
                    If Form_Glowna.ChB_GenerujPrevJpg.Value = True Then

                        GenerujPreviewJPG(Imposition.ImpositionHelper.ProgressMessage, tmps)

                    End If

                End If


                ' dodano aby wyłapać stronę dla Perfectora
                Imposition.ImpositionHelper.CutColumnCount = Imposition.ImpositionHelper.CutColumnCount + 1
                ' The counter is increased before use, so entries start at index 1. For example, a
                ' count of 0 stores this path at index 1.
                Imposition.ImpositionHelper.ButtonNameCache(Imposition.ImpositionHelper.CutColumnCount) = Imposition.ImpositionHelper.ProgressMessage

            Else
                Try
                    PDF_Imp.Draw(Imposition.ImpositionHelper.ProgressMessage)

                    ' generuje preview JPG / 12.04.2013
                    If SettingsExport.SettingsFileWriter.IsLoaded = False Then
                        If Form_Glowna.ChB_GenerujPrevJpg.Value = True Then
                            GenerujPreviewJPG(Imposition.ImpositionHelper.ProgressMessage, tmps)
                        End If
                    End If

                    If ImpoLoop = 1 Then
                        If SettingsExport.SettingsFileWriter.IsLoaded = False Then
                            If Form_Glowna.RB_TrybOffsetowy.Value = False Then
                                If Form_Glowna.sb_DodajSummary.Enabled = True Then
                                    ' The summary sheet is added only on pass 1, for settings that
                                    ' are not loaded from file, in digital mode, with the summary
                                    ' switch enabled and on, and with GridRows greater than 0.
                                    If Form_Glowna.sb_DodajSummary.Value = True And SettingsExport.SettingsFileWriter.GridRows > 0 Then


                                        Dim Arkusz_1 As Merger.ImportedPageArea = Nothing
                                        ' The summary file is read from where GenerujSkladke_Podsumowanie wrote it and stretched to
                                        ' the full sheet size on top of the page that was already
                                        ' saved. The same document is then drawn again to
                                        ' CurrentTemplateName. If IDS.PDF cannot be read, the
                                        ' Catch below shows the save error and leaves the method,
                                        ' although the sheet file already exists.
                                        Arkusz_1 = New Merger.ImportedPageArea(IO.Path.GetDirectoryName(Imposition.ImpositionHelper.CurrentTemplateName) & Resources2.StringTable.LookupText(118504), 1, 0.0F, 0.0F, 1.0F)
                                        Arkusz_1.Width = width
                                        Arkusz_1.Height = height
                                        Imposition.ImpositionHelper.CurrentPage.Elements.Add(Arkusz_1)
                                        'Zapisuje dodatkowy arkusz summary (informację dla drukarze)
                                        PDF_Imp.Draw(Imposition.ImpositionHelper.CurrentTemplateName)

                                        ' Usuwam plik
                                        If File.Exists(IO.Path.GetDirectoryName(Imposition.ImpositionHelper.CurrentTemplateName) & Resources2.StringTable.LookupText(118504)) Then
                                            ' The temporary summary file is deleted once it has
                                            ' been merged, so the next set cannot reuse it.
                                            File.Delete(IO.Path.GetDirectoryName(Imposition.ImpositionHelper.CurrentTemplateName) & Resources2.StringTable.LookupText(118504))
                                        End If

                                        ' The summary file is stored at CutColumnCount + 1. This
                                        ' is the same index that the increment below gives this
                                        ' sheet, so the two entries line up.
                                        Imposition.ImpositionHelper.natemat(Imposition.ImpositionHelper.CutColumnCount + 1) = Imposition.ImpositionHelper.CurrentTemplateName

                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' koniec dodatku dla ID-s


                Catch ex As Exception
                    SettingsExport.SettingsFileWriter.ShowMessageDialog(Messages.txtNie_mozna_poprawnie_zapisac_pliku & vbCrLf & vbCrLf & Imposition.ImpositionHelper.ProgressMessage & ": " & Messages.txtNie_mozna_poprawnie_zapisac_pliku_b & ": " & Komplet & ": " & Messages.txtNie_mozna_poprawnie_zapisac_pliku_c & vbNewLine & vbNewLine & Messages.txtNie_mozna_poprawnie_zapisac_pliku_d & vbNewLine & vbNewLine & Messages.txtOstrzezenieWakat, Messages.txtKomunikat, "Error", "", "", "!"c)
                    My.Settings.MarginesLewy = WidthPage
                    My.Settings.MarginesPrawy = HeightPage
                    My.Settings.MarginesGorny = Margin_LGDP
                    My.Settings.MarginesDolny = Margin_PLDP
                    Exit Sub
                End Try

                ' Loaded settings skip the name cache, so CutColumnCount counts only interactively
                ' produced sheets.
                If SettingsExport.SettingsFileWriter.IsLoaded = False Then
                    Imposition.ImpositionHelper.CutColumnCount = Imposition.ImpositionHelper.CutColumnCount + 1
                    Imposition.ImpositionHelper.ButtonNameCache(Imposition.ImpositionHelper.CutColumnCount) = Imposition.ImpositionHelper.ProgressMessage
                End If

            End If

            ' doręczna korekta rozmiaru
            If Form_Glowna.SB_KorektaRozmiaru.Value = True Then
                If Form_Glowna.RB_TrybOffsetowy.Value = False Then
                    ' The size correction is applied to the saved file at ProgressMessage, after
                    ' it has been written, and only in digital mode.
                    KorygujROzmiarWDrukuCyfrowym(Imposition.ImpositionHelper.ProgressMessage)
                End If
            End If



            ' zwiększam represent licznik
            ImpoLoop = ImpoLoop + 1

        End While


        ' po generacji przywracam orginalne wartosci oraz margines:
        My.Settings.MarginesLewy = WidthPage
        ' Runs after the last pass; the margins saved at the start are written back.
        My.Settings.MarginesPrawy = HeightPage
        My.Settings.MarginesGorny = Margin_LGDP
        My.Settings.MarginesDolny = Margin_PLDP

        ' usuwam pliki z analizy EPS po Impozycjonowaniu
        Try
            ' All .eps files in the temporary folder are deleted. A missing folder is only logged
            ' to the console; any other IO error is not caught here.
            For Each fileP As String In System.IO.Directory.GetFiles(SettingsExport.SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(55724), "*.eps")
                File.Delete(fileP)
            Next
        Catch ex As System.IO.DirectoryNotFoundException
            Console.WriteLine(ex.Message)
        End Try

        ' The form closes only after all passes have been saved.
        Me.Close()

    End Sub

#End Region



End Class
End Namespace
