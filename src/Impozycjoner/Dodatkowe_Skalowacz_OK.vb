' A Windows form that rescales the pages of a chosen PDF, using the ceTe DynamicPDF merger to
' place each source page at a new size on a fresh page. Button_Otworz_Click loads the file and
' reads the first page's geometry into ImpositionHelper, which fills the size fields.
' Button_Skaluj_Click checks the output path and the page range, marks the pages to scale in
' _skalowaneStrony and calls Skaluj. Skaluj draws every page to its own numbered PDF beside the
' source, then either renames the single file or merges the files into one output and deletes
' them. The switch handlers keep the percentage, millimetre and proportional modes consistent, and
' the ESC key sets Przerwij, which Skaluj polls between pages.
Imports System.IO
Imports ceTe.DynamicPDF
Imports SettingsExport
Imports Imposition

Namespace Impozycjoner
Public Class Dodatkowe_Skalowacz_OK

#Region "ZDARZENIA MYSZKI I FORMULARZA"


    'Obsługa przycisku ESC
    Private Sub DodatkoweSkaliowanie_OK_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Only raises a flag. Skaluj checks it after Application.DoEvents on each page. While
        ' Skaluj runs, CancelButton is Nothing, so ESC sets this flag instead of closing the form.
        If (e.KeyCode = Keys.Escape) Then
            Przerwij = True
        End If
    End Sub

    ''' <summary>
    ''' Cancel request set by ESC. Load clears it, Skaluj clears it at its start, and it is cleared
    ''' again when the user declines to stop.
    ''' </summary>
    Private Przerwij As Boolean = False
    Private _plikZrodlowy As String
    Private _ileStron As Integer
    ''' <summary>
    ''' szerokosc and wysokosc are 10 after Load and take the NUD_Hmm and NUD_Vmm values after a
    ''' file has been opened successfully.
    ''' </summary>
    Public szerokosc As Single
    Public wysokosc As Single
    ''' <summary>
    ''' True only after the geometry of the first page of the opened file was read successfully;
    ''' reset on Load and on every open attempt.
    ''' </summary>
    Private _Plik_sprawdzono As Boolean = False

    ''' <summary>
    ''' Indexed by page number starting at 1, and slot 0 is never marked. Button_Skaluj_Click
    ''' resizes it to the page count, which resets every entry to False before the selected pages
    ''' are marked True.
    ''' </summary>
    Private _skalowaneStrony(1) As Boolean

    ''' <summary>
    ''' Reused for every page in Skaluj. Each iteration replaces both objects before they are added
    ''' to a new Document.
    ''' </summary>
    Private OutputPageStandard As Page
    Private ImportPage As Merger.ImportedPageArea
    ''' <summary>
    ''' MB_szerokosc and MB_wysokosc receive PrintMarginLeft and PrintMarginRight when a file is
    ''' opened. Skaluj uses this same pair as the trim width and height.
    ''' </summary>
    Private MB_szerokosc As Single
    Private MB_wysokosc As Single
    Private MB_nazwa As String
    Private Sub DodatkoweSkaliowanie_OK_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        SettingsFileWriter.ApplyTheme(Me)


        ' Interface colour values 1 and 4 get white progress text; every other value gets black.
        If My.Settings.KolorInterfejsu = 1 Or My.Settings.KolorInterfejsu = 4 Then
            ProgressBar_Postep.BackgroundStyle.TextColor = System.Drawing.Color.White
        Else
            ProgressBar_Postep.BackgroundStyle.TextColor = System.Drawing.Color.Black
        End If

        _Plik_sprawdzono = False

        'Przydzielam domyślny przycisk anulowania
        Me.CancelButton = ButtonX_Anuluj
        'Nie przerwano działania modułu
        Przerwij = False

        'Progress bar pionowy przeskalowanie
        ProgressBar_Postep.Maximum = 1
        'Progress bar pionowy przeskalowanie
        ProgressBar_Postep.Value = 0
        'Progress bar pionowy przeskalowanie
        ProgressBar_Postep.Text = ""
        ' Hiding the bar also stops and hides the CP spinner through its VisibleChanged handler.
        ProgressBar_Postep.Visible = False
        'Wartość procentowa pozioma
        NUD_Hproc.Value = 100
        'Wartość procentowa pionowa
        NUD_Vproc.Value = 100
        'Wartość powierzchni poziomej
        NUD_Hmm.Value = 10
        'Wartość powierzchni pionowej
        NUD_Vmm.Value = 10
        'Szerokość strony pdf
        szerokosc = 10
        'Wysokosc strony pdf
        wysokosc = 10

        ' The form starts in millimetre mode, so the percentage inputs and their labels are
        ' hidden, matching what SB_SkalowanieProcentowe_ValueChanged shows for False.
        SB_SkalowanieProcentowe.Value = False
        NUD_Hproc.Visible = False
        NUD_Vproc.Visible = False
        L5.Visible = False
        L6.Visible = False

        'Temat grupy
        GroupPanel1.Text = Messages.txtPDF_przetwarzany & ":"
        ' An empty path is what Button_Skaluj_Click checks to refuse scaling until
        ' Button_Otworz_Click has set a file.
        _plikZrodlowy = ""

        Button_Otworz.Text = Messages.txtOtworz

        SB_ZakresStron.Value = False
        TextBox_Zakres.Text = ""

        ' The page-size panel is usable only in MediaBox mode, and the new-size panel is visible
        ' only when sb_NowyRozmiar is on. This mirrors their ValueChanged handlers.
        tlp_Strona.Enabled = sb_SkalujMediaBox.Value
        sb_NowyRozmiar.Value = False
        tlp_NowyRozmiar.Visible = sb_NowyRozmiar.Value
        Refresh()

    End Sub

#End Region

#Region "ZDARZENIA GUZIKÓW"
    'To tylko testowo aby uciąć nazwę pliku
    Public Function Prawy_przecinek(ByVal txt As String) As String
        'Ciągnie nazwę pliku bez przecinka
        Dim nazwa() As String
        ' Splits on commas and returns the last piece. "a,b,c" gives "c", text without a comma
        ' comes back whole, and a trailing comma gives an empty string.
        nazwa = (txt.Split(","c))
        Return nazwa(nazwa.GetUpperBound(0))
    End Function

    'ROZPOCZĘCIE DZIAŁANIA PROGRAMU
    Private Sub Button_Skaluj_Click(sender As Object, e As EventArgs) Handles Button_Skaluj.Click
        ' Nothing can be scaled until Button_Otworz_Click has stored a non-empty source path.
        If _plikZrodlowy = "" Then
            'Otwieranie okna dialogowego
            SettingsFileWriter.ShowMessageDialog(Messages.txtWybierz_plik_do_skalowania, Messages.txtKomunikat)
            Exit Sub
        End If

        ' This suffix is part of every output name: folder\name + suffix + ".pdf" for the result,
        ' and name + suffix + page number + ".pdf" for the per-page files.
        SettingsFileWriter.PendingText = Dodatkowe_Opcje.tb_Skalowacz.Text
        'Przed rozpoczęciem korekty plik musi być nie zablokowany przez użytkownika
        While ImpositionHelper.CanCreateOutputFile(Path.GetDirectoryName(_plikZrodlowy) & "\" & Path.GetFileNameWithoutExtension(_plikZrodlowy) & SettingsFileWriter.PendingText & ".pdf") = False
            'Sprawdza czy jest plik już otwarty
            If ImpositionHelper.FileLocked = True Then
                ' CanCreateOutputFile is retried until it succeeds. The loop is left early only
                ' when it reports the output as locked, and then nothing is scaled.
                Exit Sub
            End If
        End While

        ' FileLocked is False here only when the loop above ended because the output file can be
        ' created.
        If ImpositionHelper.FileLocked = False Then
            ' With a page range on, the text must be non-empty and may contain only digits,
            ' commas, hyphens and semicolons. For example, "1-3;5" passes, but "1 3" fails at the
            ' space. Anything beyond single characters is left to ParsePageRanges.
            If Me.SB_ZakresStron.Value = True Then
                Dim Index As Integer
                'Sprawdza czy użytkownik podał numery stron do skalowania
                If TextBox_Zakres.Text.Length = 0 Then
                    SettingsFileWriter.ShowMessageDialog(Messages.txtPodaj_numery_stron_do_skalowania, Messages.txtKomunikat)
                    Exit Sub
                End If
                'Sprawdza czy znak w definicji zakresu jest poprawny
                For Index = 1 To TextBox_Zakres.Text.Length
                    If Mid(TextBox_Zakres.Text, Index, 1) = "0" Or _
                       Mid(TextBox_Zakres.Text, Index, 1) = "1" Or _
                       Mid(TextBox_Zakres.Text, Index, 1) = "2" Or _
                       Mid(TextBox_Zakres.Text, Index, 1) = "3" Or _
                       Mid(TextBox_Zakres.Text, Index, 1) = "4" Or _
                       Mid(TextBox_Zakres.Text, Index, 1) = "5" Or _
                       Mid(TextBox_Zakres.Text, Index, 1) = "6" Or _
                       Mid(TextBox_Zakres.Text, Index, 1) = "7" Or _
                       Mid(TextBox_Zakres.Text, Index, 1) = "8" Or _
                       Mid(TextBox_Zakres.Text, Index, 1) = "9" Or _
                       Mid(TextBox_Zakres.Text, Index, 1) = "," Or _
                       Mid(TextBox_Zakres.Text, Index, 1) = "-" Or _
                       Mid(TextBox_Zakres.Text, Index, 1) = ";" Then
                        Continue For
                    Else
                        ' The message names the first character that failed, and the check stops
                        ' there.
                        SettingsFileWriter.ShowMessageDialog(Messages.txtNiedozwolony_znak_w_definicji_zakresu & "; " & Mid(TextBox_Zakres.Text, Index, 1), Messages.txtKomunikat, , , , "!")
                        Exit Sub
                    End If

                Next

            End If

            ' ReDim without Preserve clears all entries. The second ReDim gives PageCount+1 slots,
            ' so page numbers index the array directly.
            ReDim _skalowaneStrony(0)
            ' PageCountText holds the page count as text, the same value shown in GroupPanel1
            ' after opening. CInt turns it into the upper bound.
            ReDim _skalowaneStrony(CInt(ImpositionHelper.PageCountText))

            ' Without a range, every page from 1 to the count is marked, so Skaluj scales them
            ' all.
            If Me.SB_ZakresStron.Value = False Then
                Dim nr_strony As Integer
                For nr_strony = 1 To CInt(ImpositionHelper.PageCountText)
                    _skalowaneStrony(nr_strony) = True
                Next
                Call Skaluj()
            Else
                ' Skaluj runs only when ParsePageRanges accepts the text and returns True, having
                ' marked the chosen pages in the array.
                If SettingsFileWriter.ParsePageRanges(TextBox_Zakres.Text, _skalowaneStrony) = True Then
                    Call Skaluj()
                End If

            End If

            ' Skaluj cleared CancelButton for its run; this makes ESC close the form again.
            Me.CancelButton = ButtonX_Anuluj

        End If

    End Sub

    ''' <summary>
    ''' Writes every page of _plikZrodlowy to its own PDF. Pages marked in _skalowaneStrony are
    ''' scaled and the others are copied at their original size. The method then produces one output
    ''' file carrying the PendingText suffix.
    ''' </summary>
    Sub Skaluj()
        ' Without a CancelButton, ESC cannot close the form during the run; the KeyDown handler
        ' only sets Przerwij.
        Me.CancelButton = Nothing

        Dim Numer_strony As Integer
        Dim Nazwa As String
        ' Holds one path per page, plus slot 0, which is never filled. The merge and delete loops
        ' walk indexes 1 to Length-1.
        Dim Nazwa_pliku(CInt(ImpositionHelper.PageCountText)) As String

        'Widoczność paska postępu
        Dim iloscStron As Integer
        ' iloscStron = 1 selects the single-file path below instead of merging.
        iloscStron = CInt(ImpositionHelper.PageCountText)
        Przerwij = False
        ProgressBar_Postep.Visible = True
        ProgressBar_Postep.Value = 0
        ' The bar runs from 0 to the page count and is set to the page number just before each
        ' page is built.
        ProgressBar_Postep.Maximum = iloscStron


        For p = 1 To CInt(ImpositionHelper.PageCountText)

            Dim Document As New Document

            ' Lets pending input be processed, so an ESC pressed during the run can set Przerwij
            ' before the check below.
            Application.DoEvents()
            'PRZERWANIE PĘTLI PRZEZ UŻYTKOWNIKA
            If Przerwij = True Then
                ' A dialog result of 1 ends the run. Pages already drawn stay on disk as separate
                ' numbered files. Any other answer clears the flag and the loop goes on.
                If SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_dzialanie_modulu, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, , "?") = 1 Then
                    ProgressBar_Postep.Value = 0
                    ProgressBar_Postep.Text = ""
                    ProgressBar_Postep.Visible = False
                    Exit Sub
                Else
                    Przerwij = False
                End If
            End If


            ' Reads the geometry of page p before the ImpositionHelper size values are used for
            ' this page.
            SettingsFileWriter.TryReadPageGeometry(_plikZrodlowy, p, True)
            Nazwa = _plikZrodlowy
            Numer_strony = p


            ProgressBar_Postep.Value = p
            ProgressBar_Postep.Text = Messages.txtStrona & " " & p & " " & Messages.txtESC & ")"

            'Powiększenie płatu
            Dim N_Szerokosc As Single = 0
            ' Every size and factor starts at 0 each iteration. The branches below fill only the
            ' ones their mode needs.
            Dim N_wysokosc As Single = 0
            Dim mm_Szerokosc As Single = 0
            Dim faktor_szerokosci As Single = 0
            Dim faktor_wysokosci As Single = 0
            Dim strona_szerokosc As Single = 0
            Dim strona_wysokosc As Single = 0
            Dim margines_szerokosc As Single = 0
            Dim margines_wysokosc As Single = 0
            Dim mm_wysokosc As Single

            ' Marked pages are scaled. The Else branch copies the rest at their original size, so
            ' every source page still reaches the output.
            If _skalowaneStrony(p) = True Then

                ' Without MediaBox scaling, the factors come from the trim size: PrintMarginLeft
                ' for width and PrintMarginRight for height. The new page is exactly the scaled
                ' image size, with no margins.
                If Me.sb_SkalujMediaBox.Value = False Then

                    'SKALOWANIE PROCENTOWE
                    If Me.SB_SkalowanieProcentowe.Value = True Then

                        ' The factor reduces to the percentage divided by 100. For example, with
                        ' NUD_Hproc at 50, mm_Szerokosc is half of PrintMarginLeft and
                        ' faktor_szerokosci is 0.5, so N_Szerokosc is half of ImageWidthMm.
                        mm_Szerokosc = ImpositionHelper.PrintMarginLeft / 100 * NUD_Hproc.Value
                        mm_wysokosc = ImpositionHelper.PrintMarginRight / 100 * NUD_Vproc.Value

                        faktor_szerokosci = mm_Szerokosc / ImpositionHelper.PrintMarginLeft
                        faktor_wysokosci = mm_wysokosc / ImpositionHelper.PrintMarginRight

                        N_Szerokosc = ImpositionHelper.ImageWidthMm * faktor_szerokosci
                        N_wysokosc = ImpositionHelper.ImageHeightMm * faktor_wysokosci
                    End If

                    'SKALOWANIE POWIER
                    If SB_SkalowanieProcentowe.Value = False Then
                        ' Only these three switch combinations have a branch here. The
                        ' ValueChanged handlers keep both proportional switches from being on
                        ' together.
                        If Me.sb_H_prop.Value = False And Me.sb_V_prop.Value = False Then
                            ' 2.8346456692913384 is 72/25.4, which turns millimetres into points.
                            ' Example: a PrintMarginLeft of 595.28 and NUD_Hmm of 105 give
                            ' 297.64/595.28 = 0.5, which halves ImageWidthMm.
                            mm_Szerokosc = NUD_Hmm.Value * 2.8346456692913384
                            mm_wysokosc = NUD_Vmm.Value * 2.8346456692913384
                            faktor_szerokosci = mm_Szerokosc / ImpositionHelper.PrintMarginLeft
                            faktor_wysokosci = mm_wysokosc / ImpositionHelper.PrintMarginRight

                            N_Szerokosc = ImpositionHelper.ImageWidthMm * faktor_szerokosci
                            N_wysokosc = ImpositionHelper.ImageHeightMm * faktor_wysokosci
                        End If
                        'SKALOWANIE POWIER TYLKO POZIOME
                        If Me.sb_H_prop.Value = True And Me.sb_V_prop.Value = False Then
                            'Wyznaczam proporcję i resztę obliczam z proporcji
                            faktor_wysokosci = CSng(NUD_Vmm.Value * 2.8346456692913384) / ImpositionHelper.PrintMarginRight
                            ' Width follows height. The factor from NUD_Vmm against
                            ' PrintMarginRight is used for both sides, which keeps the aspect
                            ' ratio; NUD_Hmm is hidden and ignored in this state.
                            faktor_szerokosci = faktor_wysokosci
                            N_Szerokosc = ImpositionHelper.ImageWidthMm * faktor_szerokosci
                            N_wysokosc = ImpositionHelper.ImageHeightMm * faktor_wysokosci
                        End If
                        'SKALOWANIE POWIER TYLKO PIONOWE
                        If Me.sb_H_prop.Value = False And Me.sb_V_prop.Value = True Then
                            'Wyznaczam proporcję i resztę obliczam z proporcji
                            mm_Szerokosc = Math.Round(CSng(NUD_Hmm.Value * 2.8346456692913384), 1)
                            ' Height follows width. mm_Szerokosc is rounded to one decimal place
                            ' before the factor is taken, which the other branches do not do.
                            faktor_szerokosci = mm_Szerokosc / ImpositionHelper.PrintMarginLeft
                            faktor_wysokosci = faktor_szerokosci
                            N_Szerokosc = ImpositionHelper.ImageWidthMm * faktor_szerokosci
                            N_wysokosc = ImpositionHelper.ImageHeightMm * faktor_wysokosci
                        End If
                    End If
                    'Wielkość papieru który trafi do Page
                    strona_szerokosc = N_Szerokosc
                    ' In this mode the page is the scaled image size with no margins.
                    strona_wysokosc = N_wysokosc
                    margines_szerokosc = 0
                    margines_wysokosc = 0
                End If


                'SKALUJE WYMIAR MediaBox
                If Me.sb_SkalujMediaBox.Value = True Then
                    'Procentowo
                    If Me.SB_SkalowanieProcentowe.Value = True Then
                        ' MediaBox mode scales the image size directly. For example, NUD_Hproc at
                        ' 80 with an ImageWidthMm of 600 gives N_Szerokosc 480 and
                        ' faktor_szerokosci 0.8. The factors are then reused for the trim box.
                        N_Szerokosc = ImpositionHelper.ImageWidthMm / 100 * NUD_Hproc.Value
                        N_wysokosc = ImpositionHelper.ImageHeightMm / 100 * NUD_Vproc.Value
                        faktor_szerokosci = N_Szerokosc / ImpositionHelper.ImageWidthMm
                        faktor_wysokosci = N_wysokosc / ImpositionHelper.ImageHeightMm

                        mm_Szerokosc = ImpositionHelper.PrintMarginLeft * faktor_szerokosci
                        mm_wysokosc = ImpositionHelper.PrintMarginRight
                    End If

                    'Powierzchnia
                    If Me.SB_SkalowanieProcentowe.Value = False Then
                        If Me.sb_H_prop.Value = False And Me.sb_V_prop.Value = False Then
                            ' Here NUD_Hmm and NUD_Vmm, converted to points, are measured against
                            ' the image size rather than the trim size, so the entered values set
                            ' the size of the placed area.
                            N_Szerokosc = (NUD_Hmm.Value * 2.8346456692913384)
                            N_wysokosc = (NUD_Vmm.Value * 2.8346456692913384)
                            faktor_szerokosci = N_Szerokosc / ImpositionHelper.ImageWidthMm
                            faktor_wysokosci = N_wysokosc / ImpositionHelper.ImageHeightMm
                            mm_Szerokosc = ImpositionHelper.PrintMarginLeft * faktor_szerokosci
                            mm_wysokosc = ImpositionHelper.PrintMarginRight
                        End If
                        'SKALOWANIE POWIER TYLKO POZIOME
                        If Me.sb_H_prop.Value = True And Me.sb_V_prop.Value = False Then
                            'Wyznaczam proporcję i resztę obliczam z proporcji
                            N_wysokosc = (NUD_Vmm.Value * 2.8346456692913384)
                            ' Proportional width: the factor from NUD_Vmm against the image height
                            ' is copied to the width.
                            faktor_wysokosci = N_wysokosc / ImpositionHelper.ImageHeightMm
                            faktor_szerokosci = faktor_wysokosci
                            N_Szerokosc = ImpositionHelper.ImageWidthMm * faktor_szerokosci
                        End If
                        'SKALOWANIE POWIER TYLKO PIONOWE
                        If Me.sb_H_prop.Value = False And Me.sb_V_prop.Value = True Then
                            'Wyznaczam proporcję i resztę obliczam z proporcji
                            N_Szerokosc = (NUD_Hmm.Value * 2.8346456692913384)
                            ' Proportional height: the factor from NUD_Hmm against the image width
                            ' is copied to the height.
                            faktor_szerokosci = N_Szerokosc / ImpositionHelper.ImageWidthMm
                            faktor_wysokosci = faktor_szerokosci
                            N_wysokosc = ImpositionHelper.ImageHeightMm * faktor_wysokosci
                        End If
                    End If

                    ' Without a new size, the page is exactly the scaled area. With one, the page
                    ' is nud_Szer by nud_Wys in millimetres converted to points, and the area is
                    ' centred on it.
                    If Me.sb_NowyRozmiar.Value = False Then
                        strona_szerokosc = N_Szerokosc
                    End If

                    If Me.sb_NowyRozmiar.Value = False Then
                        strona_wysokosc = N_wysokosc
                    End If

                    If Me.sb_NowyRozmiar.Value = True Then
                        strona_szerokosc = (nud_Szer.Value * 2.8346456692913384)
                    End If

                    If Me.sb_NowyRozmiar.Value = True Then
                        strona_wysokosc = (nud_Wys.Value * 2.8346456692913384)
                    End If


                    If Me.sb_NowyRozmiar.Value = False Then
                        margines_szerokosc = 0
                    End If

                    If Me.sb_NowyRozmiar.Value = False Then
                        margines_wysokosc = 0
                    End If

                    If Me.sb_NowyRozmiar.Value = True Then
                        ' Centring margin: a nud_Szer of 210 mm is 595.28 points, so with
                        ' N_Szerokosc at 500 each side gets (595.28-500)/2 = 47.64. An area wider
                        ' than the page gives a negative offset.
                        margines_szerokosc = ((nud_Szer.Value * 2.8346456692913384) - N_Szerokosc) / 2
                    End If

                    If Me.sb_NowyRozmiar.Value = True Then
                        margines_wysokosc = ((nud_Wys.Value * 2.8346456692913384) - N_wysokosc) / 2
                    End If
                End If

                ' The page is built with zero margin. The imported page is placed at the computed
                ' offsets with scale 1.0, then sized by setting Width and Height to the scaled
                ' dimensions.
                OutputPageStandard = New Page(strona_szerokosc, strona_wysokosc, 0)
                ImportPage = New Merger.ImportedPageArea(_plikZrodlowy, Numer_strony, margines_szerokosc, margines_wysokosc, 1.0F)

                ImportPage.Width = N_Szerokosc
                ImportPage.Height = N_wysokosc

                ' Starts from the page's own Edge and Body, so the trim and bleed boxes can be set
                ' before these dimensions are applied.
                Dim d As New ExtendedPageDimensions(OutputPageStandard.Dimensions.Edge, OutputPageStandard.Dimensions.Body)

                'Centrowanie i przesunięcie import page (jeśli zaczepimy do lewego dolnego rogu strony to nie będzie
                'żadnych przesunięć
                d.TrimBox.Width = ImpositionHelper.PrintMarginLeft * faktor_szerokosci
                ' The trim box keeps the source trim position, scaled. FoldOffsetMm is its top
                ' offset and RegistrationSizeMm its left offset, each multiplied by the matching
                ' factor, and its width and height are the scaled trim size.
                d.TrimBox.Height = ImpositionHelper.PrintMarginRight * faktor_wysokosci
                d.TrimBox.Top = ImpositionHelper.FoldOffsetMm * faktor_wysokosci
                d.TrimBox.Bottom = d.TrimBox.Top + (ImpositionHelper.PrintMarginRight * faktor_wysokosci)
                d.TrimBox.Left = ImpositionHelper.RegistrationSizeMm * faktor_szerokosci
                d.TrimBox.Right = d.TrimBox.Left + (ImpositionHelper.PrintMarginLeft * faktor_szerokosci)

                ' The bleed box copies the MediaBox, extended by one unit on the right and bottom.
                d.BleedBox.Width = d.MediaBox.Width + 0
                d.BleedBox.Height = d.MediaBox.Height + 0
                d.BleedBox.Left = d.MediaBox.Left + 0
                d.BleedBox.Top = d.MediaBox.Top + 0
                d.BleedBox.Right = d.MediaBox.Right + 1
                d.BleedBox.Bottom = d.MediaBox.Bottom + 1


                ' These dimensions replace the page's own when MediaBox scaling is off, or when it
                ' is on without a new page size. With a new size, the page keeps the plain
                ' dimensions it was created with.
                If Me.sb_SkalujMediaBox.Value = True And Me.sb_NowyRozmiar.Value = False Then
                    OutputPageStandard.Dimensions = d
                End If

                If Me.sb_SkalujMediaBox.Value = False Then
                    OutputPageStandard.Dimensions = d
                End If


            Else

                ' Unmarked pages keep ImageWidthMm by ImageHeightMm and the unscaled trim box,
                ' placed at offset 0,0.
                OutputPageStandard = New Page(ImpositionHelper.ImageWidthMm, ImpositionHelper.ImageHeightMm, 0)
                ImportPage = New Merger.ImportedPageArea(_plikZrodlowy, Numer_strony, 0, 0, 1.0F)
                ImportPage.Width = ImpositionHelper.ImageWidthMm
                ImportPage.Height = ImpositionHelper.ImageHeightMm

                Dim d As New ExtendedPageDimensions(OutputPageStandard.Dimensions.Edge, OutputPageStandard.Dimensions.Body)

                'Centrowanie i przesunięcie import page (jeśli zaczepimy do lewego dolnego rogu strony to nie będzie
                'żadnych przesunięć
                'Dodaje samo MediaBox w ten sam rozmiar
                d.TrimBox.Width = ImpositionHelper.PrintMarginLeft
                d.TrimBox.Height = ImpositionHelper.PrintMarginRight
                d.TrimBox.Top = ImpositionHelper.FoldOffsetMm
                d.TrimBox.Bottom = d.TrimBox.Top + ImpositionHelper.PrintMarginRight
                d.TrimBox.Left = ImpositionHelper.RegistrationSizeMm
                d.TrimBox.Right = d.TrimBox.Left + ImpositionHelper.PrintMarginLeft

                d.BleedBox.Width = d.MediaBox.Width + 0
                d.BleedBox.Height = d.MediaBox.Height + 0
                d.BleedBox.Left = d.MediaBox.Left - 0
                d.BleedBox.Top = d.MediaBox.Top - 0
                d.BleedBox.Right = d.MediaBox.Right + 1
                d.BleedBox.Bottom = d.MediaBox.Bottom + 1

                OutputPageStandard.Dimensions = d

            End If

            ' The imported area is the only element on each output page.
            OutputPageStandard.Elements.Add(ImportPage)

            ' Every output page gets the rotation held in SettingsFileWriter.PageRotation.
            OutputPageStandard.Rotate = SettingsFileWriter.PageRotation

            Document.Pages.Add(OutputPageStandard)

            'Info o dokumencie
            Document.Producer = My.Settings.docProducer
            Document.Creator = My.Settings.docCreator

            ' Each metadata field uses the Form_Opcje text when it is filled in, and the output
            ' file name otherwise. The same rule is repeated for the merged document.
            If Form_Opcje.TextBoxX_Autor.Text <> "" Then
                Document.Author = Form_Opcje.TextBoxX_Autor.Text
            Else
                Document.Author = Path.GetFileNameWithoutExtension(_plikZrodlowy) & SettingsFileWriter.PendingText & ".pdf"
            End If

            If Form_Opcje.TextBoxX_Tytul.Text <> "" Then
                Document.Title = Form_Opcje.TextBoxX_Tytul.Text
            Else
                Document.Title = Path.GetFileNameWithoutExtension(_plikZrodlowy) & SettingsFileWriter.PendingText & ".pdf"
            End If

            If Form_Opcje.TextBoxX_Temat.Text <> "" Then
                Document.Subject = Form_Opcje.TextBoxX_Temat.Text
            Else
                Document.Subject = Path.GetFileNameWithoutExtension(_plikZrodlowy) & SettingsFileWriter.PendingText & ".pdf"
            End If

            If Form_Opcje.TextBoxX_Keywords.Text <> "" Then
                Document.Keywords = Form_Opcje.TextBoxX_Keywords.Text
            Else
                Document.Keywords = Path.GetFileNameWithoutExtension(_plikZrodlowy) & SettingsFileWriter.PendingText & ".pdf"
            End If

            ' Each page is saved alone; for example, plan.pdf with suffix _s gives plan_s3.pdf for
            ' page 3. The path is kept for merging and deletion.
            Document.Draw(Path.GetDirectoryName(_plikZrodlowy) & "\" & Path.GetFileNameWithoutExtension(_plikZrodlowy) & SettingsFileWriter.PendingText & p & ".pdf")
            Nazwa_pliku(p) = Path.GetDirectoryName(_plikZrodlowy) & "\" & Path.GetFileNameWithoutExtension(_plikZrodlowy) & SettingsFileWriter.PendingText & p & ".pdf"

            'Zwalniam dokument z obciążenia
            Document = Nothing

            p = Numer_strony
            _plikZrodlowy = Nazwa
        Next
        Dim Document_Zbiorczy As Merger.MergeDocument

        'Przekształcam na pdf tylko w przypadku jak będzie więcej niż 1 plik
        If iloscStron = 1 Then
            ' A one-page source needs no merge, so its single numbered file is renamed to the
            ' final name.
            FileSystem.Rename(Path.GetDirectoryName(_plikZrodlowy) & "\" & Path.GetFileNameWithoutExtension(_plikZrodlowy) & SettingsFileWriter.PendingText & "1.pdf",
                              Path.GetDirectoryName(_plikZrodlowy) & "\" & Path.GetFileNameWithoutExtension(_plikZrodlowy) & SettingsFileWriter.PendingText & ".pdf")

            ' The first call opens the output folder, and the second opens the resulting PDF
            ' itself.
            Process.Start(Path.GetDirectoryName(Path.GetDirectoryName(_plikZrodlowy) & "\" & Path.GetFileNameWithoutExtension(_plikZrodlowy) & SettingsFileWriter.PendingText & ".pdf"), Me.TopMost)
            Process.Start(Path.GetDirectoryName(_plikZrodlowy) & "\" & Path.GetFileNameWithoutExtension(_plikZrodlowy) & SettingsFileWriter.PendingText & ".pdf", Me.TopMost)
        Else
            'TU CHODZI O TO ABY WSZYSTKIE POJEDYNCZE PLIKI POŁĄCZYĆ W JEDEN DOKUMENT


            'Definiuje nowy plik pdf
            Document_Zbiorczy = New Merger.MergeDocument
            Document_Zbiorczy.Producer = My.Settings.docProducer
            Document_Zbiorczy.Creator = My.Settings.docCreator

            If Form_Opcje.TextBoxX_Autor.Text <> "" Then
                Document_Zbiorczy.Author = Form_Opcje.TextBoxX_Autor.Text
            Else
                Document_Zbiorczy.Author = Path.GetFileNameWithoutExtension(_plikZrodlowy) & SettingsFileWriter.PendingText & ".pdf"
            End If

            If Form_Opcje.TextBoxX_Tytul.Text <> "" Then
                Document_Zbiorczy.Title = Form_Opcje.TextBoxX_Tytul.Text
            Else
                Document_Zbiorczy.Title = Path.GetFileNameWithoutExtension(_plikZrodlowy) & SettingsFileWriter.PendingText & ".pdf"
            End If

            If Form_Opcje.TextBoxX_Temat.Text <> "" Then
                Document_Zbiorczy.Subject = Form_Opcje.TextBoxX_Temat.Text
            Else
                Document_Zbiorczy.Subject = Path.GetFileNameWithoutExtension(_plikZrodlowy) & SettingsFileWriter.PendingText & ".pdf"
            End If

            If Form_Opcje.TextBoxX_Keywords.Text <> "" Then
                Document_Zbiorczy.Keywords = Form_Opcje.TextBoxX_Keywords.Text
            Else
                Document_Zbiorczy.Keywords = Path.GetFileNameWithoutExtension(_plikZrodlowy) & SettingsFileWriter.PendingText & ".pdf"
            End If

            ' ImpositionHelper.LoopIndex serves as the loop counter, so its value is overwritten
            ' here and in the delete loop below.
            For ImpositionHelper.LoopIndex = 1 To Nazwa_pliku.Length - 1


                ' Entries that are still Nothing are skipped.
                If (Nazwa_pliku(ImpositionHelper.LoopIndex) <> Nothing) Then
                    Dim File_zbiorczy As Merger.PdfDocument
                    Try
                        ' The files are opened and appended in page order. A failure on any one of
                        ' them aborts the run, leaving the numbered files on disk and writing no
                        ' merged output.
                        File_zbiorczy = New Merger.PdfDocument(Nazwa_pliku(ImpositionHelper.LoopIndex))
                        'Robię nowy dokument zbiorczy z pdf plików
                        Document_Zbiorczy.Append(File_zbiorczy, Merger.MergeOptions.None)
                    Catch ex As Exception

                        ProgressBar_Postep.Visible = False
                        ProgressBar_Postep.Text = ""
                        ProgressBar_Postep.Value = 0

                        SettingsFileWriter.ShowMessageDialog(Messages.txtProgram_nie_moze_polaczyc1, Messages.txtBlad, , , , "!")
                        Me.Cursor = Cursors.Default
                        Me.CancelButton = ButtonX_Anuluj
                        Exit Sub
                    End Try
                End If

            Next

            ' Calls CanCreateOutputFile again and again with nothing in between until it returns
            ' True or reports a lock, which the check below handles.
            Do

            Loop Until ImpositionHelper.CanCreateOutputFile(Path.GetDirectoryName(_plikZrodlowy) & "\" & Path.GetFileNameWithoutExtension(_plikZrodlowy) & SettingsFileWriter.PendingText & ".pdf") = True OrElse ImpositionHelper.FileLocked = True

            ' A locked output ends the run: the folder is opened and the form is closed, without
            ' drawing the merged file or deleting the numbered files.
            If ImpositionHelper.FileLocked = True Then
                Process.Start(Path.GetDirectoryName(Path.GetDirectoryName(_plikZrodlowy) & "\" & Path.GetFileNameWithoutExtension(_plikZrodlowy) & SettingsFileWriter.PendingText & ".pdf"), Me.TopMost)
                Me.Close()
                Exit Sub
            End If

            'Zapisuje dokument zbiorczy
            If Document_Zbiorczy.Pages.Count > 0 Then

                ' Saving is attempted only when at least one page was appended.
                ProgressBar_Postep.Text = Messages.txtCzekaj_zapisywanie_pliku & " "
                ProgressBar_Postep.Value = 0

                Try
                    ' An exception while saving hides the progress bar, reports the merge error
                    ' and returns before the numbered files are deleted.
                    Document_Zbiorczy.Draw(Path.GetDirectoryName(_plikZrodlowy) & "\" & Path.GetFileNameWithoutExtension(_plikZrodlowy) & SettingsFileWriter.PendingText & ".pdf")
                Catch ex As Exception

                    ProgressBar_Postep.Visible = False
                    ProgressBar_Postep.Text = ""
                    ProgressBar_Postep.Value = 0
                    SettingsFileWriter.ShowMessageDialog(Messages.txtProgram_nie_moze_polaczyc1, Messages.txtBlad, , , , "!")
                    Me.Cursor = Cursors.Default
                    Me.CancelButton = ButtonX_Anuluj
                    Exit Sub

                End Try

            End If

            'Kasuje pliki indyw.
            For ImpositionHelper.LoopIndex = 1 To (Nazwa_pliku.Length - 1)
                Try
                    ' Each file is deleted on its own. A file that cannot be removed produces a
                    ' warning naming it, and the loop continues with the next one.
                    If IO.File.Exists(Nazwa_pliku(ImpositionHelper.LoopIndex)) Then
                        File.Delete(Nazwa_pliku(ImpositionHelper.LoopIndex))
                    End If
                Catch ex As Exception
                    SettingsFileWriter.ShowMessageDialog(Messages.txtNie_mozna_usunac_pliku & " " & Nazwa_pliku(ImpositionHelper.LoopIndex) & ". " & Messages.txtPlik_zajety_inna_aplikacja, Messages.txtOstrzezenie, , , , "!")
                End Try
            Next

            ' As in the one-page case, the folder and then the merged PDF are opened.
            Process.Start(Path.GetDirectoryName(Path.GetDirectoryName(_plikZrodlowy) & "\" & Path.GetFileNameWithoutExtension(_plikZrodlowy) & SettingsFileWriter.PendingText & ".pdf"), Me.TopMost)
            Process.Start(Path.GetDirectoryName(_plikZrodlowy) & "\" & Path.GetFileNameWithoutExtension(_plikZrodlowy) & SettingsFileWriter.PendingText & ".pdf", Me.TopMost)

        End If
        'Czyszczenie katalogu z plików tymczasowych
        Try
            ' Deletes JPG files from the Temp folder under BasePath. A missing folder is only
            ' written to the console; other exceptions are not caught here.
            For Each _pliki As String In Directory.GetFiles(SettingsFileWriter.BasePath & "\Temp", "*.jpg")
                File.Delete(_pliki)
            Next _pliki
        Catch ex As DirectoryNotFoundException
            Console.WriteLine(ex.Message)
        End Try

        ' Hiding the bar also stops the spinner, through ProgressBar_Postep_VisibleChanged.
        ProgressBar_Postep.Value = 0
        ProgressBar_Postep.Text = ""
        ProgressBar_Postep.Visible = False
        'Przywraca pierwotne formatowanie kursora myszy
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub Button_Otworz_Click(sender As Object, e As EventArgs) Handles Button_Otworz.Click

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' ProcessInputFile returns the path to work on, or an empty string. An empty result
            ' also replaces any earlier file, so Button_Skaluj_Click then refuses to run.
            _plikZrodlowy = ImpositionHelper.ProcessInputFile(OpenFileDialog1.FileName, 0, False)

            _Plik_sprawdzono = False

            If _plikZrodlowy <> "" Then
                ' The geometry of page 1 sets the defaults. The percentages return to 100 and the
                ' size fields take the current size, so a run without edits keeps the page size.
                If SettingsFileWriter.TryReadPageGeometry(_plikZrodlowy, 1, True) = True Then
                    NUD_Hproc.Value = 100
                    NUD_Vproc.Value = 100
                    ' These assignments throw ArgumentOutOfRangeException if the rounded value
                    ' lies outside the designer limits of 1 to 500000. NUD_Hmm is the width and
                    ' NUD_Vmm the height, as Skaluj reads them, so the page keeps its size until
                    ' they are changed.
                    NUD_Hmm.Value = CStr(Math.Round(ImpositionHelper.TrimWidthMm, 1))
                    NUD_Vmm.Value = CStr(Math.Round(ImpositionHelper.TrimHeightMm, 1))
                    ' 0.35278 is about 25.4/72, which turns points back into millimetres; it fills
                    ' the new-page-size inputs with the image size.
                    nud_Szer.Value = CStr(Math.Round(ImpositionHelper.ImageWidthMm * 0.35278, 1))
                    nud_Wys.Value = CStr(Math.Round(ImpositionHelper.ImageHeightMm * 0.35278, 1))

                    szerokosc = NUD_Hmm.Value
                    wysokosc = NUD_Vmm.Value
                    MB_szerokosc = ImpositionHelper.PrintMarginLeft
                    MB_wysokosc = ImpositionHelper.PrintMarginRight
                    ' The group title shows the page count read from the file.
                    GroupPanel1.Text = Messages.txtPDF_przetwarzany & ": " & ImpositionHelper.PageCountText & " " & Messages.txtStron.ToLower & ":"
                    ' The size label follows the mode. It shows the trim size without MediaBox
                    ' scaling, and the image size converted to millimetres with it.
                    ' sb_SkalujMediaBox_ValueChanged rewrites it the same way.
                    If sb_SkalujMediaBox.Value = False Then
                        GroupPanel3.Text = Messages.txtRozmiar_pierwszej_strony & ": " & Math.Round(ImpositionHelper.TrimHeightMm, 1) & " X " & Math.Round(ImpositionHelper.TrimWidthMm, 1)
                    End If
                    If sb_SkalujMediaBox.Value = True Then
                        GroupPanel3.Text = Messages.txtRozmiar_pierwszej_strony & ": " & Math.Round(ImpositionHelper.ImageWidthMm * 0.35278, 1) & " X " & Math.Round(ImpositionHelper.ImageHeightMm * 0.35278, 1)
                    End If
                    ' The button shows the path as returned by ShortenMiddle with 48. If the
                    ' geometry read fails, it goes back to the default open label.
                    Button_Otworz.Text = SettingsFileWriter.ShortenMiddle(_plikZrodlowy, 48)
                    _Plik_sprawdzono = True
                Else
                    _Plik_sprawdzono = False
                    Button_Otworz.Text = Messages.txtOtworz
                End If
            End If
        End If
    End Sub


#End Region

#Region "CHECKBOX  I PRZEŁĄCZNIKI"

    Private Sub SB_ZakresStron_ValueChanged(sender As Object, e As EventArgs) Handles SB_ZakresStron.ValueChanged
        ' The range box and its label appear only while the range switch is on;
        ' Button_Skaluj_Click validates that text only in this state.
        TextBox_Zakres.Visible = Me.SB_ZakresStron.Value
        LabelX1.Visible = Me.SB_ZakresStron.Value
        TextBox_Zakres.Focus()
    End Sub


    Private Sub ProgressBar_Postep_VisibleChanged(sender As Object, e As EventArgs) Handles ProgressBar_Postep.VisibleChanged

        'Obraca wskaźnik
        If ProgressBar_Postep.Visible = True Then
            ' The progress bar's visibility also drives the TLP dock and the CP spinner, so every
            ' place that shows or hides the bar also starts or stops the spinner.
            TLP.Dock = DockStyle.Fill
            CP.Visible = True
            CP.IsRunning = True
        Else
            TLP.Dock = DockStyle.None
            CP.Visible = False
            CP.IsRunning = False
        End If
    End Sub

    Private Sub ChB_Zamknij_ValueChanged(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

#End Region

    Private Sub DodatkoweSkaliowanie_OK_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Button_Otworz.Focus()
    End Sub

    Private Sub SB_SkalowanieProcentowe_ValueChanged(sender As Object, e As EventArgs) Handles SB_SkalowanieProcentowe.ValueChanged
        ' Swaps the inputs. Millimetre mode shows NUD_Hmm, NUD_Vmm, the proportional switches and
        ' their labels; percentage mode shows NUD_Hproc and NUD_Vproc instead.
        If Me.SB_SkalowanieProcentowe.Value = False Then
            NUD_Hproc.Visible = False
            NUD_Vproc.Visible = False
            L5.Visible = False
            L6.Visible = False
            NUD_Hmm.Visible = True
            NUD_Vmm.Visible = True
            sb_H_prop.Visible = True
            sb_V_prop.Visible = True
            L3.Visible = True
            L4.Visible = True


        Else
            NUD_Hmm.Visible = False
            NUD_Vmm.Visible = False
            sb_H_prop.Visible = False
            sb_V_prop.Visible = False
            L3.Visible = False
            L4.Visible = False
            NUD_Hproc.Visible = True
            NUD_Vproc.Visible = True
            L5.Visible = True
            L6.Visible = True
        End If

        ' After the swap, a side whose proportional switch is on stays hidden, because Skaluj
        ' derives that side from the other.
        If sb_H_prop.Value = True Then
            NUD_Hmm.Visible = False
            L3.Visible = False
        End If

        If sb_V_prop.Value = True Then
            NUD_Vmm.Visible = False
            L4.Visible = False
        End If

        ' Scaling is blocked only when both proportional switches are on in millimetre mode, a
        ' combination Skaluj has no branch for.
        If sb_H_prop.Value = True And sb_V_prop.Value = True And Me.SB_SkalowanieProcentowe.Value = False Then
            Button_Skaluj.Enabled = False
        Else
            Button_Skaluj.Enabled = True
        End If

    End Sub


    Private Sub ButtonX_Anuluj_Click(sender As Object, e As EventArgs) Handles ButtonX_Anuluj.Click
        Me.Close()
    End Sub

    Private Sub sb_H_prop_ValueChanged(sender As Object, e As EventArgs) Handles sb_H_prop.ValueChanged


        If sb_H_prop.Value = True Then
            NUD_Hmm.Visible = False
            L3.Visible = False
        Else
            NUD_Hmm.Visible = True
            L3.Visible = True
        End If

        ' Turning this switch on turns the other one off, so at most one side is derived at a
        ' time.
        If sb_H_prop.Value = True And sb_V_prop.Value = True Then
            sb_V_prop.Value = False
        End If


        If sb_H_prop.Value = True And sb_V_prop.Value = True And Me.SB_SkalowanieProcentowe.Value = False Then
            Button_Skaluj.Enabled = False
        Else
            Button_Skaluj.Enabled = True
        End If

    End Sub

    Private Sub sb_V_prop_ValueChanged(sender As Object, e As EventArgs) Handles sb_V_prop.ValueChanged

        If sb_V_prop.Value = True Then
            NUD_Vmm.Visible = False
            L4.Visible = False
        Else
            NUD_Vmm.Visible = True
            L4.Visible = True
        End If

        ' Mirror of sb_H_prop_ValueChanged: this switch wins, and the width switch is turned off.
        If sb_H_prop.Value = True And sb_V_prop.Value = True Then
            sb_H_prop.Value = False
        End If

        If sb_H_prop.Value = True And sb_V_prop.Value = True And Me.SB_SkalowanieProcentowe.Value = False Then
            Button_Skaluj.Enabled = False
        Else
            Button_Skaluj.Enabled = True
        End If
    End Sub

    Private Sub sb_NowyRozmiar_ValueChanged(sender As Object, e As EventArgs) Handles sb_NowyRozmiar.ValueChanged
        ' The new-size inputs are shown only when the switch is on; Skaluj reads nud_Szer and
        ' nud_Wys only in that state, and only in MediaBox mode.
        tlp_NowyRozmiar.Visible = sb_NowyRozmiar.Value
    End Sub

    Private Sub sb_SkalujMediaBox_ValueChanged(sender As Object, e As EventArgs) Handles sb_SkalujMediaBox.ValueChanged
        ' Enables the page-size panel only for MediaBox scaling, and rebuilds the size label from
        ' the current ImpositionHelper values in the same way as Button_Otworz_Click.
        tlp_Strona.Enabled = sb_SkalujMediaBox.Value
        If sb_SkalujMediaBox.Value = False Then
            GroupPanel3.Text = Messages.txtRozmiar_pierwszej_strony & ": " & Math.Round(ImpositionHelper.TrimHeightMm, 1) & " X " & Math.Round(ImpositionHelper.TrimWidthMm, 1)
        End If
        If sb_SkalujMediaBox.Value = True Then
            GroupPanel3.Text = Messages.txtRozmiar_pierwszej_strony & ": " & Math.Round(ImpositionHelper.ImageWidthMm * 0.35278, 1) & " X " & Math.Round(ImpositionHelper.ImageHeightMm * 0.35278, 1)
        End If
    End Sub
End Class
End Namespace
