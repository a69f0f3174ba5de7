' Stand-in for DevComponents DotNetBar input controls and DevComponents.Editors (not available here); built on System.Windows.Forms.
Imports System.ComponentModel

Namespace DevComponents.DotNetBar.Controls
    ''' <summary>On/off switch; ValueChanged fires on every real change, from the user or from code.</summary>
    Public Class SwitchButton
        Inherits Control
        Private _value As Boolean, _on As String = "ON", _off As String = "OFF"
        Private _onBack As Color = Color.FromArgb(92, 184, 92), _offBack As Color = SystemColors.ControlLight
        Private _onFore As Color = Color.White, _offFore As Color = SystemColors.ControlText
        Public Event ValueChanged As EventHandler
        Public Property IsReadOnly As Boolean
        Public Property ReadOnlyMarkerColor As Color
        Public Property Style As eDotNetBarStyle
        Public Property SwitchWidth As Integer = 28
        Public Property ValueObject As Object
        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.Selectable Or ControlStyles.SupportsTransparentBackColor, True)
            Size = New Size(66, 22)
        End Sub
        Public Property Value As Boolean
            Get
                Return _value
            End Get
            Set(value As Boolean)
                SetValue(value, eEventSource.Code)
            End Set
        End Property
        Public Sub SetValue(newValue As Boolean, source As eEventSource)
            If newValue = _value Then Return
            _value = newValue : Invalidate()
            OnValueChanged(EventArgs.Empty)
        End Sub
        Protected Overridable Sub OnValueChanged(e As EventArgs)
            RaiseEvent ValueChanged(Me, e)
        End Sub
        Public Property OnText As String
            Get
                Return _on
            End Get
            Set(value As String)
                _on = value : Invalidate()
            End Set
        End Property
        Public Property OffText As String
            Get
                Return _off
            End Get
            Set(value As String)
                _off = value : Invalidate()
            End Set
        End Property
        Public Property OnBackColor As Color
            Get
                Return _onBack
            End Get
            Set(value As Color)
                _onBack = value : Invalidate()
            End Set
        End Property
        Public Property OffBackColor As Color
            Get
                Return _offBack
            End Get
            Set(value As Color)
                _offBack = value : Invalidate()
            End Set
        End Property
        Public Property OnTextColor As Color
            Get
                Return _onFore
            End Get
            Set(value As Color)
                _onFore = value : Invalidate()
            End Set
        End Property
        Public Property OffTextColor As Color
            Get
                Return _offFore
            End Get
            Set(value As Color)
                _offFore = value : Invalidate()
            End Set
        End Property
        Protected Overrides Sub OnClick(e As EventArgs)
            Focus()
            If Not IsReadOnly Then SetValue(Not _value, eEventSource.Mouse)
            MyBase.OnClick(e)
        End Sub
        Protected Overrides Sub OnKeyUp(e As KeyEventArgs)
            MyBase.OnKeyUp(e)
            If e.KeyCode = Keys.Space AndAlso Not IsReadOnly Then SetValue(Not _value, eEventSource.Keyboard)
        End Sub
        Protected Overrides Sub OnEnabledChanged(e As EventArgs)
            MyBase.OnEnabledChanged(e) : Invalidate()
        End Sub
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            Dim r As New Rectangle(0, 0, Width - 1, Height - 1)
            Using b As New SolidBrush(If(Enabled, If(_value, _onBack, _offBack), SystemColors.Control))
                g.FillRectangle(b, r)
            End Using
            g.DrawRectangle(SystemPens.ControlDark, r)
            Dim sw As Integer = Math.Min(Math.Max(SwitchWidth, 8), Width \ 2)
            Dim thumb As New Rectangle(If(_value, Width - sw - 1, 0), 0, sw, Height - 1)
            g.FillRectangle(SystemBrushes.ControlDark, thumb)
            Dim textRect As New Rectangle(If(_value, 0, sw), 0, Width - sw, Height)
            Dim fore As Color = If(Enabled, If(_value, _onFore, _offFore), SystemColors.GrayText)
            TextRenderer.DrawText(g, If(_value, _on, _off), Font, textRect, fore, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            If Focused Then ControlPaint.DrawFocusRectangle(g, Rectangle.Inflate(r, -2, -2))
        End Sub
        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e) : Invalidate()
        End Sub
        Protected Overrides Sub OnLostFocus(e As EventArgs)
            MyBase.OnLostFocus(e) : Invalidate()
        End Sub
    End Class

    ''' <summary>Text box with optional inline buttons; ButtonCustom2 raises ButtonCustom2Click.</summary>
    Public Class TextBoxX
        Inherits TextBox
        Private _backColor As Color
        ''' <summary>A transparent colour is kept but not applied (the box stays opaque).</summary>
        Public Overrides Property BackColor As Color
            Get
                Return If(_backColor.IsEmpty, MyBase.BackColor, _backColor)
            End Get
            Set(value As Color)
                _backColor = value
                If value.IsEmpty OrElse value.A = 255 Then MyBase.BackColor = value
            End Set
        End Property
        Private ReadOnly _button2 As New Button With {.Dock = DockStyle.Right, .Width = 22, .Visible = False, .Cursor = Cursors.Default}
        Public Event ButtonCustom2Click As EventHandler
        ''' <summary>
        ''' ButtonCustom has no button wired to it in this stub, so it never appears and
        ''' ButtonCustomClick is never raised. In DotNetBar's TextBoxX, a visible ButtonCustom shows
        ''' an inline button that raises this event when clicked.
        ''' </summary>
        Public Event ButtonCustomClick As EventHandler
        Public ReadOnly Property Border As New ElementStyle
        Public ReadOnly Property ButtonCustom As New InputButtonSettings
        Public ReadOnly Property ButtonCustom2 As New InputButtonSettings
        Public Property DisabledBackColor As Color
        Public Property PreventEnterBeep As Boolean
        Public Property WatermarkColor As Color
        ''' <summary>
        ''' WatermarkText and WatermarkColor are only stored in this stub and nothing draws them, so
        ''' an empty box shows no hint text. DotNetBar's TextBoxX paints the watermark text while
        ''' the box is empty.
        ''' </summary>
        Public Property WatermarkText As String
        Public Sub New()
            Controls.Add(_button2)
            AddHandler _button2.Click, Sub(s, e) RaiseEvent ButtonCustom2Click(Me, e)
            ButtonCustom2.Changed = Sub()
                                        _button2.Visible = ButtonCustom2.Visible
                                        _button2.Text = If(ButtonCustom2.Text = "", "x", ButtonCustom2.Text)
                                    End Sub
        End Sub
    End Class

    ''' <summary>Check box, or radio button (CheckBoxStyle = RadioButton: checking one unchecks its radio siblings).</summary>
    Public Class CheckBoxX
        Inherits CheckBox
        Private _boxStyle As eCheckBoxStyle
        Public Property CheckValue As Object
        Public Property Style As eDotNetBarStyle
        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public Property CheckBoxStyle As eCheckBoxStyle
            Get
                Return _boxStyle
            End Get
            Set(value As eCheckBoxStyle)
                _boxStyle = value
                AutoCheck = value <> eCheckBoxStyle.RadioButton
            End Set
        End Property
        Protected Overrides Sub OnClick(e As EventArgs)
            If _boxStyle = eCheckBoxStyle.RadioButton AndAlso Not Checked Then Checked = True
            MyBase.OnClick(e)
        End Sub
        Protected Overrides Sub OnCheckedChanged(e As EventArgs)
            If _boxStyle = eCheckBoxStyle.RadioButton AndAlso Checked AndAlso Parent IsNot Nothing Then
                For Each c As Control In Parent.Controls
                    Dim x As CheckBoxX = TryCast(c, CheckBoxX)
                    If x IsNot Nothing AndAlso x IsNot Me AndAlso x._boxStyle = eCheckBoxStyle.RadioButton Then x.Checked = False
                Next
            End If
            MyBase.OnCheckedChanged(e)
        End Sub
    End Class

    ''' <summary>Combo box; draws its items itself when owner-drawn.</summary>
    Public Class ComboBoxEx
        Inherits ComboBox
        Public Property Style As eDotNetBarStyle
        Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
            e.DrawBackground()
            If e.Index >= 0 Then TextRenderer.DrawText(e.Graphics, GetItemText(Items(e.Index)), e.Font, e.Bounds, e.ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left)
            e.DrawFocusRectangle()
            MyBase.OnDrawItem(e)
        End Sub
    End Class

    ''' <summary>Progress bar with its Text shown over it; Value is kept within Minimum..Maximum.</summary>
    Public Class ProgressBarX
        Inherits Control
        Private _value, _min As Integer, _max As Integer = 100
        Private _chunk As Color = Color.FromArgb(6, 176, 37)
        Public Property Style As eDotNetBarStyle
        Public Property TextVisible As Boolean
        Public Property ChunkColor2 As Color
        Public Property ChunkGradientAngle As Integer
        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.SupportsTransparentBackColor, True)
            BackgroundStyle.Changed = AddressOf Invalidate
            Size = New Size(100, 23)
        End Sub
        Public Property ChunkColor As Color
            Get
                Return _chunk
            End Get
            Set(value As Color)
                _chunk = value : Invalidate()
            End Set
        End Property
        Public Property Value As Integer
            Get
                Return _value
            End Get
            Set(value As Integer)
                _value = Math.Max(_min, Math.Min(_max, value)) : Invalidate()
            End Set
        End Property
        Public Property Minimum As Integer
            Get
                Return _min
            End Get
            Set(value As Integer)
                _min = value
                If _max < _min Then _max = _min
                Me.Value = _value
            End Set
        End Property
        Public Property Maximum As Integer
            Get
                Return _max
            End Get
            Set(value As Integer)
                _max = value
                If _min > _max Then _min = _max
                Me.Value = _value
            End Set
        End Property
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value : Invalidate()
            End Set
        End Property
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            Dim r As New Rectangle(0, 0, Width - 1, Height - 1)
            Using b As New SolidBrush(If(BackgroundStyle.BackColor.IsEmpty, BackColor, BackgroundStyle.BackColor))
                g.FillRectangle(b, ClientRectangle)
            End Using
            If _max > _min Then
                Using b As New SolidBrush(_chunk)
                    g.FillRectangle(b, 1, 1, CInt((Width - 2) * CDbl(_value - _min) / (_max - _min)), Height - 2)
                End Using
            End If
            g.DrawRectangle(SystemPens.ControlDark, r)
            If TextVisible AndAlso Text <> "" Then
                TextRenderer.DrawText(g, Text, Font, ClientRectangle, If(BackgroundStyle.TextColor.IsEmpty, ForeColor, BackgroundStyle.TextColor), TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            End If
        End Sub
    End Class

    ''' <summary>Busy spinner / pie progress; IsRunning animates it.</summary>
    Public Class CircularProgress
        Inherits Control
        Private _value As Integer, _running As Boolean, _angle As Integer
        Private ReadOnly _timer As New Timer With {.Interval = 100}
        Public Event ValueChanged As EventHandler
        Public Property Minimum As Integer
        Public Property Maximum As Integer = 100
        Public Property PieBorderDark As Color
        Public Property PieBorderLight As Color
        Public Property ProgressBarType As eCircularProgressType
        Public Property ProgressColor As Color = Color.DarkGray
        Public Property ProgressTextColor As Color
        Public Property ProgressTextFormat As String = "{0}%"
        Public Property ProgressTextVisible As Boolean
        Public Property SpokeBorderDark As Color
        Public Property Style As eDotNetBarStyle
        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.SupportsTransparentBackColor, True)
            AddHandler _timer.Tick, Sub(s, e)
                                        _angle = (_angle + 30) Mod 360 : Invalidate()
                                    End Sub
        End Sub
        Public Property Value As Integer
            Get
                Return _value
            End Get
            Set(value As Integer)
                If value = _value Then Return
                _value = value : Invalidate()
                RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End Set
        End Property
        Public Property IsRunning As Boolean
            Get
                Return _running
            End Get
            Set(value As Boolean)
                _running = value : _timer.Enabled = value : Invalidate()
            End Set
        End Property
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim d As Integer = Math.Min(Width, Height) - 4
            If d <= 0 Then Return
            Dim r As New Rectangle((Width - d) \ 2, (Height - d) \ 2, d, d)
            Using b As New SolidBrush(If(ProgressColor.IsEmpty, Color.DarkGray, ProgressColor)), p As New Pen(SystemColors.ControlDark)
                e.Graphics.DrawEllipse(p, r)
                If _running AndAlso ProgressBarType <> eCircularProgressType.Pie Then
                    e.Graphics.FillPie(b, r, _angle, 60)
                ElseIf Maximum > Minimum Then
                    e.Graphics.FillPie(b, r, -90, CSng(360.0 * Math.Max(0, Math.Min(1, (_value - Minimum) / CDbl(Maximum - Minimum)))))
                End If
            End Using
            If ProgressTextVisible Then
                Dim txt As String
                Try
                    txt = String.Format(ProgressTextFormat, _value)
                Catch ex As FormatException
                    txt = _value.ToString()
                End Try
                TextRenderer.DrawText(e.Graphics, txt, Font, ClientRectangle, If(ProgressTextColor.IsEmpty, ForeColor, ProgressTextColor), TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            End If
        End Sub
        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then _timer.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>Grid.</summary>
    Public Class DataGridViewX
        Inherits DataGridView
        Public Property SelectAllSignVisible As Boolean
        ''' <summary>Selected cells counted as on .NET, with those of selected rows (Mono's count leaves them out).</summary>
        Public Shadows Function GetCellCount(includeFilter As DataGridViewElementStates) As Integer
            Return If(includeFilter = DataGridViewElementStates.Selected, SelectedCells.Count, MyBase.GetCellCount(includeFilter))
        End Function
    End Class

    ''' <summary>Slider with its Text as a caption.</summary>
    Public Class Slider
        Inherits Control
        Private ReadOnly _label As New Label With {.Dock = DockStyle.Top, .AutoSize = False, .Height = 16}
        Private ReadOnly _bar As New TrackBar With {.Dock = DockStyle.Fill, .Minimum = 0, .Maximum = 100, .TickStyle = TickStyle.None, .AutoSize = False}
        Public Event ValueChanged As EventHandler
        Public Property LabelPosition As eSliderLabelPosition
        Public Property Style As eDotNetBarStyle
        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            Controls.Add(_bar) : Controls.Add(_label)
            AddHandler _bar.ValueChanged, Sub(s, e) RaiseEvent ValueChanged(Me, e)
            Size = New Size(150, 44)
        End Sub
        Public Property Value As Integer
            Get
                Return _bar.Value
            End Get
            Set(value As Integer)
                _bar.Value = Math.Max(_bar.Minimum, Math.Min(_bar.Maximum, value))
            End Set
        End Property
        Public Property Minimum As Integer
            Get
                Return _bar.Minimum
            End Get
            Set(value As Integer)
                _bar.Minimum = value
            End Set
        End Property
        Public Property Maximum As Integer
            Get
                Return _bar.Maximum
            End Get
            Set(value As Integer)
                _bar.Maximum = value
            End Set
        End Property
        Public Overrides Property Text As String
            Get
                Return _label.Text
            End Get
            Set(value As String)
                _label.Text = value
            End Set
        End Property
    End Class
End Namespace

Namespace DevComponents.Editors
    ''' <summary>Item of a ComboBoxEx; shows its Text.</summary>
    Public Class ComboItem
        Public Property Text As String = ""
        Public Property Tag As Object
        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    ''' <summary>Numeric input of Double values (MinValue..MaxValue, Increment, DisplayFormat).</summary>
    Public Class DoubleInput
        Inherits NumericUpDown
        Private _backColor As Color
        ''' <summary>A transparent colour is kept but not applied (the box stays opaque).</summary>
        Public Overrides Property BackColor As Color
            Get
                Return If(_backColor.IsEmpty, MyBase.BackColor, _backColor)
            End Get
            Set(value As Color)
                _backColor = value
                If value.IsEmpty OrElse value.A = 255 Then MyBase.BackColor = value
            End Set
        End Property
        Private Const Limit As Double = 1.0E+15
        Private _min As Double = -Limit, _max As Double = Limit, _format As String = ""
        ''' <summary>
        ''' AllowEmptyState and ShowUpDown are only stored in this stub. The underlying
        ''' NumericUpDown always holds a number and always shows its spin buttons. In DotNetBar,
        ''' ShowUpDown set to False hides those buttons, and AllowEmptyState lets the input be left
        ''' without a value.
        ''' </summary>
        Public Property AllowEmptyState As Boolean
        Public Property ShowUpDown As Boolean
        Public ReadOnly Property BackgroundStyle As New DotNetBar.ElementStyle
        Public ReadOnly Property ButtonFreeText As New DotNetBar.InputButtonSettings
        Public Sub New()
            MyBase.Minimum = CDec(-Limit) : MyBase.Maximum = CDec(Limit)
            BackgroundStyle.Changed = Sub() BackColor = If(BackgroundStyle.BackColor.IsEmpty, SystemColors.Window, BackgroundStyle.BackColor)
        End Sub
        Public Shadows Property Value As Double
            Get
                Return CDbl(MyBase.Value)
            End Get
            Set(value As Double)
                MyBase.Value = CDec(Math.Max(CDbl(MyBase.Minimum), Math.Min(CDbl(MyBase.Maximum), value)))
            End Set
        End Property
        Public Shadows Property Increment As Double
            Get
                Return CDbl(MyBase.Increment)
            End Get
            Set(value As Double)
                MyBase.Increment = CDec(value)
            End Set
        End Property
        Public Property MinValue As Double
            Get
                Return _min
            End Get
            Set(value As Double)
                _min = value : MyBase.Minimum = CDec(Math.Max(-Limit, Math.Min(Limit, value)))
            End Set
        End Property
        Public Property MaxValue As Double
            Get
                Return _max
            End Get
            Set(value As Double)
                _max = value : MyBase.Maximum = CDec(Math.Max(-Limit, Math.Min(Limit, value)))
            End Set
        End Property
        ''' <summary>A number format such as "0.00": its decimals are shown.</summary>
        Public Property DisplayFormat As String
            Get
                Return _format
            End Get
            Set(value As String)
                _format = If(value, "")
                Dim dot As Integer = _format.IndexOf("."c)
                DecimalPlaces = If(dot < 0, 0, _format.Skip(dot + 1).Count(Function(c) c = "0"c OrElse c = "#"c))
                ThousandsSeparator = _format.Contains(",")
            End Set
        End Property
    End Class

    ''' <summary>Numeric input of Integer values (MinValue..MaxValue).</summary>
    Public Class IntegerInput
        Inherits NumericUpDown
        Private _backColor As Color
        ''' <summary>A transparent colour is kept but not applied (the box stays opaque).</summary>
        Public Overrides Property BackColor As Color
            Get
                Return If(_backColor.IsEmpty, MyBase.BackColor, _backColor)
            End Get
            Set(value As Color)
                _backColor = value
                If value.IsEmpty OrElse value.A = 255 Then MyBase.BackColor = value
            End Set
        End Property
        Private _min As Integer = Integer.MinValue, _max As Integer = Integer.MaxValue
        ''' <summary>
        ''' As in DoubleInput, AllowEmptyState and ShowUpDown are ignored here. The NumericUpDown
        ''' always keeps a value and always shows its spin buttons, unlike DotNetBar's IntegerInput.
        ''' </summary>
        Public Property AllowEmptyState As Boolean
        Public Property ShowUpDown As Boolean
        ''' <summary>
        ''' DisplayFormat is stored but never applied in this stub, so the value shows in
        ''' NumericUpDown's plain integer form. DotNetBar formats the shown text with it.
        ''' </summary>
        Public Property DisplayFormat As String
        Public ReadOnly Property BackgroundStyle As New DotNetBar.ElementStyle
        Public ReadOnly Property ButtonFreeText As New DotNetBar.InputButtonSettings
        Public ReadOnly Property ButtonClear As New DotNetBar.InputButtonSettings
        Public Sub New()
            MyBase.Minimum = _min : MyBase.Maximum = _max
            BackgroundStyle.Changed = Sub() BackColor = If(BackgroundStyle.BackColor.IsEmpty, SystemColors.Window, BackgroundStyle.BackColor)
        End Sub
        Public Shadows Property Value As Integer
            Get
                Return CInt(Math.Round(MyBase.Value))
            End Get
            Set(value As Integer)
                MyBase.Value = Math.Max(MyBase.Minimum, Math.Min(MyBase.Maximum, CDec(value)))
            End Set
        End Property
        Public Property MinValue As Integer
            Get
                Return _min
            End Get
            Set(value As Integer)
                _min = value : MyBase.Minimum = value
            End Set
        End Property
        Public Property MaxValue As Integer
            Get
                Return _max
            End Get
            Set(value As Integer)
                _max = value : MyBase.Maximum = value
            End Set
        End Property
    End Class
End Namespace
