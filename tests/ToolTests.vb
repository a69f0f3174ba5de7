' The extra PDF tools, each driven through its own window as a user would: pick the input file, set the options, press
' the run button; then the output PDF is read back with PDFsharp.
Public Class ToolTests

    ''' <summary>
    ''' The rotator's page size swap: each page comes out with its width and height exchanged, and a
    ''' range with a semicolon is refused before any file is written.
    ''' </summary>
    <Fact>
    Public Sub Obracacz_TurnsPagesBy90DegreesAndRefusesABadRange()
        WithTool("Dodatkowe_Obracacz_OK",
            Sub(t)
                Dim d = Folder("obracacz"), src = MakePdf(d, "a.pdf", 210, 297, 148, 210)
                Pick(t, "Button_Otworz", src)
                Dim menu = C(t, "RM")
                ' The rotate menu is not opened; its item is found by Name among the menu's items
                ' and its click is raised from code.
                CType(menu.Items, IEnumerable(Of Object)).First(Function(i) i.Name = "dziewieczero").RaiseClick()
                Dim out = Only(Job(d, Sub() Press(t, "Button_Obroc")))
                ' A turn by 90 degrees swaps each page's sides: 210x297 becomes 297x210 and
                ' 148x210 becomes 210x148, in the source order.
                Assert.Equal({"297x210", "210x148"}, Sizes(out))
                C(t, "SB_ZakresStron").Value = True
                ' The range box is switched on, so the typed text is read; "1;2" holds a character
                ' the rotator does not accept.
                C(t, "TextBox_Zakres").Text = "1;2"
                Assert.Empty(Job(d, Sub() Press(t, "Button_Obroc")))
                ' The refusal message carries the offending character after its text key, so the
                ' check also proves which character was found.
                Assert.Contains("txtNiedozwolony_znak_w_definicji_zakresu ;", Dialogs())
            End Sub)
    End Sub

    <Fact>
    Public Sub Tasowacz_ReversesPagesOrLeavesAndRefusesOddCounts()
        WithTool("Dodatkowe_Tasowacz_OK",
            Sub(t)
                ' Three pages of different widths make the order easy to read back: 100, 150 and
                ' 200 mm wide.
                Dim d = Folder("tasowacz"), src = MakePdf(d, "a.pdf", 100, 200, 150, 200, 200, 200)
                Pick(t, "Button_Otworz", src)
                ' Plain shuffling reverses the page order: 100, 150, 200 comes out as 200, 150,
                ' 100.
                Assert.Equal({"200x200", "150x200", "100x200"}, Sizes(Only(Job(d, Sub() Press(t, "Button_Tasuj")))))
                ' Leaf mode keeps each leaf's two pages together and needs an even page count.
                Dim leaves = MakePdf(d, "b.pdf", 100, 200, 110, 200, 120, 200, 130, 200)
                C(t, "SB_TasowanieKartek").Value = True
                Pick(t, "Button_Otworz", leaves)
                ' With four pages the leaves are (100,110) and (120,130); the leaves are reversed
                ' while each pair keeps its inner order, giving 120, 130, 100, 110.
                Assert.Equal({"120x200", "130x200", "100x200", "110x200"}, Sizes(Only(Job(d, Sub() Press(t, "Button_Tasuj")))))
                ' Leaf mode is still on from above, so the three-page file is an odd count and the
                ' run writes nothing.
                Pick(t, "Button_Otworz", src)
                Assert.Empty(Job(d, Sub() Press(t, "Button_Tasuj")))
                Assert.Contains("txtTasowacz_blad2", Dialogs())
            End Sub)
    End Sub

    <Fact>
    Public Sub Rozcinacz_CutsEachPageIntoColumnsButNotIntoOnePiece()
        WithTool("Dodatkowe_Rozcinacz_OK",
            Sub(t)
                ' The two pages halve to different widths, so the output order shows that each
                ' page is cut before the next.
                Dim d = Folder("rozcinacz"), src = MakePdf(d, "a.pdf", 200, 300, 100, 150)
                Pick(t, "Button_Otworz", src)
                C(t, "czesci_w_kolumnach").Value = 2
                C(t, "czesci_w_wierszach").Value = 1
                Dim out = Job(d, Sub() Press(t, "Button_Rozetnij"))
                ' Two columns and one row cut each page into two pieces, each a file of one page:
                ' 200x300 gives two 100x300 pieces, and 100x150 gives two 50x150.
                Assert.Equal({"100x300", "100x300", "50x150", "50x150"}, out.Select(Function(f) Sizes(f).Single()).ToArray())
                C(t, "czesci_w_kolumnach").Value = 1
                ' One column by one row would give the page back whole, so the cutter refuses it
                ' and writes no file.
                Assert.Empty(Job(d, Sub() Press(t, "Button_Rozetnij")))
                Assert.Contains("txtRozcinanie_bez_sensu", Dialogs())
            End Sub)
    End Sub

    <Fact>
    Public Sub Scalacz_JoinsTwoFilesInOrderWithPageRanges()
        WithTool("Dodatkowe_Scalacz_OK",
            Sub(t)
                Dim d = Folder("scalacz")
                Dim a = MakePdf(d, "a.pdf", 210, 297, 148, 210), b = MakePdf(d, "b.pdf", 105, 148, 100, 100)
                Pick(t, "Button_Otworz1", a)
                ' With only the first slot filled, the join is refused and asks for two files.
                Assert.Empty(Job(d, Sub() Press(t, "Button_Polacz")))
                Assert.Contains("txtWybierz_2_pliki", Dialogs())
                Pick(t, "Button_Otworz2", b)
                C(t, "SB_ZakresStron2").Value = True
                ' Only the second slot's range is on: all of a.pdf is kept, and of b.pdf only page
                ' 2 (100x100) follows it.
                C(t, "TextBox_Zakres2").Text = "2"
                Dim out = Only(Job(d, Sub() Press(t, "Button_Polacz")))
                Assert.Equal({"210x297", "148x210", "100x100"}, Sizes(out))
            End Sub)
    End Sub

    <Fact>
    Public Sub Skalowacz_ScalesPagesByPercent()
        WithTool("Dodatkowe_Skalowacz_OK",
            Sub(t)
                Dim d = Folder("skalowacz"), src = MakePdf(d, "a.pdf", 200, 300, 100, 100)
                Pick(t, "Button_Otworz", src)
                ' Percent scaling reads the two percentage boxes as the horizontal and vertical
                ' factors.
                C(t, "SB_SkalowanieProcentowe").Value = True
                C(t, "NUD_Hproc").Value = 50
                C(t, "NUD_Vproc").Value = 50
                Dim out = Only(Job(d, Sub() Press(t, "Button_Skaluj")))
                ' At 50% each way, 200x300 becomes 100x150 and 100x100 becomes 50x50.
                Assert.Equal({"100x150", "50x50"}, Sizes(out))
            End Sub)
    End Sub

    <Fact>
    Public Sub Spadododawacz_AddsBleedOnEverySide()
        WithTool("Dodatkowe_Spadododawacz_OK",
            Sub(t)
                Dim d = Folder("spady"), src = MakePdf(d, "a.pdf", 210, 297, 100, 100)
                Pick(t, "ButtonX_Otworz", src)
                ' A 3 mm bleed is added on each of the four sides, so each dimension grows by 6
                ' mm.
                C(t, "NUD_Spad").Value = 3
                Dim out = Only(Job(d, Sub() Press(t, "Button_DodajSpady")))
                ' 210 + 2 x 3 = 216 and 297 + 2 x 3 = 303; the 100 mm square grows to 106 mm.
                Assert.Equal({"216x303", "106x106"}, Sizes(out))
            End Sub)
    End Sub

    <Fact>
    Public Sub Spadododawacz_StopsWhenTheOutputFileIsTaken()
        WithTool("Dodatkowe_Spadododawacz_OK",
            Sub(t)
                Dim d = Folder("spady-zajety"), src = MakePdf(d, "a.pdf", 210, 297, 100, 100)
                ' The source is loaded into the main window's list too, so the list has a row
                ' whose path cell can be set below.
                Dim list = LoadPdf(MainWindow(), src)
                Pick(t, "ButtonX_Otworz", src)
                ' The main window's list holds a file by the output's name, so the run reports it taken and stops.
                list.Item(6, 0).Value = Path.GetDirectoryName(src) & "\" & "a" & C(DefaultForm("Dodatkowe_Opcje"), "tb_Spadododawacz").Text & ".PDF"
                ' Nothing is written, so the run stopped before it saved its output.
                Assert.Empty(Job(d, Sub() Press(t, "Button_DodajSpady")))
                Assert.Contains("txtProgram_probuje_utworzyc_plik", Dialogs())
            End Sub)
    End Sub

    <Fact>
    Public Sub Przekladacz_InterleavesInsertPages()
        WithTool("Dodatkowe_Przekladacz",
            Sub(t)
                Dim d = Folder("przekladacz")
                ' The main file has one page more than the insert, so the last main page has no
                ' insert after it.
                Dim main = MakePdf(d, "a.pdf", 100, 100, 100, 100, 100, 100), insert = MakePdf(d, "b.pdf", 50, 50, 60, 60)
                Pick(t, "Button_Otworz1", main)
                Pick(t, "Button_Otworz2", insert)
                Dim out = Only(Job(d, Sub() Press(t, "Button_Przeloz")))
                ' Main and insert pages alternate, each insert after the main page of the same
                ' number; after the two inserts run out, the third main page closes the file.
                Assert.Equal({"100x100", "50x50", "100x100", "60x60", "100x100"}, Sizes(out))
            End Sub)
    End Sub

    <Fact>
    Public Sub Wydzielacz_ExtractsARangeAndSplitsEvenFromOddPages()
        WithTool("Dodatkowe_Wydzielacz_OK",
            Sub(t)
                Dim d = Folder("wydzielacz"), src = MakePdf(d, "a.pdf", 100, 100, 110, 110, 120, 120, 130, 130)
                Pick(t, "Button_Otworz", src)
                ' With the range switch left off, the range box is still read by the extract
                ' button.
                C(t, "TextBox_Zakres").Text = "2-3"
                ' Each output file is reduced to its page sizes joined by spaces, so a whole file
                ' can be matched as one string.
                Dim out = Job(d, Sub() Press(t, "ButtonX_Wydziel")).Select(Function(f) String.Join(" ", Sizes(f)))
                ' Pages 2 and 3 of the range come out together in one file: 110x110 then 120x120.
                Assert.Contains("110x110 120x120", out)
                out = Job(d, Sub() Press(t, "ButtonX_WydzielParzyste")).Select(Function(f) String.Join(" ", Sizes(f))).ToList()
                ' Splitting even from odd pages writes two files: pages 2 and 4 in one and pages 1
                ' and 3 in the other.
                Assert.Contains("110x110 130x130", out)
                Assert.Contains("100x100 120x120", out)
            End Sub)
    End Sub

    <Fact>
    Public Sub Wydzielacz2_SplitsIntoFilesOfGivenLength()
        WithTool("Dodatkowe_Wydzielacz2_OK",
            Sub(t)
                Dim d = Folder("wydzielacz2"), src = MakePdf(d, "a.pdf", 100, 100, 110, 110, 120, 120, 130, 130, 140, 140)
                ' The page count per file is set before the file is opened.
                C(t, "II_StronWPliku").Value = 2
                Pick(t, "Button_Otworz", src)
                Dim out = Job(d, Sub() Press(t, "ButtonX_Wydziel"))
                ' Five pages in files of two give 2 + 2 + 1: the last file holds the single
                ' remaining page, 140x140.
                Assert.Equal({"100x100 110x110", "120x120 130x130", "140x140"}, out.Select(Function(f) String.Join(" ", Sizes(f))).ToArray())
            End Sub)
    End Sub

    <Fact>
    Public Sub QR_MakesOneCodePagePerLine()
        WithTool("Dodatkowe_QR",
            Sub(t)
                ' Each line of the text file becomes one code, so the three lines should give
                ' three pages.
                Dim d = Folder("qr"), codes = Path.Combine(d, "in", "kody.txt")
                File.WriteAllLines(codes, {"A-1", "B-22", "C-333"})
                Pick(t, "Button_Otworz1", codes)
                ' The preview drawing is captured before the run, to be compared after a later
                ' redraw.
                Dim preview = SettingsExport.SettingsFileWriter.BasePath & "0.pdf", shown = Drawn(preview)
                Job(d, Sub() Press(t, "ButtonX_Wykonaj"))
                ' A later redraw of the preview still shows the first code.
                C(t, "nud_SzerokoscKodu").Value = 2
                ' Changing the width and setting it back forces a redraw of the preview at its
                ' original width.
                C(t, "nud_SzerokoscKodu").Value = 1
                Assert.Equal(shown, Drawn(preview))
                ' The result is written beside the text file, named after it with "-wynik".
                Dim result = Path.Combine(d, "in", "kody-wynik.pdf")
                Assert.True(File.Exists(result), Dialogs())
                Using doc = PdfSharp.Pdf.IO.PdfReader.Open(result, PdfSharp.Pdf.IO.PdfDocumentOpenMode.Import)
                    Assert.Equal(3, doc.PageCount)
                    Assert.All(doc.Pages.Cast(Of PdfSharp.Pdf.PdfPage), Sub(p)
                                                                          ' Each code page is square: width and height agree
                                                                          ' to one decimal place of a point.
                                                                          Assert.Equal(p.Width.Point, p.Height.Point, 1)
                                                                          Assert.True(p.Annotations.Count > 0 OrElse p.Contents.Elements.Count > 0)
                                                                      End Sub)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub GeneratorPdfZBitmap_MakesAPagePerBitmapAtItsResolution()
        WithTool("Generator_PDF_z_Bitmap",
            Sub(t)
                Dim d = Folder("bitmapy"), picture = Path.Combine(d, "in", "a.png")
                ' A blank 300 x 600 pixel bitmap is enough, since only the page size is checked.
                Using b As New Drawing.Bitmap(300, 600)
                    b.Save(picture, Drawing.Imaging.ImageFormat.Png)
                End Using
                C(t, "PNG").Value = False
                C(t, "SB_Rozdzielczosc").Value = True
                C(t, "II_Rozdzielczosc").Value = 150
                ' The open button asks for a folder, and the expected answer is the folder holding
                ' the bitmap.
                Expect(AnswerFolder(Path.Combine(d, "in")))
                Assert.True(Press(t, "Button_Otworz"))
                Press(t, "ButtonX_Wykonaj")
                ' The output is written beside the bitmap, as its full path plus ".pdf".
                Dim result = Path.GetFullPath(picture) & ".pdf"
                Assert.True(File.Exists(result), Dialogs())
                ' At 150 dpi the 300 pixels are 2 inches, 50.8 mm, read as 51; the 600 pixels are
                ' 4 inches, 101.6 mm, read as 102.
                Assert.Equal({"51x102"}, Sizes(result))
                ' The progress bar's range is the one included file, counted once.
                Assert.Equal(1, CType(C(t, "ProgressBar_Postep"), DevComponents.DotNetBar.Controls.ProgressBarX).Maximum)
                ' The output lies in the input folder, so it is removed and a later run does not
                ' find it there.
                File.Delete(result)
            End Sub)
    End Sub

    <Fact>
    Public Sub GeneratorZmiennejTekstowej_MakesAPagePerLineSizedToItsText()
        WithTool("Generator_Zmiennej_Tekstowej",
            Sub(t)
                Dim d = Folder("tekst"), lines = Path.Combine(d, "in", "numery.txt")
                ' The long line of twelve wide letters sits between two one-character lines, so
                ' its page can be compared with a short one.
                File.WriteAllLines(lines, {"1", "WWWWWWWWWWWW", "2"})
                Expect(AnswerFile(lines))
                Dim out = Only(Job(d, Sub() Press(t, "ButtonX_Wykonaj")))
                Using doc = PdfSharp.Pdf.IO.PdfReader.Open(out, PdfSharp.Pdf.IO.PdfDocumentOpenMode.Import)
                    Assert.Equal(3, doc.PageCount)
                    ' The page is sized to its text: the long line's page is more than 20 points
                    ' wider than the "1" page, while the heights agree to one decimal place.
                    Assert.True(doc.Pages(1).Width.Point > doc.Pages(0).Width.Point + 20)
                    Assert.Equal(doc.Pages(0).Height.Point, doc.Pages(1).Height.Point, 1)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub Falcownica_KeepsPagesWhileAddingFoldMarks()
        WithTool("Dodatkowe_Falcownica_OK",
            Sub(t)
                Dim d = Folder("falcownica"), src = MakePdf(d, "a.pdf", 210, 297, 148, 210)
                Pick(t, "Button_Otworz", src)
                Dim out = Only(Job(d, Sub() Press(t, "Button_Falcuj")))
                ' Fold marks do not change the page sizes, nor their order.
                Assert.Equal({"210x297", "148x210"}, Sizes(out))
            End Sub)
    End Sub

    <Fact>
    Public Sub Wypelniacz_WritesTheBasePageWithItsFill()
        WithTool("Dodatkowe_Wypelniacz",
            Sub(t)
                Dim d = Folder("wypelniacz"), base = MakePdf(d, "a.pdf", 300, 200), fill = MakePdf(d, "b.pdf", 100, 20)
                Pick(t, "btn_OpenFile0", base)
                Pick(t, "btn_OpenFile1", fill)
                Dim out = Only(Job(d, Sub() Press(t, "ButtonX_Wykonaj")))
                ' The output page has the base page's size; the 100x20 fill does not enlarge it.
                Assert.Equal({"300x200"}, Sizes(out))
                ' The 90 degree item turns the fill, so the page is drawn otherwise.
                Dim upright = Drawn(out)
                CType(C(t, "RM1").Items, IEnumerable(Of Object)).First(Function(i) i.Name = "K90_1").RaiseClick()
                ' Raising the 90 degree item from code turns the fill, so the page's content
                ' stream must differ from the upright run's.
                Assert.NotEqual(upright, Drawn(Only(Job(d, Sub() Press(t, "ButtonX_Wykonaj")))))
            End Sub)
    End Sub

    <Fact>
    Public Sub Ploterownica_FramesEachPageWithPlotterMarks()
        WithTool("Dodatkowe_Ploterownica",
            Sub(t)
                Dim d = Folder("ploterownica"), src = MakePdf(d, "a.pdf", 100, 100, 120, 120)
                Pick(t, "ButtonX_Otworz", src)
                Expect(AnswerFile(Path.Combine(d, "plot.pdf")))
                ' One framed file per page, named after the chosen name and the page number.
                Dim out = Job(d, Sub() Press(t, "ButtonX_Wykonaj"))
                ' Each of the two source pages gives its own framed file.
                Assert.Equal(2, out.Count)
                For Each page In {(out(0), 100), (out(1), 120)}
                    Dim sheet = Sizes(page.Item1).Single(), least = page.Item2
                    ' The plotter marks frame the page, so both sides of each output sheet exceed
                    ' the source page: each side of the 100x100 page's sheet is over 100 mm.
                    Assert.True(sheet.Split("x"c).All(Function(n) CInt(n) > least), sheet)
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub Oczkowator2_WritesThePageWithEyelets()
        WithTool("Dodatkowe_Oczkowator2",
            Sub(t)
                Dim d = Folder("oczkowator"), src = MakePdf(d, "a.pdf", 500, 300)
                Pick(t, "ButtonX_Otworz", src)
                Dim out = Job(d, Sub() Press(t, "ButtonX_Wykonaj"))
                ' The dialog text is shown if no file was written, so a refusal can be read from
                ' the failure.
                Assert.True(out.Count > 0, Dialogs())
                ' Every output file holds exactly one page.
                Assert.All(out, Sub(f) Assert.Single(Sizes(f)))
            End Sub)
    End Sub

    <Fact>
    Public Sub Oczkowator2_PreviewsTheGrossFrameAsItWritesIt()
        WithTool("Dodatkowe_Oczkowator2",
            Sub(t)
                Dim d = Folder("oczkowator-ramka"), src = MakePdf(d, "a.pdf", 500, 300)
                Pick(t, "ButtonX_Otworz", src)
                C(t, "nud_GruboscMarkera").Value = 2
                C(t, "sb_RamkaBrutto").Value = True
                ' The gross frame (its 1 mm line) is inset 2 mm on every side, in the preview as on the written page.
                Dim frame = Function(f As String) Text.RegularExpressions.Regex.Match(Drawn(f), "[-\d.]+ [-\d.]+ cm\s+2\.835 w[^h]*h S").Value
                ' The preview is read from the temporary file under the settings folder before the
                ' run writes its page.
                Dim preview = frame(Path.Combine(SettingsExport.SettingsFileWriter.BasePath, "tmpPDF.pdf"))
                Dim written = frame(Only(Job(d, Sub() Press(t, "ButtonX_Wykonaj"))))
                ' The written frame must be found first, so the equality below cannot pass on two
                ' empty matches.
                Assert.NotEqual("", written)
                Assert.Equal(written, preview)
            End Sub)
    End Sub

    <Fact>
    Public Sub Nakladacz_LaysTheOverlayOnEveryBasePage()
        WithTool("Dodatkowe_Nakladacz",
            Sub(t)
                Dim d = Folder("nakladacz"), base = MakePdf(d, "a.pdf", 200, 200, 200, 200), overlay = MakePdf(d, "b.pdf", 50, 50)
                Pick(t, "ButtonX_OtworzPodklad", base)
                Pick(t, "Button_O0", overlay)
                Expect(AnswerFile(Path.Combine(d, "wynik.pdf")))
                Dim out = Job(d, Sub() Press(t, "ButtonX_Wykonaj"))
                ' The two 200x200 base pages stay together in one file, at the base size; the
                ' 50x50 overlay does not change it.
                Assert.Contains("200x200 200x200", out.Select(Function(f) String.Join(" ", Sizes(f))))
            End Sub)
    End Sub

    <Fact>
    Public Sub NakStary_GivesTheWindowBackWhenAnOutputFileIsTaken()
        WithTool("Dodatkowe_NakStary",
            Sub(t)
                Dim d = Folder("nakstary"), src = MakePdf(d, "a.pdf", 100, 100, 100, 100)
                Dim list = LoadPdf(MainWindow(), src), name = "wynik" & C(DefaultForm("Dodatkowe_Opcje"), "tb_Nakladacz").Text
                Pick(t, "Button_O0", src)
                ' Merging is on, so the run writes per-sheet files and then a merged one, and
                ' either name can be the taken one.
                C(t, "SB_Polacz").Value = True
                ' The main window's list holds a file by the first sheet's name, then by the merged file's name, so
                ' that step reports the file taken and the run stops there.
                For Each taken In {name & Resources2.StringTable.LookupText(26952) & "1", name}
                    ' Column 6 of the list's first row is given the path the run is about to
                    ' write.
                    list.Item(6, 0).Value = d & Resources2.StringTable.LookupText(10526) & taken & Resources2.StringTable.LookupText(10686)
                    ' Each pass starts with Seen emptied, so a message from the previous pass
                    ' cannot satisfy this pass's check.
                    Seen.Clear()
                    Expect(AnswerFile(Path.Combine(d, "wynik")))
                    Job(d, Sub() Press(t, "ButtonX_Wykonaj"))
                    Assert.Contains("txtProgram_probuje_utworzyc_plik", Dialogs())
                    ' After the refusal the window is handed back: the progress bar is hidden, the
                    ' cursor is the default one and the cancel button is restored.
                    Assert.False(CType(C(t, "ProgressBar_Postep"), Control).Visible)
                    Assert.Equal(Cursors.Default, t.Cursor)
                    Assert.Same(C(t, "ButtonX_Anuluj"), t.CancelButton)
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub Powielacz_RepeatsOnlyPagesInRange()
        WithTool("Dodatkowe_Powielacz",
            Sub(t)
                Dim d = Folder("powielacz-zakres"), src = MakePdf(d, "a.pdf", 100, 100, 200, 200, 150, 150)
                Pick(t, "Button_Otworz", src)
                ' A count of 2 repeats each page in range twice.
                C(t, "nud_LicznikPowielen").Value = 2
                C(t, "SB_ZakresStron").Value = True
                C(t, "TextBox_Zakres").Text = "2-3"
                Dim out = Only(Job(d, Sub() Press(t, "Button_Obroc")))
                ' Page 1 is outside the range "2-3" and appears once; pages 2 and 3 appear twice
                ' each, giving 1 + 2 + 2 = 5 pages.
                Assert.Equal({"100x100", "200x200", "200x200", "150x150", "150x150"}, Sizes(out))
            End Sub)
    End Sub

    <Fact>
    Public Sub Powielacz_RefusesARangeSegmentThatIsNoNumber()
        WithTool("Dodatkowe_Powielacz",
            Sub(t)
                Dim d = Folder("zakres-bledny"), src = MakePdf(d, "a.pdf", 100, 100, 200, 200, 150, 150)
                Pick(t, "Button_Otworz", src)
                C(t, "SB_ZakresStron").Value = True
                ' A lone dash and a semicolon pass the box's character check; each is refused with the range message.
                For Each typed In {"-", "2;3"}
                    Seen.Clear()
                    C(t, "TextBox_Zakres").Text = typed
                    Assert.Empty(Job(d, Sub() Press(t, "Button_Obroc")))
                    ' The refusal message names the whole typed range after its text key.
                    Assert.Contains("txtBledna_wartosc_w_definicji_zakresu_stron " & typed, Dialogs())
                Next
            End Sub)
    End Sub

    ''' <summary>What the first page of a PDF draws: its content streams as text.</summary>
    Friend Shared Function Drawn(file As String) As String
        ' Import mode is enough for reading the page's content streams.
        Using doc = PdfSharp.Pdf.IO.PdfReader.Open(file, PdfSharp.Pdf.IO.PdfDocumentOpenMode.Import)
            ' Each content element is a reference to a stream; its unfiltered bytes are read as
            ' ASCII and joined, so the PDF drawing operators can be matched as text by this class
            ' and by the page tests.
            Return String.Concat(doc.Pages(0).Contents.Elements.Select(Function(r) Text.Encoding.ASCII.GetString(CType(CType(r, PdfSharp.Pdf.Advanced.PdfReference).Value, PdfSharp.Pdf.PdfDictionary).Stream.UnfilteredValue)))
        End Using
    End Function
End Class
