Namespace Senses.User_Activity
''' <summary>
''' Instant sense: the name of the process that owns the foreground window, "" when none is found.
''' </summary>
Public Class ActiveWindow
    Inherits Sense

    Private Declare Function GetForegroundWindow Lib "user32.dll" () As IntPtr
    Private Declare Function GetWindowThreadProcessId Lib "user32.dll" (ByVal hwnd As IntPtr, ByRef lpdwProcessId As Integer) As Integer

    Public Sub New()
        MyBase.New()
        InitSense("WS Active Window", True, False)
    End Sub

    Public Overrides Function Tick_InstantValue() As Object
        Dim ProcessId As Integer = 0
        GetWindowThreadProcessId(GetForegroundWindow(), ProcessId)
        Try
            Return Process.GetProcessById(ProcessId).ProcessName
        Catch ex As ArgumentException
            ' No window has the focus, or its process has already ended.
            Return ""
        End Try
    End Function

End Class
End Namespace
