Namespace Impozycjoner
Partial Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Friend WithEvents GP_PrzesuniecieNieparzystej_I As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TLP_PrzesuniecieNieparzystej_I As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents L15 As DevComponents.DotNetBar.LabelX
    Friend WithEvents L20 As DevComponents.DotNetBar.LabelX
    Friend WithEvents DI_X_Nieparzysta As System.Windows.Forms.NumericUpDown
    Friend WithEvents DI_Y_Nieparzysta As System.Windows.Forms.NumericUpDown
    Friend WithEvents TableLayoutPanel17 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents KP As DevComponents.DotNetBar.RadialMenu
    Friend WithEvents GP_PrzesuniecieParzystej_I As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TLP_PrzesuniecieParzystej_I As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents L17 As DevComponents.DotNetBar.LabelX
    Friend WithEvents L16 As DevComponents.DotNetBar.LabelX
    Friend WithEvents DI_X_Parzysta As System.Windows.Forms.NumericUpDown
    Friend WithEvents DI_Y_Parzysta As System.Windows.Forms.NumericUpDown
    Friend WithEvents TableLayoutPanel20 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents sb_DodajSummary As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TLP_PZPapier_I As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TLP_PapierCyfra_I As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents NUD_RPapieru_Wys_Cyfra As System.Windows.Forms.NumericUpDown
    Friend WithEvents CB_papier_cyfra As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents NUD_RPapieru_Szer_Cyfra As System.Windows.Forms.NumericUpDown
    Friend WithEvents L9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ButtonX_Zamiana As DevComponents.DotNetBar.ButtonX
    Friend WithEvents L10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents L11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents SB_DodajMakieteCyfra As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TLP_Makieta As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CB_template_cyfra As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents RB_MakietaCyfraNajwyzej As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TLP_Korekta_I As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel21 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents L13 As DevComponents.DotNetBar.LabelX
    Friend WithEvents L19 As DevComponents.DotNetBar.LabelX
    Friend WithEvents L12 As DevComponents.DotNetBar.LabelX
    Friend WithEvents L14 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel22 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents RB_korektaA4 As DevComponents.DotNetBar.Controls.CheckBoxX
End Class
End Namespace
