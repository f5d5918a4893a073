Imports System.Data.OleDb
Imports WSCore.Brain.Memory
Imports WSCore.Tools
Imports WSCore.Senses

Namespace Brain
''' <summary>
''' Runs one beat. It advances the screen-off and shutdown sequence, then, when idle long enough,
''' does at most one unit of deep-thinking work per call.
''' </summary>
Public Class Think
    Private _ActiveProcess As String
    Private _ISActivity As Boolean
    Private _Inactivity As Long

    Private _ADay As Integer
    Private _AHOUR As Integer
    Private _AMinute As Integer
    Private _ScreenDelay As Integer = 0

    ''' <summary>
    ''' Captures activity and the current day, hour and minute; CallRufus works only from these
    ''' stored values.
    ''' </summary>
    Public Sub New(ByVal ActiveProcess As String, ByVal ISActivity As Boolean, ByVal Inactivity As Long, ByVal Aday As Integer, ByVal AHOUR As Integer, ByVal AMinute As Integer)

        Me._ActiveProcess = ActiveProcess
        Me._ISActivity = ISActivity
        Me._Inactivity = Inactivity

        Me._ADay = Aday
        Me._AHOUR = AHOUR
        Me._AMinute = AMinute

    End Sub

    Public Sub CallRufus()

        ' The thread culture is forced to en-GB so dates and numbers format the same whatever the
        ' machine locale.
        System.Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB", False)

        Dim ActiveProcess As String = Me._ActiveProcess
        Dim ISActivity As Boolean = Me._ISActivity

        Dim Aday As Integer = Me._ADay
        Dim AHOUR As Integer = Me._AHOUR
        Dim AMinute As Integer = Me._AMinute

        Dim cnnClients As New OleDb.OleDbConnection

        Dim LastDateWSP As Long = 0
        Dim MaxNDate As Long = 0
        Dim CSV As String = ""
        Dim stringSQL As String

        ' These switches are fixed here: secondary reports and mail fetching stay off, so the
        ' probe is the only report this method mails.
        Dim doErrorEval As Boolean = True
        Dim ForceDT As Boolean = False
        Dim DoDecisions As Boolean = True
        Dim DoUpdates As Boolean = True
        Dim DoStatistiques As Boolean = True
        Dim DoComputations As Boolean = True
        Dim DoCommunications As Boolean = True
        Dim DoComm2ndaires As Boolean = False
        Dim DoFetchEmail As Boolean = False

        If Protocol.FromApplication.Debugmode Then
            Debug.Write("THINK: ForceDT:" & ForceDT & ", DoUpdates:" & DoUpdates & ", DoStatistiques:" & DoStatistiques & ", DoComputations:" & DoComputations & ", DoCommunications:" & DoCommunications & ", DoComm2ndaires:" & DoComm2ndaires & ", DoFetchEmail:" & DoFetchEmail & vbCrLf)
        End If

        Dim RufusCortex As New Cortex
        Debug.Write("Sate:" & Protocol.FromApplication.ShutDownSteps & vbCrLf)
        Debug.Write("Postpone:" & Protocol.FromApplication.postpone & vbCrLf)

        If ISActivity And Not ForceDT Then

            If Protocol.FromApplication.Debugmode Then Debug.Write("THINK: Activity Detected: No Deep Thinking" & vbCrLf)
            ' Activity during any shutdown step cancels it and holds off replanning for 15 beats.
            ' A state already at USER-CANCEL keeps its remaining count.
            If Not (Protocol.FromApplication.ShutDownSteps = "" Or Protocol.FromApplication.ShutDownSteps = "USER-CANCEL") Then
                Protocol.FromApplication.postpone = 15
                Protocol.FromApplication.ShutDownSteps = "USER-CANCEL"
                Debug.Write("Sate:" & Protocol.FromApplication.ShutDownSteps & vbCrLf)
                Debug.Write("Postpone:" & Protocol.FromApplication.postpone & vbCrLf)
            End If

        Else
            ' Deep thinking needs inactivity strictly above Minimal_period unless ForceDT is set.
            If Not (Me._Inactivity > RufusCortex.Minimal_period Or ForceDT) Then
                If Protocol.FromApplication.Debugmode Then Debug.Write("THINK: No Activity Detected but not enough Inactivity: No Deep Thinking" & vbCrLf)

            Else
                If DoDecisions Then
                    If Protocol.FromApplication.Debugmode Then Debug.Write("THINK - DT Active: Decision system" & vbCrLf)

                    Dim MaPlanif As New Decision.Planning
                    'La transition se fera si pre_if est vrai
                    'Screen_Planned
                    If Protocol.FromApplication.ShutDownSteps = "" Then

                        ' Planning starts only from the empty state. USER-CANCEL and SENSES-CANCEL
                        ' must first count down to zero and be reset below.
                        Me._ScreenDelay = MaPlanif.ISShutDownScreenPlanned(Me._Inactivity, Aday, AHOUR, AMinute)
                        'Si le resultat de l'eval est 1:
                        If Me._ScreenDelay > 0 Then
                            ' The counter covers the screen delay plus one beat. Example: delay 3
                            ' gives postpone 4; it is decremented from the beat that blanks the
                            ' screen, and the shutdown check waits until it reaches 0.
                            Protocol.FromApplication.postpone = Me._ScreenDelay + 1
                            SenseController.Clean()
                            SenseController.StartLongSampling()
                            Protocol.FromApplication.ShutDownSteps = "SCREEN_PLANNED-OK"
                            Protocol.FromApplication.UserExit = False
                            ' Leaving here means the screen is blanked on the next beat, not this
                            ' one.
                            GoTo endoftime
                        End If
                    End If

                    'Senses_Blank
                    If Protocol.FromApplication.ShutDownSteps = "SCREEN_PLANNED-OK" Then
                        ' The states below are tested in sequence, so SCREEN_PLANNED-OK reaches
                        ' SCREEN-OK within a single beat.
                        If Decision.Rules.IsShutDownOK Then
                            Protocol.FromApplication.ShutDownSteps = "SENSES-OK"
                        Else
                            Protocol.FromApplication.ShutDownSteps = "SENSES-CANCEL"
                            Protocol.FromApplication.postpone = 15
                        End If
                    End If

                    'Do Senses_Blank
                    If Protocol.FromApplication.ShutDownSteps = "SENSES-OK" Then
                        Protocol.FromApplication.DoShutDownScreen()
                        Protocol.FromApplication.ShutDownSteps = "SCREEN-OK"
                    End If

                    'Checktimetoshutdown
                    If Protocol.FromApplication.ShutDownSteps = "SCREEN-OK" Then
                        ' The shutdown plan is consulted only after the whole postpone has
                        ' elapsed. If it says no, the reset below returns the sequence to the
                        ' empty state.
                        If Protocol.FromApplication.postpone = 0 Then

                            If MaPlanif.ISShutDownPlanned(Me._Inactivity, Aday, AHOUR, AMinute) Then
                                Protocol.FromApplication.ShutDownSteps = "PLANNED-OK"
                            End If

                        End If
                    End If

                    'ShutDown Shutdown
                    If Protocol.FromApplication.ShutDownSteps = "PLANNED-OK" Then
                        ' State and counter are cleared first, so the sequence starts again from
                        ' empty on a later beat.
                        Protocol.FromApplication.ShutDownSteps = ""
                        Protocol.FromApplication.postpone = 0
                        Protocol.FromApplication.DoShutDown()

                    End If

                    ' While counting down, each beat decrements once and skips deep thinking. Deep
                    ' thinking runs only with the counter at zero and the state reset.
                    If Protocol.FromApplication.postpone > 0 Then
                        Protocol.FromApplication.postpone -= 1
                        GoTo endoftime
                    Else
                        Protocol.FromApplication.ShutDownSteps = ""
                    End If
                End If

                'BRAIN---->Begining of Deep Thinking Sequences------------------------------

                If Not RufusCortex.IsBaseReady Then
                    ' Without enough recorded data nothing below runs, including the daily
                    ' LastDateDT stamp.
                    Debug.WriteLine("Not enough data for DT")
                    GoTo endoftime
                End If


                If DoStatistiques Then
                    If Protocol.FromApplication.Debugmode Then Debug.Write("THINK - DT Active: Statistiques" & vbCrLf)
                    Dim dostats As New Problem_Solving.Statistiques
                    ' True means the statistics were already done. False means work was done this
                    ' beat, so the beat ends and later steps wait for the next one.
                    If dostats.Stat_Based_Adaptive_Memory Then
                        If Protocol.FromApplication.Debugmode Then Debug.Write("THINK - DT Active: Statistiques already done" & vbCrLf)
                    Else
                        dostats = Nothing
                        GoTo endoftime
                    End If
                    dostats = Nothing
                End If

                '<---il faut eliminer toutes les erreurs avant de passer a l'etape suivante: Calcul
                '=====d'utilite.

                If DoComputations Then

                    If Protocol.FromApplication.Debugmode Then Debug.Write("THINK - DT Active: Computations" & vbCrLf)

                    Dim comput As New Problem_Solving.Computations
                    ' Same pattern as statistics. Both run on every idle beat, before the
                    ' once-a-day check below.
                    If comput.Computation Then
                        If Protocol.FromApplication.Debugmode Then Debug.Write("THINK - DT Active: Computations already done" & vbCrLf)
                    Else
                        comput = Nothing
                        GoTo endoftime
                    End If
                    comput = Nothing
                End If

                ' DateDiff with Day counts calendar-day boundaries: a last run at 23:50 yesterday
                ' with now at 00:10 gives 1, so the run goes ahead.
                If DateDiff(DateInterval.Day, DateConv.NumDATE(RufusCortex.LastDateDT), Now) < 1 And Not ForceDT Then
                    If Protocol.FromApplication.Debugmode Then Debug.Write("THINK: Enough Inactivity but DT already done for today: No Deep Thinking" & vbCrLf)
                    GoTo endoftime
                End If


                If DoUpdates Then
                    If Protocol.FromApplication.Debugmode Then Debug.Write("THINK - DT Active: CheckUpdates" & vbCrLf)
                    Dim CheckUpdates As New Communication.From_Server.Updates
                    ' False means an update check is due and a connection exists; the application
                    ' restarts at that point.
                    If Not CheckUpdates.Check_Update(RufusCortex.LastUpdate) Then
                        CheckUpdates = Nothing
                        Application.Restart()
                    End If
                    CheckUpdates = Nothing
                End If

                If DoCommunications Then

                    If Protocol.FromApplication.Debugmode Then Debug.Write("THINK - DT Active: Communications started" & vbCrLf)
                    ' These give the oldest and newest NDATE, which bound the report windows.
                    stringSQL = "SELECT Min(MATRIX.NDATE) AS FirstOfNDATE, Max(MATRIX.NDATE) AS LastOfNDATE FROM MATRIX;"

                    cnnClients.ConnectionString = Access.ConnectionString
                    cnnClients.Open()
                    Dim cmdClients As OleDbCommand = cnnClients.CreateCommand
                    cmdClients.CommandText = stringSQL
                    Dim readerClients As OleDbDataReader = cmdClients.ExecuteReader


                    While readerClients.Read
                        LastDateWSP = CType(readerClients.Item("FirstOfNDATE"), Long)
                        MaxNDate = CType(readerClients.Item("LastOfNDATE"), Long)
                    End While
                    readerClients.Close()
                    cmdClients.Dispose()
                    cnnClients.Close()


                    ' A cursor lying before the oldest data is moved to the day before it, so the
                    ' first window begins at the oldest recorded day. Example: oldest day D makes
                    ' the cursor D-1.
                    If LastDateWSP > RufusCortex.LastComMatrix Then
                        RufusCortex.LastComMatrix = DateConv.DATENum(DateAdd(DateInterval.Day, -1, DateConv.NumDATE(LastDateWSP)))
                        stringSQL = "UPDATE CORTEX SET CORTEX.LastComMatrix = " & RufusCortex.LastComMatrix
                        cnnClients.ConnectionString = Access.ConnectionString
                        cnnClients.Open()
                        cmdClients = cnnClients.CreateCommand
                        cmdClients.CommandText = stringSQL
                        cmdClients.ExecuteNonQuery()
                        cmdClients.Dispose()
                        cnnClients.Close()
                    End If

                    ' Same realignment for the application log cursor.
                    If LastDateWSP > RufusCortex.LastComAPPLOG Then
                        RufusCortex.LastComAPPLOG = DateConv.DATENum(DateAdd(DateInterval.Day, -1, DateConv.NumDATE(LastDateWSP)))
                        stringSQL = "UPDATE CORTEX SET CORTEX.LastComAPPLOG = " & RufusCortex.LastComAPPLOG
                        cnnClients.ConnectionString = Access.ConnectionString
                        cnnClients.Open()
                        cmdClients = cnnClients.CreateCommand
                        cmdClients.CommandText = stringSQL
                        cmdClients.ExecuteNonQuery()
                        cmdClients.Dispose()
                        cnnClients.Close()
                    End If


                    Dim todd As New Communication.To_Server.MailReports

                    If DoComm2ndaires Then
                        ' Each transmit returns True when nothing is due. False ends the beat, so
                        ' at most one report goes out per beat.
                        If todd.Transmet_Matrix(RufusCortex.PeriodeMatrix, RufusCortex.LastComMatrix, MaxNDate) Then
                            If Protocol.FromApplication.Debugmode Then Debug.Write("THINK - DT Active: Matrix already transmitted" & vbCrLf)
                        Else
                            If Protocol.FromApplication.Debugmode Then Debug.Write("THINK - DT Active: Matrix transmitted" & vbCrLf)
                            todd = Nothing
                            GoTo endoftime
                        End If

                        If todd.Transmet_Processes Then

                            If Protocol.FromApplication.Debugmode Then Debug.Write("THINK - DT Active: Processes already transmitted" & vbCrLf)
                        Else
                            If Protocol.FromApplication.Debugmode Then Debug.Write("THINK - DT Active: Processes transmitted" & vbCrLf)
                            todd = Nothing
                            GoTo endoftime
                        End If

                        If todd.Transmet_APPLOG(RufusCortex.PeriodeMatrix, RufusCortex.LastComAPPLOG, MaxNDate) Then
                            If Protocol.FromApplication.Debugmode Then Debug.Write("THINK - DT Active: Applications log already transmitted" & vbCrLf)
                        Else
                            If Protocol.FromApplication.Debugmode Then Debug.Write("THINK - DT Active: Applications log transmitted" & vbCrLf)
                            todd = Nothing
                            GoTo endoftime
                        End If
                    End If

                    ' The probe step runs regardless of DoComm2ndaires.
                    If todd.Transmet_Probe Then
                        If Protocol.FromApplication.Debugmode Then Debug.Write("THINK - DT Active: Probe already transmitted" & vbCrLf)
                    Else
                        If Protocol.FromApplication.Debugmode Then Debug.Write("THINK - DT Active: Probe transmitted" & vbCrLf)
                        todd = Nothing

                        GoTo endoftime
                    End If

                    todd = Nothing

                    If DoFetchEmail Then
                        Dim fetchemail As New Tools.Emails.WSComm
                        fetchemail.fetchEmailsAndProcess()
                        If Protocol.FromApplication.Debugmode Then Debug.Write("THINK - DT Active: Fetch Email from server" & vbCrLf)
                    End If


                End If

                'Mise a jour de la date du jour
                stringSQL = "UPDATE CORTEX SET CORTEX.LastDateDT = " & DateConv.DATENum(Now())
                ' The LastDateDT stamp is written only when every step above reported nothing left
                ' to do. An earlier exit leaves today's run pending for the next idle beat.
                cnnClients.ConnectionString = Access.ConnectionString
                cnnClients.Open()
                Dim cmdclients1 As OleDbCommand = cnnClients.CreateCommand
                cmdclients1.CommandText = stringSQL
                cmdclients1.ExecuteNonQuery()
                cmdclients1.Dispose()
                cnnClients.Close()

                If Protocol.FromApplication.Debugmode Then Debug.Write("THINK - DT terminated for the day, Cortex updated" & Now() & vbCrLf)

                ' The busy flag is cleared here and at endoftime, the two exits of this method.
                Protocol.FromApplication.RUFUS_Busy = False
                Exit Sub

            End If
        End If
endoftime:
        If Protocol.FromApplication.Debugmode Then Debug.Write("THINK - DT awaiting for next beat " & Now() & vbCrLf)
        RufusCortex = Nothing
        Protocol.FromApplication.RUFUS_Busy = False
    End Sub

End Class
End Namespace
