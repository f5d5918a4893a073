Imports WSCore.Tools.DateConv
Namespace Brain.Memory
''' <summary>
''' Class to manage Adaptive_Values actions
''' the Adaptative table keep the average inactivity instances for 24h.
''' </summary>
Public Class Adaptive_Values

    ''' <summary>
    ''' To test the memory creation if the database is empty
    ''' </summary>
    Public Function TestAmemory() As Boolean

        Dim updatedatabase, ExeCmd As String

        Dim LocalTimeNumValueHH As Integer
        Dim LocalTimeNumValueMM As Integer
        Dim LocalDayWeek As Integer
        Dim olecmd, InsertCmd As OleDb.OleDbCommand
        Dim oleDbConnect As New OleDb.OleDbConnection
        Dim oleDbDatareader As OleDb.OleDbDataReader
        'Boolean value to define if the trigger is on it's way
        Dim IsOk As Boolean
        IsOk = True

        oleDbConnect.ConnectionString = Access.ConnectionString()
        oleDbConnect.Open()

        updatedatabase = "Select * from ADAPTIVE_VALUES"

        olecmd = oleDbConnect.CreateCommand
        olecmd.CommandText = updatedatabase
        oleDbDatareader = olecmd.ExecuteReader
        With Me
            If oleDbDatareader.HasRows = False Then
                IsOk = False
                For LocalDayWeek = 1 To 7
                    For LocalTimeNumValueHH = 0 To 23
                        For LocalTimeNumValueMM = 0 To 59
                            ExeCmd = "INSERT INTO ADAPTIVE_VALUES(ADAY, AHOUR, AMINUTE)"
                            ExeCmd &= " VALUES (" & LocalDayWeek & ", " & LocalTimeNumValueHH & ", " & LocalTimeNumValueMM & ")"

                            InsertCmd = oleDbConnect.CreateCommand
                            InsertCmd.CommandText = ExeCmd
                            InsertCmd.ExecuteNonQuery()
                            InsertCmd.Dispose()
                        Next
                    Next
                Next
            End If
        End With

        oleDbDatareader.Close()
        olecmd.Dispose()

        oleDbConnect.Close()

        Return IsOk

    End Function

End Class
End Namespace
