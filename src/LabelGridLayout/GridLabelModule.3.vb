' Builds nested TableLayoutPanel containers for one grid cell of a sheet and fills them with label
' slots, driven by a short text key and the module-wide LayoutMode setting. Each builder decodes
' column, row and sheet from the key, creates a panel, adds it to a parent panel that must already
' exist, and splits it into halves or thirds according to LayoutMode. It then calls a
' label-creation routine for each slot the panel covers and sets that slot's flag in a shared
' array. The cell's pending or occupied flag is cleared once its labels are made, and both
' builders end by calling RefreshGroupStates.
Namespace LabelGridLayout
Partial Module GridLabelModule

    ''' <summary>
    ''' Creates the column-level panel for the key's cell inside the sheet's top panel and, when the
    ''' panel's name starts with a particular string-table prefix, creates two secondary labels for
    ''' that sheet.
    ''' </summary>
    Public Sub BuildPrimaryPanel(cellKey As String)

        ' The key's second, third and fourth characters are each one digit, converted implicitly
        ' to Integer; for example, characters 1, 2 and 0 give col 1, row 2 and sheet 0. A
        ' non-numeric character there throws a conversion error, and a value of 10 or more cannot
        ' be encoded.
        Dim col As Integer = Mid(cellKey, 2, 1)
        Dim row As Integer = Mid(cellKey, 3, 1)
        Dim sheet As Integer = Mid(cellKey, 4, 1)

        ' Overwrites any panel already stored at this index. Level1Panels(0, 0, sheet) must exist
        ' before this call, or the Add fails, and the new panel goes into cell (col, row) of it.
        ColumnPanels(col, row, sheet) = New TableLayoutPanel
        Level1Panels(0, 0, sheet).Controls.Add(ColumnPanels(col, row, sheet), col, row)
        ColumnPanels(col, row, sheet).Visible = True
        ' The name is a string-table prefix followed by the three index digits. The prefix tests
        ' below read only the first three characters of this name.
        ColumnPanels(col, row, sheet).Name = Resources2.StringTable.LookupText(15162) & col & row & sheet
        ColumnPanels(col, row, sheet).AutoScroll = False
        ColumnPanels(col, row, sheet).BackColor = Color.Transparent
        ColumnPanels(col, row, sheet).CellBorderStyle = TableLayoutPanelCellBorderStyle.None

        ' Mode 2 splits the panel into two side-by-side halves, and mode 1 stacks two halves
        ' vertically. Any other mode leaves the panel with no styles and not docked.
        If LayoutMode = 2 Then
            ColumnPanels(col, row, sheet).ColumnCount = 2
            ColumnPanels(col, row, sheet).ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50))
            ColumnPanels(col, row, sheet).ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50))
            ColumnPanels(col, row, sheet).RowCount = 1
            ColumnPanels(col, row, sheet).RowStyles.Add(New RowStyle(SizeType.Percent, 100))
            ColumnPanels(col, row, sheet).Dock = DockStyle.Fill
        End If

        If LayoutMode = 1 Then
            ColumnPanels(col, row, sheet).ColumnCount = 1
            ColumnPanels(col, row, sheet).ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))
            ColumnPanels(col, row, sheet).RowCount = 2
            ColumnPanels(col, row, sheet).RowStyles.Add(New RowStyle(SizeType.Percent, 50))
            ColumnPanels(col, row, sheet).RowStyles.Add(New RowStyle(SizeType.Percent, 50))
            ColumnPanels(col, row, sheet).Dock = DockStyle.Fill
        End If

        ColumnPanels(col, row, sheet).Padding = New System.Windows.Forms.Padding(0, 0, 0, 0)
        ColumnPanels(col, row, sheet).Margin = New System.Windows.Forms.Padding(0, 0, 0, 0)

        ' In mode 2 the labels made are always at (0,0) and (1,0) of the sheet, whatever col and
        ' row are. The pending flag is cleared only when the name prefix matches, so a
        ' non-matching panel keeps its flag set.
        If LayoutMode = 2 AndAlso Left(ColumnPanels(col, row, sheet).Name, 3) = Resources2.StringTable.LookupText(96620) Then
            CreateSecondaryLabel(0, 0, sheet)
            CreateSecondaryLabel(1, 0, sheet)
            FifthAlive(0, 0, sheet) = True
            FifthAlive(1, 0, sheet) = True
            CellPendingFlags(col, row, sheet) = False
        End If

        If LayoutMode = 1 Then

            ' In mode 1, one prefix creates the labels in first index 0 (both rows), and the other
            ' creates them in first index 1.
            If Left(ColumnPanels(col, row, sheet).Name, 3) = Resources2.StringTable.LookupText(96620) Then
                CreateSecondaryLabel(0, 0, sheet)
                CreateSecondaryLabel(0, 1, sheet)
                FifthAlive(0, 0, sheet) = True
                FifthAlive(0, 1, sheet) = True
                CellPendingFlags(col, row, sheet) = False
            End If

            If Left(ColumnPanels(col, row, sheet).Name, 3) = Resources2.StringTable.LookupText(96674) Then
                CreateSecondaryLabel(1, 0, sheet)
                CreateSecondaryLabel(1, 1, sheet)
                FifthAlive(1, 0, sheet) = True
                FifthAlive(1, 1, sheet) = True
                CellPendingFlags(col, row, sheet) = False
            End If

        End If

        ' Runs on every call, even when no labels were created.
        Call RefreshGroupStates()

    End Sub

    ''' <summary>
    ''' Creates the inner panel for one cell inside CellPanels2 when the grid is enabled and not
    ''' auto-sized. It uses a two-slot Level4 panel when the layout is not centered and a three-slot
    ''' Level5 panel when it is. If the grid is disabled or auto-sized, only RefreshGroupStates
    ''' runs.
    ''' </summary>
    Public Sub BuildGridPanel(cellKey As String)

        Dim col As Integer = Mid(cellKey, 2, 1)
        Dim row As Integer = Mid(cellKey, 3, 1)
        Dim sheet As Integer = Mid(cellKey, 4, 1)

        ' This block and the centered block below have opposite IsCentered tests, so at most one
        ' of them runs per call.
        If IsCentered = False And GridEnabled = True And IsAutoSized = False Then

            Level4Panels(col, row, sheet) = New TableLayoutPanel

            ' Mode 3 places every cell into one parent at (col, row). Mode 2 uses one parent per
            ' column, indexed by col, and places the panel at (col, row) inside it.
            If LayoutMode = 3 Then CellPanels2(0, 0, sheet).Controls.Add(Level4Panels(col, row, sheet), col, row)
            If LayoutMode = 2 Then CellPanels2(col, 0, sheet).Controls.Add(Level4Panels(col, row, sheet), col, row)
            ' In mode 1, the pair (col \ 2) selects the parent and (col Mod 2) selects the column
            ' inside it. For example, col 2 goes to CellPanels2(1, row, sheet) at column 0, and
            ' col 3 goes to the same parent at column 1. A col above 3 is not added to any parent.
            If LayoutMode = 1 Then
                If col = 0 Then CellPanels2(0, row, sheet).Controls.Add(Level4Panels(col, row, sheet), 0, 0)
                If col = 1 Then CellPanels2(0, row, sheet).Controls.Add(Level4Panels(col, row, sheet), 1, 0)
                If col = 2 Then CellPanels2(1, row, sheet).Controls.Add(Level4Panels(col, row, sheet), 0, 0)
                If col = 3 Then CellPanels2(1, row, sheet).Controls.Add(Level4Panels(col, row, sheet), 1, 0)
            End If

            ' The name is a different string-table prefix followed by the index digits. It is set
            ' after the panel has already been added to its parent.
            Level4Panels(col, row, sheet).Name = Resources2.StringTable.LookupText(15194) & col & row & sheet
            Level4Panels(col, row, sheet).Visible = True
            Level4Panels(col, row, sheet).AutoScroll = False
            Level4Panels(col, row, sheet).BackColor = Color.Transparent

            Level4Panels(col, row, sheet).CellBorderStyle = TableLayoutPanelCellBorderStyle.None


            ' In mode 2 the two label slots sit side by side. Modes 1 and 3 stack them in two rows
            ' of 50 percent each.
            If LayoutMode = 2 Then

                Level4Panels(col, row, sheet).ColumnCount = 2
                Level4Panels(col, row, sheet).ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50))
                Level4Panels(col, row, sheet).ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50))

                Level4Panels(col, row, sheet).RowCount = 1
                Level4Panels(col, row, sheet).RowStyles.Add(New RowStyle(SizeType.Percent, 100))

            End If

            If LayoutMode = 1 Or LayoutMode = 3 Then


                Level4Panels(col, row, sheet).ColumnCount = 1
                Level4Panels(col, row, sheet).ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))

                Level4Panels(col, row, sheet).RowCount = 2
                Level4Panels(col, row, sheet).RowStyles.Add(New RowStyle(SizeType.Percent, 50))
                Level4Panels(col, row, sheet).RowStyles.Add(New RowStyle(SizeType.Percent, 50))

            End If

            ' Docking to Fill happens only after the panel has been added, so it fills whichever
            ' parent cell was chosen above.
            Level4Panels(col, row, sheet).Dock = DockStyle.Fill
            Level4Panels(col, row, sheet).Padding = New System.Windows.Forms.Padding(0, 0, 0, 0)
            Level4Panels(col, row, sheet).Margin = New System.Windows.Forms.Padding(0, 0, 0, 0)

            ' In mode 2 each col owns two consecutive label columns, 2*col and 2*col+1. For
            ' example, col 1 creates labels 2 and 3 in the same row and marks them in
            ' GridFiveActive.
            If LayoutMode = 2 Then

                If col = 0 Then
                    CreateGridLabel(0, row, sheet)
                    CreateGridLabel(1, row, sheet)
                    GridFiveActive(0, row, sheet) = True
                    GridFiveActive(1, row, sheet) = True
                End If
                If col = 1 Then
                    CreateGridLabel(2, row, sheet)
                    CreateGridLabel(3, row, sheet)
                    GridFiveActive(2, row, sheet) = True
                    GridFiveActive(3, row, sheet) = True
                End If

                ' Clears the occupied flag only for modes 1 to 3. Any other LayoutMode leaves it
                ' unchanged and creates no labels.
                CellOccupied2(col, row, sheet) = False

            End If

            ' In modes 1 and 3 each row owns two consecutive label rows in the same column. Row 0
            ' gives 0 and 1, row 1 gives 2 and 3, and any other row creates nothing.
            If LayoutMode = 1 Or LayoutMode = 3 Then

                If row = 0 Then
                    CreateGridLabel(col, 0, sheet)
                    CreateGridLabel(col, 1, sheet)
                    GridFiveActive(col, 0, sheet) = True
                    GridFiveActive(col, 1, sheet) = True
                End If
                If row = 1 Then
                    CreateGridLabel(col, 2, sheet)
                    CreateGridLabel(col, 3, sheet)
                    GridFiveActive(col, 2, sheet) = True
                    GridFiveActive(col, 3, sheet) = True
                End If

                CellOccupied2(col, row, sheet) = False

            End If

        End If

        ' The centered variant follows the same parent placement as the two-slot panel but divides
        ' the panel into three equal slots. Its slots are tracked in GridSixActive instead of
        ' GridFiveActive.
        If IsCentered = True And GridEnabled = True And IsAutoSized = False Then

            Level5Panels(col, row, sheet) = New TableLayoutPanel
            If LayoutMode = 3 Then CellPanels2(0, 0, sheet).Controls.Add(Level5Panels(col, row, sheet), col, row)
            If LayoutMode = 2 Then CellPanels2(col, 0, sheet).Controls.Add(Level5Panels(col, row, sheet), col, row)
            If LayoutMode = 1 Then

                If col = 0 Then CellPanels2(0, row, sheet).Controls.Add(Level5Panels(col, row, sheet), 0, 0)
                If col = 1 Then CellPanels2(0, row, sheet).Controls.Add(Level5Panels(col, row, sheet), 1, 0)
                If col = 2 Then CellPanels2(1, row, sheet).Controls.Add(Level5Panels(col, row, sheet), 0, 0)
                If col = 3 Then CellPanels2(1, row, sheet).Controls.Add(Level5Panels(col, row, sheet), 1, 0)

            End If

            Level5Panels(col, row, sheet).Name = Resources2.StringTable.LookupText(15226) & col & row & sheet
            Level5Panels(col, row, sheet).Visible = True
            Level5Panels(col, row, sheet).AutoScroll = False
            Level5Panels(col, row, sheet).BackColor = Color.Transparent

            Level5Panels(col, row, sheet).CellBorderStyle = TableLayoutPanelCellBorderStyle.None


            ' Three columns of 33.33 percent each. Percent styles are shared out in proportion, so
            ' the slots come out equal even though the values do not total exactly 100.
            If LayoutMode = 2 Then

                Level5Panels(col, row, sheet).ColumnCount = 3
                Level5Panels(col, row, sheet).ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 33.33F))
                Level5Panels(col, row, sheet).ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 33.33F))
                Level5Panels(col, row, sheet).ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 33.33F))

                Level5Panels(col, row, sheet).RowCount = 1
                Level5Panels(col, row, sheet).RowStyles.Add(New RowStyle(SizeType.Percent, 1000))

            End If

            If LayoutMode = 1 Or LayoutMode = 3 Then

                Level5Panels(col, row, sheet).ColumnCount = 1
                Level5Panels(col, row, sheet).ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))

                Level5Panels(col, row, sheet).RowCount = 3
                Level5Panels(col, row, sheet).RowStyles.Add(New RowStyle(SizeType.Percent, 33.33F))
                Level5Panels(col, row, sheet).RowStyles.Add(New RowStyle(SizeType.Percent, 33.33F))
                Level5Panels(col, row, sheet).RowStyles.Add(New RowStyle(SizeType.Percent, 33.33F))

            End If

            Level5Panels(col, row, sheet).Dock = DockStyle.Fill
            Level5Panels(col, row, sheet).Padding = New System.Windows.Forms.Padding(0, 0, 0, 0)
            Level5Panels(col, row, sheet).Margin = New System.Windows.Forms.Padding(0, 0, 0, 0)

            ' Each col owns three consecutive label columns, 3*col to 3*col+2. For example, col 1
            ' creates labels 3, 4 and 5 in the key's row.
            If LayoutMode = 2 Then

                If col = 0 Then
                    CreateLabel(0, row, sheet)
                    CreateLabel(1, row, sheet)
                    CreateLabel(2, row, sheet)
                    GridSixActive(0, row, sheet) = True
                    GridSixActive(1, row, sheet) = True
                    GridSixActive(2, row, sheet) = True
                End If
                If col = 1 Then
                    CreateLabel(3, row, sheet)
                    CreateLabel(4, row, sheet)
                    CreateLabel(5, row, sheet)
                    GridSixActive(3, row, sheet) = True
                    GridSixActive(4, row, sheet) = True
                    GridSixActive(5, row, sheet) = True
                End If

                CellOccupied2(col, row, sheet) = False

            End If

            ' Row 0 gives label rows 0 to 2 and row 1 gives 3 to 5. Any other row value creates no
            ' labels, but the occupied flag is still cleared.
            If LayoutMode = 1 Or LayoutMode = 3 Then

                If row = 0 Then
                    CreateLabel(col, 0, sheet)
                    CreateLabel(col, 1, sheet)
                    CreateLabel(col, 2, sheet)
                    GridSixActive(col, 0, sheet) = True
                    GridSixActive(col, 1, sheet) = True
                    GridSixActive(col, 2, sheet) = True
                End If
                If row = 1 Then
                    CreateLabel(col, 3, sheet)
                    CreateLabel(col, 4, sheet)
                    CreateLabel(col, 5, sheet)
                    GridSixActive(col, 3, sheet) = True
                    GridSixActive(col, 4, sheet) = True
                    GridSixActive(col, 5, sheet) = True
                End If

                CellOccupied2(col, row, sheet) = False

            End If

        End If

        ' Runs on every call, including when neither build block applied because the grid is
        ' disabled or auto-sized.
        Call RefreshGroupStates()

    End Sub

End Module
End Namespace
