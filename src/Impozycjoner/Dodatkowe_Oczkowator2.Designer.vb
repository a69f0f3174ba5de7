Namespace Impozycjoner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dodatkowe_Oczkowator2
    Inherits DevComponents.DotNetBar.Office2007Form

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
    Friend WithEvents tlp As TableLayoutPanel
    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_Left As NumericUpDown
    Friend WithEvents LabelX17 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_Top As NumericUpDown
    Friend WithEvents TableLayoutPanel16 As TableLayoutPanel
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_GruboscMarkera As NumericUpDown
    Friend WithEvents dd As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_SrednicaMarkera As NumericUpDown
    Friend WithEvents btn_KolorOczko As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel15 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel12 As TableLayoutPanel
    Friend WithEvents GP_Powiekszenie As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents btn_Szer As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btn_Fit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Wys As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_100 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_500 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents nud_Zoom As NumericUpDown
    Friend WithEvents GP_Viewer As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Viewer As O2S.Components.PDFView4NET.PDFPageView
    Friend WithEvents ItemContainer1 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ButtonX_Otworz As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ItemContainer2 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelX9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_Bottom As NumericUpDown
    Friend WithEvents LabelX14 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel14 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents btn_KolorRamki As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel5 As TableLayoutPanel
    Friend WithEvents LabelX22 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel13 As TableLayoutPanel
    Friend WithEvents tlp_OdsuniecieOczka As TableLayoutPanel
    Friend WithEvents nud_Odsuniecie As NumericUpDown
    Friend WithEvents btn_KolorKontur As DevComponents.DotNetBar.ButtonX
    Friend WithEvents sb_SrodekOczka As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb_RamkaNetto As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb_RamkaBrutto As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TableLayoutPanel17 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel19 As TableLayoutPanel
    Friend WithEvents ExpandablePanel2 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents ExpandablePanel3 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents ExpandablePanel1 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents TableLayoutPanel22 As TableLayoutPanel
    Friend WithEvents sb_KolorOczka As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TableLayoutPanel21 As TableLayoutPanel
    Friend WithEvents nud_Filepage As NumericUpDown
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_Right As NumericUpDown
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel11 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel7 As TableLayoutPanel
    Friend WithEvents ButtonX_Zapisz As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ComboBoxItem1 As DevComponents.DotNetBar.ComboBoxItem
    Friend WithEvents ButtonX_Wykonaj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GP_PDF As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents GroupPanel6 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents nud_SpadDodany As NumericUpDown
    Friend WithEvents nud_SpadPlik As NumericUpDown
    Friend WithEvents rb_OczkaUser As RadioButton
    Friend WithEvents rb_OczkaNaRamceBack As RadioButton
    Friend WithEvents rb_OczkaNaRamceFront As RadioButton
    Friend WithEvents GroupPanel4 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ExpandablePanel4 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents TableLayoutPanel8 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel23 As TableLayoutPanel
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_StopienPisma As NumericUpDown
    Friend WithEvents sb_OpisWlasny As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents tb_Opis As TextBox
    Friend WithEvents sb_Bold As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TableLayoutPanel20 As TableLayoutPanel
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel24 As TableLayoutPanel
    Friend WithEvents tlp_OdstepSrodkow As TableLayoutPanel
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_OdstepSrodkow As NumericUpDown
    Friend WithEvents sb_Podwojne As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents GroupPanel3 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents tlp_WypelnienieDodanego As TableLayoutPanel
    Friend WithEvents GroupPanel5 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents tlp_Wycinek As TableLayoutPanel
    Friend WithEvents OwlNumeric As NumericUpDown
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents SwlNumeric As NumericUpDown
    Friend WithEvents sb_WypelnienieWycinkiem As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ExpandablePanel5 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents TableLayoutPanel9 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel18 As TableLayoutPanel
    Friend WithEvents LabelX12 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_CiecPZ As NumericUpDown
    Friend WithEvents GroupPanel7 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents GroupPanel8 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents LabelX15 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_KLewa As NumericUpDown
    Friend WithEvents tlp_KorektaPI As TableLayoutPanel
    Friend WithEvents LabelX16 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_NrKorektyPZ As NumericUpDown
    Friend WithEvents GroupPanel9 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents tlp_KorektaPI2 As TableLayoutPanel
    Friend WithEvents sb_ZzPrawej As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TabNumeric As NumericUpDown
    Friend WithEvents GroupPanel11 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents tlp_KorektaPZ2 As TableLayoutPanel
    Friend WithEvents sb_ZDolu As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents nud_ZakladkaGD As NumericUpDown
    Friend WithEvents LabelX19 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_CiecPI As NumericUpDown
    Friend WithEvents GroupPanel12 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents LabelX20 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_KGora As NumericUpDown
    Friend WithEvents tlp_KorektaPZ As TableLayoutPanel
    Friend WithEvents LabelX21 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_NrKorektyPI As NumericUpDown
    Friend WithEvents SplitContainer1 As SplitContainer

    Private _pageNumber As Integer
    Private _zoomLevel As Integer
    Private _pageCount As Integer
    Private _pageScale As Single
    Private _isFileLoaded As Boolean
    Private _currentFilePath As String
    Private _lastSavedPath As String
    Private _eyeWidth As Single
    Private _eyeHeight As Single
End Class
End Namespace
