' Sends vertical-strip and gross-mark drawing for one page to a _Normal or _MultiKreator variant
' by one shared mode test.
Imports System.Math
Imports System.Drawing.Drawing2D

Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    Sub RysujPasekPionowy(ByVal Strona_p_n As Integer)
        ' _Normal runs only if the open mode matches string-table entry 104850 and single-cut mode
        ' is off; anything else goes to _MultiKreator.
        If SettingsExport.SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) And Not Imposition.ImpositionHelper.SingleCutMode Then
            RysujPasekPionowy_Normal(Strona_p_n)
        Else
            RysujPasekPionowy_MultiKreator(Strona_p_n)
        End If
    End Sub

    Sub RysujZnacznikiBrutto(ByVal Strona_p_n As Integer)
        ' Same test as RysujPasekPionowy, so strip and marks take matching branches while the mode
        ' stays unchanged.
        If SettingsExport.SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) And Not Imposition.ImpositionHelper.SingleCutMode Then
            RysujZnacznikiBrutto_Normal(Strona_p_n)
        Else
            RysujZnacznikiBrutto_MultiKreator(Strona_p_n)
        End If
    End Sub

End Class
End Namespace
