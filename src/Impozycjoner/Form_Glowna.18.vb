' Renumbers and recolours the rows of DGW_ListaPlikowI, then refreshes the summary labels and the
' list of distinct source files from the grid's contents. In one mode combination it first
' rewrites column 9 of every row: it resets each row to one looked-up text, then stamps another
' text on each row referenced by the seven three-dimensional arrays in GridLabelModule. A single
' pass over the rows then sets numbering, status colours, size-mismatch colours and a count in
' SettingsFileWriter.LastIndex. PageIndexA and LastIndex are shared fields rather than locals, so
' other code sees their values change while this runs.
Imports SettingsExport
Imports Imposition
Imports LabelGridLayout

Namespace Impozycjoner
    Partial Public Class Form_Glowna
        Inherits DevComponents.DotNetBar.Office2007RibbonForm

        Sub PrzenumerujI()
            ' If My.Settings.Zestaw is neither 1 nor 2, MojKolor keeps its default Color.Empty
            ' value, and every cell coloured with it below gets that value.
            Dim MojKolor As Color
            If My.Settings.Zestaw = 1 Then
                MojKolor = Color1
            End If
            If My.Settings.Zestaw = 2 Then
                MojKolor = Color2
            End If
            ' Both operands of And are evaluated, with no short-circuit. Unless both conditions
            ' hold, column 9 keeps whatever values it already had, and the counting at 112 works
            ' on those values.
            If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) And ImpositionHelper.SingleCutMode = True Then
                ' Every row is reset first, so a row that no array references any more loses its
                ' earlier mark.
                For wiersz = 0 To DGW_ListaPlikowI.Rows.Count - 1
                    DGW_ListaPlikowI.Item(9, wiersz).Value = Resources2.StringTable.LookupText(56794)
                Next
                ' Each array holds 1-based row numbers in slot 0 of its third dimension, and 0
                ' marks an empty cell. For example, FirstLevel(0, 1, 0) = 3 marks grid row index
                ' 2. A number larger than the row count would index past the grid.
                For wiersz = 0 To GridLabelModule.FirstLevel.GetLength(0) - 1
                    For kolumna = 0 To GridLabelModule.FirstLevel.GetLength(1) - 1
                        If GridLabelModule.FirstLevel(wiersz, kolumna, 0) > 0 Then DGW_ListaPlikowI.Item(9, GridLabelModule.FirstLevel(wiersz, kolumna, 0) - 1).Value = Resources2.StringTable.LookupText(17214)
                    Next
                Next
                ' The other arrays follow the same 1-based convention. Every hit writes the same
                ' text, so the order in which the arrays are walked does not change the result.
                For wiersz = 0 To GridLabelModule.Group2Counts.GetLength(0) - 1
                    For kolumna = 0 To GridLabelModule.Group2Counts.GetLength(1) - 1
                        If GridLabelModule.Group2Counts(wiersz, kolumna, 0) > 0 Then DGW_ListaPlikowI.Item(9, GridLabelModule.Group2Counts(wiersz, kolumna, 0) - 1).Value = Resources2.StringTable.LookupText(17214)
                    Next
                Next
                For wiersz = 0 To GridLabelModule.Group3Counts.GetLength(0) - 1
                    For kolumna = 0 To GridLabelModule.Group3Counts.GetLength(1) - 1
                        If GridLabelModule.Group3Counts(wiersz, kolumna, 0) > 0 Then DGW_ListaPlikowI.Item(9, GridLabelModule.Group3Counts(wiersz, kolumna, 0) - 1).Value = Resources2.StringTable.LookupText(17214)
                    Next
                Next
                For wiersz = 0 To GridLabelModule.FourthLevel.GetLength(0) - 1
                    For kolumna = 0 To GridLabelModule.FourthLevel.GetLength(1) - 1
                        If GridLabelModule.FourthLevel(wiersz, kolumna, 0) > 0 Then DGW_ListaPlikowI.Item(9, GridLabelModule.FourthLevel(wiersz, kolumna, 0) - 1).Value = Resources2.StringTable.LookupText(17214)
                    Next
                Next
                For wiersz = 0 To GridLabelModule.FifthLevel.GetLength(0) - 1
                    For kolumna = 0 To GridLabelModule.FifthLevel.GetLength(1) - 1
                        If GridLabelModule.FifthLevel(wiersz, kolumna, 0) > 0 Then DGW_ListaPlikowI.Item(9, GridLabelModule.FifthLevel(wiersz, kolumna, 0) - 1).Value = Resources2.StringTable.LookupText(17214)
                    Next
                Next
                For wiersz = 0 To GridLabelModule.Group6Counts.GetLength(0) - 1
                    For kolumna = 0 To GridLabelModule.Group6Counts.GetLength(1) - 1
                        If GridLabelModule.Group6Counts(wiersz, kolumna, 0) > 0 Then DGW_ListaPlikowI.Item(9, GridLabelModule.Group6Counts(wiersz, kolumna, 0) - 1).Value = Resources2.StringTable.LookupText(17214)
                    Next
                Next
                For wiersz = 0 To GridLabelModule.Group7Counts.GetLength(0) - 1
                    For kolumna = 0 To GridLabelModule.Group7Counts.GetLength(1) - 1
                        If GridLabelModule.Group7Counts(wiersz, kolumna, 0) > 0 Then DGW_ListaPlikowI.Item(9, GridLabelModule.Group7Counts(wiersz, kolumna, 0) - 1).Value = Resources2.StringTable.LookupText(17214)
                    Next
                Next
                ' Slot 1 of each array is read only when side borders or the extra layer B is
                ' enabled. Without either flag, rows listed only in slot 1 keep the reset text
                ' from 19.
                If GridLabelModule.ShowSideBorders = True Or GridLabelModule.ExtraLayerEnabledB = True Then
                    For wiersz = 0 To GridLabelModule.FirstLevel.GetLength(0) - 1
                        For kolumna = 0 To GridLabelModule.FirstLevel.GetLength(1) - 1
                            If GridLabelModule.FirstLevel(wiersz, kolumna, 1) > 0 Then DGW_ListaPlikowI.Item(9, GridLabelModule.FirstLevel(wiersz, kolumna, 1) - 1).Value = Resources2.StringTable.LookupText(17214)
                        Next
                    Next
                    For wiersz = 0 To GridLabelModule.Group2Counts.GetLength(0) - 1
                        For kolumna = 0 To GridLabelModule.Group2Counts.GetLength(1) - 1
                            If GridLabelModule.Group2Counts(wiersz, kolumna, 1) > 0 Then DGW_ListaPlikowI.Item(9, GridLabelModule.Group2Counts(wiersz, kolumna, 1) - 1).Value = Resources2.StringTable.LookupText(17214)
                        Next
                    Next
                    For wiersz = 0 To GridLabelModule.Group3Counts.GetLength(0) - 1
                        For kolumna = 0 To GridLabelModule.Group3Counts.GetLength(1) - 1
                            If GridLabelModule.Group3Counts(wiersz, kolumna, 1) > 0 Then DGW_ListaPlikowI.Item(9, GridLabelModule.Group3Counts(wiersz, kolumna, 1) - 1).Value = Resources2.StringTable.LookupText(17214)
                        Next
                    Next
                    For wiersz = 0 To GridLabelModule.FourthLevel.GetLength(0) - 1
                        For kolumna = 0 To GridLabelModule.FourthLevel.GetLength(1) - 1
                            If GridLabelModule.FourthLevel(wiersz, kolumna, 1) > 0 Then DGW_ListaPlikowI.Item(9, GridLabelModule.FourthLevel(wiersz, kolumna, 1) - 1).Value = Resources2.StringTable.LookupText(17214)
                        Next
                    Next
                    For wiersz = 0 To GridLabelModule.FifthLevel.GetLength(0) - 1
                        For kolumna = 0 To GridLabelModule.FifthLevel.GetLength(1) - 1
                            If GridLabelModule.FifthLevel(wiersz, kolumna, 1) > 0 Then DGW_ListaPlikowI.Item(9, GridLabelModule.FifthLevel(wiersz, kolumna, 1) - 1).Value = Resources2.StringTable.LookupText(17214)
                        Next
                    Next
                    For wiersz = 0 To GridLabelModule.Group6Counts.GetLength(0) - 1
                        For kolumna = 0 To GridLabelModule.Group6Counts.GetLength(1) - 1
                            If GridLabelModule.Group6Counts(wiersz, kolumna, 1) > 0 Then DGW_ListaPlikowI.Item(9, GridLabelModule.Group6Counts(wiersz, kolumna, 1) - 1).Value = Resources2.StringTable.LookupText(17214)
                        Next
                    Next
                    For wiersz = 0 To GridLabelModule.Group7Counts.GetLength(0) - 1
                        For kolumna = 0 To GridLabelModule.Group7Counts.GetLength(1) - 1
                            If GridLabelModule.Group7Counts(wiersz, kolumna, 1) > 0 Then DGW_ListaPlikowI.Item(9, GridLabelModule.Group7Counts(wiersz, kolumna, 1) - 1).Value = Resources2.StringTable.LookupText(17214)
                        Next
                    Next
                End If

            End If

            ' LastIndex is reset here so that repeated calls do not accumulate. It is reused as
            ' the count of rows whose column 9 holds the text from 56794.
            SettingsFileWriter.LastIndex = 0
            ' The loop variable is the shared field PageIndexA, so when the loop ends it equals
            ' Rows.Count rather than the last row index.
            For ImpositionHelper.PageIndexA = 0 To DGW_ListaPlikowI.Rows.Count - 1
                ' Column 0 is renumbered from the row's position: the third row gets 3. After rows
                ' are removed or reordered, the numbers run 1..n again without gaps.
                DGW_ListaPlikowI.Item(0, ImpositionHelper.PageIndexA).Value = ImpositionHelper.PageIndexA + 1
                ' Only the exact literal "OK" in column 19 paints column 20 green. Any other
                ' value, including an empty cell, paints it red.
                If DGW_ListaPlikowI.Item(19, ImpositionHelper.PageIndexA).Value = "OK" Then
                    DGW_ListaPlikowI.Item(20, ImpositionHelper.PageIndexA).Style.BackColor = Color.Green
                    DGW_ListaPlikowI.Item(20, ImpositionHelper.PageIndexA).Style.SelectionBackColor = Color.Green
                Else
                    DGW_ListaPlikowI.Item(20, ImpositionHelper.PageIndexA).Style.BackColor = Color.Red
                    DGW_ListaPlikowI.Item(20, ImpositionHelper.PageIndexA).Style.SelectionBackColor = Color.Red
                End If


                ' An empty column 17 is stored as 0, so that the test at 153 treats a missing
                ' value like zero and gives column 2 black text.
                If DGW_ListaPlikowI.Item(17, ImpositionHelper.PageIndexA).Value = Nothing Then
                    DGW_ListaPlikowI.Item(17, ImpositionHelper.PageIndexA).Value = 0
                End If
                ' Column 9 is compared through CStr. A row holding neither looked-up text keeps
                ' its previous column-0 colours and is not counted.
                If CStr(DGW_ListaPlikowI.Item(9, ImpositionHelper.PageIndexA).Value) = Resources2.StringTable.LookupText(56794) Then
                    DGW_ListaPlikowI.Item(0, ImpositionHelper.PageIndexA).Style.BackColor = MojKolor
                    DGW_ListaPlikowI.Item(0, ImpositionHelper.PageIndexA).Style.SelectionBackColor = MojKolor
                    SettingsFileWriter.LastIndex = SettingsFileWriter.LastIndex + 1
                End If

                ' Rows stamped with the text from 17214 get a white background, which turns black
                ' when the row is selected.
                If CStr(DGW_ListaPlikowI.Item(9, ImpositionHelper.PageIndexA).Value) = Resources2.StringTable.LookupText(17214) Then
                    DGW_ListaPlikowI.Item(0, ImpositionHelper.PageIndexA).Style.BackColor = Color.White
                    DGW_ListaPlikowI.Item(0, ImpositionHelper.PageIndexA).Style.SelectionBackColor = Color.Black
                End If




                ' Outside single-cut mode, columns 3 and 4 are compared with the two numeric
                ' inputs rounded to one decimal. With NUD_HNetto_i at 210.04, the rounded value is
                ' 210.0: a cell holding 210 stays black and a cell holding 297 takes MojKolor.
                ' Empty cells are left with their current style.
                If ImpositionHelper.SingleCutMode = False Then

                    If DGW_ListaPlikowI.Item(3, ImpositionHelper.PageIndexA).Value <> Nothing Then
                        If DGW_ListaPlikowI.Item(3, ImpositionHelper.PageIndexA).Value <> Math.Round(NUD_HNetto_i.Value, 1) Then
                            DGW_ListaPlikowI.Item(3, ImpositionHelper.PageIndexA).Style.ForeColor = MojKolor
                            DGW_ListaPlikowI.Item(3, ImpositionHelper.PageIndexA).Style.SelectionForeColor = MojKolor
                        Else
                            DGW_ListaPlikowI.Item(3, ImpositionHelper.PageIndexA).Style.ForeColor = Color.Black
                            ' The matching cell borrows its selection text colour from column 1 of
                            ' the same row, so it looks like its neighbours when selected.
                            DGW_ListaPlikowI.Item(3, ImpositionHelper.PageIndexA).Style.SelectionForeColor = DGW_ListaPlikowI.Item(1, ImpositionHelper.PageIndexA).Style.SelectionForeColor
                        End If
                    End If
                    If DGW_ListaPlikowI.Item(4, ImpositionHelper.PageIndexA).Value <> Nothing Then
                        If DGW_ListaPlikowI.Item(4, ImpositionHelper.PageIndexA).Value <> Math.Round(NUD_VNetto_i.Value, 1) Then
                            DGW_ListaPlikowI.Item(4, ImpositionHelper.PageIndexA).Style.ForeColor = MojKolor
                            DGW_ListaPlikowI.Item(4, ImpositionHelper.PageIndexA).Style.SelectionForeColor = MojKolor
                        Else
                            DGW_ListaPlikowI.Item(4, ImpositionHelper.PageIndexA).Style.ForeColor = Color.Black
                            DGW_ListaPlikowI.Item(4, ImpositionHelper.PageIndexA).Style.SelectionForeColor = DGW_ListaPlikowI.Item(1, ImpositionHelper.PageIndexA).Style.SelectionForeColor
                        End If
                    End If
                Else
                    ' In single-cut mode, both size columns are forced back to black whatever
                    ' their values, which undoes any mismatch colouring from an earlier call.
                    DGW_ListaPlikowI.Item(3, ImpositionHelper.PageIndexA).Style.ForeColor = Color.Black
                    DGW_ListaPlikowI.Item(3, ImpositionHelper.PageIndexA).Style.SelectionForeColor = DGW_ListaPlikowI.Item(1, ImpositionHelper.PageIndexA).Style.SelectionForeColor
                    DGW_ListaPlikowI.Item(4, ImpositionHelper.PageIndexA).Style.ForeColor = Color.Black
                    DGW_ListaPlikowI.Item(4, ImpositionHelper.PageIndexA).Style.SelectionForeColor = DGW_ListaPlikowI.Item(1, ImpositionHelper.PageIndexA).Style.SelectionForeColor
                End If

                ' A nonzero column 17 shows column 2 in red, both selected and unselected.
                If DGW_ListaPlikowI.Item(17, ImpositionHelper.PageIndexA).Value = 0 Then
                    DGW_ListaPlikowI.Item(2, ImpositionHelper.PageIndexA).Style.ForeColor = Color.Black
                    DGW_ListaPlikowI.Item(2, ImpositionHelper.PageIndexA).Style.SelectionForeColor = Color.White
                Else
                    DGW_ListaPlikowI.Item(2, ImpositionHelper.PageIndexA).Style.ForeColor = Color.Red
                    DGW_ListaPlikowI.Item(2, ImpositionHelper.PageIndexA).Style.SelectionForeColor = Color.Red
                End If
                DGW_ListaPlikowI.Item(1, ImpositionHelper.PageIndexA).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                DGW_ListaPlikowI.Item(1, ImpositionHelper.PageIndexA).Style.ForeColor = Color.Black
            Next

            ' This label shows the count gathered at 115, for example 4 when four rows held the
            ' text from 56794.
            Label_IloscStronNieujetych_I.Text = SettingsFileWriter.LastIndex
            ' When buttonCzarny2014 is checked, both labels switch to white text.
            If buttonCzarny2014.Checked = False Then
                Label_IloscStronNieujetych_I.ForeColor = Color.Black
                Label8i.ForeColor = Color.Black
            Else
                Label_IloscStronNieujetych_I.ForeColor = Color.White
                Label8i.ForeColor = Color.White
            End If
            Label4i.Text = Messages.txtIlosc_arkuszy + ":"

            ' Outside single-cut mode, the sheet count comes from SettingsFileWriter.GridRows. In
            ' single-cut mode it is fixed at 1.
            If ImpositionHelper.SingleCutMode = False Then
                Label_IloscPelnychArkuszy_I.Text = SettingsFileWriter.GridRows

            Else
                Label_IloscPelnychArkuszy_I.Text = 1
            End If

            ' The copy button appears only when the grid has rows and the MULTI ribbon tab is
            ' visible. Both operands of And are evaluated.
            If DGW_ListaPlikowI.RowCount > 0 And RibbonTabItem_MULTI.Visible = True Then
                ButtonX_SkopiujDoKsiazek.Visible = True
            Else
                ButtonX_SkopiujDoKsiazek.Visible = False
            End If

            ' The address list is rebuilt from column 6 on every call. Contains scans the list, so
            ' a duplicate path is kept once, and the work grows with the square of the row count.
            ImpositionHelper.ListaWszystkichAdresowdopliku.Clear()
            For Each wiersz As DataGridViewRow In DGW_ListaPlikowI.Rows
                Dim Adres As String = DGW_ListaPlikowI(6, wiersz.Index).Value
                If ImpositionHelper.ListaWszystkichAdresowdopliku.Contains(Adres) = False Then
                    ImpositionHelper.ListaWszystkichAdresowdopliku.Add(Adres)
                End If
            Next
            ' MonoFileCount is overwritten here with the number of distinct source files.
            ImpositionHelper.MonoFileCount = ImpositionHelper.ListaWszystkichAdresowdopliku.Count
            ' The group box title shows the page count next to the distinct file count. For
            ' example, 5 rows taken from 2 files give "…: 5, …: 2".
            GP_ListaStronMono.Text = Messages.txtStron & ": " & DGW_ListaPlikowI.RowCount & ", " & Messages.txtPlikow & ": " & ImpositionHelper.MonoFileCount
        End Sub


    End Class
End Namespace
