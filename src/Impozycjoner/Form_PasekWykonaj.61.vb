' Computes where the cutter mark below a single element is drawn and how long it is, for the
' settings set chosen by SettingsFileWriter.ActiveSetNumber. The horizontal pass picks CutOriginX
' and CutLengthX from the Znaczniki_UCHIDA flags, the paper width on Form_Glowna, the margins and
' the mark band, then copies them to MarkOriginX and MarkLengthX. The vertical pass then sets Spad
' again and fills CutOriginY, CutLengthY, MarkOriginY and MarkLengthY. The results live in shared
' fields, so a branch that does not run leaves whatever values those fields held before.
Imports SettingsExport
Imports Imposition

Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits Form

#Region "Zmienne"

#End Region

#Region "Znaczniki Bottom"
    Public Sub RysujZnacznikWycinarkiBottom_el1()
        ' The horizontal pass takes Spad from SpacingInput at rotation 0 and from NUD_Sg_i at
        ' rotation 90. If neither button is checked, Spad keeps its previous value.
        If Form_Glowna.ButtonX_Obrot_0.Checked Then Spad = Form_Glowna.SpacingInput.Value
        If Form_Glowna.ButtonX_Obrot_90.Checked Then Spad = Form_Glowna.NUD_Sg_i.Value

        ' Every flag is read for the active set. When several of the blocks below are entered, the
        ' later block overwrites the earlier results, so the SB_H2 block wins over SB_H1, and
        ' SB_H1 wins over SB_H.
        If Not Znaczniki_UCHIDA.UCHIDA_1el_centrowany_value(SettingsFileWriter.ActiveSetNumber) Then
            If Not Znaczniki_UCHIDA.UCHIDA_1el_SB_H_value(SettingsFileWriter.ActiveSetNumber) Then
                If Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_ml(SettingsFileWriter.ActiveSetNumber) Then
                    If Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_mp(SettingsFileWriter.ActiveSetNumber) Then
                        'lewy na ml prawy na mp

                        CutOriginX = My.Settings.MarginesLewy + Spad + ImpositionHelper.MarkBandSide
                        If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then CutOriginX = CutOriginX + CSng(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)

                        ' The mark ends at paper width minus MarginesPrawy, Spad and MarkBandSide.
                        ' For example, with width 320, both margins 5, Spad 3, band 10 and no gap,
                        ' the origin is 18 and the length is 320-5-3-10-18 = 284.
                        CutLengthX = CSng(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value) - My.Settings.MarginesPrawy - Spad - ImpositionHelper.MarkBandSide - CutOriginX
                        If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then CutLengthX = CutLengthX - CSng(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)
                    End If

                    If Not Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_mp(SettingsFileWriter.ActiveSetNumber) Then
                        'mp - lewy
                        CutOriginX = Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_value(SettingsFileWriter.ActiveSetNumber)

                        CutLengthX = CSng(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value) - My.Settings.MarginesPrawy - Spad - ImpositionHelper.MarkBandSide - CutOriginX
                        If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then CutLengthX = CutLengthX - CSng(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)
                    End If
                End If

                If Not Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_ml(SettingsFileWriter.ActiveSetNumber) Then
                    If Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_mp(SettingsFileWriter.ActiveSetNumber) Then
                        'ml - lewy
                        CutOriginX = My.Settings.MarginesLewy + Spad + ImpositionHelper.MarkBandSide
                        If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then CutOriginX = CutOriginX + CSng(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)

                        ' The terms cancel so that origin plus length always equals paper width
                        ' minus H1, with or without the gap. This holds because the origin already
                        ' carries the gap once and the length removes it once.
                        CutLengthX = CSng(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value) - Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_value(SettingsFileWriter.ActiveSetNumber) - My.Settings.MarginesLewy - Spad - ImpositionHelper.MarkBandSide
                        If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then CutLengthX = CutLengthX - CSng(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)
                    End If

                    If Not Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_mp(SettingsFileWriter.ActiveSetNumber) Then
                        'ml - mp
                        CutOriginX = Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_value(SettingsFileWriter.ActiveSetNumber)
                        ' With no margin terms, the mark runs from H2 to H1 short of the paper's
                        ' right edge.
                        CutLengthX = CSng(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value) - Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_value(SettingsFileWriter.ActiveSetNumber) - CutOriginX
                    End If
                End If
            End If

            ' In this mode the length is fixed at DI_H, and only the origin depends on the mp
            ' flag.
            If Not Znaczniki_UCHIDA.UCHIDA_1el_SB_H1_value(SettingsFileWriter.ActiveSetNumber) Then
                CutLengthX = Znaczniki_UCHIDA.UCHIDA_1el_DI_H_value(SettingsFileWriter.ActiveSetNumber)
                If Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_mp(SettingsFileWriter.ActiveSetNumber) Then
                    'wersja dla centrowania gorna
                    CutOriginX = ((CSng(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value) - ImpositionHelper.LeftGutterMm) / 2) + ImpositionHelper.MarkBandSide + Spad + CSng(Form_Glowna.DI_X_Nieparzysta.Value)
                    If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then CutOriginX = CutOriginX + CSng(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)

                End If

                If Not Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_mp(SettingsFileWriter.ActiveSetNumber) Then
                    CutOriginX = Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_value(SettingsFileWriter.ActiveSetNumber)
                End If
            End If

            ' In this mode the length is fixed at DI_H, and the mark's end is measured back from
            ' SheetWidth rather than from the paper width.
            If Not Znaczniki_UCHIDA.UCHIDA_1el_SB_H2_value(SettingsFileWriter.ActiveSetNumber) Then
                CutLengthX = Znaczniki_UCHIDA.UCHIDA_1el_DI_H_value(SettingsFileWriter.ActiveSetNumber)
                If Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_ml(SettingsFileWriter.ActiveSetNumber) Then
                    ' The position is measured back from SheetWidth, and the mark length is
                    ' subtracted so the mark ends at that point.
                    CutOriginX = SettingsFileWriter.SheetWidth - (CSng(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value) - ImpositionHelper.LeftGutterMm) / 2 - ImpositionHelper.MarkBandSide - Spad - CutLengthX

                    If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then CutOriginX = CutOriginX - CSng(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)

                End If

                If Not Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_ml(SettingsFileWriter.ActiveSetNumber) Then
                    ' The mark ends H1 short of SheetWidth, because the origin is SheetWidth minus
                    ' H1 minus the length.
                    CutOriginX = SettingsFileWriter.SheetWidth - Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_value(SettingsFileWriter.ActiveSetNumber) - Znaczniki_UCHIDA.UCHIDA_1el_DI_H_value(SettingsFileWriter.ActiveSetNumber)
                End If
                CutLengthX = Znaczniki_UCHIDA.UCHIDA_1el_DI_H_value(SettingsFileWriter.ActiveSetNumber)
            End If

        Else
            '1el centrowany To calosc jeden znacznik A-B-C
            CutLengthX = Znaczniki_UCHIDA.UCHIDA_1el_DI_H_value(SettingsFileWriter.ActiveSetNumber)
            ' With SheetWidth 320 and a mark length of 100, the origin is 110 before the odd-page
            ' offset.
            CutOriginX = SettingsFileWriter.SheetWidth / 2 - CutLengthX / 2 + CSng(Form_Glowna.DI_X_Nieparzysta.Value)
        End If
        ' These are copied before the vertical pass reuses the Cut fields and Spad.
        MarkOriginX = CutOriginX
        MarkLengthX = CutLengthX

        ' The vertical pass uses the opposite spacing input to the horizontal pass for the same
        ' rotation.
        If Form_Glowna.ButtonX_Obrot_0.Checked Then Spad = Form_Glowna.NUD_Sg_i.Value
        If Form_Glowna.ButtonX_Obrot_90.Checked Then Spad = Form_Glowna.SpacingInput.Value

        If Not Znaczniki_UCHIDA.UCHIDA_1el_SB_V_value(SettingsFileWriter.ActiveSetNumber) Then
            'gora - dol
            CutOriginY = CSng(Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value) - Znaczniki_UCHIDA.UCHIDA_1el_DI_V1_value(SettingsFileWriter.ActiveSetNumber)
            ' The origin sits V1 below the paper height. The length is V1 plus V2 minus the bottom
            ' margin, band and Spad. For example, V1 20, V2 40 and 5+10+3 give a length of 60-18 =
            ' 42.
            CutLengthY = -(My.Settings.MarginesDolny + ImpositionHelper.MarkBandTopBottom + Spad) + Znaczniki_UCHIDA.UCHIDA_1el_DI_V2_value(SettingsFileWriter.ActiveSetNumber) + Znaczniki_UCHIDA.UCHIDA_1el_DI_V1_value(SettingsFileWriter.ActiveSetNumber)
            If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then CutLengthY = CutLengthY - CSng(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)

            ' A bottom strip shortens the mark by the strip width plus its gap. Both conditions
            ' are evaluated because the code uses And rather than AndAlso.
            If Form_Glowna.ButtonX_ZnacznikiPaski.Checked And Znaczniki_Paski.SB_PasekNaDole.Value Then
                CutLengthY = CutLengthY - SettingsFileWriter.StripWidth - CSng(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)
            End If

        End If


        If Not Znaczniki_UCHIDA.UCHIDA_1el_SB_V1_value(SettingsFileWriter.ActiveSetNumber) Then
            'dol - gora 
            CutOriginY = CSng(Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value) - (My.Settings.MarginesDolny + ImpositionHelper.MarkBandTopBottom + Spad - Znaczniki_UCHIDA.UCHIDA_1el_DI_V_value(SettingsFileWriter.ActiveSetNumber) - Znaczniki_UCHIDA.UCHIDA_1el_DI_V2_value(SettingsFileWriter.ActiveSetNumber) + Znaczniki_UCHIDA.UCHIDA_1el_DI_V_value(SettingsFileWriter.ActiveSetNumber))
            ' Only this vertical mode applies the odd-page Y offset.
            CutOriginY = CutOriginY + CSng(Form_Glowna.DI_Y_Nieparzysta.Value)

            CutLengthY = Znaczniki_UCHIDA.UCHIDA_1el_DI_V_value(SettingsFileWriter.ActiveSetNumber)
            If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then CutOriginY = CutOriginY - CSng(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)

            ' A bottom strip moves the origin down by the strip width plus the gap, instead of
            ' shortening the length.
            If Form_Glowna.ButtonX_ZnacznikiPaski.Checked And Znaczniki_Paski.SB_PasekNaDole.Value Then
                CutOriginY = CutOriginY - SettingsFileWriter.StripWidth - CSng(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)
            End If
        End If

        If Not Znaczniki_UCHIDA.UCHIDA_1el_SB_V2_value(SettingsFileWriter.ActiveSetNumber) Then
            'dol - dol
            CutLengthY = Znaczniki_UCHIDA.UCHIDA_1el_DI_V_value(SettingsFileWriter.ActiveSetNumber)
            ' The mark has length DI_V and ends V1 below the paper height.
            CutOriginY = CSng(Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value) - Znaczniki_UCHIDA.UCHIDA_1el_DI_V1_value(SettingsFileWriter.ActiveSetNumber) - CutLengthY
        End If

        MarkOriginY = CutOriginY
        ' MarkLengthY stores origin plus length, which is the end coordinate of the span. For
        ' example, origin 430 and length 42 give 472.
        MarkLengthY = CutLengthY + CutOriginY
    End Sub

#End Region

End Class
End Namespace
