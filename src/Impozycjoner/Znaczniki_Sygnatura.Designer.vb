Namespace Impozycjoner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Znaczniki_Sygnatura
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
        Me.sb_SYGNATURA = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.gp1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.SB_SygnaturaPolozenieStale = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.nud_DlugoscSygnatury = New System.Windows.Forms.NumericUpDown()
        Me.nud_PasekKlejowy = New System.Windows.Forms.NumericUpDown()
        Me.nud_PoczatekSygnatury = New System.Windows.Forms.NumericUpDown()
        Me.nud_SG = New System.Windows.Forms.NumericUpDown()
        Me.SignatureValue = New System.Windows.Forms.NumericUpDown()
        Me.btn_Kolor = New DevComponents.DotNetBar.ButtonX()
        Me.btn_OK = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.gp1.SuspendLayout()
        CType(Me.nud_DlugoscSygnatury, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_PasekKlejowy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_PoczatekSygnatury, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_SG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SignatureValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.sb_SYGNATURA.Location = New System.Drawing.Point(8, 8)
        Me.sb_SYGNATURA.Name = "sb_SYGNATURA"
        Me.sb_SYGNATURA.Size = New System.Drawing.Size(200, 22)
        Me.sb_SYGNATURA.OffText = "sb_SYGNATURA"
        Me.sb_SYGNATURA.OnText = "sb_SYGNATURA"
        Me.gp1.Location = New System.Drawing.Point(8, 34)
        Me.gp1.Name = "gp1"
        Me.gp1.Size = New System.Drawing.Size(216, 206)
        Me.gp1.Controls.Add(Me.SB_SygnaturaPolozenieStale)
        Me.SB_SygnaturaPolozenieStale.Location = New System.Drawing.Point(8, 28)
        Me.SB_SygnaturaPolozenieStale.Name = "SB_SygnaturaPolozenieStale"
        Me.SB_SygnaturaPolozenieStale.Size = New System.Drawing.Size(200, 22)
        Me.SB_SygnaturaPolozenieStale.OffText = "SB_SygnaturaPolozenieStale"
        Me.SB_SygnaturaPolozenieStale.OnText = "SB_SygnaturaPolozenieStale"
        Me.gp1.Controls.Add(Me.nud_DlugoscSygnatury)
        Me.nud_DlugoscSygnatury.Location = New System.Drawing.Point(8, 54)
        Me.nud_DlugoscSygnatury.Name = "nud_DlugoscSygnatury"
        Me.nud_DlugoscSygnatury.Size = New System.Drawing.Size(100, 20)
        Me.nud_DlugoscSygnatury.DecimalPlaces = 2
        Me.nud_DlugoscSygnatury.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nud_DlugoscSygnatury.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.gp1.Controls.Add(Me.nud_PasekKlejowy)
        Me.nud_PasekKlejowy.Location = New System.Drawing.Point(8, 78)
        Me.nud_PasekKlejowy.Name = "nud_PasekKlejowy"
        Me.nud_PasekKlejowy.Size = New System.Drawing.Size(100, 20)
        Me.nud_PasekKlejowy.DecimalPlaces = 2
        Me.nud_PasekKlejowy.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nud_PasekKlejowy.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.gp1.Controls.Add(Me.nud_PoczatekSygnatury)
        Me.nud_PoczatekSygnatury.Location = New System.Drawing.Point(8, 102)
        Me.nud_PoczatekSygnatury.Name = "nud_PoczatekSygnatury"
        Me.nud_PoczatekSygnatury.Size = New System.Drawing.Size(100, 20)
        Me.nud_PoczatekSygnatury.DecimalPlaces = 2
        Me.nud_PoczatekSygnatury.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nud_PoczatekSygnatury.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.gp1.Controls.Add(Me.nud_SG)
        Me.nud_SG.Location = New System.Drawing.Point(8, 126)
        Me.nud_SG.Name = "nud_SG"
        Me.nud_SG.Size = New System.Drawing.Size(100, 20)
        Me.nud_SG.DecimalPlaces = 2
        Me.nud_SG.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nud_SG.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.gp1.Controls.Add(Me.SignatureValue)
        Me.SignatureValue.Location = New System.Drawing.Point(8, 150)
        Me.SignatureValue.Name = "SignatureValue"
        Me.SignatureValue.Size = New System.Drawing.Size(100, 20)
        Me.SignatureValue.DecimalPlaces = 2
        Me.SignatureValue.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.SignatureValue.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.gp1.Controls.Add(Me.btn_Kolor)
        Me.btn_Kolor.Location = New System.Drawing.Point(8, 174)
        Me.btn_Kolor.Name = "btn_Kolor"
        Me.btn_Kolor.Size = New System.Drawing.Size(200, 24)
        Me.btn_Kolor.Text = "btn_Kolor"
        Me.btn_OK.Location = New System.Drawing.Point(8, 244)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(200, 24)
        Me.btn_OK.Text = "btn_OK"
        Me.btn_OK.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_ZapiszDomyslne})
        Me.btn_Anuluj.Location = New System.Drawing.Point(8, 272)
        Me.btn_Anuluj.Name = "btn_Anuluj"
        Me.btn_Anuluj.Size = New System.Drawing.Size(200, 24)
        Me.btn_Anuluj.Text = "btn_Anuluj"
        Me.btn_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_ZapiszDomyslne.Name = "btn_ZapiszDomyslne"
        Me.btn_ZapiszDomyslne.Text = "btn_ZapiszDomyslne"
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.btn_Anuluj
        Me.ClientSize = New System.Drawing.Size(232, 304)
        Me.Controls.Add(Me.sb_SYGNATURA)
        Me.Controls.Add(Me.gp1)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.btn_Anuluj)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Znaczniki_Sygnatura"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Znaczniki_Sygnatura"
        Me.gp1.ResumeLayout(False)
        CType(Me.nud_DlugoscSygnatury, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_PasekKlejowy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_PoczatekSygnatury, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_SG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SignatureValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_ZapiszDomyslne As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents sb_SYGNATURA As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents gp1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents SB_SygnaturaPolozenieStale As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents nud_DlugoscSygnatury As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_PasekKlejowy As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_PoczatekSygnatury As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_SG As System.Windows.Forms.NumericUpDown
    Friend WithEvents SignatureValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents btn_Kolor As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_OK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Anuluj As DevComponents.DotNetBar.ButtonX
End Class
End Namespace
