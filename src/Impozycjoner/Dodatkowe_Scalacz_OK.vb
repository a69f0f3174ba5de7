' Merges chosen pages from up to four PDF files into one new PDF saved next to the first loaded
' file. The open buttons fill a slot from 1 to 4 with a path and page count, the clear buttons
' empty a slot, and each switch shows a page-range box for its slot. The merge button needs at
' least two files and checks that the output can be created. It then builds a page-selection array
' per slot and calls Polacz, which adds the selected pages slot by slot to one DynamicPDF
' Document, saves it and opens it. Esc sets a flag that Polacz checks before each page so the user
' can abort.
Imports System.IO
Imports ceTe.DynamicPDF
Imports SettingsExport
Imports Imposition

Namespace Impozycjoner
Public Class Dodatkowe_Scalacz_OK

    ''' <summary>
    ''' Set by KeyboardChk when Esc is pressed and checked once per page in Polacz; it is reset to
    ''' False at load, at the start of Polacz and when the user declines to abort.
    ''' </summary>
    Dim Anulowac_Proces As Boolean = False
    ''' <summary>
    ''' Input paths for slots 1 to 4, with element 0 not used; an empty string marks an empty slot,
    ''' and Button_Polacz_Click counts files on that basis.
    ''' </summary>
    Dim PlikWe(4) As String 'otwarego pliku
    Dim LC_Strony As Integer
    Dim SzerokoscTrymu As Single 'szerokość trymu
    Dim WysokoscTrymu As Single 'wysokość trymu
    Dim Podglad_Na_Ekranie As Boolean = False 'Czy podgląd w buforze (w dynamic) na ekranie
    ''' <summary>
    ''' Selection arrays for each slot, indexed by 1-based page number with element 0 not used;
    ''' KolejneStronyDoScalania refers to the array of the slot Polacz is processing.
    ''' </summary>
    Dim KolejneStronyDoScalania(), Tablica_DoScalania1(), Tablica_DoScalania2(), Tablica_DoScalania3(), Tablica_DoScalania4() As Boolean 'Jakie kolejne strony Scalić na kolejnych stronach
    Dim aPage As Page 'Strona Aktualna
    ''' <summary>
    ''' Control arrays indexed by slot 1 to 4, filled in Load, so that shared handlers can find a
    ''' slot's controls from the last character of the sender's name.
    ''' </summary>
    Dim ButtonTab(4) As DevComponents.DotNetBar.ButtonX, ButtonK(4) As DevComponents.DotNetBar.ButtonX, ButtonT(4) As String, SwitchTab(4) As DevComponents.DotNetBar.Controls.SwitchButton, TextBoxTab(4) As DevComponents.DotNetBar.Controls.TextBoxX, LTab(4) As DevComponents.DotNetBar.LabelX, GroupPanelTab(4) As DevComponents.DotNetBar.Controls.GroupPanel 'Wszystkie ButtonTab
    ''' <summary>
    ''' Slot of the first non-empty file; the output path and the default metadata are built from
    ''' this file.
    ''' </summary>
    Dim iButton As Integer = 0
    Dim iPlik As Integer = 0
    ''' <summary>
    ''' Page count per slot, where 0 means an empty slot and the page loop for it does nothing;
    ''' element 0 stays 0, so adding it to the progress maximum changes nothing.
    ''' </summary>
    Dim LiczbaStron(4) As Integer 'Maksymalna liczba stron dla danego pliku


    Private Sub KeyboardChk(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        'Rozpoznanie czy użytkownik ma wciśnięty Esc
        If e.KeyCode = Keys.Escape Then
            Anulowac_Proces = True
        End If
    End Sub
    ''' <summary>
    ''' Applies the theme and resets all four slots to empty. It also fills the control arrays that
    ''' the switch, clear and merge handlers index by slot number.
    ''' </summary>
    Private Sub Dodatkowe_Scalacz_OK_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        SettingsFileWriter.ApplyTheme(Me)

        ' Themes 1 and 4 get white progress text and all others black.
        If My.Settings.KolorInterfejsu = 1 Or My.Settings.KolorInterfejsu = 4 Then
            Me.ProgressBar_Postep.BackgroundStyle.TextColor = System.Drawing.Color.White
        Else
            Me.ProgressBar_Postep.BackgroundStyle.TextColor = System.Drawing.Color.Black
        End If
        Me.CancelButton = ButtonX_Anuluj
        ' Placeholder value only; Polacz sets the real maximum before it starts.
        ProgressBar_Postep.Maximum = 1
        ProgressBar_Postep.Value = 0
        ProgressBar_Postep.Text = ""
        ProgressBar_Postep.Visible = False

        TLP.Dock = DockStyle.None
        CP.Visible = False
        CP.IsRunning = False

        Anulowac_Proces = False

        LiczbaStron(1) = 0
        LiczbaStron(2) = 0
        LiczbaStron(3) = 0
        LiczbaStron(4) = 0

        ButtonTab(1) = Button_Otworz1
        ButtonTab(2) = Button_Otworz2
        ButtonTab(3) = Button_Otworz3
        ButtonTab(4) = Button_Otworz4

        ButtonT(1) = Button_Otworz1.Name
        ButtonT(2) = Button_Otworz2.Name
        ButtonT(3) = Button_Otworz3.Name
        ButtonT(4) = Button_Otworz4.Name

        ButtonK(1) = Button_K1
        ButtonK(2) = Button_K2
        ButtonK(3) = Button_K3
        ButtonK(4) = Button_K4
        ButtonK(1).Checked = False
        ButtonK(2).Checked = False
        ButtonK(3).Checked = False
        ButtonK(4).Checked = False

        'Przełącznik Zakres
        SB_ZakresStron1.Value = False
        SB_ZakresStron2.Value = False
        SB_ZakresStron3.Value = False
        SB_ZakresStron4.Value = False
        'Nazwy grup

        GP_1.Text = "Plik " + Messages.txtNr + " 1"
        GP_2.Text = "Plik " + Messages.txtNr + " 2"
        GP_3.Text = "Plik " + Messages.txtNr + " 3"
        GP_4.Text = "Plik " + Messages.txtNr + " 4"

        PlikWe(1) = ""
        PlikWe(2) = ""
        PlikWe(3) = ""
        PlikWe(4) = ""

        'Zerowanie wszyskiego:
        SwitchTab(1) = SB_ZakresStron1
        SwitchTab(2) = SB_ZakresStron2
        SwitchTab(3) = SB_ZakresStron3
        SwitchTab(4) = SB_ZakresStron4

        LTab(1) = L1
        LTab(2) = L2
        LTab(3) = L3
        LTab(4) = L4

        TextBoxTab(1) = TextBox_Zakres1
        TextBoxTab(2) = TextBox_Zakres2
        TextBoxTab(3) = TextBox_Zakres3
        TextBoxTab(4) = TextBox_Zakres4
        TextBox_Zakres1.Text = ""
        TextBox_Zakres2.Text = ""
        TextBox_Zakres3.Text = ""
        TextBox_Zakres4.Text = ""
        Button_Otworz1.Text = Messages.txtOtworz
        Button_Otworz2.Text = Messages.txtOtworz
        Button_Otworz3.Text = Messages.txtOtworz
        Button_Otworz4.Text = Messages.txtOtworz
    End Sub

    Private Sub Button_Polacz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Polacz.Click
        'Nastąpi faktyczne łączenie stron Pliki --> Plik jeden tam --> tam będzie tutaj plik wynikowy

        'Wstępna weryfikacja, czy na pewno włączone pliki:

        Dim NrPliku As Integer = 0
        ' Counts the slots that hold a path; with fewer than two, the merge stops with a message.
        iPlik = 0
        For NrPliku = 1 To 4
            If Not PlikWe(NrPliku) = "" Then
                iPlik += 1 'Jeżeli wybrany plik to zwiększam licznik plików
            End If
        Next NrPliku

        'Jeżeli tylko jeden plik to zwracam komunikat
        If iPlik < 2 Then
            SettingsFileWriter.ShowMessageDialog(Messages.txtWybierz_2_pliki, Messages.txtKomunikat, "OK", "", "", "?"c)
            Exit Sub
        End If

        'Weryfikaja zaliczona, zaczynamy scalanie

        'Szybkie uzyskanie pierwszego pliku na liście
        For NrPliku = 1 To 4
            If Not PlikWe(NrPliku) = "" Then
                ' Example: if only slots 2 and 4 are loaded, iButton becomes 2 and the output is
                ' named after the file in slot 2.
                iButton = NrPliku 'Zapamiętuję nr tabu, gdzie pliki nie puste (to ten aktualny Taby)
                Exit For
            End If
        Next NrPliku
        ' The suffix from the options box is added to the file name, so with input C:\a\b.pdf and
        ' suffix "_x" the output is C:\a\b_x.pdf.
        SettingsFileWriter.PendingText = Dodatkowe_Opcje.tb_Scalony.Text
        ' Repeats the check until CanCreateOutputFile returns True; if ImpositionHelper.FileLocked
        ' becomes set meanwhile, the merge is abandoned.
        While Not ImpositionHelper.CanCreateOutputFile(Path.GetDirectoryName(PlikWe(iButton)) & "\" & Path.GetFileNameWithoutExtension(PlikWe(iButton)) & SettingsFileWriter.PendingText & ".pdf")
            If ImpositionHelper.FileLocked Then
                Exit Sub
            End If
        End While
        If Not ImpositionHelper.FileLocked Then

            'Sprawdzanie czy zakresy wpisano prawidłowo:
            For NrPliku = 1 To 4
                ' A range is checked only when the slot's switch is on. It must not be empty and
                ' may contain only digits, spaces, hyphens and commas, so "1-3, 7" passes while
                ' "1;3" stops at ';'. Slots are checked one at a time while their arrays are
                ' built, so an error in slot 3 stops the merge after slots 1 and 2 are rebuilt.
                If SwitchTab(NrPliku).Value = True Then
                    If TextBoxTab(NrPliku).Text.Length = 0 Then
                        SettingsFileWriter.ShowMessageDialog(Messages.txtPodaj_numery_stron_do_scalenia & " " & Messages.txtNr & " " & CStr(NrPliku), Messages.txtKomunikat, "OK", "", "", "?"c)
                        Exit Sub
                    Else
                        For j = 1 To TextBoxTab(NrPliku).Text.Length
                            If Not (Mid(TextBoxTab(NrPliku).Text, j, 1) = "1" Or Mid(TextBoxTab(NrPliku).Text, j, 1) = "2" Or Mid(TextBoxTab(NrPliku).Text, j, 1) = "3" _
                                Or Mid(TextBoxTab(NrPliku).Text, j, 1) = "4" Or Mid(TextBoxTab(NrPliku).Text, j, 1) = "5" Or Mid(TextBoxTab(NrPliku).Text, j, 1) = "6" Or Mid(TextBoxTab(NrPliku).Text, j, 1) = "7" _
                                Or Mid(TextBoxTab(NrPliku).Text, j, 1) = "8" Or Mid(TextBoxTab(NrPliku).Text, j, 1) = "9" Or Mid(TextBoxTab(NrPliku).Text, j, 1) = "0" Or Mid(TextBoxTab(NrPliku).Text, j, 1) = " " _
                                Or Mid(TextBoxTab(NrPliku).Text, j, 1) = "-" Or Mid(TextBoxTab(NrPliku).Text, j, 1) = ",") Then
                                SettingsFileWriter.ShowMessageDialog(Messages.txtNiedozwolony_znak_w_definicji_zakresu & " " & Mid(TextBoxTab(NrPliku).Text, j, 1), Messages.txtKomunikat, "OK", "", "", "!"c)
                                Exit Sub
                            End If
                        Next j
                    End If
                End If

                ' Each array gets page count + 1 elements so that the index equals the page
                ' number. ReDim without Preserve clears every flag to False, so pages that are not
                ' selected stay False; an empty slot gets only element 0.
                If NrPliku = 1 Then
                    ReDim Tablica_DoScalania1(0)
                End If
                If NrPliku = 1 Then
                    ReDim Tablica_DoScalania1(LiczbaStron(NrPliku))
                End If
                If NrPliku = 2 Then
                    ReDim Tablica_DoScalania2(0)
                End If
                If NrPliku = 2 Then
                    ReDim Tablica_DoScalania2(LiczbaStron(NrPliku))
                End If
                If NrPliku = 3 Then
                    ReDim Tablica_DoScalania3(0)
                End If
                If NrPliku = 3 Then
                    ReDim Tablica_DoScalania3(LiczbaStron(NrPliku))
                End If
                If NrPliku = 4 Then
                    ReDim Tablica_DoScalania4(0)
                End If
                If NrPliku = 4 Then
                    ReDim Tablica_DoScalania4(LiczbaStron(NrPliku))
                End If
                ' With no range, every page 1 to LiczbaStron(NrPliku) is merged.
                If SwitchTab(NrPliku).Value = False Then
                    For aa = 1 To LiczbaStron(NrPliku)
                        If NrPliku = 1 Then
                            Tablica_DoScalania1(aa) = True
                        End If
                        If NrPliku = 2 Then
                            Tablica_DoScalania2(aa) = True
                        End If
                        If NrPliku = 3 Then
                            Tablica_DoScalania3(aa) = True
                        End If
                        If NrPliku = 4 Then
                            Tablica_DoScalania4(aa) = True
                        End If
                    Next aa
                Else
                    'Tworzenie tabel scalel: Tablica_DoScalania()
                    ImpositionHelper.PageCountText = LiczbaStron(NrPliku)
                    If NrPliku = 1 Then
                        ' The array passed here has LiczbaStron(NrPliku)+1 elements, so page numbers above the
                        ' file's page count have no slot.
                        SettingsFileWriter.ParsePageRanges(TextBoxTab(NrPliku).Text, Tablica_DoScalania1)
                    End If
                    If NrPliku = 2 Then
                        SettingsFileWriter.ParsePageRanges(TextBoxTab(NrPliku).Text, Tablica_DoScalania2)
                    End If
                    If NrPliku = 3 Then
                        SettingsFileWriter.ParsePageRanges(TextBoxTab(NrPliku).Text, Tablica_DoScalania3)
                    End If
                    If NrPliku = 4 Then
                        SettingsFileWriter.ParsePageRanges(TextBoxTab(NrPliku).Text, Tablica_DoScalania4)
                    End If

                End If

            Next NrPliku
            ' Polacz runs only after all four slots pass. CancelButton is restored after it
            ' returns, which covers both a completed merge and a user abort, because Polacz clears
            ' it.
            Polacz()
            Me.CancelButton = ButtonX_Anuluj
        End If

    End Sub

    ''' <summary>
    ''' Builds and saves the merged document from the arrays prepared by Button_Polacz_Click. Those
    ''' arrays must already exist, because every page of every loaded slot indexes its slot's array.
    ''' </summary>
    Public Sub Polacz()

        ' Cleared so that Esc during the merge does not trigger ButtonX_Anuluj and close the form
        ' mid-run.
        Me.CancelButton = Nothing

        Anulowac_Proces = False

        ProgressBar_Postep.Visible = True
        ProgressBar_Postep.Value = 0
        ' The bar counts every page visited, selected or not, so files of 10 and 4 pages give a
        ' maximum of 14.
        ProgressBar_Postep.Maximum = LiczbaStron(0) + LiczbaStron(1) + LiczbaStron(2) + LiczbaStron(3) + LiczbaStron(4)
        Refresh()

        Dim PlikWyj As String 'Nazwa Plku Wyjsciowego który po zapisie należy otworzyc
        Dim strony_Loop As Integer

        ' One Document collects the output pages in slot order and then in page order within each
        ' slot.
        Dim DocumentScaleJ As New Document
        Dim _Page1TrimWidth, _pageHeight As Single


        For LC_Plik = 1 To 4 'Scalenie kolejnych plików do scalania (jeden wyjsciowy i tyle ile do polaczenia)

            ' The assignment that follows replaces this ReDim; the variable then refers to the
            ' slot's own Tablica_DoScalania array.
            ReDim KolejneStronyDoScalania(0)
            If LC_Plik = 1 Then
                KolejneStronyDoScalania = Tablica_DoScalania1
            End If
            If LC_Plik = 2 Then
                KolejneStronyDoScalania = Tablica_DoScalania2
            End If
            If LC_Plik = 3 Then
                KolejneStronyDoScalania = Tablica_DoScalania3
            End If
            If LC_Plik = 4 Then
                KolejneStronyDoScalania = Tablica_DoScalania4
            End If

            For Strony_Loop = 1 To LiczbaStron(LC_Plik) 'Po kolei wszystkie strony...

                ' DoEvents lets the KeyDown handler run so Esc can set the flag. Answer 1 to the
                ' prompt resets the progress bar and returns without saving; any other answer
                ' continues with the next page.
                System.Windows.Forms.Application.DoEvents()
                If Anulowac_Proces = True Then
                    If SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_dzialanie_modulu, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 1 Then
                        ProgressBar_Postep.Value = 0
                        ProgressBar_Postep.Text = ""
                        ProgressBar_Postep.Visible = False
                        Exit Sub
                    Else
                        Anulowac_Proces = False
                    End If
                End If
                ' Runs for every page before the selection test; the page size below is read from
                ' ImpositionHelper.ImageWidthMm and ImageHeightMm after this call.
                SettingsFileWriter.TryReadPageGeometry(PlikWe(LC_Plik), Strony_Loop, True)


                PlikWyj = PlikWe(LC_Plik)
                LC_Strony = Strony_Loop
                ProgressBar_Postep.Value += 1
                ProgressBar_Postep.Text = Messages.txtStrona & " nr " & CStr(LC_Strony) & ". " & Messages.txtESC
                ' Only pages flagged True are added; for a 5-page file with range "2-3", pages 2
                ' and 3 go into the output and pages 1, 4 and 5 are only counted on the bar.
                If KolejneStronyDoScalania(LC_Strony) = True Then 'Jeżeli bieząca strona do Scalenia:
                    SzerokoscTrymu = ImpositionHelper.ImageWidthMm 'Rozmiar Template'a wyjściowy w punktach
                    WysokoscTrymu = ImpositionHelper.ImageHeightMm
                    aPage = New Page(SzerokoscTrymu, WysokoscTrymu, 0) 'Wymiary tabloidu o wadze zero

                    'mamy stronę wyjściową z właściwymi stronami źródłowymi zapisujemy ją do listy stron wyjściowych za pomocą ImportPageArea:
                    Dim ImportedPageAreaScale As New ceTe.DynamicPDF.Merger.ImportedPageArea(PlikWyj, LC_Strony, _Page1TrimWidth, _pageHeight, 1)

                    'Merger.ImportedPageArea object defines an imported page in a Document. Optionally, you can specify a crop area.

                    'Strona Common
                    Dim Wymiary As ExtendedPageDimensions = New ExtendedPageDimensions(aPage.Dimensions.Edge, aPage.Dimensions.Body)
                    ' The trim box is sized from ImpositionHelper values; its bottom is top +
                    ' height and its right is left + width, so its edges match its size.
                    Wymiary.TrimBox.Width = ImpositionHelper.PrintMarginLeft
                    Wymiary.TrimBox.Height = ImpositionHelper.PrintMarginRight
                    Wymiary.TrimBox.Top = ImpositionHelper.FoldOffsetMm
                    Wymiary.TrimBox.Bottom = Wymiary.TrimBox.Top + ImpositionHelper.PrintMarginRight
                    Wymiary.TrimBox.Left = ImpositionHelper.RegistrationSizeMm
                    Wymiary.TrimBox.Right = Wymiary.TrimBox.Left + ImpositionHelper.PrintMarginLeft
                    ' The bleed box extends one unit beyond the media box on each side, so its
                    ' width and height each grow by 2.
                    Wymiary.BleedBox.Width = Wymiary.MediaBox.Width + 2
                    Wymiary.BleedBox.Height = Wymiary.MediaBox.Height + 2
                    Wymiary.BleedBox.Left = Wymiary.MediaBox.Left - 1
                    Wymiary.BleedBox.Top = Wymiary.MediaBox.Top - 1
                    Wymiary.BleedBox.Right = Wymiary.MediaBox.Right + 1
                    Wymiary.BleedBox.Bottom = Wymiary.MediaBox.Bottom + 1

                    ' The new dimensions are set before the imported page and the rotation are
                    ' added, and the page is then appended to the document.
                    aPage.Dimensions = Wymiary
                    aPage.Elements.Add(ImportedPageAreaScale)
                    aPage.Rotate = SettingsFileWriter.PageRotation
                    DocumentScaleJ.Pages.Add(aPage) 'Dodanie strony do kolekcji
                End If

            Next
        Next

        'Gdy wszystkie pliki załadowane:

        DocumentScaleJ.Producer = My.Settings.docProducer
        DocumentScaleJ.Creator = My.Settings.docCreator
        ' Author, Title, Subject and Keywords each take the options form's text when it is not
        ' empty; otherwise they take the output file name with ".pdf".
        If Not Form_Opcje.TextBoxX_Autor.Text = "" Then
            DocumentScaleJ.Author = Form_Opcje.TextBoxX_Autor.Text
        Else
            DocumentScaleJ.Author = Path.GetFileNameWithoutExtension(PlikWe(iButton)) & SettingsFileWriter.PendingText & ".pdf"
        End If
        If Not Form_Opcje.TextBoxX_Tytul.Text = "" Then
            DocumentScaleJ.Title = Form_Opcje.TextBoxX_Tytul.Text
        Else
            DocumentScaleJ.Title = Path.GetFileNameWithoutExtension(PlikWe(iButton)) & SettingsFileWriter.PendingText & ".pdf"
        End If
        If Not Form_Opcje.TextBoxX_Temat.Text = "" Then
            DocumentScaleJ.Subject = Form_Opcje.TextBoxX_Temat.Text
        Else
            DocumentScaleJ.Subject = Path.GetFileNameWithoutExtension(PlikWe(iButton)) & SettingsFileWriter.PendingText & ".pdf"
        End If
        If Not Form_Opcje.TextBoxX_Keywords.Text = "" Then
            DocumentScaleJ.Keywords = Form_Opcje.TextBoxX_Keywords.Text
        Else
            DocumentScaleJ.Keywords = Path.GetFileNameWithoutExtension(PlikWe(iButton)) & SettingsFileWriter.PendingText & ".pdf"
        End If
        ProgressBar_Postep.Text = Messages.txtCzekaj_zapisywanie_pliku & "..."
        Refresh()
        ' Saves to the same path that Button_Polacz_Click checked, built from iButton and
        ' PendingText.
        DocumentScaleJ.Draw(Path.GetDirectoryName(PlikWe(iButton)) & "\" & Path.GetFileNameWithoutExtension(PlikWe(iButton)) & SettingsFileWriter.PendingText & ".pdf")

        ' Opens the output folder and then the saved PDF with their associated programs.
        Process.Start(Path.GetDirectoryName(PlikWe(iButton)), CStr(Me.TopMost))
        Process.Start(Path.GetDirectoryName(PlikWe(iButton)) & "\" & Path.GetFileNameWithoutExtension(PlikWe(iButton)) & SettingsFileWriter.PendingText & ".pdf")

        Try
            ' Deletes Temp_SMC_*.pdf files in the Temp folder under BasePath; a missing folder
            ' only writes its message to the console, and other IO errors are not caught here.
            Dim filePaths As String() = IO.Directory.GetFiles(SettingsFileWriter.BasePath & "Temp\", "Temp_SMC_*.pdf")
            For Each filePath As String In filePaths
                IO.File.Delete(filePath)
            Next
        Catch ex As IO.DirectoryNotFoundException
            Console.WriteLine(ex.Message)
        End Try

        ProgressBar_Postep.Value = 0

        ProgressBar_Postep.Text = ""
        ProgressBar_Postep.Visible = False
    End Sub

    ''' <summary>
    ''' Shared open handler: the sender's name chooses the slot. The file first goes through
    ''' ProcessInputFile, and an empty result leaves the slot unchanged. The page count is read from
    ''' ImpositionHelper.PageCountText after that call and converted with CInt, and the button
    ''' caption shows the path shortened to 45 characters.
    ''' </summary>
    Private Sub Button_Otworz1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Otworz1.Click, _
        Button_Otworz2.Click, Button_Otworz4.Click, Button_Otworz3.Click
        'Otwarcie pliku
        Dim PlikOtw As String
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            PlikOtw = ImpositionHelper.ProcessInputFile(OpenFileDialog1.FileName, 1, False)
            If Not PlikOtw = "" Then
                If sender.Name = "Button_Otworz1" Then 'Pierwszy przydzielony do pliku
                    PlikWe(1) = PlikOtw
                    Button_Otworz1.Text = SettingsFileWriter.ShortenMiddle(PlikWe(1), 45)
                    GP_1.Text = "Plik " + Messages.txtNr + " 1: " + ImpositionHelper.PageCountText + " " + Messages.txtStron.ToLower & "."
                    LiczbaStron(1) = CInt(ImpositionHelper.PageCountText)
                End If
                If sender.Name = "Button_Otworz2" Then 'Drugi przydzielony do pliku
                    PlikWe(2) = PlikOtw
                    Button_Otworz2.Text = SettingsFileWriter.ShortenMiddle(PlikWe(2), 45)
                    GP_2.Text = "Plik " + Messages.txtNr + " 2: " + ImpositionHelper.PageCountText + " " + Messages.txtStron.ToLower & "."
                    LiczbaStron(2) = CInt(ImpositionHelper.PageCountText)
                End If
                If sender.Name = "Button_Otworz3" Then 'Trzeci przydzielony do pliku
                    PlikWe(3) = PlikOtw
                    Button_Otworz3.Text = SettingsFileWriter.ShortenMiddle(PlikWe(3), 45)
                    GP_3.Text = "Plik " + Messages.txtNr + " 3: " + ImpositionHelper.PageCountText + " " + Messages.txtStron.ToLower & "."
                    LiczbaStron(3) = CInt(ImpositionHelper.PageCountText)
                End If
                If sender.Name = "Button_Otworz4" Then 'Czwarty przydzielony do pliku
                    PlikWe(4) = PlikOtw
                    Button_Otworz4.Text = SettingsFileWriter.ShortenMiddle(PlikWe(4), 45)
                    GP_4.Text = "Plik " + Messages.txtNr + " 4: " + ImpositionHelper.PageCountText + " " + Messages.txtStron.ToLower & "."
                    LiczbaStron(4) = CInt(ImpositionHelper.PageCountText)
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' The slot is the last character of the sender's name, so SB_ZakresStron3 maps to slot 3. The
    ''' range box and its label show while the switch is on and hide when it is off, so controls
    ''' must keep names ending in their slot digit.
    ''' </summary>
    Private Sub SwitchButtonStronyZ_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SB_ZakresStron1.ValueChanged, SB_ZakresStron2.ValueChanged, SB_ZakresStron3.ValueChanged, SB_ZakresStron4.ValueChanged
        'Obiekty TextBoxTab muszą mieć taką samą nazwę jak Switch_B
        TextBoxTab(Microsoft.VisualBasic.Right(sender.Name, 1)).Visible = SwitchTab(Microsoft.VisualBasic.Right(sender.Name, 1)).Value
        LTab(Microsoft.VisualBasic.Right(sender.Name, 1)).Visible = SwitchTab(Microsoft.VisualBasic.Right(sender.Name, 1)).Value

        'Focus
        TextBoxTab(Microsoft.VisualBasic.Right(sender.Name, 1)).Focus()
    End Sub

    ''' <summary>
    ''' Closes the form; it has no Handles clause, and ButtonX_Anuluj_Click below handles the cancel
    ''' button.
    ''' </summary>
    Private Sub Anuluj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Anulowanie i opuszczenie formularza

        Me.Close()

    End Sub


    ''' <summary>
    ''' Empties the slot named by the sender's last character. Setting the switch to False raises
    ''' ValueChanged, which hides the range box if it was shown. The group panel caption keeps the
    ''' old page count text.
    ''' </summary>
    Private Sub K1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_K1.Click, _
        Button_K2.Click, Button_K3.Click, Button_K4.Click
        'Skasowanie pliku
        TextBoxTab(Microsoft.VisualBasic.Right(sender.Name, 1)).Text = ""
        ButtonTab(Microsoft.VisualBasic.Right(sender.Name, 1)).Text = Messages.txtOtworz
        PlikWe(Microsoft.VisualBasic.Right(sender.Name, 1)) = ""
        SwitchTab(Microsoft.VisualBasic.Right(sender.Name, 1)).Value = False
        LiczbaStron(Microsoft.VisualBasic.Right(sender.Name, 1)) = 0
    End Sub

    ''' <summary>
    ''' Showing the progress bar makes TLP fill the form and starts the CP spinner; hiding the bar
    ''' reverses both.
    ''' </summary>
    Private Sub ProgressBar_Postep_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProgressBar_Postep.VisibleChanged
        If ProgressBar_Postep.Visible = True Then
            TLP.Dock = DockStyle.Fill
            CP.Visible = True
            CP.IsRunning = True
        Else
            TLP.Dock = DockStyle.None
            CP.Visible = False
            CP.IsRunning = False

        End If
    End Sub

    Private Sub ButtonX_Anuluj_Click(sender As Object, e As EventArgs) Handles ButtonX_Anuluj.Click
        Me.Close()
    End Sub
End Class
End Namespace
