' Chooses which RysujZnacznikiNetto variant draws the marks for a page, based on the settings open
' mode and the single-cut flag.
Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form


    Sub RysujZnacznikiNetto(ByVal Strona_p_n As Integer)


        ' At most one variant runs, since the three checks exclude each other; the second open
        ' mode with SingleCutMode set, or any other mode, draws nothing.
        If SettingsExport.SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) And Not Imposition.ImpositionHelper.SingleCutMode Then RysujZnacznikiNetto_Normal(Strona_p_n)
        If SettingsExport.SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) And Imposition.ImpositionHelper.SingleCutMode Then RysujZnacznikiNetto_Kreator(Strona_p_n)
        If SettingsExport.SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570) And Not Imposition.ImpositionHelper.SingleCutMode Then RysujZnacznikiNetto_Multi(Strona_p_n)

    End Sub

End Class
End Namespace
