Namespace Impozycjoner
Partial Class Dodatkowe_Ploterownica
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents PdfDocument As O2S.Components.PDFView4NET.PDFDocument

End Class
End Namespace
