' Lets the user load a PDF into the selected file slot, clear it, open it in an outside program
' and change its page range, and then rebuilds PageTable, which maps each output position to a
' source page for every slot. Per-slot settings live in arrays indexed by SelectedFileIndex. The
' form's controls show only the current slot. _isInitialized is cleared while the load and clear
' handlers write to those controls, so the range ValueChanged handlers skip their work. It is set
' again before Otworz_pliki_PDFNaklada and RenderPreview run. The range handlers call
' Wypelnij_tablice_stron and then RenderPreview, so the table is rebuilt before the preview is
' drawn.
Imports O2S.Components.PDFView4NET
Imports O2S.Components.PDFRender4NET
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.IO
Imports DevComponents.DotNetBar

Namespace Impozycjoner
Partial Public Class Dodatkowe_Nakladacz
    Inherits DevComponents.DotNetBar.Office2007Form

    '**************************************************************************************************************************************************
    '**************************************************************************************************************************************************
    'Zmiana pliku
    Private Sub OnBrowseFileClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_O0.Click
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then

            ' The flag stays cleared while the range controls are set below, so
            ' OnRangeStartChanged and OnRangeEndChanged do not rebuild the table with half-updated
            ' slot data.
            _isInitialized = False
            BasePdfPath = OpenFileDialog1.FileName
            BasePdfPath = Global.Imposition.ImpositionHelper.ProcessInputFile(OpenFileDialog1.FileName, 1, False)
            ' An empty path means ProcessInputFile did not give a usable file. The slot keeps its
            ' old settings, and the flag is restored so the range handlers work again.
            If BasePdfPath = "" Then
                Me.Enabled = True
                _isInitialized = True
                Exit Sub
            End If
            ' A newly loaded file starts with its full page range. For a 12-page file, RangeStart
            ' is 1, RangeEnd is 12 and StartPosition is 1.
            RangeEnd(SelectedFileIndex) = CInt(Global.Imposition.ImpositionHelper.PageCountText)
            PageCounts(SelectedFileIndex) = CInt(Global.Imposition.ImpositionHelper.PageCountText)
            RangeStart(SelectedFileIndex) = 1
            StartPosition(SelectedFileIndex) = 1

            ' Maximum is set before Value, so assigning the page count cannot exceed the control's
            ' old limit.
            II_Do_strony_0.Maximum = PageCounts(SelectedFileIndex)
            II_Od_strony_0.Maximum = PageCounts(SelectedFileIndex)

            II_Do_strony_0.Value = PageCounts(SelectedFileIndex)
            II_Od_strony_0.Value = RangeStart(SelectedFileIndex)

            StartFrom.Value = RangeStart(SelectedFileIndex)


            ' The "on all" checkbox can be used only for a one-page range. Any wider range
            ' unchecks and locks it, and that state is stored for the slot.
            If RangeEnd(SelectedFileIndex) = RangeStart(SelectedFileIndex) Then
                CHB_NaWszystkich.Enabled = True
            Else
                CHB_NaWszystkich.Value = False
                CHB_NaWszystkich.Enabled = False
            End If
            AllPagesSelected(SelectedFileIndex) = CHB_NaWszystkich.Value

            gp_NazwaNakladany.Text = Messages.txtPlik & "                                        " & PageCounts(SelectedFileIndex) & " "
            ' Alignment and offsets go back to their defaults only when the slot had no file
            ' before. Replacing a file keeps the placement the user already set.
            If BaseFileNames(SelectedFileIndex) = "" Then

                BaseCombo.SelectedItem = Messages.ResourceStringL
                OverlayCombo.SelectedItem = Messages.ResourceStringG

                DI_poziom_0.Value = 0
                DI_pion_0.Value = 0

            End If

            ' The short name is kept for display. _overlayFileNames keeps the full path that
            ' OpenFileInViewer later opens.
            BaseFileNames(SelectedFileIndex) = System.IO.Path.GetFileName(BasePdfPath)
            _overlayFileNames(SelectedFileIndex) = BasePdfPath
            Label_S0.Text = BaseFileNames(SelectedFileIndex)

            ' Each slot from 1 to 8 gets its own glyph code, on both its item and rmPlik. For
            ' index 0, neither symbol changes.
            If SelectedFileIndex = 1 Then

                item1.Symbol = ChrW(59458)

            End If
            If SelectedFileIndex = 2 Then

                item2.Symbol = ChrW(59466)

            End If
            If SelectedFileIndex = 3 Then

                item3.Symbol = ChrW(59474)

            End If

            If SelectedFileIndex = 4 Then

                item4.Symbol = ChrW(59482)

            End If

            If SelectedFileIndex = 5 Then

                item5.Symbol = ChrW(59490)

            End If
            If SelectedFileIndex = 6 Then

                item6.Symbol = ChrW(59498)

            End If
            If SelectedFileIndex = 7 Then

                item7.Symbol = ChrW(59506)

            End If
            If SelectedFileIndex = 8 Then

                item8.Symbol = ChrW(59514)

            End If

            If SelectedFileIndex = 1 Then

                rmPlik.Symbol = ChrW(59458)

            End If
            If SelectedFileIndex = 2 Then

                rmPlik.Symbol = ChrW(59466)

            End If
            If SelectedFileIndex = 3 Then

                rmPlik.Symbol = ChrW(59474)

            End If

            If SelectedFileIndex = 4 Then

                rmPlik.Symbol = ChrW(59482)

            End If

            If SelectedFileIndex = 5 Then

                rmPlik.Symbol = ChrW(59490)

            End If
            If SelectedFileIndex = 6 Then

                rmPlik.Symbol = ChrW(59498)

            End If
            If SelectedFileIndex = 7 Then

                rmPlik.Symbol = ChrW(59506)

            End If
            If SelectedFileIndex = 8 Then

                rmPlik.Symbol = ChrW(59514)

            End If

            ' The setting panels follow whether a file name is shown for the slot.
            If Label_S0.Text <> "" Then
                tlp_Wezel.Enabled = True
                tlp_WspolrzedneWezla.Enabled = True
                tlp_ZakresStron.Enabled = True
                tlp_Opcje.Enabled = True
            Else
                tlp_Wezel.Enabled = False
                tlp_WspolrzedneWezla.Enabled = False
                tlp_ZakresStron.Enabled = False
                tlp_Opcje.Enabled = False
            End If
            ' The control values, either just reset or kept from before, are copied into the
            ' slot's arrays. This keeps the arrays matching what the form shows.
            HorizontalAlignments(SelectedFileIndex) = BaseCombo.Text
            VerticalAlignments(SelectedFileIndex) = OverlayCombo.Text
            HorizontalOffsets(SelectedFileIndex) = DI_poziom_0.Value
            OffsetY(SelectedFileIndex) = DI_pion_0.Value

            ' The flag is restored before the PDFs are reopened and the preview is redrawn.
            _isInitialized = True

            Otworz_pliki_PDFNaklada()
            RenderPreview()

        End If
    End Sub

    'Usunięcie pliku
    Private Sub ResetFileSettings(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_K0.Click
        ' Clears the slot back to a one-page range with no file name. The flag again keeps the
        ' range handlers from running while the controls are updated.
        _isInitialized = False
        RangeEnd(SelectedFileIndex) = 1
        PageCounts(SelectedFileIndex) = 1
        RangeStart(SelectedFileIndex) = 1
        StartPosition(SelectedFileIndex) = 1

        II_Do_strony_0.Maximum = PageCounts(SelectedFileIndex)
        II_Od_strony_0.Maximum = PageCounts(SelectedFileIndex)

        II_Do_strony_0.Value = PageCounts(SelectedFileIndex)
        II_Od_strony_0.Value = RangeStart(SelectedFileIndex)

        StartFrom.Value = RangeStart(SelectedFileIndex)


        gp_NazwaNakladany.Text = Messages.txtPlik & "                                    "

        ' The slot's item and rmPlik are switched to a second set of glyph codes, one for each
        ' slot from 1 to 8.
        If SelectedFileIndex = 1 Then

            item1.Symbol = ChrW(59403)

        End If
        If SelectedFileIndex = 2 Then

            item2.Symbol = ChrW(59411)

        End If
        If SelectedFileIndex = 3 Then

            item3.Symbol = ChrW(59419)

        End If

        If SelectedFileIndex = 4 Then

            item4.Symbol = ChrW(59427)

        End If

        If SelectedFileIndex = 5 Then

            item5.Symbol = ChrW(59435)

        End If
        If SelectedFileIndex = 6 Then

            item6.Symbol = ChrW(59443)

        End If
        If SelectedFileIndex = 7 Then

            item7.Symbol = ChrW(59451)

        End If
        If SelectedFileIndex = 8 Then

            item8.Symbol = ChrW(59459)

        End If

        If SelectedFileIndex = 1 Then

            rmPlik.Symbol = ChrW(59403)

        End If
        If SelectedFileIndex = 2 Then

            rmPlik.Symbol = ChrW(59411)

        End If
        If SelectedFileIndex = 3 Then

            rmPlik.Symbol = ChrW(59419)

        End If

        If SelectedFileIndex = 4 Then

            rmPlik.Symbol = ChrW(59427)

        End If

        If SelectedFileIndex = 5 Then

            rmPlik.Symbol = ChrW(59435)

        End If
        If SelectedFileIndex = 6 Then

            rmPlik.Symbol = ChrW(59443)

        End If
        If SelectedFileIndex = 7 Then

            rmPlik.Symbol = ChrW(59451)

        End If
        If SelectedFileIndex = 8 Then

            rmPlik.Symbol = ChrW(59459)

        End If

        ' An empty name counts as no file in Wypelnij_tablice_stron, because VB compares an empty
        ' string as equal to Nothing. That row is then left all zero.
        BaseFileNames(SelectedFileIndex) = ""
        _overlayFileNames(SelectedFileIndex) = ""

        Label_S0.Text = BaseFileNames(SelectedFileIndex)

        BaseCombo.SelectedItem = Messages.ResourceStringL
        OverlayCombo.SelectedItem = Messages.ResourceStringG

        HorizontalAlignments(SelectedFileIndex) = BaseCombo.Text
        VerticalAlignments(SelectedFileIndex) = OverlayCombo.Text

        ' With the name cleared, this always takes the Else branch and disables the setting
        ' panels.
        If Label_S0.Text <> "" Then
            tlp_Wezel.Enabled = True
            tlp_WspolrzedneWezla.Enabled = True
            tlp_ZakresStron.Enabled = True
            tlp_Opcje.Enabled = True
        Else
            tlp_Wezel.Enabled = False
            tlp_WspolrzedneWezla.Enabled = False
            tlp_ZakresStron.Enabled = False
            tlp_Opcje.Enabled = False
        End If
        _isInitialized = True


        Otworz_pliki_PDFNaklada()
        RenderPreview()

    End Sub


    Private Sub OpenFileInViewer(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_E0.Click
        ' The slot index is the last character of the sender's Text, read late-bound and converted
        ' to an integer index. Process.Start opens the stored path with the program associated
        ' with its file type.
        Process.Start(_overlayFileNames(Microsoft.VisualBasic.Right(sender.text, 1)))
    End Sub

    'Zmiana wartość strony na ZACZĘCIE
    Private Sub OnRangeStartChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles II_Od_strony_0.ValueChanged
        ' Runs only when the change comes from the user. Changes made by the load and clear
        ' handlers are ignored.
        If _isInitialized = True Then
            RangeStart(SelectedFileIndex) = II_Od_strony_0.Value

            ' The same one-page rule for the "on all" checkbox as in OnBrowseFileClick, checked
            ' again after the new start value.
            If RangeEnd(SelectedFileIndex) = RangeStart(SelectedFileIndex) Then
                CHB_NaWszystkich.Enabled = True
            Else
                CHB_NaWszystkich.Value = False
                CHB_NaWszystkich.Enabled = False
            End If

            Wypelnij_tablice_stron()
            RenderPreview()
        End If
    End Sub

    'Zmiana wartość strony na KONIEC 
    Private Sub OnRangeEndChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles II_Do_strony_0.ValueChanged
        ' Mirrors OnRangeStartChanged for the end of the range.
        If _isInitialized = True Then
            RangeEnd(SelectedFileIndex) = II_Do_strony_0.Value

            If RangeEnd(SelectedFileIndex) = RangeStart(SelectedFileIndex) Then
                CHB_NaWszystkich.Enabled = True
            Else
                CHB_NaWszystkich.Value = False
                CHB_NaWszystkich.Enabled = False
            End If

            Wypelnij_tablice_stron()
            RenderPreview()
        End If
    End Sub
    '**************************************************************************************************************************************************
    '**************************************************************************************************************************************************
    Public Sub Wypelnij_tablice_stron()

        ' Rows 0 to 8 hold row 0 and the eight slots. Columns 1 to PageCount are output positions;
        ' column 0 is never filled. A value of 0 means no page is placed there.
        ReDim PageTable(8, PageCount)

        Dim column As Integer = 0
        Dim fileIndex As Integer
        For column = 0 To PageCount
            PageTable(0, column) = 0
            PageTable(1, column) = 0
            PageTable(2, column) = 0
            PageTable(3, column) = 0
            PageTable(4, column) = 0
            PageTable(5, column) = 0
            PageTable(6, column) = 0
            PageTable(7, column) = 0
            PageTable(8, column) = 0

        Next

        fileIndex = 0

        ' Row 0 is filled only when the SB_RozmiarStronyDefiniowany switch is off and a file name
        ' is stored in slot 0.
        If SB_RozmiarStronyDefiniowany.Value = False Then

            If BaseFileNames(0) = Nothing Then



            Else

                ' An ascending range is repeated II_MnoznikBazowy times. For range 2 to 4 with a
                ' multiplier of 2, positions 1 to 6 get 2, 3, 4, 2, 3, 4.
                If RangeStart(0) <= RangeEnd(0) Then


                    Dim page As Integer = 0
                    Dim position As Integer = 1
                    Dim repeat As Integer = 1

                    For repeat = 1 To II_MnoznikBazowy.Value


                        For page = RangeStart(0) To RangeEnd(0)

                            PageTable(0, position) = page

                            position = position + 1


                        Next

                    Next

                End If

                ' A reversed range is walked backwards. For range 5 to 3, positions 1 to 3 get 5,
                ' 4, 3 on each repeat.
                If RangeStart(0) > RangeEnd(0) Then


                    Dim PROstrony_NakladaneWgKIERUNKU_II As Integer = 0
                    Dim PROCESIKWSZYSTKIE_pomocnicze_ostruony As Integer = 1
                    Dim Ilosc_powotrzen As Integer = 1

                    For Ilosc_powotrzen = 1 To II_MnoznikBazowy.Value


                        For PROstrony_NakladaneWgKIERUNKU_II = RangeStart(0) To RangeEnd(0) Step -1

                            PageTable(0, PROCESIKWSZYSTKIE_pomocnicze_ostruony) = PROstrony_NakladaneWgKIERUNKU_II

                            PROCESIKWSZYSTKIE_pomocnicze_ostruony = PROCESIKWSZYSTKIE_pomocnicze_ostruony + 1

                        Next

                    Next

                End If

                ' For a single page with a multiplier above 1, every position from 1 to PageCount
                ' gets that page. This replaces the few entries the ascending block wrote. With a
                ' multiplier of 1, only position 1 is set.
                If RangeStart(0) = RangeEnd(0) And II_MnoznikBazowy.Value > 1 Then


                    Dim position As Integer = 1


                    For position = 1 To PageCount

                        PageTable(0, position) = RangeStart(0)

                    Next

                End If

            End If

        End If


        ' When the switch is on, row 0 stays all zero across positions 1 to PageCount.
        If SB_RozmiarStronyDefiniowany.Value = True Then

            Dim position As Integer = 1


            For position = 1 To PageCount

                PageTable(0, position) = 0

            Next

        End If

        ' Slots 1 to 8 are filled the same way. The StartFrom control is checked for every slot,
        ' but the size of the shift comes from each slot's own StartPosition.
        fileIndex = 1
        Do

            If BaseFileNames(fileIndex) = Nothing Then



            Else

                ' An ascending slot range is placed once, with no repeats, and stops at PageCount.
                If RangeStart(fileIndex) <= RangeEnd(fileIndex) Then


                    Dim page As Integer = 0
                    Dim position As Integer = 1


                    For page = RangeStart(fileIndex) To RangeEnd(fileIndex)

                        ' Stops once the shifted position would pass PageCount. With StartPosition 3
                        ' and PageCount 10, at most 8 pages are placed, because position 9 fails
                        ' (9 + 3 > 11).
                        If position + StartPosition(fileIndex) > PageCount + 1 Then Exit For

                        ' With StartFrom active, each page moves StartPosition - 1 positions later.
                        ' With StartPosition 3, pages 1 to 8 go to positions 3 to 10. Without the
                        ' shift, they go to positions 1 to 8.
                        If StartFrom.Enabled And StartFrom.Value > 1 Then

                            PageTable(fileIndex, position + StartPosition(fileIndex) - 1) = page


                        Else
                            PageTable(fileIndex, position) = page

                        End If
                        position = position + 1

                    Next

                End If

                ' A reversed range follows the same bound and shift rules. With range 6 to 2,
                ' StartPosition 1 and PageCount 3, it places 6, 5, 4 at positions 1 to 3 and stops
                ' at the fourth page.
                If RangeStart(fileIndex) > RangeEnd(fileIndex) Then

                    Dim PROStrony_NakladaneWgKIERUNKU_II As Integer = 0
                    Dim PROCESIKWSZYSTKIE_pomocnicze_ostruony As Integer = 1

                    For PROStrony_NakladaneWgKIERUNKU_II = RangeStart(fileIndex) To RangeEnd(fileIndex) Step -1

                        If PROCESIKWSZYSTKIE_pomocnicze_ostruony + StartPosition(fileIndex) > PageCount + 1 Then Exit For


                        If StartFrom.Enabled And StartFrom.Value > 1 Then

                            PageTable(fileIndex, PROCESIKWSZYSTKIE_pomocnicze_ostruony + StartPosition(fileIndex) - 1) = PROStrony_NakladaneWgKIERUNKU_II

                        Else
                            PageTable(fileIndex, PROCESIKWSZYSTKIE_pomocnicze_ostruony) = PROStrony_NakladaneWgKIERUNKU_II

                        End If
                        PROCESIKWSZYSTKIE_pomocnicze_ostruony = PROCESIKWSZYSTKIE_pomocnicze_ostruony + 1

                    Next

                End If
                ' A single page with "on all" checked is written to every position from StartPosition
                ' to PageCount, overwriting the one entry set above.
                If RangeStart(fileIndex) = RangeEnd(fileIndex) And AllPagesSelected(fileIndex) = True Then


                    Dim position As Integer = 0


                    ' The fill starts at StartPosition whether or not StartFrom is active. If
                    ' StartPosition is greater than PageCount, the loop writes nothing.
                    For position = StartPosition(fileIndex) To PageCount

                        PageTable(fileIndex, position) = RangeStart(fileIndex)

                    Next

                End If

            End If

            ' The loop ends after slot 8, matching the table's last row.
            fileIndex = fileIndex + 1
        Loop Until fileIndex > 8

    End Sub


End Class
End Namespace
