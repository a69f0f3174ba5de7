Namespace Impozycjoner
' Small holders of texts the program names but does not define. An entry holds its own name,
' unless its callers show what it must be.
Friend NotInheritable Class ComBox_Komplet
    Public Const zeszytowa As String = "zeszytowa"
    Public Const brutto As String = "brutto"
    Public Const Wydzielone_1_str As String = "Wydzielone_1_str"
End Class

Friend NotInheritable Class query
    ' The netto marks file, as every other LoadNettoLabels call names it.
    Public Shared ReadOnly ZapytanieKolor As String = Resources2.StringTable.LookupText(182610)
End Class

Friend NotInheritable Class mms
    Public Shared ReadOnly Jedensz As String = Resources2.StringTable.LookupText(56770)
    Public Const Szytosz As String = "s"
End Class

Friend NotInheritable Class Slowa_kluczowe
    Public Const cont_bmp As String = "cont_bmp"
    Public Const rect_bmp As String = "rect_bmp"
    Public Const bmp_mono As String = "bmp_mono"
End Class
End Namespace

Namespace Impozycjoner.Dodatkowe_Użyj_Tagow
Friend NotInheritable Class Form_PDF_Tagi
    Public Const ini_doc_w_pdf As String = "ini_doc_w_pdf"
End Class
End Namespace
