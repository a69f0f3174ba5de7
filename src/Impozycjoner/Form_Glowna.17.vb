' Recalculates the page list grid after a change: it renumbers the rows, recolours their cells
' from their column values, counts the rows that need attention, and derives the sheet counts for
' whichever layout button is checked. The row pass also writes to shared fields:
' ImpositionHelper.PageIndexA is the loop counter, and SettingsFileWriter.LastIndex is the counter
' later shown in a label. After the loop, the SheetLayout fields are set branch by branch, and
' only then is SheetLayout.ValidatePageCount called, so it sees the final values. Last, it counts
' the distinct values in column 6 and writes the page and file totals into the group caption.
Imports Imposition
Imports PrintLayout
Imports SettingsExport

Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm


    Public Sub PrzenumerujM()

        ' The highlight colour is set only when Zestaw is 1 or 2. Any other value leaves it as the
        ' default Color, which is Color.Empty.
        Dim GORY_zKolorem As Drawing.Color
        If My.Settings.Zestaw = 1 Then
            GORY_zKolorem = Color1
        End If
        If My.Settings.Zestaw = 2 Then
            GORY_zKolorem = Color2
        End If

        ' Reset before the loop, so the label at the end shows only the rows counted in this pass.
        SettingsFileWriter.LastIndex = 0

        ' The counter is a shared field, not a local. After the loop it is left holding the row
        ' count, and any other code that reads it sees that value.
        For ImpositionHelper.PageIndexA = 0 To DGW_ListaPlikowM.Rows.Count - 1

            ' Column 0 gets the 1-based position, and the parity test further down compares
            ' against it.
            DGW_ListaPlikowM.Item(0, ImpositionHelper.PageIndexA).Value = ImpositionHelper.PageIndexA + 1

            'Dertminacja numeków

            If DGW_ListaPlikowM.Item(19, ImpositionHelper.PageIndexA).Value = Resources2.StringTable.LookupText(183576) Then
                ' Column 20 is green when column 19 equals the looked-up text and red otherwise.
                ' This is reapplied on every call, so the colour follows edits.
                DGW_ListaPlikowM.Item(20, ImpositionHelper.PageIndexA).Style.BackColor = Color.Green
                DGW_ListaPlikowM.Item(20, ImpositionHelper.PageIndexA).Style.SelectionBackColor = Color.Green
            Else
                DGW_ListaPlikowM.Item(20, ImpositionHelper.PageIndexA).Style.BackColor = Color.Red
                DGW_ListaPlikowM.Item(20, ImpositionHelper.PageIndexA).Style.SelectionBackColor = Color.Red
            End If

            ' An empty column 17 is set to 0, so the numeric test further down has a value to
            ' compare.
            If DGW_ListaPlikowM.Item(17, ImpositionHelper.PageIndexA).Value = Nothing Then
                DGW_ListaPlikowM.Item(17, ImpositionHelper.PageIndexA).Value = 0
            End If

            ' Analiza kolorystyki butonu następnego i dopisywanie wyjątków które lekceważą aktualne ustawienia strony (UWAGA!)

            If CStr(DGW_ListaPlikowM.Item(9, ImpositionHelper.PageIndexA).Value) = Resources2.StringTable.LookupText(56794) Then

                DGW_ListaPlikowM.Item(0, ImpositionHelper.PageIndexA).Style.BackColor = GORY_zKolorem
                DGW_ListaPlikowM.Item(0, ImpositionHelper.PageIndexA).Style.SelectionBackColor = GORY_zKolorem
                ' Only rows that take this branch add to the counter. The value shown at the end
                ' is therefore the number of such rows, not the total row count.
                SettingsFileWriter.LastIndex = SettingsFileWriter.LastIndex + 1

            End If

            If CStr(DGW_ListaPlikowM.Item(9, ImpositionHelper.PageIndexA).Value) = Resources2.StringTable.LookupText(17214) Then

                DGW_ListaPlikowM.Item(0, ImpositionHelper.PageIndexA).Style.BackColor = Color.White
                DGW_ListaPlikowM.Item(0, ImpositionHelper.PageIndexA).Style.SelectionBackColor = Color.Black
            End If

            'jeśli wartości maja zostać skorygowane przez uzytkownika w sensie ze są szczególne


            If DGW_ListaPlikowM.Item(3, ImpositionHelper.PageIndexA).Value <> Nothing Then ' wtedy jest co przesledzic pod katem zmiany
                ' The cell is compared with the control value rounded to one decimal. A control
                ' value of 210.04 rounds to 210.0, so a cell of 210 shows black and a cell of 205
                ' takes the highlight colour.
                If DGW_ListaPlikowM.Item(3, ImpositionHelper.PageIndexA).Value <> Math.Round(NUD_HNetto_m.Value, 1) Then
                    DGW_ListaPlikowM.Item(3, ImpositionHelper.PageIndexA).Style.ForeColor = GORY_zKolorem
                    DGW_ListaPlikowM.Item(3, ImpositionHelper.PageIndexA).Style.SelectionForeColor = GORY_zKolorem
                Else
                    DGW_ListaPlikowM.Item(3, ImpositionHelper.PageIndexA).Style.ForeColor = Color.Black
                    ' The selection foreground is copied from column 1 of the same row instead of
                    ' being set to a fixed colour.
                    DGW_ListaPlikowM.Item(3, ImpositionHelper.PageIndexA).Style.SelectionForeColor = DGW_ListaPlikowM.Item(1, ImpositionHelper.PageIndexA).Style.SelectionForeColor
                End If
            End If

            If DGW_ListaPlikowM.Item(4, ImpositionHelper.PageIndexA).Value <> Nothing Then ' wtedy jest co przesledzic pod katem zmiany
                ' This is the same test as for column 3, applied to column 4 against NUD_VNetto_m.
                If DGW_ListaPlikowM.Item(4, ImpositionHelper.PageIndexA).Value <> Math.Round(NUD_VNetto_m.Value, 1) Then
                    DGW_ListaPlikowM.Item(4, ImpositionHelper.PageIndexA).Style.ForeColor = GORY_zKolorem
                    DGW_ListaPlikowM.Item(4, ImpositionHelper.PageIndexA).Style.SelectionForeColor = GORY_zKolorem
                Else
                    DGW_ListaPlikowM.Item(4, ImpositionHelper.PageIndexA).Style.ForeColor = Color.Black
                    DGW_ListaPlikowM.Item(4, ImpositionHelper.PageIndexA).Style.SelectionForeColor = DGW_ListaPlikowM.Item(1, ImpositionHelper.PageIndexA).Style.SelectionForeColor
                End If
            End If

            ' Column 2 turns red whenever column 17 is not zero.
            If DGW_ListaPlikowM.Item(17, ImpositionHelper.PageIndexA).Value = 0 Then
                DGW_ListaPlikowM.Item(2, ImpositionHelper.PageIndexA).Style.ForeColor = Color.Black
                DGW_ListaPlikowM.Item(2, ImpositionHelper.PageIndexA).Style.SelectionForeColor = Color.White
            Else
                DGW_ListaPlikowM.Item(2, ImpositionHelper.PageIndexA).Style.ForeColor = Color.Red
                DGW_ListaPlikowM.Item(2, ImpositionHelper.PageIndexA).Style.SelectionForeColor = Color.Red
            End If

            ' This compares the parity of the row number with the parity of column 1. Val turns
            ' text or an empty value into a number, so an empty cell counts as 0. For example, row
            ' 3 with column 1 holding 4 is a mismatch and is right-aligned. Row 3 with 5 matches
            ' and goes back to left alignment in black.
            If CInt(Val(DGW_ListaPlikowM.Item(0, ImpositionHelper.PageIndexA).Value)) Mod 2 <> CInt(Val(DGW_ListaPlikowM.Item(1, ImpositionHelper.PageIndexA).Value)) Mod 2 Then
                ' A mismatch whose column 1 value is 0 keeps whatever style it already had.
                If CInt(Val(DGW_ListaPlikowM.Item(1, ImpositionHelper.PageIndexA).Value)) <> 0 Then
                    DGW_ListaPlikowM.Item(1, ImpositionHelper.PageIndexA).Style.Alignment = DataGridViewContentAlignment.MiddleRight
                    DGW_ListaPlikowM.Item(1, ImpositionHelper.PageIndexA).Style.ForeColor = GORY_zKolorem
                End If
            Else
                DGW_ListaPlikowM.Item(1, ImpositionHelper.PageIndexA).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                DGW_ListaPlikowM.Item(1, ImpositionHelper.PageIndexA).Style.ForeColor = Color.Black
            End If
        Next 'Pętla wiersza głównego


        Label_StronDoImpozycji_M.Text = Me.DGW_ListaPlikowM.RowCount ' DODAJE SUMĘ STRON
        ' SUMA STRON NIEUJĘTYCH MINUS PRZYSPORY
        Label_IloscStronNieujetych_M.Text = SettingsFileWriter.LastIndex
        ' Red marks that at least one row was counted. With a count of zero, the text colour
        ' follows buttonCzarny2014 so that it contrasts with the chosen look.
        If SettingsFileWriter.LastIndex > 0 Then
            Label_IloscStronNieujetych_M.ForeColor = Color.Red
            Label8m.ForeColor = Color.Red
        Else
            If buttonCzarny2014.Checked = False Then
                Label_IloscStronNieujetych_M.ForeColor = Color.Black
                Label8m.ForeColor = Color.Black
            Else
                Label_IloscStronNieujetych_M.ForeColor = Color.White
                Label8m.ForeColor = Color.White
            End If
        End If

        If ButtonItem_SzytoKlejona.Checked = True Then
            Label4m.Text = Messages.txtIlosc_skladek & Resources2.StringTable.LookupText(10574) & Messages.txtP_N & Resources2.StringTable.LookupText(10486) 'SZYTO_KLEJONE_SKładek
            ' This text is built from the SheetLayout values before FoldCount is replaced on the
            ' next lines.
            Label_IloscPelnychArkuszy_M.Text = SheetLayout.GroupCount & Resources2.StringTable.LookupText(42264) & SheetLayout.ActiveStep & Resources2.StringTable.LookupText(183588) & SheetLayout.ModRemainder & Resources2.StringTable.LookupText(26946)


            SheetLayout.FoldCount = DataGridView_Skladka_M.RowCount
            SheetLayout.ExtraPageCount = 0


        Else
            Label4m.Text = Messages.txtIlosc_arkuszy & Resources2.StringTable.LookupText(10574) & Messages.txtP_N & Resources2.StringTable.LookupText(17046)
            Label_IloscPelnychArkuszy_M.Text = SheetLayout.FoldCount & Resources2.StringTable.LookupText(42264) & SheetLayout.ExtraPageCount
        End If


        If ButtonItem_StronyPowielone.Checked = True Then
            ' The / operator divides as floating point, so 7 markers display as 3.5. CInt rounds
            ' half to even, so 7 gives a FoldCount of 4 and 5 gives 2.
            Label_IloscPelnychArkuszy_M.Text = SheetLayout.LastMarkerIndex / 2 & Resources2.StringTable.LookupText(117194)

            SheetLayout.Level8Count = 0
            SheetLayout.MarkerCount = SheetLayout.LastMarkerIndex
            SheetLayout.FoldCount = CInt(SheetLayout.LastMarkerIndex / 2)

            SheetLayout.BackPageCount = 0
            SheetLayout.HalfFoldSize = CInt(SheetLayout.SignatureSize / 2)
            SheetLayout.SheetTotal = SheetLayout.FoldCount


        End If

        ' These blocks run in order and each overwrites the label and FoldCount, so when several
        ' buttons are checked, the last matching block wins.
        If ButtonItem_KartyPowielone.Checked = True Or ButtonItem_SzytoKlejonaCyfra.Checked = True Then
            ' The label uses integer division but FoldCount uses CInt of a real division, so the
            ' two can differ. With 14 markers the label shows 3 while FoldCount becomes CInt(3.5)
            ' = 4. With 10 markers both are 2.
            Label_IloscPelnychArkuszy_M.Text = SheetLayout.LastMarkerIndex \ 4 & Resources2.StringTable.LookupText(117194)
            SheetLayout.FoldCount = CInt(SheetLayout.LastMarkerIndex / 4)
            SheetLayout.ExtraPageCount = 0

        End If

        If ButtonItem_KartyPowieloneK.Checked = True Then
            Label_IloscPelnychArkuszy_M.Text = SheetLayout.LastMarkerIndex / 2 & Resources2.StringTable.LookupText(117194)
            SheetLayout.FoldCount = CInt(SheetLayout.LastMarkerIndex / 2)
            SheetLayout.ExtraPageCount = 0

        End If


        'Dodaje co z resztą stron trzeba zrobić

        If SheetLayout.FoldCount > 1 Then
            ' One less than the fold count, never below zero. A FoldCount of 5 gives 4 here and 8
            ' for DoubleSheets, while 0 or 1 gives 0 for both.
            SheetLayout.Level6Count = SheetLayout.FoldCount - 1
        Else
            SheetLayout.Level6Count = 0
        End If

        SheetLayout.DoubleSheets = SheetLayout.Level6Count * 2


        ' ExtraPageCount is appended to whichever text the branches above left in the label.
        Label_IloscPelnychArkuszy_M.Text = Label_IloscPelnychArkuszy_M.Text & Resources2.StringTable.LookupText(42264) & SheetLayout.ExtraPageCount

        ' This runs after every SheetLayout field is set, and on failure it replaces the whole
        ' label text built above.
        If SheetLayout.ValidatePageCount() = False Then

            Label_IloscPelnychArkuszy_M.Text = Resources2.StringTable.LookupText(183610)

        End If


        ' And does not short-circuit, so both conditions are evaluated. The button shows only when
        ' there are rows and the ribbon tab is visible.
        If DGW_ListaPlikowM.RowCount > 0 And RibbonTabItem_IMPOZYCJONER.Visible = True Then
            ButtonX_SkopiujDoAkcydensów.Visible = True
        Else
            ButtonX_SkopiujDoAkcydensów.Visible = False
        End If

        'Posprawdzaj Dokumenty multistron
        ImpositionHelper.NumerZleceniaMaleArrayList.Clear()
        ' The list is cleared and rebuilt with one entry per distinct column 6 value, so three
        ' rows holding two different values give a count of 2. Empty cells add a single Nothing
        ' entry, which is also counted.
        For Each item As DataGridViewRow In DGW_ListaPlikowM.Rows

            Dim tempSTR As String = DGW_ListaPlikowM.Item(6, item.Index).Value
            If ImpositionHelper.NumerZleceniaMaleArrayList.Contains(tempSTR) = False Then
                ImpositionHelper.NumerZleceniaMaleArrayList.Add(tempSTR)
            End If
        Next

        ImpositionHelper.MultiFileCount = ImpositionHelper.NumerZleceniaMaleArrayList.Count

        ' The caption shows the row total and the distinct count found above.
        GP_ListaStronMulti.Text = Messages.txtStron & Resources2.StringTable.LookupText(10486) & Me.DGW_ListaPlikowM.RowCount & Resources2.StringTable.LookupText(60236) & Messages.txtPlikow & Resources2.StringTable.LookupText(10486) & ImpositionHelper.MultiFileCount


    End Sub


End Class
End Namespace
