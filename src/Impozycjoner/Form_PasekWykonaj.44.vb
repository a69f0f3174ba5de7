' Builds the preview pages for one row of the signature grid on Form_Glowna. A "brutto" row gives
' one pass; any other row gives two passes over two consecutive rows. Each pass restores the saved
' margins, works out sheet size and margins for offset or digital mode, creates a page in points
' and draws guides. It then runs the imposition and layers the marks in a fixed order, and writes
' the page either to a temporary strona_tmp_N.pdf file or to one of Form_Glowna's output streams.
' Passes share state through ImpositionHelper.CurrentPage, My.Settings margins,
' SettingsFileWriter.SheetWidth/SheetHeight and the korekta fields, and the temporary files are
' deleted before the form closes.
Imports System.IO
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports Imposition
Imports PrintLayout
Imports SettingsExport

Namespace Impozycjoner
    Partial Public Class Form_PasekWykonaj
        Inherits Form

        ''' <summary>
        ''' Kompletm is a row index into DataGridView_Skladka_M; it is changed inside the method to
        ''' step to the row each pass needs.
        ''' </summary>
        Public Sub GenerujSkladke_MultiPreview(ByVal Kompletm As Integer)
            Cursor.Current = Cursors.WaitCursor
            ImpositionHelper.UseSpotColors = False
            ' The user's margins are saved here because every pass overwrites the My.Settings
            ' margins, and each pass starts again from these saved values.
            Dim s_marginesL As Single = My.Settings.MarginesLewy
            Dim s_marginesP As Single = My.Settings.MarginesPrawy
            Dim s_marginesG As Single = My.Settings.MarginesGorny
            Dim s_marginesD As Single = My.Settings.MarginesDolny

            ImpositionHelper.ShowPreview = False
            ' Spacing is recalculated only when one of these three binding-mode buttons is
            ' checked.
            If Form_Glowna.ButtonItem_ZeszytowaAWA.Checked = True Or Form_Glowna.ButtonItem_ZeszytowaANA.Checked = True Or Form_Glowna.ButtonItem_KartyPowielone.Checked = True Then
                SheetLayout.RecalculateSpacing()
            End If

            ' ReDim without Preserve discards earlier contents; VB upper bounds are inclusive, so
            ' each array is (RowCount+1) by (ColumnCount+1).
            ReDim SheetLayout.AngleGrid(SheetLayout.RowCount, SheetLayout.ColumnCount)
            ReDim SheetLayout.ColumnValues(SheetLayout.RowCount, SheetLayout.ColumnCount)
            ' CutColumnCount is raised once per finished page, so it counts the pages drawn in
            ' this call.
            ImpositionHelper.CutColumnCount = 0
            _lastStepIndex = 0
            _currentIndex = 1
            ' A "brutto" row is drawn in one pass; any other row type is drawn in two passes over
            ' two consecutive rows.
            If CStr(Form_Glowna.DataGridView_Skladka_M.Item(ColSkladM_Komplet, Kompletm).Value) = ComBox_Komplet.brutto Then
                _lastStepIndex = 1
            Else
                _lastStepIndex = 2
                ' For Wydzielone_1_str the pair starts at the row above, so the index steps back
                ' one before the loop.
                If CStr(Form_Glowna.DataGridView_Skladka_M.Item(ColSkladM_Komplet, Kompletm).Value) = ComBox_Komplet.Wydzielone_1_str Then
                    Kompletm = Kompletm - 1
                End If
            End If
            ' _lastStepIndex is 1 or 2, so the loop runs at most twice.
            For _currentIndex = 1 To _lastStepIndex
                ' Margins are reset at the start of each pass because the previous pass may have
                ' zeroed them or added corrections.
                My.Settings.MarginesLewy = s_marginesL
                My.Settings.MarginesPrawy = s_marginesP
                My.Settings.MarginesGorny = s_marginesG
                My.Settings.MarginesDolny = s_marginesD
                ' Pass 1 adds 0 and pass 2 adds 1 to the running index. Example: a
                ' Wydzielone_1_str row 5 becomes 4 before the loop, pass 1 uses row 4 and pass 2
                ' uses row 5.
                Kompletm = Kompletm + _currentIndex - 1

                If Form_Glowna.RB_TrybOffsetowy.Value = True Then
                    ' Offset mode with the sheet hidden: the sheet is just MarginTopB by
                    ' MarginBottomA, with no margins and no centring correction.
                    If Form_Glowna.sb_PokazujArkusz.Value = False Then
                        SettingsFileWriter.SheetWidth = ImpositionHelper.MarginTopB
                        SettingsFileWriter.SheetHeight = ImpositionHelper.MarginBottomA
                        My.Settings.MarginesLewy = 0
                        My.Settings.MarginesPrawy = 0
                        My.Settings.MarginesDolny = 0
                        My.Settings.MarginesGorny = 0
                        korektaH_prev_plyta = 0
                        korektaV_prev_plyta = 0
                    Else
                        ' These two If blocks are exclusive, so the sheet is either the plate size
                        ' or the final mockup size.
                        If Form_Glowna.sb_RozmiarMakiety.Checked = False Then
                            SettingsFileWriter.SheetWidth = Form_Glowna.NUD_RPlyty_Szer_I.Value
                            SettingsFileWriter.SheetHeight = Form_Glowna.NUD_RPlyty_Wys_I.Value
                        End If
                        If Form_Glowna.sb_RozmiarMakiety.Checked = True Then
                            SettingsFileWriter.SheetWidth = Form_Glowna.Final_HPZ
                            SettingsFileWriter.SheetHeight = Form_Glowna.Final_VPZ
                        End If
                        ' Horizontal correction is half the width left after content and margins,
                        ' which centres the content. Example: sheet 1000, MarginTopB 900, margins
                        ' 10 and 10 give (1000-900-10-10)/2 = 40.
                        korektaH_prev_plyta = ((SettingsFileWriter.SheetWidth - ImpositionHelper.MarginTopB) - My.Settings.MarginesPrawy - My.Settings.MarginesLewy) / 2
                        ' Vertical correction is the whole leftover height, not half, so the
                        ' content is pushed down by all of it; the print-area switch then removes
                        ' the bottom margin from it.
                        korektaV_prev_plyta = ((SettingsFileWriter.SheetHeight - ImpositionHelper.MarginBottomA) - My.Settings.MarginesGorny - My.Settings.MarginesDolny)
                        If Form_Glowna.sb_PoleZadruku.Checked = True Then
                            korektaV_prev_plyta = korektaV_prev_plyta - CSng(Form_Glowna.NUD_MarginesDolny_I.Value)
                        End If
                        ' With the example above the left margin becomes 10+40 = 50, and the next
                        ' line copies it to the right margin so both sides match.
                        My.Settings.MarginesLewy = My.Settings.MarginesLewy + korektaH_prev_plyta
                        My.Settings.MarginesPrawy = My.Settings.MarginesLewy
                        My.Settings.MarginesGorny = My.Settings.MarginesGorny + korektaV_prev_plyta
                    End If
                End If

                If Form_Glowna.RB_TrybOffsetowy.Value = False Then

                    ' In digital mode without the paper switch, the sheet fits the content plus
                    ' the current margins; with it, the sheet takes the entered paper width and
                    ' height.
                    If Form_Glowna.SB_PZ_CyfraPapier.Value = False Then
                        SettingsFileWriter.SheetWidth = ImpositionHelper.MarginTopB + My.Settings.MarginesPrawy + My.Settings.MarginesLewy
                        SettingsFileWriter.SheetHeight = ImpositionHelper.MarginBottomA + My.Settings.MarginesDolny + My.Settings.MarginesGorny
                    End If
                    If Form_Glowna.SB_PZ_CyfraPapier.Value = True Then
                        SettingsFileWriter.SheetWidth = CSng(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value)
                        SettingsFileWriter.SheetHeight = CSng(Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value)
                    End If

                    ' For zeszytowa or brutto rows on digital paper, the margins come from
                    ' SettingsFileWriter's odd-page values.
                    If (CStr(Form_Glowna.DataGridView_Skladka_M.Item(ColSkladM_Komplet, Kompletm).Value) = ComBox_Komplet.zeszytowa Or CStr(Form_Glowna.DataGridView_Skladka_M.Item(ColSkladM_Komplet, Kompletm).Value) = ComBox_Komplet.brutto) AndAlso Form_Glowna.RB_TrybOffsetowy.Value = False AndAlso Form_Glowna.SB_PZ_CyfraPapier.Value = True Then
                        My.Settings.MarginesPrawy = SettingsFileWriter.OddPageRightMargin
                        My.Settings.MarginesLewy = SettingsFileWriter.OddPageLeftMargin
                        My.Settings.MarginesGorny = SettingsFileWriter.OddPageTopMargin
                        My.Settings.MarginesDolny = SettingsFileWriter.OddPageBottomMargin
                    End If

                    ' A Wydzielone_1_str row on digital paper takes the even-page margins instead,
                    ' so the two pages of a pair can use different margins.
                    If CStr(Form_Glowna.DataGridView_Skladka_M.Item(ColSkladM_Komplet, Kompletm).Value) = ComBox_Komplet.Wydzielone_1_str Then
                        If Form_Glowna.RB_TrybOffsetowy.Value = False Then
                            If Form_Glowna.SB_PZ_CyfraPapier.Value = True Then
                                My.Settings.MarginesPrawy = SettingsFileWriter.EvenPageRightMargin
                                My.Settings.MarginesLewy = SettingsFileWriter.EvenPageLeftMargin
                                My.Settings.MarginesGorny = SettingsFileWriter.EvenPageTopMargin
                                My.Settings.MarginesDolny = SettingsFileWriter.EvenPageBottomMargin
                            End If
                        End If
                    End If

                End If

                'prozna strona na wirtualnym arkuszu offsetowym
                Dim fsP As Single = CSng(SettingsFileWriter.SheetWidth * 2.8346456692913384)
                ' Both sheet sizes go from millimetres to PDF points with 72/25.4 points per
                ' millimetre. Example: 210 mm gives about 595.3 pt.
                Dim fwP As Single = CSng(SettingsFileWriter.SheetHeight * 2.8346456692913384)

                ' Val keeps only the leading number of the start cell, and the result is stored
                ' back as text.
                Dim nrp_ As String = Val(Form_Glowna.DataGridView_Skladka_M.Item(ColSkladM_Poczatek, Kompletm).Value)
                Dim txt_kom As String = Form_Glowna.DataGridView_Skladka_M.Item(ColSkladM_NazwaKomletu, Kompletm).Value
                Dim ileS As String = Form_Glowna.DataGridView_Skladka_M.Item(ColSkladM_Komplet, Kompletm).Value
                Dim nrs_ As String = Form_Glowna.DataGridView_Skladka_M.Item(ColSkladM_NazwaKomletu, Kompletm).Value
                ' The column for the signature text is picked by a resource-table key, not by one
                ' of the ColSkladM constants.
                Dim txtSygn As String = Form_Glowna.DataGridView_Skladka_M.Item(Resources2.StringTable.LookupText(56644), Kompletm).Value
                ' Each checked binding-mode button adds its symbol. If more than one is checked,
                ' each symbol is appended in this order.
                If Form_Glowna.ButtonItem_SzytoKlejona.Checked = True Then txtSygn = txtSygn & txtSymbol_SK
                If Form_Glowna.ButtonItem_KlejonaAOA.Checked = True Then txtSygn = txtSygn & txtSymbol_K
                If Form_Glowna.ButtonItem_ZeszytowaAWA.Checked = True Then txtSygn = txtSygn & txtSymbol_Z
                If Form_Glowna.ButtonItem_KlejonaANA.Checked = True Then txtSygn = txtSygn & txtSymbol_K
                If Form_Glowna.ButtonItem_ZeszytowaANA.Checked = True Then txtSygn = txtSygn & txtSymbol_Z
                If Form_Glowna.ButtonItem_StronyPowielone.Checked = True Then txtSygn = txtSygn & txtSymbol_K
                If Form_Glowna.ButtonItem_KartyPowielone.Checked = True Then txtSygn = txtSygn & txtSymbol_Z
                If Form_Glowna.ButtonItem_KartyPowieloneK.Checked = True Then txtSygn = txtSygn & txtSymbol_K
                If Form_Glowna.ButtonItem_SzytoKlejonaCyfra.Checked = True Then txtSygn = txtSygn & txtSymbol_SK
                Dim fraza As String = ""
                ' The phrase suffix is added only when the option switch on Form_Opcje is on;
                ' otherwise it stays empty.
                If Form_Opcje.SB_fraza.Value = True Then fraza = " - " & txtFraza_impozycja Else fraza = ""
                Dim skladX As String = ""
                Dim nazwaPliku As String
                If Form_Glowna.ButtonItem_SzytoKlejona.Checked = True Or Form_Glowna.ButtonItem_SzytoKlejonaCyfra.Checked = True Then
                    skladX = Form_Glowna.DataGridView_Skladka_M.Item(ColSkladM_Poczatek, Kompletm).Value
                    ' The start number is left-padded with zeros to the digit count of the last
                    ' row's start. Example: last start 120 and current start 5 give "005", then
                    ' "sk-005".
                    If Len(CStr(Val(skladX))) < Len(CStr(Val(Form_Glowna.DataGridView_Skladka_M.Item(ColSkladM_Poczatek, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value))) Then
                        Dim l = 0 : Dim str = ""
                        Dim ileL = Len(CStr(Val(Form_Glowna.DataGridView_Skladka_M.Item(ColSkladM_Poczatek, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value))) - Len(CStr(Val(skladX)))
                        For l = 1 To ileL
                            str = str & "0"
                        Next
                        skladX = str & skladX
                    End If
                    skladX = "sk-" & skladX
                Else
                    skladX = ""
                End If

                ' _outputPathFirst combines the folder and base name of OutputFileName with the
                ' signature symbols and the optional phrase.
                _outputPathFirst = System.IO.Path.GetDirectoryName(ImpositionHelper.OutputFileName) & "\" & System.IO.Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & " - " & txtSygn & fraza & ".pdf"

                'proponowana nazwa pliku - auto
                ImpositionHelper.ErrorMessage = nrs_
                ' The name column gets the same zero padding, and ImpositionHelper.ErrorMessage
                ' holds the padded name for the file name built below.
                If Len(CStr(Val(ImpositionHelper.ErrorMessage))) < Len(CStr(Val(Form_Glowna.DataGridView_Skladka_M.Item(ColSkladM_NazwaKomletu, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value))) Then
                    Dim l = 0 : Dim str = ""
                    Dim ileL = Len(CStr(Val(Form_Glowna.DataGridView_Skladka_M.Item(ColSkladM_NazwaKomletu, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value))) - Len(CStr(Val(ImpositionHelper.ErrorMessage)))
                    For l = 1 To ileL
                        str = str & "0"
                    Next
                    ImpositionHelper.ErrorMessage = str & ImpositionHelper.ErrorMessage
                End If

                nazwaPliku = ""
                ' The output folder is BasePath only when ChB_UsunAll is both on and enabled; in
                ' every other case it is the folder of OutputFileName.
                If Form_Glowna.ChB_UsunAll.Value = True And Form_Glowna.ChB_UsunAll.Enabled = True Then nazwaPliku = SettingsFileWriter.BasePath & "\"

                If Form_Glowna.ChB_UsunAll.Value = True And Form_Glowna.ChB_UsunAll.Enabled = False Then nazwaPliku = System.IO.Path.GetDirectoryName(ImpositionHelper.OutputFileName)
                If Form_Glowna.ChB_UsunAll.Value = False Then nazwaPliku = System.IO.Path.GetDirectoryName(ImpositionHelper.OutputFileName)

                ' Non-brutto rows end the name with the row type. A brutto row with the even-page
                ' option ends it with the pass number, and any other brutto row ends it with "n".
                If ileS <> ComBox_Komplet.brutto Then
                    ImpositionHelper.ProgressMessage = nazwaPliku & "\" & System.IO.Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & " - " & txtSygn & " - " & skladX & Resources2.StringTable.LookupText(47044) & ImpositionHelper.ErrorMessage & txtS.ToLower & ileS & fraza & ".pdf"
                ElseIf Form_Glowna.ChB_Cyfra_DodajParzysta.Enabled = True And Form_Glowna.ChB_Cyfra_DodajParzysta.Value = True Then
                    ImpositionHelper.ProgressMessage = nazwaPliku & "\" & System.IO.Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & " - " & txtSygn & " - " & skladX & Resources2.StringTable.LookupText(47044) & ImpositionHelper.ErrorMessage & txtS.ToLower & _currentIndex & fraza & ".pdf"
                Else
                    ImpositionHelper.ProgressMessage = nazwaPliku & "\" & System.IO.Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & " - " & txtSygn & " - " & skladX & Resources2.StringTable.LookupText(47044) & ImpositionHelper.ErrorMessage & txtS.ToLower & "n" & fraza & ".pdf"
                End If

                ' ProgressMessage is then replaced by the temporary path strona_tmp_<pass>.pdf in
                ' BasePath, and this is the path Draw uses in true-preview mode.
                Form_Glowna.aktualny_preview = SettingsFileWriter.BasePath & "\strona_tmp_" & _currentIndex & ".pdf"
                ImpositionHelper.ProgressMessage = Form_Glowna.aktualny_preview
                ' A new document is made each pass, so each pass produces a one-page PDF.
                Dim PreviewDocument As New Document()
                'strona o wymiarach 1zapasowego formatu (ze spadami) na przelaczone formaty
                ImpositionHelper.CurrentPage = New Page(fsP, fwP, 0)
                ' CmykColor takes cyan, magenta, yellow and black as fractions from 0 to 1.
                Dim Pusta = New CmykColor(0, 0, 0, 0)
                Dim Czerwony = New CmykColor(0, 1, 1, 0)
                Dim BladoZielony = New CmykColor(0, 0, 0.3, 0)
                Dim Turkusowy = New CmykColor(0.73, 0, 0.24, 0)
                Dim Turkusowy1 = New CmykColor(0.73, 0, 0.24, 0.1)
                Dim Szary = New CmykColor(0, 0, 0.05, 0)
                Dim Szary2 = New CmykColor(0, 0, 0.05, 0.07)

                ' Thin pale-green lines through the middle of the page in both directions, drawn
                ' only for digital paper mode with loaded settings.
                If SettingsFileWriter.IsLoaded And Form_Glowna.SB_PZ_CyfraPapier.Value = True And Form_Glowna.RB_TrybOffsetowy.Value = False Then
                    ImpositionHelper.CurrentPage.Elements.Add(New Line(fsP / 2, 0, fsP / 2, fwP, 0.5F, BladoZielony))
                    ImpositionHelper.CurrentPage.Elements.Add(New Line(0, fwP / 2, fsP, fwP / 2, 0.5F, BladoZielony))
                End If

                ' The mockup is drawn here, under the content, only when the "topmost" option is
                ' off. With it on, the same call is made after the marks, so draw order sets which
                ' layer is on top.
                If Form_Glowna.RB_TrybOffsetowy.Value = True AndAlso Form_Glowna.sb_RozmiarMakiety.Checked = True AndAlso Form_Glowna.RB_MakietaNajwyzej.Value = False Then
                    RysujMakiete(_currentIndex)
                End If
                If Form_Glowna.RB_TrybOffsetowy.Value = False AndAlso Form_Glowna.SB_DodajMakieteCyfra.Value = True AndAlso Form_Glowna.RB_MakietaCyfraNajwyzej.Value = False Then
                    RysujMakiete_cyfra(_currentIndex)
                End If

                ' The row's column values and angles are loaded before ComputeOffsets, which runs
                ' on the grid arrays resized at the start.
                SheetLayout.LoadColumnValues(Kompletm)
                SheetLayout.LoadAngles(Kompletm)
                SheetLayout.ComputeOffsets()
                ' Shows the plate and paper in offset mode when the sheet is visible and the
                ' mockup size is off. The paper sits centred across the plate; its top edge is at
                ' plate height minus paper height minus bottom margin plus grip.
                If Form_Glowna.RB_TrybOffsetowy.Value = True And Form_Glowna.sb_PokazujArkusz.Value = True AndAlso Form_Glowna.sb_RozmiarMakiety.Checked = False Then
                    ImpositionHelper.CurrentPage.Elements.Add(New Rectangle(0, 0, CSng(Form_Glowna.NUD_RPlyty_Szer_I.Value * 2.8346456692913384), CSng(Form_Glowna.NUD_RPlyty_Wys_I.Value * 2.8346456692913384), 0, Turkusowy))
                    ' Example: plate 1030x790, paper 1000x700, bottom margin 10 and grip 10 put
                    ' the paper at x = 15 mm and y = 790-700-10+10 = 90 mm.
                    ImpositionHelper.CurrentPage.Elements.Add(New Rectangle(CSng(((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2) * 2.8346456692913384), CSng((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value + Form_Glowna.NUD_Lapki_I.Value) * 2.8346456692913384), CSng(Form_Glowna.NUD_RPapieru_Szer_I.Value * 2.8346456692913384), CSng(Form_Glowna.NUD_RPapieru_Wys_I.Value * 2.8346456692913384), 0, Szary))
                    ' The grip strip and its millimetre label are drawn only for a grip above
                    ' zero, as a band the width of the paper.
                    If Form_Glowna.NUD_Lapki_I.Value > 0 Then ImpositionHelper.CurrentPage.Elements.Add(New Rectangle(CSng(((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2) * 2.8346456692913384), CSng((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_Lapki_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value + Form_Glowna.NUD_Lapki_I.Value) * 2.8346456692913384), CSng(Form_Glowna.NUD_RPapieru_Szer_I.Value * 2.8346456692913384), CSng(Form_Glowna.NUD_Lapki_I.Value * 2.8346456692913384), 0, Szary2))
                    If Form_Glowna.NUD_Lapki_I.Value > 0 Then ImpositionHelper.CurrentPage.Elements.Add(New Label(Form_Glowna.NUD_Lapki_I.Value & " mm", CSng(((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2) * 2.834645669291338), CSng((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_Lapki_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value + Form_Glowna.NUD_Lapki_I.Value) * 2.8346456692913384), CSng(Form_Glowna.NUD_RPapieru_Szer_I.Value * 2.8346456692913384), CSng(Form_Glowna.NUD_Lapki_I.Value * 2.8346456692913384), MyFontBold, 14, TextAlign.Center, Szary))

                    ' Vertical centre line of the plate, running over the paper's height, then a
                    ' horizontal line across the paper at half its height.
                    ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng(Form_Glowna.NUD_RPlyty_Szer_I.Value / 2 * 2.8346456692913384), CSng((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value + Form_Glowna.NUD_Lapki_I.Value) * 2.8346456692913384), CSng(Form_Glowna.NUD_RPlyty_Szer_I.Value / 2 * 2.8346456692913384), CSng((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value + Form_Glowna.NUD_Lapki_I.Value) * 2.8346456692913384), 0.5F, BladoZielony))
                    ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng(((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2) * 2.8346456692913384), CSng((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value + Form_Glowna.NUD_Lapki_I.Value + Form_Glowna.NUD_RPapieru_Wys_I.Value / 2) * 2.8346456692913384), CSng(((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2 + Form_Glowna.NUD_RPapieru_Szer_I.Value) * 2.8346456692913384), CSng((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value + Form_Glowna.NUD_Lapki_I.Value + Form_Glowna.NUD_RPapieru_Wys_I.Value / 2) * 2.8346456692913384), 0.5F, BladoZielony))
                    ' A line and label mark the bottom margin only when that margin is above zero.
                    If Form_Glowna.NUD_MarginesDolny_I.Value > 0 Then
                        ImpositionHelper.CurrentPage.Elements.Add(New Line(0, CSng((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value) * 2.8346456692913384), CSng(Form_Glowna.NUD_RPlyty_Szer_I.Value * 2.8346456692913384), CSng((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value) * 2.8346456692913384), 0.5F, Turkusowy1))
                    End If
                    If Form_Glowna.NUD_MarginesDolny_I.Value > 0 Then
                        ImpositionHelper.CurrentPage.Elements.Add(New Label(Form_Glowna.NUD_MarginesDolny_I.Value & " mm", 0, CSng((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value) * 2.8346456692913384), CSng(Form_Glowna.NUD_RPapieru_Szer_I.Value * 2.8346456692913384), CSng(Form_Glowna.NUD_RPlyty_Szer_I.Value * 2.8346456692913384), MyFontBold, 14, TextAlign.Center, Turkusowy1))
                    End If
                    ' The red frame is the final print area, placed at the same centring
                    ' corrections that were added to the margins earlier.
                    ImpositionHelper.CurrentPage.Elements.Add(New Rectangle(CSng(korektaH_prev_plyta * 2.83464), CSng(korektaV_prev_plyta * 2.83464), CSng(Form_Glowna.Final_HPZ * 2.83464), CSng(Form_Glowna.Final_VPZ * 2.83464), Czerwony, 1.41732F, LineStyle.Solid))
                End If
                RysowanieOsiPrzesuniecia(fsP, fwP, _currentIndex)

                ' The paper outline is drawn only when the margins-marks button is checked.
                If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then RysujPapier()

                ' The excluded-page flag is read from this row before imposition runs; the same
                ' cell later decides whether the cross is drawn.
                Strona_wylaczona = Form_Glowna.DataGridView_Skladka_M.Item(ColSkladM_Strona_wylaczona, Kompletm).Value
                ' Imposition runs only when SheetLayout is not marked dirty.
                If SheetLayout.IsDirty = False Then WykonajImpozycje_Multi(Kompletm)

                ' If imposition has turned ShowPreview on, the page is dropped and the method
                ' returns at once. The remaining pass, the temporary-file cleanup and Me.Close are
                ' then skipped.
                If ImpositionHelper.ShowPreview = True Then
                    PreviewDocument = Nothing
                    ImpositionHelper.CurrentPage = Nothing
                    Exit Sub
                End If

                'rysowanie znacznikow na kazdym arkuszu "B"
                If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True Then
                    'rysowanie pasków zaraz za stronami
                    If Znaczniki_Paski.sb_PaskiZewnetrzne.Value = False Then RysujBrodzikiDefiniowane()
                    'rysowanie pasków zewnetrznych - na podstawie zmierzonego brodzika i brodzika z 1 strony
                    If Znaczniki_Paski.sb_PaskiZewnetrzne.Value = True Then
                        ' With external strips on, the strips are drawn from measured gutters
                        ' instead of the defined ones.
                        RysujBrodzikiZewnetrzne()
                    End If
                End If

                If Form_Glowna.ButtonX_ZnacznikiWycinka.Checked = True Then
                    ' The vertical strip is tied to the cut-marks button, which also enables
                    ' RysujZnacznikiWycinki below.
                    RysujPasekPionowy(Kompletm)
                End If

                ' The longest bleed and mark are computed here, after the strips and before the
                ' registration marks and the trim-mark calls that follow.
                Oblicz_NajdluzszySpad_NajdluzszyZnacznik()
                RysujPasery()

                If Form_Glowna.ButtonX_ZnacznikiBrutto.Checked = True Then RysujZnacznikiBrutto(Kompletm)
                If Form_Glowna.ButtonX_ZnacznikiNetto.Checked = True Then RysujZnacznikiNetto(Kompletm)
                If Form_Glowna.ButtonX_ZnacznikiWycinka.Checked = True Then RysujZnacznikiWycinki(Kompletm)


                ' Signature marks depend on the binding mode and the row type: odd pages for
                ' zeszytowa, even pages for Wydzielone_1_str, and the partial variant for brutto.
                If Form_Glowna.ButtonX_ZnacznikiSygnaturaG.Checked = True Then
                    '/////// znacznik sygnatury
                    If Form_Glowna.ButtonItem_KlejonaAOA.Checked = True And ileS = ComBox_Komplet.zeszytowa Then
                        RysujZnacznikSG_na_nieparzystych(nrs_)
                    End If
                    If Form_Glowna.ButtonItem_KlejonaAOA.Checked = True And ileS = ComBox_Komplet.Wydzielone_1_str Then
                        RysujZnacznikSG_na_parzystych(nrs_)
                    End If
                    If Form_Glowna.ButtonItem_KlejonaAOA.Checked = True And ileS = ComBox_Komplet.brutto Then
                        ' The partial variant gets the numeric value of the name and the first
                        ' three characters of the signature text.
                        RysujZnacznikSG_na_niepelnych(CInt(Val(nrs_)), Strings.Left(txtSygn, 3))
                    End If

                    ' Sewn-glued mode also accepts a name equal to zeszytowa with txtNnawias
                    ' appended, and it uses the start number instead of the name.
                    If Form_Glowna.ButtonItem_SzytoKlejona.Checked = True And (txt_kom = ComBox_Komplet.zeszytowa Or txt_kom = ComBox_Komplet.zeszytowa & txtNnawias) And ileS = ComBox_Komplet.zeszytowa Then
                        RysujZnacznikSG_na_nieparzystych(nrp_)
                    End If
                    If Form_Glowna.ButtonItem_SzytoKlejona.Checked = True And (txt_kom = ComBox_Komplet.zeszytowa Or txt_kom = ComBox_Komplet.zeszytowa & txtNnawias) And ileS = ComBox_Komplet.brutto Then
                        RysujZnacznikSG_na_niepelnych(nrp_, Strings.Left(txtSygn, 3))
                    End If
                    ' The cut-marks-on-12 call is made for every binding mode except these five.
                    If Not (Form_Glowna.ButtonItem_KartyPowielone.Checked = True Or Form_Glowna.ButtonItem_KartyPowieloneK.Checked = True Or Form_Glowna.ButtonItem_StronyPowielone.Checked = True Or Form_Glowna.ButtonItem_KlejonaANA.Checked = True Or Form_Glowna.ButtonItem_ZeszytowaANA.Checked = True) Then
                        RysujZnacznikiWycinki_na12(Kompletm)
                    End If
                    If Form_Glowna.ButtonItem_SzytoKlejonaCyfra.Checked = True And txt_kom = ComBox_Komplet.zeszytowa And ileS = ComBox_Komplet.zeszytowa Then
                        RysujZnacznikSG_na_nieparzystych(nrp_)
                    End If

                End If

                'znaczniki lamania krzyzowego na wszystkich arkuszach "B"
                If Form_Glowna.ButtonX_ZnacznikiFalcowanie.Checked = True Then
                    ' Cross-fold marks are drawn only for these three binding modes; each passes
                    ' the row type.
                    If Form_Glowna.ButtonItem_KlejonaAOA.Checked = True Then RysujZnacznikiLamaniaKrzyzowego(ileS)

                    If Form_Glowna.ButtonItem_SzytoKlejona.Checked = True Then RysujZnacznikiLamaniaKrzyzowego(ileS)

                    If Form_Glowna.ButtonItem_ZeszytowaAWA.Checked = True Then RysujZnacznikiLamaniaKrzyzowego(ileS)
                End If

                'znacznik opisu
                If Form_Glowna.ButtonX_ZnacznikiOpis.Checked = True Then
                    ' The description is built from the row's start, name and type, and is added
                    ' only if PrepareOpis left non-empty text.
                    PrzygotujOpis(Form_Glowna.DataGridView_Skladka_M.Item(ColSkladM_Poczatek, Kompletm).Value, Form_Glowna.DataGridView_Skladka_M.Item(ColSkladM_NazwaKomletu, Kompletm).Value, Form_Glowna.DataGridView_Skladka_M.Item(ColSkladM_Komplet, Kompletm).Value)
                    If Not CurrentPageText = "" Then DodajOpis()
                End If

                'znacznik arkusza
                If Form_Glowna.RB_TrybOffsetowy.Value = True AndAlso Form_Glowna.sb_RozmiarMakiety.Checked = True AndAlso Form_Glowna.RB_MakietaNajwyzej.Value = True Then
                    ' Mockup drawn last, on top of the marks, when the topmost option is on; it is
                    ' the counterpart of the earlier call.
                    RysujMakiete(_currentIndex)
                End If

                If Form_Glowna.RB_TrybOffsetowy.Value = False AndAlso Form_Glowna.SB_DodajMakieteCyfra.Value = True AndAlso Form_Glowna.RB_MakietaCyfraNajwyzej.Value = True Then
                    RysujMakiete_cyfra(_currentIndex)
                End If

                'znacznik markibocznej
                RysujZnacznikiMarkiBocznej(_currentIndex)

                'rysowanie obramowania calego brutto
                If Form_Glowna.sb_PokazujArkusz.Value = True Then RysujPasekPoziomy(ImpositionHelper.CurrentPage)

                Dim wymiary = ImpositionHelper.CurrentPage.Dimensions
                ' The boundary limits are computed before the millimetre grid, which is drawn only
                ' when the settings file is loaded.
                SettingsFileWriter.CalculateBoundaryLimits()
                If SettingsFileWriter.IsLoaded Then RysowanieSiatkiMM()

                'dodawanie transparentne tekstu oraz numerów stron
                If Form_Glowna.btn_PreviewTrueM.Checked = False Then
                    ' In stream-preview mode the last cut, the marks (skipped when the mockup size
                    ' is on) and the page numbers are added.
                    RysowanieOstatniejScinki(_currentIndex)
                    If Form_Glowna.sb_RozmiarMakiety.Checked = False Then RysowanieMarek(fsP, fwP)
                    RysowanieNumerowStron(_currentIndex)
                End If

                '/////////////Dodawanie krzyza
                If Not CBool(Form_Glowna.DataGridView_Skladka_M.Item(ColSkladM_Strona_wylaczona, Kompletm).Value) Then
                    ' Cross size is one tenth of the shorter sheet side, in points. Example:
                    ' 210x297 mm gives 21 mm, about 59.5 pt, and each diagonal runs 1.5 sizes
                    ' either side of the centre.
                    Dim rozmiar_krzyza As Single = 0
                    If SettingsFileWriter.SheetWidth > SettingsFileWriter.SheetHeight Then
                        rozmiar_krzyza = CSng(SettingsFileWriter.SheetHeight / 10 * 2.8346456692913384)
                    Else
                        rozmiar_krzyza = CSng(SettingsFileWriter.SheetWidth / 10 * 2.8346456692913384)
                    End If
                    ' The first pair of diagonals is moved 3 pt right and down in SegmentColorD.
                    ' The BorderColor pair is drawn after it, so it lies on top. The line width
                    ' equals the cross size.
                    ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng(SettingsFileWriter.SheetWidth / 2 * 2.8346456692913384 - 1.5 * rozmiar_krzyza + 3), CSng(SettingsFileWriter.SheetHeight / 2 * 2.8346456692913384 - 1.5 * rozmiar_krzyza + 3), CSng(SettingsFileWriter.SheetWidth / 2 * 2.8346456692913384 + 1.5 * rozmiar_krzyza + 3), CSng(SettingsFileWriter.SheetHeight / 2 * 2.8346456692913384 + 1.5 * rozmiar_krzyza + 3), rozmiar_krzyza, SegmentColorD))
                    ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng(SettingsFileWriter.SheetWidth / 2 * 2.8346456692913384 + 1.5 * rozmiar_krzyza + 3), CSng(SettingsFileWriter.SheetHeight / 2 * 2.8346456692913384 - 1.5 * rozmiar_krzyza + 3), CSng(SettingsFileWriter.SheetWidth / 2 * 2.8346456692913384 - 1.5 * rozmiar_krzyza + 3), CSng(SettingsFileWriter.SheetHeight / 2 * 2.8346456692913384 + 1.5 * rozmiar_krzyza + 3), rozmiar_krzyza, SegmentColorD))

                    ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng(SettingsFileWriter.SheetWidth / 2 * 2.8346456692913384 - 1.5 * rozmiar_krzyza), CSng(SettingsFileWriter.SheetHeight / 2 * 2.8346456692913384 - 1.5 * rozmiar_krzyza), CSng(SettingsFileWriter.SheetWidth / 2 * 2.8346456692913384 + 1.5 * rozmiar_krzyza), CSng(SettingsFileWriter.SheetHeight / 2 * 2.8346456692913384 + 1.5 * rozmiar_krzyza), rozmiar_krzyza, BorderColor))
                    ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng(SettingsFileWriter.SheetWidth / 2 * 2.8346456692913384 + 1.5 * rozmiar_krzyza), CSng(SettingsFileWriter.SheetHeight / 2 * 2.8346456692913384 - 1.5 * rozmiar_krzyza), CSng(SettingsFileWriter.SheetWidth / 2 * 2.8346456692913384 - 1.5 * rozmiar_krzyza), CSng(SettingsFileWriter.SheetHeight / 2 * 2.8346456692913384 + 1.5 * rozmiar_krzyza), rozmiar_krzyza, BorderColor))
                End If
                'dodanie strony do dokumentu
                PreviewDocument.Pages.Add(ImpositionHelper.CurrentPage)

                ' In true-preview mode the page goes to the temporary file path; otherwise it goes
                ' to Form_Glowna's output stream for this pass.
                Try
                    If Form_Glowna.btn_PreviewTrueM.Checked = True Then
                        PreviewDocument.Draw(ImpositionHelper.ProgressMessage)
                    Else
                        Try
                            ' The pass index is clamped to 2 before it picks the stream slot, and
                            ' stream-drawing errors are swallowed by the inner Try.
                            If _currentIndex > 2 Then _currentIndex = 2
                            PreviewDocument.Draw(Form_Glowna.outputStreamM(_currentIndex)) '(MemoryStream)
                        Catch ex As Exception
                        End Try

                    End If

                Catch ex As Exception
                    ' A failed file write shows a dialog with the path and row name, then leaves
                    ' the method before the cleanup and Close.
                    SettingsFileWriter.ShowMessageDialog(Messages.txtNie_mozna_poprawnie_zapisac_pliku & vbCrLf & ImpositionHelper.ProgressMessage & vbCrLf & Messages.txtNie_mozna_poprawnie_zapisac_pliku_b & vbCrLf & Form_Glowna.DataGridView_Skladka_M.Item(ColSkladM_NazwaKomletu, Kompletm).Value & vbCrLf & Messages.txtNie_mozna_poprawnie_zapisac_pliku_c & vbCrLf & vbCrLf & Messages.txtNie_mozna_poprawnie_zapisac_pliku_d & vbCrLf & vbCrLf & Messages.txtOstrzezenieWakat, Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "!"c)
                    Exit Sub
                End Try
                ' Counted only after a successful draw.
                ImpositionHelper.CutColumnCount += 1
            Next

            ' The name label is cleared once both passes are done.
            Form_Glowna.Label_nazwa.Text = ""

            Try
                ' Every strona_tmp_*.pdf in BasePath is deleted, including files from earlier
                ' runs. Only DirectoryNotFoundException is caught; other delete errors are not.
                Dim folder As String() = Directory.GetFiles(SettingsFileWriter.BasePath & "\", "strona_tmp_*.pdf")
                For Each Dfile In folder
                    File.Delete(Dfile)
                Next

            Catch ex As DirectoryNotFoundException
                Console.WriteLine(ex.Message)
            End Try
            ' The form closes only on the normal path, after the cleanup.
            Me.Close()
        End Sub

    End Class
End Namespace
