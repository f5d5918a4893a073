' Runs the main tray window: a timer samples the CPU load of the program that ActiveSense reports
' and, once per minute, logs whether the user was active, which program it was and its CPU
' samples. It then hands a snapshot of that minute to a Think object on a background thread and
' checks the temperature alerts. The Load handler runs the license, first-run and trial checks,
' fills the saving counter and the fact boxes, and only then enables the timer. A minimize or a
' close by the user sends the window to the tray icon. ControlVer and the registration menu item
' decode the stored registration against a key read from WMI.
Imports Microsoft.Win32
Imports System.Threading
Imports WSCore.Brain
Imports WSCore.Heart
Imports System.Management
Imports System.Runtime.InteropServices
Imports WSCore.Network
Imports WSCore.Tools

Partial Public Class WSCentral
    ''' <summary>
    ''' Mirrors the Win32 LASTINPUTINFO layout, a size field followed by the tick of the last input,
    ''' so it can be passed by reference to GetLastInputInfo.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> _
        Private Structure REcordActivity
        Public structSize As Integer
        Public tickCount As Integer
    End Structure


    ''' <summary>
    ''' Reused on every minute tick; its size field is set again before each call.
    ''' </summary>
    Dim RActivity As REcordActivity


    ''' <summary>
    ''' Current Environment.TickCount taken at the minute tick; lastTick holds the last-input tick
    ''' reported by Windows.
    ''' </summary>
    Dim firstTick As Integer
    Dim lastTick As Integer
    Dim ClockBeat As Integer = 0

    ''' <summary>
    ''' One counter per process instance matching AncActive, since a program can run as several
    ''' processes; the array is replaced whenever CPU_USAGE returns True.
    ''' </summary>
    Private APPCpuUsage() As PerformanceCounter
    Private ActiveProcess As String = ""
    Private AncActive As String = ""
    ''' <summary>
    ''' Sum of every counter's NextValue over the ticks since the counters were last rebuilt; NBPass
    ''' counts those ticks so the sum can be averaged.
    ''' </summary>
    Private CPuMeasure As Double = 0
    Private NBPass As Long = 0
    ''' <summary>
    ''' Number of consecutive idle minutes: zeroed by an active minute, raised by one for each idle
    ''' one, and passed to Think.
    ''' </summary>
    Private CPTInactivity As Long = 0
    ''' <summary>
    ''' Minute last processed; it starts at construction time, so the first minute log only happens
    ''' once the clock reaches the next minute.
    ''' </summary>
    Private AncNow As Date = Now
    ''' <summary>
    ''' Set around ShutDownWarning so that any tick entering during that call returns at once.
    ''' </summary>
    Private Halted As Boolean = False

    Private SuspendWindow As FrmStandBy

    Private ThreadRufus As Thread
    Private MyRufusCore As Think
    Private ActiveSense As New WSCore.Senses.User_Activity.ActiveWindow

    ''' <summary>
    ''' Passing the structure ByRef lets Windows write the tick of the last input into tickCount.
    ''' </summary>
    Private Declare Function GetLastInputInfo Lib "user32.dll" (ByRef inputStructure As REcordActivity) As Boolean

    ''' <summary>
    ''' The tick handler has no Handles clause and is wired here; adding one as well would run it
    ''' twice per tick.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddHandler TMRActivity.Tick, AddressOf TMRActivity_Tick
    End Sub

    ''' <summary>
    ''' Every 10 s samples the CPU load of the program the counters follow (AncActive). Once a
    ''' minute logs the minute (MATRIX 1 active / 0 idle, APP_LOG, WSPROCESS), counts the idle
    ''' minutes, starts a Rufus beat on its own thread and checks the temperature.
    ''' </summary>
    Private Sub TMRActivity_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Taken once so every log and the Think snapshot of this tick use the same instant.
        Dim TickNow As Date = Now
        Dim IsActive As Boolean

        ' Halted while the temperature stand-by window is open.
        If Halted Then Exit Sub

        ' BackFromResume is shown once per resume: it is cleared before the balloon appears.
        If BackFromResume Then
            BackFromResume = False
            Nicon.ShowBalloonTip(5000, "ZennoTra", RM.GetString("WSCentral_DateSuspend") & " " & DateTimeSuspend, ToolTipIcon.Info)
        End If

        If Not APPCpuUsage Is Nothing Then
            For Each Counter As PerformanceCounter In APPCpuUsage
                ' An instance whose process has ended has no value any more.
                Try
                    ' For a rate counter such as processor time, the first NextValue after
                    ' creation returns 0, so a program's first sample after a switch adds nothing.
                    CPuMeasure = CPuMeasure + Counter.NextValue()
                Catch ex As Exception
                End Try
            Next
            NBPass = NBPass + 1
        End If

        ' Comparing the time to the minute lets the sub-minute ticks only sample CPU; only the
        ' first tick of a new minute goes on, e.g. 10:41:55 and 10:42:05 differ, so the second
        ' proceeds.
        If TickNow.ToString("yyyyMMddHHmm") = AncNow.ToString("yyyyMMddHHmm") Then Exit Sub
        AncNow = TickNow

        ' A clock set back would log minutes before those already in MATRIX.
        If Not DateOK() Then
            ' The timer stays off for the rest of the session; only the Load handler enables it.
            TMRActivity.Enabled = False
            MsgBox(RM.GetString("WSCentral_DateModified"), MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' Idle time is TickCount minus the tick of the last input; any input in the last minute
        ' makes the minute active.
        RActivity.structSize = Marshal.SizeOf(RActivity)
        ' The Win32 call fails unless the size field holds the structure size, 8 bytes for two
        ' Integers, which is why it is set just before.
        GetLastInputInfo(RActivity)
        firstTick = Environment.TickCount
        lastTick = RActivity.tickCount
        ' Widening to Long keeps the subtraction from raising an overflow exception. For example,
        ' last input 45,000 ms ago gives active, and 90,000 ms gives idle.
        IsActive = (CLng(firstTick) - CLng(lastTick)) < 60000
        ActiveProcess = CStr(ActiveSense.Tick_InstantValue)

        If IsActive Then
            CPTInactivity = 0
            ACTIVITY_LOG(TickNow, 1)
        Else
            ' Three idle minutes in a row give 3; the next active minute resets it to 0.
            CPTInactivity = CPTInactivity + 1
            ACTIVITY_LOG(TickNow, 0)
        End If
        ' The process is logged every minute, active or idle.
        PROCESS_LOG(ActiveProcess, TickNow, Nicon)

        ' On a change of program the samples go to the previous one, and the counters follow the
        ' new one. Windows names its instances "name", "name#1"...; Mono "pid/name".
        If CPU_USAGE(AncActive, ActiveProcess, CPuMeasure, NBPass) Then
            AncActive = ActiveProcess
            CPuMeasure = 0
            NBPass = 0
            Dim Counters As New List(Of PerformanceCounter)
            ' An empty name leaves an empty array, so later ticks sample nothing but still count
            ' NBPass.
            If AncActive <> "" Then
                For Each Instance As String In New PerformanceCounterCategory("Process").GetInstanceNames()
                    ' For AncActive "app" this matches "app", "app#1" and "1234/app", but not
                    ' "appx".
                    If Instance = AncActive Or Instance.StartsWith(AncActive & "#") Or Instance.EndsWith("/" & AncActive) Then
                        Counters.Add(New PerformanceCounter("Process", "% Processor Time", Instance))
                    End If
                Next
            End If
            APPCpuUsage = Counters.ToArray
        End If

        ' Refreshes the saving digits every minute, after the logs of this minute are written.
        MAJ_Compteur()

        ' CallRufus clears RUFUS_Busy when the beat ends.
        If Not WSCore.Protocol.FromApplication.RUFUS_Busy Then
            ' The flag is set before the thread starts, so the next minute skips a beat when the
            ' previous one is still running rather than running two at once.
            WSCore.Protocol.FromApplication.RUFUS_Busy = True
            ' Weekday with Monday as first day gives 1 for Monday through 7 for Sunday; the hour
            ' and minute come from the same TickNow as the logs.
            MyRufusCore = New Think(ActiveProcess, IsActive, CPTInactivity, Weekday(TickNow, FirstDayOfWeek.Monday), Hour(TickNow), Minute(TickNow))
            ThreadRufus = New Thread(AddressOf MyRufusCore.CallRufus)
            ' A background thread does not keep the process alive once the window's thread ends.
            ThreadRufus.IsBackground = True
            ThreadRufus.Start()
        End If

        ' Index 0 asks for a warning balloon and index 1 for the shutdown warning; both can be set
        ' on the same tick.
        Dim TempAlerts() As Boolean = (New WSCore.Senses.Hardware_Detection.Temperature).TempAlert()
        If TempAlerts(0) Then
            Nicon.ShowBalloonTip(5000, "ZennoTra", RM.GetString("WSCentral_AlertTemperature"), ToolTipIcon.Warning)
        End If
        If TempAlerts(1) Then
            Halted = True
            ShutDownWarning()
            Halted = False
        End If
    End Sub


    ''' <summary>
    ''' Returns True only when the first CORTEX row's decoded registration matches its Registered
    ''' value on this machine. A failure to open or query, no rows, a null field or any step that
    ''' throws gives False.
    ''' </summary>
    Private Function ControlVer() As Boolean
        Dim LicenseVerConnect As New OleDb.OleDbConnection
        Dim LicenseVerCmd As OleDb.OleDbCommand
        Dim LicenseVerRd As OleDb.OleDbDataReader

        Dim LicenseVerQuery As String = "Select CORTEX.Registration,CORTEX.Registered from CORTEX"
        ' Same connection string as MAJ_Compteur, so both read the same CORTEX table.
        LicenseVerConnect.ConnectionString = Memory.Access.ConnectionString
        Dim DecryptedRegistration As String

        Try
            LicenseVerConnect.Open()
            LicenseVerCmd = LicenseVerConnect.CreateCommand()
            LicenseVerCmd.CommandText = LicenseVerQuery
            LicenseVerRd = LicenseVerCmd.ExecuteReader()
        Catch ex As Exception
            ' Returning here leaves the connection unread and unclosed by the cleanup at the end.
            Return (False)
        End Try
        Dim IsReadOK As Boolean = False


        ' Every branch inside ends with Exit Do, so only the first row is ever examined.
        Do While LicenseVerRd.Read
            If IsDBNull(LicenseVerRd.Item("Registered")) Then
                IsReadOK = False
                Exit Do
            End If
            If IsDBNull(LicenseVerRd.Item("Registration")) Then
                IsReadOK = False
                Exit Do
            Else
                DecryptedRegistration = ""
                Try
                    ' The stored text is reversed, then Base64-decoded, then read as UTF-8; any
                    ' stored value that is not valid Base64 once reversed throws and is treated as
                    ' invalid.
                    DecryptedRegistration = System.Text.Encoding.UTF8.GetString(Convert.FromBase64String(StrReverse(LicenseVerRd.Item("Registration"))))
                Catch ex As Exception
                    IsReadOK = False
                    Exit Do
                End Try
                Dim DecryptKey As String = ""


                ' The key comes from the machine's WMI product record, so a registration decodes
                ' only on the hardware whose identifiers it was made with.
                Dim searcher As New ManagementObjectSearcher("Select * from Win32_ComputerSystemProduct")
                Dim m_oCollection As ManagementObjectCollection


                Try
                    m_oCollection = searcher.Get
                    If m_oCollection.Count = 0 Then
                        IsReadOK = False
                        Exit Do
                    End If
                Catch ex As Exception
                    IsReadOK = False
                    Exit Do
                End Try


                ' Each property that reads without error overwrites the last one, so UUID wins
                ' when readable, then SKUNumber, then IdentifyingNumber; only the first product
                ' object is used.
                For Each obj As ManagementObject In m_oCollection
                    Try
                        DecryptKey = obj.GetPropertyValue("IdentifyingNumber")
                    Catch ex As Exception
                    End Try

                    Try
                        DecryptKey = obj.GetPropertyValue("SKUNumber")
                    Catch ex As Exception
                    End Try


                    Try
                        DecryptKey = (obj.GetPropertyValue("UUID"))
                    Catch ex As Exception
                    End Try
                    Exit For
                Next

                ' A property that returned Nothing also compares equal to "" in Visual Basic, so a
                ' missing value ends the check as well.
                If DecryptKey = "" Then
                    IsReadOK = False
                    Exit Do
                End If

                Dim IsRegisteder As String = ""

                Try
                    ' Mode 1 is passed to Crypt with the decoded text and the machine key; a throw
                    ' from it counts as invalid.
                    IsRegisteder = Crypt(DecryptedRegistration, DecryptKey, 1)
                Catch ex As Exception
                    IsReadOK = False
                    Exit Do
                End Try
                Try
                    ' Empty entries are dropped, so a result such as "abc", Tab, Tab, "x" splits
                    ' into "abc" and "x"; an empty result leaves no element, and reading
                    ' RegData(0) throws into the Catch.
                    Dim RegData() As String = (IsRegisteder.Split(New String() {vbTab}, StringSplitOptions.RemoveEmptyEntries))
                    Dim Saver As String = RegData(0)
                    ' The Registered column is converted to text for the comparison, so its stored
                    ' form must match the first field exactly.
                    If Saver = CStr(LicenseVerRd.Item("Registered")) Then
                        IsReadOK = True
                        Exit Do
                    Else
                        IsReadOK = False
                        Exit Do
                    End If
                Catch ex As Exception
                    IsReadOK = False
                    Exit Do
                End Try
            End If
        Loop
        LicenseVerRd.Close()
        LicenseVerCmd.Dispose()
        LicenseVerCmd = Nothing
        LicenseVerConnect.Close()
        LicenseVerConnect.Dispose()
        LicenseVerConnect = Nothing
        Return (IsReadOK)
    End Function

    ''' <summary>
    ''' Runs on each activation but acts only after the wizard has set BackFromWizard.
    ''' </summary>
    Private Sub WSCentral_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If BackFromWizard = True Then
            MAJ_Compteur()
            ' Setting SelectedIndex to the value it already has raises no SelectedIndexChanged
            ' event, so index 0 recomputes here directly; any other index is set to 0 and lets
            ' CBNBMonth_SelectedIndexChanged recompute.
            If CBNBMonth.SelectedIndex = 0 Then
                Dim Facts As String() = Calcul_Facts_Premium(CByte(CBNBMonth.SelectedIndex))
                RTFacts.Text = Facts(0)
                RTFacts1.Text = Facts(1)
                RTFacts2.Text = Facts(2)
                RTFacts3.Text = Facts(3)
                Facts = Nothing
            Else
                Try
                    CBNBMonth.SelectedIndex = 0

                Catch ex As Exception
                End Try
            End If
            ' Cleared so later activations skip the refresh until the wizard sets it again.
            BackFromWizard = False
        End If
    End Sub

    ''' <summary>
    ''' Shows CORTEX.NewSaving in tenths as five digit labels, Lbl0C the units digit through Lbl4C.
    ''' </summary>
    Public Sub MAJ_Compteur()
        Dim LocalCorteXConnect As New OleDb.OleDbConnection
        Dim LocalCorteXCmd As OleDb.OleDbCommand
        Dim LocalCorteXReader As OleDb.OleDbDataReader
        Dim LocalCorteXQuery As String
        Dim CorteXVal As String
        Dim ToDisp As String = "0"

        LocalCorteXQuery = "Select CORTEX.NewSaving from CORTEX"
        LocalCorteXConnect.ConnectionString = Memory.Access.ConnectionString
        LocalCorteXConnect.Open()
        LocalCorteXCmd = LocalCorteXConnect.CreateCommand()
        LocalCorteXCmd.CommandText = LocalCorteXQuery
        LocalCorteXReader = LocalCorteXCmd.ExecuteReader()
        Do While LocalCorteXReader.Read
            If IsDBNull(LocalCorteXReader.Item("NewSaving")) = False Then
                ' Scaled by 10 and rounded by CLng, which rounds halves to even. For example,
                ' 123.45 gives 1234.5 and then "1234", while 12.35 gives 123.5 and then "124".
                CorteXVal = CLng(CDbl(LocalCorteXReader.Item("NewSaving")) * 10).ToString
            Else
                CorteXVal = "0"
            End If
            ' Digits are read from the right, so "1234" puts 4 in Lbl0C, 3 in Lbl1C, 2 in Lbl2C, 1
            ' in Lbl3C and "0" in Lbl4C. A value longer than five characters matches no case and
            ' leaves all labels as they were.
            Select Case CorteXVal.Length
                Case 0
                    Lbl0C.Text = ToDisp
                    Lbl1C.Text = ToDisp
                    Lbl2C.Text = ToDisp
                    Lbl3C.Text = ToDisp
                    Lbl4C.Text = ToDisp
                Case 1
                    Lbl0C.Text = CorteXVal
                    Lbl1C.Text = ToDisp
                    Lbl2C.Text = ToDisp
                    Lbl3C.Text = ToDisp
                    Lbl4C.Text = ToDisp
                Case 2
                    Lbl0C.Text = Mid(CorteXVal, CorteXVal.Length, 1)
                    Lbl1C.Text = Mid(CorteXVal, CorteXVal.Length - 1, 1)
                    Lbl2C.Text = ToDisp
                    Lbl3C.Text = ToDisp
                    Lbl4C.Text = ToDisp
                Case 3
                    Lbl0C.Text = Mid(CorteXVal, CorteXVal.Length, 1)
                    Lbl1C.Text = Mid(CorteXVal, CorteXVal.Length - 1, 1)
                    Lbl2C.Text = Mid(CorteXVal, CorteXVal.Length - 2, 1)
                    Lbl3C.Text = ToDisp
                    Lbl4C.Text = ToDisp
                Case 4
                    Lbl0C.Text = Mid(CorteXVal, CorteXVal.Length, 1)
                    Lbl1C.Text = Mid(CorteXVal, CorteXVal.Length - 1, 1)
                    Lbl2C.Text = Mid(CorteXVal, CorteXVal.Length - 2, 1)
                    Lbl3C.Text = Mid(CorteXVal, CorteXVal.Length - 3, 1)
                    Lbl4C.Text = ToDisp
                Case 5
                    Lbl0C.Text = Mid(CorteXVal, CorteXVal.Length, 1)
                    Lbl1C.Text = Mid(CorteXVal, CorteXVal.Length - 1, 1)
                    Lbl2C.Text = Mid(CorteXVal, CorteXVal.Length - 2, 1)
                    Lbl3C.Text = Mid(CorteXVal, CorteXVal.Length - 3, 1)
                    Lbl4C.Text = Mid(CorteXVal, CorteXVal.Length - 4, 1)
            End Select
        Loop
        LocalCorteXCmd.Dispose()
        LocalCorteXConnect.Close()
    End Sub

    ''' <summary>
    ''' Order matters: the checks and dialogs run first, the counters and facts are filled next, and
    ''' the timer starts last so no minute is logged before setup.
    ''' </summary>
    Private Sub FRMCentral_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.WindowState = FormWindowState.Minimized
        Me.ShowInTaskbar = False
        ' The tray icon's right-click menu is the same CtxMenu the window uses.
        Nicon.ContextMenuStrip = CtxMenu

        If IsPremium = CBool((New Random).Next(10, 999999)) And Check_Registry() And Not ControlVer() Then
            MessageBox.Show("Invalid License Found.")
            Me.Close()
        End If


        If IsFirstRun() Then
            Dim FrmOpt As New FrmOptions
            FrmOpt.ShowDialog()
            FrmOpt = Nothing
            Nicon.ShowBalloonTip(5000, "ZennoTra", RM.GetString("WSCentral_Running"), ToolTipIcon.Info)
        End If

        ' Called again here even after any call made in the license condition above.
        Check_Registry()

        SystemFunctions.GetOrCreateGuid()

        CBNBMonth.Items.Add(RM.GetString("WSCentral_AnalyseBegining"))
        CBNBMonth.Items.Add(RM.GetString("WSCentral_AnalyseLast"))
        CBNBMonth.Items.Add(RM.GetString("WSCentral_AnalyseLast2"))
        CBNBMonth.Items.Add(RM.GetString("WSCentral_AnalyseLast3"))
        ' The timer is still off here, so the SelectedIndexChanged raised by this line does
        ' nothing and the facts are computed just below.
        CBNBMonth.SelectedIndex = 0
        MAJ_Compteur()
        ' Index 0 requests the facts from the start of the analysis; elements 4 to 7 fill the
        ' second set of boxes, which only this handler sets.
        Dim Facts As String() = Calcul_Facts_Premium(0)
        RTFacts.Text = Facts(0)
        RTFacts1.Text = Facts(1)
        RTFacts2.Text = Facts(2)
        RTFacts3.Text = Facts(3)

        RTFactsN.Text = Facts(4)
        RTFacts1N.Text = Facts(5)
        RTFacts2N.Text = Facts(6)
        RTFacts3N.Text = Facts(7)
        Facts = Nothing

        ' Out of trial and not premium: the identity dialog is the last chance, and CheckVersion
        ' decides whether the program goes on.
        If IsPremium = False And Beat.TrialDaysLeft() = 0 Then
            Dim FrmId As New FrmIdentity
            FrmId.ShowDialog()
            FrmId.Dispose()
            FrmId = Nothing
            IsPremium = CheckVersion()
            If IsPremium = False Then
                Me.Close()
                Application.Exit()
                ' Exit has disposed this window, which Mono's ShowDialog would go on showing: the
                ' program ends here, its tray icon first, as Exit does.
                Nicon.Dispose()
                End
            End If
        End If

        ' A bad date leaves the timer off; the window still runs but logs nothing.
        If DateOK() Then
            TMRActivity.Enabled = True
        Else
            MsgBox(RM.GetString("WSCentral_InvalidDate"), MsgBoxStyle.Critical)
        End If
    End Sub

    ''' <summary>
    ''' Reverses FRMCentral_Resize: the tray icon hides and the window comes back in front.
    ''' </summary>
    Private Sub Nicon_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Nicon.DoubleClick
        Nicon.Visible = False
        Me.Show()
        If Me.WindowState = FormWindowState.Minimized Then
            Me.WindowState = FormWindowState.Normal
            ' ShowInTaskbar stays as LaunchCentral set it: changing it on a shown form makes Mono
            ' re-create the window, which under a window manager never maps and ends the program.
        End If


        Me.Activate()
    End Sub

    ''' <summary>
    ''' Every minimize, whether by the user, by ReduceZennoTra or by FormClosing, moves the window
    ''' to the tray.
    ''' </summary>
    Private Sub FRMCentral_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.WindowState = FormWindowState.Minimized Then
            Me.ShowInTaskbar = False
            Nicon.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Only a close by the user is cancelled and turned into a minimize; closes for other reasons,
    ''' such as Application.Exit or Restart, go ahead.
    ''' </summary>
    Private Sub WSCentral_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.WindowState = FormWindowState.Minimized
        If e.CloseReason = CloseReason.UserClosing Then e.Cancel = True
    End Sub

    Private Sub CBNBMonth_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBNBMonth.SelectedIndexChanged
        ' While the timer is off, during Load, the change is ignored because Load fills the facts
        ' itself; afterwards only the first four fact boxes follow the selection.
        If TMRActivity.Enabled = True Then
            Dim Facts As String() = Calcul_Facts_Premium(CByte(CBNBMonth.SelectedIndex))
            RTFacts.Text = Facts(0)
            RTFacts1.Text = Facts(1)
            RTFacts2.Text = Facts(2)
            RTFacts3.Text = Facts(3)
            Facts = Nothing
        End If
    End Sub


    ''' <summary>
    ''' Any stand-by window left from an earlier request is closed and disposed first, so at most
    ''' one FrmStandBy exists; ShowDialog then blocks until it closes.
    ''' </summary>
    Private Sub SleepMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SleepMenuItem.Click, SleepMenuItem1.Click

        If Not SuspendWindow Is Nothing Then
            SuspendWindow.Close()
            SuspendWindow.Dispose()
            SuspendWindow = Nothing
        End If
        SuspendWindow = New FrmStandBy
        ' The menu choice only sets the mode; FrmStandBy acts on it.
        SuspendWindow.Mode = PowerState.Suspend
        SuspendWindow.ShowDialog()
    End Sub

    Private Sub HybernateMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HybernateMenuItem1.Click, HybernateMenuItem.Click

        If Not SuspendWindow Is Nothing Then
            SuspendWindow.Close()
            SuspendWindow.Dispose()
            SuspendWindow = Nothing
        End If
        SuspendWindow = New FrmStandBy
        SuspendWindow.Mode = PowerState.Hibernate
        SuspendWindow.ShowDialog()

    End Sub

    ''' <summary>
    ''' End stops the process at once without raising FormClosing, so the cancel in
    ''' WSCentral_FormClosing cannot keep it open.
    ''' </summary>
    Private Sub ExitMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitMenuItem.Click, ExitMenuItem1.Click
        ' An icon still in the tray at the end is removed by its finalizer, which Mono runs after
        ' its X connection has gone, and the program dies with an exception.
        Nicon.Dispose()
        End
    End Sub
    ''' <summary>
    ''' Each report item opens its own window modally; the handler returns only after it closes.
    ''' </summary>
    Private Sub DActivityMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DActivityMenuItem.Click, DActivityMenuItem1.Click, PicDActivity.Click
        Dim FDA As New FrmDactivity
        FDA.ShowDialog()
        FDA = Nothing
    End Sub

    Private Sub GActivityMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GActivityMenuItem.Click, GActivityMenuItem1.Click, PicGActivity.Click
        Dim FGA As New FrmGActivity
        FGA.ShowDialog()
        FGA = Nothing
    End Sub

    Private Sub SoftReportMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SoftReportMenuItem1.Click, SoftReportMenuItem.Click, PicSoftReport.Click
        Dim FSR As New FrmSoftReport
        FSR.ShowDialog()
        FSR = Nothing
    End Sub

    Private Sub WizardMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WizardMenuItem1.Click, WizardMenuItem.Click, PicWizard.Click
        Dim Fw As New FrmWizard
        Fw.ShowDialog()
        Fw = Nothing
    End Sub


    Private Sub ProcessMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProcessMenuItem.Click, PicProcess.Click, ProcessMenuItem1.Click
        Dim FProcWatch As New FrmProcessWatch
        FProcWatch.ShowDialog()
        FProcWatch = Nothing
    End Sub

    Private Sub TemperatureMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TemperatureMenuItem.Click, TemperatureMenuItem1.Click, PicTemp.Click
        Dim FT As New FrmTemp
        FT.ShowDialog()
        FT = Nothing
    End Sub

    Private Sub AIOptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AIOptionsToolStripMenuItem.Click, AIOptionsToolStripMenuItem1.Click, PicRufus.Click
        Dim FOptions As New FrmOptions
        FOptions.ShowDialog()
        FOptions = Nothing
    End Sub


    Private Sub WSOnlineMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WSOnlineMenuItem.Click, WSOnlineMenuItem1.Click
        System.Diagnostics.Process.Start("http://www.product-site.example")
    End Sub

    Private Sub UpdateMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpdateMenuItem.Click, UpdateMenuItem1.Click
        ' Restart closes the forms with a reason other than a user close, so the FormClosing
        ' handler lets the window close.
        Application.Restart()
    End Sub

    ''' <summary>
    ''' Runs the same decode and compare as ControlVer but shows the result: the identity dialog on
    ''' each failure, or a message when it matches.
    ''' </summary>
    Private Sub RegistrationMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RegistrationMenuItem.Click, RegistrationMenuItem1.Click
        Dim LicenseVerConnect As New OleDb.OleDbConnection
        Dim LicenseVerCmd As OleDb.OleDbCommand
        Dim LicenseVerRd As OleDb.OleDbDataReader
        Dim LicenseVerQuery As String = "Select CORTEX.Registration,CORTEX.Registered from CORTEX"
        LicenseVerConnect.ConnectionString = Memory.Access.ConnectionString
        LicenseVerConnect.Open()
        LicenseVerCmd = LicenseVerConnect.CreateCommand()
        LicenseVerCmd.CommandText = LicenseVerQuery
        LicenseVerRd = LicenseVerCmd.ExecuteReader()

        ' A match does not exit the loop, so each further row is checked in turn; every failure
        ' exits after the dialog.
        Do While LicenseVerRd.Read
            If IsDBNull(LicenseVerRd.Item("Registered")) Then
                Dim FrmId As New FrmIdentity
                FrmId.ShowDialog()
                FrmId = Nothing
                Exit Do
            End If
            If IsDBNull(LicenseVerRd.Item("Registration")) Then
                Dim FrmId As New FrmIdentity
                FrmId.ShowDialog()
                FrmId = Nothing
                Exit Do
            Else
                Dim DecryptedRegistration As String = ""
                Try
                    DecryptedRegistration = System.Text.Encoding.UTF8.GetString(Convert.FromBase64String(StrReverse(LicenseVerRd.Item("Registration"))))
                Catch ex As Exception
                    Dim FrmId As New FrmIdentity
                    FrmId.ShowDialog()
                    FrmId = Nothing
                    Exit Do
                End Try
                Dim DecryptKey As String = ""
                Dim searcher As New ManagementObjectSearcher("Select * from Win32_ComputerSystemProduct")
                Dim m_oCollection As ManagementObjectCollection

                Try
                    m_oCollection = searcher.Get
                    If m_oCollection.Count = 0 Then
                        Dim FrmId As New FrmIdentity
                        FrmId.ShowDialog()
                        FrmId = Nothing
                        Exit Do
                    End If
                Catch ex As Exception
                    ' A WMI query that throws ends the check without showing the identity dialog.
                    Exit Do
                End Try
                For Each obj As ManagementObject In m_oCollection
                    Try
                        DecryptKey = obj.GetPropertyValue("IdentifyingNumber")
                    Catch ex As Exception
                    End Try
                    Try
                        DecryptKey = obj.GetPropertyValue("SKUNumber")
                    Catch ex As Exception
                    End Try


                    Try
                        DecryptKey = (obj.GetPropertyValue("UUID"))
                    Catch ex As Exception
                    End Try
                    Exit For
                Next

                If DecryptKey = "" Then
                    Dim FrmId As New FrmIdentity
                    FrmId.ShowDialog()
                    FrmId = Nothing
                    Exit Do
                End If
                Dim IsRegisteder As String = ""
                Try
                    IsRegisteder = Crypt(DecryptedRegistration, DecryptKey, 1)
                Catch ex As Exception
                    Dim FrmId As New FrmIdentity
                    FrmId.ShowDialog()
                    FrmId = Nothing
                    Exit Do
                End Try

                Try
                    Dim RegData() As String = (IsRegisteder.Split(New String() {vbTab}, StringSplitOptions.RemoveEmptyEntries))
                    Dim Saver As String = RegData(0)
                    If Saver = CStr(LicenseVerRd.Item("Registered")) Then
                        MessageBox.Show(RM.GetString("WSCentral_Registered"))
                    Else
                        Dim FrmId As New FrmIdentity
                        FrmId.ShowDialog()
                        FrmId = Nothing
                        Exit Do
                    End If
                Catch ex As Exception
                    Dim FrmId As New FrmIdentity
                    FrmId.ShowDialog()
                    FrmId = Nothing
                    Exit Do
                End Try
            End If
        Loop
        LicenseVerRd.Close()
        LicenseVerCmd.Dispose()
        LicenseVerCmd = Nothing
        LicenseVerConnect.Close()
        LicenseVerConnect.Dispose()
        LicenseVerConnect = Nothing
    End Sub

    Private Sub AboutMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AboutMenuItem1.Click, AboutMenuItem.Click
        Dim FAbout As New WSAbout
        FAbout.ShowDialog()
        FAbout = Nothing
    End Sub

    Private Sub FeedbackMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FeedbackMenuItem.Click, FeedBackMenuItem1.Click
        Dim FFeedBack As New FrmFeedback
        FFeedBack.ShowDialog()
        FFeedBack = Nothing
    End Sub

    Private Sub WastesMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WastesMenuItem.Click, WastesMenuItem1.Click, PicWastes.Click
        Dim FWastes As New FrmWastes
        FWastes.ShowDialog()
        FWastes = Nothing
    End Sub

    ''' <summary>
    ''' Same restore path as the tray double-click.
    ''' </summary>
    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenMenuItem1.Click
        Nicon.Visible = False
        Me.Show()
        If Me.WindowState = FormWindowState.Minimized Then
            Me.WindowState = FormWindowState.Normal
            ' ShowInTaskbar stays as it is, as in Nicon_DoubleClick.
        End If


        Me.Activate()

    End Sub

    ''' <summary>
    ''' Minimizing triggers FRMCentral_Resize, which hides the window from the taskbar and shows the
    ''' tray icon.
    ''' </summary>
    Private Sub ReduceZennoTraToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReduceZennoTraToolStripMenuItem.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub


    Private Sub ThinkToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ThinkToolStripMenuItem.Click
        Dim FTests As New FrmTESTS
        FTests.ShowDialog()
        FTests = Nothing
    End Sub

End Class
