Imports Imposition

Namespace Impozycjoner
''' <summary>
''' Size of one cell of the grid: the main form fills the column width, row height and the two
''' cut gaps of the cell (biezaca_kolumna, biezacy_wiersz) on side biezaca_strona; OK stores them
''' back before the main form recalculates the layout.
''' </summary>
Public Class Form_NowyRozmiar
    Public biezaca_kolumna As Integer
    Public biezacy_wiersz As Integer
    Public biezaca_strona As Integer

    Private Sub btn_OK_Click(sender As Object, e As EventArgs) Handles btn_OK.Click
        ImpositionHelper.CellWidths(biezaca_kolumna, biezaca_strona) = II_Kolumna.Value
        ImpositionHelper.CellHeights(biezacy_wiersz, biezaca_strona) = II_Wiersz.Value
        ImpositionHelper.CellOffsetsX(biezaca_kolumna, biezaca_strona) = II_Wycinka_K.Value
        ImpositionHelper.CellOffsetsY(biezacy_wiersz, biezaca_strona) = II_Wycinka_W.Value
    End Sub

End Class
End Namespace
