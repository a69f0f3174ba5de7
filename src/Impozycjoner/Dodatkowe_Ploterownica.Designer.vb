Namespace Impozycjoner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dodatkowe_Ploterownica
    Inherits DevComponents.DotNetBar.Office2007Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    Friend WithEvents PdfDocument1 As O2S.Components.PDFView4NET.PDFDocument

    Private Function GetPdfDocument() As O2S.Components.PDFView4NET.PDFDocument
        Return PdfDocument1
    End Function

    Private Sub SetPdfDocument(ByVal value As O2S.Components.PDFView4NET.PDFDocument)
        PdfDocument1 = value
    End Sub
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents SuperTooltip1 As DevComponents.DotNetBar.SuperTooltip
    Friend WithEvents TableLayoutPanel13 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents sb_270 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents sb_KN As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents GP_PDF As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel17 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupPanel4 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel11 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_MarkerB As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_MarkerD As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_MarkerA As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_MarkerC As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_MarkerE As DevComponents.DotNetBar.ButtonX
    Friend WithEvents tlp1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lbl_OdstepMarkeryY As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl_OdstepMarkeryX As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX13 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents GP_ilosc_markerow As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents tlp As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_LMBottom As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelX17 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_LMTop As System.Windows.Forms.NumericUpDown
    Friend WithEvents TableLayoutPanel16 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_GruboscMarkera As System.Windows.Forms.NumericUpDown
    Friend WithEvents dd As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_DlugoscMarkera As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelX18 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btn_KolorMarkera As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GP_NakladanePDF As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel18 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlp_NakladanePDF As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_MarginesCzolowy As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX15 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_MarginesTylny As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelX12 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_MarginesLP As System.Windows.Forms.NumericUpDown
    Friend WithEvents TableLayoutPanel19 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX16 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX19 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_MM_X As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_MM_Y As System.Windows.Forms.NumericUpDown
    Friend WithEvents GP_RozmiarNettoStrony As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_ZmianaRozmiaru As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonX2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_Wykonaj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel15 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel12 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupPanel3 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents nud_Filepage As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button_PodgladTrue As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GP_Powiekszenie As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_Szer As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btn_Fit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Wys As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_100 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_500 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents nud_Zoom As System.Windows.Forms.NumericUpDown
    Friend WithEvents GP_PokazRozmiar As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents sb_siatkaMM As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents GP_Viewer As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Viewer As O2S.Components.PDFView4NET.PDFPageView
    Friend WithEvents ItemContainer1 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents btn_Odd As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Even As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_All As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ButtonX_Otworz As DevComponents.DotNetBar.ButtonX
    Friend WithEvents tlp_LiczbaMarkerow As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents sb_MarkeryPosrednieDlugie As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ItemContainer2 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ContextMenuBar1 As DevComponents.DotNetBar.ContextMenuBar
    Friend WithEvents MenuPK_Margines_LP As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemContainer3 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents SliderItem3 As DevComponents.DotNetBar.SliderItem
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents nud_SzerKN As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelX9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer

    Private _pageLabels As String()
    Private _previewEnabled As Boolean = False
    Private _markerLength As Integer
    Private _markerBandWidth As Single
    Private _artworkWidth As Integer
    Private _artworkHeight As Integer
    Private _offsetX As Single
    Private _pageWidth As Single
    Private _offsetY As Single
    Private _pageHeight As Single
    Private _markerSpanX As Single = 0.0F
    Private _markerSpanY As Single = 0.0F
    Private _nearEdgeSpacing As Single = 0.0F
    Private _farEdgeSpacing As Single = 0.0F
    Private _roundedMarkerSpanY As Single = 0.0F
    Private _artworkX As Single
    Private _artworkY As Single
    Private _halfMarkerThickness As Single
    Private _scaleFactor As Single
    Private _knLineWidth As Single = 0.0F
    Private _markersVisible As Boolean = False
    Private _gridEnabled As Boolean
    Private _overlayEnabled As Boolean = False
    Private _filePath As String
    Private _cropWidth As Single
    Private _cropHeight As Single
    Private _cropX As Single = 0.0F
    Private _cropY As Single = 0.0F
    Private _isLandscape As Boolean = False
    Public pdfFile As New ceTe.DynamicPDF.Document()
    Private _markerColor As ceTe.DynamicPDF.Color = Nothing
    Private _overlayColor As New ceTe.DynamicPDF.CmykColor(0.0F, 0.0F, 0.0F, 1.0F)
    Private _overlayWidth As Single
    Private _baseVerticalSize As Single
    Private _useShadeColor As Boolean
    Private _colorCyan As Integer
    Private _colorBlack As Integer
    Private _colorMagenta As Integer
    Private _colorYellow As Integer
    Private _markerColorName As String
    Private _colorByte As Byte
    Private _markerButtons(4) As DevComponents.DotNetBar.ButtonX
    Private _markerButtonNames(4) As String
    Private _oddEvenButtons(2) As DevComponents.DotNetBar.ButtonX
    Private _oddEvenButtonNames(2) As String
    Private _initialized As Boolean = True
End Class
End Namespace
