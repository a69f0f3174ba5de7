Namespace Impozycjoner
Partial Public Class Form_Opcje
    Private _closedWithOk As Boolean = False
    ''' <summary>
    ''' Controls exist only after InitializeComponent runs, so use them afterwards.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
End Class
End Namespace
