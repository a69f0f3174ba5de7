' Splits a chosen PDF into consecutive page ranges, with each range saved as its own PDF beside
' the source. Opening a file stores its path in pliknad and calls Oblicz_liczbe_plikow, which
' works out the full and leftover file counts from the page count and the pages-per-file spinner.
' The split button then loops over those counts and calls Wydziel once per output file, passing
' the file number, first page and page count. Escape sets ZatrzymajModul, and the loop checks it
' between files so the user can stop the run partway through.
Imports System.IO
Imports SettingsExport
Imports Imposition
Namespace Impozycjoner
Public Class Dodatkowe_Wydzielacz2_OK
    Dim plik_wyjsciowy As String
    ''' <summary>
    ''' Set by Escape and read by the split loop between files, after DoEvents.
    ''' </summary>
    Dim ZatrzymajModul As Boolean = False
    ''' <summary>
    ''' Empty until a file is opened; the split button refuses to run while it is empty.
    ''' </summary>
    Dim pliknad As String
    Dim proceskopiowania As Integer
    Dim limitkopiowania As Single
    Dim ilosckopiowania As Single
    Dim blokowaniekopiowania As Boolean = False
    ''' <summary>
    ''' Written only by Oblicz_liczbe_plikow; the loop count and the zero-padding width of file
    ''' numbers both use pelnepliki + plikreszty.
    ''' </summary>
    Dim pelnepliki As Integer
    Dim plikreszty As Integer
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Only raises the flag; any stop prompt comes from the split loop at its next iteration.
    ''' </summary>
    Private Sub Me_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ZatrzymajModul = True
        End If
    End Sub

    ''' <summary>
    ''' Clears the stop flag and the chosen file, and hides the progress bar, whose VisibleChanged
    ''' handler also hides the spinner.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Call SettingsFileWriter.ApplyTheme(Me)


        If My.Settings.KolorInterfejsu = 1 Or My.Settings.KolorInterfejsu = 4 Then
            ProgressBar_Postep.BackgroundStyle.TextColor = Color.White
        Else
            ProgressBar_Postep.BackgroundStyle.TextColor = Color.Black
        End If

        Me.CancelButton = ButtonX_Anuluj
        ProgressBar_Postep.Maximum = 1
        ProgressBar_Postep.Value = 0
        ProgressBar_Postep.Text = ""
        ProgressBar_Postep.Visible = False
        TLP.Dock = DockStyle.None
        CP.Visible = False
        CP.IsRunning = False

        ZatrzymajModul = False
        plik_wyjsciowy = "[" & Strings.Left(Messages.txtStrona, 1).ToUpper
        GroupPanel3.Text = Messages.txtPDF_przetwarzany & "..."
        pliknad = ""
        Button_Otworz.Text = Messages.txtOtworz
        GP_LiczbaPlikow.Text = Messages.txtLiczba_wynikowych_plikow & ":"
    End Sub

    ''' <summary>
    ''' Each iteration writes one file, so files already written stay on disk if the run is
    ''' cancelled.
    ''' </summary>
    Private Sub ButtonX_Wydziel_Click(sender As Object, e As System.EventArgs) Handles ButtonX_Wydziel.Click

        If pliknad = "" Then
            SettingsFileWriter.ShowMessageDialog(Messages.txtWybierz_plik_do_wydzielania, Messages.txtKomunikat, "OK", "", "", "?"c)
        Else

            ' Clearing CancelButton keeps Escape from pressing ButtonX_Anuluj, which would close
            ' the form in the middle of a run.
            Me.CancelButton = Nothing
            UstawKontrolki(False)
            ZatrzymajModul = False

            ProgressBar_Postep.Visible = True
            ProgressBar_Postep.Value = 0
            ProgressBar_Postep.Maximum = pelnepliki + plikreszty

            Dim y As Integer
            For y = 0 To pelnepliki + plikreszty - 1
                ' Pumps pending messages so the progress bar repaints and a pending Escape reaches
                ' Me_KeyDown before the next file is written.
                System.Windows.Forms.Application.DoEvents()

                If ZatrzymajModul Then
                    ' A return of 1 means the first button (yes) was chosen, so the run stops and
                    ' the controls come back on. Otherwise the flag is cleared and splitting goes
                    ' on.
                    If SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_dzialanie_modulu, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 1 Then
                        ProgressBar_Postep.Value = 0
                        ProgressBar_Postep.Text = ""
                        ProgressBar_Postep.Visible = False
                        Me.CancelButton = ButtonX_Anuluj
                        UstawKontrolki(True)
                        Exit Sub

                    Else
                        ZatrzymajModul = False
                    End If
                End If

                ProgressBar_Postep.Value = y + 1

                If plikreszty > 0 Then
                    ' Only the final iteration, and only when pages are left over, gets the
                    ' remainder instead of a full block.
                    If y = pelnepliki + plikreszty - 1 Then
                        ' Example with 120 pages at 16 per file: y = 7 gives first page 113 and
                        ' count 120 - 16*7 = 8, so pages 113 to 120.
                        Wydziel(y + 1, y * II_StronWPliku.Value + 1, ((ImpositionHelper.PageCountText - (II_StronWPliku.Value * pelnepliki))))
                    Else
                        Wydziel(y + 1, y * II_StronWPliku.Value + 1, II_StronWPliku.Value)
                    End If
                Else
                    Wydziel(y + 1, y * II_StronWPliku.Value + 1, II_StronWPliku.Value)
                End If


            Next

            ProgressBar_Postep.Visible = False
            ProgressBar_Postep.Value = 0
            ProgressBar_Postep.Maximum = pelnepliki + plikreszty
            ' Opens the source file's folder, where every output was written.
            System.Diagnostics.Process.Start(IO.Path.GetDirectoryName(pliknad), CStr(Me.TopMost))
            Me.CancelButton = ButtonX_Anuluj
            UstawKontrolki(True)
        End If
    End Sub

    ''' <summary>
    ''' nrpliku is 1-based, and ods is the 1-based first page. The last page is ods + ilosc_str - 1.
    ''' </summary>
    Public Sub Wydziel(nrpliku As Integer, ods As Integer, ilosc_str As Integer)



        Dim MERGER As New ceTe.DynamicPDF.Merger.MergeDocument
        Dim _nr_pliku, _ods As String
        Dim _deopt As String
        Dim _wyjscie As String

        _nr_pliku = ""
        _ods = ""
        _deopt = ""


        '''''' WYLICZANIE NUMERU PLIKU

        If Len(CStr(Val(nrpliku))) < Len(CStr(Val(pelnepliki + plikreszty))) Then
            Dim s As Integer = 0

            Dim _line As String = ""

            For s = 1 To Len(CStr(Val(pelnepliki + plikreszty))) - Len(CStr(Val(nrpliku)))
                _line = _line & "0"
            Next
            _nr_pliku = _line & nrpliku
        Else
            _nr_pliku = nrpliku
        End If


        '''''' WYLICZANIE OD STRONY

        If Len(CStr(Val(ods))) < Len(CStr(Val(ImpositionHelper.PageCountText))) Then
            Dim s As Integer = 0

            Dim _line As String = ""

            For s = 1 To Len(CStr(Val(ImpositionHelper.PageCountText))) - Len(CStr(Val(ods)))
                _line = _line & "0"
            Next
            _ods = _line & ods
        Else
            _ods = ods
        End If

        '''''' WYLICZANIE DO STRONY

        If Len(CStr(Val(ods + ilosc_str - 1))) < Len(CStr(Val(ImpositionHelper.PageCountText))) Then
            Dim s As Integer = 0

            Dim _line As String = ""

            For s = 1 To Len(CStr(Val(ImpositionHelper.PageCountText))) - Len(CStr(Val(ods + ilosc_str - 1)))
                _line = _line & "0"
            Next
            _deopt = _line & ods + ilosc_str - 1
        Else
            _deopt = ods + ilosc_str - 1
        End If

        ' Example result: "03 (021 to 030)". It is used in the output name and as fallback
        ' metadata.
        _wyjscie = _nr_pliku & " (" & _ods & " to " & _deopt & ")"


        MERGER.Producer = My.Settings.docProducer
        MERGER.Creator = My.Settings.docCreator

        ' Metadata comes from the options form's text boxes when they are filled. Otherwise it
        ' falls back to the output file name.
        If Form_Opcje.TextBoxX_Autor.Text <> "" Then
            MERGER.Author = Form_Opcje.TextBoxX_Autor.Text
        Else
            MERGER.Author = Path.GetFileNameWithoutExtension(pliknad) & "[" & _wyjscie & ".pdf"
        End If

        If Form_Opcje.TextBoxX_Tytul.Text <> "" Then
            MERGER.Title = Form_Opcje.TextBoxX_Tytul.Text
        Else
            MERGER.Title = Path.GetFileNameWithoutExtension(pliknad) & "[" & _wyjscie & ".pdf"
        End If

        If Form_Opcje.TextBoxX_Temat.Text <> "" Then
            MERGER.Subject = Form_Opcje.TextBoxX_Temat.Text
        Else
            MERGER.Subject = Path.GetFileNameWithoutExtension(pliknad) & "[" & _wyjscie & ".pdf"
        End If

        If Form_Opcje.TextBoxX_Keywords.Text <> "" Then
            MERGER.Keywords = Form_Opcje.TextBoxX_Keywords.Text
        Else
            MERGER.Keywords = Path.GetFileNameWithoutExtension(pliknad) & "[" & _wyjscie & ".pdf"
        End If


        ' Copies only the page range ods to ods + ilosc_str - 1 of the source.
        MERGER.Append(pliknad, ods, ilosc_str, ceTe.DynamicPDF.Merger.MergeOptions.None)


        ' The output goes into the source folder, named as source name, "[", the label, then
        ' ".pdf".
        MERGER.Draw(Path.GetDirectoryName(pliknad) & "\" & Path.GetFileNameWithoutExtension(pliknad) & "[" & _wyjscie & ".pdf")

        MERGER = Nothing
    End Sub


    Private Sub Button_Otworz_Click(sender As Object, e As System.EventArgs) Handles Button_Otworz.Click
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Returns an empty string when the file cannot be used, which leaves splitting
            ' blocked.
            pliknad = ImpositionHelper.ProcessInputFile(OpenFileDialog1.FileName, 1, False)
            If pliknad <> "" Then
                Button_Otworz.Text = SettingsFileWriter.ShortenMiddle(pliknad, 48)

                limitkopiowania = ImpositionHelper.ImageWidthMm
                ilosckopiowania = ImpositionHelper.ImageHeightMm
                blokowaniekopiowania = True

                GroupPanel3.Text = Messages.txtPDF_przetwarzany & ": (" & ImpositionHelper.PageCountText & ")"
                ' The file count depends on the new page count, so it is recomputed here.
                Oblicz_liczbe_plikow()
            Else
                blokowaniekopiowania = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the spinner and layout tied to the progress bar, so code only needs to toggle the
    ''' bar's Visible property.
    ''' </summary>
    Private Sub ProgressBar_Wydzielacz_VisibleChanged(sender As Object, e As System.EventArgs) Handles ProgressBar_Postep.VisibleChanged
        If ProgressBar_Postep.Visible Then
            TLP.Dock = DockStyle.Fill
            CP.Visible = True
            CP.IsRunning = True
        Else
            TLP.Dock = DockStyle.None
            CP.Visible = False
            CP.IsRunning = False
        End If
    End Sub

    Private Sub OK_Wydzielacz2_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Button_Otworz.Focus()
    End Sub

    Private Sub ButtonX_Anuluj_Click(sender As Object, e As System.EventArgs) Handles ButtonX_Anuluj.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Turns off every input during a run, including the pages-per-file spinner, so the counts
    ''' cannot change mid-loop.
    ''' </summary>
    Private Sub UstawKontrolki(wlacz As Boolean)
        II_StronWPliku.Enabled = wlacz
        Button_Otworz.Enabled = wlacz
        ButtonX_Wydziel.Enabled = wlacz
        ButtonX_Anuluj.Enabled = wlacz
    End Sub


    Public Sub Oblicz_liczbe_plikow()


        ' pelnepliki counts the full files and plikreszty is 1 when pages remain. For example, 50 pages at 16 per
        ' file gives pelnepliki = 3 and plikreszty = 1, so 4 files.
        pelnepliki = CLng(ImpositionHelper.PageCountText) \ II_StronWPliku.Value
        ' A nonzero remainder counts as True, meaning some pages do not fill a whole file.
        If ImpositionHelper.PageCountText Mod II_StronWPliku.Value Then
            plikreszty = 1
        Else
            plikreszty = 0
        End If

        If plikreszty = 0 Then
            GP_LiczbaPlikow.Text = Messages.txtLiczba_wynikowych_plikow & ": " & pelnepliki + plikreszty
        End If
        If plikreszty > 0 Then
            ' The parenthesised figure is the leftover file's page count, e.g. 50 - 16*3 = 2.
            GP_LiczbaPlikow.Text = Messages.txtLiczba_wynikowych_plikow & ": " & pelnepliki + plikreszty & " (" & (ImpositionHelper.PageCountText - (II_StronWPliku.Value * pelnepliki)) & ")"
        End If
    End Sub

    ''' <summary>
    ''' Keeps the counts current so the next run uses the new pages-per-file value.
    ''' </summary>
    Private Sub II_StronWPliku_ValueChanged(sender As System.Object, e As System.EventArgs) Handles II_StronWPliku.ValueChanged
        Oblicz_liczbe_plikow()
    End Sub
End Class
End Namespace
