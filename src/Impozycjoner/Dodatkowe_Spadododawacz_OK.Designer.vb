Namespace Impozycjoner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dodatkowe_Spadododawacz_OK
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dodatkowe_Spadododawacz_OK))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button_DodajSpady = New DevComponents.DotNetBar.ButtonX()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.ButtonX_Otworz = New DevComponents.DotNetBar.ButtonX()
        Me.GroupPanel3 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.SB_RysujSiatke = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.SB_SpadyNad = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.NUD_Spad = New DevComponents.Editors.DoubleInput()
        Me.SpreadLabel = New DevComponents.DotNetBar.LabelX()
        Me.GroupPanel8 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.OuterBottomLabel = New DevComponents.DotNetBar.LabelX()
        Me.OuterTopInput = New DevComponents.Editors.DoubleInput()
        Me.OuterTopLabel = New DevComponents.DotNetBar.LabelX()
        Me.OuterRightLabel = New DevComponents.DotNetBar.LabelX()
        Me.OuterRightInput = New DevComponents.Editors.DoubleInput()
        Me.OuterBottomInput = New DevComponents.Editors.DoubleInput()
        Me.OuterLeftLabel = New DevComponents.DotNetBar.LabelX()
        Me.OuterLeftInput = New DevComponents.Editors.DoubleInput()
        Me.GroupPanel6 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.SpreadBottomLabel = New DevComponents.DotNetBar.LabelX()
        Me.SpreadTopInput = New DevComponents.Editors.DoubleInput()
        Me.SpreadTopLabel = New DevComponents.DotNetBar.LabelX()
        Me.SpreadRightLabel = New DevComponents.DotNetBar.LabelX()
        Me.SpreadRightInput = New DevComponents.Editors.DoubleInput()
        Me.SpreadBottomInput = New DevComponents.Editors.DoubleInput()
        Me.SpreadLeftLabel = New DevComponents.DotNetBar.LabelX()
        Me.SpreadLeftInput = New DevComponents.Editors.DoubleInput()
        Me.ProgressBar_Postep = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.GroupPanel2 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.TextBox_Zakres = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.SB_ZakresStron = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ChB_Zamknij = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ProgressLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.ProgressSpinner = New DevComponents.DotNetBar.Controls.CircularProgress()
        Me.ButtonX_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.SuperTooltip1 = New DevComponents.DotNetBar.SuperTooltip()
        Me.GroupPanel1.SuspendLayout()
        Me.GroupPanel3.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.NUD_Spad, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPanel8.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.OuterTopInput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OuterRightInput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OuterBottomInput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OuterLeftInput, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPanel6.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.SpreadTopInput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpreadRightInput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpreadBottomInput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpreadLeftInput, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.ProgressLayout.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.DefaultExt = "pdf"
        resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
        '
        'TextBox1
        '
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.Name = "TextBox1"
        '
        'Button_DodajSpady
        '
        Me.Button_DodajSpady.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_DodajSpady.BackColor = System.Drawing.Color.Transparent
        Me.Button_DodajSpady.Checked = True
        Me.Button_DodajSpady.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        resources.ApplyResources(Me.Button_DodajSpady, "Button_DodajSpady")
        Me.Button_DodajSpady.Name = "Button_DodajSpady"
        Me.Button_DodajSpady.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'GroupPanel1
        '
        Me.GroupPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel1.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.GroupPanel1.Controls.Add(Me.ButtonX_Otworz)
        Me.GroupPanel1.DisabledBackColor = System.Drawing.Color.Empty
        Me.GroupPanel1.DrawTitleBox = False
        resources.ApplyResources(Me.GroupPanel1, "GroupPanel1")
        Me.GroupPanel1.Name = "GroupPanel1"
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
        Me.GroupPanel1.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'ButtonX_Otworz
        '
        Me.ButtonX_Otworz.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Otworz.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_Otworz.Checked = True
        Me.ButtonX_Otworz.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        resources.ApplyResources(Me.ButtonX_Otworz, "ButtonX_Otworz")
        Me.ButtonX_Otworz.Name = "ButtonX_Otworz"
        Me.ButtonX_Otworz.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'GroupPanel3
        '
        Me.GroupPanel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel3.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.GroupPanel3.Controls.Add(Me.TableLayoutPanel5)
        Me.GroupPanel3.DisabledBackColor = System.Drawing.Color.Empty
        Me.GroupPanel3.DrawTitleBox = False
        resources.ApplyResources(Me.GroupPanel3, "GroupPanel3")
        Me.GroupPanel3.Name = "GroupPanel3"
        Me.GroupPanel3.Style.BackColorGradientAngle = 90
        Me.GroupPanel3.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderBottomWidth = 1
        Me.GroupPanel3.Style.BorderColor = System.Drawing.Color.Gray
        Me.GroupPanel3.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderLeftWidth = 1
        Me.GroupPanel3.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderRightWidth = 1
        Me.GroupPanel3.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderTopWidth = 1
        Me.GroupPanel3.Style.CornerDiameter = 4
        Me.GroupPanel3.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel3.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel3.Style.TextColor = System.Drawing.Color.Gray
        Me.GroupPanel3.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GroupPanel3.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel3.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel3.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel5
        '
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.SB_RysujSiatke, 0, 5)
        Me.TableLayoutPanel5.Controls.Add(Me.SB_SpadyNad, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel4, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.GroupPanel8, 0, 4)
        Me.TableLayoutPanel5.Controls.Add(Me.GroupPanel6, 0, 3)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'SB_RysujSiatke
        '
        Me.SB_RysujSiatke.BackColor = System.Drawing.Color.Transparent
        Me.SB_RysujSiatke.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_RysujSiatke.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_RysujSiatke, "SB_RysujSiatke")
        Me.SB_RysujSiatke.Name = "SB_RysujSiatke"
        Me.SB_RysujSiatke.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_RysujSiatke.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'SB_SpadyNad
        '
        Me.SB_SpadyNad.BackColor = System.Drawing.Color.Transparent
        Me.SB_SpadyNad.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_SpadyNad.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_SpadyNad, "SB_SpadyNad")
        Me.SB_SpadyNad.Name = "SB_SpadyNad"
        Me.SB_SpadyNad.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_SpadyNad.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.NUD_Spad, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.SpreadLabel, 1, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'NUD_Spad
        '
        '
        '
        '
        Me.NUD_Spad.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.NUD_Spad.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.NUD_Spad.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.NUD_Spad.DisplayFormat = "0.#"
        Me.NUD_Spad.Increment = 0.1R
        resources.ApplyResources(Me.NUD_Spad, "NUD_Spad")
        Me.NUD_Spad.MaxValue = 1000.0R
        Me.NUD_Spad.MinValue = 0R
        Me.NUD_Spad.Name = "NUD_Spad"
        Me.NUD_Spad.ShowUpDown = True
        Me.NUD_Spad.Value = 3.0R
        '
        'SpreadLabel
        '
        resources.ApplyResources(Me.SpreadLabel, "L1")
        '
        '
        '
        Me.SpreadLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SpreadLabel.Name = "L1"
        Me.SpreadLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.SpreadLabel.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'GroupPanel8
        '
        Me.GroupPanel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel8.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel8.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.GroupPanel8.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupPanel8.DisabledBackColor = System.Drawing.Color.Empty
        Me.GroupPanel8.DrawTitleBox = False
        resources.ApplyResources(Me.GroupPanel8, "GroupPanel8")
        Me.GroupPanel8.Name = "GroupPanel8"
        Me.GroupPanel8.Style.BackColorGradientAngle = 90
        Me.GroupPanel8.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel8.Style.BorderBottomWidth = 1
        Me.GroupPanel8.Style.BorderColor = System.Drawing.Color.Gray
        Me.GroupPanel8.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel8.Style.BorderLeftWidth = 1
        Me.GroupPanel8.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel8.Style.BorderRightWidth = 1
        Me.GroupPanel8.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel8.Style.BorderTopWidth = 1
        Me.GroupPanel8.Style.CornerDiameter = 4
        Me.GroupPanel8.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel8.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel8.Style.TextColor = System.Drawing.Color.Gray
        Me.GroupPanel8.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GroupPanel8.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel8.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel8.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.OuterBottomLabel, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.OuterTopInput, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.OuterTopLabel, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.OuterRightLabel, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.OuterRightInput, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.OuterBottomInput, 4, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.OuterLeftLabel, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.OuterLeftInput, 2, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'OuterBottomLabel
        '
        resources.ApplyResources(Me.OuterBottomLabel, "L9")
        Me.OuterBottomLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.OuterBottomLabel.Name = "L9"
        Me.OuterBottomLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.OuterBottomLabel.TextAlignment = System.Drawing.StringAlignment.Far
        Me.OuterBottomLabel.TextLineAlignment = System.Drawing.StringAlignment.Far
        '
        'OuterTopInput
        '
        '
        '
        '
        Me.OuterTopInput.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.OuterTopInput.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.OuterTopInput.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.OuterTopInput.DisplayFormat = "0.#"
        Me.OuterTopInput.Increment = 0.1R
        resources.ApplyResources(Me.OuterTopInput, "NUD_OWG")
        Me.OuterTopInput.MaxValue = 1000.0R
        Me.OuterTopInput.MinValue = 0R
        Me.OuterTopInput.Name = "NUD_OWG"
        Me.OuterTopInput.ShowUpDown = True
        '
        'OuterTopLabel
        '
        resources.ApplyResources(Me.OuterTopLabel, "L8")
        Me.OuterTopLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.OuterTopLabel.Name = "L8"
        Me.OuterTopLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.OuterTopLabel.TextAlignment = System.Drawing.StringAlignment.Far
        Me.OuterTopLabel.TextLineAlignment = System.Drawing.StringAlignment.Far
        '
        'OuterRightLabel
        '
        resources.ApplyResources(Me.OuterRightLabel, "L7")
        Me.OuterRightLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.OuterRightLabel.Name = "L7"
        Me.OuterRightLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.OuterRightLabel.TextAlignment = System.Drawing.StringAlignment.Far
        Me.OuterRightLabel.TextLineAlignment = System.Drawing.StringAlignment.Far
        '
        'OuterRightInput
        '
        '
        '
        '
        Me.OuterRightInput.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.OuterRightInput.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.OuterRightInput.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.OuterRightInput.DisplayFormat = "0.#"
        Me.OuterRightInput.Increment = 0.1R
        resources.ApplyResources(Me.OuterRightInput, "NUD_OWP")
        Me.OuterRightInput.MaxValue = 1000.0R
        Me.OuterRightInput.MinValue = 0R
        Me.OuterRightInput.Name = "NUD_OWP"
        Me.OuterRightInput.ShowUpDown = True
        '
        'OuterBottomInput
        '
        '
        '
        '
        Me.OuterBottomInput.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.OuterBottomInput.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.OuterBottomInput.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.OuterBottomInput.DisplayFormat = "0.#"
        Me.OuterBottomInput.Increment = 0.1R
        resources.ApplyResources(Me.OuterBottomInput, "NUD_OWD")
        Me.OuterBottomInput.MaxValue = 1000.0R
        Me.OuterBottomInput.MinValue = 0R
        Me.OuterBottomInput.Name = "NUD_OWD"
        Me.OuterBottomInput.ShowUpDown = True
        '
        'OuterLeftLabel
        '
        resources.ApplyResources(Me.OuterLeftLabel, "L6")
        Me.OuterLeftLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.OuterLeftLabel.Name = "L6"
        Me.OuterLeftLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.OuterLeftLabel.TextAlignment = System.Drawing.StringAlignment.Far
        Me.OuterLeftLabel.TextLineAlignment = System.Drawing.StringAlignment.Far
        '
        'OuterLeftInput
        '
        '
        '
        '
        Me.OuterLeftInput.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.OuterLeftInput.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.OuterLeftInput.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.OuterLeftInput.DisplayFormat = "0.#"
        Me.OuterLeftInput.Increment = 0.1R
        resources.ApplyResources(Me.OuterLeftInput, "NUD_OWL")
        Me.OuterLeftInput.MaxValue = 1000.0R
        Me.OuterLeftInput.MinValue = 0R
        Me.OuterLeftInput.Name = "NUD_OWL"
        Me.OuterLeftInput.ShowUpDown = True
        '
        'GroupPanel6
        '
        Me.GroupPanel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel6.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel6.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.GroupPanel6.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupPanel6.DisabledBackColor = System.Drawing.Color.Empty
        Me.GroupPanel6.DrawTitleBox = False
        resources.ApplyResources(Me.GroupPanel6, "GroupPanel6")
        Me.GroupPanel6.Name = "GroupPanel6"
        Me.GroupPanel6.Style.BackColorGradientAngle = 90
        Me.GroupPanel6.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel6.Style.BorderBottomWidth = 1
        Me.GroupPanel6.Style.BorderColor = System.Drawing.Color.Gray
        Me.GroupPanel6.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel6.Style.BorderLeftWidth = 1
        Me.GroupPanel6.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel6.Style.BorderRightWidth = 1
        Me.GroupPanel6.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel6.Style.BorderTopWidth = 1
        Me.GroupPanel6.Style.CornerDiameter = 4
        Me.GroupPanel6.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel6.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel6.Style.TextColor = System.Drawing.Color.Gray
        Me.GroupPanel6.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GroupPanel6.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel6.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel6.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.SpreadBottomLabel, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.SpreadTopInput, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.SpreadTopLabel, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.SpreadRightLabel, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.SpreadRightInput, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.SpreadBottomInput, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.SpreadLeftLabel, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.SpreadLeftInput, 2, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'SpreadBottomLabel
        '
        resources.ApplyResources(Me.SpreadBottomLabel, "L5")
        Me.SpreadBottomLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SpreadBottomLabel.Name = "L5"
        Me.SpreadBottomLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.SpreadBottomLabel.TextAlignment = System.Drawing.StringAlignment.Far
        Me.SpreadBottomLabel.TextLineAlignment = System.Drawing.StringAlignment.Far
        '
        'SpreadTopInput
        '
        '
        '
        '
        Me.SpreadTopInput.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.SpreadTopInput.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SpreadTopInput.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.SpreadTopInput.DisplayFormat = "0.#"
        resources.ApplyResources(Me.SpreadTopInput, "NUD_SWG")
        Me.SpreadTopInput.Increment = 0.1R
        Me.SpreadTopInput.MaxValue = 1000.0R
        Me.SpreadTopInput.MinValue = 0.1R
        Me.SpreadTopInput.Name = "NUD_SWG"
        Me.SpreadTopInput.ShowUpDown = True
        Me.SpreadTopInput.Value = 0.1R
        '
        'SpreadTopLabel
        '
        resources.ApplyResources(Me.SpreadTopLabel, "L4")
        Me.SpreadTopLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SpreadTopLabel.Name = "L4"
        Me.SpreadTopLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.SpreadTopLabel.TextAlignment = System.Drawing.StringAlignment.Far
        Me.SpreadTopLabel.TextLineAlignment = System.Drawing.StringAlignment.Far
        '
        'SpreadRightLabel
        '
        resources.ApplyResources(Me.SpreadRightLabel, "L3")
        Me.SpreadRightLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SpreadRightLabel.Name = "L3"
        Me.SpreadRightLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.SpreadRightLabel.TextAlignment = System.Drawing.StringAlignment.Far
        Me.SpreadRightLabel.TextLineAlignment = System.Drawing.StringAlignment.Far
        '
        'SpreadRightInput
        '
        '
        '
        '
        Me.SpreadRightInput.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.SpreadRightInput.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SpreadRightInput.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.SpreadRightInput.DisplayFormat = "0.#"
        resources.ApplyResources(Me.SpreadRightInput, "NUD_SWP")
        Me.SpreadRightInput.Increment = 0.1R
        Me.SpreadRightInput.MaxValue = 1000.0R
        Me.SpreadRightInput.MinValue = 0.1R
        Me.SpreadRightInput.Name = "NUD_SWP"
        Me.SpreadRightInput.ShowUpDown = True
        Me.SpreadRightInput.Value = 0.1R
        '
        'SpreadBottomInput
        '
        '
        '
        '
        Me.SpreadBottomInput.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.SpreadBottomInput.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SpreadBottomInput.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.SpreadBottomInput.DisplayFormat = "0.#"
        resources.ApplyResources(Me.SpreadBottomInput, "NUD_SWD")
        Me.SpreadBottomInput.Increment = 0.1R
        Me.SpreadBottomInput.MaxValue = 1000.0R
        Me.SpreadBottomInput.MinValue = 0.1R
        Me.SpreadBottomInput.Name = "NUD_SWD"
        Me.SpreadBottomInput.ShowUpDown = True
        Me.SpreadBottomInput.Value = 0.1R
        '
        'SpreadLeftLabel
        '
        resources.ApplyResources(Me.SpreadLeftLabel, "L2")
        Me.SpreadLeftLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SpreadLeftLabel.Name = "L2"
        Me.SpreadLeftLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.SpreadLeftLabel.TextAlignment = System.Drawing.StringAlignment.Far
        Me.SpreadLeftLabel.TextLineAlignment = System.Drawing.StringAlignment.Far
        '
        'SpreadLeftInput
        '
        '
        '
        '
        Me.SpreadLeftInput.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.SpreadLeftInput.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SpreadLeftInput.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.SpreadLeftInput.DisplayFormat = "0.#"
        resources.ApplyResources(Me.SpreadLeftInput, "NUD_SWL")
        Me.SpreadLeftInput.Increment = 0.1R
        Me.SpreadLeftInput.MaxValue = 1000.0R
        Me.SpreadLeftInput.MinValue = 0.1R
        Me.SpreadLeftInput.Name = "NUD_SWL"
        Me.SpreadLeftInput.ShowUpDown = True
        Me.SpreadLeftInput.Value = 0.1R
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
        Me.ProgressBar_Postep.ChunkGradientAngle = 90
        resources.ApplyResources(Me.ProgressBar_Postep, "ProgressBar_Postep")
        Me.ProgressBar_Postep.ForeColor = System.Drawing.Color.White
        Me.ProgressBar_Postep.Name = "ProgressBar_Postep"
        Me.ProgressBar_Postep.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.ProgressBar_Postep.TextVisible = True
        '
        'GroupPanel2
        '
        Me.GroupPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel2.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.GroupPanel2.Controls.Add(Me.TableLayoutPanel3)
        Me.GroupPanel2.DisabledBackColor = System.Drawing.Color.Empty
        Me.GroupPanel2.DrawTitleBox = False
        resources.ApplyResources(Me.GroupPanel2, "GroupPanel2")
        Me.GroupPanel2.Name = "GroupPanel2"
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
        Me.GroupPanel2.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel2.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.LabelX1, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBox_Zakres, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.SB_ZakresStron, 0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'LabelX1
        '
        resources.ApplyResources(Me.LabelX1, "LabelX1")
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.LabelX1.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX1.WordWrap = True
        '
        'TextBox_Zakres
        '
        Me.TextBox_Zakres.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.TextBox_Zakres.Border.Class = "TextBoxBorder"
        Me.TextBox_Zakres.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBox_Zakres.DisabledBackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TextBox_Zakres, "TextBox_Zakres")
        Me.TextBox_Zakres.ForeColor = System.Drawing.Color.Black
        Me.TextBox_Zakres.Name = "TextBox_Zakres"
        '
        'SB_ZakresStron
        '
        Me.SB_ZakresStron.BackColor = System.Drawing.Color.Transparent
        Me.SB_ZakresStron.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_ZakresStron.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_ZakresStron, "SB_ZakresStron")
        Me.SB_ZakresStron.Name = "SB_ZakresStron"
        Me.SB_ZakresStron.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_ZakresStron.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'ChB_Zamknij
        '
        Me.ChB_Zamknij.BackColor = System.Drawing.Color.Transparent
        Me.ChB_Zamknij.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ChB_Zamknij.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ChB_Zamknij, "ChB_Zamknij")
        Me.ChB_Zamknij.Name = "ChB_Zamknij"
        Me.ChB_Zamknij.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.ChB_Zamknij.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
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
        Me.ProgressSpinner.ProgressTextFormat = ""
        Me.ProgressSpinner.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeXP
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
        Me.SuperTooltip1.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        '
        'Dodatkowe_Spadododawacz_OK
        '
        Me.AcceptButton = Me.Button_DodajSpady
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CancelButton = Me.ButtonX_Anuluj
        Me.CaptionFont = New System.Drawing.Font("Tahoma", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.ButtonX_Anuluj)
        Me.Controls.Add(Me.ProgressLayout)
        Me.Controls.Add(Me.ProgressBar_Postep)
        Me.Controls.Add(Me.ChB_Zamknij)
        Me.Controls.Add(Me.GroupPanel2)
        Me.Controls.Add(Me.GroupPanel3)
        Me.Controls.Add(Me.GroupPanel1)
        Me.Controls.Add(Me.Button_DodajSpady)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dodatkowe_Spadododawacz_OK"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.GroupPanel1.ResumeLayout(False)
        Me.GroupPanel3.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        CType(Me.NUD_Spad, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPanel8.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.OuterTopInput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OuterRightInput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OuterBottomInput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OuterLeftInput, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPanel6.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.SpreadTopInput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpreadRightInput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpreadBottomInput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpreadLeftInput, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPanel2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.ProgressLayout.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button_DodajSpady As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents GroupPanel3 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents GroupPanel8 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents GroupPanel6 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents ButtonX_Otworz As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ProgressBar_Postep As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents GroupPanel2 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TextBox_Zakres As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents SB_ZakresStron As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ChB_Zamknij As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SpreadTopInput As DevComponents.Editors.DoubleInput
    Friend WithEvents SpreadRightInput As DevComponents.Editors.DoubleInput
    Friend WithEvents SpreadBottomInput As DevComponents.Editors.DoubleInput
    Friend WithEvents SpreadLeftInput As DevComponents.Editors.DoubleInput
    Friend WithEvents SpreadBottomLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents SpreadTopLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents SpreadRightLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents SpreadLeftLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OuterBottomLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents OuterTopInput As DevComponents.Editors.DoubleInput
    Friend WithEvents OuterTopLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents OuterRightLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents OuterRightInput As DevComponents.Editors.DoubleInput
    Friend WithEvents OuterBottomInput As DevComponents.Editors.DoubleInput
    Friend WithEvents OuterLeftLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents OuterLeftInput As DevComponents.Editors.DoubleInput
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents NUD_Spad As DevComponents.Editors.DoubleInput
    Friend WithEvents SpreadLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents SB_SpadyNad As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SB_RysujSiatke As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ProgressLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ProgressSpinner As DevComponents.DotNetBar.Controls.CircularProgress
    Friend WithEvents ButtonX_Anuluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents SuperTooltip1 As DevComponents.DotNetBar.SuperTooltip
End Class
End Namespace
