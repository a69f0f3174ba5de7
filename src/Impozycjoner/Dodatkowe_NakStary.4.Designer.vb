Namespace Impozycjoner
Partial Class Dodatkowe_NakStary
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents CHB_all9 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents LabelX19 As DevComponents.DotNetBar.LabelX
    Friend WithEvents CHB_all8 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents CHB_all0 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents CHB_all7 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents CHB_all1 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents CHB_all6 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents CHB_all2 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents CHB_all5 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents CHB_all3 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents CHB_all4 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents II_Zacznij_0 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Zacznij_1 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Zacznij_2 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Zacznij_3 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Zacznij_4 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Zacznij_5 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Zacznij_6 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Zacznij_7 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Zacznij_8 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Zacznij_9 As DevComponents.Editors.IntegerInput
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents WH0 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents L As DevComponents.Editors.ComboItem
    Friend WithEvents C As DevComponents.Editors.ComboItem
    Friend WithEvents P As DevComponents.Editors.ComboItem
    Friend WithEvents WV9 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents ComboItem49 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem50 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem51 As DevComponents.Editors.ComboItem
    Friend WithEvents WH1 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents ComboItem1 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem2 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem3 As DevComponents.Editors.ComboItem
    Friend WithEvents WV8 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents ComboItem52 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem53 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem54 As DevComponents.Editors.ComboItem
    Friend WithEvents WH2 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents ComboItem4 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem5 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem6 As DevComponents.Editors.ComboItem
End Class
End Namespace
