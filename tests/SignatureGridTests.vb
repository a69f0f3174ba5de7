' Book signatures on the MULTI tab: the signature grid and its fold order.
' The tab is hidden for an unlicensed copy, so it is shown and raised from code; the size buttons stop on a
' hidden member name (Form_Glowna.30.vb), so a test checks the size button as its handler would.
Public Class SignatureGridTests
    Private Shared Function A5Pages(name As String, count As Integer) As String
        Dim sizes As New List(Of Double)
        For i = 1 To count : sizes.Add(148) : sizes.Add(210) : Next
        Return MakePdf(Folder(name), "a.pdf", sizes.ToArray())
    End Function

    ''' <summary>The main window on the MULTI tab with eight pages per signature and the binding chosen (its click
    ''' takes the checked size, as the size button's handler would).</summary>
    Private Shared Function BookTab(binding As String) As Form
        Dim g = MainWindow()
        Item(g, "RibbonTabItem_MULTI").Visible = True
        Item(g, "RibbonTabItem_MULTI").RaiseClick()
        C(g, "ButtonX_8").Checked = True
        Item(g, binding).RaiseClick()
        Return g
    End Function

    Private Shared Function Column(grid As DataGridView, key As Integer) As String
        Return String.Join(",", grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) "" & r.Cells(Resources2.StringTable.LookupText(key)).Value))
    End Function

    <Fact>
    Public Sub SixteenA5PagesGiveASignatureGridInEachBinding()
        Run(Sub()
                Dim g = BookTab("ButtonItem_KlejonaANA")
                Expect(AnswerFile(A5Pages("multi16", 16)))
                Item(g, "Button_WczytajPDF").RaiseClick()
                Dim grid = CType(C(g, "DataGridView_Skladka_M"), DataGridView), turns = CType(C(g, "DataGridView_Obroty_M"), DataGridView)
                ' Perfect-bound, unfolded: two sheets of two sides each, and no blank line after them.
                Assert.Equal("1,1,2,2", Column(grid, 110528))
                Assert.Equal("1,2,1,2", Column(grid, 56664))
                Assert.Equal("1,2,3,4", Column(grid, 110510))
                Assert.Equal(4, turns.RowCount)
                ' A fold scheme of the 8-page list is chosen for it.
                Assert.Equal(0, CType(C(g, "CBox_SchematFalcowania"), ComboBox).SelectedIndex)
                ' Saddle-stitched (unfolded and folded), perfect-bound folded and sewn-glued lay out their rows too (the
                ' folded ones only part of the signatures: README, hidden strings).
                For Each b In {"ButtonItem_ZeszytowaANA", "ButtonItem_ZeszytowaAWA", "ButtonItem_KlejonaAOA", "ButtonItem_SzytoKlejona"}
                    Item(g, b).RaiseClick()
                    Assert.True(grid.RowCount >= 2, b & ": " & grid.RowCount & " rows; " & Dialogs())
                    Assert.DoesNotContain("", Column(grid, 56664).Split(","c))
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub PartialSignatureMovedToTheNextGoesIntoTheFollowingSection()
        Run(Sub()
                Dim g = BookTab("ButtonItem_SzytoKlejona")
                Expect(AnswerFile(A5Pages("przerzuc", 20)))
                Item(g, "Button_WczytajPDF").RaiseClick()
                ' 20 pages: a partial first section of 4 pages, then a full one of 16.
                Assert.Equal({4, 16}, {PrintLayout.SheetLayout.GroupPageCounts(1), PrintLayout.SheetLayout.GroupPageCounts(2)})
                Dim grid = CType(C(g, "DataGridView_Skladka_M"), DataGridView)
                grid.CurrentCell = grid(0, 0)
                Item(g, "btn_PrzerzucDoNastepnej_Wew").RaiseClick()
                ' One section is left, the following one that took the partial section over.
                Assert.Equal(1, PrintLayout.SheetLayout.SegmentCount)
                Assert.Equal("Transpozycja", PrintLayout.SheetLayout.GroupNames(1))
            End Sub)
    End Sub

    <Fact>
    Public Sub OddPageCountIsRefusedWithItsWarning()
        Run(Sub()
                Dim g = BookTab("ButtonItem_KlejonaANA")
                Expect(AnswerFile(A5Pages("multi15", 15)))
                Item(g, "Button_WczytajPDF").RaiseClick()
                Assert.Equal("txtIlosc_stron_nieparzysta", C(g, "Label_Ostrzezenie_M").Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub CopyToBookTabLaysTheFoldedSignaturesOut()
        Run(Sub()
                Dim g = BookTab("ButtonItem_KlejonaAOA")
                LoadPdf(g, A5Pages("kopia", 16))
                Assert.True(Press(g, "ButtonX_SkopiujDoKsiazek"))
                Assert.Equal(16, CType(C(g, "DGW_ListaPlikowM"), DataGridView).RowCount)
                Assert.Equal("1,2", Column(CType(C(g, "DataGridView_Skladka_M"), DataGridView), 56664))
            End Sub)
    End Sub
End Class
