' Builds the clickable labels of one grid level and refreshes the per-grid summaries on the main
' form. CreateGridLabel makes one LabelX for a column, row and strona, and seats it in a cell of
' one of the Level4Panels. It draws dashed 2-pixel edges chosen from LayoutMode and the border
' flags, and wires the label to HandleMouseDoubleClick, which passes the click on to
' BuildCellPanel. RecalculateSummaries can first zero stored counts that exceed the rows of the
' main form's file grid. It then loads the shared Step1 fields with each of seven grids in turn
' and calls the form's summary routine after each load.
Namespace LabelGridLayout
    Partial Module GridLabelModule

#Region " *** Auto-Number *** "

        '--------------------------------------------------------------------------------------------------------
        Public Sub CreateGridLabel(ByVal kolumna As Integer, ByVal wiersz As Integer, ByVal strona As Integer)

            ' The new label is stored first because every later step reaches it only through
            ' Level4Labels at the same three indices.
            Level4Labels(kolumna, wiersz, strona) = New DevComponents.DotNetBar.LabelX

            ' panelX and panelY pick which Level4Panels entry holds the label, and komorkaX and
            ' komorkaY pick the cell inside it. All four start at zero, and any index not matched
            ' below keeps that value.
            Dim panelX, panelY, komorkaX, komorkaY As Integer

            ' In mode 2 each row has its own panel, and columns 2 to 5 are packed two per panel.
            ' Column 4, for example, goes to panel column 1, cell column 0. Columns 0 and 1 match
            ' no test and land in panel column 0, cell column 0.
            If LayoutMode = 2 Then
                komorkaY = 0
                panelY = wiersz

                ' Comparing the text of the Integer gives the same result as comparing the number
                ' with 2 to 5.
                If CStr(kolumna) = "2" Then panelX = 0 : komorkaX = 0
                If CStr(kolumna) = "3" Then panelX = 0 : komorkaX = 1
                If CStr(kolumna) = "4" Then panelX = 1 : komorkaX = 0
                If CStr(kolumna) = "5" Then panelX = 1 : komorkaX = 1
            End If
            ' Modes 1 and 3 swap the roles: each column has its own panel, and rows 2 to 5 are
            ' packed two per panel. Row 3, for example, goes to panel row 0, cell row 1. Any other
            ' LayoutMode leaves the label in panel (0, 0), cell (0, 0).
            If LayoutMode = 1 Or LayoutMode = 3 Then
                komorkaX = 0 : panelX = kolumna

                If CStr(wiersz) = "2" Then panelY = 0 : komorkaY = 0
                If CStr(wiersz) = "3" Then panelY = 0 : komorkaY = 1
                If CStr(wiersz) = "4" Then panelY = 1 : komorkaY = 0
                If CStr(wiersz) = "5" Then panelY = 1 : komorkaY = 1
            End If
            ' The three-argument Add puts the label at the given cell column and row of the chosen
            ' panel, using the panel with the same strona index.
            Level4Panels(panelX, panelY, strona).Controls.Add(Level4Labels(kolumna, wiersz, strona), komorkaX, komorkaY)
            ' The name joins the three indices as text; column 3, row 1, strona 0 gives "ParX310".
            Level4Labels(kolumna, wiersz, strona).Name = "ParX" & CStr(kolumna) & CStr(wiersz) & CStr(strona)
            ' LabelX draws through BackgroundStyle. The white fill and the 1-pixel dim gray solid
            ' frame set here are the base that the dashed edges below override one side at a time.
            Level4Labels(kolumna, wiersz, strona).BackgroundStyle.BackColor = Color.White
            Level4Labels(kolumna, wiersz, strona).BackColor = Color.Transparent
            Level4Labels(kolumna, wiersz, strona).ForeColor = Color.Black
            Level4Labels(kolumna, wiersz, strona).BackgroundStyle.Border = DevComponents.DotNetBar.eStyleBorderType.Solid
            Level4Labels(kolumna, wiersz, strona).BackgroundStyle.BorderWidth = 1
            Level4Labels(kolumna, wiersz, strona).BackgroundStyle.BorderColor = Color.DimGray
            Level4Labels(kolumna, wiersz, strona).Visible = True
            Level4Labels(kolumna, wiersz, strona).TextAlignment = StringAlignment.Center
            Level4Labels(kolumna, wiersz, strona).Text = LabelPrefix & "ParX"
            Level4Labels(kolumna, wiersz, strona).Dock = System.Windows.Forms.DockStyle.Fill

            ' Each block below only ever thickens one edge to a 2-pixel dash, and none resets an
            ' edge, so a label matched by several blocks keeps all its dashed edges.
            ' IsEnabledByDefault marks the line between two columns: columns 1 and 2 in modes 1
            ' and 2, columns 0 and 1 in mode 3. Each label draws its own half of that line.
            If IsEnabledByDefault Then
                If LayoutMode = 1 Or LayoutMode = 2 Then
                    If kolumna = 1 Then Level4Labels(kolumna, wiersz, strona).BackgroundStyle.BorderRightWidth = 2
                    If kolumna = 1 Then Level4Labels(kolumna, wiersz, strona).BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Dash
                    If kolumna = 2 Then Level4Labels(kolumna, wiersz, strona).BackgroundStyle.BorderLeftWidth = 2
                    If kolumna = 2 Then Level4Labels(kolumna, wiersz, strona).BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Dash
                End If
                If LayoutMode = 3 Then
                    If kolumna = 0 Then Level4Labels(kolumna, wiersz, strona).BackgroundStyle.BorderRightWidth = 2
                    If kolumna = 0 Then Level4Labels(kolumna, wiersz, strona).BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Dash
                    If kolumna = 1 Then Level4Labels(kolumna, wiersz, strona).BackgroundStyle.BorderLeftWidth = 2
                    If kolumna = 1 Then Level4Labels(kolumna, wiersz, strona).BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Dash
                End If
            End If

            ' ShowRowBorders does the same between rows: rows 1 and 2 in mode 1, rows 0 and 1 in
            ' modes 2 and 3.
            If ShowRowBorders Then
                If LayoutMode = 1 Then
                    If wiersz = 1 Then Level4Labels(kolumna, wiersz, strona).BackgroundStyle.BorderBottomWidth = 2
                    If wiersz = 1 Then Level4Labels(kolumna, wiersz, strona).BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Dash
                    If wiersz = 2 Then Level4Labels(kolumna, wiersz, strona).BackgroundStyle.BorderTopWidth = 2
                    If wiersz = 2 Then Level4Labels(kolumna, wiersz, strona).BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Dash
                End If
                If LayoutMode = 3 Or LayoutMode = 2 Then
                    If wiersz = 0 Then Level4Labels(kolumna, wiersz, strona).BackgroundStyle.BorderBottomWidth = 2
                    If wiersz = 0 Then Level4Labels(kolumna, wiersz, strona).BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Dash
                    If wiersz = 1 Then Level4Labels(kolumna, wiersz, strona).BackgroundStyle.BorderTopWidth = 2
                    If wiersz = 1 Then Level4Labels(kolumna, wiersz, strona).BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Dash
                End If
            End If

            ' ShowSideBorders marks where the two strona values meet. On strona 0 it dashes the
            ' right edge of the last column (3 in modes 1 and 2, 1 in mode 3). On strona 1 it
            ' dashes the left edge of column 0.
            If ShowSideBorders Then
                If LayoutMode = 1 Or LayoutMode = 2 Then
                    If strona = 0 Then
                        If kolumna = 3 Then Level4Labels(kolumna, wiersz, strona).BackgroundStyle.BorderRightWidth = 2
                        If kolumna = 3 Then Level4Labels(kolumna, wiersz, strona).BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Dash
                    End If
                    If strona = 1 Then
                        If kolumna = 0 Then Level4Labels(kolumna, wiersz, strona).BackgroundStyle.BorderLeftWidth = 2
                        If kolumna = 0 Then Level4Labels(kolumna, wiersz, strona).BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Dash
                    End If
                End If
                If LayoutMode = 3 Then
                    If strona = 0 Then
                        If kolumna = 1 Then Level4Labels(kolumna, wiersz, strona).BackgroundStyle.BorderRightWidth = 2
                        If kolumna = 1 Then Level4Labels(kolumna, wiersz, strona).BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Dash
                    End If
                    If strona = 1 Then
                        If kolumna = 0 Then Level4Labels(kolumna, wiersz, strona).BackgroundStyle.BorderLeftWidth = 2
                        If kolumna = 0 Then Level4Labels(kolumna, wiersz, strona).BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Dash
                    End If
                End If
            End If

            ' ExtraLayerEnabledB is the horizontal counterpart. Strona 0 dashes the bottom of row
            ' 3 in mode 1 or of row 1 in modes 2 and 3, and strona 1 dashes the top of row 0.
            If ExtraLayerEnabledB Then
                If LayoutMode = 1 Then
                    If strona = 0 Then
                        If wiersz = 3 Then Level4Labels(kolumna, wiersz, strona).BackgroundStyle.BorderBottomWidth = 2
                        If wiersz = 3 Then Level4Labels(kolumna, wiersz, strona).BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Dash
                    End If
                    If strona = 1 Then
                        If wiersz = 0 Then Level4Labels(kolumna, wiersz, strona).BackgroundStyle.BorderTopWidth = 2
                        If wiersz = 0 Then Level4Labels(kolumna, wiersz, strona).BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Dash
                    End If
                End If
                If LayoutMode = 3 Or LayoutMode = 2 Then
                    If strona = 0 Then
                        If wiersz = 1 Then Level4Labels(kolumna, wiersz, strona).BackgroundStyle.BorderBottomWidth = 2
                        If wiersz = 1 Then Level4Labels(kolumna, wiersz, strona).BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Dash
                    End If
                    If strona = 1 Then
                        If wiersz = 0 Then Level4Labels(kolumna, wiersz, strona).BackgroundStyle.BorderTopWidth = 2
                        If wiersz = 0 Then Level4Labels(kolumna, wiersz, strona).BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Dash
                    End If
                End If
            End If

            ' Zero padding and zero margin mean the docked label adds no space of its own around
            ' its content or inside its cell.
            Level4Labels(kolumna, wiersz, strona).Padding = New System.Windows.Forms.Padding(0, 0, 0, 0)
            Level4Labels(kolumna, wiersz, strona).Margin = New System.Windows.Forms.Padding(0, 0, 0, 0)
            ' The font size in points is the shorter side of the label divided by DefaultDpi, so
            ' text scales with the cell's narrow dimension. A label 200 wide and 150 high uses 150
            ' / DefaultDpi. Width and Height are read as they are at this moment, and nothing in
            ' this method recomputes the font after a later resize.
            If Level4Labels(kolumna, wiersz, strona).Width > Level4Labels(kolumna, wiersz, strona).Height Then
                Level4Labels(kolumna, wiersz, strona).Font = New System.Drawing.Font(Resources2.StringTable.LookupText(10374), CSng(Level4Labels(kolumna, wiersz, strona).Height / Imposition.ImpositionHelper.DefaultDpi), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
            Else
                Level4Labels(kolumna, wiersz, strona).Font = New System.Drawing.Font(Resources2.StringTable.LookupText(10374), CSng(Level4Labels(kolumna, wiersz, strona).Width / Imposition.ImpositionHelper.DefaultDpi), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
            End If
            ' Every label gets the same double-click handler, hand cursor and main-form context
            ' menu, so all cells respond to the mouse in the same way.
            AddHandler Level4Labels(kolumna, wiersz, strona).DoubleClick, AddressOf HandleMouseDoubleClick
            Level4Labels(kolumna, wiersz, strona).Cursor = System.Windows.Forms.Cursors.Hand
            My.Forms.Form_Glowna.ContextMenuBar1.SetContextMenuEx(Level4Labels(kolumna, wiersz, strona), My.Forms.Form_Glowna.MenuPK_Impozycjoner)
        End Sub

        ' Labels of CreateGridLabel: the cell is split by BuildCellPanel.
        Public Sub HandleMouseDoubleClick(ByVal sender As Object, ByVal e As EventArgs)
            ' BuildCellPanel receives the key that the cache returns for the clicked label, not
            ' the label itself.
            BuildCellPanel(DoubleClickCache.TakeLabelKey(sender))
        End Sub

        '--------------------------------------------------------------------------------------------------------
        Public Sub RecalculateSummaries(ByVal korygujZakres As Boolean)

            ' With korygujZakres set, any value in slots 0 and 1 of the last dimension that
            ' exceeds the file grid's row count is reset to zero, across all seven count arrays.
            ' This happens before the summary passes below read them. Values equal to the row
            ' count, and slots 2 and up, are left alone. With 5 rows, for example, a stored 7
            ' becomes 0 while a stored 5 stays.
            If korygujZakres = True Then
                Dim ostatniI, i, k, ostatniK As Integer

                '.....................
                ostatniI = Group2Counts.GetLength(0) - 1 : For i = 0 To ostatniI : ostatniK = Group2Counts.GetLength(1) - 1 : k = 0
                    Do Until k > ostatniK
                        If Group2Counts(i, k, 0) > My.Forms.Form_Glowna.DGW_ListaPlikowI.Rows.Count Then Group2Counts(i, k, 0) = 0
                        If Group2Counts(i, k, 1) > My.Forms.Form_Glowna.DGW_ListaPlikowI.Rows.Count Then Group2Counts(i, k, 1) = 0
                        k += 1 : Loop
                Next

                ostatniI = FirstLevel.GetLength(0) - 1 : For i = 0 To ostatniI : ostatniK = FirstLevel.GetLength(1) - 1 : k = 0
                    Do Until k > ostatniK
                        If FirstLevel(i, k, 0) > My.Forms.Form_Glowna.DGW_ListaPlikowI.Rows.Count Then FirstLevel(i, k, 0) = 0
                        If FirstLevel(i, k, 1) > My.Forms.Form_Glowna.DGW_ListaPlikowI.Rows.Count Then FirstLevel(i, k, 1) = 0
                        k += 1 : Loop
                Next

                ostatniI = Group3Counts.GetLength(0) - 1 : For i = 0 To ostatniI : ostatniK = Group3Counts.GetLength(1) - 1 : k = 0
                    Do Until k > ostatniK
                        If Group3Counts(i, k, 0) > My.Forms.Form_Glowna.DGW_ListaPlikowI.Rows.Count Then Group3Counts(i, k, 0) = 0
                        If Group3Counts(i, k, 1) > My.Forms.Form_Glowna.DGW_ListaPlikowI.Rows.Count Then Group3Counts(i, k, 1) = 0
                        k += 1 : Loop
                Next

                ostatniI = FourthLevel.GetLength(0) - 1 : For i = 0 To ostatniI : ostatniK = FourthLevel.GetLength(1) - 1 : k = 0
                    Do Until k > ostatniK
                        If FourthLevel(i, k, 0) > My.Forms.Form_Glowna.DGW_ListaPlikowI.Rows.Count Then FourthLevel(i, k, 0) = 0
                        If FourthLevel(i, k, 1) > My.Forms.Form_Glowna.DGW_ListaPlikowI.Rows.Count Then FourthLevel(i, k, 1) = 0
                        k += 1 : Loop
                Next

                ostatniI = FifthLevel.GetLength(0) - 1 : For i = 0 To ostatniI : ostatniK = FifthLevel.GetLength(1) - 1 : k = 0
                    Do Until k > ostatniK
                        If FifthLevel(i, k, 0) > My.Forms.Form_Glowna.DGW_ListaPlikowI.Rows.Count Then FifthLevel(i, k, 0) = 0
                        If FifthLevel(i, k, 1) > My.Forms.Form_Glowna.DGW_ListaPlikowI.Rows.Count Then FifthLevel(i, k, 1) = 0
                        k += 1 : Loop
                Next

                ostatniI = Group6Counts.GetLength(0) - 1 : For i = 0 To ostatniI : ostatniK = Group6Counts.GetLength(1) - 1 : k = 0
                    Do Until k > ostatniK
                        If Group6Counts(i, k, 0) > My.Forms.Form_Glowna.DGW_ListaPlikowI.Rows.Count Then Group6Counts(i, k, 0) = 0
                        If Group6Counts(i, k, 1) > My.Forms.Form_Glowna.DGW_ListaPlikowI.Rows.Count Then Group6Counts(i, k, 1) = 0
                        k += 1 : Loop
                Next

                ostatniI = Group7Counts.GetLength(0) - 1 : For i = 0 To ostatniI : ostatniK = Group7Counts.GetLength(1) - 1 : k = 0
                    Do Until k > ostatniK
                        If Group7Counts(i, k, 0) > My.Forms.Form_Glowna.DGW_ListaPlikowI.Rows.Count Then Group7Counts(i, k, 0) = 0
                        If Group7Counts(i, k, 1) > My.Forms.Form_Glowna.DGW_ListaPlikowI.Rows.Count Then Group7Counts(i, k, 1) = 0
                        k += 1 : Loop
                Next

            End If

            ' Each of the seven passes below loads the shared Step1 fields with one grid's arrays,
            ' sets CountC to the pass number 1 to 7, sets SelectedIndex to 0 and calls the main
            ' form's summary routine. The assignments must come before the call, and each pass
            ' overwrites the previous pass's values. This first pass takes RootLabels with
            ' Group7Counts.
            Step1Labels = RootLabels : _
            Step1Visible = GridOneActive : _
            Step1Order = Group7Counts : _
            Step1Offset = GridOneAngleA : _
            Step1Weight = GridOneShiftA : _
            Step1Flags = Step2Gap : _
            Step1Span = GridOneAngleB : _
            Step1Index = GridOneShiftB : _
            Step1Captions = GridOneLabel : _
            Imposition.ImpositionHelper.CountC = 1 : _
            SelectedIndex = 0 : _
            My.Forms.Form_Glowna.Podsumuj_skladke_I_KreatorTrue()

            ' A second call with SelectedIndex 1 follows only when side or extra-layer borders are
            ' on. These are the same two flags under which CreateGridLabel draws edges that differ
            ' between strona 0 and 1; otherwise only index 0 is summarised.
            If ShowSideBorders Or ExtraLayerEnabledB Then
                SelectedIndex = 1 : My.Forms.Form_Glowna.Podsumuj_skladke_I_KreatorTrue()
            End If

            ' Pass 2 pairs Level1Labels with Group6Counts and GridTwoLabel captions while CountC
            ' is 2.
            Step1Labels = Level1Labels : _
            Step1Visible = CellPendingFlags : _
            Step1Order = Group6Counts : _
            Step1Offset = GridTwoAngleA : _
            Step1Weight = GridTwoShiftA : _
            Step1Flags = Level1Value6 : _
            Step1Span = GridTwoAngleB : _
            Step1Index = GridTwoShiftB : _
            Step1Captions = GridTwoLabel : _
            Imposition.ImpositionHelper.CountC = 2 : _
            SelectedIndex = 0 : _
            My.Forms.Form_Glowna.Podsumuj_skladke_I_KreatorTrue()

            If ShowSideBorders Or ExtraLayerEnabledB Then
                SelectedIndex = 1 : My.Forms.Form_Glowna.Podsumuj_skladke_I_KreatorTrue()
            End If

            ' Pass 3 uses the Fifth fields with FifthLevel counts, but GridThreeLabel captions and
            ' CountC 3.
            Step1Labels = FifthOwner : _
            Step1Visible = FifthAlive : _
            Step1Order = FifthLevel : _
            Step1Offset = FifthSavedB : _
            Step1Weight = FifthSavedA : _
            Step1Flags = Level2Value6 : _
            Step1Span = FifthDefaultB : _
            Step1Index = FifthDefaultA : _
            Step1Captions = GridThreeLabel : _
            Imposition.ImpositionHelper.CountC = 3 : _
            SelectedIndex = 0 : _
            My.Forms.Form_Glowna.Podsumuj_skladke_I_KreatorTrue()

            If ShowSideBorders Or ExtraLayerEnabledB Then
                SelectedIndex = 1 : My.Forms.Form_Glowna.Podsumuj_skladke_I_KreatorTrue()
            End If

            ' Pass 4 uses the Fourth fields with FourthLevel counts and GridFourLabel captions.
            Step1Labels = FourthOwner : _
            Step1Visible = CellOccupied2 : _
            Step1Order = FourthLevel : _
            Step1Offset = FourthSavedB : _
            Step1Weight = FourthSavedA : _
            Step1Flags = Level3Value6 : _
            Step1Span = FourthDefaultB : _
            Step1Index = FourthDefaultA : _
            Step1Captions = GridFourLabel : _
            Imposition.ImpositionHelper.CountC = 4 : _
            SelectedIndex = 0 : _
            My.Forms.Form_Glowna.Podsumuj_skladke_I_KreatorTrue()

            If ShowSideBorders Or ExtraLayerEnabledB Then
                SelectedIndex = 1 : My.Forms.Form_Glowna.Podsumuj_skladke_I_KreatorTrue()
            End If

            ' Pass 5 summarises the labels built by CreateGridLabel, held in Level4Labels,
            ' together with Group3Counts.
            Step1Labels = Level4Labels : _
            Step1Visible = GridFiveActive : _
            Step1Order = Group3Counts : _
            Step1Offset = GridFiveAngleA : _
            Step1Weight = GridFiveShiftA : _
            Step1Flags = Level4Value6 : _
            Step1Span = GridFiveAngleB : _
            Step1Index = GridFiveShiftB : _
            Step1Captions = GridFiveLabel : _
            Imposition.ImpositionHelper.CountC = 5 : _
            SelectedIndex = 0 : _
            My.Forms.Form_Glowna.Podsumuj_skladke_I_KreatorTrue()

            If ShowSideBorders Or ExtraLayerEnabledB Then
                SelectedIndex = 1 : My.Forms.Form_Glowna.Podsumuj_skladke_I_KreatorTrue()
            End If

            ' Pass 6 uses CellLabels with FirstLevel counts and GridSevenLabel captions while
            ' CountC is 6.
            Step1Labels = CellLabels : _
            Step1Visible = CellOccupied : _
            Step1Order = FirstLevel : _
            Step1Offset = FirstSavedB : _
            Step1Weight = FirstSavedA : _
            Step1Flags = Level6Value6 : _
            Step1Span = FirstDefaultB : _
            Step1Index = FirstDefaultA : _
            Step1Captions = GridSevenLabel : _
            Imposition.ImpositionHelper.CountC = 6 : _
            SelectedIndex = 0 : _
            My.Forms.Form_Glowna.Podsumuj_skladke_I_KreatorTrue()

            If ShowSideBorders Or ExtraLayerEnabledB Then
                SelectedIndex = 1 : My.Forms.Form_Glowna.Podsumuj_skladke_I_KreatorTrue()
            End If

            ' The last pass, with CountC 7, uses Labels with Group2Counts and GridSixLabel
            ' captions. SelectedIndex is left at 1 after the method if the repeat call runs, and
            ' at 0 otherwise.
            Step1Labels = Labels : _
            Step1Visible = GridSixActive : _
            Step1Order = Group2Counts : _
            Step1Offset = GridSixAngleA : _
            Step1Weight = GridSixShiftA : _
            Step1Flags = Level5Value6 : _
            Step1Span = GridSixAngleB : _
            Step1Index = GridSixShiftB : _
            Step1Captions = GridSixLabel : _
            Imposition.ImpositionHelper.CountC = 7 : _
            SelectedIndex = 0 : _
            My.Forms.Form_Glowna.Podsumuj_skladke_I_KreatorTrue()

            If ShowSideBorders Or ExtraLayerEnabledB Then
                SelectedIndex = 1 : My.Forms.Form_Glowna.Podsumuj_skladke_I_KreatorTrue()
            End If
        End Sub

#End Region

    End Module
End Namespace
