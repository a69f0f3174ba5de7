' Builds a two-part alignment label for each printed side of every cell of the imposition grid on
' every sheet, and stores it in the shared ImpositionHelper arrays CutLabels and CutLabelsB.
' Oblicz_wyrownania walks the sheets, taking their count from the column count of DGW_Arkusze, and
' passes each sheet number to Oblicz_wyrownania_na_komplecie, which does all the work. The grid
' size comes from the NUD_UzytkiWiersze and NUD_UzytkiKolumny controls. Whether one side is
' mirrored depends on the ButtonX_DwustronnyPelnyB and ButtonX_DwustronnyPelnyC toggles together
' with the parity of ImpositionHelper.UsageRows and UsageColumns. Nothing here resizes the arrays,
' so they must already hold every index the loops reach.
Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm
    ''' <summary>
    ''' Fills the alignment labels for sheet arkusz in CutLabels and CutLabelsB, indexed as (column,
    ''' row, sheet, side), with side 0 and 1 for front and back. Each label is a column part
    ''' (ResourceStringL or ResourceStringP) followed by a row part (ResourceStringG or
    ''' ResourceStringD). Every slot of every cell in range is assigned afresh, so calling this
    ''' again for the same sheet gives the same result instead of adding to it.
    ''' </summary>
    Public Sub Oblicz_wyrownania_na_komplecie(ByVal arkusz As Integer)
        ' Both counters start at 1, so label slots at index 0 of the column and row dimensions are
        ' never written by this method.
        Dim wiersz, kolumna As Integer
        ' The bounds are read from the numeric up-down controls on each call, so the labels follow
        ' the current UI values. A value of 0 makes the loop body run zero times and leaves the
        ' arrays untouched for this sheet. Each cell is written independently of the others, so
        ' the row-outer, column-inner order does not change the result.
        For wiersz = 1 To NUD_UzytkiWiersze.Value
            For kolumna = 1 To NUD_UzytkiKolumny.Value
                ' In the base pass both sides get the same column part: odd columns get
                ' ResourceStringL and even ones get ResourceStringP. Assigning here, rather than
                ' appending, is what clears whatever an earlier call left in the slot.
                If kolumna Mod 2 = 1 Then
                    Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 0) = Messages.ResourceStringL
                Else
                    Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 0) = Messages.ResourceStringP
                End If
                If kolumna Mod 2 = 1 Then
                    Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 1) = Messages.ResourceStringL
                Else
                    Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 1) = Messages.ResourceStringP
                End If
                ' The row part is appended to the column part just written: odd rows get
                ' ResourceStringG and even rows get ResourceStringD. For example, column 2, row 3
                ' gives ResourceStringP followed by ResourceStringG on both sides.
                If wiersz Mod 2 = 1 Then
                    Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 0) = Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 0) + Messages.ResourceStringG
                Else
                    Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 0) = Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 0) + Messages.ResourceStringD
                End If
                If wiersz Mod 2 = 1 Then
                    Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 1) = Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 1) + Messages.ResourceStringG
                Else
                    Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 1) = Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 1) + Messages.ResourceStringD
                End If

                ' CutLabelsB is filled with exactly the same rule as CutLabels. Every later branch
                ' treats the two arrays alike, so after the method both hold identical strings for
                ' each cell it visits.
                If kolumna Mod 2 = 1 Then
                    Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 0) = Messages.ResourceStringL
                Else
                    Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 0) = Messages.ResourceStringP
                End If
                If kolumna Mod 2 = 1 Then
                    Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 1) = Messages.ResourceStringL
                Else
                    Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 1) = Messages.ResourceStringP
                End If
                If wiersz Mod 2 = 1 Then
                    Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 0) = Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 0) + Messages.ResourceStringG
                Else
                    Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 0) = Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 0) + Messages.ResourceStringD
                End If
                If wiersz Mod 2 = 1 Then
                    Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 1) = Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 1) + Messages.ResourceStringG
                Else
                    Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 1) = Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 1) + Messages.ResourceStringD
                End If
                ' This is the optional override for the B toggle. It rewrites all four slots of
                ' the cell from scratch, so its result replaces the base pass instead of combining
                ' with it. The branch is chosen by the parity of ImpositionHelper.UsageRows, not
                ' by the loop bound taken from NUD_UzytkiWiersze.
                If ButtonX_DwustronnyPelnyB.Checked = True Then
                    'tzn. zaznaczone
                    If Imposition.ImpositionHelper.UsageRows Mod 2 = 0 Then
                        'parzysta sztuka więc tak
                        If kolumna Mod 2 = 1 Then
                            ' With an even UsageRows count the rewrite reproduces the base labels
                            ' exactly, so in that case checking the toggle changes nothing.
                            Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 0) = Messages.ResourceStringL
                        Else
                            Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 0) = Messages.ResourceStringP
                        End If
                        If kolumna Mod 2 = 1 Then
                            Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 1) = Messages.ResourceStringL
                        Else
                            Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 1) = Messages.ResourceStringP
                        End If
                        If wiersz Mod 2 = 1 Then
                            Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 0) = Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 0) + Messages.ResourceStringG
                        Else
                            Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 0) = Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 0) + Messages.ResourceStringD
                        End If
                        If wiersz Mod 2 = 1 Then
                            Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 1) = Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 1) + Messages.ResourceStringG
                        Else
                            Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 1) = Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 1) + Messages.ResourceStringD
                        End If

                        If kolumna Mod 2 = 1 Then
                            Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 0) = Messages.ResourceStringL
                        Else
                            Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 0) = Messages.ResourceStringP
                        End If
                        If kolumna Mod 2 = 1 Then
                            Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 1) = Messages.ResourceStringL
                        Else
                            Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 1) = Messages.ResourceStringP
                        End If
                        If wiersz Mod 2 = 1 Then
                            Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 0) = Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 0) + Messages.ResourceStringG
                        Else
                            Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 0) = Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 0) + Messages.ResourceStringD
                        End If

                        If wiersz Mod 2 = 1 Then
                            Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 1) = Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 1) + Messages.ResourceStringG
                        Else
                            Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 1) = Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 1) + Messages.ResourceStringD
                        End If
                    Else
                        'nieparzysta więc siak... na P k... 4 strona wraca a 1 jest P L
                        'czyli P L a potem wrociła pierwsza więc tak
                        'PL od góry czyli 3 2 4 1 czyli LP i jest w pierwszej stronie N 3 2 4
                        'a strona nie jest 2 bo to odwrotnie działa - jest 4
                        If kolumna Mod 2 = 1 Then
                            ' With an odd UsageRows count, side 0 keeps the base column part while
                            ' side 1 gets the opposite one.
                            Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 0) = Messages.ResourceStringL
                        Else
                            Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 0) = Messages.ResourceStringP
                        End If
                        ' The back side is swapped left to right: odd columns get ResourceStringP
                        ' and even ones get ResourceStringL. The row parts below are unchanged, so
                        ' column 1, row 1 ends as L+G on side 0 and P+G on side 1, and column 2,
                        ' row 2 ends as P+D and L+D.
                        If kolumna Mod 2 = 1 Then
                            Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 1) = Messages.ResourceStringP
                        Else
                            Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 1) = Messages.ResourceStringL
                        End If
                        If wiersz Mod 2 = 1 Then
                            Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 0) = Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 0) + Messages.ResourceStringG
                        Else
                            Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 0) = Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 0) + Messages.ResourceStringD
                        End If
                        If wiersz Mod 2 = 1 Then
                            Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 1) = Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 1) + Messages.ResourceStringG
                        Else
                            Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 1) = Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 1) + Messages.ResourceStringD
                        End If
                        ' CutLabelsB gets the same left/right swap on side 1, which keeps it
                        ' identical to CutLabels.
                        If kolumna Mod 2 = 1 Then
                            Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 0) = Messages.ResourceStringL
                        Else
                            Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 0) = Messages.ResourceStringP
                        End If
                        If kolumna Mod 2 = 1 Then
                            Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 1) = Messages.ResourceStringP
                        Else
                            Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 1) = Messages.ResourceStringL
                        End If
                        If wiersz Mod 2 = 1 Then
                            Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 0) = Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 0) + Messages.ResourceStringG
                        Else
                            Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 0) = Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 0) + Messages.ResourceStringD
                        End If
                        If wiersz Mod 2 = 1 Then
                            Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 1) = Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 1) + Messages.ResourceStringG
                        Else
                            Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 1) = Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 1) + Messages.ResourceStringD
                        End If
                    End If
                End If
                ' This is the override for the C toggle, tested after the B block. If both toggles
                ' are checked, this block rewrites every slot again, so the C result is what
                ' remains for each cell. Its branch depends on the parity of
                ' ImpositionHelper.UsageColumns.
                If ButtonX_DwustronnyPelnyC.Checked = True Then
                    'tzn. zaznaczone
                    If Imposition.ImpositionHelper.UsageColumns Mod 2 = 0 Then
                        'parzysta sztuka więc tak
                        If kolumna Mod 2 = 1 Then
                            ' An even UsageColumns count again reproduces the base labels
                            ' unchanged.
                            Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 0) = Messages.ResourceStringL
                        Else
                            Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 0) = Messages.ResourceStringP
                        End If
                        If kolumna Mod 2 = 1 Then
                            Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 1) = Messages.ResourceStringL
                        Else
                            Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 1) = Messages.ResourceStringP
                        End If
                        If wiersz Mod 2 = 1 Then
                            Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 0) = Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 0) + Messages.ResourceStringG
                        Else
                            Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 0) = Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 0) + Messages.ResourceStringD
                        End If
                        If wiersz Mod 2 = 1 Then
                            Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 1) = Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 1) + Messages.ResourceStringG
                        Else
                            Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 1) = Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 1) + Messages.ResourceStringD
                        End If

                        If kolumna Mod 2 = 1 Then
                            Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 0) = Messages.ResourceStringL
                        Else
                            Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 0) = Messages.ResourceStringP
                        End If
                        If kolumna Mod 2 = 1 Then
                            Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 1) = Messages.ResourceStringL
                        Else
                            Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 1) = Messages.ResourceStringP
                        End If
                        If wiersz Mod 2 = 1 Then
                            Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 0) = Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 0) + Messages.ResourceStringG
                        Else
                            Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 0) = Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 0) + Messages.ResourceStringD
                        End If

                        If wiersz Mod 2 = 1 Then
                            Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 1) = Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 1) + Messages.ResourceStringG
                        Else
                            Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 1) = Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 1) + Messages.ResourceStringD
                        End If
                    Else
                        'nieparzysta więc siak... na P k... 4 strona wraca a 1 jest P L
                        'czyli P L a potem wrociła pierwsza więc tak
                        'PL od góry czyli 3 2 4 1 czyli LP i jest w pierwszej stronie N 3 2 4
                        'strona nie jest 2 bo to odwrotnie działa - jest 4
                        If kolumna Mod 2 = 1 Then
                            ' With an odd UsageColumns count the column part stays the same on
                            ' both sides; only the row part of side 1 is swapped, further down.
                            Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 0) = Messages.ResourceStringL
                        Else
                            Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 0) = Messages.ResourceStringP
                        End If
                        If kolumna Mod 2 = 1 Then
                            Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 1) = Messages.ResourceStringL
                        Else
                            Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 1) = Messages.ResourceStringP
                        End If
                        If wiersz Mod 2 = 1 Then
                            Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 0) = Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 0) + Messages.ResourceStringG
                        Else
                            Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 0) = Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 0) + Messages.ResourceStringD
                        End If
                        If wiersz Mod 2 = 1 Then
                            ' The back side is swapped top to bottom: odd rows append
                            ' ResourceStringD and even rows append ResourceStringG, the reverse of
                            ' side 0. Column 1, row 1 thus ends as L+G on side 0 and L+D on side
                            ' 1, and column 2, row 2 ends as P+D and P+G.
                            Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 1) = Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 1) + Messages.ResourceStringD
                        Else
                            Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 1) = Imposition.ImpositionHelper.CutLabels(kolumna, wiersz, arkusz, 1) + Messages.ResourceStringG
                        End If
                        ' CutLabelsB keeps the base column part on both sides, just as CutLabels
                        ' does in this branch.
                        If kolumna Mod 2 = 1 Then
                            Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 0) = Messages.ResourceStringL
                        Else
                            Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 0) = Messages.ResourceStringP
                        End If
                        If kolumna Mod 2 = 1 Then
                            Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 1) = Messages.ResourceStringL
                        Else
                            Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 1) = Messages.ResourceStringP
                        End If
                        If wiersz Mod 2 = 1 Then
                            Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 0) = Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 0) + Messages.ResourceStringG
                        Else
                            Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 0) = Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 0) + Messages.ResourceStringD
                        End If
                        If wiersz Mod 2 = 1 Then
                            ' CutLabelsB receives the same top/bottom swap on side 1, which keeps
                            ' it identical to CutLabels.
                            Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 1) = Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 1) + Messages.ResourceStringD
                        Else
                            Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 1) = Imposition.ImpositionHelper.CutLabelsB(kolumna, wiersz, arkusz, 1) + Messages.ResourceStringG
                        End If
                    End If
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Recomputes the alignment labels for all sheets by calling Oblicz_wyrownania_na_komplecie
    ''' once per sheet number. Each call overwrites the cells it visits, so running this again after
    ''' a UI change refreshes every sheet. Cells outside the current grid size keep whatever they
    ''' held before.
    ''' </summary>
    Public Sub Oblicz_wyrownania()
        Dim arkusz As Integer
        ' Sheet numbers run from 1 to the column count of DGW_Arkusze, one sheet per grid column;
        ' with no columns, nothing is recomputed. Each value becomes the third index of CutLabels
        ' and CutLabelsB.
        For arkusz = 1 To DGW_Arkusze.ColumnCount
            Oblicz_wyrownania_na_komplecie(arkusz)
        Next
    End Sub
End Class
End Namespace
