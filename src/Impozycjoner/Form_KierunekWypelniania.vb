Namespace Impozycjoner
''' <summary>
''' Fill direction of the sheets: all, even or odd files (RB_*), by columns or by rows, and the
''' starting corner (sb_LG, sb_LD, sb_PG, sb_PD). The imposition reads them after OK.
''' </summary>
Public Class Form_KierunekWypelniania

    ''' <summary>
    ''' One starting corner at a time: switching one on switches the other three off.
    ''' </summary>
    Private Sub Naroznik_ValueChanged(sender As Object, e As EventArgs) Handles sb_LG.ValueChanged, sb_LD.ValueChanged, sb_PG.ValueChanged, sb_PD.ValueChanged
        If Not sender.Value Then Exit Sub
        For Each sb As DevComponents.DotNetBar.Controls.SwitchButton In {sb_LG, sb_LD, sb_PG, sb_PD}
            If sb IsNot sender Then sb.Value = False
        Next
    End Sub

End Class
End Namespace
