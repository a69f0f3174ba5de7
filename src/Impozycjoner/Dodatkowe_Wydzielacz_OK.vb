' Declares the designer half of a DotNetBar Office 2007 style form: its controls, the state fields
' shared with the rest of the partial class, the constructor that builds the controls, and
' disposal of the component container.
Namespace Impozycjoner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Dodatkowe_Wydzielacz_OK
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Container that owns designer-created components; disposing it releases everything added to
    ''' it.
    ''' </summary>
    Private _components As System.ComponentModel.IContainer

    Friend WithEvents ProgressBar_Postep As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents GroupPanel3 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents ChB_Zamknij As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents GroupPanel2 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TextBox_Zakres As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents SB_UtworzBezWydzielonych As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TLP As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CP As DevComponents.DotNetBar.Controls.CircularProgress
    Friend WithEvents SB_WydzielaneOsobno As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ButtonX_Wydziel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_WydzielParzyste As DevComponents.DotNetBar.ButtonX
    Friend WithEvents SuperTooltip1 As DevComponents.DotNetBar.SuperTooltip
    Friend WithEvents ButtonX_Anuluj As DevComponents.DotNetBar.ButtonX

    Private sysResPath As String
    Dim _cancelRequested As Boolean = False
    Dim _sourcePath As String
    Dim _pageSeparator As String
    Dim PdfTmpData As String
    Dim _pageCount As Integer
    Dim _defaultPageWidth As Single
    Dim _defaultPageHeight As Single
    Dim _hasSourceFile As Boolean = False

    ''' <summary>
    ''' In VB the bound is the upper index, so this array holds two flags (indices 0 and 1), and
    ''' each file array below starts with one slot.
    ''' </summary>
    Dim _pageSeparateFlags(1) As Boolean
    Dim _outputPath As String
    Dim _inputFiles(0) As String
    Dim _outputFiles(0) As String

    ''' <summary>
    ''' Assigns the WithEvents control fields, which is when their Handles-bound event handlers get
    ''' attached.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Owned components are released only on an explicit dispose with an existing container;
        ' base disposal runs in every case.
        If disposing AndAlso _components IsNot Nothing Then
            _components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
End Namespace
