Namespace Impozycjoner
' Dialogs whose controls the code never reads: OK/Cancel (DialogResult) and the fields below are
' all its callers use. Their controls are in the matching .Designer.vb files.

''' <summary>Number of repeats of the selected rows (nud_IloscPowtorzen), applied on OK.</summary>
Public Class Form_Powtorzenia
End Class

''' <summary>Shows the imposition variant picture the main form puts in PictureBox1.</summary>
Public Class Form_Wariant
End Class

''' <summary>Warning before a symmetric correction; the correction goes on after OK.</summary>
Public Class Ostrzezenie_Symetrycznie
End Class

''' <summary>Which additional information lines the job description prints (OpisD1_OK..OpisD6_OK).</summary>
Public Class Form_InfoDodatkoweDefinicja
End Class

''' <summary>The texts of the sheet/signature/page description and its page numbering.</summary>
Public Class Form_ArkuszStronaDefinicja
End Class

''' <summary>Holds the spot colour name compared with the die-cut mark's spot name.</summary>
Public Class Form_Nazwij_Spot
    Inherits DevComponents.DotNetBar.Office2007Form
    Public QuareTra_Kolor_Biały As String
End Class

' Forms the program opens but whose content the first commit lacks: plain forms that open and close.
Public Class Form_DomyslnaKolejnoscNiepelnych
    Inherits DevComponents.DotNetBar.Office2007Form
End Class
Public Class Form_RozmiescWstepnie
    Inherits DevComponents.DotNetBar.Office2007Form
End Class
Public Class Form_KolejnoscNiepelnych
    Inherits DevComponents.DotNetBar.Office2007Form
End Class
Public Class Form_NiepelneSkladki
    Inherits DevComponents.DotNetBar.Office2007Form
End Class
Public Class Form_OznaczenieRodzajuPracy
    Inherits DevComponents.DotNetBar.Office2007Form
End Class
Public Class Form_PKlawiszMulti
    Inherits DevComponents.DotNetBar.Office2007Form
End Class
Public Class DodatkoweEAN13
    Inherits DevComponents.DotNetBar.Office2007Form
End Class
Public Class Dodatkowe_EAN8
    Inherits DevComponents.DotNetBar.Office2007Form
End Class
Public Class Dodatkowe_RasteryzatorRGB
    Inherits DevComponents.DotNetBar.Office2007Form
End Class
End Namespace
