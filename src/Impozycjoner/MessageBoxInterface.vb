Namespace Impozycjoner
''' <summary>
''' Caption, text and the begin and end gradient colours of a message box.
''' </summary>
Public Interface MessageBoxInterface
    Property MessageBoxCaption() As String
    Property MessageBoxText() As String
    Property MessageBoxGradientBegin() As Color
    Property MessageBoxGradientEnd() As Color
End Interface
End Namespace
