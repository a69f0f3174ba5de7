' Works out where the top cutter marks go on a two-element layout, horizontally and vertically. It
' reads the rotation buttons, sheet width, margins and spacing from Form_Glowna,
' Znaczniki_Marginesy and Znaczniki_Paski. It reads the per-set UCHIDA_2el options for the set at
' ActiveSetNumber. Results go into the shared fields CutOriginX/Y, CutLengthX/Y, MarkOriginX/Y and
' MarkLengthX/Y, and the shared Spad is overwritten on the way. Callers read those fields after
' the call, so the method must run before anything draws these marks.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.SuperGrid
Imports O2S.Components.PDFRender4NET
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.Imaging

Imports O2S.Components.PDFView4NET
Imports O2S.Components.PDFView4NET.Interactivity.Navigation

Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

#Region "Rysowanie - zmienne"

    ''' <summary>
    ''' Each placement is chosen by an SB_* flag set to False. The blocks are separate Ifs, so when
    ''' several flags are False the last matching block wins.
    ''' </summary>
    Sub RysujZnacznikWycinarkiTop_el2()
        ' Rotation 0 takes NUD_Sl_i and rotation 90 takes NUD_Sg_i. If neither button is checked,
        ' Spad keeps whatever value it already had.
        If Form_Glowna.ButtonX_Obrot_0.Checked = True Then
            Spad = Form_Glowna.NUD_Sl_i.Value
        End If
        If Form_Glowna.ButtonX_Obrot_90.Checked = True Then
            Spad = Form_Glowna.NUD_Sg_i.Value
        End If
        If Znaczniki_UCHIDA.UCHIDA_2el_centrowany_value(SettingsExport.SettingsFileWriter.ActiveSetNumber) = False Then   '---Jeżeli znacznik nie jest wycentrowany
            If Znaczniki_UCHIDA.UCHIDA_2el_SB_H_value(SettingsExport.SettingsFileWriter.ActiveSetNumber) = False Then
                If Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_ml(SettingsExport.SettingsFileWriter.ActiveSetNumber) = True Then
                    ' The origin follows the left margin. For example, MarginesLewy 10,
                    ' MarkBandSide 3 and Spad 2 give 15, and nud_OdstepDodatkowy is added when
                    ' margin marks are on.
                    CutOriginX = My.Settings.MarginesLewy + Imposition.ImpositionHelper.MarkBandSide + Spad
                    If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then
                        CutOriginX = CutOriginX + Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
                    End If
                End If
                ' Without the ml option the origin is the stored DI_H1 offset, used as is.
                If Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_ml(SettingsExport.SettingsFileWriter.ActiveSetNumber) = False Then
                    CutOriginX = Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_value(SettingsExport.SettingsFileWriter.ActiveSetNumber)
                End If
                If Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_mp(SettingsExport.SettingsFileWriter.ActiveSetNumber) = True Then
                    If Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_ml(SettingsExport.SettingsFileWriter.ActiveSetNumber) = False Then
                        ' The length runs to the right margin. For example, width 700,
                        ' MarginesPrawy 10, Spad 2, band 3 and origin 80 give 605. This uses
                        ' NUD_RPapieru_Szer_Cyfra, while the DI_H2 case below uses SheetWidth.
                        CutLengthX = Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value - My.Settings.MarginesPrawy - Spad - Imposition.ImpositionHelper.MarkBandSide - CutOriginX
                        If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then
                            CutLengthX = CutLengthX - Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
                        End If
                    End If
                    If Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_ml(SettingsExport.SettingsFileWriter.ActiveSetNumber) = True Then
                        ' With both ends tied to the layout, the length is the gutter less band
                        ' and Spad on each side. For example, 300 - 3 - 2 - 3 - 2 = 290. The extra
                        ' spacing is then subtracted twice, once per side.
                        CutLengthX = Imposition.ImpositionHelper.LeftGutterMm - Imposition.ImpositionHelper.MarkBandSide - Spad - Imposition.ImpositionHelper.MarkBandSide - Spad
                        If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then
                            CutLengthX = CutLengthX - Znaczniki_Marginesy.nud_OdstepDodatkowy.Value - Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
                        End If
                    End If
                End If
                If Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_mp(SettingsExport.SettingsFileWriter.ActiveSetNumber) = False Then
                    ' The end sits at SheetWidth minus the DI_H2 offset, so the length is that end
                    ' minus the origin.
                    CutLengthX = SettingsExport.SettingsFileWriter.SheetWidth - Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_value(SettingsExport.SettingsFileWriter.ActiveSetNumber) - CutOriginX
                End If
            End If
            ' This mode keeps the length fixed at DI_H and places the origin from the right-hand
            ' end.
            If Znaczniki_UCHIDA.UCHIDA_2el_SB_H1_value(SettingsExport.SettingsFileWriter.ActiveSetNumber) = False Then
                CutLengthX = Znaczniki_UCHIDA.UCHIDA_2el_DI_H_value(SettingsExport.SettingsFileWriter.ActiveSetNumber)
                If Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_mp(SettingsExport.SettingsFileWriter.ActiveSetNumber) = True Then
                    ' With a fixed length, the origin is worked back from the end. For example,
                    ' SheetWidth 500, width 700, gutter 300, gap 3, bleed 2 and length 100 give
                    ' 500 - 205 - 100 = 195, plus DI_X_Nieparzysta.
                    CutOriginX = SettingsExport.SettingsFileWriter.SheetWidth - (((Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value - Imposition.ImpositionHelper.LeftGutterMm) / 2) + Imposition.ImpositionHelper.MarkBandSide + Spad) - CutLengthX + Form_Glowna.DI_X_Nieparzysta.Value
                    If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then
                        CutOriginX = CutOriginX - Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
                    End If
                End If
                If Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_mp(SettingsExport.SettingsFileWriter.ActiveSetNumber) = False Then
                    ' The end sits DI_H2 in from SheetWidth. For example, 500 - 20 - 100 = 380.
                    CutOriginX = SettingsExport.SettingsFileWriter.SheetWidth - Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_value(SettingsExport.SettingsFileWriter.ActiveSetNumber) - CutLengthX
                End If
            End If
            ' This mode keeps the length fixed at DI_H and places the origin from the left.
            If Znaczniki_UCHIDA.UCHIDA_2el_SB_H2_value(SettingsExport.SettingsFileWriter.ActiveSetNumber) = False Then
                If Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_ml(SettingsExport.SettingsFileWriter.ActiveSetNumber) = True Then
                    ' The origin starts past the left half of the area outside the gutter. For
                    ' example, (700 - 300) / 2 + 3 + 2 = 205.
                    CutOriginX = ((Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value - Imposition.ImpositionHelper.LeftGutterMm) / 2) + Imposition.ImpositionHelper.MarkBandSide + Spad
                    If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then
                        CutOriginX = CutOriginX + Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
                    End If
                End If
                If Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_ml(SettingsExport.SettingsFileWriter.ActiveSetNumber) = False Then
                    CutOriginX = Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_value(SettingsExport.SettingsFileWriter.ActiveSetNumber)
                End If
                CutLengthX = Znaczniki_UCHIDA.UCHIDA_2el_DI_H_value(SettingsExport.SettingsFileWriter.ActiveSetNumber)
            End If
        Else
            ' A centred mark ignores every SB_H flag and the DI_H1/DI_H2 offsets, and uses only
            ' DI_H and DI_X_Nieparzysta.
            CutLengthX = Znaczniki_UCHIDA.UCHIDA_2el_DI_H_value(SettingsExport.SettingsFileWriter.ActiveSetNumber)
            ' A centred mark sits around the middle of SheetWidth. For example, 500 / 2 - 100 / 2
            ' = 200, plus the offset.
            CutOriginX = SettingsExport.SettingsFileWriter.SheetWidth / 2 - CutLengthX / 2 + Form_Glowna.DI_X_Nieparzysta.Value
        End If

        ' The horizontal mark uses exactly the cut's span.
        MarkOriginX = CutOriginX
        MarkLengthX = CutLengthX

        '-----Znaczniki Pionowe

        If Form_Glowna.ButtonX_Obrot_0.Checked = True Then
            ' For the vertical marks the two bleed fields swap roles compared with the horizontal
            ' pass.
            Spad = Form_Glowna.NUD_Sg_i.Value
        End If
        If Form_Glowna.ButtonX_Obrot_90.Checked = True Then
            Spad = Form_Glowna.NUD_Sl_i.Value
        End If
        ' The mark runs from DI_V1 down to a point DI_V2 above the end of the top margin, band and
        ' Spad. For example, MarginesGorny 10, band 5, Spad 2, DI_V1 4 and DI_V2 3 give a length
        ' of 10.
        If Znaczniki_UCHIDA.UCHIDA_2el_SB_V_value(SettingsExport.SettingsFileWriter.ActiveSetNumber) = False Then
            CutOriginY = Znaczniki_UCHIDA.UCHIDA_2el_DI_V1_value(SettingsExport.SettingsFileWriter.ActiveSetNumber)
            CutLengthY = My.Settings.MarginesGorny + Imposition.ImpositionHelper.MarkBandTopBottom + Spad - CutOriginY - Znaczniki_UCHIDA.UCHIDA_2el_DI_V2_value(SettingsExport.SettingsFileWriter.ActiveSetNumber)
            If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then
                CutLengthY = CutLengthY + Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
            End If
            ' When the strip is on the top edge, the mark is lengthened by the strip width plus
            ' its offset so it clears the strip.
            If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True And Znaczniki_Paski.SB_PasekNaGorze.Value = True Then
                CutLengthY = CutLengthY + SettingsExport.SettingsFileWriter.StripWidth + Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value
            End If
        End If
        If Znaczniki_UCHIDA.UCHIDA_2el_SB_V1_value(SettingsExport.SettingsFileWriter.ActiveSetNumber) = False Then
            ' With a fixed length DI_V, the origin is worked back from the same end point. For
            ' example, 10 + 5 + 2 - 6 - 3 = 8.
            CutOriginY = My.Settings.MarginesGorny + Imposition.ImpositionHelper.MarkBandTopBottom + Spad - Znaczniki_UCHIDA.UCHIDA_2el_DI_V_value(SettingsExport.SettingsFileWriter.ActiveSetNumber) - Znaczniki_UCHIDA.UCHIDA_2el_DI_V2_value(SettingsExport.SettingsFileWriter.ActiveSetNumber)
            CutLengthY = Znaczniki_UCHIDA.UCHIDA_2el_DI_V_value(SettingsExport.SettingsFileWriter.ActiveSetNumber)
            If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then
                CutOriginY = CutOriginY + Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
            End If

            ' The origin is pushed down past a top strip rather than lengthening the mark, which
            ' keeps the length at DI_V.
            If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True And Znaczniki_Paski.SB_PasekNaGorze.Value = True Then
                CutOriginY = CutOriginY + SettingsExport.SettingsFileWriter.StripWidth + Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value
            End If

        End If
        If Znaczniki_UCHIDA.UCHIDA_2el_SB_V2_value(SettingsExport.SettingsFileWriter.ActiveSetNumber) = False Then
            ' This mode takes both values straight from the settings, with no margin or strip
            ' adjustment.
            CutOriginY = Znaczniki_UCHIDA.UCHIDA_2el_DI_V1_value(SettingsExport.SettingsFileWriter.ActiveSetNumber)
            CutLengthY = Znaczniki_UCHIDA.UCHIDA_2el_DI_V_value(SettingsExport.SettingsFileWriter.ActiveSetNumber)
        End If

        ' The vertical mark starts at the top edge and ends where the cut ends. For example,
        ' origin 4 and length 10 give 14.
        MarkOriginY = 0
        MarkLengthY = CutLengthY + CutOriginY

    End Sub

#End Region

End Class
End Namespace
