Namespace Impozycjoner
Partial Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Friend WithEvents TableLayoutPanel18 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel23 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupPanel_MULTI As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel48 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SplitContainer_ArkuszeM As System.Windows.Forms.SplitContainer
    Friend WithEvents TableLayoutPanel49 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlp_ZoomViewerM As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_Lupka_M As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_WorkMode_M As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_PaneleRowne_M As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_PreviewTrueM As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_OznaczeniaArkuszy_M As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_SIATKA_M As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Zoom100_M As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ZoomPlus30_M As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ZoomMinus30_M As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ViewerFit_M As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ViewerWysokosc_M As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ViewerSzerokosc_M As DevComponents.DotNetBar.ButtonX
    Friend WithEvents sc_VieweryM As System.Windows.Forms.SplitContainer
    Friend WithEvents TableLayoutPanel51 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Viewer1M As O2S.Components.PDFView4NET.PDFPageView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel52 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Viewer2M As O2S.Components.PDFView4NET.PDFPageView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tlp_TabelaMulti As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GP_ListaStronMulti As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents ComboItem12 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem13 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem14 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem15 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem16 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem17 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem18 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem19 As DevComponents.Editors.ComboItem
End Class
End Namespace
