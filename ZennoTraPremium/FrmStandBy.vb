Imports WSCore

Public Class FrmStandBy

    Private _Mode As PowerState = PowerState.Suspend
    ''' <summary>
    ''' Seconds left before the machine is put to sleep.
    ''' </summary>
    Private Countdown As Integer = 30

    Public Property Mode() As PowerState
        Get
            Return _Mode
        End Get
        Set(ByVal value As PowerState)
            _Mode = value
        End Set
    End Property

    Private Sub FrmStandBy_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If _Mode = PowerState.Hibernate Then
            LabelMessage.Text = RM.GetString("FrmStandBy_Hibernate")
        Else
            LabelMessage.Text = RM.GetString("FrmStandBy_Sleep")
        End If
        ProgressBarCount.Maximum = Countdown
        ProgressBarCount.Value = Countdown
        LabelCount.Text = CStr(Countdown)
        TMRCount.Enabled = True
    End Sub

    ''' <summary>
    ''' At zero the machine is put to sleep. Under Mono SetSuspendState returns False and the
    ''' machine stays up; the window closes either way.
    ''' </summary>
    Private Sub TMRCount_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TMRCount.Tick
        Countdown -= 1
        LabelCount.Text = CStr(Countdown)
        ProgressBarCount.Value = Countdown
        If Countdown <= 0 Then
            TMRCount.Enabled = False
            Application.SetSuspendState(_Mode, False, False)
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The user refused the sleep: Rules.IsShutDownOK then refuses until a new sequence is planned.
    ''' </summary>
    Private Sub BTCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTCancel.Click
        TMRCount.Enabled = False
        Protocol.FromApplication.UserExit = True
        Me.Close()
    End Sub

End Class
