Namespace Impozycjoner
Partial Class Dodatkowe_NakStary
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents SettingComboBoxV7 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents ComboItem37 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem38 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem39 As DevComponents.Editors.ComboItem
    Friend WithEvents SettingComboBoxH3 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents ComboItem13 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem14 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem15 As DevComponents.Editors.ComboItem
    Friend WithEvents SettingComboBoxV6 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents ComboItem40 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem41 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem42 As DevComponents.Editors.ComboItem
    Friend WithEvents SettingComboBoxH4 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents ComboItem10 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem11 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem12 As DevComponents.Editors.ComboItem
    Friend WithEvents SettingComboBoxV5 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents ComboItem43 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem44 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem45 As DevComponents.Editors.ComboItem
    Friend WithEvents SettingComboBoxH5 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents ComboItem7 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem8 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem9 As DevComponents.Editors.ComboItem
    Friend WithEvents SettingComboBoxV4 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents ComboItem46 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem47 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem48 As DevComponents.Editors.ComboItem
    Friend WithEvents SettingComboBoxH6 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents ComboItem25 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem26 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem27 As DevComponents.Editors.ComboItem
    Friend WithEvents SettingComboBoxV3 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents ComboItem31 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem32 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem33 As DevComponents.Editors.ComboItem
    Friend WithEvents SettingComboBoxH7 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents ComboItem22 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem23 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem24 As DevComponents.Editors.ComboItem
    Friend WithEvents SettingComboBoxV2 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents ComboItem34 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem35 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem36 As DevComponents.Editors.ComboItem
    Friend WithEvents SettingComboBoxH8 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents ComboItem19 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem20 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem21 As DevComponents.Editors.ComboItem
    Friend WithEvents SettingComboBoxV1 As DevComponents.DotNetBar.Controls.ComboBoxEx
End Class
End Namespace
