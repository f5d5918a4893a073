' Runs an SQL query on the OleDb database named by Memory.Access and returns the rows as
' semicolon-separated text, with a line of column names first.
Imports System.Data.OleDb

Namespace Tools
Public Class DBFunctions

    Public Shared Function QueryToCSV(ByVal MySql As String) As String

        Dim Connection As New OleDbConnection
        Connection.ConnectionString = WSCore.Brain.Memory.Access.ConnectionString()
        Connection.Open()
        Dim Command As OleDbCommand = Connection.CreateCommand
        ' MySql is executed exactly as given, so the caller supplies the whole statement.
        Command.CommandText = MySql
        Dim Res As OleDbDataReader = Nothing
        Dim count As Integer = 0
        Dim ret As String = ""
        Try
            Res = Command.ExecuteReader()
            If Res.HasRows Then
                Do While Res.Read()
                    ' The header is written only once, before the first row, so a query with no
                    ' rows returns an empty string.
                    If count = 0 Then
                        For i As Integer = 0 To Res.FieldCount - 1
                            ret &= Res.GetName(i) & ";"
                        Next
                        ret &= vbCrLf
                    End If
                    For i As Integer = 0 To Res.FieldCount - 1
                        If Not (IsDBNull(Res.GetValue(i))) Then
                            ' Double columns get two decimals in the current culture, e.g. 1234.5
                            ' gives "1,234.50" under en-US.
                            If Res.GetFieldType(i) Is GetType(Double) Then
                                ret &= String.Format("{0:n2}", CDbl(Res.GetValue(i))) & ";"
                            Else
                                ret &= CStr(Res.GetValue(i)) & ";"
                            End If
                        Else
                            ' A null field still writes its separator, so later columns keep their
                            ' positions.
                            ret &= ";"
                        End If
                    Next
                    ret &= vbCrLf
                    count += 1
                    ' Lets the UI process messages while many rows are read.
                    Windows.Forms.Application.DoEvents()
                Loop
            End If
        Finally
            ' Res is still Nothing if ExecuteReader threw, hence the check.
            If Res IsNot Nothing Then Res.Close()
            Command.Dispose()
            Connection.Close()
        End Try
        Return ret
    End Function
End Class
End Namespace
