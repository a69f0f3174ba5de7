' Places one page of a source PDF into one cell of an imposition sheet, either as a real element
' on the output page or only as a simulation drawing. Row Strona - 1 of
' Form_Glowna.DGW_ListaPlikowM supplies the page number, internal turn, margins and size. Numeric
' controls on Form_Glowna supply bleeds and net size, and ImpositionHelper supplies cell spacing
' and sheet offsets. The method works in a fixed order: it first writes clip amounts in
' millimetres to ImpositionHelper's Clip fields and the bled page extent to
' SettingsFileWriter.LineSpacing and CharSpacing, then works out the extra edge gaps, then the
' placement origin in _originX and _originY, converting millimetres to points by 72 / 25.4. Each
' later step reads the shared static values an earlier step wrote, so the steps cannot be
' reordered.
Imports System
Imports System.IO
Imports System.Management
Imports Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Windows.Forms.PaintEventArgs
Imports System.ComponentModel.CancelEventArgs
Imports System.Data.OleDb
Imports O2S.Components.PDFView4NET
Imports O2S.Components.PDFView4NET.PDFPrinting
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF.PageSize
Imports Imposition
Imports SettingsExport
Imports PrintLayout

Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Strona is a 1-based row of DGW_ListaPlikowM, since every grid access uses Strona - 1. wiersz
    ''' and kolumna are 1-based cell positions on the sheet. obrot is the sheet turn in degrees,
    ''' handled as 0, 90, 180 or 270, with one 360 subtracted further down. The method returns
    ''' nothing: its results are the ImpositionHelper clip fields, SettingsFileWriter spacing and
    ''' margins, _originX/_originY, CurrentPageText and, in output mode, the element added to the
    ''' current page.
    ''' </summary>
    Sub Umiesc_Strone_Na_arkuszu_M(ByVal tryb As String, ByVal Strona As Integer, ByVal plik_pdf As String, ByVal wiersz As Integer, ByVal kolumna As Integer, ByVal obrot As Integer)

        Dim MLewy As Single = 0
        Dim MGorny As Single = 0

        ' The grid is consulted here only for a non-zero Strona with a file name; such slots may
        ' first have their file replaced.
        If Not (Strona = 0) And Not (plik_pdf = "") Then

            ' A positive column-18 value sends the page through
            ' Wykonaj_plik_rotate_z_listy_plikow, and the path it returns replaces plik_pdf. An
            ' empty return jumps to Nie_wykonuj_innego, so nothing is clipped, placed or drawn for
            ' this slot.
            If CInt(Form_Glowna.DGW_ListaPlikowM.Item(18, Strona - 1).Value) > 0 Then
                If CInt(Form_Glowna.DGW_ListaPlikowM.Item(18, Strona - 1).Value) > 0 Then
                    plik_pdf = Wykonaj_plik_rotate_z_listy_plikow(plik_pdf, Strona)
                    If plik_pdf = "" Then GoTo Nie_wykonuj_innego
                End If
            End If

        End If

        ' MLewy and MGorny are the sheet-level left and top offsets in millimetres that every
        ' origin formula below adds. Which ImpositionHelper values they come from depends on
        ' UseSpotColors.
        If Not ImpositionHelper.UseSpotColors Then
            MLewy = ImpositionHelper.GripOffsetA
            MGorny = ImpositionHelper.MarginTopA
        Else
            MLewy = ImpositionHelper.SheetHeightMm
            MGorny = ImpositionHelper.BleedLeftMm
        End If
        ' Bleeds in millimetres, mapped as the variable names show: Sw to left, Sz to right, Sg to
        ' top, Sd to bottom. They are subtracted from the clip amounts, so the bleed area stays
        ' inside the visible part of the placed page.
        Dim spad_Lewy As Single = Convert.ToSingle(form_Glowna.NUD_Sw_m.Value)
        Dim Spad_Prawy As Single = Convert.ToSingle(form_Glowna.NUD_Sz_m.Value)
        Dim Spad_Gorny As Single = Convert.ToSingle(form_Glowna.NUD_Sg_m.Value)
        Dim Spad_Dolny As Single = Convert.ToSingle(form_Glowna.NUD_Sd_m.Value)

        Dim SzerokoscStrony As Single = 0
        Dim WysokoscStrony As Single = 0
        Dim obrot_wew As Integer = 0

        ' Cell size on the sheet: SpacingG across and SpacingH down for an upright or half-turned
        ' sheet, swapped for a quarter turn. Any other obrot leaves both at 0.
        If obrot = 0 Or obrot = 180 Then
            SzerokoscStrony = ImpositionHelper.SpacingG
            WysokoscStrony = ImpositionHelper.SpacingH
        End If

        If obrot = 90 Or obrot = 270 Then
            SzerokoscStrony = ImpositionHelper.SpacingH
            WysokoscStrony = ImpositionHelper.SpacingG
        End If

        ' AktualnaStrona is the page number inside plik_pdf. It stays 0 when the grid row is not
        ' used.
        Dim AktualnaStrona As Integer = 0

        ' Grid values are used only when there is a file and column 17 is 0. Otherwise the page is
        ' described by the net-size controls with zero margins.
        If Not (plik_pdf = "") AndAlso (Form_Glowna.DGW_ListaPlikowM.Item(17, Strona - 1).Value = 0) Then

            ' Val reads the leading number of the column-1 text, so "12" followed by other text
            ' gives 12. The same text is searched for two resource strings that mark an internal
            ' turn of 90 or 270. If both are found, 270 wins because it is tested second; if
            ' neither is found the internal turn is 0.
            AktualnaStrona = Val(Form_Glowna.DGW_ListaPlikowM.Item(1, Strona - 1).Value)
            If InStr(Form_Glowna.DGW_ListaPlikowM.Item(1, Strona - 1).Value, Resources2.StringTable.LookupText(119058)) <> 0 Then obrot_wew = 90
            If InStr(Form_Glowna.DGW_ListaPlikowM.Item(1, Strona - 1).Value, Resources2.StringTable.LookupText(119064)) <> 0 Then obrot_wew = 270

            If InStr(Form_Glowna.DGW_ListaPlikowM.Item(1, Strona - 1).Value, Resources2.StringTable.LookupText(119058)) = 0 And InStr(Form_Glowna.DGW_ListaPlikowM.Item(1, Strona - 1).Value, Resources2.StringTable.LookupText(119064)) = 0 Then obrot_wew = 0

            ' Columns 12 to 15 are stored as MarginLeft, MarginTop, MarginBottom and MarginRight.
            ' The clip code below reads them back in that order as the left, right, top and bottom
            ' clip.
            SettingsFileWriter.MarginLeft = Form_Glowna.DGW_ListaPlikowM.Item(12, Strona - 1).Value
            SettingsFileWriter.MarginTop = Form_Glowna.DGW_ListaPlikowM.Item(13, Strona - 1).Value
            SettingsFileWriter.MarginBottom = Form_Glowna.DGW_ListaPlikowM.Item(14, Strona - 1).Value
            SettingsFileWriter.MarginRight = Form_Glowna.DGW_ListaPlikowM.Item(15, Strona - 1).Value

            ' LineSpacing becomes the bled extent across the sheet and CharSpacing the extent down
            ' it. For an internal quarter turn, the column-4 value plus top and bottom bleed goes
            ' across; otherwise the column-3 value plus left and right bleed does. Example: column
            ' 3 = 210, column 4 = 297, all bleeds 3, no turn gives LineSpacing 216 and CharSpacing
            ' 303.
            If obrot_wew = 90 Or obrot_wew = 270 Then
                SettingsFileWriter.LineSpacing = Form_Glowna.DGW_ListaPlikowM.Item(4, Strona - 1).Value + Spad_Gorny + Spad_Dolny
                SettingsFileWriter.CharSpacing = Form_Glowna.DGW_ListaPlikowM.Item(3, Strona - 1).Value + spad_Lewy + Spad_Prawy
            Else
                SettingsFileWriter.LineSpacing = Form_Glowna.DGW_ListaPlikowM.Item(3, Strona - 1).Value + spad_Lewy + Spad_Prawy
                SettingsFileWriter.CharSpacing = Form_Glowna.DGW_ListaPlikowM.Item(4, Strona - 1).Value + Spad_Gorny + Spad_Dolny
            End If

        Else

            ' Without grid data the internal turn takes the sheet turn. The extent comes from the
            ' net width and height controls plus bleeds, swapped the same way for quarter turns.
            ' Margins are zeroed, so the clip consists of bleed only.
            obrot_wew = obrot

            If obrot_wew = 90 Or obrot_wew = 270 Then
                SettingsFileWriter.CharSpacing = Form_Glowna.NUD_HNetto_m.Value + Form_Glowna.NUD_Sz_m.Value + Form_Glowna.NUD_Sw_m.Value
                SettingsFileWriter.LineSpacing = Form_Glowna.NUD_VNetto_m.Value + Form_Glowna.NUD_Sg_m.Value + Form_Glowna.NUD_Sd_m.Value
            Else
                SettingsFileWriter.CharSpacing = Form_Glowna.NUD_VNetto_m.Value + Form_Glowna.NUD_Sg_m.Value + Form_Glowna.NUD_Sd_m.Value
                SettingsFileWriter.LineSpacing = Form_Glowna.NUD_HNetto_m.Value + Form_Glowna.NUD_Sz_m.Value + Form_Glowna.NUD_Sw_m.Value
            End If

            SettingsFileWriter.MarginLeft = 0
            SettingsFileWriter.MarginTop = 0
            SettingsFileWriter.MarginBottom = 0
            SettingsFileWriter.MarginRight = 0
        End If

        ' strona_podzial is given the very value that each origin block below compares it with, so
        ' those blocks are selected by the angle alone.
        Dim strona_podzial As String = ""
        strona_podzial = Messages.ResourceStringCC

        ' The Przesuniecie_*_Replika values will hold half the amount by which the bled page
        ' exceeds the cell. The Roznica_* values hold the per-page adjustment read from
        ' SheetLayout.SpacingValues.
        Dim Przesuniecie_V_Replika As Single = 0
        Dim Przesuniecie_H_Replika As Single = 0
        Dim Roznica_Lewo As Single = 0
        Dim Roznica_Gora As Single = 0

        ' The adjustment is taken only when one of the three imposition buttons is on, the open
        ' mode equals the resource string and the reduction-marks button is checked. It is indexed
        ' by Strona and copied into both variables at first.
        If (Form_Glowna.ButtonItem_ZeszytowaAWA.Checked = True Or Form_Glowna.ButtonItem_ZeszytowaANA.Checked = True Or Form_Glowna.ButtonItem_KartyPowielone.Checked = True) And SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570) Then
            If Form_Glowna.ButtonX_ZnacznikiRedukcja.Checked = True Then
                Roznica_Gora = SheetLayout.SpacingValues(Strona)
                Roznica_Lewo = Roznica_Gora
            Else
                Roznica_Gora = 0
                Roznica_Lewo = 0
            End If
        Else
            Roznica_Gora = 0
            Roznica_Lewo = 0
        End If

        ' At most one of the two stays non-zero. With sb_MetodaKadrowanie on, Roznica_Gora alters
        ' the clip amounts. With it off, Roznica_Lewo instead shifts the origin of even Strona and
        ' narrows the placed area.
        If Znaczniki_Redukcja.sb_MetodaKadrowanie.Value = True Then Roznica_Lewo = 0
        If Znaczniki_Redukcja.sb_MetodaKadrowanie.Value = False Then Roznica_Gora = 0

        'bez obrotu

        If obrot_wew = 0 Then

            If Strona Mod 2 = 1 Then
                ImpositionHelper.ClipLeftMm = SettingsFileWriter.MarginLeft - spad_Lewy + Roznica_Gora
                ImpositionHelper.ClipRightMm = SettingsFileWriter.MarginTop - Spad_Prawy - Roznica_Gora
                ImpositionHelper.ClipTopMm = SettingsFileWriter.MarginBottom - Spad_Gorny
                ImpositionHelper.ClipBottomMm = SettingsFileWriter.MarginRight - Spad_Dolny

                ' When the bled width exceeds the cell width, half the excess is also clipped from
                ' each side. Example: LineSpacing 216 against SpacingG 210 adds 3 to both
                ' ClipLeftMm and ClipRightMm.
                If SettingsFileWriter.LineSpacing > ImpositionHelper.SpacingG Then
                    ImpositionHelper.ClipLeftMm = SettingsFileWriter.MarginLeft + (SettingsFileWriter.LineSpacing - ImpositionHelper.SpacingG) / 2 - spad_Lewy + Roznica_Gora
                    ImpositionHelper.ClipRightMm = SettingsFileWriter.MarginTop + (SettingsFileWriter.LineSpacing - ImpositionHelper.SpacingG) / 2 - Spad_Prawy - Roznica_Gora
                End If

                ' The same rule applies to height: the excess of CharSpacing over SpacingH is
                ' split evenly between the top and bottom clip.
                If SettingsFileWriter.CharSpacing > ImpositionHelper.SpacingH Then
                    ImpositionHelper.ClipTopMm = SettingsFileWriter.MarginBottom + (SettingsFileWriter.CharSpacing - ImpositionHelper.SpacingH) / 2 - Spad_Gorny
                    ImpositionHelper.ClipBottomMm = SettingsFileWriter.MarginRight + (SettingsFileWriter.CharSpacing - ImpositionHelper.SpacingH) / 2 - Spad_Dolny
                End If
            End If

            If Strona Mod 2 = 0 Then
                ImpositionHelper.ClipLeftMm = SettingsFileWriter.MarginLeft - Spad_Prawy - Roznica_Gora
                ImpositionHelper.ClipRightMm = SettingsFileWriter.MarginTop - spad_Lewy + Roznica_Gora
                ImpositionHelper.ClipTopMm = SettingsFileWriter.MarginBottom - Spad_Gorny
                ImpositionHelper.ClipBottomMm = SettingsFileWriter.MarginRight - Spad_Dolny

                If SettingsFileWriter.LineSpacing > ImpositionHelper.SpacingG Then
                    ImpositionHelper.ClipLeftMm = SettingsFileWriter.MarginLeft + (SettingsFileWriter.LineSpacing - ImpositionHelper.SpacingG) / 2 - Spad_Prawy - Roznica_Gora
                    ImpositionHelper.ClipRightMm = SettingsFileWriter.MarginTop + (SettingsFileWriter.LineSpacing - ImpositionHelper.SpacingG) / 2 - spad_Lewy + Roznica_Gora
                End If

                If SettingsFileWriter.CharSpacing > ImpositionHelper.SpacingH Then
                    ImpositionHelper.ClipTopMm = SettingsFileWriter.MarginBottom + (SettingsFileWriter.CharSpacing - ImpositionHelper.SpacingH) / 2 - Spad_Gorny
                    ImpositionHelper.ClipBottomMm = SettingsFileWriter.MarginRight + (SettingsFileWriter.CharSpacing - ImpositionHelper.SpacingH) / 2 - Spad_Dolny
                End If

            End If

            ' The same half-excess is kept as a shift that the origin formula adds back. For 216
            ' against 210, the centring term (210 - 216) / 2 = -3 plus the shift 3 makes 0, so the
            ' clipped page starts at the cell edge.
            If SettingsFileWriter.LineSpacing > ImpositionHelper.SpacingG Then
                Przesuniecie_V_Replika = (SettingsFileWriter.LineSpacing - ImpositionHelper.SpacingG) / 2
            Else
                Przesuniecie_V_Replika = 0
            End If

            If SettingsFileWriter.CharSpacing > ImpositionHelper.SpacingH Then
                Przesuniecie_H_Replika = (SettingsFileWriter.CharSpacing - ImpositionHelper.SpacingH) / 2
            Else
                Przesuniecie_H_Replika = 0
            End If

        End If

        ' A 270 internal turn has no odd/even split. The left and right bleeds with Roznica_Gora
        ' go to the top and bottom clip, and the bottom and top bleeds go to the left and right
        ' clip. The excess tests compare CharSpacing with SpacingG and LineSpacing with SpacingH.
        If obrot_wew = 270 Then

            ImpositionHelper.ClipTopMm = SettingsFileWriter.MarginBottom - spad_Lewy + Roznica_Gora
            ImpositionHelper.ClipBottomMm = SettingsFileWriter.MarginRight - Spad_Prawy - Roznica_Gora
            ImpositionHelper.ClipLeftMm = SettingsFileWriter.MarginLeft - Spad_Dolny
            ImpositionHelper.ClipRightMm = SettingsFileWriter.MarginTop - Spad_Gorny

            If SettingsFileWriter.CharSpacing > ImpositionHelper.SpacingG Then
                ImpositionHelper.ClipTopMm = SettingsFileWriter.MarginBottom + (SettingsFileWriter.CharSpacing - ImpositionHelper.SpacingG) / 2 - spad_Lewy + Roznica_Gora
                ImpositionHelper.ClipBottomMm = SettingsFileWriter.MarginRight + (SettingsFileWriter.CharSpacing - ImpositionHelper.SpacingG) / 2 - Spad_Prawy - Roznica_Gora
            End If

            If SettingsFileWriter.LineSpacing > ImpositionHelper.SpacingH Then
                ImpositionHelper.ClipLeftMm = SettingsFileWriter.MarginLeft + (SettingsFileWriter.LineSpacing - ImpositionHelper.SpacingH) / 2 - Spad_Dolny
                ImpositionHelper.ClipRightMm = SettingsFileWriter.MarginTop + (SettingsFileWriter.LineSpacing - ImpositionHelper.SpacingH) / 2 - Spad_Gorny
            End If

            ' The shifts follow the same pairing, so Przesuniecie_H_Replika comes from CharSpacing
            ' against SpacingG and Przesuniecie_V_Replika from LineSpacing against SpacingH.
            If SettingsFileWriter.CharSpacing > ImpositionHelper.SpacingG Then
                Przesuniecie_H_Replika = (SettingsFileWriter.CharSpacing - ImpositionHelper.SpacingG) / 2
            Else
                Przesuniecie_H_Replika = 0
            End If

            If SettingsFileWriter.LineSpacing > ImpositionHelper.SpacingH Then
                Przesuniecie_V_Replika = (SettingsFileWriter.LineSpacing - ImpositionHelper.SpacingH) / 2
            Else
                Przesuniecie_V_Replika = 0
            End If

        End If

        ' A 90 internal turn mirrors 270. The right bleed with minus Roznica_Gora goes to the top
        ' clip and the left bleed with plus Roznica_Gora to the bottom clip; the top and bottom
        ' bleeds go to the left and right clip.
        If obrot_wew = 90 Then

            ImpositionHelper.ClipTopMm = SettingsFileWriter.MarginBottom - Spad_Prawy - Roznica_Gora
            ImpositionHelper.ClipBottomMm = SettingsFileWriter.MarginRight - spad_Lewy + Roznica_Gora
            ImpositionHelper.ClipLeftMm = SettingsFileWriter.MarginLeft - Spad_Gorny
            ImpositionHelper.ClipRightMm = SettingsFileWriter.MarginTop - Spad_Dolny

            If SettingsFileWriter.CharSpacing > ImpositionHelper.SpacingG Then
                ImpositionHelper.ClipTopMm = SettingsFileWriter.MarginBottom + (SettingsFileWriter.CharSpacing - ImpositionHelper.SpacingG) / 2 - Spad_Prawy - Roznica_Gora
                ImpositionHelper.ClipBottomMm = SettingsFileWriter.MarginRight + (SettingsFileWriter.CharSpacing - ImpositionHelper.SpacingG) / 2 - spad_Lewy + Roznica_Gora
            End If

            If SettingsFileWriter.LineSpacing > ImpositionHelper.SpacingH Then
                ImpositionHelper.ClipLeftMm = SettingsFileWriter.MarginLeft + (SettingsFileWriter.LineSpacing - ImpositionHelper.SpacingH) / 2 - Spad_Gorny
                ImpositionHelper.ClipRightMm = SettingsFileWriter.MarginTop + (SettingsFileWriter.LineSpacing - ImpositionHelper.SpacingH) / 2 - Spad_Dolny
            End If

            If SettingsFileWriter.CharSpacing > ImpositionHelper.SpacingG Then
                Przesuniecie_H_Replika = (SettingsFileWriter.CharSpacing - ImpositionHelper.SpacingG) / 2
            Else
                Przesuniecie_H_Replika = 0
            End If

            If SettingsFileWriter.LineSpacing > ImpositionHelper.SpacingH Then
                Przesuniecie_V_Replika = (SettingsFileWriter.LineSpacing - ImpositionHelper.SpacingH) / 2
            Else
                Przesuniecie_V_Replika = 0
            End If

        End If

        ' An empty slot takes the full cell as its extent, so the centring term (cell size minus
        ' extent) / 2 in the origin formulas becomes 0.
        If plik_pdf = "" Then
            If obrot_wew = 90 Or obrot_wew = 270 Then
                SettingsFileWriter.CharSpacing = SzerokoscStrony
                SettingsFileWriter.LineSpacing = WysokoscStrony
            Else
                SettingsFileWriter.CharSpacing = WysokoscStrony
                SettingsFileWriter.LineSpacing = SzerokoscStrony
            End If
        End If

        ' Only one full turn is removed, so 360 becomes 0.
        If obrot >= 360 Then obrot = obrot - 360

        Dim dGora As Integer = 0
        Dim dDol As Integer = 0
        Dim dLewo As Integer = 0
        Dim dPrawo As Integer = 0
        ' DodajOdstep survives only if the extra-gap value is positive and sb_Spad_Zewnetrzne is
        ' both on and enabled. Each of the three tests can only clear it, never set it again.
        Dim DodajOdstep As Boolean = True

        If DodajOdstep And Znaczniki_Marginesy.nud_OdstepDodatkowy.Value > 0 Then
            DodajOdstep = True
        Else
            DodajOdstep = False
        End If

        If DodajOdstep And Znaczniki_Marginesy.sb_Spad_Zewnetrzne.Value Then
            DodajOdstep = True
        Else
            DodajOdstep = False
        End If

        If DodajOdstep And Znaczniki_Marginesy.sb_Spad_Zewnetrzne.Enabled Then
            DodajOdstep = True
        Else
            DodajOdstep = False
        End If

        If Not DodajOdstep Then

            dGora = 0
            dDol = 0
            dLewo = 0
            dPrawo = 0

        Else

            ' iloscWierszy is read from SheetLayout.ColumnCount and iloscKolumn from
            ' SheetLayout.RowCount. wiersz is compared with the former and kolumna with the
            ' latter.
            Dim iloscWierszy As Integer = SheetLayout.ColumnCount
            Dim iloscKolumn As Integer = SheetLayout.RowCount

            dGora = 0
            dDol = 0
            dLewo = 0
            dPrawo = 0

            ' Upright sheet: cells in the outer rows and columns get the extra gap on their
            ' outward side when the bleed tested for that side is 0. A later assignment to the
            ' same side overwrites an earlier one.
            If obrot = 0 Then

                If wiersz = 1 And Spad_Gorny = 0 Then dGora = CInt(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)
                If wiersz = iloscWierszy And Spad_Dolny = 0 Then dDol = CInt(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)
                If kolumna = 1 And Spad_Prawy = 0 Then dLewo = CInt(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)
                If kolumna = iloscKolumn And Spad_Prawy = 0 Then dPrawo = CInt(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)

                ' With IsTrial set, the two middle columns get half of NUD_WycinkaPionowa on the
                ' sides that face each other. iloscKolumn / 2 is a Double, so an odd count never
                ' matches and adds nothing. For 4 columns, column 2 gets dPrawo and column 3 gets
                ' dLewo. CInt rounds a half to even, so a value of 5 gives 2.
                If SettingsFileWriter.IsTrial Then
                    If kolumna = iloscKolumn / 2 + 1 And Spad_Prawy = 0 Then dLewo = CInt(Znaczniki_Wycinka.NUD_WycinkaPionowa.Value / 2)
                    If kolumna = iloscKolumn / 2 And Spad_Prawy = 0 Then dPrawo = CInt(Znaczniki_Wycinka.NUD_WycinkaPionowa.Value / 2)

                    ' These three checks repeat the middle-column gap for particular button and
                    ' mode combinations but test spad_Lewy. When a combination applies, either
                    ' bleed being 0 is enough.
                    If Form_Glowna.ButtonX_8.Checked And ImpositionHelper.ModeName = Resources2.StringTable.LookupText(17202) Then
                        If kolumna = iloscKolumn / 2 + 1 And spad_Lewy = 0 Then dLewo = CInt(Znaczniki_Wycinka.NUD_WycinkaPionowa.Value / 2)
                        If kolumna = iloscKolumn / 2 And spad_Lewy = 0 Then dPrawo = CInt(Znaczniki_Wycinka.NUD_WycinkaPionowa.Value / 2)
                    End If

                    If Form_Glowna.ButtonX_4.Checked And ImpositionHelper.ModeName = Resources2.StringTable.LookupText(28476) Then
                        If kolumna = iloscKolumn / 2 + 1 And spad_Lewy = 0 Then dLewo = CInt(Znaczniki_Wycinka.NUD_WycinkaPionowa.Value / 2)
                        If kolumna = iloscKolumn / 2 And spad_Lewy = 0 Then dPrawo = CInt(Znaczniki_Wycinka.NUD_WycinkaPionowa.Value / 2)
                    End If

                    If Form_Glowna.ButtonX_4.Checked And ImpositionHelper.ModeName = Resources2.StringTable.LookupText(17202) Then
                        If kolumna = iloscKolumn / 2 + 1 And spad_Lewy = 0 Then dLewo = CInt(Znaczniki_Wycinka.NUD_WycinkaPionowa.Value / 2)
                        If kolumna = iloscKolumn / 2 And spad_Lewy = 0 Then dPrawo = CInt(Znaczniki_Wycinka.NUD_WycinkaPionowa.Value / 2)
                    End If
                End If

                ' With IsExpired set, the two middle rows get half of nud_WycinkaPozioma in the
                ' same way, on top and bottom.
                If SettingsFileWriter.IsExpired Then
                    If wiersz = iloscWierszy / 2 + 1 And Spad_Gorny = 0 Then dGora = CInt(Znaczniki_Wycinka.nud_WycinkaPozioma.Value / 2)
                    If wiersz = iloscWierszy / 2 And Spad_Dolny = 0 Then dDol = CInt(Znaczniki_Wycinka.nud_WycinkaPozioma.Value / 2)
                End If

            End If

            ' A half-turned sheet swaps every side: the first row pads the bottom, the last row
            ' the top, the first column the right and the last column the left. The middle-cut
            ' rules swap the same way.
            If obrot = 180 Then

                If wiersz = 1 And Spad_Dolny = 0 Then dDol = CInt(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)
                If wiersz = iloscWierszy And Spad_Gorny = 0 Then dGora = CInt(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)
                If kolumna = 1 And Spad_Prawy = 0 Then dPrawo = CInt(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)
                If kolumna = iloscKolumn And Spad_Prawy = 0 Then dLewo = CInt(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)

                If SettingsFileWriter.IsTrial Then
                    If kolumna = iloscKolumn / 2 + 1 And Spad_Prawy = 0 Then dPrawo = CInt(Znaczniki_Wycinka.NUD_WycinkaPionowa.Value / 2)
                    If kolumna = iloscKolumn / 2 And Spad_Prawy = 0 Then dLewo = CInt(Znaczniki_Wycinka.NUD_WycinkaPionowa.Value / 2)

                    If Form_Glowna.ButtonX_8.Checked And ImpositionHelper.ModeName = Resources2.StringTable.LookupText(17202) Then
                        If kolumna = iloscKolumn / 2 + 1 And spad_Lewy = 0 Then dPrawo = CInt(Znaczniki_Wycinka.NUD_WycinkaPionowa.Value / 2)
                        If kolumna = iloscKolumn / 2 And spad_Lewy = 0 Then dLewo = CInt(Znaczniki_Wycinka.NUD_WycinkaPionowa.Value / 2)
                    End If

                    If Form_Glowna.ButtonX_4.Checked And ImpositionHelper.ModeName = Resources2.StringTable.LookupText(28476) Then
                        If kolumna = iloscKolumn / 2 + 1 And spad_Lewy = 0 Then dPrawo = CInt(Znaczniki_Wycinka.NUD_WycinkaPionowa.Value / 2)
                        If kolumna = iloscKolumn / 2 And spad_Lewy = 0 Then dLewo = CInt(Znaczniki_Wycinka.NUD_WycinkaPionowa.Value / 2)
                    End If

                    If Form_Glowna.ButtonX_4.Checked And ImpositionHelper.ModeName = Resources2.StringTable.LookupText(17202) Then
                        If kolumna = iloscKolumn / 2 + 1 And spad_Lewy = 0 Then dPrawo = CInt(Znaczniki_Wycinka.NUD_WycinkaPionowa.Value / 2)
                        If kolumna = iloscKolumn / 2 And spad_Lewy = 0 Then dLewo = CInt(Znaczniki_Wycinka.NUD_WycinkaPionowa.Value / 2)
                    End If
                End If

                If SettingsFileWriter.IsExpired Then
                    If wiersz = iloscWierszy / 2 + 1 And Spad_Dolny = 0 Then dDol = CInt(Znaczniki_Wycinka.nud_WycinkaPozioma.Value / 2)
                    If wiersz = iloscWierszy / 2 And Spad_Gorny = 0 Then dGora = CInt(Znaczniki_Wycinka.nud_WycinkaPozioma.Value / 2)
                End If

            End If

            ' For a quarter-turned sheet, rows feed the left and right gaps and columns the bottom
            ' and top. The vertical cut value therefore reaches middle columns through dDol and
            ' dGora, and the horizontal cut value reaches middle rows through dLewo and dPrawo.
            If obrot = 90 Then

                If wiersz = 1 And Spad_Prawy = 0 Then dLewo = CInt(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)
                If wiersz = iloscWierszy And Spad_Prawy = 0 Then dPrawo = CInt(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)
                If kolumna = 1 And Spad_Dolny = 0 Then dDol = CInt(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)
                If kolumna = iloscKolumn And Spad_Gorny = 0 Then dGora = CInt(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)

                ' In this button and mode combination, the first row also gets the gap on the
                ' right when spad_Lewy is 0.
                If Form_Glowna.ButtonX_4.Checked And ImpositionHelper.ModeName = Resources2.StringTable.LookupText(17202) Then
                    If wiersz = 1 And spad_Lewy = 0 Then dPrawo = CInt(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)
                End If

                If SettingsFileWriter.IsTrial Then
                    If kolumna = iloscKolumn / 2 + 1 And Spad_Dolny = 0 Then dDol = CInt(Znaczniki_Wycinka.NUD_WycinkaPionowa.Value / 2)
                    If kolumna = iloscKolumn / 2 And Spad_Gorny = 0 Then dGora = CInt(Znaczniki_Wycinka.NUD_WycinkaPionowa.Value / 2)
                End If

                If SettingsFileWriter.IsExpired Then
                    If wiersz = iloscWierszy / 2 + 1 And spad_Lewy = 0 Then dLewo = CInt(Znaczniki_Wycinka.nud_WycinkaPozioma.Value / 2)
                    If wiersz = iloscWierszy / 2 And spad_Lewy = 0 Then dPrawo = CInt(Znaczniki_Wycinka.nud_WycinkaPozioma.Value / 2)
                End If

            End If

            ' A 270 sheet turn mirrors 90: the first row pads the right, the last row the left,
            ' the first column the top and the last column the bottom.
            If obrot = 270 Then

                If wiersz = 1 And Spad_Prawy = 0 Then dPrawo = CInt(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)
                If wiersz = iloscWierszy And Spad_Prawy = 0 Then dLewo = CInt(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)
                If kolumna = 1 And Spad_Gorny = 0 Then dGora = CInt(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)
                If kolumna = iloscKolumn And Spad_Dolny = 0 Then dDol = CInt(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)

                ' Here the extra first-row rule pads the left side instead.
                If Form_Glowna.ButtonX_4.Checked And ImpositionHelper.ModeName = Resources2.StringTable.LookupText(17202) Then
                    If wiersz = 1 And spad_Lewy = 0 Then dLewo = CInt(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)
                End If

                If SettingsFileWriter.IsTrial Then
                    If kolumna = iloscKolumn / 2 + 1 And Spad_Gorny = 0 Then dGora = CInt(Znaczniki_Wycinka.NUD_WycinkaPionowa.Value / 2)
                    If kolumna = iloscKolumn / 2 And Spad_Dolny = 0 Then dDol = CInt(Znaczniki_Wycinka.NUD_WycinkaPionowa.Value / 2)
                End If

                If SettingsFileWriter.IsExpired Then
                    If wiersz = iloscWierszy / 2 + 1 And spad_Lewy = 0 Then dPrawo = CInt(Znaczniki_Wycinka.nud_WycinkaPozioma.Value / 2)
                    If wiersz = iloscWierszy / 2 And spad_Lewy = 0 Then dLewo = CInt(Znaczniki_Wycinka.nud_WycinkaPozioma.Value / 2)
                End If

            End If

        End If

        ' The total turn of the placed page. With grid data, the sheet turn and internal turn add.
        ' Otherwise obrot_wew was copied from obrot, so the sheet turn is used alone. One 360 is
        ' then removed, so 270 + 180 gives 90.
        Dim Wykt_rotacji As Integer = 0

        If Not (plik_pdf = "") AndAlso (Form_Glowna.DGW_ListaPlikowM.Item(17, Strona - 1).Value = 0) Then
            Wykt_rotacji = obrot + obrot_wew
        Else
            Wykt_rotacji = obrot_wew
        End If

        If Wykt_rotacji >= 360 Then Wykt_rotacji = Wykt_rotacji - 360

        ' Origin of an unturned page in millimetres. It adds full cells to the left and above, the
        ' offsets, the centring of the bled page in the cell and the oversize shift, then
        ' subtracts the extra gap. Example: cell width 210, kolumna 2, _offsetX 5, MLewy 10,
        ' LineSpacing 216, shift 3, dLewo 0 gives 210 + 5 + 10 - 3 + 3 = 225.
        If Wykt_rotacji = 0 AndAlso strona_podzial = Messages.ResourceStringCC Then

            _originX = (SzerokoscStrony * (kolumna - 1)) + _offsetX + MLewy + ((SzerokoscStrony - SettingsFileWriter.LineSpacing) / 2) + Przesuniecie_V_Replika - dLewo
            _originY = (WysokoscStrony * (wiersz - 1)) + _offsetY + MGorny + ((WysokoscStrony - SettingsFileWriter.CharSpacing) / 2) + Przesuniecie_H_Replika - dGora

            ' The settings margins are added and the sum is converted from millimetres to points
            ' (72 / 25.4). With a margin of 0, 225 mm becomes about 637.8 points.
            _originX = (_originX + My.Settings.MarginesLewy) * 2.8346456692913384
            _originY = (_originY + My.Settings.MarginesGorny) * 2.8346456692913384

            ' Even Strona moves right by Roznica_Lewo, which is non-zero only when
            ' sb_MetodaKadrowanie is off.
            If Strona Mod 2 = 0 Then _originX = _originX + Roznica_Lewo * 2.8346456692913384

        End If

        If Wykt_rotacji = 180 AndAlso strona_podzial = Messages.ResourceStringCC Then

            ' For a half turn the origin sits at the far corner of the bled page, one LineSpacing
            ' across and one CharSpacing down. The signs of the shift and gap invert, so the
            ' turned page covers the same cell.
            _originX = (SzerokoscStrony * (kolumna - 1)) + _offsetX + MLewy + SettingsFileWriter.LineSpacing + ((SzerokoscStrony - SettingsFileWriter.LineSpacing) / 2) - Przesuniecie_V_Replika + dLewo
            _originY = (WysokoscStrony * (wiersz - 1)) + _offsetY + MGorny + SettingsFileWriter.CharSpacing + ((WysokoscStrony - SettingsFileWriter.CharSpacing) / 2) - Przesuniecie_H_Replika + dGora

            _originX = (_originX + My.Settings.MarginesLewy) * 2.8346456692913384
            _originY = (_originY + My.Settings.MarginesGorny) * 2.8346456692913384

            ' Even Strona moves left by Roznica_Lewo instead of right.
            If Strona Mod 2 = 0 Then _originX = _originX - Roznica_Lewo * 2.83464

        End If

        If Wykt_rotacji = 270 AndAlso strona_podzial = Messages.ResourceStringCC Then

            ' For 270, the across terms use CharSpacing, Przesuniecie_H_Replika and dGora, while
            ' the down terms add a full LineSpacing and use the V shift and dLewo with inverted
            ' signs.
            _originX = (SzerokoscStrony * (kolumna - 1)) + _offsetX + MLewy + ((SzerokoscStrony - SettingsFileWriter.CharSpacing) / 2) + Przesuniecie_H_Replika - dGora
            _originY = (WysokoscStrony * (wiersz - 1)) + _offsetY + MGorny + SettingsFileWriter.LineSpacing + ((WysokoscStrony - SettingsFileWriter.LineSpacing) / 2) - Przesuniecie_V_Replika + dLewo

            _originX = (_originX + My.Settings.MarginesLewy) * 2.8346456692913384
            _originY = (_originY + My.Settings.MarginesGorny) * 2.8346456692913384

            ' Even Strona has Roznica_Lewo subtracted from the Y origin.
            If Strona Mod 2 = 0 Then _originY = _originY - Roznica_Lewo * 2.83464

        End If

        If Wykt_rotacji = 90 AndAlso strona_podzial = Messages.ResourceStringCC Then

            ' For 90, a full CharSpacing is added across with inverted shift and gap. The down
            ' terms use LineSpacing centring, plus the V shift and minus dLewo.
            _originX = (SzerokoscStrony * (kolumna - 1)) + _offsetX + MLewy + SettingsFileWriter.CharSpacing + ((SzerokoscStrony - SettingsFileWriter.CharSpacing) / 2) - Przesuniecie_H_Replika + dGora
            _originY = (WysokoscStrony * (wiersz - 1)) + _offsetY + MGorny + ((WysokoscStrony - SettingsFileWriter.LineSpacing) / 2) + Przesuniecie_V_Replika - dLewo

            _originX = (_originX + My.Settings.MarginesLewy) * 2.8346456692913384
            _originY = (_originY + My.Settings.MarginesGorny) * 2.8346456692913384

            ' Even Strona has Roznica_Lewo added to the Y origin.
            If Strona Mod 2 = 0 Then _originY = _originY + Roznica_Lewo * 2.83464

        End If

        Dim aAdvancedCropPage As ceTe.DynamicPDF.Merger.ImportedPageArea = Nothing
        Dim cropped_o As Single = 0

        ' cropped_o is the trim-box value, taken only while the crop-marks button is checked. It
        ' is added to the clip values after they have been converted to points.
        If Form_Glowna.ButtonX_ZnacznikiCrop.Checked = True Then cropped_o = Znaczniki_Crop.nud_CropTrimBox.Value
        ' This branch produces output: the page is added to ImpositionHelper.CurrentPage. It runs
        ' when SettingsFileWriter.IsLoaded is off, or when it is on and the true-preview button is
        ' checked. Otherwise the else branch only draws a simulation.
        If Not (SettingsFileWriter.IsLoaded) Or (SettingsFileWriter.IsLoaded = True And Form_Glowna.btn_PreviewTrueM.Checked = True) Then
            If Not (Strona = 0) And Not (plik_pdf = "") And File.Exists(plik_pdf) Then

                Try

                    ' Column 18 again picks the source page. A value of 0 imports page
                    ' AktualnaStrona of the listed file; any other value imports page 1 of the
                    ' file returned by Wykonaj_plik_rotate_z_listy_plikow. Scale 1 keeps the page
                    ' at its own size.
                    If CInt(Form_Glowna.DGW_ListaPlikowM.Item(18, Strona - 1).Value) = 0 Then aAdvancedCropPage = New ceTe.DynamicPDF.Merger.ImportedPageArea(plik_pdf, AktualnaStrona, _originX, _originY, 1.0F)
                    If CInt(Form_Glowna.DGW_ListaPlikowM.Item(18, Strona - 1).Value) <> 0 Then aAdvancedCropPage = New ceTe.DynamicPDF.Merger.ImportedPageArea(plik_pdf, 1, _originX, _originY, 1.0F)

                    ' Each clip is the millimetre clip minus the matching extra gap, converted to
                    ' points; example: ClipLeftMm 3 with dLewo 2 gives about 2.83 points. Parity
                    ' here follows AktualnaStrona, the page inside the PDF, not Strona. Even pages
                    ' subtract cropped_o from ClipLeft and add it to ClipRight; odd pages do the
                    ' reverse.
                    If AktualnaStrona Mod 2 = 0 Then

                        aAdvancedCropPage.Contents.ClipLeft = ((ImpositionHelper.ClipLeftMm - dLewo) * 2.8346456692913384) - cropped_o
                        aAdvancedCropPage.Contents.ClipTop = (ImpositionHelper.ClipTopMm - dGora) * 2.8346456692913384
                        aAdvancedCropPage.Contents.ClipRight = ((ImpositionHelper.ClipRightMm - dPrawo) * 2.8346456692913384) + cropped_o
                        aAdvancedCropPage.Contents.ClipBottom = (ImpositionHelper.ClipBottomMm - dDol) * 2.8346456692913384

                        ' With sb_MetodaKadrowanie off, the area is also narrowed by Roznica_Lewo
                        ' in points. These are the same conditions under which Roznica_Lewo was
                        ' non-zero.
                        If (Form_Glowna.ButtonItem_ZeszytowaAWA.Checked = True Or Form_Glowna.ButtonItem_ZeszytowaANA.Checked = True Or Form_Glowna.ButtonItem_KartyPowielone.Checked = True) And SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570) Then
                            If Form_Glowna.ButtonX_ZnacznikiRedukcja.Checked = True And Not (Znaczniki_Redukcja.sb_MetodaKadrowanie.Value = True) Then
                                aAdvancedCropPage.Width -= Roznica_Lewo * 2.8346456692913384
                            End If
                        End If

                    Else
                        aAdvancedCropPage.Contents.ClipLeft = ((ImpositionHelper.ClipLeftMm - dLewo) * 2.8346456692913384) + cropped_o
                        aAdvancedCropPage.Contents.ClipTop = (ImpositionHelper.ClipTopMm - dGora) * 2.8346456692913384
                        aAdvancedCropPage.Contents.ClipRight = ((ImpositionHelper.ClipRightMm - dPrawo) * 2.8346456692913384) - cropped_o
                        aAdvancedCropPage.Contents.ClipBottom = (ImpositionHelper.ClipBottomMm - dDol) * 2.8346456692913384

                        If (Form_Glowna.ButtonItem_ZeszytowaAWA.Checked = True Or Form_Glowna.ButtonItem_ZeszytowaANA.Checked = True Or Form_Glowna.ButtonItem_KartyPowielone.Checked = True) And SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570) Then
                            If Form_Glowna.ButtonX_ZnacznikiRedukcja.Checked = True And Not (Znaczniki_Redukcja.sb_MetodaKadrowanie.Value = True) Then
                                aAdvancedCropPage.Width -= Roznica_Lewo * 2.8346456692913384
                            End If
                        End If

                    End If

                    ' The angle is Wykt_rotacji: the sheet rotation plus any internal rotation
                    ' from the grid, reduced once. 270 + 270 gives 180.
                    aAdvancedCropPage.Angle = Wykt_rotacji

                    If aAdvancedCropPage.Angle >= 360 Then aAdvancedCropPage.Angle = aAdvancedCropPage.Angle - 360

                    ' This Add is what puts the page on the output sheet; the else branch never
                    ' adds the area to a page.
                    ImpositionHelper.CurrentPage.Elements.Add(aAdvancedCropPage)

                    ' Strona is appended to CurrentPageText, followed by a resource string.
                    CurrentPageText = CurrentPageText & Strona & Resources2.StringTable.LookupText(16998)
                    ' Oblicz_polozenie_symylacjiM receives the sheet turn obrot, not the combined
                    ' angle, together with the cell and _currentIndex.
                    Oblicz_polozenie_symylacjiM(aAdvancedCropPage, wiersz, kolumna, obrot, _currentIndex)

                Catch exc As System.Exception

                    ' If importing or clipping fails, the user can skip the page or abort. Cancel
                    ' sets ImpositionHelper.ShowPreview and closes this form; any other answer
                    ' leaves this slot empty and the method ends.
                    If SettingsFileWriter.ShowMessageDialog(Messages.txtWiersz & Resources2.StringTable.LookupText(10486) & Strona & Resources2.StringTable.LookupText(50726) &
                        Messages.txtBlad_wyswietlania1 & Resources2.StringTable.LookupText(17058) & Messages.txtMozesz_pominac_strone,
                        Messages.txtKomunikat, Messages.txtPomin_strone, Messages.txtPrzerwij, "", "!"c) = Windows.Forms.DialogResult.Cancel Then
                        ImpositionHelper.ShowPreview = True
                        Close()
                    End If

                End Try

            End If
        Else

            ' Simulation only: the same area is built and clipped but not added to a page. There
            ' is no Try here, so an import error propagates to the caller.
            If Not (Strona = 0) And Not (plik_pdf = "") And File.Exists(plik_pdf) Then

                If CInt(Form_Glowna.DGW_ListaPlikowM.Item(18, Strona - 1).Value) = 0 Then aAdvancedCropPage = New ceTe.DynamicPDF.Merger.ImportedPageArea(plik_pdf, AktualnaStrona, _originX, _originY, 1.0F)
                If CInt(Form_Glowna.DGW_ListaPlikowM.Item(18, Strona - 1).Value) <> 0 Then aAdvancedCropPage = New ceTe.DynamicPDF.Merger.ImportedPageArea(plik_pdf, 1, _originX, _originY, 1.0F)

                If AktualnaStrona Mod 2 = 0 Then

                    aAdvancedCropPage.Contents.ClipLeft = ((ImpositionHelper.ClipLeftMm - dLewo) * 2.8346456692913384) - cropped_o
                    aAdvancedCropPage.Contents.ClipTop = (ImpositionHelper.ClipTopMm - dGora) * 2.8346456692913384
                    aAdvancedCropPage.Contents.ClipRight = ((ImpositionHelper.ClipRightMm - dPrawo) * 2.8346456692913384) + cropped_o
                    aAdvancedCropPage.Contents.ClipBottom = (ImpositionHelper.ClipBottomMm - dDol) * 2.8346456692913384

                    If (Form_Glowna.ButtonItem_ZeszytowaAWA.Checked = True Or Form_Glowna.ButtonItem_ZeszytowaANA.Checked = True Or Form_Glowna.ButtonItem_KartyPowielone.Checked) And SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570) Then
                        If Form_Glowna.ButtonX_ZnacznikiRedukcja.Checked = True And Not (Znaczniki_Redukcja.sb_MetodaKadrowanie.Value = True) Then
                            aAdvancedCropPage.Width -= Roznica_Lewo * 2.8346456692913384
                        End If
                    End If

                Else
                    aAdvancedCropPage.Contents.ClipLeft = ((ImpositionHelper.ClipLeftMm - dLewo) * 2.8346456692913384) + cropped_o
                    aAdvancedCropPage.Contents.ClipTop = (ImpositionHelper.ClipTopMm - dGora) * 2.8346456692913384
                    aAdvancedCropPage.Contents.ClipRight = ((ImpositionHelper.ClipRightMm - dPrawo) * 2.8346456692913384) - cropped_o
                    aAdvancedCropPage.Contents.ClipBottom = (ImpositionHelper.ClipBottomMm - dDol) * 2.8346456692913384

                    If (Form_Glowna.ButtonItem_ZeszytowaAWA.Checked = True Or Form_Glowna.ButtonItem_ZeszytowaANA.Checked = True Or Form_Glowna.ButtonItem_KartyPowielone.Checked) And SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570) Then
                        If Form_Glowna.ButtonX_ZnacznikiRedukcja.Checked = True And Not (Znaczniki_Redukcja.sb_MetodaKadrowanie.Value = True) Then
                            aAdvancedCropPage.Width -= Roznica_Lewo * 2.8346456692913384
                        End If
                    End If

                End If

                ' Unlike the output branch, the simulation here receives the combined angle, read
                ' back from aAdvancedCropPage.Angle.
                aAdvancedCropPage.Angle = Wykt_rotacji

                If aAdvancedCropPage.Angle >= 360 Then aAdvancedCropPage.Angle = aAdvancedCropPage.Angle - 360
                CurrentPageText = CurrentPageText & Strona & Resources2.StringTable.LookupText(16998)
                NarysujSymulacjeM(aAdvancedCropPage, wiersz, kolumna, aAdvancedCropPage.Angle, _currentIndex)

            Else

                ' Reached when Strona is 0, the name is empty or the file does not exist.
                ' NarysujSymulacjeM is called with aAdvancedCropPage still Nothing and the sheet
                ' turn obrot.
                NarysujSymulacjeM(aAdvancedCropPage, wiersz, kolumna, obrot, _currentIndex)

            End If

            ' The reference is cleared after drawing; in this branch the area was never added to a
            ' page.
            aAdvancedCropPage = Nothing

        End If

' Target of the early exit taken when Wykonaj_plik_rotate_z_listy_plikow returns an empty path.
Nie_wykonuj_innego:

    End Sub

End Class
End Namespace
