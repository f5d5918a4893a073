' Shows trace text in one form kept in the application domain's "TRACE" data slot, so every call
' to the shared Trace writes to the same window.
Namespace Medic
Public Class TraceWindow

    Private Sub TraceWindow_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim myPoint As New Point(600, 100)

        Me.Location = myPoint

    End Sub

    Public Sub _Trace(ByVal text As String)
        RichTextBox1.AppendText(text)
        ' Refresh repaints the box at once, so appended text shows even before the message loop
        ' runs again.
        RichTextBox1.Refresh()
    End Sub

    Public Shared Sub Trace(ByVal text As String)
        Dim myWindow As Object = AppDomain.CurrentDomain.GetData("TRACE")

        ' On first use the slot is empty, so the late-bound Show on Nothing throws and the catch
        ' creates, shows and stores a new window; a closed, disposed window also throws on Show
        ' and is replaced the same way.
        Try
            myWindow.Show()
        Catch ex As Exception

            myWindow = New WSCore.Medic.TraceWindow
            myWindow.Show()
            AppDomain.CurrentDomain.SetData("TRACE", myWindow)

        End Try
        myWindow._Trace(text)
    End Sub

    Private Sub TraceWindow_Load_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
End Namespace
