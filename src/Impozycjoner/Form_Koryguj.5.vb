' Applies the crop and net-size values entered on this form to matching rows of
' Form_Glowna.tabela, using one of three row selections: even pages, odd pages, or a confirmed
' pass with optional mirroring. A row is changed only when its sizes in columns 7 and 8, rounded
' to one decimal, equal szer_korekta and wys_korekta. Rows that fail that test have their column 0
' value appended to pominiete. The methods share that accumulator and the form's NUD_ controls,
' and they rely on plik_korekta, szer_korekta and wys_korekta being set beforehand.
Imports System.IO, System.CodeDom.Compiler, Microsoft.Win32, System.Threading, System.Globalization
Imports DevComponents.DotNetBar
Namespace Impozycjoner
Partial Public Class Form_Koryguj
    Inherits Office2007Form

    ''' <summary>
    ''' Runs only when the even-pages option is checked, and acts on rows at odd zero-based indices
    ''' (the second, fourth and so on). Only the size test decides whether one of those rows is
    ''' changed; column 6 is not compared here.
    ''' </summary>
    Private Sub ApplyEvenPagesCorrection()
        Dim i As Integer
        i = 0
        If rb_StronyParzyste.Checked = True Then
            For i = 0 To Form_Glowna.tabela.RowCount - 1
                If i Mod 2 = 1 Then
                    ' Both sides are rounded to one decimal before comparing, so 210.04 and 209.96
                    ' both become 210.0 and match.
                    If Math.Round(szer_korekta, 1) = Math.Round(Form_Glowna.tabela.Item(7, i).Value, 1) And Math.Round(wys_korekta, 1) = Math.Round(Form_Glowna.tabela.Item(8, i).Value, 1) Then
                        Form_Glowna.tabela.Item(3, i).Value = NUD_HNetto.Value
                        Form_Glowna.tabela.Item(4, i).Value = NUD_VNetto.Value
                        ' Converts millimetres to points (72 points per 25.4 mm), so 210 mm
                        ' becomes about 595.28.
                        Form_Glowna.tabela.Item(10, i).Value = CDbl(NUD_HNetto.Value) * (72 / 25.4)
                        Form_Glowna.tabela.Item(11, i).Value = CDbl(NUD_VNetto.Value) * (72 / 25.4)
                        Form_Glowna.tabela.Item(12, i).Value = NUD_Crop_Hnl.Value
                        Form_Glowna.tabela.Item(13, i).Value = NUD_Crop_Hnp.Value
                        Form_Glowna.tabela.Item(14, i).Value = NUD_Crop_Vng.Value
                        Form_Glowna.tabela.Item(15, i).Value = NUD_Crop_Vnd.Value
                        Form_Glowna.tabela.Item(16, i).Value = "Kadrowanie"
                    Else
                        ' pominiete is only appended to here, never cleared, so earlier entries
                        ' stay unless the caller resets it.
                        pominiete = pominiete & CStr(Form_Glowna.tabela.Item(0, i).Value) & ", "
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Works only when _licenseType contains one of the two listed strings; otherwise nothing is
    ''' changed and CanClose keeps its previous value.
    ''' </summary>
    Private Sub ApplyCorrectionWithWarning()
        Dim i As Integer
        i = 0
        If InStr(Form_Glowna._licenseType, "Pełna") > 0 Or InStr(Form_Glowna._licenseType, "Demonstracyjna") > 0 Then
            ' The confirmation dialog is modal, so its DialogResult is read only after the user
            ' closes it.
            Ostrzezenie_Symetrycznie.ShowDialog()
            If Ostrzezenie_Symetrycznie.DialogResult = Windows.Forms.DialogResult.OK Then
                ' Without symmetry, every row from the same file (column 6) that passes the size
                ' test gets the entered values unchanged.
                If Not korekta_symetrycznie Then
                    For i = 0 To Form_Glowna.tabela.RowCount - 1
                        If Form_Glowna.tabela.Item(6, i).Value = plik_korekta Then
                            If Math.Round(szer_korekta, 1) = Math.Round(Form_Glowna.tabela.Item(7, i).Value, 1) And Math.Round(wys_korekta, 1) = Math.Round(Form_Glowna.tabela.Item(8, i).Value, 1) Then
                                Form_Glowna.tabela.Item(3, i).Value = NUD_HNetto.Value
                                Form_Glowna.tabela.Item(4, i).Value = NUD_VNetto.Value
                                Form_Glowna.tabela.Item(10, i).Value = CDbl(NUD_HNetto.Value) * (72 / 25.4)
                                Form_Glowna.tabela.Item(11, i).Value = CDbl(NUD_VNetto.Value) * (72 / 25.4)
                                Form_Glowna.tabela.Item(12, i).Value = NUD_Crop_Hnl.Value
                                Form_Glowna.tabela.Item(13, i).Value = NUD_Crop_Hnp.Value
                                Form_Glowna.tabela.Item(14, i).Value = NUD_Crop_Vng.Value
                                Form_Glowna.tabela.Item(15, i).Value = NUD_Crop_Vnd.Value
                                Form_Glowna.tabela.Item(16, i).Value = "Kadrowanie"
                            Else
                                pominiete = pominiete & CStr(Form_Glowna.tabela.Item(0, i).Value) & ", "
                            End If
                        End If
                    Next
                End If
                ' With symmetry, the parity of column 0 in each row is compared with the parity of
                ' the current row's column 0.
                If korekta_symetrycznie Then
                    For i = 0 To Form_Glowna.tabela.RowCount - 1
                        If Form_Glowna.tabela.Item(6, i).Value = plik_korekta Then
                            If Math.Round(szer_korekta, 1) = Math.Round(Form_Glowna.tabela.Item(7, i).Value, 1) And Math.Round(wys_korekta, 1) = Math.Round(Form_Glowna.tabela.Item(8, i).Value, 1) Then
                                ' Rows with the same parity as the current row get the left and
                                ' right crops as entered.
                                If Form_Glowna.tabela.Item(0, i).Value Mod 2 = Form_Glowna.tabela.Item(0, Form_Glowna.tabela.CurrentRow.Index).Value Mod 2 Then
                                    Form_Glowna.tabela.Item(3, i).Value = NUD_HNetto.Value
                                    Form_Glowna.tabela.Item(4, i).Value = NUD_VNetto.Value
                                    Form_Glowna.tabela.Item(10, i).Value = CDbl(NUD_HNetto.Value) * (72 / 25.4)
                                    Form_Glowna.tabela.Item(11, i).Value = CDbl(NUD_VNetto.Value) * (72 / 25.4)
                                    Form_Glowna.tabela.Item(12, i).Value = NUD_Crop_Hnl.Value
                                    Form_Glowna.tabela.Item(13, i).Value = NUD_Crop_Hnp.Value
                                    Form_Glowna.tabela.Item(14, i).Value = NUD_Crop_Vng.Value
                                    Form_Glowna.tabela.Item(15, i).Value = NUD_Crop_Vnd.Value
                                    Form_Glowna.tabela.Item(16, i).Value = "Kadrowanie"
                                Else
                                    ' Rows of the other parity get columns 12 and 13 swapped,
                                    ' which mirrors the horizontal crops; vertical crops are
                                    ' copied unchanged. For example, if the current row shows 3, a
                                    ' row showing 4 gets NUD_Crop_Hnp in column 12.
                                    Form_Glowna.tabela.Item(3, i).Value = NUD_HNetto.Value
                                    Form_Glowna.tabela.Item(4, i).Value = NUD_VNetto.Value
                                    Form_Glowna.tabela.Item(10, i).Value = CDbl(NUD_HNetto.Value) * (72 / 25.4)
                                    Form_Glowna.tabela.Item(11, i).Value = CDbl(NUD_VNetto.Value) * (72 / 25.4)
                                    Form_Glowna.tabela.Item(12, i).Value = NUD_Crop_Hnp.Value
                                    Form_Glowna.tabela.Item(13, i).Value = NUD_Crop_Hnl.Value
                                    Form_Glowna.tabela.Item(14, i).Value = NUD_Crop_Vng.Value
                                    Form_Glowna.tabela.Item(15, i).Value = NUD_Crop_Vnd.Value
                                    Form_Glowna.tabela.Item(16, i).Value = "Kadrowanie"
                                End If
                            Else
                                pominiete = pominiete & CStr(Form_Glowna.tabela.Item(0, i).Value) & ", "
                            End If
                        End If
                    Next
                End If
                ' CanClose is set only after OK; Cancel sets it to False, which tells the caller
                ' to keep the form open.
                CanClose = True
            Else
                CanClose = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Counterpart to the even-pages pass for rows at even zero-based indices (the first, third and
    ''' so on). Unlike ApplyEvenPagesCorrection, it also requires column 6 to equal plik_korekta.
    ''' </summary>
    Private Sub kor_nieparzyste()
        Dim i As Integer
        i = 0
        If rb_StronyNieparzyste.Checked = True Then
            For i = 0 To Form_Glowna.tabela.RowCount - 1
                If Form_Glowna.tabela.Item(6, i).Value = plik_korekta Then
                    ' The test uses the grid index i, not the value in column 0, so a sorted or
                    ' filtered grid changes which pages are hit.
                    If i Mod 2 = 0 Then
                        If Math.Round(szer_korekta, 1) = Math.Round(Form_Glowna.tabela.Item(7, i).Value, 1) And Math.Round(wys_korekta, 1) = Math.Round(Form_Glowna.tabela.Item(8, i).Value, 1) Then
                            Form_Glowna.tabela.Item(3, i).Value = NUD_HNetto.Value
                            Form_Glowna.tabela.Item(4, i).Value = NUD_VNetto.Value
                            Form_Glowna.tabela.Item(10, i).Value = CDbl(NUD_HNetto.Value) * (72 / 25.4)
                            Form_Glowna.tabela.Item(11, i).Value = CDbl(NUD_VNetto.Value) * (72 / 25.4)
                            Form_Glowna.tabela.Item(12, i).Value = NUD_Crop_Hnl.Value
                            Form_Glowna.tabela.Item(13, i).Value = NUD_Crop_Hnp.Value
                            Form_Glowna.tabela.Item(14, i).Value = NUD_Crop_Vng.Value
                            Form_Glowna.tabela.Item(15, i).Value = NUD_Crop_Vnd.Value
                            Form_Glowna.tabela.Item(16, i).Value = "Kadrowanie"
                        Else
                            ' Only rows from the matching file whose sizes differ are reported;
                            ' rows from other files are skipped without a record.
                            pominiete = pominiete & CStr(Form_Glowna.tabela.Item(0, i).Value) & ", "
                        End If
                    End If
                End If
            Next
        End If
    End Sub

End Class
End Namespace
