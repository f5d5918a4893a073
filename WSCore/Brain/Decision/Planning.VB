Imports WSCore.Heart.Beat
Namespace Brain.Decision
''' <summary>
''' Planning connect the intelligence to the action
''' </summary>
Public Class Planning

    ''' <summary>
    ''' Is a shutdown planned according to the actual days statistics
    ''' </summary>
    Function ISShutDownPlanned(ByVal Inactivity As Long, ByVal Aday As Integer, ByVal AHOUR As Integer, ByVal AMinute As Integer) As Boolean

        Dim updatedatabase As String
        Dim olecmd As OleDb.OleDbCommand
        Dim oleDbConnect As New OleDb.OleDbConnection
        Dim oleDbDatareader As OleDb.OleDbDataReader

        Dim SelectedAdaptive As Integer = 0


        oleDbConnect.ConnectionString = WSCore.Brain.Memory.Access.ConnectionString()

        oleDbConnect.Open()

        updatedatabase = "Select ADAPTIVE_CORRIGEE from ADAPTIVE_VALUES WHERE ADAY=" & Aday & " and AHOUR=" & AHOUR & " and AMINUTE=" & AMinute


        olecmd = oleDbConnect.CreateCommand
        olecmd.CommandText = updatedatabase
        oleDbDatareader = olecmd.ExecuteReader

        If oleDbDatareader.HasRows Then
            While oleDbDatareader.Read


                If IsDBNull(oleDbDatareader("ADAPTIVE_CORRIGEE")) = False Then
                    SelectedAdaptive = oleDbDatareader("ADAPTIVE_CORRIGEE")

                    If IsOnBattery() Then
                        SelectedAdaptive = SelectedAdaptive / 2
                    End If

                    'Security at least 5 minutes
                    If SelectedAdaptive < 5 Then
                        SelectedAdaptive = 5
                    End If
                End If


            End While
        End If

        oleDbDatareader.Close()
        olecmd.Dispose()

        oleDbConnect.Close()


        'Return the result comparing adaptive value & Inactivity
        If Inactivity >= SelectedAdaptive Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Is a shutdown screen planned according to the actual days statistics
    ''' return the remaining time before shutdown after precaution time is passed.
    ''' 75% then 25% were a GUI is displayed to remember PC will shutdown is no manipulations is done
    ''' </summary>
    Function ISShutDownScreenPlanned(ByVal Inactivity As Long, ByVal Aday As Integer, ByVal AHOUR As Integer, ByVal AMinute As Integer) As Integer

        Dim updatedatabase As String
        Dim olecmd As OleDb.OleDbCommand
        Dim oleDbConnect As New OleDb.OleDbConnection
        Dim oleDbDatareader As OleDb.OleDbDataReader

        Dim SelectedAdaptive As Integer = 0


        oleDbConnect.ConnectionString = WSCore.Brain.Memory.Access.ConnectionString()

        oleDbConnect.Open()

        updatedatabase = "Select ADAPTIVE_CORRIGEE from ADAPTIVE_VALUES WHERE ADAY=" & Aday & " and AHOUR=" & AHOUR & " and AMINUTE=" & AMinute


        olecmd = oleDbConnect.CreateCommand
        olecmd.CommandText = updatedatabase
        oleDbDatareader = olecmd.ExecuteReader

        If oleDbDatareader.HasRows Then
            While oleDbDatareader.Read


                If IsDBNull(oleDbDatareader("ADAPTIVE_CORRIGEE")) = False Then
                    SelectedAdaptive = oleDbDatareader("ADAPTIVE_CORRIGEE")

                    If IsOnBattery() Then
                        SelectedAdaptive = SelectedAdaptive / 2
                    End If

                    'Security at least 5 minutes
                    If SelectedAdaptive < 5 Then
                        SelectedAdaptive = 5
                    End If
                End If


            End While
        End If

        oleDbDatareader.Close()
        olecmd.Dispose()

        oleDbConnect.Close()

        Debug.Write("ShutDown screen planned in: " & CInt(SelectedAdaptive * 0.75) - Inactivity & " mn" & vbCrLf)
        Debug.Write("ShutDown planned in: " & SelectedAdaptive - Inactivity & " mn" & vbCrLf)

        'Return the result comparing adaptive value & Inactivity
        If Inactivity >= CInt(SelectedAdaptive * 0.75) Then
            Return SelectedAdaptive - (SelectedAdaptive * 0.75)
        Else
            Return 0
        End If

    End Function

End Class
End Namespace
