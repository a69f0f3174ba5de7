Namespace Impozycjoner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dodatkowe_Rozcinacz_OK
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dodatkowe_Rozcinacz_OK))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.ProgressBar_Postep = New DevComponents.DotNetBar.Controls.ProgressBarX
        Me.Button_Rozetnij = New DevComponents.DotNetBar.ButtonX
        Me.L1 = New DevComponents.DotNetBar.LabelX
        Me.TextBox_Zakres = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.GroupPanel3 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.sb_DodajZakladki = New DevComponents.DotNetBar.Controls.SwitchButton
        Me.GroupPanel5 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.tlp_zakladka = New System.Windows.Forms.TableLayoutPanel
        Me.SB_Opis = New DevComponents.DotNetBar.Controls.SwitchButton
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX
        Me.Button_KolorZnacznikaZakladki = New DevComponents.DotNetBar.ButtonX
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX
        Me.II_DlugoscZnacznikaZakladki = New DevComponents.Editors.IntegerInput
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX
        Me.II_Zakladka = New DevComponents.Editors.IntegerInput
        Me.DI_GZZ = New DevComponents.Editors.DoubleInput
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX
        Me.GroupPanel4 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel
        Me.SB_ZzGornej = New DevComponents.DotNetBar.Controls.SwitchButton
        Me.SB_ZzLewej = New DevComponents.DotNetBar.Controls.SwitchButton
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.L3 = New DevComponents.DotNetBar.LabelX
        Me.czesci_w_kolumnach = New DevComponents.Editors.IntegerInput
        Me.L4 = New DevComponents.DotNetBar.LabelX
        Me.czesci_w_wierszach = New DevComponents.Editors.IntegerInput
        Me.L2 = New DevComponents.DotNetBar.LabelX
        Me.Button_Otworz = New DevComponents.DotNetBar.ButtonX
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.GroupPanel2 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.SB_ZakresStron = New DevComponents.DotNetBar.Controls.SwitchButton
        Me.ChB_Zamknij = New DevComponents.DotNetBar.Controls.SwitchButton
        Me.TLP = New System.Windows.Forms.TableLayoutPanel
        Me.CP = New DevComponents.DotNetBar.Controls.CircularProgress
        Me.ButtonX_Anuluj = New DevComponents.DotNetBar.ButtonX
        Me.SuperTooltip1 = New DevComponents.DotNetBar.SuperTooltip
        Me.GroupPanel3.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupPanel5.SuspendLayout()
        Me.tlp_zakladka.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        CType(Me.II_DlugoscZnacznikaZakladki, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.II_Zakladka, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DI_GZZ, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPanel4.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.czesci_w_kolumnach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.czesci_w_wierszach, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.ProgressBar_Postep.BackColor = System.Drawing.Color.Transparent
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
        Me.ProgressBar_Postep.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.ProgressBar_Postep.TextVisible = True
        '
        'Button_Rozetnij
        '
        Me.Button_Rozetnij.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_Rozetnij.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.Button_Rozetnij.Checked = True
        Me.Button_Rozetnij.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.Button_Rozetnij, "Button_Rozetnij")
        Me.Button_Rozetnij.Name = "Button_Rozetnij"
        Me.Button_Rozetnij.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'L1
        '
        resources.ApplyResources(Me.L1, "L1")
        '
        '
        '
        Me.L1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.L1.Name = "L1"
        Me.L1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.L1.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.L1.WordWrap = True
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
        'GroupPanel3
        '
        Me.GroupPanel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        '
        '
        '
        Me.GroupPanel3.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.GroupPanel3.Controls.Add(Me.TableLayoutPanel1)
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
        Me.GroupPanel3.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.sb_DodajZakladki, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupPanel5, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.L2, 0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'sb_DodajZakladki
        '
        Me.sb_DodajZakladki.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.sb_DodajZakladki.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_DodajZakladki.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_DodajZakladki, "sb_DodajZakladki")
        Me.sb_DodajZakladki.Name = "sb_DodajZakladki"
        Me.sb_DodajZakladki.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_DodajZakladki.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'GroupPanel5
        '
        Me.GroupPanel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        '
        '
        '
        Me.GroupPanel5.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel5.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.GroupPanel5.Controls.Add(Me.tlp_zakladka)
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
        'tlp_zakladka
        '
        resources.ApplyResources(Me.tlp_zakladka, "tlp_zakladka")
        Me.tlp_zakladka.Controls.Add(Me.SB_Opis, 0, 2)
        Me.tlp_zakladka.Controls.Add(Me.TableLayoutPanel6, 0, 0)
        Me.tlp_zakladka.Controls.Add(Me.GroupPanel4, 0, 3)
        Me.tlp_zakladka.Name = "tlp_zakladka"
        '
        'SB_Opis
        '
        Me.SB_Opis.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.SB_Opis.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_Opis.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_Opis, "SB_Opis")
        Me.SB_Opis.Name = "SB_Opis"
        Me.SB_Opis.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_Opis.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.SuperTooltip1.SetSuperTooltip(Me.SB_Opis, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("SB_Opis.SuperTooltip"), resources.GetString("SB_Opis.SuperTooltip1"), resources.GetString("SB_Opis.SuperTooltip2"), CType(resources.GetObject("SB_Opis.SuperTooltip3"), System.Drawing.Image), CType(resources.GetObject("SB_Opis.SuperTooltip4"), System.Drawing.Image), CType(resources.GetObject("SB_Opis.SuperTooltip5"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("SB_Opis.SuperTooltip6"), Boolean), CType(resources.GetObject("SB_Opis.SuperTooltip7"), Boolean), CType(resources.GetObject("SB_Opis.SuperTooltip8"), System.Drawing.Size)))
        Me.SB_Opis.SwitchWidth = 14
        Me.SB_Opis.Value = True
        Me.SB_Opis.ValueObject = "Y"
        '
        'TableLayoutPanel6
        '
        resources.ApplyResources(Me.TableLayoutPanel6, "TableLayoutPanel6")
        Me.TableLayoutPanel6.Controls.Add(Me.LabelX4, 1, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.Button_KolorZnacznikaZakladki, 2, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.LabelX2, 1, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.II_DlugoscZnacznikaZakladki, 2, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.LabelX3, 1, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.II_Zakladka, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.DI_GZZ, 2, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.LabelX1, 1, 0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'LabelX4
        '
        resources.ApplyResources(Me.LabelX4, "LabelX4")
        '
        '
        '
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.ForeColor = System.Drawing.Color.Gray
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.LabelX4.TextAlignment = System.Drawing.StringAlignment.Far
        Me.LabelX4.TextLineAlignment = System.Drawing.StringAlignment.Near
        '
        'Button_KolorZnacznikaZakladki
        '
        Me.Button_KolorZnacznikaZakladki.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_KolorZnacznikaZakladki.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.Button_KolorZnacznikaZakladki.Checked = True
        Me.Button_KolorZnacznikaZakladki.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.Button_KolorZnacznikaZakladki, "Button_KolorZnacznikaZakladki")
        Me.Button_KolorZnacznikaZakladki.Name = "Button_KolorZnacznikaZakladki"
        Me.Button_KolorZnacznikaZakladki.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.Button_KolorZnacznikaZakladki.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'LabelX2
        '
        resources.ApplyResources(Me.LabelX2, "LabelX2")
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.ForeColor = System.Drawing.Color.Gray
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Far
        Me.LabelX2.TextLineAlignment = System.Drawing.StringAlignment.Near
        '
        'II_DlugoscZnacznikaZakladki
        '
        '
        '
        '
        Me.II_DlugoscZnacznikaZakladki.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.II_DlugoscZnacznikaZakladki.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.II_DlugoscZnacznikaZakladki.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        resources.ApplyResources(Me.II_DlugoscZnacznikaZakladki, "II_DlugoscZnacznikaZakladki")
        Me.II_DlugoscZnacznikaZakladki.MinValue = 0
        Me.II_DlugoscZnacznikaZakladki.Name = "II_DlugoscZnacznikaZakladki"
        Me.II_DlugoscZnacznikaZakladki.ShowUpDown = True
        Me.II_DlugoscZnacznikaZakladki.Value = 20
        '
        'LabelX3
        '
        resources.ApplyResources(Me.LabelX3, "LabelX3")
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.ForeColor = System.Drawing.Color.Gray
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.LabelX3.TextAlignment = System.Drawing.StringAlignment.Far
        Me.LabelX3.TextLineAlignment = System.Drawing.StringAlignment.Near
        '
        'II_Zakladka
        '
        Me.II_Zakladka.AllowEmptyState = False
        '
        '
        '
        Me.II_Zakladka.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.II_Zakladka.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.II_Zakladka.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        resources.ApplyResources(Me.II_Zakladka, "II_Zakladka")
        Me.II_Zakladka.MinValue = 0
        Me.II_Zakladka.Name = "II_Zakladka"
        Me.II_Zakladka.ShowUpDown = True
        Me.II_Zakladka.Value = 10
        '
        'DI_GZZ
        '
        Me.DI_GZZ.AllowEmptyState = False
        '
        '
        '
        Me.DI_GZZ.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.DI_GZZ.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DI_GZZ.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.DI_GZZ.DisplayFormat = "0.0"
        resources.ApplyResources(Me.DI_GZZ, "DI_GZZ")
        Me.DI_GZZ.Increment = 0.1
        Me.DI_GZZ.MaxValue = 10
        Me.DI_GZZ.MinValue = 0.1
        Me.DI_GZZ.Name = "DI_GZZ"
        Me.DI_GZZ.ShowUpDown = True
        Me.DI_GZZ.Value = 1.0R
        '
        'LabelX1
        '
        resources.ApplyResources(Me.LabelX1, "LabelX1")
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.ForeColor = System.Drawing.Color.Gray
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Far
        Me.LabelX1.TextLineAlignment = System.Drawing.StringAlignment.Near
        '
        'GroupPanel4
        '
        Me.GroupPanel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        '
        '
        '
        Me.GroupPanel4.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel4.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.GroupPanel4.Controls.Add(Me.TableLayoutPanel4)
        Me.GroupPanel4.DisabledBackColor = System.Drawing.Color.Empty
        Me.GroupPanel4.DrawTitleBox = False
        resources.ApplyResources(Me.GroupPanel4, "GroupPanel4")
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
        Me.GroupPanel4.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.SB_ZzGornej, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.SB_ZzLewej, 0, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'SB_ZzGornej
        '
        Me.SB_ZzGornej.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.SB_ZzGornej.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_ZzGornej.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_ZzGornej, "SB_ZzGornej")
        Me.SB_ZzGornej.Name = "SB_ZzGornej"
        Me.SB_ZzGornej.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_ZzGornej.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'SB_ZzLewej
        '
        Me.SB_ZzLewej.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.SB_ZzLewej.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_ZzLewej.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_ZzLewej, "SB_ZzLewej")
        Me.SB_ZzLewej.Name = "SB_ZzLewej"
        Me.SB_ZzLewej.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_ZzLewej.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.L3, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.czesci_w_kolumnach, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.L4, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.czesci_w_wierszach, 4, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'L3
        '
        '
        '
        '
        Me.L3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.L3, "L3")
        Me.L3.ForeColor = System.Drawing.Color.Gray
        Me.L3.Name = "L3"
        Me.L3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.L3.TextAlignment = System.Drawing.StringAlignment.Far
        Me.L3.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.L3.WordWrap = True
        '
        'czesci_w_kolumnach
        '
        '
        '
        '
        Me.czesci_w_kolumnach.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.czesci_w_kolumnach.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.czesci_w_kolumnach.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        resources.ApplyResources(Me.czesci_w_kolumnach, "czesci_w_kolumnach")
        Me.czesci_w_kolumnach.MinValue = 1
        Me.czesci_w_kolumnach.Name = "czesci_w_kolumnach"
        Me.czesci_w_kolumnach.ShowUpDown = True
        Me.czesci_w_kolumnach.Value = 1
        '
        'L4
        '
        '
        '
        '
        Me.L4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.L4, "L4")
        Me.L4.ForeColor = System.Drawing.Color.Gray
        Me.L4.Name = "L4"
        Me.L4.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.L4.TextAlignment = System.Drawing.StringAlignment.Far
        Me.L4.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.L4.WordWrap = True
        '
        'czesci_w_wierszach
        '
        '
        '
        '
        Me.czesci_w_wierszach.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.czesci_w_wierszach.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.czesci_w_wierszach.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        resources.ApplyResources(Me.czesci_w_wierszach, "czesci_w_wierszach")
        Me.czesci_w_wierszach.MinValue = 1
        Me.czesci_w_wierszach.Name = "czesci_w_wierszach"
        Me.czesci_w_wierszach.ShowUpDown = True
        Me.czesci_w_wierszach.Value = 1
        '
        'L2
        '
        '
        '
        '
        Me.L2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.L2, "L2")
        Me.L2.ForeColor = System.Drawing.Color.Gray
        Me.L2.Name = "L2"
        Me.L2.SingleLineColor = System.Drawing.Color.Transparent
        Me.L2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.L2.TextAlignment = System.Drawing.StringAlignment.Center
        Me.L2.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.L2.WordWrap = True
        '
        'Button_Otworz
        '
        Me.Button_Otworz.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_Otworz.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.Button_Otworz.Checked = True
        Me.Button_Otworz.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.Button_Otworz, "Button_Otworz")
        Me.Button_Otworz.Name = "Button_Otworz"
        Me.Button_Otworz.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'GroupPanel1
        '
        Me.GroupPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        '
        '
        '
        Me.GroupPanel1.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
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
        'GroupPanel2
        '
        Me.GroupPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        '
        '
        '
        Me.GroupPanel2.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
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
        Me.TableLayoutPanel3.Controls.Add(Me.L1, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBox_Zakres, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.SB_ZakresStron, 0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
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
        Me.SB_ZakresStron.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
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
        Me.ChB_Zamknij.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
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
        Me.CP.ProgressTextFormat = resources.GetString("CP.ProgressTextFormat")
        Me.CP.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeXP
        '
        'ButtonX_Anuluj
        '
        Me.ButtonX_Anuluj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Anuluj.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ButtonX_Anuluj.Checked = True
        Me.ButtonX_Anuluj.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.ButtonX_Anuluj, "ButtonX_Anuluj")
        Me.ButtonX_Anuluj.Name = "ButtonX_Anuluj"
        Me.ButtonX_Anuluj.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'SuperTooltip1
        '
        Me.SuperTooltip1.DefaultFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        resources.ApplyResources(Me.SuperTooltip1, "SuperTooltip1")
        Me.SuperTooltip1.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        '
        'Dodatkowe_Rozcinacz_OK
        '
        Me.AcceptButton = Me.Button_Rozetnij
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.ButtonX_Anuluj
        Me.CaptionFont = New System.Drawing.Font("Tahoma", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.ButtonX_Anuluj)
        Me.Controls.Add(Me.TLP)
        Me.Controls.Add(Me.GroupPanel2)
        Me.Controls.Add(Me.GroupPanel1)
        Me.Controls.Add(Me.ProgressBar_Postep)
        Me.Controls.Add(Me.GroupPanel3)
        Me.Controls.Add(Me.Button_Rozetnij)
        Me.Controls.Add(Me.ChB_Zamknij)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dodatkowe_Rozcinacz_OK"
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.GroupPanel3.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupPanel5.ResumeLayout(False)
        Me.tlp_zakladka.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        CType(Me.II_DlugoscZnacznikaZakladki, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.II_Zakladka, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DI_GZZ, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.czesci_w_kolumnach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.czesci_w_wierszach, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPanel1.ResumeLayout(False)
        Me.GroupPanel2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TLP.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Button_Rozetnij As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_Otworz As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GroupPanel3 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents ProgressBar_Postep As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TextBox_Zakres As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents L1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents GroupPanel2 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents L2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents L4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents L3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ChB_Zamknij As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents czesci_w_wierszach As DevComponents.Editors.IntegerInput
    Friend WithEvents czesci_w_kolumnach As DevComponents.Editors.IntegerInput
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SB_ZakresStron As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TLP As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CP As DevComponents.DotNetBar.Controls.CircularProgress
    Friend WithEvents ButtonX_Anuluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents II_Zakladka As DevComponents.Editors.IntegerInput
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents SB_ZzGornej As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents GroupPanel4 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SB_ZzLewej As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents SB_Opis As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents SuperTooltip1 As DevComponents.DotNetBar.SuperTooltip
    Friend WithEvents GroupPanel5 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlp_zakladka As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents II_DlugoscZnacznikaZakladki As DevComponents.Editors.IntegerInput
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents DI_GZZ As DevComponents.Editors.DoubleInput
    Friend WithEvents Button_KolorZnacznikaZakladki As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents sb_DodajZakladki As DevComponents.DotNetBar.Controls.SwitchButton

End Class
End Namespace
