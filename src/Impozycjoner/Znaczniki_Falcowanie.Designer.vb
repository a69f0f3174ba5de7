Namespace Impozycjoner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Znaczniki_Falcowanie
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
        Me.sb_FALCOWANIE = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.gp1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.nud_ZnacznikFalcowanieDlugosc = New System.Windows.Forms.NumericUpDown()
        Me.nud_ZnacznikFalcowanieGrubosc = New System.Windows.Forms.NumericUpDown()
        Me.btn_Kolor = New DevComponents.DotNetBar.ButtonX()
        Me.btn_OK = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.gp1.SuspendLayout()
        CType(Me.nud_ZnacznikFalcowanieDlugosc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_ZnacznikFalcowanieGrubosc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.sb_FALCOWANIE.Location = New System.Drawing.Point(8, 8)
        Me.sb_FALCOWANIE.Name = "sb_FALCOWANIE"
        Me.sb_FALCOWANIE.Size = New System.Drawing.Size(200, 22)
        Me.sb_FALCOWANIE.OffText = "sb_FALCOWANIE"
        Me.sb_FALCOWANIE.OnText = "sb_FALCOWANIE"
        Me.gp1.Location = New System.Drawing.Point(8, 34)
        Me.gp1.Name = "gp1"
        Me.gp1.Size = New System.Drawing.Size(216, 108)
        Me.gp1.Controls.Add(Me.nud_ZnacznikFalcowanieDlugosc)
        Me.nud_ZnacznikFalcowanieDlugosc.Location = New System.Drawing.Point(8, 28)
        Me.nud_ZnacznikFalcowanieDlugosc.Name = "nud_ZnacznikFalcowanieDlugosc"
        Me.nud_ZnacznikFalcowanieDlugosc.Size = New System.Drawing.Size(100, 20)
        Me.nud_ZnacznikFalcowanieDlugosc.DecimalPlaces = 2
        Me.nud_ZnacznikFalcowanieDlugosc.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nud_ZnacznikFalcowanieDlugosc.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.gp1.Controls.Add(Me.nud_ZnacznikFalcowanieGrubosc)
        Me.nud_ZnacznikFalcowanieGrubosc.Location = New System.Drawing.Point(8, 52)
        Me.nud_ZnacznikFalcowanieGrubosc.Name = "nud_ZnacznikFalcowanieGrubosc"
        Me.nud_ZnacznikFalcowanieGrubosc.Size = New System.Drawing.Size(100, 20)
        Me.nud_ZnacznikFalcowanieGrubosc.DecimalPlaces = 2
        Me.nud_ZnacznikFalcowanieGrubosc.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nud_ZnacznikFalcowanieGrubosc.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.gp1.Controls.Add(Me.btn_Kolor)
        Me.btn_Kolor.Location = New System.Drawing.Point(8, 76)
        Me.btn_Kolor.Name = "btn_Kolor"
        Me.btn_Kolor.Size = New System.Drawing.Size(200, 24)
        Me.btn_Kolor.Text = "btn_Kolor"
        Me.btn_OK.Location = New System.Drawing.Point(8, 146)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(200, 24)
        Me.btn_OK.Text = "btn_OK"
        Me.btn_OK.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_ZapiszDomyslne})
        Me.btn_Anuluj.Location = New System.Drawing.Point(8, 174)
        Me.btn_Anuluj.Name = "btn_Anuluj"
        Me.btn_Anuluj.Size = New System.Drawing.Size(200, 24)
        Me.btn_Anuluj.Text = "btn_Anuluj"
        Me.btn_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_ZapiszDomyslne.Name = "btn_ZapiszDomyslne"
        Me.btn_ZapiszDomyslne.Text = "btn_ZapiszDomyslne"
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.btn_Anuluj
        Me.ClientSize = New System.Drawing.Size(232, 206)
        Me.Controls.Add(Me.sb_FALCOWANIE)
        Me.Controls.Add(Me.gp1)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.btn_Anuluj)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Znaczniki_Falcowanie"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Znaczniki_Falcowanie"
        Me.gp1.ResumeLayout(False)
        CType(Me.nud_ZnacznikFalcowanieDlugosc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_ZnacznikFalcowanieGrubosc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_ZapiszDomyslne As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents sb_FALCOWANIE As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents gp1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents nud_ZnacznikFalcowanieDlugosc As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_ZnacznikFalcowanieGrubosc As System.Windows.Forms.NumericUpDown
    Friend WithEvents btn_Kolor As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_OK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Anuluj As DevComponents.DotNetBar.ButtonX
End Class
End Namespace
