Namespace Impozycjoner
Partial Class Dodatkowe_Wypelniacz
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GP_Viewer As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GP_PokazRozmiar As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents RB_RegionNetto As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GP_Powiekszenie As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_Szer As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel13 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GP_RozmiarNettoStrony As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents GP_NakladanePDF As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents GP_PDF As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents lblVPDF As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblHPDF As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ButtonX_Wykonaj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_Anuluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel12 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Viewer As O2S.Components.PDFView4NET.PDFPageView
    Friend WithEvents PdfDocument1 As O2S.Components.PDFView4NET.PDFDocument

    Private Function GetPdfDocument() As O2S.Components.PDFView4NET.PDFDocument
        Return PdfDocument1
    End Function

    Private Sub SetPdfDocument(ByVal value As O2S.Components.PDFView4NET.PDFDocument)
        PdfDocument1 = value
    End Sub
    Friend WithEvents btn_50 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Wys As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_100 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_500 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_1000 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents nud_Zoom As System.Windows.Forms.NumericUpDown
    Friend WithEvents RadialMenuItem4 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btn_Fit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents tlp_NakladanePDF As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX15 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl_FileName3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btn_CancelFile5 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents lbl_FileName2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btn_CancelFile4 As DevComponents.DotNetBar.ButtonX
End Class
End Namespace
