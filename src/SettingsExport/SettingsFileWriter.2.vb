' Turns user text and project state into flags and files used by the imposition screens. A
' page-range string becomes True entries in a page-indexed Boolean array, and a CSV of named
' C,M,Y,K values is checked into ColorDefinitions, bound to the color picker and written back. A
' strip height is compared with DieCutGapHorizontal, and column 9 of a file grid is set to "1" or
' "0" by whether each file is placed. CurrentOpenMode picks which grids and counts the last two
' routines use; if it matches neither literal, MarkPlacedFiles changes nothing and the strip check
' counts 0 columns.
Imports System.IO
Imports Impozycjoner
Imports Imposition
Imports PrintLayout

Namespace SettingsExport
Partial Module SettingsFileWriter

    ''' <summary>
    ''' Returns False after a dialog on the first bad segment, but segments handled before it keep
    ''' their True entries, so colorList may be partly filled on failure. colorList is indexed by
    ''' page number from 1, so its upper bound must reach the page count in
    ''' ImpositionHelper.PageCountText.
    ''' </summary>
    Function ParsePageRanges(ByVal LIN As String, ByVal colorList As Boolean()) As Boolean
        ParsePageRanges = True

        'Usuniecie wszystkich spacji
        Dim reszta As String = "" : Dim X1 As Integer : Dim X2 As Integer
        ' Spaces are dropped first so that "3 - 7 , 9" is read as "3-7,9" and the segment checks
        ' below never see whitespace.
        For X1 = 1 To LIN.Length
            If Mid(LIN, X1, 1) <> " " Then reszta += Mid(LIN, X1, 1)
        Next
        LIN = reszta

        ' Text made only of spaces also ends here, since it is empty after stripping.
        If LIN.Length = 0 Then
            ShowMessageDialog(Messages.txtPodaj_numery_stron_do_przetworzenia, Messages.txtKomunikat, Messages.txtOK, "", "", "?"c)
            ParsePageRanges = False
            Exit Function
        End If

        ' The comma count plus one is the segment count: "1,3-5,8-" has two commas and three
        ' segments.
        Dim LicznikPrzecinkow As Integer = 0

        For X1 = 1 To LIN.Length
            If Mid(LIN, X1, 1) = "," Then LicznikPrzecinkow += 1
        Next

        reszta = ""

        For X1 = 1 To LicznikPrzecinkow + 1
            If LIN.Length > 0 Then
                Dim CPS As String = ""
                Dim Zakres As Boolean = False
                ' Each pass takes the segment at the end of LIN, so segments are handled right to
                ' left; an empty segment, as from a trailing comma, matches neither branch below
                ' and is skipped.
                CPS = GetLastSegment(LIN)

                'Sprawdzam czy nie ma sekwencji  11-15
                For X2 = 1 To CPS.Length
                    If Mid(CPS, X2, 1) = "-" Then
                        Zakres = True
                        Exit For
                    Else
                        Zakres = False
                    End If
                Next

                ' A single page must be numeric and between 1 and the page count; with 10 pages,
                ' "12" fails and stops the whole parse.
                If Zakres = False And CPS.Length > 0 Then
                    If IsNumeric(CPS) AndAlso (CInt(CPS) >= 1 And CInt(CPS) <= CDbl(ImpositionHelper.PageCountText) And CInt(CPS) <= CDbl(ImpositionHelper.PageCountText)) Then
                    'Dodaje strone do listy plikow do konwersjii
                        colorList(CInt(CPS)) = True
                    Else
                        ShowMessageDialog(Messages.txtBledna_wartosc_w_definicji_zakresu_stron & " " & CPS, Messages.txtKomunikat, Messages.txtOK, "", "", "!"c)
                        ParsePageRanges = False
                        Exit Function
                    End If
                End If

                ' A second dash anywhere, as in "3-5-7", rejects the segment before any page of it
                ' is marked.
                If Zakres = True And CPS.Length > 0 Then
                    Dim LiczbaMyslnikow As Integer = 0
                    For X2 = 1 To CPS.Length
                        If Mid(CPS, X2, 1) = "-" Then LiczbaMyslnikow += 1
                        If LiczbaMyslnikow > 1 Then
                            ShowMessageDialog(Messages.txtNiedozwolona_sekwencja_znakow & " " & CPS, Messages.txtKomunikat, Messages.txtOK, "", "", "!"c)
                            ParsePageRanges = False
                            Exit Function
                        End If
                    Next

                    If LiczbaMyslnikow = 1 Then ' 23-45
                        For X2 = 1 To CPS.Length
                            If Mid(CPS, X2, 1) = "-" Then

                                ' The dash position picks the form: at 1 an open start, in the
                                ' middle a closed range, at the end an open end.
                                Select Case X2
                                    Case 1
                                        '- 25
                                        If IsNumeric(Mid(CPS, 2, CPS.Length - 1)) AndAlso (CInt(Mid(CPS, 2, CPS.Length - 1)) >= 1 And CInt(Mid(CPS, 2, CPS.Length - 1)) <= CDbl(ImpositionHelper.PageCountText)) Then
                                            ' "-4" marks pages 1 to 4; a lone "-" leaves an empty
                                            ' number, which IsNumeric rejects above.
                                            Dim Koniec As Integer = CInt(Mid(CPS, 2, CPS.Length - 1))
                                            For X3 As Integer = 1 To Koniec
                                                'Dodaje strone do listy plikow do konwersjii
                                                colorList(X3) = True
                                            Next
                                        Else
                                            ShowMessageDialog(Messages.txtBledna_wartosc_w_definicji_zakresu_stron & " " & CPS, Messages.txtKomunikat, Messages.txtOK, "", "", "!"c)
                                            ParsePageRanges = False
                                            Exit Function
                                        End If

                                    Case 2 To CPS.Length - 1
                                        ' 5-15

                                        If IsNumeric(Mid(CPS, 1, X2 - 1)) AndAlso IsNumeric(Mid(CPS, X2 + 1, CPS.Length)) AndAlso (CInt(Mid(CPS, 1, X2 - 1)) >= 1 And CInt(Mid(CPS, 1, X2 - 1)) <= CDbl(ImpositionHelper.PageCountText) And CInt(Mid(CPS, X2 + 1, CPS.Length)) >= 1 And CInt(Mid(CPS, X2 + 1, CPS.Length)) <= CDbl(ImpositionHelper.PageCountText)) Then
                                            ' The start must be strictly smaller, so "5-5" and
                                            ' "9-3" are rejected while "3-9" marks 3 through 9.
                                            If CInt(Mid(CPS, 1, X2 - 1)) >= CInt(Mid(CPS, X2 + 1, CPS.Length)) Then
                                                ShowMessageDialog(Messages.txtBledna_sekwencja & " " & CPS, Messages.txtKomunikat, Messages.txtOK, "", "", "!"c)
                                                ParsePageRanges = False
                                                Exit Function
                                            End If

                                            Dim Poczatek As Integer = CInt(Mid(CPS, 1, X2 - 1))
                                            Dim Koniec As Integer = CInt(Mid(CPS, X2 + 1, CPS.Length))
                                            For X3 As Integer = Poczatek To Koniec
                                                'Dodaje strone do listy plikow do konwersjii
                                                colorList(X3) = True
                                            Next
                                        Else
                                            ShowMessageDialog(Messages.txtBledna_wartosc_w_definicji_zakresu_stron & " " & CPS, Messages.txtKomunikat, Messages.txtOK, "", "", "!"c)
                                            ParsePageRanges = False
                                            Exit Function
                                        End If
                                    Case CPS.Length

                                        ' 5-
                                        If IsNumeric(Mid(CPS, 1, CPS.Length - 1)) AndAlso (CInt(Mid(CPS, 1, CPS.Length - 1)) >= 1 And CInt(Mid(CPS, 1, CPS.Length - 1)) <= CDbl(ImpositionHelper.PageCountText)) Then
                                            ' The end is the page count itself: with 12 pages,
                                            ' "10-" marks 10, 11 and 12.
                                            Dim Poczatek As Integer = CInt(Mid(CPS, 1, CPS.Length - 1))
                                            Dim Koniec As Integer = CInt(ImpositionHelper.PageCountText)

                                            For X3 As Integer = Poczatek To Koniec
                                                'Dodaje strone do listy plikow do konwersjii
                                                colorList(X3) = True
                                            Next
                                        Else
                                            ShowMessageDialog(Messages.txtBledna_wartosc_w_definicji_zakresu_stron & " " & CPS, Messages.txtKomunikat, Messages.txtOK, "", "", "!"c)
                                            ParsePageRanges = False
                                            Exit Function
                                        End If
                                End Select

                            End If
                        Next
                    End If
                End If
                ' Before the last pass, the handled segment and the comma before it are cut from
                ' the end, so "1,3-5" becomes "1".
                If X1 < LicznikPrzecinkow + 1 Then
                    reszta = Left(LIN, LIN.Length - (GetLastSegment(LIN).Length + 1))
                End If
                LIN = reszta
            End If
        Next
    End Function

    ''' <summary>
    ''' Rebuilds ColorDefinitions from the CSV, keeping only rows with a nonempty name and four
    ''' following whole numbers from 0 to 100, then rewrites the file from the picker, so rejected
    ''' rows are dropped from the file.
    ''' </summary>
    Sub LoadColorDefinitions()

        Dim CX As Integer = 0

        ColorDefinitions.Clear()
        ' A missing file makes the parser constructor throw outside both handlers, after
        ' ColorDefinitions has already been cleared.
        Using MojParser As New Microsoft.VisualBasic.FileIO.TextFieldParser(BasePath & "\KolorySymulacyjne.csv")
            MojParser.TextFieldType = FileIO.FieldType.Delimited
            MojParser.SetDelimiters(",")

            While Not MojParser.EndOfData
                Try
                    Try
                        Dim B As String()

                        B = MojParser.ReadFields()
                        Dim E As Boolean = False
                        Dim Pole As String
                        Dim LiczbaPol As Integer = 0

                        ' Fields overwrite row 0 of ButtonLabels in order; a line with fewer than
                        ' five fields leaves the later columns holding an earlier line's values,
                        ' and more fields than the row holds raise an index exception that the
                        ' inner handler swallows.
                        For Each Pole In B
                            LiczbaPol += 1
                            ButtonLabels(0, LiczbaPol - 1) = Pole
                        Next

                        If ButtonLabels(0, 0) = "" Or ButtonLabels(0, 0) = Nothing Then E = True
                        ' A non-numeric value makes CInt throw InvalidCastException, a
                        ' SystemException, so the row is skipped without a message:
                        ' "Cyan,100,0,0,0" is kept while "Cyan,120,0,0,0" and "Cyan,x,0,0,0" are
                        ' dropped.
                        If CInt(ButtonLabels(0, 1)) < 0 Then E = True
                        If CInt(ButtonLabels(0, 2)) < 0 Then E = True
                        If CInt(ButtonLabels(0, 3)) < 0 Then E = True
                        If CInt(ButtonLabels(0, 4)) < 0 Then E = True

                        If CInt(ButtonLabels(0, 1)) > 100 Then E = True
                        If CInt(ButtonLabels(0, 2)) > 100 Then E = True
                        If CInt(ButtonLabels(0, 3)) > 100 Then E = True
                        If CInt(ButtonLabels(0, 4)) > 100 Then E = True

                        If E = False Then
                            ' The stored value is the four numbers joined by commas, the same text
                            ' SaveColorDefinitions writes after the name.
                            ColorDefinitions.Add(ButtonLabels(0, 0), ButtonLabels(0, 1) & "," & ButtonLabels(0, 2) & "," & ButtonLabels(0, 3) & "," & ButtonLabels(0, 4))
                            CX += 1
                        End If

                    Catch ex As SystemException
                    End Try
                Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                    ' Only lines the parser cannot split reach this dialog, which shows the
                    ' parser's message; reading goes on with the next line.
                    ShowMessageDialog(Messages.txtWiersz & " " & ex.Message & " " & Messages.txt_Wiersz_jest_bledny, Messages.txtKomunikat, Messages.txtOK, "", "", "i"c)
                End Try
            End While
        End Using
        ' Any "Text" row from the file is discarded and any "Depth" row is replaced by the fixed
        ' entry, so neither name keeps values read from the CSV.
        ColorDefinitions.Remove("Depth")
        ColorDefinitions.Remove("Text")

        ColorDefinitions.Add("Depth", "0,0,0,0,0")
        Form_Kolor.ComboBoxEx1.DataSource = New BindingSource(ColorDefinitions, Nothing)
        Form_Kolor.ComboBoxEx1.DisplayMember = "Key"
        ' Saving comes after the binding because the save reads the picker's items, so the
        ' rewritten file matches what was just loaded.
        SaveColorDefinitions()
    End Sub

    Sub SaveColorDefinitions()
        Dim CX As Integer = 0
        Try
            Cursor.Current = Cursors.WaitCursor

            ' Overwrites the file with one line per picker item: its name and its C,M,Y,K values,
            ' as the load reads them.
            Dim FF As New StreamWriter(BasePath & "\KolorySymulacyjne.csv")
            ' Items are written in the picker's order, so the next load reads them back in that
            ' order.
            For CX = 0 To Form_Kolor.ComboBoxEx1.Items.Count - 1
                FF.WriteLine(Form_Kolor.ComboBoxEx1.Items(CX).Key & "," & Form_Kolor.ComboBoxEx1.Items(CX).Value)
            Next
            FF.Close()
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            ' Any failure, including a path that cannot be written, shows this one generic dialog.
            ShowMessageDialog(Messages.txtNie_mozna_zapisac_definicji_kolorow_dodatkowych, Messages.txtKomunikat, Messages.txtOK, "", "", "!"c)
        End Try

    End Sub

    ''' <summary>
    ''' Returns True only for an even column count and a strip height no greater than DieCutGapHorizontal. An
    ''' odd count always gives False.
    ''' </summary>
    Function IsStripeHeightWithinThreshold() As Boolean
        Dim wynik As Boolean = False
        Dim LP As Integer = 0
        ' If CurrentOpenMode matches neither literal, LP stays 0, which counts as even and still
        ' goes on to the height checks.
        If CurrentOpenMode = "Y35kyZFBpqv" Then LP = ImpositionHelper.UsageColumns
        If CurrentOpenMode = "W7CkCRc7cQv" Then LP = SheetLayout.ColumnCount
        If LP Mod 2 = 0 Then
            ' With outer strips on but nothing selected in ListBox1, the result stays False.
            If Znaczniki_Paski.sb_PaskiZewnetrzne.Value = True And Znaczniki_Paski.ListBox1.SelectedIndex >= 0 Then
                ' The height is the template entry at the selected index plus one, times 0.35278,
                ' rounded to five places: a value of 20 gives 7.0556, which passes when
                ' DieCutGapHorizontal is at least that.
                If Math.Round(CSng(CDbl(ImpositionHelper.TemplateLabelsC(Znaczniki_Paski.ListBox1.SelectedIndex + 1)) * 0.35278), 5) <= DieCutGapHorizontal Then
                    wynik = True
                Else
                    wynik = False
                End If
            End If

            If Znaczniki_Paski.sb_PaskiZewnetrzne.Value = False Then
                ' With outer strips off, the spinner value is compared as it stands, with no
                ' scaling.
                If Convert.ToSingle(Znaczniki_Paski.nud_Paski_WysokoscKostki.Value) <= DieCutGapHorizontal Then
                    wynik = True
                Else
                    wynik = False
                End If
            End If
        End If
        IsStripeHeightWithinThreshold = wynik
    End Function

    ''' <summary>
    ''' Every row of the file grid is reset to "0" first, so only the current placement can set "1";
    ''' stale marks from an earlier layout never remain.
    ''' </summary>
    Sub MarkPlacedFiles()
        Dim LP, X1, X2 As Integer
        LP = 0
        If CurrentOpenMode = "Y35kyZFBpqv" Then

            For X1 = 0 To Form_Glowna.DGW_ListaPlikowI.Rows.Count - 1
                Form_Glowna.DGW_ListaPlikowI.Item(9, X1).Value = "0"
            Next

            ' In single-cut mode nothing is marked, so all rows keep "0".
            If ImpositionHelper.SingleCutMode = False Then
                For LP = 1 To Form_Glowna.DGW_Arkusze.ColumnCount
                    For X1 = 1 To ImpositionHelper.UsageColumns
                        For X2 = 1 To ImpositionHelper.UsageRows
                            If Form_Glowna.DGW_ListaPlikowI.RowCount > 0 Then
                                ' Both layers of CutPlacementB hold a one-based file row number
                                ' with 0 meaning empty: a value of 3 marks grid row 2. SheetFlags
                                ' is only set True here, never cleared, so a sheet flagged earlier
                                ' stays flagged.
                                If ImpositionHelper.CutPlacementB(X2, X1, LP, 0) <> 0 Then
                                    Form_Glowna.DGW_ListaPlikowI.Item(9, ImpositionHelper.CutPlacementB(X2, X1, LP, 0) - 1).Value = "1"
                                    ImpositionHelper.SheetFlags(LP) = True
                                End If
                                If ImpositionHelper.CutPlacementB(X2, X1, LP, 1) <> 0 Then
                                    Form_Glowna.DGW_ListaPlikowI.Item(9, ImpositionHelper.CutPlacementB(X2, X1, LP, 1) - 1).Value = "1"
                                    ImpositionHelper.SheetFlags(LP) = True
                                End If
                            End If
                        Next
                    Next
                Next
            End If

        End If

        If CurrentOpenMode = "W7CkCRc7cQv" Then
            For X1 = 0 To Form_Glowna.DGW_ListaPlikowM.Rows.Count - 1
                Form_Glowna.DGW_ListaPlikowM.Item(9, X1).Value = "0"
            Next
            ' With no files the impose button is disabled and nothing else runs; otherwise it is
            ' enabled again before any marking.
            If Form_Glowna.DGW_ListaPlikowM.RowCount = 0 Then
                Form_Glowna.ButtonX3_WykonajImpozycje_M.Enabled = False
                Exit Sub
            End If

            Form_Glowna.ButtonX3_WykonajImpozycje_M.Enabled = True

            ' Marking runs only when ValidatePageCount is True; otherwise every row keeps the "0"
            ' set above.
            If SheetLayout.ValidatePageCount = True Then
                For X1 = 0 To Form_Glowna.DataGridView_Skladka_M.RowCount - 1
                    ' Columns from index 5 onward of each signature row hold one-based file row
                    ' numbers, half the signature size of them.
                    For X2 = 1 To SheetLayout.SignatureSize / 2
                        If Form_Glowna.DGW_ListaPlikowM.RowCount > 0 Then
                            ' Rows are handled in order and each writes "1" or "0" by its
                            ' C_Pozioma box, so the last row naming a file decides its mark: a
                            ' file listed in a checked row 0 and an unchecked row 2 ends as "0".
                            If Form_Glowna.DataGridView_Skladka_M.Item("C_Pozioma", X1).Value = True Then
                                If Form_Glowna.DataGridView_Skladka_M.Item(X2 + 4, X1).Value <> 0 Then Form_Glowna.DGW_ListaPlikowM.Item(9, Form_Glowna.DataGridView_Skladka_M.Item(X2 + 4, X1).Value - 1).Value = "1"
                            Else
                                If Form_Glowna.DataGridView_Skladka_M.Item(X2 + 4, X1).Value <> 0 Then Form_Glowna.DGW_ListaPlikowM.Item(9, Form_Glowna.DataGridView_Skladka_M.Item(X2 + 4, X1).Value - 1).Value = "0"
                            End If
                        End If
                    Next
                Next
            End If

        End If

    End Sub

End Module
End Namespace
