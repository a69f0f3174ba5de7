' A form for placing up to eight overlay PDF files over a base page. Slot 0 of the per-file arrays
' holds the base file and slots 1 to 8 hold the overlays, with one range, offset, size, alignment
' and color per slot. The Load handler applies the theme and resets every slot and control to
' defaults. It then selects slot 1, opens the PDF files and draws the preview. Pressing Escape
' sets a cancel flag, which Load clears.
Imports DevComponents.DotNetBar
Imports ceTe.DynamicPDF
Imports O2S.Components.PDFView4NET
Imports System.Drawing.Drawing2D

Namespace Impozycjoner
Partial Public Class Dodatkowe_Nakladacz
    Inherits DevComponents.DotNetBar.Office2007Form

#Region "zmienne lokalne"

    ''' <summary>
    ''' Two gray tints made only from the black channel, at 10% and 30%.
    ''' </summary>
    Dim CheckerColorA As New CmykColor(0, 0, 0, 0.1F)
    Dim CheckerColorB As New CmykColor(0, 0, 0, 0.3F)

    Dim _pageWidth As Single = 0
    Dim _pageHeight As Single = 0
    Dim _trimWidth As Single = 0
    Dim _trimHeight As Single = 0
    Dim _trimTop As Single = 0
    Dim _trimLeft As Single = 0
    Dim PageCount As Integer = 0
    Dim SelectedFileIndex As Integer = 0
    Dim _isCustomSize As Boolean = False
    Dim _cancelRequested As Boolean = False
    ''' <summary>
    ''' Declared bounds are upper indexes, so these arrays have nine rows (0 to 8), one per file
    ''' slot, and this table has two columns.
    ''' </summary>
    Dim PageTable(8, 1) As Integer
    Dim _cancelRequested2 As Boolean = False
    Dim BasePdfPath As String = ""
    ''' <summary>
    ''' This array has two elements, indexes 0 and 1.
    ''' </summary>
    Dim _isPageSelected(1) As Boolean
    Dim PageCounts(8) As Integer
    Dim RangeEnd(8) As Integer
    Dim RangeStart(8) As Integer
    Dim StartPosition(8) As Integer
    Dim HorizontalOffsets(8) As Single
    Dim OffsetY(8) As Single
    Dim BaseFileNames(8) As String
    Dim _overlayFileNames(8) As String
    Dim AllPagesSelected(8) As Boolean
    ''' <summary>
    ''' Load fills entries 1 to 8 with a color each, so every overlay slot has its own color; entry
    ''' 0 gets no color.
    ''' </summary>
    Dim _colorPalette(8) As RgbColor
    Dim _widthValues(8) As Single
    Dim _heightValues(8) As Single
    Dim HorizontalAlignments(8) As String
    Dim VerticalAlignments(8) As String
    Dim _isInitialized As Boolean = False

#End Region

#Region "formularz"

    Public Sub New()
        InitializeComponents()
    End Sub

    Private Sub OnFormKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        ' This only sets the flag; any loop that checks it decides when to stop, and Load clears
        ' it again.
        If e.KeyCode = Keys.Escape Then _cancelRequested2 = True
    End Sub

    Private Sub OnFormLoad(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        SettingsExport.SettingsFileWriter.ApplyTheme(Me)

        ' Interface color settings 1 and 4 give white progress-bar text; every other value gives
        ' black.
        If My.Settings.KolorInterfejsu = 1 Or My.Settings.KolorInterfejsu = 4 Then
            ProgressBar_Postep.BackgroundStyle.TextColor = System.Drawing.Color.White
        Else
            ProgressBar_Postep.BackgroundStyle.TextColor = System.Drawing.Color.Black
        End If

        TLP.Visible = False
        Me.CancelButton = Me.ButtonX_Anuluj
        lbl1.BackColor = System.Drawing.Color.WhiteSmoke
        lbl2.BackColor = System.Drawing.Color.WhiteSmoke
        lbl3.BackColor = System.Drawing.Color.WhiteSmoke
        lbl4.BackColor = System.Drawing.Color.LightGray
        lbl5.BackColor = System.Drawing.Color.LightGray
        lbl6.BackColor = System.Drawing.Color.LightGray
        lbl7.BackColor = System.Drawing.Color.LightGray
        lbl8.BackColor = System.Drawing.Color.LightGray
        lbl9.BackColor = System.Drawing.Color.LightGray
        lbl10.BackColor = System.Drawing.Color.LightGray
        lbl11.BackColor = System.Drawing.Color.LightGray
        lbl12.BackColor = System.Drawing.Color.LightGray

        _colorPalette(1) = RgbColor.Maroon
        _colorPalette(2) = RgbColor.Sienna
        _colorPalette(3) = RgbColor.DarkOrange
        _colorPalette(4) = RgbColor.Olive
        _colorPalette(5) = RgbColor.Green
        _colorPalette(6) = RgbColor.Teal
        _colorPalette(7) = RgbColor.RoyalBlue
        _colorPalette(8) = RgbColor.Purple

        ' This stays False while Load assigns values to the controls and becomes True just before
        ' the files are opened and the preview is drawn.
        _isInitialized = False

        NUD_szerokosc_strony_NK.Value = 100
        NUD_wysokosc_strony_NK.Value = 100
        nud_Spad.Value = 3
        II_IloscStronDefiniowany.Value = 1

        ' The base range in slot 0 starts as pages 1 to 1.
        RangeEnd(0) = 1

        RangeStart(0) = 1

        II_DoStronyBazowy.Value = 1
        II_OdStronyBazowy.Value = 1

        BaseFileNames(0) = ""
        _overlayFileNames(0) = ""

        lbl_PdfBazowyNazwa.Text = ""
        GP_Podklad.Text = Messages.txtPlik & ":"
        Dim i_ik As Integer = 0

        ' Each pass resets slot i_ik to a one-page file with range 1 to 1 and start position 1.
        ' The shared range controls get the same values on every pass, so they end with Maximum 1
        ' and Value 1.
        For i_ik = 1 To 8
            RangeEnd(i_ik) = 1
            PageCounts(i_ik) = 1
            RangeStart(i_ik) = 1
            StartPosition(i_ik) = 1
            ' Maximum is set before Value so that the new Value never goes above the old limit.
            II_Do_strony_0.Maximum = PageCounts(i_ik)
            II_Od_strony_0.Maximum = PageCounts(i_ik)
            II_Do_strony_0.Value = PageCounts(i_ik)
            II_Od_strony_0.Value = RangeStart(i_ik)
            StartFrom.Value = RangeStart(i_ik)
            BaseFileNames(i_ik) = ""
            _overlayFileNames(i_ik) = ""
            ' Each slot copies whatever text the alignment combo boxes hold at this point, before
            ' their items are selected below.
            HorizontalAlignments(i_ik) = BaseCombo.Text
            VerticalAlignments(i_ik) = OverlayCombo.Text
        Next
        gp_NazwaNakladany.Text = Messages.txtPlik & ":"
        Label_S0.Text = ""

        Me.BaseCombo.SelectedItem = Messages.ResourceStringL
        Me.OverlayCombo.SelectedItem = Messages.ResourceStringG

        item1.Symbol = "Â¹"
        item2.Symbol = "Â²"
        item3.Symbol = "Âł"
        item4.Symbol = "â´"
        item5.Symbol = "âµ"
        item6.Symbol = "â¶"
        item7.Symbol = "â·"
        item8.Symbol = "â¸"
        btn_PreviewTrue.Checked = False
        II_PokazStrone.Value = 1
        SB_RozmiarStronyDefiniowany.Value = False

        ' The switch was set to False just above, so this branch hides the custom-size group and
        ' shows the base-file group.
        If SB_RozmiarStronyDefiniowany.Value = True Then
            GP_WlasneRozmiary.Visible = True
            GP_Podklad.Visible = False
        Else
            GP_WlasneRozmiary.Visible = False
            GP_Podklad.Visible = True
        End If

        ' Clicking item 1 selects the first overlay slot, and SelectedFileIndex records that slot.
        item1.RaiseClick()
        SelectedFileIndex = 1

        _cancelRequested2 = False

        ' With Maximum 1 and Value 0 the progress bar shows empty until a job sets its range.
        ProgressBar_Postep.Maximum = 1
        ProgressBar_Postep.Value = 0
        ProgressBar_Postep.Text = ""

        SB_Polacz.Value = True

        BasePdfPath = ""

        TLP.Dock = DockStyle.None
        CP.Visible = False
        CP.IsRunning = False

        ButtonX_OtworzPodklad.Checked = False
        ButtonX_KasujPodklad.Checked = False
        ButtonX_PodgladPodklad.Checked = False

        Button_O0.Checked = False
        Button_K0.Checked = False
        Button_E0.Checked = False

        btn_ViewerSzerokosc.Checked = False
        btn_ViewerFit.Checked = False
        btn_ViewerWysokosc.Checked = False
        btn_Zoom100.Checked = False
        btn_Zoom200.Checked = False
        btn_Zoom500.Checked = False
        btn_WorkMode.Checked = False
        btn_SIATKA.Checked = False
        btn_Lupka.Checked = False
        btn_TB.Checked = True
        btn_PreviewTrue.Checked = False

        ' The form counts as initialized only after every default above is in place.
        _isInitialized = True

        ' The files are opened before RenderPreview so that the preview has the files to draw.
        Otworz_pliki_PDFNaklada()
        RenderPreview()

    End Sub
#End Region

End Class
End Namespace
