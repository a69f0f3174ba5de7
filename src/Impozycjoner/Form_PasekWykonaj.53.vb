Imports ceTe.DynamicPDF
Imports Imposition
Imports PrintLayout
Imports SettingsExport

Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the collation marks for one incomplete sheet in the colour chosen from settings.
    ''' oznaczenie selects which pages are marked: "PARZYSTA", "NIEPARZYSTA", both in either order,
    ''' or a looked-up text. Any combination of signature size, ModeName, print side and oznaczenie
    ''' not matched below draws nothing, but a non-Black spot name is still written to the resource
    ''' map.
    ''' </summary>
    Public Sub RysujZnacznikSG_na_niepelnych(ByVal arkusz As Integer, ByVal oznaczenie As String)
        ' Every mark drawn in this call shares this one colour. If zSG_Spot is a Boolean, exactly
        ' one of the two checks below is true, so the colour is set before the Select. The colour
        ' work and the resource map update also run when the Select then draws nothing.
        Dim zSG_color As Color
        If Znaczniki_Sygnatura.zSG_Spot = False Then
            ' Settings hold percentages, and dividing by 100 gives the 0 to 1 range the colour
            ' takes, e.g. M 40 becomes 0.4. The / operator always divides in floating point, so
            ' whole-number settings do not truncate to 0.
            zSG_color = New CmykColor(Znaczniki_Sygnatura.zSG_C / 100, Znaczniki_Sygnatura.zSG_M / 100, Znaczniki_Sygnatura.zSG_Y / 100, Znaczniki_Sygnatura.zSG_K / 100)
        End If
        If Znaczniki_Sygnatura.zSG_Spot = True Then
            ' The same four percentages feed both branches, so the process colour and the spot
            ' ink's alternate match for a given setting. For example, C 20, M 0, Y 0 and K 10 give
            ' 0.2, 0, 0 and 0.1 either way.
            Dim zSG_barwa_CMYK As New CmykColor(Znaczniki_Sygnatura.zSG_C / 100, Znaczniki_Sygnatura.zSG_M / 100, Znaczniki_Sygnatura.zSG_Y / 100, Znaczniki_Sygnatura.zSG_K / 100)
            ' The ink is named by zSG_SpotName, which is also the key written to the resource map
            ' below. For any name other than Black, the ink drawn and the stored entry share one
            ' name.
            Dim zSG_barwa_SPOT As New SpotColorInk(Znaczniki_Sygnatura.zSG_SpotName, zSG_barwa_CMYK)
            ' The tint is a percentage too, so 50 gives a 0.5 tint of the named ink, with the CMYK
            ' values above as its alternate.
            zSG_color = New SpotColor(Znaczniki_Sygnatura.zSG_SpotTinta / 100, zSG_barwa_SPOT)
            ' A spot named exactly "Black" is rebuilt on the registration spot ink with the same
            ' tint. The CMYK alternate built above is then unused.
            If Znaczniki_Sygnatura.zSG_SpotName = "Black" Then
                ' The test is an exact string comparison. A name such as "Black " with a trailing
                ' space does not match, so it keeps its own ink and gets its own resource map
                ' entry.
                zSG_color = New SpotColor(Znaczniki_Sygnatura.zSG_SpotTinta / 100, ImpositionHelper.RegistrationSpotInk)
            End If
            ' "Black" maps to the registration ink and is never written to the resource map. Any
            ' other name is removed before it is added, so the entry always carries the latest
            ' CMYK values and the Add never meets an existing key. The stored value joins the
            ' percentages with "#", e.g. C 0, M 100, Y 0, K 0 gives "0#100#0#0".
            If Znaczniki_Sygnatura.zSG_SpotName <> "Black" Then
                SettingsFileWriter.ResourceMap.Remove(Znaczniki_Sygnatura.zSG_SpotName)
                SettingsFileWriter.ResourceMap.Add(Znaczniki_Sygnatura.zSG_SpotName, (Znaczniki_Sygnatura.zSG_C & "#" & Znaczniki_Sygnatura.zSG_M & "#" & Znaczniki_Sygnatura.zSG_Y & "#" & Znaczniki_Sygnatura.zSG_K))
            End If
        End If

        ' klejone is the second argument of every draw except the size 12 offsets and the last
        ' size 16 branch. KlejonaAOA sets it to SheetTotal and SzytoKlejona to GroupCount +
        ' ActiveStep. SzytoKlejonaCyfra, or no binding option at all, leaves it at 0. If both are
        ' checked, SzytoKlejona wins because it is assigned last.
        Dim klejone As Integer = 0
        ' The buttons are read when this method runs, so the marks follow the binding option
        ' checked at that moment. A button changed after the call has no effect on marks already
        ' drawn.
        If Form_Glowna.ButtonItem_KlejonaAOA.Checked = True Then klejone = SheetLayout.SheetTotal
        ' Example: with SzytoKlejona checked, GroupCount 5 and ActiveStep 2 give klejone 7. That
        ' holds whatever KlejonaAOA says, because this assignment comes second.
        If Form_Glowna.ButtonItem_SzytoKlejona.Checked = True Then klejone = SheetLayout.GroupCount + SheetLayout.ActiveStep

        ' klejoneX and klejoneY feed only the size 12 offsets and the last size 16 LP+ branch.
        ' Each later check overwrites the earlier ones, so SzytoKlejona takes precedence over
        ' KlejonaAOA and SzytoKlejonaCyfra.
        Dim klejoneX As Integer = 0
        Dim klejoneY As Integer = 0

        ' With KlejonaAOA or SzytoKlejonaCyfra the pair is FoldCount and ExtraPageCount, and with
        ' SzytoKlejona it is GroupCount and ActiveStep. The same two values shape both the size 12
        ' offset and the size 16 sheet shift, so changing them moves marks in both places.
        If Form_Glowna.ButtonItem_KlejonaAOA.Checked = True Then klejoneX = SheetLayout.FoldCount
        If Form_Glowna.ButtonItem_KlejonaAOA.Checked = True Then klejoneY = SheetLayout.ExtraPageCount

        If Form_Glowna.ButtonItem_SzytoKlejonaCyfra.Checked = True Then klejoneX = SheetLayout.FoldCount
        If Form_Glowna.ButtonItem_SzytoKlejonaCyfra.Checked = True Then klejoneY = SheetLayout.ExtraPageCount

        If Form_Glowna.ButtonItem_SzytoKlejona.Checked = True Then klejoneX = SheetLayout.GroupCount
        If Form_Glowna.ButtonItem_SzytoKlejona.Checked = True Then klejoneY = SheetLayout.ActiveStep

        ' Only sizes 4, 8, 12 and 16 draw. Size 2 and any other size leave the sheet without
        ' marks.
        Select Case SheetLayout.SignatureSize
            ' Size 4 marks only the "NIEPARZYSTA" page. Both modes draw the same single vertical
            ' mark, passing True on RECTO and False on VERSO.
            Case 4
                'SYGNATURA POJEDYNCZA, EXPORT STRONA 1
                If ImpositionHelper.ModeName = "LP+" _
                    And SheetLayout.tryb_drukowania(0) = "RECTO" AndAlso oznaczenie = "NIEPARZYSTA" Then
                    ' The condition groups as (ModeName And side) AndAlso oznaczenie, because And
                    ' and AndAlso share one precedence level and bind left to right. And does not
                    ' short-circuit, so tryb_drukowania(0) is read whatever the mode, and the
                    ' array must have that element. At this size the side is compared with the
                    ' literal "RECTO" rather than a looked-up text.
                    Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 1, 1, True, zSG_color)
                End If
                'SYGNATURA POJEDYNCZA, EXPORT STRONA 2
                If ImpositionHelper.ModeName = "LP+" _
                    And SheetLayout.tryb_drukowania(0) = "VERSO" AndAlso oznaczenie = "NIEPARZYSTA" Then
                    ' This VERSO call differs from the RECTO one only in passing False. The print
                    ' side therefore decides just that flag, while positions 1, 1 and the klejone
                    ' argument stay the same.
                    Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 1, 1, False, zSG_color)
                End If
                'SYGNATURA POJEDYNCZA, EXPORT STRONA 1 OBROTKA
                If ImpositionHelper.ModeName = "LP+OBROTKA" _
                    And SheetLayout.tryb_drukowania(0) = "RECTO" AndAlso oznaczenie = "NIEPARZYSTA" Then
                    ' These two OBROTKA calls match the LP+ calls exactly. At size 4 the mode only
                    ' decides whether anything is drawn, and any ModeName other than the two
                    ' tested draws nothing.
                    Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 1, 1, True, zSG_color)
                End If

                If ImpositionHelper.ModeName = "LP+OBROTKA" _
                    And SheetLayout.tryb_drukowania(0) = "VERSO" AndAlso oznaczenie = "NIEPARZYSTA" Then
                    Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 1, 1, False, zSG_color)
                End If
                Exit Select
                '-----------------------------------------------------------------
            Case 8
                'SYGNATURA WIELOKROTNA, EXPORT LP+
                If ImpositionHelper.ModeName = "LP+" Then
                    ' Print sides are compared with text from the string table, so
                    ' tryb_drukowania(0) must hold exactly that looked-up text, and only its first
                    ' element is read. At size 8, LP+ draws horizontal marks at first position 1
                    ' or 2, and a lone "NIEPARZYSTA" draws nothing.
                    If SheetLayout.tryb_drukowania(0) = Resources2.StringTable.LookupText(115322) Then
                        ' Each If here stands on its own rather than being an ElseIf, and the
                        ' print side checks below do too, so if two looked-up texts were equal,
                        ' every matching block would draw. On this side, "PARZYSTA" alone gives
                        ' position 2 with True, and the pair adds position 1 with False.
                        If oznaczenie = "PARZYSTA" Then Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 2, 1, True, zSG_color)
                        If oznaczenie = "PARZYSTA,NIEPARZYSTA" Then
                            Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 2, 1, True, zSG_color)
                            Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 1, 1, False, zSG_color)
                        End If
                    End If

                    ' This side draws the same pair as the side above, position 2 True and
                    ' position 1 False, in the opposite order. The two sides differ only in which
                    ' mark "PARZYSTA" alone keeps, which is position 1 here.
                    If SheetLayout.tryb_drukowania(0) = Resources2.StringTable.LookupText(115340) Then
                        If oznaczenie = "PARZYSTA" Then Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 1, 1, False, zSG_color)
                        If oznaczenie = "PARZYSTA,NIEPARZYSTA" Then
                            Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 1, 1, False, zSG_color)
                            Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 2, 1, True, zSG_color)
                        End If
                    End If

                    ' The last two LP+ sides flip the flags, so their pair is position 2 False and
                    ' position 1 True. "PARZYSTA" alone keeps position 2 on this side and position
                    ' 1 on the next.
                    If SheetLayout.tryb_drukowania(0) = Resources2.StringTable.LookupText(115358) Then
                        If oznaczenie = "PARZYSTA" Then Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 2, 1, False, zSG_color)
                        If oznaczenie = "PARZYSTA,NIEPARZYSTA" Then
                            Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 2, 1, False, zSG_color)
                            Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 1, 1, True, zSG_color)
                        End If
                    End If

                    If SheetLayout.tryb_drukowania(0) = Resources2.StringTable.LookupText(115376) Then
                        If oznaczenie = "PARZYSTA" Then Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 1, 1, True, zSG_color)
                        If oznaczenie = "PARZYSTA,NIEPARZYSTA" Then
                            Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 2, 1, False, zSG_color)
                            Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 1, 1, True, zSG_color)
                        End If
                    End If
                End If
                '------------------------------------------------------------------------------------------------
                'SYGNATURA WIELOKROTNA, EXPORT OBROTKA
                If ImpositionHelper.ModeName = "LP+OBROTKA" Then
                    ' LP+OBROTKA switches to vertical marks and varies the second position
                    ' argument (1 or 2) while the first stays 1.
                    If SheetLayout.tryb_drukowania(0) = Resources2.StringTable.LookupText(115994) Then
                        ' On the first two OBROTKA sides the pair is second position 1 with True
                        ' and second position 2 with False. "PARZYSTA" alone keeps the first of
                        ' these marks on this side and the second on the next.
                        If oznaczenie = "PARZYSTA" Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 1, 1, True, zSG_color)
                        End If
                        If oznaczenie = "PARZYSTA,NIEPARZYSTA" Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 1, 1, True, zSG_color)
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 1, 2, False, zSG_color)
                        End If
                    End If
                    If SheetLayout.tryb_drukowania(0) = Resources2.StringTable.LookupText(116012) Then
                        If oznaczenie = "PARZYSTA" Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 1, 2, False, zSG_color)
                        End If
                        If oznaczenie = "PARZYSTA,NIEPARZYSTA" Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 1, 1, True, zSG_color)
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 1, 2, False, zSG_color)
                        End If
                    End If
                    ' The last two OBROTKA sides swap the flags, giving second position 2 True and
                    ' second position 1 False. "PARZYSTA" alone keeps position 2 here and position
                    ' 1 on the next side.
                    If SheetLayout.tryb_drukowania(0) = Resources2.StringTable.LookupText(116030) Then
                        If oznaczenie = "PARZYSTA" Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 1, 2, True, zSG_color)
                        End If
                        If oznaczenie = "PARZYSTA,NIEPARZYSTA" Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 1, 2, True, zSG_color)
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 1, 1, False, zSG_color)
                        End If
                    End If
                    If SheetLayout.tryb_drukowania(0) = Resources2.StringTable.LookupText(116048) Then
                        If oznaczenie = "PARZYSTA" Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 1, 1, False, zSG_color)
                        End If
                        If oznaczenie = "PARZYSTA,NIEPARZYSTA" Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 1, 2, True, zSG_color)
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 1, 1, False, zSG_color)
                        End If
                    End If

                End If
            ' Only the first element of tryb_drukowania is read. Unlike the other sizes, size 12
            ' matches oznaczenie against a looked-up text as well as "PARZYSTA". A combined value
            ' such as "PARZYSTA,NIEPARZYSTA" draws nothing here unless it equals that looked-up
            ' text.
            Case 12
                ' Size 12 does not check ModeName. Outside the two print sides handled below, the
                ' looked-up oznaczenie gets marks at positions 1 to 3 and "PARZYSTA" only at
                ' position 3.
                If SheetLayout.tryb_drukowania(0) <> Resources2.StringTable.LookupText(110718) _
                    And SheetLayout.tryb_drukowania(0) <> Resources2.StringTable.LookupText(110762) Then
                    ' In this first block, arkusz and klejone pass through unchanged. The two
                    ' sides handled next instead reindex the sheet and replace klejone with an
                    ' offset. Both comparisons in the condition above are always made, since And
                    ' does not short-circuit.
                    If oznaczenie = Resources2.StringTable.LookupText(56760) Then
                        Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 1, 1, True, zSG_color)
                        Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 2, 1, True, zSG_color)
                        Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 3, 1, True, zSG_color)
                    End If
                    If oznaczenie = "PARZYSTA" Then
                        Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 3, 1, True, zSG_color)
                    End If
                End If

                If SheetLayout.tryb_drukowania(0) = Resources2.StringTable.LookupText(110718) Then
                    Dim przesuniecie1 As Single = 0
                    ' The offset is three rows per klejoneX plus klejoneY, plus 3 when
                    ' BackPageCount is 10 and 2 when it is 8. Counts 2, 4 and 6 add nothing, and
                    ' any other BackPageCount leaves the offset at 0. Example: klejoneX 2,
                    ' klejoneY 1 and BackPageCount 8 give 2*3+2+1 = 9.
                    If SheetLayout.BackPageCount = 10 Then przesuniecie1 = klejoneX * 3 + 3 + klejoneY
                    ' The five tests use distinct values, so at most one of them assigns, and
                    ' their order does not matter. Example: BackPageCount 10 with klejoneX 1 and
                    ' klejoneY 0 gives 1*3+3+0 = 6.
                    If SheetLayout.BackPageCount = 8 Then przesuniecie1 = klejoneX * 3 + 2 + klejoneY
                    If SheetLayout.BackPageCount = 4 Then przesuniecie1 = klejoneX * 3 + klejoneY
                    If SheetLayout.BackPageCount = 2 Then przesuniecie1 = klejoneX * 3 + klejoneY
                    If SheetLayout.BackPageCount = 6 Then przesuniecie1 = klejoneX * 3 + klejoneY

                    ' klejone is not used on this side, and przesuniecie1 takes its place as the
                    ' second argument. Example: arkusz 2 with offset 9 draws at sheet 4, offset 9,
                    ' first positions 1 to 3.
                    If oznaczenie = Resources2.StringTable.LookupText(56760) Then
                        ' On this print side the sheet index is spread three apart by (arkusz - 1)
                        ' * 3 + 1, so arkusz 1, 2 and 3 become 1, 4 and 7.
                        Rysuj_ZnacznikSG_poziomy((arkusz - 1) * 3 + 1, przesuniecie1, 1, 1, True, zSG_color)
                        Rysuj_ZnacznikSG_poziomy((arkusz - 1) * 3 + 1, przesuniecie1, 2, 1, True, zSG_color)
                        Rysuj_ZnacznikSG_poziomy((arkusz - 1) * 3 + 1, przesuniecie1, 3, 1, True, zSG_color)
                    End If
                    If oznaczenie = "PARZYSTA" Then
                        Rysuj_ZnacznikSG_poziomy((arkusz - 1) * 3 + 1, przesuniecie1, 3, 1, True, zSG_color)
                    End If
                End If

                ' Uses the same offset rule as the side above. Here the three marks for the
                ' looked-up oznaczenie pass False.
                If SheetLayout.tryb_drukowania(0) = Resources2.StringTable.LookupText(110762) Then
                    ' przesuniecie2 repeats the przesuniecie1 rule line for line. A change to the
                    ' offset for one side has to be made in both places to keep the two sides
                    ' aligned.
                    Dim przesuniecie2 As Single = 0
                    If SheetLayout.BackPageCount = 10 Then przesuniecie2 = klejoneX * 3 + 3 + klejoneY
                    If SheetLayout.BackPageCount = 8 Then przesuniecie2 = klejoneX * 3 + 2 + klejoneY
                    If SheetLayout.BackPageCount = 4 Then przesuniecie2 = klejoneX * 3 + klejoneY
                    If SheetLayout.BackPageCount = 2 Then przesuniecie2 = klejoneX * 3 + klejoneY
                    If SheetLayout.BackPageCount = 6 Then przesuniecie2 = klejoneX * 3 + klejoneY

                    If oznaczenie = Resources2.StringTable.LookupText(56760) Then
                        ' Apart from the False flag, these calls and the "PARZYSTA" call below use
                        ' the same sheet and offset as the side above, so arkusz 3 still maps to
                        ' sheet 7.
                        Rysuj_ZnacznikSG_poziomy((arkusz - 1) * 3 + 1, przesuniecie2, 1, 1, False, zSG_color)
                        Rysuj_ZnacznikSG_poziomy((arkusz - 1) * 3 + 1, przesuniecie2, 2, 1, False, zSG_color)
                        Rysuj_ZnacznikSG_poziomy((arkusz - 1) * 3 + 1, przesuniecie2, 3, 1, False, zSG_color)
                    End If
                    If oznaczenie = "PARZYSTA" Then
                        Rysuj_ZnacznikSG_poziomy((arkusz - 1) * 3 + 1, przesuniecie2, 3, 1, False, zSG_color)
                    End If
                End If
            ' Size 16 draws only for the two ModeName values tested. As at size 8, each print side
            ' is matched against its own looked-up text, and a side that matches none of them
            ' draws nothing.
            Case 16
                'SYGNATURA WIELOKROTNA, EXPORT LP+
                If ImpositionHelper.ModeName = "LP+" Then
                    ' Size 16 LP+ uses vertical marks with first position 1 or 3 and second
                    ' position 1 or 2. "NIEPARZYSTA,PARZYSTA" draws all four combinations.
                    If SheetLayout.tryb_drukowania(0) = Resources2.StringTable.LookupText(111916) Then
                        ' The first eight LP+ sides form four pairs that draw the same marks: the
                        ' first with the third, the second with the fourth, the fifth with the
                        ' seventh, and the sixth with the eighth. Here "PARZYSTA" keeps 3,1 True,
                        ' and the pair adds 3,2 False.
                        If oznaczenie = "PARZYSTA" Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 3, 1, True, zSG_color)
                        End If
                        If oznaczenie = "PARZYSTA,NIEPARZYSTA" Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 3, 1, True, zSG_color)
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 3, 2, False, zSG_color)
                        End If
                        If oznaczenie = "NIEPARZYSTA,PARZYSTA" Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 3, 1, True, zSG_color)
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 1, 1, True, zSG_color)
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 1, 2, False, zSG_color)
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 3, 2, False, zSG_color)
                        End If
                    End If

                    ' On this side and the fourth, "PARZYSTA" keeps 1,2 False, and the pair adds
                    ' 1,1 True. All of the first four sides draw the same four marks for
                    ' "NIEPARZYSTA,PARZYSTA", with second position 1 always True and second
                    ' position 2 always False.
                    If SheetLayout.tryb_drukowania(0) = Resources2.StringTable.LookupText(111942) Then
                        If oznaczenie = "PARZYSTA" Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 1, 2, False, zSG_color)
                        End If
                        If oznaczenie = "PARZYSTA,NIEPARZYSTA" Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 1, 2, False, zSG_color)
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 1, 1, True, zSG_color)
                        End If
                        If oznaczenie = "NIEPARZYSTA,PARZYSTA" Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 3, 1, True, zSG_color)
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 1, 1, True, zSG_color)
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 1, 2, False, zSG_color)
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 3, 2, False, zSG_color)
                        End If
                    End If

                    If SheetLayout.tryb_drukowania(0) = Resources2.StringTable.LookupText(111968) Then
                        If oznaczenie = "PARZYSTA" Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 3, 1, True, zSG_color)
                        End If
                        If oznaczenie = "PARZYSTA,NIEPARZYSTA" Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 3, 1, True, zSG_color)
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 3, 2, False, zSG_color)
                        End If
                        If oznaczenie = "NIEPARZYSTA,PARZYSTA" Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 3, 1, True, zSG_color)
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 1, 1, True, zSG_color)
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 1, 2, False, zSG_color)
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 3, 2, False, zSG_color)
                        End If
                    End If

                    If SheetLayout.tryb_drukowania(0) = Resources2.StringTable.LookupText(111994) Then
                        If oznaczenie = "PARZYSTA" Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 1, 2, False, zSG_color)
                        End If
                        If oznaczenie = "PARZYSTA,NIEPARZYSTA" Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 1, 2, False, zSG_color)
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 1, 1, True, zSG_color)
                        End If
                        If oznaczenie = "NIEPARZYSTA,PARZYSTA" Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 3, 1, True, zSG_color)
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 1, 1, True, zSG_color)
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 1, 2, False, zSG_color)
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 3, 2, False, zSG_color)
                        End If
                    End If

                    ' From this side on the flags flip, so second position 2 is drawn True and
                    ' second position 1 False. "PARZYSTA" keeps 3,2 here and on the seventh side,
                    ' and the four-mark set is the same on the fifth to eighth sides.
                    If SheetLayout.tryb_drukowania(0) = Resources2.StringTable.LookupText(112020) Then
                        If oznaczenie = "PARZYSTA" Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 3, 2, True, zSG_color)
                        End If
                        If oznaczenie = "PARZYSTA,NIEPARZYSTA" Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 3, 2, True, zSG_color)
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 3, 1, False, zSG_color)
                        End If
                        If oznaczenie = "NIEPARZYSTA,PARZYSTA" Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 3, 2, True, zSG_color)
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 3, 1, False, zSG_color)
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 1, 2, True, zSG_color)
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 1, 1, False, zSG_color)
                        End If
                    End If

                    ' This side and the eighth keep 1,1 False for "PARZYSTA" and add 1,2 True for
                    ' the pair. Their four-mark set equals that of the fifth and seventh sides.
                    If SheetLayout.tryb_drukowania(0) = Resources2.StringTable.LookupText(112046) Then
                        If oznaczenie = "PARZYSTA" Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 1, 1, False, zSG_color)
                        End If
                        If oznaczenie = "PARZYSTA,NIEPARZYSTA" Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 1, 1, False, zSG_color)
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 1, 2, True, zSG_color)
                        End If
                        If oznaczenie = "NIEPARZYSTA,PARZYSTA" Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 3, 2, True, zSG_color)
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 3, 1, False, zSG_color)
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 1, 2, True, zSG_color)
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 1, 1, False, zSG_color)
                        End If
                    End If

                    If SheetLayout.tryb_drukowania(0) = Resources2.StringTable.LookupText(112072) Then
                        If oznaczenie = "PARZYSTA" Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 3, 2, True, zSG_color)
                        End If
                        If oznaczenie = "PARZYSTA,NIEPARZYSTA" Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 3, 2, True, zSG_color)
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 3, 1, False, zSG_color)
                        End If
                        If oznaczenie = "NIEPARZYSTA,PARZYSTA" Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 3, 2, True, zSG_color)
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 3, 1, False, zSG_color)
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 1, 2, True, zSG_color)
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 1, 1, False, zSG_color)
                        End If
                    End If

                    If SheetLayout.tryb_drukowania(0) = Resources2.StringTable.LookupText(112098) Then
                        If oznaczenie = "PARZYSTA" Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 1, 1, False, zSG_color)
                        End If
                        If oznaczenie = "PARZYSTA,NIEPARZYSTA" Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 1, 1, False, zSG_color)
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 1, 2, True, zSG_color)
                        End If
                        If oznaczenie = "NIEPARZYSTA,PARZYSTA" Then
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 3, 2, True, zSG_color)
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 3, 1, False, zSG_color)
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 1, 2, True, zSG_color)
                            Rysuj_ZnacznikSG_pionowy(arkusz, klejone, 1, 1, False, zSG_color)
                        End If
                    End If

                    If SheetLayout.tryb_drukowania(0) = Resources2.StringTable.LookupText(112124) Then
                        ' The row offset is twice klejoneX plus klejoneY, and the sheet passed is
                        ' arkusz + klejoneX - 1. Example: arkusz 1, klejoneX 3 and klejoneY 1 give
                        ' sheet 3 and offset 7. When no binding button sets klejoneX it stays 0,
                        ' so the sheet passed drops to arkusz - 1.
                        Dim najleWiersze As Single = (klejoneX * 2) + klejoneY

                        ' This is the only LP+ side that passes values other than arkusz and
                        ' klejone. Its flags go back to the first four sides' pattern, with second
                        ' position 1 True and 2 False. Its pair is 3,2 with 1,1, rather than two
                        ' marks at one first position.
                        If oznaczenie = "PARZYSTA" Then
                            Rysuj_ZnacznikSG_pionowy(arkusz + klejoneX - 1, najleWiersze, 3, 2, False, zSG_color)
                        End If
                        If oznaczenie = "PARZYSTA,NIEPARZYSTA" Then
                            Rysuj_ZnacznikSG_pionowy(arkusz + klejoneX - 1, najleWiersze, 3, 2, False, zSG_color)
                            Rysuj_ZnacznikSG_pionowy(arkusz + klejoneX - 1, najleWiersze, 1, 1, True, zSG_color)
                        End If
                        If oznaczenie = "NIEPARZYSTA,PARZYSTA" Then
                            Rysuj_ZnacznikSG_pionowy(arkusz + klejoneX - 1, najleWiersze, 3, 2, False, zSG_color)
                            Rysuj_ZnacznikSG_pionowy(arkusz + klejoneX - 1, najleWiersze, 3, 1, True, zSG_color)
                            Rysuj_ZnacznikSG_pionowy(arkusz + klejoneX - 1, najleWiersze, 1, 2, False, zSG_color)
                            Rysuj_ZnacznikSG_pionowy(arkusz + klejoneX - 1, najleWiersze, 1, 1, True, zSG_color)
                        End If
                    End If
                End If
                ''------------------------------------------------------------------------------------------------
                'SYGNATURA WIELOKROTNA, EXPORT OBROTKA
                If ImpositionHelper.ModeName = "LP+OBROTKA" Then
                    ' Size 16 LP+OBROTKA uses horizontal marks at first positions 1 to 4, always
                    ' with second position 1. "NIEPARZYSTA,PARZYSTA" draws all four of them.
                    If SheetLayout.tryb_drukowania(0) = Resources2.StringTable.LookupText(113362) Then
                        ' Across all five OBROTKA sides at size 16, positions 1 and 3 always pass
                        ' False and positions 2 and 4 always pass True, whatever the side or
                        ' oznaczenie. The sides differ only in which marks are drawn. Here
                        ' "PARZYSTA" keeps position 2, and the pair adds 1.
                        If oznaczenie = "PARZYSTA" Then
                            Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 2, 1, True, zSG_color)
                        End If
                        If oznaczenie = "PARZYSTA,NIEPARZYSTA" Then
                            Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 2, 1, True, zSG_color)
                            Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 1, 1, False, zSG_color)
                        End If
                        ' Every OBROTKA side draws the same four marks for "NIEPARZYSTA,PARZYSTA",
                        ' only in a different order. This side lists 2 and 1 first, and the next
                        ' three sides list 3 and 4 first.
                        If oznaczenie = "NIEPARZYSTA,PARZYSTA" Then
                            Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 2, 1, True, zSG_color)
                            Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 1, 1, False, zSG_color)
                            Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 3, 1, False, zSG_color)
                            Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 4, 1, True, zSG_color)
                        End If
                    End If

                    ' Here "PARZYSTA" keeps position 3, and the pair adds 4. That is the other
                    ' half of the four marks drawn for the combined value.
                    If SheetLayout.tryb_drukowania(0) = Resources2.StringTable.LookupText(113388) Then
                        If oznaczenie = "PARZYSTA" Then
                            Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 3, 1, False, zSG_color)
                        End If
                        If oznaczenie = "PARZYSTA,NIEPARZYSTA" Then
                            Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 3, 1, False, zSG_color)
                            Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 4, 1, True, zSG_color)
                        End If
                        If oznaczenie = "NIEPARZYSTA,PARZYSTA" Then
                            Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 3, 1, False, zSG_color)
                            Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 4, 1, True, zSG_color)
                            Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 2, 1, True, zSG_color)
                            Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 1, 1, False, zSG_color)
                        End If
                    End If

                    ' This side and the last one draw the same marks for every oznaczenie:
                    ' "PARZYSTA" keeps position 4, and the pair adds 3.
                    If SheetLayout.tryb_drukowania(0) = Resources2.StringTable.LookupText(113414) Then
                        If oznaczenie = "PARZYSTA" Then
                            Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 4, 1, True, zSG_color)
                        End If
                        If oznaczenie = "PARZYSTA,NIEPARZYSTA" Then
                            Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 4, 1, True, zSG_color)
                            Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 3, 1, False, zSG_color)
                        End If
                        If oznaczenie = "NIEPARZYSTA,PARZYSTA" Then
                            Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 3, 1, False, zSG_color)
                            Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 4, 1, True, zSG_color)
                            Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 2, 1, True, zSG_color)
                            Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 1, 1, False, zSG_color)
                        End If
                    End If

                    ' On this side "PARZYSTA" keeps position 1, and the pair adds 2. It draws the
                    ' same two marks as the first OBROTKA side's pair, in reverse order.
                    If SheetLayout.tryb_drukowania(0) = Resources2.StringTable.LookupText(113440) Then
                        If oznaczenie = "PARZYSTA" Then
                            Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 1, 1, False, zSG_color)
                        End If
                        If oznaczenie = "PARZYSTA,NIEPARZYSTA" Then
                            Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 1, 1, False, zSG_color)
                            Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 2, 1, True, zSG_color)
                        End If
                        If oznaczenie = "NIEPARZYSTA,PARZYSTA" Then
                            Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 3, 1, False, zSG_color)
                            Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 4, 1, True, zSG_color)
                            Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 2, 1, True, zSG_color)
                            Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 1, 1, False, zSG_color)
                        End If
                    End If

                    If SheetLayout.tryb_drukowania(0) = Resources2.StringTable.LookupText(113466) Then
                        If oznaczenie = "PARZYSTA" Then
                            Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 4, 1, True, zSG_color)
                        End If
                        If oznaczenie = "PARZYSTA,NIEPARZYSTA" Then
                            ' The pair is drawn as 3 then 4 here, while the third side draws 4
                            ' then 3. The marks themselves are the same.
                            Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 3, 1, False, zSG_color)
                            Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 4, 1, True, zSG_color)
                        End If
                        If oznaczenie = "NIEPARZYSTA,PARZYSTA" Then
                            Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 3, 1, False, zSG_color)
                            Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 4, 1, True, zSG_color)
                            Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 2, 1, True, zSG_color)
                            Rysuj_ZnacznikSG_poziomy(arkusz, klejone, 1, 1, False, zSG_color)
                        End If
                    End If

                End If
                '------------------------------------------------------------------------------------------------
            Case 2
        End Select
    End Sub
End Class
End Namespace
