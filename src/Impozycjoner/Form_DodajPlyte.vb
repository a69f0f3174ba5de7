Namespace Impozycjoner
''' <summary>
''' A plate definition of Form_Opcje's plate grid (name, longer side, shorter side, punch,
''' gripper). tryb_plyty "zapisz" adds a row, "edytuj" overwrites the current one.
''' </summary>
Public Class Form_DodajPlyte
    Public tryb_plyty As String

    Private Sub btn_OK_Click(sender As Object, e As EventArgs) Handles btn_OK.Click
        Dim siatka As DataGridView = Form_Opcje.DGWX_RozmiaryPlyt
        Dim wiersz As Integer
        If tryb_plyty = "edytuj" Then wiersz = siatka.CurrentCell.RowIndex Else wiersz = siatka.Rows.Add()
        siatka.Item(0, wiersz).Value = TB_Nazwa.Text
        siatka.Item(1, wiersz).Value = II_WymiarDluzszy.Value
        siatka.Item(2, wiersz).Value = II_WymiarKrotszy.Value
        siatka.Item(3, wiersz).Value = II_Punch.Value
        siatka.Item(4, wiersz).Value = II_Chwyt.Value
    End Sub

End Class
End Namespace
