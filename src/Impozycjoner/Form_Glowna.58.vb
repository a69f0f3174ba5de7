' When the sb_PokazujArkusz value changes, the viewer set matching the current open mode is
' hidden, redrawn through rysuj_ctp, switched to fit-to-page zoom and shown again.
Imports DevComponents.DotNetBar


Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Private Sub ApplyViewerZoom(sender As Object, e As EventArgs) Handles sb_PokazujArkusz.ValueChanged
        ' The two mode checks are independent, so if the current open mode matches neither
        ' looked-up text, nothing is changed.
        If (SettingsExport.SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850)) Then
            ' The container stays hidden until the redraw and zoom reset finish.
            sc_VieweryI.Visible = False
            rysuj_ctp()
            Viewer1I.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitToPage
            sc_VieweryI.Visible = True
        End If
        If (SettingsExport.SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570)) Then
            sc_VieweryM.Visible = False
            rysuj_ctp()
            Viewer1M.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitToPage
            sc_VieweryM.Visible = True
        End If
    End Sub

End Class
End Namespace
