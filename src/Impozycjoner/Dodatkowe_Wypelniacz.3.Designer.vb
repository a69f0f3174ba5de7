Namespace Impozycjoner
Partial Class Dodatkowe_Wypelniacz
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents btn_CancelFile3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_CancelFile2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_CancelFile1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents lbl_FileName1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl_FileName4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl_FileName5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btn_OpenFile5 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_OpenFile1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_OpenFile4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_OpenFile2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_OpenFile3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_Filepage5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_Filepage1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_Filepage2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_Filepage3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_Filepage4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl_FileName0 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_Filepage0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents btn_ReloadFile5 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ReloadFile1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ReloadFile2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ReloadFile3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ReloadFile4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lbl_Actual As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl_LLY As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl_LLX As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl_URX As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl_URY As DevComponents.DotNetBar.LabelX
    Friend WithEvents btn_OpenFile0 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents FileRadialMenu As DevComponents.DotNetBar.RadialMenu
End Class
End Namespace
