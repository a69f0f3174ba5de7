' Loads strip files from a folder and writes the program's settings files under BasePath.
' LoadStripFiles passes each matching file to ImpositionHelper.ProcessInputFile. For each accepted
' file it adds the name to a list box and fills four parallel ImpositionHelper arrays whose slot
' equals the item's 1-based list position. WriteSettingsFiles writes two four-line files when they
' are missing, empty or overwrite is set. It then fills a third file from a copy in a folder
' chosen by My.Settings.Zestaw, but only when that file is missing or empty.
Imports O2S.Components.PDF4NET.Graphics
Imports O2S.Components.PDF4NET
Imports O2S.Components.PDF4NET.Graphics.Shapes
Imports O2S.Components.PDF4NET.Annotations
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.ReportWriter.Data
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports O2S.Components.PDFRender4NET

Namespace SettingsExport
Partial Module SettingsFileWriter

    Public Sub LoadStripFiles()
        Cursor.Current = Cursors.WaitCursor
        ' The same BasePath-plus-lookup folder is concatenated again for processing and for the
        ' stored path, so all three must stay identical.
        Dim dir As New DirectoryInfo(BasePath & Resources2.StringTable.LookupText(185500))
        Dim fileList As FileInfo() = dir.GetFiles(Resources2.StringTable.LookupText(10230))

        ' With no matching files nothing is reset: the list box, arrays and progress bar keep
        ' their previous contents and only the cursor changes.
        If fileList.Length > 0 Then
            Form_Glowna.ProgressBar.Value = 0
            Form_Glowna.ProgressBar.Maximum = fileList.Length
            Form_Glowna.Label_nazwa.Text = Impozycjoner.Messages.txtTrwa_wczytywanie_paskow
            Znaczniki_Paski.ListBox1.Items.Clear()

            ' ReDim without Preserve discards old entries. The second sizing gives Length+1 slots,
            ' so index 0 is never filled; for 3 files with 2 accepted, slots 1 and 2 are set and
            ' slot 3 stays Nothing.
            ReDim Imposition.ImpositionHelper.TemplateLabelsA(0)
            ReDim Imposition.ImpositionHelper.TemplateLabelsB(0)
            ReDim Imposition.ImpositionHelper.TemplateLabelsC(0)
            ReDim Imposition.ImpositionHelper.TemplateLabelsD(0)

            ReDim Imposition.ImpositionHelper.TemplateLabelsA(fileList.Length)
            ReDim Imposition.ImpositionHelper.TemplateLabelsB(fileList.Length)
            ReDim Imposition.ImpositionHelper.TemplateLabelsC(fileList.Length)
            ReDim Imposition.ImpositionHelper.TemplateLabelsD(fileList.Length)

            ' The index follows the file's position in fileList and drives the progress bar. The
            ' array slot follows the file's position in the list box, so a rejected file uses none.
            Dim index As Integer = 1
            Dim fileItem As FileInfo
            For Each fileItem In fileList
                ' index runs from 1 to fileList.Length, so it never exceeds the Maximum set above;
                ' Refresh repaints the form between files.
                Form_Glowna.ProgressBar.Value = index
                Form_Glowna.Refresh()

                ' A non-empty result marks the file as accepted. ImageWidthMm, ImageHeightMm and
                ' ActiveTemplateKey are read right after this call, so they hold whatever this
                ' call left there.
                If Imposition.ImpositionHelper.ProcessInputFile(BasePath & Resources2.StringTable.LookupText(185500) & fileItem.Name, 1, False) <> "" Then
                    Znaczniki_Paski.ListBox1.Items.Add(fileItem.Name)
                    ' After Add, Items.Count equals the new item's index plus one, which makes the
                    ' array slot the 1-based list position.
                    Imposition.ImpositionHelper.TemplateLabelsA(Znaczniki_Paski.ListBox1.Items.Count) = BasePath & Resources2.StringTable.LookupText(185500) & fileItem.Name
                    Imposition.ImpositionHelper.TemplateLabelsB(Znaczniki_Paski.ListBox1.Items.Count) = Imposition.ImpositionHelper.ImageWidthMm
                    Imposition.ImpositionHelper.TemplateLabelsC(Znaczniki_Paski.ListBox1.Items.Count) = Imposition.ImpositionHelper.ImageHeightMm
                    Imposition.ImpositionHelper.TemplateLabelsD(Znaczniki_Paski.ListBox1.Items.Count) = Imposition.ImpositionHelper.ActiveTemplateKey
                End If
                index += 1
            Next

            If Znaczniki_Paski.ListBox1.Items.Count > 0 Then
                ' Selecting the first entry when none is selected keeps SelectedIndex + 1 below
                ' pointing at a filled slot.
                If Znaczniki_Paski.ListBox1.SelectedIndex < 0 Then Znaczniki_Paski.ListBox1.SelectedIndex = 0
                ' Stored values are scaled by 0.35278 and rounded to one decimal; a stored width
                ' of 200 gives 70.556, shown as 70.6.
                Znaczniki_Paski.L7.Text = Impozycjoner.Messages.txtSzerokosc & Resources2.StringTable.LookupText(10486) & Math.Round(CSng(Imposition.ImpositionHelper.TemplateLabelsB(Znaczniki_Paski.ListBox1.SelectedIndex + 1) * 0.35278), 1) & Resources2.StringTable.LookupText(185514) & Impozycjoner.Messages.txtWysokosc & Resources2.StringTable.LookupText(10486) & Math.Round(CSng(Imposition.ImpositionHelper.TemplateLabelsC(Znaczniki_Paski.ListBox1.SelectedIndex + 1) * 0.35278), 1) & Resources2.StringTable.LookupText(47068) & Imposition.ImpositionHelper.TemplateLabelsD(Znaczniki_Paski.ListBox1.SelectedIndex + 1)
            End If

            ' The bar and label are cleared only after every file has been processed.
            Form_Glowna.ProgressBar.Value = 0
            Form_Glowna.Label_nazwa.Text = ""
        End If

        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' overwrite forces both four-line files to be rewritten; it has no effect on the copied third
    ''' file.
    ''' </summary>
    Public Sub WriteSettingsFiles(ByVal overwrite As Boolean)
        'zapis ustawien programu do plikow

        Dim isEmpty As Boolean = False

        If System.IO.File.Exists(BasePath & Resources2.StringTable.LookupText(185530)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & Resources2.StringTable.LookupText(185530)).Length = 0 Then
                isEmpty = True
            End If
        End If
        ' Or evaluates every operand; the file is written when it is missing, when overwrite is
        ' True, or when it has zero length.
        If System.IO.File.Exists(BasePath & Resources2.StringTable.LookupText(185530)) = False Or (System.IO.File.Exists(BasePath & Resources2.StringTable.LookupText(185530)) = True And overwrite = True) Or isEmpty = True Then
            Try
                Cursor.Current = Cursors.WaitCursor
                ' StreamWriter creates the file or truncates existing content before the four
                ' lines are written.
                Dim writer As StreamWriter = New StreamWriter(BasePath & Resources2.StringTable.LookupText(185530))
                writer.WriteLine(Resources2.StringTable.LookupText(185600))
                ' The version line is a lookup prefix, the major number, a separator, then the
                ' minor number; version 3.2 gives prefix, "3", separator, "2".
                writer.WriteLine(Resources2.StringTable.LookupText(185640) & My.Application.Info.Version.Major & Resources2.StringTable.LookupText(10574) & My.Application.Info.Version.Minor)
                writer.WriteLine(Resources2.StringTable.LookupText(185648))
                writer.WriteLine(Resources2.StringTable.LookupText(185726))

                writer.Close()
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                ' A failure only shows a dialog; the method continues with the second file.
                ShowMessageDialog(Impozycjoner.Messages.txtNie_mozna_zapisac_ustawien_do_pliku & Resources2.StringTable.LookupText(185816), Impozycjoner.Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "!"c)
            End Try
        End If

        ' Resetting isEmpty keeps the first file's zero-length state from forcing a rewrite of the
        ' second file.
        isEmpty = False

        If System.IO.File.Exists(BasePath & Resources2.StringTable.LookupText(185868)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & Resources2.StringTable.LookupText(185868)).Length = 0 Then
                isEmpty = True
            End If
        End If
        If System.IO.File.Exists(BasePath & Resources2.StringTable.LookupText(185868)) = False Or (System.IO.File.Exists(BasePath & Resources2.StringTable.LookupText(185868)) = True And overwrite = True) Or isEmpty = True Then
            Try
                Cursor.Current = Cursors.WaitCursor
                Dim writer2 As StreamWriter = New StreamWriter(BasePath & Resources2.StringTable.LookupText(185868))
                writer2.WriteLine(Resources2.StringTable.LookupText(185600))
                ' Only the second and third lines use different lookup texts from the first file.
                writer2.WriteLine(Resources2.StringTable.LookupText(47118) & My.Application.Info.Version.Major & Resources2.StringTable.LookupText(10574) & My.Application.Info.Version.Minor)
                writer2.WriteLine(Resources2.StringTable.LookupText(185938))
                writer2.WriteLine(Resources2.StringTable.LookupText(185726))

                writer2.Close()
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                ShowMessageDialog(Impozycjoner.Messages.txtNie_mozna_zapisac_ustawien_do_pliku & Resources2.StringTable.LookupText(185816), Impozycjoner.Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "!"c)
            End Try
        End If

        ' Here only a missing or zero-length file triggers the copy.
        Dim copyDefaults As Boolean = False

        If System.IO.File.Exists(BasePath & Resources2.StringTable.LookupText(96158)) Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & Resources2.StringTable.LookupText(96158)).Length = 0 Then
                copyDefaults = True
            End If
        End If
        If System.IO.File.Exists(BasePath & Resources2.StringTable.LookupText(96158)) = False Then
            copyDefaults = True
        End If
        If copyDefaults = True Then
            ' The source path is folder text, My.Settings.Zestaw and a suffix; if that source does
            ' not exist, nothing is copied and no message appears. Copy passes True so an existing
            ' empty target is replaced, and exceptions from it are not caught here.
            If System.IO.File.Exists(BasePath & Resources2.StringTable.LookupText(182692) & My.Settings.Zestaw & Resources2.StringTable.LookupText(182590)) Then
                'zapis bazowych nazw plikow, obiektow
                File.Copy(BasePath & Resources2.StringTable.LookupText(182692) & My.Settings.Zestaw & Resources2.StringTable.LookupText(182590), BasePath & Resources2.StringTable.LookupText(96158), True)
            End If
        End If
    End Sub

End Module
End Namespace
