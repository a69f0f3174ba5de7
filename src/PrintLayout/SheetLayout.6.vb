' Holds the shared sheet-layout routines for the main form's imposition views, which read and
' write module-level fields rather than passing values between each other. One routine wires five
' main-form buttons into the shared action arrays, resets the grid to one tile rotated 90, sets
' SignatureSize to 2 and rebuilds two menu captions. Another turns a page range into a count of
' full signatures, a count of leftover pages and a selection index. The third fills parallel
' per-sheet arrays with start page, end page, page count and kind. It lays out full sheets first,
' then partial sheets whose sizes come from colon-separated settings texts picked by
' SignatureSize, FoldCount and BackPageCount.
Imports System.Data.OleDb
Imports System.Xml.Serialization
Imports O2S.Components.PDF4NET
Imports O2S.Components.PDF4NET.PDFFile
Imports O2S.Components.PDF4NET.Graphics.Shapes
Imports O2S.Components.PDFRender4NET
Imports O2S.Components.PDFView4NET
Imports DevComponents.DotNetBar

Namespace PrintLayout
Partial Module SheetLayout

    ''' <summary>
    ''' Restores the default signature view; later calls to ComputeSignatureTotals and
    ''' BuildSignatureLayout see SignatureSize 2 until something else changes it.
    ''' </summary>
    Public Sub ResetSignatureView()
        ' Slots 1 to 5 are filled and slot 0 is left untouched; each ActionLabels slot gets the
        ' control Name of the button at the same index, so the two arrays stay paired.
        ActionButtons(1) = My.Forms.Form_Glowna.ButtonX_2
        ActionButtons(2) = My.Forms.Form_Glowna.ButtonX_4
        ActionButtons(3) = My.Forms.Form_Glowna.ButtonX_8
        ActionButtons(4) = My.Forms.Form_Glowna.ButtonX_12
        ActionButtons(5) = My.Forms.Form_Glowna.ButtonX_16
        ActionLabels(1) = DirectCast(My.Forms.Form_Glowna.ButtonX_2, Control).Name
        ActionLabels(2) = DirectCast(My.Forms.Form_Glowna.ButtonX_4, Control).Name
        ActionLabels(3) = DirectCast(My.Forms.Form_Glowna.ButtonX_8, Control).Name
        ActionLabels(4) = DirectCast(My.Forms.Form_Glowna.ButtonX_12, Control).Name
        ActionLabels(5) = DirectCast(My.Forms.Form_Glowna.ButtonX_16, Control).Name
        Imposition.ImpositionHelper.TileRotation = 90
        RowCount = 1
        ColumnCount = 1
        ' PerformClick raises Click synchronously, so its handler runs before SignatureSize is set
        ' to 2 below and sees the previous value.
        My.Forms.Form_Glowna.ButtonX_2.PerformClick()
        PreviewPanel.Dock = DockStyle.Fill
        PreviewPanel.AutoSize = True
        SignatureSize = 2
        ' The caption joins the message text, two string-table lookups and the current text of
        ' AWS2; the next line does the same with AWSC1, so both follow those controls only when
        ' this method runs.
        My.Forms.Form_Glowna.ButtonItem_SzytoKlejona.Text = Impozycjoner.Messages.txtSzyto_klejona & Resources2.StringTable.LookupText(10580) & My.Forms.Form_Glowna.AWS2.Text & Resources2.StringTable.LookupText(26946)
        My.Forms.Form_Glowna.ButtonItem_SzytoKlejonaCyfra.Text = Impozycjoner.Messages.txtSzyto_klejona & Resources2.StringTable.LookupText(10580) & My.Forms.Form_Glowna.AWSC1.Text & Resources2.StringTable.LookupText(26946)
    End Sub

    ''' <summary>
    ''' Splits the page count into whole signatures (ComputeTables) and leftover pages
    ''' (RemainderPages), then sets SelectedIndex to the whole count plus CurrentPass, chosen by
    ''' remainder. SignatureSize must be nonzero, since integer \ and Mod by zero throw.
    ''' </summary>
    Public Sub ComputeSignatureTotals(firstPage As Integer, lastPage As Integer)
        ' When IsDirty is set, the range is ignored and exactly one signature is assumed, giving
        ' ComputeTables 1, RemainderPages 0 and, for any listed size, SelectedIndex 1.
        If IsDirty Then
            DefaultPageCount = SignatureSize
        Else
            DefaultPageCount = lastPage - firstPage + 1
        End If
        ' Example: pages 1 to 38 with SignatureSize 16 give DefaultPageCount 38, ComputeTables 2
        ' and RemainderPages 6.
        ComputeTables = DefaultPageCount \ SignatureSize
        RemainderPages = DefaultPageCount Mod SignatureSize
        ' SignatureSize is even in every listed case, so the division is exact and CInt does no
        ' rounding.
        HalfFoldSize = CInt(SignatureSize / 2)
        SelectedIndex = ComputeTables
        ' A remainder or size with no matching Case leaves CurrentPass at its previous value and
        ' SelectedIndex equal to ComputeTables; odd page counts always fall through this way.
        Select Case SignatureSize
            ' With a size of 2 the remainder can only be 0 or 1, so only the even case is handled.
            Case 2
                Select Case RemainderPages
                    Case 0
                        CurrentPass = 0
                        SelectedIndex += CurrentPass
                End Select
            Case 4
                Select Case RemainderPages
                    Case 0
                        CurrentPass = 0
                        SelectedIndex += CurrentPass
                    Case 2
                        CurrentPass = 1
                        SelectedIndex += CurrentPass
                End Select
            ' Example: 30 pages give ComputeTables 3 and remainder 6, so CurrentPass is 2 and
            ' SelectedIndex 5.
            Case 8
                Select Case RemainderPages
                    Case 0
                        CurrentPass = 0
                        SelectedIndex += CurrentPass
                    Case 2
                        CurrentPass = 1
                        SelectedIndex += CurrentPass
                    Case 4
                        CurrentPass = 1
                        SelectedIndex += CurrentPass
                    Case 6
                        CurrentPass = 2
                        SelectedIndex += CurrentPass
                End Select
            ' Every nonzero even remainder here adds exactly one pass.
            Case 12
                Select Case RemainderPages
                    Case 0
                        CurrentPass = 0
                        SelectedIndex += CurrentPass
                    Case 2
                        CurrentPass = 1
                        SelectedIndex += CurrentPass
                    Case 4
                        CurrentPass = 1
                        SelectedIndex += CurrentPass
                    Case 6
                        CurrentPass = 1
                        SelectedIndex += CurrentPass
                    ' For remainders of 8 and 10, CurrentPass is added as for the other remainders,
                    ' counting the single partial sheet.
                    Case 8
                        CurrentPass = 1
                        SelectedIndex += CurrentPass
                    Case 10
                        CurrentPass = 1
                        SelectedIndex += CurrentPass
                End Select
            ' Continuing the 38-page example, remainder 6 sets CurrentPass 2, so SelectedIndex
            ' becomes 4.
            Case 16
                Select Case RemainderPages
                    Case 0
                        CurrentPass = 0
                        SelectedIndex += CurrentPass
                    Case 2
                        CurrentPass = 1
                        SelectedIndex += CurrentPass
                    Case 4
                        CurrentPass = 1
                        SelectedIndex += CurrentPass
                    Case 6
                        CurrentPass = 2
                        SelectedIndex += CurrentPass
                    Case 8
                        CurrentPass = 1
                        SelectedIndex += CurrentPass
                    Case 10
                        CurrentPass = 2
                        SelectedIndex += CurrentPass
                    Case 12
                        CurrentPass = 2
                        SelectedIndex += CurrentPass
                    Case 14
                        CurrentPass = 3
                        SelectedIndex += CurrentPass
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Rebuilds the per-sheet arrays for sheets 1 to SheetTotal from FoldCount, BackPageCount and
    ''' SignatureSize. Index 0 is a zero sentinel, so each sheet can start one page after the
    ''' previous sheet's end.
    ''' </summary>
    Public Sub BuildSignatureLayout()
        ' ReDim without Preserve discards earlier contents; each array gets SheetTotal + 1 slots.
        ReDim PageNumbers(SheetTotal)
        ReDim LeftPositions(SheetTotal)
        ReDim EndPages(SheetTotal)
        ReDim SheetKinds(SheetTotal)
        ReDim SheetPageCounts(SheetTotal)
        Dim i As Integer = 0
        ' The Used arrays have fixed capacity: 4, 2, 3 and 2 slots. SecondaryText, MiddleText,
        ' SuffixText and HintText must split into at most that many parts, or the loops below
        ' index past them.
        Dim split16Used(3) As Boolean
        Dim split16() As String = SettingsExport.SettingsFileWriter.SecondaryText.Split(":"c)
        Dim split12Used(1) As Boolean
        Dim split12() As String = SettingsExport.SettingsFileWriter.MiddleText.Split(":"c)
        Dim split8Used(2) As Boolean
        Dim split8() As String = SettingsExport.SettingsFileWriter.SuffixText.Split(":"c)
        Dim split4Used(1) As Boolean
        Dim split4() As String = SettingsExport.SettingsFileWriter.HintText.Split(":"c)

        ' New Boolean arrays start False, so these loops change no values.
        For i = 0 To split16.Length - 1
            split16Used(i) = False
        Next
        For i = 0 To split12.Length - 1
            split12Used(i) = False
        Next
        For i = 0 To split8.Length - 1
            split8Used(i) = False
        Next
        For i = 0 To split4.Length - 1
            split4Used(i) = False
        Next

        ' Marks which split entries become partial sheets; only the array matching SignatureSize
        ' is marked, and entries are later used in their settings order.
        Select Case SignatureSize
            Case 16
                If FoldCount > 0 Then
                    For i = 0 To split16.Length - 1
                        If split16(i) = Resources2.StringTable.LookupText(15396) Then
                            split16Used(i) = True
                        End If
                    Next
                End If
                ' The markers for 14 are the union of those for 8, 4 and 2; likewise 12 combines 8
                ' and 4, 10 combines 8 and 2, and 6 combines 4 and 2. An unlisted BackPageCount
                ' marks nothing extra.
                If BackPageCount = 14 Then
                    For i = 0 To split16.Length - 1
                        If split16(i) = Resources2.StringTable.LookupText(15242) Then
                            split16Used(i) = True
                        End If
                        If split16(i) = Resources2.StringTable.LookupText(15178) Then
                            split16Used(i) = True
                        End If
                        If split16(i) = Resources2.StringTable.LookupText(15146) Then
                            split16Used(i) = True
                        End If
                    Next
                End If
                If BackPageCount = 12 Then
                    For i = 0 To split16.Length - 1
                        If split16(i) = Resources2.StringTable.LookupText(15242) Then
                            split16Used(i) = True
                        End If
                        If split16(i) = Resources2.StringTable.LookupText(15178) Then
                            split16Used(i) = True
                        End If
                    Next
                End If
                If BackPageCount = 10 Then
                    For i = 0 To split16.Length - 1
                        If split16(i) = Resources2.StringTable.LookupText(15242) Then
                            split16Used(i) = True
                        End If
                        If split16(i) = Resources2.StringTable.LookupText(15146) Then
                            split16Used(i) = True
                        End If
                    Next
                End If
                If BackPageCount = 8 Then
                    For i = 0 To split16.Length - 1
                        If split16(i) = Resources2.StringTable.LookupText(15242) Then
                            split16Used(i) = True
                        End If
                    Next
                End If
                If BackPageCount = 6 Then
                    For i = 0 To split16.Length - 1
                        If split16(i) = Resources2.StringTable.LookupText(15178) Then
                            split16Used(i) = True
                        End If
                        If split16(i) = Resources2.StringTable.LookupText(15146) Then
                            split16Used(i) = True
                        End If
                    Next
                End If
                If BackPageCount = 4 Then
                    For i = 0 To split16.Length - 1
                        If split16(i) = Resources2.StringTable.LookupText(15178) Then
                            split16Used(i) = True
                        End If
                    Next
                End If
                If BackPageCount = 2 Then
                    For i = 0 To split16.Length - 1
                        If split16(i) = Resources2.StringTable.LookupText(15146) Then
                            split16Used(i) = True
                        End If
                    Next
                End If
            ' Every entry other than the 15316 text is marked and overwritten with BackPageCount.
            ' The partial sheet then takes exactly that many pages, and only the local split array
            ' changes, not the settings text.
            Case 12
                If FoldCount > 0 Then
                    For i = 0 To split12.Length - 1
                        If split12(i) = Resources2.StringTable.LookupText(15316) Then
                            split12Used(i) = True
                        End If
                    Next
                End If
                If BackPageCount > 0 Then
                    For i = 0 To split12.Length - 1
                        If split12(i) <> Resources2.StringTable.LookupText(15316) Then
                            split12Used(i) = True
                        End If
                        If split12(i) <> Resources2.StringTable.LookupText(15316) Then
                            split12(i) = CStr(BackPageCount)
                        End If
                    Next
                End If
            ' Same scheme as size 16, with the marker set for FoldCount > 0 and only BackPageCount
            ' 6, 4 or 2 recognised.
            Case 8
                If FoldCount > 0 Then
                    For i = 0 To split8.Length - 1
                        If split8(i) = Resources2.StringTable.LookupText(15242) Then
                            split8Used(i) = True
                        End If
                    Next
                End If
                If BackPageCount = 6 Then
                    For i = 0 To split8.Length - 1
                        If split8(i) = Resources2.StringTable.LookupText(15178) Then
                            split8Used(i) = True
                        End If
                        If split8(i) = Resources2.StringTable.LookupText(15146) Then
                            split8Used(i) = True
                        End If
                    Next
                End If
                If BackPageCount = 4 Then
                    For i = 0 To split8.Length - 1
                        If split8(i) = Resources2.StringTable.LookupText(15178) Then
                            split8Used(i) = True
                        End If
                    Next
                End If
                If BackPageCount = 2 Then
                    For i = 0 To split8.Length - 1
                        If split8(i) = Resources2.StringTable.LookupText(15146) Then
                            split8Used(i) = True
                        End If
                    Next
                End If
            ' Only BackPageCount 2 adds an entry for this size.
            Case 4
                If FoldCount > 0 Then
                    For i = 0 To split4.Length - 1
                        If split4(i) = Resources2.StringTable.LookupText(15178) Then
                            split4Used(i) = True
                        End If
                    Next
                End If
                If BackPageCount = 2 Then
                    For i = 0 To split4.Length - 1
                        If split4(i) = Resources2.StringTable.LookupText(15146) Then
                            split4Used(i) = True
                        End If
                    Next
                End If
        End Select

        ' The sentinel makes sheet 1 start at page 1.
        LeftPositions(0) = 0
        EndPages(0) = 0
        SheetPageCounts(0) = 0
        ' The tail block below advances i itself, once per marked entry, and Next then adds one
        ' more. SheetTotal must leave one index per marked entry from FoldCount onward, or the
        ' writes run past the arrays; if it is larger, the tail block runs again at a later index.
        For i = 1 To SheetTotal
            ' Full sheets: example with SignatureSize 16 and FoldCount 3 gives sheet 1 pages 1 to
            ' 16 and sheet 2 pages 17 to 32. With FoldCount 0 or 1 no full sheets are written.
            If FoldCount > 1 And i <= FoldCount - 1 Then
                PageNumbers(i) = i
                LeftPositions(i) = EndPages(i - 1) + 1
                EndPages(i) = LeftPositions(i) + SignatureSize - 1
                SheetKinds(i) = Impozycjoner.Messages.ResourceStringAP
                SheetPageCounts(i) = SignatureSize
            End If
            ' From index FoldCount onward, or from sheet 1 when FoldCount is 0 or 1, sheets come
            ' from the marked entries. If none are marked, these slots keep their ReDim defaults.
            If i > FoldCount - 1 Then
                Select Case SignatureSize
                    Case 16
                        Dim j As Integer = 0
                        For j = 0 To split16.Length - 1
                            If split16Used(j) Then
                                PageNumbers(i) = i
                                LeftPositions(i) = EndPages(i - 1) + 1
                                ' Each marked entry must parse as an integer for CInt. Continuing
                                ' the example, an entry of c pages makes sheet 3 run from 33 to 32
                                ' + c.
                                EndPages(i) = LeftPositions(i) + CInt(split16(j)) - 1
                                SheetPageCounts(i) = CInt(split16(j))
                                ' A partial entry that fills a whole signature is labelled like a
                                ' full sheet; any smaller one gets the other kind.
                                If SheetPageCounts(i) = SignatureSize Then
                                    SheetKinds(i) = Impozycjoner.Messages.ResourceStringAP
                                Else
                                    SheetKinds(i) = Impozycjoner.Messages.ResourceStringAN
                                End If
                                ' Moves to the next sheet slot so consecutive marked entries
                                ' occupy consecutive indexes.
                                i += 1
                            End If
                        Next
                    Case 12
                        Dim j As Integer = 0
                        For j = 0 To split12.Length - 1
                            If split12Used(j) Then
                                PageNumbers(i) = i
                                LeftPositions(i) = EndPages(i - 1) + 1
                                EndPages(i) = LeftPositions(i) + CInt(split12(j)) - 1
                                SheetPageCounts(i) = CInt(split12(j))
                                If SheetPageCounts(i) = SignatureSize Then
                                    SheetKinds(i) = Impozycjoner.Messages.ResourceStringAP
                                Else
                                    SheetKinds(i) = Impozycjoner.Messages.ResourceStringAN
                                End If
                                i += 1
                            End If
                        Next
                    Case 8
                        Dim j As Integer = 0
                        For j = 0 To split8.Length - 1
                            If split8Used(j) Then
                                PageNumbers(i) = i
                                LeftPositions(i) = EndPages(i - 1) + 1
                                EndPages(i) = LeftPositions(i) + CInt(split8(j)) - 1
                                SheetPageCounts(i) = CInt(split8(j))
                                If SheetPageCounts(i) = SignatureSize Then
                                    SheetKinds(i) = Impozycjoner.Messages.ResourceStringAP
                                Else
                                    SheetKinds(i) = Impozycjoner.Messages.ResourceStringAN
                                End If
                                i += 1
                            End If
                        Next
                    Case 4
                        Dim j As Integer = 0
                        For j = 0 To split4.Length - 1
                            If split4Used(j) Then
                                PageNumbers(i) = i
                                LeftPositions(i) = EndPages(i - 1) + 1
                                EndPages(i) = LeftPositions(i) + CInt(split4(j)) - 1
                                SheetPageCounts(i) = CInt(split4(j))
                                If SheetPageCounts(i) = SignatureSize Then
                                    SheetKinds(i) = Impozycjoner.Messages.ResourceStringAP
                                Else
                                    SheetKinds(i) = Impozycjoner.Messages.ResourceStringAN
                                End If
                                i += 1
                            End If
                        Next
                    ' Size 2 uses one always-marked entry from the string table, and its kind is
                    ' always the partial one regardless of its count.
                    Case 2
                        Dim j As Integer = 0
                        Dim pages(0) As String
                        Dim pagesUsed(0) As Boolean
                        pages(0) = Resources2.StringTable.LookupText(15146)
                        pagesUsed(0) = True
                        For j = 0 To pages.Length - 1
                            If pagesUsed(j) Then
                                PageNumbers(i) = i
                                LeftPositions(i) = EndPages(i - 1) + 1
                                EndPages(i) = LeftPositions(i) + CInt(pages(j)) - 1
                                SheetKinds(i) = Impozycjoner.Messages.ResourceStringAN
                                SheetPageCounts(i) = CInt(pages(j))
                                i += 1
                            End If
                        Next
                End Select
            End If
        Next
    End Sub
End Module
End Namespace
