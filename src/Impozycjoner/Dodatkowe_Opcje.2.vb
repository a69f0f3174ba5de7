' Removes each character listed in Zabronione from a string; on closing, the form calls
' LoadExtraOptions with a path built from BasePath.
Namespace Impozycjoner
Partial Public Class Dodatkowe_Opcje
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Each character here counts as forbidden, and its position is irrelevant because only InStr
    ''' membership is tested.
    ''' </summary>
    Public Zabronione As String = Chr(131) + ChrW(273) + ChrW(323) + ChrW(346) + ChrW(263) + ChrW(386) + ChrW(363) + ChrW(378) + Chr(37) + Chr(126) + Chr(35) + Chr(94) + Chr(38) + Chr(64) + Chr(42) + Chr(125) + Chr(123) + Chr(62) + Chr(60) + Chr(43) + Chr(61) + Chr(96) + Chr(92) + Chr(91) + Chr(93) + Chr(59) + Chr(124) + Chr(39) + Chr(34)

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub HandleFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        SettingsExport.SettingsFileWriter.LoadExtraOptions(SettingsExport.SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(53286))

    End Sub

    Private Sub HandleFormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        SettingsExport.SettingsFileWriter.ApplyTheme(Me)

    End Sub


    Public Function StripForbiddenChars(ByVal zmienna As String) As String

        Cursor.Current = Cursors.WaitCursor
        ' Default result: empty or Nothing input comes back unchanged, since Len returns 0 for
        ' both and the loop is skipped.
        StripForbiddenChars = zmienna

        Dim zmienna_Invariant As String = ""

        If Len(zmienna) > 0 Then
            For x = 1 To Len(zmienna)
                ' InStr returns 0 when the character is absent, so only permitted characters are
                ' kept, in their original order.
                If InStr(Zabronione, Mid(zmienna, x, 1)) = 0 Then
                    zmienna_Invariant = zmienna_Invariant & Mid(zmienna, x, 1)
                End If
            Next
            StripForbiddenChars = zmienna_Invariant
        End If

    End Function

End Class
End Namespace
