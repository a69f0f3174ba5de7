' A DotNetBar form whose load handler prepares text and background colours, a font list and its
' input controls, then asks for a preview. Colour state sits in two matching field groups, one for
' text and one for background: a spot flag with ink name and tint, plus four CMYK percentages. On
' load, each group becomes a DynamicPDF colour object, and each named spot ink other than
' Registration has its CMYK recipe stored in the shared ResourceMap. Fonts come from TrueType
' files in the system fonts folder, keyed by each font's internal name. _fontsLoaded is False
' until setup is done, which happens just before BuildPreview runs.
Imports System.IO
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.Text
Imports O2S.Components.PDFView4NET

Namespace Impozycjoner
Partial Public Class Generator_Zmiennej_Tekstowej
    Inherits DevComponents.DotNetBar.Office2007Form

    Private _isActive As Boolean = False
    Private _lineCount As Int32 = 0
    Private _inputFilePath As String = ""
    ''' <summary>
    ''' ustawia czy nastąpiło WYJście 
    ''' </summary>
    ''' <remarks></remarks>
    Private _cancelRequested As Boolean = False
    ''' <summary>
    ''' Read once per form instance; OnFormLoad scans only *.ttf files at the top level of this
    ''' folder, not its subfolders.
    ''' </summary>
    Private _fontsFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.Fonts)
    ''' <summary>
    ''' Sorted by font name, so the combo box lists fonts alphabetically; when two files report the
    ''' same name, Add throws on the second, so the first file enumerated is kept.
    ''' </summary>
    Private _fontFiles As New SortedDictionary(Of String, String) ' Nazwa Czcionki , Sciezka do Czcionki

    ''' <summary>
    ''' Set False at the start of OnFormLoad and True only after every control has been filled.
    ''' </summary>
    Private _fontsLoaded As Boolean = False
    Private _textIsSpot As Boolean = False
    ''' <summary>
    ''' Registration is a reserved ink name: it maps to ImpositionHelper.RegistrationSpotInk and is
    ''' never written to ResourceMap.
    ''' </summary>
    Private _textSpotName As String = "Registration"
    Private _textSpotTint As Byte = 100
    ''' <summary>
    ''' Percent values that are divided by 100 when the CmykColor is built, so the defaults C0 M0 Y0
    ''' K100 give solid black.
    ''' </summary>
    Private _cyanValue As Integer = 0
    Private _magentaValue As Integer = 0
    Private _yellowValue As Integer = 0
    Private _blackValue As Integer = 100

    Private _backgroundIsSpot As Boolean = False
    Private _backgroundSpotName As String = "Registration"
    Private _backgroundSpotTint As Byte = 100
    Private _backgroundCyan As Integer = 0
    Private _backgroundMagenta As Integer = 0
    Private _backgroundYellow As Integer = 0
    ''' <summary>
    ''' All four background percentages default to zero, giving a CMYK background with no ink.
    ''' </summary>
    Private _backgroundBlack As Integer = 0

    Private _cmykForeground As New CmykColor(0.0!, 0.0!, 0.0!, 0.1!)
    Private _cmykBackground As New CmykColor(0.0!, 0.0!, 0.0!, 0.3!)
    Private _hasPendingChanges As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Obsluga Klawisza i jego Zdarzenia
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub OnEscapeKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Only sets the flag; nothing here stops running work, so other code has to check
            ' _cancelRequested itself.
            _cancelRequested = True
        End If
    End Sub

    Private Sub OnFormLoad(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        _fontsLoaded = False
        SettingsExport.SettingsFileWriter.ApplyTheme(Me)
        ' Interface colour settings 1 and 4 get white progress text and every other value gets
        ' black.
        If My.Settings.KolorInterfejsu = 1 Or My.Settings.KolorInterfejsu = 4 Then
            ProgressBar_Postep.BackgroundStyle.TextColor = System.Drawing.Color.White
        Else
            ProgressBar_Postep.BackgroundStyle.TextColor = System.Drawing.Color.Black
        End If
        ' _yellowValue is used as the yellow percentage in this label, in the CMYK colour and in the
        ' stored ink string.
        If Not _textIsSpot Then ButtonX_KolorTXT.Text = Messages.txtKolor & ": C" & _cyanValue & " M" & _magentaValue & " Y:" & _yellowValue & " K:" & _blackValue
        If _textIsSpot Then ButtonX_KolorTXT.Text = Messages.txtKolor & ": " & _textSpotName & " " & Messages.txtOdcien & ": " & _textSpotTint & "%"
        If Not _backgroundIsSpot Then ButtonX_KolorTlo.Text = Messages.txtKolor & ": C" & _backgroundCyan & " M" & _backgroundMagenta & " Y:" & _backgroundYellow & " K:" & _backgroundBlack
        If _backgroundIsSpot Then ButtonX_KolorTlo.Text = Messages.txtKolor & ": " & _backgroundSpotName & " " & Messages.txtOdcien & ": " & _backgroundSpotTint & "%"
        ' In VB, / on integers is floating-point division, so a value of 50 becomes 0.5 rather
        ' than 0.
        If Not _textIsSpot Then _textColor = New CmykColor(_cyanValue / 100, _magentaValue / 100, _yellowValue / 100, _blackValue / 100)
        If _textIsSpot Then
            ' A spot colour also gets a CMYK recipe, built from the text percentages, as the ink's
            ' alternate colour.
            Dim mojKolor_Txt As New CmykColor(_cyanValue / 100, _magentaValue / 100, _yellowValue / 100, _blackValue / 100)
            Dim ThisReSpotInkTXT As New SpotColorInk(_textSpotName, mojKolor_Txt)
            ' _textSpotTint is the tint in percent, so the default 100 gives a full-strength spot
            ' colour.
            _textColor = New SpotColor(_textSpotTint / 100, ThisReSpotInkTXT)
            ' For Registration, the ink built just above is replaced by the shared registration
            ' ink.
            If _textSpotName = "Registration" Then _textColor = New SpotColor(_textSpotTint / 100, Imposition.ImpositionHelper.RegistrationSpotInk)

            If _textSpotName <> "Registration" Then
                ' Remove followed by Add replaces any earlier entry for this ink name with the
                ' current recipe, stored as comma-separated percentages, e.g. "0,100,0,0".
                SettingsExport.SettingsFileWriter.ResourceMap.Remove(_textSpotName)
                SettingsExport.SettingsFileWriter.ResourceMap.Add(_textSpotName, _cyanValue & "," & _magentaValue & "," & _yellowValue & "," & _blackValue) 'tu jest info o kolorze
            End If

        End If
        If Not _backgroundIsSpot Then _backgroundColor = New CmykColor(_backgroundCyan / 100, _backgroundMagenta / 100, _backgroundYellow / 100, _backgroundBlack / 100)
        ' Declared outside the If but assigned only in the spot branch.
        Dim mojKolor_Tlo As CmykColor
        Dim ThisReSpotInk As SpotColorInk
        If _backgroundIsSpot Then
            mojKolor_Tlo = New CmykColor(_backgroundCyan / 100, _backgroundMagenta / 100, _backgroundYellow / 100, _backgroundBlack / 100)
            ThisReSpotInk = New SpotColorInk(_backgroundSpotName, mojKolor_Tlo)
            _backgroundColor = New SpotColor(_backgroundSpotTint / 100, ThisReSpotInk)
            If _backgroundSpotName = "Registration" Then
                _backgroundColor = New SpotColor(_backgroundSpotTint / 100, Imposition.ImpositionHelper.RegistrationSpotInk)
            End If
            If _backgroundSpotName <> "Registration" Then
                SettingsExport.SettingsFileWriter.ResourceMap.Remove(_backgroundSpotName)
                SettingsExport.SettingsFileWriter.ResourceMap.Add(_backgroundSpotName, _backgroundCyan & "," & _backgroundMagenta & "," & _backgroundYellow & "," & _backgroundBlack) 'tu jest info o kolorze
            End If
        End If
        ' Every viewer and mode toggle starts unchecked each time the form loads.
        btn_ViewerSzerokosc.Checked = False
        btn_ViewerFit.Checked = False
        btn_ViewerWysokosc.Checked = False
        btn_Zoom100.Checked = False
        btn_Zoom200.Checked = False
        btn_Zoom500.Checked = False
        btn_WorkMode.Checked = False
        btn_SIATKA.Checked = False
        ButtonX_Zapisz.Checked = False

        Cursor.Current = Cursors.WaitCursor

        ' The DataSource is cleared before the dictionary is replaced, so the combo box is no
        ' longer bound to the old collection.
        cb_NameFont.DataSource = Nothing
        _fontFiles = New SortedDictionary(Of String, String)
        _fontFiles.Clear()
        Dim ZnalezionaCzcionka As OpenTypeFont = Nothing

        Dim Lista_Plikow_Czcionek() As String = Directory.GetFiles(_fontsFolder, "*.ttf")

        For Each Czcionka_int As String In Lista_Plikow_Czcionek
            Try
                ' Building an OpenTypeFont reads the file; files it rejects and duplicate names
                ' fall into the empty Catch and are left out of the list.
                ZnalezionaCzcionka = New OpenTypeFont(Czcionka_int)
                _fontFiles.Add(ZnalezionaCzcionka.Name, Czcionka_int) ''Dodaje do ListyCzcionek Nazwe Czcionki i Sciezke do Pliku Czcionki
            Catch exc As Exception
            End Try
        Next


        ' Binding a dictionary yields KeyValuePair items; DisplayMember "Key" shows the font name,
        ' and the path stays in Value.
        cb_NameFont.DataSource = New BindingSource(_fontFiles, Nothing)
        cb_NameFont.DisplayMember = "Key"
        ' Selects the alphabetically first font.
        cb_NameFont.SelectedIndex = 0
        cb_NameFont.Refresh()


        ' cb_NameFont.Text holds the displayed key, so the path is looked up again by font name.
        _selectedFontPath = _fontFiles.Item(cb_NameFont.Text)
        _selectedFont = New OpenTypeFont(_fontFiles.Item(cb_NameFont.Text))
        ' Embed marks the font to be embedded in the generated PDF.
        _selectedFont.Embed = True

        DI_OdstepNad.Value = 0
        DI_OdstepPo.Value = 0
        DI_OdstepPrzed.Value = 0
        DI_OdstepPod.Value = 0
        NUP_PrzesuniecieH.Value = 0
        NUP_PrzesuniecieV.Value = 0
        NUP_FontRozmiar.Value = 10

        TextBox_TekstPRZED.Text = ""
        TextBox_TekstPO.Text = ""
        SB_ZTlem.Value = False
        ProgressBar_Postep.Maximum = 1
        ProgressBar_Postep.Value = 0
        ProgressBar_Postep.Text = ""


        ' Colour set 1 and colour set 2 take their panel colours from Form_Glowna; any other value
        ' leaves the panel styles unchanged.
        If My.Settings.Zestaw = 1 Then
            ExP.Style.BackColor1.Color = My.Forms.Form_Glowna.Color1
            ExP.Style.BackColor2.Color = My.Forms.Form_Glowna.Color1
            ExP.TitleStyle.BackColor1.Color = My.Forms.Form_Glowna.Color1
            ExP.TitleStyle.BackColor2.Color = My.Forms.Form_Glowna.Color1
            ExP.TitleStyle.ForeColor.Color = System.Drawing.Color.White
        End If
        If My.Settings.Zestaw = 2 Then
            ExP.Style.BackColor1.Color = My.Forms.Form_Glowna.Color2
            ExP.Style.BackColor2.Color = My.Forms.Form_Glowna.Color2
            ExP.TitleStyle.BackColor1.Color = My.Forms.Form_Glowna.Color2
            ExP.TitleStyle.BackColor2.Color = My.Forms.Form_Glowna.Color2
            ExP.TitleStyle.ForeColor.Color = System.Drawing.Color.Black
        End If

        ProgressBar_Postep.Visible = False
        _inputFilePath = ""
        tlp_Format.Enabled = sb_Format.Value
        ' The background colour button is shown only while the background switch is on, and that
        ' switch was set False above.
        ButtonX_KolorTlo.Visible = SB_ZTlem.Value
        ExP.Expanded = False

        ' Restores the last test string from the settings.
        txtCiagTestowy.Text = My.Settings.GeneratorTXT
        ' Set True before BuildPreview, so the preview runs with fonts and colours fully set up.
        _fontsLoaded = True
        Me.BuildPreview()
        ' The zoom mode is set after the preview is built.
        Viewer2.ZoomMode = PDFZoomMode.FitHeight
    End Sub


End Class
End Namespace
