' Builds the grid of labels for the main form. BuildCellPanel2 turns a sheet name into three
' single-digit indices and creates a TableLayoutPanel for that slot inside a ColumnPanels parent.
' It gives that panel a 1x2 or 2x1 grid depending on LayoutMode, asks CreateCellLabel to fill it
' and marks those cells in CellOccupied2. CreatePrimaryLabel and CreateSecondaryLabel each build
' one DevComponents LabelX, store it in a module-wide array under (column, row, side), and place
' it in a parent panel cell chosen by comparing the concatenated column and row digits with
' looked-up strings. Both label methods apply the same white, grey-bordered look, add dashed
' 2-pixel edges according to the module flags, size a bold font from the label's current size, and
' attach a shared double-click handler and the main form's context menu. The parent panel arrays
' must already hold panels at the chosen indices before anything is added to them.
Namespace LabelGridLayout
Partial Module GridLabelModule

#Region "PROPERTIES"


#End Region

#Region "PUBLIC VARIABLES"


#End Region


#Region "FUNCTIONS"

    ''' <summary>
    ''' Expects sheetName to carry single digits at positions 2, 3 and 4 (1-based, as Mid counts):
    ''' position 2 gives the column, position 3 the row in the parent grid, and position 4 the side
    ''' index. For example, a name whose characters 2 to 4 are 1, 2 and 0 gives nrFormatki=1,
    ''' nrArkusza=2 and nrStrony=0. A name shorter than four characters, or a non-digit at those
    ''' positions, cannot be converted to Integer, and the call fails before anything is created.
    ''' </summary>
    Public Sub BuildCellPanel2(ByVal sheetName As String)

        'pobranie identyfikatora formatki z całej nazwy arkusza
        Dim nrFormatki As Integer = Mid(sheetName, 2, 1)
        Dim nrArkusza As Integer = Mid(sheetName, 3, 1)
        Dim nrStrony As Integer = Mid(sheetName, 4, 1)


        ' The new panel is stored in the array first because every later step, including the
        ' Controls.Add calls, reaches it through CellPanels2.
        CellPanels2(nrFormatki, nrArkusza, nrStrony) = New TableLayoutPanel

        ' The panel goes into cell (column nrFormatki, row nrArkusza) of its parent. Modes 2 and 3
        ' share the single parent ColumnPanels(0, 0, side), while mode 1 uses a separate parent
        ' for each nrFormatki. For a LayoutMode other than 1, 2 or 3, the panel is never added to
        ' a parent and gets no grid setup or labels, though RefreshGroupStates still runs.
        If LayoutMode = 2 Then ColumnPanels(0, 0, nrStrony).Controls.Add(CellPanels2(nrFormatki, nrArkusza, nrStrony), nrFormatki, nrArkusza)
        If LayoutMode = 1 Then ColumnPanels(nrFormatki, 0, nrStrony).Controls.Add(CellPanels2(nrFormatki, nrArkusza, nrStrony), nrFormatki, nrArkusza)
        If LayoutMode = 3 Then ColumnPanels(0, 0, nrStrony).Controls.Add(CellPanels2(nrFormatki, nrArkusza, nrStrony), nrFormatki, nrArkusza)

        ' The name suffix repeats the three digits read from sheetName; for example, 1, 2 and 0
        ' give the suffix "120".
        CellPanels2(nrFormatki, nrArkusza, nrStrony).Name = Resources2.StringTable.LookupText(15178) & nrFormatki & nrArkusza & nrStrony
        CellPanels2(nrFormatki, nrArkusza, nrStrony).Visible = True
        CellPanels2(nrFormatki, nrArkusza, nrStrony).AutoScroll = False

        CellPanels2(nrFormatki, nrArkusza, nrStrony).BackColor = Color.Transparent
        CellPanels2(nrFormatki, nrArkusza, nrStrony).CellBorderStyle = TableLayoutPanelCellBorderStyle.None

        ' Mode 2 stacks two equal halves vertically (one column, two 50% rows), while modes 1 and
        ' 3 below split the panel horizontally (two 50% columns, one row). The style lists are
        ' added to a fresh panel, so their counts match ColumnCount and RowCount.
        If LayoutMode = 2 Then

            CellPanels2(nrFormatki, nrArkusza, nrStrony).ColumnCount = 1
            CellPanels2(nrFormatki, nrArkusza, nrStrony).ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))


            CellPanels2(nrFormatki, nrArkusza, nrStrony).RowCount = 2
            CellPanels2(nrFormatki, nrArkusza, nrStrony).RowStyles.Add(New RowStyle(SizeType.Percent, 50))
            CellPanels2(nrFormatki, nrArkusza, nrStrony).RowStyles.Add(New RowStyle(SizeType.Percent, 50))

        End If

        If LayoutMode = 1 Or LayoutMode = 3 Then

            CellPanels2(nrFormatki, nrArkusza, nrStrony).ColumnCount = 2
            CellPanels2(nrFormatki, nrArkusza, nrStrony).ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50))
            CellPanels2(nrFormatki, nrArkusza, nrStrony).ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50))

            CellPanels2(nrFormatki, nrArkusza, nrStrony).RowCount = 1
            CellPanels2(nrFormatki, nrArkusza, nrStrony).RowStyles.Add(New RowStyle(SizeType.Percent, 100))

        End If


        CellPanels2(nrFormatki, nrArkusza, nrStrony).Dock = DockStyle.Fill
        CellPanels2(nrFormatki, nrArkusza, nrStrony).Padding = New Padding(0, 0, 0, 0)
        CellPanels2(nrFormatki, nrArkusza, nrStrony).Margin = New Padding(0, 0, 0, 0)

        ' In mode 2, labels are requested for rows 0 and 1 of column nrFormatki, whatever
        ' nrArkusza is. Both cells are then flagged in CellOccupied2 so the group-state refresh
        ' sees them as in use.
        If LayoutMode = 2 Then

            CreateCellLabel(nrFormatki, 0, nrStrony)
            CreateCellLabel(nrFormatki, 1, nrStrony)

            CellOccupied2(nrFormatki, 0, nrStrony) = True
            CellOccupied2(nrFormatki, 1, nrStrony) = True

            FifthAlive(nrFormatki, nrArkusza, nrStrony) = False
        End If

        ' In modes 1 and 3, each cell panel covers two adjacent label columns in row nrArkusza:
        ' nrFormatki 0 maps to columns 0 and 1, and nrFormatki 1 maps to columns 2 and 3. Any
        ' other nrFormatki creates no labels but still clears FifthAlive.
        If LayoutMode = 1 Or LayoutMode = 3 Then

            If nrFormatki = 0 Then
                CreateCellLabel(0, nrArkusza, nrStrony)
                CreateCellLabel(1, nrArkusza, nrStrony)

                CellOccupied2(0, nrArkusza, nrStrony) = True
                CellOccupied2(1, nrArkusza, nrStrony) = True

            End If


            If nrFormatki = 1 Then

                CreateCellLabel(2, nrArkusza, nrStrony)
                CreateCellLabel(3, nrArkusza, nrStrony)

                CellOccupied2(2, nrArkusza, nrStrony) = True
                CellOccupied2(3, nrArkusza, nrStrony) = True


            End If


            FifthAlive(nrFormatki, nrArkusza, nrStrony) = False

        End If


        ' Runs last so that it sees the occupancy flags and FifthAlive values set above.
        RefreshGroupStates()

    End Sub


    ''' <summary>
    ''' Creates one label in the slot Level1Labels(column, row, side), replacing whatever reference
    ''' that slot held. The slot is filled first because every later step reads the label back
    ''' through the array.
    ''' </summary>
    Public Sub CreatePrimaryLabel(ByVal column As Integer, ByVal row As Integer, ByVal side As Integer)

        Level1Labels(column, row, side) = New DevComponents.DotNetBar.LabelX




        Dim Value_R As Integer
        Dim Value_C As Integer
        Dim ColumnSpan As Integer
        Dim RowSpan As Integer

        ' column & row joins the two integers as text, so column 1 and row 0 give "10", which is
        ' then compared with the looked-up keys. When neither key matches, the four Integer locals
        ' keep their default of 0 and the label lands in Level1Panels(0, 0, side) at cell (0, 0).
        If (column & row) = Resources2.StringTable.LookupText(96850) Then
            Value_R = 0
            Value_C = 0
            ColumnSpan = 0
            RowSpan = 0
        End If

        If (column & row) = Resources2.StringTable.LookupText(15276) Then
            Value_R = 0
            Value_C = 0
            ColumnSpan = 1
            RowSpan = 0
        End If

        ' ColumnSpan and RowSpan are passed as the column and row arguments of Controls.Add, so
        ' they are cell coordinates, not spans. Value_R and Value_C select the parent panel, which
        ' must already exist at those indices.
        Level1Panels(Value_R, Value_C, side).Controls.Add(Level1Labels(column, row, side), ColumnSpan, RowSpan)

        ' The name is the looked-up prefix plus the three indices; for example, column 1, row 0
        ' and side 1 give the suffix "101". The suffix identifies a single label only while each
        ' index is one digit.
        Level1Labels(column, row, side).Name = Resources2.StringTable.LookupText(15146) & column & row & side
        Level1Labels(column, row, side).BackgroundStyle.BackColor = Color.White
        Level1Labels(column, row, side).BackColor = Color.Transparent ' color of spaces between text
        Level1Labels(column, row, side).ForeColor = Color.Black
        Level1Labels(column, row, side).BackgroundStyle.Border = DevComponents.DotNetBar.eStyleBorderType.Solid
        Level1Labels(column, row, side).BackgroundStyle.BorderWidth = 1
        Level1Labels(column, row, side).BackgroundStyle.BorderColor = Color.DimGray
        Level1Labels(column, row, side).Visible = True
        Level1Labels(column, row, side).TextAlignment = StringAlignment.Center ' centered
        Level1Labels(column, row, side).Text = LabelPrefix + Resources2.StringTable.LookupText(15146)
        Level1Labels(column, row, side).Dock = DockStyle.Fill
        Level1Labels(column, row, side).AntiAlias = True ' AntiAliasing text



        ' Dashed 2-pixel edges are laid over the 1-pixel solid border according to the flags.
        ' IsEnabledByDefault marks the edge between the two columns, drawn on the right of column
        ' 0 and the left of column 1 so that both labels show it.
        If IsEnabledByDefault = True Then
            If column = 0 Then
                Level1Labels(column, row, side).BackgroundStyle.BorderRightWidth = 2
            End If

            If column = 0 Then
                Level1Labels(column, row, side).BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Dash
            End If

            If column = 1 Then
                Level1Labels(column, row, side).BackgroundStyle.BorderLeftWidth = 2
            End If

            If column = 1 Then
                Level1Labels(column, row, side).BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Dash
            End If
        End If

        ' ShowSideBorders marks the outer edge, mirrored by side: the right edge of column 1 on
        ' side 0 and the left edge of column 0 on side 1. These edges never coincide with those
        ' set just above, so neither flag overwrites the other.
        If ShowSideBorders = True Then
            If side = 0 Then
                If column = 1 Then
                    Level1Labels(column, row, side).BackgroundStyle.BorderRightWidth = 2
                End If
                If column = 1 Then
                    Level1Labels(column, row, side).BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Dash
                End If
            End If

            If side = 1 Then
                If column = 0 Then
                    Level1Labels(column, row, side).BackgroundStyle.BorderLeftWidth = 2
                End If
                If column = 0 Then
                    Level1Labels(column, row, side).BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Dash
                End If
            End If
        End If


        ' ExtraLayerEnabledB marks row 0 only: its bottom edge on side 0 and its top edge on side
        ' 1.
        If ExtraLayerEnabledB = True Then ' jednostronnie
            If side = 0 Then
                If row = 0 Then
                    Level1Labels(column, row, side).BackgroundStyle.BorderBottomWidth = 2
                End If
                If row = 0 Then
                    Level1Labels(column, row, side).BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Dash
                End If
            End If

            If side = 1 Then
                If row = 0 Then
                    Level1Labels(column, row, side).BackgroundStyle.BorderTopWidth = 2
                End If
                If row = 0 Then
                    Level1Labels(column, row, side).BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Dash
                End If
            End If
        End If


        ' The font size in points is the label's smaller dimension, as reported at this moment,
        ' divided by ImpositionHelper.DefaultDpi. For a label 300 wide and 150 tall, the height of
        ' 150 is used. The Font constructor rejects a quotient of zero.
        If Level1Labels(column, row, side).Width > Level1Labels(column, row, side).Height Then
            Level1Labels(column, row, side).Font = New Font(Resources2.StringTable.LookupText(10374), CSng(Level1Labels(column, row, side).Height / Imposition.ImpositionHelper.DefaultDpi), FontStyle.Bold, GraphicsUnit.Point, 238)
        Else
            Level1Labels(column, row, side).Font = New Font(Resources2.StringTable.LookupText(10374), CSng(Level1Labels(column, row, side).Width / Imposition.ImpositionHelper.DefaultDpi), FontStyle.Bold, GraphicsUnit.Point, 238)

        End If


        Level1Labels(column, row, side).Padding = New Padding(0, 0, 0, 0)
        Level1Labels(column, row, side).Margin = New Padding(0, 0, 0, 0)

        ' Each call creates a new label, so this handler is attached once per label instance; the
        ' receiving object is the shared DoubleClickCache.Instance.
        AddHandler Level1Labels(column, row, side).DoubleClick, AddressOf DoubleClickCache.Instance.OnPrimaryLabelDoubleClick




        Level1Labels(column, row, side).Cursor = System.Windows.Forms.Cursors.Hand

        ' Primary labels use the same context menu of the main form as the secondary labels
        ' created below.
        Form_Glowna.ContextMenuBar1.SetContextMenuEx(Level1Labels(column, row, side), Form_Glowna.MenuPK_Impozycjoner)


    End Sub


    ''' <summary>
    ''' Builds the secondary label in the slot FifthOwner(column, row, side) with the same look as
    ''' CreatePrimaryLabel. It places the label in ColumnPanels instead of Level1Panels and chooses
    ''' its position according to LayoutMode.
    ''' </summary>
    Public Sub CreateSecondaryLabel(ByVal column As Integer, ByVal row As Integer, ByVal side As Integer)

        FifthOwner(column, row, side) = New DevComponents.DotNetBar.LabelX

        Dim Value_R As Integer
        Dim Value_C As Integer
        Dim ColumnSpan As Integer
        Dim RowSpan As Integer


        ' In mode 2, the four keys map to parent panels (0, 0) and (1, 0). Panel (0, 0) holds two
        ' labels side by side in row 0, and panel (1, 0) holds two in row 1. Mode 3 has no mapping
        ' here, so in that mode every label goes to ColumnPanels(0, 0, side) at cell (0, 0), as
        ' does any unmatched key.
        If LayoutMode = 2 Then

            If (column & row) = Resources2.StringTable.LookupText(96850) Then
                Value_R = 0
                Value_C = 0
                ColumnSpan = 0
                RowSpan = 0
            End If

            If (column & row) = Resources2.StringTable.LookupText(15276) Then
                Value_R = 0
                Value_C = 0
                ColumnSpan = 1
                RowSpan = 0
            End If

            If (column & row) = Resources2.StringTable.LookupText(96858) Then
                Value_R = 1
                Value_C = 0
                ColumnSpan = 0
                RowSpan = 1
            End If

            If (column & row) = Resources2.StringTable.LookupText(15296) Then
                Value_R = 1
                Value_C = 0
                ColumnSpan = 1
                RowSpan = 1
            End If

        End If

        ' In mode 1, the first two keys go to cell (0, 0) of panels (0, 0) and (1, 0). The other
        ' two go to row 1 of those same panels, at column 0 and column 1 respectively.
        If LayoutMode = 1 Then

            If (column & row) = Resources2.StringTable.LookupText(96850) Then
                Value_R = 0
                Value_C = 0
                ColumnSpan = 0
                RowSpan = 0
            End If

            If (column & row) = Resources2.StringTable.LookupText(15276) Then
                Value_R = 1
                Value_C = 0
                ColumnSpan = 0
                RowSpan = 0
            End If

            If (column & row) = Resources2.StringTable.LookupText(96858) Then
                Value_R = 0
                Value_C = 0
                ColumnSpan = 0
                RowSpan = 1
            End If

            If (column & row) = Resources2.StringTable.LookupText(15296) Then
                Value_R = 1
                Value_C = 0
                ColumnSpan = 1
                RowSpan = 1
            End If



        End If


        ' Here too, ColumnSpan and RowSpan act as the target cell's column and row, and
        ' ColumnPanels(Value_R, Value_C, side) must already hold a panel.
        ColumnPanels(Value_R, Value_C, side).Controls.Add(FifthOwner(column, row, side), ColumnSpan, RowSpan)

        FifthOwner(column, row, side).Name = Resources2.StringTable.LookupText(15162) & column & row & side
        FifthOwner(column, row, side).BackgroundStyle.BackColor = Color.White
        FifthOwner(column, row, side).BackColor = Color.Transparent ' color of spaces between text
        FifthOwner(column, row, side).ForeColor = Color.Black
        FifthOwner(column, row, side).BackgroundStyle.Border = DevComponents.DotNetBar.eStyleBorderType.Solid
        FifthOwner(column, row, side).BackgroundStyle.BorderWidth = 1
        FifthOwner(column, row, side).BackgroundStyle.BorderColor = Color.DimGray
        FifthOwner(column, row, side).Visible = True
        FifthOwner(column, row, side).TextAlignment = StringAlignment.Center ' centered
        FifthOwner(column, row, side).Text = LabelPrefix + Resources2.StringTable.LookupText(15162)
        FifthOwner(column, row, side).Dock = DockStyle.Fill
        FifthOwner(column, row, side).AntiAlias = True ' AntiAliasing text



        If IsEnabledByDefault = True Then


            If column = 0 Then
                FifthOwner(column, row, side).BackgroundStyle.BorderRightWidth = 2
            End If

            If column = 0 Then
                FifthOwner(column, row, side).BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Dash
            End If

            If column = 1 Then
                FifthOwner(column, row, side).BackgroundStyle.BorderLeftWidth = 2
            End If

            If column = 1 Then
                FifthOwner(column, row, side).BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Dash
            End If

        End If

        ' ShowRowBorders marks the edge between the two rows on both sides: the bottom of row 0
        ' and the top of row 1.
        If ShowRowBorders = True Then ' ramka zewn
            If row = 0 Then
                FifthOwner(column, row, side).BackgroundStyle.BorderBottomWidth = 2
            End If
            If row = 0 Then
                FifthOwner(column, row, side).BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Dash
            End If
            If row = 1 Then
                FifthOwner(column, row, side).BackgroundStyle.BorderTopWidth = 2
            End If
            If row = 1 Then
                FifthOwner(column, row, side).BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Dash
            End If
        End If


        ' Side edges follow the same mirrored rule as for the primary labels.
        If ShowSideBorders = True Then ' ramki ozn ksiazki
            If side = 0 Then
                If column = 1 Then
                    FifthOwner(column, row, side).BackgroundStyle.BorderRightWidth = 2
                End If
                If column = 1 Then
                    FifthOwner(column, row, side).BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Dash
                End If
            End If

            If side = 1 Then
                If column = 0 Then
                    FifthOwner(column, row, side).BackgroundStyle.BorderLeftWidth = 2
                End If
                If column = 0 Then
                    FifthOwner(column, row, side).BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Dash
                End If
            End If
        End If


        ' The single-sided marking depends on the mode. In mode 1, side 0 gets a dashed bottom on
        ' row 1 and side 1 a dashed top on row 0. In modes 2 and 3, both sides mark row 0: the
        ' bottom on side 0 and the top on side 1. With ShowRowBorders also on, the mode 2 and 3
        ' case sets the same row 0 bottom edge again, which leaves it unchanged.
        If ExtraLayerEnabledB = True Then ' jednostronnie ksiazka

            If LayoutMode = 1 Then

                If side = 0 Then
                    If row = 1 Then
                        FifthOwner(column, row, side).BackgroundStyle.BorderBottomWidth = 2
                    End If
                    If row = 1 Then
                        FifthOwner(column, row, side).BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Dash
                    End If
                End If

                If side = 1 Then
                    If row = 0 Then
                        FifthOwner(column, row, side).BackgroundStyle.BorderTopWidth = 2
                    End If
                    If row = 0 Then
                        FifthOwner(column, row, side).BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Dash
                    End If
                End If


            End If


            If LayoutMode = 2 Or LayoutMode = 3 Then

                If side = 0 Then
                    If row = 0 Then
                        FifthOwner(column, row, side).BackgroundStyle.BorderBottomWidth = 2
                    End If
                    If row = 0 Then
                        FifthOwner(column, row, side).BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Dash
                    End If
                End If

                If side = 1 Then
                    If row = 0 Then
                        FifthOwner(column, row, side).BackgroundStyle.BorderTopWidth = 2
                    End If
                    If row = 0 Then
                        FifthOwner(column, row, side).BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Dash
                    End If
                End If

            End If

        End If

        FifthOwner(column, row, side).Padding = New Padding(0, 0, 0, 0)
        FifthOwner(column, row, side).Margin = New Padding(0, 0, 0, 0)

        ' The font size follows the same rule as for the primary labels (smaller side divided by
        ' DefaultDpi), applied here after padding and margin are cleared.
        If FifthOwner(column, row, side).Width > FifthOwner(column, row, side).Height Then
            FifthOwner(column, row, side).Font = New Font(Resources2.StringTable.LookupText(10374), CSng(FifthOwner(column, row, side).Height / Imposition.ImpositionHelper.DefaultDpi), FontStyle.Bold, GraphicsUnit.Point, 238)
        Else
            FifthOwner(column, row, side).Font = New Font(Resources2.StringTable.LookupText(10374), CSng(FifthOwner(column, row, side).Width / Imposition.ImpositionHelper.DefaultDpi), FontStyle.Bold, GraphicsUnit.Point, 238)

        End If

        ' The secondary handler on the shared DoubleClickCache instance is attached here, so
        ' double-clicks on the two kinds of label reach different methods.
        AddHandler FifthOwner(column, row, side).DoubleClick, AddressOf DoubleClickCache.Instance.OnSecondaryLabelDoubleClick
        FifthOwner(column, row, side).Cursor = System.Windows.Forms.Cursors.Hand

        Form_Glowna.ContextMenuBar1.SetContextMenuEx(FifthOwner(column, row, side), Form_Glowna.MenuPK_Impozycjoner)

    End Sub


#End Region

End Module
End Namespace
