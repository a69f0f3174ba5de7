' Builds the innermost level of a nested grid of Windows Forms layout panels. BuildCellPanel reads
' a panel's three indices from a name string, creates a TableLayoutPanel, docks it into the
' matching slot of an existing Level4Panels parent, and calls CreateCellLabel2 twice to fill it
' with two DotNetBar labels. The shared LayoutMode value (1, 2 or 3) decides where the panel sits
' and whether it splits into two columns or two rows. CreateCellLabel2 maps a label's indices back
' to that same parent panel and slot. The module arrays CellPanels, CellLabels, CellOccupied and
' GridFiveActive share the same third index and are updated together, and the dashed label borders
' depend on four flags read when each label is created.
Imports DevComponents.DotNetBar
Imports Imposition


Namespace LabelGridLayout
Partial Friend Module GridLabelModule


#Region "Zmienne"


#End Region

#Region "Procedury"

#End Region
#Region "Funkcje"

    ''' <summary>
    ''' Expects nazwa to hold single digits at positions 2, 3 and 4 (1-based Mid), read as wiersz,
    ''' kolumna and ostatnie; the first character is ignored. For example "5120" gives wiersz 1,
    ''' kolumna 2, ostatnie 0. A shorter string or a non-digit at those positions makes CInt throw
    ''' before anything is created. The matching Level4Panels parent must already exist.
    ''' </summary>
    Public Sub BuildCellPanel(ByVal nazwa As String)
        Dim wiersz As Integer = CInt(Mid(nazwa, 2, 1))
        Dim kolumna As Integer = CInt(Mid(nazwa, 3, 1))
        Dim ostatnie As Integer = CInt(Mid(nazwa, 4, 1))
        ' Replaces whatever panel was stored at these indices. The new panel must be in place
        ' before CreateCellLabel2 runs, because that method adds its labels into CellPanels.
        CellPanels(wiersz, kolumna, ostatnie) = New TableLayoutPanel
        ' Mode 3 stacks the panels vertically: kolumna 0 and 1 go to rows 0 and 1 of the single
        ' parent Level4Panels(wiersz, 0, ostatnie). TableLayoutPanel.Controls.Add takes the column
        ' before the row.
        If LayoutMode = 3 Then
            If kolumna = 0 Then Level4Panels(wiersz, 0, ostatnie).Controls.Add(CellPanels(wiersz, kolumna, ostatnie), 0, 0)
            If kolumna = 1 Then Level4Panels(wiersz, 0, ostatnie).Controls.Add(CellPanels(wiersz, kolumna, ostatnie), 0, 1)
        End If
        ' Mode 2 pairs rows side by side. Wiersz 0 and 1 go to columns 0 and 1 of Level4Panels(0,
        ' kolumna, ostatnie), and wiersz 2 and 3 go to columns 0 and 1 of Level4Panels(1, kolumna,
        ' ostatnie). For example, wiersz 3 with kolumna 1 lands in column 1 of Level4Panels(1, 1,
        ' ostatnie).
        If LayoutMode = 2 Then
            If wiersz = 0 Then Level4Panels(0, kolumna, ostatnie).Controls.Add(CellPanels(wiersz, kolumna, ostatnie), 0, 0)
            If wiersz = 1 Then Level4Panels(0, kolumna, ostatnie).Controls.Add(CellPanels(wiersz, kolumna, ostatnie), 1, 0)
            If wiersz = 2 Then Level4Panels(1, kolumna, ostatnie).Controls.Add(CellPanels(wiersz, kolumna, ostatnie), 0, 0)
            If wiersz = 3 Then Level4Panels(1, kolumna, ostatnie).Controls.Add(CellPanels(wiersz, kolumna, ostatnie), 1, 0)
        End If
        ' Mode 1: kolumna 0 and 1 fill rows 0 and 1 of Level4Panels(wiersz, 0, ostatnie), and
        ' kolumna 2 and 3 fill rows 0 and 1 of Level4Panels(wiersz, 1, ostatnie). An index outside
        ' these cases, or a LayoutMode other than 1 to 3, leaves the panel without a parent.
        If LayoutMode = 1 Then
            If kolumna = 0 Then Level4Panels(wiersz, 0, ostatnie).Controls.Add(CellPanels(wiersz, kolumna, ostatnie), 0, 0)
            If kolumna = 1 Then Level4Panels(wiersz, 0, ostatnie).Controls.Add(CellPanels(wiersz, kolumna, ostatnie), 0, 1)
            If kolumna = 2 Then Level4Panels(wiersz, 1, ostatnie).Controls.Add(CellPanels(wiersz, kolumna, ostatnie), 0, 0)
            If kolumna = 3 Then Level4Panels(wiersz, 1, ostatnie).Controls.Add(CellPanels(wiersz, kolumna, ostatnie), 0, 1)
        End If

        ' The name is a leading "6" followed by the three indices, e.g. "6120". CreateCellLabel2
        ' names labels in the same format.
        CellPanels(wiersz, kolumna, ostatnie).Name = "6" & CStr(wiersz) & CStr(kolumna) & CStr(ostatnie)
        CellPanels(wiersz, kolumna, ostatnie).Visible = True
        CellPanels(wiersz, kolumna, ostatnie).AutoScroll = False
        CellPanels(wiersz, kolumna, ostatnie).BackColor = Color.Transparent
        CellPanels(wiersz, kolumna, ostatnie).CellBorderStyle = TableLayoutPanelCellBorderStyle.None
        ' In mode 2 the panel holds two labels one above the other: one column and two 50% rows.
        ' This matches the column 0, row 0 or 1 slots that CreateCellLabel2 uses in that mode.
        If LayoutMode = 2 Then

            CellPanels(wiersz, kolumna, ostatnie).ColumnCount = 1
            CellPanels(wiersz, kolumna, ostatnie).ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(SizeType.Percent, 100.0!))
            CellPanels(wiersz, kolumna, ostatnie).RowCount = 2
            CellPanels(wiersz, kolumna, ostatnie).RowStyles.Add(New System.Windows.Forms.RowStyle(SizeType.Percent, 50))
            CellPanels(wiersz, kolumna, ostatnie).RowStyles.Add(New System.Windows.Forms.RowStyle(SizeType.Percent, 50))
        End If
        ' Modes 1 and 3 split the panel side by side: two 50% columns and one row.
        ' CreateCellLabel2 fills columns 0 and 1 of row 0.
        If LayoutMode = 1 Or LayoutMode = 3 Then

            CellPanels(wiersz, kolumna, ostatnie).ColumnCount = 2
            CellPanels(wiersz, kolumna, ostatnie).ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(SizeType.Percent, 50))
            CellPanels(wiersz, kolumna, ostatnie).ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(SizeType.Percent, 50))
            CellPanels(wiersz, kolumna, ostatnie).RowCount = 1
            CellPanels(wiersz, kolumna, ostatnie).RowStyles.Add(New System.Windows.Forms.RowStyle(SizeType.Percent, 100))
        End If
        CellPanels(wiersz, kolumna, ostatnie).Dock = System.Windows.Forms.DockStyle.Fill
        CellPanels(wiersz, kolumna, ostatnie).Padding = New Padding(0, 0, 0, 0)
        CellPanels(wiersz, kolumna, ostatnie).Margin = New Padding(0, 0, 0, 0)

        ' In mode 2 the labels take wiersz as their first index and 2*kolumna or 2*kolumna+1 as
        ' their second, so kolumna 1 gets labels (wiersz, 2) and (wiersz, 3). CreateCellLabel2
        ' derives the parent panel back from these indices, so the two mappings must stay in step.
        ' A kolumna above 1 creates no labels.
        If LayoutMode = 2 Then
            If kolumna = 0 Then
                CreateCellLabel2(wiersz, 0, ostatnie)
                CreateCellLabel2(wiersz, 1, ostatnie)
                ' CellOccupied is indexed by label coordinates, not panel coordinates.
                CellOccupied(wiersz, 0, ostatnie) = True
                CellOccupied(wiersz, 1, ostatnie) = True
            End If
            If kolumna = 1 Then
                CreateCellLabel2(wiersz, 2, ostatnie)
                CreateCellLabel2(wiersz, 3, ostatnie)
                CellOccupied(wiersz, 2, ostatnie) = True
                CellOccupied(wiersz, 3, ostatnie) = True
            End If
            ' GridFiveActive, unlike CellOccupied, uses the panel's own indices.
            GridFiveActive(wiersz, kolumna, ostatnie) = False
        End If
        ' Modes 1 and 3 swap the roles: the label's first index is 2*wiersz or 2*wiersz+1 and its
        ' second index is kolumna. For wiersz 2 and kolumna 3 the labels are (4, 3) and (5, 3). A
        ' wiersz above 3 creates no labels.
        If LayoutMode = 1 Or LayoutMode = 3 Then
            If wiersz = 0 Then
                CreateCellLabel2(0, kolumna, ostatnie)
                CreateCellLabel2(1, kolumna, ostatnie)
                CellOccupied(0, kolumna, ostatnie) = True
                CellOccupied(1, kolumna, ostatnie) = True
            End If
            If wiersz = 1 Then
                CreateCellLabel2(2, kolumna, ostatnie)
                CreateCellLabel2(3, kolumna, ostatnie)
                CellOccupied(2, kolumna, ostatnie) = True
                CellOccupied(3, kolumna, ostatnie) = True
            End If
            If wiersz = 2 Then
                CreateCellLabel2(4, kolumna, ostatnie)
                CreateCellLabel2(5, kolumna, ostatnie)
                CellOccupied(4, kolumna, ostatnie) = True
                CellOccupied(5, kolumna, ostatnie) = True
            End If
            If wiersz = 3 Then
                CreateCellLabel2(6, kolumna, ostatnie)
                CreateCellLabel2(7, kolumna, ostatnie)
                CellOccupied(6, kolumna, ostatnie) = True
                CellOccupied(7, kolumna, ostatnie) = True
            End If
            GridFiveActive(wiersz, kolumna, ostatnie) = False
        End If
        ' Called last, once CellOccupied and GridFiveActive hold this panel's new state. It also
        ' runs when LayoutMode matched no branch and no labels were made.
        RefreshGroupStates()
    End Sub

    ''' <summary>
    ''' Creates one label and places it by reversing BuildCellPanel's index mapping, so the target
    ''' CellPanels entry must already exist. xpozycja and ypozycja are label coordinates, and
    ''' ostatni is the third index shared by every array. Here kolumna and xkolumna are the first
    ''' two indices of the parent panel, while wiersz and yWiersz are the column and row passed to
    ''' Controls.Add.
    ''' </summary>
    Public Sub CreateCellLabel2(ByVal xpozycja As Integer, ByVal ypozycja As Integer, ByVal ostatni As Integer)
        CellLabels(xpozycja, ypozycja, ostatni) = New DevComponents.DotNetBar.LabelX

        Dim kolumna As Integer
        Dim xkolumna As Integer
        Dim wiersz As Integer
        Dim yWiersz As Integer

        ' In mode 2 the parent is CellPanels(xpozycja, ypozycja \ 2, ostatni), and the label goes
        ' to column 0, row ypozycja Mod 2. For example, ypozycja 3 gives xkolumna 1 and yWiersz 1.
        ' Comparing the CStr forms behaves the same as comparing the integers for these values.
        If LayoutMode = 2 Then
            kolumna = xpozycja
            wiersz = 0
            If CStr(ypozycja) = "0" Then
                xkolumna = 0
                yWiersz = 0
            End If
            If CStr(ypozycja) = "1" Then
                xkolumna = 0
                yWiersz = 1
            End If
            If CStr(ypozycja) = "2" Then
                xkolumna = 1
                yWiersz = 0

            End If
            If CStr(ypozycja) = "3" Then
                xkolumna = 1
                yWiersz = 1
            End If
        End If
        ' In modes 1 and 3 the parent is CellPanels(xpozycja \ 2, ypozycja, ostatni), and the
        ' label goes to column xpozycja Mod 2 of row 0. For example, xpozycja 5 with ypozycja 2
        ' gives CellPanels(2, 2, ostatni), column 1.
        If LayoutMode = 1 Or LayoutMode = 3 Then
            xkolumna = ypozycja
            yWiersz = 0
            If CStr(xpozycja) = "0" Then
                kolumna = 0
                wiersz = 0
            End If
            If CStr(xpozycja) = "1" Then
                kolumna = 0
                wiersz = 1
            End If
            If CStr(xpozycja) = "2" Then
                kolumna = 1
                wiersz = 0

            End If
            If CStr(xpozycja) = "3" Then
                kolumna = 1
                wiersz = 1
            End If
            If CStr(xpozycja) = "4" Then
                kolumna = 2
                wiersz = 0

            End If
            If CStr(xpozycja) = "5" Then
                kolumna = 2
                wiersz = 1
            End If
            If CStr(xpozycja) = "6" Then
                kolumna = 3
                wiersz = 0

            End If
            If CStr(xpozycja) = "7" Then
                kolumna = 3
                wiersz = 1
            End If
        End If

        ' Any local not set by a matching case above keeps its default of 0, so an unmatched
        ' position resolves to index 0 and cell 0.
        CellPanels(kolumna, xkolumna, ostatni).Controls.Add(CellLabels(xpozycja, ypozycja, ostatni), wiersz, yWiersz)
        ' Uses the same "6" plus three digits format as cell panel names, so a label and a panel
        ' can carry equal Name strings, e.g. both "6120".
        CellLabels(xpozycja, ypozycja, ostatni).Name = "6" & CStr(xpozycja) & CStr(ypozycja) & CStr(ostatni)

        ' The base look is a white fill with a 1-pixel dim gray solid border. The dashed 2-pixel
        ' edges set below override single sides of this border.
        CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BackColor = Color.White
        CellLabels(xpozycja, ypozycja, ostatni).BackColor = Color.Transparent
        CellLabels(xpozycja, ypozycja, ostatni).ForeColor = Color.Black
        CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.Border = DevComponents.DotNetBar.eStyleBorderType.Solid
        CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BorderWidth = 1
        CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BorderColor = Color.DimGray
        CellLabels(xpozycja, ypozycja, ostatni).Visible = True
        CellLabels(xpozycja, ypozycja, ostatni).TextAlignment = StringAlignment.Center
        CellLabels(xpozycja, ypozycja, ostatni).Text = LabelPrefix & "6"


        CellLabels(xpozycja, ypozycja, ostatni).Dock = System.Windows.Forms.DockStyle.Fill
        CellLabels(xpozycja, ypozycja, ostatni).Padding = New Padding(0, 0, 0, 0)
        CellLabels(xpozycja, ypozycja, ostatni).Margin = New Padding(0, 0, 0, 0)
        ' IsEnabledByDefault draws a dashed vertical divider between two neighbouring label
        ' positions: between xpozycja 3 and 4 in mode 1, and between 1 and 2 in modes 2 and 3. The
        ' divider is made from the right edge of one label and the left edge of the next, each 2
        ' pixels wide.
        If IsEnabledByDefault Then
            If LayoutMode = 1 Then
                If xpozycja = 3 Then

                    CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BorderRightWidth = 2
                End If
                If xpozycja = 3 Then

                    CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Dash
                End If
                If xpozycja = 4 Then

                    CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BorderLeftWidth = 2
                End If
                If xpozycja = 4 Then

                    CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Dash
                End If
            End If
            If LayoutMode = 2 Then
                If xpozycja = 1 Then

                    CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BorderRightWidth = 2
                End If
                If xpozycja = 1 Then

                    CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Dash
                End If
                If xpozycja = 2 Then

                    CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BorderLeftWidth = 2
                End If
                If xpozycja = 2 Then

                    CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Dash
                End If
            End If
            If LayoutMode = 3 Then
                If xpozycja = 1 Then

                    CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BorderRightWidth = 2
                End If
                If xpozycja = 1 Then

                    CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Dash
                End If
                If xpozycja = 2 Then

                    CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BorderLeftWidth = 2
                End If
                If xpozycja = 2 Then

                    CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Dash
                End If

            End If
        End If
        ' ShowRowBorders draws the same kind of divider horizontally, keyed on ypozycja: between 1
        ' and 2 in modes 1 and 2, and between 0 and 1 in mode 3. It uses the bottom edge of the
        ' first label and the top edge of the second.
        If ShowRowBorders Then
            If LayoutMode = 1 Then
                If ypozycja = 1 Then

                    CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BorderBottomWidth = 2
                End If
                If ypozycja = 1 Then

                    CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Dash
                End If
                If ypozycja = 2 Then

                    CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BorderTopWidth = 2
                End If
                If ypozycja = 2 Then

                    CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Dash
                End If
            End If
            If LayoutMode = 2 Then
                If ypozycja = 1 Then

                    CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BorderBottomWidth = 2
                End If
                If ypozycja = 1 Then

                    CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Dash
                End If
                If ypozycja = 2 Then

                    CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BorderTopWidth = 2
                End If
                If ypozycja = 2 Then

                    CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Dash
                End If
            End If
            If LayoutMode = 3 Then

                If ypozycja = 0 Then
                    CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BorderBottomWidth = 2

                End If
                If ypozycja = 0 Then
                    CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Dash
                End If
                If ypozycja = 1 Then

                    CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BorderTopWidth = 2
                End If
                If ypozycja = 1 Then

                    CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Dash
                End If
            End If
        End If

        ' ShowSideBorders marks the seam between the two ostatni halves. With ostatni 0, the last
        ' label position gets a dashed right edge (xpozycja 7 in mode 1, 3 in modes 2 and 3). With
        ' ostatni 1, position 0 gets a dashed left edge.
        If ShowSideBorders Then
            If LayoutMode = 1 Then
                If ostatni = 0 Then
                    If xpozycja = 7 Then

                        CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BorderRightWidth = 2
                    End If
                    If xpozycja = 7 Then

                        CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Dash
                    End If
                End If
                If ostatni = 1 Then
                    If xpozycja = 0 Then

                        CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BorderLeftWidth = 2
                    End If
                    If xpozycja = 0 Then

                        CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Dash
                    End If
                End If
            End If
            If LayoutMode = 2 Then
                If ostatni = 0 Then
                    If xpozycja = 3 Then

                        CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BorderRightWidth = 2
                    End If
                    If xpozycja = 3 Then

                        CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Dash
                    End If
                End If
                If ostatni = 1 Then
                    If xpozycja = 0 Then

                        CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BorderLeftWidth = 2
                    End If
                    If xpozycja = 0 Then

                        CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Dash
                    End If
                End If
            End If
            If LayoutMode = 3 Then
                If ostatni = 0 Then
                    If xpozycja = 3 Then

                        CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BorderRightWidth = 2
                    End If
                    If xpozycja = 3 Then

                        CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Dash
                    End If
                End If
                If ostatni = 1 Then
                    If xpozycja = 0 Then

                        CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BorderLeftWidth = 2
                    End If
                    If xpozycja = 0 Then

                        CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Dash
                    End If
                End If
            End If
        End If
        ' ExtraLayerEnabledB marks the same kind of seam along ypozycja. For ostatni 0 it dashes
        ' the bottom edge of ypozycja 3 in modes 1 and 2, or ypozycja 1 in mode 3. For ostatni 1
        ' it dashes the top edge of ypozycja 0.
        If ExtraLayerEnabledB Then
            If LayoutMode = 1 Then
                If ostatni = 0 Then
                    If ypozycja = 3 Then
                        CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BorderBottomWidth = 2
                    End If
                    If ypozycja = 3 Then
                        CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Dash
                    End If
                End If
                If ostatni = 1 Then
                    If ypozycja = 0 Then
                        CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BorderTopWidth = 2
                    End If
                    If ypozycja = 0 Then
                        CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Dash
                    End If
                End If
            End If
            If LayoutMode = 2 Then
                If ostatni = 0 Then
                    If ypozycja = 3 Then

                        CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BorderBottomWidth = 2
                    End If
                    If ypozycja = 3 Then

                        CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Dash
                    End If
                End If
                If ostatni = 1 Then
                    If ypozycja = 0 Then

                        CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BorderTopWidth = 2
                    End If
                    If ypozycja = 0 Then

                        CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Dash
                    End If
                End If
            End If
            If LayoutMode = 3 Then
                If ostatni = 0 Then
                    If ypozycja = 1 Then

                        CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BorderBottomWidth = 2
                    End If
                    If ypozycja = 1 Then

                        CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Dash
                    End If
                End If
                If ostatni = 1 Then
                    If ypozycja = 0 Then

                        CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BorderTopWidth = 2
                    End If
                    If ypozycja = 0 Then

                        CellLabels(xpozycja, ypozycja, ostatni).BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Dash
                    End If
                End If
            End If
        End If

        ' The font size in points is the label's smaller current dimension divided by
        ' ImpositionHelper.DefaultDpi, so a 150 by 100 label uses 100 / DefaultDpi. The size is
        ' taken once, at creation, and nothing here recomputes it when the label resizes. The last
        ' argument is the Font constructor's GDI character set byte.
        If CellLabels(xpozycja, ypozycja, ostatni).Width > CellLabels(xpozycja, ypozycja, ostatni).Height Then
            CellLabels(xpozycja, ypozycja, ostatni).Font = New Font("nazwabusines1345", CSng(CellLabels(xpozycja, ypozycja, ostatni).Height / ImpositionHelper.DefaultDpi), FontStyle.Bold, GraphicsUnit.Point, CType(238, Byte))
        Else
            CellLabels(xpozycja, ypozycja, ostatni).Font = New Font("nazwabusines1345", CSng(CellLabels(xpozycja, ypozycja, ostatni).Width / ImpositionHelper.DefaultDpi), FontStyle.Bold, GraphicsUnit.Point, CType(238, Byte))
        End If



        ' Double-clicking the label runs the main form's Wolny_etykieta_Click.
        ' My.Forms.Form_Glowna refers to that form's default instance, and the handler is attached
        ' to this newly created label instance.
        AddHandler CellLabels(xpozycja, ypozycja, ostatni).DoubleClick, AddressOf My.Forms.Form_Glowna.Wolny_etykieta_Click
        CellLabels(xpozycja, ypozycja, ostatni).Cursor = Cursors.Hand


        ' Gives the label the main form's MenuPK_Impozycjoner as its DotNetBar context menu
        ' through ContextMenuBar1, so both double-click and right-click route back to the main
        ' form.
        My.Forms.Form_Glowna.ContextMenuBar1.SetContextMenuEx(CellLabels(xpozycja, ypozycja, ostatni), My.Forms.Form_Glowna.MenuPK_Impozycjoner)


    End Sub
#End Region

End Module
End Namespace
