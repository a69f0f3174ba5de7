Namespace Impozycjoner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form_WyborKreatora
    Inherits DevComponents.DotNetBar.Office2007Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_WyborKreatora))
        Me.btn_OK = New DevComponents.DotNetBar.ButtonX()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupPanel4 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonX_DwustronnyNiepelnyKB = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_DwustronnyNiepelnyKC = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_JednostronnyK = New DevComponents.DotNetBar.ButtonX()
        Me.GroupPanel3 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonX_DwustronnyPelnyKB = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_DwustronnyPelnyKC = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.GroupPanel2 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.RB_Wyjsciowy_4 = New DevComponents.DotNetBar.ButtonX()
        Me.RB_Wyjsciowy_5 = New DevComponents.DotNetBar.ButtonX()
        Me.RB_Wyjsciowy_6 = New DevComponents.DotNetBar.ButtonX()
        Me.RB_Wyjsciowy_1 = New DevComponents.DotNetBar.ButtonX()
        Me.RB_Wyjsciowy_3 = New DevComponents.DotNetBar.ButtonX()
        Me.RB_Wyjsciowy_2 = New DevComponents.DotNetBar.ButtonX()
        Me.L1 = New System.Windows.Forms.Label()
        Me.GalleryContainer1 = New DevComponents.DotNetBar.GalleryContainer()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.TLP_Strony_Arkusza_Impozycjoner = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel_Strona1_Kreator = New System.Windows.Forms.Panel()
        Me.Panel_Strona2_Kreator = New System.Windows.Forms.Panel()
        Me.GroupPanel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupPanel4.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.GroupPanel3.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.GroupPanel2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.TLP_Strony_Arkusza_Impozycjoner.SuspendLayout()
        Me.SuspendLayout()
        'btn_OK
        Me.btn_OK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_OK.BackColor = System.Drawing.Color.Transparent
        Me.btn_OK.Checked = True
        Me.btn_OK.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btn_OK, "btn_OK")
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        'GroupPanel1
        Me.GroupPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GroupPanel1.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel1.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupPanel1.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel1, "GroupPanel1")
        Me.GroupPanel1.DrawTitleBox = False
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
        Me.GroupPanel1.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        'TableLayoutPanel1
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.GroupPanel4, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonX_JednostronnyK, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupPanel3, 0, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        'GroupPanel4
        Me.GroupPanel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GroupPanel4.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GroupPanel4.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel4.Controls.Add(Me.TableLayoutPanel4)
        Me.GroupPanel4.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel4, "GroupPanel4")
        Me.GroupPanel4.DrawTitleBox = False
        Me.GroupPanel4.Name = "GroupPanel4"
        Me.GroupPanel4.Style.BackColorGradientAngle = 90
        Me.GroupPanel4.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel4.Style.BorderBottomWidth = 1
        Me.GroupPanel4.Style.BorderColor = System.Drawing.Color.Gray
        Me.GroupPanel4.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel4.Style.BorderLeftWidth = 1
        Me.GroupPanel4.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel4.Style.BorderRightWidth = 1
        Me.GroupPanel4.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel4.Style.BorderTopWidth = 1
        Me.GroupPanel4.Style.CornerDiameter = 4
        Me.GroupPanel4.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel4.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel4.Style.TextColor = System.Drawing.Color.Gray
        Me.GroupPanel4.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GroupPanel4.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel4.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel4.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        'TableLayoutPanel4
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.ButtonX_DwustronnyNiepelnyKB, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.ButtonX_DwustronnyNiepelnyKC, 1, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        'ButtonX_DwustronnyNiepelnyKB
        Me.ButtonX_DwustronnyNiepelnyKB.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.ButtonX_DwustronnyNiepelnyKB.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX_DwustronnyNiepelnyKB, "ButtonX_DwustronnyNiepelnyKB")
        Me.ButtonX_DwustronnyNiepelnyKB.ImageTextSpacing = 6
        Me.ButtonX_DwustronnyNiepelnyKB.Name = "ButtonX_DwustronnyNiepelnyKB"
        Me.ButtonX_DwustronnyNiepelnyKB.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX_DwustronnyNiepelnyKB.Symbol = ""
        Me.ButtonX_DwustronnyNiepelnyKB.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        'ButtonX_DwustronnyNiepelnyKC
        Me.ButtonX_DwustronnyNiepelnyKC.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.ButtonX_DwustronnyNiepelnyKC.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX_DwustronnyNiepelnyKC, "ButtonX_DwustronnyNiepelnyKC")
        Me.ButtonX_DwustronnyNiepelnyKC.ImageTextSpacing = 12
        Me.ButtonX_DwustronnyNiepelnyKC.Name = "ButtonX_DwustronnyNiepelnyKC"
        Me.ButtonX_DwustronnyNiepelnyKC.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX_DwustronnyNiepelnyKC.Symbol = ""
        Me.ButtonX_DwustronnyNiepelnyKC.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        'ButtonX_JednostronnyK
        Me.ButtonX_JednostronnyK.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.ButtonX_JednostronnyK.Checked = True
        Me.ButtonX_JednostronnyK.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX_JednostronnyK, "ButtonX_JednostronnyK")
        Me.ButtonX_JednostronnyK.ImageTextSpacing = 5
        Me.ButtonX_JednostronnyK.Name = "ButtonX_JednostronnyK"
        Me.ButtonX_JednostronnyK.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX_JednostronnyK.SymbolSize = 18.0!
        'GroupPanel3
        Me.GroupPanel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GroupPanel3.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GroupPanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel3.Controls.Add(Me.TableLayoutPanel3)
        Me.GroupPanel3.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel3, "GroupPanel3")
        Me.GroupPanel3.DrawTitleBox = False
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
        'TableLayoutPanel3
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonX_DwustronnyPelnyKB, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonX_DwustronnyPelnyKC, 1, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        'ButtonX_DwustronnyPelnyKB
        Me.ButtonX_DwustronnyPelnyKB.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.ButtonX_DwustronnyPelnyKB.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX_DwustronnyPelnyKB, "ButtonX_DwustronnyPelnyKB")
        Me.ButtonX_DwustronnyPelnyKB.ImageTextSpacing = 6
        Me.ButtonX_DwustronnyPelnyKB.Name = "ButtonX_DwustronnyPelnyKB"
        Me.ButtonX_DwustronnyPelnyKB.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX_DwustronnyPelnyKB.Symbol = ""
        Me.ButtonX_DwustronnyPelnyKB.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        'ButtonX_DwustronnyPelnyKC
        Me.ButtonX_DwustronnyPelnyKC.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.ButtonX_DwustronnyPelnyKC.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX_DwustronnyPelnyKC, "ButtonX_DwustronnyPelnyKC")
        Me.ButtonX_DwustronnyPelnyKC.ImageTextSpacing = 12
        Me.ButtonX_DwustronnyPelnyKC.Name = "ButtonX_DwustronnyPelnyKC"
        Me.ButtonX_DwustronnyPelnyKC.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX_DwustronnyPelnyKC.Symbol = ""
        Me.ButtonX_DwustronnyPelnyKC.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        'ButtonX_Anuluj
        Me.ButtonX_Anuluj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Anuluj.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_Anuluj.Checked = True
        Me.ButtonX_Anuluj.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.ButtonX_Anuluj, "ButtonX_Anuluj")
        Me.ButtonX_Anuluj.Name = "ButtonX_Anuluj"
        Me.ButtonX_Anuluj.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        'GroupPanel2
        Me.GroupPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GroupPanel2.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GroupPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel2.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupPanel2.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel2, "GroupPanel2")
        Me.GroupPanel2.DrawTitleBox = False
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
        Me.GroupPanel2.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel2.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        'TableLayoutPanel2
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.RB_Wyjsciowy_4, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.RB_Wyjsciowy_5, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.RB_Wyjsciowy_6, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.RB_Wyjsciowy_1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.RB_Wyjsciowy_3, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.RB_Wyjsciowy_2, 0, 1)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        'RB_Wyjsciowy_4
        Me.RB_Wyjsciowy_4.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.RB_Wyjsciowy_4.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.RB_Wyjsciowy_4, "RB_Wyjsciowy_4")
        Me.RB_Wyjsciowy_4.ImageTextSpacing = 10
        Me.RB_Wyjsciowy_4.Name = "RB_Wyjsciowy_4"
        Me.RB_Wyjsciowy_4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RB_Wyjsciowy_4.Symbol = ""
        Me.RB_Wyjsciowy_4.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        'RB_Wyjsciowy_5
        Me.RB_Wyjsciowy_5.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.RB_Wyjsciowy_5.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.RB_Wyjsciowy_5, "RB_Wyjsciowy_5")
        Me.RB_Wyjsciowy_5.ImageTextSpacing = 10
        Me.RB_Wyjsciowy_5.Name = "RB_Wyjsciowy_5"
        Me.RB_Wyjsciowy_5.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RB_Wyjsciowy_5.Symbol = ""
        Me.RB_Wyjsciowy_5.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        'RB_Wyjsciowy_6
        Me.RB_Wyjsciowy_6.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.RB_Wyjsciowy_6.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.RB_Wyjsciowy_6, "RB_Wyjsciowy_6")
        Me.RB_Wyjsciowy_6.ImageTextSpacing = 10
        Me.RB_Wyjsciowy_6.Name = "RB_Wyjsciowy_6"
        Me.RB_Wyjsciowy_6.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RB_Wyjsciowy_6.Symbol = ""
        Me.RB_Wyjsciowy_6.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        'RB_Wyjsciowy_1
        Me.RB_Wyjsciowy_1.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.RB_Wyjsciowy_1.Checked = True
        Me.RB_Wyjsciowy_1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.RB_Wyjsciowy_1, "RB_Wyjsciowy_1")
        Me.RB_Wyjsciowy_1.ImageTextSpacing = 10
        Me.RB_Wyjsciowy_1.Name = "RB_Wyjsciowy_1"
        Me.RB_Wyjsciowy_1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RB_Wyjsciowy_1.Symbol = ""
        Me.RB_Wyjsciowy_1.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        'RB_Wyjsciowy_3
        Me.RB_Wyjsciowy_3.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.RB_Wyjsciowy_3.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.RB_Wyjsciowy_3, "RB_Wyjsciowy_3")
        Me.RB_Wyjsciowy_3.ImageTextSpacing = 10
        Me.RB_Wyjsciowy_3.Name = "RB_Wyjsciowy_3"
        Me.RB_Wyjsciowy_3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RB_Wyjsciowy_3.Symbol = ""
        Me.RB_Wyjsciowy_3.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        'RB_Wyjsciowy_2
        Me.RB_Wyjsciowy_2.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.RB_Wyjsciowy_2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.RB_Wyjsciowy_2, "RB_Wyjsciowy_2")
        Me.RB_Wyjsciowy_2.ImageTextSpacing = 10
        Me.RB_Wyjsciowy_2.Name = "RB_Wyjsciowy_2"
        Me.RB_Wyjsciowy_2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RB_Wyjsciowy_2.Symbol = ""
        Me.RB_Wyjsciowy_2.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        'L1
        resources.ApplyResources(Me.L1, "L1")
        Me.L1.ForeColor = System.Drawing.Color.Black
        Me.L1.Name = "L1"
        'GalleryContainer1
        Me.GalleryContainer1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GalleryContainer1.EnableGalleryPopup = False
        Me.GalleryContainer1.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.GalleryContainer1.MinimumSize = New System.Drawing.Size(150, 200)
        Me.GalleryContainer1.MultiLine = False
        Me.GalleryContainer1.Name = "GalleryContainer1"
        Me.GalleryContainer1.PopupUsesStandardScrollbars = False
        Me.GalleryContainer1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        'TableLayoutPanel5
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel6, 0, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.GroupPanel2, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.L1, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.GroupPanel1, 0, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        'TableLayoutPanel6
        resources.ApplyResources(Me.TableLayoutPanel6, "TableLayoutPanel6")
        Me.TableLayoutPanel6.Controls.Add(Me.ButtonX_Anuluj, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.btn_OK, 1, 0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        'TableLayoutPanel7
        resources.ApplyResources(Me.TableLayoutPanel7, "TableLayoutPanel7")
        Me.TableLayoutPanel7.Controls.Add(Me.TableLayoutPanel9, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.TableLayoutPanel5, 1, 0)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        'TableLayoutPanel9
        resources.ApplyResources(Me.TableLayoutPanel9, "TableLayoutPanel9")
        Me.TableLayoutPanel9.Controls.Add(Me.TLP_Strony_Arkusza_Impozycjoner, 0, 0)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        'TLP_Strony_Arkusza_Impozycjoner
        resources.ApplyResources(Me.TLP_Strony_Arkusza_Impozycjoner, "TLP_Strony_Arkusza_Impozycjoner")
        Me.TLP_Strony_Arkusza_Impozycjoner.Controls.Add(Me.Panel_Strona1_Kreator, 0, 0)
        Me.TLP_Strony_Arkusza_Impozycjoner.Controls.Add(Me.Panel_Strona2_Kreator, 1, 0)
        Me.TLP_Strony_Arkusza_Impozycjoner.Name = "TLP_Strony_Arkusza_Impozycjoner"
        'Panel_Strona1_Kreator
        resources.ApplyResources(Me.Panel_Strona1_Kreator, "Panel_Strona1_Kreator")
        Me.Panel_Strona1_Kreator.Name = "Panel_Strona1_Kreator"
        'Panel_Strona2_Kreator
        resources.ApplyResources(Me.Panel_Strona2_Kreator, "Panel_Strona2_Kreator")
        Me.Panel_Strona2_Kreator.Name = "Panel_Strona2_Kreator"
        'Form_WyborKreatora
        Me.AcceptButton = Me.btn_OK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.ButtonX_Anuluj
        Me.CaptionFont = New System.Drawing.Font("Segoe UI", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.TableLayoutPanel7)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_WyborKreatora"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopMost = True
        Me.TopRightCornerSize = 0
        Me.GroupPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.GroupPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.GroupPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TLP_Strony_Arkusza_Impozycjoner.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_OK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents ButtonX_Anuluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GroupPanel2 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents L1 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonX_JednostronnyK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_DwustronnyPelnyKB As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_DwustronnyPelnyKC As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_DwustronnyNiepelnyKB As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_DwustronnyNiepelnyKC As DevComponents.DotNetBar.ButtonX
    Friend WithEvents RB_Wyjsciowy_4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents RB_Wyjsciowy_5 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents RB_Wyjsciowy_6 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents RB_Wyjsciowy_1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents RB_Wyjsciowy_3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents RB_Wyjsciowy_2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GalleryContainer1 As DevComponents.DotNetBar.GalleryContainer
    Friend WithEvents GroupPanel3 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents GroupPanel4 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TLP_Strony_Arkusza_Impozycjoner As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel_Strona1_Kreator As System.Windows.Forms.Panel
    Friend WithEvents Panel_Strona2_Kreator As System.Windows.Forms.Panel
End Class
End Namespace
