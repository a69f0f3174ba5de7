' Stand-in for DevComponents DotNetBar ribbon, tab controls, bars and menus (not available here); built on System.Windows.Forms.
Imports System.ComponentModel

Namespace DevComponents.DotNetBar
    ''' <summary>Common base of the tab controls: a strip of tab headers (top or left) and the selected tab's page.</summary>
    Public MustInherit Class TabStripControl
        Inherits Control
        Implements ISupportInitialize
        Private _selIndex As Integer
        Private ReadOnly _heads As New List(Of KeyValuePair(Of Rectangle, BaseItem))
        Protected LeftStrip As Boolean
        Protected StripSize As Integer = 26
        Protected ReadOnly TabList As New SubItemsCollection

        Protected Sub New()
            TabList.OnChange = Sub() Refresh()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.SupportsTransparentBackColor, True)
        End Sub
        Protected MustOverride Function PageOf(item As BaseItem) As Control
        Protected Overridable Function IsTab(item As BaseItem) As Boolean
            Return True
        End Function
        Protected Overridable ReadOnly Property ShowPages As Boolean
            Get
                Return True
            End Get
        End Property

        Public Property SelectedTabIndex As Integer
            Get
                Return _selIndex
            End Get
            Set(value As Integer)
                _selIndex = value : Refresh()
            End Set
        End Property
        Friend Property SelectedTab As BaseItem
            Get
                Dim tabs As List(Of BaseItem) = AllTabs()
                If _selIndex >= 0 AndAlso _selIndex < tabs.Count AndAlso tabs(_selIndex).Visible Then Return tabs(_selIndex)
                Return tabs.FirstOrDefault(Function(t) t.Visible)
            End Get
            Set(value As BaseItem)
                Dim i As Integer = AllTabs().IndexOf(value)
                If i >= 0 Then SelectedTabIndex = i
            End Set
        End Property
        Private Function AllTabs() As List(Of BaseItem)
            Return TabList.Where(Function(t) IsTab(t)).ToList()
        End Function

        ''' <summary>Shows the selected page, hides the others, repaints the headers.</summary>
        Public Overrides Sub Refresh()
            Dim sel As BaseItem = SelectedTab
            For Each t As BaseItem In AllTabs()
                t.Repaint = AddressOf Refresh
                Dim p As Control = PageOf(t)
                If p Is Nothing Then Continue For
                If p.Parent IsNot Me Then Controls.Add(p)
                p.Dock = DockStyle.Fill
                p.Visible = ShowPages AndAlso t Is sel
            Next
            PerformLayout()
            Invalidate()
        End Sub
        Public Overrides ReadOnly Property DisplayRectangle As Rectangle
            Get
                Dim r As Rectangle = ClientRectangle
                If LeftStrip Then
                    r.X += StripSize : r.Width -= StripSize
                Else
                    r.Y += StripSize : r.Height -= StripSize
                End If
                Return r
            End Get
        End Property
        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            For Each t As BaseItem In AllTabs()
                If PageOf(t) Is e.Control Then e.Control.Visible = ShowPages AndAlso t Is SelectedTab
            Next
        End Sub
        Protected Overridable Function StripText() As String
            Return ""
        End Function
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            _heads.Clear()
            Dim sel As BaseItem = SelectedTab
            Dim x As Integer = 2, y As Integer = 2
            For Each t As BaseItem In AllTabs()
                If Not t.Visible Then Continue For
                Dim sz As Size = TextRenderer.MeasureText(t.Text, Font)
                Dim r As Rectangle = If(LeftStrip, New Rectangle(2, y, StripSize - 4, sz.Height + 10), New Rectangle(x, 2, sz.Width + 16, StripSize - 2))
                e.Graphics.FillRectangle(If(t Is sel, SystemBrushes.Window, SystemBrushes.Control), r)
                e.Graphics.DrawRectangle(SystemPens.ControlDark, r)
                TextRenderer.DrawText(e.Graphics, t.Text, Font, r, If(t.Enabled, ForeColor, SystemColors.GrayText), TextFormatFlags.VerticalCenter Or If(LeftStrip, TextFormatFlags.Left, TextFormatFlags.HorizontalCenter))
                _heads.Add(New KeyValuePair(Of Rectangle, BaseItem)(r, t))
                x = r.Right + 2 : y = r.Bottom + 2
            Next
            Dim title As String = StripText()
            If title <> "" AndAlso Not LeftStrip Then TextRenderer.DrawText(e.Graphics, title, Font, New Rectangle(x + 8, 2, Math.Max(0, Width - x - 10), StripSize - 2), ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
        End Sub
        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            For Each h As KeyValuePair(Of Rectangle, BaseItem) In _heads.ToArray()
                If h.Key.Contains(e.Location) AndAlso h.Value.Enabled Then
                    TabClicked(h.Value)
                    Exit For
                End If
            Next
        End Sub
        Protected Overridable Sub TabClicked(item As BaseItem)
            SelectedTab = item
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Refresh()
        End Sub
    End Class

    ''' <summary>The ribbon: RibbonTabItems as tabs, the selected tab's RibbonPanel below.</summary>
    Public Class RibbonControl
        Inherits TabStripControl
        Private _title As String = "", _expanded As Boolean = True, _fullHeight As Integer
        Public Sub New()
            Dock = DockStyle.Top
            Height = 150
        End Sub
        Public ReadOnly Property Items As SubItemsCollection
            Get
                Return TabList
            End Get
        End Property
        ''' <summary>
        ''' Style and CaptionVisible are only stored here, so the ribbon's look never changes and it
        ''' never shows a form caption. DotNetBar's RibbonControl uses them for its colour scheme
        ''' and caption.
        ''' </summary>
        Public Property Style As eDotNetBarStyle
        Public Property CaptionVisible As Boolean
        Protected Overrides Function IsTab(item As BaseItem) As Boolean
            Return TypeOf item Is RibbonTabItem
        End Function
        Protected Overrides Function PageOf(item As BaseItem) As Control
            Dim t As RibbonTabItem = DirectCast(item, RibbonTabItem)
            t.Owner = Me
            Return t.Panel
        End Function
        Protected Overrides ReadOnly Property ShowPages As Boolean
            Get
                Return _expanded
            End Get
        End Property
        Protected Overrides Sub TabClicked(item As BaseItem)
            item.RaiseClick()
        End Sub
        Protected Overrides Function StripText() As String
            Return _title
        End Function
        Public Property TitleText As String
            Get
                Return _title
            End Get
            Set(value As String)
                _title = If(value, "") : Invalidate()
            End Set
        End Property
        Public Property Expanded As Boolean
            Get
                Return _expanded
            End Get
            Set(value As Boolean)
                If value = _expanded Then Return
                _expanded = value
                If value Then
                    Height = Math.Max(_fullHeight, StripSize + 40)
                Else
                    _fullHeight = Height : Height = StripSize
                End If
                Refresh()
            End Set
        End Property
    End Class

    ''' <summary>Page of a ribbon tab: shows its RibbonBars side by side.</summary>
    Public Class RibbonPanel
        Inherits FlowLayoutPanel
        Public Sub New()
            AutoScroll = True
        End Sub
        Public Property ColorSchemeStyle As eDotNetBarStyle
        Public Property CanvasColor As Color
        Public ReadOnly Property Style As New ElementStyle
        Public ReadOnly Property StyleMouseDown As New ElementStyle
        Public ReadOnly Property StyleMouseOver As New ElementStyle
    End Class

    ''' <summary>Group of ribbon items, shown as controls in a row with the group's Text below.</summary>
    Public Class RibbonBar
        Inherits FlowLayoutPanel
        Private ReadOnly _shown As New List(Of Control)
        Public ReadOnly Property Items As New SubItemsCollection
        Public Property Style As eDotNetBarStyle
        ''' <summary>
        ''' AutoOverflowEnabled is only stored here, so a bar that is too narrow is never collapsed
        ''' into one overflow button. Nor does LicenseKey affect anything here.
        ''' </summary>
        Public Property AutoOverflowEnabled As Boolean
        Public Property ContainerControlProcessDialogKey As Boolean
        Public Property LicenseKey As String
        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public ReadOnly Property TitleStyle As New ElementStyle
        Public ReadOnly Property TitleStyleMouseOver As New ElementStyle
        Public Sub New()
            Items.OnChange = Sub() ItemMenus.ShowViews(Me, Items, _shown)
            AutoSize = True : AutoSizeMode = AutoSizeMode.GrowAndShrink : WrapContents = False
            Padding = New Padding(2, 2, 2, 18) : BorderStyle = BorderStyle.FixedSingle
        End Sub
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value : Invalidate()
            End Set
        End Property
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            TextRenderer.DrawText(e.Graphics, Text, Font, New Rectangle(0, ClientSize.Height - 17, ClientSize.Width, 16), If(Enabled, ForeColor, SystemColors.GrayText), TextFormatFlags.HorizontalCenter Or TextFormatFlags.EndEllipsis)
        End Sub
    End Class

    ''' <summary>Bar (status bar / toolbar) showing its items in a row.</summary>
    Public Class Bar
        Inherits FlowLayoutPanel
        Private ReadOnly _shown As New List(Of Control)
        Public ReadOnly Property Items As New SubItemsCollection
        Public Property Style As eDotNetBarStyle
        ''' <summary>
        ''' AntiAlias, Stretch, GrabHandleStyle and DockSide are only stored here. This bar neither
        ''' stretches across its container nor draws a grab handle nor docks by DockSide, all of
        ''' which DotNetBar's Bar does.
        ''' </summary>
        Public Property AntiAlias As Boolean
        Public Property Stretch As Boolean
        Public Property GrabHandleStyle As Integer
        Public Property DockSide As eDockSide
        Public Sub New()
            Items.OnChange = Sub() ItemMenus.ShowViews(Me, Items, _shown)
            WrapContents = False
        End Sub
    End Class

    ''' <summary>Owner of context menus: SetContextMenuEx shows a ButtonItem's sub-items on right-click.</summary>
    Public Class ContextMenuBar
        Inherits Control
        Implements ISupportInitialize
        Private ReadOnly _menus As New Dictionary(Of Control, BaseItem)
        Public ReadOnly Property Items As New SubItemsCollection
        Public Property AntiAlias As Boolean
        Public Property DockSide As eDockSide
        Public Property Stretch As Boolean
        Public Property Style As eDotNetBarStyle
        Public Sub New()
            Visible = False
        End Sub
        Public Sub SetContextMenuEx(target As Control, menu As BaseItem)
            If target Is Nothing Then Return
            If menu Is Nothing Then
                If _menus.Remove(target) Then RemoveHandler target.MouseUp, AddressOf TargetMouseUp
                Return
            End If
            If Not _menus.ContainsKey(target) Then AddHandler target.MouseUp, AddressOf TargetMouseUp
            _menus(target) = menu
        End Sub
        Private Sub TargetMouseUp(sender As Object, e As MouseEventArgs)
            Dim c As Control = DirectCast(sender, Control)
            Dim item As ButtonItem = TryCast(_menus(c), ButtonItem)
            If e.Button = MouseButtons.Right AndAlso item IsNot Nothing Then item.Popup(c.PointToScreen(e.Location))
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Round menu button: shows its Symbol; a click opens its RadialMenuItems as a menu.</summary>
    Public Class RadialMenu
        Inherits Control
        Private _symbol As String = "", _menu As ContextMenuStrip
        Public ReadOnly Property Items As New SubItemsCollection
        Public ReadOnly Property Colors As New RadialMenuColorTable
        ''' <summary>
        ''' SymbolSize, CenterButtonDiameter, MaxItemPieAngle, MenuType and SubMenuEdgeWidth are
        ''' stored but unused. DotNetBar's RadialMenu opens a circular menu with its items around
        ''' the centre button. This stub instead opens a plain drop-down list of the items below the
        ''' button.
        ''' </summary>
        Public Property SymbolSize As Single
        Public Property BackButtonSymbol As String
        Public Property CenterButtonDiameter As Integer
        Public Property MaxItemPieAngle As Integer
        Public Property MenuType As eRadialMenuType
        Public Property SubMenuEdgeWidth As Integer
        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.SupportsTransparentBackColor, True)
            Size = New Size(28, 28)
        End Sub
        Public Property Symbol As String
            Get
                Return _symbol
            End Get
            Set(value As String)
                _symbol = If(value, "") : Invalidate()
            End Set
        End Property
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim r As New Rectangle(0, 0, Width - 1, Height - 1)
            Dim back As Color = Colors.RadialMenuButtonBackground
            If back.A > 0 Then
                Using b As New SolidBrush(back)
                    e.Graphics.FillEllipse(b, r)
                End Using
            End If
            Using p As New Pen(If(Colors.RadialMenuButtonBorder.IsEmpty, ForeColor, Colors.RadialMenuButtonBorder))
                e.Graphics.DrawEllipse(p, r)
            End Using
            Dim cur As BaseItem = Items.OfType(Of RadialMenuItem)().FirstOrDefault(Function(i) i.Symbol = _symbol AndAlso i.Symbol <> "")
            TextRenderer.DrawText(e.Graphics, If(cur IsNot Nothing AndAlso cur.Text <> "", cur.Text, _symbol), Font, r, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
        End Sub
        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            ItemMenus.Show(_menu, Items, PointToScreen(New Point(0, Height)))
        End Sub
    End Class

    ''' <summary>Vertical tab control: SuperTabItems at the left, their SuperTabControlPanels beside them.</summary>
    Public Class SuperTabControl
        Inherits TabStripControl
        Public Sub New()
            ' The header strip is always at the left and 150 pixels wide, and TabAlignment,
            ' TabStyle and TabVerticalSpacing are only stored. DotNetBar's SuperTabControl places
            ' and styles its tabs by these properties.
            LeftStrip = True : StripSize = 150
        End Sub
        Public ReadOnly Property Tabs As SubItemsCollection
            Get
                Return TabList
            End Get
        End Property
        ''' <summary>
        ''' The control box is never drawn, so no close or menu button appears beside the tabs,
        ''' unlike DotNetBar's SuperTabControl.
        ''' </summary>
        Public ReadOnly Property ControlBox As New SuperTabControlBox
        ''' <summary>
        ''' ReorderTabsEnabled is only stored here: dragging a header never moves a tab.
        ''' </summary>
        Public Property ReorderTabsEnabled As Boolean
        Public Property TabAlignment As eTabStripAlignment
        Public Property TabStyle As eSuperTabStyle
        Public Property TabVerticalSpacing As Integer
        Protected Overrides Function PageOf(item As BaseItem) As Control
            Return TryCast(item, SuperTabItem)?.AttachedControl
        End Function
    End Class
    Public Class SuperTabControlBox
        Public Property Name As String
        Public ReadOnly Property CloseBox As New SuperTabControlBoxItem
        Public ReadOnly Property MenuBox As New SuperTabControlBoxItem
        Public ReadOnly Property SubItems As New SubItemsCollection
    End Class
    Public Class SuperTabControlBoxItem
        Inherits BaseItem
    End Class
    Public Class SuperTabControlPanel
        Inherits Panel
        Public Property TabItem As SuperTabItem
    End Class

    ''' <summary>Tab control: TabItems on top, their TabControlPanels below.</summary>
    Public Class TabControl
        Inherits TabStripControl
        Public ReadOnly Property Tabs As SubItemsCollection
            Get
                Return TabList
            End Get
        End Property
        ''' <summary>
        ''' CanReorderTabs and SelectedTabFont are only stored here. Headers cannot be dragged into
        ''' a new order, and the selected header is drawn in the control's Font, unlike DotNetBar's
        ''' TabControl.
        ''' </summary>
        Public Property CanReorderTabs As Boolean
        Public Property SelectedTabFont As Font
        Public Property Style As eTabStripStyle
        Public Property TabLayoutType As eTabLayoutType
        Protected Overrides Function PageOf(item As BaseItem) As Control
            Return TryCast(item, TabItem)?.AttachedControl
        End Function
    End Class
    Public Class TabControlPanel
        Inherits Panel
        Public Property TabItem As TabItem
        Public Property CanvasColor As Color
        Public Property ColorSchemeStyle As eDotNetBarStyle
        Public Property DisabledBackColor As Color
        Public ReadOnly Property Style As New ItemStyle
    End Class
End Namespace
