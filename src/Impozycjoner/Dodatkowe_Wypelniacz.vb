' Declares the state of a DotNetBar form built around six slots, indexed 0 to 5. Each slot has a
' file name, a highlight rectangle with its own colour and annotation, a page rotation, width and
' height labels, and a row of controls: select, replace and reload buttons, a file-name label, a
' page-number spinner and a radial menu with four items. The constructor builds the designer
' controls, and Dispose releases the component container before the base form.
Imports DevComponents.DotNetBar
Imports O2S.Components.PDFView4NET
Imports O2S.Components.PDFView4NET.Annotations

Namespace Impozycjoner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Dodatkowe_Wypelniacz
    Inherits DevComponents.DotNetBar.Office2007Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers for these menus and items be attached with Handles clauses.
    ''' </summary>
    Friend WithEvents Item0Deg5 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents Item90Deg5 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents Item180Deg5 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents Item270Deg5 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents SecondRadialMenu As DevComponents.DotNetBar.RadialMenu
    Friend WithEvents ThirdRadialMenu As DevComponents.DotNetBar.RadialMenu
    Friend WithEvents FourthRadialMenu As DevComponents.DotNetBar.RadialMenu
    Friend WithEvents FifthRadialMenu As DevComponents.DotNetBar.RadialMenu
    Friend WithEvents Item0Deg1 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents Item90Deg1 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents Item180Deg1 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents Item270Deg1 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents Item0Deg2 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents Item90Deg2 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents Item180Deg2 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents Item270Deg2 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents Item0Deg3 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents Item90Deg3 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents Item180Deg3 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents Item270Deg3 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents Item0Deg4 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents Item90Deg4 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents Item180Deg4 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents Item270Deg4 As DevComponents.DotNetBar.RadialMenuItem

    ''' <summary>
    ''' Starts False, so the form begins in its not-ready state until other code sets it.
    ''' </summary>
    Private _isReady As Boolean = False
    ''' <summary>
    ''' A bound of 5 gives six elements, 0 to 5. Every per-slot array uses the same bound, so one
    ''' index picks the same slot in all of them.
    ''' </summary>
    Private _fileNames(5) As String
    Private _selectedPath As String
    Private HighlightWidths(5) As Single
    Private HighlightHeights(5) As Single
    Private HighlightXPositions(5) As Single
    Private HighlightYPositions(5) As Single
    Private PageRotations(5) As Single
    Private WidthLabels(5) As String
    Private HeightLabels(5) As String
    ''' <summary>
    ''' Reference-type slots start as Nothing, and colour slots start as Color.Empty until they are
    ''' assigned.
    ''' </summary>
    Private _highlightAnnotations() As PDFHighlightAnnotation = New PDFHighlightAnnotation(5) {}
    Private _highlightColors() As System.Drawing.Color = New System.Drawing.Color(5) {}
    Private _pageWidth As Double
    Private _pageHeight As Double
    ''' <summary>
    ''' These control arrays also start as Nothing and must be filled before code indexes into them.
    ''' </summary>
    Private SelectButtons() As DevComponents.DotNetBar.ButtonX = New DevComponents.DotNetBar.ButtonX(5) {}
    Private ReplaceButtons() As DevComponents.DotNetBar.ButtonX = New DevComponents.DotNetBar.ButtonX(5) {}
    Private ReloadButtons() As DevComponents.DotNetBar.ButtonX = New DevComponents.DotNetBar.ButtonX(5) {}
    Private FileNameLabels() As DevComponents.DotNetBar.LabelX = New DevComponents.DotNetBar.LabelX(5) {}
    Private PageNumberSpinners() As NumericUpDown = New NumericUpDown(5) {}
    Private RotationMenus() As RadialMenu = New RadialMenu(5) {}
    Private _zeroDegreeItems() As RadialMenuItem = New RadialMenuItem(5) {}
    Private _ninetyDegreeItems() As RadialMenuItem = New RadialMenuItem(5) {}
    Private _oneEightyDegreeItems() As RadialMenuItem = New RadialMenuItem(5) {}
    Private _twoSeventyDegreeItems() As RadialMenuItem = New RadialMenuItem(5) {}
    ''' <summary>
    ''' The selected annotation and the two offsets stay unset while _isSelecting is False.
    ''' </summary>
    Private SelectedAnnotation As PDFAnnotation
    Private _isSelecting As Boolean = False
    Private OffsetX As Single
    Private OffsetY As Single
    Private _imageAppearance As PDFImageAppearance

    ''' <summary>
    ''' A public field that stays Nothing until some code assigns it.
    ''' </summary>
    Public instance As PageClickEventArgs

    ''' <summary>
    ''' InitializeComponent must run first so that the designer's controls exist before anything
    ''' uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the container
        ' throws.
        Try
            ' When disposing is False, managed objects are left alone. The null check covers the
            ' case where no container was created.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
End Namespace
