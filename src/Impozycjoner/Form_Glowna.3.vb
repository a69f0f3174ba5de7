' Declares grid column, layout, progress and button fields for the main form, plus a routine that
' refreshes which file-list menu items and imposition buttons are usable. The menu logic runs only
' when ImpositionHelper.ReverseOrder is True and SingleCutMode is False. It first enables a fixed
' set of items, then disables subsets based on how many rows of tabela are selected and on the
' values in columns 6 and 17 of the current row. Button and label visibility is set in every case,
' based only on whether tabela has any rows.
Imports DevComponents.DotNetBar
Imports DevComponents.Editors
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.DotNetBar.SuperGrid
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Runtime.Serialization.Formatters.Binary
Imports Microsoft.VisualBasic.Logging
Imports System.Runtime.InteropServices.Marshal
Imports System.Security.Permissions
Imports O2S.Components.PDFRender4NET
Imports ceTe.DynamicPDF
Imports Imposition
Imports SettingsExport

Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' WithEvents lets handlers declared elsewhere with Handles bind to these column objects; the
    ''' _I fields shown here share their name stems with the _M fields below.
    ''' </summary>
    Friend WithEvents Crop_Vng_TB_NAZWA_I As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Crop_Vnd_TB_NAZWA_I As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TB_zmieniony_I As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Weryfikacja_I As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RotatePage_I As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDFX_I As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDFX_visible_I As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The _M columns repeat the _I name stems, with a few extra stems such as Strona_PDF2, Uzyty
    ''' and the tempH/tempV point columns.
    ''' </summary>
    Friend WithEvents Strona_PDF2_M As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nazwa_pliku_Bez_path2_M As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents Szerokosc_PDF_w_mm2_M As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Wysokosc_PDF_w_mm2_M As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents IloscStron_W_PDF2_M As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents Nazwa_full2_M As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Szer_PDF_w_pt2_M As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Wys_PDF_w_pt2_M As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Uzyty_M As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents tempH_TB_pt_NAZWA_M As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tempV_TB_pt_NAZWA_M As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents Crop_Hnl_TB_NAZWA_M As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Crop_Hnp_TB_NAZWA_M As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Crop_Vng_TB_NAZWA_M As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Crop_Vnd_TB_NAZWA_M As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TB_zmieniony_M As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Weryfikacja_M As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RotatePage_M As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDFX_M As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDFX_visible_M As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents TLP As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CP As DevComponents.DotNetBar.Controls.CircularProgress
    Friend WithEvents ButtonX_SpadySymetryczne As DevComponents.DotNetBar.ButtonX


    ''' <summary>
    ''' Takes no arguments and returns nothing; its only effects are on the Enabled, Visible and
    ''' Text properties of the menu items, buttons and label it touches.
    ''' </summary>
    Public Sub ZmienMenu_DGW_ListaPlikow()


        ' When either condition fails, the menu items keep whatever state an earlier call left
        ' them in, and only the button and label block at the end runs.
        If ImpositionHelper.ReverseOrder = True Then
            If ImpositionHelper.SingleCutMode = False Then


                ' Every item is reset to enabled first so that items disabled by an earlier
                ' selection are restored; the checks below only ever switch items off.
                KorygujToolStripMenuItem.Enabled = True
                Item_EdytujWiersz.Enabled = True
                Item_ZamienPlik.Enabled = True
                Item_OtworzAcrobat.Enabled = True
                Ustaw_parametry_uzytka.Enabled = True
                Item_WierszPrzed.Enabled = True
                Item_WierszPo.Enabled = True
                Item_WstawPilkPO.Enabled = True
                Item_WstawPlikPRZED.Enabled = True
                Item_UsunStronyZPlikiem.Enabled = True
                Item_UsunWiersz.Enabled = True
                Item_SzerokoscWysokosc.Enabled = True
                Item_AutoWypelnianiePelne.Enabled = True
                Item_ZaznaczNieujete.Enabled = True
                Item_ZaznaczUjete.Enabled = True
                Item_ZapiszZaznaczone.Enabled = True


                ' The full auto-fill item is shown only when the current open mode matches the
                ' looked-up string; otherwise it is hidden but still enabled.
                If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
                    Item_AutoWypelnianiePelne.Visible = True
                Else
                    Item_AutoWypelnianiePelne.Visible = False
                End If


                ' With several rows selected, actions that work on a single row are switched off,
                ' while insert, delete-row and selection items stay on.
                If tabela.SelectedRows.Count > 1 Then
                    KorygujToolStripMenuItem.Enabled = False
                    Item_OtworzAcrobat.Enabled = False
                    Item_ZamienPlik.Enabled = False
                    Ustaw_parametry_uzytka.Enabled = False
                    Item_UsunStronyZPlikiem.Enabled = False

                End If

                ' With zero selected rows neither branch runs, so all items stay enabled and
                ' Label_nazwa keeps its previous text.
                If tabela.SelectedRows.Count > 1 Then
                    Label_nazwa.Text = ""
                    For ImpositionHelper.PageIndexC = 0 To 1
                        For ImpositionHelper.PageIndexA = 1 To ImpositionHelper.UsageColumns
                            For ImpositionHelper.PageIndexB = 1 To ImpositionHelper.UsageRows
                            Next
                        Next
                    Next
                ElseIf tabela.SelectedRows.Count = 1 Then
                    ' The label text comes from column 6 of CurrentRow, the row with the focus
                    ' cell, not read from SelectedRows.
                    Label_nazwa.Text = tabela.Item(6, tabela.CurrentRow.Index).Value


                    For ImpositionHelper.PageIndexC = 0 To 1
                        For ImpositionHelper.PageIndexA = 1 To ImpositionHelper.UsageColumns
                            For ImpositionHelper.PageIndexB = 1 To ImpositionHelper.UsageRows
                            Next
                        Next
                    Next
                    ' A positive value in column 17 disables the correct, Acrobat, full auto-fill
                    ' and save-selected items. For example, a value of 2 turns off those four
                    ' while replace-file stays on.
                    If tabela.Item(17, tabela.CurrentRow.Index).Value > 0 Then


                        KorygujToolStripMenuItem.Enabled = False
                        Item_OtworzAcrobat.Enabled = False
                        Item_AutoWypelnianiePelne.Enabled = False
                        Item_ZapiszZaznaczone.Enabled = False


                    End If
                    ' An empty column 6 value disables the actions that need that value, and
                    ' Label_nazwa is then blank. The check runs after the column 17 check, and
                    ' both can disable the same items.
                    If tabela.Item(6, tabela.CurrentRow.Index).Value = "" Then

                        KorygujToolStripMenuItem.Enabled = False
                        Item_OtworzAcrobat.Enabled = False
                        Ustaw_parametry_uzytka.Enabled = False
                        Item_UsunStronyZPlikiem.Enabled = False

                    End If
                End If
            End If
        End If

        ' An empty grid hides both imposition buttons and the name label; any row count above zero
        ' shows all three. This check does not depend on the mode flags above.
        If tabela.RowCount = 0 Then
            Button_WykonajImpozycje_TrybTabelaKolejno.Visible = False
            Button_WykonajImpozycje_TrybTabelaStos.Visible = False
            Label_nazwa.Visible = False
        Else
            Button_WykonajImpozycje_TrybTabelaKolejno.Visible = True
            Button_WykonajImpozycje_TrybTabelaStos.Visible = True
            Label_nazwa.Visible = True
        End If


    End Sub

End Class
End Namespace
