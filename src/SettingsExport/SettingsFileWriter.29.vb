Imports System.IO

Namespace SettingsExport
Partial Module SettingsFileWriter

    ''' <summary>
    ''' Reads a settings file and copies its values into controls and fields on Znaczniki_Opis,
    ''' Form_ArkuszStronaDefinicja, Form_InfoDodatkoweDefinicja and Form_Glowna. Lines are skipped
    ''' until the marker line equal to text 186086. The next line holds the count, and that many
    ''' definition lines follow. If no marker is found, the file is replaced through
    ''' CreateDefaultConfigs and read again from its start. Values are taken by fixed token
    ''' position, so the writer and this reader must keep the same line and token layout.
    ''' </summary>
    Public Sub ImportSettingsFile(ByVal plik As String)
        ' The reader is opened before the Try, so a failure to open plik goes straight to the
        ' caller without reaching the Finally.
        Dim sr As New StreamReader(plik)
        Try
        Dim wiersz As String = ""
        Dim indeks As Integer = 1
        ' Set only when the end of the stream is reached without meeting the marker. It selects
        ' the reopen path below.
        Dim czyKoniec As Boolean = False
        ' EndOfStream is tested after each ReadLine, so a marker on the very last line is handled
        ' the same as no marker.
        Do Until wiersz = Resources2.StringTable.LookupText(186086)
            ' Every line before the marker is discarded. The marker line itself is consumed here,
            ' so the next ReadLine in the normal path returns the count line.
            wiersz = sr.ReadLine
            If sr.EndOfStream Then
                czyKoniec = True
                sr.Close()
                ' The file is deleted before the defaults are created. The reopen below expects a
                ' file at plik again after this call.
                If System.IO.File.Exists(plik) Then System.IO.File.Delete(plik)
                ' The argument False is passed unchanged. The reader has already been closed and
                ' the file deleted, so only the file left at plik afterwards matters to the code
                ' below.
                CreateDefaultConfigs(False)
                Exit Do
            End If
        Loop

        ' In the normal path the reader is still positioned just after the marker, and this block
        ' is skipped.
        If czyKoniec Then
            ' The reopened file is not searched for the marker again. If it has more than one
            ' line, the count is taken from its second line.
            sr = New StreamReader(plik)
            ' The first line of the regenerated file is discarded in the place of the marker, so
            ' the count must be on its second line.
            wiersz = sr.ReadLine
            ' A regenerated file with at most one line ends the import here, leaving every form
            ' unchanged. The Finally still runs.
            If sr.EndOfStream Then
                sr.Close()
                Exit Sub
            End If
        End If

        ' Only the first whitespace-separated token is used, converted implicitly to Integer. A
        ' non-numeric token throws here.
        Dim liczba_linii_definicji_opisu As Integer = sr.ReadLine.Split()(0)

        ' The upper bound equals the count, so indices 1 to count are filled and index 0 stays
        ' unused. A count of 20 gives 21 elements.
        Dim definicja(liczba_linii_definicji_opisu) As String

        ' A count below 20 leaves the higher indices out of range. Only reads of 18 to 20 are
        ' wrapped in Try; a count below 17 throws further down.
        For indeks = 1 To liczba_linii_definicji_opisu
            ' If the file ends before the count is reached, ReadLine returns Nothing for the
            ' remaining slots. A later Split on such a slot throws, unless it is one of the
            ' wrapped reads at the end.
            definicja(indeks) = sr.ReadLine
        Next

        ' Split() with no arguments breaks on every single whitespace character. Doubled spaces
        ' yield empty tokens and shift the later positions. Each line must supply at least eight
        ' tokens.
        Dim Split_1 As String() = definicja(1).Split()
        ' Each token is converted implicitly to the type of Value. Under Visual Basic rules,
        ' "True" and "False" convert to Boolean, as do numeric strings, where zero gives False.
        ' Any other text throws InvalidCastException.
        My.Forms.Znaczniki_Opis.sb_K1.Value = Split_1(0)
        My.Forms.Znaczniki_Opis.sb_K2.Value = Split_1(1)
        My.Forms.Znaczniki_Opis.sb_K3.Value = Split_1(2)
        My.Forms.Znaczniki_Opis.sb_K4.Value = Split_1(3)
        My.Forms.Znaczniki_Opis.sb_K5.Value = Split_1(4)
        My.Forms.Znaczniki_Opis.sb_K6.Value = Split_1(5)
        My.Forms.Znaczniki_Opis.sb_K7.Value = Split_1(6)
        My.Forms.Znaczniki_Opis.sb_K8.Value = Split_1(7)

        Dim Split_2 As String() = definicja(2).Split()
        ' The same Replace of text 17196 by 10574 is applied to every caption and spot name read
        ' as a token. Keep the mapping identical across all of them.
        My.Forms.Znaczniki_Opis.K1_text.Text = Split_2(0).Replace(Resources2.StringTable.LookupText(17196), Resources2.StringTable.LookupText(10574))
        My.Forms.Znaczniki_Opis.K2_text.Text = Split_2(1).Replace(Resources2.StringTable.LookupText(17196), Resources2.StringTable.LookupText(10574))
        My.Forms.Znaczniki_Opis.K3_text.Text = Split_2(2).Replace(Resources2.StringTable.LookupText(17196), Resources2.StringTable.LookupText(10574))
        My.Forms.Znaczniki_Opis.K4_text.Text = Split_2(3).Replace(Resources2.StringTable.LookupText(17196), Resources2.StringTable.LookupText(10574))
        My.Forms.Znaczniki_Opis.K5_text.Text = Split_2(4).Replace(Resources2.StringTable.LookupText(17196), Resources2.StringTable.LookupText(10574))
        My.Forms.Znaczniki_Opis.K6_text.Text = Split_2(5).Replace(Resources2.StringTable.LookupText(17196), Resources2.StringTable.LookupText(10574))
        My.Forms.Znaczniki_Opis.K7_text.Text = Split_2(6).Replace(Resources2.StringTable.LookupText(17196), Resources2.StringTable.LookupText(10574))
        My.Forms.Znaczniki_Opis.K8_text.Text = Split_2(7).Replace(Resources2.StringTable.LookupText(17196), Resources2.StringTable.LookupText(10574))

        Dim Split_3 As String() = definicja(3).Split()
        My.Forms.Znaczniki_Opis.sb_OpisPlik.Value = Split_3(0)
        My.Forms.Znaczniki_Opis.iplikSpot = Split_3(1)
        My.Forms.Znaczniki_Opis.iplikC = Split_3(2)
        My.Forms.Znaczniki_Opis.iplikM = Split_3(3)
        My.Forms.Znaczniki_Opis.iplikY = Split_3(4)
        My.Forms.Znaczniki_Opis.iplikK = Split_3(5)
        My.Forms.Znaczniki_Opis.iplikSpotName = Split_3(6).Replace(Resources2.StringTable.LookupText(17196), Resources2.StringTable.LookupText(10574))
        ' A spot name equal to text 17250 is stored as text 16958. The same rule repeats for the
        ' ip and id groups.
        If My.Forms.Znaczniki_Opis.iplikSpotName = Resources2.StringTable.LookupText(17250) Then My.Forms.Znaczniki_Opis.iplikSpotName = Resources2.StringTable.LookupText(16958)
        ' The tint token is stored as read, without the Replace that is applied to the spot name.
        My.Forms.Znaczniki_Opis.iplikSpotTinta = Split_3(7)

        Dim Split_4 As String() = definicja(4).Split()
        My.Forms.Znaczniki_Opis.sb_OpisP_ArkuszStrona.Value = Split_4(0)
        My.Forms.Znaczniki_Opis.ipSpot = Split_4(1)
        My.Forms.Znaczniki_Opis.ipC = Split_4(2)
        My.Forms.Znaczniki_Opis.ipM = Split_4(3)
        My.Forms.Znaczniki_Opis.ipY = Split_4(4)
        My.Forms.Znaczniki_Opis.ipK = Split_4(5)
        My.Forms.Znaczniki_Opis.ipSpotName = Split_4(6).Replace(Resources2.StringTable.LookupText(17196), Resources2.StringTable.LookupText(10574))
        If My.Forms.Znaczniki_Opis.ipSpotName = Resources2.StringTable.LookupText(17250) Then My.Forms.Znaczniki_Opis.ipSpotName = Resources2.StringTable.LookupText(16958)
        My.Forms.Znaczniki_Opis.ipSpotTinta = Split_4(7)

        Dim Split_5 As String() = definicja(5).Split()

        My.Forms.Form_ArkuszStronaDefinicja.TextBox_Skladka.Text = Split_5(0).Replace(Resources2.StringTable.LookupText(17196), Resources2.StringTable.LookupText(10574))
        My.Forms.Form_ArkuszStronaDefinicja.TextBox_Arkusz.Text = Split_5(1).Replace(Resources2.StringTable.LookupText(17196), Resources2.StringTable.LookupText(10574))
        My.Forms.Form_ArkuszStronaDefinicja.TextBox_Strona.Text = Split_5(2).Replace(Resources2.StringTable.LookupText(17196), Resources2.StringTable.LookupText(10574))
        My.Forms.Form_ArkuszStronaDefinicja.SB_NumeracjaStronyArabska.Value = Split_5(3)

        Dim Split_6 As String() = definicja(6).Split()
        My.Forms.Znaczniki_Opis.sb_OpisDod.Value = Split_6(0)
        My.Forms.Znaczniki_Opis.idSpot = Split_6(1)
        My.Forms.Znaczniki_Opis.idC = Split_6(2)
        My.Forms.Znaczniki_Opis.idM = Split_6(3)
        My.Forms.Znaczniki_Opis.idY = Split_6(4)
        My.Forms.Znaczniki_Opis.idK = Split_6(5)
        My.Forms.Znaczniki_Opis.idSpotName = Split_6(6).Replace(Resources2.StringTable.LookupText(17196), Resources2.StringTable.LookupText(10574))
        If My.Forms.Znaczniki_Opis.idSpotName = Resources2.StringTable.LookupText(17250) Then My.Forms.Znaczniki_Opis.idSpotName = Resources2.StringTable.LookupText(16958)
        My.Forms.Znaczniki_Opis.idSpotTinta = Split_6(7)

        Dim Split_7 As String() = definicja(7).Split()

        My.Forms.Form_InfoDodatkoweDefinicja.OpisD1_OK.Checked = Split_7(0)
        My.Forms.Form_InfoDodatkoweDefinicja.OpisD2_OK.Checked = Split_7(1)
        My.Forms.Form_InfoDodatkoweDefinicja.OpisD3_OK.Checked = Split_7(2)
        My.Forms.Form_InfoDodatkoweDefinicja.OpisD4_OK.Checked = Split_7(3)
        My.Forms.Form_InfoDodatkoweDefinicja.OpisD5_OK.Checked = Split_7(4)
        My.Forms.Form_InfoDodatkoweDefinicja.OpisD6_OK.Checked = Split_7(5)

        My.Forms.Form_InfoDodatkoweDefinicja.OpisD6_OK_text.Text = definicja(8)

        Dim Split_8 As String() = definicja(9).Split()

        ' Checked is assigned in the order 5, 7, 10. If more than one token is True and the
        ' buttons share a group, the assignment made last decides which button stays checked.
        My.Forms.Znaczniki_Opis.RB_5pt.Checked = Split_8(0)
        My.Forms.Znaczniki_Opis.RB_7pt.Checked = Split_8(1)
        My.Forms.Znaczniki_Opis.RB_10pt.Checked = Split_8(2)

        Dim Split_9 As String() = definicja(10).Split()
        My.Forms.Znaczniki_Opis.Tablica_C_Opis(1) = Split_9(0)
        My.Forms.Znaczniki_Opis.Tablica_C_Opis(2) = Split_9(1)
        My.Forms.Znaczniki_Opis.Tablica_C_Opis(3) = Split_9(2)
        My.Forms.Znaczniki_Opis.Tablica_C_Opis(4) = Split_9(3)
        My.Forms.Znaczniki_Opis.Tablica_C_Opis(5) = Split_9(4)
        My.Forms.Znaczniki_Opis.Tablica_C_Opis(6) = Split_9(5)
        My.Forms.Znaczniki_Opis.Tablica_C_Opis(7) = Split_9(6)
        My.Forms.Znaczniki_Opis.Tablica_C_Opis(8) = Split_9(7)

        Dim Split_10 As String() = definicja(11).Split()
        My.Forms.Znaczniki_Opis.Tablica_M_Opis(1) = Split_10(0)
        My.Forms.Znaczniki_Opis.Tablica_M_Opis(2) = Split_10(1)
        My.Forms.Znaczniki_Opis.Tablica_M_Opis(3) = Split_10(2)
        My.Forms.Znaczniki_Opis.Tablica_M_Opis(4) = Split_10(3)
        My.Forms.Znaczniki_Opis.Tablica_M_Opis(5) = Split_10(4)
        My.Forms.Znaczniki_Opis.Tablica_M_Opis(6) = Split_10(5)
        My.Forms.Znaczniki_Opis.Tablica_M_Opis(7) = Split_10(6)
        My.Forms.Znaczniki_Opis.Tablica_M_Opis(8) = Split_10(7)

        Dim Split_11 As String() = definicja(12).Split()
        My.Forms.Znaczniki_Opis.Tablica_Y_Opis(1) = Split_11(0)
        My.Forms.Znaczniki_Opis.Tablica_Y_Opis(2) = Split_11(1)
        My.Forms.Znaczniki_Opis.Tablica_Y_Opis(3) = Split_11(2)
        My.Forms.Znaczniki_Opis.Tablica_Y_Opis(4) = Split_11(3)
        My.Forms.Znaczniki_Opis.Tablica_Y_Opis(5) = Split_11(4)
        My.Forms.Znaczniki_Opis.Tablica_Y_Opis(6) = Split_11(5)
        My.Forms.Znaczniki_Opis.Tablica_Y_Opis(7) = Split_11(6)
        My.Forms.Znaczniki_Opis.Tablica_Y_Opis(8) = Split_11(7)

        Dim Split_12 As String() = definicja(13).Split()
        My.Forms.Znaczniki_Opis.Tablica_K_Opis(1) = Split_12(0)
        My.Forms.Znaczniki_Opis.Tablica_K_Opis(2) = Split_12(1)
        My.Forms.Znaczniki_Opis.Tablica_K_Opis(3) = Split_12(2)
        My.Forms.Znaczniki_Opis.Tablica_K_Opis(4) = Split_12(3)
        My.Forms.Znaczniki_Opis.Tablica_K_Opis(5) = Split_12(4)
        My.Forms.Znaczniki_Opis.Tablica_K_Opis(6) = Split_12(5)
        My.Forms.Znaczniki_Opis.Tablica_K_Opis(7) = Split_12(6)
        My.Forms.Znaczniki_Opis.Tablica_K_Opis(8) = Split_12(7)

        Dim Split_13 As String() = definicja(14).Split()
        My.Forms.Znaczniki_Opis.Tablica_Spot_Opis(1) = Split_13(0)
        My.Forms.Znaczniki_Opis.Tablica_Spot_Opis(2) = Split_13(1)
        My.Forms.Znaczniki_Opis.Tablica_Spot_Opis(3) = Split_13(2)
        My.Forms.Znaczniki_Opis.Tablica_Spot_Opis(4) = Split_13(3)
        My.Forms.Znaczniki_Opis.Tablica_Spot_Opis(5) = Split_13(4)
        My.Forms.Znaczniki_Opis.Tablica_Spot_Opis(6) = Split_13(5)
        My.Forms.Znaczniki_Opis.Tablica_Spot_Opis(7) = Split_13(6)
        My.Forms.Znaczniki_Opis.Tablica_Spot_Opis(8) = Split_13(7)

        Dim Split_14 As String() = definicja(15).Split()
        My.Forms.Znaczniki_Opis.Tablica_Tinta_Opis(1) = Split_14(0)
        My.Forms.Znaczniki_Opis.Tablica_Tinta_Opis(2) = Split_14(1)
        My.Forms.Znaczniki_Opis.Tablica_Tinta_Opis(3) = Split_14(2)
        My.Forms.Znaczniki_Opis.Tablica_Tinta_Opis(4) = Split_14(3)
        My.Forms.Znaczniki_Opis.Tablica_Tinta_Opis(5) = Split_14(4)
        My.Forms.Znaczniki_Opis.Tablica_Tinta_Opis(6) = Split_14(5)
        My.Forms.Znaczniki_Opis.Tablica_Tinta_Opis(7) = Split_14(6)
        My.Forms.Znaczniki_Opis.Tablica_Tinta_Opis(8) = Split_14(7)

        Dim Split_15 As String() = definicja(16).Split()
        ' The spot names in this array are stored as read. Unlike iplikSpotName, ipSpotName and
        ' idSpotName, they are not mapped through texts 17196 and 17250.
        My.Forms.Znaczniki_Opis.Tablica_SpotName_Opis(1) = Split_15(0)
        My.Forms.Znaczniki_Opis.Tablica_SpotName_Opis(2) = Split_15(1)
        My.Forms.Znaczniki_Opis.Tablica_SpotName_Opis(3) = Split_15(2)
        My.Forms.Znaczniki_Opis.Tablica_SpotName_Opis(4) = Split_15(3)
        My.Forms.Znaczniki_Opis.Tablica_SpotName_Opis(5) = Split_15(4)
        My.Forms.Znaczniki_Opis.Tablica_SpotName_Opis(6) = Split_15(5)
        My.Forms.Znaczniki_Opis.Tablica_SpotName_Opis(7) = Split_15(6)
        My.Forms.Znaczniki_Opis.Tablica_SpotName_Opis(8) = Split_15(7)

        ' Captions equal to text 32318 are cleared first. The emptiness checks below then also
        ' switch off their markers.
        If My.Forms.Znaczniki_Opis.K1_text.Text = Resources2.StringTable.LookupText(32318) Then My.Forms.Znaczniki_Opis.K1_text.Text = ""
        If My.Forms.Znaczniki_Opis.K2_text.Text = Resources2.StringTable.LookupText(32318) Then My.Forms.Znaczniki_Opis.K2_text.Text = ""
        If My.Forms.Znaczniki_Opis.K3_text.Text = Resources2.StringTable.LookupText(32318) Then My.Forms.Znaczniki_Opis.K3_text.Text = ""
        If My.Forms.Znaczniki_Opis.K4_text.Text = Resources2.StringTable.LookupText(32318) Then My.Forms.Znaczniki_Opis.K4_text.Text = ""
        If My.Forms.Znaczniki_Opis.K5_text.Text = Resources2.StringTable.LookupText(32318) Then My.Forms.Znaczniki_Opis.K5_text.Text = ""
        If My.Forms.Znaczniki_Opis.K6_text.Text = Resources2.StringTable.LookupText(32318) Then My.Forms.Znaczniki_Opis.K6_text.Text = ""
        If My.Forms.Znaczniki_Opis.K7_text.Text = Resources2.StringTable.LookupText(32318) Then My.Forms.Znaczniki_Opis.K7_text.Text = ""
        If My.Forms.Znaczniki_Opis.K8_text.Text = Resources2.StringTable.LookupText(32318) Then My.Forms.Znaczniki_Opis.K8_text.Text = ""

        If My.Forms.Znaczniki_Opis.K1_text.Text = "" Then My.Forms.Znaczniki_Opis.sb_K1.Value = False
        If My.Forms.Znaczniki_Opis.K2_text.Text = "" Then My.Forms.Znaczniki_Opis.sb_K2.Value = False
        If My.Forms.Znaczniki_Opis.K3_text.Text = "" Then My.Forms.Znaczniki_Opis.sb_K3.Value = False
        If My.Forms.Znaczniki_Opis.K4_text.Text = "" Then My.Forms.Znaczniki_Opis.sb_K4.Value = False
        If My.Forms.Znaczniki_Opis.K5_text.Text = "" Then My.Forms.Znaczniki_Opis.sb_K5.Value = False
        If My.Forms.Znaczniki_Opis.K6_text.Text = "" Then My.Forms.Znaczniki_Opis.sb_K6.Value = False
        If My.Forms.Znaczniki_Opis.K7_text.Text = "" Then My.Forms.Znaczniki_Opis.sb_K7.Value = False
        If My.Forms.Znaczniki_Opis.K8_text.Text = "" Then My.Forms.Znaczniki_Opis.sb_K8.Value = False

        My.Forms.Znaczniki_Opis.sb_OPIS.Value = definicja(17)
        ' Missing trailing lines fall back to defaults here. A count of 17 leaves definicja(18)
        ' out of range, so the Catch sets sb_OpisNaGorze to False. A text that cannot be converted
        ' is handled the same way.
        Try
            My.Forms.Znaczniki_Opis.sb_OpisNaGorze.Value = definicja(18)
        Catch ex As Exception
            My.Forms.Znaczniki_Opis.sb_OpisNaGorze.Value = False
        End Try

        Try
            Dim Split_19 As String() = definicja(19).Split()
            My.Forms.Znaczniki_Opis.RB_12pt.Checked = Split_19(0)
            My.Forms.Znaczniki_Opis.RB_14pt.Checked = Split_19(1)
        Catch ex As Exception
            My.Forms.Znaczniki_Opis.RB_12pt.Checked = False
            My.Forms.Znaczniki_Opis.RB_14pt.Checked = False
        End Try

        ' With a count of 18 or 19, index 20 is out of range. The import then ends with Courier
        ' checked and Arial unchecked, and this is also the fallback for an unconvertible token.
        Try
            Dim Split_20 As String() = definicja(20).Split()
            My.Forms.Znaczniki_Opis.RB_Courier.Checked = Split_20(0)
            My.Forms.Znaczniki_Opis.RB_Arial.Checked = Split_20(1)
        Catch ex As Exception
            My.Forms.Znaczniki_Opis.RB_Courier.Checked = True
            My.Forms.Znaczniki_Opis.RB_Arial.Checked = False
        End Try

        My.Forms.Form_Glowna.ButtonX_ZnacznikiOpis.Checked = My.Forms.Znaczniki_Opis.sb_OPIS.Value

        Finally
            ' This closes whichever reader sr refers to at this point: the reopened one on the
            ' default path, since the first was already closed above. When an exception escapes
            ' earlier, the reader is closed and the exception passes to the caller. Form values
            ' assigned before the failure stay in place.
            sr.Close()
        End Try

    End Sub

End Module
End Namespace
