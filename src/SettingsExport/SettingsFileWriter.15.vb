' Sets up the program's working files and folders, and loads its paper and disc size lists.
' WriteConfigFiles writes Format.txt and Formaty.txt under BasePath and restores szablonFormat.txt
' from a numbered template. PrepareFolders makes sure the Temp and Presety folders exist, then
' empties Temp. LoadPaperSizes2 fills PaperSizes from vvv.txt, and the two Fill routines copy rows
' from the Form_Opcje grids into Form_Glowna's combo boxes. ValidatePdfFile opens the PDF named by
' LookupText(118606) and stores its first page's size and the ShowBleedMarks flag in
' ImpositionHelper.
Imports System.IO

Namespace SettingsExport
Partial Module SettingsFileWriter
    Public Sub WriteConfigFiles(ByVal nadpisz As Boolean)
        ' Set when the file exists but has zero length, so an empty file is rewritten like a
        ' missing one.
        Dim pustyPlik As Boolean = False

        If IO.File.Exists(BasePath & "\Format.txt") Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & "\Format.txt").Length = 0 Then
                pustyPlik = True
            End If
        End If

        ' Rewrite when the file is missing, when nadpisz forces it, or when it exists but is empty.
        If IO.File.Exists(BasePath & "\Format.txt") = False Or (IO.File.Exists(BasePath & "\Format.txt") And nadpisz) Or pustyPlik Then
            ' The cursor is reset in both branches, so a failed write does not leave the wait
            ' cursor showing.
            Try
                Cursor.Current = Cursors.WaitCursor
                ' Opening a StreamWriter on a path creates the file or truncates an existing one,
                ' so a forced rewrite replaces the old content entirely.
                Using objWriter1 As New System.IO.StreamWriter(BasePath & "\Format.txt")
                    objWriter1.WriteLine("UWAGA: NIE WPROWADZAĆ ŻADNYCH ZMIAN W TYM PLIKU!")
                    ' The header holds the running application's major and minor version; for
                    ' example, major 2 and minor 5 give the line Format_2_5.
                    objWriter1.WriteLine("Format_" & CStr(My.Application.Info.Version.Major) & "_" & CStr(My.Application.Info.Version.Minor))
                    objWriter1.WriteLine("-----------------------------------")
                End Using
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                Cursor.Current = Cursors.Default
                ShowMessageDialog(Impozycjoner.Messages.txtNie_mozna_zapisac_ustawien_do_pliku & "\format.txt.", Impozycjoner.Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "!"c)
            End Try
        End If

        ' Reset so that the empty-file result for Format.txt does not carry over to Formaty.txt.
        pustyPlik = False
        If System.IO.File.Exists(BasePath & "\Formaty.txt") Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & "\Formaty.txt").Length = 0 Then
                pustyPlik = True
            End If
        End If


        ' Same rule as Format.txt: rewrite when missing, when nadpisz is set, or when empty.
        If System.IO.File.Exists(BasePath & "\Formaty.txt") = False Or (System.IO.File.Exists(BasePath & "\Formaty.txt") And nadpisz) Or pustyPlik Then
            Try
                Cursor.Current = Cursors.WaitCursor
                Using objWriter1 As New System.IO.StreamWriter(BasePath & "\Formaty.txt")
                    objWriter1.WriteLine("UWAGA: NIE WPROWADZAĆ ŻADNYCH ZMIAN W TYM PLIKU!")
                    objWriter1.WriteLine("Format_" & CStr(My.Application.Info.Version.Major) & "_" & CStr(My.Application.Info.Version.Minor))
                    objWriter1.WriteLine("-----------------------------------")
                End Using
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                Cursor.Current = Cursors.Default
                ShowMessageDialog(Impozycjoner.Messages.txtNie_mozna_zapisac_ustawien_do_pliku & "\formaty.txt.", Impozycjoner.Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "!"c)
            End Try
        End If


        Dim nowy As Boolean = False
        If System.IO.File.Exists(BasePath & "\szablonFormat.txt") Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & "\szablonFormat.txt").Length = 0 Then
                nowy = True
            End If
        End If

        If Not IO.File.Exists(BasePath & "\szablonFormat.txt") Then
            nowy = True
        End If
        ' The template is restored only when missing or empty, never because of nadpisz. With Zestaw 2
        ' the source is szablonFormat2.txt. If that file is missing, nothing is copied.
        If nowy Then
            If System.IO.File.Exists(BasePath & "\szablonFormat" & CStr(My.Settings.Zestaw) & ".txt") Then
                Try
                    ' The overwrite flag is needed because the target may already exist as an
                    ' empty file.
                    IO.File.Copy(BasePath & "\szablonFormat" & CStr(My.Settings.Zestaw) & ".txt", BasePath & "\szablonFormat.txt", True)
                Catch ex As Exception
                    ShowMessageDialog(Impozycjoner.Messages.txtNie_mozna_zapisac_ustawien_do_pliku & "\szablonFormat.txt.", Impozycjoner.Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "!"c)
                End Try
            End If
        End If
    End Sub

    Public Sub PrepareFolders()
        Try
            ' Temp sits under the startup folder, while Presety sits under BasePath.
            If System.IO.Directory.Exists(Application.StartupPath & "\Temp") = False Then System.IO.Directory.CreateDirectory(Application.StartupPath & "\Temp")
        Catch ex As Exception
            ShowMessageDialog(Impozycjoner.Messages.txtNie_mozna_utworzyc_folderu & "\Temp!", Impozycjoner.Messages.txtOstrzezenie, Resources2.StringTable.LookupText(10596), "", "", "!"c)
        End Try
        ' Each folder has its own Try, so failing to create Temp still lets Presety be tried.
        Try
            If System.IO.Directory.Exists(BasePath & "\Presety") = False Then System.IO.Directory.CreateDirectory(BasePath & "\Presety")
        Catch ex As Exception
            ShowMessageDialog(Impozycjoner.Messages.txtNie_mozna_utworzyc_folderu & "\Presety!", Impozycjoner.Messages.txtOstrzezenie, Resources2.StringTable.LookupText(10596), "", "", "!"c)
        End Try
        'kasowanie poprzednich plików
        Try
            ' GetFiles lists only files at the top level, so subfolders of Temp and their contents
            ' are left alone.
            For Each foundFile As String In System.IO.Directory.GetFiles(Application.StartupPath & "\Temp", "*.*")
                Try
                    ' A file that is locked or read-only is logged to the console and skipped, and
                    ' the loop goes on with the next file.
                    System.IO.File.Delete(foundFile)
                Catch ex2 As System.IO.IOException
                    System.Console.WriteLine(ex2.Message)
                Catch ex3 As System.UnauthorizedAccessException
                    System.Console.WriteLine(ex3.Message)
                End Try
            Next
        Catch ex1 As System.IO.DirectoryNotFoundException
            System.Console.WriteLine(ex1.Message)
        End Try
    End Sub

    Public Sub LoadPaperSizes2()
        ' The first line must hold the number of entries, followed by that many lines, each with a
        ' name and a value separated by whitespace.
        Using srglob As New System.IO.StreamReader(BasePath & "\vvv.txt")
        Dim n As Integer = 1
        Dim l As Integer = CInt(srglob.ReadLine())
        PaperSizes.Clear()
        ' The array is sized l + 1 and filled from index 1, so slot 0 stays unused; a count of 0
        ' skips the loop and leaves PaperSizes empty.
        Dim pltab(l) As String
        For n = 1 To l
            pltab(n) = srglob.ReadLine
            ' Split() with no arguments breaks on each whitespace character, so two spaces in a
            ' row make Fields(1) empty. A line "X Y" adds key X with value Y.
            Dim Fields As String() = pltab(n).Split()
            PaperSizes.Add(Fields(0), Fields(1))
        Next n
        End Using
    End Sub
    Public Sub FillPaperComboBoxes()
        '-----------------------lista papierów cyfrowych
        Dim sNazwa As String = ""
        ' Both lists are cleared first, so repeated calls do not add the rows twice.
        With My.Forms.Form_Glowna
            .CB_papier_I.Items.Clear()
            .CB_papier_cyfra.Items.Clear()
        End With
        ' These are the column indexes of the DGWX_RozmiaryPapierow grid.
        Const NazwaP = 0
        Const szerokosc = 1
        Const wysokosc = 2
        Const uzywany = 3
        Const uzywanyCyfra = 4
        Dim i As Integer = 0
        With My.Forms.Form_Opcje.DGWX_RozmiaryPapierow
            While i <= .RowCount - 1
                ' The label is width, separator text 10634, height, separator text 60246, and
                ' name; one row can appear in both lists.
                sNazwa = CStr(.Item(szerokosc, i).Value & Resources2.StringTable.LookupText(10634) & .Item(wysokosc, i).Value & Resources2.StringTable.LookupText(60246) & .Item(NazwaP, i).Value)
                ' Column 3 chooses the first list and column 4 the digital list. The two checks
                ' are independent.
                If .Item(uzywany, i).Value = True Then
                    My.Forms.Form_Glowna.CB_papier_I.Items.Add(sNazwa)
                End If
                If .Item(uzywanyCyfra, i).Value = True Then
                    My.Forms.Form_Glowna.CB_papier_cyfra.Items.Add(sNazwa)
                End If
                i = i + 1
            End While
        End With
        ' The temporary entry is added after all the rows, so it is always the last item in each
        ' list.
        My.Forms.Form_Glowna.CB_papier_I.Items.Add(Impozycjoner.Messages.txtTymczasowy)
        My.Forms.Form_Glowna.CB_papier_cyfra.Items.Add(Impozycjoner.Messages.txtTymczasowy)
    End Sub
    Public Sub FillDiscComboBox()
        '-----------------------lista płyt
        Dim sNazwa As String = ""
        ' The disc grid has the same layout as the paper grid, plus an orientation column and
        ' column 4.
        My.Forms.Form_Glowna.CB_plyty_I.Items.Clear()
        Const NazwaP = 0
        Const szerokosc = 1
        Const wysokosc = 2
        Const Orient = 3
        Const uzywanyYNN = 4
        Dim i As Integer = 0
        With My.Forms.Form_Opcje.DGWX_RozmiaryPlyt
            While i <= .RowCount - 1
                ' The label also carries the orientation and the column 4 value, each joined with
                ' separator text 60246.
                sNazwa = CStr(.Item(szerokosc, i).Value & Resources2.StringTable.LookupText(10634) & .Item(wysokosc, i).Value & Resources2.StringTable.LookupText(60246) & .Item(NazwaP, i).Value & Resources2.StringTable.LookupText(60246) & .Item(Orient, i).Value & Resources2.StringTable.LookupText(60246) & .Item(uzywanyYNN, i).Value)
                ' Rows whose name cell holds Nothing are left out of the list.
                If .Item(NazwaP, i).Value <> Nothing Then
                    My.Forms.Form_Glowna.CB_plyty_I.Items.Add(sNazwa)
                End If
                i = i + 1
            End While
        End With
        ' As with paper, the temporary entry always ends the disc list.
        My.Forms.Form_Glowna.CB_plyty_I.Items.Add(Impozycjoner.Messages.txtTymczasowy)
    End Sub
    Public Sub ValidatePdfFile()
        Cursor.Current = Cursors.WaitCursor

        Try
            If System.IO.File.Exists(BasePath & Resources2.StringTable.LookupText(118606)) = False Then
                ' A missing mark file is created first, so the check below has a file to open.
                SaveRegistrationMarkDocument()
            End If

        Catch ex As Exception
            ShowMessageDialog(Impozycjoner.Messages.txtNie_mozna_utworzyc_pliku & "Impozycja.pdf.", Impozycjoner.Messages.txtOstrzezenie, Resources2.StringTable.LookupText(10596), "", "", "!"c)

        End Try
        ' Starts as True. Each failing path below sets it back to False, and only a readable page
        ' with positive size keeps it True.
        Imposition.ImpositionHelper.ShowBleedMarks = True


        If System.IO.File.Exists(BasePath & Resources2.StringTable.LookupText(118606)) Then

            Try
                ' Opening the document is lazy enough that the encryption error shows up only when
                ' the page count is read.
                Dim pl As New ceTe.DynamicPDF.Merger.PdfDocument(BasePath & Resources2.StringTable.LookupText(118606))
                Try
                    Dim nn As Integer = pl.Pages.Count

                Catch ex1 As Exception
                    ' Only this exact message is handled. Any other error from reading the page
                    ' count is ignored, and the code goes on to import page 1.
                    If (ex1.Message = "Unable to open an encrypted PDF file.") Then
                        ShowMessageDialog(Impozycjoner.Messages.txtPlik & " " & BasePath & "\Impozycja.pdf " & Impozycjoner.Messages.txt_Plik_zabezpieczony1, Impozycjoner.Messages.txtOstrzezenie, Resources2.StringTable.LookupText(10596), "", "", "!"c)
                        Imposition.ImpositionHelper.ShowBleedMarks = False
                        pl = Nothing
                        Exit Sub
                    End If
                End Try

                ' The first page's dimensions are copied unchanged into PaperWidthMm and
                ' PaperHeightMm for use by ImpositionHelper.
                Dim page As ceTe.DynamicPDF.Page = New ceTe.DynamicPDF.Merger.ImportedPage(BasePath & Resources2.StringTable.LookupText(118606), 1)
                Imposition.ImpositionHelper.PaperWidthMm = page.Dimensions.Width
                Imposition.ImpositionHelper.PaperHeightMm = page.Dimensions.Height

                ' A size of zero or less in either direction cannot be used, so marks are turned
                ' off and the routine returns.
                If Imposition.ImpositionHelper.PaperWidthMm <= 0 Or Imposition.ImpositionHelper.PaperHeightMm <= 0 Then
                    ShowMessageDialog(Impozycjoner.Messages.txtPlik & " " & BasePath & "\Impozycja.pdf " & Impozycjoner.Messages.txt_Nie_mozna_ustalic_rozmiaru1, Impozycjoner.Messages.txtOstrzezenie, Resources2.StringTable.LookupText(10596), "", "", "!"c)
                    Imposition.ImpositionHelper.ShowBleedMarks = False
                    pl = Nothing
                    Exit Sub
                End If

                If Imposition.ImpositionHelper.PaperWidthMm > 0 And Imposition.ImpositionHelper.PaperHeightMm > 0 Then
                    Imposition.ImpositionHelper.ShowBleedMarks = True
                Else
                    Imposition.ImpositionHelper.ShowBleedMarks = False
                End If
            Catch ex As Exception
                ' Only messages starting with "invalid", in any case, are reported as a damaged
                ' file. Other errors are not reported, and ShowBleedMarks is turned off.
                If Left(ex.Message, 7).ToLower = "invalid" Then
                    ShowMessageDialog(Impozycjoner.Messages.txtPlik & " " & BasePath & "\Impozycja.pdf " & Impozycjoner.Messages.txt_Plik_uszkodzony1, Impozycjoner.Messages.txtOstrzezenie, Resources2.StringTable.LookupText(10596), "", "", "!"c)
                    Imposition.ImpositionHelper.ShowBleedMarks = False
                    Exit Sub
                End If
                Imposition.ImpositionHelper.ShowBleedMarks = False
            End Try

        Else
            ' With no mark file, even after the attempt to create it above, marks stay off.
            Imposition.ImpositionHelper.ShowBleedMarks = False
        End If
    End Sub
End Module
End Namespace
