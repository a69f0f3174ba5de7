Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports O2S.Components.PDFView4NET.PDFFind
Imports Impozycjoner.ModulPDF


Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits Form



#Region "Linie wycinające"

    ''' <summary>
    ''' Draws the cut hatching and the optional last-trim line onto ImpositionHelper.CurrentPage.
    ''' aktualna 1 is the front and 2 is the back. Any other value, or a KP symbol that matches none
    ''' of the four edges, draws nothing. Millimetres are multiplied by 2.8346456692913384 (72/25.4)
    ''' to give PDF points. Here SheetWidth spans x and SheetHeight spans y.
    ''' </summary>
    Sub RysowanieOstatniejScinki(aktualna As Integer)

        'linie wycinające rysujemy poza trybem offsetowym + na papierze
        If Form_Glowna.RB_TrybOffsetowy.Value = False And Form_Glowna.SB_PZ_CyfraPapier.Value = True Then

            ' This colour is used for every element below, and every line is 1 point wide.
            Dim pMagenta As New ceTe.DynamicPDF.CmykColor(0.0F, 1.0F, 0.0F, 0.0F)
            Dim pMagentaPapier As New ceTe.DynamicPDF.CmykColor(0.0F, 0.0F, 0.0F, 0.5F)

            'dla górnej krawędzi
            If Form_Glowna.KP.Symbol = Form_Glowna.itemTop.Symbol Then
                If aktualna = 1 Then
                    Dim iloscLinii As Integer = CInt(SettingsExport.SettingsFileWriter.SheetWidth)
                    ' Hatching along the band from 0 to 5 mm (14.173228 pt is 5 mm). Each stroke
                    ' runs from (i+5, 0) to (i, 5) mm, one every 5 mm. Starting at -10 lets the
                    ' first strokes begin off the page, so the corner is covered too. With
                    ' SheetWidth = 210 the counter takes 45 values, from -10 to 210. The counter
                    ' is ImpositionHelper.PageIndexA itself, so after the loop that shared member
                    ' holds the first value past the limit (215 in that case).
                    For Imposition.ImpositionHelper.PageIndexA = -10 To iloscLinii Step 5
                        Imposition.ImpositionHelper.CurrentPage.Elements.Add(New PageElements.Line(CSng((5 + Imposition.ImpositionHelper.PageIndexA) * 2.834645669291338), CSng(0 * 2.8346456692913384), CSng((0 + Imposition.ImpositionHelper.PageIndexA) * 2.8346456692913384), CSng(14.173228), 1, pMagenta))
                    Next

                    ' The dashed last-trim line is measured from the edge opposite the hatching,
                    ' here y = SheetHeight - nud. With SheetHeight = 297 and nud = 10 it sits at 287
                    ' mm, about 813.5 pt.
                    If Form_Glowna.sb_OstatniaScinka.Value = True Then
                        Imposition.ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng(0 * 2.8346456692913384), CSng((SettingsExport.SettingsFileWriter.SheetHeight - Convert.ToSingle(Form_Glowna.nud_OstatniaScinka.Value)) * 2.8346456692913384), CSng(SettingsExport.SettingsFileWriter.SheetWidth * 2.8346456692913384), CSng((SettingsExport.SettingsFileWriter.SheetHeight - Convert.ToSingle(Form_Glowna.nud_OstatniaScinka.Value)) * 2.8346456692913384), 1, pMagenta, LineStyle.DashLarge))
                    End If

                End If

                ' The back page mirrors the front. The hatching goes on the far band, from
                ' SheetHeight-5 to SheetHeight, and the trim line moves to nud mm from y = 0.
                If aktualna = 2 Then

                    Dim iloscLinii As Integer = CInt(SettingsExport.SettingsFileWriter.SheetWidth)
                    For Imposition.ImpositionHelper.PageIndexA = -10 To iloscLinii Step 5
                        Imposition.ImpositionHelper.CurrentPage.Elements.Add(New PageElements.Line(CSng((0 + Imposition.ImpositionHelper.PageIndexA) * 2.834645669291338), CSng(SettingsExport.SettingsFileWriter.SheetHeight * 2.8346456692913384), CSng((5 + Imposition.ImpositionHelper.PageIndexA) * 2.8346456692913384), CSng((SettingsExport.SettingsFileWriter.SheetHeight - 5) * 2.8346456692913384), 1, pMagenta))
                    Next

                    If Form_Glowna.sb_OstatniaScinka.Value = True Then
                        Imposition.ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng(0 * 2.8346456692913384), CSng(Convert.ToDouble(Form_Glowna.nud_OstatniaScinka.Value) * 2.8346456692913384), CSng(SettingsExport.SettingsFileWriter.SheetWidth * 2.8346456692913384), CSng(Convert.ToDouble(Form_Glowna.nud_OstatniaScinka.Value) * 2.8346456692913384), 1, pMagenta, LineStyle.DashLarge))
                    End If

                End If

            End If

            'dla dolnej krawędzi
            If Form_Glowna.KP.Symbol = Form_Glowna.itemBottom.Symbol Then
                ' The bottom edge reuses the top-edge drawings with front and back swapped. The
                ' front gets the far band and the back gets the near one.
                If aktualna = 1 Then
                    Dim iloscLinii As Integer = CInt(SettingsExport.SettingsFileWriter.SheetWidth)
                    For Imposition.ImpositionHelper.PageIndexA = -10 To iloscLinii Step 5
                        Imposition.ImpositionHelper.CurrentPage.Elements.Add(New PageElements.Line(CSng((0 + Imposition.ImpositionHelper.PageIndexA) * 2.834645669291338), CSng(SettingsExport.SettingsFileWriter.SheetHeight * 2.8346456692913384), CSng((5 + Imposition.ImpositionHelper.PageIndexA) * 2.8346456692913384), CSng((SettingsExport.SettingsFileWriter.SheetHeight - 5) * 2.8346456692913384), 1, pMagenta))
                    Next


                    If Form_Glowna.sb_OstatniaScinka.Value = True Then
                        Imposition.ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng(0 * 2.8346456692913384), CSng(Convert.ToDouble(Form_Glowna.nud_OstatniaScinka.Value) * 2.8346456692913384), CSng(SettingsExport.SettingsFileWriter.SheetWidth * 2.8346456692913384), CSng(Convert.ToDouble(Form_Glowna.nud_OstatniaScinka.Value) * 2.8346456692913384), 1, pMagenta, LineStyle.DashLarge))
                    End If

                End If

                If aktualna = 2 Then
                    Dim iloscLinii As Integer = CInt(SettingsExport.SettingsFileWriter.SheetWidth)
                    For Imposition.ImpositionHelper.PageIndexA = -10 To iloscLinii Step 5
                        Imposition.ImpositionHelper.CurrentPage.Elements.Add(New PageElements.Line(CSng((5 + Imposition.ImpositionHelper.PageIndexA) * 2.834645669291338), CSng(0 * 2.8346456692913384), CSng((0 + Imposition.ImpositionHelper.PageIndexA) * 2.8346456692913384), CSng(14.173228), 1, pMagenta))
                    Next

                    If Form_Glowna.sb_OstatniaScinka.Value = True Then
                        Imposition.ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng(0 * 2.8346456692913384), CSng((SettingsExport.SettingsFileWriter.SheetHeight - Convert.ToSingle(Form_Glowna.nud_OstatniaScinka.Value)) * 2.8346456692913384), CSng(SettingsExport.SettingsFileWriter.SheetWidth * 2.8346456692913384), CSng((SettingsExport.SettingsFileWriter.SheetHeight - Convert.ToSingle(Form_Glowna.nud_OstatniaScinka.Value)) * 2.8346456692913384), 1, pMagenta, LineStyle.DashLarge))
                    End If

                End If

            End If

            'dla lewej krawędzi
            If Form_Glowna.KP.Symbol = Form_Glowna.itemLeft.Symbol Then
                ' Left and right work the same way across x. The counter runs up to SheetHeight,
                ' the band is 0 to 5 mm or SheetWidth-5 to SheetWidth, and the vertical trim line
                ' spans the full height SheetHeight.
                If aktualna = 1 Then

                    Dim iloscLinii As Integer = CInt(SettingsExport.SettingsFileWriter.SheetHeight)
                    For Imposition.ImpositionHelper.PageIndexA = -10 To iloscLinii Step 5
                        Imposition.ImpositionHelper.CurrentPage.Elements.Add(New PageElements.Line(CSng(14.173228), CSng((5 + Imposition.ImpositionHelper.PageIndexA) * 2.8346456692913384), CSng(0 * 2.8346456692913384), CSng((0 + Imposition.ImpositionHelper.PageIndexA) * 2.8346456692913384), 1, pMagenta))
                    Next

                    ' This line sits opposite the left band, so x = SheetWidth - nud.
                    If Form_Glowna.sb_OstatniaScinka.Value = True Then
                        'pionowa linia 
                        Imposition.ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng((SettingsExport.SettingsFileWriter.SheetWidth - Convert.ToSingle(Form_Glowna.nud_OstatniaScinka.Value)) * 2.834645669291338), CSng(0 * 2.8346456692913384), CSng((SettingsExport.SettingsFileWriter.SheetWidth - Convert.ToSingle(Form_Glowna.nud_OstatniaScinka.Value)) * 2.8346456692913384), CSng(SettingsExport.SettingsFileWriter.SheetHeight * 2.8346456692913384), 1, pMagenta, LineStyle.DashLarge))
                    End If

                End If

                ' On the back the band moves to the far side and the trim line to x = nud.
                If aktualna = 2 Then
                    Dim iloscLinii As Integer = CInt(SettingsExport.SettingsFileWriter.SheetHeight)
                    For Imposition.ImpositionHelper.PageIndexA = -10 To iloscLinii Step 5
                        Imposition.ImpositionHelper.CurrentPage.Elements.Add(New PageElements.Line(CSng((SettingsExport.SettingsFileWriter.SheetWidth - 5) * 2.834645669291338), CSng((0 + Imposition.ImpositionHelper.PageIndexA) * 2.8346456692913384), CSng(SettingsExport.SettingsFileWriter.SheetWidth * 2.8346456692913384), CSng((5 + Imposition.ImpositionHelper.PageIndexA) * 2.8346456692913384), 1, pMagenta))
                    Next


                    If Form_Glowna.sb_OstatniaScinka.Value = True Then
                        'pionowa linia 
                        Imposition.ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng(Convert.ToDouble(Form_Glowna.nud_OstatniaScinka.Value) * 2.834645669291338), CSng(0 * 2.8346456692913384), CSng(Convert.ToDouble(Form_Glowna.nud_OstatniaScinka.Value) * 2.8346456692913384), CSng(SettingsExport.SettingsFileWriter.SheetHeight * 2.8346456692913384), 1, pMagenta, LineStyle.DashLarge))
                    End If

                End If

            End If

            'dla prawej krawędzi
            If Form_Glowna.KP.Symbol = Form_Glowna.itemRight.Symbol Then
                ' The right-edge front matches the left-edge back, and the right-edge back matches
                ' the left-edge front.
                If aktualna = 1 Then

                    Dim iloscLinii As Integer = CInt(SettingsExport.SettingsFileWriter.SheetHeight)
                    For Imposition.ImpositionHelper.PageIndexA = -10 To iloscLinii Step 5
                        Imposition.ImpositionHelper.CurrentPage.Elements.Add(New PageElements.Line(CSng((SettingsExport.SettingsFileWriter.SheetWidth - 5) * 2.834645669291338), CSng((0 + Imposition.ImpositionHelper.PageIndexA) * 2.8346456692913384), CSng(SettingsExport.SettingsFileWriter.SheetWidth * 2.8346456692913384), CSng((5 + Imposition.ImpositionHelper.PageIndexA) * 2.8346456692913384), 1, pMagenta))
                    Next

                    If Form_Glowna.sb_OstatniaScinka.Value = True Then
                        'pionowa linia 
                        Imposition.ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng(Convert.ToDouble(Form_Glowna.nud_OstatniaScinka.Value) * 2.834645669291338), CSng(0 * 2.8346456692913384), CSng(Convert.ToDouble(Form_Glowna.nud_OstatniaScinka.Value) * 2.8346456692913384), CSng(SettingsExport.SettingsFileWriter.SheetHeight * 2.8346456692913384), 1, pMagenta, LineStyle.DashLarge))
                    End If
                End If

                If aktualna = 2 Then
                    Dim iloscLinii As Integer = CInt(SettingsExport.SettingsFileWriter.SheetHeight)
                    For Imposition.ImpositionHelper.PageIndexA = -10 To iloscLinii Step 5
                        Imposition.ImpositionHelper.CurrentPage.Elements.Add(New PageElements.Line(CSng(14.173228), CSng((5 + Imposition.ImpositionHelper.PageIndexA) * 2.8346456692913384), CSng(0 * 2.8346456692913384), CSng((0 + Imposition.ImpositionHelper.PageIndexA) * 2.8346456692913384), 1, pMagenta))
                    Next

                    If Form_Glowna.sb_OstatniaScinka.Value = True Then
                        'pionowa linia 
                        Imposition.ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng((SettingsExport.SettingsFileWriter.SheetWidth - Convert.ToSingle(Form_Glowna.nud_OstatniaScinka.Value)) * 2.834645669291338), CSng(0 * 2.8346456692913384), CSng((SettingsExport.SettingsFileWriter.SheetWidth - Convert.ToSingle(Form_Glowna.nud_OstatniaScinka.Value)) * 2.8346456692913384), CSng(SettingsExport.SettingsFileWriter.SheetHeight * 2.8346456692913384), 1, pMagenta, LineStyle.DashLarge))
                    End If
                End If
            End If

        End If

    End Sub


#End Region

End Class
End Namespace
