Imports DevComponents.DotNetBar

Namespace Impozycjoner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Znaczniki_UCHIDA
    Inherits DevComponents.DotNetBar.Office2007Form

    'Required by the Windows Form Designer
    Private ComponentContainer As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control here is declared WithEvents, so VB wraps the field in a property. Any handler
    ''' that names the field in a Handles clause is detached from the old object and attached to the
    ''' new one whenever the field is reassigned. Replacing a control through its field therefore
    ''' keeps its events wired, while an instance created elsewhere and never assigned here raises
    ''' nothing to those handlers.
    ''' </summary>
    Friend WithEvents L9 As DevComponents.DotNetBar.LabelX
    ''' <summary>
    ''' A TableLayoutPanel places each child by column and row rather than by Location. Controls
    ''' added from code need Controls.Add(control, column, row) or SetCellPosition, or they fill the
    ''' next free cell in order.
    ''' </summary>
    Friend WithEvents tlp_Rysunki As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' NumericUpDown clamps Value to its Minimum and Maximum. Assigning a value outside that range
    ''' throws ArgumentOutOfRangeException rather than clamping, so a stored value loaded into these
    ''' controls must lie within their range.
    ''' </summary>
    Friend WithEvents nud_H1 As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' NumericUpDown raises ValueChanged when code assigns Value as well as when the user edits it.
    ''' Loading stored numbers into these six fields in turn therefore runs their handlers partway
    ''' through, with the remaining fields still holding their old values.
    ''' </summary>
    Friend WithEvents nud_H As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_H2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_V1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_V As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_V2 As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' Value is a Decimal, so code that reads these spacing fields into Integer or Double needs an
    ''' explicit conversion. Under Option Strict Off an Integer conversion rounds half to even, so
    ''' 2.5 becomes 2.
    ''' </summary>
    Friend WithEvents nud_OdstepKolumny As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_OdstepWiersze As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' PowerPacks shapes are not controls. They draw only as members of a ShapeContainer's Shapes
    ''' collection, so a shape removed from its container disappears even though its field still
    ''' refers to it.
    ''' </summary>
    Friend WithEvents ShapeContainer4 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    ''' <summary>
    ''' A LineShape is placed by X1, Y1, X2 and Y2, and a RectangleShape by Location and Size. Both
    ''' are in the client coordinates of the ShapeContainer that draws them, not of the form.
    ''' </summary>
    Friend WithEvents LineShape37 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape35 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape42 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents RectangleShape8 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents RectangleShape10 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents RectangleShape11 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents LineShape47 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape46 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape44 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape43 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape41 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape40 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape38 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape36 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents RectangleShape9 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents LineShape18 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape17 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape21 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape20 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape19 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape25 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape24 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape23 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape12 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape9 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape63 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape62 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape61 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape60 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape59 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape32 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape31 As Microsoft.VisualBasic.PowerPacks.LineShape
    ''' <summary>
    ''' A ShapeContainer is itself a control, so its shapes show only while it sits in some parent's
    ''' Controls collection. They are clipped to its bounds.
    ''' </summary>
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape29 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape28 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape15 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape16 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape22 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape26 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape27 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents RectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents LineShape34 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape39 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape48 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape49 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape50 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape51 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents RectangleShape2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents RectangleShape3 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents RectangleShape4 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents txt_NazwaZnacznika As DevComponents.DotNetBar.Controls.TextBoxX
    ''' <summary>
    ''' While an ExpandablePanel is collapsed, its content is hidden and the panel shrinks to its
    ''' title. Anything docked or laid out beside it shifts whenever it expands or collapses.
    ''' </summary>
    Friend WithEvents ExpandablePanel1 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents tlp_Znaczniki As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_dz5 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_dz1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_dz2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_dz3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_dz4 As DevComponents.DotNetBar.ButtonX
    ''' <summary>
    ''' The on or off state of a SwitchButton is its Boolean Value property, which code can set
    ''' directly as well as the user toggling it.
    ''' </summary>
    Friend WithEvents sb_UCHIDA As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonX1 As DevComponents.DotNetBar.ButtonX
    ''' <summary>
    ''' If a button's DialogResult is set and the form was opened with ShowDialog, clicking it
    ''' closes the form with that result after its Click handlers run.
    ''' </summary>
    Friend WithEvents ButtonX_OK As DevComponents.DotNetBar.ButtonX
    ''' <summary>
    ''' ButtonItem is a DotNetBar item, not a control. It appears only when hosted in another item's
    ''' or control's SubItems collection.
    ''' </summary>
    Friend WithEvents btn_ZapiszDomyslne As DevComponents.DotNetBar.ButtonItem
    ''' <summary>
    ''' These panels nest inside the others. Resizing or changing the row and column styles of an
    ''' outer panel changes the space left for every inner one.
    ''' </summary>
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_OK As DevComponents.DotNetBar.ButtonX

    ''' <summary>
    ''' Public field rather than a property, so any code holding the form can read or overwrite it
    ''' without notice. It has no initializer and holds Nothing until assigned, so readers must
    ''' check for Nothing before using it.
    ''' </summary>
    Public _triggerName As String

    'Tabela zmiennych UCHIDA

#Region "Definicja zmiennych odczytu zapisu"

#End Region

End Class
End Namespace
