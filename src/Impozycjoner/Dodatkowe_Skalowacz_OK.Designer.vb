Namespace Impozycjoner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dodatkowe_Skalowacz_OK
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dodatkowe_Skalowacz_OK))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ProgressBar_Postep = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.Button_Skaluj = New DevComponents.DotNetBar.ButtonX()
        Me.GroupPanel3 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.SB_SkalowanieProcentowe = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.NUD_Vproc = New System.Windows.Forms.NumericUpDown()
        Me.L1 = New DevComponents.DotNetBar.LabelX()
        Me.NUD_Hproc = New System.Windows.Forms.NumericUpDown()
        Me.L6 = New DevComponents.DotNetBar.LabelX()
        Me.NUD_Vmm = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Hmm = New System.Windows.Forms.NumericUpDown()
        Me.L4 = New DevComponents.DotNetBar.LabelX()
        Me.L3 = New DevComponents.DotNetBar.LabelX()
        Me.L5 = New DevComponents.DotNetBar.LabelX()
        Me.L2 = New DevComponents.DotNetBar.LabelX()
        Me.sb_H_prop = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.sb_V_prop = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.sb_SkalujMediaBox = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.gp_Strona = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.tlp_Strona = New System.Windows.Forms.TableLayoutPanel()
        Me.sb_NowyRozmiar = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.tlp_NowyRozmiar = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.nud_Wys = New System.Windows.Forms.NumericUpDown()
        Me.nud_Szer = New System.Windows.Forms.NumericUpDown()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.Button_Otworz = New DevComponents.DotNetBar.ButtonX()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.CP = New DevComponents.DotNetBar.Controls.CircularProgress()
        Me.ChB_Zamknij = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.GroupPanel2 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.TextBox_Zakres = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.SB_ZakresStron = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.TLP = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonX_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.SuperTooltip1 = New DevComponents.DotNetBar.SuperTooltip()
        Me.GroupPanel3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.NUD_Vproc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Hproc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Vmm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Hmm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gp_Strona.SuspendLayout()
        Me.tlp_Strona.SuspendLayout()
        Me.tlp_NowyRozmiar.SuspendLayout()
        CType(Me.nud_Wys, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Szer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPanel1.SuspendLayout()
        Me.GroupPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TLP.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
        '
        'ProgressBar_Postep
        '
        Me.ProgressBar_Postep.BackColor = System.Drawing.Color.Black
        '
        '
        '
        Me.ProgressBar_Postep.BackgroundStyle.BackColor = System.Drawing.Color.Black
        Me.ProgressBar_Postep.BackgroundStyle.BackColor2 = System.Drawing.Color.Black
        Me.ProgressBar_Postep.BackgroundStyle.BorderBottomWidth = 1
        Me.ProgressBar_Postep.BackgroundStyle.BorderColor = System.Drawing.Color.Gainsboro
        Me.ProgressBar_Postep.BackgroundStyle.BorderLeftWidth = 1
        Me.ProgressBar_Postep.BackgroundStyle.BorderRightWidth = 1
        Me.ProgressBar_Postep.BackgroundStyle.BorderTopWidth = 1
        Me.ProgressBar_Postep.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ProgressBar_Postep.BackgroundStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.ProgressBar_Postep.BackgroundStyle.TextColor = System.Drawing.Color.White
        Me.ProgressBar_Postep.ChunkGradientAngle = 90
        resources.ApplyResources(Me.ProgressBar_Postep, "ProgressBar_Postep")
        Me.ProgressBar_Postep.ForeColor = System.Drawing.Color.Black
        Me.ProgressBar_Postep.Name = "ProgressBar_Postep"
        Me.ProgressBar_Postep.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ProgressBar_Postep.TextVisible = True
        '
        'Button_Skaluj
        '
        Me.Button_Skaluj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_Skaluj.BackColor = System.Drawing.Color.Transparent
        Me.Button_Skaluj.Checked = True
        Me.Button_Skaluj.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.Button_Skaluj, "Button_Skaluj")
        Me.Button_Skaluj.Name = "Button_Skaluj"
        Me.Button_Skaluj.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'GroupPanel3
        '
        Me.GroupPanel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        '
        '
        '
        Me.GroupPanel3.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel3.Controls.Add(Me.TableLayoutPanel2)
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
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.SB_SkalowanieProcentowe, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel1, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.sb_SkalujMediaBox, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.gp_Strona, 0, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'SB_SkalowanieProcentowe
        '
        Me.SB_SkalowanieProcentowe.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.SB_SkalowanieProcentowe.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_SkalowanieProcentowe.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_SkalowanieProcentowe, "SB_SkalowanieProcentowe")
        Me.SB_SkalowanieProcentowe.Name = "SB_SkalowanieProcentowe"
        Me.SB_SkalowanieProcentowe.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_SkalowanieProcentowe.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.NUD_Vproc, 5, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.L1, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.NUD_Hproc, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.L6, 6, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.NUD_Vmm, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.NUD_Hmm, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.L4, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.L3, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.L5, 6, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.L2, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.sb_H_prop, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.sb_V_prop, 2, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'NUD_Vproc
        '
        Me.NUD_Vproc.DecimalPlaces = 1
        resources.ApplyResources(Me.NUD_Vproc, "NUD_Vproc")
        Me.NUD_Vproc.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Vproc.Maximum = New Decimal(New Integer() {500000, 0, 0, 0})
        Me.NUD_Vproc.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Vproc.Name = "NUD_Vproc"
        Me.NUD_Vproc.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'L1
        '
        resources.ApplyResources(Me.L1, "L1")
        '
        '
        '
        Me.L1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.L1.ForeColor = System.Drawing.Color.Black
        Me.L1.Name = "L1"
        Me.L1.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'NUD_Hproc
        '
        Me.NUD_Hproc.DecimalPlaces = 1
        resources.ApplyResources(Me.NUD_Hproc, "NUD_Hproc")
        Me.NUD_Hproc.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Hproc.Maximum = New Decimal(New Integer() {500000, 0, 0, 0})
        Me.NUD_Hproc.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Hproc.Name = "NUD_Hproc"
        Me.NUD_Hproc.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'L6
        '
        resources.ApplyResources(Me.L6, "L6")
        '
        '
        '
        Me.L6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.L6.ForeColor = System.Drawing.Color.Black
        Me.L6.Name = "L6"
        '
        'NUD_Vmm
        '
        Me.NUD_Vmm.DecimalPlaces = 1
        resources.ApplyResources(Me.NUD_Vmm, "NUD_Vmm")
        Me.NUD_Vmm.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Vmm.Maximum = New Decimal(New Integer() {500000, 0, 0, 0})
        Me.NUD_Vmm.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Vmm.Name = "NUD_Vmm"
        Me.NUD_Vmm.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_Hmm
        '
        Me.NUD_Hmm.DecimalPlaces = 1
        resources.ApplyResources(Me.NUD_Hmm, "NUD_Hmm")
        Me.NUD_Hmm.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Hmm.Maximum = New Decimal(New Integer() {500000, 0, 0, 0})
        Me.NUD_Hmm.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Hmm.Name = "NUD_Hmm"
        Me.NUD_Hmm.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'L4
        '
        resources.ApplyResources(Me.L4, "L4")
        '
        '
        '
        Me.L4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.L4.ForeColor = System.Drawing.Color.Black
        Me.L4.Name = "L4"
        '
        'L3
        '
        resources.ApplyResources(Me.L3, "L3")
        '
        '
        '
        Me.L3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.L3.ForeColor = System.Drawing.Color.Black
        Me.L3.Name = "L3"
        '
        'L5
        '
        resources.ApplyResources(Me.L5, "L5")
        '
        '
        '
        Me.L5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.L5.ForeColor = System.Drawing.Color.Black
        Me.L5.Name = "L5"
        '
        'L2
        '
        resources.ApplyResources(Me.L2, "L2")
        '
        '
        '
        Me.L2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.L2.ForeColor = System.Drawing.Color.Black
        Me.L2.Name = "L2"
        Me.L2.TextAlignment = System.Drawing.StringAlignment.Far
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
        Me.SuperTooltip1.SetSuperTooltip(Me.sb_H_prop, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("sb_H_prop.SuperTooltip"), resources.GetString("sb_H_prop.SuperTooltip1"), resources.GetString("sb_H_prop.SuperTooltip2"), CType(resources.GetObject("sb_H_prop.SuperTooltip3"), System.Drawing.Image), CType(resources.GetObject("sb_H_prop.SuperTooltip4"), System.Drawing.Image), CType(resources.GetObject("sb_H_prop.SuperTooltip5"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("sb_H_prop.SuperTooltip6"), Boolean), CType(resources.GetObject("sb_H_prop.SuperTooltip7"), Boolean), CType(resources.GetObject("sb_H_prop.SuperTooltip8"), System.Drawing.Size)))
        Me.sb_H_prop.SwitchWidth = 14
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
        Me.SuperTooltip1.SetSuperTooltip(Me.sb_V_prop, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("sb_V_prop.SuperTooltip"), resources.GetString("sb_V_prop.SuperTooltip1"), resources.GetString("sb_V_prop.SuperTooltip2"), CType(resources.GetObject("sb_V_prop.SuperTooltip3"), System.Drawing.Image), CType(resources.GetObject("sb_V_prop.SuperTooltip4"), System.Drawing.Image), CType(resources.GetObject("sb_V_prop.SuperTooltip5"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("sb_V_prop.SuperTooltip6"), Boolean), CType(resources.GetObject("sb_V_prop.SuperTooltip7"), Boolean), CType(resources.GetObject("sb_V_prop.SuperTooltip8"), System.Drawing.Size)))
        Me.sb_V_prop.SwitchWidth = 14
        '
        'sb_SkalujMediaBox
        '
        Me.sb_SkalujMediaBox.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.sb_SkalujMediaBox.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_SkalujMediaBox.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_SkalujMediaBox, "sb_SkalujMediaBox")
        Me.sb_SkalujMediaBox.Name = "sb_SkalujMediaBox"
        Me.sb_SkalujMediaBox.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_SkalujMediaBox.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'gp_Strona
        '
        Me.gp_Strona.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        '
        '
        '
        Me.gp_Strona.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.gp_Strona.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.gp_Strona.Controls.Add(Me.tlp_Strona)
        Me.gp_Strona.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.gp_Strona, "gp_Strona")
        Me.gp_Strona.DrawTitleBox = False
        Me.gp_Strona.Name = "gp_Strona"
        '
        '
        '
        Me.gp_Strona.Style.BackColorGradientAngle = 90
        Me.gp_Strona.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_Strona.Style.BorderBottomWidth = 1
        Me.gp_Strona.Style.BorderColor = System.Drawing.Color.Gray
        Me.gp_Strona.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_Strona.Style.BorderLeftWidth = 1
        Me.gp_Strona.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_Strona.Style.BorderRightWidth = 1
        Me.gp_Strona.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_Strona.Style.BorderTopWidth = 1
        Me.gp_Strona.Style.CornerDiameter = 4
        Me.gp_Strona.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.gp_Strona.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.gp_Strona.Style.TextColor = System.Drawing.Color.Gray
        Me.gp_Strona.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.gp_Strona.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.gp_Strona.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gp_Strona.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'tlp_Strona
        '
        resources.ApplyResources(Me.tlp_Strona, "tlp_Strona")
        Me.tlp_Strona.Controls.Add(Me.sb_NowyRozmiar, 0, 0)
        Me.tlp_Strona.Controls.Add(Me.tlp_NowyRozmiar, 0, 1)
        Me.tlp_Strona.Name = "tlp_Strona"
        '
        'sb_NowyRozmiar
        '
        Me.sb_NowyRozmiar.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.sb_NowyRozmiar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_NowyRozmiar.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_NowyRozmiar, "sb_NowyRozmiar")
        Me.sb_NowyRozmiar.Name = "sb_NowyRozmiar"
        Me.sb_NowyRozmiar.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_NowyRozmiar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'tlp_NowyRozmiar
        '
        resources.ApplyResources(Me.tlp_NowyRozmiar, "tlp_NowyRozmiar")
        Me.tlp_NowyRozmiar.Controls.Add(Me.LabelX2, 1, 0)
        Me.tlp_NowyRozmiar.Controls.Add(Me.nud_Wys, 5, 0)
        Me.tlp_NowyRozmiar.Controls.Add(Me.nud_Szer, 2, 0)
        Me.tlp_NowyRozmiar.Controls.Add(Me.LabelX7, 4, 0)
        Me.tlp_NowyRozmiar.Name = "tlp_NowyRozmiar"
        '
        'LabelX2
        '
        resources.ApplyResources(Me.LabelX2, "LabelX2")
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.ForeColor = System.Drawing.Color.Black
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'nud_Wys
        '
        Me.nud_Wys.DecimalPlaces = 1
        resources.ApplyResources(Me.nud_Wys, "nud_Wys")
        Me.nud_Wys.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nud_Wys.Maximum = New Decimal(New Integer() {500000, 0, 0, 0})
        Me.nud_Wys.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_Wys.Name = "nud_Wys"
        Me.nud_Wys.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'nud_Szer
        '
        Me.nud_Szer.DecimalPlaces = 1
        Me.nud_Szer.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.nud_Szer, "nud_Szer")
        Me.nud_Szer.Maximum = New Decimal(New Integer() {500000, 0, 0, 0})
        Me.nud_Szer.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_Szer.Name = "nud_Szer"
        Me.nud_Szer.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'LabelX7
        '
        resources.ApplyResources(Me.LabelX7, "LabelX7")
        '
        '
        '
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX7.ForeColor = System.Drawing.Color.Black
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'Button_Otworz
        '
        Me.Button_Otworz.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_Otworz.BackColor = System.Drawing.Color.Transparent
        Me.Button_Otworz.Checked = True
        Me.Button_Otworz.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.Button_Otworz, "Button_Otworz")
        Me.Button_Otworz.Name = "Button_Otworz"
        Me.Button_Otworz.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'GroupPanel1
        '
        Me.GroupPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        '
        '
        '
        Me.GroupPanel1.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel1.Controls.Add(Me.Button_Otworz)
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
        'CP
        '
        Me.CP.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CP.BackgroundStyle.BackColor = System.Drawing.Color.Transparent
        Me.CP.BackgroundStyle.BackColor2 = System.Drawing.Color.Transparent
        Me.CP.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CP.Cursor = System.Windows.Forms.Cursors.WaitCursor
        resources.ApplyResources(Me.CP, "CP")
        Me.CP.Name = "CP"
        Me.CP.PieBorderDark = System.Drawing.Color.Transparent
        Me.CP.PieBorderLight = System.Drawing.Color.Transparent
        Me.CP.ProgressColor = System.Drawing.Color.Gray
        Me.CP.ProgressTextFormat = "O"
        Me.CP.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeXP
        '
        'ChB_Zamknij
        '
        Me.ChB_Zamknij.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ChB_Zamknij.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ChB_Zamknij.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ChB_Zamknij, "ChB_Zamknij")
        Me.ChB_Zamknij.Name = "ChB_Zamknij"
        Me.ChB_Zamknij.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.ChB_Zamknij.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'GroupPanel2
        '
        Me.GroupPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        '
        '
        '
        Me.GroupPanel2.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel2.Controls.Add(Me.TableLayoutPanel3)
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
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.LabelX1, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBox_Zakres, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.SB_ZakresStron, 0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'LabelX1
        '
        resources.ApplyResources(Me.LabelX1, "LabelX1")
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX1.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX1.WordWrap = True
        '
        'TextBox_Zakres
        '
        Me.TextBox_Zakres.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.TextBox_Zakres.Border.Class = "TextBoxBorder"
        Me.TextBox_Zakres.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBox_Zakres.DisabledBackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TextBox_Zakres, "TextBox_Zakres")
        Me.TextBox_Zakres.ForeColor = System.Drawing.Color.Black
        Me.TextBox_Zakres.Name = "TextBox_Zakres"
        '
        'SB_ZakresStron
        '
        Me.SB_ZakresStron.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.SB_ZakresStron.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_ZakresStron.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_ZakresStron, "SB_ZakresStron")
        Me.SB_ZakresStron.Name = "SB_ZakresStron"
        Me.SB_ZakresStron.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_ZakresStron.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'TLP
        '
        Me.TLP.BackColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.TLP, "TLP")
        Me.TLP.Controls.Add(Me.CP, 1, 1)
        Me.TLP.Name = "TLP"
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
        'SuperTooltip1
        '
        Me.SuperTooltip1.DefaultFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        resources.ApplyResources(Me.SuperTooltip1, "SuperTooltip1")
        Me.SuperTooltip1.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        '
        'Dodatkowe_Skalowacz_OK
        '
        Me.AcceptButton = Me.Button_Skaluj
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CancelButton = Me.ButtonX_Anuluj
        Me.CaptionFont = New System.Drawing.Font("Segoe UI", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.ButtonX_Anuluj)
        Me.Controls.Add(Me.TLP)
        Me.Controls.Add(Me.ProgressBar_Postep)
        Me.Controls.Add(Me.GroupPanel2)
        Me.Controls.Add(Me.ChB_Zamknij)
        Me.Controls.Add(Me.GroupPanel1)
        Me.Controls.Add(Me.GroupPanel3)
        Me.Controls.Add(Me.Button_Skaluj)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dodatkowe_Skalowacz_OK"
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.GroupPanel3.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.NUD_Vproc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Hproc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Vmm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Hmm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gp_Strona.ResumeLayout(False)
        Me.tlp_Strona.ResumeLayout(False)
        Me.tlp_NowyRozmiar.ResumeLayout(False)
        Me.tlp_NowyRozmiar.PerformLayout()
        CType(Me.nud_Wys, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Szer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPanel1.ResumeLayout(False)
        Me.GroupPanel2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TLP.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Button_Skaluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_Otworz As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GroupPanel3 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents ProgressBar_Postep As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents L6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents L5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents L4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents L3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents L2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents L1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents CP As DevComponents.DotNetBar.Controls.CircularProgress
    Friend WithEvents ChB_Zamknij As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents GroupPanel2 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TextBox_Zakres As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents SB_ZakresStron As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TLP As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SB_SkalowanieProcentowe As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ButtonX_Anuluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents NUD_Vproc As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Hproc As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Vmm As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Hmm As System.Windows.Forms.NumericUpDown
    Friend WithEvents sb_H_prop As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb_V_prop As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents SuperTooltip1 As DevComponents.DotNetBar.SuperTooltip
    Friend WithEvents gp_Strona As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents tlp_Strona As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents sb_NowyRozmiar As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents tlp_NowyRozmiar As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_Wys As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_Szer As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents sb_SkalujMediaBox As DevComponents.DotNetBar.Controls.SwitchButton
End Class
End Namespace
