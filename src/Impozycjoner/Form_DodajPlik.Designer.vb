Namespace Impozycjoner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_DodajPlik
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
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog()
        Me.Button_Open = New DevComponents.DotNetBar.ButtonX()
        Me.Label_IloscStron = New DevComponents.DotNetBar.LabelX()
        Me.NUD_Strona = New DevComponents.Editors.IntegerInput()
        Me.btn_OK = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Anuluj = New DevComponents.DotNetBar.ButtonX()
        CType(Me.NUD_Strona, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.Button_Open.Location = New System.Drawing.Point(8, 8)
        Me.Button_Open.Name = "Button_Open"
        Me.Button_Open.Size = New System.Drawing.Size(200, 24)
        Me.Button_Open.Text = "Button_Open"
        Me.Label_IloscStron.Location = New System.Drawing.Point(8, 36)
        Me.Label_IloscStron.Name = "Label_IloscStron"
        Me.Label_IloscStron.Size = New System.Drawing.Size(200, 22)
        Me.Label_IloscStron.Text = "Label_IloscStron"
        Me.NUD_Strona.Location = New System.Drawing.Point(8, 62)
        Me.NUD_Strona.Name = "NUD_Strona"
        Me.NUD_Strona.Size = New System.Drawing.Size(100, 20)
        Me.NUD_Strona.ShowUpDown = True
        Me.NUD_Strona.Enabled = False
        Me.NUD_Strona.MinValue = 1
        Me.NUD_Strona.Value = 1
        Me.btn_OK.Location = New System.Drawing.Point(8, 86)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(200, 24)
        Me.btn_OK.Text = "btn_OK"
        Me.btn_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_Anuluj.Location = New System.Drawing.Point(8, 114)
        Me.btn_Anuluj.Name = "btn_Anuluj"
        Me.btn_Anuluj.Size = New System.Drawing.Size(200, 24)
        Me.btn_Anuluj.Text = "btn_Anuluj"
        Me.btn_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AcceptButton = Me.btn_OK
        Me.CancelButton = Me.btn_Anuluj
        Me.ClientSize = New System.Drawing.Size(216, 146)
        Me.Controls.Add(Me.Button_Open)
        Me.Controls.Add(Me.Label_IloscStron)
        Me.Controls.Add(Me.NUD_Strona)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.btn_Anuluj)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_DodajPlik"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Form_DodajPlik"
        CType(Me.NUD_Strona, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Button_Open As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Label_IloscStron As DevComponents.DotNetBar.LabelX
    Friend WithEvents NUD_Strona As DevComponents.Editors.IntegerInput
    Friend WithEvents btn_OK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Anuluj As DevComponents.DotNetBar.ButtonX
End Class
End Namespace
