' Places pages onto one sheet side cell by cell: Wypelnij_StartKolumny is called first for the
' side, then every column is walked and, inside it, every row. For each cell the code may show a
' dialog when ShowPreview is set, advances the progress display, looks up cell and page numbers
' through ImpositionHelper, works out die-cut gap offsets and hands everything to
' Umiesc_Strone_Na_arkuszu_I. Per-cell values travel through the shared fields _cellText,
' _offsetX, _offsetY and ImpositionHelper.PageTotalA.
Imports Imposition
Imports SettingsExport

Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits Form



    ''' <summary>
    ''' aktualna_s is the 1-based side number; placement calls receive aktualna_s - 1, and Komplet
    ''' passes unchanged into every CutPlacement lookup.
    ''' </summary>
    Public Sub WykonajImpozycje_normal(ByVal aktualna_s As Integer, ByVal Komplet As Integer)

        Dim aaa As Integer = 0
        Dim bbb As Integer = 0

        Wypelnij_StartKolumny(aktualna_s)

        '---------------------------
        For aaa = 1 To ImpositionHelper.UsageColumns

            For bbb = 1 To ImpositionHelper.UsageRows

                '----------------------------------------------------------
                If SettingsFileWriter.IsLoaded = False Then Application.DoEvents()
                '----------------------------------------------------------

                '---------------------------------
                If SettingsFileWriter.IsRegistered = True Then Form_Glowna.sc_VieweryI.Visible = False
                '----------------------------------------------------
                If ImpositionHelper.ShowPreview = True Then
                    ' A dialog result of 1 ends the whole loop, leaving later cells unplaced; any
                    ' other result clears ShowPreview so placement continues without asking again.
                    If SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_wykonywanie_impozycji, Messages.txtOstrzezenie, Messages.txtTak, Messages.txtNie, "", "?"c) <> 1 Then
                        ImpositionHelper.ShowPreview = False
                    Else
                        Exit Sub
                    End If
                End If

                ProgressBarX2.Value = ProgressBarX2.Value + 1
                ' With Value 15 of Maximum 60 this shows 25%; CInt rounds halves to even, so 12.5
                ' shows as 12%.
                LabelX1.Text = CInt(ProgressBarX2.Value / ProgressBarX2.Maximum * 100) & "%"
                '--------------------------------------------------------------------------------------
                Me.Refresh()

                '-----------------------------------
                If Form_Glowna.ButtonX_DwustronnyPelnyB.Checked Or Form_Glowna.ButtonX_DwustronnyPelnyC.Checked Then

                    ' Sides 1 and 2 read CutPlacement index 0 and 1; for any other side number
                    ' neither branch runs and the previous cell's values are reused.
                    If aktualna_s = 1 Then
                        _cellText = CStr(ImpositionHelper.CutPlacementA(bbb, aaa, Komplet, 0))
                        ImpositionHelper.PageTotalA = ImpositionHelper.CutPlacementB(bbb, aaa, Komplet, 0)
                    End If
                    If aktualna_s = 2 Then
                        _cellText = CStr(ImpositionHelper.CutPlacementA(bbb, aaa, Komplet, 1))
                        ImpositionHelper.PageTotalA = ImpositionHelper.CutPlacementB(bbb, aaa, Komplet, 1)
                    End If

                Else
                    _cellText = CStr(ImpositionHelper.CutPlacementA(bbb, aaa, Komplet, 0))
                    ImpositionHelper.PageTotalA = ImpositionHelper.CutPlacementB(bbb, aaa, Komplet, 0)
                End If

                '--------------------------------------------------------
                If SettingsFileWriter.DieCutGapVertical > 0 Then
                    ' Rows past half the row count are shifted by DieCutGapVertical. With 5 rows the
                    ' midpoint is 2.5, so rows 3 to 5 are shifted.
                    If bbb <= ImpositionHelper.UsageRows / 2 Then _offsetX = 0
                    If bbb > ImpositionHelper.UsageRows / 2 Then _offsetX = SettingsFileWriter.DieCutGapVertical
                Else
                    _offsetX = 0
                End If
                '--------------------------------------------------------
                If SettingsFileWriter.DieCutGapHorizontal > 0 Then
                    ' Columns split the same way: with 4 columns, columns 3 and 4 get
                    ' DieCutGapHorizontal.
                    If aaa <= ImpositionHelper.UsageColumns / 2 Then _offsetY = 0
                    If aaa > ImpositionHelper.UsageColumns / 2 Then _offsetY = SettingsFileWriter.DieCutGapHorizontal
                Else
                    _offsetY = 0
                End If


                ' Page 0 places a cell with no file; its cell number comes from CutPlacementE when
                ' HNetto is not larger than VNetto, else from CutPlacementF.
                If ImpositionHelper.PageTotalA = 0 Then

                    If Form_Glowna.NUD_HNetto_i.Value <= Form_Glowna.NUD_VNetto_i.Value Then _cellText = CStr(ImpositionHelper.CutPlacementE(bbb, aaa, Komplet, aktualna_s - 1))
                    If Form_Glowna.NUD_HNetto_i.Value > Form_Glowna.NUD_VNetto_i.Value Then _cellText = CStr(ImpositionHelper.CutPlacementF(bbb, aaa, Komplet, aktualna_s - 1))

                    Umiesc_Strone_Na_arkuszu_I(Resources2.StringTable.LookupText(118998), aktualna_s - 1, ImpositionHelper.PageTotalA, Nothing, aaa, bbb, CInt(_cellText))

                ElseIf Form_Glowna.DGW_ListaPlikowI(6, ImpositionHelper.PageTotalA - 1).Value <> Nothing Then

                    ' PageTotalA is 1-based, so page 3 reads grid row 2, whose column 6 supplies
                    ' the file for this cell.
                    Umiesc_Strone_Na_arkuszu_I(Resources2.StringTable.LookupText(118998), aktualna_s - 1, ImpositionHelper.PageTotalA, Form_Glowna.DGW_ListaPlikowI(6, ImpositionHelper.PageTotalA - 1).Value.ToString, aaa, bbb, CInt(_cellText))

                Else

                    Umiesc_Strone_Na_arkuszu_I(Resources2.StringTable.LookupText(118998), aktualna_s - 1, ImpositionHelper.PageTotalA, Nothing, aaa, bbb, CInt(_cellText))

                End If

            Next
        Next

    End Sub

End Class
End Namespace
