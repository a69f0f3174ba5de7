Namespace Impozycjoner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Znaczniki_Paski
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
        Me.sb_PASKI = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.gp1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.sb_PaskiZewnetrzne = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ListBox1 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.L7 = New DevComponents.DotNetBar.LabelX()
        Me.SB_PasekNaGorze = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.SB_PasekNaDole = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.SB_PaseknaWycince = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.SB_PrzytnijPasek = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.nud_OdcieciePaska = New System.Windows.Forms.NumericUpDown()
        Me.SB_Wycentrowany = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.nud_OdsuniecieBrodzikow = New System.Windows.Forms.NumericUpDown()
        Me.nud_Paski_SzerokoscKostki = New System.Windows.Forms.NumericUpDown()
        Me.nud_Paski_WysokoscKostki = New System.Windows.Forms.NumericUpDown()
        Me.nud_IloscStref = New System.Windows.Forms.NumericUpDown()
        Me.K1 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.K2 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.K3 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.K4 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.K5 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.K6 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.K7 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.K8 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.K9 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.K10 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.K11 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.K12 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.btn_OK = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.gp1.SuspendLayout()
        CType(Me.nud_OdcieciePaska, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_OdsuniecieBrodzikow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Paski_SzerokoscKostki, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Paski_WysokoscKostki, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_IloscStref, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.sb_PASKI.Location = New System.Drawing.Point(8, 8)
        Me.sb_PASKI.Name = "sb_PASKI"
        Me.sb_PASKI.Size = New System.Drawing.Size(200, 22)
        Me.sb_PASKI.OffText = "sb_PASKI"
        Me.sb_PASKI.OnText = "sb_PASKI"
        Me.gp1.Location = New System.Drawing.Point(216, 8)
        Me.gp1.Name = "gp1"
        Me.gp1.Size = New System.Drawing.Size(424, 541)
        Me.gp1.Controls.Add(Me.sb_PaskiZewnetrzne)
        Me.sb_PaskiZewnetrzne.Location = New System.Drawing.Point(8, 28)
        Me.sb_PaskiZewnetrzne.Name = "sb_PaskiZewnetrzne"
        Me.sb_PaskiZewnetrzne.Size = New System.Drawing.Size(200, 22)
        Me.sb_PaskiZewnetrzne.OffText = "sb_PaskiZewnetrzne"
        Me.sb_PaskiZewnetrzne.OnText = "sb_PaskiZewnetrzne"
        Me.gp1.Controls.Add(Me.ListBox1)
        Me.ListBox1.Location = New System.Drawing.Point(8, 54)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(200, 21)
        Me.ListBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.gp1.Controls.Add(Me.L7)
        Me.L7.Location = New System.Drawing.Point(8, 79)
        Me.L7.Name = "L7"
        Me.L7.Size = New System.Drawing.Size(200, 22)
        Me.L7.Text = "L7"
        Me.gp1.Controls.Add(Me.SB_PasekNaGorze)
        Me.SB_PasekNaGorze.Location = New System.Drawing.Point(8, 105)
        Me.SB_PasekNaGorze.Name = "SB_PasekNaGorze"
        Me.SB_PasekNaGorze.Size = New System.Drawing.Size(200, 22)
        Me.SB_PasekNaGorze.OffText = "SB_PasekNaGorze"
        Me.SB_PasekNaGorze.OnText = "SB_PasekNaGorze"
        Me.gp1.Controls.Add(Me.SB_PasekNaDole)
        Me.SB_PasekNaDole.Location = New System.Drawing.Point(8, 131)
        Me.SB_PasekNaDole.Name = "SB_PasekNaDole"
        Me.SB_PasekNaDole.Size = New System.Drawing.Size(200, 22)
        Me.SB_PasekNaDole.OffText = "SB_PasekNaDole"
        Me.SB_PasekNaDole.OnText = "SB_PasekNaDole"
        Me.gp1.Controls.Add(Me.SB_PaseknaWycince)
        Me.SB_PaseknaWycince.Location = New System.Drawing.Point(8, 157)
        Me.SB_PaseknaWycince.Name = "SB_PaseknaWycince"
        Me.SB_PaseknaWycince.Size = New System.Drawing.Size(200, 22)
        Me.SB_PaseknaWycince.OffText = "SB_PaseknaWycince"
        Me.SB_PaseknaWycince.OnText = "SB_PaseknaWycince"
        Me.gp1.Controls.Add(Me.SB_PrzytnijPasek)
        Me.SB_PrzytnijPasek.Location = New System.Drawing.Point(8, 183)
        Me.SB_PrzytnijPasek.Name = "SB_PrzytnijPasek"
        Me.SB_PrzytnijPasek.Size = New System.Drawing.Size(200, 22)
        Me.SB_PrzytnijPasek.OffText = "SB_PrzytnijPasek"
        Me.SB_PrzytnijPasek.OnText = "SB_PrzytnijPasek"
        Me.gp1.Controls.Add(Me.nud_OdcieciePaska)
        Me.nud_OdcieciePaska.Location = New System.Drawing.Point(8, 209)
        Me.nud_OdcieciePaska.Name = "nud_OdcieciePaska"
        Me.nud_OdcieciePaska.Size = New System.Drawing.Size(100, 20)
        Me.nud_OdcieciePaska.DecimalPlaces = 2
        Me.nud_OdcieciePaska.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nud_OdcieciePaska.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.gp1.Controls.Add(Me.SB_Wycentrowany)
        Me.SB_Wycentrowany.Location = New System.Drawing.Point(8, 233)
        Me.SB_Wycentrowany.Name = "SB_Wycentrowany"
        Me.SB_Wycentrowany.Size = New System.Drawing.Size(200, 22)
        Me.SB_Wycentrowany.OffText = "SB_Wycentrowany"
        Me.SB_Wycentrowany.OnText = "SB_Wycentrowany"
        Me.gp1.Controls.Add(Me.nud_OdsuniecieBrodzikow)
        Me.nud_OdsuniecieBrodzikow.Location = New System.Drawing.Point(8, 259)
        Me.nud_OdsuniecieBrodzikow.Name = "nud_OdsuniecieBrodzikow"
        Me.nud_OdsuniecieBrodzikow.Size = New System.Drawing.Size(100, 20)
        Me.nud_OdsuniecieBrodzikow.DecimalPlaces = 2
        Me.nud_OdsuniecieBrodzikow.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nud_OdsuniecieBrodzikow.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.gp1.Controls.Add(Me.nud_Paski_SzerokoscKostki)
        Me.nud_Paski_SzerokoscKostki.Location = New System.Drawing.Point(8, 283)
        Me.nud_Paski_SzerokoscKostki.Name = "nud_Paski_SzerokoscKostki"
        Me.nud_Paski_SzerokoscKostki.Size = New System.Drawing.Size(100, 20)
        Me.nud_Paski_SzerokoscKostki.DecimalPlaces = 2
        Me.nud_Paski_SzerokoscKostki.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nud_Paski_SzerokoscKostki.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.gp1.Controls.Add(Me.nud_Paski_WysokoscKostki)
        Me.nud_Paski_WysokoscKostki.Location = New System.Drawing.Point(8, 307)
        Me.nud_Paski_WysokoscKostki.Name = "nud_Paski_WysokoscKostki"
        Me.nud_Paski_WysokoscKostki.Size = New System.Drawing.Size(100, 20)
        Me.nud_Paski_WysokoscKostki.DecimalPlaces = 2
        Me.nud_Paski_WysokoscKostki.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nud_Paski_WysokoscKostki.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.gp1.Controls.Add(Me.nud_IloscStref)
        Me.nud_IloscStref.Location = New System.Drawing.Point(8, 331)
        Me.nud_IloscStref.Name = "nud_IloscStref"
        Me.nud_IloscStref.Size = New System.Drawing.Size(100, 20)
        Me.nud_IloscStref.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nud_IloscStref.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.nud_IloscStref.DecimalPlaces = 0
        Me.gp1.Controls.Add(Me.K1)
        Me.K1.Location = New System.Drawing.Point(8, 355)
        Me.K1.Name = "K1"
        Me.K1.Size = New System.Drawing.Size(200, 22)
        Me.K1.Text = "K1"
        Me.gp1.Controls.Add(Me.K2)
        Me.K2.Location = New System.Drawing.Point(8, 381)
        Me.K2.Name = "K2"
        Me.K2.Size = New System.Drawing.Size(200, 22)
        Me.K2.Text = "K2"
        Me.gp1.Controls.Add(Me.K3)
        Me.K3.Location = New System.Drawing.Point(8, 407)
        Me.K3.Name = "K3"
        Me.K3.Size = New System.Drawing.Size(200, 22)
        Me.K3.Text = "K3"
        Me.gp1.Controls.Add(Me.K4)
        Me.K4.Location = New System.Drawing.Point(8, 433)
        Me.K4.Name = "K4"
        Me.K4.Size = New System.Drawing.Size(200, 22)
        Me.K4.Text = "K4"
        Me.gp1.Controls.Add(Me.K5)
        Me.K5.Location = New System.Drawing.Point(8, 459)
        Me.K5.Name = "K5"
        Me.K5.Size = New System.Drawing.Size(200, 22)
        Me.K5.Text = "K5"
        Me.gp1.Controls.Add(Me.K6)
        Me.K6.Location = New System.Drawing.Point(8, 485)
        Me.K6.Name = "K6"
        Me.K6.Size = New System.Drawing.Size(200, 22)
        Me.K6.Text = "K6"
        Me.gp1.Controls.Add(Me.K7)
        Me.K7.Location = New System.Drawing.Point(8, 511)
        Me.K7.Name = "K7"
        Me.K7.Size = New System.Drawing.Size(200, 22)
        Me.K7.Text = "K7"
        Me.gp1.Controls.Add(Me.K8)
        Me.K8.Location = New System.Drawing.Point(216, 28)
        Me.K8.Name = "K8"
        Me.K8.Size = New System.Drawing.Size(200, 22)
        Me.K8.Text = "K8"
        Me.gp1.Controls.Add(Me.K9)
        Me.K9.Location = New System.Drawing.Point(216, 54)
        Me.K9.Name = "K9"
        Me.K9.Size = New System.Drawing.Size(200, 22)
        Me.K9.Text = "K9"
        Me.gp1.Controls.Add(Me.K10)
        Me.K10.Location = New System.Drawing.Point(216, 80)
        Me.K10.Name = "K10"
        Me.K10.Size = New System.Drawing.Size(200, 22)
        Me.K10.Text = "K10"
        Me.gp1.Controls.Add(Me.K11)
        Me.K11.Location = New System.Drawing.Point(216, 106)
        Me.K11.Name = "K11"
        Me.K11.Size = New System.Drawing.Size(200, 22)
        Me.K11.Text = "K11"
        Me.gp1.Controls.Add(Me.K12)
        Me.K12.Location = New System.Drawing.Point(216, 132)
        Me.K12.Name = "K12"
        Me.K12.Size = New System.Drawing.Size(200, 22)
        Me.K12.Text = "K12"
        Me.btn_OK.Location = New System.Drawing.Point(648, 8)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(200, 24)
        Me.btn_OK.Text = "btn_OK"
        Me.btn_OK.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_ZapiszDomyslne})
        Me.btn_Anuluj.Location = New System.Drawing.Point(648, 36)
        Me.btn_Anuluj.Name = "btn_Anuluj"
        Me.btn_Anuluj.Size = New System.Drawing.Size(200, 24)
        Me.btn_Anuluj.Text = "btn_Anuluj"
        Me.btn_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_ZapiszDomyslne.Name = "btn_ZapiszDomyslne"
        Me.btn_ZapiszDomyslne.Text = "btn_ZapiszDomyslne"
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.btn_Anuluj
        Me.ClientSize = New System.Drawing.Size(856, 557)
        Me.Controls.Add(Me.sb_PASKI)
        Me.Controls.Add(Me.gp1)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.btn_Anuluj)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Znaczniki_Paski"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Znaczniki_Paski"
        Me.gp1.ResumeLayout(False)
        CType(Me.nud_OdcieciePaska, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_OdsuniecieBrodzikow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Paski_SzerokoscKostki, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Paski_WysokoscKostki, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_IloscStref, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_ZapiszDomyslne As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents sb_PASKI As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents gp1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents sb_PaskiZewnetrzne As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ListBox1 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents L7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents SB_PasekNaGorze As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents SB_PasekNaDole As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents SB_PaseknaWycince As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents SB_PrzytnijPasek As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents nud_OdcieciePaska As System.Windows.Forms.NumericUpDown
    Friend WithEvents SB_Wycentrowany As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents nud_OdsuniecieBrodzikow As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_Paski_SzerokoscKostki As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_Paski_WysokoscKostki As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_IloscStref As System.Windows.Forms.NumericUpDown
    Friend WithEvents K1 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents K2 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents K3 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents K4 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents K5 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents K6 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents K7 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents K8 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents K9 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents K10 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents K11 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents K12 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents btn_OK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Anuluj As DevComponents.DotNetBar.ButtonX
End Class
End Namespace
