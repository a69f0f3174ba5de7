Namespace My

    Partial Friend NotInheritable Class MySettings

        'Mono's settings provider saves a setting that was never assigned as an empty value (also for the running
        'program). Assigning each setting its own value keeps every setting, its default included, through Save.
        Public Sub New()
            For Each p As Global.System.Configuration.SettingsProperty In Me.Properties
                Me(p.Name) = Me(p.Name)
            Next
        End Sub
    End Class
End Namespace
