' A form built on the DotNetBar Office2007Form that keeps the working state for laying out eyelets
' on PDF pages: a dynamicPDF Document, fixed CMYK marker colours, sizes, offsets, counters and
' colour names for frames, contours and eyelets. The constructor calls InitializeComponent, and
' Dispose frees the form's components before the base form's cleanup.
Imports System.ComponentModel
Imports ceTe.DynamicPDF

Namespace Impozycjoner
Partial Public Class Dodatkowe_Oczkowator2
    Inherits DevComponents.DotNetBar.Office2007Form

    Private _hintText As String = ""
    Private _isModified As Boolean = False
    ''' <summary>
    ''' In Visual Basic a bound of 0 gives a one-element array, and (0, 0) gives a single-cell grid.
    ''' </summary>
    Private _eyeSizes(0) As Integer
    Private _eyeOffsets(0) As Integer
    Private _labelGrid(0, 0) As ceTe.DynamicPDF.PageElements.Label
    Private _isCorrected As Boolean = False
    Public pdfFile As New Document()
    ''' <summary>
    ''' CMYK components run from 0 to 1, so this is full cyan, the next is full magenta, and green
    ''' mixes full cyan with full yellow.
    ''' </summary>
    Private _cyanColor As New ceTe.DynamicPDF.CmykColor(1, 0, 0, 0)
    Private _magentaColor As New ceTe.DynamicPDF.CmykColor(0, 1, 0, 0)
    Private _greenColor As New ceTe.DynamicPDF.CmykColor(1, 0, 1, 0)
    Private _isFramed As Boolean = False
    Private _currentPage As Integer = 0
    Private _frameBlack As Integer = 0
    Private _columnOffset As Integer = 0
    Private _bottomMargin As Integer = 0
    ''' <summary>
    ''' The frame, contour and eyelet colour names all start from the same string-table entry.
    ''' </summary>
    Private _frameColorName As String = Resources2.StringTable.LookupText(32318)
    Private _frameShade As Byte = 0
    Private _isBackOnly As Boolean = False
    Private _backRows As Integer = 0
    Private _backColumns As Integer = 100
    Private _backOffsetX As Integer = 0
    Private _backOffsetY As Integer = 0
    Private _contourColorName As String = Resources2.StringTable.LookupText(32318)
    Private _contourShade As Byte = 0
    Private _isDoubleEye As Boolean = False
    Private _eyeletCyan As Integer = 0
    Private _endPage As Integer = 0
    Private _columnCount As Integer = 0
    Private _eyeletYellow As Integer = 0
    Private _eyeletColorName As String = Resources2.StringTable.LookupText(32318)
    Private _cornerRadius As Byte = 0
    Private _leftPadding As Integer = 0
    Private _horizontalStep As Integer = 0
    Private _correctionCount As Integer = 0
    Private _pageWidth As Single = 0
    Private _pageMarginLeft As Single = 0
    Private _horizontalIndex As Integer = 0
    Private _startIndex As Integer = 0
    ''' <summary>
    ''' This is the only Boolean field that starts as True.
    ''' </summary>
    Private _isAutoFit As Boolean = True
    ''' <summary>
    ''' These have no initializer, so both start at 0.
    ''' </summary>
    Private _markerDiameter, _eyeletDiameter As Integer
    ' File names and name pieces: the settings that SaveSettingsFile writes and the load reads
    ' (OdczytajBiezaceUstawienia_Oczkowator: a row count, then space-separated rows) and the
    ' preview file.
    Private Const msgProgramName As String = "Oczkowator2"
    ''' <summary>
    ''' This is read from the assembly at construction, whereas msgProgramName is a fixed literal.
    ''' </summary>
    Private ReadOnly PROGRAM_NAME As String = My.Application.Info.AssemblyName
    ''' <summary>
    ''' The file names begin with a backslash so they can be appended directly to a folder path.
    ''' </summary>
    Private Const FileUstawieniaOczkujacy As String = "\Ustawienia_Oczkowator.txt"
    Private Const FileReady As String = "\tmpPDF.pdf"
    Private Const extPDF As String = ".pdf"
    Private Const BackSlash As String = "\"

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit dispose, and only if they exist.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' This sits in Finally so the base form is still disposed if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
End Namespace
