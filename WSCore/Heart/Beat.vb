Imports System.Windows.Forms.PowerStatus
Imports System.Windows.Forms.SystemInformation
Imports System.Data.OleDb
Imports WSCore.Brain

Namespace Heart
Public Class Beat
    ''' <summary>
    ''' Any PowerLineStatus other than Online or Offline, such as Unknown, reaches the end and
    ''' returns False.
    ''' </summary>
    Public Shared Function IsOnBattery() As Boolean

        Dim PowerStatus As PowerStatus = SystemInformation.PowerStatus

        If PowerStatus.PowerLineStatus = PowerLineStatus.Online Then Return False
        If PowerStatus.PowerLineStatus = PowerLineStatus.Offline Then Return True
    End Function


    ''' <summary>
    ''' The trial lasts 15 distinct MATRIX dates: 4 recorded days leaves 11, and 20 leaves 0. Any
    ''' error gives 0.
    ''' </summary>
    Public Shared Function TrialDaysLeft() As Integer
        Dim StringSql As String
        Dim cnnCortex As New OleDb.OleDbConnection
        Dim cmdcortex As OleDbCommand
        Dim drCor As OleDbDataReader

        Dim result As Integer = 0
        StringSql = "SELECT Count(MATRIX.NDATE) AS UDAYS " & _
        "FROM(SELECT DISTINCT MATRIX.NDATE FROM MATRIX ORDER BY MATRIX.NDATE)"

        cnnCortex.ConnectionString = Access.ConnectionString

        Try
            cnnCortex.Open()
            cmdcortex = cnnCortex.CreateCommand
            cmdcortex.CommandText = StringSql
            drCor = cmdcortex.ExecuteReader

            While drCor.Read
                If IsDBNull(drCor.Item("UDAYS")) Then Return 15
                result = drCor.Item("UDAYS")

                result = 15 - result

                If result < 0 Then result = 0

            End While

            cmdcortex.Dispose()
            cnnCortex.Close()
            cnnCortex.Dispose()

        Catch Exc As Exception
            result = 0
        End Try

        Return result

    End Function
End Class
End Namespace
