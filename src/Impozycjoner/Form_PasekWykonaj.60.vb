' Computes where a left-side cutter mark for one element starts and how long it runs, first along
' Y and then along X. It reads the UCHIDA options of the active settings set, the page margins,
' the rotation buttons and the optional margin and colour-strip marks. The Y pass writes
' CutOriginY and CutLengthY, which are then copied into MarkOriginY and MarkLengthY. The X pass
' writes CutOriginX and CutLengthX, from which MarkOriginX and MarkLengthX are derived at the end.
' Within each pass, later blocks overwrite earlier ones, so block order decides which option wins
' when several SB flags are False.
Imports Imposition
Imports SettingsExport

Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits Form

#Region "Pionowy Zaginacz"

    ''' <summary>
    ''' Spad is a shared field that this method assigns twice, so after the call it holds the value
    ''' chosen for the X pass, not the Y pass.
    ''' </summary>
    Sub RysujZnacznikWycinarkiLeft_el1()

        ' For Y, Spad comes from NUD_Sg_i at 0° and from SpacingInput at 90°, and the X pass swaps
        ' the two. If neither rotation button is checked, Spad keeps whatever it held before the
        ' call.
        If Form_Glowna.ButtonX_Obrot_0.Checked = True Then
            Spad = Form_Glowna.NUD_Sg_i.Value
        End If

        If Form_Glowna.ButtonX_Obrot_90.Checked = True Then
            Spad = Form_Glowna.SpacingInput.Value
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Left
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''


        '##################################
        'y1
        'Left Bottom

        If Znaczniki_UCHIDA.UCHIDA_1el_centrowany_value(SettingsFileWriter.ActiveSetNumber) = False Then

            If Znaczniki_UCHIDA.UCHIDA_1el_SB_H_value(SettingsFileWriter.ActiveSetNumber) = False Then

                ' In this branch DI_H1_ml picks how the bottom end is placed and DI_H2_mp picks
                ' how the top end is placed. Each pair of If blocks tests a flag and its negation,
                ' so exactly one of the four combinations runs.
                If Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_ml(SettingsFileWriter.ActiveSetNumber) Then

                    If Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_mp(SettingsFileWriter.ActiveSetNumber) Then

                        ' Top inset is MarginesGorny + Spad + MarkBandTopBottom, then pushed
                        ' further by the extra margin spacing and a top strip when those are on.
                        ' Example: margin 10, Spad 3, band 5 gives 18 before extras.
                        CutOriginY = My.Settings.MarginesGorny + Spad + ImpositionHelper.MarkBandTopBottom

                        If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then
                            CutOriginY = CutOriginY + Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
                        End If

                        If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True And
                            Znaczniki_Paski.SB_PasekNaGorze.Value = True Then
                            ' A top colour bar takes StripWidth plus its offset, so the mark
                            ' starts past the bar.
                            CutOriginY = CutOriginY + SettingsFileWriter.StripWidth + Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value
                        End If


                        ' MarkBandTopBottom and Spad are each subtracted twice from TopGutterMm,
                        ' and the extra spacing twice below. Example: gutter 60, band 5, Spad 3
                        ' gives 44.
                        CutLengthY = ImpositionHelper.TopGutterMm - ImpositionHelper.MarkBandTopBottom - Spad - ImpositionHelper.MarkBandTopBottom - Spad

                        If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then
                            CutLengthY = CutLengthY - Znaczniki_Marginesy.nud_OdstepDodatkowy.Value - Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
                        End If


                    End If


                    If Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_mp(SettingsFileWriter.ActiveSetNumber) = False Then

                        ' Top end is fixed at DI_H2, and the mark runs down to
                        ' NUD_RPapieru_Wys_Cyfra less band, Spad and MarginesDolny. Example:
                        ' height 320, band 5, Spad 3, bottom 10, DI_H2 20 gives 282. CDec keeps
                        ' the subtraction in Decimal alongside the control values.
                        CutOriginY = Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_value(SettingsFileWriter.ActiveSetNumber)

                        CutLengthY = (Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value - CDec(ImpositionHelper.MarkBandTopBottom)) - Spad - My.Settings.MarginesDolny - CutOriginY
                        If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then
                            CutLengthY = CutLengthY - Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
                        End If

                    End If


                End If


                If Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_ml(SettingsFileWriter.ActiveSetNumber) = False Then

                    If Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_mp(SettingsFileWriter.ActiveSetNumber) Then

                        CutOriginY = My.Settings.MarginesGorny + Spad + ImpositionHelper.MarkBandTopBottom
                        If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then
                            CutOriginY = CutOriginY + Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
                        End If

                        If (Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True And
                            Znaczniki_Paski.SB_PasekNaGorze.Value = True) Then
                            CutOriginY = CutOriginY + SettingsFileWriter.StripWidth + Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value
                        End If


                        ' Here the bottom end is DI_H1 short of NUD_RPapieru_Wys_Cyfra, with no
                        ' margin or spacing term. Example: height 320, DI_H1 15, origin 18 gives
                        ' 287.
                        CutLengthY = Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value - Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_value(SettingsFileWriter.ActiveSetNumber) - CutOriginY
                    End If


                    If Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_mp(SettingsFileWriter.ActiveSetNumber) = False Then

                        CutOriginY = Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_value(SettingsFileWriter.ActiveSetNumber)

                        ' Both ends are fixed offsets, from DI_H2 down to DI_H1 short of the paper
                        ' height, with no margin, Spad or strip terms.
                        CutLengthY = Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value - Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_value(SettingsFileWriter.ActiveSetNumber) - CutOriginY

                    End If


                End If

            End If
            ''##################################
            'y2
            'Left Top
            If Znaczniki_UCHIDA.UCHIDA_1el_SB_H1_value(SettingsFileWriter.ActiveSetNumber) = False Then

                ' Replaces anything set above with a fixed length DI_H anchored at the top end.
                ' When SB_H and SB_H1 are both False, only this result survives.
                CutLengthY = Znaczniki_UCHIDA.UCHIDA_1el_DI_H_value(SettingsFileWriter.ActiveSetNumber)

                If Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_mp(SettingsFileWriter.ActiveSetNumber) = True Then

                    CutOriginY = My.Settings.MarginesGorny + ImpositionHelper.MarkBandTopBottom + Spad

                    ' The strip is added before the extra spacing here, unlike above, but the sum
                    ' is the same.
                    If (Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True And Znaczniki_Paski.SB_PasekNaGorze.Value = True) Then
                        CutOriginY = CutOriginY + SettingsFileWriter.StripWidth + Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value

                    End If

                    If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then
                        CutOriginY = CutOriginY + Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
                    End If
                End If

                If Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_mp(SettingsFileWriter.ActiveSetNumber) = False Then
                    CutOriginY = Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_value(SettingsFileWriter.ActiveSetNumber)
                End If

            End If

            ''##################################################################################################
            ''##################################################################################################
            'y1
            'Right Bottom
            'y2
            'Right Top
            If Znaczniki_UCHIDA.UCHIDA_1el_SB_H2_value(SettingsFileWriter.ActiveSetNumber) = False Then
                ' Anchors the mark at the bottom end and overrides both earlier blocks. Unlike the
                ' paper-height control used above, this branch measures from SheetHeight.
                If Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_ml(SettingsFileWriter.ActiveSetNumber) = True Then

                    ' Insets from the far edge SheetHeight by the bottom margin, offset and bleed,
                    ' less the mark length, so the mark ends at that inset.
                    CutOriginY = SettingsFileWriter.SheetHeight - (My.Settings.MarginesDolny + ImpositionHelper.MarkBandTopBottom + Spad) - Znaczniki_UCHIDA.UCHIDA_1el_DI_H_value(SettingsFileWriter.ActiveSetNumber)

                    ' Extra spacing and a bottom strip subtract from the origin while the length
                    ' stays DI_H, so the whole mark moves away from the bottom edge.
                    If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then
                        CutOriginY = CutOriginY - Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
                    End If
                    If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True And Znaczniki_Paski.SB_PasekNaDole.Value = True Then
                        CutOriginY = CutOriginY - SettingsFileWriter.StripWidth - Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value

                    End If

                End If
                If Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_ml(SettingsFileWriter.ActiveSetNumber) = False Then
                    ' Without the margin-linked option, the mark ends DI_H1 before SheetHeight.
                    CutOriginY = SettingsFileWriter.SheetHeight - Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_value(SettingsFileWriter.ActiveSetNumber) - Znaczniki_UCHIDA.UCHIDA_1el_DI_H_value(SettingsFileWriter.ActiveSetNumber)

                End If
                ' Because the origin already subtracted DI_H, origin plus length lands exactly on
                ' the inset. Example: SheetHeight 700, margin 10, band 5, Spad 3, DI_H 20 gives
                ' origin 662 and end 682.
                CutLengthY = Znaczniki_UCHIDA.UCHIDA_1el_DI_H_value(SettingsFileWriter.ActiveSetNumber)

            End If

        Else

            'centered
            CutLengthY = Znaczniki_UCHIDA.UCHIDA_1el_DI_H_value(SettingsFileWriter.ActiveSetNumber)
            ' Centres the mark on SheetHeight plus the odd-page shift. Example: SheetHeight 700,
            ' length 20, shift 0 gives 340.
            CutOriginY = SettingsFileWriter.SheetHeight / 2 - CutLengthY / 2 + Form_Glowna.DI_Y_Nieparzysta.Value

            ' A bottom strip shifts the centred mark by minus half of StripWidth plus offset, and
            ' a top strip by plus half, so with both on the shifts cancel. Example: StripWidth 6,
            ' offset 2 shifts by 4.
            If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True And Znaczniki_Paski.SB_PasekNaDole.Value = True Then
                CutOriginY = CutOriginY - (SettingsFileWriter.StripWidth + Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) / 2
            End If
            If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True And Znaczniki_Paski.SB_PasekNaGorze.Value = True Then
                CutOriginY = CutOriginY + (SettingsFileWriter.StripWidth + Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) / 2
            End If

        End If


        ' If not centred and none of SB_H, SB_H1, SB_H2 is False, the copied values are whatever
        ' CutOriginY and CutLengthY held before the call.
        MarkOriginY = CutOriginY
        MarkLengthY = CutLengthY

        '################################################################################################
        '################################################################################################
        'pionowy zginacz
        '################################################################################################
        '################################################################################################

        If Form_Glowna.ButtonX_Obrot_0.Checked = True Then
            ' Spad is swapped here: SpacingInput at 0°, NUD_Sg_i at 90°.
            Spad = Form_Glowna.SpacingInput.Value
        End If
        If Form_Glowna.ButtonX_Obrot_90.Checked = True Then
            Spad = Form_Glowna.NUD_Sg_i.Value
        End If


        If Znaczniki_UCHIDA.UCHIDA_1el_SB_V_value(SettingsFileWriter.ActiveSetNumber) = False Then


            ' Runs from DI_V1 to a point DI_V2 short of MarginesLewy + MarkBandSide + Spad.
            ' Example: margin 10, band 5, Spad 3, DI_V1 2, DI_V2 1 gives length 15, ending at 17.
            CutOriginX = Znaczniki_UCHIDA.UCHIDA_1el_DI_V1_value(SettingsFileWriter.ActiveSetNumber)

            CutLengthX = My.Settings.MarginesLewy + ImpositionHelper.MarkBandSide + Spad - CutOriginX - Znaczniki_UCHIDA.UCHIDA_1el_DI_V2_value(SettingsFileWriter.ActiveSetNumber)

            If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then
                ' Extra spacing and FoldTolerance lengthen the mark at its inner end while its
                ' start at DI_V1 stays put.
                CutLengthX = CutLengthX + Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
            End If


            ' Any of the three strip positions triggers the tolerance, but only when the strips
            ' button is checked, since the Or terms are grouped.
            If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True And (Znaczniki_Paski.SB_PasekNaDole.Value = True Or
                                                          Znaczniki_Paski.SB_PasekNaGorze.Value = True Or
                                                          Znaczniki_Paski.SB_PaseknaWycince.Value = True) Then
                CutLengthX = CutLengthX + ImpositionHelper.FoldTolerance
            End If


        End If

        'SB_V1
        If Znaczniki_UCHIDA.UCHIDA_1el_SB_V1_value(SettingsFileWriter.ActiveSetNumber) = False Then


            ' Fixed length DI_V ending DI_V2 short of the same inner edge, overriding the SB_V
            ' result. Example with the numbers above and DI_V 8: origin 9, end 17.
            CutOriginX = My.Settings.MarginesLewy + ImpositionHelper.MarkBandSide + Spad - Znaczniki_UCHIDA.UCHIDA_1el_DI_V_value(SettingsFileWriter.ActiveSetNumber) - Znaczniki_UCHIDA.UCHIDA_1el_DI_V2_value(SettingsFileWriter.ActiveSetNumber)

            CutLengthX = Znaczniki_UCHIDA.UCHIDA_1el_DI_V_value(SettingsFileWriter.ActiveSetNumber)

            If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then
                ' Here the extras shift the origin instead of lengthening the mark, moving the
                ' whole mark inward.
                CutOriginX = CutOriginX + Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
            End If
            If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True And (Znaczniki_Paski.SB_PasekNaDole.Value = True Or
                                                          Znaczniki_Paski.SB_PasekNaGorze.Value = True Or
                                                          Znaczniki_Paski.SB_PaseknaWycince.Value = True) Then
                CutOriginX = CutOriginX + ImpositionHelper.FoldTolerance


            End If


        End If

        'SB_V2 prawy
        If Znaczniki_UCHIDA.UCHIDA_1el_SB_V2_value(SettingsFileWriter.ActiveSetNumber) = False Then
            ' Both values are fixed, with no margin or strip terms, overriding SB_V and SB_V1. If
            ' none of the three SB_V flags is False, CutOriginX and CutLengthX keep their earlier
            ' values.
            CutOriginX = Znaczniki_UCHIDA.UCHIDA_1el_DI_V1_value(SettingsFileWriter.ActiveSetNumber)
            CutLengthX = Znaczniki_UCHIDA.UCHIDA_1el_DI_V_value(SettingsFileWriter.ActiveSetNumber)


        End If




        ' The X mark always starts at 0 and reaches the far end of the cut segment. Example:
        ' origin 2, length 15 gives MarkLengthX 17.
        MarkOriginX = 0
        MarkLengthX = CutLengthX + CutOriginX


    End Sub
#End Region

End Class
End Namespace
