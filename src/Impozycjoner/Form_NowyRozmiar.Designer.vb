Namespace Impozycjoner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_NowyRozmiar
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
        Me.GroupPanel3 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.II_Kolumna = New DevComponents.Editors.IntegerInput()
        Me.II_Wiersz = New DevComponents.Editors.IntegerInput()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.II_Wycinka_K = New DevComponents.Editors.IntegerInput()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.II_Wycinka_W = New DevComponents.Editors.IntegerInput()
        Me.btn_ZaznaczonaStrona = New DevComponents.DotNetBar.ButtonX()
        Me.btn_OK = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.GroupPanel3.SuspendLayout()
        CType(Me.II_Kolumna, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.II_Wiersz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.II_Wycinka_K, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.II_Wycinka_W, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.GroupPanel3.Location = New System.Drawing.Point(8, 8)
        Me.GroupPanel3.Name = "GroupPanel3"
        Me.GroupPanel3.Size = New System.Drawing.Size(216, 180)
        Me.GroupPanel3.Controls.Add(Me.II_Kolumna)
        Me.II_Kolumna.Location = New System.Drawing.Point(8, 28)
        Me.II_Kolumna.Name = "II_Kolumna"
        Me.II_Kolumna.Size = New System.Drawing.Size(100, 20)
        Me.II_Kolumna.ShowUpDown = True
        Me.GroupPanel3.Controls.Add(Me.II_Wiersz)
        Me.II_Wiersz.Location = New System.Drawing.Point(8, 52)
        Me.II_Wiersz.Name = "II_Wiersz"
        Me.II_Wiersz.Size = New System.Drawing.Size(100, 20)
        Me.II_Wiersz.ShowUpDown = True
        Me.GroupPanel3.Controls.Add(Me.LabelX4)
        Me.LabelX4.Location = New System.Drawing.Point(8, 76)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(200, 22)
        Me.LabelX4.Text = "LabelX4"
        Me.GroupPanel3.Controls.Add(Me.II_Wycinka_K)
        Me.II_Wycinka_K.Location = New System.Drawing.Point(8, 102)
        Me.II_Wycinka_K.Name = "II_Wycinka_K"
        Me.II_Wycinka_K.Size = New System.Drawing.Size(100, 20)
        Me.II_Wycinka_K.ShowUpDown = True
        Me.GroupPanel3.Controls.Add(Me.LabelX5)
        Me.LabelX5.Location = New System.Drawing.Point(8, 126)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(200, 22)
        Me.LabelX5.Text = "LabelX5"
        Me.GroupPanel3.Controls.Add(Me.II_Wycinka_W)
        Me.II_Wycinka_W.Location = New System.Drawing.Point(8, 152)
        Me.II_Wycinka_W.Name = "II_Wycinka_W"
        Me.II_Wycinka_W.Size = New System.Drawing.Size(100, 20)
        Me.II_Wycinka_W.ShowUpDown = True
        Me.btn_ZaznaczonaStrona.Location = New System.Drawing.Point(8, 192)
        Me.btn_ZaznaczonaStrona.Name = "btn_ZaznaczonaStrona"
        Me.btn_ZaznaczonaStrona.Size = New System.Drawing.Size(200, 24)
        Me.btn_ZaznaczonaStrona.Text = "btn_ZaznaczonaStrona"
        Me.btn_OK.Location = New System.Drawing.Point(8, 220)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(200, 24)
        Me.btn_OK.Text = "btn_OK"
        Me.btn_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_Anuluj.Location = New System.Drawing.Point(8, 248)
        Me.btn_Anuluj.Name = "btn_Anuluj"
        Me.btn_Anuluj.Size = New System.Drawing.Size(200, 24)
        Me.btn_Anuluj.Text = "btn_Anuluj"
        Me.btn_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AcceptButton = Me.btn_OK
        Me.CancelButton = Me.btn_Anuluj
        Me.ClientSize = New System.Drawing.Size(232, 280)
        Me.Controls.Add(Me.GroupPanel3)
        Me.Controls.Add(Me.btn_ZaznaczonaStrona)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.btn_Anuluj)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_NowyRozmiar"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Form_NowyRozmiar"
        Me.GroupPanel3.ResumeLayout(False)
        CType(Me.II_Kolumna, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.II_Wiersz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.II_Wycinka_K, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.II_Wycinka_W, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupPanel3 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents II_Kolumna As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Wiersz As DevComponents.Editors.IntegerInput
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents II_Wycinka_K As DevComponents.Editors.IntegerInput
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents II_Wycinka_W As DevComponents.Editors.IntegerInput
    Friend WithEvents btn_ZaznaczonaStrona As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_OK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Anuluj As DevComponents.DotNetBar.ButtonX
End Class
End Namespace
