' Picks the label palette for indices 1 to 12 and the ImpositionHelper subject and keyword strings
' from the chosen folding scheme, FoldingSchemeParts(0), and from the checked state of several
' Form_Glowna buttons. It then fixes a three-row, two-column grid with 90-degree tile rotation. A
' default palette is written first. The scheme branch may reorder it. Any of three copy buttons
' replaces it last. Results go only into PaletteColors, ImpositionHelper, RowCount and
' ColumnCount, so callers read those after the call.
Imports Imposition

Namespace PrintLayout
Partial Module SheetLayout

    Public LabelColors() As Color

    ''' <summary>
    ''' No longer read: ApplyLayoutSettings tests the chosen scheme, FoldingSchemeParts(0).
    ''' </summary>
    Public JobSettings(0) As String

    ''' <summary>
    ''' Sets label colours 1 to 12 and the two naming strings. Steps run in order and later ones
    ''' win, so the duplicated-copies checks at the end override the job-kind choice. LabelColors
    ''' must already hold index 12, and FoldingSchemeParts index 0, or this throws.
    ''' </summary>
    Sub ApplyLayoutSettings()
        'kolory etykiet

        PaletteColors(1) = Color.Gold
        ' Default palette: six colours, each filling two neighbouring indices. Slots 1 and 2 share
        ' Gold, 3 and 4 share SkyBlue, and so on up to 11 and 12, which share Goldenrod. Index 0
        ' is never written. Branches that change only the names depend on this palette already
        ' being in place.
        PaletteColors(2) = Color.Gold
        PaletteColors(3) = Color.SkyBlue
        PaletteColors(4) = Color.SkyBlue
        PaletteColors(5) = Color.YellowGreen
        PaletteColors(6) = Color.YellowGreen
        PaletteColors(7) = Color.OliveDrab
        PaletteColors(8) = Color.OliveDrab
        PaletteColors(9) = Color.SteelBlue
        PaletteColors(10) = Color.SteelBlue
        PaletteColors(11) = Color.Goldenrod
        PaletteColors(12) = Color.Goldenrod

        ' The Case expressions are looked up and compared in order, and the first text equal to
        ' FoldingSchemeParts(0) wins. A scheme that matches none of them falls to Case Else.
        Select Case FoldingSchemeParts(0)

            ' The first four schemes set only the two names and keep the default palette.
            Case Resources2.StringTable.LookupText(107630) '-----------------------------------------------------------------------------

                ImpositionHelper.DocSubject = "arkusz"
                ImpositionHelper.DocKeywords = "arkusza"

            Case Resources2.StringTable.LookupText(107706) '-----------------------------------------------------------------------------

                ImpositionHelper.DocSubject = "karta"
                ImpositionHelper.DocKeywords = "karty"

            Case Resources2.StringTable.LookupText(107782)

                ImpositionHelper.DocSubject = "składka"
                ImpositionHelper.DocKeywords = "arkusza"

            Case Resources2.StringTable.LookupText(107858) '--------------------------------------------------------------------------------

                ImpositionHelper.DocSubject = "paczka"
                ImpositionHelper.DocKeywords = "karty"

            Case Resources2.StringTable.LookupText(107014) '------------------------------------------------------------------------------

                ' If neither button is checked, the palette stays at the default and DocSubject
                ' keeps whatever value it held before this call. DocKeywords is set after both
                ' checks either way.
                If Form_Glowna.ButtonItem_KlejonaAOA.Checked Then
                    'jeśli klejony arkusz

                    PaletteColors(1) = Color.Gold
                    PaletteColors(2) = Color.Gold
                    ' The glued order is Gold, Goldenrod, SkyBlue, SteelBlue, YellowGreen,
                    ' OliveDrab, two slots each, so slot 3 becomes Goldenrod instead of SkyBlue.
                    PaletteColors(3) = Color.Goldenrod
                    PaletteColors(4) = Color.Goldenrod
                    PaletteColors(5) = Color.SkyBlue
                    PaletteColors(6) = Color.SkyBlue
                    PaletteColors(7) = Color.SteelBlue
                    PaletteColors(8) = Color.SteelBlue
                    PaletteColors(9) = Color.YellowGreen
                    PaletteColors(10) = Color.YellowGreen
                    PaletteColors(11) = Color.OliveDrab
                    PaletteColors(12) = Color.OliveDrab


                    ImpositionHelper.DocSubject = "okładka"

                End If

                ' This check does not depend on the previous one, since it is not an Else branch.
                ' When both buttons are checked, this block runs second and its values win.
                If Form_Glowna.ButtonItem_ZeszytowaAWA.Checked Then
                    'jeśli szyta

                    PaletteColors(1) = Color.Gold
                    ' Writes the same values as the default palette, which undoes the glued order
                    ' if that block also ran.
                    PaletteColors(2) = Color.Gold
                    PaletteColors(3) = Color.SkyBlue
                    PaletteColors(4) = Color.SkyBlue
                    PaletteColors(5) = Color.YellowGreen
                    PaletteColors(6) = Color.YellowGreen
                    PaletteColors(7) = Color.OliveDrab
                    PaletteColors(8) = Color.OliveDrab
                    PaletteColors(9) = Color.SteelBlue
                    PaletteColors(10) = Color.SteelBlue
                    PaletteColors(11) = Color.Goldenrod
                    PaletteColors(12) = Color.Goldenrod


                    ImpositionHelper.DocSubject = "okładka"

                End If

                'wspólne czynności

                ImpositionHelper.DocKeywords = "okładki"

            ' Same two-check structure as the previous case, with its own subject and keyword
            ' strings.
            Case Resources2.StringTable.LookupText(107120) '-----------------------------------------------------------------------------

                If Form_Glowna.ButtonItem_KlejonaAOA.Checked Then
                    'jeśli klejony arkusz

                    PaletteColors(1) = Color.Gold
                    PaletteColors(2) = Color.Gold
                    PaletteColors(3) = Color.Goldenrod
                    PaletteColors(4) = Color.Goldenrod
                    PaletteColors(5) = Color.SkyBlue
                    PaletteColors(6) = Color.SkyBlue
                    PaletteColors(7) = Color.SteelBlue
                    PaletteColors(8) = Color.SteelBlue
                    PaletteColors(9) = Color.YellowGreen
                    PaletteColors(10) = Color.YellowGreen
                    PaletteColors(11) = Color.OliveDrab
                    PaletteColors(12) = Color.OliveDrab


                    ImpositionHelper.DocSubject = "składka"

                End If

                If Form_Glowna.ButtonItem_ZeszytowaAWA.Checked Then
                    'jeśli szyta

                    PaletteColors(1) = Color.Gold
                    PaletteColors(2) = Color.Gold
                    PaletteColors(3) = Color.SkyBlue
                    PaletteColors(4) = Color.SkyBlue
                    PaletteColors(5) = Color.YellowGreen
                    PaletteColors(6) = Color.YellowGreen
                    PaletteColors(7) = Color.OliveDrab
                    PaletteColors(8) = Color.OliveDrab
                    PaletteColors(9) = Color.SteelBlue
                    PaletteColors(10) = Color.SteelBlue
                    PaletteColors(11) = Color.Goldenrod
                    PaletteColors(12) = Color.Goldenrod


                    ImpositionHelper.DocSubject = "składka"

                End If

                'wspólne czynności

                ImpositionHelper.DocKeywords = "składki"

            ' Nothing is assigned here, so DocSubject and DocKeywords are not cleared and keep
            ' values from any earlier call, and the palette stays at the default.
            Case Else '-----------------------------------------------------------------------------------


        End Select

        ' Runs after the job-kind choice and overrides only the names, and only for the first two
        ' schemes.
        If Form_Glowna.ButtonItem_StronyPowielone.Checked Then
            ' A scheme matching neither case leaves the names from the job-kind step unchanged.
            Select Case FoldingSchemeParts(0)

                Case Resources2.StringTable.LookupText(106598) '---------------------------------------------------------------------------

                    ImpositionHelper.DocSubject = "numerowanie ciągle"
                    ImpositionHelper.DocKeywords = "numerowania ciągłe"

                Case Resources2.StringTable.LookupText(106642)

                    ImpositionHelper.DocSubject = "numerowanie ciągle"
                    ImpositionHelper.DocKeywords = "okładki"

            End Select
        End If

        ' Or evaluates all three Checked properties. If any one is checked, the whole palette and
        ' both names are replaced, overriding the job-kind step and the duplicated-pages names
        ' above.
        If Form_Glowna.ButtonItem_KartyPowielone.Checked Or
           Form_Glowna.ButtonItem_KartyPowieloneK.Checked Or
           Form_Glowna.ButtonItem_SzytoKlejonaCyfra.Checked Then


            ' Gold and Goldenrod alternate in blocks of two that repeat every four indices. For
            ' example, slot 10 is Gold because it lies in the block 9 to 10, and slot 11 is
            ' Goldenrod.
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

            ImpositionHelper.DocSubject = "pozycja ciągle"
            ImpositionHelper.DocKeywords = "okładki"

        End If

        '------------------------------------------------------------------------------------------

        RowCount = 3
        ' The grid size and the rotation below are set on every call, whatever scheme or buttons
        ' were chosen.
        ColumnCount = 2

        ImpositionHelper.TileRotation = 90
    End Sub


End Module
End Namespace
