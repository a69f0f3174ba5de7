' Handles two ribbon actions: editing the size of the selected imposition cell and saving the
' settings to a file. The size handler copies the selected column, row and side into the
' Form_NowyRozmiar dialog. It then sets the offset labels and enables or disables the offset
' inputs for the checked layout mode and the cell's position at the sheet edges. It preloads the
' four numeric inputs from the ImpositionHelper arrays and shows the dialog; on OK it recomputes
' and redraws the layout. The save handler writes the settings first, then rebuilds the ribbon
' title and raises the click of one of the tabs.
Imports System.IO
Imports DevComponents.DotNetBar

Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits Office2007RibbonForm

    ''' <summary>
    ''' Does nothing at all when ImpositionHelper.SingleCutMode is True. The dialog is a reused
    ''' instance, so any label or input this handler does not touch keeps the state from its
    ''' previous opening.
    ''' </summary>
    Private Sub UpdateNewSizeFormState(sender As System.Object, e As System.EventArgs) Handles btn_WlasnyRozmiarUzytka.Click
        If Imposition.ImpositionHelper.SingleCutMode = False Then
            ' The side is stored zero-based but shown one-based. Because + binds tighter than & in
            ' VB, wybrana_strona + 1 is added as a number before being joined, so side 0 is
            ' displayed as 1.
            Form_NowyRozmiar.GroupPanel3.Text = Messages.txtTytul + Messages.txtKolumna + " " & wybrana_kolumna & ", " + Messages.txtWiersz + " " & wybrany_wiersz & ", " + Messages.txtStrona + " " & wybrana_strona + 1 & Messages.txtWiersz_

            ' Every later edge test and array lookup reads these dialog copies rather than the
            ' main form's fields.
            Form_NowyRozmiar.biezaca_kolumna = wybrana_kolumna
            Form_NowyRozmiar.biezacy_wiersz = wybrany_wiersz
            Form_NowyRozmiar.biezaca_strona = wybrana_strona

            ' The edge tests compare against the counts in NUD_UzytkiKolumny and
            ' NUD_UzytkiWiersze, so indexes are treated as one-based. With 4 columns, selecting
            ' column 4 disables the column offset, while columns 1 to 3 keep it enabled.
            If ButtonX_Jednostronny.Checked = True Then
                Form_NowyRozmiar.LabelX4.Text = Messages.txtWycinka_PK
                Form_NowyRozmiar.LabelX5.Text = Messages.txtWycinka_PW

                If Form_NowyRozmiar.biezaca_kolumna = NUD_UzytkiKolumny.Value Then
                    Form_NowyRozmiar.LabelX4.Enabled = False ' wycinka P - brak
                    Form_NowyRozmiar.II_Wycinka_K.Enabled = False
                Else
                    Form_NowyRozmiar.LabelX4.Enabled = True
                    Form_NowyRozmiar.II_Wycinka_K.Enabled = True
                End If

                If Form_NowyRozmiar.biezacy_wiersz = NUD_UzytkiWiersze.Value Then
                    Form_NowyRozmiar.LabelX5.Enabled = False ' wycinka P - brak
                    Form_NowyRozmiar.II_Wycinka_W.Enabled = False
                Else
                    Form_NowyRozmiar.LabelX5.Enabled = True
                    Form_NowyRozmiar.II_Wycinka_W.Enabled = True
                End If
            End If

            ' The column label depends on the column compared with half of UsageRows, using / so
            ' the result is a Double. With UsageRows = 5 the threshold is 2.5: columns 1 and 2 get
            ' the PK text and column 3 onward gets LK. This branch never changes whether the
            ' column offset is enabled.
            If ButtonX_DwustronnyNiepelnyB.Checked = True Then
                If Form_NowyRozmiar.biezaca_kolumna <= Imposition.ImpositionHelper.UsageRows / 2 Then
                    Form_NowyRozmiar.LabelX4.Text = Messages.txtWycinka_PK
                    Form_NowyRozmiar.LabelX5.Text = Messages.txtWycinka_PW
                Else
                    Form_NowyRozmiar.LabelX4.Text = Messages.txtWycinka_LK
                    Form_NowyRozmiar.LabelX5.Text = Messages.txtWycinka_PW
                End If

                If Form_NowyRozmiar.biezacy_wiersz = NUD_UzytkiWiersze.Value Then
                    Form_NowyRozmiar.LabelX5.Enabled = False ' wycinka P - brak
                    Form_NowyRozmiar.II_Wycinka_W.Enabled = False
                Else
                    Form_NowyRozmiar.LabelX5.Enabled = True
                    Form_NowyRozmiar.II_Wycinka_W.Enabled = True
                End If
            End If

            ' The row label depends on the row compared with half of UsageColumns. With
            ' UsageColumns = 4, rows 1 and 2 get PW and rows 3 onward get NW. This branch leaves
            ' the column offset text as PK and never changes whether the row offset is enabled.
            If ButtonX_DwustronnyNiepelnyC.Checked = True Then
                If Form_NowyRozmiar.biezacy_wiersz <= Imposition.ImpositionHelper.UsageColumns / 2 Then
                    Form_NowyRozmiar.LabelX4.Text = Messages.txtWycinka_PK
                    Form_NowyRozmiar.LabelX5.Text = Messages.txtWycinka_PW
                Else
                    Form_NowyRozmiar.LabelX4.Text = Messages.txtWycinka_PK
                    Form_NowyRozmiar.LabelX5.Text = Messages.txtWycinka_NW
                End If

                If Form_NowyRozmiar.biezaca_kolumna = NUD_UzytkiKolumny.Value Then
                    Form_NowyRozmiar.LabelX4.Enabled = False ' wycinka P - brak
                    Form_NowyRozmiar.II_Wycinka_K.Enabled = False
                Else
                    Form_NowyRozmiar.LabelX4.Enabled = True
                    Form_NowyRozmiar.II_Wycinka_K.Enabled = True
                End If
            End If

            ' Side 0 uses the same edges as the single-sided mode. Side 1 mirrors the columns: the
            ' column offset gets the LK text and is disabled at column 1 instead of at the last
            ' column. The row rule stays the same on both sides.
            If ButtonX_DwustronnyPelnyB.Checked = True Then
                If Form_NowyRozmiar.biezaca_strona = 0 Then
                    Form_NowyRozmiar.LabelX4.Text = Messages.txtWycinka_PK
                    Form_NowyRozmiar.LabelX5.Text = Messages.txtWycinka_PW

                    If Form_NowyRozmiar.biezaca_kolumna = NUD_UzytkiKolumny.Value Then
                        Form_NowyRozmiar.LabelX4.Enabled = False ' wycinka P - brak
                        Form_NowyRozmiar.II_Wycinka_K.Enabled = False
                    Else
                        Form_NowyRozmiar.LabelX4.Enabled = True
                        Form_NowyRozmiar.II_Wycinka_K.Enabled = True
                    End If

                    If Form_NowyRozmiar.biezacy_wiersz = NUD_UzytkiWiersze.Value Then
                        Form_NowyRozmiar.LabelX5.Enabled = False ' wycinka P - brak
                        Form_NowyRozmiar.II_Wycinka_W.Enabled = False
                    Else
                        Form_NowyRozmiar.LabelX5.Enabled = True
                        Form_NowyRozmiar.II_Wycinka_W.Enabled = True
                    End If
                End If

                ' The mode blocks are separate If statements run in order, so if more than one
                ' mode button were checked, the later block's texts and enabled states would win.
                If Form_NowyRozmiar.biezaca_strona = 1 Then
                    Form_NowyRozmiar.LabelX4.Text = Messages.txtWycinka_LK
                    Form_NowyRozmiar.LabelX5.Text = Messages.txtWycinka_PW
                    If Form_NowyRozmiar.biezaca_kolumna = 1 Then
                        Form_NowyRozmiar.LabelX4.Enabled = False ' wycinka P - brak
                        Form_NowyRozmiar.II_Wycinka_K.Enabled = False
                    Else
                        Form_NowyRozmiar.LabelX4.Enabled = True
                        Form_NowyRozmiar.II_Wycinka_K.Enabled = True
                    End If

                    If Form_NowyRozmiar.biezacy_wiersz = NUD_UzytkiWiersze.Value Then
                        Form_NowyRozmiar.LabelX5.Enabled = False ' wycinka P - brak
                        Form_NowyRozmiar.II_Wycinka_W.Enabled = False
                    Else
                        Form_NowyRozmiar.LabelX5.Enabled = True
                        Form_NowyRozmiar.II_Wycinka_W.Enabled = True
                    End If
                End If
            End If

            ' Side 0 matches the single-sided rules. Side 1 mirrors the rows: the row offset gets
            ' the NW text and is disabled at row 1 instead of at the last row, while the column
            ' rule is unchanged.
            If ButtonX_DwustronnyPelnyC.Checked = True Then
                If Form_NowyRozmiar.biezaca_strona = 0 Then
                    Form_NowyRozmiar.LabelX4.Text = Messages.txtWycinka_PK
                    Form_NowyRozmiar.LabelX5.Text = Messages.txtWycinka_PW

                    If Form_NowyRozmiar.biezaca_kolumna = NUD_UzytkiKolumny.Value Then
                        Form_NowyRozmiar.LabelX4.Enabled = False ' wycinka P - brak
                        Form_NowyRozmiar.II_Wycinka_K.Enabled = False
                    Else
                        Form_NowyRozmiar.LabelX4.Enabled = True
                        Form_NowyRozmiar.II_Wycinka_K.Enabled = True
                    End If

                    If Form_NowyRozmiar.biezacy_wiersz = NUD_UzytkiWiersze.Value Then
                        Form_NowyRozmiar.LabelX5.Enabled = False ' wycinka P - brak
                        Form_NowyRozmiar.II_Wycinka_W.Enabled = False
                    Else
                        Form_NowyRozmiar.LabelX5.Enabled = True
                        Form_NowyRozmiar.II_Wycinka_W.Enabled = True
                    End If
                End If

                If Form_NowyRozmiar.biezaca_strona = 1 Then
                    Form_NowyRozmiar.LabelX4.Text = Messages.txtWycinka_PK
                    Form_NowyRozmiar.LabelX5.Text = Messages.txtWycinka_NW

                    If Form_NowyRozmiar.biezaca_kolumna = NUD_UzytkiKolumny.Value Then
                        Form_NowyRozmiar.LabelX4.Enabled = False ' wycinka P - brak
                        Form_NowyRozmiar.II_Wycinka_K.Enabled = False
                    Else
                        Form_NowyRozmiar.LabelX4.Enabled = True
                        Form_NowyRozmiar.II_Wycinka_K.Enabled = True
                    End If

                    If Form_NowyRozmiar.biezacy_wiersz = 1 Then
                        Form_NowyRozmiar.LabelX5.Enabled = False ' wycinka P - brak
                        Form_NowyRozmiar.II_Wycinka_W.Enabled = False
                    Else
                        Form_NowyRozmiar.LabelX5.Enabled = True
                        Form_NowyRozmiar.II_Wycinka_W.Enabled = True
                    End If
                End If
            End If

            ' The option to apply the change to the marked page is only offered when the file list
            ' grid holds at least one row.
            If DGW_ListaPlikowI.RowCount = 0 Then
                Form_NowyRozmiar.btn_ZaznaczonaStrona.Enabled = False
            Else
                Form_NowyRozmiar.btn_ZaznaczonaStrona.Enabled = True
            End If

            ' Widths and X offsets are indexed by column and side; heights and Y offsets by row
            ' and side. For example, column 2 on side 1 preloads CellWidths(2, 1) and
            ' CellOffsetsX(2, 1).
            Form_NowyRozmiar.II_Kolumna.Value = Imposition.ImpositionHelper.CellWidths(Form_NowyRozmiar.biezaca_kolumna, Form_NowyRozmiar.biezaca_strona)
            Form_NowyRozmiar.II_Wiersz.Value = Imposition.ImpositionHelper.CellHeights(Form_NowyRozmiar.biezacy_wiersz, Form_NowyRozmiar.biezaca_strona)
            Form_NowyRozmiar.II_Wycinka_K.Value = Imposition.ImpositionHelper.CellOffsetsX(Form_NowyRozmiar.biezaca_kolumna, Form_NowyRozmiar.biezaca_strona)
            Form_NowyRozmiar.II_Wycinka_W.Value = Imposition.ImpositionHelper.CellOffsetsY(Form_NowyRozmiar.biezacy_wiersz, Form_NowyRozmiar.biezaca_strona)

            ' The dialog is shown through SettingsFileWriter.ShowFormDialog with this form as
            ' owner. The outcome is then read from the dialog's DialogResult property rather than
            ' from a return value.
            SettingsExport.SettingsFileWriter.ShowFormDialog(Form_NowyRozmiar, Me)
            If Form_NowyRozmiar.DialogResult = Windows.Forms.DialogResult.OK Then
                ' Nothing is recomputed unless the dialog returns OK. The drawing call comes last,
                ' after the rotation, summary and layout recalculation calls, so it works on their
                ' results.
                Oblicz_Obroty()
                Podsumuj_skladke_I_KreatorFalse()

                SettingsExport.SettingsFileWriter.RecalculateLayout()
                rysuj_ctp()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Cancelling the save dialog skips everything. On OK the settings file is written before the
    ''' title or tab changes.
    ''' </summary>
    Private Sub SaveSettingsClick(sender As System.Object, e As System.EventArgs) Handles ButtonItem_ZapiszUstawieniaJako.Click
        If SaveFileDialogUstawienia.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Zapisz_ustawienia(SaveFileDialogUstawienia.FileName)
            ' The open mode is matched by string equality against the localized message texts. If
            ' it matches neither text, the file is still saved but the title and tab stay as they
            ' were.
            If SettingsExport.SettingsFileWriter.CurrentOpenMode = Messages.txtArkuszowa Then
                ' Without a last output path, the title shows only the print area's width and
                ' height texts. With one, it is prefixed by the file name without its extension,
                ' so out\card.pdf contributes card.
                If Imposition.ImpositionHelper.LastOutputPath = "" Then
                    RibbonControl1.TitleText = Messages.txtRozmiar_pola_zadruku + Messages.txtSzerokosc + " " & Imposition.ImpositionHelper.CreatorText + " x " & Messages.txtWysokosc + " " & Imposition.ImpositionHelper.ProducerText
                End If
                If Imposition.ImpositionHelper.LastOutputPath <> "" Then
                    RibbonControl1.TitleText = Messages.txtTytul + Path.GetFileNameWithoutExtension(Imposition.ImpositionHelper.LastOutputPath) + ") - " + Messages.txtRozmiar_pola_zadruku + Messages.txtSzerokosc + " " & Imposition.ImpositionHelper.CreatorText + " x " & Messages.txtWysokosc + " " & Imposition.ImpositionHelper.ProducerText
                End If
                ' RaiseClick fires the tab's click so its handler runs as if the user had clicked
                ' it.
                RibbonTabItem_MULTI.RaiseClick()
            End If
            ' Same title logic as the sheet mode above; it differs only in which tab's click is
            ' raised.
            If SettingsExport.SettingsFileWriter.CurrentOpenMode = Messages.txtSkladanka Then
                If Imposition.ImpositionHelper.LastOutputPath = "" Then
                    RibbonControl1.TitleText = Messages.txtRozmiar_pola_zadruku + Messages.txtSzerokosc + " " & Imposition.ImpositionHelper.CreatorText + " x " & Messages.txtWysokosc + " " & Imposition.ImpositionHelper.ProducerText
                End If
                If Imposition.ImpositionHelper.LastOutputPath <> "" Then
                    RibbonControl1.TitleText = Messages.txtTytul + Path.GetFileNameWithoutExtension(Imposition.ImpositionHelper.LastOutputPath) + ") - " + Messages.txtRozmiar_pola_zadruku + Messages.txtSzerokosc + " " & Imposition.ImpositionHelper.CreatorText + " x " & Messages.txtWysokosc + " " & Imposition.ImpositionHelper.ProducerText
                End If
                RibbonTabItem_IMPOZYCJONER.RaiseClick()
            End If
        End If
    End Sub
End Class
End Namespace
