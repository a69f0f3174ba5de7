' Turns a text file into a PDF of QR codes, one code per non-empty line, after a live preview of
' the first line's code. Button_Otworz1_Click counts the lines, loads the first payload into the
' shared BC_QR barcode and calls Rysuj_kod. Rysuj_kod draws a blank page sized to that barcode,
' lays the barcode on it as an annotation and shows it in Viewer. ButtonX_Wykonaj_Click reads the
' file twice: first to build blank pages sized per code, then to annotate each page with its code.
' Every file read shares file number 1, so each FileOpen must be matched by FileClose before the
' next one.
Imports System.IO
Imports SettingsExport
Imports Imposition

Namespace Impozycjoner
Public Class Dodatkowe_QR

    ''' <summary>
    ''' Gates Rysuj_kod: until a file with at least one usable line has been loaded, redraw requests
    ''' (including those fired while the form initialises) do nothing.
    ''' </summary>
    Dim JestKod As Boolean = False
    ''' <summary>
    ''' Number of non-empty lines in the loaded file; it later becomes the progress bar maximum, so
    ''' it must be counted with the same line test as the batch loops.
    ''' </summary>
    Dim LICZBA_STRON As Integer = 0

    ''' <summary>
    ''' Code colour as CMYK percentages 0 to 100; they are divided by 100 when given to the barcode.
    ''' The default 0, 0, 0, 100 is pure black.
    ''' </summary>
    Dim C As Single = 0
    Dim M As Single = 0
    Dim Y As Single = 0
    Dim K As Single = 100

    ''' <summary>
    ''' Background colour in the same 0 to 100 CMYK form; all zeros means no ink.
    ''' </summary>
    Dim PC As Single = 0
    Dim PM As Single = 0
    Dim PY As Single = 0
    Dim PK As Single = 0

    ''' <summary>
    ''' Preview annotation and barcode, reused on every redraw; BC_QR's colours are also copied into
    ''' every code of the batch output.
    ''' </summary>
    Dim QR_Annotacja As New O2S.Components.PDFView4NET.Annotations.PDFBarcodeAnnotation
    Dim BC_QR As New O2S.Components.PDFView4NET.Graphics.Barcodes.PDFQRBarcode
    ''' <summary>
    ''' Not an EAN value: after a batch run it holds the path of the saved result PDF.
    ''' </summary>
    Dim Ean As String
    Dim DOCx As ceTe.DynamicPDF.Document
    Dim QR_plik As String

    Private Sub Form_Load(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Cleared before the combo boxes are set below, because setting SelectedIndex fires their
        ' change handlers, which call Rysuj_kod.
        JestKod = False

        SettingsFileWriter.ApplyTheme(Me)

        ButtonX_Wykonaj.Enabled = False
        GP_RozmiarNettoStrony.Enabled = True
        Viewer.Visible = False

        btn_KolorKodu.Text = Messages.txtKolor_kodu & " " & C & ", " & M & ", " & Y & ", " & K
        btn_KolorTla.Text = Messages.txtKolor_tla & " " & PC & ", " & PM & ", " & PY & ", " & PK

        Ean = ""

        GP_RozmiarNettoStrony.Text = Messages.txtDane_w_pliku_tekstowym & " :"
        ButtonX_Wykonaj.Enabled = False

        Button_Otworz1.Text = Messages.txtOtworz

        ProgressBar_Postep.Visible = False

        ' Index 1 selects ISO 8859-2 in Rysuj_kod, and index 0 of the correction box selects level
        ' L.
        CBox_Kodowanie.SelectedIndex = 1

        CBox_Korekcja.SelectedIndex = 0

        JestKod = False

        Refresh()

    End Sub


    Private Sub Button_Powieksz1_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs)


        ' The numeric enum values are cast directly; the enum members they map to are not named
        ' here.
        Viewer.ZoomMode = CType(1, O2S.Components.PDFView4NET.PDFZoomMode)
        Viewer.WorkMode = CType(3, O2S.Components.PDFView4NET.UserInteractiveWorkMode)
    End Sub

    Private Sub Button_Dopasuj_do_okna1_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs)

        Viewer.HorizontalScroll.Visible = False
        Viewer.VerticalScroll.Visible = False
        Viewer.ZoomMode = CType(3, O2S.Components.PDFView4NET.PDFZoomMode) ' Dopasowanie do rozmiaru oprawionego
        Viewer.HorizontalScroll.Visible = False
        Viewer.VerticalScroll.Visible = False


    End Sub

    Private Sub Button_Otworz1_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Button_Otworz1.Click

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Windows.Forms.Cursor.Current = Cursors.WaitCursor

            QR_plik = OpenFileDialog1.FileName

            ' First pass only counts lines; the line test matches the one used in
            ' ButtonX_Wykonaj_Click, so the count equals the number of generated pages.
            If Not QR_plik = "" Then

                ' Ilosc kodow w pliku tekstowym
                FileOpen(1, QR_plik, OpenMode.Input)
                Dim data As String = ""

                Dim licznik As Integer = 0
                While Not EOF(1)
                    data = LineInput(1)

                    ' Because VB compares a String with Nothing as an empty string, this is true
                    ' for any line holding at least one character, including whitespace-only
                    ' lines.
                    If data <> "" Or data <> Nothing Then
                        licznik = licznik + 1
                    End If

                End While

                LICZBA_STRON = licznik

                ' File number 1 must be closed here, since Odczytaj_pierwszy_kod opens the same
                ' number again.
                FileClose(1)

                ' Odczytaj_pierwszy_kod also stores the found line in BC_QR.Data, which Rysuj_kod
                ' needs; the order of these calls therefore matters.
                If Odczytaj_pierwszy_kod(QR_plik) <> "" Then

                    JestKod = True

                    Rysuj_kod()

                    ButtonX_Wykonaj.Enabled = True
                    GP_RozmiarNettoStrony.Text = Messages.txtDane_w_pliku_tekstowym & " " & System.IO.Path.GetFileName(QR_plik) & " - " & LICZBA_STRON & " " & Messages.txtIlosc_wierszy
                    ' Shows the path shortened in the middle to 45 characters so it fits the
                    ' button.
                    Button_Otworz1.Text = SettingsFileWriter.ShortenMiddle(QR_plik, 45)
                Else
                    JestKod = False
                    SettingsFileWriter.ShowMessageDialog(Messages.txtQR_1, Messages.txtOstrzezenie, "OK", "", "", "i"c)
                    ButtonX_Wykonaj.Enabled = False
                End If
            End If

            Windows.Forms.Cursor.Current = Cursors.Default

        End If

    End Sub

    ''' <summary>
    ''' Returns the given line unchanged.
    ''' </summary>
    Public Function Odczytaj_kod(ByVal read_wiersz As String) As String

        Dim Temp As String = ""
        Temp = read_wiersz
        Return Temp

    End Function

    ''' <summary>
    ''' Returns the first non-empty line of plik and, as a side effect, makes it the preview
    ''' barcode's data. If every line is empty it returns "" and leaves BC_QR.Data unchanged.
    ''' </summary>
    Public Function Odczytaj_pierwszy_kod(ByVal plik As String) As String

        Dim Temp As String = ""

        FileOpen(1, plik, OpenMode.Input)

        ' Czy jest zawartosc kodu
        While Not EOF(1)

            Temp = LineInput(1)
            If Temp <> "" And Temp <> Nothing Then
                BC_QR.Data = Temp
                ' The early return needs its own FileClose, or file number 1 would stay open and
                ' the next FileOpen(1) would fail.
                FileClose(1)
                Return Temp
            End If
        End While
        FileClose(1)


        Return Temp

    End Function

    ''' <summary>
    ''' Rebuilds the preview from BC_QR's current data and the form's settings. The page size is
    ''' read from the barcode only after module size, character set and correction level are set,
    ''' because those decide the barcode's width and height.
    ''' </summary>
    Public Sub Rysuj_kod()


        If JestKod = True Then

            Windows.Forms.Cursor.Current = Cursors.WaitCursor

            Viewer.Visible = False

            ' Releases the previously previewed PDF before the temporary file is written again.
            PdfDocument.Close()

            DOCx = Nothing

            DOCx = New ceTe.DynamicPDF.Document

            ' The control value is in millimetres; multiplying by 72/25.4 gives PDF points, e.g.
            ' 0.5 mm becomes about 1.417 pt per module.
            BC_QR.XDimension = Convert.ToDouble(nud_SzerokoscKodu.Value) * 2.8346456692913384

            ' Combo index 0 to 8 maps to ISO 8859-1 to 8859-9; any other index leaves the
            ' barcode's previous character set.
            If CBox_Kodowanie.SelectedIndex = 0 Then : BC_QR.CharacterSet = O2S.Components.PDFView4NET.Graphics.Barcodes.QRCharacterSet.ISO8859_1 : End If
            If CBox_Kodowanie.SelectedIndex = 1 Then : BC_QR.CharacterSet = O2S.Components.PDFView4NET.Graphics.Barcodes.QRCharacterSet.ISO8859_2 : End If
            If CBox_Kodowanie.SelectedIndex = 2 Then : BC_QR.CharacterSet = O2S.Components.PDFView4NET.Graphics.Barcodes.QRCharacterSet.ISO8859_3 : End If
            If CBox_Kodowanie.SelectedIndex = 3 Then : BC_QR.CharacterSet = O2S.Components.PDFView4NET.Graphics.Barcodes.QRCharacterSet.ISO8859_4 : End If
            If CBox_Kodowanie.SelectedIndex = 4 Then : BC_QR.CharacterSet = O2S.Components.PDFView4NET.Graphics.Barcodes.QRCharacterSet.ISO8859_5 : End If
            If CBox_Kodowanie.SelectedIndex = 5 Then : BC_QR.CharacterSet = O2S.Components.PDFView4NET.Graphics.Barcodes.QRCharacterSet.ISO8859_6 : End If
            If CBox_Kodowanie.SelectedIndex = 6 Then : BC_QR.CharacterSet = O2S.Components.PDFView4NET.Graphics.Barcodes.QRCharacterSet.ISO8859_7 : End If
            If CBox_Kodowanie.SelectedIndex = 7 Then : BC_QR.CharacterSet = O2S.Components.PDFView4NET.Graphics.Barcodes.QRCharacterSet.ISO8859_8 : End If
            If CBox_Kodowanie.SelectedIndex = 8 Then : BC_QR.CharacterSet = O2S.Components.PDFView4NET.Graphics.Barcodes.QRCharacterSet.ISO8859_9 : End If

            ' Indexes 0 to 3 select levels L, M, Q and H; higher levels add redundancy and so
            ' enlarge the code.
            If CBox_Korekcja.SelectedIndex = 0 Then : BC_QR.ErrorCorrectionLevel = O2S.Components.PDFView4NET.Graphics.Barcodes.QRErrorCorrectionLevel.L : End If
            If CBox_Korekcja.SelectedIndex = 1 Then : BC_QR.ErrorCorrectionLevel = O2S.Components.PDFView4NET.Graphics.Barcodes.QRErrorCorrectionLevel.M : End If
            If CBox_Korekcja.SelectedIndex = 2 Then : BC_QR.ErrorCorrectionLevel = O2S.Components.PDFView4NET.Graphics.Barcodes.QRErrorCorrectionLevel.Q : End If
            If CBox_Korekcja.SelectedIndex = 3 Then : BC_QR.ErrorCorrectionLevel = O2S.Components.PDFView4NET.Graphics.Barcodes.QRErrorCorrectionLevel.H : End If

            QR_Annotacja.PDFRectangle = New O2S.Components.PDFView4NET.PDFRectangle(0, 0, BC_QR.Width, BC_QR.Height)
            ' Colours are set after the rectangle because they do not change the barcode's size.
            BC_QR.BarColor = New O2S.Components.PDFView4NET.Graphics.PDFCmykColor(CDbl(C / 100), CDbl(M / 100), CDbl(Y / 100), CDbl(K / 100))
            ' Tło
            BC_QR.BackColor = New O2S.Components.PDFView4NET.Graphics.PDFCmykColor(CDbl(PC / 100), CDbl(PM / 100), CDbl(PY / 100), CDbl(PK / 100))


            ' Converts points back to millimetres (25.4/72 ≈ 0.35278); a 100 pt wide code shows as
            ' 35.3 mm.
            GP_Viewer.Text = Messages.txtRozmiary_strony & " " & Math.Round(Math.Abs(BC_QR.Width) * 0.35278, 1) & " x " & Math.Round(Math.Abs(BC_QR.Height) * 0.35278, 1) & " mm"


            ' Tworzenie nowego dokumentu PDF
            Dim PDFPage As New ceTe.DynamicPDF.Page(BC_QR.Width, BC_QR.Height, 0)
            DOCx.Pages.Add(PDFPage)

            DOCx.Draw(SettingsFileWriter.BasePath & "000.pdf")

            ' Otwierranie plik PDF
            PdfDocument.Load(SettingsFileWriter.BasePath & "000.pdf")

            ' The preview document has exactly one page, so page index 0 is where the annotation
            ' goes.
            Viewer.PageNumber = 0

            QR_Annotacja.Barcode = BC_QR
            PdfDocument.Pages(Viewer.PageNumber).Annotations.Add(QR_Annotacja)

            Viewer.ShowAnnotations = True
            Viewer.Visible = True


            Viewer.ZoomMode = CType(3, O2S.Components.PDFView4NET.PDFZoomMode) ' Dopasowanie do rozmiaru oprawionego

            Viewer.HorizontalScroll.Visible = False
            Viewer.VerticalScroll.Visible = False

            ' Jezeli wczytanie nie powiodlo sie - prawdopodobnie komunikat z formatem kodu
            Try
                ' Saving is where the annotation's barcode gets rendered, so data that cannot be
                ' encoded with the chosen settings shows up as an exception here. On success 0.pdf
                ' becomes the preview, and ButtonX_Wykonaj_Click reloads it after a batch run.
                PdfDocument.Save(SettingsFileWriter.BasePath & "0.pdf") : PdfDocument.Load(SettingsFileWriter.BasePath & "0.pdf")
                Viewer.ZoomMode = CType(3, O2S.Components.PDFView4NET.PDFZoomMode) ' Dopasowanie do rozmiaru oprawionego
            Catch ex As Exception

                Viewer.Visible = False
                PdfDocument.Close()
                SettingsFileWriter.ShowMessageDialog(Messages.txtQR_2, Messages.txtOstrzezenie, "OK", "", "", "i"c)

            End Try

        End If
        Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    Private Sub btn_ColorKodu_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles btn_KolorKodu.Click
        ' The colour dialog exchanges values through these shared ImpositionHelper fields:
        ' ScanCountA carries cyan, C magenta, D yellow and B black.
        ImpositionHelper.ScanCountA = CInt(C)
        ImpositionHelper.ScanCountC = CInt(M)
        ImpositionHelper.ScanCountD = CInt(Y)
        ImpositionHelper.ScanCountB = CInt(K)
        ImpositionHelper.ScanEnabled = False
        ImpositionHelper.ScanLabel = ""
        ImpositionHelper.ScanByteCode = 100

        ' Spot colours are disabled so the dialog can only return CMYK; the button is re-enabled
        ' afterwards whatever the result, because Form_Kolor is a shared form instance.
        Form_Kolor.ButtonX_ColorSpot.Enabled = False
        Form_Kolor.ButtonX_ColorCMYK.Checked = True
        Form_Kolor.ShowDialog()

        ' Only an OK result copies the values back and redraws; a cancel keeps the previous
        ' colour.
        If Form_Kolor.DialogResult = Windows.Forms.DialogResult.OK Then
            C = ImpositionHelper.ScanCountA
            M = ImpositionHelper.ScanCountC
            Y = ImpositionHelper.ScanCountD
            K = ImpositionHelper.ScanCountB

            btn_KolorKodu.Text = Messages.txtKolor_kodu & " " & C & ", " & M & ", " & Y & ", " & K

            Rysuj_kod()
        End If
        Form_Kolor.ButtonX_ColorSpot.Enabled = True

    End Sub

    Private Sub ButtonX_Anuluj_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX_Anuluj.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Same exchange as btn_ColorKodu_Click, but for the background colour fields PC to PK.
    ''' </summary>
    Private Sub btn_colorArkusza_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles btn_KolorTla.Click
        ImpositionHelper.ScanCountA = CInt(PC)
        ImpositionHelper.ScanCountC = CInt(PM)
        ImpositionHelper.ScanCountD = CInt(PY)
        ImpositionHelper.ScanCountB = CInt(PK)
        ImpositionHelper.ScanEnabled = False
        ImpositionHelper.ScanLabel = ""
        ImpositionHelper.ScanByteCode = 100

        Form_Kolor.ButtonX_ColorSpot.Enabled = False
        Form_Kolor.ButtonX_ColorCMYK.Checked = True
        Form_Kolor.ShowDialog()

        If Form_Kolor.DialogResult = Windows.Forms.DialogResult.OK Then
            PC = ImpositionHelper.ScanCountA
            PM = ImpositionHelper.ScanCountC
            PY = ImpositionHelper.ScanCountD
            PK = ImpositionHelper.ScanCountB

            btn_KolorTla.Text = Messages.txtKolor_tla & " " & PC & ", " & PM & ", " & PY & ", " & PK

            Rysuj_kod()
        End If
        Form_Kolor.ButtonX_ColorSpot.Enabled = True

    End Sub


    ''' <summary>
    ''' Each of these selection handlers only redraws; Rysuj_kod ignores the call until a file has
    ''' been loaded.
    ''' </summary>
    Private Sub cb_Mnoznik_SelectedIndexChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs)
        Rysuj_kod()
    End Sub

    Private Sub CB_RozmiaryKodow_SelectedIndexChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs)
        Rysuj_kod()
    End Sub

    Private Sub cb_Szerokosc_Znaku_SelectedIndexChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs)

        Rysuj_kod()

    End Sub

    Private Sub nud_SzerokoscKodu_ValueChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles nud_SzerokoscKodu.ValueChanged
        ' Disabling the control while Rysuj_kod runs stops further value changes from starting
        ' another redraw before this one ends.
        nud_SzerokoscKodu.Enabled = False
        Rysuj_kod()
        nud_SzerokoscKodu.Enabled = True
    End Sub

    Private Sub cb_WysokoscKodu_SelectedIndexChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs)
        Rysuj_kod()
    End Sub

    Private Sub CB_SzerokoscLinii_SelectedIndexChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs)
        Rysuj_kod()
    End Sub


    ''' <summary>
    ''' Builds the result in two passes over the file: first blank pages sized to each line's code,
    ''' then a barcode annotation for each page. The page index comes from counting accepted lines,
    ''' so both passes must accept the same lines in the same order. For an input like lista.txt the
    ''' temporary file is lista_kody.pdf and the result is lista-wynik.pdf in the same folder.
    ''' </summary>
    Private Sub ButtonX_Wykonaj_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX_Wykonaj.Click

        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Viewer.Visible = False

        ProgressBar_Postep.Visible = True
        ProgressBar_Postep.Value = 0
        ProgressBar_Postep.Maximum = LICZBA_STRON

        Dim Pomocnicza = Path.GetDirectoryName(QR_plik) & "\" & Path.GetFileNameWithoutExtension(QR_plik) & "_kody.pdf"

        Try
        FileOpen(1, QR_plik, OpenMode.Input)
        Dim DOC As New ceTe.DynamicPDF.Document
        Dim wiersz_QR As String = ""

        Dim i As Integer = 0

        ' POBRANIE KODOW
        i = 0
        While Not EOF(1)

            wiersz_QR = LineInput(1)

            If wiersz_QR <> "" Or wiersz_QR <> Nothing Then

                Dim tAnnotRect As New O2S.Components.PDFView4NET.Annotations.PDFBarcodeAnnotation
                ' This local BC_QR hides the form's field inside the loop; Me.BC_QR is used where
                ' the preview barcode is meant.
                Dim BC_QR As New O2S.Components.PDFView4NET.Graphics.Barcodes.PDFQRBarcode

                ' Colours are not set in this pass because only the size is needed, and size
                ' depends on data, module size, character set and correction level.
                BC_QR.Data = wiersz_QR

                BC_QR.XDimension = Convert.ToDouble(nud_SzerokoscKodu.Value) * 2.8346456692913384

                If CBox_Kodowanie.SelectedIndex = 0 Then : BC_QR.CharacterSet = O2S.Components.PDFView4NET.Graphics.Barcodes.QRCharacterSet.ISO8859_1 : End If
                If CBox_Kodowanie.SelectedIndex = 1 Then : BC_QR.CharacterSet = O2S.Components.PDFView4NET.Graphics.Barcodes.QRCharacterSet.ISO8859_2 : End If
                If CBox_Kodowanie.SelectedIndex = 2 Then : BC_QR.CharacterSet = O2S.Components.PDFView4NET.Graphics.Barcodes.QRCharacterSet.ISO8859_3 : End If
                If CBox_Kodowanie.SelectedIndex = 3 Then : BC_QR.CharacterSet = O2S.Components.PDFView4NET.Graphics.Barcodes.QRCharacterSet.ISO8859_4 : End If
                If CBox_Kodowanie.SelectedIndex = 4 Then : BC_QR.CharacterSet = O2S.Components.PDFView4NET.Graphics.Barcodes.QRCharacterSet.ISO8859_5 : End If
                If CBox_Kodowanie.SelectedIndex = 5 Then : BC_QR.CharacterSet = O2S.Components.PDFView4NET.Graphics.Barcodes.QRCharacterSet.ISO8859_6 : End If
                If CBox_Kodowanie.SelectedIndex = 6 Then : BC_QR.CharacterSet = O2S.Components.PDFView4NET.Graphics.Barcodes.QRCharacterSet.ISO8859_7 : End If
                If CBox_Kodowanie.SelectedIndex = 7 Then : BC_QR.CharacterSet = O2S.Components.PDFView4NET.Graphics.Barcodes.QRCharacterSet.ISO8859_8 : End If
                If CBox_Kodowanie.SelectedIndex = 8 Then : BC_QR.CharacterSet = O2S.Components.PDFView4NET.Graphics.Barcodes.QRCharacterSet.ISO8859_9 : End If

                If CBox_Korekcja.SelectedIndex = 0 Then : BC_QR.ErrorCorrectionLevel = O2S.Components.PDFView4NET.Graphics.Barcodes.QRErrorCorrectionLevel.L : End If
                If CBox_Korekcja.SelectedIndex = 1 Then : BC_QR.ErrorCorrectionLevel = O2S.Components.PDFView4NET.Graphics.Barcodes.QRErrorCorrectionLevel.M : End If
                If CBox_Korekcja.SelectedIndex = 2 Then : BC_QR.ErrorCorrectionLevel = O2S.Components.PDFView4NET.Graphics.Barcodes.QRErrorCorrectionLevel.Q : End If
                If CBox_Korekcja.SelectedIndex = 3 Then : BC_QR.ErrorCorrectionLevel = O2S.Components.PDFView4NET.Graphics.Barcodes.QRErrorCorrectionLevel.H : End If

                tAnnotRect.PDFRectangle = New O2S.Components.PDFView4NET.PDFRectangle(0, 0, BC_QR.Width, BC_QR.Height)
                tAnnotRect.Barcode = BC_QR

                ' Each page is exactly one code's size, so codes with longer data get larger
                ' pages.
                Dim PDFPage As New ceTe.DynamicPDF.Page(BC_QR.Width, BC_QR.Height, 0)
                DOC.Pages.Add(PDFPage)

            End If

        End While

        DOC.Draw(Pomocnicza)
        DOC = New ceTe.DynamicPDF.Document

        ' Closed before the second pass reopens file number 1 from the start.
        FileClose(1)


        ' Otwierranie plik PDF
        FileOpen(1, QR_plik, OpenMode.Input)
        ' Replaces the preview document with the blank multi-page PDF, whose pages get the
        ' annotations below.
        PdfDocument.Load(Pomocnicza)

        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' POBRANIE KODOW
        i = 0
        While Not EOF(1)

            wiersz_QR = LineInput(1)

            If wiersz_QR <> "" Or wiersz_QR <> Nothing Then

                ' i counts accepted lines from 1, so page i - 1 is the page sized for this same
                ' line in the first pass.
                i = i + 1

                ProgressBar_Postep.Value = ProgressBar_Postep.Value + 1
                Me.Refresh()

                Dim tAnnotRect As New O2S.Components.PDFView4NET.Annotations.PDFBarcodeAnnotation
                Dim BC_QR As New O2S.Components.PDFView4NET.Graphics.Barcodes.PDFQRBarcode
                ' Colours come from the preview barcode, so the batch uses the colours last chosen
                ' in the form.
                BC_QR.BarColor = Me.BC_QR.BarColor
                BC_QR.BackColor = Me.BC_QR.BackColor

                BC_QR.Data = wiersz_QR

                ' Settings are applied exactly as in the first pass so that the annotation matches
                ' its page size.
                BC_QR.XDimension = Convert.ToDouble(nud_SzerokoscKodu.Value) * 2.8346456692913384

                If CBox_Kodowanie.SelectedIndex = 0 Then : BC_QR.CharacterSet = O2S.Components.PDFView4NET.Graphics.Barcodes.QRCharacterSet.ISO8859_1 : End If
                If CBox_Kodowanie.SelectedIndex = 1 Then : BC_QR.CharacterSet = O2S.Components.PDFView4NET.Graphics.Barcodes.QRCharacterSet.ISO8859_2 : End If
                If CBox_Kodowanie.SelectedIndex = 2 Then : BC_QR.CharacterSet = O2S.Components.PDFView4NET.Graphics.Barcodes.QRCharacterSet.ISO8859_3 : End If
                If CBox_Kodowanie.SelectedIndex = 3 Then : BC_QR.CharacterSet = O2S.Components.PDFView4NET.Graphics.Barcodes.QRCharacterSet.ISO8859_4 : End If
                If CBox_Kodowanie.SelectedIndex = 4 Then : BC_QR.CharacterSet = O2S.Components.PDFView4NET.Graphics.Barcodes.QRCharacterSet.ISO8859_5 : End If
                If CBox_Kodowanie.SelectedIndex = 5 Then : BC_QR.CharacterSet = O2S.Components.PDFView4NET.Graphics.Barcodes.QRCharacterSet.ISO8859_6 : End If
                If CBox_Kodowanie.SelectedIndex = 6 Then : BC_QR.CharacterSet = O2S.Components.PDFView4NET.Graphics.Barcodes.QRCharacterSet.ISO8859_7 : End If
                If CBox_Kodowanie.SelectedIndex = 7 Then : BC_QR.CharacterSet = O2S.Components.PDFView4NET.Graphics.Barcodes.QRCharacterSet.ISO8859_8 : End If
                If CBox_Kodowanie.SelectedIndex = 8 Then : BC_QR.CharacterSet = O2S.Components.PDFView4NET.Graphics.Barcodes.QRCharacterSet.ISO8859_9 : End If

                If CBox_Korekcja.SelectedIndex = 0 Then : BC_QR.ErrorCorrectionLevel = O2S.Components.PDFView4NET.Graphics.Barcodes.QRErrorCorrectionLevel.L : End If
                If CBox_Korekcja.SelectedIndex = 1 Then : BC_QR.ErrorCorrectionLevel = O2S.Components.PDFView4NET.Graphics.Barcodes.QRErrorCorrectionLevel.M : End If
                If CBox_Korekcja.SelectedIndex = 2 Then : BC_QR.ErrorCorrectionLevel = O2S.Components.PDFView4NET.Graphics.Barcodes.QRErrorCorrectionLevel.Q : End If
                If CBox_Korekcja.SelectedIndex = 3 Then : BC_QR.ErrorCorrectionLevel = O2S.Components.PDFView4NET.Graphics.Barcodes.QRErrorCorrectionLevel.H : End If

                tAnnotRect.PDFRectangle = New O2S.Components.PDFView4NET.PDFRectangle(0, 0, BC_QR.Width, BC_QR.Height)
                tAnnotRect.Barcode = BC_QR

                PdfDocument.Pages(i - 1).Annotations.Add(tAnnotRect)

            End If

        End While

        Finally
            ' Closes the input file even when building or loading the PDF throws; that exception
            ' still leaves this method.
            FileClose(1)
        End Try

        Dim Zapisano As Boolean = False
        Try
            Ean = Path.GetDirectoryName(QR_plik) & "\" & Path.GetFileNameWithoutExtension(QR_plik) & "-wynik.pdf"
            ' Saving renders every annotation into the result file; Zapisano records whether this
            ' succeeded.
            PdfDocument.Save(Ean)
            Zapisano = True
            PdfDocument.Dispose()

            ' Restores the single-code preview saved by Rysuj_kod after the batch document has
            ' been disposed.
            PdfDocument.Load(SettingsFileWriter.BasePath & "0.pdf")

            Viewer.Visible = True

            Viewer.ZoomMode = CType(3, O2S.Components.PDFView4NET.PDFZoomMode) ' Dopasowanie do rozmiaru oprawionego

        Catch ex As Exception
            SettingsFileWriter.ShowMessageDialog(Messages.txtQR_3, Messages.txtOstrzezenie, "OK", "", "", "i"c)
        End Try

        Viewer.Visible = True

        ProgressBar_Postep.Visible = False
        Windows.Forms.Cursor.Current = Cursors.Default

        ' KASUJE PLIK TYMCZASOWY
        FileClose(1)
        ' The temporary blank-page PDF is deleted whether or not saving succeeded; a failure to
        ' delete is only reported.
        Try
            If IO.File.Exists(Pomocnicza) = True Then
                IO.File.Delete(Pomocnicza)
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

        ' The confirmation and the opening of the output folder and result file happen only after
        ' a successful save.
        If Zapisano Then
        SettingsFileWriter.ShowMessageDialog(Messages.txtEAN_Adnotacje, Messages.txtOstrzezenie, "OK", "", "", "i"c)

        Process.Start(IO.Path.GetDirectoryName(Ean), Me.TopMost)

        Process.Start(Ean, Me.TopMost)
        End If

        Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Encoding and correction level change the code's size and content, so the preview is redrawn
    ''' at once.
    ''' </summary>
    Private Sub cb_Kodowanie_SelectedIndexChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles CBox_Kodowanie.SelectedIndexChanged
        Rysuj_kod()
    End Sub

    Private Sub cb_Korekcja_SelectedIndexChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles CBox_Korekcja.SelectedIndexChanged
        Rysuj_kod()
    End Sub

End Class
End Namespace
