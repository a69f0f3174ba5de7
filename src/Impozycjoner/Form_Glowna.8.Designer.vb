Namespace Impozycjoner
Partial Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Friend WithEvents ButtonX_ZnacznikiFalcowanie As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_ZnacznikiPasery As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_ZnacznikiBrutto As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ItemContainer36 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents Label_Gorny_m As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ItemContainer37 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents Label_Dolny_m As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ItemContainer42 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItemLS As DevComponents.DotNetBar.LabelItem
    Friend WithEvents LabelItemPS As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ItemContainer43 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents Label_Gorny_i As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ItemContainer44 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents Label_Dolny_i As DevComponents.DotNetBar.LabelItem
    Friend WithEvents CBox_SchematFalcowania As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents ControlContainerItem27 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents Button_WykonajImpozycje_TrybTabelaStos As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Button_WykonajImpozycje_TrybPlikStos As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents SaveFileDialogUstawienia As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialogUstawienia As System.Windows.Forms.OpenFileDialog
    Friend WithEvents OznaczenieRodzajuPracy As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuPK_Multi As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents NP16_Default As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents NP16_BezKrzyzowego As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents NP16_PrzezCzolowa As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuOpcjeiUstawienia As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Button_Ustawienia As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Button_OProgramie As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Button_OtworzMyImpozycjoner As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuOznaczenieRodzajuZestawu As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Button_TrimOryginal As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Button_TrimOryginal0Spad As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Button_TrimOryginal3Spad As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Button_TrimKorekta0Spad As DevComponents.DotNetBar.ButtonItem
End Class
End Namespace
