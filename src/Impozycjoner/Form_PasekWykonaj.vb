' Defines a borderless black progress window that shows a right-aligned label above two progress
' bars. The window has 75% opacity, a wait cursor, no control box and no taskbar entry. The class
' also holds public and private state for laying out PDF output with DynamicPDF: margins, cut and
' mark geometry, bleed, sizes for A1 to A6 and DL, CMYK colours, label texts, and page, row and
' column counters. The constructor gives the shared state its starting values first and only then
' builds the controls.
Imports System.Data.OleDb
Imports DevComponents.DotNetBar
Imports System.Drawing.Drawing2D
Imports O2S.Components.PDFRender4NET

Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.Pages
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF.Merger
Imports ceTe.DynamicPDF.ImprintOptions
Imports ceTe.DynamicPDF.ReaderOptions
Imports ceTe.DynamicPDF.Exceptions
Imports ceTe.DynamicPDF.Forms
Imports ceTe.DynamicPDF.IO
Imports ceTe.DynamicPDF.Text
Imports ceTe.DynamicPDF.Imaging


Namespace Impozycjoner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These four values start at 0.0 in the constructor, and their names are kept as they stand.
    ''' </summary>
    Public NUD_Sl_i_Value As Single
    Public NUD_Sp_i_Value As Single
    Public NUD_Sg_i_Value As Single
    Public NUD_Sd_i_Value As Single
    Public Strona_wylaczona As Boolean
    Public A_jest As Boolean
    Public korektaH_prev_plyta As Single
    Public korektaV_prev_plyta As Single
    Public MyFontBold As OpenTypeFont
    Public KZUchida As ceTe.DynamicPDF.Color
    Public KZUchida_podklad As ceTe.DynamicPDF.Color
    ''' <summary>
    ''' The cut and mark geometry is kept as an origin and a length on each axis. The constructor
    ''' does not set these eight fields, so they hold 0.0 until something assigns them.
    ''' </summary>
    Public CutOriginX As Single
    Public CutOriginY As Single
    Public CutLengthX As Single
    Public CutLengthY As Single
    Public MarkOriginX As Single
    Public MarkOriginY As Single
    Public MarkLengthX As Single
    Public MarkLengthY As Single
    Public Spad As Single
    ''' <summary>
    ''' This is set to 1 in the constructor rather than 0, unlike the progress maximum that follows.
    ''' </summary>
    Public szereg_temp As Integer
    Public Max_progress_kreator As Integer
    ''' <summary>
    ''' These are paired H and V values for A1 to A6 and DL, fourteen in all, and the constructor
    ''' resets each one to 0.0.
    ''' </summary>
    Public BruttoH_A1 As Single
    Public BruttoH_A2 As Single
    Public BruttoH_A3 As Single
    Public BruttoH_A4 As Single
    Public BruttoH_A5 As Single
    Public BruttoH_A6 As Single
    Public BruttoH_DL As Single
    Public BruttoV_A1 As Single
    Public BruttoV_A2 As Single
    Public BruttoV_A3 As Single
    Public BruttoV_A4 As Single
    Public BruttoV_A5 As Single
    Public BruttoV_A6 As Single
    Public BruttoV_DL As Single
    Public _longestMarkLength As Single

    ''' <summary>
    ''' The constructor sets only some of these private fields; the rest keep the language defaults
    ''' of 0 for numbers and Nothing for strings.
    ''' </summary>
    Private _paseryOffset As Single
    Private _baseOffset As Single
    Private _copyCountFirst As Integer
    Private PassCount As Integer
    Private _lastStepIndex As Integer
    Private _outputPathFirst As String
    Private _outputPathSecond As String
    Private ErrorSheetNumber As Integer
    Private _pageCount As Integer
    Private _rowCountFirst As Integer
    Private _rowCountSecond As Integer
    Private _columnCountFirst As Integer
    Private _columnCountSecond As Integer
    Private _offsetFirstX As Single
    Private _offsetFirstY As Single
    Private _offsetSecondX As Single
    Private _offsetSecondY As Single
    Private _textFirst As String
    Private CurrentPageText As String
    Private _cellText As String
    Private _selectedFile As String
    Private _offsetX As Single
    Private _offsetY As Single
    Private CyanValue As Single
    Private MagentaValue As Single
    Private YellowValue As Single
    Private BlackValue As Single
    Private IsSpotColor As Boolean
    Private SpotInkName As String
    Private SpotTintPercent As Byte
    ''' <summary>
    ''' DynamicPDF takes CMYK components as fractions from 0 to 1, so a 30% grey is written as 0.3,
    ''' not 30.
    ''' </summary>
    Private _cyanColor As CmykColor
    Private _lineColor As CmykColor
    Private BorderColor As CmykColor
    Private SegmentColorC As CmykColor
    Private SegmentColorD As CmykColor
    Private _greyColor As CmykColor
    Private _whiteColor As CmykColor
    Private FrameColor As CmykColor

    Private _labelTextOne As String
    Private _labelTextTwo As String
    Private _labelTextThree As String
    Private _labelTextFour As String
    Private _labelTextFive As String
    Private _labelTextSix As String
    Private _labelTextSeven As String
    Private _labelTextEight As String
    Private _labelTextNine As String
    Private _labelTextTen As String
    Private _labelTextEleven As String
    Private _labelTextTwelve As String
    Private _labelTextThirteen As String
    Private _labelTextFourteen As String
    Private _labelTextFifteen As String
    Private _labelTextSixteen As String
    Private _labelTextSeventeen As String
    Private _labelTextEighteen As String
    Private _tableX As Single
    Private _numberX As Single
    Private _tableY As Single
    Private _descriptionOffset As Single
    Private _numberOffset As Single

    ''' <summary>
    ''' These counters are not set in the constructor, so they start at 0.
    ''' </summary>
    Private _countFirst As Integer
    Private _countSecond As Integer
    Private CurrentPage As Integer

    Sub New()
        NUD_Sl_i_Value = 0.0
        NUD_Sp_i_Value = 0.0
        NUD_Sg_i_Value = 0.0
        NUD_Sd_i_Value = 0.0
        Strona_wylaczona = False
        A_jest = False
        korektaH_prev_plyta = 0.0
        korektaV_prev_plyta = 0.0
        ' The bold font is read from an embedded resource during construction, so a failure to
        ' load it surfaces as an exception from New, before any control exists.
        MyFontBold = New OpenTypeFont(My.Resources.F42318)
        ' The foreground is full black, CMYK (0,0,0,1), over a background of (0,0,0,0), which lays
        ' down no ink.
        KZUchida = New CmykColor(0, 0, 0, 1)
        KZUchida_podklad = New CmykColor(0, 0, 0, 0)
        Spad = 0.0
        szereg_temp = 1
        Max_progress_kreator = 0
        BruttoH_A1 = 0.0
        BruttoH_A2 = 0.0
        BruttoH_A3 = 0.0
        BruttoH_A4 = 0.0
        BruttoH_A5 = 0.0
        BruttoH_A6 = 0.0
        BruttoH_DL = 0.0

        BruttoV_A1 = 0.0
        BruttoV_A2 = 0.0
        BruttoV_A3 = 0.0
        BruttoV_A4 = 0.0
        BruttoV_A5 = 0.0
        BruttoV_A6 = 0.0
        BruttoV_DL = 0.0

        _longestMarkLength = 0.0

        _currentIndex = 1 'nr aktualnej Arkuszówki

        _paseryOffset = 0
        _baseOffset = 0
        ' The copy count and pass count both start at 1, while the offsets and the last step index
        ' start at 0.
        _copyCountFirst = 1
        PassCount = 1
        _lastStepIndex = 0
        _cellText = Nothing
        _selectedFile = Nothing
        _cyanColor = New CmykColor(1, 0, 0, 0) 'Cyan / Blue
        _lineColor = New CmykColor(0, 1, 0, 0) ' Magenta / Pink
        BorderColor = New CmykColor(0, 1, 1, 0) 'Red
        SegmentColorC = New CmykColor(0, 0, 1, 0) 'Yellow
        SegmentColorD = New CmykColor(0, 0, 0, 1) ' Black / Special Black
        _greyColor = New CmykColor(0, 0, 0, 0.3) ' 30% Black / Special Black
        ' White and the frame colour both carry zero ink in every channel.
        _whiteColor = New CmykColor(0, 0, 0, 0)
        FrameColor = New CmykColor(0, 0, 0, 0)

        ' This call is required by the designer.
        InitializeComponents()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container is disposed only during explicit disposal and only when one was
        ' created. The base call runs in every case, so the form's own resources are still
        ' released.
        If disposing AndAlso _components IsNot Nothing Then
            _components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponents()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_PasekWykonaj))
        Me.ProgressBarX1 = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.ProgressBarX2 = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ProgressBarX1
        '
        Me.ProgressBarX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ProgressBarX1.BackgroundStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.ProgressBarX1.BackgroundStyle.TextColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.ProgressBarX1, "ProgressBarX1")
        Me.ProgressBarX1.Name = "ProgressBarX1"
        Me.ProgressBarX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.ProgressBarX1.TextVisible = True
        '
        'ProgressBarX2
        '
        Me.ProgressBarX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ProgressBarX2.BackgroundStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.ProgressBarX2.BackgroundStyle.TextColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.ProgressBarX2, "ProgressBarX2")
        Me.ProgressBarX2.Name = "ProgressBarX2"
        Me.ProgressBarX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.ProgressBarX2.TextVisible = True
        '
        'LabelX1
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX1, "LabelX1")
        Me.LabelX1.ForeColor = System.Drawing.Color.White
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.PaddingRight = 30
        Me.LabelX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Far
        Me.LabelX1.TextLineAlignment = System.Drawing.StringAlignment.Near
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ProgressBarX1, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.ProgressBarX2, 0, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel1, 0, 1)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'Form_PasekWykonaj
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me, "$this")
        Me.ControlBox = False
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.DoubleBuffered = True
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_PasekWykonaj"
        Me.Opacity = 0.75R
        Me.ShowInTaskbar = False
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' ProgressBarX2 sits in row 1, above ProgressBarX1 in row 2. Both sit under LabelX1 in row 0
    ''' of TableLayoutPanel1, which fills row 1 of TableLayoutPanel2.
    ''' </summary>
    Friend WithEvents ProgressBarX1 As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents ProgressBarX2 As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' The folder dialog is created in InitializeComponents but, as a component rather than a
    ''' control, it is added to neither layout panel.
    ''' </summary>
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
End Class
End Namespace
