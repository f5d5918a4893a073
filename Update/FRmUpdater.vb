Imports System.Data.OleDb

''' <summary>
''' Progress window whose timer fires once, closes the running program and installs the update, then
''' ends the process if installing returns.
''' </summary>
Public Class FRmUpdater

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Me.Timer1.Enabled = False
        KillAppExe()
        CopyFiles()
        System.Environment.Exit(1)
    End Sub

    Private Sub FRmUpdater_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

End Class
