Namespace Impozycjoner
Partial Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Friend WithEvents AWS8 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Button_WykonajImpozycje_TrybTabelaKolejno As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Button_WykonajImpozycje_TrybPlikKolejno As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents buttonChangeStyle As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents buttonBialy2014 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents buttonCzarny2014 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents buttonSzary2014 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem_KartyPowielone As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents RibbonBar11 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents ItemContainer16 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer39 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer40 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer41 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents Item_OtworzAcrobat As DevComponents.DotNetBar.ButtonItem
    Public WithEvents ChB_SpadyRowne_i As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents buttonCzarny2012 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem_KartyPowieloneK As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonX_CO As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Kreator_Start As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemContainer11 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ButtonX16 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ControlContainerItem2 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ButtonX_Obrot_90 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_Obrot_0 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ItemContainer51 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer52 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ControlContainerItem3 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ItemContainer53 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ControlContainerItem4 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents Item_Wyczysc_wszystkie_uzytki_all As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_Plus180 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_Plus180Rzad As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_Plus180Kolumna As DevComponents.DotNetBar.ButtonItem
End Class
End Namespace
