Namespace Impozycjoner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogForm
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
        Me.LabelX_symbol = New DevComponents.DotNetBar.LabelX()
        Me.LabelX_komunikat = New DevComponents.DotNetBar.LabelX()
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX2 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX3 = New DevComponents.DotNetBar.ButtonX()
        Me.SuspendLayout()
        Me.LabelX_symbol.Location = New System.Drawing.Point(8, 8)
        Me.LabelX_symbol.Name = "LabelX_symbol"
        Me.LabelX_symbol.Text = "LabelX_symbol"
        Me.LabelX_symbol.Size = New System.Drawing.Size(40, 40)
        Me.LabelX_komunikat.Name = "LabelX_komunikat"
        Me.LabelX_komunikat.Text = "LabelX_komunikat"
        Me.LabelX_komunikat.Location = New System.Drawing.Point(56, 8)
        Me.LabelX_komunikat.Size = New System.Drawing.Size(360, 80)
        Me.LabelX_komunikat.WordWrap = True
        Me.ButtonX1.Name = "ButtonX1"
        Me.ButtonX1.Text = "ButtonX1"
        Me.ButtonX1.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonX1.Location = New System.Drawing.Point(56, 96)
        Me.ButtonX1.Size = New System.Drawing.Size(110, 24)
        Me.ButtonX2.Name = "ButtonX2"
        Me.ButtonX2.Text = "ButtonX2"
        Me.ButtonX2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonX2.Location = New System.Drawing.Point(172, 96)
        Me.ButtonX2.Size = New System.Drawing.Size(110, 24)
        Me.ButtonX3.Name = "ButtonX3"
        Me.ButtonX3.Text = "ButtonX3"
        Me.ButtonX3.DialogResult = System.Windows.Forms.DialogResult.Abort
        Me.ButtonX3.Location = New System.Drawing.Point(288, 96)
        Me.ButtonX3.Size = New System.Drawing.Size(110, 24)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(424, 128)
        Me.Controls.Add(Me.LabelX_symbol)
        Me.Controls.Add(Me.LabelX_komunikat)
        Me.Controls.Add(Me.ButtonX1)
        Me.Controls.Add(Me.ButtonX2)
        Me.Controls.Add(Me.ButtonX3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "DialogForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LabelX_symbol As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX_komunikat As DevComponents.DotNetBar.LabelX
    Friend WithEvents ButtonX1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX3 As DevComponents.DotNetBar.ButtonX
End Class
End Namespace
