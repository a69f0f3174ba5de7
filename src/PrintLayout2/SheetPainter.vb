' Builds rows on Form_Glowna's DataGridView_Skladka_M and adds one matching row to
' DataGridView_Obroty_M each time. In DataGridView_Skladka_M, each row puts page numbers and
' colours into four named page columns. The row in DataGridView_Obroty_M holds one integer per
' page column. Where the pages go depends on the checked ButtonItem options, on
' ImpositionHelper.ModeName compared with two looked-up texts, and on
' SheetLayout.OrientationCodes(0). Page numbers pass through shared SheetLayout fields such as
' ScaleFactor, the Margin fields, RowSpacing and Counter; one call sets them and a later call may
' read them again when no option resets them. Each builder grows both grids by one row before
' calling the three Set helpers, because those helpers write to the last row of each grid.
Imports Impozycjoner
Imports PrintLayout
Imports Imposition
Imports SettingsExport

Namespace PrintLayout2
Module SheetPainter
    ''' <summary>
    ''' Adds one row for a sheet of four pages. The four page numbers are first derived into
    ''' SheetLayout.ScaleFactor, MarginTop, MarginBottom and MarginLeft from the checked option.
    ''' They are then written to the page columns in an order picked by the orientation code. The
    ''' sheetLabel argument survives only when neither ButtonItem_KlejonaANA nor
    ''' ButtonItem_ZeszytowaANA is checked.
    ''' </summary>
    Public Sub AddSignatureRow(firstPage As Integer, lastPage As Integer, sheetLabel As String, signatureName As String, note As String)
        Dim column As Integer = 0

        ' Example with LastMarkerIndex 32, BackPageCount 4 and Counter 0: ScaleFactor is 16 - 2 +
        ' 1 = 15, MarginLeft is 15 + 4 - 1 = 18, MarginTop is 16 and MarginBottom is 17. Each line
        ' reads the ones above it, so the order of these assignments matters. Counter is added
        ' again in each later line, on top of what it already put into ScaleFactor.
        If Form_Glowna.ButtonItem_KlejonaANA.Checked = True Or Form_Glowna.ButtonItem_ZeszytowaANA.Checked = True Then
            SheetLayout.ScaleFactor = (SheetLayout.LastMarkerIndex / 2 - SheetLayout.BackPageCount / 2 + 1 + SheetLayout.Counter)
            SheetLayout.MarginLeft = SheetLayout.ScaleFactor + SheetLayout.BackPageCount - 1 + SheetLayout.Counter
            SheetLayout.MarginTop = SheetLayout.ScaleFactor + 1 + SheetLayout.Counter
            SheetLayout.MarginBottom = SheetLayout.MarginLeft - 1 + SheetLayout.Counter
        End If

        ' The option blocks run in sequence and do not exclude each other, so when several buttons
        ' are checked the last matching block wins. With firstPage 5 this block gives ScaleFactor
        ' 5, MarginTop 6, MarginBottom 7 and MarginLeft 8, four consecutive pages. When no block
        ' matches, the four fields keep whatever an earlier call left in them.
        If Form_Glowna.ButtonItem_KlejonaAOA.Checked = True Then
            SheetLayout.ScaleFactor = (1 + firstPage - 1)
            SheetLayout.MarginTop = (2 + firstPage - 1)
            SheetLayout.MarginBottom = (3 + firstPage - 1)
            SheetLayout.MarginLeft = (4 + firstPage - 1)
        End If

        ' Here the inner pair of values comes from firstPage and the outer pair from lastPage:
        ' firstPage 5 and lastPage 12 give ScaleFactor 5, MarginTop 6, MarginBottom 11 and
        ' MarginLeft 12.
        If Form_Glowna.ButtonItem_ZeszytowaAWA.Checked = True Or Form_Glowna.ButtonItem_SzytoKlejona.Checked = True Then
            SheetLayout.ScaleFactor = firstPage
            SheetLayout.MarginTop = firstPage + 1
            SheetLayout.MarginBottom = lastPage - 1
            SheetLayout.MarginLeft = lastPage
        End If

        ' Both grids grow together so that the last row of one lines up with the last row of the
        ' other; SetTurnoverRowValues writes to the last row of DataGridView_Obroty_M, so it needs
        ' that row to exist.
        Form_Glowna.DataGridView_Skladka_M.RowCount = Form_Glowna.DataGridView_Skladka_M.RowCount + 1
        Form_Glowna.DataGridView_Obroty_M.RowCount = Form_Glowna.DataGridView_Obroty_M.RowCount + 1

        Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(106292), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = True
        ' This column gets the new RowCount, so the first row added to an empty grid holds 1, the
        ' next holds 2, and so on.
        Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(110510), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Form_Glowna.DataGridView_Skladka_M.RowCount
        Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(56664), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = "1 NOWA STRONA"
        Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(110528), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = sheetLabel
        Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(60008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = signatureName

        ' With either ANA option the label passed in is replaced by a running number followed by
        ' Messages.txtNnawias: the first row of the grid gets 1, and a later row whose previous
        ' label starts with 3 gets 4.
        If Form_Glowna.ButtonItem_KlejonaANA.Checked = True Or Form_Glowna.ButtonItem_ZeszytowaANA.Checked = True Then
            If Form_Glowna.DataGridView_Skladka_M.RowCount = 1 Then
                Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(110528), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 1 & Messages.txtNnawias
            Else
                ' Val reads only the leading digits of the previous label and gives 0 when there
                ' are none. The counter therefore restarts at 1 after a row whose sheet column does
                ' not start with a number.
                Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(110528), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = (CInt(Val(Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(110528), Form_Glowna.DataGridView_Skladka_M.RowCount - 2).Value)) + 1) & Messages.txtNnawias
            End If
        End If

        ' Column 0 is marked SkyBlue and columns 1 to 4 start LightGray by index; the orientation
        ' blocks below then recolour the named page columns.
        Form_Glowna.DataGridView_Skladka_M(0, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = System.Drawing.Color.SkyBlue

        For column = 1 To 4
            Form_Glowna.DataGridView_Skladka_M(column, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = System.Drawing.Color.LightGray
        Next

        ' Each orientation code gives its own permutation of the four page numbers over page columns
        ' 1 to 4. The colour pair and the values in the turnover grid follow the same permutation.
        ' A code not listed leaves those cells empty in the new row.
        If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(28476) Then
            ' Each code in this mode first gets this text, ending in Messages.ResourceStringSB, in
            ' the LookupText(56644) column.
            Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(56644), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = "NIE DOTYKAĆ " & Messages.ResourceStringSB
            ' With the ButtonItem_ZeszytowaAWA values 5, 6, 11, 12, NLG writes 6, 5, 11, 12 into
            ' page columns 1 to 4, with the first two cells Gold and the last two Goldenrod. NLD
            ' below does the same as NLG in every respect.
            If SheetLayout.OrientationCodes(0) = "NLG" Then
                SetRowCellColors(Color.Gold, Color.Gold, Color.Goldenrod, Color.Goldenrod)
                SetRowCellNumbers(SheetLayout.MarginTop, SheetLayout.ScaleFactor, SheetLayout.MarginBottom, SheetLayout.MarginLeft)
                SetTurnoverRowValues(91, 27, 91, 27)
            End If

            If SheetLayout.OrientationCodes(0) = "NLD" Then
                SetRowCellColors(Color.Gold, Color.Gold, Color.Goldenrod, Color.Goldenrod)
                SetRowCellNumbers(SheetLayout.MarginTop, SheetLayout.ScaleFactor, SheetLayout.MarginBottom, SheetLayout.MarginLeft)
                SetTurnoverRowValues(91, 27, 91, 27)
            End If

            ' For NPG and NPD the same example gives 12, 11, 5, 6, and the colour pair is swapped
            ' so Goldenrod comes first, while the turnover values stay 91, 27, 91, 27.
            If SheetLayout.OrientationCodes(0) = "NPG" Or SheetLayout.OrientationCodes(0) = "NPD" Then
                SetRowCellColors(Color.Goldenrod, Color.Goldenrod, Color.Gold, Color.Gold)
                SetRowCellNumbers(SheetLayout.MarginLeft, SheetLayout.MarginBottom, SheetLayout.ScaleFactor, SheetLayout.MarginTop)
                SetTurnoverRowValues(91, 27, 91, 27)
            End If

            ' NFG gives 11, 12, 6, 5 and reverses the turnover pattern to 27, 91, 27, 91; NFD
            ' below gives 5, 6, 12, 11 with the same reversed pattern.
            If SheetLayout.OrientationCodes(0) = "NFG" Then
                SetRowCellColors(Color.Goldenrod, Color.Goldenrod, Color.Gold, Color.Gold)
                SetRowCellNumbers(SheetLayout.MarginBottom, SheetLayout.MarginLeft, SheetLayout.MarginTop, SheetLayout.ScaleFactor)
                SetTurnoverRowValues(27, 91, 27, 91)
            End If

            If SheetLayout.OrientationCodes(0) = "NFD" Then
                SetRowCellColors(Color.Gold, Color.Gold, Color.Goldenrod, Color.Goldenrod)
                SetRowCellNumbers(SheetLayout.ScaleFactor, SheetLayout.MarginTop, SheetLayout.MarginLeft, SheetLayout.MarginBottom)
                SetTurnoverRowValues(27, 91, 27, 91)
            End If
        End If

        ' In this mode the colours alternate from column to column instead of going in pairs. The
        ' turnover row puts 18 in one half and 0 in the other, and the default text ends with
        ' Messages.ResourceStringSC.
        If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(17202) Then
            Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(56644), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = "NIE DOTYKAĆ " & Messages.ResourceStringSC

            ' With 5, 6, 11, 12 again, WLG gives 11, 6, 12, 5; WLD gives 5, 12, 6, 11; WPG gives
            ' 12, 5, 11, 6; WPD gives 6, 11, 5, 12. The L codes put 18 in the first two turnover
            ' columns, and the P and F codes put it in the last two.
            If SheetLayout.OrientationCodes(0) = "WLG" Then
                SetRowCellColors(Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold)
                SetRowCellNumbers(SheetLayout.MarginBottom, SheetLayout.MarginTop, SheetLayout.MarginLeft, SheetLayout.ScaleFactor)
                SetTurnoverRowValues(18, 18, 0, 0)
            End If

            If SheetLayout.OrientationCodes(0) = "WLD" Then
                SetRowCellColors(Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod)
                SetRowCellNumbers(SheetLayout.ScaleFactor, SheetLayout.MarginLeft, SheetLayout.MarginTop, SheetLayout.MarginBottom)
                SetTurnoverRowValues(18, 18, 0, 0)
            End If

            If SheetLayout.OrientationCodes(0) = "WPG" Then
                SetRowCellColors(Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold)
                SetRowCellNumbers(SheetLayout.MarginLeft, SheetLayout.ScaleFactor, SheetLayout.MarginBottom, SheetLayout.MarginTop)
                SetTurnoverRowValues(0, 0, 18, 18)
            End If

            If SheetLayout.OrientationCodes(0) = "WPD" Then
                SetRowCellColors(Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod)
                SetRowCellNumbers(SheetLayout.MarginTop, SheetLayout.MarginBottom, SheetLayout.ScaleFactor, SheetLayout.MarginLeft)
                SetTurnoverRowValues(0, 0, 18, 18)
            End If

            ' WFG uses the same numbers, colours and turnover values as WPG; only the column text
            ' differs.
            If SheetLayout.OrientationCodes(0) = "WFG" Then
                SetRowCellColors(Color.Gold, Color.Gold, Color.Goldenrod, Color.Goldenrod)
                SetRowCellNumbers(SheetLayout.MarginLeft, SheetLayout.ScaleFactor, SheetLayout.MarginBottom, SheetLayout.MarginTop)
                SetTurnoverRowValues(0, 0, 18, 18)

                ' This overrides the hidden-column text set at the start of the 17202 block for this
                ' code only.
                Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(56644), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = "NIE DOTYKAĆ " & Messages.ResourceStringSB

            End If

            ' WFD uses the same numbers and turnover values as WPD but pairs its colours as
            ' Goldenrod, Goldenrod, Gold, Gold.
            If SheetLayout.OrientationCodes(0) = "WFD" Then
                SetRowCellColors(Color.Goldenrod, Color.Goldenrod, Color.Gold, Color.Gold)
                SetRowCellNumbers(SheetLayout.MarginTop, SheetLayout.MarginBottom, SheetLayout.ScaleFactor, SheetLayout.MarginLeft)
                SetTurnoverRowValues(0, 0, 18, 18)

                ' Same override as for WFG, so after this block only WLG, WLD, WPG and WPD keep
                ' the ResourceStringSC text.
                Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(56644), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = "NIE DOTYKAĆ " & Messages.ResourceStringSB
            End If

        End If

        ' ImpositionHelper.LoopIndex is a shared field used as the loop counter, so its value is
        ' overwritten for any code that reads it later. Selection colours copy the back colours so
        ' selected cells keep their look. Columns are addressed by name (PageColumnName), not by
        ' index.
        For ImpositionHelper.LoopIndex = 1 To SheetLayout.SignatureSize / 2
            ' With SignatureSize 8 the loop covers PageColumnName(1) to PageColumnName(4); a
            ' larger SignatureSize reaches more names, so PageColumnName needs at least
            ' SignatureSize / 2 entries.
            Form_Glowna.DataGridView_Skladka_M(SheetLayout.PageColumnName(ImpositionHelper.LoopIndex), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = Form_Glowna.DataGridView_Skladka_M(SheetLayout.PageColumnName(ImpositionHelper.LoopIndex), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor
            Form_Glowna.DataGridView_Skladka_M(SheetLayout.PageColumnName(ImpositionHelper.LoopIndex), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = System.Drawing.Color.Black
        Next


        ' Column 0 gets a matching selection colour as well, so selecting the row keeps the
        ' SkyBlue marker visible.
        Form_Glowna.DataGridView_Skladka_M(0, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = Drawing.Color.SkyBlue
        Form_Glowna.DataGridView_Skladka_M(0, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = System.Drawing.Color.Black
    End Sub

    ''' <summary>
    ''' Places two pages on one row, each written twice across page columns 1 to 4. Unlike
    ''' AddSignatureRow, it always writes the "NALEPA" text to the hidden column.
    ''' </summary>
    Public Sub AddSimpleRow(firstPage As Integer, lastPage As Integer, sheetLabel As String, signatureName As String, note As String)

        ' Only two page values are derived here. With LastMarkerIndex 32 and Counter 0,
        ' ScaleFactor is 16 and MarginTop is 17. Only ButtonItem_KlejonaANA is tested for these
        ' values, while the label numbering below also reacts to ButtonItem_ZeszytowaANA.
        If Form_Glowna.ButtonItem_KlejonaANA.Checked = True Then
            SheetLayout.ScaleFactor = (SheetLayout.LastMarkerIndex / 2 + SheetLayout.Counter)
            SheetLayout.MarginTop = (SheetLayout.ScaleFactor + 1 + SheetLayout.Counter)
        End If

        ' With firstPage 5 this gives ScaleFactor 5 and MarginTop 6; if both options are checked
        ' this block wins because it runs second.
        If Form_Glowna.ButtonItem_KlejonaAOA.Checked = True Then
            SheetLayout.ScaleFactor = (1 + firstPage - 1)
            SheetLayout.MarginTop = (2 + firstPage - 1)
        End If


        ' Same pairing of the two grids as in AddSignatureRow, so the helpers below reach the new
        ' row in each grid.
        Form_Glowna.DataGridView_Skladka_M.RowCount = Form_Glowna.DataGridView_Skladka_M.RowCount + 1
        Form_Glowna.DataGridView_Obroty_M.RowCount = Form_Glowna.DataGridView_Obroty_M.RowCount + 1

        Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(106292), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = True
        Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(110510), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Form_Glowna.DataGridView_Skladka_M.RowCount
        Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(56664), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = "1 NOWA STRONA"
        Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(110528), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = sheetLabel
        Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(60008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = signatureName

        Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(56644), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = "NALEPA " & Messages.ResourceStringSB

        If Form_Glowna.ButtonItem_KlejonaANA.Checked = True Or Form_Glowna.ButtonItem_ZeszytowaANA.Checked = True Then
            If Form_Glowna.DataGridView_Skladka_M.RowCount = 1 Then
                Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(110528), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 1 & Messages.txtNnawias
            Else
                Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(110528), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = (CInt(Val(Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(110528), Form_Glowna.DataGridView_Skladka_M.RowCount - 2).Value)) + 1) & Messages.txtNnawias
            End If
        End If


        ' Column 0 is Gold here rather than SkyBlue, which matches the selection colour set at the
        ' end of this method.
        Form_Glowna.DataGridView_Skladka_M(0, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = System.Drawing.Color.Gold

        ' This loop also uses the shared field ImpositionHelper.LoopIndex as its counter and
        ' leaves it changed.
        For ImpositionHelper.LoopIndex = 1 To 4
            Form_Glowna.DataGridView_Skladka_M(ImpositionHelper.LoopIndex, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = System.Drawing.Color.LightGray
        Next

        If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(28476) Then
            ' All four page cells are Gold. With ScaleFactor 16 and MarginTop 17 these codes write
            ' 17, 16, 16, 17, so each of the two pages appears twice, mirrored.
            If SheetLayout.OrientationCodes(0) = "NLG" Or SheetLayout.OrientationCodes(0) = "NPG" Or SheetLayout.OrientationCodes(0) = "NLD" Or SheetLayout.OrientationCodes(0) = "NPD" Then
                SetRowCellColors(Color.Gold, Color.Gold, Color.Gold, Color.Gold)
                SetRowCellNumbers(SheetLayout.MarginTop, SheetLayout.ScaleFactor, SheetLayout.ScaleFactor, SheetLayout.MarginTop)
                SetTurnoverRowValues(91, 27, 91, 27)
            End If
            ' The NF codes swap the order to 16, 17, 17, 16 and reverse the turnover pattern to
            ' 27, 91, 27, 91.
            If SheetLayout.OrientationCodes(0) = "NFG" Or SheetLayout.OrientationCodes(0) = "NFD" Then
                SetRowCellColors(Color.Gold, Color.Gold, Color.Gold, Color.Gold)
                SetRowCellNumbers(SheetLayout.ScaleFactor, SheetLayout.MarginTop, SheetLayout.MarginTop, SheetLayout.ScaleFactor)
                SetTurnoverRowValues(27, 91, 27, 91)
            End If

        End If


        ' Codes not handled in this mode leave the page values and turnover values of the new row
        ' empty.
        If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(17202) Then
            ' The WL codes write ScaleFactor first (16, 17, 17, 16) and put 18 in the first two
            ' turnover columns. WP, WFG and WFD write MarginTop first (17, 16, 16, 17) and put 18
            ' in the last two.
            If SheetLayout.OrientationCodes(0) = "WLG" Or SheetLayout.OrientationCodes(0) = "WLD" Then
                SetRowCellColors(Color.Gold, Color.Gold, Color.Gold, Color.Gold)
                SetRowCellNumbers(SheetLayout.ScaleFactor, SheetLayout.MarginTop, SheetLayout.MarginTop, SheetLayout.ScaleFactor)
                SetTurnoverRowValues(18, 18, 0, 0)
            End If

            If SheetLayout.OrientationCodes(0) = "WPG" Or SheetLayout.OrientationCodes(0) = "WPD" Then
                SetRowCellColors(Color.Gold, Color.Gold, Color.Gold, Color.Gold)
                SetRowCellNumbers(SheetLayout.MarginTop, SheetLayout.ScaleFactor, SheetLayout.ScaleFactor, SheetLayout.MarginTop)
                SetTurnoverRowValues(0, 0, 18, 18)
            End If

            If SheetLayout.OrientationCodes(0) = "WFG" Then
                SetRowCellColors(Color.Gold, Color.Gold, Color.Gold, Color.Gold)
                SetRowCellNumbers(SheetLayout.MarginTop, SheetLayout.ScaleFactor, SheetLayout.ScaleFactor, SheetLayout.MarginTop)
                SetTurnoverRowValues(0, 0, 18, 18)
            End If
            If SheetLayout.OrientationCodes(0) = "WFD" Then
                SetRowCellColors(Color.Gold, Color.Gold, Color.Gold, Color.Gold)
                SetRowCellNumbers(SheetLayout.MarginTop, SheetLayout.ScaleFactor, SheetLayout.ScaleFactor, SheetLayout.MarginTop)
                SetTurnoverRowValues(0, 0, 18, 18)
            End If

        End If


        For ImpositionHelper.LoopIndex = 1 To SheetLayout.SignatureSize / 2
            Form_Glowna.DataGridView_Skladka_M(SheetLayout.PageColumnName(ImpositionHelper.LoopIndex), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = Form_Glowna.DataGridView_Skladka_M(SheetLayout.PageColumnName(ImpositionHelper.LoopIndex), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor
            Form_Glowna.DataGridView_Skladka_M(SheetLayout.PageColumnName(ImpositionHelper.LoopIndex), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = System.Drawing.Color.Black
        Next

        ' The selection colour of column 0 matches its Gold back colour, as the page columns do
        ' after the loop above.
        Form_Glowna.DataGridView_Skladka_M(0, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = Drawing.Color.Gold
        Form_Glowna.DataGridView_Skladka_M(0, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = System.Drawing.Color.Black

    End Sub

    ''' <summary>
    ''' Page columns 1 to 4 of the last row of DataGridView_Skladka_M. The argument order is the
    ''' column order.
    ''' </summary>
    Public Sub SetRowCellColors(color1 As System.Drawing.Color, color2 As System.Drawing.Color, color3 As System.Drawing.Color, color4 As System.Drawing.Color)
        Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(15130), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = color1
        Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(15146), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = color2
        Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(15162), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = color3
        Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(15178), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor = color4
    End Sub

    ''' <summary>
    ''' Writes the four integers to the same four named page columns as SetRowCellColors, in
    ''' argument order, on the last row. Callers pass SheetLayout fields or Layout5x2 entries in the
    ''' order they want the pages to appear.
    ''' </summary>
    Public Sub SetRowCellNumbers(value1 As Integer, value2 As Integer, value3 As Integer, value4 As Integer)
        Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(15130), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = value1
        Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(15146), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = value2
        Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(15162), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = value3
        Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(15178), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = value4
    End Sub

    ''' <summary>
    ''' Uses the same four column names on DataGridView_Obroty_M, so that grid must carry columns
    ''' with those names. The values go to its last row, which is why callers add a row to both
    ''' grids before calling it.
    ''' </summary>
    Public Sub SetTurnoverRowValues(value1 As Integer, value2 As Integer, value3 As Integer, value4 As Integer)
        Form_Glowna.DataGridView_Obroty_M(Resources2.StringTable.LookupText(15130), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = value1
        Form_Glowna.DataGridView_Obroty_M(Resources2.StringTable.LookupText(15146), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = value2
        Form_Glowna.DataGridView_Obroty_M(Resources2.StringTable.LookupText(15162), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = value3
        Form_Glowna.DataGridView_Obroty_M(Resources2.StringTable.LookupText(15178), Form_Glowna.DataGridView_Obroty_M.RowCount - 1).Value = value4
    End Sub

    ''' <summary>
    ''' Adds two rows for each sheet, one per side, from the table Layout5x2, where entries 1 to 4
    ''' for a sheet index hold its four page numbers and entry 0 is not written. The checked option
    ''' shapes the table, and the orientation code picks which two of the four pages each side shows
    ''' and in which column order. ScaleFactor is reset to firstPage and serves as the first sheet
    ''' index of the row loop; Counter is set to 0.
    ''' </summary>
    Public Sub BuildPageSequence(firstPage As Integer, lastPage As Integer, signatureNumber As Integer, numberOnly As Boolean)
        Dim lastSheet As Integer = 0

        SheetLayout.ScaleFactor = firstPage
        SheetLayout.RowSpacing = lastPage
        SheetLayout.Counter = 0

        Dim sheet As Integer = 0
        Dim column As Integer = 0
        Dim side As Integer = 0


        ' With firstPage 1 and lastPage 16 this gives four sheets: sheet 1 holds 1, 2, 15, 16,
        ' sheet 2 holds 3, 4, 13, 14, and sheet 4 holds 7, 8, 9, 10, pairing pages from the
        ' outside in. Sheet indexes below firstPage stay 0 and are not read, because the row loop
        ' also starts at firstPage.
        If Form_Glowna.ButtonItem_KartyPowielone.Checked = True Then
            SheetLayout.Layout5x2 = New Integer(4, lastPage \ 4) {}
            For sheet = firstPage To lastPage \ 4
                SheetLayout.Layout5x2(1, sheet) = 2 * sheet - 2 + 1
                SheetLayout.Layout5x2(2, sheet) = 2 * sheet - 2 + 2
                SheetLayout.Layout5x2(3, sheet) = lastPage - 2 * sheet + 1
                SheetLayout.Layout5x2(4, sheet) = lastPage - 2 * sheet + 2
            Next
            lastSheet = lastPage \ 4
        End If

        ' Here SettingsFileWriter.Counter sets the number of sheets filled, and the front pages
        ' start at firstPage. For example, firstPage 17 and lastPage 32 give sheet 1 as 17, 18,
        ' 31, 32 and sheet 2 as 19, 20, 29, 30, with lastSheet = 16 \ 4 = 4. ScaleFactor becomes 1
        ' because these sheet indexes start at 1, not at firstPage.
        If Form_Glowna.ButtonItem_SzytoKlejonaCyfra.Checked = True Then
            SheetLayout.Layout5x2 = New Integer(4, SettingsFileWriter.Counter) {}
            For sheet = 1 To SettingsFileWriter.Counter
                SheetLayout.Layout5x2(1, sheet) = 2 * sheet - 2 + 0 + firstPage
                SheetLayout.Layout5x2(2, sheet) = 2 * sheet - 2 + 1 + firstPage
                SheetLayout.Layout5x2(3, sheet) = lastPage - 2 * sheet + 1
                SheetLayout.Layout5x2(4, sheet) = lastPage - 2 * sheet + 2
            Next
            lastSheet = (lastPage - firstPage + 1) \ 4
            SheetLayout.ScaleFactor = 1
        End If

        ' Same formulas as ButtonItem_KartyPowielone, but the table runs to lastPage \ 2, so the
        ' pages wrap round. With lastPage 8, sheets 1 and 2 hold 1, 2, 7, 8 and 3, 4, 5, 6. Sheets
        ' 3 and 4 hold the same pages mirrored, as 5, 6, 3, 4 and 7, 8, 1, 2.
        If Form_Glowna.ButtonItem_KartyPowieloneK.Checked = True Then
            SheetLayout.Layout5x2 = New Integer(4, lastPage \ 2) {}
            For sheet = firstPage To lastPage \ 2
                SheetLayout.Layout5x2(1, sheet) = 2 * sheet - 2 + 1
                SheetLayout.Layout5x2(2, sheet) = 2 * sheet - 2 + 2
                SheetLayout.Layout5x2(3, sheet) = lastPage - 2 * sheet + 1
                SheetLayout.Layout5x2(4, sheet) = lastPage - 2 * sheet + 2
            Next
            lastSheet = lastPage \ 2
        End If


        ' If none of the three options is checked, lastSheet stays 0, and for a positive firstPage
        ' this loop adds no rows.
        For sheet = SheetLayout.ScaleFactor To lastSheet

            For side = 1 To 2

                Form_Glowna.DataGridView_Skladka_M.RowCount = Form_Glowna.DataGridView_Skladka_M.RowCount + 1
                Form_Glowna.DataGridView_Obroty_M.RowCount = Form_Glowna.DataGridView_Obroty_M.RowCount + 1

                ' An empty grid starts both numbering columns at the text 15. After that, the
                ' LookupText(110510) column adds one per row. The LookupText(110528) label goes up
                ' by one on side 1 and is copied on side 2, so rows read 15/15, 16/15, 17/16,
                ' 18/16 and each sheet's two rows share one label.
                If Form_Glowna.DataGridView_Skladka_M.RowCount = 1 Then
                    Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(110510), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = "15"
                    Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(110528), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = "15"
                Else
                    Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(110510), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(110510), Form_Glowna.DataGridView_Skladka_M.RowCount - 2).Value + 1
                    If side = 1 Then
                        Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(110528), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Val(Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(110528), Form_Glowna.DataGridView_Skladka_M.RowCount - 2).Value) + 1
                    End If
                    If side = 2 Then
                        Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(110528), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Val(Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(110528), Form_Glowna.DataGridView_Skladka_M.RowCount - 2).Value)
                    End If
                    ' With ButtonItem_SzytoKlejonaCyfra the label becomes the sheet index instead,
                    ' for every row except the first row of an empty grid.
                    If Form_Glowna.ButtonItem_SzytoKlejonaCyfra.Checked = True Then
                        Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(110528), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = sheet
                    End If

                End If

                ' numberOnly decides whether signatureNumber is written alone or followed by
                ' Messages.txtNskladka.
                If numberOnly = True Then
                    Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(60008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = signatureNumber
                Else
                    Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(60008), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = signatureNumber & Messages.txtNskladka
                End If


                Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(106292), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = True
                ' The side column records which side (1 or 2) the row describes.
                Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(56664), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = side
                ' The text here has no resource suffix, unlike the one-row methods.
                Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(56644), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = "NIE DOTYKAĆ "


                ' Take sheet 1 of the ButtonItem_KartyPowielone table (1, 2, 15, 16). NLV side 1
                ' writes 16, 1, 1, 16 and side 2 writes 2, 15, 15, 2, so each side carries two
                ' pages, each twice and mirrored. NPV swaps these to 1, 16, 16, 1 and 15, 2, 2,
                ' 15. NFV writes 1, 1, 16, 16 and 2, 2, 15, 15, with a single turnover value for
                ' the whole side. Any other code leaves the page and turnover cells unwritten.
                If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(28476) Then
                    Select Case SheetLayout.OrientationCodes(0)
                        Case "NLV"
                            If side = 1 Then
                                SetRowCellColors(Color.Goldenrod, Color.Gold, Color.Gold, Color.Goldenrod)
                                SetRowCellNumbers(SheetLayout.Layout5x2(4, sheet), SheetLayout.Layout5x2(1, sheet), SheetLayout.Layout5x2(1, sheet), SheetLayout.Layout5x2(4, sheet))
                                SetTurnoverRowValues(91, 27, 91, 27)
                            End If
                            If side = 2 Then
                                SetRowCellColors(Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Gold)
                                SetRowCellNumbers(SheetLayout.Layout5x2(2, sheet), SheetLayout.Layout5x2(3, sheet), SheetLayout.Layout5x2(3, sheet), SheetLayout.Layout5x2(2, sheet))
                                SetTurnoverRowValues(91, 27, 91, 27)
                            End If

                        Case "NPV"
                            If side = 1 Then
                                SetRowCellColors(Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Gold)
                                SetRowCellNumbers(SheetLayout.Layout5x2(1, sheet), SheetLayout.Layout5x2(4, sheet), SheetLayout.Layout5x2(4, sheet), SheetLayout.Layout5x2(1, sheet))
                                SetTurnoverRowValues(27, 91, 27, 91)
                            End If
                            If side = 2 Then
                                SetRowCellColors(Color.Goldenrod, Color.Gold, Color.Gold, Color.Goldenrod)
                                SetRowCellNumbers(SheetLayout.Layout5x2(3, sheet), SheetLayout.Layout5x2(2, sheet), SheetLayout.Layout5x2(2, sheet), SheetLayout.Layout5x2(3, sheet))
                                SetTurnoverRowValues(27, 91, 27, 91)
                            End If
                        Case "NFV"
                            If side = 1 Then
                                SetRowCellColors(Color.Gold, Color.Gold, Color.Goldenrod, Color.Goldenrod)
                                SetRowCellNumbers(SheetLayout.Layout5x2(1, sheet), SheetLayout.Layout5x2(1, sheet), SheetLayout.Layout5x2(4, sheet), SheetLayout.Layout5x2(4, sheet))
                                SetTurnoverRowValues(27, 27, 27, 27)
                            End If
                            If side = 2 Then
                                SetRowCellColors(Color.Gold, Color.Gold, Color.Goldenrod, Color.Goldenrod)
                                SetRowCellNumbers(SheetLayout.Layout5x2(2, sheet), SheetLayout.Layout5x2(2, sheet), SheetLayout.Layout5x2(3, sheet), SheetLayout.Layout5x2(3, sheet))
                                SetTurnoverRowValues(91, 91, 91, 91)
                            End If
                    End Select
                End If

                ' This mode uses the same page orders as the other mode except for NFV, which
                ' alternates to 16, 1, 16, 1 and 2, 15, 2, 15. The turnover values use 18 and 0,
                ' and NFV uses 0 in all four columns.
                If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(17202) Then
                    Select Case SheetLayout.OrientationCodes(0)
                        Case "NLV"
                            If side = 1 Then
                                SetRowCellColors(Color.Goldenrod, Color.Gold, Color.Gold, Color.Goldenrod)
                                SetRowCellNumbers(SheetLayout.Layout5x2(4, sheet), SheetLayout.Layout5x2(1, sheet), SheetLayout.Layout5x2(1, sheet), SheetLayout.Layout5x2(4, sheet))
                                SetTurnoverRowValues(0, 0, 18, 18)
                            End If
                            If side = 2 Then
                                SetRowCellColors(Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Gold)
                                SetRowCellNumbers(SheetLayout.Layout5x2(2, sheet), SheetLayout.Layout5x2(3, sheet), SheetLayout.Layout5x2(3, sheet), SheetLayout.Layout5x2(2, sheet))
                                SetTurnoverRowValues(0, 0, 18, 18)
                            End If

                        Case "NPV"
                            If side = 1 Then
                                SetRowCellColors(Color.Gold, Color.Goldenrod, Color.Goldenrod, Color.Gold)
                                SetRowCellNumbers(SheetLayout.Layout5x2(1, sheet), SheetLayout.Layout5x2(4, sheet), SheetLayout.Layout5x2(4, sheet), SheetLayout.Layout5x2(1, sheet))
                                SetTurnoverRowValues(18, 18, 0, 0)
                            End If
                            If side = 2 Then
                                SetRowCellColors(Color.Goldenrod, Color.Gold, Color.Gold, Color.Goldenrod)
                                SetRowCellNumbers(SheetLayout.Layout5x2(3, sheet), SheetLayout.Layout5x2(2, sheet), SheetLayout.Layout5x2(2, sheet), SheetLayout.Layout5x2(3, sheet))
                                SetTurnoverRowValues(18, 18, 0, 0)
                            End If
                        Case "NFV"
                            If side = 1 Then
                                SetRowCellColors(Color.Goldenrod, Color.Gold, Color.Goldenrod, Color.Gold)
                                SetRowCellNumbers(SheetLayout.Layout5x2(4, sheet), SheetLayout.Layout5x2(1, sheet), SheetLayout.Layout5x2(4, sheet), SheetLayout.Layout5x2(1, sheet))
                                SetTurnoverRowValues(0, 0, 0, 0)
                            End If
                            If side = 2 Then
                                SetRowCellColors(Color.Gold, Color.Goldenrod, Color.Gold, Color.Goldenrod)
                                SetRowCellNumbers(SheetLayout.Layout5x2(2, sheet), SheetLayout.Layout5x2(3, sheet), SheetLayout.Layout5x2(2, sheet), SheetLayout.Layout5x2(3, sheet))
                                SetTurnoverRowValues(0, 0, 0, 0)
                            End If

                    End Select
                End If

                ' Uses the local column variable, so unlike the one-row methods this loop leaves
                ' ImpositionHelper.LoopIndex unchanged; column 0 gets no colour in this method.
                For column = 1 To SheetLayout.SignatureSize / 2
                    Form_Glowna.DataGridView_Skladka_M(SheetLayout.PageColumnName(column), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = Form_Glowna.DataGridView_Skladka_M(SheetLayout.PageColumnName(column), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor
                    Form_Glowna.DataGridView_Skladka_M(SheetLayout.PageColumnName(column), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = System.Drawing.Color.Black
                Next

            Next

        Next


    End Sub

    ''' <summary>
    ''' Adds two rows for each pair of pages: side 1 shows the loop page and side 2 the next page,
    ''' and each row writes its page number into all four page columns. The range comes from the
    ''' shared fields SheetLayout.ScaleFactor and RowSpacing. When neither option below is checked,
    ''' the range is whatever an earlier call, such as BuildPageSequence, left in those fields.
    ''' </summary>
    Public Sub FillPageRows()

        SheetLayout.Counter = 0

        ' With this option the range is pages 1 to LastMarkerIndex; with 8 the loop takes 1, 3, 5,
        ' 7 and adds rows for pages 1 to 8.
        If Form_Glowna.ButtonItem_StronyPowielone.Checked = True Then
            SheetLayout.ScaleFactor = 1
            SheetLayout.RowSpacing = SheetLayout.LastMarkerIndex
        End If

        ' This block runs second and wins if both options are checked. With LastMarkerIndex 32 and
        ' BackPageCount 4 the range is 15 to 18, so the loop takes 15 and 17 and adds rows for
        ' pages 15, 16, 17 and 18.
        If Form_Glowna.ButtonItem_KlejonaANA.Checked = True Then
            SheetLayout.ScaleFactor = (SheetLayout.LastMarkerIndex / 2 - SheetLayout.BackPageCount / 2 + 1)
            SheetLayout.RowSpacing = SheetLayout.ScaleFactor + SheetLayout.BackPageCount - 1
        End If

        Dim page As Integer = 0
        Dim column As Integer = 0
        Dim side As Integer = 0

        ' The loop uses Step 2, and side 2 writes page + 1, so a range covering an odd number of
        ' pages still writes one page past RowSpacing: 1 to 7 also writes page 8.
        For page = SheetLayout.ScaleFactor To SheetLayout.RowSpacing Step 2

            For side = 1 To 2

                Form_Glowna.DataGridView_Skladka_M.RowCount = Form_Glowna.DataGridView_Skladka_M.RowCount + 1
                Form_Glowna.DataGridView_Obroty_M.RowCount = Form_Glowna.DataGridView_Obroty_M.RowCount + 1

                ' Numbering follows the same scheme as BuildPageSequence: an empty grid starts at
                ' 15, and each pair of rows shares one label.
                If Form_Glowna.DataGridView_Skladka_M.RowCount = 1 Then
                    Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(110510), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = "15"
                    Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(110528), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = "15"
                Else
                    Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(110510), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(110510), Form_Glowna.DataGridView_Skladka_M.RowCount - 2).Value + 1
                    If side = 1 Then
                        Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(110528), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Val(Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(110528), Form_Glowna.DataGridView_Skladka_M.RowCount - 2).Value) + 1
                    End If
                    If side = 2 Then
                        Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(110528), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = Val(Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(110528), Form_Glowna.DataGridView_Skladka_M.RowCount - 2).Value)
                    End If


                End If

                Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(106292), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = True
                Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(56664), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = side
                ' The LookupText(56644) column gets "NALEPA " without a resource suffix, and all
                ' four page cells are then coloured Gold.
                Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(56644), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = "NALEPA "

                SetRowCellColors(Color.Gold, Color.Gold, Color.Gold, Color.Gold)


                ' Side 1 repeats the loop page in all four columns and side 2 repeats the next
                ' page, so with page 15 the two rows read 15, 15, 15, 15 and 16, 16, 16, 16.
                If side = 1 Then SetRowCellNumbers(page, page, page, page)
                If side = 2 Then SetRowCellNumbers(page + 1, page + 1, page + 1, page + 1)

                ' Only the turnover values depend on the orientation here; the page numbers above
                ' do not. This mode also handles WFV, with 27, 91, 27, 91 on both sides, while NFV
                ' uses 91, 27, 91, 27 on both sides. Any other code leaves the turnover row empty.
                If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(28476) Then
                    Select Case SheetLayout.OrientationCodes(0)
                        Case "NLV"
                            If side = 1 Then SetTurnoverRowValues(27, 27, 91, 91)
                            If side = 2 Then SetTurnoverRowValues(91, 91, 27, 27)
                        Case "NPV"
                            If side = 1 Then SetTurnoverRowValues(27, 27, 27, 27)
                            If side = 2 Then SetTurnoverRowValues(91, 91, 91, 91)
                        Case "NFV"
                            If side = 1 Then SetTurnoverRowValues(91, 27, 91, 27)
                            If side = 2 Then SetTurnoverRowValues(91, 27, 91, 27)
                        Case "WFV"
                            If side = 1 Then SetTurnoverRowValues(27, 91, 27, 91)
                            If side = 2 Then SetTurnoverRowValues(27, 91, 27, 91)
                    End Select
                End If


                ' In this mode only NLV and NPV are handled. NLV also sets the shared field
                ' ImpositionHelper.TileRotation to 0 on each row it writes, so that value outlasts
                ' this call.
                If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(17202) Then
                    Select Case SheetLayout.OrientationCodes(0)
                        Case "NLV"
                            If side = 1 Then SetTurnoverRowValues(18, 0, 18, 0)
                            If side = 2 Then SetTurnoverRowValues(0, 18, 0, 18)
                            ImpositionHelper.TileRotation = 0
                        Case "NPV"
                            If side = 1 Then SetTurnoverRowValues(18, 18, 18, 18)
                            If side = 2 Then SetTurnoverRowValues(18, 18, 18, 18)
                    End Select
                End If


                ' Same selection-colour copy as in BuildPageSequence, over PageColumnName(1) to
                ' PageColumnName(SignatureSize / 2), using the local column variable.
                For column = 1 To SheetLayout.SignatureSize / 2
                    Form_Glowna.DataGridView_Skladka_M(SheetLayout.PageColumnName(column), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionBackColor = Form_Glowna.DataGridView_Skladka_M(SheetLayout.PageColumnName(column), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.BackColor
                    Form_Glowna.DataGridView_Skladka_M(SheetLayout.PageColumnName(column), Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Style.SelectionForeColor = System.Drawing.Color.Black
                Next

            Next

        Next

    End Sub

End Module
End Namespace
