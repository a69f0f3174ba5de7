' Adds a bleed margin around the pages of a chosen PDF and saves the result as a new PDF next to
' the source. The open button stores the input path in wskNazwaDokumentu_. The add button checks
' the optional page range, fills wsk_stron with one flag per page and then calls Dodaj_Spady,
' which needs that array sized first. Dodaj_Spady writes every page to its own temporary PDF,
' enlarging and edge-filling flagged pages and copying the rest unchanged, then renames the single
' file or merges them all into the final file. Page sizes, the page count, the output suffix, the
' rotation and two loop counters live in shared ImpositionHelper and SettingsFileWriter members,
' and TryReadPageGeometry is called for each page before that page's size is read.
Imports ceTe.DynamicPDF.PageElements
Imports System.IO
Imports DevComponents.DotNetBar
Imports Imposition
Imports SettingsExport

Namespace Impozycjoner
Public Class Dodatkowe_Spadododawacz_OK

    ''' <summary>
    ''' Set by the Esc key and by a failed page. Dodaj_Spady polls it between pages to offer an
    ''' abort, and the add button closes the form when it is still True after processing.
    ''' </summary>
    Dim flaga_Esc As Boolean = False
    ''' <summary>
    ''' Path returned by ImpositionHelper.ProcessInputFile. An empty string means no file is chosen,
    ''' which the add button rejects. Every temporary and final output name is built from this
    ''' path's folder and base name.
    ''' </summary>
    Dim wskNazwaDokumentu_ As String
    Dim wsk_Ilosc_Stron_ya As Integer
    Dim rozmiar_X_Page_cal_oryginalny As Single
    Dim rozmiar_Y_Page_cal_oryginalny As Single
    Dim wsk_wybrano_Plik As Boolean = False
    ''' <summary>
    ''' Dodaj_Spady declares a local MyPage in both of its branches, and Rysuj_Siatke_mm takes a
    ''' parameter of that name, so this field is not the page being built there.
    ''' </summary>
    Dim MyPage As ceTe.DynamicPDF.Page
    ''' <summary>
    ''' Assigned only by the branch for unflagged pages in Dodaj_Spady; the flagged branch declares
    ''' its own local of the same name.
    ''' </summary>
    Dim LoadAreaStart As ceTe.DynamicPDF.Merger.ImportedPageArea
    Dim rozmiar_X_Page_cal_wydruku As Single
    Dim rozmiar_Y_Page_cal_wydruku As Single
    ''' <summary>
    ''' When True, the add button's wait for the output file ends at once and nothing is processed.
    ''' </summary>
    Dim wsk_wskaz_na_plik As Boolean
    Dim wsk_oblicz_wielkosc As Boolean = False
    ''' <summary>
    ''' One flag per page, indexed from 1. The add button re-creates it with PageCountText + 1
    ''' slots, all False, before filling it, and Dodaj_Spady reads slots 1 to PageCountText, so slot
    ''' 0 is unused. True gives the page bleed; False copies it unchanged.
    ''' </summary>
    Dim wsk_stron(1) As Boolean

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    Private Sub Dodatkowe_Spadododawacz_OK_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Only records the key. The page loop in Dodaj_Spady calls DoEvents so this handler can
        ' run while pages are being written.
        If e.KeyCode = Keys.Escape Then flaga_Esc = True
    End Sub

    Private Sub Dodatkowe_Spadododawacz_OK_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' The progress layout and spinner start hidden; ProgressBar_Postep_VisibleChanged later
        ' switches them together with the progress bar.
        ProgressLayout.Dock = DockStyle.None
        ProgressSpinner.Visible = False
        ProgressSpinner.IsRunning = False

        SettingsFileWriter.ApplyTheme(Me)

        ' Interface colour settings 1 and 4 get white progress text; every other value gets black.
        If My.Settings.KolorInterfejsu = 1 Or My.Settings.KolorInterfejsu = 4 Then
            ProgressBar_Postep.BackgroundStyle.TextColor = Color.White
        Else
            ProgressBar_Postep.BackgroundStyle.TextColor = Color.Black
        End If

        ' Esc now also clicks ButtonX_Anuluj, which closes the form.
        Me.CancelButton = ButtonX_Anuluj
        flaga_Esc = False
        ProgressBar_Postep.Maximum = 1
        ProgressBar_Postep.Value = 0
        ProgressBar_Postep.Text = ""
        ProgressBar_Postep.Visible = False
        ' Defaults in millimetres: a 3 mm bleed, no outer margin, and a 0.1 mm band on each side
        ' that the edge strips take from the source page.
        NUD_Spad.Value = 3
        OuterLeftInput.Value = 0
        OuterRightInput.Value = 0
        OuterBottomInput.Value = 0
        OuterTopInput.Value = 0
        SpreadLeftInput.Value = 0.1
        SpreadRightInput.Value = 0.1
        SpreadTopInput.Value = 0.1
        SpreadBottomInput.Value = 0.1
        GroupPanel1.Text = Messages.txtPDF_przetwarzany & " "
        wskNazwaDokumentu_ = ""
        ButtonX_Otworz.Text = Messages.txtOtworz
        SB_ZakresStron.Value = False
        TextBox_Zakres.Text = ""
        ' Suffix added to every output file name built later, taken from the options form when
        ' this form loads.
        SettingsFileWriter.PendingText = Dodatkowe_Opcje.tb_Spadododawacz.Text

    End Sub

    '.................... funkcje pomocnicze
    Function Prawy_przecinek(ByVal txt As String) As String
        Dim czesci() As String

        ' Split on commas and take the last part: "1,2,15" gives "15", text without a comma comes
        ' back whole, and an empty string gives an empty string.
        czesci = txt.Split(","c)
        Prawy_przecinek = czesci(czesci.GetUpperBound(0))
    End Function

    '....................  właściwy kod
    Public Sub Dodaj_Spady()
        ' Clears any Esc pressed before the run. Expects wsk_stron already sized for the page
        ' count and wskNazwaDokumentu_ already set, as the add button arranges. Writes per-page
        ' files, then merges or renames them and opens the result.
        flaga_Esc = False
        Dim Strona As Integer
        Dim Plik As String
        Dim spad, szerokosc As Single

        Dim wysokosc As Single
        ' spad is the bleed in millimetres. Every use multiplies it by 2.8346456692913385, which
        ' is 72 / 25.4, to get PDF points.
        spad = NUD_Spad.Value
        ' PageCountText + 1 slots, so the page number can serve as the index. Slot 0 is never
        ' filled, and the merge and delete loops start at 1.
        Dim Pliki_do_polaczania(CInt(ImpositionHelper.PageCountText)) As String
        Dim ilosc_stron As Integer = CInt(ImpositionHelper.PageCountText)
        ProgressBar_Postep.Visible = True
        ProgressBar_Postep.Value = 0
        ProgressBar_Postep.Maximum = ilosc_stron
        ' Each page from 1 to PageCountText gets its own temporary file, flagged or not. VB
        ' evaluates the upper bound once, before the first pass.
        For z As Integer = 1 To CInt(ImpositionHelper.PageCountText)
            Application.DoEvents()
            ' Checked before each page, not in the middle of one. A dialog result of 1 ends the
            ' run, and files already written for earlier pages stay on disk, neither merged nor
            ' deleted. Any other answer resumes.
            If flaga_Esc = True Then
                If SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_dzialanie_modulu, _
                             Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 1 Then
                    ProgressBar_Postep.Value = 0
                    ProgressBar_Postep.Text = ""
                    ProgressBar_Postep.Visible = False
                    Exit Sub
                Else
                    flaga_Esc = False
                End If
            End If
            Dim imp_Doc As New ceTe.DynamicPDF.Document
            ' Flagged pages get bleed. Unflagged ones go to the Else branch, which copies the page
            ' at its own size.
            If wsk_stron(z) Then
                Try
                    ' Loads page z's geometry into ImpositionHelper. ImageWidthMm and
                    ' ImageHeightMm are read only after this call.
                    SettingsFileWriter.TryReadPageGeometry(wskNazwaDokumentu_, z, True)
                    Strona = z
                    Plik = wskNazwaDokumentu_
                    ProgressBar_Postep.Text = Messages.txtStrona & " " & z _
                                & Messages.txtDrugi_Nacisnij & Messages.txtESC & Messages.txtPrzerwac_dzialanie_modulu
                    ProgressBar_Postep.Value = z
                    ' ImageWidthMm is used as points, not millimetres: it is added to the bleed in
                    ' points here and multiplied by 0.35278 in Rysuj_Siatke_mm. Example: a 595.28
                    ' × 841.89 pt page with a 3 mm (8.50 pt) bleed becomes 612.29 × 858.90 pt.
                    szerokosc = ImpositionHelper.ImageWidthMm + 2 * spad * 2.8346456692913385
                    ' Same for the height. szerokosc holds the new width and wysokosc the new height, in the
                    ' order Page takes them.
                    wysokosc = ImpositionHelper.ImageHeightMm + 2 * spad * 2.8346456692913385

                    ' Zero page margin, so element coordinates are measured from the page edge.
                    Dim MyPage As New ceTe.DynamicPDF.Page(szerokosc, wysokosc, 0.0F)
                    Dim LoadAreaStartGorny As ceTe.DynamicPDF.Merger.ImportedPageArea
                    Dim LoadAreaStartLewy As ceTe.DynamicPDF.Merger.ImportedPageArea
                    Dim LoadAreaStartPrawy As ceTe.DynamicPDF.Merger.ImportedPageArea
                    Dim LoadAreaStartDolny As ceTe.DynamicPDF.Merger.ImportedPageArea
                    Dim LoadAreaStartRogLewyGorny As ceTe.DynamicPDF.Merger.ImportedPageArea
                    Dim LoadAreaStartRogPrawyGorny As ceTe.DynamicPDF.Merger.ImportedPageArea
                    Dim LoadAreaStartRogLewyDolny As ceTe.DynamicPDF.Merger.ImportedPageArea
                    Dim LoadAreaStartRogPrawyDolny As ceTe.DynamicPDF.Merger.ImportedPageArea

                    'środek- orginał - zawiera spad i szpalte zewnetrzna
                    Dim LoadAreaStart As New ceTe.DynamicPDF.Merger.ImportedPageArea(Plik, Strona, _
                               spad * 2.8346456692913385, spad * 2.8346456692913385, 1.0F)

                    ' The centre copy sits at (spad, spad), leaving a bleed-wide frame on every
                    ' side. When SB_SpadyNad is on, it is added before the eight strips, so the
                    ' strips are drawn over it where they overlap. Otherwise it is added after
                    ' them, further down.
                    If SB_SpadyNad.Value Then MyPage.Elements.Add(LoadAreaStart)

                    'left  - zawiera spad i szpalte zewnetrzna  góra i dół
                    LoadAreaStartLewy = New ceTe.DynamicPDF.Merger.ImportedPageArea(Plik, _
                               Strona, 0, spad * 2.8346456692913385, 1.0F)
                    ' Left strip, at x 0 and y spad. The two clips keep only the source band that
                    ' starts OuterLeft in from the left edge and is SpreadLeft wide. With the
                    ' defaults, 595.28 − 0.28 pt is cut from the right and nothing from the left,
                    ' leaving 0.28 pt. The area gets width OuterLeft + SpreadLeft + bleed (3.1 mm,
                    ' 8.79 pt), spanning the bleed and reaching into the centre copy.
                    LoadAreaStartLewy.Contents.ClipLeft = OuterLeftInput.Value * 2.8346456692913385
                    LoadAreaStartLewy.Contents.ClipRight = ImpositionHelper.ImageWidthMm _
                               - (OuterLeftInput.Value + SpreadLeftInput.Value) * 2.8346456692913385
                    LoadAreaStartLewy.Contents.ClipTop = 0
                    LoadAreaStartLewy.Contents.ClipBottom = 0
                    LoadAreaStartLewy.Width = (OuterLeftInput.Value + SpreadLeftInput.Value + spad) * 2.8346456692913385
                    LoadAreaStartLewy.Height = ImpositionHelper.ImageHeightMm

                    'Right zawiera spadi szpalte zewnetrzna góra i dół
                    LoadAreaStartPrawy = New ceTe.DynamicPDF.Merger.ImportedPageArea(Plik, Strona, _
                              szerokosc - (OuterRightInput.Value + SpreadRightInput.Value + spad) * 2.8346456692913385, _
                              spad * 2.8346456692913385, 1.0F)
                    ' Mirror of the left strip. Its x of szerokosc − (OuterRight + SpreadRight +
                    ' bleed) pt puts its right edge on the new page's right edge. The clips keep
                    ' the SpreadRight band that lies OuterRight in from the source's right edge.
                    LoadAreaStartPrawy.Contents.ClipLeft = ImpositionHelper.ImageWidthMm _
                               - (OuterRightInput.Value + SpreadRightInput.Value) * 2.8346456692913385
                    LoadAreaStartPrawy.Contents.ClipRight = OuterRightInput.Value * 2.8346456692913385
                    LoadAreaStartPrawy.Contents.ClipTop = 0
                    LoadAreaStartPrawy.Contents.ClipBottom = 0
                    LoadAreaStartPrawy.Width = (OuterRightInput.Value + SpreadRightInput.Value + spad) * 2.8346456692913385
                    LoadAreaStartPrawy.Height = ImpositionHelper.ImageHeightMm

                    'gorny
                    LoadAreaStartGorny = New ceTe.DynamicPDF.Merger.ImportedPageArea( _
                               Plik, Strona, spad * 2.8346456692913385, 0, 1.0F)
                    LoadAreaStartGorny.Contents.ClipLeft = 0
                    LoadAreaStartGorny.Contents.ClipRight = 0
                    ' Top strip, at x spad and y 0. It follows the left strip's scheme turned
                    ' vertical: it keeps the SpreadTop band lying OuterTop below the source's top
                    ' edge and spans the page width.
                    LoadAreaStartGorny.Contents.ClipTop = OuterTopInput.Value * 2.8346456692913385
                    LoadAreaStartGorny.Contents.ClipBottom = ImpositionHelper.ImageHeightMm _
                               - (OuterTopInput.Value + SpreadTopInput.Value) * 2.8346456692913385
                    LoadAreaStartGorny.Width = ImpositionHelper.ImageWidthMm
                    LoadAreaStartGorny.Height = (OuterTopInput.Value + SpreadTopInput.Value + spad) * 2.8346456692913385

                    'dolny
                    LoadAreaStartDolny = New ceTe.DynamicPDF.Merger.ImportedPageArea( _
                               Plik, Strona, spad * 2.8346456692913385, _
                               wysokosc - (OuterBottomInput.Value + SpreadBottomInput.Value + spad) * 2.8346456692913385, _
                               1.0F)
                    ' The area's top is wysokosc minus margin, band and bleed, so this strip ends on the
                    ' new page's bottom edge.
                    LoadAreaStartDolny.Contents.ClipLeft = 0
                    LoadAreaStartDolny.Contents.ClipRight = 0
                    ' Keeps the SpreadBottom band lying OuterBottom above the source's bottom
                    ' edge; the vertical counterpart of the right strip.
                    LoadAreaStartDolny.Contents.ClipTop = ImpositionHelper.ImageHeightMm _
                               - (OuterBottomInput.Value + SpreadBottomInput.Value) * 2.8346456692913385
                    LoadAreaStartDolny.Contents.ClipBottom = OuterBottomInput.Value * 2.8346456692913385
                    LoadAreaStartDolny.Width = ImpositionHelper.ImageWidthMm
                    LoadAreaStartDolny.Height = (OuterBottomInput.Value + SpreadBottomInput.Value + spad) * 2.8346456692913385

                    'lewy gorny
                    LoadAreaStartRogLewyGorny = New ceTe.DynamicPDF.Merger.ImportedPageArea( _
                            Plik, Strona, 0, 0, 1.0F)
                    ' Each corner combines the clips of its two neighbouring strips, so only a
                    ' SpreadLeft × SpreadTop patch of the source remains (0.28 × 0.28 pt with the
                    ' defaults). It takes the width of one strip and the height of the other. This
                    ' one sits at the page's top-left corner.
                    LoadAreaStartRogLewyGorny.Contents.ClipLeft = OuterLeftInput.Value * 2.8346456692913385
                    LoadAreaStartRogLewyGorny.Contents.ClipRight = _
                                ImpositionHelper.ImageWidthMm - (OuterLeftInput.Value + SpreadLeftInput.Value) * 2.8346456692913385
                    LoadAreaStartRogLewyGorny.Contents.ClipTop = OuterTopInput.Value * 2.8346456692913385
                    LoadAreaStartRogLewyGorny.Contents.ClipBottom = _
                                ImpositionHelper.ImageHeightMm - (OuterTopInput.Value + SpreadTopInput.Value) * 2.8346456692913385
                    LoadAreaStartRogLewyGorny.Width = (OuterLeftInput.Value + SpreadLeftInput.Value + spad) * 2.8346456692913385
                    LoadAreaStartRogLewyGorny.Height = (OuterTopInput.Value + SpreadTopInput.Value + spad) * 2.8346456692913385

                    'Prawy gorny
                    LoadAreaStartRogPrawyGorny = New ceTe.DynamicPDF.Merger.ImportedPageArea( _
                            Plik, Strona, szerokosc - (OuterRightInput.Value + SpreadRightInput.Value + spad) * 2.8346456692913385, _
                            0, 1.0F)
                    ' Top-right corner: x as for the right strip, y 0, clipped like the right and
                    ' top strips together.
                    LoadAreaStartRogPrawyGorny.Contents.ClipLeft = _
                                ImpositionHelper.ImageWidthMm - (OuterRightInput.Value + SpreadRightInput.Value) * 2.8346456692913385
                    LoadAreaStartRogPrawyGorny.Contents.ClipRight = OuterRightInput.Value * 2.8346456692913385
                    LoadAreaStartRogPrawyGorny.Contents.ClipTop = OuterTopInput.Value * 2.8346456692913385
                    LoadAreaStartRogPrawyGorny.Contents.ClipBottom = ImpositionHelper.ImageHeightMm _
                                - (OuterTopInput.Value + SpreadTopInput.Value) * 2.8346456692913385
                    LoadAreaStartRogPrawyGorny.Width = (OuterRightInput.Value + SpreadRightInput.Value + spad) * 2.8346456692913385
                    LoadAreaStartRogPrawyGorny.Height = (OuterTopInput.Value + SpreadTopInput.Value + spad) * 2.8346456692913385

                    'dolny lewy
                    LoadAreaStartRogLewyDolny = New ceTe.DynamicPDF.Merger.ImportedPageArea( _
                            Plik, Strona, 0, wysokosc - (OuterBottomInput.Value + SpreadBottomInput.Value + spad) * 2.8346456692913385, _
                            1.0F)
                    ' Bottom-left corner: x 0, y as for the bottom strip, clipped like the left
                    ' and bottom strips together.
                    LoadAreaStartRogLewyDolny.Contents.ClipLeft = OuterLeftInput.Value * 2.8346456692913385
                    LoadAreaStartRogLewyDolny.Contents.ClipRight = _
                                ImpositionHelper.ImageWidthMm - (OuterLeftInput.Value + SpreadLeftInput.Value) * 2.8346456692913385
                    LoadAreaStartRogLewyDolny.Contents.ClipTop = _
                                ImpositionHelper.ImageHeightMm - (OuterBottomInput.Value + SpreadBottomInput.Value) * 2.8346456692913385
                    LoadAreaStartRogLewyDolny.Contents.ClipBottom = OuterBottomInput.Value * 2.8346456692913385
                    LoadAreaStartRogLewyDolny.Width = (OuterLeftInput.Value + SpreadLeftInput.Value + spad) * 2.8346456692913385
                    LoadAreaStartRogLewyDolny.Height = (OuterBottomInput.Value + SpreadBottomInput.Value + spad) * 2.8346456692913385

                    'Prawy dolny
                    LoadAreaStartRogPrawyDolny = New ceTe.DynamicPDF.Merger.ImportedPageArea( _
                              Plik, Strona, szerokosc - (OuterRightInput.Value + SpreadRightInput.Value + spad) * 2.8346456692913385 _
                              , wysokosc - (OuterBottomInput.Value + SpreadBottomInput.Value + spad) * 2.8346456692913385, _
                             1.0F)
                    ' Bottom-right corner: x of the right strip and y of the bottom strip, so it
                    ' ends on the new page's bottom-right corner.
                    LoadAreaStartRogPrawyDolny.Contents.ClipLeft = _
                              ImpositionHelper.ImageWidthMm - (OuterRightInput.Value + SpreadRightInput.Value) * 2.8346456692913385
                    LoadAreaStartRogPrawyDolny.Contents.ClipRight = OuterRightInput.Value * 2.8346456692913385
                    LoadAreaStartRogPrawyDolny.Contents.ClipTop = _
                              ImpositionHelper.ImageHeightMm - (OuterBottomInput.Value + SpreadBottomInput.Value) * 2.8346456692913385
                    LoadAreaStartRogPrawyDolny.Contents.ClipBottom = OuterBottomInput.Value * 2.8346456692913385
                    LoadAreaStartRogPrawyDolny.Width = (OuterRightInput.Value + SpreadRightInput.Value + spad) * 2.8346456692913385
                    LoadAreaStartRogPrawyDolny.Height = (OuterBottomInput.Value + SpreadBottomInput.Value + spad) * 2.8346456692913385
                    ' Sides go first, then corners. Where a corner overlaps a side strip (for
                    ' example y 8.50 to 8.79 pt on the left with the defaults), the corner is
                    ' drawn on top.
                    MyPage.Elements.Add(LoadAreaStartLewy)
                    MyPage.Elements.Add(LoadAreaStartPrawy)
                    MyPage.Elements.Add(LoadAreaStartGorny)
                    MyPage.Elements.Add(LoadAreaStartDolny)
                    MyPage.Elements.Add(LoadAreaStartRogLewyGorny)
                    MyPage.Elements.Add(LoadAreaStartRogPrawyGorny)
                    MyPage.Elements.Add(LoadAreaStartRogLewyDolny)
                    MyPage.Elements.Add(LoadAreaStartRogPrawyDolny)

                    If Not SB_SpadyNad.Value Then
                        'środek- orginał - zawiera spad i szpalte zewnetrzna
                        MyPage.Elements.Add(LoadAreaStart)
                    End If
                    ' The grid is added after all page copies, so it lies over them.
                    If SB_RysujSiatke.Value Then
                        Rysuj_Siatke_mm(MyPage)
                    End If

                    ' ExtendedPageDimensions is built from the page's own edge and body, so the
                    ' trim and bleed boxes can be set and the result assigned back to
                    ' MyPage.Dimensions.
                    Dim mpDim As ceTe.DynamicPDF.PageDimensions = MyPage.Dimensions
                    Dim extMpDim As New ceTe.DynamicPDF.ExtendedPageDimensions(mpDim.Edge, mpDim.Body)
                    extMpDim.TrimBox.Width = ImpositionHelper.ImageWidthMm
                    extMpDim.TrimBox.Height = ImpositionHelper.ImageHeightMm
                    ' On the enlarged page, the trim box is shifted down and right by the bleed in
                    ' points to line up with the centre copy. Its bottom and right edges add
                    ' PrintMarginRight and PrintMarginLeft to the shifted top and left.
                    extMpDim.TrimBox.Top = ImpositionHelper.FoldOffsetMm + spad * 2.8346456692913385
                    extMpDim.TrimBox.Bottom = extMpDim.TrimBox.Top + ImpositionHelper.PrintMarginRight
                    extMpDim.TrimBox.Left = ImpositionHelper.RegistrationSizeMm + spad * 2.8346456692913385
                    extMpDim.TrimBox.Right = extMpDim.TrimBox.Left + ImpositionHelper.PrintMarginLeft

                    ' The bleed box is the media box grown by 1 pt on each side. For a 612.29 pt
                    ' wide page it is 614.29 pt wide and starts 1 pt left of the media box.
                    extMpDim.BleedBox.Width = extMpDim.MediaBox.Width + 2
                    extMpDim.BleedBox.Height = extMpDim.MediaBox.Height + 2
                    extMpDim.BleedBox.Left = extMpDim.MediaBox.Left - 1
                    extMpDim.BleedBox.Top = extMpDim.MediaBox.Top - 1
                    extMpDim.BleedBox.Right = extMpDim.MediaBox.Right + 1
                    extMpDim.BleedBox.Bottom = extMpDim.MediaBox.Bottom + 1

                    MyPage.Dimensions = extMpDim

                    ' Both branches read the same shared SettingsFileWriter.PageRotation, so
                    ' flagged and unflagged pages follow one setting.
                    MyPage.Rotate = SettingsFileWriter.PageRotation 'rotacja

                    imp_Doc.Pages.Add(MyPage)

                    imp_Doc.Producer = My.Settings.docProducer
                    imp_Doc.Creator = My.Settings.docCreator

                    ' Each metadata field falls back to the output name (base name, suffix and
                    ' .PDF) when its options box is empty. The same rule repeats for unflagged
                    ' pages and the merged file.
                    If Form_Opcje.TextBoxX_Autor.Text <> "" Then
                        imp_Doc.Author = Form_Opcje.TextBoxX_Autor.Text
                    Else
                        imp_Doc.Author = System.IO.Path.GetFileNameWithoutExtension(Plik) _
                            & SettingsFileWriter.PendingText & ".PDF"
                    End If

                    'ustawianie ewentualnych tutułu i tematu pliku wyjściowego
                    If Form_Opcje.TextBoxX_Tytul.Text <> "" Then
                        imp_Doc.Title = Form_Opcje.TextBoxX_Tytul.Text
                    Else
                        imp_Doc.Title = System.IO.Path.GetFileNameWithoutExtension(Plik) _
                            & SettingsFileWriter.PendingText & ".PDF"
                    End If

                    If Form_Opcje.TextBoxX_Temat.Text <> "" Then
                        imp_Doc.Subject = Form_Opcje.TextBoxX_Temat.Text
                    Else
                        imp_Doc.Subject = System.IO.Path.GetFileNameWithoutExtension(Plik) _
                            & SettingsFileWriter.PendingText & ".PDF"
                    End If

                    'ustawianie ewentualnego słowa kluczowego pliku wyjściowego
                    If Form_Opcje.TextBoxX_Keywords.Text <> "" Then
                        imp_Doc.Keywords = Form_Opcje.TextBoxX_Keywords.Text
                    Else
                        imp_Doc.Keywords = System.IO.Path.GetFileNameWithoutExtension(Plik) _
                            & SettingsFileWriter.PendingText & ".PDF"
                    End If

                    ' The temporary name is folder, base name, suffix and page number. With
                    ' C:\a\book.pdf, suffix "_s" and page 3, it is C:\a\book_s3.PDF.
                    imp_Doc.Draw(System.IO.Path.GetDirectoryName(Plik) & "\" & _
                                  System.IO.Path.GetFileNameWithoutExtension(Plik) & SettingsFileWriter.PendingText & _
                                  z & ".PDF")
                    ' Stored under the page number for the rename, merge and delete steps, built
                    ' exactly like the path just drawn.
                    Pliki_do_polaczania(z) = System.IO.Path.GetDirectoryName(Plik) & "\" & _
                                  System.IO.Path.GetFileNameWithoutExtension(Plik) & SettingsFileWriter.PendingText & _
                                  z & ".PDF"
                    imp_Doc = Nothing
                Catch ex As Exception
                    ' A failure on any page ends the whole run after this warning. Earlier
                    ' temporary files stay on disk and nothing is merged.
                    SettingsFileWriter.ShowMessageDialog(Messages.txtStrona & " " & z & " " & Messages.txtNie_mozna_dodac_spadow_do_strony1, _
                                     Messages.txtOstrzezenie, Messages.txtPrzycisk_OK_, "", "", "!"c)
                    ' Set so the add button closes the form once Dodaj_Spady returns.
                    flaga_Esc = True
                    Exit Sub
                End Try
            Else

                Try
                    ' Unflagged page: the same geometry read and progress update, but the page
                    ' keeps its source size and gets no strips or grid.
                    SettingsFileWriter.TryReadPageGeometry(wskNazwaDokumentu_, z, True)
                    Strona = z
                    Plik = wskNazwaDokumentu_
                    ProgressBar_Postep.Text = Messages.txtStrona & " " & z _
                                & Messages.txtDrugi_Nacisnij & Messages.txtESC & Messages.txtPrzerwac_dzialanie_modulu
                    ProgressBar_Postep.Value = z

                    Dim MyPage As New ceTe.DynamicPDF.Page(ImpositionHelper.ImageWidthMm, ImpositionHelper.ImageHeightMm, _
                                                  0.0F)
                    ' There is no Dim here, unlike the flagged branch, so this assigns the class
                    ' field, which keeps the last unflagged page's area after the loop.
                    LoadAreaStart = New ceTe.DynamicPDF.Merger.ImportedPageArea(Plik, Strona, 0, 0, 1.0F)
                    LoadAreaStart.Width = ImpositionHelper.ImageWidthMm
                    LoadAreaStart.Height = ImpositionHelper.ImageHeightMm

                    Dim myPageDim As ceTe.DynamicPDF.PageDimensions = MyPage.Dimensions
                    Dim extmyPageDim As New ceTe.DynamicPDF.ExtendedPageDimensions(myPageDim.Edge, myPageDim.Body)
                    ' Here the trim width and height come from PrintMarginLeft and
                    ' PrintMarginRight, and the box is not shifted by a bleed, because this page
                    ' has none.
                    extmyPageDim.TrimBox.Width = ImpositionHelper.PrintMarginLeft
                    extmyPageDim.TrimBox.Height = ImpositionHelper.PrintMarginRight
                    extmyPageDim.TrimBox.Top = ImpositionHelper.FoldOffsetMm
                    extmyPageDim.TrimBox.Bottom = extmyPageDim.TrimBox.Top + ImpositionHelper.PrintMarginRight
                    extmyPageDim.TrimBox.Left = ImpositionHelper.RegistrationSizeMm
                    extmyPageDim.TrimBox.Right = extmyPageDim.TrimBox.Left + ImpositionHelper.PrintMarginLeft

                    extmyPageDim.BleedBox.Width = extmyPageDim.MediaBox.Width + 2
                    extmyPageDim.BleedBox.Height = extmyPageDim.MediaBox.Height + 2
                    extmyPageDim.BleedBox.Left = extmyPageDim.MediaBox.Left - 1
                    extmyPageDim.BleedBox.Top = extmyPageDim.MediaBox.Top - 1
                    extmyPageDim.BleedBox.Right = extmyPageDim.MediaBox.Right + 1
                    extmyPageDim.BleedBox.Bottom = extmyPageDim.MediaBox.Bottom + 1

                    MyPage.Dimensions = extmyPageDim

                    MyPage.Elements.Add(LoadAreaStart)
                    MyPage.Rotate = SettingsFileWriter.PageRotation 'rotacja

                    imp_Doc.Pages.Add(MyPage)
                    imp_Doc.Producer = My.Settings.docProducer
                    imp_Doc.Creator = My.Settings.docCreator

                    If Form_Opcje.TextBoxX_Autor.Text <> "" Then
                        imp_Doc.Author = Form_Opcje.TextBoxX_Autor.Text
                    Else
                        imp_Doc.Author = System.IO.Path.GetFileNameWithoutExtension(Plik) _
                            & SettingsFileWriter.PendingText & ".PDF"
                    End If

                    'ustawianie ewentualnych tutułu i tematu pliku wyjściowego
                    If Form_Opcje.TextBoxX_Tytul.Text <> "" Then
                        imp_Doc.Title = Form_Opcje.TextBoxX_Tytul.Text
                    Else
                        imp_Doc.Title = System.IO.Path.GetFileNameWithoutExtension(Plik) _
                            & SettingsFileWriter.PendingText & ".PDF"
                    End If

                    If Form_Opcje.TextBoxX_Temat.Text <> "" Then
                        imp_Doc.Subject = Form_Opcje.TextBoxX_Temat.Text
                    Else
                        imp_Doc.Subject = System.IO.Path.GetFileNameWithoutExtension(Plik) _
                            & SettingsFileWriter.PendingText & ".PDF"
                    End If

                    'ustawianie ewentualnego słowa kluczowego pliku wyjściowego
                    If Form_Opcje.TextBoxX_Keywords.Text <> "" Then
                        imp_Doc.Keywords = Form_Opcje.TextBoxX_Keywords.Text
                    Else
                        imp_Doc.Keywords = System.IO.Path.GetFileNameWithoutExtension(Plik) _
                            & SettingsFileWriter.PendingText & ".PDF"
                    End If

                    imp_Doc.Draw(System.IO.Path.GetDirectoryName(Plik) & "\" & _
                                  System.IO.Path.GetFileNameWithoutExtension(Plik) & SettingsFileWriter.PendingText & _
                                  z & ".PDF")
                    Pliki_do_polaczania(z) = System.IO.Path.GetDirectoryName(Plik) & "\" & _
                                  System.IO.Path.GetFileNameWithoutExtension(Plik) & SettingsFileWriter.PendingText & _
                                  z & ".PDF"
                    imp_Doc = Nothing
                Catch ex As Exception
                    SettingsFileWriter.ShowMessageDialog(Messages.txtStrona & " " & z & " " & Messages.txtNie_mozna_dodac_spadow_do_strony1, _
                                     Messages.txtOstrzezenie, Messages.txtPrzycisk_OK_, "", "", "!"c)
                    flaga_Esc = True
                    Exit Sub
                End Try
            End If
        Next

        'teraz już mogę składać pliki
        ProgressBar_Postep.Text = Messages.txtCzekaj_zapisywanie_pliku & "..."
        ' Forces a repaint so the waiting text appears before the rename or merge, which runs
        ' without DoEvents.
        Refresh()

        'w przypadku jednostronnego zespolenia - zmień nazwę
        If ilosc_stron = 1 Then
            ' A one-page document has nothing to merge, so its only temporary file is renamed to
            ' the final name, for example book_s1.PDF to book_s.PDF. The test uses the page count,
            ' not how many pages were flagged.
            Rename(System.IO.Path.GetDirectoryName(wskNazwaDokumentu_) & "\" & _
                                  System.IO.Path.GetFileNameWithoutExtension(wskNazwaDokumentu_) & SettingsFileWriter.PendingText & _
                                  "1.PDF", System.IO.Path.GetDirectoryName(wskNazwaDokumentu_) & "\" & _
                                  System.IO.Path.GetFileNameWithoutExtension(wskNazwaDokumentu_) & _
                                  SettingsFileWriter.PendingText & ".PDF")
            'otwórz plik po jego powstaniu
            Process.Start(System.IO.Path.GetDirectoryName((System.IO.Path.GetDirectoryName(wskNazwaDokumentu_) & "\" & _
                                  System.IO.Path.GetFileNameWithoutExtension(wskNazwaDokumentu_) & _
                                  SettingsFileWriter.PendingText & ".PDF")), CStr(Me.TopMost))

            ' The previous Process.Start opens the output folder; this one opens the final PDF
            ' with its associated program. Both pass TopMost as the text "True" or "False" as the
            ' argument.
            Process.Start(System.IO.Path.GetDirectoryName(wskNazwaDokumentu_) & "\" & _
                                 System.IO.Path.GetFileNameWithoutExtension(wskNazwaDokumentu_) & _
                                 SettingsFileWriter.PendingText & ".PDF", CStr(Me.TopMost))

        Else
            'dla wielu plików
            Dim imp_Doc_Plik_wyjsciowy As New ceTe.DynamicPDF.Merger.MergeDocument
            ' Merged-file metadata follows the same fallback rule as the per-page files, based on
            ' the input path instead of Plik.
            imp_Doc_Plik_wyjsciowy.Producer = My.Settings.docProducer
            imp_Doc_Plik_wyjsciowy.Creator = My.Settings.docCreator

            If Form_Opcje.TextBoxX_Autor.Text <> "" Then
                imp_Doc_Plik_wyjsciowy.Author = Form_Opcje.TextBoxX_Autor.Text
            Else
                imp_Doc_Plik_wyjsciowy.Author = System.IO.Path.GetFileNameWithoutExtension(wskNazwaDokumentu_) _
                    & SettingsFileWriter.PendingText & ".PDF"
            End If

            'ustawianie ewentualnych tutułu i tematu pliku wyjściowego
            If Form_Opcje.TextBoxX_Tytul.Text <> "" Then
                imp_Doc_Plik_wyjsciowy.Title = Form_Opcje.TextBoxX_Tytul.Text
            Else
                imp_Doc_Plik_wyjsciowy.Title = System.IO.Path.GetFileNameWithoutExtension(wskNazwaDokumentu_) _
                    & SettingsFileWriter.PendingText & ".PDF"
            End If

            If Form_Opcje.TextBoxX_Temat.Text <> "" Then
                imp_Doc_Plik_wyjsciowy.Subject = Form_Opcje.TextBoxX_Temat.Text
            Else
                imp_Doc_Plik_wyjsciowy.Subject = System.IO.Path.GetFileNameWithoutExtension(wskNazwaDokumentu_) _
                    & SettingsFileWriter.PendingText & ".PDF"
            End If

            'ustawianie ewentualnego słowa kluczowego pliku wyjściowego
            If Form_Opcje.TextBoxX_Keywords.Text <> "" Then
                imp_Doc_Plik_wyjsciowy.Keywords = Form_Opcje.TextBoxX_Keywords.Text
            Else
                imp_Doc_Plik_wyjsciowy.Keywords = System.IO.Path.GetFileNameWithoutExtension(wskNazwaDokumentu_) _
                    & SettingsFileWriter.PendingText & ".PDF"
            End If

            ' The loop counter is the shared member ImpositionHelper.LoopIndex, so it keeps the
            ' last index after the loop. In VB an empty string equals Nothing, so empty slots are
            ' skipped too.
            For ImpositionHelper.LoopIndex = 1 To Pliki_do_polaczania.Length - 1
                If Pliki_do_polaczania(ImpositionHelper.LoopIndex) <> Nothing Then
                    Try
                        ' Each temporary file is appended whole. The first one that cannot be
                        ' opened or appended ends the run with an error, and all temporary files
                        ' stay on disk.
                        Dim imp_Doc_Plik_Doc As New ceTe.DynamicPDF.Merger.PdfDocument(Pliki_do_polaczania(ImpositionHelper.LoopIndex))
                        imp_Doc_Plik_wyjsciowy.Append(imp_Doc_Plik_Doc, ceTe.DynamicPDF.Merger.MergeOptions.None)
                    Catch ex As Exception
                        ProgressBar_Postep.Visible = False
                        ProgressBar_Postep.Text = ""
                        ProgressBar_Postep.Value = 0
                        SettingsFileWriter.ShowMessageDialog(Messages.txtProgram_nie_moze_polaczyc1, Messages.txtBlad, Messages.txtPrzycisk_OK_, "", "", "!"c)
                        Me.Cursor = Cursors.Default
                        Me.CancelButton = ButtonX_Anuluj
                        Exit Sub
                    End Try

                End If
            Next
            ' Busy-waits on the UI thread with no DoEvents. The window neither repaints nor sees
            ' Esc until CanCreateOutputFile returns True or reports a lock, which the check below handles.
            Do
                'czekaj, aż plik zostanie zapisany
            Loop Until ImpositionHelper.CanCreateOutputFile(System.IO.Path.GetDirectoryName(wskNazwaDokumentu_) & "\" & _
                                  System.IO.Path.GetFileNameWithoutExtension(wskNazwaDokumentu_) & SettingsFileWriter.PendingText & _
                                  ".PDF") OrElse ImpositionHelper.FileLocked

            ' When the output is reported locked, the merged document is never drawn. The output
            ' folder opens and the form closes, skipping the temporary-file deletion and the
            ' SPREPARATOR_TMP cleanup below.
            If ImpositionHelper.FileLocked Then
                Process.Start(System.IO.Path.GetDirectoryName((System.IO.Path.GetDirectoryName(wskNazwaDokumentu_) & "\" & _
                System.IO.Path.GetFileNameWithoutExtension(wskNazwaDokumentu_) & _
                SettingsFileWriter.PendingText & ".PDF")), CStr(Me.TopMost))

                Me.Close()
                Exit Sub
            End If

            ' Draws only when at least one page was appended. With zero pages no final file is
            ' written, but the temporary files are still deleted and the folder and final path are
            ' still opened.
            If imp_Doc_Plik_wyjsciowy.Pages.Count > 0 Then
                ProgressBar_Postep.Text = Messages.txtCzekaj_zapisywanie_pliku & "..."
                ProgressBar_Postep.Value = 0
                Try
                    imp_Doc_Plik_wyjsciowy.Draw(System.IO.Path.GetDirectoryName(wskNazwaDokumentu_) & "\" & _
                                  System.IO.Path.GetFileNameWithoutExtension(wskNazwaDokumentu_) & SettingsFileWriter.PendingText & ".PDF")
                Catch ex As Exception
                    ProgressBar_Postep.Visible = False
                    ProgressBar_Postep.Text = ""
                    ProgressBar_Postep.Value = 0
                    SettingsFileWriter.ShowMessageDialog(Messages.txtProgram_nie_moze_polaczyc1, Messages.txtBlad, Messages.txtPrzycisk_OK_, "", "", "!"c)
                    Me.Cursor = Cursors.Default
                    Me.CancelButton = ButtonX_Anuluj
                    Exit Sub
                End Try
            End If

            ' Deletes every recorded temporary file. A failure is reported for that file and the
            ' loop moves on to the next. An empty slot fails the Exists test and is skipped.
            For ImpositionHelper.LoopIndex = 1 To Pliki_do_polaczania.Length - 1
                Try
                    If IO.File.Exists(Pliki_do_polaczania(ImpositionHelper.LoopIndex)) = True Then
                        IO.File.Delete(Pliki_do_polaczania(ImpositionHelper.LoopIndex))
                    End If
                Catch ex As Exception
                    SettingsFileWriter.ShowMessageDialog(Messages.txtNie_mozna_usunac_pliku & " " & Pliki_do_polaczania(ImpositionHelper.LoopIndex) & _
                                     "." & Messages.txtPlik_zajety_inna_aplikacja, _
                                     Messages.txtOstrzezenie, Messages.txtPrzycisk_OK_, "", "", "!"c)
                End Try
            Next
            'otwórz plik po jego powstaniu
            Process.Start(System.IO.Path.GetDirectoryName((System.IO.Path.GetDirectoryName(wskNazwaDokumentu_) & "\" & _
                                  System.IO.Path.GetFileNameWithoutExtension(wskNazwaDokumentu_) & _
                                  SettingsFileWriter.PendingText & ".PDF")), CStr(Me.TopMost))

            Process.Start(System.IO.Path.GetDirectoryName(wskNazwaDokumentu_) & "\" & _
                                     System.IO.Path.GetFileNameWithoutExtension(wskNazwaDokumentu_) & _
                                     SettingsFileWriter.PendingText & ".PDF", CStr(Me.TopMost))

        End If
        ' Runs after either branch and deletes every .pdf in the SPREPARATOR_TMP folder under
        ' SettingsFileWriter.BasePath.
        Try
            Dim fileEntries As String() = Directory.GetFiles(SettingsFileWriter.BasePath & "\SPREPARATOR_TMP", "*.pdf")
            For Each fileName As String In fileEntries
                File.Delete(fileName)
            Next fileName
        Catch e As IO.DirectoryNotFoundException
            ' Only a missing folder is caught. Any other error, such as a file that cannot be
            ' deleted, leaves this method as an exception.
            Console.WriteLine(e.Message)
        End Try
        'usuwanie plików tymczasowych zakończone 
        ProgressBar_Postep.Value = 0
        ' Hiding the bar also stops the spinner, through ProgressBar_Postep_VisibleChanged.
        ProgressBar_Postep.Text = ""
        ProgressBar_Postep.Visible = False
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Draws a millimetre grid and a trim outline over a flagged page, all in 30% black CMYK.
    ''' Positions are counted in millimetres from the bleed and converted at 2.8346456692913385
    ''' points per mm, while 0.35278 turns the page size in points into millimetres. Lines cover the
    ''' trimmed area only, not the bleed.
    ''' </summary>
    Sub Rysuj_Siatke_mm(ByVal MyPage As ceTe.DynamicPDF.Page)
        'siatka mm
        Dim cmykColor As ceTe.DynamicPDF.CmykColor = New ceTe.DynamicPDF.CmykColor(0.0F, 0.0F, 0.0F, 0.3F)
        ' Vertical 0.1 pt lines at every millimetre. With a 3 mm bleed and a 595.28 pt wide page,
        ' 595.28 × 0.35278 = 210.00 mm, so x runs from 3 to 213 mm: 211 lines. CInt rounds the
        ' upper bound to a whole millimetre. The shared ImpositionHelper.PageIndexA is the
        ' counter.
        For ImpositionHelper.PageIndexA = CInt(NUD_Spad.Value) To CInt(Math.Round(ImpositionHelper.ImageWidthMm * 0.35278, 5) + NUD_Spad.Value)
            MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line( _
                                       ImpositionHelper.PageIndexA * 2.8346456692913385, NUD_Spad.Value * 2.8346456692913385, _
                                       ImpositionHelper.PageIndexA * 2.8346456692913385, _
                                       ImpositionHelper.ImageHeightMm + NUD_Spad.Value * 2.8346456692913385, 0.1F, _
                                                                                  cmykColor))
        Next


        ' Every fifth millimetre counted from the bleed, redrawn at 0.3 width over the thin lines.
        ' With a 3 mm bleed that is 3, 8, 13 mm and so on, so heavier lines mark distances from
        ' the trim edge, not the page edge.
        For ImpositionHelper.PageIndexA = CInt(NUD_Spad.Value) To CInt(Math.Round(ImpositionHelper.ImageWidthMm * 0.35278, 5) + NUD_Spad.Value) Step 5
            MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line( _
                                       ImpositionHelper.PageIndexA * 2.8346456692913385, NUD_Spad.Value * 2.8346456692913385, _
                                       ImpositionHelper.PageIndexA * 2.8346456692913385, _
                                       ImpositionHelper.ImageHeightMm + NUD_Spad.Value * 2.8346456692913385, 0.3F, _
                                                                                  cmykColor))
        Next

        ' Every tenth millimetre from the bleed, at 0.6 width, over both lighter sets.
        For ImpositionHelper.PageIndexA = CInt(NUD_Spad.Value) To CInt(Math.Round(ImpositionHelper.ImageWidthMm * 0.35278, 5) + NUD_Spad.Value) Step 10
            MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line( _
                                       ImpositionHelper.PageIndexA * 2.8346456692913385, NUD_Spad.Value * 2.8346456692913385, _
                                       ImpositionHelper.PageIndexA * 2.8346456692913385, _
                                       ImpositionHelper.ImageHeightMm + NUD_Spad.Value * 2.8346456692913385, 0.6F, _
                                                                                  cmykColor))
        Next

        ' The same three weights for horizontal lines, bounded by the page height in millimetres.
        For ImpositionHelper.PageIndexA = CInt(NUD_Spad.Value) To CInt(Math.Round(ImpositionHelper.ImageHeightMm * 0.35278, 5) + NUD_Spad.Value)
            MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line( _
                                       NUD_Spad.Value * 2.8346456692913385, ImpositionHelper.PageIndexA * 2.8346456692913385, _
                                       ImpositionHelper.ImageWidthMm + NUD_Spad.Value * 2.8346456692913385, _
                                       ImpositionHelper.PageIndexA * 2.8346456692913385, 0.1F, _
                                                                                cmykColor))
        Next

        For ImpositionHelper.PageIndexA = CInt(NUD_Spad.Value) To CInt(Math.Round(ImpositionHelper.ImageHeightMm * 0.35278, 5) + NUD_Spad.Value) Step 5
            MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line( _
                                      NUD_Spad.Value * 2.8346456692913385, ImpositionHelper.PageIndexA * 2.8346456692913385, _
                                       ImpositionHelper.ImageWidthMm + NUD_Spad.Value * 2.8346456692913385, _
                                       ImpositionHelper.PageIndexA * 2.8346456692913385, 0.3F, _
                                                                                cmykColor))
        Next

        For ImpositionHelper.PageIndexA = CInt(NUD_Spad.Value) To CInt(Math.Round(ImpositionHelper.ImageHeightMm * 0.35278, 5) + NUD_Spad.Value) Step 10
            MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line( _
                                      NUD_Spad.Value * 2.8346456692913385, ImpositionHelper.PageIndexA * 2.8346456692913385, _
                                       ImpositionHelper.ImageWidthMm + NUD_Spad.Value * 2.8346456692913385, _
                                       ImpositionHelper.PageIndexA * 2.8346456692913385, 0.6F, _
                                                                                cmykColor))
        Next

        'obrys trymu 
        MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(NUD_Spad.Value * 2.8346456692913385, _
                                        NUD_Spad.Value * 2.8346456692913385, NUD_Spad.Value * 2.8346456692913385, _
                                        ImpositionHelper.ImageHeightMm + NUD_Spad.Value * 2.8346456692913385, 1.0F, cmykColor))

        ' Right trim edge at the page width converted to millimetres and back, plus the bleed. Up
        ' to the five-decimal rounding, it lands at ImageWidthMm + bleed. The line before it is
        ' the left trim edge at x = bleed.
        MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((Math.Round(ImpositionHelper.ImageWidthMm * 0.35278, 5) + NUD_Spad.Value) * 2.8346456692913385, NUD_Spad.Value * 2.8346456692913385, _
                       (Math.Round(ImpositionHelper.ImageWidthMm * 0.35278, 5) + NUD_Spad.Value) * 2.8346456692913385, ImpositionHelper.ImageHeightMm + NUD_Spad.Value * 2.8346456692913385, _
                                                                                   1.0F, cmykColor))

        ' Top trim edge at y = bleed. The next line adds the bottom edge at the page height plus
        ' the bleed.
        MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(NUD_Spad.Value * 2.8346456692913385, _
          NUD_Spad.Value * 2.8346456692913385, ImpositionHelper.ImageWidthMm + NUD_Spad.Value * 2.8346456692913385, _
          NUD_Spad.Value * 2.8346456692913385, 1.0F, cmykColor))

        MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(NUD_Spad.Value * 2.8346456692913385, _
                        (Math.Round(ImpositionHelper.ImageHeightMm * 0.35278, 5) + NUD_Spad.Value) * 2.8346456692913385, _
                        ImpositionHelper.ImageWidthMm + NUD_Spad.Value * 2.8346456692913385, (Math.Round(ImpositionHelper.ImageHeightMm * 0.35278, 5) + NUD_Spad.Value) * 2.8346456692913385, 1.0F, cmykColor))

    End Sub


    Private Sub SB_ZakresStron_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SB_ZakresStron.ValueChanged
        ' The range box and its label show only while the range switch is on.
        TextBox_Zakres.Visible = SB_ZakresStron.Value
        LabelX1.Visible = SB_ZakresStron.Value
        TextBox_Zakres.Focus()
    End Sub

    Private Sub Button_DodajSpady_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DodajSpady.Click
        ' Nothing is processed until an input file has been chosen.
        If wskNazwaDokumentu_ = "" Then

            SettingsFileWriter.ShowMessageDialog(Messages.txtPodaj_plik_do_spadododawacz, Messages.txtKomunikat, Messages.txtPrzycisk_OK_, "", "", "?"c)
            Exit Sub
        End If

        ' Spins until CanCreateOutputFile returns True or reports a lock, which the check below
        ' handles; the only other way out is wsk_wskaz_na_plik.
        While ImpositionHelper.CanCreateOutputFile(System.IO.Path.GetDirectoryName(wskNazwaDokumentu_) & "\" & System.IO.Path.GetFileNameWithoutExtension(wskNazwaDokumentu_) & SettingsFileWriter.PendingText & ".PDF") = False AndAlso ImpositionHelper.FileLocked = False
            'czekaj na przygotowanie pliku
            If wsk_wskaz_na_plik Then Exit Sub
        End While

        ' If the output is still locked after the wait, the click does nothing more and shows no
        ' message.
        If ImpositionHelper.FileLocked = False Then
            If SB_ZakresStron.Value Then
                ' With the range on, the text must be non-empty and use only digits, ",", "-" and
                ' ";". For example, "1-3,5" passes while "1 3" stops at the space. Whether the
                ' numbers make sense is left to ParsePageRanges, whose False result skips the run.
                If TextBox_Zakres.Text.Length = 0 Then
                    SettingsFileWriter.ShowMessageDialog(Messages.txtPodaj_numery_stron_do_spadododawacz, Messages.txtKomunikat, Messages.txtPrzycisk_OK_, "", "", "?"c)
                    Exit Sub
                End If
                Dim Licznik As Integer
                For Licznik = 1 To TextBox_Zakres.Text.Length
                    If Not (Mid(TextBox_Zakres.Text, Licznik, 1) = "0" Or Mid(TextBox_Zakres.Text, Licznik, 1) = "1" _
                        Or Mid(TextBox_Zakres.Text, Licznik, 1) = "2" Or Mid(TextBox_Zakres.Text, Licznik, 1) = "3" Or _
                            Mid(TextBox_Zakres.Text, Licznik, 1) = "4" Or Mid(TextBox_Zakres.Text, Licznik, 1) = "5" Or _
                            Mid(TextBox_Zakres.Text, Licznik, 1) = "6" Or Mid(TextBox_Zakres.Text, Licznik, 1) = "7" Or _
                            Mid(TextBox_Zakres.Text, Licznik, 1) = "8" Or Mid(TextBox_Zakres.Text, Licznik, 1) = "9" Or _
                            Mid(TextBox_Zakres.Text, Licznik, 1) = "," Or _
                            Mid(TextBox_Zakres.Text, Licznik, 1) = "-" Or _
                            Mid(TextBox_Zakres.Text, Licznik, 1) = ";") Then

                        SettingsFileWriter.ShowMessageDialog(Messages.txtNiedozwolony_znak_w_definicji_zakresu & "- " & Mid(TextBox_Zakres.Text, Licznik, 1), _
                                         Messages.txtKomunikat, Messages.txtPrzycisk_OK_, "", "", "!"c)
                        Exit Sub
                    End If
                Next
            End If

            ' ReDim without Preserve discards the previous run's flags. After the second ReDim,
            ' all PageCountText + 1 slots are False.
            ReDim wsk_stron(0) 'usuwam poprzednią tablicę stron
            ReDim wsk_stron(CInt(ImpositionHelper.PageCountText))

            'sprawdzanie autentyczności zakresu stron - jeśli opcja została wyłączona to ilość stron się zgadza
            If SB_ZakresStron.Value = False Then
                ' With no range, every page from 1 to PageCountText is flagged.
                For Licznik_Stron As Integer = 1 To CInt(ImpositionHelper.PageCountText)
                    wsk_stron(Licznik_Stron) = True
                Next
                Dodaj_Spady()
            Else
                'sprawdź ciąg wpisanych stron
                If SettingsFileWriter.ParsePageRanges(TextBox_Zakres.Text, wsk_stron) = True Then
                    ' Runs only when ParsePageRanges accepts the text. Pages it leaves False are
                    ' copied without bleed.
                    Dodaj_Spady()
                End If
            End If

            ' Still True after an aborted or failed run, so the form closes then.
            If flaga_Esc = True Then Me.Close()

            ' The close-after switch also closes the form after a finished run.
            If ChB_Zamknij.Value = True Then
                Me.Close()
            End If
        End If

    End Sub

    Private Sub ZamknijFormularz(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub ButtonX_Otworz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX_Otworz.Click
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' ProcessInputFile returns the path to work on, or an empty string, which resets the
            ' button and leaves no file chosen.
            wskNazwaDokumentu_ = ImpositionHelper.ProcessInputFile(OpenFileDialog1.FileName, 0, False)
            If wskNazwaDokumentu_ <> "" Then
                wsk_wybrano_Plik = True
                ' The button shows the path shortened by ShortenMiddle to 48 characters.
                ButtonX_Otworz.Text = SettingsFileWriter.ShortenMiddle(wskNazwaDokumentu_, 48)
            Else
                wsk_wybrano_Plik = False
                ButtonX_Otworz.Text = Messages.txtOtworz
            End If
        End If
    End Sub

    Private Sub ProgressBar_Postep_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProgressBar_Postep.VisibleChanged
        ' The spinner and the full-size layout follow the progress bar, so other code only shows
        ' or hides the bar.
        If ProgressBar_Postep.Visible = True Then
            ProgressLayout.Dock = DockStyle.Fill
            ProgressSpinner.Visible = True
            ProgressSpinner.IsRunning = True
        Else
            ProgressLayout.Dock = DockStyle.None
            ProgressSpinner.Visible = False
            ProgressSpinner.IsRunning = False
        End If
    End Sub

    Private Sub ButtonX_Anuluj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX_Anuluj.Click
        ' Closes the form without processing anything.
        Me.Close()
    End Sub
End Class
End Namespace
