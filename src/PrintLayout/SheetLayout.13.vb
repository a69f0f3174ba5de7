' Picks the template name, keyword tag, tile rotation and eight-entry colour palette for a sheet
' layout from the current imposition mode, the first folding-scheme part and the binding and
' duplication items ticked on Form_Glowna. Results go into shared ImpositionHelper fields and the
' module's PaletteColors, so ModeName and FoldingSchemeParts must be set before the call and the
' fields read after it. Four blocks run in a fixed order: the two mode blocks, then the
' duplicated-pages block, then the duplicated-cards block. When a later block matches, it
' overwrites what an earlier one wrote.
Imports Imposition

Namespace PrintLayout
Partial Friend Module SheetLayout
    ''' <summary>
    ''' This works only through shared fields. Types or modes that no case matches leave DocSubject,
    ''' DocKeywords and TileRotation unchanged, so their earlier values carry over into the next
    ''' layout. Every path ends with the same 2 × 2 grid.
    ''' </summary>
    Public Sub ApplyBindingSettings()
        ' The default palette is written first, in pairs: Gold, SkyBlue, SteelBlue, Goldenrod.
        ' Every later palette branch rewrites all eight entries, so this default survives only
        ' when none of those branches runs. Entry 0 is never written here.
        PaletteColors(1) = Color.Gold
        PaletteColors(2) = Color.Gold
        PaletteColors(3) = Color.SkyBlue
        PaletteColors(4) = Color.SkyBlue
        PaletteColors(5) = Color.SteelBlue
        PaletteColors(6) = Color.SteelBlue
        PaletteColors(7) = Color.Goldenrod
        PaletteColors(8) = Color.Goldenrod
        ' The two modes differ in the templates and the sheet count: 90 here, 0 in the other. Any
        ' other ModeName sets no template at all.
        If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(28476) Then
            ' Only the first part of the chosen scheme decides the template.
            Select Case FoldingSchemeParts(0)
                ' Each of these four plain cases writes all three fields from literals and leaves
                ' the palette at the default, so nothing from a previous layout survives when one
                ' of them matches.
                Case Resources2.StringTable.LookupText(106778)
                    ImpositionHelper.DocSubject = "WYZn_wzor"
                    ImpositionHelper.DocKeywords = "szyte"
                    ImpositionHelper.TileRotation = 90
                Case Resources2.StringTable.LookupText(106830)
                    ImpositionHelper.DocSubject = "Z_waloryzacja_lewa"
                    ImpositionHelper.DocKeywords = "szyte"
                    ImpositionHelper.TileRotation = 90
                Case Resources2.StringTable.LookupText(106882)
                    ImpositionHelper.DocSubject = "Z_waloryzacja_prawa"
                    ImpositionHelper.DocKeywords = "szyte"
                    ImpositionHelper.TileRotation = 90
                Case Resources2.StringTable.LookupText(106934)
                    ImpositionHelper.DocSubject = "BLaD_wzor"
                    ImpositionHelper.DocKeywords = "szyte"
                    ImpositionHelper.TileRotation = 90
                Case Resources2.StringTable.LookupText(107014)
                    ' When none of the four binding options is ticked, nothing in this case runs.
                    ' The default colours stay, and DocSubject, DocKeywords and TileRotation
                    ' keep whatever they held before this call.
                    If Form_Glowna.ButtonItem_KlejonaAOA.Checked = True Or Form_Glowna.ButtonItem_KlejonaANA.Checked = True Then
                        ' The Klejona branch reorders the pairs to Gold, Goldenrod, SkyBlue,
                        ' SteelBlue. Only the second, third and fourth pairs move relative to the
                        ' default written at the top.
                        PaletteColors(1) = Color.Gold
                        PaletteColors(2) = Color.Gold
                        PaletteColors(3) = Color.Goldenrod
                        PaletteColors(4) = Color.Goldenrod
                        PaletteColors(5) = Color.SkyBlue
                        PaletteColors(6) = Color.SkyBlue
                        PaletteColors(7) = Color.SteelBlue
                        PaletteColors(8) = Color.SteelBlue
                        ImpositionHelper.TileRotation = 90
                        ImpositionHelper.DocSubject = "KP_wzor_strona_A_a"
                        ImpositionHelper.DocKeywords = "szyte"
                    End If
                    ' This is a separate If, not an ElseIf. If a Klejona item and a Zeszytowa item
                    ' are both ticked, both branches run and this one wins, giving the _zesz
                    ' template. Its palette equals the default, so its colour writes only matter
                    ' when the Klejona branch ran just before.
                    If Form_Glowna.ButtonItem_ZeszytowaAWA.Checked = True Or Form_Glowna.ButtonItem_ZeszytowaANA.Checked = True Then
                        PaletteColors(1) = Color.Gold
                        PaletteColors(2) = Color.Gold
                        PaletteColors(3) = Color.SkyBlue
                        PaletteColors(4) = Color.SkyBlue
                        PaletteColors(5) = Color.SteelBlue
                        PaletteColors(6) = Color.SteelBlue
                        PaletteColors(7) = Color.Goldenrod
                        PaletteColors(8) = Color.Goldenrod
                        ImpositionHelper.TileRotation = 90
                        ImpositionHelper.DocSubject = "KP_wzor_strona_A_a_zesz"
                        ImpositionHelper.DocKeywords = "szyte"
                    End If
                ' This case has the same two-branch shape as the case above, but DocSubject and
                ' DocKeywords come from the string table. Both branches read the same keyword
                ' entry.
                Case Resources2.StringTable.LookupText(107120)
                    If Form_Glowna.ButtonItem_KlejonaAOA.Checked = True Or Form_Glowna.ButtonItem_KlejonaANA.Checked = True Then
                        PaletteColors(1) = Color.Gold
                        PaletteColors(2) = Color.Gold
                        PaletteColors(3) = Color.Goldenrod
                        PaletteColors(4) = Color.Goldenrod
                        PaletteColors(5) = Color.SkyBlue
                        PaletteColors(6) = Color.SkyBlue
                        PaletteColors(7) = Color.SteelBlue
                        PaletteColors(8) = Color.SteelBlue
                        ImpositionHelper.TileRotation = 90
                        ImpositionHelper.DocSubject = Resources2.StringTable.LookupText(115844)
                        ImpositionHelper.DocKeywords = Resources2.StringTable.LookupText(115894)
                    End If
                    If Form_Glowna.ButtonItem_ZeszytowaAWA.Checked = True Or Form_Glowna.ButtonItem_ZeszytowaANA.Checked = True Then
                        PaletteColors(1) = Color.Gold
                        PaletteColors(2) = Color.Gold
                        PaletteColors(3) = Color.SkyBlue
                        PaletteColors(4) = Color.SkyBlue
                        PaletteColors(5) = Color.SteelBlue
                        PaletteColors(6) = Color.SteelBlue
                        PaletteColors(7) = Color.Goldenrod
                        PaletteColors(8) = Color.Goldenrod
                        ImpositionHelper.TileRotation = 90
                        ImpositionHelper.DocSubject = Resources2.StringTable.LookupText(115944)
                        ImpositionHelper.DocKeywords = Resources2.StringTable.LookupText(115894)
                    End If
            End Select
        End If
        ' This condition is tested independently of the block above. Every case in this mode sets
        ' TileRotation to 0 rather than 90, and its case keys are different string-table entries
        ' from those in the first block.
        If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(17202) Then
            ' FoldingSchemeParts(0) is read as soon as a mode matches, so the collection must hold
            ' at least one element here and in the later blocks that index it.
            Select Case FoldingSchemeParts(0)
                Case Resources2.StringTable.LookupText(107198)
                    ImpositionHelper.DocSubject = "WYZn_wp"
                    ImpositionHelper.DocKeywords = "szyte"
                    ImpositionHelper.TileRotation = 0
                Case Resources2.StringTable.LookupText(107250)
                    ImpositionHelper.DocSubject = "Z_walory_lewa"
                    ImpositionHelper.DocKeywords = "szyte"
                    ImpositionHelper.TileRotation = 0
                Case Resources2.StringTable.LookupText(107302)
                    ImpositionHelper.DocSubject = "Z_walory_prawa"
                    ImpositionHelper.DocKeywords = "szyte"
                    ImpositionHelper.TileRotation = 0
                Case Resources2.StringTable.LookupText(107354)
                    ImpositionHelper.DocSubject = "BLaD_wp"
                    ImpositionHelper.DocKeywords = "szyte"
                    ImpositionHelper.TileRotation = 0
                ' This mirrors the first block's checkbox case: the same palette orders and the
                ' same override when both item groups are ticked, with the shorter KP_wp template
                ' names.
                Case Resources2.StringTable.LookupText(107434)
                    If Form_Glowna.ButtonItem_KlejonaAOA.Checked = True Or Form_Glowna.ButtonItem_KlejonaANA.Checked = True Then
                        PaletteColors(1) = Color.Gold
                        PaletteColors(2) = Color.Gold
                        PaletteColors(3) = Color.Goldenrod
                        PaletteColors(4) = Color.Goldenrod
                        PaletteColors(5) = Color.SkyBlue
                        PaletteColors(6) = Color.SkyBlue
                        PaletteColors(7) = Color.SteelBlue
                        PaletteColors(8) = Color.SteelBlue
                        ImpositionHelper.TileRotation = 0
                        ImpositionHelper.DocSubject = "KP_wp_A_a"
                        ImpositionHelper.DocKeywords = "szyte"
                    End If
                    If Form_Glowna.ButtonItem_ZeszytowaAWA.Checked = True Or Form_Glowna.ButtonItem_ZeszytowaANA.Checked = True Then
                        PaletteColors(1) = Color.Gold
                        PaletteColors(2) = Color.Gold
                        PaletteColors(3) = Color.SkyBlue
                        PaletteColors(4) = Color.SkyBlue
                        PaletteColors(5) = Color.SteelBlue
                        PaletteColors(6) = Color.SteelBlue
                        PaletteColors(7) = Color.Goldenrod
                        PaletteColors(8) = Color.Goldenrod
                        ImpositionHelper.TileRotation = 0
                        ImpositionHelper.DocSubject = "KP_wp_A_a_zesz"
                        ImpositionHelper.DocKeywords = "szyte"
                    End If
                Case Resources2.StringTable.LookupText(107540)
                    If Form_Glowna.ButtonItem_KlejonaAOA.Checked = True Or Form_Glowna.ButtonItem_KlejonaANA.Checked = True Then
                        PaletteColors(1) = Color.Gold
                        PaletteColors(2) = Color.Gold
                        PaletteColors(3) = Color.Goldenrod
                        PaletteColors(4) = Color.Goldenrod
                        PaletteColors(5) = Color.SkyBlue
                        PaletteColors(6) = Color.SkyBlue
                        PaletteColors(7) = Color.SteelBlue
                        PaletteColors(8) = Color.SteelBlue
                        ImpositionHelper.TileRotation = 0
                        ImpositionHelper.DocSubject = Resources2.StringTable.LookupText(116604)
                        ' Here both branches use the literal tag szyte_prawa, whereas the matching
                        ' case in the first block reads its tag from the string table.
                        ImpositionHelper.DocKeywords = "szyte_prawa"
                    End If
                    If Form_Glowna.ButtonItem_ZeszytowaAWA.Checked = True Or Form_Glowna.ButtonItem_ZeszytowaANA.Checked = True Then
                        PaletteColors(1) = Color.Gold
                        PaletteColors(2) = Color.Gold
                        PaletteColors(3) = Color.SkyBlue
                        PaletteColors(4) = Color.SkyBlue
                        PaletteColors(5) = Color.SteelBlue
                        PaletteColors(6) = Color.SteelBlue
                        PaletteColors(7) = Color.Goldenrod
                        PaletteColors(8) = Color.Goldenrod
                        ImpositionHelper.TileRotation = 0
                        ImpositionHelper.DocSubject = Resources2.StringTable.LookupText(116704)
                        ImpositionHelper.DocKeywords = "szyte_prawa"
                    End If
            End Select
        End If
        ' This block runs after both mode blocks. When the item is ticked and a case matches, its
        ' three fields replace whatever a mode block set, while the palette stays as the mode
        ' blocks left it. Every case uses the subject stron_l and differs only in the keyword tag.
        If Form_Glowna.ButtonItem_StronyPowielone.Checked = True Then
            If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(28476) Then
                Select Case FoldingSchemeParts(0)
                    Case Resources2.StringTable.LookupText(106598)
                        ImpositionHelper.DocSubject = "stron_l"
                        ImpositionHelper.DocKeywords = "szyte"
                        ImpositionHelper.TileRotation = 90
                    Case Resources2.StringTable.LookupText(106642)
                        ImpositionHelper.DocSubject = "stron_l"
                        ImpositionHelper.DocKeywords = "Podziurkowana_strona"
                        ImpositionHelper.TileRotation = 90
                    Case Resources2.StringTable.LookupText(106686)
                        ImpositionHelper.DocSubject = "stron_l"
                        ImpositionHelper.DocKeywords = "szyte_lewa"
                        ImpositionHelper.TileRotation = 90
                    Case Resources2.StringTable.LookupText(106730)
                        ImpositionHelper.DocSubject = "stron_l"
                        ImpositionHelper.DocKeywords = "szyte"
                        ImpositionHelper.TileRotation = 90
                End Select
            End If
            ' In this mode only two of the four scheme keys are handled. For example, with
            ' ModeName equal to entry 17202, the scheme part equal to entry 106642 and the item
            ' ticked, the fields end as stron_l, szyte_prawa and 0, unless the card block below
            ' also matches.
            If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(17202) Then
                Select Case FoldingSchemeParts(0)
                    Case Resources2.StringTable.LookupText(106598)
                        ImpositionHelper.DocSubject = "stron_l"
                        ImpositionHelper.DocKeywords = "Podziurkowana_strona"
                        ImpositionHelper.TileRotation = 0
                    Case Resources2.StringTable.LookupText(106642)
                        ImpositionHelper.DocSubject = "stron_l"
                        ImpositionHelper.DocKeywords = "szyte_prawa"
                        ImpositionHelper.TileRotation = 0
                End Select
            End If
        End If
        ' This is the last block, so it overrides every earlier choice. Its palette is written as
        ' soon as any of the three items is ticked, before the scheme is checked. An unmatched
        ' scheme therefore still changes the colours, while the text fields and rotation keep
        ' their earlier values.
        If Form_Glowna.ButtonItem_KartyPowielone.Checked = True Or Form_Glowna.ButtonItem_KartyPowieloneK.Checked = True Or _
            Form_Glowna.ButtonItem_SzytoKlejonaCyfra.Checked = True Then
            ' Only Gold and Goldenrod are used, and entries 5 to 8 repeat entries 1 to 4.
            PaletteColors(1) = Color.Gold
            PaletteColors(2) = Color.Gold
            PaletteColors(3) = Color.Goldenrod
            PaletteColors(4) = Color.Goldenrod
            PaletteColors(5) = Color.Gold
            PaletteColors(6) = Color.Gold
            PaletteColors(7) = Color.Goldenrod
            PaletteColors(8) = Color.Goldenrod
            ' Every case sets the subject K_Powielone and picks the tag and rotation by mode: 90
            ' for entry 28476 and 0 for entry 17202. If ModeName matches neither entry, a matching
            ' case writes nothing.
            Select Case FoldingSchemeParts(0)
                Case Resources2.StringTable.LookupText(106598)
                    ' This is the same check as the mode blocks above, repeated inside each case.
                    ' The scheme decides the case first and the mode decides the values, which is
                    ' the reverse of the nesting used earlier.
                    If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(28476) Then
                        ImpositionHelper.DocSubject = "K_Powielone"
                        ImpositionHelper.DocKeywords = "szyte"
                        ImpositionHelper.TileRotation = 90
                    End If
                    If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(17202) Then
                        ImpositionHelper.DocSubject = "K_Powielone"
                        ImpositionHelper.DocKeywords = "szyte_lewa"
                        ImpositionHelper.TileRotation = 0
                    End If
                Case Resources2.StringTable.LookupText(106642)
                    If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(28476) Then
                        ImpositionHelper.DocSubject = "K_Powielone"
                        ImpositionHelper.DocKeywords = "szyte"
                        ImpositionHelper.TileRotation = 90
                    End If
                    If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(17202) Then
                        ImpositionHelper.DocSubject = "K_Powielone"
                        ImpositionHelper.DocKeywords = "szyte_prawa"
                        ImpositionHelper.TileRotation = 0
                    End If
                Case Resources2.StringTable.LookupText(106686)
                    If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(28476) Then
                        ImpositionHelper.DocSubject = "K_Powielone"
                        ImpositionHelper.DocKeywords = "szyte"
                        ImpositionHelper.TileRotation = 90
                    End If
                    ' For this scheme key the second mode uses the plain szyte tag, unlike the two
                    ' cases above, where that mode uses the left or right variant.
                    If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(17202) Then
                        ImpositionHelper.DocSubject = "K_Powielone"
                        ImpositionHelper.DocKeywords = "szyte"
                        ImpositionHelper.TileRotation = 0
                    End If
            End Select
        End If
        ' The grid is assigned unconditionally after all template choices, so no item or mode
        ' above changes its size.
        RowCount = 2 : ColumnCount = 2
    End Sub
End Module
End Namespace
