' Works out where a bottom cutter mark for a two-element layout starts and how long it is, first
' along X and then along Y. The inputs are the active settings set, paper size and offset controls
' on Form_Glowna, My.Settings margins and ImpositionHelper band widths. Results go into the shared
' CutOriginX/CutLengthX/CutOriginY/CutLengthY fields and are then copied into the Mark* fields.
' Each axis is decided by a chain of separate If blocks, so when several flags are False the last
' matching block sets the final value. Spad is reloaded before each axis from a different input.
Imports SettingsExport
Imports Imposition

Namespace Impozycjoner
Partial Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    Public Sub RysujZnacznikWycinarkiBottom_el2()

        If Form_Glowna.ButtonX_Obrot_0.Checked Then Spad = CSng(Form_Glowna.SpacingInput.Value)
        If Form_Glowna.ButtonX_Obrot_90.Checked Then Spad = CSng(Form_Glowna.NUD_Sg_i.Value)


        ' These blocks are not mutually exclusive: SB_H, SB_H1 and SB_H2 are tested one after
        ' another, so a later False flag overwrites the X values written by an earlier one.
        If Not Znaczniki_UCHIDA.UCHIDA_2el_centrowany_value(SettingsFileWriter.ActiveSetNumber) Then
            If Not Znaczniki_UCHIDA.UCHIDA_2el_SB_H_value(SettingsFileWriter.ActiveSetNumber) Then
                If Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_ml(SettingsFileWriter.ActiveSetNumber) Then
                    If Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_mp(SettingsFileWriter.ActiveSetNumber) Then
                        ' The start sits inside the left margin, Spad and the side mark band, and
                        ' is pushed further right when margin marks are on.
                        CutOriginX = My.Settings.MarginesLewy + Spad + ImpositionHelper.MarkBandSide
                        If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then
                            CutOriginX = CutOriginX + CSng(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)
                        End If
                        CutLengthX = CSng(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value) - My.Settings.MarginesPrawy - Spad - ImpositionHelper.MarkBandSide - CutOriginX
                        If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then
                            CutLengthX = CutLengthX - CSng(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)
                        End If
                    End If
                    If Not Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_mp(SettingsFileWriter.ActiveSetNumber) Then
                        ' When H2 is not in margin mode, the start is the stored H2 distance
                        ' itself, with no margin or band terms.
                        CutOriginX = Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_value(SettingsFileWriter.ActiveSetNumber)
                        CutLengthX = CSng(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value) - My.Settings.MarginesPrawy - Spad - ImpositionHelper.MarkBandSide - CutOriginX
                        If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then
                            CutLengthX = CutLengthX - CSng(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)
                        End If
                    End If
                End If

                If Not Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_ml(SettingsFileWriter.ActiveSetNumber) Then
                    If Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_mp(SettingsFileWriter.ActiveSetNumber) Then
                        CutOriginX = My.Settings.MarginesLewy + Spad + ImpositionHelper.MarkBandSide
                        If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then
                            CutOriginX = CutOriginX + CSng(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)
                        End If
                        ' Here the length takes off the stored H1 distance and the left-side terms
                        ' instead of the right margin.
                        CutLengthX = CSng(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value) - Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_value(SettingsFileWriter.ActiveSetNumber) - My.Settings.MarginesLewy - Spad - ImpositionHelper.MarkBandSide
                        If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then
                            CutLengthX = CutLengthX - CSng(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)
                        End If
                    End If
                    If Not Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_mp(SettingsFileWriter.ActiveSetNumber) Then
                        CutOriginX = Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_value(SettingsFileWriter.ActiveSetNumber)
                        ' Both ends come from stored distances, so no margin offset is applied in
                        ' this case.
                        CutLengthX = CSng(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value) - Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_value(SettingsFileWriter.ActiveSetNumber) - CutOriginX
                    End If
                End If
            End If

            ' The length is the fixed H value. In margin mode the start is half of the paper width
            ' minus LeftGutterMm, plus band, Spad and the odd-page X offset. For example,
            ' (320-20)/2 + 10 + 3 + 0 = 163.
            If Not Znaczniki_UCHIDA.UCHIDA_2el_SB_H1_value(SettingsFileWriter.ActiveSetNumber) Then
                CutLengthX = Znaczniki_UCHIDA.UCHIDA_2el_DI_H_value(SettingsFileWriter.ActiveSetNumber)
                If Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_mp(SettingsFileWriter.ActiveSetNumber) Then
                    CutOriginX = (CSng(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value) - ImpositionHelper.LeftGutterMm) / 2 + ImpositionHelper.MarkBandSide + Spad + CSng(Form_Glowna.DI_X_Nieparzysta.Value)
                    If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then
                        CutOriginX = CutOriginX + CSng(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)
                    End If
                End If
                If Not Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_mp(SettingsFileWriter.ActiveSetNumber) Then
                    CutOriginX = Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_value(SettingsFileWriter.ActiveSetNumber)
                End If
            End If

            If Not Znaczniki_UCHIDA.UCHIDA_2el_SB_H2_value(SettingsFileWriter.ActiveSetNumber) Then
                CutLengthX = Znaczniki_UCHIDA.UCHIDA_2el_DI_H_value(SettingsFileWriter.ActiveSetNumber)
                If Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_ml(SettingsFileWriter.ActiveSetNumber) Then
                    CutOriginX = SettingsFileWriter.SheetWidth - (CSng(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value) - ImpositionHelper.LeftGutterMm) / 2 - ImpositionHelper.MarkBandSide - Spad - CutLengthX
                    If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then
                        CutOriginX = CutOriginX - CSng(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)
                    End If
                End If
                If Not Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_ml(SettingsFileWriter.ActiveSetNumber) Then
                    CutOriginX = SettingsFileWriter.SheetWidth - Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_value(SettingsFileWriter.ActiveSetNumber) - Znaczniki_UCHIDA.UCHIDA_2el_DI_H_value(SettingsFileWriter.ActiveSetNumber)
                End If
                CutLengthX = Znaczniki_UCHIDA.UCHIDA_2el_DI_H_value(SettingsFileWriter.ActiveSetNumber)
            End If
        Else
            ' In centred mode the mark is centred on half of SheetWidth. For example, SheetWidth
            ' 700, length 100 and offset 0 give a mark running from 300 to 400.
            CutLengthX = Znaczniki_UCHIDA.UCHIDA_2el_DI_H_value(SettingsFileWriter.ActiveSetNumber)
            CutOriginX = SettingsFileWriter.SheetWidth / 2 - CutLengthX / 2 + CSng(Form_Glowna.DI_X_Nieparzysta.Value)
        End If
        ' The X results are published before the Y pass reuses Spad and the Cut* fields.
        MarkOriginX = CutOriginX
        MarkLengthX = CutLengthX


        If Form_Glowna.ButtonX_Obrot_0.Checked Then Spad = CSng(Form_Glowna.NUD_Sg_i.Value)
        If Form_Glowna.ButtonX_Obrot_90.Checked Then Spad = CSng(Form_Glowna.SpacingInput.Value)
        If Not Znaczniki_UCHIDA.UCHIDA_2el_SB_V_value(SettingsFileWriter.ActiveSetNumber) Then
            ' The Y start lies the stored V1 distance below the paper height.
            CutOriginY = CSng(Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value) - Znaczniki_UCHIDA.UCHIDA_2el_DI_V1_value(SettingsFileWriter.ActiveSetNumber)
            CutLengthY = -(My.Settings.MarginesDolny + ImpositionHelper.MarkBandTopBottom + Spad) + Znaczniki_UCHIDA.UCHIDA_2el_DI_V2_value(SettingsFileWriter.ActiveSetNumber) + Znaczniki_UCHIDA.UCHIDA_2el_DI_V1_value(SettingsFileWriter.ActiveSetNumber)
            If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then
                CutLengthY = CutLengthY - CSng(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)
            End If
            ' With the colour bar at the bottom, the mark is shortened by the bar's StripWidth
            ' plus its offset so it stops clear of the bar.
            If Form_Glowna.ButtonX_ZnacznikiPaski.Checked And Znaczniki_Paski.SB_PasekNaDole.Value Then
                ' With the colour bar at the bottom, this shortens the mark by the bar's
                ' StripWidth plus its offset.
                CutLengthY = CutLengthY - SettingsFileWriter.StripWidth - CSng(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)
            End If
        End If
        If Not Znaczniki_UCHIDA.UCHIDA_2el_SB_V1_value(SettingsFileWriter.ActiveSetNumber) Then
            ' DI_V is subtracted and then added, so it cancels. The start is therefore height -
            ' (bottom margin + band + Spad - V2). For example, 450 - (5+10+3-20) = 452, before the
            ' odd-page Y offset.
            CutOriginY = CSng(Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value) - (My.Settings.MarginesDolny + ImpositionHelper.MarkBandTopBottom + Spad - Znaczniki_UCHIDA.UCHIDA_2el_DI_V_value(SettingsFileWriter.ActiveSetNumber) - Znaczniki_UCHIDA.UCHIDA_2el_DI_V2_value(SettingsFileWriter.ActiveSetNumber) + Znaczniki_UCHIDA.UCHIDA_2el_DI_V_value(SettingsFileWriter.ActiveSetNumber))
            CutOriginY = CutOriginY + CSng(Form_Glowna.DI_Y_Nieparzysta.Value)
            CutLengthY = Znaczniki_UCHIDA.UCHIDA_2el_DI_V_value(SettingsFileWriter.ActiveSetNumber)
            If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then
                CutOriginY = CutOriginY - CSng(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)
            End If
            If Form_Glowna.ButtonX_ZnacznikiPaski.Checked And Znaczniki_Paski.SB_PasekNaDole.Value Then
                CutOriginY = CutOriginY - SettingsFileWriter.StripWidth - CSng(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)
            End If
        End If

        ' The mark has length V and ends V1 above the paper height. For example, 450 - 15 - 30 =
        ' 405.
        If Not Znaczniki_UCHIDA.UCHIDA_2el_SB_V2_value(SettingsFileWriter.ActiveSetNumber) Then
            CutLengthY = Znaczniki_UCHIDA.UCHIDA_2el_DI_V_value(SettingsFileWriter.ActiveSetNumber)
            CutOriginY = CSng(Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value) - Znaczniki_UCHIDA.UCHIDA_2el_DI_V1_value(SettingsFileWriter.ActiveSetNumber) - CutLengthY
        End If

        MarkOriginY = CutOriginY
        ' Unlike MarkLengthX, MarkLengthY receives the end coordinate (origin plus length) rather
        ' than the length. For example, 405 + 30 = 435.
        MarkLengthY = CutLengthY + CutOriginY

    End Sub

End Class
End Namespace
