Namespace Impozycjoner
Partial Class Dodatkowe_Nakladacz
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents tlp_Opcje As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX8a As DevComponents.DotNetBar.LabelX
    Friend WithEvents GroupPanel8 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel15 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel16 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GP_Podklad As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonX_PodgladPodklad As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_KasujPodklad As DevComponents.DotNetBar.ButtonX
    Friend WithEvents lbl_PdfBazowyNazwa As DevComponents.DotNetBar.LabelX
    Friend WithEvents ButtonX_OtworzPodklad As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GroupPanel5 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents gp_Podglad As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Viewer1 As O2S.Components.PDFView4NET.PDFPageView
    Friend WithEvents tlp_ZoomViewer As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_Lupka As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_WorkMode As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_PreviewTrue As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_SIATKA As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Zoom100 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Zoom200 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Zoom500 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ViewerFit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ViewerWysokosc As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ViewerSzerokosc As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel11 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents PdfDocument1 As O2S.Components.PDFView4NET.PDFDocument

    Private Function GetPdfDocument() As O2S.Components.PDFView4NET.PDFDocument
        Return PdfDocument1
    End Function

    Private Sub SetPdfDocument(ByVal value As O2S.Components.PDFView4NET.PDFDocument)
        PdfDocument1 = value
    End Sub
    Friend WithEvents II_MnoznikBazowy As System.Windows.Forms.NumericUpDown
    Friend WithEvents II_DoStronyBazowy As System.Windows.Forms.NumericUpDown
End Class

End Namespace
