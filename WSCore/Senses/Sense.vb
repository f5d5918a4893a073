Namespace Senses
''' <summary>
''' Base of every sense. A sense has a name (SenseController keys its collection by it), may give
''' an instant value, and may run a long sampling of n ticks, counted by Tick_Long.
''' </summary>
<Serializable()> _
Public MustInherit Class Sense

    Private _senseName As String
    Private _hasInstantValue As Boolean
    Private _hasLongSampling As Boolean
    Private _numberOfTicksToDo As Integer
    Private _longSamplingRunning As Boolean
    Private _longSamplingDone As Boolean
    Protected _numberOfTicksDone As Integer

    Protected Sub InitSense(ByVal Name As String, ByVal HasInstantValue As Boolean, ByVal HasLongSampling As Boolean)
        _senseName = Name
        _hasInstantValue = HasInstantValue
        _hasLongSampling = HasLongSampling
    End Sub

    Public ReadOnly Property SenseName() As String
        Get
            Return _senseName
        End Get
    End Property

    Public ReadOnly Property HasLongSampling() As Boolean
        Get
            Return _hasLongSampling
        End Get
    End Property

    Public ReadOnly Property NumberOfTicksDone() As Integer
        Get
            Return _numberOfTicksDone
        End Get
    End Property

    ''' <summary>
    ''' Starts a run of DoNTicks ticks.
    ''' </summary>
    Public Overridable Sub Prepare_LongSampling(ByVal DoNTicks As Integer)
        _numberOfTicksToDo = DoNTicks
        _numberOfTicksDone = 0
        _longSamplingDone = False
        _longSamplingRunning = True
    End Sub

    ''' <summary>
    ''' Counts one tick; the run is done when DoNTicks ticks are counted.
    ''' </summary>
    Public Overridable Sub Tick_Long()
        _numberOfTicksDone = _numberOfTicksDone + 1
        If _numberOfTicksDone >= _numberOfTicksToDo Then
            _longSamplingRunning = False
            _longSamplingDone = True
        End If
    End Sub

    Public Function IsLongSamplingRunning() As Boolean
        Return _longSamplingRunning
    End Function

    Public Function IsLongSamplingDone() As Boolean
        Return _longSamplingDone
    End Function

    Public Overridable Function Tick_LongValue() As Object
        Return Nothing
    End Function

    Public Overridable Function Tick_InstantValue() As Object
        Return Nothing
    End Function

    Public Overridable Sub StopSampling()
        _longSamplingRunning = False
    End Sub

End Class
End Namespace
