' Measures network throughput in KB/s over every instance of the Network Interface
' performance-counter category. The nested class holds the sent and received counters of one
' instance, and each sampling path builds a fresh list of them and resets the shared totals. Long
' sampling is run by the controller calling Prepare_LongSampling, then Tick_Long repeatedly, then
' Tick_LongValue for the average received rate per tick. Start samples in a blocking loop and
' StartAsync on a timer, both until SamplingSeconds have passed, the latter raising
' SamplingFinished with the totals.
Imports System.Collections.Generic
Imports System.Diagnostics
Imports System.Threading
Imports System.Timers
Namespace Senses.Network_Traffic
Public Class NetworkTraffic
    Inherits Sense

    ''' <summary>
    ''' Each read of SentCounter or RecvCounter takes a new counter sample, so the value is the rate
    ''' since the previous read of that same counter.
    ''' </summary>
    Protected Class NetworkInterfaceSnoop
        Private nicName As String
        Private nicCheck As Boolean
        Dim perfCounter_SentData As PerformanceCounter
        Dim perfCounter_RecvData As PerformanceCounter

        'Initialisation
        Public Sub New(ByVal Name As String, ByVal Check As Boolean)
            nicName = Name
            nicCheck = Check

            perfCounter_SentData = New PerformanceCounter("Network Interface", "Bytes Sent/sec", nicName)
            perfCounter_RecvData = New PerformanceCounter("Network Interface", "Bytes Received/sec", nicName)
            ' A new rate counter's first value is always 0: it is read here, so the first sample
            ' measures from now.
            perfCounter_SentData.NextValue()
            perfCounter_RecvData.NextValue()
        End Sub

        Public Sub Dispose()
            perfCounter_SentData.Dispose()
            perfCounter_RecvData.Dispose()
        End Sub

        Public ReadOnly Property InterfaceName() As String
            Get
                Return nicName
            End Get
        End Property

        ''' <summary>
        ''' When False, Tick_Long and Start leave this interface out of the totals.
        ''' </summary>
        Public Property Snooping() As Boolean
            Get
                Return nicCheck
            End Get
            Set(ByVal NewValue As Boolean)
                nicCheck = NewValue
            End Set
        End Property

        Public ReadOnly Property SentCounter
            Get
                ' Bytes per second divided by 1024 gives KB/s to three decimals, so 1536 B/s reads
                ' as 1.5.
                Return Math.Round((perfCounter_SentData.NextValue / 1024), 3)
            End Get
        End Property

        Public ReadOnly Property RecvCounter
            Get
                Return Math.Round((perfCounter_RecvData.NextValue / 1024), 3)
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Used only by StartAsync, whose Elapsed handler is TimerTick.
    ''' </summary>
    Private SamplingTick As Timers.Timer
    Public Delegate Sub SamplingFinishedEventHandler(ByVal TotalSent As Double, ByVal TotalReceived As Double)
    Public Event SamplingFinished As SamplingFinishedEventHandler
    Private SamplingStartTimeStamp, SamplingFinishTimeStamp As Date
    Private SamplingTime As Double
    Private Nics As List(Of NetworkInterfaceSnoop)
    ''' <summary>
    ''' Sums of KB/s readings over interfaces and samples, not byte counts; dividing by the sample
    ''' count gives an average rate.
    ''' </summary>
    Private SamplingSentTotal As Double
    Private SamplingRecvTotal As Double
    Private NumberofSamplingTaken As Long

    Public ReadOnly Property NumberOfSampling() As Long
        Get
            Return NumberofSamplingTaken
        End Get
    End Property

    Public ReadOnly Property TotalSent() As Double
        Get
            Return SamplingSentTotal
        End Get
    End Property

    Public ReadOnly Property TotalReceived() As Double
        Get
            Return SamplingRecvTotal
        End Get
    End Property

    ''' <summary>
    ''' Length of a Start or StartAsync run, added to the start time to set its end; long sampling
    ''' does not read it.
    ''' </summary>
    Property SamplingSeconds() As Double
        Get
            Return SamplingTime
        End Get
        Set(ByVal NewTime As Double)
            SamplingTime = NewTime
        End Set
    End Property

    Public Sub New()
        MyBase.New()
        InitSense("WS Network Traffic", False, True)
    End Sub

    ''' <summary>
    ''' Resets the sample count and totals so Tick_LongValue averages only this run; DoNTicks is
    ''' passed to the base class unchanged.
    ''' </summary>
    Public Overrides Sub Prepare_LongSampling(ByVal DoNTicks As Integer)
        'Called before having a CanRunLongSampling = true
        'Here reset to make sure total will be accurate...
        'Name of sense, Length of sampling (enought not to overrun
        'Number of time you will get result
        MyBase.Prepare_LongSampling(DoNTicks)

        _numberOfTicksDone = 0

        ' Interfaces are listed again on every preparation, so adapters added or removed since the
        ' last run are picked up; the last run's counters are released. The totals restart at zero.
        Dim netCat As New PerformanceCounterCategory("Network Interface")
        If Nics IsNot Nothing Then Nics.ForEach(Sub(n) n.Dispose())
        Nics = New List(Of NetworkInterfaceSnoop)
        SamplingSentTotal = 0
        SamplingRecvTotal = 0
        Dim nic As NetworkInterfaceSnoop
        Dim nicName As String
        Dim niceC As String() = netCat.GetInstanceNames
        For Each nicName In niceC
            nic = New NetworkInterfaceSnoop(nicName, True)
            Nics.Add(nic)

            Debug.Write(nicName & ControlChars.NewLine)
        Next

        NumberofSamplingTaken = 0
    End Sub

    ''' <summary>
    ''' The sample count rises by one per call, not per interface, so the average is per tick and
    ''' summed over interfaces.
    ''' </summary>
    Public Overrides Sub Tick_Long()
        'Each tick sense need to test for _Running for end condition
        'You should also call only once ToDo_EndLongSampling()
        For Each nic As NetworkInterfaceSnoop In Nics
            If nic.Snooping Then
                Dim tSentData, tRecvData As Double
                tSentData = nic.SentCounter
                tRecvData = nic.RecvCounter

                SamplingSentTotal += tSentData
                SamplingRecvTotal += tRecvData
            End If
        Next

        NumberofSamplingTaken = NumberofSamplingTaken + 1
        MyBase.Tick_Long()
    End Sub

    Public Overrides Function Tick_LongValue() As Object
        Debug.Write("Total Rcv: " & TotalReceived & " in " & NumberOfSampling & " measures" & ControlChars.NewLine)
        ' Totals of 30 over 10 ticks give 3 KB/s; with no tick taken the Double division by 0
        ' gives NaN or infinity instead of throwing.
        Return TotalReceived / NumberOfSampling
    End Function

    Public Overrides Sub StopSampling()
        MyBase.StopSampling()
        ' Later Tick_Long calls find no interface to read until Prepare_LongSampling builds a new
        ' list.
        Nics.Clear()
    End Sub

    ''' <summary>
    ''' Blocks the calling thread for SamplingSeconds, reading every snooping interface about ten
    ''' times a second and tracing each reading.
    ''' </summary>
    Public Sub Start()
        Dim netCat As New PerformanceCounterCategory("Network Interface")
        Nics = New List(Of NetworkInterfaceSnoop)
        SamplingSentTotal = 0
        SamplingRecvTotal = 0
        Dim nic As NetworkInterfaceSnoop
        Dim nicName As String
        Dim niceC As String() = netCat.GetInstanceNames
        For Each nicName In niceC
            nic = New NetworkInterfaceSnoop(nicName, True)
            Nics.Add(nic)

            Medic.TraceWindow.Trace(nicName & ControlChars.NewLine)
        Next

        SamplingStartTimeStamp = Now
        SamplingFinishTimeStamp = SamplingStartTimeStamp
        SamplingFinishTimeStamp = SamplingFinishTimeStamp.AddSeconds(SamplingTime)

        NumberofSamplingTaken = 0
        ' Each pass counts one sample; 2 seconds with 100 ms sleeps gives at most about 20 passes,
        ' fewer as the reads take time.
        While Now.CompareTo(SamplingFinishTimeStamp) < 0
            For Each snoop As NetworkInterfaceSnoop In Nics
                If snoop.Snooping Then
                    Dim tSentData, tRecvData As Double
                    tSentData = snoop.SentCounter
                    tRecvData = snoop.RecvCounter

                    SamplingSentTotal += tSentData
                    SamplingRecvTotal += tRecvData

                    Medic.TraceWindow.Trace(snoop.InterfaceName & "S:" & tSentData & " R:" & tRecvData & ControlChars.NewLine)
                End If
            Next

            NumberofSamplingTaken = NumberofSamplingTaken + 1
            Thread.Sleep(100)
        End While
    End Sub

    ''' <summary>
    ''' Returns at once; Elapsed of a Timers.Timer without a synchronizing object runs on a
    ''' thread-pool thread, so TimerTick updates the totals off the caller's thread.
    ''' </summary>
    Public Sub StartAsync()
        Dim netCat As New PerformanceCounterCategory("Network Interface")
        Nics = New List(Of NetworkInterfaceSnoop)
        SamplingSentTotal = 0
        SamplingRecvTotal = 0

        If SamplingTick IsNot Nothing Then SamplingTick.Dispose()
        SamplingTick = New Timers.Timer(100) 'Calculate 10 times per second
        AddHandler SamplingTick.Elapsed, AddressOf TimerTick

        Dim nic As NetworkInterfaceSnoop
        Dim nicName As String
        Dim niceC As String() = netCat.GetInstanceNames
        For Each nicName In niceC
            nic = New NetworkInterfaceSnoop(nicName, True)
            Nics.Add(nic)
        Next

        SamplingStartTimeStamp = Now
        SamplingFinishTimeStamp = SamplingStartTimeStamp
        SamplingFinishTimeStamp = SamplingFinishTimeStamp.AddSeconds(SamplingTime)

        SamplingTick.Start()
    End Sub

    Sub TimerTick(ByVal sender As Object, ByVal e As ElapsedEventArgs)
        ' The end check comes before reading, so the late tick only stops the timer and raises the
        ' event with the totals so far; this path does not count samples.
        If Now.CompareTo(SamplingFinishTimeStamp) > 0 Then
            SamplingTick.Stop()

            RaiseEvent SamplingFinished(SamplingSentTotal, SamplingRecvTotal)
            Return
        End If

        ' Every interface is read here, including any whose Snooping is False.
        For Each nic As NetworkInterfaceSnoop In Nics
            SamplingSentTotal += nic.SentCounter
            SamplingRecvTotal += nic.RecvCounter
        Next
    End Sub

End Class
End Namespace
