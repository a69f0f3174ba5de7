Namespace SettingsExport
Partial Module SettingsFileWriter

    Public Sub LoadStripSettings(ByVal filePath As String)

        Dim reader As New IO.StreamReader(filePath)
        Try
        Dim line As String = ""
        Dim index As Integer = 1
        Dim reachedEnd As Boolean = False
        ' Scans forward for the header line. If the stream runs out first, the file is deleted,
        ' CreateLegacyConfigs(False) is called, and the new file is reopened below.
        While line <> Resources2.StringTable.LookupText(187608)
            line = reader.ReadLine()
            If reader.EndOfStream Then
                reachedEnd = True
                reader.Close()
                If System.IO.File.Exists(filePath) Then
                    System.IO.File.Delete(filePath)
                End If
                CreateLegacyConfigs(False)
                Exit While
            End If

        End While
        ' After recreation, the header is not searched for again. The first line is skipped and
        ' the next one is taken as the line count. If the file holds only one line, the method
        ' returns and leaves the form unchanged.
        If reachedEnd = True Then
            reader = New IO.StreamReader(filePath)
            line = reader.ReadLine()
            If reader.EndOfStream Then
                reader.Close()
                Exit Sub
            End If
        End If

        ' Only the first separator-delimited token counts. It is converted to Integer implicitly,
        ' so a non-numeric token throws here.
        Dim lineCount As Integer = Split(reader.ReadLine(), Resources2.StringTable.LookupText(10574))(0)

        Dim lines(lineCount) As String
        For index = 1 To lineCount
            lines(index) = reader.ReadLine
        Next

        Dim externalParts() As String = Split(lines(1), Resources2.StringTable.LookupText(10574))
        My.Forms.Znaczniki_Paski.sb_PaskiZewnetrzne.Value = externalParts(0)
        Dim positionParts() As String = Split(lines(2), Resources2.StringTable.LookupText(10574))
        My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = positionParts(0)
        My.Forms.Znaczniki_Paski.SB_PaseknaWycince.Value = positionParts(1)
        My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value = positionParts(2)
        Dim sizeParts() As String = Split(lines(3), Resources2.StringTable.LookupText(10574))
        ' One looked-up text is swapped for another before parsing with the invariant culture. The
        ' stored number then reads the same whatever the machine's regional settings are.
        My.Forms.Znaczniki_Paski.nud_Paski_SzerokoscKostki.Value = Decimal.Parse(sizeParts(0).Replace(Resources2.StringTable.LookupText(16998), Resources2.StringTable.LookupText(17332)), System.Globalization.CultureInfo.InvariantCulture)
        My.Forms.Znaczniki_Paski.nud_Paski_WysokoscKostki.Value = Decimal.Parse(sizeParts(1).Replace(Resources2.StringTable.LookupText(16998), Resources2.StringTable.LookupText(17332)), System.Globalization.CultureInfo.InvariantCulture)
        My.Forms.Znaczniki_Paski.nud_IloscStref.Value = sizeParts(2)
        Dim trimParts() As String = Split(lines(4), Resources2.StringTable.LookupText(10574))
        ' An index past the end of the list falls back to 0. For example, with 3 items a stored 3
        ' gives 3 < 4 and selects 0, while a stored 2 selects 2.
        If My.Forms.Znaczniki_Paski.ListBox1.Items.Count < CInt(trimParts(0)) + 1 Then
            My.Forms.Znaczniki_Paski.ListBox1.SelectedIndex = 0
        Else
            My.Forms.Znaczniki_Paski.ListBox1.SelectedIndex = trimParts(0)
        End If
        My.Forms.Znaczniki_Paski.SB_PrzytnijPasek.Value = trimParts(1)
        My.Forms.Znaczniki_Paski.nud_OdcieciePaska.Value = Decimal.Parse(trimParts(2).Replace(Resources2.StringTable.LookupText(16998), Resources2.StringTable.LookupText(17332)), System.Globalization.CultureInfo.InvariantCulture)
        My.Forms.Znaczniki_Paski.SB_Wycentrowany.Value = trimParts(3)

        Dim offsetParts() As String = Split(lines(5), Resources2.StringTable.LookupText(10574))
        My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value = Decimal.Parse(offsetParts(0).Replace(Resources2.StringTable.LookupText(16998), Resources2.StringTable.LookupText(17332)), System.Globalization.CultureInfo.InvariantCulture)
        Dim checkParts() As String = Split(lines(6), Resources2.StringTable.LookupText(10574))
        ' The string tokens are converted to Boolean implicitly, so each must be a form that
        ' conversion accepts.
        My.Forms.Znaczniki_Paski.K1.Checked = checkParts(0)
        My.Forms.Znaczniki_Paski.K2.Checked = checkParts(1)
        My.Forms.Znaczniki_Paski.K3.Checked = checkParts(2)
        My.Forms.Znaczniki_Paski.K4.Checked = checkParts(3)
        My.Forms.Znaczniki_Paski.K5.Checked = checkParts(4)
        My.Forms.Znaczniki_Paski.K6.Checked = checkParts(5)
        My.Forms.Znaczniki_Paski.K7.Checked = checkParts(6)
        My.Forms.Znaczniki_Paski.K8.Checked = checkParts(7)
        My.Forms.Znaczniki_Paski.K9.Checked = checkParts(8)
        My.Forms.Znaczniki_Paski.K10.Checked = checkParts(9)
        My.Forms.Znaczniki_Paski.K11.Checked = checkParts(10)
        My.Forms.Znaczniki_Paski.K12.Checked = checkParts(11)

        Dim firstRowParts() As String = Split(lines(7), Resources2.StringTable.LookupText(10574))
        ' These module arrays are filled at indexes 1 to 12 and index 0 is never touched. They
        ' must be allocated with an upper bound of at least 12 before this call. Each row needs at
        ' least 12 tokens.
        FirstIntRow(1) = firstRowParts(0)
        FirstIntRow(2) = firstRowParts(1)
        FirstIntRow(3) = firstRowParts(2)
        FirstIntRow(4) = firstRowParts(3)
        FirstIntRow(5) = firstRowParts(4)
        FirstIntRow(6) = firstRowParts(5)
        FirstIntRow(7) = firstRowParts(6)
        FirstIntRow(8) = firstRowParts(7)
        FirstIntRow(9) = firstRowParts(8)
        FirstIntRow(10) = firstRowParts(9)
        FirstIntRow(11) = firstRowParts(10)
        FirstIntRow(12) = firstRowParts(11)
        Dim secondRowParts() As String = Split(lines(8), Resources2.StringTable.LookupText(10574))
        SecondIntRow(1) = secondRowParts(0)
        SecondIntRow(2) = secondRowParts(1)
        SecondIntRow(3) = secondRowParts(2)
        SecondIntRow(4) = secondRowParts(3)
        SecondIntRow(5) = secondRowParts(4)
        SecondIntRow(6) = secondRowParts(5)
        SecondIntRow(7) = secondRowParts(6)
        SecondIntRow(8) = secondRowParts(7)
        SecondIntRow(9) = secondRowParts(8)
        SecondIntRow(10) = secondRowParts(9)
        SecondIntRow(11) = secondRowParts(10)
        SecondIntRow(12) = secondRowParts(11)
        Dim thirdRowParts() As String = Split(lines(9), Resources2.StringTable.LookupText(10574))
        GroupCIndices(1) = thirdRowParts(0)
        GroupCIndices(2) = thirdRowParts(1)
        GroupCIndices(3) = thirdRowParts(2)
        GroupCIndices(4) = thirdRowParts(3)
        GroupCIndices(5) = thirdRowParts(4)
        GroupCIndices(6) = thirdRowParts(5)
        GroupCIndices(7) = thirdRowParts(6)
        GroupCIndices(8) = thirdRowParts(7)
        GroupCIndices(9) = thirdRowParts(8)
        GroupCIndices(10) = thirdRowParts(9)
        GroupCIndices(11) = thirdRowParts(10)
        GroupCIndices(12) = thirdRowParts(11)
        Dim fourthRowParts() As String = Split(lines(10), Resources2.StringTable.LookupText(10574))
        FourthIntRow(1) = fourthRowParts(0)
        FourthIntRow(2) = fourthRowParts(1)
        FourthIntRow(3) = fourthRowParts(2)
        FourthIntRow(4) = fourthRowParts(3)
        FourthIntRow(5) = fourthRowParts(4)
        FourthIntRow(6) = fourthRowParts(5)
        FourthIntRow(7) = fourthRowParts(6)
        FourthIntRow(8) = fourthRowParts(7)
        FourthIntRow(9) = fourthRowParts(8)
        FourthIntRow(10) = fourthRowParts(9)
        FourthIntRow(11) = fourthRowParts(10)
        FourthIntRow(12) = fourthRowParts(11)
        Dim flagParts() As String = Split(lines(11), Resources2.StringTable.LookupText(10574))
        CheckFlags(1) = flagParts(0)
        CheckFlags(2) = flagParts(1)
        CheckFlags(3) = flagParts(2)
        CheckFlags(4) = flagParts(3)
        CheckFlags(5) = flagParts(4)
        CheckFlags(6) = flagParts(5)
        CheckFlags(7) = flagParts(6)
        CheckFlags(8) = flagParts(7)
        CheckFlags(9) = flagParts(8)
        CheckFlags(10) = flagParts(9)
        CheckFlags(11) = flagParts(10)
        CheckFlags(12) = flagParts(11)
        Dim textParts() As String = Split(lines(12), Resources2.StringTable.LookupText(10574))
        ' Each text has one looked-up sequence replaced by another. Without this, the token would
        ' not map back to the stored text.
        TextValues(1) = textParts(0).Replace(Resources2.StringTable.LookupText(17196), Resources2.StringTable.LookupText(10574))
        TextValues(2) = textParts(1).Replace(Resources2.StringTable.LookupText(17196), Resources2.StringTable.LookupText(10574))
        TextValues(3) = textParts(2).Replace(Resources2.StringTable.LookupText(17196), Resources2.StringTable.LookupText(10574))
        TextValues(4) = textParts(3).Replace(Resources2.StringTable.LookupText(17196), Resources2.StringTable.LookupText(10574))
        TextValues(5) = textParts(4).Replace(Resources2.StringTable.LookupText(17196), Resources2.StringTable.LookupText(10574))
        TextValues(6) = textParts(5).Replace(Resources2.StringTable.LookupText(17196), Resources2.StringTable.LookupText(10574))
        TextValues(7) = textParts(6).Replace(Resources2.StringTable.LookupText(17196), Resources2.StringTable.LookupText(10574))
        TextValues(8) = textParts(7).Replace(Resources2.StringTable.LookupText(17196), Resources2.StringTable.LookupText(10574))
        TextValues(9) = textParts(8).Replace(Resources2.StringTable.LookupText(17196), Resources2.StringTable.LookupText(10574))
        TextValues(10) = textParts(9).Replace(Resources2.StringTable.LookupText(17196), Resources2.StringTable.LookupText(10574))
        TextValues(11) = textParts(10).Replace(Resources2.StringTable.LookupText(17196), Resources2.StringTable.LookupText(10574))
        TextValues(12) = textParts(11).Replace(Resources2.StringTable.LookupText(17196), Resources2.StringTable.LookupText(10574))

        ' The comparison runs on the already-replaced text. A value matching the first looked-up
        ' text is swapped for the second one.
        If TextValues(1) = Resources2.StringTable.LookupText(17250) Then
            TextValues(1) = Resources2.StringTable.LookupText(16958)
        End If
        If TextValues(2) = Resources2.StringTable.LookupText(17250) Then
            TextValues(2) = Resources2.StringTable.LookupText(16958)
        End If
        If TextValues(3) = Resources2.StringTable.LookupText(17250) Then
            TextValues(3) = Resources2.StringTable.LookupText(16958)
        End If
        If TextValues(4) = Resources2.StringTable.LookupText(17250) Then
            TextValues(4) = Resources2.StringTable.LookupText(16958)
        End If
        If TextValues(5) = Resources2.StringTable.LookupText(17250) Then
            TextValues(5) = Resources2.StringTable.LookupText(16958)
        End If
        If TextValues(6) = Resources2.StringTable.LookupText(17250) Then
            TextValues(6) = Resources2.StringTable.LookupText(16958)
        End If
        If TextValues(7) = Resources2.StringTable.LookupText(17250) Then
            TextValues(7) = Resources2.StringTable.LookupText(16958)
        End If
        If TextValues(8) = Resources2.StringTable.LookupText(17250) Then
            TextValues(8) = Resources2.StringTable.LookupText(16958)
        End If
        If TextValues(9) = Resources2.StringTable.LookupText(17250) Then
            TextValues(9) = Resources2.StringTable.LookupText(16958)
        End If
        If TextValues(10) = Resources2.StringTable.LookupText(17250) Then
            TextValues(10) = Resources2.StringTable.LookupText(16958)
        End If
        If TextValues(11) = Resources2.StringTable.LookupText(17250) Then
            TextValues(11) = Resources2.StringTable.LookupText(16958)
        End If
        If TextValues(12) = Resources2.StringTable.LookupText(17250) Then
            TextValues(12) = Resources2.StringTable.LookupText(16958)
        End If
        Dim byteParts() As String = Split(lines(13), Resources2.StringTable.LookupText(10574))
        ' Each token is converted to Byte, so any value outside 0 to 255 throws an
        ' OverflowException.
        ByteValues(1) = byteParts(0)
        ByteValues(2) = byteParts(1)
        ByteValues(3) = byteParts(2)
        ByteValues(4) = byteParts(3)
        ByteValues(5) = byteParts(4)
        ByteValues(6) = byteParts(5)
        ByteValues(7) = byteParts(6)
        ByteValues(8) = byteParts(7)
        ByteValues(9) = byteParts(8)
        ByteValues(10) = byteParts(9)
        ByteValues(11) = byteParts(10)
        ByteValues(12) = byteParts(11)

        ' This line is split now but applied only after the refresh below, once the reader is
        ' closed.
        Dim visibilityParts() As String = Split(lines(14), Resources2.StringTable.LookupText(10574))

        reader.Close()

        ' The refresh runs before the switches are re-applied. SetValue with eEventSource.Code
        ' then sets the external-strips switch again.
        My.Forms.Znaczniki_Paski.Odswiez_kostki()
        My.Forms.Znaczniki_Paski.sb_PaskiZewnetrzne.SetValue(externalParts(0), DevComponents.DotNetBar.eEventSource.Code)
        ' Setting True and then False makes the switch change state at least once. Its change
        ' handling therefore runs even when the stored value matches the current one.
        My.Forms.Znaczniki_Paski.sb_PASKI.Value = True
        My.Forms.Znaczniki_Paski.sb_PASKI.Value = False

        My.Forms.Znaczniki_Paski.sb_PASKI.Value = visibilityParts(0)
        ' The main form's button mirrors the final switch state, so it is read back after the
        ' assignment rather than from the token.
        My.Forms.Form_Glowna.ButtonX_ZnacznikiPaski.Checked = My.Forms.Znaczniki_Paski.sb_PASKI.Value

        Finally
            reader.Close()
        End Try
    End Sub
#Region "START"

#End Region
End Module
End Namespace
