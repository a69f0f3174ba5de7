Namespace LabelGridLayout
''' <summary>
''' The double-click handlers shared by the preview labels. A double-click splits the clicked
''' label's cell into the next level: the label goes and the next panel is built in its place,
''' keyed, as the builders read it, by one character and the label's three index digits.
''' </summary>
Public NotInheritable Class DoubleClickCache
    Public Shared ReadOnly Instance As New DoubleClickCache

    Friend Shared Function TakeLabelKey(ByVal sender As Object) As String
        Dim label As Control = CType(sender, Control)
        label.Dispose()
        Return Left(label.Name, 1) & Right(label.Name, 3)
    End Function

    ' Labels of CreatePrimaryLabel.
    Public Sub OnPrimaryLabelDoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        GridLabelModule.BuildPrimaryPanel(TakeLabelKey(sender))
    End Sub

    ' Labels of CreateSecondaryLabel.
    Public Sub OnSecondaryLabelDoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        GridLabelModule.BuildCellPanel2(TakeLabelKey(sender))
    End Sub

    ' Labels of CreateCellLabel.
    Public Sub OnCellLabelDoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        GridLabelModule.BuildGridPanel(TakeLabelKey(sender))
    End Sub

    ' Labels of CreateLabel are the last level, like those of CreateCellLabel2.
    Public Sub OnLastLevelLabelDoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        My.Forms.Form_Glowna.Wolny_etykieta_Click(sender, e)
    End Sub
End Class
End Namespace
