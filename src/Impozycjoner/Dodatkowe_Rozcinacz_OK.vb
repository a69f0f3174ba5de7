' Splits pages of a chosen PDF into a grid of rows × columns pieces and writes each piece as its
' own one-page PDF, in a folder named after the source. Button_Otworz_Click loads the file and its
' page count through ImpositionHelper. Button_Rozetnij_Click checks the grid and page range and
' fills TabRozetnij. Rozetnij then walks the pages and clips an ImportedPageArea for each piece,
' optionally widening it with an overlap strip, a row/column label and marker lines in the colour
' held in NowePaleta. Handlers share state through fields: OpenedFilename is swapped to a rotated
' copy for one page and then restored, Przerwano carries an Escape press into the page loop, and
' the colour fields are exchanged with Form_Kolor through ImpositionHelper.
Imports ceTe.DynamicPDF
Imports System.IO
Imports ceTe.DynamicPDF.PageElements
Imports Imposition
Imports SettingsExport

Namespace Impozycjoner
Public Class Dodatkowe_Rozcinacz_OK
    ''' <summary>
    ''' Set by Escape in the KeyDown handler and polled once per page in Rozetnij. It is cleared
    ''' when the user chooses to continue and at the start of every run.
    ''' </summary>
    Dim Przerwano As Boolean = False
    ''' <summary>
    ''' Path of the file being cut; an empty string means nothing is loaded. Rozetnij swaps it to a
    ''' rotated one-page copy for a single page and restores it afterwards.
    ''' </summary>
    Dim OpenedFilename As String
    Dim AA As Integer

    Dim L_szerokosc As Single
    Dim L_wysokosc As Single

    Dim OpenFlag As Boolean = False

    ''' <summary>
    ''' Per-page cut flags, where index n stands for page n. The array is resized to the page count
    ''' on every run.
    ''' </summary>
    Dim TabRozetnij(1) As Boolean
    Dim NewPage As Page
    ''' <summary>
    ''' The piece page and imported area being built; both are replaced for every row and column of
    ''' every page.
    ''' </summary>
    Dim NowePageBokowki As Page
    Dim ImportedPage As ceTe.DynamicPDF.Merger.ImportedPageArea
    Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Returns the text after the last comma, or the whole string when there is no comma. For
    ''' example, a,b,c gives c, abc gives abc, and a trailing comma gives an empty string.
    ''' </summary>
    Public Function Prawy_przecinek(ByVal txt As String) As String
        Dim TabStr() As String
        TabStr = txt.Split(",") 'define comma as delimiter
        Return TabStr(TabStr.GetUpperBound(0))

    End Function

    ''' <summary>
    ''' The checks run in order, and each one shows a message and stops: no file opened, a 1×1 grid,
    ''' and then, when a page range is switched on, an empty range or a character other than a
    ''' digit, semicolon, comma or hyphen.
    ''' </summary>
    Private Sub Button_Rozetnij_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Rozetnij.Click
        If OpenedFilename = "" Then
            SettingsFileWriter.ShowMessageDialog(Messages.txtWybierz_plik_do_rozcinania, Messages.txtKomunikat, "OK", "", "", "!"c)
            Exit Sub
        End If
        If czesci_w_kolumnach.Value = 1 And czesci_w_wierszach.Value = 1 Then
            SettingsFileWriter.ShowMessageDialog(Messages.txtRozcinanie_bez_sensu, Messages.txtKomunikat, "OK", "", "", "i"c)
            Exit Sub
        End If
        If SB_ZakresStron.Value Then
            If TextBox_Zakres.Text.Length = 0 Then
                SettingsFileWriter.ShowMessageDialog(Messages.txtPodaj_numery_stron_do_rozcinania, Messages.txtKomunikat, "OK", "", "", "?"c)
                Exit Sub
            End If

            ' Only single characters are checked here; whether numbers and separators are in a
            ' valid order is left to ParsePageRanges. For example, 1-3;5 passes, while 1 3 stops
            ' at the space.
            For nrZnaku As Integer = 1 To TextBox_Zakres.Text.Length
                If Mid(TextBox_Zakres.Text, nrZnaku, 1) = "1" Or Mid(TextBox_Zakres.Text, nrZnaku, 1) = "2" Or Mid(TextBox_Zakres.Text, nrZnaku, 1) = "3" Or Mid(TextBox_Zakres.Text, nrZnaku, 1) = "4" Or Mid(TextBox_Zakres.Text, nrZnaku, 1) = "5" Or Mid(TextBox_Zakres.Text, nrZnaku, 1) = "6" Or Mid(TextBox_Zakres.Text, nrZnaku, 1) = "7" Or Mid(TextBox_Zakres.Text, nrZnaku, 1) = "8" Or Mid(TextBox_Zakres.Text, nrZnaku, 1) = "9" Or Mid(TextBox_Zakres.Text, nrZnaku, 1) = "0" Or Mid(TextBox_Zakres.Text, nrZnaku, 1) = ";" Or Mid(TextBox_Zakres.Text, nrZnaku, 1) = "," Or Mid(TextBox_Zakres.Text, nrZnaku, 1) = "-" Then
                Else
                    SettingsFileWriter.ShowMessageDialog(Messages.txtNiedozwolony_znak_w_definicji_zakresu + ";" + Mid(TextBox_Zakres.Text, nrZnaku, 1), Messages.txtKomunikat, "OK", "", "", "!"c)
                    Exit Sub
                End If

            Next
        End If
        ' ReDim without Preserve drops the previous run's flags, so every entry starts False. The
        ' array is sized to the page count so that index n flags page n; index 0 is left unused.
        ReDim TabRozetnij(0)
        ReDim TabRozetnij(CInt(ImpositionHelper.PageCountText))

        ' With no range, every page from 1 to the page count is flagged.
        If Not SB_ZakresStron.Value Then
            For nrStrony As Integer = 1 To CInt(ImpositionHelper.PageCountText)
                TabRozetnij(nrStrony) = True
            Next
            Rozetnij()
        Else

        ' ParsePageRanges turns the range text into flags in TabRozetnij. When it returns anything
        ' other than True, nothing is cut, but the cancel button is still restored below.
        If SettingsFileWriter.ParsePageRanges(TextBox_Zakres.Text, TabRozetnij) = True Then
            Rozetnij()
        End If
        End If


        ' Rozetnij clears CancelButton while it runs. This line puts it back after every way out
        ' of Rozetnij, including an abort and a locked output file.
        Me.CancelButton = ButtonX_Anuluj
    End Sub


    ''' <summary>
    ''' Cuts each flagged page of OpenedFilename into czesci_w_wierszach × czesci_w_kolumnach
    ''' one-page PDFs. It expects TabRozetnij to be sized and filled by Button_Rozetnij_Click, and
    ''' ImpositionHelper.PageCountText to be set by loading the file.
    ''' </summary>
    Sub Rozetnij()
        Dim plikZrodlowy As String
        Dim stronaZrodlowa As Integer
        Dim w As Integer
        Dim k As Integer

        ' While CancelButton is set, Escape clicks ButtonX_Anuluj and closes the form. Clearing it
        ' lets the KeyDown handler turn Escape into an abort request instead.
        Me.CancelButton = Nothing

        Przerwano = False
        ProgressBar_Postep.Visible = True
        ProgressBar_Postep.Value = 0
        ProgressBar_Postep.Maximum = CInt(ImpositionHelper.PageCountText)

        Cursor.Current = Cursors.WaitCursor
        If Not OpenedFilename = "" Then

            Me.Refresh()

            ProgressBar_Postep.Maximum = CInt(ImpositionHelper.PageCountText)
            ' The pieces go into a folder named after the source, next to it (txtName1 below starts with a backslash).
            Directory.CreateDirectory(System.IO.Path.GetDirectoryName(OpenedFilename) + "\" + System.IO.Path.GetFileNameWithoutExtension(OpenedFilename))
            For nrStrony As Integer = 1 To CInt(ImpositionHelper.PageCountText)

                ' DoEvents lets the KeyDown handler run during the loop. The flag is checked only
                ' at the start of each source page, so an abort takes effect after all pieces of
                ' the current page are written.
                Application.DoEvents()
                If Przerwano = True Then
                    ' When the dialog returns 1, the run stops and the progress bar is hidden. Any
                    ' other answer clears the flag and carries on with this page.
                    If SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_dzialanie_modulu, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 1 Then
                        ProgressBar_Postep.Value = 0
                        ProgressBar_Postep.Text = ""
                        ProgressBar_Postep.Visible = False
                        Exit Sub
                    Else
                        Przerwano = False
                    End If
                End If

                ' Called for every page, including pages that are not selected, before
                ' SettingsFileWriter.PageRotation and the ImpositionHelper image size are read
                ' below.
                SettingsFileWriter.TryReadPageGeometry(OpenedFilename, nrStrony, True)
                plikZrodlowy = OpenedFilename : stronaZrodlowa = nrStrony
                ProgressBar_Postep.Text = Messages.txtStrona + " " + CStr(nrStrony) + " " + Messages.txtESC
                ProgressBar_Postep.Value = nrStrony
                Me.Refresh()
                ' Only pages flagged in TabRozetnij are cut; the other pages only move the
                ' progress bar forward.
                If TabRozetnij(nrStrony) = True Then
                    If SettingsFileWriter.PageRotation <> 0 Then
                        ' The rotated page is read as page 1 of the file returned here. plikZrodlowy
                        ' and stronaZrodlowa still hold the source path and page number, so output names
                        ' and metadata keep referring to the source.
                        OpenedFilename = Form_PasekWykonaj.Wykonaj_plik_rotate(OpenedFilename, nrStrony)
                        nrStrony = 1
                        SettingsFileWriter.TryReadPageGeometry(OpenedFilename, 1, False)
                    End If
                    ' Overlap strip widths for each side. With overlaps on, one horizontal side
                    ' and one vertical side get II_Zakladka: the right side unless SB_ZzLewej is
                    ' set (then the left), and the bottom unless SB_ZzGornej is set (then the
                    ' top). brzegimargines keeps the value for sizing the page.
                    Dim brzegiL As Single = 0
                    Dim brzegiP As Single = 0
                    Dim brzeggorne As Single = 0
                    Dim brzegidolne As Single = 0
                    Dim brzegimargines As Single = 0
                    If sb_DodajZakladki.Value = True Then
                        If SB_ZzLewej.Value = False Then
                            brzegiP = II_Zakladka.Value
                        End If
                        If SB_ZzGornej.Value = False Then
                            brzegidolne = II_Zakladka.Value
                        End If
                        If SB_ZzLewej.Value = True Then
                            brzegiL = II_Zakladka.Value
                        End If
                        If SB_ZzGornej.Value = True Then
                            brzeggorne = II_Zakladka.Value
                        End If
                        brzegimargines = II_Zakladka.Value
                    End If

                    ' A direction with only one part has no seam, so its overlap is dropped even
                    ' when the side switch is set. brzegimargines is not zeroed here, but the page
                    ' size below adds it only along a direction with more than one part.
                    If czesci_w_wierszach.Value = 1 Then brzeggorne = 0
                    If czesci_w_wierszach.Value = 1 Then brzegidolne = 0
                    If czesci_w_kolumnach.Value = 1 Then brzegiL = 0
                    If czesci_w_kolumnach.Value = 1 Then brzegiP = 0


                    ' Rows and columns are numbered from 1, and each (w, k) pair becomes its own
                    ' document and file.
                    For w = 1 To czesci_w_wierszach.Value
                        For k = 1 To czesci_w_kolumnach.Value
                            Dim docY As New Document
                            ' The 1×1 case is rejected by Button_Rozetnij_Click, so one of these
                            ' three cases sets NowePageBokowki. A piece is one grid cell,
                            ' ImageWidthMm / columns by ImageHeightMm / rows, plus brzegimargines
                            ' × 2.83464 along each direction with more than one part. For example,
                            ' width 800, 2 columns, 1 row and overlap 5 give a width of 400 +
                            ' 14.1732 = 414.1732.
                            If czesci_w_kolumnach.Value > 1 And czesci_w_wierszach.Value = 1 Then
                                NowePageBokowki = New Page(CSng(ImpositionHelper.ImageWidthMm / czesci_w_kolumnach.Value) + (CSng(brzegimargines) * 2.83464), CSng(ImpositionHelper.ImageHeightMm / czesci_w_wierszach.Value), 0)
                            End If
                            If czesci_w_kolumnach.Value = 1 And czesci_w_wierszach.Value > 1 Then
                                NowePageBokowki = New Page(CSng(ImpositionHelper.ImageWidthMm / czesci_w_kolumnach.Value), CSng(ImpositionHelper.ImageHeightMm / czesci_w_wierszach.Value) + (CSng(brzegimargines) * 2.83464), 0)
                            End If
                            If czesci_w_kolumnach.Value > 1 And czesci_w_wierszach.Value > 1 Then
                                NowePageBokowki = New Page(CSng(ImpositionHelper.ImageWidthMm / czesci_w_kolumnach.Value) + (CSng(brzegimargines) * 2.83464), CSng(ImpositionHelper.ImageHeightMm / czesci_w_wierszach.Value) + (CSng(brzegimargines) * 2.83464), 0)
                            End If

                            ' The whole source page is placed at the origin at scale 1.0. The
                            ' clips below then cut away everything outside this cell and its
                            ' overlap strip.
                            ImportedPage = New ceTe.DynamicPDF.Merger.ImportedPageArea(OpenedFilename, nrStrony, 0, 0, 1.0)
                            ' Each clip is the grid distance from that edge of the page to the
                            ' cell, shortened by the overlap on that side so the strip from the
                            ' neighbouring cell stays visible. For example, with height 600, 2
                            ' rows, w = 2 and top overlap 5, ClipTop = 300 - 14.1732 = 285.8268
                            ' and ClipBottom = 0. That leaves 314.1732, which matches the page
                            ' height set above.
                            ImportedPage.Contents.ClipTop = CSng((w - 1) * (ImpositionHelper.ImageHeightMm / czesci_w_wierszach.Value) - brzeggorne * 2.83464)
                            ImportedPage.Contents.ClipBottom = CSng((czesci_w_wierszach.Value - w) * (ImpositionHelper.ImageHeightMm / czesci_w_wierszach.Value) - brzegidolne * 2.83464)
                            ImportedPage.Contents.ClipLeft = CSng((k - 1) * (ImpositionHelper.ImageWidthMm / czesci_w_kolumnach.Value) - brzegiL * 2.83464)
                            ImportedPage.Contents.ClipRight = CSng((czesci_w_kolumnach.Value - k) * (ImpositionHelper.ImageWidthMm / czesci_w_kolumnach.Value) - brzegiP * 2.83464)
                            NowePageBokowki.Elements.Add(ImportedPage)

                            ' The label is drawn only when overlaps are on; UstawKontrolki enables
                            ' SB_Opis only for an overlap of at least 5. For row 2 of 3 and column
                            ' 1 of 4, the text reads txtW 2/3; txtK 1/4.
                            If SB_Opis.Value = True And sb_DodajZakladki.Value = True Then
                                Dim normal As New ceTe.DynamicPDF.Text.OpenTypeFont(Application.StartupPath + "\DynamicPDF_Resources\Fonts\Arial.ttf")
                                normal.Embed = True
                                Dim opis As String = Messages.txtW + " " + CStr(w) + "/" + CStr(czesci_w_wierszach.Value) + "; " + Messages.txtK + " " + CStr(k) + "/" + CStr(czesci_w_kolumnach.Value)
                                Dim dl_opisu As Integer
                                dl_opisu = Len(opis)

                                Dim szer_boks_opisu As Single
                                szer_boks_opisu = 0
                                Dim poz_boks_opisu As Single
                                poz_boks_opisu = 0
                                ' Horizontal position: inside the left overlap plus 1 × 2.83464
                                ' when overlaps are on the left, otherwise 0. In a single-row cut,
                                ' the cases below override this.
                                If SB_ZzLewej.Value = True Then
                                    poz_boks_opisu = ((brzegimargines + 1) * 2.83464)
                                End If

                                ' In a single-row cut the overlap is a vertical strip, so the
                                ' label table goes near the right edge with its vertical position
                                ' set to the page width, and it is turned 270 degrees below. With
                                ' a left overlap it starts at 0 instead.
                                If czesci_w_wierszach.Value = 1 And SB_ZzLewej.Value = False Then
                                    poz_boks_opisu = (CSng(NowePageBokowki.Dimensions.Width) - (10.771632#))
                                    szer_boks_opisu = CSng(NowePageBokowki.Dimensions.Width)
                                End If
                                If czesci_w_wierszach.Value = 1 And SB_ZzLewej.Value = True Then
                                    poz_boks_opisu = 0
                                    szer_boks_opisu = CSng(NowePageBokowki.Dimensions.Width)
                                End If
                                Dim table1 As Table = New Table(poz_boks_opisu, szer_boks_opisu, 0, 0)
                                table1.BorderWidth = 0
                                table1.Padding = 0
                                ' The settings below resolve as follows. With more than one row,
                                ' text is right-aligned unless SB_ZzLewej is set (then
                                ' left-aligned), and bottom-aligned unless SB_ZzGornej is set
                                ' (then top-aligned). With a single row, text is right- and
                                ' top-aligned on either side.
                                If czesci_w_wierszach.Value = 1 And SB_ZzLewej.Value = False Then
                                    table1.Angle = 270.0!
                                Else
                                    table1.Angle = 0.0!
                                End If

                                If SB_ZzLewej.Value = False Then
                                    table1.Align = TextAlign.Right
                                Else
                                    table1.Align = TextAlign.Left
                                End If
                                If SB_ZzGornej.Value = False Then
                                    table1.VAlign = ceTe.DynamicPDF.VAlign.Bottom
                                Else
                                    table1.VAlign = ceTe.DynamicPDF.VAlign.Top
                                End If
                                If czesci_w_wierszach.Value = 1 And SB_ZzLewej.Value = False Then
                                    table1.VAlign = ceTe.DynamicPDF.VAlign.Top
                                End If

                                If czesci_w_wierszach.Value = 1 And SB_ZzLewej.Value = False Then
                                    table1.Align = TextAlign.Right
                                End If
                                If czesci_w_wierszach.Value = 1 And SB_ZzLewej.Value = True Then
                                    table1.VAlign = ceTe.DynamicPDF.VAlign.Top
                                End If
                                If czesci_w_wierszach.Value = 1 And SB_ZzLewej.Value = True Then
                                    table1.Align = TextAlign.Right
                                End If

                                ' The single column is the page width minus the label offset
                                ' (brzegimargines + 1) × 2.83464. For a single row, the table's
                                ' width and height are swapped, matching the 270-degree turn used
                                ' when the overlap is on the right.
                                table1.Columns.Add(CSng(NowePageBokowki.Dimensions.Width) - (CSng(brzegimargines) + 1) * 2.83464)
                                If czesci_w_wierszach.Value = 1 Then
                                    table1.Width = NowePageBokowki.Dimensions.Height
                                    table1.Height = NowePageBokowki.Dimensions.Width
                                Else
                                    table1.Width = NowePageBokowki.Dimensions.Width
                                    table1.Height = NowePageBokowki.Dimensions.Height
                                End If
                                Dim row1 As Row = table1.Rows.Add()
                                row1.Height = NowePageBokowki.Dimensions.Height

                                ' Uses size 12 embedded Arial from the application's
                                ' DynamicPDF_Resources folder, in the marker colour NowePaleta.
                                row1.Cells.Add(opis, normal, 12.0!, NowePaleta, Nothing, 0)
                                NowePageBokowki.Elements.Add(table1)
                            End If


                            ' Marker lines mark where the overlap strip begins on the seam side.
                            ' Each seam gets two short ticks, II_DlugoscZnacznikaZakladki ×
                            ' 2.83464 long and DI_GZZ thick, one at each end. Only directions with
                            ' more than one part get them.
                            If II_DlugoscZnacznikaZakladki.Value > 0 And sb_DodajZakladki.Value Then
                                Dim znacznikX As Single
                                Dim znacznikY As Single

                                ' Vertical ticks sit at x = page width minus the overlap for a
                                ' right overlap, or x = overlap for a left overlap. One runs down
                                ' from the top edge and one runs up from the bottom edge. For
                                ' example, width 414.1732 with overlap 5 gives x = 400.
                                If SB_ZzLewej.Value = False And czesci_w_kolumnach.Value > 1 Then
                                    znacznikX = CSng(NowePageBokowki.Dimensions.Width) - (CSng(brzegimargines) * 2.83464)
                                    znacznikY = 0
                                    NowePageBokowki.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(znacznikX, znacznikY, znacznikX, znacznikY + (II_DlugoscZnacznikaZakladki.Value * 2.83464), CSng(DI_GZZ.Value), NowePaleta))
                                    znacznikX = CSng(NowePageBokowki.Dimensions.Width) - (CSng(brzegimargines) * 2.83464)
                                    znacznikY = CSng(NowePageBokowki.Dimensions.Height) - (II_DlugoscZnacznikaZakladki.Value * 2.83464)
                                    NowePageBokowki.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(znacznikX, znacznikY, znacznikX, CSng(NowePageBokowki.Dimensions.Height), CSng(DI_GZZ.Value), NowePaleta))
                                End If
                                If SB_ZzLewej.Value = True And czesci_w_kolumnach.Value > 1 Then
                                    znacznikX = CSng(brzegimargines) * 2.83464
                                    znacznikY = 0
                                    NowePageBokowki.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(znacznikX, znacznikY, znacznikX, znacznikY + (II_DlugoscZnacznikaZakladki.Value * 2.83464), CSng(DI_GZZ.Value), NowePaleta))
                                    znacznikX = CSng(brzegimargines) * 2.83464
                                    znacznikY = CSng(NowePageBokowki.Dimensions.Height) - (II_DlugoscZnacznikaZakladki.Value * 2.83464)
                                    NowePageBokowki.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(znacznikX, znacznikY, znacznikX, CSng(NowePageBokowki.Dimensions.Height), CSng(DI_GZZ.Value), NowePaleta))
                                End If
                                ' Horizontal ticks sit at y = page height minus the overlap for a
                                ' bottom overlap, or y = overlap for a top overlap, measured from
                                ' the top. One starts at the left edge and one ends at the right
                                ' edge.
                                If SB_ZzGornej.Value = False And czesci_w_wierszach.Value > 1 Then
                                    znacznikX = 0
                                    znacznikY = CSng(NowePageBokowki.Dimensions.Height) - (CSng(brzegimargines) * 2.83464)
                                    NowePageBokowki.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(znacznikX, znacznikY, znacznikX + (II_DlugoscZnacznikaZakladki.Value * 2.83464), znacznikY, CSng(DI_GZZ.Value), NowePaleta))

                                    znacznikX = CSng(NowePageBokowki.Dimensions.Width) - (II_DlugoscZnacznikaZakladki.Value * 2.83464)
                                    znacznikY = CSng(NowePageBokowki.Dimensions.Height) - (CSng(brzegimargines) * 2.83464)
                                    NowePageBokowki.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(znacznikX, znacznikY, CSng(NowePageBokowki.Dimensions.Width), znacznikY, CSng(DI_GZZ.Value), NowePaleta))


                                End If
                                If SB_ZzGornej.Value = True And czesci_w_wierszach.Value > 1 Then
                                    znacznikX = 0
                                    znacznikY = CSng(brzegimargines) * 2.83464
                                    NowePageBokowki.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(znacznikX, znacznikY, znacznikX + (II_DlugoscZnacznikaZakladki.Value * 2.83464), znacznikY, CSng(DI_GZZ.Value), NowePaleta))

                                    znacznikX = CSng(NowePageBokowki.Dimensions.Width) - (II_DlugoscZnacznikaZakladki.Value * 2.83464)
                                    znacznikY = CSng(brzegimargines) * 2.83464
                                    NowePageBokowki.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(znacznikX, znacznikY, CSng(NowePageBokowki.Dimensions.Width), znacznikY, CSng(DI_GZZ.Value), NowePaleta))


                                End If
                            End If


                            docY.Pages.Add(NowePageBokowki)

                            ' The output goes in the folder named after the source, and is named
                            ' first letter of txtStrona + source page + first letter of txtWiersz
                            ' + row + first letter of txtKolumna + column. The page number comes
                            ' from stronaZrodlowa, so rotated pages keep their source number. With
                            ' letters X, Y, Z, page 3, row 2, column 1 of plan.pdf gives
                            ' plan\X3Y2Z1.pdf.
                            Dim txtName1 As String = "\" + Strings.Left(Messages.txtStrona, 1).ToUpper
                            Dim txtName2 As String = Strings.Left(Messages.txtWiersz, 1).ToUpper
                            Dim txtName3 As String = Strings.Left(Messages.txtKolumna, 1).ToUpper

                            ' CanCreateOutputFile is asked again until it returns True. The loop
                            ' leaves early once FileLocked is set, which ends the whole run below.
                            Do Until ImpositionHelper.CanCreateOutputFile(System.IO.Path.GetDirectoryName(plikZrodlowy) + "\" + System.IO.Path.GetFileNameWithoutExtension(plikZrodlowy) + txtName1 + CStr(stronaZrodlowa) + txtName2 + CStr(w) + txtName3 + CStr(k) + ".pdf") = True
                                If ImpositionHelper.FileLocked Then Exit Do
                            Loop
                            ' On a locked output file, the source path is started through
                            ' Process.Start and the progress bar is hidden. OpenedFilename is
                            ' restored before leaving, so a rotated copy made for this page does
                            ' not stay as the opened file.
                            If ImpositionHelper.FileLocked = True Then
                                System.Diagnostics.Process.Start(System.IO.Path.GetFullPath(plikZrodlowy), CStr(Me.TopMost))
                                ProgressBar_Postep.Value = 0
                                ProgressBar_Postep.Text = ""
                                ProgressBar_Postep.Visible = False
                                Me.Refresh()
                                OpenedFilename = plikZrodlowy
                                Exit Sub
                            End If

                            ' Each document property takes the Form_Opcje value when it is not
                            ' empty, otherwise the piece name. Building that name from
                            ' plikZrodlowy keeps only the part after the last backslash, so
                            ' plan.pdf, page 3, row 2, column 1 gives X3Y2Z1 with the example
                            ' letters.
                            If Form_Opcje.TextBoxX_Autor.Text <> "" Then
                                docY.Author = Form_Opcje.TextBoxX_Autor.Text
                            Else
                                docY.Author = System.IO.Path.GetFileNameWithoutExtension(plikZrodlowy + txtName1 + CStr(stronaZrodlowa) + txtName2 + CStr(w) + txtName3 + CStr(k) + ".pdf")
                            End If
                            If Form_Opcje.TextBoxX_Tytul.Text <> "" Then
                                docY.Title = Form_Opcje.TextBoxX_Tytul.Text
                            Else
                                docY.Title = System.IO.Path.GetFileNameWithoutExtension(plikZrodlowy + txtName1 + CStr(stronaZrodlowa) + txtName2 + CStr(w) + txtName3 + CStr(k) + ".pdf")
                            End If
                            If Form_Opcje.TextBoxX_Temat.Text <> "" Then
                                docY.Subject = Form_Opcje.TextBoxX_Temat.Text
                            Else
                                docY.Subject = System.IO.Path.GetFileNameWithoutExtension(plikZrodlowy + txtName1 + CStr(stronaZrodlowa) + txtName2 + CStr(w) + txtName3 + CStr(k) + ".pdf")
                            End If
                            If Form_Opcje.TextBoxX_Keywords.Text <> "" Then
                                docY.Keywords = Form_Opcje.TextBoxX_Keywords.Text
                            Else
                                docY.Keywords = System.IO.Path.GetFileNameWithoutExtension(plikZrodlowy + txtName1 + CStr(stronaZrodlowa) + txtName2 + CStr(w) + txtName3 + CStr(k) + ".pdf")
                            End If

                            ' This path repeats the one checked by CanCreateOutputFile above, so
                            ' the two must change together.
                            docY.Draw(System.IO.Path.GetDirectoryName(plikZrodlowy) + "\" + System.IO.Path.GetFileNameWithoutExtension(plikZrodlowy) + txtName1 + CStr(stronaZrodlowa) + txtName2 + CStr(w) + txtName3 + CStr(k) + ".pdf")

                        Next
                    Next
                End If
                ' Both must be restored before Next. A rotated page swaps in a one-page file and
                ' sets nrStrony to 1; without this, the For counter would continue from 2, and later
                ' pages would be read from the rotated file.
                nrStrony = stronaZrodlowa
                OpenedFilename = plikZrodlowy
            Next
            ' After all pages, the .pdf files in the Temp folder under SettingsFileWriter.BasePath
            ' are deleted. A missing folder only writes its message to the console.
            Try
                For Each foundFile As String In Directory.GetFiles(SettingsFileWriter.BasePath + "\Temp", "*.pdf")
                    File.Delete(foundFile)
                Next

            Catch e As DirectoryNotFoundException
                Console.WriteLine(e.Message)
            End Try
            ' Opens the folder that holds the source file, which is the parent of the piece
            ' folder, passing the TopMost flag as text.
            System.Diagnostics.Process.Start(System.IO.Path.GetDirectoryName(OpenedFilename), CStr(Me.TopMost))
            ProgressBar_Postep.Value = 0
            ProgressBar_Postep.Text = ""
            ProgressBar_Postep.Visible = False
            Me.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' ProcessInputFile returns an empty string when the file can't be used. That leaves OpenFlag
    ''' False and OpenedFilename empty, so Button_Rozetnij_Click refuses to run.
    ''' </summary>
    Private Sub Button_Otworz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Otworz.Click
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            OpenedFilename = ImpositionHelper.ProcessInputFile(OpenFileDialog1.FileName, 1, False)
            If Not OpenedFilename = "" Then
                Button_Otworz.Text = SettingsFileWriter.ShortenMiddle(OpenedFilename, 48)


                L_szerokosc = ImpositionHelper.ImageWidthMm
                L_wysokosc = ImpositionHelper.ImageHeightMm

                OpenFlag = True


                ' The page count shown here comes from ImpositionHelper.PageCountText, which
                ' Rozetnij also uses as its loop bound.
                GroupPanel1.Text = Messages.txtPDF_przetwarzany + " " + ImpositionHelper.PageCountText + " " + Messages.txtStron.ToLower + " "

                Me.Refresh()
            Else
                OpenFlag = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Escape only raises a flag; Rozetnij sees it at its next DoEvents and asks before stopping. A
    ''' press outside a run is discarded, because Rozetnij clears the flag when it starts.
    ''' </summary>
    Private Sub Form_Prog_from_folder_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Przerwano = True
        End If

    End Sub

    Private Sub Form_Prog_from_folder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        SettingsFileWriter.ApplyTheme(Me)

        ' Progress text is white for interface colours 1 and 4 and black for all others.
        If My.Settings.KolorInterfejsu = 1 Or My.Settings.KolorInterfejsu = 4 Then
            ProgressBar_Postep.BackgroundStyle.TextColor = System.Drawing.Color.White
        Else
            ProgressBar_Postep.BackgroundStyle.TextColor = System.Drawing.Color.Black
        End If

        Me.CancelButton = ButtonX_Anuluj
        TLP.Dock = DockStyle.None
        CP.Visible = False
        CP.IsRunning = False
        Przerwano = False

        ProgressBar_Postep.Maximum = 1
        ProgressBar_Postep.Value = 0
        ProgressBar_Postep.Text = ""
        ProgressBar_Postep.Visible = False
        GroupPanel1.Text = Messages.txtPDF_przetwarzany + " "
        OpenedFilename = ""
        Button_Otworz.Text = Messages.txtOtworz
        GroupPanel3.Text = Messages.txtRozcinacz_ilosc_czesci + ": " + CStr(czesci_w_kolumnach.Value * czesci_w_wierszach.Value)

        SB_ZakresStron.Value = False
        TextBox_Zakres.Text = ""
        UstawKontrolki()
        ' Colour fields are percentages divided by 100, so the default Black of 50 gives a K of
        ' 0.5. A spot colour wraps that CMYK in a SpotColorInk named zrSpotName with tint
        ' zrSpotTinta. A name equal to txtZarejestrowany uses ImpositionHelper.RegistrationSpotInk
        ' instead.
        If zrSpot = False Then NowePaleta = New ceTe.DynamicPDF.CmykColor(Cyan / 100, Magenta / 100, Yellow / 100, Black / 100)

        If zrSpot = True Then
            Dim NoweCMYKp As ceTe.DynamicPDF.CmykColor = New ceTe.DynamicPDF.CmykColor(Cyan / 100, Magenta / 100, Yellow / 100, Black / 100)
            Dim ink2p As SpotColorInk = New SpotColorInk(zrSpotName, NoweCMYKp)
            NowePaleta = New ceTe.DynamicPDF.SpotColor(zrSpotTinta, ink2p)
            If zrSpotName = Messages.txtZarejestrowany Then NowePaleta = New ceTe.DynamicPDF.SpotColor(zrSpotTinta, ImpositionHelper.RegistrationSpotInk)

            ' Other spot names are recorded in ResourceMap with their values as text, such as 0,
            ' 0, 0, 50. The existing entry for the name is removed first, so the entry carries the
            ' current values.
            If Not zrSpotName = Messages.txtZarejestrowany Then
                SettingsFileWriter.ResourceMap.Remove(zrSpotName)
                SettingsFileWriter.ResourceMap.Add(zrSpotName, CStr(Cyan) + ", " + CStr(Magenta) + ", " + CStr(Yellow) + ", " + CStr(Black))
            End If
        End If
        sb_DodajZakladki.Value = False
        tlp_zakladka.Enabled = sb_DodajZakladki.Value
        Me.Refresh()
    End Sub


    ''' <summary>
    ''' Disabling a switch here does not change its value. Rozetnij still reads SB_ZzLewej and
    ''' SB_ZzGornej, and it drops overlaps only by looking at the part counts.
    ''' </summary>
    Private Sub UstawKontrolki()
        If II_Zakladka.Value >= 5 Then
            SB_Opis.Enabled = True
        Else
            SB_Opis.Enabled = False
        End If

        If czesci_w_wierszach.Value > 1 And sb_DodajZakladki.Value = True Then
            SB_ZzGornej.Enabled = True
        Else
            SB_ZzGornej.Enabled = False
        End If

        If czesci_w_kolumnach.Value > 1 And sb_DodajZakladki.Value = True Then
            SB_ZzLewej.Enabled = True
        Else
            SB_ZzLewej.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' The part count shown is columns × rows; for example, 3 columns and 2 rows give 6.
    ''' </summary>
    Private Sub czesci_w_kolumnach_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles czesci_w_kolumnach.ValueChanged
        GroupPanel3.Text = Messages.txtRozcinacz_ilosc_czesci + ": " + CStr(czesci_w_kolumnach.Value * czesci_w_wierszach.Value)
        UstawKontrolki()
        Me.Refresh()
    End Sub

    Private Sub czesci_w_wierszach_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles czesci_w_wierszach.ValueChanged
        GroupPanel3.Text = Messages.txtRozcinacz_ilosc_czesci + ": " + CStr(czesci_w_kolumnach.Value * czesci_w_wierszach.Value)
        UstawKontrolki()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' The progress bar's visibility drives the layout: while the bar shows, TLP fills the form and
    ''' the CP indicator runs.
    ''' </summary>
    Private Sub ProgressBar_Postep_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProgressBar_Postep.VisibleChanged
        If ProgressBar_Postep.Visible = True Then
            TLP.Dock = DockStyle.Fill
            CP.Visible = True
            CP.IsRunning = True
        Else
            TLP.Dock = DockStyle.None
            CP.Visible = False
            CP.IsRunning = False
        End If
    End Sub
    ''' <summary>
    ''' Shows the range box and its label only when a page range is wanted.
    ''' </summary>
    Private Sub SB_ZakresStron_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SB_ZakresStron.ValueChanged
        TextBox_Zakres.Visible = SB_ZakresStron.Value
        L1.Visible = SB_ZakresStron.Value
        TextBox_Zakres.Focus()
    End Sub

    Private Sub Dodatkowe_Rozcinacz_OK_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Button_Otworz.Focus()
    End Sub

    Private Sub ButtonX_Anuluj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX_Anuluj.Click
        Me.Close()
    End Sub

    Private Sub II_Zakladka_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles II_Zakladka.ValueChanged
        UstawKontrolki()
    End Sub
    ''' <summary>
    ''' Marker colour settings: CMYK percentages (default 50 black) and an optional spot colour.
    ''' They are exchanged with Form_Kolor and turned into NowePaleta.
    ''' </summary>
    Public zrSpot As Boolean = False
    Public zrSpotName As String = "Połysk"
    Public zrSpotTinta As Byte = 0
    Public Cyan As Integer = 0
    Public Magenta As Integer = 0
    Public Yellow As Integer = 0
    Public Black As Integer = 50
    ''' <summary>
    ''' Colour used for the labels and marker lines. The Load handler sets it before any cut can
    ''' run.
    ''' </summary>
    Dim NowePaleta As ceTe.DynamicPDF.Color = Nothing


    ''' <summary>
    ''' Passes the colour fields to Form_Kolor through the ImpositionHelper Scan fields: ScanCountA
    ''' for Cyan, ScanCountC for Magenta, ScanCountD for Yellow and ScanCountB for Black. The values
    ''' are read back only on OK, and the palette is then rebuilt the same way as in the Load
    ''' handler, so both places must change together.
    ''' </summary>
    Private Sub Button_KolorZnacznikaZakladki_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_KolorZnacznikaZakladki.Click

        ImpositionHelper.ScanCountA = Cyan
        ImpositionHelper.ScanCountC = Magenta
        ImpositionHelper.ScanCountD = Yellow
        ImpositionHelper.ScanCountB = Black
        ImpositionHelper.ScanEnabled = zrSpot
        ImpositionHelper.ScanLabel = zrSpotName
        ImpositionHelper.ScanByteCode = zrSpotTinta

        Form_Kolor.ShowDialog()

        If Form_Kolor.DialogResult = DialogResult.OK Then
            Cyan = ImpositionHelper.ScanCountA
            Magenta = ImpositionHelper.ScanCountC
            Yellow = ImpositionHelper.ScanCountD
            Black = ImpositionHelper.ScanCountB
            zrSpot = ImpositionHelper.ScanEnabled
            zrSpotName = ImpositionHelper.ScanLabel
            zrSpotTinta = ImpositionHelper.ScanByteCode

            If zrSpot = False Then NowePaleta = New ceTe.DynamicPDF.CmykColor(Cyan / 100, Magenta / 100, Yellow / 100, Black / 100)
            If zrSpot = True Then
                Dim NoweCMYKp As ceTe.DynamicPDF.CmykColor = New ceTe.DynamicPDF.CmykColor(Cyan / 100, Magenta / 100, Yellow / 100, Black / 100)
                Dim ink2p As SpotColorInk = New SpotColorInk(zrSpotName, NoweCMYKp)
                NowePaleta = New ceTe.DynamicPDF.SpotColor(zrSpotTinta, ink2p)
                If zrSpotName = Messages.txtZarejestrowany Then NowePaleta = New ceTe.DynamicPDF.SpotColor(zrSpotTinta, ImpositionHelper.RegistrationSpotInk)

                If Not zrSpotName = Messages.txtZarejestrowany Then
                    SettingsFileWriter.ResourceMap.Remove(zrSpotName)
                    SettingsFileWriter.ResourceMap.Add(zrSpotName, CStr(Cyan) + ", " + CStr(Magenta) + ", " + CStr(Yellow) + ", " + CStr(Black))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The overlap group is enabled together with the switch, and UstawKontrolki then re-checks
    ''' which side switches are enabled.
    ''' </summary>
    Private Sub sb_DodajZakladki_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sb_DodajZakladki.ValueChanged
        tlp_zakladka.Enabled = sb_DodajZakladki.Value
        UstawKontrolki()

    End Sub
    
End Class
End Namespace
