Namespace AppHosting
''' <summary>
''' Another name for the compiler's My object.
''' </summary>
Friend Module MyServices
    Friend ReadOnly Property Forms As Global.My.MyProject.MyForms
        Get
            Return Global.My.Forms
        End Get
    End Property

    Friend ReadOnly Property Application As Global.My.MyApplication
        Get
            Return Global.My.Application
        End Get
    End Property

    Friend ReadOnly Property Computer As Global.My.MyComputer
        Get
            Return Global.My.Computer
        End Get
    End Property
End Module
End Namespace
