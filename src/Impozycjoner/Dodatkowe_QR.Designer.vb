Namespace Impozycjoner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dodatkowe_QR
    Inherits DevComponents.DotNetBar.Office2007Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dodatkowe_QR))
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.GP_Viewer = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Viewer = New O2S.Components.PDFView4NET.PDFPageView()
        Me.PdfDocument = New O2S.Components.PDFView4NET.PDFDocument(Me.components)
        Me.TableLayoutPanel13 = New System.Windows.Forms.TableLayoutPanel()
        Me.GP_RozmiarNettoStrony = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button_Otworz1 = New DevComponents.DotNetBar.ButtonX()
        Me.GroupPanel4 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.CBox_Korekcja = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.CorrectionLowItem = New DevComponents.Editors.ComboItem()
        Me.CorrectionMediumItem2 = New DevComponents.Editors.ComboItem()
        Me.CorrectionQuartileItem2 = New DevComponents.Editors.ComboItem()
        Me.CorrectionHighItem = New DevComponents.Editors.ComboItem()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.nud_SzerokoscKodu = New System.Windows.Forms.NumericUpDown()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.CBox_Kodowanie = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.ISO8859_1 = New DevComponents.Editors.ComboItem()
        Me.ISO8859_2 = New DevComponents.Editors.ComboItem()
        Me.ISO8859_3 = New DevComponents.Editors.ComboItem()
        Me.ISO8859_4 = New DevComponents.Editors.ComboItem()
        Me.ISO8859_5 = New DevComponents.Editors.ComboItem()
        Me.ISO8859_6 = New DevComponents.Editors.ComboItem()
        Me.ISO8859_7 = New DevComponents.Editors.ComboItem()
        Me.ISO8859_8 = New DevComponents.Editors.ComboItem()
        Me.ISO8859_9 = New DevComponents.Editors.ComboItem()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.btn_KolorKodu = New DevComponents.DotNetBar.ButtonX()
        Me.btn_KolorTla = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_Wykonaj = New DevComponents.DotNetBar.ButtonX()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.ProgressBar_Postep = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.GP_Viewer.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel13.SuspendLayout()
        Me.GP_RozmiarNettoStrony.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupPanel4.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        CType(Me.nud_SzerokoscKodu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel10
        '
        resources.ApplyResources(Me.TableLayoutPanel10, "TableLayoutPanel10")
        Me.TableLayoutPanel10.Controls.Add(Me.GP_Viewer, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.TableLayoutPanel13, 1, 0)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        '
        'GP_Viewer
        '
        Me.GP_Viewer.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        '
        '
        '
        Me.GP_Viewer.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_Viewer.Controls.Add(Me.Panel2)
        Me.GP_Viewer.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GP_Viewer, "GP_Viewer")
        Me.GP_Viewer.DrawTitleBox = False
        Me.GP_Viewer.Name = "GP_Viewer"
        '
        '
        '
        Me.GP_Viewer.Style.BackColorGradientAngle = 90
        Me.GP_Viewer.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Viewer.Style.BorderBottomWidth = 1
        Me.GP_Viewer.Style.BorderColor = System.Drawing.Color.Gray
        Me.GP_Viewer.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Viewer.Style.BorderLeftWidth = 1
        Me.GP_Viewer.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Viewer.Style.BorderRightWidth = 1
        Me.GP_Viewer.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Viewer.Style.BorderTopWidth = 1
        Me.GP_Viewer.Style.CornerDiameter = 4
        Me.GP_Viewer.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GP_Viewer.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GP_Viewer.Style.TextColor = System.Drawing.Color.Gray
        Me.GP_Viewer.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GP_Viewer.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GP_Viewer.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GP_Viewer.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.Panel2.Controls.Add(Me.Viewer)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'Viewer
        '
        Me.Viewer.ActivePageBorderColor = System.Drawing.Color.Transparent
        Me.Viewer.DefaultEllipseAnnotationBorderWidth = 1.0R
        Me.Viewer.DefaultInkAnnotationWidth = 1.0R
        Me.Viewer.DefaultRectangleAnnotationBorderWidth = 1.0R
        resources.ApplyResources(Me.Viewer, "Viewer")
        Me.Viewer.Document = Me.PdfDocument
        Me.Viewer.DownscaleLargeImages = False
        Me.Viewer.EnableRepeatedKeys = False
        Me.Viewer.Name = "Viewer"
        Me.Viewer.PageBorderColor = System.Drawing.Color.White
        Me.Viewer.PageDisplayLayout = O2S.Components.PDFView4NET.PDFPageDisplayLayout.SinglePageContinuous
        Me.Viewer.PageNumber = 0
        Me.Viewer.RenderingProgressColor = System.Drawing.Color.Empty
        Me.Viewer.RequiredFormFieldHighlightColor = System.Drawing.Color.Empty
        Me.Viewer.ScrollPosition = New System.Drawing.Point(0, 0)
        Me.Viewer.SubstituteFonts = Nothing
        Me.Viewer.WorkMode = CType(0, O2S.Components.PDFView4NET.UserInteractiveWorkMode)
        '
        'PdfDocument
        '
        Me.PdfDocument.Metadata = Nothing
        Me.PdfDocument.PageLayout = O2S.Components.PDFView4NET.PDFPageLayout.Default
        Me.PdfDocument.PageMode = O2S.Components.PDFView4NET.PDFPageMode.Default
        Me.PdfDocument.SerialNumber = "XXXX-XXXX-XXXX-XXXX"
        '
        'TableLayoutPanel13
        '
        resources.ApplyResources(Me.TableLayoutPanel13, "TableLayoutPanel13")
        Me.TableLayoutPanel13.Controls.Add(Me.GP_RozmiarNettoStrony, 0, 2)
        Me.TableLayoutPanel13.Controls.Add(Me.GroupPanel4, 0, 3)
        Me.TableLayoutPanel13.Controls.Add(Me.ButtonX_Anuluj, 0, 5)
        Me.TableLayoutPanel13.Controls.Add(Me.ButtonX_Wykonaj, 0, 4)
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        '
        'GP_RozmiarNettoStrony
        '
        Me.GP_RozmiarNettoStrony.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        '
        '
        '
        Me.GP_RozmiarNettoStrony.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_RozmiarNettoStrony.ColorSchemeStyle = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.GP_RozmiarNettoStrony.Controls.Add(Me.TableLayoutPanel1)
        Me.GP_RozmiarNettoStrony.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GP_RozmiarNettoStrony, "GP_RozmiarNettoStrony")
        Me.GP_RozmiarNettoStrony.DrawTitleBox = False
        Me.GP_RozmiarNettoStrony.Name = "GP_RozmiarNettoStrony"
        '
        '
        '
        Me.GP_RozmiarNettoStrony.Style.BackColorGradientAngle = 90
        Me.GP_RozmiarNettoStrony.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_RozmiarNettoStrony.Style.BorderBottomWidth = 1
        Me.GP_RozmiarNettoStrony.Style.BorderColor = System.Drawing.Color.Gray
        Me.GP_RozmiarNettoStrony.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_RozmiarNettoStrony.Style.BorderLeftWidth = 1
        Me.GP_RozmiarNettoStrony.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_RozmiarNettoStrony.Style.BorderRightWidth = 1
        Me.GP_RozmiarNettoStrony.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_RozmiarNettoStrony.Style.BorderTopWidth = 1
        Me.GP_RozmiarNettoStrony.Style.CornerDiameter = 4
        Me.GP_RozmiarNettoStrony.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GP_RozmiarNettoStrony.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GP_RozmiarNettoStrony.Style.TextColor = System.Drawing.Color.Gray
        Me.GP_RozmiarNettoStrony.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GP_RozmiarNettoStrony.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GP_RozmiarNettoStrony.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GP_RozmiarNettoStrony.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Button_Otworz1, 0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Button_Otworz1
        '
        Me.Button_Otworz1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_Otworz1.BackColor = System.Drawing.Color.Transparent
        Me.Button_Otworz1.Checked = True
        Me.Button_Otworz1.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        resources.ApplyResources(Me.Button_Otworz1, "Button_Otworz1")
        Me.Button_Otworz1.Name = "Button_Otworz1"
        Me.Button_Otworz1.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.Button_Otworz1.SymbolSize = 15.0!
        '
        'GroupPanel4
        '
        Me.GroupPanel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        '
        '
        '
        Me.GroupPanel4.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel4.ColorSchemeStyle = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.GroupPanel4.Controls.Add(Me.TableLayoutPanel5)
        Me.GroupPanel4.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel4, "GroupPanel4")
        Me.GroupPanel4.DrawTitleBox = False
        Me.GroupPanel4.Name = "GroupPanel4"
        '
        '
        '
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
        '
        '
        '
        Me.GroupPanel4.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel4.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel4.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel5
        '
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel4, 0, 4)
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel11, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel2, 0, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.btn_KolorKodu, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.btn_KolorTla, 0, 2)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.CBox_Korekcja, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.LabelX2, 0, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'CBox_Korekcja
        '
        Me.CBox_Korekcja.DisplayMember = "Text"
        Me.CBox_Korekcja.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.CBox_Korekcja.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBox_Korekcja.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.CBox_Korekcja, "CBox_Korekcja")
        Me.CBox_Korekcja.Items.AddRange(New Object() {Me.CorrectionLowItem, Me.CorrectionMediumItem2, Me.CorrectionQuartileItem2, Me.CorrectionHighItem})
        Me.CBox_Korekcja.Name = "CBox_Korekcja"
        Me.CBox_Korekcja.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        '
        'CorrectionLowItem
        '
        resources.ApplyResources(Me.CorrectionLowItem, "kL")
        '
        'CorrectionMediumItem2
        '
        resources.ApplyResources(Me.CorrectionMediumItem2, "kM")
        '
        'CorrectionQuartileItem2
        '
        resources.ApplyResources(Me.CorrectionQuartileItem2, "kQ")
        '
        'CorrectionHighItem
        '
        resources.ApplyResources(Me.CorrectionHighItem, "kH")
        '
        'LabelX2
        '
        resources.ApplyResources(Me.LabelX2, "LabelX2")
        '
        '
        '
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'TableLayoutPanel11
        '
        resources.ApplyResources(Me.TableLayoutPanel11, "TableLayoutPanel11")
        Me.TableLayoutPanel11.Controls.Add(Me.nud_SzerokoscKodu, 1, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.LabelX3, 0, 0)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        '
        'nud_SzerokoscKodu
        '
        Me.nud_SzerokoscKodu.DecimalPlaces = 2
        resources.ApplyResources(Me.nud_SzerokoscKodu, "nud_SzerokoscKodu")
        Me.nud_SzerokoscKodu.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nud_SzerokoscKodu.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nud_SzerokoscKodu.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nud_SzerokoscKodu.Name = "nud_SzerokoscKodu"
        Me.nud_SzerokoscKodu.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'LabelX3
        '
        resources.ApplyResources(Me.LabelX3, "LabelX3")
        '
        '
        '
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.LabelX3.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.CBox_Kodowanie, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelX1, 0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'CBox_Kodowanie
        '
        Me.CBox_Kodowanie.DisplayMember = "Text"
        Me.CBox_Kodowanie.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.CBox_Kodowanie.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBox_Kodowanie.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.CBox_Kodowanie, "CBox_Kodowanie")
        Me.CBox_Kodowanie.Items.AddRange(New Object() {Me.ISO8859_1, Me.ISO8859_2, Me.ISO8859_3, Me.ISO8859_4, Me.ISO8859_5, Me.ISO8859_6, Me.ISO8859_7, Me.ISO8859_8, Me.ISO8859_9})
        Me.CBox_Kodowanie.Name = "CBox_Kodowanie"
        Me.CBox_Kodowanie.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        '
        'ISO8859_1
        '
        resources.ApplyResources(Me.ISO8859_1, "ISO8859_1")
        '
        'ISO8859_2
        '
        resources.ApplyResources(Me.ISO8859_2, "ISO8859_2")
        '
        'ISO8859_3
        '
        resources.ApplyResources(Me.ISO8859_3, "ISO8859_3")
        '
        'ISO8859_4
        '
        resources.ApplyResources(Me.ISO8859_4, "ISO8859_4")
        '
        'ISO8859_5
        '
        resources.ApplyResources(Me.ISO8859_5, "ISO8859_5")
        '
        'ISO8859_6
        '
        resources.ApplyResources(Me.ISO8859_6, "ISO8859_6")
        '
        'ISO8859_7
        '
        resources.ApplyResources(Me.ISO8859_7, "ISO8859_7")
        '
        'ISO8859_8
        '
        resources.ApplyResources(Me.ISO8859_8, "ISO8859_8")
        '
        'ISO8859_9
        '
        resources.ApplyResources(Me.ISO8859_9, "ISO8859_9")
        '
        'LabelX1
        '
        resources.ApplyResources(Me.LabelX1, "LabelX1")
        '
        '
        '
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'btn_KolorKodu
        '
        Me.btn_KolorKodu.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_KolorKodu.BackColor = System.Drawing.Color.Transparent
        Me.btn_KolorKodu.Checked = True
        Me.btn_KolorKodu.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        resources.ApplyResources(Me.btn_KolorKodu, "btn_KolorKodu")
        Me.btn_KolorKodu.Name = "btn_KolorKodu"
        Me.btn_KolorKodu.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_KolorKodu.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        '
        'btn_KolorTla
        '
        Me.btn_KolorTla.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_KolorTla.BackColor = System.Drawing.Color.Transparent
        Me.btn_KolorTla.Checked = True
        Me.btn_KolorTla.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        resources.ApplyResources(Me.btn_KolorTla, "btn_KolorTla")
        Me.btn_KolorTla.Name = "btn_KolorTla"
        Me.btn_KolorTla.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_KolorTla.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        '
        'ButtonX_Anuluj
        '
        Me.ButtonX_Anuluj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Anuluj.Checked = True
        Me.ButtonX_Anuluj.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        Me.ButtonX_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.ButtonX_Anuluj, "ButtonX_Anuluj")
        Me.ButtonX_Anuluj.Name = "ButtonX_Anuluj"
        Me.ButtonX_Anuluj.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        '
        'ButtonX_Wykonaj
        '
        Me.ButtonX_Wykonaj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Wykonaj.Checked = True
        Me.ButtonX_Wykonaj.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        resources.ApplyResources(Me.ButtonX_Wykonaj, "ButtonX_Wykonaj")
        Me.ButtonX_Wykonaj.Name = "ButtonX_Wykonaj"
        Me.ButtonX_Wykonaj.PopupSide = CType(4, DevComponents.DotNetBar.ePopupSide)
        Me.ButtonX_Wykonaj.ShowSubItems = False
        Me.ButtonX_Wykonaj.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ButtonX_Wykonaj.SubItemsExpandWidth = 24
        '
        'OpenFileDialog1
        '
        resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "ean-13"
        resources.ApplyResources(Me.SaveFileDialog1, "SaveFileDialog1")
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.ProgressBar_Postep, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel10, 0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'ProgressBar_Postep
        '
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
        Me.ProgressBar_Postep.ChunkColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ProgressBar_Postep.ChunkColor2 = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ProgressBar_Postep.ChunkGradientAngle = 90
        resources.ApplyResources(Me.ProgressBar_Postep, "ProgressBar_Postep")
        Me.ProgressBar_Postep.Name = "ProgressBar_Postep"
        Me.ProgressBar_Postep.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ProgressBar_Postep.TextVisible = True
        '
        'Dodatkowe_QR
        '
        Me.AcceptButton = Me.ButtonX_Wykonaj
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CancelButton = Me.ButtonX_Anuluj
        Me.CaptionFont = New System.Drawing.Font("Neogrotesk (W1G) Light", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.MinimizeBox = False
        Me.Name = "Dodatkowe_QR"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.GP_Viewer.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.TableLayoutPanel13.ResumeLayout(False)
        Me.GP_RozmiarNettoStrony.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupPanel4.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel11.PerformLayout()
        CType(Me.nud_SzerokoscKodu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GP_Viewer As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel13 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GP_RozmiarNettoStrony As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents ButtonX_Wykonaj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_Anuluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Viewer As O2S.Components.PDFView4NET.PDFPageView
    Friend WithEvents PdfDocument As O2S.Components.PDFView4NET.PDFDocument
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Button_Otworz1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_KolorKodu As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_KolorTla As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GroupPanel4 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel11 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents nud_SzerokoscKodu As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ProgressBar_Postep As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents CBox_Kodowanie As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents CBox_Korekcja As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CorrectionLowItem As DevComponents.Editors.ComboItem
    Friend WithEvents CorrectionMediumItem2 As DevComponents.Editors.ComboItem
    Friend WithEvents CorrectionQuartileItem2 As DevComponents.Editors.ComboItem
    Friend WithEvents CorrectionHighItem As DevComponents.Editors.ComboItem
    Friend WithEvents ISO8859_1 As DevComponents.Editors.ComboItem
    Friend WithEvents ISO8859_2 As DevComponents.Editors.ComboItem
    Friend WithEvents ISO8859_3 As DevComponents.Editors.ComboItem
    Friend WithEvents ISO8859_4 As DevComponents.Editors.ComboItem
    Friend WithEvents ISO8859_5 As DevComponents.Editors.ComboItem
    Friend WithEvents ISO8859_6 As DevComponents.Editors.ComboItem
    Friend WithEvents ISO8859_7 As DevComponents.Editors.ComboItem
    Friend WithEvents ISO8859_8 As DevComponents.Editors.ComboItem
    Friend WithEvents ISO8859_9 As DevComponents.Editors.ComboItem
End Class
End Namespace
