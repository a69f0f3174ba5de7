Namespace Impozycjoner
Partial Class Dodatkowe_Opcje
    Inherits DevComponents.DotNetBar.Office2007Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dodatkowe_Opcje))
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ControlContainerItem1 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.tlp2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.btn_OK = New DevComponents.DotNetBar.ButtonX()
        Me.STC = New DevComponents.DotNetBar.SuperTabControl()
        Me.SuperTabControlPanel12 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.GroupPanel13 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelX13 = New DevComponents.DotNetBar.LabelX()
        Me.SuperTabItem12 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel2 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.tb_Obracacz = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.SuperTabItem3 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel17 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.GroupPanel17 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel16 = New System.Windows.Forms.TableLayoutPanel()
        Me.tb_Powielacz = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX16 = New DevComponents.DotNetBar.LabelX()
        Me.SuperTabItem16 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel16 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.GroupPanel15 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.tb_Oczkowator = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX15 = New DevComponents.DotNetBar.LabelX()
        Me.SuperTabItem15 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel14 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.GroupPanel12 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel13 = New System.Windows.Forms.TableLayoutPanel()
        Me.tb_Ploterownica = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX()
        Me.SuperTabItem11 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel4 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.GroupPanel3 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.tb_Spadododawacz = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.SuperTabItem5 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel5 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.GroupPanel2 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.SuperTabItem6 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel7 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.GroupPanel5 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.tb_Tasowacz = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.SuperTabItem8 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel8 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.GroupPanel7 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.tb_Falcownica = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.SuperTabItem2 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel9 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.GroupPanel8 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.tb_Przekladacz = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.SuperTabItem9 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel1 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.GroupPanel6 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.tb_Nakladacz = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.SuperTabItem1 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel6 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.GroupPanel4 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.tb_Wydzielacz_Nieparzyste = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX26 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX27 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX28 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX29 = New DevComponents.DotNetBar.LabelX()
        Me.tb_Wydzielacz_Wydzielone = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.tb_Wydzielacz_PoWydzieleniu = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX30 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX31 = New DevComponents.DotNetBar.LabelX()
        Me.tb_Wydzielacz_Okladka = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX32 = New DevComponents.DotNetBar.LabelX()
        Me.tb_Wydzielacz_Wklad = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX33 = New DevComponents.DotNetBar.LabelX()
        Me.tb_Wydzielacz_Parzyste = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX34 = New DevComponents.DotNetBar.LabelX()
        Me.SuperTabItem7 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel3 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.GroupPanel16 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel17 = New System.Windows.Forms.TableLayoutPanel()
        Me.tb_Skalowacz = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX25 = New DevComponents.DotNetBar.LabelX()
        Me.SuperTabItem4 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel15 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.GroupPanel14 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelX14 = New DevComponents.DotNetBar.LabelX()
        Me.SuperTabItem14 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel11 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.GroupPanel11 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel()
        Me.tb_Wypelniacz = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.Wypełniacz = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel10 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.GroupPanel9 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.tb_Scalony = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.SuperTabItem10 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel13 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.GroupPanel10 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.SuperTabItem13 = New DevComponents.DotNetBar.SuperTabItem()
        Me.tlp2.SuspendLayout()
        CType(Me.STC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.STC.SuspendLayout()
        Me.SuperTabControlPanel12.SuspendLayout()
        Me.GroupPanel13.SuspendLayout()
        Me.TableLayoutPanel14.SuspendLayout()
        Me.SuperTabControlPanel2.SuspendLayout()
        Me.GroupPanel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuperTabControlPanel17.SuspendLayout()
        Me.GroupPanel17.SuspendLayout()
        Me.TableLayoutPanel16.SuspendLayout()
        Me.SuperTabControlPanel16.SuspendLayout()
        Me.GroupPanel15.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.SuperTabControlPanel14.SuspendLayout()
        Me.GroupPanel12.SuspendLayout()
        Me.TableLayoutPanel13.SuspendLayout()
        Me.SuperTabControlPanel4.SuspendLayout()
        Me.GroupPanel3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuperTabControlPanel5.SuspendLayout()
        Me.GroupPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.SuperTabControlPanel7.SuspendLayout()
        Me.GroupPanel5.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.SuperTabControlPanel8.SuspendLayout()
        Me.GroupPanel7.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.SuperTabControlPanel9.SuspendLayout()
        Me.GroupPanel8.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.SuperTabControlPanel1.SuspendLayout()
        Me.GroupPanel6.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.SuperTabControlPanel6.SuspendLayout()
        Me.GroupPanel4.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.SuperTabControlPanel3.SuspendLayout()
        Me.GroupPanel16.SuspendLayout()
        Me.TableLayoutPanel17.SuspendLayout()
        Me.SuperTabControlPanel15.SuspendLayout()
        Me.GroupPanel14.SuspendLayout()
        Me.TableLayoutPanel15.SuspendLayout()
        Me.SuperTabControlPanel11.SuspendLayout()
        Me.GroupPanel11.SuspendLayout()
        Me.TableLayoutPanel12.SuspendLayout()
        Me.SuperTabControlPanel10.SuspendLayout()
        Me.GroupPanel9.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.SuperTabControlPanel13.SuspendLayout()
        Me.GroupPanel10.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.Name = "TextBox1"
        '
        'OpenFileDialog1
        '
        resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
        '
        'ControlContainerItem1
        '
        Me.ControlContainerItem1.AllowItemResize = False
        Me.ControlContainerItem1.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem1.Name = "ControlContainerItem1"
        '
        'tlp2
        '
        resources.ApplyResources(Me.tlp2, "tlp2")
        Me.tlp2.Controls.Add(Me.btn_Anuluj, 0, 0)
        Me.tlp2.Controls.Add(Me.btn_OK, 1, 0)
        Me.tlp2.Name = "tlp2"
        '
        'btn_Anuluj
        '
        Me.btn_Anuluj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Anuluj.AntiAlias = True
        Me.btn_Anuluj.BackColor = System.Drawing.Color.Transparent
        Me.btn_Anuluj.Checked = True
        Me.btn_Anuluj.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btn_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btn_Anuluj, "btn_Anuluj")
        Me.btn_Anuluj.Name = "btn_Anuluj"
        Me.btn_Anuluj.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.btn_Anuluj.ShowSubItems = False
        Me.btn_Anuluj.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btn_Anuluj.SubItemsExpandWidth = 30
        '
        'btn_OK
        '
        Me.btn_OK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_OK.AntiAlias = True
        Me.btn_OK.BackColor = System.Drawing.Color.Transparent
        Me.btn_OK.Checked = True
        Me.btn_OK.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        resources.ApplyResources(Me.btn_OK, "btn_OK")
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.btn_OK.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_OK.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btn_OK.SubItemsExpandWidth = 24
        '
        'STC
        '
        Me.STC.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.STC.ControlBox.CloseBox.Name = ""
        '
        '
        '
        Me.STC.ControlBox.MenuBox.Name = ""
        Me.STC.ControlBox.Name = ""
        Me.STC.ControlBox.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.STC.ControlBox.MenuBox, Me.STC.ControlBox.CloseBox})
        Me.STC.Controls.Add(Me.SuperTabControlPanel2)
        Me.STC.Controls.Add(Me.SuperTabControlPanel12)
        Me.STC.Controls.Add(Me.SuperTabControlPanel17)
        Me.STC.Controls.Add(Me.SuperTabControlPanel16)
        Me.STC.Controls.Add(Me.SuperTabControlPanel14)
        Me.STC.Controls.Add(Me.SuperTabControlPanel4)
        Me.STC.Controls.Add(Me.SuperTabControlPanel5)
        Me.STC.Controls.Add(Me.SuperTabControlPanel7)
        Me.STC.Controls.Add(Me.SuperTabControlPanel8)
        Me.STC.Controls.Add(Me.SuperTabControlPanel9)
        Me.STC.Controls.Add(Me.SuperTabControlPanel1)
        Me.STC.Controls.Add(Me.SuperTabControlPanel6)
        Me.STC.Controls.Add(Me.SuperTabControlPanel3)
        Me.STC.Controls.Add(Me.SuperTabControlPanel15)
        Me.STC.Controls.Add(Me.SuperTabControlPanel11)
        Me.STC.Controls.Add(Me.SuperTabControlPanel10)
        Me.STC.Controls.Add(Me.SuperTabControlPanel13)
        resources.ApplyResources(Me.STC, "STC")
        Me.STC.ForeColor = System.Drawing.Color.Black
        Me.STC.Name = "STC"
        Me.STC.ReorderTabsEnabled = True
        Me.STC.SelectedTabIndex = 0
        Me.STC.TabAlignment = DevComponents.DotNetBar.eTabStripAlignment.Left
        Me.STC.Tabs.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SuperTabItem3, Me.SuperTabItem4, Me.SuperTabItem5, Me.SuperTabItem6, Me.SuperTabItem7, Me.SuperTabItem8, Me.SuperTabItem1, Me.SuperTabItem2, Me.SuperTabItem9, Me.SuperTabItem10, Me.Wypełniacz, Me.SuperTabItem13, Me.SuperTabItem12, Me.SuperTabItem11, Me.SuperTabItem14, Me.SuperTabItem15, Me.SuperTabItem16})
        Me.STC.TabStyle = DevComponents.DotNetBar.eSuperTabStyle.Office2010BackstageBlue
        Me.STC.TabVerticalSpacing = 5
        '
        'SuperTabControlPanel12
        '
        Me.SuperTabControlPanel12.Controls.Add(Me.GroupPanel13)
        resources.ApplyResources(Me.SuperTabControlPanel12, "SuperTabControlPanel12")
        Me.SuperTabControlPanel12.Name = "SuperTabControlPanel12"
        Me.SuperTabControlPanel12.TabItem = Me.SuperTabItem12
        '
        'GroupPanel13
        '
        Me.GroupPanel13.BackColor = System.Drawing.Color.Transparent
        Me.GroupPanel13.CanvasColor = System.Drawing.Color.Transparent
        Me.GroupPanel13.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel13.Controls.Add(Me.TableLayoutPanel14)
        Me.GroupPanel13.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel13, "GroupPanel13")
        Me.GroupPanel13.DrawTitleBox = False
        Me.GroupPanel13.Name = "GroupPanel13"
        '
        '
        '
        Me.GroupPanel13.Style.BackColorGradientAngle = 90
        Me.GroupPanel13.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel13.Style.BorderBottomWidth = 1
        Me.GroupPanel13.Style.BorderColor = System.Drawing.Color.Gray
        Me.GroupPanel13.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel13.Style.BorderLeftWidth = 1
        Me.GroupPanel13.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel13.Style.BorderRightWidth = 1
        Me.GroupPanel13.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel13.Style.BorderTopWidth = 1
        Me.GroupPanel13.Style.CornerDiameter = 4
        Me.GroupPanel13.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel13.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel13.Style.TextColor = System.Drawing.Color.Gray
        Me.GroupPanel13.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel13.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel13.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel13.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel14
        '
        resources.ApplyResources(Me.TableLayoutPanel14, "TableLayoutPanel14")
        Me.TableLayoutPanel14.Controls.Add(Me.LabelX13, 0, 0)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        '
        'LabelX13
        '
        '
        '
        '
        Me.LabelX13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX13, "LabelX13")
        Me.LabelX13.Name = "LabelX13"
        Me.LabelX13.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX13.WordWrap = True
        '
        'SuperTabItem12
        '
        Me.SuperTabItem12.AttachedControl = Me.SuperTabControlPanel12
        Me.SuperTabItem12.GlobalItem = False
        Me.SuperTabItem12.Name = "SuperTabItem12"
        resources.ApplyResources(Me.SuperTabItem12, "SuperTabItem12")
        Me.SuperTabItem12.Visible = False
        '
        'SuperTabControlPanel2
        '
        Me.SuperTabControlPanel2.Controls.Add(Me.GroupPanel1)
        resources.ApplyResources(Me.SuperTabControlPanel2, "SuperTabControlPanel2")
        Me.SuperTabControlPanel2.Name = "SuperTabControlPanel2"
        Me.SuperTabControlPanel2.TabItem = Me.SuperTabItem3
        '
        'GroupPanel1
        '
        Me.GroupPanel1.BackColor = System.Drawing.Color.Transparent
        Me.GroupPanel1.CanvasColor = System.Drawing.Color.Transparent
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel1.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupPanel1.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel1, "GroupPanel1")
        Me.GroupPanel1.DrawTitleBox = False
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
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.tb_Obracacz, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX2, 0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'tb_Obracacz
        '
        Me.tb_Obracacz.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.tb_Obracacz.Border.Class = "TextBoxBorder"
        Me.tb_Obracacz.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.tb_Obracacz.DisabledBackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.tb_Obracacz, "tb_Obracacz")
        Me.tb_Obracacz.ForeColor = System.Drawing.Color.Black
        Me.tb_Obracacz.Name = "tb_Obracacz"
        Me.tb_Obracacz.PreventEnterBeep = True
        '
        'LabelX2
        '
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX2, "LabelX2")
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX2.WordWrap = True
        '
        'SuperTabItem3
        '
        Me.SuperTabItem3.AttachedControl = Me.SuperTabControlPanel2
        Me.SuperTabItem3.GlobalItem = False
        Me.SuperTabItem3.Name = "SuperTabItem3"
        resources.ApplyResources(Me.SuperTabItem3, "SuperTabItem3")
        '
        'SuperTabControlPanel17
        '
        Me.SuperTabControlPanel17.Controls.Add(Me.GroupPanel17)
        resources.ApplyResources(Me.SuperTabControlPanel17, "SuperTabControlPanel17")
        Me.SuperTabControlPanel17.Name = "SuperTabControlPanel17"
        Me.SuperTabControlPanel17.TabItem = Me.SuperTabItem16
        '
        'GroupPanel17
        '
        Me.GroupPanel17.BackColor = System.Drawing.Color.Transparent
        Me.GroupPanel17.CanvasColor = System.Drawing.Color.Transparent
        Me.GroupPanel17.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel17.Controls.Add(Me.TableLayoutPanel16)
        Me.GroupPanel17.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel17, "GroupPanel17")
        Me.GroupPanel17.DrawTitleBox = False
        Me.GroupPanel17.Name = "GroupPanel17"
        '
        '
        '
        Me.GroupPanel17.Style.BackColorGradientAngle = 90
        Me.GroupPanel17.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel17.Style.BorderBottomWidth = 1
        Me.GroupPanel17.Style.BorderColor = System.Drawing.Color.Gray
        Me.GroupPanel17.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel17.Style.BorderLeftWidth = 1
        Me.GroupPanel17.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel17.Style.BorderRightWidth = 1
        Me.GroupPanel17.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel17.Style.BorderTopWidth = 1
        Me.GroupPanel17.Style.CornerDiameter = 4
        Me.GroupPanel17.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel17.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel17.Style.TextColor = System.Drawing.Color.Gray
        Me.GroupPanel17.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel17.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel17.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel17.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel16
        '
        resources.ApplyResources(Me.TableLayoutPanel16, "TableLayoutPanel16")
        Me.TableLayoutPanel16.Controls.Add(Me.tb_Powielacz, 0, 1)
        Me.TableLayoutPanel16.Controls.Add(Me.LabelX16, 0, 0)
        Me.TableLayoutPanel16.Name = "TableLayoutPanel16"
        '
        'tb_Powielacz
        '
        Me.tb_Powielacz.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.tb_Powielacz.Border.Class = "TextBoxBorder"
        Me.tb_Powielacz.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.tb_Powielacz.DisabledBackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.tb_Powielacz, "tb_Powielacz")
        Me.tb_Powielacz.ForeColor = System.Drawing.Color.Black
        Me.tb_Powielacz.Name = "tb_Powielacz"
        Me.tb_Powielacz.PreventEnterBeep = True
        '
        'LabelX16
        '
        '
        '
        '
        Me.LabelX16.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX16, "LabelX16")
        Me.LabelX16.Name = "LabelX16"
        Me.LabelX16.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX16.WordWrap = True
        '
        'SuperTabItem16
        '
        Me.SuperTabItem16.AttachedControl = Me.SuperTabControlPanel17
        Me.SuperTabItem16.GlobalItem = False
        Me.SuperTabItem16.Name = "SuperTabItem16"
        resources.ApplyResources(Me.SuperTabItem16, "SuperTabItem16")
        '
        'SuperTabControlPanel16
        '
        Me.SuperTabControlPanel16.Controls.Add(Me.GroupPanel15)
        resources.ApplyResources(Me.SuperTabControlPanel16, "SuperTabControlPanel16")
        Me.SuperTabControlPanel16.Name = "SuperTabControlPanel16"
        Me.SuperTabControlPanel16.TabItem = Me.SuperTabItem15
        '
        'GroupPanel15
        '
        Me.GroupPanel15.BackColor = System.Drawing.Color.Transparent
        Me.GroupPanel15.CanvasColor = System.Drawing.Color.Transparent
        Me.GroupPanel15.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel15.Controls.Add(Me.TableLayoutPanel5)
        Me.GroupPanel15.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel15, "GroupPanel15")
        Me.GroupPanel15.DrawTitleBox = False
        Me.GroupPanel15.Name = "GroupPanel15"
        '
        '
        '
        Me.GroupPanel15.Style.BackColorGradientAngle = 90
        Me.GroupPanel15.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel15.Style.BorderBottomWidth = 1
        Me.GroupPanel15.Style.BorderColor = System.Drawing.Color.Gray
        Me.GroupPanel15.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel15.Style.BorderLeftWidth = 1
        Me.GroupPanel15.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel15.Style.BorderRightWidth = 1
        Me.GroupPanel15.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel15.Style.BorderTopWidth = 1
        Me.GroupPanel15.Style.CornerDiameter = 4
        Me.GroupPanel15.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel15.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel15.Style.TextColor = System.Drawing.Color.Gray
        Me.GroupPanel15.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel15.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel15.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel15.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel5
        '
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.tb_Oczkowator, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.LabelX15, 0, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'tb_Oczkowator
        '
        Me.tb_Oczkowator.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.tb_Oczkowator.Border.Class = "TextBoxBorder"
        Me.tb_Oczkowator.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.tb_Oczkowator.DisabledBackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.tb_Oczkowator, "tb_Oczkowator")
        Me.tb_Oczkowator.ForeColor = System.Drawing.Color.Black
        Me.tb_Oczkowator.Name = "tb_Oczkowator"
        Me.tb_Oczkowator.PreventEnterBeep = True
        '
        'LabelX15
        '
        '
        '
        '
        Me.LabelX15.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX15, "LabelX15")
        Me.LabelX15.Name = "LabelX15"
        Me.LabelX15.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX15.WordWrap = True
        '
        'SuperTabItem15
        '
        Me.SuperTabItem15.AttachedControl = Me.SuperTabControlPanel16
        Me.SuperTabItem15.GlobalItem = False
        Me.SuperTabItem15.Name = "SuperTabItem15"
        resources.ApplyResources(Me.SuperTabItem15, "SuperTabItem15")
        '
        'SuperTabControlPanel14
        '
        Me.SuperTabControlPanel14.Controls.Add(Me.GroupPanel12)
        resources.ApplyResources(Me.SuperTabControlPanel14, "SuperTabControlPanel14")
        Me.SuperTabControlPanel14.Name = "SuperTabControlPanel14"
        Me.SuperTabControlPanel14.TabItem = Me.SuperTabItem11
        '
        'GroupPanel12
        '
        Me.GroupPanel12.BackColor = System.Drawing.Color.Transparent
        Me.GroupPanel12.CanvasColor = System.Drawing.Color.Transparent
        Me.GroupPanel12.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel12.Controls.Add(Me.TableLayoutPanel13)
        Me.GroupPanel12.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel12, "GroupPanel12")
        Me.GroupPanel12.DrawTitleBox = False
        Me.GroupPanel12.Name = "GroupPanel12"
        '
        '
        '
        Me.GroupPanel12.Style.BackColorGradientAngle = 90
        Me.GroupPanel12.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel12.Style.BorderBottomWidth = 1
        Me.GroupPanel12.Style.BorderColor = System.Drawing.Color.Gray
        Me.GroupPanel12.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel12.Style.BorderLeftWidth = 1
        Me.GroupPanel12.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel12.Style.BorderRightWidth = 1
        Me.GroupPanel12.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel12.Style.BorderTopWidth = 1
        Me.GroupPanel12.Style.CornerDiameter = 4
        Me.GroupPanel12.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel12.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel12.Style.TextColor = System.Drawing.Color.Gray
        Me.GroupPanel12.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel12.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel12.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel12.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel13
        '
        resources.ApplyResources(Me.TableLayoutPanel13, "TableLayoutPanel13")
        Me.TableLayoutPanel13.Controls.Add(Me.tb_Ploterownica, 0, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.LabelX12, 0, 0)
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        '
        'tb_Ploterownica
        '
        Me.tb_Ploterownica.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.tb_Ploterownica.Border.Class = "TextBoxBorder"
        Me.tb_Ploterownica.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.tb_Ploterownica.DisabledBackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.tb_Ploterownica, "tb_Ploterownica")
        Me.tb_Ploterownica.ForeColor = System.Drawing.Color.Black
        Me.tb_Ploterownica.Name = "tb_Ploterownica"
        Me.tb_Ploterownica.PreventEnterBeep = True
        '
        'LabelX12
        '
        '
        '
        '
        Me.LabelX12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX12, "LabelX12")
        Me.LabelX12.Name = "LabelX12"
        Me.LabelX12.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX12.WordWrap = True
        '
        'SuperTabItem11
        '
        Me.SuperTabItem11.AttachedControl = Me.SuperTabControlPanel14
        Me.SuperTabItem11.GlobalItem = False
        Me.SuperTabItem11.Name = "SuperTabItem11"
        resources.ApplyResources(Me.SuperTabItem11, "SuperTabItem11")
        '
        'SuperTabControlPanel4
        '
        Me.SuperTabControlPanel4.Controls.Add(Me.GroupPanel3)
        resources.ApplyResources(Me.SuperTabControlPanel4, "SuperTabControlPanel4")
        Me.SuperTabControlPanel4.Name = "SuperTabControlPanel4"
        Me.SuperTabControlPanel4.TabItem = Me.SuperTabItem5
        '
        'GroupPanel3
        '
        Me.GroupPanel3.BackColor = System.Drawing.Color.Transparent
        Me.GroupPanel3.CanvasColor = System.Drawing.Color.Transparent
        Me.GroupPanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel3.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupPanel3.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel3, "GroupPanel3")
        Me.GroupPanel3.DrawTitleBox = False
        Me.GroupPanel3.Name = "GroupPanel3"
        '
        '
        '
        Me.GroupPanel3.Style.BackColorGradientAngle = 90
        Me.GroupPanel3.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderBottomWidth = 1
        Me.GroupPanel3.Style.BorderColor = System.Drawing.Color.Gray
        Me.GroupPanel3.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderLeftWidth = 1
        Me.GroupPanel3.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderRightWidth = 1
        Me.GroupPanel3.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderTopWidth = 1
        Me.GroupPanel3.Style.CornerDiameter = 4
        Me.GroupPanel3.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel3.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel3.Style.TextColor = System.Drawing.Color.Gray
        Me.GroupPanel3.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel3.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel3.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel3.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.tb_Spadododawacz, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelX3, 0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'tb_Spadododawacz
        '
        Me.tb_Spadododawacz.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.tb_Spadododawacz.Border.Class = "TextBoxBorder"
        Me.tb_Spadododawacz.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.tb_Spadododawacz.DisabledBackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.tb_Spadododawacz, "tb_Spadododawacz")
        Me.tb_Spadododawacz.ForeColor = System.Drawing.Color.Black
        Me.tb_Spadododawacz.Name = "tb_Spadododawacz"
        Me.tb_Spadododawacz.PreventEnterBeep = True
        '
        'LabelX3
        '
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX3, "LabelX3")
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX3.WordWrap = True
        '
        'SuperTabItem5
        '
        Me.SuperTabItem5.AttachedControl = Me.SuperTabControlPanel4
        Me.SuperTabItem5.GlobalItem = False
        Me.SuperTabItem5.Name = "SuperTabItem5"
        resources.ApplyResources(Me.SuperTabItem5, "SuperTabItem5")
        '
        'SuperTabControlPanel5
        '
        Me.SuperTabControlPanel5.Controls.Add(Me.GroupPanel2)
        resources.ApplyResources(Me.SuperTabControlPanel5, "SuperTabControlPanel5")
        Me.SuperTabControlPanel5.Name = "SuperTabControlPanel5"
        Me.SuperTabControlPanel5.TabItem = Me.SuperTabItem6
        '
        'GroupPanel2
        '
        Me.GroupPanel2.BackColor = System.Drawing.Color.Transparent
        Me.GroupPanel2.CanvasColor = System.Drawing.Color.Transparent
        Me.GroupPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel2.Controls.Add(Me.TableLayoutPanel3)
        Me.GroupPanel2.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel2, "GroupPanel2")
        Me.GroupPanel2.DrawTitleBox = False
        Me.GroupPanel2.Name = "GroupPanel2"
        '
        '
        '
        Me.GroupPanel2.Style.BackColorGradientAngle = 90
        Me.GroupPanel2.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderBottomWidth = 1
        Me.GroupPanel2.Style.BorderColor = System.Drawing.Color.Gray
        Me.GroupPanel2.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderLeftWidth = 1
        Me.GroupPanel2.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderRightWidth = 1
        Me.GroupPanel2.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderTopWidth = 1
        Me.GroupPanel2.Style.CornerDiameter = 4
        Me.GroupPanel2.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel2.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel2.Style.TextColor = System.Drawing.Color.Gray
        Me.GroupPanel2.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel2.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel2.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel2.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.LabelX1, 0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'LabelX1
        '
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX1, "LabelX1")
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX1.WordWrap = True
        '
        'SuperTabItem6
        '
        Me.SuperTabItem6.AttachedControl = Me.SuperTabControlPanel5
        Me.SuperTabItem6.GlobalItem = False
        Me.SuperTabItem6.Name = "SuperTabItem6"
        resources.ApplyResources(Me.SuperTabItem6, "SuperTabItem6")
        '
        'SuperTabControlPanel7
        '
        Me.SuperTabControlPanel7.Controls.Add(Me.GroupPanel5)
        resources.ApplyResources(Me.SuperTabControlPanel7, "SuperTabControlPanel7")
        Me.SuperTabControlPanel7.Name = "SuperTabControlPanel7"
        Me.SuperTabControlPanel7.TabItem = Me.SuperTabItem8
        '
        'GroupPanel5
        '
        Me.GroupPanel5.BackColor = System.Drawing.Color.Transparent
        Me.GroupPanel5.CanvasColor = System.Drawing.Color.Transparent
        Me.GroupPanel5.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel5.Controls.Add(Me.TableLayoutPanel6)
        Me.GroupPanel5.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel5, "GroupPanel5")
        Me.GroupPanel5.DrawTitleBox = False
        Me.GroupPanel5.Name = "GroupPanel5"
        '
        '
        '
        Me.GroupPanel5.Style.BackColorGradientAngle = 90
        Me.GroupPanel5.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel5.Style.BorderBottomWidth = 1
        Me.GroupPanel5.Style.BorderColor = System.Drawing.Color.Gray
        Me.GroupPanel5.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel5.Style.BorderLeftWidth = 1
        Me.GroupPanel5.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel5.Style.BorderRightWidth = 1
        Me.GroupPanel5.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel5.Style.BorderTopWidth = 1
        Me.GroupPanel5.Style.CornerDiameter = 4
        Me.GroupPanel5.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel5.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel5.Style.TextColor = System.Drawing.Color.Gray
        Me.GroupPanel5.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel5.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel5.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel5.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel6
        '
        resources.ApplyResources(Me.TableLayoutPanel6, "TableLayoutPanel6")
        Me.TableLayoutPanel6.Controls.Add(Me.tb_Tasowacz, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.LabelX5, 0, 0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'tb_Tasowacz
        '
        Me.tb_Tasowacz.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.tb_Tasowacz.Border.Class = "TextBoxBorder"
        Me.tb_Tasowacz.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.tb_Tasowacz.DisabledBackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.tb_Tasowacz, "tb_Tasowacz")
        Me.tb_Tasowacz.ForeColor = System.Drawing.Color.Black
        Me.tb_Tasowacz.Name = "tb_Tasowacz"
        Me.tb_Tasowacz.PreventEnterBeep = True
        '
        'LabelX5
        '
        '
        '
        '
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX5, "LabelX5")
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX5.WordWrap = True
        '
        'SuperTabItem8
        '
        Me.SuperTabItem8.AttachedControl = Me.SuperTabControlPanel7
        Me.SuperTabItem8.GlobalItem = False
        Me.SuperTabItem8.Name = "SuperTabItem8"
        resources.ApplyResources(Me.SuperTabItem8, "SuperTabItem8")
        '
        'SuperTabControlPanel8
        '
        Me.SuperTabControlPanel8.Controls.Add(Me.GroupPanel7)
        resources.ApplyResources(Me.SuperTabControlPanel8, "SuperTabControlPanel8")
        Me.SuperTabControlPanel8.Name = "SuperTabControlPanel8"
        Me.SuperTabControlPanel8.TabItem = Me.SuperTabItem2
        '
        'GroupPanel7
        '
        Me.GroupPanel7.BackColor = System.Drawing.Color.Transparent
        Me.GroupPanel7.CanvasColor = System.Drawing.Color.Transparent
        Me.GroupPanel7.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel7.Controls.Add(Me.TableLayoutPanel8)
        Me.GroupPanel7.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel7, "GroupPanel7")
        Me.GroupPanel7.DrawTitleBox = False
        Me.GroupPanel7.Name = "GroupPanel7"
        '
        '
        '
        Me.GroupPanel7.Style.BackColorGradientAngle = 90
        Me.GroupPanel7.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel7.Style.BorderBottomWidth = 1
        Me.GroupPanel7.Style.BorderColor = System.Drawing.Color.Gray
        Me.GroupPanel7.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel7.Style.BorderLeftWidth = 1
        Me.GroupPanel7.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel7.Style.BorderRightWidth = 1
        Me.GroupPanel7.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel7.Style.BorderTopWidth = 1
        Me.GroupPanel7.Style.CornerDiameter = 4
        Me.GroupPanel7.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel7.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel7.Style.TextColor = System.Drawing.Color.Gray
        Me.GroupPanel7.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel7.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel7.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel7.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel8
        '
        resources.ApplyResources(Me.TableLayoutPanel8, "TableLayoutPanel8")
        Me.TableLayoutPanel8.Controls.Add(Me.tb_Falcownica, 0, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.LabelX7, 0, 0)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        '
        'tb_Falcownica
        '
        Me.tb_Falcownica.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.tb_Falcownica.Border.Class = "TextBoxBorder"
        Me.tb_Falcownica.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.tb_Falcownica.DisabledBackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.tb_Falcownica, "tb_Falcownica")
        Me.tb_Falcownica.ForeColor = System.Drawing.Color.Black
        Me.tb_Falcownica.Name = "tb_Falcownica"
        Me.tb_Falcownica.PreventEnterBeep = True
        '
        'LabelX7
        '
        '
        '
        '
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX7, "LabelX7")
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX7.WordWrap = True
        '
        'SuperTabItem2
        '
        Me.SuperTabItem2.AttachedControl = Me.SuperTabControlPanel8
        Me.SuperTabItem2.GlobalItem = False
        Me.SuperTabItem2.Name = "SuperTabItem2"
        resources.ApplyResources(Me.SuperTabItem2, "SuperTabItem2")
        '
        'SuperTabControlPanel9
        '
        Me.SuperTabControlPanel9.Controls.Add(Me.GroupPanel8)
        resources.ApplyResources(Me.SuperTabControlPanel9, "SuperTabControlPanel9")
        Me.SuperTabControlPanel9.Name = "SuperTabControlPanel9"
        Me.SuperTabControlPanel9.TabItem = Me.SuperTabItem9
        '
        'GroupPanel8
        '
        Me.GroupPanel8.BackColor = System.Drawing.Color.Transparent
        Me.GroupPanel8.CanvasColor = System.Drawing.Color.Transparent
        Me.GroupPanel8.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel8.Controls.Add(Me.TableLayoutPanel9)
        Me.GroupPanel8.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel8, "GroupPanel8")
        Me.GroupPanel8.DrawTitleBox = False
        Me.GroupPanel8.Name = "GroupPanel8"
        '
        '
        '
        Me.GroupPanel8.Style.BackColorGradientAngle = 90
        Me.GroupPanel8.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel8.Style.BorderBottomWidth = 1
        Me.GroupPanel8.Style.BorderColor = System.Drawing.Color.Gray
        Me.GroupPanel8.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel8.Style.BorderLeftWidth = 1
        Me.GroupPanel8.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel8.Style.BorderRightWidth = 1
        Me.GroupPanel8.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel8.Style.BorderTopWidth = 1
        Me.GroupPanel8.Style.CornerDiameter = 4
        Me.GroupPanel8.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel8.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel8.Style.TextColor = System.Drawing.Color.Gray
        Me.GroupPanel8.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel8.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel8.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel8.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel9
        '
        resources.ApplyResources(Me.TableLayoutPanel9, "TableLayoutPanel9")
        Me.TableLayoutPanel9.Controls.Add(Me.tb_Przekladacz, 0, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.LabelX8, 0, 0)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        '
        'tb_Przekladacz
        '
        Me.tb_Przekladacz.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.tb_Przekladacz.Border.Class = "TextBoxBorder"
        Me.tb_Przekladacz.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.tb_Przekladacz.DisabledBackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.tb_Przekladacz, "tb_Przekladacz")
        Me.tb_Przekladacz.ForeColor = System.Drawing.Color.Black
        Me.tb_Przekladacz.Name = "tb_Przekladacz"
        Me.tb_Przekladacz.PreventEnterBeep = True
        '
        'LabelX8
        '
        '
        '
        '
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX8, "LabelX8")
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX8.WordWrap = True
        '
        'SuperTabItem9
        '
        Me.SuperTabItem9.AttachedControl = Me.SuperTabControlPanel9
        Me.SuperTabItem9.GlobalItem = False
        Me.SuperTabItem9.Name = "SuperTabItem9"
        resources.ApplyResources(Me.SuperTabItem9, "SuperTabItem9")
        '
        'SuperTabControlPanel1
        '
        Me.SuperTabControlPanel1.Controls.Add(Me.GroupPanel6)
        resources.ApplyResources(Me.SuperTabControlPanel1, "SuperTabControlPanel1")
        Me.SuperTabControlPanel1.Name = "SuperTabControlPanel1"
        Me.SuperTabControlPanel1.TabItem = Me.SuperTabItem1
        '
        'GroupPanel6
        '
        Me.GroupPanel6.BackColor = System.Drawing.Color.Transparent
        Me.GroupPanel6.CanvasColor = System.Drawing.Color.Transparent
        Me.GroupPanel6.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel6.Controls.Add(Me.TableLayoutPanel7)
        Me.GroupPanel6.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel6, "GroupPanel6")
        Me.GroupPanel6.DrawTitleBox = False
        Me.GroupPanel6.Name = "GroupPanel6"
        '
        '
        '
        Me.GroupPanel6.Style.BackColorGradientAngle = 90
        Me.GroupPanel6.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel6.Style.BorderBottomWidth = 1
        Me.GroupPanel6.Style.BorderColor = System.Drawing.Color.Gray
        Me.GroupPanel6.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel6.Style.BorderLeftWidth = 1
        Me.GroupPanel6.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel6.Style.BorderRightWidth = 1
        Me.GroupPanel6.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel6.Style.BorderTopWidth = 1
        Me.GroupPanel6.Style.CornerDiameter = 4
        Me.GroupPanel6.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel6.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel6.Style.TextColor = System.Drawing.Color.Gray
        Me.GroupPanel6.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel6.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel6.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel6.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel7
        '
        resources.ApplyResources(Me.TableLayoutPanel7, "TableLayoutPanel7")
        Me.TableLayoutPanel7.Controls.Add(Me.tb_Nakladacz, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.LabelX6, 0, 0)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        '
        'tb_Nakladacz
        '
        Me.tb_Nakladacz.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.tb_Nakladacz.Border.Class = "TextBoxBorder"
        Me.tb_Nakladacz.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.tb_Nakladacz.DisabledBackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.tb_Nakladacz, "tb_Nakladacz")
        Me.tb_Nakladacz.ForeColor = System.Drawing.Color.Black
        Me.tb_Nakladacz.Name = "tb_Nakladacz"
        Me.tb_Nakladacz.PreventEnterBeep = True
        '
        'LabelX6
        '
        '
        '
        '
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX6, "LabelX6")
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX6.WordWrap = True
        '
        'SuperTabItem1
        '
        Me.SuperTabItem1.AttachedControl = Me.SuperTabControlPanel1
        Me.SuperTabItem1.GlobalItem = False
        Me.SuperTabItem1.Name = "SuperTabItem1"
        resources.ApplyResources(Me.SuperTabItem1, "SuperTabItem1")
        '
        'SuperTabControlPanel6
        '
        resources.ApplyResources(Me.SuperTabControlPanel6, "SuperTabControlPanel6")
        Me.SuperTabControlPanel6.Controls.Add(Me.GroupPanel4)
        Me.SuperTabControlPanel6.Name = "SuperTabControlPanel6"
        Me.SuperTabControlPanel6.TabItem = Me.SuperTabItem7
        '
        'GroupPanel4
        '
        resources.ApplyResources(Me.GroupPanel4, "GroupPanel4")
        Me.GroupPanel4.BackColor = System.Drawing.Color.Transparent
        Me.GroupPanel4.CanvasColor = System.Drawing.Color.Transparent
        Me.GroupPanel4.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel4.Controls.Add(Me.TableLayoutPanel4)
        Me.GroupPanel4.DisabledBackColor = System.Drawing.Color.Empty
        Me.GroupPanel4.DrawTitleBox = False
        Me.GroupPanel4.Name = "GroupPanel4"
        '
        '
        '
        Me.GroupPanel4.Style.BackColorGradientAngle = 90
        Me.GroupPanel4.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel4.Style.BorderBottomWidth = 1
        Me.GroupPanel4.Style.BorderColor = System.Drawing.Color.Gray
        Me.GroupPanel4.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel4.Style.BorderLeftWidth = 1
        Me.GroupPanel4.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel4.Style.BorderRightWidth = 1
        Me.GroupPanel4.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel4.Style.BorderTopWidth = 1
        Me.GroupPanel4.Style.CornerDiameter = 4
        Me.GroupPanel4.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel4.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel4.Style.TextColor = System.Drawing.Color.Gray
        Me.GroupPanel4.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel4.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel4.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel4.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.tb_Wydzielacz_Nieparzyste, 0, 15)
        Me.TableLayoutPanel4.Controls.Add(Me.LabelX4, 0, 11)
        Me.TableLayoutPanel4.Controls.Add(Me.LabelX26, 0, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.LabelX27, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.LabelX28, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.LabelX29, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.tb_Wydzielacz_Wydzielone, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.tb_Wydzielacz_PoWydzieleniu, 0, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.LabelX30, 0, 6)
        Me.TableLayoutPanel4.Controls.Add(Me.LabelX31, 0, 7)
        Me.TableLayoutPanel4.Controls.Add(Me.tb_Wydzielacz_Okladka, 0, 8)
        Me.TableLayoutPanel4.Controls.Add(Me.LabelX32, 0, 9)
        Me.TableLayoutPanel4.Controls.Add(Me.tb_Wydzielacz_Wklad, 0, 10)
        Me.TableLayoutPanel4.Controls.Add(Me.LabelX33, 0, 12)
        Me.TableLayoutPanel4.Controls.Add(Me.tb_Wydzielacz_Parzyste, 0, 13)
        Me.TableLayoutPanel4.Controls.Add(Me.LabelX34, 0, 14)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'tb_Wydzielacz_Nieparzyste
        '
        Me.tb_Wydzielacz_Nieparzyste.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.tb_Wydzielacz_Nieparzyste.Border.Class = "TextBoxBorder"
        Me.tb_Wydzielacz_Nieparzyste.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.tb_Wydzielacz_Nieparzyste.DisabledBackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.tb_Wydzielacz_Nieparzyste, "tb_Wydzielacz_Nieparzyste")
        Me.tb_Wydzielacz_Nieparzyste.ForeColor = System.Drawing.Color.Black
        Me.tb_Wydzielacz_Nieparzyste.Name = "tb_Wydzielacz_Nieparzyste"
        Me.tb_Wydzielacz_Nieparzyste.PreventEnterBeep = True
        '
        'LabelX4
        '
        '
        '
        '
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX4, "LabelX4")
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX4.WordWrap = True
        '
        'LabelX26
        '
        '
        '
        '
        Me.LabelX26.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX26, "LabelX26")
        Me.LabelX26.Name = "LabelX26"
        Me.LabelX26.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX26.WordWrap = True
        '
        'LabelX27
        '
        '
        '
        '
        Me.LabelX27.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX27, "LabelX27")
        Me.LabelX27.Name = "LabelX27"
        Me.LabelX27.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX27.WordWrap = True
        '
        'LabelX28
        '
        '
        '
        '
        Me.LabelX28.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX28, "LabelX28")
        Me.LabelX28.Name = "LabelX28"
        Me.LabelX28.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX28.WordWrap = True
        '
        'LabelX29
        '
        '
        '
        '
        Me.LabelX29.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX29, "LabelX29")
        Me.LabelX29.Name = "LabelX29"
        Me.LabelX29.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX29.WordWrap = True
        '
        'tb_Wydzielacz_Wydzielone
        '
        Me.tb_Wydzielacz_Wydzielone.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.tb_Wydzielacz_Wydzielone.Border.Class = "TextBoxBorder"
        Me.tb_Wydzielacz_Wydzielone.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.tb_Wydzielacz_Wydzielone.DisabledBackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.tb_Wydzielacz_Wydzielone, "tb_Wydzielacz_Wydzielone")
        Me.tb_Wydzielacz_Wydzielone.ForeColor = System.Drawing.Color.Black
        Me.tb_Wydzielacz_Wydzielone.Name = "tb_Wydzielacz_Wydzielone"
        Me.tb_Wydzielacz_Wydzielone.PreventEnterBeep = True
        '
        'tb_Wydzielacz_PoWydzieleniu
        '
        Me.tb_Wydzielacz_PoWydzieleniu.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.tb_Wydzielacz_PoWydzieleniu.Border.Class = "TextBoxBorder"
        Me.tb_Wydzielacz_PoWydzieleniu.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.tb_Wydzielacz_PoWydzieleniu.DisabledBackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.tb_Wydzielacz_PoWydzieleniu, "tb_Wydzielacz_PoWydzieleniu")
        Me.tb_Wydzielacz_PoWydzieleniu.ForeColor = System.Drawing.Color.Black
        Me.tb_Wydzielacz_PoWydzieleniu.Name = "tb_Wydzielacz_PoWydzieleniu"
        Me.tb_Wydzielacz_PoWydzieleniu.PreventEnterBeep = True
        '
        'LabelX30
        '
        '
        '
        '
        Me.LabelX30.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX30, "LabelX30")
        Me.LabelX30.Name = "LabelX30"
        Me.LabelX30.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX30.WordWrap = True
        '
        'LabelX31
        '
        '
        '
        '
        Me.LabelX31.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX31, "LabelX31")
        Me.LabelX31.Name = "LabelX31"
        Me.LabelX31.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX31.WordWrap = True
        '
        'tb_Wydzielacz_Okladka
        '
        Me.tb_Wydzielacz_Okladka.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.tb_Wydzielacz_Okladka.Border.Class = "TextBoxBorder"
        Me.tb_Wydzielacz_Okladka.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.tb_Wydzielacz_Okladka.DisabledBackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.tb_Wydzielacz_Okladka, "tb_Wydzielacz_Okladka")
        Me.tb_Wydzielacz_Okladka.ForeColor = System.Drawing.Color.Black
        Me.tb_Wydzielacz_Okladka.Name = "tb_Wydzielacz_Okladka"
        Me.tb_Wydzielacz_Okladka.PreventEnterBeep = True
        '
        'LabelX32
        '
        '
        '
        '
        Me.LabelX32.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX32, "LabelX32")
        Me.LabelX32.Name = "LabelX32"
        Me.LabelX32.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX32.WordWrap = True
        '
        'tb_Wydzielacz_Wklad
        '
        Me.tb_Wydzielacz_Wklad.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.tb_Wydzielacz_Wklad.Border.Class = "TextBoxBorder"
        Me.tb_Wydzielacz_Wklad.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.tb_Wydzielacz_Wklad.DisabledBackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.tb_Wydzielacz_Wklad, "tb_Wydzielacz_Wklad")
        Me.tb_Wydzielacz_Wklad.ForeColor = System.Drawing.Color.Black
        Me.tb_Wydzielacz_Wklad.Name = "tb_Wydzielacz_Wklad"
        Me.tb_Wydzielacz_Wklad.PreventEnterBeep = True
        '
        'LabelX33
        '
        '
        '
        '
        Me.LabelX33.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX33, "LabelX33")
        Me.LabelX33.Name = "LabelX33"
        Me.LabelX33.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX33.WordWrap = True
        '
        'tb_Wydzielacz_Parzyste
        '
        Me.tb_Wydzielacz_Parzyste.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.tb_Wydzielacz_Parzyste.Border.Class = "TextBoxBorder"
        Me.tb_Wydzielacz_Parzyste.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.tb_Wydzielacz_Parzyste.DisabledBackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.tb_Wydzielacz_Parzyste, "tb_Wydzielacz_Parzyste")
        Me.tb_Wydzielacz_Parzyste.ForeColor = System.Drawing.Color.Black
        Me.tb_Wydzielacz_Parzyste.Name = "tb_Wydzielacz_Parzyste"
        Me.tb_Wydzielacz_Parzyste.PreventEnterBeep = True
        '
        'LabelX34
        '
        '
        '
        '
        Me.LabelX34.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX34, "LabelX34")
        Me.LabelX34.Name = "LabelX34"
        Me.LabelX34.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX34.WordWrap = True
        '
        'SuperTabItem7
        '
        Me.SuperTabItem7.AttachedControl = Me.SuperTabControlPanel6
        Me.SuperTabItem7.GlobalItem = False
        Me.SuperTabItem7.Name = "SuperTabItem7"
        resources.ApplyResources(Me.SuperTabItem7, "SuperTabItem7")
        '
        'SuperTabControlPanel3
        '
        Me.SuperTabControlPanel3.Controls.Add(Me.GroupPanel16)
        resources.ApplyResources(Me.SuperTabControlPanel3, "SuperTabControlPanel3")
        Me.SuperTabControlPanel3.Name = "SuperTabControlPanel3"
        Me.SuperTabControlPanel3.TabItem = Me.SuperTabItem4
        '
        'GroupPanel16
        '
        Me.GroupPanel16.BackColor = System.Drawing.Color.Transparent
        Me.GroupPanel16.CanvasColor = System.Drawing.Color.Transparent
        Me.GroupPanel16.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel16.Controls.Add(Me.TableLayoutPanel17)
        Me.GroupPanel16.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel16, "GroupPanel16")
        Me.GroupPanel16.DrawTitleBox = False
        Me.GroupPanel16.Name = "GroupPanel16"
        '
        '
        '
        Me.GroupPanel16.Style.BackColorGradientAngle = 90
        Me.GroupPanel16.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel16.Style.BorderBottomWidth = 1
        Me.GroupPanel16.Style.BorderColor = System.Drawing.Color.Gray
        Me.GroupPanel16.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel16.Style.BorderLeftWidth = 1
        Me.GroupPanel16.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel16.Style.BorderRightWidth = 1
        Me.GroupPanel16.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel16.Style.BorderTopWidth = 1
        Me.GroupPanel16.Style.CornerDiameter = 4
        Me.GroupPanel16.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel16.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel16.Style.TextColor = System.Drawing.Color.Gray
        Me.GroupPanel16.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel16.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel16.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel16.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel17
        '
        resources.ApplyResources(Me.TableLayoutPanel17, "TableLayoutPanel17")
        Me.TableLayoutPanel17.Controls.Add(Me.tb_Skalowacz, 0, 1)
        Me.TableLayoutPanel17.Controls.Add(Me.LabelX25, 0, 0)
        Me.TableLayoutPanel17.Name = "TableLayoutPanel17"
        '
        'tb_Skalowacz
        '
        Me.tb_Skalowacz.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.tb_Skalowacz.Border.Class = "TextBoxBorder"
        Me.tb_Skalowacz.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.tb_Skalowacz.DisabledBackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.tb_Skalowacz, "tb_Skalowacz")
        Me.tb_Skalowacz.ForeColor = System.Drawing.Color.Black
        Me.tb_Skalowacz.Name = "tb_Skalowacz"
        Me.tb_Skalowacz.PreventEnterBeep = True
        '
        'LabelX25
        '
        '
        '
        '
        Me.LabelX25.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX25, "LabelX25")
        Me.LabelX25.Name = "LabelX25"
        Me.LabelX25.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX25.WordWrap = True
        '
        'SuperTabItem4
        '
        Me.SuperTabItem4.AttachedControl = Me.SuperTabControlPanel3
        Me.SuperTabItem4.GlobalItem = False
        Me.SuperTabItem4.Name = "SuperTabItem4"
        resources.ApplyResources(Me.SuperTabItem4, "SuperTabItem4")
        '
        'SuperTabControlPanel15
        '
        Me.SuperTabControlPanel15.Controls.Add(Me.GroupPanel14)
        resources.ApplyResources(Me.SuperTabControlPanel15, "SuperTabControlPanel15")
        Me.SuperTabControlPanel15.Name = "SuperTabControlPanel15"
        Me.SuperTabControlPanel15.TabItem = Me.SuperTabItem14
        '
        'GroupPanel14
        '
        Me.GroupPanel14.BackColor = System.Drawing.Color.Transparent
        Me.GroupPanel14.CanvasColor = System.Drawing.Color.Transparent
        Me.GroupPanel14.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel14.Controls.Add(Me.TableLayoutPanel15)
        Me.GroupPanel14.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel14, "GroupPanel14")
        Me.GroupPanel14.DrawTitleBox = False
        Me.GroupPanel14.Name = "GroupPanel14"
        '
        '
        '
        Me.GroupPanel14.Style.BackColorGradientAngle = 90
        Me.GroupPanel14.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel14.Style.BorderBottomWidth = 1
        Me.GroupPanel14.Style.BorderColor = System.Drawing.Color.Gray
        Me.GroupPanel14.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel14.Style.BorderLeftWidth = 1
        Me.GroupPanel14.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel14.Style.BorderRightWidth = 1
        Me.GroupPanel14.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel14.Style.BorderTopWidth = 1
        Me.GroupPanel14.Style.CornerDiameter = 4
        Me.GroupPanel14.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel14.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel14.Style.TextColor = System.Drawing.Color.Gray
        Me.GroupPanel14.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel14.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel14.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel14.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel15
        '
        resources.ApplyResources(Me.TableLayoutPanel15, "TableLayoutPanel15")
        Me.TableLayoutPanel15.Controls.Add(Me.LabelX14, 0, 0)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        '
        'LabelX14
        '
        '
        '
        '
        Me.LabelX14.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX14, "LabelX14")
        Me.LabelX14.Name = "LabelX14"
        Me.LabelX14.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX14.WordWrap = True
        '
        'SuperTabItem14
        '
        Me.SuperTabItem14.AttachedControl = Me.SuperTabControlPanel15
        Me.SuperTabItem14.GlobalItem = False
        Me.SuperTabItem14.Name = "SuperTabItem14"
        resources.ApplyResources(Me.SuperTabItem14, "SuperTabItem14")
        '
        'SuperTabControlPanel11
        '
        Me.SuperTabControlPanel11.Controls.Add(Me.GroupPanel11)
        resources.ApplyResources(Me.SuperTabControlPanel11, "SuperTabControlPanel11")
        Me.SuperTabControlPanel11.Name = "SuperTabControlPanel11"
        Me.SuperTabControlPanel11.TabItem = Me.Wypełniacz
        '
        'GroupPanel11
        '
        Me.GroupPanel11.BackColor = System.Drawing.Color.Transparent
        Me.GroupPanel11.CanvasColor = System.Drawing.Color.Transparent
        Me.GroupPanel11.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel11.Controls.Add(Me.TableLayoutPanel12)
        Me.GroupPanel11.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel11, "GroupPanel11")
        Me.GroupPanel11.DrawTitleBox = False
        Me.GroupPanel11.Name = "GroupPanel11"
        '
        '
        '
        Me.GroupPanel11.Style.BackColorGradientAngle = 90
        Me.GroupPanel11.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel11.Style.BorderBottomWidth = 1
        Me.GroupPanel11.Style.BorderColor = System.Drawing.Color.Gray
        Me.GroupPanel11.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel11.Style.BorderLeftWidth = 1
        Me.GroupPanel11.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel11.Style.BorderRightWidth = 1
        Me.GroupPanel11.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel11.Style.BorderTopWidth = 1
        Me.GroupPanel11.Style.CornerDiameter = 4
        Me.GroupPanel11.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel11.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel11.Style.TextColor = System.Drawing.Color.Gray
        Me.GroupPanel11.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel11.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel11.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel11.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel12
        '
        resources.ApplyResources(Me.TableLayoutPanel12, "TableLayoutPanel12")
        Me.TableLayoutPanel12.Controls.Add(Me.tb_Wypelniacz, 0, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.LabelX11, 0, 0)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        '
        'tb_Wypelniacz
        '
        Me.tb_Wypelniacz.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.tb_Wypelniacz.Border.Class = "TextBoxBorder"
        Me.tb_Wypelniacz.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.tb_Wypelniacz.DisabledBackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.tb_Wypelniacz, "tb_Wypelniacz")
        Me.tb_Wypelniacz.ForeColor = System.Drawing.Color.Black
        Me.tb_Wypelniacz.Name = "tb_Wypelniacz"
        Me.tb_Wypelniacz.PreventEnterBeep = True
        '
        'LabelX11
        '
        '
        '
        '
        Me.LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX11, "LabelX11")
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX11.WordWrap = True
        '
        'Wypełniacz
        '
        Me.Wypełniacz.AttachedControl = Me.SuperTabControlPanel11
        Me.Wypełniacz.GlobalItem = False
        Me.Wypełniacz.Name = "Wypełniacz"
        resources.ApplyResources(Me.Wypełniacz, "Wypełniacz")
        '
        'SuperTabControlPanel10
        '
        Me.SuperTabControlPanel10.Controls.Add(Me.GroupPanel9)
        resources.ApplyResources(Me.SuperTabControlPanel10, "SuperTabControlPanel10")
        Me.SuperTabControlPanel10.Name = "SuperTabControlPanel10"
        Me.SuperTabControlPanel10.TabItem = Me.SuperTabItem10
        '
        'GroupPanel9
        '
        Me.GroupPanel9.BackColor = System.Drawing.Color.Transparent
        Me.GroupPanel9.CanvasColor = System.Drawing.Color.Transparent
        Me.GroupPanel9.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel9.Controls.Add(Me.TableLayoutPanel10)
        Me.GroupPanel9.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel9, "GroupPanel9")
        Me.GroupPanel9.DrawTitleBox = False
        Me.GroupPanel9.Name = "GroupPanel9"
        '
        '
        '
        Me.GroupPanel9.Style.BackColorGradientAngle = 90
        Me.GroupPanel9.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel9.Style.BorderBottomWidth = 1
        Me.GroupPanel9.Style.BorderColor = System.Drawing.Color.Gray
        Me.GroupPanel9.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel9.Style.BorderLeftWidth = 1
        Me.GroupPanel9.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel9.Style.BorderRightWidth = 1
        Me.GroupPanel9.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel9.Style.BorderTopWidth = 1
        Me.GroupPanel9.Style.CornerDiameter = 4
        Me.GroupPanel9.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel9.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel9.Style.TextColor = System.Drawing.Color.Gray
        Me.GroupPanel9.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel9.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel9.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel9.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel10
        '
        resources.ApplyResources(Me.TableLayoutPanel10, "TableLayoutPanel10")
        Me.TableLayoutPanel10.Controls.Add(Me.tb_Scalony, 0, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.LabelX9, 0, 0)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        '
        'tb_Scalony
        '
        Me.tb_Scalony.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.tb_Scalony.Border.Class = "TextBoxBorder"
        Me.tb_Scalony.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.tb_Scalony.DisabledBackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.tb_Scalony, "tb_Scalony")
        Me.tb_Scalony.ForeColor = System.Drawing.Color.Black
        Me.tb_Scalony.Name = "tb_Scalony"
        Me.tb_Scalony.PreventEnterBeep = True
        '
        'LabelX9
        '
        '
        '
        '
        Me.LabelX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX9, "LabelX9")
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX9.WordWrap = True
        '
        'SuperTabItem10
        '
        Me.SuperTabItem10.AttachedControl = Me.SuperTabControlPanel10
        Me.SuperTabItem10.GlobalItem = False
        Me.SuperTabItem10.Name = "SuperTabItem10"
        resources.ApplyResources(Me.SuperTabItem10, "SuperTabItem10")
        '
        'SuperTabControlPanel13
        '
        Me.SuperTabControlPanel13.Controls.Add(Me.GroupPanel10)
        resources.ApplyResources(Me.SuperTabControlPanel13, "SuperTabControlPanel13")
        Me.SuperTabControlPanel13.Name = "SuperTabControlPanel13"
        Me.SuperTabControlPanel13.TabItem = Me.SuperTabItem13
        '
        'GroupPanel10
        '
        Me.GroupPanel10.BackColor = System.Drawing.Color.Transparent
        Me.GroupPanel10.CanvasColor = System.Drawing.Color.Transparent
        Me.GroupPanel10.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel10.Controls.Add(Me.TableLayoutPanel11)
        Me.GroupPanel10.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel10, "GroupPanel10")
        Me.GroupPanel10.DrawTitleBox = False
        Me.GroupPanel10.Name = "GroupPanel10"
        '
        '
        '
        Me.GroupPanel10.Style.BackColorGradientAngle = 90
        Me.GroupPanel10.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel10.Style.BorderBottomWidth = 1
        Me.GroupPanel10.Style.BorderColor = System.Drawing.Color.Gray
        Me.GroupPanel10.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel10.Style.BorderLeftWidth = 1
        Me.GroupPanel10.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel10.Style.BorderRightWidth = 1
        Me.GroupPanel10.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel10.Style.BorderTopWidth = 1
        Me.GroupPanel10.Style.CornerDiameter = 4
        Me.GroupPanel10.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel10.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel10.Style.TextColor = System.Drawing.Color.Gray
        Me.GroupPanel10.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel10.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel10.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel10.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel11
        '
        resources.ApplyResources(Me.TableLayoutPanel11, "TableLayoutPanel11")
        Me.TableLayoutPanel11.Controls.Add(Me.LabelX10, 0, 0)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        '
        'LabelX10
        '
        '
        '
        '
        Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX10, "LabelX10")
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX10.WordWrap = True
        '
        'SuperTabItem13
        '
        Me.SuperTabItem13.AttachedControl = Me.SuperTabControlPanel13
        Me.SuperTabItem13.GlobalItem = False
        Me.SuperTabItem13.Name = "SuperTabItem13"
        resources.ApplyResources(Me.SuperTabItem13, "SuperTabItem13")
        '
        'Dodatkowe_Opcje
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CaptionFont = New System.Drawing.Font("Segoe UI", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.STC)
        Me.Controls.Add(Me.tlp2)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dodatkowe_Opcje"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.tlp2.ResumeLayout(False)
        CType(Me.STC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.STC.ResumeLayout(False)
        Me.STC.PerformLayout()
        Me.SuperTabControlPanel12.ResumeLayout(False)
        Me.GroupPanel13.ResumeLayout(False)
        Me.TableLayoutPanel14.ResumeLayout(False)
        Me.TableLayoutPanel14.PerformLayout()
        Me.SuperTabControlPanel2.ResumeLayout(False)
        Me.GroupPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.SuperTabControlPanel17.ResumeLayout(False)
        Me.GroupPanel17.ResumeLayout(False)
        Me.TableLayoutPanel16.ResumeLayout(False)
        Me.TableLayoutPanel16.PerformLayout()
        Me.SuperTabControlPanel16.ResumeLayout(False)
        Me.GroupPanel15.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.SuperTabControlPanel14.ResumeLayout(False)
        Me.GroupPanel12.ResumeLayout(False)
        Me.TableLayoutPanel13.ResumeLayout(False)
        Me.TableLayoutPanel13.PerformLayout()
        Me.SuperTabControlPanel4.ResumeLayout(False)
        Me.GroupPanel3.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.SuperTabControlPanel5.ResumeLayout(False)
        Me.GroupPanel2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.SuperTabControlPanel7.ResumeLayout(False)
        Me.GroupPanel5.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.SuperTabControlPanel8.ResumeLayout(False)
        Me.GroupPanel7.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        Me.SuperTabControlPanel9.ResumeLayout(False)
        Me.GroupPanel8.ResumeLayout(False)
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        Me.SuperTabControlPanel1.ResumeLayout(False)
        Me.GroupPanel6.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        Me.SuperTabControlPanel6.ResumeLayout(False)
        Me.GroupPanel4.ResumeLayout(False)
        Me.GroupPanel4.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.SuperTabControlPanel3.ResumeLayout(False)
        Me.GroupPanel16.ResumeLayout(False)
        Me.TableLayoutPanel17.ResumeLayout(False)
        Me.TableLayoutPanel17.PerformLayout()
        Me.SuperTabControlPanel15.ResumeLayout(False)
        Me.GroupPanel14.ResumeLayout(False)
        Me.TableLayoutPanel15.ResumeLayout(False)
        Me.TableLayoutPanel15.PerformLayout()
        Me.SuperTabControlPanel11.ResumeLayout(False)
        Me.GroupPanel11.ResumeLayout(False)
        Me.TableLayoutPanel12.ResumeLayout(False)
        Me.TableLayoutPanel12.PerformLayout()
        Me.SuperTabControlPanel10.ResumeLayout(False)
        Me.GroupPanel9.ResumeLayout(False)
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        Me.SuperTabControlPanel13.ResumeLayout(False)
        Me.GroupPanel10.ResumeLayout(False)
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel11.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
