' Handles the form's commands: a reset to default state, an export that writes twelve pages, a
' help link chosen by language, font selection and two toggles. Most handlers end by calling
' Narysuj_podglad with False and _previewIndex to redraw the preview from the shared arrays, font
' slots and colour indexes. Export instead calls it with True and page numbers 1 to 12, setting
' the shared field _outputBasePath before each call. The reset loads settings first, then rebuilds
' arrays and captions, and must finish before the first redraw.
Imports System.IO
Imports O2S.Components.PDFRender4NET
Namespace Impozycjoner
Partial Public Class Dodatkowe_KreatorK
    Inherits DevComponents.DotNetBar.Office2007Form

    'FONTY

    Private Sub OnNewClick(sender As Object, e As EventArgs) Handles ButtonX_Nowy.Click
        Me.Text = Messages.txtKreator_kalendarzy
        ' Settings are read from a path built from the settings base path and a string table
        ' entry, before any array or caption below is reset.
        OdczytajBiezaceUstawienia_KreatorK(SettingsExport.SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(17090))
        ' ReDim without Preserve throws away the old contents, so every name, note and title entry
        ' the user had is cleared here.
        ReDim _weekdayNames(0)
        ReDim _weekdayShortNames(0)
        ReDim _dayNames(0)
        ReDim _dayNotes(0)
        ReDim _dayTitles(0)
        ReDim _monthNames(0)
        ReDim _monthShortNames(0)
        ' A ReDim bound is the highest index, so these arrays get indexes 0 to 7, 0 to 366 and 0
        ' to 12, with every element reset to Nothing.
        ReDim _weekdayNames(7)
        ReDim _weekdayShortNames(7)
        ReDim _dayNames(366)
        ReDim _dayNotes(366)
        ReDim _dayTitles(366)
        ReDim _monthNames(12)
        ReDim _monthShortNames(12)
        ' RaiseClick runs this item's Click handlers as if the user had clicked it.
        ToolItem1.RaiseClick()
        _elementIndex = 1
        ' The caption joins the text of the sub item whose name is a table prefix plus the index
        ' with the name of _fonts(1), so that slot must already hold a font here.
        btn_ElementTekstowy.Text = btn_ElementTekstowy.SubItems(Resources2.StringTable.LookupText(17138) & CStr(_elementIndex)).Text & Resources2.StringTable.LookupText(17058) & _fonts(_elementIndex).Name
        ' Slot 17 is the border entry; these two checks on IsShaded(17) exclude each other, so
        ' exactly one caption is written. It shows either four numeric components, passed in
        ' first, third, fourth, second order, or a colour name with its shade level.
        If Not IsShaded(17) Then
            btn_KolorRamki.Text = Resources2.StringTable.LookupText(17146) & CStr(BorderColorFirst(17)) & Resources2.StringTable.LookupText(10450) & CStr(BorderColorThird(17)) & Resources2.StringTable.LookupText(10462) & CStr(BorderColorFourth(17)) & Resources2.StringTable.LookupText(10474) & CStr(BorderColorSecond(17))
        End If
        If IsShaded(17) Then
            btn_KolorRamki.Text = ColorName(17) & Resources2.StringTable.LookupText(10580) & Messages.txtOdcien & Resources2.StringTable.LookupText(10486) & CStr(ShadeLevel(17)) & Resources2.StringTable.LookupText(17152)
        End If
        ' The fill caption is reset to show entry 1 and follows the same two-branch pattern as the
        ' border caption above.
        CurrentFillIndex = 1
        If Not IsShaded(CurrentFillIndex) Then
            btn_KolorWypelnienia.Text = btn_KolorWypelnienia.SubItems(Resources2.StringTable.LookupText(17160) & CStr(CurrentFillIndex)).Text & Resources2.StringTable.LookupText(17168) & CStr(BorderColorFirst(CurrentFillIndex)) & Resources2.StringTable.LookupText(10450) & CStr(BorderColorThird(CurrentFillIndex)) & Resources2.StringTable.LookupText(10462) & CStr(BorderColorFourth(CurrentFillIndex)) & Resources2.StringTable.LookupText(10474) & CStr(BorderColorSecond(CurrentFillIndex))
        End If
        If IsShaded(CurrentFillIndex) Then
            btn_KolorWypelnienia.Text = btn_KolorWypelnienia.SubItems(Resources2.StringTable.LookupText(17160) & CStr(CurrentFillIndex)).Text & Resources2.StringTable.LookupText(17058) & ColorName(CurrentFillIndex) & Resources2.StringTable.LookupText(10580) & Messages.txtOdcien & Resources2.StringTable.LookupText(10486) & CStr(ShadeLevel(CurrentFillIndex)) & Resources2.StringTable.LookupText(17152)
        End If
        ' All four file slots are cleared and index 1 is selected, so the empty-path branch below
        ' is the one taken here.
        _filePaths(1) = ""
        _filePaths(2) = ""
        _filePaths(3) = ""
        _filePaths(4) = ""
        _fileIndex = 1
        If _filePaths(_fileIndex) = "" Then
            ButtonX_Otworz.Text = ButtonX_Otworz.SubItems(Resources2.StringTable.LookupText(17178) & CStr(_fileIndex)).Text & Resources2.StringTable.LookupText(17058) & Messages.txtBrak_wyboru
        End If
        If _filePaths(_fileIndex) <> "" Then
            ButtonX_Otworz.Text = ButtonX_Otworz.SubItems(Resources2.StringTable.LookupText(17178) & CStr(_fileIndex)).Text & Resources2.StringTable.LookupText(17058) & Path.GetFileName(_filePaths(_fileIndex))
        End If
        ' These simulated clicks select the year item and the first month button through their own
        ' handlers before the preview is drawn.
        Year2015Item.RaiseClick()
        MonthButton1.PerformClick()
        ButtonX_Wykonaj.Enabled = True
        GP_Powiekszenie.Enabled = True
        Viewer.Visible = False
        ' IsLoaded is False while the five panels collapse and True again before the redraw, so
        ' any handler reading it during the collapse sees the form as not loaded.
        IsLoaded = False
        ExpandablePanel1.Expanded = False
        ExpandablePanel2.Expanded = False
        ExpandablePanel3.Expanded = False
        ExpandablePanel4.Expanded = False
        ExpandablePanel5.Expanded = False
        IsLoaded = True
        Narysuj_podglad(False, _previewIndex)
        ' The zoom mode comes from the integer 3 cast to the enum, and the spin box then copies
        ' the zoom the viewer settled on.
        Viewer.ZoomMode = CType(3, O2S.Components.PDFView4NET.PDFZoomMode)
        nud_Zoom.Value = CDec(Viewer.Zoom)
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Any change to this value redraws only the preview and writes no file.
    ''' </summary>
    Private Sub sb_DniTygodniaKolorKolumn_ValueChanged(sender As Object, e As EventArgs) Handles sb_DniTygodniaKolorKolumn.ValueChanged
        Narysuj_podglad(False, _previewIndex)
    End Sub

    Private Sub OnSaveAllPagesClick(sender As Object, e As EventArgs) Handles ButtonX_Wykonaj.Click
        ' The current preview index is kept so it can be restored once the twelve export calls
        ' have run.
        Dim savedPreviewIndex As Integer = _previewIndex
        Dim selectedFile As String = ""
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            Me.Cursor = Cursors.WaitCursor
            selectedFile = SaveFileDialog1.FileName
            ' Each output path is the chosen file's directory, a table separator, the file name
            ' without its extension and a per-page table suffix. For example, choosing a file
            ' named cal.pdf in folder out gives out, then the separator, then cal, then the suffix
            ' for that page.
            _outputBasePath = Path.GetDirectoryName(selectedFile) & Resources2.StringTable.LookupText(10526) & Path.GetFileNameWithoutExtension(selectedFile) & Resources2.StringTable.LookupText(17404)
            Narysuj_podglad(True, 1)
            _outputBasePath = Path.GetDirectoryName(selectedFile) & Resources2.StringTable.LookupText(10526) & Path.GetFileNameWithoutExtension(selectedFile) & Resources2.StringTable.LookupText(17424)
            Narysuj_podglad(True, 2)
            _outputBasePath = Path.GetDirectoryName(selectedFile) & Resources2.StringTable.LookupText(10526) & Path.GetFileNameWithoutExtension(selectedFile) & Resources2.StringTable.LookupText(17444)
            Narysuj_podglad(True, 3)
            _outputBasePath = Path.GetDirectoryName(selectedFile) & Resources2.StringTable.LookupText(10526) & Path.GetFileNameWithoutExtension(selectedFile) & Resources2.StringTable.LookupText(17464)
            Narysuj_podglad(True, 4)
            _outputBasePath = Path.GetDirectoryName(selectedFile) & Resources2.StringTable.LookupText(10526) & Path.GetFileNameWithoutExtension(selectedFile) & Resources2.StringTable.LookupText(17484)
            Narysuj_podglad(True, 5)
            _outputBasePath = Path.GetDirectoryName(selectedFile) & Resources2.StringTable.LookupText(10526) & Path.GetFileNameWithoutExtension(selectedFile) & Resources2.StringTable.LookupText(17504)
            Narysuj_podglad(True, 6)
            _outputBasePath = Path.GetDirectoryName(selectedFile) & Resources2.StringTable.LookupText(10526) & Path.GetFileNameWithoutExtension(selectedFile) & Resources2.StringTable.LookupText(17524)
            Narysuj_podglad(True, 7)
            _outputBasePath = Path.GetDirectoryName(selectedFile) & Resources2.StringTable.LookupText(10526) & Path.GetFileNameWithoutExtension(selectedFile) & Resources2.StringTable.LookupText(17544)
            Narysuj_podglad(True, 8)
            _outputBasePath = Path.GetDirectoryName(selectedFile) & Resources2.StringTable.LookupText(10526) & Path.GetFileNameWithoutExtension(selectedFile) & Resources2.StringTable.LookupText(17564)
            Narysuj_podglad(True, 9)
            _outputBasePath = Path.GetDirectoryName(selectedFile) & Resources2.StringTable.LookupText(10526) & Path.GetFileNameWithoutExtension(selectedFile) & Resources2.StringTable.LookupText(17584)
            Narysuj_podglad(True, 10)
            _outputBasePath = Path.GetDirectoryName(selectedFile) & Resources2.StringTable.LookupText(10526) & Path.GetFileNameWithoutExtension(selectedFile) & Resources2.StringTable.LookupText(17604)
            Narysuj_podglad(True, 11)
            _outputBasePath = Path.GetDirectoryName(selectedFile) & Resources2.StringTable.LookupText(10526) & Path.GetFileNameWithoutExtension(selectedFile) & Resources2.StringTable.LookupText(17624)
            Narysuj_podglad(True, 12)
            ' Restoring the index and redrawing with False brings the preview back to the page
            ' shown before export.
            _previewIndex = savedPreviewIndex
            Narysuj_podglad(False, _previewIndex)
            ' The folder of the last output path is opened, with the form's TopMost value passed
            ' as the text True or False.
            Process.Start(Path.GetDirectoryName(_outputBasePath), CStr(Me.TopMost))
            Viewer.Visible = True
            Me.Cursor = Cursors.Default
        End If
        ' These lines also run when the dialog is cancelled, so the viewer is shown and the cursor
        ' reset either way.
        Viewer.Visible = True
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub OnHelpClick(sender As Object, e As EventArgs) Handles ButtonItem2.Click
        ' The two language checks are independent; a language matching neither table entry opens
        ' nothing.
        If My.Settings.AppLanguage = Resources2.StringTable.LookupText(17644) Then
            Process.Start(Resources2.StringTable.LookupText(17658))
        End If
        If My.Settings.AppLanguage = Resources2.StringTable.LookupText(17788) Then
            Process.Start(Resources2.StringTable.LookupText(17802))
        End If
    End Sub

    Private Sub OnNameFontChanged(sender As Object, e As EventArgs) Handles cb_NameFont.SelectedIndexChanged
        ' Selection changes are ignored until _fontSelectionReady is set.
        If _fontSelectionReady Then
            _fontNames(_elementIndex) = _fontDictionary(cb_NameFont.Text)
            _fonts(_elementIndex) = New ceTe.DynamicPDF.Text.OpenTypeFont(_fontDictionary(cb_NameFont.Text))
            ' Elements 7, 10 and 13 each also set the two slots after them, so choosing a font for
            ' element 10 changes fonts 10, 11 and 12 but only _fontNames(10).
            If _elementIndex = 7 Then
                _fonts(8) = New ceTe.DynamicPDF.Text.OpenTypeFont(_fontDictionary(cb_NameFont.Text))
                _fonts(9) = New ceTe.DynamicPDF.Text.OpenTypeFont(_fontDictionary(cb_NameFont.Text))
            End If
            If _elementIndex = 10 Then
                _fonts(11) = New ceTe.DynamicPDF.Text.OpenTypeFont(_fontDictionary(cb_NameFont.Text))
                _fonts(12) = New ceTe.DynamicPDF.Text.OpenTypeFont(_fontDictionary(cb_NameFont.Text))
            End If
            If _elementIndex = 13 Then
                _fonts(14) = New ceTe.DynamicPDF.Text.OpenTypeFont(_fontDictionary(cb_NameFont.Text))
                _fonts(15) = New ceTe.DynamicPDF.Text.OpenTypeFont(_fontDictionary(cb_NameFont.Text))
            End If
            ' Embedding is switched on for the selected element's font before the preview is
            ' redrawn.
            _fonts(_elementIndex).Embed = True
            Narysuj_podglad(False, _previewIndex)
        End If
    End Sub

    Private Sub OnSpadToggled(sender As Object, e As EventArgs) Handles sb_DodajSpad.ValueChanged
        ' The bleed settings panel is enabled only while the switch is on.
        tlp_Spad.Enabled = sb_DodajSpad.Value
    End Sub

End Class
End Namespace
