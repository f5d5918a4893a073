Namespace Tools.Emails
''' <summary>
''' This class implements the base mechanisms needed for all communication
''' with internet protocol servers.  These are in the form of commands-outcomes.
''' </summary>
Public Class TComBase
    ' For debugging purposes
    Private DebugMode As Boolean = False

    ' For secure sockets
    Private certificateErrors As System.Collections.Hashtable
    Private soutSSL As System.Net.Security.SslStream

    ' not sure yet what it is....
    Private KnownClientCommands As New ArrayList
    Private KnownAnswers As New ArrayList

    Private serverSocket As Net.Sockets.TcpClient     ' this class can gry the port to comunicate with
    Private sout As Net.Sockets.NetworkStream   ' This can read/write from/to the port
    Private Buffer As String    ' Contains result read from the port
    Private BufferBuilder As System.Text.StringBuilder  ' Another way to store the Buffer 

    Private _serverAddress As String
    Private _serverPort As Integer
    Private _serverUsesSSL As Boolean

    ''' <summary>
    ''' True if no error occurred on the last operation, false otherwise.
    ''' </summary>
    Private _ok As Boolean

    ''' <summary>
    ''' Gets the low level error description if OK was false.
    ''' This should be called as soon as OK gets false.
    ''' </summary>
    Private _lastError As String

    Private _Status As TComStatus = TComStatus.Authorization


    Protected Property ServerAddress()
        Get
            Return _serverAddress
        End Get
        Set(value)
            _serverAddress = value
        End Set
    End Property

    Protected Property ServerPort()
        Get
            Return _serverPort
        End Get
        Set(value)
            _serverPort = value
        End Set
    End Property

    Protected Property ServerUsesSSL()
        Get
            Return _serverUsesSSL
        End Get
        Set(value)
            _serverUsesSSL = value
        End Set
    End Property

    Public ReadOnly Property OK()
        Get
            Return _ok
        End Get
    End Property

    Public ReadOnly Property LastError()
        Get
            Return _lastError
        End Get
    End Property

    ''' <summary>
    ''' State machine control
    ''' </summary>
    ''' <remarks></remarks>
    Protected Property Status()
        Get
            Return _Status
        End Get
        Set(value)
            _Status = value
        End Set
    End Property

    Public Shared Function ValidateServerCertificate(ByVal sender As Object, ByVal certificate As System.Security.Cryptography.X509Certificates.X509Certificate, ByVal chain As System.Security.Cryptography.X509Certificates.X509Chain, ByVal sslPolicyErrors As System.Net.Security.SslPolicyErrors) As Boolean
        ' Any name mismatch, untrusted chain or missing certificate makes AuthenticateAsClient
        ' throw.
        If sslPolicyErrors = Net.Security.SslPolicyErrors.None Then
            Return True
        End If
        Console.WriteLine("Certificate error: {0}", sslPolicyErrors)

        ' Do not allow this client to communicate with unauthenticated servers.
        Return False
    End Function

    Protected Sub SwitchOnSSL()
        ' Needs sout from ConnectToServer; with leaveInnerStreamOpen False, closing soutSSL also
        ' closes sout.
        soutSSL = New System.Net.Security.SslStream(sout, False, New System.Net.Security.RemoteCertificateValidationCallback(AddressOf ValidateServerCertificate), Nothing)
        ' ServerAddress is the host name the server certificate must match.
        soutSSL.AuthenticateAsClient(ServerAddress)
    End Sub

    ''' <summary>
    ''' Creates the socket connection to the server AND READS THE CONNECT ANSWER
    ''' </summary>
    ''' <remarks></remarks>
    Protected Sub ConnectToServer()
        serverSocket = New System.Net.Sockets.TcpClient()
        Try
            serverSocket.Connect(ServerAddress, ServerPort)
            sout = serverSocket.GetStream  'this allows me to write into it
            If ServerUsesSSL Then
                SwitchOnSSL()
            End If

        Catch ex As Exception
            ' A failed TCP connect or a rejected SSL handshake ends here; only this failure path
            ' sets OK, so on success OK keeps its earlier value.
            SetOK(False)
            SetLastError("Before Connection: " & ex.Message)
            Return
        End Try
        ' The server speaks first, so its greeting is read here, before any command is sent.
        If ServerUsesSSL Then
            SSLRead()
        Else
            lowLevelRead()
        End If

        ' I unfortunately have to simulate that the connect was already called by calling the client event by
        ' myself, since obviously it was not called as the socket was not created
        For Each comm As TClientCommand In KnownClientCommands
            If comm.commandName.Equals("CONNECT") Then
                Dim comm2 As New TClientCommand("CONNECT", comm.commandStatus, BufferBuilder.ToString())
                comm.CallEvent(Me, comm2)
            End If
        Next
    End Sub

    ' Can close the connection. 
    Protected Sub CloseConnection()
        If sout IsNot Nothing Then
            sout.Close()
        End If
        If serverSocket IsNot Nothing Then
            serverSocket.Close()
        End If
    End Sub


    ''' <summary>
    ''' Switches the socket to SSL. Note this is only at the socket level.
    ''' There might be higher protocol level instructions that need to be sent
    ''' before.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SwitchToSSL()
        ' The flag is set before the handshake, and an exception from AuthenticateAsClient goes to
        ' the caller.
        ServerUsesSSL = True

        soutSSL = New System.Net.Security.SslStream(sout, False, New System.Net.Security.RemoteCertificateValidationCallback(AddressOf ValidateServerCertificate), Nothing)
        soutSSL.AuthenticateAsClient(ServerAddress)
    End Sub


    ' Declares a client command. Each Client Command leads to a success or a failed commandDelegate.
    Protected Sub DeclareClientCommand(ByVal Mnemo As String, ByVal HappensAtStage As TComStatus, ByVal execute As TClientCommandDelegate)
        Dim newCommand As New TClientCommand
        newCommand.commandName = Mnemo
        newCommand.commandStatus = HappensAtStage
        AddHandler newCommand.commandDelegate, execute
        ' Names may repeat; CallClientCommand uses only the first declared match.
        KnownClientCommands.Add(newCommand)
    End Sub

    ''' <summary>
    ''' Prepares to new operations. Erases errors.
    ''' </summary>
    ''' <remarks>
    ''' Run before every operation.
    ''' </remarks>
    Protected Sub ClearErrors()
        _ok = False
        _lastError = ""
    End Sub

    ' Sets whether the operation worked ok         
    Protected Sub SetOK(ByVal value As Boolean)
        _ok = value
    End Sub

    ''' <summary>
    ''' Assigns the value to LastError.
    ''' </summary>
    ''' <param name="value"></param>
    ''' <remarks></remarks>
    Protected Sub SetLastError(ByVal value As String)
        _lastError = value
    End Sub

    Protected Sub CallClientCommand(ByVal Mnemo As String, ByVal Param As String, Optional ByVal ReadExtra As Boolean = False)
        ' Make sure to initialize OK and LastError
        ClearErrors()
        Dim myCommand As TClientCommand
        For Each command As TClientCommand In KnownClientCommands
            ' Names are matched case-sensitively against Mnemo.
            If command.commandName.Equals(Mnemo) Then
                ' An empty Param still leaves the space, so "NOOP" is sent as "NOOP " & vbCrLf.
                lowLevelWrite(Mnemo & " " & Param & vbCrLf)
                ' The plain read takes only what has arrived, so the server gets time to answer:
                ' 1000 ms in lowLevelWrite, 800 ms here, 1000 ms in lowLevelRead.
                System.Threading.Thread.Sleep(800)
                If ServerUsesSSL Then
                    SSLRead()
                Else
                    ' ReadExtra only applies to plain connections; SSLRead reads until silence
                    ' anyway.
                    lowLevelRead(ReadExtra)
                End If
                myCommand = New TClientCommand(Mnemo, command.commandStatus, BufferBuilder.ToString())
                ' OK stays False from ClearErrors unless the handler sets it, since nothing here
                ' sets it True.
                command.CallEvent(Me, myCommand)
                Return
            End If
        Next
        ' Nothing is written for an undeclared command.
        _lastError = "Command not declared"
    End Sub


    ''' <summary>
    ''' Data goes out unchanged, so the caller must add the line ending; no handler is called and OK
    ''' stays False.
    ''' </summary>
    Public Function RawWrite(ByVal Data As String) As TClientCommand
        ClearErrors()
        lowLevelWrite(Data)
        System.Threading.Thread.Sleep(1000)
        If ServerUsesSSL Then
            SSLRead()
        Else
            lowLevelRead()
        End If
        Return New TClientCommand(Data, TComStatus.All, BufferBuilder.ToString)
    End Function

    ''' <summary>
    ''' Is declared private and is the only place where a write to the socket takes place.
    ''' </summary>
    ''' <param name="data"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function lowLevelWrite(ByVal data As String) As Boolean

        'It is important to always use the following code in a try/catch.
        'In the catch we inform the caller that an error has occurred.

        Dim ByteData As Byte() = System.Text.Encoding.ASCII.GetBytes(data)

        'Data above 10000 bytes is written to the SSL socket in chunks of 10000 bytes.

        System.Threading.Thread.Sleep(1000)

        Try
            If ServerUsesSSL Then
                ' Larger SSL payloads go out in 10000-byte chunks with a 500 ms pause and a flush
                ' each: 25000 bytes are sent as 10000, 10000 and 5000.
                If ByteData.Length > 10000 Then
                    Dim written As Int64 = 0
                    While written < ByteData.Length
                        Dim iCountStep As Int64 = 10000
                        If written + iCountStep > ByteData.Length Then
                            iCountStep = ByteData.Length - written
                        End If
                        soutSSL.Write(ByteData, CType(written, Integer), CType(iCountStep, Integer))
                        Threading.Thread.Sleep(500)
                        soutSSL.Flush()
                        written += iCountStep
                        If DebugMode Then
                            Medic.TraceWindow.Trace("==Wrote " & iCountStep)
                        End If
                    End While
                Else
                    soutSSL.Write(ByteData, 0, ByteData.Length)
                End If

                soutSSL.Flush()
            Else ' Sending plain
                sout.Write(ByteData, 0, ByteData.Length)
                sout.Flush()

            End If
            If DebugMode Then Medic.TraceWindow.Trace(">" & data)
            Return True
        Catch ex As Exception
            ' A failure is reported only through the return value, LastError and OK; no exception
            ' leaves this function.
            SetLastError(ex.Message)
            SetOK(False)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Reads from the SSL socket and stores result into "BufferBuilder"
    ''' </summary>
    ''' <remarks>
    ''' Reads until four line feeds follow each other or the stream gives no more data.
    ''' </remarks>
    Private Sub SSLRead()
        Dim crlfcount As Integer = 0
        Dim CRLFCountActivated As Boolean = False

        BufferBuilder = New System.Text.StringBuilder(50001)
        ' A silent second ends the byte reads; one more read then adds what arrives within the next
        ' second and ends the read, so a longer pause cuts the answer short and leaves the rest for
        ' the next read.
        soutSSL.ReadTimeout = 1000
        Dim value As Byte = 0
        Try
            value = soutSSL.ReadByte
        Catch ex As Exception
            Dim ByteBuffer = New Byte(serverSocket.ReceiveBufferSize) {}
            Try
                Dim n As Integer = soutSSL.Read(ByteBuffer, 0, serverSocket.ReceiveBufferSize)
                Dim d = System.Text.Encoding.UTF8.GetDecoder()
                Dim WideBuffer(d.GetCharCount(ByteBuffer, 0, n)) As Char
                BufferBuilder.Append(WideBuffer, 0, d.GetChars(ByteBuffer, 0, n, WideBuffer, 0))
            Catch ex1 As Exception
            End Try
            GoTo EndSSLRead
        End Try

' LF bytes are never stored; a run of LFs becomes one vbCrLf placed before the next other byte, so
' "OK\n\nX" gives "OK" & vbCrLf & "X". Five LFs in a row end the read; otherwise only a timeout or
' read failure does.
Repeat:
        If value = 10 Then
            If CRLFCountActivated Then
                crlfcount += 1
            End If
            CRLFCountActivated = True
            If crlfcount >= 4 Then
                GoTo EndSSLRead
            End If
        Else
            If CRLFCountActivated Then
                BufferBuilder.Append(vbCrLf)
            End If
            CRLFCountActivated = False
            crlfcount = 0
            ' Each byte becomes the char with the same code, so a multi-byte UTF-8 sequence
            ' arrives as several chars.
            Dim c As Char = ChrW(value)
            BufferBuilder.Append(c)
        End If
        Try
            ' A timeout, end of stream or any read failure lands in the Catch, which adds what one
            ' more read brings to BufferBuilder and ends the read.
            value = soutSSL.ReadByte
        Catch ex As Exception
            Dim ByteBuffer = New Byte(serverSocket.ReceiveBufferSize) {}
            Try
                Dim n As Integer = soutSSL.Read(ByteBuffer, 0, serverSocket.ReceiveBufferSize)
                Dim d = System.Text.Encoding.UTF8.GetDecoder()
                Dim WideBuffer(d.GetCharCount(ByteBuffer, 0, n)) As Char
                BufferBuilder.Append(WideBuffer, 0, d.GetChars(ByteBuffer, 0, n, WideBuffer, 0))
            Catch ex1 As Exception
            End Try
            GoTo EndSSLRead
        End Try
        If value <> -1 Then
            GoTo Repeat
        End If
EndSSLRead:
        If DebugMode Then Medic.TraceWindow.Trace(BufferBuilder.ToString)
    End Sub

    ''' <summary>
    ''' Reads from the socket and stores result into "Buffer"
    ''' </summary>
    ''' <remarks>
    ''' Reads what the socket has available; with ExtraRead a second read follows.
    ''' </remarks>
    Private Sub lowLevelRead(Optional ByVal ExtraRead As Boolean = False, Optional ByVal secondRun As Boolean = False)
        Dim MessageSize As Integer
        Dim DataFromStreamToBytes As Byte()


        ' The second run keeps BufferBuilder, so the extra read is appended to the first.
        If Not secondRun Then
            Buffer = ""
            BufferBuilder = New System.Text.StringBuilder(10001)
        End If

        Dim DataFromStream As String = ""

        ' VB array bounds are inclusive, so this holds ReceiveBufferSize + 1 bytes.
        DataFromStreamToBytes = New Byte(serverSocket.ReceiveBufferSize) {}

        System.Threading.Thread.Sleep(1000)

        If Not ServerUsesSSL Then
            ' With nothing arrived after the 1000 ms wait, the reply stays empty.
            If Not sout.DataAvailable Then ' simply nothing to fear. this could be answer to a command: do nothing
                Return
            End If
            'Read ByteData

            MessageSize = sout.Read(DataFromStreamToBytes, 0, serverSocket.ReceiveBufferSize)
            DataFromStream = System.Text.Encoding.ASCII.GetString(DataFromStreamToBytes, 0, MessageSize)
            BufferBuilder.Append(DataFromStream)
        Else 'reading with SSL
            Dim maxCHARS As Integer = 1024
            ' This should be fixed at 1024
            If secondRun Then
            End If
            While sout.DataAvailable
                soutSSL.Read(DataFromStreamToBytes, 0, maxCHARS)

                Dim d = System.Text.Encoding.UTF8.GetDecoder()
                Dim WideBuffer(d.GetCharCount(DataFromStreamToBytes, 0, DataFromStreamToBytes.Length)) As Char
                d.GetChars(DataFromStreamToBytes, 0, DataFromStreamToBytes.Length, WideBuffer, 0)
                BufferBuilder.Append(WideBuffer)
                DataFromStream += New String(WideBuffer)

            End While
        End If

        DataFromStream = BufferBuilder.ToString

        MessageSize = DataFromStream.Length
        DataFromStreamToBytes = New Byte(0) {}
        DataFromStreamToBytes(0) = 0
        Dim everythingReadSoFar As Boolean = False
        Dim fif As Integer = DataFromStream.IndexOf(System.Text.Encoding.ASCII.GetString(DataFromStreamToBytes))
        DataFromStream = DataFromStream.Replace(ChrW(0), "<ZERO>")
        Buffer += DataFromStream
        If Not DataFromStream.Equals("") Then
            ' The extra read happens at most once and only if the first one produced text.
            If ExtraRead And Not secondRun Then
                lowLevelRead(True, True)
            End If
        End If

        If DebugMode Then Medic.TraceWindow.Trace(DataFromStream)

    End Sub
End Class

''' <summary>
''' Carries one command name, its stage and the server reply, and raises commandDelegate for the
''' handler bound at declaration.
''' </summary>
Public Class TClientCommand
    ' http://www.csharphelp.com/archives/archive104.html
    Public Event commandDelegate As TClientCommandDelegate

    Private _commandName As String
    Private _commandStatus As TComStatus

    Public Property commandName()
        Get
            Return _commandName
        End Get
        Set(value)
            _commandName = value
        End Set
    End Property

    Public Property commandStatus()
        Get
            Return _commandStatus
        End Get
        Set(value)
            _commandStatus = value
        End Set
    End Property

    Private _results As ArrayList


    Public Property Result()
        Get
            Return _results
        End Get
        Set(value)
            _results = value
        End Set
    End Property

    ''' <summary>
    ''' Everything typed by the server, single line command, with no CRLF
    ''' </summary>
    ''' <remarks></remarks>
    Dim _paramsString As String

    Dim _resultString As String
    Public ReadOnly Property ResultString()
        Get
            Return _resultString
        End Get
    End Property


    Public Function firstResponse(ByVal val As String) As Boolean
        ' Like treats *, ?, # and [ in val as pattern chars; "+OK" matches "+OK 2 200".
        Dim tosearch As String = val & "*"
        If ResultString Like tosearch Then
            Return True
        Else
            Return False
        End If

    End Function

    Public Function firstParamWithDelim(ByVal delim As String)
        Dim ret As String = ""
        ' With one String argument only its first char is used as the separator. "+OK 3 120" with
        ' " " gives "3"; without a delimiter the result is "".
        Dim array = Me._resultString.Split(delim)
        If array.Length < 2 Then
            Return ""
        Else
            Return array(1)
        End If

    End Function

    ''' <summary>
    ''' Index is zero-based. Following parts are appended without the delimiter: "a:b:c" with index
    ''' 1 and ":" gives "bc".
    ''' </summary>
    Public Function paramAtIndexWithDelim(ByVal index As Integer, ByVal delim As String, ByVal includeFollowingDelimitedParts As Boolean)
        Dim ret As String = ""

        Dim array = Me._resultString.Split(delim)
        If array.Length <= index Then
            Return ""
        Else
            ret &= array(index)
            If includeFollowingDelimitedParts Then
                For i As Integer = index + 1 To array.Length - 1
                    ret &= array(i)
                Next
            End If
            Return ret
        End If

    End Function

    Public Sub New()
    End Sub

    Public Sub New(ByVal Mnemo As String, ByVal Status As TComStatus, ByVal Data As String)
        _commandName = Mnemo
        _commandStatus = Status
        _resultString = Data

    End Sub
    Public Sub CallEvent(ByVal socket As TComBase, ByVal param As TClientCommand)
        ' Without a handler nothing happens.
        RaiseEvent commandDelegate(socket, param)
    End Sub
End Class

End Namespace
