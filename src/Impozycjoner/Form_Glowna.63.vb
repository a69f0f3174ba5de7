' Manages per-sheet cut layout arrays kept in shared ImpositionHelper fields. Each array is
' indexed by row, column, sheet and side (0 or 1), and there is one sheet for each column of
' DGW_Arkusze. CzyszczenieArkuszy sets every sheet's B values to zero, copies H into F and G into
' E, then calls Podsumuj_skladke_I and Przenumeruj. DodajArkusz adds a grid column, enlarges all
' eight arrays by one sheet while keeping the existing sheets, and fills the new sheet through the
' two Oblicz routines, optionally copying sheet 1 afterwards. Both methods loop with
' ImpositionHelper's shared index fields, so those fields leave the loops holding past-the-end
' values.
Imports Imposition

Namespace Impozycjoner
    Partial Public Class Form_Glowna
        Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region "CZYSZCZENIE_WSZYSTKICH_ARKUSZY"

        ''' <summary>
        ''' Resets every sheet and both sides at once. The grid's column count decides how many
        ''' sheets are visited, so the arrays' third dimension must reach at least
        ''' DGW_Arkusze.ColumnCount. Index 0 of the row, column and sheet dimensions is never
        ''' touched.
        ''' </summary>
        Sub CzyszczenieArkuszy()
            Dim k% = 0

            ' Here PageIndexB is the first (row) index and PageIndexA the second (column) index.
            ' DodajArkusz uses them the other way round, so check which one is which before
            ' reusing these loops.
            For ImpositionHelper.PageIndexA = 1 To ImpositionHelper.UsageColumns
                For ImpositionHelper.PageIndexB = 1 To ImpositionHelper.UsageRows
                    For k = 1 To DGW_Arkusze.ColumnCount
                        ' Side 0 and side 1 are handled the same way: B goes to zero, F takes H's
                        ' value and E takes G's value, so H and G act as the values that F and E
                        ' are restored from.
                        ImpositionHelper.CutPlacementB(ImpositionHelper.PageIndexB, ImpositionHelper.PageIndexA, k, 0) = 0
                        ImpositionHelper.CutPlacementF(ImpositionHelper.PageIndexB, ImpositionHelper.PageIndexA, k, 0) = ImpositionHelper.CutPlacementH(ImpositionHelper.PageIndexB, ImpositionHelper.PageIndexA, k, 0)
                        ImpositionHelper.CutPlacementE(ImpositionHelper.PageIndexB, ImpositionHelper.PageIndexA, k, 0) = ImpositionHelper.CutPlacementG(ImpositionHelper.PageIndexB, ImpositionHelper.PageIndexA, k, 0)

                        ImpositionHelper.CutPlacementB(ImpositionHelper.PageIndexB, ImpositionHelper.PageIndexA, k, 1) = 0
                        ImpositionHelper.CutPlacementF(ImpositionHelper.PageIndexB, ImpositionHelper.PageIndexA, k, 1) = ImpositionHelper.CutPlacementH(ImpositionHelper.PageIndexB, ImpositionHelper.PageIndexA, k, 1)
                        ImpositionHelper.CutPlacementE(ImpositionHelper.PageIndexB, ImpositionHelper.PageIndexA, k, 1) = ImpositionHelper.CutPlacementG(ImpositionHelper.PageIndexB, ImpositionHelper.PageIndexA, k, 1)
                    Next
                Next
            Next
            ' Runs only after all sheets are reset, so the summary and renumbering see the cleared
            ' state.
            Podsumuj_skladke_I()
            Przenumeruj()

        End Sub
#End Region

#Region "DODAJ NOWY"

        ''' <summary>
        ''' Adds one sheet. For example, with 3 grid columns it adds column "4", resizes each
        ''' array's sheet dimension to 0..4, copies sheets 1 to 3 back in, and leaves sheet 4 for
        ''' the calculations below.
        ''' </summary>
        Sub DodajArkusz()
            Dim oldPlacementB(ImpositionHelper.CutPlacementB.GetLength(0), ImpositionHelper.CutPlacementB.GetLength(1), DGW_Arkusze.ColumnCount, 1) As Int32
            ' The assignment makes the old variable point at the current array, which drops the
            ' array allocated on the line above. The old data survives because the ReDim
            ' statements below give each field a brand-new array instead of clearing this one.
            oldPlacementB = ImpositionHelper.CutPlacementB

            Dim oldPlacementA(ImpositionHelper.CutPlacementA.GetLength(0), ImpositionHelper.CutPlacementA.GetLength(1), DGW_Arkusze.ColumnCount, 1) As Int32
            oldPlacementA = ImpositionHelper.CutPlacementA

            Dim oldLabels(ImpositionHelper.CutLabels.GetLength(0), ImpositionHelper.CutLabels.GetLength(1), DGW_Arkusze.ColumnCount, 1) As String
            oldLabels = ImpositionHelper.CutLabels

            Dim oldLabelsB(ImpositionHelper.CutLabelsB.GetLength(0), ImpositionHelper.CutLabelsB.GetLength(1), DGW_Arkusze.ColumnCount, 1) As String
            oldLabelsB = ImpositionHelper.CutLabelsB

            Dim oldPlacementE(ImpositionHelper.CutPlacementE.GetLength(0), ImpositionHelper.CutPlacementE.GetLength(1), DGW_Arkusze.ColumnCount, 1) As Int32
            oldPlacementE = ImpositionHelper.CutPlacementE

            Dim oldPlacementF(ImpositionHelper.CutPlacementF.GetLength(0), ImpositionHelper.CutPlacementF.GetLength(1), DGW_Arkusze.ColumnCount, 1) As Int32
            oldPlacementF = ImpositionHelper.CutPlacementF

            Dim oldPlacementG(ImpositionHelper.CutPlacementG.GetLength(0), ImpositionHelper.CutPlacementG.GetLength(1), DGW_Arkusze.ColumnCount, 1) As Int32
            oldPlacementG = ImpositionHelper.CutPlacementG
            Dim oldPlacementH(ImpositionHelper.CutPlacementH.GetLength(0), ImpositionHelper.CutPlacementH.GetLength(1), DGW_Arkusze.ColumnCount, 1) As Int32
            oldPlacementH = ImpositionHelper.CutPlacementH

            ' The column's name and header are both the new sheet number, one more than the
            ' previous count. From here on DGW_Arkusze.ColumnCount equals the new sheet's index.
            DGW_Arkusze.Columns.Add(CStr(DGW_Arkusze.ColumnCount + 1), CStr(DGW_Arkusze.ColumnCount + 1))
            ' ColumnCount has already grown, so ColumnCount - 1 is the zero-based position of the
            ' column just added.
            DGW_Arkusze.Columns(DGW_Arkusze.ColumnCount - 1).FillWeight = 10

            ' ReDim without Preserve, so every array starts out zero or Nothing. Its first two
            ' sizes come from UsageRows and UsageColumns, so the old arrays must be at least that
            ' large or the copy loop goes out of bounds.
            ReDim ImpositionHelper.CutPlacementB(ImpositionHelper.UsageRows, ImpositionHelper.UsageColumns, DGW_Arkusze.ColumnCount, 1)
            ReDim ImpositionHelper.CutPlacementA(ImpositionHelper.UsageRows, ImpositionHelper.UsageColumns, DGW_Arkusze.ColumnCount, 1)
            ReDim ImpositionHelper.CutLabels(ImpositionHelper.UsageRows, ImpositionHelper.UsageColumns, DGW_Arkusze.ColumnCount, 1)
            ReDim ImpositionHelper.CutLabelsB(ImpositionHelper.UsageRows, ImpositionHelper.UsageColumns, DGW_Arkusze.ColumnCount, 1)

            ReDim ImpositionHelper.CutPlacementE(ImpositionHelper.UsageRows, ImpositionHelper.UsageColumns, DGW_Arkusze.ColumnCount, 1)
            ReDim ImpositionHelper.CutPlacementF(ImpositionHelper.UsageRows, ImpositionHelper.UsageColumns, DGW_Arkusze.ColumnCount, 1)
            ReDim ImpositionHelper.CutPlacementG(ImpositionHelper.UsageRows, ImpositionHelper.UsageColumns, DGW_Arkusze.ColumnCount, 1)
            ReDim ImpositionHelper.CutPlacementH(ImpositionHelper.UsageRows, ImpositionHelper.UsageColumns, DGW_Arkusze.ColumnCount, 1)

            ' Only the sheets that existed before are copied back, so the new last sheet keeps its
            ' zero or Nothing entries until it is filled below.
            For ImpositionHelper.ActiveSheetColumn = 1 To DGW_Arkusze.ColumnCount - 1
                ' The sheet number is copied into a local because the loop counter is a shared
                ' field.
                Dim arkusz As Integer = ImpositionHelper.ActiveSheetColumn
                For ImpositionHelper.PageIndexB = 1 To ImpositionHelper.UsageColumns
                    For ImpositionHelper.PageIndexA = 1 To ImpositionHelper.UsageRows
                        ' In this loop PageIndexA is the row index and PageIndexB the column
                        ' index, and both sides are copied in turn.
                        ImpositionHelper.CutPlacementB(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 0) = oldPlacementB(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, arkusz, 0)
                        ImpositionHelper.CutPlacementA(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 0) = oldPlacementA(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, arkusz, 0)
                        ImpositionHelper.CutLabels(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 0) = oldLabels(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, arkusz, 0)
                        ImpositionHelper.CutLabelsB(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 0) = oldLabelsB(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, arkusz, 0)

                        ImpositionHelper.CutPlacementE(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 0) = oldPlacementE(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, arkusz, 0)
                        ImpositionHelper.CutPlacementF(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 0) = oldPlacementF(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, arkusz, 0)
                        ImpositionHelper.CutPlacementG(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 0) = oldPlacementG(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, arkusz, 0)
                        ImpositionHelper.CutPlacementH(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 0) = oldPlacementH(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, arkusz, 0)

                        ImpositionHelper.CutPlacementB(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 1) = oldPlacementB(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, arkusz, 1)
                        ImpositionHelper.CutPlacementA(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 1) = oldPlacementA(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, arkusz, 1)
                        ImpositionHelper.CutLabels(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 1) = oldLabels(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, arkusz, 1)
                        ImpositionHelper.CutLabelsB(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 1) = oldLabelsB(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, arkusz, 1)

                        ImpositionHelper.CutPlacementE(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 1) = oldPlacementE(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, arkusz, 1)
                        ImpositionHelper.CutPlacementF(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 1) = oldPlacementF(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, arkusz, 1)
                        ImpositionHelper.CutPlacementG(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 1) = oldPlacementG(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, arkusz, 1)
                        ImpositionHelper.CutPlacementH(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, ImpositionHelper.ActiveSheetColumn, 1) = oldPlacementH(ImpositionHelper.PageIndexA, ImpositionHelper.PageIndexB, arkusz, 1)

                    Next
                Next
            Next

            ' Both calls receive the new sheet's index, which tells them which sheet to fill.
            Oblicz_Obroty_Na_Komplecie(DGW_Arkusze.ColumnCount)
            Oblicz_wyrownania_na_komplecie(DGW_Arkusze.ColumnCount)


            ' When the option is off, the new sheet's labels and its A, E and F values for both
            ' sides are overwritten with sheet 1's values, replacing whatever the two calls above
            ' stored there. B, G and H are not copied. If the grid was empty before, the new sheet
            ' is sheet 1 and these lines copy it onto itself.
            If Form_Opcje.SB_DodakowyObrot.Value = False Then
                For Kolumna As Integer = 1 To ImpositionHelper.UsageColumns
                    For Wiersz As Integer = 1 To ImpositionHelper.UsageRows
                        ImpositionHelper.CutLabels(Wiersz, Kolumna, DGW_Arkusze.ColumnCount, 0) = ImpositionHelper.CutLabels(Wiersz, Kolumna, 1, 0)
                        ImpositionHelper.CutLabels(Wiersz, Kolumna, DGW_Arkusze.ColumnCount, 1) = ImpositionHelper.CutLabels(Wiersz, Kolumna, 1, 1)

                        ImpositionHelper.CutPlacementA(Wiersz, Kolumna, DGW_Arkusze.ColumnCount, 0) = ImpositionHelper.CutPlacementA(Wiersz, Kolumna, 1, 0)
                        ImpositionHelper.CutPlacementA(Wiersz, Kolumna, DGW_Arkusze.ColumnCount, 1) = ImpositionHelper.CutPlacementA(Wiersz, Kolumna, 1, 1)

                        ImpositionHelper.CutPlacementE(Wiersz, Kolumna, DGW_Arkusze.ColumnCount, 0) = ImpositionHelper.CutPlacementE(Wiersz, Kolumna, 1, 0)
                        ImpositionHelper.CutPlacementE(Wiersz, Kolumna, DGW_Arkusze.ColumnCount, 1) = ImpositionHelper.CutPlacementE(Wiersz, Kolumna, 1, 1)

                        ImpositionHelper.CutPlacementF(Wiersz, Kolumna, DGW_Arkusze.ColumnCount, 0) = ImpositionHelper.CutPlacementF(Wiersz, Kolumna, 1, 0)
                        ImpositionHelper.CutPlacementF(Wiersz, Kolumna, DGW_Arkusze.ColumnCount, 1) = ImpositionHelper.CutPlacementF(Wiersz, Kolumna, 1, 1)
                    Next
                Next
            End If

        End Sub

#End Region
    End Class
End Namespace
