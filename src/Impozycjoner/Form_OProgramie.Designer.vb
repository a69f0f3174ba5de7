Namespace Impozycjoner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_OProgramie
    Inherits System.Windows.Forms.Form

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_OProgramie))
        Me.btn_OK = New DevComponents.DotNetBar.ButtonX()
        Me.Label_Copyright = New DevComponents.DotNetBar.LabelX()
        Me.Label_user = New DevComponents.DotNetBar.LabelX()
        Me.Label1 = New DevComponents.DotNetBar.LabelX()
        Me.TextBox_licencja = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.Lable_LU = New DevComponents.DotNetBar.LabelX()
        Me.SuspendLayout()
        '
        'btn_OK
        '
        Me.btn_OK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_OK.BackColor = System.Drawing.Color.Transparent
        Me.btn_OK.Checked = True
        Me.btn_OK.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_OK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btn_OK, "btn_OK")
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'Label_Copyright
        '
        Me.Label_Copyright.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.Label_Copyright.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Label_Copyright.ForeColor = System.Drawing.Color.DimGray
        resources.ApplyResources(Me.Label_Copyright, "Label_Copyright")
        Me.Label_Copyright.Name = "Label_Copyright"
        Me.Label_Copyright.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Label_Copyright.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'Label_user
        '
        Me.Label_user.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.Label_user.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Label_user.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Label_user, "Label_user")
        Me.Label_user.Name = "Label_user"
        Me.Label_user.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Label_user.TextAlignment = System.Drawing.StringAlignment.Center
        Me.Label_user.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.Label_user.WordWrap = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.Label1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Label1.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        Me.Label1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'TextBox_licencja
        '
        Me.TextBox_licencja.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.TextBox_licencja.Border.Class = "TextBoxBorder"
        Me.TextBox_licencja.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBox_licencja.DisabledBackColor = System.Drawing.Color.White
        Me.TextBox_licencja.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.TextBox_licencja, "TextBox_licencja")
        Me.TextBox_licencja.Name = "TextBox_licencja"
        Me.TextBox_licencja.PreventEnterBeep = True
        '
        'LabelX1
        '
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.LabelX1, "LabelX1")
        Me.LabelX1.ForeColor = System.Drawing.Color.Silver
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'Lable_LU
        '
        Me.Lable_LU.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.Lable_LU.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Lable_LU.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Lable_LU, "Lable_LU")
        Me.Lable_LU.Name = "Lable_LU"
        Me.Lable_LU.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Lable_LU.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'Form_OProgramie
        '
        Me.AcceptButton = Me.btn_OK
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = Global.My.Resources.Resources.start
        Me.CancelButton = Me.btn_OK
        Me.ControlBox = False
        Me.Controls.Add(Me.Lable_LU)
        Me.Controls.Add(Me.LabelX1)
        Me.Controls.Add(Me.TextBox_licencja)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label_user)
        Me.Controls.Add(Me.Label_Copyright)
        Me.Controls.Add(Me.btn_OK)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_OProgramie"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_OK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Label_Copyright As DevComponents.DotNetBar.LabelX
    Friend WithEvents Label_user As DevComponents.DotNetBar.LabelX
    Friend WithEvents Label1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TextBox_licencja As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Lable_LU As DevComponents.DotNetBar.LabelX
End Class
End Namespace
