' Fills the form's BruttoH_ and BruttoV_ fields, one pair per DL, A6, A5, A4, A3, A2 and A1 slot,
' from values read in GridLabelModule (LayoutMode, LabelPrefix, the last character of LabelSuffix
' and IsHeaderVisible) plus the spacing value on Form_Glowna. Each of layout modes 1, 2 and 3
' first seeds the DL pair. It then lets one suffix/header block build a base cell and multiply it
' into larger slots, and finishes with a floor pass that raises any slot below a fixed minimum for
' the current prefix. The method only writes fields and never clears them first. The results are
' snapshots, so they go stale when any of those inputs change until it is called again.
Imports LabelGridLayout

Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits Form


    ''' <summary>
    ''' Works entirely through shared state, with no parameters or return value. Every constant is
    ''' offset by 2 × Form_Glowna.SpacingInput.Value, and that spacing is added before any
    ''' multiplication, so a slot built from N base cells carries N times the spacing. With spacing
    ''' 3, a base of 105 becomes 111, and twice that is 222, not 216. A LayoutMode other than 1, 2
    ''' or 3 leaves every field untouched.
    ''' </summary>
    Sub ObliczRozmiaryUzytkow_Kreator()
        ' Mode 1 takes the base orientation with the longer constant on the V-side variable (210
        ' or 250) and the shorter on the H-side one (99 or 117). It fills every slot from A6 up to
        ' A1.
        If GridLabelModule.LayoutMode = 1 Then

            ' Seed for the DL pair. Only LabelPrefix values equal to LookupText(47044) or
            ' LookupText(17220) set it. For any other prefix both seeds stay 0, so DL becomes 0
            ' and each suffix block below also produces zeros, because its prefix tests fail in
            ' the same way.
            Dim bruttoA6V As Single = 0
            ' The two prefix tests are separate If statements rather than ElseIf. If both lookups
            ' returned the same text, the second assignment would win.
            If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                bruttoA6V = 210 + 2 * Form_Glowna.SpacingInput.Value
            End If
            ' The 17220 prefix uses a second, larger constant set throughout this method:
            ' 125/176/250/353/500/707/1000 in place of 105/148/210/297/420/594/841 for the 47044
            ' prefix.
            If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                bruttoA6V = 250 + 2 * Form_Glowna.SpacingInput.Value
            End If

            ' Same prefix split for the other side. With spacing 0 and the 47044 prefix, the seeds
            ' are 210 and 99.
            Dim bruttoA6H As Single = 0
            If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                bruttoA6H = 99 + 2 * Form_Glowna.SpacingInput.Value
            End If
            If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                bruttoA6H = 117 + 2 * Form_Glowna.SpacingInput.Value
            End If
            ' The pairing is crossed: the V-named local feeds BruttoH_DL and the H-named local
            ' feeds BruttoV_DL. Anything reading DL must follow this mapping. Only the
            ' header-visible "K" block below overwrites these two fields in this mode, and no
            ' floor is applied to DL.
            BruttoH_DL = bruttoA6V
            BruttoV_DL = bruttoA6H

            ' Header-hidden blocks are chosen by the last character of LabelSuffix. Strings.Right
            ' returns an empty string for an empty or Nothing suffix, which matches no letter, so
            ' only DL and the floors are applied. IsHeaderVisible = Nothing compares the flag with
            ' its type's default, which for a Boolean means False. The letter blocks exclude each
            ' other because one character cannot equal two different letters.
            If Strings.Right(GridLabelModule.LabelSuffix, 1) = "K" And GridLabelModule.IsHeaderVisible = Nothing Then
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6V = 105 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6H = 148 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6V = 125 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6H = 176 + 2 * Form_Glowna.SpacingInput.Value
                End If
                ' A6 cell for "K" without header: 105 by 148 plus spacing for prefix 47044. The
                ' larger slots below tile this cell, doubling one side at a time.
                BruttoH_A6 = bruttoA6V
                BruttoV_A6 = bruttoA6H
                ' Cell counts go 2×1 for A5, 2×2 for A4, 4×2 for A3, 4×4 for A2 and 8×4 for A1.
                ' With spacing 0, A1 comes to 840 by 592. The floor pass then raises it to 841 by
                ' 594.
                BruttoH_A5 = bruttoA6V * 2
                BruttoV_A5 = bruttoA6H * 1
                BruttoH_A4 = bruttoA6V * 2
                BruttoV_A4 = bruttoA6H * 2
                BruttoH_A3 = bruttoA6V * 4
                BruttoV_A3 = bruttoA6H * 2
                BruttoH_A2 = bruttoA6V * 4
                BruttoV_A2 = bruttoA6H * 4
                ' BruttoH_A1 is the largest multiplier in this block. With spacing 5, it gives
                ' (105+10)×8 = 920, well above the floor of 851, because the spacing is multiplied
                ' eightfold.
                BruttoH_A1 = bruttoA6V * 8
                BruttoV_A1 = bruttoA6H * 4
            End If
            ' "H" without header starts one size up. The base cell is 210 by 148 plus spacing, and
            ' it is stored as A5. A6 is left as it was before the call and is only lifted by the
            ' floor pass.
            If Strings.Right(GridLabelModule.LabelSuffix, 1) = "H" And GridLabelModule.IsHeaderVisible = Nothing Then
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6V = 210 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6H = 148 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6V = 250 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6H = 176 + 2 * Form_Glowna.SpacingInput.Value
                End If
                ' Counts here are 1×1 for A5, 1×2 for A4, 2×2 for A3, 2×4 for A2 and 4×4 for A1.
                ' So A4 = 210 by 296 at spacing 0, which the floor then lifts to 297.
                BruttoH_A5 = bruttoA6V
                BruttoV_A5 = bruttoA6H
                BruttoH_A4 = bruttoA6V * 1
                BruttoV_A4 = bruttoA6H * 2
                BruttoH_A3 = bruttoA6V * 2
                BruttoV_A3 = bruttoA6H * 2
                BruttoH_A2 = bruttoA6V * 2
                BruttoV_A2 = bruttoA6H * 4
                BruttoH_A1 = bruttoA6V * 4
                BruttoV_A1 = bruttoA6H * 4
            End If
            ' "Z" without header starts at A4 with a 210 by 297 cell for prefix 47044. A6 and A5
            ' are not assigned here and depend on earlier calls plus the floor pass.
            If Strings.Right(GridLabelModule.LabelSuffix, 1) = "Z" And GridLabelModule.IsHeaderVisible = Nothing Then
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6V = 210 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6H = 297 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6V = 250 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6H = 353 + 2 * Form_Glowna.SpacingInput.Value
                End If
                ' The pattern continues: A3 = 2×1, A2 = 2×2 and A1 = 4×2 cells of the A4 size.
                ' With spacing 0 this gives 420 by 297, 420 by 594 and 840 by 594, and the floor
                ' then raises 840 to 841.
                BruttoH_A4 = bruttoA6V
                BruttoV_A4 = bruttoA6H
                BruttoH_A3 = bruttoA6V * 2
                BruttoV_A3 = bruttoA6H * 1
                BruttoH_A2 = bruttoA6V * 2
                BruttoV_A2 = bruttoA6H * 2
                BruttoH_A1 = bruttoA6V * 4
                BruttoV_A1 = bruttoA6H * 2
            End If
            ' "A" without header starts at A3. Both sides come from the constant table rather than
            ' from doubling, e.g. 420 by 297 for the 47044 prefix.
            If Strings.Right(GridLabelModule.LabelSuffix, 1) = "A" And GridLabelModule.IsHeaderVisible = Nothing Then
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6V = 420 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6H = 297 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6V = 500 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6H = 353 + 2 * Form_Glowna.SpacingInput.Value
                End If
                ' Only A3 through A1 are set. A1 = 2×2 of the A3 cell, which is 840 by 594 at
                ' spacing 0 and is lifted to 841 by the floor.
                BruttoH_A3 = bruttoA6V
                BruttoV_A3 = bruttoA6H
                BruttoH_A2 = bruttoA6V * 1
                BruttoV_A2 = bruttoA6H * 2
                BruttoH_A1 = bruttoA6V * 2
                BruttoV_A1 = bruttoA6H * 2
            End If
            ' "F" without header starts at A2 with 420 by 594 for prefix 47044, or 500 by 707 for
            ' prefix 17220.
            If Strings.Right(GridLabelModule.LabelSuffix, 1) = "F" And GridLabelModule.IsHeaderVisible = Nothing Then
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6V = 420 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6H = 594 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6V = 500 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6H = 707 + 2 * Form_Glowna.SpacingInput.Value
                End If
                ' A1 is twice the A2 cell on the H side only. With spacing 0 and prefix 47044 that
                ' is 840 by 594 before the floor.
                BruttoH_A2 = bruttoA6V
                BruttoV_A2 = bruttoA6H
                BruttoH_A1 = bruttoA6V * 2
                BruttoV_A1 = bruttoA6H * 1
            End If
            ' The largest start, at A1, matches a suffix whose last character equals the text of
            ' LookupText(15130) rather than a literal letter. It is still the single last
            ' character that is compared, so a longer lookup text can never match.
            If Strings.Right(GridLabelModule.LabelSuffix, 1) = Resources2.StringTable.LookupText(15130) And GridLabelModule.IsHeaderVisible = Nothing Then
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6V = 841 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6H = 594 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6V = 1000 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6H = 707 + 2 * Form_Glowna.SpacingInput.Value
                End If
                ' Only the A1 pair is written. Every smaller slot keeps its previous value unless
                ' the floor pass raises it.
                BruttoH_A1 = bruttoA6V
                BruttoV_A1 = bruttoA6H
            End If
            ' Header-visible blocks use the condition IsHeaderVisible directly. They share one
            ' base cell, whose V-side constant is the shorter 99/117 value used for DL. The larger
            ' slots are built in steps of 1.5 cells on that side.
            If Strings.Right(GridLabelModule.LabelSuffix, 1) = "K" And GridLabelModule.IsHeaderVisible Then
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6V = 105 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6H = 99 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6V = 125 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6H = 117 + 2 * Form_Glowna.SpacingInput.Value
                End If
                ' For "K" with header, the A6 cell is 105 by 99 plus spacing. Its H-side starts
                ' from the 105/125 constants, while the other header blocks start from 210/250.
                BruttoH_A6 = bruttoA6V
                ' In VB, / is floating-point division, so the factor is exactly 1.5 with no
                ' integer truncation. At spacing 0 this gives 99 × 3 / 2 = 148.5, which is already
                ' above the floor of 148.
                BruttoV_A6 = bruttoA6H * 3 / 2
                BruttoH_A5 = bruttoA6V * 2
                BruttoV_A5 = bruttoA6H * 3 / 2
                BruttoH_A4 = bruttoA6V * 2
                BruttoV_A4 = bruttoA6H * 3
                ' This is the only place in mode 1 where DL is recomputed. It becomes two base
                ' widths by one base height, which is 210 by 99 at spacing 0 and the same as the
                ' seed. With spacing s, though, it is 2×(105+2s), which is 2s larger than the seed
                ' of 210+2s.
                BruttoH_DL = bruttoA6V * 2
                BruttoV_DL = bruttoA6H * 1
                BruttoH_A3 = bruttoA6V * 4
                BruttoV_A3 = bruttoA6H * 3
                BruttoH_A2 = bruttoA6V * 4
                BruttoV_A2 = bruttoA6H * 6
                BruttoH_A1 = bruttoA6V * 8
                BruttoV_A1 = bruttoA6H * 6
            End If
            ' From here on, "H", "Z", "A" and "F" with header all compute the same 210 by 99 cell
            ' (250 by 117 for prefix 17220). They differ only in which slots they fill.
            If Strings.Right(GridLabelModule.LabelSuffix, 1) = "H" And GridLabelModule.IsHeaderVisible Then
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6V = 210 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6H = 99 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6V = 250 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6H = 117 + 2 * Form_Glowna.SpacingInput.Value
                End If
                ' "H" with header fills A5 through A1 with H counts 1, 1, 2, 2, 4 and V counts
                ' 1.5, 3, 3, 6, 6. At spacing 0, A4 = 210 by 297.
                BruttoH_A5 = bruttoA6V
                BruttoV_A5 = bruttoA6H * 3 / 2
                BruttoH_A4 = bruttoA6V * 1
                BruttoV_A4 = bruttoA6H * 3
                BruttoH_A3 = bruttoA6V * 2
                BruttoV_A3 = bruttoA6H * 3
                BruttoH_A2 = bruttoA6V * 2
                BruttoV_A2 = bruttoA6H * 6
                BruttoH_A1 = bruttoA6V * 4
                BruttoV_A1 = bruttoA6H * 6
            End If
            ' "Z" with header starts at A4. The assignments below are the same as the "H" block's
            ' lines from A4 up, so A5 and A6 stay as they were.
            If Strings.Right(GridLabelModule.LabelSuffix, 1) = "Z" And GridLabelModule.IsHeaderVisible Then
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6V = 210 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6H = 99 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6V = 250 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6H = 117 + 2 * Form_Glowna.SpacingInput.Value
                End If
                ' A4 is one cell wide and three base heights tall, i.e. 210 by 297 at spacing 0,
                ' which exactly meets the floor.
                BruttoH_A4 = bruttoA6V
                BruttoV_A4 = bruttoA6H * 3
                BruttoH_A3 = bruttoA6V * 2
                BruttoV_A3 = bruttoA6H * 3
                BruttoH_A2 = bruttoA6V * 2
                BruttoV_A2 = bruttoA6H * 6
                BruttoH_A1 = bruttoA6V * 4
                BruttoV_A1 = bruttoA6H * 6
            End If
            ' "A" with header does not assign A4. Its first slot is A3, two cells wide and three
            ' tall.
            If Strings.Right(GridLabelModule.LabelSuffix, 1) = "A" And GridLabelModule.IsHeaderVisible Then
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6V = 210 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6H = 99 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6V = 250 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6H = 117 + 2 * Form_Glowna.SpacingInput.Value
                End If
                ' At spacing 0 with prefix 47044 this is 420 by 297, equal to the floor values, so
                ' the floor pass leaves it unchanged.
                BruttoH_A3 = bruttoA6V * 2
                BruttoV_A3 = bruttoA6H * 3
                BruttoH_A2 = bruttoA6V * 2
                BruttoV_A2 = bruttoA6H * 6
                BruttoH_A1 = bruttoA6V * 4
                BruttoV_A1 = bruttoA6H * 6
            End If
            ' "F" with header fills only A2 and A1. A2 = 2 by 6 cells and A1 = 4 by 6.
            If Strings.Right(GridLabelModule.LabelSuffix, 1) = "F" And GridLabelModule.IsHeaderVisible Then
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6V = 210 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6H = 99 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6V = 250 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6H = 117 + 2 * Form_Glowna.SpacingInput.Value
                End If
                ' At spacing 0 these give A2 = 420 by 594 and A1 = 840 by 594. The floor then
                ' raises the latter's H to 841.
                BruttoH_A2 = bruttoA6V * 2
                BruttoV_A2 = bruttoA6H * 6
                BruttoH_A1 = bruttoA6V * 4
                BruttoV_A1 = bruttoA6H * 6
            End If


            'Poniżej umieściłem dodatkowe wymiary brutto, aby można było drukować w przypadku dziwnych formatów
            If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then

                ' Floor pass for prefix 47044, which runs after the suffix blocks whatever branch
                ' was taken. Each slot is raised to its minimum if smaller and left alone if
                ' larger. It also gives slots that no branch assigned a usable value, although a
                ' larger stale value from an earlier call survives.
                If BruttoH_A6 < 105 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoH_A6 = 105 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If BruttoV_A6 < 148 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoV_A6 = 148 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If BruttoH_A5 < 210 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoH_A5 = 210 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If BruttoV_A5 < 148 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoV_A5 = 148 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If BruttoH_A4 < 210 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoH_A4 = 210 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If BruttoV_A4 < 297 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoV_A4 = 297 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If BruttoH_A3 < 420 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoH_A3 = 420 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If BruttoV_A3 < 297 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoV_A3 = 297 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If BruttoH_A2 < 420 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoH_A2 = 420 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If BruttoV_A2 < 594 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoV_A2 = 594 + 2 * Form_Glowna.SpacingInput.Value
                End If
                ' The A1 minima (841 and 594 plus spacing) are what absorb the 840 and 592 totals
                ' from doubling smaller cells at spacing 0.
                If BruttoH_A1 < 841 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoH_A1 = 841 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If BruttoV_A1 < 594 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoV_A1 = 594 + 2 * Form_Glowna.SpacingInput.Value
                End If

            End If

            If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then

                ' Same floor pass for prefix 17220 with its own constant set. It is a separate If,
                ' so a prefix matching neither lookup gets no floors at all.
                If BruttoH_A6 < 125 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoH_A6 = 125 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If BruttoV_A6 < 176 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoV_A6 = 176 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If BruttoH_A5 < 250 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoH_A5 = 250 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If BruttoV_A5 < 176 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoV_A5 = 176 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If BruttoH_A4 < 250 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoH_A4 = 250 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If BruttoV_A4 < 353 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoV_A4 = 353 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If BruttoH_A3 < 500 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoH_A3 = 500 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If BruttoV_A3 < 353 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoV_A3 = 353 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If BruttoH_A2 < 500 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoH_A2 = 500 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If BruttoV_A2 < 707 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoV_A2 = 707 + 2 * Form_Glowna.SpacingInput.Value
                End If
                ' At spacing 0 the "K" block gives 125 × 8 = 1000 for A1 H, which already equals
                ' this floor. The V side, 176 × 4 = 704, is lifted to 707.
                If BruttoH_A1 < 1000 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoH_A1 = 1000 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If BruttoV_A1 < 707 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoV_A1 = 707 + 2 * Form_Glowna.SpacingInput.Value
                End If

            End If


        End If

        ' Mode 3 uses the same orientation and constants as mode 1 but fills only slots A6 through
        ' A3. A2 and A1 are neither computed nor floored here and keep whatever values they held.
        If GridLabelModule.LayoutMode = 3 Then

            ' Same DL seed as mode 1: 210 by 99 for prefix 47044, or 250 by 117 for prefix 17220,
            ' plus spacing. The same crossed H/V mapping applies.
            Dim bruttoA6V As Single = 0
            If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                bruttoA6V = 210 + 2 * Form_Glowna.SpacingInput.Value
            End If
            If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                bruttoA6V = 250 + 2 * Form_Glowna.SpacingInput.Value
            End If

            Dim bruttoA6H As Single = 0
            If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                bruttoA6H = 99 + 2 * Form_Glowna.SpacingInput.Value
            End If
            If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                bruttoA6H = 117 + 2 * Form_Glowna.SpacingInput.Value
            End If
            ' DL is written again only by the header-visible "K" block of this mode.
            BruttoH_DL = bruttoA6V
            BruttoV_DL = bruttoA6H

            ' "K" without header mirrors mode 1 but stops at A3, with counts 1×1, 2×1, 2×2 and
            ' 4×2.
            If Strings.Right(GridLabelModule.LabelSuffix, 1) = "K" And GridLabelModule.IsHeaderVisible = Nothing Then
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6V = 105 + 2 * Form_Glowna.SpacingInput.Value 'Stara 106 Nowa 105
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6H = 148 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6V = 125 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6H = 176 + 2 * Form_Glowna.SpacingInput.Value
                End If
                ' At spacing 0 and prefix 47044: A6 = 105 by 148, A5 = 210 by 148, A4 = 210 by 296
                ' (floored to 297) and A3 = 420 by 296 (floored to 297).
                BruttoH_A6 = bruttoA6V
                BruttoV_A6 = bruttoA6H
                BruttoH_A5 = bruttoA6V * 2
                BruttoV_A5 = bruttoA6H * 1
                BruttoH_A4 = bruttoA6V * 2
                BruttoV_A4 = bruttoA6H * 2
                BruttoH_A3 = bruttoA6V * 4
                BruttoV_A3 = bruttoA6H * 2
            End If
            ' "H" without header starts at A5 with 210 by 148 plus spacing and builds A4 and A3
            ' from it.
            If Strings.Right(GridLabelModule.LabelSuffix, 1) = "H" And GridLabelModule.IsHeaderVisible = Nothing Then
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6V = 210 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6H = 148 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6V = 250 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6H = 176 + 2 * Form_Glowna.SpacingInput.Value
                End If
                BruttoH_A5 = bruttoA6V
                BruttoV_A5 = bruttoA6H
                BruttoH_A4 = bruttoA6V * 1
                BruttoV_A4 = bruttoA6H * 2
                BruttoH_A3 = bruttoA6V * 2
                BruttoV_A3 = bruttoA6H * 2
            End If
            ' "Z" without header starts at A4. A3 is two A4 widths by one height, 420 by 297 at
            ' spacing 0.
            If Strings.Right(GridLabelModule.LabelSuffix, 1) = "Z" And GridLabelModule.IsHeaderVisible = Nothing Then
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6V = 210 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6H = 297 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6V = 250 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6H = 353 + 2 * Form_Glowna.SpacingInput.Value
                End If
                BruttoH_A4 = bruttoA6V
                BruttoV_A4 = bruttoA6H
                BruttoH_A3 = bruttoA6V * 2
                BruttoV_A3 = bruttoA6H * 1
            End If
            ' Unlike the other blocks, this one compares the whole LabelSuffix with
            ' LookupText(63966) instead of its last character. A suffix matches only when it
            ' equals that text exactly, including case and length.
            If GridLabelModule.LabelSuffix = Resources2.StringTable.LookupText(63966) And GridLabelModule.IsHeaderVisible = Nothing Then
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6V = 420 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6H = 297 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6V = 500 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6H = 353 + 2 * Form_Glowna.SpacingInput.Value
                End If
                ' Only A3 is set, straight from the constant table, e.g. 420 by 297 for prefix
                ' 47044.
                BruttoH_A3 = bruttoA6V
                BruttoV_A3 = bruttoA6H
            End If
            ' "K" with header, as in mode 1: a 105 by 99 cell with 1.5-step heights, stopping at
            ' A3.
            If Strings.Right(GridLabelModule.LabelSuffix, 1) = "K" And GridLabelModule.IsHeaderVisible Then
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6V = 105 + 2 * Form_Glowna.SpacingInput.Value 'Stara 106 Nowa 105
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6H = 99 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6V = 125 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6H = 117 + 2 * Form_Glowna.SpacingInput.Value
                End If
                ' At spacing 0 and prefix 47044: A6 = 105 by 148.5, A5 = 210 by 148.5, A4 = 210 by
                ' 297 and A3 = 420 by 297. None of these fall below the floor.
                BruttoH_A6 = bruttoA6V
                BruttoV_A6 = bruttoA6H * 3 / 2
                BruttoH_A5 = bruttoA6V * 2
                BruttoV_A5 = bruttoA6H * 3 / 2
                BruttoH_A4 = bruttoA6V * 2
                BruttoV_A4 = bruttoA6H * 3
                ' DL becomes 2 cell widths by 1 cell height. It matches the seed at spacing 0 but
                ' exceeds it by 2s on the H side otherwise.
                BruttoH_DL = bruttoA6V * 2
                BruttoV_DL = bruttoA6H * 1
                BruttoH_A3 = bruttoA6V * 4
                BruttoV_A3 = bruttoA6H * 3
            End If
            ' "H" with header fills A5, A4 and A3 from the 210 by 99 cell. A4 = 210 by 297 at
            ' spacing 0.
            If Strings.Right(GridLabelModule.LabelSuffix, 1) = "H" And GridLabelModule.IsHeaderVisible Then
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6V = 210 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6H = 99 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6V = 250 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6H = 117 + 2 * Form_Glowna.SpacingInput.Value
                End If
                BruttoH_A5 = bruttoA6V
                BruttoV_A5 = bruttoA6H * 3 / 2
                BruttoH_A4 = bruttoA6V
                BruttoV_A4 = bruttoA6H * 3
                BruttoH_A3 = bruttoA6V * 2
                BruttoV_A3 = bruttoA6H * 3
            End If
            ' "Z" with header starts at A4, and "A" with header below assigns exactly the same A4
            ' and A3 values. This differs from mode 1, where the "A" header block starts at A3.
            If Strings.Right(GridLabelModule.LabelSuffix, 1) = "Z" And GridLabelModule.IsHeaderVisible Then
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6V = 210 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6H = 99 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6V = 250 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6H = 117 + 2 * Form_Glowna.SpacingInput.Value
                End If
                BruttoH_A4 = bruttoA6V
                BruttoV_A4 = bruttoA6H * 3
                BruttoH_A3 = bruttoA6V * 2
                BruttoV_A3 = bruttoA6H * 3
            End If
            ' Same 210 by 99 cell. A4 = 1×3 and A3 = 2×3 of it.
            If Strings.Right(GridLabelModule.LabelSuffix, 1) = "A" And GridLabelModule.IsHeaderVisible Then
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6V = 210 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6H = 99 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6V = 250 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6H = 117 + 2 * Form_Glowna.SpacingInput.Value
                End If
                ' With spacing 2 and prefix 47044, the cell is 214 by 103, so A4 = 214 by 309 and
                ' A3 = 428 by 309. These are above the floors of 214/301 and 424/301.
                BruttoH_A4 = bruttoA6V
                BruttoV_A4 = bruttoA6H * 3
                BruttoH_A3 = bruttoA6V * 2
                BruttoV_A3 = bruttoA6H * 3
            End If


            'Poniżej umieściłem dodatkowe wymiary brutto, aby można było drukować w przypadku dziwnych formatów
            If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then

                ' Floor pass limited to A6 through A3, matching the slots this mode fills, with
                ' the same minima as mode 1.
                If BruttoH_A6 < 105 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoH_A6 = 105 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If BruttoV_A6 < 148 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoV_A6 = 148 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If BruttoH_A5 < 210 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoH_A5 = 210 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If BruttoV_A5 < 148 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoV_A5 = 148 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If BruttoH_A4 < 210 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoH_A4 = 210 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If BruttoV_A4 < 297 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoV_A4 = 297 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If BruttoH_A3 < 420 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoH_A3 = 420 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If BruttoV_A3 < 297 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoV_A3 = 297 + 2 * Form_Glowna.SpacingInput.Value
                End If

            End If

            If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then

                ' Prefix 17220 floors, again stopping at A3.
                If BruttoH_A6 < 125 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoH_A6 = 125 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If BruttoV_A6 < 176 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoV_A6 = 176 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If BruttoH_A5 < 250 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoH_A5 = 250 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If BruttoV_A5 < 176 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoV_A5 = 176 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If BruttoH_A4 < 250 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoH_A4 = 250 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If BruttoV_A4 < 353 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoV_A4 = 353 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If BruttoH_A3 < 500 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoH_A3 = 500 + 2 * Form_Glowna.SpacingInput.Value
                End If
                ' A3's V minimum for prefix 17220 is 353 plus spacing. The "K" block at spacing 0
                ' gives 176 × 2 = 352, so this check raises it by 1.
                If BruttoV_A3 < 353 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoV_A3 = 353 + 2 * Form_Glowna.SpacingInput.Value
                End If

            End If

        End If

        ' Mode 2 is the transposed orientation. Every constant pair from mode 1 is swapped between
        ' the H and V sides, and slots are filled from A6 up to A2, never A1.
        If GridLabelModule.LayoutMode = 2 Then
            ' The V-side seed now takes the short constant (99 or 117) and the H-side seed the
            ' long one (210 or 250). DL therefore comes out as 99 by 210 at spacing 0, the reverse
            ' of modes 1 and 3.
            Dim bruttoA6V As Single = 0
            If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                bruttoA6V = 99 + 2 * Form_Glowna.SpacingInput.Value
            End If
            If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                bruttoA6V = 117 + 2 * Form_Glowna.SpacingInput.Value
            End If

            ' An unmatched prefix again leaves both seeds at 0, so DL is written as 0 by 0.
            Dim bruttoA6H As Single = 0
            If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                bruttoA6H = 210 + 2 * Form_Glowna.SpacingInput.Value
            End If
            If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                bruttoA6H = 250 + 2 * Form_Glowna.SpacingInput.Value
            End If
            ' The same crossed assignment as in the other modes; only the values are swapped.
            BruttoH_DL = bruttoA6V
            BruttoV_DL = bruttoA6H

            ' "K" without header: the A6 cell is 148 by 105 for prefix 47044, and the V side is
            ' doubled first. Counts are 1×1, 1×2, 2×2, 2×4 and 4×4 for A6, A5, A4, A3 and A2.
            If Strings.Right(GridLabelModule.LabelSuffix, 1) = "K" And GridLabelModule.IsHeaderVisible = Nothing Then
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6V = 148 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6H = 105 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6V = 176 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6H = 125 + 2 * Form_Glowna.SpacingInput.Value
                End If
                ' At spacing 0 this gives A5 = 148 by 210, A4 = 296 by 210 (floored to 297) and A2
                ' = 592 by 420 (floored to 594).
                BruttoH_A6 = bruttoA6V
                BruttoV_A6 = bruttoA6H
                BruttoH_A5 = bruttoA6V
                BruttoV_A5 = bruttoA6H * 2
                BruttoH_A4 = bruttoA6V * 2
                BruttoV_A4 = bruttoA6H * 2
                BruttoH_A3 = bruttoA6V * 2
                BruttoV_A3 = bruttoA6H * 4
                BruttoH_A2 = bruttoA6V * 4
                BruttoV_A2 = bruttoA6H * 4
            End If
            ' "H" without header starts at A5 with 148 by 210, then doubles H for A4, V for A3 and
            ' H again for A2.
            If Strings.Right(GridLabelModule.LabelSuffix, 1) = "H" And GridLabelModule.IsHeaderVisible = Nothing Then
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6V = 148 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6H = 210 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6V = 176 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6H = 250 + 2 * Form_Glowna.SpacingInput.Value
                End If
                BruttoH_A5 = bruttoA6V
                BruttoV_A5 = bruttoA6H
                BruttoH_A4 = bruttoA6V * 2
                BruttoV_A4 = bruttoA6H
                BruttoH_A3 = bruttoA6V * 2
                BruttoV_A3 = bruttoA6H * 2
                BruttoH_A2 = bruttoA6V * 4
                BruttoV_A2 = bruttoA6H * 2
            End If
            ' "Z" without header starts at A4 with 297 by 210, so A3 = 297 by 420 and A2 = 594 by
            ' 420 at spacing 0.
            If Strings.Right(GridLabelModule.LabelSuffix, 1) = "Z" And GridLabelModule.IsHeaderVisible = Nothing Then
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6V = 297 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6H = 210 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6V = 353 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6H = 250 + 2 * Form_Glowna.SpacingInput.Value
                End If
                BruttoH_A4 = bruttoA6V
                BruttoV_A4 = bruttoA6H
                BruttoH_A3 = bruttoA6V
                BruttoV_A3 = bruttoA6H * 2
                BruttoH_A2 = bruttoA6V * 2
                BruttoV_A2 = bruttoA6H * 2
            End If
            ' "A" without header starts at A3 with 297 by 420. A2 doubles only the H side, giving
            ' 594 by 420.
            If Strings.Right(GridLabelModule.LabelSuffix, 1) = "A" And GridLabelModule.IsHeaderVisible = Nothing Then
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6V = 297 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6H = 420 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6V = 353 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6H = 500 + 2 * Form_Glowna.SpacingInput.Value
                End If
                BruttoH_A3 = bruttoA6V
                BruttoV_A3 = bruttoA6H
                BruttoH_A2 = bruttoA6V * 2
                BruttoV_A2 = bruttoA6H
            End If
            ' "F" without header sets only A2, 594 by 420 for prefix 47044 or 707 by 500 for
            ' prefix 17220.
            If Strings.Right(GridLabelModule.LabelSuffix, 1) = "F" And GridLabelModule.IsHeaderVisible = Nothing Then
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6V = 594 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6H = 420 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6V = 707 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6H = 500 + 2 * Form_Glowna.SpacingInput.Value
                End If
                BruttoH_A2 = bruttoA6V
                BruttoV_A2 = bruttoA6H
            End If
            ' "K" with header: the short 99/117 constant is now on the H side. So the 1.5-step
            ' multipliers apply to H and the plain doublings to V.
            If Strings.Right(GridLabelModule.LabelSuffix, 1) = "K" And GridLabelModule.IsHeaderVisible Then
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6V = 99 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6H = 105 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6V = 117 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6H = 125 + 2 * Form_Glowna.SpacingInput.Value
                End If
                ' At spacing 0 with prefix 47044: A6 = 148.5 by 105, A5 = 148.5 by 210, A4 = 297
                ' by 210, A3 = 297 by 420 and A2 = 594 by 420.
                BruttoH_A6 = bruttoA6V * 3 / 2
                BruttoV_A6 = bruttoA6H
                BruttoH_A5 = bruttoA6V * 3 / 2
                BruttoV_A5 = bruttoA6H * 2
                BruttoH_A4 = bruttoA6V * 3
                BruttoV_A4 = bruttoA6H * 2
                ' DL is rebuilt as one cell by two, 99 by 210 at spacing 0. This matches the seed
                ' there, but the V side grows by 2s over the seed for nonzero spacing.
                BruttoH_DL = bruttoA6V
                BruttoV_DL = bruttoA6H * 2
                BruttoH_A3 = bruttoA6V * 3
                BruttoV_A3 = bruttoA6H * 4
                BruttoH_A2 = bruttoA6V * 6
                BruttoV_A2 = bruttoA6H * 4
            End If
            ' The remaining header blocks share a 99 by 210 cell (117 by 250 for prefix 17220).
            ' "H" fills A5 through A2.
            If Strings.Right(GridLabelModule.LabelSuffix, 1) = "H" And GridLabelModule.IsHeaderVisible Then
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6V = 99 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6H = 210 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6V = 117 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6H = 250 + 2 * Form_Glowna.SpacingInput.Value
                End If
                BruttoH_A5 = bruttoA6V * 3 / 2
                BruttoV_A5 = bruttoA6H
                BruttoH_A4 = bruttoA6V * 3
                BruttoV_A4 = bruttoA6H
                BruttoH_A3 = bruttoA6V * 3
                BruttoV_A3 = bruttoA6H * 2
                BruttoH_A2 = bruttoA6V * 6
                BruttoV_A2 = bruttoA6H * 2
            End If
            ' "Z" with header starts at A4. Its values are identical to the "H" block's from A4
            ' upward.
            If Strings.Right(GridLabelModule.LabelSuffix, 1) = "Z" And GridLabelModule.IsHeaderVisible Then
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6V = 99 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6H = 210 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6V = 117 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6H = 250 + 2 * Form_Glowna.SpacingInput.Value
                End If
                BruttoH_A4 = bruttoA6V * 3
                BruttoV_A4 = bruttoA6H
                BruttoH_A3 = bruttoA6V * 3
                BruttoV_A3 = bruttoA6H * 2
                BruttoH_A2 = bruttoA6V * 6
                BruttoV_A2 = bruttoA6H * 2
            End If
            ' "A" with header fills A3 and A2 only: A3 = 3 by 2 cells and A2 = 6 by 2 cells.
            If Strings.Right(GridLabelModule.LabelSuffix, 1) = "A" And GridLabelModule.IsHeaderVisible Then
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6V = 99 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6H = 210 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6V = 117 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6H = 250 + 2 * Form_Glowna.SpacingInput.Value
                End If
                BruttoH_A3 = bruttoA6V * 3
                BruttoV_A3 = bruttoA6H * 2
                BruttoH_A2 = bruttoA6V * 6
                BruttoV_A2 = bruttoA6H * 2
            End If
            ' "F" with header fills only A2, six cells by two.
            If Strings.Right(GridLabelModule.LabelSuffix, 1) = "F" And GridLabelModule.IsHeaderVisible Then
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6V = 99 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    bruttoA6H = 210 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6V = 117 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    bruttoA6H = 250 + 2 * Form_Glowna.SpacingInput.Value
                End If
                ' At spacing 0 with prefix 17220 this is 702 by 500. The floor below lifts the H
                ' side to 707.
                BruttoH_A2 = bruttoA6V * 6
                BruttoV_A2 = bruttoA6H * 2
            End If


            'Poniżej umieściłem dodatkowe wymiary brutto, aby można było drukować w przypadku dziwnych formatów
            If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then

                ' Transposed floor pass for prefix 47044. Each minimum has its H and V values
                ' swapped relative to mode 1 and stops at A2, since mode 2 never assigns A1.
                If BruttoH_A6 < 148 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoH_A6 = 148 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If BruttoV_A6 < 105 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoV_A6 = 105 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If BruttoH_A5 < 148 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoH_A5 = 148 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If BruttoV_A5 < 210 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoV_A5 = 210 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If BruttoH_A4 < 297 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoH_A4 = 297 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If BruttoV_A4 < 210 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoV_A4 = 210 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If BruttoH_A3 < 297 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoH_A3 = 297 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If BruttoV_A3 < 420 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoV_A3 = 420 + 2 * Form_Glowna.SpacingInput.Value
                End If
                ' A2's H minimum of 594 catches the 592 produced by 148 × 4 in the "K" block at
                ' spacing 0.
                If BruttoH_A2 < 594 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoH_A2 = 594 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If BruttoV_A2 < 420 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoV_A2 = 420 + 2 * Form_Glowna.SpacingInput.Value
                End If

            End If

            If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then

                ' Prefix 17220 floors in the transposed orientation, covering A6 through A2 only.
                If BruttoH_A6 < 176 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoH_A6 = 176 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If BruttoV_A6 < 125 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoV_A6 = 125 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If BruttoH_A5 < 176 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoH_A5 = 176 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If BruttoV_A5 < 250 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoV_A5 = 250 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If BruttoH_A4 < 353 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoH_A4 = 353 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If BruttoV_A4 < 250 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoV_A4 = 250 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If BruttoH_A3 < 353 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoH_A3 = 353 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If BruttoV_A3 < 500 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoV_A3 = 500 + 2 * Form_Glowna.SpacingInput.Value
                End If
                ' At spacing 0, both 117 × 6 = 702 from the header blocks and 176 × 4 = 704 from
                ' the "K" block fall short of this minimum and are raised to 707.
                If BruttoH_A2 < 707 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoH_A2 = 707 + 2 * Form_Glowna.SpacingInput.Value
                End If
                If BruttoV_A2 < 500 + 2 * Form_Glowna.SpacingInput.Value Then
                    BruttoV_A2 = 500 + 2 * Form_Glowna.SpacingInput.Value
                End If

            End If

        End If

    End Sub

End Class
End Namespace
