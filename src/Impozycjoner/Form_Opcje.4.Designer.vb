Namespace Impozycjoner
Partial Class Form_Opcje
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents L4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents SB_DodakowyObrot As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents L2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents SB_zmiana_rozmiaru As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents L8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel_A As System.Windows.Forms.Panel
    Friend WithEvents LabelCA As DevComponents.DotNetBar.LabelX
    Friend WithEvents LX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelA As DevComponents.DotNetBar.LabelX
    Friend WithEvents Panel_B As System.Windows.Forms.Panel
    Friend WithEvents LabelB As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelCB As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents SB_ChwytNew As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel11 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel12 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel13 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel14 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents SB_KreatorRoznicaRozmiarow As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents SB_KreatorDodajZnacznikiCiecia As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TableLayoutPanel16 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel17 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel19 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel20 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel15 As System.Windows.Forms.TableLayoutPanel

End Class
End Namespace
