Namespace Impozycjoner
Partial Class Dodatkowe_NakStary
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents SourceFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PathTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ProgressBar As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents HintLabel4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX5a As DevComponents.DotNetBar.LabelX
    Friend WithEvents HintLabel2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents HintLabel3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents HintLabel7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents HintLabel6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents HintLabel8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents FrameGroupPanel As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents SheetLabel0 As DevComponents.DotNetBar.LabelX
    Friend WithEvents SheetKButton0 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents SheetOButton0 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents SheetLabel9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents SheetKButton9 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents SheetOButton9 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents SheetLabel8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents SheetKButton8 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents SheetOButton8 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Label_S7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Button_K7 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents SheetOButton7 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents SheetLabel6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents SheetKButton6 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents SheetOButton6 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents SheetLabel5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents SheetKButton5 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents SheetOButton5 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents SheetLabel4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents SheetKButton4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents SheetOButton4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents SheetLabel3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents SheetKButton3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents SheetOButton3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents SheetLabel2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents SheetKButton2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents SheetOButton2 As DevComponents.DotNetBar.ButtonX

End Class
End Namespace
