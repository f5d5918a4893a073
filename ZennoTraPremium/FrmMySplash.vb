Imports WSCore.Heart

Public Class FrmMySplash

    ''' <summary>
    ''' The trial line shows only while the program is not registered.
    ''' </summary>
    Private Sub FrmMySplash_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If IsPremium = False Then
            LabelTrial.Text = RM.GetString("FrmMySplashFreeTrial") & " " & Beat.TrialDaysLeft() & " " & RM.GetString("FrmMySplashRemaining")
        Else
            LabelTrial.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Runs the start sequence once the splash is on screen. LaunchCentral returns only when
    ''' WSCentral closes (a restart, an invalid licence); the program then ends, as its Exit does.
    ''' Mono's Application.Exit leaves the window's tray icon undisposed: it goes first.
    ''' </summary>
    Private Sub FrmMySplash_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.Refresh()
        ' A copy already running keeps the tray; this one stops here.
        If PrevInstance() Then
            Me.Close()
            Exit Sub
        End If
        UpdateRufus()
        Wake_up_Process()
        check_probe()
        LaunchCentral()
        myFrmCentral.Nicon.Dispose()
        End
    End Sub

End Class
