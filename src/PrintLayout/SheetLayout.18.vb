' Builds the imposition layout on the main form's grids for each binding option that is checked.
' It first derives SignatureSize (4, 8, 12 or 16) and HalfFoldSize from the size toggle buttons.
' It then hands off to row builders in other modules, whose choice depends on SignatureSize. Each
' option is tested with its own If, so every checked option runs its own branch in turn. The
' module-level state is set before each builder is called: Counter, BackPageCount, ExtraPageCount,
' SheetTotal, LastMarkerIndex and FoldCount. After all branches, ReverseOrder is set back to True
' and placed files are marked. Finally, the turnover grid's cell values are copied into CellBuffer
' as integers.
Namespace PrintLayout
Partial Module SheetLayout

    ''' <summary>
    ''' Single entry point that rebuilds the whole layout. Each branch calls BuildGridColumns before
    ''' appending rows, so the columns exist when the row builders run.
    ''' </summary>
    Public Sub ApplyPageLayout()

        ' If no size button is checked, SignatureSize keeps whatever value it had before. If
        ' several are checked, the later If wins, so 16 overrides 12, 8 and 4.
        If My.Forms.Form_Glowna.ButtonX_4.Checked = True Then SignatureSize = 4
        If My.Forms.Form_Glowna.ButtonX_8.Checked = True Then SignatureSize = 8
        If My.Forms.Form_Glowna.ButtonX_12.Checked = True Then SignatureSize = 12
        If My.Forms.Form_Glowna.ButtonX_16.Checked = True Then SignatureSize = 16
        ' HalfFoldSize is always half of the chosen size, e.g. the 12-page button gives 6. It
        ' follows the same last-checked-wins order as SignatureSize.
        If My.Forms.Form_Glowna.ButtonX_4.Checked = True Then HalfFoldSize = 2
        If My.Forms.Form_Glowna.ButtonX_8.Checked = True Then HalfFoldSize = 4
        If My.Forms.Form_Glowna.ButtonX_12.Checked = True Then HalfFoldSize = 6
        If My.Forms.Form_Glowna.ButtonX_16.Checked = True Then HalfFoldSize = 8
        ' The wait cursor stays on for the whole build and is switched back to the default near
        ' the end of the method.
        Cursor.Current = Cursors.WaitCursor

        ' h holds the end page of each range passed to the builders in the SzytoKlejonaCyfra
        ' branch.
        Dim h As Integer = 0

        ' ReverseOrder is held False while rows are appended. It is set back to True once every
        ' branch has run.
        Imposition.ImpositionHelper.ReverseOrder = False
        ' New Integer(SignatureSize) {} gives SignatureSize + 1 slots, indices 0 to SignatureSize.
        ' For 16 that is 17 slots, so 1-based page indices up to 16 fit.
        Imposition.ImpositionHelper.ColumnLineCodes = New Integer(SignatureSize) {}
        ' Sized the same way as ColumnLineCodes, so both arrays accept indices 1 to SignatureSize.
        GroupMinimums = New Integer(SignatureSize) {}
        ' Counter is shared module state read by the builders. It is reset here, and later
        ' branches set it to the start offset of the range they build.
        Counter = 0
        ''''''''''''''''''nowa wersja 3.6.0.3 04-09-2016
        ''''''''''''''''''''''''''''nowe ANA ZESZ OKLADKA KLEJONA dzialaja


        If My.Forms.Form_Glowna.ButtonItem_KlejonaANA.Checked = True Or My.Forms.Form_Glowna.ButtonItem_ZeszytowaANA.Checked = True Then
            ' For the ANA options, the columns are built, totals are computed over rows 1 to the
            ' file-list row count, and then the grid is populated over the same range.
            BuildGridColumns()
            ComputeSignatureTotals(1, My.Forms.Form_Glowna.DGW_ListaPlikowM.Rows.Count)
            PopulateGrid(1, My.Forms.Form_Glowna.DGW_ListaPlikowM.Rows.Count, 1, Resources2.StringTable.LookupText(117164))

            ''''''''nowy algorytm kolejnosci stron brutalny zadziala i XD
            Counter = 0
            ' Leftover pages are appended only when CurrentPass is positive. With zero passes the
            ' grid stays as PopulateGrid left it.
            If CurrentPass > 0 Then
                Select Case SignatureSize
                    Case 16

                        ' Before each call, BackPageCount is set to the pages still outstanding.
                        ' So 14 is laid out as calls with 14, 6 and then 2 outstanding: steps of
                        ' 8, 4 and 2 pages, one per colour row.
                        Select Case BackPageCount
                            Case 14
                                BackPageCount = 14
                                SignatureLayout.SignatureGridBuilder.AppendYellowGreenSignatureRow(1, 1, 1, 1, Resources2.StringTable.LookupText(117164))
                                BackPageCount = 6
                                SignatureLayout.SignatureGridBuilder.AppendSkyBlueSignatureRow(1, 1, 1, 1, Resources2.StringTable.LookupText(117164))
                                BackPageCount = 2
                                SignatureLayout.SignatureGridBuilder.AppendGoldSignatureRow(1, 1, 1, 1, Resources2.StringTable.LookupText(117164))
                            Case 12

                                ' 12 outstanding splits into a yellow-green row (12 down to 4,
                                ' i.e. 8 pages) and then a sky-blue row for the remaining 4.
                                BackPageCount = 12
                                SignatureLayout.SignatureGridBuilder.AppendYellowGreenSignatureRow(1, 1, 1, 1, Resources2.StringTable.LookupText(117164))
                                BackPageCount = 4
                                SignatureLayout.SignatureGridBuilder.AppendSkyBlueSignatureRow(1, 1, 1, 1, Resources2.StringTable.LookupText(117164))
                            Case 10
                                BackPageCount = 10
                                SignatureLayout.SignatureGridBuilder.AppendYellowGreenSignatureRow(1, 1, 1, 1, Resources2.StringTable.LookupText(117164))
                                BackPageCount = 2
                                SignatureLayout.SignatureGridBuilder.AppendGoldSignatureRow(1, 1, 1, 1, Resources2.StringTable.LookupText(117164))
                            Case 8

                                BackPageCount = 8
                                SignatureLayout.SignatureGridBuilder.AppendYellowGreenSignatureRow(1, 1, 1, 1, Resources2.StringTable.LookupText(117164))
                            Case 6

                                BackPageCount = 6
                                SignatureLayout.SignatureGridBuilder.AppendSkyBlueSignatureRow(1, 1, 1, 1, Resources2.StringTable.LookupText(117164))
                                BackPageCount = 2
                                SignatureLayout.SignatureGridBuilder.AppendGoldSignatureRow(1, 1, 1, 1, Resources2.StringTable.LookupText(117164))
                            Case 4

                                BackPageCount = 4
                                SignatureLayout.SignatureGridBuilder.AppendSkyBlueSignatureRow(1, 1, 1, 1, Resources2.StringTable.LookupText(117164))
                            Case 2

                                BackPageCount = 2
                                SignatureLayout.SignatureGridBuilder.AppendGoldSignatureRow(1, 1, 1, 1, Resources2.StringTable.LookupText(117164))
                            ' With no back pages, ExtraPageCount is zeroed, so SheetTotal is left
                            ' unchanged.
                            Case 0

                                ExtraPageCount = 0
                                SheetTotal += ExtraPageCount
                        End Select
                    Case 12

                        ' For 12-page signatures, one builder is picked by the exact
                        ' BackPageCount. Each receives the full file-list range instead of fixed
                        ' ones. Any count not listed, such as an odd one, appends nothing.
                        Select Case BackPageCount
                            Case 10
                                SignatureLayout.SignatureGridBuilder.AppendTenPageRow(1, My.Forms.Form_Glowna.DGW_ListaPlikowM.Rows.Count, 1, 1, Resources2.StringTable.LookupText(117164))
                            Case 8
                                SignatureLayout.SignatureGridBuilder.AppendEightPageRow(1, My.Forms.Form_Glowna.DGW_ListaPlikowM.Rows.Count, 1, 1, Resources2.StringTable.LookupText(117164))
                            Case 6
                                SignatureLayout.SignatureGridBuilder.AppendSixPageRow(1, My.Forms.Form_Glowna.DGW_ListaPlikowM.Rows.Count, 1, 1, Resources2.StringTable.LookupText(117164))
                            Case 4
                                SignatureLayout.SignatureGridBuilder.AppendFourPageRow(1, My.Forms.Form_Glowna.DGW_ListaPlikowM.Rows.Count, 1, 1, Resources2.StringTable.LookupText(117164))
                            Case 2
                                SignatureLayout.SignatureGridBuilder.AppendTwoPageRow(1, My.Forms.Form_Glowna.DGW_ListaPlikowM.Rows.Count, 1, 1, Resources2.StringTable.LookupText(117164))
                            Case 0

                                ExtraPageCount = 0
                                SheetTotal += ExtraPageCount
                        End Select
                    Case 8

                        ' For 8-page signatures, 6 outstanding pages split into a signature row (6
                        ' down to 2) and a simple row for the last 2.
                        Select Case BackPageCount
                            Case 6

                                BackPageCount = 6
                                PrintLayout2.SheetPainter.AddSignatureRow(1, 1, 1, 1, Resources2.StringTable.LookupText(117164))
                                BackPageCount = 2
                                PrintLayout2.SheetPainter.AddSimpleRow(1, 1, 1, 1, Resources2.StringTable.LookupText(117164))
                            Case 4

                                BackPageCount = 4
                                PrintLayout2.SheetPainter.AddSignatureRow(1, 1, 1, 1, Resources2.StringTable.LookupText(117164))
                            Case 2

                                BackPageCount = 2
                                PrintLayout2.SheetPainter.AddSimpleRow(1, 1, 1, 1, Resources2.StringTable.LookupText(117164))
                            Case 0

                                ExtraPageCount = 0
                                SheetTotal += ExtraPageCount
                        End Select
                    Case 4

                        ' The 4-page case has no per-count split. A single call fills the
                        ' alternate pages whatever BackPageCount is.
                        PrintLayoutGrid.GridRowFiller.FillAlternatePages()
                End Select


            End If
        End If
        ' Duplicated-pages mode takes no range arguments. It dispatches only on SignatureSize, and
        ' 16 and 12 share the same default builder.
        If My.Forms.Form_Glowna.ButtonItem_StronyPowielone.Checked = True Then
            BuildGridColumns()
            Select Case SignatureSize
                Case 16

                    SignatureLayout.SignatureGridBuilder.BuildDefaultLayout()
                Case 12
                    SignatureLayout.SignatureGridBuilder.BuildDefaultLayout()
                Case 8

                    PrintLayout2.SheetPainter.FillPageRows()
                Case 4

                    PrintLayoutGrid.GridRowFiller.AddDuplicatedPages()
            End Select
        End If
        If My.Forms.Form_Glowna.ButtonItem_KartyPowielone.Checked = True Or My.Forms.Form_Glowna.ButtonItem_KartyPowieloneK.Checked = True Then
            ''tu na bazie tamtego

            BuildGridColumns()
            ' Counter starts past all full level-6 groups. For example, 3 groups of 8-page
            ' signatures give 24.
            Counter = Level6Count * SignatureSize
            Select Case SignatureSize
                Case 16

                    ' Builds over pages 1 to LastMarkerIndex as a single pass, numbered 1, with
                    ' the final flag True. The 12-, 8- and 4-page cases pass the same arguments to
                    ' their own builders.
                    SignatureLayout.SignatureGridBuilder.BuildSignatureLayout(1, LastMarkerIndex, 1, True)
                Case 12
                    SignatureLayout.SignatureGridBuilder.BuildSignatureLayout(1, LastMarkerIndex, 1, True)
                Case 8

                    PrintLayout2.SheetPainter.BuildPageSequence(1, LastMarkerIndex, 1, True)
                Case 4

                    PrintLayoutGrid.GridRowFiller.AddDuplicatedCards(1, LastMarkerIndex, 1, True)
            End Select

        End If
        If My.Forms.Form_Glowna.ButtonItem_ZeszytowaAWA.Checked = True Then

            ' The AWA stitched layout is exported in one call covering every row of the file list.
            ExportLayout(1, My.Forms.Form_Glowna.DGW_ListaPlikowM.Rows.Count, 1, Resources2.StringTable.LookupText(69538))
        End If


        If My.Forms.Form_Glowna.ButtonItem_SzytoKlejona.Checked = True Then

            ' ComputeGroupLayout must run first, because it fills the segment arrays read in the
            ' loop below.
            ComputeGroupLayout()
            BuildGridColumns()

            ' One export per segment, from GroupStartPages(n) to SegmentEnds(n). A SegmentCount of
            ' zero exports nothing.
            For n As Integer = 1 To SegmentCount
                ' When the group name matches ResourceStringSN, the label becomes the group number
                ' followed by the name, wrapped in two looked-up strings. Otherwise the label is
                ' the number alone.
                If GroupNames(n) = Impozycjoner.Messages.ResourceStringSN Then
                    ExportLayout(GroupStartPages(n), SegmentEnds(n), CStr(GroupNumbers(n)) + Resources2.StringTable.LookupText(55920) + GroupNames(n) + Resources2.StringTable.LookupText(26946), Resources2.StringTable.LookupText(69520))
                Else
                    ExportLayout(GroupStartPages(n), SegmentEnds(n), CStr(GroupNumbers(n)), Resources2.StringTable.LookupText(69520))
                End If
            Next
        End If
        If My.Forms.Form_Glowna.ButtonItem_KlejonaAOA.Checked = True Then
            Dim m As Integer = 0
            ' ApplyRangeSelection runs before the columns are built. It supplies SheetTotal and
            ' the per-sheet arrays (LeftPositions, EndPages, PageNumbers, SheetKinds,
            ' SheetPageCounts) read in the loop.
            ApplyRangeSelection(1, My.Forms.Form_Glowna.DGW_ListaPlikowM.Rows.Count, Resources2.StringTable.LookupText(56770))
            BuildGridColumns()
            ' Arrays are read from index 1 to SheetTotal, so a SheetTotal of 0 skips the loop
            ' entirely.
            For m = 1 To SheetTotal

                ' When SheetPageCounts(m) equals the signature size, the sheet is filled as a full grid. A
                ' smaller flag appends a partial row. A flag with no matching If adds nothing.
                Select Case SignatureSize

                    Case 16
                        ' For a full sheet, the page number is passed twice to FillPremiumGrid.
                        ' Partial rows instead get a label built from the page number and the
                        ' sheet kind.
                        If SheetPageCounts(m) = 16 Then FillPremiumGrid(LeftPositions(m), EndPages(m), PageNumbers(m), PageNumbers(m), Resources2.StringTable.LookupText(56770))

                        If SheetPageCounts(m) = 8 Then SignatureLayout.SignatureGridBuilder.AppendYellowGreenSignatureRow(LeftPositions(m), EndPages(m), CStr(PageNumbers(m)) + Resources2.StringTable.LookupText(55920) + SheetKinds(m) + Resources2.StringTable.LookupText(26946), PageNumbers(m), Resources2.StringTable.LookupText(56770))


                        If SheetPageCounts(m) = 4 Then SignatureLayout.SignatureGridBuilder.AppendSkyBlueSignatureRow(LeftPositions(m), EndPages(m), CStr(PageNumbers(m)) + Resources2.StringTable.LookupText(55920) + SheetKinds(m) + Resources2.StringTable.LookupText(26946), PageNumbers(m), Resources2.StringTable.LookupText(56770))


                        If SheetPageCounts(m) = 2 Then SignatureLayout.SignatureGridBuilder.AppendGoldSignatureRow(LeftPositions(m), EndPages(m), CStr(PageNumbers(m)) + Resources2.StringTable.LookupText(55920) + SheetKinds(m) + Resources2.StringTable.LookupText(26946), PageNumbers(m), Resources2.StringTable.LookupText(56770))

                    Case 12
                        If SheetPageCounts(m) = 12 Then FillPremiumGrid(LeftPositions(m), EndPages(m), PageNumbers(m), PageNumbers(m), Resources2.StringTable.LookupText(56770))

                        If SheetPageCounts(m) = 10 Then SignatureLayout.SignatureGridBuilder.AppendTenPageRow(LeftPositions(m), EndPages(m), CStr(PageNumbers(m)) + Resources2.StringTable.LookupText(55920) + SheetKinds(m) + Resources2.StringTable.LookupText(26946), PageNumbers(m), Resources2.StringTable.LookupText(56770))

                        If SheetPageCounts(m) = 8 Then SignatureLayout.SignatureGridBuilder.AppendEightPageRow(LeftPositions(m), EndPages(m), CStr(PageNumbers(m)) + Resources2.StringTable.LookupText(55920) + SheetKinds(m) + Resources2.StringTable.LookupText(26946), PageNumbers(m), Resources2.StringTable.LookupText(56770))

                        If SheetPageCounts(m) = 6 Then SignatureLayout.SignatureGridBuilder.AppendSixPageRow(LeftPositions(m), EndPages(m), CStr(PageNumbers(m)) + Resources2.StringTable.LookupText(55920) + SheetKinds(m) + Resources2.StringTable.LookupText(26946), PageNumbers(m), Resources2.StringTable.LookupText(56770))

                        If SheetPageCounts(m) = 4 Then SignatureLayout.SignatureGridBuilder.AppendFourPageRow(LeftPositions(m), EndPages(m), CStr(PageNumbers(m)) + Resources2.StringTable.LookupText(55920) + SheetKinds(m) + Resources2.StringTable.LookupText(26946), PageNumbers(m), Resources2.StringTable.LookupText(56770))

                        If SheetPageCounts(m) = 2 Then SignatureLayout.SignatureGridBuilder.AppendTwoPageRow(LeftPositions(m), EndPages(m), CStr(PageNumbers(m)) + Resources2.StringTable.LookupText(55920) + SheetKinds(m) + Resources2.StringTable.LookupText(26946), PageNumbers(m), Resources2.StringTable.LookupText(56770))

                    Case 8
                        ' 8-page sheets accept partial rows of 4 (signature row) or 2 (simple row)
                        ' only.
                        If SheetPageCounts(m) = 8 Then FillPremiumGrid(LeftPositions(m), EndPages(m), PageNumbers(m), PageNumbers(m), Resources2.StringTable.LookupText(56770))

                        If SheetPageCounts(m) = 4 Then PrintLayout2.SheetPainter.AddSignatureRow(LeftPositions(m), EndPages(m), CStr(PageNumbers(m)) + Resources2.StringTable.LookupText(55920) + SheetKinds(m) + Resources2.StringTable.LookupText(26946), PageNumbers(m), Resources2.StringTable.LookupText(56770))

                        If SheetPageCounts(m) = 2 Then PrintLayout2.SheetPainter.AddSimpleRow(LeftPositions(m), EndPages(m), CStr(PageNumbers(m)) + Resources2.StringTable.LookupText(55920) + SheetKinds(m) + Resources2.StringTable.LookupText(26946), PageNumbers(m), Resources2.StringTable.LookupText(56770))

                    Case 4
                        If SheetPageCounts(m) = 4 Then FillPremiumGrid(LeftPositions(m), EndPages(m), PageNumbers(m), PageNumbers(m), Resources2.StringTable.LookupText(56770))

                        ' In 4-page mode, a 2-page sheet goes to the summary-row filler rather
                        ' than a signature builder.
                        If SheetPageCounts(m) = 2 Then PrintLayoutGrid.GridRowFiller.FillSummaryRows(LeftPositions(m), EndPages(m), CStr(PageNumbers(m)) + Resources2.StringTable.LookupText(55920) + SheetKinds(m) + Resources2.StringTable.LookupText(26946), PageNumbers(m), Resources2.StringTable.LookupText(56770))

                    Case 2
                        If SheetPageCounts(m) = 2 Then FillPremiumGrid(LeftPositions(m), EndPages(m), PageNumbers(m), PageNumbers(m), Resources2.StringTable.LookupText(56770))

                End Select

            Next
        End If
        If My.Forms.Form_Glowna.ButtonItem_SzytoKlejonaCyfra.Checked = True Then

            ' UpdatePrintSummary runs before the columns are built, and the values below depend on
            ' the fold state it leaves behind.
            UpdatePrintSummary()
            BuildGridColumns()
            Dim v As Integer = 0
            Dim o As Integer = 1
            ' The second bound is LastMarkerIndex \ 4 with integer division. For example, 34
            ' markers give 8, so the array spans 0..4 by 0..8.
            ReDim Layout5x2(4, LastMarkerIndex \ 4) ' w tablicy zapiszemy sobie ktory arkusz ma juz ktore strony
            ' With more than one fold, every fold except the last is built in blocks of 4 ×
            ' SettingsFileWriter.Counter pages. With a single fold, the list is only renumbered.
            If FoldCount > 1 Then
                For o = 1 To FoldCount - 1
                    ' Worked example: with SettingsFileWriter.Counter = 2, fold 1 gives v = 0 and
                    ' h = 8, so pages 1..8. Fold 2 gives v = 8 and h = 16, so pages 9..16.
                    v = 4 * SettingsExport.SettingsFileWriter.Counter * (o - 1) 'w tej zmiennej bedziemy mieli zapisane ktory arkusz lecimy
                    h = 4 * SettingsExport.SettingsFileWriter.Counter * o 'to nam pokazuje ktory arkusz drukujemy


                    ' Counter is set to the same start offset as v, so the builder sees how many
                    ' pages precede this block.
                    Counter = (o - 1) * 4 * SettingsExport.SettingsFileWriter.Counter
                    Select Case SignatureSize

                        Case 16
                            SignatureLayout.SignatureGridBuilder.BuildSignatureLayout(v + 1, h, o, True)
                        Case 12
                            SignatureLayout.SignatureGridBuilder.BuildSignatureLayout(v + 1, h, o, True)
                        Case 8
                            PrintLayout2.SheetPainter.BuildPageSequence(v + 1, h, o, True)
                        Case 4
                            PrintLayoutGrid.GridRowFiller.AddDuplicatedCards(v + 1, h, o, True)
                    End Select
                Next
            Else
                ' With a single fold there are no per-fold blocks, so the file list is only
                ' renumbered.
                My.Forms.Form_Glowna.PrzenumerujM()
            End If
            ' The extra-pages block starts after the full folds and ends one block short of
            ' LastMarkerIndex. It is built with the final flag False.
            If ExtraPageCount > 0 Then
                v = 4 * SettingsExport.SettingsFileWriter.Counter * (FoldCount - 1) 'w tej zmiennej bedziemy mieli zapisane ktory arkusz lecimy
                h = LastMarkerIndex - 4 * SettingsExport.SettingsFileWriter.Counter

                ' After the For loop, o equals FoldCount. If the loop was skipped, o stays 1,
                ' which makes Counter 0 here.
                Counter = (o - 1) * 4 * SettingsExport.SettingsFileWriter.Counter
                Select Case SignatureSize

                    Case 16
                        SignatureLayout.SignatureGridBuilder.BuildSignatureLayout(v + 1, h, FoldCount, False)
                    Case 12
                        SignatureLayout.SignatureGridBuilder.BuildSignatureLayout(v + 1, h, FoldCount, False)
                    Case 8
                        PrintLayout2.SheetPainter.BuildPageSequence(v + 1, h, FoldCount, False)
                    Case 4
                        PrintLayoutGrid.GridRowFiller.AddDuplicatedCards(v + 1, h, FoldCount, False)
                End Select
            End If

            ' The final block always covers the last 4 × SettingsFileWriter.Counter pages. For
            ' example, LastMarkerIndex 40 with Counter 2 gives pages 33..40, numbered FoldCount +
            ' ExtraPageCount.
            v = LastMarkerIndex - 4 * SettingsExport.SettingsFileWriter.Counter
            h = LastMarkerIndex

            ' Counter is set to this block's own start offset, v.
            Counter = v
            Select Case SignatureSize

                Case 16
                    SignatureLayout.SignatureGridBuilder.BuildSignatureLayout(v + 1, h, FoldCount + ExtraPageCount, True)
                Case 12
                    SignatureLayout.SignatureGridBuilder.BuildSignatureLayout(v + 1, h, FoldCount + ExtraPageCount, True)
                Case 8
                    PrintLayout2.SheetPainter.BuildPageSequence(v + 1, h, FoldCount + ExtraPageCount, True)
                Case 4
                    PrintLayoutGrid.GridRowFiller.AddDuplicatedCards(v + 1, h, FoldCount + ExtraPageCount, True)
            End Select

        End If
        ' These run after every branch, so placed files are marked whichever options were checked.
        Imposition.ImpositionHelper.ReverseOrder = True
        SettingsExport.SettingsFileWriter.MarkPlacedFiles()
        ' In the MULTI tab, the list is renumbered again after layout so the numbering matches the
        ' built grid.
        If My.Forms.Form_Glowna.RibbonTabItem_MULTI.Checked = True Then My.Forms.Form_Glowna.PrzenumerujM()


        Dim i As Integer = 0
        Dim j As Integer = 0


        i = 0
        j = 0
        ' CellBuffer is indexed (column, row), matching the DataGridView indexer used below. An
        ' empty grid gives an upper bound of -1, a zero-length dimension, and the loops are
        ' skipped.
        CellBuffer = New Integer(0 To My.Forms.Form_Glowna.DataGridView_Obroty_M.ColumnCount - 1, 0 To My.Forms.Form_Glowna.DataGridView_Obroty_M.RowCount - 1) {}


        For j = 0 To My.Forms.Form_Glowna.DataGridView_Obroty_M.RowCount - 1
            For i = 0 To My.Forms.Form_Glowna.DataGridView_Obroty_M.ColumnCount - 1
                ' CInt turns an empty cell (Nothing) into 0, rounds fractional values to the
                ' nearest even integer, and throws InvalidCastException on non-numeric text.
                CellBuffer(i, j) = CInt(My.Forms.Form_Glowna.DataGridView_Obroty_M(i, j).Value)
            Next
        Next
        ' This restores the default cursor set back at the start, now that all grids are built.
        Cursor.Current = Cursors.Default
        ' The refresh and focus on the signature grid happen only when IsRegistered is False.
        If Not SettingsExport.SettingsFileWriter.IsRegistered Then My.Forms.Form_Glowna.DataGridView_Skladka_M.Refresh()
        If Not SettingsExport.SettingsFileWriter.IsRegistered Then My.Forms.Form_Glowna.DataGridView_Skladka_M.Focus()


    End Sub

End Module
End Namespace
