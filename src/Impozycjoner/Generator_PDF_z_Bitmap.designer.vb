Namespace Impozycjoner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Generator_PDF_z_Bitmap
    Inherits DevComponents.DotNetBar.Office2007Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Generator_PDF_z_Bitmap))
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.ProgressBar_Postep = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.ramka1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TifSwitch = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.BmpSwitch = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.PNG = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.GifSwitch = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.JpgSwitch = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.Jp2Switch = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ButtonX_Wykonaj = New DevComponents.DotNetBar.ButtonX()
        Me.SuperTooltip1 = New DevComponents.DotNetBar.SuperTooltip()
        Me.CloseOnFinishSwitch = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.GroupPanel5 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.Button_Otworz = New DevComponents.DotNetBar.ButtonX()
        Me.ProgressLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.ProgressSpinner = New DevComponents.DotNetBar.Controls.CircularProgress()
        Me.FolderDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.ResolutionSwitch = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ResolutionInput = New DevComponents.Editors.IntegerInput()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.ButtonX_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.ramka1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupPanel5.SuspendLayout()
        Me.ProgressLayout.SuspendLayout()
        Me.GroupPanel1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.ResolutionInput, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.Name = "TextBox1"
        '
        'ProgressBar_Postep
        '
        Me.ProgressBar_Postep.BackColor = System.Drawing.Color.Black
        '
        '
        '
        Me.ProgressBar_Postep.BackgroundStyle.BackColor = System.Drawing.Color.Black
        Me.ProgressBar_Postep.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ProgressBar_Postep.BackgroundStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.ProgressBar_Postep.BackgroundStyle.TextColor = System.Drawing.Color.White
        Me.ProgressBar_Postep.ChunkColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ProgressBar_Postep.ChunkColor2 = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ProgressBar_Postep.ChunkGradientAngle = 90
        resources.ApplyResources(Me.ProgressBar_Postep, "ProgressBar_Postep")
        Me.ProgressBar_Postep.ForeColor = System.Drawing.Color.White
        Me.ProgressBar_Postep.Name = "ProgressBar_Postep"
        Me.ProgressBar_Postep.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ProgressBar_Postep.TextVisible = True
        '
        'ramka1
        '
        Me.ramka1.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        '
        '
        '
        Me.ramka1.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.ramka1.ColorSchemeStyle = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ramka1.Controls.Add(Me.TableLayoutPanel1)
        Me.ramka1.DisabledBackColor = System.Drawing.Color.Empty
        Me.ramka1.DrawTitleBox = False
        resources.ApplyResources(Me.ramka1, "ramka1")
        Me.ramka1.Name = "ramka1"
        '
        '
        '
        Me.ramka1.Style.BackColorGradientAngle = 90
        Me.ramka1.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ramka1.Style.BorderBottomWidth = 1
        Me.ramka1.Style.BorderColor = System.Drawing.Color.Gray
        Me.ramka1.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ramka1.Style.BorderLeftWidth = 1
        Me.ramka1.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ramka1.Style.BorderRightWidth = 1
        Me.ramka1.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ramka1.Style.BorderTopWidth = 1
        Me.ramka1.Style.CornerDiameter = 4
        Me.ramka1.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ramka1.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.ramka1.Style.TextColor = System.Drawing.Color.Gray
        Me.ramka1.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.ramka1.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.ramka1.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ramka1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.TifSwitch, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.BmpSwitch, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.PNG, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.GifSwitch, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.JpgSwitch, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Jp2Switch, 1, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'TifSwitch
        '
        Me.TifSwitch.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.TifSwitch.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TifSwitch.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.TifSwitch, "TIF")
        Me.TifSwitch.Name = "TIF"
        Me.TifSwitch.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.TifSwitch.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        '
        'BmpSwitch
        '
        Me.BmpSwitch.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.BmpSwitch.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.BmpSwitch.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.BmpSwitch, "BMP")
        Me.BmpSwitch.Name = "BMP"
        Me.BmpSwitch.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.BmpSwitch.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        '
        'PNG
        '
        Me.PNG.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.PNG.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.PNG.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PNG, "PNG")
        Me.PNG.Name = "PNG"
        Me.PNG.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.PNG.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        '
        'GifSwitch
        '
        Me.GifSwitch.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.GifSwitch.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GifSwitch.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.GifSwitch, "GIF")
        Me.GifSwitch.Name = "GIF"
        Me.GifSwitch.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.GifSwitch.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        '
        'JpgSwitch
        '
        Me.JpgSwitch.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.JpgSwitch.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.JpgSwitch.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.JpgSwitch, "JPG")
        Me.JpgSwitch.Name = "JPG"
        Me.JpgSwitch.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.JpgSwitch.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        '
        'Jp2Switch
        '
        Me.Jp2Switch.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.Jp2Switch.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Jp2Switch.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Jp2Switch, "JP2")
        Me.Jp2Switch.Name = "JP2"
        Me.Jp2Switch.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.Jp2Switch.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        '
        'ButtonX_Wykonaj
        '
        Me.ButtonX_Wykonaj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Wykonaj.Checked = True
        Me.ButtonX_Wykonaj.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        resources.ApplyResources(Me.ButtonX_Wykonaj, "ButtonX_Wykonaj")
        Me.ButtonX_Wykonaj.Name = "ButtonX_Wykonaj"
        Me.ButtonX_Wykonaj.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        '
        'SuperTooltip1
        '
        resources.ApplyResources(Me.SuperTooltip1, "SuperTooltip1")
        Me.SuperTooltip1.LicenseKey = """DOTNETBAR-LICENSE-KEY-PLACEHOLDER"""
        Me.SuperTooltip1.MinimumTooltipSize = New System.Drawing.Size(0, 0)
        '
        'CloseOnFinishSwitch
        '
        Me.CloseOnFinishSwitch.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CloseOnFinishSwitch.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CloseOnFinishSwitch.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.CloseOnFinishSwitch, "SB_Zamknij")
        Me.CloseOnFinishSwitch.Name = "SB_Zamknij"
        Me.CloseOnFinishSwitch.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.CloseOnFinishSwitch.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        '
        'GroupPanel5
        '
        Me.GroupPanel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        '
        '
        '
        Me.GroupPanel5.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel5.ColorSchemeStyle = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.GroupPanel5.Controls.Add(Me.Button_Otworz)
        Me.GroupPanel5.DisabledBackColor = System.Drawing.Color.Empty
        Me.GroupPanel5.DrawTitleBox = False
        resources.ApplyResources(Me.GroupPanel5, "GroupPanel5")
        Me.GroupPanel5.Name = "GroupPanel5"
        '
        '
        '
        Me.GroupPanel5.Style.BackColorGradientAngle = 90
        Me.GroupPanel5.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel5.Style.BorderBottomWidth = 1
        Me.GroupPanel5.Style.BorderColor = System.Drawing.Color.Gray
        Me.GroupPanel5.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel5.Style.BorderLeftWidth = 1
        Me.GroupPanel5.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel5.Style.BorderRightWidth = 1
        Me.GroupPanel5.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel5.Style.BorderTopWidth = 1
        Me.GroupPanel5.Style.CornerDiameter = 4
        Me.GroupPanel5.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel5.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel5.Style.TextColor = System.Drawing.Color.Gray
        Me.GroupPanel5.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel5.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel5.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel5.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'Button_Otworz
        '
        Me.Button_Otworz.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_Otworz.BackColor = System.Drawing.Color.Transparent
        Me.Button_Otworz.Checked = True
        Me.Button_Otworz.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        resources.ApplyResources(Me.Button_Otworz, "Button_Otworz")
        Me.Button_Otworz.Name = "Button_Otworz"
        Me.Button_Otworz.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        '
        'ProgressLayout
        '
        Me.ProgressLayout.BackColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.ProgressLayout, "TLP")
        Me.ProgressLayout.Controls.Add(Me.ProgressSpinner, 1, 1)
        Me.ProgressLayout.Name = "TLP"
        '
        'ProgressSpinner
        '
        Me.ProgressSpinner.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ProgressSpinner.BackgroundStyle.BackColor = System.Drawing.Color.Transparent
        Me.ProgressSpinner.BackgroundStyle.BackColor2 = System.Drawing.Color.Transparent
        Me.ProgressSpinner.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ProgressSpinner.Cursor = System.Windows.Forms.Cursors.WaitCursor
        resources.ApplyResources(Me.ProgressSpinner, "CP")
        Me.ProgressSpinner.Name = "CP"
        Me.ProgressSpinner.PieBorderDark = System.Drawing.Color.Transparent
        Me.ProgressSpinner.PieBorderLight = System.Drawing.Color.Transparent
        Me.ProgressSpinner.ProgressColor = System.Drawing.Color.Gray
        Me.ProgressSpinner.ProgressTextFormat = "N0"
        Me.ProgressSpinner.Style = CType(0, DevComponents.DotNetBar.eDotNetBarStyle)
        '
        'GroupPanel1
        '
        Me.GroupPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        '
        '
        '
        Me.GroupPanel1.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel1.ColorSchemeStyle = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.GroupPanel1.Controls.Add(Me.TableLayoutPanel3)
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
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.LabelX1, 0, 1)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.ResolutionSwitch, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ResolutionInput, 1, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'ResolutionSwitch
        '
        Me.ResolutionSwitch.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ResolutionSwitch.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ResolutionSwitch.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ResolutionSwitch, "SB_Rozdzielczosc")
        Me.ResolutionSwitch.Name = "SB_Rozdzielczosc"
        Me.ResolutionSwitch.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.ResolutionSwitch.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        '
        'ResolutionInput
        '
        Me.ResolutionInput.AllowEmptyState = False
        '
        '
        '
        Me.ResolutionInput.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.ResolutionInput.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ResolutionInput.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        resources.ApplyResources(Me.ResolutionInput, "II_Rozdzielczosc")
        Me.ResolutionInput.MinValue = 1
        Me.ResolutionInput.Name = "II_Rozdzielczosc"
        Me.ResolutionInput.ShowUpDown = True
        Me.ResolutionInput.Value = 300
        '
        'LabelX1
        '
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX1, "LabelX1")
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Center
        Me.LabelX1.WordWrap = True
        '
        'ButtonX_Anuluj
        '
        Me.ButtonX_Anuluj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Anuluj.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_Anuluj.Checked = True
        Me.ButtonX_Anuluj.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        Me.ButtonX_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.ButtonX_Anuluj, "ButtonX_Anuluj")
        Me.ButtonX_Anuluj.Name = "ButtonX_Anuluj"
        Me.ButtonX_Anuluj.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        '
        'Generator_PDF_z_Bitmap
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CaptionFont = New System.Drawing.Font("Arial", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.ButtonX_Anuluj)
        Me.Controls.Add(Me.ProgressLayout)
        Me.Controls.Add(Me.ProgressBar_Postep)
        Me.Controls.Add(Me.GroupPanel1)
        Me.Controls.Add(Me.GroupPanel5)
        Me.Controls.Add(Me.CloseOnFinishSwitch)
        Me.Controls.Add(Me.ButtonX_Wykonaj)
        Me.Controls.Add(Me.ramka1)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Generator_PDF_z_Bitmap"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.ramka1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupPanel5.ResumeLayout(False)
        Me.ProgressLayout.ResumeLayout(False)
        Me.GroupPanel1.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.ResolutionInput, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ProgressBar_Postep As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents ramka1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents ButtonX_Wykonaj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents SuperTooltip1 As DevComponents.DotNetBar.SuperTooltip
    Friend WithEvents CloseOnFinishSwitch As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents GroupPanel5 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents Button_Otworz As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ProgressLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ProgressSpinner As DevComponents.DotNetBar.Controls.CircularProgress
    Friend WithEvents FolderDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TifSwitch As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents BmpSwitch As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents PNG As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents GifSwitch As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents JpgSwitch As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ResolutionInput As DevComponents.Editors.IntegerInput
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Jp2Switch As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ResolutionSwitch As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ButtonX_Anuluj As DevComponents.DotNetBar.ButtonX

End Class
End Namespace
