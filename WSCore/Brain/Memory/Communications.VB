Imports WSCore.Tools
Namespace Brain.Memory
Public Class Communications

    ''' <summary>
    ''' Username of the machine sending the data to WS Server
    ''' </summary>
    Private _COMToServer As String
    ''' <summary>
    ''' Username of the server in response
    ''' </summary>
    Private _ComFromServer As String

    ''' <summary>
    ''' Type of the communication account 
    ''' 1 = For ZennoTra COM to server
    ''' 2 = For ZennoTra COM from server
    ''' </summary>
    Private _type As Byte
    ''' <summary>
    ''' Name of the server account
    ''' </summary>
    Private _name As String
    ''' <summary>
    ''' SSL is used or not for the connection
    ''' </summary>
    Private _ssl As Boolean
    ''' <summary>
    ''' SMTP server port used if the COM is to the WS Server
    ''' </summary>
    Private _smtpPort As Long
    ''' <summary>
    ''' The pop3 server port used for COM from the WS Servers
    ''' </summary>
    Private _pop3Port As Long
    ''' <summary>
    ''' The pop3 server address used for COM from the WS Servers
    ''' </summary>
    Private _pop3Address As String
    ''' <summary>
    ''' The smtp server address used for COM to the WS Servers
    ''' </summary>
    Private _smtpAddress As String

    ''' <summary>
    ''' Boolean = True used for NT Credential
    ''' </summary>
    Private _NTCRED As String

    Public Property NTCRED() As String
        Get
            Return _NTCRED
        End Get
        Set(ByVal Value As String)
            _NTCRED = Value
        End Set
    End Property

#Region "Properties"

    Public Property type() As Byte
        Get
            Return _type
        End Get
        Set(ByVal Value As Byte)
            _type = Value
        End Set
    End Property

    Public Property name() As String
        Get
            Return _name
        End Get
        Set(ByVal Value As String)
            _name = Value
        End Set
    End Property

    Public Property ssl() As Boolean
        Get
            Return _ssl
        End Get
        Set(ByVal Value As Boolean)
            _ssl = Value
        End Set
    End Property


    Public Property smtpPort() As Long
        Get
            Return _smtpPort
        End Get
        Set(ByVal Value As Long)
            _smtpPort = Value
        End Set
    End Property


    Public Property pop3Port() As Long
        Get
            Return _pop3Port
        End Get
        Set(ByVal Value As Long)
            _pop3Port = Value
        End Set
    End Property


    Public Property pop3Address() As String
        Get
            Return _pop3Address
        End Get
        Set(ByVal Value As String)
            _pop3Address = Value
        End Set
    End Property


    Public Property smtpAddress() As String
        Get
            Return _smtpAddress
        End Get
        Set(ByVal Value As String)
            _smtpAddress = Value
        End Set
    End Property

    Public Property COMToServer() As String
        Get
            Return _COMToServer
        End Get
        Set(ByVal Value As String)
            _COMToServer = Value
        End Set
    End Property


    Public Property ComFromServer() As String
        Get
            Return _ComFromServer
        End Get
        Set(ByVal Value As String)
            _ComFromServer = Value
        End Set
    End Property


#End Region

    ''' <summary>
    ''' Communication account class
    ''' </summary>
    Sub New()

        Dim olecmd As OleDb.OleDbCommand
        Dim oleDbConnect As New OleDb.OleDbConnection
        Dim oleDbDatareader As OleDb.OleDbDataReader
        Dim CommandText As String


        CommandText = "SELECT * FROM COMM_PARAM WHERE ACTIVE = true"

        oleDbConnect.ConnectionString = WSCore.Brain.Memory.Access.ConnectionString

        Try
            oleDbConnect.Open()


            olecmd = oleDbConnect.CreateCommand
            olecmd.CommandText = CommandText
            oleDbDatareader = olecmd.ExecuteReader

            If oleDbDatareader.HasRows Then
                While oleDbDatareader.Read

                    _COMToServer = WSCRYPTO.Decode(oleDbDatareader("COMToServer"))
                    _ComFromServer = WSCRYPTO.Decode(oleDbDatareader("ComFromServer"))

                    _type = oleDbDatareader("TYPE")
                    _name = oleDbDatareader("NAME")
                    _ssl = oleDbDatareader("SSL")
                    _pop3Port = oleDbDatareader("POP3PORT")
                    _smtpPort = oleDbDatareader("SMTPPORT")
                    _pop3Address = oleDbDatareader("POP3ADDRESS")
                    _smtpAddress = oleDbDatareader("SMTPADDRESS")
                    _NTCRED = oleDbDatareader("NTCRED")

                End While
            End If

            oleDbDatareader.Close()
            olecmd.Dispose()

            oleDbConnect.Close()

        Catch oException As Exception
            If WSCore.Protocol.FromApplication.Debugmode Then
                Debug.Write("Database Connection failed to open successfully. " & oException.ToString & vbCrLf)
            End If
        End Try

    End Sub

End Class
End Namespace
