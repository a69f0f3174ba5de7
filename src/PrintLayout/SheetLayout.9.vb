' Rebuilds the column layout of the two signature grids on the main form and sets imposition state
' for the current mode and folding scheme. PageColumnName gives both grids the same names for
' their page position columns, so other code can reach a cell by key in either grid.
' BuildGridColumns empties both grids and rebuilds them in a fixed order. It reads SignatureSize
' when it runs, so that value has to be set before the call. ApplyHighlightState depends on
' ImpositionHelper.ModeName and FoldingSchemeParts(0) already holding their values, and it ends by
' resetting the row and column counts.
Imports System.Management
Imports Impozycjoner
Imports Imposition
Imports Microsoft.VisualBasic
Imports System.Resources

Namespace PrintLayout
Partial Module SheetLayout

    ''' <summary>
    ''' Declared with upper bound 0, so it starts as a one-element array whose only entry, index 0,
    ''' is Nothing.
    ''' </summary>
    Public SheetSettings(0) As String
    ''' <summary>
    ''' Has no elements and is Nothing until an array is assigned to it.
    ''' </summary>
    Public HighlightColors() As Color

    ''' <summary>
    ''' The name of page column i (1 to 8) in both grids: the page position key the run reads it under.
    ''' </summary>
    Public Function PageColumnName(ByVal i As Integer) As String
        ' Choose picks by 1-based position: i = 1 gives LookupText(15130), and each later position
        ' adds 16 to the key, up to 15242 for 8. Any i below 1 or above 8 makes Choose return
        ' Nothing, so the name is Nothing.
        Return Choose(i, Resources2.StringTable.LookupText(15130), Resources2.StringTable.LookupText(15146), Resources2.StringTable.LookupText(15162), Resources2.StringTable.LookupText(15178), Resources2.StringTable.LookupText(15194), Resources2.StringTable.LookupText(15210), Resources2.StringTable.LookupText(15226), Resources2.StringTable.LookupText(15242))
    End Function

    Public Sub BuildGridColumns()
        ' The Skladka grid stays disabled while its columns are torn down and rebuilt, and is
        ' enabled again once its edit mode is set.
        Form_Glowna.DataGridView_Skladka_M.Enabled = False

        ' Each pass removes the last column until none remain, so a repeated call rebuilds both
        ' grids from empty rather than adding duplicate columns.
        While Form_Glowna.DataGridView_Skladka_M.ColumnCount <> 0
            Form_Glowna.DataGridView_Skladka_M.Columns.RemoveAt(Form_Glowna.DataGridView_Skladka_M.ColumnCount - 1)
        End While
        While Form_Glowna.DataGridView_Obroty_M.ColumnCount <> 0
            Form_Glowna.DataGridView_Obroty_M.Columns.RemoveAt(Form_Glowna.DataGridView_Obroty_M.ColumnCount - 1)
        End While

        ' EditOnEnter starts editing as soon as a cell gets focus.
        Form_Glowna.DataGridView_Skladka_M.EditMode = DataGridViewEditMode.EditOnEnter
        Form_Glowna.DataGridView_Skladka_M.Enabled = True
        Form_Glowna.DataGridView_Skladka_M.ScrollBars = ScrollBars.Vertical

        Dim DataGridViewTBC1 As New DataGridViewTextBoxColumn
        Dim DataGridViewTBC2 As New DataGridViewTextBoxColumn
        Dim DataGridViewTBC3 As New DataGridViewTextBoxColumn
        Dim DataGridViewTBC4 As New DataGridViewTextBoxColumn
        Dim DataGridViewTBC_S_Visible As New DataGridViewTextBoxColumn
        Dim DataGridViewTBC_O_Visible As New DataGridViewTextBoxColumn
        Dim DataGridViewTBC7 As New DataGridViewTextBoxColumn
        Dim DataGridViewTBC8 As New DataGridViewTextBoxColumn
        Dim DataGridViewTBC9 As New DataGridViewTextBoxColumn
        Dim DataGridViewTBC10 As New DataGridViewTextBoxColumn
        Dim DataGridViewTBC12(12) As DataGridViewTextBoxColumn
        Dim DataGridViewCHBC6 As New DataGridViewCheckBoxColumn
        Dim DataGridViewTBC13(12) As DataGridViewTextBoxColumn
        Dim DataGridViewCHBC13 As New DataGridViewCheckBoxColumn

        ' Both grids get the same five leading columns, with matching names, at indexes 0 to 4, so
        ' a cell can be addressed by column name in either grid. The Skladka copies size
        ' themselves to their content, while the Obroty copies use fixed widths.
        With DataGridViewTBC1
            .HeaderText = Messages.txtKomplet_Skrot
            .Name = Resources2.StringTable.LookupText(110510)
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .ReadOnly = True
        End With
        Form_Glowna.DataGridView_Skladka_M.Columns.Insert(0, DataGridViewTBC1)

        With DataGridViewTBC7
            .HeaderText = Messages.txtKomplet_Skrot
            .Name = Resources2.StringTable.LookupText(110510)
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .Width = 45
            .ReadOnly = True
        End With
        Form_Glowna.DataGridView_Obroty_M.Columns.Insert(0, DataGridViewTBC7)


        ' Among the five leading columns, the print check box is the only one not made read-only,
        ' in both grids, so it is the one leading cell the user can change in each row.
        With DataGridViewCHBC6
            .HeaderText = Messages.txtDruk
            .Name = Resources2.StringTable.LookupText(106292)
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
        End With
        Form_Glowna.DataGridView_Skladka_M.Columns.Insert(1, DataGridViewCHBC6)

        With DataGridViewCHBC13
            .HeaderText = Messages.txtDruk
            .Name = Resources2.StringTable.LookupText(106292)
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .Width = 45
        End With
        Form_Glowna.DataGridView_Obroty_M.Columns.Insert(1, DataGridViewCHBC13)


        With DataGridViewTBC3
            .HeaderText = Messages.txtSkladka
            .Name = Resources2.StringTable.LookupText(60008)
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .ReadOnly = True
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
        End With
        Form_Glowna.DataGridView_Skladka_M.Columns.Insert(2, DataGridViewTBC3)

        With DataGridViewTBC9
            .HeaderText = Messages.txtSkladka
            .Name = Resources2.StringTable.LookupText(60008)
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .Width = 50
            .ReadOnly = True
        End With
        Form_Glowna.DataGridView_Obroty_M.Columns.Insert(2, DataGridViewTBC9)

        With DataGridViewTBC2
            .HeaderText = Messages.txtArkusz
            .Name = Resources2.StringTable.LookupText(110528)
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
            .ReadOnly = True
            .Resizable = DataGridViewTriState.[False]
        End With
        Form_Glowna.DataGridView_Skladka_M.Columns.Insert(3, DataGridViewTBC2)


        With DataGridViewTBC8
            .HeaderText = Messages.txtArkusz
            .Name = Resources2.StringTable.LookupText(110528)
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .Width = 50
            .ReadOnly = True
            .Resizable = DataGridViewTriState.[False]
        End With
        Form_Glowna.DataGridView_Obroty_M.Columns.Insert(3, DataGridViewTBC8)

        With DataGridViewTBC4
            .HeaderText = Messages.txtStrona
            .Name = Resources2.StringTable.LookupText(56664)
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
            .ReadOnly = True
            .Visible = True
        End With
        Form_Glowna.DataGridView_Skladka_M.Columns.Insert(4, DataGridViewTBC4)


        With DataGridViewTBC10
            .HeaderText = Messages.txtStrona
            .Name = Resources2.StringTable.LookupText(56664)
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .Width = 50
            .ReadOnly = True
            .Visible = True
        End With
        Form_Glowna.DataGridView_Obroty_M.Columns.Insert(4, DataGridViewTBC10)

        ' Adds one page column for each half of SignatureSize, and CInt rounds halves to even: 8
        ' gives 4 columns, 5 gives 2, 7 gives 4, and 1 or less gives none. The loop counts down
        ' and always inserts at index 5, so each new column pushes the earlier ones right. The
        ' positions therefore end in ascending order: for 4, indexes 5 to 8 hold positions 1 to 4.
        ' The column arrays hold indexes up to 12.
        For i = CInt(SignatureSize / 2) To 1 Step -1


            DataGridViewTBC12(i) = New DataGridViewTextBoxColumn
            With DataGridViewTBC12(i)
                .HeaderText = Messages.txtUzytek_Skrot & i
                ' The column name is the position's page key, for example LookupText(15162) for 3.
                .Name = PageColumnName(i)

                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            End With

            Form_Glowna.DataGridView_Skladka_M.Columns.Insert(5, DataGridViewTBC12(i))
        Next

        ' The same construction for the Obroty grid, so both grids carry identical page column
        ' names in the same order.
        For i = CInt(SignatureSize / 2) To 1 Step -1


            DataGridViewTBC13(i) = New DataGridViewTextBoxColumn
            With DataGridViewTBC13(i)
                .HeaderText = Messages.txtUzytek_Skrot & i
                .Name = PageColumnName(i)

                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            End With

            Form_Glowna.DataGridView_Obroty_M.Columns.Insert(5, DataGridViewTBC13(i))
        Next
        ' This hidden column is appended after the page columns, so its index depends on how many
        ' page columns were added, and it is reached reliably only by its name.
        With DataGridViewTBC_S_Visible
            .HeaderText = Resources2.StringTable.LookupText(56644)
            .Name = Resources2.StringTable.LookupText(56644)
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .ReadOnly = True
            .Visible = False
        End With
        Form_Glowna.DataGridView_Skladka_M.Columns.Insert(Form_Glowna.DataGridView_Skladka_M.ColumnCount, DataGridViewTBC_S_Visible)

        With DataGridViewTBC_O_Visible
            .HeaderText = Resources2.StringTable.LookupText(56644)
            .Name = Resources2.StringTable.LookupText(56644)
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .ReadOnly = True
            .Visible = False
        End With
        Form_Glowna.DataGridView_Obroty_M.Columns.Insert(Form_Glowna.DataGridView_Obroty_M.ColumnCount, DataGridViewTBC_O_Visible)

        Form_Glowna.DataGridView_Skladka_M.Visible = True
        ' The Skladka column of the Skladka grid is shown only when either of the two menu items
        ' is checked. Its counterpart in the Obroty grid stays visible either way.
        If Form_Glowna.ButtonItem_SzytoKlejona.Checked Or Form_Glowna.ButtonItem_SzytoKlejonaCyfra.Checked Then
            DataGridViewTBC3.Visible = True
        Else

            DataGridViewTBC3.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' HighlightColors must have at least three elements, and FoldingSchemeParts at least one. Index 0
    ''' of HighlightColors is left unchanged.
    ''' </summary>
    Public Sub ApplyHighlightState()

        ' Entries 1 and 2 of PaletteColors are set to gold on every call, before any mode check,
        ' so they change even when no branch below matches. Entry 0 is not touched.
        PaletteColors(1) = Color.Gold
        PaletteColors(2) = Color.Gold


        ' If ModeName or FoldingSchemeParts(0) matches none of these lookups, TileRotation,
        ' DocSubject and DocKeywords keep their earlier values.
        If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(28476) Then
            ' In this mode, both recognised folding schemes rotate tiles by 90 degrees and share
            ' one subject lookup. They differ only in the keywords lookup.
            Select Case FoldingSchemeParts(0)
                Case Resources2.StringTable.LookupText(106388)
                    ImpositionHelper.TileRotation = 90
                    ImpositionHelper.DocSubject = Resources2.StringTable.LookupText(110544)
                    ImpositionHelper.DocKeywords = Resources2.StringTable.LookupText(110558)
                Case Resources2.StringTable.LookupText(106464)
                    ImpositionHelper.TileRotation = 90
                    ImpositionHelper.DocSubject = Resources2.StringTable.LookupText(110544)
                    ImpositionHelper.DocKeywords = Resources2.StringTable.LookupText(110572)
            End Select
        End If

        ' This is a separate If rather than an ElseIf, so it is tested even after the first block
        ' has run. Here both schemes leave tiles unrotated at 0, with the same subject and their
        ' own keywords.
        If ImpositionHelper.ModeName = Resources2.StringTable.LookupText(17202) Then
            Select Case FoldingSchemeParts(0)
                Case Resources2.StringTable.LookupText(106388)
                    ImpositionHelper.TileRotation = 0
                    ImpositionHelper.DocSubject = Resources2.StringTable.LookupText(110544)
                    ImpositionHelper.DocKeywords = Resources2.StringTable.LookupText(110586)
                Case Resources2.StringTable.LookupText(106464)
                    ImpositionHelper.TileRotation = 0
                    ImpositionHelper.DocSubject = Resources2.StringTable.LookupText(110544)
                    ImpositionHelper.DocKeywords = Resources2.StringTable.LookupText(110600)
            End Select
        End If

        ' The row and column counts go back to one at the end of every call, whatever mode or
        ' scheme matched.
        RowCount = 1
        ColumnCount = 1
    End Sub

End Module
End Namespace
