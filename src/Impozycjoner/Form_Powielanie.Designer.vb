Namespace Impozycjoner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Powielanie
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Powielanie))
        Me.OK_Button = New DevComponents.DotNetBar.ButtonX()
        Me.Cancel_Button = New DevComponents.DotNetBar.ButtonX()
        Me.GroupPanel2 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.sb_KierunekPowielaniaWiersze = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.sb_IloscAuto = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.sb_ZakresBiezacyArkusz = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.NUD_Strona = New System.Windows.Forms.NumericUpDown()
        Me.GroupPanel2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.GroupPanel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.NUD_Strona, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.OK_Button.BackColor = System.Drawing.Color.Transparent
        Me.OK_Button.Checked = True
        Me.OK_Button.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        resources.ApplyResources(Me.OK_Button, "OK_Button")
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        '
        'Cancel_Button
        '
        Me.Cancel_Button.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Cancel_Button.BackColor = System.Drawing.Color.Transparent
        Me.Cancel_Button.Checked = True
        Me.Cancel_Button.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.Cancel_Button, "Cancel_Button")
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        '
        'GroupPanel2
        '
        Me.GroupPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        '
        '
        '
        Me.GroupPanel2.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel2.ColorSchemeStyle = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.GroupPanel2.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupPanel2.DisabledBackColor = System.Drawing.Color.Empty
        Me.GroupPanel2.DrawTitleBox = False
        resources.ApplyResources(Me.GroupPanel2, "GroupPanel2")
        Me.GroupPanel2.Name = "GroupPanel2"
        '
        '
        '
        Me.GroupPanel2.Style.BackColorGradientAngle = 90
        Me.GroupPanel2.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderBottomWidth = 1
        Me.GroupPanel2.Style.BorderColor = System.Drawing.Color.Gray
        Me.GroupPanel2.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderLeftWidth = 1
        Me.GroupPanel2.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderRightWidth = 1
        Me.GroupPanel2.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderTopWidth = 1
        Me.GroupPanel2.Style.CornerDiameter = 4
        Me.GroupPanel2.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel2.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel2.Style.TextColor = System.Drawing.Color.Gray
        Me.GroupPanel2.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel2.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel2.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel2.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.GroupPanel1, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel1, 0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'GroupPanel1
        '
        Me.GroupPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        '
        '
        '
        Me.GroupPanel1.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel1.ColorSchemeStyle = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.GroupPanel1.Controls.Add(Me.sb_KierunekPowielaniaWiersze)
        Me.GroupPanel1.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel1, "GroupPanel1")
        Me.GroupPanel1.DrawTitleBox = False
        Me.GroupPanel1.Name = "GroupPanel1"
        '
        '
        '
        Me.GroupPanel1.Style.BackColorGradientAngle = 90
        Me.GroupPanel1.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderBottomWidth = 1
        Me.GroupPanel1.Style.BorderColor = System.Drawing.Color.Gray
        Me.GroupPanel1.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderLeftWidth = 1
        Me.GroupPanel1.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderRightWidth = 1
        Me.GroupPanel1.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderTopWidth = 1
        Me.GroupPanel1.Style.CornerDiameter = 4
        Me.GroupPanel1.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel1.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel1.Style.TextColor = System.Drawing.Color.Gray
        Me.GroupPanel1.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel1.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel1.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'sb_KierunekPowielaniaWiersze
        '
        Me.sb_KierunekPowielaniaWiersze.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_KierunekPowielaniaWiersze.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_KierunekPowielaniaWiersze, "sb_KierunekPowielaniaWiersze")
        Me.sb_KierunekPowielaniaWiersze.Name = "sb_KierunekPowielaniaWiersze"
        Me.sb_KierunekPowielaniaWiersze.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_KierunekPowielaniaWiersze.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.NUD_Strona, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.sb_IloscAuto, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX1, 1, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'sb_IloscAuto
        '
        Me.sb_IloscAuto.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_IloscAuto.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_IloscAuto, "sb_IloscAuto")
        Me.sb_IloscAuto.Name = "sb_IloscAuto"
        Me.sb_IloscAuto.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_IloscAuto.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        '
        'LabelX1
        '
        resources.ApplyResources(Me.LabelX1, "LabelX1")
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        '
        'sb_ZakresBiezacyArkusz
        '
        Me.sb_ZakresBiezacyArkusz.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_ZakresBiezacyArkusz.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_ZakresBiezacyArkusz, "sb_ZakresBiezacyArkusz")
        Me.sb_ZakresBiezacyArkusz.Name = "sb_ZakresBiezacyArkusz"
        Me.sb_ZakresBiezacyArkusz.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_ZakresBiezacyArkusz.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        '
        'NUD_Strona
        '
        resources.ApplyResources(Me.NUD_Strona, "NUD_Strona")
        Me.NUD_Strona.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_Strona.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Strona.Name = "NUD_Strona"
        Me.NUD_Strona.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Form_Powielanie
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CancelButton = Me.Cancel_Button
        Me.CaptionFont = New System.Drawing.Font("Calibri", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.sb_ZakresBiezacyArkusz)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.GroupPanel2)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_Powielanie"
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.GroupPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.GroupPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.NUD_Strona, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupPanel2 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents OK_Button As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Cancel_Button As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents sb_KierunekPowielaniaWiersze As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb_IloscAuto As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents sb_ZakresBiezacyArkusz As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents NUD_Strona As System.Windows.Forms.NumericUpDown

End Class
End Namespace
