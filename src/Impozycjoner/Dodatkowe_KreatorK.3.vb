' Builds one calendar month as a single-page PDF with the DynamicPDF library. The page goes either
' to a temporary preview file, which is reloaded into the form's viewer, or to the final file at
' _outputBasePath. Narysuj_podglad turns the form's millimetre settings and its numbered slot
' arrays into page elements: background and column fills, optional table lines, the year and month
' texts, weekday headers, the 7 by 5 day grid read from _calendarCells, and a week number per row.
' One slot number picks the matching entry in _fonts, FontSizes, the alignment arrays and
' ElementOffsetsX/Y for one kind of text, while _fillColors has its own slot numbering. Colour
' names are also written to SettingsFileWriter.ResourceMap. The viewer's zoom and scroll are saved
' before the document is closed and put back after the viewer is shown again.
Imports System.IO
Imports ceTe
Imports ceTe.DynamicPDF
Imports Imposition
Imports SettingsExport

Namespace Impozycjoner
    Partial Public Class Dodatkowe_KreatorK
        Inherits DevComponents.DotNetBar.Office2007Form

        ' Metoda rysująca PODGLĄĄĄD Kalendarza
        Sub Narysuj_podglad(ByVal tryb As Boolean, ByVal miesiac As Integer)

            ' Does nothing until IsLoaded is true. With tryb False it draws the preview into a
            ' temporary file for the viewer; with tryb True it writes the final page, with
            ' optional bleed and a trim box, to _outputBasePath. miesiac must be at least 1,
            ' because _monthEndDays(miesiac - 1) is read.
            If IsLoaded = True Then
                ' The wait cursor stays on until the last line of the method sets it back to
                ' Default.
                Me.Cursor = Cursors.WaitCursor
                ' The preview never shows bleed, so the page it draws is exactly the sheet size
                ' set in the form.
                If tryb = False Then _bleed = 0
                If tryb = True Then
                    If sb_DodajSpad.Value = True Then
                        ' _bleed holds the bleed in points, added once on each side of the
                        ' page. 2.8346456692913384 is 72 / 25.4, points per millimetre, so 3 mm of
                        ' bleed gives 8.50 pt.
                        _bleed = nud_Spad.Value * 2.8346456692913384
                    End If
                    ' Turning bleed off in final mode clears any value left from an earlier
                    ' export, so _bleed never carries over between calls.
                    If sb_DodajSpad.Value = False Then
                        _bleed = 0
                    End If
                End If
                ' The viewer's position and zoom are captured before it is hidden and its document
                ' closed, and they are restored after the new file is loaded.
                _scrollX = Viewer.ScrollPosition.X
                _scrollY = Viewer.ScrollPosition.Y
                _pixelScale = Viewer.Zoom
                ' The loop counter is the shared field ImpositionHelper.PageIndexA, not a local,
                ' and later loops reuse it and PageIndexB, so each loop leaves it one past its
                ' limit. Colour slots: 1 page, 2 area inside margins, 3 side column, 4 head strip,
                ' 5 and 6 the last two columns, 7 month texts, 8 year, 9 side-column texts, 10
                ' headers, 11 to 13 weekday, Saturday-column and Sunday-column dates, 14 days
                ' outside the month, 15 names and notes, 16 "ŚWI", 17 lines.
                For ImpositionHelper.PageIndexA = 1 To 17
                    ' Each slot is cleared first, so it ends up holding only the colour built for
                    ' it in this call.
                    _fillColors(ImpositionHelper.PageIndexA) = Nothing
                    If IsShaded(ImpositionHelper.PageIndexA) = False Then
                        ' DynamicPDF's CmykColor takes cyan, magenta, yellow and black as
                        ' fractions, so First, Third, Fourth and Second supply those four in that
                        ' order. Each value is divided by 100, so 50 becomes 0.5.
                        _fillColors(ImpositionHelper.PageIndexA) = New DynamicPDF.CmykColor(BorderColorFirst(ImpositionHelper.PageIndexA) / 100, BorderColorThird(ImpositionHelper.PageIndexA) / 100, BorderColorFourth(ImpositionHelper.PageIndexA) / 100, BorderColorSecond(ImpositionHelper.PageIndexA) / 100)
                    End If
                    If IsShaded(ImpositionHelper.PageIndexA) = True Then
                        ' Shaded slots also keep their CMYK equivalent in _cmykColors and their
                        ' ink in _spotColorInks. These arrays are touched only for shaded slots,
                        ' so unshaded entries keep older values.
                        _cmykColors(ImpositionHelper.PageIndexA) = New CmykColor(BorderColorFirst(ImpositionHelper.PageIndexA) / 100, BorderColorThird(ImpositionHelper.PageIndexA) / 100, BorderColorFourth(ImpositionHelper.PageIndexA) / 100, BorderColorSecond(ImpositionHelper.PageIndexA) / 100)
                        _spotColorInks(ImpositionHelper.PageIndexA) = New SpotColorInk(ColorName(ImpositionHelper.PageIndexA), _cmykColors(ImpositionHelper.PageIndexA))
                        ' A spot colour named by ColorName is used at tint ShadeLevel, with the
                        ' CMYK values above as its alternate.
                        _fillColors(ImpositionHelper.PageIndexA) = New SpotColor(ShadeLevel(ImpositionHelper.PageIndexA), _spotColorInks(ImpositionHelper.PageIndexA))
                        ' The name "All" swaps in ImpositionHelper.RegistrationSpotInk, so that
                        ' slot prints on every separation instead of a named ink.
                        If ColorName(ImpositionHelper.PageIndexA) = "All" Then
                            _fillColors(ImpositionHelper.PageIndexA) = New SpotColor(ShadeLevel(ImpositionHelper.PageIndexA), ImpositionHelper.RegistrationSpotInk)
                        End If
                        ' Named inks are recorded by name as "first;third;fourth;second", in
                        ' C;M;Y;K order, e.g. "10;20;30;40". The entry is removed and added again
                        ' so it always holds the current values.
                        If ColorName(ImpositionHelper.PageIndexA) <> "All" Then
                            SettingsFileWriter.ResourceMap.Remove(ColorName(ImpositionHelper.PageIndexA))
                            SettingsFileWriter.ResourceMap.Add(ColorName(ImpositionHelper.PageIndexA), BorderColorFirst(ImpositionHelper.PageIndexA) & ";" & BorderColorThird(ImpositionHelper.PageIndexA) & ";" & BorderColorFourth(ImpositionHelper.PageIndexA) & ";" & BorderColorSecond(ImpositionHelper.PageIndexA))
                        End If
                    End If
                Next
                ' The viewer is hidden and its document closed before the temp file is deleted and
                ' redrawn, so it never shows a file that is being replaced.
                Viewer.Visible = False
                PdfDocument1.Close()
                pdfFile = New Document()
                If tryb = False Then
                    ' Only preview mode deletes the temp file, because final mode writes to
                    ' _outputBasePath and may reload this file afterwards.
                    If File.Exists(SettingsFileWriter.BasePath + "Kalendarz_Pliki_TEMP.pdf") Then
                        File.Delete(SettingsFileWriter.BasePath + "Kalendarz_Pliki_TEMP.pdf")
                    End If
                End If
                Dim miesiaczek As New Page(CSng(CDbl(nud_SzerArkusz.Value) * 2.8346456692913384) + _bleed + _bleed, CSng(CDbl(nud_WysArkusz.Value) * 2.8346456692913384) + _bleed + _bleed, 0)
                ' Full page size in points, with bleed on both sides: 297 mm wide with 3 mm bleed
                ' gives 841.89 + 2 * 8.50 = 858.90 pt. From here on, _sheetWidth holds the page
                ' width and _sheetHeight the page height.
                _sheetWidth = CDbl(nud_SzerArkusz.Value) * 2.8346456692913384 + _bleed + _bleed
                ' The height is worked out the same way: 210 mm with 3 mm bleed gives 595.28 +
                ' 17.01 = 612.28 pt.
                _sheetHeight = CDbl(nud_WysArkusz.Value) * 2.8346456692913384 + _bleed + _bleed
                ' The page is built from the Double sizes just stored, with no margin of its own,
                ' so all element coordinates below are page coordinates.
                miesiaczek = New Page(_sheetWidth, _sheetHeight, 0)
                ' The first element is the full-page fill in slot 1, bleed included. Everything
                ' added later draws over it.
                miesiaczek.Elements.Add(New DynamicPDF.PageElements.Rectangle(0, 0, _sheetWidth, _sheetHeight, 0, _fillColors(1)))
                Dim lewy, prawy, gorny, dolny, start_kolumny_x, start_kolumny_y, szerokosc_kolumny, wysokosc_kolumny As Single
                ' Each margin is measured from the trimmed edge, so the bleed is added to it. A 10
                ' mm left margin with 3 mm bleed gives 28.35 + 8.50 = 36.85 pt.
                lewy = ((nud_Left.Value * 2.8346456692913384) + _bleed)
                prawy = ((nud_Right.Value * 2.8346456692913384) + _bleed)
                gorny = ((nud_Top.Value * 2.8346456692913384) + _bleed)
                dolny = ((nud_Bottom.Value * 2.8346456692913384) + _bleed)
                ' The day grid starts after the side column (Boczek) and below the head strip
                ' (Glowka).
                start_kolumny_x = lewy + (nud_Boczek.Value * 2.8346456692913384)
                start_kolumny_y = gorny + (nud_Glowka.Value * 2.8346456692913384)
                ' The seven day columns share the width left after both margins and the side
                ' column. With a 858.90 pt page, margins of 36.85 pt and a 15 mm (42.52 pt) side
                ' column, each column is 742.68 / 7 = 106.10 pt.
                szerokosc_kolumny = (_sheetWidth - prawy - lewy - nud_Boczek.Value * 2.8346456692913384) / 7
                ' The grid always has five rows, whatever the month, and the height is split
                ' evenly among them.
                wysokosc_kolumny = (_sheetHeight - gorny - dolny - nud_Glowka.Value * 2.8346456692913384) / 5
                ' The element order sets the stacking. With this switch on, the head strip is
                ' drawn before the side column and the two last-column fills, so they cover it.
                ' Otherwise the head strip is drawn last and lies over them.
                If sb_GlowkaPodKolumnami.Value = True Then
                    miesiaczek.Elements.Add(New DynamicPDF.PageElements.Rectangle(lewy, gorny, _sheetWidth - lewy - prawy, _sheetHeight - gorny - dolny, 0, _fillColors(2)))
                    miesiaczek.Elements.Add(New DynamicPDF.PageElements.Rectangle(lewy, gorny, _sheetWidth - lewy - prawy, (nud_Glowka.Value * 2.8346456692913384), 0, _fillColors(4)))
                    miesiaczek.Elements.Add(New DynamicPDF.PageElements.Rectangle(lewy, gorny, (nud_Boczek.Value * 2.8346456692913384), _sheetHeight - gorny - dolny, 0, _fillColors(3)))
                    ' Columns six and seven start 5 and 6 column widths from the grid origin.
                    ' These are the only columns with their own fill.
                    miesiaczek.Elements.Add(New DynamicPDF.PageElements.Rectangle(start_kolumny_x + (szerokosc_kolumny * 5), gorny, szerokosc_kolumny, _sheetHeight - gorny - dolny, 0, _fillColors(5)))
                    miesiaczek.Elements.Add(New DynamicPDF.PageElements.Rectangle(start_kolumny_x + (szerokosc_kolumny * 6), gorny, szerokosc_kolumny, _sheetHeight - gorny - dolny, 0, _fillColors(6)))
                Else
                    miesiaczek.Elements.Add(New DynamicPDF.PageElements.Rectangle(lewy, gorny, _sheetWidth - lewy - prawy, _sheetHeight - gorny - dolny, 0, _fillColors(2)))
                    miesiaczek.Elements.Add(New DynamicPDF.PageElements.Rectangle(lewy, gorny, (nud_Boczek.Value * 2.8346456692913384), _sheetHeight - gorny - dolny, 0, _fillColors(3)))
                    miesiaczek.Elements.Add(New DynamicPDF.PageElements.Rectangle(start_kolumny_x + (szerokosc_kolumny * 5), gorny, szerokosc_kolumny, _sheetHeight - gorny - dolny, 0, _fillColors(5)))
                    miesiaczek.Elements.Add(New DynamicPDF.PageElements.Rectangle(start_kolumny_x + (szerokosc_kolumny * 6), gorny, szerokosc_kolumny, _sheetHeight - gorny - dolny, 0, _fillColors(6)))
                    miesiaczek.Elements.Add(New DynamicPDF.PageElements.Rectangle(lewy, gorny, _sheetWidth - lewy - prawy, (nud_Glowka.Value * 2.8346456692913384), 0, _fillColors(4)))
                End If
                If sb_RysujTabele.Value = True Then
                    ' The outline uses slot 17 as a border colour. nud_GruboscKreski is passed as
                    ' the width as it stands, with no millimetre-to-point conversion.
                    miesiaczek.Elements.Add(New DynamicPDF.PageElements.Rectangle(lewy, gorny, _sheetWidth - lewy - prawy, _sheetHeight - gorny - dolny, _fillColors(17), nud_GruboscKreski.Value))
                    miesiaczek.Elements.Add(New DynamicPDF.PageElements.Line(lewy, gorny + (nud_Glowka.Value * 2.8346456692913384), _sheetWidth - prawy, gorny + (nud_Glowka.Value * 2.8346456692913384), nud_GruboscKreski.Value, _fillColors(17)))
                    miesiaczek.Elements.Add(New DynamicPDF.PageElements.Line(lewy + (nud_Boczek.Value * 2.8346456692913384), gorny, lewy + (nud_Boczek.Value * 2.8346456692913384), _sheetHeight - dolny, nud_GruboscKreski.Value, _fillColors(17)))
                    ' Six dividers, at 1 to 6 column widths from the grid origin. The right edge
                    ' of the seventh column is already covered by the outline.
                    For ImpositionHelper.PageIndexA = 1 To 6
                        miesiaczek.Elements.Add(New DynamicPDF.PageElements.Line(start_kolumny_x + (szerokosc_kolumny * ImpositionHelper.PageIndexA), gorny, start_kolumny_x + (szerokosc_kolumny * ImpositionHelper.PageIndexA), _sheetHeight - dolny, nud_GruboscKreski.Value, _fillColors(17)))
                    Next
                    ' Four row dividers split the five rows. The top and bottom edges come from
                    ' the head-strip line and the outline.
                    For ImpositionHelper.PageIndexA = 1 To 4
                        miesiaczek.Elements.Add(New DynamicPDF.PageElements.Line(lewy, start_kolumny_y + (wysokosc_kolumny * ImpositionHelper.PageIndexA), _sheetWidth - prawy, start_kolumny_y + (wysokosc_kolumny * ImpositionHelper.PageIndexA), nud_GruboscKreski.Value, _fillColors(17)))
                    Next
                End If
                Dim etykieta As DynamicPDF.PageElements.Label
                ' The year label is the text of _selectedYear, the value the week-number code
                ' compares with years. Its box starts at the trimmed top edge and is gorny -
                ' _bleed tall, so it fills only the top margin.
                etykieta = New DynamicPDF.PageElements.Label(CStr(_selectedYear), (lewy + (ElementOffsetsX(1) * 2.8346456692913384)), (_bleed + (ElementOffsetsY(1) * 2.8346456692913384)), _sheetWidth - prawy - lewy, gorny - _bleed, _fonts(1), FontSizes(1), _horizontalAligns(1), _fillColors(8))
                etykieta.VAlign = _verticalAligns(1)
                miesiaczek.Elements.Add(etykieta)
                ' The month text uses slot 2 and the same box as the year label, so only its
                ' offsets move it. An empty name adds no element.
                If _monthNames(miesiac) <> "" Then
                    Dim miesiac_label As DynamicPDF.PageElements.Label
                    miesiac_label = New DynamicPDF.PageElements.Label(_monthNames(miesiac), (lewy + (ElementOffsetsX(2) * 2.8346456692913384)), (_bleed + (ElementOffsetsY(2) * 2.8346456692913384)), _sheetWidth - prawy - lewy, gorny - _bleed, _fonts(2), FontSizes(2), _horizontalAligns(2), _fillColors(7))
                    miesiac_label.VAlign = _verticalAligns(2)
                    miesiaczek.Elements.Add(miesiac_label)
                End If
                ' The second month text uses slot 3 and the same box. It is skipped when empty.
                If _monthShortNames(miesiac) <> "" Then
                    Dim pora_roku_label As DynamicPDF.PageElements.Label
                    pora_roku_label = New DynamicPDF.PageElements.Label(_monthShortNames(miesiac), (lewy + (ElementOffsetsX(3) * 2.8346456692913384)), (_bleed + (ElementOffsetsY(3) * 2.8346456692913384)), _sheetWidth - prawy - lewy, gorny - _bleed, _fonts(3), FontSizes(3), _horizontalAligns(3), _fillColors(7))
                    pora_roku_label.VAlign = _verticalAligns(3)
                    miesiaczek.Elements.Add(pora_roku_label)
                End If
                ' The VB bounds 7 and 5 allow indexes 1 to 7 and 1 to 5. Index 0 of the header
                ' arrays is used only for the side-column header. koloff_x and koloff_y are
                ' Integer, so column and row starts are rounded to whole points.
                Dim koloff_x(7), koloff_y(5) As Integer
                Dim Nagl_w_dnia(7, 5) As DynamicPDF.PageElements.Label
                Dim Numer_tyg_w_dnia(7, 5) As DynamicPDF.PageElements.Label
                Dim Nagl_tyg(5) As DynamicPDF.PageElements.Label
                ' Stored as Integer, the header offsets are rounded to whole points, e.g. 2 mm =
                ' 5.67 pt becomes 6.
                Dim offs_x_tyg_lewy As Integer = ElementOffsetsX(4) * 2.8346456692913384
                Dim offs_y_tyg_lewy As Integer = ElementOffsetsY(4) * 2.8346456692913384
                Dim offs_x_tyg_prawy As Integer = ElementOffsetsX(5) * 2.8346456692913384
                Dim offs_y_tyg_prawy As Integer = ElementOffsetsY(5) * 2.8346456692913384
                Dim Nagl_w_dnia_col(7) As DynamicPDF.PageElements.Label
                Dim Numer_tyg_w_dnia_col(7) As DynamicPDF.PageElements.Label
                ' Header labels take the full head-strip height, so their vertical alignment
                ' places them within the strip.
                Dim wysokosc_etykiety_dnia_tygodnia As Single = (nud_Glowka.Value * 2.8346456692913384)
                ' One header pair per weekday column: the first text uses slot 4 and the second
                ' uses slot 5, each with its own offsets.
                For ImpositionHelper.PageIndexA = 1 To 7
                    koloff_x(ImpositionHelper.PageIndexA) = start_kolumny_x + (szerokosc_kolumny * (ImpositionHelper.PageIndexA - 1))
                    If _weekdayNames(ImpositionHelper.PageIndexA) <> "" Then
                        ' With per-column colouring off, every header uses slot 10. With it on,
                        ' headers use the same colours as the dates below them: 11 for columns 1
                        ' to 5, 12 for column 6 and 13 for column 7.
                        If sb_DniTygodniaKolorKolumn.Value = False Then
                            Nagl_w_dnia_col(ImpositionHelper.PageIndexA) = New DynamicPDF.PageElements.Label(_weekdayNames(ImpositionHelper.PageIndexA), CInt(koloff_x(ImpositionHelper.PageIndexA) + offs_x_tyg_lewy), gorny + offs_y_tyg_lewy, szerokosc_kolumny, wysokosc_etykiety_dnia_tygodnia, _fonts(4), FontSizes(4), _horizontalAligns(4), _fillColors(10))
                        Else
                            If ImpositionHelper.PageIndexA >= 1 And ImpositionHelper.PageIndexA <= 5 Then
                                Nagl_w_dnia_col(ImpositionHelper.PageIndexA) = New DynamicPDF.PageElements.Label(_weekdayNames(ImpositionHelper.PageIndexA), CInt(koloff_x(ImpositionHelper.PageIndexA) + offs_x_tyg_lewy), gorny + offs_y_tyg_lewy, szerokosc_kolumny, wysokosc_etykiety_dnia_tygodnia, _fonts(4), FontSizes(4), _horizontalAligns(4), _fillColors(11))
                            End If
                            If ImpositionHelper.PageIndexA = 6 Then
                                Nagl_w_dnia_col(ImpositionHelper.PageIndexA) = New DynamicPDF.PageElements.Label(_weekdayNames(ImpositionHelper.PageIndexA), CInt(koloff_x(ImpositionHelper.PageIndexA) + offs_x_tyg_lewy), gorny + offs_y_tyg_lewy, szerokosc_kolumny, wysokosc_etykiety_dnia_tygodnia, _fonts(4), FontSizes(4), _horizontalAligns(4), _fillColors(12))
                            End If
                            If ImpositionHelper.PageIndexA = 7 Then
                                Nagl_w_dnia_col(ImpositionHelper.PageIndexA) = New DynamicPDF.PageElements.Label(_weekdayNames(ImpositionHelper.PageIndexA), CInt(koloff_x(ImpositionHelper.PageIndexA) + offs_x_tyg_lewy), gorny + offs_y_tyg_lewy, szerokosc_kolumny, wysokosc_etykiety_dnia_tygodnia, _fonts(4), FontSizes(4), _horizontalAligns(4), _fillColors(13))
                            End If
                        End If
                        ' Columns 1 to 7 each meet one of the branches above, so the label is
                        ' always set before this line.
                        Nagl_w_dnia_col(ImpositionHelper.PageIndexA).VAlign = _verticalAligns(4)
                        miesiaczek.Elements.Add(Nagl_w_dnia_col(ImpositionHelper.PageIndexA))
                    End If
                    If _weekdayShortNames(ImpositionHelper.PageIndexA) <> "" Then
                        If sb_DniTygodniaKolorKolumn.Value = False Then
                            Numer_tyg_w_dnia_col(ImpositionHelper.PageIndexA) = New DynamicPDF.PageElements.Label(_weekdayShortNames(ImpositionHelper.PageIndexA), CInt(koloff_x(ImpositionHelper.PageIndexA) + offs_x_tyg_prawy), gorny + offs_y_tyg_prawy, szerokosc_kolumny, wysokosc_etykiety_dnia_tygodnia, _fonts(5), FontSizes(5), _horizontalAligns(5), _fillColors(10))
                        Else
                            If ImpositionHelper.PageIndexA >= 1 And ImpositionHelper.PageIndexA <= 5 Then
                                Numer_tyg_w_dnia_col(ImpositionHelper.PageIndexA) = New DynamicPDF.PageElements.Label(_weekdayShortNames(ImpositionHelper.PageIndexA), CInt(koloff_x(ImpositionHelper.PageIndexA) + offs_x_tyg_prawy), gorny + offs_y_tyg_prawy, szerokosc_kolumny, wysokosc_etykiety_dnia_tygodnia, _fonts(5), FontSizes(5), _horizontalAligns(5), _fillColors(11))
                            End If
                            If ImpositionHelper.PageIndexA = 6 Then
                                Numer_tyg_w_dnia_col(ImpositionHelper.PageIndexA) = New DynamicPDF.PageElements.Label(_weekdayShortNames(ImpositionHelper.PageIndexA), CInt(koloff_x(ImpositionHelper.PageIndexA) + offs_x_tyg_prawy), gorny + offs_y_tyg_prawy, szerokosc_kolumny, wysokosc_etykiety_dnia_tygodnia, _fonts(5), FontSizes(5), _horizontalAligns(5), _fillColors(12))
                            End If
                            If ImpositionHelper.PageIndexA = 7 Then
                                Numer_tyg_w_dnia_col(ImpositionHelper.PageIndexA) = New DynamicPDF.PageElements.Label(_weekdayShortNames(ImpositionHelper.PageIndexA), CInt(koloff_x(ImpositionHelper.PageIndexA) + offs_x_tyg_prawy), gorny + offs_y_tyg_prawy, szerokosc_kolumny, wysokosc_etykiety_dnia_tygodnia, _fonts(5), FontSizes(5), _horizontalAligns(5), _fillColors(13))
                            End If
                        End If
                        Numer_tyg_w_dnia_col(ImpositionHelper.PageIndexA).VAlign = _verticalAligns(5)
                        miesiaczek.Elements.Add(Numer_tyg_w_dnia_col(ImpositionHelper.PageIndexA))
                    End If
                Next
                ' The index 0 header sits over the side column: its box is the side-column width
                ' by the head-strip height, at the left margin plus the slot 4 offsets.
                If _weekdayNames(0) <> "" Then
                    If sb_DniTygodniaKolorKolumn.Value = False Then
                        Nagl_w_dnia_col(0) = New DynamicPDF.PageElements.Label(_weekdayNames(0), lewy + offs_x_tyg_lewy, gorny + offs_y_tyg_lewy, (nud_Boczek.Value * 2.8346456692913384), (nud_Glowka.Value * 2.8346456692913384), _fonts(4), FontSizes(4), _horizontalAligns(4), _fillColors(10))
                    Else
                        ' In per-column mode the side-column header takes slot 9, the colour also
                        ' used for the week numbers below it.
                        Nagl_w_dnia_col(0) = New DynamicPDF.PageElements.Label(_weekdayNames(0), lewy + offs_x_tyg_lewy, gorny + offs_y_tyg_lewy, (nud_Boczek.Value * 2.8346456692913384), (nud_Glowka.Value * 2.8346456692913384), _fonts(4), FontSizes(4), _horizontalAligns(4), _fillColors(9))
                    End If
                    Nagl_w_dnia_col(0).VAlign = _verticalAligns(4)
                    miesiaczek.Elements.Add(Nagl_w_dnia_col(0))
                End If
                If _weekdayShortNames(0) <> "" Then
                    If sb_DniTygodniaKolorKolumn.Value = False Then
                        Numer_tyg_w_dnia_col(0) = New DynamicPDF.PageElements.Label(_weekdayShortNames(0), lewy + offs_x_tyg_prawy, gorny + offs_y_tyg_prawy, (nud_Boczek.Value * 2.8346456692913384), (nud_Glowka.Value * 2.8346456692913384), _fonts(5), FontSizes(5), _horizontalAligns(5), _fillColors(10))
                    Else
                        Numer_tyg_w_dnia_col(0) = New DynamicPDF.PageElements.Label(_weekdayShortNames(0), lewy + offs_x_tyg_prawy, gorny + offs_y_tyg_prawy, (nud_Boczek.Value * 2.8346456692913384), (nud_Glowka.Value * 2.8346456692913384), _fonts(5), FontSizes(5), _horizontalAligns(5), _fillColors(9))
                    End If
                    Numer_tyg_w_dnia_col(0).VAlign = _verticalAligns(5)
                    miesiaczek.Elements.Add(Numer_tyg_w_dnia_col(0))
                End If
                ' These two colours are set again for every cell before they are used: the date
                ' colour first, then the colour for names and notes.
                Dim kolor_iks_etykiety_daty As DynamicPDF.Color = Nothing
                Dim kolor_iks_imieniny_etykiety_daty As DynamicPDF.Color = Nothing
                ' Columns run in the outer loop and rows in the inner loop. Cell (a, b) is at
                ' column a, row b of _calendarCells for this month.
                For ImpositionHelper.PageIndexA = 1 To 7
                    For ImpositionHelper.PageIndexB = 1 To 5
                        koloff_x(ImpositionHelper.PageIndexA) = start_kolumny_x + (szerokosc_kolumny * (ImpositionHelper.PageIndexA - 1))
                        koloff_y(ImpositionHelper.PageIndexB) = start_kolumny_y + (wysokosc_kolumny * (ImpositionHelper.PageIndexB - 1))
                        ' The default date colour depends only on the column: 11 for columns 1 to
                        ' 5, 12 for 6, 13 for 7.
                        If ImpositionHelper.PageIndexA >= 1 And ImpositionHelper.PageIndexA <= 5 Then
                            kolor_iks_etykiety_daty = _fillColors(11)
                        End If
                        If ImpositionHelper.PageIndexA = 6 Then
                            kolor_iks_etykiety_daty = _fillColors(12)
                        End If
                        If ImpositionHelper.PageIndexA = 7 Then
                            kolor_iks_etykiety_daty = _fillColors(13)
                        End If
                        ' Cells containing "-" hold two days sharing one grid
                        ' cell. They skip this colour logic and are coloured in the Else branch
                        ' below.
                        If InStr(_calendarCells(miesiac, ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB), "-") = 0 Then
                            ' The cell text is converted to a day id that indexes _dayTitles. "SN"
                            ' gives the column-7 colour and "ŚWI" gives slot 16, both overriding
                            ' the column default.
                            If _dayTitles(CInt(_calendarCells(miesiac, ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB))) = "SN" Then
                                kolor_iks_etykiety_daty = _fillColors(13)
                            End If
                            If _dayTitles(CInt(_calendarCells(miesiac, ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB))) = "ŚWI" Then
                                kolor_iks_etykiety_daty = _fillColors(16)
                            End If
                            ' The in-month range for miesiac runs from _monthEndDays(miesiac - 1)
                            ' + 1 to _monthEndDays(miesiac). Day ids therefore count across the
                            ' year, and index 0 must exist for January. With totals 31 and 59 for
                            ' the first two months, February cells accept ids 32 to 59, and any
                            ' other id gets colour 14. This test runs last, so it overrides the
                            ' weekend and holiday colours above.
                            If CDbl(_calendarCells(miesiac, ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB)) > _monthEndDays(miesiac) Or CDbl(_calendarCells(miesiac, ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB)) < _monthEndDays(miesiac - 1) + 1 Then
                                kolor_iks_etykiety_daty = _fillColors(14)
                            End If
                        End If
                        ' With the switch on, names and notes follow the date colour just chosen,
                        ' including the out-of-month colour. Otherwise they always use slot 15.
                        If sb_ImieninyKolorDnia.Value = True Then
                            kolor_iks_imieniny_etykiety_daty = kolor_iks_etykiety_daty
                        Else
                            kolor_iks_imieniny_etykiety_daty = _fillColors(15)
                        End If
                        ' The normal layout draws the formatted day texts. The _isDrawingTables
                        ' mode below draws the raw cell values instead.
                        If _isDrawingTables = False Then
                            If InStr(_calendarCells(miesiac, ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB), "-") = 0 Then
                                ' The date text comes from _dayLabels at the cell's day id and
                                ' uses slot 7 for font, size, alignment and offsets. Its box is
                                ' the whole cell.
                                Nagl_w_dnia(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB) = New DynamicPDF.PageElements.Label(_dayLabels(CInt(_calendarCells(miesiac, ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB))), koloff_x(ImpositionHelper.PageIndexA) + ElementOffsetsX(7) * 2.8346456692913384, koloff_y(ImpositionHelper.PageIndexB) + ElementOffsetsY(7) * 2.8346456692913384, szerokosc_kolumny, wysokosc_kolumny, _fonts(7), FontSizes(7), kolor_iks_etykiety_daty)
                                Nagl_w_dnia(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB).Angle = 0
                                Nagl_w_dnia(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB).Align = _horizontalAligns(7)
                                Nagl_w_dnia(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB).VAlign = _verticalAligns(7)
                                miesiaczek.Elements.Add(Nagl_w_dnia(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB))
                                If _dayNames(CInt(_calendarCells(miesiac, ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB))) <> "" Then
                                    ' "<br/>" is removed from the name text before use. The label
                                    ' goes into the same array entry the note may reuse, but each
                                    ' element is already on the page by then, so overwriting the
                                    ' entry does not remove it.
                                    Numer_tyg_w_dnia(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB) = New DynamicPDF.PageElements.Label(_dayNames(CInt(_calendarCells(miesiac, ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB))).Replace("<br/>", ""), koloff_x(ImpositionHelper.PageIndexA) + ElementOffsetsX(10) * 2.8346456692913384, koloff_y(ImpositionHelper.PageIndexB) + ElementOffsetsY(10) * 2.8346456692913384, szerokosc_kolumny, wysokosc_kolumny, _fonts(10), FontSizes(10), kolor_iks_imieniny_etykiety_daty)
                                    Numer_tyg_w_dnia(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB).Angle = 0
                                    Numer_tyg_w_dnia(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB).Align = _horizontalAligns(10)
                                    Numer_tyg_w_dnia(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB).VAlign = _verticalAligns(10)
                                    miesiaczek.Elements.Add(Numer_tyg_w_dnia(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB))
                                End If
                                ' Notes use slot 13 and the same cell box, with "<br/>" removed,
                                ' and are skipped when empty.
                                If _dayNotes(CInt(_calendarCells(miesiac, ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB))) <> "" Then
                                    Numer_tyg_w_dnia(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB) = New DynamicPDF.PageElements.Label(_dayNotes(CInt(_calendarCells(miesiac, ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB))).Replace("<br/>", ""), koloff_x(ImpositionHelper.PageIndexA) + ElementOffsetsX(13) * 2.8346456692913384, koloff_y(ImpositionHelper.PageIndexB) + ElementOffsetsY(13) * 2.8346456692913384, szerokosc_kolumny, wysokosc_kolumny, _fonts(13), FontSizes(13), kolor_iks_imieniny_etykiety_daty)
                                    Numer_tyg_w_dnia(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB).Angle = 0
                                    Numer_tyg_w_dnia(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB).Align = _horizontalAligns(13)
                                    Numer_tyg_w_dnia(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB).VAlign = _verticalAligns(13)
                                    miesiaczek.Elements.Add(Numer_tyg_w_dnia(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB))
                                End If
                            Else
                                ' The shared cell is split on '-', and parts 0 and 1 are used as
                                ' the two day ids. The first uses slots 8, 11 and 14, the second
                                ' slots 9, 12 and 15. Both labels get the whole cell as their box,
                                ' so only the slot offsets keep them apart.
                                Dim ary_id_temp() As String = _calendarCells(miesiac, ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB).Split("-"c)
                                Dim Nagl_w_dnia_ary(1) As DynamicPDF.PageElements.Label
                                ' A shared cell starts from colour 11 whatever its column, and
                                ' neither id is compared with the month range, so only "SN" and
                                ' "ŚWI" change its colour.
                                kolor_iks_etykiety_daty = _fillColors(11)
                                If _dayTitles(CInt(ary_id_temp(0))) = "SN" Then
                                    kolor_iks_etykiety_daty = _fillColors(13)
                                End If
                                If _dayTitles(CInt(ary_id_temp(0))) = "ŚWI" Then
                                    kolor_iks_etykiety_daty = _fillColors(16)
                                End If
                                If sb_ImieninyKolorDnia.Value = True Then
                                    kolor_iks_imieniny_etykiety_daty = kolor_iks_etykiety_daty
                                Else
                                    kolor_iks_imieniny_etykiety_daty = _fillColors(15)
                                End If
                                ' The first day of the shared cell uses slot 8 for its date, slot
                                ' 11 for its name and slot 14 for its note.
                                Nagl_w_dnia_ary(0) = New DynamicPDF.PageElements.Label(_dayLabels(CInt(ary_id_temp(0))), koloff_x(ImpositionHelper.PageIndexA) + ElementOffsetsX(8) * 2.8346456692913384, koloff_y(ImpositionHelper.PageIndexB) + ElementOffsetsY(8) * 2.8346456692913384, szerokosc_kolumny, wysokosc_kolumny, _fonts(8), FontSizes(8), kolor_iks_etykiety_daty)
                                Nagl_w_dnia_ary(0).Angle = 0
                                Nagl_w_dnia_ary(0).Align = _horizontalAligns(8)
                                Nagl_w_dnia_ary(0).VAlign = _verticalAligns(8)
                                miesiaczek.Elements.Add(Nagl_w_dnia_ary(0))
                                If _dayNames(CInt(ary_id_temp(0))) <> "" Then
                                    Numer_tyg_w_dnia(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB) = New DynamicPDF.PageElements.Label(_dayNames(CInt(ary_id_temp(0))).Replace("<br/>", ""), koloff_x(ImpositionHelper.PageIndexA) + ElementOffsetsX(11) * 2.8346456692913384, koloff_y(ImpositionHelper.PageIndexB) + ElementOffsetsY(11) * 2.8346456692913384, szerokosc_kolumny, wysokosc_kolumny, _fonts(11), FontSizes(11), kolor_iks_imieniny_etykiety_daty)
                                    Numer_tyg_w_dnia(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB).Angle = 0
                                    Numer_tyg_w_dnia(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB).Align = _horizontalAligns(11)
                                    Numer_tyg_w_dnia(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB).VAlign = _verticalAligns(11)
                                    miesiaczek.Elements.Add(Numer_tyg_w_dnia(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB))
                                End If
                                If _dayNotes(CInt(ary_id_temp(0))) <> "" Then
                                    Numer_tyg_w_dnia(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB) = New DynamicPDF.PageElements.Label(_dayNotes(CInt(ary_id_temp(0))).Replace("<br/>", ""), koloff_x(ImpositionHelper.PageIndexA) + ElementOffsetsX(14) * 2.8346456692913384, koloff_y(ImpositionHelper.PageIndexB) + ElementOffsetsY(14) * 2.8346456692913384, szerokosc_kolumny, wysokosc_kolumny, _fonts(14), FontSizes(14), kolor_iks_imieniny_etykiety_daty)
                                    Numer_tyg_w_dnia(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB).Angle = 0
                                    Numer_tyg_w_dnia(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB).Align = _horizontalAligns(14)
                                    Numer_tyg_w_dnia(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB).VAlign = _verticalAligns(14)
                                    miesiaczek.Elements.Add(Numer_tyg_w_dnia(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB))
                                End If
                                ' The second day repeats the colour choice from slot 11, so
                                ' nothing carries over from the first day's "SN" or "ŚWI" result.
                                kolor_iks_etykiety_daty = _fillColors(11)
                                If _dayTitles(CInt(ary_id_temp(1))) = "SN" Then
                                    kolor_iks_etykiety_daty = _fillColors(13)
                                End If
                                If _dayTitles(CInt(ary_id_temp(1))) = "ŚWI" Then
                                    kolor_iks_etykiety_daty = _fillColors(16)
                                End If
                                If sb_ImieninyKolorDnia.Value = True Then
                                    kolor_iks_imieniny_etykiety_daty = kolor_iks_etykiety_daty
                                Else
                                    kolor_iks_imieniny_etykiety_daty = _fillColors(15)
                                End If
                                ' The second day uses slots 9, 12 and 15 for date, name and note,
                                ' so its layout can be set apart from the first day.
                                Nagl_w_dnia_ary(1) = New DynamicPDF.PageElements.Label(_dayLabels(CInt(ary_id_temp(1))), koloff_x(ImpositionHelper.PageIndexA) + ElementOffsetsX(9) * 2.8346456692913384, koloff_y(ImpositionHelper.PageIndexB) + ElementOffsetsY(9) * 2.8346456692913384, szerokosc_kolumny, wysokosc_kolumny, _fonts(9), FontSizes(9), kolor_iks_etykiety_daty)
                                Nagl_w_dnia_ary(1).Angle = 0
                                Nagl_w_dnia_ary(1).Align = _horizontalAligns(9)
                                Nagl_w_dnia_ary(1).VAlign = _verticalAligns(9)
                                miesiaczek.Elements.Add(Nagl_w_dnia_ary(1))
                                If _dayNames(CInt(ary_id_temp(1))) <> "" Then
                                    Numer_tyg_w_dnia(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB) = New DynamicPDF.PageElements.Label(_dayNames(CInt(ary_id_temp(1))).Replace("<br/>", ""), koloff_x(ImpositionHelper.PageIndexA) + ElementOffsetsX(12) * 2.8346456692913384, koloff_y(ImpositionHelper.PageIndexB) + ElementOffsetsY(12) * 2.8346456692913384, szerokosc_kolumny, wysokosc_kolumny, _fonts(12), FontSizes(12), kolor_iks_imieniny_etykiety_daty)
                                    Numer_tyg_w_dnia(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB).Angle = 0
                                    Numer_tyg_w_dnia(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB).Align = _horizontalAligns(12)
                                    Numer_tyg_w_dnia(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB).VAlign = _verticalAligns(12)
                                    miesiaczek.Elements.Add(Numer_tyg_w_dnia(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB))
                                End If
                                If _dayNotes(CInt(ary_id_temp(1))) <> "" Then
                                    Numer_tyg_w_dnia(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB) = New DynamicPDF.PageElements.Label(_dayNotes(CInt(ary_id_temp(1))).Replace("<br/>", ""), koloff_x(ImpositionHelper.PageIndexA) + ElementOffsetsX(15) * 2.8346456692913384, koloff_y(ImpositionHelper.PageIndexB) + ElementOffsetsY(15) * 2.8346456692913384, szerokosc_kolumny, wysokosc_kolumny, _fonts(15), FontSizes(15), kolor_iks_imieniny_etykiety_daty)
                                    Numer_tyg_w_dnia(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB).Angle = 0
                                    Numer_tyg_w_dnia(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB).Align = _horizontalAligns(15)
                                    Numer_tyg_w_dnia(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB).VAlign = _verticalAligns(15)
                                    miesiaczek.Elements.Add(Numer_tyg_w_dnia(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB))
                                End If
                            End If
                        End If
                        If _isDrawingTables = True Then
                            ' The label shows the stored cell string as it is, so a shared cell
                            ' shows both ids with the dash. It uses fixed 24 pt text, slot 11,
                            ' right and bottom alignment, and no offsets.
                            Nagl_w_dnia(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB) = New DynamicPDF.PageElements.Label(_calendarCells(miesiac, ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB), CInt(koloff_x(ImpositionHelper.PageIndexA)), CInt(koloff_y(ImpositionHelper.PageIndexB)), szerokosc_kolumny, wysokosc_kolumny, _fonts(7), 24, _fillColors(11))
                            Nagl_w_dnia(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB).Angle = 0
                            Nagl_w_dnia(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB).Align = ceTe.DynamicPDF.TextAlign.Right
                            Nagl_w_dnia(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB).VAlign = ceTe.DynamicPDF.VAlign.Bottom
                            miesiaczek.Elements.Add(Nagl_w_dnia(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB))
                        End If
                    Next
                Next
                ' The week numbers go in the side column, one per row, with slot 6 for text layout
                ' and slot 9 for colour. The box is the side-column width by one row height.
                For ImpositionHelper.PageIndexB = 1 To 5
                    koloff_y(ImpositionHelper.PageIndexB) = start_kolumny_y + (wysokosc_kolumny * (ImpositionHelper.PageIndexB - 1))
                    Dim nr_tyg As Integer = 0
                    ' For _firstWeekday up to 4, the week number is the row's column 0 as stored.
                    ' Otherwise it is one less, except the first January row, which is set per
                    ' year: 53 for 2016, 2021 and 2027, and 52 for 2017, 2022, 2023 and 2028. In
                    ' any other year that row shows 0.
                    If _firstWeekday <= 4 Then
                        ' Column 0 of _calendarCells holds the row's week number as text,
                        ' converted here to Integer.
                        nr_tyg = _calendarCells(miesiac, 0, ImpositionHelper.PageIndexB)
                    ElseIf miesiac = 1 And ImpositionHelper.PageIndexB = 1 Then
                        If _selectedYear = 2016 Then nr_tyg = 53
                        If _selectedYear = 2017 Then nr_tyg = 52
                        If _selectedYear = 2021 Then nr_tyg = 53
                        If _selectedYear = 2022 Then nr_tyg = 52
                        If _selectedYear = 2023 Then nr_tyg = 52
                        If _selectedYear = 2027 Then nr_tyg = 53
                        If _selectedYear = 2028 Then nr_tyg = 52
                    Else
                        nr_tyg = _calendarCells(miesiac, 0, ImpositionHelper.PageIndexB) - 1
                    End If
                    ' nr_tyg is converted to text for the label, so a row with no matching year
                    ' case shows "0".
                    Nagl_tyg(ImpositionHelper.PageIndexB) = New DynamicPDF.PageElements.Label(nr_tyg, lewy + ElementOffsetsX(6) * 2.8346456692913384, koloff_y(ImpositionHelper.PageIndexB) + ElementOffsetsY(6) * 2.8346456692913384, (nud_Boczek.Value * 2.8346456692913384), wysokosc_kolumny, _fonts(6), FontSizes(6), _horizontalAligns(6), _fillColors(9))
                    Nagl_tyg(ImpositionHelper.PageIndexB).Angle = 0
                    Nagl_tyg(ImpositionHelper.PageIndexB).VAlign = _verticalAligns(6)
                    miesiaczek.Elements.Add(Nagl_tyg(ImpositionHelper.PageIndexB))
                Next
                ' The page holds every element by this point. Document metadata is set next.
                pdfFile.Pages.Add(miesiaczek)
                pdfFile.Producer = My.Settings.docProducer
                pdfFile.Creator = My.Settings.docCreator
                ' Author, title, subject and keywords each use the options form text when it is
                ' not empty. Otherwise they fall back to the temp-file base name,
                ' SettingsFileWriter.PendingText and string table entry 10686, in that order.
                If Form_Opcje.TextBoxX_Autor.Text <> "" Then
                    pdfFile.Author = Form_Opcje.TextBoxX_Autor.Text
                Else
                    pdfFile.Author = Path.GetFileNameWithoutExtension(ImpositionHelper.PLIK_DO_WCZYTANIA_TYMCZASOWEGO) + SettingsFileWriter.PendingText + Resources2.StringTable.LookupText(10686)
                End If
                If Form_Opcje.TextBoxX_Tytul.Text <> "" Then
                    pdfFile.Title = Form_Opcje.TextBoxX_Tytul.Text
                Else
                    pdfFile.Title = Path.GetFileNameWithoutExtension(ImpositionHelper.PLIK_DO_WCZYTANIA_TYMCZASOWEGO) + SettingsFileWriter.PendingText + Resources2.StringTable.LookupText(10686)
                End If
                If Form_Opcje.TextBoxX_Temat.Text <> "" Then
                    pdfFile.Subject = Form_Opcje.TextBoxX_Temat.Text
                Else
                    pdfFile.Subject = Path.GetFileNameWithoutExtension(ImpositionHelper.PLIK_DO_WCZYTANIA_TYMCZASOWEGO) + SettingsFileWriter.PendingText + Resources2.StringTable.LookupText(10686)
                End If
                If Form_Opcje.TextBoxX_Keywords.Text <> "" Then
                    pdfFile.Keywords = Form_Opcje.TextBoxX_Keywords.Text
                Else
                    pdfFile.Keywords = Path.GetFileNameWithoutExtension(ImpositionHelper.PLIK_DO_WCZYTANIA_TYMCZASOWEGO) + SettingsFileWriter.PendingText + Resources2.StringTable.LookupText(10686)
                End If
                ' Only final output gets page boxes. The trim box is inset by the bleed on each
                ' side: with 858.90 pt and 8.50 pt bleed, Left is 8.50 and Right is 8.50 + 858.90
                ' - 17.00 = 850.40.
                If tryb = True Then
                    Dim wymiary As PageDimensions = miesiaczek.Dimensions
                    Dim ExE_Pom_Zmie As New ExtendedPageDimensions(wymiary.Edge, wymiary.Body)
                    With ExE_Pom_Zmie
                        .TrimBox.Width = _sheetWidth
                        .TrimBox.Height = _sheetHeight
                        .TrimBox.Top = _bleed
                        .TrimBox.Bottom = .TrimBox.Top + _sheetHeight - _bleed - _bleed
                        .TrimBox.Left = _bleed
                        .TrimBox.Right = .TrimBox.Left + _sheetWidth - _bleed - _bleed
                        ' The bleed box is the media box grown by 1 pt on every side, so its width
                        ' and height each grow by 2.
                        .BleedBox.Width = .MediaBox.Width + (1 * 2)
                        .BleedBox.Height = .MediaBox.Height + (1 * 2)
                        .BleedBox.Left = .MediaBox.Left - 1
                        .BleedBox.Top = .MediaBox.Top - 1
                        .BleedBox.Right = .MediaBox.Right + 1
                        .BleedBox.Bottom = .MediaBox.Bottom + 1
                    End With
                    ' The new dimensions replace the page's own, so the boxes are written when the
                    ' document is drawn.
                    miesiaczek.Dimensions = ExE_Pom_Zmie
                End If
                ' Preview output always goes to the fixed temp file in
                ' SettingsFileWriter.BasePath, which is loaded into the viewer below.
                If tryb = False Then
                    pdfFile.Draw(SettingsFileWriter.BasePath + "Kalendarz_Pliki_TEMP.pdf")
                End If
                If tryb = True Then
                    ' Loops until the output path can be created or ImpositionHelper.FileLocked
                    ' turns true. A locked file reloads the preview and skips writing, leaving
                    ' _isDirty as it was.
                    While Not ImpositionHelper.CanCreateOutputFile(_outputBasePath)
                        If ImpositionHelper.FileLocked = True Then
                            Exit While
                        End If
                    End While
                    ' With the target locked, the viewer gets the existing temp preview back and
                    ' no output file is written.
                    If ImpositionHelper.FileLocked = True Then
                        PdfDocument1.Load(SettingsFileWriter.BasePath + "Kalendarz_Pliki_TEMP.pdf")
                    Else
                        ' The dirty flag is cleared only when the final file is drawn.
                        _isDirty = False
                        pdfFile.Draw(_outputBasePath)
                    End If
                End If
                ' The document object is released after drawing. The next call builds a new one
                ' from scratch.
                pdfFile = Nothing
                ' Preview mode reloads here. After a written output, the viewer is shown with the
                ' document that was closed at the start.
                If tryb = False Then
                    PdfDocument1.Load(SettingsFileWriter.BasePath + "Kalendarz_Pliki_TEMP.pdf")
                End If
                ' The zoom and scroll saved at the start are put back. Math.Abs makes the stored
                ' scroll values positive before they are applied.
                Viewer.Zoom = _pixelScale
                Viewer.ScrollPosition = New System.Drawing.Point(Math.Abs(_scrollX), Math.Abs(_scrollY))
                Viewer.Visible = True
                Me.Cursor = Cursors.Default
            End If
        End Sub
    End Class
End Namespace
