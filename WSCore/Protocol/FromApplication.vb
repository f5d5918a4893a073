' Holds process-wide shared state with no instance needed: two shared events that DoShutDown and
' DoShutDownScreen raise for whatever handlers other code has added, and a set of shared
' properties, each of which only stores or returns its own field.
Namespace Protocol
Public Class FromApplication

    Public Delegate Sub OnShutDownAvailableEventHandler()
    ''' <summary>
    ''' Handlers are added on the class itself, since the event is shared; raising it with no
    ''' handlers attached does nothing.
    ''' </summary>
    Public Shared Event OnShutDownAvailable As OnShutDownAvailableEventHandler

    Public Delegate Sub OnShutDownScreenAvailableEventHandler()
    Public Shared Event OnShutDownScreenAvailable As OnShutDownScreenAvailableEventHandler

    Public Shared Sub DoShutDown()
        RaiseEvent OnShutDownAvailable()
    End Sub
    Public Shared Sub DoShutDownScreen()
        RaiseEvent OnShutDownScreenAvailable()
    End Sub

    Private Shared _DebugMode As Boolean = False
    Public Shared Property Debugmode() As Boolean
        Set(ByVal value As Boolean)
            ' _Debugmode and _DebugMode are the same field, because VB identifiers ignore case.
            _Debugmode = value
        End Set
        Get

            Return _Debugmode

        End Get
    End Property
    Private Shared _RUFUS_Busy As Boolean = False
    Public Shared Property RUFUS_Busy() As Boolean
        Set(ByVal value As Boolean)
            _RUFUS_Busy = value
        End Set
        Get

            Return _RUFUS_Busy

        End Get
    End Property

    ''' <summary>
    ''' Unlike _ShutdownSteps, this has no initial value, so it reads as Nothing until set.
    ''' </summary>
    Private Shared _Application_NoVersion As String
    Public Shared Property Application_NoVersion() As String
        Set(ByVal value As String)
            _Application_NoVersion = value
        End Set
        Get
            Return _Application_NoVersion
        End Get
    End Property
    Private Shared _ShutdownSteps As String = ""
    Public Shared Property ShutDownSteps() As String
        Set(ByVal value As String)
            _ShutdownSteps = value
        End Set
        Get
            Return _ShutdownSteps
        End Get
    End Property

    ''' <summary>
    ''' Set when the user cancels a planned sleep; cleared when a new shutdown sequence is planned.
    ''' </summary>
    Private Shared _UserExit As Boolean = False
    Public Shared Property UserExit() As Boolean
        Set(ByVal value As Boolean)
            _UserExit = value
        End Set
        Get
            Return _UserExit
        End Get
    End Property

    Private Shared _postpone As Integer = 0
    Public Shared Property postpone() As Integer
        Set(ByVal value As Integer)
            _postpone = value
        End Set
        Get
            Return _postpone
        End Get
    End Property


End Class
End Namespace
