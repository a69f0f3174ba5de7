' Draws guide marks onto the imposed PDF page that is currently being built. One routine adds grey
' axis lines: solid lines shifted by the per-page X/Y offsets, plus dashed lines through the sheet
' centre. The other routine stamps a scaled, centred copy of the first page of one of two PDF
' files, chosen by the page number. Both routines add to ImpositionHelper.CurrentPage, so the
' caller must point it at the right page before calling. Sizes from the form are in millimetres
' and are converted to points by multiplying by 72/25.4 (about 2.8346).
Imports System.IO
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF.Merger
Imports SettingsExport
Imports Imposition

Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' H1pt and V1pt are the page width and height in points. aktual_page picks the odd-page offset
    ''' pair (1) or the even-page offset pair (2).
    ''' </summary>
    Sub RysowanieOsiPrzesuniecia(ByVal H1pt As Single, ByVal V1pt As Single, ByVal aktual_page As Integer)
        ' Rysowanie osi przesunięcia
        If Form_Glowna.RB_TrybOffsetowy.Value = False And Form_Glowna.SB_PZ_CyfraPapier.Value = True Then
            If Form_Glowna.sb_OsiePapieru.Value = True Then
                ' 25% black, lighter than the 50% used for the centre lines, so the two sets of
                ' lines can be told apart.
                Dim kolorOsiPrzesuniecia As CmykColor = New CmykColor(0, 0, 0, 0.25)
                ' The vertical line sits at the horizontal centre plus the odd-page X offset. For
                ' example, H1pt = 600 with an offset of 3 mm gives x = 300 + 8.50 = 308.50 pt.
                If aktual_page = 1 Then
                    '--- linia horyzontalna
                    ImpositionHelper.CurrentPage.Elements.Add(New Line((H1pt / 2.0!) + (Form_Glowna.DI_X_Nieparzysta.Value * 2.83464), 0, (H1pt / 2) + (Form_Glowna.DI_X_Nieparzysta.Value * 2.83464), V1pt, 0.5, kolorOsiPrzesuniecia, ceTe.DynamicPDF.LineStyle.Solid))
                    '--- linia vertikalna
                    ImpositionHelper.CurrentPage.Elements.Add(New Line(0, (V1pt / 2.0!) + (Form_Glowna.DI_Y_Nieparzysta.Value * 2.83464), H1pt, (V1pt / 2.0!) + (Form_Glowna.DI_Y_Nieparzysta.Value * 2.83464), 0.5, kolorOsiPrzesuniecia, ceTe.DynamicPDF.LineStyle.Solid))
                End If
                ' Any aktual_page other than 1 or 2 adds no shifted lines, but the unshifted
                ' centre lines below are still drawn.
                If aktual_page = 2 Then
                    '--- linia horyzontalna
                    ImpositionHelper.CurrentPage.Elements.Add(New Line((H1pt / 2) + (Form_Glowna.DI_X_Parzysta.Value * 2.83464), 0, (H1pt / 2) + (Form_Glowna.DI_X_Parzysta.Value * 2.83464), V1pt, 0.5, kolorOsiPrzesuniecia, ceTe.DynamicPDF.LineStyle.Solid))
                    '--- linia vertikalna
                    ImpositionHelper.CurrentPage.Elements.Add(New Line(0, (V1pt / 2) + (Form_Glowna.DI_Y_Parzysta.Value * 2.83464), H1pt, (V1pt / 2) + (Form_Glowna.DI_Y_Parzysta.Value * 2.83464), 0.5, kolorOsiPrzesuniecia, ceTe.DynamicPDF.LineStyle.Solid))
                End If
                ' The centre lines are dashed and unshifted, so the gap between them and the solid
                ' lines shows the applied offset.
                Dim kolorOsiSrodkowych As CmykColor = New CmykColor(0, 0, 0, 0.5)
                '--- linia horyzontalna - poziom srodek środek. 
                ImpositionHelper.CurrentPage.Elements.Add(New Line((H1pt / 2.0!), 0, (H1pt / 2.0!), V1pt, 0.5, kolorOsiSrodkowych, ceTe.DynamicPDF.LineStyle.DashLarge))
                '--- linia vertikalna - poziom srodek środek. 
                ImpositionHelper.CurrentPage.Elements.Add(New Line(0, (V1pt / 2.0!), H1pt, (V1pt / 2.0!), 0.5, kolorOsiSrodkowych, ceTe.DynamicPDF.LineStyle.DashLarge))
                ' Called only when the axes are drawn, after the lines have been added.
                RysujPozycjonowanie()
            End If
        End If
    End Sub

    ''' <summary>
    ''' aktualna selects which of the two files is stamped: 1 for the first, 2 for the second. Any
    ''' other value adds nothing.
    ''' </summary>
    Sub RysowanieNumerowStron(ByVal aktualna As Integer)
        ' Stamping is allowed when either checkbox is on and the current open mode matches the
        ' text paired with that checkbox.
        Dim DOZWOLONE As Boolean = False
        If (Form_Glowna.btn_OznaczeniaArkuszy_I.Checked = True) And (SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850)) Then DOZWOLONE = True
        If (Form_Glowna.btn_OznaczeniaArkuszy_M.Checked = True) And (SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570)) Then DOZWOLONE = True
        If DOZWOLONE = True Then
            ' Both files must exist, even though each call uses only one of them.
            If File.Exists(SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(119218)) = True And File.Exists(SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(119246)) = True Then
                Dim Comp_V_XY As Single = 0
                If Form_Glowna.RB_TrybOffsetowy.Value = True And Form_Glowna.sb_PokazujArkusz.Value = True Then
                    ' The vertical shift in points is plate height minus paper height minus bottom
                    ' margin plus the lapki value. For example, 720 − 700 − 10 + 5 = 15 mm, which
                    ' gives 42.52 pt.
                    Comp_V_XY = (CDec(Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value + Form_Glowna.NUD_Lapki_I.Value) * (2.8346456692913384))
                    If SettingsFileWriter.IsLoaded = True And aktualna = 1 Then
                        Dim MyImportedPageArea1 As ImportedPageArea = New ImportedPageArea(SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(119218), 1, 0, 0)
                        ' The height is set to 60% of the paper height. For example, 450 mm gives
                        ' 450 × 2.8346 × 0.6 = 765.35 pt.
                        MyImportedPageArea1.Height = CSng(Form_Glowna.NUD_RPapieru_Wys_I.Value * (2.8346456692913384) * (0.6))
                        If Form_Glowna.sb_RozmiarMakiety.Checked = True Then MyImportedPageArea1.Height = CSng(Form_Glowna.Final_VPZ * (2.8346456692913384) * (0.6))
                        ' Makes the horizontal scale equal to the vertical one, so the Width read
                        ' on the next line matches the chosen height.
                        MyImportedPageArea1.ScaleX = MyImportedPageArea1.ScaleY
                        ' Centres the stamp horizontally on the sheet. For example, a 320 mm sheet
                        ' has its centre at 453.54 pt, so a width of 200 pt gives X = 353.54.
                        MyImportedPageArea1.X = CSng(SettingsFileWriter.SheetWidth / 2.0! * (2.8346456692913384) - (MyImportedPageArea1.Width / 2))
                        MyImportedPageArea1.Y = CSng((Form_Glowna.NUD_RPapieru_Wys_I.Value / 2) * (2.8346456692913384) - (MyImportedPageArea1.Height / 2))
                        If Form_Glowna.sb_RozmiarMakiety.Checked = True Then MyImportedPageArea1.Y = CSng(Form_Glowna.Final_VPZ / 2.0! * (2.8346456692913384) - (MyImportedPageArea1.Height / 2))
                        ' The plate-based shift is applied only when the page is centred on the
                        ' paper height, not on the mockup size.
                        If Form_Glowna.sb_RozmiarMakiety.Checked = False Then MyImportedPageArea1.Y = MyImportedPageArea1.Y + Comp_V_XY
                        ImpositionHelper.CurrentPage.Elements.Add(MyImportedPageArea1)
                    End If
                    If SettingsFileWriter.IsLoaded = True And aktualna = 2 Then
                        ' Same placement as the page-1 block, using the second file.
                        Dim MyImportedPageArea1 As ImportedPageArea = New ImportedPageArea(SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(119246), 1, 0, 0)
                        MyImportedPageArea1.Height = CSng(Form_Glowna.NUD_RPapieru_Wys_I.Value * (2.8346456692913384) * (0.6))
                        If Form_Glowna.sb_RozmiarMakiety.Checked = True Then MyImportedPageArea1.Height = CSng(Form_Glowna.Final_VPZ * (2.8346456692913384) * (0.6))
                        MyImportedPageArea1.ScaleX = MyImportedPageArea1.ScaleY
                        MyImportedPageArea1.X = CSng(SettingsFileWriter.SheetWidth / 2.0! * (2.8346456692913384) - (MyImportedPageArea1.Width / 2))
                        MyImportedPageArea1.Y = CSng((Form_Glowna.NUD_RPapieru_Wys_I.Value / 2) * (2.8346456692913384) - (MyImportedPageArea1.Height / 2))
                        If Form_Glowna.sb_RozmiarMakiety.Checked = True Then MyImportedPageArea1.Y = CSng(Form_Glowna.Final_VPZ / 2.0! * (2.8346456692913384) - (MyImportedPageArea1.Height / 2))
                        If Form_Glowna.sb_RozmiarMakiety.Checked = False Then MyImportedPageArea1.Y = MyImportedPageArea1.Y + Comp_V_XY
                        ImpositionHelper.CurrentPage.Elements.Add(MyImportedPageArea1)
                    End If
                Else
                    Comp_V_XY = 0
                    If SettingsFileWriter.IsLoaded = True And aktualna = 1 Then
                        ' Without offset mode plus sheet view, the stamp is centred on the whole
                        ' sheet and no vertical shift is added.
                        Dim MyImportedPageArea1 As ImportedPageArea = New ImportedPageArea(SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(119218), 1, 0, 0)
                        ' Without the offset sheet view, SheetHeight takes the place of the paper
                        ' height.
                        MyImportedPageArea1.Height = CSng(SettingsFileWriter.SheetHeight * (2.8346456692913384) * 0.6)
                        MyImportedPageArea1.ScaleX = MyImportedPageArea1.ScaleY
                        MyImportedPageArea1.X = CSng(SettingsFileWriter.SheetWidth / 2.0! * (2.8346456692913384) - (MyImportedPageArea1.Width / 2))
                        MyImportedPageArea1.Y = CSng((SettingsFileWriter.SheetHeight / 2.0!) * (2.8346456692913384) - (MyImportedPageArea1.Height / 2))
                        MyImportedPageArea1.Y = MyImportedPageArea1.Y + Comp_V_XY
                        ImpositionHelper.CurrentPage.Elements.Add(MyImportedPageArea1)
                    End If
                    If SettingsFileWriter.IsLoaded = True And aktualna = 2 Then
                        Dim MyImportedPageArea1 As ImportedPageArea = New ImportedPageArea(SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(119246), 1, 0, 0)
                        MyImportedPageArea1.Height = CSng(SettingsFileWriter.SheetHeight * (2.8346456692913384) * 0.6)
                        MyImportedPageArea1.ScaleX = MyImportedPageArea1.ScaleY
                        MyImportedPageArea1.X = CSng(SettingsFileWriter.SheetWidth / 2.0! * (2.8346456692913384) - (MyImportedPageArea1.Width / 2))
                        MyImportedPageArea1.Y = CSng((SettingsFileWriter.SheetHeight / 2.0!) * (2.8346456692913384) - (MyImportedPageArea1.Height / 2))
                        MyImportedPageArea1.Y = MyImportedPageArea1.Y + Comp_V_XY
                        ImpositionHelper.CurrentPage.Elements.Add(MyImportedPageArea1)
                    End If
                End If
            End If
        End If
    End Sub
End Class
End Namespace
