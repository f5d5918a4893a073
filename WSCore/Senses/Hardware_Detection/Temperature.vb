' Reads thermal-zone temperatures through WMI and checks them against thresholds kept in the
' CORTEX table, giving an alert flag and a sleep flag. GetCPUTemp leaves slot 0 of its array as a
' placeholder and stores readings from slot 1, which TempAlert skips when comparing. A flag set by
' any row stays set.
Imports System.Management
Imports System.Data.OleDb

Namespace Senses.Hardware_Detection
Public Class Temperature
    Inherits Sense

    Public Sub New()
        MyBase.New()
        InitSense("WS Temperature Probe", True, False)
    End Sub

    ''' <summary>
    ''' Flags are result(0) for alert and result(1) for sleep; each becomes True when any reading is
    ''' strictly above the degree of any row whose enable column is True, and rows with a null
    ''' degree are skipped.
    ''' </summary>
    Public Function TempAlert() As Boolean()
        'Check if any temperature is over threshold
        Dim oleDbConn As New OleDbConnection
        Dim alertTemp, sleepTemp As Integer
        alertTemp = 999
        sleepTemp = 999

        Dim result(1) As Boolean 'By default there is no heat alert
        result(0) = False
        result(1) = False

        'Get all CPU degree
        Dim allCPUDegree() As Double = Me.GetCPUTemp

        ' A length of 1 holds only the placeholder, so with no reading both flags stay False and
        ' the database is never opened.
        If allCPUDegree.Length - 1 <= 0 Then
            Return result
        End If

        Dim strSQL As String
        strSQL = "Select * from CORTEX"

        oleDbConn.ConnectionString = Brain.Memory.Access.ConnectionString
        oleDbConn.Open()

        Dim oleDbCmd As OleDbCommand
        oleDbCmd = oleDbConn.CreateCommand()
        oleDbCmd.CommandText = strSQL

        Dim oleDbReader As OleDbDataReader
        oleDbReader = oleDbCmd.ExecuteReader()

        Try
            While oleDbReader.Read()
                If CType(oleDbReader("AlertTemp"), Boolean) = True Then
                    If Not IsDBNull(oleDbReader("DegreeAlert")) Then
                        alertTemp = CType(oleDbReader("DegreeAlert"), Integer)
                        Dim i As Integer
                        ' With readings 45.5 and 62.0 and DegreeAlert 60, only the second sets
                        ' result(0).
                        For i = 1 To allCPUDegree.Length - 1
                            If allCPUDegree(i) > alertTemp Then
                                result(0) = True
                            End If
                        Next
                    End If
                End If

                If CType(oleDbReader("SleepTemp"), Boolean) = True Then
                    If Not IsDBNull(oleDbReader("DegreeSleep")) Then
                        sleepTemp = CType(oleDbReader("DegreeSleep"), Integer)
                        Dim i As Integer
                        For i = 1 To allCPUDegree.Length - 1
                            If allCPUDegree(i) > sleepTemp Then
                                result(1) = True
                            End If
                        Next
                    End If
                End If
            End While

        Finally
            oleDbReader.Close()
            oleDbCmd.Dispose()
            oleDbConn.Close()
        End Try

        Return result
    End Function

    Public Function GetCPUTemp() As Double()
        'Will wmi query to find all degree
        Dim NbCPU As Integer = 0
        Dim CPUDegree(0) As Double
        CPUDegree(0) = 0

        Try
            Dim wmiSearcher As New ManagementObjectSearcher("root\WMI", "SELECT * FROM MSAcpi_ThermalZoneTemperature")
            Dim wmiRecord As ManagementObject
            For Each wmiRecord In wmiSearcher.Get

                NbCPU = NbCPU + 1
                ReDim Preserve CPUDegree(NbCPU)
                CPUDegree(NbCPU) = CType(wmiRecord.Item("CurrentTemperature"), Double)
                ' CurrentTemperature is in tenths of a kelvin, so 3182 becomes (3182 - 2732) / 10
                ' = 45 degrees Celsius.
                CPUDegree(NbCPU) = (CPUDegree(NbCPU) - 2732) / 10

            Next
            Return CPUDegree
        Catch wmiException As ManagementException
            ' A WMI failure returns the readings gathered so far, possibly just the placeholder.
            Return CPUDegree
        End Try
    End Function

End Class
End Namespace
