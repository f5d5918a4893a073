' Measures the average system-wide file read rate over a sampling run. Prepare_LongSampling opens
' the counter and resets the totals, each Tick_Long adds one reading, Tick_LongValue divides the
' sum by the reading count and by 1000, and StopSampling disposes the counter. The calls need that
' order, since the counter exists only between prepare and stop.
Namespace Senses.Hardware_Activity


Public Class DiskLoad
    Inherits Sense
    Private m_SamplingTotal As Double
    Private NumberofSamplingTaken As Long
    Private m_PerformanceCounter As System.Diagnostics.PerformanceCounter
    Sub New()

        MyBase.InitSense("WS Disk Load", False, True)

    End Sub
    Public Overrides Sub Prepare_LongSampling(ByVal DoNTicks As Integer)
        MyBase.Prepare_LongSampling(DoNTicks)
        MyBase._numberOfTicksDone = 0
        m_SamplingTotal = 0

        ' Counts file read bytes per second for the whole system, not for one disk. A new rate
        ' counter's first value is always 0, so it is read here and not averaged in.
        m_PerformanceCounter = New System.Diagnostics.PerformanceCounter("System", "File Read Bytes/sec")
        m_PerformanceCounter.NextValue()
        NumberofSamplingTaken = 0

    End Sub
    Public Overrides Sub Tick_Long()


        Dim DiskRead As Double
        DiskRead = m_PerformanceCounter.NextValue()
        m_SamplingTotal = m_SamplingTotal + DiskRead
        NumberofSamplingTaken = NumberofSamplingTaken + 1
        MyBase.Tick_Long()
    End Sub
    Public Overrides Function Tick_LongValue() As Object

        Dim Finalvalue As Double
        ' Example: readings of 2,000,000 and 4,000,000 over two ticks give 6,000,000 / 2 / 1000 =
        ' 3000 thousand bytes per second; with no ticks taken, the Double division 0 / 0 gives
        ' NaN.
        Finalvalue = m_SamplingTotal / NumberofSamplingTaken / 1000

        System.Diagnostics.Debug.Write("Total DiskReadKBytes/Sec: " & Finalvalue & vbCrLf)


        Return Finalvalue

    End Function

    Public Overrides Sub StopSampling()

        MyBase.StopSampling()
        MyBase._numberOfTicksDone = 0
        m_SamplingTotal = 0
        m_PerformanceCounter.Dispose()
        m_PerformanceCounter = Nothing
        NumberofSamplingTaken = 0

    End Sub

End Class
End Namespace
