' The program options and the tools' saved settings: what is saved comes back when it is read again.
Imports System.Linq

Public Class OptionsTests

    <Fact>
    Public Sub Options_SavedPaperAndAuthorComeBackAndCancelDropsEdits()
        Run(Sub()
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
            End Sub)
    End Sub
End Class
