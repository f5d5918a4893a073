Imports System.Data.OleDb

' Shared helpers of the tests: a fresh installed database, and plain SQL on it.
Public Module TestData
    Public ReadOnly Root As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, ".."))

    Public Function DataFolder() As String
        Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "ZennoTra")
    End Function

    ' Makes WSData.mdb anew in the data folder, as the install step does.
    Public Sub ResetDatabase()
        File.Delete(Path.Combine(DataFolder(), "WSData.mdb"))
        Assert.AreEqual(0, RunProcess("bash", """" & Path.Combine(Root, "install.sh") & """"))
    End Sub

    Public Function RunProcess(ByVal exe As String, ByVal args As String, Optional ByVal timeoutMs As Integer = 60000) As Integer
        Dim p As Process = Process.Start(New ProcessStartInfo(exe, args) With {.UseShellExecute = False})
        If Not p.WaitForExit(timeoutMs) Then p.Kill() : Return -1
        Return p.ExitCode
    End Function

    ' Runs SQL on the installed database; parameters bind to ? in order. Returns the first value, if any.
    Public Function Sql(ByVal text As String, ParamArray values() As Object) As Object
        Using conn As New OleDbConnection("Data Source=" & Path.Combine(DataFolder(), "WSData.mdb"))
            conn.Open()
            Dim cmd As OleDbCommand = conn.CreateCommand()
            cmd.CommandText = text
            For Each v As Object In values
                cmd.Parameters.AddWithValue("?", v)
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function
End Module
