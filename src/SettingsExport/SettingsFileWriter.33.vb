' Finds, from the imposition layout, the smallest edge value among the cells on each outer edge of
' the sheet, and runs an imposition for a preset paper size read from a control's text.
' ComputeMinimumMargins reads the column and row counts from Form_Glowna and each edge cell's
' rotation from ImpositionHelper.CutPlacementA, then stores four minima in shared module fields.
' OnPaperSizeChanged writes the preset's width and height into Form_Glowna for a moment, clicks
' the impose button, and then puts the previous values back.
Imports Imposition

Namespace SettingsExport
Partial Module SettingsFileWriter


    ''' <summary>
    ''' The four minima are shared module state written by ComputeMinimumMargins; each starts at
    ''' 1000 there and keeps that value if no edge cell has one of the four checked rotations.
    ''' </summary>
    Public MinLeftMargin As Single
    Public MinBottomLimit As Single
    Public MinFirstColumnLimit As Single
    Public MinRightMargin As Single

    ''' <summary>
    ''' Each edge cell gives one of the four Form_PasekWykonaj values, chosen by its rotation, so
    ''' one cell can count differently on each edge. Example: with 2 columns and 3 rows, the first
    ''' loop checks cells (1,1),(2,1) and (1,3),(2,3); the second checks (1,1),(1,2),(1,3) and
    ''' (2,1),(2,2),(2,3), so corner cells are seen twice.
    ''' </summary>
    Public Sub ComputeMinimumMargins(ByVal PassagePion As Integer)

        ' A pass number of zero is treated as 1, so the index passed to CutPlacementA is 0 rather
        ' than -1.
        If PassagePion = 0 Then PassagePion = 1

        MinLeftMargin = 1000
        MinBottomLimit = MinLeftMargin
        MinFirstColumnLimit = MinLeftMargin
        MinRightMargin = MinLeftMargin

        Dim ux As Integer = 0
        Dim uy As Integer = 0

        ' Cells in row 1 feed MinFirstColumnLimit and cells in the last row feed MinRightMargin; a
        ' column count of 0 skips the loop and leaves both at 1000.
        For ux = 1 To Form_Glowna.NUD_UzytkiKolumny.Value

            '------------------------ Pole poziome zerowe --------------------------

            '-------------------------Margines z góry ------------------

            ' Z indeksu y=0
            If ImpositionHelper.CutPlacementA(ux, 1, ImpositionHelper.ActiveSheetColumn, PassagePion - 1) = 0 Then
                ' Only a smaller value replaces the current one, so after the loop the field holds
                ' the minimum; for example, values 5 and 3 from two top cells leave 3.
                If MinFirstColumnLimit > Form_PasekWykonaj.NUD_Sg_i_Value Then MinFirstColumnLimit = Form_PasekWykonaj.NUD_Sg_i_Value
            End If

            ' Z indeksu y=180
            If ImpositionHelper.CutPlacementA(ux, 1, ImpositionHelper.ActiveSheetColumn, PassagePion - 1) = 180 Then
                If MinFirstColumnLimit > Form_PasekWykonaj.NUD_Sd_i_Value Then MinFirstColumnLimit = Form_PasekWykonaj.NUD_Sd_i_Value
            End If

            ' Z indeksu y=90
            If ImpositionHelper.CutPlacementA(ux, 1, ImpositionHelper.ActiveSheetColumn, PassagePion - 1) = 90 Then
                If MinFirstColumnLimit > Form_PasekWykonaj.NUD_Sl_i_Value Then MinFirstColumnLimit = Form_PasekWykonaj.NUD_Sl_i_Value
            End If

            ' Z indeksu y=270
            If ImpositionHelper.CutPlacementA(ux, 1, ImpositionHelper.ActiveSheetColumn, PassagePion - 1) = 270 Then
                If MinFirstColumnLimit > Form_PasekWykonaj.NUD_Sp_i_Value Then MinFirstColumnLimit = Form_PasekWykonaj.NUD_Sp_i_Value
            End If

            ' --------------- Margines z dołu -------------

            ' Z indeksu y=0
            If ImpositionHelper.CutPlacementA(ux, Form_Glowna.NUD_UzytkiWiersze.Value, ImpositionHelper.ActiveSheetColumn, PassagePion - 1) = 0 Then
                ' The last row maps rotations to the opposite values from row 1: here 0 takes
                ' NUD_Sd_i_Value where the top edge took NUD_Sg_i_Value, and 180 does the reverse.
                If MinRightMargin > Form_PasekWykonaj.NUD_Sd_i_Value Then MinRightMargin = Form_PasekWykonaj.NUD_Sd_i_Value
            End If

            ' Z indeksu y=180
            If ImpositionHelper.CutPlacementA(ux, Form_Glowna.NUD_UzytkiWiersze.Value, ImpositionHelper.ActiveSheetColumn, PassagePion - 1) = 180 Then
                If MinRightMargin > Form_PasekWykonaj.NUD_Sg_i_Value Then MinRightMargin = Form_PasekWykonaj.NUD_Sg_i_Value
            End If

            ' Z indeksu y=90
            If ImpositionHelper.CutPlacementA(ux, Form_Glowna.NUD_UzytkiWiersze.Value, ImpositionHelper.ActiveSheetColumn, PassagePion - 1) = 90 Then
                If MinRightMargin > Form_PasekWykonaj.NUD_Sp_i_Value Then MinRightMargin = Form_PasekWykonaj.NUD_Sp_i_Value
            End If

            ' Z indeksu y=270
            If ImpositionHelper.CutPlacementA(ux, Form_Glowna.NUD_UzytkiWiersze.Value, ImpositionHelper.ActiveSheetColumn, PassagePion - 1) = 270 Then
                If MinRightMargin > Form_PasekWykonaj.NUD_Sl_i_Value Then MinRightMargin = Form_PasekWykonaj.NUD_Sl_i_Value
            End If

        Next


        ' Cells in column 1 feed MinLeftMargin and cells in the last column feed MinBottomLimit; a
        ' row count of 0 skips the loop.
        For uy = 1 To Form_Glowna.NUD_UzytkiWiersze.Value

            ' --------------------Margines lewy ---------------------

            ' Z indeksu x=0
            If ImpositionHelper.CutPlacementA(1, uy, ImpositionHelper.ActiveSheetColumn, PassagePion - 1) = 0 Then
                If MinLeftMargin > Form_PasekWykonaj.NUD_Sl_i_Value Then MinLeftMargin = Form_PasekWykonaj.NUD_Sl_i_Value
            End If

            ' Z indeksu x=180
            If ImpositionHelper.CutPlacementA(1, uy, ImpositionHelper.ActiveSheetColumn, PassagePion - 1) = 180 Then
                If MinLeftMargin > Form_PasekWykonaj.NUD_Sp_i_Value Then MinLeftMargin = Form_PasekWykonaj.NUD_Sp_i_Value
            End If

            ' Z indeksu x=90
            If ImpositionHelper.CutPlacementA(1, uy, ImpositionHelper.ActiveSheetColumn, PassagePion - 1) = 90 Then
                If MinLeftMargin > Form_PasekWykonaj.NUD_Sd_i_Value Then MinLeftMargin = Form_PasekWykonaj.NUD_Sd_i_Value
            End If

            ' Z indeksu x=270
            If ImpositionHelper.CutPlacementA(1, uy, ImpositionHelper.ActiveSheetColumn, PassagePion - 1) = 270 Then
                If MinLeftMargin > Form_PasekWykonaj.NUD_Sg_i_Value Then MinLeftMargin = Form_PasekWykonaj.NUD_Sg_i_Value
            End If

            '-------------------- Margines prawy -----------------------

            ' Z indeksu x=0
            If ImpositionHelper.CutPlacementA(Form_Glowna.NUD_UzytkiKolumny.Value, uy, ImpositionHelper.ActiveSheetColumn, PassagePion - 1) = 0 Then
                ' The last column mirrors column 1 in the same way: rotation 0 takes
                ' NUD_Sp_i_Value here and NUD_Sl_i_Value there.
                If MinBottomLimit > Form_PasekWykonaj.NUD_Sp_i_Value Then MinBottomLimit = Form_PasekWykonaj.NUD_Sp_i_Value
            End If

            ' Z indeksu x=180
            If ImpositionHelper.CutPlacementA(Form_Glowna.NUD_UzytkiKolumny.Value, uy, ImpositionHelper.ActiveSheetColumn, PassagePion - 1) = 180 Then
                If MinBottomLimit > Form_PasekWykonaj.NUD_Sl_i_Value Then MinBottomLimit = Form_PasekWykonaj.NUD_Sl_i_Value
            End If

            ' Z indeksu x=90
            If ImpositionHelper.CutPlacementA(Form_Glowna.NUD_UzytkiKolumny.Value, uy, ImpositionHelper.ActiveSheetColumn, PassagePion - 1) = 90 Then
                If MinBottomLimit > Form_PasekWykonaj.NUD_Sg_i_Value Then MinBottomLimit = Form_PasekWykonaj.NUD_Sg_i_Value
            End If

            ' Z indeksu x=270
            If ImpositionHelper.CutPlacementA(Form_Glowna.NUD_UzytkiKolumny.Value, uy, ImpositionHelper.ActiveSheetColumn, PassagePion - 1) = 270 Then
                If MinBottomLimit > Form_PasekWykonaj.NUD_Sd_i_Value Then MinBottomLimit = Form_PasekWykonaj.NUD_Sd_i_Value
            End If

        Next

    End Sub

    ' Ustawianie wymiarów standartowych formatów
    Public Sub OnPaperSizeChanged(ByVal sender As Object, ByVal e As EventArgs)

        LastMessage = sender.Text.ToString
        ' The last character of the control's text picks the orientation, 1 or 2; LastMessage
        ' keeps the full text.
        Dim sizeOrder As Integer = (Right(LastMessage, 1))

        ' The switch and both size boxes are saved first and restored at the end, so the preset
        ' affects only the single imposition run below.
        Dim savedSwitch As Boolean = Form_Glowna.SB_PZ_CyfraPapier.Value

        If Form_Glowna.SB_PZ_CyfraPapier.Value = False Then Form_Glowna.SB_PZ_CyfraPapier.Value = True

        Dim savedWidth As Single = Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value
        Dim savedHeight As Single = Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value


        ' The first whitespace-separated word is split on "x", so text such as "210x297 mm 1"
        ' gives "210" and "297"; Val reads the leading number and CInt rounds it.
        Dim WymArr() As String = sender.Text.ToString.Split()(0).ToString.Split("x")
        ImpositionHelper.IsUpdating = True

        ' Order 1 keeps the written order, giving width 210 and height 297 for the example above.
        If sizeOrder = 1 Then
            Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value = CInt(Val(WymArr(0)))
            Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value = CInt(Val(WymArr(1)))
        End If

        ' Order 2 swaps them, giving width 297 and height 210; any other final digit leaves the
        ' boxes as they are, and the run uses their current values.
        If sizeOrder = 2 Then
            Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value = CInt(Val(WymArr(1)))
            Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value = CInt(Val(WymArr(0)))
        End If

        Form_Glowna.Refresh()
        ' The impose button's click runs here while the preset size is in place; only afterwards
        ' do the next lines restore the saved width, height and switch.
        Form_Glowna.ButtonX3_WykonajImpozycje.PerformClick()
        Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value = savedWidth
        Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value = savedHeight
        Form_Glowna.SB_PZ_CyfraPapier.Value = savedSwitch

    End Sub ' Ustawianie wymiarów standartowych formatów

End Module
End Namespace
