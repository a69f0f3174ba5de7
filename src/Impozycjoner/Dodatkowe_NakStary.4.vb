' Exports the imposition as PDF. After the user picks a target in the save dialog, it builds one
' single-page PDF for each output page. Each page holds pages from up to ten source slots, each
' placed at its own position and anchor. The sheet is either sized from a base file or given a
' size the user enters. Each per-page file name carries a zero-padded page number; when merging is
' on, the files are appended in order into one PDF and then deleted. FilePaths and GridValues
' choose the file and page for each slot, page sizes are read from ImpositionHelper right after
' each TryReadPageGeometry call, and IsProcessing is polled between steps so the user can abort.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports System.IO
Imports System.Drawing.Drawing2D
Imports SettingsExport
Imports Imposition

Namespace Impozycjoner
Partial Public Class Dodatkowe_NakStary
    Inherits DevComponents.DotNetBar.Office2007Form
#Region "Podgląd"

    ''' <summary>
    ''' Runs the whole export on the UI thread, using Application.DoEvents to keep the form
    ''' responsive. On the abort, file-lock and merge-failure exits, it resets the progress bar,
    ''' cursor and CancelButton before leaving.
    ''' </summary>
    Private Sub SaveImpositionPdf(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX_Wykonaj.Click
        CancelButton = Nothing
        Dim licznik As Integer = 0
        Form_Glowna.SaveFileDialog1.FileName = ""
        'wstępne ustalenie nazwy pliku i ścieżki dostępu
        For licznik = 0 To 10 - 1
            ' The first slot (0 to 9) that has a file fills in the dialog's default name and
            ' folder; if no slot is filled, the name stays empty.
            If FilePaths(licznik) <> Nothing Then
                Form_Glowna.SaveFileDialog1.FileName = System.IO.Path.GetFileName(FilePaths(licznik))
                Form_Glowna.SaveFileDialog1.InitialDirectory = System.IO.Path.GetDirectoryName(FilePaths(licznik))
                Form_Glowna.SaveFileDialog1.OverwritePrompt = False
                Exit For
            End If
        Next
        If Form_Glowna.SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.Cursor = Cursors.WaitCursor
            Dim SciezkaPliku As String = Form_Glowna.SaveFileDialog1.FileName 'ścieżka do zapisania pliku
            ' One entry per output page, holding the path of that page's PDF for the later merge
            ' and delete steps; CInt throws if the label does not hold a number.
            Dim filenames_temp(CInt(lblIloscStron.Text) - 1) As String

            ProgressBar_Postep.Visible = True
            ProgressBar_Postep.Maximum = lblIloscStron.Text
            ' Cached width and height of the imported page for each slot, in the same units as
            ' ImportedPageArea. The arrays live outside the page loop, so a slot keeps its last
            ' size until its page number changes.
            Dim UkPion(10 - 1), UkPoziom(10 - 1) As Single 'deklaracje zmiennych
            ' Cleared before the loops that poll it, so that only an abort request raised during
            ' this run brings up the prompt.
            IsProcessing = False
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            Refresh()
            Wypelnij_tablice_stron()
            'rysowanie stron
            For licznik = 0 To CInt(lblIloscStron.Text) - 1
                Application.DoEvents()
                ' IsProcessing is set elsewhere. A dialog result of 1 stops the export; any other
                ' answer clears the flag and continues with this page.
                If IsProcessing = True Then
                    If SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_dzialanie_modulu, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 1 Then
                        ProgressBar_Postep.Visible = False : ProgressBar_Postep.Value = 0 : ProgressBar_Postep.Text = ""
                        Me.Cursor = Cursors.Default : Me.CancelButton = ButtonX_Anuluj
                        Exit Sub
                    Else : IsProcessing = False
                    End If
                End If
                Dim dokument As New ceTe.DynamicPDF.Document
                ProgressBar_Postep.Value = licznik + 1 : ProgressBar_Postep.Text = Messages.txtCzekaj_zapisywanie_pliku & Resources2.StringTable.LookupText(10574) & Messages.txtNr & Resources2.StringTable.LookupText(10574) & (licznik + 1).ToString & Resources2.StringTable.LookupText(10580) & Messages.txtESC & Resources2.StringTable.LookupText(26946) : Refresh()
                If SB_RozmiarStronyDefiniowany.Value = False Then 'rysowanie strony o rozmiarze wynikającym z dopasowania się projektów
                    ' The base slot CurrentPage supplies the sheet size: its page is read first,
                    ' and the new Page takes ImageWidthMm and ImageHeightMm from ImpositionHelper
                    ' straight after.
                    SettingsFileWriter.TryReadPageGeometry(FilePaths(CurrentPage), GridValues(CurrentPage, licznik), True)
                    SourcePage = New Page(ImpositionHelper.ImageWidthMm, ImpositionHelper.ImageHeightMm, 0) 'rysowanie pierwszej podstawowej strony właściwej; takiej która jest na wszystkich przeglądarkach na ekranie
                    'rysowanie ramki wokół SourcePage dla Adobe Acrobat dla drukarek wielkoformatowych
                    Dim pageDimensions1 As PageDimensions = SourcePage.Dimensions
                    Dim extendedPageDimensions1 As ExtendedPageDimensions = New ExtendedPageDimensions(pageDimensions1.Edge, pageDimensions1.Body)
                    extendedPageDimensions1.TrimBox.Width = ImpositionHelper.PrintMarginLeft
                    extendedPageDimensions1.TrimBox.Height = ImpositionHelper.PrintMarginRight
                    extendedPageDimensions1.TrimBox.Top = ImpositionHelper.FoldOffsetMm
                    ' Bottom and Right are derived from Top and Left plus the same values used for
                    ' Height and Width, so the trim box's edges agree with its size.
                    extendedPageDimensions1.TrimBox.Bottom = extendedPageDimensions1.TrimBox.Top + ImpositionHelper.PrintMarginRight
                    extendedPageDimensions1.TrimBox.Left = ImpositionHelper.RegistrationSizeMm
                    extendedPageDimensions1.TrimBox.Right = extendedPageDimensions1.TrimBox.Left + ImpositionHelper.PrintMarginLeft
                    ' The bleed box is the media box grown by 1 unit on every side; for example, a
                    ' media box from 0 to 600 wide gives a bleed box from -1 to 601, 602 wide.
                    extendedPageDimensions1.BleedBox.Width = extendedPageDimensions1.MediaBox.Width + (2 * 1)
                    extendedPageDimensions1.BleedBox.Height = extendedPageDimensions1.MediaBox.Height + (2 * 1)
                    extendedPageDimensions1.BleedBox.Left = extendedPageDimensions1.MediaBox.Left - 1
                    extendedPageDimensions1.BleedBox.Top = extendedPageDimensions1.MediaBox.Top - 1
                    extendedPageDimensions1.BleedBox.Right = extendedPageDimensions1.MediaBox.Right + 1
                    extendedPageDimensions1.BleedBox.Bottom = extendedPageDimensions1.MediaBox.Bottom + 1
                    SourcePage.Dimensions = extendedPageDimensions1

                    'drukowanie treści z pierwszego przeglądarki na pierwszą stronę
                    ImportedArea = New ceTe.DynamicPDF.Merger.ImportedPageArea(FilePaths(CurrentPage), GridValues(CurrentPage, licznik), 0, 0, 1.0F)

                    ' The base page is stretched to the size just read, at origin 0,0, so it fills
                    ' the whole sheet.
                    ImportedArea.Width = ImpositionHelper.ImageWidthMm
                    ImportedArea.Height = ImpositionHelper.ImageHeightMm

                    SourcePage.Elements.Add(ImportedArea)
                End If

                If SB_RozmiarStronyDefiniowany.Value = True Then 'rysowanie strony o rozmiarze zadeklarowanym przez użytkownika
                    ' With a user-defined size, the millimetre inputs are converted to points
                    ' (72/25.4 ≈ 2.8346 pt per mm); for example, 210 × 297 mm gives about 595.28 ×
                    ' 841.89 pt. No base page is drawn in this mode.
                    SourcePage = New Page(NUD_szerokosc_strony_NK.Value * 2.8346456692913384, NUD_wysokosc_strony_NK.Value * 2.8346456692913384, 0)
                End If

                Dim licznik_obrotu, pierwszaPozycja As Integer
                licznik_obrotu = 0 : pierwszaPozycja = 0
                If SB_RozmiarStronyDefiniowany.Value = False Then
                    ' In base-file mode the overlays start after CurrentPage, so the base slot is
                    ' not drawn twice; slots with a lower index are not overlaid either.
                    pierwszaPozycja = CurrentPage + 1
                Else
                    pierwszaPozycja = 0
                End If

                For licznik_obrotu = pierwszaPozycja To 10 - 1
                    If FilePaths(licznik_obrotu) <> Nothing Then
                        ' For an Integer, Nothing means 0, so this branch runs only for the first
                        ' output page and always reads the slot's size.
                        If licznik = Nothing Then
                            If GridValues(licznik_obrotu, licznik) <> Nothing Then
                                SettingsFileWriter.TryReadPageGeometry(FilePaths(licznik_obrotu), GridValues(licznik_obrotu, licznik), True)
                                UkPion(licznik_obrotu) = ImpositionHelper.ImageWidthMm
                                UkPoziom(licznik_obrotu) = ImpositionHelper.ImageHeightMm
                            End If
                        End If

                        ' On later pages the geometry is read again only when the slot's page
                        ' number differs from the previous output page's; otherwise the cached
                        ' size from UkPion and UkPoziom is reused.
                        If licznik > Nothing Then
                            If GridValues(licznik_obrotu, licznik) <> Nothing Then
                                If GridValues(licznik_obrotu, licznik) <> GridValues(licznik_obrotu, licznik - 1) Then
                                    SettingsFileWriter.TryReadPageGeometry(FilePaths(licznik_obrotu), GridValues(licznik_obrotu, licznik), True)
                                    UkPion(licznik_obrotu) = ImpositionHelper.ImageWidthMm
                                    UkPoziom(licznik_obrotu) = ImpositionHelper.ImageHeightMm
                                End If
                            End If
                        End If

                        ' A slot with no page number for this output page contributes nothing to
                        ' it.
                        If GridValues(licznik_obrotu, licznik) <> Nothing Then
                            'drukowanie treści z nałożonych plików na stronę
                            Dim pozycjaX, pozycjaY As Single : pozycjaX = 0 : pozycjaY = 0
                            ' The anchor sets which point of the page sits at the entered X. L
                            ' means the left edge, C the centre and P the right edge. For example,
                            ' X = 100 mm gives 283.46 pt; with a 200 pt wide page and C chosen, pozycjaX
                            ' = 283.46 - 100 = 183.46. If no choice matches, the offset stays 0.
                            If HorizontalAlignBoxes(licznik_obrotu).Text = Messages.ResourceStringL Then pozycjaX = XPositionInputs(licznik_obrotu).Value * 2.8346456692913384
                            If HorizontalAlignBoxes(licznik_obrotu).Text = Messages.ResourceStringC Then pozycjaX = XPositionInputs(licznik_obrotu).Value * 2.8346456692913384 - (UkPion(licznik_obrotu) / 2)
                            If HorizontalAlignBoxes(licznik_obrotu).Text = Messages.ResourceStringP Then pozycjaX = XPositionInputs(licznik_obrotu).Value * 2.8346456692913384 - UkPion(licznik_obrotu)
                            ' The vertical anchor works the same way: G uses Y as entered, C
                            ' subtracts half the cached height, and D subtracts the full height.
                            ' For example, Y = 50 mm gives 141.73 pt; with a height of 100 pt and
                            ' D chosen, pozycjaY = 41.73.
                            If VerticalAlignBoxes(licznik_obrotu).Text = Messages.ResourceStringG Then pozycjaY = YPositionInputs(licznik_obrotu).Value * 2.8346456692913384
                            If VerticalAlignBoxes(licznik_obrotu).Text = Messages.ResourceStringC Then pozycjaY = YPositionInputs(licznik_obrotu).Value * 2.8346456692913384 - UkPoziom(licznik_obrotu) / 2
                            If VerticalAlignBoxes(licznik_obrotu).Text = Messages.ResourceStringD Then pozycjaY = YPositionInputs(licznik_obrotu).Value * 2.8346456692913384 - UkPoziom(licznik_obrotu)

                            ' The area is placed at the computed offset and then forced to the
                            ' cached slot size, so a slot whose size was never read keeps width
                            ' and height 0.
                            ImportedArea = New ceTe.DynamicPDF.Merger.ImportedPageArea(FilePaths(licznik_obrotu), GridValues(licznik_obrotu, licznik), pozycjaX, pozycjaY, 1.0F)
                            ImportedArea.Width = UkPion(licznik_obrotu)
                            ImportedArea.Height = UkPoziom(licznik_obrotu)

                            SourcePage.Elements.Add(ImportedArea)
                        End If
                    End If
                Next licznik_obrotu

                ' The millimetre grid is added after all imported areas, over the page's final
                ' dimensions.
                If SB_SiatkaMM.Value = True Then Rysuj_Siatke_mm(SourcePage, SourcePage.Dimensions.Width, SourcePage.Dimensions.Height)
                dokument.Pages.Add(SourcePage)
                Dim s1 As String = (licznik + 1).ToString

                ' Zero-pads the page number to the digit count of the total, using the string from
                ' resource 10628 once per missing digit; for example, with 120 pages, page 7 gets
                ' two copies before "7".
                If Len(CStr(Val(s1))) < Len(CStr(Val(lblIloscStron.Text))) Then
                    Dim licznik_stron As Integer = 0 : Dim s2 As String = ""
                    For licznik_stron = 1 To Len(CStr(Val(lblIloscStron.Text))) - Len(CStr(Val(s1)))
                        s2 = s2 & Resources2.StringTable.LookupText(10628)
                    Next licznik_stron : s1 = s2 & s1
                End If
                ' PendingText becomes a suffix in every output file name and metadata fallback
                ' built below.
                SettingsFileWriter.PendingText = Dodatkowe_Opcje.tb_Nakladacz.Text
                dokument.Producer = My.Settings.docProducer : dokument.Creator = My.Settings.docCreator
                ' An empty options field falls back to a name built from the output path. The
                ' inner GetFileNameWithoutExtension strips the folder and extension of the chosen
                ' path, and the outer one drops everything after the last dot of the assembled
                ' name.
                If Form_Opcje.TextBoxX_Autor.Text <> "" Then dokument.Author = Form_Opcje.TextBoxX_Autor.Text Else : dokument.Author = System.IO.Path.GetFileNameWithoutExtension(System.IO.Path.GetFileNameWithoutExtension(SciezkaPliku) & SettingsFileWriter.PendingText & Resources2.StringTable.LookupText(26952) & s1 & Resources2.StringTable.LookupText(10686))
                If Form_Opcje.TextBoxX_Tytul.Text <> "" Then dokument.Title = Form_Opcje.TextBoxX_Tytul.Text Else : dokument.Title = System.IO.Path.GetFileNameWithoutExtension(System.IO.Path.GetFileNameWithoutExtension(SciezkaPliku) & SettingsFileWriter.PendingText & Resources2.StringTable.LookupText(26952) & s1 & Resources2.StringTable.LookupText(10686))
                If Form_Opcje.TextBoxX_Temat.Text <> "" Then dokument.Subject = Form_Opcje.TextBoxX_Temat.Text Else : dokument.Subject = System.IO.Path.GetFileNameWithoutExtension(System.IO.Path.GetFileNameWithoutExtension(SciezkaPliku) & SettingsFileWriter.PendingText & Resources2.StringTable.LookupText(26952) & s1 & Resources2.StringTable.LookupText(10686))
                If Form_Opcje.TextBoxX_Keywords.Text <> "" Then dokument.Keywords = Form_Opcje.TextBoxX_Keywords.Text Else : dokument.Keywords = System.IO.Path.GetFileNameWithoutExtension(System.IO.Path.GetFileNameWithoutExtension(SciezkaPliku) & SettingsFileWriter.PendingText & Resources2.StringTable.LookupText(26952) & s1 & Resources2.StringTable.LookupText(10686))
                Do Until ImpositionHelper.CanCreateOutputFile(System.IO.Path.GetDirectoryName(SciezkaPliku) & Resources2.StringTable.LookupText(10526) & System.IO.Path.GetFileNameWithoutExtension(SciezkaPliku) & SettingsFileWriter.PendingText & Resources2.StringTable.LookupText(26952) & s1 & Resources2.StringTable.LookupText(10686)) = True
                    If ImpositionHelper.FileLocked = True Then ProgressBar_Postep.Visible = False : ProgressBar_Postep.Text = "" : ProgressBar_Postep.Value = 0 : Me.Cursor = Cursors.Default : Me.CancelButton = ButtonX_Anuluj : Exit Sub
                Loop
                ' Checked again after the loop, so a lock reported on the final check still aborts
                ' before drawing.
                If ImpositionHelper.FileLocked = True Then ProgressBar_Postep.Visible = False : ProgressBar_Postep.Text = "" : ProgressBar_Postep.Value = 0 : Me.Cursor = Cursors.Default : Me.CancelButton = ButtonX_Anuluj : Exit Sub

                dokument.Draw(System.IO.Path.GetDirectoryName(SciezkaPliku) & Resources2.StringTable.LookupText(10526) & System.IO.Path.GetFileNameWithoutExtension(SciezkaPliku) & SettingsFileWriter.PendingText & Resources2.StringTable.LookupText(26952) & s1 & Resources2.StringTable.LookupText(10686))
                ' Recording the path here is what lets the merge and delete loops find this page's
                ' file.
                filenames_temp(licznik) = System.IO.Path.GetDirectoryName(SciezkaPliku) & Resources2.StringTable.LookupText(10526) & System.IO.Path.GetFileNameWithoutExtension(SciezkaPliku) & SettingsFileWriter.PendingText & Resources2.StringTable.LookupText(26952) & s1 & Resources2.StringTable.LookupText(10686)
            Next licznik

            'łączenie plików
            If SB_Polacz.Enabled = True And SB_Polacz.Value = True Then
                ' Merging runs only when the switch is both enabled and on; otherwise the per-page
                ' files are kept as the output.
                Dim licznik_1 As Integer = Nothing
                ProgressBar_Postep.Text = Messages.txtCzekaj_trwa_laczenie_plikow & Resources2.StringTable.LookupText(10580) & Messages.txtESC & Resources2.StringTable.LookupText(26946)
                Dim pdfMerger As New ceTe.DynamicPDF.Merger.MergeDocument
                ' The merged file uses the same folder, name and suffix as the page files, but
                ' without the page-number parts.
                SourceFilePath = System.IO.Path.GetDirectoryName(SciezkaPliku) & Resources2.StringTable.LookupText(10526) & System.IO.Path.GetFileNameWithoutExtension(SciezkaPliku) & SettingsFileWriter.PendingText & Resources2.StringTable.LookupText(10686)
                For licznik_1 = 0 To CInt(lblIloscStron.Text) - 1
                    Application.DoEvents()
                    If IsProcessing = True Then
                        If SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_dzialanie_modulu, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 1 Then
                            ProgressBar_Postep.Visible = False : ProgressBar_Postep.Value = 0 : ProgressBar_Postep.Text = ""
                            Me.Cursor = Cursors.Default : Me.CancelButton = ButtonX_Anuluj
                            Exit Sub
                        Else : IsProcessing = False
                        End If
                    End If
                    ProgressBar_Postep.Value = licznik_1 + 1 : Refresh()

                    ' Entries never filled, because the run left the page loop early, are skipped.
                    If filenames_temp(licznik_1) <> Nothing Then 'test czy coś jest do dodania
                        Dim inputDocument As ceTe.DynamicPDF.Merger.PdfDocument = New ceTe.DynamicPDF.Merger.PdfDocument(filenames_temp(licznik_1))
                        pdfMerger.Append(inputDocument)
                    End If
                Next
                Do Until ImpositionHelper.CanCreateOutputFile(SourceFilePath) = True
                    If ImpositionHelper.FileLocked = True Then ProgressBar_Postep.Visible = False : ProgressBar_Postep.Text = "" : ProgressBar_Postep.Value = 0 : Me.Cursor = Cursors.Default : Me.CancelButton = ButtonX_Anuluj : Exit Sub
                Loop
                If ImpositionHelper.FileLocked = True Then ProgressBar_Postep.Visible = False : ProgressBar_Postep.Text = "" : ProgressBar_Postep.Value = 0 : Me.Cursor = Cursors.Default : Me.CancelButton = ButtonX_Anuluj : Exit Sub

                pdfMerger.Producer = My.Settings.docProducer : pdfMerger.Creator = My.Settings.docCreator
                If Form_Opcje.TextBoxX_Autor.Text <> "" Then pdfMerger.Author = Form_Opcje.TextBoxX_Autor.Text Else pdfMerger.Author = System.IO.Path.GetFileName(SourceFilePath)
                If Form_Opcje.TextBoxX_Tytul.Text <> "" Then pdfMerger.Title = Form_Opcje.TextBoxX_Tytul.Text Else pdfMerger.Title = System.IO.Path.GetFileName(SourceFilePath)
                If Form_Opcje.TextBoxX_Temat.Text <> "" Then pdfMerger.Subject = Form_Opcje.TextBoxX_Temat.Text Else pdfMerger.Subject = System.IO.Path.GetFileName(SourceFilePath)
                If Form_Opcje.TextBoxX_Keywords.Text <> "" Then pdfMerger.Keywords = Form_Opcje.TextBoxX_Keywords.Text Else pdfMerger.Keywords = System.IO.Path.GetFileName(SourceFilePath)
                ' The merged file is written only if at least one page was appended.
                If pdfMerger.Pages.Count > Nothing Then
                    ProgressBar_Postep.Text = Messages.txtCzekaj_zapisywanie_pliku & Resources2.StringTable.LookupText(26958)
                    ProgressBar_Postep.Value = Nothing
                    Try
                        ' If the merge fails, the user is told and the method exits before the
                        ' delete loop, so the per-page files stay on disk.
                        pdfMerger.Draw(SourceFilePath)
                    Catch ex As Exception
                        ProgressBar_Postep.Visible = False
                        ProgressBar_Postep.Text = ""
                        ProgressBar_Postep.Value = Nothing
                        SettingsFileWriter.ShowMessageDialog(Messages.txtProgram_nie_moze_polaczyc1, Messages.txtBlad, Resources2.StringTable.LookupText(10596), "", "", "!"c)
                        Me.Cursor = Cursors.Default : Me.CancelButton = ButtonX_Anuluj
                        Exit Sub
                    End Try
                End If

                ' Deletes the per-page files once the merged PDF exists; aborting here leaves the
                ' files not yet deleted in place.
                For licznik_1 = 0 To CInt(lblIloscStron.Text) - 1
                    Application.DoEvents()
                    If IsProcessing = True Then
                        If SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_dzialanie_modulu, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 1 Then
                            ProgressBar_Postep.Visible = False : ProgressBar_Postep.Text = "" : ProgressBar_Postep.Value = 0
                            Me.Cursor = Cursors.Default : Me.CancelButton = ButtonX_Anuluj
                            Exit Sub
                        Else : IsProcessing = False
                        End If
                    End If

                    ProgressBar_Postep.Text = Messages.txtCzekaj_trwa_usuwanie & Resources2.StringTable.LookupText(10580) & Messages.txtESC & Resources2.StringTable.LookupText(26946)
                    If File.Exists(filenames_temp(licznik_1)) Then File.Delete(filenames_temp(licznik_1))
                Next licznik_1
                ' Opens the output folder and the merged PDF; both run only when merging took
                ' place.
                Process.Start(System.IO.Path.GetDirectoryName(SciezkaPliku).ToString, Me.TopMost)
                Process.Start(SourceFilePath, Me.TopMost)
            End If
            ' Whether or not merging ran, the folder of each slot that has a source file is
            ' opened; an unset slot compares equal to "" and is skipped.
            If FilePaths(0) <> "" Then Process.Start(System.IO.Path.GetDirectoryName(FilePaths(0)))
            If FilePaths(1) <> "" Then Process.Start(System.IO.Path.GetDirectoryName(FilePaths(1)))
            If FilePaths(2) <> "" Then Process.Start(System.IO.Path.GetDirectoryName(FilePaths(2)))
            If FilePaths(3) <> "" Then Process.Start(System.IO.Path.GetDirectoryName(FilePaths(3)))
            If FilePaths(4) <> "" Then Process.Start(System.IO.Path.GetDirectoryName(FilePaths(4)))
            If FilePaths(5) <> "" Then Process.Start(System.IO.Path.GetDirectoryName(FilePaths(5)))
            If FilePaths(6) <> "" Then Process.Start(System.IO.Path.GetDirectoryName(FilePaths(6)))
            If FilePaths(7) <> "" Then Process.Start(System.IO.Path.GetDirectoryName(FilePaths(7)))
            If FilePaths(8) <> "" Then Process.Start(System.IO.Path.GetDirectoryName(FilePaths(8)))
            If FilePaths(9) <> "" Then Process.Start(System.IO.Path.GetDirectoryName(FilePaths(9)))

            ProgressBar_Postep.Visible = False : ProgressBar_Postep.Text = "" : ProgressBar_Postep.Value = 0
            Me.Cursor = Cursors.Default

            ' Closing the form is optional and happens only after a finished export.
            If SB_Zamknij.Value = True Then Me.Close()
        End If
        ' Also reached when the save dialog is cancelled, so the cancel button is restored on that
        ' path too.
        Me.CancelButton = ButtonX_Anuluj
    End Sub

#End Region

End Class
End Namespace
