' Stand-in for DevComponents DotNetBar items (not available here); built on System.Windows.Forms.
' Items are components; a bar shows each as a WinForms control (its view), a menu as a ToolStrip item.
Imports System.ComponentModel

Namespace DevComponents.DotNetBar
    ''' <summary>Items of an item, bar or menu; indexed by position or by name.</summary>
    Public Class SubItemsCollection
        Inherits System.Collections.ObjectModel.Collection(Of BaseItem)
        Friend OnChange As Action
        Public Overloads Default ReadOnly Property Item(name As String) As BaseItem
            Get
                For Each b As BaseItem In Me
                    If String.Equals(b.Name, name, StringComparison.OrdinalIgnoreCase) Then Return b
                Next
                Return Nothing
            End Get
        End Property
        Public Sub AddRange(items As BaseItem())
            For Each b As BaseItem In items
                Add(b)
            Next
        End Sub
        Private Sub Notify()
            If OnChange IsNot Nothing Then OnChange()
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As BaseItem)
            MyBase.InsertItem(index, item) : Notify()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index) : Notify()
        End Sub
        Protected Overrides Sub SetItem(index As Integer, item As BaseItem)
            MyBase.SetItem(index, item) : Notify()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems() : Notify()
        End Sub
    End Class

    ''' <summary>Base of all items.</summary>
    Public Class BaseItem
        Inherits Component
        Private _text As String = "", _visible As Boolean = True, _enabled As Boolean = True
        Private _view As Control
        Friend Repaint As Action
        Public Event Click As EventHandler
        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property GlobalItem As Boolean
        Public Property BeginGroup As Boolean
        Public ReadOnly Property SubItems As New SubItemsCollection

        Public Sub New()
            SubItems.OnChange = AddressOf Changed
        End Sub
        Public Overridable Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = If(value, "") : Changed()
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value : Changed()
            End Set
        End Property
        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value : Changed()
            End Set
        End Property

        Public Sub RaiseClick()
            OnClick(EventArgs.Empty)
        End Sub
        Protected Overridable Sub OnClick(e As EventArgs)
            RaiseEvent Click(Me, e)
        End Sub
        Public Overrides Function ToString() As String
            Return Text
        End Function

        ''' <summary>The control that shows this item in a bar (made once).</summary>
        Friend Function GetView() As Control
            If _view Is Nothing OrElse _view.IsDisposed Then
                _view = CreateView()
                UpdateView(_view)
            End If
            Return _view
        End Function
        Protected Overridable Function CreateView() As Control
            Return New Label With {.AutoSize = True, .TextAlign = ContentAlignment.MiddleLeft, .Margin = New Padding(3, 6, 3, 3)}
        End Function
        Protected Overridable Sub UpdateView(v As Control)
            v.Text = Text : v.Visible = Visible : v.Enabled = Enabled
        End Sub
        ''' <summary>Shows a changed state on the item's view.</summary>
        Protected Sub Changed()
            If Repaint IsNot Nothing Then Repaint()
            Dim v As Control = _view
            If v Is Nothing OrElse v.IsDisposed Then Return
            If v.InvokeRequired Then
                v.BeginInvoke(New Action(Sub() UpdateView(v)))
            Else
                UpdateView(v)
            End If
        End Sub
        ''' <summary>The entry that shows this item in a drop-down menu.</summary>
        Friend Overridable Function CreateMenuItem() As ToolStripItem
            Return New ToolStripControlHost(GetView())
        End Function
    End Class

    ''' <summary>Builds drop-down menus from items.</summary>
    Friend Module ItemMenus
        Friend Sub Fill(target As ToolStripItemCollection, items As IEnumerable(Of BaseItem))
            For Each it As BaseItem In items
                If Not it.Visible Then Continue For
                If it.BeginGroup AndAlso target.Count > 0 Then target.Add(New ToolStripSeparator)
                If TypeOf it Is ItemContainer Then
                    Fill(target, it.SubItems)
                Else
                    target.Add(it.CreateMenuItem())
                End If
            Next
        End Sub
        ''' <summary>Fills a context menu with the items and shows it at a screen point.</summary>
        Friend Sub Show(ByRef menu As ContextMenuStrip, items As IEnumerable(Of BaseItem), screenPoint As Point, Optional closed As Action = Nothing)
            If menu Is Nothing Then
                menu = New ContextMenuStrip
                If closed IsNot Nothing Then AddHandler menu.Closed, Sub(s, e) closed()
            End If
            menu.Items.Clear()
            Fill(menu.Items, items)
            If menu.Items.Count > 0 Then menu.Show(screenPoint) Else If closed IsNot Nothing Then closed()
        End Sub
        ''' <summary>Lays out item views in a flow panel (hidden items are not shown).</summary>
        Friend Sub ShowViews(host As Control, items As IEnumerable(Of BaseItem), shown As List(Of Control))
            host.SuspendLayout()
            For Each c As Control In shown
                host.Controls.Remove(c)
            Next
            shown.Clear()
            For Each it As BaseItem In items
                Dim v As Control = it.GetView()
                host.Controls.Add(v)
                shown.Add(v)
            Next
            host.ResumeLayout(True)
        End Sub
    End Module

    ''' <summary>Command item of ribbons, bars and menus.</summary>
    Public Class ButtonItem
        Inherits BaseItem
        Private _checked As Boolean, _menu As ContextMenuStrip
        Public Event PopupOpen As PopupOpenEventHandler
        Public Event PopupClose As EventHandler
        Public Property AutoCheckOnClick As Boolean
        Public Property AutoExpandOnClick As Boolean
        Public Property SplitButton As Boolean
        Public Property ColorTable As eButtonColor
        Public Property ButtonStyle As eButtonStyle
        Public Property Shape As ShapeDescriptor
        Public Property HotForeColor As Color
        Public Property Symbol As String = ""
        Public Property SymbolSize As Single
        ''' <summary>
        ''' Symbol, SymbolSize and Image are stored, but no view or menu entry in this stub shows
        ''' them, so a button shows only its Text. DotNetBar draws the image or symbol on the
        ''' button.
        ''' </summary>
        Public Property Image As Image
        Private _fore As Color
        Public Sub New()
        End Sub
        Public Sub New(name As String)
            Me.Name = name
        End Sub
        Public Sub New(name As String, text As String)
            Me.Name = name : Me.Text = text
        End Sub
        Public Property Checked As Boolean
            Get
                Return _checked
            End Get
            Set(value As Boolean)
                _checked = value : Changed()
            End Set
        End Property
        Public Property ForeColor As Color
            Get
                Return _fore
            End Get
            Set(value As Color)
                _fore = value : Changed()
            End Set
        End Property
        Private Function HasMenu() As Boolean
            For Each b As BaseItem In SubItems
                If b.Visible Then Return True
            Next
            Return False
        End Function
        ''' <summary>Shows the sub-items as a context menu at a screen point.</summary>
        Public Sub Popup(p As Point)
            Dim e As New PopupOpenEventArgs
            RaiseEvent PopupOpen(Me, e)
            If e.Cancel Then Return
            ItemMenus.Show(_menu, SubItems, p, Sub() RaiseEvent PopupClose(Me, EventArgs.Empty))
        End Sub
        Public Sub Popup(x As Integer, y As Integer)
            Popup(New Point(x, y))
        End Sub
        ''' <summary>A user click: opens the sub-items, or checks (AutoCheckOnClick) and raises Click.</summary>
        Friend Sub UserClick(anchor As Control, onArrow As Boolean)
            If HasMenu() AndAlso (onArrow OrElse Not SplitButton OrElse AutoExpandOnClick) AndAlso anchor IsNot Nothing Then
                Popup(anchor.PointToScreen(New Point(0, anchor.Height)))
            End If
            If onArrow Then Return
            If AutoCheckOnClick Then Checked = Not Checked
            RaiseClick()
        End Sub
        Protected Overrides Function CreateView() As Control
            Dim b As New CheckBox With {.Appearance = Appearance.Button, .AutoCheck = False, .AutoSize = True, .Margin = New Padding(2)}
            AddHandler b.MouseUp, Sub(s, e)
                                      If e.Button = MouseButtons.Left AndAlso b.ClientRectangle.Contains(e.Location) Then UserClick(b, SplitButton AndAlso e.X > b.Width - 16)
                                  End Sub
            AddHandler b.KeyUp, Sub(s, e)
                                    If e.KeyCode = Keys.Space OrElse e.KeyCode = Keys.Enter Then UserClick(b, False)
                                End Sub
            Return b
        End Function
        Protected Overrides Sub UpdateView(v As Control)
            MyBase.UpdateView(v)
            If SubItems.Count > 0 Then v.Text &= " " & ChrW(&H25BE)
            DirectCast(v, CheckBox).Checked = _checked
            v.ForeColor = If(_fore.IsEmpty, SystemColors.ControlText, _fore)
        End Sub
        Friend Overrides Function CreateMenuItem() As ToolStripItem
            Dim m As New ToolStripMenuItem(Text) With {.Checked = _checked, .Enabled = Enabled, .Name = Name}
            If Not _fore.IsEmpty Then m.ForeColor = _fore
            If HasMenu() Then
                ItemMenus.Fill(m.DropDownItems, SubItems)
                AddHandler m.DropDownOpening, Sub(s, e) RaiseEvent PopupOpen(Me, New PopupOpenEventArgs)
                AddHandler m.DropDownClosed, Sub(s, e) RaiseEvent PopupClose(Me, EventArgs.Empty)
                If SplitButton Then AddHandler m.Click, Sub(s, e) UserClick(Nothing, False)
            Else
                AddHandler m.Click, Sub(s, e) UserClick(Nothing, False)
            End If
            Return m
        End Function
    End Class

    ''' <summary>Application button of the ribbon.</summary>
    Public Class Office2007StartButton
        Inherits ButtonItem
    End Class

    ''' <summary>Entry of a RadialMenu.</summary>
    Public Class RadialMenuItem
        Inherits BaseItem
        Public Property Symbol As String = ""
        Public Property SymbolSize As Single
        Public Property CircularBackColor As Color
        Public Property CircularForeColor As Color
        Public Property CircularBorderColor As Color
        Public Property CircularMenuDiameter As Integer
        Friend Overrides Function CreateMenuItem() As ToolStripItem
            Dim m As New ToolStripMenuItem(If(Text = "", Symbol, Text)) With {.Enabled = Enabled, .Name = Name}
            AddHandler m.Click, Sub(s, e) RaiseClick()
            Return m
        End Function
    End Class

    ''' <summary>Text item.</summary>
    Public Class LabelItem
        Inherits BaseItem
        Private _fore As Color
        Public Property ForeColor As Color
            Get
                Return _fore
            End Get
            Set(value As Color)
                _fore = value : Changed()
            End Set
        End Property
        Protected Overrides Sub UpdateView(v As Control)
            MyBase.UpdateView(v)
            v.ForeColor = If(_fore.IsEmpty, SystemColors.ControlText, _fore)
        End Sub
        Friend Overrides Function CreateMenuItem() As ToolStripItem
            Return New ToolStripLabel(Text) With {.Enabled = Enabled}
        End Function
    End Class

    ''' <summary>Lays out its sub-items (horizontally, or vertically).</summary>
    Public Class ItemContainer
        Inherits BaseItem
        Private _orientation As eOrientation
        Private ReadOnly _shown As New List(Of Control)
        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public ReadOnly Property TitleStyle As New ElementStyle
        Public Property LayoutOrientation As eOrientation
            Get
                Return _orientation
            End Get
            Set(value As eOrientation)
                _orientation = value : Changed()
            End Set
        End Property
        Protected Overrides Function CreateView() As Control
            Return New FlowLayoutPanel With {.AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink, .Margin = New Padding(0)}
        End Function
        Protected Overrides Sub UpdateView(v As Control)
            v.Visible = Visible : v.Enabled = Enabled
            Dim f As FlowLayoutPanel = DirectCast(v, FlowLayoutPanel)
            f.FlowDirection = If(_orientation = eOrientation.Vertical, FlowDirection.TopDown, FlowDirection.LeftToRight)
            f.WrapContents = False
            ItemMenus.ShowViews(f, SubItems, _shown)
        End Sub
    End Class

    ''' <summary>Gallery of items.</summary>
    Public Class GalleryContainer
        Inherits ItemContainer
        ''' <summary>
        ''' These gallery settings are only stored in this stub. The items are laid out exactly as
        ''' in a plain ItemContainer, with no gallery popup or multi-line gallery as DotNetBar
        ''' offers.
        ''' </summary>
        Public Property EnableGalleryPopup As Boolean
        Public Property MinimumSize As Size
        Public Property MultiLine As Boolean
        Public Property PopupUsesStandardScrollbars As Boolean
    End Class

    ''' <summary>Hosts a WinForms control among items.</summary>
    Public Class ControlContainerItem
        Inherits BaseItem
        Private _control As Control
        Public Property AllowItemResize As Boolean
        Public Property MenuVisibility As eMenuVisibility
        Public Property Control As Control
            Get
                Return _control
            End Get
            Set(value As Control)
                _control = value : Changed()
            End Set
        End Property
        Protected Overrides Function CreateView() As Control
            Return New Panel With {.AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink, .Margin = New Padding(1)}
        End Function
        Protected Overrides Sub UpdateView(v As Control)
            v.Visible = Visible : v.Enabled = Enabled
            If _control IsNot Nothing AndAlso _control.Parent IsNot v Then
                v.Controls.Clear()
                _control.Dock = DockStyle.None : _control.Location = Point.Empty
                v.Controls.Add(_control)
            End If
        End Sub
    End Class

    ''' <summary>Check box item.</summary>
    Public Class CheckBoxItem
        Inherits BaseItem
        Private _checked As Boolean
        Public Event CheckedChanged As CheckBoxChangeEventHandler
        Public Property Checked As Boolean
            Get
                Return _checked
            End Get
            Set(value As Boolean)
                SetChecked(value, eEventSource.Code)
            End Set
        End Property
        Private Sub SetChecked(value As Boolean, source As eEventSource)
            If value = _checked Then Return
            _checked = value : Changed()
            RaiseEvent CheckedChanged(Me, New CheckBoxChangeEventArgs(source))
        End Sub
        Protected Overrides Function CreateView() As Control
            Dim c As New CheckBox With {.AutoSize = True, .Margin = New Padding(3, 4, 3, 3)}
            AddHandler c.Click, Sub(s, e)
                                    SetChecked(c.Checked, eEventSource.Mouse)
                                    RaiseClick()
                                End Sub
            Return c
        End Function
        Protected Overrides Sub UpdateView(v As Control)
            MyBase.UpdateView(v)
            DirectCast(v, CheckBox).Checked = _checked
        End Sub
        Friend Overrides Function CreateMenuItem() As ToolStripItem
            Dim m As New ToolStripMenuItem(Text) With {.Checked = _checked, .Enabled = Enabled}
            AddHandler m.Click, Sub(s, e)
                                    SetChecked(Not _checked, eEventSource.Mouse)
                                    RaiseClick()
                                End Sub
            Return m
        End Function
    End Class

    ''' <summary>On/off switch item.</summary>
    Public Class SwitchButtonItem
        Inherits BaseItem
        Private _value As Boolean
        Public Event ValueChanged As EventHandler
        Public Property OnText As String = "ON"
        Public Property OffText As String = "OFF"
        Public Property Value As Boolean
            Get
                Return _value
            End Get
            Set(value As Boolean)
                If value = _value Then Return
                _value = value : Changed()
                RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End Set
        End Property
        Protected Overrides Function CreateView() As Control
            Dim c As New CheckBox With {.AutoSize = True, .Margin = New Padding(3, 4, 3, 3)}
            AddHandler c.Click, Sub(s, e) Value = c.Checked
            Return c
        End Function
        Protected Overrides Sub UpdateView(v As Control)
            MyBase.UpdateView(v)
            v.Text = Text & " " & If(_value, OnText, OffText)
            DirectCast(v, CheckBox).Checked = _value
        End Sub
    End Class

    ''' <summary>Slider item with a caption.</summary>
    Public Class SliderItem
        Inherits BaseItem
        Private _value, _min As Integer, _max As Integer = 100
        Private _bar As TrackBar
        Public Event ValueChanged As EventHandler
        Public Property LabelPosition As eSliderLabelPosition
        Public Property Width As Integer = 136
        Public Property Value As Integer
            Get
                Return _value
            End Get
            Set(value As Integer)
                value = Math.Max(_min, Math.Min(_max, value))
                If value = _value Then Return
                _value = value : Changed()
                RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End Set
        End Property
        Public Property Minimum As Integer
            Get
                Return _min
            End Get
            Set(value As Integer)
                _min = value
                If _max < _min Then _max = _min
                If _value < _min Then Me.Value = _min Else Changed()
            End Set
        End Property
        Public Property Maximum As Integer
            Get
                Return _max
            End Get
            Set(value As Integer)
                _max = value
                If _min > _max Then _min = _max
                If _value > _max Then Me.Value = _max Else Changed()
            End Set
        End Property
        Protected Overrides Function CreateView() As Control
            Dim p As New FlowLayoutPanel With {.AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink, .FlowDirection = FlowDirection.TopDown, .WrapContents = False}
            p.Controls.Add(New Label With {.AutoSize = True})
            _bar = New TrackBar With {.TickStyle = TickStyle.None, .AutoSize = False, .Height = 26}
            AddHandler _bar.ValueChanged, Sub(s, e) Value = _bar.Value
            p.Controls.Add(_bar)
            Return p
        End Function
        Protected Overrides Sub UpdateView(v As Control)
            v.Visible = Visible : v.Enabled = Enabled
            v.Controls(0).Text = Text
            _bar.Width = Math.Max(40, Width)
            _bar.Minimum = _min : _bar.Maximum = _max : _bar.Value = _value
        End Sub
    End Class

    ''' <summary>Progress bar item.</summary>
    Public Class ProgressBarItem
        Inherits BaseItem
        Private _value, _max As Integer, _chunk As Color
        Public Property Maximum As Integer
            Get
                Return _max
            End Get
            Set(value As Integer)
                _max = value : Changed()
            End Set
        End Property
        Public Property Value As Integer
            Get
                Return _value
            End Get
            Set(value As Integer)
                _value = value : Changed()
            End Set
        End Property
        Public Property ChunkColor As Color
            Get
                Return _chunk
            End Get
            Set(value As Color)
                _chunk = value : Changed()
            End Set
        End Property
        Public Property Width As Integer = 120
        Public ReadOnly Property BackStyle As New ElementStyle
        Protected Overrides Function CreateView() As Control
            Return New Controls.ProgressBarX With {.TextVisible = True, .Height = 20}
        End Function
        Protected Overrides Sub UpdateView(v As Control)
            MyBase.UpdateView(v)
            Dim p As Controls.ProgressBarX = DirectCast(v, Controls.ProgressBarX)
            p.Width = Width : p.Maximum = _max : p.Value = _value
            If Not _chunk.IsEmpty Then p.ChunkColor = _chunk
        End Sub
    End Class

    ''' <summary>Combo box item.</summary>
    Public Class ComboBoxItem
        Inherits BaseItem
        Private ReadOnly _combo As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
        Public Event SelectedIndexChanged As EventHandler
        ''' <summary>
        ''' DropDownHeight and ItemHeight are stored but not passed to the inner ComboBox in this
        ''' stub, so its drop-down keeps the ComboBox defaults. DotNetBar applies them to the combo
        ''' it hosts.
        ''' </summary>
        Public Property DropDownHeight As Integer
        Public Property ItemHeight As Integer
        Public Property ComboWidth As Integer = 100
        Public Sub New()
            AddHandler _combo.SelectedIndexChanged, Sub(s, e) RaiseEvent SelectedIndexChanged(Me, e)
        End Sub
        Public ReadOnly Property Items As ComboBox.ObjectCollection
            Get
                Return _combo.Items
            End Get
        End Property
        Public Property SelectedIndex As Integer
            Get
                Return _combo.SelectedIndex
            End Get
            Set(value As Integer)
                _combo.SelectedIndex = value
            End Set
        End Property
        Public Property SelectedItem As Object
            Get
                Return _combo.SelectedItem
            End Get
            Set(value As Object)
                _combo.SelectedItem = value
            End Set
        End Property
        Protected Overrides Function CreateView() As Control
            Return _combo
        End Function
        Protected Overrides Sub UpdateView(v As Control)
            v.Visible = Visible : v.Enabled = Enabled : v.Width = ComboWidth
        End Sub
    End Class

    ''' <summary>Tab of the ribbon; selecting it shows its Panel.</summary>
    Public Class RibbonTabItem
        Inherits BaseItem
        Friend Owner As TabStripControl
        Private _panel As RibbonPanel
        Public Property Panel As RibbonPanel
            Get
                Return _panel
            End Get
            Set(value As RibbonPanel)
                _panel = value
                If Owner IsNot Nothing Then Owner.Refresh()
            End Set
        End Property
        Public Property Checked As Boolean
            Get
                Return Owner IsNot Nothing AndAlso Owner.SelectedTab Is Me
            End Get
            Set(value As Boolean)
                If value AndAlso Owner IsNot Nothing Then Owner.SelectedTab = Me
            End Set
        End Property
        Protected Overrides Sub OnClick(e As EventArgs)
            Checked = True
            MyBase.OnClick(e)
        End Sub
    End Class

    ''' <summary>Tab of a SuperTabControl.</summary>
    Public Class SuperTabItem
        Inherits BaseItem
        Public Property AttachedControl As Control
    End Class

    ''' <summary>Tab of the DotNetBar TabControl.</summary>
    Public Class TabItem
        Inherits BaseItem
        Public Property AttachedControl As Control
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
    End Class
End Namespace
