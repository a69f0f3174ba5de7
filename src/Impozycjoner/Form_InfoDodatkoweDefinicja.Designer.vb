Namespace Impozycjoner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_InfoDodatkoweDefinicja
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
        Me.OpisD1_OK = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.OpisD2_OK = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.OpisD3_OK = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.OpisD4_OK = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.OpisD5_OK = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.OpisD6_OK = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.OpisD6_OK_text = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.btn_OK = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.SuspendLayout()
        Me.OpisD1_OK.Location = New System.Drawing.Point(8, 8)
        Me.OpisD1_OK.Name = "OpisD1_OK"
        Me.OpisD1_OK.Size = New System.Drawing.Size(200, 22)
        Me.OpisD1_OK.Text = "OpisD1_OK"
        Me.OpisD2_OK.Location = New System.Drawing.Point(8, 34)
        Me.OpisD2_OK.Name = "OpisD2_OK"
        Me.OpisD2_OK.Size = New System.Drawing.Size(200, 22)
        Me.OpisD2_OK.Text = "OpisD2_OK"
        Me.OpisD3_OK.Location = New System.Drawing.Point(8, 60)
        Me.OpisD3_OK.Name = "OpisD3_OK"
        Me.OpisD3_OK.Size = New System.Drawing.Size(200, 22)
        Me.OpisD3_OK.Text = "OpisD3_OK"
        Me.OpisD4_OK.Location = New System.Drawing.Point(8, 86)
        Me.OpisD4_OK.Name = "OpisD4_OK"
        Me.OpisD4_OK.Size = New System.Drawing.Size(200, 22)
        Me.OpisD4_OK.Text = "OpisD4_OK"
        Me.OpisD5_OK.Location = New System.Drawing.Point(8, 112)
        Me.OpisD5_OK.Name = "OpisD5_OK"
        Me.OpisD5_OK.Size = New System.Drawing.Size(200, 22)
        Me.OpisD5_OK.Text = "OpisD5_OK"
        Me.OpisD6_OK.Location = New System.Drawing.Point(8, 138)
        Me.OpisD6_OK.Name = "OpisD6_OK"
        Me.OpisD6_OK.Size = New System.Drawing.Size(200, 22)
        Me.OpisD6_OK.Text = "OpisD6_OK"
        Me.OpisD6_OK_text.Location = New System.Drawing.Point(8, 164)
        Me.OpisD6_OK_text.Name = "OpisD6_OK_text"
        Me.OpisD6_OK_text.Size = New System.Drawing.Size(200, 20)
        Me.btn_OK.Location = New System.Drawing.Point(8, 188)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(200, 24)
        Me.btn_OK.Text = "btn_OK"
        Me.btn_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_Anuluj.Location = New System.Drawing.Point(8, 216)
        Me.btn_Anuluj.Name = "btn_Anuluj"
        Me.btn_Anuluj.Size = New System.Drawing.Size(200, 24)
        Me.btn_Anuluj.Text = "btn_Anuluj"
        Me.btn_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AcceptButton = Me.btn_OK
        Me.CancelButton = Me.btn_Anuluj
        Me.ClientSize = New System.Drawing.Size(216, 248)
        Me.Controls.Add(Me.OpisD1_OK)
        Me.Controls.Add(Me.OpisD2_OK)
        Me.Controls.Add(Me.OpisD3_OK)
        Me.Controls.Add(Me.OpisD4_OK)
        Me.Controls.Add(Me.OpisD5_OK)
        Me.Controls.Add(Me.OpisD6_OK)
        Me.Controls.Add(Me.OpisD6_OK_text)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.btn_Anuluj)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_InfoDodatkoweDefinicja"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Form_InfoDodatkoweDefinicja"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OpisD1_OK As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents OpisD2_OK As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents OpisD3_OK As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents OpisD4_OK As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents OpisD5_OK As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents OpisD6_OK As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents OpisD6_OK_text As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents btn_OK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Anuluj As DevComponents.DotNetBar.ButtonX
End Class
End Namespace
