Namespace Impozycjoner
Partial Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Friend WithEvents Viewer2I As O2S.Components.PDFView4NET.PDFPageView
    Friend WithEvents ButtonX_SkopiujDoKsiazek As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_SkopiujDoAkcydensów As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX3_WykonajImpozycje As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonItem31 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents TableLayoutPanel15 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel24 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel25 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents sb_PoleZadruku_ZMB As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb_RozmiarPlyty_ZMB As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb_RozmiarPapieru_ZMB As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb_PoleZadrukuChwyt_ZMB As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TableLayoutPanel26 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents sb_PoleZadrukuChwyt As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel27 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents sb_RozmiarMakiety_ZMB As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TableLayoutPanel28 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents sb_RozmiarPapieruChwyt_ZMB As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb_RozmiarPapieruChwyt As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Zapisz_I As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_StartNakladacz2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents TableLayoutPanel29 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_Zapisz_M As DevComponents.DotNetBar.ButtonX
    Friend WithEvents PageNumberColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Strona_PDF2_I As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nazwa_pliku_Bez_path2_I As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Szerokosc_PDF_w_mm2_I As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Wysokosc_PDF_w_mm2_I As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IloscStron_W_PDF2_I As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nazwa_full2_I As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Szer_PDF_w_pt2_I As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Wys_PDF_w_pt2_I As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UsedColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tempH_TB_pt_NAZWA_I As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tempV_TB_pt_NAZWA_I As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Crop_Hnl_TB_NAZWA_I As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Crop_Hnp_TB_NAZWA_I As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
End Namespace
