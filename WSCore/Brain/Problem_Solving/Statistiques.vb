Imports System.Data.OleDb
Namespace Brain.Problem_Solving
Public Class Statistiques
    '   *******************************************************************
    '   Description: Memoire adaptative basee sur les statistiques
    '
    '   Inputs:     -AVGMATRIX01 (moyenne d'activite) et STDMATRIX01 (ecart type)
    '               par jour de semaine, heure et minute
    '               -Agressivite de AI_PARAM
    '
    '   Outputs:    -ADAPTIVE_VALUES.ADAPTIVE et ADAPTIVE_VALUES.ACCUITE
    '
    '   Notes:      -Un quart de journee (six heures) par appel, comme Computations.

    Private Agressivite As Integer = 150
    Private CorrectionQuarter As Integer
    Private CorrectionDay As Integer
    Private CorrectionWeek As Integer
    Private CorrectionYear As Integer

    Sub New()
        'Lecture du Calendrier de correction
        Dim aConnection As New OleDbConnection
        Dim aCommand As OleDbCommand

        aConnection.ConnectionString = Memory.Access.ConnectionString
        aConnection.Open()

        aCommand = aConnection.CreateCommand
        aCommand.CommandText = "Select * from AI_PARAM"
        Dim Reader As OleDbDataReader = aCommand.ExecuteReader
        While Reader.Read
            Agressivite = Reader.Item("Agressivite")
            CorrectionQuarter = Reader.Item("CorrectionQuarter")
            CorrectionDay = Reader.Item("CorrectionDay")
            CorrectionWeek = Reader.Item("CorrectionWeek")
            CorrectionYear = Reader.Item("CorrectionYear")
        End While
        Reader.Close()
        aCommand.Dispose()
        aConnection.Close()
    End Sub

    ''' <summary>
    ''' Returns False after a quarter of a day has been processed (or when the memory test fails),
    ''' True when nothing was due.
    ''' </summary>
    Public Function Stat_Based_Adaptive_Memory() As Boolean
        Dim proceed As Boolean = False

        Dim TheAdaptiveValue As New Memory.Adaptive_Values
        'Test que le système tourne !
        If TheAdaptiveValue.TestAmemory = False Then
            TheAdaptiveValue = Nothing
            Return False
        End If
        TheAdaptiveValue = Nothing

        If DateAndTime.Year(Now) > CorrectionYear Then proceed = True
        If Tools.DateConv.Week > CorrectionWeek Then proceed = True
        If CorrectionDay <= 7 Then proceed = True

        If Not proceed Then Return True

        'remise à zéro
        If CorrectionDay = 8 Then CorrectionDay = 1
        If CorrectionQuarter > 4 Then CorrectionQuarter = 1

        Dim aConnection As New OleDbConnection
        Dim aCommand As OleDbCommand
        Dim AvgValues(), StdValues() As Double
        Dim Minute As Integer

        aConnection.ConnectionString = Memory.Access.ConnectionString
        aConnection.Open()

        ' Quarter 1 is hours 0 to 5, quarter 4 hours 18 to 23.
        For HCounter As Integer = (CorrectionQuarter - 1) * 6 To CorrectionQuarter * 6 - 1
            AvgValues = ReadHour(aConnection, "AVGMATRIX01", HCounter)
            StdValues = ReadHour(aConnection, "STDMATRIX01", HCounter)

            For Minute = 0 To 59
                ' The more active the minute, the longer the wait before sleep; the more it
                ' varies, the higher the accuity.
                Dim Accuite As Integer = 2
                If StdValues(Minute) < 0.4 Then Accuite = 1
                If StdValues(Minute) < 0.2 Then Accuite = 0

                aCommand = aConnection.CreateCommand
                aCommand.CommandText = "UPDATE ADAPTIVE_VALUES SET ADAPTIVE = ?, ACCUITE = ? WHERE ADAY = ? AND AHOUR = ? AND AMINUTE = ?"
                aCommand.Parameters.AddWithValue("ADAPTIVE", CInt(Agressivite / 2 * (1 + AvgValues(Minute))))
                aCommand.Parameters.AddWithValue("ACCUITE", Accuite)
                aCommand.Parameters.AddWithValue("ADAY", CorrectionDay)
                aCommand.Parameters.AddWithValue("AHOUR", HCounter)
                aCommand.Parameters.AddWithValue("AMINUTE", Minute)
                aCommand.ExecuteNonQuery()
                aCommand.Dispose()
            Next
        Next

        ' Quarter 4 moves on to the next day; the next call resets the quarter to 1.
        CorrectionQuarter = CorrectionQuarter + 1
        If CorrectionQuarter > 4 Then CorrectionDay = CorrectionDay + 1
        CorrectionWeek = Tools.DateConv.Week
        CorrectionYear = DateAndTime.Year(Now)

        aCommand = aConnection.CreateCommand
        aCommand.CommandText = "UPDATE AI_PARAM SET CorrectionQuarter = ?, CorrectionDay = ?, CorrectionWeek = ?, CorrectionYear = ?"
        aCommand.Parameters.AddWithValue("CorrectionQuarter", CorrectionQuarter)
        aCommand.Parameters.AddWithValue("CorrectionDay", CorrectionDay)
        aCommand.Parameters.AddWithValue("CorrectionWeek", CorrectionWeek)
        aCommand.Parameters.AddWithValue("CorrectionYear", CorrectionYear)
        aCommand.ExecuteNonQuery()
        aCommand.Dispose()

        aConnection.Close()
        Return False
    End Function

    ' The 60 minutes of weekday CorrectionDay at hour AHour in one of the AVG/STD matrix tables.
    Private Function ReadHour(ByVal aConnection As OleDbConnection, ByVal Table As String, ByVal AHour As Integer) As Double()
        Dim Values(59) As Double
        Dim aCommand As OleDbCommand = aConnection.CreateCommand
        aCommand.CommandText = "SELECT * FROM " & Table & " WHERE ADAY = ? AND AHOUR = ?"
        aCommand.Parameters.AddWithValue("ADAY", CorrectionDay)
        aCommand.Parameters.AddWithValue("AHOUR", AHour)
        Dim Reader As OleDbDataReader = aCommand.ExecuteReader
        While Reader.Read
            For Minute As Integer = 0 To 59
                Values(Minute) = CDbl(Reader.Item("M" & Minute))
            Next
        End While
        Reader.Close()
        aCommand.Dispose()
        Return Values
    End Function

End Class
End Namespace
