Imports System.Drawing
Imports System.Linq
Imports System.Text
Imports System.Threading
Imports System.Windows.Forms
Imports WSCore
Imports WSCore.Tools
Imports ZennoTra_Premium

' The program's jobs through its own modules and forms, on a database made by the install step.
<TestFixture, Apartment(ApartmentState.STA), SetCulture("en-GB")>
Public Class ProgramTests

    <SetUp>
    Public Sub SetUp()
        ' As Main does before any step.
        RM = New Resources.ResourceManager("ZennoTra_Premium.WSResource", GetType(WSCentral).Assembly)
        ResetDatabase()
    End Sub

    ' One hour row of MATRIX or APP_LOG whose first minutes (all 60 unless told) hold value.
    Private Shared Sub InsertHour(ByVal table As String, ByVal ndate As Long, ByVal ahour As Integer, ByVal value As Long, Optional ByVal minutes As Integer = 60)
        Dim cols As String = "NDate, Aday, AHour", marks As String = "?, ?, ?"
        Dim values As New List(Of Object) From {ndate, Weekday(DateConv.NumDATE(ndate), FirstDayOfWeek.Monday), ahour}
        For m As Integer = 0 To minutes - 1
            cols &= ", M" & m
            marks &= ", ?"
            values.Add(value)
        Next
        Sql("INSERT INTO " & table & " (" & cols & ") VALUES (" & marks & ")", values.ToArray())
    End Sub

    ' Runs act while a timer hands each window that opens meanwhile (dialogs, message boxes, which
    ' block under Mono) to handle, by default closing it. Returns the windows met.
    Private Shared Function WithDialogs(ByVal act As Action, Optional ByVal handle As Action(Of Form) = Nothing) As List(Of Form)
        Dim known As New List(Of Form)
        For Each f As Form In Application.OpenForms
            known.Add(f)
        Next
        Dim met As New List(Of Form)
        Using t As New Windows.Forms.Timer With {.Interval = 300}
            AddHandler t.Tick, Sub()
                                   Dim news As New List(Of Form)
                                   For Each f As Form In Application.OpenForms
                                       If Not known.Contains(f) AndAlso Not met.Contains(f) Then news.Add(f)
                                   Next
                                   For Each f As Form In news
                                       met.Add(f)
                                       If handle Is Nothing Then f.Close() Else handle(f)
                                   Next
                               End Sub
            t.Start()
            act()
            t.Stop()
        End Using
        For i As Integer = 1 To 10
            Application.DoEvents()
        Next
        Return met
    End Function

    Private Shared Function Lines(ByVal text As String) As String()
        Return text.Replace(vbCr, "").TrimEnd(ControlChars.Lf).Split(ControlChars.Lf)
    End Function

    <Test>
    Public Sub Start_OnAnInstalledDatabase_ShowsWSCentralWithTheFacts()
        ' An installed copy past its first run (GUID, the PC's watts), with an active hour on one
        ' day and an idle hour two days later.
        Sql("UPDATE CORTEX SET WSGUID = ?, Conso = ?", Guid.NewGuid.ToString, 100)
        InsertHour("MATRIX", 20240101, 10, 1)
        InsertHour("MATRIX", 20240103, 10, 0)

        ' Main's steps, then the splash's (the hardware wizard of check_probe left out).
        Dim version As String = ""
        Assert.IsTrue(DbReady(version))
        Assert.AreEqual("1.0.0.0", version)
        IsPremium = CheckVersion()
        Assert.IsFalse(IsPremium)
        myFrmSplash = New FrmMySplash
        Try
            UpdateRufus()
            ' No update server here: the check falls through.
            Assert.That(myFrmSplash.LabelUpdate.Text, [Is].EqualTo(RM.GetString("Mainmodule_NoConnect")).Or.EqualTo(RM.GetString("Mainmodule_NoUpdate")))
            Wake_up_Process()
            Dim facts As String() = Calcul_Facts_Premium(0)
            ' Wake_up_Process filled the 47 hours between: 49 hours seen, 2 on (1 active, 1 idle).
            Assert.AreEqual({"49H ", "2H ", "1H ", "1H ", "47H ", "", "0.200 kWh", "0.000 kWh"}, Lines(facts(4)))

            myFrmCentral = New WSCentral With {.ShowInTaskbar = False}
            WithDialogs(Sub() myFrmCentral.Show())
            Assert.IsTrue(myFrmCentral.Visible)
            Assert.AreEqual(Lines(facts(0)), Lines(myFrmCentral.RTFacts.Text))
            Assert.AreEqual(Lines(facts(4)), Lines(myFrmCentral.RTFactsN.Text))
            Assert.AreEqual(Lines(facts(7)), Lines(myFrmCentral.RTFacts3N.Text))
        Finally
            If myFrmCentral IsNot Nothing Then myFrmCentral.Dispose()
            myFrmCentral = Nothing
            myFrmSplash.Dispose()
            myFrmSplash = Nothing
        End Try
    End Sub

    <Test>
    Public Sub ActivityAndProcessLog_WriteTheCurrentMinute()
        Dim t As Date = Now
        t = New Date(t.Year, t.Month, t.Day, t.Hour, t.Minute, 0)
        Dim other As Date = t.AddMinutes(If(t.Minute = 59, -1, 1))
        Dim sleeper As Process = Process.Start(New ProcessStartInfo("sleep", "60") With {.UseShellExecute = False})
        Try
            Using icon As New NotifyIcon
                ACTIVITY_LOG(t, 1)
                ACTIVITY_LOG(other, 0)
                PROCESS_LOG("sleep", t, icon)
            End Using
        Finally
            sleeper.Kill()
        End Try

        Dim row As String = " WHERE NDate = ? AND Aday = ? AND AHour = ?"
        Dim keys As Object() = {DateConv.DATENum(t), Weekday(t, FirstDayOfWeek.Monday), t.Hour}
        Assert.AreEqual(1L, CLng(Sql("SELECT Count(*) FROM MATRIX" & row, keys)))
        Assert.AreEqual(1L, CLng(Sql("SELECT M" & t.Minute & " FROM MATRIX" & row, keys)))
        Assert.AreEqual(0L, CLng(Sql("SELECT M" & other.Minute & " FROM MATRIX" & row, keys)))
        Dim id As Object = Sql("SELECT IDWSP FROM WSPROCESS WHERE PROCESSNAME = ?", "sleep")
        Assert.IsNotNull(id)
        Assert.AreEqual(CLng(id), CLng(Sql("SELECT M" & t.Minute & " FROM APP_LOG" & row, keys)))
    End Sub

    <Test>
    Public Sub Facts_OneDay_NeedLearning()
        Sql("UPDATE CORTEX SET Conso = ?", 100)
        InsertHour("MATRIX", 20240101, 10, 1)
        InsertHour("MATRIX", 20240101, 11, 0)
        Dim facts As String() = Calcul_Facts_Premium(0)
        Assert.AreEqual(Enumerable.Repeat(RM.GetString("GlobFunc_WSNeedLearn"), 4).ToArray(), facts.Take(4).ToArray())
        Assert.AreEqual("", facts(4))
    End Sub

    <Test>
    Public Sub Facts_SeveralDays_CostAndWaste_WithAndWithoutPolicy()
        ' 100 W; day price 0.2, night (hours 0 to 6) 0.1. Day 1: an idle hour in program 7; day 2
        ' an active hour; day 3 an idle night hour.
        Sql("UPDATE CORTEX SET Conso = ?, EnergyCostEnabled = ?, DayPrice = ?, NightPrice = ?, SwitchDayToNight = ?, SwitchNightToDay = ?", 100, True, 0.2, 0.1, 0, 6)
        InsertHour("MATRIX", 20240101, 10, 0)
        InsertHour("APP_LOG", 20240101, 10, 7)
        InsertHour("MATRIX", 20240102, 10, 1)
        InsertHour("MATRIX", 20240103, 3, 0)

        ' 120 idle minutes (60 by night), 60 active: 0.3 kWh, 0.2 of them wasted, costing
        ' 0.1 kWh x 0.1 + 0.2 kWh x 0.2 = 0.05.
        Dim facts As String() = Calcul_Facts_Premium(0)
        Assert.AreEqual({"3H ", "3H ", "1H ", "2H ", "0H ", "", "0.300 kWh", "0.000 kWh"}, Lines(facts(4)))
        Assert.AreEqual("0.050 ", Lines(facts(7))(0))
        Assert.AreEqual(0.2, CDbl(Sql("SELECT NewWaste FROM CORTEX")), 0.000001)
        ' The most active day and the most wasteful one each show their whole hour.
        Assert.AreEqual(3, facts(1).Split({"(1H )"}, StringSplitOptions.None).Length)

        ' Program 7 may idle 30 minutes: of its hour, the 30 minutes past the limit are waste.
        Sql("INSERT INTO APP_POLICY (IDWSP, Processname, TimeEx) VALUES (?, ?, ?)", 7, "prog", 30)
        facts = Calcul_Facts_Premium(0)
        Assert.AreEqual({"3H ", "2H 30mn", "1H ", "1H 30mn"}, Lines(facts(4)).Take(4).ToArray())
        Assert.AreEqual("0.040 ", Lines(facts(7))(0))
        Assert.AreEqual(0.1 * 90 / 60, CDbl(Sql("SELECT NewWaste FROM CORTEX")), 0.000001)
    End Sub

    <Test>
    Public Sub Facts_ScreenOffRuns_EachSavesItsOwnMinutes_ByDayAndNight()
        ' 100 W, a 60 W screen; day price 1, night (hours 22 to 6) 0.1. The screen went off at
        ' 6:30 on day 1 and the computer stayed idle until 8:00; on day 2 from 10:00 to 11:00.
        Sql("UPDATE CORTEX SET Conso = ?, ConsoEcran = ?, EnergyCostEnabled = ?, DayPrice = ?, NightPrice = ?, SwitchDayToNight = ?, SwitchNightToDay = ?", 100, 60, True, 1, 0.1, 22, 6)
        InsertHour("MATRIX", 20240101, 6, 0)
        InsertHour("MATRIX", 20240101, 7, 0)
        InsertHour("MATRIX", 20240101, 8, 1)
        InsertHour("MATRIX", 20240102, 10, 0)
        InsertHour("MATRIX", 20240102, 11, 1)
        Sql("INSERT INTO SDHISTORY (NDATE, Aday, AHour, AMinute, ScreenShutDown) VALUES (?, ?, ?, ?, ?)", 20240101, 1, 6, 30, True)
        Sql("INSERT INTO SDHISTORY (NDATE, Aday, AHour, AMinute, ScreenShutDown) VALUES (?, ?, ?, ?, ?)", 20240102, 2, 10, 0, True)

        ' On for 5 hours, one by night: 0.1 kWh x 0.1 + 0.4 kWh x 1. Screen off 150 minutes, 30
        ' by night: 0.15 kWh saved, worth 0.12 x 1 + 0.03 x 0.1.
        Dim facts As String() = Calcul_Facts_Premium(0)
        Assert.AreEqual("0.150 kWh", Lines(facts(4)).Last())
        Assert.AreEqual({"0.410 ", "0.12 "}, Lines(facts(7)).Take(2).ToArray())
        Assert.AreEqual(0.15, CDbl(Sql("SELECT NewSaving FROM CORTEX")), 0.000001)
    End Sub

    <Test>
    Public Sub Facts_NoWattsStored_ReportsAndStoresNoSaving()
        Sql("UPDATE CORTEX SET NewSaving = ?", 1.5)
        InsertHour("MATRIX", 20240101, 10, 1)
        InsertHour("MATRIX", 20240102, 10, 0)
        Dim facts As String() = Calcul_Facts_Premium(0)
        Assert.AreEqual("0.000 kWh", Lines(facts(4)).Last())
        Assert.AreEqual(0.0, CDbl(Sql("SELECT NewSaving FROM CORTEX")))
    End Sub

    <Test>
    Public Sub Policy_AddThroughQuestion_ThenRemove()
        Sql("INSERT INTO WSPROCESS (PROCESSNAME) VALUES (?)", "notepad")
        Dim id As Long = CLng(Sql("SELECT IDWSP FROM WSPROCESS WHERE PROCESSNAME = ?", "notepad"))
        Using policy As New FrmPolicy
            policy.Show()
            ' LoadAPP lists the programs with a window title; under Mono few have one. A program
            ' notepad as it would list it:
            policy.Lstview.SelectedIndex = policy.Lstview.Items.Add(New GlobVAR.ItemdataST("notepad", "1234 - notepad - notes.txt"))
            Dim met As List(Of Form) = WithDialogs(Sub() policy.CBTAdd.PerformClick(),
                                                   Sub(f)
                                                       Dim q As FrmQuestionType1 = TryCast(f, FrmQuestionType1)
                                                       If q Is Nothing Then f.Close() : Exit Sub
                                                       q.NUDTimeEx.Value = 30
                                                       q.BTOk.PerformClick()
                                                   End Sub)
            Assert.AreEqual(1, met.Count)
            Assert.IsInstanceOf(Of FrmQuestionType1)(met(0))
            Assert.AreEqual(30L, CLng(Sql("SELECT TimeEx FROM APP_POLICY WHERE Processname = ? AND IDWSP = ?", "notepad", id)))
            Assert.AreEqual(1, policy.LstPolicy.Items.Count)
            Assert.AreEqual("notepad - 30 mn", policy.LstPolicy.Items(0).ToString)

            policy.LstPolicy.SelectedIndex = 0
            policy.CBTRemove.PerformClick()
            Assert.AreEqual(0L, CLng(Sql("SELECT Count(*) FROM APP_POLICY")))
            Assert.AreEqual(0, policy.LstPolicy.Items.Count)
        End Using
    End Sub

    <Test>
    Public Sub Identity_RefusesEmptySerial_AndAForgedOneLeavesItUnregistered()
        Using identity As New FrmIdentity
            identity.Show()
            Assert.AreEqual(1, WithDialogs(Sub() identity.BTOk.PerformClick()).Count)
            Assert.IsTrue(identity.Visible)
            Assert.IsInstanceOf(Of DBNull)(Sql("SELECT Registration FROM CORTEX"))

            ' Well-formed (Base64 written backwards) but not made with this machine's key.
            identity.TextBoxName.Text = "Tester"
            identity.TextBoxSerial.Text = StrReverse(Convert.ToBase64String(Encoding.UTF8.GetBytes("Tester" & vbTab & "Premium")))
            Assert.AreEqual(1, WithDialogs(Sub() identity.BTOk.PerformClick()).Count)
            Assert.IsFalse(identity.Visible)
            Assert.AreEqual("Tester", Sql("SELECT Registered FROM CORTEX"))
            Assert.AreEqual(identity.TextBoxSerial.Text, Sql("SELECT Registration FROM CORTEX"))
            Assert.IsFalse(CheckVersion())
        End Using
    End Sub

    <Test>
    Public Sub Feedback_RefusesEmptyFields_SendsNameMessageAndProbe()
        Sql("UPDATE CORTEX SET PROBE = ?", WSCoreTests.LongProbe)
        Dim maildir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Dim server As Process = WSCoreTests.StartMailServer(maildir)
        Try
            Using feedback As New FrmFeedback
                feedback.Show()
                ' Send, and the texts of the message boxes met (Mono keeps a box's text in msgbox_text).
                Dim send = Function() WithDialogs(Sub() feedback.CBTSend.PerformClick()).Select(Function(f) f.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)).ToArray()
                feedback.CheckBoxHD.Checked = True
                feedback.TextBoxMSG.Text = "The screen went off too soon."
                Assert.AreEqual({RM.GetString("FrmFeedback_NameError")}, send())
                feedback.TextBoxNAME.Text = "Tester"
                feedback.TextBoxMSG.Text = ""
                Assert.AreEqual({RM.GetString("FrmFeedback_NameError")}, send())
                Assert.IsEmpty(Directory.GetFiles(Path.Combine(maildir, "new")))

                feedback.TextBoxMSG.Text = "The screen went off too soon."
                Assert.AreEqual({RM.GetString("FrmFeedback_ThankYou")}, send())
                Assert.IsFalse(feedback.Visible)
            End Using
            Dim mails As String() = Directory.GetFiles(Path.Combine(maildir, "new"))
            Assert.AreEqual(1, mails.Length)
            StringAssert.Contains("MESSAGE FROM: Tester" & vbLf & "The screen went off too soon." & vbLf & "--" & vbLf & WSCoreTests.LongProbe, File.ReadAllText(mails(0)).Replace(vbCr, ""))
        Finally
            server.Kill()
            Directory.Delete(maildir, True)
        End Try
    End Sub

    <Test>
    Public Sub Wastes_DrawsOneBarPerDay()
        ' Three recent days idle 10, 20 and 30 minutes: three bars, each of its own day's height.
        Sql("UPDATE CORTEX SET Conso = ?", 100)
        For d As Integer = 1 To 3
            InsertHour("MATRIX", DateConv.DATENum(Today.AddDays(d - 4)), 10, 0, d * 10)
        Next
        Dim openFiles As Integer = DatabaseHandles()
        Using wastes As New FrmWastes
            wastes.Show()
            Dim bars As List(Of Integer) = BarHeights(wastes.PictureBox1.Image)
            Assert.AreEqual(3, bars.Count)
            Assert.AreEqual(3.0, bars(2) / bars(0), 0.1)
        End Using
        ' The chart leaves no connection open.
        Assert.LessOrEqual(DatabaseHandles(), openFiles)
    End Sub

    <Test>
    Public Sub StandBy_TextFollowsTheMode_CancelSetsUserExit_ClosesAtZero()
        Protocol.FromApplication.UserExit = False
        Using central As New WSCentral
            ' File, Hibernate now, then Cancel.
            Dim hibernate As FrmStandBy = WithDialogs(Sub() central.HybernateMenuItem.PerformClick(), Sub(f) CType(f, FrmStandBy).BTCancel.PerformClick())(0)
            Assert.AreEqual(RM.GetString("FrmStandBy_Hibernate"), hibernate.LabelMessage.Text)
            Assert.IsTrue(Protocol.FromApplication.UserExit)
        End Using
        ' Sleep now (its default mode), the countdown sped up: at zero the window closes itself.
        Protocol.FromApplication.UserExit = False
        Using sleep As New FrmStandBy
            sleep.Show()
            Assert.AreEqual(RM.GetString("FrmStandBy_Sleep"), sleep.LabelMessage.Text)
            sleep.TMRCount.Interval = 1
            Dim deadline As Date = Now.AddSeconds(10)
            Do While sleep.Visible AndAlso Now < deadline
                Application.DoEvents()
            Loop
            Assert.IsFalse(sleep.Visible)
            Assert.AreEqual("0", sleep.LabelCount.Text)
            Assert.IsFalse(Protocol.FromApplication.UserExit)
        End Using
    End Sub

    <Test>
    Public Sub DayActivity_ColoursEachMinute()
        ' 9h off (-1), 10h idle (0), 11h in use (1) on one day; on the next day 11h has no row.
        InsertHour("MATRIX", 20240101, 9, -1)
        InsertHour("MATRIX", 20240101, 10, 0)
        InsertHour("MATRIX", 20240101, 11, 1)
        Using day As New FrmDactivity
            day.Show()
            day.DTPick.Value = #1/1/2024#
            Dim colour = Function(h As Integer) day.DataGridView1.Rows(h).Cells(30).Style.BackColor
            Assert.AreEqual({Color.Red, Color.Orange, Color.LightGreen, Color.Red}, {colour(9), colour(10), colour(11), colour(12)})
            day.DTPick.Value = #1/2/2024#
            Assert.AreEqual(Color.Red, colour(11))
        End Using
    End Sub

    <Test>
    Public Sub UsualActivity_ColoursAroundTheThresholds()
        ' Wednesday 14h: a value on each side of each threshold.
        Sql("UPDATE AVGMATRIX11 SET M0 = ?, M1 = ?, M2 = ?, M3 = ?, M4 = ? WHERE ADAY = 3 AND AHOUR = 14", -0.75, -0.6, -0.5, 0, 0.25)
        Using usual As New FrmGActivity
            usual.Show()
            usual.CBDay.SelectedIndex = 2
            Dim cells = usual.DataGridView1.Rows(14).Cells
            Assert.AreEqual({Color.Red, Color.Orange, Color.Yellow, Color.YellowGreen, Color.LightGreen}, Enumerable.Range(0, 5).Select(Function(m) cells(m).Style.BackColor).ToArray())
        End Using
    End Sub

    ' The named columns of the first row of table, as text.
    Private Shared Function Row(ByVal table As String, ParamArray cols() As String) As String
        Return String.Join(" ", cols.Select(Function(c) CStr(Sql("SELECT " & c & " FROM " & table))))
    End Function

    <Test>
    Public Sub Wizard_SaveAndClose_WritesProbeAndConsumption()
        Using wizard As New FrmWizard
            wizard.Show()
            ' The probe runs on the first tick.
            Do While wizard.Timer1.Enabled
                Application.DoEvents()
            Loop
            ' A laptop (20 W) with two 17" screens (2 x 80 W) and one more disk (10 W).
            wizard.RB4.Checked = True
            For Each c As CheckBox In {wizard.CHK2, wizard.CHK3, wizard.CHK4, wizard.CHK5, wizard.CHK6}
                c.Checked = False
            Next
            wizard.CHK1.Checked = True
            wizard.ND1.Value = 2
            wizard.NDHD.Value = 1
            wizard.NDGC.Value = 0
            wizard.CheckBoxPRICENOTSET.Checked = True
            wizard.NUDDayPrice.Value = 0.15D
            wizard.NUDNightPrice.Value = 0.08D
            wizard.NUDDayToNight.Value = 22
            wizard.NUDNightToDay.Value = 6
            wizard.CBTClose.PerformClick()
        End Using
        Dim probe As New Senses.Hardware_Detection.Probe
        probe.Init()
        Assert.AreEqual(probe.Processors.Length & " 4 True 2 1 0", Row("PBWIZARD", "NProcessors", "RB", "CHK1", "ND1", "NDHD", "NDGC"))
        Assert.AreEqual("190 160 True 0.15 0.08 22 6", Row("CORTEX", "Conso", "ConsoEcran", "EnergyCostEnabled", "DayPrice", "NightPrice", "SwitchDayToNight", "SwitchNightToDay"))
        ' The next start finds the hardware the wizard saved, with or without a release date.
        Assert.AreEqual(0, WithDialogs(AddressOf check_probe).Count)
    End Sub

    <Test>
    Public Sub Wizard_FillsThePagesFromTheProbe()
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Using wizard As New FrmWizard
            Dim fill = Sub(probe As Senses.Hardware_Detection.Probe)
                           GetType(FrmWizard).GetMethod("ProbeV2", flags).Invoke(wizard, {probe.ToXML})
                           GetType(FrmWizard).GetMethod("Fill_Controls", flags).Invoke(wizard, Nothing)
                       End Sub
            ' One single-core processor, a BIOS without a release date: the default computer type.
            fill(New Senses.Hardware_Detection.Probe With {
                 .Processors = {New Senses.Hardware_Detection.Processor With {.Name = "cpu", .NumberOfCores = 1}},
                 .Bios = {New Senses.Hardware_Detection.BiosDetail With {.ReleaseDate = ""}}})
            Assert.IsTrue(wizard.RB1.Checked)
            ' Two monitors, 1920 and 1440 pixels wide: one of each size.
            fill(New Senses.Hardware_Detection.Probe With {.Monitors = {
                 New Senses.Hardware_Detection.Monitor With {.Availability = 3, .ScreenWidth = 1920},
                 New Senses.Hardware_Detection.Monitor With {.Availability = 3, .ScreenWidth = 1440}}})
            Assert.AreEqual({1D, 1D}, {wizard.ND6.Value, wizard.ND5.Value})
        End Using
    End Sub

    ' The heights of the red bars of a chart, left to right: a bar is a run of columns whose red
    ' part keeps one height.
    Private Shared Function BarHeights(ByVal chart As Image) As List(Of Integer)
        Dim img As Bitmap = CType(chart, Bitmap)
        Dim bars As New List(Of Integer), last As Integer = 0
        For x As Integer = 0 To img.Width - 1
            Dim h As Integer = 0
            For y As Integer = 0 To img.Height - 1
                Dim c As Color = img.GetPixel(x, y)
                If c.R > 150 AndAlso c.G < 80 AndAlso c.B < 80 Then h += 1
            Next
            If h > 0 AndAlso Math.Abs(h - last) > 3 Then bars.Add(h)
            last = h
        Next
        Return bars
    End Function

    ' How many open files of this process are the database's.
    Private Shared Function DatabaseHandles() As Integer
        Dim ls As Process = Process.Start(New ProcessStartInfo("bash", "-c ""ls -l /proc/" & Process.GetCurrentProcess.Id & "/fd | grep -c WSData.mdb""") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Return CInt(ls.StandardOutput.ReadToEnd())
    End Function

    <Test>
    Public Sub Wastes_MonthChangedWhileDrawing_ChartsTheNewRange()
        ' Idle 10 minutes seventy days ago and 20 minutes ten days ago: two months show one bar,
        ' three months two.
        Sql("UPDATE CORTEX SET Conso = ?", 100)
        InsertHour("MATRIX", DateConv.DATENum(Today.AddDays(-70)), 10, 0, 10)
        InsertHour("MATRIX", DateConv.DATENum(Today.AddDays(-10)), 10, 0, 20)
        Using wastes As New FrmWastes
            wastes.Show()
            ' Three months are picked while the chart for two is being drawn.
            wastes.BeginInvoke(Sub() wastes.CBNBMonth.SelectedIndex = 2)
            wastes.CBNBMonth.SelectedIndex = 1
            Assert.AreEqual(2, BarHeights(wastes.PictureBox1.Image).Count)
        End Using
    End Sub

    <Test>
    Public Sub Options_OK_WritesAIParam()
        Using options As New FrmOptions
            options.Show()
            options.MacTrackBar1.Value = 5
            options.CHKBroadband.Checked = False
            options.CBBroadband.SelectedItem = "200"
            options.CBCPU.SelectedItem = "25"
            options.CHKDisks.Checked = False
            options.CBDisks.SelectedItem = "1000"
            options.CHKShutDown.Checked = True
            options.RBHybernate.Checked = True
            options.CHKBattery.Checked = True
            options.CBTClose.PerformClick()
        End Using
        Assert.AreEqual("250 False 200 True 25 False 1000 True True True", Row("AI_PARAM", "Agressivite", "Detect_Broadband", "Min_Broadband", "Detect_CPU", "Min_CPU", "Detect_Disks", "Min_Disks", "Allow_ShutDown", "Allow_Hybernate", "Allow_Battery"))
    End Sub

    <Test>
    Public Sub Temperature_Save_WritesAlertAndSleep()
        Using temp As New FrmTemp
            temp.Show()
            temp.ChkAlert.Checked = True
            temp.NUDAlert.Value = 70
            temp.ChkSleep.Checked = True
            temp.NUDSleep.Value = 85
            temp.BTSave.PerformClick()
        End Using
        Assert.AreEqual("True 70 True 85", Row("CORTEX", "AlertTemp", "DegreeAlert", "SleepTemp", "DegreeSleep"))
    End Sub

    <Test>
    Public Sub ProcessWatch_ListsThisProcess()
        Dim own As Process = Process.GetCurrentProcess()
        Using watch As New FrmProcessWatch
            watch.Show()
            Dim mine = watch.LVProcess.Items.Cast(Of ListViewItem).Where(Function(i) i.SubItems(1).Text = CStr(own.Id))
            Assert.AreEqual({Process.GetProcessById(own.Id).ProcessName}, mine.Select(Function(i) i.Text).ToArray())
        End Using
    End Sub

    <Test>
    Public Sub ThinkWindow_RunsABeat_ShowsProcessAndSteps()
        ' Input this minute: the beat sees activity and cancels the sequence under way.
        Protocol.FromApplication.ShutDownSteps = "SCREEN-OK"
        Using think As New FrmTESTS
            think.Show()
            Assert.AreEqual(0, RunProcess("xdotool", "mousemove_relative 1 1"))
            think.BTThink.PerformClick()
            Protocol.FromApplication.ShutDownSteps = ""
            Protocol.FromApplication.postpone = 0
            ' Its own window has the focus.
            Assert.That(Lines(think.TXTResult.Text), Has.Member("Active process: " & Process.GetCurrentProcess().ProcessName).And.Member("ShutDownSteps: USER-CANCEL"))
        End Using
    End Sub

    <Test>
    Public Sub About_ShowsProgramAndDatabaseVersions()
        Sql("UPDATE WSVERSION SET WSVERSIONINFO = ?", "1.2.3.4")
        Using about As New WSAbout
            about.Show()
            Assert.AreEqual("Version " & FileVersionInfo.GetVersionInfo(GetType(WSAbout).Assembly.Location).ProductVersion, about.LabelVersion.Text)
            Assert.AreEqual("Database 1.2.3.4", about.LabelDatabase.Text)
        End Using
    End Sub

    <Test>
    Public Sub Autostart_AnsweredYes_RunKeyHoldsTheProgram()
        ' Mono keeps this registry under HOME: only in the temporary one that test.sh gives the run.
        Assume.That(Path.GetDirectoryName(DataFolder()), [Is].EqualTo(Environment.GetFolderPath(Environment.SpecialFolder.Personal)))
        Dim yes As Action(Of Form) = Sub(f) f.Controls.OfType(Of Button).First(Function(b) b.Text = "Yes").PerformClick()
        Assert.AreEqual(1, WithDialogs(Sub() Check_Registry(), yes).Count)
        Using run As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
            Assert.AreEqual(WSWorkDirectory & "\ZennoTra Premium.exe", run.GetValue("ZennoTra"))
        End Using
    End Sub

    <Test>
    Public Sub DateOK_FalseWhenMatrixHoldsALaterDate()
        InsertHour("MATRIX", DateConv.DATENum(Today), 0, 1)
        Assert.IsTrue(DateOK())
        InsertHour("MATRIX", DateConv.DATENum(Today.AddDays(1)), 0, 1)
        Assert.IsFalse(DateOK())
    End Sub

End Class
