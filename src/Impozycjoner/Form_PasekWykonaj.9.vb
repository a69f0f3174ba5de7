' Builds one summary imposition sheet as a PDF for the set number passed in. It picks the sheet
' size from the offset or digital paper settings and builds an output name from the layout grid,
' the sided mode and the set number. It waits until that name can be written, then has
' WykonajImpozycje_normal_sum fill a new DynamicPDF page and fills in the document metadata. State
' passes through the shared members of ImpositionHelper and SettingsFileWriter and through the
' My.Settings margins. In digital mode with custom paper those margins are overwritten for the
' pass, and every exit path puts them back.
Imports System.IO
Imports ceTe.DynamicPDF
Imports Imposition
Imports Resources2
Imports SettingsExport

Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits Form

    ''' <summary>
    ''' Komplet is the set number. It goes into the file name and into the layout call. The four
    ''' settings margins are copied into locals first because later steps may overwrite My.Settings,
    ''' and each of the four exits restores these copies.
    ''' </summary>
    Sub GenerujSkladke_Podsumowanie(Komplet As Integer)
        Cursor.Current = Cursors.WaitCursor
        ImpositionHelper.UseSpotColors = False

        Dim MargLeft As Single
        Dim MargRight As Single
        Dim MargTop As Single
        Dim MargBottom As Single

        MargLeft = My.Settings.MarginesLewy
        MargRight = My.Settings.MarginesPrawy
        MargTop = My.Settings.MarginesGorny
        MargBottom = My.Settings.MarginesDolny

        ' ShowPreview is forced to False here so that the check after the layout call can tell
        ' whether that call switched it on.
        ImpositionHelper.ShowPreview = False
        Refresh()

        ' This CurrentPage belongs to the form and is separate from ImpositionHelper.CurrentPage,
        ' which gets the new PDF page further down.
        CurrentPage = 0

        ' The loop runs Metoda times, so with a value of 1 only the pass with imp = 1 runs.
        Dim Metoda As Integer = 1

        For imp As Integer = 1 To Metoda
            Me.PassCount += 1

            If Form_Glowna.RB_TrybOffsetowy.Value = True Then
                ' In offset mode the sheet is the layout extent plus the settings margins. For
                ' example, MarginTopB 200 with left and right margins of 5 gives a width of 210.
                SettingsFileWriter.SheetWidth = ImpositionHelper.MarginTopB + My.Settings.MarginesPrawy + My.Settings.MarginesLewy
                SettingsFileWriter.SheetHeight = ImpositionHelper.MarginBottomA + My.Settings.MarginesDolny + My.Settings.MarginesGorny
            End If

            If Form_Glowna.RB_TrybOffsetowy.Value = False Then
                If Form_Glowna.SB_PZ_CyfraPapier.Value = False Then
                    SettingsFileWriter.SheetWidth = ImpositionHelper.MarginTopB + My.Settings.MarginesPrawy + My.Settings.MarginesLewy
                    SettingsFileWriter.SheetHeight = ImpositionHelper.MarginBottomA + My.Settings.MarginesDolny + My.Settings.MarginesGorny
                End If
                If Form_Glowna.SB_PZ_CyfraPapier.Value = True Then
                    ' With custom digital paper the size comes straight from the paper fields, and
                    ' no margins are added.
                    SettingsFileWriter.SheetWidth = Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value
                    SettingsFileWriter.SheetHeight = Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value
                End If
            End If

            ' The factor is 72/25.4, which converts millimetres to PDF points, so a width of 210
            ' becomes about 595.3.
            Dim SzerokoscPapiera As Single = SettingsFileWriter.SheetWidth * 2.8346456692913384
            Dim WysokoscPapiera As Single = SettingsFileWriter.SheetHeight * 2.8346456692913384

            If imp = 1 Then
                If Form_Glowna.RB_TrybOffsetowy.Value = False Then
                    If Form_Glowna.SB_PZ_CyfraPapier.Value = True Then
                        ' For custom digital paper, the odd-page margins replace the user's
                        ' margins in My.Settings for this pass. The saved locals undo this on
                        ' exit.
                        My.Settings.MarginesPrawy = SettingsFileWriter.OddPageRightMargin
                        My.Settings.MarginesLewy = SettingsFileWriter.OddPageLeftMargin
                        My.Settings.MarginesGorny = SettingsFileWriter.OddPageTopMargin
                        My.Settings.MarginesDolny = SettingsFileWriter.OddPageBottomMargin
                    End If
                End If
            End If

            If imp = 2 Then
                If Form_Glowna.RB_TrybOffsetowy.Value = False Then
                    If Form_Glowna.SB_PZ_CyfraPapier.Value = True Then
                        My.Settings.MarginesPrawy = SettingsFileWriter.EvenPageRightMargin
                        My.Settings.MarginesLewy = SettingsFileWriter.EvenPageLeftMargin
                        My.Settings.MarginesGorny = SettingsFileWriter.EvenPageTopMargin
                        My.Settings.MarginesDolny = SettingsFileWriter.EvenPageBottomMargin
                    End If
                End If
            End If

            Dim Fraza_podsuma As String = ""
            ' This summary suffix is added to every variant of the file name built below.
            Fraza_podsuma = StringTable.LookupText(42408) & Messages.txtFraza_podsumowanie

            Dim Sciezka_DPBC As String = ""

            ' Only a checked and enabled box sends output under BasePath. A checked but disabled
            ' box is handled like an unchecked one, and both use the folder of OutputFileName.
            If Form_Glowna.ChB_UsunAll.Value = True And Form_Glowna.ChB_UsunAll.Enabled = True Then
                Sciezka_DPBC = SettingsFileWriter.BasePath & StringTable.LookupText(55724)
            End If
            If Form_Glowna.ChB_UsunAll.Value = True And Form_Glowna.ChB_UsunAll.Enabled = False Then
                Sciezka_DPBC = Path.GetDirectoryName(ImpositionHelper.OutputFileName)
            End If

            If Form_Glowna.ChB_UsunAll.Value = False Then
                Sciezka_DPBC = Path.GetDirectoryName(ImpositionHelper.OutputFileName)
            End If

            ' The name is built from the folder, the source file name and the grid (for example 3
            ' columns and 4 rows give 3, 4 and 12), then the mode code, the capital first letter
            ' of the sheet word, the set number and the side. If several mode buttons are checked,
            ' the last matching block wins. If none is checked, the previous CurrentTemplateName
            ' stays in place.
            If Form_Glowna.ButtonX_DwustronnyPelnyB.Checked = True Then
                ImpositionHelper.CurrentTemplateName = Sciezka_DPBC & StringTable.LookupText(10526) & Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & StringTable.LookupText(42408) & Messages.txtW & ImpositionHelper.UsageColumns & Messages.txtK & ImpositionHelper.UsageRows & Messages.txtR & ImpositionHelper.UsageColumns * ImpositionHelper.UsageRows & Messages.txtDPB & StringTable.LookupText(42408) _
                    & Strings.Left(Messages.txtArkusz, 1).ToUpper & Komplet & Messages.txtS.ToLower & imp & Fraza_podsuma & StringTable.LookupText(10686)
            End If
            If Form_Glowna.ButtonX_DwustronnyPelnyC.Checked = True Then
                ImpositionHelper.CurrentTemplateName = Sciezka_DPBC & StringTable.LookupText(10526) & Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & StringTable.LookupText(42408) & Messages.txtW & ImpositionHelper.UsageColumns & Messages.txtK & ImpositionHelper.UsageRows & Messages.txtR & ImpositionHelper.UsageColumns * ImpositionHelper.UsageRows & Messages.txtDPC & StringTable.LookupText(42408) _
                    & Strings.Left(Messages.txtArkusz, 1).ToUpper & Komplet & Messages.txtS.ToLower & imp & Fraza_podsuma & StringTable.LookupText(10686)
            End If

            If Form_Glowna.ButtonX_Jednostronny.Checked = True Then
                ' The one-sided name carries no side number, because a single-sided sheet has only
                ' one side.
                ImpositionHelper.CurrentTemplateName = Sciezka_DPBC & StringTable.LookupText(10526) & Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & StringTable.LookupText(42408) & Messages.txtW & ImpositionHelper.UsageColumns & Messages.txtK & ImpositionHelper.UsageRows & Messages.txtR & ImpositionHelper.UsageColumns * ImpositionHelper.UsageRows & Messages.txtJ & StringTable.LookupText(42408) _
                    & Strings.Left(Messages.txtArkusz, 1).ToUpper & Komplet & Fraza_podsuma & StringTable.LookupText(10686)
            End If

            If Form_Glowna.ButtonX_DwustronnyNiepelnyB.Checked = True Then
                ' The side number imp is used only when the add-even box is both enabled and
                ' checked. Otherwise a fixed lookup text takes its place.
                If Form_Glowna.ChB_Cyfra_DodajParzysta.Enabled = True And Form_Glowna.ChB_Cyfra_DodajParzysta.Value = True Then
                    ImpositionHelper.CurrentTemplateName = Sciezka_DPBC & StringTable.LookupText(10526) & Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & StringTable.LookupText(42408) & Messages.txtW & ImpositionHelper.UsageColumns & Messages.txtK & ImpositionHelper.UsageRows & Messages.txtR & ImpositionHelper.UsageColumns * ImpositionHelper.UsageRows & Messages.txtDNB & StringTable.LookupText(42408) _
                        & Strings.Left(Messages.txtArkusz, 1).ToUpper & Komplet & Messages.txtNs & imp & Fraza_podsuma & StringTable.LookupText(10686)
                Else
                    ImpositionHelper.CurrentTemplateName = Sciezka_DPBC & StringTable.LookupText(10526) & Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & StringTable.LookupText(42408) & Messages.txtW & ImpositionHelper.UsageColumns & Messages.txtK & ImpositionHelper.UsageRows & Messages.txtR & ImpositionHelper.UsageColumns * ImpositionHelper.UsageRows & Messages.txtDNB & StringTable.LookupText(42408) _
                        & Strings.Left(Messages.txtArkusz, 1).ToUpper & Komplet & Messages.txtNs & StringTable.LookupText(118354) & Fraza_podsuma & StringTable.LookupText(10686)
                End If
            End If

            If Form_Glowna.ButtonX_DwustronnyNiepelnyC.Checked = True Then
                If Form_Glowna.ChB_Cyfra_DodajParzysta.Enabled = True And Form_Glowna.ChB_Cyfra_DodajParzysta.Value = True Then
                    ImpositionHelper.CurrentTemplateName = Sciezka_DPBC & StringTable.LookupText(10526) & Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & StringTable.LookupText(42408) & Messages.txtW & ImpositionHelper.UsageColumns & Messages.txtK & ImpositionHelper.UsageRows & Messages.txtR & ImpositionHelper.UsageColumns * ImpositionHelper.UsageRows & Messages.txtDNC & StringTable.LookupText(42408) _
                        & Strings.Left(Messages.txtArkusz, 1).ToUpper & Komplet & Messages.txtNs & imp & Fraza_podsuma & StringTable.LookupText(10686)
                Else
                    ImpositionHelper.CurrentTemplateName = Sciezka_DPBC & StringTable.LookupText(10526) & Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & StringTable.LookupText(42408) & Messages.txtW & ImpositionHelper.UsageColumns & Messages.txtK & ImpositionHelper.UsageRows & Messages.txtR & ImpositionHelper.UsageColumns * ImpositionHelper.UsageRows & Messages.txtDNC & StringTable.LookupText(42408) _
                        & Strings.Left(Messages.txtArkusz, 1).ToUpper & Komplet & Messages.txtNs & StringTable.LookupText(118354) & Fraza_podsuma & StringTable.LookupText(10686)
                End If
            End If

            ' The loop has an empty body, so it ends only once CanCreateOutputFile returns True
            ' for this name.
            While ImpositionHelper.CanCreateOutputFile(ImpositionHelper.CurrentTemplateName) = False

            End While

            ' If the target is locked, the target folder is opened, the margins are restored and
            ' the form closes without producing a file.
            If ImpositionHelper.FileLocked = True Then
                Process.Start(Path.GetDirectoryName(ImpositionHelper.CurrentTemplateName), Me.TopMost)
                My.Settings.MarginesLewy = MargLeft
                My.Settings.MarginesPrawy = MargRight
                My.Settings.MarginesGorny = MargTop
                My.Settings.MarginesDolny = MargBottom
                Me.Close()
                Exit Sub
            End If

            Dim doc As New Document
            ' The page takes the sheet size in points and a zero margin, so the layout can use the
            ' whole sheet.
            ImpositionHelper.CurrentPage = New Page(SzerokoscPapiera, WysokoscPapiera, 0)
            WykonajImpozycje_normal_sum(imp, Komplet)
            ' A True value here means the layout call asked for a preview. The page and document
            ' are then dropped, the margins restored, and the sub exits without drawing or closing
            ' the form.
            If ImpositionHelper.ShowPreview = True Then
                doc = Nothing
                ImpositionHelper.CurrentPage = Nothing
                My.Settings.MarginesLewy = MargLeft
                My.Settings.MarginesPrawy = MargRight
                My.Settings.MarginesGorny = MargTop
                My.Settings.MarginesDolny = MargBottom
                Exit Sub
            End If
            ' The page that the layout call filled is added only after the preview check, so a
            ' preview never reaches the document.
            doc.Pages.Add(ImpositionHelper.CurrentPage)

            doc.Producer = My.Settings.docProducer
            doc.Creator = My.Settings.docCreator

            ' Title, author, subject and keywords each fall back to the file-name part of
            ' ProgressMessage when their options field is empty.
            If Form_Opcje.TextBoxX_Tytul.Text <> "" Then
                doc.Title = Form_Opcje.TextBoxX_Tytul.Text
            Else
                doc.Title = Path.GetFileName(ImpositionHelper.ProgressMessage)
            End If

            If Form_Opcje.TextBoxX_Autor.Text <> "" Then
                doc.Author = Form_Opcje.TextBoxX_Autor.Text
            Else
                doc.Author = Path.GetFileName(ImpositionHelper.ProgressMessage)
            End If

            If Form_Opcje.TextBoxX_Temat.Text <> "" Then
                doc.Subject = Form_Opcje.TextBoxX_Temat.Text
            Else
                doc.Subject = Path.GetFileName(ImpositionHelper.ProgressMessage)
            End If

            If Form_Opcje.TextBoxX_Keywords.Text <> "" Then
                doc.Keywords = Form_Opcje.TextBoxX_Keywords.Text
            Else
                doc.Keywords = Path.GetFileName(ImpositionHelper.ProgressMessage)
            End If

            Try
                ' The document is written into the folder of CurrentTemplateName under a name from
                ' the lookup table, not under CurrentTemplateName itself. GenerujSkladke_Normal reads
                ' it from there, puts it on its sheet, saves that as CurrentTemplateName and deletes it.
                doc.Draw(Path.GetDirectoryName(ImpositionHelper.CurrentTemplateName) & StringTable.LookupText(118504))
            Catch ex As Exception
                ' A failed draw is reported, the margins are restored and the form closes.
                SettingsFileWriter.ShowMessageDialog(Messages.txtNie_mozna_poprawnie_zapisac_pliku & vbNewLine & "(" & ImpositionHelper.CurrentTemplateName & ")." & vbNewLine & Messages.txtNie_mozna_poprawnie_zapisac_pliku_d & Messages.txtOstrzezenieWakat, Messages.txtKomunikat, "", "", "", "!"c)
                My.Settings.MarginesLewy = MargLeft
                My.Settings.MarginesPrawy = MargRight
                My.Settings.MarginesGorny = MargTop
                My.Settings.MarginesDolny = MargBottom
                Close()
                Exit Sub
            End Try

        Next imp

        ' This is the normal exit after every pass: the user's margins come back into My.Settings
        ' before the form closes.
        My.Settings.MarginesLewy = MargLeft
        My.Settings.MarginesPrawy = MargRight
        My.Settings.MarginesGorny = MargTop
        My.Settings.MarginesDolny = MargBottom

        Close()
    End Sub

End Class


End Namespace
