Imports DevComponents.DotNetBar
Imports O2S.Components.PDFView4NET.Annotations
Imports O2S.Components.PDFView4NET
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Security.Permissions
Imports System.Runtime.InteropServices
Imports DevComponents.DotNetBar.SuperGrid
Imports O2S.Components.PDFRender4NET
Imports System.Drawing.Printing
Imports System.Collections.Generic
Imports System.Drawing.Imaging
Imports DevComponents.DotNetBar.Rendering
Imports DevComponents.DotNetBar.Layout
Imports System.Xml.Serialization
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements

Namespace Impozycjoner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_Koryguj
    Inherits DevComponents.DotNetBar.Office2007Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each WithEvents field rewires its Handles methods whenever it is reassigned. Replacing a
    ''' control instance therefore moves its event handlers to the new object.
    ''' </summary>
    Friend WithEvents TableLayoutPanel102 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ViewerGroup As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents Panel22 As System.Windows.Forms.Panel
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents SizeDisplayGroup As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel42 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents RegionNettoButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents EnlargementGroup As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel22 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents WidthButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel132 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents NetPageSizeGroup As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents LabelX22 As DevComponents.DotNetBar.LabelX
    Friend WithEvents PdfCropGroup As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents Label7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Label5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Label8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Label6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents PdfGroup As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents OrientationLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents PdfVerticalLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents PageCountLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents PdfHorizontalLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX122 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX112 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX102 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX72 As DevComponents.DotNetBar.LabelX
    Friend WithEvents CorrectButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents CancelButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ReloadButtonItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents NewUsableSizeButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents CropMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CropNettoMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CropBruttoMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EvenPagesCheckBox As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents OddPagesCheckBox As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents AllPagesCheckBox As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents TableLayoutPanel52 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel32 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel112 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel82 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel72 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX42 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LockSwitch As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents LabelX32 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel122 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents NettoHorizontalUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents CropHnpUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents CropHnlUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents CropVngUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents PreviousPdfDocument As O2S.Components.PDFView4NET.PDFDocument
    Friend WithEvents Button50 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents HeightButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button100 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button500 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button1000 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ZoomUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents RadialMenu12 As DevComponents.DotNetBar.RadialMenu
    Friend WithEvents RedMenuItem As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents BlueMenuItem As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents YellowMenuItem As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents LabelX13 As DevComponents.DotNetBar.LabelX
    Friend WithEvents FitButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel92 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel62 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CenterLeftCheckBox As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents BottomLeftCheckBox As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents TopCenterCheckBox As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents TopRightCheckBox As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CenterRightCheckBox As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents BottomCenterCheckBox As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CenterCheckBox As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents TableLayoutPanel142 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel162 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CorrectionRangeSwitch As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents RangeTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents FileRangeSwitch As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents GroupPanel12 As DevComponents.DotNetBar.Controls.GroupPanel

    ''' <summary>
    ''' Defaults to True, so the form may close unless some code sets this to False first.
    ''' </summary>
    Public CanClose As Boolean = True
    ''' <summary>
    ''' Stays Nothing until assigned, so any use of it needs a null check before then.
    ''' </summary>
    Public netto_prev As PDFHighlightAnnotation
    ''' <summary>
    ''' Like netto_prev, this starts as Nothing.
    ''' </summary>
    Public rect_prev As PDFRectangle
    ''' <summary>
    ''' These two fields are private and have no initializer, so they start at 0.0 until set inside
    ''' this class.
    ''' </summary>
    Private _pageHeight As Double
    Private _pageWidth As Double
    Public korekta_symetrycznie As Boolean = False
    Public zamiana As Boolean = True
    ''' <summary>
    ''' Both start at 0, so a reader must not treat 0 as a real page size without checking that a
    ''' value was stored.
    ''' </summary>
    Public PDF_H_oryg As Single = 0
    Public PDF_V_oryg As Single = 0
    ''' <summary>
    ''' Starts False and is public, so code outside the form can set or read it.
    ''' </summary>
    Public blad As Boolean = False
    ''' <summary>
    ''' Starts False; it is a public flag, not derived from PreviousPdfDocument.
    ''' </summary>
    Public PDFprev_Wczytany As Boolean = False
    ''' <summary>
    ''' Starts as Nothing rather than an empty string. The = operator treats the two alike, but
    ''' member calls such as Length throw until it is assigned.
    ''' </summary>
    Public pominiete As String
    ''' <summary>
    ''' Starts at 0 like wys_korekta. Single holds about seven significant digits.
    ''' </summary>
    Public szer_korekta As Single
    Public wys_korekta As Single
    ''' <summary>
    ''' Starts as Nothing until assigned.
    ''' </summary>
    Public plik_korekta As String

    ''' <summary>
    ''' InitializeComponent must run before anything else touches the controls. Until then every
    ''' WithEvents field below is Nothing, and Handles clauses only attach once each field is
    ''' assigned.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally guarantees the base form releases its window handle and controls even if
        ' disposing the designer components throws.
        Try
            ' When disposing is False the call comes from the finalizer, so other managed objects
            ' must not be touched. AndAlso also skips the call when the designer created no
            ' components, leaving _components as Nothing.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' The base call must come last, after this form's own components have been released.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
End Namespace
