Namespace Impozycjoner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_ONowejWersji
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

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_ONowejWersji))
		Me.btn_OK = New DevComponents.DotNetBar.ButtonX()
		Me.Label_Copyright = New DevComponents.DotNetBar.LabelX()
		Me.Label1 = New DevComponents.DotNetBar.LabelX()
		Me.TextBox_info = New DevComponents.DotNetBar.Controls.TextBoxX()
		Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX()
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
		Me.btn_OK.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
		'
		'Label_Copyright
		'
		Me.Label_Copyright.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		resources.ApplyResources(Me.Label_Copyright, "Label_Copyright")
		Me.Label_Copyright.Name = "Label_Copyright"
		Me.Label_Copyright.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
		Me.Label_Copyright.TextLineAlignment = System.Drawing.StringAlignment.Near
		'
		'Label1
		'
		Me.Label1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		resources.ApplyResources(Me.Label1, "Label1")
		Me.Label1.Name = "Label1"
		Me.Label1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
		'
		'TextBox_info
		'
		Me.TextBox_info.BackColor = System.Drawing.Color.White
		'
		'
		'
		Me.TextBox_info.Border.Class = "TextBoxBorder"
		Me.TextBox_info.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.TextBox_info.DisabledBackColor = System.Drawing.Color.Black
		Me.TextBox_info.ForeColor = System.Drawing.Color.Black
		resources.ApplyResources(Me.TextBox_info, "TextBox_info")
		Me.TextBox_info.Name = "TextBox_info"
		Me.TextBox_info.PreventEnterBeep = True
		'
		'ButtonX1
		'
		Me.ButtonX1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
		Me.ButtonX1.BackColor = System.Drawing.Color.Transparent
		Me.ButtonX1.Checked = True
		Me.ButtonX1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
		Me.ButtonX1.DialogResult = System.Windows.Forms.DialogResult.Cancel
		resources.ApplyResources(Me.ButtonX1, "ButtonX1")
		Me.ButtonX1.Name = "ButtonX1"
		Me.ButtonX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
		'
		'Form_ONowejWersji
		'
		Me.AcceptButton = Me.btn_OK
		resources.ApplyResources(Me, "$this")
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.White
		Me.CancelButton = Me.btn_OK
		Me.CaptionFont = New System.Drawing.Font("Tahoma", 9.0!)
		Me.Controls.Add(Me.ButtonX1)
		Me.Controls.Add(Me.TextBox_info)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.Label_Copyright)
		Me.Controls.Add(Me.btn_OK)
		Me.DoubleBuffered = True
		Me.EnableGlass = False
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "Form_ONowejWersji"
		Me.ShowIcon = False
		Me.ShowInTaskbar = False
		Me.TopLeftCornerSize = 0
		Me.TopRightCornerSize = 0
		Me.ResumeLayout(False)

	End Sub
	 Friend WithEvents btn_OK As DevComponents.DotNetBar.ButtonX
	 Friend WithEvents Label_Copyright As DevComponents.DotNetBar.LabelX
	 Friend WithEvents Label1 As DevComponents.DotNetBar.LabelX
	 Friend WithEvents TextBox_info As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ButtonX1 As DevComponents.DotNetBar.ButtonX
End Class
End Namespace
