' Draws the net-size trim marks for the current imposed sheet onto ImpositionHelper.CurrentPage as
' DynamicPDF lines. Positions come from shared ImpositionHelper, SettingsFileWriter and
' My.Settings state, and sizes come from the Form_Glowna and Znaczniki_Netto controls. When the
' open mode matches the looked-up mode text, the method first copies grid spacing and counts into
' ImpositionHelper, so SpacingG, SpacingH, UsageRows and UsageColumns must already be filled, and
' later code sees the overwritten values. If the net-marks button is checked, it then builds one
' colour, draws short marks at the top and bottom edges for each step of SheetCountB and at the
' left and right edges for each step of SheetCountA, and may add L-shaped corner marks for every
' cell. All positions are worked out in millimetres and multiplied by 2.83464 to get PDF points.
Imports System.Runtime
Imports System.Data.OleDb
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF.Exceptions
Imports O2S.Components.PDFRender4NET
Imports SettingsExport
Imports Imposition
Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form


    'Rysuj znaczniki netto dla formy broszurowany i K1
    Sub RysujZnacznikiNetto_Kreator(ByVal Strona_p_n As Integer)
        'strona netto

        Dim NettoX As Single
        Dim NettoY As Single

        ' Net page width and height are used only to place the optional middle marks. They stay 0
        ' outside the matching mode, which puts any middle mark on top of the edge mark it belongs
        ' to.
        Dim formatNettoH_i As Single = 0
        Dim formatNettoV_i As Single = 0

        ' This block runs before the check for whether marks are wanted, so the ImpositionHelper
        ' values it writes change shared state even when no line is drawn.
        If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
            ImpositionHelper.ScaleFactorA = ImpositionHelper.SpacingG
            ImpositionHelper.ScaleFactorB = ImpositionHelper.SpacingH
            formatNettoH_i = Form_Glowna.NUD_HNetto_i.Value
            formatNettoV_i = Form_Glowna.NUD_VNetto_i.Value

            ' With the 90-degree rotation button checked, width and height swap. For example, a
            ' 210 x 297 net page then puts middle marks 148.5 across and 105 down from their edge
            ' marks.
            If Form_Glowna.ButtonX_Obrot_90.Checked = True Then
                formatNettoH_i = Form_Glowna.NUD_VNetto_i.Value
                formatNettoV_i = Form_Glowna.NUD_HNetto_i.Value
            End If


            ' SheetCountB drives the loop that walks along X and SheetCountA the loop along Y, so
            ' these two counts set how many top/bottom and left/right mark pairs are drawn.
            ImpositionHelper.SheetCountB = ImpositionHelper.UsageRows
            ImpositionHelper.SheetCountA = ImpositionHelper.UsageColumns
        End If

        ' Extra X shift for the current column. It is declared outside the loops, so it keeps its
        ' value from one column to the next, and it stays 0 when the mode does not match.
        Dim wlasna_rotacja As Single = 0
        ' Everything below, colour setup included, is skipped when this button is unchecked.
        If Form_Glowna.ButtonX_ZnacznikiNetto.Checked Then
            Dim ZNcolor As ceTe.DynamicPDF.Color = Nothing


            ' Ink percentages from 0 to 100 are scaled to the 0 to 1 range the colour constructors
            ' take, so znK = 100 gives 1.0. With znSpot set, this process colour is not built and
            ' ZNcolor is assigned in the spot branch instead.
            If Znaczniki_Netto.znSpot = False Then

                ZNcolor = New ceTe.DynamicPDF.CmykColor(CSng(Znaczniki_Netto.znC / 100), CSng(Znaczniki_Netto.znM / 100), CSng(Znaczniki_Netto.znY / 100), CSng(Znaczniki_Netto.znK / 100))

            End If


            Dim ZN_netto_colorspot1 As ceTe.DynamicPDF.CmykColor
            Dim ZN_netto_colorspot2 As ceTe.DynamicPDF.SpotColorInk
            ' The spot colour is named by znSpotName, uses the CMYK values as its alternate and is
            ' printed at znSpotTinta percent, so 50 gives a 0.5 tint.
            If Znaczniki_Netto.znSpot Then


                ZN_netto_colorspot1 = New ceTe.DynamicPDF.CmykColor(CSng(Znaczniki_Netto.znC / 100), CSng(Znaczniki_Netto.znM / 100), CSng(Znaczniki_Netto.znY / 100), CSng(Znaczniki_Netto.znK / 100))


                ZN_netto_colorspot2 = New ceTe.DynamicPDF.SpotColorInk(Znaczniki_Netto.znSpotName, ZN_netto_colorspot1)
                ZNcolor = New ceTe.DynamicPDF.SpotColor(CSng(Znaczniki_Netto.znSpotTinta / 100), ZN_netto_colorspot2)
                ' When the spot name equals this looked-up text, the shared RegistrationSpotInk
                ' replaces the ink just built, keeping the same tint.
                If Znaczniki_Netto.znSpotName = Resources2.StringTable.LookupText(16958) Then
                    ZNcolor = New ceTe.DynamicPDF.SpotColor(CSng(Znaczniki_Netto.znSpotTinta / 100), ImpositionHelper.RegistrationSpotInk)
                End If

                ' Other spot names are recorded in ResourceMap with their ink values joined as
                ' "C,M,Y,K". Removing the key first lets a repeated call replace the entry instead
                ' of adding the same key a second time.
                If Znaczniki_Netto.znSpotName <> Resources2.StringTable.LookupText(16958) Then

                    SettingsFileWriter.ResourceMap.Remove(Znaczniki_Netto.znSpotName)
                    SettingsFileWriter.ResourceMap.Add(Znaczniki_Netto.znSpotName, Znaczniki_Netto.znC & "," & Znaczniki_Netto.znM & "," & Znaczniki_Netto.znY & "," & Znaczniki_Netto.znK)

                End If

            End If


            ' Counter indexing OffsetStepsB and OffsetStepsC. It rises by two per column, so
            ' column sb reads index 2*sb-1 for its left edge and 2*sb for its right edge.
            Dim nr_ZnRotacji As Integer
            Dim nr_ZnRotacjiUp As Integer
            nr_ZnRotacji = 0
            ' If SheetCountB is 0 or less, the loop body never runs and no top or bottom marks
            ' appear.
            For sb = 1 To ImpositionHelper.SheetCountB
                If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then

                    ' Columns past the middle are moved by DieCutGapVertical in X. This happens only in
                    ' broszurowana mode with a positive DieCutGapVertical; otherwise the shift stays 0.
                    If SettingsFileWriter.DieCutGapVertical > 0 Then
                        ' The halfway test uses floating-point division, so with SheetCountB = 5
                        ' the shift starts at column 3, since 3 > 2.5.
                        If sb <= ImpositionHelper.SheetCountB / 2 Then
                            wlasna_rotacja = 0
                        End If

                        If sb > ImpositionHelper.SheetCountB / 2 Then
                            wlasna_rotacja = SettingsFileWriter.DieCutGapVertical
                        End If
                    Else
                        wlasna_rotacja = 0
                    End If

                End If


                ' Column 1 always takes this branch and the next test excludes it, so every column
                ' runs exactly one of the two branches. With SheetCountB = 1 the half is 0.5, and
                ' the sb = 1 clause is what keeps the single column from being skipped.
                If sb <= ImpositionHelper.SheetCountB / 2 Or sb = 1 Then
                    nr_ZnRotacji += 1

                    ' Left edge of the column: its grid start, plus the OffsetStepsB inset for
                    ' this edge, plus the column shift. For sb = 2 with ScaleFactorA = 100 and
                    ' OffsetStepsB(3) = 3, the mark sits at MarginesLewy + GripOffsetA + 103.
                    NettoX = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + (sb - 1) * ImpositionHelper.ScaleFactorA + ImpositionHelper.OffsetStepsB(nr_ZnRotacji) + wlasna_rotacja
                    ' Top marks start MarginRightA below the top margin and run
                    ' nud_ZnacznikiNettoDlugosc in increasing Y.
                    NettoY = My.Settings.MarginesGorny + ImpositionHelper.MarginRightA
                    ' Line takes start X, start Y, end X, end Y, width and colour. Only the
                    ' positions are multiplied into points; the thickness value is passed as read
                    ' from its control.
                    ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng(NettoX * 2.83464), CSng(NettoY * 2.83464), CSng(NettoX * 2.83464), CSng((NettoY + Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value) * 2.83464), CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), ZNcolor))
                    ' The middle mark is drawn half a net width to the right of the left edge
                    ' mark, at the same height and length.
                    If Znaczniki_Netto.sb_ZaznaczSrodekNetto.Value = True Then


                        ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng((NettoX + formatNettoH_i / 2) * 2.83464), CSng(NettoY * 2.83464), CSng((NettoX + formatNettoH_i / 2) * 2.83464), CSng((NettoY + Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value) * 2.83464), CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), ZNcolor))
                    End If


                    ' Matching mark at the bottom edge, inset by OffsetStepsC instead. Y is pulled
                    ' back by the mark length so the line ends exactly at MarginBottomA less
                    ' MarginRightB.
                    NettoX = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + (sb - 1) * ImpositionHelper.ScaleFactorA + ImpositionHelper.OffsetStepsC(nr_ZnRotacji) + wlasna_rotacja
                    NettoY = My.Settings.MarginesGorny + ImpositionHelper.MarginBottomA - ImpositionHelper.MarginRightB - Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value
                    ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng(NettoX * 2.83464), CSng(NettoY * 2.83464), CSng(NettoX * 2.83464), CSng((NettoY + Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value) * 2.83464), CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), ZNcolor))
                    If Znaczniki_Netto.sb_ZaznaczSrodekNetto.Value = True Then


                        ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng((NettoX + formatNettoH_i / 2) * 2.83464), CSng(NettoY * 2.83464), CSng((NettoX + formatNettoH_i / 2) * 2.83464), CSng((NettoY + Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value) * 2.83464), CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), ZNcolor))
                    End If


                    ' Moves to the right-edge index before the two right-edge marks. These are
                    ' measured back from the end of the column, sb * ScaleFactorA, and get no
                    ' middle mark.
                    nr_ZnRotacji += 1


                    NettoX = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + sb * ImpositionHelper.ScaleFactorA - ImpositionHelper.OffsetStepsB(nr_ZnRotacji) + wlasna_rotacja
                    NettoY = My.Settings.MarginesGorny + ImpositionHelper.MarginRightA
                    ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng(NettoX * 2.83464), CSng(NettoY * 2.83464), CSng(NettoX * 2.83464), CSng((NettoY + Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value) * 2.83464), CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), ZNcolor))

                    NettoX = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + sb * ImpositionHelper.ScaleFactorA - ImpositionHelper.OffsetStepsC(nr_ZnRotacji) + wlasna_rotacja
                    NettoY = My.Settings.MarginesGorny + ImpositionHelper.MarginBottomA - ImpositionHelper.MarginRightB - Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value
                    ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng(NettoX * 2.83464), CSng(NettoY * 2.83464), CSng(NettoX * 2.83464), CSng((NettoY + Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value) * 2.83464), CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), ZNcolor))
                End If
                ' Same pattern as the first branch: left-edge marks with optional middle marks,
                ' then right-edge marks. The column shift already set above is what moves these
                ' columns, and the counter still advances one step per edge.
                If sb > ImpositionHelper.SheetCountB / 2 And sb > 1 Then

                    nr_ZnRotacji += 1

                    NettoX = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + (sb - 1) * ImpositionHelper.ScaleFactorA + ImpositionHelper.OffsetStepsB(nr_ZnRotacji) + wlasna_rotacja
                    NettoY = My.Settings.MarginesGorny + ImpositionHelper.MarginRightA
                    ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng(NettoX * 2.83464), CSng(NettoY * 2.83464), CSng(NettoX * 2.83464), CSng((NettoY + Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value) * 2.83464), CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), ZNcolor))
                    If Znaczniki_Netto.sb_ZaznaczSrodekNetto.Value = True Then


                        ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng((NettoX + formatNettoH_i / 2) * 2.83464), CSng(NettoY * 2.83464), CSng((NettoX + formatNettoH_i / 2) * 2.83464), CSng((NettoY + Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value) * 2.83464), CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), ZNcolor))
                    End If

                    NettoX = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + (sb - 1) * ImpositionHelper.ScaleFactorA + ImpositionHelper.OffsetStepsC(nr_ZnRotacji) + wlasna_rotacja
                    NettoY = My.Settings.MarginesGorny + ImpositionHelper.MarginBottomA - ImpositionHelper.MarginRightB - Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value
                    ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng(NettoX * 2.83464), CSng(NettoY * 2.83464), CSng(NettoX * 2.83464), CSng((NettoY + Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value) * 2.83464), CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), ZNcolor))
                    If Znaczniki_Netto.sb_ZaznaczSrodekNetto.Value = True Then


                        ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng((NettoX + formatNettoH_i / 2) * 2.83464), CSng(NettoY * 2.83464), CSng((NettoX + formatNettoH_i / 2) * 2.83464), CSng((NettoY + Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value) * 2.83464), CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), ZNcolor))
                    End If


                    nr_ZnRotacji += 1


                    NettoX = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + sb * ImpositionHelper.ScaleFactorA - ImpositionHelper.OffsetStepsB(nr_ZnRotacji) + wlasna_rotacja
                    NettoY = My.Settings.MarginesGorny + ImpositionHelper.MarginRightA
                    ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng(NettoX * 2.83464), CSng(NettoY * 2.83464), CSng(NettoX * 2.83464), CSng((NettoY + Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value) * 2.83464), CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), ZNcolor))

                    NettoX = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + sb * ImpositionHelper.ScaleFactorA - ImpositionHelper.OffsetStepsC(nr_ZnRotacji) + wlasna_rotacja
                    NettoY = My.Settings.MarginesGorny + ImpositionHelper.MarginBottomA - ImpositionHelper.MarginRightB - Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value
                    ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng(NettoX * 2.83464), CSng(NettoY * 2.83464), CSng(NettoX * 2.83464), CSng((NettoY + Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value) * 2.83464), CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), ZNcolor))
                End If


            Next


            ' Counter indexing OffsetStepsA and OffsetStepsD. It advances by two per row like
            ' nr_ZnRotacji, so row sg uses 2*sg-1 for its top edge and 2*sg for its bottom edge.
            nr_ZnRotacjiUp = 0
            ' Rows are walked along Y. With SheetCountA = 3, row 1 takes the first branch, and
            ' rows 2 and 3, being above 1.5, take the shifted branch below.
            For sg = 1 To ImpositionHelper.SheetCountA
                If sg <= ImpositionHelper.SheetCountA / 2 Or sg = 1 Then
                    nr_ZnRotacjiUp += 1
                    'TopNetto
                    NettoY = My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + (sg - 1) * ImpositionHelper.ScaleFactorB + ImpositionHelper.OffsetStepsA(nr_ZnRotacjiUp)
                    ' Left-side marks start FoldTolerance to the right of the left margin and run
                    ' nud_ZnacznikiNettoDlugosc in increasing X. The row's top edge is its grid
                    ' start plus the OffsetStepsA inset.
                    NettoX = My.Settings.MarginesLewy + ImpositionHelper.FoldTolerance
                    ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng(NettoX * 2.83464), CSng(NettoY * 2.83464), CSng((NettoX + Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value) * 2.83464), CSng(NettoY * 2.83464), CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), ZNcolor))
                    If Znaczniki_Netto.sb_ZaznaczSrodekNetto.Value = True Then

                        ' The middle mark sits half a net height below the edge mark.
                        ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng(NettoX * 2.83464), CSng((NettoY + formatNettoV_i / 2) * 2.83464), CSng((NettoX + Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value) * 2.83464), CSng((NettoY + formatNettoV_i / 2) * 2.83464), CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), ZNcolor))
                    End If


                    ' Right-side mark for the same edge, inset by OffsetStepsD instead. Its start
                    ' is pulled back by the mark length so the line ends at MarginTopB less
                    ' FoldTolerance.
                    NettoY = My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + (sg - 1) * ImpositionHelper.ScaleFactorB + ImpositionHelper.OffsetStepsD(nr_ZnRotacjiUp)
                    NettoX = My.Settings.MarginesLewy + ImpositionHelper.MarginTopB - ImpositionHelper.FoldTolerance - Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value
                    ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng(NettoX * 2.83464), CSng(NettoY * 2.83464), CSng((NettoX + Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value) * 2.83464), CSng(NettoY * 2.83464), CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), ZNcolor))
                    If Znaczniki_Netto.sb_ZaznaczSrodekNetto.Value = True Then

                        ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng(NettoX * 2.83464), CSng((NettoY + formatNettoV_i / 2) * 2.83464), CSng((NettoX + Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value) * 2.83464), CSng((NettoY + formatNettoV_i / 2) * 2.83464), CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), ZNcolor))
                    End If

                    ' The bottom edge of the row is measured back from sg * ScaleFactorB and, like
                    ' the right-edge column marks, gets no middle mark.
                    nr_ZnRotacjiUp += 1

                    'BottomNetto
                    NettoY = My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + sg * ImpositionHelper.ScaleFactorB - ImpositionHelper.OffsetStepsA(nr_ZnRotacjiUp)
                    NettoX = My.Settings.MarginesLewy + ImpositionHelper.FoldTolerance
                    ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng(NettoX * 2.83464), CSng(NettoY * 2.83464), CSng((NettoX + Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value) * 2.83464), CSng(NettoY * 2.83464), CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), ZNcolor))


                    NettoY = My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + sg * ImpositionHelper.ScaleFactorB - ImpositionHelper.OffsetStepsD(nr_ZnRotacjiUp)
                    NettoX = My.Settings.MarginesLewy + ImpositionHelper.MarginTopB - ImpositionHelper.FoldTolerance - Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value
                    ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng(NettoX * 2.83464), CSng(NettoY * 2.83464), CSng((NettoX + Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value) * 2.83464), CSng(NettoY * 2.83464), CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), ZNcolor))

                End If

                ' Rows past the middle are moved by DieCutGapHorizontal in Y. Unlike the column shift, this
                ' does not depend on the mode or on the value being positive.
                If sg > ImpositionHelper.SheetCountA / 2 And sg > 1 Then
                    ' Same four edge marks as for the upper rows, each with Y increased by the
                    ' gap. For sg = 3 with ScaleFactorB = 100, MarginTopA = 10 and a gap of 4, the
                    ' top edge is at MarginesGorny + 214 plus OffsetStepsA(5).
                    nr_ZnRotacjiUp += 1
                    'TopNetto
                    NettoY = My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + (sg - 1) * ImpositionHelper.ScaleFactorB + ImpositionHelper.OffsetStepsA(nr_ZnRotacjiUp) + SettingsFileWriter.DieCutGapHorizontal
                    NettoX = My.Settings.MarginesLewy + ImpositionHelper.FoldTolerance
                    ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng(NettoX * 2.83464), CSng(NettoY * 2.83464), CSng((NettoX + Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value) * 2.83464), CSng(NettoY * 2.83464), CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), ZNcolor))
                    If Znaczniki_Netto.sb_ZaznaczSrodekNetto.Value = True Then

                        ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng(NettoX * 2.83464), CSng((NettoY + formatNettoV_i / 2) * 2.83464), CSng((NettoX + Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value) * 2.83464), CSng((NettoY + formatNettoV_i / 2) * 2.83464), CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), ZNcolor))
                    End If


                    NettoY = My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + (sg - 1) * ImpositionHelper.ScaleFactorB + ImpositionHelper.OffsetStepsD(nr_ZnRotacjiUp) + SettingsFileWriter.DieCutGapHorizontal
                    NettoX = My.Settings.MarginesLewy + ImpositionHelper.MarginTopB - ImpositionHelper.FoldTolerance - Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value
                    ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng(NettoX * 2.83464), CSng(NettoY * 2.83464), CSng((NettoX + Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value) * 2.83464), CSng(NettoY * 2.83464), CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), ZNcolor))
                    If Znaczniki_Netto.sb_ZaznaczSrodekNetto.Value = True Then

                        ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng(NettoX * 2.83464), CSng((NettoY + formatNettoV_i / 2) * 2.83464), CSng((NettoX + Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value) * 2.83464), CSng((NettoY + formatNettoV_i / 2) * 2.83464), CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), ZNcolor))

                    End If


                    ' Bottom edge of a shifted row, also moved by the gap and drawn without a
                    ' middle mark.
                    nr_ZnRotacjiUp += 1

                    'BottomNetto
                    NettoY = My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + sg * ImpositionHelper.ScaleFactorB - ImpositionHelper.OffsetStepsA(nr_ZnRotacjiUp) + SettingsFileWriter.DieCutGapHorizontal
                    NettoX = My.Settings.MarginesLewy + ImpositionHelper.FoldTolerance
                    ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng(NettoX * 2.83464), CSng(NettoY * 2.83464), CSng((NettoX + Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value) * 2.83464), CSng(NettoY * 2.83464), CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), ZNcolor))


                    NettoY = My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + sg * ImpositionHelper.ScaleFactorB - ImpositionHelper.OffsetStepsD(nr_ZnRotacjiUp) + SettingsFileWriter.DieCutGapHorizontal
                    NettoX = My.Settings.MarginesLewy + ImpositionHelper.MarginTopB - ImpositionHelper.FoldTolerance - Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value
                    ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng(NettoX * 2.83464), CSng(NettoY * 2.83464), CSng((NettoX + Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value) * 2.83464), CSng(NettoY * 2.83464), CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), ZNcolor))


                End If

            Next

            ' Clears the column shift left over from the last column of the side-mark loop before
            ' the corner pass works out its own.
            wlasna_rotacja = 0

            ' Corner marks need both the corner switch and the matching mode, while the side marks
            ' above do not depend on the corner switch. VB And evaluates both operands here.
            If Znaczniki_Netto.sb_ZaznaczNaroznikiN.Value = True And SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then


                ' The shift rule matches the side marks: columns past the middle move by DieCutGapVertical
                ' only when it is positive.
                For gd = 1 To ImpositionHelper.SheetCountB
                    ' Visits every cell, with columns gd outer and rows pd inner, so the corner
                    ' count is 4 * SheetCountB * SheetCountA. A 2 x 3 grid gives 24 corners and 96
                    ' lines.
                    For pd = 1 To ImpositionHelper.SheetCountA
                        ' This test always passes here because the enclosing If already required
                        ' the same mode, so the shift follows only the DieCutGapVertical test.
                        If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
                            If SettingsFileWriter.DieCutGapVertical > 0 Then
                                If gd <= ImpositionHelper.SheetCountB / 2 Then
                                    wlasna_rotacja = 0
                                End If
                                If gd > ImpositionHelper.SheetCountB / 2 Then
                                    wlasna_rotacja = SettingsFileWriter.DieCutGapVertical
                                End If
                            Else
                                wlasna_rotacja = 0
                            End If
                        End If
                        ' Top-left corner of the cell before insets; the arms drawn below run
                        ' right and down from this point.
                        NettoX = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + (gd - 1) * ImpositionHelper.ScaleFactorA + wlasna_rotacja
                        ' Every row gets DieCutGapHorizontal here, not only the lower half as with the side
                        ' marks.
                        NettoY = My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + (pd - 1) * ImpositionHelper.ScaleFactorB + SettingsFileWriter.DieCutGapHorizontal

                        ' Cell corners are pulled inwards by per-cell insets. GridOffsetsX uses
                        ' index 2*gd-1 for a left edge and 2*gd for a right edge; GridOffsetsY
                        ' uses 2*pd-1 for a top edge and 2*pd for a bottom edge. For gd = 2 and pd
                        ' = 3 these are X indices 3 and 4 and Y indices 5 and 6.
                        NettoX += ImpositionHelper.GridOffsetsX(gd * 2 - 1, pd)
                        NettoY += ImpositionHelper.GridOffsetsY(pd * 2 - 1, gd)

                        ' Each 2 mm arm is laid down first at double thickness in FrameColor, then
                        ' at normal thickness in ZNcolor. Later elements paint over earlier ones,
                        ' so this order leaves a FrameColor edge around the coloured line.
                        ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng(NettoX * 2.83464), CSng(NettoY * 2.83464), CSng((NettoX + 2) * 2.83464), CSng(NettoY * 2.83464), CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value * 2), FrameColor))
                        ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng(NettoX * 2.83464), CSng(NettoY * 2.83464), CSng(NettoX * 2.83464), CSng((NettoY + 2) * 2.83464), CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value * 2), FrameColor))
                        ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng(NettoX * 2.83464), CSng(NettoY * 2.83464), CSng((NettoX + 2) * 2.83464), CSng(NettoY * 2.83464), CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), ZNcolor))
                        ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng(NettoX * 2.83464), CSng(NettoY * 2.83464), CSng(NettoX * 2.83464), CSng((NettoY + 2) * 2.83464), CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), ZNcolor))



                        ' Top-right corner: X is measured back from the cell's right end, gd *
                        ' ScaleFactorA, and the arms run left and down.
                        NettoX = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + gd * ImpositionHelper.ScaleFactorA + wlasna_rotacja
                        NettoY = My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + (pd - 1) * ImpositionHelper.ScaleFactorB + SettingsFileWriter.DieCutGapHorizontal

                        NettoX -= ImpositionHelper.GridOffsetsX(gd * 2, pd)
                        NettoY += ImpositionHelper.GridOffsetsY(pd * 2 - 1, gd)


                        ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng((NettoX - 2) * 2.83464), CSng(NettoY * 2.83464), CSng(NettoX * 2.83464), CSng(NettoY * 2.83464), CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value * 2), FrameColor))
                        ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng(NettoX * 2.83464), CSng(NettoY * 2.83464), CSng(NettoX * 2.83464), CSng((NettoY + 2) * 2.83464), CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value * 2), FrameColor))
                        ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng((NettoX - 2) * 2.83464), CSng(NettoY * 2.83464), CSng(NettoX * 2.83464), CSng(NettoY * 2.83464), CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), ZNcolor))
                        ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng(NettoX * 2.83464), CSng(NettoY * 2.83464), CSng(NettoX * 2.83464), CSng((NettoY + 2) * 2.83464), CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), ZNcolor))


                        ' Bottom-left corner: Y is measured back from pd * ScaleFactorB, and the
                        ' arms run right and up.
                        NettoX = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + (gd - 1) * ImpositionHelper.ScaleFactorA + wlasna_rotacja
                        NettoY = My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + pd * ImpositionHelper.ScaleFactorB + SettingsFileWriter.DieCutGapHorizontal

                        NettoX += ImpositionHelper.GridOffsetsX(gd * 2 - 1, pd)
                        NettoY -= ImpositionHelper.GridOffsetsY(pd * 2, gd)


                        ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng(NettoX * 2.83464), CSng(NettoY * 2.83464), CSng((NettoX + 2) * 2.83464), CSng(NettoY * 2.83464), CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value * 2), FrameColor))
                        ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng(NettoX * 2.83464), CSng((NettoY - 2) * 2.83464), CSng(NettoX * 2.83464), CSng(NettoY * 2.83464), CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value * 2), FrameColor))
                        ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng(NettoX * 2.83464), CSng(NettoY * 2.83464), CSng((NettoX + 2) * 2.83464), CSng(NettoY * 2.83464), CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), ZNcolor))
                        ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng(NettoX * 2.83464), CSng((NettoY - 2) * 2.83464), CSng(NettoX * 2.83464), CSng(NettoY * 2.83464), CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), ZNcolor))


                        ' Bottom-right corner: both insets are subtracted, and the arms run left
                        ' and up toward the inside of the cell.
                        NettoX = My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + gd * ImpositionHelper.ScaleFactorA + wlasna_rotacja
                        NettoY = My.Settings.MarginesGorny + ImpositionHelper.MarginTopA + pd * ImpositionHelper.ScaleFactorB + SettingsFileWriter.DieCutGapHorizontal

                        NettoX -= ImpositionHelper.GridOffsetsX(gd * 2, pd)
                        NettoY -= ImpositionHelper.GridOffsetsY(pd * 2, gd)

                        ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng((NettoX - 2) * 2.83464), CSng(NettoY * 2.83464), CSng(NettoX * 2.83464), CSng(NettoY * 2.83464), CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value * 2), FrameColor))
                        ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng(NettoX * 2.83464), CSng((NettoY - 2) * 2.83464), CSng(NettoX * 2.83464), CSng(NettoY * 2.83464), CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value * 2), FrameColor))
                        ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng((NettoX - 2) * 2.83464), CSng(NettoY * 2.83464), CSng(NettoX * 2.83464), CSng(NettoY * 2.83464), CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), ZNcolor))
                        ImpositionHelper.CurrentPage.Elements.Add(New Line(CSng(NettoX * 2.83464), CSng((NettoY - 2) * 2.83464), CSng(NettoX * 2.83464), CSng(NettoY * 2.83464), CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), ZNcolor))

                    Next
                Next

            End If

        End If

    End Sub


End Class
End Namespace
