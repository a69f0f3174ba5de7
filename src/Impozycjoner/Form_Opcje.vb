' Declares one part of a partial Office2007Form class: the controls of a settings-style form plus
' a few public fields that other code can read or write directly. Every control field is Friend
' and WithEvents, so handlers anywhere in the class can attach with Handles clauses, and assigning
' a new instance to a field moves those handlers onto it. Until something assigns them, the
' control fields hold Nothing and the value fields hold their type defaults: False, Nothing or 0.
Imports DevComponents.DotNetBar, System.IO
Imports System.Management, System.Text

Namespace Impozycjoner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_Opcje
    Inherits DevComponents.DotNetBar.Office2007Form

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer

    Friend WithEvents ButtonX_DodajPapier As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_EdytujPapiery As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_UsunPapiery As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel21 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonX_DodajPlyte As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_PrzywrocPlyty As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_EdytujPlyty As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_UsunPlyty As DevComponents.DotNetBar.ButtonX
    ''' <summary>
    ''' All five grid column fields are DataGridViewTextBoxColumn, including the two whose names
    ''' mention check boxes, so their cells are edited and shown as text, not as check boxes.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' In DotNetBar's tab control a TabItem is the tab header and a TabControlPanel is the page
    ''' that tab shows, so these two belong together.
    ''' </summary>
    Friend WithEvents TabControlPanel7 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents TabItem7 As DevComponents.DotNetBar.TabItem
    Friend WithEvents GP_Rozdzielczosc As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel18 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel22 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SB_RozdzielczoscWPliku As DevComponents.DotNetBar.Controls.SwitchButton
    ''' <summary>
    ''' IntegerInput holds an Integer value kept between its MinValue and MaxValue, unlike the
    ''' NumericUpDown fields below, which hold Decimal values.
    ''' </summary>
    Friend WithEvents II_Rozdzielczosc As DevComponents.Editors.IntegerInput
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents GroupPanel4 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel23 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SB_ObliczAutomatycznie As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents SwitchButton_UsuwajPdfy As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents GroupPanel3 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel24 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel25 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupPanel7 As DevComponents.DotNetBar.Controls.GroupPanel
    ''' <summary>
    ''' A LineShape or RectangleShape is drawn only while a ShapeContainer is its parent. Three
    ''' containers are declared here, and every shape field that follows needs one of them to appear
    ''' on screen.
    ''' </summary>
    Friend WithEvents ShapeContainer3 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape26 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape32 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape27 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents RectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents RectangleShape5 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents RSA As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents LineShape28 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape15 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape11 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape3 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape10 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape4 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape5 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape6 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape7 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape8 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape9 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents RectangleShape2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents RectangleShape3 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents RSB As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape25 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape12 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape24 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape18 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape23 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape16 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape22 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape21 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape13 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents RectangleShape4 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents RectangleShape6 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents tlp2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_Anuluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GroupPanel5 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents ButtonOK2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GroupPanel6 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel26 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ChB_PdfVersion_13 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ChB_PdfVersion_14 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ChB_PdfVersion_15 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ChB_PdfVersion_16 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents TableLayoutPanel27 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX15 As DevComponents.DotNetBar.LabelX
    Friend WithEvents SB_Aktualizacje As DevComponents.DotNetBar.Controls.SwitchButton
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal limited to Minimum..Maximum, which default to 0 and 100.
    ''' Setting Value to 150 in code throws ArgumentOutOfRangeException, while a typed entry of 150
    ''' is clamped to 100.
    ''' </summary>
    Friend WithEvents NUD_Odstep12 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ZnacznikiCieciaGrubosc As System.Windows.Forms.NumericUpDown
    Friend WithEvents ZnacznikiCieciaOdleglosc As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_RoznicaRozmiarow As System.Windows.Forms.NumericUpDown
    Friend WithEvents SB_Ukryj As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents LabelX12 As DevComponents.DotNetBar.LabelX
    ''' <summary>
    ''' SuperTooltip is a component, not a visible control; it attaches rich tooltips to other
    ''' controls on the form.
    ''' </summary>
    Friend WithEvents SuperTooltip1 As DevComponents.DotNetBar.SuperTooltip
#End Region

    ''' <summary>
    ''' Starts as False until code sets it; nothing in this class changes it.
    ''' </summary>
    Public zcSpot As Boolean
    ''' <summary>
    ''' Starts as Nothing. VB's = operator treats Nothing as equal to an empty string, but calling a
    ''' member such as Length on it throws NullReferenceException.
    ''' </summary>
    Public zcName As String
    ''' <summary>
    ''' A Byte holds only 0 to 255, so converting 300 with CByte raises OverflowException when
    ''' overflow checks are on, which is the VB default.
    ''' </summary>
    Public zcTinta As Byte
    ''' <summary>
    ''' In VB.NET the trailing As Integer applies to every name in the list, so Cyan, Magenta and
    ''' Yellow are three separate Integer fields, each starting at 0. Nothing here limits their
    ''' range.
    ''' </summary>
    Public Cyan, Magenta, Yellow As Integer
    ''' <summary>
    ''' Same type and starting value as the three fields above; a separate declaration gives an
    ''' identical field.
    ''' </summary>
    Public Black As Integer

End Class
End Namespace
