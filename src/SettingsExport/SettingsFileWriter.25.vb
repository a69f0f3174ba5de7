' Reads a strip-settings section from a text file and applies it to the Znaczniki_Paski form and
' to twelve-slot strip arrays (StripCyan, StripMagenta, StripYellow, StripBlack, StripIsSpot,
' StripSpotNames, StripTint). The reader skips lines until it finds a marker line. If the file
' ends first, it deletes the file, calls CreateLegacyConfigs(False) and reopens the same path.
' After the marker, a header line gives a line count, followed by fixed lines in a fixed order,
' each holding fields split on one separator string. Once the reader is closed, the form is
' refreshed and its switches are set again, and the main form's strip button mirrors the restored
' visibility switch.
Namespace SettingsExport
Partial Module SettingsFileWriter

    Public Sub LoadStripSettings(ByVal filePath As String)

        ' The reader is opened outside the Try, so if the constructor throws there is nothing for
        ' the Finally block to close.
        Dim reader As New IO.StreamReader(filePath)
        Try
        Dim line As String = ""
        Dim index As Integer = 1
        Dim reachedEnd As Boolean = False
        ' Each line up to and including the marker is consumed, so the next ReadLine after the
        ' loop returns the header line.
        While line <> Resources2.StringTable.LookupText(187608)
            line = reader.ReadLine()
            ' End of stream is tested right after each read and before the While condition is
            ' checked again, so a marker on the file's last line still takes this branch.
            If reader.EndOfStream Then
                reachedEnd = True
                ' The reader must be closed before the file can be deleted. The Finally block
                ' later closes whichever reader the variable holds at that point.
                reader.Close()
                If System.IO.File.Exists(filePath) Then
                    System.IO.File.Delete(filePath)
                End If
                ' The path is reopened just below, so the file must exist again after this call,
                ' or the StreamReader constructor throws FileNotFoundException.
                CreateLegacyConfigs(False)
                Exit While
            End If

        End While
        ' On the reopened file, one line is consumed without searching for the marker. If that
        ' line was the only one, the method returns and loads nothing. Otherwise the next line is
        ' treated as the count header.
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
        ' One string is replaced by another before the value is parsed with the invariant culture.
        ' After that replacement the text must be a valid invariant-culture number, or
        ' Decimal.Parse throws FormatException.
        My.Forms.Znaczniki_Paski.nud_Paski_SzerokoscKostki.Value = Decimal.Parse(sizeParts(0).Replace(Resources2.StringTable.LookupText(16998), Resources2.StringTable.LookupText(17332)), System.Globalization.CultureInfo.InvariantCulture)
        My.Forms.Znaczniki_Paski.nud_Paski_WysokoscKostki.Value = Decimal.Parse(sizeParts(1).Replace(Resources2.StringTable.LookupText(16998), Resources2.StringTable.LookupText(17332)), System.Globalization.CultureInfo.InvariantCulture)
        ' This third field is converted implicitly, without the replacement and invariant parsing
        ' used for the two fields above.
        My.Forms.Znaczniki_Paski.nud_IloscStref.Value = sizeParts(2)
        Dim trimParts() As String = Split(lines(4), Resources2.StringTable.LookupText(10574))
        ' The stored index is used only if the list has an item at that position. Example: with 3
        ' items, a stored 3 gives 3 < 4, so index 0 is selected; a stored 2 gives 3 < 3, which is
        ' false, so index 2 is selected.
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
        StripCyan(1) = firstRowParts(0)
        StripCyan(2) = firstRowParts(1)
        StripCyan(3) = firstRowParts(2)
        StripCyan(4) = firstRowParts(3)
        StripCyan(5) = firstRowParts(4)
        StripCyan(6) = firstRowParts(5)
        StripCyan(7) = firstRowParts(6)
        StripCyan(8) = firstRowParts(7)
        StripCyan(9) = firstRowParts(8)
        StripCyan(10) = firstRowParts(9)
        StripCyan(11) = firstRowParts(10)
        StripCyan(12) = firstRowParts(11)
        Dim secondRowParts() As String = Split(lines(8), Resources2.StringTable.LookupText(10574))
        StripMagenta(1) = secondRowParts(0)
        StripMagenta(2) = secondRowParts(1)
        StripMagenta(3) = secondRowParts(2)
        StripMagenta(4) = secondRowParts(3)
        StripMagenta(5) = secondRowParts(4)
        StripMagenta(6) = secondRowParts(5)
        StripMagenta(7) = secondRowParts(6)
        StripMagenta(8) = secondRowParts(7)
        StripMagenta(9) = secondRowParts(8)
        StripMagenta(10) = secondRowParts(9)
        StripMagenta(11) = secondRowParts(10)
        StripMagenta(12) = secondRowParts(11)
        Dim thirdRowParts() As String = Split(lines(9), Resources2.StringTable.LookupText(10574))
        StripYellow(1) = thirdRowParts(0)
        StripYellow(2) = thirdRowParts(1)
        StripYellow(3) = thirdRowParts(2)
        StripYellow(4) = thirdRowParts(3)
        StripYellow(5) = thirdRowParts(4)
        StripYellow(6) = thirdRowParts(5)
        StripYellow(7) = thirdRowParts(6)
        StripYellow(8) = thirdRowParts(7)
        StripYellow(9) = thirdRowParts(8)
        StripYellow(10) = thirdRowParts(9)
        StripYellow(11) = thirdRowParts(10)
        StripYellow(12) = thirdRowParts(11)
        Dim fourthRowParts() As String = Split(lines(10), Resources2.StringTable.LookupText(10574))
        StripBlack(1) = fourthRowParts(0)
        StripBlack(2) = fourthRowParts(1)
        StripBlack(3) = fourthRowParts(2)
        StripBlack(4) = fourthRowParts(3)
        StripBlack(5) = fourthRowParts(4)
        StripBlack(6) = fourthRowParts(5)
        StripBlack(7) = fourthRowParts(6)
        StripBlack(8) = fourthRowParts(7)
        StripBlack(9) = fourthRowParts(8)
        StripBlack(10) = fourthRowParts(9)
        StripBlack(11) = fourthRowParts(10)
        StripBlack(12) = fourthRowParts(11)
        Dim flagParts() As String = Split(lines(11), Resources2.StringTable.LookupText(10574))
        ' Each flag is converted implicitly from its text, so a value that does not convert to the
        ' element type throws InvalidCastException.
        StripIsSpot(1) = flagParts(0)
        StripIsSpot(2) = flagParts(1)
        StripIsSpot(3) = flagParts(2)
        StripIsSpot(4) = flagParts(3)
        StripIsSpot(5) = flagParts(4)
        StripIsSpot(6) = flagParts(5)
        StripIsSpot(7) = flagParts(6)
        StripIsSpot(8) = flagParts(7)
        StripIsSpot(9) = flagParts(8)
        StripIsSpot(10) = flagParts(9)
        StripIsSpot(11) = flagParts(10)
        StripIsSpot(12) = flagParts(11)
        Dim textParts() As String = Split(lines(12), Resources2.StringTable.LookupText(10574))
        ' Each occurrence of one substitute string is turned back into the separator. This lets a
        ' stored name contain the separator without it splitting the line.
        StripSpotNames(1) = textParts(0).Replace(Resources2.StringTable.LookupText(17196), Resources2.StringTable.LookupText(10574))
        StripSpotNames(2) = textParts(1).Replace(Resources2.StringTable.LookupText(17196), Resources2.StringTable.LookupText(10574))
        StripSpotNames(3) = textParts(2).Replace(Resources2.StringTable.LookupText(17196), Resources2.StringTable.LookupText(10574))
        StripSpotNames(4) = textParts(3).Replace(Resources2.StringTable.LookupText(17196), Resources2.StringTable.LookupText(10574))
        StripSpotNames(5) = textParts(4).Replace(Resources2.StringTable.LookupText(17196), Resources2.StringTable.LookupText(10574))
        StripSpotNames(6) = textParts(5).Replace(Resources2.StringTable.LookupText(17196), Resources2.StringTable.LookupText(10574))
        StripSpotNames(7) = textParts(6).Replace(Resources2.StringTable.LookupText(17196), Resources2.StringTable.LookupText(10574))
        StripSpotNames(8) = textParts(7).Replace(Resources2.StringTable.LookupText(17196), Resources2.StringTable.LookupText(10574))
        StripSpotNames(9) = textParts(8).Replace(Resources2.StringTable.LookupText(17196), Resources2.StringTable.LookupText(10574))
        StripSpotNames(10) = textParts(9).Replace(Resources2.StringTable.LookupText(17196), Resources2.StringTable.LookupText(10574))
        StripSpotNames(11) = textParts(10).Replace(Resources2.StringTable.LookupText(17196), Resources2.StringTable.LookupText(10574))
        StripSpotNames(12) = textParts(11).Replace(Resources2.StringTable.LookupText(17196), Resources2.StringTable.LookupText(10574))

        ' A name equal to one fixed text is swapped for another fixed text, one slot at a time.
        ' The check is applied after the substitute replacement above.
        If StripSpotNames(1) = Resources2.StringTable.LookupText(17250) Then
            StripSpotNames(1) = Resources2.StringTable.LookupText(16958)
        End If
        If StripSpotNames(2) = Resources2.StringTable.LookupText(17250) Then
            StripSpotNames(2) = Resources2.StringTable.LookupText(16958)
        End If
        If StripSpotNames(3) = Resources2.StringTable.LookupText(17250) Then
            StripSpotNames(3) = Resources2.StringTable.LookupText(16958)
        End If
        If StripSpotNames(4) = Resources2.StringTable.LookupText(17250) Then
            StripSpotNames(4) = Resources2.StringTable.LookupText(16958)
        End If
        If StripSpotNames(5) = Resources2.StringTable.LookupText(17250) Then
            StripSpotNames(5) = Resources2.StringTable.LookupText(16958)
        End If
        If StripSpotNames(6) = Resources2.StringTable.LookupText(17250) Then
            StripSpotNames(6) = Resources2.StringTable.LookupText(16958)
        End If
        If StripSpotNames(7) = Resources2.StringTable.LookupText(17250) Then
            StripSpotNames(7) = Resources2.StringTable.LookupText(16958)
        End If
        If StripSpotNames(8) = Resources2.StringTable.LookupText(17250) Then
            StripSpotNames(8) = Resources2.StringTable.LookupText(16958)
        End If
        If StripSpotNames(9) = Resources2.StringTable.LookupText(17250) Then
            StripSpotNames(9) = Resources2.StringTable.LookupText(16958)
        End If
        If StripSpotNames(10) = Resources2.StringTable.LookupText(17250) Then
            StripSpotNames(10) = Resources2.StringTable.LookupText(16958)
        End If
        If StripSpotNames(11) = Resources2.StringTable.LookupText(17250) Then
            StripSpotNames(11) = Resources2.StringTable.LookupText(16958)
        End If
        If StripSpotNames(12) = Resources2.StringTable.LookupText(17250) Then
            StripSpotNames(12) = Resources2.StringTable.LookupText(16958)
        End If
        Dim byteParts() As String = Split(lines(13), Resources2.StringTable.LookupText(10574))
        ' Tint values, like the colour rows, rely on implicit conversion from the field text.
        StripTint(1) = byteParts(0)
        StripTint(2) = byteParts(1)
        StripTint(3) = byteParts(2)
        StripTint(4) = byteParts(3)
        StripTint(5) = byteParts(4)
        StripTint(6) = byteParts(5)
        StripTint(7) = byteParts(6)
        StripTint(8) = byteParts(7)
        StripTint(9) = byteParts(8)
        StripTint(10) = byteParts(9)
        StripTint(11) = byteParts(10)
        StripTint(12) = byteParts(11)

        Dim visibilityParts() As String = Split(lines(14), Resources2.StringTable.LookupText(10574))

        ' Everything has been read by this point, so the reader is closed before the UI updates.
        ' Calling Close again in Finally has no further effect.
        reader.Close()

        My.Forms.Znaczniki_Paski.Odswiez_kostki()
        ' The external-strips value is applied again through SetValue, with the event source
        ' marked as code, after the refresh.
        My.Forms.Znaczniki_Paski.sb_PaskiZewnetrzne.SetValue(externalParts(0), DevComponents.DotNetBar.eEventSource.Code)
        ' Setting True and then False leaves the switch False whatever its earlier state. As a
        ' result, a stored True at the next assignment always registers as a change.
        My.Forms.Znaczniki_Paski.sb_PASKI.Value = True
        My.Forms.Znaczniki_Paski.sb_PASKI.Value = False

        My.Forms.Znaczniki_Paski.sb_PASKI.Value = visibilityParts(0)
        ' The main form's button takes the restored visibility state, so the two controls agree
        ' after loading.
        My.Forms.Form_Glowna.ButtonX_ZnacznikiPaski.Checked = My.Forms.Znaczniki_Paski.sb_PASKI.Value

        Finally
            ' This runs on normal completion, on the early Exit Sub and on any parse or index
            ' exception above. In the exception case, form values already assigned are not rolled
            ' back.
            reader.Close()
        End Try
    End Sub
#Region "START"

#End Region
End Module
End Namespace
