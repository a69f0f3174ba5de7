' Splits a PDF into the pages flagged for extraction and the remaining pages, using DynamicPDF to
' import each source page at scale 1 onto a new page that carries its own trim and bleed boxes.
' SelectSourceFile stores the chosen path in _sourcePath and reads the page size from
' ImpositionHelper. Wydziel then walks pages 1 to ImpositionHelper.PageCountText, routing each
' page according to _pageSeparateFlags and two switch buttons. Flagged pages go either into one
' combined document or each into its own file written during the loop. Unflagged pages can
' optionally go into a second combined document, and both combined documents are written beside
' the source after the loop. Showing or hiding the progress bar also starts or stops a busy
' indicator and changes the layout docking.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports SettingsExport
Imports Imposition
Imports Resources2

Namespace Impozycjoner
Partial Public Class Dodatkowe_Wydzielacz_OK
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Moves keyboard focus to the open-file button, so Enter or Space acts on it next.
    ''' </summary>
    Private Sub FocusOpenButton(sender As System.Object, e As System.EventArgs)
        Button_Otworz.Focus()
    End Sub


#Region "Obsługa przycisków"
    ''' <summary>
    ''' Runs the chosen file through ImpositionHelper.ProcessInputFile and keeps the returned path,
    ''' which is what Wydziel reads. Cancelling the dialog leaves the previous source and state
    ''' untouched.
    ''' </summary>
    Private Sub SelectSourceFile(sender As System.Object, e As System.EventArgs) Handles Button_Otworz.Click
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            _sourcePath = ImpositionHelper.ProcessInputFile(OpenFileDialog1.FileName, 1, False)
            If _sourcePath <> "" Then
                ' The button shows the path, shortened by ShortenMiddle with a limit of 48.
                Button_Otworz.Text = SettingsFileWriter.ShortenMiddle(_sourcePath, 48)
                _defaultPageWidth = ImpositionHelper.ImageWidthMm
                _defaultPageHeight = ImpositionHelper.ImageHeightMm
                _hasSourceFile = True
                ' The caption includes ImpositionHelper.PageCountText. Wydziel parses that same
                ' count string to size the progress bar and bound its page loop.
                GroupPanel3.Text = Messages.txtPDF_przetwarzany & StringTable.LookupText(10580) & ImpositionHelper.PageCountText & StringTable.LookupText(10574) & Messages.txtStron.ToLower & StringTable.LookupText(10588)
            Else
                ' _sourcePath is empty in this branch as well, so no source is loaded.
                _hasSourceFile = False
            End If
        End If
    End Sub
#End Region

#Region "OD NOWA"
    ''' <summary>
    ''' Text inserted between the source base name and the page number, both in each separate-page
    ''' file name and in that file's fallback metadata.
    ''' </summary>
    Dim WydzielacznaOsobnoStrony As String

    ''' <summary>
    ''' Builds every output in one pass over the pages and writes the combined documents at the end.
    ''' _sourcePath must be set and PageCountText must parse as an integer, or CInt throws before
    ''' any page is processed. Whether a page goes into Documento_output, into its own file or into
    ''' Documento_output2 depends on _pageSeparateFlags(i), SB_WydzielaneOsobno and
    ''' SB_UtworzBezWydzielonych.
    ''' </summary>
    Public Sub Wydziel()

        ''''''''''''''''''''''
        '  Wykonywanie
        ''''''''''''''''''''''

        Me.CancelButton = Nothing  'przerwanie mozliwe tylko za pomoca ESC


        ' Clears any earlier request, so a new run starts without prompting.
        _cancelRequested = False
        ProgressBar_Postep.Visible = True
        ProgressBar_Postep.Value = 0
        ' Maximum equals the last page number, because Value is set to i from 1 upward.
        ProgressBar_Postep.Maximum = CInt(ImpositionHelper.PageCountText)
        Me.Refresh()

        ' Documento_output collects flagged pages in combined mode, and Documento_output2 collects
        ' unflagged pages. Neither is written until after the loop.
        Dim Documento_output As New ceTe.DynamicPDF.Document
        Dim Documento_output2 As New ceTe.DynamicPDF.Document

        For i As Integer = 1 To CInt(ImpositionHelper.PageCountText)
            ' Lets the form process pending input between pages, so a cancel request can be seen
            ' before the next page is built.
            Application.DoEvents()
            If _cancelRequested = True Then
                ' Answer 1 stops the run: the progress bar is reset and the method returns before
                ' either combined document is written. Per-page files already drawn stay on disk.
                ' Any other answer clears the request and this page is processed as usual.
                If SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_dzialanie_modulu, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 1 Then
                    ProgressBar_Postep.Value = 0
                    ProgressBar_Postep.Text = ""
                    ProgressBar_Postep.Visible = False
                    Exit Sub
                Else
                    _cancelRequested = False
                End If
            End If

            SettingsFileWriter.TryReadPageGeometry(_sourcePath, i, True)
            Dim DokumentWejsciowy As String = _sourcePath
            Dim indeksStronyWDokumencie As Integer = i
            ' Places the imported page at the origin of the new page; scale 1 keeps its size.
            Dim Left As Single = 0.0F
            Dim Bottom As Single = 0.0F

            ProgressBar_Postep.Value = i
            ProgressBar_Postep.Text = Messages.txtStrona & StringTable.LookupText(10486) & indeksStronyWDokumencie & StringTable.LookupText(10580) & Messages.txtESC & StringTable.LookupText(26946)       'postep zajetosci PB

            ' Rotacja stays 0 throughout, so the imported area is never turned, and only
            ' Strona.Rotate changes the orientation.
            Dim Rotacja As Integer = 0

            'Ustawianie wielkości wstępnego kadrowania
            Dim wys As Single = 0.0F
            Dim szer As Single = 0.0F
            ' wys receives the image width and szer the height. Every new Page takes them in that
            ' order as its width and height, with zero margin.
            wys = ImpositionHelper.ImageWidthMm   'sztywne
            szer = ImpositionHelper.ImageHeightMm

            ' _pageSeparateFlags is indexed by the 1-based page number, so it needs an entry at
            ' the last page index.
            If _pageSeparateFlags(i) = True Then     'strona powinna byc wydzielona
                ' Combined mode: the page joins Documento_output, which is drawn once after the
                ' loop.
                If SB_WydzielaneOsobno.Value = False Then
                    Dim Strona As New ceTe.DynamicPDF.Page(wys, szer, 0.0F)
                    Dim Sekcja_do_importowania As New ceTe.DynamicPDF.Merger.ImportedPageArea(DokumentWejsciowy, indeksStronyWDokumencie, Left, Bottom, 1.0F)

                    Dim pageDimensions As ceTe.DynamicPDF.PageDimensions = Strona.Dimensions
                    Dim extdimensions As New ExtendedPageDimensions(pageDimensions.Edge, pageDimensions.Body)

                    ' The trim box takes its size from PrintMarginLeft (width) and
                    ' PrintMarginRight (height), and its position from RegistrationSizeMm (left)
                    ' and FoldOffsetMm (top). Right and Bottom are then computed from Left and
                    ' Top, so the edges agree with that size.
                    extdimensions.TrimBox.Width = ImpositionHelper.PrintMarginLeft
                    extdimensions.TrimBox.Height = ImpositionHelper.PrintMarginRight

                    extdimensions.TrimBox.Top = ImpositionHelper.FoldOffsetMm
                    extdimensions.TrimBox.Bottom = extdimensions.TrimBox.Top + ImpositionHelper.PrintMarginRight
                    extdimensions.TrimBox.Left = ImpositionHelper.RegistrationSizeMm
                    extdimensions.TrimBox.Right = extdimensions.TrimBox.Left + ImpositionHelper.PrintMarginLeft

                    'odspady
                    extdimensions.BleedBox.Width = (extdimensions.MediaBox.Width + 2)
                    ' The bleed box is the media box grown by 1 unit on each side. For example, a
                    ' 210 x 297 media box gives a 212 x 299 bleed box running from Left-1 to
                    ' Right+1.
                    extdimensions.BleedBox.Height = (extdimensions.MediaBox.Height + 2)
                    extdimensions.BleedBox.Left = extdimensions.MediaBox.Left - 1
                    extdimensions.BleedBox.Top = extdimensions.MediaBox.Top - 1
                    extdimensions.BleedBox.Right = extdimensions.MediaBox.Right + 1
                    extdimensions.BleedBox.Bottom = extdimensions.MediaBox.Bottom + 1

                    ' The trim and bleed boxes reach the page only through this assignment, which
                    ' is made before the imported content is added.
                    Strona.Dimensions = extdimensions
                    Sekcja_do_importowania.Angle = Rotacja       'dodaje z obrotem
                    Strona.Elements.Add(Sekcja_do_importowania)
                    ' The whole page is rotated by SettingsFileWriter.PageRotation, independently
                    ' of the imported area's own Angle.
                    Strona.Rotate = SettingsFileWriter.PageRotation                    'obrot calej strony
                    Documento_output.Pages.Add(Strona)
                End If

                ' Separate mode: each flagged page becomes its own document and is written inside
                ' the loop.
                If SB_WydzielaneOsobno.Value = True Then
                    Dim Documento_output_OSOBNO As New ceTe.DynamicPDF.Document

                    ' This page setup repeats the combined-mode steps, and the unflagged branch
                    ' below repeats them again. Any change to the boxes must be made in all three
                    ' copies.
                    Dim Strona As New ceTe.DynamicPDF.Page(wys, szer, 0.0F)
                    Dim Sekcja_do_importowania As New ceTe.DynamicPDF.Merger.ImportedPageArea(DokumentWejsciowy, indeksStronyWDokumencie, Left, Bottom, 1.0F)

                    Dim pageDimensions As ceTe.DynamicPDF.PageDimensions = Strona.Dimensions
                    Dim extdimensions As New ExtendedPageDimensions(pageDimensions.Edge, pageDimensions.Body)

                    extdimensions.TrimBox.Width = ImpositionHelper.PrintMarginLeft
                    extdimensions.TrimBox.Height = ImpositionHelper.PrintMarginRight

                    extdimensions.TrimBox.Top = ImpositionHelper.FoldOffsetMm
                    extdimensions.TrimBox.Bottom = extdimensions.TrimBox.Top + ImpositionHelper.PrintMarginRight
                    extdimensions.TrimBox.Left = ImpositionHelper.RegistrationSizeMm
                    extdimensions.TrimBox.Right = extdimensions.TrimBox.Left + ImpositionHelper.PrintMarginLeft

                    'odspady
                    extdimensions.BleedBox.Width = (extdimensions.MediaBox.Width + 2)
                    extdimensions.BleedBox.Height = (extdimensions.MediaBox.Height + 2)
                    extdimensions.BleedBox.Left = extdimensions.MediaBox.Left - 1
                    extdimensions.BleedBox.Top = extdimensions.MediaBox.Top - 1
                    extdimensions.BleedBox.Right = extdimensions.MediaBox.Right + 1
                    extdimensions.BleedBox.Bottom = extdimensions.MediaBox.Bottom + 1

                    Strona.Dimensions = extdimensions
                    Sekcja_do_importowania.Angle = Rotacja       'dodaje z obrotem
                    Strona.Elements.Add(Sekcja_do_importowania)
                    Strona.Rotate = SettingsFileWriter.PageRotation                    'obrot calej strony
                    Documento_output_OSOBNO.Pages.Add(Strona)

                    ''''''''''''''''''author'''''''''''''''
                    Documento_output_OSOBNO.Producer = My.Settings.docProducer
                    Documento_output_OSOBNO.Creator = My.Settings.docCreator

                    ' Stays empty when i already has as many digits as the page count.
                    Dim liczebnik As String = ""

                    ' Pads the page number to the digit count of the page count. Example: with 120
                    ' pages, page 7 gives brakujaceCyfry = 3 - 1 = 2, so two copies of the pad text precede
                    ' the 7.
                    If Len(CStr(i)) < Len(ImpositionHelper.PageCountText) Then
                        Dim licznik As Integer = 0
                        Dim brakujaceCyfry As Integer = Len(CStr(Val(ImpositionHelper.PageCountText))) - Len(CStr(Val(i)))

                        For licznik = 1 To brakujaceCyfry
                            liczebnik += StringTable.LookupText(10628)
                        Next
                    End If

                    ' Each metadata field uses the Form_Opcje text when it is non-empty. Otherwise
                    ' it falls back to the output name: source base name,
                    ' WydzielacznaOsobnoStrony, padding, page number, then StringTable text 10686.
                    If Form_Opcje.TextBoxX_Autor.Text <> "" Then Documento_output_OSOBNO.Author = Form_Opcje.TextBoxX_Autor.Text Else Documento_output_OSOBNO.Author = System.IO.Path.GetFileNameWithoutExtension(_sourcePath) & WydzielacznaOsobnoStrony & liczebnik & i & StringTable.LookupText(10686)

Porownaj:
                    If Form_Opcje.TextBoxX_Tytul.Text <> "" Then Documento_output_OSOBNO.Title = Form_Opcje.TextBoxX_Tytul.Text Else Documento_output_OSOBNO.Title = System.IO.Path.GetFileNameWithoutExtension(_sourcePath) & WydzielacznaOsobnoStrony & liczebnik & i & StringTable.LookupText(10686)

Porownaj2:
                    If Form_Opcje.TextBoxX_Temat.Text <> "" Then Documento_output_OSOBNO.Subject = Form_Opcje.TextBoxX_Temat.Text Else Documento_output_OSOBNO.Subject = System.IO.Path.GetFileNameWithoutExtension(_sourcePath) & WydzielacznaOsobnoStrony & liczebnik & i & StringTable.LookupText(10686)

Porownaj3:
                    If Form_Opcje.TextBoxX_Keywords.Text <> "" Then Documento_output_OSOBNO.Keywords = Form_Opcje.TextBoxX_Keywords.Text Else Documento_output_OSOBNO.Keywords = System.IO.Path.GetFileNameWithoutExtension(_sourcePath) & WydzielacznaOsobnoStrony & liczebnik & i & StringTable.LookupText(10686)

Sprawdzanie:
                    ' The check repeats through Sprawdzanie until CanCreateOutputFile returns True
                    ' or ImpositionHelper.FileLocked is set.
                    If Not ImpositionHelper.CanCreateOutputFile(System.IO.Path.GetDirectoryName(_sourcePath) & StringTable.LookupText(10526) & System.IO.Path.GetFileNameWithoutExtension(_sourcePath) & WydzielacznaOsobnoStrony & liczebnik & i & StringTable.LookupText(10686)) Then
                        If Not ImpositionHelper.FileLocked Then GoTo Sprawdzanie
                    End If
                    ' A lock seen by a failed check, or left by a successful one, stops the run
                    ' before this page is drawn.
                    If ImpositionHelper.FileLocked Then
                        ProgressBar_Postep.Value = 0
                        ProgressBar_Postep.Text = ""
                        ProgressBar_Postep.Visible = False
                        Exit Sub
                    End If

                    ' The path is the source directory, StringTable text 10526, and then the same
                    ' name used as the metadata fallback. The padded page number gives each page
                    ' its own file.
                    Documento_output_OSOBNO.Draw(System.IO.Path.GetDirectoryName(_sourcePath) & StringTable.LookupText(10526) & System.IO.Path.GetFileNameWithoutExtension(_sourcePath) & WydzielacznaOsobnoStrony & liczebnik & i & StringTable.LookupText(10686)) 'ew jako png...
                    '----------------------------------------------
                End If
                '------------------------
            End If

            ' Unflagged pages are copied into Documento_output2 only when this switch is on,
            ' regardless of SB_WydzielaneOsobno.
            If SB_UtworzBezWydzielonych.Value = True Then   ' rozdzielacz zamiast wyciecia robi przekopiowanie
                If _pageSeparateFlags(i) = False Then
                    Dim Strona As New ceTe.DynamicPDF.Page(wys, szer, 0.0F)
                    Dim Sekcja_do_importowania As New ceTe.DynamicPDF.Merger.ImportedPageArea(DokumentWejsciowy, indeksStronyWDokumencie, Left, Bottom, 1.0F)

                    Dim pageDimensions As ceTe.DynamicPDF.PageDimensions = Strona.Dimensions
                    Dim extdimensions As New ExtendedPageDimensions(pageDimensions.Edge, pageDimensions.Body)

                    extdimensions.TrimBox.Width = ImpositionHelper.PrintMarginLeft
                    extdimensions.TrimBox.Height = ImpositionHelper.PrintMarginRight

                    extdimensions.TrimBox.Top = ImpositionHelper.FoldOffsetMm
                    extdimensions.TrimBox.Bottom = extdimensions.TrimBox.Top + ImpositionHelper.PrintMarginRight
                    extdimensions.TrimBox.Left = ImpositionHelper.RegistrationSizeMm
                    extdimensions.TrimBox.Right = extdimensions.TrimBox.Left + ImpositionHelper.PrintMarginLeft

                    'odspady
                    extdimensions.BleedBox.Width = (extdimensions.MediaBox.Width + 2)
                    extdimensions.BleedBox.Height = (extdimensions.MediaBox.Height + 2)
                    extdimensions.BleedBox.Left = extdimensions.MediaBox.Left - 1
                    extdimensions.BleedBox.Top = extdimensions.MediaBox.Top - 1
                    extdimensions.BleedBox.Right = extdimensions.MediaBox.Right + 1
                    extdimensions.BleedBox.Bottom = extdimensions.MediaBox.Bottom + 1

                    Strona.Dimensions = extdimensions
                    Sekcja_do_importowania.Angle = Rotacja       'dodaje z obrotem
                    Strona.Elements.Add(Sekcja_do_importowania)
                    Strona.Rotate = SettingsFileWriter.PageRotation                    'obrot calej strony
                    Documento_output2.Pages.Add(Strona)
                End If
            End If

        Next

        ' Suffixes for the two combined outputs come from the Dodatkowe_Opcje text boxes. Each
        ' suffix names both the fallback metadata and the file drawn below.
        Dim wydzielacz_NAstroniePlus As String = Dodatkowe_Opcje.tb_Wydzielacz_Wydzielone.Text
        Dim wydzielacz_NAstroneMinus As String = Dodatkowe_Opcje.tb_Wydzielacz_PoWydzieleniu.Text
        Documento_output.Producer = My.Settings.docProducer
        Documento_output.Creator = My.Settings.docCreator

        ' Follows the same fallback rule as the per-page files, but without a page number or
        ' padding.
        If Form_Opcje.TextBoxX_Autor.Text <> "" Then Documento_output.Author = Form_Opcje.TextBoxX_Autor.Text Else Documento_output.Author = System.IO.Path.GetFileNameWithoutExtension(_sourcePath) & wydzielacz_NAstroniePlus & StringTable.LookupText(10686)

Porownaj_PDF_Wydzielone_Autor:
        If Form_Opcje.TextBoxX_Tytul.Text <> "" Then Documento_output.Title = Form_Opcje.TextBoxX_Tytul.Text Else Documento_output.Title = System.IO.Path.GetFileNameWithoutExtension(_sourcePath) & wydzielacz_NAstroniePlus & StringTable.LookupText(10686)

Porownaj_PDF_Wydzielone_Tytul:
        If Form_Opcje.TextBoxX_Temat.Text <> "" Then Documento_output.Subject = Form_Opcje.TextBoxX_Temat.Text Else Documento_output.Subject = System.IO.Path.GetFileNameWithoutExtension(_sourcePath) & wydzielacz_NAstroniePlus & StringTable.LookupText(10686)

Porownaj_PDF_Wydzielone_Temat:
        If Form_Opcje.TextBoxX_Keywords.Text <> "" Then Documento_output.Keywords = Form_Opcje.TextBoxX_Keywords.Text Else Documento_output.Keywords = System.IO.Path.GetFileNameWithoutExtension(_sourcePath) & wydzielacz_NAstroniePlus & StringTable.LookupText(10686)

Porownaj_PDF_Wydzielone_Slowa:
        ' Documento_output2 gets the same metadata treatment, using the other suffix.
        Documento_output2.Producer = My.Settings.docProducer
        Documento_output2.Creator = My.Settings.docCreator
        If Form_Opcje.TextBoxX_Autor.Text <> "" Then Documento_output2.Author = Form_Opcje.TextBoxX_Autor.Text Else Documento_output2.Author = System.IO.Path.GetFileNameWithoutExtension(_sourcePath) & wydzielacz_NAstroneMinus & StringTable.LookupText(10686)

Porownaj_PDF_Docięte_Autor:
        If Form_Opcje.TextBoxX_Tytul.Text <> "" Then Documento_output2.Title = Form_Opcje.TextBoxX_Tytul.Text Else Documento_output2.Title = System.IO.Path.GetFileNameWithoutExtension(_sourcePath) & wydzielacz_NAstroneMinus & StringTable.LookupText(10686)

Porownaj_PDF_Docięte_Tytul:
        If Form_Opcje.TextBoxX_Temat.Text <> "" Then Documento_output2.Subject = Form_Opcje.TextBoxX_Temat.Text Else Documento_output2.Subject = System.IO.Path.GetFileNameWithoutExtension(_sourcePath) & wydzielacz_NAstroneMinus & StringTable.LookupText(10686)

Porownaj_PDF_Docięte_Temat:
        If Form_Opcje.TextBoxX_Keywords.Text <> "" Then Documento_output2.Keywords = Form_Opcje.TextBoxX_Keywords.Text Else Documento_output2.Keywords = System.IO.Path.GetFileNameWithoutExtension(_sourcePath) & wydzielacz_NAstroneMinus & StringTable.LookupText(10686)

Porownaj_PDF_Docięte_Slowa:

        ' Refresh paints the wait text now, because no DoEvents runs during the writes that
        ' follow.
        ProgressBar_Postep.Text = Messages.txtCzekaj_zapisywanie_pliku & StringTable.LookupText(26958)
        Me.Refresh()

        ' Documento_output is written only in combined mode, and Documento_output2 only when its
        ' switch is on. Each file sits beside the source, under the same naming scheme as the
        ' per-page files.
        If SB_WydzielaneOsobno.Value = False Then Documento_output.Draw(System.IO.Path.GetDirectoryName(_sourcePath) & StringTable.LookupText(10526) & System.IO.Path.GetFileNameWithoutExtension(_sourcePath) & wydzielacz_NAstroniePlus & StringTable.LookupText(10686))
        If SB_UtworzBezWydzielonych.Value = True Then Documento_output2.Draw(System.IO.Path.GetDirectoryName(_sourcePath) & StringTable.LookupText(10526) & System.IO.Path.GetFileNameWithoutExtension(_sourcePath) & wydzielacz_NAstroneMinus & StringTable.LookupText(10686))

        Try
            ' Deletes files matching pattern text 55738 in a folder under BasePath. A missing
            ' folder is only written to the console; any other exception leaves Wydziel before the
            ' folder is opened and the progress bar is reset.
            For Each f As String In System.IO.Directory.GetFiles(SettingsFileWriter.BasePath & StringTable.LookupText(55724), StringTable.LookupText(55738))
                System.IO.File.Delete(f)
            Next
        Catch e As System.IO.DirectoryNotFoundException
            System.Console.WriteLine(e.Message)
        End Try
        ' Opens the source file's folder once all writing is done.
        Process.Start(System.IO.Path.GetDirectoryName(_sourcePath), Me.TopMost)  'find - otwarcie eksploratora

        ' Hiding the progress bar also stops CP, through UpdateProgressVisibility.
        ProgressBar_Postep.Value = 0
        ProgressBar_Postep.Text = ""
        ProgressBar_Postep.Visible = False
    End Sub


#End Region

#Region "obsługa suwaka"


#End Region

#Region "zajetosc okna"
    ''' <summary>
    ''' Follows the progress bar's visibility. Every point where Wydziel shows or hides the bar
    ''' therefore also starts or stops CP and switches TLP between filling the form and no docking.
    ''' </summary>
    Private Sub UpdateProgressVisibility(sender As System.Object, e As System.EventArgs) Handles ProgressBar_Postep.VisibleChanged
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
#End Region

#Region "Klawiatura: Strzałki, Enter, ESC"

    ''' <summary>
    ''' Closes the form. Because Wydziel sets CancelButton to Nothing and never restores it, ESC no
    ''' longer triggers a cancel button after a run has started.
    ''' </summary>
    Private Sub CloseForm(sender As Object, e As System.EventArgs) Handles ButtonX_Anuluj.Click
        'esc
        Me.Close()

    End Sub

#End Region

End Class
End Namespace
