Namespace Impozycjoner
Partial Class Dodatkowe_Falcownica_OK
    Inherits DevComponents.DotNetBar.Office2007Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As New System.ComponentModel.ComponentResourceManager(GetType(Dodatkowe_Falcownica_OK))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.ProgressBar_Postep = New DevComponents.DotNetBar.Controls.ProgressBarX
        Me.Button_Falcuj = New DevComponents.DotNetBar.ButtonX
        Me.GP_Parametry = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape6 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape5 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape4 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape3 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.RectangleShape2 = New Microsoft.VisualBasic.PowerPacks.RectangleShape
        Me.RectangleShape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel
        Me.Button_KolorZnacznikaFalcu = New DevComponents.DotNetBar.ButtonX
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel
        Me.ZnacznikiFalcOdleglosc = New DevComponents.Editors.DoubleInput
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX
        Me.ZnacznikiFalcGrubosc = New DevComponents.Editors.DoubleInput
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX
        Me.Button_Otworz = New DevComponents.DotNetBar.ButtonX
        Me.GP_PDF = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.GP_Polozenie = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.RB_Symetrycznie = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.RB_BezParzystych = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.RB_JakNieparzyste = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.GB_SymetrycznieDoNieparzystych = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel
        Me.RB_Sym_PoziomePionowe = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.RB_Sym_Pionowe = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.RB_Sym_Poziome = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX
        Me.PI6 = New DevComponents.Editors.DoubleInput
        Me.PI3 = New DevComponents.Editors.DoubleInput
        Me.PI4 = New DevComponents.Editors.DoubleInput
        Me.PI5 = New DevComponents.Editors.DoubleInput
        Me.PI1 = New DevComponents.Editors.DoubleInput
        Me.PI2 = New DevComponents.Editors.DoubleInput
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.PZ6 = New DevComponents.Editors.DoubleInput
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX
        Me.PZ5 = New DevComponents.Editors.DoubleInput
        Me.PZ4 = New DevComponents.Editors.DoubleInput
        Me.PZ3 = New DevComponents.Editors.DoubleInput
        Me.PZ2 = New DevComponents.Editors.DoubleInput
        Me.PZ1 = New DevComponents.Editors.DoubleInput
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel
        Me.ListaSchematow = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.ButtonX_Zapisz = New DevComponents.DotNetBar.ButtonX
        Me.ButtonX_Usun = New DevComponents.DotNetBar.ButtonX
        Me.ButtonX_Test = New DevComponents.DotNetBar.ButtonX
        Me.ChB_Zamknij = New DevComponents.DotNetBar.Controls.SwitchButton
        Me.TLP = New System.Windows.Forms.TableLayoutPanel
        Me.CP = New DevComponents.DotNetBar.Controls.CircularProgress
        Me.ButtonX_Anuluj = New DevComponents.DotNetBar.ButtonX
        Me.SuperTooltip1 = New DevComponents.DotNetBar.SuperTooltip
        Me.GP_Parametry.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        CType(Me.ZnacznikiFalcOdleglosc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZnacznikiFalcGrubosc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GP_PDF.SuspendLayout()
        Me.GP_Polozenie.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.GroupPanel1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.GB_SymetrycznieDoNieparzystych.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.PI6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PI3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PI4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PI5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PI1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PI2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.PZ6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PZ5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PZ4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PZ3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PZ2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PZ1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel4.SuspendLayout()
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
        Me.ProgressBar_Postep.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.ProgressBar_Postep.TextVisible = True
        '
        'Button_Falcuj
        '
        Me.Button_Falcuj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_Falcuj.BackColor = System.Drawing.Color.Transparent
        Me.Button_Falcuj.Checked = True
        Me.Button_Falcuj.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.Button_Falcuj, "Button_Falcuj")
        Me.Button_Falcuj.Name = "Button_Falcuj"
        Me.Button_Falcuj.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'GP_Parametry
        '
        Me.GP_Parametry.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        '
        '
        '
        Me.GP_Parametry.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_Parametry.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.GP_Parametry.Controls.Add(Me.TableLayoutPanel10)
        Me.GP_Parametry.DisabledBackColor = System.Drawing.Color.Empty
        Me.GP_Parametry.DrawTitleBox = False
        resources.ApplyResources(Me.GP_Parametry, "GP_Parametry")
        Me.GP_Parametry.Name = "GP_Parametry"
        '
        '
        '
        Me.GP_Parametry.Style.BackColorGradientAngle = 90
        Me.GP_Parametry.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Parametry.Style.BorderBottomWidth = 1
        Me.GP_Parametry.Style.BorderColor = System.Drawing.Color.Gray
        Me.GP_Parametry.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Parametry.Style.BorderLeftWidth = 1
        Me.GP_Parametry.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Parametry.Style.BorderRightWidth = 1
        Me.GP_Parametry.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Parametry.Style.BorderTopWidth = 1
        Me.GP_Parametry.Style.CornerDiameter = 4
        Me.GP_Parametry.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GP_Parametry.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GP_Parametry.Style.TextColor = System.Drawing.Color.Gray
        Me.GP_Parametry.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GP_Parametry.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GP_Parametry.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel10
        '
        resources.ApplyResources(Me.TableLayoutPanel10, "TableLayoutPanel10")
        Me.TableLayoutPanel10.Controls.Add(Me.Panel1, 1, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.TableLayoutPanel9, 0, 0)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.LabelX11)
        Me.Panel1.Controls.Add(Me.LabelX10)
        Me.Panel1.Controls.Add(Me.LabelX9)
        Me.Panel1.Controls.Add(Me.LabelX8)
        Me.Panel1.Controls.Add(Me.LabelX4)
        Me.Panel1.Controls.Add(Me.ShapeContainer2)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'LabelX11
        '
        resources.ApplyResources(Me.LabelX11, "LabelX11")
        '
        '
        '
        Me.LabelX11.BackgroundStyle.BackColor = System.Drawing.Color.Transparent
        Me.LabelX11.BackgroundStyle.BackColor2 = System.Drawing.Color.Transparent
        Me.LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX11.ForeColor = System.Drawing.Color.Black
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'LabelX10
        '
        resources.ApplyResources(Me.LabelX10, "LabelX10")
        Me.LabelX10.BackColor = System.Drawing.Color.Gainsboro
        '
        '
        '
        Me.LabelX10.BackgroundStyle.BackColor = System.Drawing.Color.Transparent
        Me.LabelX10.BackgroundStyle.BackColor2 = System.Drawing.Color.Transparent
        Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX10.ForeColor = System.Drawing.Color.Black
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'LabelX9
        '
        resources.ApplyResources(Me.LabelX9, "LabelX9")
        Me.LabelX9.BackColor = System.Drawing.Color.Gainsboro
        '
        '
        '
        Me.LabelX9.BackgroundStyle.BackColor = System.Drawing.Color.Transparent
        Me.LabelX9.BackgroundStyle.BackColor2 = System.Drawing.Color.Transparent
        Me.LabelX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX9.ForeColor = System.Drawing.Color.DarkGray
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'LabelX8
        '
        resources.ApplyResources(Me.LabelX8, "LabelX8")
        Me.LabelX8.BackColor = System.Drawing.Color.Gainsboro
        '
        '
        '
        Me.LabelX8.BackgroundStyle.BackColor = System.Drawing.Color.Transparent
        Me.LabelX8.BackgroundStyle.BackColor2 = System.Drawing.Color.Transparent
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX8.ForeColor = System.Drawing.Color.Black
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'LabelX4
        '
        resources.ApplyResources(Me.LabelX4, "LabelX4")
        Me.LabelX4.BackColor = System.Drawing.Color.DarkGray
        '
        '
        '
        Me.LabelX4.BackgroundStyle.BackColor = System.Drawing.Color.Transparent
        Me.LabelX4.BackgroundStyle.BackColor2 = System.Drawing.Color.Transparent
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.ForeColor = System.Drawing.Color.Black
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'ShapeContainer2
        '
        resources.ApplyResources(Me.ShapeContainer2, "ShapeContainer2")
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape6, Me.LineShape5, Me.LineShape4, Me.LineShape3, Me.LineShape2, Me.LineShape1, Me.RectangleShape2, Me.RectangleShape1})
        Me.ShapeContainer2.TabStop = False
        '
        'LineShape6
        '
        resources.ApplyResources(Me.LineShape6, "LineShape6")
        Me.LineShape6.Name = "LineShape6"
        '
        'LineShape5
        '
        resources.ApplyResources(Me.LineShape5, "LineShape5")
        Me.LineShape5.Name = "LineShape5"
        '
        'LineShape4
        '
        resources.ApplyResources(Me.LineShape4, "LineShape4")
        Me.LineShape4.Name = "LineShape4"
        '
        'LineShape3
        '
        resources.ApplyResources(Me.LineShape3, "LineShape3")
        Me.LineShape3.Name = "LineShape3"
        '
        'LineShape2
        '
        resources.ApplyResources(Me.LineShape2, "LineShape2")
        Me.LineShape2.Name = "LineShape2"
        '
        'LineShape1
        '
        resources.ApplyResources(Me.LineShape1, "LineShape1")
        Me.LineShape1.Name = "LineShape1"
        '
        'RectangleShape2
        '
        resources.ApplyResources(Me.RectangleShape2, "RectangleShape2")
        Me.RectangleShape2.Name = "RectangleShape2"
        '
        'RectangleShape1
        '
        resources.ApplyResources(Me.RectangleShape1, "RectangleShape1")
        Me.RectangleShape1.Name = "RectangleShape1"
        '
        'TableLayoutPanel9
        '
        resources.ApplyResources(Me.TableLayoutPanel9, "TableLayoutPanel9")
        Me.TableLayoutPanel9.Controls.Add(Me.Button_KolorZnacznikaFalcu, 0, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.TableLayoutPanel8, 0, 0)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        '
        'Button_KolorZnacznikaFalcu
        '
        Me.Button_KolorZnacznikaFalcu.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_KolorZnacznikaFalcu.BackColor = System.Drawing.Color.Transparent
        Me.Button_KolorZnacznikaFalcu.Checked = True
        Me.Button_KolorZnacznikaFalcu.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.Button_KolorZnacznikaFalcu, "Button_KolorZnacznikaFalcu")
        Me.Button_KolorZnacznikaFalcu.Name = "Button_KolorZnacznikaFalcu"
        Me.Button_KolorZnacznikaFalcu.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor
        Me.Button_KolorZnacznikaFalcu.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'TableLayoutPanel8
        '
        resources.ApplyResources(Me.TableLayoutPanel8, "TableLayoutPanel8")
        Me.TableLayoutPanel8.Controls.Add(Me.ZnacznikiFalcOdleglosc, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.LabelX3, 0, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.ZnacznikiFalcGrubosc, 1, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.LabelX7, 0, 0)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        '
        'ZnacznikiFalcOdleglosc
        '
        '
        '
        '
        Me.ZnacznikiFalcOdleglosc.BackgroundStyle.Class = "TextBoxBorder"
        Me.ZnacznikiFalcOdleglosc.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ZnacznikiFalcOdleglosc.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        resources.ApplyResources(Me.ZnacznikiFalcOdleglosc, "ZnacznikiFalcOdleglosc")
        Me.ZnacznikiFalcOdleglosc.Increment = 0.1
        Me.ZnacznikiFalcOdleglosc.MaxValue = 50000
        Me.ZnacznikiFalcOdleglosc.MinValue = -50000
        Me.ZnacznikiFalcOdleglosc.Name = "ZnacznikiFalcOdleglosc"
        Me.ZnacznikiFalcOdleglosc.ShowUpDown = True
        Me.ZnacznikiFalcOdleglosc.Value = 1
        '
        'LabelX3
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX3, "LabelX3")
        Me.LabelX3.ForeColor = System.Drawing.Color.DarkGray
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'ZnacznikiFalcGrubosc
        '
        '
        '
        '
        Me.ZnacznikiFalcGrubosc.BackgroundStyle.Class = "TextBoxBorder"
        Me.ZnacznikiFalcGrubosc.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ZnacznikiFalcGrubosc.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        resources.ApplyResources(Me.ZnacznikiFalcGrubosc, "ZnacznikiFalcGrubosc")
        Me.ZnacznikiFalcGrubosc.Increment = 0.1
        Me.ZnacznikiFalcGrubosc.MaxValue = 100
        Me.ZnacznikiFalcGrubosc.MinValue = 0.1
        Me.ZnacznikiFalcGrubosc.Name = "ZnacznikiFalcGrubosc"
        Me.ZnacznikiFalcGrubosc.ShowUpDown = True
        Me.ZnacznikiFalcGrubosc.Value = 0.5
        '
        'LabelX7
        '
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX7, "LabelX7")
        Me.LabelX7.ForeColor = System.Drawing.Color.DarkGray
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'Button_Otworz
        '
        Me.Button_Otworz.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_Otworz.BackColor = System.Drawing.Color.Transparent
        Me.Button_Otworz.Checked = True
        Me.Button_Otworz.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.Button_Otworz, "Button_Otworz")
        Me.Button_Otworz.Name = "Button_Otworz"
        Me.Button_Otworz.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'GP_PDF
        '
        Me.GP_PDF.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        '
        '
        '
        Me.GP_PDF.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_PDF.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.GP_PDF.Controls.Add(Me.Button_Otworz)
        Me.GP_PDF.DisabledBackColor = System.Drawing.Color.Empty
        Me.GP_PDF.DrawTitleBox = False
        resources.ApplyResources(Me.GP_PDF, "GP_PDF")
        Me.GP_PDF.Name = "GP_PDF"
        '
        '
        '
        Me.GP_PDF.Style.BackColorGradientAngle = 90
        Me.GP_PDF.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_PDF.Style.BorderBottomWidth = 1
        Me.GP_PDF.Style.BorderColor = System.Drawing.Color.Gray
        Me.GP_PDF.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_PDF.Style.BorderLeftWidth = 1
        Me.GP_PDF.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_PDF.Style.BorderRightWidth = 1
        Me.GP_PDF.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_PDF.Style.BorderTopWidth = 1
        Me.GP_PDF.Style.CornerDiameter = 4
        Me.GP_PDF.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GP_PDF.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GP_PDF.Style.TextColor = System.Drawing.Color.Gray
        Me.GP_PDF.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GP_PDF.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GP_PDF.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GP_PDF.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'GP_Polozenie
        '
        Me.GP_Polozenie.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        '
        '
        '
        Me.GP_Polozenie.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_Polozenie.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.GP_Polozenie.Controls.Add(Me.TableLayoutPanel7)
        Me.GP_Polozenie.DisabledBackColor = System.Drawing.Color.Empty
        Me.GP_Polozenie.DrawTitleBox = False
        resources.ApplyResources(Me.GP_Polozenie, "GP_Polozenie")
        Me.GP_Polozenie.Name = "GP_Polozenie"
        '
        '
        '
        Me.GP_Polozenie.Style.BackColorGradientAngle = 90
        Me.GP_Polozenie.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Polozenie.Style.BorderBottomWidth = 1
        Me.GP_Polozenie.Style.BorderColor = System.Drawing.Color.Gray
        Me.GP_Polozenie.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Polozenie.Style.BorderLeftWidth = 1
        Me.GP_Polozenie.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Polozenie.Style.BorderRightWidth = 1
        Me.GP_Polozenie.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Polozenie.Style.BorderTopWidth = 1
        Me.GP_Polozenie.Style.CornerDiameter = 4
        Me.GP_Polozenie.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GP_Polozenie.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GP_Polozenie.Style.TextColor = System.Drawing.Color.Gray
        Me.GP_Polozenie.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GP_Polozenie.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GP_Polozenie.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel7
        '
        resources.ApplyResources(Me.TableLayoutPanel7, "TableLayoutPanel7")
        Me.TableLayoutPanel7.Controls.Add(Me.TableLayoutPanel6, 0, 4)
        Me.TableLayoutPanel7.Controls.Add(Me.LabelX1, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.TableLayoutPanel2, 0, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.LabelX2, 0, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.TableLayoutPanel1, 0, 1)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        '
        'TableLayoutPanel6
        '
        resources.ApplyResources(Me.TableLayoutPanel6, "TableLayoutPanel6")
        Me.TableLayoutPanel6.Controls.Add(Me.GroupPanel1, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.GB_SymetrycznieDoNieparzystych, 1, 0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'GroupPanel1
        '
        Me.GroupPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        '
        '
        '
        Me.GroupPanel1.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.GroupPanel1.Controls.Add(Me.TableLayoutPanel3)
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
        Me.GroupPanel1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.RB_Symetrycznie, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.RB_BezParzystych, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.RB_JakNieparzyste, 0, 1)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'RB_Symetrycznie
        '
        resources.ApplyResources(Me.RB_Symetrycznie, "RB_Symetrycznie")
        '
        '
        '
        Me.RB_Symetrycznie.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RB_Symetrycznie.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.RB_Symetrycznie.Name = "RB_Symetrycznie"
        Me.RB_Symetrycznie.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'RB_BezParzystych
        '
        resources.ApplyResources(Me.RB_BezParzystych, "RB_BezParzystych")
        '
        '
        '
        Me.RB_BezParzystych.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RB_BezParzystych.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.RB_BezParzystych.Checked = True
        Me.RB_BezParzystych.CheckState = System.Windows.Forms.CheckState.Checked
        Me.RB_BezParzystych.CheckValue = "True"
        Me.RB_BezParzystych.Name = "RB_BezParzystych"
        Me.RB_BezParzystych.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'RB_JakNieparzyste
        '
        resources.ApplyResources(Me.RB_JakNieparzyste, "RB_JakNieparzyste")
        '
        '
        '
        Me.RB_JakNieparzyste.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RB_JakNieparzyste.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.RB_JakNieparzyste.Name = "RB_JakNieparzyste"
        Me.RB_JakNieparzyste.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'GB_SymetrycznieDoNieparzystych
        '
        Me.GB_SymetrycznieDoNieparzystych.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.GB_SymetrycznieDoNieparzystych.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GB_SymetrycznieDoNieparzystych.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.GB_SymetrycznieDoNieparzystych.Controls.Add(Me.TableLayoutPanel5)
        Me.GB_SymetrycznieDoNieparzystych.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GB_SymetrycznieDoNieparzystych, "GB_SymetrycznieDoNieparzystych")
        Me.GB_SymetrycznieDoNieparzystych.DrawTitleBox = False
        Me.GB_SymetrycznieDoNieparzystych.Name = "GB_SymetrycznieDoNieparzystych"
        '
        '
        '
        Me.GB_SymetrycznieDoNieparzystych.Style.BackColorGradientAngle = 90
        Me.GB_SymetrycznieDoNieparzystych.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GB_SymetrycznieDoNieparzystych.Style.BorderBottomWidth = 1
        Me.GB_SymetrycznieDoNieparzystych.Style.BorderColor = System.Drawing.Color.Gray
        Me.GB_SymetrycznieDoNieparzystych.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GB_SymetrycznieDoNieparzystych.Style.BorderLeftWidth = 1
        Me.GB_SymetrycznieDoNieparzystych.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GB_SymetrycznieDoNieparzystych.Style.BorderRightWidth = 1
        Me.GB_SymetrycznieDoNieparzystych.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GB_SymetrycznieDoNieparzystych.Style.BorderTopWidth = 1
        Me.GB_SymetrycznieDoNieparzystych.Style.CornerDiameter = 4
        Me.GB_SymetrycznieDoNieparzystych.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GB_SymetrycznieDoNieparzystych.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GB_SymetrycznieDoNieparzystych.Style.TextColor = System.Drawing.Color.Gray
        Me.GB_SymetrycznieDoNieparzystych.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GB_SymetrycznieDoNieparzystych.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GB_SymetrycznieDoNieparzystych.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel5
        '
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.RB_Sym_PoziomePionowe, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.RB_Sym_Pionowe, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.RB_Sym_Poziome, 0, 1)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'RB_Sym_PoziomePionowe
        '
        resources.ApplyResources(Me.RB_Sym_PoziomePionowe, "RB_Sym_PoziomePionowe")
        '
        '
        '
        Me.RB_Sym_PoziomePionowe.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RB_Sym_PoziomePionowe.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.RB_Sym_PoziomePionowe.Name = "RB_Sym_PoziomePionowe"
        Me.RB_Sym_PoziomePionowe.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'RB_Sym_Pionowe
        '
        resources.ApplyResources(Me.RB_Sym_Pionowe, "RB_Sym_Pionowe")
        '
        '
        '
        Me.RB_Sym_Pionowe.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RB_Sym_Pionowe.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.RB_Sym_Pionowe.Checked = True
        Me.RB_Sym_Pionowe.CheckState = System.Windows.Forms.CheckState.Checked
        Me.RB_Sym_Pionowe.CheckValue = "True"
        Me.RB_Sym_Pionowe.Name = "RB_Sym_Pionowe"
        Me.RB_Sym_Pionowe.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'RB_Sym_Poziome
        '
        resources.ApplyResources(Me.RB_Sym_Poziome, "RB_Sym_Poziome")
        '
        '
        '
        Me.RB_Sym_Poziome.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RB_Sym_Poziome.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.RB_Sym_Poziome.Name = "RB_Sym_Poziome"
        Me.RB_Sym_Poziome.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'LabelX1
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX1, "LabelX1")
        Me.LabelX1.ForeColor = System.Drawing.Color.DarkGray
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.LabelX6, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.PI6, 6, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.PI3, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.PI4, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.PI5, 5, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.PI1, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.PI2, 2, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'LabelX6
        '
        resources.ApplyResources(Me.LabelX6, "LabelX6")
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.ForeColor = System.Drawing.Color.DarkGray
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.LabelX6.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'PI6
        '
        Me.PI6.AllowEmptyState = False
        '
        '
        '
        Me.PI6.BackgroundStyle.Class = "TextBoxBorder"
        Me.PI6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.PI6.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.PI6.DisplayFormat = "0.00"
        Me.PI6.Increment = 0.1
        resources.ApplyResources(Me.PI6, "PI6")
        Me.PI6.MaxValue = 50000
        Me.PI6.MinValue = 0
        Me.PI6.Name = "PI6"
        Me.PI6.ShowUpDown = True
        '
        'PI3
        '
        Me.PI3.AllowEmptyState = False
        '
        '
        '
        Me.PI3.BackgroundStyle.Class = "TextBoxBorder"
        Me.PI3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.PI3.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.PI3.DisplayFormat = "0.00"
        Me.PI3.Increment = 0.1
        resources.ApplyResources(Me.PI3, "PI3")
        Me.PI3.MaxValue = 50000
        Me.PI3.MinValue = 0
        Me.PI3.Name = "PI3"
        Me.PI3.ShowUpDown = True
        '
        'PI4
        '
        Me.PI4.AllowEmptyState = False
        '
        '
        '
        Me.PI4.BackgroundStyle.Class = "TextBoxBorder"
        Me.PI4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.PI4.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.PI4.DisplayFormat = "0.00"
        Me.PI4.Increment = 0.1
        resources.ApplyResources(Me.PI4, "PI4")
        Me.PI4.MaxValue = 50000
        Me.PI4.MinValue = 0
        Me.PI4.Name = "PI4"
        Me.PI4.ShowUpDown = True
        '
        'PI5
        '
        Me.PI5.AllowEmptyState = False
        '
        '
        '
        Me.PI5.BackgroundStyle.Class = "TextBoxBorder"
        Me.PI5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.PI5.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.PI5.DisplayFormat = "0.00"
        Me.PI5.Increment = 0.1
        resources.ApplyResources(Me.PI5, "PI5")
        Me.PI5.MaxValue = 50000
        Me.PI5.MinValue = 0
        Me.PI5.Name = "PI5"
        Me.PI5.ShowUpDown = True
        '
        'PI1
        '
        Me.PI1.AllowEmptyState = False
        '
        '
        '
        Me.PI1.BackgroundStyle.Class = "TextBoxBorder"
        Me.PI1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.PI1.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.PI1.DisplayFormat = "0.00"
        Me.PI1.Increment = 0.1
        resources.ApplyResources(Me.PI1, "PI1")
        Me.PI1.MaxValue = 50000
        Me.PI1.MinValue = 0
        Me.PI1.Name = "PI1"
        Me.PI1.ShowUpDown = True
        '
        'PI2
        '
        Me.PI2.AllowEmptyState = False
        '
        '
        '
        Me.PI2.BackgroundStyle.Class = "TextBoxBorder"
        Me.PI2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.PI2.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.PI2.DisplayFormat = "0.00"
        Me.PI2.Increment = 0.1
        resources.ApplyResources(Me.PI2, "PI2")
        Me.PI2.MaxValue = 50000
        Me.PI2.MinValue = 0
        Me.PI2.Name = "PI2"
        Me.PI2.ShowUpDown = True
        '
        'LabelX2
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX2, "LabelX2")
        Me.LabelX2.ForeColor = System.Drawing.Color.DarkGray
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.PZ6, 6, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX5, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PZ5, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PZ4, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PZ3, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PZ2, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PZ1, 1, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'PZ6
        '
        Me.PZ6.AllowEmptyState = False
        '
        '
        '
        Me.PZ6.BackgroundStyle.Class = "TextBoxBorder"
        Me.PZ6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.PZ6.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.PZ6.DisplayFormat = "0.00"
        Me.PZ6.Increment = 0.1
        resources.ApplyResources(Me.PZ6, "PZ6")
        Me.PZ6.MaxValue = 50000
        Me.PZ6.MinValue = 0
        Me.PZ6.Name = "PZ6"
        Me.PZ6.ShowUpDown = True
        '
        'LabelX5
        '
        resources.ApplyResources(Me.LabelX5, "LabelX5")
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.ForeColor = System.Drawing.Color.DarkGray
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.LabelX5.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'PZ5
        '
        Me.PZ5.AllowEmptyState = False
        '
        '
        '
        Me.PZ5.BackgroundStyle.Class = "TextBoxBorder"
        Me.PZ5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.PZ5.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.PZ5.DisplayFormat = "0.00"
        Me.PZ5.Increment = 0.1
        resources.ApplyResources(Me.PZ5, "PZ5")
        Me.PZ5.MaxValue = 50000
        Me.PZ5.MinValue = 0
        Me.PZ5.Name = "PZ5"
        Me.PZ5.ShowUpDown = True
        '
        'PZ4
        '
        Me.PZ4.AllowEmptyState = False
        '
        '
        '
        Me.PZ4.BackgroundStyle.Class = "TextBoxBorder"
        Me.PZ4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.PZ4.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.PZ4.DisplayFormat = "0.00"
        Me.PZ4.Increment = 0.1
        resources.ApplyResources(Me.PZ4, "PZ4")
        Me.PZ4.MaxValue = 50000
        Me.PZ4.MinValue = 0
        Me.PZ4.Name = "PZ4"
        Me.PZ4.ShowUpDown = True
        '
        'PZ3
        '
        Me.PZ3.AllowEmptyState = False
        '
        '
        '
        Me.PZ3.BackgroundStyle.Class = "TextBoxBorder"
        Me.PZ3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.PZ3.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.PZ3.DisplayFormat = "0.00"
        Me.PZ3.Increment = 0.1
        resources.ApplyResources(Me.PZ3, "PZ3")
        Me.PZ3.MaxValue = 50000
        Me.PZ3.MinValue = 0
        Me.PZ3.Name = "PZ3"
        Me.PZ3.ShowUpDown = True
        '
        'PZ2
        '
        Me.PZ2.AllowEmptyState = False
        '
        '
        '
        Me.PZ2.BackgroundStyle.Class = "TextBoxBorder"
        Me.PZ2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.PZ2.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.PZ2.DisplayFormat = "0.00"
        Me.PZ2.Increment = 0.1
        resources.ApplyResources(Me.PZ2, "PZ2")
        Me.PZ2.MaxValue = 50000
        Me.PZ2.MinValue = 0
        Me.PZ2.Name = "PZ2"
        Me.PZ2.ShowUpDown = True
        '
        'PZ1
        '
        Me.PZ1.AllowEmptyState = False
        '
        '
        '
        Me.PZ1.BackgroundStyle.Class = "TextBoxBorder"
        Me.PZ1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.PZ1.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.PZ1.DisplayFormat = "0.00"
        Me.PZ1.Increment = 0.1
        resources.ApplyResources(Me.PZ1, "PZ1")
        Me.PZ1.MaxValue = 50000
        Me.PZ1.MinValue = 0
        Me.PZ1.Name = "PZ1"
        Me.PZ1.ShowUpDown = True
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.ListaSchematow, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.ButtonX_Zapisz, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.ButtonX_Usun, 2, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.TabStop = True
        '
        'ListaSchematow
        '
        Me.ListaSchematow.DisplayMember = "Text"
        resources.ApplyResources(Me.ListaSchematow, "ListaSchematow")
        Me.ListaSchematow.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ListaSchematow.ForeColor = System.Drawing.Color.Black
        Me.ListaSchematow.FormattingEnabled = True
        Me.ListaSchematow.Name = "ListaSchematow"
        Me.ListaSchematow.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'ButtonX_Zapisz
        '
        Me.ButtonX_Zapisz.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        resources.ApplyResources(Me.ButtonX_Zapisz, "ButtonX_Zapisz")
        Me.ButtonX_Zapisz.AntiAlias = True
        Me.ButtonX_Zapisz.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX_Zapisz.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonX_Zapisz.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.ButtonX_Zapisz.Name = "ButtonX_Zapisz"
        Me.ButtonX_Zapisz.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.ButtonX_Zapisz.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor
        Me.ButtonX_Zapisz.ShowSubItems = False
        Me.ButtonX_Zapisz.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.ButtonX_Zapisz.SubItemsExpandWidth = 30
        Me.ButtonX_Zapisz.Symbol = ""
        '
        'ButtonX_Usun
        '
        Me.ButtonX_Usun.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        resources.ApplyResources(Me.ButtonX_Usun, "ButtonX_Usun")
        Me.ButtonX_Usun.AntiAlias = True
        Me.ButtonX_Usun.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX_Usun.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonX_Usun.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.ButtonX_Usun.Name = "ButtonX_Usun"
        Me.ButtonX_Usun.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.ButtonX_Usun.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor
        Me.ButtonX_Usun.ShowSubItems = False
        Me.ButtonX_Usun.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.ButtonX_Usun.SubItemsExpandWidth = 30
        Me.ButtonX_Usun.Symbol = ""
        '
        'ButtonX_Test
        '
        Me.ButtonX_Test.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Test.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_Test.Checked = True
        Me.ButtonX_Test.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX_Test, "ButtonX_Test")
        Me.ButtonX_Test.Name = "ButtonX_Test"
        Me.ButtonX_Test.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.SuperTooltip1.SetSuperTooltip(Me.ButtonX_Test, New DevComponents.DotNetBar.SuperTooltipInfo(resources.GetString("ButtonX_Test.SuperTooltip"), resources.GetString("ButtonX_Test.SuperTooltip1"), resources.GetString("ButtonX_Test.SuperTooltip2"), CType(resources.GetObject("ButtonX_Test.SuperTooltip3"), System.Drawing.Image), CType(resources.GetObject("ButtonX_Test.SuperTooltip4"), System.Drawing.Image), CType(resources.GetObject("ButtonX_Test.SuperTooltip5"), DevComponents.DotNetBar.eTooltipColor), CType(resources.GetObject("ButtonX_Test.SuperTooltip6"), Boolean), CType(resources.GetObject("ButtonX_Test.SuperTooltip7"), Boolean), CType(resources.GetObject("ButtonX_Test.SuperTooltip8"), System.Drawing.Size)))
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
        Me.CP.ProgressTextFormat = "{0} %"
        Me.CP.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeXP
        '
        'ButtonX_Anuluj
        '
        Me.ButtonX_Anuluj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Anuluj.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_Anuluj.Checked = True
        Me.ButtonX_Anuluj.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.ButtonX_Anuluj, "ButtonX_Anuluj")
        Me.ButtonX_Anuluj.Name = "ButtonX_Anuluj"
        Me.ButtonX_Anuluj.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'SuperTooltip1
        '
        Me.SuperTooltip1.DefaultFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        resources.ApplyResources(Me.SuperTooltip1, "SuperTooltip1")
        Me.SuperTooltip1.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        '
        'Dodatkowe_Falcownica_OK
        '
        Me.AcceptButton = Me.Button_Falcuj
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.ButtonX_Anuluj
        Me.CaptionFont = New System.Drawing.Font("Arial", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.ButtonX_Anuluj)
        Me.Controls.Add(Me.TLP)
        Me.Controls.Add(Me.ButtonX_Test)
        Me.Controls.Add(Me.TableLayoutPanel4)
        Me.Controls.Add(Me.GP_Polozenie)
        Me.Controls.Add(Me.GP_PDF)
        Me.Controls.Add(Me.ProgressBar_Postep)
        Me.Controls.Add(Me.GP_Parametry)
        Me.Controls.Add(Me.Button_Falcuj)
        Me.Controls.Add(Me.ChB_Zamknij)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dodatkowe_Falcownica_OK"
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.GP_Parametry.ResumeLayout(False)
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        CType(Me.ZnacznikiFalcOdleglosc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZnacznikiFalcGrubosc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GP_PDF.ResumeLayout(False)
        Me.GP_Polozenie.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.GroupPanel1.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.GB_SymetrycznieDoNieparzystych.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.PI6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PI3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PI4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PI5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PI1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PI2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.PZ6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PZ5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PZ4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PZ3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PZ2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PZ1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TLP.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
