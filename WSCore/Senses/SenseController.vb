Imports System.Reflection
Imports System.Diagnostics
Imports System.Threading
Imports System.Timers

Namespace Senses

    ''' <summary>
    ''' All state is shared, so there is one sampling run per process; StartLongSampling, Tick and
    ''' GetLongResults all read the same collection and counter.
    ''' </summary>
    Public Class SenseController

        Public Event SleepModeAvailable(ByVal Accepted As Boolean, ByVal NonAcceptanceReason As Integer)
        Public Event ShutDownAvailable(ByVal Accepted As Boolean, ByVal NonAcceptanceReason As Integer)

        Private Shared _senses As Collection 'All sense are here
        Private Shared _tickTimer As Timers.Timer
        Private Shared _Running As Boolean
        Private Shared _DoneSampling As Boolean
        Private Shared _NbSenseCurrentlySampling As Integer
        ' Held by Tick and Clean, so ticks that overlap run one after another.
        Private Shared ReadOnly _tickLock As New Object

        Private Shared Sub createSenses()
            'Here we add sense object and name them in the _senses O_O
            Dim hardwareProbeSense As New Hardware_Detection.Probe
            Dim tempProbeSense As New Hardware_Detection.Temperature
            Dim networkTraffic As New Network_Traffic.NetworkTraffic

            Dim activeWindow As New Senses.User_Activity.ActiveWindow
            Dim cpuLoadSense As New Senses.Hardware_Activity.CPULoad
            Dim diskLoadSense As New Senses.Hardware_Activity.DiskLoad

            ' The collection is keyed by sense name, so each SenseName must be distinct. A
            ' repeated key makes Add throw and the start fails.
            _senses.Add(hardwareProbeSense, hardwareProbeSense.SenseName)
            _senses.Add(tempProbeSense, tempProbeSense.SenseName)
            _senses.Add(networkTraffic, networkTraffic.SenseName)
            _senses.Add(activeWindow, activeWindow.SenseName)
            _senses.Add(cpuLoadSense, cpuLoadSense.SenseName)
            _senses.Add(diskLoadSense, diskLoadSense.SenseName)
        End Sub

        Public Shared Sub Clean()
            'Put every to run state, just like after a new construction
            SyncLock _tickLock
                _Running = False
                ' With _Running cleared, the next StartLongSampling builds a new set of senses.
                _senses = Nothing
                _DoneSampling = False
                _NbSenseCurrentlySampling = 0
                If _tickTimer IsNot Nothing Then _tickTimer.Enabled = False
                _tickTimer = Nothing
            End SyncLock
        End Sub

        Public Shared Function StartLongSampling() As Boolean
            'Start all measure that need a long time resolution
            'Remember _Running to avoid two sampling at the same time
            If _Running Then Return True

            ' Returns True when a run is already going and False when this call starts one. Only
            ' Clean clears _Running, so a second run needs Clean first.
            If Not _Running Then _Running = True

            _senses = New Collection
            createSenses()

            _DoneSampling = False
            _NbSenseCurrentlySampling = 0

            _tickTimer = New Timers.Timer(100)
            ' Tick takes no parameters, but Visual Basic relaxed delegate conversion lets it
            ' handle Elapsed. Elapsed fires on a thread-pool thread.
            AddHandler _tickTimer.Elapsed, AddressOf Tick

            Dim i As Integer
            For i = 1 To _senses.Count
                Dim s As Sense = CType(_senses.Item(i), Sense)
                ' Only senses with long sampling are prepared and counted. At the 100 ms interval,
                ' 600 ticks come to about 60 seconds.
                If s.HasLongSampling Then
                    'Cancel any other long sampling process
                    s.Prepare_LongSampling(600)

                    Debug.Write("Start Sampling: " & s.SenseName & ControlChars.NewLine)

                    _NbSenseCurrentlySampling = _NbSenseCurrentlySampling + 1
                End If
            Next

            _tickTimer.Start()
            Return False
        End Function

        Public Shared Function DoneSampling() As Boolean
            'Return true if the sampling is over
            If _NbSenseCurrentlySampling > 0 Then
                Return False
            End If

            Return True
        End Function

        Public Shared Function GetLongResults() As SamplingResult
            'Return result after long sampling
            Dim result As New SamplingResult
            'May not be null if arrive late
            'Check DoneSampling to determine when this method really should be called

            Dim i As Integer
            ' The Collection is 1-based. _senses is Nothing before StartLongSampling and after
            ' Clean, so call this only between them, once DoneSampling is True.
            For i = 1 To _senses.Count
                Dim s As Sense = CType(_senses.Item(i), Sense)
                If s.HasLongSampling Then
                    Debug.Write("Result for " & s.SenseName & ": " & s.Tick_LongValue & ControlChars.NewLine)

                    Dim res As New SenseResult
                    res.SenseName = s.SenseName
                    res.SenseValueType = "Avg Received"
                    res.SenseValue = s.Tick_LongValue
                    result.Results.Add(res)
                End If
            Next

            Return result
        End Function

        Public Shared Sub Tick()
            'Tick mean that a time factor pass as tried by a change in the elapse property of 
            'a time object

            SyncLock _tickLock
                ' A tick that was already on its way when the sampling ended or Clean ran, or that
                ' comes before StartLongSampling has started the timer, does nothing.
                If _tickTimer Is Nothing OrElse Not _tickTimer.Enabled Then Return
                Dim i As Integer
                For i = 1 To _senses.Count
                    Dim s As Sense = CType(_senses.Item(i), Sense)
                    If (s.HasLongSampling And s.IsLongSamplingRunning) Then
                        'Has a long sampling
                        'Should be a delegate... I know pointer when you see one o_O
                        s.Tick_Long()
                        If s.IsLongSamplingDone Then
                            ' Each sense that reports done comes off the count. At zero the timer
                            ' stops and DoneSampling turns True.
                            _NbSenseCurrentlySampling = _NbSenseCurrentlySampling - 1
                        End If
                    End If
                Next

                If _NbSenseCurrentlySampling <= 0 Then
                    _tickTimer.Enabled = False
                    Debug.Write("END OF TIMER")
                    _tickTimer = Nothing
                    Return
                End If
            End SyncLock
        End Sub

    End Class

End Namespace
