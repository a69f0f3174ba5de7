Namespace Impozycjoner
''' <summary>
''' The message dialog filled by SettingsFileWriter.ShowMessageDialog. ButtonX1 closes it with
''' OK (1), ButtonX2 with Cancel (2) and ButtonX3 with Abort (3), the answers its callers test.
''' </summary>
Public Class DialogForm
End Class
End Namespace
