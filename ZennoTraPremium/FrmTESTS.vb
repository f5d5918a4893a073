Imports System.Runtime.InteropServices
Imports System.Text
Imports WSCore
Imports WSCore.Brain
Imports WSCore.Senses

''' <summary>
''' Test window that shows the shutdown protocol state and the long sampling results, and can run
''' one beat of Think by hand.
''' </summary>
Public Class FrmTESTS

    ''' <summary>
    ''' GetLastInputInfo expects cbSize to hold the size of this structure before the call.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> _
    Private Structure LASTINPUTINFO
        Public cbSize As Integer
        Public dwTime As Integer
    End Structure

    ''' <summary>
    ''' On return, dwTime holds the tick count of the last keyboard or mouse input.
    ''' </summary>
    Private Declare Function GetLastInputInfo Lib "user32.dll" (ByRef plii As LASTINPUTINFO) As Boolean

    Private Sub ShowState(ByVal Report As StringBuilder)
        Report.AppendLine("ShutDownSteps: " & Protocol.FromApplication.ShutDownSteps)
        Report.AppendLine("postpone: " & Protocol.FromApplication.postpone)
        Report.AppendLine("Long sampling:")
        ' While the long sampling runs, no results are read.
        If Not SenseController.DoneSampling Then
            Report.AppendLine("  running")
        Else
            ' GetLongResults has no senses to read before the first long sampling.
            Try
                For Each Res As SenseResult In SenseController.GetLongResults.Results
                    Report.AppendLine("  " & Res.SenseName & " (" & Res.SenseValueType & "): " & CStr(Res.SenseValue))
                Next
            Catch ex As Exception
                Report.AppendLine("  none")
            End Try
        End If
        TXTResult.Text = Report.ToString
    End Sub

    Private Sub FrmTESTS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ShowState(New StringBuilder)
    End Sub

    ''' <summary>
    ''' Runs one beat on this thread with the activity of this moment, as the activity timer would.
    ''' </summary>
    Private Sub BTThink_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTThink.Click
        Dim Report As New StringBuilder
        Dim LastInput As LASTINPUTINFO
        Dim Inactivity As Long
        Dim ActiveProcess As String
        Dim BeatTime As Date = Now

        ' This form sets RUFUS_Busy before a beat and does not clear it, so a second click is
        ' refused until something else clears it.
        If Protocol.FromApplication.RUFUS_Busy Then
            Report.AppendLine("Rufus is busy with a beat.")
            ShowState(Report)
            Exit Sub
        End If

        LastInput.cbSize = Marshal.SizeOf(LastInput)
        GetLastInputInfo(LastInput)
        ' Milliseconds since the last input, in whole minutes: input 150000 ms ago gives 2. Both
        ' values are widened to Long before the subtraction.
        Inactivity = (CLng(Environment.TickCount) - CLng(LastInput.dwTime)) \ 60000
        ActiveProcess = CStr((New User_Activity.ActiveWindow).Tick_InstantValue)

        Report.AppendLine("Active process: " & ActiveProcess)
        Report.AppendLine("Inactivity: " & Inactivity & " mn")

        Protocol.FromApplication.RUFUS_Busy = True
        ' Input within the last minute counts as active. The weekday counts Monday as 1, as
        ' PROCESS_LOG and ACTIVITY_LOG do.
        Dim Rufus As New Think(ActiveProcess, Inactivity = 0, Inactivity, Weekday(BeatTime, FirstDayOfWeek.Monday), Hour(BeatTime), Minute(BeatTime))
        Rufus.CallRufus()
        Rufus = Nothing

        ' Called after the beat, so the protocol values reflect what the beat changed.
        ShowState(Report)
    End Sub

    Private Sub BTClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTClose.Click
        Me.Close()
    End Sub

End Class
