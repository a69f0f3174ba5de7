' Builds and keeps the calendar tables for the chosen year, and keeps the form's month, alignment
' and preview-mode choices in sync. Picking a year that differs from the current one fills several
' form fields: month-end day numbers, a day-of-month label for each day of the year, and a
' five-row week grid per month. A per-day text file is read too when _filePaths(3) is set. Most
' handlers change shared form state such as _previewIndex, _elementIndex or _isDrawingTables, then
' call Narysuj_podglad(False, _previewIndex) to redraw the preview.
Imports System.IO
Imports ceTe.DynamicPDF

Namespace Impozycjoner
Partial Public Class Dodatkowe_KreatorK
    Inherits DevComponents.DotNetBar.Office2007Form

#Region "TAbele i zmienne"


    ''' <summary>
    ''' Holds the second '#'-separated field of each line of the per-day file, indexed by day of
    ''' year from 1; it is resized on every year change.
    ''' </summary>
    Dim Mnazwa() As String
#End Region

    Private Sub OnYearSelected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Year2015Item.Click, Year2016Item.Click, Year2017Item.Click, Year2018Item.Click, Year2019Item.Click, Year2020Item.Click, Year2021Item.Click, Year2022Item.Click, Year2023Item.Click, Year2024Item.Click, Year2025Item.Click, Year2026Item.Click, Year2027Item.Click, Year2028Item.Click, Year2029Item.Click, Year2030Item.Click
        Dim rok_wybrany_old As Integer
        rok_wybrany_old = _selectedYear
        ' The year is whatever remains of the sender's Name once every "r" is removed; Val yields
        ' 0 if nothing numeric remains.
        _selectedYear = Val(sender.Name.ToString.Replace("r", ""))
        btn_ROK.Text = "Rok " + Messages.txtRok + ":  " + sender.Name.ToString.Replace("r", "") + "  "
        ' Picking the year already selected only relabels the button; the tables are rebuilt only
        ' when the year changes.
        If rok_wybrany_old <> _selectedYear Then
            Me.Cursor = Cursors.WaitCursor
            ' _monthEndDays(m) is the day of the year on which month m ends. For example, (1)=31
            ' and (2)=59, or 60 in a leap year, up to (12)=365 or 366.
            _monthEndDays(0) = 0
            _monthEndDays(1) = 31

            ' Within the offered range 2015–2030, these four years are exactly the leap years.
            If _selectedYear = 2016 Or _selectedYear = 2020 Or _selectedYear = 2024 Or _selectedYear = 2028 Then
                _monthEndDays(2) = 60
            Else
                _monthEndDays(2) = 59
            End If

            _monthEndDays(3) = _monthEndDays(2) + 31
            _monthEndDays(4) = _monthEndDays(3) + 30
            _monthEndDays(5) = _monthEndDays(4) + 31
            _monthEndDays(6) = _monthEndDays(5) + 30
            _monthEndDays(7) = _monthEndDays(6) + 31
            _monthEndDays(8) = _monthEndDays(7) + 31
            _monthEndDays(9) = _monthEndDays(8) + 30
            _monthEndDays(10) = _monthEndDays(9) + 31
            _monthEndDays(11) = _monthEndDays(10) + 30
            _monthEndDays(12) = _monthEndDays(11) + 31

            Dim nazwa_miesiecy_D(12) As Integer
            nazwa_miesiecy_D(1) = 31
            If _selectedYear = 2016 Or _selectedYear = 2020 Or _selectedYear = 2024 Or _selectedYear = 2028 Then
                nazwa_miesiecy_D(2) = 29
            Else
                nazwa_miesiecy_D(2) = 28
            End If
            nazwa_miesiecy_D(3) = 31
            nazwa_miesiecy_D(4) = 30
            nazwa_miesiecy_D(5) = 31
            nazwa_miesiecy_D(6) = 30
            nazwa_miesiecy_D(7) = 31
            nazwa_miesiecy_D(8) = 31
            nazwa_miesiecy_D(9) = 30
            nazwa_miesiecy_D(10) = 31
            nazwa_miesiecy_D(11) = 30
            nazwa_miesiecy_D(12) = 31

            ' 365, or 366 in a leap year; every later array is sized from it.
            _daysInYear = _monthEndDays(12)  'ostatnia vartość

            ' Index is the day of the year and value is the day of the month as text, so
            ' _dayLabels(32) = "1" for 1 February.
            ReDim _dayLabels(0)
            ReDim _dayLabels(_daysInYear)
            Dim x As Integer
            x = 0
            ' The shared fields Imposition.ImpositionHelper.PageIndexA/B serve as loop counters
            ' here and again below, so whatever they held before is overwritten.
            For Imposition.ImpositionHelper.PageIndexA = 1 To 12

                For Imposition.ImpositionHelper.PageIndexB = 1 To nazwa_miesiecy_D(Imposition.ImpositionHelper.PageIndexA)
                    x = x + 1
                    _dayLabels(x) = CStr(Imposition.ImpositionHelper.PageIndexB)
                Next
            Next
            'rok
            If _selectedYear = 2015 Then
                ' Column of 1 January with Monday as 1: 2018 starts on a Monday (1) and 2017 on a
                ' Sunday (7). A year not listed keeps the previous value.
                _firstWeekday = 4
            End If
            If _selectedYear = 2016 Then
                _firstWeekday = 5
            End If
            If _selectedYear = 2017 Then
                _firstWeekday = 7
            End If
            If _selectedYear = 2018 Then
                _firstWeekday = 1
            End If
            If _selectedYear = 2019 Then
                _firstWeekday = 2
            End If
            If _selectedYear = 2020 Then
                _firstWeekday = 3
            End If
            If _selectedYear = 2021 Then
                _firstWeekday = 5
            End If
            If _selectedYear = 2022 Then
                _firstWeekday = 6
            End If
            If _selectedYear = 2023 Then
                _firstWeekday = 7
            End If

            If _selectedYear = 2024 Then
                _firstWeekday = 1
            End If
            If _selectedYear = 2025 Then
                _firstWeekday = 3
            End If

            If _selectedYear = 2026 Then
                _firstWeekday = 4
            End If
            If _selectedYear = 2027 Then
                _firstWeekday = 5
            End If

            If _selectedYear = 2028 Then
                _firstWeekday = 6
            End If

            If _selectedYear = 2029 Then
                _firstWeekday = 1
            End If

            If _selectedYear = 2030 Then
                _firstWeekday = 2
            End If

            'wyznacz tydnie
            Dim tmp_tydzien(,) As Integer = New Integer(7, 7) {}
            ' Rows cover the leading blank cells plus all days. For 2015, 368/7+1 = 53.57, and
            ' CInt rounds it to 54, so rows 0–54 exist.
            ReDim tmp_tydzien(CInt((_daysInYear + _firstWeekday - 1) / 7 + 1), 7)
            Dim tydz As Integer
            Dim dzien As Integer
            tydz = 1
            ' Starting one column early puts day 1 into column _firstWeekday.
            dzien = _firstWeekday - 1
            ' Each cell of the grid gets a day-of-year number, row = week, column = weekday. Cells
            ' before 1 January and after the last day stay 0. For 2015, row 1 holds days 1–4 in
            ' columns 4–7 and row 2 starts with day 5.
            For Imposition.ImpositionHelper.PageIndexA = 1 To _daysInYear
                dzien = dzien + 1
                tmp_tydzien(tydz, 0) = tydz
                If dzien > 7 Then
                    tydz = tydz + 1 : dzien = 1
                End If
                tmp_tydzien(tydz, dzien) = Imposition.ImpositionHelper.PageIndexA
            Next

            'usun pierwsze tydnie zer
            Dim tydz_start As Integer = 0
            Dim m As Integer = 0
            ' ReDim drops the previous year's grids. The layout is (month, column, row): column 0
            ' holds the source week-row number and columns 1–7 hold day-of-year values.
            ReDim _calendarCells(0, 0, 0)
            ReDim _calendarCells(12, 7, 5)

            ' Finds the row holding the month's first day. Exit For leaves only the weekday loop,
            ' but each day occurs once, so tydz_start ends on that row. For February 2015, day 32
            ' sits in row 5, column 7.
            For m = 1 To 12
                For tydz = 1 To CInt((_daysInYear + _firstWeekday - 1) / 7 + 1)
                    For dzien = 1 To 7
                        If tmp_tydzien(tydz, dzien) = _monthEndDays(m - 1) + 1 Then
                            tydz_start = tydz
                            Exit For
                        End If
                    Next
                Next
                ' Five consecutive rows are copied, so a month's first and last rows also carry
                ' days of the neighbouring months.
                For tydz = 1 To 5
                    For dzien = 1 To 7
                        _calendarCells(m, dzien, tydz) = CStr(tmp_tydzien(tydz_start + tydz - 1, dzien))
                        _calendarCells(m, 0, tydz) = CStr(tydz_start + tydz - 1)

                        ' If the month goes past the fifth row, the sixth row's days are folded
                        ' into row 5 as "a-b" text. In March 2015, which starts on a Sunday,
                        ' column 1 becomes "82-89" and column 2 becomes "83-90".
                        If tydz = 5 And dzien = 7 Then
                            ' The > 7 test keeps 0 cells, such as those after the end of December,
                            ' out of this merge.
                            If _calendarCells(m, dzien, tydz) < _monthEndDays(m) And _calendarCells(m, dzien, tydz) > 7 Then
                                ' At most two days spill over: a 31-day month that starts on a
                                ' Sunday takes 1 + 28 days in rows 1–5 and ends on the sixth row's
                                ' Tuesday.
                                If tmp_tydzien(tydz_start + tydz, 2) = _monthEndDays(m) Then
                                    _calendarCells(m, 2, tydz) = _calendarCells(m, 2, tydz) + "-" + CStr(tmp_tydzien(tydz_start + tydz - 1 + 1, 2))
                                    _calendarCells(m, 1, tydz) = _calendarCells(m, 1, tydz) + "-" + CStr(tmp_tydzien(tydz_start + tydz - 1 + 1, 1))
                                Else
                                    _calendarCells(m, 1, tydz) = _calendarCells(m, 1, tydz) + "-" + CStr(tmp_tydzien(tydz_start + tydz - 1 + 1, 1))
                                End If
                            End If
                        End If
                    Next
                Next
            Next
            'stycze
            If _calendarCells(1, 6, 1) = 0 Then
                _calendarCells(1, 6, 1) = _daysInYear
                _calendarCells(1, 5, 1) = _daysInYear - 1
                _calendarCells(1, 4, 1) = _daysInYear - 2
                _calendarCells(1, 3, 1) = _daysInYear - 3
                _calendarCells(1, 2, 1) = _daysInYear - 4
                _calendarCells(1, 1, 1) = _daysInYear - 5
            End If
            If _calendarCells(1, 5, 1) = 0 Then
                _calendarCells(1, 5, 1) = _daysInYear
                _calendarCells(1, 4, 1) = _daysInYear - 1
                _calendarCells(1, 3, 1) = _daysInYear - 2
                _calendarCells(1, 2, 1) = _daysInYear - 3
                _calendarCells(1, 1, 1) = _daysInYear - 4
            End If
            If _calendarCells(1, 4, 1) = 0 Then
                _calendarCells(1, 4, 1) = _daysInYear
                _calendarCells(1, 3, 1) = _daysInYear - 1
                _calendarCells(1, 2, 1) = _daysInYear - 2
                _calendarCells(1, 1, 1) = _daysInYear - 3
            End If
            If _calendarCells(1, 3, 1) = 0 Then
                _calendarCells(1, 3, 1) = _daysInYear
                _calendarCells(1, 2, 1) = _daysInYear - 1
                _calendarCells(1, 1, 1) = _daysInYear - 2
            End If
            If _calendarCells(1, 2, 1) = 0 Then
                _calendarCells(1, 2, 1) = _daysInYear
                _calendarCells(1, 1, 1) = _daysInYear - 1
            End If
            If _calendarCells(1, 1, 1) = 0 Then
                _calendarCells(1, 1, 1) = _daysInYear
            End If

            'ostatni miesiac
            If (_calendarCells(12, 2, 5) = "0") Then
                _calendarCells(12, 2, 5) = 1
                _calendarCells(12, 3, 5) = 2
                _calendarCells(12, 4, 5) = 3
                _calendarCells(12, 5, 5) = 4
                _calendarCells(12, 6, 5) = 5
                _calendarCells(12, 7, 5) = 6
            End If
            If _calendarCells(12, 3, 5) = 0 Then
                _calendarCells(12, 3, 5) = 1
                _calendarCells(12, 4, 5) = 2
                _calendarCells(12, 5, 5) = 3
                _calendarCells(12, 6, 5) = 4
                _calendarCells(12, 7, 5) = 5
            End If
            If _calendarCells(12, 4, 5) = 0 Then
                _calendarCells(12, 4, 5) = 1
                _calendarCells(12, 5, 5) = 2
                _calendarCells(12, 6, 5) = 3
                _calendarCells(12, 7, 5) = 4
            End If
            If _calendarCells(12, 5, 5) = 0 Then
                _calendarCells(12, 5, 5) = 1
                _calendarCells(12, 6, 5) = 2
                _calendarCells(12, 7, 5) = 3
            End If
            If _calendarCells(12, 6, 5) = 0 Then
                _calendarCells(12, 6, 5) = 1
                _calendarCells(12, 7, 5) = 2
            End If
            If _calendarCells(12, 7, 5) = 0 Then
                _calendarCells(12, 7, 5) = 1
            End If

            ' Expects one line per day of the year, with fields split on '#'. Field 0 is ignored,
            ' field 1 goes to Mnazwa and field 2 to _dayNotes.
            If _filePaths(3) <> "" Then
                Dim sr As New StreamReader(_filePaths(3))
                Dim k As Integer
                k = 1
                Dim Linia() As String
                ReDim Linia(_daysInYear)
                ReDim Mnazwa(_daysInYear)
                ' These arrays are cleared and sized to the year on every reload, so a previous
                ' year's file leaves nothing behind; index 0 is not filled.
                ReDim _dayNotes(_daysInYear)
                ReDim _dayTitles(_daysInYear)
                For k = 1 To _daysInYear
                    Try
                        Linia(k) = sr.ReadLine()
                        Dim tmp As String()
                        ' A line missing from the file makes ReadLine return Nothing, so Split
                        ' throws here and the outer Catch handles it.
                        tmp = Linia(k).Split(New Char() {"#"c})
                        Mnazwa(k) = tmp(1)
                        Try
                            ' A line with only two fields gets an empty note instead of aborting
                            ' the read.
                            _dayNotes(k) = tmp(2)
                        Catch ex As Exception
                            _dayNotes(k) = ""
                        End Try
                    Catch ex As Exception
                        ' A short file or a line without a second field shows a message and stops
                        ' reading. Later days keep the cleared values, and the reader is still
                        ' closed below.
                        SettingsExport.SettingsFileWriter.ShowMessageDialog(Messages.txtKK_blad_swieta, Messages.txtKomunikat, "OK", "", "", "!"c)
                        Exit For
                    End Try
                Next
                sr.Close()

            End If


            Me.Cursor = Cursors.Default
            ' Redraws the currently selected month for the new year.
            Narysuj_podglad(False, _previewIndex)
        End If
    End Sub



    Private Sub OnMonthSelected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MonthButton12.Click, MonthButton11.Click, MonthButton10.Click, MonthButton9.Click, MonthButton8.Click, MonthButton7.Click, MonthButton6.Click, MonthButton5.Click, MonthButton4.Click, MonthButton3.Click, MonthButton2.Click, MonthButton1.Click
        ' The month number is taken from the sender's Name with every "m" removed.
        _previewIndex = Val(sender.Name.ToString.Replace("m", ""))
        ' Makes the month buttons act as a single choice: only the entry whose name in
        ' Tabela_Miesiecy_nazwy matches the sender stays checked.
        For k = 1 To 12
            If sender.Name.ToString = Tabela_Miesiecy_nazwy(k).ToString Then
                Tabela_Miesiecy(k).Checked = True
            Else
                Tabela_Miesiecy(k).Checked = False
            End If
        Next
        Narysuj_podglad(False, _previewIndex)
    End Sub


    Private Sub OnPreviewMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btn_PodgladDniRoku.MouseDown
        ' The flag stays True only while the button is held; both press and release redraw, so the
        ' preview switches mode and back.
        _isDrawingTables = True
        Narysuj_podglad(False, _previewIndex)
    End Sub

    Private Sub OnPreviewMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btn_PodgladDniRoku.MouseUp
        _isDrawingTables = False
        Narysuj_podglad(False, _previewIndex)
    End Sub

    Private Sub OnYearMenuOpened(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ROK.Click
        ' Clicking the year button opens its drop-down of year items.
        btn_ROK.Expanded = True
    End Sub

    Private Sub OnHorizontalAlignChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Right.Click, btn_CenterH.Click, btn_Left.Click
        ' Leaves exactly the clicked button checked, by matching names in Tabela_WyrownanH_nazwy,
        ' before the checked state is read below.
        For i = 1 To 3
            If sender.Name.ToString = Tabela_WyrownanH_nazwy(i).ToString Then
                Tabela_WyrownanH(i).Checked = True
            Else
                Tabela_WyrownanH(i).Checked = False
            End If
        Next
        ' The choice is stored for the current element only (_elementIndex), as the TextAlign
        ' value 1, 2 or 3 for the checked button.
        If btn_Left.Checked Then _horizontalAligns(_elementIndex) = CType(1, TextAlign)
        If btn_CenterH.Checked Then _horizontalAligns(_elementIndex) = CType(2, TextAlign)
        If btn_Right.Checked Then _horizontalAligns(_elementIndex) = CType(3, TextAlign)
        Narysuj_podglad(False, _previewIndex)
    End Sub

    Private Sub OnVerticalAlignChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Bottom.Click, btn_CenterV.Click, btn_Top.Click
        ' Same single-choice handling as the horizontal buttons, using Tabela_WyrownanV_nazwy.
        For i = 1 To 3
            If sender.Name.ToString = Tabela_WyrownanV_nazwy(i).ToString Then
                Tabela_WyrownanV(i).Checked = True
            Else
                Tabela_WyrownanV(i).Checked = False
            End If
        Next
        ' Stores the vertical choice for the current element only, as the TextAlign value 1, 2 or
        ' 3.
        If btn_Top.Checked Then _verticalAligns(_elementIndex) = CType(1, TextAlign)
        If btn_CenterV.Checked Then _verticalAligns(_elementIndex) = CType(2, TextAlign)
        If btn_Bottom.Checked Then _verticalAligns(_elementIndex) = CType(3, TextAlign)
        Narysuj_podglad(False, _previewIndex)
    End Sub


    Private Sub OnRefreshPreview(ByVal sender As Object, ByVal e As System.EventArgs) Handles sb_GlowkaPodKolumnami.ValueChanged
        ' A change in this slider only redraws the preview; its value is read at draw time, not
        ' stored here.
        Narysuj_podglad(False, _previewIndex)
    End Sub


    Private Sub OnSettingsChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sb_ImieninyKolorDnia.ValueChanged
        ' Same as the handler above: a change in this slider only triggers a redraw.
        Narysuj_podglad(False, _previewIndex)
    End Sub

End Class
End Namespace
