' Chooses a colour from the CMYK and spot settings on the Znaczniki_Sygnatura form. It then works
' out page offsets from the binding option checked on Form_Glowna and passes them, with that
' colour, to Rysuj_ZnacznikSG_poziomy or Rysuj_ZnacznikSG_pionowy. The layout's SignatureSize,
' ImpositionHelper.ModeName and the first FoldingSchemeParts entry together decide how many calls
' are made and which integer and Boolean arguments they get. Every input is read from shared form
' and static state when the method runs, so that state must be filled in first. The one piece of
' shared state this method writes directly is SettingsFileWriter.ResourceMap, and only when a
' named spot ink is used.
Imports System.IO.File

Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits Form


    ''' <summary>
    ''' Works on one sheet number, arkusz, and returns nothing. The three stages must stay in this
    ''' order: build kolor_sygnatury, then derive strona_nir, strona_ze and przesuniecie, then
    ''' dispatch on size, mode and scheme. Any combination of size, mode and scheme not listed below
    ''' draws nothing, because neither Select has a Case Else and each branch is guarded by its own
    ''' If.
    ''' </summary>
    Sub RysujZnacznikSG_na_nieparzystych(ByVal arkusz As Integer)

        ' kolor_sygnatury is passed unchanged to every drawing call in this method.
        Dim kolor_sygnatury As ceTe.DynamicPDF.Color = Nothing
        ' Process colour: each form percentage is divided by 100, so a C setting of 25 becomes
        ' 0.25 in the CmykColor. When zSG_Spot is True this colour is never built, and the block
        ' below supplies the colour instead.
        If My.Forms.Znaczniki_Sygnatura.zSG_Spot = False Then
            kolor_sygnatury = New ceTe.DynamicPDF.CmykColor(My.Forms.Znaczniki_Sygnatura.zSG_C / 100, My.Forms.Znaczniki_Sygnatura.zSG_M / 100, My.Forms.Znaczniki_Sygnatura.zSG_Y / 100, My.Forms.Znaczniki_Sygnatura.zSG_K / 100)
        End If
        If My.Forms.Znaczniki_Sygnatura.zSG_Spot = True Then
            ' Spot colour: the same CMYK fractions become the alternate values of a SpotColorInk
            ' named zSG_SpotName. zSG_SpotTinta is scaled the same way, so a tint of 50 gives 0.5.
            Dim s_c As New ceTe.DynamicPDF.CmykColor(My.Forms.Znaczniki_Sygnatura.zSG_C / 100, My.Forms.Znaczniki_Sygnatura.zSG_M / 100, My.Forms.Znaczniki_Sygnatura.zSG_Y / 100, My.Forms.Znaczniki_Sygnatura.zSG_K / 100)
            Dim s_si As New ceTe.DynamicPDF.SpotColorInk(My.Forms.Znaczniki_Sygnatura.zSG_SpotName, s_c)
            kolor_sygnatury = New ceTe.DynamicPDF.SpotColor(My.Forms.Znaczniki_Sygnatura.zSG_SpotTinta / 100, s_si)

            ' When the spot name equals text 16958, the ink built just above is discarded and the
            ' shared ImpositionHelper.RegistrationSpotInk is used with the same tint. In that case
            ' the CMYK settings have no effect on the resulting colour.
            If My.Forms.Znaczniki_Sygnatura.zSG_SpotName = Resources2.StringTable.LookupText(16958) Then
                kolor_sygnatury = New ceTe.DynamicPDF.SpotColor(My.Forms.Znaczniki_Sygnatura.zSG_SpotTinta / 100, Imposition.ImpositionHelper.RegistrationSpotInk)
            End If

            ' Every other spot name is recorded in ResourceMap with its four raw percentages,
            ' before division, joined by text 16998. The name is removed before it is added, so
            ' the entry holds the values current at this call even if an earlier sheet already
            ' registered the same name.
            If My.Forms.Znaczniki_Sygnatura.zSG_SpotName <> Resources2.StringTable.LookupText(16958) Then
                SettingsExport.SettingsFileWriter.ResourceMap.Remove(My.Forms.Znaczniki_Sygnatura.zSG_SpotName)
                SettingsExport.SettingsFileWriter.ResourceMap.Add(My.Forms.Znaczniki_Sygnatura.zSG_SpotName, My.Forms.Znaczniki_Sygnatura.zSG_C & Resources2.StringTable.LookupText(16998) & My.Forms.Znaczniki_Sygnatura.zSG_M & Resources2.StringTable.LookupText(16998) & My.Forms.Znaczniki_Sygnatura.zSG_Y & Resources2.StringTable.LookupText(16998) & My.Forms.Znaczniki_Sygnatura.zSG_K)
            End If
        End If


        ' Both values stay 0 unless one of the three binding buttons is checked. With none
        ' checked, neither Select below runs either, so nothing is drawn.
        Dim strona_nir As Integer = 0
        Dim strona_ze As Integer = 0

        ' KlejonaAOA and SzytoKlejonaCyfra both take FoldCount and ExtraPageCount. The checks are
        ' independent Ifs, so if several buttons were checked the later block wins, and
        ' SzytoKlejona, tested last, would override both values.
        If My.Forms.Form_Glowna.ButtonItem_KlejonaAOA.Checked = True Then
            strona_nir = PrintLayout.SheetLayout.FoldCount
        End If
        If My.Forms.Form_Glowna.ButtonItem_KlejonaAOA.Checked = True Then
            strona_ze = PrintLayout.SheetLayout.ExtraPageCount
        End If

        If My.Forms.Form_Glowna.ButtonItem_SzytoKlejonaCyfra.Checked = True Then
            strona_nir = PrintLayout.SheetLayout.FoldCount
        End If
        If My.Forms.Form_Glowna.ButtonItem_SzytoKlejonaCyfra.Checked = True Then
            strona_ze = PrintLayout.SheetLayout.ExtraPageCount
        End If


        ' For SzytoKlejona the pair comes from GroupCount and ActiveStep instead.
        If My.Forms.Form_Glowna.ButtonItem_SzytoKlejona.Checked = True Then
            strona_nir = PrintLayout.SheetLayout.GroupCount
        End If
        If My.Forms.Form_Glowna.ButtonItem_SzytoKlejona.Checked = True Then
            strona_ze = PrintLayout.SheetLayout.ActiveStep
        End If

        ' przesuniecie is the second argument of most draw calls below. For KlejonaAOA it is
        ' SheetTotal; for the other two options it is strona_nir + strona_ze, so GroupCount 6 and
        ' ActiveStep 2 give 8. SzytoKlejonaCyfra is tested last, so it decides the value if
        ' several options are checked.
        Dim przesuniecie As Integer = 0

        If My.Forms.Form_Glowna.ButtonItem_KlejonaAOA.Checked = True Then
            przesuniecie = PrintLayout.SheetLayout.SheetTotal
        End If

        If My.Forms.Form_Glowna.ButtonItem_SzytoKlejona.Checked = True Then
            przesuniecie = strona_nir + strona_ze
        End If
        If My.Forms.Form_Glowna.ButtonItem_SzytoKlejonaCyfra.Checked = True Then
            przesuniecie = strona_nir + strona_ze
        End If
        ' This table serves KlejonaAOA and SzytoKlejona together. SzytoKlejonaCyfra has its own
        ' table further down, with partly different scheme texts and more calls per scheme; if
        ' buttons from both groups were checked, both tables would draw.
        If My.Forms.Form_Glowna.ButtonItem_KlejonaAOA.Checked = True Or My.Forms.Form_Glowna.ButtonItem_SzytoKlejona.Checked = True Then


            Select Case PrintLayout.SheetLayout.SignatureSize
                ' Size 2: each mode and scheme pair makes exactly one call, with mode 28476 using
                ' Rysuj_ZnacznikSG_poziomy and mode 17202 using Rysuj_ZnacznikSG_pionowy. And does
                ' not short-circuit, so both comparisons are evaluated every time.
                Case 2

                    If Imposition.ImpositionHelper.ModeName = Resources2.StringTable.LookupText(28476) And PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(106388) Then
                        Rysuj_ZnacznikSG_poziomy(arkusz, przesuniecie, 1, 0, False, kolor_sygnatury)
                    End If

                    If Imposition.ImpositionHelper.ModeName = Resources2.StringTable.LookupText(28476) And PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(106464) Then
                        Rysuj_ZnacznikSG_poziomy(arkusz, przesuniecie, 1, 1, True, kolor_sygnatury)
                    End If

                    If Imposition.ImpositionHelper.ModeName = Resources2.StringTable.LookupText(17202) And PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(106388) Then
                        Rysuj_ZnacznikSG_pionowy(arkusz, przesuniecie, 0, 1, True, kolor_sygnatury)
                    End If

                    If Imposition.ImpositionHelper.ModeName = Resources2.StringTable.LookupText(17202) And PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(106464) Then
                        Rysuj_ZnacznikSG_pionowy(arkusz, przesuniecie, 1, 1, False, kolor_sygnatury)
                    End If


                ' Size 4: both modes call Rysuj_ZnacznikSG_pionowy with 1, 1 and differ only in
                ' the flag: True for scheme 115068 and False for 115078. The mode test therefore
                ' changes nothing here except that a ModeName matching neither text draws nothing.
                Case 4

                    If Imposition.ImpositionHelper.ModeName = Resources2.StringTable.LookupText(28476) And PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(115068) Then
                        Rysuj_ZnacznikSG_pionowy(arkusz, przesuniecie, 1, 1, True, kolor_sygnatury)
                    End If

                    If Imposition.ImpositionHelper.ModeName = Resources2.StringTable.LookupText(28476) And PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(115078) Then
                        Rysuj_ZnacznikSG_pionowy(arkusz, przesuniecie, 1, 1, False, kolor_sygnatury)
                    End If

                    If Imposition.ImpositionHelper.ModeName = Resources2.StringTable.LookupText(17202) And PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(115068) Then
                        Rysuj_ZnacznikSG_pionowy(arkusz, przesuniecie, 1, 1, True, kolor_sygnatury)
                    End If

                    If Imposition.ImpositionHelper.ModeName = Resources2.StringTable.LookupText(17202) And PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(115078) Then
                        Rysuj_ZnacznikSG_pionowy(arkusz, przesuniecie, 1, 1, False, kolor_sygnatury)
                    End If


                ' Size 8: the mode picks the routine and the scheme picks the two integers and the
                ' flag. For example, scheme 115322 in mode 28476 calls Rysuj_ZnacznikSG_poziomy
                ' with 2, 1, True.
                Case 8

                    If Imposition.ImpositionHelper.ModeName = Resources2.StringTable.LookupText(28476) Then


                        If PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(115322) Then
                            Rysuj_ZnacznikSG_poziomy(arkusz, przesuniecie, 2, 1, True, kolor_sygnatury)
                        End If

                        If PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(115340) Then
                            Rysuj_ZnacznikSG_poziomy(arkusz, przesuniecie, 1, 1, False, kolor_sygnatury)
                        End If

                        If PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(115358) Then
                            Rysuj_ZnacznikSG_poziomy(arkusz, przesuniecie, 2, 1, False, kolor_sygnatury)
                        End If

                        If PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(115376) Then
                            Rysuj_ZnacznikSG_poziomy(arkusz, przesuniecie, 1, 1, True, kolor_sygnatury)
                        End If

                    End If

                    If Imposition.ImpositionHelper.ModeName = Resources2.StringTable.LookupText(17202) Then


                        If PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(115994) Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, przesuniecie, 1, 1, True, kolor_sygnatury)
                        End If

                        If PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(116012) Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, przesuniecie, 1, 2, False, kolor_sygnatury)
                        End If

                        If PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(116030) Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, przesuniecie, 1, 2, True, kolor_sygnatury)
                        End If

                        If PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(116048) Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, przesuniecie, 1, 1, False, kolor_sygnatury)
                        End If

                    End If


                ' Size 12 does not test ModeName and uses Rysuj_ZnacznikSG_poziomy for every
                ' scheme. The first four schemes make one call with przesuniecie; schemes 110718
                ' and 110762 instead draw three marks per sheet, with a page-based first argument
                ' and x as the offset.
                Case 12

                    If PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(110614) Then
                        Rysuj_ZnacznikSG_poziomy(arkusz, przesuniecie, 3, 1, True, kolor_sygnatury)
                    End If

                    If PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(110640) Then
                        Rysuj_ZnacznikSG_poziomy(arkusz, przesuniecie, 1, 1, False, kolor_sygnatury)
                    End If

                    If PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(110666) Then
                        Rysuj_ZnacznikSG_poziomy(arkusz, przesuniecie, 3, 1, True, kolor_sygnatury)
                    End If

                    If PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(110692) Then
                        Rysuj_ZnacznikSG_poziomy(arkusz, przesuniecie, 1, 1, False, kolor_sygnatury)
                    End If

                    If PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(110718) Then
                        ' x replaces przesuniecie for this scheme and depends on BackPageCount.
                        ' With strona_nir 4 and strona_ze 1, a count of 10 gives 4*3+3+1 = 16, a
                        ' count of 8 gives 15, and counts of 2, 4 or 6 give 13; any other count
                        ' leaves x at 0.
                        Dim x As Single = 0
                        If PrintLayout.SheetLayout.BackPageCount = 10 Then x = strona_nir * 3 + 3 + strona_ze
                        If PrintLayout.SheetLayout.BackPageCount = 8 Then x = strona_nir * 3 + 2 + strona_ze
                        If PrintLayout.SheetLayout.BackPageCount = 4 Then x = strona_nir * 3 + strona_ze
                        If PrintLayout.SheetLayout.BackPageCount = 2 Then x = strona_nir * 3 + strona_ze
                        If PrintLayout.SheetLayout.BackPageCount = 6 Then x = strona_nir * 3 + strona_ze
                        ' Before the last sheet, the first argument is a page number from three
                        ' pages per sheet: arkusz 2 gives 6, 5 and 4 for positions 1, 2 and 3. The
                        ' position-1 call is skipped when the grid cell in column 56644 at row
                        ' arkusz equals text 56692 followed by Messages.ResourceStringSB. For
                        ' arkusz above SheetTotal, nothing is drawn.
                        If arkusz < PrintLayout.SheetLayout.SheetTotal Then
                            If CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(56644), arkusz).Value) <> Resources2.StringTable.LookupText(56692) & Messages.ResourceStringSB Then
                                Rysuj_ZnacznikSG_poziomy((arkusz - 1) * 3 + 3, x, 1, 1, True, kolor_sygnatury)
                            End If
                            Rysuj_ZnacznikSG_poziomy((arkusz - 1) * 3 + 2, x, 2, 1, True, kolor_sygnatury)
                            Rysuj_ZnacznikSG_poziomy((arkusz - 1) * 3 + 1, x, 3, 1, True, kolor_sygnatury)
                        End If

                        ' On the last sheet the page numbers are shifted back by strona_ze * 2,
                        ' and the grid check is not made. With BackPageCount 8 they start one
                        ' lower: arkusz 5 and strona_ze 1 give 12, 11 and 10, against 13, 12 and
                        ' 11 for other counts.
                        If PrintLayout.SheetLayout.BackPageCount = 8 Then
                            If arkusz = PrintLayout.SheetLayout.SheetTotal Then
                                Rysuj_ZnacznikSG_poziomy((arkusz - 1) * 3 + 2 - strona_ze * 2, x, 1, 1, True, kolor_sygnatury)
                                Rysuj_ZnacznikSG_poziomy((arkusz - 1) * 3 + 1 - strona_ze * 2, x, 2, 1, True, kolor_sygnatury)
                                Rysuj_ZnacznikSG_poziomy((arkusz - 1) * 3 + 0 - strona_ze * 2, x, 3, 1, True, kolor_sygnatury)
                            End If
                        Else
                            If arkusz = PrintLayout.SheetLayout.SheetTotal Then
                                Rysuj_ZnacznikSG_poziomy((arkusz - 1) * 3 + 3 - strona_ze * 2, x, 1, 1, True, kolor_sygnatury)
                                Rysuj_ZnacznikSG_poziomy((arkusz - 1) * 3 + 2 - strona_ze * 2, x, 2, 1, True, kolor_sygnatury)
                                Rysuj_ZnacznikSG_poziomy((arkusz - 1) * 3 + 1 - strona_ze * 2, x, 3, 1, True, kolor_sygnatury)
                            End If
                        End If

                    End If

                    ' Same structure as the scheme above, but with the flag False and the page
                    ' numbers running upward. Here arkusz 2 gives 4, 5 and 6 for positions 1, 2
                    ' and 3, and the grid check can skip the position-1 call at page 4.
                    If PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(110762) Then
                        Dim x As Single = 0
                        If PrintLayout.SheetLayout.BackPageCount = 10 Then x = strona_nir * 3 + 3 + strona_ze
                        If PrintLayout.SheetLayout.BackPageCount = 8 Then x = strona_nir * 3 + 2 + strona_ze
                        If PrintLayout.SheetLayout.BackPageCount = 4 Then x = strona_nir * 3 + strona_ze
                        If PrintLayout.SheetLayout.BackPageCount = 2 Then x = strona_nir * 3 + strona_ze
                        If PrintLayout.SheetLayout.BackPageCount = 6 Then x = strona_nir * 3 + strona_ze
                        If arkusz < PrintLayout.SheetLayout.SheetTotal Then
                            If CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(56644), arkusz).Value) <> Resources2.StringTable.LookupText(56692) & Messages.ResourceStringSB Then
                                Rysuj_ZnacznikSG_poziomy((arkusz - 1) * 3 + 1, x, 1, 1, False, kolor_sygnatury)
                            End If
                            Rysuj_ZnacznikSG_poziomy((arkusz - 1) * 3 + 2, x, 2, 1, False, kolor_sygnatury)
                            Rysuj_ZnacznikSG_poziomy((arkusz - 1) * 3 + 3, x, 3, 1, False, kolor_sygnatury)
                        End If

                        ' Last sheet, with the same shift by strona_ze * 2. For arkusz 5 and
                        ' strona_ze 1, BackPageCount 8 gives 10, 11 and 12, and other counts give
                        ' 11, 12 and 13.
                        If PrintLayout.SheetLayout.BackPageCount = 8 Then
                            If arkusz = PrintLayout.SheetLayout.SheetTotal Then
                                Rysuj_ZnacznikSG_poziomy((arkusz - 1) * 3 + 0 - strona_ze * 2, x, 1, 1, False, kolor_sygnatury)
                                Rysuj_ZnacznikSG_poziomy((arkusz - 1) * 3 + 1 - strona_ze * 2, x, 2, 1, False, kolor_sygnatury)
                                Rysuj_ZnacznikSG_poziomy((arkusz - 1) * 3 + 2 - strona_ze * 2, x, 3, 1, False, kolor_sygnatury)
                            End If
                        Else
                            If arkusz = PrintLayout.SheetLayout.SheetTotal Then
                                Rysuj_ZnacznikSG_poziomy((arkusz - 1) * 3 + 1 - strona_ze * 2, x, 1, 1, False, kolor_sygnatury)
                                Rysuj_ZnacznikSG_poziomy((arkusz - 1) * 3 + 2 - strona_ze * 2, x, 2, 1, False, kolor_sygnatury)
                                Rysuj_ZnacznikSG_poziomy((arkusz - 1) * 3 + 3 - strona_ze * 2, x, 3, 1, False, kolor_sygnatury)
                            End If
                        End If

                    End If

                ' Size 16, mode 28476: eight schemes each make one Rysuj_ZnacznikSG_pionowy call.
                ' A third argument of 3 always comes with True and a third argument of 1 with
                ' False.
                Case 16

                    If Imposition.ImpositionHelper.ModeName = Resources2.StringTable.LookupText(28476) Then

                        If PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(111916) Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, przesuniecie, 3, 1, True, kolor_sygnatury)
                        End If

                        If PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(111942) Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, przesuniecie, 1, 2, False, kolor_sygnatury)
                        End If

                        If PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(111968) Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, przesuniecie, 3, 1, True, kolor_sygnatury)
                        End If

                        If PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(111994) Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, przesuniecie, 1, 2, False, kolor_sygnatury)
                        End If

                        If PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(112020) Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, przesuniecie, 3, 2, True, kolor_sygnatury)
                        End If

                        If PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(112046) Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, przesuniecie, 1, 1, False, kolor_sygnatury)
                        End If

                        If PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(112072) Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, przesuniecie, 3, 2, True, kolor_sygnatury)
                        End If

                        If PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(112098) Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, przesuniecie, 1, 1, False, kolor_sygnatury)
                        End If

                        ' Scheme 112124 counts two pages per sheet: the first argument is (arkusz
                        ' - 1) * 2 + 1, so arkusz 3 gives 5, and the offset is strona_nir * 2 +
                        ' strona_ze, so 4 and 1 give 9. On the last sheet ExtraPageCount is
                        ' subtracted, read straight from the layout rather than through strona_ze,
                        ' so a last arkusz 3 with ExtraPageCount 1 gives 4.
                        If PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(112124) Then
                            If arkusz < PrintLayout.SheetLayout.SheetTotal Then
                                Rysuj_ZnacznikSG_pionowy((arkusz - 1) * 2 + 1, strona_nir * 2 + strona_ze, 3, 2, False, kolor_sygnatury)
                            End If

                            If arkusz = PrintLayout.SheetLayout.SheetTotal Then
                                Rysuj_ZnacznikSG_pionowy((arkusz - 1) * 2 + 1 - PrintLayout.SheetLayout.ExtraPageCount, strona_nir * 2 + strona_ze, 3, 2, False, kolor_sygnatury)
                            End If

                        End If

                    End If

                    ' Mode 17202 at size 16 uses Rysuj_ZnacznikSG_poziomy instead, with the third
                    ' integer running 2, 3, 4, 1, 4 across its five schemes.
                    If Imposition.ImpositionHelper.ModeName = Resources2.StringTable.LookupText(17202) Then


                        If PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(113362) Then
                            Rysuj_ZnacznikSG_poziomy(arkusz, przesuniecie, 2, 1, True, kolor_sygnatury)
                        End If

                        If PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(113388) Then
                            Rysuj_ZnacznikSG_poziomy(arkusz, przesuniecie, 3, 1, False, kolor_sygnatury)
                        End If

                        If PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(113414) Then
                            Rysuj_ZnacznikSG_poziomy(arkusz, przesuniecie, 4, 1, True, kolor_sygnatury)
                        End If

                        If PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(113440) Then
                            Rysuj_ZnacznikSG_poziomy(arkusz, przesuniecie, 1, 1, False, kolor_sygnatury)
                        End If

                        If PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(113466) Then
                            Rysuj_ZnacznikSG_poziomy(arkusz, przesuniecie, 4, 1, True, kolor_sygnatury)
                        End If

                    End If

            End Select

        End If

        ' Table used when SzytoKlejonaCyfra is checked; with only this button checked,
        ' przesuniecie is FoldCount + ExtraPageCount. Schemes 106598, 106642 and 106686 are shared
        ' across sizes, and from size 8 upward a single scheme makes two to four calls per sheet.
        If My.Forms.Form_Glowna.ButtonItem_SzytoKlejonaCyfra.Checked = True Then

            Select Case PrintLayout.SheetLayout.SignatureSize

                ' Size 4 gives the same calls for either mode, because both texts are accepted by
                ' one Or test.
                Case 4
                    If Imposition.ImpositionHelper.ModeName = Resources2.StringTable.LookupText(28476) Or Imposition.ImpositionHelper.ModeName = Resources2.StringTable.LookupText(17202) Then

                        If PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(115068) Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, przesuniecie, 1, 1, True, kolor_sygnatury)
                        End If

                        If PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(115078) Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, przesuniecie, 1, 1, False, kolor_sygnatury)
                        End If

                    End If


                ' Size 8: each scheme draws two marks. Schemes 106598 and 106642 give the two
                ' positions opposite flags, swapped between the two schemes, and 106686 sets both
                ' flags True. Mode 28476 varies the third integer of Rysuj_ZnacznikSG_poziomy,
                ' while mode 17202 varies the fourth integer of Rysuj_ZnacznikSG_pionowy.
                Case 8

                    If Imposition.ImpositionHelper.ModeName = Resources2.StringTable.LookupText(28476) Then


                        If PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(106598) Then
                            Rysuj_ZnacznikSG_poziomy(arkusz, przesuniecie, 2, 1, True, kolor_sygnatury)
                            Rysuj_ZnacznikSG_poziomy(arkusz, przesuniecie, 1, 1, False, kolor_sygnatury)
                        End If

                        If PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(106642) Then
                            Rysuj_ZnacznikSG_poziomy(arkusz, przesuniecie, 1, 1, True, kolor_sygnatury)
                            Rysuj_ZnacznikSG_poziomy(arkusz, przesuniecie, 2, 1, False, kolor_sygnatury)
                        End If

                        If PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(106686) Then
                            Rysuj_ZnacznikSG_poziomy(arkusz, przesuniecie, 1, 1, True, kolor_sygnatury)
                            Rysuj_ZnacznikSG_poziomy(arkusz, przesuniecie, 2, 1, True, kolor_sygnatury)
                        End If

                    End If

                    If Imposition.ImpositionHelper.ModeName = Resources2.StringTable.LookupText(17202) Then


                        If PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(106598) Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, przesuniecie, 1, 1, False, kolor_sygnatury)
                            Rysuj_ZnacznikSG_pionowy(arkusz, przesuniecie, 1, 2, True, kolor_sygnatury)
                        End If

                        If PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(106642) Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, przesuniecie, 1, 2, False, kolor_sygnatury)
                            Rysuj_ZnacznikSG_pionowy(arkusz, przesuniecie, 1, 1, True, kolor_sygnatury)
                        End If

                        If PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(106686) Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, przesuniecie, 1, 2, True, kolor_sygnatury)
                            Rysuj_ZnacznikSG_pionowy(arkusz, przesuniecie, 1, 1, True, kolor_sygnatury)
                        End If

                    End If


                ' Size 12 recognises only scheme 106598 and, as in the table above, does not test
                ' ModeName. It draws at positions 3, 2 and 1, all with True; any other scheme
                ' draws nothing.
                Case 12

                    If PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(106598) Then
                        Rysuj_ZnacznikSG_poziomy(arkusz, przesuniecie, 3, 1, True, kolor_sygnatury)
                        Rysuj_ZnacznikSG_poziomy(arkusz, przesuniecie, 2, 1, True, kolor_sygnatury)
                        Rysuj_ZnacznikSG_poziomy(arkusz, przesuniecie, 1, 1, True, kolor_sygnatury)
                    End If

                ' Size 16, mode 28476: four Rysuj_ZnacznikSG_pionowy calls cover the pairs (3,1),
                ' (1,1), (3,2) and (1,2). Scheme 106598 sets the flag False for second integer 1
                ' and True for 2, 106642 does the reverse, and 106686 uses True for all four.
                Case 16

                    If Imposition.ImpositionHelper.ModeName = Resources2.StringTable.LookupText(28476) Then


                        If PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(106598) Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, przesuniecie, 3, 1, False, kolor_sygnatury)
                            Rysuj_ZnacznikSG_pionowy(arkusz, przesuniecie, 1, 1, False, kolor_sygnatury)
                            Rysuj_ZnacznikSG_pionowy(arkusz, przesuniecie, 3, 2, True, kolor_sygnatury)
                            Rysuj_ZnacznikSG_pionowy(arkusz, przesuniecie, 1, 2, True, kolor_sygnatury)
                        End If

                        If PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(106642) Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, przesuniecie, 3, 1, True, kolor_sygnatury)
                            Rysuj_ZnacznikSG_pionowy(arkusz, przesuniecie, 1, 1, True, kolor_sygnatury)
                            Rysuj_ZnacznikSG_pionowy(arkusz, przesuniecie, 3, 2, False, kolor_sygnatury)
                            Rysuj_ZnacznikSG_pionowy(arkusz, przesuniecie, 1, 2, False, kolor_sygnatury)

                        End If

                        If PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(106686) Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, przesuniecie, 3, 1, True, kolor_sygnatury)
                            Rysuj_ZnacznikSG_pionowy(arkusz, przesuniecie, 1, 1, True, kolor_sygnatury)
                            Rysuj_ZnacznikSG_pionowy(arkusz, przesuniecie, 3, 2, True, kolor_sygnatury)
                            Rysuj_ZnacznikSG_pionowy(arkusz, przesuniecie, 1, 2, True, kolor_sygnatury)
                        End If

                    End If

                    ' Mode 17202 uses Rysuj_ZnacznikSG_poziomy at positions 1 to 4 with second
                    ' integer 1. Scheme 106598 alternates False, True, False, True; 106642 starts
                    ' with True instead; and 106686 is True at every position.
                    If Imposition.ImpositionHelper.ModeName = Resources2.StringTable.LookupText(17202) Then


                        If PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(106598) Then
                            Rysuj_ZnacznikSG_poziomy(arkusz, przesuniecie, 1, 1, False, kolor_sygnatury)
                            Rysuj_ZnacznikSG_poziomy(arkusz, przesuniecie, 2, 1, True, kolor_sygnatury)
                            Rysuj_ZnacznikSG_poziomy(arkusz, przesuniecie, 3, 1, False, kolor_sygnatury)
                            Rysuj_ZnacznikSG_poziomy(arkusz, przesuniecie, 4, 1, True, kolor_sygnatury)
                        End If

                        If PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(106642) Then
                            Rysuj_ZnacznikSG_poziomy(arkusz, przesuniecie, 1, 1, True, kolor_sygnatury)
                            Rysuj_ZnacznikSG_poziomy(arkusz, przesuniecie, 2, 1, False, kolor_sygnatury)
                            Rysuj_ZnacznikSG_poziomy(arkusz, przesuniecie, 3, 1, True, kolor_sygnatury)
                            Rysuj_ZnacznikSG_poziomy(arkusz, przesuniecie, 4, 1, False, kolor_sygnatury)
                        End If

                        If PrintLayout.SheetLayout.FoldingSchemeParts(0) = Resources2.StringTable.LookupText(106686) Then
                            Rysuj_ZnacznikSG_poziomy(arkusz, przesuniecie, 1, 1, True, kolor_sygnatury)
                            Rysuj_ZnacznikSG_poziomy(arkusz, przesuniecie, 2, 1, True, kolor_sygnatury)
                            Rysuj_ZnacznikSG_poziomy(arkusz, przesuniecie, 3, 1, True, kolor_sygnatury)
                            Rysuj_ZnacznikSG_poziomy(arkusz, przesuniecie, 4, 1, True, kolor_sygnatury)
                        End If

                    End If

            End Select

        End If


    End Sub

End Class
End Namespace
