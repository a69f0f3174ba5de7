' The program's start, its dialog helpers and a marks dialog's settings, through the program's own code.
Imports System.Linq

Public Class ProgramTests

    <Fact>
    Public Sub Start_MainWindowReadyAndSettingsWritten()
        Run(Sub()
                Dim g = MainWindow()
                Assert.True(g.Visible AndAlso StartLog.Count = 0, String.Join(vbLf, StartLog))
                Assert.False(Application.OpenForms.Cast(Of Form).Any(Function(f) f.Name = "SplashScreen1" AndAlso f.Visible), "splash still open")
                Assert.Equal(Path.Combine(DataHome, Resources2.StringTable.LookupText(88480)), Writer("BasePath"))
                Assert.StartsWith(";", File.ReadAllText(Writer("BasePath") & "/exactly.cfg"))
                Assert.True(File.Exists(Writer("BasePath") & Resources2.StringTable.LookupText(53286)))
            End Sub)
    End Sub

    <Fact>
    Public Sub Imposition_PlacesTwoPagesPerSheet()
        Run(Sub()
                Dim g = MainWindow()
                Dim d = Folder("impozycja"), src = MakePdf(d, "a.pdf", 105, 148, 105, 148, 105, 148, 105, 148)
                Item(g, "RibbonTabItem_IMPOZYCJONER").RaiseClick()
                C(g, "NUD_UzytkiKolumny").Value = 2
                C(g, "NUD_UzytkiWiersze").Value = 1
                Dim target = Path.Combine(d, "sheets.pdf")
                Expect(AnswerFile(src))
                Expect(Function(f) f.Name = "Form_KierunekWypelniania" AndAlso Press(f, "btn_OK"))
                Expect(AnswerFile(target))
                Dim out = Only(Job(d, Sub() Item(g, "Button_WykonajImpozycje_TrybTabelaKolejno").RaiseClick()))
                Dim sheets = Sizes(out)
                Assert.Equal(2, sheets.Length)
                Assert.All(sheets, Sub(s) Assert.True(CInt(s.Split("x"c)(0)) >= 210 OrElse CInt(s.Split("x"c)(1)) >= 210, s))
            End Sub)
    End Sub

    <Fact>
    Public Sub ShowMessageDialog_ReturnsThePressedButton()
        Run(Sub()
                Dim third As Boolean = True
                Expect(Function(f)
                           third = C(f, "ButtonX3").Visible
                           Return Press(f, "ButtonX2")
                       End Function)
                Assert.Equal(2, Writer("ShowMessageDialog", "?", "t", "Tak", "Nie", "", "?"c))
                Assert.False(third)
                Expect(Function(f) Press(f, "ButtonX1"))
                Assert.Equal(1, Writer("ShowMessageDialog", "?", "t", "Tak", "Nie", "", "?"c))
            End Sub)
    End Sub

    <Fact>
    Public Sub ShowFormDialog_ReturnsThePromptsResultEachTime()
        Run(Sub()
                Dim caller As New Form With {.Size = New Drawing.Size(500, 400)}
                ' The program opens its dialogs this way again and again; each opening shows the prompt and returns its result.
                For Each answer In {DialogResult.Yes, DialogResult.No}
                    Dim prompt As New Form()
                    Expect(Function(f)
                               If f IsNot prompt Then Return False
                               prompt.DialogResult = answer
                               Return True
                           End Function)
                    Dim result As DialogResult = Writer("ShowFormDialog", prompt, caller)
                    Assert.True(result = answer, result.ToString() & " " & Dialogs())
                Next
                Assert.False(DefaultForm("Show_1poziom_form").Visible, "the overlay stays open")
            End Sub)
    End Sub

    <Fact>
    Public Sub CropMarksDialog_CancelReadsBackTheSavedSettings()
        Run(Sub()
                Dim g = MainWindow()
                Dim crop = DefaultForm("Znaczniki_Crop")
                ' OK saves the dialog's settings; a later Cancel reads the saved ones back (the dialog is modal, as opened by the program).
                For Each edit In {(7D, True, "btn_OK"), (2D, False, "btn_Anuluj")}
                    Expect(Function(f)
                               If f IsNot crop Then Return False
                               C(f, "nud_CropTrimBox").Value = edit.Item1
                               C(f, "sb_CROP").Value = edit.Item2
                               Return Press(f, edit.Item3)
                           End Function)
                    crop.ShowDialog(g)
                Next
                Assert.True(C(crop, "nud_CropTrimBox").Value = 7D AndAlso C(crop, "sb_CROP").Value, C(crop, "nud_CropTrimBox").Value & " " & Dialogs())
            End Sub)
    End Sub
End Class
