' Flat work on the IMPOZYCJONER tab as the user lays it out: the cell grid, the sheet preview, the offset/digital
' switch, and pages placed by hand on the sheets.
Imports System.Linq
Imports System.Reflection
Public Class FlatLayoutTests
    <Fact>
    Public Sub ThreeByTwoGridIsFilledDrawnAndSwitchesToOffset()
        Run(Sub()
                Dim g = MainWindow()
                Dim d = Folder("flat-grid"), src = MakePdf(d, "a.pdf", 90, 50, 90, 50, 90, 50, 90, 50, 90, 50, 90, 50)
                Dim tab = LoadPdf(g, src)
                ' Columns first, then rows: each change rebuilds the cell tables and redraws the preview.
                CType(C(g, "NUD_UzytkiKolumny"), NumericUpDown).Value = 3
                CType(C(g, "NUD_UzytkiWiersze"), NumericUpDown).Value = 2
                Expect(Function(f) f.Name = "Form_Powielanie" AndAlso Press(f, "OK_Button"))
                Item(g, "Item_AutoWypelnianiePelne").RaiseClick()
                Assert.Equal(Enumerable.Repeat(True, 6), Marks(tab))
                ' The drawn preview shows the six cells, each where a click finds it.
                For Each cell In {"1,1", "2,1", "3,1", "1,2", "2,2", "3,2"}
                    Assert.True(Locate(g, cell) IsNot Nothing, "cell " & cell & " is not on the preview; " & Dialogs())
                Next
                ' The offset switch swaps the offset and digital groups, and back (the digital sheet's size typed, not
                ' taken from the paper list, whatever an earlier job on this window chose).
                C(g, "SB_PZ_CyfraPapier").Value = False
                Dim sw = CType(C(g, "RB_TrybOffsetowy"), DevComponents.DotNetBar.Controls.SwitchButton)
                For Each offset In {Not sw.Value, sw.Value}
                    sw.Value = offset
                    Assert.Equal(offset, C(g, "GB_Offset_I").Visible)
                    Assert.Equal(Not offset, C(g, "GB_CyfraI").Visible)
                Next
                ' Back to a single row, as the next job on this window expects.
                CType(C(g, "NUD_UzytkiWiersze"), NumericUpDown).Value = 1
            End Sub)
    End Sub

    <Fact>
    Public Sub PagesPlacedByHandGoToTheSheetShown()
        Run(Sub()
                Dim g = MainWindow()
                Dim d = Folder("flat-sheets"), src = MakePdf(d, "a.pdf", 90, 50, 90, 50, 90, 50)
                Dim tab = LoadPdf(g, src), sheets = CType(C(g, "DGW_Arkusze"), DataGridView)
                ' One cell on one sheet, whatever the window held before; each change of the grid redraws the preview.
                CType(C(g, "NUD_UzytkiWiersze"), NumericUpDown).Value = 1
                CType(C(g, "NUD_UzytkiKolumny"), NumericUpDown).Value = 2
                CType(C(g, "NUD_UzytkiKolumny"), NumericUpDown).Value = 1
                While sheets.ColumnCount > 1 : Press(g, "ButtonX_UsunArkusz") : End While
                ' A click turns pan mode on, and a click on the preview then places nothing; a second click turns it off.
                Assert.True(Press(g, "btn_WorkMode_I") AndAlso C(g, "btn_WorkMode_I").Checked)
                Place(g, 2, "1,1")
                Assert.False(Marks(tab)(1))
                Assert.True(Press(g, "btn_WorkMode_I") AndAlso Not C(g, "btn_WorkMode_I").Checked)
                Place(g, 1, "1,1")
                Assert.Equal("1 ✓", CStr(sheets(0, 0).Value))
                ' Page 2 onto an added sheet, then back on sheet 1 page 3 takes page 1's cell.
                Press(g, "ButtonX_DodajArkusz")
                Place(g, 2, "1,1")
                Press(g, "btn_KompletLeft")
                Place(g, 3, "1,1")
                Assert.Equal({False, True, True}, Marks(tab))
                ' On to sheet 2 again: Delete removes it with page 2.
                Press(g, "btn_KompletRight")
                Press(g, "ButtonX_UsunArkusz")
                Assert.Equal(1, sheets.ColumnCount)
                Assert.Equal({False, False, True}, Marks(tab))
            End Sub)
    End Sub

    <Fact>
    Public Sub AfterOpeningAFileThatIsNoJobTheOneSheetLeftStays()
        Run(Sub()
                Dim g = MainWindow()
                Dim d = Folder("nie-praca"), sheets = CType(C(g, "DGW_Arkusze"), DataGridView)
                LoadPdf(g, MakePdf(d, "a.pdf", 90, 50))
                While sheets.ColumnCount > 1 : Press(g, "ButtonX_UsunArkusz") : End While
                Press(g, "ButtonX_DodajArkusz")
                Assert.Equal(2, sheets.ColumnCount)
                ' Open refuses a file that is no job, with its warning, and leaves one sheet.
                Dim x = Path.Combine(d, "in", "x.imp")
                File.WriteAllText(x, "x")
                Expect(AnswerFile(x))
                Expect(Function(f) f.Controls.Find("LabelX_komunikat", True).Any(Function(l) l.Text.Contains("txtPlik_nie_Impozycjoner_33")) AndAlso Press(f, "ButtonX1"))
                Item(g, "ButtonItem_WczytajUstawienia").RaiseClick()
                Assert.Equal(1, sheets.ColumnCount)
                ' Delete then keeps that sheet.
                Press(g, "ButtonX_UsunArkusz")
                Assert.Equal(1, sheets.ColumnCount)
                Assert.False(C(g, "ButtonX_UsunArkusz").Enabled)
            End Sub)
    End Sub

    ''' <summary>Which pages of the job table are marked as placed on a sheet.</summary>
    Private Shared Function Marks(tab As DataGridView) As Boolean()
        Return Enumerable.Range(0, tab.RowCount).Select(Function(r) CStr(tab(9, r).Value) = ChrW(8594)).ToArray()
    End Function

    ''' <summary>Places a row of the job table (1-based) into a cell ("column,row") of the shown sheet by mouse.</summary>
    Private Shared Sub Place(g As Form, row As Integer, cell As String)
        Dim tab = CType(C(g, "DGW_ListaPlikowI"), DataGridView)
        tab.CurrentCell = tab(0, row - 1)
        Dim at = Locate(g, cell)
        Assert.True(at IsNot Nothing, "cell " & cell & " is not on the preview; " & Dialogs())
        Mouse(g, "OnMouseDown", at)
        Mouse(g, "OnMouseUp", at)
    End Sub

    ''' <summary>A left click on the front sheet's preview where the program's own hit test finds the cell, or Nothing.</summary>
    Private Shared Function Locate(g As Object, cell As String) As MouseEventArgs
        Dim v = CType(C(g, "Viewer1I"), Control)
        ' The pointer comes over the preview first.
        Mouse(g, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 0, 0, 0))
        Return (From x In Enumerable.Range(0, v.Width \ 4) From y In Enumerable.Range(0, v.Height \ 4)
                Let p = CType(v, Object).ToPDFPointF(New System.Drawing.Point(x * 4, y * 4))
                Where Hit(g, p) = cell Select New MouseEventArgs(MouseButtons.Left, 1, x * 4, y * 4, 0)).FirstOrDefault()
    End Function

    Private Shared Function Hit(g As Object, p As Object) As String
        g.SprawdzKliknietyUzytekNormal(CInt(p.X), CInt(p.Y))
        Return g.wybrana_kolumna & "," & g.wybrany_wiersz
    End Function

    Private Shared Sub Mouse(g As Form, what As String, e As MouseEventArgs)
        GetType(Control).GetMethod(what, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(C(g, "Viewer1I"), {e})
    End Sub
End Class
