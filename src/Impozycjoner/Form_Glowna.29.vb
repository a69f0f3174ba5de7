' Event handlers for the main ribbon form: loading a settings file, replacing a job's source file
' in the active page table, and switching between the two ribbon modes. Both mode handlers write a
' mode marker to SettingsFileWriter.CurrentOpenMode and point the shared field tabela at that
' mode's grid. ReplaceFilesClick reads that marker and that grid, so it acts on whichever mode was
' switched to last. Each path ends with SettingsFileWriter.RecalculateLayout or table updates,
' followed by rysuj_ctp to redraw.
Imports Imposition
Imports SettingsExport

Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region "__RIBBON_OPCJE"

    Private Sub LoadSettingsClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem_WczytajUstawienia.Click
        If OpenFileDialogUstawienia.ShowDialog = Windows.Forms.DialogResult.OK Then
            WczytajUstawieniaFull(OpenFileDialogUstawienia.FileName)
            ' The splitter is moved only after the settings are loaded, and it always leaves 95
            ' pixels below it; a 600-pixel-high container gives a distance of 505.
            SplitContainer_ArkuszeM.SplitterDistance = SplitContainer_ArkuszeM.Height - 95
        End If
    End Sub

#End Region

    Private Sub ReplaceFilesClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item_ZamienPlik.Click

        Dim nazwa_zadania As String
        ' Column 6 of the selected row holds the file path shared by every row of the job, and it
        ' is the key for the loop below; column 5 holds the page count.
        nazwa_zadania = tabela.Item(6, tabela.CurrentRow.Index).Value
        Dim nrkolejny As Integer
        nrkolejny = tabela.Item(5, tabela.CurrentRow.Index).Value

        Dim W_pliku_sa_strony_do_pominieca As String = ""
        Dim nazwa_plik_ORG As String = ""
        Dim old_kolejnosc_zadania As Integer = 0

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Cursor.Current = Cursors.WaitCursor
            Me.ProgressBar.Value = 0
            ' The bar advances once per table row whether or not the row belongs to the job, so it
            ' reaches RowCount at the end of the loop.
            Me.ProgressBar.Maximum() = tabela.RowCount
            nazwa_plik_ORG = OpenFileDialog1.FileName
            ' When ProcessInputFile returns an empty string, the handler only re-enables the form
            ' and leaves the table untouched.
            If ImpositionHelper.ProcessInputFile(nazwa_plik_ORG, 0, True) = "" Then
                Me.Enabled = True
            Else
                ' The page count of the new file is converted to an Integer. It is the upper bound
                ' for the page numbers kept from the old rows.
                old_kolejnosc_zadania = ImpositionHelper.PageCountText

                ' The loop counter is the shared field ImpositionHelper.PageIndexA, so its value
                ' stays visible to other code after the loop. Rows match on the path saved before
                ' the loop, since the loop overwrites column 6 with the new path.
                For ImpositionHelper.PageIndexA = 0 To tabela.RowCount - 1
                    If tabela.Item(6, ImpositionHelper.PageIndexA).Value = nazwa_zadania Then

                        ' A row keeps its page only if column 1 fits in the new file. With a
                        ' 4-page file, a row asking for page 6 goes to the skip list, and a row
                        ' with page 0 or blank text reads page 1 and is set to 1.
                        If CInt(Val(tabela.Item(1, ImpositionHelper.PageIndexA).Value)) <= old_kolejnosc_zadania Then
                            If CInt(Val(tabela.Item(1, ImpositionHelper.PageIndexA).Value)) > 0 Then
                                ' TryReadPageGeometry fills the trim, image, margin, mark and
                                ' rotation values that the columns below copy out.
                                SettingsFileWriter.TryReadPageGeometry(nazwa_plik_ORG, Val(tabela.Item(1, ImpositionHelper.PageIndexA).Value), True)
                            Else
                                SettingsFileWriter.TryReadPageGeometry(nazwa_plik_ORG, 1, True)
                                tabela.Item(1, ImpositionHelper.PageIndexA).Value = 1
                            End If

                            tabela.Item(2, ImpositionHelper.PageIndexA).Value = System.IO.Path.GetFileName(nazwa_plik_ORG)
                            ' Rotations of 0 and 180 keep the width and height order. Any other
                            ' rotation swaps trim width and height, swaps image width and height,
                            ' and exchanges the left and right margins.
                            If SettingsFileWriter.PageRotation = 0 Or SettingsFileWriter.PageRotation = 180 Then

                                tabela.Item(3, ImpositionHelper.PageIndexA).Value = Math.Round(ImpositionHelper.TrimWidthMm, 1)
                                tabela.Item(4, ImpositionHelper.PageIndexA).Value = Math.Round(ImpositionHelper.TrimHeightMm, 1)

                                tabela.Item(7, ImpositionHelper.PageIndexA).Value = ImpositionHelper.ImageWidthMm
                                tabela.Item(8, ImpositionHelper.PageIndexA).Value = ImpositionHelper.ImageHeightMm

                                tabela.Item(10, ImpositionHelper.PageIndexA).Value = ImpositionHelper.PrintMarginLeft
                                tabela.Item(11, ImpositionHelper.PageIndexA).Value = ImpositionHelper.PrintMarginRight
                            Else
                                tabela.Item(3, ImpositionHelper.PageIndexA).Value = Math.Round(ImpositionHelper.TrimHeightMm, 1)
                                tabela.Item(4, ImpositionHelper.PageIndexA).Value = Math.Round(ImpositionHelper.TrimWidthMm, 1)

                                tabela.Item(7, ImpositionHelper.PageIndexA).Value = ImpositionHelper.ImageHeightMm
                                tabela.Item(8, ImpositionHelper.PageIndexA).Value = ImpositionHelper.ImageWidthMm

                                tabela.Item(10, ImpositionHelper.PageIndexA).Value = ImpositionHelper.PrintMarginRight
                                tabela.Item(11, ImpositionHelper.PageIndexA).Value = ImpositionHelper.PrintMarginLeft
                            End If

                            tabela.Item(5, ImpositionHelper.PageIndexA).Value = ImpositionHelper.PageCountText
                            tabela.Item(6, ImpositionHelper.PageIndexA).Value = nazwa_plik_ORG
                            ' The four mark values in columns 12 to 15 are permuted separately for
                            ' each quarter turn. At 90 degrees, column 12 gets MarkThicknessMm and
                            ' column 14 gets MarkLengthMm. A rotation other than 0, 90, 180 or 270
                            ' leaves these columns unchanged.
                            If SettingsFileWriter.PageRotation = 0 Then
                                tabela.Item(12, ImpositionHelper.PageIndexA).Value = ImpositionHelper.MarkLengthMm
                                tabela.Item(13, ImpositionHelper.PageIndexA).Value = ImpositionHelper.MarkOffsetMm
                                tabela.Item(14, ImpositionHelper.PageIndexA).Value = ImpositionHelper.MarkWidthMm
                                tabela.Item(15, ImpositionHelper.PageIndexA).Value = ImpositionHelper.MarkThicknessMm
                            End If
                            If SettingsFileWriter.PageRotation = 180 Then
                                tabela.Item(12, ImpositionHelper.PageIndexA).Value = ImpositionHelper.MarkOffsetMm
                                tabela.Item(13, ImpositionHelper.PageIndexA).Value = ImpositionHelper.MarkLengthMm
                                tabela.Item(14, ImpositionHelper.PageIndexA).Value = ImpositionHelper.MarkThicknessMm
                                tabela.Item(15, ImpositionHelper.PageIndexA).Value = ImpositionHelper.MarkWidthMm
                            End If
                            If SettingsFileWriter.PageRotation = 90 Then
                                tabela.Item(12, ImpositionHelper.PageIndexA).Value = ImpositionHelper.MarkThicknessMm
                                tabela.Item(13, ImpositionHelper.PageIndexA).Value = ImpositionHelper.MarkWidthMm
                                tabela.Item(14, ImpositionHelper.PageIndexA).Value = ImpositionHelper.MarkLengthMm
                                tabela.Item(15, ImpositionHelper.PageIndexA).Value = ImpositionHelper.MarkOffsetMm
                            End If
                            If SettingsFileWriter.PageRotation = 270 Then
                                tabela.Item(12, ImpositionHelper.PageIndexA).Value = ImpositionHelper.MarkWidthMm
                                tabela.Item(13, ImpositionHelper.PageIndexA).Value = ImpositionHelper.MarkThicknessMm
                                tabela.Item(14, ImpositionHelper.PageIndexA).Value = ImpositionHelper.MarkOffsetMm
                                tabela.Item(15, ImpositionHelper.PageIndexA).Value = ImpositionHelper.MarkLengthMm
                            End If

                            ' Column 17 is reset to 0 for every replaced row, and the rotation is
                            ' stored as text in column 18.
                            tabela.Item(17, ImpositionHelper.PageIndexA).Value = 0
                            tabela.Item(18, ImpositionHelper.PageIndexA).Value = SettingsFileWriter.PageRotation.ToString
                            tabela.Item(19, ImpositionHelper.PageIndexA).Value = CStr(ImpositionHelper.PdfXCompliant)
                        Else
                            ' Skipped rows are recorded as 1-based row numbers (table index plus
                            ' one), each followed by the resource string "didi".
                            W_pliku_sa_strony_do_pominieca = W_pliku_sa_strony_do_pominieca & CStr(ImpositionHelper.PageIndexA + 1) & nm.ResourceManager.GetString("didi", nm.Culture)
                        End If
                    End If
                    Me.ProgressBar.Value = Me.ProgressBar.Value + 1
                    Me.Label_nazwa.Text = Messages.txtZamiana_plikow
                Next
                Me.ProgressBar.Value = 0
                Me.Label_nazwa.Text = ""

                ' The mode marker picks the recalculation for the grid tabela points at;
                ' Podsumuj_skladke_I runs for the marker set by SwitchToMultiMode.
                If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
                    Podsumuj_skladke_I()
                End If
                If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570) Then
                    Zmien_skladke_M()
                End If

                ' After the rows change, placed files are marked, the table is renumbered, the
                ' list menu is rebuilt, and the sheet is redrawn, in that order.
                SettingsFileWriter.MarkPlacedFiles()

                Call Przenumeruj()
                Call ZmienMenu_DGW_ListaPlikow()

                tabela.Focus()
                rysuj_ctp()

                ' The warning appears only when at least one row had a page beyond the new file's
                ' page count.
                If W_pliku_sa_strony_do_pominieca <> "" Then
                    SettingsFileWriter.ShowMessageDialog(W_pliku_sa_strony_do_pominieca & Messages.txtZamiana_plikow1, Messages.txtOstrzezenie, nm.ResourceManager.GetString("unasuta", nm.Culture), "", "", "i"c)
                End If

                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            End If

        End If

    End Sub

#Region "__RIBBON_MULTIMEDIA"
    Private Sub SwitchToMonoMode(ByVal sender As Object, ByVal e As System.EventArgs) Handles RibbonTabItem_MULTI.Click
        SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570)
        ' Pointing tabela at DGW_ListaPlikowM makes later table handlers, such as
        ' ReplaceFilesClick, edit this grid.
        tabela = DGW_ListaPlikowM
        ' Each mode copies its own mirror flag and page size into the shared fields. Mono uses
        ' MirrorPages and FirstPageWidth/Height, while multi uses MirrorPagesInkjet and FirstPageWidthInkjet/HeightInkjet.
        ImpositionHelper.ReverseOrder = ImpositionHelper.MirrorPages
        ImpositionHelper.BlankPageWidth = ImpositionHelper.FirstPageWidth
        ImpositionHelper.BlankPageHeight = ImpositionHelper.FirstPageHeight

        ' The shared execute button copies its enabled state from this mode's own button.
        ButtonX3_WykonajImpozycje.Enabled = ButtonX3_WykonajImpozycje_M.Enabled
        ButtonX_ZnacznikiRedukcja.Visible = True
        ButtonX_ZnacznikiSygnaturaG.Visible = True
        ButtonX_ZnacznikiCrop.Visible = True

        ' The binding-style checks run in sequence, so if buttons from several groups are checked,
        ' the last matching block wins. If none is checked, the two mark buttons keep their
        ' earlier enabled state.
        If ButtonItem_ZeszytowaAWA.Checked Or ButtonItem_ZeszytowaANA.Checked Or ButtonItem_KartyPowielone.Checked Then
            ButtonX_ZnacznikiSygnaturaG.Enabled = False
            ButtonX_ZnacznikiRedukcja.Enabled = True
        End If
        If ButtonItem_KlejonaAOA.Checked Or ButtonItem_SzytoKlejona.Checked Then
            ButtonX_ZnacznikiSygnaturaG.Enabled = True
            ButtonX_ZnacznikiRedukcja.Enabled = False
        End If
        If ButtonItem_StronyPowielone.Checked Or ButtonItem_KartyPowieloneK.Checked Or ButtonItem_KlejonaANA.Checked Then
            ButtonX_ZnacznikiSygnaturaG.Enabled = False
            ButtonX_ZnacznikiRedukcja.Enabled = False
        End If

        Item_AutoWypelnianiePelne.Visible = False
        ButtonX_ZnacznikiFalcowanie.Visible = True
        ButtonX_ZnacznikiWycinarek.Visible = False
        ImpositionHelper.ProcessEnabled = True

        btnWykonajSzablon.Visible = False
        sb_DodajSummary.Enabled = False
        ' Both paper-mode switches are re-enabled here, undoing the lock that SwitchToMultiMode
        ' applies when sb_UCHIDA is on.
        SB_PZ_CyfraPapier.Enabled = True
        RB_TrybOffsetowy.Enabled = True

        ' The layout is recalculated with the newly copied mirror flag and page size before
        ' rysuj_ctp redraws the sheet.
        SettingsFileWriter.RecalculateLayout()

        rysuj_ctp()

        Split_MonoMulti.Panel1.Visible = False
        Split_MonoMulti.Panel2.Visible = True
        ' A splitter distance of 0 collapses Panel1 so that Panel2 fills the container.
        Split_MonoMulti.SplitterDistance = 0

        NUD_HNetto_m.Focus()
    End Sub
#End Region

#Region "__RIBBON_INKJET"
    Private Sub SwitchToMultiMode(ByVal sender As Object, ByVal e As EventArgs) Handles RibbonTabItem_IMPOZYCJONER.Click
        SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850)
        ' From here on, table handlers act on DGW_ListaPlikowI, and ReplaceFilesClick sees this
        ' mode's marker.
        tabela = DGW_ListaPlikowI
        ImpositionHelper.ReverseOrder = ImpositionHelper.MirrorPagesInkjet
        ImpositionHelper.BlankPageWidth = ImpositionHelper.FirstPageWidthInkjet
        ImpositionHelper.BlankPageHeight = ImpositionHelper.FirstPageHeightInkjet
        ButtonX3_WykonajImpozycje.Enabled = ButtonX3_WykonajImpozycje_I.Enabled

        ButtonX_ZnacznikiRedukcja.Visible = False
        ButtonX_ZnacznikiSygnaturaG.Visible = False
        ButtonX_ZnacznikiFalcowanie.Visible = False
        ButtonX_ZnacznikiCrop.Visible = False
        ButtonX_ZnacznikiWycinarek.Visible = True

        ' Each flag is True for an even count and False for an odd one; 4 usage rows give IsTrial
        ' True, and 3 give False.
        If ImpositionHelper.UsageRows Mod 2 = 0 Then : SettingsFileWriter.IsTrial = True : Else : SettingsFileWriter.IsTrial = False : End If
        If ImpositionHelper.UsageColumns Mod 2 = 0 Then : SettingsFileWriter.IsExpired = True : Else : SettingsFileWriter.IsExpired = False : End If
        SettingsFileWriter.RecalculateLayout()

        ' In single-cut mode the summary button is disabled; otherwise it is enabled every time
        ' this mode is entered.
        If ImpositionHelper.SingleCutMode = True Then
            sb_DodajSummary.Enabled = False
        Else
            sb_DodajSummary.Enabled = True
        End If

        ' With sb_UCHIDA on, the digital paper mode is forced and both switches are locked.
        ' Otherwise their values and enabled states are left as they were.
        If Znaczniki_UCHIDA.sb_UCHIDA.Value = True Then
            Me.RB_TrybOffsetowy.Value = False
            Me.SB_PZ_CyfraPapier.Value = True
            SB_PZ_CyfraPapier.Enabled = False
            RB_TrybOffsetowy.Enabled = False
        End If

        ' RecalculateLayout runs a second time, after the switch changes above, and before the
        ' redraw.
        SettingsFileWriter.RecalculateLayout()
        rysuj_ctp()

        Split_MonoMulti.Panel2.Visible = False
        Split_MonoMulti.Panel1.Visible = True

        ' Setting the distance to the full width pushes the splitter to the right edge so that
        ' Panel1 fills the container.
        Split_MonoMulti.SplitterDistance = Split_MonoMulti.Width
        NUD_HNetto_i.Focus()
    End Sub
#End Region

End Class
End Namespace
