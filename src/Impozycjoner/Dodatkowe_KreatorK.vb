Imports DevComponents.DotNetBar

Namespace Impozycjoner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Dodatkowe_KreatorK
    Inherits DevComponents.DotNetBar.Office2007Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' A class-level Dim is Private. Until assigned, numeric fields start at 0, Boolean fields at
    ''' False and String fields at Nothing.
    ''' </summary>
    Dim Sciezka_Default_XML As String
    Dim _bleed As Single

    Dim _daysInYear As Integer
    Dim CurrentFillIndex As Integer
    Dim _elementIndex As Integer
    Dim _fileIndex As Integer
    ''' <summary>
    ''' Integer, so a fractional value from Val is rounded half to even:
    ''' 2.5 becomes 2 and 3.5 becomes 4.
    ''' </summary>
    Dim _selectedYear As Integer
    Dim _previewIndex As Integer

    Dim _isDrawingTables As Boolean
    Dim _layoutFileName As String
    Dim _scrollX As Integer
    Dim _scrollY As Integer
    Dim _pixelScale As Single

    Dim _specialDayNames() As String
    Dim _outputBasePath As String
End Class
End Namespace
