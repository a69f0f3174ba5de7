Namespace Impozycjoner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dodatkowe_Scalacz_OK
    Inherits DevComponents.DotNetBar.Office2007Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wymagane przez Projektanta formularzy systemu Windows
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dodatkowe_Scalacz_OK))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ProgressBar_Postep = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.Button_Polacz = New DevComponents.DotNetBar.ButtonX()
        Me.Button_Otworz1 = New DevComponents.DotNetBar.ButtonX()
        Me.ChB_Zamknij = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.GP_1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.L1 = New DevComponents.DotNetBar.LabelX()
        Me.TextBox_Zakres1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.SB_ZakresStron1 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button_K1 = New DevComponents.DotNetBar.ButtonX()
        Me.TLP = New System.Windows.Forms.TableLayoutPanel()
        Me.CP = New DevComponents.DotNetBar.Controls.CircularProgress()
        Me.GP_2 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.L2 = New DevComponents.DotNetBar.LabelX()
        Me.TextBox_Zakres2 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button_Otworz2 = New DevComponents.DotNetBar.ButtonX()
        Me.Button_K2 = New DevComponents.DotNetBar.ButtonX()
        Me.SB_ZakresStron2 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.GP_3 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.L3 = New DevComponents.DotNetBar.LabelX()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button_Otworz3 = New DevComponents.DotNetBar.ButtonX()
        Me.Button_K3 = New DevComponents.DotNetBar.ButtonX()
        Me.TextBox_Zakres3 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.SB_ZakresStron3 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.GP_4 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button_Otworz4 = New DevComponents.DotNetBar.ButtonX()
        Me.Button_K4 = New DevComponents.DotNetBar.ButtonX()
        Me.L4 = New DevComponents.DotNetBar.LabelX()
        Me.TextBox_Zakres4 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.SB_ZakresStron4 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ButtonX_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.SuperTooltip1 = New DevComponents.DotNetBar.SuperTooltip()
        Me.GP_1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TLP.SuspendLayout()
        Me.GP_2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.GP_3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.GP_4.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
        '
        'ProgressBar_Postep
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
        Me.ProgressBar_Postep.ChunkColor = System.Drawing.Color.FromArgb(255, 128, 0)
        Me.ProgressBar_Postep.ChunkColor2 = System.Drawing.Color.FromArgb(192, 64, 0)
        Me.ProgressBar_Postep.ChunkGradientAngle = 90
        resources.ApplyResources(Me.ProgressBar_Postep, "ProgressBar_Postep")
        Me.ProgressBar_Postep.Name = "ProgressBar_Postep"
        Me.ProgressBar_Postep.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ProgressBar_Postep.TextVisible = True
        '
        'Button_Polacz
        '
        Me.Button_Polacz.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_Polacz.BackColor = System.Drawing.Color.Transparent
        Me.Button_Polacz.Checked = True
        Me.Button_Polacz.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        resources.ApplyResources(Me.Button_Polacz, "Button_Polacz")
        Me.Button_Polacz.Name = "Button_Polacz"
        Me.Button_Polacz.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'Button_Otworz1
        '
        Me.Button_Otworz1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_Otworz1.BackColor = System.Drawing.Color.Transparent
        Me.Button_Otworz1.Checked = True
        Me.Button_Otworz1.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        resources.ApplyResources(Me.Button_Otworz1, "Button_Otworz1")
        Me.Button_Otworz1.Name = "Button_Otworz1"
        Me.Button_Otworz1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button_Otworz1.SymbolSize = 15.0!
        '
        'ChB_Zamknij
        '
        Me.ChB_Zamknij.BackColor = System.Drawing.Color.Transparent
        Me.ChB_Zamknij.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ChB_Zamknij.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ChB_Zamknij, "ChB_Zamknij")
        Me.ChB_Zamknij.Name = "ChB_Zamknij"
        Me.ChB_Zamknij.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.ChB_Zamknij.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'GP_1
        '
        Me.GP_1.BackColor = System.Drawing.Color.FromArgb(45, 45, 48)
        Me.GP_1.CanvasColor = System.Drawing.Color.FromArgb(45, 45, 48)
        Me.GP_1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GP_1.Controls.Add(Me.TableLayoutPanel3)
        Me.GP_1.DisabledBackColor = System.Drawing.Color.Empty
        Me.GP_1.DrawTitleBox = False
        resources.ApplyResources(Me.GP_1, "GP_1")
        Me.GP_1.Name = "GP_1"
        Me.GP_1.Style.BackColorGradientAngle = 90
        Me.GP_1.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_1.Style.BorderBottomWidth = 1
        Me.GP_1.Style.BorderColor = System.Drawing.Color.Gray
        Me.GP_1.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_1.Style.BorderLeftWidth = 1
        Me.GP_1.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_1.Style.BorderRightWidth = 1
        Me.GP_1.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_1.Style.BorderTopWidth = 1
        Me.GP_1.Style.CornerDiameter = 4
        Me.GP_1.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GP_1.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GP_1.Style.TextColor = System.Drawing.Color.Gray
        Me.GP_1.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GP_1.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GP_1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.L1, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBox_Zakres1, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.SB_ZakresStron1, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel5, 0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'L1
        '
        resources.ApplyResources(Me.L1, "L1")
        Me.L1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.L1.Name = "L1"
        Me.L1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.L1.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.L1.WordWrap = True
        '
        'TextBox_Zakres1
        '
        Me.TextBox_Zakres1.BackColor = System.Drawing.Color.Black
        Me.TextBox_Zakres1.Border.Class = "TextBoxBorder"
        Me.TextBox_Zakres1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBox_Zakres1.DisabledBackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.TextBox_Zakres1, "TextBox_Zakres1")
        Me.TextBox_Zakres1.ForeColor = System.Drawing.Color.White
        Me.TextBox_Zakres1.Name = "TextBox_Zakres1"
        '
        'SB_ZakresStron1
        '
        Me.SB_ZakresStron1.BackColor = System.Drawing.Color.Transparent
        Me.SB_ZakresStron1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_ZakresStron1.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_ZakresStron1, "SB_ZakresStron1")
        Me.SB_ZakresStron1.Name = "SB_ZakresStron1"
        Me.SB_ZakresStron1.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_ZakresStron1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'TableLayoutPanel5
        '
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.Button_Otworz1, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Button_K1, 1, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'Button_K1
        '
        Me.Button_K1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_K1.BackColor = System.Drawing.Color.Transparent
        Me.Button_K1.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        Me.Button_K1.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Button_K1, "Button_K1")
        Me.Button_K1.HotTrackingStyle = CType(2, DevComponents.DotNetBar.eHotTrackingStyle)
        Me.Button_K1.Name = "Button_K1"
        Me.Button_K1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button_K1.Symbol = ""
        Me.Button_K1.SymbolSize = 12.0!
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
        Me.CP.ProgressTextFormat = ""
        Me.CP.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeXP
        '
        'GP_2
        '
        Me.GP_2.BackColor = System.Drawing.Color.FromArgb(45, 45, 48)
        Me.GP_2.CanvasColor = System.Drawing.Color.FromArgb(45, 45, 48)
        Me.GP_2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GP_2.Controls.Add(Me.TableLayoutPanel1)
        Me.GP_2.DisabledBackColor = System.Drawing.Color.Empty
        Me.GP_2.DrawTitleBox = False
        resources.ApplyResources(Me.GP_2, "GP_2")
        Me.GP_2.Name = "GP_2"
        Me.GP_2.Style.BackColorGradientAngle = 90
        Me.GP_2.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_2.Style.BorderBottomWidth = 1
        Me.GP_2.Style.BorderColor = System.Drawing.Color.Gray
        Me.GP_2.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_2.Style.BorderLeftWidth = 1
        Me.GP_2.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_2.Style.BorderRightWidth = 1
        Me.GP_2.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_2.Style.BorderTopWidth = 1
        Me.GP_2.Style.CornerDiameter = 4
        Me.GP_2.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GP_2.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GP_2.Style.TextColor = System.Drawing.Color.Gray
        Me.GP_2.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GP_2.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GP_2.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.L2, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_Zakres2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel6, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.SB_ZakresStron2, 0, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'L2
        '
        resources.ApplyResources(Me.L2, "L2")
        Me.L2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.L2.Name = "L2"
        Me.L2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.L2.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.L2.WordWrap = True
        '
        'TextBox_Zakres2
        '
        Me.TextBox_Zakres2.BackColor = System.Drawing.Color.Black
        Me.TextBox_Zakres2.Border.Class = "TextBoxBorder"
        Me.TextBox_Zakres2.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBox_Zakres2.DisabledBackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.TextBox_Zakres2, "TextBox_Zakres2")
        Me.TextBox_Zakres2.ForeColor = System.Drawing.Color.White
        Me.TextBox_Zakres2.Name = "TextBox_Zakres2"
        '
        'TableLayoutPanel6
        '
        resources.ApplyResources(Me.TableLayoutPanel6, "TableLayoutPanel6")
        Me.TableLayoutPanel6.Controls.Add(Me.Button_Otworz2, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Button_K2, 1, 0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'Button_Otworz2
        '
        Me.Button_Otworz2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_Otworz2.BackColor = System.Drawing.Color.Transparent
        Me.Button_Otworz2.Checked = True
        Me.Button_Otworz2.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        resources.ApplyResources(Me.Button_Otworz2, "Button_Otworz2")
        Me.Button_Otworz2.Name = "Button_Otworz2"
        Me.Button_Otworz2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button_Otworz2.SymbolSize = 15.0!
        '
        'Button_K2
        '
        Me.Button_K2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_K2.BackColor = System.Drawing.Color.Transparent
        Me.Button_K2.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        Me.Button_K2.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Button_K2, "Button_K2")
        Me.Button_K2.HotTrackingStyle = CType(2, DevComponents.DotNetBar.eHotTrackingStyle)
        Me.Button_K2.Name = "Button_K2"
        Me.Button_K2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button_K2.Symbol = ""
        Me.Button_K2.SymbolSize = 12.0!
        '
        'SB_ZakresStron2
        '
        Me.SB_ZakresStron2.BackColor = System.Drawing.Color.Transparent
        Me.SB_ZakresStron2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_ZakresStron2.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_ZakresStron2, "SB_ZakresStron2")
        Me.SB_ZakresStron2.Name = "SB_ZakresStron2"
        Me.SB_ZakresStron2.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_ZakresStron2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'GP_3
        '
        Me.GP_3.BackColor = System.Drawing.Color.FromArgb(45, 45, 48)
        Me.GP_3.CanvasColor = System.Drawing.Color.FromArgb(45, 45, 48)
        Me.GP_3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GP_3.Controls.Add(Me.TableLayoutPanel2)
        Me.GP_3.DisabledBackColor = System.Drawing.Color.Empty
        Me.GP_3.DrawTitleBox = False
        resources.ApplyResources(Me.GP_3, "GP_3")
        Me.GP_3.Name = "GP_3"
        Me.GP_3.Style.BackColorGradientAngle = 90
        Me.GP_3.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_3.Style.BorderBottomWidth = 1
        Me.GP_3.Style.BorderColor = System.Drawing.Color.Gray
        Me.GP_3.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_3.Style.BorderLeftWidth = 1
        Me.GP_3.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_3.Style.BorderRightWidth = 1
        Me.GP_3.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_3.Style.BorderTopWidth = 1
        Me.GP_3.Style.CornerDiameter = 4
        Me.GP_3.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GP_3.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GP_3.Style.TextColor = System.Drawing.Color.Gray
        Me.GP_3.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GP_3.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GP_3.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.L3, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel7, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBox_Zakres3, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.SB_ZakresStron3, 0, 1)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'L3
        '
        resources.ApplyResources(Me.L3, "L3")
        Me.L3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.L3.Name = "L3"
        Me.L3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.L3.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.L3.WordWrap = True
        '
        'TableLayoutPanel7
        '
        resources.ApplyResources(Me.TableLayoutPanel7, "TableLayoutPanel7")
        Me.TableLayoutPanel7.Controls.Add(Me.Button_Otworz3, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Button_K3, 1, 0)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        '
        'Button_Otworz3
        '
        Me.Button_Otworz3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_Otworz3.BackColor = System.Drawing.Color.Transparent
        Me.Button_Otworz3.Checked = True
        Me.Button_Otworz3.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        resources.ApplyResources(Me.Button_Otworz3, "Button_Otworz3")
        Me.Button_Otworz3.Name = "Button_Otworz3"
        Me.Button_Otworz3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button_Otworz3.SymbolSize = 15.0!
        '
        'Button_K3
        '
        Me.Button_K3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_K3.BackColor = System.Drawing.Color.Transparent
        Me.Button_K3.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        Me.Button_K3.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Button_K3, "Button_K3")
        Me.Button_K3.HotTrackingStyle = CType(2, DevComponents.DotNetBar.eHotTrackingStyle)
        Me.Button_K3.Name = "Button_K3"
        Me.Button_K3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button_K3.Symbol = ""
        Me.Button_K3.SymbolSize = 12.0!
        '
        'TextBox_Zakres3
        '
        Me.TextBox_Zakres3.BackColor = System.Drawing.Color.Black
        Me.TextBox_Zakres3.Border.Class = "TextBoxBorder"
        Me.TextBox_Zakres3.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBox_Zakres3.DisabledBackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.TextBox_Zakres3, "TextBox_Zakres3")
        Me.TextBox_Zakres3.ForeColor = System.Drawing.Color.White
        Me.TextBox_Zakres3.Name = "TextBox_Zakres3"
        '
        'SB_ZakresStron3
        '
        Me.SB_ZakresStron3.BackColor = System.Drawing.Color.Transparent
        Me.SB_ZakresStron3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_ZakresStron3.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_ZakresStron3, "SB_ZakresStron3")
        Me.SB_ZakresStron3.Name = "SB_ZakresStron3"
        Me.SB_ZakresStron3.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_ZakresStron3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'GP_4
        '
        Me.GP_4.BackColor = System.Drawing.Color.FromArgb(45, 45, 48)
        Me.GP_4.CanvasColor = System.Drawing.Color.FromArgb(45, 45, 48)
        Me.GP_4.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GP_4.Controls.Add(Me.TableLayoutPanel4)
        Me.GP_4.DisabledBackColor = System.Drawing.Color.Empty
        Me.GP_4.DrawTitleBox = False
        resources.ApplyResources(Me.GP_4, "GP_4")
        Me.GP_4.Name = "GP_4"
        Me.GP_4.Style.BackColorGradientAngle = 90
        Me.GP_4.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_4.Style.BorderBottomWidth = 1
        Me.GP_4.Style.BorderColor = System.Drawing.Color.Gray
        Me.GP_4.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_4.Style.BorderLeftWidth = 1
        Me.GP_4.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_4.Style.BorderRightWidth = 1
        Me.GP_4.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_4.Style.BorderTopWidth = 1
        Me.GP_4.Style.CornerDiameter = 4
        Me.GP_4.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GP_4.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GP_4.Style.TextColor = System.Drawing.Color.Gray
        Me.GP_4.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GP_4.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GP_4.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel8, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.L4, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.TextBox_Zakres4, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.SB_ZakresStron4, 0, 1)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'TableLayoutPanel8
        '
        resources.ApplyResources(Me.TableLayoutPanel8, "TableLayoutPanel8")
        Me.TableLayoutPanel8.Controls.Add(Me.Button_Otworz4, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.Button_K4, 1, 0)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        '
        'Button_Otworz4
        '
        Me.Button_Otworz4.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_Otworz4.BackColor = System.Drawing.Color.Transparent
        Me.Button_Otworz4.Checked = True
        Me.Button_Otworz4.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        resources.ApplyResources(Me.Button_Otworz4, "Button_Otworz4")
        Me.Button_Otworz4.Name = "Button_Otworz4"
        Me.Button_Otworz4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button_Otworz4.SymbolSize = 15.0!
        '
        'Button_K4
        '
        Me.Button_K4.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_K4.BackColor = System.Drawing.Color.Transparent
        Me.Button_K4.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        Me.Button_K4.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Button_K4, "Button_K4")
        Me.Button_K4.HotTrackingStyle = CType(2, DevComponents.DotNetBar.eHotTrackingStyle)
        Me.Button_K4.Name = "Button_K4"
        Me.Button_K4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button_K4.Symbol = ""
        Me.Button_K4.SymbolSize = 12.0!
        '
        'L4
        '
        resources.ApplyResources(Me.L4, "L4")
        Me.L4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.L4.Name = "L4"
        Me.L4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.L4.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.L4.WordWrap = True
        '
        'TextBox_Zakres4
        '
        Me.TextBox_Zakres4.BackColor = System.Drawing.Color.Black
        Me.TextBox_Zakres4.Border.Class = "TextBoxBorder"
        Me.TextBox_Zakres4.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBox_Zakres4.DisabledBackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.TextBox_Zakres4, "TextBox_Zakres4")
        Me.TextBox_Zakres4.ForeColor = System.Drawing.Color.White
        Me.TextBox_Zakres4.Name = "TextBox_Zakres4"
        '
        'SB_ZakresStron4
        '
        Me.SB_ZakresStron4.BackColor = System.Drawing.Color.Transparent
        Me.SB_ZakresStron4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_ZakresStron4.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_ZakresStron4, "SB_ZakresStron4")
        Me.SB_ZakresStron4.Name = "SB_ZakresStron4"
        Me.SB_ZakresStron4.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_ZakresStron4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'ButtonX_Anuluj
        '
        Me.ButtonX_Anuluj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Anuluj.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_Anuluj.Checked = True
        Me.ButtonX_Anuluj.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        Me.ButtonX_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.ButtonX_Anuluj, "ButtonX_Anuluj")
        Me.ButtonX_Anuluj.Name = "ButtonX_Anuluj"
        Me.ButtonX_Anuluj.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'SuperTooltip1
        '
        Me.SuperTooltip1.DefaultFont = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        resources.ApplyResources(Me.SuperTooltip1, "SuperTooltip1")
        Me.SuperTooltip1.LicenseKey = "YOUR-LICENSE-KEY"
        '
        'Dodatkowe_Scalacz_OK
        '
        Me.AcceptButton = Me.Button_Polacz
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CancelButton = Me.ButtonX_Anuluj
        Me.CaptionFont = New System.Drawing.Font("", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.ButtonX_Anuluj)
        Me.Controls.Add(Me.TLP)
        Me.Controls.Add(Me.ProgressBar_Postep)
        Me.Controls.Add(Me.GP_4)
        Me.Controls.Add(Me.GP_3)
        Me.Controls.Add(Me.GP_2)
        Me.Controls.Add(Me.GP_1)
        Me.Controls.Add(Me.Button_Polacz)
        Me.Controls.Add(Me.ChB_Zamknij)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dodatkowe_Scalacz_OK"
        Me.RenderFormIcon = False
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.GP_1.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TLP.ResumeLayout(False)
        Me.GP_2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.GP_3.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.GP_4.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Button_Polacz As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_Otworz1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ProgressBar_Postep As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents ChB_Zamknij As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents GP_1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents L1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TextBox_Zakres1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents SB_ZakresStron1 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TLP As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CP As DevComponents.DotNetBar.Controls.CircularProgress
    Friend WithEvents GP_2 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button_Otworz2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents L2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TextBox_Zakres2 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents SB_ZakresStron2 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents GP_3 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button_Otworz3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents L3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TextBox_Zakres3 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents SB_ZakresStron3 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents GP_4 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button_Otworz4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents L4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TextBox_Zakres4 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents SB_ZakresStron4 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button_K1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button_K2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button_K3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button_K4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_Anuluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents SuperTooltip1 As DevComponents.DotNetBar.SuperTooltip
End Class
End Namespace
