Namespace Impozycjoner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Znaczniki_Redukcja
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
        Me.sb_REDUKCJA = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.gp1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.sb_MetodaKadrowanie = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.nud_IloscStron = New System.Windows.Forms.NumericUpDown()
        Me.nud_RedukcjaGrubosc = New System.Windows.Forms.NumericUpDown()
        Me.nud_RedukcjaJakosc = New System.Windows.Forms.NumericUpDown()
        Me.L6 = New DevComponents.DotNetBar.LabelX()
        Me.SB_RedukcjaMetodaReczna = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.nud_RedukcjaReczna = New System.Windows.Forms.NumericUpDown()
        Me.btn_OK = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.gp1.SuspendLayout()
        CType(Me.nud_IloscStron, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_RedukcjaGrubosc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_RedukcjaJakosc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_RedukcjaReczna, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.sb_REDUKCJA.Location = New System.Drawing.Point(8, 8)
        Me.sb_REDUKCJA.Name = "sb_REDUKCJA"
        Me.sb_REDUKCJA.Size = New System.Drawing.Size(200, 22)
        Me.sb_REDUKCJA.OffText = "sb_REDUKCJA"
        Me.sb_REDUKCJA.OnText = "sb_REDUKCJA"
        Me.gp1.Location = New System.Drawing.Point(8, 34)
        Me.gp1.Name = "gp1"
        Me.gp1.Size = New System.Drawing.Size(216, 206)
        Me.gp1.Controls.Add(Me.sb_MetodaKadrowanie)
        Me.sb_MetodaKadrowanie.Location = New System.Drawing.Point(8, 28)
        Me.sb_MetodaKadrowanie.Name = "sb_MetodaKadrowanie"
        Me.sb_MetodaKadrowanie.Size = New System.Drawing.Size(200, 22)
        Me.sb_MetodaKadrowanie.OffText = "sb_MetodaKadrowanie"
        Me.sb_MetodaKadrowanie.OnText = "sb_MetodaKadrowanie"
        Me.gp1.Controls.Add(Me.nud_IloscStron)
        Me.nud_IloscStron.Location = New System.Drawing.Point(8, 54)
        Me.nud_IloscStron.Name = "nud_IloscStron"
        Me.nud_IloscStron.Size = New System.Drawing.Size(100, 20)
        Me.nud_IloscStron.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nud_IloscStron.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.nud_IloscStron.DecimalPlaces = 0
        Me.gp1.Controls.Add(Me.nud_RedukcjaGrubosc)
        Me.nud_RedukcjaGrubosc.Location = New System.Drawing.Point(8, 78)
        Me.nud_RedukcjaGrubosc.Name = "nud_RedukcjaGrubosc"
        Me.nud_RedukcjaGrubosc.Size = New System.Drawing.Size(100, 20)
        Me.nud_RedukcjaGrubosc.DecimalPlaces = 2
        Me.nud_RedukcjaGrubosc.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nud_RedukcjaGrubosc.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.gp1.Controls.Add(Me.nud_RedukcjaJakosc)
        Me.nud_RedukcjaJakosc.Location = New System.Drawing.Point(8, 102)
        Me.nud_RedukcjaJakosc.Name = "nud_RedukcjaJakosc"
        Me.nud_RedukcjaJakosc.Size = New System.Drawing.Size(100, 20)
        Me.nud_RedukcjaJakosc.DecimalPlaces = 2
        Me.nud_RedukcjaJakosc.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nud_RedukcjaJakosc.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.gp1.Controls.Add(Me.L6)
        Me.L6.Location = New System.Drawing.Point(8, 126)
        Me.L6.Name = "L6"
        Me.L6.Size = New System.Drawing.Size(200, 22)
        Me.L6.Text = "L6"
        Me.gp1.Controls.Add(Me.SB_RedukcjaMetodaReczna)
        Me.SB_RedukcjaMetodaReczna.Location = New System.Drawing.Point(8, 152)
        Me.SB_RedukcjaMetodaReczna.Name = "SB_RedukcjaMetodaReczna"
        Me.SB_RedukcjaMetodaReczna.Size = New System.Drawing.Size(200, 22)
        Me.SB_RedukcjaMetodaReczna.OffText = "SB_RedukcjaMetodaReczna"
        Me.SB_RedukcjaMetodaReczna.OnText = "SB_RedukcjaMetodaReczna"
        Me.gp1.Controls.Add(Me.nud_RedukcjaReczna)
        Me.nud_RedukcjaReczna.Location = New System.Drawing.Point(8, 178)
        Me.nud_RedukcjaReczna.Name = "nud_RedukcjaReczna"
        Me.nud_RedukcjaReczna.Size = New System.Drawing.Size(100, 20)
        Me.nud_RedukcjaReczna.DecimalPlaces = 2
        Me.nud_RedukcjaReczna.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nud_RedukcjaReczna.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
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
        Me.Controls.Add(Me.sb_REDUKCJA)
        Me.Controls.Add(Me.gp1)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.btn_Anuluj)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Znaczniki_Redukcja"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Znaczniki_Redukcja"
        Me.gp1.ResumeLayout(False)
        CType(Me.nud_IloscStron, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_RedukcjaGrubosc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_RedukcjaJakosc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_RedukcjaReczna, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_ZapiszDomyslne As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents sb_REDUKCJA As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents gp1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents sb_MetodaKadrowanie As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents nud_IloscStron As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_RedukcjaGrubosc As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_RedukcjaJakosc As System.Windows.Forms.NumericUpDown
    Friend WithEvents L6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents SB_RedukcjaMetodaReczna As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents nud_RedukcjaReczna As System.Windows.Forms.NumericUpDown
    Friend WithEvents btn_OK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Anuluj As DevComponents.DotNetBar.ButtonX
End Class
End Namespace
