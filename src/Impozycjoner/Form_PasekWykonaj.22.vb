' Runs the wizard imposition for one sheet across seven series. Each series first sets the grid
' size on ImpositionHelper by LayoutMode, plus spacing values and the terms used for the die-cut
' shift, and then visits every row and column cell. Each cell's active flag, page number and file
' value come from GridLabelModule arrays indexed by column, row and sheet. The page number picks a
' row of Form_Glowna.DGW_ListaPlikowI, whose column 6 text goes to
' Umiesc_Strone_Na_arkuszu_I_Kreator. Edge cells then get marks from the four
' RysujZnacznikiBruttoNettoKreator methods, and _offsetX and _offsetY are set per cell before
' placement and cleared at the end.
Imports SettingsExport
Imports Imposition
Imports LabelGridLayout

Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits Form


#Region "Wykonaj Impozycje KREATOR"
    ''' <summary>
    ''' aktualna is used one-based: every grid array is read at index aktualna - 1 as its third
    ''' dimension, after column - 1 and row - 1. The method returns early, with nothing more placed,
    ''' if the user chooses to stop at the preview question.
    ''' </summary>
    Sub WykonajImpozycje_Kreator(ByVal aktualna As Integer)


        ' Called once, before any series is processed, so it runs ahead of every progress step
        ' taken in the cell loop below.
        Call GridLabelModule.CalculateMaxProgress()

        ' Each pass handles one series. Later passes overwrite TotalPlacedCount, PageRepeatCount,
        ' SpacingG, SpacingH, DefaultBleed and DefaultMargin, so those values only hold for the
        ' series being processed.
        For szereg_temp = 1 To 7 'tu jest ilość szyków KREATORA.

            '-------------------------------------------------------------------'
            '- 	Pobranie z kreatora informacji o ilości arkuszy, ile stron na arkuszu,
            '-	ile stron na arkuszu, ile dokladek, i ile rzedow na arkuszu.
            '-------------------------------------------------------------------'

            If szereg_temp = 1 Then
                ' TotalPlacedCount is the row count and PageRepeatCount the column count of the
                ' loops below. In LayoutMode 2 or 3 this series gets 0 for both, so its loops do
                ' not run and nothing is placed for it. A LayoutMode other than 1 to 3 leaves both
                ' counts at whatever they held before.
                If GridLabelModule.LayoutMode = 1 Then
                    ImpositionHelper.TotalPlacedCount = 1
                End If
                If GridLabelModule.LayoutMode = 1 Then
                    ImpositionHelper.PageRepeatCount = 1
                End If
                If GridLabelModule.LayoutMode = 2 Then
                    ImpositionHelper.TotalPlacedCount = 0
                End If
                If GridLabelModule.LayoutMode = 2 Then
                    ImpositionHelper.PageRepeatCount = 0
                End If
                If GridLabelModule.LayoutMode = 3 Then
                    ImpositionHelper.TotalPlacedCount = 0
                End If
                If GridLabelModule.LayoutMode = 3 Then
                    ImpositionHelper.PageRepeatCount = 0
                End If
                ' DefaultBleed and DefaultMargin set here are added to the die-cut gaps when the
                ' cell offsets are worked out later in the loop.
                ImpositionHelper.SpacingG = BruttoH_A1
                ImpositionHelper.SpacingH = BruttoV_A1
                ImpositionHelper.DefaultBleed = ImpositionHelper.LabelWidthMm
                ImpositionHelper.DefaultMargin = ImpositionHelper.LabelHeightMm
            End If
            If szereg_temp = 2 Then
                If GridLabelModule.LayoutMode = 1 Then
                    ImpositionHelper.TotalPlacedCount = 1
                End If
                If GridLabelModule.LayoutMode = 1 Then
                    ImpositionHelper.PageRepeatCount = 2
                End If
                If GridLabelModule.LayoutMode = 2 Then
                    ImpositionHelper.TotalPlacedCount = 1
                End If
                If GridLabelModule.LayoutMode = 2 Then
                    ImpositionHelper.PageRepeatCount = 1
                End If
                If GridLabelModule.LayoutMode = 3 Then
                    ImpositionHelper.TotalPlacedCount = 0
                End If
                If GridLabelModule.LayoutMode = 3 Then
                    ImpositionHelper.PageRepeatCount = 0
                End If
                ImpositionHelper.SpacingG = BruttoH_A2
                ImpositionHelper.SpacingH = BruttoV_A2
                ImpositionHelper.DefaultBleed = ImpositionHelper.LabelGapMm
                ImpositionHelper.DefaultMargin = ImpositionHelper.ScaleLimitMm
            End If
            If szereg_temp = 3 Then
                If GridLabelModule.LayoutMode = 1 Then
                    ImpositionHelper.TotalPlacedCount = 2
                End If
                If GridLabelModule.LayoutMode = 1 Then
                    ImpositionHelper.PageRepeatCount = 2
                End If
                If GridLabelModule.LayoutMode = 2 Then
                    ImpositionHelper.TotalPlacedCount = 1
                End If
                If GridLabelModule.LayoutMode = 2 Then
                    ImpositionHelper.PageRepeatCount = 2
                End If
                If GridLabelModule.LayoutMode = 3 Then
                    ImpositionHelper.TotalPlacedCount = 1
                End If
                If GridLabelModule.LayoutMode = 3 Then
                    ImpositionHelper.PageRepeatCount = 1
                End If
                ImpositionHelper.SpacingG = BruttoH_A3
                ImpositionHelper.SpacingH = BruttoV_A3
                ImpositionHelper.DefaultBleed = ImpositionHelper.OffsetLimitMm
                ImpositionHelper.DefaultMargin = ImpositionHelper.CropTolerance
            End If
            ' Worked example for this series: LayoutMode 1 gives 2 rows by 4 columns (8 cells),
            ' LayoutMode 2 gives 2 by 2, and LayoutMode 3 gives 1 by 2.
            If szereg_temp = 4 Then
                If GridLabelModule.LayoutMode = 1 Then
                    ImpositionHelper.TotalPlacedCount = 2
                End If
                If GridLabelModule.LayoutMode = 1 Then
                    ImpositionHelper.PageRepeatCount = 4
                End If
                If GridLabelModule.LayoutMode = 2 Then
                    ImpositionHelper.TotalPlacedCount = 2
                End If
                If GridLabelModule.LayoutMode = 2 Then
                    ImpositionHelper.PageRepeatCount = 2
                End If
                If GridLabelModule.LayoutMode = 3 Then
                    ImpositionHelper.TotalPlacedCount = 1
                End If
                If GridLabelModule.LayoutMode = 3 Then
                    ImpositionHelper.PageRepeatCount = 2
                End If
                ImpositionHelper.SpacingG = BruttoH_A4
                ImpositionHelper.SpacingH = BruttoV_A4
                ImpositionHelper.DefaultBleed = ImpositionHelper.TrimTolerance
                ImpositionHelper.DefaultMargin = ImpositionHelper.BleedTolerance
            End If
            If szereg_temp = 5 Then
                If GridLabelModule.LayoutMode = 1 Then
                    ImpositionHelper.TotalPlacedCount = 4
                End If
                If GridLabelModule.LayoutMode = 1 Then
                    ImpositionHelper.PageRepeatCount = 4
                End If
                If GridLabelModule.LayoutMode = 2 Then
                    ImpositionHelper.TotalPlacedCount = 2
                End If
                If GridLabelModule.LayoutMode = 2 Then
                    ImpositionHelper.PageRepeatCount = 4
                End If
                If GridLabelModule.LayoutMode = 3 Then
                    ImpositionHelper.TotalPlacedCount = 2
                End If
                If GridLabelModule.LayoutMode = 3 Then
                    ImpositionHelper.PageRepeatCount = 2
                End If
                ImpositionHelper.SpacingG = BruttoH_A5
                ImpositionHelper.SpacingH = BruttoV_A5
                ImpositionHelper.DefaultBleed = ImpositionHelper.SafeTolerance
                ImpositionHelper.DefaultMargin = ImpositionHelper.DefaultRotation
            End If
            If szereg_temp = 6 Then
                If GridLabelModule.LayoutMode = 1 Then
                    ImpositionHelper.TotalPlacedCount = 4
                End If
                If GridLabelModule.LayoutMode = 1 Then
                    ImpositionHelper.PageRepeatCount = 8
                End If
                If GridLabelModule.LayoutMode = 2 Then
                    ImpositionHelper.TotalPlacedCount = 4
                End If
                If GridLabelModule.LayoutMode = 2 Then
                    ImpositionHelper.PageRepeatCount = 4
                End If
                If GridLabelModule.LayoutMode = 3 Then
                    ImpositionHelper.TotalPlacedCount = 2
                End If
                If GridLabelModule.LayoutMode = 3 Then
                    ImpositionHelper.PageRepeatCount = 4
                End If
                ImpositionHelper.SpacingG = BruttoH_A6
                ImpositionHelper.SpacingH = BruttoV_A6
                ImpositionHelper.DefaultBleed = ImpositionHelper.DefaultScale
                ImpositionHelper.DefaultMargin = ImpositionHelper.DefaultOffset
            End If
            ' The last series takes its spacing from the DL values rather than an A-numbered pair.
            ' In LayoutMode 1 it has the largest row count of all seven series: 6 rows by 4
            ' columns.
            If szereg_temp = 7 Then
                If GridLabelModule.LayoutMode = 1 Then
                    ImpositionHelper.TotalPlacedCount = 6
                End If
                If GridLabelModule.LayoutMode = 1 Then
                    ImpositionHelper.PageRepeatCount = 4
                End If
                If GridLabelModule.LayoutMode = 2 Then
                    ImpositionHelper.TotalPlacedCount = 2
                End If
                If GridLabelModule.LayoutMode = 2 Then
                    ImpositionHelper.PageRepeatCount = 6
                End If
                If GridLabelModule.LayoutMode = 3 Then
                    ImpositionHelper.TotalPlacedCount = 3
                End If
                If GridLabelModule.LayoutMode = 3 Then
                    ImpositionHelper.PageRepeatCount = 2
                End If
                ImpositionHelper.SpacingG = BruttoH_DL
                ImpositionHelper.SpacingH = BruttoV_DL
                ImpositionHelper.DefaultBleed = ImpositionHelper.DlWidthMm
                ImpositionHelper.DefaultMargin = ImpositionHelper.DlHeightMm
            End If


            ' Runs once per series, after its counts and spacing are set and before any of its
            ' cells is read.
            Call GridLabelModule.UpdateActiveFlags()

            ' Rows are the outer loop and columns the inner one, so cells are visited row by row,
            ' left to right.
            For rzad = 1 To ImpositionHelper.TotalPlacedCount
                For kolumna = 1 To ImpositionHelper.PageRepeatCount

                    ' Lets queued window messages run between cells so the form stays responsive
                    ' during the long loop, before ShowPreview is read.
                    Application.DoEvents()


                    If ImpositionHelper.ShowPreview = True Then
                        ' A result of 1 leaves the whole method at once. In that case the closing
                        ' reset of _offsetX and _offsetY is not reached. Any other result clears
                        ' ShowPreview, so the question is not asked again until the flag is set
                        ' True once more.
                        If SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_wykonywanie_impozycji, Messages.txtOstrzezenie, Messages.txtTak, Messages.txtNie, "", "?"c) = 1 Then
                            Exit Sub
                        Else
                            ImpositionHelper.ShowPreview = False
                        End If
                    End If

                    ' Cleared for every cell so a page number from the previous cell cannot carry
                    ' over to an inactive one.
                    ImpositionHelper.PageTotalA = 0
                    ' In each series block, the first If setting A_jest to True is always
                    ' overridden. The cell flag test that follows assigns A_jest in both of its
                    ' branches, so the per-cell flag alone decides it.
                    If szereg_temp = 1 Then
                        If GridLabelModule.IsInitialized = True Then
                            A_jest = True
                        End If
                        If GridLabelModule.IsInitialized = True Then

                            ' _selectedFile is only assigned when the series-wide flag is True.
                            ' Otherwise it keeps the value last stored for an earlier cell or
                            ' series, and that value is later passed through CInt.
                            _selectedFile = CStr(GridLabelModule.Step2Gap(kolumna - 1, rzad - 1, aktualna - 1))
                        End If
                        If GridLabelModule.GridOneActive(kolumna - 1, rzad - 1, aktualna - 1) = True Then
                            ImpositionHelper.PageTotalA = GridLabelModule.Group7Counts(kolumna - 1, rzad - 1, aktualna - 1)
                            A_jest = True
                        Else
                            A_jest = False
                        End If
                    End If

                    ' Same pattern as series 1, but this series reads IsLocked, Level1Value6,
                    ' CellPendingFlags and Group6Counts.
                    If szereg_temp = 2 Then
                        If GridLabelModule.IsLocked = True Then
                            A_jest = True
                        End If
                        If GridLabelModule.IsLocked = True Then
                            _selectedFile = CStr(GridLabelModule.Level1Value6(kolumna - 1, rzad - 1, aktualna - 1))
                        End If

                        If GridLabelModule.CellPendingFlags(kolumna - 1, rzad - 1, aktualna - 1) = True Then
                            ImpositionHelper.PageTotalA = GridLabelModule.Group6Counts(kolumna - 1, rzad - 1, aktualna - 1)
                            A_jest = True
                        Else
                            A_jest = False
                        End If
                    End If

                    ' Series 3 reads FifthAny, Level2Value6, FifthAlive and FifthLevel. The
                    ' pairing of flags to series does not follow the numbering in the member
                    ' names.
                    If szereg_temp = 3 Then
                        If GridLabelModule.FifthAny = True Then
                            A_jest = True
                        End If
                        If GridLabelModule.FifthAny = True Then
                            _selectedFile = CStr(GridLabelModule.Level2Value6(kolumna - 1, rzad - 1, aktualna - 1))
                        End If

                        If GridLabelModule.FifthAlive(kolumna - 1, rzad - 1, aktualna - 1) = True Then
                            ImpositionHelper.PageTotalA = GridLabelModule.FifthLevel(kolumna - 1, rzad - 1, aktualna - 1)
                            A_jest = True
                        Else
                            A_jest = False
                        End If
                    End If

                    ' Series 4 gates the file value on FourthAny but takes its active flag from
                    ' CellOccupied2.
                    If szereg_temp = 4 Then
                        If GridLabelModule.FourthAny = True Then
                            A_jest = True
                        End If
                        If GridLabelModule.FourthAny = True Then

                            _selectedFile = CStr(GridLabelModule.Level3Value6(kolumna - 1, rzad - 1, aktualna - 1))
                        End If
                        If GridLabelModule.CellOccupied2(kolumna - 1, rzad - 1, aktualna - 1) = True Then
                            ImpositionHelper.PageTotalA = GridLabelModule.FourthLevel(kolumna - 1, rzad - 1, aktualna - 1)
                            A_jest = True
                        Else
                            A_jest = False
                        End If
                    End If

                    ' Series 5 uses IsCompact, Level4Value6, GridFiveActive and Group3Counts.
                    If szereg_temp = 5 Then
                        If GridLabelModule.IsCompact = True Then
                            A_jest = True
                        End If
                        If GridLabelModule.IsCompact = True Then
                            _selectedFile = CStr(GridLabelModule.Level4Value6(kolumna - 1, rzad - 1, aktualna - 1))
                        End If
                        If GridLabelModule.GridFiveActive(kolumna - 1, rzad - 1, aktualna - 1) = True Then
                            ImpositionHelper.PageTotalA = GridLabelModule.Group3Counts(kolumna - 1, rzad - 1, aktualna - 1)
                            A_jest = True
                        Else
                            A_jest = False
                        End If
                    End If

                    ' Series 6 uses FirstAny, Level6Value6, CellOccupied and FirstLevel.
                    If szereg_temp = 6 Then
                        If GridLabelModule.FirstAny = True Then
                            A_jest = True
                        End If
                        If GridLabelModule.FirstAny = True Then
                            _selectedFile = CStr(GridLabelModule.Level6Value6(kolumna - 1, rzad - 1, aktualna - 1))
                        End If
                        If GridLabelModule.CellOccupied(kolumna - 1, rzad - 1, aktualna - 1) = True Then
                            ImpositionHelper.PageTotalA = GridLabelModule.FirstLevel(kolumna - 1, rzad - 1, aktualna - 1)
                            A_jest = True
                        Else
                            A_jest = False
                        End If
                    End If


                    ' Series 7 uses IsHeaderVisible, Level5Value6, GridSixActive and Group2Counts.
                    If szereg_temp = 7 Then
                        If GridLabelModule.IsHeaderVisible = True Then
                            A_jest = True
                        End If
                        If GridLabelModule.IsHeaderVisible = True Then
                            _selectedFile = CStr(GridLabelModule.Level5Value6(kolumna - 1, rzad - 1, aktualna - 1))
                        End If
                        If GridLabelModule.GridSixActive(kolumna - 1, rzad - 1, aktualna - 1) = True Then
                            ImpositionHelper.PageTotalA = GridLabelModule.Group2Counts(kolumna - 1, rzad - 1, aktualna - 1)

                            A_jest = True
                        Else
                            A_jest = False
                        End If
                    End If

                    ' Advances once for every visited cell, active or not. Aborting at the dialog
                    ' stops it short.
                    ProgressBarX2.Value = ProgressBarX2.Value + 1

                    ' The column split is tested against UsageRows, not against PageRepeatCount,
                    ' which bounds the column loop. If the sum is zero or negative, every column
                    ' gets no shift.
                    If SettingsFileWriter.DieCutGapVertical + ImpositionHelper.DefaultBleed > 0 Then
                        ' Uses floating division, so an odd count splits unevenly. With UsageRows
                        ' = 3, column 1 gets no shift and columns 2 and 3 are shifted. With
                        ' DieCutGapVertical 3, DefaultBleed 2 and UsageRows 4, columns 1 and 2 get 0 and
                        ' columns 3 and 4 get 5.
                        If kolumna <= ImpositionHelper.UsageRows / 2 Then
                            _offsetX = 0
                        End If
                        If kolumna > ImpositionHelper.UsageRows / 2 Then
                            _offsetX = SettingsFileWriter.DieCutGapVertical + ImpositionHelper.DefaultBleed
                        End If
                    Else
                        _offsetX = 0
                    End If

                    ' Example: DieCutGapHorizontal 4, DefaultMargin 1 and UsageColumns 2 give row
                    ' 1 an offset of 0 and row 2 an offset of 5. With UsageColumns 5 the split is
                    ' at 2.5, so rows 3 to 5 are shifted.
                    If SettingsFileWriter.DieCutGapHorizontal + ImpositionHelper.DefaultMargin > 0 Then
                        ' The second half of the rows is shifted by DieCutGapHorizontal + DefaultMargin,
                        ' split at UsageColumns / 2 in the same way as the columns.
                        If rzad <= ImpositionHelper.UsageColumns / 2 Then
                            _offsetY = 0
                        End If
                        If rzad > ImpositionHelper.UsageColumns / 2 Then
                            _offsetY = SettingsFileWriter.DieCutGapHorizontal + ImpositionHelper.DefaultMargin
                        End If
                    Else
                        _offsetY = 0
                    End If

                    ' An active cell with no page number still gets a placement call. It passes
                    ' page 0 and a text of BasePath followed by ": Brak tickett'a dla: " and the
                    ' series number, so series 3 ends in ": 3".
                    If ImpositionHelper.PageTotalA = 0 And A_jest = True Then
                        Umiesc_Strone_Na_arkuszu_I_Kreator("CropBox", aktualna, 0, SettingsFileWriter.BasePath & ": Brak tickett'a dla: " & CStr(szereg_temp), rzad, kolumna, 0)
                    End If

                    ' PageTotalA is treated as a one-based row of DGW_ListaPlikowI, so page 5
                    ' reads row index 4 of column 6. An empty column 6 text turns the cell into
                    ' the same no-page placement as above, with PageTotalA reset to 0.
                    If ImpositionHelper.PageTotalA <> 0 And A_jest = True Then
                        If Form_Glowna.DGW_ListaPlikowI.Item(6, ImpositionHelper.PageTotalA - 1).Value.ToString = "" Then
                            ImpositionHelper.PageTotalA = 0
                            Call Umiesc_Strone_Na_arkuszu_I_Kreator("CropBox", aktualna, 0, SettingsFileWriter.BasePath & ": Brak tickett'a dla: " & CStr(szereg_temp), rzad, kolumna, 0)
                        Else
                            ' Receives the page number, the row's column 6 text, the row and
                            ' column, and _selectedFile converted with CInt. By this point
                            ' _offsetX and _offsetY already hold this cell's shift.
                            Call Umiesc_Strone_Na_arkuszu_I_Kreator("CropBox", aktualna, ImpositionHelper.PageTotalA, Form_Glowna.DGW_ListaPlikowI.Item(6, ImpositionHelper.PageTotalA - 1).Value.ToString, rzad, kolumna, CInt(_selectedFile))
                        End If
                    End If

                    ' Marks are drawn only for active cells, and only on the outer edges of the
                    ' series grid. A cell can hit more than one edge: with TotalPlacedCount 1,
                    ' each cell gets both top and bottom marks, and the first and last columns
                    ' also get left and right marks.
                    If A_jest = True Then
                        If rzad = 1 Then
                            Call RysujZnacznikiBruttoNettoKreator_GornaKrawedz(szereg_temp, rzad, kolumna)
                        End If
                        If rzad = ImpositionHelper.TotalPlacedCount Then
                            Call RysujZnacznikiBruttoNettoKreator_DolnaKrawedz(szereg_temp, rzad, kolumna)
                        End If
                        If kolumna = 1 Then
                            Call RysujZnacznikiBruttoNettoKreator_LewaKrawedz(szereg_temp, rzad, kolumna)
                        End If
                        If kolumna = ImpositionHelper.PageRepeatCount Then
                            Call RysujZnacznikiBruttoNettoKreator_PrawaKrawedz(szereg_temp, rzad, kolumna)
                        End If


                    End If

                Next
            Next

        Next

        ' Reached only after all seven series finish normally. It leaves no die-cut shift behind
        ' for later placement work.
        _offsetX = 0
        _offsetY = 0
    End Sub
#End Region 'Wykonaj Impozycje KREATOR


End Class
End Namespace
