Namespace Impozycjoner
''' <summary>
''' A paper definition of Form_Opcje's paper grid (name, longer side, shorter side, offset,
''' digital). tryb_papiery "zapisz" adds a row, "edytuj" overwrites the current one.
''' </summary>
Public Class Form_DodajPapier
    Public tryb_papiery As String

    Private Sub btn_OK_Click(sender As Object, e As EventArgs) Handles btn_OK.Click
        Dim siatka As DataGridView = Form_Opcje.DGWX_RozmiaryPapierow
        Dim wiersz As Integer
        If tryb_papiery = "edytuj" Then wiersz = siatka.CurrentCell.RowIndex Else wiersz = siatka.Rows.Add()
        siatka.Item(0, wiersz).Value = TB_Nazwa.Text
        siatka.Item(1, wiersz).Value = II_WymiarDluzszy.Value
        siatka.Item(2, wiersz).Value = II_WymiarKrotszy.Value
        siatka.Item(3, wiersz).Value = SB_DrukOffsetowy.Value
        siatka.Item(4, wiersz).Value = SB_DrukCyfrowy.Value
    End Sub

End Class
End Namespace
