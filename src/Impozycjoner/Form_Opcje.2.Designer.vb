Namespace Impozycjoner
Partial Public Class Form_Opcje
    Inherits DevComponents.DotNetBar.Office2007Form
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Opcje))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btn_OK = New DevComponents.DotNetBar.ButtonX()
        Me.GroupPanel2 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.L8 = New DevComponents.DotNetBar.LabelX()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.DiscLabel = New DevComponents.DotNetBar.LabelX()
        Me.NUD_Odstep12 = New System.Windows.Forms.NumericUpDown()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.LX7 = New DevComponents.DotNetBar.LabelX()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.LX5 = New DevComponents.DotNetBar.LabelX()
        Me.LX6 = New DevComponents.DotNetBar.LabelX()
        Me.LX3 = New DevComponents.DotNetBar.LabelX()
        Me.LX4 = New DevComponents.DotNetBar.LabelX()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.LX1 = New DevComponents.DotNetBar.LabelX()
        Me.LX2 = New DevComponents.DotNetBar.LabelX()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.Panel_A = New System.Windows.Forms.Panel()
        Me.LabelA = New DevComponents.DotNetBar.LabelX()
        Me.LabelCA = New DevComponents.DotNetBar.LabelX()
        Me.ShapeContainer3 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape15 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape11 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape3 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape26 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape32 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape27 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.RectangleShape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape5 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RSA = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.Panel_B = New System.Windows.Forms.Panel()
        Me.LabelB = New DevComponents.DotNetBar.LabelX()
        Me.LabelCB = New DevComponents.DotNetBar.LabelX()
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape10 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape28 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape4 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape5 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape6 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape7 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape8 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape9 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.RectangleShape2 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape3 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RSB = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.SB_ChwytNew = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.GP_RoznicaRozmiarow = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel16 = New System.Windows.Forms.TableLayoutPanel()
        Me.SizeDifferenceLabel = New DevComponents.DotNetBar.LabelX()
        Me.NUD_RoznicaRozmiarow = New System.Windows.Forms.NumericUpDown()
        Me.ZC_Parametry = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel13 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.DiscSizeLabel = New DevComponents.DotNetBar.LabelX()
        Me.ZnacznikiCieciaGrubosc = New System.Windows.Forms.NumericUpDown()
        Me.PaperSizeLabel = New DevComponents.DotNetBar.LabelX()
        Me.ZnacznikiCieciaOdleglosc = New System.Windows.Forms.NumericUpDown()
        Me.Button_KolorZnacznikaCiecia = New DevComponents.DotNetBar.ButtonX()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape25 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape12 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape24 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape18 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape23 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape16 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape22 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape21 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape13 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.RectangleShape4 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape6 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.LabelX20 = New DevComponents.DotNetBar.LabelX()
        Me.KeywordsLabel = New DevComponents.DotNetBar.LabelX()
        Me.TextBoxX_Keywords = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TopicLabel = New DevComponents.DotNetBar.LabelX()
        Me.TextBoxX_Temat = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.AuthorLabel = New DevComponents.DotNetBar.LabelX()
        Me.TextBoxX_Autor = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TitleLabel = New DevComponents.DotNetBar.LabelX()
        Me.TextBoxX_Tytul = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.DGWX_RozmiaryPlyt = New DevComponents.DotNetBar.Controls.DataGridViewX()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewCheckBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ButtonX_PrzywrocPapiery = New DevComponents.DotNetBar.ButtonX()
        Me.DGWX_RozmiaryPapierow = New DevComponents.DotNetBar.Controls.DataGridViewX()
        Me.Nazwa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Szerokosc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Wysokosc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Offsetowy = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Cyfrowy = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.SuperTabControl1 = New DevComponents.DotNetBar.TabControl()
        Me.TabControlPanel1 = New DevComponents.DotNetBar.TabControlPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.SB_Ukryj = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.OverrideLabel = New DevComponents.DotNetBar.LabelX()
        Me.SB_zmiana_rozmiaru = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.SB_Nadpisuj = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.L2 = New DevComponents.DotNetBar.LabelX()
        Me.SB_fraza = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.SaveSettingsLabel = New DevComponents.DotNetBar.LabelX()
        Me.PhraseLabel = New DevComponents.DotNetBar.LabelX()
        Me.SB_ZapisujUstawienia = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.SB_DodakowyObrot = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.L4 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX()
        Me.TabItem1 = New DevComponents.DotNetBar.TabItem(Me._components)
        Me.TabControlPanel2 = New DevComponents.DotNetBar.TabControlPanel()
        Me.GroupPanel5 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.ButtonOK2 = New DevComponents.DotNetBar.ButtonX()
        Me.TabItem2 = New DevComponents.DotNetBar.TabItem(Me._components)
        Me.TabControlPanel6 = New DevComponents.DotNetBar.TabControlPanel()
        Me.TableLayoutPanel20 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonX_DodajPapier = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_EdytujPapiery = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_UsunPapiery = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.TabItem6 = New DevComponents.DotNetBar.TabItem(Me._components)
        Me.TabControlPanel3 = New DevComponents.DotNetBar.TabControlPanel()
        Me.SB_KreatorRoznicaRozmiarow = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.SB_KreatorDodajZnacznikiCiecia = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.TabItem3 = New DevComponents.DotNetBar.TabItem(Me._components)
        Me.TabControlPanel4 = New DevComponents.DotNetBar.TabControlPanel()
        Me.TableLayoutPanel25 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupPanel6 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel27 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel26 = New System.Windows.Forms.TableLayoutPanel()
        Me.ChB_PdfVersion_13 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ChB_PdfVersion_14 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ChB_PdfVersion_15 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ChB_PdfVersion_16 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.LabelX15 = New DevComponents.DotNetBar.LabelX()
        Me.GroupPanel7 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel17 = New System.Windows.Forms.TableLayoutPanel()
        Me.TabItem4 = New DevComponents.DotNetBar.TabItem(Me._components)
        Me.TabControlPanel7 = New DevComponents.DotNetBar.TabControlPanel()
        Me.GroupPanel3 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel24 = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.SwitchButton_UsuwajPdfy = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.GroupPanel4 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel23 = New System.Windows.Forms.TableLayoutPanel()
        Me.SB_ObliczAutomatycznie = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.GP_Rozdzielczosc = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel18 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel22 = New System.Windows.Forms.TableLayoutPanel()
        Me.SB_RozdzielczoscWPliku = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.II_Rozdzielczosc = New DevComponents.Editors.IntegerInput()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.TabItem7 = New DevComponents.DotNetBar.TabItem(Me._components)
        Me.TabControlPanel5 = New DevComponents.DotNetBar.TabControlPanel()
        Me.TableLayoutPanel19 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel21 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonX_DodajPlyte = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_PrzywrocPlyty = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_EdytujPlyty = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_UsunPlyty = New DevComponents.DotNetBar.ButtonX()
        Me.TabItem5 = New DevComponents.DotNetBar.TabItem(Me._components)
        Me.tlp2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.SB_Aktualizacje = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.SuperTooltip1 = New DevComponents.DotNetBar.SuperTooltip()
        Me.GroupPanel2.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        CType(Me.NUD_Odstep12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.GroupPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.Panel_A.SuspendLayout()
        Me.Panel_B.SuspendLayout()
        Me.GP_RoznicaRozmiarow.SuspendLayout()
        Me.TableLayoutPanel16.SuspendLayout()
        CType(Me.NUD_RoznicaRozmiarow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ZC_Parametry.SuspendLayout()
        Me.TableLayoutPanel14.SuspendLayout()
        Me.TableLayoutPanel13.SuspendLayout()
        Me.TableLayoutPanel12.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        CType(Me.ZnacznikiCieciaGrubosc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZnacznikiCieciaOdleglosc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.DGWX_RozmiaryPlyt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGWX_RozmiaryPapierow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SuperTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuperTabControl1.SuspendLayout()
        Me.TabControlPanel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabControlPanel2.SuspendLayout()
        Me.GroupPanel5.SuspendLayout()
        Me.TabControlPanel6.SuspendLayout()
        Me.TableLayoutPanel20.SuspendLayout()
        Me.TableLayoutPanel15.SuspendLayout()
        Me.TabControlPanel3.SuspendLayout()
        Me.TabControlPanel4.SuspendLayout()
        Me.TableLayoutPanel25.SuspendLayout()
        Me.GroupPanel6.SuspendLayout()
        Me.TableLayoutPanel27.SuspendLayout()
        Me.TableLayoutPanel26.SuspendLayout()
        Me.GroupPanel7.SuspendLayout()
        Me.TableLayoutPanel17.SuspendLayout()
        Me.TabControlPanel7.SuspendLayout()
        Me.GroupPanel3.SuspendLayout()
        Me.TableLayoutPanel24.SuspendLayout()
        Me.GroupPanel4.SuspendLayout()
        Me.TableLayoutPanel23.SuspendLayout()
        Me.GP_Rozdzielczosc.SuspendLayout()
        Me.TableLayoutPanel18.SuspendLayout()
        Me.TableLayoutPanel22.SuspendLayout()
        CType(Me.II_Rozdzielczosc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlPanel5.SuspendLayout()
        Me.TableLayoutPanel19.SuspendLayout()
        Me.TableLayoutPanel21.SuspendLayout()
        Me.tlp2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_OK
        '
        Me.btn_OK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_OK.AntiAlias = True
        Me.btn_OK.BackColor = System.Drawing.Color.Transparent
        Me.btn_OK.Checked = True
        Me.btn_OK.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btn_OK, "btn_OK")
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.btn_OK.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_OK.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_OK.SubItemsExpandWidth = 24
        '
        'GroupPanel2
        '
        Me.GroupPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel2.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel2.Controls.Add(Me.TableLayoutPanel4)
        Me.GroupPanel2.DisabledBackColor = System.Drawing.Color.Empty
        Me.GroupPanel2.DrawTitleBox = False
        resources.ApplyResources(Me.GroupPanel2, "GroupPanel2")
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
        Me.GroupPanel2.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.L8, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel3, 0, 2)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'L8
        '
        resources.ApplyResources(Me.L8, "L8")
        '
        '
        '
        Me.L8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.L8.Name = "L8"
        Me.L8.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.L8.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.L8.WordWrap = True
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel10, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel9, 0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'TableLayoutPanel10
        '
        resources.ApplyResources(Me.TableLayoutPanel10, "TableLayoutPanel10")
        Me.TableLayoutPanel10.Controls.Add(Me.DiscLabel, 1, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.NUD_Odstep12, 0, 0)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        '
        'DiscLabel
        '
        resources.ApplyResources(Me.DiscLabel, "L9")
        '
        '
        '
        Me.DiscLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DiscLabel.Name = "L9"
        Me.DiscLabel.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.DiscLabel.WordWrap = True
        '
        'NUD_Odstep12
        '
        Me.NUD_Odstep12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.NUD_Odstep12, "NUD_Odstep12")
        Me.NUD_Odstep12.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.NUD_Odstep12.Name = "NUD_Odstep12"
        Me.NUD_Odstep12.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'TableLayoutPanel9
        '
        resources.ApplyResources(Me.TableLayoutPanel9, "TableLayoutPanel9")
        Me.TableLayoutPanel9.Controls.Add(Me.TableLayoutPanel8, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.TableLayoutPanel7, 2, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.TableLayoutPanel6, 0, 0)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        '
        'TableLayoutPanel8
        '
        resources.ApplyResources(Me.TableLayoutPanel8, "TableLayoutPanel8")
        Me.TableLayoutPanel8.Controls.Add(Me.LX7, 0, 0)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        '
        'LX7
        '
        Me.LX7.BackColor = System.Drawing.Color.Red
        '
        '
        '
        Me.LX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LX7, "LX7")
        Me.LX7.ForeColor = System.Drawing.Color.Black
        Me.LX7.Name = "LX7"
        Me.LX7.SingleLineColor = System.Drawing.Color.DimGray
        Me.LX7.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LX7.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'TableLayoutPanel7
        '
        resources.ApplyResources(Me.TableLayoutPanel7, "TableLayoutPanel7")
        Me.TableLayoutPanel7.Controls.Add(Me.LX5, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.LX6, 1, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.LX3, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.LX4, 0, 1)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        '
        'LX5
        '
        Me.LX5.BackColor = System.Drawing.Color.Gold
        '
        '
        '
        Me.LX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LX5, "LX5")
        Me.LX5.ForeColor = System.Drawing.Color.Black
        Me.LX5.Name = "LX5"
        Me.LX5.SingleLineColor = System.Drawing.Color.DimGray
        Me.LX5.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LX5.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LX6
        '
        Me.LX6.BackColor = System.Drawing.Color.Goldenrod
        '
        '
        '
        Me.LX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LX6, "LX6")
        Me.LX6.ForeColor = System.Drawing.Color.Black
        Me.LX6.Name = "LX6"
        Me.LX6.SingleLineColor = System.Drawing.Color.DimGray
        Me.LX6.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LX6.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LX3
        '
        Me.LX3.BackColor = System.Drawing.Color.YellowGreen
        '
        '
        '
        Me.LX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LX3, "LX3")
        Me.LX3.ForeColor = System.Drawing.Color.Black
        Me.LX3.Name = "LX3"
        Me.LX3.SingleLineColor = System.Drawing.Color.DimGray
        Me.LX3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LX3.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LX4
        '
        Me.LX4.BackColor = System.Drawing.Color.OliveDrab
        '
        '
        '
        Me.LX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LX4, "LX4")
        Me.LX4.ForeColor = System.Drawing.Color.Black
        Me.LX4.Name = "LX4"
        Me.LX4.SingleLineColor = System.Drawing.Color.DimGray
        Me.LX4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LX4.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'TableLayoutPanel6
        '
        resources.ApplyResources(Me.TableLayoutPanel6, "TableLayoutPanel6")
        Me.TableLayoutPanel6.Controls.Add(Me.LX1, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.LX2, 0, 1)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'LX1
        '
        Me.LX1.BackColor = System.Drawing.Color.SkyBlue
        '
        '
        '
        Me.LX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LX1, "LX1")
        Me.LX1.ForeColor = System.Drawing.Color.Black
        Me.LX1.Name = "LX1"
        Me.LX1.SingleLineColor = System.Drawing.Color.DimGray
        Me.LX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LX1.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LX2
        '
        Me.LX2.BackColor = System.Drawing.Color.SteelBlue
        '
        '
        '
        Me.LX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LX2, "LX2")
        Me.LX2.ForeColor = System.Drawing.Color.Black
        Me.LX2.Name = "LX2"
        Me.LX2.SingleLineColor = System.Drawing.Color.DimGray
        Me.LX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LX2.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'GroupPanel1
        '
        Me.GroupPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel1.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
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
        Me.GroupPanel1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel5, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.SB_ChwytNew, 0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'TableLayoutPanel5
        '
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.LabelX10, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Panel_A, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Panel_B, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.LabelX11, 0, 1)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'LabelX10
        '
        resources.ApplyResources(Me.LabelX10, "LabelX10")
        Me.LabelX10.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX10.ForeColor = System.Drawing.Color.Black
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX10.TextAlignment = System.Drawing.StringAlignment.Center
        Me.LabelX10.WordWrap = True
        '
        'Panel_A
        '
        Me.Panel_A.BackColor = System.Drawing.Color.Transparent
        Me.Panel_A.Controls.Add(Me.LabelA)
        Me.Panel_A.Controls.Add(Me.LabelCA)
        Me.Panel_A.Controls.Add(Me.ShapeContainer3)
        Me.Panel_A.ForeColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Panel_A, "Panel_A")
        Me.Panel_A.Name = "Panel_A"
        '
        'LabelA
        '
        resources.ApplyResources(Me.LabelA, "LabelA")
        Me.LabelA.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelA.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelA.ForeColor = System.Drawing.Color.Black
        Me.LabelA.Name = "LabelA"
        Me.LabelA.SingleLineColor = System.Drawing.Color.DimGray
        Me.LabelA.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelA.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelCA
        '
        resources.ApplyResources(Me.LabelCA, "LabelCA")
        Me.LabelCA.BackColor = System.Drawing.Color.CadetBlue
        '
        '
        '
        Me.LabelCA.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelCA.ForeColor = System.Drawing.Color.Black
        Me.LabelCA.Name = "LabelCA"
        Me.LabelCA.SingleLineColor = System.Drawing.Color.DimGray
        Me.LabelCA.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelCA.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'ShapeContainer3
        '
        resources.ApplyResources(Me.ShapeContainer3, "ShapeContainer3")
        Me.ShapeContainer3.Name = "ShapeContainer3"
        Me.ShapeContainer3.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape15, Me.LineShape11, Me.LineShape3, Me.LineShape2, Me.LineShape1, Me.LineShape26, Me.LineShape32, Me.LineShape27, Me.RectangleShape1, Me.RectangleShape5, Me.RSA})
        Me.ShapeContainer3.TabStop = False
        '
        'LineShape15
        '
        resources.ApplyResources(Me.LineShape15, "LineShape15")
        Me.LineShape15.Name = "LineShape15"
        '
        'LineShape11
        '
        resources.ApplyResources(Me.LineShape11, "LineShape11")
        Me.LineShape11.Name = "LineShape11"
        '
        'LineShape3
        '
        resources.ApplyResources(Me.LineShape3, "LineShape3")
        Me.LineShape3.Name = "LineShape3"
        '
        'LineShape2
        '
        resources.ApplyResources(Me.LineShape2, "LineShape2")
        Me.LineShape2.Name = "LineShape2"
        '
        'LineShape1
        '
        resources.ApplyResources(Me.LineShape1, "LineShape1")
        Me.LineShape1.Name = "LineShape1"
        '
        'LineShape26
        '
        resources.ApplyResources(Me.LineShape26, "LineShape26")
        Me.LineShape26.Name = "LineShape7"
        '
        'LineShape32
        '
        resources.ApplyResources(Me.LineShape32, "LineShape32")
        Me.LineShape32.Name = "LineShape1"
        '
        'LineShape27
        '
        resources.ApplyResources(Me.LineShape27, "LineShape27")
        Me.LineShape27.Name = "LineShape6"
        '
        'RectangleShape1
        '
        resources.ApplyResources(Me.RectangleShape1, "RectangleShape1")
        Me.RectangleShape1.Name = "RectangleShape1"
        '
        'RectangleShape5
        '
        resources.ApplyResources(Me.RectangleShape5, "RectangleShape5")
        Me.RectangleShape5.Name = "RectangleShape2"
        '
        'RSA
        '
        resources.ApplyResources(Me.RSA, "RSA")
        Me.RSA.Name = "RSA"
        '
        'Panel_B
        '
        Me.Panel_B.BackColor = System.Drawing.Color.Transparent
        Me.Panel_B.Controls.Add(Me.LabelB)
        Me.Panel_B.Controls.Add(Me.LabelCB)
        Me.Panel_B.Controls.Add(Me.ShapeContainer2)
        Me.Panel_B.ForeColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Panel_B, "Panel_B")
        Me.Panel_B.Name = "Panel_B"
        '
        'LabelB
        '
        resources.ApplyResources(Me.LabelB, "LabelB")
        Me.LabelB.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelB.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelB.ForeColor = System.Drawing.Color.Black
        Me.LabelB.Name = "LabelB"
        Me.LabelB.SingleLineColor = System.Drawing.Color.DimGray
        Me.LabelB.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelB.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelCB
        '
        resources.ApplyResources(Me.LabelCB, "LabelCB")
        Me.LabelCB.BackColor = System.Drawing.Color.CadetBlue
        '
        '
        '
        Me.LabelCB.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelCB.ForeColor = System.Drawing.Color.Black
        Me.LabelCB.Name = "LabelCB"
        Me.LabelCB.SingleLineColor = System.Drawing.Color.DimGray
        Me.LabelCB.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelCB.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'ShapeContainer2
        '
        resources.ApplyResources(Me.ShapeContainer2, "ShapeContainer2")
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape10, Me.LineShape28, Me.LineShape4, Me.LineShape5, Me.LineShape6, Me.LineShape7, Me.LineShape8, Me.LineShape9, Me.RectangleShape2, Me.RectangleShape3, Me.RSB})
        Me.ShapeContainer2.TabStop = False
        '
        'LineShape10
        '
        resources.ApplyResources(Me.LineShape10, "LineShape10")
        Me.LineShape10.Name = "LineShape10"
        '
        'LineShape28
        '
        resources.ApplyResources(Me.LineShape28, "LineShape28")
        Me.LineShape28.Name = "LineShape2"
        '
        'LineShape4
        '
        resources.ApplyResources(Me.LineShape4, "LineShape4")
        Me.LineShape4.Name = "LineShape3"
        '
        'LineShape5
        '
        resources.ApplyResources(Me.LineShape5, "LineShape5")
        Me.LineShape5.Name = "LineShape2"
        '
        'LineShape6
        '
        resources.ApplyResources(Me.LineShape6, "LineShape6")
        Me.LineShape6.Name = "LineShape1"
        '
        'LineShape7
        '
        resources.ApplyResources(Me.LineShape7, "LineShape7")
        Me.LineShape7.Name = "LineShape7"
        '
        'LineShape8
        '
        resources.ApplyResources(Me.LineShape8, "LineShape8")
        Me.LineShape8.Name = "LineShape1"
        '
        'LineShape9
        '
        resources.ApplyResources(Me.LineShape9, "LineShape9")
        Me.LineShape9.Name = "LineShape6"
        '
        'RectangleShape2
        '
        resources.ApplyResources(Me.RectangleShape2, "RectangleShape2")
        Me.RectangleShape2.Name = "RectangleShape1"
        '
        'RectangleShape3
        '
        resources.ApplyResources(Me.RectangleShape3, "RectangleShape3")
        Me.RectangleShape3.Name = "RectangleShape2"
        '
        'RSB
        '
        resources.ApplyResources(Me.RSB, "RSB")
        Me.RSB.Name = "RSB"
        '
        'LabelX11
        '
        resources.ApplyResources(Me.LabelX11, "LabelX11")
        Me.LabelX11.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX11.ForeColor = System.Drawing.Color.Black
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX11.TextAlignment = System.Drawing.StringAlignment.Center
        Me.LabelX11.WordWrap = True
        '
        'SB_ChwytNew
        '
        Me.SB_ChwytNew.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_ChwytNew.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_ChwytNew, "SB_ChwytNew")
        Me.SB_ChwytNew.Name = "SB_ChwytNew"
        Me.SB_ChwytNew.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'GP_RoznicaRozmiarow
        '
        Me.GP_RoznicaRozmiarow.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_RoznicaRozmiarow.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_RoznicaRozmiarow.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GP_RoznicaRozmiarow.Controls.Add(Me.TableLayoutPanel16)
        Me.GP_RoznicaRozmiarow.DisabledBackColor = System.Drawing.Color.Empty
        Me.GP_RoznicaRozmiarow.DrawTitleBox = False
        resources.ApplyResources(Me.GP_RoznicaRozmiarow, "GP_RoznicaRozmiarow")
        Me.GP_RoznicaRozmiarow.Name = "GP_RoznicaRozmiarow"
        '
        '
        '
        Me.GP_RoznicaRozmiarow.Style.BackColorGradientAngle = 90
        Me.GP_RoznicaRozmiarow.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_RoznicaRozmiarow.Style.BorderBottomWidth = 1
        Me.GP_RoznicaRozmiarow.Style.BorderColor = System.Drawing.Color.Gray
        Me.GP_RoznicaRozmiarow.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_RoznicaRozmiarow.Style.BorderLeftWidth = 1
        Me.GP_RoznicaRozmiarow.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_RoznicaRozmiarow.Style.BorderRightWidth = 1
        Me.GP_RoznicaRozmiarow.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_RoznicaRozmiarow.Style.BorderTopWidth = 1
        Me.GP_RoznicaRozmiarow.Style.CornerDiameter = 4
        Me.GP_RoznicaRozmiarow.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GP_RoznicaRozmiarow.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GP_RoznicaRozmiarow.Style.TextColor = System.Drawing.Color.Gray
        Me.GP_RoznicaRozmiarow.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GP_RoznicaRozmiarow.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GP_RoznicaRozmiarow.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel16
        '
        resources.ApplyResources(Me.TableLayoutPanel16, "TableLayoutPanel16")
        Me.TableLayoutPanel16.Controls.Add(Me.SizeDifferenceLabel, 0, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.NUD_RoznicaRozmiarow, 1, 0)
        Me.TableLayoutPanel16.Name = "TableLayoutPanel16"
        '
        'SizeDifferenceLabel
        '
        resources.ApplyResources(Me.SizeDifferenceLabel, "L16")
        '
        '
        '
        Me.SizeDifferenceLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SizeDifferenceLabel.Name = "L16"
        Me.SizeDifferenceLabel.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.SizeDifferenceLabel.WordWrap = True
        '
        'NUD_RoznicaRozmiarow
        '
        Me.NUD_RoznicaRozmiarow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.NUD_RoznicaRozmiarow, "NUD_RoznicaRozmiarow")
        Me.NUD_RoznicaRozmiarow.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.NUD_RoznicaRozmiarow.Name = "NUD_RoznicaRozmiarow"
        Me.NUD_RoznicaRozmiarow.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ZC_Parametry
        '
        Me.ZC_Parametry.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.ZC_Parametry.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.ZC_Parametry.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ZC_Parametry.Controls.Add(Me.TableLayoutPanel14)
        Me.ZC_Parametry.DisabledBackColor = System.Drawing.Color.Empty
        Me.ZC_Parametry.DrawTitleBox = False
        resources.ApplyResources(Me.ZC_Parametry, "ZC_Parametry")
        Me.ZC_Parametry.Name = "ZC_Parametry"
        '
        '
        '
        Me.ZC_Parametry.Style.BackColorGradientAngle = 90
        Me.ZC_Parametry.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ZC_Parametry.Style.BorderBottomWidth = 1
        Me.ZC_Parametry.Style.BorderColor = System.Drawing.Color.Gray
        Me.ZC_Parametry.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ZC_Parametry.Style.BorderLeftWidth = 1
        Me.ZC_Parametry.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ZC_Parametry.Style.BorderRightWidth = 1
        Me.ZC_Parametry.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ZC_Parametry.Style.BorderTopWidth = 1
        Me.ZC_Parametry.Style.CornerDiameter = 4
        Me.ZC_Parametry.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ZC_Parametry.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.ZC_Parametry.Style.TextColor = System.Drawing.Color.Gray
        Me.ZC_Parametry.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.ZC_Parametry.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.ZC_Parametry.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel14
        '
        resources.ApplyResources(Me.TableLayoutPanel14, "TableLayoutPanel14")
        Me.TableLayoutPanel14.Controls.Add(Me.TableLayoutPanel13, 0, 2)
        Me.TableLayoutPanel14.Controls.Add(Me.LabelX20, 0, 1)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        '
        'TableLayoutPanel13
        '
        resources.ApplyResources(Me.TableLayoutPanel13, "TableLayoutPanel13")
        Me.TableLayoutPanel13.Controls.Add(Me.TableLayoutPanel12, 0, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.Panel1, 1, 0)
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        '
        'TableLayoutPanel12
        '
        resources.ApplyResources(Me.TableLayoutPanel12, "TableLayoutPanel12")
        Me.TableLayoutPanel12.Controls.Add(Me.TableLayoutPanel11, 0, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.Button_KolorZnacznikaCiecia, 0, 1)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        '
        'TableLayoutPanel11
        '
        resources.ApplyResources(Me.TableLayoutPanel11, "TableLayoutPanel11")
        Me.TableLayoutPanel11.Controls.Add(Me.DiscSizeLabel, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.ZnacznikiCieciaGrubosc, 1, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.PaperSizeLabel, 0, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.ZnacznikiCieciaOdleglosc, 1, 0)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        '
        'DiscSizeLabel
        '
        resources.ApplyResources(Me.DiscSizeLabel, "L14")
        '
        '
        '
        Me.DiscSizeLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DiscSizeLabel.ForeColor = System.Drawing.Color.Black
        Me.DiscSizeLabel.Name = "L14"
        Me.DiscSizeLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.DiscSizeLabel.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'ZnacznikiCieciaGrubosc
        '
        Me.ZnacznikiCieciaGrubosc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ZnacznikiCieciaGrubosc.DecimalPlaces = 1
        Me.ZnacznikiCieciaGrubosc.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        resources.ApplyResources(Me.ZnacznikiCieciaGrubosc, "ZnacznikiCieciaGrubosc")
        Me.ZnacznikiCieciaGrubosc.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.ZnacznikiCieciaGrubosc.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.ZnacznikiCieciaGrubosc.Name = "ZnacznikiCieciaGrubosc"
        Me.ZnacznikiCieciaGrubosc.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'PaperSizeLabel
        '
        resources.ApplyResources(Me.PaperSizeLabel, "L15")
        '
        '
        '
        Me.PaperSizeLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.PaperSizeLabel.ForeColor = System.Drawing.Color.Black
        Me.PaperSizeLabel.Name = "L15"
        Me.PaperSizeLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PaperSizeLabel.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'ZnacznikiCieciaOdleglosc
        '
        Me.ZnacznikiCieciaOdleglosc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ZnacznikiCieciaOdleglosc.DecimalPlaces = 1
        Me.ZnacznikiCieciaOdleglosc.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        resources.ApplyResources(Me.ZnacznikiCieciaOdleglosc, "ZnacznikiCieciaOdleglosc")
        Me.ZnacznikiCieciaOdleglosc.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.ZnacznikiCieciaOdleglosc.Minimum = New Decimal(New Integer() {300, 0, 0, -2147483648})
        Me.ZnacznikiCieciaOdleglosc.Name = "ZnacznikiCieciaOdleglosc"
        Me.ZnacznikiCieciaOdleglosc.Value = New Decimal(New Integer() {25, 0, 0, 65536})
        '
        'Button_KolorZnacznikaCiecia
        '
        Me.Button_KolorZnacznikaCiecia.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_KolorZnacznikaCiecia.BackColor = System.Drawing.Color.Transparent
        Me.Button_KolorZnacznikaCiecia.Checked = True
        Me.Button_KolorZnacznikaCiecia.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.Button_KolorZnacznikaCiecia, "Button_KolorZnacznikaCiecia")
        Me.Button_KolorZnacznikaCiecia.Name = "Button_KolorZnacznikaCiecia"
        Me.Button_KolorZnacznikaCiecia.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.Button_KolorZnacznikaCiecia.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.LabelX4)
        Me.Panel1.Controls.Add(Me.LabelX2)
        Me.Panel1.Controls.Add(Me.ShapeContainer1)
        Me.Panel1.ForeColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'LabelX4
        '
        resources.ApplyResources(Me.LabelX4, "LabelX4")
        Me.LabelX4.BackColor = System.Drawing.Color.WhiteSmoke
        '
        '
        '
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.ForeColor = System.Drawing.Color.Black
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.SingleLineColor = System.Drawing.Color.DimGray
        Me.LabelX4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX4.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX2
        '
        resources.ApplyResources(Me.LabelX2, "LabelX2")
        Me.LabelX2.BackColor = System.Drawing.Color.LightGray
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.ForeColor = System.Drawing.Color.Black
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.SingleLineColor = System.Drawing.Color.DimGray
        Me.LabelX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'ShapeContainer1
        '
        resources.ApplyResources(Me.ShapeContainer1, "ShapeContainer1")
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape25, Me.LineShape12, Me.LineShape24, Me.LineShape18, Me.LineShape23, Me.LineShape16, Me.LineShape22, Me.LineShape21, Me.LineShape13, Me.RectangleShape4, Me.RectangleShape6})
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape25
        '
        resources.ApplyResources(Me.LineShape25, "LineShape25")
        Me.LineShape25.Name = "LineShape25"
        '
        'LineShape12
        '
        resources.ApplyResources(Me.LineShape12, "LineShape12")
        Me.LineShape12.Name = "LineShape12"
        '
        'LineShape24
        '
        resources.ApplyResources(Me.LineShape24, "LineShape24")
        Me.LineShape24.Name = "LineShape24"
        '
        'LineShape18
        '
        resources.ApplyResources(Me.LineShape18, "LineShape18")
        Me.LineShape18.Name = "LineShape18"
        '
        'LineShape23
        '
        resources.ApplyResources(Me.LineShape23, "LineShape23")
        Me.LineShape23.Name = "LineShape23"
        '
        'LineShape16
        '
        resources.ApplyResources(Me.LineShape16, "LineShape16")
        Me.LineShape16.Name = "LineShape16"
        '
        'LineShape22
        '
        resources.ApplyResources(Me.LineShape22, "LineShape22")
        Me.LineShape22.Name = "LineShape22"
        '
        'LineShape21
        '
        resources.ApplyResources(Me.LineShape21, "LineShape21")
        Me.LineShape21.Name = "LineShape21"
        '
        'LineShape13
        '
        resources.ApplyResources(Me.LineShape13, "LineShape13")
        Me.LineShape13.Name = "LineShape13"
        '
        'RectangleShape4
        '
        resources.ApplyResources(Me.RectangleShape4, "RectangleShape4")
        Me.RectangleShape4.Name = "RectangleShape1"
        '
        'RectangleShape6
        '
        resources.ApplyResources(Me.RectangleShape6, "RectangleShape6")
        Me.RectangleShape6.Name = "RectangleShape2"
        '
        'LabelX20
        '
        '
        '
        '
        Me.LabelX20.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX20, "LabelX20")
        Me.LabelX20.Name = "LabelX20"
        Me.LabelX20.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX20.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX20.WordWrap = True
        '
        'KeywordsLabel
        '
        resources.ApplyResources(Me.KeywordsLabel, "L13")
        Me.KeywordsLabel.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.KeywordsLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.KeywordsLabel.Name = "L13"
        Me.KeywordsLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'TextBoxX_Keywords
        '
        Me.TextBoxX_Keywords.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.TextBoxX_Keywords.Border.Class = "TextBoxBorder"
        Me.TextBoxX_Keywords.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxX_Keywords.DisabledBackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TextBoxX_Keywords, "TextBoxX_Keywords")
        Me.TextBoxX_Keywords.ForeColor = System.Drawing.Color.Black
        Me.TextBoxX_Keywords.Name = "TextBoxX_Keywords"
        Me.TextBoxX_Keywords.WatermarkColor = System.Drawing.Color.DarkGray
        '
        'TopicLabel
        '
        resources.ApplyResources(Me.TopicLabel, "L12")
        Me.TopicLabel.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.TopicLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TopicLabel.Name = "L12"
        Me.TopicLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'TextBoxX_Temat
        '
        Me.TextBoxX_Temat.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.TextBoxX_Temat.Border.Class = "TextBoxBorder"
        Me.TextBoxX_Temat.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxX_Temat.DisabledBackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TextBoxX_Temat, "TextBoxX_Temat")
        Me.TextBoxX_Temat.ForeColor = System.Drawing.Color.Black
        Me.TextBoxX_Temat.Name = "TextBoxX_Temat"
        Me.TextBoxX_Temat.WatermarkColor = System.Drawing.Color.DarkGray
        '
        'AuthorLabel
        '
        resources.ApplyResources(Me.AuthorLabel, "L11")
        Me.AuthorLabel.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.AuthorLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.AuthorLabel.Name = "L11"
        Me.AuthorLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'TextBoxX_Autor
        '
        Me.TextBoxX_Autor.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.TextBoxX_Autor.Border.Class = "TextBoxBorder"
        Me.TextBoxX_Autor.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxX_Autor.DisabledBackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TextBoxX_Autor, "TextBoxX_Autor")
        Me.TextBoxX_Autor.ForeColor = System.Drawing.Color.Black
        Me.TextBoxX_Autor.Name = "TextBoxX_Autor"
        Me.TextBoxX_Autor.WatermarkColor = System.Drawing.Color.DarkGray
        '
        'TitleLabel
        '
        resources.ApplyResources(Me.TitleLabel, "L10")
        Me.TitleLabel.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.TitleLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TitleLabel.Name = "L10"
        Me.TitleLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'TextBoxX_Tytul
        '
        Me.TextBoxX_Tytul.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.TextBoxX_Tytul.Border.Class = "TextBoxBorder"
        Me.TextBoxX_Tytul.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxX_Tytul.DisabledBackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TextBoxX_Tytul, "TextBoxX_Tytul")
        Me.TextBoxX_Tytul.ForeColor = System.Drawing.Color.Black
        Me.TextBoxX_Tytul.Name = "TextBoxX_Tytul"
        Me.TextBoxX_Tytul.WatermarkColor = System.Drawing.Color.DarkGray
        '
        'DGWX_RozmiaryPlyt
        '
        Me.DGWX_RozmiaryPlyt.AllowUserToAddRows = False
        Me.DGWX_RozmiaryPlyt.AllowUserToDeleteRows = False
        Me.DGWX_RozmiaryPlyt.AllowUserToResizeColumns = False
        Me.DGWX_RozmiaryPlyt.AllowUserToResizeRows = False
        Me.DGWX_RozmiaryPlyt.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGWX_RozmiaryPlyt.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGWX_RozmiaryPlyt.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGWX_RozmiaryPlyt.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewCheckBoxColumn1, Me.DataGridViewCheckBoxColumn2})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGWX_RozmiaryPlyt.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.DGWX_RozmiaryPlyt, "DGWX_RozmiaryPlyt")
        Me.DGWX_RozmiaryPlyt.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGWX_RozmiaryPlyt.EnableHeadersVisualStyles = False
        Me.DGWX_RozmiaryPlyt.GridColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.DGWX_RozmiaryPlyt.MultiSelect = False
        Me.DGWX_RozmiaryPlyt.Name = "DGWX_RozmiaryPlyt"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGWX_RozmiaryPlyt.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DGWX_RozmiaryPlyt.RowHeadersVisible = False
        Me.DGWX_RozmiaryPlyt.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DGWX_RozmiaryPlyt.SelectAllSignVisible = False
        Me.DGWX_RozmiaryPlyt.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'DataGridViewTextBoxColumn2
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'DataGridViewTextBoxColumn3
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'DataGridViewCheckBoxColumn1
        '
        resources.ApplyResources(Me.DataGridViewCheckBoxColumn1, "DataGridViewCheckBoxColumn1")
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewCheckBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewCheckBoxColumn2
        '
        resources.ApplyResources(Me.DataGridViewCheckBoxColumn2, "DataGridViewCheckBoxColumn2")
        Me.DataGridViewCheckBoxColumn2.Name = "DataGridViewCheckBoxColumn2"
        Me.DataGridViewCheckBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewCheckBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ButtonX_PrzywrocPapiery
        '
        Me.ButtonX_PrzywrocPapiery.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_PrzywrocPapiery.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_PrzywrocPapiery.Checked = True
        Me.ButtonX_PrzywrocPapiery.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX_PrzywrocPapiery, "ButtonX_PrzywrocPapiery")
        Me.ButtonX_PrzywrocPapiery.Name = "ButtonX_PrzywrocPapiery"
        Me.ButtonX_PrzywrocPapiery.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ButtonX_PrzywrocPapiery.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX_PrzywrocPapiery.Symbol = Global.Microsoft.VisualBasic.ChrW(59686)
        Me.ButtonX_PrzywrocPapiery.SymbolSize = 14.0!
        '
        'DGWX_RozmiaryPapierow
        '
        Me.DGWX_RozmiaryPapierow.AllowUserToAddRows = False
        Me.DGWX_RozmiaryPapierow.AllowUserToDeleteRows = False
        Me.DGWX_RozmiaryPapierow.AllowUserToResizeColumns = False
        Me.DGWX_RozmiaryPapierow.AllowUserToResizeRows = False
        Me.DGWX_RozmiaryPapierow.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGWX_RozmiaryPapierow.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DGWX_RozmiaryPapierow.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGWX_RozmiaryPapierow.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Nazwa, Me.Szerokosc, Me.Wysokosc, Me.Offsetowy, Me.Cyfrowy})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGWX_RozmiaryPapierow.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.DGWX_RozmiaryPapierow, "DGWX_RozmiaryPapierow")
        Me.DGWX_RozmiaryPapierow.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGWX_RozmiaryPapierow.EnableHeadersVisualStyles = False
        Me.DGWX_RozmiaryPapierow.GridColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.DGWX_RozmiaryPapierow.MultiSelect = False
        Me.DGWX_RozmiaryPapierow.Name = "DGWX_RozmiaryPapierow"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGWX_RozmiaryPapierow.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.DGWX_RozmiaryPapierow.RowHeadersVisible = False
        Me.DGWX_RozmiaryPapierow.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DGWX_RozmiaryPapierow.SelectAllSignVisible = False
        Me.DGWX_RozmiaryPapierow.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGWX_RozmiaryPapierow.ShowEditingIcon = False
        '
        'Nazwa
        '
        Me.Nazwa.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.Nazwa, "Nazwa")
        Me.Nazwa.Name = "Nazwa"
        Me.Nazwa.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'Szerokosc
        '
        Me.Szerokosc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        resources.ApplyResources(Me.Szerokosc, "Szerokosc")
        Me.Szerokosc.Name = "Szerokosc"
        Me.Szerokosc.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'Wysokosc
        '
        Me.Wysokosc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        resources.ApplyResources(Me.Wysokosc, "Wysokosc")
        Me.Wysokosc.Name = "Wysokosc"
        Me.Wysokosc.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'Offsetowy
        '
        Me.Offsetowy.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        resources.ApplyResources(Me.Offsetowy, "Offsetowy")
        Me.Offsetowy.Name = "Offsetowy"
        '
        'Cyfrowy
        '
        Me.Cyfrowy.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        resources.ApplyResources(Me.Cyfrowy, "Cyfrowy")
        Me.Cyfrowy.Name = "Cyfrowy"
        '
        'SuperTabControl1
        '
        Me.SuperTabControl1.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.SuperTabControl1.CanReorderTabs = True
        Me.SuperTabControl1.Controls.Add(Me.TabControlPanel1)
        Me.SuperTabControl1.Controls.Add(Me.TabControlPanel2)
        Me.SuperTabControl1.Controls.Add(Me.TabControlPanel6)
        Me.SuperTabControl1.Controls.Add(Me.TabControlPanel3)
        Me.SuperTabControl1.Controls.Add(Me.TabControlPanel4)
        Me.SuperTabControl1.Controls.Add(Me.TabControlPanel7)
        Me.SuperTabControl1.Controls.Add(Me.TabControlPanel5)
        Me.SuperTabControl1.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.SuperTabControl1, "SuperTabControl1")
        Me.SuperTabControl1.Name = "SuperTabControl1"
        Me.SuperTabControl1.SelectedTabFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.SuperTabControl1.SelectedTabIndex = 0
        Me.SuperTabControl1.Style = DevComponents.DotNetBar.eTabStripStyle.Office2007
        Me.SuperTabControl1.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.SingleLine
        Me.SuperTabControl1.Tabs.Add(Me.TabItem1)
        Me.SuperTabControl1.Tabs.Add(Me.TabItem2)
        Me.SuperTabControl1.Tabs.Add(Me.TabItem3)
        Me.SuperTabControl1.Tabs.Add(Me.TabItem4)
        Me.SuperTabControl1.Tabs.Add(Me.TabItem5)
        Me.SuperTabControl1.Tabs.Add(Me.TabItem6)
        Me.SuperTabControl1.Tabs.Add(Me.TabItem7)
        Me.SuperTabControl1.TabStop = False
        '
        'TabControlPanel1
        '
        Me.TabControlPanel1.CanvasColor = System.Drawing.Color.Black
        Me.TabControlPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.TabControlPanel1.Controls.Add(Me.TableLayoutPanel1)
        Me.TabControlPanel1.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.TabControlPanel1, "TabControlPanel1")
        Me.TabControlPanel1.Name = "TabControlPanel1"
        '
        '
        '
        Me.TabControlPanel1.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabControlPanel1.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(176, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabControlPanel1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel1.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.TabControlPanel1.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel1.Style.GradientAngle = 90
        Me.TabControlPanel1.TabItem = Me.TabItem1
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.SB_Ukryj, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.OverrideLabel, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.SB_zmiana_rozmiaru, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.SB_Nadpisuj, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.L2, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.SB_fraza, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.SaveSettingsLabel, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.PhraseLabel, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.SB_ZapisujUstawienia, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.SB_DodakowyObrot, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.L4, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX12, 1, 5)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'SB_Ukryj
        '
        Me.SB_Ukryj.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_Ukryj.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_Ukryj, "SB_Ukryj")
        Me.SB_Ukryj.Name = "SB_Ukryj"
        Me.SB_Ukryj.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.SuperTooltip1.SetSuperTooltip(Me.SB_Ukryj, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("SB_Ukryj.SuperTooltip"), resources.GetString("SB_Ukryj.SuperTooltip1"), resources.GetString("SB_Ukryj.SuperTooltip2"), CType(resources.GetObject("SB_Ukryj.SuperTooltip3"), System.Drawing.Image), CType(resources.GetObject("SB_Ukryj.SuperTooltip4"), System.Drawing.Image), CType(resources.GetObject("SB_Ukryj.SuperTooltip5"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("SB_Ukryj.SuperTooltip6"), Boolean), CType(resources.GetObject("SB_Ukryj.SuperTooltip7"), Boolean), CType(resources.GetObject("SB_Ukryj.SuperTooltip8"), System.Drawing.Size)))
        Me.SB_Ukryj.SwitchWidth = 14
        Me.SB_Ukryj.Value = True
        Me.SB_Ukryj.ValueObject = "Y"
        '
        'OverrideLabel
        '
        resources.ApplyResources(Me.OverrideLabel, "L7")
        Me.OverrideLabel.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.OverrideLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.OverrideLabel.ForeColor = System.Drawing.Color.Black
        Me.OverrideLabel.Name = "L7"
        Me.OverrideLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.SuperTooltip1.SetSuperTooltip(Me.OverrideLabel, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("L7.SuperTooltip"), resources.GetString("L7.SuperTooltip9"), resources.GetString("L7.SuperTooltip10"), CType(resources.GetObject("L7.SuperTooltip11"), System.Drawing.Image), CType(resources.GetObject("L7.SuperTooltip12"), System.Drawing.Image), CType(resources.GetObject("L7.SuperTooltip13"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("L7.SuperTooltip14"), Boolean), CType(resources.GetObject("L7.SuperTooltip15"), Boolean), CType(resources.GetObject("L7.SuperTooltip16"), System.Drawing.Size)))
        Me.OverrideLabel.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.OverrideLabel.WordWrap = True
        '
        'SB_zmiana_rozmiaru
        '
        Me.SB_zmiana_rozmiaru.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_zmiana_rozmiaru.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_zmiana_rozmiaru, "SB_zmiana_rozmiaru")
        Me.SB_zmiana_rozmiaru.Name = "SB_zmiana_rozmiaru"
        Me.SB_zmiana_rozmiaru.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.SuperTooltip1.SetSuperTooltip(Me.SB_zmiana_rozmiaru, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("SB_zmiana_rozmiaru.SuperTooltip"), resources.GetString("SB_zmiana_rozmiaru.SuperTooltip17"), resources.GetString("SB_zmiana_rozmiaru.SuperTooltip18"), CType(resources.GetObject("SB_zmiana_rozmiaru.SuperTooltip19"), System.Drawing.Image), CType(resources.GetObject("SB_zmiana_rozmiaru.SuperTooltip20"), System.Drawing.Image), CType(resources.GetObject("SB_zmiana_rozmiaru.SuperTooltip21"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("SB_zmiana_rozmiaru.SuperTooltip22"), Boolean), CType(resources.GetObject("SB_zmiana_rozmiaru.SuperTooltip23"), Boolean), CType(resources.GetObject("SB_zmiana_rozmiaru.SuperTooltip24"), System.Drawing.Size)))
        Me.SB_zmiana_rozmiaru.SwitchWidth = 14
        Me.SB_zmiana_rozmiaru.Value = True
        Me.SB_zmiana_rozmiaru.ValueObject = "Y"
        '
        'SB_Nadpisuj
        '
        Me.SB_Nadpisuj.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_Nadpisuj.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_Nadpisuj, "SB_Nadpisuj")
        Me.SB_Nadpisuj.Name = "SB_Nadpisuj"
        Me.SB_Nadpisuj.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.SuperTooltip1.SetSuperTooltip(Me.SB_Nadpisuj, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("SB_Nadpisuj.SuperTooltip"), resources.GetString("SB_Nadpisuj.SuperTooltip25"), resources.GetString("SB_Nadpisuj.SuperTooltip26"), CType(resources.GetObject("SB_Nadpisuj.SuperTooltip27"), System.Drawing.Image), CType(resources.GetObject("SB_Nadpisuj.SuperTooltip28"), System.Drawing.Image), CType(resources.GetObject("SB_Nadpisuj.SuperTooltip29"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("SB_Nadpisuj.SuperTooltip30"), Boolean), CType(resources.GetObject("SB_Nadpisuj.SuperTooltip31"), Boolean), CType(resources.GetObject("SB_Nadpisuj.SuperTooltip32"), System.Drawing.Size)))
        Me.SB_Nadpisuj.SwitchWidth = 14
        Me.SB_Nadpisuj.Value = True
        Me.SB_Nadpisuj.ValueObject = "Y"
        '
        'L2
        '
        resources.ApplyResources(Me.L2, "L2")
        Me.L2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.L2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.L2.ForeColor = System.Drawing.Color.Black
        Me.L2.Name = "L2"
        Me.L2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.SuperTooltip1.SetSuperTooltip(Me.L2, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("L2.SuperTooltip"), resources.GetString("L2.SuperTooltip33"), resources.GetString("L2.SuperTooltip34"), CType(resources.GetObject("L2.SuperTooltip35"), System.Drawing.Image), CType(resources.GetObject("L2.SuperTooltip36"), System.Drawing.Image), CType(resources.GetObject("L2.SuperTooltip37"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("L2.SuperTooltip38"), Boolean), CType(resources.GetObject("L2.SuperTooltip39"), Boolean), CType(resources.GetObject("L2.SuperTooltip40"), System.Drawing.Size)))
        Me.L2.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.L2.WordWrap = True
        '
        'SB_fraza
        '
        Me.SB_fraza.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_fraza.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_fraza, "SB_fraza")
        Me.SB_fraza.Name = "SB_fraza"
        Me.SB_fraza.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.SB_fraza.SwitchWidth = 14
        Me.SB_fraza.Value = True
        Me.SB_fraza.ValueObject = "Y"
        '
        'SaveSettingsLabel
        '
        resources.ApplyResources(Me.SaveSettingsLabel, "L5")
        Me.SaveSettingsLabel.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.SaveSettingsLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SaveSettingsLabel.ForeColor = System.Drawing.Color.Black
        Me.SaveSettingsLabel.Name = "L5"
        Me.SaveSettingsLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.SuperTooltip1.SetSuperTooltip(Me.SaveSettingsLabel, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("L5.SuperTooltip"), resources.GetString("L5.SuperTooltip41"), resources.GetString("L5.SuperTooltip42"), CType(resources.GetObject("L5.SuperTooltip43"), System.Drawing.Image), CType(resources.GetObject("L5.SuperTooltip44"), System.Drawing.Image), CType(resources.GetObject("L5.SuperTooltip45"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("L5.SuperTooltip46"), Boolean), CType(resources.GetObject("L5.SuperTooltip47"), Boolean), CType(resources.GetObject("L5.SuperTooltip48"), System.Drawing.Size)))
        Me.SaveSettingsLabel.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.SaveSettingsLabel.WordWrap = True
        '
        'PhraseLabel
        '
        resources.ApplyResources(Me.PhraseLabel, "L3")
        Me.PhraseLabel.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.PhraseLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.PhraseLabel.ForeColor = System.Drawing.Color.Black
        Me.PhraseLabel.Name = "L3"
        Me.PhraseLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PhraseLabel.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.PhraseLabel.WordWrap = True
        '
        'SB_ZapisujUstawienia
        '
        Me.SB_ZapisujUstawienia.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_ZapisujUstawienia.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_ZapisujUstawienia, "SB_ZapisujUstawienia")
        Me.SB_ZapisujUstawienia.Name = "SB_ZapisujUstawienia"
        Me.SB_ZapisujUstawienia.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.SuperTooltip1.SetSuperTooltip(Me.SB_ZapisujUstawienia, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("SB_ZapisujUstawienia.SuperTooltip"), resources.GetString("SB_ZapisujUstawienia.SuperTooltip49"), resources.GetString("SB_ZapisujUstawienia.SuperTooltip50"), CType(resources.GetObject("SB_ZapisujUstawienia.SuperTooltip51"), System.Drawing.Image), CType(resources.GetObject("SB_ZapisujUstawienia.SuperTooltip52"), System.Drawing.Image), CType(resources.GetObject("SB_ZapisujUstawienia.SuperTooltip53"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("SB_ZapisujUstawienia.SuperTooltip54"), Boolean), CType(resources.GetObject("SB_ZapisujUstawienia.SuperTooltip55"), Boolean), CType(resources.GetObject("SB_ZapisujUstawienia.SuperTooltip56"), System.Drawing.Size)))
        Me.SB_ZapisujUstawienia.SwitchWidth = 14
        '
        'SB_DodakowyObrot
        '
        Me.SB_DodakowyObrot.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_DodakowyObrot.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_DodakowyObrot, "SB_DodakowyObrot")
        Me.SB_DodakowyObrot.Name = "SB_DodakowyObrot"
        Me.SB_DodakowyObrot.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.SuperTooltip1.SetSuperTooltip(Me.SB_DodakowyObrot, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("SB_DodakowyObrot.SuperTooltip"), resources.GetString("SB_DodakowyObrot.SuperTooltip57"), resources.GetString("SB_DodakowyObrot.SuperTooltip58"), CType(resources.GetObject("SB_DodakowyObrot.SuperTooltip59"), System.Drawing.Image), CType(resources.GetObject("SB_DodakowyObrot.SuperTooltip60"), System.Drawing.Image), CType(resources.GetObject("SB_DodakowyObrot.SuperTooltip61"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("SB_DodakowyObrot.SuperTooltip62"), Boolean), CType(resources.GetObject("SB_DodakowyObrot.SuperTooltip63"), Boolean), CType(resources.GetObject("SB_DodakowyObrot.SuperTooltip64"), System.Drawing.Size)))
        Me.SB_DodakowyObrot.SwitchWidth = 14
        Me.SB_DodakowyObrot.Value = True
        Me.SB_DodakowyObrot.ValueObject = "Y"
        '
        'L4
        '
        resources.ApplyResources(Me.L4, "L4")
        Me.L4.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.L4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.L4.ForeColor = System.Drawing.Color.Black
        Me.L4.Name = "L4"
        Me.L4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.SuperTooltip1.SetSuperTooltip(Me.L4, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("L4.SuperTooltip"), resources.GetString("L4.SuperTooltip65"), resources.GetString("L4.SuperTooltip66"), CType(resources.GetObject("L4.SuperTooltip67"), System.Drawing.Image), CType(resources.GetObject("L4.SuperTooltip68"), System.Drawing.Image), CType(resources.GetObject("L4.SuperTooltip69"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("L4.SuperTooltip70"), Boolean), CType(resources.GetObject("L4.SuperTooltip71"), Boolean), CType(resources.GetObject("L4.SuperTooltip72"), System.Drawing.Size)))
        Me.L4.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.L4.WordWrap = True
        '
        'LabelX12
        '
        resources.ApplyResources(Me.LabelX12, "LabelX12")
        Me.LabelX12.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX12.ForeColor = System.Drawing.Color.Black
        Me.LabelX12.Name = "LabelX12"
        Me.LabelX12.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.SuperTooltip1.SetSuperTooltip(Me.LabelX12, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("LabelX12.SuperTooltip"), resources.GetString("LabelX12.SuperTooltip73"), resources.GetString("LabelX12.SuperTooltip74"), CType(resources.GetObject("LabelX12.SuperTooltip75"), System.Drawing.Image), CType(resources.GetObject("LabelX12.SuperTooltip76"), System.Drawing.Image), CType(resources.GetObject("LabelX12.SuperTooltip77"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("LabelX12.SuperTooltip78"), Boolean), CType(resources.GetObject("LabelX12.SuperTooltip79"), Boolean), CType(resources.GetObject("LabelX12.SuperTooltip80"), System.Drawing.Size)))
        Me.LabelX12.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX12.WordWrap = True
        '
        'TabItem1
        '
        Me.TabItem1.AttachedControl = Me.TabControlPanel1
        Me.TabItem1.Name = "TabItem1"
        resources.ApplyResources(Me.TabItem1, "TabItem1")
        '
        'TabControlPanel2
        '
        Me.TabControlPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.TabControlPanel2.Controls.Add(Me.GroupPanel5)
        Me.TabControlPanel2.Controls.Add(Me.GroupPanel2)
        Me.TabControlPanel2.Controls.Add(Me.GroupPanel1)
        Me.TabControlPanel2.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.TabControlPanel2, "TabControlPanel2")
        Me.TabControlPanel2.Name = "TabControlPanel2"
        '
        '
        '
        Me.TabControlPanel2.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabControlPanel2.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(176, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabControlPanel2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel2.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.TabControlPanel2.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel2.Style.GradientAngle = 90
        Me.TabControlPanel2.TabItem = Me.TabItem2
        '
        'GroupPanel5
        '
        Me.GroupPanel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel5.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel5.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel5.Controls.Add(Me.ButtonOK2)
        Me.GroupPanel5.DisabledBackColor = System.Drawing.Color.Empty
        Me.GroupPanel5.DrawTitleBox = False
        resources.ApplyResources(Me.GroupPanel5, "GroupPanel5")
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
        Me.GroupPanel5.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'ButtonOK2
        '
        Me.ButtonOK2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonOK2.BackColor = System.Drawing.Color.Transparent
        Me.ButtonOK2.Checked = True
        Me.ButtonOK2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonOK2, "ButtonOK2")
        Me.ButtonOK2.Name = "ButtonOK2"
        Me.ButtonOK2.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ButtonOK2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'TabItem2
        '
        Me.TabItem2.AttachedControl = Me.TabControlPanel2
        Me.TabItem2.Name = "TabItem2"
        resources.ApplyResources(Me.TabItem2, "TabItem2")
        '
        'TabControlPanel6
        '
        Me.TabControlPanel6.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.TabControlPanel6.Controls.Add(Me.TableLayoutPanel20)
        Me.TabControlPanel6.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.TabControlPanel6, "TabControlPanel6")
        Me.TabControlPanel6.Name = "TabControlPanel6"
        '
        '
        '
        Me.TabControlPanel6.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabControlPanel6.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(176, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabControlPanel6.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel6.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.TabControlPanel6.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel6.Style.GradientAngle = 90
        Me.TabControlPanel6.TabItem = Me.TabItem6
        '
        'TableLayoutPanel20
        '
        resources.ApplyResources(Me.TableLayoutPanel20, "TableLayoutPanel20")
        Me.TableLayoutPanel20.Controls.Add(Me.TableLayoutPanel15, 0, 2)
        Me.TableLayoutPanel20.Controls.Add(Me.LabelX1, 0, 1)
        Me.TableLayoutPanel20.Controls.Add(Me.DGWX_RozmiaryPapierow, 0, 0)
        Me.TableLayoutPanel20.Name = "TableLayoutPanel20"
        '
        'TableLayoutPanel15
        '
        resources.ApplyResources(Me.TableLayoutPanel15, "TableLayoutPanel15")
        Me.TableLayoutPanel15.Controls.Add(Me.ButtonX_DodajPapier, 2, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.ButtonX_PrzywrocPapiery, 3, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.ButtonX_EdytujPapiery, 0, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.ButtonX_UsunPapiery, 1, 0)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        '
        'ButtonX_DodajPapier
        '
        Me.ButtonX_DodajPapier.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_DodajPapier.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_DodajPapier.Checked = True
        Me.ButtonX_DodajPapier.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX_DodajPapier, "ButtonX_DodajPapier")
        Me.ButtonX_DodajPapier.Name = "ButtonX_DodajPapier"
        Me.ButtonX_DodajPapier.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ButtonX_DodajPapier.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX_DodajPapier.Symbol = Global.Microsoft.VisualBasic.ChrW(59718)
        Me.ButtonX_DodajPapier.SymbolSize = 14.0!
        '
        'ButtonX_EdytujPapiery
        '
        Me.ButtonX_EdytujPapiery.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_EdytujPapiery.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_EdytujPapiery.Checked = True
        Me.ButtonX_EdytujPapiery.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX_EdytujPapiery, "ButtonX_EdytujPapiery")
        Me.ButtonX_EdytujPapiery.Name = "ButtonX_EdytujPapiery"
        Me.ButtonX_EdytujPapiery.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ButtonX_EdytujPapiery.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX_EdytujPapiery.Symbol = Global.Microsoft.VisualBasic.ChrW(59730)
        Me.ButtonX_EdytujPapiery.SymbolSize = 14.0!
        '
        'ButtonX_UsunPapiery
        '
        Me.ButtonX_UsunPapiery.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_UsunPapiery.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_UsunPapiery.Checked = True
        Me.ButtonX_UsunPapiery.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX_UsunPapiery, "ButtonX_UsunPapiery")
        Me.ButtonX_UsunPapiery.Name = "ButtonX_UsunPapiery"
        Me.ButtonX_UsunPapiery.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ButtonX_UsunPapiery.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX_UsunPapiery.Symbol = Global.Microsoft.VisualBasic.ChrW(59746)
        Me.ButtonX_UsunPapiery.SymbolSize = 14.0!
        '
        'LabelX1
        '
        resources.ApplyResources(Me.LabelX1, "LabelX1")
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX1.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX1.WordWrap = True
        '
        'TabItem6
        '
        Me.TabItem6.AttachedControl = Me.TabControlPanel6
        Me.TabItem6.Name = "TabItem6"
        resources.ApplyResources(Me.TabItem6, "TabItem6")
        '
        'TabControlPanel3
        '
        Me.TabControlPanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.TabControlPanel3.Controls.Add(Me.SB_KreatorRoznicaRozmiarow)
        Me.TabControlPanel3.Controls.Add(Me.SB_KreatorDodajZnacznikiCiecia)
        Me.TabControlPanel3.Controls.Add(Me.ZC_Parametry)
        Me.TabControlPanel3.Controls.Add(Me.GP_RoznicaRozmiarow)
        Me.TabControlPanel3.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.TabControlPanel3, "TabControlPanel3")
        Me.TabControlPanel3.Name = "TabControlPanel3"
        '
        '
        '
        Me.TabControlPanel3.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabControlPanel3.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(176, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabControlPanel3.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel3.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.TabControlPanel3.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel3.Style.GradientAngle = 90
        Me.TabControlPanel3.TabItem = Me.TabItem3
        '
        'SB_KreatorRoznicaRozmiarow
        '
        Me.SB_KreatorRoznicaRozmiarow.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_KreatorRoznicaRozmiarow.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_KreatorRoznicaRozmiarow, "SB_KreatorRoznicaRozmiarow")
        Me.SB_KreatorRoznicaRozmiarow.Name = "SB_KreatorRoznicaRozmiarow"
        Me.SB_KreatorRoznicaRozmiarow.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.SB_KreatorRoznicaRozmiarow.SwitchWidth = 14
        '
        'SB_KreatorDodajZnacznikiCiecia
        '
        Me.SB_KreatorDodajZnacznikiCiecia.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_KreatorDodajZnacznikiCiecia.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_KreatorDodajZnacznikiCiecia, "SB_KreatorDodajZnacznikiCiecia")
        Me.SB_KreatorDodajZnacznikiCiecia.Name = "SB_KreatorDodajZnacznikiCiecia"
        Me.SB_KreatorDodajZnacznikiCiecia.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'TabItem3
        '
        Me.TabItem3.AttachedControl = Me.TabControlPanel3
        Me.TabItem3.Name = "TabItem3"
        resources.ApplyResources(Me.TabItem3, "TabItem3")
        '
        'TabControlPanel4
        '
        Me.TabControlPanel4.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.TabControlPanel4.Controls.Add(Me.TableLayoutPanel25)
        Me.TabControlPanel4.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.TabControlPanel4, "TabControlPanel4")
        Me.TabControlPanel4.Name = "TabControlPanel4"
        '
        '
        '
        Me.TabControlPanel4.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabControlPanel4.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(176, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabControlPanel4.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel4.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.TabControlPanel4.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel4.Style.GradientAngle = 90
        Me.TabControlPanel4.TabItem = Me.TabItem4
        '
        'TableLayoutPanel25
        '
        resources.ApplyResources(Me.TableLayoutPanel25, "TableLayoutPanel25")
        Me.TableLayoutPanel25.Controls.Add(Me.GroupPanel6, 0, 2)
        Me.TableLayoutPanel25.Controls.Add(Me.GroupPanel7, 0, 0)
        Me.TableLayoutPanel25.Name = "TableLayoutPanel25"
        '
        'GroupPanel6
        '
        Me.GroupPanel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel6.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel6.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel6.Controls.Add(Me.TableLayoutPanel27)
        Me.GroupPanel6.DisabledBackColor = System.Drawing.Color.Empty
        Me.GroupPanel6.DrawTitleBox = False
        resources.ApplyResources(Me.GroupPanel6, "GroupPanel6")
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
        Me.GroupPanel6.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel27
        '
        resources.ApplyResources(Me.TableLayoutPanel27, "TableLayoutPanel27")
        Me.TableLayoutPanel27.Controls.Add(Me.TableLayoutPanel26, 0, 0)
        Me.TableLayoutPanel27.Controls.Add(Me.LabelX15, 0, 1)
        Me.TableLayoutPanel27.Name = "TableLayoutPanel27"
        '
        'TableLayoutPanel26
        '
        resources.ApplyResources(Me.TableLayoutPanel26, "TableLayoutPanel26")
        Me.TableLayoutPanel26.Controls.Add(Me.ChB_PdfVersion_13, 1, 0)
        Me.TableLayoutPanel26.Controls.Add(Me.ChB_PdfVersion_14, 2, 0)
        Me.TableLayoutPanel26.Controls.Add(Me.ChB_PdfVersion_15, 3, 0)
        Me.TableLayoutPanel26.Controls.Add(Me.ChB_PdfVersion_16, 4, 0)
        Me.TableLayoutPanel26.Name = "TableLayoutPanel26"
        '
        'ChB_PdfVersion_13
        '
        resources.ApplyResources(Me.ChB_PdfVersion_13, "ChB_PdfVersion_13")
        '
        '
        '
        Me.ChB_PdfVersion_13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ChB_PdfVersion_13.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.ChB_PdfVersion_13.Name = "ChB_PdfVersion_13"
        Me.ChB_PdfVersion_13.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'ChB_PdfVersion_14
        '
        resources.ApplyResources(Me.ChB_PdfVersion_14, "ChB_PdfVersion_14")
        '
        '
        '
        Me.ChB_PdfVersion_14.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ChB_PdfVersion_14.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.ChB_PdfVersion_14.Name = "ChB_PdfVersion_14"
        Me.ChB_PdfVersion_14.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'ChB_PdfVersion_15
        '
        resources.ApplyResources(Me.ChB_PdfVersion_15, "ChB_PdfVersion_15")
        '
        '
        '
        Me.ChB_PdfVersion_15.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ChB_PdfVersion_15.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.ChB_PdfVersion_15.Checked = True
        Me.ChB_PdfVersion_15.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChB_PdfVersion_15.CheckValue = "Y"
        Me.ChB_PdfVersion_15.Name = "ChB_PdfVersion_15"
        Me.ChB_PdfVersion_15.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'ChB_PdfVersion_16
        '
        resources.ApplyResources(Me.ChB_PdfVersion_16, "ChB_PdfVersion_16")
        '
        '
        '
        Me.ChB_PdfVersion_16.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ChB_PdfVersion_16.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.ChB_PdfVersion_16.Name = "ChB_PdfVersion_16"
        Me.ChB_PdfVersion_16.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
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
        'GroupPanel7
        '
        Me.GroupPanel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel7.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel7.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel7.Controls.Add(Me.TableLayoutPanel17)
        Me.GroupPanel7.DisabledBackColor = System.Drawing.Color.Empty
        Me.GroupPanel7.DrawTitleBox = False
        resources.ApplyResources(Me.GroupPanel7, "GroupPanel7")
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
        Me.GroupPanel7.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel17
        '
        resources.ApplyResources(Me.TableLayoutPanel17, "TableLayoutPanel17")
        Me.TableLayoutPanel17.Controls.Add(Me.TextBoxX_Keywords, 0, 8)
        Me.TableLayoutPanel17.Controls.Add(Me.KeywordsLabel, 0, 6)
        Me.TableLayoutPanel17.Controls.Add(Me.TitleLabel, 0, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.TextBoxX_Tytul, 0, 1)
        Me.TableLayoutPanel17.Controls.Add(Me.TextBoxX_Temat, 0, 5)
        Me.TableLayoutPanel17.Controls.Add(Me.TopicLabel, 0, 4)
        Me.TableLayoutPanel17.Controls.Add(Me.AuthorLabel, 0, 2)
        Me.TableLayoutPanel17.Controls.Add(Me.TextBoxX_Autor, 0, 3)
        Me.TableLayoutPanel17.Name = "TableLayoutPanel17"
        '
        'TabItem4
        '
        Me.TabItem4.AttachedControl = Me.TabControlPanel4
        Me.TabItem4.Name = "TabItem4"
        resources.ApplyResources(Me.TabItem4, "TabItem4")
        '
        'TabControlPanel7
        '
        Me.TabControlPanel7.Controls.Add(Me.GroupPanel3)
        Me.TabControlPanel7.Controls.Add(Me.GroupPanel4)
        Me.TabControlPanel7.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.TabControlPanel7, "TabControlPanel7")
        Me.TabControlPanel7.Name = "TabControlPanel7"
        '
        '
        '
        Me.TabControlPanel7.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabControlPanel7.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(176, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabControlPanel7.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel7.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.TabControlPanel7.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel7.Style.GradientAngle = 90
        Me.TabControlPanel7.TabItem = Me.TabItem7
        '
        'GroupPanel3
        '
        Me.GroupPanel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel3.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel3.Controls.Add(Me.TableLayoutPanel24)
        Me.GroupPanel3.DisabledBackColor = System.Drawing.Color.Empty
        Me.GroupPanel3.DrawTitleBox = False
        resources.ApplyResources(Me.GroupPanel3, "GroupPanel3")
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
        'TableLayoutPanel24
        '
        resources.ApplyResources(Me.TableLayoutPanel24, "TableLayoutPanel24")
        Me.TableLayoutPanel24.Controls.Add(Me.LabelX8, 0, 1)
        Me.TableLayoutPanel24.Controls.Add(Me.SwitchButton_UsuwajPdfy, 0, 0)
        Me.TableLayoutPanel24.Name = "TableLayoutPanel24"
        '
        'LabelX8
        '
        resources.ApplyResources(Me.LabelX8, "LabelX8")
        '
        '
        '
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX8.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX8.WordWrap = True
        '
        'SwitchButton_UsuwajPdfy
        '
        Me.SwitchButton_UsuwajPdfy.BackColor = System.Drawing.Color.Transparent
        Me.SwitchButton_UsuwajPdfy.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SwitchButton_UsuwajPdfy.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SwitchButton_UsuwajPdfy, "SwitchButton_UsuwajPdfy")
        Me.SwitchButton_UsuwajPdfy.Name = "SwitchButton_UsuwajPdfy"
        Me.SwitchButton_UsuwajPdfy.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SwitchButton_UsuwajPdfy.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'GroupPanel4
        '
        Me.GroupPanel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel4.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel4.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel4.Controls.Add(Me.TableLayoutPanel23)
        Me.GroupPanel4.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel4, "GroupPanel4")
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
        'TableLayoutPanel23
        '
        resources.ApplyResources(Me.TableLayoutPanel23, "TableLayoutPanel23")
        Me.TableLayoutPanel23.Controls.Add(Me.SB_ObliczAutomatycznie, 0, 0)
        Me.TableLayoutPanel23.Controls.Add(Me.GP_Rozdzielczosc, 0, 1)
        Me.TableLayoutPanel23.Name = "TableLayoutPanel23"
        '
        'SB_ObliczAutomatycznie
        '
        Me.SB_ObliczAutomatycznie.BackColor = System.Drawing.Color.Transparent
        Me.SB_ObliczAutomatycznie.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_ObliczAutomatycznie.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_ObliczAutomatycznie, "SB_ObliczAutomatycznie")
        Me.SB_ObliczAutomatycznie.Name = "SB_ObliczAutomatycznie"
        Me.SB_ObliczAutomatycznie.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_ObliczAutomatycznie.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'GP_Rozdzielczosc
        '
        Me.GP_Rozdzielczosc.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_Rozdzielczosc.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_Rozdzielczosc.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GP_Rozdzielczosc.Controls.Add(Me.TableLayoutPanel18)
        Me.GP_Rozdzielczosc.DisabledBackColor = System.Drawing.Color.Empty
        Me.GP_Rozdzielczosc.DrawTitleBox = False
        resources.ApplyResources(Me.GP_Rozdzielczosc, "GP_Rozdzielczosc")
        Me.GP_Rozdzielczosc.Name = "GP_Rozdzielczosc"
        '
        '
        '
        Me.GP_Rozdzielczosc.Style.BackColorGradientAngle = 90
        Me.GP_Rozdzielczosc.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Rozdzielczosc.Style.BorderBottomWidth = 1
        Me.GP_Rozdzielczosc.Style.BorderColor = System.Drawing.Color.Gray
        Me.GP_Rozdzielczosc.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Rozdzielczosc.Style.BorderLeftWidth = 1
        Me.GP_Rozdzielczosc.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Rozdzielczosc.Style.BorderRightWidth = 1
        Me.GP_Rozdzielczosc.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Rozdzielczosc.Style.BorderTopWidth = 1
        Me.GP_Rozdzielczosc.Style.CornerDiameter = 4
        Me.GP_Rozdzielczosc.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GP_Rozdzielczosc.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GP_Rozdzielczosc.Style.TextColor = System.Drawing.Color.Gray
        Me.GP_Rozdzielczosc.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GP_Rozdzielczosc.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GP_Rozdzielczosc.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GP_Rozdzielczosc.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel18
        '
        resources.ApplyResources(Me.TableLayoutPanel18, "TableLayoutPanel18")
        Me.TableLayoutPanel18.Controls.Add(Me.TableLayoutPanel22, 0, 0)
        Me.TableLayoutPanel18.Controls.Add(Me.LabelX7, 0, 1)
        Me.TableLayoutPanel18.Name = "TableLayoutPanel18"
        '
        'TableLayoutPanel22
        '
        resources.ApplyResources(Me.TableLayoutPanel22, "TableLayoutPanel22")
        Me.TableLayoutPanel22.Controls.Add(Me.SB_RozdzielczoscWPliku, 0, 0)
        Me.TableLayoutPanel22.Controls.Add(Me.II_Rozdzielczosc, 1, 0)
        Me.TableLayoutPanel22.Name = "TableLayoutPanel22"
        '
        'SB_RozdzielczoscWPliku
        '
        Me.SB_RozdzielczoscWPliku.BackColor = System.Drawing.Color.Transparent
        Me.SB_RozdzielczoscWPliku.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_RozdzielczoscWPliku.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_RozdzielczoscWPliku, "SB_RozdzielczoscWPliku")
        Me.SB_RozdzielczoscWPliku.Name = "SB_RozdzielczoscWPliku"
        Me.SB_RozdzielczoscWPliku.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_RozdzielczoscWPliku.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'II_Rozdzielczosc
        '
        Me.II_Rozdzielczosc.AllowEmptyState = False
        '
        '
        '
        Me.II_Rozdzielczosc.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.II_Rozdzielczosc.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.II_Rozdzielczosc.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        resources.ApplyResources(Me.II_Rozdzielczosc, "II_Rozdzielczosc")
        Me.II_Rozdzielczosc.MinValue = 1
        Me.II_Rozdzielczosc.Name = "II_Rozdzielczosc"
        Me.II_Rozdzielczosc.ShowUpDown = True
        Me.II_Rozdzielczosc.Value = 300
        '
        'LabelX7
        '
        resources.ApplyResources(Me.LabelX7, "LabelX7")
        '
        '
        '
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX7.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX7.WordWrap = True
        '
        'TabItem7
        '
        Me.TabItem7.AttachedControl = Me.TabControlPanel7
        Me.TabItem7.Name = "TabItem7"
        resources.ApplyResources(Me.TabItem7, "TabItem7")
        '
        'TabControlPanel5
        '
        Me.TabControlPanel5.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.TabControlPanel5.Controls.Add(Me.TableLayoutPanel19)
        Me.TabControlPanel5.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.TabControlPanel5, "TabControlPanel5")
        Me.TabControlPanel5.Name = "TabControlPanel5"
        '
        '
        '
        Me.TabControlPanel5.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabControlPanel5.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(176, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabControlPanel5.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel5.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.TabControlPanel5.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel5.Style.GradientAngle = 90
        Me.TabControlPanel5.TabItem = Me.TabItem5
        '
        'TableLayoutPanel19
        '
        resources.ApplyResources(Me.TableLayoutPanel19, "TableLayoutPanel19")
        Me.TableLayoutPanel19.Controls.Add(Me.TableLayoutPanel21, 0, 2)
        Me.TableLayoutPanel19.Controls.Add(Me.DGWX_RozmiaryPlyt, 0, 0)
        Me.TableLayoutPanel19.Name = "TableLayoutPanel19"
        '
        'TableLayoutPanel21
        '
        resources.ApplyResources(Me.TableLayoutPanel21, "TableLayoutPanel21")
        Me.TableLayoutPanel21.Controls.Add(Me.ButtonX_DodajPlyte, 2, 0)
        Me.TableLayoutPanel21.Controls.Add(Me.ButtonX_PrzywrocPlyty, 3, 0)
        Me.TableLayoutPanel21.Controls.Add(Me.ButtonX_EdytujPlyty, 0, 0)
        Me.TableLayoutPanel21.Controls.Add(Me.ButtonX_UsunPlyty, 1, 0)
        Me.TableLayoutPanel21.Name = "TableLayoutPanel21"
        '
        'ButtonX_DodajPlyte
        '
        Me.ButtonX_DodajPlyte.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_DodajPlyte.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_DodajPlyte.Checked = True
        Me.ButtonX_DodajPlyte.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX_DodajPlyte, "ButtonX_DodajPlyte")
        Me.ButtonX_DodajPlyte.Name = "ButtonX_DodajPlyte"
        Me.ButtonX_DodajPlyte.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ButtonX_DodajPlyte.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX_DodajPlyte.Symbol = Global.Microsoft.VisualBasic.ChrW(59718)
        Me.ButtonX_DodajPlyte.SymbolSize = 14.0!
        '
        'ButtonX_PrzywrocPlyty
        '
        Me.ButtonX_PrzywrocPlyty.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_PrzywrocPlyty.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_PrzywrocPlyty.Checked = True
        Me.ButtonX_PrzywrocPlyty.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX_PrzywrocPlyty, "ButtonX_PrzywrocPlyty")
        Me.ButtonX_PrzywrocPlyty.Name = "ButtonX_PrzywrocPlyty"
        Me.ButtonX_PrzywrocPlyty.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ButtonX_PrzywrocPlyty.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX_PrzywrocPlyty.Symbol = Global.Microsoft.VisualBasic.ChrW(59686)
        Me.ButtonX_PrzywrocPlyty.SymbolSize = 14.0!
        '
        'ButtonX_EdytujPlyty
        '
        Me.ButtonX_EdytujPlyty.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_EdytujPlyty.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_EdytujPlyty.Checked = True
        Me.ButtonX_EdytujPlyty.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX_EdytujPlyty, "ButtonX_EdytujPlyty")
        Me.ButtonX_EdytujPlyty.Name = "ButtonX_EdytujPlyty"
        Me.ButtonX_EdytujPlyty.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ButtonX_EdytujPlyty.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX_EdytujPlyty.Symbol = Global.Microsoft.VisualBasic.ChrW(59730)
        Me.ButtonX_EdytujPlyty.SymbolSize = 14.0!
        '
        'ButtonX_UsunPlyty
        '
        Me.ButtonX_UsunPlyty.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_UsunPlyty.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_UsunPlyty.Checked = True
        Me.ButtonX_UsunPlyty.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX_UsunPlyty, "ButtonX_UsunPlyty")
        Me.ButtonX_UsunPlyty.Name = "ButtonX_UsunPlyty"
        Me.ButtonX_UsunPlyty.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ButtonX_UsunPlyty.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX_UsunPlyty.Symbol = Global.Microsoft.VisualBasic.ChrW(59746)
        Me.ButtonX_UsunPlyty.SymbolSize = 14.0!
        '
        'TabItem5
        '
        Me.TabItem5.AttachedControl = Me.TabControlPanel5
        Me.TabItem5.Name = "TabItem5"
        resources.ApplyResources(Me.TabItem5, "TabItem5")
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
        Me.btn_Anuluj.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btn_Anuluj, "btn_Anuluj")
        Me.btn_Anuluj.Name = "btn_Anuluj"
        Me.btn_Anuluj.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.btn_Anuluj.ShowSubItems = False
        Me.btn_Anuluj.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_Anuluj.SubItemsExpandWidth = 30
        '
        'SB_Aktualizacje
        '
        Me.SB_Aktualizacje.BackColor = System.Drawing.Color.Transparent
        Me.SB_Aktualizacje.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_Aktualizacje.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_Aktualizacje, "SB_Aktualizacje")
        Me.SB_Aktualizacje.Name = "SB_Aktualizacje"
        Me.SB_Aktualizacje.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_Aktualizacje.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.SB_Aktualizacje.SwitchWidth = 14
        Me.SB_Aktualizacje.Value = True
        Me.SB_Aktualizacje.ValueObject = "Y"
        '
        'SuperTooltip1
        '
        Me.SuperTooltip1.DefaultFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        resources.ApplyResources(Me.SuperTooltip1, "SuperTooltip1")
        Me.SuperTooltip1.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        '
        'Form_Opcje
        '
        Me.AcceptButton = Me.btn_OK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.btn_Anuluj
        Me.CaptionFont = New System.Drawing.Font("Segoe UI", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.ControlBox = False
        Me.Controls.Add(Me.tlp2)
        Me.Controls.Add(Me.SB_Aktualizacje)
        Me.Controls.Add(Me.SuperTabControl1)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_Opcje"
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.GroupPanel2.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        CType(Me.NUD_Odstep12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.GroupPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.Panel_A.ResumeLayout(False)
        Me.Panel_A.PerformLayout()
        Me.Panel_B.ResumeLayout(False)
        Me.Panel_B.PerformLayout()
        Me.GP_RoznicaRozmiarow.ResumeLayout(False)
        Me.TableLayoutPanel16.ResumeLayout(False)
        Me.TableLayoutPanel16.PerformLayout()
        CType(Me.NUD_RoznicaRozmiarow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ZC_Parametry.ResumeLayout(False)
        Me.TableLayoutPanel14.ResumeLayout(False)
        Me.TableLayoutPanel13.ResumeLayout(False)
        Me.TableLayoutPanel12.ResumeLayout(False)
        Me.TableLayoutPanel12.PerformLayout()
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel11.PerformLayout()
        CType(Me.ZnacznikiCieciaGrubosc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZnacznikiCieciaOdleglosc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.DGWX_RozmiaryPlyt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGWX_RozmiaryPapierow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SuperTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SuperTabControl1.ResumeLayout(False)
        Me.TabControlPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TabControlPanel2.ResumeLayout(False)
        Me.GroupPanel5.ResumeLayout(False)
        Me.TabControlPanel6.ResumeLayout(False)
        Me.TableLayoutPanel20.ResumeLayout(False)
        Me.TableLayoutPanel20.PerformLayout()
        Me.TableLayoutPanel15.ResumeLayout(False)
        Me.TabControlPanel3.ResumeLayout(False)
        Me.TabControlPanel4.ResumeLayout(False)
        Me.TableLayoutPanel25.ResumeLayout(False)
        Me.GroupPanel6.ResumeLayout(False)
        Me.TableLayoutPanel27.ResumeLayout(False)
        Me.TableLayoutPanel26.ResumeLayout(False)
        Me.TableLayoutPanel26.PerformLayout()
        Me.GroupPanel7.ResumeLayout(False)
        Me.TableLayoutPanel17.ResumeLayout(False)
        Me.TableLayoutPanel17.PerformLayout()
        Me.TabControlPanel7.ResumeLayout(False)
        Me.GroupPanel3.ResumeLayout(False)
        Me.TableLayoutPanel24.ResumeLayout(False)
        Me.TableLayoutPanel24.PerformLayout()
        Me.GroupPanel4.ResumeLayout(False)
        Me.TableLayoutPanel23.ResumeLayout(False)
        Me.GP_Rozdzielczosc.ResumeLayout(False)
        Me.TableLayoutPanel18.ResumeLayout(False)
        Me.TableLayoutPanel18.PerformLayout()
        Me.TableLayoutPanel22.ResumeLayout(False)
        CType(Me.II_Rozdzielczosc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlPanel5.ResumeLayout(False)
        Me.TableLayoutPanel19.ResumeLayout(False)
        Me.TableLayoutPanel21.ResumeLayout(False)
        Me.tlp2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
