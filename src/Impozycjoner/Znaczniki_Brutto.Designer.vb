Namespace Impozycjoner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Znaczniki_Brutto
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Znaczniki_Brutto))
        Me.gp1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.tlp2 = New System.Windows.Forms.TableLayoutPanel()
        Me.sb_ZaznaczNaroznikiB = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.btn_KolorZnacznikaBrutto = New DevComponents.DotNetBar.ButtonX()
        Me.tlp3 = New System.Windows.Forms.TableLayoutPanel()
        Me.nud_ZnacznikiBruttoGrubosc = New System.Windows.Forms.NumericUpDown()
        Me.nud_ZnacznikiBruttoDlugosc = New System.Windows.Forms.NumericUpDown()
        Me.L1 = New DevComponents.DotNetBar.LabelX()
        Me.L2 = New DevComponents.DotNetBar.LabelX()
        Me.SuperTooltip1 = New DevComponents.DotNetBar.SuperTooltip()
        Me.tlp1 = New System.Windows.Forms.TableLayoutPanel()
        Me.sb_BRUTTO = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.tlp4 = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.btn_OK = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ZapiszDomyslne = New DevComponents.DotNetBar.ButtonItem()
        Me.gp1.SuspendLayout()
        Me.tlp2.SuspendLayout()
        Me.tlp3.SuspendLayout()
        CType(Me.nud_ZnacznikiBruttoGrubosc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_ZnacznikiBruttoDlugosc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlp1.SuspendLayout()
        Me.tlp4.SuspendLayout()
        Me.SuspendLayout()
        '
        'gp1
        '
        Me.gp1.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.gp1.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.gp1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.gp1.Controls.Add(Me.tlp2)
        Me.gp1.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.gp1, "gp1")
        Me.gp1.DrawTitleBox = False
        Me.gp1.Name = "gp1"
        '
        '
        '
        Me.gp1.Style.BackColorGradientAngle = 90
        Me.gp1.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp1.Style.BorderBottomWidth = 1
        Me.gp1.Style.BorderColor = System.Drawing.Color.Gray
        Me.gp1.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp1.Style.BorderLeftWidth = 1
        Me.gp1.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp1.Style.BorderRightWidth = 1
        Me.gp1.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp1.Style.BorderTopWidth = 1
        Me.gp1.Style.CornerDiameter = 4
        Me.gp1.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.gp1.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.gp1.Style.TextColor = System.Drawing.Color.Gray
        Me.gp1.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.gp1.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        '
        '
        '
        Me.gp1.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gp1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        '
        'tlp2
        '
        resources.ApplyResources(Me.tlp2, "tlp2")
        Me.tlp2.Controls.Add(Me.sb_ZaznaczNaroznikiB, 0, 2)
        Me.tlp2.Controls.Add(Me.btn_KolorZnacznikaBrutto, 0, 1)
        Me.tlp2.Controls.Add(Me.tlp3, 0, 0)
        Me.tlp2.Name = "tlp2"
        '
        'sb_ZaznaczNaroznikiB
        '
        '
        '
        '
        Me.sb_ZaznaczNaroznikiB.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.sb_ZaznaczNaroznikiB.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_ZaznaczNaroznikiB, "sb_ZaznaczNaroznikiB")
        Me.sb_ZaznaczNaroznikiB.Name = "sb_ZaznaczNaroznikiB"
        Me.sb_ZaznaczNaroznikiB.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_ZaznaczNaroznikiB.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'btn_KolorZnacznikaBrutto
        '
        Me.btn_KolorZnacznikaBrutto.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_KolorZnacznikaBrutto.BackColor = System.Drawing.Color.Transparent
        Me.btn_KolorZnacznikaBrutto.Checked = True
        Me.btn_KolorZnacznikaBrutto.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btn_KolorZnacznikaBrutto, "btn_KolorZnacznikaBrutto")
        Me.btn_KolorZnacznikaBrutto.Name = "btn_KolorZnacznikaBrutto"
        Me.btn_KolorZnacznikaBrutto.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_KolorZnacznikaBrutto.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'tlp3
        '
        resources.ApplyResources(Me.tlp3, "tlp3")
        Me.tlp3.Controls.Add(Me.nud_ZnacznikiBruttoGrubosc, 4, 0)
        Me.tlp3.Controls.Add(Me.nud_ZnacznikiBruttoDlugosc, 2, 0)
        Me.tlp3.Controls.Add(Me.L1, 1, 0)
        Me.tlp3.Controls.Add(Me.L2, 3, 0)
        Me.tlp3.Name = "tlp3"
        '
        'nud_ZnacznikiBruttoGrubosc
        '
        Me.nud_ZnacznikiBruttoGrubosc.DecimalPlaces = 2
        Me.nud_ZnacznikiBruttoGrubosc.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        resources.ApplyResources(Me.nud_ZnacznikiBruttoGrubosc, "nud_ZnacznikiBruttoGrubosc")
        Me.nud_ZnacznikiBruttoGrubosc.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nud_ZnacznikiBruttoGrubosc.Name = "nud_ZnacznikiBruttoGrubosc"
        Me.nud_ZnacznikiBruttoGrubosc.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nud_ZnacznikiBruttoDlugosc
        '
        resources.ApplyResources(Me.nud_ZnacznikiBruttoDlugosc, "nud_ZnacznikiBruttoDlugosc")
        Me.nud_ZnacznikiBruttoDlugosc.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.nud_ZnacznikiBruttoDlugosc.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_ZnacznikiBruttoDlugosc.Name = "nud_ZnacznikiBruttoDlugosc"
        Me.nud_ZnacznikiBruttoDlugosc.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'L1
        '
        resources.ApplyResources(Me.L1, "L1")
        Me.L1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.L1.ForeColor = System.Drawing.Color.Black
        Me.L1.Name = "L1"
        Me.L1.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'L2
        '
        resources.ApplyResources(Me.L2, "L2")
        Me.L2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.L2.ForeColor = System.Drawing.Color.Black
        Me.L2.Name = "L2"
        Me.L2.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'SuperTooltip1
        '
        resources.ApplyResources(Me.SuperTooltip1, "SuperTooltip1")
        Me.SuperTooltip1.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        '
        'tlp1
        '
        resources.ApplyResources(Me.tlp1, "tlp1")
        Me.tlp1.Controls.Add(Me.sb_BRUTTO, 0, 0)
        Me.tlp1.Controls.Add(Me.tlp4, 0, 3)
        Me.tlp1.Controls.Add(Me.gp1, 0, 1)
        Me.tlp1.Name = "tlp1"
        '
        'sb_BRUTTO
        '
        '
        '
        '
        Me.sb_BRUTTO.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.sb_BRUTTO.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_BRUTTO, "sb_BRUTTO")
        Me.sb_BRUTTO.Name = "sb_BRUTTO"
        Me.sb_BRUTTO.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_BRUTTO.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'tlp4
        '
        resources.ApplyResources(Me.tlp4, "tlp4")
        Me.tlp4.Controls.Add(Me.btn_Anuluj, 0, 0)
        Me.tlp4.Controls.Add(Me.btn_OK, 1, 0)
        Me.tlp4.Name = "tlp4"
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
        Me.btn_Anuluj.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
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
        Me.btn_OK.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.btn_OK.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_ZapiszDomyslne})
        Me.btn_OK.SubItemsExpandWidth = 24
        '
        'btn_ZapiszDomyslne
        '
        Me.btn_ZapiszDomyslne.Name = "btn_ZapiszDomyslne"
        Me.btn_ZapiszDomyslne.Symbol = ""
        Me.btn_ZapiszDomyslne.SymbolSize = 12.0!
        resources.ApplyResources(Me.btn_ZapiszDomyslne, "btn_ZapiszDomyslne")
        '
        'Znaczniki_Brutto
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CancelButton = Me.btn_Anuluj
        Me.CaptionFont = New System.Drawing.Font("Tahoma", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.tlp1)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Znaczniki_Brutto"
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.gp1.ResumeLayout(False)
        Me.tlp2.ResumeLayout(False)
        Me.tlp3.ResumeLayout(False)
        Me.tlp3.PerformLayout()
        CType(Me.nud_ZnacznikiBruttoGrubosc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_ZnacznikiBruttoDlugosc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlp1.ResumeLayout(False)
        Me.tlp4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gp1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents btn_KolorZnacznikaBrutto As DevComponents.DotNetBar.ButtonX
    Friend WithEvents L2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents L1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents SuperTooltip1 As DevComponents.DotNetBar.SuperTooltip
    Friend WithEvents tlp2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlp3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlp1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlp4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_Anuluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_OK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents sb_BRUTTO As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents btn_ZapiszDomyslne As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents sb_ZaznaczNaroznikiB As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents nud_ZnacznikiBruttoDlugosc As NumericUpDown
    Friend WithEvents nud_ZnacznikiBruttoGrubosc As NumericUpDown
End Class
End Namespace
