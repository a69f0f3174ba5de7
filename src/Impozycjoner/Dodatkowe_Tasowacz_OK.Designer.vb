Namespace Impozycjoner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dodatkowe_Tasowacz_OK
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dodatkowe_Tasowacz_OK))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ProgressBar_Postep = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.Button_Tasuj = New DevComponents.DotNetBar.ButtonX()
        Me.SB_TasowanieKartek = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.Button_Otworz = New DevComponents.DotNetBar.ButtonX()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.ChB_Zamknij = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.TLP = New System.Windows.Forms.TableLayoutPanel()
        Me.CP = New DevComponents.DotNetBar.Controls.CircularProgress()
        Me.ButtonX_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.SuperTooltip1 = New DevComponents.DotNetBar.SuperTooltip()
        Me.GroupPanel1.SuspendLayout()
        Me.TLP.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
        '
        'ProgressBar_Postep
        '
        '
        '
        '
        Me.ProgressBar_Postep.BackColor = System.Drawing.Color.Black
        Me.ProgressBar_Postep.BackgroundStyle.BackColor = System.Drawing.Color.Black
        Me.ProgressBar_Postep.BackgroundStyle.BackColor2 = System.Drawing.Color.Black
        Me.ProgressBar_Postep.BackgroundStyle.BorderBottomWidth = 1
        Me.ProgressBar_Postep.BackgroundStyle.BorderColor = System.Drawing.Color.Gainsboro
        Me.ProgressBar_Postep.BackgroundStyle.BorderLeftWidth = 1
        Me.ProgressBar_Postep.BackgroundStyle.BorderRightWidth = 1
        Me.ProgressBar_Postep.BackgroundStyle.BorderTopWidth = 1
        Me.ProgressBar_Postep.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ProgressBar_Postep.BackgroundStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.ProgressBar_Postep.BackgroundStyle.TextColor = System.Drawing.Color.White
        Me.ProgressBar_Postep.ChunkGradientAngle = 90
        resources.ApplyResources(Me.ProgressBar_Postep, "ProgressBar_Postep")
        Me.ProgressBar_Postep.ForeColor = System.Drawing.Color.Black
        Me.ProgressBar_Postep.Name = "ProgressBar_Postep"
        Me.ProgressBar_Postep.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ProgressBar_Postep.TextVisible = True
        '
        'Button_Tasuj
        '
        Me.Button_Tasuj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_Tasuj.BackColor = System.Drawing.Color.Transparent
        Me.Button_Tasuj.Checked = True
        Me.Button_Tasuj.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010
        resources.ApplyResources(Me.Button_Tasuj, "Button_Tasuj")
        Me.Button_Tasuj.Name = "Button_Tasuj"
        Me.Button_Tasuj.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'SB_TasowanieKartek
        '
        Me.SB_TasowanieKartek.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.SB_TasowanieKartek.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_TasowanieKartek.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_TasowanieKartek, "SB_TasowanieKartek")
        Me.SB_TasowanieKartek.Name = "SB_TasowanieKartek"
        Me.SB_TasowanieKartek.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_TasowanieKartek.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'Button_Otworz
        '
        Me.Button_Otworz.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_Otworz.BackColor = System.Drawing.Color.Transparent
        Me.Button_Otworz.Checked = True
        Me.Button_Otworz.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010
        resources.ApplyResources(Me.Button_Otworz, "Button_Otworz")
        Me.Button_Otworz.Name = "Button_Otworz"
        Me.Button_Otworz.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'GroupPanel1
        '
        Me.GroupPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        '
        '
        '
        Me.GroupPanel1.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel1.Controls.Add(Me.Button_Otworz)
        Me.GroupPanel1.DisabledBackColor = System.Drawing.Color.Empty
        Me.GroupPanel1.DrawTitleBox = False
        resources.ApplyResources(Me.GroupPanel1, "GroupPanel1")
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
        'ChB_Zamknij
        '
        Me.ChB_Zamknij.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ChB_Zamknij.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ChB_Zamknij.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ChB_Zamknij, "ChB_Zamknij")
        Me.ChB_Zamknij.Name = "ChB_Zamknij"
        Me.ChB_Zamknij.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.ChB_Zamknij.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'TLP
        '
        Me.TLP.BackColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.TLP, "TLP")
        Me.TLP.Controls.Add(Me.CP, 1, 1)
        Me.TLP.Name = "TLP"
        '
        'CP
        '
        Me.CP.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CP.BackgroundStyle.BackColor = System.Drawing.Color.Transparent
        Me.CP.BackgroundStyle.BackColor2 = System.Drawing.Color.Transparent
        Me.CP.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CP.Cursor = System.Windows.Forms.Cursors.WaitCursor
        resources.ApplyResources(Me.CP, "CP")
        Me.CP.Name = "CP"
        Me.CP.PieBorderDark = System.Drawing.Color.Transparent
        Me.CP.PieBorderLight = System.Drawing.Color.Transparent
        Me.CP.ProgressColor = System.Drawing.Color.Gray
        Me.CP.ProgressTextFormat = resources.GetString("CP.ProgressTextFormat")
        Me.CP.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeXP
        '
        'ButtonX_Anuluj
        '
        Me.ButtonX_Anuluj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Anuluj.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_Anuluj.Checked = True
        Me.ButtonX_Anuluj.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010
        Me.ButtonX_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.ButtonX_Anuluj, "ButtonX_Anuluj")
        Me.ButtonX_Anuluj.Name = "ButtonX_Anuluj"
        Me.ButtonX_Anuluj.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'SuperTooltip1
        '
        Me.SuperTooltip1.DefaultFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        resources.ApplyResources(Me.SuperTooltip1, "SuperTooltip1")
        Me.SuperTooltip1.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        '
        'Dodatkowe_Tasowacz_OK
        '
        Me.AcceptButton = Me.Button_Tasuj
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CancelButton = Me.ButtonX_Anuluj
        Me.CaptionFont = New System.Drawing.Font("Segoe UI", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.ButtonX_Anuluj)
        Me.Controls.Add(Me.TLP)
        Me.Controls.Add(Me.ProgressBar_Postep)
        Me.Controls.Add(Me.SB_TasowanieKartek)
        Me.Controls.Add(Me.ChB_Zamknij)
        Me.Controls.Add(Me.GroupPanel1)
        Me.Controls.Add(Me.Button_Tasuj)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dodatkowe_Tasowacz_OK"
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.GroupPanel1.ResumeLayout(False)
        Me.TLP.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Button_Tasuj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_Otworz As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ProgressBar_Postep As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents ChB_Zamknij As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents SB_TasowanieKartek As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TLP As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CP As DevComponents.DotNetBar.Controls.CircularProgress
    Friend WithEvents ButtonX_Anuluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents SuperTooltip1 As DevComponents.DotNetBar.SuperTooltip
End Class
End Namespace
