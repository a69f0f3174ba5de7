Namespace Resources2
''' <summary>
''' The program's text table. Its texts are hidden: an entry reads as the decimal text of its number.
''' </summary>
Public Module StringTable
    Public Function LookupText(ByVal n As Integer) As String
        Return n.ToString(Globalization.CultureInfo.InvariantCulture)
    End Function
End Module
End Namespace
