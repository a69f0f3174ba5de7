' Builds a new PDF from the pages of a chosen PDF in reverse order and saves it beside the source,
' named after it plus the suffix from Dodatkowe_Opcje.tb_Tasowacz. Button_Otworz_Click loads the
' file and the page count into ImpositionHelper, Button_Tasuj_Click checks the input and the
' output path, and Tasuj builds, saves and opens the document. In plain mode every page is
' reversed one by one; with SB_TasowanieKartek on, pages move in pairs, so sheets are reversed but
' each keeps its two sides in order. Escape sets Stop_Dzialanie, which the page loops poll after
' DoEvents and can cancel after confirmation.
Imports DevComponents.DotNetBar
Imports System.IO
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports SettingsExport
Imports Imposition
Imports Forms = System.Windows.Forms


Namespace Impozycjoner
Public Class Dodatkowe_Tasowacz_OK

    ''' <summary>
    ''' Raised by Escape in the KeyDown handler and polled once per loop pass in Tasuj; reset to
    ''' False when a run starts or the user declines to stop.
    ''' </summary>
    Dim Stop_Dzialanie As Boolean = False
    Dim PlikNazwa As String
    Dim StronaPocz As Integer
    Dim X As Single, Y As Single
    ''' <summary>
    ''' True only while Button_Otworz_Click has accepted a file; it is reset on Load and on each new
    ''' selection.
    ''' </summary>
    Dim IstniejePlikOpisu As Boolean = False
    ' Folder of temporary PDFs cleared after a run.
    Dim Temp_ImpozycjonerCz As String = SettingsFileWriter.BasePath & "Temp"
    Dim ZestawStron(1) As Boolean   'tablica 2-elementowa false,false
    Dim CurrentPage As Page
    Dim ipaSpine As Merger.ImportedPageArea
    Dim ST As Single
    Dim SS As Single

    ''' <summary>
    ''' With CancelButton cleared by Tasuj, Escape reaches this handler instead of clicking
    ''' ButtonX_Anuluj, so it requests a stop rather than closing the form.
    ''' </summary>
    Private Sub Dodatkowe_Tasowacz_OK_KeyDown(sender As Object, e As Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Stop_Dzialanie = True
        End If
    End Sub

    Private Sub Dodatkowe_Tasowacz_OK_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SettingsFileWriter.ApplyTheme(Me)
        ' Settings values 1 and 4 get white progress text; every other value gets black.
        If My.Settings.KolorInterfejsu = 1 Or My.Settings.KolorInterfejsu = 4 Then
            ProgressBar_Postep.BackgroundStyle.TextColor = System.Drawing.Color.White
        Else
            ProgressBar_Postep.BackgroundStyle.TextColor = System.Drawing.Color.Black
        End If
        ' Escape closes the form through ButtonX_Anuluj while no run is active; Tasuj clears this
        ' for the length of a run.
        Me.CancelButton = ButtonX_Anuluj
        IstniejePlikOpisu = False
        TLP.Dock = DockStyle.None
        CP.Visible = False
        CP.IsRunning = False

        Stop_Dzialanie = False
        ProgressBar_Postep.Maximum = 1
        ProgressBar_Postep.Value = 0
        ProgressBar_Postep.Text = ""
        ProgressBar_Postep.Visible = False
        GroupPanel1.Text = Messages.txtPDF_przetwarzany
        PlikNazwa = ""
        Button_Otworz.Text = Messages.txtOtworz
        Refresh()
    End Sub

    ''' <summary>
    ''' Returns the text after the last comma: "a,b,c" gives "c", text without a comma comes back
    ''' whole, and a trailing comma gives an empty string.
    ''' </summary>
    Function Prawy_przecinek(ByVal txt As String) As String
        Dim txarray() As String = txt.Split(","c)
        Return (txarray(txarray.GetUpperBound(0)))
    End Function

    ''' <summary>
    ''' Checks run in order: no file chosen, a one-page file, then an odd page count in pair mode.
    ''' With 5 pages in pair mode the loop would take pages 4,5 then 2,3 and then ask for page 0, so
    ''' odd counts are refused.
    ''' </summary>
    Private Sub Button_Tasuj_Click(sender As Object, e As EventArgs) Handles Button_Tasuj.Click
        If PlikNazwa = "" Then
            SettingsFileWriter.ShowMessageDialog(Messages.txtWybierz_plik_do_tasowania, Messages.txtKomunikat, "OK", "", "", "?"c)
            Exit Sub
        End If
        If PlikNazwa <> "" And ImpositionHelper.PageCountText = 1 Then
            SettingsFileWriter.ShowMessageDialog(Messages.txtTasowacz_blad1, Messages.txtKomunikat, "OK", "", "", "i"c)
            Exit Sub
        End If
        If PlikNazwa <> "" And SB_TasowanieKartek.Value = True And Not (ImpositionHelper.PageCountText Mod 2 = 0) Then
            SettingsFileWriter.ShowMessageDialog(Messages.txtTasowacz_blad2, Messages.txtKomunikat, "OK", "", "", "i"c)
            Exit Sub
        End If
        ' The suffix is read once here and used for both the output path and the fallback metadata
        ' in Tasuj.
        SettingsFileWriter.PendingText = Dodatkowe_Opcje.tb_Tasowacz.Text
        ' Repeats until the output path passes CanCreateOutputFile; the loop is left without
        ' processing only when FileLocked becomes True.
        Do Until ImpositionHelper.CanCreateOutputFile(System.IO.Path.GetDirectoryName(PlikNazwa) & "\" & System.IO.Path.GetFileNameWithoutExtension(PlikNazwa) & SettingsFileWriter.PendingText & ".pdf")
            If ImpositionHelper.FileLocked = True Then
                Exit Sub
            End If
        Loop
        If ImpositionHelper.FileLocked = False Then
            Tasuj()
            Me.CancelButton = ButtonX_Anuluj
        End If
    End Sub

    ''' <summary>
    ''' Builds the output document page by page, each page sized to the source page with a single
    ''' imported page area placed at 0,0 at scale 1. Nothing is written if the user stops mid-run.
    ''' </summary>
    Sub Tasuj()
        ' Removing the cancel button keeps Escape from closing the form mid-run;
        ' Button_Tasuj_Click restores it after Tasuj returns, whether it finished or was stopped.
        Me.CancelButton = Nothing
        Stop_Dzialanie = False
        ProgressBar_Postep.Visible = True
        ProgressBar_Postep.Value = 0
        ProgressBar_Postep.Maximum = ImpositionHelper.PageCountText
        Dim NrStrony As Integer
        Dim Plik As String
        Dim Wymiary As PageDimensions
        Dim ExtendedDimensions As ExtendedPageDimensions
        Dim d As New Document
        ' Plain mode: with 4 pages the loop takes 4, 3, 2, 1, so the output is the exact reverse.
        If SB_TasowanieKartek.Value = False Then
            For i As Integer = ImpositionHelper.PageCountText To 1 Step -1
                ' DoEvents lets the KeyDown handler run during the loop so Escape can set the stop
                ' flag.
                System.Windows.Forms.Application.DoEvents()
                If Stop_Dzialanie = True Then
                    ' Answer 1 abandons the run before saving, so the pages already built are
                    ' discarded; any other answer clears the flag and carries on.
                    If SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_dzialanie_modulu, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 1 Then
                        ProgressBar_Postep.Value = 0
                        ProgressBar_Postep.Text = ""
                        ProgressBar_Postep.Visible = False

                        Exit Sub
                    Else
                        Stop_Dzialanie = False
                    End If
                End If
                Plik = PlikNazwa
                NrStrony = i
                ' Geometry is read for this exact page before the ImpositionHelper dimensions
                ' below size the new page, so mixed page sizes are kept.
                SettingsFileWriter.TryReadPageGeometry(PlikNazwa, NrStrony, True)
                ' Counts up as pages go down: with 6 pages, page 6 shows 1 and page 1 shows 6,
                ' matching Maximum.
                ProgressBar_Postep.Value = ImpositionHelper.PageCountText - NrStrony + 1
                ProgressBar_Postep.Text = Messages.txtStrona & " " & NrStrony & "   " & Messages.txtESC
                CurrentPage = New Page(ImpositionHelper.ImageWidthMm, ImpositionHelper.ImageHeightMm, 0)
                Wymiary = CurrentPage.Dimensions
                ExtendedDimensions = New ExtendedPageDimensions(Wymiary.Edge, Wymiary.Body)
                ' The trim box is laid out from ImpositionHelper values: its left and top edges
                ' come from RegistrationSizeMm and FoldOffsetMm, and its right and bottom edges
                ' add PrintMarginLeft and PrintMarginRight to them.
                ExtendedDimensions.TrimBox.Width = ImpositionHelper.PrintMarginLeft
                ExtendedDimensions.TrimBox.Height = ImpositionHelper.PrintMarginRight
                ExtendedDimensions.TrimBox.Top = ImpositionHelper.FoldOffsetMm
                ExtendedDimensions.TrimBox.Bottom = ExtendedDimensions.TrimBox.Top + ImpositionHelper.PrintMarginRight
                ExtendedDimensions.TrimBox.Left = ImpositionHelper.RegistrationSizeMm
                ExtendedDimensions.TrimBox.Right = ExtendedDimensions.TrimBox.Left + ImpositionHelper.PrintMarginLeft
                ' The bleed box is the media box widened by 1 on every side: a media box from 0 to
                ' 595 gives a bleed box from -1 to 596, 2 wider.
                ExtendedDimensions.BleedBox.Width = ExtendedDimensions.MediaBox.Width + 2
                ExtendedDimensions.BleedBox.Height = ExtendedDimensions.MediaBox.Height + 2
                ExtendedDimensions.BleedBox.Left = ExtendedDimensions.MediaBox.Left - 1
                ExtendedDimensions.BleedBox.Top = ExtendedDimensions.MediaBox.Top - 1
                ExtendedDimensions.BleedBox.Right = ExtendedDimensions.MediaBox.Right + 1
                ExtendedDimensions.BleedBox.Bottom = ExtendedDimensions.MediaBox.Bottom + 1
                CurrentPage.Dimensions = ExtendedDimensions

                ' Source page NrStrony is drawn from the top-left corner at scale 1, then
                ' stretched to the page size read for it.
                ipaSpine = New Merger.ImportedPageArea(Plik, NrStrony, 0, 0, 1)
                ipaSpine.Width = ImpositionHelper.ImageWidthMm
                ipaSpine.Height = ImpositionHelper.ImageHeightMm
                CurrentPage.Elements.Add(ipaSpine)

                ' In plain mode rotation is applied to the output page; pair mode uses rotated
                ' copies of the source pages instead.
                CurrentPage.Rotate = SettingsFileWriter.PageRotation

                d.Pages.Add(CurrentPage)
            Next
        End If
        'tasowanie włączone
        If SB_TasowanieKartek.Value = True Then
            ' Pair mode: with 6 pages, i takes 6, 4, 2 and each pass adds pages i-1 then i, giving
            ' 5,6,3,4,1,2. An even page count is guaranteed by Button_Tasuj_Click.
            For i As Integer = ImpositionHelper.PageCountText To 1 Step -2
                System.Windows.Forms.Application.DoEvents()
                If Stop_Dzialanie = True Then
                    If SettingsFileWriter.ShowMessageDialog(Messages.txtPrzerwac_dzialanie_modulu, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 1 Then
                        ProgressBar_Postep.Value = 0
                        ProgressBar_Postep.Text = ""
                        ProgressBar_Postep.Visible = False
                        Exit Sub
                    Else
                        Stop_Dzialanie = False
                    End If
                End If
                Plik = PlikNazwa
                ' The first side of the pair goes in first so each sheet keeps its front-then-back
                ' order.
                NrStrony = i - 1
                SettingsFileWriter.TryReadPageGeometry(PlikNazwa, NrStrony, True)
                ProgressBar_Postep.Value = ImpositionHelper.PageCountText - NrStrony + 1
                ProgressBar_Postep.Text = Messages.txtStrona & " " & NrStrony & "   " & Messages.txtESC

                ' For a rotated page a single-page rotated copy is imported instead, so the page
                ' number becomes 1 and geometry is read again from that copy.
                If SettingsFileWriter.PageRotation <> 0 Then
                    Plik = Form_PasekWykonaj.Wykonaj_plik_rotate(PlikNazwa, i - 1)
                    NrStrony = 1
                    SettingsFileWriter.TryReadPageGeometry(Plik, 1, False)
                End If
                CurrentPage = New Page(ImpositionHelper.ImageWidthMm, ImpositionHelper.ImageHeightMm, 0)
                Wymiary = CurrentPage.Dimensions
                ExtendedDimensions = New ExtendedPageDimensions(Wymiary.Edge, Wymiary.Body)
                ExtendedDimensions.TrimBox.Width = ImpositionHelper.PrintMarginLeft
                ExtendedDimensions.TrimBox.Height = ImpositionHelper.PrintMarginRight
                ExtendedDimensions.TrimBox.Top = ImpositionHelper.FoldOffsetMm
                ExtendedDimensions.TrimBox.Bottom = ExtendedDimensions.TrimBox.Top + ImpositionHelper.PrintMarginRight
                ExtendedDimensions.TrimBox.Left = ImpositionHelper.RegistrationSizeMm
                ExtendedDimensions.TrimBox.Right = ExtendedDimensions.TrimBox.Left + ImpositionHelper.PrintMarginLeft
                ExtendedDimensions.BleedBox.Width = ExtendedDimensions.MediaBox.Width + 2
                ExtendedDimensions.BleedBox.Height = ExtendedDimensions.MediaBox.Height + 2
                ExtendedDimensions.BleedBox.Left = ExtendedDimensions.MediaBox.Left - 1
                ExtendedDimensions.BleedBox.Top = ExtendedDimensions.MediaBox.Top - 1
                ExtendedDimensions.BleedBox.Right = ExtendedDimensions.MediaBox.Right + 1
                ExtendedDimensions.BleedBox.Bottom = ExtendedDimensions.MediaBox.Bottom + 1
                CurrentPage.Dimensions = ExtendedDimensions

                ipaSpine = New Merger.ImportedPageArea(Plik, NrStrony, 0, 0, 1)
                ipaSpine.Width = ImpositionHelper.ImageWidthMm
                ipaSpine.Height = ImpositionHelper.ImageHeightMm
                CurrentPage.Elements.Add(ipaSpine)

                d.Pages.Add(CurrentPage)
                ' Resets to the source file because the first half may have switched Plik to a
                ' rotated copy.
                Plik = PlikNazwa
                NrStrony = i
                SettingsFileWriter.TryReadPageGeometry(PlikNazwa, NrStrony, True)
                ProgressBar_Postep.Value = ImpositionHelper.PageCountText - NrStrony + 1
                ProgressBar_Postep.Text = Messages.txtStrona & " " & NrStrony & "   " & Messages.txtESC

                If SettingsFileWriter.PageRotation <> 0 Then
                    Plik = Form_PasekWykonaj.Wykonaj_plik_rotate(PlikNazwa, i)
                    NrStrony = 1
                    SettingsFileWriter.TryReadPageGeometry(Plik, 1, False)
                End If

                CurrentPage = New Page(ImpositionHelper.ImageWidthMm, ImpositionHelper.ImageHeightMm, 0)
                Wymiary = CurrentPage.Dimensions
                ExtendedDimensions = New ExtendedPageDimensions(Wymiary.Edge, Wymiary.Body)
                ExtendedDimensions.TrimBox.Width = ImpositionHelper.PrintMarginLeft
                ExtendedDimensions.TrimBox.Height = ImpositionHelper.PrintMarginRight
                ExtendedDimensions.TrimBox.Top = ImpositionHelper.FoldOffsetMm
                ExtendedDimensions.TrimBox.Bottom = ExtendedDimensions.TrimBox.Top + ImpositionHelper.PrintMarginRight
                ExtendedDimensions.TrimBox.Left = ImpositionHelper.RegistrationSizeMm
                ExtendedDimensions.TrimBox.Right = ExtendedDimensions.TrimBox.Left + ImpositionHelper.PrintMarginLeft
                ExtendedDimensions.BleedBox.Width = ExtendedDimensions.MediaBox.Width + 2
                ExtendedDimensions.BleedBox.Height = ExtendedDimensions.MediaBox.Height + 2
                ExtendedDimensions.BleedBox.Left = ExtendedDimensions.MediaBox.Left - 1
                ExtendedDimensions.BleedBox.Top = ExtendedDimensions.MediaBox.Top - 1
                ExtendedDimensions.BleedBox.Right = ExtendedDimensions.MediaBox.Right + 1
                ExtendedDimensions.BleedBox.Bottom = ExtendedDimensions.MediaBox.Bottom + 1
                CurrentPage.Dimensions = ExtendedDimensions

                ipaSpine = New Merger.ImportedPageArea(Plik, NrStrony, 0, 0, 1)
                ipaSpine.Width = ImpositionHelper.ImageWidthMm
                ipaSpine.Height = ImpositionHelper.ImageHeightMm
                CurrentPage.Elements.Add(ipaSpine)

                d.Pages.Add(CurrentPage)
            Next
        End If

        ' Author, title, subject and keywords come from Form_Opcje when filled in; each empty box
        ' falls back to the output file name.
        d.Producer = My.Settings.docProducer
        d.Creator = My.Settings.docCreator
        If Form_Opcje.TextBoxX_Autor.Text <> "" Then
            d.Author = Form_Opcje.TextBoxX_Autor.Text
        Else
            d.Author = System.IO.Path.GetFileNameWithoutExtension(PlikNazwa) & SettingsFileWriter.PendingText & ".pdf"
        End If
        If Form_Opcje.TextBoxX_Tytul.Text <> "" Then
            d.Title = Form_Opcje.TextBoxX_Tytul.Text
        Else
            d.Title = System.IO.Path.GetFileNameWithoutExtension(PlikNazwa) & SettingsFileWriter.PendingText & ".pdf"
        End If
        If Form_Opcje.TextBoxX_Temat.Text <> "" Then
            d.Subject = Form_Opcje.TextBoxX_Temat.Text
        Else
            d.Subject = System.IO.Path.GetFileNameWithoutExtension(PlikNazwa) & SettingsFileWriter.PendingText & ".pdf"
        End If
        If Form_Opcje.TextBoxX_Keywords.Text <> "" Then
            d.Keywords = Form_Opcje.TextBoxX_Keywords.Text
        Else
            d.Keywords = System.IO.Path.GetFileNameWithoutExtension(PlikNazwa) & SettingsFileWriter.PendingText & ".pdf"
        End If
        ProgressBar_Postep.Text = Messages.txtCzekaj_zapisywanie_pliku & " . . ."

        Refresh()
        ' Saves to the same folder as the source as name plus suffix plus .pdf, the path
        ' Button_Tasuj_Click checked.
        d.Draw(System.IO.Path.GetDirectoryName(PlikNazwa) & "\" & System.IO.Path.GetFileNameWithoutExtension(PlikNazwa) & SettingsFileWriter.PendingText & ".pdf")

        ' Opens the source folder, then the new PDF, through the shell.
        Process.Start(System.IO.Path.GetDirectoryName(PlikNazwa), CStr(Me.TopMost))
        Process.Start(System.IO.Path.GetDirectoryName(PlikNazwa) & "\" & System.IO.Path.GetFileNameWithoutExtension(PlikNazwa) & SettingsFileWriter.PendingText & ".pdf")
        ' Deletes every PDF in the temp folder after saving; a missing folder is only logged to
        ' the console, while other errors are not caught here.
        Try
            Dim plikiTymczasowe As String() = System.IO.Directory.GetFiles(Temp_ImpozycjonerCz, "*.pdf")
            Dim m As Integer
            For m = 0 To plikiTymczasowe.Length - 1
                System.IO.File.Delete(plikiTymczasowe(m))
            Next
        Catch ioExc As System.IO.DirectoryNotFoundException
            Console.WriteLine(ioExc.Message)
        End Try
        ProgressBar_Postep.Value = 0
        ProgressBar_Postep.Text = ""
        ProgressBar_Postep.Visible = False
    End Sub

    ''' <summary>
    ''' ProcessInputFile returns an empty string when the file is not accepted; then the button text
    ''' is reset and Tasuj stays blocked by the empty-name check.
    ''' </summary>
    Private Sub Button_Otworz_Click(sender As Object, e As EventArgs) Handles Button_Otworz.Click
        If OpenFileDialog1.ShowDialog() = Forms.DialogResult.OK Then
            ' The page count shown and used by Tasuj is read from ImpositionHelper.PageCountText
            ' once this call has run.
            PlikNazwa = ImpositionHelper.ProcessInputFile(OpenFileDialog1.FileName, 0, False)
            IstniejePlikOpisu = False
            If PlikNazwa <> "" Then
                GroupPanel1.Text = Messages.txtPDF_przetwarzany & " " & ImpositionHelper.PageCountText & " " & Messages.txtStron.ToLower
                Button_Otworz.Text = SettingsFileWriter.ShortenMiddle(PlikNazwa, 48)
                IstniejePlikOpisu = True
            Else
                IstniejePlikOpisu = False
                Button_Otworz.Text = Messages.txtOtworz
            End If
        End If
    End Sub

    ''' <summary>
    ''' Showing or hiding the progress bar also docks TLP and starts or stops CP, so Tasuj only has
    ''' to toggle the bar's visibility.
    ''' </summary>
    Private Sub ProgressBar_Postep_VisibleChanged(sender As Object, e As EventArgs) Handles ProgressBar_Postep.VisibleChanged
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

    Private Sub Dodatkowe_Tasowacz_OK_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Button_Otworz.Focus()
    End Sub

    ''' <summary>
    ''' Only reachable by Escape while no run is active, since Tasuj clears CancelButton.
    ''' </summary>
    Private Sub ButtonX_Anuluj_Click(sender As Object, e As EventArgs) Handles ButtonX_Anuluj.Click
        Me.Close()
    End Sub

End Class
End Namespace
