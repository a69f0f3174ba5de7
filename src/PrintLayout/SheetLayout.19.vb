' Builds per-position lookup tables for a sheet signature and sets layout flags that live in other
' modules. BuildLayoutTables sizes its tables from SignatureSize and runs one configuration
' routine chosen by that size. It then resizes the sample grids from RowCount and ColumnCount and
' fills colour indexes, group codes, labels and row colours from two fixed-width strings on
' ImpositionHelper. AdjustSpacing can widen ImpositionHelper.LeftGutterMm for twelve-position
' signatures. ApplyBindingOptions sets the IsTrial and IsExpired flags on SettingsFileWriter from
' the open mode, mode name, signature size and menu selections. All three read and write shared
' module and form state rather than taking parameters or returning values.
Imports Imposition
Imports SettingsExport
Namespace PrintLayout
Partial Module SheetLayout

    ''' <summary>
    ''' Single-element array; only SheetModes(0) is read here, by AdjustSpacing.
    ''' </summary>
    Public SheetModes(0) As String

    ''' <summary>
    ''' Seventeen colours with indexes 0 to 16; BuildLayoutTables uses each parsed colour index
    ''' directly as an index here, so those indexes must fall in that range.
    ''' </summary>
    Public PaletteColors(16) As System.Drawing.Color


    Public Sub BuildLayoutTables()
        ' ReDim without Preserve discards old contents; the three tables get SignatureSize + 1
        ' slots, and the loop below never fills slot 0.
        ReDim ColorIndexes(SignatureSize)
        ReDim GroupTotals(SignatureSize)
        ReDim LabelTexts(SignatureSize)
        ' At most one routine runs, when SignatureSize matches one of the five mode constants; any
        ' other size skips configuration entirely.
        Select Case SignatureSize
            Case CInt(M_POJ)
                ApplyHighlightState()
            Case CInt(M_POD)
                ApplyThemeColors()
            Case CInt(M_OSI)
                ApplyBindingSettings()
            Case CInt(M_OSR)
                ApplyLayoutSettings()
            Case CInt(M_KOL)
                ConfigureLayout()
        End Select
        ' These grids are sized after the Select, so they use whatever RowCount and ColumnCount
        ' hold once the chosen routine has run; the last dimension has three slots, 0 to 2, and
        ' earlier contents are cleared.
        ReDim FrontSamples(RowCount, ColumnCount, 2)
        ReDim BackSamples(RowCount, ColumnCount, 2)
        ReDim LeftSamples(RowCount, ColumnCount, 2)
        ReDim BottomMargins(RowCount, ColumnCount, 2)
        Dim I As Integer
        For I = 1 To SignatureSize
            ' Mid(s, 3I - 2, 2) reads two-character fields at a stride of three, leaving one
            ' separator character between fields: for I = 3 it reads characters 7 and 8. Val gives
            ' 0 for text without a leading number or for a string too short to reach the field.
            ColorIndexes(I) = Val(Mid(ImpositionHelper.DocSubject, I + (I - 1) * 2, 2))
            GroupTotals(I) = Val(Mid(ImpositionHelper.DocKeywords, I + (I - 1) * 2, 2))
            Dim Separacja As String = ""
            ' Only the four codes 0, 18, 91 and 27 pick an ink suffix; any other code leaves the
            ' label with just its number.
            If GroupTotals(I) = 0 Then Separacja = Ink0
            If GroupTotals(I) = 18 Then Separacja = Ink1
            If GroupTotals(I) = 91 Then Separacja = Ink2
            If GroupTotals(I) = 27 Then Separacja = Ink3
            ' Example: colour index 5 with group code 18 gives "5" followed by Ink1.
            LabelTexts(I) = ColorIndexes(I) & Separacja
            ' RowColors is not resized here, so it must already hold at least SignatureSize + 1
            ' entries.
            RowColors(I) = PaletteColors(ColorIndexes(I))
        Next
    End Sub

    ''' <summary>
    ''' Adds the options form's spacing value to the left gutter only when SignatureSize is 12,
    ''' SheetModes(0) is M_POD or M_OSI, and none of the four listed menu items is checked; every
    ''' other path leaves the gutter unchanged. Each qualifying call adds again, so calling it twice
    ''' adds the value twice.
    ''' </summary>
    Public Sub AdjustSpacing()
        If SignatureSize = 12 Then
            If SheetModes(0) = M_POD Or SheetModes(0) = M_OSI Then

                ' Or evaluates every operand; any one checked item is enough to skip the increase.
                If Form_Glowna.ButtonItem_KartyPowielone.Checked Or Form_Glowna.ButtonItem_StronyPowielone.Checked Or Form_Glowna.ButtonItem_KlejonaANA.Checked Or Form_Glowna.ButtonItem_ZeszytowaANA.Checked Then

                    ImpositionHelper.LeftGutterMm = ImpositionHelper.LeftGutterMm
                Else : ImpositionHelper.LeftGutterMm += Form_Opcje.NUD_Odstep12.Value
                End If
            Else : ImpositionHelper.LeftGutterMm = ImpositionHelper.LeftGutterMm
            End If

        End If

    End Sub

    ''' <summary>
    ''' Combinations that no branch below covers, such as a signature size outside 2, 4, 8, 12 and
    ''' 16, leave both flags with their previous values, apart from the final reset.
    ''' </summary>
    Public Sub ApplyBindingOptions()
        ' Only this open mode uses the mode-name and size table; any other mode derives the flags
        ' from usage parity below.
        If SettingsFileWriter.CurrentOpenMode = "przednim" Then
            ' A mode name other than PRAWA or LEWA sets neither flag here.
            Select Case ImpositionHelper.ModeName
                Case "PRAWA"

                    Select Case SignatureSize
                        Case 2
                            SettingsFileWriter.IsExpired = False
                            SettingsFileWriter.IsTrial = False
                        ' The If lines run in order with no Else, so when several items are
                        ' checked the last checked one in the list decides IsTrial; when none is
                        ' checked, IsTrial keeps its previous value.
                        Case 4
                            SettingsFileWriter.IsExpired = False
                            If Form_Glowna.ButtonItem_KlejonaAOA.Checked Then SettingsFileWriter.IsTrial = True
                            If Form_Glowna.ButtonItem_ZeszytowaAWA.Checked Then SettingsFileWriter.IsTrial = False
                            If Form_Glowna.ButtonItem_SzytoKlejona.Checked Then SettingsFileWriter.IsTrial = False
                            If Form_Glowna.ButtonItem_KlejonaANA.Checked Then SettingsFileWriter.IsTrial = True
                            If Form_Glowna.ButtonItem_StronyPowielone.Checked Then SettingsFileWriter.IsTrial = True
                            If Form_Glowna.ButtonItem_ZeszytowaANA.Checked Then SettingsFileWriter.IsTrial = False
                            If Form_Glowna.ButtonItem_KartyPowielone.Checked Then SettingsFileWriter.IsTrial = False
                        ' Here IsTrial is fixed and IsExpired follows the menu items, the reverse
                        ' of size 4.
                        Case 8
                            SettingsFileWriter.IsTrial = True
                            If Form_Glowna.ButtonItem_KlejonaAOA.Checked Then SettingsFileWriter.IsExpired = True
                            If Form_Glowna.ButtonItem_ZeszytowaAWA.Checked Then SettingsFileWriter.IsExpired = False
                            If Form_Glowna.ButtonItem_SzytoKlejona.Checked Then SettingsFileWriter.IsExpired = False
                            If Form_Glowna.ButtonItem_KlejonaANA.Checked Then SettingsFileWriter.IsExpired = True
                            If Form_Glowna.ButtonItem_StronyPowielone.Checked Then SettingsFileWriter.IsExpired = True
                            If Form_Glowna.ButtonItem_ZeszytowaANA.Checked Then SettingsFileWriter.IsExpired = False
                            If Form_Glowna.ButtonItem_KartyPowielone.Checked Then SettingsFileWriter.IsExpired = False
                        Case 12
                            SettingsFileWriter.IsTrial = False
                            If Form_Glowna.ButtonItem_KlejonaAOA.Checked Then SettingsFileWriter.IsExpired = True
                            If Form_Glowna.ButtonItem_ZeszytowaAWA.Checked Then SettingsFileWriter.IsExpired = False
                            If Form_Glowna.ButtonItem_SzytoKlejona.Checked Then SettingsFileWriter.IsExpired = False
                            If Form_Glowna.ButtonItem_KlejonaANA.Checked Then SettingsFileWriter.IsExpired = True
                            If Form_Glowna.ButtonItem_StronyPowielone.Checked Then SettingsFileWriter.IsExpired = True
                            If Form_Glowna.ButtonItem_ZeszytowaANA.Checked Then SettingsFileWriter.IsExpired = False
                            If Form_Glowna.ButtonItem_KartyPowielone.Checked Then SettingsFileWriter.IsExpired = False
                        Case 16
                            SettingsFileWriter.IsExpired = True
                            SettingsFileWriter.IsTrial = True
                    End Select


                ' LEWA matches PRAWA for sizes 2, 4 and 12; it differs at 8, where IsExpired is
                ' fixed and IsTrial follows the menu, and at 16, where only IsTrial is fixed and
                ' IsExpired follows the menu.
                Case "LEWA"


                    Select Case SignatureSize
                        Case 2
                            SettingsFileWriter.IsExpired = False
                            SettingsFileWriter.IsTrial = False
                        Case 4
                            SettingsFileWriter.IsExpired = False
                            If Form_Glowna.ButtonItem_KlejonaAOA.Checked Then SettingsFileWriter.IsTrial = True
                            If Form_Glowna.ButtonItem_ZeszytowaAWA.Checked Then SettingsFileWriter.IsTrial = False
                            If Form_Glowna.ButtonItem_SzytoKlejona.Checked Then SettingsFileWriter.IsTrial = False
                            If Form_Glowna.ButtonItem_KlejonaANA.Checked Then SettingsFileWriter.IsTrial = True
                            If Form_Glowna.ButtonItem_StronyPowielone.Checked Then SettingsFileWriter.IsTrial = True
                            If Form_Glowna.ButtonItem_ZeszytowaANA.Checked Then SettingsFileWriter.IsTrial = False
                            If Form_Glowna.ButtonItem_KartyPowielone.Checked Then SettingsFileWriter.IsTrial = False
                        Case 8
                            SettingsFileWriter.IsExpired = True
                            If Form_Glowna.ButtonItem_KlejonaAOA.Checked Then SettingsFileWriter.IsTrial = True
                            If Form_Glowna.ButtonItem_ZeszytowaAWA.Checked Then SettingsFileWriter.IsTrial = False
                            If Form_Glowna.ButtonItem_SzytoKlejona.Checked Then SettingsFileWriter.IsTrial = False
                            If Form_Glowna.ButtonItem_KlejonaANA.Checked Then SettingsFileWriter.IsTrial = True
                            If Form_Glowna.ButtonItem_StronyPowielone.Checked Then SettingsFileWriter.IsTrial = True
                            If Form_Glowna.ButtonItem_ZeszytowaANA.Checked Then SettingsFileWriter.IsTrial = False
                            If Form_Glowna.ButtonItem_KartyPowielone.Checked Then SettingsFileWriter.IsTrial = False
                        Case 12
                            SettingsFileWriter.IsTrial = False
                            If Form_Glowna.ButtonItem_KlejonaAOA.Checked Then SettingsFileWriter.IsExpired = True
                            If Form_Glowna.ButtonItem_ZeszytowaAWA.Checked Then SettingsFileWriter.IsExpired = False
                            If Form_Glowna.ButtonItem_SzytoKlejona.Checked Then SettingsFileWriter.IsExpired = False
                            If Form_Glowna.ButtonItem_KlejonaANA.Checked Then SettingsFileWriter.IsExpired = True
                            If Form_Glowna.ButtonItem_StronyPowielone.Checked Then SettingsFileWriter.IsExpired = True
                            If Form_Glowna.ButtonItem_ZeszytowaANA.Checked Then SettingsFileWriter.IsExpired = False
                            If Form_Glowna.ButtonItem_KartyPowielone.Checked Then SettingsFileWriter.IsExpired = False
                        Case 16
                            SettingsFileWriter.IsTrial = True
                            If Form_Glowna.ButtonItem_KlejonaAOA.Checked Then SettingsFileWriter.IsExpired = True
                            If Form_Glowna.ButtonItem_ZeszytowaAWA.Checked Then SettingsFileWriter.IsExpired = False
                            If Form_Glowna.ButtonItem_SzytoKlejona.Checked Then SettingsFileWriter.IsExpired = False
                            If Form_Glowna.ButtonItem_KlejonaANA.Checked Then SettingsFileWriter.IsExpired = True
                            If Form_Glowna.ButtonItem_StronyPowielone.Checked Then SettingsFileWriter.IsExpired = True
                            If Form_Glowna.ButtonItem_ZeszytowaANA.Checked Then SettingsFileWriter.IsExpired = False
                            If Form_Glowna.ButtonItem_KartyPowielone.Checked Then SettingsFileWriter.IsExpired = False
                    End Select
            End Select
        Else

            ' An even count sets its flag: UsageRows 4 gives IsTrial True, UsageColumns 3 gives
            ' IsExpired False.
            If ImpositionHelper.UsageRows Mod 2 = 0 Then SettingsFileWriter.IsTrial = True Else SettingsFileWriter.IsTrial = False
            If ImpositionHelper.UsageColumns Mod 2 = 0 Then SettingsFileWriter.IsExpired = True Else SettingsFileWriter.IsExpired = False
        End If
        ' Runs last, so when sb_WYCINKA.Value is false both flags end False whatever was set
        ' above.
        If Not Znaczniki_Wycinka.sb_WYCINKA.Value Then
            SettingsFileWriter.IsTrial = False
            SettingsFileWriter.IsExpired = False
        End If

    End Sub

End Module
End Namespace
