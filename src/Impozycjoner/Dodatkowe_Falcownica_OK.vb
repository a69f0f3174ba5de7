' Declares part of a partial Windows Forms dialog built on the DotNetBar Office 2007 form base,
' holding its per-instance state and its designer-managed controls. The state covers a
' string-to-string map, a cancel flag, a selected file path with page count and loaded flag, mark
' dimensions, a DynamicPDF page and imported page area, four integers and shade settings. The
' constructor calls InitializeComponent, and Dispose frees the component container before the base
' form.
Namespace Impozycjoner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Dodatkowe_Falcownica_OK
    Inherits DevComponents.DotNetBar.Office2007Form

    ' === Globalne zmienne

    Public falce As SortedDictionary(Of String, String) = New SortedDictionary(Of String, String)
    ''' <summary>
    ''' Starts False on each new form.
    ''' </summary>
    Private _cancelRequested As Boolean = False
    Private _selectedFilePath As String
    Private _pageCount As Integer
    Private _markWidth As Single
    Private _markHeight As Single
    Private _fileLoaded As Boolean = False
    Private _sourcePage As ceTe.DynamicPDF.Page
    Private _importedArea As ceTe.DynamicPDF.Merger.ImportedPageArea
    Private _hasSchemeData As Boolean = False
    Private FirstValue As Integer
    Private SecondValue As Integer
    Private ThirdValue As Integer
    Private FourthValue As Integer
    Private UseShade As Boolean
    ''' <summary>
    ''' Field initialisers run before the constructor body, so this resource lookup completes before
    ''' InitializeComponent is called.
    ''' </summary>
    Private ShadeName As String = Resources2.StringTable.LookupText(32318)
    ''' <summary>
    ''' Byte limits the intensity to 0–255; it defaults to 0.
    ''' </summary>
    Private ShadeIntensity As Byte
    '===============================================

    Public Sub New()
        InitializeComponent()
    End Sub

#Region " Kod generowany za pomocą Projektanta okien systemu Windows "

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components are released only on an explicit Dispose, not during finalisation, and
        ' only when a container was created.
        If disposing AndAlso _components IsNot Nothing Then
            _components.Dispose()
        End If
        ' Runs on both paths, so the base form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

    'Wymagane przez Projektanta formularzy systemu Windows.
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these controls, and Friend exposes them to the
    ''' rest of the assembly.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TLP As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CP As DevComponents.DotNetBar.Controls.CircularProgress
    Friend WithEvents ButtonX_Anuluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents SuperTooltip1 As DevComponents.DotNetBar.SuperTooltip
    Friend WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape6 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape5 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape4 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape3 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents RectangleShape2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents RectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape

#End Region 'Kod generowany za pomocą Projektanta okien systemu Windows

End Class
End Namespace
