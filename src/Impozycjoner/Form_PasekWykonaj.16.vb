' Computes where printed marks sit on the sheet and passes each position to drawing routines that
' are not defined here. RysujBrodziki places up to three strips through RysujPasekPelneSekwencje.
' RysujPasery_cz and RysujPasery place individual marks through RysujPaseryZnacznik. Every
' position adds ImpositionHelper dimensions to My.Settings.MarginesGorny for the first coordinate
' and to My.Settings.MarginesLewy for the second. The toggles are read directly from the settings
' forms. RysujPasery sets the shared field _paseryOffset before it draws anything, so the corner
' marks always use the offset from the current call.
Imports System.Drawing.Imaging
Imports ceTe.DynamicPDF
Imports O2S.Components.PDFRender4NET
Imports ceTe.DynamicPDF.PageElements
Imports Imposition


Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each enabled toggle gets its own position, and the three strips are independent. Turning on
    ''' several of them draws several strips, and turning none on draws nothing.
    ''' </summary>
    Public Sub RysujBrodziki()

        Dim Y As Single = 0
        '=========================================================================================================
        'BRODZIKI NA GÓRZE ARKUSZA 
        '=========================================================================================================
        If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = True Then

            ' For example, with MarginesGorny 10, MarginTopA 20 and MarginLeftA 5, the strip
            ' starts at 25. That is an inset of 15 below the top boundary.
            Y = My.Settings.MarginesGorny + ImpositionHelper.MarginTopA - ImpositionHelper.MarginLeftA

            RysujPasekPelneSekwencje(Y)

        End If
        '=========================================================================================================
        'BRODZIKI NA DOLE ARKUSZA 
        '=========================================================================================================
        If My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value = True Then

            ' Mirrors the top inset from the bottom boundary and also subtracts the block height,
            ' so the strip ends at that inset instead of starting there. With MarginBottomA 500,
            ' the same inset of 15 and a height of 6, Y is 10 + 500 - 15 - 6 = 489.
            Y = My.Settings.MarginesGorny + ImpositionHelper.MarginBottomA - (ImpositionHelper.MarginTopA - ImpositionHelper.MarginLeftA) - My.Forms.Znaczniki_Paski.nud_Paski_WysokoscKostki.Value

            RysujPasekPelneSekwencje(Y)

        End If
        '=========================================================================================================
        'BRODZIKI NA WYCINCE ARKUSZA 
        '=========================================================================================================
        If My.Forms.Znaczniki_Paski.SB_PaseknaWycince.Value = True And My.Forms.Znaczniki_Paski.SB_PaseknaWycince.Enabled = True Then

            ' Centres the strip between MarginRightA and MarginBottomA - MarginRightB by taking
            ' their midpoint and subtracting half the block height. With MarginRightA 100,
            ' MarginBottomA 500, MarginRightB 200 and height 6, Y is 10 + 100 + 100 - 3 = 207.
            ' This strip is drawn only while its switch is both on and enabled.
            Y = My.Settings.MarginesGorny + ImpositionHelper.MarginRightA + (ImpositionHelper.MarginBottomA - ImpositionHelper.MarginRightB - ImpositionHelper.MarginRightA) / 2 - My.Forms.Znaczniki_Paski.nud_Paski_WysokoscKostki.Value / 2

            RysujPasekPelneSekwencje(Y)
        End If

    End Sub

    ''' <summary>
    ''' Places four marks at the corners of the rectangle from (0, 0) to (TrimOffsetMm,
    ''' BleedBottomMm), with no margins added. The far corners are pulled in by dlugosc so that a
    ''' mark of that length stays inside the rectangle. With 320, 450 and dlugosc 10, the marks fall
    ''' at (0,0), (0,440), (310,0) and (310,440).
    ''' </summary>
    Public Sub RysujPasery_cz(ByVal dlugosc As Integer)
        '-----------------------------------------------------------------------ROZMIESZCZENIE PASEROW

        RysujPaseryZnacznik(0, 0, Resources2.StringTable.LookupText(17208))
        RysujPaseryZnacznik(0, ImpositionHelper.BleedBottomMm - dlugosc, Resources2.StringTable.LookupText(17208))
        RysujPaseryZnacznik(ImpositionHelper.TrimOffsetMm - dlugosc, 0, Resources2.StringTable.LookupText(17208))
        RysujPaseryZnacznik(ImpositionHelper.TrimOffsetMm - dlugosc, ImpositionHelper.BleedBottomMm - dlugosc, Resources2.StringTable.LookupText(17208))

    End Sub

    'Pasery do druku
    Public Sub RysujPasery()

        ' ktore is a Single because it multiplies the gutter spacing in the edge loops below.
        Dim ktore As Single = 0
        Dim ile As Integer = 0
        ' Reset on every call, so the offset is zero unless the corner option and one of the two
        ' open modes below are active.
        _paseryOffset = 0


        'Pasery PRZY ROGACH------------------------------------------------------------------------------------------
        If My.Forms.Znaczniki_Pasery.sb_PaseryPRZYRogach.Value = True Then

            ' Both accepted open modes run identical steps. Any other mode leaves the offset at
            ' zero even when the corner option is on.
            If SettingsExport.SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then

                ' Exactly one of this line and the next applies, depending on the custom-distance
                ' switch. With _baseOffset 3, _longestMarkLength 5 and diameter 4, the offset is
                ' 12, and a custom distance of 6 gives 11 instead. When the margins button is
                ' checked, the extra spacing is then added on top of either value.
                If My.Forms.Znaczniki_Pasery.sb_OdlegloscPaserowWlasna.Value = False Then _paseryOffset = _baseOffset + _longestMarkLength + My.Forms.Znaczniki_Pasery.nud_PaserySrednica.Value

                If My.Forms.Znaczniki_Pasery.sb_OdlegloscPaserowWlasna.Value = True Then _paseryOffset = My.Forms.Znaczniki_Pasery.nud_OdlegloscPaserowWlasna.Value + _longestMarkLength

                If My.Forms.Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then _paseryOffset = _paseryOffset + My.Forms.Znaczniki_Marginesy.nud_OdstepDodatkowy.Value

            End If

            If SettingsExport.SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570) Then

                If My.Forms.Znaczniki_Pasery.sb_OdlegloscPaserowWlasna.Value = False Then _paseryOffset = _baseOffset + _longestMarkLength + My.Forms.Znaczniki_Pasery.nud_PaserySrednica.Value

                If My.Forms.Znaczniki_Pasery.sb_OdlegloscPaserowWlasna.Value = True Then _paseryOffset = My.Forms.Znaczniki_Pasery.nud_OdlegloscPaserowWlasna.Value + _longestMarkLength

                If My.Forms.Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then _paseryOffset = _paseryOffset + My.Forms.Znaczniki_Marginesy.nud_OdstepDodatkowy.Value

            End If


        End If

        ' The offset above is computed even when this button is off, but no mark is drawn unless
        ' it is checked.
        If My.Forms.Form_Glowna.ButtonX_ZnacznikiPasery.Checked = True Then


            If My.Forms.Znaczniki_Pasery.sb_PaseryPRZYRogach.Value = True Then

                ' Draws eight marks, two per corner. One is moved along the first coordinate by
                ' the offset and the other along the second. Each is moved away from its corner,
                ' which is why the offset is subtracted at the far sides.
                If My.Forms.Znaczniki_Pasery.sb_PaseryNarozneIKrawedziowe.Value = False Then

                    RysujPaseryZnacznik(My.Settings.MarginesGorny + ImpositionHelper.MarginRightA + _paseryOffset, My.Settings.MarginesLewy + ImpositionHelper.FoldTolerance, Resources2.StringTable.LookupText(69520))
                    RysujPaseryZnacznik(My.Settings.MarginesGorny + ImpositionHelper.MarginRightA, My.Settings.MarginesLewy + ImpositionHelper.FoldTolerance + _paseryOffset, Resources2.StringTable.LookupText(17202))

                    ' The far boundary on the second coordinate subtracts RegistrationDiameter, so
                    ' the mark stays within MarginTopB less FoldTolerance.
                    RysujPaseryZnacznik(My.Settings.MarginesGorny + ImpositionHelper.MarginRightA + _paseryOffset, My.Settings.MarginesLewy + ImpositionHelper.MarginTopB - ImpositionHelper.RegistrationDiameter - ImpositionHelper.FoldTolerance, Resources2.StringTable.LookupText(69520))
                    RysujPaseryZnacznik(My.Settings.MarginesGorny + ImpositionHelper.MarginRightA, My.Settings.MarginesLewy + ImpositionHelper.MarginTopB - ImpositionHelper.RegistrationDiameter - ImpositionHelper.FoldTolerance - _paseryOffset, Resources2.StringTable.LookupText(17202))

                    ' The far boundary on the first coordinate subtracts RegistrationDiameter in
                    ' the same way.
                    RysujPaseryZnacznik(My.Settings.MarginesGorny + ImpositionHelper.MarginBottomA - ImpositionHelper.MarginRightB - ImpositionHelper.RegistrationDiameter, My.Settings.MarginesLewy + ImpositionHelper.FoldTolerance + _paseryOffset, Resources2.StringTable.LookupText(17202))
                    RysujPaseryZnacznik(My.Settings.MarginesGorny + ImpositionHelper.MarginBottomA - ImpositionHelper.MarginRightB - ImpositionHelper.RegistrationDiameter, My.Settings.MarginesLewy + ImpositionHelper.MarginTopB - ImpositionHelper.RegistrationDiameter - ImpositionHelper.FoldTolerance - _paseryOffset, Resources2.StringTable.LookupText(17202))
                    RysujPaseryZnacznik(My.Settings.MarginesGorny + ImpositionHelper.MarginBottomA - ImpositionHelper.MarginRightB - ImpositionHelper.RegistrationDiameter - _paseryOffset, My.Settings.MarginesLewy + ImpositionHelper.MarginTopB - ImpositionHelper.RegistrationDiameter - ImpositionHelper.FoldTolerance, Resources2.StringTable.LookupText(69520))
                    RysujPaseryZnacznik(My.Settings.MarginesGorny + ImpositionHelper.MarginBottomA - ImpositionHelper.MarginRightB - ImpositionHelper.RegistrationDiameter - _paseryOffset, My.Settings.MarginesLewy + ImpositionHelper.FoldTolerance, Resources2.StringTable.LookupText(69520))

                End If

            End If

            ' With neither corner option on, four marks sit exactly at the inner corners with no
            ' offset. When the corner-and-edge switch is on, no corner marks are drawn by this
            ' method at all.
            If My.Forms.Znaczniki_Pasery.sb_PaseryPRZYRogach.Value = False And My.Forms.Znaczniki_Pasery.sb_PaseryNarozneIKrawedziowe.Value = False Then


                RysujPaseryZnacznik(My.Settings.MarginesGorny + ImpositionHelper.MarginRightA, My.Settings.MarginesLewy + ImpositionHelper.FoldTolerance, Resources2.StringTable.LookupText(17208))
                RysujPaseryZnacznik(My.Settings.MarginesGorny + ImpositionHelper.MarginRightA, My.Settings.MarginesLewy + ImpositionHelper.MarginTopB - ImpositionHelper.RegistrationDiameter - ImpositionHelper.FoldTolerance, Resources2.StringTable.LookupText(17208))

                RysujPaseryZnacznik(My.Settings.MarginesGorny + ImpositionHelper.MarginBottomA - ImpositionHelper.MarginRightB - ImpositionHelper.RegistrationDiameter, My.Settings.MarginesLewy + ImpositionHelper.FoldTolerance, Resources2.StringTable.LookupText(17208))
                RysujPaseryZnacznik(My.Settings.MarginesGorny + ImpositionHelper.MarginBottomA - ImpositionHelper.MarginRightB - ImpositionHelper.RegistrationDiameter, My.Settings.MarginesLewy + ImpositionHelper.MarginTopB - ImpositionHelper.RegistrationDiameter - ImpositionHelper.FoldTolerance, Resources2.StringTable.LookupText(17208))

            End If


            ' The guard keeps a zero count out of the loop. Each step draws a pair of marks, one
            ' at the near boundary of the first coordinate and one at the far boundary. The far
            ' mark is pulled in by RegistrationLongSideBand so that it ends at that boundary.
            If My.Forms.Znaczniki_Pasery.nud_PaseryLongBok.Value > 0 Then

                ile = My.Forms.Znaczniki_Pasery.nud_PaseryLongBok.Value
                ' Spacing is the gutter divided by count+1, so marks fall strictly between the
                ' corners. For example, 3 marks on a 300 mm gutter are 75 mm apart, at 75, 150 and
                ' 225. Subtracting half of RegistrationLongSideBand centres each mark on its point.
                For ktore = 1 To My.Forms.Znaczniki_Pasery.nud_PaseryLongBok.Value

                    RysujPaseryZnacznik(My.Settings.MarginesGorny + ImpositionHelper.MarginRightA, ((My.Settings.MarginesLewy + ImpositionHelper.FoldTolerance) + ktore * (ImpositionHelper.LeftGutterMm / (ile + 1))) - ImpositionHelper.RegistrationLongSideBand / 2, Resources2.StringTable.LookupText(17202))
                    RysujPaseryZnacznik(My.Settings.MarginesGorny + ImpositionHelper.MarginBottomA - ImpositionHelper.MarginRightB - ImpositionHelper.RegistrationLongSideBand, ((My.Settings.MarginesLewy + ImpositionHelper.FoldTolerance) + ktore * (ImpositionHelper.LeftGutterMm / (ile + 1))) - ImpositionHelper.RegistrationLongSideBand / 2, Resources2.StringTable.LookupText(17202))


                Next

            End If

            If My.Forms.Znaczniki_Pasery.nud_PaseryShortBok.Value > 0 Then

                ile = My.Forms.Znaczniki_Pasery.nud_PaseryShortBok.Value
                ' Same even spacing as the long edge, run along the first coordinate using
                ' TopGutterMm, and centred by half of RegistrationShortSideBand.
                For ktore = 1 To My.Forms.Znaczniki_Pasery.nud_PaseryShortBok.Value

                    RysujPaseryZnacznik(((My.Settings.MarginesGorny + ImpositionHelper.MarginRightA) + ktore * (ImpositionHelper.TopGutterMm / (ile + 1))) - ImpositionHelper.RegistrationShortSideBand / 2, My.Settings.MarginesLewy + ImpositionHelper.FoldTolerance, Resources2.StringTable.LookupText(69520))
                    ' The opposite-edge mark subtracts RegistrationShortSideBand and FoldTolerance
                    ' from MarginTopB, so it sits inside the far boundary of the second
                    ' coordinate.
                    RysujPaseryZnacznik(((My.Settings.MarginesGorny + ImpositionHelper.MarginRightA) + ktore * (ImpositionHelper.TopGutterMm / (ile + 1))) - ImpositionHelper.RegistrationShortSideBand / 2, My.Settings.MarginesLewy + ImpositionHelper.MarginTopB - ImpositionHelper.RegistrationShortSideBand - ImpositionHelper.FoldTolerance, Resources2.StringTable.LookupText(69520))

                Next

            End If

        End If

    End Sub


End Class
End Namespace
