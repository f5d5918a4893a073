Imports WSCore
Imports WSCore.Brain.Memory


Imports System.Data.OleDb
Public Class FrmOptions

    Dim Sense_NetworkTraffic As Senses.Network_Traffic.NetworkTraffic
    Dim Sense_CPULoad As Senses.Hardware_Activity.CPULoad
    Dim Sense_DiskLoad As Senses.Hardware_Activity.DiskLoad

    Dim Agressivite As Integer = 150

    Dim Detect_Broadband As Boolean = True
    Dim Min_Broadband As Long = 10

    Dim Detect_CPU As Boolean = True
    Dim Min_CPU As Long = 10


    Dim Detect_Disks As Boolean = True
    Dim Min_Disks As Long = 100


    Dim Allow_ShutDown As Boolean
    Dim Allow_Hybernate As Boolean
    Dim Allow_Battery As Boolean

    Private Sub FrmOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim cnx As New OleDbConnection()
        Sense_NetworkTraffic = New Senses.Network_Traffic.NetworkTraffic()
        Sense_CPULoad = New Senses.Hardware_Activity.CPULoad()
        Sense_DiskLoad = New Senses.Hardware_Activity.DiskLoad()
        ' This sets the default back to 150 on each load, in case AI_PARAM returns no rows.
        Agressivite = 150
        cnx.ConnectionString = Access.ConnectionString()
        cnx.Open()

        Dim SQLstring As String = "Select * from AI_PARAM"
        Dim cmd As OleDbCommand = cnx.CreateCommand
        cmd.CommandText = SQLstring
        Dim dta As OleDbDataReader = cmd.ExecuteReader

        ' Every row is read and each one overwrites the fields, so the last row wins. With no
        ' rows, the defaults set above are kept.
        If dta.HasRows Then
            While (dta.Read())
                Agressivite = dta("Agressivite")
                Detect_Broadband = dta("Detect_Broadband")
                Min_Broadband = dta("Min_Broadband")
                Detect_CPU = dta("Detect_CPU")
                Min_CPU = dta("Min_CPU")
                Detect_Disks = dta("Detect_Disks")
                Min_Disks = dta("Min_Disks")
                Allow_ShutDown = dta("Allow_ShutDown")
                Allow_Hybernate = dta("Allow_Hybernate")
                Allow_Battery = dta("Allow_Battery")


            End While
        End If

        dta.Close()
        cmd.Dispose()
        cnx.Close()


        Dim index As Integer
        ' Only the seven stored steps are mapped here. Any other stored value leaves the slider at
        ' its designer value of 0, while Agressivite keeps the stored number. These pairs must
        ' match the ones in MacTrackBar1_ValueChanged.
        Select Case Agressivite
            Case 10
                MacTrackBar1.Value = 0
                MacTrackBar1.TrackerColor = Color.GreenYellow
            Case 50
                MacTrackBar1.Value = 1
                MacTrackBar1.TrackerColor = Color.GreenYellow
            Case 100
                MacTrackBar1.Value = 2
                MacTrackBar1.TrackerColor = Color.GreenYellow
            Case 150
                MacTrackBar1.Value = 3
                MacTrackBar1.TrackerColor = Color.GreenYellow
            Case 200
                MacTrackBar1.Value = 4
                MacTrackBar1.TrackerColor = Color.GreenYellow
            Case 250
                MacTrackBar1.Value = 5
                MacTrackBar1.TrackerColor = Color.GreenYellow
            Case 300
                MacTrackBar1.Value = 6
                MacTrackBar1.TrackerColor = Color.GreenYellow
        End Select

        ' The / operator yields a Double, which CType rounds to Integer. The steps are multiples
        ' of 10, so the halving is exact: 150 shows 75.
        LblValeur.Text = CType(Agressivite / 2, Integer)

        CHKBroadband.Checked = Detect_Broadband
        ' FindString matches the first item that starts with the text, so 10 can select an item
        ' such as "100" if that item comes first. If nothing matches, it returns -1 and the combo
        ' is left with no selection.
        index = CBBroadband.FindString(Min_Broadband)
        CBBroadband.SelectedIndex = index


        CHKCPU.Checked = Detect_CPU
        index = CBCPU.FindString(Min_CPU)
        CBCPU.SelectedIndex = index


        CHKDisks.Checked = Detect_Disks
        index = CBDisks.FindString(Min_Disks)
        CBDisks.SelectedIndex = index


        CHKShutDown.Checked = Allow_ShutDown

        ' Both radio buttons are set explicitly so the stored flag always decides between standby
        ' and hibernate.
        If Allow_Hybernate = True Then
            RBHybernate.Checked = True
            RBStandby.Checked = False
        Else
            RBHybernate.Checked = False
            RBStandby.Checked = True
        End If

        CHKBattery.Checked = Allow_Battery


        ' The same IsBaseReady check also decides which reset runs when the settings are saved.
        Dim Cortex As New Cortex()
        If Cortex.IsBaseReady Then
            LblChanges.Visible = True
            LblNormalPM.Visible = False
            LblValeur.Visible = False
            Lblmn.Visible = False

        Else
            LblChanges.Visible = False
            LblNormalPM.Visible = True
            LblValeur.Visible = True
            Lblmn.Visible = True

        End If

        Cortex = Nothing

    End Sub

    Private Sub MacTrackBar1_ValueChanged(ByVal sender As Object, ByVal value As Decimal) Handles MacTrackBar1.ValueChanged

        Select Case MacTrackBar1.Value
            Case 0
                Agressivite = 10
                MacTrackBar1.TrackerColor = Color.GreenYellow

            Case 1
                Agressivite = 50
                MacTrackBar1.TrackerColor = Color.GreenYellow

            Case 2
                Agressivite = 100
                MacTrackBar1.TrackerColor = Color.GreenYellow

            Case 3
                Agressivite = 150
                MacTrackBar1.TrackerColor = Color.GreenYellow

            Case 4
                Agressivite = 200
                MacTrackBar1.TrackerColor = Color.GreenYellow


            Case 5
                Agressivite = 250
                MacTrackBar1.TrackerColor = Color.GreenYellow
            Case 6
                Agressivite = 300
                MacTrackBar1.TrackerColor = Color.GreenYellow
        End Select

        LblValeur.Text = CType(Agressivite / 2, Integer)


    End Sub


    Private Sub Button_TestBroadband_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTBroadband.Click

        ' The button stays disabled until the timer sees the sampling finish, so a second click
        ' cannot restart a run in progress.
        BTBroadband.Enabled = False
        LabelResult_NetworkTraffic.Text = "Testing..."

        ' The 600 here must stay in step with the 60-second countdown in TmBroadband_Tick.
        Sense_NetworkTraffic.Prepare_LongSampling(600)
        TmBroadband.Enabled = True

    End Sub
    Private Sub Button_TestCpu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTCPU.Click
        BTCPU.Enabled = False
        LabelResult_CPUActivity.Text = "Testing..."
        Sense_CPULoad.Prepare_LongSampling(600)
        TmCPU.Enabled = True
    End Sub

    Private Sub Button_TestDisk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTDisks.Click
        BTDisks.Enabled = False
        LabelResult_DiskActivity.Text = "Testing..."
        Sense_DiskLoad.Prepare_LongSampling(600)
        TmDisks.Enabled = True

    End Sub

    Private Sub TmBroadband_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmBroadband.Tick
        If Sense_NetworkTraffic.IsLongSamplingDone = False Then
            Sense_NetworkTraffic.Tick_Long()
            ' The designer leaves this timer at the default 100 ms interval, so 10 ticks make one
            ' second. Math.Round uses banker's rounding, so 25 ticks gives 2 and not 3.
            Dim tickDone As Integer = Math.Round(Sense_NetworkTraffic.NumberOfTicksDone / 10)
            ' This counts down from 60 because the 600-tick sampling at 10 ticks per second lasts
            ' 60 seconds. For example, 150 ticks done shows "45s".
            Dim timeDone As Integer = 60 - tickDone
            Me.LBL_Broadband.Text = timeDone.ToString & "s"

        Else
            TmBroadband.Enabled = False
            BTBroadband.Enabled = True
            Dim value As Double = Math.Round(CDbl(Sense_NetworkTraffic.Tick_LongValue()), 2)
            Me.LBL_Broadband.Text = value.ToString & " Kb"
            LabelResult_NetworkTraffic.Text = "Done"
        End If

    End Sub

    Private Sub TmCPU_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmCPU.Tick
        If Sense_CPULoad.IsLongSamplingDone = False Then
            Sense_CPULoad.Tick_Long()
            Dim tickDone As Integer = Math.Round(Sense_CPULoad.NumberOfTicksDone / 10)
            Dim timeDone As Integer = 60 - tickDone
            Me.LBL_Cpu.Text = timeDone.ToString & "s"

        Else
            TmCPU.Enabled = False
            BTCPU.Enabled = True
            Dim value As Double = Math.Round(CDbl(Sense_CPULoad.Tick_LongValue()), 2)
            Me.LBL_Cpu.Text = value.ToString & "%"
            LabelResult_CPUActivity.Text = "Done"
        End If

    End Sub

    Private Sub TmDisks_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmDisks.Tick
        If Sense_DiskLoad.IsLongSamplingDone = False Then
            Sense_DiskLoad.Tick_Long()
            Dim tickDone As Integer = Math.Round(Sense_DiskLoad.NumberOfTicksDone / 10)
            Dim timeDone As Integer = 60 - tickDone
            Me.LBL_Disks.Text = timeDone.ToString & "s"

        Else
            TmDisks.Enabled = False
            BTDisks.Enabled = True
            ' Disk activity is rounded to whole numbers, while network and CPU keep two decimals.
            Dim value As Double = Math.Round(CDbl(Sense_DiskLoad.Tick_LongValue()), 0)
            Me.LBL_Disks.Text = value.ToString
            LabelResult_DiskActivity.Text = "Kb Read/sec"
        End If
    End Sub

    Private Sub CBTClose_ClickButtonArea(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles CBTClose.ClickButtonArea
        Dim cnx As New OleDbConnection()
        cnx.ConnectionString = Access.ConnectionString()
        cnx.Open()


        Dim stringsql As String
        ' This statement has no WHERE clause, so every row in AI_PARAM gets these values. The
        ' Checked flags are written as the text True or False. A combo with no selection gives
        ' CLng(Nothing), which writes 0.
        stringsql = "UPDATE AI_PARAM SET " & _
        "Agressivite =" & Agressivite & ", " & _
        "Detect_Broadband =" & Me.CHKBroadband.Checked & ", " & _
        "Min_broadband= " & CLng(Me.CBBroadband.SelectedItem) & ", " & _
        "Detect_CPU = " & Me.CHKCPU.Checked & ", " & _
        "Min_CPU= " & CLng(Me.CBCPU.SelectedItem) & ", " & _
        "Detect_Disks = " & Me.CHKDisks.Checked & ", " & _
        "Min_Disks= " & CLng(Me.CBDisks.SelectedItem) & ", " & _
        "Allow_ShutDown = " & Me.CHKShutDown.Checked & ", " & _
        "Allow_Hybernate = " & Me.RBHybernate.Checked & ", " & _
        "Allow_Battery = " & Me.CHKBattery.Checked

        Dim cmd As OleDbCommand = cnx.CreateCommand
        cmd.CommandText = stringsql
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        Dim Cortex As New Cortex()
        ' If the base is not ready, the adaptive counters are zeroed and ADAPTIVE_CORRIGEE is
        ' seeded from the slider. For example, Agressivite 200 stores 100.
        If Cortex.IsBaseReady = False Then
            ''' Tu es prés, remet à ZERO tous les compteurs
            Dim sqlstring As String

            sqlstring = "UPDATE ADAPTIVE_VALUES SET " & _
            "ADAPTIVE_VALUES.CORRECTION = 0, " & _
            "ADAPTIVE_VALUES.ADAPTIVE = 0, " & _
            "ADAPTIVE_VALUES.ACCUITE = 0, " & _
            "ADAPTIVE_VALUES.CHAOS_CORRECTION = 0, " & _
            "ADAPTIVE_VALUES.ADAPTIVE_CORRIGEE = " & CType(Agressivite / 2, Integer)

            cmd = cnx.CreateCommand
            cmd.CommandText = sqlstring
            cmd.ExecuteNonQuery()
            cmd.Dispose()

        Else
            Dim str As String

            ' If the base is ready, only the correction and compute columns are set back to these
            ' fixed starting values. The adaptive counters are left as they are.
            str = "UPDATE AI_PARAM SET " & _
            "AI_PARAM.CorrectionQuarter = 1, " & _
            "AI_PARAM.CorrectionDay = 1, " & _
            "AI_PARAM.CorrectionWeek = 1, " & _
            "AI_PARAM.CorrectionYear = 2010, " & _
            "AI_PARAM.ComputeHour = 0, " & _
            "AI_PARAM.ComputeDay = 1, " & _
            "AI_PARAM.ComputeWeek = 1, " & _
            "AI_PARAM.ComputeYear = 2010"

            cmd = cnx.CreateCommand
            cmd.CommandText = str
            cmd.ExecuteNonQuery()
            cmd.Dispose()


        End If

        Cortex = Nothing

        cnx.Close()

        MyBase.Close()
    End Sub

    Private Sub BTModifPM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTModifPM.Click

        ''' PowerCfg.CPL
        Shell("rundll32 shell32,Control_RunDLL powercfg.cpl", AppWinStyle.NormalFocus)

    End Sub
End Class
