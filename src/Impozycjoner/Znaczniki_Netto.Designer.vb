Namespace Impozycjoner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Znaczniki_Netto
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Znaczniki_Netto))
        Me.btn_KolorZnacznikaNetto = New DevComponents.DotNetBar.ButtonX()
        Me.ThicknessLabel = New DevComponents.DotNetBar.LabelX()
        Me.LengthLabel = New DevComponents.DotNetBar.LabelX()
        Me.SuperTooltip1 = New DevComponents.DotNetBar.SuperTooltip()
        Me.MainLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.sb_NETTO = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ButtonLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.btn_OK = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ZapiszDomyslne = New DevComponents.DotNetBar.ButtonItem()
        Me.OptionsPanel = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.OptionsLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.sb_ZaznaczNaroznikiN = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.sb_ZaznaczSrodekNetto = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.SizeLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.nud_ZnacznikiNettoDlugosc = New System.Windows.Forms.NumericUpDown()
        Me.nud_ZnacznikiNettoGrubosc = New System.Windows.Forms.NumericUpDown()
        Me.MainLayout.SuspendLayout()
        Me.ButtonLayout.SuspendLayout()
        Me.OptionsPanel.SuspendLayout()
        Me.OptionsLayout.SuspendLayout()
        Me.SizeLayout.SuspendLayout()
        CType(Me.nud_ZnacznikiNettoDlugosc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_ZnacznikiNettoGrubosc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_KolorZnacznikaNetto
        '
        Me.btn_KolorZnacznikaNetto.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_KolorZnacznikaNetto.BackColor = System.Drawing.Color.Transparent
        Me.btn_KolorZnacznikaNetto.Checked = True
        Me.btn_KolorZnacznikaNetto.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btn_KolorZnacznikaNetto, "btn_KolorZnacznikaNetto")
        Me.btn_KolorZnacznikaNetto.Name = "btn_KolorZnacznikaNetto"
        Me.btn_KolorZnacznikaNetto.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_KolorZnacznikaNetto.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'ThicknessLabel
        '
        resources.ApplyResources(Me.ThicknessLabel, "L2")
        Me.ThicknessLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ThicknessLabel.Name = "L2"
        Me.ThicknessLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ThicknessLabel.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LengthLabel
        '
        resources.ApplyResources(Me.LengthLabel, "L1")
        Me.LengthLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LengthLabel.Name = "L1"
        Me.LengthLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LengthLabel.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'SuperTooltip1
        '
        resources.ApplyResources(Me.SuperTooltip1, "SuperTooltip1")
        Me.SuperTooltip1.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        '
        'MainLayout
        '
        resources.ApplyResources(Me.MainLayout, "tlp1")
        Me.MainLayout.Controls.Add(Me.sb_NETTO, 0, 0)
        Me.MainLayout.Controls.Add(Me.ButtonLayout, 0, 3)
        Me.MainLayout.Controls.Add(Me.OptionsPanel, 0, 1)
        Me.MainLayout.Name = "tlp1"
        '
        'sb_NETTO
        '
        Me.sb_NETTO.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_NETTO.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_NETTO, "sb_NETTO")
        Me.sb_NETTO.Name = "sb_NETTO"
        Me.sb_NETTO.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_NETTO.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'ButtonLayout
        '
        resources.ApplyResources(Me.ButtonLayout, "tlp2")
        Me.ButtonLayout.Controls.Add(Me.btn_Anuluj, 0, 0)
        Me.ButtonLayout.Controls.Add(Me.btn_OK, 1, 0)
        Me.ButtonLayout.Name = "tlp2"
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
        Me.btn_OK.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_OK.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_ZapiszDomyslne})
        Me.btn_OK.SubItemsExpandWidth = 24
        '
        'btn_ZapiszDomyslne
        '
        Me.btn_ZapiszDomyslne.Name = "btn_ZapiszDomyslne"
        Me.btn_ZapiszDomyslne.Symbol = resources.GetString("btn_ZapiszDomyslne.Symbol")
        Me.btn_ZapiszDomyslne.SymbolSize = 12.0!
        resources.ApplyResources(Me.btn_ZapiszDomyslne, "btn_ZapiszDomyslne")
        '
        'OptionsPanel
        '
        Me.OptionsPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.OptionsPanel.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.OptionsPanel.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.OptionsPanel.Controls.Add(Me.OptionsLayout)
        Me.OptionsPanel.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.OptionsPanel, "gp1")
        Me.OptionsPanel.DrawTitleBox = False
        Me.OptionsPanel.Name = "gp1"
        Me.OptionsPanel.Style.BackColorGradientAngle = 90
        Me.OptionsPanel.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.OptionsPanel.Style.BorderBottomWidth = 1
        Me.OptionsPanel.Style.BorderColor = System.Drawing.Color.Gray
        Me.OptionsPanel.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.OptionsPanel.Style.BorderLeftWidth = 1
        Me.OptionsPanel.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.OptionsPanel.Style.BorderRightWidth = 1
        Me.OptionsPanel.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.OptionsPanel.Style.BorderTopWidth = 1
        Me.OptionsPanel.Style.CornerDiameter = 4
        Me.OptionsPanel.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.OptionsPanel.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.OptionsPanel.Style.TextColor = System.Drawing.Color.Gray
        Me.OptionsPanel.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.OptionsPanel.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.OptionsPanel.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.OptionsPanel.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'OptionsLayout
        '
        resources.ApplyResources(Me.OptionsLayout, "tlp3")
        Me.OptionsLayout.Controls.Add(Me.sb_ZaznaczNaroznikiN, 0, 3)
        Me.OptionsLayout.Controls.Add(Me.sb_ZaznaczSrodekNetto, 0, 2)
        Me.OptionsLayout.Controls.Add(Me.SizeLayout, 0, 0)
        Me.OptionsLayout.Controls.Add(Me.btn_KolorZnacznikaNetto, 0, 1)
        Me.OptionsLayout.Name = "tlp3"
        '
        'sb_ZaznaczNaroznikiN
        '
        Me.sb_ZaznaczNaroznikiN.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_ZaznaczNaroznikiN.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_ZaznaczNaroznikiN, "sb_ZaznaczNaroznikiN")
        Me.sb_ZaznaczNaroznikiN.Name = "sb_ZaznaczNaroznikiN"
        Me.sb_ZaznaczNaroznikiN.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_ZaznaczNaroznikiN.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'sb_ZaznaczSrodekNetto
        '
        Me.sb_ZaznaczSrodekNetto.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_ZaznaczSrodekNetto.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_ZaznaczSrodekNetto, "sb_ZaznaczSrodekNetto")
        Me.sb_ZaznaczSrodekNetto.Name = "sb_ZaznaczSrodekNetto"
        Me.sb_ZaznaczSrodekNetto.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_ZaznaczSrodekNetto.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'SizeLayout
        '
        resources.ApplyResources(Me.SizeLayout, "tlp4")
        Me.SizeLayout.Controls.Add(Me.LengthLabel, 1, 0)
        Me.SizeLayout.Controls.Add(Me.ThicknessLabel, 3, 0)
        Me.SizeLayout.Controls.Add(Me.nud_ZnacznikiNettoDlugosc, 2, 0)
        Me.SizeLayout.Controls.Add(Me.nud_ZnacznikiNettoGrubosc, 4, 0)
        Me.SizeLayout.Name = "tlp4"
        '
        'nud_ZnacznikiNettoDlugosc
        '
        resources.ApplyResources(Me.nud_ZnacznikiNettoDlugosc, "nud_ZnacznikiNettoDlugosc")
        Me.nud_ZnacznikiNettoDlugosc.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.nud_ZnacznikiNettoDlugosc.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_ZnacznikiNettoDlugosc.Name = "nud_ZnacznikiNettoDlugosc"
        Me.nud_ZnacznikiNettoDlugosc.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nud_ZnacznikiNettoGrubosc
        '
        Me.nud_ZnacznikiNettoGrubosc.DecimalPlaces = 2
        Me.nud_ZnacznikiNettoGrubosc.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        resources.ApplyResources(Me.nud_ZnacznikiNettoGrubosc, "nud_ZnacznikiNettoGrubosc")
        Me.nud_ZnacznikiNettoGrubosc.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nud_ZnacznikiNettoGrubosc.Name = "nud_ZnacznikiNettoGrubosc"
        Me.nud_ZnacznikiNettoGrubosc.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Znaczniki_Netto
        '
        Me.AcceptButton = Me.btn_OK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CancelButton = Me.btn_Anuluj
        Me.CaptionFont = New System.Drawing.Font("Segoe UI", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.MainLayout)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.ForeColor = System.Drawing.Color.Transparent
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Znaczniki_Netto"
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.MainLayout.ResumeLayout(False)
        Me.ButtonLayout.ResumeLayout(False)
        Me.OptionsPanel.ResumeLayout(False)
        Me.OptionsLayout.ResumeLayout(False)
        Me.SizeLayout.ResumeLayout(False)
        Me.SizeLayout.PerformLayout()
        CType(Me.nud_ZnacznikiNettoDlugosc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_ZnacznikiNettoGrubosc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LengthLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents ThicknessLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents btn_KolorZnacznikaNetto As DevComponents.DotNetBar.ButtonX
    Friend WithEvents SuperTooltip1 As DevComponents.DotNetBar.SuperTooltip
    Friend WithEvents MainLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OptionsPanel As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents OptionsLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SizeLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents sb_ZaznaczSrodekNetto As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ButtonLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_Anuluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_OK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents sb_NETTO As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents btn_ZapiszDomyslne As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents sb_ZaznaczNaroznikiN As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents nud_ZnacznikiNettoDlugosc As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_ZnacznikiNettoGrubosc As System.Windows.Forms.NumericUpDown
End Class
End Namespace
