Namespace Impozycjoner
Partial Class Dodatkowe_Falcownica_OK
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Button_Falcuj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_Otworz As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GP_Parametry As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents ProgressBar_Postep As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents GP_PDF As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents GP_Polozenie As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents Button_KolorZnacznikaFalcu As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ListaSchematow As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents ButtonX_Zapisz As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_Usun As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GB_SymetrycznieDoNieparzystych As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ButtonX_Test As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents PZ6 As DevComponents.Editors.DoubleInput
    Friend WithEvents PZ1 As DevComponents.Editors.DoubleInput
    Friend WithEvents RB_BezParzystych As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents RB_JakNieparzyste As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents RB_Symetrycznie As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents PI5 As DevComponents.Editors.DoubleInput
    Friend WithEvents PI4 As DevComponents.Editors.DoubleInput
    Friend WithEvents PI3 As DevComponents.Editors.DoubleInput
    Friend WithEvents PI2 As DevComponents.Editors.DoubleInput
    Friend WithEvents PI6 As DevComponents.Editors.DoubleInput
    Friend WithEvents PI1 As DevComponents.Editors.DoubleInput
    Friend WithEvents PZ2 As DevComponents.Editors.DoubleInput
    Friend WithEvents PZ3 As DevComponents.Editors.DoubleInput
    Friend WithEvents PZ4 As DevComponents.Editors.DoubleInput
    Friend WithEvents PZ5 As DevComponents.Editors.DoubleInput
    Friend WithEvents RB_Sym_PoziomePionowe As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents RB_Sym_Pionowe As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents RB_Sym_Poziome As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ZnacznikiFalcGrubosc As DevComponents.Editors.DoubleInput
    Friend WithEvents ZnacznikiFalcOdleglosc As DevComponents.Editors.DoubleInput
    Friend WithEvents ChB_Zamknij As DevComponents.DotNetBar.Controls.SwitchButton
End Class
End Namespace
