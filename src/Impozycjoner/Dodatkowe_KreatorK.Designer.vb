Namespace Impozycjoner
Partial Class Dodatkowe_KreatorK
    Inherits DevComponents.DotNetBar.Office2007Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dodatkowe_KreatorK))
        Me.PdfDocument1 = New O2S.Components.PDFView4NET.PDFDocument(Me._components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SuperTooltip1 = New DevComponents.DotNetBar.SuperTooltip()
        Me.nud_Top = New System.Windows.Forms.NumericUpDown()
        Me.nud_Left = New System.Windows.Forms.NumericUpDown()
        Me.nud_Bottom = New System.Windows.Forms.NumericUpDown()
        Me.nud_Right = New System.Windows.Forms.NumericUpDown()
        Me.nud_GruboscKreski = New System.Windows.Forms.NumericUpDown()
        Me.nud_Spad = New System.Windows.Forms.NumericUpDown()
        Me.btn_PodgladDniRoku = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_Zapisz = New DevComponents.DotNetBar.ButtonX()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupPanel3 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.tlp = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX17 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX14 = New DevComponents.DotNetBar.LabelX()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.nud_Boczek = New System.Windows.Forms.NumericUpDown()
        Me.LabelX25 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.nud_WysArkusz = New System.Windows.Forms.NumericUpDown()
        Me.nud_SzerArkusz = New System.Windows.Forms.NumericUpDown()
        Me.LabelX22 = New DevComponents.DotNetBar.LabelX()
        Me.nud_Glowka = New System.Windows.Forms.NumericUpDown()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.TableLayoutPanel35 = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_Bottom = New DevComponents.DotNetBar.ButtonX()
        Me.btn_CenterV = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Top = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.btn_Right = New DevComponents.DotNetBar.ButtonX()
        Me.nud_LP = New System.Windows.Forms.NumericUpDown()
        Me.btn_CenterH = New DevComponents.DotNetBar.ButtonX()
        Me.nud_GD = New System.Windows.Forms.NumericUpDown()
        Me.btn_Left = New DevComponents.DotNetBar.ButtonX()
        Me.nud_StopienPisma = New System.Windows.Forms.NumericUpDown()
        Me.btn_KolorWypelnienia = New DevComponents.DotNetBar.ButtonX()
        Me.MenuItem1 = New DevComponents.DotNetBar.ButtonItem()
        Me.PrimaryMenuItem = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem3 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem4 = New DevComponents.DotNetBar.ButtonItem()
        Me.ToolItem5 = New DevComponents.DotNetBar.ButtonItem()
        Me.ToolItem62 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem7 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem8 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem9 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem10 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem112 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem122 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem13 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem142 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem152 = New DevComponents.DotNetBar.ButtonItem()
        Me.bi16 = New DevComponents.DotNetBar.ButtonItem()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_ROK = New DevComponents.DotNetBar.ButtonX()
        Me.Year2015Item = New DevComponents.DotNetBar.ButtonItem()
        Me.Year2016Item = New DevComponents.DotNetBar.ButtonItem()
        Me.Year2017Item = New DevComponents.DotNetBar.ButtonItem()
        Me.Year2018Item = New DevComponents.DotNetBar.ButtonItem()
        Me.Year2019Item = New DevComponents.DotNetBar.ButtonItem()
        Me.Year2020Item = New DevComponents.DotNetBar.ButtonItem()
        Me.Year2021Item = New DevComponents.DotNetBar.ButtonItem()
        Me.Year2022Item = New DevComponents.DotNetBar.ButtonItem()
        Me.Year2023Item = New DevComponents.DotNetBar.ButtonItem()
        Me.Year2024Item = New DevComponents.DotNetBar.ButtonItem()
        Me.Year2025Item = New DevComponents.DotNetBar.ButtonItem()
        Me.Year2026Item = New DevComponents.DotNetBar.ButtonItem()
        Me.Year2027Item = New DevComponents.DotNetBar.ButtonItem()
        Me.Year2028Item = New DevComponents.DotNetBar.ButtonItem()
        Me.Year2029Item = New DevComponents.DotNetBar.ButtonItem()
        Me.Year2030Item = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonX_Otworz = New DevComponents.DotNetBar.ButtonX()
        Me.PageWidthOneItem = New DevComponents.DotNetBar.ButtonItem()
        Me.PageWidthTwoItem = New DevComponents.DotNetBar.ButtonItem()
        Me.PageWidthThreeItem = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem2 = New DevComponents.DotNetBar.ButtonItem()
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel()
        Me.GP_Powiekszenie = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_Szer = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.btn_Fit = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Wys = New DevComponents.DotNetBar.ButtonX()
        Me.Zoom100Button = New DevComponents.DotNetBar.ButtonX()
        Me.Zoom500Button = New DevComponents.DotNetBar.ButtonX()
        Me.nud_Zoom = New System.Windows.Forms.NumericUpDown()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.MonthButton12 = New DevComponents.DotNetBar.ButtonX()
        Me.MonthButton11 = New DevComponents.DotNetBar.ButtonX()
        Me.MonthButton10 = New DevComponents.DotNetBar.ButtonX()
        Me.MonthButton9 = New DevComponents.DotNetBar.ButtonX()
        Me.MonthButton8 = New DevComponents.DotNetBar.ButtonX()
        Me.MonthButton7 = New DevComponents.DotNetBar.ButtonX()
        Me.MonthButton6 = New DevComponents.DotNetBar.ButtonX()
        Me.MonthButton5 = New DevComponents.DotNetBar.ButtonX()
        Me.MonthButton4 = New DevComponents.DotNetBar.ButtonX()
        Me.MonthButton3 = New DevComponents.DotNetBar.ButtonX()
        Me.MonthButton2 = New DevComponents.DotNetBar.ButtonX()
        Me.MonthButton1 = New DevComponents.DotNetBar.ButtonX()
        Me.GP_Viewer = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Viewer = New O2S.Components.PDFView4NET.PDFPageView()
        Me.ExpandablePanel3 = New DevComponents.DotNetBar.ExpandablePanel()
        Me.TableLayoutPanel16 = New System.Windows.Forms.TableLayoutPanel()
        Me.ExpandablePanel1 = New DevComponents.DotNetBar.ExpandablePanel()
        Me.ItemContainer2 = New DevComponents.DotNetBar.ItemContainer()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonX_Wczytaj = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_Nowy = New DevComponents.DotNetBar.ButtonX()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonX_Wykonaj = New DevComponents.DotNetBar.ButtonX()
        Me.btn_SaveDefault = New DevComponents.DotNetBar.ButtonItem()
        Me.GP_PDF = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.ExpandablePanel2 = New DevComponents.DotNetBar.ExpandablePanel()
        Me.TableLayoutPanel17 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.cb_NameFont = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.btn_ElementTekstowy = New DevComponents.DotNetBar.ButtonX()
        Me.ToolItem1 = New DevComponents.DotNetBar.ButtonItem()
        Me.ToolItem2 = New DevComponents.DotNetBar.ButtonItem()
        Me.OptionsMenuItem = New DevComponents.DotNetBar.ButtonItem()
        Me.ToolItem4 = New DevComponents.DotNetBar.ButtonItem()
        Me.HelpMenuItem = New DevComponents.DotNetBar.ButtonItem()
        Me.ToolItem6 = New DevComponents.DotNetBar.ButtonItem()
        Me.ToolItem7 = New DevComponents.DotNetBar.ButtonItem()
        Me.ToolItem8 = New DevComponents.DotNetBar.ButtonItem()
        Me.ExitMenuItem = New DevComponents.DotNetBar.ButtonItem()
        Me.ToolItem10 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem11 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem12 = New DevComponents.DotNetBar.ButtonItem()
        Me.AboutMenuItem = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem14 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem15 = New DevComponents.DotNetBar.ButtonItem()
        Me.ExpandablePanel4 = New DevComponents.DotNetBar.ExpandablePanel()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_KolorRamki = New DevComponents.DotNetBar.ButtonX()
        Me.sb_RysujTabele = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.TableLayoutPanel23 = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.ExpandablePanel5 = New DevComponents.DotNetBar.ExpandablePanel()
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel()
        Me.sb_DniTygodniaKolorKolumn = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.sb_ImieninyKolorDnia = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.sb_DodajSpad = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.tlp_Spad = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.sb_GlowkaPodKolumnami = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.GroupPanel6 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.ItemContainer1 = New DevComponents.DotNetBar.ItemContainer()
        Me.ButtonItem1 = New DevComponents.DotNetBar.ButtonItem()
        Me.OpenFileDialog_GK = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog_GK = New System.Windows.Forms.SaveFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        CType(Me.nud_Top, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Left, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Bottom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Right, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_GruboscKreski, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Spad, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.GroupPanel3.SuspendLayout()
        Me.tlp.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.nud_Boczek, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_WysArkusz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_SzerArkusz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Glowka, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel35.SuspendLayout()
        CType(Me.nud_LP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_GD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_StopienPisma, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel15.SuspendLayout()
        Me.GP_Powiekszenie.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.nud_Zoom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.GP_Viewer.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ExpandablePanel3.SuspendLayout()
        Me.TableLayoutPanel16.SuspendLayout()
        Me.ExpandablePanel1.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        Me.TableLayoutPanel14.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.GP_PDF.SuspendLayout()
        Me.ExpandablePanel2.SuspendLayout()
        Me.TableLayoutPanel17.SuspendLayout()
        Me.GroupPanel1.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.ExpandablePanel4.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.TableLayoutPanel23.SuspendLayout()
        Me.ExpandablePanel5.SuspendLayout()
        Me.TableLayoutPanel12.SuspendLayout()
        Me.tlp_Spad.SuspendLayout()
        Me.GroupPanel6.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PdfDocument1
        '
        Me.PdfDocument1.Metadata = Nothing
        Me.PdfDocument1.PageLayout = O2S.Components.PDFView4NET.PDFPageLayout.SinglePage
        Me.PdfDocument1.PageMode = O2S.Components.PDFView4NET.PDFPageMode.UseNone
        Me.PdfDocument1.SerialNumber = "YOUR-PDFVIEW4NET-SERIAL-NUMBER"
        '
        'OpenFileDialog1
        '
        resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
        '
        'SuperTooltip1
        '
        Me.SuperTooltip1.DefaultFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        resources.ApplyResources(Me.SuperTooltip1, "SuperTooltip1")
        Me.SuperTooltip1.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        '
        'nud_Top
        '
        Me.nud_Top.DecimalPlaces = 1
        resources.ApplyResources(Me.nud_Top, "nud_Top")
        Me.nud_Top.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nud_Top.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_Top.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nud_Top.Name = "nud_Top"
        Me.SuperTooltip1.SetSuperTooltip(Me.nud_Top, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("nud_Top.SuperTooltip"), resources.GetString("nud_Top.SuperTooltip0"), resources.GetString("nud_Top.SuperTooltip1"), CType(resources.GetObject("nud_Top.SuperTooltip2"), System.Drawing.Image), CType(resources.GetObject("nud_Top.SuperTooltip3"), System.Drawing.Image), CType(resources.GetObject("nud_Top.SuperTooltip4"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("nud_Top.SuperTooltip5"), Boolean), CType(resources.GetObject("nud_Top.SuperTooltip6"), Boolean), CType(resources.GetObject("nud_Top.SuperTooltip7"), System.Drawing.Size)))
        Me.nud_Top.Value = New Decimal(New Integer() {13, 0, 0, 0})
        '
        'nud_Left
        '
        Me.nud_Left.DecimalPlaces = 1
        resources.ApplyResources(Me.nud_Left, "nud_Left")
        Me.nud_Left.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nud_Left.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_Left.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nud_Left.Name = "nud_Left"
        Me.SuperTooltip1.SetSuperTooltip(Me.nud_Left, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("nud_Left.SuperTooltip"), resources.GetString("nud_Left.SuperTooltip0"), resources.GetString("nud_Left.SuperTooltip1"), CType(resources.GetObject("nud_Left.SuperTooltip2"), System.Drawing.Image), CType(resources.GetObject("nud_Left.SuperTooltip3"), System.Drawing.Image), CType(resources.GetObject("nud_Left.SuperTooltip4"), DevComponents.DotNetBar.eTooltipColor)))
        Me.nud_Left.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'nud_Bottom
        '
        Me.nud_Bottom.DecimalPlaces = 1
        resources.ApplyResources(Me.nud_Bottom, "nud_Bottom")
        Me.nud_Bottom.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nud_Bottom.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_Bottom.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nud_Bottom.Name = "nud_Bottom"
        Me.SuperTooltip1.SetSuperTooltip(Me.nud_Bottom, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("nud_Bottom.SuperTooltip"), resources.GetString("nud_Bottom.SuperTooltip0"), resources.GetString("nud_Bottom.SuperTooltip1"), CType(resources.GetObject("nud_Bottom.SuperTooltip2"), System.Drawing.Image), CType(resources.GetObject("nud_Bottom.SuperTooltip3"), System.Drawing.Image), CType(resources.GetObject("nud_Bottom.SuperTooltip4"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("nud_Bottom.SuperTooltip5"), Boolean), CType(resources.GetObject("nud_Bottom.SuperTooltip6"), Boolean), CType(resources.GetObject("nud_Bottom.SuperTooltip7"), System.Drawing.Size)))
        Me.nud_Bottom.Value = New Decimal(New Integer() {7, 0, 0, 0})
        '
        'nud_Right
        '
        Me.nud_Right.DecimalPlaces = 1
        resources.ApplyResources(Me.nud_Right, "nud_Right")
        Me.nud_Right.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nud_Right.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_Right.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nud_Right.Name = "nud_Right"
        Me.SuperTooltip1.SetSuperTooltip(Me.nud_Right, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("nud_Right.SuperTooltip"), resources.GetString("nud_Right.SuperTooltip0"), resources.GetString("nud_Right.SuperTooltip1"), CType(resources.GetObject("nud_Right.SuperTooltip2"), System.Drawing.Image), CType(resources.GetObject("nud_Right.SuperTooltip3"), System.Drawing.Image), CType(resources.GetObject("nud_Right.SuperTooltip4"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("nud_Right.SuperTooltip5"), Boolean), CType(resources.GetObject("nud_Right.SuperTooltip6"), Boolean), CType(resources.GetObject("nud_Right.SuperTooltip7"), System.Drawing.Size)))
        Me.nud_Right.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'nud_GruboscKreski
        '
        Me.nud_GruboscKreski.DecimalPlaces = 1
        resources.ApplyResources(Me.nud_GruboscKreski, "nud_GruboscKreski")
        Me.nud_GruboscKreski.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nud_GruboscKreski.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_GruboscKreski.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nud_GruboscKreski.Name = "nud_GruboscKreski"
        Me.SuperTooltip1.SetSuperTooltip(Me.nud_GruboscKreski, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("nud_GruboscKreski.SuperTooltip"), resources.GetString("nud_GruboscKreski.SuperTooltip0"), resources.GetString("nud_GruboscKreski.SuperTooltip1"), CType(resources.GetObject("nud_GruboscKreski.SuperTooltip2"), System.Drawing.Image), CType(resources.GetObject("nud_GruboscKreski.SuperTooltip3"), System.Drawing.Image), CType(resources.GetObject("nud_GruboscKreski.SuperTooltip4"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("nud_GruboscKreski.SuperTooltip5"), Boolean), CType(resources.GetObject("nud_GruboscKreski.SuperTooltip6"), Boolean), CType(resources.GetObject("nud_GruboscKreski.SuperTooltip7"), System.Drawing.Size)))
        Me.nud_GruboscKreski.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'nud_Spad
        '
        resources.ApplyResources(Me.nud_Spad, "nud_Spad")
        Me.nud_Spad.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_Spad.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_Spad.Name = "nud_Spad"
        Me.SuperTooltip1.SetSuperTooltip(Me.nud_Spad, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("nud_Spad.SuperTooltip"), resources.GetString("nud_Spad.SuperTooltip0"), resources.GetString("nud_Spad.SuperTooltip1"), CType(resources.GetObject("nud_Spad.SuperTooltip2"), System.Drawing.Image), CType(resources.GetObject("nud_Spad.SuperTooltip3"), System.Drawing.Image), CType(resources.GetObject("nud_Spad.SuperTooltip4"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("nud_Spad.SuperTooltip5"), Boolean), CType(resources.GetObject("nud_Spad.SuperTooltip6"), Boolean), CType(resources.GetObject("nud_Spad.SuperTooltip7"), System.Drawing.Size)))
        Me.nud_Spad.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'btn_PodgladDniRoku
        '
        Me.btn_PodgladDniRoku.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.btn_PodgladDniRoku.AntiAlias = True
        Me.btn_PodgladDniRoku.BackColor = System.Drawing.Color.Transparent
        Me.btn_PodgladDniRoku.Checked = True
        Me.btn_PodgladDniRoku.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_PodgladDniRoku.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_PodgladDniRoku, "btn_PodgladDniRoku")
        Me.btn_PodgladDniRoku.Name = "btn_PodgladDniRoku"
        Me.btn_PodgladDniRoku.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.SuperTooltip1.SetSuperTooltip(Me.btn_PodgladDniRoku, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("btn_PodgladDniRoku.SuperTooltip"), resources.GetString("btn_PodgladDniRoku.SuperTooltip0"), resources.GetString("btn_PodgladDniRoku.SuperTooltip1"), CType(resources.GetObject("btn_PodgladDniRoku.SuperTooltip2"), System.Drawing.Image), CType(resources.GetObject("btn_PodgladDniRoku.SuperTooltip3"), System.Drawing.Image), CType(resources.GetObject("btn_PodgladDniRoku.SuperTooltip4"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("btn_PodgladDniRoku.SuperTooltip5"), Boolean), CType(resources.GetObject("btn_PodgladDniRoku.SuperTooltip6"), Boolean), CType(resources.GetObject("btn_PodgladDniRoku.SuperTooltip7"), System.Drawing.Size)))
        Me.btn_PodgladDniRoku.Symbol = ""
        '
        'ButtonX_Zapisz
        '
        Me.ButtonX_Zapisz.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Zapisz.Checked = True
        Me.ButtonX_Zapisz.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX_Zapisz, "ButtonX_Zapisz")
        Me.ButtonX_Zapisz.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ButtonX_Zapisz.Name = "ButtonX_Zapisz"
        Me.ButtonX_Zapisz.ShowSubItems = False
        Me.ButtonX_Zapisz.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.ButtonX_Zapisz.Symbol = ""
        Me.ButtonX_Zapisz.SymbolSize = 14.0!
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.GroupPanel3, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel5, 0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'GroupPanel3
        '
        Me.GroupPanel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel3.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.GroupPanel3.Controls.Add(Me.tlp)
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
        'tlp
        '
        resources.ApplyResources(Me.tlp, "tlp")
        Me.tlp.Controls.Add(Me.LabelX11, 1, 0)
        Me.tlp.Controls.Add(Me.nud_Bottom, 5, 0)
        Me.tlp.Controls.Add(Me.LabelX9, 4, 0)
        Me.tlp.Controls.Add(Me.LabelX17, 1, 1)
        Me.tlp.Controls.Add(Me.LabelX14, 4, 1)
        Me.tlp.Controls.Add(Me.nud_Right, 5, 1)
        Me.tlp.Controls.Add(Me.nud_Left, 2, 1)
        Me.tlp.Controls.Add(Me.nud_Top, 2, 0)
        Me.tlp.Name = "tlp"
        '
        'LabelX11
        '
        resources.ApplyResources(Me.LabelX11, "LabelX11")
        Me.LabelX11.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.LabelX11.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX9
        '
        resources.ApplyResources(Me.LabelX9, "LabelX9")
        Me.LabelX9.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.LabelX9.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX17
        '
        resources.ApplyResources(Me.LabelX17, "LabelX17")
        Me.LabelX17.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX17.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX17.Name = "LabelX17"
        Me.LabelX17.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX14
        '
        resources.ApplyResources(Me.LabelX14, "LabelX14")
        Me.LabelX14.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX14.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX14.Name = "LabelX14"
        Me.LabelX14.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'TableLayoutPanel5
        '
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.nud_Boczek, 2, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.LabelX25, 1, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.LabelX3, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.nud_WysArkusz, 2, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.nud_SzerArkusz, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.LabelX22, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.nud_Glowka, 2, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.LabelX6, 1, 3)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'nud_Boczek
        '
        Me.nud_Boczek.DecimalPlaces = 1
        resources.ApplyResources(Me.nud_Boczek, "nud_Boczek")
        Me.nud_Boczek.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nud_Boczek.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_Boczek.Name = "nud_Boczek"
        Me.nud_Boczek.Value = New Decimal(New Integer() {25, 0, 0, 0})
        '
        'LabelX25
        '
        resources.ApplyResources(Me.LabelX25, "LabelX25")
        '
        '
        '
        Me.LabelX25.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX25.Name = "LabelX25"
        Me.LabelX25.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.LabelX25.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX3
        '
        resources.ApplyResources(Me.LabelX3, "LabelX3")
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.LabelX3.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'nud_WysArkusz
        '
        Me.nud_WysArkusz.DecimalPlaces = 1
        resources.ApplyResources(Me.nud_WysArkusz, "nud_WysArkusz")
        Me.nud_WysArkusz.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nud_WysArkusz.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_WysArkusz.Name = "nud_WysArkusz"
        Me.nud_WysArkusz.Value = New Decimal(New Integer() {138, 0, 0, 0})
        '
        'nud_SzerArkusz
        '
        Me.nud_SzerArkusz.DecimalPlaces = 1
        resources.ApplyResources(Me.nud_SzerArkusz, "nud_SzerArkusz")
        Me.nud_SzerArkusz.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nud_SzerArkusz.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_SzerArkusz.Name = "nud_SzerArkusz"
        Me.nud_SzerArkusz.Value = New Decimal(New Integer() {290, 0, 0, 0})
        '
        'LabelX22
        '
        resources.ApplyResources(Me.LabelX22, "LabelX22")
        '
        '
        '
        Me.LabelX22.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX22.Name = "LabelX22"
        Me.LabelX22.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.LabelX22.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'nud_Glowka
        '
        Me.nud_Glowka.DecimalPlaces = 1
        resources.ApplyResources(Me.nud_Glowka, "nud_Glowka")
        Me.nud_Glowka.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nud_Glowka.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_Glowka.Name = "nud_Glowka"
        Me.nud_Glowka.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'LabelX6
        '
        resources.ApplyResources(Me.LabelX6, "LabelX6")
        '
        '
        '
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.LabelX6.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'TableLayoutPanel35
        '
        resources.ApplyResources(Me.TableLayoutPanel35, "TableLayoutPanel35")
        Me.TableLayoutPanel35.Controls.Add(Me.btn_Bottom, 3, 2)
        Me.TableLayoutPanel35.Controls.Add(Me.btn_CenterV, 2, 2)
        Me.TableLayoutPanel35.Controls.Add(Me.btn_Top, 1, 2)
        Me.TableLayoutPanel35.Controls.Add(Me.LabelX10, 0, 2)
        Me.TableLayoutPanel35.Controls.Add(Me.LabelX4, 0, 1)
        Me.TableLayoutPanel35.Controls.Add(Me.btn_Right, 3, 1)
        Me.TableLayoutPanel35.Controls.Add(Me.nud_LP, 2, 0)
        Me.TableLayoutPanel35.Controls.Add(Me.btn_CenterH, 2, 1)
        Me.TableLayoutPanel35.Controls.Add(Me.nud_GD, 3, 0)
        Me.TableLayoutPanel35.Controls.Add(Me.btn_Left, 1, 1)
        Me.TableLayoutPanel35.Controls.Add(Me.nud_StopienPisma, 1, 0)
        Me.TableLayoutPanel35.Name = "TableLayoutPanel35"
        '
        'btn_Bottom
        '
        Me.btn_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.btn_Bottom.AntiAlias = True
        Me.btn_Bottom.AutoCheckOnClick = True
        Me.btn_Bottom.BackColor = System.Drawing.Color.Transparent
        Me.btn_Bottom.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_Bottom.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_Bottom, "btn_Bottom")
        Me.btn_Bottom.Name = "btn_Bottom"
        Me.btn_Bottom.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.btn_Bottom.Symbol = ""
        Me.btn_Bottom.SymbolSize = 12.0!
        '
        'btn_CenterV
        '
        Me.btn_CenterV.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.btn_CenterV.AntiAlias = True
        Me.btn_CenterV.AutoCheckOnClick = True
        Me.btn_CenterV.BackColor = System.Drawing.Color.Transparent
        Me.btn_CenterV.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_CenterV.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_CenterV, "btn_CenterV")
        Me.btn_CenterV.Name = "btn_CenterV"
        Me.btn_CenterV.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.btn_CenterV.Symbol = ""
        Me.btn_CenterV.SymbolSize = 12.0!
        '
        'btn_Top
        '
        Me.btn_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.btn_Top.AntiAlias = True
        Me.btn_Top.AutoCheckOnClick = True
        Me.btn_Top.BackColor = System.Drawing.Color.Transparent
        Me.btn_Top.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_Top.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_Top, "btn_Top")
        Me.btn_Top.Name = "btn_Top"
        Me.btn_Top.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.btn_Top.Symbol = ""
        Me.btn_Top.SymbolSize = 12.0!
        '
        'LabelX10
        '
        resources.ApplyResources(Me.LabelX10, "LabelX10")
        Me.LabelX10.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX4
        '
        resources.ApplyResources(Me.LabelX4, "LabelX4")
        Me.LabelX4.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'btn_Right
        '
        Me.btn_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.btn_Right.AntiAlias = True
        Me.btn_Right.AutoCheckOnClick = True
        Me.btn_Right.BackColor = System.Drawing.Color.Transparent
        Me.btn_Right.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_Right.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_Right, "btn_Right")
        Me.btn_Right.Name = "btn_Right"
        Me.btn_Right.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.btn_Right.Symbol = ""
        Me.btn_Right.SymbolSize = 12.0!
        '
        'nud_LP
        '
        Me.nud_LP.DecimalPlaces = 1
        resources.ApplyResources(Me.nud_LP, "nud_LP")
        Me.nud_LP.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nud_LP.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_LP.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.nud_LP.Name = "nud_LP"
        '
        'btn_CenterH
        '
        Me.btn_CenterH.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.btn_CenterH.AntiAlias = True
        Me.btn_CenterH.AutoCheckOnClick = True
        Me.btn_CenterH.BackColor = System.Drawing.Color.Transparent
        Me.btn_CenterH.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_CenterH.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_CenterH, "btn_CenterH")
        Me.btn_CenterH.Name = "btn_CenterH"
        Me.btn_CenterH.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.btn_CenterH.Symbol = ""
        Me.btn_CenterH.SymbolSize = 12.0!
        '
        'nud_GD
        '
        Me.nud_GD.DecimalPlaces = 1
        resources.ApplyResources(Me.nud_GD, "nud_GD")
        Me.nud_GD.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nud_GD.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_GD.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.nud_GD.Name = "nud_GD"
        '
        'btn_Left
        '
        Me.btn_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.btn_Left.AntiAlias = True
        Me.btn_Left.AutoCheckOnClick = True
        Me.btn_Left.BackColor = System.Drawing.Color.Transparent
        Me.btn_Left.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_Left.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_Left, "btn_Left")
        Me.btn_Left.Name = "btn_Left"
        Me.btn_Left.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.btn_Left.Symbol = ""
        Me.btn_Left.SymbolSize = 12.0!
        '
        'nud_StopienPisma
        '
        Me.nud_StopienPisma.DecimalPlaces = 1
        resources.ApplyResources(Me.nud_StopienPisma, "nud_StopienPisma")
        Me.nud_StopienPisma.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nud_StopienPisma.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_StopienPisma.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_StopienPisma.Name = "nud_StopienPisma"
        Me.nud_StopienPisma.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'btn_KolorWypelnienia
        '
        Me.btn_KolorWypelnienia.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_KolorWypelnienia.BackColor = System.Drawing.Color.Transparent
        Me.btn_KolorWypelnienia.Checked = True
        Me.btn_KolorWypelnienia.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btn_KolorWypelnienia, "btn_KolorWypelnienia")
        Me.btn_KolorWypelnienia.Name = "btn_KolorWypelnienia"
        Me.btn_KolorWypelnienia.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.btn_KolorWypelnienia.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_KolorWypelnienia.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.btn_KolorWypelnienia.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.MenuItem1, Me.PrimaryMenuItem, Me.MenuItem3, Me.MenuItem4, Me.ToolItem5, Me.ToolItem62, Me.MenuItem7, Me.MenuItem8, Me.MenuItem9, Me.MenuItem10, Me.MenuItem112, Me.MenuItem122, Me.MenuItem13, Me.MenuItem142, Me.MenuItem152, Me.bi16})
        Me.btn_KolorWypelnienia.SubItemsExpandWidth = 24
        '
        'MenuItem1
        '
        Me.MenuItem1.BeginGroup = True
        Me.MenuItem1.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.MenuItem1.Name = "bi1"
        Me.MenuItem1.Symbol = ""
        Me.MenuItem1.SymbolSize = 9.0!
        resources.ApplyResources(Me.MenuItem1, "bi1")
        '
        'PrimaryMenuItem
        '
        Me.PrimaryMenuItem.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.PrimaryMenuItem.GlobalItem = False
        Me.PrimaryMenuItem.Name = "bi2"
        Me.PrimaryMenuItem.Symbol = ""
        Me.PrimaryMenuItem.SymbolSize = 9.0!
        resources.ApplyResources(Me.PrimaryMenuItem, "bi2")
        '
        'MenuItem3
        '
        Me.MenuItem3.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.MenuItem3.Name = "bi3"
        Me.MenuItem3.Symbol = ""
        Me.MenuItem3.SymbolSize = 9.0!
        resources.ApplyResources(Me.MenuItem3, "bi3")
        '
        'MenuItem4
        '
        Me.MenuItem4.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.MenuItem4.Name = "bi4"
        Me.MenuItem4.Symbol = ""
        Me.MenuItem4.SymbolSize = 9.0!
        resources.ApplyResources(Me.MenuItem4, "bi4")
        '
        'ToolItem5
        '
        Me.ToolItem5.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ToolItem5.GlobalItem = False
        Me.ToolItem5.Name = "bi5"
        Me.ToolItem5.Symbol = ""
        Me.ToolItem5.SymbolSize = 9.0!
        resources.ApplyResources(Me.ToolItem5, "bi5")
        '
        'ToolItem62
        '
        Me.ToolItem62.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ToolItem62.GlobalItem = False
        Me.ToolItem62.Name = "bi6"
        Me.ToolItem62.Symbol = ""
        Me.ToolItem62.SymbolSize = 9.0!
        resources.ApplyResources(Me.ToolItem62, "bi6")
        '
        'MenuItem7
        '
        Me.MenuItem7.BeginGroup = True
        Me.MenuItem7.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.MenuItem7.GlobalItem = False
        Me.MenuItem7.Name = "bi7"
        Me.MenuItem7.Symbol = ""
        Me.MenuItem7.SymbolSize = 9.0!
        resources.ApplyResources(Me.MenuItem7, "bi7")
        '
        'MenuItem8
        '
        Me.MenuItem8.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.MenuItem8.GlobalItem = False
        Me.MenuItem8.Name = "bi8"
        Me.MenuItem8.Symbol = ""
        Me.MenuItem8.SymbolSize = 9.0!
        resources.ApplyResources(Me.MenuItem8, "bi8")
        '
        'MenuItem9
        '
        Me.MenuItem9.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.MenuItem9.Name = "bi9"
        Me.MenuItem9.Symbol = ""
        Me.MenuItem9.SymbolSize = 9.0!
        resources.ApplyResources(Me.MenuItem9, "bi9")
        '
        'MenuItem10
        '
        Me.MenuItem10.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.MenuItem10.Name = "bi10"
        Me.MenuItem10.Symbol = ""
        Me.MenuItem10.SymbolSize = 9.0!
        resources.ApplyResources(Me.MenuItem10, "bi10")
        '
        'MenuItem112
        '
        Me.MenuItem112.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.MenuItem112.Name = "bi11"
        Me.MenuItem112.Symbol = ""
        Me.MenuItem112.SymbolSize = 9.0!
        resources.ApplyResources(Me.MenuItem112, "bi11")
        '
        'MenuItem122
        '
        Me.MenuItem122.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.MenuItem122.GlobalItem = False
        Me.MenuItem122.Name = "bi12"
        Me.MenuItem122.Symbol = ""
        Me.MenuItem122.SymbolSize = 9.0!
        resources.ApplyResources(Me.MenuItem122, "bi12")
        '
        'MenuItem13
        '
        Me.MenuItem13.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.MenuItem13.Name = "bi13"
        Me.MenuItem13.Symbol = ""
        Me.MenuItem13.SymbolSize = 9.0!
        resources.ApplyResources(Me.MenuItem13, "bi13")
        '
        'MenuItem142
        '
        Me.MenuItem142.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.MenuItem142.GlobalItem = False
        Me.MenuItem142.Name = "bi14"
        Me.MenuItem142.Symbol = ""
        Me.MenuItem142.SymbolSize = 9.0!
        resources.ApplyResources(Me.MenuItem142, "bi14")
        '
        'MenuItem152
        '
        Me.MenuItem152.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.MenuItem152.GlobalItem = False
        Me.MenuItem152.Name = "bi15"
        Me.MenuItem152.Symbol = ""
        Me.MenuItem152.SymbolSize = 9.0!
        resources.ApplyResources(Me.MenuItem152, "bi15")
        '
        'bi16
        '
        Me.bi16.BeginGroup = True
        Me.bi16.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.bi16.GlobalItem = False
        Me.bi16.Name = "bi16"
        Me.bi16.Symbol = ""
        Me.bi16.SymbolSize = 9.0!
        resources.ApplyResources(Me.bi16, "bi16")
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.btn_ROK, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonX_Otworz, 0, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'btn_ROK
        '
        Me.btn_ROK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_ROK.BackColor = System.Drawing.Color.Transparent
        Me.btn_ROK.Checked = True
        Me.btn_ROK.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btn_ROK, "btn_ROK")
        Me.btn_ROK.Name = "btn_ROK"
        Me.btn_ROK.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.btn_ROK.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.btn_ROK.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.Year2015Item, Me.Year2016Item, Me.Year2017Item, Me.Year2018Item, Me.Year2019Item, Me.Year2020Item, Me.Year2021Item, Me.Year2022Item, Me.Year2023Item, Me.Year2024Item, Me.Year2025Item, Me.Year2026Item, Me.Year2027Item, Me.Year2028Item, Me.Year2029Item, Me.Year2030Item})
        Me.btn_ROK.SubItemsExpandWidth = 24
        Me.btn_ROK.SymbolSize = 15.0!
        '
        'Year2015Item
        '
        Me.Year2015Item.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.Year2015Item.Name = "r2015"
        Me.Year2015Item.SymbolSize = 9.0!
        resources.ApplyResources(Me.Year2015Item, "r2015")
        '
        'Year2016Item
        '
        Me.Year2016Item.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.Year2016Item.Name = "r2016"
        Me.Year2016Item.SymbolSize = 9.0!
        resources.ApplyResources(Me.Year2016Item, "r2016")
        '
        'Year2017Item
        '
        Me.Year2017Item.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.Year2017Item.Name = "r2017"
        Me.Year2017Item.SymbolSize = 9.0!
        resources.ApplyResources(Me.Year2017Item, "r2017")
        '
        'Year2018Item
        '
        Me.Year2018Item.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.Year2018Item.GlobalItem = False
        Me.Year2018Item.Name = "r2018"
        Me.Year2018Item.SymbolSize = 9.0!
        resources.ApplyResources(Me.Year2018Item, "r2018")
        '
        'Year2019Item
        '
        Me.Year2019Item.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.Year2019Item.Name = "r2019"
        resources.ApplyResources(Me.Year2019Item, "r2019")
        '
        'Year2020Item
        '
        Me.Year2020Item.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.Year2020Item.Name = "r2020"
        resources.ApplyResources(Me.Year2020Item, "r2020")
        '
        'Year2021Item
        '
        Me.Year2021Item.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.Year2021Item.Name = "r2021"
        resources.ApplyResources(Me.Year2021Item, "r2021")
        '
        'Year2022Item
        '
        Me.Year2022Item.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.Year2022Item.Name = "r2022"
        resources.ApplyResources(Me.Year2022Item, "r2022")
        '
        'Year2023Item
        '
        Me.Year2023Item.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.Year2023Item.Name = "r2023"
        resources.ApplyResources(Me.Year2023Item, "r2023")
        '
        'Year2024Item
        '
        Me.Year2024Item.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.Year2024Item.Name = "r2024"
        resources.ApplyResources(Me.Year2024Item, "r2024")
        '
        'Year2025Item
        '
        Me.Year2025Item.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.Year2025Item.Name = "r2025"
        resources.ApplyResources(Me.Year2025Item, "r2025")
        '
        'Year2026Item
        '
        Me.Year2026Item.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.Year2026Item.Name = "r2026"
        resources.ApplyResources(Me.Year2026Item, "r2026")
        '
        'Year2027Item
        '
        Me.Year2027Item.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.Year2027Item.Name = "r2027"
        resources.ApplyResources(Me.Year2027Item, "r2027")
        '
        'Year2028Item
        '
        Me.Year2028Item.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.Year2028Item.Name = "r2028"
        resources.ApplyResources(Me.Year2028Item, "r2028")
        '
        'Year2029Item
        '
        Me.Year2029Item.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.Year2029Item.Name = "r2029"
        resources.ApplyResources(Me.Year2029Item, "r2029")
        '
        'Year2030Item
        '
        Me.Year2030Item.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.Year2030Item.Name = "r2030"
        resources.ApplyResources(Me.Year2030Item, "r2030")
        '
        'ButtonX_Otworz
        '
        Me.ButtonX_Otworz.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Otworz.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_Otworz.Checked = True
        Me.ButtonX_Otworz.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX_Otworz, "ButtonX_Otworz")
        Me.ButtonX_Otworz.Name = "ButtonX_Otworz"
        Me.ButtonX_Otworz.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.ButtonX_Otworz.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.ButtonX_Otworz.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.PageWidthOneItem, Me.PageWidthTwoItem, Me.PageWidthThreeItem, Me.ButtonItem2})
        Me.ButtonX_Otworz.SubItemsExpandWidth = 24
        Me.ButtonX_Otworz.SymbolSize = 15.0!
        '
        'PageWidthOneItem
        '
        Me.PageWidthOneItem.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.PageWidthOneItem.Name = "pw1"
        Me.PageWidthOneItem.Symbol = ""
        Me.PageWidthOneItem.SymbolSize = 9.0!
        resources.ApplyResources(Me.PageWidthOneItem, "pw1")
        '
        'PageWidthTwoItem
        '
        Me.PageWidthTwoItem.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.PageWidthTwoItem.Name = "pw2"
        Me.PageWidthTwoItem.Symbol = ""
        Me.PageWidthTwoItem.SymbolSize = 9.0!
        resources.ApplyResources(Me.PageWidthTwoItem, "pw2")
        '
        'PageWidthThreeItem
        '
        Me.PageWidthThreeItem.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.PageWidthThreeItem.Name = "pw3"
        Me.PageWidthThreeItem.Symbol = ""
        Me.PageWidthThreeItem.SymbolSize = 9.0!
        resources.ApplyResources(Me.PageWidthThreeItem, "pw3")
        '
        'ButtonItem2
        '
        Me.ButtonItem2.BeginGroup = True
        Me.ButtonItem2.GlobalItem = False
        Me.ButtonItem2.Name = "ButtonItem2"
        Me.ButtonItem2.Symbol = ""
        Me.ButtonItem2.SymbolSize = 12.0!
        resources.ApplyResources(Me.ButtonItem2, "ButtonItem2")
        '
        'TableLayoutPanel15
        '
        resources.ApplyResources(Me.TableLayoutPanel15, "TableLayoutPanel15")
        Me.TableLayoutPanel15.Controls.Add(Me.GP_Powiekszenie, 0, 1)
        Me.TableLayoutPanel15.Controls.Add(Me.GP_Viewer, 0, 0)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        '
        'GP_Powiekszenie
        '
        Me.GP_Powiekszenie.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_Powiekszenie.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_Powiekszenie.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.GP_Powiekszenie.Controls.Add(Me.TableLayoutPanel6)
        Me.GP_Powiekszenie.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GP_Powiekszenie, "GP_Powiekszenie")
        Me.GP_Powiekszenie.DrawTitleBox = False
        Me.GP_Powiekszenie.Name = "GP_Powiekszenie"
        '
        '
        '
        Me.GP_Powiekszenie.Style.BackColorGradientAngle = 90
        Me.GP_Powiekszenie.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Powiekszenie.Style.BorderBottomWidth = 1
        Me.GP_Powiekszenie.Style.BorderColor = System.Drawing.Color.Gray
        Me.GP_Powiekszenie.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Powiekszenie.Style.BorderLeftWidth = 1
        Me.GP_Powiekszenie.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Powiekszenie.Style.BorderRightWidth = 1
        Me.GP_Powiekszenie.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Powiekszenie.Style.BorderTopWidth = 1
        Me.GP_Powiekszenie.Style.CornerDiameter = 4
        Me.GP_Powiekszenie.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GP_Powiekszenie.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GP_Powiekszenie.Style.TextColor = System.Drawing.Color.Gray
        Me.GP_Powiekszenie.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GP_Powiekszenie.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GP_Powiekszenie.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GP_Powiekszenie.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel6
        '
        resources.ApplyResources(Me.TableLayoutPanel6, "TableLayoutPanel6")
        Me.TableLayoutPanel6.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.TableLayoutPanel9, 0, 1)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel2.Controls.Add(Me.btn_PodgladDniRoku, 7, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btn_Szer, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelX1, 6, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btn_Fit, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btn_Wys, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Zoom100Button, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Zoom500Button, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.nud_Zoom, 5, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'btn_Szer
        '
        Me.btn_Szer.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.btn_Szer.AntiAlias = True
        Me.btn_Szer.BackColor = System.Drawing.Color.Transparent
        Me.btn_Szer.Checked = True
        Me.btn_Szer.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btn_Szer, "btn_Szer")
        Me.btn_Szer.Name = "btn_Szer"
        Me.btn_Szer.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.btn_Szer.Symbol = ""
        Me.btn_Szer.SymbolSize = 12.0!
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
        Me.LabelX1.SingleLineColor = System.Drawing.Color.Black
        Me.LabelX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'btn_Fit
        '
        Me.btn_Fit.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.btn_Fit.AntiAlias = True
        Me.btn_Fit.BackColor = System.Drawing.Color.Transparent
        Me.btn_Fit.Checked = True
        Me.btn_Fit.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btn_Fit, "btn_Fit")
        Me.btn_Fit.Name = "btn_Fit"
        Me.btn_Fit.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.btn_Fit.Symbol = ""
        Me.btn_Fit.SymbolSize = 12.0!
        '
        'btn_Wys
        '
        Me.btn_Wys.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.btn_Wys.AntiAlias = True
        Me.btn_Wys.BackColor = System.Drawing.Color.Transparent
        Me.btn_Wys.Checked = True
        Me.btn_Wys.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btn_Wys, "btn_Wys")
        Me.btn_Wys.Name = "btn_Wys"
        Me.btn_Wys.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.btn_Wys.Symbol = ""
        Me.btn_Wys.SymbolSize = 12.0!
        '
        'Zoom100Button
        '
        Me.Zoom100Button.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.Zoom100Button.AntiAlias = True
        Me.Zoom100Button.BackColor = System.Drawing.Color.Transparent
        Me.Zoom100Button.Checked = True
        Me.Zoom100Button.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.Zoom100Button, "btn_100")
        Me.Zoom100Button.Name = "btn_100"
        Me.Zoom100Button.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        '
        'Zoom500Button
        '
        Me.Zoom500Button.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.Zoom500Button.AntiAlias = True
        Me.Zoom500Button.BackColor = System.Drawing.Color.Transparent
        Me.Zoom500Button.Checked = True
        Me.Zoom500Button.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.Zoom500Button, "btn_500")
        Me.Zoom500Button.Name = "btn_500"
        Me.Zoom500Button.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        '
        'nud_Zoom
        '
        resources.ApplyResources(Me.nud_Zoom, "nud_Zoom")
        Me.nud_Zoom.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_Zoom.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_Zoom.Name = "nud_Zoom"
        Me.nud_Zoom.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TableLayoutPanel9
        '
        resources.ApplyResources(Me.TableLayoutPanel9, "TableLayoutPanel9")
        Me.TableLayoutPanel9.Controls.Add(Me.MonthButton12, 11, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.MonthButton11, 10, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.MonthButton10, 9, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.MonthButton9, 8, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.MonthButton8, 7, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.MonthButton7, 6, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.MonthButton6, 5, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.MonthButton5, 4, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.MonthButton4, 3, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.MonthButton3, 2, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.MonthButton2, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.MonthButton1, 0, 0)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        '
        'MonthButton12
        '
        Me.MonthButton12.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.MonthButton12.AntiAlias = True
        Me.MonthButton12.AutoCheckOnClick = True
        Me.MonthButton12.BackColor = System.Drawing.Color.Transparent
        Me.MonthButton12.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.MonthButton12, "m12")
        Me.MonthButton12.Name = "m12"
        Me.MonthButton12.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        '
        'MonthButton11
        '
        Me.MonthButton11.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.MonthButton11.AntiAlias = True
        Me.MonthButton11.AutoCheckOnClick = True
        Me.MonthButton11.BackColor = System.Drawing.Color.Transparent
        Me.MonthButton11.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.MonthButton11, "m11")
        Me.MonthButton11.Name = "m11"
        Me.MonthButton11.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        '
        'MonthButton10
        '
        Me.MonthButton10.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.MonthButton10.AntiAlias = True
        Me.MonthButton10.AutoCheckOnClick = True
        Me.MonthButton10.BackColor = System.Drawing.Color.Transparent
        Me.MonthButton10.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.MonthButton10, "m10")
        Me.MonthButton10.Name = "m10"
        Me.MonthButton10.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        '
        'MonthButton9
        '
        Me.MonthButton9.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.MonthButton9.AntiAlias = True
        Me.MonthButton9.AutoCheckOnClick = True
        Me.MonthButton9.BackColor = System.Drawing.Color.Transparent
        Me.MonthButton9.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.MonthButton9, "m9")
        Me.MonthButton9.Name = "m9"
        Me.MonthButton9.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        '
        'MonthButton8
        '
        Me.MonthButton8.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.MonthButton8.AntiAlias = True
        Me.MonthButton8.AutoCheckOnClick = True
        Me.MonthButton8.BackColor = System.Drawing.Color.Transparent
        Me.MonthButton8.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.MonthButton8, "m8")
        Me.MonthButton8.Name = "m8"
        Me.MonthButton8.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        '
        'MonthButton7
        '
        Me.MonthButton7.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.MonthButton7.AntiAlias = True
        Me.MonthButton7.AutoCheckOnClick = True
        Me.MonthButton7.BackColor = System.Drawing.Color.Transparent
        Me.MonthButton7.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.MonthButton7, "m7")
        Me.MonthButton7.Name = "m7"
        Me.MonthButton7.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        '
        'MonthButton6
        '
        Me.MonthButton6.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.MonthButton6.AntiAlias = True
        Me.MonthButton6.AutoCheckOnClick = True
        Me.MonthButton6.BackColor = System.Drawing.Color.Transparent
        Me.MonthButton6.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.MonthButton6, "m6")
        Me.MonthButton6.Name = "m6"
        Me.MonthButton6.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        '
        'MonthButton5
        '
        Me.MonthButton5.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.MonthButton5.AntiAlias = True
        Me.MonthButton5.AutoCheckOnClick = True
        Me.MonthButton5.BackColor = System.Drawing.Color.Transparent
        Me.MonthButton5.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.MonthButton5, "m5")
        Me.MonthButton5.Name = "m5"
        Me.MonthButton5.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        '
        'MonthButton4
        '
        Me.MonthButton4.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.MonthButton4.AntiAlias = True
        Me.MonthButton4.AutoCheckOnClick = True
        Me.MonthButton4.BackColor = System.Drawing.Color.Transparent
        Me.MonthButton4.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.MonthButton4, "m4")
        Me.MonthButton4.Name = "m4"
        Me.MonthButton4.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        '
        'MonthButton3
        '
        Me.MonthButton3.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.MonthButton3.AntiAlias = True
        Me.MonthButton3.AutoCheckOnClick = True
        Me.MonthButton3.BackColor = System.Drawing.Color.Transparent
        Me.MonthButton3.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.MonthButton3, "m3")
        Me.MonthButton3.Name = "m3"
        Me.MonthButton3.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        '
        'MonthButton2
        '
        Me.MonthButton2.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.MonthButton2.AntiAlias = True
        Me.MonthButton2.AutoCheckOnClick = True
        Me.MonthButton2.BackColor = System.Drawing.Color.Transparent
        Me.MonthButton2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.MonthButton2, "m2")
        Me.MonthButton2.Name = "m2"
        Me.MonthButton2.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        '
        'MonthButton1
        '
        Me.MonthButton1.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.MonthButton1.AntiAlias = True
        Me.MonthButton1.AutoCheckOnClick = True
        Me.MonthButton1.BackColor = System.Drawing.Color.Transparent
        Me.MonthButton1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.MonthButton1, "m1")
        Me.MonthButton1.Name = "m1"
        Me.MonthButton1.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        '
        'GP_Viewer
        '
        Me.GP_Viewer.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_Viewer.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_Viewer.Controls.Add(Me.Panel2)
        Me.GP_Viewer.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GP_Viewer, "GP_Viewer")
        Me.GP_Viewer.DrawTitleBox = False
        Me.GP_Viewer.Name = "GP_Viewer"
        '
        '
        '
        Me.GP_Viewer.Style.BackColorGradientAngle = 90
        Me.GP_Viewer.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Viewer.Style.BorderBottomWidth = 1
        Me.GP_Viewer.Style.BorderColor = System.Drawing.Color.Gray
        Me.GP_Viewer.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Viewer.Style.BorderLeftWidth = 1
        Me.GP_Viewer.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Viewer.Style.BorderRightWidth = 1
        Me.GP_Viewer.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Viewer.Style.BorderTopWidth = 1
        Me.GP_Viewer.Style.CornerDiameter = 4
        Me.GP_Viewer.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GP_Viewer.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GP_Viewer.Style.TextColor = System.Drawing.Color.Gray
        Me.GP_Viewer.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GP_Viewer.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GP_Viewer.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GP_Viewer.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.Panel2.Controls.Add(Me.Viewer)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'Viewer
        '
        resources.ApplyResources(Me.Viewer, "Viewer")
        Me.Viewer.DefaultEllipseAnnotationBorderWidth = 1.0R
        Me.Viewer.DefaultInkAnnotationWidth = 1.0R
        Me.Viewer.DefaultRectangleAnnotationBorderWidth = 1.0R
        Me.Viewer.Document = Me.PdfDocument1
        Me.Viewer.DownscaleLargeImages = False
        Me.Viewer.EnableRepeatedKeys = False
        Me.Viewer.Name = "Viewer"
        Me.Viewer.PageNumber = 0
        Me.Viewer.RenderingProgressColor = System.Drawing.Color.Empty
        Me.Viewer.RequiredFormFieldHighlightColor = System.Drawing.Color.Empty
        Me.Viewer.ScrollPosition = New System.Drawing.Point(0, 0)
        Me.Viewer.SubstituteFonts = Nothing
        Me.Viewer.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.[Default]
        '
        'ExpandablePanel3
        '
        Me.ExpandablePanel3.CanvasColor = System.Drawing.SystemColors.Control
        Me.ExpandablePanel3.CollapseDirection = DevComponents.DotNetBar.eCollapseDirection.TopToBottom
        Me.ExpandablePanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.ExpandablePanel3.Controls.Add(Me.TableLayoutPanel16)
        Me.ExpandablePanel3.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.ExpandablePanel3, "ExpandablePanel3")
        Me.ExpandablePanel3.Expanded = False
        Me.ExpandablePanel3.ExpandedBounds = New System.Drawing.Rectangle(5, 241, 327, 95)
        Me.ExpandablePanel3.ExpandOnTitleClick = True
        Me.ExpandablePanel3.HideControlsWhenCollapsed = True
        Me.ExpandablePanel3.Name = "ExpandablePanel3"
        Me.ExpandablePanel3.ShowFocusRectangle = True
        Me.ExpandablePanel3.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel3.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandablePanel3.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ExpandablePanel3.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandablePanel3.Style.GradientAngle = 90
        Me.ExpandablePanel3.TabStop = True
        Me.ExpandablePanel3.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel3.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandablePanel3.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.ExpandablePanel3.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandablePanel3.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ExpandablePanel3.TitleStyle.GradientAngle = 90
        '
        'TableLayoutPanel16
        '
        resources.ApplyResources(Me.TableLayoutPanel16, "TableLayoutPanel16")
        Me.TableLayoutPanel16.Controls.Add(Me.btn_KolorWypelnienia, 0, 0)
        Me.TableLayoutPanel16.Name = "TableLayoutPanel16"
        '
        'ExpandablePanel1
        '
        Me.ExpandablePanel1.CanvasColor = System.Drawing.SystemColors.Control
        Me.ExpandablePanel1.CollapseDirection = DevComponents.DotNetBar.eCollapseDirection.TopToBottom
        Me.ExpandablePanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.ExpandablePanel1.Controls.Add(Me.TableLayoutPanel3)
        Me.ExpandablePanel1.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.ExpandablePanel1, "ExpandablePanel1")
        Me.ExpandablePanel1.Expanded = False
        Me.ExpandablePanel1.ExpandedBounds = New System.Drawing.Rectangle(5, 21, 345, 263)
        Me.ExpandablePanel1.ExpandOnTitleClick = True
        Me.ExpandablePanel1.HideControlsWhenCollapsed = True
        Me.ExpandablePanel1.Name = "ExpandablePanel1"
        Me.ExpandablePanel1.ShowFocusRectangle = True
        Me.ExpandablePanel1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandablePanel1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ExpandablePanel1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandablePanel1.Style.GradientAngle = 90
        Me.ExpandablePanel1.TabStop = True
        Me.ExpandablePanel1.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel1.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandablePanel1.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.ExpandablePanel1.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandablePanel1.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ExpandablePanel1.TitleStyle.GradientAngle = 90
        '
        'ItemContainer2
        '
        '
        '
        '
        Me.ItemContainer2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer2.Name = "ItemContainer2"
        '
        '
        '
        Me.ItemContainer2.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel11
        '
        resources.ApplyResources(Me.TableLayoutPanel11, "TableLayoutPanel11")
        Me.TableLayoutPanel11.Controls.Add(Me.TableLayoutPanel14, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.TableLayoutPanel7, 0, 4)
        Me.TableLayoutPanel11.Controls.Add(Me.GP_PDF, 0, 2)
        Me.TableLayoutPanel11.Controls.Add(Me.GroupPanel6, 0, 1)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        '
        'TableLayoutPanel14
        '
        resources.ApplyResources(Me.TableLayoutPanel14, "TableLayoutPanel14")
        Me.TableLayoutPanel14.Controls.Add(Me.ButtonX_Wczytaj, 1, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.ButtonX_Nowy, 0, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.ButtonX_Zapisz, 2, 0)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        '
        'ButtonX_Wczytaj
        '
        Me.ButtonX_Wczytaj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Wczytaj.Checked = True
        Me.ButtonX_Wczytaj.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX_Wczytaj, "ButtonX_Wczytaj")
        Me.ButtonX_Wczytaj.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ButtonX_Wczytaj.Name = "ButtonX_Wczytaj"
        Me.ButtonX_Wczytaj.ShowSubItems = False
        Me.ButtonX_Wczytaj.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.ButtonX_Wczytaj.Symbol = ""
        Me.ButtonX_Wczytaj.SymbolSize = 14.0!
        '
        'ButtonX_Nowy
        '
        Me.ButtonX_Nowy.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Nowy.Checked = True
        Me.ButtonX_Nowy.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX_Nowy, "ButtonX_Nowy")
        Me.ButtonX_Nowy.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ButtonX_Nowy.Name = "ButtonX_Nowy"
        Me.ButtonX_Nowy.ShowSubItems = False
        Me.ButtonX_Nowy.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.ButtonX_Nowy.Symbol = ""
        Me.ButtonX_Nowy.SymbolSize = 14.0!
        '
        'TableLayoutPanel7
        '
        resources.ApplyResources(Me.TableLayoutPanel7, "TableLayoutPanel7")
        Me.TableLayoutPanel7.Controls.Add(Me.ButtonX_Wykonaj, 0, 0)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        '
        'ButtonX_Wykonaj
        '
        Me.ButtonX_Wykonaj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Wykonaj.Checked = True
        Me.ButtonX_Wykonaj.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX_Wykonaj, "ButtonX_Wykonaj")
        Me.ButtonX_Wykonaj.Name = "ButtonX_Wykonaj"
        Me.ButtonX_Wykonaj.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.ButtonX_Wykonaj.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.ButtonX_Wykonaj.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_SaveDefault})
        Me.ButtonX_Wykonaj.SubItemsExpandWidth = 24
        '
        'btn_SaveDefault
        '
        Me.btn_SaveDefault.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.btn_SaveDefault.Name = "btn_SaveDefault"
        resources.ApplyResources(Me.btn_SaveDefault, "btn_SaveDefault")
        '
        'GP_PDF
        '
        Me.GP_PDF.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GP_PDF.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GP_PDF.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.GP_PDF.Controls.Add(Me.ExpandablePanel1)
        Me.GP_PDF.Controls.Add(Me.ExpandablePanel2)
        Me.GP_PDF.Controls.Add(Me.ExpandablePanel3)
        Me.GP_PDF.Controls.Add(Me.ExpandablePanel4)
        Me.GP_PDF.Controls.Add(Me.ExpandablePanel5)
        Me.GP_PDF.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GP_PDF, "GP_PDF")
        Me.GP_PDF.DrawTitleBox = False
        Me.GP_PDF.Name = "GP_PDF"
        '
        '
        '
        Me.GP_PDF.Style.BackColorGradientAngle = 90
        Me.GP_PDF.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_PDF.Style.BorderBottomWidth = 1
        Me.GP_PDF.Style.BorderColor = System.Drawing.Color.Gray
        Me.GP_PDF.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_PDF.Style.BorderLeftWidth = 1
        Me.GP_PDF.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_PDF.Style.BorderRightWidth = 1
        Me.GP_PDF.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_PDF.Style.BorderTopWidth = 1
        Me.GP_PDF.Style.CornerDiameter = 4
        Me.GP_PDF.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GP_PDF.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GP_PDF.Style.TextColor = System.Drawing.Color.Gray
        Me.GP_PDF.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GP_PDF.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GP_PDF.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GP_PDF.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'ExpandablePanel2
        '
        Me.ExpandablePanel2.CanvasColor = System.Drawing.SystemColors.Control
        Me.ExpandablePanel2.CollapseDirection = DevComponents.DotNetBar.eCollapseDirection.TopToBottom
        Me.ExpandablePanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.ExpandablePanel2.Controls.Add(Me.TableLayoutPanel17)
        Me.ExpandablePanel2.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.ExpandablePanel2, "ExpandablePanel2")
        Me.ExpandablePanel2.Expanded = False
        Me.ExpandablePanel2.ExpandedBounds = New System.Drawing.Rectangle(5, 85, 345, 235)
        Me.ExpandablePanel2.ExpandOnTitleClick = True
        Me.ExpandablePanel2.HideControlsWhenCollapsed = True
        Me.ExpandablePanel2.Name = "ExpandablePanel2"
        Me.ExpandablePanel2.ShowFocusRectangle = True
        Me.ExpandablePanel2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandablePanel2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ExpandablePanel2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandablePanel2.Style.GradientAngle = 90
        Me.ExpandablePanel2.TabStop = True
        Me.ExpandablePanel2.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel2.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandablePanel2.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.ExpandablePanel2.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandablePanel2.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ExpandablePanel2.TitleStyle.GradientAngle = 90
        '
        'TableLayoutPanel17
        '
        resources.ApplyResources(Me.TableLayoutPanel17, "TableLayoutPanel17")
        Me.TableLayoutPanel17.Controls.Add(Me.GroupPanel1, 0, 1)
        Me.TableLayoutPanel17.Controls.Add(Me.btn_ElementTekstowy, 0, 0)
        Me.TableLayoutPanel17.Name = "TableLayoutPanel17"
        '
        'GroupPanel1
        '
        resources.ApplyResources(Me.GroupPanel1, "GroupPanel1")
        Me.GroupPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel1.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.GroupPanel1.Controls.Add(Me.TableLayoutPanel4)
        Me.GroupPanel1.DisabledBackColor = System.Drawing.Color.Empty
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
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.cb_NameFont, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel35, 0, 1)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'cb_NameFont
        '
        Me.cb_NameFont.DisplayMember = "Text"
        resources.ApplyResources(Me.cb_NameFont, "cb_NameFont")
        Me.cb_NameFont.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cb_NameFont.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_NameFont.ForeColor = System.Drawing.Color.Black
        Me.cb_NameFont.Name = "cb_NameFont"
        Me.cb_NameFont.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        '
        'btn_ElementTekstowy
        '
        Me.btn_ElementTekstowy.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_ElementTekstowy.BackColor = System.Drawing.Color.Transparent
        Me.btn_ElementTekstowy.Checked = True
        Me.btn_ElementTekstowy.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btn_ElementTekstowy, "btn_ElementTekstowy")
        Me.btn_ElementTekstowy.Name = "btn_ElementTekstowy"
        Me.btn_ElementTekstowy.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.btn_ElementTekstowy.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_ElementTekstowy.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.btn_ElementTekstowy.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ToolItem1, Me.ToolItem2, Me.OptionsMenuItem, Me.ToolItem4, Me.HelpMenuItem, Me.ToolItem6, Me.ToolItem7, Me.ToolItem8, Me.ExitMenuItem, Me.ToolItem10, Me.MenuItem11, Me.MenuItem12, Me.AboutMenuItem, Me.MenuItem14, Me.MenuItem15})
        Me.btn_ElementTekstowy.SubItemsExpandWidth = 24
        '
        'ToolItem1
        '
        Me.ToolItem1.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ToolItem1.GlobalItem = False
        Me.ToolItem1.Name = "be1"
        Me.ToolItem1.Symbol = ""
        Me.ToolItem1.SymbolSize = 9.0!
        resources.ApplyResources(Me.ToolItem1, "be1")
        '
        'ToolItem2
        '
        Me.ToolItem2.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ToolItem2.GlobalItem = False
        Me.ToolItem2.Name = "be2"
        Me.ToolItem2.Symbol = ""
        Me.ToolItem2.SymbolSize = 9.0!
        resources.ApplyResources(Me.ToolItem2, "be2")
        '
        'OptionsMenuItem
        '
        Me.OptionsMenuItem.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.OptionsMenuItem.GlobalItem = False
        Me.OptionsMenuItem.Name = "be3"
        Me.OptionsMenuItem.Symbol = ""
        Me.OptionsMenuItem.SymbolSize = 9.0!
        resources.ApplyResources(Me.OptionsMenuItem, "be3")
        '
        'ToolItem4
        '
        Me.ToolItem4.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ToolItem4.Name = "be4"
        Me.ToolItem4.Symbol = ""
        Me.ToolItem4.SymbolSize = 9.0!
        resources.ApplyResources(Me.ToolItem4, "be4")
        '
        'HelpMenuItem
        '
        Me.HelpMenuItem.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.HelpMenuItem.GlobalItem = False
        Me.HelpMenuItem.Name = "be5"
        Me.HelpMenuItem.Symbol = ""
        Me.HelpMenuItem.SymbolSize = 9.0!
        resources.ApplyResources(Me.HelpMenuItem, "be5")
        '
        'ToolItem6
        '
        Me.ToolItem6.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ToolItem6.Name = "be6"
        Me.ToolItem6.Symbol = ""
        Me.ToolItem6.SymbolSize = 9.0!
        resources.ApplyResources(Me.ToolItem6, "be6")
        '
        'ToolItem7
        '
        Me.ToolItem7.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ToolItem7.Name = "be7"
        Me.ToolItem7.Symbol = ""
        Me.ToolItem7.SymbolSize = 9.0!
        resources.ApplyResources(Me.ToolItem7, "be7")
        '
        'ToolItem8
        '
        Me.ToolItem8.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ToolItem8.GlobalItem = False
        Me.ToolItem8.Name = "be8"
        Me.ToolItem8.Symbol = ""
        Me.ToolItem8.SymbolSize = 9.0!
        resources.ApplyResources(Me.ToolItem8, "be8")
        '
        'ExitMenuItem
        '
        Me.ExitMenuItem.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ExitMenuItem.GlobalItem = False
        Me.ExitMenuItem.Name = "be9"
        Me.ExitMenuItem.Symbol = ""
        Me.ExitMenuItem.SymbolSize = 9.0!
        resources.ApplyResources(Me.ExitMenuItem, "be9")
        '
        'ToolItem10
        '
        Me.ToolItem10.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ToolItem10.GlobalItem = False
        Me.ToolItem10.Name = "be10"
        Me.ToolItem10.SplitButton = True
        Me.ToolItem10.Symbol = ""
        Me.ToolItem10.SymbolSize = 9.0!
        resources.ApplyResources(Me.ToolItem10, "be10")
        '
        'MenuItem11
        '
        Me.MenuItem11.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.MenuItem11.GlobalItem = False
        Me.MenuItem11.Name = "be11"
        Me.MenuItem11.Symbol = ""
        Me.MenuItem11.SymbolSize = 9.0!
        resources.ApplyResources(Me.MenuItem11, "be11")
        '
        'MenuItem12
        '
        Me.MenuItem12.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.MenuItem12.GlobalItem = False
        Me.MenuItem12.Name = "be12"
        Me.MenuItem12.Symbol = ""
        Me.MenuItem12.SymbolSize = 9.0!
        resources.ApplyResources(Me.MenuItem12, "be12")
        '
        'AboutMenuItem
        '
        Me.AboutMenuItem.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.AboutMenuItem.GlobalItem = False
        Me.AboutMenuItem.Name = "be13"
        Me.AboutMenuItem.Symbol = ""
        Me.AboutMenuItem.SymbolSize = 9.0!
        resources.ApplyResources(Me.AboutMenuItem, "be13")
        '
        'MenuItem14
        '
        Me.MenuItem14.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.MenuItem14.GlobalItem = False
        Me.MenuItem14.Name = "be14"
        Me.MenuItem14.Symbol = ""
        Me.MenuItem14.SymbolSize = 9.0!
        resources.ApplyResources(Me.MenuItem14, "be14")
        '
        'MenuItem15
        '
        Me.MenuItem15.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.MenuItem15.GlobalItem = False
        Me.MenuItem15.Name = "be15"
        Me.MenuItem15.Symbol = ""
        Me.MenuItem15.SymbolSize = 9.0!
        resources.ApplyResources(Me.MenuItem15, "be15")
        '
        'ExpandablePanel4
        '
        Me.ExpandablePanel4.CanvasColor = System.Drawing.SystemColors.Control
        Me.ExpandablePanel4.CollapseDirection = DevComponents.DotNetBar.eCollapseDirection.TopToBottom
        Me.ExpandablePanel4.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.ExpandablePanel4.Controls.Add(Me.TableLayoutPanel8)
        Me.ExpandablePanel4.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.ExpandablePanel4, "ExpandablePanel4")
        Me.ExpandablePanel4.Expanded = False
        Me.ExpandablePanel4.ExpandedBounds = New System.Drawing.Rectangle(5, 69, 327, 142)
        Me.ExpandablePanel4.ExpandOnTitleClick = True
        Me.ExpandablePanel4.HideControlsWhenCollapsed = True
        Me.ExpandablePanel4.Name = "ExpandablePanel4"
        Me.ExpandablePanel4.ShowFocusRectangle = True
        Me.ExpandablePanel4.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel4.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandablePanel4.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ExpandablePanel4.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandablePanel4.Style.GradientAngle = 90
        Me.ExpandablePanel4.TabStop = True
        Me.ExpandablePanel4.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel4.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandablePanel4.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.ExpandablePanel4.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandablePanel4.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ExpandablePanel4.TitleStyle.GradientAngle = 90
        '
        'TableLayoutPanel8
        '
        resources.ApplyResources(Me.TableLayoutPanel8, "TableLayoutPanel8")
        Me.TableLayoutPanel8.Controls.Add(Me.btn_KolorRamki, 0, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.sb_RysujTabele, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.TableLayoutPanel23, 0, 1)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        '
        'btn_KolorRamki
        '
        Me.btn_KolorRamki.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_KolorRamki.BackColor = System.Drawing.Color.Transparent
        Me.btn_KolorRamki.Checked = True
        Me.btn_KolorRamki.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btn_KolorRamki, "btn_KolorRamki")
        Me.btn_KolorRamki.Name = "btn_KolorRamki"
        Me.btn_KolorRamki.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.btn_KolorRamki.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_KolorRamki.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.btn_KolorRamki.SubItemsExpandWidth = 24
        '
        'sb_RysujTabele
        '
        Me.sb_RysujTabele.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.sb_RysujTabele.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_RysujTabele.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_RysujTabele, "sb_RysujTabele")
        Me.sb_RysujTabele.Name = "sb_RysujTabele"
        Me.sb_RysujTabele.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_RysujTabele.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        '
        'TableLayoutPanel23
        '
        resources.ApplyResources(Me.TableLayoutPanel23, "TableLayoutPanel23")
        Me.TableLayoutPanel23.Controls.Add(Me.LabelX5, 1, 0)
        Me.TableLayoutPanel23.Controls.Add(Me.nud_GruboscKreski, 2, 0)
        Me.TableLayoutPanel23.Name = "TableLayoutPanel23"
        '
        'LabelX5
        '
        resources.ApplyResources(Me.LabelX5, "LabelX5")
        Me.LabelX5.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.LabelX5.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'ExpandablePanel5
        '
        Me.ExpandablePanel5.CanvasColor = System.Drawing.SystemColors.Control
        Me.ExpandablePanel5.CollapseDirection = DevComponents.DotNetBar.eCollapseDirection.TopToBottom
        Me.ExpandablePanel5.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.ExpandablePanel5.Controls.Add(Me.TableLayoutPanel12)
        Me.ExpandablePanel5.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.ExpandablePanel5, "ExpandablePanel5")
        Me.ExpandablePanel5.Expanded = False
        Me.ExpandablePanel5.ExpandedBounds = New System.Drawing.Rectangle(5, 211, 327, 197)
        Me.ExpandablePanel5.ExpandOnTitleClick = True
        Me.ExpandablePanel5.HideControlsWhenCollapsed = True
        Me.ExpandablePanel5.Name = "ExpandablePanel5"
        Me.ExpandablePanel5.ShowFocusRectangle = True
        Me.ExpandablePanel5.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel5.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandablePanel5.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ExpandablePanel5.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandablePanel5.Style.GradientAngle = 90
        Me.ExpandablePanel5.TabStop = True
        Me.ExpandablePanel5.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel5.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandablePanel5.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.ExpandablePanel5.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandablePanel5.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ExpandablePanel5.TitleStyle.GradientAngle = 90
        '
        'TableLayoutPanel12
        '
        resources.ApplyResources(Me.TableLayoutPanel12, "TableLayoutPanel12")
        Me.TableLayoutPanel12.Controls.Add(Me.sb_DniTygodniaKolorKolumn, 0, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.sb_ImieninyKolorDnia, 0, 2)
        Me.TableLayoutPanel12.Controls.Add(Me.sb_DodajSpad, 0, 3)
        Me.TableLayoutPanel12.Controls.Add(Me.tlp_Spad, 0, 4)
        Me.TableLayoutPanel12.Controls.Add(Me.sb_GlowkaPodKolumnami, 0, 0)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        '
        'sb_DniTygodniaKolorKolumn
        '
        Me.sb_DniTygodniaKolorKolumn.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.sb_DniTygodniaKolorKolumn.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_DniTygodniaKolorKolumn.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_DniTygodniaKolorKolumn, "sb_DniTygodniaKolorKolumn")
        Me.sb_DniTygodniaKolorKolumn.Name = "sb_DniTygodniaKolorKolumn"
        Me.sb_DniTygodniaKolorKolumn.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_DniTygodniaKolorKolumn.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        '
        'sb_ImieninyKolorDnia
        '
        Me.sb_ImieninyKolorDnia.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.sb_ImieninyKolorDnia.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_ImieninyKolorDnia.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_ImieninyKolorDnia, "sb_ImieninyKolorDnia")
        Me.sb_ImieninyKolorDnia.Name = "sb_ImieninyKolorDnia"
        Me.sb_ImieninyKolorDnia.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_ImieninyKolorDnia.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        '
        'sb_DodajSpad
        '
        Me.sb_DodajSpad.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.sb_DodajSpad.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_DodajSpad.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_DodajSpad, "sb_DodajSpad")
        Me.sb_DodajSpad.Name = "sb_DodajSpad"
        Me.sb_DodajSpad.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_DodajSpad.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.sb_DodajSpad.Value = True
        Me.sb_DodajSpad.ValueObject = "Y"
        '
        'tlp_Spad
        '
        resources.ApplyResources(Me.tlp_Spad, "tlp_Spad")
        Me.tlp_Spad.Controls.Add(Me.LabelX2, 1, 0)
        Me.tlp_Spad.Controls.Add(Me.nud_Spad, 2, 0)
        Me.tlp_Spad.Name = "tlp_Spad"
        '
        'LabelX2
        '
        resources.ApplyResources(Me.LabelX2, "LabelX2")
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'sb_GlowkaPodKolumnami
        '
        Me.sb_GlowkaPodKolumnami.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.sb_GlowkaPodKolumnami.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_GlowkaPodKolumnami.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_GlowkaPodKolumnami, "sb_GlowkaPodKolumnami")
        Me.sb_GlowkaPodKolumnami.Name = "sb_GlowkaPodKolumnami"
        Me.sb_GlowkaPodKolumnami.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_GlowkaPodKolumnami.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        '
        'GroupPanel6
        '
        Me.GroupPanel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GroupPanel6.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GroupPanel6.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.GroupPanel6.Controls.Add(Me.TableLayoutPanel1)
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
        'ItemContainer1
        '
        '
        '
        '
        Me.ItemContainer1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer1.Name = "ItemContainer1"
        '
        '
        '
        Me.ItemContainer1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'ButtonItem1
        '
        Me.ButtonItem1.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ButtonItem1.GlobalItem = False
        Me.ButtonItem1.Name = "ButtonItem1"
        Me.ButtonItem1.Symbol = ""
        Me.ButtonItem1.SymbolSize = 9.0!
        resources.ApplyResources(Me.ButtonItem1, "ButtonItem1")
        '
        'OpenFileDialog_GK
        '
        resources.ApplyResources(Me.OpenFileDialog_GK, "OpenFileDialog_GK")
        '
        'SaveFileDialog_GK
        '
        Me.SaveFileDialog_GK.DefaultExt = "pdf"
        resources.ApplyResources(Me.SaveFileDialog_GK, "SaveFileDialog_GK")
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "pdf"
        resources.ApplyResources(Me.SaveFileDialog1, "SaveFileDialog1")
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TableLayoutPanel15)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TableLayoutPanel11)
        '
        'Dodatkowe_KreatorK
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CaptionFont = New System.Drawing.Font("Segoe UI", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.SplitContainer1)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.MinimizeBox = False
        Me.Name = "Dodatkowe_KreatorK"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        CType(Me.nud_Top, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Left, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Bottom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Right, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_GruboscKreski, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Spad, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.GroupPanel3.ResumeLayout(False)
        Me.GroupPanel3.PerformLayout()
        Me.tlp.ResumeLayout(False)
        Me.tlp.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        CType(Me.nud_Boczek, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_WysArkusz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_SzerArkusz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Glowka, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel35.ResumeLayout(False)
        Me.TableLayoutPanel35.PerformLayout()
        CType(Me.nud_LP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_GD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_StopienPisma, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel15.ResumeLayout(False)
        Me.GP_Powiekszenie.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.nud_Zoom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.GP_Viewer.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ExpandablePanel3.ResumeLayout(False)
        Me.ExpandablePanel3.PerformLayout()
        Me.TableLayoutPanel16.ResumeLayout(False)
        Me.ExpandablePanel1.ResumeLayout(False)
        Me.ExpandablePanel1.PerformLayout()
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel11.PerformLayout()
        Me.TableLayoutPanel14.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.GP_PDF.ResumeLayout(False)
        Me.ExpandablePanel2.ResumeLayout(False)
        Me.ExpandablePanel2.PerformLayout()
        Me.TableLayoutPanel17.ResumeLayout(False)
        Me.TableLayoutPanel17.PerformLayout()
        Me.GroupPanel1.ResumeLayout(False)
        Me.GroupPanel1.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.ExpandablePanel4.ResumeLayout(False)
        Me.ExpandablePanel4.PerformLayout()
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        Me.TableLayoutPanel23.ResumeLayout(False)
        Me.TableLayoutPanel23.PerformLayout()
        Me.ExpandablePanel5.ResumeLayout(False)
        Me.ExpandablePanel5.PerformLayout()
        Me.TableLayoutPanel12.ResumeLayout(False)
        Me.TableLayoutPanel12.PerformLayout()
        Me.tlp_Spad.ResumeLayout(False)
        Me.tlp_Spad.PerformLayout()
        Me.GroupPanel6.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
