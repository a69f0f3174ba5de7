' Chooses a colour for one kind of sheet mark and then picks which mark indices to draw for the
' current sheet side, based on the signature size, the imposition mode and the first scheme code.
' The colour comes from the settings on My.Forms.Znaczniki_Falcowanie, either plain CMYK or a spot
' ink. A named spot ink is also recorded in SettingsExport.SettingsFileWriter.ResourceMap. Each
' selected index is passed with that colour to Rysuj_ZnacznikLamaniaKrzyzowego, so the settings
' form, ImpositionHelper, SheetLayout and the Form_Glowna grid must all be filled in before this
' routine runs.
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Imports System.Security.AccessControl
Imports System.Data.OleDb
Imports ceTe.DynamicPDF

Imports O2S.Components.PDFRender4NET
Imports O2S.Components.PDFView4NET

Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' stronaarkusza is matched as an exact string, mostly against "A" and "A2". A side that
    ''' matches no test below draws nothing, and so does a signature size other than 8, 12 or 16.
    ''' </summary>
    Sub RysujZnacznikiLamaniaKrzyzowego(ByVal stronaarkusza As String)

        ' Kolor is always set below because zFK_Spot is either False or True, and it is passed
        ' unchanged to every draw call in this routine.
        Dim Kolor As ceTe.DynamicPDF.Color = Nothing

        ' The settings hold the CMYK components as percentages, and DynamicPDF expects fractions,
        ' so each is divided by 100; for example C=100, M=50, Y=0, K=20 becomes 1.0, 0.5, 0.0,
        ' 0.2.
        If My.Forms.Znaczniki_Falcowanie.zFK_Spot = False Then
            Kolor = New ceTe.DynamicPDF.CmykColor(My.Forms.Znaczniki_Falcowanie.zFK_C / 100, My.Forms.Znaczniki_Falcowanie.zFK_M / 100, My.Forms.Znaczniki_Falcowanie.zFK_Y / 100, My.Forms.Znaczniki_Falcowanie.zFK_K / 100)
        End If

        ' In spot mode the CMYK percentages become the alternate colour of a named ink, and
        ' zFK_SpotTinta, also a percentage, sets the tint, so a tint of 30 gives 0.3.
        If My.Forms.Znaczniki_Falcowanie.zFK_Spot = True Then
            Dim cmykAlternateColor As New ceTe.DynamicPDF.CmykColor(My.Forms.Znaczniki_Falcowanie.zFK_C / 100, My.Forms.Znaczniki_Falcowanie.zFK_M / 100, My.Forms.Znaczniki_Falcowanie.zFK_Y / 100, My.Forms.Znaczniki_Falcowanie.zFK_K / 100)
            Dim spotInk As New ceTe.DynamicPDF.SpotColorInk(My.Forms.Znaczniki_Falcowanie.zFK_SpotName, cmykAlternateColor)
            Kolor = New ceTe.DynamicPDF.SpotColor(My.Forms.Znaczniki_Falcowanie.zFK_SpotTinta / 100, spotInk)

            ' The name "All" replaces the named ink with ImpositionHelper.RegistrationSpotInk at
            ' the same tint, so the CMYK alternate built above is discarded.
            If My.Forms.Znaczniki_Falcowanie.zFK_SpotName = "All" Then
                Kolor = New ceTe.DynamicPDF.SpotColor(My.Forms.Znaczniki_Falcowanie.zFK_SpotTinta / 100, Imposition.ImpositionHelper.RegistrationSpotInk)
            End If


            ' Only real ink names are written to ResourceMap, under the name with a value such as
            ' "0, 100, 100, 0". Calling Remove before Add replaces any earlier entry for the same
            ' name, so repeated calls keep a single entry per ink.
            If My.Forms.Znaczniki_Falcowanie.zFK_SpotName <> "All" Then
                SettingsExport.SettingsFileWriter.ResourceMap.Remove(My.Forms.Znaczniki_Falcowanie.zFK_SpotName)
                SettingsExport.SettingsFileWriter.ResourceMap.Add(My.Forms.Znaczniki_Falcowanie.zFK_SpotName, My.Forms.Znaczniki_Falcowanie.zFK_C & ", " & My.Forms.Znaczniki_Falcowanie.zFK_M & ", " & My.Forms.Znaczniki_Falcowanie.zFK_Y & ", " & My.Forms.Znaczniki_Falcowanie.zFK_K)
            End If
        End If

        ' Each scheme test below is a separate If rather than ElseIf, so every test is evaluated,
        ' and each one that matches adds its calls in the order written.
        Select Case PrintLayout.SheetLayout.SignatureSize
            Case 8
                ' With 8 pages only side "A" gets marks. Each of the eight mode and scheme
                ' combinations tested here draws index 1 alone.
                If stronaarkusza = "A" Then
                    ' The mode and scheme names come from the string table, so these comparisons
                    ' depend on the text that LookupText returns for each key.
                    If Imposition.ImpositionHelper.ModeName = Resources2.StringTable.LookupText(28476) Then
                        If PrintLayout.SheetLayout.SchemeCodes(0) = Resources2.StringTable.LookupText(115322) Then Rysuj_ZnacznikLamaniaKrzyzowego(1, Kolor)
                        If PrintLayout.SheetLayout.SchemeCodes(0) = Resources2.StringTable.LookupText(115340) Then Rysuj_ZnacznikLamaniaKrzyzowego(1, Kolor)
                        If PrintLayout.SheetLayout.SchemeCodes(0) = Resources2.StringTable.LookupText(115358) Then Rysuj_ZnacznikLamaniaKrzyzowego(1, Kolor)
                        If PrintLayout.SheetLayout.SchemeCodes(0) = Resources2.StringTable.LookupText(115376) Then Rysuj_ZnacznikLamaniaKrzyzowego(1, Kolor)
                    End If

                    If Imposition.ImpositionHelper.ModeName = Resources2.StringTable.LookupText(17202) Then
                        If PrintLayout.SheetLayout.SchemeCodes(0) = Resources2.StringTable.LookupText(115994) Then Rysuj_ZnacznikLamaniaKrzyzowego(1, Kolor)
                        If PrintLayout.SheetLayout.SchemeCodes(0) = Resources2.StringTable.LookupText(116012) Then Rysuj_ZnacznikLamaniaKrzyzowego(1, Kolor)
                        If PrintLayout.SheetLayout.SchemeCodes(0) = Resources2.StringTable.LookupText(116030) Then Rysuj_ZnacznikLamaniaKrzyzowego(1, Kolor)
                        If PrintLayout.SheetLayout.SchemeCodes(0) = Resources2.StringTable.LookupText(116048) Then Rysuj_ZnacznikLamaniaKrzyzowego(1, Kolor)
                    End If
                End If

            ' With 12 pages the side is not checked except in the grid test, so schemes 110640,
            ' 110666 and 110692 draw on every side that reaches this routine.
            Case 12
                If PrintLayout.SheetLayout.SchemeCodes(0) = Resources2.StringTable.LookupText(110614) Then
                    Rysuj_ZnacznikLamaniaKrzyzowego(3, Kolor)
                    ' The grid cell is taken from column LookupText(56644) at row
                    ' _columnCountFirst, and CStr turns an empty value into an empty string.
                    ' Because And does not short-circuit, the cell is read even when the side is
                    ' not "A2". Index 2 is added only when the cell text equals the literal plus
                    ' Messages.ResourceStringSB.
                    If CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(56644), _columnCountFirst).Value) = "dość na brzegu" & Messages.ResourceStringSB And stronaarkusza = "A2" Then Rysuj_ZnacznikLamaniaKrzyzowego(2, Kolor)
                End If
                If PrintLayout.SheetLayout.SchemeCodes(0) = Resources2.StringTable.LookupText(110640) Then Rysuj_ZnacznikLamaniaKrzyzowego(1, Kolor)

                If PrintLayout.SheetLayout.SchemeCodes(0) = Resources2.StringTable.LookupText(110666) Then Rysuj_ZnacznikLamaniaKrzyzowego(3, Kolor)

                If PrintLayout.SheetLayout.SchemeCodes(0) = Resources2.StringTable.LookupText(110692) Then Rysuj_ZnacznikLamaniaKrzyzowego(1, Kolor)


            ' With 16 pages each mode has its own group of schemes. In every group, side "A" gets
            ' two or three indices, while side "A2" gets at most one index and only when the grid
            ' test passes.
            Case 16
                If Imposition.ImpositionHelper.ModeName = Resources2.StringTable.LookupText(28476) Then
                    ' For example, with scheme 111916 side "A" draws 2 then 3, side "A2" with a
                    ' matching cell draws 3, and "A2" without a match draws nothing.
                    If PrintLayout.SheetLayout.SchemeCodes(0) = Resources2.StringTable.LookupText(111916) Then
                        If stronaarkusza = "A" Then Rysuj_ZnacznikLamaniaKrzyzowego(2, Kolor)
                        If stronaarkusza = "A" Then Rysuj_ZnacznikLamaniaKrzyzowego(3, Kolor)
                        If CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(56644), _columnCountFirst).Value) = "dość na brzegu" & Messages.ResourceStringSB And stronaarkusza = "A2" Then Rysuj_ZnacznikLamaniaKrzyzowego(3, Kolor)
                    End If

                    If PrintLayout.SheetLayout.SchemeCodes(0) = Resources2.StringTable.LookupText(111942) Then
                        If stronaarkusza = "A" Then Rysuj_ZnacznikLamaniaKrzyzowego(2, Kolor)
                        If stronaarkusza = "A" Then Rysuj_ZnacznikLamaniaKrzyzowego(1, Kolor)
                        If CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(56644), _columnCountFirst).Value) = "dość na brzegu" & Messages.ResourceStringSB And stronaarkusza = "A2" Then Rysuj_ZnacznikLamaniaKrzyzowego(1, Kolor)
                    End If

                    ' Scheme 111968 draws 1, 2 and 3 on side "A", and on a matching "A2" it
                    ' repeats only index 3.
                    If PrintLayout.SheetLayout.SchemeCodes(0) = Resources2.StringTable.LookupText(111968) Then
                        If stronaarkusza = "A" Then Rysuj_ZnacznikLamaniaKrzyzowego(1, Kolor)
                        If stronaarkusza = "A" Then Rysuj_ZnacznikLamaniaKrzyzowego(2, Kolor)
                        If stronaarkusza = "A" Then Rysuj_ZnacznikLamaniaKrzyzowego(3, Kolor)
                        If CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(56644), _columnCountFirst).Value) = "dość na brzegu" & Messages.ResourceStringSB And stronaarkusza = "A2" Then Rysuj_ZnacznikLamaniaKrzyzowego(3, Kolor)
                    End If

                    ' Schemes 111994 and 112098 draw all three indices on side "A" but add index 1
                    ' on "A2", not index 3 as 111968 and 112072 do.
                    If PrintLayout.SheetLayout.SchemeCodes(0) = Resources2.StringTable.LookupText(111994) Then
                        If stronaarkusza = "A" Then Rysuj_ZnacznikLamaniaKrzyzowego(1, Kolor)
                        If stronaarkusza = "A" Then Rysuj_ZnacznikLamaniaKrzyzowego(2, Kolor)
                        If stronaarkusza = "A" Then Rysuj_ZnacznikLamaniaKrzyzowego(3, Kolor)
                        If CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(56644), _columnCountFirst).Value) = "dość na brzegu" & Messages.ResourceStringSB And stronaarkusza = "A2" Then Rysuj_ZnacznikLamaniaKrzyzowego(1, Kolor)
                    End If

                    ' Scheme 112020 has the same calls as 111916: indices 2 and 3 on "A" and index
                    ' 3 on a matching "A2".
                    If PrintLayout.SheetLayout.SchemeCodes(0) = Resources2.StringTable.LookupText(112020) Then
                        If stronaarkusza = "A" Then Rysuj_ZnacznikLamaniaKrzyzowego(2, Kolor)
                        If stronaarkusza = "A" Then Rysuj_ZnacznikLamaniaKrzyzowego(3, Kolor)
                        If CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(56644), _columnCountFirst).Value) = "dość na brzegu" & Messages.ResourceStringSB And stronaarkusza = "A2" Then Rysuj_ZnacznikLamaniaKrzyzowego(3, Kolor)
                    End If

                    ' Scheme 112046 draws 1 and 2 on "A"; the "A2" case adds index 1.
                    If PrintLayout.SheetLayout.SchemeCodes(0) = Resources2.StringTable.LookupText(112046) Then
                        If stronaarkusza = "A" Then Rysuj_ZnacznikLamaniaKrzyzowego(1, Kolor)
                        If stronaarkusza = "A" Then Rysuj_ZnacznikLamaniaKrzyzowego(2, Kolor)
                        If CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(56644), _columnCountFirst).Value) = "dość na brzegu" & Messages.ResourceStringSB And stronaarkusza = "A2" Then Rysuj_ZnacznikLamaniaKrzyzowego(1, Kolor)
                    End If

                    ' Scheme 112072 draws 1, 2 and 3 on "A" and index 3 on a matching "A2".
                    If PrintLayout.SheetLayout.SchemeCodes(0) = Resources2.StringTable.LookupText(112072) Then
                        If stronaarkusza = "A" Then Rysuj_ZnacznikLamaniaKrzyzowego(1, Kolor)
                        If stronaarkusza = "A" Then Rysuj_ZnacznikLamaniaKrzyzowego(2, Kolor)
                        If stronaarkusza = "A" Then Rysuj_ZnacznikLamaniaKrzyzowego(3, Kolor)
                        If CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(56644), _columnCountFirst).Value) = "dość na brzegu" & Messages.ResourceStringSB And stronaarkusza = "A2" Then Rysuj_ZnacznikLamaniaKrzyzowego(3, Kolor)
                    End If

                    If PrintLayout.SheetLayout.SchemeCodes(0) = Resources2.StringTable.LookupText(112098) Then
                        If stronaarkusza = "A" Then Rysuj_ZnacznikLamaniaKrzyzowego(1, Kolor)
                        If stronaarkusza = "A" Then Rysuj_ZnacznikLamaniaKrzyzowego(2, Kolor)
                        If stronaarkusza = "A" Then Rysuj_ZnacznikLamaniaKrzyzowego(3, Kolor)
                        If CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(56644), _columnCountFirst).Value) = "dość na brzegu" & Messages.ResourceStringSB And stronaarkusza = "A2" Then Rysuj_ZnacznikLamaniaKrzyzowego(1, Kolor)
                    End If
                End If

                ' In the second mode the same pattern holds. The index added on "A2" is always one
                ' that side "A" also draws: 1 when the pair is 1 and 2, and 3 when the pair is 2
                ' and 3.
                If Imposition.ImpositionHelper.ModeName = Resources2.StringTable.LookupText(17202) Then
                    ' Scheme 113362 draws 1 and 2 on "A", and index 1 on a matching "A2".
                    If PrintLayout.SheetLayout.SchemeCodes(0) = Resources2.StringTable.LookupText(113362) Then
                        If stronaarkusza = "A" Then Rysuj_ZnacznikLamaniaKrzyzowego(1, Kolor)
                        If stronaarkusza = "A" Then Rysuj_ZnacznikLamaniaKrzyzowego(2, Kolor)
                        If CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(56644), _columnCountFirst).Value) = "dość na brzegu" & Messages.ResourceStringSB And stronaarkusza = "A2" Then Rysuj_ZnacznikLamaniaKrzyzowego(1, Kolor)
                    End If

                    ' Schemes 113388 and 113414 draw 2 and 3 on "A", and index 3 on a matching
                    ' "A2".
                    If PrintLayout.SheetLayout.SchemeCodes(0) = Resources2.StringTable.LookupText(113388) Then
                        If stronaarkusza = "A" Then Rysuj_ZnacznikLamaniaKrzyzowego(2, Kolor)
                        If stronaarkusza = "A" Then Rysuj_ZnacznikLamaniaKrzyzowego(3, Kolor)
                        If CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(56644), _columnCountFirst).Value) = "dość na brzegu" & Messages.ResourceStringSB And stronaarkusza = "A2" Then Rysuj_ZnacznikLamaniaKrzyzowego(3, Kolor)
                    End If

                    If PrintLayout.SheetLayout.SchemeCodes(0) = Resources2.StringTable.LookupText(113414) Then
                        If stronaarkusza = "A" Then Rysuj_ZnacznikLamaniaKrzyzowego(2, Kolor)
                        If stronaarkusza = "A" Then Rysuj_ZnacznikLamaniaKrzyzowego(3, Kolor)
                        If CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(56644), _columnCountFirst).Value) = "dość na brzegu" & Messages.ResourceStringSB And stronaarkusza = "A2" Then Rysuj_ZnacznikLamaniaKrzyzowego(3, Kolor)
                    End If

                    ' Scheme 113440 draws 1 and 2 on "A", and index 1 on a matching "A2".
                    If PrintLayout.SheetLayout.SchemeCodes(0) = Resources2.StringTable.LookupText(113440) Then
                        If stronaarkusza = "A" Then Rysuj_ZnacznikLamaniaKrzyzowego(1, Kolor)
                        If stronaarkusza = "A" Then Rysuj_ZnacznikLamaniaKrzyzowego(2, Kolor)
                        If CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(56644), _columnCountFirst).Value) = "dość na brzegu" & Messages.ResourceStringSB And stronaarkusza = "A2" Then Rysuj_ZnacznikLamaniaKrzyzowego(1, Kolor)
                    End If

                    ' Scheme 113466 is the only branch that tests a third side value: index 2 is
                    ' drawn when the side equals LookupText(15146), and not on side "A".
                    If PrintLayout.SheetLayout.SchemeCodes(0) = Resources2.StringTable.LookupText(113466) Then
                        If stronaarkusza = "A" Then Rysuj_ZnacznikLamaniaKrzyzowego(1, Kolor)
                        If stronaarkusza = "A" Then Rysuj_ZnacznikLamaniaKrzyzowego(3, Kolor)
                        If stronaarkusza = Resources2.StringTable.LookupText(15146) Then Rysuj_ZnacznikLamaniaKrzyzowego(2, Kolor)
                        ' As in the other branches, index 3 is added on side "A2" only when the
                        ' grid cell text matches the literal plus Messages.ResourceStringSB.
                        If CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M(Resources2.StringTable.LookupText(56644), _columnCountFirst).Value) = "dość na brzegu" & Messages.ResourceStringSB And stronaarkusza = "A2" Then Rysuj_ZnacznikLamaniaKrzyzowego(3, Kolor)
                    End If
                End If

        End Select

    End Sub
End Class
End Namespace
