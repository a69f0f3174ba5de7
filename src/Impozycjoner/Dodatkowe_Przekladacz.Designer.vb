Namespace Impozycjoner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dodatkowe_Przekladacz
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dodatkowe_Przekladacz))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.ProgressBar_Postep = New DevComponents.DotNetBar.Controls.ProgressBarX
        Me.Button_Przeloz = New DevComponents.DotNetBar.ButtonX
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX
        Me.Button_Otworz1 = New DevComponents.DotNetBar.ButtonX
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.GroupPanel2 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.sb_StronyPrzekladki = New DevComponents.DotNetBar.Controls.SwitchButton
        Me.tlp_StronyPrzekladki = New System.Windows.Forms.TableLayoutPanel
        Me.NUD_StronPrzekladki = New DevComponents.Editors.IntegerInput
        Me.Button_Otworz2 = New DevComponents.DotNetBar.ButtonX
        Me.CheckBox_180 = New DevComponents.DotNetBar.Controls.SwitchButton
        Me.ChB_Zamknij = New DevComponents.DotNetBar.Controls.SwitchButton
        Me.TLP = New System.Windows.Forms.TableLayoutPanel
        Me.CP = New DevComponents.DotNetBar.Controls.CircularProgress
        Me.ButtonX_Anuluj = New DevComponents.DotNetBar.ButtonX
        Me.SuperTooltip1 = New DevComponents.DotNetBar.SuperTooltip
        Me.GroupPanel1.SuspendLayout()
        Me.GroupPanel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tlp_StronyPrzekladki.SuspendLayout()
        CType(Me.NUD_StronPrzekladki, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TLP.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
        '
        'ProgressBar_Postep
        '
        Me.ProgressBar_Postep.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ProgressBar_Postep.BackgroundStyle.BackColor = System.Drawing.Color.Transparent
        Me.ProgressBar_Postep.BackgroundStyle.BackColor2 = System.Drawing.Color.Transparent
        Me.ProgressBar_Postep.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ProgressBar_Postep.BackgroundStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.ProgressBar_Postep.BackgroundStyle.TextColor = System.Drawing.Color.White
        Me.ProgressBar_Postep.ChunkColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ProgressBar_Postep.ChunkGradientAngle = 90
        resources.ApplyResources(Me.ProgressBar_Postep, "ProgressBar_Postep")
        Me.ProgressBar_Postep.ForeColor = System.Drawing.Color.Gray
        Me.ProgressBar_Postep.Name = "ProgressBar_Postep"
        Me.ProgressBar_Postep.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.ProgressBar_Postep.TextVisible = True
        '
        'Button_Przeloz
        '
        Me.Button_Przeloz.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_Przeloz.Checked = True
        Me.Button_Przeloz.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        resources.ApplyResources(Me.Button_Przeloz, "Button_Przeloz")
        Me.Button_Przeloz.Name = "Button_Przeloz"
        Me.Button_Przeloz.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'LabelX7
        '
        resources.ApplyResources(Me.LabelX7, "LabelX7")
        '
        '
        '
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.LabelX7.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'Button_Otworz1
        '
        Me.Button_Otworz1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_Otworz1.Checked = True
        Me.Button_Otworz1.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        resources.ApplyResources(Me.Button_Otworz1, "Button_Otworz1")
        Me.Button_Otworz1.Name = "Button_Otworz1"
        Me.Button_Otworz1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'GroupPanel1
        '
        Me.GroupPanel1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.GroupPanel1.CanvasColor = System.Drawing.Color.Transparent
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.GroupPanel1.Controls.Add(Me.Button_Otworz1)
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
        'GroupPanel2
        '
        Me.GroupPanel2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.GroupPanel2.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.GroupPanel2.Controls.Add(Me.TableLayoutPanel1)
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
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.sb_StronyPrzekladki, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.tlp_StronyPrzekladki, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Button_Otworz2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBox_180, 0, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'sb_StronyPrzekladki
        '
        '
        '
        '
        Me.sb_StronyPrzekladki.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_StronyPrzekladki.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_StronyPrzekladki, "sb_StronyPrzekladki")
        Me.sb_StronyPrzekladki.Name = "sb_StronyPrzekladki"
        Me.sb_StronyPrzekladki.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_StronyPrzekladki.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'tlp_StronyPrzekladki
        '
        resources.ApplyResources(Me.tlp_StronyPrzekladki, "tlp_StronyPrzekladki")
        Me.tlp_StronyPrzekladki.Controls.Add(Me.NUD_StronPrzekladki, 2, 0)
        Me.tlp_StronyPrzekladki.Controls.Add(Me.LabelX7, 1, 0)
        Me.tlp_StronyPrzekladki.Name = "tlp_StronyPrzekladki"
        '
        'NUD_StronPrzekladki
        '
        '
        '
        '
        Me.NUD_StronPrzekladki.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.NUD_StronPrzekladki.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.NUD_StronPrzekladki.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        resources.ApplyResources(Me.NUD_StronPrzekladki, "NUD_StronPrzekladki")
        Me.NUD_StronPrzekladki.MinValue = 1
        Me.NUD_StronPrzekladki.Name = "NUD_StronPrzekladki"
        Me.NUD_StronPrzekladki.ShowUpDown = True
        Me.NUD_StronPrzekladki.Value = 1
        '
        'Button_Otworz2
        '
        Me.Button_Otworz2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_Otworz2.Checked = True
        Me.Button_Otworz2.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        resources.ApplyResources(Me.Button_Otworz2, "Button_Otworz2")
        Me.Button_Otworz2.Name = "Button_Otworz2"
        Me.Button_Otworz2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'CheckBox_180
        '
        '
        '
        '
        Me.CheckBox_180.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBox_180.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.CheckBox_180, "CheckBox_180")
        Me.CheckBox_180.Name = "CheckBox_180"
        Me.CheckBox_180.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.CheckBox_180.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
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
        Me.ChB_Zamknij.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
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
        Me.CP.ProgressTextFormat = "Czekaj..."
        Me.CP.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeXP
        '
        'ButtonX_Anuluj
        '
        Me.ButtonX_Anuluj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Anuluj.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_Anuluj.Checked = True
        Me.ButtonX_Anuluj.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ButtonX_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.ButtonX_Anuluj, "ButtonX_Anuluj")
        Me.ButtonX_Anuluj.Name = "ButtonX_Anuluj"
        Me.ButtonX_Anuluj.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'SuperTooltip1
        '
        Me.SuperTooltip1.DefaultFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        resources.ApplyResources(Me.SuperTooltip1, "SuperTooltip1")
        Me.SuperTooltip1.LicenseKey = "LICENSE-KEY-PLACEHOLDER"
        '
        'Dodatkowe_Przekladacz
        '
        Me.AcceptButton = Me.Button_Przeloz
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.ButtonX_Anuluj
        Me.CaptionFont = New System.Drawing.Font("Tahoma", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.ButtonX_Anuluj)
        Me.Controls.Add(Me.TLP)
        Me.Controls.Add(Me.ProgressBar_Postep)
        Me.Controls.Add(Me.ChB_Zamknij)
        Me.Controls.Add(Me.GroupPanel2)
        Me.Controls.Add(Me.GroupPanel1)
        Me.Controls.Add(Me.Button_Przeloz)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dodatkowe_Przekladacz"
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.GroupPanel1.ResumeLayout(False)
        Me.GroupPanel2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.tlp_StronyPrzekladki.ResumeLayout(False)
        Me.tlp_StronyPrzekladki.PerformLayout()
        CType(Me.NUD_StronPrzekladki, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TLP.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Button_Przeloz As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_Otworz1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ProgressBar_Postep As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents GroupPanel2 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents Button_Otworz2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ChB_Zamknij As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents CheckBox_180 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents NUD_StronPrzekladki As DevComponents.Editors.IntegerInput
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlp_StronyPrzekladki As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TLP As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CP As DevComponents.DotNetBar.Controls.CircularProgress
    Friend WithEvents ButtonX_Anuluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents sb_StronyPrzekladki As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents SuperTooltip1 As DevComponents.DotNetBar.SuperTooltip
End Class
End Namespace
