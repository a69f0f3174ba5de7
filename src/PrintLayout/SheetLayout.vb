' Holds module-wide print layout state shared across the program, plus two routines that fill
' parts of it from the main form. RecalculateSpacing reads the page count and reduction settings
' from Form_Glowna and Znaczniki_Redukcja. It writes StepCount and a ramp of offsets mirrored from
' both ends of SpacingValues, whose size comes from LastMarkerIndex. LoadColumnValues copies
' signature dimensions from one row of DataGridView_Skladka_M into ColumnValues, and SignatureSize
' decides how many it copies. Neither routine sets LastMarkerIndex, SignatureSize or the bounds of
' ColumnValues, so these must be in place before either is called.
Namespace PrintLayout
Partial Module SheetLayout

    Public IsLoaded As Boolean = False
    Public CellBuffer(0, 0) As Integer
    Public IsEnabled As Boolean = True
    Public ItemLabels() As String
    Public DefaultLabel As String
    Public ColumnHeaders() As String
    Public RowHeaders() As String
    Public Caption As String
    Public ScaleFactor As Integer
    Public MarginTop As Integer
    Public MarginBottom As Integer
    Public MarginLeft As Integer
    Public MarginRight As Integer
    Public RowSpacing As Integer
    Public ColumnSpacing As Integer
    Public TopOffset As Integer
    Public LeftOffset As Integer
    Public HeaderHeight As Integer
    Public FooterHeight As Integer

    ''' <summary>
    ''' Upper bound for the ReDim of SpacingValues in RecalculateSpacing, and the index the mirrored
    ''' half of the ramp counts down from.
    ''' </summary>
    Public LastMarkerIndex As Integer = 2
    Public DefaultPageCount As Integer = 2
    Public HalfFoldSize As Integer = 1
    Public MarkerGroupSize As Integer = 2
    ''' <summary>
    ''' Selects which branch of LoadColumnValues runs; values other than 16, 12, 8, 4 or 2 leave
    ''' ColumnValues untouched.
    ''' </summary>
    Public SignatureSize As Integer = 2
    Public GroupSize As Integer = 2
    Public StepSize As Integer = 1

    Public PageOffset As Integer = 0
    Public ComputeTables As Integer = 0
    Public RemainderPages As Integer = 0
    Public SelectedIndex As Integer = 0
    Public CurrentPass As Integer = 0
    Public RowCount As Integer
    Public ColumnCount As Integer

    Public FrontSamples(1, 1, 1) As Single
    Public BackSamples(1, 1, 1) As Single
    Public LeftSamples(1, 1, 1) As Single
    Public BottomMargins(1, 1, 1) As Single

    Public ActionButtons(5) As DevComponents.DotNetBar.ButtonX
    Public ActionLabels(5) As String
    Public ToolButtons(3) As DevComponents.DotNetBar.ButtonX
    Public ToolLabels(3) As String
    Public PreviewPanel As New Panel
    Public IsDirty As Boolean = False

    Public MarkerCount As Integer = 0
    Public FoldCount As Integer = 0
    Public ExtraPageCount As Integer = 0
    Public FullSheetPages As Integer = 0
    Public BackPageCount As Integer = 0
    Public SheetTotal As Integer = 0
    Public Level6Count As Integer = 0
    Public DoubleSheets As Integer
    Public Level8Count As Integer
    Public Level9Count As Integer
    ''' <summary>
    ''' Overwritten by RecalculateSpacing with the page count integer-divided by 4; the ramp there
    ''' has StepCount - 1 nonzero steps.
    ''' </summary>
    Public StepCount As Integer = 1
    Public GroupCount As Integer = 0
    Public ActiveStep As Integer = 0
    Public FirstRow As Integer = 0
    Public LastRow As Integer = 0
    Public SegmentCount As Integer = 0
    Public ModRemainder As Integer = 0

    Public BaseValues(0) As Integer
    Public Layout3x2(2, 1) As Integer
    Public Layout4x2(3, 1) As Integer
    Public Layout5x2(4, 1) As Integer
    Public Layout7x2(6, 1) As Integer
    Public Layout9x2(8, 1) As Integer
    Public DodecaTable(12, 1) As Integer
    Public Layout17x2(16, 1) As Integer
    Public IcosaTable(24, 1) As Integer
    Public Layout33x2(32, 1) As Integer
    Public Counter As Integer = 0
    Public AngleGrid(1, 1) As Integer
    Public AlternatePairTable(1, 1) As Integer
    ''' <summary>
    ''' Row index 1 holds values from the first group of looked-up columns, row index 2 from the
    ''' second; LoadColumnValues writes up to index (4, 2), so the array must be re-dimensioned at
    ''' least that far beforehand.
    ''' </summary>
    Public ColumnValues(1, 1) As Integer

    Public MarkerColors(32) As System.Drawing.Color
    Public LabelTexts(16) As String
    Public RowColors(16) As System.Drawing.Color
    Public PageNumbers(0) As Integer
    Public LeftPositions(0) As Integer
    Public EndPages(0) As Integer
    Public SheetKinds(0) As String

    Public SheetPageCounts(0) As Integer
    Public GroupNumbers(0) As Integer
    Public GroupStartPages(0) As Integer
    Public SegmentEnds(0) As Integer
    Public GroupNames(0) As String
    Public GroupPageCounts(0) As Integer
    Public ColorIndexes(16) As Integer
    Public GroupTotals(16) As Integer
    Public GroupMinimums(16) As Integer

    Public ColorGrid4x9(3, 8) As System.Drawing.Color
    Public ValueGrid4x9(3, 8) As Integer
    Public SchemeGrid4x9(3, 8) As Integer
    Public FoldingSchemeParts(0), Szycie(0), tryb_drukowania(0), OrientationCodes(0), SchemeCodes(0), Naswietlarkaa(0), ColorModes(0), nazwaPaper1(0), BindingModes(0) As String
    Public BindingSides(0), LayoutCodes(0), Domyslny_Arkusz(0), PDM(0), ImpositionVariants(0), InkMode(0), FoldNames(0), rodzaj_optymalizacji(0), oprawa_typ(0), DocumentTypes(0) As String
    ' Signature sizes of the five setup routines of BuildLayoutTables.
    Public Const M_POJ As String = "2", M_POD As String = "4", M_OSI As String = "8", M_OSR As String = "12", M_KOL As String = "16"
    Public Const Ink0 As String = "Ink0", Ink1 As String = "Ink1", Ink2 As String = "Ink2", Ink3 As String = "Ink3"
    Public OffsetGrid4x9(3, 8) As Integer
    ''' <summary>
    ''' Per-marker offsets rebuilt by RecalculateSpacing; entries the ramp does not reach stay zero
    ''' after the ReDim.
    ''' </summary>
    Public SpacingValues(1) As Single

    ''' <summary>
    ''' Does nothing unless reduction is switched on; otherwise it builds a total reduction R and
    ''' spreads it linearly across StepCount steps into SpacingValues.
    ''' </summary>
    Public Sub RecalculateSpacing()
        With Form_Glowna
            If .ButtonX_ZnacznikiRedukcja.Checked = True Then
                Dim Y As Integer
                Dim R As Single
                Dim RI As Single
                Dim E As Integer
                Dim L As Integer
                Dim RS As Single
                ' In manual mode R is taken directly from the form and StepCount is the grid row
                ' count \ 4, whatever its parity; in automatic mode both are derived from an even
                ' page count.
                If Znaczniki_Redukcja.SB_RedukcjaMetodaReczna.Value = True Then
                    R = Znaczniki_Redukcja.nud_RedukcjaReczna.Value
                    StepCount = Form_Glowna.DGW_ListaPlikowM.Rows.Count \ 4
                Else
                    ' An odd row count is forced to 0 pages, which then gives R = 0 and leaves
                    ' every SpacingValues entry at zero.
                    If Form_Glowna.DGW_ListaPlikowM.Rows.Count Mod 2 = 0 Then
                        Znaczniki_Redukcja.nud_IloscStron.Value = Form_Glowna.DGW_ListaPlikowM.Rows.Count
                    Else
                        Znaczniki_Redukcja.nud_IloscStron.Value = 0
                    End If
                    StepCount = CInt(Znaczniki_Redukcja.nud_IloscStron.Value) \ 4
                    ' R = thickness * (pages \ 4 - 1) * quality, rounded to 2 places and shown in
                    ' L6. For example, 16 pages, thickness 0.1 and quality 1 give 0.1 * 3 * 1 =
                    ' 0.3. R is then read back from the label text.
                    If CInt(Znaczniki_Redukcja.nud_IloscStron.Value) <> 0 And CInt(Znaczniki_Redukcja.nud_IloscStron.Value) Mod 2 = 0 Then
                        Znaczniki_Redukcja.L6.Text = Math.Round(Znaczniki_Redukcja.nud_RedukcjaGrubosc.Value * ((CInt(Znaczniki_Redukcja.nud_IloscStron.Value) \ 4) - 1) * Znaczniki_Redukcja.nud_RedukcjaJakosc.Value, 2)
                        R = Znaczniki_Redukcja.L6.Text
                    Else
                        Znaczniki_Redukcja.L6.Text = 0
                        R = Znaczniki_Redukcja.L6.Text
                    End If
                End If
                ' RS is the increment per step, chosen so that the last step reaches exactly R;
                ' with one step or none there is no ramp, which avoids dividing by zero.
                If StepCount > 1 Then
                    RS = R / (StepCount - 1)
                Else
                    RS = 0
                End If
                ' ReDim without Preserve clears all earlier values, so each call starts from zeros
                ' at indexes 0 through LastMarkerIndex.
                ReDim SpacingValues(LastMarkerIndex)

                ' Each step fills a pair from the front (L, L+1) and a pair from the back (E, E-1)
                ' with the same value. With LastMarkerIndex 16, StepCount 4 and R 3 (RS 1),
                ' indexes 3,4/13,14 get 1, 5,6/11,12 get 2, and 7,8/9,10 get 3, while 1, 2, 15 and
                ' 16 stay 0. LastMarkerIndex must be large enough for these indexes to stay within
                ' bounds.
                For Y = 2 To StepCount
                    L = 1 + ((Y - 1) * 2)
                    E = LastMarkerIndex - ((Y - 1) * 2)
                    RI = RS * (Y - 1)
                    ' With R at or below zero nothing is written, so the array stays all zeros.
                    If R > 0 Then
                        SpacingValues(L) = RI
                        SpacingValues(L + 1) = RI
                        SpacingValues(E) = RI
                        SpacingValues(E - 1) = RI
                    End If
                Next
            End If
        End With
    End Sub
    ''' <summary>
    ''' E is the grid row index passed to DataGridView.Item. Column names are resolved through
    ''' LookupText from consecutive keys, and CInt throws InvalidCastException on a non-numeric
    ''' cell. Entries that a branch does not write keep their values from earlier calls.
    ''' </summary>
    Public Sub LoadColumnValues(ByVal E As Integer)
        With Form_Glowna
            ' The first four keys feed row 1 of ColumnValues and the next four feed row 2.
            If SignatureSize = 16 Then
                ColumnValues(1, 1) = CInt(.DataGridView_Skladka_M.Item(Resources2.StringTable.LookupText(15130), E).Value) 'rozmiar podełużny składki
                ColumnValues(2, 1) = CInt(.DataGridView_Skladka_M.Item(Resources2.StringTable.LookupText(15146), E).Value) 'rozmiar podełużny składki
                ColumnValues(3, 1) = CInt(.DataGridView_Skladka_M.Item(Resources2.StringTable.LookupText(15162), E).Value) 'rozmiar podełużny składki
                ColumnValues(4, 1) = CInt(.DataGridView_Skladka_M.Item(Resources2.StringTable.LookupText(15178), E).Value) 'rozmiar podełużny składki

                ColumnValues(1, 2) = CInt(.DataGridView_Skladka_M.Item(Resources2.StringTable.LookupText(15194), E).Value) 'rozmiar poprzeczny składki
                ColumnValues(2, 2) = CInt(.DataGridView_Skladka_M.Item(Resources2.StringTable.LookupText(15210), E).Value) 'rozmiar poprzeczny składki
                ColumnValues(3, 2) = CInt(.DataGridView_Skladka_M.Item(Resources2.StringTable.LookupText(15226), E).Value) 'rozmiar poprzeczny składki
                ColumnValues(4, 2) = CInt(.DataGridView_Skladka_M.Item(Resources2.StringTable.LookupText(15242), E).Value) 'rozmiar poprzeczny składki
            End If
            ' The first three keys feed row 1 and the next three feed row 2, so the key at 15178
            ' lands in (1, 2) here, where size 16 put it in (4, 1).
            If SignatureSize = 12 Then
                ColumnValues(1, 1) = CInt(.DataGridView_Skladka_M.Item(Resources2.StringTable.LookupText(15130), E).Value) 'rozmiar podełużny składki
                ColumnValues(2, 1) = CInt(.DataGridView_Skladka_M.Item(Resources2.StringTable.LookupText(15146), E).Value) 'rozmiar podełużny składki
                ColumnValues(3, 1) = CInt(.DataGridView_Skladka_M.Item(Resources2.StringTable.LookupText(15162), E).Value) 'rozmiar podełużny składki

                ColumnValues(1, 2) = CInt(.DataGridView_Skladka_M.Item(Resources2.StringTable.LookupText(15178), E).Value) 'rozmiar poprzeczny składki
                ColumnValues(2, 2) = CInt(.DataGridView_Skladka_M.Item(Resources2.StringTable.LookupText(15194), E).Value) 'rozmiar poprzeczny składki
                ColumnValues(3, 2) = CInt(.DataGridView_Skladka_M.Item(Resources2.StringTable.LookupText(15210), E).Value) 'rozmiar poprzeczny składki
            End If
            If SignatureSize = 8 Then
                ColumnValues(1, 1) = CInt(.DataGridView_Skladka_M.Item(Resources2.StringTable.LookupText(15130), E).Value) 'rozmiar podełużny składki
                ColumnValues(2, 1) = CInt(.DataGridView_Skladka_M.Item(Resources2.StringTable.LookupText(15146), E).Value) 'rozmiar podełużny składki

                ColumnValues(1, 2) = CInt(.DataGridView_Skladka_M.Item(Resources2.StringTable.LookupText(15162), E).Value) 'rozmiar poprzeczny składki
                ColumnValues(2, 2) = CInt(.DataGridView_Skladka_M.Item(Resources2.StringTable.LookupText(15178), E).Value) 'rozmiar poprzeczny składki
            End If
            ' Size 4 reads two values into row 1 only; row 2 keeps whatever it held before.
            If SignatureSize = 4 Then
                ColumnValues(1, 1) = CInt(.DataGridView_Skladka_M.Item(Resources2.StringTable.LookupText(15130), E).Value) 'rozmiar podełużny składki
                ColumnValues(2, 1) = CInt(.DataGridView_Skladka_M.Item(Resources2.StringTable.LookupText(15146), E).Value) 'rozmiar podełużny składki
            End If
            If SignatureSize = 2 Then
                ColumnValues(1, 1) = CInt(.DataGridView_Skladka_M.Item(Resources2.StringTable.LookupText(15130), E).Value) 'rozmiar podełużny składki
            End If
        End With
    End Sub
End Module
End Namespace
