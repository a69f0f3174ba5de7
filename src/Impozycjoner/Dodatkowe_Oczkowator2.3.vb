' Sets up and tears down the eyelet form and drives its PDF preview zoom. On load, it resets the
' working fields and controls to defaults, reads saved settings from a file under BasePath, builds
' the colour-button captions and redraws the preview. On close, it removes a temporary file from
' the same folder. The zoom buttons never touch the viewer directly: they either set nud_Zoom or
' set a fit mode and copy the viewer's resulting zoom back into nud_Zoom. Its ValueChanged handler
' then pushes the value into Viewer.Zoom.
Option Strict Off
Imports DevComponents.DotNetBar
Imports O2S.Components.PDFView4NET

Namespace Impozycjoner
Partial Public Class Dodatkowe_Oczkowator2
    Inherits Office2007Form
#Region "Zmienne modułowe"

#End Region
#Region "wczytanie i ustawienie parametrów"

    ''' <summary>
    ''' Runs after the form has closed; the Exists check lets Delete be skipped when no file at
    ''' BasePath &amp; FileReady was produced.
    ''' </summary>
    Private Sub DeleteTempFile(sender As Object, e As EventArgs) Handles Me.FormClosed

        If System.IO.File.Exists(SettingsExport.SettingsFileWriter.BasePath & FileReady) Then
            System.IO.File.Delete(SettingsExport.SettingsFileWriter.BasePath & FileReady)
        End If
    End Sub

    Private Sub ResetFormToDefaults(sender As Object, e As EventArgs) Handles Me.Load

        _isFileLoaded = False
        SettingsExport.SettingsFileWriter.ApplyTheme(Me)
        ' The settings are read before the caption blocks below, so any fields the file sets are
        ' reflected in those captions.
        Call OdczytajBiezaceUstawienia_Oczkowator(SettingsExport.SettingsFileWriter.BasePath & FileUstawieniaOczkujacy)

        ButtonX_Wykonaj.Enabled = False

        GP_Powiekszenie.Enabled = True
        Viewer.Visible = False
        _currentFilePath = "" 'na wszelki wypadek
        ButtonX_Otworz.Text = Messages.txtOtworz
        _eyeWidth = 0
        _eyeHeight = 0
        _isCorrected = False

        My.Settings.Ploterownica.Split(":"c)

        ' Each colour button gets one of two captions chosen by its flag: when False, a list of
        ' four fields, e.g. values 0, 100, 0, 0 give "(C0% M100% Y0% K0"; when True, the stored
        ' colour name plus its shade in brackets.
        If _isFramed = False Then

            ' In the unflagged case the frame colour name is also reset to the default message
            ' text.
            _frameColorName = Messages.txtKolory_suw001
            btn_KolorRamki.Text = Messages.txtKolor & " (C" & CStr(_currentPage) & _
                                  "% M" & CStr(_columnOffset) & "% Y" & CStr(_bottomMargin) & "% K" & CStr(_frameBlack)
        End If
        If _isFramed = True Then
            btn_KolorRamki.Text = Messages.txtKolor & " " & _frameColorName & " [" & Messages.txtOdcien & " " & CStr(_frameShade) & "%]"
        End If
        If _isDoubleEye = False Then
            btn_KolorOczko.Text = Messages.txtOczko & " (C" & CStr(_eyeletCyan) & _
                                "% M" & CStr(_columnCount) & "% Y" & CStr(_eyeletYellow) & "% K" & CStr(_endPage)
        End If
        If _isDoubleEye = True Then
            btn_KolorOczko.Text = Messages.txtOczko & " " & _eyeletColorName & " [" & Messages.txtOdcien & " " & CStr(_cornerRadius) & "%]"
        End If
        If _isBackOnly = False Then
            btn_KolorKontur.Text = Messages.txtKontur & " (C" & CStr(_backRows) & _
                                "% M" & CStr(_backOffsetX) & "% Y" & CStr(_backOffsetY) & "% K" & CStr(_backColumns)
        End If
        If _isBackOnly = True Then
            btn_KolorKontur.Text = Messages.txtKontur & " " & _contourColorName & " [" & Messages.txtOdcien & " " & CStr(_contourShade) & "%]"
        End If

        ' The eyelet offset panel is only editable while the user-defined eyelet option is
        ' selected.
        tlp_OdsuniecieOczka.Enabled = rb_OczkaUser.Checked

        ExpandablePanel1.Expanded = False
        ExpandablePanel2.Expanded = False
        ExpandablePanel3.Expanded = False
        ExpandablePanel4.Expanded = False
        ExpandablePanel5.Expanded = False

        tb_Opis.Enabled = sb_OpisWlasny.Value
        btn_KolorOczko.Enabled = sb_KolorOczka.Value

        ' The cutout fill panel and the frame colour button are kept mutually exclusive: exactly
        ' one of them is enabled.
        If sb_WypelnienieWycinkiem.Value = True Then

            tlp_Wycinek.Enabled = True
            btn_KolorRamki.Enabled = False

        Else

            tlp_Wycinek.Enabled = False
            btn_KolorRamki.Enabled = True

        End If


        nud_CiecPZ.Value = 0
        nud_CiecPI.Value = 0

        ' Both cut values were just set to 0, so these checks leave both correction panels
        ' disabled on load.
        If nud_CiecPZ.Value > 0 Then

            tlp_KorektaPZ.Enabled = True

        Else

            tlp_KorektaPZ.Enabled = False

        End If


        If nud_CiecPI.Value > 0 Then

            tlp_KorektaPI.Enabled = True

        Else

            tlp_KorektaPI.Enabled = False

        End If

        nud_NrKorektyPZ.Value = 1
        nud_NrKorektyPI.Value = 1

        ' Minimum and Maximum are set before Value so that 0 lies inside the range when assigned;
        ' NumericUpDown throws ArgumentOutOfRangeException for an out-of-range value.
        nud_KLewa.Minimum = 0
        nud_KGora.Minimum = 0

        nud_KLewa.Maximum = 1000000
        nud_KGora.Maximum = 1000000

        nud_KLewa.Value = 0
        nud_KGora.Value = 0

        ' The preview is redrawn only after every control has been reset, then the form is
        ' repainted.
        Narysuj_podglad(False)

        Refresh()

    End Sub
#End Region

#Region "Powiększenie podglądu"

    Private Sub SetZoomTo100Percent(sender As Object, e As EventArgs) Handles btn_100.Click

        nud_Zoom.Value = 100

    End Sub

    ''' <summary>
    ''' Sets 200 percent; like the 100 percent button, it relies on the nud_Zoom ValueChanged
    ''' handler to apply the zoom.
    ''' </summary>
    Private Sub SetZoomTo200Percent(sender As Object, e As EventArgs) Handles btn_500.Click

        nud_Zoom.Value = 200

    End Sub

    Private Sub SetZoomFit(sender As Object, e As EventArgs) Handles btn_Fit.Click

        ' The viewer computes the zoom for the fit mode; copying it into nud_Zoom raises
        ' ValueChanged, which writes the same value back to Viewer.Zoom.
        Viewer.ZoomMode = PDFZoomMode.FitPage
        nud_Zoom.Value = Viewer.Zoom

    End Sub


    Private Sub SetZoomFitWidth(sender As Object, e As EventArgs) Handles btn_Szer.Click

        Viewer.ZoomMode = PDFZoomMode.FitWidth
        nud_Zoom.Value = Viewer.Zoom

    End Sub


    Private Sub SetZoomFitHeight(sender As Object, e As EventArgs) Handles btn_Wys.Click

        Viewer.ZoomMode = PDFZoomMode.FitHeight
        nud_Zoom.Value = Viewer.Zoom

    End Sub


    ''' <summary>
    ''' This is the only place where the numeric box drives the viewer, so both the preset and fit
    ''' buttons take effect through it.
    ''' </summary>
    Private Sub ApplyZoomFromInput(sender As Object, e As EventArgs) Handles nud_Zoom.ValueChanged

        Viewer.Zoom = nud_Zoom.Value

    End Sub

#End Region

End Class
End Namespace
