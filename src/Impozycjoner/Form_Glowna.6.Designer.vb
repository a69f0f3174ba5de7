Namespace Impozycjoner
Partial Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Friend WithEvents MenuPK_TabelaStron As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents KorygujToolStripMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_EdytujWiersz As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_ZamienPlik As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Ustaw_parametry_uzytka As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_Wstaw As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_Zaznacz As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_OdwrocZaznaczenie As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_ZaznaczNieujete As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_ZaznaczUjete As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Iten_ZaznaczParzyste As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_ZaznaczNieparzyste As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_ZaznaczWszystko As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_WierszPrzed As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_WyczyscWiersz As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_WierszPo As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_WstawPlikPRZED As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_WstawPilkPO As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_ZapiszZaznaczone As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_Usun As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_SzerokoscWysokosc As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_Kopiuj As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_Wytnij As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_Wklej As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_UsunWiersz As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_UsunStronyZPlikiem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_UsunWakaty As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuPK_Impozycjoner As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_Wyczysc_uzytek As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_Wyczysc_wszystkie_uzytki As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_Wyczysc_wiersz As DevComponents.DotNetBar.ButtonItem
End Class
End Namespace
