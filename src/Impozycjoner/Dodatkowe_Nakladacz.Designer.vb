Namespace Impozycjoner
Partial Class Dodatkowe_Nakladacz
    Inherits DevComponents.DotNetBar.Office2007Form

    Private _components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso _components IsNot Nothing Then
            _components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
End Namespace
