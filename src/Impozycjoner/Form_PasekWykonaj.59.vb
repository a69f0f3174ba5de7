' Computes where a top cut mark starts and how long it is, on both axes, from the Znaczniki_UCHIDA
' settings of the active settings set, the sheet and paper sizes, the margins and the switches on
' Form_Glowna. On the X axis a centred flag is checked first, and then the SB_H, SB_H1 and SB_H2
' flags each choose how the origin and length are anchored. The Y axis is chosen the same way by
' SB_V, SB_V1 and SB_V2. Results are written to the shared CutOriginX/Y and CutLengthX/Y fields
' and then copied into MarkOriginX/Y and MarkLengthX/Y, with Spad reassigned before each axis.
Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

#Region "Funkcje"
    ''' <summary>
    ''' The branches are separate If blocks, not ElseIf, so when several SB flags are False the last
    ''' matching block sets the value that is kept.
    ''' </summary>
    Sub RysujZnacznikWycinarkiTop_el1()
        ' For the X pass Spad takes SpacingInput at 0 degrees and NUD_Sg_i at 90; the Y pass below
        ' swaps them. If neither rotation button is checked, Spad keeps whatever value it already
        ' held.
        If Form_Glowna.ButtonX_Obrot_0.Checked = True Then Spad = Form_Glowna.SpacingInput.Value
        If Form_Glowna.ButtonX_Obrot_90.Checked = True Then Spad = Form_Glowna.NUD_Sg_i.Value

        If Znaczniki_UCHIDA.UCHIDA_1el_centrowany_value(SettingsExport.SettingsFileWriter.ActiveSetNumber) = False Then

            If Znaczniki_UCHIDA.UCHIDA_1el_SB_H_value(SettingsExport.SettingsFileWriter.ActiveSetNumber) = False Then

                ' The origin is anchored to the left margin: left margin 10, MarkBandSide 5 and
                ' Spad 3 give 18, plus the extra margin gap when margin marks are on.
                If Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_ml(SettingsExport.SettingsFileWriter.ActiveSetNumber) = True Then
                    CutOriginX = My.Settings.MarginesLewy + Imposition.ImpositionHelper.MarkBandSide + Spad
                    If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then CutOriginX = CutOriginX + Convert.ToSingle(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)
                End If

                ' Otherwise the origin is the fixed DI_H1 distance taken straight from the
                ' settings.
                If Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_ml(SettingsExport.SettingsFileWriter.ActiveSetNumber) = False Then CutOriginX = Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_value(SettingsExport.SettingsFileWriter.ActiveSetNumber)

                If Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_mp(SettingsExport.SettingsFileWriter.ActiveSetNumber) = True Then

                    If Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_ml(SettingsExport.SettingsFileWriter.ActiveSetNumber) = False Then
                        ' The length runs to the right margin band: paper width 330, right margin
                        ' 10, Spad 3, band 5 and origin 18 give 294.
                        CutLengthX = Convert.ToSingle(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value) - My.Settings.MarginesPrawy - Spad - Imposition.ImpositionHelper.MarkBandSide - CutOriginX
                        If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then CutLengthX = CutLengthX - Convert.ToSingle(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)
                    End If

                    If Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_ml(SettingsExport.SettingsFileWriter.ActiveSetNumber) = True Then
                        ' With both ends tied to margins the mark spans the gutter less a band and
                        ' a Spad on each side: gutter 300, band 5 and Spad 3 give 284. The extra
                        ' gap is likewise taken off twice.
                        CutLengthX = Imposition.ImpositionHelper.LeftGutterMm - Imposition.ImpositionHelper.MarkBandSide - Spad - Imposition.ImpositionHelper.MarkBandSide - Spad
                        If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then CutLengthX = CutLengthX - Convert.ToSingle(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value) - Convert.ToSingle(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)
                    End If

                End If

                ' The right end sits DI_H2 before SheetWidth.
                If Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_mp(SettingsExport.SettingsFileWriter.ActiveSetNumber) = False Then CutLengthX = SettingsExport.SettingsFileWriter.SheetWidth - Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_value(SettingsExport.SettingsFileWriter.ActiveSetNumber) - CutOriginX
            End If


            ' This block uses a fixed DI_H length anchored at the mark's right end.
            If Znaczniki_UCHIDA.UCHIDA_1el_SB_H1_value(SettingsExport.SettingsFileWriter.ActiveSetNumber) = False Then
                CutLengthX = Znaczniki_UCHIDA.UCHIDA_1el_DI_H_value(SettingsExport.SettingsFileWriter.ActiveSetNumber)

                If Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_mp(SettingsExport.SettingsFileWriter.ActiveSetNumber) = True Then

                    ' The fixed-length mark is right-aligned to the centred gutter's right edge.
                    ' Example: SheetWidth 330, width 330, gutter 300, gap 2, Spad 3, length 50,
                    ' offset 0 gives 330 - 20 - 50 = 260.
                    CutOriginX = SettingsExport.SettingsFileWriter.SheetWidth - ((Convert.ToSingle(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value) - Imposition.ImpositionHelper.LeftGutterMm) / 2 + Imposition.ImpositionHelper.MarkBandSide + Spad) - CutLengthX + Convert.ToSingle(Form_Glowna.DI_X_Nieparzysta.Value)
                    ' Margin marks pull the right-aligned mark left by the extra gap.
                    If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then CutOriginX = CutOriginX - Convert.ToSingle(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)
                End If


                ' The right end sits DI_H2 before SheetWidth: SheetWidth 330, DI_H2 10 and length
                ' 50 give origin 270.
                If Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_mp(SettingsExport.SettingsFileWriter.ActiveSetNumber) = False Then CutOriginX = SettingsExport.SettingsFileWriter.SheetWidth - Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_value(SettingsExport.SettingsFileWriter.ActiveSetNumber) - CutLengthX

            End If


            ' This block uses a fixed DI_H length anchored at the mark's left end.
            If Znaczniki_UCHIDA.UCHIDA_1el_SB_H2_value(SettingsExport.SettingsFileWriter.ActiveSetNumber) = False Then

                If Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_ml(SettingsExport.SettingsFileWriter.ActiveSetNumber) = True Then
                    ' The origin is the left edge of the centred gutter plus band and Spad: width
                    ' 330, gutter 300, band 5 and Spad 3 give 23.
                    CutOriginX = (Convert.ToSingle(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value) - Imposition.ImpositionHelper.LeftGutterMm) / 2 + Imposition.ImpositionHelper.MarkBandSide + Spad
                    If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then CutOriginX = CutOriginX + Convert.ToSingle(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)
                End If

                If Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_ml(SettingsExport.SettingsFileWriter.ActiveSetNumber) = False Then CutOriginX = Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_value(SettingsExport.SettingsFileWriter.ActiveSetNumber)

                CutLengthX = Znaczniki_UCHIDA.UCHIDA_1el_DI_H_value(SettingsExport.SettingsFileWriter.ActiveSetNumber)
            End If

        End If

        ' Centred mode ignores the SB_H flags and all margins and depends only on SheetWidth, DI_H
        ' and the offset.
        If Znaczniki_UCHIDA.UCHIDA_1el_centrowany_value(SettingsExport.SettingsFileWriter.ActiveSetNumber) = True Then
            CutLengthX = Znaczniki_UCHIDA.UCHIDA_1el_DI_H_value(SettingsExport.SettingsFileWriter.ActiveSetNumber)
            ' Example: SheetWidth 330, length 50 gives origin 140, before the DI_X_Nieparzysta
            ' offset.
            CutOriginX = (SettingsExport.SettingsFileWriter.SheetWidth / 2) - (CutLengthX / 2) + Form_Glowna.DI_X_Nieparzysta.Value
        End If

        ' The X result is copied here because the Y pass below reassigns Spad and the Cut fields
        ' for Y.
        MarkOriginX = CutOriginX
        MarkLengthX = CutLengthX


        ' Spad is swapped so the Y pass uses the spacing that runs down the sheet for this
        ' rotation.
        If Form_Glowna.ButtonX_Obrot_0.Checked = True Then Spad = Form_Glowna.NUD_Sg_i.Value
        If Form_Glowna.ButtonX_Obrot_90.Checked = True Then Spad = Form_Glowna.SpacingInput.Value
        ' The mark runs from DI_V1 to DI_V2 short of the top band edge: top margin 10, band 5,
        ' Spad 3, DI_V1 2 and DI_V2 1 give length 15.
        If Znaczniki_UCHIDA.UCHIDA_1el_SB_V_value(SettingsExport.SettingsFileWriter.ActiveSetNumber) = False Then

            CutOriginY = Znaczniki_UCHIDA.UCHIDA_1el_DI_V1_value(SettingsExport.SettingsFileWriter.ActiveSetNumber)
            CutLengthY = My.Settings.MarginesGorny + Imposition.ImpositionHelper.MarkBandTopBottom + Spad - CutOriginY - Znaczniki_UCHIDA.UCHIDA_1el_DI_V2_value(SettingsExport.SettingsFileWriter.ActiveSetNumber)
            If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then CutLengthY = CutLengthY + Convert.ToSingle(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)
            ' A top strip pushes the band edge down by StripWidth plus its offset, so the length
            ' grows by the same amount.
            If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True And Znaczniki_Paski.SB_PasekNaGorze.Value = True Then CutLengthY = CutLengthY + SettingsExport.SettingsFileWriter.StripWidth + Convert.ToSingle(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)


        End If

        ' A fixed DI_V length ends DI_V2 above the band edge: with the numbers above and DI_V 4,
        ' the origin is 18 - 4 - 1 = 13. The gap and the top strip move the origin, not the
        ' length.
        If Znaczniki_UCHIDA.UCHIDA_1el_SB_V1_value(SettingsExport.SettingsFileWriter.ActiveSetNumber) = False Then

            CutOriginY = My.Settings.MarginesGorny + Imposition.ImpositionHelper.MarkBandTopBottom + Spad - Znaczniki_UCHIDA.UCHIDA_1el_DI_V_value(SettingsExport.SettingsFileWriter.ActiveSetNumber) - Znaczniki_UCHIDA.UCHIDA_1el_DI_V2_value(SettingsExport.SettingsFileWriter.ActiveSetNumber)
            CutLengthY = Znaczniki_UCHIDA.UCHIDA_1el_DI_V_value(SettingsExport.SettingsFileWriter.ActiveSetNumber)
            If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then CutOriginY = CutOriginY + Convert.ToSingle(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)
            If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True And Znaczniki_Paski.SB_PasekNaGorze.Value = True Then CutOriginY = CutOriginY + SettingsExport.SettingsFileWriter.StripWidth + Convert.ToSingle(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)

        End If

        ' A fixed DI_V length starts at DI_V1, independent of margins and strips.
        If Znaczniki_UCHIDA.UCHIDA_1el_SB_V2_value(SettingsExport.SettingsFileWriter.ActiveSetNumber) = False Then

            CutOriginY = Znaczniki_UCHIDA.UCHIDA_1el_DI_V1_value(SettingsExport.SettingsFileWriter.ActiveSetNumber)
            CutLengthY = Znaczniki_UCHIDA.UCHIDA_1el_DI_V_value(SettingsExport.SettingsFileWriter.ActiveSetNumber)

        End If

        ' The mark's Y span starts at 0 and reaches the far end of the cut, so origin 2 and length
        ' 15 give 17.
        MarkOriginY = 0
        MarkLengthY = CutLengthY + CutOriginY
    End Sub
#End Region

End Class
End Namespace
