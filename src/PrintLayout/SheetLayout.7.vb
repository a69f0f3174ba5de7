' Builds a table of sheets in five module-level parallel arrays: PageNumbers, LeftPositions,
' EndPages, SheetKinds and SheetPageCounts. Each array is resized to SheetTotal + 1, so index 0 is
' a seed row and indexes 1 to SheetTotal are sheets. Each sheet's left position grows and its end
' page shrinks from the previous row, so rows must be filled in ascending order and slot 0 must
' hold the starting pair until the fill is done. Full sheets hold SignatureSize pages. The
' remaining sheets take their sizes from colon-separated lists, filtered by SignatureSize,
' FoldCount and BackPageCount. At the end slot 0 is overwritten with SheetTotal, ExtraPageCount
' and FoldCount, and one routine also shows the rows in a message box.
Namespace PrintLayout
    Partial Module SheetLayout

#Region "Zdarta A3 XXXXXXXXXXX"

        ''' <summary>
        ''' Fills the arrays from lookup-text piece lists and from the row count of the
        ''' DGW_ListaPlikowM grid, then shows every filled row in one message box. Full sheets step
        ''' by 2 on each side. The remaining sheets step by 2 for sizes 16 and 8, and by half the
        ''' previous sheet's page count for sizes 12 and 4.
        ''' </summary>
        Public Sub BuildAndShowLayout()
            ' ReDim without Preserve discards any earlier layout, so each call starts from fresh
            ' arrays of SheetTotal + 1 elements.
            ReDim PageNumbers(SheetTotal)
            ReDim LeftPositions(SheetTotal)
            ReDim EndPages(SheetTotal)
            ReDim SheetKinds(SheetTotal)
            ReDim SheetPageCounts(SheetTotal)
            Dim lokalnytop As Integer = 0
            ' Each lookup text is split on ':' into candidate sheet sizes: this list serves
            ' SignatureSize 16, the next serves 12 and the third serves 8. Their flag arrays hold
            ' 4, 2 and 3 entries, so a list must split into no more pieces than that for the
            ' clearing loops below to stay in bounds.
            Dim bokiy() As String = Resources2.StringTable.LookupText(110424).Split(":")
            Dim bokay2(3) As Boolean
            Dim itemy2() As String = Resources2.StringTable.LookupText(110444).Split(":")
            Dim visible(1) As Boolean
            Dim iteym3() As String = Resources2.StringTable.LookupText(110456).Split(":")
            Dim visible3(2) As Boolean

            ' Sets each piece's flag to False before the SignatureSize rules enable some of them;
            ' a flag's index follows its piece's index.
            For k = 0 To bokiy.Length - 1
                bokay2(k) = False
            Next
            For k = 0 To itemy2.Length - 1
                visible(k) = False
            Next
            For k = 0 To iteym3.Length - 1
                visible3(k) = False
            Next
            ' Only pieces whose flag ends up True are laid out later. SignatureSize values other
            ' than 16, 12, 8 and 4 enable nothing and leave the later remaining-sheet step empty.
            Select Case SignatureSize
                Case 12
                    If FoldCount > 0 Then
                        For k = 0 To itemy2.Length - 1
                            If itemy2(k) = Resources2.StringTable.LookupText(15316) Then
                                visible(k) = True
                            End If
                        Next
                    End If
                    ' With back pages present, every piece that differs from the 15316 text is
                    ' enabled and its text replaced by BackPageCount, so the later walk uses the
                    ' back-page count as that sheet's size. Example: for pieces A and B where only
                    ' A equals the 15316 text and BackPageCount is 6, both end up enabled and B
                    ' becomes "6".
                    If BackPageCount > 0 Then
                        For k = 0 To itemy2.Length - 1
                            If itemy2(k) <> Resources2.StringTable.LookupText(15316) Then
                                visible(k) = True
                            End If
                            If itemy2(k) <> Resources2.StringTable.LookupText(15316) Then
                                itemy2(k) = BackPageCount
                            End If
                        Next
                    End If
                ' The back-page count chooses the pieces: 12 or 14 enables both the 15242 and the
                ' 15178 piece, 8 or 10 only the 15242 piece, and 4 or 6 only the 15178 piece. Any
                ' other count enables none, and a FoldCount above zero adds the 15396 piece.
                Case 16
                    If FoldCount > 0 Then
                        For k = 0 To bokiy.Length - 1
                            If bokiy(k) = Resources2.StringTable.LookupText(15396) Then
                                bokay2(k) = True
                            End If
                        Next
                    End If
                    If BackPageCount = 12 Or BackPageCount = 14 Then
                        For k = 0 To bokiy.Length - 1
                            If bokiy(k) = Resources2.StringTable.LookupText(15242) Then
                                bokay2(k) = True
                            End If
                            If bokiy(k) = Resources2.StringTable.LookupText(15178) Then
                                bokay2(k) = True
                            End If
                        Next
                    End If
                    If BackPageCount = 8 Or BackPageCount = 10 Then
                        For k = 0 To bokiy.Length - 1
                            If bokiy(k) = Resources2.StringTable.LookupText(15242) Then
                                bokay2(k) = True
                            End If
                        Next
                    End If
                    If BackPageCount = 4 Or BackPageCount = 6 Then
                        For k = 0 To bokiy.Length - 1
                            If bokiy(k) = Resources2.StringTable.LookupText(15178) Then
                                bokay2(k) = True
                            End If
                        Next
                    End If
                ' Only two rules apply for size 8: a FoldCount above zero enables the 15242 piece,
                ' and a back count of 4 or 6 enables the 15178 piece.
                Case 8
                    If FoldCount > 0 Then
                        For k = 0 To iteym3.Length - 1
                            If iteym3(k) = Resources2.StringTable.LookupText(15242) Then
                                visible3(k) = True
                            End If
                        Next
                    End If
                    If BackPageCount = 4 Or BackPageCount = 6 Then
                        For k = 0 To iteym3.Length - 1
                            If iteym3(k) = Resources2.StringTable.LookupText(15178) Then
                                visible3(k) = True
                            End If
                        Next
                    End If
                ' Size 4 sets no flags, because the later step uses its own one-piece list that is
                ' always enabled.
                Case 4

            End Select

            LeftPositions(0) = 1 'Po³ówki
            ' The first sheet computed from a previous row reads slot 0, so its left position and
            ' end page are derived from 1 and from the grid's row count.
            EndPages(0) = My.Forms.Form_Glowna.DGW_ListaPlikowM.Rows.Count
            ' SheetPageCounts(0) is zero, so a sheet whose step comes from SheetPageCounts(k - 1) starts exactly at
            ' slot 0's position.
            SheetPageCounts(0) = 0

            ' Sheets 1 to FoldCount - 1 are full sheets, and every step from FoldCount on walks
            ' the enabled pieces. When FoldCount is 0 or 1, the full-sheet test never holds and
            ' the walk starts at sheet 1.
            For k = 1 To SheetTotal
                If FoldCount > 1 And k <= FoldCount - 1 Then
                    PageNumbers(k) = k
                    ' Full sheets are spaced by two on each side. Example: with 40 grid rows,
                    ' sheet 3 gets left position 5 and end page 36.
                    LeftPositions(k) = (k - 1) * 2 + 1
                    EndPages(k) = My.Forms.Form_Glowna.DGW_ListaPlikowM.Rows.Count - (k - 1) * 2
                    SheetKinds(k) = Impozycjoner.Messages.ResourceStringAP
                    SheetPageCounts(k) = SignatureSize
                End If
                ' k is the outer For counter, so each "k = k + 1" inside a piece walk also moves
                ' the outer loop, and the outer Next then adds one more before the next test.
                ' Every outer step in this range starts the walk again from the first piece.
                If k > FoldCount - 1 Then
                    Select Case SignatureSize
                        Case 16
                            For i = 0 To bokiy.Length - 1
                                If bokay2(i) Then
                                    PageNumbers(k) = k
                                    ' Sizes 16 and 8 advance a fixed 2 pages per sheet from the
                                    ' previous row, whatever that row's page count.
                                    LeftPositions(k) = LeftPositions(k - 1) + 2
                                    EndPages(k) = EndPages(k - 1) - 2
                                    ' The piece is text; with Option Strict off it is converted to
                                    ' the array's element type on assignment.
                                    SheetPageCounts(k) = bokiy(i)
                                    ' A sheet whose size equals SignatureSize gets
                                    ' ResourceStringAP like the full sheets, and any other size
                                    ' gets ResourceStringAN.
                                    If SheetPageCounts(k) = SignatureSize Then
                                        SheetKinds(k) = Impozycjoner.Messages.ResourceStringAP
                                    Else
                                        SheetKinds(k) = Impozycjoner.Messages.ResourceStringAN
                                    End If
                                    ' Moves to the next sheet slot, so the next enabled piece does
                                    ' not overwrite this one.
                                    k = k + 1
                                End If
                            Next
                        Case 12
                            For i = 0 To itemy2.Length - 1
                                If visible(i) Then
                                    PageNumbers(k) = k
                                    ' Option Strict is off, so SheetPageCounts(k - 1) / 2 is a Double
                                    ' rounded back to Integer, and the previous sheet's size sets
                                    ' the step. Example: a previous size of 12 gives 6, so left 7
                                    ' becomes 13 and end 40 becomes 34.
                                    LeftPositions(k) = LeftPositions(k - 1) + SheetPageCounts(k - 1) / 2
                                    EndPages(k) = EndPages(k - 1) - SheetPageCounts(k - 1) / 2
                                    ' Pieces that were replaced above now hold the BackPageCount
                                    ' text, so the back-page count becomes this sheet's size.
                                    SheetPageCounts(k) = itemy2(i)
                                    If SheetPageCounts(k) = SignatureSize Then
                                        SheetKinds(k) = Impozycjoner.Messages.ResourceStringAP
                                    Else
                                        SheetKinds(k) = Impozycjoner.Messages.ResourceStringAN
                                    End If
                                    k = k + 1
                                End If
                            Next
                        Case 8
                            For i = 0 To iteym3.Length - 1
                                If visible3(i) Then
                                    PageNumbers(k) = k
                                    LeftPositions(k) = LeftPositions(k - 1) + 2
                                    EndPages(k) = EndPages(k - 1) - 2
                                    SheetPageCounts(k) = iteym3(i)
                                    If SheetPageCounts(k) = SignatureSize Then
                                        SheetKinds(k) = Impozycjoner.Messages.ResourceStringAP
                                    Else
                                        SheetKinds(k) = Impozycjoner.Messages.ResourceStringAN
                                    End If
                                    k = k + 1
                                End If
                            Next
                        Case 4
                            ' Size 4 builds a one-element piece list holding the 15178 text and
                            ' enables it, so each outer step in this range fills exactly one sheet
                            ' from that piece.
                            Dim itemy3(0) As String
                            Dim visible4(0) As Boolean
                            itemy3(0) = Resources2.StringTable.LookupText(15178)
                            visible4(0) = True
                            For i = 0 To itemy3.Length - 1
                                If visible4(i) Then
                                    PageNumbers(k) = k
                                    ' As with size 12, this steps by half the previous row's page
                                    ' count. Example: after a full 4-page sheet at left 7 and end
                                    ' 34, the next sheet sits at 9 and 32.
                                    LeftPositions(k) = LeftPositions(k - 1) + SheetPageCounts(k - 1) / 2
                                    EndPages(k) = EndPages(k - 1) - SheetPageCounts(k - 1) / 2
                                    SheetPageCounts(k) = itemy3(i)
                                    If SheetPageCounts(k) = SignatureSize Then
                                        SheetKinds(k) = Impozycjoner.Messages.ResourceStringAP
                                    Else
                                        SheetKinds(k) = Impozycjoner.Messages.ResourceStringAN
                                    End If
                                    k = k + 1
                                End If
                            Next
                    End Select
                End If
            Next
            ' This must stay after the loop, which reads slot 0 as the previous row of sheet 1.
            ' From here on slot 0 holds the header values SheetTotal, ExtraPageCount and FoldCount
            ' instead of positions.
            PageNumbers(0) = SheetTotal
            LeftPositions(0) = ExtraPageCount
            EndPages(0) = FoldCount

            Dim wynik As String = ""
            Dim m As Integer = 1
            wynik = ""
            For m = 1 To SheetTotal
                ' Each row lists page number, left position, end page, kind and page count, joined
                ' by the 60246 text and closed by the 17058 text. Slot 0 is left out because the
                ' loop starts at 1.
                wynik = wynik & PageNumbers(m) & Resources2.StringTable.LookupText(60246) & LeftPositions(m) & Resources2.StringTable.LookupText(60246) & EndPages(m) & Resources2.StringTable.LookupText(60246) & SheetKinds(m) & Resources2.StringTable.LookupText(60246) & SheetPageCounts(m) & Resources2.StringTable.LookupText(17058)
            Next 'm
            ' Shows all rows at once after the prefix text; nothing is returned, and the arrays
            ' keep the layout.
            MsgBox(Resources2.StringTable.LookupText(110470) & wynik)
        End Sub

#End Region

        ''' <summary>
        ''' Lays out a fixed sequence instead of piece lists: FoldCount full sheets plus one back
        ''' sheet of BackPageCount pages, ordered by the mode text in Rodzajskladania. PoczatekX and
        ''' PoczatekY give the first left position and end page.
        ''' </summary>
        Public Sub BuildSimpleLayout(ByVal PoczatekX As Integer, ByVal PoczatekY As Integer, ByVal Rodzajskladania As String)
            ReDim PageNumbers(SheetTotal)
            ReDim LeftPositions(SheetTotal)
            ReDim EndPages(SheetTotal)
            ReDim SheetKinds(SheetTotal)
            ReDim SheetPageCounts(SheetTotal)

            Dim lokalnytop As Integer = 0
            ' Slot 0 holds the starting pair only while rows are built; the header values replace
            ' it at the end.
            LeftPositions(0) = PoczatekX
            EndPages(0) = PoczatekY
            SheetPageCounts(0) = 0

            ' Full sheets come first in this mode, then the back sheet. Rodzajskladania is
            ' compared with lookup texts, so a value that matches neither mode fills no sheet
            ' rows.
            If Rodzajskladania = Resources2.StringTable.LookupText(110490) Then ' Harmonijka
                For k = 1 To FoldCount
                    PageNumbers(k) = k
                    ' Full sheets are spaced by half a signature. Example: SignatureSize 16,
                    ' PoczatekX 1 and PoczatekY 64 give sheet 3 left position 17 and end page 48.
                    LeftPositions(k) = (k - 1) * (SignatureSize / 2) + PoczatekX
                    EndPages(k) = PoczatekY - (k - 1) * (SignatureSize / 2)
                    SheetKinds(k) = Impozycjoner.Messages.ResourceStringAP
                    SheetPageCounts(k) = SignatureSize
                Next
                ' The back sheet takes slot FoldCount + 1, so SheetTotal must be at least that for
                ' the arrays to hold it. It continues from the last full sheet: with the example
                ' above and FoldCount 3, it gets page number 4, left position 25 and end page 40.
                lokalnytop = FoldCount + 1 ' Przechodzimy na zdarto¹æ
                PageNumbers(lokalnytop) = PageNumbers(lokalnytop - 1) + 1
                LeftPositions(lokalnytop) = LeftPositions(lokalnytop - 1) + SheetPageCounts(lokalnytop - 1) / 2
                EndPages(lokalnytop) = EndPages(lokalnytop - 1) - SheetPageCounts(lokalnytop - 1) / 2
                SheetPageCounts(lokalnytop) = BackPageCount

                ' As in the other routines, only a back sheet as large as a full signature gets
                ' ResourceStringAP.
                If SheetPageCounts(lokalnytop) = SignatureSize Then
                    SheetKinds(lokalnytop) = Impozycjoner.Messages.ResourceStringAP
                Else
                    SheetKinds(lokalnytop) = Impozycjoner.Messages.ResourceStringAN
                End If
                lokalnytop = lokalnytop + 1
            End If
            If Rodzajskladania = Resources2.StringTable.LookupText(110500) Then ' Zdarta
                ' In this branch the back sheet comes first, and it starts exactly at PoczatekX
                ' and PoczatekY because SheetPageCounts(0) is 0. The full signatures follow it.
                lokalnytop = 1 'Pierwszy wydruk
                PageNumbers(lokalnytop) = lokalnytop
                LeftPositions(lokalnytop) = LeftPositions(lokalnytop - 1) + SheetPageCounts(lokalnytop - 1) / 2
                EndPages(lokalnytop) = EndPages(lokalnytop - 1) - SheetPageCounts(lokalnytop - 1) / 2
                SheetPageCounts(lokalnytop) = BackPageCount
                If SheetPageCounts(lokalnytop) = SignatureSize Then
                    SheetKinds(lokalnytop) = Impozycjoner.Messages.ResourceStringAP
                Else
                    SheetKinds(lokalnytop) = Impozycjoner.Messages.ResourceStringAN
                End If
                ' The full sheets follow the back sheet, each stepping by half the previous row's
                ' count, and they end at slot FoldCount + 1. Example: with BackPageCount 8,
                ' SignatureSize 16, PoczatekX 1 and PoczatekY 64, sheet 1 sits at 1 and 64, sheet
                ' 2 at 5 and 60, and sheet 3 at 13 and 52.
                For k = 2 To FoldCount + 1
                    PageNumbers(k) = PageNumbers(k - 1) + 1
                    LeftPositions(k) = LeftPositions(k - 1) + SheetPageCounts(k - 1) / 2
                    EndPages(k) = EndPages(k - 1) - SheetPageCounts(k - 1) / 2
                    SheetPageCounts(k) = SignatureSize
                    SheetKinds(k) = Impozycjoner.Messages.ResourceStringAP
                Next
            End If
            ' Slot 0 switches from seed to header, as in the other two routines.
            PageNumbers(0) = SheetTotal
            LeftPositions(0) = ExtraPageCount
            EndPages(0) = FoldCount
        End Sub

        ''' <summary>
        ''' Uses the same flag-and-walk scheme as BuildAndShowLayout, with three differences. The
        ''' piece lists come from SettingsExport.SettingsFileWriter texts chosen by two button items
        ''' on Form_Glowna, and the start comes from PoczatekX and PoczatekY. Every size also steps
        ''' by half the previous row's page count rather than by 2.
        ''' </summary>
        Public Sub BuildLayoutFromOptions(ByVal PoczatekX As Integer, ByVal PoczatekY As Integer)
            ReDim PageNumbers(SheetTotal)
            ReDim LeftPositions(SheetTotal)
            ReDim EndPages(SheetTotal)
            ReDim SheetKinds(SheetTotal)
            ReDim SheetPageCounts(SheetTotal)

            Dim lokalnytop As Integer = 0

            ' Here the flags hold 3, 2 and 2 entries, fewer than in BuildAndShowLayout, so the
            ' chosen texts must split into at most that many pieces.
            Dim bokay2(2) As Boolean
            Dim bokiy() As String = SettingsExport.SettingsFileWriter.TitleText.Split(":")
            ' When neither button is checked the defaults above stay. When both are checked, the
            ' ButtonItem_SzytoKlejona line runs last and its text wins; the same holds for the two
            ' pairs of lines below.
            If My.Forms.Form_Glowna.ButtonItem_ZeszytowaAWA.Checked Then bokiy = SettingsExport.SettingsFileWriter.TitleText.Split(":") ' Zeszyt
            If My.Forms.Form_Glowna.ButtonItem_SzytoKlejona.Checked Then bokiy = SettingsExport.SettingsFileWriter.NoteText.Split(":") 'bok
            Dim visible(1) As Boolean
            Dim itemy2() As String = SettingsExport.SettingsFileWriter.FooterText.Split(":")
            If My.Forms.Form_Glowna.ButtonItem_ZeszytowaAWA.Checked Then itemy2 = SettingsExport.SettingsFileWriter.FooterText.Split(":") ' Zeszyt
            If My.Forms.Form_Glowna.ButtonItem_SzytoKlejona.Checked Then itemy2 = SettingsExport.SettingsFileWriter.PrefixText.Split(":") 'LFW
            Dim visible3(1) As Boolean
            Dim iteym3() As String = SettingsExport.SettingsFileWriter.NotebookSpines.Split(":")
            If My.Forms.Form_Glowna.ButtonItem_ZeszytowaAWA.Checked Then iteym3 = SettingsExport.SettingsFileWriter.NotebookSpines.Split(":") ' Zeszyt
            If My.Forms.Form_Glowna.ButtonItem_SzytoKlejona.Checked Then iteym3 = SettingsExport.SettingsFileWriter.LabelText.Split(":") 'bok  'bok

            For k = 0 To bokiy.Length - 1
                bokay2(k) = False
            Next
            For k = 0 To itemy2.Length - 1
                visible(k) = False
            Next
            For k = 0 To iteym3.Length - 1
                visible3(k) = False
            Next
            ' The rules match BuildAndShowLayout. Size 12 enables the 15316 piece when FoldCount
            ' is above zero and, when there are back pages, turns every other piece into
            ' BackPageCount. Sizes 16 and 8 pick pieces by FoldCount and back-page count, and size
            ' 4 sets nothing.
            Select Case SignatureSize
                Case 12
                    If FoldCount > 0 Then
                        For k = 0 To itemy2.Length - 1
                            If itemy2(k) = Resources2.StringTable.LookupText(15316) Then
                                visible(k) = True
                            End If
                        Next
                    End If
                    If BackPageCount > 0 Then
                        For k = 0 To itemy2.Length - 1
                            If itemy2(k) <> Resources2.StringTable.LookupText(15316) Then
                                visible(k) = True
                            End If
                            If itemy2(k) <> Resources2.StringTable.LookupText(15316) Then
                                itemy2(k) = BackPageCount
                            End If
                        Next
                    End If

                Case 16
                    If FoldCount > 0 Then
                        For k = 0 To bokiy.Length - 1
                            If bokiy(k) = Resources2.StringTable.LookupText(15396) Then
                                bokay2(k) = True
                            End If
                        Next
                    End If
                    If BackPageCount = 12 Or BackPageCount = 14 Then
                        For k = 0 To bokiy.Length - 1
                            If bokiy(k) = Resources2.StringTable.LookupText(15242) Then
                                bokay2(k) = True
                            End If
                            If bokiy(k) = Resources2.StringTable.LookupText(15178) Then
                                bokay2(k) = True
                            End If
                        Next
                    End If
                    If BackPageCount = 8 Or BackPageCount = 10 Then
                        For k = 0 To bokiy.Length - 1
                            If bokiy(k) = Resources2.StringTable.LookupText(15242) Then
                                bokay2(k) = True
                            End If
                        Next
                    End If
                    If BackPageCount = 4 Or BackPageCount = 6 Then
                        For k = 0 To bokiy.Length - 1
                            If bokiy(k) = Resources2.StringTable.LookupText(15178) Then
                                bokay2(k) = True
                            End If
                        Next
                    End If
                Case 8
                    If FoldCount > 0 Then
                        For k = 0 To iteym3.Length - 1
                            If iteym3(k) = Resources2.StringTable.LookupText(15242) Then
                                visible3(k) = True
                            End If
                        Next
                    End If
                    If BackPageCount = 4 Or BackPageCount = 6 Then
                        For k = 0 To iteym3.Length - 1
                            If iteym3(k) = Resources2.StringTable.LookupText(15178) Then
                                visible3(k) = True
                            End If
                        Next
                    End If
                Case 4

            End Select
            '0 = Po³ówki
            LeftPositions(0) = PoczatekX
            EndPages(0) = PoczatekY
            SheetPageCounts(0) = 0

            For k = 1 To SheetTotal
                If FoldCount > 1 And k <= FoldCount - 1 Then ' Harmonijka
                    PageNumbers(k) = k
                    ' Same spacing as BuildSimpleLayout's full sheets: half a signature per sheet,
                    ' counted from PoczatekX and PoczatekY.
                    LeftPositions(k) = (k - 1) * (SignatureSize / 2) + PoczatekX
                    EndPages(k) = PoczatekY - (k - 1) * (SignatureSize / 2)
                    SheetKinds(k) = Impozycjoner.Messages.ResourceStringAP
                    SheetPageCounts(k) = SignatureSize
                End If
                ' As in BuildAndShowLayout, k is advanced inside the walks, and every outer step
                ' in this range restarts from the first enabled piece.
                If k > FoldCount - 1 Then ' Zdarto¶æ

                    Select Case SignatureSize
                        Case 16
                            For i = 0 To bokiy.Length - 1
                                If bokay2(i) Then
                                    PageNumbers(k) = k
                                    ' Unlike BuildAndShowLayout, size 16 steps by half the
                                    ' previous row's count here. Example: after a full 16-page
                                    ' sheet at left 17 and end 48, the next sheet sits at 25 and
                                    ' 40; after an 8-page piece, the following sheet moves on by
                                    ' 4.
                                    LeftPositions(k) = LeftPositions(k - 1) + SheetPageCounts(k - 1) / 2
                                    EndPages(k) = EndPages(k - 1) - SheetPageCounts(k - 1) / 2
                                    SheetPageCounts(k) = bokiy(i)
                                    If SheetPageCounts(k) = SignatureSize Then
                                        SheetKinds(k) = Impozycjoner.Messages.ResourceStringAP
                                    Else
                                        SheetKinds(k) = Impozycjoner.Messages.ResourceStringAN
                                    End If
                                    k = k + 1
                                End If
                            Next
                        Case 12
                            For i = 0 To itemy2.Length - 1
                                If visible(i) Then
                                    PageNumbers(k) = k
                                    LeftPositions(k) = LeftPositions(k - 1) + SheetPageCounts(k - 1) / 2
                                    EndPages(k) = EndPages(k - 1) - SheetPageCounts(k - 1) / 2
                                    SheetPageCounts(k) = itemy2(i)
                                    If SheetPageCounts(k) = SignatureSize Then
                                        SheetKinds(k) = Impozycjoner.Messages.ResourceStringAP
                                    Else
                                        SheetKinds(k) = Impozycjoner.Messages.ResourceStringAN
                                    End If
                                    k = k + 1
                                End If
                            Next
                        Case 8
                            For i = 0 To iteym3.Length - 1
                                If visible3(i) Then
                                    PageNumbers(k) = k
                                    ' Size 8 also steps by half the previous count here, so a full
                                    ' 8-page sheet moves the next one 4 pages instead of 2.
                                    LeftPositions(k) = LeftPositions(k - 1) + SheetPageCounts(k - 1) / 2
                                    EndPages(k) = EndPages(k - 1) - SheetPageCounts(k - 1) / 2
                                    SheetPageCounts(k) = iteym3(i)
                                    If SheetPageCounts(k) = SignatureSize Then
                                        SheetKinds(k) = Impozycjoner.Messages.ResourceStringAP
                                    Else
                                        SheetKinds(k) = Impozycjoner.Messages.ResourceStringAN
                                    End If
                                    k = k + 1
                                End If
                            Next
                        Case 4
                            ' Size 4 again uses a one-piece list with the 15178 text that is
                            ' always enabled.
                            Dim itemy3(0) As String
                            Dim visible4(0) As Boolean
                            itemy3(0) = Resources2.StringTable.LookupText(15178)
                            visible4(0) = True
                            For i = 0 To itemy3.Length - 1
                                If visible4(i) Then
                                    PageNumbers(k) = k
                                    LeftPositions(k) = LeftPositions(k - 1) + SheetPageCounts(k - 1) / 2
                                    EndPages(k) = EndPages(k - 1) - SheetPageCounts(k - 1) / 2
                                    SheetPageCounts(k) = itemy3(i)
                                    If SheetPageCounts(k) = SignatureSize Then
                                        SheetKinds(k) = Impozycjoner.Messages.ResourceStringAP
                                    Else
                                        SheetKinds(k) = Impozycjoner.Messages.ResourceStringAN
                                    End If
                                    k = k + 1
                                End If
                            Next

                    End Select
                End If
            Next
            ' Overwrites the seed with the header values once every row has been computed from it.
            PageNumbers(0) = SheetTotal
            LeftPositions(0) = ExtraPageCount
            EndPages(0) = FoldCount
        End Sub

    End Module
End Namespace
