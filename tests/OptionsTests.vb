' The program options and the tools' saved settings: what is saved comes back when it is read again.
Imports System.Linq

Public Class OptionsTests

    <Fact>
    Public Sub Options_SavedPaperAndAuthorComeBackAndCancelDropsEdits()
        Run(Sub() Keeping(
            Sub()
                Dim g = MainWindow(), opcje = DefaultForm("Form_Opcje")
                ' The offset paper list's first paper chosen; OK chooses it again after refilling the list.
                C(g, "CB_papier_I").SelectedIndex = 0
                ' OK saves a paper added on the paper sizes tab (the sixth) and the PDF author and version;
                ' a later Cancel drops its edits, reading the saved options back.
                For Each edit In {("Jan", "btn_OK"), ("Ewa", "btn_Anuluj")}
                    Expect(Function(f)
                               If f Is DefaultForm("Form_DodajPapier") Then
                                   C(f, "TB_Nazwa").Text = "RA2"
                                   C(f, "II_WymiarDluzszy").Value = 430
                                   C(f, "II_WymiarKrotszy").Value = 610
                                   C(f, "SB_DrukOffsetowy").Value = True
                                   Return Press(f, "btn_OK")
                               End If
                               If f IsNot opcje Then Return False
                               C(f, "SuperTabControl1").SelectedTabIndex = 5
                               If edit.Item2 = "btn_OK" Then
                                   Assert.True(Press(f, "ButtonX_DodajPapier"))
                                   C(f, "ChB_PdfVersion_14").Checked = True
                               End If
                               C(f, "TextBoxX_Autor").Text = edit.Item1
                               Return Press(f, edit.Item2)
                           End Function)
                    Item(g, "Button_Ustawienia").RaiseClick()
                    Assert.False(opcje.Visible, Dialogs())
                Next
                Dim grid = CType(C(opcje, "DGWX_RozmiaryPapierow"), DataGridView)
                Assert.Contains("RA2 430 610 True False", grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join(" ", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value))))
                Assert.Equal("Jan", C(opcje, "TextBoxX_Autor").Text)
                Assert.Equal(ceTe.DynamicPDF.PdfVersion.v1_4, ceTe.DynamicPDF.Document.DefaultPdfVersion)
                Assert.Contains("430" & Resources2.StringTable.LookupText(10634) & "610" & Resources2.StringTable.LookupText(60246) & "RA2", CType(C(g, "CB_papier_I").Items, IEnumerable).Cast(Of Object).Select(Function(i) i.ToString()))
            End Sub, "/Rozmiary_papierow.ini", "/Rozmiary_plyt.ini", "opcje.txt"))
    End Sub

    <Fact>
    Public Sub Tools_SavedSettingsComeBackWhenLoadedAgain()
        ' Eyelets and plotter marks: saved with the tool's save button, read again when the tool opens anew.
        WithTool("Dodatkowe_Oczkowator2",
            Sub(t) Keeping(
                Sub()
                    C(t, "nud_Top").Value = 25
                    C(t, "tb_Opis").Text = "opis"
                    Assert.True(Press(t, "ButtonX_Zapisz"))
                    t = Reopened(t)
                    Assert.Equal(25D, C(t, "nud_Top").Value)
                    Assert.Equal("opis", C(t, "tb_Opis").Text)
                    t.Close()
                End Sub, "/Ustawienia_Oczkowator.txt"))
        WithTool("Dodatkowe_Ploterownica",
            Sub(t) Keeping(
                Sub()
                    Press(t, "btn_MarkerC")
                    Press(t, "btn_Odd")
                    C(t, "nud_DlugoscMarkera").Value = 14
                    Assert.True(Press(t, "ButtonX2"))
                    t = Reopened(t)
                    Assert.True(C(t, "btn_MarkerC").Checked AndAlso C(t, "btn_Odd").Checked AndAlso Not C(t, "btn_MarkerA").Checked, Dialogs())
                    Assert.Equal(14D, C(t, "nud_DlugoscMarkera").Value)
                    t.Close()
                End Sub, Resources2.StringTable.LookupText(47004)))
        ' The calendar: its default settings loaded, then exported to a file of the user's and loaded back from it.
        WithTool("Dodatkowe_KreatorK",
            Sub(t)
                Raised.Clear()
                Dim d = Folder("kalendarz-ustawienia"), file = Path.Combine(d, "in", "k.txt")
                Item(t, "Year2026Item").RaiseClick()
                Press(t, "m1")
                Pick(t, "ButtonX_Wczytaj", SettingsExport.SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(17090))
                C(t, "nud_SzerArkusz").Value = 320
                Pick(t, "ButtonX_Zapisz", file)
                C(t, "nud_SzerArkusz").Value = 200
                Pick(t, "ButtonX_Wczytaj", file)
                Assert.True(320D = C(t, "nud_SzerArkusz").Value, Dialogs())
                ' The font list shows font names; a fractional size in the default settings is read as written when the tool opens anew.
                Assert.DoesNotContain(Path.DirectorySeparatorChar.ToString(), CStr(C(t, "cb_NameFont").Text))
                Keeping(Sub()
                            Dim defaults = SettingsExport.SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(17090), lines = IO.File.ReadAllLines(defaults)
                            lines(48) = "297.5" & lines(48).Substring(lines(48).IndexOf(" "c))
                            IO.File.WriteAllLines(defaults, lines)
                            t = Reopened(t)
                            Assert.All(Raised, Sub(x) Assert.Contains("'17238'", Assert.IsType(Of MissingMemberException)(x).Message))
                            Raised.Clear()
                            Assert.Equal(297.5D, C(t, "nud_SzerArkusz").Value)
                            t.Close()
                        End Sub, Resources2.StringTable.LookupText(17090))
            End Sub)
    End Sub

    <Fact>
    Public Sub ToolOptions_SuffixesKeepTheirLettersAndLoseTheListedSigns()
        Run(Sub()
                ' A suffix the tools' options save keeps its letters, y among them; signs such as < > | are taken out.
                Dim opcje As Object = DefaultForm("Dodatkowe_Opcje")
                Assert.Equal("_gotowy_wynik", opcje.StripForbiddenChars("_go<towy>_wynik|"))
            End Sub)
    End Sub

    <Fact>
    Public Sub FoldMarks_ListsSchemesAndKeepsSavedOnesAndLibraryColours()
        WithTool("Dodatkowe_Falcownica_OK",
            Sub(t) Keeping(
                Sub()
                    Dim keys = Function() CType(C(t, "ListaSchematow").Items, IEnumerable).Cast(Of Object).Select(Function(i) CStr(i.Key)).ToList()
                    ' Each of the default schemes is listed under its own name.
                    Assert.Equal({"HalfFold", "QuarterFold", "SixFolds"}, keys())
                    ' The colour button opens the picker, where the user adds a colour to the library.
                    Expect(Function(f)
                               If f.Name <> "Form_Kolor" Then Return False
                               Press(f, "ButtonX_ColorSpot")
                               Press(f, "ButtonX_Nowy")
                               C(f, "ComboBoxEx1").Text = "Zloto"
                               C(f, "nudM").Value = 25
                               C(f, "nudY").Value = 85
                               Assert.True(Press(f, "ButtonX_Zapisz"))
                               Return Press(f, "ButtonAnuluj")
                           End Function)
                    Assert.True(Press(t, "Button_KolorZnacznikaFalcu"))
                    SettingsExport.SettingsFileWriter.LoadColorDefinitions()
                    Assert.Equal("50,25,85,50", SettingsExport.SettingsFileWriter.ColorDefinitions("Zloto"))
                    Assert.Equal("100,0,0,0", SettingsExport.SettingsFileWriter.ColorDefinitions("Cyan"))
                    ' A scheme saved under a typed name is listed when the tool opens again, chosen there sets what it saved; deleted, it is gone.
                    C(t, "ListaSchematow").Text = "Ulotka DL"
                    C(t, "PZ1").Value = 99.0
                    Assert.True(Press(t, "ButtonX_Zapisz"))
                    t = Reopened(t)
                    C(t, "ListaSchematow").SelectedIndex = keys().IndexOf("Ulotka DL")
                    Assert.Equal(99.0, C(t, "PZ1").Value)
                    Assert.True(Press(t, "ButtonX_Usun"))
                    t = Reopened(t)
                    Assert.DoesNotContain("Ulotka DL", keys())
                    t.Close()
                End Sub, "Ustawienia_Schematy_falc.txt", "/KolorySymulacyjne.csv"))
    End Sub

    ''' <summary>Closes a tool and opens it anew, as the user does; its Load reads its saved settings.</summary>
    Private Shared Function Reopened(t As Form) As Form
        Dim name = t.GetType().Name
        t.Close()
        Dim again = DefaultForm(name)
        Assert.NotSame(t, again)
        again.Show()
        Application.DoEvents()
        Return again
    End Function

    ''' <summary>Runs body and puts the settings files BasePath + name back as they were, for the other tests that read them.</summary>
    Private Shared Sub Keeping(body As Action, ParamArray names As String())
        MainWindow()
        Dim files = names.Select(Function(n) SettingsExport.SettingsFileWriter.BasePath & n).ToList(), before = files.Select(Function(f) IO.File.ReadAllBytes(f)).ToList()
        Try
            body()
        Finally
            For i = 0 To files.Count - 1
                IO.File.WriteAllBytes(files(i), before(i))
            Next
        End Try
    End Sub
End Class
