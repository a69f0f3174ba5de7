' Draws millimetre guides onto PDF preview pages and drives the overlay form's base-file and
' per-file settings. The base PDF occupies slot 0 of the shared range and file-name arrays.
' Otworz_pliki_PDFNaklada turns the chosen range, or a typed page count, into PageCount. It then
' limits the page viewer and the execute button and rebuilds the page table, after which most
' handlers call RenderPreview. The _isInitialized flag gates recomputation:
' LoadSelectedPageSettings clears it while copying a file's stored values into the controls, so
' their change handlers do not write those values back, and sets it again afterwards.
Imports System.IO

Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports Imposition

Namespace Impozycjoner
Partial Public Class Dodatkowe_Nakladacz
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Three passes over the same range add lines every millimetre (width 0.1), every 5 mm (0.3)
    ''' and every 10 mm (0.6), so heavier strokes are stacked on the thin ones. For H_strony = 20,
    ''' vertical lines sit at 0 to 20 mm, heavier at 0, 5, 10, 15 and 20, and heaviest at 0, 10 and
    ''' 20. The loop counter is the shared ImpositionHelper.PageIndexA, so its value is left changed
    ''' after the call.
    ''' </summary>
    Sub Rysuj_Siatke_mm(ByVal MyPage As Page,
                      ByVal H_strony As Single,
                      ByVal V_strony As Single)


        Dim kolorSiatki As CmykColor
        ' 30 percent black with no colour, so the grid prints as light grey.
        kolorSiatki = New CmykColor(0, 0, 0, 0.3)

        For ImpositionHelper.PageIndexA = 0 To H_strony
            ' 2.8346456692913384 is 72/25.4, one millimetre in PDF points. The index counts
            ' millimetres, and each line spans from y 0 to V_strony.
            MyPage.Elements.Add(New Line(ImpositionHelper.PageIndexA * 2.8346456692913384, 0, ImpositionHelper.PageIndexA * 2.8346456692913384, V_strony + 0.0, 0.1, kolorSiatki))
        Next

        For ImpositionHelper.PageIndexA = 0 To H_strony Step 5
            MyPage.Elements.Add(New Line(ImpositionHelper.PageIndexA * 2.8346456692913384, 0, ImpositionHelper.PageIndexA * 2.8346456692913384, V_strony + 0.0, 0.3, kolorSiatki))
        Next

        For ImpositionHelper.PageIndexA = 0 To H_strony Step 10
            MyPage.Elements.Add(New Line(ImpositionHelper.PageIndexA * 2.8346456692913384, 0, ImpositionHelper.PageIndexA * 2.8346456692913384, V_strony + 0.0, 0.6, kolorSiatki))
        Next

        ' Horizontal lines repeat the same three weights along the vertical axis, each running
        ' from x 0 to H_strony.
        For ImpositionHelper.PageIndexA = 0 To V_strony + 0 Step 1
            MyPage.Elements.Add(New Line(0, ImpositionHelper.PageIndexA * 2.8346456692913384, H_strony + 0.0, ImpositionHelper.PageIndexA * 2.8346456692913384, 0.1, kolorSiatki))
        Next

        For ImpositionHelper.PageIndexA = 0 To V_strony + 0 Step 5
            MyPage.Elements.Add(New Line(0, ImpositionHelper.PageIndexA * 2.8346456692913384, H_strony + 0.0, ImpositionHelper.PageIndexA * 2.8346456692913384, 0.3, kolorSiatki))
        Next

        For ImpositionHelper.PageIndexA = 0 To V_strony + 0 Step 10
            MyPage.Elements.Add(New Line(0, ImpositionHelper.PageIndexA * 2.8346456692913384, H_strony + 0.0, ImpositionHelper.PageIndexA * 2.8346456692913384, 0.6, kolorSiatki))
        Next

    End Sub

    Private Sub Otworz_pliki_PDFNaklada()

        ' Nothing is computed until the form has finished setting up its controls, so handlers
        ' fired during setup leave PageCount untouched.
        If _isInitialized = True Then
            'Ilość stron definiowana
            If SB_RozmiarStronyDefiniowany.Value = True Then
                ' With a typed page count, the base range is ignored entirely.
                PageCount = II_IloscStronDefiniowany.Value
                lblIloscStron.Text = PageCount
            Else
                'Czy jest podkład?
                If _overlayFileNames(0) <> "" Then
                    'Czy podklad został wybrany?
                    If RangeEnd(0) <> RangeStart(0) Then

                        ' Both orders of the range count inclusively: start 3 and end 7 give 7-3+1
                        ' = 5, and start 7 and end 3 give |3-7-1| = 5.
                        If RangeEnd(0) >= RangeStart(0) Then
                            PageCount = RangeEnd(0) - RangeStart(0) + 1
                        End If
                        If RangeEnd(0) < RangeStart(0) Then
                            PageCount = (Math.Abs(RangeEnd(0) - RangeStart(0) - 1))
                        End If

                        ' Each page of the range is repeated II_MnoznikBazowy times, so 5 pages
                        ' with a multiplier of 3 give 15.
                        PageCount = PageCount * II_MnoznikBazowy.Value
                        lblIloscStron.Text = PageCount

                    Else
                        ' A one-page range, with start equal to end, yields just the multiplier.
                        PageCount = II_MnoznikBazowy.Value
                        lblIloscStron.Text = PageCount
                    End If
                Else
                    ' No base file and no typed count means there is nothing to impose.
                    PageCount = 0
                    lblIloscStron.Text = PageCount
                End If

            End If

            If PageCount = 0 Then
                ' The viewer's maximum is kept at 1 or more, so an empty job still has a valid
                ' page number to show.
                II_PokazStrone.Maximum = 1
            Else
                II_PokazStrone.Maximum = PageCount
            End If

            If PageCount = 0 Then
                ' Execution is allowed only with at least one page.
                ButtonX_Wykonaj.Enabled = False
            Else
                ButtonX_Wykonaj.Enabled = True
            End If

            ' The page table is rebuilt after every count change so that it follows PageCount.
            Wypelnij_tablice_stron()


        End If


    End Sub

    ''' <summary>
    ''' Unlike the other value handlers, this one recomputes and redraws without checking
    ''' _isInitialized; Otworz_pliki_PDFNaklada still checks it internally.
    ''' </summary>
    Private Sub ToggleSizePanels(ByVal sender As Object, ByVal e As System.EventArgs) Handles SB_RozmiarStronyDefiniowany.ValueChanged
        If SB_RozmiarStronyDefiniowany.Value Then
            GP_WlasneRozmiary.Visible = True
            GP_Podklad.Visible = False
        Else
            GP_WlasneRozmiary.Visible = False
            GP_Podklad.Visible = True
        End If

        Otworz_pliki_PDFNaklada()
        RenderPreview()


    End Sub

    Private Sub ShowTextVariableGenerator(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Generator_Zmiennej_Tekstowej.ShowDialog()
    End Sub

    Private Sub OnRefreshRequested(ByVal sender As Object, ByVal e As System.EventArgs) Handles II_IloscStronDefiniowany.ValueChanged
        If _isInitialized Then
            Otworz_pliki_PDFNaklada()
            RenderPreview()
        End If

    End Sub

    Private Sub OnProgressVisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProgressBar_Postep.VisibleChanged

    End Sub

    Private Sub ShowPdfToBitmapGenerator(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        Generator_PDF_z_Bitmap.ShowDialog()
    End Sub

    Private Sub CloseForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX_Anuluj.Click
        Me.Close()
    End Sub

    Private Sub OnApplyToAllChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CHB_NaWszystkich.ValueChanged
        If _isInitialized Then
            ' The apply-to-all flag is stored per file, in the slot of the file currently selected
            ' in the radial menu.
            AllPagesSelected(SelectedFileIndex) = CHB_NaWszystkich.Value
            Otworz_pliki_PDFNaklada()
            RenderPreview()
        End If
    End Sub

    Private Sub BrowseBasePdf(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX_OtworzPodklad.Click
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            BasePdfPath = OpenFileDialog1.FileName
            ' ProcessInputFile returns an empty string when the file cannot be used. On success,
            ' the page count is read from ImpositionHelper.PageCountText in the next branch.
            BasePdfPath = ImpositionHelper.ProcessInputFile(OpenFileDialog1.FileName, 1, False)

            If BasePdfPath = "" Then
                ' Returns control of the form to the user when no usable file was produced.
                Me.Enabled = True
                Exit Sub
            Else
                ' A newly loaded base defaults to its full range, from page 1 to the last page.
                RangeEnd(0) = CInt(ImpositionHelper.PageCountText)
                RangeStart(0) = 1

                ' Maximums are raised before the values are set, so the new values are not clipped
                ' by the previous file's limits. Setting the values also fires OnToPageChanged and
                ' OnFromPageChanged, which recompute and redraw.
                II_DoStronyBazowy.Maximum = RangeEnd(0)
                II_OdStronyBazowy.Maximum = RangeEnd(0)
                II_DoStronyBazowy.Value = RangeEnd(0)
                II_OdStronyBazowy.Value = 1

                ' BaseFileNames keeps only the display name, while _overlayFileNames(0) keeps the
                ' full path used for counting and opening.
                BaseFileNames(0) = System.IO.Path.GetFileName(BasePdfPath)

                _overlayFileNames(0) = BasePdfPath

                ' Setting this label fires UpdateBaseButtons, which enables the clear and preview
                ' buttons.
                lbl_PdfBazowyNazwa.Text = BaseFileNames(0)


                Otworz_pliki_PDFNaklada()
                RenderPreview()
                GP_Podklad.Text = Messages.txtPlik & Resources2.StringTable.LookupText(10580) & ImpositionHelper.PageCountText & Resources2.StringTable.LookupText(10588)
                Exit Sub
            End If

        End If
    End Sub

    Private Sub OnToPageChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles II_DoStronyBazowy.ValueChanged
        ' RangeEnd(0) holds the end of the base range (II_DoStronyBazowy), and RangeStart(0)
        ' holds its start.
        RangeEnd(0) = II_DoStronyBazowy.Value
        Otworz_pliki_PDFNaklada()
        RenderPreview()

    End Sub

    Private Sub OnFromPageChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles II_OdStronyBazowy.ValueChanged
        RangeStart(0) = II_OdStronyBazowy.Value
        Otworz_pliki_PDFNaklada()
        RenderPreview()

    End Sub

    ''' <summary>
    ''' Only the page count depends on the multiplier, so no preview redraw is requested here.
    ''' </summary>
    Private Sub OnMultiplierChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles II_MnoznikBazowy.ValueChanged
        Otworz_pliki_PDFNaklada()

    End Sub

    Private Sub LoadSelectedPageSettings(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The radial menu's symbol and button colours are copied from the clicked item, read by
        ' late binding with property names taken from the string table.
        rmPlik.Symbol = CStr(CallByName(sender, Resources2.StringTable.LookupText(26968), CallType.Get))
        rmPlik.Colors.RadialMenuButtonBackground = CType(CallByName(sender, Resources2.StringTable.LookupText(26984), CallType.Get), System.Drawing.Color)
        rmPlik.Colors.RadialMenuButtonBorder = CType(CallByName(sender, Resources2.StringTable.LookupText(27022), CallType.Get), System.Drawing.Color)

        ' The slot number is the last character of one of the sender's property values, so only
        ' indexes 0 to 9 can be selected. A non-digit there makes CInt throw.
        SelectedFileIndex = CInt(Strings.Right(CallByName(sender, Resources2.StringTable.LookupText(17238), CallType.Get).ToString(), 1))
        Label_S0.Text = BaseFileNames(SelectedFileIndex)

        ' An empty name means the slot holds no file, so the editing panels are disabled instead
        ' of loaded.
        If Label_S0.Text <> "" Then
            tlp_Wezel.Enabled = True
            tlp_WspolrzedneWezla.Enabled = True
            tlp_ZakresStron.Enabled = True
            tlp_Opcje.Enabled = True

            ' Cleared while the controls are filled from the stored arrays, so their ValueChanged
            ' handlers neither write back into the arrays nor recompute and redraw. It is restored
            ' after the last control is set.
            _isInitialized = False

            II_Do_strony_0.Maximum = PageCounts(SelectedFileIndex)
            II_Od_strony_0.Maximum = PageCounts(SelectedFileIndex)
            II_Do_strony_0.Value = RangeEnd(SelectedFileIndex)
            II_Od_strony_0.Value = RangeStart(SelectedFileIndex)
            StartFrom.Value = StartPosition(SelectedFileIndex)
            CHB_NaWszystkich.Value = AllPagesSelected(SelectedFileIndex)

            ' Apply-to-all is offered only when the file's range is a single page.
            If RangeEnd(SelectedFileIndex) = RangeStart(SelectedFileIndex) Then
                CHB_NaWszystkich.Enabled = True
            Else
                CHB_NaWszystkich.Enabled = False
            End If

            gp_NazwaNakladany.Text = Messages.txtPlik & Resources2.StringTable.LookupText(10580) & CStr(PageCounts(SelectedFileIndex)) & Resources2.StringTable.LookupText(10588)

            DI_pion_0.Value = OffsetY(SelectedFileIndex)
            DI_poziom_0.Value = HorizontalOffsets(SelectedFileIndex)

            BaseCombo.SelectedItem = HorizontalAlignments(SelectedFileIndex)
            OverlayCombo.SelectedItem = VerticalAlignments(SelectedFileIndex)

            _isInitialized = True
        Else
            tlp_Wezel.Enabled = False
            tlp_WspolrzedneWezla.Enabled = False
            tlp_ZakresStron.Enabled = False
            tlp_Opcje.Enabled = False
            gp_NazwaNakladany.Text = Messages.txtPlik & Resources2.StringTable.LookupText(17046)
        End If

    End Sub

    Private Sub ResetBaseSettings(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX_KasujPodklad.Click
        ' The base slot is reset to an empty one-page range. Clearing the label below fires
        ' UpdateBaseButtons, which disables this button and the preview button.
        RangeEnd(0) = 1
        RangeStart(0) = 1
        II_DoStronyBazowy.Value = 1
        II_OdStronyBazowy.Value = 1
        BaseFileNames(0) = ""
        _overlayFileNames(0) = ""
        lbl_PdfBazowyNazwa.Text = ""
        GP_Podklad.Text = Messages.txtPlik & Resources2.StringTable.LookupText(17046)
        Otworz_pliki_PDFNaklada()
    End Sub

    Private Sub OpenBasePdf(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX_PodgladPodklad.Click
        ' Opens the full base path with whatever application the shell associates with it.
        Process.Start(_overlayFileNames(0))
    End Sub

    Private Sub UpdateLabelEnabled(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles II_MnoznikBazowy.EnabledChanged
        LabelX2.Enabled = II_MnoznikBazowy.Enabled
    End Sub

    Private Sub OnRedrawRequested(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles II_PokazStrone.ValueChanged
        RenderPreview()

    End Sub

    Private Sub UpdateBaseButtons(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl_PdfBazowyNazwa.TextChanged
        ' The label text serves as the record of whether a base file is loaded.
        If lbl_PdfBazowyNazwa.Text <> "" Then
            ButtonX_KasujPodklad.Enabled = True
            ButtonX_PodgladPodklad.Enabled = True
        Else
            ButtonX_KasujPodklad.Enabled = False
            ButtonX_PodgladPodklad.Enabled = False

        End If

    End Sub

    Private Sub OnLayoutChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SIATKA.Click, btn_TB.Click
        RenderPreview()
    End Sub

    Private Sub OnStartPageChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartFrom.ValueChanged
        If _isInitialized Then
            'Czyta liczbę strony od której zaczyna nakładanie 
            StartPosition(SelectedFileIndex) = StartFrom.Value
            ' The start position changes which source page lands on which output page, so the page
            ' table is rebuilt before redrawing.
            Wypelnij_tablice_stron()
            RenderPreview()
        End If

    End Sub

    Private Sub OnHorizontalOffsetChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DI_poziom_0.ValueChanged
        If _isInitialized Then
            HorizontalOffsets(SelectedFileIndex) = DI_poziom_0.Value
            RenderPreview()
        End If

    End Sub

    Private Sub OnVerticalOffsetChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DI_pion_0.ValueChanged
        If _isInitialized Then
            OffsetY(SelectedFileIndex) = DI_pion_0.Value
            RenderPreview()
        End If

    End Sub

    ''' <summary>
    ''' Covers the overlay page with 1 mm squares. A square takes CheckerColorA when its column and
    ''' row have the same parity, and CheckerColorB otherwise. The size comes from OverlayPage
    ''' rather than the parameters. CInt rounds the width and height in millimetres, and the
    ''' inclusive loops add one more column and row: a 595.28-point width gives 210 mm, so columns
    ''' run from 0 to 210.
    ''' </summary>
    Private Sub DrawCheckerboard(ByVal MyPage As Page,
                         ByVal H_strony As Single,
                         ByVal V_strony As Single)

        Dim s As Integer
        Dim i As Integer

        Dim xsize As Integer
        Dim ysize As Integer

        xsize = CInt(OverlayPage.Dimensions.Width / 2.8346456692913384)
        s = 0

        While s <= (xsize)
            ysize = CInt(OverlayPage.Dimensions.Height / 2.8346456692913384)

            i = 0
            While i <= (ysize)
                If i Mod 2 = 0 Then
                    If s Mod 2 = 0 Then : MyPage.Elements.Add(New Rectangle(s * 2.8346456692913384, i * 2.8346456692913384, 2.8346456692913384, 2.8346456692913384, 0, CheckerColorA)) : End If
                    If s Mod 2 = 1 Then : MyPage.Elements.Add(New Rectangle(s * 2.8346456692913384, i * 2.8346456692913384, 2.8346456692913384, 2.8346456692913384, 0, CheckerColorB)) : End If
                End If
                If i Mod 2 = 1 Then

                    If s Mod 2 = 0 Then : MyPage.Elements.Add(New Rectangle(s * 2.8346456692913384, i * 2.8346456692913384, 2.8346456692913384, 2.8346456692913384, 0, CheckerColorB)) : End If
                    If s Mod 2 = 1 Then : MyPage.Elements.Add(New Rectangle(s * 2.8346456692913384, i * 2.8346456692913384, 2.8346456692913384, 2.8346456692913384, 0, CheckerColorA)) : End If

                End If

                i = i + 1
            End While
            s = s + 1
        End While
    End Sub

End Class
End Namespace
