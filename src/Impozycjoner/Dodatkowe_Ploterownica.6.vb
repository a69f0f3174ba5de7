' Redraws the preview through Narysuj_podglad whenever nud_SzerKN changes or Button_PodgladTrue is
' clicked.
Imports DevComponents.DotNetBar

Namespace Impozycjoner
Partial Public Class Dodatkowe_Ploterownica
    Inherits Office2007Form

    Private Sub HandleRedrawPreview(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nud_SzerKN.ValueChanged
        Narysuj_podglad()
    End Sub


    Private Sub HandlePreviewToggle(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_PodgladTrue.Click
        ' Copied first so _previewEnabled already holds the button's new checked state when
        ' Narysuj_podglad runs.
        _previewEnabled = Button_PodgladTrue.Checked
        Narysuj_podglad()
    End Sub

End Class
End Namespace
