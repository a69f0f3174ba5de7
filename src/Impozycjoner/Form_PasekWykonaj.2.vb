' Produces one or two single-page PDF files with a fixed preset of printer's marks chosen by nr,
' without disturbing the user's own mark settings. The method snapshots the mark switches, sizes,
' description font buttons and margin settings, zeroes the margins, applies the preset and
' recalculates the layout. It runs one pass per sheet side: pick an output folder, find a free
' DoDruku<n>.pdf name, build the page through WykonajImpozycje_normal and the Rysuj* helpers,
' write it and add it to the file list. Each return path restores the snapshot and recalculates
' the layout; the normal and locked-file paths also close the form.
Imports Imposition
Imports SettingsExport

Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits Form


    Public Sub GenerujSkladkeCzastkowa(nr As Int32)


        ' The viewer stays hidden while the PDF is built, and is shown again on every return path.
        Form_Glowna.sc_VieweryI.Visible = False

        ' These locals are the snapshot of the user's settings that the preset overwrites; they
        ' are written back in the same order on the locked-file, preview and normal exits.
        Dim sb_NETTO As Boolean = Znaczniki_Netto.sb_NETTO.Value
        Dim sb_BRUTTO As Boolean = Znaczniki_Brutto.sb_BRUTTO.Value
        Dim sb_PASERY As Boolean = Znaczniki_Pasery.sb_PASERY.Value
        Dim sb_PASKI As Boolean = Znaczniki_Paski.sb_PASKI.Value

        Dim ZnacznikiNettoDlugosc As Single = Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value
        Dim ZnacznikiBruttoDlugosc As Single = Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value
        Dim PaserySrednica As Single = Znaczniki_Pasery.nud_PaserySrednica.Value

        Dim sb_OPIS As Boolean = Znaczniki_Opis.sb_OPIS.Value

        Dim RB_5pt As Boolean = Znaczniki_Opis.RB_5pt.Checked
        Dim RB_7pt As Boolean = Znaczniki_Opis.RB_7pt.Checked
        Dim RB_10pt As Boolean = Znaczniki_Opis.RB_10pt.Checked
        Dim RB_12pt As Boolean = Znaczniki_Opis.RB_12pt.Checked
        Dim RB_14pt As Boolean = Znaczniki_Opis.RB_14pt.Checked

        ' The margins are saved before being zeroed, because the preset output is drawn with no
        ' margins.
        Dim ZnacznikiMarginesyL As Single = My.Settings.MarginesLewy
        Dim ZnacznikiMarginesyP As Single = My.Settings.MarginesPrawy
        Dim ZnacznikiMarginesyG As Single = My.Settings.MarginesGorny
        Dim ZnacznikiMarginesyD As Single = My.Settings.MarginesDolny

        My.Settings.MarginesLewy = 0
        My.Settings.MarginesPrawy = 0
        My.Settings.MarginesGorny = 0
        My.Settings.MarginesDolny = 0

        ' Stripes are switched off whatever nr is.
        Znaczniki_Paski.sb_PASKI.Value = False

        ' Any nr other than 0, 1 or 2 keeps the user's netto, brutto, pasery and description
        ' switches; only the stripes and margins change.
        If nr = 0 Then
            '/* wszystko wylaczone
            Znaczniki_Netto.sb_NETTO.Value = False
            Znaczniki_Brutto.sb_BRUTTO.Value = False
            Znaczniki_Pasery.sb_PASERY.Value = False
            Znaczniki_Opis.sb_OPIS.Value = False
        End If
        If nr = 1 Then
            '/* netto i brutto
            Znaczniki_Netto.sb_NETTO.Value = True
            Znaczniki_Brutto.sb_BRUTTO.Value = True
            Znaczniki_Pasery.sb_PASERY.Value = False
            Znaczniki_Opis.sb_OPIS.Value = False

            Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value = 1
            Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value = 1
        End If
        If nr = 2 Then
            '/* wszystko
            Znaczniki_Netto.sb_NETTO.Value = True
            Znaczniki_Brutto.sb_BRUTTO.Value = True
            Znaczniki_Pasery.sb_PASERY.Value = True
            Znaczniki_Opis.sb_OPIS.Value = True

            ' The other size buttons are cleared first so that 5 pt is the only one checked while
            ' the preset is active.
            Znaczniki_Opis.RB_14pt.Checked = False
            Znaczniki_Opis.RB_12pt.Checked = False
            Znaczniki_Opis.RB_10pt.Checked = False
            Znaczniki_Opis.RB_7pt.Checked = False
            Znaczniki_Opis.RB_5pt.Checked = True

            Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value = 2
            Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value = 2
            Znaczniki_Pasery.nud_PaserySrednica.Value = 2
        End If

        ' The layout is recalculated after the preset is applied so the drawing below sees it, and
        ' again after the snapshot is restored.
        SettingsFileWriter.RecalculateLayout()

        Cursor.Current = Cursors.WaitCursor

        ' Spot colours are switched on here and are not reset by this method.
        ImpositionHelper.UseSpotColors = True

        Dim s_plik As String = ""
        Dim plik_nr As Int32 = 1
        Dim kat As String = ""
        My.Settings.MarginesDolny = 0

        My.Settings.MarginesGorny = 0
        My.Settings.MarginesPrawy = 0
        My.Settings.MarginesLewy = 0

        ' Preview is cleared before the pass; the preview branch below runs only if the imposition
        ' step turns it back on.
        ImpositionHelper.ShowPreview = False

        Me.Refresh()

        CurrentPage = 0 ' zerowanie licznika

        ' The full double-sided modes B and C need two passes, one file each; every other mode
        ' needs one.
        If Form_Glowna.ButtonX_DwustronnyPelnyB.Checked = True Or _
            Form_Glowna.ButtonX_DwustronnyPelnyC.Checked = True Then
            ' tryb dwustronny, wiêc sprawdzamy czy to ma byæ po jendej czy po dwóch
            _lastStepIndex = 2
        Else
            ' tryb jednostronny lub dwustronny reprintowy
            _lastStepIndex = 1
        End If

        ' _currentIndex goes to WykonajImpozycje_normal and PrzygotujOpis, so each pass renders
        ' with its own index.
        For _currentIndex = 1 To _lastStepIndex
            ' wykonaj to klasycznie dla tylu plików ile jest stron Z...
            _copyCountFirst += 1 ' uznajê, ¿e ta jedna strona zosta³a przygotowana

            SettingsFileWriter.SheetWidth = ImpositionHelper.MarginTopB
            SettingsFileWriter.SheetHeight = ImpositionHelper.MarginBottomA

            ' Converts millimetres to PDF points (72 / 25.4), so 210 mm gives about 595.3 pt.
            ' Width comes from SheetWidth and height from SheetHeight.
            Dim float_szerStrona As Single = SettingsFileWriter.SheetWidth * 2.8346456692913384
            Dim float_wysStrona As Single = SettingsFileWriter.SheetHeight * 2.8346456692913384


            ' The folder comes from column 6 of the first list row. An empty list, or a path with
            ' no directory part (GetDirectoryName gives Nothing, and in VB Nothing = "" is True),
            ' leads to the folder dialog.
            If Form_Glowna.DGW_ListaPlikowI.RowCount = 0 Then kat = "" Else kat = IO.Path.GetDirectoryName(Form_Glowna.DGW_ListaPlikowI.Item(6, 0).Value)
            If kat = "" Then
                If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                    kat = FolderBrowserDialog1.SelectedPath
                Else
                    Form_Glowna.sc_VieweryI.Visible = True
                    ' Cancelling leaves the loop without writing anything; the restore after the
                    ' loop still runs.
                    Exit For
                End If
            End If
            ' plik_nr keeps its value across passes. If DoDruku1 and DoDruku2 exist, pass one
            ' writes DoDruku3.pdf and pass two, seeing that file, writes DoDruku4.pdf.
            Do While (IO.File.Exists(kat & "\" & "DoDruku" & plik_nr & ".pdf"))
                plik_nr += 1
            Loop
            s_plik = kat & "\" & "DoDruku" & plik_nr & ".pdf"
            ' The loop ends only when CanCreateOutputFile returns True or FileLocked becomes True.
            While Not ImpositionHelper.CanCreateOutputFile(s_plik)
                If ImpositionHelper.FileLocked = True Then
                    Exit While
                End If
            End While
            ' A locked target ends the whole run. A file written by an earlier pass stays on disk,
            ' and the form closes after the restore.
            If ImpositionHelper.FileLocked = True Then
                My.Settings.MarginesLewy = ZnacznikiMarginesyL
                My.Settings.MarginesPrawy = ZnacznikiMarginesyP
                My.Settings.MarginesGorny = ZnacznikiMarginesyG
                My.Settings.MarginesDolny = ZnacznikiMarginesyD

                Znaczniki_Netto.sb_NETTO.Value = sb_NETTO
                Znaczniki_Brutto.sb_BRUTTO.Value = sb_BRUTTO
                Znaczniki_Pasery.sb_PASERY.Value = sb_PASERY
                Znaczniki_Opis.sb_OPIS.Value = sb_OPIS
                Znaczniki_Paski.sb_PASKI.Value = sb_PASKI

                Znaczniki_Opis.RB_5pt.Checked = RB_5pt
                Znaczniki_Opis.RB_7pt.Checked = RB_7pt
                Znaczniki_Opis.RB_10pt.Checked = RB_10pt
                Znaczniki_Opis.RB_12pt.Checked = RB_12pt
                Znaczniki_Opis.RB_14pt.Checked = RB_14pt

                Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value = ZnacznikiNettoDlugosc
                Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value = ZnacznikiBruttoDlugosc
                Znaczniki_Pasery.nud_PaserySrednica.Value = PaserySrednica

                SettingsFileWriter.RecalculateLayout()

                Form_Glowna.sc_VieweryI.Visible = True

                Me.Close()
                Exit Sub
            End If

            ' A new document is created on each pass, so each output file holds exactly one page.
            Dim doc As New ceTe.DynamicPDF.Document

            ' The page is sized in points from the conversion above, with a zero page margin.
            ImpositionHelper.CurrentPage = New ceTe.DynamicPDF.Page(float_szerStrona, float_wysStrona, 0)


            ' The paper area is drawn first, before the imposed content.
            If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then

                ' rysowanie obszaru
                RysujPapier()
            End If

            WykonajImpozycje_normal(_currentIndex, ImpositionHelper.ActiveSheetColumn)

            ' In preview mode the document is discarded without being written; the settings are
            ' restored but the form stays open.
            If ImpositionHelper.ShowPreview = True Then

                doc = Nothing
                ImpositionHelper.CurrentPage = Nothing
                My.Settings.MarginesLewy = ZnacznikiMarginesyL
                My.Settings.MarginesPrawy = ZnacznikiMarginesyP
                My.Settings.MarginesGorny = ZnacznikiMarginesyG
                My.Settings.MarginesDolny = ZnacznikiMarginesyD

                Znaczniki_Netto.sb_NETTO.Value = sb_NETTO
                Znaczniki_Brutto.sb_BRUTTO.Value = sb_BRUTTO
                Znaczniki_Pasery.sb_PASERY.Value = sb_PASERY
                Znaczniki_Opis.sb_OPIS.Value = sb_OPIS
                Znaczniki_Paski.sb_PASKI.Value = sb_PASKI

                Znaczniki_Opis.RB_5pt.Checked = RB_5pt
                Znaczniki_Opis.RB_7pt.Checked = RB_7pt
                Znaczniki_Opis.RB_10pt.Checked = RB_10pt
                Znaczniki_Opis.RB_12pt.Checked = RB_12pt
                Znaczniki_Opis.RB_14pt.Checked = RB_14pt

                Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value = ZnacznikiNettoDlugosc
                Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value = ZnacznikiBruttoDlugosc
                Znaczniki_Pasery.nud_PaserySrednica.Value = PaserySrednica


                SettingsFileWriter.RecalculateLayout()
                Form_Glowna.sc_VieweryI.Visible = True
                Exit Sub
            End If


            ' The cutter strip depends only on the main form's button, not on the preset.
            If Form_Glowna.ButtonX_ZnacznikiWycinka.Checked = True Then
                ' rysowanie zaznaczenia wycinaka
                ' w zale¿noœci od tego ile jest sztuk ró¿nego formatu na jednej stronie
                RysujPasekPionowy(1)

            End If

            ' This call runs before the register marks and the trim marks are drawn.
            Oblicz_NajdluzszySpad_NajdluzszyZnacznik()

            ' Register marks are drawn with no main-form button check, unlike brutto, netto and
            ' description.
            RysujPasery()

            If Form_Glowna.ButtonX_ZnacznikiBrutto.Checked = True Then
                RysujZnacznikiBrutto(1)
            End If

            If Form_Glowna.ButtonX_ZnacznikiNetto.Checked = True Then
                RysujZnacznikiNetto(1)
            End If
            If Form_Glowna.ButtonX_ZnacznikiOpis.Checked = True Then
                ' The description is prepared for this pass, CurrentPageText is cleared, and the
                ' text is then added.
                PrzygotujOpis(0, ImpositionHelper.ActiveSheetColumn, _currentIndex)
                CurrentPageText = ""
                DodajOpis()
            End If


            ' The page is added only after all drawing is done.
            doc.Pages.Add(ImpositionHelper.CurrentPage)

            doc.Producer = My.Settings.docProducer
            doc.Creator = My.Settings.docCreator


            ' Each empty metadata field falls back to the output file name, for example
            ' DoDruku3.pdf.
            If Form_Opcje.TextBoxX_Tytul.Text <> "" Then
                doc.Title = Form_Opcje.TextBoxX_Tytul.Text
            Else
                doc.Title = IO.Path.GetFileName(s_plik)
            End If

            If Form_Opcje.TextBoxX_Autor.Text <> "" Then
                doc.Author = Form_Opcje.TextBoxX_Autor.Text
            Else
                doc.Author = IO.Path.GetFileName(s_plik)
            End If

            If Form_Opcje.TextBoxX_Temat.Text <> "" Then
                doc.Subject = Form_Opcje.TextBoxX_Temat.Text
            Else
                doc.Subject = IO.Path.GetFileName(s_plik)
            End If

            If Form_Opcje.TextBoxX_Keywords.Text <> "" Then
                doc.Keywords = Form_Opcje.TextBoxX_Keywords.Text
            Else
                doc.Keywords = IO.Path.GetFileName(s_plik)
            End If
            ' If writing fails, a message is shown and the loop stops before the file is added to
            ' the list; the restore below still runs.
            Try
                doc.Draw(s_plik)

            Catch ex As Exception
                SettingsFileWriter.ShowMessageDialog(Messages.txtNie_mozna_poprawnie_zapisac_pliku & Chr(13) & ImpositionHelper.ProgressMessage & Chr(13) & Messages.txtNie_mozna_poprawnie_zapisac_pliku_d & Chr(13) & Messages.txtOstrzezenieWakat, Messages.txtKomunikat, "msgOK", "", "", "!"c)
                Exit For
            End Try

            ' The new file is passed together with the list's current last row index.
            Form_Glowna.WstawPilkPO(s_plik, CInt(Form_Glowna.DGW_ListaPlikowI.RowCount - 1), True, False)

            ' przywrócenie menu kontekstowego dla riba
            Form_Glowna.ContextMenuBar1.SetContextMenuEx(Form_Glowna.DGW_ListaPlikowI, Form_Glowna.MenuPK_TabelaStron)

        Next


        ' The user's margins, switches, font buttons and sizes are restored in the order they were
        ' saved, then the layout is recalculated to match.
        My.Settings.MarginesLewy = ZnacznikiMarginesyL
        My.Settings.MarginesPrawy = ZnacznikiMarginesyP
        My.Settings.MarginesGorny = ZnacznikiMarginesyG
        My.Settings.MarginesDolny = ZnacznikiMarginesyD

        Znaczniki_Netto.sb_NETTO.Value = sb_NETTO
        Znaczniki_Brutto.sb_BRUTTO.Value = sb_BRUTTO
        Znaczniki_Pasery.sb_PASERY.Value = sb_PASERY
        Znaczniki_Opis.sb_OPIS.Value = sb_OPIS
        Znaczniki_Paski.sb_PASKI.Value = sb_PASKI

        Znaczniki_Opis.RB_5pt.Checked = RB_5pt
        Znaczniki_Opis.RB_7pt.Checked = RB_7pt
        Znaczniki_Opis.RB_10pt.Checked = RB_10pt
        Znaczniki_Opis.RB_12pt.Checked = RB_12pt
        Znaczniki_Opis.RB_14pt.Checked = RB_14pt

        Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value = ZnacznikiNettoDlugosc
        Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value = ZnacznikiBruttoDlugosc
        Znaczniki_Pasery.nud_PaserySrednica.Value = PaserySrednica

        SettingsFileWriter.RecalculateLayout()

        Try
            ' Preview PDFs matching GotoweDoDruku_Podgladic_*.pdf are deleted from a folder under
            ' BasePath; if that folder is missing, a message is shown instead.
            For Each foundFile As String In System.IO.Directory.GetFiles(SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(55724), "GotoweDoDruku_Podgladic_*.pdf")
                System.IO.File.Delete(foundFile)
            Next
        Catch ex As IO.DirectoryNotFoundException
            SettingsFileWriter.ShowMessageDialog(Messages.txtBrak_temp, Messages.txtKomunikat, "msgOK", "", "", "!"c)
            Form_Glowna.sc_VieweryI.Visible = True
        End Try
        ' The viewer is shown again and the form closes, also after the temp-folder message.
        Form_Glowna.sc_VieweryI.Visible = True
        Me.Close()
    End Sub


End Class
End Namespace
