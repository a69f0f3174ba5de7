Namespace Impozycjoner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_DodajPapier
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
        Me.SB_DrukOffsetowy = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.SB_DrukCyfrowy = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.btn_OK = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Anuluj = New DevComponents.DotNetBar.ButtonX()
        CType(Me.II_WymiarDluzszy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.II_WymiarKrotszy, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.SB_DrukOffsetowy.Location = New System.Drawing.Point(8, 80)
        Me.SB_DrukOffsetowy.Name = "SB_DrukOffsetowy"
        Me.SB_DrukOffsetowy.Size = New System.Drawing.Size(200, 22)
        Me.SB_DrukOffsetowy.OffText = "SB_DrukOffsetowy"
        Me.SB_DrukOffsetowy.OnText = "SB_DrukOffsetowy"
        Me.SB_DrukCyfrowy.Location = New System.Drawing.Point(8, 106)
        Me.SB_DrukCyfrowy.Name = "SB_DrukCyfrowy"
        Me.SB_DrukCyfrowy.Size = New System.Drawing.Size(200, 22)
        Me.SB_DrukCyfrowy.OffText = "SB_DrukCyfrowy"
        Me.SB_DrukCyfrowy.OnText = "SB_DrukCyfrowy"
        Me.btn_OK.Location = New System.Drawing.Point(8, 132)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(200, 24)
        Me.btn_OK.Text = "btn_OK"
        Me.btn_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_Anuluj.Location = New System.Drawing.Point(8, 160)
        Me.btn_Anuluj.Name = "btn_Anuluj"
        Me.btn_Anuluj.Size = New System.Drawing.Size(200, 24)
        Me.btn_Anuluj.Text = "btn_Anuluj"
        Me.btn_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AcceptButton = Me.btn_OK
        Me.CancelButton = Me.btn_Anuluj
        Me.ClientSize = New System.Drawing.Size(216, 192)
        Me.Controls.Add(Me.TB_Nazwa)
        Me.Controls.Add(Me.II_WymiarDluzszy)
        Me.Controls.Add(Me.II_WymiarKrotszy)
        Me.Controls.Add(Me.SB_DrukOffsetowy)
        Me.Controls.Add(Me.SB_DrukCyfrowy)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.btn_Anuluj)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_DodajPapier"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Form_DodajPapier"
        CType(Me.II_WymiarDluzszy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.II_WymiarKrotszy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TB_Nazwa As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents II_WymiarDluzszy As DevComponents.Editors.IntegerInput
    Friend WithEvents II_WymiarKrotszy As DevComponents.Editors.IntegerInput
    Friend WithEvents SB_DrukOffsetowy As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents SB_DrukCyfrowy As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents btn_OK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Anuluj As DevComponents.DotNetBar.ButtonX
End Class
End Namespace
