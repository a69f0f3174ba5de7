Imports Imposition
Imports LabelGridLayout

Namespace SettingsExport
Partial Module SettingsFileWriter


    ''' <summary>
    ''' Recomputes, for the current LayoutMode, LabelPrefix and spacing, the width and height of
    ''' every enabled layout. It also records how far each layout falls short of the wider ones
    ''' before it, and keeps the largest width in LeftGutterMm and the largest height in
    ''' TopGutterMm. Results go only into ImpositionHelper fields. Each flag owns one width/height
    ''' pair: IsInitialized → BottomGutterMm/RightGutterMm, IsLocked → SheetOffsetA/B, FifthAny →
    ''' SheetOffsetC/D, FourthAny → ColumnGapMm/RowGapMm, IsCompact → ColumnCountA/RowCountA,
    ''' FirstAny → InnerMarginMm/OuterMarginMm, IsHeaderVisible → SheetPaddingMm/ImageRotationMm.
    ''' </summary>
    Public Sub Recalculate()
        ' The shortfall totals are built further down as "field = field + difference", so they
        ' must start at zero on every call. Without this reset, each recalculation would add onto
        ' the previous call's totals.
        ImpositionHelper.LabelGapMm = 0.0F
        ' The twelve shortfall fields cleared in this block form six width/height pairs, one for
        ' each layout after the first in the comparison chain. LabelGapMm/ScaleLimitMm go with
        ' SheetOffsetA/B, OffsetLimitMm/CropTolerance with SheetOffsetC/D,
        ' TrimTolerance/BleedTolerance with ColumnGapMm/RowGapMm, SafeTolerance/DefaultRotation
        ' with ColumnCountA/RowCountA, DefaultScale/DefaultOffset with
        ' InnerMarginMm/OuterMarginMm, and PaddingSpareWidth/PaddingSpareHeight with
        ' SheetPaddingMm/ImageRotationMm. BottomGutterMm/RightGutterMm has no such pair because no
        ' layout comes before it.
        ImpositionHelper.ScaleLimitMm = 0.0F
        ImpositionHelper.OffsetLimitMm = 0.0F
        ImpositionHelper.CropTolerance = 0.0F
        ImpositionHelper.TrimTolerance = 0.0F
        ImpositionHelper.BleedTolerance = 0.0F
        ImpositionHelper.SafeTolerance = 0.0F
        ImpositionHelper.DefaultRotation = 0.0F
        ImpositionHelper.DefaultScale = 0.0F
        ImpositionHelper.DefaultOffset = 0.0F
        ImpositionHelper.PaddingSpareWidth = 0.0F
        ImpositionHelper.PaddingSpareHeight = 0.0F
        ' DefaultBleed and DefaultMargin are zeroed along with the shortfall fields. No later step
        ' of this method writes either of them, so each call leaves both at 0.
        ImpositionHelper.DefaultBleed = 0.0F
        ImpositionHelper.DefaultMargin = 0.0F


        ' No mode 3 branch assigns the BottomGutterMm/RightGutterMm or SheetOffsetA/B pairs, so
        ' they are zeroed here. Otherwise, values left from an earlier mode would still reach the
        ' comparisons and the maximum whenever IsInitialized or IsLocked is set.
        If GridLabelModule.LayoutMode = 3 Then

            ' This method never writes LayoutMode, so at most one of the three mode blocks runs.
            ' For a mode other than 1, 2 or 3, none of them runs and nothing is pre-zeroed or
            ' assigned. Enabled pairs then keep the values they held before the call, and only
            ' disabled pairs are cleared further down.
            ImpositionHelper.BottomGutterMm = 0.0F
            ImpositionHelper.RightGutterMm = 0.0F
            ImpositionHelper.SheetOffsetA = 0.0F
            ImpositionHelper.SheetOffsetB = 0.0F

            ' The hidden-header and visible-header branches give the same flag different counts
            ' and base sizes. In mode 3, for example, Miech FourthAny is 1 × (297 + 2s) high here
            ' but 3 × (99 + 2s) high when the header is visible, where s is SpacingInput.Value.
            If GridLabelModule.IsHeaderVisible = False Then


                ' Only "Miech" and "Rysunek" are matched. Any other prefix assigns nothing in this
                ' mode, so an enabled pair keeps whatever it held before this call; only the
                ' disabled-flag clearing further down touches it.
                If GridLabelModule.LabelPrefix = "Miech" Then
                    ' Here FifthAny's layout is a single 420 by 297 tile, so its spacing term is
                    ' 2s in each direction.
                    If GridLabelModule.FifthAny Then

                        ' Every first field of a pair uses the width rule CSng(count × (base + 2 ×
                        ' spacing)) + 2 × GripOffsetA + DieCutGapVertical. The spacing goes on both sides
                        ' of each tile. Example with spacing 3, GripOffsetA 5 and DieCutGapVertical 2: 420
                        ' + 6 = 426, then 426 + 10 + 2 = 438.
                        ImpositionHelper.SheetOffsetC = CSng(420 + (Form_Glowna.SpacingInput.Value * 2)) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.FifthAny Then

                        ' Every second field of a pair uses the height rule CSng(count × (base + 2
                        ' × spacing)) + GripOffsetB + MarginTopA + DieCutGapHorizontal. Each of these extras
                        ' is added once, unlike the doubled GripOffsetA in the width. Example with
                        ' spacing 3, GripOffsetB 4, MarginTopA 8 and DieCutGapHorizontal 1: 297 + 6 = 303,
                        ' then 303 + 13 = 316.
                        ImpositionHelper.SheetOffsetD = CSng(297 + (Form_Glowna.SpacingInput.Value * 2)) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If

                    ' Two columns of 210 give the same 420 base as SheetOffsetC, but the spacing
                    ' counts twice: 420 + 4s against 420 + 2s. At spacing 3 that is 432 against
                    ' 426 before the extras. So SheetOffsetC is never the wider side here for s ≥
                    ' 0, and TrimTolerance gets nothing from it.
                    If GridLabelModule.FourthAny Then

                        ImpositionHelper.ColumnGapMm = CSng(2 * (210 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    ' RowGapMm here is a single row, 297 + 2s, the same as SheetOffsetD. When both
                    ' are enabled, either one gives the maximum the same height.
                    If GridLabelModule.FourthAny Then

                        ImpositionHelper.RowGapMm = CSng(1 * (297 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If
                    ' ColumnCountA has the same 420 + 4s width as ColumnGapMm. Equal widths fail
                    ' the strict ">" test, so neither records a shortfall against the other in
                    ' this branch.
                    If GridLabelModule.IsCompact Then

                        ImpositionHelper.ColumnCountA = CSng(2 * (210 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.IsCompact Then
                        ' Two rows of 148 give 296 + 4s, against 297 + 2s for SheetOffsetD and
                        ' RowGapMm. At spacing 0 this is 1 lower (296 against 297), and at spacing
                        ' 1 it is 1 higher (300 against 299). When both heights are enabled, the
                        ' spacing therefore decides which one sets TopGutterMm.
                        ImpositionHelper.RowCountA = CSng(2 * (148 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If

                    If GridLabelModule.FirstAny Then

                        ' With a count above 1, the spacing is multiplied as well: 4 × (105 + 2 ×
                        ' 3) = 444, which is 24 more than 4 × 105, not 6 more.
                        ImpositionHelper.InnerMarginMm = CSng(4 * (105 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.FirstAny Then
                        ' OuterMarginMm repeats RowCountA's 296 + 4s. At spacing 3 the FirstAny
                        ' layout is 444 by 308 before extras, the widest in this branch and,
                        ' together with RowCountA, the tallest.
                        ImpositionHelper.OuterMarginMm = CSng(2 * (148 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If

                    If GridLabelModule.IsHeaderVisible Then
                        ImpositionHelper.SheetPaddingMm = CSng(2 * (210 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.IsHeaderVisible Then

                        ImpositionHelper.ImageRotationMm = CSng(3 * (99 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If
                End If


                ' Each Rysunek branch uses the same tile counts as its Miech counterpart, with
                ' larger bases: 500, 353, 250, 176, 125 and 117 in place of 420, 297, 210, 148,
                ' 105 and 99, and 1000 and 707 in place of 841 and 594. The spacing terms are
                ' therefore identical, but the fixed differences between layouts are not.
                If GridLabelModule.LabelPrefix = "Rysunek" Then
                    If GridLabelModule.FifthAny Then

                        ' At spacing 3, with GripOffsetA 5 and DieCutGapVertical 2, this is 506 +
                        ' 12 = 518.
                        ImpositionHelper.SheetOffsetC = CSng(500 + (Form_Glowna.SpacingInput.Value * 2)) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.FifthAny Then
                        ' At spacing 3, with GripOffsetB 4, MarginTopA 8 and DieCutGapHorizontal
                        ' 1, this is 359 + 13 = 372.
                        ImpositionHelper.SheetOffsetD = CSng(353 + (Form_Glowna.SpacingInput.Value * 2)) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If

                    If GridLabelModule.FourthAny Then

                        ImpositionHelper.ColumnGapMm = CSng(2 * (250 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.FourthAny Then

                        ImpositionHelper.RowGapMm = CSng(1 * (353 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If

                    If GridLabelModule.IsCompact Then

                        ImpositionHelper.ColumnCountA = CSng(2 * (250 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.IsCompact Then

                        ' Two rows of 176 give 352 + 4s. Against the 353 + 2s of SheetOffsetD and
                        ' RowGapMm, this is 1 lower at spacing 0, equal at spacing 0.5 and taller
                        ' beyond that.
                        ImpositionHelper.RowCountA = CSng(2 * (176 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If

                    If GridLabelModule.FirstAny Then

                        ' 4 × (125 + 2s) = 500 + 8s, the widest of this branch's widths for any s
                        ' > 0. At spacing 0 all four widths assigned here are 500, so no width
                        ' shortfall is recorded among them.
                        ImpositionHelper.InnerMarginMm = CSng(4 * (125 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.FirstAny Then

                        ImpositionHelper.OuterMarginMm = CSng(2 * (176 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If

                    If GridLabelModule.IsHeaderVisible Then

                        ImpositionHelper.SheetPaddingMm = CSng(2 * (250 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.IsHeaderVisible Then

                        ImpositionHelper.ImageRotationMm = CSng(3 * (117 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If
                End If
            Else




                If GridLabelModule.LabelPrefix = "Miech" Then
                    If GridLabelModule.FourthAny Then

                        ' In mode 3 the visible-header branches keep the hidden-header width
                        ' expressions for the layouts they share, here 2 × (210 + 2s), and change
                        ' only the heights, which become three rows of 99.
                        ImpositionHelper.ColumnGapMm = CSng(2 * (210 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.FourthAny Then

                        ' RowGapMm, RowCountA, OuterMarginMm and ImageRotationMm all come out as
                        ' 297 + 6s in this branch. Whichever of them are enabled therefore give
                        ' the maximum the same height.
                        ImpositionHelper.RowGapMm = CSng(3 * (99 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If

                    If GridLabelModule.IsCompact Then

                        ImpositionHelper.ColumnCountA = CSng(2 * (210 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.IsCompact Then

                        ImpositionHelper.RowCountA = CSng(3 * (99 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If

                    If GridLabelModule.FirstAny Then

                        ImpositionHelper.InnerMarginMm = CSng(4 * (105 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.FirstAny Then

                        ImpositionHelper.OuterMarginMm = CSng(3 * (99 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If

                    ' SheetPaddingMm's width, 420 + 4s, equals that of ColumnGapMm and
                    ' ColumnCountA, while InnerMarginMm is 420 + 8s. With FirstAny also set and
                    ' spacing 3, the InnerMarginMm check near the end adds 444 − 432 = 12 to
                    ' PaddingSpareWidth. It adds 0 to PaddingSpareHeight, since both heights are
                    ' 297 + 6s.
                    If GridLabelModule.IsHeaderVisible Then

                        ImpositionHelper.SheetPaddingMm = CSng(2 * (210 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.IsHeaderVisible Then

                        ImpositionHelper.ImageRotationMm = CSng(3 * (99 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If
                End If


                If GridLabelModule.LabelPrefix = "Rysunek" Then

                    If GridLabelModule.FourthAny Then

                        ImpositionHelper.ColumnGapMm = CSng(2 * (250 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.FourthAny Then

                        ImpositionHelper.RowGapMm = CSng(3 * (117 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If

                    If GridLabelModule.IsCompact Then

                        ImpositionHelper.ColumnCountA = CSng(2 * (250 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.IsCompact Then

                        ImpositionHelper.RowCountA = CSng(3 * (117 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If

                    If GridLabelModule.FirstAny Then

                        ' 4 × (125 + 2s) = 500 + 8s, against SheetPaddingMm's 500 + 4s. With both
                        ' FirstAny and IsHeaderVisible set, PaddingSpareWidth gets 4s, which is 12
                        ' at spacing 3. PaddingSpareHeight gets 0, because both heights are 351 +
                        ' 6s.
                        ImpositionHelper.InnerMarginMm = CSng(4 * (125 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.FirstAny Then

                        ImpositionHelper.OuterMarginMm = CSng(3 * (117 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If

                    If GridLabelModule.IsHeaderVisible Then

                        ImpositionHelper.SheetPaddingMm = CSng(2 * (250 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.IsHeaderVisible Then

                        ImpositionHelper.ImageRotationMm = CSng(3 * (117 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If
                End If
            End If
        End If

        ' No mode 2 branch assigns the BottomGutterMm/RightGutterMm pair, so it is zeroed before
        ' anything else for the same reason as in mode 3.
        If GridLabelModule.LayoutMode = 2 Then

            ImpositionHelper.BottomGutterMm = 0.0F
            ImpositionHelper.RightGutterMm = 0.0F

            If GridLabelModule.IsHeaderVisible = False Then

                If GridLabelModule.LabelPrefix = "Miech" Then
                    ' Only this branch gives SheetOffsetA a single tile each way, 594 + 2s by 420
                    ' + 2s. With spacing 3, GripOffsetA 5 and DieCutGapVertical 2, its width is
                    ' 600 + 12 = 612.
                    If GridLabelModule.IsLocked Then

                        ImpositionHelper.SheetOffsetA = CSng(594 + (Form_Glowna.SpacingInput.Value * 2)) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.IsLocked Then

                        ' SheetOffsetB, at 420 + 2s, ties SheetOffsetD and is the lowest height in
                        ' this branch for s > 0. It supplies the height term in the negative
                        ' DefaultOffset example near the end.
                        ImpositionHelper.SheetOffsetB = CSng(420 + (Form_Glowna.SpacingInput.Value * 2)) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If
                    If GridLabelModule.FifthAny Then

                        ' Two tiles of 297 give 594 + 4s, the same base width as SheetOffsetA but
                        ' with the spacing counted twice. SheetOffsetA is therefore never wider
                        ' for s ≥ 0, and since BottomGutterMm is 0 in mode 2, OffsetLimitMm gets
                        ' nothing in this branch.
                        ImpositionHelper.SheetOffsetC = CSng(2 * (297 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.FifthAny Then

                        ImpositionHelper.SheetOffsetD = CSng(420 + (Form_Glowna.SpacingInput.Value * 2)) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If

                    If GridLabelModule.FourthAny Then

                        ' ColumnGapMm has the same 594 + 4s width as SheetOffsetC, so neither
                        ' records a shortfall against the other. Its height, 2 × (210 + 2s) = 420
                        ' + 4s, exceeds SheetOffsetB's 420 + 2s for any s > 0.
                        ImpositionHelper.ColumnGapMm = CSng(2 * (297 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.FourthAny Then

                        ImpositionHelper.RowGapMm = CSng(2 * (210 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If

                    If GridLabelModule.IsCompact Then

                        ' Four columns of 148 give 592 + 8s, which is 2 below the 594 bases of
                        ' SheetOffsetA, SheetOffsetC and ColumnGapMm. SheetOffsetA stays wider
                        ' while s < 1/3, and the other two while s < 0.5. At spacing 0 with
                        ' IsCompact set, each of those three that is enabled adds 2 to
                        ' SafeTolerance.
                        ImpositionHelper.ColumnCountA = CSng(4 * (148 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.IsCompact Then

                        ImpositionHelper.RowCountA = CSng(2 * (210 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If

                    If GridLabelModule.FirstAny Then

                        ' InnerMarginMm repeats ColumnCountA's 592 + 8s width, so the two never
                        ' record a shortfall against each other. It gains the same width
                        ' shortfalls from SheetOffsetA, SheetOffsetC and ColumnGapMm that
                        ' ColumnCountA does.
                        ImpositionHelper.InnerMarginMm = CSng(4 * (148 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.FirstAny Then

                        ' 4 × (105 + 2s) = 420 + 8s, the tallest height in this branch for s > 0.
                        ' It can make DefaultOffset negative, as the SheetOffsetA example near the
                        ' end shows.
                        ImpositionHelper.OuterMarginMm = CSng(4 * (105 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If

                    If GridLabelModule.IsHeaderVisible Then

                        ImpositionHelper.SheetPaddingMm = CSng(6 * (99 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.IsHeaderVisible Then

                        ImpositionHelper.ImageRotationMm = CSng(2 * (210 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If
                End If


                If GridLabelModule.LabelPrefix = "Rysunek" Then

                    If GridLabelModule.IsLocked Then

                        ' Here SheetOffsetA, at 707 + 2s, is 1 wider than SheetOffsetC's 706 + 4s
                        ' at spacing 0. With FifthAny set, OffsetLimitMm gets 1 and CropTolerance
                        ' gets 500 − 500 = 0. From spacing 0.5 on, the widths tie or reverse and
                        ' nothing is recorded. The Miech branch has no such gap, because 2 × 297
                        ' is exactly 594.
                        ImpositionHelper.SheetOffsetA = CSng(707 + (Form_Glowna.SpacingInput.Value * 2)) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.IsLocked Then

                        ImpositionHelper.SheetOffsetB = CSng(500 + (Form_Glowna.SpacingInput.Value * 2)) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If
                    If GridLabelModule.FifthAny Then
                        ImpositionHelper.SheetOffsetC = CSng(2 * (353 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.FifthAny Then
                        ImpositionHelper.SheetOffsetD = CSng(500 + (Form_Glowna.SpacingInput.Value * 2)) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If


                    If GridLabelModule.FourthAny Then

                        ImpositionHelper.ColumnGapMm = CSng(2 * (353 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.FourthAny Then

                        ImpositionHelper.RowGapMm = CSng(2 * (250 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If

                    If GridLabelModule.IsCompact Then

                        ImpositionHelper.ColumnCountA = CSng(4 * (176 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.IsCompact Then

                        ImpositionHelper.RowCountA = CSng(2 * (250 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If

                    If GridLabelModule.FirstAny Then

                        ' InnerMarginMm and ColumnCountA both come to 704 + 8s. At spacing 0 that
                        ' is 3 below SheetOffsetA's 707 and 2 below the 706 of SheetOffsetC and
                        ' ColumnGapMm. With all those flags set, each ends with 3 + 2 + 2 = 7 in
                        ' its width shortfall and 0 in its height shortfall, since every height
                        ' here is 500 at spacing 0.
                        ImpositionHelper.InnerMarginMm = CSng(4 * (176 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.FirstAny Then

                        ImpositionHelper.OuterMarginMm = CSng(4 * (125 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If

                    If GridLabelModule.IsHeaderVisible Then

                        ImpositionHelper.SheetPaddingMm = CSng(6 * (117 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.IsHeaderVisible Then

                        ImpositionHelper.ImageRotationMm = CSng(2 * (250 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If
                End If
            Else


                ' In this branch the Miech widths for SheetOffsetC, ColumnGapMm, ColumnCountA,
                ' InnerMarginMm and SheetPaddingMm are all 6 × (99 + 2s). Equal widths never pass
                ' the strict ">" tests in the shortfall chain, so these layouts record no
                ' shortfall against one another.
                If GridLabelModule.LabelPrefix = "Miech" Then
                    If GridLabelModule.FifthAny Then

                        ImpositionHelper.SheetOffsetC = CSng(6 * (99 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.FifthAny Then

                        ImpositionHelper.SheetOffsetD = CSng(2 * (210 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If

                    If GridLabelModule.FourthAny Then

                        ImpositionHelper.ColumnGapMm = CSng(6 * (99 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.FourthAny Then

                        ImpositionHelper.RowGapMm = CSng(2 * (210 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If

                    If GridLabelModule.IsCompact Then

                        ImpositionHelper.ColumnCountA = CSng(6 * (99 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.IsCompact Then

                        ImpositionHelper.RowCountA = CSng(2 * (210 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If

                    If GridLabelModule.FirstAny Then

                        ImpositionHelper.InnerMarginMm = CSng(6 * (99 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.FirstAny Then

                        ' OuterMarginMm is 420 + 8s, taller for any s > 0 than the 420 + 4s this
                        ' branch gives the other heights.
                        ImpositionHelper.OuterMarginMm = CSng(4 * (105 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If

                    If GridLabelModule.IsHeaderVisible Then

                        ImpositionHelper.SheetPaddingMm = CSng(6 * (99 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.IsHeaderVisible Then

                        ImpositionHelper.ImageRotationMm = CSng(2 * (210 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If
                End If


                If GridLabelModule.LabelPrefix = "Rysunek" Then
                    If GridLabelModule.FifthAny Then

                        ImpositionHelper.SheetOffsetC = CSng(6 * (117 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.FifthAny Then

                        ImpositionHelper.SheetOffsetD = CSng(2 * (250 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If

                    If GridLabelModule.FourthAny Then

                        ImpositionHelper.ColumnGapMm = CSng(6 * (117 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.FourthAny Then

                        ImpositionHelper.RowGapMm = CSng(2 * (250 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If

                    If GridLabelModule.IsCompact Then

                        ImpositionHelper.ColumnCountA = CSng(6 * (117 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.IsCompact Then

                        ImpositionHelper.RowCountA = CSng(2 * (250 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If

                    If GridLabelModule.FirstAny Then

                        ImpositionHelper.InnerMarginMm = CSng(6 * (117 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.FirstAny Then

                        ImpositionHelper.OuterMarginMm = CSng(4 * (125 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If

                    If GridLabelModule.IsHeaderVisible Then

                        ImpositionHelper.SheetPaddingMm = CSng(6 * (117 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.IsHeaderVisible Then

                        ImpositionHelper.ImageRotationMm = CSng(2 * (250 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If
                End If
            End If
        End If

        ' Mode 1 is the only mode that assigns BottomGutterMm/RightGutterMm, the first layout in
        ' the comparison chain, and it does so only when the header is hidden.
        If GridLabelModule.LayoutMode = 1 Then

            If GridLabelModule.IsHeaderVisible = False Then


                If GridLabelModule.LabelPrefix = "Miech" Then

                    ' Against SheetOffsetA, this width is 841 + 2s versus 840 + 4s, with both
                    ' heights 594 + 2s. At spacing 0, SheetOffsetA is recorded as 1 short in width
                    ' and 0 in height. At spacing 0.5 or more, this layout is no longer wider and
                    ' nothing is recorded.
                    If GridLabelModule.IsInitialized Then

                        ImpositionHelper.BottomGutterMm = CSng(841 + (Form_Glowna.SpacingInput.Value * 2)) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.IsInitialized Then
                        ImpositionHelper.RightGutterMm = CSng(594 + (Form_Glowna.SpacingInput.Value * 2)) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If


                    If GridLabelModule.IsLocked Then

                        ImpositionHelper.SheetOffsetA = CSng(2 * (420 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.IsLocked Then
                        ImpositionHelper.SheetOffsetB = CSng(594 + (Form_Glowna.SpacingInput.Value * 2)) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If

                    If GridLabelModule.FifthAny Then

                        ' SheetOffsetC has the same 840 + 4s width as SheetOffsetA, so neither
                        ' records a shortfall against the other. Its height, however, is 594 + 4s
                        ' against SheetOffsetA's 594 + 2s.
                        ImpositionHelper.SheetOffsetC = CSng(2 * (420 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.FifthAny Then

                        ImpositionHelper.SheetOffsetD = CSng(2 * (297 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If


                    If GridLabelModule.FourthAny Then

                        ' Four columns of 210 give 840 + 8s. At spacing 0 this ties SheetOffsetA
                        ' and SheetOffsetC and is 1 short of BottomGutterMm's 841. It is wider
                        ' than SheetOffsetA and SheetOffsetC for any s > 0, and wider than
                        ' BottomGutterMm once s > 1/6.
                        ImpositionHelper.ColumnGapMm = CSng(4 * (210 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.FourthAny Then

                        ImpositionHelper.RowGapMm = CSng(2 * (297 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If

                    If GridLabelModule.IsCompact Then

                        ImpositionHelper.ColumnCountA = CSng(4 * (210 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    ' Four rows of 148 give 592 + 8s. At spacing 0, with IsInitialized and
                    ' IsCompact set, BottomGutterMm is 1 wider, so SafeTolerance gets 1 and
                    ' DefaultRotation gets 594 − 592 = 2. The height difference is added whenever
                    ' the width test passes; it has no test of its own.
                    If GridLabelModule.IsCompact Then

                        ImpositionHelper.RowCountA = CSng(4 * (148 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If

                    If GridLabelModule.FirstAny Then

                        ' 8 × (105 + 2s) = 840 + 16s, the widest layout here once s > 1/14,
                        ' because BottomGutterMm is 841 + 2s. At spacing 3 the widths before
                        ' extras are 847 for BottomGutterMm, 852 for SheetOffsetA and
                        ' SheetOffsetC, 864 for ColumnGapMm and ColumnCountA, and 888 for
                        ' InnerMarginMm.
                        ImpositionHelper.InnerMarginMm = CSng(8 * (105 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.FirstAny Then

                        ImpositionHelper.OuterMarginMm = CSng(4 * (148 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If

                    If GridLabelModule.IsHeaderVisible Then

                        ImpositionHelper.SheetPaddingMm = CSng(4 * (210 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.IsHeaderVisible Then
                        ImpositionHelper.ImageRotationMm = CSng(6 * (99 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If
                End If


                If GridLabelModule.LabelPrefix = "Rysunek" Then

                    ' 1000 = 2 × 500 = 4 × 250 = 8 × 125, so unlike Miech's 841 the Rysunek widths
                    ' all tie at spacing 0. For s > 0, each later layout is at least as wide as
                    ' every earlier one. This branch therefore records no width shortfall for any
                    ' s ≥ 0.
                    If GridLabelModule.IsInitialized Then

                        ImpositionHelper.BottomGutterMm = CSng(1000 + (Form_Glowna.SpacingInput.Value * 2)) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.IsInitialized Then
                        ImpositionHelper.RightGutterMm = CSng(707 + (Form_Glowna.SpacingInput.Value * 2)) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If


                    If GridLabelModule.IsLocked Then

                        ImpositionHelper.SheetOffsetA = CSng(2 * (500 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.IsLocked Then
                        ImpositionHelper.SheetOffsetB = CSng(707 + (Form_Glowna.SpacingInput.Value * 2)) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If

                    If GridLabelModule.FifthAny Then
                        ImpositionHelper.SheetOffsetC = CSng(2 * (500 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.FifthAny Then
                        ImpositionHelper.SheetOffsetD = CSng(2 * (353 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If


                    If GridLabelModule.FourthAny Then

                        ImpositionHelper.ColumnGapMm = CSng(4 * (250 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.FourthAny Then
                        ImpositionHelper.RowGapMm = CSng(2 * (353 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If

                    If GridLabelModule.IsCompact Then

                        ImpositionHelper.ColumnCountA = CSng(4 * (250 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.IsCompact Then

                        ImpositionHelper.RowCountA = CSng(4 * (176 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If

                    If GridLabelModule.FirstAny Then

                        ' 8 × (125 + 2s) = 1000 + 16s. At spacing 3 this branch's widths before
                        ' extras run 1006, 1012, 1012, 1024, 1024 and 1048, from BottomGutterMm to
                        ' InnerMarginMm. LeftGutterMm ends at 1048 when FirstAny is set.
                        ImpositionHelper.InnerMarginMm = CSng(8 * (125 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.FirstAny Then

                        ImpositionHelper.OuterMarginMm = CSng(4 * (176 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If

                    If GridLabelModule.IsHeaderVisible Then

                        ImpositionHelper.SheetPaddingMm = CSng(4 * (250 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.IsHeaderVisible Then
                        ImpositionHelper.ImageRotationMm = CSng(6 * (117 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If
                End If
            Else


                ' With the header visible, Miech SheetOffsetA, SheetOffsetC, ColumnGapMm and
                ' ColumnCountA all get 4 × (210 + 2s) by 6 × (99 + 2s). InnerMarginMm gets 8 ×
                ' (105 + 2s) = 840 + 16s, which is never narrower than 840 + 8s for s ≥ 0, so
                ' InnerMarginMm gains no width shortfall from those four.
                If GridLabelModule.LabelPrefix = "Miech" Then

                    If GridLabelModule.IsLocked Then

                        ImpositionHelper.SheetOffsetA = CSng(4 * (210 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.IsLocked Then

                        ImpositionHelper.SheetOffsetB = CSng(6 * (99 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If

                    If GridLabelModule.FifthAny Then

                        ImpositionHelper.SheetOffsetC = CSng(4 * (210 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.FifthAny Then

                        ImpositionHelper.SheetOffsetD = CSng(6 * (99 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If

                    If GridLabelModule.FourthAny Then

                        ImpositionHelper.ColumnGapMm = CSng(4 * (210 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.FourthAny Then

                        ImpositionHelper.RowGapMm = CSng(6 * (99 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If

                    If GridLabelModule.IsCompact Then

                        ImpositionHelper.ColumnCountA = CSng(4 * (210 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.IsCompact Then

                        ImpositionHelper.RowCountA = CSng(6 * (99 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If

                    If GridLabelModule.FirstAny Then

                        ImpositionHelper.InnerMarginMm = CSng(8 * (105 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.FirstAny Then

                        ImpositionHelper.OuterMarginMm = CSng(6 * (99 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If

                    ' SheetPaddingMm gets the same 840 + 8s by 594 + 12s as the four pairs above.
                    ' Of the pairs this branch assigns, only InnerMarginMm, at 840 + 16s, can be
                    ' wider than it.
                    If GridLabelModule.IsHeaderVisible Then

                        ImpositionHelper.SheetPaddingMm = CSng(4 * (210 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.IsHeaderVisible Then

                        ImpositionHelper.ImageRotationMm = CSng(6 * (99 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If
                End If


                If GridLabelModule.LabelPrefix = "Rysunek" Then

                    If GridLabelModule.IsLocked Then

                        ' The Rysunek branch repeats this pattern. SheetOffsetA, SheetOffsetC,
                        ' ColumnGapMm, ColumnCountA and SheetPaddingMm get 4 × (250 + 2s) = 1000 +
                        ' 8s by 6 × (117 + 2s) = 702 + 12s, and InnerMarginMm gets 1000 + 16s. So
                        ' again only InnerMarginMm is wider than the others, by 8s.
                        ImpositionHelper.SheetOffsetA = CSng(4 * (250 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.IsLocked Then

                        ImpositionHelper.SheetOffsetB = CSng(6 * (117 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If

                    If GridLabelModule.FifthAny Then

                        ImpositionHelper.SheetOffsetC = CSng(4 * (250 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.FifthAny Then

                        ImpositionHelper.SheetOffsetD = CSng(6 * (117 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If

                    If GridLabelModule.FourthAny Then

                        ImpositionHelper.ColumnGapMm = CSng(4 * (250 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.FourthAny Then

                        ImpositionHelper.RowGapMm = CSng(6 * (117 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If

                    If GridLabelModule.IsCompact Then

                        ImpositionHelper.ColumnCountA = CSng(4 * (250 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.IsCompact Then

                        ImpositionHelper.RowCountA = CSng(6 * (117 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If

                    If GridLabelModule.FirstAny Then

                        ImpositionHelper.InnerMarginMm = CSng(8 * (125 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.FirstAny Then

                        ImpositionHelper.OuterMarginMm = CSng(6 * (117 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If

                    If GridLabelModule.IsHeaderVisible Then

                        ImpositionHelper.SheetPaddingMm = CSng(4 * (250 + (Form_Glowna.SpacingInput.Value * 2))) + 2 * ImpositionHelper.GripOffsetA + DieCutGapVertical
                    End If
                    If GridLabelModule.IsHeaderVisible Then

                        ImpositionHelper.ImageRotationMm = CSng(6 * (117 + (Form_Glowna.SpacingInput.Value * 2))) + (ImpositionHelper.GripOffsetB + ImpositionHelper.MarginTopA) + DieCutGapHorizontal
                    End If
                End If
            End If
        End If

        ' The branches above only assign a pair when its flag is set, so a flag that has been
        ' switched off would keep an old width and height. Each block here clears that pair and
        ' its two shortfall fields. This has to run before the seeding, the comparisons and the
        ' maximum that follow. A zeroed layout can never be the wider side of a strict ">" against
        ' a positive width, which is why the comparisons check only the narrower layout's flag.
        ' LabelWidthMm and LabelHeightMm are cleared together with the IsInitialized pair; nothing
        ' else in this method assigns them.
        If GridLabelModule.IsInitialized = False Then
            ImpositionHelper.BottomGutterMm = 0.0F
            ImpositionHelper.RightGutterMm = 0.0F
            ImpositionHelper.LabelWidthMm = 0.0F
            ImpositionHelper.LabelHeightMm = 0.0F
        End If

        If GridLabelModule.IsLocked = False Then
            ImpositionHelper.SheetOffsetA = 0.0F
            ImpositionHelper.SheetOffsetB = 0.0F
            ImpositionHelper.LabelGapMm = 0.0F
            ImpositionHelper.ScaleLimitMm = 0.0F
        End If

        If GridLabelModule.FifthAny = False Then
            ImpositionHelper.SheetOffsetC = 0.0F
            ImpositionHelper.SheetOffsetD = 0.0F
            ImpositionHelper.OffsetLimitMm = 0.0F
            ImpositionHelper.CropTolerance = 0.0F
        End If

        If GridLabelModule.FourthAny = False Then
            ImpositionHelper.ColumnGapMm = 0.0F
            ImpositionHelper.RowGapMm = 0.0F
            ImpositionHelper.TrimTolerance = 0.0F
            ImpositionHelper.BleedTolerance = 0.0F
        End If

        If GridLabelModule.IsCompact = False Then
            ImpositionHelper.ColumnCountA = 0.0F
            ImpositionHelper.RowCountA = 0.0F
            ImpositionHelper.SafeTolerance = 0.0F
            ImpositionHelper.DefaultRotation = 0.0F
        End If

        If GridLabelModule.FirstAny = False Then
            ImpositionHelper.InnerMarginMm = 0.0F
            ImpositionHelper.OuterMarginMm = 0.0F
            ImpositionHelper.DefaultScale = 0.0F
            ImpositionHelper.DefaultOffset = 0.0F
        End If

        If GridLabelModule.IsHeaderVisible = False Then
            ImpositionHelper.SheetPaddingMm = 0.0F
            ImpositionHelper.ImageRotationMm = 0.0F
            ImpositionHelper.PaddingSpareWidth = 0.0F
            ImpositionHelper.PaddingSpareHeight = 0.0F
        End If

        ' The overall maximum starts from the first layout's pair, and the checks at the end raise
        ' it. Width and height are maximised separately, so the result can pair one layout's width
        ' with another's height: 852 × 600 and 840 × 620 give 852 × 620. With every flag off, all
        ' pairs are 0 and so is the result.
        ImpositionHelper.LeftGutterMm = ImpositionHelper.BottomGutterMm
        ImpositionHelper.TopGutterMm = ImpositionHelper.RightGutterMm


        ' Each test compares widths only, with a strict ">", and requires the flag of the narrower
        ' layout. When it passes, the height difference is added whatever its sign, so a height
        ' shortfall can be zero or negative, as in the SheetOffsetA example further down.
        If ImpositionHelper.BottomGutterMm > ImpositionHelper.SheetOffsetA And GridLabelModule.IsLocked Then
            ' Every width ends with the same 2 × GripOffsetA + DieCutGapVertical, and every height
            ' with the same GripOffsetB + MarginTopA + DieCutGapHorizontal. These terms cancel in
            ' each difference, so apart from floating-point rounding a shortfall depends only on
            ' tile counts, base sizes and spacing.
            ImpositionHelper.LabelGapMm = ImpositionHelper.LabelGapMm + ImpositionHelper.BottomGutterMm - ImpositionHelper.SheetOffsetA
            ImpositionHelper.ScaleLimitMm = ImpositionHelper.ScaleLimitMm + ImpositionHelper.RightGutterMm - ImpositionHelper.SheetOffsetB
        End If
        ' In modes 2 and 3, BottomGutterMm was zeroed above, so these blocks compare each later
        ' width with 0.
        If ImpositionHelper.BottomGutterMm > ImpositionHelper.SheetOffsetC And GridLabelModule.FifthAny Then
            ' In mode 1 with Miech, the header hidden and spacing 0, BottomGutterMm is 841 against
            ' SheetOffsetC's 840. OffsetLimitMm gets 1 and CropTolerance gets 594 − 594 = 0.
            ImpositionHelper.OffsetLimitMm = ImpositionHelper.OffsetLimitMm + ImpositionHelper.BottomGutterMm - ImpositionHelper.SheetOffsetC
            ImpositionHelper.CropTolerance = ImpositionHelper.CropTolerance + ImpositionHelper.RightGutterMm - ImpositionHelper.SheetOffsetD
        End If
        If ImpositionHelper.BottomGutterMm > ImpositionHelper.ColumnGapMm And GridLabelModule.FourthAny Then
            ImpositionHelper.TrimTolerance = ImpositionHelper.TrimTolerance + ImpositionHelper.BottomGutterMm - ImpositionHelper.ColumnGapMm
            ImpositionHelper.BleedTolerance = ImpositionHelper.BleedTolerance + ImpositionHelper.RightGutterMm - ImpositionHelper.RowGapMm
        End If
        If ImpositionHelper.BottomGutterMm > ImpositionHelper.ColumnCountA And GridLabelModule.IsCompact Then
            ImpositionHelper.SafeTolerance = ImpositionHelper.SafeTolerance + ImpositionHelper.BottomGutterMm - ImpositionHelper.ColumnCountA
            ImpositionHelper.DefaultRotation = ImpositionHelper.DefaultRotation + ImpositionHelper.RightGutterMm - ImpositionHelper.RowCountA
        End If
        If ImpositionHelper.BottomGutterMm > ImpositionHelper.InnerMarginMm And GridLabelModule.FirstAny Then
            ImpositionHelper.DefaultScale = ImpositionHelper.DefaultScale + ImpositionHelper.BottomGutterMm - ImpositionHelper.InnerMarginMm
            ImpositionHelper.DefaultOffset = ImpositionHelper.DefaultOffset + ImpositionHelper.RightGutterMm - ImpositionHelper.OuterMarginMm
        End If
        If ImpositionHelper.BottomGutterMm > ImpositionHelper.SheetPaddingMm And GridLabelModule.IsHeaderVisible Then
            ImpositionHelper.PaddingSpareWidth = ImpositionHelper.PaddingSpareWidth + ImpositionHelper.BottomGutterMm - ImpositionHelper.SheetPaddingMm
            ImpositionHelper.PaddingSpareHeight = ImpositionHelper.PaddingSpareHeight + ImpositionHelper.RightGutterMm - ImpositionHelper.ImageRotationMm
        End If

        ' SheetOffsetA is now the wider side. Its own shortfall against BottomGutterMm was handled
        ' above, so only the layouts after it are checked.
        If ImpositionHelper.SheetOffsetA > ImpositionHelper.SheetOffsetC And GridLabelModule.FifthAny Then
            ImpositionHelper.OffsetLimitMm = ImpositionHelper.OffsetLimitMm + ImpositionHelper.SheetOffsetA - ImpositionHelper.SheetOffsetC
            ImpositionHelper.CropTolerance = ImpositionHelper.CropTolerance + ImpositionHelper.SheetOffsetB - ImpositionHelper.SheetOffsetD
        End If
        If ImpositionHelper.SheetOffsetA > ImpositionHelper.ColumnGapMm And GridLabelModule.FourthAny Then
            ImpositionHelper.TrimTolerance = ImpositionHelper.TrimTolerance + ImpositionHelper.SheetOffsetA - ImpositionHelper.ColumnGapMm
            ImpositionHelper.BleedTolerance = ImpositionHelper.BleedTolerance + ImpositionHelper.SheetOffsetB - ImpositionHelper.RowGapMm
        End If
        If ImpositionHelper.SheetOffsetA > ImpositionHelper.ColumnCountA And GridLabelModule.IsCompact Then
            ' In mode 2 with Miech, the header hidden and spacing 0, this adds 594 − 592 = 2 to
            ' SafeTolerance and 420 − 420 = 0 to DefaultRotation.
            ImpositionHelper.SafeTolerance = ImpositionHelper.SafeTolerance + ImpositionHelper.SheetOffsetA - ImpositionHelper.ColumnCountA
            ImpositionHelper.DefaultRotation = ImpositionHelper.DefaultRotation + ImpositionHelper.SheetOffsetB - ImpositionHelper.RowCountA
        End If
        ' In mode 2 with Miech, the header hidden and spacing 0.25, SheetOffsetA is 594.5 wide
        ' against InnerMarginMm's 594, so DefaultScale gains 0.5. The heights are 420.5 against
        ' 422, so DefaultOffset gains −1.5.
        If ImpositionHelper.SheetOffsetA > ImpositionHelper.InnerMarginMm And GridLabelModule.FirstAny Then
            ImpositionHelper.DefaultScale = ImpositionHelper.DefaultScale + ImpositionHelper.SheetOffsetA - ImpositionHelper.InnerMarginMm
            ImpositionHelper.DefaultOffset = ImpositionHelper.DefaultOffset + ImpositionHelper.SheetOffsetB - ImpositionHelper.OuterMarginMm
        End If
        If ImpositionHelper.SheetOffsetA > ImpositionHelper.SheetPaddingMm And GridLabelModule.IsHeaderVisible Then
            ImpositionHelper.PaddingSpareWidth = ImpositionHelper.PaddingSpareWidth + ImpositionHelper.SheetOffsetA - ImpositionHelper.SheetPaddingMm
            ImpositionHelper.PaddingSpareHeight = ImpositionHelper.PaddingSpareHeight + ImpositionHelper.SheetOffsetB - ImpositionHelper.ImageRotationMm
        End If

        ' SheetOffsetC is the wider side here, checked against the four layouts after it, with
        ' SheetOffsetD supplying the height term.
        If ImpositionHelper.SheetOffsetC > ImpositionHelper.ColumnGapMm And GridLabelModule.FourthAny Then
            ImpositionHelper.TrimTolerance = ImpositionHelper.TrimTolerance + ImpositionHelper.SheetOffsetC - ImpositionHelper.ColumnGapMm
            ImpositionHelper.BleedTolerance = ImpositionHelper.BleedTolerance + ImpositionHelper.SheetOffsetD - ImpositionHelper.RowGapMm
        End If
        If ImpositionHelper.SheetOffsetC > ImpositionHelper.ColumnCountA And GridLabelModule.IsCompact Then
            ImpositionHelper.SafeTolerance = ImpositionHelper.SafeTolerance + ImpositionHelper.SheetOffsetC - ImpositionHelper.ColumnCountA
            ImpositionHelper.DefaultRotation = ImpositionHelper.DefaultRotation + ImpositionHelper.SheetOffsetD - ImpositionHelper.RowCountA
        End If
        If ImpositionHelper.SheetOffsetC > ImpositionHelper.InnerMarginMm And GridLabelModule.FirstAny Then
            ImpositionHelper.DefaultScale = ImpositionHelper.DefaultScale + ImpositionHelper.SheetOffsetC - ImpositionHelper.InnerMarginMm
            ImpositionHelper.DefaultOffset = ImpositionHelper.DefaultOffset + ImpositionHelper.SheetOffsetD - ImpositionHelper.OuterMarginMm
        End If
        If ImpositionHelper.SheetOffsetC > ImpositionHelper.SheetPaddingMm And GridLabelModule.IsHeaderVisible Then
            ImpositionHelper.PaddingSpareWidth = ImpositionHelper.PaddingSpareWidth + ImpositionHelper.SheetOffsetC - ImpositionHelper.SheetPaddingMm
            ImpositionHelper.PaddingSpareHeight = ImpositionHelper.PaddingSpareHeight + ImpositionHelper.SheetOffsetD - ImpositionHelper.ImageRotationMm
        End If


        ' ColumnGapMm is the wider side here, with RowGapMm supplying the height term.
        If ImpositionHelper.ColumnGapMm > ImpositionHelper.ColumnCountA And GridLabelModule.IsCompact Then
            ' Shortfalls are summed over every earlier wider layout, not measured against the
            ' widest one. In mode 2 with Miech, the header hidden and spacing 0, ColumnCountA at
            ' 592 is 2 short of each of SheetOffsetA, SheetOffsetC and ColumnGapMm at 594. With
            ' all four flags set, SafeTolerance ends at 2 + 2 + 2 = 6, although the widest width
            ' is only 2 more.
            ImpositionHelper.SafeTolerance = ImpositionHelper.SafeTolerance + ImpositionHelper.ColumnGapMm - ImpositionHelper.ColumnCountA
            ImpositionHelper.DefaultRotation = ImpositionHelper.DefaultRotation + ImpositionHelper.RowGapMm - ImpositionHelper.RowCountA
        End If
        If ImpositionHelper.ColumnGapMm > ImpositionHelper.InnerMarginMm And GridLabelModule.FirstAny Then
            ImpositionHelper.DefaultScale = ImpositionHelper.DefaultScale + ImpositionHelper.ColumnGapMm - ImpositionHelper.InnerMarginMm
            ImpositionHelper.DefaultOffset = ImpositionHelper.DefaultOffset + ImpositionHelper.RowGapMm - ImpositionHelper.OuterMarginMm
        End If
        ' In every visible-header branch above, ColumnGapMm, ColumnCountA and SheetPaddingMm get
        ' the same width expression. So after any of those branches, neither this strict test nor
        ' the ColumnCountA one below it passes.
        If ImpositionHelper.ColumnGapMm > ImpositionHelper.SheetPaddingMm And GridLabelModule.IsHeaderVisible Then
            ImpositionHelper.PaddingSpareWidth = ImpositionHelper.PaddingSpareWidth + ImpositionHelper.ColumnGapMm - ImpositionHelper.SheetPaddingMm
            ImpositionHelper.PaddingSpareHeight = ImpositionHelper.PaddingSpareHeight + ImpositionHelper.RowGapMm - ImpositionHelper.ImageRotationMm
        End If


        ' ColumnCountA is the wider side here, with RowCountA supplying the height term.
        If ImpositionHelper.ColumnCountA > ImpositionHelper.InnerMarginMm And GridLabelModule.FirstAny Then
            ImpositionHelper.DefaultScale = ImpositionHelper.DefaultScale + ImpositionHelper.ColumnCountA - ImpositionHelper.InnerMarginMm
            ImpositionHelper.DefaultOffset = ImpositionHelper.DefaultOffset + ImpositionHelper.RowCountA - ImpositionHelper.OuterMarginMm
        End If
        If ImpositionHelper.ColumnCountA > ImpositionHelper.SheetPaddingMm And GridLabelModule.IsHeaderVisible Then
            ImpositionHelper.PaddingSpareWidth = ImpositionHelper.PaddingSpareWidth + ImpositionHelper.ColumnCountA - ImpositionHelper.SheetPaddingMm
            ImpositionHelper.PaddingSpareHeight = ImpositionHelper.PaddingSpareHeight + ImpositionHelper.RowCountA - ImpositionHelper.ImageRotationMm
        End If


        ' InnerMarginMm is the wider side here, with OuterMarginMm supplying the height term.
        If ImpositionHelper.InnerMarginMm > ImpositionHelper.SheetPaddingMm And GridLabelModule.IsHeaderVisible Then
            ' In mode 1 with Miech and the header visible, InnerMarginMm is 840 + 16s against
            ' SheetPaddingMm's 840 + 8s. At spacing 2 this adds 16 to PaddingSpareWidth and 0 to
            ' PaddingSpareHeight, since both heights are 594 + 12s.
            ImpositionHelper.PaddingSpareWidth = ImpositionHelper.PaddingSpareWidth + ImpositionHelper.InnerMarginMm - ImpositionHelper.SheetPaddingMm
            ImpositionHelper.PaddingSpareHeight = ImpositionHelper.PaddingSpareHeight + ImpositionHelper.OuterMarginMm - ImpositionHelper.ImageRotationMm
        End If


        ' These checks raise the overall width to the widest pair and the overall height to the
        ' tallest. Disabled layouts are 0 here and cannot raise either value. The checks read the
        ' values after clearing, so they must stay after the disabled-flag blocks.
        If ImpositionHelper.LeftGutterMm < ImpositionHelper.SheetOffsetA Then
            ' Because the test is a strict "<", a tie keeps the current value. Only the number is
            ' stored, so which of the tied layouts supplied it makes no difference.
            ImpositionHelper.LeftGutterMm = ImpositionHelper.SheetOffsetA
        End If
        If ImpositionHelper.TopGutterMm < ImpositionHelper.SheetOffsetB Then
            ImpositionHelper.TopGutterMm = ImpositionHelper.SheetOffsetB
        End If
        If ImpositionHelper.LeftGutterMm < ImpositionHelper.SheetOffsetC Then
            ImpositionHelper.LeftGutterMm = ImpositionHelper.SheetOffsetC
        End If
        If ImpositionHelper.TopGutterMm < ImpositionHelper.SheetOffsetD Then
            ImpositionHelper.TopGutterMm = ImpositionHelper.SheetOffsetD
        End If
        If ImpositionHelper.LeftGutterMm < ImpositionHelper.ColumnGapMm Then
            ImpositionHelper.LeftGutterMm = ImpositionHelper.ColumnGapMm
        End If
        If ImpositionHelper.TopGutterMm < ImpositionHelper.RowGapMm Then
            ImpositionHelper.TopGutterMm = ImpositionHelper.RowGapMm
        End If
        If ImpositionHelper.LeftGutterMm < ImpositionHelper.ColumnCountA Then
            ImpositionHelper.LeftGutterMm = ImpositionHelper.ColumnCountA
        End If
        ' In mode 1 with Miech, the header hidden, spacing 3 and all flags set, TopGutterMm starts
        ' at BottomGutterMm's 600 before extras. SheetOffsetB ties it, SheetOffsetD raises it to
        ' 606, RowGapMm ties that, RowCountA raises it to 4 × 154 = 616, and OuterMarginMm only
        ' ties.
        If ImpositionHelper.TopGutterMm < ImpositionHelper.RowCountA Then
            ImpositionHelper.TopGutterMm = ImpositionHelper.RowCountA
        End If
        ' In the same case, LeftGutterMm starts at 847, is raised to 852 by SheetOffsetA and to
        ' 864 by ColumnGapMm, and ends at 888 here from InnerMarginMm. The widest and tallest
        ' pairs are found independently of each other.
        If ImpositionHelper.LeftGutterMm < ImpositionHelper.InnerMarginMm Then
            ImpositionHelper.LeftGutterMm = ImpositionHelper.InnerMarginMm
        End If
        If ImpositionHelper.TopGutterMm < ImpositionHelper.OuterMarginMm Then
            ImpositionHelper.TopGutterMm = ImpositionHelper.OuterMarginMm
        End If
        If ImpositionHelper.LeftGutterMm < ImpositionHelper.SheetPaddingMm Then
            ImpositionHelper.LeftGutterMm = ImpositionHelper.SheetPaddingMm
        End If
        If ImpositionHelper.TopGutterMm < ImpositionHelper.ImageRotationMm Then
            ImpositionHelper.TopGutterMm = ImpositionHelper.ImageRotationMm
        End If
    End Sub
End Module
End Namespace
