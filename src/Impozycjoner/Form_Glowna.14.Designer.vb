Namespace Impozycjoner
Partial Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Friend WithEvents RB_korektaA3 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents StatusLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents SB_KorektaRozmiaru As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ChB_Cyfra_DodajParzysta As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents SB_PZ_CyfraPapier As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents RB_TrybOffsetowy As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ItemContainer_RP As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer14 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem7 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents NUD_KorektaRozmiaruPlyty As DevComponents.DotNetBar.ComboBoxItem
    Friend WithEvents SizeOption0 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem11 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem10 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem9 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem8 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem7 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem6 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem5 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem4 As DevComponents.Editors.ComboItem
    Friend WithEvents SizeOption1 As DevComponents.Editors.ComboItem
    Friend WithEvents SizeOption2 As DevComponents.Editors.ComboItem
    Friend WithEvents SizeOption3 As DevComponents.Editors.ComboItem
    Friend WithEvents SizeOption4 As DevComponents.Editors.ComboItem
    Friend WithEvents SizeOption5 As DevComponents.Editors.ComboItem
    Friend WithEvents SizeOption6 As DevComponents.Editors.ComboItem
    Friend WithEvents SizeOption7 As DevComponents.Editors.ComboItem
    Friend WithEvents SizeOption8 As DevComponents.Editors.ComboItem
    Friend WithEvents SizeOption9 As DevComponents.Editors.ComboItem
    Friend WithEvents SizeOption10 As DevComponents.Editors.ComboItem
    Friend WithEvents ItemContainer15 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer19 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents CB_template_I As DevComponents.DotNetBar.ComboBoxItem
    Friend WithEvents RB_MakietaNajwyzej As DevComponents.DotNetBar.SwitchButtonItem
    Friend WithEvents exp_KorektaPapieru_I As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents sb_ParzystaNiezaleznie As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb_PokazujArkusz As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sc_VieweryI As System.Windows.Forms.SplitContainer
    Friend WithEvents btn_PaneleRowne_I As DevComponents.DotNetBar.ButtonX
    Friend WithEvents item_ZablokujUzytek As DevComponents.DotNetBar.ButtonItem

End Class
End Namespace
