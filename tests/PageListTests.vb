' The main window's page list: loading files into it and editing its rows, as the user does it.
Imports System.Linq
Imports System.Reflection

Public Class PageListTests
    <Fact>
    Public Sub TwoPdfsAndATurnedPictureLoadTogether()
        Run(Sub()
                Dim g = MainWindow()
                Dim d = Folder("strony")
                MakePdf(d, "a.pdf", 148, 210, 148, 210) : MakePdf(d, "b.pdf", 210, 297)
                Using bmp As New Drawing.Bitmap(600, 300)
                    bmp.Save(Path.Combine(d, "in", "c.png"), Drawing.Imaging.ImageFormat.Png)
                End Using
                Item(g, "RibbonTabItem_IMPOZYCJONER").RaiseClick()
                Expect(AnswerFiles(Path.Combine(d, "in"), "a.pdf", "b.pdf", "c.png"))
                ' The picture's conversion dialog offers 50.8 x 25.4 mm (600 x 300 px at 300 ppi); the user turns it 90 degrees.
                Expect(Function(f) f.Name = "Form_KonwersjaBitmap" AndAlso Turn(f))
                Item(g, "Button_WczytajPDF").RaiseClick()
                Dim t = CType(C(g, "DGW_ListaPlikowI"), DataGridView)
                Assert.True(t.RowCount = 4, "rows: " & t.RowCount & "; " & Dialogs())
                Assert.Equal({"a.pdf", "a.pdf", "b.pdf", "c.pdf"}, t.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(2).Value)))
                ' The picture's row is its converted, turned page: 25.4 wide, 50.8 high.
                Assert.Equal({25.4, 50.8}, {CDbl(t(3, 3).Value), CDbl(t(4, 3).Value)})
                ' A damaged file then leaves an empty list and its message. (The picture is removed first: Mono's dialog,
                ' opening in its last folder, would draw its thumbnail on another thread while being answered.)
                File.Delete(Path.Combine(d, "in", "c.png"))
                Dim x = Path.Combine(Folder("uszkodzony"), "in", "x.pdf")
                File.WriteAllText(x, "x")
                Assert.Equal(0, LoadPdf(g, x).RowCount)
                Assert.Contains(Seen, Function(m) m.Contains("txtJest_uszkodzony1"))
            End Sub)
    End Sub

    <Fact>
    Public Sub WholeRowsAreSelectedCopiedAndPastedAfterAnEditedRow()
        Run(Sub()
                Dim g = MainWindow()
                Dim d = Folder("edycja")
                Dim t = LoadPdf(g, MakePdf(d, "a.pdf", 100, 200, 120, 220, 140, 240))
                Dim b = MakePdf(d, "b.pdf", 90, 90)
                ' Row 1 is edited to take page 1 of b.pdf.
                t.CurrentCell = t(2, 1)
                Expect(AnswerFile(b))
                Expect(Function(f) f.Name = "Form_DodajPlik" AndAlso Press(f, "btn_OK"))
                Item(g, "Item_EdytujWiersz").RaiseClick()
                Assert.Equal({"a.pdf", "b.pdf", "a.pdf"}, t.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(2).Value)))
                ' No page is on a sheet yet: "select unplaced" takes every row, "select placed" none, "select all" every row.
                Item(g, "Item_ZaznaczNieujete").RaiseClick()
                Assert.Equal(3, t.SelectedRows.Count)
                Item(g, "Item_ZaznaczUjete").RaiseClick()
                Assert.Equal(0, t.SelectedRows.Count)
                Item(g, "Item_ZaznaczWszystko").RaiseClick()
                Assert.Equal(3, t.SelectedRows.Count)
                ' Row 0 copied and pasted over row 2: the whole row, in its own columns.
                t.CurrentCell = t(2, 0)
                Item(g, "Item_Kopiuj").RaiseClick()
                t.CurrentCell = t(2, 2)
                Item(g, "Item_Wklej").RaiseClick()
                Assert.Equal({"a.pdf", "100", "200"}, {CStr(t(2, 2).Value), CStr(t(3, 2).Value), CStr(t(4, 2).Value)})
            End Sub)
    End Sub

    <Fact>
    Public Sub CuttingAPlacedRowLeavesTheOtherPagesOnTheSheet()
        Run(Sub()
                Dim g = MainWindow()
                Dim d = Folder("wytnij")
                Dim t = LoadPdf(g, MakePdf(d, "a.pdf", 90, 50, 90, 50, 90, 50))
                ' Three cells, each filled with its page; then the last row is cut from the list.
                CType(C(g, "NUD_UzytkiKolumny"), NumericUpDown).Value = 3
                Expect(Function(f) f.Name = "Form_Powielanie" AndAlso Press(f, "OK_Button"))
                Item(g, "Item_AutoWypelnianiePelne").RaiseClick()
                t.CurrentCell = t(2, 2)
                Assert.Equal(1, t.SelectedRows.Count)
                Item(g, "Item_Wytnij").RaiseClick()
                Assert.Equal(2, t.RowCount)
                Assert.Equal({"→", "→"}, {CStr(t(9, 0).Value), CStr(t(9, 1).Value)})
                ' Back to one cell for the tests after.
                CType(C(g, "NUD_UzytkiKolumny"), NumericUpDown).Value = 1
            End Sub)
    End Sub

    <Fact>
    Public Sub PagesLeftUnreadAfterEscAreCopiedFromTheirOwnFile()
        Run(Sub()
                Dim g = MainWindow()
                Dim d = Folder("pomin")
                Dim t = LoadPdf(g, MakePdf(d, "a.pdf", 100, 200, 100, 200))
                ' b.pdf (5 pages) inserted after a.pdf's last row; Esc once its second page is in, and "skip" chosen:
                ' its pages 3-5 are filled without reading, from its own pages 1 and 2.
                Dim esc As DataGridViewRowsAddedEventHandler = Sub(s, e) If t.RowCount = 4 Then Imposition.ImpositionHelper.ShowPreview = True
                AddHandler t.RowsAdded, esc
                t.ClearSelection()
                t.Rows(1).Selected = True
                Expect(AnswerFile(MakePdf(d, "b.pdf", 90, 90, 90, 90, 90, 90, 90, 90, 90, 90)))
                Expect(Function(f) f.Controls.Find("LabelX_komunikat", True).Any(Function(l) l.Text.Contains("txtPomin_wczytywanie")) AndAlso Press(f, "ButtonX2"))
                Try
                    Item(g, "Item_WstawPilkPO").RaiseClick()
                Finally
                    RemoveHandler t.RowsAdded, esc
                End Try
                Assert.Equal({"a.pdf", "a.pdf", "b.pdf", "b.pdf", "b.pdf", "b.pdf", "b.pdf"}, t.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(2).Value)))
                Assert.Equal({"90", "90", "90"}, Enumerable.Range(4, 3).Select(Function(r) CStr(t(3, r).Value)))
                ' b.pdf's rows removed again, as the user does, for the tests after.
                t.ClearSelection()
                For r = 2 To 6
                    t.Rows(r).Selected = True
                Next
                Item(g, "Item_UsunWiersz").RaiseClick()
                Assert.Equal(2, t.RowCount)
            End Sub)
    End Sub

    Private Shared Function Turn(f As Form) As Boolean
        Item(f, "Rotate90Item").RaiseClick()
        Return Press(f, "ButtonX_Wybierz")
    End Function

    ''' <summary>An answer for an open dialog picking several files of one folder at once (quoted names, as typed).</summary>
    Private Shared Function AnswerFiles(dir As String, ParamArray names() As String) As Func(Of Form, Boolean)
        Dim bound = BindingFlags.NonPublic Or BindingFlags.Instance
        Return Function(dlg)
                   Dim owner = TryCast(dlg.GetType().GetField("owner", bound)?.GetValue(dlg), FileDialog)
                   If owner Is Nothing Then Return False
                   Dim name = GetType(FileDialog).GetField("fileNameComboBox", bound).GetValue(owner)
                   Dim ok = CType(GetType(FileDialog).GetField("openSaveButton", bound).GetValue(owner), Button)
                   name.Text = dir
                   ok.PerformClick()
                   ' Mono's dialog draws thumbnails of the folder's pictures on another thread; they are let finish first.
                   For i = 1 To 40
                       Application.DoEvents() : Threading.Thread.Sleep(25)
                   Next
                   name.Text = String.Join(" ", names.Select(Function(n) """" & n & """"))
                   ok.PerformClick()
                   Return True
               End Function
    End Function
End Class
