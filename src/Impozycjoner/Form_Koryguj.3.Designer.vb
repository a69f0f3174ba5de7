Namespace Impozycjoner
Partial Class Form_Koryguj
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel12 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents NUD_HNetto As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_VNetto As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Crop_Hnp As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Crop_Hnl As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Crop_Vng As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Crop_Vnd As System.Windows.Forms.NumericUpDown
    Friend WithEvents Viewer As O2S.Components.PDFView4NET.PDFPageView
    Friend WithEvents PdfDocumentPrev As O2S.Components.PDFView4NET.PDFDocument
    Friend WithEvents btn_50 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Wys As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_100 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_500 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_1000 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents nud_Zoom As System.Windows.Forms.NumericUpDown
    Friend WithEvents RadialMenu1 As DevComponents.DotNetBar.RadialMenu
    Friend WithEvents green As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents red As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents blue As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents black As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents yellow As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btn_Fit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents rbLT As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents rbLC As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents rbLB As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents rbCT As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents rbRT As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents rbRC As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents rbCB As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents rbCC As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents rbRB As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents TableLayoutPanel14 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel16 As System.Windows.Forms.TableLayoutPanel
End Class
End Namespace
