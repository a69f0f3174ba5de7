' Stand-in for Licensing.LicenseManager, the client of the maker's licence server (which can't be had).
' It always refuses: not licensed, not activated, no licence info, no trial days; usage is not recorded.
Namespace Licensing
    Public NotInheritable Class LicenseManager
        Private Sub New()
        End Sub

        Public Shared Function IsLicensed() As Boolean
            Return False
        End Function

        Public Shared Function IsActivated() As Boolean
            Return False
        End Function

        ''' <summary>No licence info: an empty list (no key, no entry).</summary>
        Public Shared Function GetLicenseInfo() As System.Collections.SortedList
            Return New System.Collections.SortedList()
        End Function

        ''' <summary>No trial days are granted.</summary>
        Public Shared Function GetTrialDays() As Integer
            Return 0
        End Function

        Public Shared Function GetUsedDays() As Integer
            Return 0
        End Function

        ''' <summary>Records nothing.</summary>
        Public Shared Sub UpdateUsage()
        End Sub
    End Class
End Namespace
