Namespace Impozycjoner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Znaczniki_Marginesy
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
        Me.sb_MARGINESY = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.gp1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.nud_OdstepDodatkowy = New System.Windows.Forms.NumericUpDown()
        Me.sb_DodajAple = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.sb_Spad_Zewnetrzne = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.btn_Kolor = New DevComponents.DotNetBar.ButtonX()
        Me.btn_OK = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.gp1.SuspendLayout()
        CType(Me.nud_OdstepDodatkowy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.sb_MARGINESY.Location = New System.Drawing.Point(8, 8)
        Me.sb_MARGINESY.Name = "sb_MARGINESY"
        Me.sb_MARGINESY.Size = New System.Drawing.Size(200, 22)
        Me.sb_MARGINESY.OffText = "sb_MARGINESY"
        Me.sb_MARGINESY.OnText = "sb_MARGINESY"
        Me.gp1.Location = New System.Drawing.Point(8, 34)
        Me.gp1.Name = "gp1"
        Me.gp1.Size = New System.Drawing.Size(216, 136)
        Me.gp1.Controls.Add(Me.nud_OdstepDodatkowy)
        Me.nud_OdstepDodatkowy.Location = New System.Drawing.Point(8, 28)
        Me.nud_OdstepDodatkowy.Name = "nud_OdstepDodatkowy"
        Me.nud_OdstepDodatkowy.Size = New System.Drawing.Size(100, 20)
        Me.nud_OdstepDodatkowy.DecimalPlaces = 2
        Me.nud_OdstepDodatkowy.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nud_OdstepDodatkowy.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.gp1.Controls.Add(Me.sb_DodajAple)
        Me.sb_DodajAple.Location = New System.Drawing.Point(8, 52)
        Me.sb_DodajAple.Name = "sb_DodajAple"
        Me.sb_DodajAple.Size = New System.Drawing.Size(200, 22)
        Me.sb_DodajAple.OffText = "sb_DodajAple"
        Me.sb_DodajAple.OnText = "sb_DodajAple"
        Me.gp1.Controls.Add(Me.sb_Spad_Zewnetrzne)
        Me.sb_Spad_Zewnetrzne.Location = New System.Drawing.Point(8, 78)
        Me.sb_Spad_Zewnetrzne.Name = "sb_Spad_Zewnetrzne"
        Me.sb_Spad_Zewnetrzne.Size = New System.Drawing.Size(200, 22)
        Me.sb_Spad_Zewnetrzne.OffText = "sb_Spad_Zewnetrzne"
        Me.sb_Spad_Zewnetrzne.OnText = "sb_Spad_Zewnetrzne"
        Me.gp1.Controls.Add(Me.btn_Kolor)
        Me.btn_Kolor.Location = New System.Drawing.Point(8, 104)
        Me.btn_Kolor.Name = "btn_Kolor"
        Me.btn_Kolor.Size = New System.Drawing.Size(200, 24)
        Me.btn_Kolor.Text = "btn_Kolor"
        Me.btn_OK.Location = New System.Drawing.Point(8, 174)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(200, 24)
        Me.btn_OK.Text = "btn_OK"
        Me.btn_OK.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_ZapiszDomyslne})
        Me.btn_Anuluj.Location = New System.Drawing.Point(8, 202)
        Me.btn_Anuluj.Name = "btn_Anuluj"
        Me.btn_Anuluj.Size = New System.Drawing.Size(200, 24)
        Me.btn_Anuluj.Text = "btn_Anuluj"
        Me.btn_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_ZapiszDomyslne.Name = "btn_ZapiszDomyslne"
        Me.btn_ZapiszDomyslne.Text = "btn_ZapiszDomyslne"
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.btn_Anuluj
        Me.ClientSize = New System.Drawing.Size(232, 234)
        Me.Controls.Add(Me.sb_MARGINESY)
        Me.Controls.Add(Me.gp1)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.btn_Anuluj)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Znaczniki_Marginesy"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Znaczniki_Marginesy"
        Me.gp1.ResumeLayout(False)
        CType(Me.nud_OdstepDodatkowy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_ZapiszDomyslne As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents sb_MARGINESY As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents gp1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents nud_OdstepDodatkowy As System.Windows.Forms.NumericUpDown
    Friend WithEvents sb_DodajAple As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb_Spad_Zewnetrzne As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents btn_Kolor As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_OK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Anuluj As DevComponents.DotNetBar.ButtonX
End Class
End Namespace
