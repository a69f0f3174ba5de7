Namespace FormPodglad
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Class ObrotyP

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Friend Sub New()
        End Sub

        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("FormPodglad.ObrotyP", GetType(ObrotyP).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Public Shared ReadOnly Property _0() As String
            Get
                Return ResourceManager.GetString("0")
            End Get
        End Property

        Public Shared ReadOnly Property _180() As String
            Get
                Return ResourceManager.GetString("180")
            End Get
        End Property

        Public Shared ReadOnly Property _90CL() As String
            Get
                Return ResourceManager.GetString("90CL")
            End Get
        End Property

        Public Shared ReadOnly Property _90CC() As String
            Get
                Return ResourceManager.GetString("90CC")
            End Get
        End Property

    End Class

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Class PodgladEng

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Friend Sub New()
        End Sub

        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("FormPodglad.PodgladEng", GetType(PodgladEng).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Public Shared ReadOnly Property _3625_() As String
            Get
                Return ResourceManager.GetString("3625_")
            End Get
        End Property

        Public Shared ReadOnly Property _3645_() As String
            Get
                Return ResourceManager.GetString("3645_")
            End Get
        End Property

    End Class

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Class PodgladEngB

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Friend Sub New()
        End Sub

        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("FormPodglad.PodgladEngB", GetType(PodgladEngB).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Public Shared ReadOnly Property _3645_() As String
            Get
                Return ResourceManager.GetString("3645_")
            End Get
        End Property

    End Class

End Namespace
