' Fills the two template combo boxes on Form_Glowna from the PDF files in the bibliot_make and
' bibliot_cyfra folders under BasePath. Each folder has its own set of five parallel
' ImpositionHelper arrays. Each accepted file gets one slot holding its path, the helper's
' ImageWidthMm, ImageHeightMm and ActiveTemplateKey as they stand after ProcessInputFile, and a
' flag. Files with PageTotal above 1 are measured again through TryReadPageGeometry. A size
' mismatch clears the flag and warns the user. The two blocks run the same steps and differ only
' in the folder, the arrays and the combo box.
Imports System.IO
Imports Imposition
Imports Impozycjoner.Messages

Namespace SettingsExport
Partial Module SettingsFileWriter
    ''' <summary>
    ''' Separator between the file name and the two scaled sizes in each combo entry.
    ''' </summary>
    Private Const space_ As String = " "

    '................... Wczytanie makiet ( projektow) do COMBO .......................

    Sub LoadTemplateLists()

        ' The wait cursor is put back only by the last line of the method, after both folders are
        ' read.
        Cursor.Current = Cursors.WaitCursor

        Dim dirInfo As New DirectoryInfo(BasePath & "\bibliot_make\")
        ' Both folders must exist before this runs: GetFiles throws DirectoryNotFoundException
        ' otherwise, and nothing in this method catches it.
        Dim oFileIs As FileInfo() = dirInfo.GetFiles("*.pdf")

        Dim dirInfo_cyfra As New DirectoryInfo(BasePath & "\bibliot_cyfra\")
        Dim oFileIs_cyfra As FileInfo() = dirInfo_cyfra.GetFiles("*.pdf")

        ' With no PDFs in this folder, the combo box and the five arrays keep whatever an earlier
        ' call left in them.
        If oFileIs.Length > 0 Then ' Checks if any file    <>0 will focus on those with content

            ' Shown while this folder loads and cleared once its loop ends.
            Form_Glowna.Label_nazwa.Text = txtTrwa_wczytywanie_makiet

            Form_Glowna.CB_template_I.Items.Clear()

            ReDim ImpositionHelper.TemplateWidthsMm(0)
            ReDim ImpositionHelper.TemplateHeightsMm(0)
            ReDim ImpositionHelper.TemplateHeightsPt(0)
            ReDim ImpositionHelper.TemplateWidthsPt(0)
            ReDim ImpositionHelper.TemplateEnabledFlags(0)

            ' Each array gets one slot per file plus slot 0, which is never filled. The nth listed
            ' file uses index n, the slot that CB_template_I.SelectedIndex + 1 reads.
            ReDim ImpositionHelper.TemplateWidthsMm(oFileIs.Length)
            ReDim ImpositionHelper.TemplateHeightsMm(oFileIs.Length)
            ReDim ImpositionHelper.TemplateHeightsPt(oFileIs.Length)
            ReDim ImpositionHelper.TemplateWidthsPt(oFileIs.Length)
            ReDim ImpositionHelper.TemplateEnabledFlags(oFileIs.Length)

            Dim Plik As FileInfo
            ' Starts at 1 so the first accepted file lands past slot 0, which is never filled.
            Dim Index_plik = 1

            For Each Plik In oFileIs

                ' An empty return rejects the file. Otherwise the next lines copy the helper's
                ' ImageWidthMm, ImageHeightMm, ActiveTemplateKey and PageTotal as they stand after
                ' this call.
                If ImpositionHelper.ProcessInputFile(BasePath & "\bibliot_make\" & Plik.Name, 1, False) <> "" Then

                    ' Whatever the array names say, the slots hold, in order: the path, the width,
                    ' the height, the key and the flag.
                    ImpositionHelper.TemplateWidthsMm(Index_plik) = BasePath & "\bibliot_make\" & Plik.Name
                    ImpositionHelper.TemplateHeightsMm(Index_plik) = CStr(ImpositionHelper.ImageWidthMm)
                    ImpositionHelper.TemplateHeightsPt(Index_plik) = CStr(ImpositionHelper.ImageHeightMm)
                    ImpositionHelper.TemplateWidthsPt(Index_plik) = ImpositionHelper.ActiveTemplateKey
                    ' Single-page files stay False; only a multi-page file whose sizes agree ends
                    ' True.
                    ImpositionHelper.TemplateEnabledFlags(Index_plik) = False

                    If ImpositionHelper.PageTotal > 1 Then

                        Dim test As Boolean = True

                        ImpositionHelper.TemplateEnabledFlags(Index_plik) = True

                        ' The checks below compare the values stored in the arrays with the
                        ' helper's ImageWidthMm and ImageHeightMm as they stand after this call.
                        TryReadPageGeometry(BasePath & "\bibliot_make\" & Plik.Name, 2, True)

                        ' Both sides are scaled by 0.35278 and rounded to 2 places before
                        ' subtracting. For example, stored 595.3 against 595 gives 210.01 - 209.90
                        ' = 0.11, which is within 0.5. A raw gap of about 1.42 or more fails.
                        If Math.Abs(Math.Round(CDbl(ImpositionHelper.TemplateHeightsMm(Index_plik)) * 0.35278, 2) -
                                    Math.Round(ImpositionHelper.ImageWidthMm * 0.35278, 2)) > 0.5 Then

                            test = False

                        End If

                        If Math.Abs(Math.Round(CDbl(ImpositionHelper.TemplateHeightsPt(Index_plik)) * 0.35278, 2) -
                                    Math.Round(ImpositionHelper.ImageHeightMm * 0.35278, 2)) > 0.5 Then

                            test = False

                        End If

                        ' A mismatch in either width or height names the file in a warning and
                        ' withdraws the True flag, but the file is still listed.
                        If test = False Then

                            ShowMessageDialog(txtZly_rozmiar_makiety1 & "" & System.IO.Path.GetFileName(ImpositionHelper.TemplateWidthsMm(Index_plik)) & "" &
                                      txtZly_rozmiar_makiety2 & "" & txtZly_rozmiar_makiety3,
                                      txtOstrzezenie, "", "", "", "!"c)
                            ImpositionHelper.TemplateEnabledFlags(Index_plik) = False

                        End If

                    End If

                    ' 0.35278
                    Dim Nazwa_i3 As String = ""
                    ' The entry is the file name followed by both stored sizes scaled by 0.35278
                    ' and rounded to one place. For example, 595.3 and 841.9 give "a.pdf 210 297",
                    ' since a whole Single prints without decimals.
                    Nazwa_i3 = Plik.Name & space_ & Math.Round(CSng(CDbl(ImpositionHelper.TemplateHeightsMm(Index_plik)) * 0.35278), 1) &
                               space_ & Math.Round(CSng(CDbl(ImpositionHelper.TemplateHeightsPt(Index_plik)) * 0.35278), 1)

                    Form_Glowna.CB_template_I.Items.Add(Nazwa_i3)

                    ' Set on every accepted file, so after the loop the first entry is selected.
                    ' If no file is accepted it is never set, and the combo box stays cleared.
                    Form_Glowna.CB_template_I.SelectedIndex = 0

                    ' The index advances only for listed files, so a skipped file uses no slot.
                    Index_plik += 1

                End If

            Next

            Form_Glowna.Label_nazwa.Text = ""

        End If

        ' Repeats the first block for bibliot_cyfra. The path, width, height, key and flag go into
        ' TemplateNotesA to TemplateNotesD and TemplateVisibleFlags, in the same slot order.
        If oFileIs_cyfra.Length > 0 Then ' Checks if any file    <>0 will focus on those with content



            Form_Glowna.CB_template_cyfra.Items.Clear()

            ReDim ImpositionHelper.TemplateNotesA(0)
            ReDim ImpositionHelper.TemplateNotesB(0)
            ReDim ImpositionHelper.TemplateNotesC(0)
            ReDim ImpositionHelper.TemplateNotesD(0)
            ReDim ImpositionHelper.TemplateVisibleFlags(0)

            ReDim ImpositionHelper.TemplateNotesA(oFileIs_cyfra.Length)
            ReDim ImpositionHelper.TemplateNotesB(oFileIs_cyfra.Length)
            ReDim ImpositionHelper.TemplateNotesC(oFileIs_cyfra.Length)
            ReDim ImpositionHelper.TemplateNotesD(oFileIs_cyfra.Length)
            ReDim ImpositionHelper.TemplateVisibleFlags(oFileIs_cyfra.Length)

            Dim Plik As FileInfo
            Dim Index_plik = 1

            For Each Plik In oFileIs_cyfra

                If ImpositionHelper.ProcessInputFile(BasePath & "\bibliot_cyfra\" & Plik.Name, 1, False) <> "" Then

                    ImpositionHelper.TemplateNotesA(Index_plik) = BasePath & "\bibliot_cyfra\" & Plik.Name
                    ImpositionHelper.TemplateNotesB(Index_plik) = CStr(ImpositionHelper.ImageWidthMm)
                    ImpositionHelper.TemplateNotesC(Index_plik) = CStr(ImpositionHelper.ImageHeightMm)
                    ImpositionHelper.TemplateNotesD(Index_plik) = ImpositionHelper.ActiveTemplateKey
                    ImpositionHelper.TemplateVisibleFlags(Index_plik) = False

                    If ImpositionHelper.PageTotal > 1 Then

                        Dim test As Boolean = True

                        ImpositionHelper.TemplateVisibleFlags(Index_plik) = True

                        TryReadPageGeometry(BasePath & "\bibliot_cyfra\" & Plik.Name, 2, True)

                        ' Same 2-place rounding and 0.5 tolerance as the bibliot_make check.
                        If Math.Abs(Math.Round(CDbl(ImpositionHelper.TemplateNotesB(Index_plik)) * 0.35278, 2) -
                                    Math.Round(ImpositionHelper.ImageWidthMm * 0.35278, 2)) > 0.5 Then

                            test = False

                        End If

                        If Math.Abs(Math.Round(CDbl(ImpositionHelper.TemplateNotesC(Index_plik)) * 0.35278, 2) -
                                    Math.Round(ImpositionHelper.ImageHeightMm * 0.35278, 2)) > 0.5 Then

                            test = False

                        End If

                        If test = False Then

                            ShowMessageDialog(txtZly_rozmiar_makiety1 & "" & System.IO.Path.GetFileName(
                                                                     ImpositionHelper.TemplateNotesA(Index_plik)) & "" &
                                      txtZly_rozmiar_makiety2 & "" & txtZly_rozmiar_makiety3,
                                      txtOstrzezenie, "", "", "", "!"c)
                            ImpositionHelper.TemplateVisibleFlags(Index_plik) = False

                        End If

                    End If

                    ' 0.35278
                    Dim Nazwa_i3 As String = ""
                    Nazwa_i3 = Plik.Name & space_ & Math.Round(CSng(CDbl(ImpositionHelper.TemplateNotesB(Index_plik)) * 0.35278), 1) &
                               space_ & Math.Round(CSng(CDbl(ImpositionHelper.TemplateNotesC(Index_plik)) * 0.35278), 1)

                    Form_Glowna.CB_template_cyfra.Items.Add(Nazwa_i3)

                    Form_Glowna.CB_template_cyfra.SelectedIndex = 0

                    ' Advanced only for accepted files, as in the first loop, which keeps combo
                    ' entries and slots aligned.
                    Index_plik += 1

                End If

            Next


            ' Cleared here as well, although only the first block sets the loading text.
            Form_Glowna.Label_nazwa.Text = ""

        End If

        Cursor.Current = Cursors.Default

    End Sub

End Module
End Namespace
