' Builds one styled, bordered LabelX for grid slot (e, i, k), stores it in FourthOwner and places
' it in one of the CellPanels2 panels. LayoutMode decides how e and i map to a panel and to a
' column and row inside it. Several module flags add 2-pixel dashed edges, which mark boundaries
' between neighbouring labels. The font is sized from the label's docked size, and double-click
' and context-menu behaviour are wired up last.
Imports System.Management
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports DevComponents.DotNetBar.Controls
Imports System.Security.Cryptography
Imports ceTe.DynamicPDF.Merger
Imports ceTe.DynamicPDF.Conversion
Imports System.Reflection
Imports System.Resources
Imports System.Data.Common
Imports System.Data.OleDb
Imports System.Drawing.Text
Imports O2S.Components.PDFView4NET
Imports PDFAnnotation = O2S.Components.PDFView4NET.Annotations.PDFAnnotation
Imports PDFMarker = O2S.Components.PDFView4NET.PDFMarker
Imports O2S.Components.PDFView4NET.App_CodeRotFlip
Imports O2S.Components.PDFView4NET.AcroForms

Namespace LabelGridLayout
Partial Module GridLabelModule


    ''' <summary>
    ''' The FourthOwner and CellPanels2 arrays must already cover (e, i, k) and (panelColumn,
    ''' panelRow, k), otherwise indexing throws IndexOutOfRangeException.
    ''' </summary>
    Public Sub CreateCellLabel(ByVal e As Integer, ByVal i As Integer, ByVal k As Integer)

        ' A new label replaces any label already stored at this slot; this method does not remove
        ' the earlier label from its panel.
        FourthOwner(e, i, k) = New DevComponents.DotNetBar.LabelX


        ' These Integers start at 0, so a LayoutMode or index that no branch below matches places
        ' the label in panel (0, 0, k) at column 0, row 0.
        Dim panelColumn As Integer
        Dim panelRow As Integer
        Dim cellColumn As Integer
        Dim cellRow As Integer


        ' In mode 2, e picks the panel column directly and i picks one of two rows inside a single
        ' panel row.
        If LayoutMode = 2 Then
            panelColumn = e
            cellColumn = 0
            If i = 0 Then
                panelRow = 0
                cellRow = 0
            End If
            If i = 1 Then
                panelRow = 0
                cellRow = 1
            End If

        End If
        ' In modes 1 and 3, i picks the panel row and e in 0..3 spreads over two panels of two
        ' columns each. For example, e = 2 gives panel column 1 and cell column 0, and e = 3 gives
        ' panel column 1 and cell column 1.
        If LayoutMode = 1 Or LayoutMode = 3 Then
            panelRow = i
            cellRow = 0
            If e = 0 Then
                panelColumn = 0
                cellColumn = 0
            End If
            If e = 1 Then
                panelColumn = 0
                cellColumn = 1
            End If
            If e = 2 Then
                panelColumn = 1
                cellColumn = 0
            End If
            If e = 3 Then
                panelColumn = 1
                cellColumn = 1
            End If

        End If

        ' The column-and-row overload of Controls.Add puts the label into the chosen cell of the
        ' panel.
        CellPanels2(panelColumn, panelRow, k).Controls.Add(FourthOwner(e, i, k), cellColumn, cellRow)
        ' The digits are joined without separators, so e = 1, i = 0, k = 1 gives "Label101".
        FourthOwner(e, i, k).Name = "Label" & e & i & k
        FourthOwner(e, i, k).BackgroundStyle.BackColor = Color.White

        FourthOwner(e, i, k).BackColor = Drawing.Color.Transparent
        FourthOwner(e, i, k).ForeColor = Color.Black

        FourthOwner(e, i, k).BackgroundStyle.Border = DevComponents.DotNetBar.eStyleBorderType.Solid
        FourthOwner(e, i, k).BackgroundStyle.BorderWidth = 1
        FourthOwner(e, i, k).BackgroundStyle.Border = DevComponents.DotNetBar.eStyleBorderType.Solid
        FourthOwner(e, i, k).BackgroundStyle.BorderColor = Color.DimGray
        FourthOwner(e, i, k).Visible = True
        FourthOwner(e, i, k).TextAlignment = Drawing.StringAlignment.Center
        FourthOwner(e, i, k).Text = LabelPrefix & "Label"
        FourthOwner(e, i, k).Dock = DockStyle.Fill
        FourthOwner(e, i, k).AntiAlias = True

        ' Marks the middle vertical edge with a 2-pixel dash. In mode 1 that edge lies between e =
        ' 1 and e = 2, where the two panel columns meet. In modes 2 and 3 it lies between e = 0
        ' and e = 1.
        If IsEnabledByDefault = True Then
            If LayoutMode = 1 Then
                If e = 1 Then
                    FourthOwner(e, i, k).BackgroundStyle.BorderRightWidth = 2
                End If
                If e = 1 Then
                    FourthOwner(e, i, k).BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Dash
                End If
                If e = 2 Then
                    FourthOwner(e, i, k).BackgroundStyle.BorderLeftWidth = 2
                End If
                If e = 2 Then
                    FourthOwner(e, i, k).BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Dash
                End If
            End If
            If LayoutMode = 2 Or LayoutMode = 3 Then
                If e = 0 Then
                    FourthOwner(e, i, k).BackgroundStyle.BorderRightWidth = 2
                End If
                If e = 0 Then
                    FourthOwner(e, i, k).BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Dash
                End If
                If e = 1 Then
                    FourthOwner(e, i, k).BackgroundStyle.BorderLeftWidth = 2
                End If
                If e = 1 Then
                    FourthOwner(e, i, k).BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Dash
                End If
            End If
        End If


        ' Dashes the horizontal edge between the two rows, on the bottom of row 0 and the top of
        ' row 1.
        If ShowRowBorders = True Then
            If i = 0 Then
                FourthOwner(e, i, k).BackgroundStyle.BorderBottomWidth = 2
            End If
            If i = 0 Then
                FourthOwner(e, i, k).BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Dash
            End If
            If i = 1 Then
                FourthOwner(e, i, k).BackgroundStyle.BorderTopWidth = 2
            End If
            If i = 1 Then
                FourthOwner(e, i, k).BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Dash
            End If
        End If
        ' Dashes the edges where the k = 0 and k = 1 groups meet side by side. The right edge of
        ' the last k = 0 column is dashed (e = 3 in mode 1, e = 1 in modes 2 and 3), and so is the
        ' left edge of column e = 0 when k = 1.
        If ShowSideBorders = True Then
            If LayoutMode = 1 Then
                If k = 0 Then
                    If e = 3 Then
                        FourthOwner(e, i, k).BackgroundStyle.BorderRightWidth = 2
                    End If
                    If e = 3 Then
                        FourthOwner(e, i, k).BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Dash
                    End If
                End If

                If k = 1 Then
                    If e = 0 Then
                        FourthOwner(e, i, k).BackgroundStyle.BorderLeftWidth = 2
                    End If
                    If e = 0 Then
                        FourthOwner(e, i, k).BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Dash
                    End If

                End If

            End If
            If LayoutMode = 2 Or LayoutMode = 3 Then
                If k = 0 Then
                    If e = 1 Then
                        FourthOwner(e, i, k).BackgroundStyle.BorderRightWidth = 2
                    End If
                    If e = 1 Then
                        FourthOwner(e, i, k).BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Dash
                    End If
                End If

                If k = 1 Then
                    If e = 0 Then
                        FourthOwner(e, i, k).BackgroundStyle.BorderLeftWidth = 2
                    End If
                    If e = 0 Then
                        FourthOwner(e, i, k).BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Dash
                    End If

                End If
            End If

        End If
        ' Dashes the horizontal edges between the k = 0 and k = 1 groups.
        If ExtraLayerEnabledB = True Then

            ' In modes 1 and 2, the dash goes on the bottom of row 1 when k = 0 and on the top of
            ' row 0 when k = 1.
            If LayoutMode = 1 Or LayoutMode = 2 Then
                If k = 0 Then

                    If i = 1 Then
                        FourthOwner(e, i, k).BackgroundStyle.BorderBottomWidth = 2
                    End If
                    If i = 1 Then
                        FourthOwner(e, i, k).BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Dash
                    End If
                End If

                If k = 1 Then

                    If i = 0 Then
                        FourthOwner(e, i, k).BackgroundStyle.BorderTopWidth = 2
                    End If
                    If i = 0 Then
                        FourthOwner(e, i, k).BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Dash
                    End If



                End If
            End If

            ' In mode 3, only row 0 is dashed: its bottom edge when k = 0 and its top edge when k
            ' = 1.
            If LayoutMode = 3 Then
                If k = 0 Then

                    If i = 0 Then
                        FourthOwner(e, i, k).BackgroundStyle.BorderBottomWidth = 2
                    End If
                    If i = 0 Then
                        FourthOwner(e, i, k).BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Dash
                    End If
                End If

                If k = 1 Then

                    If i = 0 Then
                        FourthOwner(e, i, k).BackgroundStyle.BorderTopWidth = 2
                    End If
                    If i = 0 Then
                        FourthOwner(e, i, k).BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Dash
                    End If



                End If
            End If
        End If

        ' With zero padding and margin, the docked label fills its whole cell, so its borders
        ' touch those of neighbouring cells.
        FourthOwner(e, i, k).Padding = New System.Windows.Forms.Padding(0, 0, 0, 0)
        FourthOwner(e, i, k).Margin = New System.Windows.Forms.Padding(0, 0, 0, 0)

        ' Font size in points is the label's shorter side in pixels divided by DefaultDpi. For
        ' example, a 200 x 48 label with a DefaultDpi of 8 gets 48 / 8 = 6 pt. A zero-sized
        ' label gives 0, which the Font constructor rejects with an ArgumentException.
        If FourthOwner(e, i, k).Width > FourthOwner(e, i, k).Height Then
            ' The font is set after docking and adding, so Width and Height here are whatever size
            ' the label has at that point. The shorter side sets the size, which keeps the text
            ' within both dimensions.
            FourthOwner(e, i, k).Font = New Drawing.Font("Arial", CDbl(FourthOwner(e, i, k).Height) / CDbl(Imposition.ImpositionHelper.DefaultDpi), FontStyle.Bold, GraphicsUnit.Point, CType(238, Byte))
        Else
            FourthOwner(e, i, k).Font = New Drawing.Font("Arial", CDbl(FourthOwner(e, i, k).Width) / CDbl(Imposition.ImpositionHelper.DefaultDpi), FontStyle.Bold, GraphicsUnit.Point, CType(238, Byte))
        End If

        ' Every cell label sends its double-clicks to the same shared DoubleClickCache.Instance
        ' handler.
        AddHandler FourthOwner(e, i, k).DoubleClick, AddressOf DoubleClickCache.Instance.OnCellLabelDoubleClick
        ' The hand cursor shows that the cell reacts to clicks.
        FourthOwner(e, i, k).Cursor = Cursors.Hand

        ' Attaches the MenuPK_Impozycjoner menu through the main form's ContextMenuBar1, using the
        ' My.Forms default instance of Form_Glowna. Accessing that instance creates the form if it
        ' does not exist yet.
        My.Forms.Form_Glowna.ContextMenuBar1.SetContextMenuEx(FourthOwner(e, i, k), My.Forms.Form_Glowna.MenuPK_Impozycjoner)


    End Sub


End Module
End Namespace
