Namespace Impozycjoner
Partial Class Form_Koryguj
    Inherits DevComponents.DotNetBar.Office2007Form

    'UWAGA: następująca procedura jest wymagana przez Projektanta formularzy systemu Windows
    'Możesz to zmodyfikować, używając Projektanta formularzy systemu Windows.  
    'Nie należy go modyfikować za pomocą edytora kodu.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Koryguj))
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.GP_Viewer = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.Menu_Kadruj = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.ToolStrip_KadrujNetto = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip_KadrujBrutto = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Viewer = New O2S.Components.PDFView4NET.PDFPageView()
        Me.PdfDocumentPrev = New O2S.Components.PDFView4NET.PDFDocument(Me._components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel()
        Me.GP_Powiekszenie = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_Szer = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.btn_Fit = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Wys = New DevComponents.DotNetBar.ButtonX()
        Me.btn_100 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_500 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_1000 = New DevComponents.DotNetBar.ButtonX()
        Me.nud_Zoom = New System.Windows.Forms.NumericUpDown()
        Me.RadialMenu1 = New DevComponents.DotNetBar.RadialMenu()
        Me.green = New DevComponents.DotNetBar.RadialMenuItem()
        Me.red = New DevComponents.DotNetBar.RadialMenuItem()
        Me.blue = New DevComponents.DotNetBar.RadialMenuItem()
        Me.black = New DevComponents.DotNetBar.RadialMenuItem()
        Me.yellow = New DevComponents.DotNetBar.RadialMenuItem()
        Me.btn_50 = New DevComponents.DotNetBar.ButtonX()
        Me.GP_PokazRozmiar = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.RB_RegionNetto = New DevComponents.DotNetBar.ButtonX()
        Me.TableLayoutPanel13 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel16 = New System.Windows.Forms.TableLayoutPanel()
        Me.sb_KorektaZakres = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.tlp_Zakres = New System.Windows.Forms.TableLayoutPanel()
        Me.sb_ZakresPlik = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.rb_WszystkieStrony = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.rb_StronyNieparzyste = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.rb_StronyParzyste = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.GP_PrzycinaniePDF = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.NUD_Crop_Vnd = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Crop_Hnp = New System.Windows.Forms.NumericUpDown()
        Me.lbl5 = New DevComponents.DotNetBar.LabelX()
        Me.NUD_Crop_Vng = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Crop_Hnl = New System.Windows.Forms.NumericUpDown()
        Me.lbl7 = New DevComponents.DotNetBar.LabelX()
        Me.lbl8 = New DevComponents.DotNetBar.LabelX()
        Me.lbl6 = New DevComponents.DotNetBar.LabelX()
        Me.sb_Blokada = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.GP_PDF = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblIloscStron = New DevComponents.DotNetBar.LabelX()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.lblVPDF = New DevComponents.DotNetBar.LabelX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.lblOrientacja = New DevComponents.DotNetBar.LabelX()
        Me.lblHPDF = New DevComponents.DotNetBar.LabelX()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX()
        Me.GP_RozmiarNettoStrony = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.rbLT = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.rbLC = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.rbLB = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.rbCT = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.rbRT = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.rbRC = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.rbCB = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.rbCC = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.rbRB = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.NUD_HNetto = New System.Windows.Forms.NumericUpDown()
        Me.NUD_VNetto = New System.Windows.Forms.NumericUpDown()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.ButtonX_NoweRozmiaryUzytka = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.ButtonX_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_Koryguj = New DevComponents.DotNetBar.ButtonX()
        Me.Wczytaj_na_nowo = New DevComponents.DotNetBar.ButtonItem()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.GP_Viewer.SuspendLayout()
        Me.Menu_Kadruj.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel12.SuspendLayout()
        Me.GP_Powiekszenie.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.nud_Zoom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GP_PokazRozmiar.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel13.SuspendLayout()
        Me.GroupPanel1.SuspendLayout()
        Me.TableLayoutPanel16.SuspendLayout()
        Me.tlp_Zakres.SuspendLayout()
        Me.GP_PrzycinaniePDF.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.NUD_Crop_Vnd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Crop_Hnp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Crop_Vng, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Crop_Hnl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GP_PDF.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.GP_RozmiarNettoStrony.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel14.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        CType(Me.NUD_HNetto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_VNetto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'TableLayoutPanel10
        resources.ApplyResources(Me.TableLayoutPanel10, "TableLayoutPanel10")
        Me.TableLayoutPanel10.Controls.Add(Me.GP_Viewer, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.TableLayoutPanel13, 1, 0)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        'GP_Viewer
        Me.GP_Viewer.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_Viewer.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_Viewer.ContextMenuStrip = Me.Menu_Kadruj
        Me.GP_Viewer.Controls.Add(Me.Panel2)
        Me.GP_Viewer.Controls.Add(Me.Panel1)
        Me.GP_Viewer.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GP_Viewer, "GP_Viewer")
        Me.GP_Viewer.DrawTitleBox = False
        Me.GP_Viewer.Name = "GP_Viewer"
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
        Me.GP_Viewer.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GP_Viewer.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GP_Viewer.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        'Menu_Kadruj
        Me.Menu_Kadruj.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStrip_KadrujNetto, Me.ToolStrip_KadrujBrutto})
        Me.Menu_Kadruj.Name = "Form_PDFView_Strona"
        Me.Menu_Kadruj.ShowCheckMargin = True
        Me.Menu_Kadruj.ShowImageMargin = False
        resources.ApplyResources(Me.Menu_Kadruj, "Menu_Kadruj")
        'ToolStrip_KadrujNetto
        Me.ToolStrip_KadrujNetto.Name = "ToolStrip_KadrujNetto"
        resources.ApplyResources(Me.ToolStrip_KadrujNetto, "ToolStrip_KadrujNetto")
        'ToolStrip_KadrujBrutto
        Me.ToolStrip_KadrujBrutto.Name = "ToolStrip_KadrujBrutto"
        resources.ApplyResources(Me.ToolStrip_KadrujBrutto, "ToolStrip_KadrujBrutto")
        'Panel2
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.Panel2.Controls.Add(Me.Viewer)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        'Viewer
        Me.Viewer.DefaultEllipseAnnotationBorderWidth = 1.0R
        Me.Viewer.DefaultInkAnnotationWidth = 1.0R
        Me.Viewer.DefaultRectangleAnnotationBorderWidth = 1.0R
        resources.ApplyResources(Me.Viewer, "Viewer")
        Me.Viewer.Document = Me.PdfDocumentPrev
        Me.Viewer.DownscaleLargeImages = False
        Me.Viewer.EnableRepeatedKeys = False
        Me.Viewer.Name = "Viewer"
        Me.Viewer.PageNumber = 0
        Me.Viewer.RenderingProgressColor = System.Drawing.Color.Empty
        Me.Viewer.RequiredFormFieldHighlightColor = System.Drawing.Color.Empty
        Me.Viewer.ScrollPosition = New System.Drawing.Point(0, 0)
        Me.Viewer.SubstituteFonts = Nothing
        Me.Viewer.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.Default
        'PdfDocumentPrev
        Me.PdfDocumentPrev.Metadata = Nothing
        Me.PdfDocumentPrev.PageLayout = O2S.Components.PDFView4NET.PDFPageLayout.SinglePage
        Me.PdfDocumentPrev.PageMode = O2S.Components.PDFView4NET.PDFPageMode.UseNone
        Me.PdfDocumentPrev.SerialNumber = "YOUR-PDFVIEW4NET-SERIAL-NUMBER"
        'Panel1
        Me.Panel1.Controls.Add(Me.TableLayoutPanel12)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        'TableLayoutPanel12
        resources.ApplyResources(Me.TableLayoutPanel12, "TableLayoutPanel12")
        Me.TableLayoutPanel12.Controls.Add(Me.GP_Powiekszenie, 2, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.GP_PokazRozmiar, 0, 0)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        'GP_Powiekszenie
        Me.GP_Powiekszenie.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_Powiekszenie.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_Powiekszenie.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GP_Powiekszenie.Controls.Add(Me.TableLayoutPanel2)
        Me.GP_Powiekszenie.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GP_Powiekszenie, "GP_Powiekszenie")
        Me.GP_Powiekszenie.DrawTitleBox = False
        Me.GP_Powiekszenie.Name = "GP_Powiekszenie"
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
        Me.GP_Powiekszenie.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GP_Powiekszenie.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GP_Powiekszenie.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        'TableLayoutPanel2
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel2.Controls.Add(Me.btn_Szer, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelX1, 9, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btn_Fit, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btn_Wys, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btn_100, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btn_500, 5, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btn_1000, 6, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.nud_Zoom, 8, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.RadialMenu1, 7, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btn_50, 3, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        'btn_Szer
        Me.btn_Szer.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.btn_Szer.AntiAlias = True
        Me.btn_Szer.BackColor = System.Drawing.Color.Transparent
        Me.btn_Szer.Checked = True
        Me.btn_Szer.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btn_Szer, "btn_Szer")
        Me.btn_Szer.Name = "btn_Szer"
        Me.btn_Szer.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_Szer.Symbol = ""
        Me.btn_Szer.SymbolSize = 12.0!
        'LabelX1
        resources.ApplyResources(Me.LabelX1, "LabelX1")
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.SingleLineColor = System.Drawing.Color.Black
        Me.LabelX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Far
        'btn_Fit
        Me.btn_Fit.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.btn_Fit.AntiAlias = True
        Me.btn_Fit.BackColor = System.Drawing.Color.Transparent
        Me.btn_Fit.Checked = True
        Me.btn_Fit.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btn_Fit, "btn_Fit")
        Me.btn_Fit.Name = "btn_Fit"
        Me.btn_Fit.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_Fit.Symbol = ""
        Me.btn_Fit.SymbolSize = 12.0!
        'btn_Wys
        Me.btn_Wys.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.btn_Wys.AntiAlias = True
        Me.btn_Wys.BackColor = System.Drawing.Color.Transparent
        Me.btn_Wys.Checked = True
        Me.btn_Wys.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btn_Wys, "btn_Wys")
        Me.btn_Wys.Name = "btn_Wys"
        Me.btn_Wys.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_Wys.Symbol = ""
        Me.btn_Wys.SymbolSize = 12.0!
        'btn_100
        Me.btn_100.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.btn_100.AntiAlias = True
        Me.btn_100.BackColor = System.Drawing.Color.Transparent
        Me.btn_100.Checked = True
        Me.btn_100.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btn_100, "btn_100")
        Me.btn_100.Name = "btn_100"
        Me.btn_100.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        'btn_500
        Me.btn_500.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.btn_500.AntiAlias = True
        Me.btn_500.BackColor = System.Drawing.Color.Transparent
        Me.btn_500.Checked = True
        Me.btn_500.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btn_500, "btn_500")
        Me.btn_500.Name = "btn_500"
        Me.btn_500.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        'btn_1000
        Me.btn_1000.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.btn_1000.AntiAlias = True
        Me.btn_1000.BackColor = System.Drawing.Color.Transparent
        Me.btn_1000.Checked = True
        Me.btn_1000.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btn_1000, "btn_1000")
        Me.btn_1000.Name = "btn_1000"
        Me.btn_1000.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        'nud_Zoom
        resources.ApplyResources(Me.nud_Zoom, "nud_Zoom")
        Me.nud_Zoom.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_Zoom.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_Zoom.Name = "nud_Zoom"
        Me.nud_Zoom.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'RadialMenu1
        Me.RadialMenu1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.RadialMenu1, "RadialMenu1")
        Me.RadialMenu1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.green, Me.red, Me.blue, Me.black, Me.yellow})
        Me.RadialMenu1.MenuType = DevComponents.DotNetBar.eRadialMenuType.Circular
        Me.RadialMenu1.Name = "RadialMenu1"
        Me.RadialMenu1.Symbol = ""
        Me.RadialMenu1.SymbolSize = 11.0!
        'green
        Me.green.CircularBackColor = System.Drawing.Color.Green
        Me.green.Name = "green"
        Me.green.Symbol = ""
        resources.ApplyResources(Me.green, "green")
        'red
        Me.red.CircularBackColor = System.Drawing.Color.Red
        Me.red.Name = "red"
        Me.red.Symbol = ""
        resources.ApplyResources(Me.red, "red")
        'blue
        Me.blue.CircularBackColor = System.Drawing.Color.Blue
        Me.blue.Name = "blue"
        Me.blue.Symbol = ""
        resources.ApplyResources(Me.blue, "blue")
        'black
        Me.black.CircularBackColor = System.Drawing.Color.Black
        Me.black.Name = "black"
        Me.black.Symbol = ""
        resources.ApplyResources(Me.black, "black")
        'yellow
        Me.yellow.CircularBackColor = System.Drawing.Color.Yellow
        Me.yellow.Name = "yellow"
        Me.yellow.Symbol = ""
        resources.ApplyResources(Me.yellow, "yellow")
        'btn_50
        Me.btn_50.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.btn_50.AntiAlias = True
        Me.btn_50.BackColor = System.Drawing.Color.Transparent
        Me.btn_50.Checked = True
        Me.btn_50.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btn_50, "btn_50")
        Me.btn_50.Name = "btn_50"
        Me.btn_50.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        'GP_PokazRozmiar
        Me.GP_PokazRozmiar.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_PokazRozmiar.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_PokazRozmiar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GP_PokazRozmiar.Controls.Add(Me.TableLayoutPanel4)
        Me.GP_PokazRozmiar.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GP_PokazRozmiar, "GP_PokazRozmiar")
        Me.GP_PokazRozmiar.DrawTitleBox = False
        Me.GP_PokazRozmiar.Name = "GP_PokazRozmiar"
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
        Me.GP_PokazRozmiar.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GP_PokazRozmiar.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GP_PokazRozmiar.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        'TableLayoutPanel4
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel4.Controls.Add(Me.RB_RegionNetto, 0, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        'RB_RegionNetto
        Me.RB_RegionNetto.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.RB_RegionNetto.AntiAlias = True
        Me.RB_RegionNetto.AutoCheckOnClick = True
        Me.RB_RegionNetto.BackColor = System.Drawing.Color.Transparent
        Me.RB_RegionNetto.Checked = True
        Me.RB_RegionNetto.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.RB_RegionNetto, "RB_RegionNetto")
        Me.RB_RegionNetto.Name = "RB_RegionNetto"
        Me.RB_RegionNetto.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        'TableLayoutPanel13
        resources.ApplyResources(Me.TableLayoutPanel13, "TableLayoutPanel13")
        Me.TableLayoutPanel13.Controls.Add(Me.GroupPanel1, 0, 5)
        Me.TableLayoutPanel13.Controls.Add(Me.GP_PrzycinaniePDF, 0, 2)
        Me.TableLayoutPanel13.Controls.Add(Me.GP_PDF, 0, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.GP_RozmiarNettoStrony, 0, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.ButtonX_Anuluj, 0, 7)
        Me.TableLayoutPanel13.Controls.Add(Me.ButtonX_Koryguj, 0, 6)
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        'GroupPanel1
        Me.GroupPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel1.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel1.ContextMenuStrip = Me.Menu_Kadruj
        Me.GroupPanel1.Controls.Add(Me.TableLayoutPanel16)
        Me.GroupPanel1.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel1, "GroupPanel1")
        Me.GroupPanel1.DrawTitleBox = False
        Me.GroupPanel1.Name = "GroupPanel1"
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
        Me.GroupPanel1.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel1.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        'TableLayoutPanel16
        resources.ApplyResources(Me.TableLayoutPanel16, "TableLayoutPanel16")
        Me.TableLayoutPanel16.Controls.Add(Me.sb_KorektaZakres, 0, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.tlp_Zakres, 0, 1)
        Me.TableLayoutPanel16.Name = "TableLayoutPanel16"
        'sb_KorektaZakres
        Me.sb_KorektaZakres.BackColor = System.Drawing.Color.Transparent
        Me.sb_KorektaZakres.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_KorektaZakres.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_KorektaZakres, "sb_KorektaZakres")
        Me.sb_KorektaZakres.Name = "sb_KorektaZakres"
        Me.sb_KorektaZakres.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_KorektaZakres.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        'tlp_Zakres
        resources.ApplyResources(Me.tlp_Zakres, "tlp_Zakres")
        Me.tlp_Zakres.Controls.Add(Me.sb_ZakresPlik, 0, 3)
        Me.tlp_Zakres.Controls.Add(Me.rb_WszystkieStrony, 0, 0)
        Me.tlp_Zakres.Controls.Add(Me.rb_StronyNieparzyste, 0, 1)
        Me.tlp_Zakres.Controls.Add(Me.rb_StronyParzyste, 0, 2)
        Me.tlp_Zakres.Name = "tlp_Zakres"
        'sb_ZakresPlik
        Me.sb_ZakresPlik.BackColor = System.Drawing.Color.Transparent
        Me.sb_ZakresPlik.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_ZakresPlik.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_ZakresPlik, "sb_ZakresPlik")
        Me.sb_ZakresPlik.Name = "sb_ZakresPlik"
        Me.sb_ZakresPlik.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_ZakresPlik.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        'rb_WszystkieStrony
        resources.ApplyResources(Me.rb_WszystkieStrony, "rb_WszystkieStrony")
        Me.rb_WszystkieStrony.BackColor = System.Drawing.Color.Transparent
        Me.rb_WszystkieStrony.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.rb_WszystkieStrony.BackgroundStyle.BorderColor = System.Drawing.Color.DarkGray
        Me.rb_WszystkieStrony.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.rb_WszystkieStrony.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.rb_WszystkieStrony.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.rb_WszystkieStrony.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.rb_WszystkieStrony.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.rb_WszystkieStrony.Checked = True
        Me.rb_WszystkieStrony.CheckState = System.Windows.Forms.CheckState.Checked
        Me.rb_WszystkieStrony.CheckValue = "Y"
        Me.rb_WszystkieStrony.Name = "rb_WszystkieStrony"
        Me.rb_WszystkieStrony.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        'rb_StronyNieparzyste
        resources.ApplyResources(Me.rb_StronyNieparzyste, "rb_StronyNieparzyste")
        Me.rb_StronyNieparzyste.BackColor = System.Drawing.Color.Transparent
        Me.rb_StronyNieparzyste.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.rb_StronyNieparzyste.BackgroundStyle.BorderColor = System.Drawing.Color.DarkGray
        Me.rb_StronyNieparzyste.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.rb_StronyNieparzyste.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.rb_StronyNieparzyste.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.rb_StronyNieparzyste.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.rb_StronyNieparzyste.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.rb_StronyNieparzyste.Name = "rb_StronyNieparzyste"
        Me.rb_StronyNieparzyste.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        'rb_StronyParzyste
        resources.ApplyResources(Me.rb_StronyParzyste, "rb_StronyParzyste")
        Me.rb_StronyParzyste.BackColor = System.Drawing.Color.Transparent
        Me.rb_StronyParzyste.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.rb_StronyParzyste.BackgroundStyle.BorderColor = System.Drawing.Color.DarkGray
        Me.rb_StronyParzyste.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.rb_StronyParzyste.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.rb_StronyParzyste.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.rb_StronyParzyste.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.rb_StronyParzyste.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.rb_StronyParzyste.Name = "rb_StronyParzyste"
        Me.rb_StronyParzyste.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        'GP_PrzycinaniePDF
        Me.GP_PrzycinaniePDF.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_PrzycinaniePDF.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_PrzycinaniePDF.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GP_PrzycinaniePDF.ContextMenuStrip = Me.Menu_Kadruj
        Me.GP_PrzycinaniePDF.Controls.Add(Me.TableLayoutPanel8)
        Me.GP_PrzycinaniePDF.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GP_PrzycinaniePDF, "GP_PrzycinaniePDF")
        Me.GP_PrzycinaniePDF.DrawTitleBox = False
        Me.GP_PrzycinaniePDF.Name = "GP_PrzycinaniePDF"
        Me.GP_PrzycinaniePDF.Style.BackColorGradientAngle = 90
        Me.GP_PrzycinaniePDF.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_PrzycinaniePDF.Style.BorderBottomWidth = 1
        Me.GP_PrzycinaniePDF.Style.BorderColor = System.Drawing.Color.Gray
        Me.GP_PrzycinaniePDF.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_PrzycinaniePDF.Style.BorderLeftWidth = 1
        Me.GP_PrzycinaniePDF.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_PrzycinaniePDF.Style.BorderRightWidth = 1
        Me.GP_PrzycinaniePDF.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_PrzycinaniePDF.Style.BorderTopWidth = 1
        Me.GP_PrzycinaniePDF.Style.CornerDiameter = 4
        Me.GP_PrzycinaniePDF.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GP_PrzycinaniePDF.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GP_PrzycinaniePDF.Style.TextColor = System.Drawing.Color.Gray
        Me.GP_PrzycinaniePDF.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GP_PrzycinaniePDF.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GP_PrzycinaniePDF.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GP_PrzycinaniePDF.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        'TableLayoutPanel8
        resources.ApplyResources(Me.TableLayoutPanel8, "TableLayoutPanel8")
        Me.TableLayoutPanel8.Controls.Add(Me.TableLayoutPanel5, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.sb_Blokada, 0, 1)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        'TableLayoutPanel5
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.NUD_Crop_Vnd, 3, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.NUD_Crop_Hnp, 3, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.lbl5, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.NUD_Crop_Vng, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.NUD_Crop_Hnl, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.lbl7, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.lbl8, 2, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.lbl6, 2, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        'NUD_Crop_Vnd
        Me.NUD_Crop_Vnd.DecimalPlaces = 2
        resources.ApplyResources(Me.NUD_Crop_Vnd, "NUD_Crop_Vnd")
        Me.NUD_Crop_Vnd.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Crop_Vnd.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_Crop_Vnd.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.NUD_Crop_Vnd.Name = "NUD_Crop_Vnd"
        'NUD_Crop_Hnp
        Me.NUD_Crop_Hnp.DecimalPlaces = 2
        resources.ApplyResources(Me.NUD_Crop_Hnp, "NUD_Crop_Hnp")
        Me.NUD_Crop_Hnp.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Crop_Hnp.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_Crop_Hnp.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.NUD_Crop_Hnp.Name = "NUD_Crop_Hnp"
        'lbl5
        Me.lbl5.BackColor = System.Drawing.Color.Transparent
        Me.lbl5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbl5.BackgroundStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Far
        resources.ApplyResources(Me.lbl5, "lbl5")
        Me.lbl5.Name = "lbl5"
        Me.lbl5.TextAlignment = System.Drawing.StringAlignment.Far
        'NUD_Crop_Vng
        Me.NUD_Crop_Vng.DecimalPlaces = 2
        resources.ApplyResources(Me.NUD_Crop_Vng, "NUD_Crop_Vng")
        Me.NUD_Crop_Vng.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Crop_Vng.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_Crop_Vng.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.NUD_Crop_Vng.Name = "NUD_Crop_Vng"
        'NUD_Crop_Hnl
        Me.NUD_Crop_Hnl.DecimalPlaces = 2
        resources.ApplyResources(Me.NUD_Crop_Hnl, "NUD_Crop_Hnl")
        Me.NUD_Crop_Hnl.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Crop_Hnl.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_Crop_Hnl.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.NUD_Crop_Hnl.Name = "NUD_Crop_Hnl"
        'lbl7
        Me.lbl7.BackColor = System.Drawing.Color.Transparent
        Me.lbl7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbl7.BackgroundStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Far
        resources.ApplyResources(Me.lbl7, "lbl7")
        Me.lbl7.Name = "lbl7"
        Me.lbl7.TextAlignment = System.Drawing.StringAlignment.Far
        'lbl8
        Me.lbl8.BackColor = System.Drawing.Color.Transparent
        Me.lbl8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbl8.BackgroundStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Far
        resources.ApplyResources(Me.lbl8, "lbl8")
        Me.lbl8.Name = "lbl8"
        Me.lbl8.TextAlignment = System.Drawing.StringAlignment.Far
        'lbl6
        Me.lbl6.BackColor = System.Drawing.Color.Transparent
        Me.lbl6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbl6.BackgroundStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Far
        resources.ApplyResources(Me.lbl6, "lbl6")
        Me.lbl6.Name = "lbl6"
        Me.lbl6.TextAlignment = System.Drawing.StringAlignment.Far
        'sb_Blokada
        Me.sb_Blokada.BackColor = System.Drawing.Color.Transparent
        Me.sb_Blokada.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_Blokada.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_Blokada, "sb_Blokada")
        Me.sb_Blokada.Name = "sb_Blokada"
        Me.sb_Blokada.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_Blokada.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        'GP_PDF
        Me.GP_PDF.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_PDF.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_PDF.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GP_PDF.Controls.Add(Me.TableLayoutPanel3)
        Me.GP_PDF.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GP_PDF, "GP_PDF")
        Me.GP_PDF.DrawTitleBox = False
        Me.GP_PDF.Name = "GP_PDF"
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
        Me.GP_PDF.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GP_PDF.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GP_PDF.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        'TableLayoutPanel3
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.lblIloscStron, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.LabelX10, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.lblVPDF, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.LabelX7, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblOrientacja, 3, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.lblHPDF, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.LabelX11, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.LabelX12, 2, 1)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        'lblIloscStron
        resources.ApplyResources(Me.lblIloscStron, "lblIloscStron")
        Me.lblIloscStron.BackColor = System.Drawing.Color.Transparent
        Me.lblIloscStron.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblIloscStron.Name = "lblIloscStron"
        Me.lblIloscStron.SingleLineColor = System.Drawing.Color.Black
        Me.lblIloscStron.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        'LabelX10
        resources.ApplyResources(Me.LabelX10, "LabelX10")
        Me.LabelX10.BackColor = System.Drawing.Color.Transparent
        Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.SingleLineColor = System.Drawing.Color.Black
        Me.LabelX10.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX10.TextAlignment = System.Drawing.StringAlignment.Far
        'lblVPDF
        resources.ApplyResources(Me.lblVPDF, "lblVPDF")
        Me.lblVPDF.BackColor = System.Drawing.Color.Transparent
        Me.lblVPDF.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblVPDF.Name = "lblVPDF"
        Me.lblVPDF.SingleLineColor = System.Drawing.Color.Black
        Me.lblVPDF.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        'LabelX7
        resources.ApplyResources(Me.LabelX7, "LabelX7")
        Me.LabelX7.BackColor = System.Drawing.Color.Transparent
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX7.TextAlignment = System.Drawing.StringAlignment.Far
        'lblOrientacja
        resources.ApplyResources(Me.lblOrientacja, "lblOrientacja")
        Me.lblOrientacja.BackColor = System.Drawing.Color.Transparent
        Me.lblOrientacja.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblOrientacja.Name = "lblOrientacja"
        Me.lblOrientacja.SingleLineColor = System.Drawing.Color.Black
        Me.lblOrientacja.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.lblOrientacja.TextAlignment = System.Drawing.StringAlignment.Far
        'lblHPDF
        resources.ApplyResources(Me.lblHPDF, "lblHPDF")
        Me.lblHPDF.BackColor = System.Drawing.Color.Transparent
        Me.lblHPDF.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblHPDF.Name = "lblHPDF"
        Me.lblHPDF.SingleLineColor = System.Drawing.Color.Black
        Me.lblHPDF.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        'LabelX11
        resources.ApplyResources(Me.LabelX11, "LabelX11")
        Me.LabelX11.BackColor = System.Drawing.Color.Transparent
        Me.LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.SingleLineColor = System.Drawing.Color.Black
        Me.LabelX11.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX11.TextAlignment = System.Drawing.StringAlignment.Far
        'LabelX12
        resources.ApplyResources(Me.LabelX12, "LabelX12")
        Me.LabelX12.BackColor = System.Drawing.Color.Transparent
        Me.LabelX12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX12.Name = "LabelX12"
        Me.LabelX12.SingleLineColor = System.Drawing.Color.Black
        Me.LabelX12.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX12.TextAlignment = System.Drawing.StringAlignment.Far
        'GP_RozmiarNettoStrony
        Me.GP_RozmiarNettoStrony.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_RozmiarNettoStrony.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_RozmiarNettoStrony.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GP_RozmiarNettoStrony.Controls.Add(Me.TableLayoutPanel11)
        Me.GP_RozmiarNettoStrony.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GP_RozmiarNettoStrony, "GP_RozmiarNettoStrony")
        Me.GP_RozmiarNettoStrony.DrawTitleBox = False
        Me.GP_RozmiarNettoStrony.Name = "GP_RozmiarNettoStrony"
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
        Me.GP_RozmiarNettoStrony.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GP_RozmiarNettoStrony.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GP_RozmiarNettoStrony.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        'TableLayoutPanel11
        resources.ApplyResources(Me.TableLayoutPanel11, "TableLayoutPanel11")
        Me.TableLayoutPanel11.Controls.Add(Me.TableLayoutPanel9, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.ButtonX_NoweRozmiaryUzytka, 0, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.LabelX4, 0, 2)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        'TableLayoutPanel9
        resources.ApplyResources(Me.TableLayoutPanel9, "TableLayoutPanel9")
        Me.TableLayoutPanel9.Controls.Add(Me.TableLayoutPanel6, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.TableLayoutPanel14, 0, 0)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        'TableLayoutPanel6
        resources.ApplyResources(Me.TableLayoutPanel6, "TableLayoutPanel6")
        Me.TableLayoutPanel6.Controls.Add(Me.rbLT, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.rbLC, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.rbLB, 0, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.rbCT, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.rbRT, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.rbRC, 2, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.rbCB, 1, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.rbCC, 1, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.rbRB, 2, 2)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        'rbLT
        Me.rbLT.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.rbLT.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        resources.ApplyResources(Me.rbLT, "rbLT")
        Me.rbLT.Name = "rbLT"
        Me.rbLT.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        'rbLC
        Me.rbLC.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.rbLC.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        resources.ApplyResources(Me.rbLC, "rbLC")
        Me.rbLC.Name = "rbLC"
        Me.rbLC.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        'rbLB
        Me.rbLB.BackColor = System.Drawing.Color.Transparent
        Me.rbLB.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.rbLB.BackgroundStyle.BorderColor = System.Drawing.Color.DarkGray
        Me.rbLB.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.rbLB.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.rbLB.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.rbLB.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.rbLB.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        resources.ApplyResources(Me.rbLB, "rbLB")
        Me.rbLB.Name = "rbLB"
        Me.rbLB.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        'rbCT
        Me.rbCT.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.rbCT.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        resources.ApplyResources(Me.rbCT, "rbCT")
        Me.rbCT.Name = "rbCT"
        Me.rbCT.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        'rbRT
        Me.rbRT.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.rbRT.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        resources.ApplyResources(Me.rbRT, "rbRT")
        Me.rbRT.Name = "rbRT"
        Me.rbRT.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        'rbRC
        Me.rbRC.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.rbRC.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        resources.ApplyResources(Me.rbRC, "rbRC")
        Me.rbRC.Name = "rbRC"
        Me.rbRC.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        'rbCB
        Me.rbCB.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.rbCB.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        resources.ApplyResources(Me.rbCB, "rbCB")
        Me.rbCB.Name = "rbCB"
        Me.rbCB.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        'rbCC
        Me.rbCC.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.rbCC.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.rbCC.Checked = True
        Me.rbCC.CheckState = System.Windows.Forms.CheckState.Checked
        Me.rbCC.CheckValue = "Y"
        resources.ApplyResources(Me.rbCC, "rbCC")
        Me.rbCC.Name = "rbCC"
        Me.rbCC.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        'rbRB
        Me.rbRB.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.rbRB.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        resources.ApplyResources(Me.rbRB, "rbRB")
        Me.rbRB.Name = "rbRB"
        Me.rbRB.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        'TableLayoutPanel14
        resources.ApplyResources(Me.TableLayoutPanel14, "TableLayoutPanel14")
        Me.TableLayoutPanel14.Controls.Add(Me.TableLayoutPanel7, 0, 0)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        'TableLayoutPanel7
        resources.ApplyResources(Me.TableLayoutPanel7, "TableLayoutPanel7")
        Me.TableLayoutPanel7.Controls.Add(Me.NUD_HNetto, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.NUD_VNetto, 1, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.LabelX2, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.LabelX3, 0, 1)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        'NUD_HNetto
        Me.NUD_HNetto.DecimalPlaces = 1
        Me.NUD_HNetto.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.NUD_HNetto, "NUD_HNetto")
        Me.NUD_HNetto.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.NUD_HNetto.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_HNetto.Name = "NUD_HNetto"
        Me.NUD_HNetto.Value = New Decimal(New Integer() {10, 0, 0, 0})
        'NUD_VNetto
        Me.NUD_VNetto.DecimalPlaces = 1
        Me.NUD_VNetto.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.NUD_VNetto, "NUD_VNetto")
        Me.NUD_VNetto.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.NUD_VNetto.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_VNetto.Name = "NUD_VNetto"
        Me.NUD_VNetto.Value = New Decimal(New Integer() {10, 0, 0, 0})
        'LabelX2
        resources.ApplyResources(Me.LabelX2, "LabelX2")
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Far
        'LabelX3
        resources.ApplyResources(Me.LabelX3, "LabelX3")
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX3.TextAlignment = System.Drawing.StringAlignment.Far
        'ButtonX_NoweRozmiaryUzytka
        Me.ButtonX_NoweRozmiaryUzytka.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_NoweRozmiaryUzytka.Checked = True
        Me.ButtonX_NoweRozmiaryUzytka.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX_NoweRozmiaryUzytka, "ButtonX_NoweRozmiaryUzytka")
        Me.ButtonX_NoweRozmiaryUzytka.Name = "ButtonX_NoweRozmiaryUzytka"
        Me.ButtonX_NoweRozmiaryUzytka.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        'LabelX4
        Me.LabelX4.BackColor = System.Drawing.Color.Transparent
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.BackgroundStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.LabelX4.BackgroundStyle.WordWrap = True
        resources.ApplyResources(Me.LabelX4, "LabelX4")
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.PaddingLeft = 6
        Me.LabelX4.PaddingRight = 6
        Me.LabelX4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX4.TextAlignment = System.Drawing.StringAlignment.Center
        'ButtonX_Anuluj
        Me.ButtonX_Anuluj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Anuluj.Checked = True
        Me.ButtonX_Anuluj.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.ButtonX_Anuluj, "ButtonX_Anuluj")
        Me.ButtonX_Anuluj.Name = "ButtonX_Anuluj"
        Me.ButtonX_Anuluj.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        'ButtonX_Koryguj
        Me.ButtonX_Koryguj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Koryguj.Checked = True
        Me.ButtonX_Koryguj.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX_Koryguj, "ButtonX_Koryguj")
        Me.ButtonX_Koryguj.Name = "ButtonX_Koryguj"
        Me.ButtonX_Koryguj.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.ButtonX_Koryguj.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX_Koryguj.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.Wczytaj_na_nowo})
        Me.ButtonX_Koryguj.SubItemsExpandWidth = 24
        'Wczytaj_na_nowo
        Me.Wczytaj_na_nowo.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.Wczytaj_na_nowo.Name = "Wczytaj_na_nowo"
        resources.ApplyResources(Me.Wczytaj_na_nowo, "Wczytaj_na_nowo")
        'Form_Koryguj
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CancelButton = Me.ButtonX_Anuluj
        Me.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.ContextMenuStrip = Me.Menu_Kadruj
        Me.Controls.Add(Me.TableLayoutPanel10)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.MinimizeBox = False
        Me.Name = "Form_Koryguj"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.GP_Viewer.ResumeLayout(False)
        Me.Menu_Kadruj.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel12.ResumeLayout(False)
        Me.GP_Powiekszenie.ResumeLayout(False)
        Me.GP_Powiekszenie.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.nud_Zoom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GP_PokazRozmiar.ResumeLayout(False)
        Me.GP_PokazRozmiar.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel13.ResumeLayout(False)
        Me.GroupPanel1.ResumeLayout(False)
        Me.TableLayoutPanel16.ResumeLayout(False)
        Me.tlp_Zakres.ResumeLayout(False)
        Me.tlp_Zakres.PerformLayout()
        Me.GP_PrzycinaniePDF.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        CType(Me.NUD_Crop_Vnd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Crop_Hnp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Crop_Vng, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Crop_Hnl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GP_PDF.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.GP_RozmiarNettoStrony.ResumeLayout(False)
        Me.GP_RozmiarNettoStrony.PerformLayout()
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel14.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        CType(Me.NUD_HNetto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_VNetto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
