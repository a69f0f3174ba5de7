' Declares the layout of a DotNetBar Office2007-style form: WithEvents references to its labels,
' buttons, switches, numeric inputs, progress indicators and PowerPacks shapes, followed by
' private fields that hold working state. Because each control field is WithEvents, any handler
' bound with a Handles clause follows the field, so assigning a different control to a field moves
' its handlers to that control. The private state pairs a source file path and an output folder
' with page dimensions, margins, a ceTe.DynamicPDF page and an imported page area, plus arrays of
' buttons, inputs, labels and combo boxes. None of these fields is initialized here, so each holds
' its type's default value until assigned.
Namespace Impozycjoner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Dodatkowe_NakStary
    Inherits DevComponents.DotNetBar.Office2007Form

    'Required by the Windows Form Designer

    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents ProgressBar_Postep As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents LabelX4a As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2a As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3a As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX7a As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX6a As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX8a As DevComponents.DotNetBar.LabelX
    Friend WithEvents ramka1 As DevComponents.DotNetBar.Controls.GroupPanel
    ''' <summary>
    ''' Controls here come in sets that share a digit suffix, such as Label_S0, Button_K0 and
    ''' Button_O0. In these declarations the suffix is the only link between members of a set, so a
    ''' new set should keep the same numbering.
    ''' </summary>
    Friend WithEvents Label_S0 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Button_K0 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_O0 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Label_S9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Button_K9 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_O9 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Label_S8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Button_K8 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_O8 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_O7 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Label_S6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Button_K6 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_O6 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Label_S5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Button_K5 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_O5 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Label_S4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Button_K4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_O4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Label_S3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Button_K3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_O3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Label_S2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Button_K2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_O2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Label_S1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Button_K1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_O1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents LabelX12 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX13 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ButtonX_Wykonaj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents SuperTooltip1 As DevComponents.DotNetBar.SuperTooltip
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX14 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX16 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX15 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX18 As DevComponents.DotNetBar.LabelX
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents ButtonX1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    ''' <summary>
    ''' These switches have the same type as the AllSwitches array below, so they can be put into it
    ''' and handled in a loop rather than one by one.
    ''' </summary>
    Friend WithEvents SB_SiatkaMM As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents SB_Polacz As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents SB_Zamknij As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents SB_RozmiarStronyDefiniowany As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents GP_WlasneRozmiary As DevComponents.DotNetBar.Controls.GroupPanel
    ''' <summary>
    ''' The page count uses IntegerInput, whose value is a whole number, while width and height use
    ''' DoubleInput, which allows fractional sizes, so code that reads these values gets an Integer
    ''' and two Doubles.
    ''' </summary>
    Friend WithEvents NUD_ilosc_stron_NK As DevComponents.Editors.IntegerInput
    Friend WithEvents NUD_szerokosc_strony_NK As DevComponents.Editors.DoubleInput
    Friend WithEvents NUD_wysokosc_strony_NK As DevComponents.Editors.DoubleInput
    Friend WithEvents LabelX17 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel6 As TableLayoutPanel
    Friend WithEvents lblIloscStron As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel13 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel12 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel11 As TableLayoutPanel
    ''' <summary>
    ''' The pion and poziom inputs are declared out of numeric order; declaration order has no
    ''' effect on layout or tab order, which come from the control properties set elsewhere on the
    ''' form.
    ''' </summary>
    Friend WithEvents DI_pion_8 As DevComponents.Editors.DoubleInput
    Friend WithEvents DI_pion_7 As DevComponents.Editors.DoubleInput
    Friend WithEvents DI_pion_6 As DevComponents.Editors.DoubleInput
    Friend WithEvents DI_poziom_0 As DevComponents.Editors.DoubleInput
    Friend WithEvents DI_poziom_1 As DevComponents.Editors.DoubleInput
    Friend WithEvents DI_poziom_2 As DevComponents.Editors.DoubleInput
    Friend WithEvents DI_pion_4 As DevComponents.Editors.DoubleInput
    Friend WithEvents DI_poziom_3 As DevComponents.Editors.DoubleInput
    Friend WithEvents DI_pion_3 As DevComponents.Editors.DoubleInput
    Friend WithEvents DI_poziom_4 As DevComponents.Editors.DoubleInput
    Friend WithEvents DI_pion_2 As DevComponents.Editors.DoubleInput
    Friend WithEvents DI_poziom_5 As DevComponents.Editors.DoubleInput
    Friend WithEvents DI_pion_1 As DevComponents.Editors.DoubleInput
    Friend WithEvents DI_poziom_6 As DevComponents.Editors.DoubleInput
    Friend WithEvents DI_pion_0 As DevComponents.Editors.DoubleInput
    Friend WithEvents DI_poziom_7 As DevComponents.Editors.DoubleInput
    Friend WithEvents DI_poziom_9 As DevComponents.Editors.DoubleInput
    Friend WithEvents DI_poziom_8 As DevComponents.Editors.DoubleInput
    ''' <summary>
    ''' These lbl labels are numbered 1 to 12, unlike the 0-based suffixes on the buttons and
    ''' inputs, so a loop over both kinds must offset its index by one.
    ''' </summary>
    Friend WithEvents PanelExPRZY As DevComponents.DotNetBar.PanelEx
    Friend WithEvents lbl1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl12 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel14 As TableLayoutPanel
    Friend WithEvents TLP As TableLayoutPanel
    Friend WithEvents CP As DevComponents.DotNetBar.Controls.CircularProgress
    Friend WithEvents ButtonX_Anuluj As DevComponents.DotNetBar.ButtonX
    ''' <summary>
    ''' PowerPacks shapes are not ordinary controls; they are drawn only through a ShapeContainer,
    ''' so any rectangle, oval or line shape added to this form must also be added to that
    ''' container's shapes.
    ''' </summary>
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
    ''' <summary>
    ''' The E buttons finish the digit-suffixed sets above; they have the same type as the
    ''' EditButtons array, so they can be stored there and addressed by index.
    ''' </summary>
    Friend WithEvents Button_E9 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_E8 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_E7 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_E6 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_E5 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_E4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_E3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_E2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_E0 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_E1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_WykonajTest As DevComponents.DotNetBar.ButtonX

    ''' <summary>
    ''' This is a two-dimensional array that stays Nothing until it is created with New or ReDim;
    ''' after that, GetUpperBound(0) and GetUpperBound(1) give the last row and column index.
    ''' Reading a cell before creation throws NullReferenceException.
    ''' </summary>
    Private GridValues As Integer(,)
    ''' <summary>
    ''' Starts at 0 and IsProcessing starts at False, so a check on IsProcessing sees no work in
    ''' progress until something sets it to True.
    ''' </summary>
    Private CurrentPage As Integer
    Private IsProcessing As Boolean
    Private OutputFolder As String
    ''' <summary>
    ''' Page size and margins are Single values that start at 0 and keep only about seven
    ''' significant digits. Arithmetic that divides by PageWidth or PageHeight before they are set
    ''' gives Infinity or NaN rather than an error.
    ''' </summary>
    Private PageWidth As Single
    Private PageHeight As Single
    Private LeftMargin As Single
    Private TopMargin As Single
    ''' <summary>
    ''' In DynamicPDF, an ImportedPageArea is a page element that carries content taken from an
    ''' existing PDF page. It becomes visible only after it is added to a Page's Elements
    ''' collection, which is why a target Page is held alongside it.
    ''' </summary>
    Private SourcePage As ceTe.DynamicPDF.Page
    Private ImportedArea As ceTe.DynamicPDF.Merger.ImportedPageArea
    ''' <summary>
    ''' The array itself is Nothing until created. Once it is created, every element is False, so an
    ''' unset side counts as not selected rather than raising an error.
    ''' </summary>
    Private SelectedSides As Boolean()
    Private SourceFilePath As String
    ''' <summary>
    ''' Each control array is Nothing until it is created. An array created with n slots has indexes
    ''' 0 to n-1, and every slot stays Nothing until a control is assigned to it, so code that walks
    ''' these arrays must fill every slot or check each one for Nothing before use.
    ''' </summary>
    Private EditButtons As DevComponents.DotNetBar.ButtonX()
    Private ApplyButtons As DevComponents.DotNetBar.ButtonX()
    ''' <summary>
    ''' Page ranges and sheet numbers use IntegerInput, which holds only whole numbers, while the
    ''' positions use DoubleInput, which allows fractional values.
    ''' </summary>
    Private ToPageInputs As DevComponents.Editors.IntegerInput()
    Private FromPageInputs As DevComponents.Editors.IntegerInput()
    Private SheetInputs As DevComponents.Editors.IntegerInput()
    Private XPositionInputs As DevComponents.Editors.DoubleInput()
    Private YPositionInputs As DevComponents.Editors.DoubleInput()
    Private FileLabels As DevComponents.DotNetBar.LabelX()
    ''' <summary>
    ''' Elements start as Nothing rather than an empty string, so String.IsNullOrEmpty covers both
    ''' the unassigned slot and one holding an empty path.
    ''' </summary>
    Private FilePaths As String()
    Private ClearButtons As DevComponents.DotNetBar.ButtonX()
    ''' <summary>
    ''' These are plain WinForms combo boxes rather than DotNetBar controls. Their SelectedIndex is
    ''' -1 while nothing is selected, so code that indexes by SelectedIndex must handle -1.
    ''' </summary>
    Private HorizontalAlignBoxes As ComboBox()
    Private VerticalAlignBoxes As ComboBox()
    Private AllSwitches As DevComponents.DotNetBar.Controls.SwitchButton()
    ''' <summary>
    ''' Starts as False and stays False until code sets it. It can therefore tell handlers that fire
    ''' while controls are first being populated apart from changes the user makes afterwards.
    ''' </summary>
    Private IsLoaded As Boolean

End Class
End Namespace
