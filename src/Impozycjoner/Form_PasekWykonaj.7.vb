Imports System.Runtime.InteropServices.Marshal
Imports System.IO
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.SuperGrid
Imports System.Math
Imports O2S.Components.PDFRender4NET
Imports ceTe.DynamicPDF
Imports Imposition
Imports SettingsExport
Imports LabelGridLayout
Imports Resources2

Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the preview sheets for the wizard: one PDF page per pass, one pass normally and two
    ''' for the DP modes or when the even side is added in digital mode. It changes the My.Settings
    ''' margins while running and restores them after a full run or a stop at the imposition step. On success it deletes the
    ''' temporary digital files and closes the form.
    ''' </summary>
    Public Sub GenerujSkladke_KreatorPreview()

        '18.08.2016
        Cursor.Current = Cursors.WaitCursor
        ' Spot colours are switched off so the preview is drawn with the plain CMYK colours set up
        ' below.
        ImpositionHelper.UseSpotColors = False 'Zabezepczenie żeby nie podmieniało
        ' The loop overwrites the four My.Settings margins, so the user's values are kept here.
        ' They are restored at the start of every pass and after the loop.
        Dim a_backup As Single = My.Settings.MarginesLewy
        Dim b_backup As Single = My.Settings.MarginesPrawy
        Dim c_backup As Single = My.Settings.MarginesGorny
        Dim d_backup As Single = My.Settings.MarginesDolny

        ' Cleared so that the check after the imposition step reflects only this run.
        ImpositionHelper.ShowPreview = False


        Me.Refresh()


        '03.07.2016
        'Generowanie skladek multiup
        CurrentPage = 0
        Dim ilosc_multiup3 As Integer = 0
        Dim iii As Integer = 1

        '26.10.2016
        'Ustawienie maksymalnej ilosci przebiegow tworzenia pdf'a
        'Jezeli wspolpraca z programami DP to maksimum 2
        SettingsFileWriter.GridRows = 1

        '29.04.2016
        'jezeli ustawiamy ow DP to maksymalnie tworzymy dwa pliki pdf
        If GridLabelModule.ShowSideBorders = True Or GridLabelModule.ExtraLayerEnabledB = True Then ilosc_multiup3 = 2 : GoTo start_paczki_kreator
        ' Jezeli zaznaczona opcja dodaj druga strone w druku cyfrowym rob przebieg drugi
        If Form_Glowna.ChB_Cyfra_DodajParzysta.Enabled = True And Form_Glowna.ChB_Cyfra_DodajParzysta.Value = True Then ilosc_multiup3 = 2 : GoTo start_paczki_kreator

        'W takim trybie z nie zaznaczona zadna opcja tworzymy jeden plik
        ilosc_multiup3 = 1


start_paczki_kreator:

        ' ilosc_multiup3 is always 1 or 2 here, so iii is 1 or 2.
        For iii = 1 To ilosc_multiup3

            'korekta 9
            'tworzenie plików pdf
            'zerowanie marginesow
            My.Settings.MarginesLewy = a_backup
            ' Resetting each pass matters because the sheet branch below adds to MarginesLewy and
            ' MarginesGorny. Without the reset, pass 2 would add its correction on top of pass
            ' 1's.
            My.Settings.MarginesPrawy = b_backup
            My.Settings.MarginesGorny = c_backup
            My.Settings.MarginesDolny = d_backup


            'Dodajemy pojedyńczy sztych
            '08.03.2017
            _copyCountFirst += 1

            '01.08.2016
            'Jezeli włączona jest pokazuj arkusz i nie jest włączony tryb makiet bez arkusza to ustawiamy marginesy na 0

            'Marginesu musza byc na zero bo to nalezy zmienic rozmiar pliku PDF a nie odgornac z niego odpowienie wartosci pomniejszajac strona PDF
            'jak jest na zero to nie obcina tylko dodaje
            'to jest zwykła dodadk pusto przestrzeniu na około a rozmiar strony 

            If Form_Glowna.RB_TrybOffsetowy.Value = True Then
                If Form_Glowna.sb_PokazujArkusz.Value = False Then
                    ' Offset mode without the sheet: the page is exactly the imposition area, so
                    ' all margins and corrections are zero and nothing is added around it.
                    SettingsFileWriter.SheetWidth = ImpositionHelper.MarginTopB
                    SettingsFileWriter.SheetHeight = ImpositionHelper.MarginBottomA

                    My.Settings.MarginesLewy = 0 '21.05.2014
                    My.Settings.MarginesPrawy = 0 '21.05.2014
                    My.Settings.MarginesDolny = 0 '21.05.2014
                    My.Settings.MarginesGorny = 0

                    ' Zeroed so no offset from an earlier run is left over for later drawing.
                    korektaH_prev_plyta = 0
                    korektaV_prev_plyta = 0
                End If

                If Form_Glowna.sb_PokazujArkusz.Value = True Then

                    'makieta rozmiar plyty poprzedzony z zakladki pasek wykonannie tuz przed rysowaniem makiety
                    'wiec rozmir plyty musi byc rozmrem makiety
                    'a nie całego tła
                    If Form_Glowna.sb_RozmiarMakiety.Checked = False Then
                        ' SheetWidth is the page width and SheetHeight the height, as passed to the
                        ' Page constructor below. Here the page takes the plate size.
                        SettingsFileWriter.SheetWidth = CSng(Form_Glowna.NUD_RPlyty_Szer_I.Value)
                        SettingsFileWriter.SheetHeight = CSng(Form_Glowna.NUD_RPlyty_Wys_I.Value)
                    End If

                    If Form_Glowna.sb_RozmiarMakiety.Checked = True Then
                        ' With the mock-up size option on, the page takes the final mock-up size
                        ' instead of the plate.
                        SettingsFileWriter.SheetWidth = Form_Glowna.Final_HPZ
                        SettingsFileWriter.SheetHeight = Form_Glowna.Final_VPZ
                    End If


                    ' The horizontal correction is half the free width, which centres the
                    ' imposition. For example, a plate of 1030 mm, an imposition of 1000 mm and
                    ' side margins of 5+5 give (1030-1000-10)/2 = 10 mm per side. The vertical
                    ' correction is the whole free height and goes to the top margin, which pushes
                    ' the imposition down.
                    korektaH_prev_plyta = (SettingsFileWriter.SheetWidth - ImpositionHelper.MarginTopB - My.Settings.MarginesPrawy - My.Settings.MarginesLewy) / 2
                    korektaV_prev_plyta = SettingsFileWriter.SheetHeight - ImpositionHelper.MarginBottomA - My.Settings.MarginesGorny - My.Settings.MarginesDolny

                    '10.08.2016
                    'Jeżeli to my robimy pole zadruku dodajemy zapas na gorze
                    If Form_Glowna.sb_PoleZadruku.Checked = True Then
                        ' The print-area option reserves the bottom margin once more, and a second
                        ' time below when marks are included in the print area.
                        korektaV_prev_plyta -= CSng(Form_Glowna.NUD_MarginesDolny_I.Value)
                    End If

                    'jeżeli w pl zadruku uwzgled znaczniki to dodajemy jeszcze jeden zapas artykuł
                    If Form_Glowna.sb_PoleZadruku.Checked = True And Form_Glowna.sb_PoleZadruku_ZMB.Value = True Then korektaV_prev_plyta -= CSng(Form_Glowna.NUD_MarginesDolny_I.Value)

                    My.Settings.MarginesLewy = My.Settings.MarginesLewy + korektaH_prev_plyta
                    ' Must follow the line above: the right margin copies the already corrected
                    ' left margin so both sides stay equal.
                    My.Settings.MarginesPrawy = My.Settings.MarginesLewy
                    My.Settings.MarginesGorny = My.Settings.MarginesGorny + korektaV_prev_plyta
                End If

            End If

            '2014.08.08
            If Form_Glowna.RB_TrybOffsetowy.Value = False Then
                'SB_PZ_CyfraPapier
                If Form_Glowna.SB_PZ_CyfraPapier.Value = False Then

                    ' Digital mode without a paper size: the page is the imposition area plus the
                    ' current margins.
                    SettingsFileWriter.SheetWidth = ImpositionHelper.MarginTopB + My.Settings.MarginesPrawy + My.Settings.MarginesLewy
                    SettingsFileWriter.SheetHeight = ImpositionHelper.MarginBottomA + My.Settings.MarginesDolny + My.Settings.MarginesGorny

                End If

                If Form_Glowna.SB_PZ_CyfraPapier.Value = True Then

                    ' Digital mode with a paper size: the page is the paper and the margins come
                    ' from the per-pass values below.
                    SettingsFileWriter.SheetWidth = CSng(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value)
                    SettingsFileWriter.SheetHeight = CSng(Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value)

                End If

                'Zapisywanie i przywracania marginesow dla przypadku gdy aktywna opcja znaczniki papieru
                'Oraz gdy generujemy dwa przybiegi i wlaczona druga strona
                'Przywracamy je dla pliku 1 i 2
                '-------------------------------------------------------------------------
                If iii = 1 And Form_Glowna.SB_PZ_CyfraPapier.Value = True Then
                    ' Pass 1 and pass 2 each use their own stored set of margins, so the front and
                    ' back sheets can differ.
                    My.Settings.MarginesLewy = SettingsFileWriter.OddPageLeftMargin
                    My.Settings.MarginesPrawy = SettingsFileWriter.OddPageRightMargin
                    My.Settings.MarginesGorny = SettingsFileWriter.OddPageTopMargin
                    My.Settings.MarginesDolny = SettingsFileWriter.OddPageBottomMargin
                End If

                If iii = 2 And Form_Glowna.SB_PZ_CyfraPapier.Value = True Then
                    My.Settings.MarginesPrawy = SettingsFileWriter.EvenPageRightMargin
                    My.Settings.MarginesLewy = SettingsFileWriter.EvenPageLeftMargin
                    My.Settings.MarginesGorny = SettingsFileWriter.EvenPageTopMargin
                    My.Settings.MarginesDolny = SettingsFileWriter.EvenPageBottomMargin
                End If
            End If

            ' Millimetres to PDF points (72/25.4). For example, 210 mm gives 595.28 pt.
            Const mm2pt As Double = 2.8346456692913384

            '26.10.2016
            'inicjalizjacja poczatkoya zmiennych x y w pdf..
            'wykorzytstywane gdy dwa przebiegi podzial na dwie osobne kartki
            Dim x As Single = CSng(SettingsFileWriter.SheetWidth * mm2pt)
            ' x and y are computed from the thresholds only, so margin changes below do not alter
            ' the page size.
            Dim y As Single = CSng(SettingsFileWriter.SheetHeight * mm2pt)


            '23.05.2016
            If iii = 1 And Form_Glowna.RB_TrybOffsetowy.Value = False And Form_Glowna.SB_PZ_CyfraPapier.Value = True Then

                My.Settings.MarginesPrawy = SettingsFileWriter.OddPageRightMargin
                My.Settings.MarginesLewy = SettingsFileWriter.OddPageLeftMargin
                My.Settings.MarginesGorny = SettingsFileWriter.OddPageTopMargin
                My.Settings.MarginesDolny = SettingsFileWriter.OddPageBottomMargin
            End If
            If iii = 2 And Form_Glowna.RB_TrybOffsetowy.Value = False And Form_Glowna.SB_PZ_CyfraPapier.Value = True Then

                My.Settings.MarginesPrawy = SettingsFileWriter.EvenPageRightMargin
                My.Settings.MarginesLewy = SettingsFileWriter.EvenPageLeftMargin
                My.Settings.MarginesGorny = SettingsFileWriter.EvenPageTopMargin
                My.Settings.MarginesDolny = SettingsFileWriter.EvenPageBottomMargin

            End If

            '02.04.2017
            'Tentatywny opis do wersji Save jako
            'Generuje plik tymczasowy z PDF opisem
            'Opis uzupelniany jest danymi dla kazdego nastepnego pliku

            '04.04.2017
            'Dorabianie opisu gdy aktywna wersja SHOW POD PASKIEM
            Dim dodaj_fraza As String = ""
            'Dodajemu fraze opis gdy to konieczne
            '13.09.2017
            '------------------------------------------------------------------------------
            If Form_Opcje.SB_fraza.Value = True Then
                dodaj_fraza = " - " + Messages.txtFraza_impozycja
            Else
                dodaj_fraza = ""
            End If

            If GridLabelModule.ShowSideBorders = True Then
                ImpositionHelper.ProgressMessage = Path.GetDirectoryName(ImpositionHelper.OutputFileName) + "\" + Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) + " - " + Messages.txtKreator.ToUpper + " - " + Messages.txtDPB + " - " + Messages.txtS.ToLower + CStr(iii) + dodaj_fraza + ".txt"
            End If

            If GridLabelModule.ExtraLayerEnabledB = True Then
                ImpositionHelper.ProgressMessage = Path.GetDirectoryName(ImpositionHelper.OutputFileName) + "\" + Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) + " - " + Messages.txtKreator.ToUpper + " - " + Messages.txtDPC + " - " + Messages.txtS.ToLower + CStr(iii) + dodaj_fraza + ".txt"
            End If

            If GridLabelModule.HasBottomBorder = True Then
                ImpositionHelper.ProgressMessage = Path.GetDirectoryName(ImpositionHelper.OutputFileName) + "\" + Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) + " - " + Messages.txtKreator.ToUpper + " - " + Messages.txtJ + dodaj_fraza + ".txt"
            End If

            If GridLabelModule.IsEnabledByDefault = True Then
                'rob DP_OW tylko dla miejsca z cyfra jak DP_cyfra
                If Form_Glowna.ChB_Cyfra_DodajParzysta.Enabled = True And Form_Glowna.ChB_Cyfra_DodajParzysta.Value = True Then
                    ImpositionHelper.ProgressMessage = Path.GetDirectoryName(ImpositionHelper.OutputFileName) + "\" + Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) + " - " + Messages.txtKreator.ToUpper + " - " + Messages.txtDNB + " - " + Messages.txtNs + CStr(iii) + dodaj_fraza + ".txt"
                Else
                    ImpositionHelper.ProgressMessage = Path.GetDirectoryName(ImpositionHelper.OutputFileName) + "\" + Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) + " - " + Messages.txtKreator.ToUpper + " - " + Messages.txtDNB + " - " + Messages.txtNs + StringTable.LookupText(118354) + dodaj_fraza + ".txt"
                End If
            End If

            If GridLabelModule.ShowRowBorders = True Then
                If Form_Glowna.ChB_Cyfra_DodajParzysta.Enabled = True And Form_Glowna.ChB_Cyfra_DodajParzysta.Value = True Then
                    ImpositionHelper.ProgressMessage = Path.GetDirectoryName(ImpositionHelper.OutputFileName) + "\" + Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) + " - " + Messages.txtKreator.ToUpper + " - " + Messages.txtDNC + " - " + Messages.txtNs + CStr(iii) + dodaj_fraza + ".txt"
                Else
                    ImpositionHelper.ProgressMessage = Path.GetDirectoryName(ImpositionHelper.OutputFileName) + "\" + Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) + " - " + Messages.txtKreator.ToUpper + " - " + Messages.txtDNC + " - " + Messages.txtNs + StringTable.LookupText(118354) + dodaj_fraza + ".txt"
                End If
            End If

            '13.09.2017
            '-----------------------------------------------------
            Form_Glowna.aktualny_preview = SettingsFileWriter.BasePath + "\preview_sklejka" + CStr(iii) + ".pdf"

            'Ustawiamy ja w zalezosci od tego jaki rodzaj pdfu nas akutalnie interesuje Form_Glowna.aktualny_preview
            ImpositionHelper.ProgressMessage = Form_Glowna.aktualny_preview


            'PdfDocument Initialise
            Dim document As ceTe.DynamicPDF.Document = New ceTe.DynamicPDF.Document()

            ' A new page, width x by height y in points with zero page margin, is created for
            ' every pass. The drawing routines add their elements to it through
            ' ImpositionHelper.CurrentPage.
            ImpositionHelper.CurrentPage = New ceTe.DynamicPDF.Page(x, y, 0)

            ' CMYK components range from 0 to 1.
            Dim cmykWhite As New CmykColor(0.0!, 0.0!, 0.0!, 0.0!)
            Dim cmykMagenta As New CmykColor(0.0!, 1.0!, 1.0!, 0.0!)
            Dim cmykYellow As New CmykColor(0.0!, 0.0!, 0.3!, 0.0!)
            Dim cmykC As New CmykColor(0.73!, 0.0!, 0.24!, 0.0!)
            Dim cmykC2 As New CmykColor(0.73!, 0.0!, 0.24!, 0.1!)
            Dim cmykC3 As New CmykColor(0.0!, 0.0!, 0.05!, 0.0!)
            Dim cmykC4 As New CmykColor(0.0!, 0.0!, 0.05!, 0.07!)

            ' Sizes of the imposed items must be known before any mock-up or imposition is drawn.
            ObliczRozmiaryUzytkow_Kreator()

            '30.08.2017
            'Makieta rysowana pod spodem gdy nie jest ustawiona najwyżej
            If Form_Glowna.RB_TrybOffsetowy.Value = True Then
                If Form_Glowna.sb_RozmiarMakiety.Checked = True Then
                    ' Elements are painted in the order they are added. The mock-up is drawn here,
                    ' underneath everything, only when it is not set to be on top; otherwise it is
                    ' drawn near the end.
                    If Form_Glowna.RB_MakietaNajwyzej.Value = False Then RysujMakiete(iii)
                End If
            End If

            If Form_Glowna.RB_TrybOffsetowy.Value = False Then
                If Form_Glowna.SB_DodajMakieteCyfra.Value = True Then
                    If Form_Glowna.RB_MakietaCyfraNajwyzej.Value = False Then RysujMakiete_cyfra(iii)
                End If
            End If


            'Wlączona tylko pokazuj arkusz 
            '--------------------------------------------------------------------------------
            If Form_Glowna.RB_TrybOffsetowy.Value = True And Form_Glowna.sb_PokazujArkusz.Value = True AndAlso Form_Glowna.sb_RozmiarMakiety.Checked = False Then

                ' The page origin is the top-left corner, so the plate rectangle starts at 0,0.
                ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(0F, 0F, CSng(Form_Glowna.NUD_RPlyty_Szer_I.Value * mm2pt), CSng(Form_Glowna.NUD_RPlyty_Wys_I.Value * mm2pt), 0.0F, cmykC))

                ' The paper is centred horizontally. Its top is at plate height - paper height -
                ' bottom margin + grippers. For example, a plate 800 mm high, paper 700 mm, margin
                ' 10 and grippers 5 give a top of 95 mm.
                ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(CSng((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2 * mm2pt), CSng(((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value) + Form_Glowna.NUD_Lapki_I.Value) * mm2pt), CSng(Form_Glowna.NUD_RPapieru_Szer_I.Value * mm2pt), CSng(Form_Glowna.NUD_RPapieru_Wys_I.Value * mm2pt), 0.0F, cmykC3))

                If Form_Glowna.NUD_Lapki_I.Value > 0 Then
                    ' The grippers terms cancel, so the gripper strip always starts at plate
                    ' height minus the bottom margin.
                    ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(CSng((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2 * mm2pt), CSng(((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_Lapki_I.Value) - Form_Glowna.NUD_MarginesDolny_I.Value + Form_Glowna.NUD_Lapki_I.Value) * mm2pt), CSng(Form_Glowna.NUD_RPapieru_Szer_I.Value * mm2pt), CSng(Form_Glowna.NUD_Lapki_I.Value * mm2pt), 0.0F, cmykC4))
                End If

                If Form_Glowna.NUD_Lapki_I.Value > 0 Then
                    ' The literal multiplier is the same value as mm2pt.
                    ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Label(CStr(Form_Glowna.NUD_Lapki_I.Value) & StringTable.LookupText(10640), CSng(((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2) * 2.834645669291338), CSng(((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_Lapki_I.Value) - Form_Glowna.NUD_MarginesDolny_I.Value + Form_Glowna.NUD_Lapki_I.Value) * mm2pt), CSng(Form_Glowna.NUD_RPapieru_Szer_I.Value * mm2pt), CSng(Form_Glowna.NUD_Lapki_I.Value * mm2pt), MyFontBold, 14, ceTe.DynamicPDF.TextAlign.Center, cmykC3))
                End If

                'linia srodkowa na makiecie
                ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(CSng((Form_Glowna.NUD_RPlyty_Szer_I.Value / 2) * mm2pt), CSng(((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value) + Form_Glowna.NUD_Lapki_I.Value) * mm2pt), CSng((Form_Glowna.NUD_RPlyty_Szer_I.Value / 2) * mm2pt), CSng(((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value) + Form_Glowna.NUD_Lapki_I.Value) * mm2pt), 0.5, cmykYellow))
                ' A horizontal centre line across the paper at half its height; the line above is
                ' the vertical centre line of the plate.
                ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(CSng(((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2) * mm2pt), CSng(((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value + Form_Glowna.NUD_Lapki_I.Value) + Form_Glowna.NUD_RPapieru_Wys_I.Value / 2) * mm2pt), CSng((((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2) + Form_Glowna.NUD_RPapieru_Szer_I.Value) * mm2pt), CSng(((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value + Form_Glowna.NUD_Lapki_I.Value) + Form_Glowna.NUD_RPapieru_Wys_I.Value / 2) * mm2pt), 0.5, cmykYellow))

                'Dolne marginesy z podpisami
                '-----------------------------------------------------------------------------
                If Form_Glowna.NUD_MarginesDolny_I.Value > 0 Then
                    ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(CSng(0 * mm2pt), CSng((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value) * mm2pt), CSng((Form_Glowna.NUD_RPlyty_Szer_I.Value) * mm2pt), CSng((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value) * mm2pt), 0.5, cmykC2))
                End If

                If Form_Glowna.NUD_MarginesDolny_I.Value > 0 Then
                    ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Label(CStr(Form_Glowna.NUD_MarginesDolny_I.Value) & StringTable.LookupText(10640), CSng(0 * mm2pt), CSng(((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value)) * mm2pt), CSng(Form_Glowna.NUD_RPapieru_Szer_I.Value * mm2pt), CSng(Form_Glowna.NUD_RPlyty_Szer_I.Value * mm2pt), MyFontBold, 14, ceTe.DynamicPDF.TextAlign.Center, cmykC2))
                End If

                'Pasek ciecia
                '------------------------------------------------------------------------------
                ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(CSng(korektaH_prev_plyta * 2.83464), CSng(korektaV_prev_plyta * 2.83464), CSng(Form_Glowna.Final_HPZ * 2.83464), CSng(Form_Glowna.Final_VPZ * 2.83464), cmykMagenta, 1.41732, ceTe.DynamicPDF.LineStyle.Solid))

            End If


            'Rysowanie osi
            '---------------------------------------------------------------
            RysowanieOsiPrzesuniecia(x, y, iii)

            'MARGESY
            'Rysujemy w tym miejscu margcesy zeby nie za nie nie wchodzily makiety
            '----------------------------------------------------------------------
            If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then
                ' Paper and margins are drawn before the imposition so that the imposed pages are
                ' painted over them.
                RysujPapier()
            End If


            '14.12.2016
            'Dodajemy impozycje - rysujemy w oknach
            '------------------------------------------------------------------------------
            WykonajImpozycje_Kreator(iii)

            'Jeżeli program ma sie wylaczyc z powodow przekroczenia stron dla Multiup
            'Plik przesylamy bez wstawiania grafiki
            '18.08.2016
            If ImpositionHelper.ShowPreview = True Then

                'Plik nie zostnie wysłanay pamietajmy
                '26.10.2016
                '-----------------------------------------------------------------------------
                My.Settings.MarginesLewy = a_backup
                My.Settings.MarginesPrawy = b_backup
                My.Settings.MarginesGorny = c_backup
                My.Settings.MarginesDolny = d_backup
                document = Nothing
                ImpositionHelper.CurrentPage = Nothing
                Exit Sub

            End If

            'ZNACZNIKI
            '--------------------------------------------------------------
            'Rysujemy paski z ID
            'DOdane 04.03.2016
            If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True Then

                If Znaczniki_Paski.sb_PaskiZewnetrzne.Value = False Then

                    RysujBrodzikiDefiniowane()

                End If

                If Znaczniki_Paski.sb_PaskiZewnetrzne.Value = True Then

                    RysujBrodzikiZewnetrzne()
                End If

            End If

            'Pasek wycięcia
            'DOdane 04.03.2016
            If Form_Glowna.ButtonX_ZnacznikiWycinka.Checked = True Then

                '22.01.2017
                'dodanie parametru numeru iteracji do RysujPasekPionowy()
                RysujPasekPionowy(iii)

            End If

            Oblicz_NajdluzszySpad_NajdluzszyZnacznik()

            'pokazuj arkusz
            RysujPasery()

            '19.04.2017
            'Rusujemy znacznik wycinki ostatni
            If Form_Glowna.ButtonX_ZnacznikiWycinka.Checked = True Then
                ' Cut marks are added after the strips and registration marks so they lie on top.
                RysujZnacznikiWycinki(iii)
            End If

            'ZNACZNIKI

            '24.02.2016
            If Form_Glowna.ButtonX_ZnacznikiOpis.Checked = True Then
                PrzygotujOpis(0, ImpositionHelper.ActiveSheetColumn, iii)
                ' Cleared between preparing the description and adding it.
                CurrentPageText = ""
                DodajOpis()
            End If

            'dodajemy grafike przy właczonej makiecie ostatnią
            '------------------------------------------------------------------
            If Form_Glowna.RB_TrybOffsetowy.Value = True Then
                If Form_Glowna.sb_RozmiarMakiety.Checked = True Then
                    ' Mock-up set to be on top is drawn here, over the imposition and marks.
                    If Form_Glowna.RB_MakietaNajwyzej.Value = True Then RysujMakiete(iii)
                End If
            End If

            'tylko dla opcji cyfra
            If Form_Glowna.RB_TrybOffsetowy.Value = False Then
                If Form_Glowna.SB_DodajMakieteCyfra.Value = True Then
                    If Form_Glowna.RB_MakietaCyfraNajwyzej.Value = True Then RysujMakiete_cyfra(iii)
                End If
            End If

            'Rysowanie i opis znacznika MARK boczny
            RysujZnacznikiMarkiBocznej(iii)

            'Jezli ststus pokazuj arkusz wlaczony to rysujemy paski skrajne pionowe dolny i gorny
            '-----------------------------------------------------------------------------------
            If Form_Glowna.sb_PokazujArkusz.Value = True Then RysujPasekPoziomy(ImpositionHelper.CurrentPage)

            'Sprawdzamy czy włączona siatka MM na szczegółach
            '------------------------------------------------------------------------------------------------------ 
            If SettingsFileWriter.IsLoaded = True Then
                RysowanieSiatkiMM()
            End If

            '06.02.2017
            'Dodajemy obsługe znacznika strony i znacznika STRA
            If Form_Glowna.btn_PreviewTrueI.Checked = False Then

                ' Dodanie skladajacej waznie
                RysowanieOstatniejScinki(iii)

                ' Marks are drawn only when the page is not sized to the mock-up.
                If Not Form_Glowna.sb_RozmiarMakiety.Checked Then
                    RysowanieMarek(x, y)
                End If
                ' Dodawanie numerow stron.
                RysowanieNumerowStron(iii)

            End If

            ' The page goes into the document only after all its elements are added; elements
            ' added later would not be in this pass's output.
            document.Pages.Add(ImpositionHelper.CurrentPage)


            'Save the PDF. Two approaches are possible.
            'we must use it 2 times show and real 
            '5.01.2016
            Try


                'Zapis podgladu full jako peline rzeczywista
                'poniewaz mamy Form_Glowna.btn_PreviewTrueI.Checked = True 
                If Form_Glowna.btn_PreviewTrueI.Checked = True Then
                    ' A true-size preview is written to the file path for this pass
                    ' (preview_sklejka1 or 2).
                    document.Draw(ImpositionHelper.ProgressMessage)
                Else

                    '14.10.2016
                    'zabezpieczenie przed wybyraniem z klucza 3 wiekszegoj od 2 jezeli  multiup ma 3 przejscia

                    Try
                        ' outputStreamK is indexed only with 1 or 2, so a larger index is clamped.
                        ' Errors writing to the stream are swallowed here and do not reach the
                        ' outer message.
                        If iii > 2 Then iii = 2
                        'Zapis podgladu na ekran
                        document.Draw(Form_Glowna.outputStreamK(iii))

                    Catch ex As Exception

                    End Try

                End If

            Catch ex As Exception
                ' A failed file write shows the message and ends the method. The remaining passes,
                ' the cleanup and Close are not run.
                SettingsFileWriter.ShowMessageDialog(Messages.txtNie_mozna_poprawnie_zapisac_pliku & vbCrLf & ImpositionHelper.ProgressMessage & vbCrLf & Messages.txtNie_mozna_poprawnie_zapisac_pliku_d & StringTable.LookupText(50726) & Messages.txtOstrzezenieWakat, Messages.txtKomunikat, "0", "", "", "!"c)
                Exit Sub
            End Try

        Next

        'Przywracanie wartosci marginesow 
        '26.10.2016
        '----------------------------------------
        My.Settings.MarginesLewy = a_backup
        My.Settings.MarginesPrawy = b_backup
        My.Settings.MarginesGorny = c_backup
        My.Settings.MarginesDolny = d_backup

        'Kasowanie plików cyfry po zrobionej imp.
        '-----------------------------------------------------------------------
        Try
            ' Only a missing directory is caught; other I/O errors from the delete propagate.
            For Each foundFile In Directory.GetFiles(SettingsFileWriter.BasePath + StringTable.LookupText(55724), StringTable.LookupText(118410))
                System.IO.File.Delete(foundFile)
            Next
        Catch ex As DirectoryNotFoundException
            Console.WriteLine(ex.Message)
        End Try

        ' The form closes only after every pass has been saved.
        Close()


    End Sub


End Class
End Namespace
