' Computes where a cutter mark goes on the right side of a one-element layout, first along Y and
' then along X. The inputs are the UCHIDA mark settings for the active set, plus the main form's
' paper size, margins, rotation and strip options. Each stage fills CutOrigin and CutLength for
' its axis and then copies them into the Mark values. Options are tested in separate consecutive
' If blocks, so a later block that applies overwrites what an earlier one wrote. Spad is
' reassigned between the stages, so the Y stage has to run before the X stage.
Imports Imposition
Imports SettingsExport

Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' If none of the positioning blocks below applies, the Cut values keep whatever they held
    ''' before the call.
    ''' </summary>
    Sub RysujZnacznikWycinarkiRight_el1()

        ' Under 0° rotation the Y stage uses NUD_Sg_i, and under 90° it uses SpacingInput. If
        ' neither button is checked, Spad keeps its previous value.
        If Form_Glowna.ButtonX_Obrot_0.Checked Then Spad = Form_Glowna.NUD_Sg_i.Value
        If Form_Glowna.ButtonX_Obrot_90.Checked Then Spad = Form_Glowna.SpacingInput.Value


        ' The non-centred path is chosen when the centring option is off. The Else branch centres
        ' the mark instead.
        If (Not My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_centrowany_value(SettingsFileWriter.ActiveSetNumber)) Then
            If (Not My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_SB_H_value(SettingsFileWriter.ActiveSetNumber)) Then
                ' When H1 is measured from the margin, the origin starts below the top margin, the
                ' mark band and Spad. It then moves down further for extra margin spacing and for
                ' a top strip.
                If My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_ml(SettingsFileWriter.ActiveSetNumber) Then '----------------GÓRA wirtualnego--------------------
                    CutOriginY = My.Settings.MarginesGorny + ImpositionHelper.MarkBandTopBottom + Spad
                    If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then
                        CutOriginY = CutOriginY + My.Forms.Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
                    End If
                    If (Form_Glowna.ButtonX_ZnacznikiPaski.Checked And My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value) Then
                        CutOriginY = CutOriginY + SettingsFileWriter.StripWidth + My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value
                    End If
                End If


                ' When H1 is not margin-relative, the stored H1 distance is used directly as the
                ' origin.
                If (My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_ml(SettingsFileWriter.ActiveSetNumber) = False) Then CutOriginY = My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_value(SettingsFileWriter.ActiveSetNumber)
                If (My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_mp(SettingsFileWriter.ActiveSetNumber)) Then
                    ' A margin-relative H2 makes the mark run from the origin down to the bottom
                    ' margin band. Example: paper height 450, bottom margin 10, band 5, Spad 3 and
                    ' origin 20 give a length of 412.
                    CutLengthY = Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value - My.Settings.MarginesDolny - ImpositionHelper.MarkBandTopBottom - Spad - CutOriginY
                    If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then

                        CutLengthY = CutLengthY - My.Forms.Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
                    End If
                End If
                ' Otherwise the mark ends H2 above the bottom edge of SheetHeight.
                If (My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_mp(SettingsFileWriter.ActiveSetNumber) = False) Then CutLengthY = SettingsFileWriter.SheetHeight - My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_value(SettingsFileWriter.ActiveSetNumber) - CutOriginY

                '---------------------------

            End If

            ' This block replaces any length set above with the fixed H value. The mark is then
            ' placed upward from the bottom, so its end is set first and the origin follows from
            ' it.
            If (Not My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_SB_H1_value(SettingsFileWriter.ActiveSetNumber)) Then
                CutLengthY = My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H_value(SettingsFileWriter.ActiveSetNumber)
                If (My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_mp(SettingsFileWriter.ActiveSetNumber)) Then
                    ' The origin is counted back from SheetHeight by half the paper height (after
                    ' MarginBottomA is removed), the band, Spad and the length, then shifted by
                    ' DI_Y_Nieparzysta. Extra margin spacing and a bottom strip move it further
                    ' up.
                    CutOriginY = SettingsFileWriter.SheetHeight - ((Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value - ImpositionHelper.MarginBottomA) / 2 + ImpositionHelper.MarkBandTopBottom + Spad) - CutLengthY + Form_Glowna.DI_Y_Nieparzysta.Value
                    If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then
                        CutOriginY = CutOriginY - My.Forms.Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
                    End If
                    If (Form_Glowna.ButtonX_ZnacznikiPaski.Checked And My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value) Then
                        CutOriginY = CutOriginY - SettingsFileWriter.StripWidth - My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value
                    End If
                End If
                ' When H2 is not margin-relative, the mark ends H2 above the bottom edge, so the
                ' origin equals SheetHeight minus H2 minus the length.
                If (My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_mp(SettingsFileWriter.ActiveSetNumber) = False) Then CutOriginY = SettingsFileWriter.SheetHeight - My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_value(SettingsFileWriter.ActiveSetNumber) - CutLengthY
            End If

            'DOL
            If (Not My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_SB_H2_value(SettingsFileWriter.ActiveSetNumber)) Then
                ' The origin uses the same top anchoring as the first block. The length, however,
                ' is always the fixed H value.
                If (My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_ml(SettingsFileWriter.ActiveSetNumber)) Then
                    CutOriginY = My.Settings.MarginesGorny + ImpositionHelper.MarkBandTopBottom + Spad
                    If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then

                        CutOriginY = CutOriginY + My.Forms.Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
                    End If
                    If (Form_Glowna.ButtonX_ZnacznikiPaski.Checked And My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value) Then
                        CutOriginY = CutOriginY + SettingsFileWriter.StripWidth + My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value

                    End If
                End If


                If Not (My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_ml(SettingsFileWriter.ActiveSetNumber)) Then
                    CutOriginY = My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_value(SettingsFileWriter.ActiveSetNumber)
                End If


                '---------------------------------------------

                CutLengthY = My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H_value(SettingsFileWriter.ActiveSetNumber)

            End If
        Else
            ' In centred mode the length is always the fixed H value.
            CutLengthY = My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_H_value(SettingsFileWriter.ActiveSetNumber)
            ' Centres the mark on SheetHeight. Example: SheetHeight 500 and length 40 give an origin
            ' of 230 before the offset is added.
            CutOriginY = SettingsFileWriter.SheetHeight / 2 - CutLengthY / 2 + Form_Glowna.DI_Y_Nieparzysta.Value
            ' A bottom strip moves the centre up by half of the strip plus its offset, and a top
            ' strip moves it down by the same amount. With both enabled, the two shifts cancel.
            If (Form_Glowna.ButtonX_ZnacznikiPaski.Checked And My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value) Then
                CutOriginY = CutOriginY - (SettingsFileWriter.StripWidth + My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) / 2

            End If
            If (Form_Glowna.ButtonX_ZnacznikiPaski.Checked And My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value) Then
                CutOriginY = CutOriginY + (SettingsFileWriter.StripWidth + My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) / 2
            End If
        End If

        ' The Y result is stored before the X stage reuses Spad and the Cut fields.
        MarkOriginY = CutOriginY
        MarkLengthY = CutLengthY

        '====================================================
        '        'ZNACZNIKI POD KĄTEM ROboczym !!!

        '====================================================
        If Form_Glowna.ButtonX_Obrot_0.Checked Then Spad = Form_Glowna.SpacingInput.Value
        ' The spacing inputs swap places for the X axis, mirroring the Y stage.
        If Form_Glowna.ButtonX_Obrot_90.Checked Then Spad = Form_Glowna.NUD_Sg_i.Value

        If (Not My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_SB_V_value(SettingsFileWriter.ActiveSetNumber)) Then
            ' The origin starts inside the right margin, band and Spad, then shifts by V2.
            ' Example: paper width 320, right margin 10, band 5, Spad 3 and V2 2 give 304. The
            ' length then runs to V1 short of the paper edge, so V1 4 gives 12.
            CutOriginX = Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value - My.Settings.MarginesPrawy - ImpositionHelper.MarkBandSide - Spad + My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_V2_value(SettingsFileWriter.ActiveSetNumber)

            CutLengthX = Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value - CutOriginX - My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_V1_value(SettingsFileWriter.ActiveSetNumber)
            ' The length grows by the same amount the origin moves left two steps below, so the
            ' right end stays where it was.
            If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then
                CutLengthX = CutLengthX + My.Forms.Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
            End If

            If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then
                CutOriginX = CutOriginX - My.Forms.Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
            End If

            ' The same pairing applies here: FoldTolerance moves the origin left and lengthens the
            ' mark, leaving the right end unchanged.
            If (Form_Glowna.ButtonX_ZnacznikiPaski.Checked And (My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value Or My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value Or My.Forms.Znaczniki_Paski.SB_PaseknaWycince.Value)) Then
                CutOriginX = CutOriginX - ImpositionHelper.FoldTolerance
            End If

            If (Form_Glowna.ButtonX_ZnacznikiPaski.Checked And (My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value Or My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value Or My.Forms.Znaczniki_Paski.SB_PaseknaWycince.Value)) Then
                CutLengthX = CutLengthX + ImpositionHelper.FoldTolerance
            End If

        End If


        'PRAWO
        If (Not (My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_SB_V1_value(SettingsFileWriter.ActiveSetNumber))) Then

            ' Same origin as the first X block, but with the fixed V length instead of a length
            ' that reaches toward the edge.
            CutOriginX = Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value - (My.Settings.MarginesPrawy + ImpositionHelper.MarkBandSide + Spad) + My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_V2_value(SettingsFileWriter.ActiveSetNumber)
            CutLengthX = My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_V_value(SettingsFileWriter.ActiveSetNumber)

            If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then
                CutOriginX = CutOriginX - My.Forms.Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
            End If


            If (Form_Glowna.ButtonX_ZnacznikiPaski.Checked And (My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value Or My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value Or My.Forms.Znaczniki_Paski.SB_PaseknaWycince.Value)) Then
                CutOriginX = CutOriginX - ImpositionHelper.FoldTolerance
            End If
        End If

        ' This block overrides the earlier X blocks by anchoring the mark V1 in from SheetWidth
        ' with the fixed V length.
        If (Not (My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_SB_V2_value(SettingsFileWriter.ActiveSetNumber))) Then
            CutLengthX = My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_V_value(SettingsFileWriter.ActiveSetNumber)
            ' The mark's right end sits at SheetWidth minus V1.
            CutOriginX = SettingsFileWriter.SheetWidth - My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_DI_V1_value(SettingsFileWriter.ActiveSetNumber) - CutLengthX
        End If


        MarkOriginX = CutOriginX
        ' MarkLengthX always runs from the origin to the paper width, whatever CutLengthX was set
        ' to.
        MarkLengthX = Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value - CutOriginX


    End Sub
End Class
End Namespace
