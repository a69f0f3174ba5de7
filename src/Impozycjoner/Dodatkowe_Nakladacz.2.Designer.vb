Namespace Impozycjoner
Partial Class Dodatkowe_Nakladacz
    Inherits DevComponents.DotNetBar.Office2007Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponents()
        Me._components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dodatkowe_Nakladacz))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.ProgressBar_Postep = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.LabelX5a = New DevComponents.DotNetBar.LabelX()
        Me.LabelX4a = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3a = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2a = New DevComponents.DotNetBar.LabelX()
        Me.LabelX7a = New DevComponents.DotNetBar.LabelX()
        Me.LabelX6a = New DevComponents.DotNetBar.LabelX()
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button_E0 = New DevComponents.DotNetBar.ButtonX()
        Me.Button_K0 = New DevComponents.DotNetBar.ButtonX()
        Me.Label_S0 = New DevComponents.DotNetBar.LabelX()
        Me.Button_O0 = New DevComponents.DotNetBar.ButtonX()
        Me.tlp_Wezel = New System.Windows.Forms.TableLayoutPanel()
        Me.OverlayCombo = New System.Windows.Forms.ComboBox()
        Me.BaseCombo = New System.Windows.Forms.ComboBox()
        Me.tlp_ZakresStron = New System.Windows.Forms.TableLayoutPanel()
        Me.II_Do_strony_0 = New System.Windows.Forms.NumericUpDown()
        Me.II_Od_strony_0 = New System.Windows.Forms.NumericUpDown()
        Me.tlp_WspolrzedneWezla = New System.Windows.Forms.TableLayoutPanel()
        Me.DI_pion_0 = New System.Windows.Forms.NumericUpDown()
        Me.DI_poziom_0 = New System.Windows.Forms.NumericUpDown()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.GP_Podklad = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.lbl_PdfBazowyNazwa = New DevComponents.DotNetBar.LabelX()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonX_PodgladPodklad = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_KasujPodklad = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_OtworzPodklad = New DevComponents.DotNetBar.ButtonX()
        Me.GroupPanel5 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.II_MnoznikBazowy = New System.Windows.Forms.NumericUpDown()
        Me.II_DoStronyBazowy = New System.Windows.Forms.NumericUpDown()
        Me.II_OdStronyBazowy = New System.Windows.Forms.NumericUpDown()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.GP_WlasneRozmiary = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.NUD_wysokosc_strony_NK = New System.Windows.Forms.NumericUpDown()
        Me.II_IloscStronDefiniowany = New System.Windows.Forms.NumericUpDown()
        Me.nud_Spad = New System.Windows.Forms.NumericUpDown()
        Me.LabelX18 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX13 = New DevComponents.DotNetBar.LabelX()
        Me.NUD_szerokosc_strony_NK = New System.Windows.Forms.NumericUpDown()
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX()
        Me.SB_RozmiarStronyDefiniowany = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblIloscStron = New DevComponents.DotNetBar.LabelX()
        Me.LabelX17 = New DevComponents.DotNetBar.LabelX()
        Me.ButtonX_Wykonaj = New DevComponents.DotNetBar.ButtonX()
        Me.SuperTooltip1 = New DevComponents.DotNetBar.SuperTooltip()
        Me.rmPlik = New DevComponents.DotNetBar.RadialMenu()
        Me.item1 = New DevComponents.DotNetBar.RadialMenuItem()
        Me.item2 = New DevComponents.DotNetBar.RadialMenuItem()
        Me.item3 = New DevComponents.DotNetBar.RadialMenuItem()
        Me.item4 = New DevComponents.DotNetBar.RadialMenuItem()
        Me.item5 = New DevComponents.DotNetBar.RadialMenuItem()
        Me.item6 = New DevComponents.DotNetBar.RadialMenuItem()
        Me.item7 = New DevComponents.DotNetBar.RadialMenuItem()
        Me.item8 = New DevComponents.DotNetBar.RadialMenuItem()
        Me.btn_Lupka = New DevComponents.DotNetBar.ButtonX()
        Me.btn_WorkMode = New DevComponents.DotNetBar.ButtonX()
        Me.btn_PreviewTrue = New DevComponents.DotNetBar.ButtonX()
        Me.btn_SIATKA = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Zoom100 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Zoom200 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Zoom500 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ViewerFit = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ViewerWysokosc = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ViewerSzerokosc = New DevComponents.DotNetBar.ButtonX()
        Me.btn_TB = New DevComponents.DotNetBar.ButtonX()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.SB_Polacz = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX2 = New DevComponents.DotNetBar.ButtonX()
        Me.PanelExPRZY = New DevComponents.DotNetBar.PanelEx()
        Me.lbl12 = New DevComponents.DotNetBar.LabelX()
        Me.lbl6 = New DevComponents.DotNetBar.LabelX()
        Me.lbl9 = New DevComponents.DotNetBar.LabelX()
        Me.lbl11 = New DevComponents.DotNetBar.LabelX()
        Me.lbl5 = New DevComponents.DotNetBar.LabelX()
        Me.lbl8 = New DevComponents.DotNetBar.LabelX()
        Me.lbl10 = New DevComponents.DotNetBar.LabelX()
        Me.lbl7 = New DevComponents.DotNetBar.LabelX()
        Me.lbl4 = New DevComponents.DotNetBar.LabelX()
        Me.lbl2 = New DevComponents.DotNetBar.LabelX()
        Me.lbl3 = New DevComponents.DotNetBar.LabelX()
        Me.lbl1 = New DevComponents.DotNetBar.LabelX()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.OvalShape13 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.OvalShape12 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.OvalShape11 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.OvalShape10 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.OvalShape9 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.OvalShape8 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.OvalShape7 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.OvalShape6 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.OvalShape3 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.LineShape6 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape5 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape4 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape3 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.OvalShape2 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.RectangleShape3 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape4 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.TLP = New System.Windows.Forms.TableLayoutPanel()
        Me.CP = New DevComponents.DotNetBar.Controls.CircularProgress()
        Me.ButtonX_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.gp_ZakresStron = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.gp_WspolrzedneWezla = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.GroupPanel4 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.tlp4 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.gp_NazwaNakladany = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.gp_Wezel = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.gp_Opcje = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.tlp_Opcje = New System.Windows.Forms.TableLayoutPanel()
        Me.StartFrom = New System.Windows.Forms.NumericUpDown()
        Me.CHB_NaWszystkich = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.LabelX19 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX8a = New DevComponents.DotNetBar.LabelX()
        Me.GroupPanel8 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel16 = New System.Windows.Forms.TableLayoutPanel()
        Me.gp_Podglad = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.II_PokazStrone = New System.Windows.Forms.NumericUpDown()
        Me.Viewer1 = New O2S.Components.PDFView4NET.PDFPageView()
        Me.SetPdfDocument(New O2S.Components.PDFView4NET.PDFDocument(Me._components))
        Me.tlp_ZoomViewer = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel12.SuspendLayout()
        Me.tlp_Wezel.SuspendLayout()
        Me.tlp_ZakresStron.SuspendLayout()
        CType(Me.II_Do_strony_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.II_Od_strony_0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlp_WspolrzedneWezla.SuspendLayout()
        CType(Me.DI_pion_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DI_poziom_0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPanel1.SuspendLayout()
        Me.TableLayoutPanel14.SuspendLayout()
        Me.GP_Podklad.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.GroupPanel5.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        CType(Me.II_MnoznikBazowy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.II_DoStronyBazowy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.II_OdStronyBazowy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GP_WlasneRozmiary.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.NUD_wysokosc_strony_NK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.II_IloscStronDefiniowany, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Spad, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_szerokosc_strony_NK, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.PanelExPRZY.SuspendLayout()
        Me.TLP.SuspendLayout()
        Me.gp_ZakresStron.SuspendLayout()
        Me.gp_WspolrzedneWezla.SuspendLayout()
        Me.GroupPanel4.SuspendLayout()
        Me.tlp4.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.gp_NazwaNakladany.SuspendLayout()
        Me.gp_Wezel.SuspendLayout()
        Me.gp_Opcje.SuspendLayout()
        Me.tlp_Opcje.SuspendLayout()
        CType(Me.StartFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPanel8.SuspendLayout()
        Me.TableLayoutPanel15.SuspendLayout()
        Me.TableLayoutPanel16.SuspendLayout()
        Me.gp_Podglad.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        CType(Me.II_PokazStrone, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlp_ZoomViewer.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
        '
        'TextBox1
        '
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.Name = "TextBox1"
        '
        'ProgressBar_Postep
        '
        Me.ProgressBar_Postep.BackColor = System.Drawing.Color.Black
        Me.ProgressBar_Postep.BackgroundStyle.BackColor = System.Drawing.Color.Black
        Me.ProgressBar_Postep.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ProgressBar_Postep.BackgroundStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.ProgressBar_Postep.BackgroundStyle.TextColor = System.Drawing.Color.White
        Me.ProgressBar_Postep.ChunkGradientAngle = 90
        resources.ApplyResources(Me.ProgressBar_Postep, "ProgressBar_Postep")
        Me.ProgressBar_Postep.ForeColor = System.Drawing.Color.White
        Me.ProgressBar_Postep.Name = "ProgressBar_Postep"
        Me.ProgressBar_Postep.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ProgressBar_Postep.TextVisible = True
        '
        'LabelX5a
        '
        Me.LabelX5a.BackColor = System.Drawing.Color.Transparent
        Me.LabelX5a.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX5a, "LabelX5a")
        Me.LabelX5a.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX5a.Name = "LabelX5a"
        Me.LabelX5a.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX5a.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX4a
        '
        Me.LabelX4a.BackColor = System.Drawing.Color.Transparent
        Me.LabelX4a.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX4a, "LabelX4a")
        Me.LabelX4a.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX4a.Name = "LabelX4a"
        Me.LabelX4a.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX4a.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX3a
        '
        Me.LabelX3a.BackColor = System.Drawing.Color.Transparent
        Me.LabelX3a.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX3a, "LabelX3a")
        Me.LabelX3a.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX3a.Name = "LabelX3a"
        Me.LabelX3a.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX3a.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX2a
        '
        Me.LabelX2a.BackColor = System.Drawing.Color.Transparent
        Me.LabelX2a.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX2a, "LabelX2a")
        Me.LabelX2a.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX2a.Name = "LabelX2a"
        Me.LabelX2a.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX2a.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX7a
        '
        Me.LabelX7a.BackColor = System.Drawing.Color.Transparent
        Me.LabelX7a.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX7a, "LabelX7a")
        Me.LabelX7a.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX7a.Name = "LabelX7a"
        Me.LabelX7a.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX7a.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX6a
        '
        Me.LabelX6a.BackColor = System.Drawing.Color.Transparent
        Me.LabelX6a.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX6a, "LabelX6a")
        Me.LabelX6a.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX6a.Name = "LabelX6a"
        Me.LabelX6a.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX6a.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'TableLayoutPanel12
        '
        resources.ApplyResources(Me.TableLayoutPanel12, "TableLayoutPanel12")
        Me.TableLayoutPanel12.Controls.Add(Me.Button_E0, 3, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.Button_K0, 2, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.Label_S0, 0, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.Button_O0, 1, 0)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        '
        'Button_E0
        '
        Me.Button_E0.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_E0.BackColor = System.Drawing.Color.Transparent
        Me.Button_E0.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.Button_E0.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Button_E0, "Button_E0")
        Me.Button_E0.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Glow
        Me.Button_E0.Name = "Button_E0"
        Me.Button_E0.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button_E0.Symbol = ""
        Me.Button_E0.SymbolSize = 12.0!
        '
        'Button_K0
        '
        Me.Button_K0.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_K0.BackColor = System.Drawing.Color.Transparent
        Me.Button_K0.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.Button_K0.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Button_K0, "Button_K0")
        Me.Button_K0.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Glow
        Me.Button_K0.Name = "Button_K0"
        Me.Button_K0.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button_K0.Symbol = ""
        Me.Button_K0.SymbolSize = 12.0!
        '
        'Label_S0
        '
        Me.Label_S0.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.Label_S0.BackgroundStyle.BorderBottomWidth = 1
        Me.Label_S0.BackgroundStyle.BorderColor = System.Drawing.Color.Gray
        Me.Label_S0.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.Label_S0.BackgroundStyle.BorderLeftWidth = 1
        Me.Label_S0.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.Label_S0.BackgroundStyle.BorderRightWidth = 1
        Me.Label_S0.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.Label_S0.BackgroundStyle.BorderTopWidth = 1
        Me.Label_S0.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.Label_S0, "Label_S0")
        Me.Label_S0.Name = "Label_S0"
        Me.Label_S0.SingleLineColor = System.Drawing.Color.Black
        Me.Label_S0.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'Button_O0
        '
        Me.Button_O0.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_O0.BackColor = System.Drawing.Color.Transparent
        Me.Button_O0.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.Button_O0.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Button_O0, "Button_O0")
        Me.Button_O0.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Glow
        Me.Button_O0.Name = "Button_O0"
        Me.Button_O0.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button_O0.Symbol = ""
        Me.Button_O0.SymbolSize = 12.0!
        '
        'tlp_Wezel
        '
        resources.ApplyResources(Me.tlp_Wezel, "tlp_Wezel")
        Me.tlp_Wezel.Controls.Add(Me.OverlayCombo, 1, 1)
        Me.tlp_Wezel.Controls.Add(Me.LabelX5a, 0, 0)
        Me.tlp_Wezel.Controls.Add(Me.BaseCombo, 0, 1)
        Me.tlp_Wezel.Controls.Add(Me.LabelX4a, 1, 0)
        Me.tlp_Wezel.Name = "tlp_Wezel"
        '
        'OverlayCombo
        '
        Me.OverlayCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.OverlayCombo.FormattingEnabled = True
        Me.OverlayCombo.Items.AddRange(New Object() {resources.GetString("WV0.Items"), resources.GetString("WV0.Items1"), resources.GetString("WV0.Items2")})
        resources.ApplyResources(Me.OverlayCombo, "WV0")
        Me.OverlayCombo.Name = "WV0"
        '
        'BaseCombo
        '
        Me.BaseCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.BaseCombo.FormattingEnabled = True
        Me.BaseCombo.Items.AddRange(New Object() {resources.GetString("WH0.Items"), resources.GetString("WH0.Items1"), resources.GetString("WH0.Items2")})
        resources.ApplyResources(Me.BaseCombo, "WH0")
        Me.BaseCombo.Name = "WH0"
        '
        'tlp_ZakresStron
        '
        resources.ApplyResources(Me.tlp_ZakresStron, "tlp_ZakresStron")
        Me.tlp_ZakresStron.Controls.Add(Me.II_Do_strony_0, 1, 1)
        Me.tlp_ZakresStron.Controls.Add(Me.II_Od_strony_0, 0, 1)
        Me.tlp_ZakresStron.Controls.Add(Me.LabelX7a, 0, 0)
        Me.tlp_ZakresStron.Controls.Add(Me.LabelX6a, 1, 0)
        Me.tlp_ZakresStron.Name = "tlp_ZakresStron"
        '
        'II_Do_strony_0
        '
        resources.ApplyResources(Me.II_Do_strony_0, "II_Do_strony_0")
        Me.II_Do_strony_0.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.II_Do_strony_0.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.II_Do_strony_0.Name = "II_Do_strony_0"
        Me.II_Do_strony_0.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'II_Od_strony_0
        '
        resources.ApplyResources(Me.II_Od_strony_0, "II_Od_strony_0")
        Me.II_Od_strony_0.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.II_Od_strony_0.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.II_Od_strony_0.Name = "II_Od_strony_0"
        Me.II_Od_strony_0.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'tlp_WspolrzedneWezla
        '
        resources.ApplyResources(Me.tlp_WspolrzedneWezla, "tlp_WspolrzedneWezla")
        Me.tlp_WspolrzedneWezla.Controls.Add(Me.DI_pion_0, 1, 1)
        Me.tlp_WspolrzedneWezla.Controls.Add(Me.DI_poziom_0, 0, 1)
        Me.tlp_WspolrzedneWezla.Controls.Add(Me.LabelX2a, 0, 0)
        Me.tlp_WspolrzedneWezla.Controls.Add(Me.LabelX3a, 1, 0)
        Me.tlp_WspolrzedneWezla.Name = "tlp_WspolrzedneWezla"
        '
        'DI_pion_0
        '
        Me.DI_pion_0.DecimalPlaces = 1
        resources.ApplyResources(Me.DI_pion_0, "DI_pion_0")
        Me.DI_pion_0.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.DI_pion_0.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.DI_pion_0.Name = "DI_pion_0"
        '
        'DI_poziom_0
        '
        Me.DI_poziom_0.DecimalPlaces = 1
        resources.ApplyResources(Me.DI_poziom_0, "DI_poziom_0")
        Me.DI_poziom_0.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.DI_poziom_0.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.DI_poziom_0.Name = "DI_poziom_0"
        '
        'GroupPanel1
        '
        Me.GroupPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel1.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel1.Controls.Add(Me.TableLayoutPanel14)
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
        '
        'TableLayoutPanel14
        '
        resources.ApplyResources(Me.TableLayoutPanel14, "TableLayoutPanel14")
        Me.TableLayoutPanel14.Controls.Add(Me.GP_Podklad, 0, 2)
        Me.TableLayoutPanel14.Controls.Add(Me.GP_WlasneRozmiary, 0, 1)
        Me.TableLayoutPanel14.Controls.Add(Me.SB_RozmiarStronyDefiniowany, 0, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.TableLayoutPanel6, 0, 3)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        '
        'GP_Podklad
        '
        Me.GP_Podklad.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_Podklad.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_Podklad.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GP_Podklad.Controls.Add(Me.TableLayoutPanel9)
        Me.GP_Podklad.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GP_Podklad, "GP_Podklad")
        Me.GP_Podklad.DrawTitleBox = False
        Me.GP_Podklad.Name = "GP_Podklad"
        Me.GP_Podklad.Style.BackColorGradientAngle = 90
        Me.GP_Podklad.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Podklad.Style.BorderBottomWidth = 1
        Me.GP_Podklad.Style.BorderColor = System.Drawing.Color.Gray
        Me.GP_Podklad.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Podklad.Style.BorderLeftWidth = 1
        Me.GP_Podklad.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Podklad.Style.BorderRightWidth = 1
        Me.GP_Podklad.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Podklad.Style.BorderTopWidth = 1
        Me.GP_Podklad.Style.CornerDiameter = 4
        Me.GP_Podklad.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GP_Podklad.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GP_Podklad.Style.TextColor = System.Drawing.Color.Gray
        Me.GP_Podklad.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GP_Podklad.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GP_Podklad.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GP_Podklad.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel9
        '
        resources.ApplyResources(Me.TableLayoutPanel9, "TableLayoutPanel9")
        Me.TableLayoutPanel9.Controls.Add(Me.TableLayoutPanel3, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.GroupPanel5, 0, 1)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.lbl_PdfBazowyNazwa, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel7, 1, 1)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'lbl_PdfBazowyNazwa
        '
        Me.lbl_PdfBazowyNazwa.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl_PdfBazowyNazwa.BackgroundStyle.BorderBottomWidth = 1
        Me.lbl_PdfBazowyNazwa.BackgroundStyle.BorderColor = System.Drawing.Color.Gray
        Me.lbl_PdfBazowyNazwa.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl_PdfBazowyNazwa.BackgroundStyle.BorderLeftWidth = 1
        Me.lbl_PdfBazowyNazwa.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl_PdfBazowyNazwa.BackgroundStyle.BorderRightWidth = 1
        Me.lbl_PdfBazowyNazwa.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl_PdfBazowyNazwa.BackgroundStyle.BorderTopWidth = 1
        Me.lbl_PdfBazowyNazwa.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.lbl_PdfBazowyNazwa, "lbl_PdfBazowyNazwa")
        Me.lbl_PdfBazowyNazwa.Name = "lbl_PdfBazowyNazwa"
        Me.lbl_PdfBazowyNazwa.SingleLineColor = System.Drawing.Color.Black
        Me.lbl_PdfBazowyNazwa.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'TableLayoutPanel7
        '
        resources.ApplyResources(Me.TableLayoutPanel7, "TableLayoutPanel7")
        Me.TableLayoutPanel7.Controls.Add(Me.ButtonX_PodgladPodklad, 2, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.ButtonX_KasujPodklad, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.ButtonX_OtworzPodklad, 0, 0)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        '
        'ButtonX_PodgladPodklad
        '
        Me.ButtonX_PodgladPodklad.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_PodgladPodklad.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_PodgladPodklad.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX_PodgladPodklad.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ButtonX_PodgladPodklad, "ButtonX_PodgladPodklad")
        Me.ButtonX_PodgladPodklad.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Glow
        Me.ButtonX_PodgladPodklad.Name = "ButtonX_PodgladPodklad"
        Me.ButtonX_PodgladPodklad.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX_PodgladPodklad.Symbol = ""
        Me.ButtonX_PodgladPodklad.SymbolSize = 12.0!
        '
        'ButtonX_KasujPodklad
        '
        Me.ButtonX_KasujPodklad.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_KasujPodklad.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_KasujPodklad.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX_KasujPodklad.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ButtonX_KasujPodklad, "ButtonX_KasujPodklad")
        Me.ButtonX_KasujPodklad.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Glow
        Me.ButtonX_KasujPodklad.Name = "ButtonX_KasujPodklad"
        Me.ButtonX_KasujPodklad.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX_KasujPodklad.Symbol = ""
        Me.ButtonX_KasujPodklad.SymbolSize = 12.0!
        '
        'ButtonX_OtworzPodklad
        '
        Me.ButtonX_OtworzPodklad.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_OtworzPodklad.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_OtworzPodklad.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX_OtworzPodklad.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ButtonX_OtworzPodklad, "ButtonX_OtworzPodklad")
        Me.ButtonX_OtworzPodklad.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Glow
        Me.ButtonX_OtworzPodklad.Name = "ButtonX_OtworzPodklad"
        Me.ButtonX_OtworzPodklad.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX_OtworzPodklad.Symbol = ""
        Me.ButtonX_OtworzPodklad.SymbolSize = 12.0!
        '
        'GroupPanel5
        '
        Me.GroupPanel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel5.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel5.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel5.Controls.Add(Me.TableLayoutPanel8)
        Me.GroupPanel5.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel5, "GroupPanel5")
        Me.GroupPanel5.DrawTitleBox = False
        Me.GroupPanel5.Name = "GroupPanel5"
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
        Me.GroupPanel5.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel5.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel5.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel8
        '
        resources.ApplyResources(Me.TableLayoutPanel8, "TableLayoutPanel8")
        Me.TableLayoutPanel8.Controls.Add(Me.II_MnoznikBazowy, 1, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.II_DoStronyBazowy, 1, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.II_OdStronyBazowy, 0, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.LabelX4, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.LabelX2, 0, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.LabelX5, 1, 0)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        '
        'II_MnoznikBazowy
        '
        resources.ApplyResources(Me.II_MnoznikBazowy, "II_MnoznikBazowy")
        Me.II_MnoznikBazowy.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.II_MnoznikBazowy.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.II_MnoznikBazowy.Name = "II_MnoznikBazowy"
        Me.II_MnoznikBazowy.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'II_DoStronyBazowy
        '
        resources.ApplyResources(Me.II_DoStronyBazowy, "II_DoStronyBazowy")
        Me.II_DoStronyBazowy.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.II_DoStronyBazowy.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.II_DoStronyBazowy.Name = "II_DoStronyBazowy"
        Me.II_DoStronyBazowy.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'II_OdStronyBazowy
        '
        resources.ApplyResources(Me.II_OdStronyBazowy, "II_OdStronyBazowy")
        Me.II_OdStronyBazowy.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.II_OdStronyBazowy.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.II_OdStronyBazowy.Name = "II_OdStronyBazowy"
        Me.II_OdStronyBazowy.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'LabelX4
        '
        Me.LabelX4.BackColor = System.Drawing.Color.Transparent
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX4, "LabelX4")
        Me.LabelX4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX4.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX2
        '
        resources.ApplyResources(Me.LabelX2, "LabelX2")
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX5
        '
        Me.LabelX5.BackColor = System.Drawing.Color.Transparent
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX5, "LabelX5")
        Me.LabelX5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX5.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'GP_WlasneRozmiary
        '
        Me.GP_WlasneRozmiary.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_WlasneRozmiary.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_WlasneRozmiary.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GP_WlasneRozmiary.Controls.Add(Me.TableLayoutPanel2)
        Me.GP_WlasneRozmiary.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GP_WlasneRozmiary, "GP_WlasneRozmiary")
        Me.GP_WlasneRozmiary.DrawTitleBox = False
        Me.GP_WlasneRozmiary.Name = "GP_WlasneRozmiary"
        Me.GP_WlasneRozmiary.Style.BackColorGradientAngle = 90
        Me.GP_WlasneRozmiary.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_WlasneRozmiary.Style.BorderBottomWidth = 1
        Me.GP_WlasneRozmiary.Style.BorderColor = System.Drawing.Color.Gray
        Me.GP_WlasneRozmiary.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_WlasneRozmiary.Style.BorderLeftWidth = 1
        Me.GP_WlasneRozmiary.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_WlasneRozmiary.Style.BorderRightWidth = 1
        Me.GP_WlasneRozmiary.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_WlasneRozmiary.Style.BorderTopWidth = 1
        Me.GP_WlasneRozmiary.Style.CornerDiameter = 4
        Me.GP_WlasneRozmiary.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GP_WlasneRozmiary.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GP_WlasneRozmiary.Style.TextColor = System.Drawing.Color.Gray
        Me.GP_WlasneRozmiary.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GP_WlasneRozmiary.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GP_WlasneRozmiary.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GP_WlasneRozmiary.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.LabelX1, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.NUD_wysokosc_strony_NK, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.II_IloscStronDefiniowany, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.nud_Spad, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelX18, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelX13, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.NUD_szerokosc_strony_NK, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelX12, 1, 1)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'LabelX1
        '
        resources.ApplyResources(Me.LabelX1, "LabelX1")
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'NUD_wysokosc_strony_NK
        '
        Me.NUD_wysokosc_strony_NK.DecimalPlaces = 1
        resources.ApplyResources(Me.NUD_wysokosc_strony_NK, "NUD_wysokosc_strony_NK")
        Me.NUD_wysokosc_strony_NK.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_wysokosc_strony_NK.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_wysokosc_strony_NK.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_wysokosc_strony_NK.Name = "NUD_wysokosc_strony_NK"
        Me.NUD_wysokosc_strony_NK.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'II_IloscStronDefiniowany
        '
        resources.ApplyResources(Me.II_IloscStronDefiniowany, "II_IloscStronDefiniowany")
        Me.II_IloscStronDefiniowany.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.II_IloscStronDefiniowany.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.II_IloscStronDefiniowany.Name = "II_IloscStronDefiniowany"
        Me.II_IloscStronDefiniowany.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nud_Spad
        '
        Me.nud_Spad.DecimalPlaces = 1
        resources.ApplyResources(Me.nud_Spad, "nud_Spad")
        Me.nud_Spad.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nud_Spad.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nud_Spad.Name = "nud_Spad"
        Me.nud_Spad.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'LabelX18
        '
        resources.ApplyResources(Me.LabelX18, "LabelX18")
        Me.LabelX18.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX18.Name = "LabelX18"
        Me.LabelX18.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX18.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX13
        '
        resources.ApplyResources(Me.LabelX13, "LabelX13")
        Me.LabelX13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX13.Name = "LabelX13"
        Me.LabelX13.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX13.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'NUD_szerokosc_strony_NK
        '
        Me.NUD_szerokosc_strony_NK.DecimalPlaces = 1
        resources.ApplyResources(Me.NUD_szerokosc_strony_NK, "NUD_szerokosc_strony_NK")
        Me.NUD_szerokosc_strony_NK.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_szerokosc_strony_NK.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_szerokosc_strony_NK.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_szerokosc_strony_NK.Name = "NUD_szerokosc_strony_NK"
        Me.NUD_szerokosc_strony_NK.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'LabelX12
        '
        resources.ApplyResources(Me.LabelX12, "LabelX12")
        Me.LabelX12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX12.Name = "LabelX12"
        Me.LabelX12.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX12.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'SB_RozmiarStronyDefiniowany
        '
        Me.SB_RozmiarStronyDefiniowany.BackColor = System.Drawing.Color.Transparent
        Me.SB_RozmiarStronyDefiniowany.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_RozmiarStronyDefiniowany.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_RozmiarStronyDefiniowany, "SB_RozmiarStronyDefiniowany")
        Me.SB_RozmiarStronyDefiniowany.Name = "SB_RozmiarStronyDefiniowany"
        Me.SB_RozmiarStronyDefiniowany.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_RozmiarStronyDefiniowany.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'TableLayoutPanel6
        '
        resources.ApplyResources(Me.TableLayoutPanel6, "TableLayoutPanel6")
        Me.TableLayoutPanel6.Controls.Add(Me.lblIloscStron, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.LabelX17, 1, 0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'lblIloscStron
        '
        resources.ApplyResources(Me.lblIloscStron, "lblIloscStron")
        Me.lblIloscStron.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblIloscStron.ForeColor = System.Drawing.Color.Black
        Me.lblIloscStron.Name = "lblIloscStron"
        Me.lblIloscStron.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX17
        '
        resources.ApplyResources(Me.LabelX17, "LabelX17")
        Me.LabelX17.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX17.ForeColor = System.Drawing.Color.Black
        Me.LabelX17.Name = "LabelX17"
        Me.LabelX17.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'ButtonX_Wykonaj
        '
        Me.ButtonX_Wykonaj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Wykonaj.Checked = True
        Me.ButtonX_Wykonaj.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX_Wykonaj, "ButtonX_Wykonaj")
        Me.ButtonX_Wykonaj.Name = "ButtonX_Wykonaj"
        Me.ButtonX_Wykonaj.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'SuperTooltip1
        '
        Me.SuperTooltip1.DefaultFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        resources.ApplyResources(Me.SuperTooltip1, "SuperTooltip1")
        Me.SuperTooltip1.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        Me.SuperTooltip1.MinimumTooltipSize = New System.Drawing.Size(0, 0)
        '
        'rmPlik
        '
        Me.rmPlik.BackButtonSymbol = ""
        Me.rmPlik.CenterButtonDiameter = 40
        Me.rmPlik.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rmPlik.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.item1, Me.item2, Me.item3, Me.item4, Me.item5, Me.item6, Me.item7, Me.item8})
        resources.ApplyResources(Me.rmPlik, "rmPlik")
        Me.rmPlik.MaxItemPieAngle = 180
        Me.rmPlik.MenuType = DevComponents.DotNetBar.eRadialMenuType.Circular
        Me.rmPlik.Name = "rmPlik"
        Me.rmPlik.SubMenuEdgeWidth = 8
        Me.SuperTooltip1.SetSuperTooltip(Me.rmPlik, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("rmPlik.SuperTooltip"), resources.GetString("rmPlik.SuperTooltip1"), resources.GetString("rmPlik.SuperTooltip2"), CType(resources.GetObject("rmPlik.SuperTooltip6"), System.Drawing.Image), CType(resources.GetObject("rmPlik.SuperTooltip7"), System.Drawing.Image), CType(resources.GetObject("rmPlik.SuperTooltip8"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("rmPlik.SuperTooltip3"), Boolean), CType(resources.GetObject("rmPlik.SuperTooltip4"), Boolean), CType(resources.GetObject("rmPlik.SuperTooltip5"), System.Drawing.Size)))
        Me.rmPlik.Symbol = ""
        Me.rmPlik.SymbolSize = 22.0!
        '
        'item1
        '
        Me.item1.CircularBackColor = System.Drawing.Color.Maroon
        Me.item1.CircularBorderColor = System.Drawing.Color.White
        Me.item1.CircularForeColor = System.Drawing.Color.White
        Me.item1.CircularMenuDiameter = 20
        Me.item1.Name = "item1"
        Me.item1.Symbol = ""
        Me.item1.SymbolSize = 14.0!
        resources.ApplyResources(Me.item1, "item1")
        '
        'item2
        '
        Me.item2.CircularBackColor = System.Drawing.Color.Sienna
        Me.item2.CircularBorderColor = System.Drawing.Color.White
        Me.item2.CircularForeColor = System.Drawing.Color.White
        Me.item2.CircularMenuDiameter = 20
        Me.item2.Name = "item2"
        Me.item2.Symbol = ""
        Me.item2.SymbolSize = 14.0!
        resources.ApplyResources(Me.item2, "item2")
        '
        'item3
        '
        Me.item3.CircularBackColor = System.Drawing.Color.DarkOrange
        Me.item3.CircularBorderColor = System.Drawing.Color.White
        Me.item3.CircularForeColor = System.Drawing.Color.White
        Me.item3.CircularMenuDiameter = 20
        Me.item3.Name = "item3"
        Me.item3.Symbol = ""
        Me.item3.SymbolSize = 14.0!
        resources.ApplyResources(Me.item3, "item3")
        '
        'item4
        '
        Me.item4.CircularBackColor = System.Drawing.Color.Olive
        Me.item4.CircularBorderColor = System.Drawing.Color.White
        Me.item4.CircularForeColor = System.Drawing.Color.White
        Me.item4.CircularMenuDiameter = 20
        Me.item4.Name = "item4"
        Me.item4.Symbol = ""
        Me.item4.SymbolSize = 14.0!
        resources.ApplyResources(Me.item4, "item4")
        '
        'item5
        '
        Me.item5.CircularBackColor = System.Drawing.Color.Green
        Me.item5.CircularBorderColor = System.Drawing.Color.White
        Me.item5.CircularForeColor = System.Drawing.Color.White
        Me.item5.CircularMenuDiameter = 20
        Me.item5.Name = "item5"
        Me.item5.Symbol = ""
        Me.item5.SymbolSize = 14.0!
        resources.ApplyResources(Me.item5, "item5")
        '
        'item6
        '
        Me.item6.CircularBackColor = System.Drawing.Color.Teal
        Me.item6.CircularBorderColor = System.Drawing.Color.White
        Me.item6.CircularForeColor = System.Drawing.Color.White
        Me.item6.CircularMenuDiameter = 20
        Me.item6.Name = "item6"
        Me.item6.Symbol = ""
        Me.item6.SymbolSize = 14.0!
        resources.ApplyResources(Me.item6, "item6")
        '
        'item7
        '
        Me.item7.CircularBackColor = System.Drawing.Color.RoyalBlue
        Me.item7.CircularBorderColor = System.Drawing.Color.White
        Me.item7.CircularForeColor = System.Drawing.Color.White
        Me.item7.CircularMenuDiameter = 20
        Me.item7.Name = "item7"
        Me.item7.Symbol = ""
        Me.item7.SymbolSize = 14.0!
        resources.ApplyResources(Me.item7, "item7")
        '
        'item8
        '
        Me.item8.CircularBackColor = System.Drawing.Color.Purple
        Me.item8.CircularBorderColor = System.Drawing.Color.White
        Me.item8.CircularForeColor = System.Drawing.Color.White
        Me.item8.CircularMenuDiameter = 20
        Me.item8.Name = "item8"
        Me.item8.Symbol = ""
        Me.item8.SymbolSize = 14.0!
        resources.ApplyResources(Me.item8, "item8")
        '
        'btn_Lupka
        '
        Me.btn_Lupka.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Lupka.AntiAlias = True
        Me.btn_Lupka.AutoCheckOnClick = True
        Me.btn_Lupka.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_Lupka.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_Lupka, "btn_Lupka")
        Me.btn_Lupka.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.btn_Lupka.Name = "btn_Lupka"
        Me.btn_Lupka.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.SuperTooltip1.SetSuperTooltip(Me.btn_Lupka, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("btn_Lupka.SuperTooltip"), resources.GetString("btn_Lupka.SuperTooltip1"), resources.GetString("btn_Lupka.SuperTooltip2"), CType(resources.GetObject("btn_Lupka.SuperTooltip6"), System.Drawing.Image), CType(resources.GetObject("btn_Lupka.SuperTooltip7"), System.Drawing.Image), CType(resources.GetObject("btn_Lupka.SuperTooltip8"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("btn_Lupka.SuperTooltip3"), Boolean), CType(resources.GetObject("btn_Lupka.SuperTooltip4"), Boolean), CType(resources.GetObject("btn_Lupka.SuperTooltip5"), System.Drawing.Size)))
        Me.btn_Lupka.Symbol = ""
        Me.btn_Lupka.SymbolSize = 14.0!
        '
        'btn_WorkMode
        '
        Me.btn_WorkMode.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_WorkMode.AntiAlias = True
        Me.btn_WorkMode.AutoCheckOnClick = True
        Me.btn_WorkMode.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_WorkMode.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_WorkMode, "btn_WorkMode")
        Me.btn_WorkMode.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.btn_WorkMode.Name = "btn_WorkMode"
        Me.btn_WorkMode.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.SuperTooltip1.SetSuperTooltip(Me.btn_WorkMode, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("btn_WorkMode.SuperTooltip"), resources.GetString("btn_WorkMode.SuperTooltip1"), resources.GetString("btn_WorkMode.SuperTooltip2"), CType(resources.GetObject("btn_WorkMode.SuperTooltip6"), System.Drawing.Image), CType(resources.GetObject("btn_WorkMode.SuperTooltip7"), System.Drawing.Image), CType(resources.GetObject("btn_WorkMode.SuperTooltip8"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("btn_WorkMode.SuperTooltip3"), Boolean), CType(resources.GetObject("btn_WorkMode.SuperTooltip4"), Boolean), CType(resources.GetObject("btn_WorkMode.SuperTooltip5"), System.Drawing.Size)))
        Me.btn_WorkMode.Symbol = ""
        Me.btn_WorkMode.SymbolSize = 14.0!
        '
        'btn_PreviewTrue
        '
        Me.btn_PreviewTrue.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_PreviewTrue.AntiAlias = True
        Me.btn_PreviewTrue.AutoCheckOnClick = True
        Me.btn_PreviewTrue.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_PreviewTrue.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_PreviewTrue, "btn_PreviewTrue")
        Me.btn_PreviewTrue.ImageFixedSize = New System.Drawing.Size(30, 30)
        Me.btn_PreviewTrue.Name = "btn_PreviewTrue"
        Me.btn_PreviewTrue.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.SuperTooltip1.SetSuperTooltip(Me.btn_PreviewTrue, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("btn_PreviewTrue.SuperTooltip"), resources.GetString("btn_PreviewTrue.SuperTooltip1"), resources.GetString("btn_PreviewTrue.SuperTooltip2"), CType(resources.GetObject("btn_PreviewTrue.SuperTooltip6"), System.Drawing.Image), CType(resources.GetObject("btn_PreviewTrue.SuperTooltip7"), System.Drawing.Image), CType(resources.GetObject("btn_PreviewTrue.SuperTooltip8"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("btn_PreviewTrue.SuperTooltip3"), Boolean), CType(resources.GetObject("btn_PreviewTrue.SuperTooltip4"), Boolean), CType(resources.GetObject("btn_PreviewTrue.SuperTooltip5"), System.Drawing.Size)))
        Me.btn_PreviewTrue.Symbol = ""
        Me.btn_PreviewTrue.SymbolSize = 14.0!
        '
        'btn_SIATKA
        '
        Me.btn_SIATKA.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_SIATKA.AntiAlias = True
        Me.btn_SIATKA.AutoCheckOnClick = True
        Me.btn_SIATKA.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_SIATKA.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_SIATKA, "btn_SIATKA")
        Me.btn_SIATKA.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.btn_SIATKA.Name = "btn_SIATKA"
        Me.btn_SIATKA.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.SuperTooltip1.SetSuperTooltip(Me.btn_SIATKA, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("btn_SIATKA.SuperTooltip"), resources.GetString("btn_SIATKA.SuperTooltip1"), resources.GetString("btn_SIATKA.SuperTooltip2"), CType(resources.GetObject("btn_SIATKA.SuperTooltip6"), System.Drawing.Image), CType(resources.GetObject("btn_SIATKA.SuperTooltip7"), System.Drawing.Image), CType(resources.GetObject("btn_SIATKA.SuperTooltip8"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("btn_SIATKA.SuperTooltip3"), Boolean), CType(resources.GetObject("btn_SIATKA.SuperTooltip4"), Boolean), CType(resources.GetObject("btn_SIATKA.SuperTooltip5"), System.Drawing.Size)))
        Me.btn_SIATKA.Symbol = ""
        Me.btn_SIATKA.SymbolSize = 14.0!
        '
        'btn_Zoom100
        '
        Me.btn_Zoom100.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Zoom100.AntiAlias = True
        Me.btn_Zoom100.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_Zoom100.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_Zoom100, "btn_Zoom100")
        Me.btn_Zoom100.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.btn_Zoom100.Name = "btn_Zoom100"
        Me.btn_Zoom100.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_Zoom100.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.SuperTooltip1.SetSuperTooltip(Me.btn_Zoom100, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("btn_Zoom100.SuperTooltip"), resources.GetString("btn_Zoom100.SuperTooltip1"), resources.GetString("btn_Zoom100.SuperTooltip2"), CType(resources.GetObject("btn_Zoom100.SuperTooltip6"), System.Drawing.Image), CType(resources.GetObject("btn_Zoom100.SuperTooltip7"), System.Drawing.Image), CType(resources.GetObject("btn_Zoom100.SuperTooltip8"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("btn_Zoom100.SuperTooltip3"), Boolean), CType(resources.GetObject("btn_Zoom100.SuperTooltip4"), Boolean), CType(resources.GetObject("btn_Zoom100.SuperTooltip5"), System.Drawing.Size)))
        Me.btn_Zoom100.SymbolSize = 12.0!
        '
        'btn_Zoom200
        '
        Me.btn_Zoom200.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Zoom200.AntiAlias = True
        Me.btn_Zoom200.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_Zoom200.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_Zoom200, "btn_Zoom200")
        Me.btn_Zoom200.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.btn_Zoom200.Name = "btn_Zoom200"
        Me.btn_Zoom200.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_Zoom200.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.SuperTooltip1.SetSuperTooltip(Me.btn_Zoom200, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("btn_Zoom200.SuperTooltip"), resources.GetString("btn_Zoom200.SuperTooltip1"), resources.GetString("btn_Zoom200.SuperTooltip2"), CType(resources.GetObject("btn_Zoom200.SuperTooltip6"), System.Drawing.Image), CType(resources.GetObject("btn_Zoom200.SuperTooltip7"), System.Drawing.Image), CType(resources.GetObject("btn_Zoom200.SuperTooltip8"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("btn_Zoom200.SuperTooltip3"), Boolean), CType(resources.GetObject("btn_Zoom200.SuperTooltip4"), Boolean), CType(resources.GetObject("btn_Zoom200.SuperTooltip5"), System.Drawing.Size)))
        Me.btn_Zoom200.Symbol = ""
        Me.btn_Zoom200.SymbolSize = 14.0!
        '
        'btn_Zoom500
        '
        Me.btn_Zoom500.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Zoom500.AntiAlias = True
        Me.btn_Zoom500.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_Zoom500.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_Zoom500, "btn_Zoom500")
        Me.btn_Zoom500.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.btn_Zoom500.Name = "btn_Zoom500"
        Me.btn_Zoom500.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_Zoom500.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.SuperTooltip1.SetSuperTooltip(Me.btn_Zoom500, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("btn_Zoom500.SuperTooltip"), resources.GetString("btn_Zoom500.SuperTooltip1"), resources.GetString("btn_Zoom500.SuperTooltip2"), CType(resources.GetObject("btn_Zoom500.SuperTooltip6"), System.Drawing.Image), CType(resources.GetObject("btn_Zoom500.SuperTooltip7"), System.Drawing.Image), CType(resources.GetObject("btn_Zoom500.SuperTooltip8"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("btn_Zoom500.SuperTooltip3"), Boolean), CType(resources.GetObject("btn_Zoom500.SuperTooltip4"), Boolean), CType(resources.GetObject("btn_Zoom500.SuperTooltip5"), System.Drawing.Size)))
        Me.btn_Zoom500.Symbol = ""
        Me.btn_Zoom500.SymbolSize = 14.0!
        '
        'btn_ViewerFit
        '
        Me.btn_ViewerFit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_ViewerFit.AntiAlias = True
        Me.btn_ViewerFit.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_ViewerFit.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_ViewerFit, "btn_ViewerFit")
        Me.btn_ViewerFit.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.btn_ViewerFit.Name = "btn_ViewerFit"
        Me.btn_ViewerFit.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_ViewerFit.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.SuperTooltip1.SetSuperTooltip(Me.btn_ViewerFit, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("btn_ViewerFit.SuperTooltip"), resources.GetString("btn_ViewerFit.SuperTooltip1"), resources.GetString("btn_ViewerFit.SuperTooltip2"), CType(resources.GetObject("btn_ViewerFit.SuperTooltip6"), System.Drawing.Image), CType(resources.GetObject("btn_ViewerFit.SuperTooltip7"), System.Drawing.Image), CType(resources.GetObject("btn_ViewerFit.SuperTooltip8"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("btn_ViewerFit.SuperTooltip3"), Boolean), CType(resources.GetObject("btn_ViewerFit.SuperTooltip4"), Boolean), CType(resources.GetObject("btn_ViewerFit.SuperTooltip5"), System.Drawing.Size)))
        Me.btn_ViewerFit.Symbol = ""
        Me.btn_ViewerFit.SymbolSize = 14.0!
        '
        'btn_ViewerWysokosc
        '
        Me.btn_ViewerWysokosc.AccessibleRole = System.Windows.Forms.AccessibleRole.CheckButton
        Me.btn_ViewerWysokosc.AntiAlias = True
        Me.btn_ViewerWysokosc.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_ViewerWysokosc.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_ViewerWysokosc, "btn_ViewerWysokosc")
        Me.btn_ViewerWysokosc.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.btn_ViewerWysokosc.Name = "btn_ViewerWysokosc"
        Me.btn_ViewerWysokosc.ShowSubItems = False
        Me.btn_ViewerWysokosc.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.SuperTooltip1.SetSuperTooltip(Me.btn_ViewerWysokosc, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("btn_ViewerWysokosc.SuperTooltip"), resources.GetString("btn_ViewerWysokosc.SuperTooltip1"), resources.GetString("btn_ViewerWysokosc.SuperTooltip2"), CType(resources.GetObject("btn_ViewerWysokosc.SuperTooltip6"), System.Drawing.Image), CType(resources.GetObject("btn_ViewerWysokosc.SuperTooltip7"), System.Drawing.Image), CType(resources.GetObject("btn_ViewerWysokosc.SuperTooltip8"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("btn_ViewerWysokosc.SuperTooltip3"), Boolean), CType(resources.GetObject("btn_ViewerWysokosc.SuperTooltip4"), Boolean), CType(resources.GetObject("btn_ViewerWysokosc.SuperTooltip5"), System.Drawing.Size)))
        Me.btn_ViewerWysokosc.Symbol = ""
        Me.btn_ViewerWysokosc.SymbolSize = 14.0!
        '
        'btn_ViewerSzerokosc
        '
        Me.btn_ViewerSzerokosc.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_ViewerSzerokosc.AntiAlias = True
        Me.btn_ViewerSzerokosc.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_ViewerSzerokosc.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_ViewerSzerokosc, "btn_ViewerSzerokosc")
        Me.btn_ViewerSzerokosc.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.btn_ViewerSzerokosc.Name = "btn_ViewerSzerokosc"
        Me.btn_ViewerSzerokosc.ShowSubItems = False
        Me.btn_ViewerSzerokosc.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.SuperTooltip1.SetSuperTooltip(Me.btn_ViewerSzerokosc, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("btn_ViewerSzerokosc.SuperTooltip"), resources.GetString("btn_ViewerSzerokosc.SuperTooltip1"), resources.GetString("btn_ViewerSzerokosc.SuperTooltip2"), CType(resources.GetObject("btn_ViewerSzerokosc.SuperTooltip6"), System.Drawing.Image), CType(resources.GetObject("btn_ViewerSzerokosc.SuperTooltip7"), System.Drawing.Image), CType(resources.GetObject("btn_ViewerSzerokosc.SuperTooltip8"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("btn_ViewerSzerokosc.SuperTooltip3"), Boolean), CType(resources.GetObject("btn_ViewerSzerokosc.SuperTooltip4"), Boolean), CType(resources.GetObject("btn_ViewerSzerokosc.SuperTooltip5"), System.Drawing.Size)))
        Me.btn_ViewerSzerokosc.Symbol = ""
        Me.btn_ViewerSzerokosc.SymbolSize = 14.0!
        '
        'btn_TB
        '
        Me.btn_TB.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_TB.AntiAlias = True
        Me.btn_TB.AutoCheckOnClick = True
        Me.btn_TB.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_TB.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_TB, "btn_TB")
        Me.btn_TB.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.btn_TB.Name = "btn_TB"
        Me.btn_TB.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.SuperTooltip1.SetSuperTooltip(Me.btn_TB, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("btn_TB.SuperTooltip"), resources.GetString("btn_TB.SuperTooltip1"), resources.GetString("btn_TB.SuperTooltip2"), CType(resources.GetObject("btn_TB.SuperTooltip6"), System.Drawing.Image), CType(resources.GetObject("btn_TB.SuperTooltip7"), System.Drawing.Image), CType(resources.GetObject("btn_TB.SuperTooltip8"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("btn_TB.SuperTooltip3"), Boolean), CType(resources.GetObject("btn_TB.SuperTooltip4"), Boolean), CType(resources.GetObject("btn_TB.SuperTooltip5"), System.Drawing.Size)))
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "pdf"
        resources.ApplyResources(Me.SaveFileDialog1, "SaveFileDialog1")
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.SB_Polacz, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonX_Wykonaj, 0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'SB_Polacz
        '
        Me.SB_Polacz.BackColor = System.Drawing.Color.Transparent
        Me.SB_Polacz.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_Polacz.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_Polacz, "SB_Polacz")
        Me.SB_Polacz.Name = "SB_Polacz"
        Me.SB_Polacz.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_Polacz.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.SB_Polacz.SwitchWidth = 14
        Me.SB_Polacz.Value = True
        Me.SB_Polacz.ValueObject = "Połącz rozmiary zdefiniowane ze stochastyczną kartą"
        '
        'ButtonX1
        '
        Me.ButtonX1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX1.Checked = True
        Me.ButtonX1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX1, "ButtonX1")
        Me.ButtonX1.Name = "ButtonX1"
        Me.ButtonX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'ButtonX2
        '
        Me.ButtonX2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX2.Checked = True
        Me.ButtonX2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX2, "ButtonX2")
        Me.ButtonX2.Name = "ButtonX2"
        Me.ButtonX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'PanelExPRZY
        '
        Me.PanelExPRZY.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelExPRZY.Controls.Add(Me.lbl12)
        Me.PanelExPRZY.Controls.Add(Me.lbl6)
        Me.PanelExPRZY.Controls.Add(Me.lbl9)
        Me.PanelExPRZY.Controls.Add(Me.lbl11)
        Me.PanelExPRZY.Controls.Add(Me.lbl5)
        Me.PanelExPRZY.Controls.Add(Me.lbl8)
        Me.PanelExPRZY.Controls.Add(Me.lbl10)
        Me.PanelExPRZY.Controls.Add(Me.lbl7)
        Me.PanelExPRZY.Controls.Add(Me.lbl4)
        Me.PanelExPRZY.Controls.Add(Me.lbl2)
        Me.PanelExPRZY.Controls.Add(Me.lbl3)
        Me.PanelExPRZY.Controls.Add(Me.lbl1)
        Me.PanelExPRZY.Controls.Add(Me.ShapeContainer1)
        Me.PanelExPRZY.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.PanelExPRZY, "PanelExPRZY")
        Me.PanelExPRZY.Name = "PanelExPRZY"
        Me.PanelExPRZY.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelExPRZY.Style.BackColor1.Color = System.Drawing.Color.Transparent
        Me.PanelExPRZY.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.TitleText
        Me.PanelExPRZY.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBorder
        Me.PanelExPRZY.Style.GradientAngle = 90
        '
        'lbl12
        '
        resources.ApplyResources(Me.lbl12, "lbl12")
        Me.lbl12.BackColor = System.Drawing.Color.LightGray
        Me.lbl12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbl12.ForeColor = System.Drawing.Color.Black
        Me.lbl12.Name = "lbl12"
        Me.lbl12.SingleLineColor = System.Drawing.Color.DimGray
        Me.lbl12.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.lbl12.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lbl6
        '
        resources.ApplyResources(Me.lbl6, "lbl6")
        Me.lbl6.BackColor = System.Drawing.Color.LightGray
        Me.lbl6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbl6.ForeColor = System.Drawing.Color.Black
        Me.lbl6.Name = "lbl6"
        Me.lbl6.SingleLineColor = System.Drawing.Color.DimGray
        Me.lbl6.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.lbl6.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lbl9
        '
        resources.ApplyResources(Me.lbl9, "lbl9")
        Me.lbl9.BackColor = System.Drawing.Color.LightGray
        Me.lbl9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbl9.ForeColor = System.Drawing.Color.Black
        Me.lbl9.Name = "lbl9"
        Me.lbl9.SingleLineColor = System.Drawing.Color.DimGray
        Me.lbl9.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.lbl9.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lbl11
        '
        resources.ApplyResources(Me.lbl11, "lbl11")
        Me.lbl11.BackColor = System.Drawing.Color.LightGray
        Me.lbl11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbl11.ForeColor = System.Drawing.Color.Black
        Me.lbl11.Name = "lbl11"
        Me.lbl11.SingleLineColor = System.Drawing.Color.DimGray
        Me.lbl11.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.lbl11.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lbl5
        '
        resources.ApplyResources(Me.lbl5, "lbl5")
        Me.lbl5.BackColor = System.Drawing.Color.LightGray
        Me.lbl5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbl5.ForeColor = System.Drawing.Color.Black
        Me.lbl5.Name = "lbl5"
        Me.lbl5.SingleLineColor = System.Drawing.Color.DimGray
        Me.lbl5.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.lbl5.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lbl8
        '
        resources.ApplyResources(Me.lbl8, "lbl8")
        Me.lbl8.BackColor = System.Drawing.Color.LightGray
        Me.lbl8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbl8.ForeColor = System.Drawing.Color.Black
        Me.lbl8.Name = "lbl8"
        Me.lbl8.SingleLineColor = System.Drawing.Color.DimGray
        Me.lbl8.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.lbl8.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lbl10
        '
        resources.ApplyResources(Me.lbl10, "lbl10")
        Me.lbl10.BackColor = System.Drawing.Color.LightGray
        Me.lbl10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbl10.ForeColor = System.Drawing.Color.Black
        Me.lbl10.Name = "lbl10"
        Me.lbl10.SingleLineColor = System.Drawing.Color.DimGray
        Me.lbl10.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.lbl10.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lbl7
        '
        resources.ApplyResources(Me.lbl7, "lbl7")
        Me.lbl7.BackColor = System.Drawing.Color.LightGray
        Me.lbl7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbl7.ForeColor = System.Drawing.Color.Black
        Me.lbl7.Name = "lbl7"
        Me.lbl7.SingleLineColor = System.Drawing.Color.DimGray
        Me.lbl7.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.lbl7.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lbl4
        '
        resources.ApplyResources(Me.lbl4, "lbl4")
        Me.lbl4.BackColor = System.Drawing.Color.LightGray
        Me.lbl4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbl4.ForeColor = System.Drawing.Color.Black
        Me.lbl4.Name = "lbl4"
        Me.lbl4.SingleLineColor = System.Drawing.Color.DimGray
        Me.lbl4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.lbl4.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lbl2
        '
        resources.ApplyResources(Me.lbl2, "lbl2")
        Me.lbl2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbl2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbl2.ForeColor = System.Drawing.Color.Black
        Me.lbl2.Name = "lbl2"
        Me.lbl2.SingleLineColor = System.Drawing.Color.DimGray
        Me.lbl2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.lbl2.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lbl3
        '
        resources.ApplyResources(Me.lbl3, "lbl3")
        Me.lbl3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbl3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbl3.ForeColor = System.Drawing.Color.Black
        Me.lbl3.Name = "lbl3"
        Me.lbl3.SingleLineColor = System.Drawing.Color.DimGray
        Me.lbl3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.lbl3.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lbl1
        '
        resources.ApplyResources(Me.lbl1, "lbl1")
        Me.lbl1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbl1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbl1.ForeColor = System.Drawing.Color.Black
        Me.lbl1.Name = "lbl1"
        Me.lbl1.SingleLineColor = System.Drawing.Color.DimGray
        Me.lbl1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.lbl1.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'ShapeContainer1
        '
        resources.ApplyResources(Me.ShapeContainer1, "ShapeContainer1")
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.OvalShape13, Me.OvalShape12, Me.OvalShape11, Me.OvalShape10, Me.OvalShape9, Me.OvalShape8, Me.OvalShape7, Me.OvalShape6, Me.OvalShape3, Me.LineShape6, Me.LineShape5, Me.LineShape4, Me.LineShape3, Me.LineShape2, Me.LineShape1, Me.OvalShape2, Me.RectangleShape3, Me.RectangleShape4})
        Me.ShapeContainer1.TabStop = False
        '
        'OvalShape13
        '
        Me.OvalShape13.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.OvalShape13, "OvalShape13")
        Me.OvalShape13.Name = "OvalShape13"
        '
        'OvalShape12
        '
        Me.OvalShape12.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.OvalShape12, "OvalShape12")
        Me.OvalShape12.Name = "OvalShape12"
        '
        'OvalShape11
        '
        Me.OvalShape11.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.OvalShape11, "OvalShape11")
        Me.OvalShape11.Name = "OvalShape11"
        '
        'OvalShape10
        '
        Me.OvalShape10.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.OvalShape10, "OvalShape10")
        Me.OvalShape10.Name = "OvalShape10"
        '
        'OvalShape9
        '
        Me.OvalShape9.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.OvalShape9, "OvalShape9")
        Me.OvalShape9.Name = "OvalShape9"
        '
        'OvalShape8
        '
        Me.OvalShape8.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.OvalShape8, "OvalShape8")
        Me.OvalShape8.Name = "OvalShape8"
        '
        'OvalShape7
        '
        Me.OvalShape7.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.OvalShape7, "OvalShape7")
        Me.OvalShape7.Name = "OvalShape7"
        '
        'OvalShape6
        '
        Me.OvalShape6.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.OvalShape6, "OvalShape6")
        Me.OvalShape6.Name = "OvalShape6"
        '
        'OvalShape3
        '
        Me.OvalShape3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.OvalShape3, "OvalShape3")
        Me.OvalShape3.Name = "OvalShape3"
        '
        'LineShape6
        '
        resources.ApplyResources(Me.LineShape6, "LineShape6")
        Me.LineShape6.Name = "LineShape6"
        '
        'LineShape5
        '
        resources.ApplyResources(Me.LineShape5, "LineShape5")
        Me.LineShape5.Name = "LineShape5"
        '
        'LineShape4
        '
        resources.ApplyResources(Me.LineShape4, "LineShape4")
        Me.LineShape4.Name = "LineShape4"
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
        'OvalShape2
        '
        Me.OvalShape2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.OvalShape2, "OvalShape2")
        Me.OvalShape2.Name = "OvalShape2"
        '
        'RectangleShape3
        '
        Me.RectangleShape3.BackColor = System.Drawing.Color.DimGray
        resources.ApplyResources(Me.RectangleShape3, "RectangleShape3")
        Me.RectangleShape3.Name = "RectangleShape3"
        '
        'RectangleShape4
        '
        Me.RectangleShape4.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.RectangleShape4, "RectangleShape4")
        Me.RectangleShape4.Name = "RectangleShape4"
        '
        'TLP
        '
        Me.TLP.BackColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.TLP, "TLP")
        Me.TLP.Controls.Add(Me.CP, 1, 1)
        Me.TLP.Name = "TLP"
        '
        'CP
        '
        Me.CP.BackColor = System.Drawing.Color.Transparent
        Me.CP.BackgroundStyle.BackColor = System.Drawing.Color.Transparent
        Me.CP.BackgroundStyle.BackColor2 = System.Drawing.Color.Transparent
        Me.CP.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CP.Cursor = System.Windows.Forms.Cursors.WaitCursor
        resources.ApplyResources(Me.CP, "CP")
        Me.CP.Name = "CP"
        Me.CP.PieBorderDark = System.Drawing.Color.Transparent
        Me.CP.PieBorderLight = System.Drawing.Color.Transparent
        Me.CP.ProgressColor = System.Drawing.Color.Gray
        Me.CP.ProgressTextFormat = "{0:0.#}%"
        Me.CP.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeXP
        '
        'ButtonX_Anuluj
        '
        Me.ButtonX_Anuluj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Anuluj.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_Anuluj.Checked = True
        Me.ButtonX_Anuluj.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.ButtonX_Anuluj, "ButtonX_Anuluj")
        Me.ButtonX_Anuluj.Name = "ButtonX_Anuluj"
        Me.ButtonX_Anuluj.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'gp_ZakresStron
        '
        Me.gp_ZakresStron.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.gp_ZakresStron.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.gp_ZakresStron.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.gp_ZakresStron.Controls.Add(Me.tlp_ZakresStron)
        Me.gp_ZakresStron.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.gp_ZakresStron, "gp_ZakresStron")
        Me.gp_ZakresStron.DrawTitleBox = False
        Me.gp_ZakresStron.Name = "gp_ZakresStron"
        Me.gp_ZakresStron.Style.BackColorGradientAngle = 90
        Me.gp_ZakresStron.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_ZakresStron.Style.BorderBottomWidth = 1
        Me.gp_ZakresStron.Style.BorderColor = System.Drawing.Color.Gray
        Me.gp_ZakresStron.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_ZakresStron.Style.BorderLeftWidth = 1
        Me.gp_ZakresStron.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_ZakresStron.Style.BorderRightWidth = 1
        Me.gp_ZakresStron.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_ZakresStron.Style.BorderTopWidth = 1
        Me.gp_ZakresStron.Style.CornerDiameter = 4
        Me.gp_ZakresStron.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.gp_ZakresStron.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.gp_ZakresStron.Style.TextColor = System.Drawing.Color.Gray
        Me.gp_ZakresStron.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.gp_ZakresStron.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.gp_ZakresStron.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gp_ZakresStron.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'gp_WspolrzedneWezla
        '
        Me.gp_WspolrzedneWezla.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.gp_WspolrzedneWezla.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.gp_WspolrzedneWezla.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.gp_WspolrzedneWezla.Controls.Add(Me.tlp_WspolrzedneWezla)
        Me.gp_WspolrzedneWezla.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.gp_WspolrzedneWezla, "gp_WspolrzedneWezla")
        Me.gp_WspolrzedneWezla.DrawTitleBox = False
        Me.gp_WspolrzedneWezla.Name = "gp_WspolrzedneWezla"
        Me.gp_WspolrzedneWezla.Style.BackColorGradientAngle = 90
        Me.gp_WspolrzedneWezla.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_WspolrzedneWezla.Style.BorderBottomWidth = 1
        Me.gp_WspolrzedneWezla.Style.BorderColor = System.Drawing.Color.Gray
        Me.gp_WspolrzedneWezla.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_WspolrzedneWezla.Style.BorderLeftWidth = 1
        Me.gp_WspolrzedneWezla.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_WspolrzedneWezla.Style.BorderRightWidth = 1
        Me.gp_WspolrzedneWezla.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_WspolrzedneWezla.Style.BorderTopWidth = 1
        Me.gp_WspolrzedneWezla.Style.CornerDiameter = 4
        Me.gp_WspolrzedneWezla.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.gp_WspolrzedneWezla.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.gp_WspolrzedneWezla.Style.TextColor = System.Drawing.Color.Gray
        Me.gp_WspolrzedneWezla.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.gp_WspolrzedneWezla.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.gp_WspolrzedneWezla.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gp_WspolrzedneWezla.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'GroupPanel4
        '
        Me.GroupPanel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel4.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel4.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel4.Controls.Add(Me.tlp4)
        Me.GroupPanel4.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel4, "GroupPanel4")
        Me.GroupPanel4.DrawTitleBox = False
        Me.GroupPanel4.Name = "GroupPanel4"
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
        Me.GroupPanel4.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel4.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel4.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'tlp4
        '
        resources.ApplyResources(Me.tlp4, "tlp4")
        Me.tlp4.Controls.Add(Me.TableLayoutPanel5, 0, 1)
        Me.tlp4.Controls.Add(Me.PanelExPRZY, 0, 0)
        Me.tlp4.Controls.Add(Me.gp_NazwaNakladany, 0, 2)
        Me.tlp4.Controls.Add(Me.gp_Wezel, 0, 3)
        Me.tlp4.Controls.Add(Me.gp_WspolrzedneWezla, 0, 4)
        Me.tlp4.Controls.Add(Me.gp_ZakresStron, 0, 5)
        Me.tlp4.Controls.Add(Me.gp_Opcje, 0, 6)
        Me.tlp4.Name = "tlp4"
        '
        'TableLayoutPanel5
        '
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.rmPlik, 1, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'gp_NazwaNakladany
        '
        Me.gp_NazwaNakladany.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.gp_NazwaNakladany.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.gp_NazwaNakladany.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.gp_NazwaNakladany.Controls.Add(Me.TableLayoutPanel12)
        Me.gp_NazwaNakladany.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.gp_NazwaNakladany, "gp_NazwaNakladany")
        Me.gp_NazwaNakladany.DrawTitleBox = False
        Me.gp_NazwaNakladany.Name = "gp_NazwaNakladany"
        Me.gp_NazwaNakladany.Style.BackColorGradientAngle = 90
        Me.gp_NazwaNakladany.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_NazwaNakladany.Style.BorderBottomWidth = 1
        Me.gp_NazwaNakladany.Style.BorderColor = System.Drawing.Color.Gray
        Me.gp_NazwaNakladany.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_NazwaNakladany.Style.BorderLeftWidth = 1
        Me.gp_NazwaNakladany.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_NazwaNakladany.Style.BorderRightWidth = 1
        Me.gp_NazwaNakladany.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_NazwaNakladany.Style.BorderTopWidth = 1
        Me.gp_NazwaNakladany.Style.CornerDiameter = 4
        Me.gp_NazwaNakladany.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.gp_NazwaNakladany.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.gp_NazwaNakladany.Style.TextColor = System.Drawing.Color.Gray
        Me.gp_NazwaNakladany.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.gp_NazwaNakladany.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.gp_NazwaNakladany.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gp_NazwaNakladany.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'gp_Wezel
        '
        Me.gp_Wezel.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.gp_Wezel.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.gp_Wezel.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.gp_Wezel.Controls.Add(Me.tlp_Wezel)
        Me.gp_Wezel.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.gp_Wezel, "gp_Wezel")
        Me.gp_Wezel.DrawTitleBox = False
        Me.gp_Wezel.Name = "gp_Wezel"
        Me.gp_Wezel.Style.BackColorGradientAngle = 90
        Me.gp_Wezel.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_Wezel.Style.BorderBottomWidth = 1
        Me.gp_Wezel.Style.BorderColor = System.Drawing.Color.Gray
        Me.gp_Wezel.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_Wezel.Style.BorderLeftWidth = 1
        Me.gp_Wezel.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_Wezel.Style.BorderRightWidth = 1
        Me.gp_Wezel.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_Wezel.Style.BorderTopWidth = 1
        Me.gp_Wezel.Style.CornerDiameter = 4
        Me.gp_Wezel.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.gp_Wezel.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.gp_Wezel.Style.TextColor = System.Drawing.Color.Gray
        Me.gp_Wezel.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.gp_Wezel.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.gp_Wezel.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gp_Wezel.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'gp_Opcje
        '
        Me.gp_Opcje.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.gp_Opcje.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.gp_Opcje.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.gp_Opcje.Controls.Add(Me.tlp_Opcje)
        Me.gp_Opcje.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.gp_Opcje, "gp_Opcje")
        Me.gp_Opcje.DrawTitleBox = False
        Me.gp_Opcje.Name = "gp_Opcje"
        Me.gp_Opcje.Style.BackColorGradientAngle = 90
        Me.gp_Opcje.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_Opcje.Style.BorderBottomWidth = 1
        Me.gp_Opcje.Style.BorderColor = System.Drawing.Color.Gray
        Me.gp_Opcje.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_Opcje.Style.BorderLeftWidth = 1
        Me.gp_Opcje.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_Opcje.Style.BorderRightWidth = 1
        Me.gp_Opcje.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_Opcje.Style.BorderTopWidth = 1
        Me.gp_Opcje.Style.CornerDiameter = 4
        Me.gp_Opcje.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.gp_Opcje.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.gp_Opcje.Style.TextColor = System.Drawing.Color.Gray
        Me.gp_Opcje.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.gp_Opcje.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.gp_Opcje.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gp_Opcje.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'tlp_Opcje
        '
        resources.ApplyResources(Me.tlp_Opcje, "tlp_Opcje")
        Me.tlp_Opcje.Controls.Add(Me.StartFrom, 0, 1)
        Me.tlp_Opcje.Controls.Add(Me.CHB_NaWszystkich, 1, 1)
        Me.tlp_Opcje.Controls.Add(Me.LabelX19, 1, 0)
        Me.tlp_Opcje.Controls.Add(Me.LabelX8a, 0, 0)
        Me.tlp_Opcje.Name = "tlp_Opcje"
        '
        'StartFrom
        '
        resources.ApplyResources(Me.StartFrom, "II_Zacznij_Od")
        Me.StartFrom.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.StartFrom.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.StartFrom.Name = "II_Zacznij_Od"
        Me.StartFrom.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CHB_NaWszystkich
        '
        Me.CHB_NaWszystkich.BackColor = System.Drawing.Color.Transparent
        Me.CHB_NaWszystkich.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CHB_NaWszystkich.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.CHB_NaWszystkich, "CHB_NaWszystkich")
        Me.CHB_NaWszystkich.Name = "CHB_NaWszystkich"
        Me.CHB_NaWszystkich.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.CHB_NaWszystkich.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CHB_NaWszystkich.SwitchWidth = 14
        '
        'LabelX19
        '
        Me.LabelX19.BackColor = System.Drawing.Color.Transparent
        Me.LabelX19.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX19, "LabelX19")
        Me.LabelX19.Name = "LabelX19"
        Me.LabelX19.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX19.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX8a
        '
        Me.LabelX8a.BackColor = System.Drawing.Color.Transparent
        Me.LabelX8a.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX8a, "LabelX8a")
        Me.LabelX8a.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX8a.Name = "LabelX8a"
        Me.LabelX8a.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX8a.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'GroupPanel8
        '
        Me.GroupPanel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel8.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel8.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel8.Controls.Add(Me.TableLayoutPanel15)
        Me.GroupPanel8.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel8, "GroupPanel8")
        Me.GroupPanel8.DrawTitleBox = False
        Me.GroupPanel8.Name = "GroupPanel8"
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
        Me.GroupPanel8.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel8.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel8.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel15
        '
        resources.ApplyResources(Me.TableLayoutPanel15, "TableLayoutPanel15")
        Me.TableLayoutPanel15.Controls.Add(Me.GroupPanel1, 0, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.ButtonX1, 0, 1)
        Me.TableLayoutPanel15.Controls.Add(Me.ButtonX2, 0, 2)
        Me.TableLayoutPanel15.Controls.Add(Me.TableLayoutPanel1, 0, 3)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        '
        'TableLayoutPanel16
        '
        resources.ApplyResources(Me.TableLayoutPanel16, "TableLayoutPanel16")
        Me.TableLayoutPanel16.Controls.Add(Me.gp_Podglad, 0, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.GroupPanel4, 1, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.GroupPanel8, 2, 0)
        Me.TableLayoutPanel16.Name = "TableLayoutPanel16"
        '
        'gp_Podglad
        '
        Me.gp_Podglad.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.gp_Podglad.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.gp_Podglad.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.gp_Podglad.Controls.Add(Me.TableLayoutPanel10)
        Me.gp_Podglad.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.gp_Podglad, "gp_Podglad")
        Me.gp_Podglad.DrawTitleBox = False
        Me.gp_Podglad.Name = "gp_Podglad"
        Me.gp_Podglad.Style.BackColorGradientAngle = 90
        Me.gp_Podglad.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_Podglad.Style.BorderBottomWidth = 1
        Me.gp_Podglad.Style.BorderColor = System.Drawing.Color.Gray
        Me.gp_Podglad.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_Podglad.Style.BorderLeftWidth = 1
        Me.gp_Podglad.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_Podglad.Style.BorderRightWidth = 1
        Me.gp_Podglad.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_Podglad.Style.BorderTopWidth = 1
        Me.gp_Podglad.Style.CornerDiameter = 4
        Me.gp_Podglad.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.gp_Podglad.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.gp_Podglad.Style.TextColor = System.Drawing.Color.Gray
        Me.gp_Podglad.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.gp_Podglad.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.gp_Podglad.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gp_Podglad.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel10
        '
        resources.ApplyResources(Me.TableLayoutPanel10, "TableLayoutPanel10")
        Me.TableLayoutPanel10.Controls.Add(Me.TableLayoutPanel11, 0, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.Viewer1, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.tlp_ZoomViewer, 1, 0)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        '
        'TableLayoutPanel11
        '
        resources.ApplyResources(Me.TableLayoutPanel11, "TableLayoutPanel11")
        Me.TableLayoutPanel11.Controls.Add(Me.LabelX3, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.II_PokazStrone, 1, 0)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        '
        'LabelX3
        '
        resources.ApplyResources(Me.LabelX3, "LabelX3")
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX3.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'II_PokazStrone
        '
        resources.ApplyResources(Me.II_PokazStrone, "II_PokazStrone")
        Me.II_PokazStrone.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.II_PokazStrone.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.II_PokazStrone.Name = "II_PokazStrone"
        Me.II_PokazStrone.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Viewer1
        '
        Me.Viewer1.ActivePageBorderColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Viewer1, "Viewer1")
        Me.Viewer1.DefaultEllipseAnnotationBorderWidth = CType(1.0R, Double)
        Me.Viewer1.DefaultInkAnnotationWidth = CType(1.0R, Double)
        Me.Viewer1.DefaultRectangleAnnotationBorderWidth = CType(1.0R, Double)
        Me.Viewer1.Document = Me.GetPdfDocument()
        Me.Viewer1.DownscaleLargeImages = False
        Me.Viewer1.EnableRepeatedKeys = False
        Me.Viewer1.MouseWheelScrollDelta = 3
        Me.Viewer1.Name = "Viewer1"
        Me.Viewer1.PageBorderColor = System.Drawing.Color.White
        Me.Viewer1.PageDisplayLayout = O2S.Components.PDFView4NET.PDFPageDisplayLayout.OneColumn
        Me.Viewer1.PageNumber = 0
        Me.Viewer1.RenderingProgressColor = System.Drawing.Color.[Empty]
        Me.Viewer1.RenderingProgressDisplay = O2S.Components.PDFView4NET.PDFRenderingProgressDisplayMode.None
        Me.Viewer1.RenderPageOnZoomOut = True
        Me.Viewer1.RequiredFormFieldHighlightColor = System.Drawing.Color.[Empty]
        Me.Viewer1.ScrollPosition = New System.Drawing.Point(0, 0)
        Me.Viewer1.ShowAnnotations = False
        Me.Viewer1.SubstituteFonts = Nothing
        Me.Viewer1.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.PanAndSelect
        Me.Viewer1.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitWidth
        Me.GetPdfDocument().Metadata = Nothing
        Me.GetPdfDocument().PageLayout = O2S.Components.PDFView4NET.PDFPageLayout.NotSet
        Me.GetPdfDocument().PageMode = O2S.Components.PDFView4NET.PDFPageMode.NotSet
        Me.GetPdfDocument().SerialNumber = "YOUR-PDFVIEW4NET-SERIAL-NUMBER"
        '
        'tlp_ZoomViewer
        '
        resources.ApplyResources(Me.tlp_ZoomViewer, "tlp_ZoomViewer")
        Me.tlp_ZoomViewer.Controls.Add(Me.btn_TB, 0, 9)
        Me.tlp_ZoomViewer.Controls.Add(Me.btn_Lupka, 0, 7)
        Me.tlp_ZoomViewer.Controls.Add(Me.btn_WorkMode, 0, 6)
        Me.tlp_ZoomViewer.Controls.Add(Me.btn_PreviewTrue, 0, 14)
        Me.tlp_ZoomViewer.Controls.Add(Me.btn_SIATKA, 0, 10)
        Me.tlp_ZoomViewer.Controls.Add(Me.btn_Zoom100, 0, 3)
        Me.tlp_ZoomViewer.Controls.Add(Me.btn_Zoom200, 0, 4)
        Me.tlp_ZoomViewer.Controls.Add(Me.btn_Zoom500, 0, 5)
        Me.tlp_ZoomViewer.Controls.Add(Me.btn_ViewerFit, 0, 1)
        Me.tlp_ZoomViewer.Controls.Add(Me.btn_ViewerWysokosc, 0, 2)
        Me.tlp_ZoomViewer.Controls.Add(Me.btn_ViewerSzerokosc, 0, 0)
        Me.tlp_ZoomViewer.Name = "tlp_ZoomViewer"
        '
        'Dodatkowe_Nakladacz
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.DarkGray
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CancelButton = Me.ButtonX_Anuluj
        Me.CaptionFont = New System.Drawing.Font("Tahoma", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.TLP)
        Me.Controls.Add(Me.TableLayoutPanel16)
        Me.Controls.Add(Me.ButtonX_Anuluj)
        Me.Controls.Add(Me.ProgressBar_Postep)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "Dodatkowe_Nakladacz"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.TableLayoutPanel12.ResumeLayout(False)
        Me.tlp_Wezel.ResumeLayout(False)
        Me.tlp_ZakresStron.ResumeLayout(False)
        CType(Me.II_Do_strony_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.II_Od_strony_0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlp_WspolrzedneWezla.ResumeLayout(False)
        CType(Me.DI_pion_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DI_poziom_0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPanel1.ResumeLayout(False)
        Me.TableLayoutPanel14.ResumeLayout(False)
        Me.GP_Podklad.ResumeLayout(False)
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.GroupPanel5.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        CType(Me.II_MnoznikBazowy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.II_DoStronyBazowy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.II_OdStronyBazowy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GP_WlasneRozmiary.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.NUD_wysokosc_strony_NK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.II_IloscStronDefiniowany, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Spad, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_szerokosc_strony_NK, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.PanelExPRZY.ResumeLayout(False)
        Me.PanelExPRZY.PerformLayout()
        Me.TLP.ResumeLayout(False)
        Me.gp_ZakresStron.ResumeLayout(False)
        Me.gp_WspolrzedneWezla.ResumeLayout(False)
        Me.GroupPanel4.ResumeLayout(False)
        Me.tlp4.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.gp_NazwaNakladany.ResumeLayout(False)
        Me.gp_Wezel.ResumeLayout(False)
        Me.gp_Opcje.ResumeLayout(False)
        Me.tlp_Opcje.ResumeLayout(False)
        CType(Me.StartFrom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPanel8.ResumeLayout(False)
        Me.TableLayoutPanel15.ResumeLayout(False)
        Me.TableLayoutPanel16.ResumeLayout(False)
        Me.gp_Podglad.ResumeLayout(False)
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel11.PerformLayout()
        CType(Me.II_PokazStrone, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlp_ZoomViewer.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
