Namespace Impozycjoner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Znaczniki_Pasery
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btn_ZapiszDomyslne = New DevComponents.DotNetBar.ButtonItem()
        Me.sb_PASERY = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.gp1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.nud_PaserySrednica = New System.Windows.Forms.NumericUpDown()
        Me.nud_PaseryGrubosc = New System.Windows.Forms.NumericUpDown()
        Me.nud_PaseryLongBok = New System.Windows.Forms.NumericUpDown()
        Me.nud_PaseryShortBok = New System.Windows.Forms.NumericUpDown()
        Me.sb_PaseryNarozneIKrawedziowe = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.tlp12 = New System.Windows.Forms.TableLayoutPanel()
        Me.sb_PaseryPRZYRogach = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.sb_OdlegloscPaserowWlasna = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.nud_OdlegloscPaserowWlasna = New System.Windows.Forms.NumericUpDown()
        Me.PanelExPRZY = New DevComponents.DotNetBar.PanelEx()
        Me.PanelExW = New DevComponents.DotNetBar.PanelEx()
        Me.btn_Kolor = New DevComponents.DotNetBar.ButtonX()
        Me.btn_OK = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.gp1.SuspendLayout()
        CType(Me.nud_PaserySrednica, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_PaseryGrubosc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_PaseryLongBok, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_PaseryShortBok, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlp12.SuspendLayout()
        CType(Me.nud_OdlegloscPaserowWlasna, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelExPRZY.SuspendLayout()
        Me.PanelExW.SuspendLayout()
        Me.SuspendLayout()
        Me.sb_PASERY.Location = New System.Drawing.Point(8, 8)
        Me.sb_PASERY.Name = "sb_PASERY"
        Me.sb_PASERY.Size = New System.Drawing.Size(200, 22)
        Me.sb_PASERY.OffText = "sb_PASERY"
        Me.sb_PASERY.OnText = "sb_PASERY"
        Me.gp1.Location = New System.Drawing.Point(8, 34)
        Me.gp1.Name = "gp1"
        Me.gp1.Size = New System.Drawing.Size(222, 276)
        Me.gp1.Controls.Add(Me.nud_PaserySrednica)
        Me.nud_PaserySrednica.Location = New System.Drawing.Point(8, 28)
        Me.nud_PaserySrednica.Name = "nud_PaserySrednica"
        Me.nud_PaserySrednica.Size = New System.Drawing.Size(100, 20)
        Me.nud_PaserySrednica.DecimalPlaces = 2
        Me.nud_PaserySrednica.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nud_PaserySrednica.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.gp1.Controls.Add(Me.nud_PaseryGrubosc)
        Me.nud_PaseryGrubosc.Location = New System.Drawing.Point(8, 52)
        Me.nud_PaseryGrubosc.Name = "nud_PaseryGrubosc"
        Me.nud_PaseryGrubosc.Size = New System.Drawing.Size(100, 20)
        Me.nud_PaseryGrubosc.DecimalPlaces = 2
        Me.nud_PaseryGrubosc.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nud_PaseryGrubosc.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.gp1.Controls.Add(Me.nud_PaseryLongBok)
        Me.nud_PaseryLongBok.Location = New System.Drawing.Point(8, 76)
        Me.nud_PaseryLongBok.Name = "nud_PaseryLongBok"
        Me.nud_PaseryLongBok.Size = New System.Drawing.Size(100, 20)
        Me.nud_PaseryLongBok.DecimalPlaces = 2
        Me.nud_PaseryLongBok.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nud_PaseryLongBok.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.gp1.Controls.Add(Me.nud_PaseryShortBok)
        Me.nud_PaseryShortBok.Location = New System.Drawing.Point(8, 100)
        Me.nud_PaseryShortBok.Name = "nud_PaseryShortBok"
        Me.nud_PaseryShortBok.Size = New System.Drawing.Size(100, 20)
        Me.nud_PaseryShortBok.DecimalPlaces = 2
        Me.nud_PaseryShortBok.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nud_PaseryShortBok.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.gp1.Controls.Add(Me.sb_PaseryNarozneIKrawedziowe)
        Me.sb_PaseryNarozneIKrawedziowe.Location = New System.Drawing.Point(8, 124)
        Me.sb_PaseryNarozneIKrawedziowe.Name = "sb_PaseryNarozneIKrawedziowe"
        Me.sb_PaseryNarozneIKrawedziowe.Size = New System.Drawing.Size(200, 22)
        Me.sb_PaseryNarozneIKrawedziowe.OffText = "sb_PaseryNarozneIKrawedziowe"
        Me.sb_PaseryNarozneIKrawedziowe.OnText = "sb_PaseryNarozneIKrawedziowe"
        Me.gp1.Controls.Add(Me.tlp12)
        Me.tlp12.Location = New System.Drawing.Point(8, 150)
        Me.tlp12.Name = "tlp12"
        Me.tlp12.Size = New System.Drawing.Size(206, 82)
        Me.tlp12.ColumnCount = 1
        Me.tlp12.Controls.Add(Me.sb_PaseryPRZYRogach)
        Me.sb_PaseryPRZYRogach.Name = "sb_PaseryPRZYRogach"
        Me.sb_PaseryPRZYRogach.Size = New System.Drawing.Size(200, 22)
        Me.sb_PaseryPRZYRogach.OffText = "sb_PaseryPRZYRogach"
        Me.sb_PaseryPRZYRogach.OnText = "sb_PaseryPRZYRogach"
        Me.tlp12.Controls.Add(Me.sb_OdlegloscPaserowWlasna)
        Me.sb_OdlegloscPaserowWlasna.Name = "sb_OdlegloscPaserowWlasna"
        Me.sb_OdlegloscPaserowWlasna.Size = New System.Drawing.Size(200, 22)
        Me.sb_OdlegloscPaserowWlasna.OffText = "sb_OdlegloscPaserowWlasna"
        Me.sb_OdlegloscPaserowWlasna.OnText = "sb_OdlegloscPaserowWlasna"
        Me.tlp12.Controls.Add(Me.nud_OdlegloscPaserowWlasna)
        Me.nud_OdlegloscPaserowWlasna.Name = "nud_OdlegloscPaserowWlasna"
        Me.nud_OdlegloscPaserowWlasna.Size = New System.Drawing.Size(100, 20)
        Me.nud_OdlegloscPaserowWlasna.DecimalPlaces = 2
        Me.nud_OdlegloscPaserowWlasna.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nud_OdlegloscPaserowWlasna.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.gp1.Controls.Add(Me.PanelExPRZY)
        Me.PanelExPRZY.Location = New System.Drawing.Point(8, 236)
        Me.PanelExPRZY.Name = "PanelExPRZY"
        Me.PanelExPRZY.Size = New System.Drawing.Size(0, 0)
        Me.gp1.Controls.Add(Me.PanelExW)
        Me.PanelExW.Location = New System.Drawing.Point(8, 240)
        Me.PanelExW.Name = "PanelExW"
        Me.PanelExW.Size = New System.Drawing.Size(0, 0)
        Me.gp1.Controls.Add(Me.btn_Kolor)
        Me.btn_Kolor.Location = New System.Drawing.Point(8, 244)
        Me.btn_Kolor.Name = "btn_Kolor"
        Me.btn_Kolor.Size = New System.Drawing.Size(200, 24)
        Me.btn_Kolor.Text = "btn_Kolor"
        Me.btn_OK.Location = New System.Drawing.Point(8, 314)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(200, 24)
        Me.btn_OK.Text = "btn_OK"
        Me.btn_OK.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_ZapiszDomyslne})
        Me.btn_Anuluj.Location = New System.Drawing.Point(8, 342)
        Me.btn_Anuluj.Name = "btn_Anuluj"
        Me.btn_Anuluj.Size = New System.Drawing.Size(200, 24)
        Me.btn_Anuluj.Text = "btn_Anuluj"
        Me.btn_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_ZapiszDomyslne.Name = "btn_ZapiszDomyslne"
        Me.btn_ZapiszDomyslne.Text = "btn_ZapiszDomyslne"
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.btn_Anuluj
        Me.ClientSize = New System.Drawing.Size(238, 374)
        Me.Controls.Add(Me.sb_PASERY)
        Me.Controls.Add(Me.gp1)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.btn_Anuluj)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Znaczniki_Pasery"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Znaczniki_Pasery"
        Me.gp1.ResumeLayout(False)
        CType(Me.nud_PaserySrednica, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_PaseryGrubosc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_PaseryLongBok, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_PaseryShortBok, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlp12.ResumeLayout(False)
        CType(Me.nud_OdlegloscPaserowWlasna, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelExPRZY.ResumeLayout(False)
        Me.PanelExW.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_ZapiszDomyslne As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents sb_PASERY As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents gp1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents nud_PaserySrednica As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_PaseryGrubosc As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_PaseryLongBok As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_PaseryShortBok As System.Windows.Forms.NumericUpDown
    Friend WithEvents sb_PaseryNarozneIKrawedziowe As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents tlp12 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents sb_PaseryPRZYRogach As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb_OdlegloscPaserowWlasna As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents nud_OdlegloscPaserowWlasna As System.Windows.Forms.NumericUpDown
    Friend WithEvents PanelExPRZY As DevComponents.DotNetBar.PanelEx
    Friend WithEvents PanelExW As DevComponents.DotNetBar.PanelEx
    Friend WithEvents btn_Kolor As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_OK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Anuluj As DevComponents.DotNetBar.ButtonX
End Class
End Namespace
