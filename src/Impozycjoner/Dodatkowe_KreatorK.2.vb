' Holds the state of a form that builds a calendar-style PDF: a font lookup, button tables for
' months and alignments, a grid of calendar cell texts, per-day strings, and per-element colour,
' font and offset arrays alongside a ceTe.DynamicPDF Document. The constructor only runs
' InitializeComponent, and Dispose releases _components before the base form.
Imports DevComponents.DotNetBar

Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.Text

Namespace Impozycjoner
Partial Public Class Dodatkowe_KreatorK
    Inherits Office2007Form

#Region "Deklaracja zmiennych"

    Dim _fontsFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.Fonts)

#Region "Tablice"

#Region "Czcionki"

    ''' <summary>
    ''' SortedDictionary keeps its keys in sorted order and throws if the same key is added twice.
    ''' </summary>
    Dim _fontDictionary As New SortedDictionary(Of String, String)

#End Region

#Region "Zmiene dla przycisków do zaznaczania szerokości"

    Dim _fontSelectionReady As Boolean = False
    Dim _firstWeekday As Integer = 0       'Liczba która aktualnie jest zaznaczona na buttonach

#End Region

#Region "Zmiene dla przycisków do zaznaczania miesiąca"

    ''' <summary>
    ''' A VB array bound is its upper index, so each (12) array has 13 slots, 0 through 12.
    ''' </summary>
    Public Tabela_Miesiecy(12) As ButtonX
    Public Tabela_Miesiecy_nazwy(12) As String
    Public Tabela_WyrownanH(3) As ButtonX
    Public Tabela_WyrownanH_nazwy(12) As String
    Public Tabela_WyrownanV(3) As ButtonX
    Public Tabela_WyrownanV_nazwy(12) As String

#End Region

#Region "Tabela zmienych dla TextBoxa"

    ''' <summary>
    ''' Three dimensions of 13, 8 and 6 slots give 624 strings.
    ''' </summary>
    Dim _calendarCells(12, 7, 5) As String

#End Region

    ''' <summary>
    ''' Holds 367 entries, indices 0 to 366.
    ''' </summary>
    Dim _dayLabels(366) As String

#End Region

#Region "Szerokość miesięcy abowiadzającym rokom"

    Dim _monthEndDays(12) As Integer

    Dim _currentValue As String = ""
    Dim _isDirty As Boolean = False


#End Region

#Region "Generowanie pliku PDF"

    ''' <summary>
    ''' Field initializers run before InitializeComponent, so this Document exists before any
    ''' control is created.
    ''' </summary>
    Public pdfFile As New Document()

    ''' <summary>
    ''' Each (17) array holds 18 entries, and the (15) font and offset arrays below hold 16.
    ''' </summary>
    Dim _fillColors(17) As Color
    Dim _cmykColors(17) As CmykColor
    Dim _spotColorInks(17) As SpotColorInk
    Dim IsShaded(17) As Boolean

    Dim BorderColorFirst(17) As Integer
    Dim BorderColorSecond(17) As Integer
    Dim BorderColorThird(17) As Integer
    Dim BorderColorFourth(17) As Integer

    Dim ColorName(17) As String
    Dim ShadeLevel(17) As Byte

    Dim _fonts(15) As OpenTypeFont
    Dim _fontNames(15) As String
    Dim FontSizes(15) As Integer
    Dim ElementOffsetsX(15) As Single
    Dim ElementOffsetsY(15) As Single
    Dim _horizontalAligns(15) As TextAlign
    Dim _verticalAligns(15) As TextAlign

#End Region

#Region "Generowanie Pliku PDF Buttony"

    Dim _weekdayNames(7) As String
    Dim _weekdayShortNames(7) As String

    Dim _monthNames(12) As String
    Dim _monthShortNames(12) As String

    Dim _dayValues(366) As String

    Dim _dayNotes(366) As String

    Dim ElementItems(15) As ButtonItem

    Dim _dayTitles(366) As String

    Dim _filePaths(4) As String

    Dim _sheetWidth As Single = 0
    Dim _sheetHeight As Single = 0

    Dim IsLoaded As Boolean = False

#End Region

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes MyBase.Dispose run even if disposing the components throws; when disposing
        ' is False, as on finalization, _components is left alone.
        Try
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
