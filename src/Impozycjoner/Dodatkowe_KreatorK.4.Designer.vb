Namespace Impozycjoner
Partial Class Dodatkowe_KreatorK
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents btn_KolorRamki As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PrimaryMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ExitMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents OptionsMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents HelpMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents AboutMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents PageWidthOneItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents PageWidthTwoItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents PageWidthThreeItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_ROK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Year2015Item As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Year2016Item As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Year2017Item As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Year2018Item As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Year2019Item As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Year2020Item As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Year2021Item As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Year2022Item As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Year2023Item As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Year2024Item As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Year2025Item As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Year2026Item As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Year2027Item As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Year2028Item As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Year2029Item As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Year2030Item As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents GP_Powiekszenie As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_Szer As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
End Class
End Namespace
