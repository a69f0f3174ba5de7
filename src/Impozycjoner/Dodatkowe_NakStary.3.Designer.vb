Namespace Impozycjoner
Partial Class Dodatkowe_NakStary
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents SheetLabel1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents SheetKButton1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents SheetOButton1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents MainGroupPanel As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents NoteLabel12 As DevComponents.DotNetBar.LabelX
    Friend WithEvents NoteLabel13 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ExecuteButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Tooltip As DevComponents.DotNetBar.SuperTooltip
    Friend WithEvents NoteLabel1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents NoteLabel2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents NoteLabel3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents NoteLabel4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents NoteLabel5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents NoteLabel6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents NoteLabel7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents NoteLabel8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents NoteLabel9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents NoteLabel10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents NoteLabel14 As DevComponents.DotNetBar.LabelX
    Friend WithEvents NoteLabel16 As DevComponents.DotNetBar.LabelX
    Friend WithEvents NoteLabel11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents NoteLabel15 As DevComponents.DotNetBar.LabelX
    Friend WithEvents NoteLabel18 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TargetFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents FirstButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents PreviewLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GridSwitch As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ConnectSwitch As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents CloseSwitch As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents CustomSizeSwitch As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents LayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CustomSizeGroup As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents PageCountInput As DevComponents.Editors.IntegerInput
    Friend WithEvents PageWidthInput As DevComponents.Editors.DoubleInput
    Friend WithEvents PageHeightInput As DevComponents.Editors.DoubleInput
    Friend WithEvents NoteLabel17 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PageCountLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents LayoutPanel13 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LayoutPanel12 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LayoutPanel11 As System.Windows.Forms.TableLayoutPanel
End Class
End Namespace
