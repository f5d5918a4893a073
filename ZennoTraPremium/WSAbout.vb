Public Class WSAbout

    Private Sub WSAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim DbVersion As String = ""

        ' DbReady reads the version row of WSVERSION, as Main does at start.
        DbReady(DbVersion)
        LabelProduct.Text = Application.ProductName
        LabelVersion.Text = "Version " & Application.ProductVersion
        LabelDatabase.Text = "Database " & DbVersion
    End Sub

    Private Sub BTOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTOk.Click
        Me.Close()
    End Sub

End Class
