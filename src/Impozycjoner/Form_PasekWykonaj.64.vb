' Computes the vertical and horizontal position and length of one cutter mark for the active
' settings set, writing CutOriginY, CutLengthY, CutOriginX, CutLengthX and the matching Mark
' values. Every input is read live from controls on Form_Glowna, Znaczniki_UCHIDA,
' Znaczniki_Marginesy and Znaczniki_Paski, plus the My.Settings margins and the ImpositionHelper
' band sizes. Spad comes from one rotation-dependent spinner for the Y pass and from the other for
' the X pass, so the Y work must finish before the swap. Within each axis the enabled blocks run
' in order and each one overwrites the results, so the last enabled block decides.
Imports SettingsExport
Imports Imposition

Namespace Impozycjoner
Partial Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form


    Public Sub RysujZnacznikWycinarkiLeft_el2()

        ' The two rotation buttons pick which spinner acts as bleed along the sheet height. If
        ' neither is checked, Spad keeps whatever it held before.
        If Form_Glowna.ButtonX_Obrot_0.Checked = True Then Spad = Form_Glowna.NUD_Sg_i.Value
        If Form_Glowna.ButtonX_Obrot_90.Checked = True Then Spad = Form_Glowna.SpacingInput.Value

        ' When centring is off, up to three blocks below may run in turn. A later enabled block
        ' replaces the origin and length set by an earlier one. If none runs, CutOriginY and
        ' CutLengthY keep their previous values.
        If Znaczniki_UCHIDA.UCHIDA_2el_centrowany_value(SettingsFileWriter.ActiveSetNumber) = False Then 'Brak centrowania.

            '************************** 1 Wiersz ********************************
            If Znaczniki_UCHIDA.UCHIDA_2el_SB_H_value(SettingsFileWriter.ActiveSetNumber) = False Then 'Obecny

                If Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_ml(SettingsFileWriter.ActiveSetNumber) = True Then

                    If Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_mp(SettingsFileWriter.ActiveSetNumber) = True Then 'Mierzony od gory.

                        ' The top-measured origin starts below the top margin, the bleed and the
                        ' mark band. The optional extra spacing and a top strip then push it
                        ' further down.
                        CutOriginY = My.Settings.MarginesGorny + Spad + ImpositionHelper.MarkBandTopBottom
                        If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then CutOriginY += Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
                        If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True And Znaczniki_Paski.SB_PasekNaGorze.Value = True Then CutOriginY = CutOriginY + SettingsFileWriter.StripWidth + Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value
                        CutLengthY = ImpositionHelper.TopGutterMm - ImpositionHelper.MarkBandTopBottom - Spad - ImpositionHelper.MarkBandTopBottom - Spad
                        If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then CutLengthY = CutLengthY - Znaczniki_Marginesy.nud_OdstepDodatkowy.Value - Znaczniki_Marginesy.nud_OdstepDodatkowy.Value

                    End If

                    If Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_mp(SettingsFileWriter.ActiveSetNumber) = False Then 'Mierzony od dolu.

                        CutOriginY = Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_value(SettingsFileWriter.ActiveSetNumber)
                        ' Nothing in the If expression converts to zero, so the extra spacing is
                        ' subtracted only when the margins button is checked. The length runs from
                        ' the H2 origin down to the bottom margin, band and bleed.
                        CutLengthY = Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value - ImpositionHelper.MarkBandTopBottom - Spad - My.Settings.MarginesDolny - CutOriginY : CutLengthY -= If(Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True, Znaczniki_Marginesy.nud_OdstepDodatkowy.Value, Nothing)

                    End If

                End If

                If Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_ml(SettingsFileWriter.ActiveSetNumber) = False Then 'Od dolu

                    If Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_mp(SettingsFileWriter.ActiveSetNumber) = True Then 'Mierzony od gory.

                        CutOriginY = My.Settings.MarginesGorny + Spad + ImpositionHelper.MarkBandTopBottom
                        If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then CutOriginY += Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
                        If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True And Znaczniki_Paski.SB_PasekNaGorze.Value = True Then CutOriginY = CutOriginY + SettingsFileWriter.StripWidth + Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value
                        ' The length stops at the H1 distance from the bottom of the paper.
                        ' Example: paper height 320, H1 20 and origin 15 give 320-20-15 = 285.
                        CutLengthY = Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value - Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_value(SettingsFileWriter.ActiveSetNumber) - CutOriginY 'Dł i Wsp wg pierwszej linjki !!! NIE MA POTRZEBY liczenia druguiej linijki.

                    End If

                    If Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_mp(SettingsFileWriter.ActiveSetNumber) = False Then 'Mierzony od dolu.

                        CutOriginY = Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_value(SettingsFileWriter.ActiveSetNumber)
                        CutLengthY = Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value - Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_value(SettingsFileWriter.ActiveSetNumber) - CutOriginY 'Dł i Wsp wg pierwszej linjki !!! NIE MA POTRZEBY liczenia druguiej linijki.

                    End If

                End If

            End If

            If Znaczniki_UCHIDA.UCHIDA_2el_SB_H1_value(SettingsFileWriter.ActiveSetNumber) = False Then

                ' This block uses a fixed height DI_H. Only the origin depends on the H2
                ' direction.
                CutLengthY = Znaczniki_UCHIDA.UCHIDA_2el_DI_H_value(SettingsFileWriter.ActiveSetNumber)

                If Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_mp(SettingsFileWriter.ActiveSetNumber) = True Then 'Mierzony od gory.

                    CutOriginY = My.Settings.MarginesGorny + ImpositionHelper.MarkBandTopBottom + Spad
                    ' Here the strip offset is added before the extra spacing, the reverse of the
                    ' row 1 order. Both are plain additions, so the result is the same.
                    If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True And Znaczniki_Paski.SB_PasekNaGorze.Value = True Then CutOriginY = CutOriginY + SettingsFileWriter.StripWidth + Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value
                    If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then CutOriginY += Znaczniki_Marginesy.nud_OdstepDodatkowy.Value

                End If

                If Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_mp(SettingsFileWriter.ActiveSetNumber) = False Then 'Mierzony od dolu.

                    CutOriginY = Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_value(SettingsFileWriter.ActiveSetNumber)

                End If

            End If

            '************************** 2 Wiersz ********************************
            If Znaczniki_UCHIDA.UCHIDA_2el_SB_H2_value(SettingsFileWriter.ActiveSetNumber) = False Then

                If Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_ml(SettingsFileWriter.ActiveSetNumber) = True Then

                    ' Row 2 is inset from the far edge. Example: SheetHeight 320, bottom offsets
                    ' summing to 15 and height 10 give origin 295, ending 15 from the bottom.
                    CutOriginY = SettingsFileWriter.SheetHeight - (My.Settings.MarginesDolny + ImpositionHelper.MarkBandTopBottom + Spad) - Znaczniki_UCHIDA.UCHIDA_2el_DI_H_value(SettingsFileWriter.ActiveSetNumber)
                    If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then CutOriginY -= Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
                    ' A bottom strip and its offset lift the mark further up, so it clears the
                    ' strip.
                    If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True And Znaczniki_Paski.SB_PasekNaDole.Value = True Then CutOriginY = CutOriginY - SettingsFileWriter.StripWidth - Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value

                End If

                If Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_ml(SettingsFileWriter.ActiveSetNumber) = False Then

                    ' With H1 measured from the bottom, the mark ends exactly H1 above the sheet
                    ' edge. Example: 320-20-10 = 290, and 290+10 leaves 20 to the edge.
                    CutOriginY = SettingsFileWriter.SheetHeight - Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_value(SettingsFileWriter.ActiveSetNumber) - Znaczniki_UCHIDA.UCHIDA_2el_DI_H_value(SettingsFileWriter.ActiveSetNumber)

                End If

                CutLengthY = Znaczniki_UCHIDA.UCHIDA_2el_DI_H_value(SettingsFileWriter.ActiveSetNumber)

            End If

        Else

            ' Centred on the sheet height, then nudged by DI_Y_Nieparzysta. Example: SheetHeight
            ' 300 and height 20 give origin 140 plus the nudge.
            CutLengthY = Znaczniki_UCHIDA.UCHIDA_2el_DI_H_value(SettingsFileWriter.ActiveSetNumber) : CutOriginY = SettingsFileWriter.SheetHeight / 2.0F - CutLengthY / 2.0F + Form_Glowna.DI_Y_Nieparzysta.Value
            ' A bottom strip shifts the centred mark up by half of the strip plus its offset, and
            ' a top strip shifts it down by the same amount. Example: strip 6 and offset 2 move it
            ' by 4. With both strips on, the two shifts cancel.
            CutOriginY -= If(Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True And Znaczniki_Paski.SB_PasekNaDole.Value = True, (SettingsFileWriter.StripWidth + Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) / 2.0F, Nothing)
            CutOriginY += If(Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True And Znaczniki_Paski.SB_PasekNaGorze.Value = True, (SettingsFileWriter.StripWidth + Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) / 2.0F, Nothing)

        End If

        ' The mark keeps the same vertical extent as the cut.
        MarkOriginY = CutOriginY 'miejsce pomiaru jest z Lewej strony.
        MarkLengthY = CutLengthY

        '*************************************************************************************************************
        If Form_Glowna.ButtonX_Obrot_0.Checked = True Then Spad = Form_Glowna.SpacingInput.Value
        ' For the horizontal pass, the rotation buttons pick the opposite spinners from the
        ' vertical pass.
        If Form_Glowna.ButtonX_Obrot_90.Checked = True Then Spad = Form_Glowna.NUD_Sg_i.Value

        '*************************************************************************************************************
        '*************************************************************************************************************
        '*************************************************************************************************************

        '************************** 1 SLUPEK ********************************
        If Znaczniki_UCHIDA.UCHIDA_2el_SB_V_value(SettingsFileWriter.ActiveSetNumber) = False Then 'Obecny

            CutOriginX = Znaczniki_UCHIDA.UCHIDA_2el_DI_V1_value(SettingsFileWriter.ActiveSetNumber)
            ' The cut runs from V1 to a point V2 short of the edge formed by the left margin, band
            ' and bleed. Example: margin 10, band 5, bleed 3, V1 4 and V2 2 give a length of
            ' 18-4-2 = 12, ending at 16.
            CutLengthX = My.Settings.MarginesLewy + ImpositionHelper.MarkBandSide + Spad - CutOriginX - Znaczniki_UCHIDA.UCHIDA_2el_DI_V2_value(SettingsFileWriter.ActiveSetNumber)
            If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then CutLengthX += Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
            ' If any strip is enabled, the length grows by FoldTolerance.
            If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True And (Znaczniki_Paski.SB_PasekNaDole.Value = True Or Znaczniki_Paski.SB_PasekNaGorze.Value = True Or Znaczniki_Paski.SB_PaseknaWycince.Value = True) Then CutLengthX += ImpositionHelper.FoldTolerance

        End If

        '************************** 2 SLUPEK ********************************
        If Znaczniki_UCHIDA.UCHIDA_2el_SB_V1_value(SettingsFileWriter.ActiveSetNumber) = False Then 'Obecna

            ' This block uses a fixed width V, ending V2 before the content edge. The extra
            ' spacing and FoldTolerance move the origin right instead of lengthening the cut.
            CutOriginX = My.Settings.MarginesLewy + ImpositionHelper.MarkBandSide + Spad - Znaczniki_UCHIDA.UCHIDA_2el_DI_V_value(SettingsFileWriter.ActiveSetNumber) - Znaczniki_UCHIDA.UCHIDA_2el_DI_V2_value(SettingsFileWriter.ActiveSetNumber)
            CutLengthX = Znaczniki_UCHIDA.UCHIDA_2el_DI_V_value(SettingsFileWriter.ActiveSetNumber)
            If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then CutOriginX += Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
            If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True And (Znaczniki_Paski.SB_PasekNaDole.Value = True Or Znaczniki_Paski.SB_PasekNaGorze.Value = True Or Znaczniki_Paski.SB_PaseknaWycince.Value = True) Then CutOriginX += ImpositionHelper.FoldTolerance

        End If

        '************************** 2 WIERSZ ********************************
        If Znaczniki_UCHIDA.UCHIDA_2el_SB_V2_value(SettingsFileWriter.ActiveSetNumber) = False Then

            ' When this block runs, it replaces both column results with a plain V1 origin and V
            ' width.
            CutOriginX = Znaczniki_UCHIDA.UCHIDA_2el_DI_V1_value(SettingsFileWriter.ActiveSetNumber)
            CutLengthX = Znaczniki_UCHIDA.UCHIDA_2el_DI_V_value(SettingsFileWriter.ActiveSetNumber)

        End If

        MarkOriginX = 0.0
        ' The mark spans from the left sheet edge to the far end of the cut. Example: origin 4 and
        ' length 12 give 16.
        MarkLengthX = CutLengthX + CutOriginX

    End Sub

End Class
End Namespace
