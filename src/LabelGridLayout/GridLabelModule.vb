' Keeps the state of a nested grid of clickable labels in module-level arrays, and builds the
' grid's top-level tile for each of two pages. Each nesting level has a block of parallel
' three-dimensional arrays, usually a LabelX, a flag, several integers, a caption and a
' TableLayoutPanel, all indexed alike with the page as the last index. CreatePagePanel fills the
' top block's slot for one page and hosts the tile on that page's panel of Form_WyborKreatora. It
' then reallocates every deeper block at fixed sizes and calls RefreshGroupStates.
' ShowSideBorders, ExtraLayerEnabledB and LabelPrefix are read while the tile is styled, so they
' must be set before the call to affect it.
Namespace LabelGridLayout
Partial Module GridLabelModule
    Public LayoutMode As Int32 = 0
    ''' <summary>
    ''' CreatePagePanel puts this in front of the literal "x" to form the text of each top-level
    ''' tile, so changing it later does not update tiles that already exist.
    ''' </summary>
    Public LabelPrefix As String = ""
    Public LabelSuffix As String = ""

    Public IsHeaderVisible As Boolean = False
    Public FirstAny As Boolean = False
    Public IsCompact As Boolean = False
    Public FourthAny As Boolean = False
    Public FifthAny As Boolean = False
    Public IsLocked As Boolean = False
    Public IsInitialized As Boolean = False

    Public RowSpan As Int32
    Public ColumnSpan As Int32

    Public IsEnabledByDefault As Boolean = True
    Public ShowRowBorders As Boolean = False
    Public HasBottomBorder As Boolean = False
    ''' <summary>
    ''' When True, CreatePagePanel gives page 0's tile a dashed right edge and page 1's tile a
    ''' dashed left edge, each of width 2, on top of the thin solid border every tile gets.
    ''' </summary>
    Public ShowSideBorders As Boolean = False
    ''' <summary>
    ''' Works like ShowSideBorders on the other axis: page 0's tile gets a dashed bottom edge and
    ''' page 1's a dashed top edge, each of width 2. Both flags may be on at once, and each adds its
    ''' own edges.
    ''' </summary>
    Public ExtraLayerEnabledB As Boolean = False

    Public IsAutoSized As Boolean
    Public IsCentered As Boolean
    Public GridEnabled As Boolean
    Public IsHighlighted As Boolean
    Public IsWrapped As Boolean

    Public SelectedIndex As Integer = 0

    ''' <summary>
    ''' VB array bounds are upper limits, so (0, 0, 1) gives one cell for each of two pages. The
    ''' last index is always the page tile, 0 or 1, matching the page passed to CreatePagePanel.
    ''' </summary>
    Public Step1Labels(,,) As DevComponents.DotNetBar.LabelX = New DevComponents.DotNetBar.LabelX(0, 0, 1) {}
    ''' <summary>
    ''' Every array in a block has the same bounds as its LabelX array, so one (i, j, page) triple
    ''' names the same cell in all of them.
    ''' </summary>
    Public Step1Visible(,,) As Boolean = New Boolean(0, 0, 1) {}
    Public Step1Order(,,) As Int32 = New Int32(0, 0, 1) {}
    Public Step1Offset(,,) As Int32 = New Int32(0, 0, 1) {}
    Public Step1Weight(,,) As Int32 = New Int32(0, 0, 1) {}
    Public Step1Span(,,) As Int32 = New Int32(0, 0, 1) {}
    Public Step1Index(,,) As Int32 = New Int32(0, 0, 1) {}
    Public Step1Flags(,,) As Int32 = New Int32(0, 0, 1) {}
    Public Step1Captions(,,) As String = New String(0, 0, 1) {}
    Public RootPanels(,,) As System.Windows.Forms.TableLayoutPanel = New System.Windows.Forms.TableLayoutPanel(0, 0, 1) {}

    Public RootLabels(,,) As DevComponents.DotNetBar.LabelX = New DevComponents.DotNetBar.LabelX(0, 0, 1) {}
    Public GridOneActive(,,) As Boolean = New Boolean(0, 0, 1) {}
    Public Step2Order(,,) As Int32 = New Int32(0, 0, 1) {}
    Public Step2Offset(,,) As Int32 = New Int32(0, 0, 1) {}
    Public Step2Weight(,,) As Int32 = New Int32(0, 0, 1) {}
    Public Step2Span(,,) As Int32 = New Int32(0, 0, 1) {}
    Public Group7Counts(,,) As Int32 = New Int32(0, 0, 1) {}
    Public GridOneAngleA(,,) As Int32 = New Int32(0, 0, 1) {}
    Public GridOneShiftA(,,) As Int32 = New Int32(0, 0, 1) {}
    Public GridOneAngleB(,,) As Int32 = New Int32(0, 0, 1) {}
    Public GridOneShiftB(,,) As Int32 = New Int32(0, 0, 1) {}
    Public Step2Gap(,,) As Int32 = New Int32(0, 0, 1) {}
    Public GridOneLabel(,,) As String = New String(0, 0, 1) {}
    Public Level1Panels(,,) As System.Windows.Forms.TableLayoutPanel = New System.Windows.Forms.TableLayoutPanel(0, 0, 1) {}

    Public Level1Labels(,,) As DevComponents.DotNetBar.LabelX = New DevComponents.DotNetBar.LabelX(0, 0, 1) {}
    Public CellPendingFlags(,,) As Boolean = New Boolean(0, 0, 1) {}
    Public Step3Order(,,) As Int32 = New Int32(0, 0, 1) {}
    Public Step3Offset(,,) As Int32 = New Int32(0, 0, 1) {}
    Public Step3Weight(,,) As Int32 = New Int32(0, 0, 1) {}
    Public Step3Span(,,) As Int32 = New Int32(0, 0, 1) {}
    Public Group6Counts(,,) As Int32 = New Int32(0, 0, 1) {}
    Public GridTwoAngleA(,,) As Int32 = New Int32(0, 0, 1) {}
    Public GridTwoShiftA(,,) As Int32 = New Int32(0, 0, 1) {}
    Public GridTwoAngleB(,,) As Int32 = New Int32(0, 0, 1) {}
    Public GridTwoShiftB(,,) As Int32 = New Int32(0, 0, 1) {}
    Public Level1Value6(,,) As Int32 = New Int32(0, 0, 1) {}
    Public GridTwoLabel(,,) As String = New String(0, 0, 1) {}
    Public ColumnPanels(,,) As System.Windows.Forms.TableLayoutPanel = New System.Windows.Forms.TableLayoutPanel(0, 0, 1) {}

    ''' <summary>
    ''' Block for the top-level tile. CreatePagePanel writes FifthOwner, FifthAlive and FifthLevel
    ''' at (0, 0, page) and keeps the tile's panel in ColumnPanels, leaving the rest of this block
    ''' untouched.
    ''' </summary>
    Public FifthOwner(,,) As DevComponents.DotNetBar.LabelX = New DevComponents.DotNetBar.LabelX(0, 0, 1) {}
    Public FifthAlive(,,) As Boolean = New Boolean(0, 0, 1) {}
    Public Step4Order(,,) As Int32 = New Int32(0, 0, 1) {}
    Public Step4Offset(,,) As Int32 = New Int32(0, 0, 1) {}
    Public Step4Weight(,,) As Int32 = New Int32(0, 0, 1) {}
    Public Step4Span(,,) As Int32 = New Int32(0, 0, 1) {}
    Public FifthLevel(,,) As Int32 = New Int32(0, 0, 1) {}
    Public FifthSavedB(,,) As Int32 = New Int32(0, 0, 1) {}
    Public FifthSavedA(,,) As Int32 = New Int32(0, 0, 1) {}
    Public FifthDefaultB(,,) As Int32 = New Int32(0, 0, 1) {}
    Public FifthDefaultA(,,) As Int32 = New Int32(0, 0, 1) {}
    Public Level2Value6(,,) As Int32 = New Int32(0, 0, 1) {}
    Public GridThreeLabel(,,) As String = New String(0, 0, 1) {}
    Public CellPanels2(,,) As System.Windows.Forms.TableLayoutPanel = New System.Windows.Forms.TableLayoutPanel(0, 0, 1) {}

    ''' <summary>
    ''' This block and those below it are reallocated by each CreatePagePanel call with larger first
    ''' two bounds. These initial one-cell-per-page arrays only hold until the first call.
    ''' </summary>
    Public FourthOwner(,,) As DevComponents.DotNetBar.LabelX = New DevComponents.DotNetBar.LabelX(0, 0, 1) {}
    Public CellOccupied2(,,) As Boolean = New Boolean(0, 0, 1) {}
    Public Step5Order(,,) As Int32 = New Int32(0, 0, 1) {}
    Public Step5Offset(,,) As Int32 = New Int32(0, 0, 1) {}
    Public Step5Weight(,,) As Int32 = New Int32(0, 0, 1) {}
    Public Step5Span(,,) As Int32 = New Int32(0, 0, 1) {}
    Public FourthLevel(,,) As Int32 = New Int32(0, 0, 1) {}
    Public FourthSavedB(,,) As Int32 = New Int32(0, 0, 1) {}
    Public FourthSavedA(,,) As Int32 = New Int32(0, 0, 1) {}
    Public FourthDefaultB(,,) As Int32 = New Int32(0, 0, 1) {}
    Public FourthDefaultA(,,) As Int32 = New Int32(0, 0, 1) {}
    Public Level3Value6(,,) As Int32 = New Int32(0, 0, 1) {}
    Public GridFourLabel(,,) As String = New String(0, 0, 1) {}
    Public Level4Panels(,,) As System.Windows.Forms.TableLayoutPanel = New System.Windows.Forms.TableLayoutPanel(0, 0, 1) {}

    Public Level4Labels(,,) As DevComponents.DotNetBar.LabelX = New DevComponents.DotNetBar.LabelX(0, 0, 1) {}
    Public GridFiveActive(,,) As Boolean = New Boolean(0, 0, 1) {}
    Public Step6Order(,,) As Int32 = New Int32(0, 0, 1) {}
    Public Step6Offset(,,) As Int32 = New Int32(0, 0, 1) {}
    Public Step6Weight(,,) As Int32 = New Int32(0, 0, 1) {}
    Public Step6Span(,,) As Int32 = New Int32(0, 0, 1) {}
    Public Group3Counts(,,) As Int32 = New Int32(0, 0, 1) {}
    Public GridFiveAngleA(,,) As Int32 = New Int32(0, 0, 1) {}
    Public GridFiveShiftA(,,) As Int32 = New Int32(0, 0, 1) {}
    Public GridFiveAngleB(,,) As Int32 = New Int32(0, 0, 1) {}
    Public GridFiveShiftB(,,) As Int32 = New Int32(0, 0, 1) {}
    Public Level4Value6(,,) As Int32 = New Int32(0, 0, 1) {}
    Public GridFiveLabel(,,) As String = New String(0, 0, 1) {}
    Public Level5Panels(,,) As System.Windows.Forms.TableLayoutPanel = New System.Windows.Forms.TableLayoutPanel(0, 0, 1) {}

    Public Labels(,,) As DevComponents.DotNetBar.LabelX = New DevComponents.DotNetBar.LabelX(0, 0, 1) {}
    Public GridSixActive(,,) As Boolean = New Boolean(0, 0, 1) {}
    Public Step7Order(,,) As Int32 = New Int32(0, 0, 1) {}
    Public Step7Offset(,,) As Int32 = New Int32(0, 0, 1) {}
    Public Step7Weight(,,) As Int32 = New Int32(0, 0, 1) {}
    Public Step7Span(,,) As Int32 = New Int32(0, 0, 1) {}
    Public Group2Counts(,,) As Int32 = New Int32(0, 0, 1) {}
    Public GridSixAngleA(,,) As Int32 = New Int32(0, 0, 1) {}
    Public GridSixShiftA(,,) As Int32 = New Int32(0, 0, 1) {}
    Public GridSixAngleB(,,) As Int32 = New Int32(0, 0, 1) {}
    Public GridSixShiftB(,,) As Int32 = New Int32(0, 0, 1) {}
    Public Level5Value6(,,) As Int32 = New Int32(0, 0, 1) {}
    Public GridSixLabel(,,) As String = New String(0, 0, 1) {}
    Public CellPanels(,,) As System.Windows.Forms.TableLayoutPanel = New System.Windows.Forms.TableLayoutPanel(0, 0, 1) {}

    Public CellLabels(,,) As DevComponents.DotNetBar.LabelX = New DevComponents.DotNetBar.LabelX(0, 0, 1) {}
    Public CellOccupied(,,) As Boolean = New Boolean(0, 0, 1) {}
    Public Step8Order(,,) As Int32 = New Int32(0, 0, 1) {}
    Public Step8Offset(,,) As Int32 = New Int32(0, 0, 1) {}
    Public Step8Weight(,,) As Int32 = New Int32(0, 0, 1) {}
    Public Step8Span(,,) As Int32 = New Int32(0, 0, 1) {}
    Public FirstLevel(,,) As Int32 = New Int32(0, 0, 1) {}
    Public FirstSavedB(,,) As Int32 = New Int32(0, 0, 1) {}
    Public FirstSavedA(,,) As Int32 = New Int32(0, 0, 1) {}
    Public FirstDefaultB(,,) As Int32 = New Int32(0, 0, 1) {}
    Public FirstDefaultA(,,) As Int32 = New Int32(0, 0, 1) {}
    Public Level6Value6(,,) As Int32 = New Int32(0, 0, 1) {}
    Public GridSevenLabel(,,) As String = New String(0, 0, 1) {}

    ''' <summary>
    ''' Builds the clickable tile for the given page, then resets the state of every nested level below it.
    ''' page must be 0 or 1. Any other value overruns the last bound of ColumnPanels and throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Public Sub CreatePagePanel(ByVal page As Int32)

        ' Disposing the old panel takes it off its host form panel and disposes its child label
        ' too. Without this, rebuilding a page would stack a second filled panel on the same host.
        ' For a page other than 0 or 1, this array access throws before anything is created.
        If ColumnPanels(0, 0, page) IsNot Nothing Then ColumnPanels(0, 0, page).Dispose()
        ColumnPanels(0, 0, page) = New System.Windows.Forms.TableLayoutPanel

        ' The two checks are separate, not an If/Else, because each page has its own host panel
        ' and only pages 0 and 1 reach this line.
        If page = 0 Then Form_WyborKreatora.Panel_Strona1_Kreator.Controls.Add(ColumnPanels(0, 0, page))
        If page = 1 Then Form_WyborKreatora.Panel_Strona2_Kreator.Controls.Add(ColumnPanels(0, 0, page))

        ColumnPanels(0, 0, page).Dock = System.Windows.Forms.DockStyle.Fill
        ColumnPanels(0, 0, page).Visible = True
        ColumnPanels(0, 0, page).AutoScroll = False
        ' The page number is appended so the two pages' panels get different names.
        ColumnPanels(0, 0, page).Name = "K_g8GgLKPtQeP6rjpT" & page
        ColumnPanels(0, 0, page).BackColor = System.Drawing.Color.Transparent
        ColumnPanels(0, 0, page).CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.None
        ColumnPanels(0, 0, page).ColumnCount = 1
        ' With a single column and a single row, each sized by percent, the one cell gets all of
        ' the panel's space whatever the percent value is, so the docked label fills the whole
        ' tile.
        ColumnPanels(0, 0, page).ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        ColumnPanels(0, 0, page).RowCount = 1
        ColumnPanels(0, 0, page).RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        ColumnPanels(0, 0, page).Padding = New System.Windows.Forms.Padding(0, 0, 0, 0)
        ColumnPanels(0, 0, page).Margin = New System.Windows.Forms.Padding(0, 0, 0, 0)

        FifthOwner(0, 0, page) = New DevComponents.DotNetBar.LabelX
        ' The label is added to cell (0, 0) of the new panel. A later call for this page disposes
        ' it with that panel, so the reference dropped from FifthOwner needs no separate dispose.
        ColumnPanels(0, 0, page).Controls.Add(FifthOwner(0, 0, page), 0, 0)
        FifthOwner(0, 0, page).Name = "aCOqRv41Mhuo3tFXho" & page
        FifthOwner(0, 0, page).BackgroundStyle.BackColor = System.Drawing.Color.White
        FifthOwner(0, 0, page).BackColor = System.Drawing.Color.Transparent
        FifthOwner(0, 0, page).ForeColor = System.Drawing.Color.Black
        FifthOwner(0, 0, page).BackgroundStyle.Border = DevComponents.DotNetBar.eStyleBorderType.Solid
        FifthOwner(0, 0, page).BackgroundStyle.BorderWidth = 1
        FifthOwner(0, 0, page).BackgroundStyle.BorderColor = System.Drawing.Color.DimGray
        FifthOwner(0, 0, page).Visible = True
        FifthOwner(0, 0, page).AntiAlias = True
        FifthOwner(0, 0, page).TextAlignment = System.Drawing.StringAlignment.Center
        FifthOwner(0, 0, page).Text = LabelPrefix & "x"
        FifthOwner(0, 0, page).Dock = System.Windows.Forms.DockStyle.Fill
        FifthOwner(0, 0, page).Padding = New System.Windows.Forms.Padding(0, 0, 0, 0)
        FifthOwner(0, 0, page).Margin = New System.Windows.Forms.Padding(0, 0, 0, 0)
        ' The font size in points is the label's smaller side divided by
        ' ImpositionHelper.DefaultDpi. For example, a label 200 wide and 100 high takes the height
        ' branch, giving 100 / DefaultDpi. A square label takes the Else branch, which gives the
        ' same value.
        If FifthOwner(0, 0, page).Width > FifthOwner(0, 0, page).Height Then
            FifthOwner(0, 0, page).Font = New System.Drawing.Font("Arial", CType(FifthOwner(0, 0, page).Height / Imposition.ImpositionHelper.DefaultDpi, Single), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Else
            FifthOwner(0, 0, page).Font = New System.Drawing.Font("Arial", CType(FifthOwner(0, 0, page).Width / Imposition.ImpositionHelper.DefaultDpi, Single), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        End If

        If ShowSideBorders Then
            If page = 0 Then
                FifthOwner(0, 0, page).BackgroundStyle.BorderRightWidth = 2
                FifthOwner(0, 0, page).BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Dash
            End If
            If page = 1 Then
                FifthOwner(0, 0, page).BackgroundStyle.BorderLeftWidth = 2
                FifthOwner(0, 0, page).BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Dash
            End If
        End If

        If ExtraLayerEnabledB Then
            If page = 0 Then
                FifthOwner(0, 0, page).BackgroundStyle.BorderBottomWidth = 2
                FifthOwner(0, 0, page).BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Dash
            End If
            If page = 1 Then
                FifthOwner(0, 0, page).BackgroundStyle.BorderTopWidth = 2
                FifthOwner(0, 0, page).BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Dash
            End If
        End If

        ' The lambda forwards to the form's handler with the original sender, so the handler can
        ' tell which tile was double-clicked. The handler goes on the newly created label, so a
        ' rebuild never subscribes the same label twice.
        AddHandler FifthOwner(0, 0, page).DoubleClick, Sub(sender As Object, args As EventArgs) Form_WyborKreatora.LabelX_DoubleClick(sender, args)
        FifthOwner(0, 0, page).Cursor = System.Windows.Forms.Cursors.Hand
        ' These flags mark the top-level tile of this page as present and at level 0.
        FifthAlive(0, 0, page) = True
        FifthLevel(0, 0, page) = 0


        '-----------------------------------

        CellPanels2 = New TableLayoutPanel(0, 0, 1) {}
        ' Everything below replaces whole arrays, not just the slot for this page. Building either
        ' tile therefore wipes the nested state of both pages. To keep page 0's nested cells,
        ' create both tiles before filling any deeper level. The old contents are dropped, and the
        ' controls they referenced are not disposed here.
        FourthOwner = New DevComponents.DotNetBar.LabelX(1, 0, 1) {}
        ' Bounds (1, 0, 1) give 2 × 1 × 2 = 4 cells, which is two cells per page under each tile.
        CellOccupied2 = New Boolean(1, 0, 1) {}
        FourthLevel = New Int32(1, 0, 1) {}
        Level3Value6 = New Int32(1, 0, 1) {}
        FourthSavedA = New Int32(1, 0, 1) {}
        FourthSavedB = New Int32(1, 0, 1) {}
        FourthDefaultA = New Int32(1, 0, 1) {}
        FourthDefaultB = New Int32(1, 0, 1) {}
        GridFourLabel = New String(1, 0, 1) {}
        Level4Panels = New TableLayoutPanel(1, 0, 1) {}
        '-----------------------------------

        Level4Labels = New DevComponents.DotNetBar.LabelX(1, 1, 1) {}
        ' Bounds (1, 1, 1) give 2 × 2 × 2 = 8 cells, which is a 2 by 2 set per page.
        GridFiveActive = New Boolean(1, 1, 1) {}
        Group3Counts = New Int32(1, 1, 1) {}
        GridFiveAngleA = New Int32(1, 1, 1) {}
        GridFiveShiftA = New Int32(1, 1, 1) {}
        GridFiveAngleB = New Int32(1, 1, 1) {}
        GridFiveShiftB = New Int32(1, 1, 1) {}
        Level4Value6 = New Int32(1, 1, 1) {}
        GridFiveLabel = New String(1, 1, 1) {}
        Level5Panels = New TableLayoutPanel(1, 1, 1) {}
        '-----------------------------------

        Labels = New DevComponents.DotNetBar.LabelX(1, 2, 1) {}
        ' Bounds (1, 2, 1) give 2 × 3 × 2 = 12 cells, which is a 2 by 3 set per page.
        GridSixActive = New Boolean(1, 2, 1) {}
        Group2Counts = New Int32(1, 2, 1) {}
        GridSixAngleA = New Int32(1, 2, 1) {}
        GridSixShiftA = New Int32(1, 2, 1) {}
        GridSixAngleB = New Int32(1, 2, 1) {}
        GridSixShiftB = New Int32(1, 2, 1) {}
        Level5Value6 = New Int32(1, 2, 1) {}
        GridSixLabel = New String(1, 2, 1) {}
        CellPanels = New TableLayoutPanel(1, 2, 1) {}
        '-----------------------------------

        CellLabels = New DevComponents.DotNetBar.LabelX(3, 3, 1) {}
        ' Bounds (3, 3, 1) give 4 × 4 × 2 = 32 cells, which is a 4 by 4 set per page, and this
        ' deepest block has no panel array. The Step-numbered arrays and the blocks above
        ' FourthOwner are not reallocated here and keep their contents. RefreshGroupStates runs
        ' only after all of these resets, so it sees every reallocated block empty.
        CellOccupied = New Boolean(3, 3, 1) {}
        FirstLevel = New Int32(3, 3, 1) {}
        Level6Value6 = New Int32(3, 3, 1) {}
        FirstSavedA = New Int32(3, 3, 1) {}
        FirstSavedB = New Int32(3, 3, 1) {}
        FirstDefaultA = New Int32(3, 3, 1) {}
        FirstDefaultB = New Int32(3, 3, 1) {}
        GridSevenLabel = New String(3, 3, 1) {}
        '-----------------------------------

        RefreshGroupStates()

    End Sub

End Module
End Namespace
