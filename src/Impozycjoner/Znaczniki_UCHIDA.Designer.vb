Namespace Impozycjoner
Partial Class Znaczniki_UCHIDA
    Inherits DevComponents.DotNetBar.Office2007Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btn_ZapiszDomyslne = New DevComponents.DotNetBar.ButtonItem()
        Me.SuperTooltip1 = New DevComponents.DotNetBar.SuperTooltip()
        Me.LineShape37 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape35 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape42 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.RectangleShape8 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape10 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape11 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.LineShape47 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape46 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape44 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape43 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape41 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape40 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape38 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape36 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.RectangleShape9 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.LineShape18 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape17 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape21 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape20 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape19 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape25 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape24 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape23 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape12 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape9 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape63 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape62 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape61 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape60 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape59 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape32 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape31 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape29 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape28 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape15 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape16 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape22 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape26 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape27 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.RectangleShape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.LineShape34 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape39 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape48 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape49 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape50 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape51 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.RectangleShape2 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape3 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape4 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.MainLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.sb_UCHIDA = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.tlp_Znaczniki = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_dz1 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_dz2 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_dz3 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_dz4 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_dz5 = New DevComponents.DotNetBar.ButtonX()
        Me.FooterLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_OK = New DevComponents.DotNetBar.ButtonX()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.ExpandablePanel1 = New DevComponents.DotNetBar.ExpandablePanel()
        Me.RootLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.CaptionLabel = New DevComponents.DotNetBar.LabelX()
        Me.txt_NazwaZnacznika = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.FirstLabel = New DevComponents.DotNetBar.LabelX()
        Me.nud_OdstepKolumny = New System.Windows.Forms.NumericUpDown()
        Me.SizeLabel = New DevComponents.DotNetBar.LabelX()
        Me.nud_OdstepWiersze = New System.Windows.Forms.NumericUpDown()
        Me.SB_ElementNr2 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.SB_RysujElement = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ActionLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonX_OK = New DevComponents.DotNetBar.ButtonX()
        Me.tlp_DefinicjaElementu = New System.Windows.Forms.TableLayoutPanel()
        Me.SB_Wycentrowany = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.PrimaryGroup = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.HeaderLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.HeadingLabel = New DevComponents.DotNetBar.LabelX()
        Me.HorizontalSwitchOne = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.HorizontalSwitch = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.HorizontalSwitchTwo = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.nud_H1 = New System.Windows.Forms.NumericUpDown()
        Me.LockCheckBox = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.nud_H = New System.Windows.Forms.NumericUpDown()
        Me.nud_H2 = New System.Windows.Forms.NumericUpDown()
        Me.PinCheckBox = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.SecondaryGroup = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.OptionsLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.ColorLabel = New DevComponents.DotNetBar.LabelX()
        Me.VerticalSwitchOne = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.VerticalSwitch = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.VerticalSwitchTwo = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.nud_V1 = New System.Windows.Forms.NumericUpDown()
        Me.nud_V = New System.Windows.Forms.NumericUpDown()
        Me.nud_V2 = New System.Windows.Forms.NumericUpDown()
        Me.tlp_Rysunki = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel_LP = New System.Windows.Forms.Panel()
        Me.TitleLabel = New DevComponents.DotNetBar.LabelX()
        Me.WidthLabel = New DevComponents.DotNetBar.LabelX()
        Me.NameLabel = New DevComponents.DotNetBar.LabelX()
        Me.TypeLabel = New DevComponents.DotNetBar.LabelX()
        Me.DescriptionLabel = New DevComponents.DotNetBar.LabelX()
        Me.StatusLabel = New DevComponents.DotNetBar.LabelX()
        Me.ScaleLabel = New DevComponents.DotNetBar.LabelX()
        Me.OffsetLabel = New DevComponents.DotNetBar.LabelX()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.Panel_S = New System.Windows.Forms.Panel()
        Me.NoteLabel = New DevComponents.DotNetBar.LabelX()
        Me.HintLabel = New DevComponents.DotNetBar.LabelX()
        Me.DetailsLabel = New DevComponents.DotNetBar.LabelX()
        Me.L9 = New DevComponents.DotNetBar.LabelX()
        Me.ShapeContainer4 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.ContentLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.SummaryLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.DetailLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.MainLayout.SuspendLayout()
        Me.GroupPanel1.SuspendLayout()
        Me.tlp_Znaczniki.SuspendLayout()
        Me.FooterLayout.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.ButtonLayout.SuspendLayout()
        Me.ExpandablePanel1.SuspendLayout()
        Me.RootLayout.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.nud_OdstepKolumny, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_OdstepWiersze, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ActionLayout.SuspendLayout()
        Me.tlp_DefinicjaElementu.SuspendLayout()
        Me.PrimaryGroup.SuspendLayout()
        Me.HeaderLayout.SuspendLayout()
        CType(Me.nud_H1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_H, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_H2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SecondaryGroup.SuspendLayout()
        Me.OptionsLayout.SuspendLayout()
        CType(Me.nud_V1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_V, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_V2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlp_Rysunki.SuspendLayout()
        Me.Panel_LP.SuspendLayout()
        Me.Panel_S.SuspendLayout()
        Me.ContentLayout.SuspendLayout()
        Me.SummaryLayout.SuspendLayout()
        Me.DetailLayout.SuspendLayout()
        Me.SuspendLayout()
        Me.MainLayout.Location = New System.Drawing.Point(8, 8)
        Me.MainLayout.Name = "MainLayout"
        Me.MainLayout.Size = New System.Drawing.Size(228, 220)
        Me.MainLayout.ColumnCount = 1
        Me.MainLayout.Controls.Add(Me.sb_UCHIDA)
        Me.sb_UCHIDA.Name = "sb_UCHIDA"
        Me.sb_UCHIDA.Size = New System.Drawing.Size(200, 22)
        Me.sb_UCHIDA.OffText = "sb_UCHIDA"
        Me.sb_UCHIDA.OnText = "sb_UCHIDA"
        Me.MainLayout.Controls.Add(Me.GroupPanel1)
        Me.GroupPanel1.Name = "GroupPanel1"
        Me.GroupPanel1.Size = New System.Drawing.Size(222, 186)
        Me.GroupPanel1.Controls.Add(Me.tlp_Znaczniki)
        Me.tlp_Znaczniki.Location = New System.Drawing.Point(8, 28)
        Me.tlp_Znaczniki.Name = "tlp_Znaczniki"
        Me.tlp_Znaczniki.Size = New System.Drawing.Size(206, 150)
        Me.tlp_Znaczniki.ColumnCount = 1
        Me.tlp_Znaczniki.Controls.Add(Me.btn_dz1)
        Me.btn_dz1.Name = "btn_dz1"
        Me.btn_dz1.Size = New System.Drawing.Size(200, 24)
        Me.btn_dz1.Text = "btn_dz1"
        Me.btn_dz1.Tag = "1"
        Me.tlp_Znaczniki.Controls.Add(Me.btn_dz2)
        Me.btn_dz2.Name = "btn_dz2"
        Me.btn_dz2.Size = New System.Drawing.Size(200, 24)
        Me.btn_dz2.Text = "btn_dz2"
        Me.btn_dz2.Tag = "2"
        Me.tlp_Znaczniki.Controls.Add(Me.btn_dz3)
        Me.btn_dz3.Name = "btn_dz3"
        Me.btn_dz3.Size = New System.Drawing.Size(200, 24)
        Me.btn_dz3.Text = "btn_dz3"
        Me.btn_dz3.Tag = "3"
        Me.tlp_Znaczniki.Controls.Add(Me.btn_dz4)
        Me.btn_dz4.Name = "btn_dz4"
        Me.btn_dz4.Size = New System.Drawing.Size(200, 24)
        Me.btn_dz4.Text = "btn_dz4"
        Me.btn_dz4.Tag = "4"
        Me.tlp_Znaczniki.Controls.Add(Me.btn_dz5)
        Me.btn_dz5.Name = "btn_dz5"
        Me.btn_dz5.Size = New System.Drawing.Size(200, 24)
        Me.btn_dz5.Text = "btn_dz5"
        Me.btn_dz5.Tag = "5"
        Me.FooterLayout.Location = New System.Drawing.Point(8, 232)
        Me.FooterLayout.Name = "FooterLayout"
        Me.FooterLayout.Size = New System.Drawing.Size(212, 84)
        Me.FooterLayout.ColumnCount = 1
        Me.FooterLayout.Controls.Add(Me.TableLayoutPanel2)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(206, 60)
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonX1)
        Me.ButtonX1.Name = "ButtonX1"
        Me.ButtonX1.Size = New System.Drawing.Size(200, 24)
        Me.ButtonX1.Text = "ButtonX1"
        Me.TableLayoutPanel2.Controls.Add(Me.btn_OK)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(200, 24)
        Me.btn_OK.Text = "btn_OK"
        Me.btn_OK.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_ZapiszDomyslne})
        Me.FooterLayout.Controls.Add(Me.TableLayoutPanel3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(0, 0)
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.FooterLayout.Controls.Add(Me.TableLayoutPanel4)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(0, 0)
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.FooterLayout.Controls.Add(Me.ButtonLayout)
        Me.ButtonLayout.Name = "ButtonLayout"
        Me.ButtonLayout.Size = New System.Drawing.Size(0, 0)
        Me.ButtonLayout.ColumnCount = 1
        Me.ExpandablePanel1.Location = New System.Drawing.Point(244, 8)
        Me.ExpandablePanel1.Name = "ExpandablePanel1"
        Me.ExpandablePanel1.Size = New System.Drawing.Size(694, 610)
        Me.ExpandablePanel1.CollapseDirection = DevComponents.DotNetBar.eCollapseDirection.TopToBottom
        Me.ExpandablePanel1.ExpandedBounds = New System.Drawing.Rectangle(244, 8, 694, 610)
        Me.ExpandablePanel1.ExpandOnTitleClick = True
        Me.ExpandablePanel1.HideControlsWhenCollapsed = True
        Me.ExpandablePanel1.TitleText = "ExpandablePanel1"
        Me.ExpandablePanel1.Controls.Add(Me.RootLayout)
        Me.RootLayout.Location = New System.Drawing.Point(8, 28)
        Me.RootLayout.Name = "RootLayout"
        Me.RootLayout.Size = New System.Drawing.Size(212, 260)
        Me.RootLayout.ColumnCount = 1
        Me.RootLayout.Controls.Add(Me.TableLayoutPanel1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(206, 218)
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.Controls.Add(Me.CaptionLabel)
        Me.CaptionLabel.Name = "CaptionLabel"
        Me.CaptionLabel.Size = New System.Drawing.Size(200, 22)
        Me.CaptionLabel.Text = "CaptionLabel"
        Me.TableLayoutPanel1.Controls.Add(Me.txt_NazwaZnacznika)
        Me.txt_NazwaZnacznika.Name = "txt_NazwaZnacznika"
        Me.txt_NazwaZnacznika.Size = New System.Drawing.Size(200, 20)
        Me.TableLayoutPanel1.Controls.Add(Me.FirstLabel)
        Me.FirstLabel.Name = "FirstLabel"
        Me.FirstLabel.Size = New System.Drawing.Size(200, 22)
        Me.FirstLabel.Text = "FirstLabel"
        Me.TableLayoutPanel1.Controls.Add(Me.nud_OdstepKolumny)
        Me.nud_OdstepKolumny.Name = "nud_OdstepKolumny"
        Me.nud_OdstepKolumny.Size = New System.Drawing.Size(100, 20)
        Me.nud_OdstepKolumny.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nud_OdstepKolumny.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.nud_OdstepKolumny.DecimalPlaces = 0
        Me.TableLayoutPanel1.Controls.Add(Me.SizeLabel)
        Me.SizeLabel.Name = "SizeLabel"
        Me.SizeLabel.Size = New System.Drawing.Size(200, 22)
        Me.SizeLabel.Text = "SizeLabel"
        Me.TableLayoutPanel1.Controls.Add(Me.nud_OdstepWiersze)
        Me.nud_OdstepWiersze.Name = "nud_OdstepWiersze"
        Me.nud_OdstepWiersze.Size = New System.Drawing.Size(100, 20)
        Me.nud_OdstepWiersze.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nud_OdstepWiersze.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.nud_OdstepWiersze.DecimalPlaces = 0
        Me.TableLayoutPanel1.Controls.Add(Me.SB_ElementNr2)
        Me.SB_ElementNr2.Name = "SB_ElementNr2"
        Me.SB_ElementNr2.Size = New System.Drawing.Size(200, 22)
        Me.SB_ElementNr2.OffText = "SB_ElementNr2"
        Me.SB_ElementNr2.OnText = "SB_ElementNr2"
        Me.TableLayoutPanel1.Controls.Add(Me.SB_RysujElement)
        Me.SB_RysujElement.Name = "SB_RysujElement"
        Me.SB_RysujElement.Size = New System.Drawing.Size(200, 22)
        Me.SB_RysujElement.OffText = "SB_RysujElement"
        Me.SB_RysujElement.OnText = "SB_RysujElement"
        Me.RootLayout.Controls.Add(Me.ActionLayout)
        Me.ActionLayout.Name = "ActionLayout"
        Me.ActionLayout.Size = New System.Drawing.Size(206, 30)
        Me.ActionLayout.ColumnCount = 1
        Me.ActionLayout.Controls.Add(Me.ButtonX_OK)
        Me.ButtonX_OK.Name = "ButtonX_OK"
        Me.ButtonX_OK.Size = New System.Drawing.Size(200, 24)
        Me.ButtonX_OK.Text = "ButtonX_OK"
        Me.ExpandablePanel1.Controls.Add(Me.tlp_DefinicjaElementu)
        Me.tlp_DefinicjaElementu.Location = New System.Drawing.Point(228, 28)
        Me.tlp_DefinicjaElementu.Name = "tlp_DefinicjaElementu"
        Me.tlp_DefinicjaElementu.Size = New System.Drawing.Size(228, 548)
        Me.tlp_DefinicjaElementu.ColumnCount = 1
        Me.tlp_DefinicjaElementu.Controls.Add(Me.SB_Wycentrowany)
        Me.SB_Wycentrowany.Name = "SB_Wycentrowany"
        Me.SB_Wycentrowany.Size = New System.Drawing.Size(200, 22)
        Me.SB_Wycentrowany.OffText = "SB_Wycentrowany"
        Me.SB_Wycentrowany.OnText = "SB_Wycentrowany"
        Me.tlp_DefinicjaElementu.Controls.Add(Me.PrimaryGroup)
        Me.PrimaryGroup.Name = "PrimaryGroup"
        Me.PrimaryGroup.Size = New System.Drawing.Size(222, 282)
        Me.PrimaryGroup.Controls.Add(Me.HeaderLayout)
        Me.HeaderLayout.Location = New System.Drawing.Point(8, 28)
        Me.HeaderLayout.Name = "HeaderLayout"
        Me.HeaderLayout.Size = New System.Drawing.Size(206, 246)
        Me.HeaderLayout.ColumnCount = 1
        Me.HeaderLayout.Controls.Add(Me.HeadingLabel)
        Me.HeadingLabel.Name = "HeadingLabel"
        Me.HeadingLabel.Size = New System.Drawing.Size(200, 22)
        Me.HeadingLabel.Text = "HeadingLabel"
        Me.HeaderLayout.Controls.Add(Me.HorizontalSwitchOne)
        Me.HorizontalSwitchOne.Name = "HorizontalSwitchOne"
        Me.HorizontalSwitchOne.Size = New System.Drawing.Size(200, 22)
        Me.HorizontalSwitchOne.OffText = "HorizontalSwitchOne"
        Me.HorizontalSwitchOne.OnText = "HorizontalSwitchOne"
        Me.HeaderLayout.Controls.Add(Me.HorizontalSwitch)
        Me.HorizontalSwitch.Name = "HorizontalSwitch"
        Me.HorizontalSwitch.Size = New System.Drawing.Size(200, 22)
        Me.HorizontalSwitch.OffText = "HorizontalSwitch"
        Me.HorizontalSwitch.OnText = "HorizontalSwitch"
        Me.HeaderLayout.Controls.Add(Me.HorizontalSwitchTwo)
        Me.HorizontalSwitchTwo.Name = "HorizontalSwitchTwo"
        Me.HorizontalSwitchTwo.Size = New System.Drawing.Size(200, 22)
        Me.HorizontalSwitchTwo.OffText = "HorizontalSwitchTwo"
        Me.HorizontalSwitchTwo.OnText = "HorizontalSwitchTwo"
        Me.HeaderLayout.Controls.Add(Me.nud_H1)
        Me.nud_H1.Name = "nud_H1"
        Me.nud_H1.Size = New System.Drawing.Size(100, 20)
        Me.nud_H1.DecimalPlaces = 2
        Me.nud_H1.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nud_H1.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.HeaderLayout.Controls.Add(Me.LockCheckBox)
        Me.LockCheckBox.Name = "LockCheckBox"
        Me.LockCheckBox.Size = New System.Drawing.Size(200, 22)
        Me.LockCheckBox.Text = "LockCheckBox"
        Me.HeaderLayout.Controls.Add(Me.nud_H)
        Me.nud_H.Name = "nud_H"
        Me.nud_H.Size = New System.Drawing.Size(100, 20)
        Me.nud_H.DecimalPlaces = 2
        Me.nud_H.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nud_H.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.HeaderLayout.Controls.Add(Me.nud_H2)
        Me.nud_H2.Name = "nud_H2"
        Me.nud_H2.Size = New System.Drawing.Size(100, 20)
        Me.nud_H2.DecimalPlaces = 2
        Me.nud_H2.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nud_H2.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.HeaderLayout.Controls.Add(Me.PinCheckBox)
        Me.PinCheckBox.Name = "PinCheckBox"
        Me.PinCheckBox.Size = New System.Drawing.Size(200, 22)
        Me.PinCheckBox.Text = "PinCheckBox"
        Me.tlp_DefinicjaElementu.Controls.Add(Me.SecondaryGroup)
        Me.SecondaryGroup.Name = "SecondaryGroup"
        Me.SecondaryGroup.Size = New System.Drawing.Size(222, 226)
        Me.SecondaryGroup.Controls.Add(Me.OptionsLayout)
        Me.OptionsLayout.Location = New System.Drawing.Point(8, 28)
        Me.OptionsLayout.Name = "OptionsLayout"
        Me.OptionsLayout.Size = New System.Drawing.Size(206, 190)
        Me.OptionsLayout.ColumnCount = 1
        Me.OptionsLayout.Controls.Add(Me.ColorLabel)
        Me.ColorLabel.Name = "ColorLabel"
        Me.ColorLabel.Size = New System.Drawing.Size(200, 22)
        Me.ColorLabel.Text = "ColorLabel"
        Me.OptionsLayout.Controls.Add(Me.VerticalSwitchOne)
        Me.VerticalSwitchOne.Name = "VerticalSwitchOne"
        Me.VerticalSwitchOne.Size = New System.Drawing.Size(200, 22)
        Me.VerticalSwitchOne.OffText = "VerticalSwitchOne"
        Me.VerticalSwitchOne.OnText = "VerticalSwitchOne"
        Me.OptionsLayout.Controls.Add(Me.VerticalSwitch)
        Me.VerticalSwitch.Name = "VerticalSwitch"
        Me.VerticalSwitch.Size = New System.Drawing.Size(200, 22)
        Me.VerticalSwitch.OffText = "VerticalSwitch"
        Me.VerticalSwitch.OnText = "VerticalSwitch"
        Me.OptionsLayout.Controls.Add(Me.VerticalSwitchTwo)
        Me.VerticalSwitchTwo.Name = "VerticalSwitchTwo"
        Me.VerticalSwitchTwo.Size = New System.Drawing.Size(200, 22)
        Me.VerticalSwitchTwo.OffText = "VerticalSwitchTwo"
        Me.VerticalSwitchTwo.OnText = "VerticalSwitchTwo"
        Me.OptionsLayout.Controls.Add(Me.nud_V1)
        Me.nud_V1.Name = "nud_V1"
        Me.nud_V1.Size = New System.Drawing.Size(100, 20)
        Me.nud_V1.DecimalPlaces = 2
        Me.nud_V1.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nud_V1.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.OptionsLayout.Controls.Add(Me.nud_V)
        Me.nud_V.Name = "nud_V"
        Me.nud_V.Size = New System.Drawing.Size(100, 20)
        Me.nud_V.DecimalPlaces = 2
        Me.nud_V.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nud_V.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.OptionsLayout.Controls.Add(Me.nud_V2)
        Me.nud_V2.Name = "nud_V2"
        Me.nud_V2.Size = New System.Drawing.Size(100, 20)
        Me.nud_V2.DecimalPlaces = 2
        Me.nud_V2.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nud_V2.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.ExpandablePanel1.Controls.Add(Me.tlp_Rysunki)
        Me.tlp_Rysunki.Location = New System.Drawing.Point(464, 28)
        Me.tlp_Rysunki.Name = "tlp_Rysunki"
        Me.tlp_Rysunki.Size = New System.Drawing.Size(222, 574)
        Me.tlp_Rysunki.ColumnCount = 1
        Me.tlp_Rysunki.Controls.Add(Me.Panel_LP)
        Me.Panel_LP.Name = "Panel_LP"
        Me.Panel_LP.Size = New System.Drawing.Size(216, 324)
        Me.Panel_LP.Controls.Add(Me.TitleLabel)
        Me.TitleLabel.Location = New System.Drawing.Point(8, 8)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.Size = New System.Drawing.Size(200, 22)
        Me.TitleLabel.Text = "TitleLabel"
        Me.Panel_LP.Controls.Add(Me.WidthLabel)
        Me.WidthLabel.Location = New System.Drawing.Point(8, 34)
        Me.WidthLabel.Name = "WidthLabel"
        Me.WidthLabel.Size = New System.Drawing.Size(200, 22)
        Me.WidthLabel.Text = "WidthLabel"
        Me.Panel_LP.Controls.Add(Me.NameLabel)
        Me.NameLabel.Location = New System.Drawing.Point(8, 60)
        Me.NameLabel.Name = "NameLabel"
        Me.NameLabel.Size = New System.Drawing.Size(200, 22)
        Me.NameLabel.Text = "NameLabel"
        Me.Panel_LP.Controls.Add(Me.TypeLabel)
        Me.TypeLabel.Location = New System.Drawing.Point(8, 86)
        Me.TypeLabel.Name = "TypeLabel"
        Me.TypeLabel.Size = New System.Drawing.Size(200, 22)
        Me.TypeLabel.Text = "TypeLabel"
        Me.Panel_LP.Controls.Add(Me.DescriptionLabel)
        Me.DescriptionLabel.Location = New System.Drawing.Point(8, 112)
        Me.DescriptionLabel.Name = "DescriptionLabel"
        Me.DescriptionLabel.Size = New System.Drawing.Size(200, 22)
        Me.DescriptionLabel.Text = "DescriptionLabel"
        Me.Panel_LP.Controls.Add(Me.StatusLabel)
        Me.StatusLabel.Location = New System.Drawing.Point(8, 138)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(200, 22)
        Me.StatusLabel.Text = "StatusLabel"
        Me.Panel_LP.Controls.Add(Me.ScaleLabel)
        Me.ScaleLabel.Location = New System.Drawing.Point(8, 164)
        Me.ScaleLabel.Name = "ScaleLabel"
        Me.ScaleLabel.Size = New System.Drawing.Size(200, 22)
        Me.ScaleLabel.Text = "ScaleLabel"
        Me.Panel_LP.Controls.Add(Me.OffsetLabel)
        Me.OffsetLabel.Location = New System.Drawing.Point(8, 190)
        Me.OffsetLabel.Name = "OffsetLabel"
        Me.OffsetLabel.Size = New System.Drawing.Size(200, 22)
        Me.OffsetLabel.Text = "OffsetLabel"
        Me.Panel_LP.Controls.Add(Me.ShapeContainer1)
        Me.ShapeContainer1.Location = New System.Drawing.Point(8, 216)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Size = New System.Drawing.Size(200, 100)
        Me.tlp_Rysunki.Controls.Add(Me.Panel_S)
        Me.Panel_S.Name = "Panel_S"
        Me.Panel_S.Size = New System.Drawing.Size(216, 220)
        Me.Panel_S.Controls.Add(Me.NoteLabel)
        Me.NoteLabel.Location = New System.Drawing.Point(8, 8)
        Me.NoteLabel.Name = "NoteLabel"
        Me.NoteLabel.Size = New System.Drawing.Size(200, 22)
        Me.NoteLabel.Text = "NoteLabel"
        Me.Panel_S.Controls.Add(Me.HintLabel)
        Me.HintLabel.Location = New System.Drawing.Point(8, 34)
        Me.HintLabel.Name = "HintLabel"
        Me.HintLabel.Size = New System.Drawing.Size(200, 22)
        Me.HintLabel.Text = "HintLabel"
        Me.Panel_S.Controls.Add(Me.DetailsLabel)
        Me.DetailsLabel.Location = New System.Drawing.Point(8, 60)
        Me.DetailsLabel.Name = "DetailsLabel"
        Me.DetailsLabel.Size = New System.Drawing.Size(200, 22)
        Me.DetailsLabel.Text = "DetailsLabel"
        Me.Panel_S.Controls.Add(Me.L9)
        Me.L9.Location = New System.Drawing.Point(8, 86)
        Me.L9.Name = "L9"
        Me.L9.Size = New System.Drawing.Size(200, 22)
        Me.L9.Text = "L9"
        Me.Panel_S.Controls.Add(Me.ShapeContainer4)
        Me.ShapeContainer4.Location = New System.Drawing.Point(8, 112)
        Me.ShapeContainer4.Name = "ShapeContainer4"
        Me.ShapeContainer4.Size = New System.Drawing.Size(200, 100)
        Me.tlp_Rysunki.Controls.Add(Me.ContentLayout)
        Me.ContentLayout.Name = "ContentLayout"
        Me.ContentLayout.Size = New System.Drawing.Size(6, 12)
        Me.ContentLayout.ColumnCount = 1
        Me.ContentLayout.Controls.Add(Me.SummaryLayout)
        Me.SummaryLayout.Name = "SummaryLayout"
        Me.SummaryLayout.Size = New System.Drawing.Size(0, 0)
        Me.SummaryLayout.ColumnCount = 1
        Me.ContentLayout.Controls.Add(Me.DetailLayout)
        Me.DetailLayout.Name = "DetailLayout"
        Me.DetailLayout.Size = New System.Drawing.Size(0, 0)
        Me.DetailLayout.ColumnCount = 1
        Me.btn_ZapiszDomyslne.Name = "btn_ZapiszDomyslne"
        Me.btn_ZapiszDomyslne.Text = "btn_ZapiszDomyslne"
        Me.ShapeContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ShapeContainer4.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape37, Me.LineShape35, Me.LineShape42, Me.RectangleShape8, Me.RectangleShape10, Me.RectangleShape11, Me.LineShape47, Me.LineShape46, Me.LineShape44, Me.LineShape43, Me.LineShape41, Me.LineShape40, Me.LineShape38, Me.LineShape36, Me.RectangleShape9, Me.LineShape18, Me.LineShape17, Me.LineShape21, Me.LineShape20, Me.LineShape19, Me.LineShape25, Me.LineShape24, Me.LineShape23, Me.LineShape12, Me.LineShape9, Me.LineShape63, Me.LineShape62, Me.LineShape61, Me.LineShape60, Me.LineShape59, Me.LineShape32, Me.LineShape31})
        Me.LineShape37.StartPoint = New System.Drawing.Point(8, 40)
        Me.LineShape37.EndPoint = New System.Drawing.Point(8, 60)
        Me.LineShape35.StartPoint = New System.Drawing.Point(14, 40)
        Me.LineShape35.EndPoint = New System.Drawing.Point(14, 60)
        Me.LineShape42.StartPoint = New System.Drawing.Point(20, 40)
        Me.LineShape42.EndPoint = New System.Drawing.Point(20, 60)
        Me.RectangleShape8.Location = New System.Drawing.Point(26, 8)
        Me.RectangleShape8.Size = New System.Drawing.Size(24, 24)
        Me.RectangleShape10.Location = New System.Drawing.Point(32, 8)
        Me.RectangleShape10.Size = New System.Drawing.Size(24, 24)
        Me.RectangleShape11.Location = New System.Drawing.Point(38, 8)
        Me.RectangleShape11.Size = New System.Drawing.Size(24, 24)
        Me.LineShape47.StartPoint = New System.Drawing.Point(44, 40)
        Me.LineShape47.EndPoint = New System.Drawing.Point(44, 60)
        Me.LineShape46.StartPoint = New System.Drawing.Point(50, 40)
        Me.LineShape46.EndPoint = New System.Drawing.Point(50, 60)
        Me.LineShape44.StartPoint = New System.Drawing.Point(56, 40)
        Me.LineShape44.EndPoint = New System.Drawing.Point(56, 60)
        Me.LineShape43.StartPoint = New System.Drawing.Point(62, 40)
        Me.LineShape43.EndPoint = New System.Drawing.Point(62, 60)
        Me.LineShape41.StartPoint = New System.Drawing.Point(68, 40)
        Me.LineShape41.EndPoint = New System.Drawing.Point(68, 60)
        Me.LineShape40.StartPoint = New System.Drawing.Point(74, 40)
        Me.LineShape40.EndPoint = New System.Drawing.Point(74, 60)
        Me.LineShape38.StartPoint = New System.Drawing.Point(80, 40)
        Me.LineShape38.EndPoint = New System.Drawing.Point(80, 60)
        Me.LineShape36.StartPoint = New System.Drawing.Point(86, 40)
        Me.LineShape36.EndPoint = New System.Drawing.Point(86, 60)
        Me.RectangleShape9.Location = New System.Drawing.Point(92, 8)
        Me.RectangleShape9.Size = New System.Drawing.Size(24, 24)
        Me.LineShape18.StartPoint = New System.Drawing.Point(98, 40)
        Me.LineShape18.EndPoint = New System.Drawing.Point(98, 60)
        Me.LineShape17.StartPoint = New System.Drawing.Point(104, 40)
        Me.LineShape17.EndPoint = New System.Drawing.Point(104, 60)
        Me.LineShape21.StartPoint = New System.Drawing.Point(110, 40)
        Me.LineShape21.EndPoint = New System.Drawing.Point(110, 60)
        Me.LineShape20.StartPoint = New System.Drawing.Point(116, 40)
        Me.LineShape20.EndPoint = New System.Drawing.Point(116, 60)
        Me.LineShape19.StartPoint = New System.Drawing.Point(122, 40)
        Me.LineShape19.EndPoint = New System.Drawing.Point(122, 60)
        Me.LineShape25.StartPoint = New System.Drawing.Point(128, 40)
        Me.LineShape25.EndPoint = New System.Drawing.Point(128, 60)
        Me.LineShape24.StartPoint = New System.Drawing.Point(134, 40)
        Me.LineShape24.EndPoint = New System.Drawing.Point(134, 60)
        Me.LineShape23.StartPoint = New System.Drawing.Point(140, 40)
        Me.LineShape23.EndPoint = New System.Drawing.Point(140, 60)
        Me.LineShape12.StartPoint = New System.Drawing.Point(146, 40)
        Me.LineShape12.EndPoint = New System.Drawing.Point(146, 60)
        Me.LineShape9.StartPoint = New System.Drawing.Point(152, 40)
        Me.LineShape9.EndPoint = New System.Drawing.Point(152, 60)
        Me.LineShape63.StartPoint = New System.Drawing.Point(158, 40)
        Me.LineShape63.EndPoint = New System.Drawing.Point(158, 60)
        Me.LineShape62.StartPoint = New System.Drawing.Point(164, 40)
        Me.LineShape62.EndPoint = New System.Drawing.Point(164, 60)
        Me.LineShape61.StartPoint = New System.Drawing.Point(170, 40)
        Me.LineShape61.EndPoint = New System.Drawing.Point(170, 60)
        Me.LineShape60.StartPoint = New System.Drawing.Point(176, 40)
        Me.LineShape60.EndPoint = New System.Drawing.Point(176, 60)
        Me.LineShape59.StartPoint = New System.Drawing.Point(182, 40)
        Me.LineShape59.EndPoint = New System.Drawing.Point(182, 60)
        Me.LineShape32.StartPoint = New System.Drawing.Point(188, 40)
        Me.LineShape32.EndPoint = New System.Drawing.Point(188, 60)
        Me.LineShape31.StartPoint = New System.Drawing.Point(194, 40)
        Me.LineShape31.EndPoint = New System.Drawing.Point(194, 60)
        Me.ShapeContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1, Me.LineShape29, Me.LineShape28, Me.LineShape15, Me.LineShape16, Me.LineShape22, Me.LineShape26, Me.LineShape27, Me.RectangleShape1, Me.LineShape34, Me.LineShape39, Me.LineShape48, Me.LineShape49, Me.LineShape50, Me.LineShape51, Me.RectangleShape2, Me.RectangleShape3, Me.RectangleShape4})
        Me.LineShape1.StartPoint = New System.Drawing.Point(8, 40)
        Me.LineShape1.EndPoint = New System.Drawing.Point(8, 60)
        Me.LineShape29.StartPoint = New System.Drawing.Point(14, 40)
        Me.LineShape29.EndPoint = New System.Drawing.Point(14, 60)
        Me.LineShape28.StartPoint = New System.Drawing.Point(20, 40)
        Me.LineShape28.EndPoint = New System.Drawing.Point(20, 60)
        Me.LineShape15.StartPoint = New System.Drawing.Point(26, 40)
        Me.LineShape15.EndPoint = New System.Drawing.Point(26, 60)
        Me.LineShape16.StartPoint = New System.Drawing.Point(32, 40)
        Me.LineShape16.EndPoint = New System.Drawing.Point(32, 60)
        Me.LineShape22.StartPoint = New System.Drawing.Point(38, 40)
        Me.LineShape22.EndPoint = New System.Drawing.Point(38, 60)
        Me.LineShape26.StartPoint = New System.Drawing.Point(44, 40)
        Me.LineShape26.EndPoint = New System.Drawing.Point(44, 60)
        Me.LineShape27.StartPoint = New System.Drawing.Point(50, 40)
        Me.LineShape27.EndPoint = New System.Drawing.Point(50, 60)
        Me.RectangleShape1.Location = New System.Drawing.Point(56, 8)
        Me.RectangleShape1.Size = New System.Drawing.Size(24, 24)
        Me.LineShape34.StartPoint = New System.Drawing.Point(62, 40)
        Me.LineShape34.EndPoint = New System.Drawing.Point(62, 60)
        Me.LineShape39.StartPoint = New System.Drawing.Point(68, 40)
        Me.LineShape39.EndPoint = New System.Drawing.Point(68, 60)
        Me.LineShape48.StartPoint = New System.Drawing.Point(74, 40)
        Me.LineShape48.EndPoint = New System.Drawing.Point(74, 60)
        Me.LineShape49.StartPoint = New System.Drawing.Point(80, 40)
        Me.LineShape49.EndPoint = New System.Drawing.Point(80, 60)
        Me.LineShape50.StartPoint = New System.Drawing.Point(86, 40)
        Me.LineShape50.EndPoint = New System.Drawing.Point(86, 60)
        Me.LineShape51.StartPoint = New System.Drawing.Point(92, 40)
        Me.LineShape51.EndPoint = New System.Drawing.Point(92, 60)
        Me.RectangleShape2.Location = New System.Drawing.Point(98, 8)
        Me.RectangleShape2.Size = New System.Drawing.Size(24, 24)
        Me.RectangleShape3.Location = New System.Drawing.Point(104, 8)
        Me.RectangleShape3.Size = New System.Drawing.Size(24, 24)
        Me.RectangleShape4.Location = New System.Drawing.Point(110, 8)
        Me.RectangleShape4.Size = New System.Drawing.Size(24, 24)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.ButtonX1
        Me.ClientSize = New System.Drawing.Size(946, 626)
        Me.Controls.Add(Me.MainLayout)
        Me.Controls.Add(Me.FooterLayout)
        Me.Controls.Add(Me.ExpandablePanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Znaczniki_UCHIDA"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Znaczniki_UCHIDA"
        Me.MainLayout.ResumeLayout(False)
        Me.GroupPanel1.ResumeLayout(False)
        Me.tlp_Znaczniki.ResumeLayout(False)
        Me.FooterLayout.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.ButtonLayout.ResumeLayout(False)
        Me.ExpandablePanel1.ResumeLayout(False)
        Me.RootLayout.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.nud_OdstepKolumny, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_OdstepWiersze, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ActionLayout.ResumeLayout(False)
        Me.tlp_DefinicjaElementu.ResumeLayout(False)
        Me.PrimaryGroup.ResumeLayout(False)
        Me.HeaderLayout.ResumeLayout(False)
        CType(Me.nud_H1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_H, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_H2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SecondaryGroup.ResumeLayout(False)
        Me.OptionsLayout.ResumeLayout(False)
        CType(Me.nud_V1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_V, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_V2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlp_Rysunki.ResumeLayout(False)
        Me.Panel_LP.ResumeLayout(False)
        Me.Panel_S.ResumeLayout(False)
        Me.ContentLayout.ResumeLayout(False)
        Me.SummaryLayout.ResumeLayout(False)
        Me.DetailLayout.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TitleLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents Panel_LP As System.Windows.Forms.Panel
    Friend WithEvents DescriptionLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents NameLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents StatusLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents TypeLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents ColorLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents MainLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SizeLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents FirstLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents SuperTooltip1 As DevComponents.DotNetBar.SuperTooltip
    Friend WithEvents SB_RysujElement As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents WidthLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents OffsetLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents ScaleLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents HorizontalSwitchOne As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents HorizontalSwitch As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents HorizontalSwitchTwo As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ContentLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents FooterLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents VerticalSwitchOne As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents VerticalSwitchTwo As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents VerticalSwitch As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ButtonLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ActionLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OptionsLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PinCheckBox As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents LockCheckBox As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents SummaryLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents HeaderLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DetailLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlp_DefinicjaElementu As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CaptionLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents HeadingLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents SB_ElementNr2 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents PrimaryGroup As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents SecondaryGroup As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents RootLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SB_Wycentrowany As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents Panel_S As System.Windows.Forms.Panel
    Friend WithEvents NoteLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents HintLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents DetailsLabel As DevComponents.DotNetBar.LabelX
End Class
End Namespace
