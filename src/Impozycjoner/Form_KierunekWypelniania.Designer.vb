Namespace Impozycjoner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_KierunekWypelniania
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
        Me.gp_Strony = New System.Windows.Forms.Panel()
        Me.RB_All = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.RB_Parzyste = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.RB_Nieparzyste = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.sb_KierunekWypelnianiaKolumny = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.sb_LG = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.sb_LD = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.sb_PG = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.sb_PD = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.btn_OK = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.gp_Strony.SuspendLayout()
        Me.SuspendLayout()
        Me.gp_Strony.Location = New System.Drawing.Point(8, 8)
        Me.gp_Strony.Name = "gp_Strony"
        Me.gp_Strony.Size = New System.Drawing.Size(216, 90)
        Me.gp_Strony.Controls.Add(Me.RB_All)
        Me.RB_All.Location = New System.Drawing.Point(8, 8)
        Me.RB_All.Name = "RB_All"
        Me.RB_All.Size = New System.Drawing.Size(200, 22)
        Me.RB_All.Text = "RB_All"
        Me.RB_All.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.RB_All.Checked = True
        Me.gp_Strony.Controls.Add(Me.RB_Parzyste)
        Me.RB_Parzyste.Location = New System.Drawing.Point(8, 34)
        Me.RB_Parzyste.Name = "RB_Parzyste"
        Me.RB_Parzyste.Size = New System.Drawing.Size(200, 22)
        Me.RB_Parzyste.Text = "RB_Parzyste"
        Me.RB_Parzyste.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.gp_Strony.Controls.Add(Me.RB_Nieparzyste)
        Me.RB_Nieparzyste.Location = New System.Drawing.Point(8, 60)
        Me.RB_Nieparzyste.Name = "RB_Nieparzyste"
        Me.RB_Nieparzyste.Size = New System.Drawing.Size(200, 22)
        Me.RB_Nieparzyste.Text = "RB_Nieparzyste"
        Me.RB_Nieparzyste.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.sb_KierunekWypelnianiaKolumny.Location = New System.Drawing.Point(8, 102)
        Me.sb_KierunekWypelnianiaKolumny.Name = "sb_KierunekWypelnianiaKolumny"
        Me.sb_KierunekWypelnianiaKolumny.Size = New System.Drawing.Size(200, 22)
        Me.sb_KierunekWypelnianiaKolumny.OffText = "sb_KierunekWypelnianiaKolumny"
        Me.sb_KierunekWypelnianiaKolumny.OnText = "sb_KierunekWypelnianiaKolumny"
        Me.sb_LG.Location = New System.Drawing.Point(8, 128)
        Me.sb_LG.Name = "sb_LG"
        Me.sb_LG.Size = New System.Drawing.Size(200, 22)
        Me.sb_LG.OffText = "sb_LG"
        Me.sb_LG.OnText = "sb_LG"
        Me.sb_LG.Value = True
        Me.sb_LD.Location = New System.Drawing.Point(8, 154)
        Me.sb_LD.Name = "sb_LD"
        Me.sb_LD.Size = New System.Drawing.Size(200, 22)
        Me.sb_LD.OffText = "sb_LD"
        Me.sb_LD.OnText = "sb_LD"
        Me.sb_PG.Location = New System.Drawing.Point(8, 180)
        Me.sb_PG.Name = "sb_PG"
        Me.sb_PG.Size = New System.Drawing.Size(200, 22)
        Me.sb_PG.OffText = "sb_PG"
        Me.sb_PG.OnText = "sb_PG"
        Me.sb_PD.Location = New System.Drawing.Point(8, 206)
        Me.sb_PD.Name = "sb_PD"
        Me.sb_PD.Size = New System.Drawing.Size(200, 22)
        Me.sb_PD.OffText = "sb_PD"
        Me.sb_PD.OnText = "sb_PD"
        Me.btn_OK.Location = New System.Drawing.Point(8, 232)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(200, 24)
        Me.btn_OK.Text = "btn_OK"
        Me.btn_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_Anuluj.Location = New System.Drawing.Point(8, 260)
        Me.btn_Anuluj.Name = "btn_Anuluj"
        Me.btn_Anuluj.Size = New System.Drawing.Size(200, 24)
        Me.btn_Anuluj.Text = "btn_Anuluj"
        Me.btn_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AcceptButton = Me.btn_OK
        Me.CancelButton = Me.btn_Anuluj
        Me.ClientSize = New System.Drawing.Size(232, 292)
        Me.Controls.Add(Me.gp_Strony)
        Me.Controls.Add(Me.sb_KierunekWypelnianiaKolumny)
        Me.Controls.Add(Me.sb_LG)
        Me.Controls.Add(Me.sb_LD)
        Me.Controls.Add(Me.sb_PG)
        Me.Controls.Add(Me.sb_PD)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.btn_Anuluj)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_KierunekWypelniania"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Form_KierunekWypelniania"
        Me.gp_Strony.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gp_Strony As System.Windows.Forms.Panel
    Friend WithEvents RB_All As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents RB_Parzyste As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents RB_Nieparzyste As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents sb_KierunekWypelnianiaKolumny As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb_LG As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb_LD As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb_PG As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb_PD As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents btn_OK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Anuluj As DevComponents.DotNetBar.ButtonX
End Class
End Namespace
