' Builds one cell label of a three-dimensional grid, stores it in the shared Labels array and
' docks it into a cell of one of the shared Level5Panels. LayoutMode decides how the indices e and
' i are split into panel and cell coordinates, and k is passed through unchanged as the third
' index of both arrays. Four flags then replace individual label sides with thicker dashed borders
' to mark seams between groups of cells. Last, a font is sized from the label's current dimensions
' and the double-click handler, hand cursor and context menu are attached.
Namespace LabelGridLayout
Partial Module GridLabelModule

    ''' <summary>
    ''' Labels and Level5Panels must already be allocated with a third dimension that covers k, and
    ''' the panel chosen below must already exist.
    ''' </summary>
    Sub CreateLabel(ByVal e As Integer, ByVal i As Integer, ByVal k As Integer)

        ' Replaces whatever object Labels(e, i, k) held, and every later step reads the label back
        ' through the array.
        Labels(e, i, k) = New DevComponents.DotNetBar.LabelX
        Dim panelX, panelY, row, column As Integer
        ' In mode 2, i picks the panel row directly and the cell row is always 0, while e is split
        ' into two panels of three columns each. For example, e = 4 gives panelX 1 and column 1.
        If LayoutMode = 2 Then

            panelY = i
            row = 0
            ' CStr turns the integer into text, so these tests behave like e = 0 through e = 5.
            ' Any e outside 0..5 leaves the Integer defaults of 0, which is the same placement as
            ' e = 0.
            If CStr(e) = "0" Then

                panelX = 0
                column = 0

            End If

            If CStr(e) = "1" Then

                panelX = 0
                column = 1

            End If

            If CStr(e) = "2" Then

                panelX = 0
                column = 2

            End If

            If CStr(e) = "3" Then

                panelX = 1
                column = 0

            End If

            If CStr(e) = "4" Then

                panelX = 1
                column = 1

            End If

            If CStr(e) = "5" Then

                panelX = 1
                column = 2

            End If


        End If

        ' Modes 1 and 3 swap the roles of the indices: e picks the panel column, the cell column
        ' is always 0, and i is split into two panels of three rows. For example, i = 4 gives
        ' panelY 1 and row 1. If LayoutMode is not 1, 2 or 3, all four values stay 0 and the label
        ' lands in Level5Panels(0, 0, k) at cell (0, 0).
        If LayoutMode = 1 Or LayoutMode = 3 Then

            panelX = e
            column = 0

            If CStr(i) = "0" Then

                panelY = 0
                row = 0

            End If

            If CStr(i) = "1" Then

                panelY = 0
                row = 1

            End If

            If CStr(i) = "2" Then

                panelY = 0
                row = 2

            End If

            If CStr(i) = "3" Then

                panelY = 1
                row = 0

            End If

            If CStr(i) = "4" Then

                panelY = 1
                row = 1

            End If

            If CStr(i) = "5" Then

                panelY = 1
                row = 2

            End If

        End If

        ' The three-argument Add puts the label at the given column and row of the panel's cell
        ' grid.
        Level5Panels(panelX, panelY, k).Controls.Add(Labels(e, i, k), column, row)
        ' The indices are appended with no separator, so e = 1, i = 4, k = 0 gives the suffix
        ' "140".
        Labels(e, i, k).Name = "pusty" & e & i & k
        Labels(e, i, k).BackgroundStyle.BackColor = Color.White
        Labels(e, i, k).BackColor = Color.Transparent
        Labels(e, i, k).ForeColor = Color.Black
        ' Every side starts as a solid 1-pixel DimGray border. Each block below replaces only one
        ' side with a 2-pixel dash and leaves the other sides solid.
        Labels(e, i, k).BackgroundStyle.Border = DevComponents.DotNetBar.eStyleBorderType.Solid
        Labels(e, i, k).BackgroundStyle.BorderWidth = 1
        Labels(e, i, k).BackgroundStyle.BorderColor = Color.DimGray
        Labels(e, i, k).Visible = True
        Labels(e, i, k).TextAlignment = StringAlignment.Center
        Labels(e, i, k).Text = "Pusty"
        Labels(e, i, k).Dock = DockStyle.Fill

        ' Both labels that meet at a seam get the facing side dashed, so the seam is drawn on both
        ' cells. That seam lies between e = 1 and e = 2 in mode 1, between e = 2 and e = 3 in mode
        ' 2 (the split between panelX 0 and panelX 1), and between e = 0 and e = 1 in mode 3.
        If IsEnabledByDefault = True Then

            If LayoutMode = 1 Then
                If e = 1 Then
                    Labels(e, i, k).BackgroundStyle.BorderRightWidth = 2
                End If
                If e = 1 Then
                    Labels(e, i, k).BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Dash
                End If

                If e = 2 Then
                    Labels(e, i, k).BackgroundStyle.BorderLeftWidth = 2
                End If
                If e = 2 Then
                    Labels(e, i, k).BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Dash
                End If
            End If

            If LayoutMode = 2 Then
                If e = 2 Then
                    Labels(e, i, k).BackgroundStyle.BorderRightWidth = 2
                End If
                If e = 2 Then
                    Labels(e, i, k).BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Dash
                End If

                If e = 3 Then
                    Labels(e, i, k).BackgroundStyle.BorderLeftWidth = 2
                End If
                If e = 3 Then
                    Labels(e, i, k).BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Dash
                End If
            End If

            If LayoutMode = 3 Then
                If e = 0 Then
                    Labels(e, i, k).BackgroundStyle.BorderRightWidth = 2
                End If
                If e = 0 Then
                    Labels(e, i, k).BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Dash
                End If

                If e = 1 Then
                    Labels(e, i, k).BackgroundStyle.BorderLeftWidth = 2
                End If
                If e = 1 Then
                    Labels(e, i, k).BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Dash
                End If
            End If
        End If


        ' Row seams work the same way along i: between i = 1 and i = 2 in mode 1, and between i =
        ' 0 and i = 1 in modes 2 and 3.
        If ShowRowBorders = True Then

            If LayoutMode = 1 Then
                If i = 1 Then
                    Labels(e, i, k).BackgroundStyle.BorderBottomWidth = 2
                End If
                If i = 1 Then
                    Labels(e, i, k).BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Dash
                End If

                If i = 2 Then
                    Labels(e, i, k).BackgroundStyle.BorderTopWidth = 2
                End If
                If i = 2 Then
                    Labels(e, i, k).BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Dash
                End If
            End If

            If LayoutMode = 3 Or LayoutMode = 2 Then
                If i = 0 Then
                    Labels(e, i, k).BackgroundStyle.BorderBottomWidth = 2
                End If
                If i = 0 Then
                    Labels(e, i, k).BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Dash
                End If

                If i = 1 Then
                    Labels(e, i, k).BackgroundStyle.BorderTopWidth = 2
                End If
                If i = 1 Then
                    Labels(e, i, k).BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Dash
                End If
            End If
        End If


        ' This marks the seam between layers k = 0 and k = 1 along e. In layer 0 the label with e
        ' = 3, 5 or 1 (for modes 1, 2 and 3) gets a dashed right side, and in layer 1 the label
        ' with e = 0 gets a dashed left side.
        If ShowSideBorders = True Then

            If LayoutMode = 1 Then
                If k = 0 Then
                    If e = 3 Then
                        Labels(e, i, k).BackgroundStyle.BorderRightWidth = 2
                    End If
                    If e = 3 Then
                        Labels(e, i, k).BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Dash
                    End If
                End If
                If k = 1 Then
                    If e = 0 Then
                        Labels(e, i, k).BackgroundStyle.BorderLeftWidth = 2
                    End If
                    If e = 0 Then
                        Labels(e, i, k).BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Dash
                    End If
                End If
            End If

            If LayoutMode = 2 Then
                If k = 0 Then
                    If e = 5 Then
                        Labels(e, i, k).BackgroundStyle.BorderRightWidth = 2
                    End If
                    If e = 5 Then
                        Labels(e, i, k).BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Dash
                    End If
                End If
                If k = 1 Then
                    If e = 0 Then
                        Labels(e, i, k).BackgroundStyle.BorderLeftWidth = 2
                    End If
                    If e = 0 Then
                        Labels(e, i, k).BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Dash
                    End If
                End If
            End If

            If LayoutMode = 3 Then
                If k = 0 Then
                    If e = 1 Then
                        Labels(e, i, k).BackgroundStyle.BorderRightWidth = 2
                    End If
                    If e = 1 Then
                        Labels(e, i, k).BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Dash
                    End If
                End If
                If k = 1 Then
                    If e = 0 Then
                        Labels(e, i, k).BackgroundStyle.BorderLeftWidth = 2
                    End If
                    If e = 0 Then
                        Labels(e, i, k).BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Dash
                    End If
                End If
            End If
        End If

        ' This marks the same layer seam along i. In layer 0 the label with i = 5, 1 or 2 (for
        ' modes 1, 2 and 3) gets a dashed bottom, and in layer 1 the label with i = 0 gets a
        ' dashed top.
        If ExtraLayerEnabledB = True Then

            If LayoutMode = 1 Then
                If k = 0 Then
                    If i = 5 Then
                        Labels(e, i, k).BackgroundStyle.BorderBottomWidth = 2
                    End If
                    If i = 5 Then
                        Labels(e, i, k).BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Dash
                    End If
                End If
                If k = 1 Then
                    If i = 0 Then
                        Labels(e, i, k).BackgroundStyle.BorderTopWidth = 2
                    End If
                    If i = 0 Then
                        Labels(e, i, k).BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Dash
                    End If
                End If
            End If

            If LayoutMode = 2 Then
                If k = 0 Then
                    If i = 1 Then
                        Labels(e, i, k).BackgroundStyle.BorderBottomWidth = 2
                    End If
                    If i = 1 Then
                        Labels(e, i, k).BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Dash
                    End If
                End If
                If k = 1 Then
                    If i = 0 Then
                        Labels(e, i, k).BackgroundStyle.BorderTopWidth = 2
                    End If
                    If i = 0 Then
                        Labels(e, i, k).BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Dash
                    End If
                End If
            End If
            If LayoutMode = 3 Then
                If k = 0 Then
                    If i = 2 Then
                        Labels(e, i, k).BackgroundStyle.BorderBottomWidth = 2
                    End If
                    If i = 2 Then
                        Labels(e, i, k).BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Dash
                    End If
                End If
                If k = 1 Then
                    If i = 0 Then
                        Labels(e, i, k).BackgroundStyle.BorderTopWidth = 2
                    End If
                    If i = 0 Then
                        Labels(e, i, k).BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Dash
                    End If
                End If
            End If
        End If

        ' With zero padding and margin, the docked label fills its whole cell.
        Labels(e, i, k).Padding = New Padding(0, 0, 0, 0)
        Labels(e, i, k).Margin = New Padding(0, 0, 0, 0)

        ' The point size is the smaller of Width and Height divided by
        ' ImpositionHelper.DefaultDpi, read at this moment, after the label was docked. For
        ' example, an 80 by 30 label gets a size of 30 / DefaultDpi. The byte 238 is passed as the
        ' font's GDI character set.
        If Labels(e, i, k).Width > Labels(e, i, k).Height Then
            Labels(e, i, k).Font = New Font("Tahoma", Labels(e, i, k).Height / Imposition.ImpositionHelper.DefaultDpi, FontStyle.Bold, GraphicsUnit.Point, (CType(238, Byte)))
        Else
            Labels(e, i, k).Font = New Font("Tahoma", Labels(e, i, k).Width / Imposition.ImpositionHelper.DefaultDpi, FontStyle.Bold, GraphicsUnit.Point, (CType(238, Byte)))
        End If

        ' Every label routes its double-click to the same handler method on the shared
        ' DoubleClickCache.Instance.
        AddHandler Labels(e, i, k).DoubleClick, AddressOf DoubleClickCache.Instance.OnLastLevelLabelDoubleClick
        Labels(e, i, k).Cursor = System.Windows.Forms.Cursors.Hand
        ' My.Forms.Form_Glowna is the project's default form instance, so this reaches the same
        ' ContextMenuBar1 and MenuPK_Impozycjoner for every label.
        My.Forms.Form_Glowna.ContextMenuBar1.SetContextMenuEx(Labels(e, i, k), My.Forms.Form_Glowna.MenuPK_Impozycjoner)

    End Sub

End Module

End Namespace
