' The program's start, its dialog helpers and a marks dialog's settings, through the program's own code.
Imports System.Linq

Public Class ProgramTests

    <Fact>
    Public Sub Start_LoadWritesTheSettingsFilesAndFillsTheLists()
        Run(Sub()
                Dim g = MainWindow()
                ' The load stops where it reads a combo item's member named by a hidden string (accepted, decisions.md point 1).
                Dim stopped = Assert.IsType(Of MissingMemberException)(Assert.Single(StartRaised))
                Assert.True(stopped.Message.Contains("'183478'") AndAlso stopped.StackTrace.Contains("Form_Glowna.OnMainFormLoad"), stopped.ToString())
                Assert.Empty(StartSeen)
                Dim base = SettingsExport.SettingsFileWriter.BasePath
                Assert.Equal(Path.Combine(DataHome, Resources2.StringTable.LookupText(88480)), base)
                Assert.Equal("[Ustawienia]", File.ReadLines(base & "Reset.wls").First())
                Assert.Contains("#Wydanie ksiazkowe=Y", File.ReadAllLines(base & "IsoWylozenia.wls"))
                Assert.StartsWith(";", File.ReadAllText(base & "/exactly.cfg"))
                ' The start's checks read the mark pages it writes, so the three kinds of marks are on.
                Assert.True(Imposition.ImpositionHelper.ShowCropMarks AndAlso Imposition.ImpositionHelper.ShowFoldMarks AndAlso Imposition.ImpositionHelper.ShowBleedMarks)
                ' The paper and plate lists come from the options' grids, each ending with the temporary entry, one chosen.
                For Each list In {"CB_papier_cyfra", "CB_papier_I", "CB_plyty_I"}
                    Dim box = C(g, list)
                    Assert.True(box.Items.Count > 1 AndAlso box.Items(box.Items.Count - 1) = "txtTymczasowy" AndAlso box.SelectedItem IsNot Nothing, list)
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub Start_DamagedMarksPdfTurnsTheBleedMarksOff()
        Run(Sub()
                MainWindow()
                ' The registration mark page the start wrote is damaged; the start's check puts it back.
                Dim file = SettingsExport.SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(118606)
                Try
                    IO.File.WriteAllText(file, "not a pdf")
                    SettingsExport.SettingsFileWriter.ValidatePdfFile()
                    Assert.False(Imposition.ImpositionHelper.ShowBleedMarks, Dialogs())
                Finally
                    IO.File.Delete(file) : SettingsExport.SettingsFileWriter.ValidatePdfFile()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub DialogHelpers_ReturnWhatTheUserChose()
        Run(Sub()
                ' A message dialog returns the number of the button pressed; a button given no text stays hidden.
                Dim third As Boolean = True
                Expect(Function(f)
                           third = C(f, "ButtonX3").Visible
                           Return Press(f, "ButtonX2")
                       End Function)
                Assert.Equal(2, SettingsExport.SettingsFileWriter.ShowMessageDialog("?", "t", "Tak", "Nie", "", "?"c))
                Assert.False(third)
                ' The program opens its form dialogs this way again and again; each opening shows the prompt and returns its result.
                Dim caller As New Form With {.Size = New Drawing.Size(500, 400)}
                For Each answer In {DialogResult.Yes, DialogResult.No}
                    Dim prompt As New Form()
                    Expect(Function(f)
                               If f IsNot prompt Then Return False
                               prompt.DialogResult = answer
                               Return True
                           End Function)
                    Dim result = SettingsExport.SettingsFileWriter.ShowFormDialog(prompt, caller)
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

    <Fact>
    Public Sub Start_DamagedSheetTemplateIsReportedAndItsMarksTurnedOff()
        Run(Sub()
                MainWindow()
                ' The crop marks' strip the start wrote is there but damaged; the start's check puts it back.
                Dim sheet = SettingsExport.SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(118634)
                File.WriteAllText(sheet, "damaged")
                Try
                    SettingsExport.SettingsFileWriter.CheckPrimaryTemplate()
                    Assert.False(Imposition.ImpositionHelper.ShowCropMarks, Dialogs())
                    Assert.Contains("txt_Plik_uszkodzony1", Dialogs())
                Finally
                    File.Delete(sheet) : SettingsExport.SettingsFileWriter.CheckPrimaryTemplate()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub Start_TemplateListLeavesOutADamagedFileAndReadsEachEntrysOwnSlot()
        Run(Sub()
                Dim box As Object = Item(MainWindow(), "CB_template_I")
                Dim make = SettingsExport.SettingsFileWriter.BasePath & "\bibliot_make\"
                File.WriteAllText(make & "a.pdf", "damaged")
                File.Copy(MakePdf(Folder("templates"), "b.pdf", 210, 297), make & "b.pdf")
                Try
                    SettingsExport.SettingsFileWriter.LoadTemplateLists()
                    ' The jobs read the chosen entry's template at SelectedIndex + 1; the loading notice is gone.
                    Assert.Equal(1, box.Items.Count)
                    Assert.EndsWith("b.pdf", Imposition.ImpositionHelper.TemplateWidthsMm(box.SelectedIndex + 1))
                    Assert.Equal("", Item(MainWindow(), "Label_nazwa").Text)
                Finally
                    File.Delete(make & "a.pdf") : File.Delete(make & "b.pdf")
                    box.Items.Clear()
                End Try
            End Sub)
    End Sub
End Class
