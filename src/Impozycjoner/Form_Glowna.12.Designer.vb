Namespace Impozycjoner
Partial Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Friend WithEvents NUD_RPlyty_Wys_I As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_RPlyty_Szer_I As System.Windows.Forms.NumericUpDown
    Friend WithEvents CB_papier_I As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents L2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents L3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents L5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents L4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents NUD_RPapieru_Szer_I As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_RPapieru_Wys_I As System.Windows.Forms.NumericUpDown
    Friend WithEvents SB_ZMBNP_na13_I As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TableLayoutPanel13 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents L7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents L6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents NUD_Lapki_I As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_MarginesDolny_I As System.Windows.Forms.NumericUpDown
    Friend WithEvents ChB_PasekKontrolnyPlyty_I As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ChB_CentrujOsPozioma_I As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TableLayoutPanel16 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX_PZ_I As DevComponents.DotNetBar.LabelX
    Friend WithEvents sb_RozmiarMakiety As DevComponents.DotNetBar.ButtonX
    Friend WithEvents sb_RozmiarPapieru As DevComponents.DotNetBar.ButtonX
    Friend WithEvents sb_PoleZadruku As DevComponents.DotNetBar.ButtonX
    Friend WithEvents sb_RozmiarPlyty As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GB_CyfraI As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents exp_PrzesunieciePolaZadruku_I As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents TLP_Przesuniecie As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlp_OstatniaScinka_I As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_Centrowanie As DevComponents.DotNetBar.ButtonX
    Friend WithEvents sb_OstatniaScinka As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents nud_OstatniaScinka As System.Windows.Forms.NumericUpDown
    Friend WithEvents sb_OsiePapieru As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents L18 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TLP_P_NP As System.Windows.Forms.TableLayoutPanel
End Class
End Namespace
