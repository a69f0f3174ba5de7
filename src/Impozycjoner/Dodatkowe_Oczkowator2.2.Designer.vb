Namespace Impozycjoner
Partial Class Dodatkowe_Oczkowator2
    Inherits DevComponents.DotNetBar.Office2007Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dodatkowe_Oczkowator2))
        Me.SetPdfDocument(New O2S.Components.PDFView4NET.PDFDocument(Me._components))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.SuperTooltip1 = New DevComponents.DotNetBar.SuperTooltip
        Me.nud_SrednicaMarkera = New System.Windows.Forms.NumericUpDown
        Me.nud_GruboscMarkera = New System.Windows.Forms.NumericUpDown
        Me.nud_Top = New System.Windows.Forms.NumericUpDown
        Me.nud_Left = New System.Windows.Forms.NumericUpDown
        Me.nud_Bottom = New System.Windows.Forms.NumericUpDown
        Me.nud_Odsuniecie = New System.Windows.Forms.NumericUpDown
        Me.nud_Right = New System.Windows.Forms.NumericUpDown
        Me.ButtonX_Zapisz = New DevComponents.DotNetBar.ButtonX
        Me.ComboBoxItem1 = New DevComponents.DotNetBar.ComboBoxItem
        Me.nud_StopienPisma = New System.Windows.Forms.NumericUpDown
        Me.nud_OdstepSrodkow = New System.Windows.Forms.NumericUpDown
        Me.SwlNumeric = New System.Windows.Forms.NumericUpDown
        Me.OwlNumeric = New System.Windows.Forms.NumericUpDown
        Me.nud_CiecPZ = New System.Windows.Forms.NumericUpDown
        Me.nud_KLewa = New System.Windows.Forms.NumericUpDown
        Me.nud_NrKorektyPZ = New System.Windows.Forms.NumericUpDown
        Me.TabNumeric = New System.Windows.Forms.NumericUpDown
        Me.nud_ZakladkaGD = New System.Windows.Forms.NumericUpDown
        Me.nud_CiecPI = New System.Windows.Forms.NumericUpDown
        Me.nud_KGora = New System.Windows.Forms.NumericUpDown
        Me.nud_NrKorektyPI = New System.Windows.Forms.NumericUpDown
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.GroupPanel3 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.tlp_WypelnienieDodanego = New System.Windows.Forms.TableLayoutPanel
        Me.GroupPanel5 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.tlp_Wycinek = New System.Windows.Forms.TableLayoutPanel
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX
        Me.btn_KolorRamki = New DevComponents.DotNetBar.ButtonX
        Me.sb_WypelnienieWycinkiem = New DevComponents.DotNetBar.Controls.SwitchButton
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX
        Me.nud_SpadDodany = New System.Windows.Forms.NumericUpDown
        Me.nud_SpadPlik = New System.Windows.Forms.NumericUpDown
        Me.LabelX22 = New DevComponents.DotNetBar.LabelX
        Me.TableLayoutPanel13 = New System.Windows.Forms.TableLayoutPanel
        Me.tlp = New System.Windows.Forms.TableLayoutPanel
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX
        Me.LabelX17 = New DevComponents.DotNetBar.LabelX
        Me.LabelX14 = New DevComponents.DotNetBar.LabelX
        Me.GroupPanel4 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel
        Me.tlp_OdsuniecieOczka = New System.Windows.Forms.TableLayoutPanel
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX
        Me.rb_OczkaNaRamceFront = New System.Windows.Forms.RadioButton
        Me.rb_OczkaNaRamceBack = New System.Windows.Forms.RadioButton
        Me.rb_OczkaUser = New System.Windows.Forms.RadioButton
        Me.TableLayoutPanel16 = New System.Windows.Forms.TableLayoutPanel
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX
        Me.dd = New DevComponents.DotNetBar.LabelX
        Me.btn_KolorOczko = New DevComponents.DotNetBar.ButtonX
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel21 = New System.Windows.Forms.TableLayoutPanel
        Me.nud_Filepage = New System.Windows.Forms.NumericUpDown
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX
        Me.ButtonX_Otworz = New DevComponents.DotNetBar.ButtonX
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel
        Me.GP_Powiekszenie = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.btn_Szer = New DevComponents.DotNetBar.ButtonX
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX
        Me.btn_Fit = New DevComponents.DotNetBar.ButtonX
        Me.btn_Wys = New DevComponents.DotNetBar.ButtonX
        Me.btn_100 = New DevComponents.DotNetBar.ButtonX
        Me.btn_500 = New DevComponents.DotNetBar.ButtonX
        Me.nud_Zoom = New System.Windows.Forms.NumericUpDown
        Me.GP_Viewer = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Viewer = New O2S.Components.PDFView4NET.PDFPageView
        Me.TableLayoutPanel24 = New System.Windows.Forms.TableLayoutPanel
        Me.sb_Podwojne = New DevComponents.DotNetBar.Controls.SwitchButton
        Me.tlp_OdstepSrodkow = New System.Windows.Forms.TableLayoutPanel
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX
        Me.ExpandablePanel3 = New DevComponents.DotNetBar.ExpandablePanel
        Me.TableLayoutPanel17 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel20 = New System.Windows.Forms.TableLayoutPanel
        Me.sb_RamkaNetto = New DevComponents.DotNetBar.Controls.SwitchButton
        Me.sb_RamkaBrutto = New DevComponents.DotNetBar.Controls.SwitchButton
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.btn_KolorKontur = New DevComponents.DotNetBar.ButtonX
        Me.TableLayoutPanel19 = New System.Windows.Forms.TableLayoutPanel
        Me.sb_KolorOczka = New DevComponents.DotNetBar.Controls.SwitchButton
        Me.sb_SrodekOczka = New DevComponents.DotNetBar.Controls.SwitchButton
        Me.ExpandablePanel1 = New DevComponents.DotNetBar.ExpandablePanel
        Me.TableLayoutPanel22 = New System.Windows.Forms.TableLayoutPanel
        Me.ExpandablePanel2 = New DevComponents.DotNetBar.ExpandablePanel
        Me.ItemContainer2 = New DevComponents.DotNetBar.ItemContainer
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel
        Me.ButtonX_Wykonaj = New DevComponents.DotNetBar.ButtonX
        Me.GP_PDF = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.ExpandablePanel4 = New DevComponents.DotNetBar.ExpandablePanel
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel
        Me.sb_Bold = New DevComponents.DotNetBar.Controls.SwitchButton
        Me.sb_OpisWlasny = New DevComponents.DotNetBar.Controls.SwitchButton
        Me.tb_Opis = New System.Windows.Forms.TextBox
        Me.TableLayoutPanel23 = New System.Windows.Forms.TableLayoutPanel
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX
        Me.ExpandablePanel5 = New DevComponents.DotNetBar.ExpandablePanel
        Me.GroupPanel7 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel
        Me.GroupPanel11 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.tlp_KorektaPZ2 = New System.Windows.Forms.TableLayoutPanel
        Me.sb_ZDolu = New DevComponents.DotNetBar.Controls.SwitchButton
        Me.GroupPanel9 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.tlp_KorektaPI2 = New System.Windows.Forms.TableLayoutPanel
        Me.sb_ZzPrawej = New DevComponents.DotNetBar.Controls.SwitchButton
        Me.TableLayoutPanel18 = New System.Windows.Forms.TableLayoutPanel
        Me.LabelX19 = New DevComponents.DotNetBar.LabelX
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX
        Me.GroupPanel12 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.tlp_KorektaPZ = New System.Windows.Forms.TableLayoutPanel
        Me.LabelX21 = New DevComponents.DotNetBar.LabelX
        Me.LabelX20 = New DevComponents.DotNetBar.LabelX
        Me.GroupPanel8 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.tlp_KorektaPI = New System.Windows.Forms.TableLayoutPanel
        Me.LabelX15 = New DevComponents.DotNetBar.LabelX
        Me.LabelX16 = New DevComponents.DotNetBar.LabelX
        Me.GroupPanel6 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.ItemContainer1 = New DevComponents.DotNetBar.ItemContainer
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        CType(Me.nud_SrednicaMarkera, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_GruboscMarkera, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Top, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Left, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Bottom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Odsuniecie, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Right, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_StopienPisma, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_OdstepSrodkow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SwlNumeric, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OwlNumeric, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_CiecPZ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_KLewa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_NrKorektyPZ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabNumeric, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_ZakladkaGD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_CiecPI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_KGora, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_NrKorektyPI, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel14.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.GroupPanel3.SuspendLayout()
        Me.tlp_WypelnienieDodanego.SuspendLayout()
        Me.GroupPanel5.SuspendLayout()
        Me.tlp_Wycinek.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.nud_SpadDodany, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_SpadPlik, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel13.SuspendLayout()
        Me.tlp.SuspendLayout()
        Me.GroupPanel4.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.tlp_OdsuniecieOczka.SuspendLayout()
        Me.TableLayoutPanel16.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel21.SuspendLayout()
        CType(Me.nud_Filepage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel15.SuspendLayout()
        Me.TableLayoutPanel12.SuspendLayout()
        Me.GP_Powiekszenie.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.nud_Zoom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GP_Viewer.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel24.SuspendLayout()
        Me.tlp_OdstepSrodkow.SuspendLayout()
        Me.ExpandablePanel3.SuspendLayout()
        Me.TableLayoutPanel17.SuspendLayout()
        Me.TableLayoutPanel20.SuspendLayout()
        Me.GroupPanel1.SuspendLayout()
        Me.TableLayoutPanel19.SuspendLayout()
        Me.ExpandablePanel1.SuspendLayout()
        Me.TableLayoutPanel22.SuspendLayout()
        Me.ExpandablePanel2.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.GP_PDF.SuspendLayout()
        Me.ExpandablePanel4.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.TableLayoutPanel23.SuspendLayout()
        Me.ExpandablePanel5.SuspendLayout()
        Me.GroupPanel7.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.GroupPanel11.SuspendLayout()
        Me.tlp_KorektaPZ2.SuspendLayout()
        Me.GroupPanel9.SuspendLayout()
        Me.tlp_KorektaPI2.SuspendLayout()
        Me.TableLayoutPanel18.SuspendLayout()
        Me.GroupPanel12.SuspendLayout()
        Me.tlp_KorektaPZ.SuspendLayout()
        Me.GroupPanel8.SuspendLayout()
        Me.tlp_KorektaPI.SuspendLayout()
        Me.GroupPanel6.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Document
        '
        Me.GetPdfDocument().Metadata = Nothing
        Me.GetPdfDocument().PageLayout = O2S.Components.PDFView4NET.PDFPageLayout.Default
        Me.GetPdfDocument().PageMode = O2S.Components.PDFView4NET.PDFPageMode.None
        Me.GetPdfDocument().SerialNumber = "ZR0B-kSn][GCBWHEwXGhwExMPSBWUICAmJiZRlZaVhJKUk5OVgpyanZrSnZegomaZi52ZoIKgkp" & _
            "aWlqKUlJaoh"
        '
        'OpenFileDialog1
        '
        resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "*.pdf"
        resources.ApplyResources(Me.SaveFileDialog1, "SaveFileDialog1")
        '
        'SuperTooltip1
        '
        Me.SuperTooltip1.DefaultFont = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        resources.ApplyResources(Me.SuperTooltip1, "SuperTooltip1")
        Me.SuperTooltip1.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        '
        'nud_SrednicaMarkera
        '
        resources.ApplyResources(Me.nud_SrednicaMarkera, "nud_SrednicaMarkera")
        Me.nud_SrednicaMarkera.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nud_SrednicaMarkera.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_SrednicaMarkera.Name = "nud_SrednicaMarkera"
        Me.SuperTooltip1.SetSuperTooltip(Me.nud_SrednicaMarkera, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("nud_SrednicaMarkera.SuperTooltip"), resources.GetString("nud_SrednicaMarkera.SuperTooltip1"), resources.GetString("nud_SrednicaMarkera.SuperTooltip2"), CType(resources.GetObject("nud_SrednicaMarkera.SuperTooltip3"), System.Drawing.Image), CType(resources.GetObject("nud_SrednicaMarkera.SuperTooltip4"), System.Drawing.Image), CType(resources.GetObject("nud_SrednicaMarkera.SuperTooltip5"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("nud_SrednicaMarkera.SuperTooltip6"), Boolean), CType(resources.GetObject("nud_SrednicaMarkera.SuperTooltip7"), Boolean), CType(resources.GetObject("nud_SrednicaMarkera.SuperTooltip8"), System.Drawing.Size)))
        Me.nud_SrednicaMarkera.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'nud_GruboscMarkera
        '
        Me.nud_GruboscMarkera.DecimalPlaces = 1
        resources.ApplyResources(Me.nud_GruboscMarkera, "nud_GruboscMarkera")
        Me.nud_GruboscMarkera.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nud_GruboscMarkera.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nud_GruboscMarkera.Name = "nud_GruboscMarkera"
        Me.SuperTooltip1.SetSuperTooltip(Me.nud_GruboscMarkera, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("nud_GruboscMarkera.SuperTooltip"), resources.GetString("nud_GruboscMarkera.SuperTooltip1"), resources.GetString("nud_GruboscMarkera.SuperTooltip2"), CType(resources.GetObject("nud_GruboscMarkera.SuperTooltip3"), System.Drawing.Image), CType(resources.GetObject("nud_GruboscMarkera.SuperTooltip4"), System.Drawing.Image), CType(resources.GetObject("nud_GruboscMarkera.SuperTooltip5"), DevComponents.DotNetBar.eTooltipColor)))
        Me.nud_GruboscMarkera.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'nud_Top
        '
        resources.ApplyResources(Me.nud_Top, "nud_Top")
        Me.nud_Top.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_Top.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nud_Top.Name = "nud_Top"
        Me.SuperTooltip1.SetSuperTooltip(Me.nud_Top, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("nud_Top.SuperTooltip"), resources.GetString("nud_Top.SuperTooltip1"), resources.GetString("nud_Top.SuperTooltip2"), CType(resources.GetObject("nud_Top.SuperTooltip3"), System.Drawing.Image), CType(resources.GetObject("nud_Top.SuperTooltip4"), System.Drawing.Image), CType(resources.GetObject("nud_Top.SuperTooltip5"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("nud_Top.SuperTooltip6"), Boolean), CType(resources.GetObject("nud_Top.SuperTooltip7"), Boolean), CType(resources.GetObject("nud_Top.SuperTooltip8"), System.Drawing.Size)))
        Me.nud_Top.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'nud_Left
        '
        resources.ApplyResources(Me.nud_Left, "nud_Left")
        Me.nud_Left.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_Left.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nud_Left.Name = "nud_Left"
        Me.SuperTooltip1.SetSuperTooltip(Me.nud_Left, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("nud_Left.SuperTooltip"), resources.GetString("nud_Left.SuperTooltip1"), resources.GetString("nud_Left.SuperTooltip2"), CType(resources.GetObject("nud_Left.SuperTooltip3"), System.Drawing.Image), CType(resources.GetObject("nud_Left.SuperTooltip4"), System.Drawing.Image), CType(resources.GetObject("nud_Left.SuperTooltip5"), DevComponents.DotNetBar.eTooltipColor)))
        Me.nud_Left.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'nud_Bottom
        '
        resources.ApplyResources(Me.nud_Bottom, "nud_Bottom")
        Me.nud_Bottom.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_Bottom.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nud_Bottom.Name = "nud_Bottom"
        Me.SuperTooltip1.SetSuperTooltip(Me.nud_Bottom, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("nud_Bottom.SuperTooltip"), resources.GetString("nud_Bottom.SuperTooltip1"), resources.GetString("nud_Bottom.SuperTooltip2"), CType(resources.GetObject("nud_Bottom.SuperTooltip3"), System.Drawing.Image), CType(resources.GetObject("nud_Bottom.SuperTooltip4"), System.Drawing.Image), CType(resources.GetObject("nud_Bottom.SuperTooltip5"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("nud_Bottom.SuperTooltip6"), Boolean), CType(resources.GetObject("nud_Bottom.SuperTooltip7"), Boolean), CType(resources.GetObject("nud_Bottom.SuperTooltip8"), System.Drawing.Size)))
        Me.nud_Bottom.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'nud_Odsuniecie
        '
        resources.ApplyResources(Me.nud_Odsuniecie, "nud_Odsuniecie")
        Me.nud_Odsuniecie.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_Odsuniecie.Name = "nud_Odsuniecie"
        Me.SuperTooltip1.SetSuperTooltip(Me.nud_Odsuniecie, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("nud_Odsuniecie.SuperTooltip"), resources.GetString("nud_Odsuniecie.SuperTooltip1"), resources.GetString("nud_Odsuniecie.SuperTooltip2"), CType(resources.GetObject("nud_Odsuniecie.SuperTooltip3"), System.Drawing.Image), CType(resources.GetObject("nud_Odsuniecie.SuperTooltip4"), System.Drawing.Image), CType(resources.GetObject("nud_Odsuniecie.SuperTooltip5"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("nud_Odsuniecie.SuperTooltip6"), Boolean), CType(resources.GetObject("nud_Odsuniecie.SuperTooltip7"), Boolean), CType(resources.GetObject("nud_Odsuniecie.SuperTooltip8"), System.Drawing.Size)))
        Me.nud_Odsuniecie.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'nud_Right
        '
        resources.ApplyResources(Me.nud_Right, "nud_Right")
        Me.nud_Right.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_Right.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nud_Right.Name = "nud_Right"
        Me.SuperTooltip1.SetSuperTooltip(Me.nud_Right, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("nud_Right.SuperTooltip"), resources.GetString("nud_Right.SuperTooltip1"), resources.GetString("nud_Right.SuperTooltip2"), CType(resources.GetObject("nud_Right.SuperTooltip3"), System.Drawing.Image), CType(resources.GetObject("nud_Right.SuperTooltip4"), System.Drawing.Image), CType(resources.GetObject("nud_Right.SuperTooltip5"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("nud_Right.SuperTooltip6"), Boolean), CType(resources.GetObject("nud_Right.SuperTooltip7"), Boolean), CType(resources.GetObject("nud_Right.SuperTooltip8"), System.Drawing.Size)))
        Me.nud_Right.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'ButtonX_Zapisz
        '
        Me.ButtonX_Zapisz.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Zapisz.Checked = True
        Me.ButtonX_Zapisz.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX_Zapisz, "ButtonX_Zapisz")
        Me.ButtonX_Zapisz.Name = "ButtonX_Zapisz"
        Me.ButtonX_Zapisz.ShowSubItems = False
        Me.ButtonX_Zapisz.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX_Zapisz.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ComboBoxItem1})
        Me.SuperTooltip1.SetSuperTooltip(Me.ButtonX_Zapisz, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("ButtonX_Zapisz.SuperTooltip"), resources.GetString("ButtonX_Zapisz.SuperTooltip1"), resources.GetString("ButtonX_Zapisz.SuperTooltip2"), CType(resources.GetObject("ButtonX_Zapisz.SuperTooltip3"), System.Drawing.Image), CType(resources.GetObject("ButtonX_Zapisz.SuperTooltip4"), System.Drawing.Image), CType(resources.GetObject("ButtonX_Zapisz.SuperTooltip5"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("ButtonX_Zapisz.SuperTooltip6"), Boolean), CType(resources.GetObject("ButtonX_Zapisz.SuperTooltip7"), Boolean), CType(resources.GetObject("ButtonX_Zapisz.SuperTooltip8"), System.Drawing.Size)))
        Me.ButtonX_Zapisz.Symbol = "57472"
        Me.ButtonX_Zapisz.SymbolSize = 14.0!
        '
        'ComboBoxItem1
        '
        Me.ComboBoxItem1.DropDownHeight = 106
        Me.ComboBoxItem1.GlobalItem = False
        Me.ComboBoxItem1.ItemHeight = 14
        Me.ComboBoxItem1.Name = "ComboBoxItem1"
        '
        'nud_StopienPisma
        '
        resources.ApplyResources(Me.nud_StopienPisma, "nud_StopienPisma")
        Me.nud_StopienPisma.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_StopienPisma.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.nud_StopienPisma.Name = "nud_StopienPisma"
        Me.SuperTooltip1.SetSuperTooltip(Me.nud_StopienPisma, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("nud_StopienPisma.SuperTooltip"), resources.GetString("nud_StopienPisma.SuperTooltip1"), resources.GetString("nud_StopienPisma.SuperTooltip2"), CType(resources.GetObject("nud_StopienPisma.SuperTooltip3"), System.Drawing.Image), CType(resources.GetObject("nud_StopienPisma.SuperTooltip4"), System.Drawing.Image), CType(resources.GetObject("nud_StopienPisma.SuperTooltip5"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("nud_StopienPisma.SuperTooltip6"), Boolean), CType(resources.GetObject("nud_StopienPisma.SuperTooltip7"), Boolean), CType(resources.GetObject("nud_StopienPisma.SuperTooltip8"), System.Drawing.Size)))
        Me.nud_StopienPisma.Value = New Decimal(New Integer() {24, 0, 0, 0})
        '
        'nud_OdstepSrodkow
        '
        resources.ApplyResources(Me.nud_OdstepSrodkow, "nud_OdstepSrodkow")
        Me.nud_OdstepSrodkow.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_OdstepSrodkow.Name = "nud_OdstepSrodkow"
        Me.SuperTooltip1.SetSuperTooltip(Me.nud_OdstepSrodkow, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("nud_OdstepSrodkow.SuperTooltip"), resources.GetString("nud_OdstepSrodkow.SuperTooltip1"), resources.GetString("nud_OdstepSrodkow.SuperTooltip2"), CType(resources.GetObject("nud_OdstepSrodkow.SuperTooltip3"), System.Drawing.Image), CType(resources.GetObject("nud_OdstepSrodkow.SuperTooltip4"), System.Drawing.Image), CType(resources.GetObject("nud_OdstepSrodkow.SuperTooltip5"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("nud_OdstepSrodkow.SuperTooltip6"), Boolean), CType(resources.GetObject("nud_OdstepSrodkow.SuperTooltip7"), Boolean), CType(resources.GetObject("nud_OdstepSrodkow.SuperTooltip8"), System.Drawing.Size)))
        Me.nud_OdstepSrodkow.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'SwlNumeric
        '
        resources.ApplyResources(Me.SwlNumeric, "NUD_SWL")
        Me.SwlNumeric.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.SwlNumeric.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.SwlNumeric.Name = "NUD_SWL"
        Me.SuperTooltip1.SetSuperTooltip(Me.SwlNumeric, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("NUD_SWL.SuperTooltip"), resources.GetString("NUD_SWL.SuperTooltip1"), resources.GetString("NUD_SWL.SuperTooltip2"), CType(resources.GetObject("NUD_SWL.SuperTooltip3"), System.Drawing.Image), CType(resources.GetObject("NUD_SWL.SuperTooltip4"), System.Drawing.Image), CType(resources.GetObject("NUD_SWL.SuperTooltip5"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("NUD_SWL.SuperTooltip6"), Boolean), CType(resources.GetObject("NUD_SWL.SuperTooltip7"), Boolean), CType(resources.GetObject("NUD_SWL.SuperTooltip8"), System.Drawing.Size)))
        Me.SwlNumeric.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'OwlNumeric
        '
        resources.ApplyResources(Me.OwlNumeric, "NUD_OWL")
        Me.OwlNumeric.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.OwlNumeric.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.OwlNumeric.Name = "NUD_OWL"
        Me.SuperTooltip1.SetSuperTooltip(Me.OwlNumeric, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("NUD_OWL.SuperTooltip"), resources.GetString("NUD_OWL.SuperTooltip1"), resources.GetString("NUD_OWL.SuperTooltip2"), CType(resources.GetObject("NUD_OWL.SuperTooltip3"), System.Drawing.Image), CType(resources.GetObject("NUD_OWL.SuperTooltip4"), System.Drawing.Image), CType(resources.GetObject("NUD_OWL.SuperTooltip5"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("NUD_OWL.SuperTooltip6"), Boolean), CType(resources.GetObject("NUD_OWL.SuperTooltip7"), Boolean), CType(resources.GetObject("NUD_OWL.SuperTooltip8"), System.Drawing.Size)))
        Me.OwlNumeric.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'nud_CiecPZ
        '
        resources.ApplyResources(Me.nud_CiecPZ, "nud_CiecPZ")
        Me.nud_CiecPZ.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_CiecPZ.Name = "nud_CiecPZ"
        Me.SuperTooltip1.SetSuperTooltip(Me.nud_CiecPZ, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("nud_CiecPZ.SuperTooltip"), resources.GetString("nud_CiecPZ.SuperTooltip1"), resources.GetString("nud_CiecPZ.SuperTooltip2"), CType(resources.GetObject("nud_CiecPZ.SuperTooltip3"), System.Drawing.Image), CType(resources.GetObject("nud_CiecPZ.SuperTooltip4"), System.Drawing.Image), CType(resources.GetObject("nud_CiecPZ.SuperTooltip5"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("nud_CiecPZ.SuperTooltip6"), Boolean), CType(resources.GetObject("nud_CiecPZ.SuperTooltip7"), Boolean), CType(resources.GetObject("nud_CiecPZ.SuperTooltip8"), System.Drawing.Size)))
        '
        'nud_KLewa
        '
        resources.ApplyResources(Me.nud_KLewa, "nud_KLewa")
        Me.nud_KLewa.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nud_KLewa.Name = "nud_KLewa"
        Me.SuperTooltip1.SetSuperTooltip(Me.nud_KLewa, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("nud_KLewa.SuperTooltip"), resources.GetString("nud_KLewa.SuperTooltip1"), resources.GetString("nud_KLewa.SuperTooltip2"), CType(resources.GetObject("nud_KLewa.SuperTooltip3"), System.Drawing.Image), CType(resources.GetObject("nud_KLewa.SuperTooltip4"), System.Drawing.Image), CType(resources.GetObject("nud_KLewa.SuperTooltip5"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("nud_KLewa.SuperTooltip6"), Boolean), CType(resources.GetObject("nud_KLewa.SuperTooltip7"), Boolean), CType(resources.GetObject("nud_KLewa.SuperTooltip8"), System.Drawing.Size)))
        '
        'nud_NrKorektyPZ
        '
        resources.ApplyResources(Me.nud_NrKorektyPZ, "nud_NrKorektyPZ")
        Me.nud_NrKorektyPZ.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_NrKorektyPZ.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_NrKorektyPZ.Name = "nud_NrKorektyPZ"
        Me.SuperTooltip1.SetSuperTooltip(Me.nud_NrKorektyPZ, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("nud_NrKorektyPZ.SuperTooltip"), resources.GetString("nud_NrKorektyPZ.SuperTooltip1"), resources.GetString("nud_NrKorektyPZ.SuperTooltip2"), CType(resources.GetObject("nud_NrKorektyPZ.SuperTooltip3"), System.Drawing.Image), CType(resources.GetObject("nud_NrKorektyPZ.SuperTooltip4"), System.Drawing.Image), CType(resources.GetObject("nud_NrKorektyPZ.SuperTooltip5"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("nud_NrKorektyPZ.SuperTooltip6"), Boolean), CType(resources.GetObject("nud_NrKorektyPZ.SuperTooltip7"), Boolean), CType(resources.GetObject("nud_NrKorektyPZ.SuperTooltip8"), System.Drawing.Size)))
        Me.nud_NrKorektyPZ.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TabNumeric
        '
        resources.ApplyResources(Me.TabNumeric, "nud_ZakladkaLP")
        Me.TabNumeric.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.TabNumeric.Name = "nud_ZakladkaLP"
        Me.SuperTooltip1.SetSuperTooltip(Me.TabNumeric, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("nud_ZakladkaLP.SuperTooltip"), resources.GetString("nud_ZakladkaLP.SuperTooltip1"), resources.GetString("nud_ZakladkaLP.SuperTooltip2"), CType(resources.GetObject("nud_ZakladkaLP.SuperTooltip3"), System.Drawing.Image), CType(resources.GetObject("nud_ZakladkaLP.SuperTooltip4"), System.Drawing.Image), CType(resources.GetObject("nud_ZakladkaLP.SuperTooltip5"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("nud_ZakladkaLP.SuperTooltip6"), Boolean), CType(resources.GetObject("nud_ZakladkaLP.SuperTooltip7"), Boolean), CType(resources.GetObject("nud_ZakladkaLP.SuperTooltip8"), System.Drawing.Size)))
        Me.TabNumeric.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'nud_ZakladkaGD
        '
        resources.ApplyResources(Me.nud_ZakladkaGD, "nud_ZakladkaGD")
        Me.nud_ZakladkaGD.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_ZakladkaGD.Name = "nud_ZakladkaGD"
        Me.SuperTooltip1.SetSuperTooltip(Me.nud_ZakladkaGD, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("nud_ZakladkaGD.SuperTooltip"), resources.GetString("nud_ZakladkaGD.SuperTooltip1"), resources.GetString("nud_ZakladkaGD.SuperTooltip2"), CType(resources.GetObject("nud_ZakladkaGD.SuperTooltip3"), System.Drawing.Image), CType(resources.GetObject("nud_ZakladkaGD.SuperTooltip4"), System.Drawing.Image), CType(resources.GetObject("nud_ZakladkaGD.SuperTooltip5"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("nud_ZakladkaGD.SuperTooltip6"), Boolean), CType(resources.GetObject("nud_ZakladkaGD.SuperTooltip7"), Boolean), CType(resources.GetObject("nud_ZakladkaGD.SuperTooltip8"), System.Drawing.Size)))
        Me.nud_ZakladkaGD.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'nud_CiecPI
        '
        resources.ApplyResources(Me.nud_CiecPI, "nud_CiecPI")
        Me.nud_CiecPI.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_CiecPI.Name = "nud_CiecPI"
        Me.SuperTooltip1.SetSuperTooltip(Me.nud_CiecPI, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("nud_CiecPI.SuperTooltip"), resources.GetString("nud_CiecPI.SuperTooltip1"), resources.GetString("nud_CiecPI.SuperTooltip2"), CType(resources.GetObject("nud_CiecPI.SuperTooltip3"), System.Drawing.Image), CType(resources.GetObject("nud_CiecPI.SuperTooltip4"), System.Drawing.Image), CType(resources.GetObject("nud_CiecPI.SuperTooltip5"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("nud_CiecPI.SuperTooltip6"), Boolean), CType(resources.GetObject("nud_CiecPI.SuperTooltip7"), Boolean), CType(resources.GetObject("nud_CiecPI.SuperTooltip8"), System.Drawing.Size)))
        '
        'nud_KGora
        '
        resources.ApplyResources(Me.nud_KGora, "nud_KGora")
        Me.nud_KGora.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_KGora.Name = "nud_KGora"
        Me.SuperTooltip1.SetSuperTooltip(Me.nud_KGora, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("nud_KGora.SuperTooltip"), resources.GetString("nud_KGora.SuperTooltip1"), resources.GetString("nud_KGora.SuperTooltip2"), CType(resources.GetObject("nud_KGora.SuperTooltip3"), System.Drawing.Image), CType(resources.GetObject("nud_KGora.SuperTooltip4"), System.Drawing.Image), CType(resources.GetObject("nud_KGora.SuperTooltip5"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("nud_KGora.SuperTooltip6"), Boolean), CType(resources.GetObject("nud_KGora.SuperTooltip7"), Boolean), CType(resources.GetObject("nud_KGora.SuperTooltip8"), System.Drawing.Size)))
        '
        'nud_NrKorektyPI
        '
        resources.ApplyResources(Me.nud_NrKorektyPI, "nud_NrKorektyPI")
        Me.nud_NrKorektyPI.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_NrKorektyPI.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_NrKorektyPI.Name = "nud_NrKorektyPI"
        Me.SuperTooltip1.SetSuperTooltip(Me.nud_NrKorektyPI, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("nud_NrKorektyPI.SuperTooltip"), resources.GetString("nud_NrKorektyPI.SuperTooltip1"), resources.GetString("nud_NrKorektyPI.SuperTooltip2"), CType(resources.GetObject("nud_NrKorektyPI.SuperTooltip3"), System.Drawing.Image), CType(resources.GetObject("nud_NrKorektyPI.SuperTooltip4"), System.Drawing.Image), CType(resources.GetObject("nud_NrKorektyPI.SuperTooltip5"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("nud_NrKorektyPI.SuperTooltip6"), Boolean), CType(resources.GetObject("nud_NrKorektyPI.SuperTooltip7"), Boolean), CType(resources.GetObject("nud_NrKorektyPI.SuperTooltip8"), System.Drawing.Size)))
        Me.nud_NrKorektyPI.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TableLayoutPanel14
        '
        resources.ApplyResources(Me.TableLayoutPanel14, "TableLayoutPanel14")
        Me.TableLayoutPanel14.Controls.Add(Me.TableLayoutPanel3, 0, 1)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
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
        Me.GroupPanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel3.Controls.Add(Me.tlp_WypelnienieDodanego)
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
        'tlp_WypelnienieDodanego
        '
        resources.ApplyResources(Me.tlp_WypelnienieDodanego, "tlp_WypelnienieDodanego")
        Me.tlp_WypelnienieDodanego.Controls.Add(Me.GroupPanel5, 0, 2)
        Me.tlp_WypelnienieDodanego.Controls.Add(Me.btn_KolorRamki, 0, 1)
        Me.tlp_WypelnienieDodanego.Controls.Add(Me.sb_WypelnienieWycinkiem, 0, 0)
        Me.tlp_WypelnienieDodanego.Name = "tlp_WypelnienieDodanego"
        '
        'GroupPanel5
        '
        Me.GroupPanel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel5.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel5.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel5.Controls.Add(Me.tlp_Wycinek)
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
        'tlp_Wycinek
        '
        resources.ApplyResources(Me.tlp_Wycinek, "tlp_Wycinek")
        Me.tlp_Wycinek.Controls.Add(Me.LabelX8, 1, 0)
        Me.tlp_Wycinek.Controls.Add(Me.SwlNumeric, 2, 0)
        Me.tlp_Wycinek.Controls.Add(Me.OwlNumeric, 4, 0)
        Me.tlp_Wycinek.Controls.Add(Me.LabelX10, 3, 0)
        Me.tlp_Wycinek.Name = "tlp_Wycinek"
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
        Me.LabelX8.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX10
        '
        resources.ApplyResources(Me.LabelX10, "LabelX10")
        '
        '
        '
        Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX10.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'btn_KolorRamki
        '
        Me.btn_KolorRamki.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_KolorRamki.BackColor = System.Drawing.Color.Transparent
        Me.btn_KolorRamki.Checked = True
        Me.btn_KolorRamki.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btn_KolorRamki, "btn_KolorRamki")
        Me.btn_KolorRamki.Name = "btn_KolorRamki"
        Me.btn_KolorRamki.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor
        Me.btn_KolorRamki.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'sb_WypelnienieWycinkiem
        '
        Me.sb_WypelnienieWycinkiem.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.sb_WypelnienieWycinkiem.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_WypelnienieWycinkiem.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_WypelnienieWycinkiem, "sb_WypelnienieWycinkiem")
        Me.sb_WypelnienieWycinkiem.Name = "sb_WypelnienieWycinkiem"
        Me.sb_WypelnienieWycinkiem.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_WypelnienieWycinkiem.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'TableLayoutPanel5
        '
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.LabelX3, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.nud_SpadDodany, 2, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.nud_SpadPlik, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.LabelX22, 1, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'LabelX3
        '
        resources.ApplyResources(Me.LabelX3, "LabelX3")
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX3.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'nud_SpadDodany
        '
        resources.ApplyResources(Me.nud_SpadDodany, "nud_SpadDodany")
        Me.nud_SpadDodany.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_SpadDodany.Name = "nud_SpadDodany"
        Me.nud_SpadDodany.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'nud_SpadPlik
        '
        resources.ApplyResources(Me.nud_SpadPlik, "nud_SpadPlik")
        Me.nud_SpadPlik.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_SpadPlik.Name = "nud_SpadPlik"
        '
        'LabelX22
        '
        resources.ApplyResources(Me.LabelX22, "LabelX22")
        '
        '
        '
        Me.LabelX22.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX22.Name = "LabelX22"
        Me.LabelX22.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX22.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'TableLayoutPanel13
        '
        resources.ApplyResources(Me.TableLayoutPanel13, "TableLayoutPanel13")
        Me.TableLayoutPanel13.Controls.Add(Me.tlp, 0, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.GroupPanel4, 0, 1)
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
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
        Me.LabelX11.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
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
        Me.LabelX9.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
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
        'GroupPanel4
        '
        Me.GroupPanel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel4.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel4.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel4.Controls.Add(Me.TableLayoutPanel4)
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
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.tlp_OdsuniecieOczka, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.rb_OczkaNaRamceFront, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.rb_OczkaNaRamceBack, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.rb_OczkaUser, 0, 2)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'tlp_OdsuniecieOczka
        '
        resources.ApplyResources(Me.tlp_OdsuniecieOczka, "tlp_OdsuniecieOczka")
        Me.tlp_OdsuniecieOczka.Controls.Add(Me.LabelX4, 0, 0)
        Me.tlp_OdsuniecieOczka.Controls.Add(Me.nud_Odsuniecie, 1, 0)
        Me.tlp_OdsuniecieOczka.Name = "tlp_OdsuniecieOczka"
        '
        'LabelX4
        '
        resources.ApplyResources(Me.LabelX4, "LabelX4")
        '
        '
        '
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX4.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'rb_OczkaNaRamceFront
        '
        resources.ApplyResources(Me.rb_OczkaNaRamceFront, "rb_OczkaNaRamceFront")
        Me.rb_OczkaNaRamceFront.Checked = True
        Me.rb_OczkaNaRamceFront.Name = "rb_OczkaNaRamceFront"
        Me.rb_OczkaNaRamceFront.TabStop = True
        Me.rb_OczkaNaRamceFront.UseVisualStyleBackColor = True
        '
        'rb_OczkaNaRamceBack
        '
        resources.ApplyResources(Me.rb_OczkaNaRamceBack, "rb_OczkaNaRamceBack")
        Me.rb_OczkaNaRamceBack.Name = "rb_OczkaNaRamceBack"
        Me.rb_OczkaNaRamceBack.UseVisualStyleBackColor = True
        '
        'rb_OczkaUser
        '
        resources.ApplyResources(Me.rb_OczkaUser, "rb_OczkaUser")
        Me.rb_OczkaUser.Name = "rb_OczkaUser"
        Me.rb_OczkaUser.TabStop = True
        Me.rb_OczkaUser.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel16
        '
        resources.ApplyResources(Me.TableLayoutPanel16, "TableLayoutPanel16")
        Me.TableLayoutPanel16.Controls.Add(Me.LabelX7, 0, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.nud_GruboscMarkera, 3, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.dd, 2, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.nud_SrednicaMarkera, 1, 0)
        Me.TableLayoutPanel16.Name = "TableLayoutPanel16"
        '
        'LabelX7
        '
        resources.ApplyResources(Me.LabelX7, "LabelX7")
        Me.LabelX7.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX7.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'dd
        '
        resources.ApplyResources(Me.dd, "dd")
        Me.dd.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.dd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dd.Name = "dd"
        '
        'btn_KolorOczko
        '
        Me.btn_KolorOczko.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_KolorOczko.BackColor = System.Drawing.Color.Transparent
        Me.btn_KolorOczko.Checked = True
        Me.btn_KolorOczko.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btn_KolorOczko, "btn_KolorOczko")
        Me.btn_KolorOczko.Name = "btn_KolorOczko"
        Me.btn_KolorOczko.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor
        Me.btn_KolorOczko.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel21, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonX_Otworz, 0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'TableLayoutPanel21
        '
        resources.ApplyResources(Me.TableLayoutPanel21, "TableLayoutPanel21")
        Me.TableLayoutPanel21.Controls.Add(Me.nud_Filepage, 2, 0)
        Me.TableLayoutPanel21.Controls.Add(Me.LabelX2, 1, 0)
        Me.TableLayoutPanel21.Name = "TableLayoutPanel21"
        '
        'nud_Filepage
        '
        resources.ApplyResources(Me.nud_Filepage, "nud_Filepage")
        Me.nud_Filepage.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_Filepage.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_Filepage.Name = "nud_Filepage"
        Me.nud_Filepage.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'LabelX2
        '
        resources.ApplyResources(Me.LabelX2, "LabelX2")
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'ButtonX_Otworz
        '
        Me.ButtonX_Otworz.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Otworz.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_Otworz.Checked = True
        Me.ButtonX_Otworz.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX_Otworz, "ButtonX_Otworz")
        Me.ButtonX_Otworz.Name = "ButtonX_Otworz"
        Me.ButtonX_Otworz.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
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
        Me.TableLayoutPanel12.Controls.Add(Me.GP_Powiekszenie, 1, 0)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        '
        'GP_Powiekszenie
        '
        Me.GP_Powiekszenie.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_Powiekszenie.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_Powiekszenie.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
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
        Me.btn_Szer.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_Szer.Symbol = "62151"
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
        Me.LabelX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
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
        Me.btn_Fit.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_Fit.Symbol = "62630"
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
        Me.btn_Wys.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_Wys.Symbol = "62584"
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
        Me.btn_100.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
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
        Me.btn_500.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'nud_Zoom
        '
        resources.ApplyResources(Me.nud_Zoom, "nud_Zoom")
        Me.nud_Zoom.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_Zoom.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_Zoom.Name = "nud_Zoom"
        Me.nud_Zoom.Value = New Decimal(New Integer() {1, 0, 0, 0})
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
        Me.Viewer.Document = Me.GetPdfDocument()
        Me.Viewer.DownscaleLargeImages = False
        Me.Viewer.EnableRepeatedKeys = False
        Me.Viewer.Name = "Viewer"
        Me.Viewer.PageNumber = 0
        Me.Viewer.RenderingProgressColor = System.Drawing.Color.Empty
        Me.Viewer.RequiredFormFieldHighlightColor = System.Drawing.Color.Empty
        Me.Viewer.ScrollPosition = New System.Drawing.Point(0, 0)
        Me.Viewer.SubstituteFonts = Nothing
        Me.Viewer.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.None
        '
        'TableLayoutPanel24
        '
        resources.ApplyResources(Me.TableLayoutPanel24, "TableLayoutPanel24")
        Me.TableLayoutPanel24.Controls.Add(Me.sb_Podwojne, 0, 0)
        Me.TableLayoutPanel24.Controls.Add(Me.tlp_OdstepSrodkow, 0, 1)
        Me.TableLayoutPanel24.Name = "TableLayoutPanel24"
        '
        'sb_Podwojne
        '
        Me.sb_Podwojne.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.sb_Podwojne.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_Podwojne.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_Podwojne, "sb_Podwojne")
        Me.sb_Podwojne.Name = "sb_Podwojne"
        Me.sb_Podwojne.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_Podwojne.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.sb_Podwojne.SwitchWidth = 14
        '
        'tlp_OdstepSrodkow
        '
        resources.ApplyResources(Me.tlp_OdstepSrodkow, "tlp_OdstepSrodkow")
        Me.tlp_OdstepSrodkow.Controls.Add(Me.LabelX6, 0, 0)
        Me.tlp_OdstepSrodkow.Controls.Add(Me.nud_OdstepSrodkow, 1, 0)
        Me.tlp_OdstepSrodkow.Name = "tlp_OdstepSrodkow"
        '
        'LabelX6
        '
        resources.ApplyResources(Me.LabelX6, "LabelX6")
        '
        '
        '
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX6.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'ExpandablePanel3
        '
        '
        '
        '
        Me.ExpandablePanel3.CanvasColor = System.Drawing.SystemColors.Control
        Me.ExpandablePanel3.CollapseDirection = DevComponents.DotNetBar.eCollapseDirection.TopToBottom
        Me.ExpandablePanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ExpandablePanel3.Controls.Add(Me.TableLayoutPanel17)
        Me.ExpandablePanel3.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.ExpandablePanel3, "ExpandablePanel3")
        Me.ExpandablePanel3.ExpandOnTitleClick = True
        Me.ExpandablePanel3.HideControlsWhenCollapsed = True
        Me.ExpandablePanel3.Name = "ExpandablePanel3"
        Me.ExpandablePanel3.ShowFocusRectangle = True
        '
        '
        '
        Me.ExpandablePanel3.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel3.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandablePanel3.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ExpandablePanel3.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandablePanel3.Style.GradientAngle = 90
        Me.ExpandablePanel3.TabStop = True
        '
        '
        '
        Me.ExpandablePanel3.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel3.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandablePanel3.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.ExpandablePanel3.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandablePanel3.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ExpandablePanel3.TitleStyle.GradientAngle = 90
        '
        'TableLayoutPanel17
        '
        resources.ApplyResources(Me.TableLayoutPanel17, "TableLayoutPanel17")
        Me.TableLayoutPanel17.Controls.Add(Me.TableLayoutPanel20, 0, 4)
        Me.TableLayoutPanel17.Controls.Add(Me.GroupPanel1, 0, 5)
        Me.TableLayoutPanel17.Controls.Add(Me.btn_KolorKontur, 0, 3)
        Me.TableLayoutPanel17.Controls.Add(Me.TableLayoutPanel19, 0, 2)
        Me.TableLayoutPanel17.Controls.Add(Me.TableLayoutPanel16, 0, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.sb_SrodekOczka, 0, 1)
        Me.TableLayoutPanel17.Name = "TableLayoutPanel17"
        '
        'TableLayoutPanel20
        '
        resources.ApplyResources(Me.TableLayoutPanel20, "TableLayoutPanel20")
        Me.TableLayoutPanel20.Controls.Add(Me.sb_RamkaNetto, 0, 0)
        Me.TableLayoutPanel20.Controls.Add(Me.sb_RamkaBrutto, 1, 0)
        Me.TableLayoutPanel20.Name = "TableLayoutPanel20"
        '
        'sb_RamkaNetto
        '
        Me.sb_RamkaNetto.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.sb_RamkaNetto.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_RamkaNetto.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_RamkaNetto, "sb_RamkaNetto")
        Me.sb_RamkaNetto.Name = "sb_RamkaNetto"
        Me.sb_RamkaNetto.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_RamkaNetto.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.sb_RamkaNetto.SwitchWidth = 14
        '
        'sb_RamkaBrutto
        '
        Me.sb_RamkaBrutto.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.sb_RamkaBrutto.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_RamkaBrutto.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_RamkaBrutto, "sb_RamkaBrutto")
        Me.sb_RamkaBrutto.Name = "sb_RamkaBrutto"
        Me.sb_RamkaBrutto.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_RamkaBrutto.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.sb_RamkaBrutto.SwitchWidth = 14
        '
        'GroupPanel1
        '
        Me.GroupPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel1.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel1.Controls.Add(Me.TableLayoutPanel24)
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
        'btn_KolorKontur
        '
        Me.btn_KolorKontur.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_KolorKontur.BackColor = System.Drawing.Color.Transparent
        Me.btn_KolorKontur.Checked = True
        Me.btn_KolorKontur.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btn_KolorKontur, "btn_KolorKontur")
        Me.btn_KolorKontur.Name = "btn_KolorKontur"
        Me.btn_KolorKontur.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor
        Me.btn_KolorKontur.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'TableLayoutPanel19
        '
        resources.ApplyResources(Me.TableLayoutPanel19, "TableLayoutPanel19")
        Me.TableLayoutPanel19.Controls.Add(Me.sb_KolorOczka, 1, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.btn_KolorOczko, 0, 0)
        Me.TableLayoutPanel19.Name = "TableLayoutPanel19"
        '
        'sb_KolorOczka
        '
        Me.sb_KolorOczka.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.sb_KolorOczka.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_KolorOczka.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_KolorOczka, "sb_KolorOczka")
        Me.sb_KolorOczka.Name = "sb_KolorOczka"
        Me.sb_KolorOczka.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_KolorOczka.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.sb_KolorOczka.SwitchWidth = 14
        Me.sb_KolorOczka.Value = True
        Me.sb_KolorOczka.ValueObject = "True*False"
        '
        'sb_SrodekOczka
        '
        Me.sb_SrodekOczka.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.sb_SrodekOczka.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_SrodekOczka.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_SrodekOczka, "sb_SrodekOczka")
        Me.sb_SrodekOczka.Name = "sb_SrodekOczka"
        Me.sb_SrodekOczka.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_SrodekOczka.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'ExpandablePanel1
        '
        '
        '
        '
        Me.ExpandablePanel1.CanvasColor = System.Drawing.SystemColors.Control
        Me.ExpandablePanel1.CollapseDirection = DevComponents.DotNetBar.eCollapseDirection.TopToBottom
        Me.ExpandablePanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ExpandablePanel1.Controls.Add(Me.TableLayoutPanel22)
        Me.ExpandablePanel1.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.ExpandablePanel1, "ExpandablePanel1")
        Me.ExpandablePanel1.Expanded = False
        Me.ExpandablePanel1.ExpandedBounds = New System.Drawing.Rectangle(5, 123, 366, 260)
        Me.ExpandablePanel1.ExpandOnTitleClick = True
        Me.ExpandablePanel1.HideControlsWhenCollapsed = True
        Me.ExpandablePanel1.Name = "ExpandablePanel1"
        Me.ExpandablePanel1.ShowFocusRectangle = True
        '
        '
        '
        Me.ExpandablePanel1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandablePanel1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ExpandablePanel1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandablePanel1.Style.GradientAngle = 90
        Me.ExpandablePanel1.TabStop = True
        '
        '
        '
        Me.ExpandablePanel1.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel1.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandablePanel1.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.ExpandablePanel1.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandablePanel1.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ExpandablePanel1.TitleStyle.GradientAngle = 90
        '
        'TableLayoutPanel22
        '
        resources.ApplyResources(Me.TableLayoutPanel22, "TableLayoutPanel22")
        Me.TableLayoutPanel22.Controls.Add(Me.TableLayoutPanel13, 0, 0)
        Me.TableLayoutPanel22.Name = "TableLayoutPanel22"
        '
        'ExpandablePanel2
        '
        '
        '
        '
        Me.ExpandablePanel2.CanvasColor = System.Drawing.SystemColors.Control
        Me.ExpandablePanel2.CollapseDirection = DevComponents.DotNetBar.eCollapseDirection.TopToBottom
        Me.ExpandablePanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ExpandablePanel2.Controls.Add(Me.TableLayoutPanel14)
        Me.ExpandablePanel2.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.ExpandablePanel2, "ExpandablePanel2")
        Me.ExpandablePanel2.Expanded = False
        Me.ExpandablePanel2.ExpandedBounds = New System.Drawing.Rectangle(5, 54, 366, 293)
        Me.ExpandablePanel2.ExpandOnTitleClick = True
        Me.ExpandablePanel2.HideControlsWhenCollapsed = True
        Me.ExpandablePanel2.Name = "ExpandablePanel2"
        Me.ExpandablePanel2.ShowFocusRectangle = True
        '
        '
        '
        Me.ExpandablePanel2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandablePanel2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ExpandablePanel2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandablePanel2.Style.GradientAngle = 90
        Me.ExpandablePanel2.TabStop = True
        '
        '
        '
        Me.ExpandablePanel2.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel2.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandablePanel2.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.ExpandablePanel2.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandablePanel2.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ExpandablePanel2.TitleStyle.GradientAngle = 90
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
        Me.TableLayoutPanel11.Controls.Add(Me.TableLayoutPanel7, 0, 3)
        Me.TableLayoutPanel11.Controls.Add(Me.GP_PDF, 0, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.GroupPanel6, 0, 0)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        '
        'TableLayoutPanel7
        '
        resources.ApplyResources(Me.TableLayoutPanel7, "TableLayoutPanel7")
        Me.TableLayoutPanel7.Controls.Add(Me.ButtonX_Zapisz, 1, 0)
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
        Me.ButtonX_Wykonaj.ShowSubItems = False
        Me.ButtonX_Wykonaj.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX_Wykonaj.SubItemsExpandWidth = 24
        '
        'GP_PDF
        '
        Me.GP_PDF.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GP_PDF.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GP_PDF.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GP_PDF.Controls.Add(Me.ExpandablePanel2)
        Me.GP_PDF.Controls.Add(Me.ExpandablePanel1)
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
        'ExpandablePanel4
        '
        '
        '
        '
        Me.ExpandablePanel4.CanvasColor = System.Drawing.SystemColors.Control
        Me.ExpandablePanel4.CollapseDirection = DevComponents.DotNetBar.eCollapseDirection.TopToBottom
        Me.ExpandablePanel4.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ExpandablePanel4.Controls.Add(Me.TableLayoutPanel8)
        Me.ExpandablePanel4.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.ExpandablePanel4, "ExpandablePanel4")
        Me.ExpandablePanel4.Expanded = False
        Me.ExpandablePanel4.ExpandedBounds = New System.Drawing.Rectangle(5, 259, 327, 176)
        Me.ExpandablePanel4.ExpandOnTitleClick = True
        Me.ExpandablePanel4.HideControlsWhenCollapsed = True
        Me.ExpandablePanel4.Name = "ExpandablePanel4"
        Me.ExpandablePanel4.ShowFocusRectangle = True
        '
        '
        '
        Me.ExpandablePanel4.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel4.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandablePanel4.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ExpandablePanel4.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandablePanel4.Style.GradientAngle = 90
        Me.ExpandablePanel4.TabStop = True
        '
        '
        '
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
        Me.TableLayoutPanel8.Controls.Add(Me.sb_Bold, 0, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.sb_OpisWlasny, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.tb_Opis, 0, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.TableLayoutPanel23, 0, 2)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        '
        'sb_Bold
        '
        Me.sb_Bold.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.sb_Bold.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_Bold.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_Bold, "sb_Bold")
        Me.sb_Bold.Name = "sb_Bold"
        Me.sb_Bold.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_Bold.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'sb_OpisWlasny
        '
        Me.sb_OpisWlasny.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.sb_OpisWlasny.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_OpisWlasny.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_OpisWlasny, "sb_OpisWlasny")
        Me.sb_OpisWlasny.Name = "sb_OpisWlasny"
        Me.sb_OpisWlasny.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_OpisWlasny.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'tb_Opis
        '
        resources.ApplyResources(Me.tb_Opis, "tb_Opis")
        Me.tb_Opis.Name = "tb_Opis"
        '
        'TableLayoutPanel23
        '
        resources.ApplyResources(Me.TableLayoutPanel23, "TableLayoutPanel23")
        Me.TableLayoutPanel23.Controls.Add(Me.LabelX5, 1, 0)
        Me.TableLayoutPanel23.Controls.Add(Me.nud_StopienPisma, 2, 0)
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
        Me.LabelX5.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX5.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'ExpandablePanel5
        '
        '
        '
        '
        Me.ExpandablePanel5.CanvasColor = System.Drawing.SystemColors.Control
        Me.ExpandablePanel5.CollapseDirection = DevComponents.DotNetBar.eCollapseDirection.TopToBottom
        Me.ExpandablePanel5.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ExpandablePanel5.Controls.Add(Me.GroupPanel7)
        Me.ExpandablePanel5.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.ExpandablePanel5, "ExpandablePanel5")
        Me.ExpandablePanel5.Expanded = False
        Me.ExpandablePanel5.ExpandedBounds = New System.Drawing.Rectangle(5, 149, 327, 322)
        Me.ExpandablePanel5.ExpandOnTitleClick = True
        Me.ExpandablePanel5.HideControlsWhenCollapsed = True
        Me.ExpandablePanel5.Name = "ExpandablePanel5"
        Me.ExpandablePanel5.ShowFocusRectangle = True
        '
        '
        '
        Me.ExpandablePanel5.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel5.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandablePanel5.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ExpandablePanel5.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandablePanel5.Style.GradientAngle = 90
        Me.ExpandablePanel5.TabStop = True
        '
        '
        '
        Me.ExpandablePanel5.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel5.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandablePanel5.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.ExpandablePanel5.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandablePanel5.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ExpandablePanel5.TitleStyle.GradientAngle = 90
        '
        'GroupPanel7
        '
        Me.GroupPanel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel7.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel7.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel7.Controls.Add(Me.TableLayoutPanel9)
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
        'TableLayoutPanel9
        '
        resources.ApplyResources(Me.TableLayoutPanel9, "TableLayoutPanel9")
        Me.TableLayoutPanel9.Controls.Add(Me.GroupPanel11, 0, 4)
        Me.TableLayoutPanel9.Controls.Add(Me.GroupPanel9, 0, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.TableLayoutPanel18, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.GroupPanel12, 0, 3)
        Me.TableLayoutPanel9.Controls.Add(Me.GroupPanel8, 0, 1)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        '
        'GroupPanel11
        '
        Me.GroupPanel11.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel11.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel11.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel11.Controls.Add(Me.tlp_KorektaPZ2)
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
        'tlp_KorektaPZ2
        '
        resources.ApplyResources(Me.tlp_KorektaPZ2, "tlp_KorektaPZ2")
        Me.tlp_KorektaPZ2.Controls.Add(Me.nud_ZakladkaGD, 1, 0)
        Me.tlp_KorektaPZ2.Controls.Add(Me.sb_ZDolu, 0, 0)
        Me.tlp_KorektaPZ2.Name = "tlp_KorektaPZ2"
        '
        'sb_ZDolu
        '
        Me.sb_ZDolu.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.sb_ZDolu.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_ZDolu.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_ZDolu, "sb_ZDolu")
        Me.sb_ZDolu.Name = "sb_ZDolu"
        Me.sb_ZDolu.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_ZDolu.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.sb_ZDolu.SwitchWidth = 14
        '
        'GroupPanel9
        '
        Me.GroupPanel9.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel9.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel9.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel9.Controls.Add(Me.tlp_KorektaPI2)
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
        'tlp_KorektaPI2
        '
        resources.ApplyResources(Me.tlp_KorektaPI2, "tlp_KorektaPI2")
        Me.tlp_KorektaPI2.Controls.Add(Me.sb_ZzPrawej, 0, 0)
        Me.tlp_KorektaPI2.Controls.Add(Me.TabNumeric, 1, 0)
        Me.tlp_KorektaPI2.Name = "tlp_KorektaPI2"
        '
        'sb_ZzPrawej
        '
        Me.sb_ZzPrawej.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.sb_ZzPrawej.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_ZzPrawej.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_ZzPrawej, "sb_ZzPrawej")
        Me.sb_ZzPrawej.Name = "sb_ZzPrawej"
        Me.sb_ZzPrawej.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_ZzPrawej.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.sb_ZzPrawej.SwitchWidth = 14
        '
        'TableLayoutPanel18
        '
        resources.ApplyResources(Me.TableLayoutPanel18, "TableLayoutPanel18")
        Me.TableLayoutPanel18.Controls.Add(Me.nud_CiecPI, 5, 0)
        Me.TableLayoutPanel18.Controls.Add(Me.LabelX19, 4, 0)
        Me.TableLayoutPanel18.Controls.Add(Me.LabelX12, 1, 0)
        Me.TableLayoutPanel18.Controls.Add(Me.nud_CiecPZ, 2, 0)
        Me.TableLayoutPanel18.Name = "TableLayoutPanel18"
        '
        'LabelX19
        '
        resources.ApplyResources(Me.LabelX19, "LabelX19")
        Me.LabelX19.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX19.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX19.Name = "LabelX19"
        Me.LabelX19.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX19.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX12
        '
        resources.ApplyResources(Me.LabelX12, "LabelX12")
        Me.LabelX12.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX12.Name = "LabelX12"
        Me.LabelX12.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX12.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'GroupPanel12
        '
        Me.GroupPanel12.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel12.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel12.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel12.Controls.Add(Me.tlp_KorektaPZ)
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
        'tlp_KorektaPZ
        '
        resources.ApplyResources(Me.tlp_KorektaPZ, "tlp_KorektaPZ")
        Me.tlp_KorektaPZ.Controls.Add(Me.nud_KGora, 4, 0)
        Me.tlp_KorektaPZ.Controls.Add(Me.LabelX21, 0, 0)
        Me.tlp_KorektaPZ.Controls.Add(Me.nud_NrKorektyPI, 1, 0)
        Me.tlp_KorektaPZ.Controls.Add(Me.LabelX20, 3, 0)
        Me.tlp_KorektaPZ.Name = "tlp_KorektaPZ"
        '
        'LabelX21
        '
        resources.ApplyResources(Me.LabelX21, "LabelX21")
        Me.LabelX21.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX21.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX21.Name = "LabelX21"
        Me.LabelX21.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX21.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX20
        '
        resources.ApplyResources(Me.LabelX20, "LabelX20")
        Me.LabelX20.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX20.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX20.Name = "LabelX20"
        Me.LabelX20.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX20.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'GroupPanel8
        '
        Me.GroupPanel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel8.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel8.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel8.Controls.Add(Me.tlp_KorektaPI)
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
        'tlp_KorektaPI
        '
        resources.ApplyResources(Me.tlp_KorektaPI, "tlp_KorektaPI")
        Me.tlp_KorektaPI.Controls.Add(Me.nud_KLewa, 4, 0)
        Me.tlp_KorektaPI.Controls.Add(Me.LabelX15, 3, 0)
        Me.tlp_KorektaPI.Controls.Add(Me.LabelX16, 0, 0)
        Me.tlp_KorektaPI.Controls.Add(Me.nud_NrKorektyPZ, 1, 0)
        Me.tlp_KorektaPI.Name = "tlp_KorektaPI"
        '
        'LabelX15
        '
        resources.ApplyResources(Me.LabelX15, "LabelX15")
        Me.LabelX15.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX15.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX15.Name = "LabelX15"
        Me.LabelX15.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX15.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX16
        '
        resources.ApplyResources(Me.LabelX16, "LabelX16")
        Me.LabelX16.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX16.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX16.Name = "LabelX16"
        Me.LabelX16.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX16.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'GroupPanel6
        '
        Me.GroupPanel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GroupPanel6.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GroupPanel6.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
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
        'Dodatkowe_Oczkowator2
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CaptionFont = New System.Drawing.Font("Verdana", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.SplitContainer1)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.MinimizeBox = False
        Me.Name = "Dodatkowe_Oczkowator2"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        CType(Me.nud_SrednicaMarkera, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_GruboscMarkera, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Top, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Left, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Bottom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Odsuniecie, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Right, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_StopienPisma, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_OdstepSrodkow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SwlNumeric, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OwlNumeric, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_CiecPZ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_KLewa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_NrKorektyPZ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabNumeric, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_ZakladkaGD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_CiecPI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_KGora, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_NrKorektyPI, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel14.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.GroupPanel3.ResumeLayout(False)
        Me.tlp_WypelnienieDodanego.ResumeLayout(False)
        Me.GroupPanel5.ResumeLayout(False)
        Me.GroupPanel5.PerformLayout()
        Me.tlp_Wycinek.ResumeLayout(False)
        Me.tlp_Wycinek.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        CType(Me.nud_SpadDodany, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_SpadPlik, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel13.ResumeLayout(False)
        Me.TableLayoutPanel13.PerformLayout()
        Me.tlp.ResumeLayout(False)
        Me.tlp.PerformLayout()
        Me.GroupPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.tlp_OdsuniecieOczka.ResumeLayout(False)
        Me.tlp_OdsuniecieOczka.PerformLayout()
        Me.TableLayoutPanel16.ResumeLayout(False)
        Me.TableLayoutPanel16.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel21.ResumeLayout(False)
        Me.TableLayoutPanel21.PerformLayout()
        CType(Me.nud_Filepage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel15.ResumeLayout(False)
        Me.TableLayoutPanel12.ResumeLayout(False)
        Me.GP_Powiekszenie.ResumeLayout(False)
        Me.GP_Powiekszenie.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.nud_Zoom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GP_Viewer.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.TableLayoutPanel24.ResumeLayout(False)
        Me.tlp_OdstepSrodkow.ResumeLayout(False)
        Me.tlp_OdstepSrodkow.PerformLayout()
        Me.ExpandablePanel3.ResumeLayout(False)
        Me.TableLayoutPanel17.ResumeLayout(False)
        Me.TableLayoutPanel17.PerformLayout()
        Me.TableLayoutPanel20.ResumeLayout(False)
        Me.GroupPanel1.ResumeLayout(False)
        Me.TableLayoutPanel19.ResumeLayout(False)
        Me.ExpandablePanel1.ResumeLayout(False)
        Me.TableLayoutPanel22.ResumeLayout(False)
        Me.ExpandablePanel2.ResumeLayout(False)
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel11.PerformLayout()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.GP_PDF.ResumeLayout(False)
        Me.ExpandablePanel4.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        Me.TableLayoutPanel23.ResumeLayout(False)
        Me.TableLayoutPanel23.PerformLayout()
        Me.ExpandablePanel5.ResumeLayout(False)
        Me.GroupPanel7.ResumeLayout(False)
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        Me.GroupPanel11.ResumeLayout(False)
        Me.tlp_KorektaPZ2.ResumeLayout(False)
        Me.GroupPanel9.ResumeLayout(False)
        Me.tlp_KorektaPI2.ResumeLayout(False)
        Me.TableLayoutPanel18.ResumeLayout(False)
        Me.TableLayoutPanel18.PerformLayout()
        Me.GroupPanel12.ResumeLayout(False)
        Me.GroupPanel12.PerformLayout()
        Me.tlp_KorektaPZ.ResumeLayout(False)
        Me.tlp_KorektaPZ.PerformLayout()
        Me.GroupPanel8.ResumeLayout(False)
        Me.GroupPanel8.PerformLayout()
        Me.tlp_KorektaPI.ResumeLayout(False)
        Me.tlp_KorektaPI.PerformLayout()
        Me.GroupPanel6.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
