Namespace Impozycjoner
Partial Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Friend WithEvents item_ZablokujWszystkieUzytki As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents item_OdblokujWszystkieUzytki As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuPK_Kreator As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_Plus180Kreator As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_Wyczysc_uzytekKreator As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_Wyczysc_wszystkie_uzytkiKreator As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Kreator_End As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_Powiel As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button_Zapisz As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonItem10 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents GP_PodsumowanieImpozycji As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel12 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TLP_PodsumowanieImpozycji As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label6i As System.Windows.Forms.Label
    Friend WithEvents Label_StronDoImpozycji_I As System.Windows.Forms.Label
    Friend WithEvents Label4i As System.Windows.Forms.Label
    Friend WithEvents Label_IloscPelnychArkuszy_I As System.Windows.Forms.Label
    Friend WithEvents Label8i As System.Windows.Forms.Label
    Friend WithEvents Label_IloscStronNieujetych_I As System.Windows.Forms.Label
    Friend WithEvents ButtonItem24 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents tlp_TabelaMono As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnWykonajSzablon As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem29 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ZapiszDomyslneImpo As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ZapiszWstegaImpo As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ZapiszDomyslneMulti As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ZapiszWstegaMulti As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemContainer5 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer9 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem5 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ControlContainerItem6 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ItemContainer10 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem4 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ControlContainerItem7 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents TableLayoutPanel19 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_WorkMode_I As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Lupka_I As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Split_MonoMulti As System.Windows.Forms.SplitContainer

End Class
End Namespace
