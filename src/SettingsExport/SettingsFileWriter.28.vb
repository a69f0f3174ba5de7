' Restores the main window's imposition settings from a text file and rebuilds that file from the
' current set's preset when the file holds no usable data. LoadSettings scans for a marker line
' and reads a header giving the data-line count and a format version. It then applies the data
' lines in order to controls on Form_Glowna, matching paper and plate entries against the size
' grids on Form_Opcje. If the scan reaches end of file, the file is deleted,
' WriteSettingsWithPresetCopy recreates it, and the load retries once. Version checks choose
' between older and newer layouts of the same line, and optional fields fall back to fixed
' defaults.
Imports Imposition
Imports Impozycjoner
Imports Resources2

Namespace SettingsExport
Partial Module SettingsFileWriter


    ''' <summary>
    ''' atStartup True adds the final startup-only group: the two size groups read from lines(17)
    ''' and lines(18), the ButtonItem_Klejona checks, and Counter and RetryCount. It also suppresses
    ''' the pre-35 warning taken from lines(15).
    ''' </summary>
    Public Sub LoadSettings(ByVal filePath As String, ByVal atStartup As Boolean)

        ' This flag stays True for the whole load and is cleared at the end, whether the load
        ' completes or not, when the reader is also closed.
        ImpositionHelper.UseSpotColors = True

        ' Declared outside the Try so the Finally block can close whichever reader is open at the
        ' time, including the one reopened after regeneration.
        Dim reader As System.IO.StreamReader = Nothing
        Try
        reader = New System.IO.StreamReader(filePath)
        Dim line = ""

        Dim lineCount = 1
        Dim index As Integer = 1
        Dim reachedEnd As Boolean = False


        ' Text before the marker is skipped. The end-of-stream test runs right after each read and
        ' before the loop condition, so a missing marker and a marker that is the file's last line
        ' both take the regeneration path.
        Do Until line = StringTable.LookupText(193586)
            line = reader.ReadLine()
            If reader.EndOfStream = True Then
                reachedEnd = True
                reader.Close()
                If System.IO.File.Exists(filePath) Then
                    System.IO.File.Delete(filePath)
                End If

                ' WriteSettingsWithPresetCopy copies the preset only onto its own working path.
                ' The reopen below finds a file only when filePath is that path; otherwise the
                ' StreamReader constructor throws and the exception leaves through the Finally
                ' block.
                WriteSettingsWithPresetCopy(False)
                Exit Do
            End If
        Loop
        If reachedEnd Then
            reader = New System.IO.StreamReader(filePath)
            ' In the regenerated file the marker must be the very first line, because this read
            ' consumes it without checking. If nothing follows it, as with a preset holding only
            ' the marker, the load ends with no control changed.
            line = reader.ReadLine()

            If reader.EndOfStream = True Then
                reader.Close()
                Exit Sub
            End If

        End If

        ' The header holds the count, then the version split over two tokens, so "17 3 6" gives 17
        ' data lines and version 36. Fewer than three tokens or a non-numeric version part gives
        ' version 33; a bad count is not caught.
        Dim header = reader.ReadLine.Split()
        lineCount = CInt(header(0))

        Dim formatVersion = 0
        Try
            formatVersion = CInt(header(1) & header(2))
        Catch ex As Exception
            formatVersion = 33
        End Try


        ' Indexed from 1, so lines(n) is the n-th data line after the header and slot 0 stays
        ' unused. ReadLine returns Nothing past the end, so a short file leaves Nothing entries,
        ' and calling Split on them throws.
        Dim lines(lineCount) As String
        For index = 1 To lineCount
            lines(index) = reader.ReadLine()
        Next index

        Dim modeParts() As String

        modeParts = lines(1).Split()
        Form_Glowna.RB_TrybOffsetowy.Value = CBool(modeParts(0))

        ' Before version 36, lines(2) holds one boolean per layout mode, and the last true flag in
        ' this order sets Padding: with fields 0 and 3 both true, Padding ends as 3. If no flag is
        ' true, Padding keeps whatever value it had before the call.
        If formatVersion < 36 Then
            Dim TxtTablica() As String

            TxtTablica = lines(2).Split()
            If (CBool(TxtTablica(0))) Then
                Padding = 1
            End If
            If (CBool(TxtTablica(1))) Then
                Padding = 2
            End If
            If (CBool(TxtTablica(2))) Then
                Padding = 9
            End If
            If (CBool(TxtTablica(3))) Then
                Padding = 3
            End If
            If (CBool(TxtTablica(4))) Then
                Padding = 4
            End If
            ' Like every decimal read in this method, the text goes through the StringTable
            ' substitution and is then parsed in the invariant culture, so the machine's regional
            ' settings do not affect it. CInt then rounds half to even.
            Form_Glowna.NUD_KorektaRozmiaruPlyty.SelectedIndex = CInt(Decimal.Parse(TxtTablica(5).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), Globalization.CultureInfo.InvariantCulture))

            If (CBool(TxtTablica(6))) Then
                Padding = 11
            End If
            ' A saved template index past the end of the list falls back to 0. With 3 items, a
            ' saved 3 passes the 3 < 4 test and selects index 0, while a saved 2 is kept.
            If Form_Glowna.CB_template_I.Items.Count < (CInt(TxtTablica(7)) + 1) Then
                Form_Glowna.CB_template_I.SelectedIndex = 0
            Else
                Form_Glowna.CB_template_I.SelectedIndex = CInt(TxtTablica(7))
            End If


        End If

        ' From version 36 the mode is stored directly as its Padding number, and the correction
        ' and template indexes move to fields 1 and 2.
        If formatVersion >= 36 Then
            Dim TxtTablica() As String

            TxtTablica = lines(2).Split()
            Padding = CInt(TxtTablica(0))
            Form_Glowna.NUD_KorektaRozmiaruPlyty.SelectedIndex = CInt(Decimal.Parse(TxtTablica(1).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), Globalization.CultureInfo.InvariantCulture))
            If Form_Glowna.CB_template_I.Items.Count < (CInt(TxtTablica(2)) + 1) Then
                Form_Glowna.CB_template_I.SelectedIndex = 0
            Else
                Form_Glowna.CB_template_I.SelectedIndex = CInt(TxtTablica(2))
            End If

        End If


        ' Values come in pairs per button: the odd value clicks the button with its ZMB switch
        ' off, and the next even value clicks the same button with it on, so 7 and 8 both select
        ' sb_RozmiarPapieruChwyt. A value of 0 or above 12 changes nothing.
        Select Case Padding
            Case 1
                Form_Glowna.sb_PoleZadruku.PerformClick()
                Form_Glowna.sb_PoleZadruku_ZMB.Value = False
            Case 2
                Form_Glowna.sb_PoleZadruku.PerformClick()
                Form_Glowna.sb_PoleZadruku_ZMB.Value = True
            Case 3
                Form_Glowna.sb_PoleZadrukuChwyt.PerformClick()
                Form_Glowna.sb_PoleZadrukuChwyt_ZMB.Value = False
            Case 4
                Form_Glowna.sb_PoleZadrukuChwyt.PerformClick()
                Form_Glowna.sb_PoleZadrukuChwyt_ZMB.Value = True
            Case 5
                Form_Glowna.sb_RozmiarPapieru.PerformClick()
                Form_Glowna.sb_RozmiarPapieru_ZMB.Value = False
            Case 6
                Form_Glowna.sb_RozmiarPapieru.PerformClick()
                Form_Glowna.sb_RozmiarPapieru_ZMB.Value = True
            Case 7
                Form_Glowna.sb_RozmiarPapieruChwyt.PerformClick()
                Form_Glowna.sb_RozmiarPapieruChwyt_ZMB.Value = False
            Case 8
                Form_Glowna.sb_RozmiarPapieruChwyt.PerformClick()
                Form_Glowna.sb_RozmiarPapieruChwyt_ZMB.Value = True
            Case 9
                Form_Glowna.sb_RozmiarPlyty.PerformClick()
                Form_Glowna.sb_RozmiarPlyty_ZMB.Value = False
            Case 10
                Form_Glowna.sb_RozmiarPlyty.PerformClick()
                Form_Glowna.sb_RozmiarPlyty_ZMB.Value = True
            Case 11
                Form_Glowna.sb_RozmiarMakiety.PerformClick()
                Form_Glowna.sb_RozmiarMakiety_ZMB.Value = False
            Case 12
                Form_Glowna.sb_RozmiarMakiety.PerformClick()
                Form_Glowna.sb_RozmiarMakiety_ZMB.Value = True
            Case Else
        End Select

        Dim TxtTab1() As String
        Dim paperName As String
        Dim paperWidth As String
        Dim paperHeight As String
        TxtTab1 = lines(3).Split()
        paperName = TxtTab1(0)
        paperWidth = TxtTab1(1)
        paperHeight = TxtTab1(2)

        ' lines(3) holds name, width and height. A name equal to Messages.txtTymczasowy is applied
        ' as is. Any other name must match a paper-grid row on name, both sizes and the column 3
        ' flag; otherwise it becomes the temporary entry with the saved sizes.
        Dim paperFound As Boolean = False
        If paperName = Messages.txtTymczasowy Then
            Form_Glowna.CB_papier_I.SelectedItem = paperName
            Form_Glowna.NUD_RPapieru_Szer_I.Value = paperWidth
            Form_Glowna.NUD_RPapieru_Wys_I.Value = paperHeight
            paperFound = True
        End If
        If Not paperName = Messages.txtTymczasowy Then

            Dim row As Integer = 0
            For row = 0 To Form_Opcje.DGWX_RozmiaryPapierow.RowCount - 1
                If Form_Opcje.DGWX_RozmiaryPapierow.Item(0, row).Value.ToString = paperName And
                    Form_Opcje.DGWX_RozmiaryPapierow.Item(1, row).Value = CInt(paperWidth) And
                    Form_Opcje.DGWX_RozmiaryPapierow.Item(2, row).Value = CInt(paperHeight) And
                    Form_Opcje.DGWX_RozmiaryPapierow.Item(3, row).Value = True Then
                    paperFound = True
                    ' The list item is chosen by a composed text of width, height and name joined
                    ' with StringTable separators, not by the grid row index.
                    Form_Glowna.CB_papier_I.SelectedItem = paperWidth & StringTable.LookupText(10634) & paperHeight & StringTable.LookupText(60246) & paperName
                    Form_Glowna.NUD_RPapieru_Szer_I.Value = paperWidth
                    Form_Glowna.NUD_RPapieru_Wys_I.Value = paperHeight
                    Exit For
                Else
                    ' Reset on every non-matching row, so paperFound stays True only when the loop
                    ' leaves through Exit For.
                    paperFound = False
                End If
            Next
        End If

        ' Covers both an unmatched name and a name that was already temporary; in the second case
        ' the same values are simply applied again.
        If paperFound = False Then paperName = Messages.txtTymczasowy
        If paperName = Messages.txtTymczasowy Then
            Form_Glowna.CB_papier_I.SelectedItem = paperName
            Form_Glowna.NUD_RPapieru_Szer_I.Value = paperWidth
            Form_Glowna.NUD_RPapieru_Wys_I.Value = paperHeight
            paperFound = True
        End If

        Dim plateName As String
        Dim plateWidth As String
        Dim plateHeight As String
        Dim plateBottomMargin As String
        Dim plateGrippers As String

        Dim TxtTab2() As String
        TxtTab2 = lines(4).Split()
        plateName = TxtTab2(0)
        plateWidth = TxtTab2(1)
        plateHeight = TxtTab2(2)
        plateBottomMargin = TxtTab2(3)
        plateGrippers = TxtTab2(4)

        ' The plate in lines(4) adds bottom margin and grippers, and all five fields must equal
        ' grid columns 0 to 4. No flag column is checked for plates, and the composed item text
        ' appends margin and grippers after the name.
        Dim plateFound As Boolean = False
        If plateName = Messages.txtTymczasowy Then
            Form_Glowna.CB_plyty_I.SelectedItem = plateName
            Form_Glowna.NUD_RPlyty_Szer_I.Value = plateWidth
            Form_Glowna.NUD_RPlyty_Wys_I.Value = plateHeight
            Form_Glowna.NUD_MarginesDolny_I.Value = plateBottomMargin
            Form_Glowna.NUD_Lapki_I.Value = plateGrippers
            plateFound = True
        End If

        If Not plateName = Messages.txtTymczasowy Then

            Dim row As Integer = 0
            For row = 0 To Form_Opcje.DGWX_RozmiaryPlyt.RowCount - 1
                If Form_Opcje.DGWX_RozmiaryPlyt.Item(0, row).Value.ToString = plateName And
                    Form_Opcje.DGWX_RozmiaryPlyt.Item(1, row).Value = CInt(plateWidth) And
                    Form_Opcje.DGWX_RozmiaryPlyt.Item(2, row).Value = CInt(plateHeight) And
                    Form_Opcje.DGWX_RozmiaryPlyt.Item(3, row).Value = CInt(plateBottomMargin) And
                    Form_Opcje.DGWX_RozmiaryPlyt.Item(4, row).Value = CInt(plateGrippers) Then
                    plateFound = True
                    Form_Glowna.CB_plyty_I.SelectedItem = CInt(plateWidth) & StringTable.LookupText(10634) & CInt(plateHeight) & StringTable.LookupText(60246) & plateName & StringTable.LookupText(60246) & CInt(plateBottomMargin) & StringTable.LookupText(60246) & CInt(plateGrippers)
                    Form_Glowna.NUD_RPlyty_Szer_I.Value = plateWidth
                    Form_Glowna.NUD_RPlyty_Wys_I.Value = plateHeight

                    Form_Glowna.NUD_MarginesDolny_I.Value = plateBottomMargin
                    Form_Glowna.NUD_Lapki_I.Value = plateGrippers
                    Exit For
                Else
                    plateFound = False
                End If
            Next

        End If

        If plateFound = False Then plateName = Messages.txtTymczasowy
        If plateName = Messages.txtTymczasowy Then
            Form_Glowna.CB_plyty_I.SelectedItem = plateName
            Form_Glowna.NUD_RPlyty_Szer_I.Value = plateWidth
            Form_Glowna.NUD_RPlyty_Wys_I.Value = plateHeight
            Form_Glowna.NUD_MarginesDolny_I.Value = plateBottomMargin
            Form_Glowna.NUD_Lapki_I.Value = plateGrippers
            plateFound = True
        End If

        Dim marksParts() As String
        marksParts = lines(5).Split()
        Form_Glowna.ChB_CentrujOsPozioma_I.Value = CBool(marksParts(0))
        Form_Glowna.ChB_PasekKontrolnyPlyty_I.Value = CBool(marksParts(1))
        If ImpositionHelper.ShowFoldMarks = False Then
            Form_Glowna.ChB_PasekKontrolnyPlyty_I.Text = Messages.txtDodaj_poziomy_pasek_kontrolny_brak
        Else
            ' The label reflects ImpositionHelper state rather than the file: SheetTopMm and
            ' SheetBottomMm are each multiplied by 0.35278 and rounded to one decimal, so 20 shows
            ' as 7.1.
            Form_Glowna.ChB_PasekKontrolnyPlyty_I.Text = Messages.txtDodaj_poziomy_pasek_kontrolny & StringTable.LookupText(10486) & Math.Round(ImpositionHelper.SheetTopMm * 0.35278, 1) & StringTable.LookupText(10634) & Math.Round(ImpositionHelper.SheetBottomMm * 0.35278, 1) & StringTable.LookupText(10640)
        End If
        Form_Glowna.SB_ZMBNP_na13_I.Value = CBool(marksParts(2))

        Dim digitalOptionsParts() As String
        digitalOptionsParts = lines(6).Split()
        Form_Glowna.SB_PZ_CyfraPapier.Value = CBool(digitalOptionsParts(0))
        Form_Glowna.ChB_Cyfra_DodajParzysta.Value = CBool(digitalOptionsParts(1))
        ' The third field of lines(6) is optional; a shorter line throws IndexOutOfRangeException
        ' here and the switch is turned off.
        Try
            Form_Glowna.sb_DodajSummary.Value = CBool(digitalOptionsParts(2))
        Catch ex As Exception
            Form_Glowna.sb_DodajSummary.Value = False
        End Try

        Dim digitalPaperName As String
        Dim digitalPaperWidth As String
        Dim digitalPaperHeight As String

        Dim digitalPaperParts() As String
        digitalPaperParts = lines(7).Split()
        digitalPaperName = digitalPaperParts(0)
        digitalPaperWidth = digitalPaperParts(1)
        digitalPaperHeight = digitalPaperParts(2)

        Dim digitalPaperFound As Boolean = False
        If digitalPaperName = Messages.txtTymczasowy Then
            Form_Glowna.CB_papier_cyfra.SelectedItem = digitalPaperName
            Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value = digitalPaperWidth
            Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value = digitalPaperHeight
            digitalPaperFound = True
        End If

        If Not digitalPaperName = Messages.txtTymczasowy Then

            Dim row As Integer = 0
            For row = 0 To Form_Opcje.DGWX_RozmiaryPapierow.RowCount - 1
                ' Digital papers are grid rows with the column 4 flag set. Sizes are compared
                ' through Val, which gives 0 for non-numeric text instead of throwing, and a row
                ' may match in either orientation.
                If Form_Opcje.DGWX_RozmiaryPapierow.Item(0, row).Value.ToString = digitalPaperName And
                    Form_Opcje.DGWX_RozmiaryPapierow.Item(4, row).Value = True Then
                    If Form_Opcje.DGWX_RozmiaryPapierow.Item(1, row).Value = Val(digitalPaperWidth) And
                        Form_Opcje.DGWX_RozmiaryPapierow.Item(2, row).Value = Val(digitalPaperHeight) Then
                        Form_Glowna.CB_papier_cyfra.SelectedItem = digitalPaperWidth & StringTable.LookupText(10634) & digitalPaperHeight & StringTable.LookupText(60246) & digitalPaperName
                        Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value = digitalPaperWidth
                        Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value = digitalPaperHeight
                        digitalPaperFound = True
                        Exit For
                    End If
                    ' Swapped match: a saved 320 by 450 against a grid row of 450 by 320 selects
                    ' the item written height first, while the numeric inputs keep the saved 320
                    ' and 450.
                    If Form_Opcje.DGWX_RozmiaryPapierow.Item(1, row).Value = Val(digitalPaperHeight) And
                        Form_Opcje.DGWX_RozmiaryPapierow.Item(2, row).Value = Val(digitalPaperWidth) Then
                        Form_Glowna.CB_papier_cyfra.SelectedItem = digitalPaperHeight & StringTable.LookupText(10634) & digitalPaperWidth & StringTable.LookupText(60246) & digitalPaperName
                        Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value = digitalPaperWidth
                        Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value = digitalPaperHeight
                        digitalPaperFound = True
                        Exit For

                    End If
                End If
            Next

        End If

        If digitalPaperFound = False Then digitalPaperName = Messages.txtTymczasowy

        ' The digitalPaperFound test stops a name that was already temporary from being applied
        ' twice. If selecting the temporary entry throws, the first list item is chosen instead
        ' and the saved sizes are still applied.
        If digitalPaperName = Messages.txtTymczasowy And digitalPaperFound = False Then
            Try
                Form_Glowna.CB_papier_cyfra.SelectedItem = digitalPaperName
            Catch ex As Exception
                Form_Glowna.CB_papier_cyfra.SelectedIndex = 0
            End Try

            Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value = digitalPaperWidth
            Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value = digitalPaperHeight
            digitalPaperFound = True
        End If

        Dim TABLICA() As String
        TABLICA = lines(8).Split()

        ' Version 35 added the last-cut flag at field 0. Older files leave that switch as it is
        ' and supply only the offsets in fields 1 and 2.
        If formatVersion < 35 Then

            Form_Glowna.DI_X_Nieparzysta.Value = Decimal.Parse(TABLICA(1).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), Globalization.CultureInfo.InvariantCulture)
            Form_Glowna.DI_Y_Nieparzysta.Value = Decimal.Parse(TABLICA(2).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), Globalization.CultureInfo.InvariantCulture)
        Else
            Form_Glowna.sb_OstatniaScinka.Value = CBool(TABLICA(0))
            Form_Glowna.DI_X_Nieparzysta.Value = Decimal.Parse(TABLICA(1).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), Globalization.CultureInfo.InvariantCulture)
            Form_Glowna.DI_Y_Nieparzysta.Value = Decimal.Parse(TABLICA(2).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), Globalization.CultureInfo.InvariantCulture)
        End If

        Dim TABLICA2() As String
        TABLICA2 = lines(9).Split()


        ' Older files keep the independent flag and the even offsets in fields 2 to 4 and have no
        ' paper-axes flag, so that switch is forced off and itemLeft is clicked. A non-zero even
        ' offset from such a file raises a warning.
        If formatVersion < 35 Then

            Form_Glowna.sb_ParzystaNiezaleznie.Value = CBool(TABLICA2(2))
            Form_Glowna.DI_X_Parzysta.Value = Decimal.Parse(TABLICA2(3).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), Globalization.CultureInfo.InvariantCulture)
            Form_Glowna.DI_Y_Parzysta.Value = Decimal.Parse(TABLICA2(4).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), Globalization.CultureInfo.InvariantCulture)

            Form_Glowna.sb_OsiePapieru.Value = False
            Form_Glowna.itemLeft.RaiseClick()


            If Form_Glowna.DI_X_Parzysta.Value <> 0 Or Form_Glowna.DI_Y_Parzysta.Value <> 0 Then
                ShowMessageDialog(Messages.txtKomunikatParzysta, Messages.txtOstrzezenie, StringTable.LookupText(10596), "", "", "!"c)
            End If
        Else
            Form_Glowna.sb_ParzystaNiezaleznie.Value = CBool(TABLICA2(0))
            Form_Glowna.sb_OsiePapieru.Value = CBool(TABLICA2(1))
            Form_Glowna.DI_X_Parzysta.Value = Decimal.Parse(TABLICA2(2).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), Globalization.CultureInfo.InvariantCulture)
            Form_Glowna.DI_Y_Parzysta.Value = Decimal.Parse(TABLICA2(3).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), Globalization.CultureInfo.InvariantCulture)
            ' Field 4 of the newer layout is stored in StatusText as raw text, without parsing.
            StatusText = TABLICA2(4)

        End If

        Dim TABLICA3() As String
        TABLICA3 = lines(10).Split()

        Form_Glowna.SB_KorektaRozmiaru.Value = CBool(TABLICA3(0))
        Form_Glowna.RB_korektaA4.Checked = CBool(TABLICA3(1))
        Form_Glowna.RB_korektaA3.Checked = CBool(TABLICA3(2))

        Form_Glowna.NUD_Korekta_H.Value = Decimal.Parse(TABLICA3(3).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), Globalization.CultureInfo.InvariantCulture)
        Form_Glowna.NUD_Korekta_V.Value = Decimal.Parse(TABLICA3(4).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), Globalization.CultureInfo.InvariantCulture)

        Dim Katalog1() As String

        Katalog1 = lines(11).Split()
        Form_Glowna.SB_Perfector.Value = CBool(Katalog1(0))
        Form_Glowna.ChB_PolaczAll.Value = CBool(Katalog1(1))
        Form_Glowna.ChB_UsunAll.Value = CBool(Katalog1(2))
        Form_Glowna.ChB_OtworzOstatni.Value = CBool(Katalog1(3))
        ' UsunAll is enabled only while PolaczAll is on, so both values must be loaded before this
        ' check.
        If Form_Glowna.ChB_PolaczAll.Value = True Then
            Form_Glowna.ChB_UsunAll.Enabled = True
        Else
            Form_Glowna.ChB_UsunAll.Enabled = False
        End If

        Dim Katalog2() As String
        Katalog2 = lines(12).Split()
        ' Runs after the Select Case above, so this field replaces whatever Padding cases 9 and 10
        ' set on sb_RozmiarPlyty_ZMB.
        Form_Glowna.sb_RozmiarPlyty_ZMB.Value = CBool(Katalog2(0))

        Dim Katalog3() As String

        Katalog3 = lines(13).Split()
        Form_Glowna.RB_MakietaNajwyzej.Value = CBool(Katalog3(0))
        Form_Glowna.RB_MakietaCyfraNajwyzej.Value = CBool(Katalog3(1))
        Dim Katalog4() As String
        Katalog4 = lines(14).Split()
        Form_Glowna.SB_DodajMakieteCyfra.Value = CBool(Katalog4(0))

        If Form_Glowna.CB_template_cyfra.Items.Count < (CInt(Katalog4(1)) + 1) Then
            Form_Glowna.CB_template_cyfra.SelectedIndex = 0
        Else
            Form_Glowna.CB_template_cyfra.SelectedIndex = CInt(Katalog4(1))
        End If
        ' The third field of lines(14) is optional; if it is missing, the preview switch is turned
        ' off.
        Try
            Form_Glowna.ChB_GenerujPrevJpg.Value = CBool(Katalog4(2))
        Catch ex As Exception
            Form_Glowna.ChB_GenerujPrevJpg.Value = False
        End Try


        ' From version 35, lines(15) and lines(16) each hold a single boolean and are converted
        ' whole rather than split.
        If formatVersion >= 35 Then
            Form_Glowna.SB_DodajTrimBox.Value = CBool(lines(15))
            Form_Glowna.sb_PokazujArkusz.Value = CBool(lines(16))
        End If

        ' formatVersion is an integer, so this branch covers only version 34, where the trim-box
        ' flag sits in lines(18). If that line is missing, the Try turns the switch off.
        If formatVersion > 33 And formatVersion < 35 Then
            Try
                Form_Glowna.SB_DodajTrimBox.Value = CBool(lines(18))
            Catch ex As Exception
                Form_Glowna.SB_DodajTrimBox.Value = False
            End Try

            Form_Glowna.sb_PokazujArkusz.Value = False
        End If


        ' In pre-35 files the first field of lines(15) only raises a warning, and only when
        ' loading while the program runs.
        If formatVersion < 35 Then
            If atStartup = False Then
                Dim tabl() As String
                tabl = lines(15).Split()
                If CBool(tabl(0)) = True Then
                    ShowMessageDialog(Messages.txtKomunikatUchida, Messages.txtOstrzezenie, StringTable.LookupText(10596), "", "", "!"c)
                End If
            End If
        End If
        ' The cached texts are taken after all selections above, so they hold the final choices; a
        ' combo left with no selected item throws here.
        Form_Glowna.CB_papier_cyfra_text = Form_Glowna.CB_papier_cyfra.SelectedItem.ToString
        Form_Glowna.CB_papier_offset_text = Form_Glowna.CB_papier_I.SelectedItem.ToString
        Form_Glowna.CB_plates_text = Form_Glowna.CB_plyty_I.SelectedItem.ToString

        If atStartup = True Then

            ' Each of the three startup groups has its own Try, so a fault in one line resets only
            ' that group to its defaults.
            If formatVersion >= 35 Then
                Try
                    Form_Glowna.sb_PokazujArkusz.Value = CBool(lines(16))
                Catch ex As Exception
                    Form_Glowna.sb_PokazujArkusz.Value = False
                End Try
                Try
                    Dim tabL2() As String
                    tabL2 = lines(17).Split()
                    Form_Glowna.ChB_SpadyRowne_i.Checked = CBool(tabL2(0))
                    Form_Glowna.SpacingInput.Value = Decimal.Parse(tabL2(1).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), Globalization.CultureInfo.InvariantCulture)
                    Form_Glowna.NUD_Sp_i.Value = Decimal.Parse(tabL2(2).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), Globalization.CultureInfo.InvariantCulture)
                    Form_Glowna.NUD_Sg_i.Value = Decimal.Parse(tabL2(3).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), Globalization.CultureInfo.InvariantCulture)
                    Form_Glowna.NUD_Sd_i.Value = Decimal.Parse(tabL2(4).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), Globalization.CultureInfo.InvariantCulture)
                Catch ex As Exception
                    ' Any failure in lines(17) resets the whole group, not just the bad field: the
                    ' checkbox on and all four values at 2.
                    Form_Glowna.ChB_SpadyRowne_i.Checked = True
                    Form_Glowna.SpacingInput.Value = 2
                    Form_Glowna.NUD_Sp_i.Value = 2
                    Form_Glowna.NUD_Sg_i.Value = 2
                    Form_Glowna.NUD_Sd_i.Value = 2
                End Try
                ' In version 35 and later, lines(18) holds this group, whereas in version 34 it
                ' held the trim-box flag.
                Try
                    Dim tabL2() As String
                    tabL2 = lines(18).Split()
                    Form_Glowna.ChB_SpadyRowne_m.Checked = CBool(tabL2(0))
                    Form_Glowna.NUD_Sz_m.Value = Decimal.Parse(tabL2(1).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), Globalization.CultureInfo.InvariantCulture)
                    Form_Glowna.NUD_Sw_m.Value = Decimal.Parse(tabL2(2).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), Globalization.CultureInfo.InvariantCulture)
                    Form_Glowna.NUD_Sg_m.Value = Decimal.Parse(tabL2(3).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), Globalization.CultureInfo.InvariantCulture)
                    Form_Glowna.NUD_Sd_m.Value = Decimal.Parse(tabL2(4).Replace(StringTable.LookupText(16998), StringTable.LookupText(17332)), Globalization.CultureInfo.InvariantCulture)
                Catch ex As Exception
                    ' The defaults here differ from the group above: NUD_Sw_m gets 0 while the
                    ' other three get 2.
                    Form_Glowna.ChB_SpadyRowne_m.Checked = True
                    Form_Glowna.NUD_Sz_m.Value = 2
                    Form_Glowna.NUD_Sw_m.Value = 0
                    Form_Glowna.NUD_Sg_m.Value = 2
                    Form_Glowna.NUD_Sd_m.Value = 2
                End Try
            End If

            ' Each button is checked only while visible, so hidden ones keep their current state.
            If Form_Glowna.ButtonItem_KlejonaANA.Visible = True Then Form_Glowna.ButtonItem_KlejonaANA.Checked = True
            If Form_Glowna.ButtonItem_KlejonaAOA.Visible = True Then Form_Glowna.ButtonItem_KlejonaAOA.Checked = True
            Counter = 1
            RetryCount = 2
        End If

        Finally
            ' Runs after the early Exit Sub and after any exception as well. Closing a reader that
            ' the early-exit path already closed has no further effect.
            ImpositionHelper.UseSpotColors = False
            If reader IsNot Nothing Then reader.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Start-up writer of the file LoadSettings reads. The preset of the current set gets the
    ''' marker line when it is missing or empty, or always when overwrite is True; it is then copied over a
    ''' missing or empty working file. A file holding only the marker loads nothing.
    ''' </summary>
    Public Sub WriteSettingsWithPresetCopy(ByVal overwrite As Boolean)
        ' The preset path depends on the current set in My.Settings.Zestaw, while the working path
        ' is fixed under BasePath.
        Dim preset As String = BasePath & StringTable.LookupText(183318) & My.Settings.Zestaw & StringTable.LookupText(182590)
        Dim working As String = BasePath & StringTable.LookupText(183356)
        ' The preset is filled first so the copy below has a source. If writing a missing preset
        ' fails, the message is shown and the Exists check then skips the copy.
        If Not System.IO.File.Exists(preset) OrElse My.Computer.FileSystem.GetFileInfo(preset).Length = 0 OrElse overwrite Then
            Try
                ' A StreamWriter opened on a path alone replaces any existing content, so
                ' overwrite True reduces a full preset to just the marker.
                Dim sw As New System.IO.StreamWriter(preset)
                sw.WriteLine(StringTable.LookupText(193586))
                sw.Close()
            Catch ex As Exception
                ShowMessageDialog(Messages.txtNie_mozna_zapisac_ustawien_do_pliku, Messages.txtKomunikat, StringTable.LookupText(10596), "", "", "!"c)
            End Try
        End If
        ' An existing non-empty working file is never replaced, even when overwrite is True. The
        ' copy's own overwrite argument matters only for an empty file.
        If Not System.IO.File.Exists(working) OrElse My.Computer.FileSystem.GetFileInfo(working).Length = 0 Then
            If System.IO.File.Exists(preset) Then System.IO.File.Copy(preset, working, True)
        End If
    End Sub


End Module
End Namespace
