' Appends signature rows to Form_Glowna's DataGridView_Skladka_M, which gets page numbers, labels
' and cell colours, and to DataGridView_Obroty_M, which gets one rotation per page cell. Each
' Append and Build method grows both grids by one row for every row it writes and then addresses
' that row as RowCount - 1, so the two grids must keep equal row counts. ApplyRowColors,
' SetTurnoverRowValues and SaveSignatureRowValues also copy the newest row into row 1 of
' SheetLayout's ColorGrid4x9, ValueGrid4x9 and SchemeGrid4x9, and MirrorStitchedSignatureGrid
' expands that row. The checked binding button picks the page numbers, kept in shared SheetLayout
' fields such as ScaleFactor, and ImpositionHelper.ModeName with FoldingSchemeParts(0) picks their
' order in the cells.
Imports Impozycjoner
Imports Imposition
Imports PrintLayout
Imports Resources2
Imports SettingsExport

Namespace SignatureLayout
''' <summary>
''' Keeps no state of its own apart from the column keys below; every page number, colour and
''' rotation it works out is left in SheetLayout fields or in the two grids.
''' </summary>
Module SignatureGridBuilder
    ' Column keys of DataGridView_Skladka_M, as SheetLayout.BuildGridColumns names them.
    Private ReadOnly ColumN As String = StringTable.LookupText(110510)
    ''' <summary>
    ''' These keys are read from the string table once, when the module is first used, and address
    ''' columns by name, so a grid without such a column makes the indexer throw.
    ''' </summary>
    Private ReadOnly ColumC As String = StringTable.LookupText(106292)
    Private ReadOnly ColumQ As String = StringTable.LookupText(110528)
    Private ReadOnly ColumB As String = StringTable.LookupText(60008)
    Private ReadOnly ColumG As String = StringTable.LookupText(56664)

    'Spad w okładce
    Public Sub AppendGoldSignatureRow(ByVal startPage As Integer, ByVal endPage As Integer, ByVal labelText As String, ByVal nameText As String, ByVal extraText As String)
        ' Counter becomes this row's offset from page 1, so startPage 5 gives Counter 4.
        ' AppendSkyBlueSignatureRow, AppendYellowGreenSignatureRow and AppendPageRow read
        ' SheetLayout.Counter in their ANA formulas without setting it, so they use whatever value
        ' was last stored here or elsewhere.
        SheetLayout.Counter = startPage - 1

        ' In ANA the two pages sit at the middle of LastMarkerIndex: LastMarkerIndex 16 and
        ' Counter 0 give ScaleFactor 8 and MarginTop 9. Counter is added to ScaleFactor and then
        ' again to MarginTop, so Counter 2 gives 10 and 13.
        If Form_Glowna.ButtonItem_KlejonaANA.Checked = True Then
            SheetLayout.ScaleFactor = (SheetLayout.LastMarkerIndex / 2) + SheetLayout.Counter
            SheetLayout.MarginTop = SheetLayout.ScaleFactor + 1 + SheetLayout.Counter
        End If
        ' In AOA the two pages follow on from startPage: startPage 5 gives Counter 4, ScaleFactor
        ' 5 and MarginTop 6. If neither of these two buttons is checked, both fields keep whatever
        ' an earlier call stored in them.
        If Form_Glowna.ButtonItem_KlejonaAOA.Checked = True Then
            SheetLayout.ScaleFactor = 1 + SheetLayout.Counter
            SheetLayout.MarginTop = 2 + SheetLayout.Counter
        End If

        ' Both grids gain a row together so that the newest rows of DataGridView_Skladka_M and
        ' DataGridView_Obroty_M share the index RowCount - 1 that the three helpers below write
        ' to.
        Form_Glowna.DataGridView_Skladka_M.RowCount = Form_Glowna.DataGridView_Skladka_M.RowCount + 1
        Form_Glowna.DataGridView_Obroty_M.RowCount = Form_Glowna.DataGridView_Obroty_M.RowCount + 1
        Dim j As Integer = 0

        ' ColumN gets the row's 1-based position, so the third row of the grid gets 3.
        Form_Glowna.DataGridView_Skladka_M.Item(ColumN, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Form_Glowna.DataGridView_Skladka_M.RowCount
        Form_Glowna.DataGridView_Skladka_M.Item(ColumC, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = True
        Form_Glowna.DataGridView_Skladka_M.Item(ColumQ, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = labelText
        Form_Glowna.DataGridView_Skladka_M.Item(ColumB, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = nameText
        Form_Glowna.DataGridView_Skladka_M.Item(ColumG, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.LookupText(117104)
        ' The LookupText(56644) column gets a text that tells the row kinds apart: 56556 here,
        ' 56546 in the SkyBlue rows and 56536 in the YellowGreen rows, each followed by
        ' ResourceStringSB.
        Form_Glowna.DataGridView_Skladka_M.Item(StringTable.LookupText(56644), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.LookupText(56556) & Messages.ResourceStringSB
        ' In ANA the label passed in is replaced by a running number. Val reads the leading number
        ' of the previous row's ColumQ text, so a previous label of 3 followed by txtNnawias gives
        ' 4, and text with no leading digits reads as 0 and gives 1. The first row of the grid
        ' always gets 1.
        If Form_Glowna.ButtonItem_KlejonaANA.Checked = True Or Form_Glowna.ButtonItem_ZeszytowaANA.Checked = True Then
            If Form_Glowna.DataGridView_Skladka_M.RowCount = 1 Then
                Form_Glowna.DataGridView_Skladka_M.Item(ColumQ, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = CStr(1) & Messages.txtNnawias
            Else
                Form_Glowna.DataGridView_Skladka_M.Item(ColumQ, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = CStr(CInt(Val(Form_Glowna.DataGridView_Skladka_M.Item(ColumQ, Form_Glowna.DataGridView_Skladka_M.RowCount - 2).Value)) + 1) & Messages.txtNnawias
            End If
        End If

        ' Column 0 takes the row kind's colour and columns 1 to 4 are greyed; the page cells get
        ' their colours afterwards from ApplyRowColors.
        Form_Glowna.DataGridView_Skladka_M.Item(0, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.Gold
        For j = 1 To 4 Step 1
            Form_Glowna.DataGridView_Skladka_M.Item(j, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.LightGray
        Next
        ' The mode is compared against the two texts ModeName is set to (LookupText 28476 and
        ' 17202), the scheme against the chosen scheme's first part. If no branch matches, the
        ' page cells stay empty, and SchemeGrid4x9, ColorGrid4x9 and ValueGrid4x9 row 1 still hold
        ' the previous row's values.
        If ImpositionHelper.ModeName = StringTable.LookupText(28476) Then
            ' These four schemes fill the eight cells with the two pages in a fixed pattern and
            ' turn the first four cells 18 while the last four stay 0. With ScaleFactor 8 and
            ' MarginTop 9 the cells read 8,9,8,9,9,8,9,8.
            If SheetLayout.FoldingSchemeParts(0) = StringTable.LookupText(111916) Or SheetLayout.FoldingSchemeParts(0) = StringTable.LookupText(111968) Or SheetLayout.FoldingSchemeParts(0) = StringTable.LookupText(111942) Or SheetLayout.FoldingSchemeParts(0) = StringTable.LookupText(111994) Then
                ApplyRowColors(Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold)
                SaveSignatureRowValues(SheetLayout.ScaleFactor, SheetLayout.MarginTop, SheetLayout.ScaleFactor, SheetLayout.MarginTop, SheetLayout.MarginTop, SheetLayout.ScaleFactor, SheetLayout.MarginTop, SheetLayout.ScaleFactor)
                SetTurnoverRowValues(18, 18, 18, 18, 0, 0, 0, 0)
            End If
            ' The next four schemes swap both the page pattern and the rotation halves: with
            ' ScaleFactor 8 and MarginTop 9 the cells read 9,8,9,8,8,9,8,9 and only the last four
            ' are turned 18.
            If SheetLayout.FoldingSchemeParts(0) = StringTable.LookupText(112020) Or SheetLayout.FoldingSchemeParts(0) = StringTable.LookupText(112072) Or SheetLayout.FoldingSchemeParts(0) = StringTable.LookupText(112046) Or SheetLayout.FoldingSchemeParts(0) = StringTable.LookupText(112098) Then
                ApplyRowColors(Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold)
                SaveSignatureRowValues(SheetLayout.MarginTop, SheetLayout.ScaleFactor, SheetLayout.MarginTop, SheetLayout.ScaleFactor, SheetLayout.ScaleFactor, SheetLayout.MarginTop, SheetLayout.ScaleFactor, SheetLayout.MarginTop)
                SetTurnoverRowValues(0, 0, 0, 0, 18, 18, 18, 18)
            End If
            'zeszytowa
            If SheetLayout.FoldingSchemeParts(0) = StringTable.LookupText(112124) Then
                ApplyRowColors(Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold)
                SaveSignatureRowValues(SheetLayout.ScaleFactor, SheetLayout.MarginTop, SheetLayout.ScaleFactor, SheetLayout.MarginTop, SheetLayout.MarginTop, SheetLayout.ScaleFactor, SheetLayout.MarginTop, SheetLayout.ScaleFactor)
                SetTurnoverRowValues(18, 18, 18, 18, 0, 0, 0, 0)
                ' For this scheme the LookupText(56644) text written earlier is replaced by the
                ' same text with ResourceStringSC appended after ResourceStringSB.
                Form_Glowna.DataGridView_Skladka_M.Item(StringTable.LookupText(56644), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.LookupText(56556) & Messages.ResourceStringSB & Messages.ResourceStringSC
            End If

        End If
        ' Mode 17202 writes one page order whatever the scheme: with ScaleFactor 8 and MarginTop 9
        ' the cells read 9,8,9,8,8,9,8,9, all in Gold.
        If ImpositionHelper.ModeName = StringTable.LookupText(17202) Then
            ApplyRowColors(Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold)
            SaveSignatureRowValues(SheetLayout.MarginTop, SheetLayout.ScaleFactor, SheetLayout.MarginTop, SheetLayout.ScaleFactor, SheetLayout.ScaleFactor, SheetLayout.MarginTop, SheetLayout.ScaleFactor, SheetLayout.MarginTop)
            ' In mode 17202 the rotations alternate 91 and 27 across the eight columns instead of
            ' using the 18/0 halves of mode 28476.
            SetTurnoverRowValues(91, 27, 91, 27, 91, 27, 91, 27)
            If SheetLayout.FoldingSchemeParts(0) = StringTable.LookupText(113466) Then
                ApplyRowColors(Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold)
                SaveSignatureRowValues(SheetLayout.MarginTop, SheetLayout.ScaleFactor, SheetLayout.MarginTop, SheetLayout.ScaleFactor, SheetLayout.ScaleFactor, SheetLayout.MarginTop, SheetLayout.ScaleFactor, SheetLayout.MarginTop)
                SetTurnoverRowValues(91, 27, 91, 27, 91, 27, 91, 27)
            End If
        End If
        ' Columns are addressed by the page column names 1, 2, … up to SignatureSize / 2, so SignatureSize
        ' 16 covers 1 to 8. The selection colour is copied from the back colour so that
        ' selecting a row does not hide the page colours. A column with a missing name makes the
        ' indexer throw.
        For j = 1 To SheetLayout.SignatureSize / 2 Step 1
            Form_Glowna.DataGridView_Skladka_M.Item(SheetLayout.PageColumnName(j), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = Form_Glowna.DataGridView_Skladka_M.Item(SheetLayout.PageColumnName(j), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor
            Form_Glowna.DataGridView_Skladka_M.Item(SheetLayout.PageColumnName(j), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = Color.Black
        Next
        ' Column 0 keeps its Gold colour when the row is selected, as the page cells do through
        ' the loop above.
        Form_Glowna.DataGridView_Skladka_M.Item(0, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = Color.Gold
        Form_Glowna.DataGridView_Skladka_M.Item(0, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = Color.Black
    End Sub

    'Obłogi konturnik <> kaszerowanie
    Public Sub AppendSkyBlueSignatureRow(ByVal startPage As Integer, ByVal endPage As Integer, ByVal labelText As String, ByVal nameText As String, ByVal extraText As String)
        Dim j As Integer = 0
        ' ANA places four pages at the middle of LastMarkerIndex: LastMarkerIndex 16,
        ' BackPageCount 4 and Counter 0 give ScaleFactor 7, MarginTop 8, MarginBottom 9 and
        ' MarginLeft 10. Counter is not set in this method and is added again at each step, so a
        ' nonzero value left in SheetLayout.Counter shifts the later fields further than the
        ' first.
        If Form_Glowna.ButtonItem_KlejonaANA.Checked = True Or Form_Glowna.ButtonItem_ZeszytowaANA.Checked = True Then
            SheetLayout.ScaleFactor = (SheetLayout.LastMarkerIndex / 2) - (SheetLayout.BackPageCount / 2) + 1 + SheetLayout.Counter
            SheetLayout.MarginLeft = SheetLayout.ScaleFactor + SheetLayout.BackPageCount - 1 + SheetLayout.Counter
            SheetLayout.MarginTop = SheetLayout.ScaleFactor + 1 + SheetLayout.Counter
            SheetLayout.MarginBottom = SheetLayout.MarginLeft - 1 + SheetLayout.Counter
        End If

        'Dla konturnika PIER - kaszerowanie od strony pierwszego arkusza 
        'Dla konturnika MOD - kaszerowanie od strony ostatniego strony
        If Form_Glowna.ButtonItem_KlejonaAOA.Checked = True Then
            ' AOA takes four pages in a row from startPage, so startPage 5 gives 5, 6, 7 and 8 in
            ' ScaleFactor, MarginTop, MarginBottom and MarginLeft.
            SheetLayout.ScaleFactor = 1 + startPage - 1
            SheetLayout.MarginTop = 2 + startPage - 1
            SheetLayout.MarginBottom = 3 + startPage - 1
            SheetLayout.MarginLeft = 4 + startPage - 1
        End If

        ' AWA and sewn-glued take two pages from each end of the range: startPage 1 and endPage 16
        ' give 1, 2, 15 and 16. This check comes after the AOA one, so if both buttons were
        ' checked these values are the ones kept.
        If Form_Glowna.ButtonItem_ZeszytowaAWA.Checked = True Or Form_Glowna.ButtonItem_SzytoKlejona.Checked = True Then
            SheetLayout.ScaleFactor = startPage
            SheetLayout.MarginTop = startPage + 1
            SheetLayout.MarginBottom = endPage - 1
            SheetLayout.MarginLeft = endPage
        End If

        Form_Glowna.DataGridView_Skladka_M.RowCount = Form_Glowna.DataGridView_Skladka_M.RowCount + 1
        Form_Glowna.DataGridView_Obroty_M.RowCount = Form_Glowna.DataGridView_Obroty_M.RowCount + 1

        Form_Glowna.DataGridView_Skladka_M.Item(ColumN, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Form_Glowna.DataGridView_Skladka_M.RowCount
        Form_Glowna.DataGridView_Skladka_M.Item(ColumC, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = True
        Form_Glowna.DataGridView_Skladka_M.Item(ColumQ, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = labelText
        Form_Glowna.DataGridView_Skladka_M.Item(ColumB, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = nameText
        Form_Glowna.DataGridView_Skladka_M.Item(ColumG, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.LookupText(117104)
        Form_Glowna.DataGridView_Skladka_M.Item(StringTable.LookupText(56644), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.LookupText(56546) & Messages.ResourceStringSB
        If Form_Glowna.ButtonItem_KlejonaANA.Checked = True Or Form_Glowna.ButtonItem_ZeszytowaANA.Checked = True Then
            If Form_Glowna.DataGridView_Skladka_M.RowCount = 1 Then
                Form_Glowna.DataGridView_Skladka_M.Item(ColumQ, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = CStr(1) & Messages.txtNnawias
            Else
                Form_Glowna.DataGridView_Skladka_M.Item(ColumQ, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = CStr(CInt(Val(Form_Glowna.DataGridView_Skladka_M.Item(ColumQ, Form_Glowna.DataGridView_Skladka_M.RowCount - 2).Value)) + 1) & Messages.txtNnawias
            End If
        End If

        ' SkyBlue marks this row kind in column 0 and is set again as that cell's selection colour
        ' at the end of the method.
        Form_Glowna.DataGridView_Skladka_M.Item(0, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.SkyBlue
        For j = 1 To 4 Step 1
            Form_Glowna.DataGridView_Skladka_M.Item(j, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.LightGray
        Next

        ' In every branch of this mode the cells holding ScaleFactor and MarginTop are Gold and
        ' those holding MarginBottom and MarginLeft are Goldenrod; the branches differ only in the
        ' order of the pages and in which half is turned 18.
        If ImpositionHelper.ModeName = StringTable.LookupText(28476) Then
            ' With the ANA pages 7 to 10 from the example above, this scheme writes
            ' 9,8,7,10,8,9,10,7 and turns the first four cells 18.
            If SheetLayout.FoldingSchemeParts(0) = StringTable.LookupText(111916) Or SheetLayout.FoldingSchemeParts(0) = StringTable.LookupText(111968) Then
                ApplyRowColors(Color.Goldenrod, Color.Gold, Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Gold)
                SaveSignatureRowValues(SheetLayout.MarginBottom, SheetLayout.MarginTop, SheetLayout.ScaleFactor, SheetLayout.MarginLeft, SheetLayout.MarginTop, SheetLayout.MarginBottom, SheetLayout.MarginLeft, SheetLayout.ScaleFactor)
                SetTurnoverRowValues(18, 18, 18, 18, 0, 0, 0, 0)
            End If
            ' With the same pages this scheme writes 7,10,9,8,10,7,8,9, again turning the first
            ' four cells.
            If SheetLayout.FoldingSchemeParts(0) = StringTable.LookupText(111942) Or SheetLayout.FoldingSchemeParts(0) = StringTable.LookupText(111994) Then
                ApplyRowColors(Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold, Color.Gold, Color.Goldenrod)
                SaveSignatureRowValues(SheetLayout.ScaleFactor, SheetLayout.MarginLeft, SheetLayout.MarginBottom, SheetLayout.MarginTop, SheetLayout.MarginLeft, SheetLayout.ScaleFactor, SheetLayout.MarginTop, SheetLayout.MarginBottom)
                SetTurnoverRowValues(18, 18, 18, 18, 0, 0, 0, 0)
            End If
            If SheetLayout.FoldingSchemeParts(0) = StringTable.LookupText(112020) Or SheetLayout.FoldingSchemeParts(0) = StringTable.LookupText(112072) Then
                ApplyRowColors(Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold, Color.Gold, Color.Goldenrod)
                SaveSignatureRowValues(SheetLayout.MarginTop, SheetLayout.MarginBottom, SheetLayout.MarginLeft, SheetLayout.ScaleFactor, SheetLayout.MarginBottom, SheetLayout.MarginTop, SheetLayout.ScaleFactor, SheetLayout.MarginLeft)
                SetTurnoverRowValues(0, 0, 0, 0, 18, 18, 18, 18)
            End If
            If SheetLayout.FoldingSchemeParts(0) = StringTable.LookupText(112046) Or SheetLayout.FoldingSchemeParts(0) = StringTable.LookupText(112098) Then
                ApplyRowColors(Color.Goldenrod, Color.Gold, Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Gold)
                SaveSignatureRowValues(SheetLayout.MarginLeft, SheetLayout.ScaleFactor, SheetLayout.MarginTop, SheetLayout.MarginBottom, SheetLayout.ScaleFactor, SheetLayout.MarginLeft, SheetLayout.MarginBottom, SheetLayout.MarginTop)
                SetTurnoverRowValues(0, 0, 0, 0, 18, 18, 18, 18)
            End If
            'zeszytowa
            If SheetLayout.FoldingSchemeParts(0) = StringTable.LookupText(112124) Then
                ApplyRowColors(Color.Goldenrod, Color.Gold, Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Gold, Color.Gold, Color.Goldenrod)
                SaveSignatureRowValues(SheetLayout.MarginBottom, SheetLayout.MarginTop, SheetLayout.ScaleFactor, SheetLayout.MarginLeft, SheetLayout.MarginLeft, SheetLayout.ScaleFactor, SheetLayout.MarginTop, SheetLayout.MarginBottom)
                SetTurnoverRowValues(18, 18, 18, 18, 0, 0, 0, 0)
                Form_Glowna.DataGridView_Skladka_M.Item(StringTable.LookupText(56644), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.LookupText(56546) & Messages.ResourceStringSB & Messages.ResourceStringSC
            End If
        End If
        ' Mode 17202 has no fallback: a scheme other than the five listed leaves the page cells
        ' empty and row 1 of the three layout arrays holding the previous row's values.
        If ImpositionHelper.ModeName = StringTable.LookupText(17202) Then
            ' 113362 and 113440 give one page order and 113388, 113414 and 113466 another; every
            ' one of them alternates rotations 91 and 27 across the cells.
            If SheetLayout.FoldingSchemeParts(0) = StringTable.LookupText(113362) Then
                ApplyRowColors(Color.Goldenrod, Color.Gold, Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Gold)
                SaveSignatureRowValues(SheetLayout.MarginLeft, SheetLayout.ScaleFactor, SheetLayout.MarginTop, SheetLayout.MarginBottom, SheetLayout.ScaleFactor, SheetLayout.MarginLeft, SheetLayout.MarginBottom, SheetLayout.MarginTop)
                SetTurnoverRowValues(91, 27, 91, 27, 91, 27, 91, 27)
            End If
            If SheetLayout.FoldingSchemeParts(0) = StringTable.LookupText(113388) Then
                ApplyRowColors(Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold, Color.Gold, Color.Goldenrod)
                SaveSignatureRowValues(SheetLayout.MarginTop, SheetLayout.MarginBottom, SheetLayout.MarginLeft, SheetLayout.ScaleFactor, SheetLayout.MarginBottom, SheetLayout.MarginTop, SheetLayout.ScaleFactor, SheetLayout.MarginLeft)
                SetTurnoverRowValues(91, 27, 91, 27, 91, 27, 91, 27)
            End If
            If SheetLayout.FoldingSchemeParts(0) = StringTable.LookupText(113414) Then
                ApplyRowColors(Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold, Color.Gold, Color.Goldenrod)
                SaveSignatureRowValues(SheetLayout.MarginTop, SheetLayout.MarginBottom, SheetLayout.MarginLeft, SheetLayout.ScaleFactor, SheetLayout.MarginBottom, SheetLayout.MarginTop, SheetLayout.ScaleFactor, SheetLayout.MarginLeft)
                SetTurnoverRowValues(91, 27, 91, 27, 91, 27, 91, 27)
            End If
            If SheetLayout.FoldingSchemeParts(0) = StringTable.LookupText(113440) Then
                ApplyRowColors(Color.Goldenrod, Color.Gold, Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Gold)
                SaveSignatureRowValues(SheetLayout.MarginLeft, SheetLayout.ScaleFactor, SheetLayout.MarginTop, SheetLayout.MarginBottom, SheetLayout.ScaleFactor, SheetLayout.MarginLeft, SheetLayout.MarginBottom, SheetLayout.MarginTop)
                SetTurnoverRowValues(91, 27, 91, 27, 91, 27, 91, 27)
            End If
            If SheetLayout.FoldingSchemeParts(0) = StringTable.LookupText(113466) Then
                ApplyRowColors(Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold, Color.Gold, Color.Goldenrod)
                SaveSignatureRowValues(SheetLayout.MarginTop, SheetLayout.MarginBottom, SheetLayout.MarginLeft, SheetLayout.ScaleFactor, SheetLayout.MarginBottom, SheetLayout.MarginTop, SheetLayout.ScaleFactor, SheetLayout.MarginLeft)
                SetTurnoverRowValues(91, 27, 91, 27, 91, 27, 91, 27)
            End If
        End If
        For j = 1 To SheetLayout.SignatureSize / 2 Step 1
            Form_Glowna.DataGridView_Skladka_M.Item(SheetLayout.PageColumnName(j), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = Form_Glowna.DataGridView_Skladka_M.Item(SheetLayout.PageColumnName(j), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor
            Form_Glowna.DataGridView_Skladka_M.Item(SheetLayout.PageColumnName(j), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = Color.Black
        Next

        Form_Glowna.DataGridView_Skladka_M.Item(0, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = Color.SkyBlue
        Form_Glowna.DataGridView_Skladka_M.Item(0, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = Color.Black
    End Sub

    'Obłogi pełne
    Public Sub AppendYellowGreenSignatureRow(ByVal startPage As Integer, ByVal endPage As Integer, ByVal labelText As String, ByVal nameText As String, ByVal extraText As String)

        ' ANA centres eight pages: LastMarkerIndex 16, BackPageCount 8 and Counter 0 give
        ' ScaleFactor 5, MarginTop 6, MarginBottom 7 and MarginLeft 8. Counter is read as left by
        ' an earlier call and added at every step, so a nonzero value widens the gaps.
        If Form_Glowna.ButtonItem_KlejonaANA.Checked = True Or Form_Glowna.ButtonItem_ZeszytowaANA.Checked = True Then
            SheetLayout.ScaleFactor = (SheetLayout.LastMarkerIndex / 2) - (SheetLayout.BackPageCount / 2) + 1 + SheetLayout.Counter
            SheetLayout.TopOffset = SheetLayout.ScaleFactor + SheetLayout.BackPageCount - 1 + SheetLayout.Counter
            SheetLayout.MarginTop = SheetLayout.ScaleFactor + 1 + SheetLayout.Counter
            SheetLayout.MarginBottom = SheetLayout.MarginTop + 1 + SheetLayout.Counter
            SheetLayout.MarginLeft = SheetLayout.MarginBottom + 1 + SheetLayout.Counter

            ' The next three fields count down from TopOffset, so with the example above
            ' ColumnSpacing is 11, RowSpacing 10 and MarginRight 9. The eight pages 5 to 12 then
            ' lie in the order ScaleFactor, MarginTop, MarginBottom, MarginLeft, MarginRight,
            ' RowSpacing, ColumnSpacing, TopOffset.
            SheetLayout.ColumnSpacing = SheetLayout.TopOffset - 1 + SheetLayout.Counter
            SheetLayout.RowSpacing = SheetLayout.ColumnSpacing - 1 + SheetLayout.Counter
            SheetLayout.MarginRight = SheetLayout.RowSpacing - 1 + SheetLayout.Counter
        End If

        ' AOA takes eight pages in a row from startPage, in the same field order, so startPage 9
        ' gives 9 to 16.
        If Form_Glowna.ButtonItem_KlejonaAOA.Checked = True Then
            SheetLayout.ScaleFactor = 1 + startPage - 1
            SheetLayout.MarginTop = 2 + startPage - 1
            SheetLayout.MarginBottom = 3 + startPage - 1
            SheetLayout.MarginLeft = 4 + startPage - 1
            SheetLayout.MarginRight = 5 + startPage - 1
            SheetLayout.RowSpacing = 6 + startPage - 1
            SheetLayout.ColumnSpacing = 7 + startPage - 1
            SheetLayout.TopOffset = 8 + startPage - 1
        End If
        ' AWA and sewn-glued take four pages from each end, in the same field order: startPage 1
        ' and endPage 16 give 1 to 4 and 13 to 16, and a range of exactly eight pages such as 1 to
        ' 8 gives 1 to 8.
        If Form_Glowna.ButtonItem_ZeszytowaAWA.Checked = True Or Form_Glowna.ButtonItem_SzytoKlejona.Checked = True Then
            SheetLayout.ScaleFactor = startPage
            SheetLayout.MarginTop = startPage + 1
            SheetLayout.MarginBottom = startPage + 2
            SheetLayout.MarginLeft = startPage + 3
            SheetLayout.MarginRight = endPage - 3
            SheetLayout.RowSpacing = endPage - 2
            SheetLayout.ColumnSpacing = endPage - 1
            SheetLayout.TopOffset = endPage
        End If

        Dim j As Integer = 0

        Form_Glowna.DataGridView_Skladka_M.RowCount = Form_Glowna.DataGridView_Skladka_M.RowCount + 1
        Form_Glowna.DataGridView_Obroty_M.RowCount = Form_Glowna.DataGridView_Obroty_M.RowCount + 1

        Form_Glowna.DataGridView_Skladka_M.Item(ColumN, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Form_Glowna.DataGridView_Skladka_M.RowCount
        Form_Glowna.DataGridView_Skladka_M.Item(ColumC, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = True
        Form_Glowna.DataGridView_Skladka_M.Item(ColumQ, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = labelText
        Form_Glowna.DataGridView_Skladka_M.Item(ColumB, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = nameText
        Form_Glowna.DataGridView_Skladka_M.Item(ColumG, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.LookupText(117104)
        Form_Glowna.DataGridView_Skladka_M.Item(StringTable.LookupText(56644), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.LookupText(56536) & Messages.ResourceStringSB

        If Form_Glowna.ButtonItem_KlejonaANA.Checked = True Or Form_Glowna.ButtonItem_ZeszytowaANA.Checked = True Then
            If Form_Glowna.DataGridView_Skladka_M.RowCount = 1 Then
                Form_Glowna.DataGridView_Skladka_M.Item(ColumQ, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = CStr(1) & Messages.txtNnawias
            Else
                Form_Glowna.DataGridView_Skladka_M.Item(ColumQ, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = CStr(CInt(Val(Form_Glowna.DataGridView_Skladka_M.Item(ColumQ, Form_Glowna.DataGridView_Skladka_M.RowCount - 2).Value)) + 1) & Messages.txtNnawias
            End If
        End If

        Form_Glowna.DataGridView_Skladka_M.Item(0, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.YellowGreen
        ' The greyed columns run from 1 to SignatureSize / 2 - 1 here, not 1 to 4 as in the Gold
        ' and SkyBlue rows, so SignatureSize 16 greys columns 1 to 7.
        For j = 1 To (SheetLayout.SignatureSize / 2) - 1 Step 1
            Form_Glowna.DataGridView_Skladka_M.Item(j, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = Color.LightGray
        Next

        ' In the four branches before the 112124 one, the cells holding ScaleFactor and MarginTop
        ' are Gold, TopOffset and ColumnSpacing Goldenrod, MarginBottom and MarginLeft SteelBlue,
        ' and MarginRight and RowSpacing SkyBlue.
        If ImpositionHelper.ModeName = StringTable.LookupText(28476) Then
            ' With the ANA pages 5 to 12 from the example above, this scheme writes
            ' 7,10,9,8,6,11,12,5 and turns the first four cells 18.
            If SheetLayout.FoldingSchemeParts(0) = StringTable.LookupText(111916) Or SheetLayout.FoldingSchemeParts(0) = StringTable.LookupText(111968) Then
                ApplyRowColors(Color.SteelBlue, Color.SkyBlue, Color.SkyBlue, Color.SteelBlue, Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Gold)
                SaveSignatureRowValues(SheetLayout.MarginBottom, SheetLayout.RowSpacing, SheetLayout.MarginRight, SheetLayout.MarginLeft, SheetLayout.MarginTop, SheetLayout.ColumnSpacing, SheetLayout.TopOffset, SheetLayout.ScaleFactor)
                SetTurnoverRowValues(18, 18, 18, 18, 0, 0, 0, 0)
            End If
            If SheetLayout.FoldingSchemeParts(0) = StringTable.LookupText(111942) Or SheetLayout.FoldingSchemeParts(0) = StringTable.LookupText(111994) Then
                ApplyRowColors(Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Gold, Color.SteelBlue, Color.SkyBlue, Color.SkyBlue, Color.SteelBlue)
                SaveSignatureRowValues(SheetLayout.ScaleFactor, SheetLayout.TopOffset, SheetLayout.ColumnSpacing, SheetLayout.MarginTop, SheetLayout.MarginLeft, SheetLayout.MarginRight, SheetLayout.RowSpacing, SheetLayout.MarginBottom)
                SetTurnoverRowValues(18, 18, 18, 18, 0, 0, 0, 0)
            End If
            If SheetLayout.FoldingSchemeParts(0) = StringTable.LookupText(112020) Or SheetLayout.FoldingSchemeParts(0) = StringTable.LookupText(112072) Then
                ApplyRowColors(Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Gold, Color.SteelBlue, Color.SkyBlue, Color.SkyBlue, Color.SteelBlue)
                SaveSignatureRowValues(SheetLayout.MarginTop, SheetLayout.ColumnSpacing, SheetLayout.TopOffset, SheetLayout.ScaleFactor, SheetLayout.MarginBottom, SheetLayout.RowSpacing, SheetLayout.MarginRight, SheetLayout.MarginLeft)
                SetTurnoverRowValues(0, 0, 0, 0, 18, 18, 18, 18)
            End If
            If SheetLayout.FoldingSchemeParts(0) = StringTable.LookupText(112046) Or SheetLayout.FoldingSchemeParts(0) = StringTable.LookupText(112098) Then
                ApplyRowColors(Color.SteelBlue, Color.SkyBlue, Color.SkyBlue, Color.SteelBlue, Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Gold)
                SaveSignatureRowValues(SheetLayout.MarginLeft, SheetLayout.MarginRight, SheetLayout.RowSpacing, SheetLayout.MarginBottom, SheetLayout.ScaleFactor, SheetLayout.TopOffset, SheetLayout.ColumnSpacing, SheetLayout.MarginTop)
                SetTurnoverRowValues(0, 0, 0, 0, 18, 18, 18, 18)
            End If
            If SheetLayout.FoldingSchemeParts(0) = StringTable.LookupText(112124) Then
                ApplyRowColors(Color.SteelBlue, Color.SkyBlue, Color.SkyBlue, Color.SteelBlue, Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Gold)
                SaveSignatureRowValues(SheetLayout.MarginRight, SheetLayout.MarginLeft, SheetLayout.ScaleFactor, SheetLayout.TopOffset, SheetLayout.RowSpacing, SheetLayout.MarginBottom, SheetLayout.MarginTop, SheetLayout.ColumnSpacing)
                SetTurnoverRowValues(18, 18, 18, 18, 0, 0, 0, 0)
                ' For this scheme the LookupText(56644) text becomes LookupText(56536) followed by
                ' ResourceStringSC alone, replacing the text ending in ResourceStringSB written
                ' earlier.
                Form_Glowna.DataGridView_Skladka_M.Item(StringTable.LookupText(56644), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.LookupText(56536) & Messages.ResourceStringSC
            End If
        End If
        ' As in the SkyBlue rows, a scheme not listed in this mode leaves the page cells empty and
        ' row 1 of the layout arrays unchanged, and that row 1 is what MirrorStitchedSignatureGrid
        ' reads next.
        If ImpositionHelper.ModeName = StringTable.LookupText(17202) Then
            ' 113414 and 113466 give identical rows; 113362, 113388 and 113440 each have their own
            ' page and colour order.
            If SheetLayout.FoldingSchemeParts(0) = StringTable.LookupText(113362) Then
                ApplyRowColors(Color.SkyBlue, Color.Gold, Color.Gold, Color.SkyBlue, Color.SteelBlue, Color.Goldenrod, Color.Goldenrod, Color.SteelBlue)
                SaveSignatureRowValues(SheetLayout.MarginLeft, SheetLayout.ScaleFactor, SheetLayout.MarginTop, SheetLayout.MarginBottom, SheetLayout.MarginRight, SheetLayout.TopOffset, SheetLayout.ColumnSpacing, SheetLayout.RowSpacing)
                SetTurnoverRowValues(91, 27, 91, 27, 91, 27, 91, 27)
            End If

            If SheetLayout.FoldingSchemeParts(0) = StringTable.LookupText(113388) Then
                ApplyRowColors(Color.SteelBlue, Color.Goldenrod, Color.Goldenrod, Color.SteelBlue, Color.SkyBlue, Color.Gold, Color.Gold, Color.SkyBlue)
                SaveSignatureRowValues(SheetLayout.RowSpacing, SheetLayout.ColumnSpacing, SheetLayout.TopOffset, SheetLayout.MarginRight, SheetLayout.MarginBottom, SheetLayout.MarginTop, SheetLayout.ScaleFactor, SheetLayout.MarginLeft)
                SetTurnoverRowValues(91, 27, 91, 27, 91, 27, 91, 27)
            End If

            If SheetLayout.FoldingSchemeParts(0) = StringTable.LookupText(113414) Then
                ApplyRowColors(Color.Gold, Color.SkyBlue, Color.SkyBlue, Color.Gold, Color.Goldenrod, Color.SteelBlue, Color.SteelBlue, Color.Goldenrod)
                SaveSignatureRowValues(SheetLayout.MarginTop, SheetLayout.MarginBottom, SheetLayout.MarginLeft, SheetLayout.ScaleFactor, SheetLayout.ColumnSpacing, SheetLayout.RowSpacing, SheetLayout.MarginRight, SheetLayout.TopOffset)
                SetTurnoverRowValues(91, 27, 91, 27, 91, 27, 91, 27)
            End If

            If SheetLayout.FoldingSchemeParts(0) = StringTable.LookupText(113440) Then
                ApplyRowColors(Color.Goldenrod, Color.SteelBlue, Color.SteelBlue, Color.Goldenrod, Color.Gold, Color.SkyBlue, Color.SkyBlue, Color.Gold)
                SaveSignatureRowValues(SheetLayout.TopOffset, SheetLayout.MarginRight, SheetLayout.RowSpacing, SheetLayout.ColumnSpacing, SheetLayout.ScaleFactor, SheetLayout.MarginLeft, SheetLayout.MarginBottom, SheetLayout.MarginTop)
                SetTurnoverRowValues(91, 27, 91, 27, 91, 27, 91, 27)
            End If

            If SheetLayout.FoldingSchemeParts(0) = StringTable.LookupText(113466) Then
                ApplyRowColors(Color.Gold, Color.SkyBlue, Color.SkyBlue, Color.Gold, Color.Goldenrod, Color.SteelBlue, Color.SteelBlue, Color.Goldenrod)
                SaveSignatureRowValues(SheetLayout.MarginTop, SheetLayout.MarginBottom, SheetLayout.MarginLeft, SheetLayout.ScaleFactor, SheetLayout.ColumnSpacing, SheetLayout.RowSpacing, SheetLayout.MarginRight, SheetLayout.TopOffset)
                SetTurnoverRowValues(91, 27, 91, 27, 91, 27, 91, 27)
            End If
        End If

        ' Must run after ApplyRowColors, SaveSignatureRowValues and SetTurnoverRowValues, because
        ' it builds rows 2 and 3 of the layout arrays from row 1. It changes those rows only when
        ' ZeszytowaAWA is checked, in mode 28476, with sewing type 111916 or 111968.
        MirrorStitchedSignatureGrid(SheetLayout.FoldingSchemeParts(0))

        For j = 1 To SheetLayout.SignatureSize / 2 Step 1
            Form_Glowna.DataGridView_Skladka_M.Item(SheetLayout.PageColumnName(j), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = Form_Glowna.DataGridView_Skladka_M.Item(SheetLayout.PageColumnName(j), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor
            Form_Glowna.DataGridView_Skladka_M.Item(SheetLayout.PageColumnName(j), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = Color.Black
        Next
        Form_Glowna.DataGridView_Skladka_M.Item(0, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = Color.YellowGreen
        Form_Glowna.DataGridView_Skladka_M.Item(0, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = Color.Black
    End Sub

    'Przycięcie arkusza w spadzie
    Public Sub MirrorStitchedSignatureGrid(ByVal sewingType As String)
        'Tylko dla ZW
        If Form_Glowna.ButtonItem_ZeszytowaAWA.Checked = True Then
            If ImpositionHelper.ModeName = StringTable.LookupText(28476) Then
                If sewingType = StringTable.LookupText(111916) Or sewingType = StringTable.LookupText(111968) Then
                    ' Row 2 reverses the first four page numbers of row 1 and copies the last
                    ' four. With startPage 1, endPage 16 and scheme 111916,
                    ' AppendYellowGreenSignatureRow leaves row 1 as 3,14,13,4,2,15,16,1, and row 2
                    ' becomes 4,13,14,3,2,15,16,1.
                    SheetLayout.SchemeGrid4x9(2, 1) = SheetLayout.SchemeGrid4x9(1, 4)
                    SheetLayout.SchemeGrid4x9(2, 2) = SheetLayout.SchemeGrid4x9(1, 3)
                    SheetLayout.SchemeGrid4x9(2, 3) = SheetLayout.SchemeGrid4x9(1, 2)
                    SheetLayout.SchemeGrid4x9(2, 4) = SheetLayout.SchemeGrid4x9(1, 1)
                    SheetLayout.SchemeGrid4x9(2, 5) = SheetLayout.SchemeGrid4x9(1, 5)
                    SheetLayout.SchemeGrid4x9(2, 6) = SheetLayout.SchemeGrid4x9(1, 6)
                    SheetLayout.SchemeGrid4x9(2, 7) = SheetLayout.SchemeGrid4x9(1, 7)
                    SheetLayout.SchemeGrid4x9(2, 8) = SheetLayout.SchemeGrid4x9(1, 8)

                    ' Row 2 gets rotation 0 in all eight cells, whatever row 1 holds.
                    SheetLayout.ValueGrid4x9(2, 1) = 0
                    SheetLayout.ValueGrid4x9(2, 2) = 0
                    SheetLayout.ValueGrid4x9(2, 3) = 0
                    SheetLayout.ValueGrid4x9(2, 4) = 0
                    SheetLayout.ValueGrid4x9(2, 5) = 0
                    SheetLayout.ValueGrid4x9(2, 6) = 0
                    SheetLayout.ValueGrid4x9(2, 7) = 0
                    SheetLayout.ValueGrid4x9(2, 8) = 0

                    ' Row 2 colours swap cells 1 and 2 and cells 3 and 4 and copy cells 5 to 8, so
                    ' the 111916 colours SteelBlue, SkyBlue, SkyBlue, SteelBlue in cells 1 to 4
                    ' become SkyBlue, SteelBlue, SteelBlue, SkyBlue.
                    SheetLayout.ColorGrid4x9(2, 1) = SheetLayout.ColorGrid4x9(1, 2)
                    SheetLayout.ColorGrid4x9(2, 2) = SheetLayout.ColorGrid4x9(1, 1)
                    SheetLayout.ColorGrid4x9(2, 3) = SheetLayout.ColorGrid4x9(1, 4)
                    SheetLayout.ColorGrid4x9(2, 4) = SheetLayout.ColorGrid4x9(1, 3)
                    SheetLayout.ColorGrid4x9(2, 5) = SheetLayout.ColorGrid4x9(1, 5)
                    SheetLayout.ColorGrid4x9(2, 6) = SheetLayout.ColorGrid4x9(1, 6)
                    SheetLayout.ColorGrid4x9(2, 7) = SheetLayout.ColorGrid4x9(1, 7)
                    SheetLayout.ColorGrid4x9(2, 8) = SheetLayout.ColorGrid4x9(1, 8)

                    ' Row 3 keeps cells 1, 2, 7 and 8 and fills cells 3 to 6 from row-1 cells 6,
                    ' 5, 4 and 3, so the example pages become 3,14,15,2,4,13,16,1.
                    SheetLayout.SchemeGrid4x9(3, 1) = SheetLayout.SchemeGrid4x9(1, 1)
                    SheetLayout.SchemeGrid4x9(3, 2) = SheetLayout.SchemeGrid4x9(1, 2)
                    SheetLayout.SchemeGrid4x9(3, 3) = SheetLayout.SchemeGrid4x9(1, 6)
                    SheetLayout.SchemeGrid4x9(3, 4) = SheetLayout.SchemeGrid4x9(1, 5)
                    SheetLayout.SchemeGrid4x9(3, 5) = SheetLayout.SchemeGrid4x9(1, 4)
                    SheetLayout.SchemeGrid4x9(3, 6) = SheetLayout.SchemeGrid4x9(1, 3)
                    SheetLayout.SchemeGrid4x9(3, 7) = SheetLayout.SchemeGrid4x9(1, 7)
                    SheetLayout.SchemeGrid4x9(3, 8) = SheetLayout.SchemeGrid4x9(1, 8)

                    ' Row 3 rotations are row 1's as they stand; with the 111916 rotations cells 1
                    ' to 4 stay 18 and cells 5 to 8 stay 0.
                    SheetLayout.ValueGrid4x9(3, 1) = SheetLayout.ValueGrid4x9(1, 1)
                    SheetLayout.ValueGrid4x9(3, 2) = SheetLayout.ValueGrid4x9(1, 2)
                    SheetLayout.ValueGrid4x9(3, 3) = SheetLayout.ValueGrid4x9(1, 3)
                    SheetLayout.ValueGrid4x9(3, 4) = SheetLayout.ValueGrid4x9(1, 4)
                    SheetLayout.ValueGrid4x9(3, 5) = SheetLayout.ValueGrid4x9(1, 5)
                    SheetLayout.ValueGrid4x9(3, 6) = SheetLayout.ValueGrid4x9(1, 6)
                    SheetLayout.ValueGrid4x9(3, 7) = SheetLayout.ValueGrid4x9(1, 7)
                    SheetLayout.ValueGrid4x9(3, 8) = SheetLayout.ValueGrid4x9(1, 8)

                    ' Row 3 colours fill cells 1 to 6 from row-1 cells 2, 1, 6, 5, 3 and 4, and
                    ' copy cells 7 and 8.
                    SheetLayout.ColorGrid4x9(3, 1) = SheetLayout.ColorGrid4x9(1, 2)
                    SheetLayout.ColorGrid4x9(3, 2) = SheetLayout.ColorGrid4x9(1, 1)
                    SheetLayout.ColorGrid4x9(3, 3) = SheetLayout.ColorGrid4x9(1, 6)
                    SheetLayout.ColorGrid4x9(3, 4) = SheetLayout.ColorGrid4x9(1, 5)
                    SheetLayout.ColorGrid4x9(3, 5) = SheetLayout.ColorGrid4x9(1, 3)
                    SheetLayout.ColorGrid4x9(3, 6) = SheetLayout.ColorGrid4x9(1, 4)
                    SheetLayout.ColorGrid4x9(3, 7) = SheetLayout.ColorGrid4x9(1, 7)
                    SheetLayout.ColorGrid4x9(3, 8) = SheetLayout.ColorGrid4x9(1, 8)


                End If

            End If

        End If

        ' This runs on every call, whether or not the branch above applied, so SchemeGrid4x9(0, 0)
        ' is 1 after any call.
        SheetLayout.SchemeGrid4x9(0, 0) = 1
    End Sub

    ''' <summary>
    ''' Colours the eight named page cells of the newest row, the nth argument going to the nth
    ''' cell, and stores the same colours in ColorGrid4x9(1, 1 to 8). It needs at least one row in
    ''' DataGridView_Skladka_M, because on an empty grid RowCount - 1 is -1 and the indexer throws.
    ''' </summary>
    Sub ApplyRowColors(ByVal color1 As Color, ByVal color2 As Color, ByVal color3 As Color, ByVal color4 As Color, ByVal color5 As Color, ByVal color6 As Color, ByVal color7 As Color, ByVal color8 As Color)
        Form_Glowna.DataGridView_Skladka_M.Item(StringTable.LookupText(15130), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = color1
        Form_Glowna.DataGridView_Skladka_M.Item(StringTable.LookupText(15146), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = color2
        Form_Glowna.DataGridView_Skladka_M.Item(StringTable.LookupText(15162), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = color3
        Form_Glowna.DataGridView_Skladka_M.Item(StringTable.LookupText(15178), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = color4
        Form_Glowna.DataGridView_Skladka_M.Item(StringTable.LookupText(15194), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = color5
        Form_Glowna.DataGridView_Skladka_M.Item(StringTable.LookupText(15210), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = color6
        Form_Glowna.DataGridView_Skladka_M.Item(StringTable.LookupText(15226), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = color7
        Form_Glowna.DataGridView_Skladka_M.Item(StringTable.LookupText(15242), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = color8

        ' Row 1 of ColorGrid4x9 is what MirrorStitchedSignatureGrid copies into rows 2 and 3, so
        ' this call must come before that one.
        SheetLayout.ColorGrid4x9(1, 1) = color1
        SheetLayout.ColorGrid4x9(1, 2) = color2
        SheetLayout.ColorGrid4x9(1, 3) = color3
        SheetLayout.ColorGrid4x9(1, 4) = color4
        SheetLayout.ColorGrid4x9(1, 5) = color5
        SheetLayout.ColorGrid4x9(1, 6) = color6
        SheetLayout.ColorGrid4x9(1, 7) = color7
        SheetLayout.ColorGrid4x9(1, 8) = color8
    End Sub

    ''' <summary>
    ''' Writes eight rotations into the newest row of DataGridView_Obroty_M and into ValueGrid4x9
    ''' row 1. It uses that grid's own RowCount - 1, so it lines up with the page row only because
    ''' every caller adds a row to both grids at once.
    ''' </summary>
    Sub SetTurnoverRowValues(ByVal rotation1 As Integer, ByVal rotation2 As Integer, ByVal rotation3 As Integer, ByVal rotation4 As Integer, ByVal rotation5 As Integer, ByVal rotation6 As Integer, ByVal rotation7 As Integer, ByVal rotation8 As Integer)
        Form_Glowna.DataGridView_Obroty_M.Item(StringTable.LookupText(15130), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = rotation1
        Form_Glowna.DataGridView_Obroty_M.Item(StringTable.LookupText(15146), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = rotation2
        Form_Glowna.DataGridView_Obroty_M.Item(StringTable.LookupText(15162), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = rotation3
        Form_Glowna.DataGridView_Obroty_M.Item(StringTable.LookupText(15178), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = rotation4
        Form_Glowna.DataGridView_Obroty_M.Item(StringTable.LookupText(15194), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = rotation5
        Form_Glowna.DataGridView_Obroty_M.Item(StringTable.LookupText(15210), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = rotation6
        Form_Glowna.DataGridView_Obroty_M.Item(StringTable.LookupText(15226), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = rotation7
        Form_Glowna.DataGridView_Obroty_M.Item(StringTable.LookupText(15242), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = rotation8

        ' ValueGrid4x9 row 1 takes the arguments directly; only SaveSignatureRowValues reads its
        ' values back from the cells.
        SheetLayout.ValueGrid4x9(1, 1) = rotation1
        SheetLayout.ValueGrid4x9(1, 2) = rotation2
        SheetLayout.ValueGrid4x9(1, 3) = rotation3
        SheetLayout.ValueGrid4x9(1, 4) = rotation4
        SheetLayout.ValueGrid4x9(1, 5) = rotation5
        SheetLayout.ValueGrid4x9(1, 6) = rotation6
        SheetLayout.ValueGrid4x9(1, 7) = rotation7
        SheetLayout.ValueGrid4x9(1, 8) = rotation8
    End Sub

    ''' <summary>
    ''' Writes the eight page numbers into the newest row of DataGridView_Skladka_M and then reads
    ''' them back from those cells into SchemeGrid4x9 row 1. The row must already exist, because the
    ''' target is always RowCount - 1. The nth argument goes to the nth named column and to
    ''' SchemeGrid4x9(1, n).
    ''' </summary>
    Sub SaveSignatureRowValues(ByVal page1 As Integer, ByVal page2 As Integer, ByVal page3 As Integer, ByVal page4 As Integer, ByVal page5 As Integer, ByVal page6 As Integer, ByVal page7 As Integer, ByVal page8 As Integer)
        Form_Glowna.DataGridView_Skladka_M.Item(StringTable.LookupText(15130), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = page1
        Form_Glowna.DataGridView_Skladka_M.Item(StringTable.LookupText(15146), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = page2
        Form_Glowna.DataGridView_Skladka_M.Item(StringTable.LookupText(15162), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = page3
        Form_Glowna.DataGridView_Skladka_M.Item(StringTable.LookupText(15178), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = page4
        Form_Glowna.DataGridView_Skladka_M.Item(StringTable.LookupText(15194), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = page5
        Form_Glowna.DataGridView_Skladka_M.Item(StringTable.LookupText(15210), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = page6
        Form_Glowna.DataGridView_Skladka_M.Item(StringTable.LookupText(15226), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = page7
        Form_Glowna.DataGridView_Skladka_M.Item(StringTable.LookupText(15242), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = page8

        SheetLayout.SchemeGrid4x9(1, 1) = Form_Glowna.DataGridView_Skladka_M.Item(StringTable.LookupText(15130), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value
        SheetLayout.SchemeGrid4x9(1, 2) = Form_Glowna.DataGridView_Skladka_M.Item(StringTable.LookupText(15146), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value
        SheetLayout.SchemeGrid4x9(1, 3) = Form_Glowna.DataGridView_Skladka_M.Item(StringTable.LookupText(15162), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value
        SheetLayout.SchemeGrid4x9(1, 4) = Form_Glowna.DataGridView_Skladka_M.Item(StringTable.LookupText(15178), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value
        SheetLayout.SchemeGrid4x9(1, 5) = Form_Glowna.DataGridView_Skladka_M.Item(StringTable.LookupText(15194), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value
        SheetLayout.SchemeGrid4x9(1, 6) = Form_Glowna.DataGridView_Skladka_M.Item(StringTable.LookupText(15210), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value
        SheetLayout.SchemeGrid4x9(1, 7) = Form_Glowna.DataGridView_Skladka_M.Item(StringTable.LookupText(15226), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value
        SheetLayout.SchemeGrid4x9(1, 8) = Form_Glowna.DataGridView_Skladka_M.Item(StringTable.LookupText(15242), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value
    End Sub

    'Dodanie spadów zwykłch
    Public Sub BuildSignatureLayout(ByVal firstPage As Integer, ByVal lastPage As Integer, ByVal signatureNumber As Integer, ByVal plainNumber As Boolean)
        ' Writes two rows per sheet for the sheets ScaleFactor to NumerArkuszaStop. The checked
        ' card button builds Layout5x2 first, with four page numbers for each sheet w in column w,
        ' and the scheme cases then spread those pages over the cells.
        Dim NumerArkuszaStop As Integer = 0
        ' Counter is reset to 0. This method does not read it, but the ANA formulas of the Append
        ' methods do.
        SheetLayout.Counter = 0
        Dim w As Integer = 0
        Dim j As Integer = 0
        Dim naklad As Integer = 0

        ' ScaleFactor is the first sheet the loop at the end visits, and RowSpacing receives
        ' lastPage. Both overwrite page numbers that the Append methods may have left in these
        ' shared fields.
        SheetLayout.ScaleFactor = firstPage
        SheetLayout.RowSpacing = lastPage

        ' KartyPowielone pairs two pages from the front with two from the back on each sheet:
        ' lastPage 16 gives four sheets, sheet 1 with pages 1, 2, 15, 16 and sheet 4 with 7, 8, 9,
        ' 10.
        If Form_Glowna.ButtonItem_KartyPowielone.Checked = True Then
            ReDim SheetLayout.Layout5x2(4, lastPage \ 4)
            For w = 1 To lastPage \ 4 Step 1
                SheetLayout.Layout5x2(1, w) = ((2 * w) - 2) + 1
                SheetLayout.Layout5x2(2, w) = ((2 * w) - 2) + 2
                SheetLayout.Layout5x2(3, w) = (lastPage - (2 * w)) + 1
                SheetLayout.Layout5x2(4, w) = (lastPage - (2 * w)) + 2
            Next
            NumerArkuszaStop = lastPage \ 4
        End If

        ' SzytoKlejonaCyfra counts the front pages from firstPage and sizes the table by
        ' SettingsFileWriter.Counter: firstPage 5, lastPage 12 and Counter 2 give sheets 5, 6, 11,
        ' 12 and 7, 8, 9, 10. The sheet count is (12 - 5 + 1) \ 4 = 2 and the loop starts at sheet
        ' 1, so NumerArkuszaStop must not exceed SettingsFileWriter.Counter or Layout5x2 is read
        ' past its end.
        If Form_Glowna.ButtonItem_SzytoKlejonaCyfra.Checked = True Then
            ReDim SheetLayout.Layout5x2(4, SettingsFileWriter.Counter)
            For w = 1 To SettingsFileWriter.Counter Step 1
                SheetLayout.Layout5x2(1, w) = ((2 * w) - 2 + 0 + firstPage)
                SheetLayout.Layout5x2(2, w) = ((2 * w) - 1 + 0 + firstPage)
                SheetLayout.Layout5x2(3, w) = (lastPage - (2 * w)) + 1
                SheetLayout.Layout5x2(4, w) = (lastPage - (2 * w)) + 2
            Next
            NumerArkuszaStop = (lastPage - firstPage + 1) \ 4
            SheetLayout.ScaleFactor = 1
        End If

        ' KartyPowieloneK makes lastPage \ 2 sheets, so lastPage 8 gives 1, 2, 7, 8 for sheet 1
        ' and 3, 4, 5, 6 for sheet 2. With none of the three buttons checked NumerArkuszaStop
        ' stays 0 and a firstPage of 1 or more writes no rows; with more than one checked, the
        ' later block's table and sheet count replace the earlier one's.
        If Form_Glowna.ButtonItem_KartyPowieloneK.Checked = True Then
            ReDim SheetLayout.Layout5x2(4, lastPage \ 2)
            For w = 1 To lastPage \ 2 Step 1
                SheetLayout.Layout5x2(1, w) = ((2 * w) - 1) - 0
                SheetLayout.Layout5x2(2, w) = ((2 * w) - 1) + 1
                SheetLayout.Layout5x2(3, w) = (lastPage - (2 * w)) + 1
                SheetLayout.Layout5x2(4, w) = (lastPage - (2 * w)) + 2
            Next
            NumerArkuszaStop = lastPage \ 2
        End If

        ' Each sheet w gives two rows, naklad 1 and 2, and both read column w of Layout5x2; a w of
        ' 0 reads column 0, which ReDim leaves at 0.
        For w = SheetLayout.ScaleFactor To NumerArkuszaStop
            For naklad = 1 To 2 Step 1
                Form_Glowna.DataGridView_Skladka_M.RowCount = Form_Glowna.DataGridView_Skladka_M.RowCount + 1
                Form_Glowna.DataGridView_Obroty_M.RowCount = Form_Glowna.DataGridView_Obroty_M.RowCount + 1

                ' The two rows of a sheet share one ColumQ number. On an empty grid the first row
                ' gets 1; after that naklad 1 adds one to the previous row's number and naklad 2
                ' repeats it, so two sheets on an empty grid give 1, 1, 2, 2.
                If Form_Glowna.DataGridView_Skladka_M.RowCount = 1 Then
                    Form_Glowna.DataGridView_Skladka_M.Item(ColumN, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Form_Glowna.DataGridView_Skladka_M.RowCount
                    Form_Glowna.DataGridView_Skladka_M.Item(ColumQ, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 1
                Else
                    Form_Glowna.DataGridView_Skladka_M.Item(ColumN, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Form_Glowna.DataGridView_Skladka_M.RowCount
                    If naklad = 1 Then
                        Form_Glowna.DataGridView_Skladka_M.Item(ColumQ, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Val(Form_Glowna.DataGridView_Skladka_M.Item(ColumQ, Form_Glowna.DataGridView_Skladka_M.RowCount - 2).Value) + 1
                    End If
                    If naklad = 2 Then
                        Form_Glowna.DataGridView_Skladka_M.Item(ColumQ, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Val(Form_Glowna.DataGridView_Skladka_M.Item(ColumQ, Form_Glowna.DataGridView_Skladka_M.RowCount - 2).Value)
                    End If
                    ' SzytoKlejonaCyfra replaces that number with the sheet number w, except on
                    ' the grid's very first row, which keeps 1.
                    If Form_Glowna.ButtonItem_SzytoKlejonaCyfra.Checked = True Then
                        Form_Glowna.DataGridView_Skladka_M.Item(ColumQ, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = w
                    End If
                End If

                ' ColumB holds signatureNumber as a number when plainNumber is True, and otherwise
                ' as text followed by txtNskladka.
                If plainNumber = True Then
                    Form_Glowna.DataGridView_Skladka_M.Item(ColumB, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = signatureNumber
                Else
                    Form_Glowna.DataGridView_Skladka_M.Item(ColumB, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = CStr(signatureNumber) & Messages.txtNskladka
                End If
                Form_Glowna.DataGridView_Skladka_M.Item(ColumC, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = True
                ' ColumG records whether this is the first or second row of the sheet.
                Form_Glowna.DataGridView_Skladka_M.Item(ColumG, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = naklad
                Form_Glowna.DataGridView_Skladka_M.Item(StringTable.LookupText(56644), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.LookupText(56546)

                If ImpositionHelper.ModeName = StringTable.LookupText(28476) Then
                    ' Naklad 1 uses Layout5x2 rows 1 and 4 and naklad 2 rows 2 and 3. With
                    ' KartyPowielone, lastPage 16 and sheet 1, case 106598 writes
                    ' 16,1,16,1,1,16,1,16 and then 2,15,2,15,15,2,15,2, turning the last four
                    ' cells 18 in both rows. A scheme matched by no case leaves the page cells
                    ' empty.
                    Select Case SheetLayout.FoldingSchemeParts(0)
                        'spad zwykły
                        Case StringTable.LookupText(106598)
                            If naklad = 1 Then
                                ApplyRowColors(Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold, Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod)
                                SetTurnoverRowValues(0, 0, 0, 0, 18, 18, 18, 18)
                                SaveSignatureRowValues(SheetLayout.Layout5x2(4, w), SheetLayout.Layout5x2(1, w), SheetLayout.Layout5x2(4, w), SheetLayout.Layout5x2(1, w), SheetLayout.Layout5x2(1, w), SheetLayout.Layout5x2(4, w), SheetLayout.Layout5x2(1, w), SheetLayout.Layout5x2(4, w))
                            End If
                            If naklad = 2 Then
                                ApplyRowColors(Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold)
                                SetTurnoverRowValues(0, 0, 0, 0, 18, 18, 18, 18)
                                SaveSignatureRowValues(SheetLayout.Layout5x2(2, w), SheetLayout.Layout5x2(3, w), SheetLayout.Layout5x2(2, w), SheetLayout.Layout5x2(3, w), SheetLayout.Layout5x2(3, w), SheetLayout.Layout5x2(2, w), SheetLayout.Layout5x2(3, w), SheetLayout.Layout5x2(2, w))
                            End If

                        ' 106642 swaps the two pages' places in each row and turns the first four
                        ' cells 18 instead of the last four.
                        Case StringTable.LookupText(106642)
                            If naklad = 1 Then
                                ApplyRowColors(Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold)
                                SetTurnoverRowValues(18, 18, 18, 18, 0, 0, 0, 0)
                                SaveSignatureRowValues(SheetLayout.Layout5x2(1, w), SheetLayout.Layout5x2(4, w), SheetLayout.Layout5x2(1, w), SheetLayout.Layout5x2(4, w), SheetLayout.Layout5x2(4, w), SheetLayout.Layout5x2(1, w), SheetLayout.Layout5x2(4, w), SheetLayout.Layout5x2(1, w))
                            End If
                            If naklad = 2 Then
                                ApplyRowColors(Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold, Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod)
                                SetTurnoverRowValues(18, 18, 18, 18, 0, 0, 0, 0)
                                SaveSignatureRowValues(SheetLayout.Layout5x2(3, w), SheetLayout.Layout5x2(2, w), SheetLayout.Layout5x2(3, w), SheetLayout.Layout5x2(2, w), SheetLayout.Layout5x2(2, w), SheetLayout.Layout5x2(3, w), SheetLayout.Layout5x2(2, w), SheetLayout.Layout5x2(3, w))
                            End If

                        ' 106686 keeps the same alternation across all eight cells, with no change
                        ' between the halves, and turns no cell.
                        Case StringTable.LookupText(106686)
                            If naklad = 1 Then
                                ApplyRowColors(Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold)
                                SetTurnoverRowValues(0, 0, 0, 0, 0, 0, 0, 0)
                                SaveSignatureRowValues(SheetLayout.Layout5x2(4, w), SheetLayout.Layout5x2(1, w), SheetLayout.Layout5x2(4, w), SheetLayout.Layout5x2(1, w), SheetLayout.Layout5x2(4, w), SheetLayout.Layout5x2(1, w), SheetLayout.Layout5x2(4, w), SheetLayout.Layout5x2(1, w))
                            End If
                            If naklad = 2 Then
                                ApplyRowColors(Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod)
                                SetTurnoverRowValues(0, 0, 0, 0, 0, 0, 0, 0)
                                SaveSignatureRowValues(SheetLayout.Layout5x2(2, w), SheetLayout.Layout5x2(3, w), SheetLayout.Layout5x2(2, w), SheetLayout.Layout5x2(3, w), SheetLayout.Layout5x2(2, w), SheetLayout.Layout5x2(3, w), SheetLayout.Layout5x2(2, w), SheetLayout.Layout5x2(3, w))
                            End If

                    End Select
                End If

                ' Mode 17202 uses the 28476 page orders for 106598 and 106642 with rotations
                ' alternating 91 and 27, the 106642 rows starting with 27. 106686 puts one page in
                ' the first four cells and the other in the last four, turning naklad 1 rows 27
                ' and naklad 2 rows 91.
                If ImpositionHelper.ModeName = StringTable.LookupText(17202) Then
                    Select Case SheetLayout.FoldingSchemeParts(0)
                        Case StringTable.LookupText(106598)
                            If naklad = 1 Then
                                ApplyRowColors(Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold, Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod)
                                SetTurnoverRowValues(91, 27, 91, 27, 91, 27, 91, 27)
                                SaveSignatureRowValues(SheetLayout.Layout5x2(4, w), SheetLayout.Layout5x2(1, w), SheetLayout.Layout5x2(4, w), SheetLayout.Layout5x2(1, w), SheetLayout.Layout5x2(1, w), SheetLayout.Layout5x2(4, w), SheetLayout.Layout5x2(1, w), SheetLayout.Layout5x2(4, w))
                            End If
                            If naklad = 2 Then
                                ApplyRowColors(Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold)
                                SetTurnoverRowValues(91, 27, 91, 27, 91, 27, 91, 27)
                                SaveSignatureRowValues(SheetLayout.Layout5x2(2, w), SheetLayout.Layout5x2(3, w), SheetLayout.Layout5x2(2, w), SheetLayout.Layout5x2(3, w), SheetLayout.Layout5x2(3, w), SheetLayout.Layout5x2(2, w), SheetLayout.Layout5x2(3, w), SheetLayout.Layout5x2(2, w))
                            End If

                        Case StringTable.LookupText(106642)
                            If naklad = 1 Then
                                ApplyRowColors(Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold)
                                SetTurnoverRowValues(27, 91, 27, 91, 27, 91, 27, 91)
                                SaveSignatureRowValues(SheetLayout.Layout5x2(1, w), SheetLayout.Layout5x2(4, w), SheetLayout.Layout5x2(1, w), SheetLayout.Layout5x2(4, w), SheetLayout.Layout5x2(4, w), SheetLayout.Layout5x2(1, w), SheetLayout.Layout5x2(4, w), SheetLayout.Layout5x2(1, w))
                            End If
                            If naklad = 2 Then
                                ApplyRowColors(Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold, Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod)
                                SetTurnoverRowValues(27, 91, 27, 91, 27, 91, 27, 91)
                                SaveSignatureRowValues(SheetLayout.Layout5x2(3, w), SheetLayout.Layout5x2(2, w), SheetLayout.Layout5x2(3, w), SheetLayout.Layout5x2(2, w), SheetLayout.Layout5x2(2, w), SheetLayout.Layout5x2(3, w), SheetLayout.Layout5x2(2, w), SheetLayout.Layout5x2(3, w))
                            End If

                        Case StringTable.LookupText(106686)
                            If naklad = 1 Then
                                ApplyRowColors(Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Goldenrod, Color.Goldenrod)
                                SetTurnoverRowValues(27, 27, 27, 27, 27, 27, 27, 27)
                                SaveSignatureRowValues(SheetLayout.Layout5x2(1, w), SheetLayout.Layout5x2(1, w), SheetLayout.Layout5x2(1, w), SheetLayout.Layout5x2(1, w), SheetLayout.Layout5x2(4, w), SheetLayout.Layout5x2(4, w), SheetLayout.Layout5x2(4, w), SheetLayout.Layout5x2(4, w))
                            End If
                            If naklad = 2 Then
                                ApplyRowColors(Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Goldenrod, Color.Goldenrod)
                                SetTurnoverRowValues(91, 91, 91, 91, 91, 91, 91, 91)
                                SaveSignatureRowValues(SheetLayout.Layout5x2(2, w), SheetLayout.Layout5x2(2, w), SheetLayout.Layout5x2(2, w), SheetLayout.Layout5x2(2, w), SheetLayout.Layout5x2(3, w), SheetLayout.Layout5x2(3, w), SheetLayout.Layout5x2(3, w), SheetLayout.Layout5x2(3, w))
                            End If

                    End Select
                End If

                For j = 1 To (SheetLayout.SignatureSize / 2) Step 1
                    Form_Glowna.DataGridView_Skladka_M.Item(SheetLayout.PageColumnName(j), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = Form_Glowna.DataGridView_Skladka_M.Item(SheetLayout.PageColumnName(j), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor
                    Form_Glowna.DataGridView_Skladka_M.Item(SheetLayout.PageColumnName(j), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = Color.Black

                Next
            Next
        Next

    End Sub

    'Dodanie spadów zwykłch
    Public Sub BuildDefaultLayout()
        ' Counter is reset to 0 as in BuildSignatureLayout; this method does not read it.
        SheetLayout.Counter = 0
        Dim w As Integer = 0
        Dim j As Integer = 0
        Dim t As Integer = 0

        ' ScaleFactor and RowSpacing serve as the loop bounds below and overwrite any page numbers
        ' left in them.
        SheetLayout.ScaleFactor = 1
        SheetLayout.RowSpacing = SheetLayout.LastMarkerIndex

        ' Two rows per step of w, from 1 to LastMarkerIndex in steps of 2, so LastMarkerIndex 8
        ' gives eight rows holding pages 1 to 8 in turn. An odd LastMarkerIndex such as 7 still
        ' reaches w = 7 and so also writes page 8.
        For w = SheetLayout.ScaleFactor To SheetLayout.RowSpacing Step 2
            For t = 1 To 2 Step 1
                Form_Glowna.DataGridView_Skladka_M.RowCount = Form_Glowna.DataGridView_Skladka_M.RowCount + 1
                Form_Glowna.DataGridView_Obroty_M.RowCount = Form_Glowna.DataGridView_Obroty_M.RowCount + 1

                ' Same numbering as in BuildSignatureLayout: the two rows of each step share one
                ' ColumQ number, and the first row of an empty grid gets 1.
                If Form_Glowna.DataGridView_Skladka_M.RowCount = 1 Then
                    Form_Glowna.DataGridView_Skladka_M.Item(ColumN, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Form_Glowna.DataGridView_Skladka_M.RowCount
                    Form_Glowna.DataGridView_Skladka_M.Item(ColumQ, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 1
                Else
                    Form_Glowna.DataGridView_Skladka_M.Item(ColumN, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Form_Glowna.DataGridView_Skladka_M.RowCount
                    If t = 1 Then
                        Form_Glowna.DataGridView_Skladka_M.Item(ColumQ, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Val(Form_Glowna.DataGridView_Skladka_M.Item(ColumQ, Form_Glowna.DataGridView_Skladka_M.RowCount - 2).Value) + 1
                    End If
                    If t = 2 Then
                        Form_Glowna.DataGridView_Skladka_M.Item(ColumQ, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Val(Form_Glowna.DataGridView_Skladka_M.Item(ColumQ, Form_Glowna.DataGridView_Skladka_M.RowCount - 2).Value)
                    End If

                End If

                Form_Glowna.DataGridView_Skladka_M.Item(ColumC, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = True
                ' ColumG holds t, the row's place within its step.
                Form_Glowna.DataGridView_Skladka_M.Item(ColumG, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = t
                Form_Glowna.DataGridView_Skladka_M.Item(StringTable.LookupText(56644), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = StringTable.LookupText(56556)

                'Dla ZW
                ApplyRowColors(Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold)

                ' The first row of a step shows page w in all eight cells and the second shows w +
                ' 1, so step w = 3 gives a row of 3s and then a row of 4s.
                If t = 1 Then
                    'Kolor strony skladki nr = arkusz druku
                    SaveSignatureRowValues(w, w, w, w, w, w, w, w)
                End If

                If t = 2 Then
                    SaveSignatureRowValues(w + 1, w + 1, w + 1, w + 1, w + 1, w + 1, w + 1, w + 1)
                End If

                ' Colours and page numbers are written whatever the mode, but rotations only for
                ' the cases below. An unlisted sewing type in mode 28476 leaves the rotation cells
                ' empty and ValueGrid4x9 row 1 unchanged.
                If ImpositionHelper.ModeName = StringTable.LookupText(28476) Then
                    ' 106598 alternates 18 and 0 across the cells, starting with 18 on the first
                    ' row and 0 on the second; 106642 writes 0 in every cell of both rows.
                    Select Case SheetLayout.FoldingSchemeParts(0)
                        Case StringTable.LookupText(106598)
                            If t = 1 Then
                                SetTurnoverRowValues(18, 0, 18, 0, 18, 0, 18, 0)
                            End If
                            If t = 2 Then
                                SetTurnoverRowValues(0, 18, 0, 18, 0, 18, 0, 18)
                            End If

                        Case StringTable.LookupText(106642)
                            If t = 1 Then
                                SetTurnoverRowValues(0, 0, 0, 0, 0, 0, 0, 0)
                            End If
                            If t = 2 Then
                                SetTurnoverRowValues(0, 0, 0, 0, 0, 0, 0, 0)
                            End If
                    End Select
                End If

                ' Mode 17202 turns the first four cells 27 and the last four 91 on the first row
                ' and the reverse on the second, whatever the scheme.
                If ImpositionHelper.ModeName = StringTable.LookupText(17202) Then
                    If t = 1 Then
                        SetTurnoverRowValues(27, 27, 27, 27, 91, 91, 91, 91)
                    End If
                    If t = 2 Then
                        SetTurnoverRowValues(91, 91, 91, 91, 27, 27, 27, 27)
                    End If
                End If

                For j = 1 To (SheetLayout.SignatureSize / 2) Step 1
                    Form_Glowna.DataGridView_Skladka_M.Item(SheetLayout.PageColumnName(j), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = Form_Glowna.DataGridView_Skladka_M.Item(SheetLayout.PageColumnName(j), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor
                    Form_Glowna.DataGridView_Skladka_M.Item(SheetLayout.PageColumnName(j), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = Color.Black
                Next
            Next


        Next
    End Sub

    ' Rows of a 12-page signature holding fewer pages: ten, eight, six, four or two.
    Public Sub AppendTenPageRow(ByVal startPage As Integer, ByVal endPage As Integer, ByVal labelText As String, ByVal nameText As String, ByVal extraText As String)
        ' Ten pages cover more than the eight cells of SignatureSize 16, so only the first eight
        ' show there; a larger SignatureSize repeats them from the start.
        AppendPageRow(10, Color.DarkKhaki, startPage, endPage, labelText, nameText)
    End Sub

    Public Sub AppendEightPageRow(ByVal startPage As Integer, ByVal endPage As Integer, ByVal labelText As String, ByVal nameText As String, ByVal extraText As String)
        AppendPageRow(8, Color.YellowGreen, startPage, endPage, labelText, nameText)
    End Sub

    Public Sub AppendSixPageRow(ByVal startPage As Integer, ByVal endPage As Integer, ByVal labelText As String, ByVal nameText As String, ByVal extraText As String)
        AppendPageRow(6, Color.Tan, startPage, endPage, labelText, nameText)
    End Sub

    Public Sub AppendFourPageRow(ByVal startPage As Integer, ByVal endPage As Integer, ByVal labelText As String, ByVal nameText As String, ByVal extraText As String)
        AppendPageRow(4, Color.SkyBlue, startPage, endPage, labelText, nameText)
    End Sub

    Public Sub AppendTwoPageRow(ByVal startPage As Integer, ByVal endPage As Integer, ByVal labelText As String, ByVal nameText As String, ByVal extraText As String)
        ' Two pages repeat across the cells, so SignatureSize 16 shows the pair four times.
        AppendPageRow(2, Color.Gold, startPage, endPage, labelText, nameText)
    End Sub

    ''' <summary>
    ''' One row of pageCount pages, placed as the Gold, SkyBlue and YellowGreen rows place theirs:
    ''' around the middle of LastMarkerIndex (ANA), consecutive from startPage (AOA), or half from
    ''' each end of the range (AWA and sewn-glued). The pages repeat across the SignatureSize / 2
    ''' page cells, as the shorter rows do.
    ''' </summary>
    Private Sub AppendPageRow(ByVal pageCount As Integer, ByVal rowColor As Color, ByVal startPage As Integer, ByVal endPage As Integer, ByVal labelText As String, ByVal nameText As String)
        ' pages is used from index 1 to pageCount, and index 0 stays unused. A page stays 0 when
        ' none of the binding buttons below is checked, and when several are checked the last
        ' matching check sets it.
        Dim pages(pageCount) As Integer
        Dim j As Integer
        For j = 1 To pageCount
            ' ANA: LastMarkerIndex 16, pageCount 4 and Counter 0 give 7, 8, 9, 10, the same four
            ' pages AppendSkyBlueSignatureRow works out with BackPageCount 4.
            If Form_Glowna.ButtonItem_KlejonaANA.Checked = True Or Form_Glowna.ButtonItem_ZeszytowaANA.Checked = True Then pages(j) = (SheetLayout.LastMarkerIndex / 2) - (pageCount / 2) + j + SheetLayout.Counter
            ' AOA: startPage 5 with pageCount 6 gives 5 to 10.
            If Form_Glowna.ButtonItem_KlejonaAOA.Checked = True Then pages(j) = startPage + j - 1
            ' AWA and sewn-glued: the first half counts up from startPage and the second half ends
            ' at endPage, so startPage 1, endPage 16 and pageCount 4 give 1, 2, 15, 16.
            If Form_Glowna.ButtonItem_ZeszytowaAWA.Checked = True Or Form_Glowna.ButtonItem_SzytoKlejona.Checked = True Then
                If j <= pageCount / 2 Then pages(j) = startPage + j - 1 Else pages(j) = endPage - pageCount + j
            End If
        Next

        Form_Glowna.DataGridView_Skladka_M.RowCount = Form_Glowna.DataGridView_Skladka_M.RowCount + 1
        Form_Glowna.DataGridView_Obroty_M.RowCount = Form_Glowna.DataGridView_Obroty_M.RowCount + 1
        ' The row index is read once, right after both grids grow, and used for every write below.
        Dim row As Integer = Form_Glowna.DataGridView_Skladka_M.RowCount - 1

        Form_Glowna.DataGridView_Skladka_M.Item(ColumN, row).Value = Form_Glowna.DataGridView_Skladka_M.RowCount
        Form_Glowna.DataGridView_Skladka_M.Item(ColumC, row).Value = True
        Form_Glowna.DataGridView_Skladka_M.Item(ColumQ, row).Value = labelText
        Form_Glowna.DataGridView_Skladka_M.Item(ColumB, row).Value = nameText
        Form_Glowna.DataGridView_Skladka_M.Item(ColumG, row).Value = StringTable.LookupText(117104)
        ' Same running ANA number as in the other Append methods, read from the row above; the
        ' first row gets 1.
        If Form_Glowna.ButtonItem_KlejonaANA.Checked = True Or Form_Glowna.ButtonItem_ZeszytowaANA.Checked = True Then
            If row = 0 Then
                Form_Glowna.DataGridView_Skladka_M.Item(ColumQ, row).Value = CStr(1) & Messages.txtNnawias
            Else
                Form_Glowna.DataGridView_Skladka_M.Item(ColumQ, row).Value = CStr(CInt(Val(Form_Glowna.DataGridView_Skladka_M.Item(ColumQ, row - 1).Value)) + 1) & Messages.txtNnawias
            End If
        End If

        Form_Glowna.DataGridView_Skladka_M.Item(0, row).Style.BackColor = rowColor
        For j = 1 To 4 Step 1
            Form_Glowna.DataGridView_Skladka_M.Item(j, row).Style.BackColor = Color.LightGray
        Next
        ' The page cell count is half of SignatureSize, so SignatureSize 16 gives 8 cells.
        Dim cells As Integer = SheetLayout.SignatureSize / 2
        For j = 1 To cells
            ' (j - 1) Mod pageCount + 1 cycles through the pages: pageCount 2 over 8 cells picks
            ' pages 1,2,1,2,1,2,1,2 of the list, and pageCount 10 over 8 cells uses the first
            ' eight.
            Dim page As Integer = pages((j - 1) Mod pageCount + 1)
            Form_Glowna.DataGridView_Skladka_M.Item(SheetLayout.PageColumnName(j), row).Value = page
            ' Back and selection colours are set together here, so no separate loop to copy them
            ' is needed.
            Form_Glowna.DataGridView_Skladka_M.Item(SheetLayout.PageColumnName(j), row).Style.BackColor = rowColor
            Form_Glowna.DataGridView_Skladka_M.Item(SheetLayout.PageColumnName(j), row).Style.SelectionBackColor = rowColor
            Form_Glowna.DataGridView_Skladka_M.Item(SheetLayout.PageColumnName(j), row).Style.SelectionForeColor = Color.Black
            ' Mode 28476 turns the first half 18 and the second 0; mode 17202 alternates 91 and 27.
            Dim turn As Integer = 0
            If ImpositionHelper.ModeName = StringTable.LookupText(28476) And j <= cells / 2 Then turn = 18
            ' Any other mode leaves turn 0 in every cell; with 8 cells mode 28476 turns cells 1 to
            ' 4 and mode 17202 gives 91 to odd cells and 27 to even ones.
            If ImpositionHelper.ModeName = StringTable.LookupText(17202) Then turn = IIf(j Mod 2 = 1, 91, 27)
            Form_Glowna.DataGridView_Obroty_M.Item(SheetLayout.PageColumnName(j), row).Value = turn
            ' Row 1 of the layout arrays is filled here directly rather than through the three
            ' helpers, and only up to the cell count, so with fewer than eight cells the remaining
            ' entries keep earlier values.
            SheetLayout.SchemeGrid4x9(1, j) = page
            SheetLayout.ColorGrid4x9(1, j) = rowColor
            SheetLayout.ValueGrid4x9(1, j) = turn
        Next
        Form_Glowna.DataGridView_Skladka_M.Item(0, row).Style.SelectionBackColor = rowColor
        Form_Glowna.DataGridView_Skladka_M.Item(0, row).Style.SelectionForeColor = Color.Black
    End Sub

End Module
End Namespace
