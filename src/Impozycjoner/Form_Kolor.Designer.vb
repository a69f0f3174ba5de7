Namespace Impozycjoner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Kolor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Kolor))
        Me.lbl_Kolor = New System.Windows.Forms.Label()
        Me.ButtonOK = New DevComponents.DotNetBar.ButtonX()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.SliderTinta = New DevComponents.DotNetBar.Controls.Slider()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ProgressBar_Black = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.ProgressBar_Magenta = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.ProgressBar_Yellow = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.ProgressBar_Cyan = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.L4 = New DevComponents.DotNetBar.LabelX()
        Me.L3 = New DevComponents.DotNetBar.LabelX()
        Me.L2 = New DevComponents.DotNetBar.LabelX()
        Me.L1 = New DevComponents.DotNetBar.LabelX()
        Me.L8 = New DevComponents.DotNetBar.LabelX()
        Me.L7 = New DevComponents.DotNetBar.LabelX()
        Me.L6 = New DevComponents.DotNetBar.LabelX()
        Me.L5 = New DevComponents.DotNetBar.LabelX()
        Me.nudK = New DevComponents.Editors.IntegerInput()
        Me.nudY = New DevComponents.Editors.IntegerInput()
        Me.nudM = New DevComponents.Editors.IntegerInput()
        Me.nudC = New DevComponents.Editors.IntegerInput()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonX_ColorSpot = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_ColorCMYK = New DevComponents.DotNetBar.ButtonX()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonX_Nowy = New DevComponents.DotNetBar.ButtonX()
        Me.ComboBoxEx1 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.ButtonX_Zapisz = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_Usun = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonAnuluj = New DevComponents.DotNetBar.ButtonX()
        Me.ColumnHeader1 = New DevComponents.AdvTree.ColumnHeader()
        Me.ColumnHeader2 = New DevComponents.AdvTree.ColumnHeader()
        Me.ComboBoxEx2 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.L9 = New DevComponents.DotNetBar.LabelX()
        Me.TLP = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.nudK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TLP.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl_Kolor
        '
        Me.lbl_Kolor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lbl_Kolor, "lbl_Kolor")
        Me.lbl_Kolor.Name = "lbl_Kolor"
        '
        'ButtonOK
        '
        Me.ButtonOK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonOK.BackColor = System.Drawing.Color.Transparent
        Me.ButtonOK.Checked = True
        Me.ButtonOK.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        resources.ApplyResources(Me.ButtonOK, "ButtonOK")
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ButtonOK.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'GroupPanel1
        '
        Me.GroupPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel1.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.GroupPanel1.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupPanel1.DisabledBackColor = System.Drawing.Color.Empty
        Me.GroupPanel1.DrawTitleBox = False
        resources.ApplyResources(Me.GroupPanel1, "GroupPanel1")
        Me.GroupPanel1.Name = "GroupPanel1"
        '
        '
        '
        Me.GroupPanel1.Style.BackColorGradientAngle = 90
        Me.GroupPanel1.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderBottomWidth = 1
        Me.GroupPanel1.Style.BorderColor = System.Drawing.Color.Gray
        Me.GroupPanel1.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderLeftWidth = 1
        Me.GroupPanel1.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderRightWidth = 1
        Me.GroupPanel1.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderTopWidth = 1
        Me.GroupPanel1.Style.CornerDiameter = 4
        Me.GroupPanel1.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel1.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel1.Style.TextColor = System.Drawing.Color.Gray
        Me.GroupPanel1.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel1.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel1.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.SliderTinta, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel1, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel3, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel4, 0, 1)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'SliderTinta
        '
        Me.SliderTinta.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.SliderTinta, "SliderTinta")
        Me.SliderTinta.LabelPosition = DevComponents.DotNetBar.eSliderLabelPosition.Top
        Me.SliderTinta.Name = "SliderTinta"
        Me.SliderTinta.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.SliderTinta.Value = 100
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.ProgressBar_Black, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.ProgressBar_Magenta, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ProgressBar_Yellow, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.ProgressBar_Cyan, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.L4, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.L3, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.L2, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.L1, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.L8, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.L7, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.L6, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.L5, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.nudK, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.nudY, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.nudM, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.nudC, 2, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'ProgressBar_Black
        '
        Me.ProgressBar_Black.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ProgressBar_Black.ChunkColor = System.Drawing.Color.Black
        Me.ProgressBar_Black.ChunkColor2 = System.Drawing.Color.Black
        resources.ApplyResources(Me.ProgressBar_Black, "ProgressBar_Black")
        Me.ProgressBar_Black.Name = "ProgressBar_Black"
        Me.ProgressBar_Black.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeXP
        Me.ProgressBar_Black.TabStop = False
        Me.ProgressBar_Black.Value = 50
        '
        'ProgressBar_Magenta
        '
        Me.ProgressBar_Magenta.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ProgressBar_Magenta.ChunkColor = System.Drawing.Color.Magenta
        Me.ProgressBar_Magenta.ChunkColor2 = System.Drawing.Color.Magenta
        resources.ApplyResources(Me.ProgressBar_Magenta, "ProgressBar_Magenta")
        Me.ProgressBar_Magenta.Name = "ProgressBar_Magenta"
        Me.ProgressBar_Magenta.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeXP
        Me.ProgressBar_Magenta.TabStop = False
        Me.ProgressBar_Magenta.Value = 50
        '
        'ProgressBar_Yellow
        '
        Me.ProgressBar_Yellow.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ProgressBar_Yellow.ChunkColor = System.Drawing.Color.Yellow
        Me.ProgressBar_Yellow.ChunkColor2 = System.Drawing.Color.Yellow
        resources.ApplyResources(Me.ProgressBar_Yellow, "ProgressBar_Yellow")
        Me.ProgressBar_Yellow.Name = "ProgressBar_Yellow"
        Me.ProgressBar_Yellow.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeXP
        Me.ProgressBar_Yellow.TabStop = False
        Me.ProgressBar_Yellow.Value = 50
        '
        'ProgressBar_Cyan
        '
        Me.ProgressBar_Cyan.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ProgressBar_Cyan.ChunkColor = System.Drawing.Color.Cyan
        Me.ProgressBar_Cyan.ChunkColor2 = System.Drawing.Color.Cyan
        resources.ApplyResources(Me.ProgressBar_Cyan, "ProgressBar_Cyan")
        Me.ProgressBar_Cyan.Name = "ProgressBar_Cyan"
        Me.ProgressBar_Cyan.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeXP
        Me.ProgressBar_Cyan.TabStop = False
        Me.ProgressBar_Cyan.Value = 50
        '
        'L4
        '
        resources.ApplyResources(Me.L4, "L4")
        Me.L4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.L4.ForeColor = System.Drawing.Color.Black
        Me.L4.Name = "L4"
        Me.L4.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'L3
        '
        resources.ApplyResources(Me.L3, "L3")
        Me.L3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.L3.ForeColor = System.Drawing.Color.Black
        Me.L3.Name = "L3"
        Me.L3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'L2
        '
        resources.ApplyResources(Me.L2, "L2")
        Me.L2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.L2.ForeColor = System.Drawing.Color.Black
        Me.L2.Name = "L2"
        Me.L2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'L1
        '
        resources.ApplyResources(Me.L1, "L1")
        Me.L1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.L1.ForeColor = System.Drawing.Color.Black
        Me.L1.Name = "L1"
        Me.L1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'L8
        '
        resources.ApplyResources(Me.L8, "L8")
        Me.L8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.L8.ForeColor = System.Drawing.Color.Black
        Me.L8.Name = "L8"
        Me.L8.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'L7
        '
        resources.ApplyResources(Me.L7, "L7")
        Me.L7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.L7.ForeColor = System.Drawing.Color.Black
        Me.L7.Name = "L7"
        Me.L7.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'L6
        '
        resources.ApplyResources(Me.L6, "L6")
        Me.L6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.L6.ForeColor = System.Drawing.Color.Black
        Me.L6.Name = "L6"
        Me.L6.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'L5
        '
        resources.ApplyResources(Me.L5, "L5")
        Me.L5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.L5.ForeColor = System.Drawing.Color.Black
        Me.L5.Name = "L5"
        Me.L5.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'nudK
        '
        Me.nudK.AllowEmptyState = False
        Me.nudK.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.nudK.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.nudK.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.nudK.ButtonClear.Visible = True
        Me.nudK.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        resources.ApplyResources(Me.nudK, "nudK")
        Me.nudK.MaxValue = 100
        Me.nudK.MinValue = 0
        Me.nudK.Name = "nudK"
        Me.nudK.ShowUpDown = True
        '
        'nudY
        '
        Me.nudY.AllowEmptyState = False
        Me.nudY.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.nudY.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.nudY.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.nudY.ButtonClear.Visible = True
        Me.nudY.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        resources.ApplyResources(Me.nudY, "nudY")
        Me.nudY.MaxValue = 100
        Me.nudY.MinValue = 0
        Me.nudY.Name = "nudY"
        Me.nudY.ShowUpDown = True
        '
        'nudM
        '
        Me.nudM.AllowEmptyState = False
        Me.nudM.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.nudM.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.nudM.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.nudM.ButtonClear.Visible = True
        Me.nudM.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        resources.ApplyResources(Me.nudM, "nudM")
        Me.nudM.MaxValue = 100
        Me.nudM.MinValue = 0
        Me.nudM.Name = "nudM"
        Me.nudM.ShowUpDown = True
        '
        'nudC
        '
        Me.nudC.AllowEmptyState = False
        Me.nudC.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.nudC.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.nudC.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.nudC.ButtonClear.Visible = True
        Me.nudC.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        resources.ApplyResources(Me.nudC, "nudC")
        Me.nudC.MaxValue = 100
        Me.nudC.MinValue = 0
        Me.nudC.Name = "nudC"
        Me.nudC.ShowUpDown = True
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonX_ColorSpot, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonX_ColorCMYK, 0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'ButtonX_ColorSpot
        '
        Me.ButtonX_ColorSpot.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.ButtonX_ColorSpot.AntiAlias = True
        Me.ButtonX_ColorSpot.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_ColorSpot.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        resources.ApplyResources(Me.ButtonX_ColorSpot, "ButtonX_ColorSpot")
        Me.ButtonX_ColorSpot.Name = "ButtonX_ColorSpot"
        Me.ButtonX_ColorSpot.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ButtonX_ColorSpot.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'ButtonX_ColorCMYK
        '
        Me.ButtonX_ColorCMYK.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.ButtonX_ColorCMYK.AntiAlias = True
        Me.ButtonX_ColorCMYK.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_ColorCMYK.Checked = True
        Me.ButtonX_ColorCMYK.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        resources.ApplyResources(Me.ButtonX_ColorCMYK, "ButtonX_ColorCMYK")
        Me.ButtonX_ColorCMYK.Name = "ButtonX_ColorCMYK"
        Me.ButtonX_ColorCMYK.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ButtonX_ColorCMYK.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.ButtonX_Nowy, 3, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.ComboBoxEx1, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.ButtonX_Zapisz, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.ButtonX_Usun, 2, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'ButtonX_Nowy
        '
        Me.ButtonX_Nowy.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Nowy.AntiAlias = True
        resources.ApplyResources(Me.ButtonX_Nowy, "ButtonX_Nowy")
        Me.ButtonX_Nowy.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_Nowy.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ButtonX_Nowy.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonX_Nowy.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.ButtonX_Nowy.Name = "ButtonX_Nowy"
        Me.ButtonX_Nowy.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.ButtonX_Nowy.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ButtonX_Nowy.ShowSubItems = False
        Me.ButtonX_Nowy.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.ButtonX_Nowy.SubItemsExpandWidth = 30
        Me.ButtonX_Nowy.Symbol = ""
        Me.ButtonX_Nowy.SymbolSize = 12.0!
        '
        'ComboBoxEx1
        '
        Me.ComboBoxEx1.DisplayMember = "Text"
        Me.ComboBoxEx1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBoxEx1.ForeColor = System.Drawing.Color.Black
        Me.ComboBoxEx1.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBoxEx1, "ComboBoxEx1")
        Me.ComboBoxEx1.Name = "ComboBoxEx1"
        Me.ComboBoxEx1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'ButtonX_Zapisz
        '
        Me.ButtonX_Zapisz.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Zapisz.AntiAlias = True
        resources.ApplyResources(Me.ButtonX_Zapisz, "ButtonX_Zapisz")
        Me.ButtonX_Zapisz.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_Zapisz.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ButtonX_Zapisz.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonX_Zapisz.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.ButtonX_Zapisz.Name = "ButtonX_Zapisz"
        Me.ButtonX_Zapisz.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.ButtonX_Zapisz.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ButtonX_Zapisz.ShowSubItems = False
        Me.ButtonX_Zapisz.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.ButtonX_Zapisz.SubItemsExpandWidth = 30
        Me.ButtonX_Zapisz.Symbol = ""
        Me.ButtonX_Zapisz.SymbolSize = 12.0!
        '
        'ButtonX_Usun
        '
        Me.ButtonX_Usun.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Usun.AntiAlias = True
        resources.ApplyResources(Me.ButtonX_Usun, "ButtonX_Usun")
        Me.ButtonX_Usun.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_Usun.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ButtonX_Usun.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonX_Usun.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.ButtonX_Usun.Name = "ButtonX_Usun"
        Me.ButtonX_Usun.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.ButtonX_Usun.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ButtonX_Usun.ShowSubItems = False
        Me.ButtonX_Usun.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.ButtonX_Usun.SubItemsExpandWidth = 30
        Me.ButtonX_Usun.Symbol = ""
        Me.ButtonX_Usun.SymbolSize = 12.0!
        '
        'ButtonAnuluj
        '
        Me.ButtonAnuluj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonAnuluj.BackColor = System.Drawing.Color.Transparent
        Me.ButtonAnuluj.Checked = True
        Me.ButtonAnuluj.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ButtonAnuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.ButtonAnuluj, "ButtonAnuluj")
        Me.ButtonAnuluj.Name = "ButtonAnuluj"
        Me.ButtonAnuluj.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ButtonAnuluj.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Name = "ColumnHeader1"
        resources.ApplyResources(Me.ColumnHeader1, "ColumnHeader1")
        Me.ColumnHeader1.Width.Absolute = 150
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.CellsBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ColumnHeader2.Name = "ColumnHeader2"
        resources.ApplyResources(Me.ColumnHeader2, "ColumnHeader2")
        Me.ColumnHeader2.Width.Absolute = 150
        '
        'ComboBoxEx2
        '
        Me.ComboBoxEx2.DisplayMember = "Text"
        Me.ComboBoxEx2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBoxEx2.ForeColor = System.Drawing.Color.Black
        Me.ComboBoxEx2.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBoxEx2, "ComboBoxEx2")
        Me.ComboBoxEx2.Name = "ComboBoxEx2"
        Me.ComboBoxEx2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.ComboBoxEx2.TabStop = False
        '
        'L9
        '
        resources.ApplyResources(Me.L9, "L9")
        Me.L9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.L9.Name = "L9"
        Me.L9.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'TLP
        '
        resources.ApplyResources(Me.TLP, "TLP")
        Me.TLP.Controls.Add(Me.lbl_Kolor, 0, 0)
        Me.TLP.Name = "TLP"
        '
        'Form_Kolor
        '
        Me.AcceptButton = Me.ButtonOK
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.ButtonAnuluj
        Me.CaptionFont = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Controls.Add(Me.TLP)
        Me.Controls.Add(Me.L9)
        Me.Controls.Add(Me.ComboBoxEx2)
        Me.Controls.Add(Me.ButtonAnuluj)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.GroupPanel1)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_Kolor"
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.GroupPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.nudK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TLP.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Kolor As System.Windows.Forms.Label
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents ButtonX_ColorCMYK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents L4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents L3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents L2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents L1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents L8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents L7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents L6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents L5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nudK As DevComponents.Editors.IntegerInput
    Friend WithEvents nudY As DevComponents.Editors.IntegerInput
    Friend WithEvents nudM As DevComponents.Editors.IntegerInput
    Friend WithEvents nudC As DevComponents.Editors.IntegerInput
    Friend WithEvents ButtonOK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonAnuluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ProgressBar_Black As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents ProgressBar_Magenta As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents ProgressBar_Yellow As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents ProgressBar_Cyan As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonX_Zapisz As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ColumnHeader1 As DevComponents.AdvTree.ColumnHeader
    Friend WithEvents ColumnHeader2 As DevComponents.AdvTree.ColumnHeader
    Friend WithEvents ComboBoxEx1 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents ButtonX_Nowy As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_Usun As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_ColorSpot As DevComponents.DotNetBar.ButtonX
    Friend WithEvents SliderTinta As DevComponents.DotNetBar.Controls.Slider
    Friend WithEvents ComboBoxEx2 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents L9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TLP As System.Windows.Forms.TableLayoutPanel
End Class
End Namespace
