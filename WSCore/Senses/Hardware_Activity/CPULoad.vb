Namespace Senses.Hardware_Activity

''' <summary>
''' The diffcult thing with this sense is that it takes several ticks to measure
''' </summary>
''' <remarks></remarks>
Public Class CPULoad
    Inherits Sense
    Private m_SamplingTotal As Double
    Private NumberofSamplingTaken As Long
    Private m_PerformanceCounter As System.Diagnostics.PerformanceCounter
    Sub New()

        MyBase.InitSense("WS Cpu Load", False, True)

    End Sub
    ''' <summary>
    ''' Resets the total and the count and opens a new counter, so each sampling run averages only
    ''' its own ticks. The new counter is read once here, since a rate counter's first value is
    ''' always 0, so the first tick measures from this call.
    ''' </summary>
    Public Overrides Sub Prepare_LongSampling(ByVal DoNTicks As Integer)
        MyBase.Prepare_LongSampling(DoNTicks)
        MyBase._numberOfTicksDone = 0
        m_SamplingTotal = 0.0

        m_PerformanceCounter = New System.Diagnostics.PerformanceCounter("Processor", "% Processor Time", "_Total")
        m_PerformanceCounter.NextValue()
        NumberofSamplingTaken = 0

    End Sub
    Public Overrides Sub Tick_Long()


        Dim CpuLoadI As Double
        CpuLoadI = m_PerformanceCounter.NextValue()
        m_SamplingTotal = m_SamplingTotal + CpuLoadI
        NumberofSamplingTaken = NumberofSamplingTaken + 1
        MyBase.Tick_Long()
    End Sub
    Public Overrides Function Tick_LongValue() As Object

        Dim Finalvalue As Double
        ' Mean of all ticks in percent: samples 20, 40 and 60 give 40. If no tick ran, 0 / 0 gives
        ' NaN rather than an error.
        Finalvalue = m_Samplingtotal / NumberofSamplingTaken
        System.Diagnostics.Debug.Write("Total CpuLoad: " & Finalvalue & vbCrLf)

        Return Finalvalue
    End Function

    ''' <summary>
    ''' Call only after Prepare_LongSampling, which creates the counter disposed here.
    ''' </summary>
    Public Overrides Sub StopSampling()

        MyBase.StopSampling()
        MyBase._numberOfTicksDone = 0
        m_SamplingTotal = 0.0
        m_PerformanceCounter.Dispose()
        m_PerformanceCounter = Nothing
        NumberofSamplingTaken = 0

    End Sub

End Class
End Namespace
