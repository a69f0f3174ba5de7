' A dialog that sets how many times the listed files are repeated, either by hand in NUD_Strona or
' automatically when the sb_IloscAuto switch is on. Oblicz_Ilosc_powtorzen reads the file count
' from Form_Glowna's grid, the slots per sheet (columns times rows) and the print mode buttons,
' then writes the result into NUD_Strona. It runs on Load and whenever the switch turns on. OK and
' Cancel only set DialogResult and close the dialog.
Imports DevComponents.DotNetBar

Namespace Impozycjoner
Public Class Form_Powielanie


    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Form_Powielanie_Load(sender As Object, e As EventArgs) Handles Me.Load
        Call SettingsExport.SettingsFileWriter.ApplyTheme(Me)


        ' The manual field is disabled while auto mode is on, so the computed value is shown but
        ' cannot be edited. The switch handler applies the same rule.
        NUD_Strona.Enabled = Not sb_IloscAuto.Value
        If sb_IloscAuto.Value Then

            Call Oblicz_Ilosc_powtorzen()

        End If
    End Sub

    Private Sub Form_Powielanie_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        NUD_Strona.Focus()
    End Sub

    Private Sub sb_IloscAuto_ValueChanged(sender As Object, e As EventArgs) Handles sb_IloscAuto.ValueChanged
        NUD_Strona.Enabled = Not sb_IloscAuto.Value

        If sb_IloscAuto.Value Then

            Call Oblicz_Ilosc_powtorzen()

        End If
    End Sub

    ''' <summary>
    ''' Uses integer division throughout and never returns less than 1. With an empty grid, or with
    ''' no mode button checked, NUD_Strona is left unchanged.
    ''' </summary>
    Public Sub Oblicz_Ilosc_powtorzen()

        With Form_Glowna.DGW_ListaPlikowI

            If .Rows.Count > 0 Then


                If Form_Glowna.ButtonX_Jednostronny.Checked Then
                    ' Single-sided: 3×4 = 12 slots with 5 files gives 12 \ 5 = 2.
                    If Form_Glowna.NUD_UzytkiKolumny.Value * Form_Glowna.NUD_UzytkiWiersze.Value <= .Rows.Count Then
                        NUD_Strona.Value = 1
                    ElseIf Form_Glowna.NUD_UzytkiKolumny.Value * Form_Glowna.NUD_UzytkiWiersze.Value > .Rows.Count Then

                        NUD_Strona.Value = CLng(Form_Glowna.NUD_UzytkiKolumny.Value * Form_Glowna.NUD_UzytkiWiersze.Value) \ .Rows.Count

                    End If

                ElseIf Form_Glowna.ButtonX_DwustronnyPelnyB.Checked Or Form_Glowna.ButtonX_DwustronnyPelnyC.Checked Then

                    ' Full duplex compares slots with half the files, rounded up when the count is
                    ' odd: 8 slots with 5 files gives 8 \ 3 = 2.
                    If Form_Glowna.NUD_UzytkiKolumny.Value * Form_Glowna.NUD_UzytkiWiersze.Value <= .Rows.Count \ 2 Then

                        NUD_Strona.Value = 1
                    ElseIf Form_Glowna.NUD_UzytkiKolumny.Value * Form_Glowna.NUD_UzytkiWiersze.Value > .Rows.Count \ 2 Then

                        If .Rows.Count Mod 2 = 0 Then

                            NUD_Strona.Value = CLng(Form_Glowna.NUD_UzytkiKolumny.Value * Form_Glowna.NUD_UzytkiWiersze.Value) \ (.Rows.Count \ 2)

                        End If
                        If .Rows.Count Mod 2 <> 0 Then

                            NUD_Strona.Value = CLng(Form_Glowna.NUD_UzytkiKolumny.Value * Form_Glowna.NUD_UzytkiWiersze.Value) \ (.Rows.Count \ 2 + 1)

                        End If
                    End If

                ElseIf Form_Glowna.ButtonX_DwustronnyNiepelnyB.Checked Or Form_Glowna.ButtonX_DwustronnyNiepelnyC.Checked Then

                    ' Partial duplex uses half the slots: 12 slots with 6 files gives 6 \ 3 = 2.
                    If CLng(Form_Glowna.NUD_UzytkiKolumny.Value * Form_Glowna.NUD_UzytkiWiersze.Value) \ 2 <= .Rows.Count \ 2 Then

                        NUD_Strona.Value = 1
                    ElseIf CLng(Form_Glowna.NUD_UzytkiKolumny.Value * Form_Glowna.NUD_UzytkiWiersze.Value) \ 2 > .Rows.Count \ 2 Then

                        If .Rows.Count Mod 2 = 0 Then

                            NUD_Strona.Value = CLng(Form_Glowna.NUD_UzytkiKolumny.Value * Form_Glowna.NUD_UzytkiWiersze.Value) \ 2 \ (.Rows.Count \ 2)

                        End If
                        If .Rows.Count Mod 2 <> 0 Then

                            NUD_Strona.Value = CLng(Form_Glowna.NUD_UzytkiKolumny.Value * Form_Glowna.NUD_UzytkiWiersze.Value) \ 2 \ (.Rows.Count \ 2 + 1)

                        End If

                    End If

                End If

            End If

        End With

    End Sub
End Class
End Namespace
