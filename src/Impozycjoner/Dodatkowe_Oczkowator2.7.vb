' A partial form class that keeps eyelet and cut options in sync with a preview, calls
' Narysuj_podglad(False) after most control changes, and loads saved settings from a text file.
' The two cut counts spread cut positions evenly across _pageWidth and _pageHeight, in points,
' into _eyeSizes and _eyeOffsets. The correction-number spinners pick one of those positions for
' the millimetre editors nud_KLewa and nud_KGora. Edits in those editors are converted back to
' points and written into the arrays. The count and correction handlers do nothing until
' _isFileLoaded is True.
Imports System.Globalization
Imports System.IO

Namespace Impozycjoner
Partial Public Class Dodatkowe_Oczkowator2
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Page height in points. OnPiCountChanged divides it into even gaps and multiplies it by the
    ''' point-to-millimetre factor 0.35278 to get nud_KGora's outer range.
    ''' </summary>
    Dim _pageHeight As Single

    ''' <summary>
    ''' The centre-spacing panel is enabled only while paired mode is on.
    ''' </summary>
    Private Sub OnPairedSpacingToggled(sender As Object, e As EventArgs) Handles sb_Podwojne.ValueChanged
        If sb_Podwojne.Value = True Then
            tlp_OdstepSrodkow.Enabled = True
        Else
            tlp_OdstepSrodkow.Enabled = False
        End If

        Narysuj_podglad(False)
    End Sub

    ''' <summary>
    ''' Cutout fill and the frame-colour button exclude each other: turning the switch on enables
    ''' the cutout panel and disables the button, and turning it off does the reverse.
    ''' </summary>
    Private Sub OnCutoutFillChanged(sender As Object, e As EventArgs) Handles sb_WypelnienieWycinkiem.ValueChanged
        If sb_WypelnienieWycinkiem.Value = True Then
            tlp_Wycinek.Enabled = True
            CType(btn_KolorRamki, Control).Enabled = False
        Else
            tlp_Wycinek.Enabled = False
            CType(btn_KolorRamki, Control).Enabled = True
        End If
        Narysuj_podglad(False)
    End Sub

    Private Sub OnLayoutOptionChanged(sender As Object, e As EventArgs) Handles SwlNumeric.ValueChanged
        Narysuj_podglad(False)
    End Sub

    Private Sub OnOwlValueChanged(sender As Object, e As EventArgs) Handles OwlNumeric.ValueChanged
        Narysuj_podglad(False)
    End Sub

    ''' <summary>
    ''' Rebuilds the horizontal cut positions whenever the count changes. _eyeSizes gets N+1 slots,
    ''' and index 0 is never filled. The selected correction number is capped at N, or at 1 when
    ''' there are no cuts.
    ''' </summary>
    Private Sub OnPzCountChanged(sender As Object, e As EventArgs) Handles nud_CiecPZ.ValueChanged
        If _isFileLoaded = True Then
            If nud_CiecPZ.Value > 0 Then
                tlp_KorektaPZ.Enabled = True
            Else
                tlp_KorektaPZ.Enabled = False
            End If

            If nud_CiecPZ.Value > 0 Then
                nud_NrKorektyPZ.Maximum = nud_CiecPZ.Value
            Else
                nud_NrKorektyPZ.Maximum = 1
            End If

            ReDim _eyeSizes(Convert.ToInt32(nud_CiecPZ.Value))
            ' Spaces the cuts evenly inside _pageWidth with N+1 gaps. For example, 600 / (3 +
            ' 1) = 150 gives cuts at 150, 300 and 450 points.
            _horizontalStep = CInt(_pageWidth / Convert.ToSingle(nud_CiecPZ.Value + 1))
            ' Overwrites each position with its evenly spaced default, so earlier manual
            ' corrections are lost.
            For _horizontalIndex = 1 To Convert.ToInt32(nud_CiecPZ.Value)
                _eyeSizes(_horizontalIndex) = _horizontalStep * _horizontalIndex
            Next

            ' ReDim without Preserve resizes the label grid to the new counts and clears its
            ' previous contents.
            ReDim _labelGrid(Convert.ToInt32(nud_CiecPZ.Value), Convert.ToInt32(nud_CiecPI.Value))

            ' The range is first widened to the whole page width in millimetres so that setting
            ' Value cannot fall outside it. It is then narrowed to ±100 mm around the cut. For
            ' example, 150 pt gives CInt(52.92) = 53 mm and a range of -47 to 153. Setting Value
            ' fires OnPzLeftEdited, which stores CInt(53 × 2.8346) = 150 pt back.
            If nud_CiecPZ.Value > 0 Then
                nud_KLewa.Minimum = 0
                nud_KLewa.Maximum = CInt(_pageWidth) * 0.35278
                nud_KLewa.Value = CInt(_eyeSizes(Convert.ToInt32(nud_NrKorektyPZ.Value)) * 0.35278)
                nud_KLewa.Minimum = CInt(_eyeSizes(Convert.ToInt32(nud_NrKorektyPZ.Value)) * 0.35278) - 100
                nud_KLewa.Maximum = CInt(_eyeSizes(Convert.ToInt32(nud_NrKorektyPZ.Value)) * 0.35278) + 100
            End If

            Narysuj_podglad(False)
        End If
    End Sub

    Private Sub OnPiCountChanged(sender As Object, e As EventArgs) Handles nud_CiecPI.ValueChanged
        If _isFileLoaded = True Then
            If nud_CiecPI.Value > 0 Then
                tlp_KorektaPI.Enabled = True
            Else
                tlp_KorektaPI.Enabled = False
            End If

            If nud_CiecPI.Value > 0 Then
                nud_NrKorektyPI.Maximum = nud_CiecPI.Value
            Else
                nud_NrKorektyPI.Maximum = 1
            End If

            ReDim _eyeOffsets(Convert.ToInt32(nud_CiecPI.Value))
            ' Same even spacing as the horizontal cuts, but the step is held in _correctionCount.
            ' For example, 800 pt and 3 cuts give 200, 400 and 600.
            _correctionCount = CInt(_pageHeight / Convert.ToSingle(nud_CiecPI.Value + 1))
            For _startIndex = 1 To Convert.ToInt32(nud_CiecPI.Value)
                _eyeOffsets(_startIndex) = _correctionCount * _startIndex
            Next

            ReDim _labelGrid(Convert.ToInt32(nud_CiecPZ.Value), Convert.ToInt32(nud_CiecPI.Value))

            ' Same widen, set, then narrow order as for nud_KLewa, so Value stays within Minimum
            ' and Maximum at every step.
            If nud_CiecPI.Value > 0 Then
                nud_KGora.Minimum = 0
                nud_KGora.Maximum = CInt(_pageHeight) * 0.35278
                nud_KGora.Value = CInt(_eyeOffsets(Convert.ToInt32(nud_NrKorektyPI.Value)) * 0.35278)
                nud_KGora.Minimum = CInt(_eyeOffsets(Convert.ToInt32(nud_NrKorektyPI.Value)) * 0.35278) - 100
                nud_KGora.Maximum = CInt(_eyeOffsets(Convert.ToInt32(nud_NrKorektyPI.Value)) * 0.35278) + 100
            End If
            Narysuj_podglad(False)
        End If
    End Sub

    Private Sub OnPositionChanged(sender As Object, e As EventArgs) Handles sb_ZzPrawej.ValueChanged
        Narysuj_podglad(False)
    End Sub

    Private Sub OnBottomSideChanged(sender As Object, e As EventArgs) Handles sb_ZDolu.ValueChanged
        Narysuj_podglad(False)
    End Sub

    Private Sub OnLeftRightTabChanged(sender As Object, e As EventArgs) Handles TabNumeric.ValueChanged
        Narysuj_podglad(False)
    End Sub

    Private Sub OnTopBottomTabChanged(sender As Object, e As EventArgs) Handles nud_ZakladkaGD.ValueChanged
        Narysuj_podglad(False)
    End Sub

    ''' <summary>
    ''' Loads the selected cut's position into nud_KLewa in millimetres. Any exception raised along
    ''' the way, such as an index past the end of _eyeSizes, is caught and ignored.
    ''' </summary>
    Private Sub OnPzCorrectionNumberChanged(sender As Object, e As EventArgs) Handles nud_NrKorektyPZ.ValueChanged
        If _isFileLoaded = True Then
            Try
                nud_KLewa.Minimum = 0
                nud_KLewa.Maximum = CInt(_pageWidth) * 0.35278
                nud_KLewa.Value = CInt(_eyeSizes(Convert.ToInt32(nud_NrKorektyPZ.Value)) * 0.35278)
                nud_KLewa.Minimum = CInt(_eyeSizes(Convert.ToInt32(nud_NrKorektyPZ.Value)) * 0.35278) - 100
                nud_KLewa.Maximum = CInt(_eyeSizes(Convert.ToInt32(nud_NrKorektyPZ.Value)) * 0.35278) + 100
            Catch ex As Exception

            End Try

        End If
    End Sub

    Private Sub OnPzLeftEdited(sender As Object, e As EventArgs) Handles nud_KLewa.ValueChanged
        If _isFileLoaded = True Then
            ' Converts millimetres back to points (72 / 25.4) and rounds with CInt, so a value
            ' that went points to millimetres and back can shift by a fraction of a millimetre.
            _eyeSizes(Convert.ToInt32(nud_NrKorektyPZ.Value)) = CInt(Convert.ToDouble(nud_KLewa.Value) * 2.8346456692913384)
            Narysuj_podglad(False)
        End If
    End Sub

    ''' <summary>
    ''' Vertical counterpart of OnPzCorrectionNumberChanged: it fills nud_KGora from _eyeOffsets and
    ''' ignores any exception.
    ''' </summary>
    Private Sub OnPiCorrectionNumberChanged(sender As Object, e As EventArgs) Handles nud_NrKorektyPI.ValueChanged
        If _isFileLoaded = True Then
            Try
                nud_KGora.Minimum = 0
                nud_KGora.Maximum = CInt(_pageHeight) * 0.35278
                nud_KGora.Value = CInt(_eyeOffsets(Convert.ToInt32(nud_NrKorektyPI.Value)) * 0.35278)
                nud_KGora.Minimum = CInt(_eyeOffsets(Convert.ToInt32(nud_NrKorektyPI.Value)) * 0.35278) - 100
                nud_KGora.Maximum = CInt(_eyeOffsets(Convert.ToInt32(nud_NrKorektyPI.Value)) * 0.35278) + 100
            Catch ex As Exception

            End Try

        End If
    End Sub

    Private Sub OnPiTopEdited(sender As Object, e As EventArgs) Handles nud_KGora.ValueChanged
        If _isFileLoaded = True Then
            ' Stores the vertical correction in points, using the same millimetre-to-point
            ' conversion and rounding as the horizontal one.
            _eyeOffsets(Convert.ToInt32(nud_NrKorektyPI.Value)) = CInt(Convert.ToDouble(nud_KGora.Value) * 2.8346456692913384)
            Narysuj_podglad(False)
        End If
    End Sub

    ''' <summary>
    ''' The first line's first token is a row count N, and the next N lines are read into
    ''' Tablica(1..N), with index 0 unused. Rows 1 to 9 are then parsed by position, so a file with
    ''' fewer than nine rows or shorter rows throws. Assigning control values fires their
    ''' ValueChanged handlers, so the preview can redraw while loading is still under way.
    ''' </summary>
    Public Sub OdczytajBiezaceUstawienia_Oczkowator(plik As String)
        Using Sr As New StreamReader(plik)
        Dim i As Integer = 1
        ' Split() with no arguments splits on whitespace, so tokens are separated by spaces or
        ' tabs.
        Dim liczba_wierszy As Integer = CInt(Sr.ReadLine().Split()(0))
        Dim Tablica(liczba_wierszy) As String
        For i = 1 To liczba_wierszy
            Tablica(i) = Sr.ReadLine()
        Next

        Dim wiersz1() As String = Tablica(1).Split()
        nud_SpadPlik.Value = CDec(wiersz1(0))
        nud_SpadDodany.Value = CDec(wiersz1(1))
        sb_WypelnienieWycinkiem.Value = CBool(wiersz1(2))
        SwlNumeric.Value = CDec(wiersz1(3))
        OwlNumeric.Value = CDec(wiersz1(4))

        Dim wiersz2() As String = Tablica(2).Split()
        nud_Top.Value = CDec(wiersz2(0))
        nud_Bottom.Value = CDec(wiersz2(1))
        nud_Left.Value = CDec(wiersz2(2))
        nud_Right.Value = CDec(wiersz2(3))
        rb_OczkaNaRamceFront.Checked = CBool(wiersz2(4))
        rb_OczkaNaRamceBack.Checked = CBool(wiersz2(5))
        rb_OczkaUser.Checked = CBool(wiersz2(6))
        nud_Odsuniecie.Value = CDec(wiersz2(7))

        Dim wiersz3() As String = Tablica(3).Split()
        nud_SrednicaMarkera.Value = CDec(wiersz3(0))
        ' Commas are replaced with dots and parsed with the invariant culture, so either decimal
        ' separator works here. The other CDec calls follow the current culture.
        nud_GruboscMarkera.Value = Decimal.Parse(wiersz3(1).Replace(",", "."), CultureInfo.InvariantCulture)
        ' Token 2 of row 3 is skipped, and reading continues at token 3.
        sb_KolorOczka.Value = CBool(wiersz3(3))
        sb_RamkaNetto.Value = CBool(wiersz3(4))
        sb_RamkaBrutto.Value = CBool(wiersz3(5))
        sb_Podwojne.Value = CBool(wiersz3(6))
        nud_OdstepSrodkow.Value = CDec(wiersz3(7))

        Dim wiersz4() As String = Tablica(4).Split()
        sb_OpisWlasny.Value = CBool(wiersz4(0))
        nud_StopienPisma.Value = CDec(wiersz4(1))
        sb_Bold.Value = CBool(wiersz4(2))

        Dim wiersz5 As String
        ' Row 5 is used whole and not split, so the description text may contain spaces.
        wiersz5 = Tablica(5)
        tb_Opis.Text = wiersz5

        Dim wiersz6() As String = Tablica(6).Split()
        sb_ZzPrawej.Value = CBool(wiersz6(0))
        TabNumeric.Value = CDec(wiersz6(1))
        sb_ZDolu.Value = CBool(wiersz6(2))
        nud_ZakladkaGD.Value = CDec(wiersz6(3))

        Dim wiersz7() As String = Tablica(7).Split()
        _isFramed = CBool(wiersz7(0))
        _currentPage = CInt(wiersz7(1))
        _frameBlack = CInt(wiersz7(2))
        _columnOffset = CInt(wiersz7(3))
        _bottomMargin = CInt(wiersz7(4))
        ' Commas in the stored colour name become dots, and the exact value "A_" is mapped to
        ' "A4". The same mapping is applied to the eyelet and contour colour names below.
        _frameColorName = wiersz7(5).Replace(",", ".")
        If _frameColorName = "A_" Then
            _frameColorName = "A4"
        End If
        ' CByte accepts only 0 to 255; any other value throws OverflowException.
        _frameShade = CByte(wiersz7(6))

        Dim wiersz8() As String = Tablica(8).Split()
        _isDoubleEye = CBool(wiersz8(0))
        _eyeletCyan = CInt(wiersz8(1))
        _endPage = CInt(wiersz8(2))
        _columnCount = CInt(wiersz8(3))
        _eyeletYellow = CInt(wiersz8(4))
        _eyeletColorName = wiersz8(5).Replace(",", ".")
        If _eyeletColorName = "A_" Then
            _eyeletColorName = "A4"
        End If
        _cornerRadius = CByte(wiersz8(6))

        Dim wiersz9() As String = Tablica(9).Split()
        _isBackOnly = CBool(wiersz9(0))
        _backRows = CInt(wiersz9(1))
        _backColumns = CInt(wiersz9(2))
        _backOffsetX = CInt(wiersz9(3))
        _backOffsetY = CInt(wiersz9(4))
        _contourColorName = wiersz9(5).Replace(",", ".")
        If _contourColorName = "A_" Then
            _contourColorName = "A4"
        End If
        _contourShade = CByte(wiersz9(6))

        Sr.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Mirrors the panel's enabled state onto its companion panel, so enabling or disabling it in
    ''' OnPiCountChanged carries over to both.
    ''' </summary>
    Private Sub OnPiSecondaryToggled(sender As Object, e As EventArgs) Handles tlp_KorektaPI.EnabledChanged
        tlp_KorektaPI2.Enabled = tlp_KorektaPI.Enabled
    End Sub

    Private Sub OnPzSecondaryToggled(sender As Object, e As EventArgs) Handles tlp_KorektaPZ.EnabledChanged
        ' Same mirroring for the horizontal correction panels, driven by OnPzCountChanged.
        tlp_KorektaPZ2.Enabled = tlp_KorektaPZ.Enabled

    End Sub

End Class
End Namespace
