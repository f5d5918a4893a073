Imports WSCore.Senses
Imports WSCore.Brain
Imports System.Data.OleDb
Namespace Brain.Decision
''' <summary>
''' This class manages the ethics module to check if we have 
''' any priority on planning
''' </summary>
Public Class Rules

    ''' <summary>
    ''' Checking the sensors to allow or not the shutdown
    ''' </summary>
    ''' <returns>False if we have to stop the shutdown</returns>
    Public Shared Function IsShutDownOK() As Boolean

        'Verification des facteurs qui pourraient empecher le shutdown:
        'Renvoie True si OK, False si pas OK

        'Cas 0: le shutdown etait annule alors qu il etait planifie
        If Protocol.FromApplication.UserExit Then Return False

        Dim updatedatabase As String
        Dim olecmd As OleDb.OleDbCommand
        Dim oleDbConnect As New OleDb.OleDbConnection
        Dim oleDbDatareader As OleDb.OleDbDataReader

        'Setting the end result as true do do nothing & allow sleep mode
        Dim EndResult As Boolean = True

        Dim Detect_Broadband As Boolean = True
        Dim Min_Broadband As Long = 10

        Dim Detect_CPU As Boolean = True
        Dim Min_CPU As Long = 10

        Dim Detect_Disks As Boolean = True
        Dim Min_Disks As Long = 100

        oleDbConnect.ConnectionString = WSCore.Brain.Memory.Access.ConnectionString()
        oleDbConnect.Open()

        updatedatabase = "Select * from AI_PARAM"

        olecmd = oleDbConnect.CreateCommand
        olecmd.CommandText = updatedatabase
        oleDbDatareader = olecmd.ExecuteReader

        'Variables affectation
        If oleDbDatareader.HasRows Then
            While oleDbDatareader.Read

                Detect_Broadband = oleDbDatareader("Detect_Broadband")
                Min_Broadband = oleDbDatareader("Min_Broadband")

                Detect_CPU = oleDbDatareader("Detect_CPU")
                Min_CPU = oleDbDatareader("Min_CPU")

                Detect_Disks = oleDbDatareader("Detect_Disks")
                Min_Disks = oleDbDatareader("Min_Disks")

            End While
        End If

        oleDbDatareader.Close()
        olecmd.Dispose()

        oleDbConnect.Close()


        'Treatments
        Dim getlist As SamplingResult = WSCore.Senses.SenseController.GetLongResults
        Dim L_Index As SenseResult

        For Each L_Index In getlist.Results


            Select Case L_Index.SenseName
                Case "WS Network Traffic"
                    If Detect_Broadband Then
                        Select Case L_Index.SenseValue > Min_Broadband
                            Case True
                                EndResult = False
                                Debug.WriteLine("Network traffic detection Stopped Decision")

                            Case Else
                                Debug.WriteLine("Network traffic detection OK")
                        End Select

                    Else
                        Debug.WriteLine("Network traffic detection Deactivated")

                    End If


                Case "WS Cpu Load"
                    If Detect_CPU Then
                        Select Case L_Index.SenseValue > Min_CPU
                            Case True
                                EndResult = False
                                Debug.WriteLine("CPU detection Stopped decision")
                            Case Else
                                Debug.WriteLine("CPU detection OK")
                        End Select

                    Else
                        Debug.WriteLine("CPU detection Deactivated")

                    End If


                Case "WS Disk Load"
                    If Detect_Disks Then

                        Select Case L_Index.SenseValue > Min_Disks

                            Case True
                                EndResult = False
                                Debug.WriteLine("Disks detection Stopped decision")
                            Case Else
                                Debug.WriteLine("Disks detection OK")
                        End Select


                    Else
                        Debug.WriteLine("Disks detection Deactivated")

                    End If

            End Select

        Next

        'Return the result
        Return EndResult

    End Function

End Class
End Namespace
