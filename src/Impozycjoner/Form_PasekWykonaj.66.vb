' Computes where the right-side cutter mark goes in the two-element layout. It writes a cut
' rectangle (CutOriginY, CutLengthY, CutOriginX, CutLengthX) and a mark rectangle derived from it
' into fields held outside the method. Settings come from Form_Glowna controls, the marker option
' forms and per-set arrays in Znaczniki_UCHIDA, each indexed by the active set number. The
' vertical span is computed first with one spacing as Spad and copied to the mark. Spad is then
' switched to the other spacing for the horizontal span.
Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Spad stays changed after the call and on exit holds the horizontal-axis spacing. If neither
    ''' rotation button is checked, Spad is not assigned, and its previous value is used for both
    ''' axes.
    ''' </summary>
    Public Sub RysujZnacznikWycinarkiRight_el2()

        'spad

        If Form_Glowna.ButtonX_Obrot_0.Checked = True Then
            Spad = CSng(Form_Glowna.NUD_Sg_i.Value)
        End If
        If Form_Glowna.ButtonX_Obrot_90.Checked = True Then
            Spad = CSng(Form_Glowna.SpacingInput.Value)
        End If


        ' When not centered, the blocks below test SB_H, SB_H1 and SB_H2 separately and in this
        ' order. If more than one is False, the last one overwrites what the earlier ones
        ' assigned. If all are True, CutOriginY and CutLengthY keep their earlier values.
        If Znaczniki_UCHIDA.UCHIDA_2el_centrowany_value(SettingsExport.SettingsFileWriter.ActiveSetNumber) = False Then
            If Znaczniki_UCHIDA.UCHIDA_2el_SB_H_value(SettingsExport.SettingsFileWriter.ActiveSetNumber) = False Then
                ' The origin is measured from the top: top margin, mark band and Spad, plus extra
                ' spacing and a top strip (width plus offset) when enabled. Example: margin 10,
                ' band 5 and Spad 3 give 18, and a top strip of width 5 with offset 3 makes it 26.
                If Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_ml(SettingsExport.SettingsFileWriter.ActiveSetNumber) = True Then
                    CutOriginY = My.Settings.MarginesGorny + Imposition.ImpositionHelper.MarkBandTopBottom
                    CutOriginY = CutOriginY + Spad
                    If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then
                        CutOriginY = CutOriginY + CSng(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)
                    End If
                    If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True And Znaczniki_Paski.SB_PasekNaGorze.Value = True Then
                        CutOriginY = CutOriginY + SettingsExport.SettingsFileWriter.StripWidth + CSng(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)
                    End If
                End If
                If Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_ml(SettingsExport.SettingsFileWriter.ActiveSetNumber) = False Then
                    ' Otherwise the origin is taken directly from the stored H1 value.
                    CutOriginY = Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_value(SettingsExport.SettingsFileWriter.ActiveSetNumber)
                End If

                If Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_mp(SettingsExport.SettingsFileWriter.ActiveSetNumber) = True Then
                    ' The length runs down to paper height minus bottom margin, band and Spad,
                    ' less the origin. Extra spacing is subtracted again so the gap appears at the
                    ' bottom too. Example: height 450, margin 10, band 5, Spad 3 and origin 18
                    ' give 414.
                    CutLengthY = CSng(Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value) - My.Settings.MarginesDolny - Imposition.ImpositionHelper.MarkBandTopBottom - Spad - CutOriginY
                    If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then
                        CutLengthY = CutLengthY - CSng(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)
                    End If
                End If
                If Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_mp(SettingsExport.SettingsFileWriter.ActiveSetNumber) = False Then
                    ' The far end is fixed at SheetHeight minus H2, and the length is whatever is
                    ' left after the origin.
                    CutLengthY = SettingsExport.SettingsFileWriter.SheetHeight - Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_value(SettingsExport.SettingsFileWriter.ActiveSetNumber) - CutOriginY
                End If
            End If
            If Znaczniki_UCHIDA.UCHIDA_2el_SB_H1_value(SettingsExport.SettingsFileWriter.ActiveSetNumber) = False Then
                ' In this fixed-length variant, the length is the stored H value and the origin is
                ' worked back from the bottom end.
                CutLengthY = Znaczniki_UCHIDA.UCHIDA_2el_DI_H_value(SettingsExport.SettingsFileWriter.ActiveSetNumber)
                If Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_mp(SettingsExport.SettingsFileWriter.ActiveSetNumber) = True Then
                    ' The far end lands at SheetHeight minus half of (height minus MarginBottomA),
                    ' offset and Spad, shifted by DI_Y_Nieparzysta.
                    CutOriginY = SettingsExport.SettingsFileWriter.SheetHeight - ((CSng(Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value) - Imposition.ImpositionHelper.MarginBottomA) / 2 + Imposition.ImpositionHelper.MarkBandTopBottom + Spad) - CutLengthY + CSng(Form_Glowna.DI_Y_Nieparzysta.Value)
                    If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then
                        ' Because the length stays fixed, extra spacing and a bottom strip move
                        ' the whole mark up rather than shortening it.
                        CutOriginY = CutOriginY - CSng(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)
                    End If
                    If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True And Znaczniki_Paski.SB_PasekNaDole.Value = True Then
                        CutOriginY = CutOriginY - SettingsExport.SettingsFileWriter.StripWidth - CSng(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)
                    End If
                End If

                If Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_mp(SettingsExport.SettingsFileWriter.ActiveSetNumber) = False Then
                    CutOriginY = SettingsExport.SettingsFileWriter.SheetHeight - Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_value(SettingsExport.SettingsFileWriter.ActiveSetNumber) - CutLengthY
                End If


            End If

            If Znaczniki_UCHIDA.UCHIDA_2el_SB_H2_value(SettingsExport.SettingsFileWriter.ActiveSetNumber) = False Then
                ' The origin rules match the SB_H branch, but the length is the fixed H value
                ' instead of running to the bottom.
                If Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_ml(SettingsExport.SettingsFileWriter.ActiveSetNumber) = True Then
                    CutOriginY = My.Settings.MarginesGorny + Imposition.ImpositionHelper.MarkBandTopBottom
                    CutOriginY = CutOriginY + Spad
                    If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then
                        CutOriginY = CutOriginY + CSng(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)
                    End If
                    If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True And Znaczniki_Paski.SB_PasekNaGorze.Value = True Then
                        CutOriginY = CutOriginY + SettingsExport.SettingsFileWriter.StripWidth + CSng(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)
                    End If
                End If
                If Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_ml(SettingsExport.SettingsFileWriter.ActiveSetNumber) = False Then
                    CutOriginY = Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_value(SettingsExport.SettingsFileWriter.ActiveSetNumber)
                End If
                CutLengthY = Znaczniki_UCHIDA.UCHIDA_2el_DI_H_value(SettingsExport.SettingsFileWriter.ActiveSetNumber)

            End If

        End If

        ' Example: with SheetHeight 700 and length 100, the origin is 350 - 50 = 300. A bottom
        ' strip with StripWidth 5 and offset 3 moves it by 4.
        If Znaczniki_UCHIDA.UCHIDA_2el_centrowany_value(SettingsExport.SettingsFileWriter.ActiveSetNumber) = True Then
            CutLengthY = Znaczniki_UCHIDA.UCHIDA_2el_DI_H_value(SettingsExport.SettingsFileWriter.ActiveSetNumber)
            CutOriginY = (SettingsExport.SettingsFileWriter.SheetHeight / 2) - (CutLengthY / 2) + CSng(Form_Glowna.DI_Y_Nieparzysta.Value)
            ' Strips shift the centered mark by half their width plus offset: a bottom strip moves
            ' it up and a top strip moves it down. With both on, the two shifts cancel.
            If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True And Znaczniki_Paski.SB_PasekNaDole.Value = True Then
                CutOriginY = CutOriginY - (SettingsExport.SettingsFileWriter.StripWidth + CSng(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)) / 2
            End If
            If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True And Znaczniki_Paski.SB_PasekNaGorze.Value = True Then
                CutOriginY = CutOriginY + (SettingsExport.SettingsFileWriter.StripWidth + CSng(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)) / 2
            End If
        End If


        ' The mark uses the same vertical span as the cut; only its horizontal extent differs.
        MarkOriginY = CutOriginY
        MarkLengthY = CutLengthY
        ' Spad switches to the other spacing for the horizontal axis: rotation 0 now uses
        ' SpacingInput and rotation 90 uses NUD_Sg_i.
        If Form_Glowna.ButtonX_Obrot_0.Checked = True Then
            Spad = CSng(Form_Glowna.SpacingInput.Value)
        End If
        If Form_Glowna.ButtonX_Obrot_90.Checked = True Then
            Spad = CSng(Form_Glowna.NUD_Sg_i.Value)
        End If


        ' The horizontal blocks follow the vertical pattern: SB_V, SB_V1 and SB_V2 are tested in
        ' order, and a later False branch overwrites an earlier one. If all are True, CutOriginX
        ' and CutLengthX keep their earlier values.
        If Znaczniki_UCHIDA.UCHIDA_2el_SB_V_value(SettingsExport.SettingsFileWriter.ActiveSetNumber) = False Then
            ' The origin sits inside the right margin, band and Spad, moved right by V2, and the
            ' length reaches to paper width minus V1. Example: width 320, margin 5, band 10, Spad
            ' 3 and V2 2 give origin 304. With V1 4 the length is 12, ending at 316.
            CutOriginX = CSng(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value) - My.Settings.MarginesPrawy - Imposition.ImpositionHelper.MarkBandSide - Spad + Znaczniki_UCHIDA.UCHIDA_2el_DI_V2_value(SettingsExport.SettingsFileWriter.ActiveSetNumber)
            CutLengthX = CSng(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value) - CutOriginX - Znaczniki_UCHIDA.UCHIDA_2el_DI_V1_value(SettingsExport.SettingsFileWriter.ActiveSetNumber)
            ' Extra spacing and the fold tolerance are each added to the length and subtracted
            ' from the origin. The right end therefore stays at width minus V1 and the span grows
            ' leftward; spacing 2 gives origin 302 and length 14.
            If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then
                CutLengthX = CutLengthX + CSng(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)
            End If
            If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then
                CutOriginX = CutOriginX - CSng(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)
            End If
            If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True And (Znaczniki_Paski.SB_PasekNaDole.Value = True Or Znaczniki_Paski.SB_PasekNaGorze.Value = True Or Znaczniki_Paski.SB_PaseknaWycince.Value = True) Then
                CutOriginX = CutOriginX - Imposition.ImpositionHelper.FoldTolerance
            End If
            If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True And (Znaczniki_Paski.SB_PasekNaDole.Value = True Or Znaczniki_Paski.SB_PasekNaGorze.Value = True Or Znaczniki_Paski.SB_PaseknaWycince.Value = True) Then
                CutLengthX = CutLengthX + Imposition.ImpositionHelper.FoldTolerance
            End If
        End If


        If Znaczniki_UCHIDA.UCHIDA_2el_SB_V1_value(SettingsExport.SettingsFileWriter.ActiveSetNumber) = False Then
            CutOriginX = CSng(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value) - (My.Settings.MarginesPrawy + Imposition.ImpositionHelper.MarkBandSide + Spad) + Znaczniki_UCHIDA.UCHIDA_2el_DI_V2_value(SettingsExport.SettingsFileWriter.ActiveSetNumber)
            ' Here the length is fixed, so extra spacing and fold tolerance only move the origin
            ' left, shifting the whole span including its right end.
            CutLengthX = Znaczniki_UCHIDA.UCHIDA_2el_DI_V_value(SettingsExport.SettingsFileWriter.ActiveSetNumber)
            If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then
                CutOriginX = CutOriginX - CSng(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)
            End If

            If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True And (Znaczniki_Paski.SB_PasekNaDole.Value = True Or Znaczniki_Paski.SB_PasekNaGorze.Value = True Or Znaczniki_Paski.SB_PaseknaWycince.Value = True) Then
                CutOriginX = CutOriginX - Imposition.ImpositionHelper.FoldTolerance
            End If

        End If

        ' The right end is fixed at SheetWidth - V1, whatever the length is.
        If Znaczniki_UCHIDA.UCHIDA_2el_SB_V2_value(SettingsExport.SettingsFileWriter.ActiveSetNumber) = False Then
            CutLengthX = Znaczniki_UCHIDA.UCHIDA_2el_DI_V_value(SettingsExport.SettingsFileWriter.ActiveSetNumber)
            ' Unlike the other horizontal branches, this one measures from SheetWidth rather than
            ' from the paper-width control.
            CutOriginX = SettingsExport.SettingsFileWriter.SheetWidth - Znaczniki_UCHIDA.UCHIDA_2el_DI_V1_value(SettingsExport.SettingsFileWriter.ActiveSetNumber) - CutLengthX
        End If

        MarkOriginX = CutOriginX
        ' The mark runs from the cut origin to the paper's right edge wherever the cut ends; with
        ' width 320 and origin 302, its length is 18.
        MarkLengthX = CSng(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value) - CutOriginX
    End Sub

End Class
End Namespace
