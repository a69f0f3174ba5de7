Namespace Impozycjoner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_DodajPlyte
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
        Me.TB_Nazwa = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.II_WymiarDluzszy = New DevComponents.Editors.IntegerInput()
        Me.II_WymiarKrotszy = New DevComponents.Editors.IntegerInput()
        Me.II_Punch = New DevComponents.Editors.IntegerInput()
        Me.II_Chwyt = New DevComponents.Editors.IntegerInput()
        Me.btn_OK = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Anuluj = New DevComponents.DotNetBar.ButtonX()
        CType(Me.II_WymiarDluzszy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.II_WymiarKrotszy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.II_Punch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.II_Chwyt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.TB_Nazwa.Location = New System.Drawing.Point(8, 8)
        Me.TB_Nazwa.Name = "TB_Nazwa"
        Me.TB_Nazwa.Size = New System.Drawing.Size(200, 20)
        Me.II_WymiarDluzszy.Location = New System.Drawing.Point(8, 32)
        Me.II_WymiarDluzszy.Name = "II_WymiarDluzszy"
        Me.II_WymiarDluzszy.Size = New System.Drawing.Size(100, 20)
        Me.II_WymiarDluzszy.ShowUpDown = True
        Me.II_WymiarKrotszy.Location = New System.Drawing.Point(8, 56)
        Me.II_WymiarKrotszy.Name = "II_WymiarKrotszy"
        Me.II_WymiarKrotszy.Size = New System.Drawing.Size(100, 20)
        Me.II_WymiarKrotszy.ShowUpDown = True
        Me.II_Punch.Location = New System.Drawing.Point(8, 80)
        Me.II_Punch.Name = "II_Punch"
        Me.II_Punch.Size = New System.Drawing.Size(100, 20)
        Me.II_Punch.ShowUpDown = True
        Me.II_Chwyt.Location = New System.Drawing.Point(8, 104)
        Me.II_Chwyt.Name = "II_Chwyt"
        Me.II_Chwyt.Size = New System.Drawing.Size(100, 20)
        Me.II_Chwyt.ShowUpDown = True
        Me.btn_OK.Location = New System.Drawing.Point(8, 128)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(200, 24)
        Me.btn_OK.Text = "btn_OK"
        Me.btn_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_Anuluj.Location = New System.Drawing.Point(8, 156)
        Me.btn_Anuluj.Name = "btn_Anuluj"
        Me.btn_Anuluj.Size = New System.Drawing.Size(200, 24)
        Me.btn_Anuluj.Text = "btn_Anuluj"
        Me.btn_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AcceptButton = Me.btn_OK
        Me.CancelButton = Me.btn_Anuluj
        Me.ClientSize = New System.Drawing.Size(216, 188)
        Me.Controls.Add(Me.TB_Nazwa)
        Me.Controls.Add(Me.II_WymiarDluzszy)
        Me.Controls.Add(Me.II_WymiarKrotszy)
        Me.Controls.Add(Me.II_Punch)
        Me.Controls.Add(Me.II_Chwyt)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.btn_Anuluj)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_DodajPlyte"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Form_DodajPlyte"
        CType(Me.II_WymiarDluzszy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.II_WymiarKrotszy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.II_Punch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.II_Chwyt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TB_Nazwa As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents II_WymiarDluzszy As DevComponents.Editors.IntegerInput
    Friend WithEvents II_WymiarKrotszy As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Punch As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Chwyt As DevComponents.Editors.IntegerInput
    Friend WithEvents btn_OK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Anuluj As DevComponents.DotNetBar.ButtonX
End Class
End Namespace
