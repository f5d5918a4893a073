Imports System.Net.Sockets
Imports WSCore
Imports WSCore.Brain
Imports WSCore.Tools

' WSCore's jobs, through its own classes, on a database made by the install step.
<TestFixture>
Public Class WSCoreTests

    ''' <summary>
    ''' Runs before every test. UserExit and the SenseController are reached through their type
    ''' names, so what one test leaves in them is seen by the next. Several tests below set UserExit
    ''' to True or start a sampling run.
    ''' </summary>
    <SetUp>
    Public Sub FreshState()
        Protocol.FromApplication.UserExit = False
        Senses.SenseController.Clean()
    End Sub

    ' Sets the 60 minute columns of one weekday and hour of an AVG/STD matrix table.
    Private Sub SetMatrixHour(ByVal table As String, ByVal aday As Integer, ByVal ahour As Integer, ByVal value As Double)
        ' Builds "M0 = ?, M1 = ?, ... M59 = ?" so that one UPDATE sets the whole hour. The
        ' parameters must follow the placeholders' order: 60 copies of value first, then the two
        ' WHERE values, 62 in all.
        Dim cols As New List(Of String)
        For m As Integer = 0 To 59
            cols.Add("M" & m & " = ?")
        Next
        Dim values As New List(Of Object)
        For m As Integer = 0 To 59
            values.Add(value)
        Next
        values.Add(aday)
        values.Add(ahour)
        ' Only rows that already exist are changed. A table with no row for that ADAY and AHOUR is
        ' left as it was.
        Sql("UPDATE " & table & " SET " & String.Join(", ", cols) & " WHERE ADAY = ? AND AHOUR = ?", values.ToArray())
    End Sub

    ' One MATRIX hour whose 60 minutes all hold value.
    Private Sub InsertMatrixHour(ByVal ndate As Long, ByVal aday As Integer, ByVal ahour As Integer, ByVal value As Integer)
        ' The column list and the placeholder list grow together in the loop, giving 63 columns
        ' and 63 parameters in matching order. InsertMatrixHour(20240101, 2, 10, 1) adds a row
        ' dated 20240101 for weekday 2, hour 10, with every minute set to 1.
        Dim cols As String = "NDate, Aday, AHour"
        Dim marks As String = "?, ?, ?"
        Dim values As New List(Of Object) From {ndate, aday, ahour}
        For m As Integer = 0 To 59
            cols &= ", M" & m
            marks &= ", ?"
            values.Add(value)
        Next
        Sql("INSERT INTO MATRIX (" & cols & ") VALUES (" & marks & ")", values.ToArray())
    End Sub

    ''' <summary>
    ''' Reads one column of the ADAPTIVE_VALUES row for a weekday, hour and minute. The column name
    ''' goes into the SQL text, and the result comes back as Object for the callers' CInt to
    ''' convert.
    ''' </summary>
    Private Function Adaptive(ByVal column As String, ByVal aday As Integer, ByVal ahour As Integer, ByVal aminute As Integer) As Object
        Return Sql("SELECT " & column & " FROM ADAPTIVE_VALUES WHERE ADAY = ? AND AHOUR = ? AND AMINUTE = ?", aday, ahour, aminute)
    End Function

    <Test>
    Public Sub DateConv_RoundTrip()
        ' DATENum packs a date as a yyyymmdd Long, so 1 Jan 2009 gives 20090101. NumDATE unpacks
        ' it to midnight, which is why 13:05 on 29 Feb 2024 comes back as the bare date, leap day
        ' included.
        Assert.AreEqual(20090101L, DateConv.DATENum(New Date(2009, 1, 1)))
        Assert.AreEqual(New Date(2024, 2, 29), DateConv.NumDATE(DateConv.DATENum(New Date(2024, 2, 29, 13, 5, 0))))
        ' Week is expected to match VB's own week-of-year count for the current moment.
        Assert.AreEqual(DatePart(DateInterval.WeekOfYear, Now), DateConv.Week)
    End Sub

    <Test>
    Public Sub Sense_RunOfNTicks_EndsDone()
        Dim cpu As New Senses.Hardware_Activity.CPULoad
        ' A run of three ticks. After two it is still running; the third both ends it and counts
        ' as done, and the value read after it is a load that is never negative.
        cpu.Prepare_LongSampling(3)
        cpu.Tick_Long()
        cpu.Tick_Long()
        Assert.IsFalse(cpu.IsLongSamplingDone)
        Assert.IsTrue(cpu.IsLongSamplingRunning)
        cpu.Tick_Long()
        Assert.IsTrue(cpu.IsLongSamplingDone)
        Assert.IsFalse(cpu.IsLongSamplingRunning)
        Assert.AreEqual(3, cpu.NumberOfTicksDone)
        Assert.GreaterOrEqual(CDbl(cpu.Tick_LongValue), 0.0)
    End Sub

    <Test>
    Public Sub Sense_FirstTick_MeasuresSincePrepare()
        ' Each sense is armed for a one-tick run. The single Tick_Long can then only find a
        ' positive value if it measures from Prepare_LongSampling, since there is no earlier tick.
        Dim cpu As New Senses.Hardware_Activity.CPULoad
        Dim net As New Senses.Network_Traffic.NetworkTraffic
        cpu.Prepare_LongSampling(1)
        net.Prepare_LongSampling(1)
        ' 200 ms of work on this core, and 60 KB through the loopback interface.
        Dim busy As Stopwatch = Stopwatch.StartNew()
        ' Spins instead of sleeping, so the core stays busy for the whole 200 ms.
        Do While busy.ElapsedMilliseconds < 200
        Loop
        Using udp As New UdpClient
            ' UDP needs no listener, so the 60000-byte datagram to port 9 leaves without a reply
            ' and still crosses the loopback interface. 60000 stays under the largest UDP payload.
            udp.Send(New Byte(59999) {}, 60000, "127.0.0.1", 9)
        End Using
        cpu.Tick_Long()
        net.Tick_Long()
        Assert.Greater(CDbl(cpu.Tick_LongValue), 0.0)
        Assert.Greater(CDbl(net.Tick_LongValue), 0.0)
    End Sub

    <Test>
    Public Sub SenseController_OverlappingTicks_EndTheRunOnce()
        ' The timer started here ticks too, so the hand-made ticks land on top of its own. The run
        ' must still reach DoneSampling once its 600 are counted, however many extra ticks arrive.
        Senses.SenseController.StartLongSampling()
        ' Ticks from here overlap the timer's, as slow ticks do; 700 are more than the run's 600.
        For i As Integer = 1 To 700
            Senses.SenseController.Tick()
        Next
        Assert.IsTrue(Senses.SenseController.DoneSampling)
    End Sub

    <Test>
    Public Sub Rules_RefuseOnUserExit_AndOnSenseOverLimit()
        ResetDatabase()
        ' With UserExit set, shutdown is refused before any detection setting matters.
        Protocol.FromApplication.UserExit = True
        Assert.IsFalse(Decision.Rules.IsShutDownOK)
        Protocol.FromApplication.UserExit = False

        Senses.SenseController.StartLongSampling()
        ' Gives the run started above a second to take readings before the rules read them.
        Threading.Thread.Sleep(1000)
        ' Any CPU load is over -1; the other detections are off.
        Sql("UPDATE AI_PARAM SET Detect_Broadband = false, Detect_Disks = false, Detect_CPU = true, Min_CPU = -1")
        Assert.IsFalse(Decision.Rules.IsShutDownOK)
        ' With all three detections off, nothing is left to refuse shutdown.
        Sql("UPDATE AI_PARAM SET Detect_CPU = false")
        Assert.IsTrue(Decision.Rules.IsShutDownOK)
    End Sub

    <Test>
    Public Sub Cortex_ReadsSeededRow_BaseReadyAfterSevenDays()
        ResetDatabase()
        ' The install step seeds one CORTEX row. The constructor is expected to load
        ' Minimal_period, PeriodeMatrix and the seeded last date 20090101 from it, and with an
        ' empty MATRIX the base is not ready.
        Dim rufusCortex As New Memory.Cortex
        Assert.AreEqual(CLng(Sql("SELECT Minimal_period FROM CORTEX")), rufusCortex.Minimal_period)
        Assert.AreEqual(CInt(Sql("SELECT PeriodeMatrix FROM CORTEX")), CInt(rufusCortex.PeriodeMatrix))
        Assert.AreEqual(20090101L, rufusCortex.LastDateDT)
        Assert.IsFalse(rufusCortex.IsBaseReady)

        ' Rows for 20240101 and 20240107 lie six days apart, and the base stays unready. Adding
        ' 20240108 brings the span to seven days and it becomes ready. A new Cortex is built for
        ' each check instead of reusing rufusCortex.
        InsertMatrixHour(20240101, 2, 10, 1)
        InsertMatrixHour(20240107, 1, 10, 1)
        Assert.IsFalse(New Memory.Cortex().IsBaseReady)
        InsertMatrixHour(20240108, 2, 10, 1)
        Assert.IsTrue(New Memory.Cortex().IsBaseReady)
    End Sub

    <Test>
    Public Sub Planning_ScreenThenShutdown_OnAdaptiveCorrigee()
        ResetDatabase()
        Assert.IsFalse(Heart.Beat.IsOnBattery, "the plans below are for a machine on mains power")
        Sql("INSERT INTO ADAPTIVE_VALUES (ADAY, AHOUR, AMINUTE, ADAPTIVE_CORRIGEE) VALUES (2, 10, 30, 20)")
        Dim plan As New Decision.Planning
        ' The screen goes off at 75 % of the wait, the shutdown comes at 100 %.
        Assert.AreEqual(0, plan.ISShutDownScreenPlanned(14, 2, 10, 30))
        Assert.AreEqual(5, plan.ISShutDownScreenPlanned(15, 2, 10, 30))
        Assert.IsFalse(plan.ISShutDownPlanned(19, 2, 10, 30))
        Assert.IsTrue(plan.ISShutDownPlanned(20, 2, 10, 30))
        ' A wait under five minutes is taken as five.
        Sql("UPDATE ADAPTIVE_VALUES SET ADAPTIVE_CORRIGEE = 2")
        ' With ADAPTIVE_CORRIGEE at 2 the wait is raised to 5, so 4 idle minutes are not enough
        ' and 5 are.
        Assert.IsFalse(plan.ISShutDownPlanned(4, 2, 10, 30))
        Assert.IsTrue(plan.ISShutDownPlanned(5, 2, 10, 30))
    End Sub

    <Test>
    Public Sub StatistiquesThenComputations_FillAdaptiveValues()
        ResetDatabase()
        ' The UPDATEs of ADAPTIVE_VALUES below, and the reads of its weekday 3 and weekday 4 rows,
        ' rely on those rows being there after this call.
        Call New Memory.Adaptive_Values().TestAmemory()
        ' Tuesday (weekday 3): the first quarter is due; 0.2 of activity and a spread of 0.3.
        Sql("UPDATE AI_PARAM SET Agressivite = 150, CorrectionQuarter = 1, CorrectionDay = 3, CorrectionWeek = ?, CorrectionYear = ?, ComputeHour = 0, ComputeDay = 3, ComputeWeek = ?, ComputeYear = ?", DateConv.Week, Now.Year, DateConv.Week, Now.Year)
        For h As Integer = 0 To 5
            SetMatrixHour("AVGMATRIX01", 3, h, 0.2)
            SetMatrixHour("STDMATRIX01", 3, h, 0.3)
        Next
        ' -5 marks rows that Computation leaves alone: hours 0 to 3 are rewritten below, while
        ' hour 4 still holds -5.
        Sql("UPDATE ADAPTIVE_VALUES SET ADAPTIVE_CORRIGEE = -5")
        ' Four past Tuesdays, idle all night.
        Dim tuesday As Date = Today.AddDays(-((Weekday(Today) - 3 + 7) Mod 7) - 7)
        For w As Integer = 0 To 3
            For h As Integer = 0 To 6
                ' Hours 0 to 6 with every minute 0 make the nights idle, one hour beyond the first
                ' quarter.
                InsertMatrixHour(DateConv.DATENum(tuesday.AddDays(-7 * w)), 3, h, 0)
            Next
        Next

        ' False comes back when a quarter was worked through; the next test gets True when nothing
        ' is due. Only the first quarter, hours 0 to 5, gets ADAPTIVE 90 and ACCUITE 1. Hour 6 and
        ' weekday 4 stay 0, and the quarter cursor moves on to 2.
        Assert.IsFalse(New Problem_Solving.Statistiques().Stat_Based_Adaptive_Memory)
        For h As Integer = 0 To 5
            Assert.AreEqual(90, CInt(Adaptive("ADAPTIVE", 3, h, 59)))
            Assert.AreEqual(1, CInt(Adaptive("ACCUITE", 3, h, 0)))
        Next
        Assert.AreEqual(0, CInt(Adaptive("ADAPTIVE", 3, 6, 0)))
        Assert.AreEqual(0, CInt(Adaptive("ADAPTIVE", 4, 0, 0)))
        Assert.AreEqual(2, CInt(Sql("SELECT CorrectionQuarter FROM AI_PARAM")))

        ' Hours 0 to 3 are recomputed: at every tenth minute, ADAPTIVE_CORRIGEE must equal
        ' ADAPTIVE plus CORRECTION.
        Assert.IsFalse(New Problem_Solving.Computations().Computation)
        For h As Integer = 0 To 3
            For m As Integer = 0 To 59 Step 10
                Assert.AreEqual(CInt(Adaptive("ADAPTIVE", 3, h, m)) + CInt(Adaptive("CORRECTION", 3, h, m)), CInt(Adaptive("ADAPTIVE_CORRIGEE", 3, h, m)))
            Next
        Next
        ' Idle nights shorten the wait at the start of the hour, and as much late in the hour.
        Assert.Less(CInt(Adaptive("ADAPTIVE_CORRIGEE", 3, 0, 10)), 90)
        Assert.AreEqual(CInt(Adaptive("ADAPTIVE_CORRIGEE", 3, 0, 10)), CInt(Adaptive("ADAPTIVE_CORRIGEE", 3, 0, 50)))
        Assert.AreEqual(-5, CInt(Adaptive("ADAPTIVE_CORRIGEE", 3, 4, 0)))
    End Sub

    <Test>
    Public Sub Statistiques_NothingDue_WhenAllDaysDoneThisWeek()
        ResetDatabase()
        Call New Memory.Adaptive_Values().TestAmemory()
        ' CorrectionDay 8 is past the seventh weekday. With this week and year, every day counts
        ' as done, and True means nothing was due.
        Sql("UPDATE AI_PARAM SET CorrectionQuarter = 1, CorrectionDay = 8, CorrectionWeek = ?, CorrectionYear = ?", DateConv.Week, Now.Year)
        Assert.IsTrue(New Problem_Solving.Statistiques().Stat_Based_Adaptive_Memory)
        ' Moving the stored year back makes the cursor stale. Work is due again, False comes back,
        ' and CorrectionDay starts over at 1.
        Sql("UPDATE AI_PARAM SET CorrectionYear = ?", Now.Year - 1)
        Assert.IsFalse(New Problem_Solving.Statistiques().Stat_Based_Adaptive_Memory)
        Assert.AreEqual(1, CInt(Sql("SELECT CorrectionDay FROM AI_PARAM")))
    End Sub

    <Test>
    Public Sub Computations_CorrectOnlyWhereMostDaysStayIdle45Minutes()
        ResetDatabase()
        Call New Memory.Adaptive_Values().TestAmemory()
        ' Every minute gets an ADAPTIVE of 20 and ACCUITE 1, so an expected CORRECTION of −20
        ' cancels the whole wait.
        Sql("UPDATE ADAPTIVE_VALUES SET ADAPTIVE = 20, ACCUITE = 1")
        Sql("UPDATE AI_PARAM SET ComputeHour = 0, ComputeDay = 3")
        ' Weekday 3, hours 0 to 4. Two weeks ago: idle until hour 4. Last week: active in hours 1 and 4.
        For h As Integer = 0 To 4
            ' Both weeks use Aday 3 and hours 0 to 4, dated 14 and 7 days back. A value of 1 marks
            ' an active hour and 0 an idle one.
            InsertMatrixHour(DateConv.DATENum(Today.AddDays(-14)), 3, h, If(h = 4, 1, 0))
        Next
        For h As Integer = 0 To 4
            InsertMatrixHour(DateConv.DATENum(Today.AddDays(-7)), 3, h, If(h = 1 Or h = 4, 1, 0))
        Next

        Assert.IsFalse(New Problem_Solving.Computations().Computation)
        ' 0:10 stays idle 45 minutes on both days; 0:30 only two weeks ago, and last week weighs
        ' more; 2:50 on both days, over into hour 3.
        Assert.AreEqual(-20, CInt(Adaptive("CORRECTION", 3, 0, 10)))
        Assert.AreEqual(0, CInt(Adaptive("CORRECTION", 3, 0, 30)))
        Assert.AreEqual(-20, CInt(Adaptive("CORRECTION", 3, 2, 50)))
    End Sub

    Friend Shared Function FreePort() As Integer
        ' Port 0 lets the system pick a free port. The listener is stopped at once, so the port is
        ' free but not held, and a test that connects to it without starting a server gets a
        ' refusal.
        Dim l As New TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        Dim port As Integer = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
        Return port
    End Function

    ' A probe of the usual size, its lines ended by LF as the probe makes them here.
    Friend Shared ReadOnly LongProbe As String = "<Probe>" & String.Concat(Linq.Enumerable.Repeat(vbLf & "<Disk>this machine's disk, 500 GB</Disk>", 30)) & vbLf & "</Probe>"

    ' Starts a local SMTP server on a free port, keeping each mail in maildir/new, and points the
    ' active COMM_PARAM row at it.
    Friend Shared Function StartMailServer(ByVal maildir As String) As Process
        Dim port As Integer = FreePort()
        ' Only the active COMM_PARAM row is pointed at the server, with SSL off because the server
        ' is started without it.
        Sql("UPDATE COMM_PARAM SET SMTPADDRESS = '127.0.0.1', SMTPPORT = ?, SSL = false WHERE ACTIVE = true", port)
        ' aiosmtpd's Mailbox handler stores each mail it receives as a file under maildir/new.
        Dim server As Process = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-m aiosmtpd -n -l 127.0.0.1:" & port & " -c aiosmtpd.handlers.Mailbox " & maildir) With {.UseShellExecute = False})
        ' Polls up to 50 times, 200 ms apart (about ten seconds), until a TCP connect succeeds.
        ' That connection is closed at once, and the running process is returned for the caller to
        ' kill.
        For i As Integer = 1 To 50
            Try
                Using c As New TcpClient("127.0.0.1", port)
                End Using
                Return server
            Catch ex As SocketException
                Threading.Thread.Sleep(200)
            End Try
        Next
        ' Assert.Fail throws, so the Return after it is not reached.
        server.Kill()
        Assert.Fail("local SMTP server")
        Return Nothing
    End Function

    <Test>
    Public Sub MailReports_TransmetProbe_DeliversAndClearsSendProbe()
        ResetDatabase()
        Dim maildir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Sql("UPDATE CORTEX SET PROBE = ?, SendProbe = true", LongProbe)

        Dim server As Process = StartMailServer(maildir)
        Try
            ' Transmet_Probe returns False after a delivery, and also when no server answers, as a
            ' later test shows. True comes back once SendProbe is clear.
            Assert.IsFalse(New Communication.To_Server.MailReports().Transmet_Probe)
            Assert.IsFalse(CBool(Sql("SELECT SendProbe FROM CORTEX")))
            Dim mails As String() = Directory.GetFiles(Path.Combine(maildir, "new"))
            Assert.AreEqual(1, mails.Length)
            Dim mail As String = File.ReadAllText(mails(0))
            ' The subject carries PROBE and this machine's GUID between asterisks.
            StringAssert.Contains("Subject: PROBE*" & SystemFunctions.GetOrCreateGuid & "*", mail)
            StringAssert.Contains(LongProbe, mail.Replace(vbCr, ""))
            ' Nothing more to send.
            Assert.IsTrue(New Communication.To_Server.MailReports().Transmet_Probe)
        Finally
            ' Waiting for exit before deleting keeps the server from writing into maildir while it
            ' is removed.
            server.Kill()
            server.WaitForExit()
            If Directory.Exists(maildir) Then Directory.Delete(maildir, True)
        End Try
    End Sub

    <Test>
    Public Sub MailReports_TransmetProbe_NoServer_KeepsSendProbe()
        ResetDatabase()
        Sql("UPDATE COMM_PARAM SET SMTPADDRESS = '127.0.0.1', SMTPPORT = ?, SSL = false WHERE ACTIVE = true", FreePort())
        Sql("UPDATE CORTEX SET PROBE = ?, SendProbe = true", "<Probe/>")
        ' Nothing listens on the free port, so the send fails, and SendProbe must stay set so the
        ' probe is still marked for sending.
        Assert.IsFalse(New Communication.To_Server.MailReports().Transmet_Probe)
        Assert.IsTrue(CBool(Sql("SELECT SendProbe FROM CORTEX")))
    End Sub

    <Test>
    Public Sub MailReports_TransmetMatrix_NoServer_KeepsCursor()
        ResetDatabase()
        Sql("UPDATE COMM_PARAM SET SMTPADDRESS = '127.0.0.1', SMTPPORT = ?, SSL = false WHERE ACTIVE = true", FreePort())
        Sql("UPDATE CORTEX SET LastComMatrix = 20240101")
        InsertMatrixHour(20240102, 3, 10, 1)
        ' With no server, the send of the 20240102 row fails, so LastComMatrix must not move past
        ' 20240101.
        Assert.IsFalse(New Communication.To_Server.MailReports().Transmet_Matrix(7, 20240101, 20240110))
        Assert.AreEqual(20240101L, CLng(Sql("SELECT LastComMatrix FROM CORTEX")))
    End Sub

    <Test>
    Public Sub TEmail_ParsesMultipart()
        ' One header block, then two parts separated by --XYZ and closed by --XYZ--, with every
        ' line ended by LF only.
        Dim text As String = String.Join(vbLf, {
            "From: server@example.com",
            "To: one@example.com, two@example.com",
            "Subject: Orders",
            "Content-Type: multipart/alternative; boundary=XYZ",
            "",
            "--XYZ",
            "Content-Type: text/plain",
            "",
            "plain body",
            "--XYZ",
            "Content-Type: text/html",
            "",
            "<p>html body</p>",
            "--XYZ--",
            ""})
        Dim mail As New Tools.Emails.TEmail(text)
        Assert.AreEqual("server@example.com", mail.Author)
        Assert.AreEqual("Orders", mail.Subject)
        ' The To header splits at its comma into two recipients, with spaces trimmed.
        ' GetTextEntity gives the text/plain part only.
        CollectionAssert.AreEqual({"one@example.com", "two@example.com"}, mail.Recipients)
        Assert.IsTrue(mail.GotTextMessage)
        Assert.IsTrue(mail.GotHTMLMessage)
        StringAssert.Contains("plain body", mail.GetTextEntity.Data)
        StringAssert.DoesNotContain("html body", mail.GetTextEntity.Data)
    End Sub

    <Test>
    Public Sub TEmail_ParsesMultipart_QuotedBoundary_PartAfterBarePart()
        ' The first part has no headers of its own; the boundary is quoted and followed by another
        ' parameter.
        Dim text As String = String.Join(vbLf, {
            "Subject: Orders",
            "Content-Type: multipart/alternative; boundary=""XYZ""; charset=us-ascii",
            "",
            "--XYZ",
            "",
            "plain body",
            "--XYZ",
            "Content-Type: text/html",
            "",
            "<p>html body</p>",
            "--XYZ--",
            ""})
        Dim mail As New Tools.Emails.TEmail(text)
        Assert.IsTrue(mail.GotHTMLMessage)
    End Sub

    <Test>
    Public Sub TEmail_ParsesSinglePart()
        ' The "-- " signature line must not be taken for a boundary; it and the name after it stay
        ' in the text body.
        Dim mail As New Tools.Emails.TEmail(String.Join(vbLf, {"From: ann@example.com", "Content-Type: text/plain", "Subject: Hello", "", "Hi,", "-- ", "Ann", ""}))
        Assert.AreEqual("Hello", mail.Subject)
        StringAssert.Contains("Hi,", mail.GetTextEntity.Data)
        StringAssert.Contains("Ann", mail.GetTextEntity.Data)
        ' Content-Type as the last header, as GenerateHeaders writes it.
        Assert.IsTrue(New Tools.Emails.TEmail(String.Join(vbLf, {"Subject: Hello", "Content-Type: text/plain", "", "Hi,", ""})).GotTextMessage)
    End Sub

    ' Sends one line through TComBase's own plain reads and returns the server's reply.
    Private Class PlainSession
        Inherits Tools.Emails.TComBase
        ''' <summary>
        ''' ServerAddress and ServerPort are set before ConnectToServer. The line gets CRLF as SMTP
        ''' commands require, and the connection is closed before the reply is returned.
        ''' </summary>
        Public Function Ask(ByVal port As Integer, ByVal line As String) As String
            ServerAddress = "127.0.0.1"
            ServerPort = port
            ConnectToServer()
            Ask = RawWrite(line & vbCrLf).ResultString
            CloseConnection()
        End Function
    End Class

    <Test>
    Public Sub TComBase_PlainReply_IsTheServersText()
        Dim maildir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Dim server As Process = StartMailServer(maildir)
        Try
            ' The port is read back from the COMM_PARAM row that StartMailServer wrote. The
            ' expected text is the NOOP reply alone, without the server's 220 greeting.
            Assert.AreEqual("250 OK" & vbCrLf, New PlainSession().Ask(CInt(Sql("SELECT SMTPPORT FROM COMM_PARAM WHERE ACTIVE = true")), "NOOP"))
        Finally
            server.Kill()
            server.WaitForExit()
            If Directory.Exists(maildir) Then Directory.Delete(maildir, True)
        End Try
    End Sub

    <Test>
    Public Sub WSComm_SendTextEmail_KeepsLinesStartingWithADot()
        Dim maildir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        ' Under SMTP, a lone "." line would end the DATA section, and ".profile" would lose its
        ' dot unless leading dots are doubled on the way. The stored mail must keep the body
        ' whole.
        Dim body As String = String.Join(vbLf, {"Steps:", ".", ".profile was changed", "then it hung"})
        Dim server As Process = StartMailServer(maildir)
        Try
            ' sendTextEmail is expected to return True on success, unlike the MailReports calls.
            Assert.IsTrue(New Tools.Emails.WSComm().sendTextEmail("feedback@mail.example", "User Feedback", body))
            StringAssert.Contains(body, File.ReadAllText(Directory.GetFiles(Path.Combine(maildir, "new"))(0)).Replace(vbCr, ""))
        Finally
            server.Kill()
            server.WaitForExit()
            If Directory.Exists(maildir) Then Directory.Delete(maildir, True)
        End Try
    End Sub

    <Test>
    Public Sub Think_CallRufus_PlansTheScreenOnAnIdleBeat()
        ResetDatabase()
        ' Steps, postpone and UserExit are set to known values so the test can see CallRufus
        ' change each of them.
        Protocol.FromApplication.ShutDownSteps = ""
        Protocol.FromApplication.postpone = 0
        Protocol.FromApplication.UserExit = True
        Dim minimal As Long = CLng(Sql("SELECT Minimal_period FROM CORTEX"))
        ' A wait of 8 minutes: the screen is planned from 6 idle minutes on.
        Sql("INSERT INTO ADAPTIVE_VALUES (ADAY, AHOUR, AMINUTE, ADAPTIVE_CORRIGEE) VALUES (2, 10, 30, 8)")
        ' The idle count is at least 6, the screen point of an 8-minute wait, and above
        ' Minimal_period. Weekday 2 at 10:30 matches the ADAPTIVE_VALUES row.
        Dim beat As New Think("", False, Math.Max(minimal + 1, 6), 2, 10, 30)
        beat.CallRufus()
        ' The beat is expected to record the screen plan, clear UserExit, set postpone to 3 and
        ' leave RUFUS_Busy clear when it returns.
        Assert.AreEqual("SCREEN_PLANNED-OK", Protocol.FromApplication.ShutDownSteps)
        Assert.IsFalse(Protocol.FromApplication.UserExit)
        Assert.AreEqual(3, Protocol.FromApplication.postpone)
        Assert.IsFalse(Protocol.FromApplication.RUFUS_Busy)
    End Sub

End Class
