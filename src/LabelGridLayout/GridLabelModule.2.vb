' Builds and rebuilds a two-page preview of a label grid on the wizard form out of nested
' TableLayoutPanels and DotNetBar LabelX tiles. All per-cell state lives in module-level
' three-dimensional tables indexed as (column, row, page). BuildRootPanel and BuildLevel1Panel
' each place one whole-page tile on page 0 or 1 and reset the deeper tables with ReDim.
' Double-clicking a tile runs Label_MouseDoubleclick, which disposes the tile and passes a key
' ending in the page digit to BuildLeafPanel or BuildPrimaryPanel. BuildLeafPanel needs
' Level1Panels to be sized first, so a page build must come before any split.
Namespace LabelGridLayout
Partial Module GridLabelModule


    ''' <summary>
    ''' Rebuilds the preview for page from scratch. Any previous root panel is disposed first,
    ''' which also disposes the label inside it, so nothing from the last build stays on screen. It
    ''' then resets the state tables for all deeper levels.
    ''' </summary>
    Sub BuildRootPanel(ByVal page As Integer)
        'ktory kafelek?
        If RootPanels(0, 0, page) IsNot Nothing Then RootPanels(0, 0, page).Dispose()
        ' Page 0 goes into the first page panel and page 1 into the second. Any other value of page
        ' leaves the new panel outside both.
        RootPanels(0, 0, page) = New TableLayoutPanel
        If page = 0 Then _
            My.Forms.Form_WyborKreatora.Panel_Strona1_Kreator.Controls.Add(RootPanels(0, 0, page))
        If page = 1 Then _
           My.Forms.Form_WyborKreatora.Panel_Strona2_Kreator.Controls.Add(RootPanels(0, 0, page))

        RootPanels(0, 0, page).Dock = DockStyle.Fill
        RootPanels(0, 0, page).Visible = True
        RootPanels(0, 0, page).AutoScroll = False
        RootPanels(0, 0, page).Name = "TableLayoutPanel" & page

        RootPanels(0, 0, page).BackColor = Color.Transparent
        RootPanels(0, 0, page).CellBorderStyle = TableLayoutPanelCellBorderStyle.None

        RootPanels(0, 0, page).ColumnCount = 1
        ' Percent sizes are shared only among percent-styled columns. With a single column and
        ' row, 50 percent still gives that one cell the whole panel.
        RootPanels(0, 0, page).ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50))

        RootPanels(0, 0, page).RowCount = 1
        RootPanels(0, 0, page).RowStyles.Add(New RowStyle(SizeType.Percent, 50))

        RootPanels(0, 0, page).Padding = New Windows.Forms.Padding(0, 0, 0, 0)
        RootPanels(0, 0, page).Margin = New Windows.Forms.Padding(0, 0, 0, 0)

        ' The label goes into cell (0, 0) of the new panel and is docked to fill it, so the tile
        ' covers the page.
        RootLabels(0, 0, page) = New DevComponents.DotNetBar.LabelX
        RootPanels(0, 0, page).Controls.Add(RootLabels(0, 0, page), 0, 0)
        ' Label_MouseDoubleclick reads only the last character of this name. Page must therefore
        ' stay a single digit at its end.
        RootLabels(0, 0, page).Name = "Etykieta" & page

        RootLabels(0, 0, page).BackgroundStyle.BackColor = Color.White
        RootLabels(0, 0, page).BackColor = Color.Transparent
        RootLabels(0, 0, page).ForeColor = Color.Black
        RootLabels(0, 0, page).BackgroundStyle.Border = DevComponents.DotNetBar.eStyleBorderType.Solid
        RootLabels(0, 0, page).BackgroundStyle.BorderWidth = 1
        RootLabels(0, 0, page).BackgroundStyle.BorderColor = Color.DimGray
        RootLabels(0, 0, page).Visible = True
        RootLabels(0, 0, page).AntiAlias = True
        RootLabels(0, 0, page).TextAlignment = StringAlignment.Center
        ' The text is LabelPrefix plus one space. BuildLevel1Panel adds two spaces, so the two
        ' tiles' texts differ by one character.
        RootLabels(0, 0, page).Text = LabelPrefix & " "
        RootLabels(0, 0, page).Dock = DockStyle.Fill

        RootLabels(0, 0, page).Padding = New Windows.Forms.Padding(0, 0, 0, 0)
        RootLabels(0, 0, page).Margin = New Windows.Forms.Padding(0, 0, 0, 0)
        ' The font size in points is the smaller of the label's width and height divided by
        ' DefaultDpi. For example, a label 200 wide and 120 high gets 120 / DefaultDpi points.
        If RootLabels(0, 0, page).Width > RootLabels(0, 0, page).Height Then RootLabels(0, 0, page).Font = New Font("Tahoma", RootLabels(0, 0, page).Height / Imposition.ImpositionHelper.DefaultDpi, FontStyle.Bold, GraphicsUnit.Point, CType(238, Byte)) Else RootLabels(0, 0, page).Font = New Font("Tahoma", RootLabels(0, 0, page).Width / Imposition.ImpositionHelper.DefaultDpi, FontStyle.Bold, GraphicsUnit.Point, CType(238, Byte))

        ' Only one edge is dashed and widened to 2, and the other edges keep the solid 1-wide
        ' border. Page 0 gets the dash on its right edge and page 1 on its left.
        If ShowSideBorders = True Then
            If page = 0 Then
                RootLabels(0, 0, page).BackgroundStyle.BorderRightWidth = 2
                RootLabels(0, 0, page).BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Dash
            End If
            If page = 1 Then
                RootLabels(0, 0, page).BackgroundStyle.BorderLeftWidth = 2
                RootLabels(0, 0, page).BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Dash
            End If
        End If
        ' Page 0 gets a dashed bottom edge and page 1 a dashed top edge, both 2 wide.
        If ExtraLayerEnabledB = True Then
            If page = 0 Then
                RootLabels(0, 0, page).BackgroundStyle.BorderBottomWidth = 2
                RootLabels(0, 0, page).BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Dash
            End If
            If page = 1 Then
                RootLabels(0, 0, page).BackgroundStyle.BorderTopWidth = 2
                RootLabels(0, 0, page).BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Dash
            End If
        End If

        ' A double-click passes this label as sender to Label_MouseDoubleclick, which builds its
        ' key from the label's name.
        AddHandler RootLabels(0, 0, page).DoubleClick, AddressOf Label_MouseDoubleclick
        RootLabels(0, 0, page).Cursor = Cursors.Hand

        ' Only this page's entries are set here. The arrays are not resized at this point, so the
        ' other page's values remain.
        GridOneActive(0, 0, page) = True ' czy dzielony
        Group7Counts(0, 0, page) = 0

        ' The old level-1 panels are disposed while the references still exist, because the ReDim
        ' below discards them. Each non-empty entry holds a TableLayoutPanel assigned in the shown
        ' builders, so the cast to IDisposable succeeds.
        If Level1Panels IsNot Nothing Then
            For Each p As Object In Level1Panels
                If p IsNot Nothing Then DirectCast(p, IDisposable).Dispose()
            Next
        End If
        ' ReDim without Preserve refills every entry with Nothing, False or 0 for both pages.
        ' Rebuilding page 0 therefore also clears the deeper state of page 1. Only Level1Panels
        ' has its controls disposed before its references are dropped.
        ReDim Level1Panels(0 To 0, 0 To 0, 0 To 2 - 1)
        ReDim Level1Labels(0 To 2 - 1, 0 To 0, 0 To 2 - 1)
        ReDim CellPendingFlags(0 To 2 - 1, 0 To 0, 0 To 2 - 1)
        ReDim Group6Counts(0 To 2 - 1, 0 To 0, 0 To 2 - 1)
        ReDim Level1Value6(0 To 2 - 1, 0 To 0, 0 To 2 - 1)
        ReDim GridTwoShiftA(0 To 2 - 1, 0 To 0, 0 To 2 - 1)
        ReDim GridTwoAngleA(0 To 2 - 1, 0 To 0, 0 To 2 - 1)
        ReDim GridTwoShiftB(0 To 2 - 1, 0 To 0, 0 To 2 - 1)
        ReDim GridTwoAngleB(0 To 2 - 1, 0 To 0, 0 To 2 - 1)
        ReDim GridTwoLabel(0 To 2 - 1, 0 To 0, 0 To 2 - 1)
        ReDim ColumnPanels(0 To 2 - 1, 0 To 0, 0 To 2 - 1)

        ' The tables from here down follow a fixed shape per level. For example, the fifth-level
        ' tables get 2 x 2 x 2 = 8 entries and the fourth-level tables 4 x 2 x 2 = 16.
        ReDim FifthOwner(0 To 2 - 1, 0 To 2 - 1, 0 To 2 - 1)
        ReDim FifthAlive(0 To 2 - 1, 0 To 2 - 1, 0 To 2 - 1)
        ReDim FifthLevel(0 To 2 - 1, 0 To 2 - 1, 0 To 2 - 1)
        ReDim Level2Value6(0 To 2 - 1, 0 To 2 - 1, 0 To 2 - 1)
        ReDim FifthSavedA(0 To 2 - 1, 0 To 2 - 1, 0 To 2 - 1)
        ReDim FifthSavedB(0 To 2 - 1, 0 To 2 - 1, 0 To 2 - 1)
        ReDim FifthDefaultA(0 To 2 - 1, 0 To 2 - 1, 0 To 2 - 1)
        ReDim FifthDefaultB(0 To 2 - 1, 0 To 2 - 1, 0 To 2 - 1)
        ReDim GridThreeLabel(0 To 2 - 1, 0 To 2 - 1, 0 To 2 - 1)
        ReDim CellPanels2(0 To 2 - 1, 0 To 2 - 1, 0 To 2 - 1)

        ReDim FourthOwner(0 To 4 - 1, 0 To 2 - 1, 0 To 2 - 1)
        ReDim CellOccupied2(0 To 4 - 1, 0 To 2 - 1, 0 To 2 - 1)
        ReDim FourthLevel(0 To 4 - 1, 0 To 2 - 1, 0 To 2 - 1)
        ReDim Level3Value6(0 To 4 - 1, 0 To 2 - 1, 0 To 2 - 1)
        ReDim FourthSavedA(0 To 4 - 1, 0 To 2 - 1, 0 To 2 - 1)
        ReDim FourthSavedB(0 To 4 - 1, 0 To 2 - 1, 0 To 2 - 1)
        ReDim FourthDefaultA(0 To 4 - 1, 0 To 2 - 1, 0 To 2 - 1)
        ReDim FourthDefaultB(0 To 4 - 1, 0 To 2 - 1, 0 To 2 - 1)
        ReDim GridFourLabel(0 To 4 - 1, 0 To 2 - 1, 0 To 2 - 1)
        ReDim Level4Panels(0 To 4 - 1, 0 To 2 - 1, 0 To 2 - 1)
        ReDim Level4Labels(0 To 4 - 1, 0 To 4 - 1, 0 To 2 - 1)
        ReDim GridFiveActive(0 To 4 - 1, 0 To 4 - 1, 0 To 2 - 1)
        ReDim Group3Counts(0 To 4 - 1, 0 To 4 - 1, 0 To 2 - 1)
        ReDim Level4Value6(0 To 4 - 1, 0 To 4 - 1, 0 To 2 - 1)
        ReDim GridFiveShiftA(0 To 4 - 1, 0 To 4 - 1, 0 To 2 - 1)
        ReDim GridFiveAngleA(0 To 4 - 1, 0 To 4 - 1, 0 To 2 - 1)
        ReDim GridFiveShiftB(0 To 4 - 1, 0 To 4 - 1, 0 To 2 - 1)
        ReDim GridFiveAngleB(0 To 4 - 1, 0 To 4 - 1, 0 To 2 - 1)
        ReDim GridFiveLabel(0 To 4 - 1, 0 To 4 - 1, 0 To 2 - 1)

        ReDim Level5Panels(0 To 4 - 1, 0 To 2 - 1, 0 To 2 - 1)
        ' After this build, Labels and the GridSix tables take first index 0 to 3 and second index
        ' 0 to 5. BuildLevel1Panel gives them 0 to 5 and 0 to 1 instead, so indexing code must
        ' match whichever build ran last.
        ReDim Labels(0 To 4 - 1, 0 To 6 - 1, 0 To 2 - 1)
        ReDim GridSixActive(0 To 4 - 1, 0 To 6 - 1, 0 To 2 - 1)
        ReDim Group2Counts(0 To 4 - 1, 0 To 6 - 1, 0 To 2 - 1)
        ReDim Level5Value6(0 To 4 - 1, 0 To 6 - 1, 0 To 2 - 1)
        ReDim GridSixShiftA(0 To 4 - 1, 0 To 6 - 1, 0 To 2 - 1)
        ReDim GridSixAngleA(0 To 4 - 1, 0 To 6 - 1, 0 To 2 - 1)
        ReDim GridSixShiftB(0 To 4 - 1, 0 To 6 - 1, 0 To 2 - 1)
        ReDim GridSixAngleB(0 To 4 - 1, 0 To 6 - 1, 0 To 2 - 1)
        ReDim GridSixLabel(0 To 4 - 1, 0 To 6 - 1, 0 To 2 - 1)
        ReDim CellPanels(0 To 4 - 1, 0 To 4 - 1, 0 To 2 - 1)
        ReDim CellLabels(0 To 8 - 1, 0 To 4 - 1, 0 To 2 - 1)
        ReDim CellOccupied(0 To 8 - 1, 0 To 4 - 1, 0 To 2 - 1)
        ReDim FirstLevel(0 To 8 - 1, 0 To 4 - 1, 0 To 2 - 1)
        ReDim Level6Value6(0 To 8 - 1, 0 To 4 - 1, 0 To 2 - 1)
        ReDim FirstSavedA(0 To 8 - 1, 0 To 4 - 1, 0 To 2 - 1)
        ReDim FirstSavedB(0 To 8 - 1, 0 To 4 - 1, 0 To 2 - 1)
        ReDim FirstDefaultA(0 To 8 - 1, 0 To 4 - 1, 0 To 2 - 1)
        ReDim FirstDefaultB(0 To 8 - 1, 0 To 4 - 1, 0 To 2 - 1)
        ReDim GridSevenLabel(0 To 8 - 1, 0 To 4 - 1, 0 To 2 - 1)
        ' RefreshGroupStates runs only after every table has been reset, so anything it reads from
        ' them sees the cleared values.
        Call RefreshGroupStates()
    End Sub
    ''' <summary>
    ''' The page tile of page n (its name ends in n) splits as the wizard splits it: mode 1 into
    ''' the leaf panel, mode 2 into the primary panel.
    ''' </summary>
    Sub Label_MouseDoubleclick(ByVal sender As Object, ByVal e As EventArgs)
        ' Late binding reads the Name of whatever control raised the event. A root tile named
        ' "Etykieta1" yields "x001", which BuildLeafPanel reads as column 0, row 0, page 1.
        ' "EtykIeta0" from BuildLevel1Panel yields "x000".
        Dim key As String = "x00" & Right(sender.Name, 1)
        ' Disposing the tile removes it from its panel, leaving room for the split panel. If
        ' LayoutMode is neither 1 nor 2, the tile is gone and nothing replaces it.
        sender.Dispose()
        If LayoutMode = 1 Then BuildLeafPanel(key)
        If LayoutMode = 2 Then BuildPrimaryPanel(key)
    End Sub

    ''' <summary>
    ''' Rebuilds the given page starting at level 1. Level1Panels must already exist with index page, which
    ''' BuildRootPanel provides; otherwise indexing it fails on a Nothing array. The level-1 tables
    ''' are not resized here, so their other entries survive. Every table from ColumnPanels down is
    ''' reset to a smaller grid than BuildRootPanel uses.
    ''' </summary>
    Sub BuildLevel1Panel(ByVal page As Integer)


        ' Only this page's entry is disposed and replaced. Because Level1Panels is not resized
        ' here, the other page's panel stays in place.
        If Level1Panels(0, 0, page) IsNot Nothing Then Level1Panels(0, 0, page).Dispose()
        Level1Panels(0, 0, page) = New TableLayoutPanel
        ' The panel is added straight to the form's page panel, not into the root panel. Any root
        ' panel already on that page is left where it is.
        If page = 0 Then _
            My.Forms.Form_WyborKreatora.Panel_Strona1_Kreator.Controls.Add(Level1Panels(0, 0, page))
        If page = 1 Then _
           My.Forms.Form_WyborKreatora.Panel_Strona2_Kreator.Controls.Add(Level1Panels(0, 0, page))

        Level1Panels(0, 0, page).Dock = DockStyle.Fill
        Level1Panels(0, 0, page).Visible = True
        Level1Panels(0, 0, page).AutoScroll = False
        Level1Panels(0, 0, page).Name = "TableLayoutPaneI" & page

        Level1Panels(0, 0, page).BackColor = Color.Transparent
        Level1Panels(0, 0, page).CellBorderStyle = TableLayoutPanelCellBorderStyle.None

        Level1Panels(0, 0, page).ColumnCount = 1
        ' A 100 percent column here lays out the same as the 50 percent in BuildRootPanel, because
        ' it is the only percent column.
        Level1Panels(0, 0, page).ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))

        Level1Panels(0, 0, page).RowCount = 1
        Level1Panels(0, 0, page).RowStyles.Add(New RowStyle(SizeType.Percent, 100))

        Level1Panels(0, 0, page).Padding = New Windows.Forms.Padding(0, 0, 0, 0)
        Level1Panels(0, 0, page).Margin = New Windows.Forms.Padding(0, 0, 0, 0)

        Level1Labels(0, 0, page) = New DevComponents.DotNetBar.LabelX
        Level1Panels(0, 0, page).Controls.Add(Level1Labels(0, 0, page), 0, 0)
        Level1Labels(0, 0, page).Name = "EtykIeta" & page

        Level1Labels(0, 0, page).BackgroundStyle.BackColor = Color.White
        Level1Labels(0, 0, page).BackColor = Color.Transparent
        Level1Labels(0, 0, page).ForeColor = Color.Black
        Level1Labels(0, 0, page).BackgroundStyle.Border = DevComponents.DotNetBar.eStyleBorderType.Solid
        Level1Labels(0, 0, page).BackgroundStyle.BorderWidth = 1
        Level1Labels(0, 0, page).BackgroundStyle.BorderColor = Color.DimGray
        Level1Labels(0, 0, page).Visible = True
        Level1Labels(0, 0, page).AntiAlias = True
        Level1Labels(0, 0, page).TextAlignment = StringAlignment.Center
        ' This label's name also ends in the page digit, so a double-click produces the same "x00"
        ' plus page key as a root tile.
        Level1Labels(0, 0, page).Text = LabelPrefix & "  "
        Level1Labels(0, 0, page).Dock = DockStyle.Fill

        Level1Labels(0, 0, page).Padding = New Windows.Forms.Padding(0, 0, 0, 0)
        Level1Labels(0, 0, page).Margin = New Windows.Forms.Padding(0, 0, 0, 0)
        If Level1Labels(0, 0, page).Width > Level1Labels(0, 0, page).Height Then
            Level1Labels(0, 0, page).Font = New Font("Tahoma", Level1Labels(0, 0, page).Height / Imposition.ImpositionHelper.DefaultDpi, FontStyle.Bold, GraphicsUnit.Point, CType(238, Byte))
        Else
            Level1Labels(0, 0, page).Font = New Font("Tahoma", Level1Labels(0, 0, page).Width / Imposition.ImpositionHelper.DefaultDpi, FontStyle.Bold, GraphicsUnit.Point, CType(238, Byte))
        End If
        If ShowSideBorders = True Then
            If page = 0 Then
                Level1Labels(0, 0, page).BackgroundStyle.BorderRightWidth = 2
                Level1Labels(0, 0, page).BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Dash
            End If
            If page = 1 Then
                Level1Labels(0, 0, page).BackgroundStyle.BorderLeftWidth = 2
                Level1Labels(0, 0, page).BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Dash
            End If
        End If
        If ExtraLayerEnabledB = True Then
            If page = 0 Then
                Level1Labels(0, 0, page).BackgroundStyle.BorderBottomWidth = 2
                Level1Labels(0, 0, page).BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Dash
            End If
            If page = 1 Then
                Level1Labels(0, 0, page).BackgroundStyle.BorderTopWidth = 2
                Level1Labels(0, 0, page).BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Dash
            End If
        End If
        AddHandler Level1Labels(0, 0, page).DoubleClick, AddressOf Label_MouseDoubleclick
        Level1Labels(0, 0, page).Cursor = Cursors.Hand
        ' This sets the level-1 flag and count for the page, while GridOneActive is left
        ' unchanged.
        CellPendingFlags(0, 0, page) = True ' czy dzielony
        Group6Counts(0, 0, page) = 0

        ' ColumnPanels drops to a single (0, 0) cell per page. Like every ReDim here, it clears
        ' both pages' entries.
        ReDim ColumnPanels(0 To 0, 0 To 0, 0 To 2 - 1)
        ReDim FifthOwner(0 To 2 - 1, 0 To 0, 0 To 2 - 1)
        ReDim FifthAlive(0 To 2 - 1, 0 To 0, 0 To 2 - 1)
        ReDim FifthLevel(0 To 2 - 1, 0 To 0, 0 To 2 - 1)
        ReDim Level2Value6(0 To 2 - 1, 0 To 0, 0 To 2 - 1)
        ReDim FifthSavedA(0 To 2 - 1, 0 To 0, 0 To 2 - 1)
        ReDim FifthSavedB(0 To 2 - 1, 0 To 0, 0 To 2 - 1)
        ReDim FifthDefaultA(0 To 2 - 1, 0 To 0, 0 To 2 - 1)
        ReDim FifthDefaultB(0 To 2 - 1, 0 To 0, 0 To 2 - 1)
        ReDim GridThreeLabel(0 To 2 - 1, 0 To 0, 0 To 2 - 1)
        ReDim CellPanels2(0 To 2 - 1, 0 To 0, 0 To 2 - 1)
        ReDim FourthOwner(0 To 2 - 1, 0 To 2 - 1, 0 To 2 - 1)
        ReDim CellOccupied2(0 To 2 - 1, 0 To 2 - 1, 0 To 2 - 1)
        ReDim FourthLevel(0 To 2 - 1, 0 To 2 - 1, 0 To 2 - 1)
        ReDim Level3Value6(0 To 2 - 1, 0 To 2 - 1, 0 To 2 - 1)
        ReDim FourthSavedA(0 To 2 - 1, 0 To 2 - 1, 0 To 2 - 1)
        ReDim FourthSavedB(0 To 2 - 1, 0 To 2 - 1, 0 To 2 - 1)
        ReDim FourthDefaultA(0 To 2 - 1, 0 To 2 - 1, 0 To 2 - 1)
        ReDim FourthDefaultB(0 To 2 - 1, 0 To 2 - 1, 0 To 2 - 1)
        ReDim GridFourLabel(0 To 2 - 1, 0 To 2 - 1, 0 To 2 - 1)
        ReDim Level4Panels(0 To 2 - 1, 0 To 2 - 1, 0 To 2 - 1)
        ReDim Level4Labels(0 To 4 - 1, 0 To 2 - 1, 0 To 2 - 1)
        ReDim GridFiveActive(0 To 4 - 1, 0 To 2 - 1, 0 To 2 - 1)
        ReDim Group3Counts(0 To 4 - 1, 0 To 2 - 1, 0 To 2 - 1)
        ReDim Level4Value6(0 To 4 - 1, 0 To 2 - 1, 0 To 2 - 1)
        ReDim GridFiveShiftA(0 To 4 - 1, 0 To 2 - 1, 0 To 2 - 1)
        ReDim GridFiveAngleA(0 To 4 - 1, 0 To 2 - 1, 0 To 2 - 1)
        ReDim GridFiveShiftB(0 To 4 - 1, 0 To 2 - 1, 0 To 2 - 1)
        ReDim GridFiveAngleB(0 To 4 - 1, 0 To 2 - 1, 0 To 2 - 1)
        ReDim GridFiveLabel(0 To 4 - 1, 0 To 2 - 1, 0 To 2 - 1)

        ReDim Level5Panels(0 To 2 - 1, 0 To 2 - 1, 0 To 2 - 1)
        ' Labels now has a first dimension of 0 to 5 and a second of 0 to 1, which is the reverse
        ' of the longer side after BuildRootPanel.
        ReDim Labels(0 To 6 - 1, 0 To 2 - 1, 0 To 2 - 1)
        ReDim GridSixActive(0 To 6 - 1, 0 To 2 - 1, 0 To 2 - 1)
        ReDim Group2Counts(0 To 6 - 1, 0 To 2 - 1, 0 To 2 - 1)
        ReDim Level5Value6(0 To 6 - 1, 0 To 2 - 1, 0 To 2 - 1)
        ReDim GridSixShiftA(0 To 6 - 1, 0 To 2 - 1, 0 To 2 - 1)
        ReDim GridSixAngleA(0 To 6 - 1, 0 To 2 - 1, 0 To 2 - 1)
        ReDim GridSixShiftB(0 To 6 - 1, 0 To 2 - 1, 0 To 2 - 1)
        ReDim GridSixAngleB(0 To 6 - 1, 0 To 2 - 1, 0 To 2 - 1)
        ReDim GridSixLabel(0 To 6 - 1, 0 To 2 - 1, 0 To 2 - 1)
        ReDim CellPanels(0 To 4 - 1, 0 To 2 - 1, 0 To 2 - 1)
        ReDim CellLabels(0 To 4 - 1, 0 To 4 - 1, 0 To 2 - 1)
        ReDim CellOccupied(0 To 4 - 1, 0 To 4 - 1, 0 To 2 - 1)
        ReDim FirstLevel(0 To 4 - 1, 0 To 4 - 1, 0 To 2 - 1)
        ReDim Level6Value6(0 To 4 - 1, 0 To 4 - 1, 0 To 2 - 1)
        ReDim FirstSavedA(0 To 4 - 1, 0 To 4 - 1, 0 To 2 - 1)
        ReDim FirstSavedB(0 To 4 - 1, 0 To 4 - 1, 0 To 2 - 1)
        ReDim FirstDefaultA(0 To 4 - 1, 0 To 4 - 1, 0 To 2 - 1)
        ReDim FirstDefaultB(0 To 4 - 1, 0 To 4 - 1, 0 To 2 - 1)
        ReDim GridSevenLabel(0 To 4 - 1, 0 To 4 - 1, 0 To 2 - 1)


        ' As in BuildRootPanel, the refresh comes only after every table has been resized.
        Call RefreshGroupStates()
    End Sub
    ''' <summary>
    ''' Splits an existing cell into two side-by-side halves. The first character of cellKey is ignored.
    ''' Characters 2, 3 and 4 are the three indices, one digit each; for example, "x100" gives column =
    ''' 1, row = 0, page = 0. A string that is too short or holds a non-digit in these places fails
    ''' when it is converted to Integer.
    ''' </summary>
    Sub BuildLeafPanel(ByVal cellKey As String)
        ' dzielenie istniejacego elementu na dwa
        Dim column As Integer
        Dim row As Integer
        Dim page As Integer
        ' Each index is one character, so only values 0 to 9 can be given, and page must be 0 or 1
        ' to fit the page dimension.
        column = Mid(cellKey, 2, 1)
        row = Mid(cellKey, 3, 1)
        page = Mid(cellKey, 4, 1)
        ' After BuildRootPanel, Level1Panels has only index 0 in its first two dimensions. Any
        ' column or row other than 0 therefore raises IndexOutOfRangeException here. Keys from
        ' Label_MouseDoubleclick always start "x00", so they pass.
        Level1Panels(column, row, page) = New TableLayoutPanel
        ' The new panel is placed in the root panel's grid at its column and row.
        RootPanels(column, row, page).Controls.Add(Level1Panels(column, row, page), column, row)
        Level1Panels(column, row, page).Visible = True
        ' The name is two spaces followed by the three indices, for example "  000" for key
        ' "x000".
        Level1Panels(column, row, page).Name = "  " & column & row & page
        Level1Panels(column, row, page).AutoScroll = False
        Level1Panels(column, row, page).BackColor = Color.Transparent
        Level1Panels(column, row, page).CellBorderStyle = TableLayoutPanelCellBorderStyle.None

        ' Two 50 percent columns split the width evenly. A panel 400 wide gives two columns of
        ' 200, not counting borders.
        Level1Panels(column, row, page).ColumnCount = 2
        Level1Panels(column, row, page).ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50))
        Level1Panels(column, row, page).ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50))
        Level1Panels(column, row, page).RowCount = 1
        Level1Panels(column, row, page).RowStyles.Add(New RowStyle(SizeType.Percent, 100))
        Level1Panels(column, row, page).Dock = DockStyle.Fill
        Level1Panels(column, row, page).Padding = New Windows.Forms.Padding(0, 0, 0, 0)
        Level1Panels(column, row, page).Margin = New Windows.Forms.Padding(0, 0, 0, 0)

        ' The two halves are always created at indices 0 and 1 of the first dimension, with row 0,
        ' on that page. This holds whatever column and row are.
        CreatePrimaryLabel(0, 0, page)
        CreatePrimaryLabel(1, 0, page)
        ' The page-level flag that BuildRootPanel set to True is cleared. The pending flags are
        ' set for both halves, whose indices 0 and 1 fit the 0 to 1 first dimension that
        ' BuildRootPanel gives CellPendingFlags.
        GridOneActive(0, 0, page) = False
        CellPendingFlags(0, 0, page) = True
        CellPendingFlags(1, 0, page) = True
        ' The refresh comes after both halves and all flags are in place.
        Call RefreshGroupStates()
    End Sub

End Module
End Namespace
