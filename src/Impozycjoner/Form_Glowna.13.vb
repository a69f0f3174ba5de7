' Rebuilds the imposition grid whenever the NUD_UzytkiWiersze spinner changes. When OutputIsPdf is
' set, it snapshots the current placement, mirror, height and offset arrays and reallocates every
' per-cell array for the new row and column counts. It then copies old values back: layer 0 stays
' in place, while layer 1 is shifted or pulled according to which of ButtonX_DwustronnyPelnyB or
' ButtonX_DwustronnyPelnyC is checked. After that it sets duplex button availability by parity,
' derives per-row and per-column flags, runs the layout calls in a fixed order and refreshes the
' viewer. The group panel caption is refreshed whether or not OutputIsPdf is set.
Option Strict Off
Option Explicit On
Imports System.Runtime.CompilerServices
Imports O2S.Components.PDFRender4NET
Imports DevComponents.DotNetBar
Imports System.Management
Imports System.Drawing.Text
Imports Imposition
Imports SettingsExport

Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits Office2007RibbonForm

    ''' <summary>
    ''' Handles only NUD_UzytkiWiersze, yet it reads both spinners, so the grid is rebuilt from the
    ''' current value of each.
    ''' </summary>
    Private Sub RebuildUsageGrid(sender As Object, e As EventArgs) Handles NUD_UzytkiWiersze.ValueChanged
        ' The whole rebuild runs only when OutputIsPdf is set; otherwise the handler only updates
        ' the caption.
        If OutputIsPdf Then
            ' zmiana_kolorow stays True for the whole rebuild and is set back to False near the
            ' end.
            zmiana_kolorow = True
            Cursor = Cursors.WaitCursor
            ' Each old_ array is first allocated and then replaced by a reference to the live
            ' array. The later ReDim without Preserve gives the live field a new, empty array, so
            ' the old_ variable keeps the previous contents for copying.
            Dim old_CutPlacementB(CutPlacementB.GetLength(0), CutPlacementB.GetLength(1), DGW_Arkusze.ColumnCount + 1, 1) As Integer
            old_CutPlacementB = CutPlacementB
            Dim old_bigowanie_Y(CellWidths.GetLength(0), 1) As Single
            old_bigowanie_Y = CellWidths
            Dim old_bigowanie_X(CellHeights.GetLength(1), 1) As Single
            old_bigowanie_X = CellHeights
            Dim old_Y_pozycjaY(CellOffsetsX.GetLength(0), 1) As Single
            old_Y_pozycjaY = CellOffsetsX
            Dim old_X_pozycjaX(CellOffsetsY.GetLength(1), 1) As Single
            old_X_pozycjaX = CellOffsetsY
            Dim temp_bigi(MirrorFlags.GetLength(0), MirrorFlags.GetLength(1), 1) As Boolean
            temp_bigi = MirrorFlags
            ' The previous counts decide whether each axis grew or shrank, and so which copy rule
            ' applies below.
            Dim old_X As Integer = UsageRows
            Dim old_Y As Integer = UsageColumns
            ' UsageRows is read from NUD_UzytkiKolumny and UsageColumns from NUD_UzytkiWiersze;
            ' later code depends on this exact pairing.
            UsageRows = Convert.ToInt32(NUD_UzytkiKolumny.Value)
            UsageColumns = Convert.ToInt32(NUD_UzytkiWiersze.Value)

            ' IsTrial follows the parity of UsageRows and IsExpired the parity of UsageColumns: an
            ' even count gives True. The same values are assigned again before the recalculation
            ' calls.
            If UsageRows Mod 2 = 0 Then
                SettingsFileWriter.IsTrial = True
            Else
                SettingsFileWriter.IsTrial = False
            End If
            If UsageColumns Mod 2 = 0 Then
                SettingsFileWriter.IsExpired = True
            Else
                SettingsFileWriter.IsExpired = False
            End If
            ' ReDim without Preserve clears every one of these arrays. Only CutPlacementB,
            ' MirrorFlags, CellHeights and CellOffsetsY get values back below; the rest restart at
            ' 0, False or Nothing. Upper bounds are inclusive, so index 1 through the count is
            ' usable, and the sheet dimension covers 1 through ColumnCount.
            ReDim CutPlacementB(UsageRows, UsageColumns, DGW_Arkusze.ColumnCount + 1, 1)
            ReDim CutLabels(UsageRows, UsageColumns, DGW_Arkusze.ColumnCount + 1, 1)
            ReDim CutLabelsB(UsageRows, UsageColumns, DGW_Arkusze.ColumnCount + 1, 1)
            ReDim CellLabels(UsageRows, UsageColumns, 1)
            ReDim CellRgbColors(UsageRows, UsageColumns, 1)
            ReDim CellDrawColors(UsageRows, UsageColumns, 1)
            ReDim CutPlacementA(UsageRows, UsageColumns, DGW_Arkusze.ColumnCount + 1, 1)
            ReDim CutPlacementE(UsageRows, UsageColumns, DGW_Arkusze.ColumnCount + 1, 1)
            ReDim CutPlacementF(UsageRows, UsageColumns, DGW_Arkusze.ColumnCount + 1, 1)
            ReDim CutPlacementG(UsageRows, UsageColumns, DGW_Arkusze.ColumnCount + 1, 1)
            ReDim CutPlacementH(UsageRows, UsageColumns, DGW_Arkusze.ColumnCount + 1, 1)
            ReDim MirrorFlags(UsageRows, UsageColumns, 1)
            ReDim Podkreslenie(UsageRows, UsageColumns, 1), kolor_n_xy(UsageRows, UsageColumns, 1), ARK_ZAPAMIETANY(UsageRows, UsageColumns, 1), SharedAcrossSheets(UsageRows, UsageColumns, 1), CekinyI(UsageRows, UsageColumns, 1), Pozycja_Zablokowana(UsageRows, UsageColumns, 1), ClearOnAllSheets(UsageRows, UsageColumns, 1), moznaDzielicRownosc(UsageRows, UsageColumns, 1)
            ' CellHeights, CellOffsetsY and CellEnabledFlags are sized by UsageColumns alone, with
            ' two layers (0 and 1) per column.
            ReDim CellHeights(UsageColumns, 1)
            ReDim CellOffsetsY(UsageColumns, 1)
            ReDim CellEnabledFlags(UsageColumns, 1)

            ' Every column starts at the SpacingD default with zero offset. Any column past the
            ' old count keeps this default, so its enabled flag later comes out False.
            For PageIndexB = 1 To UsageColumns
                CellHeights(PageIndexB, 1) = SpacingD
                CellHeights(PageIndexB, 0) = SpacingD
                CellOffsetsY(PageIndexB, 1) = 0
                CellOffsetsY(PageIndexB, 0) = 0
                CellEnabledFlags(PageIndexB, 1) = False
                CellEnabledFlags(PageIndexB, 0) = False
            Next PageIndexB

            ' When neither full duplex button is checked, an odd count on an axis clears the
            ' matching partial duplex button and falls back to ButtonX_Jednostronny. For example,
            ' 3 rows unchecks ButtonX_DwustronnyNiepelnyB.
            If ButtonX_DwustronnyPelnyB.Checked = False And ButtonX_DwustronnyPelnyC.Checked = False Then
                If UsageRows Mod 2 <> 0 Then
                    If ButtonX_DwustronnyNiepelnyB.Checked = True Then
                        ButtonX_DwustronnyNiepelnyB.Checked = False
                        ButtonX_Jednostronny.Checked = True
                    End If
                End If

                If UsageColumns Mod 2 <> 0 Then
                    If ButtonX_DwustronnyNiepelnyC.Checked = True Then
                        ButtonX_DwustronnyNiepelnyC.Checked = False
                        ButtonX_Jednostronny.Checked = True
                    End If
                End If
            End If

            ' The partial duplex buttons can be used only when the matching count is even. For
            ' example, 4 rows enables ButtonX_DwustronnyNiepelnyB, and 5 columns disables
            ' ButtonX_DwustronnyNiepelnyC.
            If UsageRows Mod 2 = 0 Then
                ButtonX_DwustronnyNiepelnyB.Enabled = True
            Else
                ButtonX_DwustronnyNiepelnyB.Enabled = False
            End If

            If UsageColumns Mod 2 = 0 Then
                ButtonX_DwustronnyNiepelnyC.Enabled = True
            Else
                ButtonX_DwustronnyNiepelnyC.Enabled = False
            End If
            ' ActiveSheetColumn is a field that serves as the loop counter below, so its value is
            ' saved here and restored after the loops.
            Dim old_z As Integer = ActiveSheetColumn
            For ActiveSheetColumn = 1 To DGW_Arkusze.ColumnCount
                For PageIndexB = 1 To UsageColumns
                    For PageIndexA = 1 To UsageRows
                        ' GetLength minus one is the old upper bound, so only cells inside both
                        ' the old and the new grid are copied. For example, going from 2 by 2 to 4
                        ' by 3 copies only rows 1 and 2 and columns 1 and 2. Layer 0 of each kept
                        ' cell is copied to the same index.
                        If PageIndexB <= old_CutPlacementB.GetLength(1) - 1 And PageIndexA <= old_CutPlacementB.GetLength(0) - 1 Then
                            'przepisanie strony starej na prawidłowy indeks
                            CutPlacementB(PageIndexA, PageIndexB, ActiveSheetColumn, 0) = old_CutPlacementB(PageIndexA, PageIndexB, ActiveSheetColumn, 0)

                            ' Mirror flags have no sheet-column dimension, so they are copied on
                            ' the first column only.
                            If ActiveSheetColumn = 1 Then
                                MirrorFlags(PageIndexA, PageIndexB, 0) = temp_bigi(PageIndexA, PageIndexB, 0)
                            End If
                            'tutaj odpowiednio wstawiamy nr stron, bez wywalania starych stron. Zaczynamy od rogu i uzupełniamy w dół.
                            If UsageRows > old_X And UsageColumns > old_Y Then
                                If ButtonX_DwustronnyPelnyB.Checked = True Then
                                    ' Example with ButtonX_DwustronnyPelnyB: old 2 by 2, new 4 by
                                    ' 3. Old cell (1,1) lands at (1+2, 1+1) = (3,2), so the old
                                    ' block sits in the far corner.
                                    CutPlacementB(PageIndexA + (UsageRows - old_X), PageIndexB + (UsageColumns - old_Y), ActiveSheetColumn, 1) = old_CutPlacementB(PageIndexA, PageIndexB, ActiveSheetColumn, 1)
                                End If
                                If ButtonX_DwustronnyPelnyC.Checked = True Then
                                    ' With ButtonX_DwustronnyPelnyC, only the column index shifts.
                                    ' In the same 2 by 2 to 4 by 3 case, (1,1) lands at (1,2).
                                    CutPlacementB(PageIndexA, PageIndexB + (UsageColumns - old_Y), ActiveSheetColumn, 1) = old_CutPlacementB(PageIndexA, PageIndexB, ActiveSheetColumn, 1)
                                End If
                            End If
                            If UsageRows > old_X And UsageColumns <= old_Y Then
                                If ButtonX_DwustronnyPelnyB.Checked = True Then
                                    ' Rows grew and columns did not, so ButtonX_DwustronnyPelnyB
                                    ' shifts only the row index. For example, 2 to 4 rows moves
                                    ' (1,b) to (3,b).
                                    CutPlacementB(PageIndexA + (UsageRows - old_X), PageIndexB, ActiveSheetColumn, 1) = old_CutPlacementB(PageIndexA, PageIndexB, ActiveSheetColumn, 1)
                                End If
                                If ButtonX_DwustronnyPelnyC.Checked = True Then
                                    CutPlacementB(PageIndexA, PageIndexB, ActiveSheetColumn, 1) = old_CutPlacementB(PageIndexA, PageIndexB, ActiveSheetColumn, 1)
                                End If
                            End If
                            If UsageRows <= old_X And UsageColumns > old_Y Then
                                If ButtonX_DwustronnyPelnyB.Checked = True Then
                                    ' Here the ButtonX_DwustronnyPelnyB column shift is one less
                                    ' than the growth. For example, columns 2 to 3 give a shift of
                                    ' 0, and 2 to 4 give a shift of 1.
                                    CutPlacementB(PageIndexA, PageIndexB + (UsageColumns - old_Y - 1), ActiveSheetColumn, 1) = old_CutPlacementB(PageIndexA, PageIndexB, ActiveSheetColumn, 1)
                                End If
                                If ButtonX_DwustronnyPelnyC.Checked = True Then
                                    CutPlacementB(PageIndexA, PageIndexB + (UsageColumns - old_Y), ActiveSheetColumn, 1) = old_CutPlacementB(PageIndexA, PageIndexB, ActiveSheetColumn, 1)
                                End If
                            End If
                            If UsageRows <= old_X And UsageColumns <= old_Y Then
                                If ButtonX_DwustronnyPelnyB.Checked = True Then
                                    ' Rows shrank, so the new cell reads from further down the old
                                    ' grid. For example, 4 to 2 rows makes new (1,b) read old
                                    ' (3,b), which keeps the last rows.
                                    CutPlacementB(PageIndexA, PageIndexB, ActiveSheetColumn, 1) = old_CutPlacementB(PageIndexA + (old_X - UsageRows), PageIndexB, ActiveSheetColumn, 1)
                                End If
                                If ButtonX_DwustronnyPelnyC.Checked = True Then
                                    ' Columns shrank, so with ButtonX_DwustronnyPelnyC the new
                                    ' cell reads from the right. For example, 5 to 3 columns makes
                                    ' new (a,1) read old (a,3).
                                    CutPlacementB(PageIndexA, PageIndexB, ActiveSheetColumn, 1) = old_CutPlacementB(PageIndexA, PageIndexB + (old_Y - UsageColumns), ActiveSheetColumn, 1)
                                End If
                            End If

                            ' MirrorFlags layer 1 follows the same index rules as CutPlacementB
                            ' layer 1. It runs only on sheet column 1 because MirrorFlags has no
                            ' sheet dimension.
                            If ActiveSheetColumn = 1 Then 'bigi robimy tylko raz

                                If UsageRows > old_X And UsageColumns > old_Y Then
                                    If ButtonX_DwustronnyPelnyB.Checked = True Then
                                        MirrorFlags(PageIndexA + (UsageRows - old_X), PageIndexB + (UsageColumns - old_Y), 1) = temp_bigi(PageIndexA, PageIndexB, 1)
                                    End If
                                    If ButtonX_DwustronnyPelnyC.Checked = True Then
                                        MirrorFlags(PageIndexA, PageIndexB + (UsageColumns - old_Y), 1) = temp_bigi(PageIndexA, PageIndexB, 1)
                                    End If
                                End If

                                If UsageRows > old_X And UsageColumns <= old_Y Then
                                    If ButtonX_DwustronnyPelnyB.Checked = True Then
                                        MirrorFlags(PageIndexA + (UsageRows - old_X), PageIndexB, 1) = temp_bigi(PageIndexA, PageIndexB, 1)
                                    End If
                                    If ButtonX_DwustronnyPelnyC.Checked = True Then
                                        MirrorFlags(PageIndexA, PageIndexB, 1) = temp_bigi(PageIndexA, PageIndexB, 1)
                                    End If
                                End If

                                If UsageRows <= old_X And UsageColumns > old_Y Then
                                    If ButtonX_DwustronnyPelnyB.Checked = True Then
                                        MirrorFlags(PageIndexA, PageIndexB + (UsageColumns - old_Y - 1), 1) = temp_bigi(PageIndexA, PageIndexB, 1)
                                    End If
                                    If ButtonX_DwustronnyPelnyC.Checked = True Then
                                        MirrorFlags(PageIndexA, PageIndexB + (UsageColumns - old_Y), 1) = temp_bigi(PageIndexA, PageIndexB, 1)
                                    End If
                                End If

                                If UsageRows <= old_X And UsageColumns <= old_Y Then
                                    If ButtonX_DwustronnyPelnyB.Checked = True Then
                                        'przepisujemy składki 180 st na nowe 90 st
                                        MirrorFlags(PageIndexA, PageIndexB, 1) = temp_bigi(PageIndexA + (old_X - UsageRows), PageIndexB, 1)
                                    End If
                                    If ButtonX_DwustronnyPelnyC.Checked = True Then
                                        MirrorFlags(PageIndexA, PageIndexB, 1) = temp_bigi(PageIndexA, PageIndexB + (old_Y - UsageColumns), 1)
                                    End If
                                End If
                            End If 'If ActiveSheetColumn = 1 Then

                        End If 'old_CutPlacementB.GetLength(1) - 1
                    Next PageIndexA
                Next PageIndexB
            Next ActiveSheetColumn

            ' The guard bound is the old column count, because the old CellHeights had
            ' UsageColumns upper bound. Layer 0 height and offset are copied in place.
            For PageIndexB = 1 To UsageColumns
                If PageIndexB <= old_bigowanie_X.GetLength(0) - 1 Then
                    CellHeights(PageIndexB, 0) = old_bigowanie_X(PageIndexB, 0)
                    CellOffsetsY(PageIndexB, 0) = old_X_pozycjaX(PageIndexB, 0)

                    If UsageRows > old_X And UsageColumns > old_Y Then
                        If ButtonX_DwustronnyPelnyB.Checked = True Then
                            ' Both full duplex buttons use the same column shift when both axes
                            ' grew. For example, 2 to 3 columns moves old column 1 to column 2.
                            CellHeights(PageIndexB + (UsageColumns - old_Y), 1) = old_bigowanie_X(PageIndexB, 1)
                        End If
                        If ButtonX_DwustronnyPelnyC.Checked = True Then
                            CellHeights(PageIndexB + (UsageColumns - old_Y), 1) = old_bigowanie_X(PageIndexB, 1)
                        End If
                        If ButtonX_DwustronnyPelnyB.Checked = True Then
                            CellOffsetsY(PageIndexB + (UsageColumns - old_Y), 1) = old_X_pozycjaX(PageIndexB, 1)
                        End If
                        If ButtonX_DwustronnyPelnyC.Checked = True Then
                            CellOffsetsY(PageIndexB + (UsageColumns - old_Y), 1) = old_X_pozycjaX(PageIndexB, 1)
                        End If
                    End If

                    If UsageRows > old_X And UsageColumns <= old_Y Then
                        If ButtonX_DwustronnyPelnyB.Checked = True Then
                            CellHeights(PageIndexB, 1) = old_bigowanie_X(PageIndexB, 1)
                        End If
                        If ButtonX_DwustronnyPelnyC.Checked = True Then
                            CellHeights(PageIndexB, 1) = old_bigowanie_X(PageIndexB, 1)
                        End If
                        If ButtonX_DwustronnyPelnyB.Checked = True Then
                            CellOffsetsY(PageIndexB, 1) = old_X_pozycjaX(PageIndexB, 1)
                        End If
                        If ButtonX_DwustronnyPelnyC.Checked = True Then
                            CellOffsetsY(PageIndexB, 1) = old_X_pozycjaX(PageIndexB, 1)
                        End If
                    End If

                    If UsageRows <= old_X And UsageColumns > old_Y Then
                        If ButtonX_DwustronnyPelnyB.Checked = True Then
                            ' Mirrors the -1 column shift used for CutPlacementB when only columns
                            ' grew with ButtonX_DwustronnyPelnyB. This keeps heights aligned with
                            ' the placed pages.
                            CellHeights(PageIndexB + (UsageColumns - old_Y - 1), 1) = old_bigowanie_X(PageIndexB, 1)
                        End If
                        If ButtonX_DwustronnyPelnyC.Checked = True Then
                            CellHeights(PageIndexB + (UsageColumns - old_Y), 1) = old_bigowanie_X(PageIndexB, 1)
                        End If
                        If ButtonX_DwustronnyPelnyB.Checked = True Then
                            CellOffsetsY(PageIndexB + (UsageColumns - old_Y - 1), 1) = old_X_pozycjaX(PageIndexB, 1)
                        End If
                        If ButtonX_DwustronnyPelnyC.Checked = True Then
                            CellOffsetsY(PageIndexB + (UsageColumns - old_Y), 1) = old_X_pozycjaX(PageIndexB, 1)
                        End If
                    End If

                    If UsageRows <= old_X And UsageColumns <= old_Y Then
                        If ButtonX_DwustronnyPelnyB.Checked = True Then
                            CellHeights(PageIndexB, 1) = old_bigowanie_X(PageIndexB, 1)
                        End If
                        If ButtonX_DwustronnyPelnyC.Checked = True Then
                            ' Only ButtonX_DwustronnyPelnyC pulls from further right when columns
                            ' shrank. For example, 4 to 2 columns makes new column 1 take old
                            ' column 3.
                            CellHeights(PageIndexB, 1) = old_bigowanie_X(PageIndexB + (old_Y - UsageColumns), 1)
                        End If
                        If ButtonX_DwustronnyPelnyB.Checked = True Then
                            CellOffsetsY(PageIndexB, 1) = old_X_pozycjaX(PageIndexB, 1)
                        End If
                        If ButtonX_DwustronnyPelnyC.Checked = True Then
                            CellOffsetsY(PageIndexB, 1) = old_X_pozycjaX(PageIndexB + (old_Y - UsageColumns), 1)
                        End If
                    End If
                End If
            Next PageIndexB

            ' The per-row widths and X offsets use the row counterpart of the rules above.
            ' CellWidths and CellOffsetsX are not reallocated in this method, so these writes go
            ' into those arrays as they stand.
            For PageIndexA = 1 To UsageRows
                If PageIndexA <= old_bigowanie_Y.GetLength(0) - 1 Then
                    CellWidths(PageIndexA, 0) = old_bigowanie_Y(PageIndexA, 0)
                    CellOffsetsX(PageIndexA, 0) = old_Y_pozycjaY(PageIndexA, 0)

                    If UsageRows > old_X And UsageColumns > old_Y Then
                        If ButtonX_DwustronnyPelnyB.Checked = True Then
                            CellWidths(PageIndexA + (UsageRows - old_X), 1) = old_bigowanie_Y(PageIndexA, 1)
                        End If
                        If ButtonX_DwustronnyPelnyC.Checked = True Then
                            ' For row data, ButtonX_DwustronnyPelnyC never shifts the index; only
                            ' ButtonX_DwustronnyPelnyB moves layer 1 rows.
                            CellWidths(PageIndexA, 1) = old_bigowanie_Y(PageIndexA, 1)
                        End If
                        If ButtonX_DwustronnyPelnyB.Checked = True Then
                            CellOffsetsX(PageIndexA + (UsageRows - old_X), 1) = old_Y_pozycjaY(PageIndexA, 1)
                        End If
                        If ButtonX_DwustronnyPelnyC.Checked = True Then
                            CellOffsetsX(PageIndexA, 1) = old_Y_pozycjaY(PageIndexA, 1)
                        End If
                    End If

                    If UsageRows > old_X And UsageColumns <= old_Y Then
                        If ButtonX_DwustronnyPelnyB.Checked = True Then
                            CellWidths(PageIndexA + (UsageRows - old_X), 1) = old_bigowanie_Y(PageIndexA, 1)
                        End If
                        If ButtonX_DwustronnyPelnyC.Checked = True Then
                            CellWidths(PageIndexA, 1) = old_bigowanie_Y(PageIndexA, 1)
                        End If
                        If ButtonX_DwustronnyPelnyB.Checked = True Then
                            CellOffsetsX(PageIndexA + (UsageRows - old_X), 1) = old_Y_pozycjaY(PageIndexA, 1)
                        End If
                        If ButtonX_DwustronnyPelnyC.Checked = True Then
                            CellOffsetsX(PageIndexA, 1) = old_Y_pozycjaY(PageIndexA, 1)
                        End If
                    End If

                    If UsageRows <= old_X And UsageColumns > old_Y Then
                        If ButtonX_DwustronnyPelnyB.Checked = True Then
                            CellWidths(PageIndexA, 1) = old_bigowanie_Y(PageIndexA, 1)
                        End If
                        If ButtonX_DwustronnyPelnyC.Checked = True Then
                            CellWidths(PageIndexA, 1) = old_bigowanie_Y(PageIndexA, 1)
                        End If
                        If ButtonX_DwustronnyPelnyB.Checked = True Then
                            CellOffsetsX(PageIndexA, 1) = old_Y_pozycjaY(PageIndexA, 1)
                        End If
                        If ButtonX_DwustronnyPelnyC.Checked = True Then
                            CellOffsetsX(PageIndexA, 1) = old_Y_pozycjaY(PageIndexA, 1)
                        End If
                    End If

                    If UsageRows <= old_X And UsageColumns <= old_Y Then
                        If ButtonX_DwustronnyPelnyB.Checked = True Then
                            ' Rows shrank, so ButtonX_DwustronnyPelnyB takes the width from the
                            ' bottom of the old range. For example, 5 to 3 rows makes new row 1
                            ' read old row 3.
                            CellWidths(PageIndexA, 1) = old_bigowanie_Y(PageIndexA + (old_X - UsageRows), 1)
                        End If
                        If ButtonX_DwustronnyPelnyC.Checked = True Then
                            CellWidths(PageIndexA, 1) = old_bigowanie_Y(PageIndexA, 1)
                        End If
                        If ButtonX_DwustronnyPelnyB.Checked = True Then
                            CellOffsetsX(PageIndexA, 1) = old_Y_pozycjaY(PageIndexA + (old_X - UsageRows), 1)
                        End If
                        If ButtonX_DwustronnyPelnyC.Checked = True Then
                            CellOffsetsX(PageIndexA, 1) = old_Y_pozycjaY(PageIndexA, 1)
                        End If
                    End If
                End If
            Next PageIndexA
            ' A single column or single row always ends with zero offset on both layers, whatever
            ' value was carried over.
            If UsageColumns = 1 Then
                CellOffsetsY(1, 1) = 0 'tylko dla nowych deklaracji, by rm gniotła łatwiej składkę gdy ma pionowe bigi
            End If
            If UsageColumns = 1 Then
                CellOffsetsY(1, 0) = 0
            End If
            If UsageRows = 1 Then
                CellOffsetsX(1, 1) = 0
            End If
            If UsageRows = 1 Then
                CellOffsetsX(1, 0) = 0
            End If

            ' A column is flagged on a layer only when its height differs from the SpacingD
            ' default. Newly added columns left at SpacingD by the earlier initialisation are
            ' therefore False.
            For PageIndexB = 1 To UsageColumns
                If CellHeights(PageIndexB, 1) <> SpacingD Then
                    CellEnabledFlags(PageIndexB, 1) = True
                Else
                    CellEnabledFlags(PageIndexB, 1) = False
                End If
                If CellHeights(PageIndexB, 0) <> SpacingD Then
                    CellEnabledFlags(PageIndexB, 0) = True
                Else
                    CellEnabledFlags(PageIndexB, 0) = False
                End If
            Next PageIndexB
            ' Rows work the same way against SpacingC, and the result is stored in
            ' CellSelectedFlags.
            For PageIndexA = 1 To UsageRows
                If CellWidths(PageIndexA, 1) <> SpacingC Then
                    CellSelectedFlags(PageIndexA, 1) = True
                Else
                    CellSelectedFlags(PageIndexA, 1) = False
                End If
                If CellWidths(PageIndexA, 0) <> SpacingC Then
                    CellSelectedFlags(PageIndexA, 0) = True
                Else
                    CellSelectedFlags(PageIndexA, 0) = False
                End If
            Next PageIndexA
            ' Restores the sheet column that was active before the copy loops reused the field as
            ' a counter.
            ActiveSheetColumn = old_z
            If UsageRows Mod 2 <> 0 Then
                SettingsFileWriter.IsTrial = False
            Else
                SettingsFileWriter.IsTrial = True
            End If
            If UsageColumns Mod 2 <> 0 Then
                SettingsFileWriter.IsExpired = False
            Else
                SettingsFileWriter.IsExpired = True
            End If
            ' These four calls run only after every array has its new size and the carried-over
            ' values, and in this order.
            Oblicz_Obroty()
            Oblicz_wyrownania()
            Przenumeruj()
            SettingsFileWriter.RecalculateLayout()

            ' The scale arrays get twice as many slots as the matching count. For example, 3 rows
            ' gives ScaleStepsB an upper bound of 6, and GridCellWidths is (6, UsageColumns).
            ReDim ScaleStepsB(UsageRows * 2)
            ReDim ScaleStepsA(UsageColumns * 2)
            ReDim ScaleStepsC(UsageRows * 2)
            ReDim ScaleStepsD(UsageColumns * 2)
            ReDim GridCellWidths(UsageRows * 2, UsageColumns)
            ReDim GridCellHeights(UsageColumns * 2, UsageRows)

            ' The summary is skipped while SettingsFileWriter.IsImporting is True.
            If SettingsFileWriter.IsImporting = False Then
                Podsumuj_skladke_I_KreatorFalse()
            End If

            ' Records the spinner value that this rebuild was done for.
            old_NUD_UzytkiWiersze_Value = Convert.ToInt32(NUD_UzytkiWiersze.Value)

            OutputIsPdf = True
            zmiana_kolorow = False
            ' The viewer panel is hidden while rysuj_ctp may run and the zoom is reset, then shown
            ' again with FitBoth zoom.
            sc_VieweryI.Visible = False
            ' rysuj_ctp is called only when SettingsFileWriter.IsRegistered is False.
            If SettingsFileWriter.IsRegistered = False Then rysuj_ctp()
            Viewer1I.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitBoth
            sc_VieweryI.Visible = True
            Cursor = Cursors.Default
        End If

        ' The caption shows the product of the two spinners as the cell count. For example, 3 by 4
        ' gives 12. This line runs even when OutputIsPdf is False.
        Me.GroupPanel_IMPOZYCJONER.Text = Messages.txtSiatka_uzytkow & Resources2.StringTable.LookupText(10580) & NUD_UzytkiKolumny.Value * NUD_UzytkiWiersze.Value & Resources2.StringTable.LookupText(26946)

    End Sub

End Class
End Namespace
