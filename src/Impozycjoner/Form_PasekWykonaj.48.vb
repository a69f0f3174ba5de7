' Places one source PDF page into a grid cell of the current imposition sheet. It works out the
' page's rotation, clip box and origin, then either adds it as an ImportedPageArea to
' ImpositionHelper.CurrentPage or passes it to NarysujSymulacjeK for the on-screen simulation.
' Per-page data come from row Strona - 1 of Form_Glowna.DGW_ListaPlikowI, and that row's margins
' and sizes are written into SettingsFileWriter before the clip and origin steps read them back.
' Clip edges pass through the shared ImpositionHelper.Clip*Mm fields and the origin through
' _originX and _originY, all in millimetres until a final conversion to points. Each placed page
' appends Strona and k to CurrentPageText, and a failed conversion or import can select the grid
' row and close this form.
Imports System.IO
Imports System.Drawing.Printing
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.Merger
Imports System.Management
Imports O2S.Components.PDFView4NET
Imports O2S.Components.PDFRender4NET
Imports Impozycjoner
Imports Impozycjoner.ModulePDF
Imports Impozycjoner.ModuleFunkcjeZewnetrzne
Imports Imposition
Imports SettingsExport
Imports LabelGridLayout

Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits Form

#Region " Funkcje "

    ''' <summary>
    ''' Strona is the 1-based row of the file list, and 0 stands for a cell with no list row. wiersz
    ''' and kolumna are the 1-based grid position, and obrot is the requested angle in degrees. When
    ''' Strona_arkusza equals 2, extra labelling rules apply. The results are the shared fields this
    ''' method sets and the element it adds or simulates.
    ''' </summary>
    Public Sub Umiesc_Strone_Na_arkuszu_I_Kreator(ByVal wywolanie As String, ByVal Strona_arkusza As Integer, ByVal Strona As Integer, ByVal plik_pdf As String, ByVal wiersz As Integer, ByVal kolumna As Integer, ByVal obrot As Integer)
        ' These eight extras start at zero. Only SingleCutMode fills poziome1, poziome2, pionowe3
        ' and pionowe4 from the spacing inputs, and wherever they are non-zero they widen the page
        ' extent and reduce the clip on the matching side.
        Dim param_dod_przesuniecie_poziome1 As Single
        Dim param_dod_przesuniecie_poziome2 As Single
        Dim param_dod_przesuniecie_poziome3 As Single
        Dim param_dod_przesuniecie_poziome4 As Single
        Dim param_dod_przesuniecie_pionowe1 As Single
        Dim param_dod_przesuniecie_pionowe2 As Single
        Dim param_dod_przesuniecie_pionowe3 As Single
        Dim param_dod_przesuniecie_pionowe4 As Single
        Dim Nr_strony_z_pliku As Integer = 0 'strona pliku pdf która jest umieszczana w arkuszu

        ' On an automatic job-manager call for a real list row whose column 18 is above zero, the
        ' source file is first swapped for the one that Wykonaj_plik_rotate_z_listy_plikow
        ' returns. An empty name jumps to dalej_, so nothing is added or simulated for this cell.
        If Strona <> 0 Then
            If (wywolanie = Messages.send_to_jobMenager_Herkules3_auto Or _
                wywolanie = Messages.send_to_jobMenager_Prinergy_auto) Then

                If CInt(Form_Glowna.DGW_ListaPlikowI(18, Strona - 1).Value) > 0 Then 'sprzbdenie kolory
                    plik_pdf = Wykonaj_plik_rotate_z_listy_plikow(plik_pdf, Strona)
                    If plik_pdf = "" Then
                        GoTo dalej_
                    End If
                End If
            End If
        End If
        ' Both totals start from the sheet-wide offsets in ImpositionHelper, GripOffsetA across
        ' and MarginTopA down, and are added to every origin formula below.
        Dim Przesuniecie_X_calk As Single = 0
        Dim Przesuniecie_Y_calk As Single = 0

        ' obrot_od_kreatora keeps the caller's angle. Outside SingleCutMode obrot is zeroed next,
        ' so the clip, outer-margin and origin branches all key on obrot_od_kreatora rather than
        ' on obrot.
        Dim obrot_od_kreatora As Integer = obrot

        If ImpositionHelper.SingleCutMode = False Then 'rotete tylko jesli używamy Ps (czyli ta zmiana nie ma wpływu)
            obrot = 0
        End If

        Przesuniecie_X_calk = ImpositionHelper.GripOffsetA '[Pkt]
        Przesuniecie_Y_calk = ImpositionHelper.MarginTopA '[Pkt]

        ' SpacingG is the horizontal cell pitch and SpacingH the vertical one. The 90 and 270 case
        ' swaps them, and SingleCutMode restores the unswapped pair last.
        Dim Podzialka_I_pozioma As Single = 0
        Dim Podzialka_I_pionowa As Single = 0

        If (obrot = 0 Or obrot = 180) Then
            Podzialka_I_pozioma = ImpositionHelper.SpacingG
            Podzialka_I_pionowa = ImpositionHelper.SpacingH
        End If
        If obrot = 90 Or obrot = 270 Then
            Podzialka_I_pozioma = ImpositionHelper.SpacingH
            Podzialka_I_pionowa = ImpositionHelper.SpacingG
        End If
        If ImpositionHelper.SingleCutMode = True Then
            Podzialka_I_pozioma = ImpositionHelper.SpacingG
            Podzialka_I_pionowa = ImpositionHelper.SpacingH
        End If

        'Przypisanie która strona PDF będzie umieszczona 
        If Strona <> 0 Then
            ' Column 1 holds the page number inside the source PDF. Val reads leading digits, so a
            ' blank or non-numeric cell gives 0, and the next check turns 0 into page 1.
            Nr_strony_z_pliku = CInt(Val(Form_Glowna.DGW_ListaPlikowI(1, Strona - 1).Value))
        Else
            Nr_strony_z_pliku = 1
        End If

        If Nr_strony_z_pliku = 0 Then
            Nr_strony_z_pliku = 1
        End If

        ' In SingleCutMode the four spacing inputs widen the page extents. Otherwise the per-edge
        ' offset tables and the simulation grids are filled for this cell instead.
        If ImpositionHelper.SingleCutMode = True Then
            ' The side spacings are added to the extents through 126 and 127. Example: column 3 =
            ' 50 with left and right spacing of 2 give LineSpacing 54.
            param_dod_przesuniecie_poziome1 = Form_Glowna.SpacingInput.Value
            param_dod_przesuniecie_poziome2 = Form_Glowna.NUD_Sp_i.Value
            param_dod_przesuniecie_pionowe3 = Form_Glowna.NUD_Sg_i.Value
            param_dod_przesuniecie_pionowe4 = Form_Glowna.NUD_Sd_i.Value
        Else

            ' Each table holds two slots per row or column: column k writes slots 2k - 1 and 2k,
            ' so kolumna 3 fills slots 5 and 6. OffsetStepsB is written for wiersz 1 and
            ' OffsetStepsC when wiersz equals UsageColumns. OffsetStepsA is written for kolumna 1
            ' and OffsetStepsD when kolumna equals UsageRows.
            If wiersz = 1 Then 'Tylko pierwszy wiersz ma przesunięcie w poziomie
                ImpositionHelper.OffsetStepsB(kolumna * 2 - 1) = param_dod_przesuniecie_poziome3
                ImpositionHelper.OffsetStepsB(kolumna * 2) = param_dod_przesuniecie_poziome4
            End If
            If wiersz = ImpositionHelper.UsageColumns Then 'ostatni wiersz ma przesunięcie w poziomie
                ImpositionHelper.OffsetStepsC(kolumna * 2 - 1) = param_dod_przesuniecie_poziome3
                ImpositionHelper.OffsetStepsC(kolumna * 2) = param_dod_przesuniecie_poziome4
            End If
            If kolumna = 1 Then 'jestesmy  w pierwszej kolumnie wiec możemy przypisac przesunięcie pionowe jaki ma kolumna
                ImpositionHelper.OffsetStepsA(wiersz * 2) = param_dod_przesuniecie_pionowe2
                ImpositionHelper.OffsetStepsA(wiersz * 2 - 1) = param_dod_przesuniecie_pionowe1
            End If
            If kolumna = ImpositionHelper.UsageRows Then
                ImpositionHelper.OffsetStepsD(wiersz * 2) = param_dod_przesuniecie_pionowe2
                ImpositionHelper.OffsetStepsD(wiersz * 2 - 1) = param_dod_przesuniecie_pionowe1
            End If

            'tworzymy macierz dla grafiki symulacja
            ImpositionHelper.GridOffsetsX(kolumna * 2 - 1, wiersz) = param_dod_przesuniecie_poziome3
            ' GridOffsetsX is indexed by slot and row, and GridOffsetsY by slot and column, so
            ' every cell writes its own entries whether or not it lies on an edge.
            ImpositionHelper.GridOffsetsX(kolumna * 2, wiersz) = param_dod_przesuniecie_poziome4
            ImpositionHelper.GridOffsetsY(wiersz * 2, kolumna) = param_dod_przesuniecie_pionowe2
            ImpositionHelper.GridOffsetsY(wiersz * 2 - 1, kolumna) = param_dod_przesuniecie_pionowe1
        End If

        ' Columns 12 to 15 are stored in the order left, top, bottom, right. The clip step below
        ' derives the right clip from MarginTop and the top clip from MarginBottom, so these
        ' pairings have to stay aligned.
        If Strona <> 0 Then 'Przypisanie -> jeśli jest to strona pusta, przypisujemy bezwzględnie
            SettingsFileWriter.MarginLeft = Form_Glowna.DGW_ListaPlikowI(12, Strona - 1).Value
            SettingsFileWriter.MarginTop = Form_Glowna.DGW_ListaPlikowI(13, Strona - 1).Value
            SettingsFileWriter.MarginBottom = Form_Glowna.DGW_ListaPlikowI(14, Strona - 1).Value
            SettingsFileWriter.MarginRight = Form_Glowna.DGW_ListaPlikowI(15, Strona - 1).Value

            ' At this point obrot is 0 unless SingleCutMode is on, so outside SingleCutMode the
            ' rotation branches below use the caller's angle kept in obrot_od_kreatora.
            If ImpositionHelper.SingleCutMode = True Then obrot_od_kreatora = obrot

            ' The page extent is column 3 across plus the left and right extras, and column 4 down
            ' plus the top and bottom extras. Example: column 4 = 70 with top 1 and bottom 1 gives
            ' CharSpacing 72.
            SettingsFileWriter.LineSpacing = Form_Glowna.DGW_ListaPlikowI(3, Strona - 1).Value + param_dod_przesuniecie_poziome1 + param_dod_przesuniecie_poziome2
            SettingsFileWriter.CharSpacing = Form_Glowna.DGW_ListaPlikowI(4, Strona - 1).Value + param_dod_przesuniecie_pionowe3 + param_dod_przesuniecie_pionowe4
        Else
            ' A cell with no list row takes exactly one pitch as its size and has no margins, so
            ' the excess-based centring below adds nothing for it.
            SettingsFileWriter.LineSpacing = ImpositionHelper.SpacingG
            SettingsFileWriter.CharSpacing = ImpositionHelper.SpacingH
            SettingsFileWriter.MarginLeft = 0
            SettingsFileWriter.MarginTop = 0
            SettingsFileWriter.MarginBottom = 0
            SettingsFileWriter.MarginRight = 0
            Nr_strony_z_pliku = 1
        End If

        Dim Wartosc_poziom As String = ""
        Dim Wartosc_pion As String = ""
        Dim Wartosc_et_stron As String = ""
        ' Only SingleCutMode builds a two-part position label. Odd columns take ResourceStringL
        ' and even ones ResourceStringP; odd rows take ResourceStringG and even ones
        ' ResourceStringD. The two parts are concatenated, and outside SingleCutMode the label
        ' stays empty.
        If ImpositionHelper.SingleCutMode = True Then

            'Oznaczenie poziom etykiety
            If kolumna Mod 2 = 1 Then
                Wartosc_poziom = Messages.ResourceStringL
            Else
                Wartosc_poziom = Messages.ResourceStringP
            End If
            ' On Strona_arkusza 2, when LayoutMode equals CountC at 1, 2 or 3, ShowSideBorders
            ' flips an odd column to ResourceStringP. ExtraLayerEnabledB is checked afterwards, so
            ' with both flags set the column returns to ResourceStringL.
            If Strona_arkusza = 2 Then
                If GridLabelModule.ShowSideBorders = True Then
                    If kolumna Mod 2 = 1 And GridLabelModule.LayoutMode = 2 And ImpositionHelper.CountC = 2 Then Wartosc_poziom = Messages.ResourceStringP
                    If kolumna Mod 2 = 1 And GridLabelModule.LayoutMode = 1 And ImpositionHelper.CountC = 1 Then Wartosc_poziom = Messages.ResourceStringP
                    If kolumna Mod 2 = 1 And GridLabelModule.LayoutMode = 3 And ImpositionHelper.CountC = 3 Then Wartosc_poziom = Messages.ResourceStringP
                End If
                If GridLabelModule.ExtraLayerEnabledB = True Then
                    If kolumna Mod 2 = 1 And GridLabelModule.LayoutMode = 2 And ImpositionHelper.CountC = 2 Then Wartosc_poziom = Messages.ResourceStringL
                    If kolumna Mod 2 = 1 And GridLabelModule.LayoutMode = 1 And ImpositionHelper.CountC = 1 Then Wartosc_poziom = Messages.ResourceStringL
                    If kolumna Mod 2 = 1 And GridLabelModule.LayoutMode = 3 And ImpositionHelper.CountC = 3 Then Wartosc_poziom = Messages.ResourceStringL
                End If
            End If
            'Oznaczenie pion etykiety
            If wiersz Mod 2 = 1 Then
                Wartosc_pion = Messages.ResourceStringG
            Else
                Wartosc_pion = Messages.ResourceStringD
            End If
            ' The row rules mirror the column ones. ShowSideBorders sets ResourceStringG on an odd
            ' row, which it already holds, and ExtraLayerEnabledB, applied last, changes it to
            ' ResourceStringD.
            If Strona_arkusza = 2 Then
                If GridLabelModule.ShowSideBorders = True Then
                    If wiersz Mod 2 = 1 And GridLabelModule.LayoutMode = 2 And ImpositionHelper.CountC = 2 Then Wartosc_pion = Messages.ResourceStringG
                    If wiersz Mod 2 = 1 And GridLabelModule.LayoutMode = 1 And ImpositionHelper.CountC = 1 Then Wartosc_pion = Messages.ResourceStringG
                    If wiersz Mod 2 = 1 And GridLabelModule.LayoutMode = 3 And ImpositionHelper.CountC = 3 Then Wartosc_pion = Messages.ResourceStringG
                End If
                If GridLabelModule.ExtraLayerEnabledB = True Then
                    If wiersz Mod 2 = 1 And GridLabelModule.LayoutMode = 2 And ImpositionHelper.CountC = 2 Then Wartosc_pion = Messages.ResourceStringD
                    If wiersz Mod 2 = 1 And GridLabelModule.LayoutMode = 1 And ImpositionHelper.CountC = 1 Then Wartosc_pion = Messages.ResourceStringD
                    If wiersz Mod 2 = 1 And GridLabelModule.LayoutMode = 3 And ImpositionHelper.CountC = 3 Then Wartosc_pion = Messages.ResourceStringD
                End If
            End If
            ' The combined label decides which origin formula places the page in its cell. It is
            ' compared against ResourceStringCC, ResourceStringLG, ResourceStringPG,
            ' ResourceStringLD and ResourceStringPD.
            Wartosc_et_stron = Wartosc_poziom & Wartosc_pion
        End If

        ' The centring offsets are half of the amount by which the page extent exceeds the cell
        ' pitch on each axis, and zero when the page fits. They stay 0 unless obrot_od_kreatora is
        ' 0, 90, 180 or 270.
        Dim Dod_przes_cno_X As Single = 0
        Dim Dod_przes_cno_Y As Single = 0

        ' Clip values are millimetres trimmed off each page edge before the outer margins are
        ' applied. They are kept in ImpositionHelper so that the import step further down reads
        ' them.
        If obrot_od_kreatora = 0 Then

            ' Each clip starts as the page margin minus its extra offset. When LineSpacing exceeds
            ' SpacingG, half the excess is added to both horizontal clips. Example: MarginLeft 3,
            ' LineSpacing 104, SpacingG 100 and no extra gives ClipLeftMm 5 and Dod_przes_cno_X
            ' 2.
            ImpositionHelper.ClipLeftMm = SettingsFileWriter.MarginLeft - param_dod_przesuniecie_poziome1
            ' ClipRightMm and ClipBottomMm come from MarginTop and MarginRight, which hold columns
            ' 13 and 15.
            ImpositionHelper.ClipRightMm = SettingsFileWriter.MarginTop - param_dod_przesuniecie_poziome2
            ImpositionHelper.ClipTopMm = SettingsFileWriter.MarginBottom - param_dod_przesuniecie_pionowe3
            ImpositionHelper.ClipBottomMm = SettingsFileWriter.MarginRight - param_dod_przesuniecie_pionowe4

            ' The excess is split evenly, so an oversized page is trimmed by the same amount on
            ' both sides of an axis.
            If SettingsFileWriter.LineSpacing > ImpositionHelper.SpacingG Then
                ImpositionHelper.ClipLeftMm = SettingsFileWriter.MarginLeft + (SettingsFileWriter.LineSpacing - ImpositionHelper.SpacingG) / 2 - param_dod_przesuniecie_poziome1
                ImpositionHelper.ClipRightMm = SettingsFileWriter.MarginTop + (SettingsFileWriter.LineSpacing - ImpositionHelper.SpacingG) / 2 - param_dod_przesuniecie_poziome2
            End If

            If SettingsFileWriter.CharSpacing > ImpositionHelper.SpacingH Then
                ImpositionHelper.ClipTopMm = SettingsFileWriter.MarginBottom + (SettingsFileWriter.CharSpacing - ImpositionHelper.SpacingH) / 2 - param_dod_przesuniecie_pionowe3
                ImpositionHelper.ClipBottomMm = SettingsFileWriter.MarginRight + (SettingsFileWriter.CharSpacing - ImpositionHelper.SpacingH) / 2 - param_dod_przesuniecie_pionowe4
            End If

            ' Dod_przes_cno_X repeats that half-excess so that the origin formulas can shift the
            ' page back by the amount clipped.
            If SettingsFileWriter.LineSpacing > ImpositionHelper.SpacingG Then
                Dod_przes_cno_X = (SettingsFileWriter.LineSpacing - ImpositionHelper.SpacingG) / 2
            Else
                Dod_przes_cno_X = 0
            End If

            If SettingsFileWriter.CharSpacing > ImpositionHelper.SpacingH Then
                Dod_przes_cno_Y = (SettingsFileWriter.CharSpacing - ImpositionHelper.SpacingH) / 2
            Else
                Dod_przes_cno_Y = 0
            End If

        End If

        ' At 180 the extras change sides on both axes. The right extra trims the left clip and the
        ' left extra the right one; the bottom extra trims the top clip and the top extra the
        ' bottom one.
        If obrot_od_kreatora = 180 Then
            ImpositionHelper.ClipLeftMm = SettingsFileWriter.MarginLeft - param_dod_przesuniecie_poziome2
            ImpositionHelper.ClipRightMm = SettingsFileWriter.MarginTop - param_dod_przesuniecie_poziome1
            ImpositionHelper.ClipTopMm = SettingsFileWriter.MarginBottom - param_dod_przesuniecie_pionowe4
            ImpositionHelper.ClipBottomMm = SettingsFileWriter.MarginRight - param_dod_przesuniecie_pionowe3

            ' Example: MarginLeft 2, LineSpacing 106, SpacingG 100 and a right extra of 1 give
            ' ClipLeftMm = 2 + 3 - 1 = 4.
            If SettingsFileWriter.LineSpacing > ImpositionHelper.SpacingG Then
                ImpositionHelper.ClipLeftMm = SettingsFileWriter.MarginLeft + (SettingsFileWriter.LineSpacing - ImpositionHelper.SpacingG) / 2 - param_dod_przesuniecie_poziome2
                ImpositionHelper.ClipRightMm = SettingsFileWriter.MarginTop + (SettingsFileWriter.LineSpacing - ImpositionHelper.SpacingG) / 2 - param_dod_przesuniecie_poziome1
            End If

            If SettingsFileWriter.CharSpacing > ImpositionHelper.SpacingH Then
                ImpositionHelper.ClipTopMm = SettingsFileWriter.MarginBottom + (SettingsFileWriter.CharSpacing - ImpositionHelper.SpacingH) / 2 - param_dod_przesuniecie_pionowe4
                ImpositionHelper.ClipBottomMm = SettingsFileWriter.MarginRight + (SettingsFileWriter.CharSpacing - ImpositionHelper.SpacingH) / 2 - param_dod_przesuniecie_pionowe3
            End If

            If SettingsFileWriter.LineSpacing > ImpositionHelper.SpacingG Then
                Dod_przes_cno_X = (SettingsFileWriter.LineSpacing - ImpositionHelper.SpacingG) / 2
            Else
                Dod_przes_cno_X = 0
            End If

            If SettingsFileWriter.CharSpacing > ImpositionHelper.SpacingH Then
                Dod_przes_cno_Y = (SettingsFileWriter.CharSpacing - ImpositionHelper.SpacingH) / 2
            Else
                Dod_przes_cno_Y = 0
            End If
        End If

        ' At 270 the vertical extras swap but the horizontal ones do not. The excess is measured
        ' across axes, CharSpacing against SpacingG and LineSpacing against SpacingH, so a
        ' quarter-turned page is compared with the pitch it now spans.
        If obrot_od_kreatora = 270 Then

            ImpositionHelper.ClipLeftMm = SettingsFileWriter.MarginLeft - param_dod_przesuniecie_poziome1
            ImpositionHelper.ClipRightMm = SettingsFileWriter.MarginTop - param_dod_przesuniecie_poziome2
            ImpositionHelper.ClipTopMm = SettingsFileWriter.MarginBottom - param_dod_przesuniecie_pionowe4
            ImpositionHelper.ClipBottomMm = SettingsFileWriter.MarginRight - param_dod_przesuniecie_pionowe3

            If SettingsFileWriter.CharSpacing > ImpositionHelper.SpacingG Then
                ImpositionHelper.ClipTopMm = SettingsFileWriter.MarginBottom + (SettingsFileWriter.CharSpacing - ImpositionHelper.SpacingG) / 2 - param_dod_przesuniecie_pionowe4
                ImpositionHelper.ClipBottomMm = SettingsFileWriter.MarginRight + (SettingsFileWriter.CharSpacing - ImpositionHelper.SpacingG) / 2 - param_dod_przesuniecie_pionowe3
            End If

            ' Example: LineSpacing 60, SpacingH 50, MarginLeft 2 and no extra give ClipLeftMm 7
            ' and Dod_przes_cno_X 5.
            If SettingsFileWriter.LineSpacing > ImpositionHelper.SpacingH Then
                ImpositionHelper.ClipLeftMm = SettingsFileWriter.MarginLeft + (SettingsFileWriter.LineSpacing - ImpositionHelper.SpacingH) / 2 - param_dod_przesuniecie_poziome1
                ImpositionHelper.ClipRightMm = SettingsFileWriter.MarginTop + (SettingsFileWriter.LineSpacing - ImpositionHelper.SpacingH) / 2 - param_dod_przesuniecie_poziome2
            End If

            If SettingsFileWriter.CharSpacing > ImpositionHelper.SpacingG Then
                Dod_przes_cno_Y = (SettingsFileWriter.CharSpacing - ImpositionHelper.SpacingG) / 2
            Else
                Dod_przes_cno_Y = 0
            End If

            If SettingsFileWriter.LineSpacing > ImpositionHelper.SpacingH Then
                Dod_przes_cno_X = (SettingsFileWriter.LineSpacing - ImpositionHelper.SpacingH) / 2
            Else
                Dod_przes_cno_X = 0
            End If

        End If

        ' 90 uses the same crossed comparisons as 270 but keeps every extra on its own side, as
        ' the 0 case does.
        If obrot_od_kreatora = 90 Then

            ImpositionHelper.ClipLeftMm = SettingsFileWriter.MarginLeft - param_dod_przesuniecie_poziome1
            ImpositionHelper.ClipRightMm = SettingsFileWriter.MarginTop - param_dod_przesuniecie_poziome2
            ImpositionHelper.ClipTopMm = SettingsFileWriter.MarginBottom - param_dod_przesuniecie_pionowe3
            ImpositionHelper.ClipBottomMm = SettingsFileWriter.MarginRight - param_dod_przesuniecie_pionowe4

            If SettingsFileWriter.CharSpacing > ImpositionHelper.SpacingG Then
                ImpositionHelper.ClipTopMm = SettingsFileWriter.MarginBottom + (SettingsFileWriter.CharSpacing - ImpositionHelper.SpacingG) / 2 - param_dod_przesuniecie_pionowe3
                ImpositionHelper.ClipBottomMm = SettingsFileWriter.MarginRight + (SettingsFileWriter.CharSpacing - ImpositionHelper.SpacingG) / 2 - param_dod_przesuniecie_pionowe4
            End If

            If SettingsFileWriter.LineSpacing > ImpositionHelper.SpacingH Then
                ImpositionHelper.ClipLeftMm = SettingsFileWriter.MarginLeft + (SettingsFileWriter.LineSpacing - ImpositionHelper.SpacingH) / 2 - param_dod_przesuniecie_poziome1
                ImpositionHelper.ClipRightMm = SettingsFileWriter.MarginTop + (SettingsFileWriter.LineSpacing - ImpositionHelper.SpacingH) / 2 - param_dod_przesuniecie_poziome2
            End If

            If SettingsFileWriter.CharSpacing > ImpositionHelper.SpacingG Then
                Dod_przes_cno_Y = (SettingsFileWriter.CharSpacing - ImpositionHelper.SpacingG) / 2
            Else
                Dod_przes_cno_Y = 0
            End If

            If SettingsFileWriter.LineSpacing > ImpositionHelper.SpacingH Then
                Dod_przes_cno_X = (SettingsFileWriter.LineSpacing - ImpositionHelper.SpacingH) / 2
            Else
                Dod_przes_cno_X = 0
            End If

        End If

        ' A single subtraction folds angles from 360 to 719 back into 0 to 359.
        If obrot >= 360 Then
            obrot = obrot - 360
        End If
        ' Outer margins widen the visible bleed on the grid's outside edges. They are Integer, so
        ' a decimal input is rounded when assigned, with halves going to even: 2.5 becomes 2.
        Dim Margines_do_zewnatrz_bok_L As Integer = 0
        Dim Margines_do_zewnatrz_bok_G As Integer = 0
        Dim Margines_do_zewnatrz_bok_P As Integer = 0
        Dim Margines_do_zewnatrz_bok_D As Integer = 0

        ' The three checks chain into one condition. Outer margins apply only when
        ' nud_OdstepDodatkowy is above 0 and sb_Spad_Zewnetrzne is both on and enabled. Once any
        ' check fails the flag stays False.
        Dim Checked_S_zew As Boolean = True


        If Checked_S_zew = True And Znaczniki_Marginesy.nud_OdstepDodatkowy.Value > 0 Then
            Checked_S_zew = True
        Else
            Checked_S_zew = False
        End If

        If Checked_S_zew = True And Znaczniki_Marginesy.sb_Spad_Zewnetrzne.Value = True Then
            Checked_S_zew = True
        Else
            Checked_S_zew = False
        End If

        If Checked_S_zew = True And Znaczniki_Marginesy.sb_Spad_Zewnetrzne.Enabled = True Then
            Checked_S_zew = True
        Else
            Checked_S_zew = False
        End If

        ' When the condition fails all four margins are zero, so the clip and origin steps are
        ' unchanged by them.
        If Checked_S_zew = False Then
            Margines_do_zewnatrz_bok_L = 0
            Margines_do_zewnatrz_bok_G = 0
            Margines_do_zewnatrz_bok_P = 0
            Margines_do_zewnatrz_bok_D = 0
        Else

            ' Here UsageColumns is treated as the last row index and UsageRows as the last column
            ' index, the same pairing the offset tables use above.
            Dim Lokalny_wiersz As Integer = 0
            Dim Lokalny_kolumna As Integer = 0
            Lokalny_wiersz = ImpositionHelper.UsageColumns
            Lokalny_kolumna = ImpositionHelper.UsageRows

            ' At angle 0 each outer edge gets the extra gap on its matching side, but only when
            ' that side's spacing input is 0. Row 1 takes the top with NUD_Sg_i and the last row
            ' the bottom with NUD_Sd_i. Column 1 takes the left with SpacingInput and the last
            ' column the right with NUD_Sp_i.
            If obrot_od_kreatora = 0 Then
                If wiersz = 1 And Form_Glowna.NUD_Sg_i.Value = 0 Then 'pierwszy od góry
                    Margines_do_zewnatrz_bok_G = Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
                End If
                If wiersz = Lokalny_wiersz And Form_Glowna.NUD_Sd_i.Value = 0 Then 'pierwszy od dołu
                    Margines_do_zewnatrz_bok_D = Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
                End If
                If kolumna = 1 And Form_Glowna.SpacingInput.Value = 0 Then
                    Margines_do_zewnatrz_bok_L = Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
                End If
                If kolumna = Lokalny_kolumna And Form_Glowna.NUD_Sp_i.Value = 0 Then 'Prawy rząd kolumny
                    Margines_do_zewnatrz_bok_P = Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
                End If
                ' With IsTrial, the two columns either side of the grid's middle take half of
                ' NUD_WycinkaPionowa on their facing edges. The division is floating-point, so
                ' only an even count can match. For example, 6 columns give column 3 a right
                ' margin and column 4 a left one; with 5 columns, 2.5 and 3.5 match no column.
                If SettingsFileWriter.IsTrial = True Then
                    If kolumna = Lokalny_kolumna / 2 + 1 And Form_Glowna.SpacingInput.Value = 0 Then
                        Margines_do_zewnatrz_bok_L = Znaczniki_Wycinka.NUD_WycinkaPionowa.Value / 2
                    End If
                    If kolumna = Lokalny_kolumna / 2 And Form_Glowna.NUD_Sp_i.Value = 0 Then
                        Margines_do_zewnatrz_bok_P = Znaczniki_Wycinka.NUD_WycinkaPionowa.Value / 2
                    End If
                End If
                ' IsExpired does the same across rows with nud_WycinkaPozioma. Row count / 2 + 1
                ' takes the top half-gap and row count / 2 the bottom one, again only when the row
                ' count is even.
                If SettingsFileWriter.IsExpired = True Then
                    If wiersz = Lokalny_wiersz / 2 + 1 And Form_Glowna.NUD_Sg_i.Value = 0 Then 'poziom wycinka
                        Margines_do_zewnatrz_bok_G = Znaczniki_Wycinka.nud_WycinkaPozioma.Value / 2
                    End If
                    If wiersz = Lokalny_wiersz / 2 And Form_Glowna.NUD_Sd_i.Value = 0 Then 'poziom wycinka
                        Margines_do_zewnatrz_bok_D = Znaczniki_Wycinka.nud_WycinkaPozioma.Value / 2
                    End If
                End If
            End If

            ' At 180 every side's margin moves to the opposite edge. Row 1 gets the bottom margin,
            ' gated by NUD_Sd_i, and the last column gets the left margin, gated by SpacingInput.
            ' The centre-cut halves are mirrored the same way.
            If obrot_od_kreatora = 180 Then
                If wiersz = 1 And Form_Glowna.NUD_Sd_i.Value = 0 Then 'pierwszy od góry
                    Margines_do_zewnatrz_bok_D = Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
                End If
                If wiersz = Lokalny_wiersz And Form_Glowna.NUD_Sg_i.Value = 0 Then 'pierwszy od dołu
                    Margines_do_zewnatrz_bok_G = Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
                End If
                If kolumna = 1 And Form_Glowna.NUD_Sp_i.Value = 0 Then
                    Margines_do_zewnatrz_bok_P = Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
                End If
                If kolumna = Lokalny_kolumna And Form_Glowna.SpacingInput.Value = 0 Then 'Prawy rząd kolumny
                    Margines_do_zewnatrz_bok_L = Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
                End If
                If SettingsFileWriter.IsTrial = True Then
                    If kolumna = Lokalny_kolumna / 2 + 1 And Form_Glowna.NUD_Sp_i.Value = 0 Then
                        Margines_do_zewnatrz_bok_P = Znaczniki_Wycinka.NUD_WycinkaPionowa.Value / 2
                    End If
                    If kolumna = Lokalny_kolumna / 2 And Form_Glowna.SpacingInput.Value = 0 Then
                        Margines_do_zewnatrz_bok_L = Znaczniki_Wycinka.NUD_WycinkaPionowa.Value / 2
                    End If
                End If

                If SettingsFileWriter.IsExpired = True Then
                    If wiersz = Lokalny_wiersz / 2 + 1 And Form_Glowna.NUD_Sd_i.Value = 0 Then 'poziom wycinka
                        Margines_do_zewnatrz_bok_D = Znaczniki_Wycinka.nud_WycinkaPozioma.Value / 2
                    End If
                    If wiersz = Lokalny_wiersz / 2 And Form_Glowna.NUD_Sg_i.Value = 0 Then 'poziom wycinka
                        Margines_do_zewnatrz_bok_G = Znaczniki_Wycinka.nud_WycinkaPozioma.Value / 2
                    End If
                End If
            End If

            ' At 90 rows map to left and right, and columns to bottom and top. Row 1 takes the
            ' left margin, the last row the right, column 1 the bottom and the last column the
            ' top, each gated by that side's spacing input.
            If obrot_od_kreatora = 90 Then
                If wiersz = 1 And Form_Glowna.SpacingInput.Value = 0 Then 'pierwszy od góry
                    Margines_do_zewnatrz_bok_L = Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
                End If
                If wiersz = Lokalny_wiersz And Form_Glowna.NUD_Sp_i.Value = 0 Then 'pierwszy od dołu
                    Margines_do_zewnatrz_bok_P = Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
                End If
                If kolumna = 1 And Form_Glowna.NUD_Sd_i.Value = 0 Then
                    Margines_do_zewnatrz_bok_D = Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
                End If
                If kolumna = Lokalny_kolumna And Form_Glowna.NUD_Sg_i.Value = 0 Then 'Prawy rząd kolumny
                    Margines_do_zewnatrz_bok_G = Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
                End If
                If SettingsFileWriter.IsTrial = True Then
                    If kolumna = Lokalny_kolumna / 2 + 1 And Form_Glowna.NUD_Sd_i.Value = 0 Then
                        Margines_do_zewnatrz_bok_D = Znaczniki_Wycinka.NUD_WycinkaPionowa.Value / 2
                    End If
                    If kolumna = Lokalny_kolumna / 2 And Form_Glowna.NUD_Sg_i.Value = 0 Then
                        Margines_do_zewnatrz_bok_G = Znaczniki_Wycinka.NUD_WycinkaPionowa.Value / 2
                    End If
                End If

                If SettingsFileWriter.IsExpired = True Then
                    If wiersz = Lokalny_wiersz / 2 + 1 And Form_Glowna.SpacingInput.Value = 0 Then 'poziom wycinka
                        Margines_do_zewnatrz_bok_L = Znaczniki_Wycinka.nud_WycinkaPozioma.Value / 2
                    End If
                    If wiersz = Lokalny_wiersz / 2 And Form_Glowna.NUD_Sp_i.Value = 0 Then 'poziom wycinka
                        Margines_do_zewnatrz_bok_P = Znaczniki_Wycinka.nud_WycinkaPozioma.Value / 2
                    End If
                End If
            End If

            ' At 270 the quarter turn runs the other way: row 1 takes the right margin, the last
            ' row the left, column 1 the top and the last column the bottom.
            If obrot_od_kreatora = 270 Then
                If wiersz = 1 And Form_Glowna.NUD_Sp_i.Value = 0 Then 'pierwszy od góry
                    Margines_do_zewnatrz_bok_P = Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
                End If
                If wiersz = Lokalny_wiersz And Form_Glowna.SpacingInput.Value = 0 Then 'pierwszy od dołu
                    Margines_do_zewnatrz_bok_L = Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
                End If
                If kolumna = 1 And Form_Glowna.NUD_Sg_i.Value = 0 Then
                    Margines_do_zewnatrz_bok_G = Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
                End If
                If kolumna = Lokalny_kolumna And Form_Glowna.NUD_Sd_i.Value = 0 Then 'Prawy rząd kolumny
                    Margines_do_zewnatrz_bok_D = Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
                End If
                If SettingsFileWriter.IsTrial = True Then
                    If kolumna = Lokalny_kolumna / 2 + 1 And Form_Glowna.NUD_Sg_i.Value = 0 Then
                        Margines_do_zewnatrz_bok_G = Znaczniki_Wycinka.NUD_WycinkaPionowa.Value / 2
                    End If
                    If kolumna = Lokalny_kolumna / 2 And Form_Glowna.NUD_Sd_i.Value = 0 Then
                        Margines_do_zewnatrz_bok_D = Znaczniki_Wycinka.NUD_WycinkaPionowa.Value / 2
                    End If
                End If
                If SettingsFileWriter.IsExpired = True Then
                    If wiersz = Lokalny_wiersz / 2 + 1 And Form_Glowna.NUD_Sp_i.Value = 0 Then 'poziom wycinka
                        Margines_do_zewnatrz_bok_P = Znaczniki_Wycinka.nud_WycinkaPozioma.Value / 2
                    End If
                    If wiersz = Lokalny_wiersz / 2 And Form_Glowna.SpacingInput.Value = 0 Then 'poziom wycinka
                        Margines_do_zewnatrz_bok_L = Znaczniki_Wycinka.nud_WycinkaPozioma.Value / 2
                    End If
                End If
            End If
        End If

        'Znajdujemy kąt docelowy strony
        Dim kat_calkowity_docelowy As Integer = 0

        ' This is the target angle that selects the origin formulas. Outside SingleCutMode obrot
        ' is already 0 here, so both branches give the caller's angle.
        If ImpositionHelper.SingleCutMode = False Then
            kat_calkowity_docelowy = obrot_od_kreatora + obrot
        Else

            kat_calkowity_docelowy = obrot_od_kreatora

        End If

        If kat_calkowity_docelowy >= 360 Then
            kat_calkowity_docelowy = kat_calkowity_docelowy - 360 'zabezpieczenie przed kątem 360, zmiana na 0
        End If

        ' Every origin is the pitch times (index - 1), plus _offsetX or _offsetY and the sheet
        ' offsets, plus a shift that depends on the label and the angle. All values are in
        ' millimetres.
        Dim importedPage As ImportedPageArea
        If kat_calkowity_docelowy = 0 Then

            ' CC centres the page by adding half the free space plus the centring offset. With
            ' pitch and SpacingG at 100, LineSpacing 90 gives 5 + 0, and LineSpacing 104 gives -2
            ' + 2 = 0. The outer margin is subtracted so the extra bleed lies outside the cell.
            If Wartosc_et_stron = Messages.ResourceStringCC Then 'jeśli środek-środek
                _originX = Podzialka_I_pozioma * (kolumna - 1) + _offsetX + Przesuniecie_X_calk + (Podzialka_I_pozioma - SettingsFileWriter.LineSpacing) / 2 + Dod_przes_cno_X - Margines_do_zewnatrz_bok_L
                _originY = Podzialka_I_pionowa * (wiersz - 1) + _offsetY + Przesuniecie_Y_calk + (Podzialka_I_pionowa - SettingsFileWriter.CharSpacing) / 2 + Dod_przes_cno_Y - Margines_do_zewnatrz_bok_G
            End If

            ' LG aligns the page with the cell's left and top edges, so only the outer margins
            ' shift it. Example: pitch 100, kolumna 3, _offsetX 0, GripOffsetA 10 and no margin
            ' give 210.
            If Wartosc_et_stron = Messages.ResourceStringLG Then
                _originX = Podzialka_I_pozioma * (kolumna - 1) + _offsetX + Przesuniecie_X_calk - Margines_do_zewnatrz_bok_L
                _originY = Podzialka_I_pionowa * (wiersz - 1) + _offsetY + Przesuniecie_Y_calk - Margines_do_zewnatrz_bok_G
            End If

            ' PG pushes the page to the right edge by the pitch minus the width plus twice the
            ' centring offset. That is 0 for an oversized page (100 - 104 + 4) and the free space
            ' for a smaller one (100 - 90 = 10).
            If Wartosc_et_stron = Messages.ResourceStringPG Then
                _originX = Podzialka_I_pozioma * (kolumna - 1) + _offsetX + Przesuniecie_X_calk + Podzialka_I_pozioma - SettingsFileWriter.LineSpacing + Dod_przes_cno_X + Dod_przes_cno_X - Margines_do_zewnatrz_bok_L
                _originY = Podzialka_I_pionowa * (wiersz - 1) + _offsetY + Przesuniecie_Y_calk - Margines_do_zewnatrz_bok_G
            End If

            ' LD and PD apply the same rule down the vertical axis, using CharSpacing and
            ' Dod_przes_cno_Y.
            If Wartosc_et_stron = Messages.ResourceStringLD Then
                _originX = Podzialka_I_pozioma * (kolumna - 1) + _offsetX + Przesuniecie_X_calk - Margines_do_zewnatrz_bok_L
                _originY = Podzialka_I_pionowa * (wiersz - 1) + _offsetY + Przesuniecie_Y_calk + Podzialka_I_pionowa - SettingsFileWriter.CharSpacing + Dod_przes_cno_Y + Dod_przes_cno_Y - Margines_do_zewnatrz_bok_G
            End If

            If Wartosc_et_stron = Messages.ResourceStringPD Then
                _originX = Podzialka_I_pozioma * (kolumna - 1) + _offsetX + Przesuniecie_X_calk + Podzialka_I_pozioma - SettingsFileWriter.LineSpacing + Dod_przes_cno_X + Dod_przes_cno_X - Margines_do_zewnatrz_bok_L
                _originY = Podzialka_I_pionowa * (wiersz - 1) + _offsetY + Przesuniecie_Y_calk + Podzialka_I_pionowa - SettingsFileWriter.CharSpacing + Dod_przes_cno_Y + Dod_przes_cno_Y - Margines_do_zewnatrz_bok_G
            End If

        End If

        ' At 180 the origin moves to the cell's far side, and the outer margins are added rather
        ' than subtracted. For LG the shift is the page width less twice the centring offset, so
        ' LineSpacing 104 with Dod_przes_cno_X 2 gives 100. PG and PD sit one full pitch in.
        If kat_calkowity_docelowy = 180 Then

            If Wartosc_et_stron = Messages.ResourceStringCC Then 'jeśli środek-środek
                _originX = Podzialka_I_pozioma * (kolumna - 1) + _offsetX + Przesuniecie_X_calk + SettingsFileWriter.LineSpacing + (Podzialka_I_pozioma - SettingsFileWriter.LineSpacing) / 2 - Dod_przes_cno_X + Margines_do_zewnatrz_bok_L
                _originY = Podzialka_I_pionowa * (wiersz - 1) + _offsetY + Przesuniecie_Y_calk + SettingsFileWriter.CharSpacing + (Podzialka_I_pionowa - SettingsFileWriter.CharSpacing) / 2 - Dod_przes_cno_Y + Margines_do_zewnatrz_bok_G
            End If

            If Wartosc_et_stron = Messages.ResourceStringLG Then
                _originX = Podzialka_I_pozioma * (kolumna - 1) + _offsetX + Przesuniecie_X_calk + SettingsFileWriter.LineSpacing - Dod_przes_cno_X - Dod_przes_cno_X + Margines_do_zewnatrz_bok_L
                _originY = Podzialka_I_pionowa * (wiersz - 1) + _offsetY + Przesuniecie_Y_calk + SettingsFileWriter.CharSpacing - Dod_przes_cno_Y - Dod_przes_cno_Y + Margines_do_zewnatrz_bok_G
            End If

            If Wartosc_et_stron = Messages.ResourceStringPG Then
                _originX = Podzialka_I_pozioma * (kolumna - 1) + _offsetX + Przesuniecie_X_calk + Podzialka_I_pozioma + Margines_do_zewnatrz_bok_L
                _originY = Podzialka_I_pionowa * (wiersz - 1) + _offsetY + Przesuniecie_Y_calk + SettingsFileWriter.CharSpacing - Dod_przes_cno_Y - Dod_przes_cno_Y + Margines_do_zewnatrz_bok_G
            End If

            If Wartosc_et_stron = Messages.ResourceStringLD Then
                _originX = Podzialka_I_pozioma * (kolumna - 1) + _offsetX + Przesuniecie_X_calk + SettingsFileWriter.LineSpacing - Dod_przes_cno_X - Dod_przes_cno_X + Margines_do_zewnatrz_bok_L
                _originY = Podzialka_I_pionowa * (wiersz - 1) + _offsetY + Przesuniecie_Y_calk + Podzialka_I_pionowa + Margines_do_zewnatrz_bok_G
            End If

            If Wartosc_et_stron = Messages.ResourceStringPD Then
                _originX = Podzialka_I_pozioma * (kolumna - 1) + _offsetX + Przesuniecie_X_calk + Podzialka_I_pozioma + Margines_do_zewnatrz_bok_L
                _originY = Podzialka_I_pionowa * (wiersz - 1) + _offsetY + Przesuniecie_Y_calk + Podzialka_I_pionowa + Margines_do_zewnatrz_bok_G
            End If

        End If

        ' At 270 width and height swap roles. CharSpacing and Dod_przes_cno_Y set the horizontal
        ' shift together with the top margin, while LineSpacing and Dod_przes_cno_X set the
        ' vertical shift together with the left margin. The vertical axis takes the far-side
        ' shift.
        If kat_calkowity_docelowy = 270 Then
            If Wartosc_et_stron = Messages.ResourceStringCC Then 'jeśli środek-środek
                _originX = Podzialka_I_pozioma * (kolumna - 1) + _offsetX + Przesuniecie_X_calk + (Podzialka_I_pozioma - SettingsFileWriter.CharSpacing) / 2 + Dod_przes_cno_Y - Margines_do_zewnatrz_bok_G
                _originY = Podzialka_I_pionowa * (wiersz - 1) + _offsetY + Przesuniecie_Y_calk + SettingsFileWriter.LineSpacing + (Podzialka_I_pionowa - SettingsFileWriter.LineSpacing) / 2 - Dod_przes_cno_X + Margines_do_zewnatrz_bok_L
            End If

            If Wartosc_et_stron = Messages.ResourceStringLG Then
                _originX = Podzialka_I_pozioma * (kolumna - 1) + _offsetX + Przesuniecie_X_calk - Margines_do_zewnatrz_bok_G
                _originY = Podzialka_I_pionowa * (wiersz - 1) + _offsetY + Przesuniecie_Y_calk + SettingsFileWriter.LineSpacing - Dod_przes_cno_X - Dod_przes_cno_X + Margines_do_zewnatrz_bok_L
            End If

            If Wartosc_et_stron = Messages.ResourceStringPG Then
                _originX = Podzialka_I_pozioma * (kolumna - 1) + _offsetX + Przesuniecie_X_calk + Podzialka_I_pozioma - SettingsFileWriter.CharSpacing + Dod_przes_cno_Y + Dod_przes_cno_Y - Margines_do_zewnatrz_bok_G
                _originY = Podzialka_I_pionowa * (wiersz - 1) + _offsetY + Przesuniecie_Y_calk + SettingsFileWriter.LineSpacing - Dod_przes_cno_X - Dod_przes_cno_X + Margines_do_zewnatrz_bok_L
            End If

            If Wartosc_et_stron = Messages.ResourceStringLD Then
                ' GripOffsetA is the same value already held in Przesuniecie_X_calk.
                _originX = Podzialka_I_pozioma * (kolumna - 1) + _offsetX + ImpositionHelper.GripOffsetA - Margines_do_zewnatrz_bok_G
                _originY = Podzialka_I_pionowa * (wiersz - 1) + _offsetY + Przesuniecie_Y_calk + Podzialka_I_pionowa + Margines_do_zewnatrz_bok_L
            End If

            If Wartosc_et_stron = Messages.ResourceStringPD Then
                _originX = Podzialka_I_pozioma * (kolumna - 1) + _offsetX + Przesuniecie_X_calk + Podzialka_I_pozioma - SettingsFileWriter.CharSpacing + Dod_przes_cno_Y + Dod_przes_cno_Y - Margines_do_zewnatrz_bok_G
                _originY = Podzialka_I_pionowa * (wiersz - 1) + _offsetY + Przesuniecie_Y_calk + Podzialka_I_pionowa + Margines_do_zewnatrz_bok_L
            End If

        End If

        ' At 90 the swap is the same, but the far-side shift goes on the horizontal axis, where
        ' CharSpacing is added. The vertical placement mirrors the 0 case, using LineSpacing.
        If kat_calkowity_docelowy = 90 Then
            If Wartosc_et_stron = Messages.ResourceStringCC Then 'jeśli środek-środek
                _originX = Podzialka_I_pozioma * (kolumna - 1) + _offsetX + Przesuniecie_X_calk + SettingsFileWriter.CharSpacing + (Podzialka_I_pozioma - SettingsFileWriter.CharSpacing) / 2 - Dod_przes_cno_Y + Margines_do_zewnatrz_bok_G
                _originY = Podzialka_I_pionowa * (wiersz - 1) + _offsetY + Przesuniecie_Y_calk + (Podzialka_I_pionowa - SettingsFileWriter.LineSpacing) / 2 + Dod_przes_cno_X - Margines_do_zewnatrz_bok_L
            End If

            If Wartosc_et_stron = Messages.ResourceStringLG Then
                _originX = Podzialka_I_pozioma * (kolumna - 1) + _offsetX + Przesuniecie_X_calk + SettingsFileWriter.CharSpacing - Dod_przes_cno_Y - Dod_przes_cno_Y + Margines_do_zewnatrz_bok_G
                _originY = Podzialka_I_pionowa * (wiersz - 1) + _offsetY + Przesuniecie_Y_calk - Margines_do_zewnatrz_bok_L
            End If

            If Wartosc_et_stron = Messages.ResourceStringPG Then
                _originX = Podzialka_I_pozioma * (kolumna - 1) + _offsetX + Przesuniecie_X_calk + Podzialka_I_pozioma + Margines_do_zewnatrz_bok_G
                _originY = Podzialka_I_pionowa * (wiersz - 1) + _offsetY + Przesuniecie_Y_calk - Margines_do_zewnatrz_bok_L
            End If

            If Wartosc_et_stron = Messages.ResourceStringLD Then
                _originX = Podzialka_I_pozioma * (kolumna - 1) + _offsetX + Przesuniecie_X_calk + SettingsFileWriter.CharSpacing - Dod_przes_cno_Y - Dod_przes_cno_Y + Margines_do_zewnatrz_bok_G
                _originY = Podzialka_I_pionowa * (wiersz - 1) + _offsetY + Przesuniecie_Y_calk + Podzialka_I_pionowa - SettingsFileWriter.LineSpacing + Dod_przes_cno_X + Dod_przes_cno_X - Margines_do_zewnatrz_bok_L
            End If

            If Wartosc_et_stron = Messages.ResourceStringPD Then
                _originX = Podzialka_I_pozioma * (kolumna - 1) + _offsetX + Przesuniecie_X_calk + Podzialka_I_pozioma + Margines_do_zewnatrz_bok_G
                _originY = Podzialka_I_pionowa * (wiersz - 1) + _offsetY + Przesuniecie_Y_calk + Podzialka_I_pionowa - SettingsFileWriter.LineSpacing + Dod_przes_cno_X + Dod_przes_cno_X - Margines_do_zewnatrz_bok_L
            End If
        End If

        ' The saved margins MarginesLewy and MarginesGorny are added, then the origin is converted
        ' from millimetres to PDF points (72 / 25.4). Example: origin 210 with margin 5 gives
        ' about 609.45 pt.
        _originX = (_originX + My.Settings.MarginesLewy) * 2.8346456692913384
        _originY = (_originY + My.Settings.MarginesGorny) * 2.8346456692913384

        ' The element starts empty. The branches below create it, and on the output path it is
        ' cleared again after being added to CurrentPage.
        importedPage = Nothing

        ' Two near-identical paths follow, chosen by SB_KreatorDodajZnacznikiCiecia. In each, the
        ' output path runs when SettingsFileWriter.IsLoaded is False, or when it is True and
        ' btn_PreviewTrueI is checked; otherwise the page only feeds the simulation.
        If Form_Opcje.SB_KreatorDodajZnacznikiCiecia.Value = True Then

            If SettingsFileWriter.IsLoaded = False Or (SettingsFileWriter.IsLoaded = True And Form_Glowna.btn_PreviewTrueI.Checked) Then
                'sprawdzenie czy plik PDF istnieje
                If Strona <> 0 And plik_pdf <> "" And File.Exists(plik_pdf) Then

                    ' The folder for generated copies under BasePath is created on demand. If a
                    ' copy named from column 0 plus kld already exists, its page 1 is imported
                    ' without calling DodajZnacznikiCiecia.
                    Try

                        'Sprawdzić czy istnieje działka na której będą zapisywane znaczniki
                        If Directory.Exists(SettingsFileWriter.BasePath & "\" & nazwa_folderu_RE) = False Then Directory.CreateDirectory(SettingsFileWriter.BasePath & "\" & nazwa_folderu_RE)

                        'sprawdzić czy strona zawiera skonwertowane kolory (do pliku RE na pewno zostanie przypisany RGB, bezwględny CMYK test musi być w przypadku False i Preview TRUE)
                        If File.Exists(SettingsFileWriter.BasePath & nazwa_folderu_RE & Form_Glowna.DGW_ListaPlikowI(0, Strona - 1).Value & kld) = True Then

                            importedPage = New ImportedPageArea(SettingsFileWriter.BasePath & nazwa_folderu_RE & Form_Glowna.DGW_ListaPlikowI(0, Strona - 1).Value & kld, 1, _originX, _originY, 1)

                        Else
                            'Sprawdzić czy kolory RGB
                            If CInt(Form_Glowna.DGW_ListaPlikowI(18, Strona - 1).Value) > 0 Then

                                'Sprawdzić czy jest wymagalność do konwersji
                                Dim plik_prev_converted As String = DodajZnacznikiCiecia(plik_pdf, 1, CInt(Form_Glowna.DGW_ListaPlikowI(0, Strona - 1).Value))

                                ' An empty name from DodajZnacznikiCiecia stops processing: the
                                ' row is selected in the list, this form closes, and the method
                                ' returns before any clip or element is set.
                                If plik_prev_converted <> "" Then
                                    importedPage = New ImportedPageArea(plik_prev_converted, 1, _originX, _originY, 1)
                                Else
                                    Form_Glowna.DGW_ListaPlikowI.ClearSelection()
                                    Form_Glowna.DGW_ListaPlikowI.Rows(Strona - 1).Selected = True
                                    Me.Close()
                                    Exit Sub
                                End If

                            Else 'jeśli CMYK

                                ' For a row whose column 18 is 0, the requested page
                                ' Nr_strony_z_pliku is passed on; the column-18 case above passes
                                ' page 1. In both cases page 1 of the returned file is imported.
                                Dim plik_prev_converted As String = DodajZnacznikiCiecia(plik_pdf, Nr_strony_z_pliku, CInt(Form_Glowna.DGW_ListaPlikowI(0, Strona - 1).Value))

                                If plik_prev_converted <> "" Then
                                    importedPage = New ImportedPageArea(plik_prev_converted, 1, _originX, _originY, 1)
                                Else
                                    Form_Glowna.DGW_ListaPlikowI.ClearSelection()
                                    Form_Glowna.DGW_ListaPlikowI.Rows(Strona - 1).Selected = True
                                    Me.Close()
                                    Exit Sub
                                End If

                            End If

                        End If

                        ' The four helper values feed the clip edges: ClipLeftMm
                        ' becomes ClipLeft, ClipTopMm becomes ClipTop, ClipRightMm becomes
                        ' ClipRight and ClipBottomMm becomes ClipBottom. Each edge is reduced by
                        ' its outer margin, so the page shows that much more bleed. Example: 3 mm
                        ' with an outer margin of 2 clips 1 mm, about 2.83 pt.
                        importedPage.Contents.ClipLeft = (ImpositionHelper.ClipLeftMm - Margines_do_zewnatrz_bok_L) * 2.8346456692913384
                        importedPage.Contents.ClipTop = (ImpositionHelper.ClipTopMm - Margines_do_zewnatrz_bok_G) * 2.8346456692913384
                        importedPage.Contents.ClipRight = (ImpositionHelper.ClipRightMm - Margines_do_zewnatrz_bok_P) * 2.8346456692913384
                        importedPage.Contents.ClipBottom = (ImpositionHelper.ClipBottomMm - Margines_do_zewnatrz_bok_D) * 2.8346456692913384

                        ' The final angle is obrot plus the caller's angle outside SingleCutMode,
                        ' and the caller's angle alone in SingleCutMode. It is then folded below
                        ' 360 once.
                        If ImpositionHelper.SingleCutMode = False Then
                            importedPage.Angle = obrot + obrot_od_kreatora
                        Else
                            importedPage.Angle = obrot_od_kreatora
                        End If
                        If importedPage.Angle >= 360 Then
                            importedPage.Angle = importedPage.Angle - 360
                        End If
                        ' Adding the element to CurrentPage is what puts the page on the output
                        ' sheet. CurrentPageText then records the row number followed by k.
                        ImpositionHelper.CurrentPage.Elements.Add(importedPage)
                        importedPage = Nothing
                        CurrentPageText &= Strona & k

                    Catch ex As Exception
                        ' Any exception in the block shows a skip-or-stop dialog, for example a
                        ' non-numeric column 18 in CInt or a failure while importing the PDF. A
                        ' result of 2 sets ShowPreview, selects the row and closes the form. Any
                        ' other result simply returns, so the run continues with the next cell.
                        If SettingsFileWriter.ShowMessageDialog(Messages.txtWiersz & " nr. " & Strona & Messages.txtBlad_wyswietlania1 & " " & Messages.txtMozesz_pominac_strone, Messages.txtKomunikat, Messages.txtPomin_strone, Messages.txtPrzerwij, "", "!"c) = 2 Then
                            ImpositionHelper.ShowPreview = True
                            Form_Glowna.DGW_ListaPlikowI.ClearSelection()
                            Form_Glowna.DGW_ListaPlikowI.Rows(Strona - 1).Selected = True
                            Me.Close()
                        End If
                    End Try

                End If
            Else
                ' The simulation path does not test Strona, only that the file exists. The page is
                ' built from plik_pdf directly, with the same clips and angle, but it is never
                ' added to CurrentPage; NarysujSymulacjeK draws it at this cell instead.
                If plik_pdf <> "" And File.Exists(plik_pdf) Then

                    importedPage = New ImportedPageArea(plik_pdf, Nr_strony_z_pliku, _originX, _originY, 1)

                    importedPage.Contents.ClipLeft = (ImpositionHelper.ClipLeftMm - Margines_do_zewnatrz_bok_L) * 2.8346456692913384
                    importedPage.Contents.ClipTop = (ImpositionHelper.ClipTopMm - Margines_do_zewnatrz_bok_G) * 2.8346456692913384
                    importedPage.Contents.ClipRight = (ImpositionHelper.ClipRightMm - Margines_do_zewnatrz_bok_P) * 2.8346456692913384
                    importedPage.Contents.ClipBottom = (ImpositionHelper.ClipBottomMm - Margines_do_zewnatrz_bok_D) * 2.8346456692913384

                    If ImpositionHelper.SingleCutMode = False Then
                        importedPage.Angle = obrot + obrot_od_kreatora
                    Else
                        importedPage.Angle = obrot_od_kreatora
                    End If

                    If importedPage.Angle >= 360 Then
                        importedPage.Angle = importedPage.Angle - 360
                    End If

                    CurrentPageText &= Strona & k
                    ' The simulation receives the element's final angle, already folded below 360.
                    NarysujSymulacjeK(importedPage, wiersz, kolumna, importedPage.Angle, Strona_arkusza)

                Else
                    ' Without a readable file, an empty cell is drawn by passing Nothing and angle
                    ' 0.
                    NarysujSymulacjeK(Nothing, wiersz, kolumna, 0, Strona_arkusza)

                End If
            End If
        End If


        ' Without cut marks the source file is imported as it is, with no copy or conversion step.
        If Form_Opcje.SB_KreatorDodajZnacznikiCiecia.Value = False Then

            If SettingsFileWriter.IsLoaded = False Or (SettingsFileWriter.IsLoaded = True And Form_Glowna.btn_PreviewTrueI.Checked) Then

                'sprawdzenie czy plik PDF istnieje
                If Strona <> 0 And plik_pdf <> "" And File.Exists(plik_pdf) Then
                    Try

                        ' Column 18 decides which page is taken: 0 takes Nr_strony_z_pliku, and
                        ' any other value takes page 1 of plik_pdf, which on automatic calls may
                        ' be the file substituted at the start. The two tests cover every numeric
                        ' value, so importedPage is set before the clips unless CInt throws.
                        If CInt(Form_Glowna.DGW_ListaPlikowI(18, Strona - 1).Value) = 0 Then 'znaczy że kolorów nie przetestowaliśmy

                            importedPage = New ImportedPageArea(plik_pdf, Nr_strony_z_pliku, _originX, _originY, 1)

                        End If

                        If CInt(Form_Glowna.DGW_ListaPlikowI(18, Strona - 1).Value) <> 0 Then
                            importedPage = New ImportedPageArea(plik_pdf, 1, _originX, _originY, 1)
                        End If


                        ' Same conversion as on the cut-mark path: each clip in millimetres, less
                        ' its outer margin, multiplied by 72 / 25.4.
                        importedPage.Contents.ClipLeft = (ImpositionHelper.ClipLeftMm - Margines_do_zewnatrz_bok_L) * 2.8346456692913384
                        importedPage.Contents.ClipTop = (ImpositionHelper.ClipTopMm - Margines_do_zewnatrz_bok_G) * 2.8346456692913384
                        importedPage.Contents.ClipRight = (ImpositionHelper.ClipRightMm - Margines_do_zewnatrz_bok_P) * 2.8346456692913384
                        importedPage.Contents.ClipBottom = (ImpositionHelper.ClipBottomMm - Margines_do_zewnatrz_bok_D) * 2.8346456692913384

                        If ImpositionHelper.SingleCutMode = False Then
                            importedPage.Angle = obrot + obrot_od_kreatora
                        Else
                            importedPage.Angle = obrot_od_kreatora
                        End If

                        If importedPage.Angle >= 360 Then
                            importedPage.Angle = importedPage.Angle - 360
                        End If

                        ImpositionHelper.CurrentPage.Elements.Add(importedPage)
                        importedPage = Nothing
                        CurrentPageText &= Strona & k

                    Catch ex As Exception
                        ' Same skip-or-stop handling as on the cut-mark path: 2 closes the form,
                        ' and any other result skips this cell.
                        If SettingsFileWriter.ShowMessageDialog(Messages.txtWiersz & " nr. " & Strona & Messages.txtBlad_wyswietlania1 & " " & Messages.txtMozesz_pominac_strone, Messages.txtKomunikat, Messages.txtPomin_strone, Messages.txtPrzerwij, "", "!"c) = 2 Then
                            ImpositionHelper.ShowPreview = True
                            Form_Glowna.DGW_ListaPlikowI.ClearSelection()
                            Form_Glowna.DGW_ListaPlikowI.Rows(Strona - 1).Selected = True
                            Me.Close()
                        End If
                    End Try
                End If
            Else
                ' This is the simulation counterpart without cut marks, built the same way as the
                ' one above.
                If plik_pdf <> "" And File.Exists(plik_pdf) Then
                    importedPage = New ImportedPageArea(plik_pdf, Nr_strony_z_pliku, _originX, _originY, 1)

                    importedPage.Contents.ClipLeft = (ImpositionHelper.ClipLeftMm - Margines_do_zewnatrz_bok_L) * 2.8346456692913384
                    importedPage.Contents.ClipTop = (ImpositionHelper.ClipTopMm - Margines_do_zewnatrz_bok_G) * 2.8346456692913384
                    importedPage.Contents.ClipRight = (ImpositionHelper.ClipRightMm - Margines_do_zewnatrz_bok_P) * 2.8346456692913384
                    importedPage.Contents.ClipBottom = (ImpositionHelper.ClipBottomMm - Margines_do_zewnatrz_bok_D) * 2.8346456692913384

                    If ImpositionHelper.SingleCutMode = False Then
                        importedPage.Angle = obrot + obrot_od_kreatora
                    Else
                        importedPage.Angle = obrot_od_kreatora
                    End If
                    If importedPage.Angle >= 360 Then
                        importedPage.Angle = importedPage.Angle - 360
                    End If

                    CurrentPageText &= Strona & k

                    NarysujSymulacjeK(importedPage, wiersz, kolumna, importedPage.Angle, Strona_arkusza)

                Else
                    NarysujSymulacjeK(Nothing, wiersz, kolumna, 0, Strona_arkusza)
                End If

            End If
        End If
' This is the target of the early skip at the top, which leaves the clip fields, origins and
' CurrentPageText unchanged by this method for the cell.
dalej_:
    End Sub

#End Region

End Class
End Namespace
