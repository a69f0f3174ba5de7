Namespace Impozycjoner
Partial Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents NUD_SzerokoscWycinka As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_OdlegloscWycinka As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents RB_StronaNadSpad_Zami As System.Windows.Forms.RadioButton
    Friend WithEvents RB_StronaPodSpad_Zami As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Friend WithEvents RB_WycinkiNadNaroznikami As System.Windows.Forms.RadioButton
    Friend WithEvents RB_WycinkiPodNaroznikami As System.Windows.Forms.RadioButton
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Button_WczytajPDFa As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonX_Jednostronny As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_DwustronnyNiepelnyC As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_DwustronnyNiepelnyB As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GP_ListaStronMono As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents DGW_ListaPlikowI As DevComponents.DotNetBar.Controls.DataGridViewX
    Friend WithEvents ButtonX3_WykonajImpozycje_I As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupPanel_IMPOZYCJONER As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ButtonX_ZnacznikiNetto As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_ZnacznikiWycinka As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_ZnacznikiMarginesy As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelItem1 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ButtonX_ZnacznikiOpis As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_ZnacznikiPaski As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_ZnacznikiOpcje As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SuperTooltip1 As DevComponents.DotNetBar.SuperTooltip
    Friend WithEvents MainTab As DevComponents.DotNetBar.TabItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
End Class
End Namespace
