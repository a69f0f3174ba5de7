Namespace Impozycjoner
Partial Class Dodatkowe_NakStary
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents LabelX5a As DevComponents.DotNetBar.LabelX
    Friend WithEvents Label_S7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Button_K7 As DevComponents.DotNetBar.ButtonX

End Class
End Namespace
