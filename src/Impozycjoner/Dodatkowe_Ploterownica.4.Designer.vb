Namespace Impozycjoner
Partial Class Dodatkowe_Ploterownica
    Inherits DevComponents.DotNetBar.Office2007Form

End Class
End Namespace
