Namespace Impozycjoner
Partial Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm


    Friend WithEvents ComboItem20 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem21 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem22 As DevComponents.Editors.ComboItem
    Friend WithEvents TableLayoutPanel45 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupPanel6 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel46 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label_Ostrzezenie_M As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel47 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label6m As System.Windows.Forms.Label
    Friend WithEvents Label_StronDoImpozycji_M As System.Windows.Forms.Label
    Friend WithEvents Label4m As System.Windows.Forms.Label
    Friend WithEvents Label_IloscPelnychArkuszy_M As System.Windows.Forms.Label
    Friend WithEvents Label8m As System.Windows.Forms.Label
    Friend WithEvents Label_IloscStronNieujetych_M As System.Windows.Forms.Label
    Friend WithEvents DGW_ListaPlikowM As DevComponents.DotNetBar.Controls.DataGridViewX
    Friend WithEvents ButtonX3_WykonajImpozycje_M As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonItem30 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ComboItem23 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem24 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem25 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem26 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem27 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem28 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem29 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem30 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem31 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem32 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem33 As DevComponents.Editors.ComboItem
    Friend WithEvents itemTop As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents itemRight As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents itemBottom As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents itemLeft As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents PdfDocument1M As O2S.Components.PDFView4NET.PDFDocument
    Friend WithEvents PdfDocument2M As O2S.Components.PDFView4NET.PDFDocument
    Friend WithEvents NUD_Korekta_V As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Korekta_H As System.Windows.Forms.NumericUpDown
    Friend WithEvents TableLayoutPanel14 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Viewer1I As O2S.Components.PDFView4NET.PDFPageView
End Class
End Namespace
