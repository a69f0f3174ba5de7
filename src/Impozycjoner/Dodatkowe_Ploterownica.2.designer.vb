Namespace Impozycjoner
Partial Class Dodatkowe_Ploterownica
    Inherits DevComponents.DotNetBar.Office2007Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dodatkowe_Ploterownica))
        Me.PdfDocument1 = New O2S.Components.PDFView4NET.PDFDocument(Me._components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.SuperTooltip1 = New DevComponents.DotNetBar.SuperTooltip
        Me.ButtonX2 = New DevComponents.DotNetBar.ButtonX
        Me.btn_ZmianaRozmiaru = New DevComponents.DotNetBar.ButtonX
        Me.nud_DlugoscMarkera = New System.Windows.Forms.NumericUpDown
        Me.nud_GruboscMarkera = New System.Windows.Forms.NumericUpDown
        Me.nud_LMTop = New System.Windows.Forms.NumericUpDown
        Me.nud_LMBottom = New System.Windows.Forms.NumericUpDown
        Me.Button_PodgladTrue = New DevComponents.DotNetBar.ButtonX
        Me.ButtonX_Wykonaj = New DevComponents.DotNetBar.ButtonX
        Me.TableLayoutPanel13 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.nud_SzerKN = New System.Windows.Forms.NumericUpDown
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX
        Me.sb_KN = New DevComponents.DotNetBar.Controls.SwitchButton
        Me.sb_270 = New DevComponents.DotNetBar.Controls.SwitchButton
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel
        Me.btn_Odd = New DevComponents.DotNetBar.ButtonX
        Me.btn_Even = New DevComponents.DotNetBar.ButtonX
        Me.btn_All = New DevComponents.DotNetBar.ButtonX
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel
        Me.GP_PDF = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.TableLayoutPanel17 = New System.Windows.Forms.TableLayoutPanel
        Me.GroupPanel4 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel
        Me.btn_MarkerB = New DevComponents.DotNetBar.ButtonX
        Me.btn_MarkerD = New DevComponents.DotNetBar.ButtonX
        Me.btn_MarkerA = New DevComponents.DotNetBar.ButtonX
        Me.btn_MarkerC = New DevComponents.DotNetBar.ButtonX
        Me.btn_MarkerE = New DevComponents.DotNetBar.ButtonX
        Me.tlp1 = New System.Windows.Forms.TableLayoutPanel
        Me.lbl_OdstepMarkeryX = New DevComponents.DotNetBar.LabelX
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX
        Me.LabelX13 = New DevComponents.DotNetBar.LabelX
        Me.lbl_OdstepMarkeryY = New DevComponents.DotNetBar.LabelX
        Me.GP_ilosc_markerow = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.tlp_LiczbaMarkerow = New System.Windows.Forms.TableLayoutPanel
        Me.tlp = New System.Windows.Forms.TableLayoutPanel
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX
        Me.LabelX17 = New DevComponents.DotNetBar.LabelX
        Me.sb_MarkeryPosrednieDlugie = New DevComponents.DotNetBar.Controls.SwitchButton
        Me.TableLayoutPanel16 = New System.Windows.Forms.TableLayoutPanel
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX
        Me.dd = New DevComponents.DotNetBar.LabelX
        Me.LabelX18 = New DevComponents.DotNetBar.LabelX
        Me.btn_KolorMarkera = New DevComponents.DotNetBar.ButtonX
        Me.GP_NakladanePDF = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.TableLayoutPanel18 = New System.Windows.Forms.TableLayoutPanel
        Me.tlp_NakladanePDF = New System.Windows.Forms.TableLayoutPanel
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX
        Me.nud_MarginesCzolowy = New System.Windows.Forms.NumericUpDown
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX
        Me.LabelX15 = New DevComponents.DotNetBar.LabelX
        Me.nud_MarginesTylny = New System.Windows.Forms.NumericUpDown
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX
        Me.nud_MarginesLP = New System.Windows.Forms.NumericUpDown
        Me.TableLayoutPanel19 = New System.Windows.Forms.TableLayoutPanel
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX
        Me.LabelX16 = New DevComponents.DotNetBar.LabelX
        Me.nud_MM_X = New System.Windows.Forms.NumericUpDown
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX
        Me.LabelX19 = New DevComponents.DotNetBar.LabelX
        Me.nud_MM_Y = New System.Windows.Forms.NumericUpDown
        Me.GP_RozmiarNettoStrony = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.ButtonX_Otworz = New DevComponents.DotNetBar.ButtonX
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel
        Me.GroupPanel3 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel
        Me.nud_Filepage = New System.Windows.Forms.NumericUpDown
        Me.GP_Powiekszenie = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.btn_Szer = New DevComponents.DotNetBar.ButtonX
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX
        Me.btn_Fit = New DevComponents.DotNetBar.ButtonX
        Me.btn_Wys = New DevComponents.DotNetBar.ButtonX
        Me.btn_100 = New DevComponents.DotNetBar.ButtonX
        Me.btn_500 = New DevComponents.DotNetBar.ButtonX
        Me.nud_Zoom = New System.Windows.Forms.NumericUpDown
        Me.GP_PokazRozmiar = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel
        Me.sb_siatkaMM = New DevComponents.DotNetBar.Controls.SwitchButton
        Me.GP_Viewer = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.ContextMenuBar1 = New DevComponents.DotNetBar.ContextMenuBar
        Me.MenuPK_Margines_LP = New DevComponents.DotNetBar.ButtonItem
        Me.ItemContainer3 = New DevComponents.DotNetBar.ItemContainer
        Me.SliderItem3 = New DevComponents.DotNetBar.SliderItem
        Me.Viewer = New O2S.Components.PDFView4NET.PDFPageView
        Me.ItemContainer2 = New DevComponents.DotNetBar.ItemContainer
        Me.ItemContainer1 = New DevComponents.DotNetBar.ItemContainer
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        CType(Me.nud_DlugoscMarkera, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_GruboscMarkera, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_LMTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_LMBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel13.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.nud_SzerKN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPanel1.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.GP_PDF.SuspendLayout()
        Me.TableLayoutPanel17.SuspendLayout()
        Me.GroupPanel4.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        Me.tlp1.SuspendLayout()
        Me.GP_ilosc_markerow.SuspendLayout()
        Me.tlp_LiczbaMarkerow.SuspendLayout()
        Me.tlp.SuspendLayout()
        Me.TableLayoutPanel16.SuspendLayout()
        Me.GP_NakladanePDF.SuspendLayout()
        Me.TableLayoutPanel18.SuspendLayout()
        Me.tlp_NakladanePDF.SuspendLayout()
        CType(Me.nud_MarginesCzolowy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_MarginesTylny, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_MarginesLP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel19.SuspendLayout()
        CType(Me.nud_MM_X, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_MM_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GP_RozmiarNettoStrony.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel15.SuspendLayout()
        Me.TableLayoutPanel12.SuspendLayout()
        Me.GroupPanel3.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        CType(Me.nud_Filepage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GP_Powiekszenie.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.nud_Zoom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GP_PokazRozmiar.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.GP_Viewer.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.ContextMenuBar1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "pdf"
        resources.ApplyResources(Me.SaveFileDialog1, "SaveFileDialog1")
        '
        'SuperTooltip1
        '
        Me.SuperTooltip1.DefaultFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        resources.ApplyResources(Me.SuperTooltip1, "SuperTooltip1")
        Me.SuperTooltip1.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        '
        'ButtonX2
        '
        Me.ButtonX2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX2.Checked = True
        Me.ButtonX2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX2, "ButtonX2")
        Me.ButtonX2.Name = "ButtonX2"
        Me.ButtonX2.ShowSubItems = False
        Me.ButtonX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.SuperTooltip1.SetSuperTooltip(Me.ButtonX2, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("ButtonX2.SuperTooltip"), resources.GetString("ButtonX2.SuperTooltip1"), resources.GetString("ButtonX2.SuperTooltip2"), CType(resources.GetObject("ButtonX2.SuperTooltip3"), System.Drawing.Image), CType(resources.GetObject("ButtonX2.SuperTooltip4"), System.Drawing.Image), CType(resources.GetObject("ButtonX2.SuperTooltip5"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("ButtonX2.SuperTooltip6"), Boolean), CType(resources.GetObject("ButtonX2.SuperTooltip7"), Boolean), CType(resources.GetObject("ButtonX2.SuperTooltip8"), System.Drawing.Size)))
        Me.ButtonX2.Symbol = ""
        Me.ButtonX2.SymbolSize = 14.0!
        '
        'btn_ZmianaRozmiaru
        '
        Me.btn_ZmianaRozmiaru.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_ZmianaRozmiaru.BackColor = System.Drawing.Color.Transparent
        Me.btn_ZmianaRozmiaru.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_ZmianaRozmiaru.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_ZmianaRozmiaru, "btn_ZmianaRozmiaru")
        Me.btn_ZmianaRozmiaru.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.btn_ZmianaRozmiaru.Name = "btn_ZmianaRozmiaru"
        Me.btn_ZmianaRozmiaru.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.SuperTooltip1.SetSuperTooltip(Me.btn_ZmianaRozmiaru, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("btn_ZmianaRozmiaru.SuperTooltip"), resources.GetString("btn_ZmianaRozmiaru.SuperTooltip1"), resources.GetString("btn_ZmianaRozmiaru.SuperTooltip2"), CType(resources.GetObject("btn_ZmianaRozmiaru.SuperTooltip3"), System.Drawing.Image), CType(resources.GetObject("btn_ZmianaRozmiaru.SuperTooltip4"), System.Drawing.Image), CType(resources.GetObject("btn_ZmianaRozmiaru.SuperTooltip5"), DevComponents.DotNetBar.eTooltipColor)))
        Me.btn_ZmianaRozmiaru.Symbol = ""
        Me.btn_ZmianaRozmiaru.SymbolSize = 12.0!
        '
        'nud_DlugoscMarkera
        '
        resources.ApplyResources(Me.nud_DlugoscMarkera, "nud_DlugoscMarkera")
        Me.nud_DlugoscMarkera.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nud_DlugoscMarkera.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_DlugoscMarkera.Name = "nud_DlugoscMarkera"
        Me.SuperTooltip1.SetSuperTooltip(Me.nud_DlugoscMarkera, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("nud_DlugoscMarkera.SuperTooltip"), resources.GetString("nud_DlugoscMarkera.SuperTooltip1"), resources.GetString("nud_DlugoscMarkera.SuperTooltip2"), CType(resources.GetObject("nud_DlugoscMarkera.SuperTooltip3"), System.Drawing.Image), CType(resources.GetObject("nud_DlugoscMarkera.SuperTooltip4"), System.Drawing.Image), CType(resources.GetObject("nud_DlugoscMarkera.SuperTooltip5"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("nud_DlugoscMarkera.SuperTooltip6"), Boolean), CType(resources.GetObject("nud_DlugoscMarkera.SuperTooltip7"), Boolean), CType(resources.GetObject("nud_DlugoscMarkera.SuperTooltip8"), System.Drawing.Size)))
        Me.nud_DlugoscMarkera.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'nud_GruboscMarkera
        '
        Me.nud_GruboscMarkera.DecimalPlaces = 1
        resources.ApplyResources(Me.nud_GruboscMarkera, "nud_GruboscMarkera")
        Me.nud_GruboscMarkera.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nud_GruboscMarkera.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nud_GruboscMarkera.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nud_GruboscMarkera.Name = "nud_GruboscMarkera"
        Me.SuperTooltip1.SetSuperTooltip(Me.nud_GruboscMarkera, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("nud_GruboscMarkera.SuperTooltip"), resources.GetString("nud_GruboscMarkera.SuperTooltip1"), resources.GetString("nud_GruboscMarkera.SuperTooltip2"), CType(resources.GetObject("nud_GruboscMarkera.SuperTooltip3"), System.Drawing.Image), CType(resources.GetObject("nud_GruboscMarkera.SuperTooltip4"), System.Drawing.Image), CType(resources.GetObject("nud_GruboscMarkera.SuperTooltip5"), DevComponents.DotNetBar.eTooltipColor)))
        Me.nud_GruboscMarkera.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nud_LMTop
        '
        resources.ApplyResources(Me.nud_LMTop, "nud_LMTop")
        Me.nud_LMTop.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_LMTop.Name = "nud_LMTop"
        Me.SuperTooltip1.SetSuperTooltip(Me.nud_LMTop, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("nud_LMTop.SuperTooltip"), resources.GetString("nud_LMTop.SuperTooltip1"), resources.GetString("nud_LMTop.SuperTooltip2"), CType(resources.GetObject("nud_LMTop.SuperTooltip3"), System.Drawing.Image), CType(resources.GetObject("nud_LMTop.SuperTooltip4"), System.Drawing.Image), CType(resources.GetObject("nud_LMTop.SuperTooltip5"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("nud_LMTop.SuperTooltip6"), Boolean), CType(resources.GetObject("nud_LMTop.SuperTooltip7"), Boolean), CType(resources.GetObject("nud_LMTop.SuperTooltip8"), System.Drawing.Size)))
        Me.nud_LMTop.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'nud_LMBottom
        '
        resources.ApplyResources(Me.nud_LMBottom, "nud_LMBottom")
        Me.nud_LMBottom.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_LMBottom.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nud_LMBottom.Name = "nud_LMBottom"
        Me.SuperTooltip1.SetSuperTooltip(Me.nud_LMBottom, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("nud_LMBottom.SuperTooltip"), resources.GetString("nud_LMBottom.SuperTooltip1"), resources.GetString("nud_LMBottom.SuperTooltip2"), CType(resources.GetObject("nud_LMBottom.SuperTooltip3"), System.Drawing.Image), CType(resources.GetObject("nud_LMBottom.SuperTooltip4"), System.Drawing.Image), CType(resources.GetObject("nud_LMBottom.SuperTooltip5"), DevComponents.DotNetBar.eTooltipColor)))
        Me.nud_LMBottom.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Button_PodgladTrue
        '
        Me.Button_PodgladTrue.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_PodgladTrue.AntiAlias = True
        Me.Button_PodgladTrue.AutoCheckOnClick = True
        Me.Button_PodgladTrue.BackColor = System.Drawing.Color.Transparent
        Me.Button_PodgladTrue.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.Button_PodgladTrue, "Button_PodgladTrue")
        Me.Button_PodgladTrue.Name = "Button_PodgladTrue"
        Me.Button_PodgladTrue.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.SuperTooltip1.SetSuperTooltip(Me.Button_PodgladTrue, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("Button_PodgladTrue.SuperTooltip"), resources.GetString("Button_PodgladTrue.SuperTooltip1"), resources.GetString("Button_PodgladTrue.SuperTooltip2"), CType(resources.GetObject("Button_PodgladTrue.SuperTooltip3"), System.Drawing.Image), CType(resources.GetObject("Button_PodgladTrue.SuperTooltip4"), System.Drawing.Image), CType(resources.GetObject("Button_PodgladTrue.SuperTooltip5"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("Button_PodgladTrue.SuperTooltip6"), Boolean), CType(resources.GetObject("Button_PodgladTrue.SuperTooltip7"), Boolean), CType(resources.GetObject("Button_PodgladTrue.SuperTooltip8"), System.Drawing.Size)))
        Me.Button_PodgladTrue.Symbol = ""
        '
        'ButtonX_Wykonaj
        '
        Me.ButtonX_Wykonaj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Wykonaj.Checked = True
        Me.ButtonX_Wykonaj.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX_Wykonaj, "ButtonX_Wykonaj")
        Me.ButtonX_Wykonaj.Name = "ButtonX_Wykonaj"
        Me.ButtonX_Wykonaj.PopupSide = DevComponents.DotNetBar.ePopupSide.Top
        Me.ButtonX_Wykonaj.ShowSubItems = False
        Me.ButtonX_Wykonaj.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ButtonX_Wykonaj.SubItemsExpandWidth = 24
        '
        'TableLayoutPanel13
        '
        resources.ApplyResources(Me.TableLayoutPanel13, "TableLayoutPanel13")
        Me.TableLayoutPanel13.Controls.Add(Me.TableLayoutPanel3, 0, 2)
        Me.TableLayoutPanel13.Controls.Add(Me.sb_270, 0, 5)
        Me.TableLayoutPanel13.Controls.Add(Me.GroupPanel1, 0, 4)
        Me.TableLayoutPanel13.Controls.Add(Me.TableLayoutPanel7, 0, 6)
        Me.TableLayoutPanel13.Controls.Add(Me.GP_PDF, 0, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.GP_NakladanePDF, 0, 3)
        Me.TableLayoutPanel13.Controls.Add(Me.GP_RozmiarNettoStrony, 0, 0)
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.nud_SzerKN, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.LabelX9, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.sb_KN, 0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'nud_SzerKN
        '
        resources.ApplyResources(Me.nud_SzerKN, "nud_SzerKN")
        Me.nud_SzerKN.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.nud_SzerKN.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_SzerKN.Name = "nud_SzerKN"
        Me.nud_SzerKN.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'LabelX9
        '
        resources.ApplyResources(Me.LabelX9, "LabelX9")
        Me.LabelX9.BackColor = System.Drawing.Color.Transparent
        Me.LabelX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ContextMenuBar1.SetContextMenuEx(Me.LabelX9, Me.MenuPK_Margines_LP)
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.LabelX9.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'sb_KN
        '
        Me.sb_KN.BackColor = System.Drawing.Color.Transparent
        Me.sb_KN.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_KN.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_KN, "sb_KN")
        Me.sb_KN.Name = "sb_KN"
        Me.sb_KN.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_KN.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.sb_KN.SwitchWidth = 14
        Me.sb_KN.Value = True
        Me.sb_KN.ValueObject = "Y"
        '
        'sb_270
        '
        Me.sb_270.BackColor = System.Drawing.Color.Transparent
        Me.sb_270.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_270.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_270, "sb_270")
        Me.sb_270.Name = "sb_270"
        Me.sb_270.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_270.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.sb_270.Value = True
        Me.sb_270.ValueObject = "Y"
        '
        'GroupPanel1
        '
        Me.GroupPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GroupPanel1.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.GroupPanel1.Controls.Add(Me.TableLayoutPanel5)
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
        'TableLayoutPanel5
        '
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.btn_Odd, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.btn_Even, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.btn_All, 0, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'btn_Odd
        '
        Me.btn_Odd.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Odd.AutoCheckOnClick = True
        Me.btn_Odd.BackColor = System.Drawing.Color.Transparent
        Me.btn_Odd.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btn_Odd, "btn_Odd")
        Me.btn_Odd.Name = "btn_Odd"
        Me.btn_Odd.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor
        Me.btn_Odd.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        '
        'btn_Even
        '
        Me.btn_Even.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Even.AutoCheckOnClick = True
        Me.btn_Even.BackColor = System.Drawing.Color.Transparent
        Me.btn_Even.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btn_Even, "btn_Even")
        Me.btn_Even.Name = "btn_Even"
        Me.btn_Even.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor
        Me.btn_Even.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        '
        'btn_All
        '
        Me.btn_All.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_All.AutoCheckOnClick = True
        Me.btn_All.BackColor = System.Drawing.Color.Transparent
        Me.btn_All.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btn_All, "btn_All")
        Me.btn_All.Name = "btn_All"
        Me.btn_All.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor
        Me.btn_All.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        '
        'TableLayoutPanel7
        '
        resources.ApplyResources(Me.TableLayoutPanel7, "TableLayoutPanel7")
        Me.TableLayoutPanel7.Controls.Add(Me.ButtonX2, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.ButtonX_Wykonaj, 0, 0)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        '
        'GP_PDF
        '
        Me.GP_PDF.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GP_PDF.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GP_PDF.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.GP_PDF.Controls.Add(Me.TableLayoutPanel17)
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
        'TableLayoutPanel17
        '
        resources.ApplyResources(Me.TableLayoutPanel17, "TableLayoutPanel17")
        Me.TableLayoutPanel17.Controls.Add(Me.GroupPanel4, 0, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.tlp1, 0, 4)
        Me.TableLayoutPanel17.Controls.Add(Me.GP_ilosc_markerow, 0, 3)
        Me.TableLayoutPanel17.Controls.Add(Me.TableLayoutPanel16, 0, 1)
        Me.TableLayoutPanel17.Controls.Add(Me.btn_KolorMarkera, 0, 2)
        Me.TableLayoutPanel17.Name = "TableLayoutPanel17"
        '
        'GroupPanel4
        '
        Me.GroupPanel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GroupPanel4.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GroupPanel4.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.GroupPanel4.Controls.Add(Me.TableLayoutPanel11)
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
        'TableLayoutPanel11
        '
        resources.ApplyResources(Me.TableLayoutPanel11, "TableLayoutPanel11")
        Me.TableLayoutPanel11.Controls.Add(Me.btn_MarkerB, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.btn_MarkerD, 2, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.btn_MarkerA, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.btn_MarkerC, 1, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.btn_MarkerE, 3, 0)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        '
        'btn_MarkerB
        '
        Me.btn_MarkerB.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.btn_MarkerB.AntiAlias = True
        Me.btn_MarkerB.AutoCheckOnClick = True
        Me.btn_MarkerB.BackColor = System.Drawing.Color.Transparent
        Me.btn_MarkerB.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btn_MarkerB, "btn_MarkerB")
        Me.btn_MarkerB.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.btn_MarkerB.Image = My.Resources.Resources.MenuItemImage1
        Me.btn_MarkerB.Name = "btn_MarkerB"
        Me.btn_MarkerB.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.btn_MarkerB.SymbolSize = 12.0!
        '
        'btn_MarkerD
        '
        Me.btn_MarkerD.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.btn_MarkerD.AntiAlias = True
        Me.btn_MarkerD.AutoCheckOnClick = True
        Me.btn_MarkerD.BackColor = System.Drawing.Color.Transparent
        Me.btn_MarkerD.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btn_MarkerD, "btn_MarkerD")
        Me.btn_MarkerD.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.btn_MarkerD.Image = My.Resources.Resources.MenuItemImage4
        Me.btn_MarkerD.Name = "btn_MarkerD"
        Me.btn_MarkerD.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.btn_MarkerD.SymbolSize = 12.0!
        '
        'btn_MarkerA
        '
        Me.btn_MarkerA.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.btn_MarkerA.AntiAlias = True
        Me.btn_MarkerA.AutoCheckOnClick = True
        Me.btn_MarkerA.BackColor = System.Drawing.Color.Transparent
        Me.btn_MarkerA.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btn_MarkerA, "btn_MarkerA")
        Me.btn_MarkerA.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.btn_MarkerA.Image = My.Resources.Resources.MenuItemImage2
        Me.btn_MarkerA.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.btn_MarkerA.Name = "btn_MarkerA"
        Me.btn_MarkerA.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.btn_MarkerA.SymbolSize = 12.0!
        '
        'btn_MarkerC
        '
        Me.btn_MarkerC.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.btn_MarkerC.AntiAlias = True
        Me.btn_MarkerC.AutoCheckOnClick = True
        Me.btn_MarkerC.BackColor = System.Drawing.Color.Transparent
        Me.btn_MarkerC.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btn_MarkerC, "btn_MarkerC")
        Me.btn_MarkerC.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.btn_MarkerC.Image = My.Resources.Resources.MenuItemImage3
        Me.btn_MarkerC.Name = "btn_MarkerC"
        Me.btn_MarkerC.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.btn_MarkerC.SymbolSize = 12.0!
        '
        'btn_MarkerE
        '
        Me.btn_MarkerE.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.btn_MarkerE.AntiAlias = True
        Me.btn_MarkerE.AutoCheckOnClick = True
        Me.btn_MarkerE.BackColor = System.Drawing.Color.Transparent
        Me.btn_MarkerE.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btn_MarkerE, "btn_MarkerE")
        Me.btn_MarkerE.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.btn_MarkerE.Image = My.Resources.Resources.MenuItemImage5
        Me.btn_MarkerE.Name = "btn_MarkerE"
        Me.btn_MarkerE.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.btn_MarkerE.SymbolSize = 12.0!
        '
        'tlp1
        '
        resources.ApplyResources(Me.tlp1, "tlp1")
        Me.tlp1.Controls.Add(Me.lbl_OdstepMarkeryX, 2, 0)
        Me.tlp1.Controls.Add(Me.LabelX5, 1, 0)
        Me.tlp1.Controls.Add(Me.LabelX13, 3, 0)
        Me.tlp1.Controls.Add(Me.lbl_OdstepMarkeryY, 4, 0)
        Me.tlp1.Name = "tlp1"
        '
        'lbl_OdstepMarkeryX
        '
        resources.ApplyResources(Me.lbl_OdstepMarkeryX, "lbl_OdstepMarkeryX")
        Me.lbl_OdstepMarkeryX.BackColor = System.Drawing.Color.Transparent
        Me.lbl_OdstepMarkeryX.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbl_OdstepMarkeryX.Name = "lbl_OdstepMarkeryX"
        Me.lbl_OdstepMarkeryX.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.lbl_OdstepMarkeryX.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX5
        '
        resources.ApplyResources(Me.LabelX5, "LabelX5")
        Me.LabelX5.BackColor = System.Drawing.Color.Transparent
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.LabelX5.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX13
        '
        resources.ApplyResources(Me.LabelX13, "LabelX13")
        Me.LabelX13.BackColor = System.Drawing.Color.Transparent
        Me.LabelX13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX13.Name = "LabelX13"
        Me.LabelX13.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.LabelX13.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lbl_OdstepMarkeryY
        '
        resources.ApplyResources(Me.lbl_OdstepMarkeryY, "lbl_OdstepMarkeryY")
        Me.lbl_OdstepMarkeryY.BackColor = System.Drawing.Color.Transparent
        Me.lbl_OdstepMarkeryY.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbl_OdstepMarkeryY.Name = "lbl_OdstepMarkeryY"
        Me.lbl_OdstepMarkeryY.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.lbl_OdstepMarkeryY.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'GP_ilosc_markerow
        '
        Me.GP_ilosc_markerow.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GP_ilosc_markerow.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GP_ilosc_markerow.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.GP_ilosc_markerow.Controls.Add(Me.tlp_LiczbaMarkerow)
        Me.GP_ilosc_markerow.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GP_ilosc_markerow, "GP_ilosc_markerow")
        Me.GP_ilosc_markerow.DrawTitleBox = False
        Me.GP_ilosc_markerow.Name = "GP_ilosc_markerow"
        '
        '
        '
        Me.GP_ilosc_markerow.Style.BackColorGradientAngle = 90
        Me.GP_ilosc_markerow.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_ilosc_markerow.Style.BorderBottomWidth = 1
        Me.GP_ilosc_markerow.Style.BorderColor = System.Drawing.Color.Gray
        Me.GP_ilosc_markerow.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_ilosc_markerow.Style.BorderLeftWidth = 1
        Me.GP_ilosc_markerow.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_ilosc_markerow.Style.BorderRightWidth = 1
        Me.GP_ilosc_markerow.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_ilosc_markerow.Style.BorderTopWidth = 1
        Me.GP_ilosc_markerow.Style.CornerDiameter = 4
        Me.GP_ilosc_markerow.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GP_ilosc_markerow.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GP_ilosc_markerow.Style.TextColor = System.Drawing.Color.Gray
        Me.GP_ilosc_markerow.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GP_ilosc_markerow.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GP_ilosc_markerow.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GP_ilosc_markerow.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'tlp_LiczbaMarkerow
        '
        resources.ApplyResources(Me.tlp_LiczbaMarkerow, "tlp_LiczbaMarkerow")
        Me.tlp_LiczbaMarkerow.Controls.Add(Me.tlp, 0, 0)
        Me.tlp_LiczbaMarkerow.Controls.Add(Me.sb_MarkeryPosrednieDlugie, 0, 1)
        Me.tlp_LiczbaMarkerow.Name = "tlp_LiczbaMarkerow"
        '
        'tlp
        '
        resources.ApplyResources(Me.tlp, "tlp")
        Me.tlp.Controls.Add(Me.LabelX11, 1, 0)
        Me.tlp.Controls.Add(Me.nud_LMBottom, 5, 0)
        Me.tlp.Controls.Add(Me.LabelX17, 4, 0)
        Me.tlp.Controls.Add(Me.nud_LMTop, 2, 0)
        Me.tlp.Name = "tlp"
        '
        'LabelX11
        '
        resources.ApplyResources(Me.LabelX11, "LabelX11")
        Me.LabelX11.BackColor = System.Drawing.Color.Transparent
        Me.LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.LabelX11.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX17
        '
        resources.ApplyResources(Me.LabelX17, "LabelX17")
        Me.LabelX17.BackColor = System.Drawing.Color.Transparent
        Me.LabelX17.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX17.Name = "LabelX17"
        Me.LabelX17.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'sb_MarkeryPosrednieDlugie
        '
        Me.sb_MarkeryPosrednieDlugie.BackColor = System.Drawing.Color.Transparent
        Me.sb_MarkeryPosrednieDlugie.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_MarkeryPosrednieDlugie.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_MarkeryPosrednieDlugie, "sb_MarkeryPosrednieDlugie")
        Me.sb_MarkeryPosrednieDlugie.Name = "sb_MarkeryPosrednieDlugie"
        Me.sb_MarkeryPosrednieDlugie.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_MarkeryPosrednieDlugie.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        '
        'TableLayoutPanel16
        '
        resources.ApplyResources(Me.TableLayoutPanel16, "TableLayoutPanel16")
        Me.TableLayoutPanel16.Controls.Add(Me.LabelX7, 0, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.nud_GruboscMarkera, 4, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.dd, 3, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.nud_DlugoscMarkera, 1, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.LabelX18, 2, 0)
        Me.TableLayoutPanel16.Name = "TableLayoutPanel16"
        '
        'LabelX7
        '
        resources.ApplyResources(Me.LabelX7, "LabelX7")
        Me.LabelX7.BackColor = System.Drawing.Color.Transparent
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.LabelX7.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'dd
        '
        resources.ApplyResources(Me.dd, "dd")
        Me.dd.BackColor = System.Drawing.Color.Transparent
        Me.dd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dd.Name = "dd"
        '
        'LabelX18
        '
        Me.LabelX18.BackColor = System.Drawing.Color.Red
        Me.LabelX18.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX18, "LabelX18")
        Me.LabelX18.Name = "LabelX18"
        Me.LabelX18.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.LabelX18.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'btn_KolorMarkera
        '
        Me.btn_KolorMarkera.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_KolorMarkera.BackColor = System.Drawing.Color.Transparent
        Me.btn_KolorMarkera.Checked = True
        Me.btn_KolorMarkera.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btn_KolorMarkera, "btn_KolorMarkera")
        Me.btn_KolorMarkera.Name = "btn_KolorMarkera"
        Me.btn_KolorMarkera.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor
        Me.btn_KolorMarkera.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        '
        'GP_NakladanePDF
        '
        Me.GP_NakladanePDF.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GP_NakladanePDF.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GP_NakladanePDF.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.GP_NakladanePDF.Controls.Add(Me.TableLayoutPanel18)
        Me.GP_NakladanePDF.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GP_NakladanePDF, "GP_NakladanePDF")
        Me.GP_NakladanePDF.DrawTitleBox = False
        Me.GP_NakladanePDF.Name = "GP_NakladanePDF"
        '
        '
        '
        Me.GP_NakladanePDF.Style.BackColorGradientAngle = 90
        Me.GP_NakladanePDF.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_NakladanePDF.Style.BorderBottomWidth = 1
        Me.GP_NakladanePDF.Style.BorderColor = System.Drawing.Color.Gray
        Me.GP_NakladanePDF.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_NakladanePDF.Style.BorderLeftWidth = 1
        Me.GP_NakladanePDF.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_NakladanePDF.Style.BorderRightWidth = 1
        Me.GP_NakladanePDF.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_NakladanePDF.Style.BorderTopWidth = 1
        Me.GP_NakladanePDF.Style.CornerDiameter = 4
        Me.GP_NakladanePDF.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GP_NakladanePDF.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GP_NakladanePDF.Style.TextColor = System.Drawing.Color.Gray
        Me.GP_NakladanePDF.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GP_NakladanePDF.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GP_NakladanePDF.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GP_NakladanePDF.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel18
        '
        resources.ApplyResources(Me.TableLayoutPanel18, "TableLayoutPanel18")
        Me.TableLayoutPanel18.Controls.Add(Me.tlp_NakladanePDF, 0, 0)
        Me.TableLayoutPanel18.Controls.Add(Me.TableLayoutPanel19, 0, 1)
        Me.TableLayoutPanel18.Name = "TableLayoutPanel18"
        '
        'tlp_NakladanePDF
        '
        resources.ApplyResources(Me.tlp_NakladanePDF, "tlp_NakladanePDF")
        Me.tlp_NakladanePDF.Controls.Add(Me.LabelX4, 1, 0)
        Me.tlp_NakladanePDF.Controls.Add(Me.LabelX8, 2, 0)
        Me.tlp_NakladanePDF.Controls.Add(Me.nud_MarginesCzolowy, 3, 0)
        Me.tlp_NakladanePDF.Controls.Add(Me.LabelX6, 4, 0)
        Me.tlp_NakladanePDF.Controls.Add(Me.LabelX15, 6, 0)
        Me.tlp_NakladanePDF.Controls.Add(Me.nud_MarginesTylny, 7, 0)
        Me.tlp_NakladanePDF.Controls.Add(Me.LabelX12, 8, 0)
        Me.tlp_NakladanePDF.Controls.Add(Me.LabelX10, 9, 0)
        Me.tlp_NakladanePDF.Controls.Add(Me.nud_MarginesLP, 10, 0)
        Me.tlp_NakladanePDF.Name = "tlp_NakladanePDF"
        '
        'LabelX4
        '
        resources.ApplyResources(Me.LabelX4, "LabelX4")
        Me.LabelX4.BackColor = System.Drawing.Color.Transparent
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.LabelX4.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX8
        '
        Me.LabelX8.BackColor = System.Drawing.Color.LightSkyBlue
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX8, "LabelX8")
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.LabelX8.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'nud_MarginesCzolowy
        '
        resources.ApplyResources(Me.nud_MarginesCzolowy, "nud_MarginesCzolowy")
        Me.nud_MarginesCzolowy.Maximum = New Decimal(New Integer() {500000, 0, 0, 0})
        Me.nud_MarginesCzolowy.Name = "nud_MarginesCzolowy"
        Me.nud_MarginesCzolowy.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'LabelX6
        '
        resources.ApplyResources(Me.LabelX6, "LabelX6")
        Me.LabelX6.BackColor = System.Drawing.Color.Transparent
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.LabelX6.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX15
        '
        Me.LabelX15.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.LabelX15.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX15, "LabelX15")
        Me.LabelX15.Name = "LabelX15"
        Me.LabelX15.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.LabelX15.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'nud_MarginesTylny
        '
        resources.ApplyResources(Me.nud_MarginesTylny, "nud_MarginesTylny")
        Me.nud_MarginesTylny.Maximum = New Decimal(New Integer() {500000, 0, 0, 0})
        Me.nud_MarginesTylny.Name = "nud_MarginesTylny"
        Me.nud_MarginesTylny.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'LabelX12
        '
        resources.ApplyResources(Me.LabelX12, "LabelX12")
        Me.LabelX12.BackColor = System.Drawing.Color.Transparent
        Me.LabelX12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ContextMenuBar1.SetContextMenuEx(Me.LabelX12, Me.MenuPK_Margines_LP)
        Me.LabelX12.Name = "LabelX12"
        Me.LabelX12.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.LabelX12.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX10
        '
        Me.LabelX10.BackColor = System.Drawing.Color.SteelBlue
        Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX10, "LabelX10")
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.LabelX10.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'nud_MarginesLP
        '
        Me.nud_MarginesLP.DecimalPlaces = 1
        resources.ApplyResources(Me.nud_MarginesLP, "nud_MarginesLP")
        Me.nud_MarginesLP.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nud_MarginesLP.Maximum = New Decimal(New Integer() {500000, 0, 0, 0})
        Me.nud_MarginesLP.Name = "nud_MarginesLP"
        Me.nud_MarginesLP.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'TableLayoutPanel19
        '
        resources.ApplyResources(Me.TableLayoutPanel19, "TableLayoutPanel19")
        Me.TableLayoutPanel19.Controls.Add(Me.LabelX2, 1, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.LabelX16, 2, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.nud_MM_X, 3, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.LabelX3, 4, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.LabelX19, 5, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.nud_MM_Y, 6, 0)
        Me.TableLayoutPanel19.Name = "TableLayoutPanel19"
        '
        'LabelX2
        '
        resources.ApplyResources(Me.LabelX2, "LabelX2")
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX16
        '
        Me.LabelX16.BackColor = System.Drawing.Color.Gold
        Me.LabelX16.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX16, "LabelX16")
        Me.LabelX16.Name = "LabelX16"
        Me.LabelX16.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.LabelX16.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'nud_MM_X
        '
        resources.ApplyResources(Me.nud_MM_X, "nud_MM_X")
        Me.nud_MM_X.Maximum = New Decimal(New Integer() {500000, 0, 0, 0})
        Me.nud_MM_X.Name = "nud_MM_X"
        Me.nud_MM_X.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'LabelX3
        '
        resources.ApplyResources(Me.LabelX3, "LabelX3")
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.LabelX3.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX19
        '
        Me.LabelX19.BackColor = System.Drawing.Color.Goldenrod
        Me.LabelX19.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX19, "LabelX19")
        Me.LabelX19.Name = "LabelX19"
        Me.LabelX19.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.LabelX19.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'nud_MM_Y
        '
        resources.ApplyResources(Me.nud_MM_Y, "nud_MM_Y")
        Me.nud_MM_Y.Maximum = New Decimal(New Integer() {500000, 0, 0, 0})
        Me.nud_MM_Y.Name = "nud_MM_Y"
        Me.nud_MM_Y.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'GP_RozmiarNettoStrony
        '
        Me.GP_RozmiarNettoStrony.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GP_RozmiarNettoStrony.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GP_RozmiarNettoStrony.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.GP_RozmiarNettoStrony.Controls.Add(Me.TableLayoutPanel1)
        Me.GP_RozmiarNettoStrony.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GP_RozmiarNettoStrony, "GP_RozmiarNettoStrony")
        Me.GP_RozmiarNettoStrony.DrawTitleBox = False
        Me.GP_RozmiarNettoStrony.Name = "GP_RozmiarNettoStrony"
        '
        '
        '
        Me.GP_RozmiarNettoStrony.Style.BackColorGradientAngle = 90
        Me.GP_RozmiarNettoStrony.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_RozmiarNettoStrony.Style.BorderBottomWidth = 1
        Me.GP_RozmiarNettoStrony.Style.BorderColor = System.Drawing.Color.Gray
        Me.GP_RozmiarNettoStrony.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_RozmiarNettoStrony.Style.BorderLeftWidth = 1
        Me.GP_RozmiarNettoStrony.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_RozmiarNettoStrony.Style.BorderRightWidth = 1
        Me.GP_RozmiarNettoStrony.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_RozmiarNettoStrony.Style.BorderTopWidth = 1
        Me.GP_RozmiarNettoStrony.Style.CornerDiameter = 4
        Me.GP_RozmiarNettoStrony.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GP_RozmiarNettoStrony.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GP_RozmiarNettoStrony.Style.TextColor = System.Drawing.Color.Gray
        Me.GP_RozmiarNettoStrony.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GP_RozmiarNettoStrony.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GP_RozmiarNettoStrony.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GP_RozmiarNettoStrony.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonX_Otworz, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btn_ZmianaRozmiaru, 1, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'ButtonX_Otworz
        '
        Me.ButtonX_Otworz.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Otworz.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_Otworz.Checked = True
        Me.ButtonX_Otworz.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX_Otworz, "ButtonX_Otworz")
        Me.ButtonX_Otworz.Name = "ButtonX_Otworz"
        Me.ButtonX_Otworz.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ButtonX_Otworz.SymbolSize = 15.0!
        '
        'TableLayoutPanel15
        '
        resources.ApplyResources(Me.TableLayoutPanel15, "TableLayoutPanel15")
        Me.TableLayoutPanel15.Controls.Add(Me.TableLayoutPanel12, 0, 1)
        Me.TableLayoutPanel15.Controls.Add(Me.GP_Viewer, 0, 0)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        '
        'TableLayoutPanel12
        '
        resources.ApplyResources(Me.TableLayoutPanel12, "TableLayoutPanel12")
        Me.TableLayoutPanel12.Controls.Add(Me.GroupPanel3, 0, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.GP_Powiekszenie, 2, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.GP_PokazRozmiar, 1, 0)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        '
        'GroupPanel3
        '
        Me.GroupPanel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel3.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.GroupPanel3.Controls.Add(Me.TableLayoutPanel8)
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
        'TableLayoutPanel8
        '
        resources.ApplyResources(Me.TableLayoutPanel8, "TableLayoutPanel8")
        Me.TableLayoutPanel8.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel8.Controls.Add(Me.nud_Filepage, 0, 0)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        '
        'nud_Filepage
        '
        resources.ApplyResources(Me.nud_Filepage, "nud_Filepage")
        Me.nud_Filepage.Maximum = New Decimal(New Integer() {500000, 0, 0, 0})
        Me.nud_Filepage.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_Filepage.Name = "nud_Filepage"
        Me.nud_Filepage.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'GP_Powiekszenie
        '
        Me.GP_Powiekszenie.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_Powiekszenie.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_Powiekszenie.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.GP_Powiekszenie.Controls.Add(Me.TableLayoutPanel2)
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
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel2.Controls.Add(Me.Button_PodgladTrue, 7, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btn_Szer, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelX1, 6, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btn_Fit, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btn_Wys, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btn_100, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btn_500, 4, 0)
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
        Me.btn_Szer.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.btn_Szer.Symbol = ""
        Me.btn_Szer.SymbolSize = 12.0!
        '
        'LabelX1
        '
        resources.ApplyResources(Me.LabelX1, "LabelX1")
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.SingleLineColor = System.Drawing.Color.Black
        Me.LabelX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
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
        Me.btn_Fit.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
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
        Me.btn_Wys.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.btn_Wys.Symbol = ""
        Me.btn_Wys.SymbolSize = 12.0!
        '
        'btn_100
        '
        Me.btn_100.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.btn_100.AntiAlias = True
        Me.btn_100.BackColor = System.Drawing.Color.Transparent
        Me.btn_100.Checked = True
        Me.btn_100.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btn_100, "btn_100")
        Me.btn_100.Name = "btn_100"
        Me.btn_100.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        '
        'btn_500
        '
        Me.btn_500.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.btn_500.AntiAlias = True
        Me.btn_500.BackColor = System.Drawing.Color.Transparent
        Me.btn_500.Checked = True
        Me.btn_500.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btn_500, "btn_500")
        Me.btn_500.Name = "btn_500"
        Me.btn_500.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        '
        'nud_Zoom
        '
        resources.ApplyResources(Me.nud_Zoom, "nud_Zoom")
        Me.nud_Zoom.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_Zoom.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_Zoom.Name = "nud_Zoom"
        Me.nud_Zoom.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'GP_PokazRozmiar
        '
        Me.GP_PokazRozmiar.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_PokazRozmiar.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_PokazRozmiar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.GP_PokazRozmiar.Controls.Add(Me.TableLayoutPanel4)
        Me.GP_PokazRozmiar.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GP_PokazRozmiar, "GP_PokazRozmiar")
        Me.GP_PokazRozmiar.DrawTitleBox = False
        Me.GP_PokazRozmiar.Name = "GP_PokazRozmiar"
        '
        '
        '
        Me.GP_PokazRozmiar.Style.BackColorGradientAngle = 90
        Me.GP_PokazRozmiar.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_PokazRozmiar.Style.BorderBottomWidth = 1
        Me.GP_PokazRozmiar.Style.BorderColor = System.Drawing.Color.Gray
        Me.GP_PokazRozmiar.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_PokazRozmiar.Style.BorderLeftWidth = 1
        Me.GP_PokazRozmiar.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_PokazRozmiar.Style.BorderRightWidth = 1
        Me.GP_PokazRozmiar.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_PokazRozmiar.Style.BorderTopWidth = 1
        Me.GP_PokazRozmiar.Style.CornerDiameter = 4
        Me.GP_PokazRozmiar.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GP_PokazRozmiar.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GP_PokazRozmiar.Style.TextColor = System.Drawing.Color.Gray
        Me.GP_PokazRozmiar.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GP_PokazRozmiar.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GP_PokazRozmiar.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GP_PokazRozmiar.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel4.Controls.Add(Me.sb_siatkaMM, 0, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'sb_siatkaMM
        '
        Me.sb_siatkaMM.BackColor = System.Drawing.Color.Transparent
        Me.sb_siatkaMM.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_siatkaMM.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_siatkaMM, "sb_siatkaMM")
        Me.sb_siatkaMM.Name = "sb_siatkaMM"
        Me.sb_siatkaMM.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_siatkaMM.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.sb_siatkaMM.SwitchWidth = 14
        Me.sb_siatkaMM.Value = True
        Me.sb_siatkaMM.ValueObject = "Y"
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
        Me.Panel2.Controls.Add(Me.ContextMenuBar1)
        Me.Panel2.Controls.Add(Me.Viewer)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'ContextMenuBar1
        '
        Me.ContextMenuBar1.AntiAlias = True
        Me.ContextMenuBar1.DockSide = DevComponents.DotNetBar.eDockSide.Document
        resources.ApplyResources(Me.ContextMenuBar1, "ContextMenuBar1")
        Me.ContextMenuBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.MenuPK_Margines_LP})
        Me.ContextMenuBar1.Name = "ContextMenuBar1"
        Me.ContextMenuBar1.Stretch = True
        Me.ContextMenuBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ContextMenuBar1.TabStop = False
        '
        'MenuPK_Margines_LP
        '
        Me.MenuPK_Margines_LP.AutoExpandOnClick = True
        Me.MenuPK_Margines_LP.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.TextOnlyAlways
        Me.MenuPK_Margines_LP.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.MenuPK_Margines_LP.Name = "MenuPK_Margines_LP"
        Me.MenuPK_Margines_LP.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor
        Me.MenuPK_Margines_LP.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer3})
        resources.ApplyResources(Me.MenuPK_Margines_LP, "MenuPK_Margines_LP")
        '
        'ItemContainer3
        '
        Me.ItemContainer3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer3.Name = "ItemContainer3"
        Me.ItemContainer3.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SliderItem3})
        Me.ItemContainer3.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'SliderItem3
        '
        Me.SliderItem3.LabelPosition = DevComponents.DotNetBar.eSliderLabelPosition.Top
        Me.SliderItem3.Maximum = 2500
        Me.SliderItem3.Name = "SliderItem3"
        resources.ApplyResources(Me.SliderItem3, "SliderItem3")
        Me.SliderItem3.Value = 0
        Me.SliderItem3.Width = 500
        '
        'Viewer
        '
        Me.Viewer.DefaultEllipseAnnotationBorderWidth = 1.0R
        Me.Viewer.DefaultInkAnnotationWidth = 1.0R
        Me.Viewer.DefaultRectangleAnnotationBorderWidth = 1.0R
        resources.ApplyResources(Me.Viewer, "Viewer")
        Me.Viewer.Document = Me.PdfDocument1
        Me.Viewer.DownscaleLargeImages = False
        Me.Viewer.EnableRepeatedKeys = False
        Me.Viewer.Name = "Viewer"
        Me.Viewer.PageNumber = 0
        Me.Viewer.RenderingProgressColor = System.Drawing.Color.Empty
        Me.Viewer.RequiredFormFieldHighlightColor = System.Drawing.Color.Empty
        Me.Viewer.ScrollPosition = New System.Drawing.Point(0, 0)
        Me.Viewer.SubstituteFonts = Nothing
        Me.Viewer.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.Default
        '
        'ItemContainer2
        '
        Me.ItemContainer2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer2.Name = "ItemContainer2"
        Me.ItemContainer2.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'ItemContainer1
        '
        Me.ItemContainer1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer1.Name = "ItemContainer1"
        Me.ItemContainer1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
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
        Me.SplitContainer1.Panel2.Controls.Add(Me.TableLayoutPanel13)
        '
        'Dodatkowe_Ploterownica
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CaptionFont = New System.Drawing.Font("Tahoma", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.SplitContainer1)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.MinimizeBox = False
        Me.Name = "Dodatkowe_Ploterownica"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        CType(Me.nud_DlugoscMarkera, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_GruboscMarkera, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_LMTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_LMBottom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel13.ResumeLayout(False)
        Me.TableLayoutPanel13.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.nud_SzerKN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPanel1.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.GP_PDF.ResumeLayout(False)
        Me.TableLayoutPanel17.ResumeLayout(False)
        Me.TableLayoutPanel17.PerformLayout()
        Me.GroupPanel4.ResumeLayout(False)
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.tlp1.ResumeLayout(False)
        Me.tlp1.PerformLayout()
        Me.GP_ilosc_markerow.ResumeLayout(False)
        Me.tlp_LiczbaMarkerow.ResumeLayout(False)
        Me.tlp_LiczbaMarkerow.PerformLayout()
        Me.tlp.ResumeLayout(False)
        Me.tlp.PerformLayout()
        Me.TableLayoutPanel16.ResumeLayout(False)
        Me.TableLayoutPanel16.PerformLayout()
        Me.GP_NakladanePDF.ResumeLayout(False)
        Me.TableLayoutPanel18.ResumeLayout(False)
        Me.tlp_NakladanePDF.ResumeLayout(False)
        Me.tlp_NakladanePDF.PerformLayout()
        CType(Me.nud_MarginesCzolowy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_MarginesTylny, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_MarginesLP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel19.ResumeLayout(False)
        Me.TableLayoutPanel19.PerformLayout()
        CType(Me.nud_MM_X, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_MM_Y, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GP_RozmiarNettoStrony.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel15.ResumeLayout(False)
        Me.TableLayoutPanel12.ResumeLayout(False)
        Me.GroupPanel3.ResumeLayout(False)
        Me.GroupPanel3.PerformLayout()
        Me.TableLayoutPanel8.ResumeLayout(False)
        CType(Me.nud_Filepage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GP_Powiekszenie.ResumeLayout(False)
        Me.GP_Powiekszenie.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.nud_Zoom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GP_PokazRozmiar.ResumeLayout(False)
        Me.GP_PokazRozmiar.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.GP_Viewer.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.ContextMenuBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
