Namespace Impozycjoner
Partial Class Dodatkowe_KreatorK
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents btn_Fit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Wys As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Zoom100Button As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Zoom500Button As DevComponents.DotNetBar.ButtonX
    Friend WithEvents nud_Zoom As System.Windows.Forms.NumericUpDown
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents MonthButton12 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents MonthButton11 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents MonthButton10 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents MonthButton9 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents MonthButton8 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents MonthButton7 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents MonthButton6 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents MonthButton5 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents MonthButton4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents MonthButton3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents MonthButton2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents MonthButton1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_PodgladDniRoku As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Right As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_CenterH As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Left As DevComponents.DotNetBar.ButtonX
    Friend WithEvents MenuItem11 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem14 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem12 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem15 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ToolItem5 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ToolItem62 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ExpandablePanel5 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents TableLayoutPanel12 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents sb_DodajSpad As DevComponents.DotNetBar.Controls.SwitchButton
End Class
End Namespace
