Namespace Impozycjoner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_ArkuszStronaDefinicja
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
        Me.TextBox_Skladka = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TextBox_Arkusz = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TextBox_Strona = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.SB_NumeracjaStronyArabska = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.btn_OK = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.SuspendLayout()
        Me.TextBox_Skladka.Location = New System.Drawing.Point(8, 8)
        Me.TextBox_Skladka.Name = "TextBox_Skladka"
        Me.TextBox_Skladka.Size = New System.Drawing.Size(200, 20)
        Me.TextBox_Arkusz.Location = New System.Drawing.Point(8, 32)
        Me.TextBox_Arkusz.Name = "TextBox_Arkusz"
        Me.TextBox_Arkusz.Size = New System.Drawing.Size(200, 20)
        Me.TextBox_Strona.Location = New System.Drawing.Point(8, 56)
        Me.TextBox_Strona.Name = "TextBox_Strona"
        Me.TextBox_Strona.Size = New System.Drawing.Size(200, 20)
        Me.SB_NumeracjaStronyArabska.Location = New System.Drawing.Point(8, 80)
        Me.SB_NumeracjaStronyArabska.Name = "SB_NumeracjaStronyArabska"
        Me.SB_NumeracjaStronyArabska.Size = New System.Drawing.Size(200, 22)
        Me.SB_NumeracjaStronyArabska.OffText = "SB_NumeracjaStronyArabska"
        Me.SB_NumeracjaStronyArabska.OnText = "SB_NumeracjaStronyArabska"
        Me.btn_OK.Location = New System.Drawing.Point(8, 106)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(200, 24)
        Me.btn_OK.Text = "btn_OK"
        Me.btn_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_Anuluj.Location = New System.Drawing.Point(8, 134)
        Me.btn_Anuluj.Name = "btn_Anuluj"
        Me.btn_Anuluj.Size = New System.Drawing.Size(200, 24)
        Me.btn_Anuluj.Text = "btn_Anuluj"
        Me.btn_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AcceptButton = Me.btn_OK
        Me.CancelButton = Me.btn_Anuluj
        Me.ClientSize = New System.Drawing.Size(216, 166)
        Me.Controls.Add(Me.TextBox_Skladka)
        Me.Controls.Add(Me.TextBox_Arkusz)
        Me.Controls.Add(Me.TextBox_Strona)
        Me.Controls.Add(Me.SB_NumeracjaStronyArabska)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.btn_Anuluj)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_ArkuszStronaDefinicja"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Form_ArkuszStronaDefinicja"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TextBox_Skladka As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextBox_Arkusz As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextBox_Strona As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents SB_NumeracjaStronyArabska As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents btn_OK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Anuluj As DevComponents.DotNetBar.ButtonX
End Class
End Namespace
