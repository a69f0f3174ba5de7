' Loads calendar text (month, weekday and holiday names) from files picked in a dialog, restores a
' saved settings file into the form's arrays, fonts and numeric controls, and redraws the preview
' when preview-affecting controls change. Data flows into shared arrays indexed by _fileIndex or
' by fixed line positions, and almost every path ends in Narysuj_podglad(False, _previewIndex).
' The five expandable panels act as an accordion, so only one stays open. Settings loading depends
' on a fixed line layout of at least 50 lines after the count line.
Imports System.IO
Imports System.Globalization

Namespace Impozycjoner
Partial Public Class Dodatkowe_KreatorK
    Inherits DevComponents.DotNetBar.Office2007Form

#Region "Zmienne"
    ''' <summary>
    ''' Font file names read from the settings file are resolved against the system Fonts folder
    ''' held here.
    ''' </summary>
    Dim _fontFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.Fonts)
    ''' <summary>
    ''' Resized to _daysInYear + 1 when a holiday file is loaded; index 0 stays unused and entries 1
    ''' to _daysInYear hold the second #-separated field of each line.
    ''' </summary>
    Dim _holidayNames As String()
#End Region

    ''' <summary>
    ''' Stores the chosen path at _fileIndex, updates the button caption, then parses the file
    ''' according to the index (1 months, 2 weekdays, 3 holidays) and redraws the preview; on Cancel
    ''' only the cursor reset runs.
    ''' </summary>
    Private Sub ButtonX_Wybierz_plik_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX_Otworz.Click 'Wyszukiwanie na dysku pliku tekstowego z kontentem PDF
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            _filePaths(_fileIndex) = OpenFileDialog1.FileName

            ' The caption is the sub-item text for the current index plus either the no-selection
            ' message or the bare file name without its directory.
            If _filePaths(_fileIndex) = "" Then
                ButtonX_Otworz.Text = ButtonX_Otworz.SubItems("it" & _fileIndex).Text & " " & Messages.txtBrak_wyboru
            End If
            If _filePaths(_fileIndex) <> "" Then
                ButtonX_Otworz.Text = ButtonX_Otworz.SubItems("it" & _fileIndex).Text & " " & System.IO.Path.GetFileName(_filePaths(_fileIndex))
            End If
            ' The wait cursor is restored at the end of the handler, which also runs when the
            ' dialog was cancelled.
            Me.Cursor = Cursors.WaitCursor
            If _fileIndex = 1 Then
                'Odczyt pliku miesiecy
                Dim Plik_m As New StreamReader(_filePaths(1))
                Dim nrMiesiaca As Integer = 1
                Dim wiersze(12) As String, tablica() As String
                nrMiesiaca = 1
                Do
                    Try
                        wiersze(nrMiesiaca) = Plik_m.ReadLine
                        tablica = wiersze(nrMiesiaca).Split("#")
                        _monthNames(nrMiesiaca) = tablica(0)
                        Try
                            _monthShortNames(nrMiesiaca) = tablica(1)
                        Catch ex As Exception
                            _monthShortNames(nrMiesiaca) = ""
                        End Try
                    Catch ex As Exception
                        SettingsExport.SettingsFileWriter.ShowMessageDialog(Messages.txtKK_blad_miesiace, Messages.txtKomunikat, "OK", "", "", "!")
                        Exit Do
                    End Try
                    nrMiesiaca += 1
                Loop While nrMiesiaca <= 12
                ' Reached after a normal finish and after Exit Do, so the reader is closed either
                ' way.
                Plik_m.Close()

            End If

            If _fileIndex = 2 Then
                'Odczyt pliku tygodni
                Dim Plik_t As New StreamReader(_filePaths(2))
                Dim nrDnia As Integer = 1
                Dim wiersze(7) As String, tablica() As String
                ' The counter really starts at 0, so lines go into indices 0 through 7 of the
                ' weekday arrays, with the same optional short name after # and the same
                ' stop-on-missing-line message.
                nrDnia = 0
                Do
                    Try
                        wiersze(nrDnia) = Plik_t.ReadLine
                        tablica = wiersze(nrDnia).Split("#")
                        _weekdayNames(nrDnia) = tablica(0)
                        Try
                            _weekdayShortNames(nrDnia) = tablica(1)
                        Catch ex As Exception
                            _weekdayShortNames(nrDnia) = ""
                        End Try
                    Catch ex As Exception
                        SettingsExport.SettingsFileWriter.ShowMessageDialog(Messages.txtKK_blad_tydzien, Messages.txtKomunikat, "OK", "", "", "!")
                        Exit Do
                    End Try
                    nrDnia += 1
                Loop While nrDnia <= 7
                Plik_t.Close()
            End If

            If _fileIndex = 3 Then
                'Odczyt pliku swiaeta
                Dim Plik_swieta As New StreamReader(_filePaths(3))
                Dim nrDnia As Integer = 1
                ' ReDim clears all three arrays first, so after a partial read, later days are
                ' Nothing. Field 0 of each line is ignored, field 1 is required, and fields 2 and
                ' 3 fall back to "". For example, "1#Holiday##Title" gives name "Holiday", note ""
                ' and title "Title".
                Dim wiersz(_daysInYear) As String, tablica() As String
                ReDim _holidayNames(_daysInYear), _dayNotes(_daysInYear), _dayTitles(_daysInYear)
                nrDnia = 1
                For nrDnia = 1 To _daysInYear
                    Try
                        wiersz(nrDnia) = Plik_swieta.ReadLine
                        tablica = wiersz(nrDnia).Split("#")
                        _holidayNames(nrDnia) = tablica(1)
                        Try
                            _dayNotes(nrDnia) = tablica(2)
                        Catch ex As Exception
                            _dayNotes(nrDnia) = ""
                        End Try
                        Try
                            _dayTitles(nrDnia) = tablica(3)
                        Catch ex As Exception
                            _dayTitles(nrDnia) = ""
                        End Try
                    Catch ex As Exception
                        SettingsExport.SettingsFileWriter.ShowMessageDialog(Messages.txtKK_blad_swieta, Messages.txtKomunikat, "OK", "", "", "!")

                        Exit For
                    End Try
                Next nrDnia
                Plik_swieta.Close()
            End If
            ' Redraws the preview for every file index once the dialog returned OK.
            Narysuj_podglad(False, _previewIndex)

        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The index comes from the sender's name with "bi" removed and parsed by Val, e.g. "bi16"
    ''' gives 16, which selects the sub-item and the colour entries shown in the caption.
    ''' </summary>
    Private Sub OnFillColorItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click, MenuItem3.Click, MenuItem4.Click, MenuItem9.Click, MenuItem10.Click, MenuItem112.Click, MenuItem13.Click, MenuItem122.Click, MenuItem142.Click, MenuItem152.Click, MenuItem7.Click, MenuItem8.Click, PrimaryMenuItem.Click, ToolItem5.Click, ToolItem62.Click, bi16.Click
        'Zmiana koloru tła
        CurrentFillIndex = CInt(Val(sender.Name.ToString.Replace("bi", "")))

        ' Unshaded entries show the four border colour values in the order first, third, fourth,
        ' second; shaded ones show the colour name and shade level.
        If IsShaded(CurrentFillIndex) = False Then 'Odkreskowane
            btn_KolorWypelnienia.Text = btn_KolorWypelnienia.SubItems("bi" & CurrentFillIndex).Text & " " & BorderColorFirst(CurrentFillIndex) & " " & BorderColorThird(CurrentFillIndex) & " " & BorderColorFourth(CurrentFillIndex) & " " & BorderColorSecond(CurrentFillIndex)
        End If
        If IsShaded(CurrentFillIndex) = True Then 'Wyszarzone
            btn_KolorWypelnienia.Text = btn_KolorWypelnienia.SubItems("bi" & CurrentFillIndex).Text & " " & ColorName(CurrentFillIndex) & " " & Messages.txtOdcien & " " & ShadeLevel(CurrentFillIndex) & "?"
        End If
    End Sub


#Region "Numericupdown"
    ''' <summary>
    ''' The spinners are disabled while the preview redraws synchronously, then re-enabled. This
    ''' also fires when the settings loader assigns a new value.
    ''' </summary>
    Private Sub OnSheetSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nud_WysArkusz.ValueChanged, nud_SzerArkusz.ValueChanged
        nud_SzerArkusz.Enabled = False
        nud_WysArkusz.Enabled = False
        Narysuj_podglad(False, _previewIndex)
        nud_SzerArkusz.Enabled = True
        nud_WysArkusz.Enabled = True

    End Sub

    Private Sub OnBottomMarginChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nud_Bottom.ValueChanged
        nud_Bottom.Enabled = False
        Narysuj_podglad(False, _previewIndex)
        nud_Bottom.Enabled = True
    End Sub

    Private Sub OnLeftMarginChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nud_Left.ValueChanged
        nud_Left.Enabled = False
        Narysuj_podglad(False, _previewIndex)
        nud_Left.Enabled = True
    End Sub

    Private Sub OnRightMarginChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nud_Right.ValueChanged
        nud_Right.Enabled = False
        Narysuj_podglad(False, _previewIndex)
        nud_Right.Enabled = True
    End Sub

    ''' <summary>
    ''' Expanding this panel collapses the other four. Each collapse fires that panel's own handler,
    ''' which only sets its title font back to regular, so the open panel alone has a bold title. A
    ''' new Font is created on every change.
    ''' </summary>
    Private Sub OnExpandablePanel1Changed(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ExpandablePanel1.ExpandedChanged
        If ExpandablePanel1.Expanded = True Then
            ExpandablePanel2.Expanded = False
            ExpandablePanel3.Expanded = False
            ExpandablePanel4.Expanded = False
            ExpandablePanel5.Expanded = False
        End If
        If ExpandablePanel1.Expanded = True Then
            ExpandablePanel1.TitleStyle.Font = New Font("MS Sans Serif", 9.0!, FontStyle.Bold)
        Else
            ExpandablePanel1.TitleStyle.Font = New Font("MS Sans Serif", 9.0!, FontStyle.Regular)
        End If
    End Sub

    Private Sub OnExpandablePanel2Changed(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ExpandablePanel2.ExpandedChanged
        If ExpandablePanel2.Expanded = True Then
            ExpandablePanel1.Expanded = False
            ExpandablePanel3.Expanded = False
            ExpandablePanel4.Expanded = False
            ExpandablePanel5.Expanded = False
        End If
        If ExpandablePanel2.Expanded = True Then
            ExpandablePanel2.TitleStyle.Font = New Font("MS Sans Serif", 9.0!, FontStyle.Bold)
        Else
            ExpandablePanel2.TitleStyle.Font = New Font("MS Sans Serif", 9.0!, FontStyle.Regular)
        End If
    End Sub

    Private Sub OnExpandablePanel3Changed(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ExpandablePanel3.ExpandedChanged
        If ExpandablePanel3.Expanded = True Then
            ExpandablePanel1.Expanded = False
            ExpandablePanel2.Expanded = False
            ExpandablePanel4.Expanded = False
            ExpandablePanel5.Expanded = False
        End If
        If ExpandablePanel3.Expanded = True Then
            ExpandablePanel3.TitleStyle.Font = New Font("MS Sans Serif", 9.0!, FontStyle.Bold)
        Else
            ExpandablePanel3.TitleStyle.Font = New Font("MS Sans Serif", 9.0!, FontStyle.Regular)
        End If
    End Sub
    Private Sub OnExpandablePanel4Changed(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ExpandablePanel4.ExpandedChanged
        If ExpandablePanel4.Expanded = True Then
            ExpandablePanel1.Expanded = False
            ExpandablePanel2.Expanded = False
            ExpandablePanel3.Expanded = False
            ExpandablePanel5.Expanded = False
        End If
        If ExpandablePanel4.Expanded = True Then
            ExpandablePanel4.TitleStyle.Font = New Font("MS Sans Serif", 9.0!, FontStyle.Bold)
        Else
            ExpandablePanel4.TitleStyle.Font = New Font("MS Sans Serif", 9.0!, FontStyle.Regular)
        End If
    End Sub

    Private Sub OnExpandablePanel5Changed(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ExpandablePanel5.ExpandedChanged
        If ExpandablePanel5.Expanded = True Then
            ExpandablePanel1.Expanded = False
            ExpandablePanel2.Expanded = False
            ExpandablePanel3.Expanded = False
            ExpandablePanel4.Expanded = False
        End If
        If ExpandablePanel5.Expanded = True Then
            ExpandablePanel5.TitleStyle.Font = New Font("MS Sans Serif", 9.0!, FontStyle.Bold)
        Else
            ExpandablePanel5.TitleStyle.Font = New Font("MS Sans Serif", 9.0!, FontStyle.Regular)
        End If
    End Sub

    ''' <summary>
    ''' Toggling the table switch redraws the preview; the loader triggers this too when it changes
    ''' the value.
    ''' </summary>
    Private Sub OnPreviewRefreshRequested(ByVal sender As Object, ByVal e As System.EventArgs) Handles sb_RysujTabele.ValueChanged
        Narysuj_podglad(False, _previewIndex)

    End Sub

    Private Sub OnLineWidthChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nud_GruboscKreski.ValueChanged
        nud_GruboscKreski.Enabled = False
        Narysuj_podglad(False, _previewIndex)
        nud_GruboscKreski.Enabled = True
    End Sub

#End Region

    ''' <summary>
    ''' The first token of the first line gives the count of lines that follow, and they are stored
    ''' in tab_string(1..count). Positions are then fixed: 1-17 fill entries, 18-32 fonts, 33-47
    ''' text placement, 48 sheet and margins, 49 table, 50 flags. A count below 50 raises an index
    ''' error, which propagates after Finally closes the file.
    ''' </summary>
    Sub OdczytajBiezaceUstawienia_KreatorK(ByVal plik As String)
        IsLoaded = False
        Dim wsk_strumien As New StreamReader(plik)
        Try
        Dim nrWiersza As Integer = 1, nrLinii As Integer
        ' CInt on the token uses the current culture, e.g. "50" gives 50 lines to read.
        Dim ile As Integer = CInt(wsk_strumien.ReadLine.Split()(0))
        Dim tab_string(), plikFontu As String
        ReDim tab_string(ile)
        For nrWiersza = 1 To ile
            tab_string(nrWiersza) = wsk_strumien.ReadLine
        Next
        'Odczyt danych
        'Linie: 1-17 dane dla podloza i kratki
        For nrLinii = 1 To 17
            ' Each line holds seven space-separated tokens: shaded flag, four border colour
            ' integers, colour name with # for spaces, and shade byte. For example, "True 0 0 0 0
            ' Light#Grey 20" gives a shaded entry named "Light Grey" with level 20. CByte
            ' overflows above 255.
            Dim temp As String() = tab_string(nrLinii).Split()
            IsShaded(nrLinii) = CBool(temp(0))
            BorderColorFirst(nrLinii) = CInt(temp(1))
            BorderColorSecond(nrLinii) = CInt(temp(2))
            BorderColorThird(nrLinii) = CInt(temp(3))
            BorderColorFourth(nrLinii) = CInt(temp(4))
            ColorName(nrLinii) = temp(5).Replace("#", " ")

            ' This one stored name is replaced with the other literal before it is used in
            ' captions.
            If ColorName(nrLinii) = "Bez wypełnienia" Then
                ColorName(nrLinii) = "Brak"
            End If
            ShadeLevel(nrLinii) = CByte(temp(6))

        Next
        'Linie 18-32 dane dla czcionek
        Dim fontyZnalezione As Boolean = True
        For nrLinii = 18 To 32
            ' Font indices run 1 to 15 (line minus 17). A missing file falls back to pagb___.ttf
            ' in the Fonts folder, embedded like the others. The flag is cleared only when the
            ' missing name is not the fallback itself, compared case-insensitively, so at most one
            ' warning appears after the loop.
            plikFontu = tab_string(nrLinii)

            If IO.File.Exists(IO.Path.Combine(_fontFolder, plikFontu)) = True Then
                _fontNames(nrLinii - 17) = IO.Path.Combine(_fontFolder, plikFontu)
                _fonts(nrLinii - 17) = New ceTe.DynamicPDF.Text.OpenTypeFont(IO.Path.Combine(_fontFolder, plikFontu))
                _fonts(nrLinii - 17).Embed = True
            Else
                _fontNames(nrLinii - 17) = IO.Path.Combine(_fontFolder, "pagb___.ttf")
                _fonts(nrLinii - 17) = New ceTe.DynamicPDF.Text.OpenTypeFont(IO.Path.Combine(_fontFolder, "pagb___.ttf"))
                _fonts(nrLinii - 17).Embed = True
                If plikFontu.ToLower <> "pagb___.ttf" Then fontyZnalezione = False
            End If
        Next
        If fontyZnalezione = False Then SettingsExport.SettingsFileWriter.ShowMessageDialog(Messages.txtKK_blad_fonty, Messages.txtKomunikat, "OK", "", "", "!")
        'LInie 33-47 dane dla czacji
        For nrLinii = 33 To 47
            Dim temp As String() = tab_string(nrLinii).Split()
            ' Tokens are size, X offset, Y offset, horizontal letter and vertical letter. Commas
            ' become dots so either separator parses invariantly, e.g. "12,5" becomes 12.5, which
            ' Convert.ToInt32 rounds to 12 (to even). The letters W, S and P map to Left, Center
            ' and Right; any other letter keeps the previous alignment.
            FontSizes(nrLinii - 32) = Convert.ToInt32(Decimal.Parse(temp(0).Replace(",", "."), CultureInfo.InvariantCulture))
            ElementOffsetsX(nrLinii - 32) = Convert.ToSingle(Decimal.Parse(temp(1).Replace(",", "."), CultureInfo.InvariantCulture))
            ElementOffsetsY(nrLinii - 32) = Convert.ToSingle(Decimal.Parse(temp(2).Replace(",", "."), CultureInfo.InvariantCulture))
            If temp(3) = "W" Then _horizontalAligns(nrLinii - 32) = ceTe.DynamicPDF.TextAlign.Left
            If temp(3) = "S" Then _horizontalAligns(nrLinii - 32) = ceTe.DynamicPDF.TextAlign.Center
            If temp(3) = "P" Then _horizontalAligns(nrLinii - 32) = ceTe.DynamicPDF.TextAlign.Right
            If temp(4) = "W" Then _verticalAligns(nrLinii - 32) = ceTe.DynamicPDF.TextAlign.Left
            If temp(4) = "S" Then _verticalAligns(nrLinii - 32) = ceTe.DynamicPDF.TextAlign.Center
            If temp(4) = "P" Then _verticalAligns(nrLinii - 32) = ceTe.DynamicPDF.TextAlign.Right
        Next
        'Linia 48 - Arkusz, marginesy itp.
        Dim elem() As String = tab_string(48).Split()
        ' Width, height, nud_Boczek and nud_Glowka are required. The four margins fall back to 13,
        ' 10, 7 and 10 when the token is absent, unparsable, or outside the spinner's range.
        ' Changed values fire the ValueChanged handlers above, each redrawing the preview.
        nud_SzerArkusz.Value = Decimal.Parse(elem(0).Replace(",", "."), CultureInfo.InvariantCulture)
        nud_WysArkusz.Value = Decimal.Parse(elem(1).Replace(",", "."), CultureInfo.InvariantCulture)
        nud_Boczek.Value = Decimal.Parse(elem(2).Replace(",", "."), CultureInfo.InvariantCulture)
        nud_Glowka.Value = Decimal.Parse(elem(3).Replace(",", "."), CultureInfo.InvariantCulture)
        Try
            nud_Top.Value = Decimal.Parse(elem(4).Replace(",", "."), CultureInfo.InvariantCulture)
        Catch ex As Exception
            nud_Top.Value = 13
        End Try
        Try
            nud_Left.Value = Decimal.Parse(elem(5).Replace(",", "."), CultureInfo.InvariantCulture)
        Catch ex As Exception
            nud_Left.Value = 10
        End Try
        Try
            nud_Bottom.Value = Decimal.Parse(elem(6).Replace(",", "."), CultureInfo.InvariantCulture)
        Catch ex As Exception
            nud_Bottom.Value = 7
        End Try
        Try
            nud_Right.Value = Decimal.Parse(elem(7).Replace(",", "."), CultureInfo.InvariantCulture)
        Catch ex As Exception
            nud_Right.Value = 10
        End Try

        'Linia 49 - Rysuj tabele wartosc i gruboscc kreski
        elem = tab_string(49).Split()
        sb_RysujTabele.Value = CBool(elem(0))
        nud_GruboscKreski.Value = Decimal.Parse(elem(1).Replace(",", "."), CultureInfo.InvariantCulture)
        'Linia 50 - glowka pod kol, imieniny, spad imieniny
        elem = tab_string(50).Split()
        sb_GlowkaPodKolumnami.Value = CBool(elem(0))
        sb_DniTygodniaKolorKolumn.Value = CBool(elem(1))
        sb_ImieninyKolorDnia.Value = CBool(elem(2))
        nud_Spad.Value = CDec(elem(3))

        Finally
        ' Runs whether parsing succeeded or threw, so the file handle is released before any
        ' exception reaches the caller.
        wsk_strumien.Close()
        End Try

    End Sub

End Class
End Namespace
