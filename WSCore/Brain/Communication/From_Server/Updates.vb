Imports WSCore.Brain.Memory
Imports System.Data.OleDb
Imports WSCore.Brain
Imports WSCore.Tools

Namespace Brain.Communication.From_Server
Public Class Updates

    ''' <summary>
    ''' Stamps LastUpdate with today before checking connectivity. It returns False at most once per
    ''' day, and only when a connection is available; otherwise it returns True.
    ''' </summary>
    Public Function Check_Update(ByVal LastUpdate As Long) As Boolean
        Dim stringSQL As String

        Dim cnnClients As New OleDb.OleDbConnection
        Dim result As Boolean = True

        If LastUpdate < DateConv.DATENum(Now) Then

            stringSQL = "UPDATE CORTEX SET LastUpdate=" & DateConv.DATENum(Date.Now)
            cnnClients.ConnectionString = Access.ConnectionString
            cnnClients.Open()
            Dim cmdCortex As OleDbCommand = cnnClients.CreateCommand
            cmdCortex.CommandText = stringSQL
            Try
                cmdCortex.ExecuteNonQuery()
            Finally
                cmdCortex.Dispose()
                cnnClients.Close()
            End Try

            If SystemFunctions.IsConnectionAvailable Then
                result = False
            End If
        End If
        Return result

    End Function

End Class
End Namespace
