Namespace Impozycjoner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Dodatkowe_Nakladacz
    Inherits DevComponents.DotNetBar.Office2007Form

    'Required by the Windows Form Designer

    Friend WithEvents TLP As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CP As DevComponents.DotNetBar.Controls.CircularProgress
    Friend WithEvents ButtonX_Anuluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents RectangleShape3 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents RectangleShape4 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents OvalShape13 As Microsoft.VisualBasic.PowerPacks.OvalShape
    Friend WithEvents OvalShape12 As Microsoft.VisualBasic.PowerPacks.OvalShape
    Friend WithEvents OvalShape11 As Microsoft.VisualBasic.PowerPacks.OvalShape
    Friend WithEvents OvalShape10 As Microsoft.VisualBasic.PowerPacks.OvalShape
    Friend WithEvents OvalShape9 As Microsoft.VisualBasic.PowerPacks.OvalShape
    Friend WithEvents OvalShape8 As Microsoft.VisualBasic.PowerPacks.OvalShape
    Friend WithEvents OvalShape7 As Microsoft.VisualBasic.PowerPacks.OvalShape
    Friend WithEvents OvalShape6 As Microsoft.VisualBasic.PowerPacks.OvalShape
    Friend WithEvents OvalShape3 As Microsoft.VisualBasic.PowerPacks.OvalShape
    Friend WithEvents LineShape6 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape5 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape4 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape3 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents OvalShape2 As Microsoft.VisualBasic.PowerPacks.OvalShape
    Friend WithEvents Button_E0 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents gp_ZakresStron As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents gp_WspolrzedneWezla As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents GroupPanel4 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents gp_Wezel As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents gp_NazwaNakladany As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents tlp4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' The eight RadialMenuItem fields that follow are declared separately, so each can carry its
    ''' own Handles clause and respond to its own events.
    ''' </summary>
    Friend WithEvents rmPlik As DevComponents.DotNetBar.RadialMenu
    Friend WithEvents item1 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents item2 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents item3 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents item4 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents item5 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents item6 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents item7 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents item8 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents gp_Opcje As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents LabelX19 As DevComponents.DotNetBar.LabelX
    ''' <summary>
    ''' A SwitchButton reports its on or off state through its Boolean Value property, so reading
    ''' this control yields True or False rather than a number.
    ''' </summary>
    Friend WithEvents CHB_NaWszystkich As DevComponents.DotNetBar.Controls.SwitchButton
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal kept between Minimum and Maximum, and setting it outside
    ''' that range throws ArgumentOutOfRangeException, so any value loaded into these controls must
    ''' be clamped to their limits first.
    ''' </summary>
    Friend WithEvents II_OdStronyBazowy As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_wysokosc_strony_NK As System.Windows.Forms.NumericUpDown
    Friend WithEvents II_IloscStronDefiniowany As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_szerokosc_strony_NK As System.Windows.Forms.NumericUpDown
    Friend WithEvents II_Do_strony_0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents II_Od_strony_0 As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' These coordinate controls return Decimal values. Storing them in the Single node fields is a
    ''' narrowing conversion, which Option Strict On rejects unless it is written explicitly, for
    ''' example with CSng.
    ''' </summary>
    Friend WithEvents DI_pion_0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents DI_poziom_0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents StartFrom As System.Windows.Forms.NumericUpDown
    Friend WithEvents II_PokazStrone As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_Spad As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblIloscStron As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX17 As DevComponents.DotNetBar.LabelX
    ''' <summary>
    ''' While nothing is chosen, a ComboBox has SelectedIndex of -1 and SelectedItem of Nothing.
    ''' Code that reads this box or BaseCombo must handle that case before using the selection as an
    ''' index.
    ''' </summary>
    Friend WithEvents OverlayCombo As System.Windows.Forms.ComboBox
    Friend WithEvents BaseCombo As System.Windows.Forms.ComboBox
    Friend WithEvents btn_TB As DevComponents.DotNetBar.ButtonX

    ''' <summary>
    ''' Holds 0 until assigned, which cannot be told apart from a deliberate choice of index 0.
    ''' </summary>
    Private _selectedPageIndex As Integer
    ''' <summary>
    ''' The node coordinates are Single, which keeps about seven significant digits. For example,
    ''' 1234.5678 is stored as roughly 1234.568. Both fields hold 0.0 until set.
    ''' </summary>
    Private _nodeX As Single
    Private _nodeY As Single
    ''' <summary>
    ''' These range bounds are Single, which holds whole numbers exactly only up to 16,777,216. Page
    ''' numbers below that survive the conversion from a Decimal unchanged.
    ''' </summary>
    Private _pageRangeStart As Single
    Private _pageRangeEnd As Single
    ''' <summary>
    ''' The DynamicPDF page and imported area are Nothing until assigned, so any member access
    ''' before then throws NullReferenceException.
    ''' </summary>
    Private OverlayPage As ceTe.DynamicPDF.Page
    Private _importedArea As ceTe.DynamicPDF.Merger.ImportedPageArea
    ''' <summary>
    ''' A String field starts as Nothing. Visual Basic's = operator and Len treat Nothing like an
    ''' empty string, but calling an instance member such as Length on it throws
    ''' NullReferenceException.
    ''' </summary>
    Private _baseFileName As String
End Class
End Namespace
