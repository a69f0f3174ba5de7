Namespace Impozycjoner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Generator_Zmiennej_Tekstowej
    Inherits DevComponents.DotNetBar.Office2007Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso _components IsNot Nothing Then
            _components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ProgressBar_Postep As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents ButtonX_Wykonaj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents SuperTooltip1 As DevComponents.DotNetBar.SuperTooltip
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ButtonX_KolorTXT As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TextBox_TekstPO As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextBox_TekstPRZED As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ButtonX_KolorTlo As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents OpenFileFont As System.Windows.Forms.OpenFileDialog
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents GroupPanel2 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents GroupPanel3 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupPanel4 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SB_ZTlem As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SaveFileDialog2 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents NUP_PrzesuniecieH As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUP_PrzesuniecieV As System.Windows.Forms.NumericUpDown
    Friend WithEvents DI_OdstepPrzed As System.Windows.Forms.NumericUpDown
    Friend WithEvents DI_OdstepNad As System.Windows.Forms.NumericUpDown
    Friend WithEvents DI_OdstepPo As System.Windows.Forms.NumericUpDown
    Friend WithEvents DI_OdstepPod As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUP_FontRozmiar As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupPanel8 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtCiagTestowy As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ButtonX_Zapisz As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cb_NameFont As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel17 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SB_Zamknij As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TableLayoutPanel12 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlp_ZoomViewer As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_WorkMode As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_SIATKA As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Zoom100 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Zoom200 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Zoom500 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ViewerFit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ViewerWysokosc As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ViewerSzerokosc As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Viewer2 As O2S.Components.PDFView4NET.PDFPageView
    Friend WithEvents GB_Offset As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel21 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cb0 As DevComponents.Editors.ComboItem
    Friend WithEvents cb1 As DevComponents.Editors.ComboItem
    Friend WithEvents cb2 As DevComponents.Editors.ComboItem
    Friend WithEvents cb3 As DevComponents.Editors.ComboItem
    Friend WithEvents cb4 As DevComponents.Editors.ComboItem
    Friend WithEvents cb5 As DevComponents.Editors.ComboItem
    Friend WithEvents cb6 As DevComponents.Editors.ComboItem
    Friend WithEvents cb7 As DevComponents.Editors.ComboItem
    Friend WithEvents cb8 As DevComponents.Editors.ComboItem
    Friend WithEvents cb9 As DevComponents.Editors.ComboItem
    Friend WithEvents cb10 As DevComponents.Editors.ComboItem
    Friend WithEvents ExP As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents PdfDocument1 As O2S.Components.PDFView4NET.PDFDocument
    Friend WithEvents TableLayoutPanel14 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonX1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel13 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupPanel6 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents nud_SKOK As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_DO As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_OD As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupPanel7 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel15 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents sb_Format As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents tlp_Format As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_CyfrWNumerze As System.Windows.Forms.NumericUpDown
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel11 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonX_Anuluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TLP As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CP As DevComponents.DotNetBar.Controls.CircularProgress

    Private _selectedFont As ceTe.DynamicPDF.Text.OpenTypeFont
    Private _selectedFontPath As String
    Private _textColor As ceTe.DynamicPDF.Color
    Private _backgroundColor As ceTe.DynamicPDF.Color
    Private _currentPage As ceTe.DynamicPDF.Page
    Private _importedArea As ceTe.DynamicPDF.Merger.ImportedPageArea
End Class
End Namespace
