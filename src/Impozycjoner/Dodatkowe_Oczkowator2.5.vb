' Handlers for part of the eyelet form that keep the page size, margins and rotation state in step
' with the controls, redrawing the preview through Narysuj_podglad. Page dimensions reach this
' code through shared ImpositionHelper fields, which a ProcessInputFile or TryReadPageGeometry
' call must fill before they are read. _eyeWidth, _eyeHeight and _isCorrected are shared by the
' page-change and swap handlers. The settings writer stores control values and form fields as
' space-separated lines in a fixed order. PDFImage rebuilds a PDF as one raster image per page.
Imports System.Globalization
Imports System.IO
Imports ceTe.DynamicPDF
Imports O2S.Components.PDFRender4NET
Imports Imposition
Imports SettingsExport

Namespace Impozycjoner
Partial Public Class Dodatkowe_Oczkowator2
    Inherits DevComponents.DotNetBar.Office2007Form


    ''' <summary>
    ''' A blank path or an empty result from ProcessInputFile leaves the stored size and label
    ''' untouched.
    ''' </summary>
    Private Sub UpdatePageInfo(sender As Object, e As EventArgs) Handles nud_Filepage.ValueChanged
        If Not _currentFilePath = "" Then
            If ImpositionHelper.ProcessInputFile(_currentFilePath, CInt(nud_Filepage.Value), False) = "" Then Exit Sub
            ' Abs drops a negative sign before scaling, and the result is rounded to one decimal,
            ' so 595 * 0.35278 = 209.9041 becomes 209.9.
            _eyeWidth = CSng(Math.Round(Math.Abs(ImpositionHelper.ImageWidthMm) * 0.35278, 1))
            _eyeHeight = CSng(Math.Round(Math.Abs(ImpositionHelper.ImageHeightMm) * 0.35278, 1))
            ' The size was just re-read, so any earlier swap no longer applies and the label shows
            ' no rotated suffix.
            _isCorrected = False
            GP_PDF.Text = "Format: " & _eyeWidth & " x " & _eyeHeight & " mm."
            If _isAutoFit Then Narysuj_podglad(False)
        End If
    End Sub



    Private Sub SyncBottomToTop(sender As Object, e As EventArgs) Handles nud_Top.ValueChanged
        ' The flag is cleared while the bottom value is copied, so anything that reads it during
        ' the copy sees it off. It is then set back to True whatever it was before, so the redraw
        ' at the end always runs.
        _isAutoFit = False
        nud_Bottom.Value = nud_Top.Value
        _isAutoFit = True
        ' Red marks the case where the bottom control did not end up with the top value after the
        ' copy.
        If nud_Bottom.Value <> nud_Top.Value Then
            LabelX9.ForeColor = System.Drawing.Color.Red
        Else
            LabelX9.ForeColor = LabelX11.ForeColor
        End If
        If _isAutoFit Then Narysuj_podglad(False)
    End Sub


    Public Sub RysujZnacznikOczko(ByVal Yp As Single, ByVal Xp As Single)
    End Sub
    Public Sub Rysuj_Siatke_mm(ByVal MyPage As Page, ByVal H_strony As Single, ByVal V_strony As Single)

        ' A 30% black tint is used for every grid line.
        Dim kolor As CmykColor = New CmykColor(0, 0, 0, 0.3)

        ' The loop counter is the shared ImpositionHelper.PageIndexA, so the call leaves that
        ' field changed. Each axis is drawn in three passes of widths 0.1, 0.3 and 0.6, every 1, 5
        ' and 10 steps. Multiples of 5 and 10 are therefore drawn again on top with a heavier
        ' line. CInt rounds the extent, so 210.4 gives 211 thin, 43 medium and 22 thick vertical
        ' lines.
        For ImpositionHelper.PageIndexA = 0 To CInt(H_strony)
            MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(ImpositionHelper.PageIndexA * 2.8346456692913384, 0, ImpositionHelper.PageIndexA * 2.8346456692913384, V_strony * 2.8346456692913384, 0.1, kolor))
        Next
        For ImpositionHelper.PageIndexA = 0 To CInt(H_strony) Step 5
            MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(ImpositionHelper.PageIndexA * 2.8346456692913384, 0, ImpositionHelper.PageIndexA * 2.8346456692913384, V_strony * 2.8346456692913384, 0.3, kolor))
        Next
        For ImpositionHelper.PageIndexA = 0 To CInt(H_strony) Step 10
            MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(ImpositionHelper.PageIndexA * 2.8346456692913384, 0, ImpositionHelper.PageIndexA * 2.8346456692913384, V_strony * 2.8346456692913384, 0.6, kolor))
        Next

        For ImpositionHelper.PageIndexA = 0 To CInt(V_strony)
            MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, ImpositionHelper.PageIndexA * 2.8346456692913384, H_strony * 2.8346456692913384, ImpositionHelper.PageIndexA * 2.8346456692913384, 0.1, kolor))
        Next
        For ImpositionHelper.PageIndexA = 0 To CInt(V_strony) Step 5
            MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, ImpositionHelper.PageIndexA * 2.8346456692913384, H_strony * 2.8346456692913384, ImpositionHelper.PageIndexA * 2.8346456692913384, 0.3, kolor))
        Next
        For ImpositionHelper.PageIndexA = 0 To CInt(V_strony) Step 10
            MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, ImpositionHelper.PageIndexA * 2.8346456692913384, H_strony * 2.8346456692913384, ImpositionHelper.PageIndexA * 2.8346456692913384, 0.6, kolor))
        Next

    End Sub


    ''' <summary>
    ''' Two calls restore the original order, because the rotated flag is toggled rather than set.
    ''' </summary>
    Private Sub SwapWidthHeight(sender As Object, e As EventArgs)
        If _isFileLoaded = True Then
            Dim MyTambef As Single

            MyTambef = _eyeWidth
            _eyeWidth = _eyeHeight
            _eyeHeight = MyTambef

            _isCorrected = Not _isCorrected

            If _isCorrected = False Then GP_PDF.Text = "Format: " & _eyeWidth & " x " & _eyeHeight & " mm."
            If _isCorrected = True Then GP_PDF.Text = "Format: " & _eyeWidth & " x " & _eyeHeight & " mm. (Obrócony)"
            Narysuj_podglad(False)
        End If

    End Sub

    Private Sub SaveSettingsFile(ByVal sender As Object, e As EventArgs) Handles ButtonX_Zapisz.Click
        Try
            Cursor.Current = Cursors.WaitCursor
            ' Lines are written in a fixed order and field order, so any reader must consume them
            ' in that same order.
            Dim sfile As String = SettingsFileWriter.BasePath & FileUstawieniaOczkujacy
            Dim swr As StreamWriter = New StreamWriter(sfile)
            ' The header line holds a leading 9, the program name and major;minor version.
            swr.WriteLine("9 " & PROGRAM_NAME & " " & My.Application.Info.Version.Major & ";" & My.Application.Info.Version.Minor)
            swr.WriteLine(nud_SpadPlik.Value & " " & nud_SpadDodany.Value & " " & sb_WypelnienieWycinkiem.Value & " " & SwlNumeric.Value & " " & OwlNumeric.Value)
            swr.WriteLine(nud_Top.Value & " " & nud_Bottom.Value & " " & nud_Left.Value & " " & nud_Right.Value & " " & rb_OczkaNaRamceFront.Checked & " " & rb_OczkaNaRamceBack.Checked & " " & rb_OczkaUser.Checked & " " & nud_Odsuniecie.Value)
            ' Only the marker thickness is formatted with the invariant culture, so its decimal
            ' separator stays a dot. The other numbers follow the current culture.
            swr.WriteLine(nud_SrednicaMarkera.Value & " " & nud_GruboscMarkera.Value.ToString(CultureInfo.InvariantCulture) & " " & sb_SrodekOczka.Value & " " & sb_KolorOczka.Value & " " & sb_RamkaNetto.Value & " " & sb_RamkaBrutto.Value & " " & sb_Podwojne.Value & " " & nud_OdstepSrodkow.Value)
            swr.WriteLine(sb_OpisWlasny.Value & " " & nud_StopienPisma.Value & " " & sb_Bold.Value)
            ' The description takes a line of its own, so a line break inside it would shift every
            ' later line.
            swr.WriteLine(tb_Opis.Text)
            swr.WriteLine(sb_ZzPrawej.Value & " " & TabNumeric.Value & " " & sb_ZDolu.Value & " " & nud_ZakladkaGD.Value)

            ' Semicolons in colour names become tabs; a name holding a space or a tab splits
            ' into more fields when read.
            swr.WriteLine(_isFramed & " " & _currentPage & " " & _frameBlack & " " & _columnOffset & " " & _bottomMargin & " " & _frameColorName.Replace(";", vbTab) & " " & _frameShade)
            swr.WriteLine(_isDoubleEye & " " & _eyeletCyan & " " & _endPage & " " & _columnCount & " " & _eyeletYellow & " " & _eyeletColorName.Replace(";", vbTab) & " " & _cornerRadius)

            swr.WriteLine(_isBackOnly & " " & _backRows & " " & _backColumns & " " & _backOffsetX & " " & _backOffsetY & " " & _contourColorName.Replace(";", vbTab) & " " & _contourShade)

            swr.Close()
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            ' Any exception from opening or writing the file ends here with a message, and the
            ' remaining lines are not written.
            SettingsFileWriter.ShowMessageDialog(Messages.txtNie_mozna_zapisac_ustawien_do_pliku & " ", Messages.txtKomunikat, "", "", "", "!"c)

        End Try

    End Sub

    ''' <summary>
    ''' Returns the path of the new PDF written under the settings base path, using the source file
    ''' name with extPDF.
    ''' </summary>
    Public Shared Function PDFImage(ByVal args As String) As String
        Dim wynik As String = args
        Dim plikPdf As PDFFile = O2S.Components.PDFRender4NET.PDFFile.Open(args)
        plikPdf.SerialNumber = "YOUR-SERIAL-NUMBER"
        Dim dokument As Document = New Document()
        Dim obrocona As Boolean = False

        For nrStrony As Integer = 0 To plikPdf.PageCount - 1
            ' This fills ImpositionHelper.ImageWidthMm and ImageHeightMm for the page before they
            ' are compared below.
            SettingsFileWriter.TryReadPageGeometry(args, nrStrony + 1, False)
            Dim strona As Page = Nothing
            ' A portrait page becomes a landscape page with the sides swapped, and its bitmap is
            ' turned 90 degrees to match. Otherwise the sizes and image are used as they are.
            If ImpositionHelper.ImageWidthMm < ImpositionHelper.ImageHeightMm Then
                strona = New Page(ImpositionHelper.ImageHeightMm, ImpositionHelper.ImageWidthMm, 0)
                obrocona = True
            Else
                strona = New Page(ImpositionHelper.ImageWidthMm, ImpositionHelper.ImageHeightMm, 0)
                obrocona = False
            End If
            Try
                Dim obraz As Bitmap = plikPdf.GetPageImage(nrStrony, 10)
                If obrocona Then
                    obraz.RotateFlip(RotateFlipType.Rotate90FlipNone)
                Else
                    obraz.RotateFlip(RotateFlipType.RotateNoneFlipNone)
                End If
                strona.Elements.Add(New ceTe.DynamicPDF.PageElements.Image(obraz, 0, 0))
            Catch ex As Exception
                ' If rendering fails, a light grey rectangle fills the page, so the output keeps
                ' one page per source page.
                strona.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(0, 0, strona.Dimensions.Width, strona.Dimensions.Height, 0, RgbColor.LightGrey))
            End Try
            dokument.Pages.Add(strona)
        Next

        dokument.Draw(SettingsFileWriter.BasePath & BackSlash & Path.GetFileNameWithoutExtension(args) & extPDF)
        wynik = SettingsFileWriter.BasePath & BackSlash & Path.GetFileNameWithoutExtension(args) & extPDF
        dokument = Nothing
        plikPdf.Dispose()
        Return wynik
    End Function
End Class
End Namespace
