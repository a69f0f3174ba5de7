' Draws one vertical die-cut mark on the current PDF page for 12-page signatures, and lets Escape
' set the preview flag. The mark's colour comes from the Znaczniki_Wycinka settings, as plain CMYK
' or as a spot ink. Its position is built from margins, the grip offset, a column spacing picked
' by the grid angle, and half of the NUD_Odstep12 gap. The row's "Gateway" value together with the
' ink mode decides whether the mark sits one or two columns in.
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF.IO
Imports Imposition
Imports PrintLayout
Imports SettingsExport

Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Adds at most one line to ImpositionHelper.CurrentPage, so the page must already exist.
    ''' Strona_p_n selects the row of DataGridView_Skladka_M whose "Gateway" cell is read.
    ''' </summary>
    Sub RysujZnacznikiWycinki_na12(ByVal Strona_p_n As Integer)

        ' --- ZNACZNIKI WYKROJNIKA NA LAMINACJI 

        Dim Zn_poziom_h_dl_ As Single
        Dim Zn_pion_h_dl_ As Single

        Dim kolorWycinka As ceTe.DynamicPDF.Color = Nothing

        ' Both stay 0 when the cell angle is not 0, 90, 180 or 270, so the mark then falls at the
        ' margin plus half the gap.
        Dim var_k As Single
        Dim var_w As Single

        ' At 0 or 180 degrees SpacingG is the horizontal step; at 90 or 270 the two spacings swap
        ' roles.
        If SheetLayout.AngleGrid(1, 1) = 0 Or SheetLayout.AngleGrid(1, 1) = 180 Then ' tu powinno byc(1,1)
            var_k = ImpositionHelper.SpacingG
            var_w = ImpositionHelper.SpacingH
        End If

        If SheetLayout.AngleGrid(1, 1) = 90 Or SheetLayout.AngleGrid(1, 1) = 270 Then
            var_k = ImpositionHelper.SpacingH
            var_w = ImpositionHelper.SpacingG
        End If


        ' For any other signature size the method draws nothing.
        If SheetLayout.SignatureSize = 12 Then

            ' Settings hold percentages, so dividing by 100 gives the 0 to 1 range that CmykColor
            ' takes.
            If Znaczniki_Wycinka.zwSpot = False Then
                kolorWycinka = New ceTe.DynamicPDF.CmykColor(Znaczniki_Wycinka.zwC / 100, Znaczniki_Wycinka.zwM / 100, Znaczniki_Wycinka.zwY / 100, Znaczniki_Wycinka.zwK / 100)
            End If


            ' The spot colour keeps the CMYK values as its alternate, and its tint is also a
            ' percentage divided by 100.
            If Znaczniki_Wycinka.zwSpot = True Then

                Dim kolorWycinkaCMYK As ceTe.DynamicPDF.CmykColor = New ceTe.DynamicPDF.CmykColor(Znaczniki_Wycinka.zwC / 100, Znaczniki_Wycinka.zwM / 100, Znaczniki_Wycinka.zwY / 100, Znaczniki_Wycinka.zwK / 100)
                Dim SpotColorInk As New ceTe.DynamicPDF.SpotColorInk(Znaczniki_Wycinka.zwSpotName, kolorWycinkaCMYK)
                kolorWycinka = New ceTe.DynamicPDF.SpotColor(Znaczniki_Wycinka.zwSpotTinta / 100, SpotColorInk)

                ' When the name matches string-table entry 16958, the shared registration ink
                ' replaces the custom ink, and the name is not recorded below.
                If Znaczniki_Wycinka.zwSpotName = Resources2.StringTable.LookupText(16958) Then
                    kolorWycinka = New ceTe.DynamicPDF.SpotColor(Znaczniki_Wycinka.zwSpotTinta / 100, ImpositionHelper.RegistrationSpotInk)
                End If

                ' Any earlier entry for this name is removed first, so the map ends up with one
                ' "C-M-Y-K" value per spot name.
                If Znaczniki_Wycinka.zwSpotName <> Resources2.StringTable.LookupText(16958) Then
                    SettingsFileWriter.ResourceMap.Remove(Znaczniki_Wycinka.zwSpotName) ' 
                    SettingsFileWriter.ResourceMap.Add( _
                     Znaczniki_Wycinka.zwSpotName, _
                     Znaczniki_Wycinka.zwC & "-" & _
                     Znaczniki_Wycinka.zwM & "-" & _
                     Znaczniki_Wycinka.zwY & "-" & _
                     Znaczniki_Wycinka.zwK _
                    ) ' 


                End If
            End If

            ' In CTP_NORMAL a "mix" row puts the mark two columns in and "fin" puts it one column
            ' in; CTP_RISO swaps these. Other Gateway values draw nothing.
            If SheetLayout.InkMode(0) = "CTP_NORMAL" Then

                If CStr(Form_Glowna.DataGridView_Skladka_M.Item("Gateway", Strona_p_n).Value) = "8/4 mix" Or CStr(Form_Glowna.DataGridView_Skladka_M.Item("Gateway", Strona_p_n).Value) = "8/4 mix mix" Then
                    ' Example: margin 10, grip 5, var_k 100, gap 4 gives 10+5+200+2 = 217 mm for a
                    ' "mix" row.
                    Zn_poziom_h_dl_ = (My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA) + (2 * var_k) + (Form_Opcje.NUD_Odstep12.Value / 2)
                    Zn_pion_h_dl_ = (My.Settings.MarginesGorny + ImpositionHelper.MarginRightA)
                    ' Millimetres become PDF points by multiplying by 2.83464 (72/25.4), so 217 mm
                    ' is about 615.1 pt. The line runs downward by TopGutterMm, with the width
                    ' taken from the thickness control.
                    ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(Zn_poziom_h_dl_ * 2.83464, Zn_pion_h_dl_ * 2.83464, Zn_poziom_h_dl_ * 2.83464, (Zn_pion_h_dl_ + ImpositionHelper.TopGutterMm) * 2.83464, Znaczniki_Wycinka.nud_WycinkaZnacznikiGrubosc.Value, kolorWycinka))
                End If

                If CStr(Form_Glowna.DataGridView_Skladka_M.Item("Gateway", Strona_p_n).Value) = "8/4 fin" Then

                    Zn_poziom_h_dl_ = (My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA) + (1 * var_k) + (Form_Opcje.NUD_Odstep12.Value / 2)
                    Zn_pion_h_dl_ = (My.Settings.MarginesGorny + ImpositionHelper.MarginRightA)
                    ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(Zn_poziom_h_dl_ * 2.83464, Zn_pion_h_dl_ * 2.83464, Zn_poziom_h_dl_ * 2.83464, (Zn_pion_h_dl_ + ImpositionHelper.TopGutterMm) * 2.83464, Znaczniki_Wycinka.nud_WycinkaZnacznikiGrubosc.Value, kolorWycinka))
                End If

            End If

            ' Uses the same formula as CTP_NORMAL, with the one and two column offsets swapped
            ' between "mix" and "fin".
            If SheetLayout.InkMode(0) = "CTP_RISO" Then

                If CStr(Form_Glowna.DataGridView_Skladka_M.Item("Gateway", Strona_p_n).Value) = "8/4 mix" Or CStr(Form_Glowna.DataGridView_Skladka_M.Item("Gateway", Strona_p_n).Value) = "8/4 mix mix" Then

                    Zn_poziom_h_dl_ = (My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA) + (1 * var_k) + (Form_Opcje.NUD_Odstep12.Value / 2)
                    Zn_pion_h_dl_ = (My.Settings.MarginesGorny + ImpositionHelper.MarginRightA)
                    ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(Zn_poziom_h_dl_ * 2.83464, Zn_pion_h_dl_ * 2.83464, Zn_poziom_h_dl_ * 2.83464, (Zn_pion_h_dl_ + ImpositionHelper.TopGutterMm) * 2.83464, Znaczniki_Wycinka.nud_WycinkaZnacznikiGrubosc.Value, kolorWycinka))
                End If

                If CStr(Form_Glowna.DataGridView_Skladka_M.Item("Gateway", Strona_p_n).Value) = "8/4 fin" Then

                    Zn_poziom_h_dl_ = (My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA) + (2 * var_k) + (Form_Opcje.NUD_Odstep12.Value / 2)
                    Zn_pion_h_dl_ = (My.Settings.MarginesGorny + ImpositionHelper.MarginRightA)
                    ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(Zn_poziom_h_dl_ * 2.83464, Zn_pion_h_dl_ * 2.83464, Zn_poziom_h_dl_ * 2.83464, (Zn_pion_h_dl_ + ImpositionHelper.TopGutterMm) * 2.83464, Znaczniki_Wycinka.nud_WycinkaZnacznikiGrubosc.Value, kolorWycinka))
                End If

            End If


        End If

    End Sub

    ''' <summary>
    ''' Only Escape reacts; it sets ImpositionHelper.ShowPreview to True, and every other key is
    ''' ignored.
    ''' </summary>
    Private Sub HandleEscapeKeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ImpositionHelper.ShowPreview = True
        End If
    End Sub
End Class
End Namespace
