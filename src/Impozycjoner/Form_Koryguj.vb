' Part of an Office2007-styled DotNetBar form class that keeps public state for other code to read
' and set: flags, a previous PDF highlight annotation and rectangle, page dimensions and
' correction sizes. It also releases its designer component container when disposed.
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
    ''' CanClose and zamiana start True, while the other Boolean flags start False.
    ''' </summary>
    Public CanClose As Boolean = True
    Public netto_prev As PDFHighlightAnnotation
    Public rect_prev As PDFRectangle
    Private _pageHeight As Double
    Private _pageWidth As Double
    Public korekta_symetrycznie As Boolean = False
    Public zamiana As Boolean = True
    Public PDF_H_oryg As Single = 0
    Public PDF_V_oryg As Single = 0
    Public blad As Boolean = False
    Public PDFprev_Wczytany As Boolean = False
    Public pominiete As String
    Public szer_korekta As Single
    Public wys_korekta As Single
    Public plik_korekta As String

    ''' <summary>
    ''' The designer initializer runs first so the form's controls exist before any caller uses
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base form release its resources even if disposing the container
        ' throws.
        Try
            ' The container is released only on explicit disposal, not during finalization, and
            ' only if it was created.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
End Namespace
