Imports WSCore.Tools.Emails

Namespace Tools.Emails
    Public Class TEmail

        Private dummyEntity As TMimeEntity
        Private PreDataLoop As Boolean = False
        Private InMultiPartLoop As Boolean = False
        Private InDataLoop As Boolean = False
        Private _gotContentType As Boolean = False
        Private _headerData As String
        Private _author As String


        Public Recipients As ArrayList

        Private _subject As String

        'these hold copies of the body text in different formats

        Private _bodyTxt As String

        Private _bodyHTML As String

        Private _dateSent As String

        Private _mainContentType As String

        Private _mainContentEncoding As String

        Private _multipart As Boolean = False
        Private _multipartBoundary As String

        Public Entities As ArrayList

        Property Author()
            Get
                Return _author
            End Get
            Set(ByVal Value)
                _author = CStr(Value)
            End Set
        End Property
        Property Subject()
            Get
                Return _subject
            End Get
            Set(ByVal Value)
                _subject = CStr(Value)
            End Set
        End Property
        ReadOnly Property FullHeaders()
            Get
                Return _headerData
            End Get
        End Property

        ''' <summary>
        ''' Parses nothing, so FullHeaders stays Nothing.
        ''' </summary>
        Sub New()
            Recipients = New ArrayList(5)
            Entities = New ArrayList(2)
        End Sub

        ''' <summary>
        ''' Returns the first plain-text part, or Nothing if there is none.
        ''' </summary>
        Function GetTextEntity() As TMimeEntity
            Dim e As TMimeEntity
            For Each e In Entities
                If e.MimeType = TMimeType.PlainText Then
                    Return e
                End If
            Next
            Return Nothing
        End Function

        Function GotTextMessage() As Boolean
            For Each Ent As TMimeEntity In Entities
                If Ent.MimeType = TMimeType.PlainText Then
                    Return True
                End If
            Next
            Return False
        End Function

        Function GotHTMLMessage() As Boolean
            For Each Ent As TMimeEntity In Entities
                If Ent.MimeType = TMimeType.Html Then
                    Return True
                End If
            Next
            Return False
        End Function

        'handles the actions for a particular field/data pair
        Private Sub ProcessField(ByVal f As String, ByVal d As String)
            Dim destinations() As String
            Dim x As Integer
            Dim y As String

            ' Field names match case-insensitively. Unlisted fields, and the listed ones with no
            ' action, are ignored. A line read after a body line starts with its line feed, hence Trim.
            Select Case f.Trim.ToLower
                Case "from"
                    _author = d
                Case "to"
                    ' Recipients are split on commas with leading spaces removed. Repeated To
                    ' headers append to the same list.
                    destinations = d.Split(",")

                    For x = 0 To destinations.Length - 1
                        y = LTrim(destinations(x))
                        Recipients.Add(y)
                    Next
                Case "received"
                Case "subject"
                    _subject = d
                Case "date"
                    _dateSent = d
                Case "message-id"
                Case "mime-version"
                Case "in-reply-to"
                Case "x-originating-ip"
                Case "references"
                Case "delivered-to"
                Case "content-type"
                    _gotContentType = True
                    'crap content type checking
                    If d.Contains("text/html") Then
                        If InMultiPartLoop Then
                            dummyEntity.MimeType = TMimeType.Html
                        Else
                            _mainContentType = "text/html"
                        End If
                    End If
                    If d.Contains("text/plain") Then
                        If InMultiPartLoop Then
                            dummyEntity.MimeType = TMimeType.PlainText
                        Else
                            _mainContentType = "text/plain"
                        End If
                    End If
                    If d.Contains("multipart") Then
                        _mainContentType = "multipart"
                        _multipart = True
                        ' The +9 skips the nine characters of "boundary=". The text after it, up to
                        ' the next ";" and without quotes, becomes the boundary.
                        _multipartBoundary = d.Substring(d.IndexOf("boundary=") + 9).Split(";"c)(0).Trim.Trim(""""c)
                    End If
                Case "content-transfer-encoding"

            End Select

        End Sub
        Private Sub ProcessLine(ByVal str As String)
            Dim sep As Integer
            Dim datalen As Integer
            Dim l As String
            Dim r As String
            'there are only 3 cases
            'start of header
            If _gotContentType Then
                'must start with --, content-type etc, or be a blank line 

                If _multipart And str.StartsWith("--" & _multipartBoundary) Then
                    ' The first boundary line opens a part. Each later one closes the open part,
                    ' adds it and starts a fresh entity for the next part.
                    If InMultiPartLoop = False Then
                        InMultiPartLoop = True
                        dummyEntity = New TMimeEntity
                        Return
                    Else
                        InDataLoop = False
                        dummyEntity.InStone()
                        Entities.Add(dummyEntity)
                        dummyEntity = Nothing
                        dummyEntity = New TMimeEntity

                        Return
                    End If
                End If

                ' After a Content-Type has been seen, a blank line switches to body mode.
                If str = "" Then
                    InDataLoop = True
                    Return
                End If

                ' Contains also matches the closing "--boundary--" line.
                If InDataLoop And _multipart And str.Contains("--" & _multipartBoundary) Then
                    InDataLoop = False
                    dummyEntity.InStone()
                    Entities.Add(dummyEntity)
                    dummyEntity = Nothing
                    dummyEntity = New TMimeEntity
                    Return
                End If

            End If



            If InDataLoop Then
                If PreDataLoop Then
                Else
                    dummyEntity.AppendMessage(str)
                    Return
                End If
            End If


            sep = str.IndexOf(":")
            ' Outside body mode, lines without a colon are ignored. The exception is a blank line
            ' inside a part, which starts that part's data.
            If sep = -1 Then
                'IF WE GET HERE IS THE RECENT 5.1 CRAP CAUSING PROBLEMS?


                'this is a crappy email and missing a crucial blank line
                'it is assumed that this is the END of the 
                'this should be flagged as a non-rfc complaint email so abuse can be logged.
                If InMultiPartLoop Then
                    If str = "" Then
                        InDataLoop = True
                    Else
                    End If
                End If
            Else
                If PreDataLoop Then
                    PreDataLoop = False
                End If
                l = str.Substring(0, sep)
                ' Assumes exactly one character (normally a space) after the colon. For "Subject:
                ' Hi", sep is 7, the length is 11 and datalen is 2, giving "Hi". A bare "X:" gives
                ' -1 and the field is dropped.
                datalen = str.Length - (sep + 2)
                If datalen < 0 Then
                    Return
                End If
                r = str.Substring(sep + 2, datalen)
                ProcessField(l, r)
            End If


        End Sub

        Private Sub MimeParser()
            Dim dataEnd As Long
            Dim x As Integer
            Dim segment2 As New System.Text.StringBuilder

            Dim c As Char
            'used for Mime parsing
            Dim InLine As Boolean
            Dim startlinetext As Boolean
            x = 0
            dataEnd = _headerData.Length

            ' Empty input leaves both lists empty.
            If dataEnd = 0 Then
                'Should find a way to log errors
                Exit Sub
            End If
            startlinetext = False
            InLine = False

            ' Builds lines one character at a time. A line feed does not flush the line at once;
            ' it sets InLine, and the next character decides. A space or tab means a folded header
            ' continuation, so that character is dropped and the text is joined. Anything else
            ' flushes the pending line.
            Do While x < dataEnd
                c = _headerData.Chars(x)

                Select Case c
                    Case vbLf
                        ' In data mode every line feed flushes, so body lines are never unfolded.
                        If InDataLoop Then
                            GoTo ProcessLine
                        End If
                        If InLine Then
                            'try and characterise the errors here (2006)
                            'Had to stop tagging them as corrupt as ISP Emails were being blocked

                            ' A Content-Type that is the last header is still pending here: it is
                            ' read now, so that this blank line starts the body.
                            If Not _gotContentType And segment2.ToString.ToLower.StartsWith("content-type:") Then ProcessLine(segment2.ToString)
                            If _multipart = False And _gotContentType Then
                                ' First blank line of a single-part message: the body entity is
                                ' created here with the type taken from the main Content-Type, and
                                ' the last header, still pending, is read as a header field.
                                PreDataLoop = True
                                dummyEntity = New TMimeEntity

                                If _mainContentType = "text/html" Then
                                    dummyEntity.MimeType = TMimeType.Html
                                End If
                                If _mainContentType = "text/plain" Then
                                    dummyEntity.MimeType = TMimeType.PlainText
                                End If

                                InDataLoop = True
                                InLine = False
                                GoTo ProcessLine
                            End If

                            If _multipart And InMultiPartLoop And _gotContentType Then
                                InDataLoop = True
                                ' PreDataLoop lets the next flushed line still be parsed as a
                                ' header field. ProcessLine clears it once a line with a colon
                                ' arrives.
                                PreDataLoop = True
                                InLine = False
                                GoTo ProcessLine
                            End If
                        End If
                        InLine = True
                        GoTo goToNext

                    Case Else
                        If InLine Then
                        Else
                            GoTo IgnoreChar
                        End If

                        If InDataLoop Then
                        Else
                            If c = "" Or c = " " Or c = vbTab Then
                                InLine = False
                                GoTo goToNext
                            End If
                        End If
                End Select
ProcessLine:
                ProcessLine(segment2.ToString)
                segment2.Remove(0, segment2.Length)
                ' The character that followed the line feed starts the next line.
                segment2.Append(c)
                InLine = False
                GoTo goToNext
IgnoreChar:
                segment2.Append(c)

goToNext:

                x = x + 1
            Loop
            ' The last entity is kept only if its type was recognised. If no entity was ever
            ' created, the NullReferenceException is swallowed here.
            Try
                dummyEntity.InStone()
                If (dummyEntity.MimeType) <> TMimeType.NotDefined Then
                    Entities.Add(dummyEntity)

                End If
                'could flush here doe for memory saving
                dummyEntity = Nothing
            Catch ex2 As Exception

            End Try

        End Sub
        ''' <summary>
        ''' Parsing runs immediately, so the fields are filled once construction returns.
        ''' </summary>
        Sub New(ByVal header As String)
            Dim x As Integer = 0
            Dim val As Integer = 0
            Recipients = New ArrayList
            Entities = New ArrayList
            _headerData = header

            MimeParser()

        End Sub

        Function GenerateHeaders()
            Dim x As Integer = 0
            Dim headers As New System.Text.StringBuilder
            Dim e As TMimeEntity
            headers.AppendLine("From: " & Author)

            ' Throws ArgumentOutOfRangeException when there are no recipients.
            headers.Append("To: " & Recipients.Item(0))
            For x = 1 To Recipients.Count - 1
                headers.Append("," & Recipients.Item(x))
            Next
            headers.AppendLine()
            headers.AppendLine("Subject: " & Subject)


            ' Only zero or one body entity can be written.
            If Entities.Count > 1 Then
                Throw New Exception("Multi-part not implemented.")
            End If
            For Each e In Entities
                headers.AppendLine("Content-Type: " & e.ContentType)
                headers.AppendLine()
                ' A body line that starts with a dot gets a second one, which the server takes off
                ' again: only the line holding a single dot below ends the message in SMTP DATA.
                headers.Append(System.Text.RegularExpressions.Regex.Replace(e.Data, "^\.", "..", System.Text.RegularExpressions.RegexOptions.Multiline))
                headers.Append(vbNewLine & "." & vbNewLine)
            Next
            ' SMTP ends lines with CRLF: AppendLine and the body may end them with LF alone.
            Return headers.Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf).ToString
        End Function

    End Class
End Namespace
