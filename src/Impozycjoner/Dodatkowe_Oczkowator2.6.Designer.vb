Namespace Impozycjoner
Partial Class Dodatkowe_Oczkowator2
    Inherits DevComponents.DotNetBar.Office2007Form

End Class
End Namespace
