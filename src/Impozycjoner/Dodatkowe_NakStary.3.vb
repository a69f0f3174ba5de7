' Keeps ten numbered rows of page-range inputs in step and turns them into a grid of page numbers.
' The two ValueChanged handlers enable a row's switch only while its start and end pages are
' equal, then call UpdateControlStates whether or not the form is loaded. Wypelnij_tablice_stron
' reads the same inputs, plus each row's file label and sheet input, to rebuild GridValues with
' one row per input row and one column per page counted in lblIloscStron. Index k in each control
' array and row k of GridValues belong together.
Imports DevComponents.Editors
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls


Namespace Impozycjoner
Partial Public Class Dodatkowe_NakStary
    Inherits Office2007Form

    ''' <summary>
    ''' Handles all ten start-page inputs; once the form is loaded, it compares that row's start and
    ''' end pages to decide the state of the row's switch.
    ''' </summary>
    Private Sub II_Od_strony_ValueChanged_0(ByVal sender As Object, ByVal e As System.EventArgs) Handles II_Od_strony_0.ValueChanged, II_Od_strony_1.ValueChanged, II_Od_strony_2.ValueChanged, II_Od_strony_3.ValueChanged, II_Od_strony_4.ValueChanged, II_Od_strony_5.ValueChanged, II_Od_strony_6.ValueChanged, II_Od_strony_7.ValueChanged, II_Od_strony_8.ValueChanged, II_Od_strony_9.ValueChanged

        If IsLoaded = True Then

            ' The array index is the last character of the sender's control name, converted to
            ' Integer, so this only works while that name ends in a digit from 0 to 9.
            If FromPageInputs(Microsoft.VisualBasic.Right(CType(sender, System.Windows.Forms.Control).Name, 1)).Value = ToPageInputs(Microsoft.VisualBasic.Right(CType(sender, System.Windows.Forms.Control).Name, 1)).Value Then
                AllSwitches(Microsoft.VisualBasic.Right(CType(sender, System.Windows.Forms.Control).Name, 1)).Enabled = True
            Else
                ' A differing range also clears the switch, so when the pages later become equal
                ' again the switch starts unchecked.
                AllSwitches(Microsoft.VisualBasic.Right(CType(sender, System.Windows.Forms.Control).Name, 1)).Enabled = False
                AllSwitches(Microsoft.VisualBasic.Right(CType(sender, System.Windows.Forms.Control).Name, 1)).Value = False
            End If
        End If

        UpdateControlStates()

    End Sub

    Private Sub OnEndPageChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles II_Do_strony_9.ValueChanged, II_Do_strony_8.ValueChanged, II_Do_strony_7.ValueChanged, II_Do_strony_6.ValueChanged, II_Do_strony_5.ValueChanged, II_Do_strony_4.ValueChanged, II_Do_strony_3.ValueChanged, II_Do_strony_2.ValueChanged, II_Do_strony_1.ValueChanged, II_Do_strony_0.ValueChanged

        If IsLoaded = True Then
            ' This is the same test as the start-page handler, but here a differing range only
            ' disables the switch and keeps its value; the grid fill still ignores it because that
            ' fill checks Enabled as well.
            If ToPageInputs(Microsoft.VisualBasic.Right(CType(sender, System.Windows.Forms.Control).Name, 1)).Value = FromPageInputs(Microsoft.VisualBasic.Right(CType(sender, System.Windows.Forms.Control).Name, 1)).Value Then
                AllSwitches(Microsoft.VisualBasic.Right(CType(sender, System.Windows.Forms.Control).Name, 1)).Enabled = True
            Else
                AllSwitches(Microsoft.VisualBasic.Right(CType(sender, System.Windows.Forms.Control).Name, 1)).Enabled = False
            End If
        End If

        UpdateControlStates()


    End Sub

    ''' <summary>
    ''' Rebuilds GridValues from scratch, so it must run again after any input changes;
    ''' lblIloscStron must hold text that CInt can parse.
    ''' </summary>
    Sub Wypelnij_tablice_stron()
        'metoda wypełniająca tablice stronami

        ReDim GridValues(9, CInt(lblIloscStron.Text) - 1)
        Dim x, nrStrony As Integer


        'wyczyszczenie tabeli
        For x = 0 To CInt(lblIloscStron.Text) - 1
            GridValues(0, x) = 0
            GridValues(1, x) = 0
            GridValues(2, x) = 0
            GridValues(3, x) = 0
            GridValues(4, x) = 0
            GridValues(5, x) = 0
            GridValues(6, x) = 0
            GridValues(7, x) = 0
            GridValues(8, x) = 0
            GridValues(9, x) = 0

        Next

        For x = 0 To 9

            ' Rows whose file label is empty are skipped and stay all zeros.
            If FileLabels(x).Text <> Nothing Then

                If FromPageInputs(x).Value <= ToPageInputs(x).Value Then
                    Dim strona As Integer
                    strona = 0

                    ' For an ascending range with the sheet input enabled at 2, pages 3 to 5 and 4
                    ' columns fill columns 1, 2 and 3 with 3, 4 and 5; with only 3 columns the
                    ' third page would land in column 3, so the loop exits.
                    For nrStrony = FromPageInputs(x).Value To ToPageInputs(x).Value

                        If strona + SheetInputs(x).Value - 1 > CInt(lblIloscStron.Text) - 1 Then
                            Exit For
                        End If

                        If SheetInputs(x).Enabled Then
                            GridValues(x, strona + SheetInputs(x).Value - 1) = nrStrony
                        Else
                            GridValues(x, strona) = nrStrony
                        End If

                        strona = strona + 1
                    Next nrStrony


                End If


                If FromPageInputs(x).Value > ToPageInputs(x).Value Then

                    Dim strona As Integer
                    strona = 0

                    ' A descending range counts down, so pages 5 to 3 are written as 5, 4, 3 in
                    ' the same column order.
                    For nrStrony = FromPageInputs(x).Value To ToPageInputs(x).Value Step -1

                        If strona + SheetInputs(x).Value - 1 > CInt(lblIloscStron.Text) - 1 Then
                            Exit For
                        End If

                        If SheetInputs(x).Enabled Then
                            GridValues(x, strona + SheetInputs(x).Value - 1) = nrStrony
                        Else
                            GridValues(x, strona) = nrStrony
                        End If

                        strona = strona + 1
                    Next nrStrony


                End If

                ' Runs after the range fill and overwrites the whole row with the start page,
                ' repeating one page in every column; a disabled switch is ignored even if its
                ' value is still on.
                If AllSwitches(x).Enabled And AllSwitches(x).Value Then

                    For nrStrony = 0 To CInt(lblIloscStron.Text) - 1
                        GridValues(x, nrStrony) = FromPageInputs(x).Value
                    Next nrStrony

                End If

            End If
        Next x

    End Sub


End Class
End Namespace
