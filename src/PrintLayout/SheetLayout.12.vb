' Sets the sheet's print parameters. It first fills four palette entries with gold shades. It then
' picks a tile rotation and a document subject and keyword pair from the helper's mode name and
' the first folding-scheme part, and finally fixes the grid at two rows by one column. The helper,
' imported under an alias, supplies the mode name and stores the values written, so later layout
' code reads them there.
Imports WykonawcaWydruku = Imposition.ImpositionHelper

Namespace PrintLayout
Partial Module SheetLayout
    ''' <summary>
    ''' Declared without bounds, so it holds Nothing until some code assigns an array to it.
    ''' </summary>
    Public ThemeColors() As Color
    ''' <summary>
    ''' Declared with upper bound 0, so it starts as a one-element array whose only element is
    ''' Nothing.
    ''' </summary>
    Public SheetFormats(0) As String
    ''' <summary>
    ''' Writes ThemeColors entries 1 to 4 and leaves entry 0 as it is, so the array needs at least
    ''' five elements and FoldingSchemeParts at least one. Only FoldingSchemeParts(0) is checked.
    ''' </summary>
    Public Sub ApplyThemeColors()
        ' Entries 1 and 2 get Gold and entries 3 and 4 get Goldenrod; any entry above 4 is left
        ' untouched.
        PaletteColors(1) = Color.Gold
        PaletteColors(2) = Color.Gold
        PaletteColors(3) = Color.Goldenrod
        PaletteColors(4) = Color.Goldenrod
        ' If the format matches no case, TileRotation, DocSubject and DocKeywords keep their
        ' previous values instead of being reset.
        If WykonawcaWydruku.ModeName = Resources2.StringTable.LookupText(28476) Then
            ' In this mode only the two cases shared with the other mode are handled, and both
            ' keep rotation at 0 with matching subject and keywords.
            Select Case FoldingSchemeParts(0)
                Case Resources2.StringTable.LookupText(106522)
                    WykonawcaWydruku.TileRotation = 0
                    WykonawcaWydruku.DocSubject = "aP6kyaRlXYK"
                    WykonawcaWydruku.DocKeywords = "aP6kyaRlXYK"
                Case Resources2.StringTable.LookupText(106558)
                    WykonawcaWydruku.TileRotation = 0
                    WykonawcaWydruku.DocSubject = "aP6kya9U9VP"
                    WykonawcaWydruku.DocKeywords = "aP6kya9U9VP"
            End Select
        End If
        ' This mode adds two more cases that rotate tiles by 90 degrees, and in those cases
        ' DocKeywords differs from DocSubject.
        If WykonawcaWydruku.ModeName = Resources2.StringTable.LookupText(17202) Then
            Select Case FoldingSchemeParts(0)
                Case Resources2.StringTable.LookupText(106522)
                    WykonawcaWydruku.TileRotation = 0
                    WykonawcaWydruku.DocSubject = "aP6kyaRlXYK"
                    WykonawcaWydruku.DocKeywords = "aP6kyaRlXYK"
                Case Resources2.StringTable.LookupText(106558)
                    WykonawcaWydruku.TileRotation = 0
                    WykonawcaWydruku.DocSubject = "aP6kya9U9VP"
                    WykonawcaWydruku.DocKeywords = "aP6kya9U9VP"
                ' For example, a part matching this text gives TileRotation 90 and the same
                ' subject as the first case, but different keywords.
                Case Resources2.StringTable.LookupText(106388)
                    WykonawcaWydruku.TileRotation = 90
                    WykonawcaWydruku.DocSubject = "aP6kyaRlXYK"
                    WykonawcaWydruku.DocKeywords = "aP6kyaUrpAB"
                Case Resources2.StringTable.LookupText(106464)
                    WykonawcaWydruku.TileRotation = 90
                    WykonawcaWydruku.DocSubject = "aP6kya9U9VP"
                    WykonawcaWydruku.DocKeywords = "aP6kyaZ9YPW"
            End Select
        End If
        ' Runs after both mode blocks, so when one of its cases matches, the rotation, subject and
        ' keywords it writes replace any set above.
        If My.Forms.Form_Glowna.ButtonItem_StronyPowielone.Checked Then
            If WykonawcaWydruku.ModeName = Resources2.StringTable.LookupText(28476) Then
                Select Case FoldingSchemeParts(0)
                    Case Resources2.StringTable.LookupText(106598)
                        WykonawcaWydruku.TileRotation = 0
                        WykonawcaWydruku.DocSubject = "aP6kya7RPU1"
                        WykonawcaWydruku.DocKeywords = "aP6kya9U9VP"
                    Case Resources2.StringTable.LookupText(106642)
                        WykonawcaWydruku.TileRotation = 0
                        WykonawcaWydruku.DocSubject = "aP6kya7RPU1"
                        WykonawcaWydruku.DocKeywords = "aP6kyaRlXYK"
                End Select
            End If
            ' Both cases here rotate by 90, while the same two cases in the other mode keep 0.
            If WykonawcaWydruku.ModeName = Resources2.StringTable.LookupText(17202) Then
                Select Case FoldingSchemeParts(0)
                    Case Resources2.StringTable.LookupText(106598)
                        WykonawcaWydruku.TileRotation = 90
                        WykonawcaWydruku.DocSubject = "aP6kya7RPU1"
                        WykonawcaWydruku.DocKeywords = "aP6kyaZ9YPW"
                    Case Resources2.StringTable.LookupText(106642)
                        WykonawcaWydruku.TileRotation = 90
                        WykonawcaWydruku.DocSubject = "aP6kya7RPU1"
                        WykonawcaWydruku.DocKeywords = "aP6kya2d4qK"
                End Select
            End If
        End If

        ' Set on every call, whichever branch ran before.
        RowCount = 2
        ColumnCount = 1
    End Sub
End Module
End Namespace
