Namespace Impozycjoner
Partial Class Dodatkowe_NakStary
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents ComboItem28 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem29 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem30 As DevComponents.Editors.ComboItem
    Friend WithEvents WH9 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents ComboItem16 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem17 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem18 As DevComponents.Editors.ComboItem
    Friend WithEvents WV0 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents G As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem56 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem57 As DevComponents.Editors.ComboItem
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents II_Do_strony_9 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Do_strony_8 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Od_strony_0 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Do_strony_7 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Od_strony_1 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Do_strony_6 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Od_strony_2 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Do_strony_5 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Od_strony_3 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Do_strony_4 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Od_strony_4 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Do_strony_3 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Od_strony_5 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Do_strony_2 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Od_strony_6 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Do_strony_1 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Od_strony_7 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Do_strony_0 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Od_strony_8 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Od_strony_9 As DevComponents.Editors.IntegerInput
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DI_pion_9 As DevComponents.Editors.DoubleInput
    Friend WithEvents DI_pion_5 As DevComponents.Editors.DoubleInput
End Class
End Namespace
