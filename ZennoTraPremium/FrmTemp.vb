Imports System.Data.OleDb
Imports WSCore.Senses.Hardware_Detection

''' <summary>
''' Shows the CPU temperatures, refreshed by a timer, and edits the alert and sleep thresholds kept
''' in CORTEX.
''' </summary>
Public Class FrmTemp

    ''' <summary>
    ''' One sensor object is reused for every refresh.
    ''' </summary>
    Private TempSense As New Temperature

    ''' <summary>
    ''' GetCPUTemp leaves index 0 as a placeholder; readings start at index 1.
    ''' </summary>
    Private Sub ShowTemperatures()
        Dim CPUDegree() As Double = TempSense.GetCPUTemp

        LstTemp.Items.Clear()
        ' With no reading past index 0, only this line shows, because the loop below runs from 1
        ' to Length - 1 and adds nothing.
        If CPUDegree.Length <= 1 Then
            LstTemp.Items.Add("No temperature sensor")
        End If
        For i As Integer = 1 To CPUDegree.Length - 1
            ' One decimal, so 45.26 is shown as 45.3 °C.
            LstTemp.Items.Add("CPU " & i & ": " & String.Format("{0:n1}", CPUDegree(i)) & " °C")
        Next
    End Sub

    ''' <summary>
    ''' Temperature.TempAlert reads these four CORTEX columns; this form is the only one that writes
    ''' them.
    ''' </summary>
    Private Sub FrmTemp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim DB_CN As New OleDbConnection
        Dim DB_CMD As OleDbCommand
        Dim DB_RD As OleDbDataReader

        DB_CN.ConnectionString = WSCore.Brain.Memory.Access.ConnectionString
        DB_CN.Open()
        DB_CMD = DB_CN.CreateCommand
        DB_CMD.CommandText = "SELECT AlertTemp, DegreeAlert, SleepTemp, DegreeSleep FROM CORTEX"
        DB_RD = DB_CMD.ExecuteReader
        ' Only the first CORTEX row is read. With no row, or a null column, the control keeps its
        ' designer value.
        If DB_RD.Read Then
            If Not IsDBNull(DB_RD("AlertTemp")) Then ChkAlert.Checked = CBool(DB_RD("AlertTemp"))
            ' Setting Value throws ArgumentOutOfRangeException when the stored degree lies outside
            ' the control's Minimum and Maximum.
            If Not IsDBNull(DB_RD("DegreeAlert")) Then NUDAlert.Value = CDec(DB_RD("DegreeAlert"))
            If Not IsDBNull(DB_RD("SleepTemp")) Then ChkSleep.Checked = CBool(DB_RD("SleepTemp"))
            If Not IsDBNull(DB_RD("DegreeSleep")) Then NUDSleep.Value = CDec(DB_RD("DegreeSleep"))
        End If
        DB_RD.Close()
        DB_CMD.Dispose()
        DB_CN.Close()

        ShowTemperatures()
        ' The timer starts only after the first fill, so the list is already shown before the
        ' first tick.
        TMRTemp.Enabled = True
    End Sub

    Private Sub TMRTemp_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TMRTemp.Tick
        ShowTemperatures()
    End Sub

    Private Sub BTSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTSave.Click
        Dim DB_CN As New OleDbConnection
        Dim DB_CMD As OleDbCommand

        DB_CN.ConnectionString = WSCore.Brain.Memory.Access.ConnectionString
        DB_CN.Open()
        DB_CMD = DB_CN.CreateCommand
        ' There is no WHERE clause, so every CORTEX row gets these values.
        DB_CMD.CommandText = "UPDATE CORTEX SET AlertTemp=?, DegreeAlert=?, SleepTemp=?, DegreeSleep=?"
        ' OleDb binds the ? placeholders by position.
        DB_CMD.Parameters.AddWithValue("@AlertTemp", ChkAlert.Checked)
        ' CInt rounds the degrees to whole numbers, halves to even: 70.5 is stored as 70.
        DB_CMD.Parameters.AddWithValue("@DegreeAlert", CInt(NUDAlert.Value))
        DB_CMD.Parameters.AddWithValue("@SleepTemp", ChkSleep.Checked)
        DB_CMD.Parameters.AddWithValue("@DegreeSleep", CInt(NUDSleep.Value))
        DB_CMD.ExecuteNonQuery()
        DB_CMD.Dispose()
        DB_CN.Close()

        ' Save closes the window after writing. BTClose closes without writing, so changes are
        ' lost.
        Me.Close()
    End Sub

    Private Sub BTClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTClose.Click
        Me.Close()
    End Sub

End Class
