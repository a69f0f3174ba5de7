Namespace Impozycjoner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_KonwersjaBitmap
    Inherits DevComponents.DotNetBar.Office2007Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_KonwersjaBitmap))
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.GP_Wlasna = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.sb_Trim = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.VerticalDpi = New System.Windows.Forms.NumericUpDown()
        Me.VerticalSize = New System.Windows.Forms.NumericUpDown()
        Me.di_Spad = New System.Windows.Forms.NumericUpDown()
        Me.HorizontalSize = New System.Windows.Forms.NumericUpDown()
        Me.HorizontalDpi = New System.Windows.Forms.NumericUpDown()
        Me.RotationMenu = New DevComponents.DotNetBar.RadialMenu()
        Me.Rotate0Item = New DevComponents.DotNetBar.RadialMenuItem()
        Me.Rotate90Item = New DevComponents.DotNetBar.RadialMenuItem()
        Me.Rotate180Item = New DevComponents.DotNetBar.RadialMenuItem()
        Me.Rotate270Item = New DevComponents.DotNetBar.RadialMenuItem()
        Me.DpiXLabel = New DevComponents.DotNetBar.LabelX()
        Me.sb_V_prop = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.sb_H_prop = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.DpiYLabel = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX_TrimBox = New DevComponents.DotNetBar.LabelX()
        Me.ButtonX_Wybierz = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX_Nazwa = New DevComponents.DotNetBar.LabelX()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonX_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.GP_Wlasna.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.VerticalDpi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VerticalSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.di_Spad, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HorizontalSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HorizontalDpi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.Name = "TextBox1"
        '
        'GP_Wlasna
        '
        Me.GP_Wlasna.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_Wlasna.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_Wlasna.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GP_Wlasna.Controls.Add(Me.TableLayoutPanel2)
        Me.GP_Wlasna.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GP_Wlasna, "GP_Wlasna")
        Me.GP_Wlasna.DrawTitleBox = False
        Me.GP_Wlasna.Name = "GP_Wlasna"
        '
        '
        '
        Me.GP_Wlasna.Style.BackColorGradientAngle = 90
        Me.GP_Wlasna.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Wlasna.Style.BorderBottomWidth = 1
        Me.GP_Wlasna.Style.BorderColor = System.Drawing.Color.Gray
        Me.GP_Wlasna.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Wlasna.Style.BorderLeftWidth = 1
        Me.GP_Wlasna.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Wlasna.Style.BorderRightWidth = 1
        Me.GP_Wlasna.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Wlasna.Style.BorderTopWidth = 1
        Me.GP_Wlasna.Style.CornerDiameter = 4
        Me.GP_Wlasna.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GP_Wlasna.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GP_Wlasna.Style.TextColor = System.Drawing.Color.Gray
        Me.GP_Wlasna.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GP_Wlasna.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GP_Wlasna.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GP_Wlasna.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelX_TrimBox, 0, 1)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.sb_Trim, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.VerticalDpi, 6, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.VerticalSize, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.di_Spad, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.HorizontalSize, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.HorizontalDpi, 6, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.RotationMenu, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.DpiXLabel, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.sb_V_prop, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.sb_H_prop, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX1, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX3, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.DpiYLabel, 5, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX2, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX4, 1, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'sb_Trim
        '
        Me.sb_Trim.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.sb_Trim.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_Trim.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_Trim, "sb_Trim")
        Me.sb_Trim.Name = "sb_Trim"
        Me.sb_Trim.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_Trim.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.sb_Trim.SwitchWidth = 14
        '
        'VerticalDpi
        '
        resources.ApplyResources(Me.VerticalDpi, "ppiV")
        Me.VerticalDpi.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.VerticalDpi.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.VerticalDpi.Name = "ppiV"
        Me.VerticalDpi.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'VerticalSize
        '
        Me.VerticalSize.DecimalPlaces = 1
        resources.ApplyResources(Me.VerticalSize, "VW")
        Me.VerticalSize.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.VerticalSize.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.VerticalSize.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.VerticalSize.Name = "VW"
        Me.VerticalSize.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'di_Spad
        '
        resources.ApplyResources(Me.di_Spad, "di_Spad")
        Me.di_Spad.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.di_Spad.Name = "di_Spad"
        Me.di_Spad.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'HorizontalSize
        '
        Me.HorizontalSize.DecimalPlaces = 1
        resources.ApplyResources(Me.HorizontalSize, "HW")
        Me.HorizontalSize.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.HorizontalSize.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.HorizontalSize.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.HorizontalSize.Name = "HW"
        Me.HorizontalSize.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'HorizontalDpi
        '
        resources.ApplyResources(Me.HorizontalDpi, "ppiH")
        Me.HorizontalDpi.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.HorizontalDpi.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.HorizontalDpi.Name = "ppiH"
        Me.HorizontalDpi.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'RotationMenu
        '
        resources.ApplyResources(Me.RotationMenu, "RM")
        Me.RotationMenu.CenterButtonDiameter = 50
        '
        '
        '
        Me.RotationMenu.Colors.RadialMenuBackground = System.Drawing.Color.White
        Me.RotationMenu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RotationMenu.ForeColor = System.Drawing.Color.Transparent
        Me.RotationMenu.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.Rotate0Item, Me.Rotate90Item, Me.Rotate180Item, Me.Rotate270Item})
        Me.RotationMenu.Name = "RM"
        Me.RotationMenu.Symbol = ChrW(62410)
        Me.RotationMenu.SymbolSize = 13.0!
        '
        'Rotate0Item
        '
        Me.Rotate0Item.Name = "o0"
        resources.ApplyResources(Me.Rotate0Item, "o0")
        '
        'Rotate90Item
        '
        Me.Rotate90Item.Name = "o90"
        resources.ApplyResources(Me.Rotate90Item, "o90")
        '
        'Rotate180Item
        '
        Me.Rotate180Item.Name = "o180"
        resources.ApplyResources(Me.Rotate180Item, "o180")
        '
        'Rotate270Item
        '
        Me.Rotate270Item.Name = "o270"
        resources.ApplyResources(Me.Rotate270Item, "o270")
        '
        'DpiXLabel
        '
        resources.ApplyResources(Me.DpiXLabel, "lpiX")
        '
        '
        '
        Me.DpiXLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DpiXLabel.Name = "lpiX"
        '
        'sb_V_prop
        '
        Me.sb_V_prop.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.sb_V_prop.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_V_prop.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_V_prop, "sb_V_prop")
        Me.sb_V_prop.Name = "sb_V_prop"
        Me.sb_V_prop.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_V_prop.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.sb_V_prop.SwitchWidth = 14
        '
        'sb_H_prop
        '
        Me.sb_H_prop.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.sb_H_prop.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_H_prop.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_H_prop, "sb_H_prop")
        Me.sb_H_prop.Name = "sb_H_prop"
        Me.sb_H_prop.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_H_prop.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.sb_H_prop.SwitchWidth = 14
        '
        'LabelX1
        '
        resources.ApplyResources(Me.LabelX1, "LabelX1")
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Name = "LabelX1"
        '
        'LabelX3
        '
        resources.ApplyResources(Me.LabelX3, "LabelX3")
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Name = "LabelX3"
        '
        'DpiYLabel
        '
        resources.ApplyResources(Me.DpiYLabel, "lpiY")
        '
        '
        '
        Me.DpiYLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DpiYLabel.Name = "lpiY"
        '
        'LabelX2
        '
        resources.ApplyResources(Me.LabelX2, "LabelX2")
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Name = "LabelX2"
        '
        'LabelX4
        '
        '
        '
        '
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX4, "LabelX4")
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX_TrimBox
        '
        '
        '
        '
        Me.LabelX_TrimBox.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX_TrimBox, "LabelX_TrimBox")
        Me.LabelX_TrimBox.Name = "LabelX_TrimBox"
        Me.LabelX_TrimBox.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'ButtonX_Wybierz
        '
        Me.ButtonX_Wybierz.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Wybierz.AntiAlias = True
        Me.ButtonX_Wybierz.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_Wybierz.Checked = True
        Me.ButtonX_Wybierz.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX_Wybierz, "ButtonX_Wybierz")
        Me.ButtonX_Wybierz.Name = "ButtonX_Wybierz"
        Me.ButtonX_Wybierz.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.ButtonX_Wybierz.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ButtonX_Wybierz.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX_Wybierz.SubItemsExpandWidth = 24
        '
        'LabelX_Nazwa
        '
        '
        '
        '
        Me.LabelX_Nazwa.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX_Nazwa, "LabelX_Nazwa")
        Me.LabelX_Nazwa.Name = "LabelX_Nazwa"
        Me.LabelX_Nazwa.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'TableLayoutPanel7
        '
        resources.ApplyResources(Me.TableLayoutPanel7, "TableLayoutPanel7")
        Me.TableLayoutPanel7.Controls.Add(Me.TableLayoutPanel3, 0, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.LabelX_Nazwa, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.GP_Wlasna, 0, 1)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonX_Anuluj, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonX_Wybierz, 1, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'ButtonX_Anuluj
        '
        Me.ButtonX_Anuluj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Anuluj.AntiAlias = True
        Me.ButtonX_Anuluj.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_Anuluj.Checked = True
        Me.ButtonX_Anuluj.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.ButtonX_Anuluj, "ButtonX_Anuluj")
        Me.ButtonX_Anuluj.Name = "ButtonX_Anuluj"
        Me.ButtonX_Anuluj.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.ButtonX_Anuluj.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ButtonX_Anuluj.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX_Anuluj.SubItemsExpandWidth = 24
        '
        'Form_KonwersjaBitmap
        '
        Me.AcceptButton = Me.ButtonX_Wybierz
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CancelButton = Me.ButtonX_Anuluj
        Me.CaptionFont = New System.Drawing.Font("Arial", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.TableLayoutPanel7)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_KonwersjaBitmap"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.GP_Wlasna.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.VerticalDpi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VerticalSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.di_Spad, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HorizontalSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HorizontalDpi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents GP_Wlasna As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonX_Wybierz As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX_Nazwa As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DpiXLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents DpiYLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX_TrimBox As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonX_Anuluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents sb_Trim As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb_V_prop As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb_H_prop As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents RotationMenu As DevComponents.DotNetBar.RadialMenu
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Rotate0Item As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents Rotate90Item As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents Rotate180Item As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents Rotate270Item As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents VerticalDpi As System.Windows.Forms.NumericUpDown
    Friend WithEvents VerticalSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents di_Spad As System.Windows.Forms.NumericUpDown
    Friend WithEvents HorizontalSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents HorizontalDpi As System.Windows.Forms.NumericUpDown
End Class
End Namespace
