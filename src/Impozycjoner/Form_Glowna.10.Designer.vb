Namespace Impozycjoner
Partial Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Friend WithEvents ButtonItem_Polski As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem_English As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem_SzytoKlejonaCyfra As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents AWSC1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents AWSC2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents AWSC3 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents AWSC4 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_PolozenieSkladkiNiepelnej As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_Wyczysc As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_Umiesc As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_UmiescNaUzytkach As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_UmiescNaUzytkachWiersz As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_UmiescNaUzytkachKolumna As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_WyczyscKolumne As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents AutoFillMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_PolozenieArkuszyNiepelnych As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_KolejnoscDomyslna As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_PrzerzucDoNastepnej As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_PrzerzucDoPoprzedniej As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_PrzerzucDoPoprzedniej_Wew As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_PrzerzucDoPoprzedniej_Zew As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_PrzerzucDoNastepnej_Wew As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_PrzerzucDoNastepnej_Zew As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonX_UsunArkusz As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_DodajArkusz As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Item_AutoWypelnianiePelne As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
End Namespace
