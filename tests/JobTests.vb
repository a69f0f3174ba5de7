' Tools that need more than an input file first: the calendar's settings, the old overlayer's slots, the main window's job table.
Public Class JobTests
    <Fact>
    Public Sub KreatorK_AfterLoadingSettingsWritesAPageForEachMonth()
        WithTool("Dodatkowe_KreatorK",
            Sub(t)
                Dim d = Folder("kalendarz")
                ' Its load stops at the element menu's click (a hidden member name), so the user picks a year and a
                ' month and loads the settings before running.
                Assert.All(Raised, Sub(x) Assert.Contains("'17238'", Assert.IsType(Of MissingMemberException)(x).Message))
                Raised.Clear()
                Item(t, "Year2026Item").RaiseClick()
                Press(t, "m1")
                Pick(t, "ButtonX_Wczytaj", Path.Combine(DataHome, "88480") & "17090")
                Expect(AnswerFile(Path.Combine(d, "in", "kalendarz.pdf")))
                Dim out = Job(d, Sub() Press(t, "ButtonX_Wykonaj"))
                Assert.True(out.Count = 12, "outputs: " & String.Join(", ", out) & "; " & Dialogs())
                Assert.All(out, Sub(f) Assert.Equal({"296x144"}, Sizes(f)))
            End Sub)
    End Sub

    <Fact>
    Public Sub NakStary_LaysEachPageOnItsOwnSheet()
        WithTool("Dodatkowe_NakStary",
            Sub(t)
                Dim d = Folder("nakstary"), a = MakePdf(d, "a.pdf", 100, 100, 100, 100)
                Pick(t, "Button_O0", a)
                Expect(AnswerFile(Path.Combine(d, "in", "wynik.pdf")))
                Dim out = Job(d, Sub() Press(t, "ButtonX_Wykonaj"))
                Assert.True(out.Count = 2, "outputs: " & String.Join(", ", out) & "; " & Dialogs())
                Assert.All(out, Sub(f) Assert.Equal({"100x100"}, Sizes(f)))
            End Sub)
    End Sub

    <Fact>
    Public Sub Koryguj_WritesTheCorrectedCropIntoTheCurrentRow()
        Run(Sub()
                Dim g = MainWindow()
                Dim d = Folder("koryguj"), src = MakePdf(d, "a.pdf", 105, 148, 105, 148)
                Dim tab = LoadPdf(g, src)
                Seen.Clear() : Raised.Clear()
                Dim t = DefaultForm("Form_Koryguj")
                t.Show()
                Application.DoEvents()
                Try
                    C(t, "NUD_Crop_Hnl").Value = 4
                    Press(t, "ButtonX_Koryguj")
                    Assert.Equal(4.0, CDbl(tab.Item(12, tab.CurrentRow.Index).Value), 2)
                    Assert.Equal(DialogResult.OK, t.DialogResult)
                Finally
                    t.Close()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub Koryguj_WithTheNetSizeLockedAHorizontalMarginMovesTheOtherOne()
        Run(Sub()
                Dim g = MainWindow()
                Dim d = Folder("koryguj-blokada"), src = MakePdf(d, "a.pdf", 105, 148, 105, 148)
                LoadPdf(g, src)
                Dim t = DefaultForm("Form_Koryguj")
                t.Show()
                Application.DoEvents()
                Try
                    ' Unlocked, a 5 mm left margin narrows the net width to 100 of the page's 105.
                    C(t, "NUD_Crop_Hnl").Value = 5
                    Assert.Equal(100.0, CDbl(C(t, "NUD_HNetto").Value), 1)
                    ' Locked, the net width stays and the opposite margin takes up each change.
                    C(t, "sb_Blokada").Value = True
                    C(t, "NUD_Crop_Hnp").Value = 3
                    Assert.Equal({3.0, 2.0}, {CDbl(C(t, "NUD_Crop_Hnp").Value), CDbl(C(t, "NUD_Crop_Hnl").Value)})
                    C(t, "NUD_Crop_Hnl").Value = 4
                    Assert.Equal({4.0, 1.0}, {CDbl(C(t, "NUD_Crop_Hnl").Value), CDbl(C(t, "NUD_Crop_Hnp").Value)})
                    Assert.Equal(100.0, CDbl(C(t, "NUD_HNetto").Value), 1)
                Finally
                    t.Close()
                End Try
            End Sub)
    End Sub
End Class
