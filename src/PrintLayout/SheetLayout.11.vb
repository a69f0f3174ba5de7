' Fills a sixteen-slot colour palette and picks the document subject, keywords and tile rotation
' from three inputs: ImpositionHelper.ModeName, the first element of FoldingSchemeParts and the
' checked state of several Form_Glowna buttons. Every value it compares against and every text it
' assigns comes from Resources2.StringTable.LookupText, so the branch taken depends on the
' looked-up strings. All results go into shared state (PaletteColors, ImpositionHelper fields,
' RowCount, ColumnCount) rather than a return value. The blocks run in a fixed sequence, and a
' later block may overwrite what an earlier one wrote, so moving a block changes which values
' survive.
Imports Imposition

Namespace PrintLayout
Partial Module SheetLayout
    ''' <summary>
    ''' Declared with an upper bound of 0, so the array holds exactly one element, at index 0, which
    ''' starts as Nothing.
    ''' </summary>
    Public LayoutKeys(0) As String
    ''' <summary>
    ''' Declared without bounds, so the field is Nothing until other code assigns an array to it;
    ''' ConfigureLayout writes PaletteColors, not this field.
    ''' </summary>
    Public ZoneColors() As Color

    ''' <summary>
    ''' Sets the zone colours, the document subject and keywords, the grid size and TileRotation
    ''' for the cover sheet. Later blocks overwrite values set by earlier ones, so the order of the
    ''' blocks decides the result. ZoneColors must hold index 16 and FoldingSchemeParts must hold index 0 on
    ''' every call.
    ''' </summary>
    Sub ConfigureLayout()
        ' Default palette: slots are written in adjacent pairs (1–2, 3–4 … 15–16) with one colour
        ' per pair, and slot 0 is never written. PaletteColors needs an upper bound of at least
        ' 16, or the write to slot 16 throws IndexOutOfRangeException.
        PaletteColors(1) = Color.Gold
        PaletteColors(2) = Color.Gold
        PaletteColors(3) = Color.SkyBlue
        PaletteColors(4) = Color.SkyBlue
        PaletteColors(5) = Color.YellowGreen
        PaletteColors(6) = Color.YellowGreen
        PaletteColors(7) = Color.Violet
        PaletteColors(8) = Color.Violet
        PaletteColors(9) = Color.MediumVioletRed
        PaletteColors(10) = Color.MediumVioletRed
        PaletteColors(11) = Color.OliveDrab
        PaletteColors(12) = Color.OliveDrab
        PaletteColors(13) = Color.SteelBlue
        PaletteColors(14) = Color.SteelBlue
        PaletteColors(15) = Color.Goldenrod
        PaletteColors(16) = Color.Goldenrod
        ' ModeName is compared with a looked-up string. When it does not match, this whole block
        ' is skipped, and subject and keywords keep whatever they held before the call.
        If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(28476) Then
            ' The selector is read once, then the Case texts are tried in order and only the first
            ' match runs. FoldingSchemeParts must have an element 0 whenever this block is
            ' reached, even if no case matches.
            Select Case FoldingSchemeParts(0)
                Case Resources2.StringTable.LookupText(111916)
                    ImpositionHelper.DocSubject = Resources2.StringTable.LookupText(112186)
                    ImpositionHelper.DocKeywords = Resources2.StringTable.LookupText(112284)
                Case Resources2.StringTable.LookupText(111942)
                    ImpositionHelper.DocSubject = Resources2.StringTable.LookupText(112382)
                    ImpositionHelper.DocKeywords = Resources2.StringTable.LookupText(112284)
                Case Resources2.StringTable.LookupText(111968)
                    ImpositionHelper.DocSubject = Resources2.StringTable.LookupText(112480)
                    ImpositionHelper.DocKeywords = Resources2.StringTable.LookupText(112284)
                Case Resources2.StringTable.LookupText(111994)
                    ImpositionHelper.DocSubject = Resources2.StringTable.LookupText(112578)
                    ImpositionHelper.DocKeywords = Resources2.StringTable.LookupText(112284)
                ' From this case on, the remaining four plain schemes use keywords from key 112774
                ' instead of 112284, while each scheme keeps its own subject.
                Case Resources2.StringTable.LookupText(112020)
                    ImpositionHelper.DocSubject = Resources2.StringTable.LookupText(112676)
                    ImpositionHelper.DocKeywords = Resources2.StringTable.LookupText(112774)
                Case Resources2.StringTable.LookupText(112046)
                    ImpositionHelper.DocSubject = Resources2.StringTable.LookupText(112872)
                    ImpositionHelper.DocKeywords = Resources2.StringTable.LookupText(112774)
                Case Resources2.StringTable.LookupText(112072)
                    ImpositionHelper.DocSubject = Resources2.StringTable.LookupText(112970)
                    ImpositionHelper.DocKeywords = Resources2.StringTable.LookupText(112774)
                Case Resources2.StringTable.LookupText(112098)
                    ImpositionHelper.DocSubject = Resources2.StringTable.LookupText(113068)
                    ImpositionHelper.DocKeywords = Resources2.StringTable.LookupText(112774)
                ' For this scheme the buttons decide the result, not the scheme alone. If none of
                ' the four buttons is checked, subject and keywords stay as they were. If one
                ' button from each pair is checked, the second If runs last and its values win.
                Case Resources2.StringTable.LookupText(112124)
                    ' Or does not short-circuit, so both Checked values are read; either one being
                    ' checked is enough.
                    If Form_Glowna.ButtonItem_ZeszytowaAWA.Checked = True Or Form_Glowna.ButtonItem_ZeszytowaANA.Checked = True Then
                        ImpositionHelper.DocSubject = Resources2.StringTable.LookupText(113166)
                        ImpositionHelper.DocKeywords = Resources2.StringTable.LookupText(112284)
                    End If
                    If Form_Glowna.ButtonItem_KlejonaAOA.Checked = True Or Form_Glowna.ButtonItem_KlejonaANA.Checked = True Then

                        ' Alternative palette, still in pairs but reordered: for example, slots
                        ' 5–6 change from YellowGreen to SteelBlue, and slots 15–16 from Goldenrod
                        ' to OliveDrab.
                        PaletteColors(1) = Color.Gold
                        PaletteColors(2) = Color.Gold
                        PaletteColors(3) = Color.SkyBlue
                        PaletteColors(4) = Color.SkyBlue
                        PaletteColors(5) = Color.SteelBlue
                        PaletteColors(6) = Color.SteelBlue
                        PaletteColors(7) = Color.Goldenrod
                        PaletteColors(8) = Color.Goldenrod
                        PaletteColors(9) = Color.YellowGreen
                        PaletteColors(10) = Color.YellowGreen
                        PaletteColors(11) = Color.Violet
                        PaletteColors(12) = Color.Violet
                        PaletteColors(13) = Color.MediumVioletRed
                        PaletteColors(14) = Color.MediumVioletRed
                        PaletteColors(15) = Color.OliveDrab
                        PaletteColors(16) = Color.OliveDrab
                        ImpositionHelper.DocSubject = Resources2.StringTable.LookupText(113264)
                        ImpositionHelper.DocKeywords = Resources2.StringTable.LookupText(112284)
                    End If
            End Select
        End If
        ' The same pattern applies for the mode looked up with key 17202. Its five schemes each
        ' set their own subject and all share keywords from key 113598; unmatched schemes leave
        ' the values unchanged.
        If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(17202) Then

            Select Case FoldingSchemeParts(0)
                Case Resources2.StringTable.LookupText(113362)
                    ImpositionHelper.DocSubject = Resources2.StringTable.LookupText(113500)
                    ImpositionHelper.DocKeywords = Resources2.StringTable.LookupText(113598)
                Case Resources2.StringTable.LookupText(113388)
                    ImpositionHelper.DocSubject = Resources2.StringTable.LookupText(113696)
                    ImpositionHelper.DocKeywords = Resources2.StringTable.LookupText(113598)
                Case Resources2.StringTable.LookupText(113414)
                    ImpositionHelper.DocSubject = Resources2.StringTable.LookupText(113794)
                    ImpositionHelper.DocKeywords = Resources2.StringTable.LookupText(113598)
                Case Resources2.StringTable.LookupText(113440)
                    ImpositionHelper.DocSubject = Resources2.StringTable.LookupText(113892)
                    ImpositionHelper.DocKeywords = Resources2.StringTable.LookupText(113598)
                Case Resources2.StringTable.LookupText(113466)
                    ImpositionHelper.DocSubject = Resources2.StringTable.LookupText(113990)
                    ImpositionHelper.DocKeywords = Resources2.StringTable.LookupText(113598)
            End Select

        End If

        ' This block runs after both mode blocks, so for schemes matching keys 106598 or 106642
        ' its subject and keywords replace any chosen above. The TileRotation values it sets are
        ' replaced later by the mode lines near the end.
        If Form_Glowna.ButtonItem_StronyPowielone.Checked = True Then
            If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(28476) Then
                ' Both schemes get the same subject (key 114088) and differ only in keywords,
                ' which also differ between the two modes.
                Select Case FoldingSchemeParts(0)
                    Case Resources2.StringTable.LookupText(106598)
                        ImpositionHelper.DocSubject = Resources2.StringTable.LookupText(114088)
                        ImpositionHelper.DocKeywords = Resources2.StringTable.LookupText(114186)
                        ImpositionHelper.TileRotation = 0
                    Case Resources2.StringTable.LookupText(106642)
                        ImpositionHelper.DocSubject = Resources2.StringTable.LookupText(114088)
                        ImpositionHelper.DocKeywords = Resources2.StringTable.LookupText(114284)
                        ImpositionHelper.TileRotation = 0
                End Select
            End If
            If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(17202) Then
                Select Case FoldingSchemeParts(0)
                    Case Resources2.StringTable.LookupText(106598)
                        ImpositionHelper.DocSubject = Resources2.StringTable.LookupText(114088)
                        ImpositionHelper.DocKeywords = Resources2.StringTable.LookupText(114382)
                        ImpositionHelper.TileRotation = 90
                    Case Resources2.StringTable.LookupText(106642)
                        ImpositionHelper.DocSubject = Resources2.StringTable.LookupText(114088)
                        ImpositionHelper.DocKeywords = Resources2.StringTable.LookupText(114480)
                        ImpositionHelper.TileRotation = 90
                End Select
            End If
        End If

        ' Replaces the whole palette with alternating pairs: Gold for 1–2, 5–6, 9–10 and 13–14,
        ' and Goldenrod for 3–4, 7–8, 11–12 and 15–16. As the last text block, it wins over the
        ' StronyPowielone block when buttons from both are checked and the scheme matches.
        If Form_Glowna.ButtonItem_KartyPowielone.Checked = True Or Form_Glowna.ButtonItem_KartyPowieloneK.Checked = True Or Form_Glowna.ButtonItem_SzytoKlejonaCyfra.Checked = True Then
            PaletteColors(1) = Color.Gold
            PaletteColors(2) = Color.Gold
            PaletteColors(3) = Color.Goldenrod
            PaletteColors(4) = Color.Goldenrod
            PaletteColors(5) = Color.Gold
            PaletteColors(6) = Color.Gold
            PaletteColors(7) = Color.Goldenrod
            PaletteColors(8) = Color.Goldenrod
            PaletteColors(9) = Color.Gold
            PaletteColors(10) = Color.Gold
            PaletteColors(11) = Color.Goldenrod
            PaletteColors(12) = Color.Goldenrod
            PaletteColors(13) = Color.Gold
            PaletteColors(14) = Color.Gold
            PaletteColors(15) = Color.Goldenrod
            PaletteColors(16) = Color.Goldenrod
            ' This mode handles three schemes here, including key 106686, which the
            ' StronyPowielone block does not handle.
            If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(28476) Then
                Select Case FoldingSchemeParts(0)
                    Case Resources2.StringTable.LookupText(106598)
                        ImpositionHelper.DocSubject = Resources2.StringTable.LookupText(114578)
                        ImpositionHelper.DocKeywords = Resources2.StringTable.LookupText(112774)
                        ImpositionHelper.TileRotation = 0
                    Case Resources2.StringTable.LookupText(106642)
                        ImpositionHelper.DocSubject = Resources2.StringTable.LookupText(114676)
                        ImpositionHelper.DocKeywords = Resources2.StringTable.LookupText(112284)
                        ImpositionHelper.TileRotation = 0
                    Case Resources2.StringTable.LookupText(106686)
                        ImpositionHelper.DocSubject = Resources2.StringTable.LookupText(114774)
                        ImpositionHelper.DocKeywords = Resources2.StringTable.LookupText(114284)
                        ImpositionHelper.TileRotation = 0
                End Select
            End If
            If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(17202) Then
                Select Case FoldingSchemeParts(0)
                    Case Resources2.StringTable.LookupText(106598)
                        ImpositionHelper.DocSubject = Resources2.StringTable.LookupText(114578)
                        ImpositionHelper.DocKeywords = Resources2.StringTable.LookupText(113598)
                        ImpositionHelper.TileRotation = 90
                    Case Resources2.StringTable.LookupText(106642)
                        ImpositionHelper.DocSubject = Resources2.StringTable.LookupText(114676)
                        ImpositionHelper.DocKeywords = Resources2.StringTable.LookupText(114872)
                        ImpositionHelper.TileRotation = 90
                    Case Resources2.StringTable.LookupText(106686)
                        ImpositionHelper.DocSubject = Resources2.StringTable.LookupText(114970)
                        ImpositionHelper.DocKeywords = Resources2.StringTable.LookupText(114480)
                        ' Unlike the other cases of this mode, this one sets 0. The mode line near
                        ' the end still sets 90 for this mode, so scheme 106686 ends with
                        ' TileRotation 90.
                        ImpositionHelper.TileRotation = 0
                End Select
            End If

        End If
        ' The grid is fixed at 4 rows by 2 columns, which is 8 cells, on every path through the
        ' method, whatever the mode, scheme or buttons.
        RowCount = 4
        ColumnCount = 2


        ' These lines overwrite every TileRotation set above. For the two modes the
        ' result depends only on the mode and on the scheme tested below. In any other mode
        ' this method leaves TileRotation unchanged.
        If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(28476) Then ImpositionHelper.TileRotation = 0
        ' Worked case: mode 17202 with scheme 106686 reaches this line with TileRotation 0 from
        ' the buttons block and leaves with 90. Mode 28476 leaves the previous line at 0 unless
        ' the next line raises it.
        If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(17202) Then ImpositionHelper.TileRotation = 90

        ' This must follow the first mode's line so that this mode and scheme end at 90 instead of 0.
        ' Because And does not short-circuit, FoldingSchemeParts(0) is read even in the other mode.
        If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(28476) And FoldingSchemeParts(0) = Resources2.StringTable.LookupText(113466) Then ImpositionHelper.TileRotation = 90
    End Sub

End Module
End Namespace
