' YO creates a shared process CPU counter on its first call and returns False, then True on later
' calls. Yoresult writes the list's first entry to debug output and returns the counter's next
' reading, so YO must run first.
Imports System.Diagnostics
Namespace Senses.Hardware_Detection
Public Class Mytest


    Private Shared Islaunched As Boolean = False
    Public Shared APPCpuUsage As PerformanceCounter

 
    Public Shared testing As ArrayList
    Public Shared Function YO() As Boolean
        If Islaunched = False Then
            APPCpuUsage = Nothing
            APPCpuUsage = New PerformanceCounter("Process", "% Processor Time", "_Total")
            Islaunched = True
            testing = New ArrayList()
            testing.Add("toto")


            Return False


        End If
        Return True
    End Function

    Public Shared Function Yoresult() As Double

        Debug.Write("----- " & testing.Item(0) & vbCrLf)
        ' A newly created rate counter's first NextValue is 0.
        Return APPCpuUsage.NextValue

    End Function

End Class
End Namespace
