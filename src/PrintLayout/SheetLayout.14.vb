Namespace PrintLayout
Partial Module SheetLayout

    ''' <summary>
    ''' Works out which page number goes in each position of a printed sheet, writing the results
    ''' into one of five shared two-dimensional tables chosen by SignatureSize and indexed as
    ''' (position, column). The three Fill subs share that table choice but number the positions
    ''' differently. FillLinearPositions splits them between the front and the back of the document,
    ''' FillStridedPositions numbers them consecutively, and FillSymmetricPositions interleaves both
    ''' ends with one column per sheet. None of them clears a table, so entries they skip keep what
    ''' an earlier call wrote. SignatureSize, and for the symmetric layout also BackPageCount,
    ''' FoldCount and LayoutSchemes(0), must be set before calling.
    ''' </summary>
    Public LayoutSchemes(0) As String

    ''' <summary>
    ''' Fills only column 1, because i stays 1. The first half of the positions count up from page 1
    ''' and the second half start SignatureSize / 2 pages before pageCount. Example for size 4 with pageCount = 16:
    ''' 1,2,15,16.
    ''' </summary>
    Public Sub FillLinearPositions(ByVal pageCount As Integer)
        ' With i fixed at 1 every formula reduces to a constant plus pageCount, so for size 8 with
        ' pageCount = 32 column 1 becomes 1,2,3,4,29,30,31,32.
        Dim i As Integer = 1
        ' A SignatureSize other than 2, 4, 8, 12 or 16 matches no case and leaves every table
        ' unchanged.
        Select Case SignatureSize
            Case 2
                ' Size 2 ignores pageCount and always writes 1 and 2.
                Layout3x2(1, i) = 1 + (i - 1) * 2
                Layout3x2(2, i) = 2 + (i - 1) * 2
            Case 4
                Layout5x2(1, i) = 2 * i - 2 + 1
                Layout5x2(2, i) = 2 * i - 2 + 2
                ' When pageCount is below SignatureSize the back half can repeat front pages or
                ' drop to zero or below. For example, size 4 with pageCount = 2 gives 1,2,1,2.
                Layout5x2(3, i) = pageCount - 2 * i + 1
                Layout5x2(4, i) = pageCount - 2 * i + 2
            Case 8
                Layout9x2(1, i) = 4 * i - 4 + 1
                Layout9x2(2, i) = 4 * i - 4 + 2
                Layout9x2(3, i) = 4 * i - 4 + 3
                Layout9x2(4, i) = 4 * i - 4 + 4
                Layout9x2(5, i) = pageCount - 4 * i + 1
                Layout9x2(6, i) = pageCount - 4 * i + 2
                Layout9x2(7, i) = pageCount - 4 * i + 3
                Layout9x2(8, i) = pageCount - 4 * i + 4
            Case 12
                ' With pageCount = 24 this case writes 1 to 6 and then 19 to 24.
                DodecaTable(1, i) = i * 6 - 6 + 1
                DodecaTable(2, i) = i * 6 - 6 + 2
                DodecaTable(3, i) = i * 6 - 6 + 3
                DodecaTable(4, i) = i * 6 - 6 + 4
                DodecaTable(5, i) = i * 6 - 6 + 5
                DodecaTable(6, i) = i * 6 - 6 + 6
                DodecaTable(7, i) = pageCount - 6 * i + 1
                DodecaTable(8, i) = pageCount - 6 * i + 2
                DodecaTable(9, i) = pageCount - 6 * i + 3
                DodecaTable(10, i) = pageCount - 6 * i + 4
                DodecaTable(11, i) = pageCount - 6 * i + 5
                DodecaTable(12, i) = pageCount - 6 * i + 6
            Case 16
                ' With pageCount = 32 this case writes 1 to 8 and then 25 to 32.
                Layout17x2(1, i) = i * 8 - 8 + 1
                Layout17x2(2, i) = i * 8 - 8 + 2
                Layout17x2(3, i) = i * 8 - 8 + 3
                Layout17x2(4, i) = i * 8 - 8 + 4
                Layout17x2(5, i) = i * 8 - 8 + 5
                Layout17x2(6, i) = i * 8 - 8 + 6
                Layout17x2(7, i) = i * 8 - 8 + 7
                Layout17x2(8, i) = i * 8 - 8 + 8
                Layout17x2(9, i) = pageCount - 8 * i + 1
                Layout17x2(10, i) = pageCount - 8 * i + 2
                Layout17x2(11, i) = pageCount - 8 * i + 3
                Layout17x2(12, i) = pageCount - 8 * i + 4
                Layout17x2(13, i) = pageCount - 8 * i + 5
                Layout17x2(14, i) = pageCount - 8 * i + 6
                Layout17x2(15, i) = pageCount - 8 * i + 7
                Layout17x2(16, i) = pageCount - 8 * i + 8
        End Select
    End Sub

    ''' <summary>
    ''' Fills only column 1 with the consecutive pages 1 to SignatureSize. The value of pageCount does not
    ''' affect the result.
    ''' </summary>
    Public Sub FillStridedPositions(ByVal pageCount As Integer)
        ' Because i is 1, each expression reduces to its own position index, so for example
        ' Layout9x2(5, 1) = 8 - 8 + 5 = 5.
        Dim i As Integer = 1
        Select Case SignatureSize
            Case 2
                ' Size 2 produces the same 1,2 as the linear fill.
                Layout3x2(1, i) = 1 + (i - 1) * 2
                Layout3x2(2, i) = 2 + (i - 1) * 2
            Case 4
                Layout5x2(1, i) = 4 * i - 4 + 1
                Layout5x2(2, i) = 4 * i - 4 + 2
                Layout5x2(3, i) = 4 * i - 4 + 3
                Layout5x2(4, i) = 4 * i - 4 + 4
            Case 8
                Layout9x2(1, i) = 8 * i - 8 + 1
                Layout9x2(2, i) = 8 * i - 8 + 2
                Layout9x2(3, i) = 8 * i - 8 + 3
                Layout9x2(4, i) = 8 * i - 8 + 4
                Layout9x2(5, i) = 8 * i - 8 + 5
                Layout9x2(6, i) = 8 * i - 8 + 6
                Layout9x2(7, i) = 8 * i - 8 + 7
                Layout9x2(8, i) = 8 * i - 8 + 8
            Case 12
                DodecaTable(1, i) = i * 12 - 12 + 1
                DodecaTable(2, i) = i * 12 - 12 + 2
                DodecaTable(3, i) = i * 12 - 12 + 3
                DodecaTable(4, i) = i * 12 - 12 + 4
                DodecaTable(5, i) = i * 12 - 12 + 5
                DodecaTable(6, i) = i * 12 - 12 + 6
                DodecaTable(7, i) = i * 12 - 12 + 7
                DodecaTable(8, i) = i * 12 - 12 + 8
                DodecaTable(9, i) = i * 12 - 12 + 9
                DodecaTable(10, i) = i * 12 - 12 + 10
                DodecaTable(11, i) = i * 12 - 12 + 11
                DodecaTable(12, i) = i * 12 - 12 + 12
            Case 16
                Layout17x2(1, i) = i * 16 - 16 + 1
                Layout17x2(2, i) = i * 16 - 16 + 2
                Layout17x2(3, i) = i * 16 - 16 + 3
                Layout17x2(4, i) = i * 16 - 16 + 4
                Layout17x2(5, i) = i * 16 - 16 + 5
                Layout17x2(6, i) = i * 16 - 16 + 6
                Layout17x2(7, i) = i * 16 - 16 + 7
                Layout17x2(8, i) = i * 16 - 16 + 8
                Layout17x2(9, i) = i * 16 - 16 + 9
                Layout17x2(10, i) = i * 16 - 16 + 10
                Layout17x2(11, i) = i * 16 - 16 + 11
                Layout17x2(12, i) = i * 16 - 16 + 12
                Layout17x2(13, i) = i * 16 - 16 + 13
                Layout17x2(14, i) = i * 16 - 16 + 14
                Layout17x2(15, i) = i * 16 - 16 + 15
                Layout17x2(16, i) = i * 16 - 16 + 16
        End Select
    End Sub

    ''' <summary>
    ''' Fills one column per sheet, with pageCount \ SignatureSize columns. A remainder of pages is dropped,
    ''' and when pageCount is below SignatureSize no column is written.
    ''' </summary>
    Public Sub FillSymmetricPositions(ByVal pageCount As Integer)
        ' i is the column, or sheet, number. Each pass advances the front-counted positions by 2
        ' and moves the back-counted positions down by 2.
        Dim i As Integer
        Select Case SignatureSize
            Case 2
                For i = 1 To pageCount \ 2
                    ' With pageCount = 6 the columns are (1,2), (3,4) and (5,6). With pageCount =
                    ' 7 the result is the same, because 7 \ 2 = 3.
                    Layout3x2(1, i) = 1 + (i - 1) * 2
                    Layout3x2(2, i) = 2 + (i - 1) * 2
                Next i
            Case 4
                ' Example with pageCount = 8: column 1 is 1,2,7,8 and column 2 is 3,4,5,6.
                For i = 1 To pageCount \ 4
                    Layout5x2(1, i) = 1 + (i - 1) * 2
                    Layout5x2(2, i) = 2 + (i - 1) * 2
                    Layout5x2(3, i) = pageCount - 1 - (i - 1) * 2
                    Layout5x2(4, i) = pageCount - (i - 1) * 2
                Next i
            Case 8
                ' Example with pageCount = 16 and BackPageCount = 0: column 1 is 1,2,8,7,9,10,16,15, and
                ' column 2 is 3,4,6,5,14,13,11,12.
                For i = 1 To pageCount \ 8
                    Layout9x2(1, i) = 1 + (i - 1) * 2
                    Layout9x2(2, i) = 2 + (i - 1) * 2
                    ' BackPageCount / 2 is a floating division and CInt rounds half to even, so an
                    ' odd BackPageCount can shift these values by one. The 16-page case uses
                    ' integer division instead.
                    Layout9x2(3, i) = CInt(pageCount \ 2 - (i - 1) * 2 - BackPageCount / 2)
                    Layout9x2(4, i) = CInt(pageCount \ 2 - (i - 1) * 2 - 1 - BackPageCount / 2)
                    ' No assignment in this loop reads another table entry, so writing positions 7
                    ' and 8 before 5 and 6 has no effect on the result.
                    Layout9x2(7, i) = pageCount - (i - 1) * 2
                    Layout9x2(8, i) = pageCount - 1 - (i - 1) * 2
                    ' BackPageCount widens the gap between the middle pairs. With pageCount = 16
                    ' and BackPageCount = 2, positions 3 and 4 become 7 and 6, and positions 5 and
                    ' 6 become 10 and 11, leaving pages 8 and 9 out of column 1.
                    Layout9x2(5, i) = CInt(pageCount \ 2 + (i - 1) * 2 + 1 + BackPageCount / 2)
                    Layout9x2(6, i) = CInt(pageCount \ 2 + (i - 1) * 2 + 2 + BackPageCount / 2)
                Next i
            Case 12
                For i = 1 To pageCount \ 12
                    ' Positions 1 and 2 take the two outer pages of each column, so column 1 gets
                    ' 1 and pageCount, and each later column moves 2 pages inward from each end.
                    DodecaTable(1, i) = 1 + (i - 1) * 2
                    DodecaTable(2, i) = pageCount - (i - 1) * 2
                    ' Only LayoutSchemes(0) picks the scheme, and the six names are distinct, so
                    ' at most one of the three blocks runs. With any other name only positions 1
                    ' and 2 are written, and positions 3 to 12 keep whatever an earlier call left.
                    If LayoutSchemes(0) = "MAX-15-15-15-15-15-15" Or LayoutSchemes(0) = "MAX-25-25-25-25-25-25" Then
                        ' With pageCount = 24, FoldCount = 2 and BackPageCount = 0, column 1 is
                        ' 1,24,12,13,5,20,2,23,6,19,11,14 and column 2 is
                        ' 3,22,10,15,7,18,4,21,8,17,9,16. Together they hold each page once.
                        DodecaTable(3, i) = CInt(pageCount \ 2 - (i - 1) * 2 - BackPageCount / 2)
                        DodecaTable(4, i) = CInt(pageCount \ 2 + (i - 1) * 2 + 1 + BackPageCount / 2)
                        DodecaTable(5, i) = FoldCount * 2 + (i - 1) * 2 + 1
                        DodecaTable(6, i) = pageCount - FoldCount * 2 - (i - 1) * 2
                        ' Positions 7 to 12 are derived from positions 1 to 6 of the same column,
                        ' so these assignments must stay after the six they read.
                        DodecaTable(7, i) = DodecaTable(1, i) + 1
                        DodecaTable(8, i) = DodecaTable(2, i) - 1
                        DodecaTable(11, i) = DodecaTable(3, i) - 1
                        DodecaTable(12, i) = DodecaTable(4, i) + 1
                        DodecaTable(9, i) = DodecaTable(5, i) + 1
                        DodecaTable(10, i) = DodecaTable(6, i) - 1
                    End If
                    If LayoutSchemes(0) = "MAX-25-25-15-15-15-15" Or LayoutSchemes(0) = "MAX-25-25-25-15-15-25" Then
                        ' In this block positions 9 and 10 step away from 5 and 6 in the opposite
                        ' direction to the first block. With pageCount = 24, FoldCount = 1 and
                        ' BackPageCount = 0, column 1 is 1,24,10,15,14,11,2,23,13,12,9,16.
                        DodecaTable(3, i) = CInt(pageCount \ 2 - FoldCount * 2 - (i - 1) * 2 - BackPageCount / 2)
                        DodecaTable(4, i) = CInt(pageCount \ 2 + FoldCount * 2 + (i - 1) * 2 + 1 + BackPageCount / 2)
                        DodecaTable(5, i) = CInt(pageCount \ 2 + (FoldCount - (i - 1)) * 2 + BackPageCount / 2)
                        DodecaTable(6, i) = CInt(pageCount \ 2 - (FoldCount - (i - 1)) * 2 + 1 - BackPageCount / 2)
                        DodecaTable(7, i) = DodecaTable(1, i) + 1
                        DodecaTable(8, i) = DodecaTable(2, i) - 1
                        DodecaTable(11, i) = DodecaTable(3, i) - 1
                        DodecaTable(12, i) = DodecaTable(4, i) + 1
                        DodecaTable(9, i) = DodecaTable(5, i) - 1
                        DodecaTable(10, i) = DodecaTable(6, i) + 1
                    End If
                    If LayoutSchemes(0) = "MAX-15-15-25-25-25-25" Or LayoutSchemes(0) = "MAX-10-20-10-20-20-20" Then
                        ' In this block positions 3 and 4 are counted FoldCount * 2 pages in from
                        ' each end, and 11 and 12 step inward from them. With pageCount = 24,
                        ' FoldCount = 2 and BackPageCount = 0, column 1 is
                        ' 1,24,5,20,9,16,2,23,10,15,6,19.
                        DodecaTable(3, i) = FoldCount * 2 + (i - 1) * 2 + 1
                        DodecaTable(4, i) = pageCount - FoldCount * 2 - (i - 1) * 2
                        DodecaTable(5, i) = CInt(pageCount \ 2 - FoldCount * 2 + (i - 1) * 2 + 1 - BackPageCount / 2)
                        DodecaTable(6, i) = CInt(pageCount \ 2 + FoldCount * 2 - (i - 1) * 2 + BackPageCount / 2)
                        DodecaTable(7, i) = DodecaTable(1, i) + 1
                        DodecaTable(8, i) = DodecaTable(2, i) - 1
                        DodecaTable(11, i) = DodecaTable(3, i) + 1
                        DodecaTable(12, i) = DodecaTable(4, i) - 1
                        DodecaTable(9, i) = DodecaTable(5, i) + 1
                        DodecaTable(10, i) = DodecaTable(6, i) - 1
                    End If
                Next i
            Case 16
                For i = 1 To pageCount \ 16
                    Layout17x2(1, i) = 1 + (i - 1) * 2
                    Layout17x2(2, i) = 2 + (i - 1) * 2
                    ' Example with pageCount = 32 and BackPageCount = 0: column 1 is
                    ' 1,2,16,15,17,18,9,10,8,7,24,23,25,26,31,32, and column 2 is
                    ' 3,4,14,13,19,20,11,12,6,5,22,21,27,28,29,30, which covers every page once.
                    Layout17x2(3, i) = (pageCount - BackPageCount) \ 2 - (i - 1) * 2
                    ' Positions 3 and 4 subtract half of BackPageCount while 5 and 6 add it. With
                    ' pageCount = 32 and BackPageCount = 4 they become 14,13 and 19,20, leaving
                    ' pages 15 to 18 between them.
                    Layout17x2(4, i) = (pageCount - BackPageCount) \ 2 - (i - 1) * 2 - 1
                    Layout17x2(5, i) = pageCount \ 2 + (i - 1) * 2 + 1 + BackPageCount \ 2
                    Layout17x2(6, i) = pageCount \ 2 + (i - 1) * 2 + 2 + BackPageCount \ 2
                    ' Positions 7 to 10 sit around the quarter point of pageCount - BackPageCount.
                    ' With pageCount = 32 and BackPageCount = 4 the quarter is 7, giving 8,9,7,6.
                    Layout17x2(7, i) = (pageCount - BackPageCount) \ 4 + (i - 1) * 2 + 1
                    Layout17x2(8, i) = (pageCount - BackPageCount) \ 4 + (i - 1) * 2 + 2
                    Layout17x2(9, i) = (pageCount - BackPageCount) \ 4 - (i - 1) * 2
                    Layout17x2(10, i) = (pageCount - BackPageCount) \ 4 - (i - 1) * 2 - 1
                    ' Positions 11 to 14 sit around three quarters of the same span, moved up by
                    ' the full BackPageCount. With pageCount = 32 and BackPageCount = 4 they
                    ' become 25,24,26,27.
                    Layout17x2(11, i) = ((pageCount - BackPageCount) \ 4) * 3 - (i - 1) * 2 + BackPageCount
                    Layout17x2(12, i) = ((pageCount - BackPageCount) \ 4) * 3 - (i - 1) * 2 - 1 + BackPageCount
                    Layout17x2(13, i) = ((pageCount - BackPageCount) \ 4) * 3 + (i - 1) * 2 + 1 + BackPageCount
                    Layout17x2(14, i) = ((pageCount - BackPageCount) \ 4) * 3 + (i - 1) * 2 + 2 + BackPageCount
                    ' The last pair counts down from the end of the document and does not depend
                    ' on BackPageCount, so column 1 always gets pageCount - 1 and pageCount.
                    Layout17x2(15, i) = pageCount - 1 - (i - 1) * 2
                    Layout17x2(16, i) = pageCount - (i - 1) * 2
                Next i
        End Select
    End Sub

End Module
End Namespace
