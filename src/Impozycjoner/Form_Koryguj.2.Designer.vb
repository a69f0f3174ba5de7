Namespace Impozycjoner
Partial Class Form_Koryguj
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents TableLayoutPanel10 As TableLayoutPanel
    Friend WithEvents GP_Viewer As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents GP_PokazRozmiar As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents RB_RegionNetto As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GP_Powiekszenie As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents btn_Szer As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel13 As TableLayoutPanel
    Friend WithEvents GP_RozmiarNettoStrony As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents GP_PrzycinaniePDF As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents lbl7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents GP_PDF As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents lblOrientacja As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblVPDF As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblIloscStron As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblHPDF As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX12 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ButtonX_Koryguj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_Anuluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Wczytaj_na_nowo As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonX_NoweRozmiaryUzytka As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Menu_Kadruj As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStrip_KadrujNetto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip_KadrujBrutto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rb_StronyParzyste As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents rb_StronyNieparzyste As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents rb_WszystkieStrony As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents TableLayoutPanel5 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel11 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel8 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel7 As TableLayoutPanel
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents sb_Blokada As DevComponents.DotNetBar.Controls.SwitchButton
End Class
End Namespace
