' Refreshes the page labels kept in GridLabelModule from the rows of DGW_ListaPlikowI. Column 9 of
' every row is first set to "1"; then up to five passes, each enabled by its own GridLabelModule
' flag, walk every visible cell, colour it from ImpositionHelper.PaletteColors by its page number,
' copy Step1Offset or Step1Weight into Step1Flags by comparing columns 3 and 4 of that page's row,
' and write the caption. All passes share the Step1 arrays indexed by (first, second, layer):
' SelectedIndex picks the layer, and Step1Order holds one-based page numbers into the grid's rows,
' with a non-positive value marking an empty cell. The passes differ in the layer they read and in
' how they pair cells to share a colour: no pairing, a mirror across the first or second index on
' the same layer, or such a mirror on the opposite one of layers 0 and 1. After the passes,
' Przenumeruj is called and Label_IloscPelnychArkuszy_I is set to 1.
Imports Imposition
Imports LabelGridLayout

Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm


    ''' <summary>
    ''' Works only through shared state: it reads the grid DGW_ListaPlikowI, the GridLabelModule
    ''' arrays and ImpositionHelper settings, and writes label colours, label text, Step1Flags and
    ''' grid column 9. SelectedIndex must be a valid layer for every Step1 array. Each positive page
    ''' number must not exceed the grid's row count, and columns 3 and 4 of those rows must convert
    ''' with CSng. Otherwise an exception stops the method partway, leaving earlier cells already
    ''' updated and later ones untouched.
    ''' </summary>
    Sub Podsumuj_skladke_I_KreatorTrue()


        ' Column 9 of every grid row is set to "1" before any label is touched; with no rows this
        ' loop does nothing and the passes below still run.
        For q As Integer = 0 To DGW_ListaPlikowI.Rows.Count - 1
            DGW_ListaPlikowI.Item(9, q).Value = "1"
        Next

        ' First pass, with no pairing between cells: each visible cell is coloured and captioned
        ' on its own. The five pass flags are tested independently, so when several are True their
        ' passes run in this order, and a later pass overwrites colours and text set by an earlier
        ' one.
        If GridLabelModule.HasBottomBorder = True Then
            ' j walks the second dimension of Step1Labels in the outer loop and z the first
            ' dimension in the inner loop. The same (z, j) indexes Step1Visible, Step1Order,
            ' Step1Captions, Step1Flags, Step1Offset and Step1Weight, so those arrays must be at
            ' least as large in their first two dimensions.
            For j As Integer = 0 To GridLabelModule.Step1Labels.GetLength(1) - 1
                For z As Integer = 0 To GridLabelModule.Step1Labels.GetLength(0) - 1
                    ' Visibility is read on layer SelectedIndex; an invisible cell is skipped and
                    ' keeps whatever colour and text it already had.
                    If GridLabelModule.Step1Visible(z, j, GridLabelModule.SelectedIndex) = True Then

                        ' The page number is tested on layer 0, and the colour, text and row
                        ' lookup below read and write layer 0 as well.
                        If GridLabelModule.Step1Order(z, j, 0) > 0 Then
                            ' The palette index cycles through 1 to 25 by page number: page 1
                            ' gives 1, page 25 gives 25 and page 26 gives 1 again, so only indices
                            ' 1 to 25 of PaletteColors are used.
                            GridLabelModule.Step1Labels(z, j, 0).ForeColor = Color.Black
                            GridLabelModule.Step1Labels(z, j, 0).BackgroundStyle.BackColor = ImpositionHelper.PaletteColors((GridLabelModule.Step1Order(z, j, 0) - 1) Mod 25 + 1)
                            ' For a cell captioned "Niezadrukowana", the page's grid row is read.
                            ' If its column 3 value is not larger than its column 4 value,
                            ' Step1Offset is copied into Step1Flags; otherwise Step1Weight is.
                            ' Example: page 4 reads row 3, and column 3 = 2.5 with column 4 = 3
                            ' gives 2.5 <= 3, so Offset is taken. A caption matching neither of
                            ' the two strings leaves Step1Flags unchanged.
                            If GridLabelModule.Step1Captions(z, j, GridLabelModule.SelectedIndex) = "Niezadrukowana" Then
                                ' The row index is the page minus one, since pages count from 1
                                ' and grid rows from 0. The second If tests the opposite
                                ' comparison, so for ordinary numbers exactly one of the two
                                ' branches assigns.
                                If CSng(DGW_ListaPlikowI.Item(3, GridLabelModule.Step1Order(z, j, 0) - 1).Value) <= CSng(DGW_ListaPlikowI.Item(4, GridLabelModule.Step1Order(z, j, 0) - 1).Value) Then
                                    GridLabelModule.Step1Flags(z, j, GridLabelModule.SelectedIndex) = GridLabelModule.Step1Offset(z, j, GridLabelModule.SelectedIndex)
                                End If
                                If CSng(DGW_ListaPlikowI.Item(3, GridLabelModule.Step1Order(z, j, 0) - 1).Value) > CSng(DGW_ListaPlikowI.Item(4, GridLabelModule.Step1Order(z, j, 0) - 1).Value) Then
                                    GridLabelModule.Step1Flags(z, j, GridLabelModule.SelectedIndex) = GridLabelModule.Step1Weight(z, j, GridLabelModule.SelectedIndex)
                                End If
                            End If
                            ' The "Zadrukowana" caption goes through exactly the same comparison
                            ' and outcome as "Niezadrukowana"; only these two caption strings
                            ' trigger a flag update.
                            If GridLabelModule.Step1Captions(z, j, GridLabelModule.SelectedIndex) = "Zadrukowana" Then
                                If CSng(DGW_ListaPlikowI.Item(3, GridLabelModule.Step1Order(z, j, 0) - 1).Value) <= CSng(DGW_ListaPlikowI.Item(4, GridLabelModule.Step1Order(z, j, 0) - 1).Value) Then
                                    GridLabelModule.Step1Flags(z, j, GridLabelModule.SelectedIndex) = GridLabelModule.Step1Offset(z, j, GridLabelModule.SelectedIndex)
                                End If
                                If CSng(DGW_ListaPlikowI.Item(3, GridLabelModule.Step1Order(z, j, 0) - 1).Value) > CSng(DGW_ListaPlikowI.Item(4, GridLabelModule.Step1Order(z, j, 0) - 1).Value) Then
                                    GridLabelModule.Step1Flags(z, j, GridLabelModule.SelectedIndex) = GridLabelModule.Step1Weight(z, j, GridLabelModule.SelectedIndex)
                                End If

                            End If
                            ' With CountC equal to 7 the caption is "Str." plus page and flag,
                            ' e.g. page 3 with flag 2 gives "Str.3 (2)". For any other CountC it
                            ' is LabelPrefix, CountC, " z ", page and flag, e.g. CountC 4 gives
                            ' LabelPrefix followed by "4 z 3 (2)". The flag shown is the one just
                            ' chosen, or the old one if the caption matched neither string.
                            If ImpositionHelper.CountC = 7 Then
                                GridLabelModule.Step1Labels(z, j, 0).Text = "Str." & GridLabelModule.Step1Order(z, j, 0) & " (" & GridLabelModule.Step1Flags(z, j, GridLabelModule.SelectedIndex) & ")"
                            Else
                                GridLabelModule.Step1Labels(z, j, 0).Text = GridLabelModule.LabelPrefix & CStr(ImpositionHelper.CountC) & " z " & GridLabelModule.Step1Order(z, j, 0) & " (" & GridLabelModule.Step1Flags(z, j, GridLabelModule.SelectedIndex) & ")"
                            End If
                        Else
                            ' A non-positive page marks an empty cell: background and text are
                            ' both white, so the caption set below is present but not visible.
                            GridLabelModule.Step1Labels(z, j, 0).BackgroundStyle.BackColor = Color.White
                            GridLabelModule.Step1Labels(z, j, 0).ForeColor = Color.White
                            ' Empty captions are "Pusta" when CountC is 7, otherwise LabelPrefix
                            ' followed by CountC, e.g. LabelPrefix then "4" for CountC 4.
                            If ImpositionHelper.CountC = 7 Then
                                GridLabelModule.Step1Labels(z, j, 0).Text = "Pusta"
                            Else
                                GridLabelModule.Step1Labels(z, j, 0).Text = GridLabelModule.LabelPrefix & CStr(ImpositionHelper.CountC)
                            End If
                        End If
                    End If
                Next
            Next
        End If

        ' Second pass, pairing cell z with its mirror GetLength(0) - z - 1 at the same j, so both
        ' show one background colour. Labels and page numbers use layer 0, as in the first pass.
        If GridLabelModule.IsEnabledByDefault = True Then
            For j As Integer = 0 To GridLabelModule.Step1Labels.GetLength(1) - 1
                For z As Integer = 0 To GridLabelModule.Step1Labels.GetLength(0) - 1
                    If GridLabelModule.Step1Visible(z, j, GridLabelModule.SelectedIndex) = True Then
                        If GridLabelModule.Step1Order(z, j, 0) > 0 Then
                            GridLabelModule.Step1Labels(z, j, 0).ForeColor = Color.Black
                            ' The half split uses floating division. With 4 cells in the first
                            ' dimension the bound is 4 / 2 - 1 = 1, so z 0 and 1 form the first
                            ' half and pair with 3 and 2. With 5 cells the bound is 1.5, so z 0
                            ' and 1 pair with 4 and 3, and the middle z 2, its own mirror, counts
                            ' as second half.
                            If z <= GridLabelModule.Step1Labels.GetLength(0) / 2 - 1 Then
                                GridLabelModule.Step1Labels(z, j, 0).BackgroundStyle.BackColor = ImpositionHelper.PaletteColors((GridLabelModule.Step1Order(z, j, 0) - 1) Mod 25 + 1)
                                ' The colour is pushed onto the mirror's label on layer
                                ' SelectedIndex, while it was set on layer 0; the two are the same
                                ' layer only when SelectedIndex is 0.
                                GridLabelModule.Step1Labels(GridLabelModule.Step1Labels.GetLength(0) - z - 1, j, GridLabelModule.SelectedIndex).BackgroundStyle.BackColor = GridLabelModule.Step1Labels(z, j, 0).BackgroundStyle.BackColor
                            End If
                            ' Because z counts upward, all first-half cells at this j are handled
                            ' before the second half. By now an occupied partner has already
                            ' pushed its colour here, so the cell is repainted from its own page
                            ' only if it is still white.
                            If z > GridLabelModule.Step1Labels.GetLength(0) / 2 - 1 Then
                                If GridLabelModule.Step1Labels(z, j, 0).BackgroundStyle.BackColor = Color.White Or GridLabelModule.Step1Labels(z, j, 0).BackgroundStyle.BackColor = Color.White Then
                                    GridLabelModule.Step1Labels(z, j, 0).BackgroundStyle.BackColor = ImpositionHelper.PaletteColors((GridLabelModule.Step1Order(z, j, 0) - 1) Mod 25 + 1)
                                    ' After repainting, the new colour is copied back onto the
                                    ' first-half partner so the pair keeps matching.
                                    GridLabelModule.Step1Labels(GridLabelModule.Step1Labels.GetLength(0) - 1 - z, j, GridLabelModule.SelectedIndex).BackgroundStyle.BackColor = GridLabelModule.Step1Labels(z, j, 0).BackgroundStyle.BackColor
                                End If
                            End If
                            ' Flag choice and caption text follow the first pass, with the page
                            ' read from layer 0.
                            If GridLabelModule.Step1Captions(z, j, GridLabelModule.SelectedIndex) = "Niezadrukowana" Then
                                If CSng(DGW_ListaPlikowI.Item(3, GridLabelModule.Step1Order(z, j, 0) - 1).Value) <= CSng(DGW_ListaPlikowI.Item(4, GridLabelModule.Step1Order(z, j, 0) - 1).Value) Then
                                    GridLabelModule.Step1Flags(z, j, GridLabelModule.SelectedIndex) = GridLabelModule.Step1Offset(z, j, GridLabelModule.SelectedIndex)
                                End If
                                If CSng(DGW_ListaPlikowI.Item(3, GridLabelModule.Step1Order(z, j, 0) - 1).Value) > CSng(DGW_ListaPlikowI.Item(4, GridLabelModule.Step1Order(z, j, 0) - 1).Value) Then
                                    GridLabelModule.Step1Flags(z, j, GridLabelModule.SelectedIndex) = GridLabelModule.Step1Weight(z, j, GridLabelModule.SelectedIndex)
                                End If
                            End If
                            If GridLabelModule.Step1Captions(z, j, GridLabelModule.SelectedIndex) = "Zadrukowana" Then
                                If CSng(DGW_ListaPlikowI.Item(3, GridLabelModule.Step1Order(z, j, 0) - 1).Value) <= CSng(DGW_ListaPlikowI.Item(4, GridLabelModule.Step1Order(z, j, 0) - 1).Value) Then
                                    GridLabelModule.Step1Flags(z, j, GridLabelModule.SelectedIndex) = GridLabelModule.Step1Offset(z, j, GridLabelModule.SelectedIndex)
                                End If
                                If CSng(DGW_ListaPlikowI.Item(3, GridLabelModule.Step1Order(z, j, 0) - 1).Value) > CSng(DGW_ListaPlikowI.Item(4, GridLabelModule.Step1Order(z, j, 0) - 1).Value) Then
                                    GridLabelModule.Step1Flags(z, j, GridLabelModule.SelectedIndex) = GridLabelModule.Step1Weight(z, j, GridLabelModule.SelectedIndex)
                                End If
                            End If

                            If ImpositionHelper.CountC = 7 Then
                                GridLabelModule.Step1Labels(z, j, 0).Text = "Str." & GridLabelModule.Step1Order(z, j, 0) & " (" & GridLabelModule.Step1Flags(z, j, GridLabelModule.SelectedIndex) & ")"
                            Else
                                GridLabelModule.Step1Labels(z, j, 0).Text = GridLabelModule.LabelPrefix & CStr(ImpositionHelper.CountC) & " z " & GridLabelModule.Step1Order(z, j, 0) & " (" & GridLabelModule.Step1Flags(z, j, GridLabelModule.SelectedIndex) & ")"
                            End If
                        Else
                            ' An empty cell gets white text and the usual empty caption. Unlike
                            ' the first pass, its background follows its mirror, so an occupied
                            ' partner's colour spans both cells.
                            GridLabelModule.Step1Labels(z, j, 0).ForeColor = Color.White
                            If ImpositionHelper.CountC = 7 Then
                                GridLabelModule.Step1Labels(z, j, 0).Text = "Pusta"
                            Else
                                GridLabelModule.Step1Labels(z, j, 0).Text = GridLabelModule.LabelPrefix & CStr(ImpositionHelper.CountC)
                            End If
                            ' A first-half empty cell reads its mirror before this pass reaches
                            ' that mirror, so it copies the mirror's colour as left by an earlier
                            ' pass or call. If that mirror is occupied and still white when
                            ' visited later, the second-half branch repaints it and copies the
                            ' colour back here.
                            If z <= GridLabelModule.Step1Labels.GetLength(0) / 2 - 1 Then
                                ' Mirror page 0 means both cells are empty, so this one stays
                                ' white; any non-zero mirror page, negative included, takes the
                                ' copy branch.
                                If GridLabelModule.Step1Order(GridLabelModule.Step1Labels.GetLength(0) - z - 1, j, 0) = 0 Then
                                    GridLabelModule.Step1Labels(z, j, 0).BackgroundStyle.BackColor = Color.White
                                End If
                                If GridLabelModule.Step1Order(GridLabelModule.Step1Labels.GetLength(0) - z - 1, j, 0) <> 0 Then
                                    GridLabelModule.Step1Labels(z, j, 0).BackgroundStyle.BackColor = GridLabelModule.Step1Labels(GridLabelModule.Step1Labels.GetLength(0) - z - 1, j, GridLabelModule.SelectedIndex).BackgroundStyle.BackColor
                                End If
                            End If
                            ' A second-half empty cell reads its mirror after that mirror was
                            ' processed in this pass, so an occupied mirror's layer-0 colour from
                            ' this pass is copied.
                            If z > GridLabelModule.Step1Labels.GetLength(0) / 2 - 1 Then
                                If GridLabelModule.Step1Order(GridLabelModule.Step1Labels.GetLength(0) - 1 - z, j, 0) = 0 Then
                                    GridLabelModule.Step1Labels(z, j, 0).BackgroundStyle.BackColor = Color.White
                                End If
                                If GridLabelModule.Step1Order(GridLabelModule.Step1Labels.GetLength(0) - 1 - z, j, 0) <> 0 Then
                                    GridLabelModule.Step1Labels(z, j, 0).BackgroundStyle.BackColor = GridLabelModule.Step1Labels(GridLabelModule.Step1Labels.GetLength(0) - 1 - z, j, 0).BackgroundStyle.BackColor
                                End If
                            End If
                        End If
                    End If
                Next
            Next
        End If

        ' Third pass, for layers 0 and 1: labels and page numbers are read on layer SelectedIndex
        ' itself. Cell z pairs with the mirror GetLength(0) - z - 1 on the other layer, Abs(1 -
        ' SelectedIndex), which maps 0 to 1 and 1 to 0.
        If GridLabelModule.ShowSideBorders = True Then
            For j As Integer = 0 To GridLabelModule.Step1Labels.GetLength(1) - 1
                For z As Integer = 0 To GridLabelModule.Step1Labels.GetLength(0) - 1

                    If GridLabelModule.Step1Visible(z, j, GridLabelModule.SelectedIndex) = True Then
                        If GridLabelModule.Step1Order(z, j, GridLabelModule.SelectedIndex) > 0 Then
                            GridLabelModule.Step1Labels(z, j, GridLabelModule.SelectedIndex).ForeColor = Color.Black


                            ' On layer 0 an occupied cell is always repainted from the palette,
                            ' and its colour is pushed to the mirror on layer 1. For a
                            ' SelectedIndex other than 0 or 1, neither painting branch runs,
                            ' though the flag and caption are still written.
                            If GridLabelModule.SelectedIndex = 0 Then
                                GridLabelModule.Step1Labels(z, j, GridLabelModule.SelectedIndex).BackgroundStyle.BackColor = ImpositionHelper.PaletteColors((GridLabelModule.Step1Order(z, j, GridLabelModule.SelectedIndex) - 1) Mod 25 + 1)
                                ' Example with 4 cells in the first dimension: z 0 on layer 0
                                ' colours z 3 on layer 1, and z 1 colours z 2.
                                GridLabelModule.Step1Labels(GridLabelModule.Step1Labels.GetLength(0) - z - 1, j, System.Math.Abs(1 - GridLabelModule.SelectedIndex)).BackgroundStyle.BackColor = GridLabelModule.Step1Labels(z, j, GridLabelModule.SelectedIndex).BackgroundStyle.BackColor
                            End If
                            ' On layer 1 the palette colour is applied only while the cell is
                            ' still white, so a colour pushed earlier from layer 0 is kept; a
                            ' newly applied colour is pushed to the mirror on layer 0 so both
                            ' sides match.
                            If GridLabelModule.SelectedIndex = 1 Then
                                If GridLabelModule.Step1Labels(z, j, GridLabelModule.SelectedIndex).BackgroundStyle.BackColor = Color.White Or GridLabelModule.Step1Labels(z, j, GridLabelModule.SelectedIndex).BackgroundStyle.BackColor = Color.White Then
                                    GridLabelModule.Step1Labels(z, j, GridLabelModule.SelectedIndex).BackgroundStyle.BackColor = ImpositionHelper.PaletteColors((GridLabelModule.Step1Order(z, j, GridLabelModule.SelectedIndex) - 1) Mod 25 + 1)
                                    GridLabelModule.Step1Labels(GridLabelModule.Step1Labels.GetLength(0) - 1 - z, j, System.Math.Abs(1 - GridLabelModule.SelectedIndex)).BackgroundStyle.BackColor = GridLabelModule.Step1Labels(z, j, GridLabelModule.SelectedIndex).BackgroundStyle.BackColor
                                End If
                            End If
                            ' Here the grid row for the flag comparison comes from the page on
                            ' layer SelectedIndex, whereas the first two passes always use layer
                            ' 0.
                            If GridLabelModule.Step1Captions(z, j, GridLabelModule.SelectedIndex) = "Niezadrukowana" Then
                                If CSng(DGW_ListaPlikowI.Item(3, GridLabelModule.Step1Order(z, j, GridLabelModule.SelectedIndex) - 1).Value) <= CSng(DGW_ListaPlikowI.Item(4, GridLabelModule.Step1Order(z, j, GridLabelModule.SelectedIndex) - 1).Value) Then
                                    GridLabelModule.Step1Flags(z, j, GridLabelModule.SelectedIndex) = GridLabelModule.Step1Offset(z, j, GridLabelModule.SelectedIndex)

                                End If
                                If CSng(DGW_ListaPlikowI.Item(3, GridLabelModule.Step1Order(z, j, GridLabelModule.SelectedIndex) - 1).Value) > CSng(DGW_ListaPlikowI.Item(4, GridLabelModule.Step1Order(z, j, GridLabelModule.SelectedIndex) - 1).Value) Then
                                    GridLabelModule.Step1Flags(z, j, GridLabelModule.SelectedIndex) = GridLabelModule.Step1Weight(z, j, GridLabelModule.SelectedIndex)

                                End If
                            End If
                            If GridLabelModule.Step1Captions(z, j, GridLabelModule.SelectedIndex) = "Zadrukowana" Then
                                If CSng(DGW_ListaPlikowI.Item(3, GridLabelModule.Step1Order(z, j, GridLabelModule.SelectedIndex) - 1).Value) <= CSng(DGW_ListaPlikowI.Item(4, GridLabelModule.Step1Order(z, j, GridLabelModule.SelectedIndex) - 1).Value) Then
                                    GridLabelModule.Step1Flags(z, j, GridLabelModule.SelectedIndex) = GridLabelModule.Step1Offset(z, j, GridLabelModule.SelectedIndex)

                                End If
                                If CSng(DGW_ListaPlikowI.Item(3, GridLabelModule.Step1Order(z, j, GridLabelModule.SelectedIndex) - 1).Value) > CSng(DGW_ListaPlikowI.Item(4, GridLabelModule.Step1Order(z, j, GridLabelModule.SelectedIndex) - 1).Value) Then
                                    GridLabelModule.Step1Flags(z, j, GridLabelModule.SelectedIndex) = GridLabelModule.Step1Weight(z, j, GridLabelModule.SelectedIndex)

                                End If
                            End If
                            ' The caption formats are as in the first pass, written to the label
                            ' on layer SelectedIndex with that layer's page.
                            If ImpositionHelper.CountC = 7 Then
                                GridLabelModule.Step1Labels(z, j, GridLabelModule.SelectedIndex).Text = "Str." & GridLabelModule.Step1Order(z, j, GridLabelModule.SelectedIndex) & " (" & GridLabelModule.Step1Flags(z, j, GridLabelModule.SelectedIndex) & ")"
                            Else
                                GridLabelModule.Step1Labels(z, j, GridLabelModule.SelectedIndex).Text = GridLabelModule.LabelPrefix & CStr(ImpositionHelper.CountC) & " z " & GridLabelModule.Step1Order(z, j, GridLabelModule.SelectedIndex) & " (" & GridLabelModule.Step1Flags(z, j, GridLabelModule.SelectedIndex) & ")"
                            End If
                        Else
                            ' An empty cell on the selected layer gets white text and the empty
                            ' caption, with its background decided below by the mirror on the
                            ' opposite layer.
                            GridLabelModule.Step1Labels(z, j, GridLabelModule.SelectedIndex).ForeColor = Color.White
                            If ImpositionHelper.CountC = 7 Then
                                GridLabelModule.Step1Labels(z, j, GridLabelModule.SelectedIndex).Text = "Pusta"
                            Else
                                GridLabelModule.Step1Labels(z, j, GridLabelModule.SelectedIndex).Text = GridLabelModule.LabelPrefix & CStr(ImpositionHelper.CountC)
                            End If
                            ' These branches name layers 0 and 1 directly. An empty cell turns
                            ' white when its mirror on the other layer has page 0, and otherwise
                            ' copies that mirror's colour; a negative mirror page also copies.
                            ' With SelectedIndex above 1 the background is left as it was.
                            If GridLabelModule.SelectedIndex = 0 Then
                                If GridLabelModule.Step1Order(GridLabelModule.Step1Labels.GetLength(0) - z - 1, j, 1) = 0 Then
                                    GridLabelModule.Step1Labels(z, j, 0).BackgroundStyle.BackColor = Color.White
                                End If
                                If GridLabelModule.Step1Order(GridLabelModule.Step1Labels.GetLength(0) - z - 1, j, 1) <> 0 Then
                                    GridLabelModule.Step1Labels(z, j, 0).BackgroundStyle.BackColor = GridLabelModule.Step1Labels(GridLabelModule.Step1Labels.GetLength(0) - z - 1, j, 1).BackgroundStyle.BackColor
                                End If
                            End If
                            If GridLabelModule.SelectedIndex = 1 Then
                                If GridLabelModule.Step1Order(GridLabelModule.Step1Labels.GetLength(0) - 1 - z, j, 0) = 0 Then
                                    GridLabelModule.Step1Labels(z, j, 1).BackgroundStyle.BackColor = Color.White
                                End If
                                If GridLabelModule.Step1Order(GridLabelModule.Step1Labels.GetLength(0) - 1 - z, j, 0) <> 0 Then
                                    GridLabelModule.Step1Labels(z, j, 1).BackgroundStyle.BackColor = GridLabelModule.Step1Labels(GridLabelModule.Step1Labels.GetLength(0) - 1 - z, j, 0).BackgroundStyle.BackColor
                                End If
                            End If
                        End If
                    End If
                Next
            Next
        End If

        ' Fourth pass: same layer pairing as the third, but the mirror is taken across the second
        ' index, (z, GetLength(1) - j - 1) on the other layer. With 6 cells in the second
        ' dimension, j 1 pairs with j 4 and j 0 with j 5.
        If GridLabelModule.ExtraLayerEnabledB = True Then
            For j As Integer = 0 To GridLabelModule.Step1Labels.GetLength(1) - 1
                For z As Integer = 0 To GridLabelModule.Step1Labels.GetLength(0) - 1
                    If GridLabelModule.Step1Visible(z, j, GridLabelModule.SelectedIndex) = True Then
                        If GridLabelModule.Step1Order(z, j, GridLabelModule.SelectedIndex) > 0 Then
                            GridLabelModule.Step1Labels(z, j, GridLabelModule.SelectedIndex).ForeColor = Color.Black
                            ' Layer 0 always paints and pushes the colour to the mirror on layer
                            ' 1; layer 1 paints only a still-white cell, so colours pushed from
                            ' layer 0 survive.
                            If GridLabelModule.SelectedIndex = 0 Then
                                GridLabelModule.Step1Labels(z, j, GridLabelModule.SelectedIndex).BackgroundStyle.BackColor = ImpositionHelper.PaletteColors((GridLabelModule.Step1Order(z, j, GridLabelModule.SelectedIndex) - 1) Mod 25 + 1)
                                GridLabelModule.Step1Labels(z, GridLabelModule.Step1Labels.GetLength(1) - j - 1, System.Math.Abs(1 - GridLabelModule.SelectedIndex)).BackgroundStyle.BackColor = GridLabelModule.Step1Labels(z, j, GridLabelModule.SelectedIndex).BackgroundStyle.BackColor
                            End If
                            If GridLabelModule.SelectedIndex = 1 Then
                                If GridLabelModule.Step1Labels(z, j, GridLabelModule.SelectedIndex).BackgroundStyle.BackColor = Color.White Or GridLabelModule.Step1Labels(z, j, GridLabelModule.SelectedIndex).BackgroundStyle.BackColor = Color.White Then
                                    GridLabelModule.Step1Labels(z, j, GridLabelModule.SelectedIndex).BackgroundStyle.BackColor = ImpositionHelper.PaletteColors((GridLabelModule.Step1Order(z, j, GridLabelModule.SelectedIndex) - 1) Mod 25 + 1)
                                    GridLabelModule.Step1Labels(z, GridLabelModule.Step1Labels.GetLength(1) - j - 1, System.Math.Abs(1 - GridLabelModule.SelectedIndex)).BackgroundStyle.BackColor = GridLabelModule.Step1Labels(z, j, GridLabelModule.SelectedIndex).BackgroundStyle.BackColor
                                End If
                            End If
                            ' The flag choice matches the third pass, with the page taken from
                            ' layer SelectedIndex.
                            If GridLabelModule.Step1Captions(z, j, GridLabelModule.SelectedIndex) = "Niezadrukowana" Then
                                If CSng(DGW_ListaPlikowI.Item(3, GridLabelModule.Step1Order(z, j, GridLabelModule.SelectedIndex) - 1).Value) <= CSng(DGW_ListaPlikowI.Item(4, GridLabelModule.Step1Order(z, j, GridLabelModule.SelectedIndex) - 1).Value) Then
                                    GridLabelModule.Step1Flags(z, j, GridLabelModule.SelectedIndex) = GridLabelModule.Step1Offset(z, j, GridLabelModule.SelectedIndex)
                                End If
                                If CSng(DGW_ListaPlikowI.Item(3, GridLabelModule.Step1Order(z, j, GridLabelModule.SelectedIndex) - 1).Value) > CSng(DGW_ListaPlikowI.Item(4, GridLabelModule.Step1Order(z, j, GridLabelModule.SelectedIndex) - 1).Value) Then
                                    GridLabelModule.Step1Flags(z, j, GridLabelModule.SelectedIndex) = GridLabelModule.Step1Weight(z, j, GridLabelModule.SelectedIndex)
                                End If
                            End If
                            If GridLabelModule.Step1Captions(z, j, GridLabelModule.SelectedIndex) = "Zadrukowana" Then
                                If CSng(DGW_ListaPlikowI.Item(3, GridLabelModule.Step1Order(z, j, GridLabelModule.SelectedIndex) - 1).Value) <= CSng(DGW_ListaPlikowI.Item(4, GridLabelModule.Step1Order(z, j, GridLabelModule.SelectedIndex) - 1).Value) Then
                                    GridLabelModule.Step1Flags(z, j, GridLabelModule.SelectedIndex) = GridLabelModule.Step1Offset(z, j, GridLabelModule.SelectedIndex)
                                End If
                                If CSng(DGW_ListaPlikowI.Item(3, GridLabelModule.Step1Order(z, j, GridLabelModule.SelectedIndex) - 1).Value) > CSng(DGW_ListaPlikowI.Item(4, GridLabelModule.Step1Order(z, j, GridLabelModule.SelectedIndex) - 1).Value) Then
                                    GridLabelModule.Step1Flags(z, j, GridLabelModule.SelectedIndex) = GridLabelModule.Step1Weight(z, j, GridLabelModule.SelectedIndex)
                                End If
                            End If
                            ' The caption goes to the label on layer SelectedIndex with the page
                            ' from that layer, in the same formats as the first pass.
                            If ImpositionHelper.CountC = 7 Then
                                GridLabelModule.Step1Labels(z, j, GridLabelModule.SelectedIndex).Text = "Str." & GridLabelModule.Step1Order(z, j, GridLabelModule.SelectedIndex) & " (" & GridLabelModule.Step1Flags(z, j, GridLabelModule.SelectedIndex) & ")"
                            Else
                                GridLabelModule.Step1Labels(z, j, GridLabelModule.SelectedIndex).Text = GridLabelModule.LabelPrefix & CStr(ImpositionHelper.CountC) & " z " & GridLabelModule.Step1Order(z, j, GridLabelModule.SelectedIndex) & " (" & GridLabelModule.Step1Flags(z, j, GridLabelModule.SelectedIndex) & ")"
                            End If
                        Else
                            GridLabelModule.Step1Labels(z, j, GridLabelModule.SelectedIndex).ForeColor = Color.White
                            If ImpositionHelper.CountC = 7 Then
                                GridLabelModule.Step1Labels(z, j, GridLabelModule.SelectedIndex).Text = "Pusta"
                            Else
                                GridLabelModule.Step1Labels(z, j, GridLabelModule.SelectedIndex).Text = GridLabelModule.LabelPrefix & CStr(ImpositionHelper.CountC)
                            End If
                            ' An empty cell turns white when the mirror across the second index on
                            ' the other layer has page 0, and otherwise takes that mirror's
                            ' colour.
                            If GridLabelModule.SelectedIndex = 0 Then
                                If GridLabelModule.Step1Order(z, GridLabelModule.Step1Labels.GetLength(1) - j - 1, 1) = 0 Then
                                    GridLabelModule.Step1Labels(z, j, 0).BackgroundStyle.BackColor = Color.White
                                End If
                                If GridLabelModule.Step1Order(z, GridLabelModule.Step1Labels.GetLength(1) - j - 1, 1) <> 0 Then
                                    GridLabelModule.Step1Labels(z, j, 0).BackgroundStyle.BackColor = GridLabelModule.Step1Labels(z, GridLabelModule.Step1Labels.GetLength(1) - j - 1, 1).BackgroundStyle.BackColor
                                End If
                            End If
                            If GridLabelModule.SelectedIndex = 1 Then
                                If GridLabelModule.Step1Order(z, GridLabelModule.Step1Labels.GetLength(1) - j - 1, 0) = 0 Then
                                    GridLabelModule.Step1Labels(z, j, 1).BackgroundStyle.BackColor = Color.White
                                End If
                                If GridLabelModule.Step1Order(z, GridLabelModule.Step1Labels.GetLength(1) - j - 1, 0) <> 0 Then
                                    GridLabelModule.Step1Labels(z, j, 1).BackgroundStyle.BackColor = GridLabelModule.Step1Labels(z, GridLabelModule.Step1Labels.GetLength(1) - j - 1, 0).BackgroundStyle.BackColor
                                End If
                            End If
                        End If
                    End If
                Next
            Next
        End If

        ' Fifth pass: like the second, but cells pair across the second index at the same z, cell
        ' j with GetLength(1) - j - 1. The split again uses floating division: with 3 cells the
        ' bound is 0.5, so j 0 forms the first half and pairs with j 2, while the middle j 1 is
        ' its own mirror.
        If GridLabelModule.ShowRowBorders = True Then
            For j As Integer = 0 To GridLabelModule.Step1Labels.GetLength(1) - 1
                For z As Integer = 0 To GridLabelModule.Step1Labels.GetLength(0) - 1
                    If GridLabelModule.Step1Visible(z, j, GridLabelModule.SelectedIndex) = True Then
                        If GridLabelModule.Step1Order(z, j, 0) > 0 Then
                            GridLabelModule.Step1Labels(z, j, 0).ForeColor = Color.Black
                            ' j is the outer loop, so all first-half positions are processed
                            ' before any second-half one, and a second-half cell already coloured
                            ' by its partner is left as it is.
                            If j <= GridLabelModule.Step1Labels.GetLength(1) / 2 - 1 Then
                                GridLabelModule.Step1Labels(z, j, 0).BackgroundStyle.BackColor = ImpositionHelper.PaletteColors((GridLabelModule.Step1Order(z, j, 0) - 1) Mod 25 + 1)
                                ' The colour is read from layer 0 and written to the mirror on
                                ' layer SelectedIndex.
                                GridLabelModule.Step1Labels(z, GridLabelModule.Step1Labels.GetLength(1) - j - 1, GridLabelModule.SelectedIndex).BackgroundStyle.BackColor = GridLabelModule.Step1Labels(z, j, 0).BackgroundStyle.BackColor
                            End If
                            If j > GridLabelModule.Step1Labels.GetLength(1) / 2 - 1 Then
                                If GridLabelModule.Step1Labels(z, j, 0).BackgroundStyle.BackColor = Color.White Or GridLabelModule.Step1Labels(z, j, 0).BackgroundStyle.BackColor = Color.White Then
                                    GridLabelModule.Step1Labels(z, j, 0).BackgroundStyle.BackColor = ImpositionHelper.PaletteColors((GridLabelModule.Step1Order(z, j, 0) - 1) Mod 25 + 1)
                                    GridLabelModule.Step1Labels(z, GridLabelModule.Step1Labels.GetLength(1) - 1 - j, GridLabelModule.SelectedIndex).BackgroundStyle.BackColor = GridLabelModule.Step1Labels(z, j, 0).BackgroundStyle.BackColor
                                End If
                            End If
                            ' The flag lookup uses the page on layer 0, but the caption, Offset
                            ' and Weight on layer SelectedIndex.
                            If GridLabelModule.Step1Captions(z, j, GridLabelModule.SelectedIndex) = "Niezadrukowana" Then
                                If CSng(DGW_ListaPlikowI.Item(3, GridLabelModule.Step1Order(z, j, 0) - 1).Value) <= CSng(DGW_ListaPlikowI.Item(4, GridLabelModule.Step1Order(z, j, 0) - 1).Value) Then
                                    GridLabelModule.Step1Flags(z, j, GridLabelModule.SelectedIndex) = GridLabelModule.Step1Offset(z, j, GridLabelModule.SelectedIndex)
                                End If
                                If CSng(DGW_ListaPlikowI.Item(3, GridLabelModule.Step1Order(z, j, 0) - 1).Value) > CSng(DGW_ListaPlikowI.Item(4, GridLabelModule.Step1Order(z, j, 0) - 1).Value) Then
                                    GridLabelModule.Step1Flags(z, j, GridLabelModule.SelectedIndex) = GridLabelModule.Step1Weight(z, j, GridLabelModule.SelectedIndex)

                                End If
                            End If
                            If GridLabelModule.Step1Captions(z, j, GridLabelModule.SelectedIndex) = "Zadrukowana" Then
                                If CSng(DGW_ListaPlikowI.Item(3, GridLabelModule.Step1Order(z, j, 0) - 1).Value) <= CSng(DGW_ListaPlikowI.Item(4, GridLabelModule.Step1Order(z, j, 0) - 1).Value) Then
                                    GridLabelModule.Step1Flags(z, j, GridLabelModule.SelectedIndex) = GridLabelModule.Step1Offset(z, j, GridLabelModule.SelectedIndex)
                                End If
                                If CSng(DGW_ListaPlikowI.Item(3, GridLabelModule.Step1Order(z, j, 0) - 1).Value) > CSng(DGW_ListaPlikowI.Item(4, GridLabelModule.Step1Order(z, j, 0) - 1).Value) Then
                                    GridLabelModule.Step1Flags(z, j, GridLabelModule.SelectedIndex) = GridLabelModule.Step1Weight(z, j, GridLabelModule.SelectedIndex)

                                End If
                            End If
                            If ImpositionHelper.CountC = 7 Then
                                GridLabelModule.Step1Labels(z, j, 0).Text = "Str." & GridLabelModule.Step1Order(z, j, 0) & " (" & GridLabelModule.Step1Flags(z, j, GridLabelModule.SelectedIndex) & ")"
                            Else
                                GridLabelModule.Step1Labels(z, j, 0).Text = GridLabelModule.LabelPrefix & CStr(ImpositionHelper.CountC) & " z " & GridLabelModule.Step1Order(z, j, 0) & " (" & GridLabelModule.Step1Flags(z, j, GridLabelModule.SelectedIndex) & ")"
                            End If
                        Else
                            ' An empty cell's background copies the mirror across the second index
                            ' on layer 0 when that mirror's page is non-zero, and is white
                            ' otherwise. First-half empty cells read a mirror not yet visited in
                            ' this pass; second-half ones read one already processed.
                            GridLabelModule.Step1Labels(z, j, 0).ForeColor = Color.White
                            If ImpositionHelper.CountC = 7 Then
                                GridLabelModule.Step1Labels(z, j, 0).Text = "Pusta"
                            Else
                                GridLabelModule.Step1Labels(z, j, 0).Text = GridLabelModule.LabelPrefix & CStr(ImpositionHelper.CountC)
                            End If
                            If j <= GridLabelModule.Step1Labels.GetLength(1) / 2 - 1 Then
                                If GridLabelModule.Step1Order(z, GridLabelModule.Step1Labels.GetLength(1) - j - 1, 0) = 0 Then
                                    GridLabelModule.Step1Labels(z, j, 0).BackgroundStyle.BackColor = Color.White
                                End If
                                If GridLabelModule.Step1Order(z, GridLabelModule.Step1Labels.GetLength(1) - j - 1, 0) <> 0 Then
                                    GridLabelModule.Step1Labels(z, j, 0).BackgroundStyle.BackColor = GridLabelModule.Step1Labels(z, GridLabelModule.Step1Labels.GetLength(1) - j - 1, 0).BackgroundStyle.BackColor
                                End If
                            End If
                            If j > GridLabelModule.Step1Labels.GetLength(1) / 2 - 1 Then
                                If GridLabelModule.Step1Order(z, GridLabelModule.Step1Labels.GetLength(1) - 1 - j, 0) = 0 Then
                                    GridLabelModule.Step1Labels(z, j, 0).BackgroundStyle.BackColor = Color.White
                                End If
                                If GridLabelModule.Step1Order(z, GridLabelModule.Step1Labels.GetLength(1) - 1 - j, 0) <> 0 Then
                                    GridLabelModule.Step1Labels(z, j, 0).BackgroundStyle.BackColor = GridLabelModule.Step1Labels(z, GridLabelModule.Step1Labels.GetLength(1) - 1 - j, 0).BackgroundStyle.BackColor
                                End If
                            End If
                        End If
                    End If
                Next
            Next
        End If
        ' Przenumeruj runs only after every enabled pass has finished updating labels and flags,
        ' and it runs even when all five pass flags are False.
        Przenumeruj()

        ' The integer 1 is assigned to Text and becomes the string "1".
        Label_IloscPelnychArkuszy_I.Text = 1

    End Sub


End Class

End Namespace
