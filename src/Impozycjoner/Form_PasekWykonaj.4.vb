' Builds one imposed sheet as a single-page PDF for the entry passed in, then writes it beside the
' output file or into a folder under BasePath. GenerujSkladke_Plik sizes the sheet from margin
' settings or from the digital paper size and waits for a writable output path. It then adds
' elements to ImpositionHelper.CurrentPage in a fixed order, so later additions draw over earlier
' ones. The four My.Settings margins are shared state that the digital custom-paper case
' overwrites, so every exit after that point writes the saved copies back. A failed save shows a
' message and closes the form. Otherwise SavedPdfPath is set, ZNAC_*.pdf files are deleted and the
' form closes.
Imports System.Drawing.Printing

Imports System.Drawing.Drawing2D
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports System.IO
Imports System.Drawing.Imaging
Imports DevComponents.DotNetBar
Imports Imposition
Imports SettingsExport

Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Produces the sheet whose output name ends with aktualny_plik. The form closes at every exit
    ''' except the preview and OffsetModeEnabled returns.
    ''' </summary>
    Public Sub GenerujSkladke_Plik(ByVal aktualny_plik As String)

        Cursor.Current = Cursors.WaitCursor

        ' These two calls run before the margins are read and copied below, so the copies and the
        ' sheet size see their effect.
        ImpositionHelper.UseSpotColors = False
        ImpositionHelper.ApplyMarginSettings()
        ' The current margins are copied here because the digital custom-paper branch below
        ' overwrites My.Settings. These copies are written back when the build ends.
        Dim MarginesPrawy As Single = My.Settings.MarginesPrawy
        Dim MarginesLewy As Single = My.Settings.MarginesLewy
        Dim MarginesGorny As Single = My.Settings.MarginesGorny
        Dim MarginesDolny As Single = My.Settings.MarginesDolny

        ' In offset mode the sheet is MarginTopB wide and MarginBottomA high, plus the side
        ' margins. For example, 300 + 10 + 10 gives the 320 mm sheet of the conversion example.
        If Form_Glowna.RB_TrybOffsetowy.Value = True Then
            SettingsFileWriter.SheetWidth = ImpositionHelper.MarginTopB + My.Settings.MarginesPrawy + My.Settings.MarginesLewy
            SettingsFileWriter.SheetHeight = ImpositionHelper.MarginBottomA + My.Settings.MarginesDolny + My.Settings.MarginesGorny
        End If

        ' The digital branch uses two separate Ifs on the same switch, so exactly one of them sets
        ' the size.
        If Form_Glowna.RB_TrybOffsetowy.Value = False Then
            If Form_Glowna.SB_PZ_CyfraPapier.Value = False Then
                SettingsFileWriter.SheetWidth = ImpositionHelper.MarginTopB + My.Settings.MarginesPrawy + My.Settings.MarginesLewy
                SettingsFileWriter.SheetHeight = ImpositionHelper.MarginBottomA + My.Settings.MarginesDolny + My.Settings.MarginesGorny
            End If
            ' Custom digital paper takes the entered width and height as they are, with no margins
            ' added.
            If Form_Glowna.SB_PZ_CyfraPapier.Value = True Then
                SettingsFileWriter.SheetWidth = Convert.ToSingle(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value)
                SettingsFileWriter.SheetHeight = Convert.ToSingle(Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value)
            End If
        End If

        ' SheetWidth becomes the sheet width and SheetHeight the height, converted from millimetres
        ' to PDF points (72 / 25.4). For example, 320 mm gives about 907.1 pt.
        Dim szerokosc As Single = SettingsFileWriter.SheetWidth * 2.8346456692913384
        Dim wysokosc As Single = SettingsFileWriter.SheetHeight * 2.8346456692913384
        Me.Refresh()
        CurrentPage = 0

        Dim ZapisanoDo As String = ""

        ' When the delete-all option is enabled, output goes to the start's temporary folder under
        ' BasePath. Otherwise it goes beside the source file.
        If Form_Glowna.ChB_UsunAll.Value = True And Form_Glowna.ChB_UsunAll.Enabled = True Then
            ZapisanoDo = SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(55724)
        End If

        ' A checked but disabled option behaves like an unchecked one: output stays in the folder
        ' of OutputFileName.
        If Form_Glowna.ChB_UsunAll.Value = True And Form_Glowna.ChB_UsunAll.Enabled = False Then
            ZapisanoDo = System.IO.Path.GetDirectoryName(ImpositionHelper.OutputFileName)
        End If

        If Form_Glowna.ChB_UsunAll.Value = False Then
            ZapisanoDo = System.IO.Path.GetDirectoryName(ImpositionHelper.OutputFileName)
        End If

        Dim opis_rotacja As String = ""
        ' opis_rotacja is an optional suffix placed just before the PDF extension.
        If Form_Opcje.SB_fraza.Value = True Then
            opis_rotacja = Messages.txtSpacja & Messages.txtFraza_impozycja
        Else
            opis_rotacja = ""
        End If

        ' ProgressMessage is the full output path used for saving and metadata. It is built from
        ' the base output name, the column and row counts and their product, the uppercased first
        ' letter of txtArkusz and aktualny_plik. For example, 3 columns and 2 rows insert "3", "2"
        ' and "6".
        ImpositionHelper.ProgressMessage = ZapisanoDo & "\" & System.IO.Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & Messages.txtSpacja & Messages.txtW & CType(ImpositionHelper.UsageColumns, String) & _
        Messages.txtK & CType(ImpositionHelper.UsageRows, String) & Messages.txtR & CType(ImpositionHelper.UsageColumns * ImpositionHelper.UsageRows, String) & Messages.txtJ & Messages.txtSpacja & _
        Strings.Left(Messages.txtArkusz, 1).ToUpper() & aktualny_plik & opis_rotacja & Messages.txtRozszerzeniePDF

        ' The preview image folder is always the folder of OutputFileName, even when the PDF goes
        ' under BasePath.
        Dim nazwa_podfolderu As String = System.IO.Path.GetDirectoryName(ImpositionHelper.OutputFileName)

        ' Repeats the check until the path can be created. The only other way out is FileLocked
        ' becoming true.
        Do Until ImpositionHelper.CanCreateOutputFile(ImpositionHelper.ProgressMessage) = True
            If ImpositionHelper.FileLocked = True Then
                Exit Do
            End If
        Loop

        ' When the file is locked, a process is started on the target folder and the form closes.
        ' No restore is needed because the margins have not yet been overwritten.
        If ImpositionHelper.FileLocked = True Then
            System.Diagnostics.Process.Start(System.IO.Path.GetDirectoryName(ImpositionHelper.ProgressMessage), TopMost)
            Me.Close()
            Exit Sub
        End If

        Dim doc As New Document

        ' The page has the sheet size in points and a zero page margin, so all placement
        ' coordinates are absolute.
        ImpositionHelper.CurrentPage = New Page(szerokosc, wysokosc, 0F)

        If Form_Glowna.RB_TrybOffsetowy.Value = False Then
            If Form_Glowna.SB_PZ_CyfraPapier.Value = True Then
                ' From here on, code that reads My.Settings margins sees the odd-page margins for
                ' custom digital paper. Each exit below therefore writes the saved copies back.
                My.Settings.MarginesPrawy = SettingsFileWriter.OddPageRightMargin
                My.Settings.MarginesLewy = SettingsFileWriter.OddPageLeftMargin
                My.Settings.MarginesGorny = SettingsFileWriter.OddPageTopMargin
                My.Settings.MarginesDolny = SettingsFileWriter.OddPageBottomMargin
            End If
        End If

        ' RysujMakiete is drawn here, under everything added later, only when RB_MakietaNajwyzej
        ' is off. The same call further down handles the on case.
        If Form_Glowna.RB_TrybOffsetowy.Value = True Then
            If Form_Glowna.sb_RozmiarMakiety.Checked = True And Form_Glowna.sb_RozmiarMakiety.Enabled = True Then
                If Form_Glowna.RB_MakietaNajwyzej.Value = False Then
                    RysujMakiete(1)
                End If
            End If
        End If

        If Form_Glowna.RB_TrybOffsetowy.Value = False Then
            If Form_Glowna.SB_DodajMakieteCyfra.Value = True And Form_Glowna.SB_DodajMakieteCyfra.Enabled = True Then
                If Form_Glowna.RB_MakietaCyfraNajwyzej.Value = False Then
                    RysujMakiete_cyfra(1)
                End If
            End If
        End If

        ' The alignment axes need digital mode with custom paper.
        If Form_Glowna.RB_TrybOffsetowy.Value = False And Form_Glowna.SB_PZ_CyfraPapier.Value = True Then
            If Form_Glowna.sb_OsiePapieru.Value = True Then
                Dim Kolor_Linii_Wyrownania As New CmykColor(0F, 0F, 0F, 0.25F)
                ' Side 1 uses the odd-side offsets and side 2 the even-side ones. For example, on
                ' a 907.1 pt sheet a 2 mm X offset puts the vertical line at about 453.5 + 5.7 =
                ' 459.2 pt.
                If _currentIndex = 1 Then
                    ImpositionHelper.CurrentPage.Elements.Add(New Line(szerokosc / 2 + Convert.ToDouble(Form_Glowna.DI_X_Nieparzysta.Value) * 2.83464, 0, szerokosc / 2 + Convert.ToDouble(Form_Glowna.DI_X_Nieparzysta.Value) * 2.83464, wysokosc, 0.5F, Kolor_Linii_Wyrownania, LineStyle.Solid))
                    ImpositionHelper.CurrentPage.Elements.Add(New Line(0, wysokosc / 2 + Convert.ToDouble(Form_Glowna.DI_Y_Nieparzysta.Value) * 2.83464, szerokosc, wysokosc / 2 + Convert.ToDouble(Form_Glowna.DI_Y_Nieparzysta.Value) * 2.83464, 0.5F, Kolor_Linii_Wyrownania, LineStyle.Solid))
                End If
                If _currentIndex = 2 Then
                    ImpositionHelper.CurrentPage.Elements.Add(New Line(szerokosc / 2 + Convert.ToDouble(Form_Glowna.DI_X_Parzysta.Value) * 2.83464, 0, szerokosc / 2 + Convert.ToDouble(Form_Glowna.DI_X_Parzysta.Value) * 2.83464, wysokosc, 0.5F, Kolor_Linii_Wyrownania, LineStyle.Solid))
                    ImpositionHelper.CurrentPage.Elements.Add(New Line(0, wysokosc / 2 + Convert.ToDouble(Form_Glowna.DI_Y_Parzysta.Value) * 2.83464, szerokosc, wysokosc / 2 + Convert.ToDouble(Form_Glowna.DI_Y_Parzysta.Value) * 2.83464, 0.5F, Kolor_Linii_Wyrownania, LineStyle.Solid))
                End If
                ' The unshifted centre lines are drawn darker and dashed, so the shifted axes can
                ' be compared against the true centre.
                Dim Kolor_Linii_Wyrownania_Rogi As New CmykColor(0F, 0F, 0F, 0.5F)
                ImpositionHelper.CurrentPage.Elements.Add(New Line(szerokosc / 2, 0, szerokosc / 2, wysokosc, 0.5F, Kolor_Linii_Wyrownania_Rogi, LineStyle.DashLarge))
                ImpositionHelper.CurrentPage.Elements.Add(New Line(0, wysokosc / 2, szerokosc, wysokosc / 2, 0.5F, Kolor_Linii_Wyrownania_Rogi, LineStyle.DashLarge))
            End If
        End If

        If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then
            RysujPapier()
        End If

        ' After placement, the preview and OffsetModeEnabled cases leave without writing any file.
        ' Both drop the document and the page.
        WykonajImpozycje_plik(aktualny_plik)
        If ImpositionHelper.ShowPreview = True Then
            My.Settings.MarginesPrawy = MarginesPrawy
            My.Settings.MarginesLewy = MarginesLewy
            My.Settings.MarginesGorny = MarginesGorny
            My.Settings.MarginesDolny = MarginesDolny
            doc = Nothing
            ImpositionHelper.CurrentPage = Nothing
            Exit Sub
        End If

        ' Shows a message that includes ErrorSheetNumber, with the text resources, then returns
        ' without saving.
        If ImpositionHelper.OffsetModeEnabled = True Then
            My.Settings.MarginesPrawy = MarginesPrawy
            My.Settings.MarginesLewy = MarginesLewy
            My.Settings.MarginesGorny = MarginesGorny
            My.Settings.MarginesDolny = MarginesDolny
            SettingsFileWriter.ShowMessageDialog(Messages.txtZly_rozmiar_strony_nr & Messages.txtKoniecZdania & ErrorSheetNumber & Resources2.StringTable.LookupText(118306) & Messages.txtSprawdz_plik & Messages.txtSpace & Messages.txtWyczerpanie_zasobow & Messages.txtSpace & Messages.txtSproboj_podzielic_plik, Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "i"c)
            doc = Nothing
            ImpositionHelper.CurrentPage = Nothing
            Exit Sub
        End If

        ' Exactly one of RysujBrodzikiDefiniowane and RysujBrodzikiZewnetrzne runs, chosen by
        ' sb_PaskiZewnetrzne.
        If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True Then
            If Znaczniki_Paski.sb_PaskiZewnetrzne.Value = False Then
                RysujBrodzikiDefiniowane()
            End If
            If Znaczniki_Paski.sb_PaskiZewnetrzne.Value = True Then
                RysujBrodzikiZewnetrzne()
            End If
        End If

        If Form_Glowna.ButtonX_ZnacznikiWycinka.Checked = True Then
            RysujPasekPionowy(1)
        End If

        Oblicz_NajdluzszySpad_NajdluzszyZnacznik()

        RysujPasery()

        If Form_Glowna.ButtonX_ZnacznikiBrutto.Checked = True Then
            RysujZnacznikiBrutto(1)
        End If

        If Form_Glowna.ButtonX_ZnacznikiNetto.Checked = True Then
            RysujZnacznikiNetto(1)
        End If

        If Form_Glowna.ButtonX_ZnacznikiWycinka.Checked = True Then
            RysujZnacznikiWycinki(1)
        End If

        If Form_Glowna.ButtonX_ZnacznikiOpis.Checked = True Then
            PrzygotujOpis("0", aktualny_plik, "1")
            CurrentPageText = ""
            DodajOpis()
        End If

        If Form_Glowna.RB_TrybOffsetowy.Value = False Then
            ' RysujZnacznikUchida is drawn only in digital mode and only on side 1.
            If Form_Glowna.ButtonX_ZnacznikiWycinarek.Checked = True And _currentIndex = 1 Then
                RysujZnacznikUchida()
            End If
        End If

        ' Drawn after all marks, so RysujMakiete covers them when RB_MakietaNajwyzej is on.
        If Form_Glowna.RB_TrybOffsetowy.Value = True Then
            If Form_Glowna.sb_RozmiarMakiety.Checked = True And Form_Glowna.sb_RozmiarMakiety.Enabled = True Then
                If Form_Glowna.RB_MakietaNajwyzej.Value = True Then
                    RysujMakiete(1)
                End If
            End If
        End If

        If Form_Glowna.RB_TrybOffsetowy.Value = False Then
            If Form_Glowna.SB_DodajMakieteCyfra.Value = True And Form_Glowna.SB_DodajMakieteCyfra.Enabled = True Then
                If Form_Glowna.RB_MakietaCyfraNajwyzej.Value = True Then
                    RysujMakiete_cyfra(1)
                End If
            End If
        End If

        ' These two run on every sheet that reaches this point, whatever the mark buttons say.
        RysujZnacznikiMarkiBocznej(1)
        RysujPasekPoziomy(ImpositionHelper.CurrentPage)

        Dim dim_skl As PageDimensions = ImpositionHelper.CurrentPage.Dimensions
        ' ComputeMinimumMargins fills the Min* values used in the trim box below, for the current
        ' side.
        SettingsFileWriter.ComputeMinimumMargins(_currentIndex)

        ' The trim box is the sheet minus margins, grip offsets and minimum margins on each edge,
        ' converted from mm to points.
        If Form_Glowna.SB_DodajTrimBox.Value = True Then
            Dim Dystans_TrimBox As Single = 0
            If Form_Glowna.RB_TrybOffsetowy.Value = False Then
                If _currentIndex = 1 Then
                    Dystans_TrimBox = Convert.ToSingle(Form_Glowna.DI_X_Nieparzysta.Value)
                End If

                If _currentIndex = 2 Then
                    Dystans_TrimBox = Convert.ToSingle(Form_Glowna.DI_X_Parzysta.Value)
                End If

            End If
            Dim newPageDimensions As New ExtendedPageDimensions(dim_skl.Edge, dim_skl.Body)

            newPageDimensions.TrimBox.Width = szerokosc - (My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + SettingsFileWriter.MinLeftMargin) * 2.8346456692913384 - (My.Settings.MarginesPrawy + ImpositionHelper.GripOffsetA + SettingsFileWriter.MinBottomLimit) * 2.8346456692913384
            newPageDimensions.TrimBox.Height = wysokosc - (My.Settings.MarginesDolny + ImpositionHelper.GripOffsetB + SettingsFileWriter.MinRightMargin) * 2.8346456692913384 - (My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + SettingsFileWriter.MinFirstColumnLimit) * 2.8346456692913384
            newPageDimensions.TrimBox.Top = (My.Settings.MarginesDolny + ImpositionHelper.GripOffsetB + SettingsFileWriter.MinRightMargin) * 2.8346456692913384
            newPageDimensions.TrimBox.Bottom = wysokosc - (My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + SettingsFileWriter.MinFirstColumnLimit) * 2.8346456692913384
            ' For example, right margin 10, GripOffsetA 0, MinLeftMargin 5 and an X offset of 2
            ' give 17 mm, about 48.2 pt.
            newPageDimensions.TrimBox.Left = (My.Settings.MarginesPrawy + ImpositionHelper.GripOffsetA + SettingsFileWriter.MinLeftMargin + Dystans_TrimBox) * 2.8346456692913384
            ' In digital mode both edges are shifted by the side's X offset. The value is 0 in
            ' offset mode.
            newPageDimensions.TrimBox.Right = szerokosc - (My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + SettingsFileWriter.MinBottomLimit - Dystans_TrimBox) * 2.8346456692913384

            ' The bleed box is the media box grown by 1 pt on every side. For example, a 907.1 pt
            ' wide sheet gives a 909.1 pt bleed box.
            newPageDimensions.BleedBox.Width = newPageDimensions.MediaBox.Width + 2.0F
            newPageDimensions.BleedBox.Height = newPageDimensions.MediaBox.Height + 2.0F
            newPageDimensions.BleedBox.Left = newPageDimensions.MediaBox.Left - 1.0F
            newPageDimensions.BleedBox.Top = newPageDimensions.MediaBox.Top - 1.0F
            newPageDimensions.BleedBox.Right = newPageDimensions.MediaBox.Right + 1.0F
            newPageDimensions.BleedBox.Bottom = newPageDimensions.MediaBox.Bottom + 1.0F

            ' The new dimensions replace the page's originals, keeping dim_skl's edge and body
            ' values.
            ImpositionHelper.CurrentPage.Dimensions = newPageDimensions
        End If

        doc.Pages.Add(ImpositionHelper.CurrentPage)

        doc.Producer = My.Settings.docProducer
        doc.Creator = My.Settings.docCreator

        ' Each of author, title, subject and keywords falls back to the output file name when its
        ' text box is empty.
        If Form_Opcje.TextBoxX_Autor.Text <> "" Then
            doc.Author = Form_Opcje.TextBoxX_Autor.Text
        Else
            doc.Author = System.IO.Path.GetFileName(ImpositionHelper.ProgressMessage)
        End If

        If Form_Opcje.TextBoxX_Tytul.Text <> "" Then
            doc.Title = Form_Opcje.TextBoxX_Tytul.Text
        Else
            doc.Title = System.IO.Path.GetFileName(ImpositionHelper.ProgressMessage)
        End If

        If Form_Opcje.TextBoxX_Temat.Text <> "" Then
            doc.Subject = Form_Opcje.TextBoxX_Temat.Text
        Else
            doc.Subject = System.IO.Path.GetFileName(ImpositionHelper.ProgressMessage)
        End If

        If Form_Opcje.TextBoxX_Keywords.Text <> "" Then
            doc.Keywords = Form_Opcje.TextBoxX_Keywords.Text
        Else
            doc.Keywords = System.IO.Path.GetFileName(ImpositionHelper.ProgressMessage)
        End If

        ' Preview generation sits inside the same Try, so a failure there also reaches the
        ' save-failure branch. It runs only when SettingsFileWriter.IsLoaded is false.
        Try
            doc.Draw(ImpositionHelper.ProgressMessage)
            If SettingsFileWriter.IsLoaded = False Then
                If Form_Glowna.ChB_GenerujPrevJpg.Value = True Then
                    GenerujPreviewJPG(ImpositionHelper.ProgressMessage, nazwa_podfolderu)
                End If
            End If
        Catch ex As Exception
            ' On failure the margins are restored and the form closes without setting SavedPdfPath
            ' or cleaning up ZNAC files.
            SettingsFileWriter.ShowMessageDialog(Messages.txtNie_mozna_poprawnie_zapisac_pliku & Messages.txtSpacja & ImpositionHelper.ProgressMessage & Messages.txtKoniecZdania & Messages.txtNie_mozna_poprawnie_zapisac_pliku_b & Messages.txtKoniecZdania & ImpositionHelper.ActiveSheetColumn & Messages.txtKoniecZdania & Messages.txtNie_mozna_poprawnie_zapisac_pliku_c & Messages.txtSpace & Messages.txtNie_mozna_poprawnie_zapisac_pliku_d & Messages.txtSpace & Messages.txtOstrzezenieWakat, Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "!"c)
            My.Settings.MarginesPrawy = MarginesPrawy
            My.Settings.MarginesLewy = MarginesLewy
            My.Settings.MarginesGorny = MarginesGorny
            My.Settings.MarginesDolny = MarginesDolny
            Me.Close()
            Exit Sub
        End Try

        ' SavedPdfPath records the path of the saved PDF.
        ImpositionHelper.SavedPdfPath = ImpositionHelper.ProgressMessage

        ' The document and page are released before the size correction, which gets only the saved
        ' path.
        doc = Nothing
        ImpositionHelper.CurrentPage = Nothing

        ' The size correction applies only in digital mode, to the file just written.
        If Form_Glowna.RB_TrybOffsetowy.Value = False Then
            If Form_Glowna.SB_KorektaRozmiaru.Value = True Then
                KorygujROzmiarWDrukuCyfrowym(ImpositionHelper.ProgressMessage)
            End If
        End If

        ' This is the normal-path restore. It runs after the correction, so the correction still
        ' sees the margins in use for this sheet.
        My.Settings.MarginesPrawy = MarginesPrawy
        My.Settings.MarginesLewy = MarginesLewy
        My.Settings.MarginesGorny = MarginesGorny
        My.Settings.MarginesDolny = MarginesDolny

        Try
            ' This removes the temporary ZNAC_*.pdf mark files from the start's temporary folder.
            ' Only a missing folder is caught, and it is just written to the console.
            Dim files() As String = Directory.GetFiles(SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(55724), "ZNAC_*.pdf")
            For Each File As String In files
                System.IO.File.Delete(File)
            Next File
        Catch dnfe As System.IO.DirectoryNotFoundException
            Console.WriteLine(dnfe.Message)
        End Try
        ' The form closes after a successful build too. The preview and OffsetModeEnabled returns
        ' are the only exits that leave it open.
        Me.Close()

    End Sub


End Class
End Namespace
