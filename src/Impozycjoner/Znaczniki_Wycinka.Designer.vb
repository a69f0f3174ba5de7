Namespace Impozycjoner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Znaczniki_Wycinka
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Znaczniki_Wycinka))
        Me.HorizontalCutLabel = New DevComponents.DotNetBar.LabelX()
        Me.nud_WycinkaPozioma = New System.Windows.Forms.NumericUpDown()
        Me.sb_ZaznaczSrodekWycinkiPoziomej = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.InstructionLabel = New DevComponents.DotNetBar.LabelX()
        Me.CalibrationGroup = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.CalibrationLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.sb_DodajPasekKalibracyjny = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.CutSizeLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.VerticalCutLabel = New DevComponents.DotNetBar.LabelX()
        Me.NUD_WycinkaPionowa = New System.Windows.Forms.NumericUpDown()
        Me.sb_ZaznaczSrodekWycinkiPionowej = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.MarkGroup = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.MarkOptionsLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.MarkLengthLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.sb_ZnacznikPoleZadruku = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.nud_WycinkaZnacznikiDlugosc = New System.Windows.Forms.NumericUpDown()
        Me.MarkThicknessLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.MarkThicknessLabel = New DevComponents.DotNetBar.LabelX()
        Me.nud_WycinkaZnacznikiGrubosc = New System.Windows.Forms.NumericUpDown()
        Me.btn_KolorZnacznikaWycinki = New DevComponents.DotNetBar.ButtonX()
        Me.ContentLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonsLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.btn_OK = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ZapiszDomyslne = New DevComponents.DotNetBar.ButtonItem()
        Me.sb_WYCINKA = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.MainLayout = New System.Windows.Forms.TableLayoutPanel()
        CType(Me.nud_WycinkaPozioma, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CalibrationGroup.SuspendLayout()
        Me.CalibrationLayout.SuspendLayout()
        Me.CutSizeLayout.SuspendLayout()
        CType(Me.NUD_WycinkaPionowa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MarkGroup.SuspendLayout()
        Me.MarkOptionsLayout.SuspendLayout()
        Me.MarkLengthLayout.SuspendLayout()
        CType(Me.nud_WycinkaZnacznikiDlugosc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MarkThicknessLayout.SuspendLayout()
        CType(Me.nud_WycinkaZnacznikiGrubosc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContentLayout.SuspendLayout()
        Me.ButtonsLayout.SuspendLayout()
        Me.MainLayout.SuspendLayout()
        Me.SuspendLayout()
        '
        'HorizontalCutLabel
        '
        resources.ApplyResources(Me.HorizontalCutLabel, "L4")
        Me.HorizontalCutLabel.BackColor = System.Drawing.Color.White
        Me.HorizontalCutLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.HorizontalCutLabel.ForeColor = System.Drawing.Color.Black
        Me.HorizontalCutLabel.Name = "L4"
        Me.HorizontalCutLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.HorizontalCutLabel.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'nud_WycinkaPozioma
        '
        resources.ApplyResources(Me.nud_WycinkaPozioma, "nud_WycinkaPozioma")
        Me.nud_WycinkaPozioma.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.nud_WycinkaPozioma.Name = "nud_WycinkaPozioma"
        '
        'sb_ZaznaczSrodekWycinkiPoziomej
        '
        Me.sb_ZaznaczSrodekWycinkiPoziomej.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_ZaznaczSrodekWycinkiPoziomej.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_ZaznaczSrodekWycinkiPoziomej, "sb_ZaznaczSrodekWycinkiPoziomej")
        Me.sb_ZaznaczSrodekWycinkiPoziomej.Name = "sb_ZaznaczSrodekWycinkiPoziomej"
        Me.sb_ZaznaczSrodekWycinkiPoziomej.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_ZaznaczSrodekWycinkiPoziomej.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'InstructionLabel
        '
        resources.ApplyResources(Me.InstructionLabel, "L3")
        Me.InstructionLabel.BackColor = System.Drawing.Color.Transparent
        Me.InstructionLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.InstructionLabel.ForeColor = System.Drawing.Color.Black
        Me.InstructionLabel.Name = "L3"
        Me.InstructionLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.InstructionLabel.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.InstructionLabel.WordWrap = True
        '
        'CalibrationGroup
        '
        Me.CalibrationGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.CalibrationGroup.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.CalibrationGroup.Controls.Add(Me.CalibrationLayout)
        Me.CalibrationGroup.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.CalibrationGroup, "gp1")
        Me.CalibrationGroup.DrawTitleBox = False
        Me.CalibrationGroup.Name = "gp1"
        Me.CalibrationGroup.Style.BackColorGradientAngle = 90
        Me.CalibrationGroup.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.CalibrationGroup.Style.BorderBottomWidth = 1
        Me.CalibrationGroup.Style.BorderColor = System.Drawing.Color.Gray
        Me.CalibrationGroup.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.CalibrationGroup.Style.BorderLeftWidth = 1
        Me.CalibrationGroup.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.CalibrationGroup.Style.BorderRightWidth = 1
        Me.CalibrationGroup.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.CalibrationGroup.Style.BorderTopWidth = 1
        Me.CalibrationGroup.Style.CornerDiameter = 4
        Me.CalibrationGroup.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CalibrationGroup.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.CalibrationGroup.Style.TextColor = System.Drawing.Color.Gray
        Me.CalibrationGroup.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.CalibrationGroup.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CalibrationGroup.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CalibrationGroup.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'CalibrationLayout
        '
        Me.CalibrationLayout.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.CalibrationLayout, "tlp3")
        Me.CalibrationLayout.Controls.Add(Me.sb_DodajPasekKalibracyjny, 0, 1)
        Me.CalibrationLayout.Controls.Add(Me.CutSizeLayout, 0, 0)
        Me.CalibrationLayout.Name = "tlp3"
        '
        'sb_DodajPasekKalibracyjny
        '
        Me.sb_DodajPasekKalibracyjny.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_DodajPasekKalibracyjny.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_DodajPasekKalibracyjny, "sb_DodajPasekKalibracyjny")
        Me.sb_DodajPasekKalibracyjny.Name = "sb_DodajPasekKalibracyjny"
        Me.sb_DodajPasekKalibracyjny.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_DodajPasekKalibracyjny.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'CutSizeLayout
        '
        resources.ApplyResources(Me.CutSizeLayout, "tlp4")
        Me.CutSizeLayout.Controls.Add(Me.nud_WycinkaPozioma, 2, 1)
        Me.CutSizeLayout.Controls.Add(Me.HorizontalCutLabel, 1, 1)
        Me.CutSizeLayout.Controls.Add(Me.VerticalCutLabel, 1, 0)
        Me.CutSizeLayout.Controls.Add(Me.NUD_WycinkaPionowa, 2, 0)
        Me.CutSizeLayout.Name = "tlp4"
        '
        'VerticalCutLabel
        '
        resources.ApplyResources(Me.VerticalCutLabel, "L2")
        Me.VerticalCutLabel.BackColor = System.Drawing.Color.Transparent
        Me.VerticalCutLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.VerticalCutLabel.ForeColor = System.Drawing.Color.Black
        Me.VerticalCutLabel.Name = "L2"
        Me.VerticalCutLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.VerticalCutLabel.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'NUD_WycinkaPionowa
        '
        resources.ApplyResources(Me.NUD_WycinkaPionowa, "NUD_WycinkaPionowa")
        Me.NUD_WycinkaPionowa.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.NUD_WycinkaPionowa.Name = "NUD_WycinkaPionowa"
        '
        'sb_ZaznaczSrodekWycinkiPionowej
        '
        Me.sb_ZaznaczSrodekWycinkiPionowej.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_ZaznaczSrodekWycinkiPionowej.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_ZaznaczSrodekWycinkiPionowej, "sb_ZaznaczSrodekWycinkiPionowej")
        Me.sb_ZaznaczSrodekWycinkiPionowej.Name = "sb_ZaznaczSrodekWycinkiPionowej"
        Me.sb_ZaznaczSrodekWycinkiPionowej.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_ZaznaczSrodekWycinkiPionowej.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'MarkGroup
        '
        Me.MarkGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.MarkGroup.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.MarkGroup.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.MarkGroup.Controls.Add(Me.MarkOptionsLayout)
        Me.MarkGroup.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.MarkGroup, "gp3")
        Me.MarkGroup.DrawTitleBox = False
        Me.MarkGroup.Name = "gp3"
        Me.MarkGroup.Style.BackColorGradientAngle = 90
        Me.MarkGroup.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.MarkGroup.Style.BorderBottomWidth = 1
        Me.MarkGroup.Style.BorderColor = System.Drawing.Color.Gray
        Me.MarkGroup.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.MarkGroup.Style.BorderLeftWidth = 1
        Me.MarkGroup.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.MarkGroup.Style.BorderRightWidth = 1
        Me.MarkGroup.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.MarkGroup.Style.BorderTopWidth = 1
        Me.MarkGroup.Style.CornerDiameter = 4
        Me.MarkGroup.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.MarkGroup.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.MarkGroup.Style.TextColor = System.Drawing.Color.Gray
        Me.MarkGroup.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.MarkGroup.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.MarkGroup.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MarkGroup.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'MarkOptionsLayout
        '
        resources.ApplyResources(Me.MarkOptionsLayout, "tlp7")
        Me.MarkOptionsLayout.Controls.Add(Me.sb_ZaznaczSrodekWycinkiPoziomej, 0, 1)
        Me.MarkOptionsLayout.Controls.Add(Me.MarkLengthLayout, 0, 3)
        Me.MarkOptionsLayout.Controls.Add(Me.sb_ZaznaczSrodekWycinkiPionowej, 0, 0)
        Me.MarkOptionsLayout.Controls.Add(Me.MarkThicknessLayout, 0, 2)
        Me.MarkOptionsLayout.Controls.Add(Me.btn_KolorZnacznikaWycinki, 0, 4)
        Me.MarkOptionsLayout.Name = "tlp7"
        '
        'MarkLengthLayout
        '
        resources.ApplyResources(Me.MarkLengthLayout, "tlp9")
        Me.MarkLengthLayout.Controls.Add(Me.sb_ZnacznikPoleZadruku, 0, 0)
        Me.MarkLengthLayout.Controls.Add(Me.nud_WycinkaZnacznikiDlugosc, 1, 0)
        Me.MarkLengthLayout.Name = "tlp9"
        '
        'sb_ZnacznikPoleZadruku
        '
        Me.sb_ZnacznikPoleZadruku.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_ZnacznikPoleZadruku.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_ZnacznikPoleZadruku, "sb_ZnacznikPoleZadruku")
        Me.sb_ZnacznikPoleZadruku.Name = "sb_ZnacznikPoleZadruku"
        Me.sb_ZnacznikPoleZadruku.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_ZnacznikPoleZadruku.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'nud_WycinkaZnacznikiDlugosc
        '
        resources.ApplyResources(Me.nud_WycinkaZnacznikiDlugosc, "nud_WycinkaZnacznikiDlugosc")
        Me.nud_WycinkaZnacznikiDlugosc.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.nud_WycinkaZnacznikiDlugosc.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_WycinkaZnacznikiDlugosc.Name = "nud_WycinkaZnacznikiDlugosc"
        Me.nud_WycinkaZnacznikiDlugosc.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'MarkThicknessLayout
        '
        resources.ApplyResources(Me.MarkThicknessLayout, "tlp8")
        Me.MarkThicknessLayout.Controls.Add(Me.MarkThicknessLabel, 1, 0)
        Me.MarkThicknessLayout.Controls.Add(Me.nud_WycinkaZnacznikiGrubosc, 2, 0)
        Me.MarkThicknessLayout.Name = "tlp8"
        '
        'MarkThicknessLabel
        '
        resources.ApplyResources(Me.MarkThicknessLabel, "L5")
        Me.MarkThicknessLabel.BackColor = System.Drawing.Color.White
        Me.MarkThicknessLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.MarkThicknessLabel.ForeColor = System.Drawing.Color.Black
        Me.MarkThicknessLabel.Name = "L5"
        Me.MarkThicknessLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.MarkThicknessLabel.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'nud_WycinkaZnacznikiGrubosc
        '
        Me.nud_WycinkaZnacznikiGrubosc.DecimalPlaces = 1
        resources.ApplyResources(Me.nud_WycinkaZnacznikiGrubosc, "nud_WycinkaZnacznikiGrubosc")
        Me.nud_WycinkaZnacznikiGrubosc.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nud_WycinkaZnacznikiGrubosc.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.nud_WycinkaZnacznikiGrubosc.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nud_WycinkaZnacznikiGrubosc.Name = "nud_WycinkaZnacznikiGrubosc"
        Me.nud_WycinkaZnacznikiGrubosc.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'btn_KolorZnacznikaWycinki
        '
        Me.btn_KolorZnacznikaWycinki.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_KolorZnacznikaWycinki.BackColor = System.Drawing.Color.Transparent
        Me.btn_KolorZnacznikaWycinki.Checked = True
        Me.btn_KolorZnacznikaWycinki.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btn_KolorZnacznikaWycinki, "btn_KolorZnacznikaWycinki")
        Me.btn_KolorZnacznikaWycinki.Name = "btn_KolorZnacznikaWycinki"
        Me.btn_KolorZnacznikaWycinki.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_KolorZnacznikaWycinki.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'ContentLayout
        '
        resources.ApplyResources(Me.ContentLayout, "tlp2")
        Me.ContentLayout.Controls.Add(Me.MarkGroup, 0, 3)
        Me.ContentLayout.Controls.Add(Me.CalibrationGroup, 0, 1)
        Me.ContentLayout.Controls.Add(Me.InstructionLabel, 0, 0)
        Me.ContentLayout.Name = "tlp2"
        '
        'ButtonsLayout
        '
        resources.ApplyResources(Me.ButtonsLayout, "tlp10")
        Me.ButtonsLayout.Controls.Add(Me.btn_Anuluj, 0, 0)
        Me.ButtonsLayout.Controls.Add(Me.btn_OK, 1, 0)
        Me.ButtonsLayout.Name = "tlp10"
        '
        'btn_Anuluj
        '
        Me.btn_Anuluj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Anuluj.AntiAlias = True
        Me.btn_Anuluj.BackColor = System.Drawing.Color.Transparent
        Me.btn_Anuluj.Checked = True
        Me.btn_Anuluj.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btn_Anuluj, "btn_Anuluj")
        Me.btn_Anuluj.Name = "btn_Anuluj"
        Me.btn_Anuluj.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.btn_Anuluj.ShowSubItems = False
        Me.btn_Anuluj.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_Anuluj.SubItemsExpandWidth = 30
        '
        'btn_OK
        '
        Me.btn_OK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_OK.AntiAlias = True
        Me.btn_OK.BackColor = System.Drawing.Color.Transparent
        Me.btn_OK.Checked = True
        Me.btn_OK.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btn_OK, "btn_OK")
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.btn_OK.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_OK.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_ZapiszDomyslne})
        Me.btn_OK.SubItemsExpandWidth = 24
        '
        'btn_ZapiszDomyslne
        '
        Me.btn_ZapiszDomyslne.Name = "btn_ZapiszDomyslne"
        Me.btn_ZapiszDomyslne.Symbol = ChrW(61394)
        Me.btn_ZapiszDomyslne.SymbolSize = 12.0!
        resources.ApplyResources(Me.btn_ZapiszDomyslne, "btn_ZapiszDomyslne")
        '
        'sb_WYCINKA
        '
        Me.sb_WYCINKA.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_WYCINKA.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_WYCINKA, "sb_WYCINKA")
        Me.sb_WYCINKA.Name = "sb_WYCINKA"
        Me.sb_WYCINKA.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_WYCINKA.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'MainLayout
        '
        resources.ApplyResources(Me.MainLayout, "tlp1")
        Me.MainLayout.Controls.Add(Me.ButtonsLayout, 0, 2)
        Me.MainLayout.Controls.Add(Me.ContentLayout, 0, 1)
        Me.MainLayout.Controls.Add(Me.sb_WYCINKA, 0, 0)
        Me.MainLayout.Name = "tlp1"
        '
        'Znaczniki_Wycinka
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CancelButton = Me.btn_Anuluj
        Me.CaptionFont = New System.Drawing.Font("Segoe UI", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.MainLayout)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Znaczniki_Wycinka"
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        CType(Me.nud_WycinkaPozioma, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CalibrationGroup.ResumeLayout(False)
        Me.CalibrationLayout.ResumeLayout(False)
        Me.CutSizeLayout.ResumeLayout(False)
        Me.CutSizeLayout.PerformLayout()
        CType(Me.NUD_WycinkaPionowa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MarkGroup.ResumeLayout(False)
        Me.MarkOptionsLayout.ResumeLayout(False)
        Me.MarkLengthLayout.ResumeLayout(False)
        CType(Me.nud_WycinkaZnacznikiDlugosc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MarkThicknessLayout.ResumeLayout(False)
        Me.MarkThicknessLayout.PerformLayout()
        CType(Me.nud_WycinkaZnacznikiGrubosc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContentLayout.ResumeLayout(False)
        Me.ContentLayout.PerformLayout()
        Me.ButtonsLayout.ResumeLayout(False)
        Me.MainLayout.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents VerticalCutLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents MarkGroup As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents btn_KolorZnacznikaWycinki As DevComponents.DotNetBar.ButtonX
    Friend WithEvents CalibrationGroup As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents CalibrationLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CutSizeLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents HorizontalCutLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents MarkOptionsLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents InstructionLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents sb_DodajPasekKalibracyjny As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb_ZaznaczSrodekWycinkiPionowej As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb_ZaznaczSrodekWycinkiPoziomej As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents MarkThicknessLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents MarkThicknessLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents sb_ZnacznikPoleZadruku As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents MarkLengthLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ContentLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonsLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_Anuluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_OK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents sb_WYCINKA As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents MainLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_ZapiszDomyslne As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents NUD_WycinkaPionowa As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_WycinkaPozioma As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_WycinkaZnacznikiGrubosc As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_WycinkaZnacznikiDlugosc As System.Windows.Forms.NumericUpDown
End Class
End Namespace
