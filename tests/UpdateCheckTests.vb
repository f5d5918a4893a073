' The start-up update check: the program, its settings pointed at a folder served on 127.0.0.1,
' downloads what latest.xml lists, hands it to Update.exe and comes back up.
<TestFixture>
Public Class UpdateCheckTests
    Private Const Port As Integer = 8642
    Private WorkFolder As String
    Private Served As String
    Private ServerLog As String
    Private Server As Process

    <SetUp>
    Public Sub StartServer()
        ResetDatabase()
        ' The installed program: a copy of bin/ whose setting points at the local server.
        WorkFolder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "work-" & Guid.NewGuid.ToString("N"))).FullName
        For Each f As String In Directory.GetFiles(Path.Combine(Root, "bin"))
            File.Copy(f, Path.Combine(WorkFolder, Path.GetFileName(f)))
        Next
        Dim config As String = Path.Combine(WorkFolder, "ZennoTra Premium.exe.config")
        ' The setting's base address is swapped for the local server; if the config does not hold
        ' that exact text, Replace changes nothing and the program asks the old address.
        File.WriteAllText(config, File.ReadAllText(config).Replace("http://updates.example/update102/", "http://127.0.0.1:" & Port & "/"))
        Served = Directory.CreateDirectory(Path.Combine(WorkFolder, "served")).FullName
        ServerLog = Path.Combine(WorkFolder, "server.log")
        ' exec makes python3 take the place of bash, so Server.Kill ends the server itself; the
        ' server logs each request to stderr, which goes to ServerLog for Requests to count.
        Server = Process.Start(New ProcessStartInfo("bash", "-c ""exec /usr/bin/python3 -m http.server " & Port & " --bind 127.0.0.1 --directory '" & Served & "' 2> '" & ServerLog & "'""") With {.UseShellExecute = False})
    End Sub

    <TearDown>
    Public Sub StopAll()
        Server.Kill()
        Server.WaitForExit()
        ' The program and Update.exe are started without keeping their Process objects, so any
        ' process whose command line holds WorkFolder is ended here before the folder is deleted.
        RunProcess("pkill", "-f """ & WorkFolder & """")
        Directory.Delete(WorkFolder, True)
    End Sub

    Private Sub Manifest(ByVal file As String)
        ' One entry whose file element names what the program should fetch from the server; next
        ' and current stay empty.
        System.IO.File.WriteAllText(Path.Combine(Served, "latest.xml"), "<update><name file=""f""><file>" & file & "</file><next></next><current></current></name></update>")
    End Sub

    Private Sub StartProgram()
        Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(WorkFolder, "ZennoTra Premium.exe") & """") With {.UseShellExecute = False})
    End Sub

    Private Function Requests(ByVal path As String) As Integer
        If Not File.Exists(ServerLog) Then Return 0
        ' FileShare.ReadWrite lets the log be read while the server still has it open for writing.
        Using r As New StreamReader(New FileStream(ServerLog, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
            ' The path is a regex pattern, so "/.*escape.txt" counts a request for any path ending
            ' in escape.txt; the trailing space stops "/latest.xml" also counting longer paths.
            Return Text.RegularExpressions.Regex.Matches(r.ReadToEnd(), "GET " & path & " ").Count
        End Using
    End Function

    Private Function WaitFor(ByVal condition As Func(Of Boolean)) As Boolean
        ' 240 tries, 500 ms apart, give the program about two minutes.
        For i As Integer = 1 To 240
            If condition() Then Return True
            Threading.Thread.Sleep(500)
        Next
        Return False
    End Function

    <Test>
    Public Sub NewFile_IsDownloaded_PutInPlace_AndTheProgramComesBack()
        File.WriteAllText(Path.Combine(Served, "notes.txt"), "new notes")
        Manifest("notes.txt")
        StartProgram()

        ' The program comes back up after Update.exe: its second start asks for the manifest again.
        Assert.IsTrue(WaitFor(Function() Requests("/latest.xml") >= 2), "the program did not come back")
        Assert.AreEqual(1, Requests("/notes.txt"))
        Assert.AreEqual("new notes", File.ReadAllText(Path.Combine(WorkFolder, "notes.txt")))
        ' Month and day are not zero-padded, so month 1 gives a folder "1", not "01"; an empty
        ' folder means the downloaded file was moved out.
        Dim updateFolder As String = Path.Combine(DataFolder(), "Update", Now.Year.ToString, Now.Month.ToString, Now.Day.ToString)
        Assert.IsEmpty(Directory.GetFiles(updateFolder))
    End Sub

    <Test>
    Public Sub FileNameLeavingTheUpdateFolder_IsRefused()
        ' Four steps up from the dated folder (day, month, year, Update) reach the data folder,
        ' where the last assert looks for the file.
        Manifest("../../../../escape.txt")
        StartProgram()

        ' The start goes on past the update check to the hardware probe.
        Assert.IsTrue(WaitFor(Function() Not IsDBNull(Sql("SELECT PROBE FROM CORTEX"))), "the start did not go on")
        Assert.AreEqual(1, Requests("/latest.xml"))
        Assert.AreEqual(0, Requests("/.*escape.txt"))
        Assert.IsFalse(File.Exists(Path.Combine(DataFolder(), "escape.txt")))
    End Sub

    <Test>
    Public Sub MissingUpdater_IsDownloadedAndPutInPlace()
        ' The updater leaves the program's folder and becomes the file the server hands out.
        File.Move(Path.Combine(WorkFolder, "Update.exe"), Path.Combine(Served, "Update.exe"))
        Manifest("Update.exe")
        StartProgram()

        Assert.IsTrue(WaitFor(Function() Not IsDBNull(Sql("SELECT PROBE FROM CORTEX"))), "the start did not go on")
        Assert.AreEqual(1, Requests("/Update.exe"))
        Assert.IsTrue(File.Exists(Path.Combine(WorkFolder, "Update.exe")))
    End Sub
End Class
