Imports Microsoft.VisualBasic.PowerPacks 'dla Drukowania linijek.
Imports ceTe.DynamicPDF
Imports Impozycjoner
Imports SettingsExport


Namespace PrintLayout
Partial Module SheetLayout

    ''' <summary>
    ''' Each array gets SegmentCount + 1 slots: slot 0 holds summary values and slots 1 to
    ''' SegmentCount hold one group each. GroupSize, GroupCount, LastRow and SegmentCount must
    ''' already be set, as ComputeGroupLayout does before calling this.
    ''' </summary>
    Sub BuildSegments() 'przygotowuje Tablice z sygnaturami stron
        ReDim GroupNumbers(SegmentCount) 'numer zesztytu - pierwszy, ostatni itp.
        ReDim GroupStartPages(SegmentCount) 'Numer pierwszej strony zeszytu
        ReDim SegmentEnds(SegmentCount) 'Numer ostatniej strony zeszytu
        ReDim GroupNames(SegmentCount) 'Będzie zawierała nazwę sygnatury  pierwszy, ostatni itp.
        ReDim GroupPageCounts(SegmentCount) 'Ilość stron w zeszycie, będzie zmieniana przy tworzeniu ostatniego zeszytu, gdy uzupełnilibyśmy pustymi stronami
        ' Slot 0 is not a group: it keeps SheetTotal, ActiveStep (1 when a remainder group exists)
        ' and GroupCount, so SegmentEnds(0) is a group count, not a page number.
        GroupNumbers(0) = SheetTotal                         'Pomijam pierwszy zeszyt, bo jest wstawiany inaczej - przy kompletowaniu na końcu
        GroupStartPages(0) = ActiveStep 'Pomijam pierwszy zeszyt, bo jest wstawiany inaczej - przy kompletowaniu na końcu
        SegmentEnds(0) = GroupCount 'Pomijam pierwszy zeszyt, bo jest wstawiany inaczej - przy kompletowaniu na końcu
        ' Fills every full group except the last one, which is written after the remainder group.
        ' With GroupSize 16, i3 = 2 gives pages 17 to 32.
        For i3 As Int32 = 1 To GroupCount - 1      'GroupCount - ilość zeszytów pełnych, czyli iloscelementow/(StronNaZeszyt*SztukNaStrone)
            GroupNumbers(i3) = i3                          'numer zeszytu
            GroupStartPages(i3) = GroupSize * (i3 - 1) + 1        'numer strony, na której beginuje zeszyt
            SegmentEnds(i3) = GroupSize * i3      'nr strony, na ktorej konczy sie zeszyt
            GroupNames(i3) = Messages.ResourceStringSK                       'Nazwa zeszytu Pierwszy, Drugi, ...
            GroupPageCounts(i3) = GroupSize               'Ilość stron w zeszycie, na wypadek gdyby można było zmienić
        Next

        ' The remainder group goes into slot SegmentCount - 1, before the last full group. With 40
        ' rows and GroupSize 16 the order is 1-16 full, 17-24 remainder with 8 pages, then 25-40
        ' full.
        If LastRow > 0 Then
            'Jeżeli po pełnych zeszytach zostały jeszcze jakieś strony to je się traktuje jako ostatni zeszyt
            If GroupCount > 1 Then             'Czyli jak są zeszyty pełne
                GroupNumbers(SegmentCount - 1) = SegmentCount - 1                          'numer zeszytu, jeżeli jest to pierwszy zeszyt, to 1
                GroupStartPages(SegmentCount - 1) = SegmentEnds(SegmentCount - 2) + 1         'numer strony, na której beginuje zeszyt
                SegmentEnds(SegmentCount - 1) = GroupStartPages(SegmentCount - 1) + LastRow - 1       'nr strony, na ktorej konczy sie zeszyt
                GroupNames(SegmentCount - 1) = Messages.ResourceStringSN                   'Nazwa zeszytu Pierwszy, Drugi, ...
                GroupPageCounts(SegmentCount - 1) = LastRow               'Ilość stron w zeszycie, na wypadek gdyby można było zmienić
            End If
            ' With one full group the remainder starts at page 1 and the single full group follows
            ' it.
            If GroupCount = 1 Then             'Czyli jak jest tylko jeden zeszyt pełny
                GroupNumbers(SegmentCount - 1) = SegmentCount - 1                          'numer zeszytu, jeżeli jest to pierwszy zeszyt, to 1
                GroupStartPages(SegmentCount - 1) = 1         'numer strony, na której beginuje zeszyt
                SegmentEnds(SegmentCount - 1) = GroupStartPages(SegmentCount - 1) + LastRow - 1       'nr strony, na ktorej konczy sie zeszyt
                GroupNames(SegmentCount - 1) = Messages.ResourceStringSN                   'Nazwa zeszytu Pierwszy, Drugi, ...
                GroupPageCounts(SegmentCount - 1) = LastRow               'Ilość stron w zeszycie, na wypadek gdyby można było zmienić
            End If
            ' With no full group SegmentCount is 1, so the remainder alone fills slot 1 with pages
            ' 1 to LastRow.
            If GroupCount = 0 Then             'Czyli jak nie ma żadnego zeszytu pełnego
                GroupNumbers(SegmentCount) = SegmentCount                          'numer zeszytu, jeżeli jest to pierwszy zeszyt, to 1
                GroupStartPages(SegmentCount) = 1         'numer strony, na której beginuje zeszyt
                SegmentEnds(SegmentCount) = GroupStartPages(SegmentCount) + LastRow - 1       'nr strony, na ktorej konczy sie zeszyt
                GroupNames(SegmentCount) = Messages.ResourceStringSN                   'Nazwa zeszytu Pierwszy, Drugi, ...
                GroupPageCounts(SegmentCount) = LastRow               'Ilość stron w zeszycie, na wypadek gdyby można było zmienić
            End If
        End If
        ' The last full group starts right after slot SegmentCount - 1. When that slot is 0 the
        ' start would be GroupCount + 1, because slot 0 holds GroupCount, so the block below
        ' rewrites that case.
        If GroupCount >= 1 Then           'bylo = , ale jezeli nie ma zeszytów pełnych, to zwala      'Sprawdza czy jest jakikolwiek zeszyt pełny. Jeżeli chociaż jeden – to uzupełnia ostatni – pełnymi arkuszami.
            GroupNumbers(SegmentCount) = SegmentCount                          'numer zeszytu
            GroupStartPages(SegmentCount) = SegmentEnds(SegmentCount - 1) + 1       'numer strony, na której beginuje zeszyt
            SegmentEnds(SegmentCount) = GroupStartPages(SegmentCount) + GroupSize - 1 'nr strony, na ktorej konczy sie zeszyt
            GroupNames(SegmentCount) = Messages.ResourceStringSK                       'Nazwa zeszytu Pierwszy, Drugi, ...
            GroupPageCounts(SegmentCount) = GroupSize                   'Ilość stron w zeszycie, na wypadek gdyby można było zmienić
        End If
        ' One full group and no remainder means SegmentCount is 1, so slot 1 is set directly to
        ' pages 1 to GroupSize.
        If GroupCount = 1 And LastRow = 0 Then     'Jeżeli nie ma reszty - a tylko jeden zeszyt - to wypełniamy go jako pierwszy
            GroupNumbers(1) = 1
            GroupStartPages(1) = 1
            SegmentEnds(1) = GroupSize
            GroupNames(1) = Messages.ResourceStringSK
            GroupPageCounts(1) = GroupSize
        End If
    End Sub

    ''' <summary>
    ''' The page range is inclusive, so 21 to 24 counts as 4 pages.
    ''' </summary>
    Sub ApplyRangeSelection(ByVal DolnyNrStrony As Int32, ByVal GornyNrStrony As Int32, ByVal M_JedenSzyty_CzySzyte As String)


        'przygotowuje dane dotyczące grzbietu
        'dla 4 stron na arkusz, gdzie dolny numer strony i górny numer strony na arkusz:
        '21-24,  4 strony, 1 strona: 21, 2 strona 24, 1 plyta: 1-21-2-24
        '12-1415-18,  8 stron, 1 strona: 12, 2 strona 1, 1 plyta: 1-12-2-1, 2 strona 1 na plycie 2: 15-2-14-3
        '36-3839-42, arkusz 12 stronny, 1 strona 36, 2 strona 41, 1 płyta 1-36-2-41
        '510-511512-517, arkusz dwunastostronny, drugi 512-557, 1 strona 512, 2 strona 507 
        'dla 8 stron na arkusz
        '12-1-4-9, 1 strona 12, 2 strona 1; 2 strona 1, 1 płyta 4, 2 płyta: 9
        'górny - dolny - 2 strony 2 płyty = górny - 2, dolny + 2
        'dla 16-stronnych arkuszy
        '21-2-45-28

        'Poprawka 13042011 - PROBLEM:  Program źle obsługiwał przypadki szycia nie pełnych zeszytów, bo o ile pierwszy zeszyt dobrze liczył ilość stron, o tyle
        'kolejne liczyły od giórnego arkusza. W podstawówce nie było tak żeby drugi zeszyt były przed pierwszym

        DefaultPageCount = GornyNrStrony - DolnyNrStrony + 1        'Ile to stron na arkuszu

        ' This is integer division, so SignatureSize must not be 0. With 46 pages on 16-page
        ' sheets FoldCount is 2, FullSheetPages is 32 and BackPageCount is 14.
        FoldCount = DefaultPageCount \ SignatureSize   'Ile pełnych płyt (mogą być też połówki)
        FullSheetPages = FoldCount * SignatureSize      'Z nich ile całych płyt
        BackPageCount = DefaultPageCount - FullSheetPages      'Ile stron i zostalo na połówki
        ' The counts above are stored even when the list is empty and the method returns here.
        If Form_Glowna.DGW_ListaPlikowM.RowCount = 0 Then Exit Sub
        Select Case SignatureSize                   'W zależności ile stron na arkusz
            Case 16             '16 stronnicowe
                ' ExtraPageCount is module-level, so a remainder not listed here keeps the value
                ' from an earlier call. An odd remainder counts as the next even one. For 46 pages
                ' the result is 2 + 3 = 5 sheets.
                Select Case BackPageCount + (BackPageCount Mod 2)         'Zależnie ile zostało stron dodatkowych
                    Case 14
                        ExtraPageCount = 3           'Dwie płyty 8 stronne i jedna 4 stronna, ponieważ powstają jeszcze: 3 strony i 1 strony
                    Case 12
                        ExtraPageCount = 2           'Dwie płyty 8 stronne.
                    Case 10
                        ExtraPageCount = 2           'Jedna płyta 8 i jedna 4 stronna, czyli 4 strony, bo powstaje jeszcze 2 strony. W PDFPrint dopiero tworze, dlatego jak moja Skywalker zadziała to wyjdzie 4 strony, a jak nie to będzie padało...
                    Case 8
                        ExtraPageCount = 1           'Tylko jedna pełna płyta 8 stronna, wyszło tak, bo powstaje jeszcze 4 strony
                    Case 6
                        ExtraPageCount = 2           'Bo dwie płyty 4 stronne
                    Case 4
                        ExtraPageCount = 1
                    Case 2, 16
                        ExtraPageCount = 1
                    Case 0
                        ExtraPageCount = 0
                End Select
                SheetTotal = FoldCount + ExtraPageCount       'Ilość pełnych i ich uzupełniająca

            Case 12     '12 stronnicowe
                ' Any remainder on a 12-page sheet adds exactly one sheet. For 30 pages the result
                ' is 2 + 1 = 3.
                If BackPageCount > 0 Then ExtraPageCount = 1 Else ExtraPageCount = 0   'Trzeba uzupełnić połówkę na 12stronnym arkuszu
                SheetTotal = FoldCount + ExtraPageCount       'Ilość pełnych i ich uzupełniająca

            Case 8      '8 stronnicowe
                Select Case BackPageCount + (BackPageCount Mod 2)         'Zależnie ile zostało stron dodatkowych
                    Case 6
                        ExtraPageCount = 2
                    Case 4
                        ExtraPageCount = 1
                    Case 2, 8
                        ExtraPageCount = 1
                    Case 0
                        ExtraPageCount = 0
                End Select
                SheetTotal = FoldCount + ExtraPageCount       'Ilość pełnych i ich uzupełniająca

            Case 4      '4 stronnicowe
                Select Case BackPageCount + (BackPageCount Mod 2)         'Zależnie ile zostało stron dodatkowych
                    Case 0
                        ExtraPageCount = 0
                    Case 2, 4
                        ExtraPageCount = 1
                End Select
                SheetTotal = FoldCount + ExtraPageCount       'Ilość pełnych i ich uzupełniająca

            Case 2                                    '2 stronnicowe
                Select Case BackPageCount + (BackPageCount Mod 2)         'Zależnie ile zostało stron dodatkowych
                    Case 0
                        ExtraPageCount = 0
                    Case 2
                        ExtraPageCount = 1
                End Select
                SheetTotal = FoldCount + ExtraPageCount       'Ilość pełnych i ich uzupełniająca

        End Select


        ' A layout is built only when the mode string equals one of these two values. Any other
        ' string leaves only the counts updated.
        If M_JedenSzyty_CzySzyte = mms.Jedensz Then BuildSignatureLayout()
        If M_JedenSzyty_CzySzyte = mms.Szytosz Then BuildLayoutFromOptions(DolnyNrStrony, GornyNrStrony)
    End Sub

    Sub ComputeGroupLayout()

        '08122010- wymagane do JednySzyty_Podziel
        '27012011 - jak wiadomo wyżej - ma być pionowo! Czyli ta zmieniona!

        'Dzielenie jeden szyty arkusz
        LastMarkerIndex = Form_Glowna.DGW_ListaPlikowM.Rows.Count
        ' A group is the pages per sheet times SettingsFileWriter.RetryCount. It must not be 0,
        ' because the next line divides by it.
        GroupSize = SignatureSize * SettingsFileWriter.RetryCount         'Ile arkusi na sztos (zeszyt) - on zmieniany w Ustaw arkusze na sztos
        ' With 40 rows, 8 pages per sheet and RetryCount 2: GroupSize 16, GroupCount 2, FirstRow
        ' 32, LastRow 8, ActiveStep 1 and SegmentCount 3.
        GroupCount = LastMarkerIndex \ GroupSize          'Ile pełnych zeszytów na arkusz
        FirstRow = GroupCount * GroupSize         'Ile stron jest w pełnych zeszytach w sumie
        LastRow = LastMarkerIndex - FirstRow         'Ile stron zostało po pełnych zeszytach na reszte
        If FirstRow < LastMarkerIndex Then ActiveStep = 1 Else ActiveStep = 0                 'Sprawdza czy jest jeszcze jakiś ostatni zeszyt niezupełny, jeżeli resztka>0
        SegmentCount = GroupCount + ActiveStep           'Na ile zeszytów będziemy to dzielić

        ' This must run after the fields above are set, since BuildSegments reads them all.
        BuildSegments()                               '08122010 - przygotowuje tablicę stron z sygnaturami.
    End Sub

    ''' <summary>
    ''' Each row of DGW_ListaPlikowM counts as one page. This sets sheet totals and the labels on
    ''' Form_Glowna, and some options then reuse FoldCount for group counts.
    ''' </summary>
    Sub UpdatePrintSummary()
        'Dzielenie dla Normalnego wydruku formatu PDF z uwzględnieniem Grzbietu - w zeszytach
        '08122010 - nie musi być wymagane jakieś Grzbietu
        'IMPOZYCJA całości przy czytaniu PDF i kompletowaniu ich Automatycznym


        LastMarkerIndex = Form_Glowna.DGW_ListaPlikowM.Rows.Count     'ilość rekordów w DataViewie, czyli ilość stron
        Level8Count = 0 '(Okazało się potrzebne dla czytanie PDF - tutaj to jest za mało, coś mniej stron, więc nie wiem dlaczego nie doda stron)
        MarkerCount = 0                                         'zmienna mówiąca nam o ilości stron uzupełniających

        Level8Count = LastMarkerIndex

        ' With 37 rows on 8-page sheets FoldCount is 4 and BackPageCount is 5.
        FoldCount = LastMarkerIndex \ SignatureSize     'Ile pełnych arkuszy (\ - dzielenie całkowite)
        BackPageCount = LastMarkerIndex Mod SignatureSize    'Stron, które się nie zmieściły w pełnych arkuszach

        ' The / operator divides as floating point and the result is converted to Int32 on
        ' assignment. This is exact for even sizes, so 16 gives 8.
        HalfFoldSize = SignatureSize / 2               ' ROZWIĄZANIE BUGA BŁEDNEGO SYGNATUR WYRZUCIŁEM Z IF, GDYBY CO TO WRÓCIĆ NA /2
        'Żeby były dobre wartości do pętli For, które obsługują wczytywanie pdfów do przejrzenia

        SheetTotal = FoldCount
        ' The label is set before the empty check, so an empty list still shows 0.
        Form_Glowna.Label_StronDoImpozycji_M.Text = LastMarkerIndex         'Ile wczytałem

        If Form_Glowna.DGW_ListaPlikowM.RowCount = 0 Then Exit Sub
        Select Case SignatureSize                   'W zależności ile stron na arkusz
            Case 16             '16 stronnicowe
                ' For 46 rows on 16-page sheets SheetTotal is 2 + 3 = 5. An odd remainder counts
                ' as the next even one.
                Select Case BackPageCount + (BackPageCount Mod 2)         'Zależnie ile zostało stron dodatkowych
                    Case 14
                        ExtraPageCount = 3           'Dwie płyty 8 stronne i jedna 4 stronna, ponieważ powstają jeszcze: 3 strony i 1 strony
                        SheetTotal = SheetTotal + ExtraPageCount
                    Case 12
                        ExtraPageCount = 2           'Dwie płyty 8 stronne.
                        SheetTotal = SheetTotal + ExtraPageCount
                    Case 10
                        ExtraPageCount = 2           'Jedna płyta 8 i jedna 4 stronna, czyli 4 strony, bo powstaje jeszcze 2 strony. W PDFPrint dopiero tworze, dlatego jak moja Skywalker zadziała to wyjdzie 4 strony, a jak nie to będzie padało...
                        SheetTotal = SheetTotal + ExtraPageCount
                    Case 8
                        ExtraPageCount = 1           'Tylko jedna pełna płyta 8 stronna, wyszło tak, bo powstaje jeszcze 4 strony
                        SheetTotal = SheetTotal + ExtraPageCount
                    Case 6
                        ExtraPageCount = 2           'Bo dwie płyty 4 stronne
                        SheetTotal = SheetTotal + ExtraPageCount
                    Case 4
                        ExtraPageCount = 1
                        SheetTotal = SheetTotal + ExtraPageCount
                    Case 2, 16
                        ExtraPageCount = 1
                        SheetTotal = SheetTotal + ExtraPageCount
                    Case 0
                        ExtraPageCount = 0
                        SheetTotal = SheetTotal + ExtraPageCount
                End Select
            Case 12     '12 stronnicowe
                ' For 12-page sheets SheetTotal stays at full sheets only, and the partial sheet
                ' appears only in Label_IloscPelnychArkuszy_I as FoldCount + 1. For 28 rows
                ' SheetTotal is 2 and the label shows 3.
                Select Case BackPageCount         'Zależnie ile zostało stron dodatkowych
                    Case 10
                        ExtraPageCount = 1           'Tylko jedna pełna płyta 8 stronna, wyszło tak, bo powstaje jeszcze 4 strony
                        SheetTotal = SheetTotal
                        Form_Glowna.Label_IloscPelnychArkuszy_I.Text = FoldCount + 1

                    Case 8
                        ExtraPageCount = 1           'Tylko jedna pełna płyta 8 stronna, wyszło tak, bo powstaje jeszcze 4 strony
                        SheetTotal = SheetTotal
                        Form_Glowna.Label_IloscPelnychArkuszy_I.Text = FoldCount + 1

                    Case 6
                        ExtraPageCount = 1           'Tylko jedna pełna płyta 8 stronna, wyszło tak, bo powstaje jeszcze 4 strony
                        SheetTotal = SheetTotal
                        Form_Glowna.Label_IloscPelnychArkuszy_I.Text = FoldCount + 1

                    Case 4
                        ExtraPageCount = 1           'Tylko jedna pełna płyta 8 stronna, wyszło tak, bo powstaje jeszcze 4 strony
                        SheetTotal = SheetTotal
                        Form_Glowna.Label_IloscPelnychArkuszy_I.Text = FoldCount + 1
                    Case 2
                        ExtraPageCount = 1           'Tylko jedna pełna płyta 8 stronna, wyszło tak, bo powstaje jeszcze 4 strony
                        SheetTotal = SheetTotal
                        Form_Glowna.Label_IloscPelnychArkuszy_I.Text = FoldCount + 1
                    Case 0

                        ExtraPageCount = 0           'Bo dwie płyty 4 stronne
                        SheetTotal = SheetTotal + ExtraPageCount


                End Select
            Case 8      '8 stronnicowe
                Select Case BackPageCount + (BackPageCount Mod 2)         'Zależnie ile zostało stron dodatkowych
                    Case 6
                        ExtraPageCount = 2           'Bo dwie płyty 4 stronne
                        SheetTotal = SheetTotal + ExtraPageCount
                    Case 4
                        ExtraPageCount = 1
                        SheetTotal = SheetTotal + ExtraPageCount
                    Case 2, 8
                        ExtraPageCount = 1
                        SheetTotal = SheetTotal + ExtraPageCount
                    Case 0
                        ExtraPageCount = 0
                        SheetTotal = SheetTotal + ExtraPageCount
                End Select
            Case 4      '4 stronnicowe
                Select Case BackPageCount         'Zależnie ile zostało stron dodatkowych
                    Case 0
                        ExtraPageCount = 0
                        SheetTotal = SheetTotal + ExtraPageCount
                    Case 2
                        ExtraPageCount = 1
                        SheetTotal = SheetTotal + ExtraPageCount
                End Select
            Case 2                                    '2 stronnicowe
                Select Case BackPageCount         'Zależnie ile zostało stron dodatkowych
                    Case 0
                        ExtraPageCount = 0
                        SheetTotal = SheetTotal + ExtraPageCount
                End Select
        End Select

        'Patrzenie ile zeszytów, szycie.

        If FoldCount > 1 Then Level6Count = FoldCount - 1 Else Level6Count = 0       'Ile jest szytych grzbietów razem
        ' Level6Count is the number of joins between consecutive full sheets, FoldCount - 1, so 5
        ' sheets give 4 joins and 8 here. It uses the sheet-based FoldCount before the blocks
        ' below reassign it.
        DoubleSheets = Level6Count * 2                                'Ile jest szytych stron razem
        If Form_Glowna.ButtonItem_SzytoKlejona.Checked = True Then							'Czyli szyto-klejona w sztosie
            ' From here on FoldCount counts whole groups of SignatureSize * RetryCount pages, not
            ' sheets. SheetTotal above still holds the sheet count.
            FoldCount = Form_Glowna.DGW_ListaPlikowM.Rows.Count \ (SignatureSize * SettingsFileWriter.RetryCount)  'ile się zeszytów dzisiąt i zostanie 25zeszytow
            ' When FoldCount > 0 this equals the row count mod the group size. With 40 rows and a
            ' group of 16, FoldCount is 2 and 40 Mod 32 is 8. With no full group the whole row
            ' count is the remainder.
            If FoldCount > 0 Then ModRemainder = Form_Glowna.DGW_ListaPlikowM.Rows.Count Mod (FoldCount * SignatureSize * SettingsFileWriter.RetryCount) Else ModRemainder = Form_Glowna.DGW_ListaPlikowM.Rows.Count										'Porównuje czy jest reszta, jest reszta w tym przypadku 1 zeszyt 4 stronicowe

            ' ExtraPageCount now becomes a 0 or 1 flag for a partial group instead of a sheet
            ' count.
            If ModRemainder > 0 Then ExtraPageCount = 1 Else ExtraPageCount = 0									'Przyszły Flaga
        End If											'Koniec szytowaklejona
        'W końcu zostawiamy bez zmian.

        If Form_Glowna.ButtonItem_SzytoKlejonaCyfra.Checked = True Then							'Czyli szyto-klejona w sztosie
            ' This uses groups of 4 * SettingsFileWriter.Counter pages, and Counter must not be 0.
            ' If both options are checked this block runs last, so its FoldCount, ModRemainder and
            ' ExtraPageCount are kept.
            FoldCount = Form_Glowna.DGW_ListaPlikowM.Rows.Count \ (4 * SettingsFileWriter.Counter)  'ile się zeszytów dzisiąt i zostanie 25zeszytow
            If FoldCount > 0 Then ModRemainder = Form_Glowna.DGW_ListaPlikowM.Rows.Count Mod (FoldCount * 4 * SettingsFileWriter.Counter) Else ModRemainder = Form_Glowna.DGW_ListaPlikowM.Rows.Count										'Porównuje czy jest reszta, jest reszta w tym przypadku 1 zeszyt 4 stronicowe

            If ModRemainder > 0 Then ExtraPageCount = 1 Else ExtraPageCount = 0									'Przyszły Flaga
        End If


        With Form_Glowna
            'zaznaczam, że jest zeszyt. i z uwagi na to, że w jednym zeszycie są 4 strony plus flaga to trzeba dolonać tyle stron pustych
            'FoldCount - Ilość zeszytów   FoldCount * SignatureSize

            If .ButtonItem_ZeszytowaAWA.Checked = True Then FoldCount = FoldCount
            If .ButtonItem_KlejonaAOA.Checked = True Then FoldCount = FoldCount
        End With


    End Sub

End Module
End Namespace
