Namespace Impozycjoner
Partial Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Friend WithEvents ProgressBar As DevComponents.DotNetBar.ProgressBarItem
    Friend WithEvents Label_nazwa As DevComponents.DotNetBar.LabelItem
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GP_Arkusze_Impozycjoner As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents RibbonPanel_MultiImpozycjoner As DevComponents.DotNetBar.RibbonPanel
    Friend WithEvents RibbonTabItem_MULTI As DevComponents.DotNetBar.RibbonTabItem
    Friend WithEvents RibbonBar1 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents ButtonX_2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_8 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_12 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_16 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_ZapiszDomyslnySchematFalcowania As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ItemContainer18 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer20 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ControlContainerItem20 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ControlContainerItem23 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ControlContainerItem24 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ControlContainerItem25 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ControlContainerItem26 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ItemContainer30 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem6 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ControlContainerItem28 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents RibbonBar6 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents ItemContainer31 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents RibbonBar9 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents ItemContainer32 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer33 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem2 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ItemContainer34 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem10 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ButtonX_ZnacznikiRedukcja As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_ZnacznikiSygnaturaG As DevComponents.DotNetBar.ButtonX
    Friend WithEvents DataGridView_Obroty_M As System.Windows.Forms.DataGridView
    Friend WithEvents RibbonBar_Uzytek_m As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents ItemContainer17 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer28 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem11 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ItemContainer29 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem12 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents DataGridView_Skladka_M As System.Windows.Forms.DataGridView
    Friend WithEvents ContextMenuBar1 As DevComponents.DotNetBar.ContextMenuBar
End Class
End Namespace
