Namespace Impozycjoner
Partial Class Dodatkowe_KreatorK
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents GroupPanel3 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents nud_Boczek As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelX25 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel35 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents nud_GD As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_LP As System.Windows.Forms.NumericUpDown
    Friend WithEvents TableLayoutPanel16 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents nud_StopienPisma As System.Windows.Forms.NumericUpDown
    Friend WithEvents ExpandablePanel2 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents TableLayoutPanel17 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents MenuItem1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem3 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem4 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem9 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem10 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem112 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem13 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem122 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem142 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem152 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem7 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem8 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents nud_Glowka As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btn_ElementTekstowy As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ToolItem2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ToolItem1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ToolItem4 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ToolItem7 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ToolItem8 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ToolItem6 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ToolItem10 As DevComponents.DotNetBar.ButtonItem
End Class
End Namespace
