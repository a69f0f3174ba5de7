' Adds printer's marks and an optional millimetre grid to the page held in
' Imposition.ImpositionHelper.CurrentPage, as DynamicPDF elements. RysowanieMarek places filled 15
' mm triangles with labels from Messages.txtMB or Messages.txtMC at the sheet or paper edges.
' Which marks appear depends on the open mode string and, in one mode, on the double-sided option
' buttons. RysowanieSiatkiMM draws a grey grid over the whole sheet when the grid button for the
' current mode is checked. Both methods read sizes in millimetres from Form_Glowna or
' SettingsExport.SettingsFileWriter and multiply by 2.8346456692913384 (72/25.4 points per
' millimetre). CurrentPage must exist before either method runs, and elements are appended in call
' order.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements

Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' H1pt and V1pt are the page width and height in points. The same locals serve all three
    ''' drawing sections, so each section sets every value it uses before it draws.
    ''' </summary>
    Sub RysowanieMarek(ByVal H1pt As Single, ByVal V1pt As Single)
        Dim Ycentr As Single = 0
        Dim MargB As Single = 0
        Dim Y0Br As Single = V1pt

        Dim Xcentr As Single = H1pt / 2

        Dim SzerWstWer As Single = 0
        Dim WysWstKI As Single = 0

        Dim RysB As Boolean = False
        Dim RysK As Boolean = False

        ' In this mode the side marks are drawn unconditionally. RysK and RysB stay False, so the
        ' later sections are skipped unless the second mode string also matches.
        If SettingsExport.SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570) Then
            ' With offset mode and sheet view on, marks follow the paper placed on the plate.
            ' MargB is half the width difference, so a 1000 mm plate and 700 mm paper put the
            ' marks 150 mm in. SzerWstWer is the paper height, and WysWstKI is the paper's lower
            ' edge when V1pt is the plate height, so the label band is centred on Ycentr. Example:
            ' plate 700, paper 500, bottom margin 10, NUD_Lapki 8 give Ycentr 448 mm and a band
            ' from 198 to 698 mm. Otherwise marks sit on the page edges.
            If Form_Glowna.RB_TrybOffsetowy.Value = True And Form_Glowna.sb_PokazujArkusz.Value = True Then

                ' Y CENTR BRON
                Ycentr = CSng((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value + Form_Glowna.NUD_Lapki_I.Value + _
                         Form_Glowna.NUD_RPapieru_Wys_I.Value / 2) * 2.8346456692913384)

                ' MARGINESY BOCZNE Y
                MargB = CSng((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) _
                        / 2 * 2.8346456692913384)

                ' MARGINESY GORA DOL Y
                SzerWstWer = CSng(Form_Glowna.NUD_RPapieru_Wys_I.Value * 2.8346456692913384)

                ' PASEK
                WysWstKI = CSng(V1pt + (Form_Glowna.NUD_Lapki_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value) * 2.8346456692913384)

            Else

                ' Y CENTR BRON
                Ycentr = V1pt / 2

                ' MARGINESY BOCZNE Y
                MargB = 0
                ' MARGINESY GORA DOL Y
                SzerWstWer = V1pt
                ' PASEK
                WysWstKI = V1pt

            End If

            ' This is a closed triangle with the same line and fill colour and zero line width.
            ' Its 30 mm vertical base lies on x = MargB, centred on Ycentr, and its apex points 15
            ' mm into the page (42.519685 pt is 15 mm).
            Dim PolylineElementB As New Path(MargB, _
                                             CSng(Ycentr - 42.519685039370074), _
                                             BorderColor, _
                                             BorderColor, _
                                             0, _
                                             LineStyle.Solid, True)
            PolylineElementB.SubPaths.Add(New LineSubPath(MargB, CSng(Ycentr + 42.519685039370074)))
            PolylineElementB.SubPaths.Add(New LineSubPath(CSng(MargB + 42.519685039370074), Ycentr))
            Imposition.ImpositionHelper.CurrentPage.Elements.Add(PolylineElementB)

            'METKA
            Dim LabelMBL As New Label(Messages.txtMB, _
                                      5 + MargB, _
                                      WysWstKI, _
                                      SzerWstWer, _
                                      56.692913F, _
                                      MyFontBold, _
                                      16, _
                                      ceTe.DynamicPDF.TextAlign.Center, _
                                      FrameColor)

            ' The 270-degree turn runs the text up the left edge. Starting at WysWstKI with width
            ' SzerWstWer, it spans the band described above.
            LabelMBL.Angle = 270
            Imposition.ImpositionHelper.CurrentPage.Elements.Add(LabelMBL)

            ' This mirrors the left triangle at H1pt - MargB, with the apex pointing left into the
            ' page.
            Dim PolylineElementBP As New Path(CSng(H1pt - MargB), _
                                              CSng(Ycentr - 42.519685039370074), _
                                              BorderColor, _
                                              BorderColor, _
                                              0, _
                                              LineStyle.Solid, True)
            PolylineElementBP.SubPaths.Add(New LineSubPath(CSng(H1pt - MargB), CSng(Ycentr + 42.519685039370074)))
            PolylineElementBP.SubPaths.Add(New LineSubPath(CSng(H1pt - MargB - 42.519685039370074), Ycentr))
            Imposition.ImpositionHelper.CurrentPage.Elements.Add(PolylineElementBP)

            'METKA
            Dim LabelMBP As New Label(Messages.txtMB, _
                                      CSng(H1pt - MargB - 5), _
                                      CSng(WysWstKI - SzerWstWer), _
                                      SzerWstWer, _
                                      56.692913F, _
                                      MyFontBold, _
                                      16, _
                                      ceTe.DynamicPDF.TextAlign.Center, _
                                      FrameColor)

            ' The right label starts SzerWstWer higher and turns 90 degrees. It covers the same
            ' vertical band, reading down the right edge, 5 pt inside the mark line.
            LabelMBP.Angle = 90
            Imposition.ImpositionHelper.CurrentPage.Elements.Add(LabelMBP)

        End If

        ' In this mode each mark pair is opt-in. The buttons come from Form_Glowna normally and
        ' from Form_WyborKreatora in single-cut mode. Either the full or the partial double-sided
        ' button sets RysK for C and RysB for B.
        If SettingsExport.SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
            'KOLOR PASKA GORA DOL

            If Imposition.ImpositionHelper.SingleCutMode = False Then
                ' Because = binds tighter than Or, this is true when either button is checked.
                If Form_Glowna.ButtonX_DwustronnyPelnyC.Checked Or Form_Glowna.ButtonX_DwustronnyNiepelnyC.Checked = True Then
                    RysK = True
                End If

                If Form_Glowna.ButtonX_DwustronnyPelnyB.Checked Or Form_Glowna.ButtonX_DwustronnyNiepelnyB.Checked = True Then
                    RysB = True
                End If
            End If

            If Imposition.ImpositionHelper.SingleCutMode = True Then
                If Form_WyborKreatora.ButtonX_DwustronnyPelnyKC.Checked Or Form_WyborKreatora.ButtonX_DwustronnyNiepelnyKC.Checked = True Then
                    RysK = True
                End If

                If Form_WyborKreatora.ButtonX_DwustronnyPelnyKB.Checked Or Form_WyborKreatora.ButtonX_DwustronnyNiepelnyKB.Checked = True Then
                    RysB = True
                End If
            End If
        End If

        ' Top and bottom marks are centred on Xcentr. Every local is set again here, because the
        ' earlier section may have filled them with side-mark values.
        If RysK = True Then

            If Form_Glowna.RB_TrybOffsetowy.Value = True And Form_Glowna.sb_PokazujArkusz.Value = True Then

                ' Y CENTR BRON
                Ycentr = CSng((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value + Form_Glowna.NUD_Lapki_I.Value + _
                         Form_Glowna.NUD_RPapieru_Wys_I.Value / 2) * 2.8346456692913384)

                ' Here MargB becomes the paper's top edge measured from the page top, and Y0Br
                ' becomes its bottom edge. With plate 700, paper 500, bottom margin 10 and
                ' NUD_Lapki 8, the top edge is 198 mm and Y0Br is V1pt minus 2 mm. SzerWstWer is
                ' the plate width, so labels centre over the plate.
                MargB = CSng((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value + Form_Glowna.NUD_Lapki_I.Value) * 2.8346456692913384)

                ' BOK SZEROKOSCI
                SzerWstWer = CSng(Form_Glowna.NUD_RPlyty_Szer_I.Value * 2.8346456692913384)

                ' PASEK GORA
                WysWstKI = CSng((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) * 2.8346456692913384)

                ' PASEK DÓŁ
                Y0Br = CSng(V1pt - (-Form_Glowna.NUD_Lapki_I.Value + Form_Glowna.NUD_MarginesDolny_I.Value) * 2.8346456692913384)

            Else

                ' Y CENTR BRON
                Ycentr = V1pt / 2
                ' MARGINESY BOCZNE Y
                MargB = 0
                ' MARGINESY GORA DOL Y
                SzerWstWer = H1pt
                ' PASEK
                WysWstKI = V1pt
                ' Without the offset layout, marks sit on the page's top edge (MargB 0) and bottom
                ' edge (Y0Br = V1pt). The labels span the full width H1pt.
                Y0Br = V1pt

            End If

            ' The 30 mm horizontal base lies along y = MargB, from Xcentr minus 15 mm to Xcentr
            ' plus 15 mm. The apex sits 15 mm lower, pointing into the page.
            Dim PolylineElementK As New Path(CSng(Xcentr - 42.519685039370074), _
                                             MargB, _
                                             BorderColor, _
                                             BorderColor, 0, _
                                             LineStyle.Solid, True)
            PolylineElementK.SubPaths.Add(New LineSubPath(CSng(Xcentr + 42.519685039370074), MargB))
            PolylineElementK.SubPaths.Add(New LineSubPath(Xcentr, CSng(MargB + 42.519685039370074)))
            Imposition.ImpositionHelper.CurrentPage.Elements.Add(PolylineElementK)

            'METKA
            Dim LabelMCU As New Label(Messages.txtMC, _
                                      0, _
                                      MargB + 5, _
                                      SzerWstWer, _
                                      56.692913F, _
                                      MyFontBold, _
                                      16, _
                                      ceTe.DynamicPDF.TextAlign.Center, _
                                      FrameColor)

            ' The label is unrotated and runs from x 0 across SzerWstWer, with its top 5 pt below
            ' the top mark line. Its text is centred on Xcentr when SzerWstWer equals H1pt.
            LabelMCU.Angle = 0
            Imposition.ImpositionHelper.CurrentPage.Elements.Add(LabelMCU)

            ' The bottom triangle has its base on y = Y0Br and its apex 15 mm above it, pointing
            ' into the page.
            Dim PolylineElementKD As New Path(CSng(Xcentr - 42.519685039370074), _
                                              Y0Br, _
                                              BorderColor, _
                                              BorderColor, 0, _
                                              LineStyle.Solid, True)
            PolylineElementKD.SubPaths.Add(New LineSubPath(CSng(Xcentr + 42.519685039370074), Y0Br))
            PolylineElementKD.SubPaths.Add(New LineSubPath(Xcentr, CSng(Y0Br - 42.519685039370074)))
            Imposition.ImpositionHelper.CurrentPage.Elements.Add(PolylineElementKD)

            'METKA
            Dim LabelMCD As New Label(Messages.txtMC, _
                                      SzerWstWer, _
                                      CSng(Y0Br - 5), _
                                      SzerWstWer, _
                                      56.692913F, _
                                      MyFontBold, _
                                      16, _
                                      ceTe.DynamicPDF.TextAlign.Center, _
                                      FrameColor)

            ' The label turns 180 degrees about its origin at (SzerWstWer, Y0Br - 5). Its box
            ' therefore runs back to x 0 and lies above the bottom mark, with the text upside
            ' down.
            LabelMCD.Angle = 180
            Imposition.ImpositionHelper.CurrentPage.Elements.Add(LabelMCD)

        End If

        ' This repeats the first section's side-mark geometry. It is recomputed because the top
        ' and bottom section overwrote MargB, SzerWstWer and WysWstKI with other meanings.
        If RysB = True Then

            If Form_Glowna.RB_TrybOffsetowy.Value = True And Form_Glowna.sb_PokazujArkusz.Value = True Then

                ' Y CENTR BRON
                Ycentr = CSng((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value + Form_Glowna.NUD_Lapki_I.Value + _
                         Form_Glowna.NUD_RPapieru_Wys_I.Value / 2) * 2.8346456692913384)

                ' MARGINESY BOCZNE Y
                MargB = CSng((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) _
                        / 2 * 2.8346456692913384)

                ' MARGINESY GORA DOL Y
                SzerWstWer = CSng(Form_Glowna.NUD_RPapieru_Wys_I.Value * 2.8346456692913384)

                ' PASEK
                WysWstKI = CSng(V1pt + (Form_Glowna.NUD_Lapki_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value) * 2.8346456692913384)

            Else

                ' Y CENTR BRON
                Ycentr = V1pt / 2

                ' MARGINESY BOCZNE Y
                MargB = 0
                ' MARGINESY GORA DOL Y
                SzerWstWer = V1pt
                ' PASEK
                WysWstKI = V1pt

            End If

            ' The triangles and labels below match the first section element for element.
            Dim PolylineElementB As New Path(MargB, _
                                             CSng(Ycentr - 42.519685039370074), _
                                             BorderColor, _
                                             BorderColor, 0, _
                                             LineStyle.Solid, True)
            PolylineElementB.SubPaths.Add(New LineSubPath(MargB, CSng(Ycentr + 42.519685039370074)))
            PolylineElementB.SubPaths.Add(New LineSubPath(CSng(MargB + 42.519685039370074), Ycentr))
            Imposition.ImpositionHelper.CurrentPage.Elements.Add(PolylineElementB)

            'METKA
            Dim LabelMBL As New Label(Messages.txtMB, _
                                      5 + MargB, _
                                      WysWstKI, _
                                      SzerWstWer, _
                                      56.692913F, _
                                      MyFontBold, _
                                      16, _
                                      ceTe.DynamicPDF.TextAlign.Center, _
                                      FrameColor)

            LabelMBL.Angle = 270
            Imposition.ImpositionHelper.CurrentPage.Elements.Add(LabelMBL)

            Dim PolylineElementBP As New Path(CSng(H1pt - MargB), _
                                              CSng(Ycentr - 42.519685039370074), _
                                              BorderColor, _
                                              BorderColor, 0, _
                                              LineStyle.Solid, True)
            PolylineElementBP.SubPaths.Add(New LineSubPath(CSng(H1pt - MargB), CSng(Ycentr + 42.519685039370074)))
            PolylineElementBP.SubPaths.Add(New LineSubPath(CSng(H1pt - MargB - 42.519685039370074), Ycentr))
            Imposition.ImpositionHelper.CurrentPage.Elements.Add(PolylineElementBP)

            'METKA
            Dim LabelMBP As New Label(Messages.txtMB, _
                                      CSng(H1pt - MargB - 5), _
                                      CSng(WysWstKI - SzerWstWer), _
                                      SzerWstWer, _
                                      56.692913F, _
                                      MyFontBold, _
                                      16, _
                                      ceTe.DynamicPDF.TextAlign.Center, _
                                      FrameColor)

            LabelMBP.Angle = 90
            Imposition.ImpositionHelper.CurrentPage.Elements.Add(LabelMBP)

        End If

    End Sub 'RysowanieMarek

    ''' <summary>
    ''' Adds a grid covering SheetWidth by SheetHeight mm from the page origin. The loop counter is
    ''' the shared field Imposition.ImpositionHelper.PageIndexA, so afterwards it holds one step
    ''' past the last index. Example: after a 500 mm high sheet it holds 510.
    ''' </summary>
    Sub RysowanieSiatkiMM()
        Dim JestSiatka As Boolean = False

        ' btn_SIATKA_I enables the grid for one mode string and btn_SIATKA_M for the other. In any
        ' other mode nothing is drawn.
        If Form_Glowna.btn_SIATKA_I.Checked = True And SettingsExport.SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
            JestSiatka = True
        End If
        If Form_Glowna.btn_SIATKA_M.Checked = True And SettingsExport.SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570) Then
            JestSiatka = True
        End If

        If JestSiatka = True Then
            ' All grid lines share this colour: 30 percent black in CMYK.
            Dim strokeColor As New ceTe.DynamicPDF.CmykColor(0.0F, 0.0F, 0.0F, 0.3F)

            ' CInt rounds half to even: 700.5 gives 700 lines, 701.5 gives 702. The line length
            ' still uses the unrounded SheetHeight.
            Dim Sieta_X_LIM As Integer = CInt(SettingsExport.SettingsFileWriter.SheetWidth)
            ' Vertical lines at every millimetre from 0 to SheetWidth, each SheetHeight mm long.
            ' Example: SheetWidth 700 gives 701 lines of 0.05 pt.
            For Imposition.ImpositionHelper.PageIndexA = 0 To Sieta_X_LIM
                Imposition.ImpositionHelper.CurrentPage.Elements.Add( _
                    New Line(CSng(Imposition.ImpositionHelper.PageIndexA * 2.8346456692913384), 0, CSng(Imposition.ImpositionHelper.PageIndexA * 2.8346456692913384), _
                            CSng(SettingsExport.SettingsFileWriter.SheetHeight * 2.8346456692913384), 0.05F, strokeColor))
            Next

            Dim Sieta_X_LIM_2 As Integer = CInt(SettingsExport.SettingsFileWriter.SheetWidth)
            ' Every tenth millimetre is drawn again at 0.3 pt on top of the thin line already
            ' there. SheetWidth 700 adds 71 heavier lines, at 0, 10, up to 700.
            For Imposition.ImpositionHelper.PageIndexA = 0 To Sieta_X_LIM_2 Step 10
                Imposition.ImpositionHelper.CurrentPage.Elements.Add( _
                    New Line(CSng(Imposition.ImpositionHelper.PageIndexA * 2.8346456692913384), 0, CSng(Imposition.ImpositionHelper.PageIndexA * 2.8346456692913384), _
                            CSng(SettingsExport.SettingsFileWriter.SheetHeight * 2.8346456692913384), 0.3F, strokeColor))
            Next

            Dim Sieta_Y_LIM As Integer = CInt(SettingsExport.SettingsFileWriter.SheetHeight)
            ' Horizontal lines mirror the vertical ones with SheetHeight and SheetWidth swapped.
            For Imposition.ImpositionHelper.PageIndexA = 0 To Sieta_Y_LIM
                Imposition.ImpositionHelper.CurrentPage.Elements.Add( _
                    New Line(0, CSng(Imposition.ImpositionHelper.PageIndexA * 2.8346456692913384), CSng(SettingsExport.SettingsFileWriter.SheetWidth * 2.8346456692913384), _
                             CSng(Imposition.ImpositionHelper.PageIndexA * 2.8346456692913384), 0.05F, strokeColor))
            Next

            Dim Sieta_Y_LIM_2 As Integer = CInt(SettingsExport.SettingsFileWriter.SheetHeight)
            ' Heavier horizontal lines are added every 10 mm, in the same way as the vertical
            ' ones.
            For Imposition.ImpositionHelper.PageIndexA = 0 To Sieta_Y_LIM_2 Step 10
                Imposition.ImpositionHelper.CurrentPage.Elements.Add( _
                    New Line(0, CSng(Imposition.ImpositionHelper.PageIndexA * 2.8346456692913384), CSng(SettingsExport.SettingsFileWriter.SheetWidth * 2.8346456692913384), _
                             CSng(Imposition.ImpositionHelper.PageIndexA * 2.8346456692913384), 0.3F, strokeColor))
            Next

        End If

    End Sub 'RysowanieSiatkiMM


End Class
End Namespace
