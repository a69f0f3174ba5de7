' Prepares and validates two PDF files under BasePath whose first-page sizes are stored in the
' ImpositionHelper sheet fields. Each check creates its file only when it is missing, then opens
' it with the DynamicPDF Merger library. Three failure cases each show a warning, set the check's
' flag False and return: a password, a non-positive dimension, or a load error whose message
' starts with "pdf file". Each method sets its flag True before the checks begin. Any other
' exception is caught without a message and leaves that flag True. CheckSecondaryTemplate repeats
' CheckPrimaryTemplate step for step, with other fields and another flag.
Imports System.IO
Imports System.Drawing.Printing
Imports Imposition
Imports Impozycjoner.Messages

Namespace SettingsExport
Partial Module SettingsFileWriter

    '.............................. Wczytanie makiet z katalogu ...............................

    ''' <summary>
    ''' Makes sure the strip SaveSidebarDocument writes exists and can be read, then stores its
    ''' first page width and height in SheetLeftMm and SheetRightMm. ShowCropMarks ends False if
    ''' the file is missing, password-protected, or has no usable size.
    ''' </summary>
    Sub CheckPrimaryTemplate()

        ' Neither method restores the cursor.
        Cursor.Current = Cursors.WaitCursor

        ' A failed folder creation only warns. The method goes on, and the File.Exists test below
        ' decides the outcome.
        Try
            If Not Directory.Exists(BasePath & "\wwwPDF\") Then

                Directory.CreateDirectory(BasePath & "\wwwPDF\")

            End If

        Catch ex As Exception

            ShowMessageDialog(txtNie_mozna_utworzyc_folderu & "wwwPDF", txtOstrzezenie, "", "", "", "!"c)

        End Try

        Try
            ' An existing file is kept as it is; only a missing one leads to SaveSidebarDocument
            ' being called.
            If Not System.IO.File.Exists(BasePath & Resources2.StringTable.LookupText(118634)) Then

                SaveSidebarDocument()

            End If

        Catch ex As Exception

            ShowMessageDialog(txtNie_mozna_utworzyc_pliku & "pusta.pdf", txtOstrzezenie, "", "", "", "!"c)

        End Try

        ' Preset True, so any exception the outer catch does not recognise leaves ShowCropMarks
        ' enabled.
        ImpositionHelper.ShowCropMarks = True
        ' Plik pusta has was created in BEFORE


        If System.IO.File.Exists(BasePath & Resources2.StringTable.LookupText(118634)) Then

            Try

                Dim pdfDoc As New ceTe.DynamicPDF.Merger.PdfDocument(BasePath & Resources2.StringTable.LookupText(118634))
                ' read file to see if it password protected

                Try


                    ' Only an exception from this read matters; the count itself is unused. Any
                    ' exception other than the exact password message is dropped, and the method
                    ' goes on to import page 1.
                    Dim pageCount = pdfDoc.Pages.Count

                Catch ceer As Exception

                    ' Exact, case-sensitive comparison with the library's message text.
                    If ceer.Message = "A password is required" Then

                        ShowMessageDialog(Impozycjoner.Messages.txtPlik & " """ & BasePath &
                                  "\wwwPDF\pusta.pdf"" " & txt_Plik_zabezpieczony1, txtOstrzezenie, "", "", "", "!"c)

                        ImpositionHelper.ShowCropMarks = False

                        pdfDoc = Nothing

                        Exit Sub

                    End If

                End Try

                ' Page 1 is opened again from the path, separately from pdfDoc.
                Dim importedPage1 As ceTe.DynamicPDF.Page =
                        New ceTe.DynamicPDF.Merger.ImportedPage(BasePath & Resources2.StringTable.LookupText(118634), 1)

                ' Metoda 1
                ImpositionHelper.SheetLeftMm = CType(importedPage1.Dimensions, ceTe.DynamicPDF.AreaDimensions).Width
                ' Width and height are taken as AreaDimensions gives them. If either is zero or
                ' negative, the guard below rejects the file.
                ImpositionHelper.SheetRightMm = CType(importedPage1.Dimensions, ceTe.DynamicPDF.AreaDimensions).Height

                ' end Metoda 1

                If ImpositionHelper.SheetLeftMm <= 0 Or
                   ImpositionHelper.SheetRightMm <= 0 Then

                    ShowMessageDialog(Impozycjoner.Messages.txtPlik & " """ & BasePath &
                              "\wwwPDF\pusta.pdf"" " & txt_Nie_mozna_ustalic_rozmiaru1, txtOstrzezenie, "", "", "", "!"c)

                    ImpositionHelper.ShowCropMarks = False

                    pdfDoc = Nothing

                    Exit Sub

                End If


                ' After the guard above both values are positive, so this always takes the True
                ' branch.
                If ImpositionHelper.SheetLeftMm > 0 And
                   ImpositionHelper.SheetRightMm > 0 Then

                    ImpositionHelper.ShowCropMarks = True

                Else

                    ImpositionHelper.ShowCropMarks = False

                End If

            Catch ex As Exception

                ' Left takes at most 8 characters and ToLower makes the test case-insensitive, so
                ' a message beginning "PDF File" also matches. Other messages fall through with
                ' ShowCropMarks still True.
                If Left(ex.Message, 8).ToLower = "pdf file" Then

                    ShowMessageDialog(Impozycjoner.Messages.txtPlik & " """ & BasePath & "\wwwPDF\pusta.pdf"" " &
                              txt_Plik_uszkodzony1, txtOstrzezenie, "", "", "", "!"c)

                    ImpositionHelper.ShowCropMarks = False

                    Exit Sub

                End If

            End Try

        Else

            ' Reached when the file is still missing after the attempt to create it.
            ImpositionHelper.ShowCropMarks = False

        End If

    End Sub

    ''' <summary>
    ''' Runs the same checks as CheckPrimaryTemplate on the strip SaveFooterDocument writes. It
    ''' stores the first page size in SheetTopMm and SheetBottomMm and drives ShowFoldMarks. It does
    ''' not create the wwwPDF folder itself.
    ''' </summary>
    Sub CheckSecondaryTemplate()

        Cursor.Current = Cursors.WaitCursor

        Try
            ' Only a missing file leads to SaveFooterDocument. A failure there warns and falls
            ' through to the File.Exists test.
            If Not System.IO.File.Exists(BasePath & Resources2.StringTable.LookupText(118664)) Then

                SaveFooterDocument()

            End If

        Catch ex As Exception

            ShowMessageDialog(txtNie_mozna_utworzyc_pliku & "pusta_tnij.pdf", txtOstrzezenie, "", "", "", "!"c)

        End Try

        ' Preset True as in CheckPrimaryTemplate, so unrecognised exceptions leave ShowFoldMarks
        ' enabled.
        ImpositionHelper.ShowFoldMarks = True
        ' Plik pusta has was created in BEFORE


        If System.IO.File.Exists(BasePath & Resources2.StringTable.LookupText(118664)) Then

            Try

                Dim pdfDoc As New ceTe.DynamicPDF.Merger.PdfDocument(BasePath & Resources2.StringTable.LookupText(118664))
                ' read file to see if it password protected

                Try


                    ' Same password probe: only the exact message ends the method, and any other
                    ' read error is ignored.
                    Dim pageCount = pdfDoc.Pages.Count

                Catch ceer As Exception

                    If ceer.Message = "A password is required" Then

                        ShowMessageDialog(Impozycjoner.Messages.txtPlik & " """ & BasePath &
                                  "\wwwPDF\pusta_tnij.pdf"" " & txt_Plik_zabezpieczony1, txtOstrzezenie, "", "", "",
                                  "!"c)

                        ImpositionHelper.ShowFoldMarks = False

                        pdfDoc = Nothing

                        Exit Sub

                    End If

                End Try


                ' Page 1 is read again from the path rather than through pdfDoc.
                Dim importedPage1 As ceTe.DynamicPDF.Page =
                        New ceTe.DynamicPDF.Merger.ImportedPage(BasePath & Resources2.StringTable.LookupText(118664), 1)

                ' Metoda 1
                ImpositionHelper.SheetTopMm = CType(importedPage1.Dimensions, ceTe.DynamicPDF.AreaDimensions).Width
                ' If either dimension is zero or negative, the guard below warns and sets
                ' ShowFoldMarks False.
                ImpositionHelper.SheetBottomMm = CType(importedPage1.Dimensions, ceTe.DynamicPDF.AreaDimensions).Height

                ' end Metoda 1

                If ImpositionHelper.SheetTopMm <= 0 Or
                   ImpositionHelper.SheetBottomMm <= 0 Then

                    ShowMessageDialog(Impozycjoner.Messages.txtPlik & " """ & BasePath &
                              "\wwwPDF\pusta_tnij.pdf"" " & txt_Nie_mozna_ustalic_rozmiaru1, txtOstrzezenie, "", "",
                              "", "!"c)

                    ImpositionHelper.ShowFoldMarks = False

                    pdfDoc = Nothing

                    Exit Sub

                End If


                ' Always True at this point, given the guard above.
                If ImpositionHelper.SheetTopMm > 0 And ImpositionHelper.SheetBottomMm > 0 Then

                    ImpositionHelper.ShowFoldMarks = True

                Else

                    ImpositionHelper.ShowFoldMarks = False

                End If

            Catch ex As Exception

                ' Same prefix test as the primary check. Other load errors end the method with
                ' ShowFoldMarks still True.
                If Left(ex.Message, 8).ToLower = "pdf file" Then

                    ShowMessageDialog(Impozycjoner.Messages.txtPlik & " """ & BasePath & "\wwwPDF\pusta_tnij.pdf"" " &
                              txt_Plik_uszkodzony1, txtOstrzezenie, "", "", "", "!"c)

                    ImpositionHelper.ShowFoldMarks = False

                    Exit Sub

                End If

            End Try

        Else

            ' Reached when the file is still missing after the attempt to write it.
            ImpositionHelper.ShowFoldMarks = False

        End If

    End Sub


End Module
End Namespace
