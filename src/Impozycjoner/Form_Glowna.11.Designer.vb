Namespace Impozycjoner
Partial Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Friend WithEvents ButtonItem6 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_KompletLeft As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_KompletRight As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonItem9 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonX_ZnacznikiWycinarek As DevComponents.DotNetBar.ButtonX
    Friend WithEvents PdfDocument1I As O2S.Components.PDFView4NET.PDFDocument
    Friend WithEvents PdfDocument2I As O2S.Components.PDFView4NET.PDFDocument
    Friend WithEvents tlp_ZoomViewerI As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_PreviewTrueI As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ViewerWysokosc_I As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ViewerSzerokosc_I As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ViewerFit_I As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_OznaczeniaArkuszy_I As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_SIATKA_I As DevComponents.DotNetBar.ButtonX

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_Zoom100_I As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ZoomPlus30_I As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ZoomMinus30_I As DevComponents.DotNetBar.ButtonX
    Friend WithEvents exp_OpcjeWykonczeniowe As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents TLP_Wspolny As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents exp_OpcjeDodatkowe_I As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SB_DodajTrimBox As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ChB_GenerujPrevJpg As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ChB_OtworzOstatni As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents SB_Perfector As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ChB_UsunAll As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ChB_PolaczAll As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents GB_Offset_I As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents exp_PlytyPapieryOffset_I As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel11 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CB_plyty_I As DevComponents.DotNetBar.Controls.ComboBoxEx
End Class
End Namespace
