Namespace Impozycjoner
Partial Public Class Znaczniki_UCHIDA
    Inherits DevComponents.DotNetBar.Office2007Form
    Private _closeRequested As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run before any control on the form is used.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False the call comes from the finalizer, so managed components are
        ' left alone and only the base class cleanup runs.
        If disposing AndAlso ComponentContainer IsNot Nothing Then
            ComponentContainer.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Every array below has upper bound 5, so it holds six slots, indices 0 to 5, one per
    ''' definition. Slot i of each array belongs to the same definition. Names stay Nothing until
    ''' assigned.
    ''' </summary>
    Public UCHIDA_Nazwa(5) As String 'Znacznik UCHIDA - Nazwa

    ''' <summary>
    ''' Spacings are whole numbers, while the element sizes and offsets below are Single. Unset
    ''' numbers read 0 and unset flags read False.
    ''' </summary>
    Public UCHIDA_II_OdstepWzdluzne(5) As Integer 'Znacznik UCHIDA - Odstep wzdluzne
    Public UCHIDA_II_OdstepPoprzeczne(5) As Integer 'Znacznik UCHIDA - Odstep poprzeczne
    Public UCHIDA_SB_OdstepWzdluzneMinimalny(5) As Boolean 'Znacznik UCHIDA  - Odstep wzdluzne minimalny?
    Public UCHIDA_SB_OdstepPoprzeczneMinimalny(5) As Boolean 'Znacznik UCHIDA  - Odstep poprzeczne minimalny?
    Public UCHIDA_SB_RysujOstatniaScinka(5) As Boolean 'Znacznik  UCHIDA - rysuj ostatnie szycie?
    Public UCHIDA_SB_DI_OstatniaScinka(5) As Integer 'Znacznik  UCHIDA - odstep od ostatniej scianki
    ''' <summary>
    ''' The 1el and 2el arrays share one layout, so a change to one element's fields needs the same
    ''' change to the other's.
    ''' </summary>
    Public UCHIDA_1el_rysuj(5) As Boolean 'Znacznik UCHIDA - Nazwa 0 - rysuj?
    Public UCHIDA_1el_centrowany_value(5) As Boolean 'Znacznik UCHIDA - Nazwa 0 - centrowany
    Public UCHIDA_1el_DI_H1_value(5) As Single 'Znacznik UCHIDA - Nazwa 0 - odstep poziomo od uszkodzonego narozinka
    Public UCHIDA_1el_DI_H_value(5) As Single 'Znacznik UCHIDA - Nazwa 0 - szerokosc
    Public UCHIDA_1el_DI_H2_value(5) As Single 'Znacznik UCHIDA - Nazwa 0 - odstep poziomo od przeciwleglego narozinka
    Public UCHIDA_1el_SB_H1_value(5) As Boolean 'Znacznik UCHIDA - Nazwa 0 - oblamowanie krotkie  - odstep od sciany
    Public UCHIDA_1el_SB_H_value(5) As Boolean 'Znacznik UCHIDA - Nazwa 0 - oblamowanie krotkie
    Public UCHIDA_1el_SB_H2_value(5) As Boolean 'Znacznik UCHIDA - Nazwa 0 - oblamowanie krotkie - odstep od sciany
    Public UCHIDA_1el_DI_H1_ml(5) As Boolean 'Znacznik UCHIDA - Nazwa 0 - odstep poziomo od uszkodzonego narozinka - minimalny?
    Public UCHIDA_1el_DI_H2_mp(5) As Boolean 'Znacznik UCHIDA - Nazwa 0 - odstep poziomo od przeciwleglego narozinka - minimalny?
    Public UCHIDA_1el_DI_V1_value(5) As Single 'Znacznik UCHIDA - Nazwa 0 - odstep pionowo od uszkodzonego narozinka
    Public UCHIDA_1el_DI_V_value(5) As Single 'Znacznik UCHIDA - Nazwa 0 - wysokosc
    Public UCHIDA_1el_DI_V2_value(5) As Single 'Znacznik UCHIDA - Nazwa 0 - odstep pionowo od przeciwleglego narozinka
    Public UCHIDA_1el_SB_V1_value(5) As Boolean 'Znacznik UCHIDA - Nazwa 0 - oplamowanie wysokie - odstep od sciany
    Public UCHIDA_1el_SB_V_value(5) As Boolean 'Znacznik UCHIDA - Nazwa 0 - oplamowanie wysokie
    Public UCHIDA_1el_SB_V2_value(5) As Boolean  'Znacznik UCHIDA - Nazwa 0 - oplamowanie wysokie - odstep od sciany
    Public UCHIDA_2el_rysuj(5) As Boolean 'Znacznik UCHIDA - Nazwa 0 - rysuj?
    Public UCHIDA_2el_centrowany_value(5) As Boolean 'Znacznik UCHIDA - Nazwa 0 - centrowany
    Public UCHIDA_2el_DI_H1_value(5) As Single 'Znacznik UCHIDA - Nazwa 0 - odstep poziomo od uszkodzonego narozinka
    Public UCHIDA_2el_DI_H_value(5) As Single 'Znacznik UCHIDA - Nazwa 0 - szerokosc
    Public UCHIDA_2el_DI_H2_value(5) As Single 'Znacznik UCHIDA - Nazwa 0 - odstep poziomo od przeciwleglego narozinka
    Public UCHIDA_2el_SB_H1_value(5) As Boolean 'Znacznik UCHIDA - Nazwa 0 - oblamowanie krotkie  - odstep od sciany
    Public UCHIDA_2el_SB_H_value(5) As Boolean 'Znacznik UCHIDA - Nazwa 0 - oblamowanie krotkie
    Public UCHIDA_2el_SB_H2_value(5) As Boolean 'Znacznik UCHIDA - Nazwa 0 - oblamowanie krotkie - odstep od sciany
    Public UCHIDA_2el_DI_H1_ml(5) As Boolean 'Znacznik UCHIDA - Nazwa 0 - odstep poziomo od uszkodzonego narozinka - minimalny?
    Public UCHIDA_2el_DI_H2_mp(5) As Boolean 'Znacznik UCHIDA - Nazwa 0 - odstep poziomo od przeciwleglego narozinka - minimalny?
    Public UCHIDA_2el_DI_V1_value(5) As Single 'Znacznik UCHIDA - Nazwa 0 - odstep pionowo od uszkodzonego narozinka
    Public UCHIDA_2el_DI_V_value(5) As Single 'Znacznik UCHIDA - Nazwa 0 - wysokosc
    Public UCHIDA_2el_DI_V2_value(5) As Single 'Znacznik UCHIDA - Nazwa 0 - odstep pionowo od przeciwleglego narozinka
    Public UCHIDA_2el_SB_V1_value(5) As Boolean 'Znacznik UCHIDA - Nazwa 0 - oplamowanie wysokie - odstep od sciany
    Public UCHIDA_2el_SB_V_value(5) As Boolean 'Znacznik UCHIDA - Nazwa 0 - oplamowanie wysokie
    Public UCHIDA_2el_SB_V2_value(5) As Boolean  'Znacznik UCHIDA - Nazwa 0 - oplamowanie wysokie - odstep od sciany

    ''' <summary>
    ''' Buttons are held by reference, slot for slot with the other arrays. A slot stays Nothing
    ''' until a button is stored there, so check it before use.
    ''' </summary>
    Public Tabela_definicji_znacznika(5) As DevComponents.DotNetBar.ButtonX
    Public Tabela_definicji_znacznika_nazwy(5) As String
End Class
End Namespace
