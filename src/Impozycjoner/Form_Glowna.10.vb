' Fills the rotation angles of every cell of the imposition grid for one set of pages, given by
' Komplet, and stores them in the shared CutPlacement arrays of Imposition.ImpositionHelper. Each
' cell's base angles come from comparing its width and height. The form's toggle buttons then
' decide whether half of the grid, or the entries under the last index 1, are derived by mirroring
' cells already computed. CutPlacementA is then set from E or F as the cell's angle. The loops run
' columns outermost and rows innermost, and the mirrored reads depend on that order. After the
' loops, SpacingC and SpacingD are set from the net size inputs, replacing the per-cell values
' written during the loop.
Imports System.Data.SqlClient
Imports DevComponents.DotNetBar
Imports System.Drawing.Printing
Imports O2S.Components.PDFView4NET.Annotations
Imports System.Management
Imports System.Drawing.Drawing2D

Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    'Obliczanie obrotów poszczegolnych stron brutto
    Public Sub Oblicz_Obroty_Na_Komplecie(ByVal Komplet As Integer)
        ' k walks the rows from 1 to UsageRows. It is the first index of every CutPlacement array
        ' and selects the entry of CellWidths, so a cell's width depends on its row only.
        Dim k As Integer
        ' w walks the columns from 1 to UsageColumns. It is the second array index and selects the
        ' entry of CellHeights, so a cell's height depends on its column only.
        Dim w As Integer
        ' The first branch fills only entries under the last index 0 and may mirror half of the
        ' grid onto the other half. The Else branch runs when PelnyB or PelnyC is checked and also
        ' writes entries under the last index 1.
        If ButtonX_DwustronnyPelnyB.Checked = False And ButtonX_DwustronnyPelnyC.Checked = False Then
            ' Columns are the outer loop and rows the inner one. The mirroring below relies on
            ' this: a row's partner is read within the same column pass, and a column's partner
            ' comes from an earlier pass. If UsageColumns or UsageRows is below 1, no cell is
            ' touched and only the final Spacing values are set.
            For w = 1 To Imposition.ImpositionHelper.UsageColumns
                For k = 1 To Imposition.ImpositionHelper.UsageRows
                    ' SpacingC and SpacingD hold the current cell's width and height only while
                    ' the loop runs. Nothing in this method reads them, and both are overwritten
                    ' after the loops.
                    Imposition.ImpositionHelper.SpacingC = Imposition.ImpositionHelper.CellWidths(k, 0)
                    Imposition.ImpositionHelper.SpacingD = Imposition.ImpositionHelper.CellHeights(w, 0)
                    ' With Jednostronny checked, every cell gets its own angles and no mirroring
                    ' takes place.
                    If ButtonX_Jednostronny.Checked Then
                        ' Rule for a cell no wider than it is tall: E and G become 0, and F and H
                        ' become 90. For width 100 and height 150 this gives E = G = 0 and F = H =
                        ' 90.
                        If Imposition.ImpositionHelper.CellWidths(k, 0) <= Imposition.ImpositionHelper.CellHeights(w, 0) Then
                            ' Obrot_0 and Obrot_90 write identical values here, so the result
                            ' depends only on the cell's proportions. If neither button is
                            ' checked, the four entries keep whatever they held before the call.
                            If ButtonX_Obrot_0.Checked Then
                                Imposition.ImpositionHelper.CutPlacementE(k, w, Komplet, 0) = 0
                                Imposition.ImpositionHelper.CutPlacementG(k, w, Komplet, 0) = 0
                                Imposition.ImpositionHelper.CutPlacementF(k, w, Komplet, 0) = 90
                                Imposition.ImpositionHelper.CutPlacementH(k, w, Komplet, 0) = 90
                            End If
                            If ButtonX_Obrot_90.Checked Then
                                Imposition.ImpositionHelper.CutPlacementE(k, w, Komplet, 0) = 0
                                Imposition.ImpositionHelper.CutPlacementG(k, w, Komplet, 0) = 0
                                Imposition.ImpositionHelper.CutPlacementF(k, w, Komplet, 0) = 90
                                Imposition.ImpositionHelper.CutPlacementH(k, w, Komplet, 0) = 90
                            End If

                        End If
                        ' Rule for a cell wider than it is tall, the reverse of the one above: E
                        ' and G become 90, and F and H become 0. For width 150 and height 100 this
                        ' gives E = G = 90 and F = H = 0.
                        If Imposition.ImpositionHelper.CellWidths(k, 0) > Imposition.ImpositionHelper.CellHeights(w, 0) Then
                            If ButtonX_Obrot_0.Checked Then
                                Imposition.ImpositionHelper.CutPlacementE(k, w, Komplet, 0) = 90
                                Imposition.ImpositionHelper.CutPlacementG(k, w, Komplet, 0) = 90
                                Imposition.ImpositionHelper.CutPlacementF(k, w, Komplet, 0) = 0
                                Imposition.ImpositionHelper.CutPlacementH(k, w, Komplet, 0) = 0
                            End If
                            If ButtonX_Obrot_90.Checked Then
                                Imposition.ImpositionHelper.CutPlacementE(k, w, Komplet, 0) = 90
                                Imposition.ImpositionHelper.CutPlacementG(k, w, Komplet, 0) = 90
                                Imposition.ImpositionHelper.CutPlacementF(k, w, Komplet, 0) = 0
                                Imposition.ImpositionHelper.CutPlacementH(k, w, Komplet, 0) = 0
                            End If
                        End If
                        ' Brings an angle back under 360 with one subtraction, so 450 becomes 90
                        ' while 720 would become 360. The values written just above are 0 or 90,
                        ' so this only changes entries left over from earlier when no rotation
                        ' button was checked.
                        If Imposition.ImpositionHelper.CutPlacementE(k, w, Komplet, 0) >= 360 Then
                            Imposition.ImpositionHelper.CutPlacementE(k, w, Komplet, 0) = Imposition.ImpositionHelper.CutPlacementE(k, w, Komplet, 0) - 360
                        End If
                        If Imposition.ImpositionHelper.CutPlacementG(k, w, Komplet, 0) >= 360 Then
                            Imposition.ImpositionHelper.CutPlacementG(k, w, Komplet, 0) = Imposition.ImpositionHelper.CutPlacementG(k, w, Komplet, 0) - 360
                        End If
                        If Imposition.ImpositionHelper.CutPlacementF(k, w, Komplet, 0) >= 360 Then
                            Imposition.ImpositionHelper.CutPlacementF(k, w, Komplet, 0) = Imposition.ImpositionHelper.CutPlacementF(k, w, Komplet, 0) - 360
                        End If
                        If Imposition.ImpositionHelper.CutPlacementH(k, w, Komplet, 0) >= 360 Then
                            Imposition.ImpositionHelper.CutPlacementH(k, w, Komplet, 0) = Imposition.ImpositionHelper.CutPlacementH(k, w, Komplet, 0) - 360
                        End If
                        ' A receives the E angle for a portrait cell. When freshly computed, both
                        ' this case and the next give A = 0, because the chosen entry is the one
                        ' set to 0 above.
                        If Imposition.ImpositionHelper.CellWidths(k, 0) <= Imposition.ImpositionHelper.CellHeights(w, 0) Then
                            Imposition.ImpositionHelper.CutPlacementA(k, w, Komplet, 0) = Imposition.ImpositionHelper.CutPlacementE(k, w, Komplet, 0)
                        End If
                        ' For a landscape cell, A takes F instead. The same pair of assignments
                        ' runs again for all cells after the three mode blocks.
                        If Imposition.ImpositionHelper.CellWidths(k, 0) > Imposition.ImpositionHelper.CellHeights(w, 0) Then
                            Imposition.ImpositionHelper.CutPlacementA(k, w, Komplet, 0) = Imposition.ImpositionHelper.CutPlacementF(k, w, Komplet, 0)
                        End If
                    End If
                    ' With NiepelnyB checked, rows up to half of NUD_UzytkiKolumny get their own
                    ' angles. The remaining rows copy a converted angle from the row mirrored
                    ' across the grid in the same column.
                    If ButtonX_DwustronnyNiepelnyB.Checked Then
                        ' In VB, / is floating-point division, so an odd count is not rounded.
                        ' With 5 the boundary is 2.5: rows 1 and 2 are computed here and rows from
                        ' 3 on are mirrored. The boundary comes from NUD_UzytkiKolumny, while the
                        ' mirror index below uses UsageRows.
                        If k <= NUD_UzytkiKolumny.Value / 2 Then
                            ' Same width-against-height rule as for Jednostronny, applied to the
                            ' first half only.
                            If Imposition.ImpositionHelper.CellWidths(k, 0) <= Imposition.ImpositionHelper.CellHeights(w, 0) Then
                                If ButtonX_Obrot_0.Checked Then
                                    Imposition.ImpositionHelper.CutPlacementE(k, w, Komplet, 0) = 0
                                    Imposition.ImpositionHelper.CutPlacementG(k, w, Komplet, 0) = 0
                                    Imposition.ImpositionHelper.CutPlacementF(k, w, Komplet, 0) = 90
                                    Imposition.ImpositionHelper.CutPlacementH(k, w, Komplet, 0) = 90
                                End If
                                If ButtonX_Obrot_90.Checked Then
                                    Imposition.ImpositionHelper.CutPlacementE(k, w, Komplet, 0) = 0
                                    Imposition.ImpositionHelper.CutPlacementG(k, w, Komplet, 0) = 0
                                    Imposition.ImpositionHelper.CutPlacementF(k, w, Komplet, 0) = 90
                                    Imposition.ImpositionHelper.CutPlacementH(k, w, Komplet, 0) = 90
                                End If
                            End If
                            If Imposition.ImpositionHelper.CellWidths(k, 0) > Imposition.ImpositionHelper.CellHeights(w, 0) Then
                                If ButtonX_Obrot_0.Checked Then
                                    Imposition.ImpositionHelper.CutPlacementE(k, w, Komplet, 0) = 90
                                    Imposition.ImpositionHelper.CutPlacementG(k, w, Komplet, 0) = 90
                                    Imposition.ImpositionHelper.CutPlacementF(k, w, Komplet, 0) = 0
                                    Imposition.ImpositionHelper.CutPlacementH(k, w, Komplet, 0) = 0
                                End If
                                If ButtonX_Obrot_90.Checked Then
                                    Imposition.ImpositionHelper.CutPlacementE(k, w, Komplet, 0) = 90
                                    Imposition.ImpositionHelper.CutPlacementG(k, w, Komplet, 0) = 90
                                    Imposition.ImpositionHelper.CutPlacementF(k, w, Komplet, 0) = 0
                                    Imposition.ImpositionHelper.CutPlacementH(k, w, Komplet, 0) = 0
                                End If
                            End If
                            ' Here only an angle of exactly 360 is reset to 0, while other
                            ' branches subtract 360 from anything at or above it. Any other value
                            ' is kept as it is.
                            If Imposition.ImpositionHelper.CutPlacementE(k, w, Komplet, 0) = 360 Then
                                Imposition.ImpositionHelper.CutPlacementE(k, w, Komplet, 0) = 0
                            End If
                            If Imposition.ImpositionHelper.CutPlacementG(k, w, Komplet, 0) = 360 Then
                                Imposition.ImpositionHelper.CutPlacementG(k, w, Komplet, 0) = 0
                            End If
                            If Imposition.ImpositionHelper.CutPlacementF(k, w, Komplet, 0) = 360 Then
                                Imposition.ImpositionHelper.CutPlacementF(k, w, Komplet, 0) = 0
                            End If
                            If Imposition.ImpositionHelper.CutPlacementH(k, w, Komplet, 0) = 360 Then
                                Imposition.ImpositionHelper.CutPlacementH(k, w, Komplet, 0) = 0
                            End If
                        End If
                        ' Rows past the half boundary take their partner row UsageRows - k + 1 in
                        ' the same column. With UsageRows = 4, row 3 reads row 2 and row 4 reads
                        ' row 1; both were already filled earlier in this column pass because k
                        ' ascends. With 5 rows, row 3 is its own partner and is derived from the
                        ' value it already holds.
                        If k > NUD_UzytkiKolumny.Value / 2 Then
                            ' Conversion for E and G: 0 stays 0, 180 stays 180, 90 becomes 270 and
                            ' 270 becomes 90. A partner angle outside these four values leaves the
                            ' entry of row k unchanged.
                            If Imposition.ImpositionHelper.CutPlacementE(Imposition.ImpositionHelper.UsageRows - k + 1, w, Komplet, 0) = 0 Then
                                Imposition.ImpositionHelper.CutPlacementE(k, w, Komplet, 0) = 0
                            End If
                            If Imposition.ImpositionHelper.CutPlacementG(Imposition.ImpositionHelper.UsageRows - k + 1, w, Komplet, 0) = 0 Then
                                Imposition.ImpositionHelper.CutPlacementG(k, w, Komplet, 0) = 0
                            End If
                            If Imposition.ImpositionHelper.CutPlacementE(Imposition.ImpositionHelper.UsageRows - k + 1, w, Komplet, 0) = 180 Then
                                Imposition.ImpositionHelper.CutPlacementE(k, w, Komplet, 0) = 180
                            End If
                            If Imposition.ImpositionHelper.CutPlacementG(Imposition.ImpositionHelper.UsageRows - k + 1, w, Komplet, 0) = 180 Then
                                Imposition.ImpositionHelper.CutPlacementG(k, w, Komplet, 0) = 180
                            End If

                            ' These checks read the partner, not row k. So setting 270 here does
                            ' not trigger the 270 check that follows, unless the row is its own
                            ' partner.
                            If Imposition.ImpositionHelper.CutPlacementE(Imposition.ImpositionHelper.UsageRows - k + 1, w, Komplet, 0) = 90 Then
                                Imposition.ImpositionHelper.CutPlacementE(k, w, Komplet, 0) = 270
                            End If
                            If Imposition.ImpositionHelper.CutPlacementG(Imposition.ImpositionHelper.UsageRows - k + 1, w, Komplet, 0) = 90 Then
                                Imposition.ImpositionHelper.CutPlacementG(k, w, Komplet, 0) = 270
                            End If
                            If Imposition.ImpositionHelper.CutPlacementE(Imposition.ImpositionHelper.UsageRows - k + 1, w, Komplet, 0) = 270 Then
                                Imposition.ImpositionHelper.CutPlacementE(k, w, Komplet, 0) = 90
                            End If
                            If Imposition.ImpositionHelper.CutPlacementG(Imposition.ImpositionHelper.UsageRows - k + 1, w, Komplet, 0) = 270 Then
                                Imposition.ImpositionHelper.CutPlacementG(k, w, Komplet, 0) = 90
                            End If



                            ' F and H use the same conversion as E and G: 0 and 180 are kept, and
                            ' 90 and 270 are swapped.
                            If Imposition.ImpositionHelper.CutPlacementF(Imposition.ImpositionHelper.UsageRows - k + 1, w, Komplet, 0) = 0 Then
                                Imposition.ImpositionHelper.CutPlacementF(k, w, Komplet, 0) = 0
                            End If
                            If Imposition.ImpositionHelper.CutPlacementH(Imposition.ImpositionHelper.UsageRows - k + 1, w, Komplet, 0) = 0 Then
                                Imposition.ImpositionHelper.CutPlacementH(k, w, Komplet, 0) = 0
                            End If
                            If Imposition.ImpositionHelper.CutPlacementF(Imposition.ImpositionHelper.UsageRows - k + 1, w, Komplet, 0) = 180 Then
                                Imposition.ImpositionHelper.CutPlacementF(k, w, Komplet, 0) = 180
                            End If
                            If Imposition.ImpositionHelper.CutPlacementH(Imposition.ImpositionHelper.UsageRows - k + 1, w, Komplet, 0) = 180 Then
                                Imposition.ImpositionHelper.CutPlacementH(k, w, Komplet, 0) = 180
                            End If

                            If Imposition.ImpositionHelper.CutPlacementF(Imposition.ImpositionHelper.UsageRows - k + 1, w, Komplet, 0) = 90 Then
                                Imposition.ImpositionHelper.CutPlacementF(k, w, Komplet, 0) = 270
                            End If
                            If Imposition.ImpositionHelper.CutPlacementH(Imposition.ImpositionHelper.UsageRows - k + 1, w, Komplet, 0) = 90 Then
                                Imposition.ImpositionHelper.CutPlacementH(k, w, Komplet, 0) = 270
                            End If
                            If Imposition.ImpositionHelper.CutPlacementF(Imposition.ImpositionHelper.UsageRows - k + 1, w, Komplet, 0) = 270 Then
                                Imposition.ImpositionHelper.CutPlacementF(k, w, Komplet, 0) = 90
                            End If
                            If Imposition.ImpositionHelper.CutPlacementH(Imposition.ImpositionHelper.UsageRows - k + 1, w, Komplet, 0) = 270 Then
                                Imposition.ImpositionHelper.CutPlacementH(k, w, Komplet, 0) = 90
                            End If

                        End If

                    End If

                    ' With NiepelnyC checked, the split runs over columns instead. Columns up to
                    ' half of NUD_UzytkiWiersze get their own angles, and later columns copy a
                    ' converted angle from the mirrored column in the same row.
                    If ButtonX_DwustronnyNiepelnyC.Checked Then
                        ' As for rows, the boundary is not rounded. A count of 5 gives 2.5, so
                        ' columns 1 and 2 are computed and columns 3 to 5 are mirrored.
                        If w <= NUD_UzytkiWiersze.Value / 2 Then
                            ' Same width-against-height rule, limited to the first half of the
                            ' columns.
                            If Imposition.ImpositionHelper.CellWidths(k, 0) <= Imposition.ImpositionHelper.CellHeights(w, 0) Then
                                If ButtonX_Obrot_0.Checked Then
                                    Imposition.ImpositionHelper.CutPlacementE(k, w, Komplet, 0) = 0
                                    Imposition.ImpositionHelper.CutPlacementG(k, w, Komplet, 0) = 0
                                    Imposition.ImpositionHelper.CutPlacementF(k, w, Komplet, 0) = 90
                                    Imposition.ImpositionHelper.CutPlacementH(k, w, Komplet, 0) = 90
                                End If
                                If ButtonX_Obrot_90.Checked Then
                                    Imposition.ImpositionHelper.CutPlacementE(k, w, Komplet, 0) = 0
                                    Imposition.ImpositionHelper.CutPlacementG(k, w, Komplet, 0) = 0
                                    Imposition.ImpositionHelper.CutPlacementF(k, w, Komplet, 0) = 90
                                    Imposition.ImpositionHelper.CutPlacementH(k, w, Komplet, 0) = 90
                                End If
                            End If
                            If Imposition.ImpositionHelper.CellWidths(k, 0) > Imposition.ImpositionHelper.CellHeights(w, 0) Then
                                If ButtonX_Obrot_0.Checked Then
                                    Imposition.ImpositionHelper.CutPlacementE(k, w, Komplet, 0) = 90
                                    Imposition.ImpositionHelper.CutPlacementG(k, w, Komplet, 0) = 90
                                    Imposition.ImpositionHelper.CutPlacementF(k, w, Komplet, 0) = 0
                                    Imposition.ImpositionHelper.CutPlacementH(k, w, Komplet, 0) = 0
                                End If
                                If ButtonX_Obrot_90.Checked Then
                                    Imposition.ImpositionHelper.CutPlacementE(k, w, Komplet, 0) = 90
                                    Imposition.ImpositionHelper.CutPlacementG(k, w, Komplet, 0) = 90
                                    Imposition.ImpositionHelper.CutPlacementF(k, w, Komplet, 0) = 0
                                    Imposition.ImpositionHelper.CutPlacementH(k, w, Komplet, 0) = 0
                                End If
                            End If
                            ' Again, only an exact 360 is reset to 0.
                            If Imposition.ImpositionHelper.CutPlacementE(k, w, Komplet, 0) = 360 Then
                                Imposition.ImpositionHelper.CutPlacementE(k, w, Komplet, 0) = 0
                            End If
                            If Imposition.ImpositionHelper.CutPlacementG(k, w, Komplet, 0) = 360 Then
                                Imposition.ImpositionHelper.CutPlacementG(k, w, Komplet, 0) = 0
                            End If
                            If Imposition.ImpositionHelper.CutPlacementF(k, w, Komplet, 0) = 360 Then
                                Imposition.ImpositionHelper.CutPlacementF(k, w, Komplet, 0) = 0
                            End If
                            If Imposition.ImpositionHelper.CutPlacementH(k, w, Komplet, 0) = 360 Then
                                Imposition.ImpositionHelper.CutPlacementH(k, w, Komplet, 0) = 0
                            End If
                        End If
                        ' The partner is column UsageColumns - w + 1 in the same row k. With
                        ' UsageColumns = 4, column 3 reads column 2 and column 4 reads column 1.
                        ' Those columns were filled in earlier passes of the outer loop, so all
                        ' their rows are ready.
                        If w > NUD_UzytkiWiersze.Value / 2 Then
                            ' The column conversion for E and G differs from the row case: 0
                            ' becomes 180 and 180 becomes 0, while 90 and 270 are kept. Values
                            ' outside these four leave the entry unchanged.
                            If Imposition.ImpositionHelper.CutPlacementE(k, Imposition.ImpositionHelper.UsageColumns - w + 1, Komplet, 0) = 0 Then
                                Imposition.ImpositionHelper.CutPlacementE(k, w, Komplet, 0) = 180
                            End If
                            If Imposition.ImpositionHelper.CutPlacementG(k, Imposition.ImpositionHelper.UsageColumns - w + 1, Komplet, 0) = 0 Then
                                Imposition.ImpositionHelper.CutPlacementG(k, w, Komplet, 0) = 180
                            End If
                            ' Because this check reads the partner instead of column w, it does
                            ' not undo the 0-to-180 assignment made just above.
                            If Imposition.ImpositionHelper.CutPlacementE(k, Imposition.ImpositionHelper.UsageColumns - w + 1, Komplet, 0) = 180 Then
                                Imposition.ImpositionHelper.CutPlacementE(k, w, Komplet, 0) = 0
                            End If
                            If Imposition.ImpositionHelper.CutPlacementG(k, Imposition.ImpositionHelper.UsageColumns - w + 1, Komplet, 0) = 180 Then
                                Imposition.ImpositionHelper.CutPlacementG(k, w, Komplet, 0) = 0
                            End If
                            If Imposition.ImpositionHelper.CutPlacementE(k, Imposition.ImpositionHelper.UsageColumns - w + 1, Komplet, 0) = 90 Then
                                Imposition.ImpositionHelper.CutPlacementE(k, w, Komplet, 0) = 90
                            End If
                            If Imposition.ImpositionHelper.CutPlacementG(k, Imposition.ImpositionHelper.UsageColumns - w + 1, Komplet, 0) = 90 Then
                                Imposition.ImpositionHelper.CutPlacementG(k, w, Komplet, 0) = 90
                            End If
                            If Imposition.ImpositionHelper.CutPlacementE(k, Imposition.ImpositionHelper.UsageColumns - w + 1, Komplet, 0) = 270 Then
                                Imposition.ImpositionHelper.CutPlacementE(k, w, Komplet, 0) = 270
                            End If
                            If Imposition.ImpositionHelper.CutPlacementG(k, Imposition.ImpositionHelper.UsageColumns - w + 1, Komplet, 0) = 270 Then
                                Imposition.ImpositionHelper.CutPlacementG(k, w, Komplet, 0) = 270
                            End If


                            ' F and H follow the same column conversion: 0 and 180 are swapped,
                            ' and 90 and 270 are kept.
                            If Imposition.ImpositionHelper.CutPlacementF(k, Imposition.ImpositionHelper.UsageColumns - w + 1, Komplet, 0) = 0 Then
                                Imposition.ImpositionHelper.CutPlacementF(k, w, Komplet, 0) = 180
                            End If
                            If Imposition.ImpositionHelper.CutPlacementH(k, Imposition.ImpositionHelper.UsageColumns - w + 1, Komplet, 0) = 0 Then
                                Imposition.ImpositionHelper.CutPlacementH(k, w, Komplet, 0) = 180
                            End If
                            If Imposition.ImpositionHelper.CutPlacementF(k, Imposition.ImpositionHelper.UsageColumns - w + 1, Komplet, 0) = 180 Then
                                Imposition.ImpositionHelper.CutPlacementF(k, w, Komplet, 0) = 0
                            End If
                            If Imposition.ImpositionHelper.CutPlacementH(k, Imposition.ImpositionHelper.UsageColumns - w + 1, Komplet, 0) = 180 Then
                                Imposition.ImpositionHelper.CutPlacementH(k, w, Komplet, 0) = 0
                            End If
                            If Imposition.ImpositionHelper.CutPlacementF(k, Imposition.ImpositionHelper.UsageColumns - w + 1, Komplet, 0) = 90 Then
                                Imposition.ImpositionHelper.CutPlacementF(k, w, Komplet, 0) = 90
                            End If
                            If Imposition.ImpositionHelper.CutPlacementH(k, Imposition.ImpositionHelper.UsageColumns - w + 1, Komplet, 0) = 90 Then
                                Imposition.ImpositionHelper.CutPlacementH(k, w, Komplet, 0) = 90
                            End If
                            If Imposition.ImpositionHelper.CutPlacementF(k, Imposition.ImpositionHelper.UsageColumns - w + 1, Komplet, 0) = 270 Then
                                Imposition.ImpositionHelper.CutPlacementF(k, w, Komplet, 0) = 270
                            End If
                            If Imposition.ImpositionHelper.CutPlacementH(k, Imposition.ImpositionHelper.UsageColumns - w + 1, Komplet, 0) = 270 Then
                                Imposition.ImpositionHelper.CutPlacementH(k, w, Komplet, 0) = 270
                            End If

                        End If


                    End If


                    ' Whichever mode block ran, A is set for every cell from E or F according to
                    ' the cell's proportions. Example with NiepelnyC and both columns 150 high: a
                    ' cell of width 100 whose partner column has E = 0 gets E = 180, so A = 180,
                    ' while the partner keeps A = 0. If no mode button is checked, A is still
                    ' copied from the unchanged E or F.
                    If Imposition.ImpositionHelper.CellWidths(k, 0) <= Imposition.ImpositionHelper.CellHeights(w, 0) Then
                        Imposition.ImpositionHelper.CutPlacementA(k, w, Komplet, 0) = Imposition.ImpositionHelper.CutPlacementE(k, w, Komplet, 0)
                    End If

                    ' Landscape cells take F. So under NiepelnyC, a mirrored landscape cell whose
                    ' partner has F = 0 gets F = 180 and ends with A = 180 as well.
                    If Imposition.ImpositionHelper.CellWidths(k, 0) > Imposition.ImpositionHelper.CellHeights(w, 0) Then
                        Imposition.ImpositionHelper.CutPlacementA(k, w, Komplet, 0) = Imposition.ImpositionHelper.CutPlacementF(k, w, Komplet, 0)
                    End If

                Next
            Next
        Else
            ' Full duplex. Each cell first gets its index 0 entries by the usual rule. Then PelnyB
            ' or PelnyC writes converted angles under index 1 at the mirrored row.
            For w = 1 To Imposition.ImpositionHelper.UsageColumns
                For k = 1 To Imposition.ImpositionHelper.UsageRows
                    ' As in the first branch, these per-cell values last only until the
                    ' assignments after the loops.
                    Imposition.ImpositionHelper.SpacingC = Imposition.ImpositionHelper.CellWidths(k, 0)
                    Imposition.ImpositionHelper.SpacingD = Imposition.ImpositionHelper.CellHeights(w, 0)

                    ' Portrait rule, identical to the first branch: E = G = 0 and F = H = 90, and
                    ' both rotation buttons give the same result.
                    If Imposition.ImpositionHelper.CellWidths(k, 0) <= Imposition.ImpositionHelper.CellHeights(w, 0) Then
                        If ButtonX_Obrot_0.Checked Then
                            Imposition.ImpositionHelper.CutPlacementE(k, w, Komplet, 0) = 0
                            Imposition.ImpositionHelper.CutPlacementG(k, w, Komplet, 0) = 0
                            Imposition.ImpositionHelper.CutPlacementF(k, w, Komplet, 0) = 90
                            Imposition.ImpositionHelper.CutPlacementH(k, w, Komplet, 0) = 90
                        End If
                        If ButtonX_Obrot_90.Checked Then
                            Imposition.ImpositionHelper.CutPlacementE(k, w, Komplet, 0) = 0
                            Imposition.ImpositionHelper.CutPlacementG(k, w, Komplet, 0) = 0
                            Imposition.ImpositionHelper.CutPlacementF(k, w, Komplet, 0) = 90
                            Imposition.ImpositionHelper.CutPlacementH(k, w, Komplet, 0) = 90
                        End If

                    End If
                    ' Landscape rule: E = G = 90 and F = H = 0. With no rotation button checked,
                    ' the old entries stay.
                    If Imposition.ImpositionHelper.CellWidths(k, 0) > Imposition.ImpositionHelper.CellHeights(w, 0) Then
                        If ButtonX_Obrot_0.Checked Then
                            Imposition.ImpositionHelper.CutPlacementE(k, w, Komplet, 0) = 90
                            Imposition.ImpositionHelper.CutPlacementG(k, w, Komplet, 0) = 90
                            Imposition.ImpositionHelper.CutPlacementF(k, w, Komplet, 0) = 0
                            Imposition.ImpositionHelper.CutPlacementH(k, w, Komplet, 0) = 0
                        End If
                        If ButtonX_Obrot_90.Checked Then
                            Imposition.ImpositionHelper.CutPlacementE(k, w, Komplet, 0) = 90
                            Imposition.ImpositionHelper.CutPlacementG(k, w, Komplet, 0) = 90
                            Imposition.ImpositionHelper.CutPlacementF(k, w, Komplet, 0) = 0
                            Imposition.ImpositionHelper.CutPlacementH(k, w, Komplet, 0) = 0
                        End If
                    End If

                    ' With PelnyB, each cell's index 0 angles are converted and written under
                    ' index 1 at row UsageRows - k + 1 of the same column. 0 and 180 are kept, and
                    ' 90 and 270 are swapped.
                    If ButtonX_DwustronnyPelnyB.Checked Then
                        ' Normalizing first lets a stored 450 reach the conversion as 90. An angle
                        ' that still matches none of the four values below writes nothing under
                        ' index 1.
                        If Imposition.ImpositionHelper.CutPlacementE(k, w, Komplet, 0) >= 360 Then
                            Imposition.ImpositionHelper.CutPlacementE(k, w, Komplet, 0) = Imposition.ImpositionHelper.CutPlacementE(k, w, Komplet, 0) - 360
                        End If
                        If Imposition.ImpositionHelper.CutPlacementG(k, w, Komplet, 0) >= 360 Then
                            Imposition.ImpositionHelper.CutPlacementG(k, w, Komplet, 0) = Imposition.ImpositionHelper.CutPlacementG(k, w, Komplet, 0) - 360
                        End If
                        If Imposition.ImpositionHelper.CutPlacementF(k, w, Komplet, 0) >= 360 Then
                            Imposition.ImpositionHelper.CutPlacementF(k, w, Komplet, 0) = Imposition.ImpositionHelper.CutPlacementF(k, w, Komplet, 0) - 360
                        End If
                        If Imposition.ImpositionHelper.CutPlacementH(k, w, Komplet, 0) >= 360 Then
                            Imposition.ImpositionHelper.CutPlacementH(k, w, Komplet, 0) = Imposition.ImpositionHelper.CutPlacementH(k, w, Komplet, 0) - 360
                        End If


                        ' Example with UsageRows = 3: row 1 writes row 3 under index 1, row 3
                        ' writes row 1, and row 2 writes itself. Source and target sit under
                        ' different last indexes, so no write affects a later check.
                        If Imposition.ImpositionHelper.CutPlacementE(k, w, Komplet, 0) = 0 Then
                            Imposition.ImpositionHelper.CutPlacementE(Imposition.ImpositionHelper.UsageRows - k + 1, w, Komplet, 1) = 0
                        End If
                        If Imposition.ImpositionHelper.CutPlacementG(k, w, Komplet, 0) = 0 Then
                            Imposition.ImpositionHelper.CutPlacementG(Imposition.ImpositionHelper.UsageRows - k + 1, w, Komplet, 1) = 0
                        End If
                        If Imposition.ImpositionHelper.CutPlacementE(k, w, Komplet, 0) = 180 Then
                            Imposition.ImpositionHelper.CutPlacementE(Imposition.ImpositionHelper.UsageRows - k + 1, w, Komplet, 1) = 180
                        End If
                        If Imposition.ImpositionHelper.CutPlacementG(k, w, Komplet, 0) = 180 Then
                            Imposition.ImpositionHelper.CutPlacementG(Imposition.ImpositionHelper.UsageRows - k + 1, w, Komplet, 1) = 180
                        End If
                        ' A landscape cell has E = 90, which becomes 270 under index 1 at its
                        ' mirrored row, while its F = 0 stays 0.
                        If Imposition.ImpositionHelper.CutPlacementE(k, w, Komplet, 0) = 90 Then
                            Imposition.ImpositionHelper.CutPlacementE(Imposition.ImpositionHelper.UsageRows - k + 1, w, Komplet, 1) = 270
                        End If
                        If Imposition.ImpositionHelper.CutPlacementG(k, w, Komplet, 0) = 90 Then
                            Imposition.ImpositionHelper.CutPlacementG(Imposition.ImpositionHelper.UsageRows - k + 1, w, Komplet, 1) = 270
                        End If
                        If Imposition.ImpositionHelper.CutPlacementE(k, w, Komplet, 0) = 270 Then
                            Imposition.ImpositionHelper.CutPlacementE(Imposition.ImpositionHelper.UsageRows - k + 1, w, Komplet, 1) = 90
                        End If
                        If Imposition.ImpositionHelper.CutPlacementG(k, w, Komplet, 0) = 270 Then
                            Imposition.ImpositionHelper.CutPlacementG(Imposition.ImpositionHelper.UsageRows - k + 1, w, Komplet, 1) = 90
                        End If

                        ' F and H use the same conversion as E and G in this block.
                        If Imposition.ImpositionHelper.CutPlacementF(k, w, Komplet, 0) = 0 Then
                            Imposition.ImpositionHelper.CutPlacementF(Imposition.ImpositionHelper.UsageRows - k + 1, w, Komplet, 1) = 0
                        End If
                        If Imposition.ImpositionHelper.CutPlacementH(k, w, Komplet, 0) = 0 Then
                            Imposition.ImpositionHelper.CutPlacementH(Imposition.ImpositionHelper.UsageRows - k + 1, w, Komplet, 1) = 0
                        End If
                        If Imposition.ImpositionHelper.CutPlacementF(k, w, Komplet, 0) = 180 Then
                            Imposition.ImpositionHelper.CutPlacementF(Imposition.ImpositionHelper.UsageRows - k + 1, w, Komplet, 1) = 180
                        End If
                        If Imposition.ImpositionHelper.CutPlacementH(k, w, Komplet, 0) = 180 Then
                            Imposition.ImpositionHelper.CutPlacementH(Imposition.ImpositionHelper.UsageRows - k + 1, w, Komplet, 1) = 180
                        End If
                        If Imposition.ImpositionHelper.CutPlacementF(k, w, Komplet, 0) = 90 Then
                            Imposition.ImpositionHelper.CutPlacementF(Imposition.ImpositionHelper.UsageRows - k + 1, w, Komplet, 1) = 270
                        End If
                        If Imposition.ImpositionHelper.CutPlacementH(k, w, Komplet, 0) = 90 Then
                            Imposition.ImpositionHelper.CutPlacementH(Imposition.ImpositionHelper.UsageRows - k + 1, w, Komplet, 1) = 270
                        End If
                        If Imposition.ImpositionHelper.CutPlacementF(k, w, Komplet, 0) = 270 Then
                            Imposition.ImpositionHelper.CutPlacementF(Imposition.ImpositionHelper.UsageRows - k + 1, w, Komplet, 1) = 90
                        End If
                        If Imposition.ImpositionHelper.CutPlacementH(k, w, Komplet, 0) = 270 Then
                            Imposition.ImpositionHelper.CutPlacementH(Imposition.ImpositionHelper.UsageRows - k + 1, w, Komplet, 1) = 90
                        End If

                    End If

                    ' With PelnyC, the target is still the mirrored row UsageRows - k + 1 under
                    ' index 1, but the conversion differs: 0 and 180 are swapped, and 90 and 270
                    ' are kept. If both Pelny buttons are checked, this block runs second and its
                    ' writes replace those of PelnyB.
                    If ButtonX_DwustronnyPelnyC.Checked Then
                        If Imposition.ImpositionHelper.CutPlacementE(k, w, Komplet, 0) >= 360 Then
                            Imposition.ImpositionHelper.CutPlacementE(k, w, Komplet, 0) = Imposition.ImpositionHelper.CutPlacementE(k, w, Komplet, 0) - 360
                        End If
                        If Imposition.ImpositionHelper.CutPlacementG(k, w, Komplet, 0) >= 360 Then
                            Imposition.ImpositionHelper.CutPlacementG(k, w, Komplet, 0) = Imposition.ImpositionHelper.CutPlacementG(k, w, Komplet, 0) - 360
                        End If
                        If Imposition.ImpositionHelper.CutPlacementF(k, w, Komplet, 0) >= 360 Then
                            Imposition.ImpositionHelper.CutPlacementF(k, w, Komplet, 0) = Imposition.ImpositionHelper.CutPlacementF(k, w, Komplet, 0) - 360
                        End If
                        If Imposition.ImpositionHelper.CutPlacementH(k, w, Komplet, 0) >= 360 Then
                            Imposition.ImpositionHelper.CutPlacementH(k, w, Komplet, 0) = Imposition.ImpositionHelper.CutPlacementH(k, w, Komplet, 0) - 360
                        End If

                        ' Example: a portrait cell with E = 0 and F = 90 writes E = 180 and F = 90
                        ' under index 1 at its mirrored row.
                        If Imposition.ImpositionHelper.CutPlacementE(k, w, Komplet, 0) = 0 Then
                            Imposition.ImpositionHelper.CutPlacementE(Imposition.ImpositionHelper.UsageRows - k + 1, w, Komplet, 1) = 180
                        End If
                        If Imposition.ImpositionHelper.CutPlacementG(k, w, Komplet, 0) = 0 Then
                            Imposition.ImpositionHelper.CutPlacementG(Imposition.ImpositionHelper.UsageRows - k + 1, w, Komplet, 1) = 180
                        End If
                        If Imposition.ImpositionHelper.CutPlacementE(k, w, Komplet, 0) = 180 Then
                            Imposition.ImpositionHelper.CutPlacementE(Imposition.ImpositionHelper.UsageRows - k + 1, w, Komplet, 1) = 0
                        End If
                        If Imposition.ImpositionHelper.CutPlacementG(k, w, Komplet, 0) = 180 Then
                            Imposition.ImpositionHelper.CutPlacementG(Imposition.ImpositionHelper.UsageRows - k + 1, w, Komplet, 1) = 0
                        End If

                        ' 90 and 270 are written unchanged, so a landscape cell with E = 90 and F
                        ' = 0 gives E = 90 and F = 180 under index 1.
                        If Imposition.ImpositionHelper.CutPlacementE(k, w, Komplet, 0) = 90 Then
                            Imposition.ImpositionHelper.CutPlacementE(Imposition.ImpositionHelper.UsageRows - k + 1, w, Komplet, 1) = 90
                        End If
                        If Imposition.ImpositionHelper.CutPlacementG(k, w, Komplet, 0) = 90 Then
                            Imposition.ImpositionHelper.CutPlacementG(Imposition.ImpositionHelper.UsageRows - k + 1, w, Komplet, 1) = 90
                        End If
                        If Imposition.ImpositionHelper.CutPlacementE(k, w, Komplet, 0) = 270 Then
                            Imposition.ImpositionHelper.CutPlacementE(Imposition.ImpositionHelper.UsageRows - k + 1, w, Komplet, 1) = 270
                        End If
                        If Imposition.ImpositionHelper.CutPlacementG(k, w, Komplet, 0) = 270 Then
                            Imposition.ImpositionHelper.CutPlacementG(Imposition.ImpositionHelper.UsageRows - k + 1, w, Komplet, 1) = 270
                        End If

                        ' F and H use the same conversion as E and G in this block.
                        If Imposition.ImpositionHelper.CutPlacementF(k, w, Komplet, 0) = 0 Then
                            Imposition.ImpositionHelper.CutPlacementF(Imposition.ImpositionHelper.UsageRows - k + 1, w, Komplet, 1) = 180
                        End If
                        If Imposition.ImpositionHelper.CutPlacementH(k, w, Komplet, 0) = 0 Then
                            Imposition.ImpositionHelper.CutPlacementH(Imposition.ImpositionHelper.UsageRows - k + 1, w, Komplet, 1) = 180
                        End If
                        If Imposition.ImpositionHelper.CutPlacementF(k, w, Komplet, 0) = 180 Then
                            Imposition.ImpositionHelper.CutPlacementF(Imposition.ImpositionHelper.UsageRows - k + 1, w, Komplet, 1) = 0
                        End If
                        If Imposition.ImpositionHelper.CutPlacementH(k, w, Komplet, 0) = 180 Then
                            Imposition.ImpositionHelper.CutPlacementH(Imposition.ImpositionHelper.UsageRows - k + 1, w, Komplet, 1) = 0
                        End If
                        If Imposition.ImpositionHelper.CutPlacementF(k, w, Komplet, 0) = 90 Then
                            Imposition.ImpositionHelper.CutPlacementF(Imposition.ImpositionHelper.UsageRows - k + 1, w, Komplet, 1) = 90
                        End If
                        If Imposition.ImpositionHelper.CutPlacementH(k, w, Komplet, 0) = 90 Then
                            Imposition.ImpositionHelper.CutPlacementH(Imposition.ImpositionHelper.UsageRows - k + 1, w, Komplet, 1) = 90
                        End If
                        If Imposition.ImpositionHelper.CutPlacementF(k, w, Komplet, 0) = 270 Then
                            Imposition.ImpositionHelper.CutPlacementF(Imposition.ImpositionHelper.UsageRows - k + 1, w, Komplet, 1) = 270
                        End If
                        If Imposition.ImpositionHelper.CutPlacementH(k, w, Komplet, 0) = 270 Then
                            Imposition.ImpositionHelper.CutPlacementH(Imposition.ImpositionHelper.UsageRows - k + 1, w, Komplet, 1) = 270
                        End If
                    End If

                    ' A under index 0 is chosen from E or F by the cell's index 0 width and
                    ' height, as in the first branch.
                    If Imposition.ImpositionHelper.CellWidths(k, 0) <= Imposition.ImpositionHelper.CellHeights(w, 0) Then
                        Imposition.ImpositionHelper.CutPlacementA(k, w, Komplet, 0) = Imposition.ImpositionHelper.CutPlacementE(k, w, Komplet, 0)
                    End If

                    If Imposition.ImpositionHelper.CellWidths(k, 0) > Imposition.ImpositionHelper.CellHeights(w, 0) Then
                        Imposition.ImpositionHelper.CutPlacementA(k, w, Komplet, 0) = Imposition.ImpositionHelper.CutPlacementF(k, w, Komplet, 0)
                    End If

                    ' A under index 1 is chosen from this cell's own index 1 entries. The choice
                    ' uses the index 1 width and height from CellWidths and CellHeights, which are
                    ' separate entries from the index 0 ones.
                    If Imposition.ImpositionHelper.CellWidths(k, 1) <= Imposition.ImpositionHelper.CellHeights(w, 1) Then
                        Imposition.ImpositionHelper.CutPlacementA(k, w, Komplet, 1) = Imposition.ImpositionHelper.CutPlacementE(k, w, Komplet, 1)
                    End If

                    If Imposition.ImpositionHelper.CellWidths(k, 1) > Imposition.ImpositionHelper.CellHeights(w, 1) Then
                        Imposition.ImpositionHelper.CutPlacementA(k, w, Komplet, 1) = Imposition.ImpositionHelper.CutPlacementF(k, w, Komplet, 1)
                    End If



                Next
            Next

        End If

        ' Sets the final SpacingC and SpacingD, replacing the last cell's values from the loop.
        ' With Obrot_0 checked, SpacingC takes NUD_HNetto_i and SpacingD takes NUD_VNetto_i;
        ' otherwise the two are swapped. Example: H 210 and V 297 give C = 210 and D = 297 with
        ' Obrot_0, and C = 297 and D = 210 without it.
        If ButtonX_Obrot_0.Checked Then
            Imposition.ImpositionHelper.SpacingC = NUD_HNetto_i.Value
            Imposition.ImpositionHelper.SpacingD = NUD_VNetto_i.Value
        Else
            ' Every state other than Obrot_0 checked takes this swapped assignment, including
            ' Obrot_90 or no button at all.
            Imposition.ImpositionHelper.SpacingC = NUD_VNetto_i.Value
            Imposition.ImpositionHelper.SpacingD = NUD_HNetto_i.Value
        End If


    End Sub
End Class
End Namespace
