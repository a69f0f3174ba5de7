Namespace Impozycjoner
Partial Class Generator_Zmiennej_Tekstowej
    Inherits DevComponents.DotNetBar.Office2007Form

End Class
End Namespace
