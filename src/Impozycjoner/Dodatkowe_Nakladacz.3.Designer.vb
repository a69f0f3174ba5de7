Namespace Impozycjoner
Partial Class Dodatkowe_Nakladacz
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ProgressBar_Postep As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents LabelX4a As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX5a As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2a As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3a As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX7a As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX6a As DevComponents.DotNetBar.LabelX
    Friend WithEvents Label_S0 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Button_K0 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_O0 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents LabelX12 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX13 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ButtonX_Wykonaj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents SuperTooltip1 As DevComponents.DotNetBar.SuperTooltip
    Friend WithEvents LabelX18 As DevComponents.DotNetBar.LabelX
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ButtonX1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SB_Polacz As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents SB_RozmiarStronyDefiniowany As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GP_WlasneRozmiary As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel12 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlp_Wezel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlp_ZakresStron As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlp_WspolrzedneWezla As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PanelExPRZY As DevComponents.DotNetBar.PanelEx
    Friend WithEvents lbl1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl12 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel14 As System.Windows.Forms.TableLayoutPanel
End Class
End Namespace
