' Writes the corrected page geometry from the form's numeric controls into rows of
' Form_Glowna.tabela: either the current row only, or every row whose columns 7 and 8 match
' szer_korekta and wys_korekta to one decimal place. Net sizes go to columns 3 and 4, the same
' sizes in points go to 10 and 11, the crops go to 12–15, and column 16 becomes "Tak". In the
' batch paths, a row that fails the size match has its column 0 value appended to pominiete.
' CanClose tells the caller whether the user confirmed the batch change.
Imports DevComponents.DotNetBar

Namespace Impozycjoner
Partial Public Class Form_Koryguj
    Inherits Office2007Form

    ''' <summary>
    ''' Touches only the row under the grid cursor, so no size match is done and nothing is added to
    ''' pominiete; the current row must exist or CurrentRow.Index fails.
    ''' </summary>
    Private Sub FillCurrentRowFromNumerics()

        Form_Glowna.tabela(3, Form_Glowna.tabela.CurrentRow.Index).Value = NUD_HNetto.Value
        Form_Glowna.tabela(4, Form_Glowna.tabela.CurrentRow.Index).Value = NUD_VNetto.Value
        ' 2.8346456692913384 is 72/25.4, points per millimetre, so a 210 net width is stored as
        ' about 595.28.
        Form_Glowna.tabela(10, Form_Glowna.tabela.CurrentRow.Index).Value = (NUD_HNetto.Value * 2.8346456692913384)
        Form_Glowna.tabela(11, Form_Glowna.tabela.CurrentRow.Index).Value = (NUD_VNetto.Value * 2.8346456692913384)
        Form_Glowna.tabela(12, Form_Glowna.tabela.CurrentRow.Index).Value = NUD_Crop_Hnl.Value
        Form_Glowna.tabela(13, Form_Glowna.tabela.CurrentRow.Index).Value = NUD_Crop_Hnp.Value
        Form_Glowna.tabela(14, Form_Glowna.tabela.CurrentRow.Index).Value = NUD_Crop_Vng.Value
        Form_Glowna.tabela(15, Form_Glowna.tabela.CurrentRow.Index).Value = NUD_Crop_Vnd.Value
        ' Column 16 flags the row as corrected; every write path in this class sets it after the
        ' numeric columns.
        Form_Glowna.tabela(16, Form_Glowna.tabela.CurrentRow.Index).Value = "Tak"

    End Sub

    ''' <summary>
    ''' Runs only when _licenseType contains "Representation" or "MASTER"; otherwise nothing
    ''' changes, including CanClose.
    ''' </summary>
    Private Sub ApplyCorrectionWithWarning2()

        Dim i As Integer = 0

        If InStr(Form_Glowna._licenseType, "Representation") > 0 Or InStr(Form_Glowna._licenseType, "MASTER") > 0 Then
            Ostrzezenie_Symetrycznie.ShowDialog()
            ' A cancelled warning sets CanClose to False without touching any row.
            If Ostrzezenie_Symetrycznie.DialogResult = Windows.Forms.DialogResult.OK Then

                If korekta_symetrycznie = False Then
                    For i = 0 To Form_Glowna.tabela.RowCount - 1
                        ' Both sizes are rounded to one decimal before comparing, so 210.04 and
                        ' 210.0 count as equal while 210.06 does not.
                        If Math.Round(szer_korekta, 1) = Math.Round(Form_Glowna.tabela(7, i).Value, 1) And Math.Round(wys_korekta, 1) = Math.Round(Form_Glowna.tabela(8, i).Value, 1) Then
                            Form_Glowna.tabela(3, i).Value = NUD_HNetto.Value
                            Form_Glowna.tabela(4, i).Value = NUD_VNetto.Value
                            Form_Glowna.tabela(10, i).Value = (NUD_HNetto.Value * 2.8346456692913384)
                            Form_Glowna.tabela(11, i).Value = (NUD_VNetto.Value * 2.8346456692913384)
                            Form_Glowna.tabela(12, i).Value = NUD_Crop_Hnl.Value
                            Form_Glowna.tabela(13, i).Value = NUD_Crop_Hnp.Value
                            Form_Glowna.tabela(14, i).Value = NUD_Crop_Vng.Value
                            Form_Glowna.tabela(15, i).Value = NUD_Crop_Vnd.Value
                            Form_Glowna.tabela(16, i).Value = "Tak"
                        Else
                            ' pominiete keeps growing across calls; each skipped row adds its
                            ' column 0 value and a CRLF.
                            pominiete = pominiete & CStr(Form_Glowna.tabela(0, i).Value) & vbCrLf
                        End If
                    Next
                End If

                If korekta_symetrycznie = True Then
                    For i = 0 To Form_Glowna.tabela.RowCount - 1
                        If Math.Round(szer_korekta, 1) = Math.Round(Form_Glowna.tabela(7, i).Value, 1) And Math.Round(wys_korekta, 1) = Math.Round(Form_Glowna.tabela(8, i).Value, 1) Then
                            ' Column 0 is read as a number, and its parity is compared with the
                            ' current row's, so pages on the same side as the edited page get the
                            ' crops unchanged.
                            If (Form_Glowna.tabela(0, i).Value Mod 2) = (Form_Glowna.tabela(0, Form_Glowna.tabela.CurrentRow.Index).Value Mod 2) Then
                                Form_Glowna.tabela(3, i).Value = NUD_HNetto.Value
                                Form_Glowna.tabela(4, i).Value = NUD_VNetto.Value
                                Form_Glowna.tabela(10, i).Value = (NUD_HNetto.Value * 2.8346456692913384)
                                Form_Glowna.tabela(11, i).Value = (NUD_VNetto.Value * 2.8346456692913384)
                                Form_Glowna.tabela(12, i).Value = NUD_Crop_Hnl.Value
                                Form_Glowna.tabela(13, i).Value = NUD_Crop_Hnp.Value
                                Form_Glowna.tabela(14, i).Value = NUD_Crop_Vng.Value
                                Form_Glowna.tabela(15, i).Value = NUD_Crop_Vnd.Value
                                Form_Glowna.tabela(16, i).Value = "Tak"
                            Else
                                ' Pages on the opposite side get the horizontal crops mirrored: 12
                                ' takes Hnp and 13 takes Hnl, while the vertical crops keep their
                                ' order.
                                Form_Glowna.tabela(3, i).Value = NUD_HNetto.Value
                                Form_Glowna.tabela(4, i).Value = NUD_VNetto.Value
                                Form_Glowna.tabela(10, i).Value = (NUD_HNetto.Value * 2.8346456692913384)
                                Form_Glowna.tabela(11, i).Value = (NUD_VNetto.Value * 2.8346456692913384)
                                Form_Glowna.tabela(12, i).Value = NUD_Crop_Hnp.Value
                                Form_Glowna.tabela(13, i).Value = NUD_Crop_Hnl.Value
                                Form_Glowna.tabela(14, i).Value = NUD_Crop_Vng.Value
                                Form_Glowna.tabela(15, i).Value = NUD_Crop_Vnd.Value
                                Form_Glowna.tabela(16, i).Value = "Tak"
                            End If
                        Else
                            pominiete = pominiete & CStr(Form_Glowna.tabela(0, i).Value) & vbCrLf
                        End If
                    Next
                End If
                ' Set only after the confirmed dialog, so the caller may close the form.
                CanClose = True
            Else
                CanClose = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Applies the correction only when the odd-pages option is checked.
    ''' </summary>
    Private Sub ApplyOddPagesCorrection()

        Dim i As Integer = 0

        If rb_StronyNieparzyste.Checked = True Then
            For i = 0 To Form_Glowna.tabela.RowCount - 1
                ' Row indexes 0, 2, 4… are taken as odd pages 1, 3, 5…; odd-index rows are neither
                ' changed nor listed in pominiete.
                If (i Mod 2) = 0 Then
                    If Math.Round(szer_korekta, 1) = Math.Round(Form_Glowna.tabela(7, i).Value, 1) And Math.Round(wys_korekta, 1) = Math.Round(Form_Glowna.tabela(8, i).Value, 1) Then
                        Form_Glowna.tabela(3, i).Value = NUD_HNetto.Value
                        Form_Glowna.tabela(4, i).Value = NUD_VNetto.Value
                        Form_Glowna.tabela(10, i).Value = (NUD_HNetto.Value * 2.8346456692913384)
                        Form_Glowna.tabela(11, i).Value = (NUD_VNetto.Value * 2.8346456692913384)
                        Form_Glowna.tabela(12, i).Value = NUD_Crop_Hnl.Value
                        Form_Glowna.tabela(13, i).Value = NUD_Crop_Hnp.Value
                        Form_Glowna.tabela(14, i).Value = NUD_Crop_Vng.Value
                        Form_Glowna.tabela(15, i).Value = NUD_Crop_Vnd.Value
                        Form_Glowna.tabela(16, i).Value = "Tak"
                    Else
                        ' Only even-index rows whose size differs are reported as skipped.
                        pominiete = pominiete & CStr(Form_Glowna.tabela(0, i).Value) & vbCrLf
                    End If
                End If
            Next
        End If

    End Sub

End Class
End Namespace
