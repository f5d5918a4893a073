Imports System.Data.OleDb

Namespace Tools
Public Class SystemFunctions

    ''' <summary>
    ''' True when a network interface other than the loopback is up.
    ''' </summary>
    Public Shared Function IsConnectionAvailable() As Boolean
        Return System.Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable()
    End Function

    ''' <summary>
    ''' The GUID of this installation (CORTEX.WSGUID); the first call makes it and stores it.
    ''' </summary>
    Public Shared Function GetOrCreateGuid() As String
        Dim cnnCortex As New OleDbConnection
        Dim cmdCortex As OleDbCommand
        Dim MyGuid As String = ""

        cnnCortex.ConnectionString = Brain.Memory.Access.ConnectionString
        cnnCortex.Open()
        cmdCortex = cnnCortex.CreateCommand
        cmdCortex.CommandText = "SELECT WSGUID FROM CORTEX"
        Dim drCortex As OleDbDataReader = cmdCortex.ExecuteReader
        While drCortex.Read
            If Not IsDBNull(drCortex.Item("WSGUID")) Then MyGuid = drCortex.Item("WSGUID")
        End While
        drCortex.Close()
        cmdCortex.Dispose()

        If MyGuid = "" Or MyGuid = "NOGUID" Then
            MyGuid = Guid.NewGuid.ToString
            cmdCortex = cnnCortex.CreateCommand
            cmdCortex.CommandText = "UPDATE CORTEX SET WSGUID = ?"
            cmdCortex.Parameters.AddWithValue("WSGUID", MyGuid)
            cmdCortex.ExecuteNonQuery()
            cmdCortex.Dispose()
        End If
        cnnCortex.Close()

        Return MyGuid
    End Function

End Class
End Namespace
