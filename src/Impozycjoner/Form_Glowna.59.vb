Imports LabelGridLayout

Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' Runs for the grid's current row in two stages. First, if the option is on, it warns when the
    ''' page size is off the reference size. Then it writes the page's facing partner into the
    ''' mirrored cell of whichever grid matches CountC, and points the Step1 set at that grid. i and
    ''' k index dimensions 0 and 1 of that grid. o picks the third-dimension layer for two of the
    ''' mirror modes. Because o is ByVal, its toggles below are seen only later in this call and
    ''' never by the caller.
    ''' </summary>
    Private Sub ValidatePairedRowSizes(ByVal e As Integer, ByVal i As Integer, ByVal k As Integer, ByVal o As Integer)
        ' With an empty list nothing happens: both the size check and the placement need a current
        ' row to read from.
        If DGW_ListaPlikowI.RowCount > 0 Then
            ' rw is the zero-based index of the selected row. The columns read below are: 0 (the
            ' value written into the grid), 1 (the page number, used for odd/even pairing), 3 and
            ' 4 (the two page sides) and 6 (a key two rows must share to be paired).
            Dim rw As Int32 = DGW_ListaPlikowI.CurrentRow.Index

            ' When this option is off, the comparison and prompt are skipped entirely and
            ' placement always runs.
            If Form_Opcje.SB_KreatorRoznicaRozmiarow.Value = True Then

                ' Both values start at 0 and stay 0 in two cases: when LabelPrefix matches neither
                ' lookup, or when CountC is outside 1 to 7. Every difference is then just the page
                ' side itself, so any page whose sides reach the tolerance is reported.
                Dim Do_porownania_rozmiarow_strony_x As Single
                ' Single is enough here because every reference size in both tables is a whole
                ' number of at most four digits. The cell values these are compared with are
                ' Objects, so the subtraction in the tests below is resolved at run time from the
                ' types the cells hold.
                Dim Do_porownania_rozmiarow_strony_y As Single


                ' Each pair below is stored short side first (x smaller than y) and is chosen by
                ' CountC. The orientation test further down relies on that order to match a
                ' rotated page against the same pair.
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
                    ' For a fixed CountC only one of these seven tests can match, so at most one
                    ' pair from this table is assigned. From CountC 1 to 6, each pair's long side
                    ' equals the short side of the pair before it: 841, 594, 420, 297, 210, 148.
                    If Imposition.ImpositionHelper.CountC = 1 Then
                        Do_porownania_rozmiarow_strony_x = 594
                    End If
                    ' x and y are set by two separate Ifs with the same test. Changing a reference
                    ' size therefore means editing both halves of its pair; a missed half would
                    ' leave one side compared against an old value or against 0.
                    If Imposition.ImpositionHelper.CountC = 1 Then
                        Do_porownania_rozmiarow_strony_y = 841
                    End If
                    ' CountC 2 gives 420 x 594. A 418 x 596 page under tolerance 3 gives
                    ' differences of 2 and 2, both below 3, so neither flag is set and no prompt
                    ' appears.
                    If Imposition.ImpositionHelper.CountC = 2 Then
                        Do_porownania_rozmiarow_strony_x = 420
                    End If
                    If Imposition.ImpositionHelper.CountC = 2 Then
                        Do_porownania_rozmiarow_strony_y = 594
                    End If
                    ' CountC 3 gives 297 x 420. With tolerance 5, a 297 x 425 page gives |425 -
                    ' 420| = 5, which meets the tolerance. Only the y comparison flags it, and
                    ' that one flag is enough for the prompt.
                    If Imposition.ImpositionHelper.CountC = 3 Then
                        Do_porownania_rozmiarow_strony_x = 297
                    End If
                    If Imposition.ImpositionHelper.CountC = 3 Then
                        Do_porownania_rozmiarow_strony_y = 420
                    End If
                    ' The CountC 4 pair, 210 x 297, reuses CountC 3's short side as its long side.
                    ' A 297 x 420 page checked under CountC 4 is portrait and differs by 87 on
                    ' column 3 and by 123 on column 4.
                    If Imposition.ImpositionHelper.CountC = 4 Then
                        Do_porownania_rozmiarow_strony_x = 210
                    End If
                    If Imposition.ImpositionHelper.CountC = 4 Then
                        Do_porownania_rozmiarow_strony_y = 297
                    End If
                    ' CountC 5 gives 148 x 210. A landscape 210 x 148 page is compared against the
                    ' pair turned round, so |210 - 210| and |148 - 148| are both 0 and it passes
                    ' just like its portrait twin.
                    If Imposition.ImpositionHelper.CountC = 5 Then
                        Do_porownania_rozmiarow_strony_x = 148
                    End If
                    If Imposition.ImpositionHelper.CountC = 5 Then
                        Do_porownania_rozmiarow_strony_y = 210
                    End If
                    ' CountC 6 gives 105 x 148. Under tolerance 1, a 106 x 148 page already
                    ' prompts, because |106 - 105| = 1 is not below the tolerance.
                    If Imposition.ImpositionHelper.CountC = 6 Then
                        Do_porownania_rozmiarow_strony_x = 105
                    End If
                    If Imposition.ImpositionHelper.CountC = 6 Then
                        Do_porownania_rozmiarow_strony_y = 148
                    End If
                    ' CountC 7 breaks the chain: 99 x 210 keeps CountC 5's long side with a
                    ' narrower short side. A 148 x 210 page checked under CountC 7 differs by 49
                    ' on column 3 and by 0 on column 4, so only the w flag is set.
                    If Imposition.ImpositionHelper.CountC = 7 Then
                        Do_porownania_rozmiarow_strony_x = 99
                    End If
                    If Imposition.ImpositionHelper.CountC = 7 Then
                        Do_porownania_rozmiarow_strony_y = 210
                    End If
                End If
                ' Second size table, also stored short side first and indexed by CountC 1 to 7. It
                ' is a separate If, not an Else, so if both lookups returned the same text, this
                ' table's values would replace the first one's.
                If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
                    ' The second table uses the same CountC keys with its own pairs, and CountC 1
                    ' gives 707 x 1000. When LabelPrefix matches this lookup and not the first
                    ' one, the values set here are the only ones the tests below use.
                    If Imposition.ImpositionHelper.CountC = 1 Then
                        Do_porownania_rozmiarow_strony_x = 707
                    End If
                    If Imposition.ImpositionHelper.CountC = 1 Then
                        Do_porownania_rozmiarow_strony_y = 1000
                    End If
                    ' CountC 2 gives 500 x 707. As in the first table, from CountC 2 to 6 each
                    ' pair's long side equals the short side of the pair before it: 1000, 707,
                    ' 500, 353, 250, 176.
                    If Imposition.ImpositionHelper.CountC = 2 Then
                        Do_porownania_rozmiarow_strony_x = 500
                    End If
                    If Imposition.ImpositionHelper.CountC = 2 Then
                        Do_porownania_rozmiarow_strony_y = 707
                    End If
                    ' CountC 3 gives 353 x 500. A 350 x 500 page with tolerance 4 gives |350 -
                    ' 353| = 3 and a difference of 0, so it passes. The same page prompts with
                    ' tolerance 3, because 3 >= 3.
                    If Imposition.ImpositionHelper.CountC = 3 Then
                        Do_porownania_rozmiarow_strony_x = 353
                    End If
                    If Imposition.ImpositionHelper.CountC = 3 Then
                        Do_porownania_rozmiarow_strony_y = 500
                    End If
                    ' CountC 4 gives 250 x 353. A landscape 353 x 250 page compares column 3 with
                    ' 353 and column 4 with 250, so it matches exactly and sets neither flag.
                    If Imposition.ImpositionHelper.CountC = 4 Then
                        Do_porownania_rozmiarow_strony_x = 250
                    End If
                    If Imposition.ImpositionHelper.CountC = 4 Then
                        Do_porownania_rozmiarow_strony_y = 353
                    End If
                    ' CountC 5 gives 176 x 250. For a flagged 180 x 250 page, the message lists
                    ' 176 x 250 as the reference and 180 x 250 as the page.
                    If Imposition.ImpositionHelper.CountC = 5 Then
                        Do_porownania_rozmiarow_strony_x = 176
                    End If
                    If Imposition.ImpositionHelper.CountC = 5 Then
                        Do_porownania_rozmiarow_strony_y = 250
                    End If
                    ' CountC 6 gives 125 x 176, the last pair of this table's halving chain.
                    If Imposition.ImpositionHelper.CountC = 6 Then
                        Do_porownania_rozmiarow_strony_x = 125
                    End If
                    If Imposition.ImpositionHelper.CountC = 6 Then
                        Do_porownania_rozmiarow_strony_y = 176
                    End If
                    ' CountC 7 gives 117 x 250, reusing CountC 5's long side. A 125 x 250 page
                    ' differs by 8 on column 3 and by 0 on column 4, so it passes with tolerance
                    ' 10 and prompts with tolerance 8.
                    If Imposition.ImpositionHelper.CountC = 7 Then
                        Do_porownania_rozmiarow_strony_x = 117
                    End If
                    If Imposition.ImpositionHelper.CountC = 7 Then
                        Do_porownania_rozmiarow_strony_y = 250
                    End If

                End If

                ' Either flag being set is enough to prompt. Which side each flag is named after
                ' does not matter, because they are only combined with Or below.
                Dim Do_porownania_rozmiarow_strony_w As Boolean = False

                ' Like w, this flag is assigned on every path through the orientation If below, so
                ' the False given here never reaches the Or test on its own.
                Dim Do_porownania_rozmiarow_strony_h As Boolean = False

                ' A page with column 3 no larger than column 4 is treated as portrait: column 3 is
                ' compared with x and column 4 with y. A square page takes this branch.
                If DGW_ListaPlikowI(3, rw).Value <= DGW_ListaPlikowI(4, rw).Value Then
                    ' The test is "greater or equal", so a difference exactly equal to the
                    ' tolerance counts as a mismatch. Example: CountC 4 gives 210 x 297. With
                    ' tolerance 2, a 211 x 297 page passes, while 212 x 297 warns because 2 >= 2.
                    ' With tolerance 0, every page warns, since any absolute difference is >= 0.
                    If Math.Abs(DGW_ListaPlikowI(3, rw).Value - Do_porownania_rozmiarow_strony_x) >= Form_Opcje.NUD_RoznicaRozmiarow.Value Then
                        ' The tolerance comes from NUD_RoznicaRozmiarow.Value and is read afresh
                        ' in each of the four comparisons, so all of them use the same setting
                        ' within one call.
                        Do_porownania_rozmiarow_strony_w = True
                    Else
                        Do_porownania_rozmiarow_strony_w = False
                    End If

                    ' In portrait, h follows column 4 against y. Example under CountC 2 with
                    ' tolerance 2: a 420 x 597 page gives |597 - 594| = 3, so h becomes True while
                    ' w stays False.
                    If Math.Abs(DGW_ListaPlikowI(4, rw).Value - Do_porownania_rozmiarow_strony_y) >= Form_Opcje.NUD_RoznicaRozmiarow.Value Then
                        Do_porownania_rozmiarow_strony_h = True
                    Else
                        Do_porownania_rozmiarow_strony_h = False
                    End If
                Else

                    ' Landscape page: the reference is turned to match, with column 3 compared
                    ' against y and column 4 against x. Example: CountC 4 and a 297 x 210 page
                    ' gives |297 - 297| = 0 and |210 - 210| = 0, so there is no warning even
                    ' though the page is rotated.
                    If Math.Abs(DGW_ListaPlikowI(3, rw).Value - Do_porownania_rozmiarow_strony_y) >= Form_Opcje.NUD_RoznicaRozmiarow.Value Then
                        ' In this branch h follows column 3 and w follows column 4, the reverse of
                        ' the portrait branch. Each flag thus stays tied to the long or short
                        ' reference side, not to a column.
                        Do_porownania_rozmiarow_strony_h = True
                    Else
                        Do_porownania_rozmiarow_strony_h = False
                    End If

                    ' Column 4 is the shorter side here, so it is checked against x. Example under
                    ' CountC 6: a 150 x 100 page gives |150 - 148| = 2 and |100 - 105| = 5, so
                    ' with tolerance 3 only w is set.
                    If Math.Abs(DGW_ListaPlikowI(4, rw).Value - Do_porownania_rozmiarow_strony_x) >= Form_Opcje.NUD_RoznicaRozmiarow.Value Then
                        Do_porownania_rozmiarow_strony_w = True
                    Else
                        Do_porownania_rozmiarow_strony_w = False
                    End If

                End If
                ' One prompt covers both sides; it is not repeated per side.
                If Do_porownania_rozmiarow_strony_w = True Or Do_porownania_rozmiarow_strony_h = True Then
                    ' rw is shown as-is, so the row number in the message is zero-based.
                    Dim komunikat As String = Messages.txtWiersz & " " & CStr(rw) & Resources2.StringTable.LookupText(50726) & Messages.txt_Przynajmniej_jeden_rozmiar_rozny
                    ' Starts empty and is replaced by exactly one of the two branches that follow.
                    ' Those branches split on the same column 3 versus column 4 test as the
                    ' comparison above, so the printed orientation always agrees with the one that
                    ' was checked.
                    Dim komunikat_rozmiary As String = ""
                    ' The reference text is printed in the page's own orientation so the two sizes
                    ' line up. For CountC 4, a 210 x 297 page shows 210 x 297 as the reference,
                    ' and a 297 x 210 page shows 297 x 210.
                    If DGW_ListaPlikowI(3, rw).Value <= DGW_ListaPlikowI(4, rw).Value Then
                        ' CountC is joined straight after LabelPrefix with no separator. Example
                        ' for CountC 4 and a 212 x 297 page: the prefix, then "4 = 210 x 297, 212
                        ' x 297. ".
                        komunikat_rozmiary = GridLabelModule.LabelPrefix & Imposition.ImpositionHelper.CountC & " = " & CStr(Do_porownania_rozmiarow_strony_x) & " x " & CStr(Do_porownania_rozmiarow_strony_y) & ", " & DGW_ListaPlikowI(3, rw).Value & " x " & DGW_ListaPlikowI(4, rw).Value & "." & " "
                    End If
                    ' This is the exact complement of the test above, so exactly one of the two
                    ' texts is built.
                    If DGW_ListaPlikowI(3, rw).Value > DGW_ListaPlikowI(4, rw).Value Then
                        ' For a landscape page the reference is printed y first. Example for
                        ' CountC 4 and a 297 x 212 page: the prefix, then "4 = 297 x 210, 297 x
                        ' 212. ".
                        komunikat_rozmiary = GridLabelModule.LabelPrefix & Imposition.ImpositionHelper.CountC & " = " & CStr(Do_porownania_rozmiarow_strony_y) & " x " & CStr(Do_porownania_rozmiarow_strony_x) & ", " & DGW_ListaPlikowI(3, rw).Value & " x " & DGW_ListaPlikowI(4, rw).Value & "." & " "
                    End If
                    ' The finished message is, in order: the row text, the zero-based row, a
                    ' looked-up text, the mismatch sentence, the sizes text, a space, and the
                    ' closing text from Messages.
                    komunikat = komunikat & komunikat_rozmiary & " " & Messages.txtMimo_to_umiescic

                    ' A result of 2 jumps to pomin_rozmiary and skips all placement for this page,
                    ' leaving every grid and the Step1 set as they were. Any other result carries
                    ' on as if the sizes had matched.
                    If SettingsExport.SettingsFileWriter.ShowMessageDialog(komunikat, Messages.txtOstrzezenie, Messages.txtTak, Messages.txtNie, "", "!"c) = 2 Then
                        ' The dialog gets the warning caption, two texts from Messages, an empty
                        ' third text and the character "!". The jump skips the whole placement
                        ' stage, but the method still leaves through its normal end.
                        GoTo pomin_rozmiary
                    End If
                End If
            End If


            ' Placement for the first grid. Each CountC block is a separate If, not ElseIf; if two
            ' lookups returned equal text, both blocks would run and the later Step1 assignments
            ' would win. Inside a block there are four mirror modes, each behind its own
            ' GridLabelModule flag, and they can combine. Each mode writes at most one cell, and
            ' only when that cell still holds 0.
            If Imposition.ImpositionHelper.CountC = Resources2.StringTable.LookupText(15130) Then

                ' Row-border mode: mirrors across dimension 1 and keeps row i. The target column
                ' is GetLength(1) - 1 - k. Example: with 4 columns, k = 0 maps to 3 and k = 1 maps
                ' to 2. With 5 columns the middle column k = 2 maps onto itself.
                If GridLabelModule.ShowRowBorders = True Then
                    ' Each mode reads the current row into rw again before it starts, so every
                    ' mode pairs from the same selected row that the size check used.
                    rw = DGW_ListaPlikowI.CurrentRow.Index

                    ' An odd page number looks for its partner in the next row, and an even one in
                    ' the previous row. A negative odd number gives Mod = -1 in VB, so it takes
                    ' neither branch and is never paired.
                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 1 Then
                        ' The last row has no next row. Without this bound, the read of rw + 1
                        ' would run past the grid.
                        If rw < DGW_ListaPlikowI.RowCount - 1 Then
                            ' Rows pair only when they share the same column-6 value, so pages
                            ' under different keys never become partners even when adjacent.
                            If DGW_ListaPlikowI(6, rw + 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                ' The next row must carry exactly the next page number. Pages 3
                                ' and 4 pair; 3 followed by 5, or rows out of order, leave the
                                ' page unpaired. The partner is only ever looked for in the
                                ' adjacent row, never elsewhere in the list.
                                If CInt(DGW_ListaPlikowI(1, rw).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw + 1).Value) Then
                                    ' The half test uses floating division. With 4 columns the
                                    ' limit is (4 - 1) / 2 = 1.5, so k = 0 and 1 fall here and k =
                                    ' 2 and 3 fall in the next test.
                                    If k <= (RootLabels.GetLength(1) - 1) / 2 Then
                                        ' The mirror index is taken from RootLabels' size but used
                                        ' on Group7Counts, so both arrays must have the same
                                        ' dimensions. A slot is written only while it is 0, which
                                        ' marks it empty. An entry already there is never
                                        ' overwritten, and repeating the call for the same page
                                        ' changes nothing.
                                        If Group7Counts(i, RootLabels.GetLength(1) - 1 - k, 0) = 0 Then Group7Counts(i, RootLabels.GetLength(1) - 1 - k, 0) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                    ' This test is the exact complement of the one before it, and
                                    ' both bodies write the same cell. For every k the result is
                                    ' therefore one mirrored write; the split does not change
                                    ' which cell is chosen.
                                    If k > (RootLabels.GetLength(1) - 1) / 2 Then
                                        ' What gets stored is the next row's column-0 value.
                                        ' Example: with 4 columns, i = 2 and k = 3, the target is
                                        ' Group7Counts(2, 0, 0), and it is filled only if it still
                                        ' holds 0.
                                        If Group7Counts(i, RootLabels.GetLength(1) - 1 - k, 0) = 0 Then Group7Counts(i, RootLabels.GetLength(1) - 1 - k, 0) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' An even page pairs backwards, so page 4 takes page 3 as its partner. Page 0
                    ' also counts as even here.
                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 0 Then
                        ' The first row has no previous row; this bound keeps the read of rw - 1
                        ' inside the grid.
                        If rw > 0 Then
                            ' The previous row's column-6 key must equal this row's key. The
                            ' comparison is late-bound on the cell Objects, so VB's run-time rules
                            ' decide equality when the two cells hold different types.
                            If DGW_ListaPlikowI(6, rw - 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                ' The previous row must hold exactly one less: 4 pairs with 3,
                                ' never with 5. Together with the odd branch, this makes each pair
                                ' (odd n, n + 1) found from either member.
                                If CInt(DGW_ListaPlikowI(1, rw - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw).Value) Then
                                    ' k splits into the same halves as in the odd branch, but the
                                    ' partner now comes from rw - 1. For page 4, the value stored
                                    ' is column 0 of the page-3 row.
                                    If k <= (RootLabels.GetLength(1) - 1) / 2 Then
                                        ' Example with 5 columns: k = 2 meets k <= 2.0 and targets
                                        ' column 2 itself. A page in the middle column therefore
                                        ' gets its partner in its own column of layer 0, if that
                                        ' slot is 0.
                                        If Group7Counts(i, RootLabels.GetLength(1) - 1 - k, 0) = 0 Then Group7Counts(i, RootLabels.GetLength(1) - 1 - k, 0) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                    If k > (RootLabels.GetLength(1) - 1) / 2 Then
                                        ' Example with 5 columns: k = 4 is above 2.0 and targets
                                        ' column 0, and k = 3 targets column 1.
                                        If Group7Counts(i, RootLabels.GetLength(1) - 1 - k, 0) = 0 Then Group7Counts(i, RootLabels.GetLength(1) - 1 - k, 0) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
                ' Mirror across dimension 0, keeping column k. The target row is GetLength(0) - 1
                ' - i. Example: with 3 rows, i = 0 maps to 2 and i = 1 maps to itself.
                If GridLabelModule.IsEnabledByDefault = True Then

                    ' The row-mirror mode repeats the pairing from scratch. With row borders also
                    ' on, one paired page can fill up to two cells, one mirrored across columns
                    ' and one across rows.
                    rw = DGW_ListaPlikowI.CurrentRow.Index

                    ' Same odd test as in the row-border mode. CInt converts the cell's page
                    ' number, and a value that cannot be converted raises an exception that
                    ' nothing in this method catches.
                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 1 Then
                        If rw < DGW_ListaPlikowI.RowCount - 1 Then
                            If DGW_ListaPlikowI(6, rw + 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                ' The partner must hold exactly the next number. The key check
                                ' just before this has already ruled out rows under a different
                                ' column-6 value.
                                If CInt(DGW_ListaPlikowI(1, rw).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw + 1).Value) Then
                                    ' Same floating half split as for columns: with 3 rows the
                                    ' limit is 1.0, so i = 0 and 1 fall here.
                                    If i <= (RootLabels.GetLength(0) - 1) / 2 Then
                                        ' The row target GetLength(0) - 1 - i goes negative when i
                                        ' is at or past RootLabels' row count, and the array
                                        ' access then raises IndexOutOfRangeException. i must stay
                                        ' within 0 to GetLength(0) - 1.
                                        If Group7Counts(RootLabels.GetLength(0) - 1 - i, k, 0) = 0 Then Group7Counts(RootLabels.GetLength(0) - 1 - i, k, 0) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                    If i > (RootLabels.GetLength(0) - 1) / 2 Then
                                        ' Example with 4 rows: the limit is 1.5, so i = 2 and 3
                                        ' fall here and map to rows 1 and 0, while the column
                                        ' stays k.
                                        If Group7Counts(RootLabels.GetLength(0) - 1 - i, k, 0) = 0 Then Group7Counts(RootLabels.GetLength(0) - 1 - i, k, 0) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' Even branch of the row-mirror mode. As in the row-border mode, the partner
                    ' comes from the previous row.
                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 0 Then
                        If rw > 0 Then
                            If DGW_ListaPlikowI(6, rw - 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw).Value) Then
                                    If i <= (RootLabels.GetLength(0) - 1) / 2 Then
                                        ' Example with 4 rows and i = 0: the partner's column-0
                                        ' value from rw - 1 goes to row 3, column k, layer 0,
                                        ' unless that slot already holds something other than 0.
                                        If Group7Counts(RootLabels.GetLength(0) - 1 - i, k, 0) = 0 Then Group7Counts(RootLabels.GetLength(0) - 1 - i, k, 0) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                    If i > (RootLabels.GetLength(0) - 1) / 2 Then
                                        ' Rows past the half map back toward row 0. With 3 rows, i
                                        ' = 2 maps to row 0.
                                        If Group7Counts(RootLabels.GetLength(0) - 1 - i, k, 0) = 0 Then Group7Counts(RootLabels.GetLength(0) - 1 - i, k, 0) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
                ' Side-border mode: mirrors across dimension 0 like the mode above, but o chooses
                ' the layer. o = 0 writes layer 1, and o = 1 writes layer 0. Any other o value
                ' writes nothing, but it is still toggled to 0 below.
                If GridLabelModule.ShowSideBorders = True Then

                    ' Side borders use the same row mirror as the mode above, but they write the
                    ' one layer that o selects.
                    rw = DGW_ListaPlikowI.CurrentRow.Index

                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 1 Then
                        If rw < DGW_ListaPlikowI.RowCount - 1 Then
                            If DGW_ListaPlikowI(6, rw + 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw + 1).Value) Then
                                    ' In this method layer 1 is written only when o is 0, here or
                                    ' in the extra-layer mode. Those writes need Group7Counts'
                                    ' third dimension to have at least two layers.
                                    If o = 0 Then
                                        ' Written as GetLength(0) - i - 1, which is the same row
                                        ' as GetLength(0) - 1 - i in the other branch; only the
                                        ' layer differs.
                                        If Group7Counts(RootLabels.GetLength(0) - i - 1, k, 1) = 0 Then Group7Counts(RootLabels.GetLength(0) - i - 1, k, 1) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                    If o = 1 Then
                                        ' With o = 1 this is the same layer-0 cell the row-mirror
                                        ' mode targets. If that mode filled it first, the 0 test
                                        ' leaves it alone, so the value written first stays.
                                        If Group7Counts(RootLabels.GetLength(0) - 1 - i, k, 0) = 0 Then Group7Counts(RootLabels.GetLength(0) - 1 - i, k, 0) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' Even branch of the side-border mode: the same key and previous-number
                    ' checks, with the partner taken from rw - 1.
                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 0 Then
                        If rw > 0 Then
                            If DGW_ListaPlikowI(6, rw - 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw).Value) Then
                                    If o = 0 Then
                                        ' Example with 3 rows, i = 0, k = 1 and o = 0: the
                                        ' previous row's column-0 value goes to Group7Counts(2, 1,
                                        ' 1), if that slot is 0.
                                        If Group7Counts(RootLabels.GetLength(0) - i - 1, k, 1) = 0 Then Group7Counts(RootLabels.GetLength(0) - i - 1, k, 1) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                    If o = 1 Then
                                        ' With o = 1 the target is layer 0 at the same row and
                                        ' column as in the o = 0 case.
                                        If Group7Counts(RootLabels.GetLength(0) - 1 - i, k, 0) = 0 Then Group7Counts(RootLabels.GetLength(0) - 1 - i, k, 0) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' The toggle runs whether or not a partner was written. Because o is ByVal,
                    ' only the extra-layer block later in this call sees the flipped value.
                    ' Example with o = 0 and both flags on: side borders writes layer 1, then
                    ' extra layer sees o = 1 and writes layer 0.
                    If o = 0 Then
                        ' Example: o enters as 0 and is 1 after this toggle. Any other value, such
                        ' as 1 or 5, becomes 0.
                        o = 1
                    Else
                        o = 0
                    End If
                End If
                ' Extra-layer mode: mirrors across dimension 1 like row-border mode, with the
                ' layer chosen by the current o (possibly already flipped above). It toggles o
                ' again afterwards, which nothing later in this call reads.
                If GridLabelModule.ExtraLayerEnabledB = True Then

                    ' Extra-layer mode takes o as the side-border mode left it, or as passed in
                    ' when side borders are off. With o = 0 on entry, it writes layer 1 if side
                    ' borders are off and layer 0 if they are on.
                    rw = DGW_ListaPlikowI.CurrentRow.Index

                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 1 Then
                        If rw < DGW_ListaPlikowI.RowCount - 1 Then
                            If DGW_ListaPlikowI(6, rw + 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw + 1).Value) Then
                                    ' Example with 4 columns, i = 1, k = 0 and o = 0: the next
                                    ' row's column-0 value goes to Group7Counts(1, 3, 1), if that
                                    ' slot is 0.
                                    If o = 0 Then
                                        If Group7Counts(i, RootLabels.GetLength(1) - 1 - k, 1) = 0 Then Group7Counts(i, RootLabels.GetLength(1) - 1 - k, 1) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                    If o = 1 Then
                                        ' With o = 1 this is the same layer-0 cell the row-border
                                        ' mode writes. With both modes on, the 0 test lets only
                                        ' the first write land.
                                        If Group7Counts(i, RootLabels.GetLength(1) - 1 - k, 0) = 0 Then Group7Counts(i, RootLabels.GetLength(1) - 1 - k, 0) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' Even branch of the extra-layer mode: the partner comes from rw - 1, and the
                    ' layer is chosen by o exactly as in the odd branch.
                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 0 Then
                        If rw > 0 Then
                            If DGW_ListaPlikowI(6, rw - 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw).Value) Then
                                    If o = 0 Then
                                        ' Example with 4 columns, i = 0, k = 2 and o = 0: the
                                        ' previous row's value goes to Group7Counts(0, 1, 1).
                                        If Group7Counts(i, RootLabels.GetLength(1) - 1 - k, 1) = 0 Then Group7Counts(i, RootLabels.GetLength(1) - 1 - k, 1) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                    If o = 1 Then
                                        If Group7Counts(i, RootLabels.GetLength(1) - 1 - k, 0) = 0 Then Group7Counts(i, RootLabels.GetLength(1) - 1 - k, 0) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                    If o = 0 Then
                        o = 1
                    Else
                        o = 0
                    End If
                End If



                ' Only this grid's block calls Oblicz_Obroty. The call runs after the mirrored
                ' writes into Group7Counts and before the Step1 set is pointed at this grid.
                Oblicz_Obroty()
                ' From here the Step1 names are assigned this grid's set. Every block assigns all
                ' nine, so none keeps a value from a different grid. If CountC matches no lookup,
                ' the Step1 set keeps whatever it held before this call.
                Step1Labels = RootLabels
                ' Each Step1 name now refers to this grid's matching field. If a later block in
                ' this same call also matched, it would reassign all nine names.
                Step1Visible = GridOneActive
                Step1Order = Group7Counts
                Step1Offset = GridOneAngleA
                Step1Weight = GridOneShiftA
                Step1Flags = Step2Gap
                Step1Span = GridOneAngleB
                Step1Index = GridOneShiftB
                Step1Captions = GridOneLabel

            End If
            ' Second grid: the same four modes and pairing rules as the first block, over
            ' Level1Labels and Group6Counts. Level1Labels supplies the sizes used in the mirror
            ' indexes, so its dimensions must match Group6Counts. This block has no Oblicz_Obroty
            ' call.
            If Imposition.ImpositionHelper.CountC = Resources2.StringTable.LookupText(15146) Then
                ' Row-border mode for the second grid. Level1Labels.GetLength(1) gives the column
                ' count, and only layer 0 of Group6Counts is written, whatever o holds.
                If GridLabelModule.ShowRowBorders = True Then
                    rw = DGW_ListaPlikowI.CurrentRow.Index

                    ' Odd page numbers look one row ahead, exactly as in the first grid. The
                    ' bound, key and next-number checks must all pass before any cell of
                    ' Group6Counts is touched.
                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 1 Then
                        If rw < DGW_ListaPlikowI.RowCount - 1 Then
                            If DGW_ListaPlikowI(6, rw + 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw + 1).Value) Then
                                    ' Column mirror for this grid: GetLength(1) - 1 - k of
                                    ' Level1Labels, written to layer 0 only when the slot is 0.
                                    If k <= (Level1Labels.GetLength(1) - 1) / 2 Then
                                        ' Example with 6 columns: the limit is 2.5, so k = 0, 1
                                        ' and 2 use this test and map to columns 5, 4 and 3.
                                        If Group6Counts(i, Level1Labels.GetLength(1) - 1 - k, 0) = 0 Then Group6Counts(i, Level1Labels.GetLength(1) - 1 - k, 0) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                    If k > (Level1Labels.GetLength(1) - 1) / 2 Then
                                        ' With 6 columns, k = 3, 4 and 5 land here and map back to
                                        ' columns 2, 1 and 0, so each column has exactly one
                                        ' partner column.
                                        If Group6Counts(i, Level1Labels.GetLength(1) - 1 - k, 0) = 0 Then Group6Counts(i, Level1Labels.GetLength(1) - 1 - k, 0) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' Even page numbers look one row back. The rw > 0 bound keeps the first row
                    ' from reading a row before the start of the list.
                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 0 Then
                        If rw > 0 Then
                            If DGW_ListaPlikowI(6, rw - 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw).Value) Then
                                    If k <= (Level1Labels.GetLength(1) - 1) / 2 Then
                                        ' Here the partner value is column 0 of the previous row.
                                        ' With 6 columns and k = 5, it goes to Group6Counts(i, 0,
                                        ' 0) if that slot still holds 0.
                                        If Group6Counts(i, Level1Labels.GetLength(1) - 1 - k, 0) = 0 Then Group6Counts(i, Level1Labels.GetLength(1) - 1 - k, 0) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                    If k > (Level1Labels.GetLength(1) - 1) / 2 Then
                                        If Group6Counts(i, Level1Labels.GetLength(1) - 1 - k, 0) = 0 Then Group6Counts(i, Level1Labels.GetLength(1) - 1 - k, 0) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
                ' Row-mirror mode for the second grid, independent of the row-border mode. When
                ' both are on, a paired page can fill one mirrored column cell and one mirrored
                ' row cell.
                If GridLabelModule.IsEnabledByDefault = True Then

                    rw = DGW_ListaPlikowI.CurrentRow.Index

                    ' Same odd-page pairing as every other mode; only the target cell differs.
                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 1 Then
                        If rw < DGW_ListaPlikowI.RowCount - 1 Then
                            If DGW_ListaPlikowI(6, rw + 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw + 1).Value) Then
                                    ' Row mirror for this grid: GetLength(0) - 1 - i, kept in
                                    ' column k.
                                    If i <= (Level1Labels.GetLength(0) - 1) / 2 Then
                                        ' Example with 5 rows: the limit is 2.0, so i = 0, 1 and 2
                                        ' map to rows 4, 3 and 2, and the middle row writes its
                                        ' partner into its own row.
                                        If Group6Counts(Level1Labels.GetLength(0) - 1 - i, k, 0) = 0 Then Group6Counts(Level1Labels.GetLength(0) - 1 - i, k, 0) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                    If i > (Level1Labels.GetLength(0) - 1) / 2 Then
                                        If Group6Counts(Level1Labels.GetLength(0) - 1 - i, k, 0) = 0 Then Group6Counts(Level1Labels.GetLength(0) - 1 - i, k, 0) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' Even-page half of the row-mirror mode for the second grid.
                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 0 Then
                        If rw > 0 Then
                            If DGW_ListaPlikowI(6, rw - 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw).Value) Then
                                    If i <= (Level1Labels.GetLength(0) - 1) / 2 Then
                                        ' Example with 2 rows: the limit is 0.5, so only i = 0
                                        ' passes this test, and it maps to row 1.
                                        If Group6Counts(Level1Labels.GetLength(0) - 1 - i, k, 0) = 0 Then Group6Counts(Level1Labels.GetLength(0) - 1 - i, k, 0) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                    If i > (Level1Labels.GetLength(0) - 1) / 2 Then
                                        ' With 2 rows, i = 1 lands here and maps to row 0.
                                        If Group6Counts(Level1Labels.GetLength(0) - 1 - i, k, 0) = 0 Then Group6Counts(Level1Labels.GetLength(0) - 1 - i, k, 0) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If

                End If
                ' Side-border mode for the second grid. It uses o and then flips it for the
                ' extra-layer mode, so when o starts at 0 or 1 and both modes are on, they write
                ' different layers.
                If GridLabelModule.ShowSideBorders = True Then

                    rw = DGW_ListaPlikowI.CurrentRow.Index

                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 1 Then
                        If rw < DGW_ListaPlikowI.RowCount - 1 Then
                            If DGW_ListaPlikowI(6, rw + 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw + 1).Value) Then
                                    ' Layer chosen by o as in the first grid: o = 0 writes layer 1
                                    ' and o = 1 writes layer 0.
                                    If o = 0 Then
                                        ' Example with 4 rows, i = 1, k = 2 and o = 0: the next
                                        ' row's column-0 value goes to Group6Counts(2, 2, 1), if
                                        ' that slot holds 0.
                                        If Group6Counts(Level1Labels.GetLength(0) - i - 1, k, 1) = 0 Then Group6Counts(Level1Labels.GetLength(0) - i - 1, k, 1) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                    If o = 1 Then
                                        ' With o = 1 the target is layer 0 at the same row and
                                        ' column, the cell the row-mirror mode also aims at, so
                                        ' only the first of the two modes to reach it fills it.
                                        If Group6Counts(Level1Labels.GetLength(0) - 1 - i, k, 0) = 0 Then Group6Counts(Level1Labels.GetLength(0) - 1 - i, k, 0) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' Even branch: the same key and previous-number checks as the other modes,
                    ' followed by the o-chosen layer.
                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 0 Then
                        If rw > 0 Then
                            If DGW_ListaPlikowI(6, rw - 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw).Value) Then
                                    If o = 0 Then
                                        ' The even-page partner comes from rw - 1, and the layer
                                        ' is chosen by o exactly as in the odd branch.
                                        If Group6Counts(Level1Labels.GetLength(0) - i - 1, k, 1) = 0 Then Group6Counts(Level1Labels.GetLength(0) - i - 1, k, 1) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                    If o = 1 Then
                                        If Group6Counts(Level1Labels.GetLength(0) - 1 - i, k, 0) = 0 Then Group6Counts(Level1Labels.GetLength(0) - 1 - i, k, 0) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' The flip is local to this call and feeds only the extra-layer block below.
                    If o = 0 Then
                        o = 1
                    Else
                        o = 0
                    End If
                End If
                ' Extra-layer mode for the second grid: columns are mirrored with
                ' Level1Labels.GetLength(1), and the layer is chosen by o as the side-border mode
                ' left it.
                If GridLabelModule.ExtraLayerEnabledB = True Then

                    rw = DGW_ListaPlikowI.CurrentRow.Index

                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 1 Then
                        If rw < DGW_ListaPlikowI.RowCount - 1 Then
                            If DGW_ListaPlikowI(6, rw + 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw + 1).Value) Then
                                    If o = 0 Then
                                        ' Example with 3 columns, i = 0, k = 0 and o = 0: the next
                                        ' row's value goes to Group6Counts(0, 2, 1) when that slot
                                        ' is 0.
                                        If Group6Counts(i, Level1Labels.GetLength(1) - 1 - k, 1) = 0 Then Group6Counts(i, Level1Labels.GetLength(1) - 1 - k, 1) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                    If o = 1 Then
                                        ' With o = 1 this writes layer 0, the same cell the
                                        ' row-border mode targets for this grid.
                                        If Group6Counts(i, Level1Labels.GetLength(1) - 1 - k, 0) = 0 Then Group6Counts(i, Level1Labels.GetLength(1) - 1 - k, 0) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' Even branch of the extra-layer mode, reading its partner from rw - 1.
                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 0 Then
                        If rw > 0 Then
                            If DGW_ListaPlikowI(6, rw - 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw).Value) Then
                                    If o = 0 Then
                                        ' Example with 3 columns, k = 1 and o = 0: the middle
                                        ' column maps onto itself, so the partner goes to
                                        ' Group6Counts(i, 1, 1).
                                        If Group6Counts(i, Level1Labels.GetLength(1) - 1 - k, 1) = 0 Then Group6Counts(i, Level1Labels.GetLength(1) - 1 - k, 1) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                    If o = 1 Then
                                        If Group6Counts(i, Level1Labels.GetLength(1) - 1 - k, 0) = 0 Then Group6Counts(i, Level1Labels.GetLength(1) - 1 - k, 0) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                    If o = 0 Then
                        o = 1
                    Else
                        o = 0
                    End If
                End If
                ' Step1 set now refers to the second grid's arrays.
                Step1Labels = Level1Labels
                ' Step1Visible takes CellPendingFlags and Step1Flags takes Level1Value6. The
                ' remaining names take the second grid's GridTwo fields and Group6Counts.
                Step1Visible = CellPendingFlags
                Step1Order = Group6Counts
                Step1Offset = GridTwoAngleA
                Step1Weight = GridTwoShiftA
                Step1Flags = Level1Value6
                Step1Span = GridTwoAngleB
                Step1Index = GridTwoShiftB
                Step1Captions = GridTwoLabel

            End If
            ' Third grid: same four modes over FifthOwner and FifthLevel. FifthOwner's dimensions
            ' drive every mirror index into FifthLevel, so the two must agree.
            If Imposition.ImpositionHelper.CountC = Resources2.StringTable.LookupText(15162) Then
                ' Row-border mode for the third grid. FifthOwner supplies the column count, and
                ' FifthLevel receives the partner on layer 0.
                If GridLabelModule.ShowRowBorders = True Then
                    rw = DGW_ListaPlikowI.CurrentRow.Index

                    ' Odd-page pairing for the third grid, unchanged from the earlier grids.
                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 1 Then
                        If rw < DGW_ListaPlikowI.RowCount - 1 Then
                            If DGW_ListaPlikowI(6, rw + 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw + 1).Value) Then
                                    ' Column mirror: GetLength(1) - 1 - k, layer 0, only into an
                                    ' empty slot.
                                    If k <= (FifthOwner.GetLength(1) - 1) / 2 Then
                                        ' Example with 7 columns: the limit is 3.0, so k = 3 falls
                                        ' here and maps onto itself, and k = 0 maps to column 6.
                                        If FifthLevel(i, FifthOwner.GetLength(1) - 1 - k, 0) = 0 Then FifthLevel(i, FifthOwner.GetLength(1) - 1 - k, 0) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                    If k > (FifthOwner.GetLength(1) - 1) / 2 Then
                                        ' With 7 columns, k = 4, 5 and 6 land here and map to
                                        ' columns 2, 1 and 0.
                                        If FifthLevel(i, FifthOwner.GetLength(1) - 1 - k, 0) = 0 Then FifthLevel(i, FifthOwner.GetLength(1) - 1 - k, 0) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' Even-page half for the third grid. The first row never pairs backwards
                    ' because of the rw > 0 bound.
                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 0 Then
                        If rw > 0 Then
                            If DGW_ListaPlikowI(6, rw - 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw).Value) Then
                                    If k <= (FifthOwner.GetLength(1) - 1) / 2 Then
                                        ' The previous-row partner value goes into the mirrored
                                        ' column, and an already filled slot keeps its value.
                                        If FifthLevel(i, FifthOwner.GetLength(1) - 1 - k, 0) = 0 Then FifthLevel(i, FifthOwner.GetLength(1) - 1 - k, 0) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                    If k > (FifthOwner.GetLength(1) - 1) / 2 Then
                                        If FifthLevel(i, FifthOwner.GetLength(1) - 1 - k, 0) = 0 Then FifthLevel(i, FifthOwner.GetLength(1) - 1 - k, 0) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
                ' Row-mirror mode for the third grid, with rows counted by
                ' FifthOwner.GetLength(0).
                If GridLabelModule.IsEnabledByDefault = True Then

                    rw = DGW_ListaPlikowI.CurrentRow.Index

                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 1 Then
                        If rw < DGW_ListaPlikowI.RowCount - 1 Then
                            If DGW_ListaPlikowI(6, rw + 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw + 1).Value) Then
                                    ' Row mirror: GetLength(0) - 1 - i, kept in column k.
                                    If i <= (FifthOwner.GetLength(0) - 1) / 2 Then
                                        ' Example with 6 rows: the limit is 2.5, so i = 2 maps to
                                        ' row 3 and i = 0 maps to row 5.
                                        If FifthLevel(FifthOwner.GetLength(0) - 1 - i, k, 0) = 0 Then FifthLevel(FifthOwner.GetLength(0) - 1 - i, k, 0) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                    If i > (FifthOwner.GetLength(0) - 1) / 2 Then
                                        ' With 6 rows, i = 3 lands here and maps to row 2, the
                                        ' mirror of i = 2.
                                        If FifthLevel(FifthOwner.GetLength(0) - 1 - i, k, 0) = 0 Then FifthLevel(FifthOwner.GetLength(0) - 1 - i, k, 0) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 0 Then
                        If rw > 0 Then
                            If DGW_ListaPlikowI(6, rw - 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw).Value) Then
                                    If i <= (FifthOwner.GetLength(0) - 1) / 2 Then
                                        ' Even-page partner for the row mirror, taken from column
                                        ' 0 of rw - 1.
                                        If FifthLevel(FifthOwner.GetLength(0) - 1 - i, k, 0) = 0 Then FifthLevel(FifthOwner.GetLength(0) - 1 - i, k, 0) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                    If i > (FifthOwner.GetLength(0) - 1) / 2 Then
                                        If FifthLevel(FifthOwner.GetLength(0) - 1 - i, k, 0) = 0 Then FifthLevel(FifthOwner.GetLength(0) - 1 - i, k, 0) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If

                End If
                ' Side-border mode for the third grid, with o choosing FifthLevel's layer before
                ' it is flipped.
                If GridLabelModule.ShowSideBorders = True Then
                    rw = DGW_ListaPlikowI.CurrentRow.Index

                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 1 Then
                        If rw < DGW_ListaPlikowI.RowCount - 1 Then
                            If DGW_ListaPlikowI(6, rw + 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw + 1).Value) Then
                                    ' Layer chosen by o: 0 writes layer 1, 1 writes layer 0.
                                    If o = 0 Then
                                        ' Example with 6 rows, i = 5, k = 0 and o = 0: the target
                                        ' is FifthLevel(0, 0, 1).
                                        If FifthLevel(FifthOwner.GetLength(0) - i - 1, k, 1) = 0 Then FifthLevel(FifthOwner.GetLength(0) - i - 1, k, 1) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                    If o = 1 Then
                                        ' With o = 1 the same row and column are written on layer
                                        ' 0, which the row-mirror mode may already have filled.
                                        If FifthLevel(FifthOwner.GetLength(0) - 1 - i, k, 0) = 0 Then FifthLevel(FifthOwner.GetLength(0) - 1 - i, k, 0) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 0 Then
                        If rw > 0 Then
                            If DGW_ListaPlikowI(6, rw - 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw).Value) Then
                                    If o = 0 Then
                                        ' Even branch with o = 0: the previous row's value goes to
                                        ' layer 1 at the mirrored row.
                                        If FifthLevel(FifthOwner.GetLength(0) - i - 1, k, 1) = 0 Then FifthLevel(FifthOwner.GetLength(0) - i - 1, k, 1) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                    If o = 1 Then
                                        If FifthLevel(FifthOwner.GetLength(0) - 1 - i, k, 0) = 0 Then FifthLevel(FifthOwner.GetLength(0) - 1 - i, k, 0) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' The flipped o reaches only the extra-layer block that follows.
                    If o = 0 Then
                        o = 1
                    Else
                        o = 0
                    End If
                End If
                ' Extra-layer mode for the third grid, with columns taken from
                ' FifthOwner.GetLength(1) and the layer from o as it stands after the side-border
                ' mode.
                If GridLabelModule.ExtraLayerEnabledB = True Then
                    rw = DGW_ListaPlikowI.CurrentRow.Index

                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 1 Then
                        If rw < DGW_ListaPlikowI.RowCount - 1 Then
                            If DGW_ListaPlikowI(6, rw + 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw + 1).Value) Then
                                    If o = 0 Then
                                        ' Example with 2 columns, i = 1, k = 1 and o = 0: the
                                        ' target is FifthLevel(1, 0, 1).
                                        If FifthLevel(i, FifthOwner.GetLength(1) - 1 - k, 1) = 0 Then FifthLevel(i, FifthOwner.GetLength(1) - 1 - k, 1) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                    If o = 1 Then
                                        ' With o = 1 the write goes to layer 0 at the mirrored
                                        ' column.
                                        If FifthLevel(i, FifthOwner.GetLength(1) - 1 - k, 0) = 0 Then FifthLevel(i, FifthOwner.GetLength(1) - 1 - k, 0) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 0 Then
                        If rw > 0 Then
                            If DGW_ListaPlikowI(6, rw - 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw).Value) Then
                                    If o = 0 Then
                                        ' Even branch: the partner comes from rw - 1, and the
                                        ' layer rule is the same as in the odd branch.
                                        If FifthLevel(i, FifthOwner.GetLength(1) - 1 - k, 1) = 0 Then FifthLevel(i, FifthOwner.GetLength(1) - 1 - k, 1) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                    If o = 1 Then
                                        If FifthLevel(i, FifthOwner.GetLength(1) - 1 - k, 0) = 0 Then FifthLevel(i, FifthOwner.GetLength(1) - 1 - k, 0) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                    If o = 0 Then
                        o = 1
                    Else
                        o = 0
                    End If
                End If
                ' Step1 set now refers to the third grid's arrays.
                Step1Labels = FifthOwner
                ' Step1Offset takes FifthSavedB and Step1Weight takes FifthSavedA. Step1Span and
                ' Step1Index take FifthDefaultB and FifthDefaultA in the same B-then-A order, and
                ' Step1Flags takes Level2Value6.
                Step1Visible = FifthAlive
                Step1Order = FifthLevel
                Step1Offset = FifthSavedB
                Step1Weight = FifthSavedA
                Step1Flags = Level2Value6
                Step1Span = FifthDefaultB
                Step1Index = FifthDefaultA
                Step1Captions = GridThreeLabel
            End If
            ' Fourth grid: same four modes over FourthOwner and FourthLevel. FourthOwner's
            ' dimensions drive the mirror indexes into FourthLevel.
            If Imposition.ImpositionHelper.CountC = Resources2.StringTable.LookupText(15178) Then
                ' Row-border mode for the fourth grid, using FourthOwner's column count and
                ' FourthLevel's layer 0.
                If GridLabelModule.ShowRowBorders = True Then
                    rw = DGW_ListaPlikowI.CurrentRow.Index

                    ' Odd-page pairing for the fourth grid, looking one row ahead.
                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 1 Then
                        If rw < DGW_ListaPlikowI.RowCount - 1 Then
                            If DGW_ListaPlikowI(6, rw + 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw + 1).Value) Then
                                    ' Column mirror: GetLength(1) - 1 - k, layer 0, only into an
                                    ' empty slot.
                                    If k <= (FourthOwner.GetLength(1) - 1) / 2 Then
                                        ' Example with 8 columns: the limit is 3.5, so k = 3 falls
                                        ' here and maps to column 4, while k = 4 falls in the next
                                        ' test and maps to column 3. The two middle columns swap.
                                        If FourthLevel(i, FourthOwner.GetLength(1) - 1 - k, 0) = 0 Then FourthLevel(i, FourthOwner.GetLength(1) - 1 - k, 0) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                    If k > (FourthOwner.GetLength(1) - 1) / 2 Then
                                        If FourthLevel(i, FourthOwner.GetLength(1) - 1 - k, 0) = 0 Then FourthLevel(i, FourthOwner.GetLength(1) - 1 - k, 0) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 0 Then
                        If rw > 0 Then
                            If DGW_ListaPlikowI(6, rw - 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw).Value) Then
                                    If k <= (FourthOwner.GetLength(1) - 1) / 2 Then
                                        ' Even-page partner from rw - 1, written into the mirrored
                                        ' column only if that slot is 0.
                                        If FourthLevel(i, FourthOwner.GetLength(1) - 1 - k, 0) = 0 Then FourthLevel(i, FourthOwner.GetLength(1) - 1 - k, 0) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                    If k > (FourthOwner.GetLength(1) - 1) / 2 Then
                                        If FourthLevel(i, FourthOwner.GetLength(1) - 1 - k, 0) = 0 Then FourthLevel(i, FourthOwner.GetLength(1) - 1 - k, 0) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
                ' Row-mirror mode for the fourth grid, with rows counted by
                ' FourthOwner.GetLength(0).
                If GridLabelModule.IsEnabledByDefault = True Then

                    rw = DGW_ListaPlikowI.CurrentRow.Index

                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 1 Then
                        If rw < DGW_ListaPlikowI.RowCount - 1 Then
                            If DGW_ListaPlikowI(6, rw + 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw + 1).Value) Then
                                    ' Row mirror: GetLength(0) - 1 - i, kept in column k.
                                    If i <= (FourthOwner.GetLength(0) - 1) / 2 Then
                                        ' Example with 1 row: the limit is 0, so i = 0 maps to row
                                        ' 0, and a single-row grid mirrors every page onto its own
                                        ' row.
                                        If FourthLevel(FourthOwner.GetLength(0) - 1 - i, k, 0) = 0 Then FourthLevel(FourthOwner.GetLength(0) - 1 - i, k, 0) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                    If i > (FourthOwner.GetLength(0) - 1) / 2 Then
                                        If FourthLevel(FourthOwner.GetLength(0) - 1 - i, k, 0) = 0 Then FourthLevel(FourthOwner.GetLength(0) - 1 - i, k, 0) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 0 Then
                        If rw > 0 Then
                            If DGW_ListaPlikowI(6, rw - 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw).Value) Then
                                    If i <= (FourthOwner.GetLength(0) - 1) / 2 Then
                                        ' Even-page half of the row mirror, with the same 0-slot
                                        ' rule.
                                        If FourthLevel(FourthOwner.GetLength(0) - 1 - i, k, 0) = 0 Then FourthLevel(FourthOwner.GetLength(0) - 1 - i, k, 0) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                    If i > (FourthOwner.GetLength(0) - 1) / 2 Then
                                        If FourthLevel(FourthOwner.GetLength(0) - 1 - i, k, 0) = 0 Then FourthLevel(FourthOwner.GetLength(0) - 1 - i, k, 0) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If


                End If
                ' Side-border mode for the fourth grid. o picks FourthLevel's layer and is flipped
                ' at the end of this block.
                If GridLabelModule.ShowSideBorders = True Then
                    rw = DGW_ListaPlikowI.CurrentRow.Index

                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 1 Then
                        If rw < DGW_ListaPlikowI.RowCount - 1 Then
                            If DGW_ListaPlikowI(6, rw + 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw + 1).Value) Then
                                    ' Layer chosen by o: 0 writes layer 1, 1 writes layer 0.
                                    If o = 0 Then
                                        ' Example with 3 rows, i = 2, k = 1 and o = 0: the target
                                        ' is FourthLevel(0, 1, 1).
                                        If FourthLevel(FourthOwner.GetLength(0) - i - 1, k, 1) = 0 Then FourthLevel(FourthOwner.GetLength(0) - i - 1, k, 1) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                    If o = 1 Then
                                        ' With o = 1 the target is layer 0 at the same row and
                                        ' column.
                                        If FourthLevel(FourthOwner.GetLength(0) - 1 - i, k, 0) = 0 Then FourthLevel(FourthOwner.GetLength(0) - 1 - i, k, 0) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 0 Then
                        If rw > 0 Then
                            If DGW_ListaPlikowI(6, rw - 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw).Value) Then
                                    If o = 0 Then
                                        ' Even branch with o = 0: the previous row's value goes to
                                        ' layer 1 at the mirrored row.
                                        If FourthLevel(FourthOwner.GetLength(0) - i - 1, k, 1) = 0 Then FourthLevel(FourthOwner.GetLength(0) - i - 1, k, 1) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                    If o = 1 Then
                                        If FourthLevel(FourthOwner.GetLength(0) - 1 - i, k, 0) = 0 Then FourthLevel(FourthOwner.GetLength(0) - 1 - i, k, 0) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' The flipped o reaches only the extra-layer block that follows.
                    If o = 0 Then
                        o = 1
                    Else
                        o = 0
                    End If
                End If
                ' Extra-layer mode for the fourth grid, with columns from FourthOwner.GetLength(1)
                ' and the layer from the current o.
                If GridLabelModule.ExtraLayerEnabledB = True Then
                    rw = DGW_ListaPlikowI.CurrentRow.Index

                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 1 Then
                        If rw < DGW_ListaPlikowI.RowCount - 1 Then
                            If DGW_ListaPlikowI(6, rw + 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw + 1).Value) Then
                                    If o = 0 Then
                                        ' Example with 5 columns, i = 0, k = 1 and o = 0: the
                                        ' target is FourthLevel(0, 3, 1).
                                        If FourthLevel(i, FourthOwner.GetLength(1) - 1 - k, 1) = 0 Then FourthLevel(i, FourthOwner.GetLength(1) - 1 - k, 1) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                    If o = 1 Then
                                        ' With o = 1 this writes layer 0 at the mirrored column,
                                        ' shared with the row-border mode.
                                        If FourthLevel(i, FourthOwner.GetLength(1) - 1 - k, 0) = 0 Then FourthLevel(i, FourthOwner.GetLength(1) - 1 - k, 0) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 0 Then
                        If rw > 0 Then
                            If DGW_ListaPlikowI(6, rw - 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw).Value) Then
                                    If o = 0 Then
                                        ' Even branch: the partner comes from rw - 1, with the
                                        ' same layer rule.
                                        If FourthLevel(i, FourthOwner.GetLength(1) - 1 - k, 1) = 0 Then FourthLevel(i, FourthOwner.GetLength(1) - 1 - k, 1) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                    If o = 1 Then
                                        If FourthLevel(i, FourthOwner.GetLength(1) - 1 - k, 0) = 0 Then FourthLevel(i, FourthOwner.GetLength(1) - 1 - k, 0) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                    If o = 0 Then
                        o = 1
                    Else
                        o = 0
                    End If
                End If

                ' Step1 set now refers to the fourth grid's arrays.
                Step1Labels = FourthOwner
                ' Step1Visible takes CellOccupied2 and Step1Flags takes Level3Value6. The SavedB
                ' and SavedA fields go to Offset and Weight, and the DefaultB and DefaultA fields
                ' go to Span and Index.
                Step1Visible = CellOccupied2
                Step1Order = FourthLevel
                Step1Offset = FourthSavedB
                Step1Weight = FourthSavedA
                Step1Flags = Level3Value6
                Step1Span = FourthDefaultB
                Step1Index = FourthDefaultA
                Step1Captions = GridFourLabel

            End If
            ' Fifth grid: same four modes over Level4Labels and Group3Counts. Level4Labels'
            ' dimensions drive the mirror indexes into Group3Counts.
            If Imposition.ImpositionHelper.CountC = Resources2.StringTable.LookupText(15194) Then
                ' Row-border mode for the fifth grid: Level4Labels gives the column count, and
                ' Group3Counts receives the partner on layer 0.
                If GridLabelModule.ShowRowBorders = True Then
                    rw = DGW_ListaPlikowI.CurrentRow.Index

                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 1 Then
                        If rw < DGW_ListaPlikowI.RowCount - 1 Then
                            If DGW_ListaPlikowI(6, rw + 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw + 1).Value) Then
                                    ' Column mirror: GetLength(1) - 1 - k, layer 0, only into an
                                    ' empty slot.
                                    If k <= (Level4Labels.GetLength(1) - 1) / 2 Then
                                        ' Example with 1 column: the limit is 0, so k = 0 maps to
                                        ' column 0, and the target is Group3Counts(i, 0, 0), the
                                        ' same indexes as i and k.
                                        If Group3Counts(i, Level4Labels.GetLength(1) - 1 - k, 0) = 0 Then Group3Counts(i, Level4Labels.GetLength(1) - 1 - k, 0) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                    If k > (Level4Labels.GetLength(1) - 1) / 2 Then
                                        If Group3Counts(i, Level4Labels.GetLength(1) - 1 - k, 0) = 0 Then Group3Counts(i, Level4Labels.GetLength(1) - 1 - k, 0) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 0 Then
                        If rw > 0 Then
                            If DGW_ListaPlikowI(6, rw - 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw).Value) Then
                                    ' Even-page partner from rw - 1, written into the mirrored
                                    ' column only if that slot holds 0.
                                    If k <= (Level4Labels.GetLength(1) - 1) / 2 Then
                                        If Group3Counts(i, Level4Labels.GetLength(1) - 1 - k, 0) = 0 Then Group3Counts(i, Level4Labels.GetLength(1) - 1 - k, 0) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                    If k > (Level4Labels.GetLength(1) - 1) / 2 Then
                                        If Group3Counts(i, Level4Labels.GetLength(1) - 1 - k, 0) = 0 Then Group3Counts(i, Level4Labels.GetLength(1) - 1 - k, 0) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
                ' Row-mirror mode for the fifth grid, with rows counted by
                ' Level4Labels.GetLength(0).
                If GridLabelModule.IsEnabledByDefault = True Then

                    rw = DGW_ListaPlikowI.CurrentRow.Index

                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 1 Then
                        If rw < DGW_ListaPlikowI.RowCount - 1 Then
                            If DGW_ListaPlikowI(6, rw + 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw + 1).Value) Then
                                    ' Row mirror: GetLength(0) - 1 - i, kept in column k.
                                    If i <= (Level4Labels.GetLength(0) - 1) / 2 Then
                                        ' Example with 7 rows: the limit is 3.0, so i = 3 maps
                                        ' onto itself and i = 1 maps to row 5.
                                        If Group3Counts(Level4Labels.GetLength(0) - 1 - i, k, 0) = 0 Then Group3Counts(Level4Labels.GetLength(0) - 1 - i, k, 0) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                    If i > (Level4Labels.GetLength(0) - 1) / 2 Then
                                        If Group3Counts(Level4Labels.GetLength(0) - 1 - i, k, 0) = 0 Then Group3Counts(Level4Labels.GetLength(0) - 1 - i, k, 0) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 0 Then
                        If rw > 0 Then
                            If DGW_ListaPlikowI(6, rw - 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw).Value) Then
                                    If i <= (Level4Labels.GetLength(0) - 1) / 2 Then
                                        ' Even-page half of the row mirror for the fifth grid.
                                        If Group3Counts(Level4Labels.GetLength(0) - 1 - i, k, 0) = 0 Then Group3Counts(Level4Labels.GetLength(0) - 1 - i, k, 0) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                    If i > (Level4Labels.GetLength(0) - 1) / 2 Then
                                        If Group3Counts(Level4Labels.GetLength(0) - 1 - i, k, 0) = 0 Then Group3Counts(Level4Labels.GetLength(0) - 1 - i, k, 0) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If


                End If
                ' Side-border mode for the fifth grid. o picks Group3Counts' layer and is then
                ' flipped for the extra-layer mode.
                If GridLabelModule.ShowSideBorders = True Then
                    rw = DGW_ListaPlikowI.CurrentRow.Index

                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 1 Then
                        If rw < DGW_ListaPlikowI.RowCount - 1 Then
                            If DGW_ListaPlikowI(6, rw + 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw + 1).Value) Then
                                    ' Layer chosen by o: 0 writes layer 1, 1 writes layer 0.
                                    If o = 0 Then
                                        ' Example with 4 rows, i = 3, k = 0 and o = 0: the target
                                        ' is Group3Counts(0, 0, 1).
                                        If Group3Counts(Level4Labels.GetLength(0) - i - 1, k, 1) = 0 Then Group3Counts(Level4Labels.GetLength(0) - i - 1, k, 1) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                    If o = 1 Then
                                        If Group3Counts(Level4Labels.GetLength(0) - 1 - i, k, 0) = 0 Then Group3Counts(Level4Labels.GetLength(0) - 1 - i, k, 0) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 0 Then
                        If rw > 0 Then
                            If DGW_ListaPlikowI(6, rw - 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw).Value) Then
                                    If o = 0 Then
                                        ' Even branch with o = 0: the previous row's value goes to
                                        ' layer 1 at the mirrored row.
                                        If Group3Counts(Level4Labels.GetLength(0) - i - 1, k, 1) = 0 Then Group3Counts(Level4Labels.GetLength(0) - i - 1, k, 1) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                    If o = 1 Then
                                        If Group3Counts(Level4Labels.GetLength(0) - 1 - i, k, 0) = 0 Then Group3Counts(Level4Labels.GetLength(0) - 1 - i, k, 0) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' The flipped o reaches only the extra-layer block that follows.
                    If o = 0 Then
                        o = 1
                    Else
                        o = 0
                    End If
                End If
                ' Extra-layer mode for the fifth grid, with columns from
                ' Level4Labels.GetLength(1).
                If GridLabelModule.ExtraLayerEnabledB = True Then
                    rw = DGW_ListaPlikowI.CurrentRow.Index

                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 1 Then
                        If rw < DGW_ListaPlikowI.RowCount - 1 Then
                            If DGW_ListaPlikowI(6, rw + 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw + 1).Value) Then
                                    If o = 0 Then
                                        ' Example with 4 columns, i = 2, k = 3 and o = 0: the
                                        ' target is Group3Counts(2, 0, 1).
                                        If Group3Counts(i, Level4Labels.GetLength(1) - 1 - k, 1) = 0 Then Group3Counts(i, Level4Labels.GetLength(1) - 1 - k, 1) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                    If o = 1 Then
                                        If Group3Counts(i, Level4Labels.GetLength(1) - 1 - k, 0) = 0 Then Group3Counts(i, Level4Labels.GetLength(1) - 1 - k, 0) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 0 Then
                        If rw > 0 Then
                            If DGW_ListaPlikowI(6, rw - 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw).Value) Then
                                    If o = 0 Then
                                        ' Even branch: the partner comes from rw - 1, with the
                                        ' layer chosen by o.
                                        If Group3Counts(i, Level4Labels.GetLength(1) - 1 - k, 1) = 0 Then Group3Counts(i, Level4Labels.GetLength(1) - 1 - k, 1) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                    If o = 1 Then
                                        If Group3Counts(i, Level4Labels.GetLength(1) - 1 - k, 0) = 0 Then Group3Counts(i, Level4Labels.GetLength(1) - 1 - k, 0) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                    If o = 0 Then
                        o = 1
                    Else
                        o = 0
                    End If
                End If

                ' Step1 set now refers to the fifth grid's arrays.
                Step1Labels = Level4Labels
                ' Step1Visible takes GridFiveActive and Step1Flags takes Level4Value6, and the
                ' remaining names take the GridFive fields, Level4Labels and Group3Counts.
                Step1Visible = GridFiveActive
                Step1Order = Group3Counts
                Step1Offset = GridFiveAngleA
                Step1Weight = GridFiveShiftA
                Step1Flags = Level4Value6
                Step1Span = GridFiveAngleB
                Step1Index = GridFiveShiftB
                Step1Captions = GridFiveLabel
            End If
            ' Sixth grid: same four modes over CellLabels and FirstLevel. CellLabels' dimensions
            ' drive the mirror indexes into FirstLevel.
            If Imposition.ImpositionHelper.CountC = Resources2.StringTable.LookupText(15210) Then
                ' Row-border mode for the sixth grid: CellLabels gives the column count, and
                ' FirstLevel receives the partner on layer 0.
                If GridLabelModule.ShowRowBorders = True Then
                    rw = DGW_ListaPlikowI.CurrentRow.Index

                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 1 Then
                        If rw < DGW_ListaPlikowI.RowCount - 1 Then
                            If DGW_ListaPlikowI(6, rw + 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw + 1).Value) Then
                                    ' Column mirror: GetLength(1) - 1 - k, layer 0, only into an
                                    ' empty slot.
                                    If k <= (CellLabels.GetLength(1) - 1) / 2 Then
                                        ' Example with 2 columns: the limit is 0.5, so k = 0 falls
                                        ' here and maps to column 1.
                                        If FirstLevel(i, CellLabels.GetLength(1) - 1 - k, 0) = 0 Then FirstLevel(i, CellLabels.GetLength(1) - 1 - k, 0) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                    If k > (CellLabels.GetLength(1) - 1) / 2 Then
                                        If FirstLevel(i, CellLabels.GetLength(1) - 1 - k, 0) = 0 Then FirstLevel(i, CellLabels.GetLength(1) - 1 - k, 0) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 0 Then
                        If rw > 0 Then
                            If DGW_ListaPlikowI(6, rw - 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw).Value) Then
                                    If k <= (CellLabels.GetLength(1) - 1) / 2 Then
                                        ' Even-page partner from rw - 1. With 2 columns, k = 1
                                        ' maps to column 0 in the next test.
                                        If FirstLevel(i, CellLabels.GetLength(1) - 1 - k, 0) = 0 Then FirstLevel(i, CellLabels.GetLength(1) - 1 - k, 0) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                    If k > (CellLabels.GetLength(1) - 1) / 2 Then
                                        If FirstLevel(i, CellLabels.GetLength(1) - 1 - k, 0) = 0 Then FirstLevel(i, CellLabels.GetLength(1) - 1 - k, 0) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
                ' Row-mirror mode for the sixth grid, with rows counted by
                ' CellLabels.GetLength(0).
                If GridLabelModule.IsEnabledByDefault = True Then

                    rw = DGW_ListaPlikowI.CurrentRow.Index

                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 1 Then
                        If rw < DGW_ListaPlikowI.RowCount - 1 Then
                            If DGW_ListaPlikowI(6, rw + 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw + 1).Value) Then
                                    ' Row mirror: GetLength(0) - 1 - i, kept in column k.
                                    If i <= (CellLabels.GetLength(0) - 1) / 2 Then
                                        ' Example with 3 rows: the limit is 1.0, so i = 1 maps
                                        ' onto itself and i = 0 maps to row 2.
                                        If FirstLevel(CellLabels.GetLength(0) - 1 - i, k, 0) = 0 Then FirstLevel(CellLabels.GetLength(0) - 1 - i, k, 0) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                    If i > (CellLabels.GetLength(0) - 1) / 2 Then
                                        If FirstLevel(CellLabels.GetLength(0) - 1 - i, k, 0) = 0 Then FirstLevel(CellLabels.GetLength(0) - 1 - i, k, 0) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 0 Then
                        If rw > 0 Then
                            If DGW_ListaPlikowI(6, rw - 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw).Value) Then
                                    If i <= (CellLabels.GetLength(0) - 1) / 2 Then
                                        ' Even-page half of the row mirror for the sixth grid.
                                        If FirstLevel(CellLabels.GetLength(0) - 1 - i, k, 0) = 0 Then FirstLevel(CellLabels.GetLength(0) - 1 - i, k, 0) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                    If i > (CellLabels.GetLength(0) - 1) / 2 Then
                                        If FirstLevel(CellLabels.GetLength(0) - 1 - i, k, 0) = 0 Then FirstLevel(CellLabels.GetLength(0) - 1 - i, k, 0) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If


                End If
                ' Side-border mode for the sixth grid, with o choosing FirstLevel's layer before
                ' it is flipped.
                If GridLabelModule.ShowSideBorders = True Then
                    rw = DGW_ListaPlikowI.CurrentRow.Index

                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 1 Then
                        If rw < DGW_ListaPlikowI.RowCount - 1 Then
                            If DGW_ListaPlikowI(6, rw + 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw + 1).Value) Then
                                    ' Layer chosen by o: 0 writes layer 1, 1 writes layer 0.
                                    If o = 0 Then
                                        ' Example with 5 rows, i = 1, k = 2 and o = 0: the target
                                        ' is FirstLevel(3, 2, 1).
                                        If FirstLevel(CellLabels.GetLength(0) - i - 1, k, 1) = 0 Then FirstLevel(CellLabels.GetLength(0) - i - 1, k, 1) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                    If o = 1 Then
                                        If FirstLevel(CellLabels.GetLength(0) - 1 - i, k, 0) = 0 Then FirstLevel(CellLabels.GetLength(0) - 1 - i, k, 0) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 0 Then
                        If rw > 0 Then
                            If DGW_ListaPlikowI(6, rw - 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw).Value) Then
                                    If o = 0 Then
                                        ' Even branch with o = 0: the previous row's value goes to
                                        ' layer 1 at the mirrored row.
                                        If FirstLevel(CellLabels.GetLength(0) - i - 1, k, 1) = 0 Then FirstLevel(CellLabels.GetLength(0) - i - 1, k, 1) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                    If o = 1 Then
                                        If FirstLevel(CellLabels.GetLength(0) - 1 - i, k, 0) = 0 Then FirstLevel(CellLabels.GetLength(0) - 1 - i, k, 0) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' The flipped o reaches only the extra-layer block that follows.
                    If o = 0 Then
                        o = 1
                    Else
                        o = 0
                    End If
                End If
                ' Extra-layer mode for the sixth grid, with columns from CellLabels.GetLength(1).
                If GridLabelModule.ExtraLayerEnabledB = True Then
                    rw = DGW_ListaPlikowI.CurrentRow.Index

                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 1 Then
                        If rw < DGW_ListaPlikowI.RowCount - 1 Then
                            If DGW_ListaPlikowI(6, rw + 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw + 1).Value) Then
                                    If o = 0 Then
                                        ' Example with 6 columns, i = 0, k = 4 and o = 0: the
                                        ' target is FirstLevel(0, 1, 1).
                                        If FirstLevel(i, CellLabels.GetLength(1) - 1 - k, 1) = 0 Then FirstLevel(i, CellLabels.GetLength(1) - 1 - k, 1) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                    If o = 1 Then
                                        If FirstLevel(i, CellLabels.GetLength(1) - 1 - k, 0) = 0 Then FirstLevel(i, CellLabels.GetLength(1) - 1 - k, 0) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 0 Then
                        If rw > 0 Then
                            If DGW_ListaPlikowI(6, rw - 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw).Value) Then
                                    If o = 0 Then
                                        ' Even branch: the partner comes from rw - 1, with the
                                        ' layer chosen by o.
                                        If FirstLevel(i, CellLabels.GetLength(1) - 1 - k, 1) = 0 Then FirstLevel(i, CellLabels.GetLength(1) - 1 - k, 1) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                    If o = 1 Then
                                        If FirstLevel(i, CellLabels.GetLength(1) - 1 - k, 0) = 0 Then FirstLevel(i, CellLabels.GetLength(1) - 1 - k, 0) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                    If o = 0 Then
                        o = 1
                    Else
                        o = 0
                    End If
                End If

                ' Step1 set now refers to the sixth grid's arrays.
                Step1Labels = CellLabels
                ' Step1Visible takes CellOccupied and Step1Flags takes Level6Value6. The SavedB
                ' and SavedA and the DefaultB and DefaultA fields follow the same pattern as the
                ' third and fourth grids, and Step1Captions takes GridSevenLabel.
                Step1Visible = CellOccupied
                Step1Order = FirstLevel
                Step1Offset = FirstSavedB
                Step1Weight = FirstSavedA
                Step1Flags = Level6Value6
                Step1Span = FirstDefaultB
                Step1Index = FirstDefaultA
                Step1Captions = GridSevenLabel
            End If
            ' Seventh grid: same four modes over Labels and Group2Counts. Labels' dimensions drive
            ' the mirror indexes into Group2Counts.
            If Imposition.ImpositionHelper.CountC = Resources2.StringTable.LookupText(15226) Then
                ' Row-border mode for the seventh grid: Labels gives the column count, and
                ' Group2Counts receives the partner on layer 0.
                If GridLabelModule.ShowRowBorders = True Then
                    rw = DGW_ListaPlikowI.CurrentRow.Index

                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 1 Then
                        If rw < DGW_ListaPlikowI.RowCount - 1 Then
                            If DGW_ListaPlikowI(6, rw + 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw + 1).Value) Then
                                    ' Column mirror: GetLength(1) - 1 - k, layer 0, only into an
                                    ' empty slot.
                                    If k <= (Labels.GetLength(1) - 1) / 2 Then
                                        ' Example with 3 columns: the limit is 1.0, so k = 0 maps
                                        ' to column 2 and k = 1 maps onto itself.
                                        If Group2Counts(i, Labels.GetLength(1) - 1 - k, 0) = 0 Then Group2Counts(i, Labels.GetLength(1) - 1 - k, 0) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                    If k > (Labels.GetLength(1) - 1) / 2 Then
                                        If Group2Counts(i, Labels.GetLength(1) - 1 - k, 0) = 0 Then Group2Counts(i, Labels.GetLength(1) - 1 - k, 0) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 0 Then
                        If rw > 0 Then
                            If DGW_ListaPlikowI(6, rw - 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw).Value) Then
                                    If k <= (Labels.GetLength(1) - 1) / 2 Then
                                        ' Even-page partner from rw - 1, written into the mirrored
                                        ' column only if that slot is 0.
                                        If Group2Counts(i, Labels.GetLength(1) - 1 - k, 0) = 0 Then Group2Counts(i, Labels.GetLength(1) - 1 - k, 0) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                    If k > (Labels.GetLength(1) - 1) / 2 Then
                                        If Group2Counts(i, Labels.GetLength(1) - 1 - k, 0) = 0 Then Group2Counts(i, Labels.GetLength(1) - 1 - k, 0) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
                ' Row-mirror mode for the seventh grid, with rows counted by Labels.GetLength(0).
                If GridLabelModule.IsEnabledByDefault = True Then

                    rw = DGW_ListaPlikowI.CurrentRow.Index

                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 1 Then
                        If rw < DGW_ListaPlikowI.RowCount - 1 Then
                            If DGW_ListaPlikowI(6, rw + 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw + 1).Value) Then
                                    ' Row mirror: GetLength(0) - 1 - i, kept in column k.
                                    If i <= (Labels.GetLength(0) - 1) / 2 Then
                                        ' Example with 8 rows: the limit is 3.5, so i = 3 maps to
                                        ' row 4 and i = 0 maps to row 7.
                                        If Group2Counts(Labels.GetLength(0) - 1 - i, k, 0) = 0 Then Group2Counts(Labels.GetLength(0) - 1 - i, k, 0) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                    If i > (Labels.GetLength(0) - 1) / 2 Then
                                        If Group2Counts(Labels.GetLength(0) - 1 - i, k, 0) = 0 Then Group2Counts(Labels.GetLength(0) - 1 - i, k, 0) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 0 Then
                        If rw > 0 Then
                            If DGW_ListaPlikowI(6, rw - 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw).Value) Then
                                    If i <= (Labels.GetLength(0) - 1) / 2 Then
                                        ' Even-page half of the row mirror for the seventh grid.
                                        If Group2Counts(Labels.GetLength(0) - 1 - i, k, 0) = 0 Then Group2Counts(Labels.GetLength(0) - 1 - i, k, 0) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                    If i > (Labels.GetLength(0) - 1) / 2 Then
                                        If Group2Counts(Labels.GetLength(0) - 1 - i, k, 0) = 0 Then Group2Counts(Labels.GetLength(0) - 1 - i, k, 0) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If


                End If
                ' Side-border mode for the seventh grid, with o choosing Group2Counts' layer
                ' before it is flipped.
                If GridLabelModule.ShowSideBorders = True Then
                    rw = DGW_ListaPlikowI.CurrentRow.Index

                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 1 Then
                        If rw < DGW_ListaPlikowI.RowCount - 1 Then
                            If DGW_ListaPlikowI(6, rw + 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw + 1).Value) Then
                                    ' Layer chosen by o: 0 writes layer 1, 1 writes layer 0.
                                    If o = 0 Then
                                        ' Example with 2 rows, i = 0, k = 1 and o = 0: the target
                                        ' is Group2Counts(1, 1, 1).
                                        If Group2Counts(Labels.GetLength(0) - i - 1, k, 1) = 0 Then Group2Counts(Labels.GetLength(0) - i - 1, k, 1) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                    If o = 1 Then
                                        If Group2Counts(Labels.GetLength(0) - 1 - i, k, 0) = 0 Then Group2Counts(Labels.GetLength(0) - 1 - i, k, 0) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 0 Then
                        If rw > 0 Then
                            If DGW_ListaPlikowI(6, rw - 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw).Value) Then
                                    If o = 0 Then
                                        ' Even branch with o = 0: the previous row's value goes to
                                        ' layer 1 at the mirrored row.
                                        If Group2Counts(Labels.GetLength(0) - i - 1, k, 1) = 0 Then Group2Counts(Labels.GetLength(0) - i - 1, k, 1) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                    If o = 1 Then
                                        If Group2Counts(Labels.GetLength(0) - 1 - i, k, 0) = 0 Then Group2Counts(Labels.GetLength(0) - 1 - i, k, 0) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' The flipped o reaches only the extra-layer block that follows.
                    If o = 0 Then
                        o = 1
                    Else
                        o = 0
                    End If
                End If
                ' Extra-layer mode for the seventh grid, with columns from Labels.GetLength(1) and
                ' the layer from the current o.
                If GridLabelModule.ExtraLayerEnabledB = True Then
                    rw = DGW_ListaPlikowI.CurrentRow.Index

                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 1 Then
                        If rw < DGW_ListaPlikowI.RowCount - 1 Then
                            If DGW_ListaPlikowI(6, rw + 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw + 1).Value) Then
                                    If o = 0 Then
                                        ' Example with 4 columns, i = 1, k = 1 and o = 0: the
                                        ' target is Group2Counts(1, 2, 1).
                                        If Group2Counts(i, Labels.GetLength(1) - 1 - k, 1) = 0 Then Group2Counts(i, Labels.GetLength(1) - 1 - k, 1) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                    If o = 1 Then
                                        If Group2Counts(i, Labels.GetLength(1) - 1 - k, 0) = 0 Then Group2Counts(i, Labels.GetLength(1) - 1 - k, 0) = DGW_ListaPlikowI(0, rw + 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                    If CInt(DGW_ListaPlikowI(1, rw).Value) Mod 2 = 0 Then
                        If rw > 0 Then
                            If DGW_ListaPlikowI(6, rw - 1).Value = DGW_ListaPlikowI(6, rw).Value Then
                                If CInt(DGW_ListaPlikowI(1, rw - 1).Value) + 1 = CInt(DGW_ListaPlikowI(1, rw).Value) Then
                                    If o = 0 Then
                                        ' Even branch: the partner comes from rw - 1, with the
                                        ' same layer rule as the odd branch.
                                        If Group2Counts(i, Labels.GetLength(1) - 1 - k, 1) = 0 Then Group2Counts(i, Labels.GetLength(1) - 1 - k, 1) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                    If o = 1 Then
                                        If Group2Counts(i, Labels.GetLength(1) - 1 - k, 0) = 0 Then Group2Counts(i, Labels.GetLength(1) - 1 - k, 0) = DGW_ListaPlikowI(0, rw - 1).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                    If o = 0 Then
                        o = 1
                    Else
                        o = 0
                    End If
                End If
                ' Step1 set now refers to the seventh grid's arrays.
                Step1Labels = Labels
                ' Step1Visible takes GridSixActive and Step1Flags takes Level5Value6, and the
                ' remaining names take the GridSix fields, Labels and Group2Counts.
                Step1Visible = GridSixActive
                Step1Order = Group2Counts
                Step1Offset = GridSixAngleA
                Step1Weight = GridSixShiftA
                Step1Flags = Level5Value6
                Step1Span = GridSixAngleB
                Step1Index = GridSixShiftB
                Step1Captions = GridSixLabel
            End If
' Target of the declined size prompt. It sits inside the row-count test, so the jump skips every
' grid block, and no cell or Step1 assignment happens for this page.
pomin_rozmiary:
        End If
    End Sub

End Class
End Namespace
