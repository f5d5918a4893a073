Public Class FrmProcessWatch

    ''' <summary>
    ''' One row per running process. The module of a process of another user or of the system can
    ''' be out of reach; its path then reads as access denied.
    ''' </summary>
    Private Sub LoadProcesses()
        Dim LItem As ListViewItem

        LVProcess.Items.Clear()
        For Each Proc As Process In Process.GetProcesses
            ' A process that ended since GetProcesses has no name left to read.
            Try
                LItem = New ListViewItem(Proc.ProcessName)
            Catch ex As InvalidOperationException
                Continue For
            End Try
            LItem.SubItems.Add(CStr(Proc.Id))
            Try
                LItem.SubItems.Add(String.Format("{0:n1} s", Proc.TotalProcessorTime.TotalSeconds))
            Catch ex As Exception
                LItem.SubItems.Add("")
            End Try
            LItem.SubItems.Add(String.Format("{0:n0} KB", Proc.WorkingSet64 \ 1024))
            Try
                LItem.SubItems.Add(Proc.MainModule.FileName)
            Catch ex As Exception
                LItem.SubItems.Add(RM.GetString("FrmProcessWatch_AccessDenied"))
            End Try
            LVProcess.Items.Add(LItem)
        Next
    End Sub

    Private Sub FrmProcessWatch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        LabelInfo.Text = RM.GetString("FrmProcessWatch_info")
        LoadProcesses()
    End Sub

    Private Sub BTRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTRefresh.Click
        LoadProcesses()
    End Sub

    Private Sub BTClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTClose.Click
        Me.Close()
    End Sub

End Class
