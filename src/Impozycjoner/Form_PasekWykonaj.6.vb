' Builds one imposed sheet as a one-page PDF, writes it to disk and closes the form. It sizes the
' page from the printing mode and the margins, works out the output path, and waits until that
' file can be created. It then adds guide lines, mockups, the placed content, strips, marks and a
' description to ImpositionHelper.CurrentPage, and the drawing routines all add to that shared
' page. Elements go on in order, so anything added later is drawn on top of what came before. The
' four margins in My.Settings may be replaced while the page is built and are put back on each
' exit after the locked-file check.
Option Strict Off
Option Explicit On

Imports System.Drawing.Graphics
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Text

Imports System.IO.Path
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF.Shading
Imports System.Math
Imports System.Data.OleDb
Imports Imposition
Imports SettingsExport
Imports Resources2

Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' aktualny_plik is the sheet label. It is passed to WykonajImpozycje_tabela and PrzygotujOpis,
    ''' and it forms the end of the generated output name. Content is placed only after the page
    ''' exists and the margins are settled, and most marks are drawn after that.
    ''' </summary>
    Public Sub GenerujSkladke_Tabela(ByVal aktualny_plik As String)

        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ImpositionHelper.UseSpotColors = False

        ' This runs before the margin snapshot below, so any change it makes to the margin
        ' settings is among the values restored later.
        ImpositionHelper.ApplyMarginSettings()

        ' The four margins are saved here because the digital-paper branch overwrites My.Settings
        ' with the settings file's values. They are put back at the end of a successful run and
        ' when a preview run, a wrong page size or a failed save ends it. The locked-file exit
        ' returns before they are overwritten.
        Dim marginesLewy As Object = My.Settings.MarginesLewy
        Dim marginesPrawy As Object = My.Settings.MarginesPrawy

        Dim marginesGóra As Single = My.Settings.MarginesGorny
        Dim marginesDół As Single = My.Settings.MarginesDolny

        ' In offset mode, and in digital mode without a chosen paper size, the sheet is MarginTopB
        ' plus both side margins wide and MarginBottomA plus top and bottom margins high. For
        ' example, MarginTopB 300 with 10 mm side margins gives 320 mm, which is about 907.09 pt.
        If Form_Glowna.RB_TrybOffsetowy.Value = True Then

            SettingsFileWriter.SheetWidth = ImpositionHelper.MarginTopB + My.Settings.MarginesPrawy + My.Settings.MarginesLewy
            SettingsFileWriter.SheetHeight = ImpositionHelper.MarginBottomA + My.Settings.MarginesDolny + My.Settings.MarginesGorny

        End If

        If Form_Glowna.RB_TrybOffsetowy.Value = False Then

            If Form_Glowna.SB_PZ_CyfraPapier.Value = False Then
                SettingsFileWriter.SheetWidth = ImpositionHelper.MarginTopB + My.Settings.MarginesPrawy + My.Settings.MarginesLewy
                SettingsFileWriter.SheetHeight = ImpositionHelper.MarginBottomA + My.Settings.MarginesDolny + My.Settings.MarginesGorny
            End If

            ' With digital paper selected, the paper-size fields give the sheet directly in
            ' millimetres. For example, 330 × 487 becomes about 935.43 × 1380.47 pt.
            If Form_Glowna.SB_PZ_CyfraPapier.Value = True Then
                SettingsFileWriter.SheetWidth = Convert.ToSingle(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value)
                SettingsFileWriter.SheetHeight = Convert.ToSingle(Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value)
            End If

        End If

        ' 2.8346456692913384 is 72 / 25.4, the number of PDF points per millimetre. For example,
        ' 210 mm becomes about 595.28 pt. SheetWidth gives the page width and SheetHeight gives the
        ' height.
        Dim rozmiar_x As Single = SettingsFileWriter.SheetWidth * 2.8346456692913384
        Dim rozmiar_y As Single = SettingsFileWriter.SheetHeight * 2.8346456692913384

        Me.Refresh()
        CurrentPage = 0
        Dim ścieżka_podzielone_pliki As String = ""
        ' The folder for generated files is the temporary base folder only when "delete all" is
        ' both checked and enabled. In every other case it is the folder of the output file.
        If Form_Glowna.ChB_UsunAll.Value = True And Form_Glowna.ChB_UsunAll.Enabled = True Then
            ścieżka_podzielone_pliki = SettingsFileWriter.BasePath & StringTable.LookupText(55724)
        End If
        If Form_Glowna.ChB_UsunAll.Value = True And Form_Glowna.ChB_UsunAll.Enabled = False Then
            ścieżka_podzielone_pliki = System.IO.Path.GetDirectoryName(ImpositionHelper.OutputFileName)
        End If
        If Form_Glowna.ChB_UsunAll.Value = False Then
            ścieżka_podzielone_pliki = System.IO.Path.GetDirectoryName(ImpositionHelper.OutputFileName)
        End If


        ' The output name is built only when no settings file is loaded. Otherwise the path
        ' already held in ImpositionHelper.ProgressMessage is used unchanged. For example, job.pdf
        ' with 2 columns, 3 rows and sheet "1" gives job_, then txtW, "2", txtK, "3", txtR, "6",
        ' txtJ, "_", the upper-cased first letter of txtArkusz, "1", the optional phrase and
        ' ".txt".
        If SettingsFileWriter.IsLoaded = False Then
            Dim fraza As String = ""

            If Form_Opcje.SB_fraza.Value = True Then
                fraza = "_" & Messages.txtFraza_impozycja

            Else
                fraza = ""
            End If
            ImpositionHelper.ProgressMessage = ścieżka_podzielone_pliki & "\" & System.IO.Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & "_" & Messages.txtW & ImpositionHelper.UsageColumns & Messages.txtK & ImpositionHelper.UsageRows & Messages.txtR & ImpositionHelper.UsageColumns * ImpositionHelper.UsageRows & Messages.txtJ & "_" & Strings.Left(Messages.txtArkusz, 1).ToUpper & aktualny_plik & fraza & ".txt"


        End If

        Dim ścieżka As String
        ścieżka = System.IO.Path.GetDirectoryName(ImpositionHelper.OutputFileName)



        ' This repeats until the path can be created or ImpositionHelper.FileLocked becomes True,
        ' and a lock ends the wait.
        Do While ImpositionHelper.CanCreateOutputFile(ImpositionHelper.ProgressMessage) = False
            If ImpositionHelper.FileLocked = True Then
                Exit Do
            End If
        Loop

        ' On a lock, the folder of the target path is started as a process and the form closes
        ' before anything is drawn or any margin is changed.
        If ImpositionHelper.FileLocked = True Then    'Wyjście przy blokadzie pliku.
            System.Diagnostics.Process.Start(IO.Path.GetDirectoryName(ImpositionHelper.ProgressMessage), TopMost)
            Me.Close()
            Exit Sub
        End If

        Dim Doc As New Document
        ' The page uses the point sizes computed above and a margin of zero, so element
        ' coordinates are measured from the sheet edge.
        ImpositionHelper.CurrentPage = New ceTe.DynamicPDF.Page(rozmiar_x, rozmiar_y, 0)

        Dim biały_kolor As New CmykColor(0, 0, 0, 0)
        Dim czarny_kolor As New CmykColor(0, 1, 1, 0)
        Dim szary_kolor As New CmykColor(0, 0, 0, 0.3)

        ' A grey centre cross is drawn only for a loaded settings file on digital paper. It goes
        ' on first, so it lies beneath everything else.
        If SettingsFileWriter.IsLoaded = True And Form_Glowna.SB_PZ_CyfraPapier.Value = True And Form_Glowna.RB_TrybOffsetowy.Value = False Then
            ImpositionHelper.CurrentPage.Elements.Add(New Line(rozmiar_x / 2, 0, rozmiar_x / 2, rozmiar_y, 0.5F, szary_kolor))
            ImpositionHelper.CurrentPage.Elements.Add(New Line(0, rozmiar_y / 2, rozmiar_x, rozmiar_y / 2, 0.5F, szary_kolor))
        End If

        ' On digital paper the odd-page margins from the settings file replace the user's margins,
        ' whatever the sheet index. The later trim box reads these replaced values.
        If Form_Glowna.RB_TrybOffsetowy.Value = False Then

            If Form_Glowna.SB_PZ_CyfraPapier.Value = True Then
                My.Settings.MarginesPrawy = SettingsFileWriter.OddPageRightMargin
                My.Settings.MarginesLewy = SettingsFileWriter.OddPageLeftMargin
                My.Settings.MarginesGorny = SettingsFileWriter.OddPageTopMargin
                My.Settings.MarginesDolny = SettingsFileWriter.OddPageBottomMargin
            End If
        End If

        ' The mockup is drawn here, under the content, only when the "on top" option is off. The
        ' matching blocks after the marks draw it on top instead.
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
        ' The light axis lines are moved from the centre by the odd or even offset, in millimetres
        ' times 2.83464. For example, 3 mm moves them about 8.50 pt. The dashed lines always mark
        ' the true centre. Sheet indexes other than 1 and 2 get only the dashed lines.
        If Form_Glowna.RB_TrybOffsetowy.Value = False And Form_Glowna.SB_PZ_CyfraPapier.Value = True Then
            If Form_Glowna.sb_OsiePapieru.Value = True Then
                Dim szary_kolor_jasniejszy As New CmykColor(0, 0, 0, 0.25)
                If _currentIndex = 1 Then

                    ImpositionHelper.CurrentPage.Elements.Add(New Line(rozmiar_x / 2 + (Form_Glowna.DI_X_Nieparzysta.Value * 2.83464), 0, rozmiar_x / 2 + (Form_Glowna.DI_X_Nieparzysta.Value * 2.83464), rozmiar_y, 0.5F, szary_kolor_jasniejszy, LineStyle.Solid))
                    ImpositionHelper.CurrentPage.Elements.Add(New Line(0, rozmiar_y / 2 + (Form_Glowna.DI_Y_Nieparzysta.Value * 2.83464), rozmiar_x, rozmiar_y / 2 + (Form_Glowna.DI_Y_Nieparzysta.Value * 2.83464), 0.5F, szary_kolor_jasniejszy, LineStyle.Solid))
                End If
                If _currentIndex = 2 Then
                    ImpositionHelper.CurrentPage.Elements.Add(New Line(rozmiar_x / 2 + (Form_Glowna.DI_X_Parzysta.Value * 2.83464), 0, rozmiar_x / 2 + (Form_Glowna.DI_X_Parzysta.Value * 2.83464), rozmiar_y, 0.5F, szary_kolor_jasniejszy, LineStyle.Solid))
                    ImpositionHelper.CurrentPage.Elements.Add(New Line(0, rozmiar_y / 2 + (Form_Glowna.DI_Y_Parzysta.Value * 2.83464), rozmiar_x, rozmiar_y / 2 + (Form_Glowna.DI_Y_Parzysta.Value * 2.83464), 0.5F, szary_kolor_jasniejszy, LineStyle.Solid))
                End If

                Dim czarny_kolor_jasniejszy As New CmykColor(0, 0, 0, 0.5)
                ImpositionHelper.CurrentPage.Elements.Add(New Line(rozmiar_x / 2, 0, rozmiar_x / 2, rozmiar_y, 0.5F, czarny_kolor_jasniejszy, LineStyle.DashLarge))
                ImpositionHelper.CurrentPage.Elements.Add(New Line(0, rozmiar_y / 2, rozmiar_x, rozmiar_y / 2, 0.5F, czarny_kolor_jasniejszy, LineStyle.DashLarge))
                RysujPozycjonowanie()
            End If
        End If

        If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then
            RysujPapier()
        End If


        ' Places the sheet content. The preview and page-size checks below depend on state this
        ' call leaves behind.
        WykonajImpozycje_tabela(aktualny_plik)

        ' A preview run discards the page and document without saving anything and leaves the form
        ' open.
        If ImpositionHelper.ShowPreview = True Then
            Doc = Nothing
            ImpositionHelper.CurrentPage = Nothing
            My.Settings.MarginesLewy = marginesLewy
            My.Settings.MarginesPrawy = marginesPrawy
            My.Settings.MarginesGorny = marginesGóra
            My.Settings.MarginesDolny = marginesDół

            Exit Sub
        End If

        ' When this flag is set after placement, a wrong page size on sheet ErrorSheetNumber is
        ' reported. The run then stops without saving and restores the margins.
        If ImpositionHelper.OffsetModeEnabled = True Then
            SettingsFileWriter.ShowMessageDialog(Messages.txtZly_rozmiar_strony_nr & ErrorSheetNumber & StringTable.LookupText(17058) & Messages.txtSprawdz_plik & vbCrLf & Messages.txtJezeli_plik_poprawny & StringTable.LookupText(17058) & Messages.txtSproboj_podzielic_plik, Messages.txtKomunikat, StringTable.LookupText(10596), "", "", "!"c)
            My.Settings.MarginesLewy = marginesLewy
            My.Settings.MarginesPrawy = marginesPrawy
            My.Settings.MarginesGorny = marginesGóra
            My.Settings.MarginesDolny = marginesDół
            Doc = Nothing
            ImpositionHelper.CurrentPage = Nothing

            Exit Sub
        End If

        ' Only one kind of strip is drawn: the defined strips, or the external ones when that
        ' switch is on.
        If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True Then

            If Znaczniki_Paski.sb_PaskiZewnetrzne.Value = False Then
                RysujBrodzikiDefiniowane()
            End If

            If Znaczniki_Paski.sb_PaskiZewnetrzne.Value = True Then
                RysujBrodzikiZewnetrzne()
            End If
        End If

        If Form_Glowna.ButtonX_ZnacznikiWycinka.Checked = True Then  'pasek pionowy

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

        ' CurrentPageText is cleared between preparing and adding the description, so DodajOpis
        ' starts from an empty page text.
        If Form_Glowna.ButtonX_ZnacznikiOpis.Checked = True Then
            PrzygotujOpis(0, aktualny_plik, 1)
            CurrentPageText = ""
            DodajOpis()

        End If

        ' The cutter mark is drawn only in digital mode and only on sheet index 1.
        If Form_Glowna.RB_TrybOffsetowy.Value = False Then
            If Form_Glowna.ButtonX_ZnacznikiWycinarek.Checked = True And _currentIndex = 1 Then

                RysujZnacznikUchida()
            End If
        End If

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
        ' The side marks and the horizontal strip are added on every saved sheet, whatever the
        ' mark buttons are set to.
        RysujZnacznikiMarkiBocznej(1)
        RysujPasekPoziomy(ImpositionHelper.CurrentPage)
        ' The page's current edge and body are captured here, so the new dimensions below keep
        ' them while the trim and bleed boxes are set.
        Dim Pozostałe As PageDimensions = ImpositionHelper.CurrentPage.Dimensions
        ' This is called before the trim box below reads the Min* values from SettingsFileWriter.
        SettingsFileWriter.ComputeMinimumMargins(_currentIndex)
        If Form_Glowna.SB_DodajTrimBox.Value = True Then
            ' The axis offset stays zero in offset mode and for sheet indexes other than 1 and 2.
            Dim Rozmiar_PW_CyfraPapier As Single = 0
            If Form_Glowna.RB_TrybOffsetowy.Value = False Then
                If _currentIndex = 1 Then
                    Rozmiar_PW_CyfraPapier = Form_Glowna.DI_X_Nieparzysta.Value
                End If
                If _currentIndex = 2 Then
                    Rozmiar_PW_CyfraPapier = Form_Glowna.DI_X_Parzysta.Value
                End If
            End If


            Dim NowyRozmiarstrony As New ExtendedPageDimensions(Pozostałe.Edge, Pozostałe.Body)


            ' The width leaves out Rozmiar_PW_CyfraPapier because the left edge moves up by the
            ' offset and the right edge moves by the same amount. For example, a 320 mm sheet with
            ' 10 mm side margins and zero grip and minimum values gives 907.09 − 28.35 − 28.35 ≈
            ' 850.39 pt.
            NowyRozmiarstrony.TrimBox.Width = rozmiar_x - ((My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + SettingsFileWriter.MinLeftMargin) * 2.8346456692913384) - ((My.Settings.MarginesPrawy + ImpositionHelper.GripOffsetA + SettingsFileWriter.MinBottomLimit) * 2.8346456692913384)
            NowyRozmiarstrony.TrimBox.Height = rozmiar_y - ((My.Settings.MarginesDolny + ImpositionHelper.GripOffsetB + SettingsFileWriter.MinRightMargin) * 2.8346456692913384) - ((My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + SettingsFileWriter.MinFirstColumnLimit) * 2.8346456692913384)
            NowyRozmiarstrony.TrimBox.Top = (My.Settings.MarginesDolny + ImpositionHelper.GripOffsetB + SettingsFileWriter.MinRightMargin) * 2.8346456692913384
            NowyRozmiarstrony.TrimBox.Bottom = rozmiar_y - ((My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + SettingsFileWriter.MinFirstColumnLimit) * 2.8346456692913384)
            NowyRozmiarstrony.TrimBox.Left = (My.Settings.MarginesPrawy + ImpositionHelper.GripOffsetA + SettingsFileWriter.MinLeftMargin + Rozmiar_PW_CyfraPapier) * 2.8346456692913384
            ' The axis offset shifts both the left and the right edge by the offset. For example,
            ' a 2 mm offset moves them by about 5.67 pt.
            NowyRozmiarstrony.TrimBox.Right = rozmiar_x - ((My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + SettingsFileWriter.MinBottomLimit - Rozmiar_PW_CyfraPapier) * 2.8346456692913384)
            ' The bleed box is the media box grown by 1 pt on each side, which makes it 2 pt wider
            ' and taller.
            NowyRozmiarstrony.BleedBox.Width = NowyRozmiarstrony.MediaBox.Width + 2
            NowyRozmiarstrony.BleedBox.Height = NowyRozmiarstrony.MediaBox.Height + 2
            NowyRozmiarstrony.BleedBox.Left = NowyRozmiarstrony.MediaBox.Left - 1
            NowyRozmiarstrony.BleedBox.Top = NowyRozmiarstrony.MediaBox.Top - 1
            NowyRozmiarstrony.BleedBox.Right = NowyRozmiarstrony.MediaBox.Right + 1
            NowyRozmiarstrony.BleedBox.Bottom = NowyRozmiarstrony.MediaBox.Bottom + 1
            ImpositionHelper.CurrentPage.Dimensions = NowyRozmiarstrony

        End If
        Doc.Pages.Add(ImpositionHelper.CurrentPage)


        Doc.Producer = My.Settings.docProducer
        Doc.Creator = My.Settings.docCreator

        ' Each metadata field that is left empty in the options form falls back to the file name
        ' of the output path.
        If Form_Opcje.TextBoxX_Autor.Text <> "" Then
            Doc.Author = Form_Opcje.TextBoxX_Autor.Text
        Else
            Doc.Author = System.IO.Path.GetFileName(ImpositionHelper.ProgressMessage)
        End If
        If Form_Opcje.TextBoxX_Tytul.Text <> "" Then
            Doc.Title = Form_Opcje.TextBoxX_Tytul.Text
        Else
            Doc.Title = System.IO.Path.GetFileName(ImpositionHelper.ProgressMessage)
        End If
        If Form_Opcje.TextBoxX_Temat.Text <> "" Then
            Doc.Subject = Form_Opcje.TextBoxX_Temat.Text
        Else
            Doc.Subject = System.IO.Path.GetFileName(ImpositionHelper.ProgressMessage)
        End If


        If Form_Opcje.TextBoxX_Keywords.Text <> "" Then
            Doc.Keywords = Form_Opcje.TextBoxX_Keywords.Text
        Else
            Doc.Keywords = System.IO.Path.GetFileName(ImpositionHelper.ProgressMessage)
        End If


        Try
            ' If the write fails, the user is told, the margins are restored and the method
            ' returns with the form still open and SavedPdfPath unchanged. A JPG preview is made
            ' only for runs without a settings file.
            Doc.Draw(ImpositionHelper.ProgressMessage)
            If SettingsFileWriter.IsLoaded = False And Form_Glowna.ChB_GenerujPrevJpg.Value = True Then
                GenerujPreviewJPG(ImpositionHelper.ProgressMessage, ścieżka)
            End If

        Catch ex As Exception

            SettingsFileWriter.ShowMessageDialog(Messages.txtNie_mozna_poprawnie_zapisac_pliku & vbCrLf & ImpositionHelper.ProgressMessage & "'" & Messages.txtNie_mozna_poprawnie_zapisac_pliku_b & "'" & ImpositionHelper.ActiveSheetColumn & "'" & Messages.txtNie_mozna_poprawnie_zapisac_pliku_c & vbCrLf & Messages.txtNie_mozna_poprawnie_zapisac_pliku_d & vbCrLf & Messages.txtOstrzezenieWakat, Messages.txtKomunikat, StringTable.LookupText(10596), "", "", "!"c)
            My.Settings.MarginesLewy = marginesLewy
            My.Settings.MarginesPrawy = marginesPrawy
            My.Settings.MarginesGorny = marginesGóra
            My.Settings.MarginesDolny = marginesDół
            Exit Sub
        End Try
        ' The saved path is recorded only after a successful write.
        ImpositionHelper.SavedPdfPath = ImpositionHelper.ProgressMessage

        Doc = Nothing
        ImpositionHelper.CurrentPage = Nothing

        ' The size correction works on the file already written, after the document and page have
        ' been released.
        If Form_Glowna.SB_KorektaRozmiaru.Value = True Then 'Korekta rozmiaru
            KorygujROzmiarWDrukuCyfrowym(ImpositionHelper.ProgressMessage)
        End If

        My.Settings.MarginesLewy = marginesLewy
        My.Settings.MarginesPrawy = marginesPrawy

        My.Settings.MarginesGorny = marginesGóra
        My.Settings.MarginesDolny = marginesDół

        Try
            ' Every PDF in the temporary folder is deleted. A missing folder is ignored, and any
            ' other IO error, such as a locked file, ends the deletion and is ignored.
            For Each plik As String In System.IO.Directory.GetFiles(SettingsFileWriter.BasePath & StringTable.LookupText(55724), "*.pdf")

                System.IO.File.Delete(plik)
            Next
        Catch dirEx As System.IO.DirectoryNotFoundException
            Console.WriteLine(dirEx.Message)
        Catch ioEx As System.IO.IOException
            Console.WriteLine(ioEx.Message)
        End Try

        ' The form closes only on a successful save. The preview, wrong-size and failed-save exits
        ' all return earlier.
        Me.Close()

    End Sub

End Class
End Namespace
