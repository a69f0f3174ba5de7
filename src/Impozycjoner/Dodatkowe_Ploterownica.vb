' Provides a plotter settings form with a PDF viewer. On load, InitializeForm fills the button
' arrays, sets colors and control states, then calls OdczytajBiezaceUstawienia_Ploterownica. That
' method scans a settings file for a marker line and splits the first data line after it into
' _pageLabels. InitializeForm then maps those tokens by position onto marker color, shade, marker
' mode, spinners, numbering position and switches. The zoom handlers keep nud_Zoom and the
' viewer's zoom in step, and a settings file under BasePath is deleted when the form closes.
Imports System.IO
Imports O2S.Components.PDFView4NET
Imports SettingsExport
Imports Resources2

Namespace Impozycjoner
Partial Public Class Dodatkowe_Ploterownica
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Filled from token 6 of the settings line by implicit string-to-Byte conversion, and only
    ''' shown in the color button caption.
    ''' </summary>
    Private _markerShade As Byte

    ''' <summary>
    ''' Runs after the form has closed and uses a different StringTable entry for the file name than
    ''' the one read in InitializeForm.
    ''' </summary>
    Private Sub DeleteSettingsFile(sender As System.Object, e As System.EventArgs) Handles Me.FormClosed
        If System.IO.File.Exists(SettingsFileWriter.BasePath & StringTable.LookupText(46940)) = True Then
            System.IO.File.Delete(SettingsFileWriter.BasePath & StringTable.LookupText(46940))
        End If
    End Sub

    Public Sub OdczytajBiezaceUstawienia_Ploterownica(ByVal plik As String)
        'Jesli plk istnieje odczyt jsli nie to wyłaczenie wymuszenie restartu ustawien !!! Domyslne

        Try 'Potrzebny Try blok !!!
            ' The flag stays set while the file is parsed, and Finally clears it on both success
            ' and exception.
            SettingsFileWriter.IsImporting = True
            Dim reader As New StreamReader(plik)
            Dim szukaj As String = ""
            Dim i As Integer = 1
            Dim x_error As Boolean = False
            ' The file is read line by line until a line equals the marker text. EndOfStream is
            ' checked after each read, so a marker on the very last line also takes the
            ' end-of-file branch, which closes and deletes the file and writes the version log.
            Do Until szukaj = StringTable.LookupText(46980)

                szukaj = reader.ReadLine
                If reader.EndOfStream = True Then
                    x_error = True
                    reader.Close()
                    If File.Exists(plik) Then File.Delete(plik)
                    SettingsFileWriter.WriteVersionLogFile()
                    Exit Do
                End If
            Loop

            ' After the end-of-file branch, the file is reopened and one line is skipped. If that
            ' was its last line, the method returns without touching _pageLabels. Any exception
            ' from the reopen is swallowed by the empty Catch, so _pageLabels keeps its previous
            ' contents.
            If x_error = True Then
                reader = New StreamReader(plik)
                szukaj = reader.ReadLine
                If reader.EndOfStream = True Then
                    reader.Close()
                    Exit Sub
                End If
            End If

            'Wczytanie naglowka
            Dim liczba_posiadanych_podkladek As Integer = CInt(reader.ReadLine.Split()(0))
            'Redim tablicy string  
            Dim linia() As String = New String(liczba_posiadanych_podkladek) {}

            ' The first whitespace-separated token of the header gives the line count N. The array
            ' has N+1 slots and fills 1..N, leaving slot 0 empty. For example, a header "3" reads
            ' the next three lines into linia(1) to linia(3).
            For j As Integer = 1 To liczba_posiadanych_podkladek
                linia(j) = reader.ReadLine
            Next

            ' Only the first data line is kept. Split() with no arguments splits on whitespace, so
            ' each setting must be a single token with no spaces.
            _pageLabels = linia(1).Split()

            reader.Close()

        Catch ex As Exception
        Finally
            SettingsFileWriter.IsImporting = False
        End Try
    End Sub

    ''' <summary>
    ''' Runs on Load. The button and name arrays are filled first, so they are populated before the
    ''' PerformClick calls further down.
    ''' </summary>
    Private Sub InitializeForm(sender As System.Object, e As System.EventArgs) Handles Me.Load

        _oddEvenButtons(0) = btn_All
        _oddEvenButtons(1) = btn_Even
        _oddEvenButtons(2) = btn_Odd
        '=== DODANE ===

        _oddEvenButtonNames(0) = btn_All.Name
        _oddEvenButtonNames(1) = btn_Even.Name
        _oddEvenButtonNames(2) = btn_Odd.Name

        '=== C1.

        _markerButtons(0) = btn_MarkerA
        _markerButtons(1) = btn_MarkerB
        _markerButtons(2) = btn_MarkerC
        _markerButtons(3) = btn_MarkerD
        _markerButtons(4) = btn_MarkerE
        '=== C2.

        _markerButtonNames(0) = btn_MarkerA.Name
        _markerButtonNames(1) = btn_MarkerB.Name
        _markerButtonNames(2) = btn_MarkerC.Name
        _markerButtonNames(3) = btn_MarkerD.Name
        _markerButtonNames(4) = btn_MarkerE.Name

        _gridEnabled = False
        SettingsFileWriter.ApplyTheme(Me)

        LabelX8.BackColor = System.Drawing.Color.LightSkyBlue
        LabelX15.BackColor = System.Drawing.Color.SteelBlue

        LabelX10.BackColor = System.Drawing.Color.DeepSkyBlue

        LabelX16.BackColor = System.Drawing.Color.Gold

        LabelX18.BackColor = System.Drawing.Color.Red
        LabelX19.BackColor = System.Drawing.Color.Orange

        btn_ZmianaRozmiaru.Checked = False

        ButtonX_Wykonaj.Enabled = False
        GP_PDF.Enabled = True
        GP_RozmiarNettoStrony.Enabled = True
        GP_Powiekszenie.Enabled = True
        GP_PokazRozmiar.Enabled = True
        Viewer.Visible = False
        sb_siatkaMM.Value = False
        _filePath = ""
        lbl_OdstepMarkeryY.Text = ""
        lbl_OdstepMarkeryX.Text = ""
        ButtonX_Otworz.Text = Messages.txtOtworz

        GP_RozmiarNettoStrony.Text = StringTable.LookupText(42416)
        'Przypisanie wysokości i szerokości.

        _cropWidth = 0
        _cropHeight = 0
        _isLandscape = False
        ' The settings file must be read before the _pageLabels indexes below are used. Those
        ' reads expect at least 21 tokens (indexes 0 to 20), and index 21 has its own fallback.
        OdczytajBiezaceUstawienia_Ploterownica(SettingsFileWriter.BasePath & StringTable.LookupText(47004))
        'MMModeMarker<>KOLORPODKLADKI<>Kolor_Podkladki_R<>Kolor_Podkladki_G<>Kolor_Podkladki_B<>NazwaKoloruPodkladki<>Odcien_Podkladki<>ModeMarker
        _useShadeColor = _pageLabels(0)
        _colorCyan = _pageLabels(1)
        _colorBlack = _pageLabels(2)
        _colorMagenta = _pageLabels(3)
        _colorYellow = _pageLabels(4)
        _markerColorName = _pageLabels(5).Replace(StringTable.LookupText(17196), StringTable.LookupText(10574))

        ' One specific color name read from the file is swapped for another StringTable text.
        If _markerColorName = StringTable.LookupText(17250) Then _markerColorName = StringTable.LookupText(16958)
        _markerShade = _pageLabels(6)

        '=== START.

        _markerButtons(0).Checked = False
        _markerButtons(1).Checked = False
        _markerButtons(2).Checked = False
        _markerButtons(3).Checked = False
        _markerButtons(4).Checked = False

        If _pageLabels(7) = StringTable.LookupText(47044) Then btn_MarkerA.PerformClick()
        If _pageLabels(7) = StringTable.LookupText(17220) Then btn_MarkerB.PerformClick()
        If _pageLabels(7) = StringTable.LookupText(17146) Then btn_MarkerC.PerformClick()
        If _pageLabels(7) = StringTable.LookupText(47050) Then btn_MarkerD.PerformClick()
        If _pageLabels(7) = StringTable.LookupText(47056) Then btn_MarkerE.PerformClick()


        '=== C1.

        nud_DlugoscMarkera.Value = _pageLabels(8)
        ' Tokens 9 and 14 are parsed with the invariant culture, so "0.5" always reads as one
        ' half. The other spinners use implicit conversion under the current culture.
        nud_GruboscMarkera.Value = Decimal.Parse(_pageLabels(9), System.Globalization.CultureInfo.InvariantCulture)
        nud_LMTop.Value = _pageLabels(10)
        nud_LMBottom.Value = _pageLabels(11)
        nud_MarginesCzolowy.Value = _pageLabels(12)
        nud_MarginesTylny.Value = _pageLabels(13)
        nud_MarginesLP.Value = Decimal.Parse(_pageLabels(14), System.Globalization.CultureInfo.InvariantCulture)
        nud_MM_X.Value = _pageLabels(15)
        nud_MM_Y.Value = _pageLabels(16)

        '=== C2.

        '=== Położenie numerów
        If _pageLabels(17) = StringTable.LookupText(47044) Then btn_All.PerformClick()
        If _pageLabels(17) = StringTable.LookupText(47056) Then btn_Even.PerformClick()
        If _pageLabels(17) = StringTable.LookupText(47062) Then btn_Odd.PerformClick()

        '=== C4.

        sb_KN.Value = _pageLabels(18)
        sb_270.Value = _pageLabels(19)
        sb_MarkeryPosrednieDlugie.Value = _pageLabels(20) 'Markery pośrednie

        ' Only token 21 is guarded. A line of just 21 tokens throws IndexOutOfRange here, and the
        ' spinner falls back to 1.
        Try

            nud_SzerKN.Value = _pageLabels(21)

        Catch ex As Exception
            nud_SzerKN.Value = 1
        End Try

        '=== C5.

        If _useShadeColor = False Then
            _markerColorName = StringTable.LookupText(32318)
            btn_KolorMarkera.Text = Messages.txtKolor & StringTable.LookupText(10440) & _colorCyan & StringTable.LookupText(10450) & _colorMagenta & StringTable.LookupText(10462) & _colorYellow & StringTable.LookupText(10474) & _colorBlack
        End If

        If _useShadeColor = True Then btn_KolorMarkera.Text = Messages.txtKolor & StringTable.LookupText(10486) & _markerColorName & StringTable.LookupText(10580) & Messages.txtOdcien & StringTable.LookupText(10486) & _markerShade & StringTable.LookupText(17152)

        '=== C6.

        Button_PodgladTrue.Checked = False
        ' Preview starts off. nud_SzerKN is enabled only when sb_KN is on, and the preview is
        ' drawn only after every value has been set.
        _previewEnabled = Button_PodgladTrue.Checked
        nud_SzerKN.Enabled = sb_KN.Value 'True or False
        Narysuj_podglad()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' The zoom mode is set first, then the zoom the viewer computes is copied into nud_Zoom. That
    ''' fires ApplyZoomFromSpinner, which writes the same value back to the viewer.
    ''' </summary>
    Private Sub ZoomFitWidthClicked(sender As System.Object, e As System.EventArgs) Handles btn_Szer.Click

        Viewer.ZoomMode = PDFZoomMode.FitWidth
        nud_Zoom.Value = Viewer.Zoom
        Viewer.WorkMode = UserInteractiveWorkMode.HandTool
    End Sub

    Private Sub ZoomFitHeightClicked(sender As System.Object, e As System.EventArgs) Handles btn_Wys.Click

        Viewer.ZoomMode = PDFZoomMode.FitHeight
        nud_Zoom.Value = Viewer.Zoom
        Viewer.WorkMode = UserInteractiveWorkMode.HandTool
    End Sub

    Private Sub ApplyZoomFromSpinner(sender As System.Object, e As System.EventArgs) Handles nud_Zoom.ValueChanged


        ' The Decimal spinner value is converted to the Double the viewer's Zoom property takes.
        Viewer.Zoom = Convert.ToDouble(nud_Zoom.Value)
    End Sub

    Private Sub SetZoom100Clicked(sender As System.Object, e As System.EventArgs) Handles btn_100.Click

        ' Only the spinner is set, and its ValueChanged handler applies the zoom to the viewer.
        nud_Zoom.Value = 100
    End Sub

    Private Sub SetZoom500Clicked(sender As System.Object, e As System.EventArgs) Handles btn_500.Click
        nud_Zoom.Value = 500
    End Sub

    '=== Toolbox 1.

    Private Sub ZoomFitPageClicked(sender As System.Object, e As System.EventArgs) Handles btn_Fit.Click

        ' Follows the same pattern as the width and height fit handlers, ending in hand-tool mode.
        Viewer.ZoomMode = PDFZoomMode.FitPage
        nud_Zoom.Value = Viewer.Zoom
        Viewer.WorkMode = UserInteractiveWorkMode.HandTool
    End Sub


End Class
End Namespace
