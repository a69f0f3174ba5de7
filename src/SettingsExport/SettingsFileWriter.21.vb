' Saves the current marker-description and page-definition settings as a plain text file, reading
' values straight from controls and fields on several forms. WriteReport2 writes a header line,
' then a count line, then one line per group, each built by joining values with single spaces.
' Text values from the controls have ";" replaced with "," before joining. Boolean states are
' concatenated as their "True"/"False" text. The caller owns the StreamWriter and must open it
' before this call and close it afterwards.
Namespace SettingsExport
Partial Module SettingsFileWriter
    ''' <summary>
    ''' Writes one line per group with fields split by " ", and the order of lines and fields is the
    ''' file format, so any reader must consume them in exactly this sequence. The line after the
    ''' header starts with the count of the 20 lines that follow.
    ''' </summary>
    Public Sub WriteReport2(ByVal e As System.IO.StreamWriter)
        ' The header text comes from the string table by numeric key, so it is not counted among
        ' the lines that follow.
        e.WriteLine(Resources2.StringTable.LookupText(186086))
        ' The 20 is a literal, not computed, so adding or removing a WriteLine below means editing
        ' it to match. The version's major and minor parts follow it as two space-separated
        ' fields.
        e.WriteLine("20 //Versja programu Impozycjoner: " & My.Application.Info.Version.Major & " " & My.Application.Info.Version.Minor)
        ' Eight slider values in K1 to K8 order, so a reader splitting on spaces gets exactly
        ' eight fields.
        e.WriteLine(Znaczniki_Opis.sb_K1.Value & " " & Znaczniki_Opis.sb_K2.Value & " " & Znaczniki_Opis.sb_K3.Value & " " & Znaczniki_Opis.sb_K4.Value & " " & Znaczniki_Opis.sb_K5.Value & " " & Znaczniki_Opis.sb_K6.Value & " " & Znaczniki_Opis.sb_K7.Value & " " & Znaczniki_Opis.sb_K8.Value)
        ' Each text box has ";" replaced with "," before joining, so no text field written here
        ' contains a semicolon.
        e.WriteLine(Znaczniki_Opis.K1_text.Text.Replace(";", ",") & " " & Znaczniki_Opis.K2_text.Text.Replace(";", ",") & " " & Znaczniki_Opis.K3_text.Text.Replace(";", ",") & " " & Znaczniki_Opis.K4_text.Text.Replace(";", ",") & " " & Znaczniki_Opis.K5_text.Text.Replace(";", ",") & " " & Znaczniki_Opis.K6_text.Text.Replace(";", ",") & " " & Znaczniki_Opis.K7_text.Text.Replace(";", ",") & " " & Znaczniki_Opis.K8_text.Text.Replace(";", ","))
        ' Eight fields for the file description: slider value, five ink values, the spot name (";"
        ' replaced with ","), then the tint.
        e.WriteLine(Znaczniki_Opis.sb_OpisPlik.Value & " " & Znaczniki_Opis.iplikSpot & " " & Znaczniki_Opis.iplikC & " " & Znaczniki_Opis.iplikM & " " & Znaczniki_Opis.iplikY & " " & Znaczniki_Opis.iplikK & " " & Znaczniki_Opis.iplikSpotName.Replace(";", ",") & " " & Znaczniki_Opis.iplikSpotTinta)
        e.WriteLine(Znaczniki_Opis.sb_OpisP_ArkuszStrona.Value & " " & Znaczniki_Opis.ipSpot & " " & Znaczniki_Opis.ipC & " " & Znaczniki_Opis.ipM & " " & Znaczniki_Opis.ipY & " " & Znaczniki_Opis.ipK & " " & Znaczniki_Opis.ipSpotName.Replace(";", ",") & " " & Znaczniki_Opis.ipSpotTinta)
        ' Four fields from the sheet/page definition form: three texts with ";" replaced with ",",
        ' then the page-numbering slider value.
        e.WriteLine(Form_ArkuszStronaDefinicja.TextBox_Skladka.Text.Replace(";", ",") & " " & Form_ArkuszStronaDefinicja.TextBox_Arkusz.Text.Replace(";", ",") & " " & Form_ArkuszStronaDefinicja.TextBox_Strona.Text.Replace(";", ",") & " " & Form_ArkuszStronaDefinicja.SB_NumeracjaStronyArabska.Value)
        e.WriteLine(Znaczniki_Opis.sb_OpisDod.Value & " " & Znaczniki_Opis.idSpot & " " & Znaczniki_Opis.idC & " " & Znaczniki_Opis.idM & " " & Znaczniki_Opis.idY & " " & Znaczniki_Opis.idK & " " & Znaczniki_Opis.idSpotName.Replace(";", ",") & " " & Znaczniki_Opis.idSpotTinta)
        ' Six checkbox states, each written as "True" or "False", in D1 to D6 order.
        e.WriteLine(Form_InfoDodatkoweDefinicja.OpisD1_OK.Checked & " " & Form_InfoDodatkoweDefinicja.OpisD2_OK.Checked & " " & Form_InfoDodatkoweDefinicja.OpisD3_OK.Checked & " " & Form_InfoDodatkoweDefinicja.OpisD4_OK.Checked & " " & Form_InfoDodatkoweDefinicja.OpisD5_OK.Checked & " " & Form_InfoDodatkoweDefinicja.OpisD6_OK.Checked)
        ' This text takes the whole line by itself, so a reader should take the full line as one
        ' value rather than split it.
        e.WriteLine(Form_InfoDodatkoweDefinicja.OpisD6_OK_text.Text)
        ' Three radio-button states for 5, 7 and 10 pt, in that order.
        e.WriteLine(Znaczniki_Opis.RB_5pt.Checked & " " & Znaczniki_Opis.RB_7pt.Checked & " " & Znaczniki_Opis.RB_10pt.Checked)
        ' Lines for the C, M, Y, K, Spot, Tinta and SpotName arrays follow in that fixed order,
        ' each writing indices 1 to 8; index 0 is never written.
        e.WriteLine(Znaczniki_Opis.Tablica_C_Opis(1) & " " & Znaczniki_Opis.Tablica_C_Opis(2) & " " & Znaczniki_Opis.Tablica_C_Opis(3) & " " & Znaczniki_Opis.Tablica_C_Opis(4) & " " & Znaczniki_Opis.Tablica_C_Opis(5) & " " & Znaczniki_Opis.Tablica_C_Opis(6) & " " & Znaczniki_Opis.Tablica_C_Opis(7) & " " & Znaczniki_Opis.Tablica_C_Opis(8))
        e.WriteLine(Znaczniki_Opis.Tablica_M_Opis(1) & " " & Znaczniki_Opis.Tablica_M_Opis(2) & " " & Znaczniki_Opis.Tablica_M_Opis(3) & " " & Znaczniki_Opis.Tablica_M_Opis(4) & " " & Znaczniki_Opis.Tablica_M_Opis(5) & " " & Znaczniki_Opis.Tablica_M_Opis(6) & " " & Znaczniki_Opis.Tablica_M_Opis(7) & " " & Znaczniki_Opis.Tablica_M_Opis(8))
        e.WriteLine(Znaczniki_Opis.Tablica_Y_Opis(1) & " " & Znaczniki_Opis.Tablica_Y_Opis(2) & " " & Znaczniki_Opis.Tablica_Y_Opis(3) & " " & Znaczniki_Opis.Tablica_Y_Opis(4) & " " & Znaczniki_Opis.Tablica_Y_Opis(5) & " " & Znaczniki_Opis.Tablica_Y_Opis(6) & " " & Znaczniki_Opis.Tablica_Y_Opis(7) & " " & Znaczniki_Opis.Tablica_Y_Opis(8))
        e.WriteLine(Znaczniki_Opis.Tablica_K_Opis(1) & " " & Znaczniki_Opis.Tablica_K_Opis(2) & " " & Znaczniki_Opis.Tablica_K_Opis(3) & " " & Znaczniki_Opis.Tablica_K_Opis(4) & " " & Znaczniki_Opis.Tablica_K_Opis(5) & " " & Znaczniki_Opis.Tablica_K_Opis(6) & " " & Znaczniki_Opis.Tablica_K_Opis(7) & " " & Znaczniki_Opis.Tablica_K_Opis(8))
        e.WriteLine(Znaczniki_Opis.Tablica_Spot_Opis(1) & " " & Znaczniki_Opis.Tablica_Spot_Opis(2) & " " & Znaczniki_Opis.Tablica_Spot_Opis(3) & " " & Znaczniki_Opis.Tablica_Spot_Opis(4) & " " & Znaczniki_Opis.Tablica_Spot_Opis(5) & " " & Znaczniki_Opis.Tablica_Spot_Opis(6) & " " & Znaczniki_Opis.Tablica_Spot_Opis(7) & " " & Znaczniki_Opis.Tablica_Spot_Opis(8))
        e.WriteLine(Znaczniki_Opis.Tablica_Tinta_Opis(1) & " " & Znaczniki_Opis.Tablica_Tinta_Opis(2) & " " & Znaczniki_Opis.Tablica_Tinta_Opis(3) & " " & Znaczniki_Opis.Tablica_Tinta_Opis(4) & " " & Znaczniki_Opis.Tablica_Tinta_Opis(5) & " " & Znaczniki_Opis.Tablica_Tinta_Opis(6) & " " & Znaczniki_Opis.Tablica_Tinta_Opis(7) & " " & Znaczniki_Opis.Tablica_Tinta_Opis(8))
        e.WriteLine(Znaczniki_Opis.Tablica_SpotName_Opis(1) & " " & Znaczniki_Opis.Tablica_SpotName_Opis(2) & " " & Znaczniki_Opis.Tablica_SpotName_Opis(3) & " " & Znaczniki_Opis.Tablica_SpotName_Opis(4) & " " & Znaczniki_Opis.Tablica_SpotName_Opis(5) & " " & Znaczniki_Opis.Tablica_SpotName_Opis(6) & " " & Znaczniki_Opis.Tablica_SpotName_Opis(7) & " " & Znaczniki_Opis.Tablica_SpotName_Opis(8))
        ' A single boolean from the main form's toggle button, alone on its line.
        e.WriteLine(Form_Glowna.ButtonX_ZnacznikiOpis.Checked)
        e.WriteLine(Znaczniki_Opis.sb_OpisNaGorze.Value)
        ' The 12 and 14 pt states get their own line, separate from the 5/7/10 pt line above.
        e.WriteLine(Znaczniki_Opis.RB_12pt.Checked & " " & Znaczniki_Opis.RB_14pt.Checked)
        ' This is the 20th line after the count line, so it must stay last unless the count is
        ' updated.
        e.WriteLine(Znaczniki_Opis.RB_Courier.Checked & " " & Znaczniki_Opis.RB_Arial.Checked) 'Czcionka ARIAL lub COURIER
    End Sub
End Module
End Namespace
