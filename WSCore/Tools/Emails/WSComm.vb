Imports WSCore.Brain.Memory

Namespace Tools.Emails
''' <summary>
''' Mail client of ZennoTra on TComBase: sends by SMTP and fetches by POP3, with the servers of the
''' active COMM_PARAM row.
''' </summary>
Public Class WSComm
    Inherits TComBase

    Private _account As New Communications
    Private _lastAnswer As TClientCommand

    ''' <summary>
    ''' Messages read by the last fetchEmailsAndProcess.
    ''' </summary>
    Public Emails As New ArrayList

    Public Sub New()
        ' CONNECT is called by ConnectToServer with the greeting of the server.
        DeclareClientCommand("CONNECT", TComStatus.Authorization, AddressOf OnAnswer)
        'SMTP
        DeclareClientCommand("HELO", TComStatus.Authorization, AddressOf OnAnswer)
        DeclareClientCommand("MAIL", TComStatus.Transaction, AddressOf OnAnswer)
        DeclareClientCommand("RCPT", TComStatus.Transaction, AddressOf OnAnswer)
        DeclareClientCommand("DATA", TComStatus.Transaction, AddressOf OnAnswer)
        'POP3
        DeclareClientCommand("USER", TComStatus.Authorization, AddressOf OnAnswer)
        DeclareClientCommand("PASS", TComStatus.Authorization, AddressOf OnAnswer)
        DeclareClientCommand("STAT", TComStatus.Transaction, AddressOf OnAnswer)
        DeclareClientCommand("RETR", TComStatus.Transaction, AddressOf OnAnswer)
        DeclareClientCommand("DELE", TComStatus.Transaction, AddressOf OnAnswer)
        DeclareClientCommand("QUIT", TComStatus.All, AddressOf OnAnswer)
    End Sub

    ''' <summary>
    ''' A reply is positive when it starts with +OK (POP3) or with a 2xx or 3xx code (SMTP).
    ''' </summary>
    Private Sub OnAnswer(ByVal socket As TComBase, ByVal command As TClientCommand)
        _lastAnswer = command
        SetOK(command.firstResponse("+OK") Or command.firstResponse("2") Or command.firstResponse("3"))
    End Sub

    ''' <summary>
    ''' Sends a plain text mail; True only when the server accepted the message.
    ''' </summary>
    Public Function sendTextEmail(ByVal ToAddress As String, ByVal Subject As String, ByVal Body As String) As Boolean
        Dim Mail As New TEmail
        Dim Text As New TMimeEntity
        Dim Accepted As Boolean = False

        Mail.Author = _account.name
        Mail.Recipients.Add(ToAddress)
        Mail.Subject = Subject
        Text.MimeType = TMimeType.PlainText
        Text.ContentType = "text/plain"
        Text.Data = Body
        Mail.Entities.Add(Text)

        If Not Connect(_account.smtpAddress, _account.smtpPort) Then Return False

        CallClientCommand("HELO", Environment.MachineName)
        If OK Then
            Status = TComStatus.Transaction
            CallClientCommand("MAIL", "FROM:<" & Mail.Author & ">")
        End If
        If OK Then CallClientCommand("RCPT", "TO:<" & ToAddress & ">")
        If OK Then CallClientCommand("DATA", "")
        ' GenerateHeaders ends the message with the line holding a single dot.
        If OK Then Accepted = RawWrite(Mail.GenerateHeaders).firstResponse("250")

        CallClientCommand("QUIT", "")
        CloseConnection()
        Return Accepted
    End Function

    ''' <summary>
    ''' Reads every message waiting on the POP3 server into Emails, deleting each one read.
    ''' </summary>
    Public Sub fetchEmailsAndProcess()
        Dim Count As Integer
        Dim Message As String

        Emails.Clear()
        If Not Connect(_account.pop3Address, _account.pop3Port) Then Return

        CallClientCommand("USER", _account.ComFromServer)
        If OK Then CallClientCommand("PASS", _account.ComFromServer)
        If OK Then
            Status = TComStatus.Transaction
            CallClientCommand("STAT", "")
        End If
        If OK Then
            ' "+OK 3 120": three messages.
            Count = Val(_lastAnswer.firstParamWithDelim(" "))
            For i As Integer = 1 To Count
                CallClientCommand("RETR", i, True)
                If Not OK Then Exit For
                ' The reply is "+OK ..." then the message, ended by a line holding a single dot.
                Message = CStr(_lastAnswer.ResultString).Replace(ChrW(0), "").Replace(vbCrLf, vbLf)
                Message = Message.Substring(Message.IndexOf(vbLf) + 1)
                If Message.EndsWith(vbLf & "." & vbLf) Then Message = Message.Substring(0, Message.Length - 2)
                Emails.Add(New TEmail(Message))
                If Protocol.FromApplication.Debugmode Then Debug.Write("Mail fetched: " & Emails(Emails.Count - 1).Subject & vbCrLf)
                CallClientCommand("DELE", i)
                If Not OK Then Exit For
            Next
        End If

        CallClientCommand("QUIT", "")
        CloseConnection()
    End Sub

    ' Opens the session with the server at Address:Port, in the Authorization stage; closes it again on failure.
    Private Function Connect(ByVal Address As String, ByVal Port As Long) As Boolean
        ServerAddress = Address
        ServerPort = Port
        ServerUsesSSL = _account.ssl
        Status = TComStatus.Authorization
        ClearErrors()
        ConnectToServer()
        If Not OK Then CloseConnection()
        Return OK
    End Function

End Class
End Namespace
