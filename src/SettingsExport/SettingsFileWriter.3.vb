Imports Imposition
Imports PrintLayout
Imports LabelGridLayout

Namespace SettingsExport
Partial Module SettingsFileWriter

    ''' <summary>
    ''' This works out the printable size and margins from the marks chosen on the main window and
    ''' shows the result in the title. It does nothing unless output is PDF. Each step writes
    ''' ImpositionHelper values that later steps read, so the order of the blocks matters.
    ''' </summary>
    Public Sub RecalculateLayout()
        If ImpositionHelper.OutputIsPdf = True Then
            Dim j As Integer = 0
            Dim k As Integer = 0
            SheetLayout.ApplyBindingOptions()

            'obliczenie punktu startowego dla arkusza i kafla
            If CurrentOpenMode = Resources2.StringTable.LookupText(96570) Then

                'arkusz zawsze ustawiony jest 0 stopni - punkt odniesienia w Szesciokącie 5 wiorsza (przy szesciokacie ustawiony na 3 wiorsze na calej szerokosci !!! - inaczej bedzie przesuniety )
                'korekta !!! - jesli jest sztorc 
                ImpositionHelper.SpacingA = ImpositionHelper.SpacingE
                ImpositionHelper.SpacingB = ImpositionHelper.SpacingF
                ' Pitch is the size plus both gaps. For example, SpacingE 50 with gaps 2 and 3
                ' gives SpacingG 55. SpacingH is built the same way from SpacingF.
                ImpositionHelper.SpacingG = ImpositionHelper.SpacingE + Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sz_m.Value) + Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sw_m.Value)
                ImpositionHelper.SpacingH = ImpositionHelper.SpacingF + Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sg_m.Value) + Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sd_m.Value)
            End If

            If CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then

                'kafel moze byc obrocony 90 ! - ustawianie dla katów 90 stopni
                If ImpositionHelper.SingleCutMode = False Then
                    ' At 0 degrees SpacingInput and NUD_Sp_i go into SpacingG, and NUD_Sd_i with
                    ' NUD_Sg_i go into SpacingH. The 90 degree branch swaps the pairs.
                    If My.Forms.Form_Glowna.ButtonX_Obrot_0.Checked = True Then
                        ImpositionHelper.SpacingA = ImpositionHelper.SpacingC
                        ImpositionHelper.SpacingB = ImpositionHelper.SpacingD
                        ImpositionHelper.SpacingG = ImpositionHelper.SpacingC + Convert.ToSingle(My.Forms.Form_Glowna.SpacingInput.Value) + Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sp_i.Value)
                        ImpositionHelper.SpacingH = ImpositionHelper.SpacingD + Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sd_i.Value) + Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sg_i.Value)
                    End If
                    'jesli kafel jest obracany o 90 stopni
                    If My.Forms.Form_Glowna.ButtonX_Obrot_90.Checked = True Then
                        ImpositionHelper.SpacingA = ImpositionHelper.SpacingC
                        ImpositionHelper.SpacingB = ImpositionHelper.SpacingD
                        ImpositionHelper.SpacingG = ImpositionHelper.SpacingC + Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sd_i.Value) + Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sg_i.Value)
                        ImpositionHelper.SpacingH = ImpositionHelper.SpacingD + Convert.ToSingle(My.Forms.Form_Glowna.SpacingInput.Value) + Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sp_i.Value)
                    End If
                End If

            End If

            'wyznacz znaczniki paski i oblicz wartosci na nie //////////////////////////////
            If My.Forms.Form_Glowna.ButtonX_ZnacznikiPasery.Checked = False Then
                ' Convert.ToInt32 on a Decimal rounds to the nearest whole number with ties going
                ' to even, so 2.5 gives 2 and 3.5 gives 4. The mark lengths and margin spacing
                ' below are rounded the same way.
                ImpositionHelper.RegistrationDiameter = 0
            Else
                ImpositionHelper.RegistrationDiameter = Convert.ToInt32(My.Forms.Znaczniki_Pasery.nud_PaserySrednica.Value)
            End If
            'ustawienie odstepow dodatkowych i ustawan po bokach - ponizej sa dla pasera niezalezne od przycisku paser przy przycisku sztorc 
            If ImpositionHelper.RegistrationDiameter > 0 Then
                'jesli paser srednica > 0
                If My.Forms.Znaczniki_Pasery.nud_PaseryLongBok.Value > 0 Then ImpositionHelper.RegistrationLongSideBand = ImpositionHelper.RegistrationDiameter Else ImpositionHelper.RegistrationLongSideBand = 0
                If My.Forms.Znaczniki_Pasery.nud_PaseryShortBok.Value > 0 Then ImpositionHelper.RegistrationShortSideBand = ImpositionHelper.RegistrationDiameter Else ImpositionHelper.RegistrationShortSideBand = 0
                ' This runs after the long and short side checks, so with the switch off both
                ' bands equal the diameter whatever those inputs hold.
                If My.Forms.Znaczniki_Pasery.sb_PaseryNarozneIKrawedziowe.Value = False Then
                    ImpositionHelper.RegistrationShortSideBand = ImpositionHelper.RegistrationDiameter
                    ImpositionHelper.RegistrationLongSideBand = ImpositionHelper.RegistrationDiameter
                End If
            Else
                'jesli srednica = 0 zostaw odstepy i ustawania na pasery rowne 0
                ImpositionHelper.RegistrationLongSideBand = 0
                ImpositionHelper.RegistrationShortSideBand = 0
            End If
            'sa tu juz ustawienia zapasow

            'obliczenie obszaru dla znacznika netto i brutto w srodku znacznika paska /////////////////

            If My.Forms.Form_Glowna.ButtonX_ZnacznikiNetto.Checked = False Then
                j = 0
            Else
                j = Convert.ToInt32(My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value)
            End If
            If My.Forms.Form_Glowna.ButtonX_ZnacznikiBrutto.Checked = False Then
                k = 0
            Else
                k = Convert.ToInt32(My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value)
            End If
            ' MarkBandSide is the largest of the net mark length, RegistrationShortSideBand and the gross mark
            ' length, because the widest one sets the band. Example: j = 3, RegistrationShortSideBand = 5 and
            ' k = 4 give 5.
            ImpositionHelper.MarkBandSide = j ' maksymalna OSZACOWANA dlugosc
            If ImpositionHelper.MarkBandSide < ImpositionHelper.RegistrationShortSideBand Then ImpositionHelper.MarkBandSide = ImpositionHelper.RegistrationShortSideBand  ' czy jest wieksze od srodka nur5outside
            If ImpositionHelper.MarkBandSide < k Then ImpositionHelper.MarkBandSide = k ' czy jest wieksze od srodka nur5outside

            ' This is the same maximum but uses RegistrationLongSideBand. It feeds MarginTopA and GripOffsetB
            ' in TopGutterMm. MarkBandSide feeds GripOffsetA, which is counted twice in
            ' LeftGutterMm.
            ImpositionHelper.MarkBandTopBottom = j
            If ImpositionHelper.MarkBandTopBottom < ImpositionHelper.RegistrationLongSideBand Then ImpositionHelper.MarkBandTopBottom = ImpositionHelper.RegistrationLongSideBand
            If ImpositionHelper.MarkBandTopBottom < k Then ImpositionHelper.MarkBandTopBottom = k

            'obliczenie miejsca na opisy
            If My.Forms.Form_Glowna.ButtonX_ZnacznikiOpis.Checked = False Then
                ImpositionHelper.CaptionSpaceMm = 0
            Else
                ' Caption space reserved by font size is 2 for both 5 and 7pt, then 3, 4 and 5. A
                ' caption at the top reserves nothing here.
                If My.Forms.Znaczniki_Opis.sb_OpisNaGorze.Value = False Then
                    If My.Forms.Znaczniki_Opis.RB_5pt.Checked = True Then ImpositionHelper.CaptionSpaceMm = 2 ' alert size 5pt
                    If My.Forms.Znaczniki_Opis.RB_7pt.Checked = True Then ImpositionHelper.CaptionSpaceMm = 2 ' alert size 7pt
                    If My.Forms.Znaczniki_Opis.RB_10pt.Checked = True Then ImpositionHelper.CaptionSpaceMm = 3 ' alert size 10pt
                    If My.Forms.Znaczniki_Opis.RB_12pt.Checked = True Then ImpositionHelper.CaptionSpaceMm = 4 ' alert size 12pt
                    If My.Forms.Znaczniki_Opis.RB_14pt.Checked = True Then ImpositionHelper.CaptionSpaceMm = 5 ' alert size 14pt
                Else
                    ImpositionHelper.CaptionSpaceMm = 0 ' alert size jezeli naglowek opisanny jest w gorze
                End If
            End If


            ' czy opis wejdzie w srodek
            If ImpositionHelper.MarkBandSide >= ImpositionHelper.CaptionSpaceMm Then
                ImpositionHelper.CaptionSpaceMm = 0 ' nie bedzie opisu - wejdzie
            Else
                If My.Forms.Form_Glowna.ButtonX_ZnacznikiOpis.Checked = True And My.Forms.Znaczniki_Opis.sb_OpisNaGorze.Value = False Then
                    If My.Forms.Znaczniki_Opis.RB_5pt.Checked = True Then ImpositionHelper.CaptionSpaceMm = 2 - ImpositionHelper.MarkBandSide ' alert size 5pt
                    If My.Forms.Znaczniki_Opis.RB_7pt.Checked = True Then ImpositionHelper.CaptionSpaceMm = 2 - ImpositionHelper.MarkBandSide ' alert size 7pt
                    If My.Forms.Znaczniki_Opis.RB_10pt.Checked = True Then ImpositionHelper.CaptionSpaceMm = 3 - ImpositionHelper.MarkBandSide ' alert size 10pt
                    If My.Forms.Znaczniki_Opis.RB_12pt.Checked = True Then ImpositionHelper.CaptionSpaceMm = 4 - ImpositionHelper.MarkBandSide ' alert size 12pt
                    If My.Forms.Znaczniki_Opis.RB_14pt.Checked = True Then ImpositionHelper.CaptionSpaceMm = 5 - ImpositionHelper.MarkBandSide ' alert size 14pt
                Else
                    ImpositionHelper.CaptionSpaceMm = 0 ' nie bedzie opisu - wejdzie
                End If
            End If

            'sprawdzenie czy jest wlaczone pole zadruku
            If My.Forms.Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then
                ' All three extra margins take the same value.
                ImpositionHelper.ExtraGapTop = Convert.ToInt32(My.Forms.Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)
                ImpositionHelper.ExtraGapBottom = Convert.ToInt32(My.Forms.Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)
                ImpositionHelper.ExtraGapSide = Convert.ToInt32(My.Forms.Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)
            Else
                ImpositionHelper.ExtraGapTop = 0
                ImpositionHelper.ExtraGapBottom = 0
                ImpositionHelper.ExtraGapSide = 0
            End If

            'obliczenie odstepow gornego i dolnego pozostaje tylko obliczenie wartosci bocznych
            ImpositionHelper.GripOffsetA = ImpositionHelper.MarkBandSide + ImpositionHelper.ExtraGapSide + ImpositionHelper.CaptionSpaceMm ' pasek + znacznik brutto + miejsce na opis
            ImpositionHelper.MarginTopA = ImpositionHelper.MarkBandTopBottom + ImpositionHelper.ExtraGapTop ' ustawanie gorne
            ImpositionHelper.GripOffsetB = ImpositionHelper.MarkBandTopBottom + ImpositionHelper.ExtraGapBottom ' ustawanie dolne


            ' wyznaczenie wartosci dla wycinki jezeli występuja
            ' sprawdzanie jaka jest wartosc sztorca w zwiazku z przyciskiem sztorc 

            If ImpositionHelper.SingleCutMode = True Then

                ' In single-cut mode both flags start True, and each check below can only clear
                ' them. The order of the checks therefore never changes the result. A LayoutMode
                ' other than 1, 2 or 3 keeps both set. IsTrial brings in the vertical cut
                ' allowance and IsExpired the horizontal one.
                IsTrial = True
                IsExpired = True
                'sztorc zostal zachowany
                GridLabelModule.UpdateActiveFlags()

                ' sztorc przy siatce zwykłej /////////////////////////////////////////////////////////////////////////////
                If GridLabelModule.LayoutMode = 2 And GridLabelModule.IsLocked = True Then
                    IsTrial = False
                    IsExpired = False
                End If
                If GridLabelModule.LayoutMode = 2 And GridLabelModule.FifthAny = True Then
                    IsExpired = False
                End If


                ' sztorc przy siatce szesciokacie ////////////////////////////////////////////////////////////////////////////
                If GridLabelModule.LayoutMode = 1 And GridLabelModule.IsInitialized = True Then
                    IsTrial = False
                    IsExpired = False
                End If
                If GridLabelModule.LayoutMode = 1 And GridLabelModule.IsLocked = True Then
                    IsExpired = False
                End If

                'sztorc przy siatce bez przekroju i rozmieszczenia //////////////////////////////////////////////////
                If GridLabelModule.LayoutMode = 3 And GridLabelModule.FifthAny = True Then
                    IsTrial = False
                    IsExpired = False
                End If
                If GridLabelModule.LayoutMode = 3 And GridLabelModule.FourthAny = True Then
                    IsExpired = False
                End If
                If GridLabelModule.LayoutMode = 3 And GridLabelModule.IsHeaderVisible = True Then
                    IsExpired = False
                End If

            End If

            ' DieCutGapVertical is added to LeftGutterMm and DieCutGapHorizontal to TopGutterMm.
            If IsTrial = True Then
                DieCutGapVertical = Convert.ToSingle(My.Forms.Znaczniki_Wycinka.NUD_WycinkaPionowa.Value) ' pioniowa
            Else
                DieCutGapVertical = 0 ' pioniowa
            End If
            If IsExpired = True Then
                DieCutGapHorizontal = Convert.ToSingle(My.Forms.Znaczniki_Wycinka.nud_WycinkaPozioma.Value) ' pozioma
            Else
                DieCutGapHorizontal = 0
            End If

            ' This comes after the flag logic so that the switch being off always zeroes both
            ' allowances, whatever the layout flags gave.
            If My.Forms.Znaczniki_Wycinka.sb_WYCINKA.Value = False Then
                ' jesli samo ustawanie NIE jest zalaczone oddchic
                IsTrial = False
                IsExpired = False
                DieCutGapVertical = 0 ' pioniowa
                DieCutGapHorizontal = 0 ' pozioma
            End If


            'kafel w szachownicy i jest obrócony o 90 stopni
            If CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then


                If ImpositionHelper.SingleCutMode = False Then

                    'ustawienie dla kafla
                    'ponizej kafle jako ualozony na sztorc
                    ' zamienic miejscami wspolrzedne na eke
                    ' z kafla (sposob zwykly ) SpacingE x SpacingF zamienic pozostawic y


                    'obliczeinie nowej ramki ciecia w zaleznosci czy jest zachowany sztorc
                    Dim n As Integer = 0
                    Dim l As Integer = 0
                    Dim KafelSzatownicaWewnXObok As Single = 0
                    Dim KafelSzatownicaWewnYObok As Single = 0
                    'obliczenie wysokosci w zaleznosci czy jest sztorc
                    Dim xx As Integer = ImpositionHelper.UsageRows
                    ' Each row's pitch is its own width plus the two gaps for the current rotation
                    ' plus its X offset. The arrays are read from index 1 up to UsageRows in
                    ' column 0, and a count of 0 leaves the sum at 0. After the loop SpacingA and
                    ' SpacingG hold the last row's values.
                    For n = 1 To xx
                        'zamiana x - tylko na sierotce
                        ImpositionHelper.SpacingA = ImpositionHelper.CellWidths(n, 0)

                        If My.Forms.Form_Glowna.ButtonX_Obrot_0.Checked = True Then ImpositionHelper.SpacingG = ImpositionHelper.SpacingA + Convert.ToSingle(My.Forms.Form_Glowna.SpacingInput.Value) + Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sp_i.Value) + ImpositionHelper.CellOffsetsX(n, 0)
                        If My.Forms.Form_Glowna.ButtonX_Obrot_90.Checked = True Then ImpositionHelper.SpacingG = ImpositionHelper.SpacingA + Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sd_i.Value) + Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sg_i.Value) + ImpositionHelper.CellOffsetsX(n, 0)

                        KafelSzatownicaWewnXObok = KafelSzatownicaWewnXObok + ImpositionHelper.SpacingG
                    Next
                    ' Example: two rows of 50 with gaps 3 and 2 and no offset sum to 110. With
                    ' GripOffsetA 5 this gives 120 plus DieCutGapVertical.
                    ImpositionHelper.LeftGutterMm = KafelSzatownicaWewnXObok + (2 * ImpositionHelper.GripOffsetA) + DieCutGapVertical

                    'obliczenie szerokosci w zaleznosci czy jest sztorc
                    Dim yy As Integer = ImpositionHelper.UsageColumns
                    ' This works like the row loop but for columns, with the gap pairs swapped
                    ' between the two rotations.
                    For l = 1 To yy
                        'zamiana y - tylko na sierotce
                        ImpositionHelper.SpacingB = ImpositionHelper.CellHeights(l, 0)

                        If My.Forms.Form_Glowna.ButtonX_Obrot_0.Checked = True Then ImpositionHelper.SpacingH = ImpositionHelper.SpacingB + Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sd_i.Value) + Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sg_i.Value) + ImpositionHelper.CellOffsetsY(l, 0)
                        If My.Forms.Form_Glowna.ButtonX_Obrot_90.Checked = True Then ImpositionHelper.SpacingH = ImpositionHelper.SpacingB + Convert.ToSingle(My.Forms.Form_Glowna.SpacingInput.Value) + Convert.ToSingle(My.Forms.Form_Glowna.NUD_Sp_i.Value) + ImpositionHelper.CellOffsetsY(l, 0)

                        KafelSzatownicaWewnYObok = KafelSzatownicaWewnYObok + ImpositionHelper.SpacingH
                    Next
                    ' Top and bottom are added separately because both come from MarkBandTopBottom,
                    ' while the sides use GripOffsetA twice.
                    ImpositionHelper.TopGutterMm = KafelSzatownicaWewnYObok + (ImpositionHelper.MarginTopA + ImpositionHelper.GripOffsetB) + DieCutGapHorizontal

                End If


                ' In single-cut tile mode this method does not set LeftGutterMm and TopGutterMm;
                ' only these two calls run.
                If ImpositionHelper.SingleCutMode = True Then
                    GridLabelModule.ReportActiveGroup()
                    Recalculate()
                End If
            End If

            'ustawienie dla arkusza
            'obrócony o 0 lub 180 stopni
            If CurrentOpenMode = Resources2.StringTable.LookupText(96570) Then

                ' sztorc zachowany czy zwyczajny kafel
                'kafel obrócony o 0 lub 180 stopni
                If ImpositionHelper.TileRotation = 0 Or ImpositionHelper.TileRotation = 180 Then

                    ImpositionHelper.LeftGutterMm = SheetLayout.RowCount * ImpositionHelper.SpacingG + (2 * ImpositionHelper.GripOffsetA) + DieCutGapVertical
                    ImpositionHelper.TopGutterMm = SheetLayout.ColumnCount * ImpositionHelper.SpacingH + (ImpositionHelper.MarginTopA + ImpositionHelper.GripOffsetB) + DieCutGapHorizontal
                End If
                ' At 90 or 270 the pitches swap, so rows use SpacingH and columns use SpacingG.
                If ImpositionHelper.TileRotation = 90 Or ImpositionHelper.TileRotation = 270 Then

                    ImpositionHelper.LeftGutterMm = SheetLayout.RowCount * ImpositionHelper.SpacingH + (2 * ImpositionHelper.GripOffsetA) + DieCutGapVertical
                    ImpositionHelper.TopGutterMm = SheetLayout.ColumnCount * ImpositionHelper.SpacingG + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                End If

            End If


            ' This runs only after the sheet gutters are set.
            If CurrentOpenMode = Resources2.StringTable.LookupText(96570) Then SheetLayout.AdjustSpacing()

            ' DLUGOSC PASKA //////////////////////////////////////////
            If My.Forms.Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True Then

                ' bez paska z kostkami
                If My.Forms.Znaczniki_Paski.sb_PaskiZewnetrzne.Value = False Then
                    ' obliczenie dlugosc paska zdefiniowanego //////////////////
                    My.Forms.Znaczniki_Paski.ObliczDlugoscPaska_definiowanego()


                    StripWidth = Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_Paski_WysokoscKostki.Value) ' szerokosc

                Else

                    'jest pasek z kostkami

                    If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = True Or My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value = True Or My.Forms.Znaczniki_Paski.SB_PaseknaWycince.Value = True Then

                        ' wylaczony przycisk koniec paska przy brzegu i pasek definiowany  i maksymalnym wys kostki
                        If My.Forms.Znaczniki_Paski.SB_PrzytnijPasek.Value = False Then

                            'ustawienie dlugosci paska gdy dlugosc paska jest swobodny i wysokosc kostki zdefiniowana
                            ImpositionHelper.PaperMarginRight = Math.Round(CSng(ImpositionHelper.TemplateLabelsB(DirectCast(My.Forms.Znaczniki_Paski.ListBox1, ComboBox).SelectedIndex + 1) * 0.35278), 1) ' dl paska
                            ' At 0.35278 mm per point (25.4 / 72), template sizes in points become
                            ' millimetres, rounded to 0.1. For example, 72 pt gives 25.4.
                            ' SelectedIndex + 1 maps the first entry to index 1. With no selection
                            ' SelectedIndex is -1, so entry 0 is read.
                            StripWidth = Math.Round(CSng(ImpositionHelper.TemplateLabelsC(DirectCast(My.Forms.Znaczniki_Paski.ListBox1, ComboBox).SelectedIndex + 1) * 0.35278), 1) ' szerokosc zdefiniowanego paska
                        Else

                            ' jest wlaczony pasek
                            ' jest jeszcze obsluga zdefiniowana paska z odcieciem i % 1 i % 2
                            If My.Forms.Znaczniki_Paski.nud_OdcieciePaska.Value < 0 Then
                                'paser jest ujemny czyli ma byc procent dlugosciowo
                                'ustawienie dlunosci max... czyli z ograniczeniem
                                ImpositionHelper.PaperMarginRight = ImpositionHelper.LeftGutterMm - CSng(My.Forms.Znaczniki_Paski.nud_OdcieciePaska.Value) - CSng(My.Forms.Znaczniki_Paski.nud_OdcieciePaska.Value) 'dl paska
                                'ustawienie wysokosci kostki
                                StripWidth = Math.Round(CSng(ImpositionHelper.TemplateLabelsC(DirectCast(My.Forms.Znaczniki_Paski.ListBox1, ComboBox).SelectedIndex + 1) * 0.35278), 1) ' szerokosc zdefiniowanego paska
                            End If

                            ' A trim of zero or more keeps the strip exactly LeftGutterMm long, so
                            ' FoldTolerance stays 0. A negative trim lengthens the strip by twice
                            ' its size.
                            If My.Forms.Znaczniki_Paski.nud_OdcieciePaska.Value >= 0 Then
                                'jest to odsuniecie paska od granicy przecinania 
                                ImpositionHelper.PaperMarginRight = ImpositionHelper.LeftGutterMm 'dl paska
                                'ustawienie wysokosci kostki
                                StripWidth = Math.Round(CSng(ImpositionHelper.TemplateLabelsC(DirectCast(My.Forms.Znaczniki_Paski.ListBox1, ComboBox).SelectedIndex + 1) * 0.35278), 1) ' szerokosc zdefiniowanego paska
                            End If

                        End If

                    Else
                        ' A strip with patches placed neither on top, nor at the bottom, nor on
                        ' the cut line gets no length and no width.
                        ImpositionHelper.PaperMarginRight = 0
                        StripWidth = 0 ' szerokosc pozostawiona , jest to szerokosc zdefiniowanego przycisku kostek
                    End If
                End If ' paski przyklejone do poczatku i konca
                ' paski + kostki
                'sprawdzenie czy pasek jest dluzszy niz arkusz
            Else
                ImpositionHelper.PaperMarginRight = 0
                ' wylaczony przycisk paski
                StripWidth = 0
                'jest wylaczony przycisk paski wiec paski nie wystepuja
            End If

            ' Half of the overhang goes to each end of the strip. Example: a trim of -5 on a
            ' gutter of 300 makes the strip 300 - (-5) - (-5) = 310, so FoldTolerance = (310 -
            ' 300) / 2 = 5. A strip no longer than LeftGutterMm adds nothing.
            If ImpositionHelper.PaperMarginRight > ImpositionHelper.LeftGutterMm Then
                'dlugosc paska wieksza niz arkusz wiec podliczenie roznicy plus polowa roznicy
                ImpositionHelper.FoldTolerance = (ImpositionHelper.PaperMarginRight - ImpositionHelper.LeftGutterMm) / 2
            Else
                'kafel krotszy niz arkusz lub przycisk pasek nie jest zalaczony 
                ImpositionHelper.FoldTolerance = 0
            End If


            ' obliczenie marginesow arkusza //////////////////////////////////////////////////////////////////////////////

            ' bok prawy /////////////////////////////////////
            If My.Settings.MarginesPrawy > 0 Then
                ' A setting of zero or below contributes nothing, and the strip overhang is always
                ' added.
                ImpositionHelper.RightMarginTotal = My.Settings.MarginesPrawy + ImpositionHelper.FoldTolerance
            Else
                'marginesy zerowe teraz rozliczane z paskami
                ImpositionHelper.RightMarginTotal = ImpositionHelper.FoldTolerance
            End If

            ' With the strip on top, the top edge gets the strip offset and the patch width added
            ' to MarginTopA. Example: MarginTopA 5, offset 2 and StripWidth 6 give 13, so
            ' MarginRightA below is 8.
            If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = True Then
                ' opis jako stopka
                ImpositionHelper.MarginLeftA = Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + ImpositionHelper.MarginTopA + StripWidth
            Else
                ImpositionHelper.MarginLeftA = ImpositionHelper.MarginTopA
            End If

            If My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value = True Then
                'opis jako naglowek
                ImpositionHelper.MarginLeftB = Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + ImpositionHelper.GripOffsetB + StripWidth
            Else
                ImpositionHelper.MarginLeftB = ImpositionHelper.GripOffsetB
            End If


            'margines gorny /////////////////////////////////////////////////////////
            If ImpositionHelper.MarginLeftA - ImpositionHelper.MarginTopA > 0 Then
                ' Only the extra added by the strip is kept, and it never goes below 0.
                ImpositionHelper.MarginRightA = ImpositionHelper.MarginLeftA - ImpositionHelper.MarginTopA
            Else
                ImpositionHelper.MarginRightA = 0
            End If

            'margines dolny
            If ImpositionHelper.MarginLeftB - ImpositionHelper.GripOffsetB > 0 Then
                ImpositionHelper.MarginRightB = ImpositionHelper.MarginLeftB - ImpositionHelper.GripOffsetB
            Else
                ImpositionHelper.MarginRightB = 0
            End If

            'jezeli marginesy sa wylaczone to zerowanie ich
            If My.Forms.Znaczniki_Paski.sb_PASKI.Value = False Then
                ' This runs after FoldTolerance is derived, so with sb_PASKI off the strip
                ' overhang is dropped from the offsets and the title.
                ImpositionHelper.MarginLeftA = 0
                ImpositionHelper.MarginLeftB = 0
                ImpositionHelper.MarginRightA = 0
                ImpositionHelper.MarginRightB = 0
                ImpositionHelper.FoldTolerance = 0
            End If
            ' BEZPIECZENSTWO PRZY BRAKU MARGINESÓW

            'obliczanie ustawunku osi x i y z piu/ dla czesci wlasciwej strony , margines + pasek + kafel + znacznik brutto + miejsce na opis)
            ImpositionHelper.GripOffsetA = ImpositionHelper.MarkBandSide + ImpositionHelper.ExtraGapSide + ImpositionHelper.FoldTolerance + ImpositionHelper.CaptionSpaceMm

            'obliczanie x dla glownej strony (margines + pasek + kafel)
            ImpositionHelper.MarginTopA = ImpositionHelper.MarkBandTopBottom + ImpositionHelper.ExtraGapTop + ImpositionHelper.MarginRightA
            ' Second pass of the three offsets, now with FoldTolerance and MarginRightA/B added.
            ' The gutters and MarginLeftA/B above were built from the first-pass values, so moving
            ' this earlier would count the strip space twice.
            ImpositionHelper.GripOffsetB = ImpositionHelper.MarkBandTopBottom + ImpositionHelper.ExtraGapBottom + ImpositionHelper.MarginRightB

            ' sa juz obliczone marginesy
            'i obliczenia dla znacznika brutto oraz sa zmienne i wartosci dla tego znacznika
            'wsponrzedne ironicznie ustawione

            ImpositionHelper.MarginBottomA = ImpositionHelper.TopGutterMm + ImpositionHelper.MarginRightA + ImpositionHelper.MarginRightB ' szerokosc + margines gorny + dolny pasek
            'po jednej stronie w wysokoscibez uwzglednienia wycinki
            ImpositionHelper.MarginTopB = ImpositionHelper.LeftGutterMm + ImpositionHelper.FoldTolerance + ImpositionHelper.FoldTolerance ' dlugosc + podwojny pasek
            ' BEZPIECZENSTWO mechanizmy zeby nie powstalo dzielenie przez zero  - pole netto </ 0
            ImpositionHelper.MarginBottomB = ImpositionHelper.MarginBottomA

            ' Example: TopGutterMm 200 with MarginRightA 8 and MarginRightB 8 gives MarginBottomA
            ' 216 and the text "216 + 16/out".
            If ImpositionHelper.MarginRightA + ImpositionHelper.MarginRightB = 0 Then
                ImpositionHelper.ProducerText = Math.Round(ImpositionHelper.MarginBottomA, 1)
            Else
                ImpositionHelper.ProducerText = Math.Round(ImpositionHelper.MarginBottomA, 1) & " + " & Math.Round(ImpositionHelper.MarginRightA + ImpositionHelper.MarginRightB, 1) & "/out"
            End If
            If ImpositionHelper.FoldTolerance = 0 Then
                ' Example: LeftGutterMm 300 with FoldTolerance 5 gives MarginTopB 310 and the text
                ' "310 + 10/out".
                ImpositionHelper.CreatorText = Math.Round(ImpositionHelper.MarginTopB, 1)
            Else
                ImpositionHelper.CreatorText = Math.Round(ImpositionHelper.MarginTopB, 1) & " + " & Math.Round(ImpositionHelper.FoldTolerance + ImpositionHelper.FoldTolerance, 1) & "/out"
            End If

            ' czytesc wyplywajaca z sortu czy szachowanci

            If CurrentOpenMode = Resources2.StringTable.LookupText(96570) Then
                ' With no output path the title carries only the printable size. Otherwise the
                ' output file name, without extension, is put in front.
                If ImpositionHelper.LastOutputPath = "" Then

                    ' jesli nie ma wskazanej bazy plikowej / z folderu
                    My.Forms.Form_Glowna.RibbonControl1.TitleText = Impozycjoner.Messages.txtRozmiar_pola_zadruku & Resources2.StringTable.LookupText(10574) & ImpositionHelper.CreatorText & " / " & ImpositionHelper.ProducerText
                End If

                If ImpositionHelper.LastOutputPath <> "" Then
                    My.Forms.Form_Glowna.RibbonControl1.TitleText = Resources2.StringTable.LookupText(17344) & IO.Path.GetFileNameWithoutExtension(ImpositionHelper.LastOutputPath) & Resources2.StringTable.LookupText(183652) & Impozycjoner.Messages.txtRozmiar_pola_zadruku & Resources2.StringTable.LookupText(10574) & ImpositionHelper.CreatorText & " / " & ImpositionHelper.ProducerText
                End If
            End If
            ' Tile mode builds the same title as sheet mode. If CurrentOpenMode matches neither
            ' lookup text, the title is not changed.
            If CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
                'rozmiar netto dla kafla
                If ImpositionHelper.LastOutputPath = "" Then

                    ' jesli nie ma wskazanej bazy plikowej / z folderu
                    My.Forms.Form_Glowna.RibbonControl1.TitleText = Impozycjoner.Messages.txtRozmiar_pola_zadruku & Resources2.StringTable.LookupText(10574) & ImpositionHelper.CreatorText & " / " & ImpositionHelper.ProducerText
                End If

                If ImpositionHelper.LastOutputPath <> "" Then
                    My.Forms.Form_Glowna.RibbonControl1.TitleText = Resources2.StringTable.LookupText(17344) & IO.Path.GetFileNameWithoutExtension(ImpositionHelper.LastOutputPath) & Resources2.StringTable.LookupText(183652) & Impozycjoner.Messages.txtRozmiar_pola_zadruku & Resources2.StringTable.LookupText(10574) & ImpositionHelper.CreatorText & " / " & ImpositionHelper.ProducerText
                End If


            End If

            ' This is called last, after every offset and margin is final. Refresh then redraws
            ' the window with those values.
            My.Forms.Form_Glowna.oblicz_pole_zadruku_offset() ' dodatkowo obliczenia dla pola zadruku netto 
            My.Forms.Form_Glowna.Refresh()
        End If
    End Sub


End Module
End Namespace
