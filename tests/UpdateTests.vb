' Update.exe started as the program starts it ("UPDATEPATH|WORKDIRECTORY"), on an update folder made here.
<TestFixture>
Public Class UpdateTests
    Private UpdateFolder As String
    Private WorkFolder As String

    <SetUp>
    Public Sub MakeFolders()
        ResetDatabase()
        UpdateFolder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "update-" & Guid.NewGuid.ToString("N"))).FullName
        WorkFolder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "work-" & Guid.NewGuid.ToString("N"))).FullName
        ' The installed program, as a stand-in that leaves a file "started" when it is run.
        Dim program As String = Path.Combine(WorkFolder, "ZennoTra Premium.exe")
        File.WriteAllText(program, "#!/bin/sh" & vbLf & "touch ""$(dirname ""$0"")/started""" & vbLf)
        Assert.AreEqual(0, RunProcess("chmod", "+x """ & program & """"))
    End Sub

    <TearDown>
    Public Sub RemoveFolders()
        Directory.Delete(UpdateFolder, True)
        Directory.Delete(WorkFolder, True)
        File.Delete(Path.Combine(DataFolder(), "WSData.mdb_NEW"))
    End Sub

    ' Update.exe ends with 0 when it has restarted the program, and with 1 when the copy failed (its
    ' message answered with OK). It runs beside processes that come and go, as on any desktop.
    Private Function RunUpdate() As Integer
        Dim churn As Process = Process.Start(New ProcessStartInfo("bash", "-c ""while true; do sleep 0.02; done""") With {.UseShellExecute = False})
        Dim answer As Process = Process.Start(New ProcessStartInfo("xdotool", "search --sync --name ^OK$ mousemove --window %1 5 5 click 1") With {.UseShellExecute = False})
        Try
            Return RunProcess("mono", """" & Path.Combine(Root, "bin", "Update.exe") & """ """ & UpdateFolder & "|" & WorkFolder & """")
        Finally
            churn.Kill()
            If Not answer.HasExited Then answer.Kill()
        End Try
    End Function

    Private Function ProgramStarted() As Boolean
        Dim started As String = Path.Combine(WorkFolder, "started")
        For i As Integer = 1 To 50
            If File.Exists(started) Then Return True
            Threading.Thread.Sleep(200)
        Next
        Return False
    End Function

    <Test>
    Public Sub Update_CopiesFiles_MergesDatabase_RestartsProgram()
        ' The new database: the schema with one column more in MATRIX and a newer version.
        Dim newDatabase As String = Path.Combine(UpdateFolder, "WSData.zip")
        File.Copy(Path.Combine(DataFolder(), "WSData.mdb"), newDatabase)
        Assert.AreEqual(0, RunProcess("sqlite3", """" & newDatabase & """ ""ALTER TABLE MATRIX ADD COLUMN EXTRA INT DEFAULT 7; UPDATE WSVERSION SET WSVERSIONINFO = '1.0.1.0'"""))
        ' The rows of the running copy.
        Sql("INSERT INTO MATRIX (NDate, Aday, AHour, M0) VALUES (?, ?, ?, ?)", 20240105, 5, 13, 1)
        Sql("INSERT INTO WSPROCESS (PROCESSNAME) VALUES (?)", "gedit")
        Sql("INSERT INTO WSPROCESS (PROCESSNAME) VALUES (?)", "firefox")
        File.WriteAllText(Path.Combine(UpdateFolder, "notes.txt"), "new")
        File.WriteAllText(Path.Combine(UpdateFolder, "data.bin"), "data")
        File.WriteAllText(Path.Combine(WorkFolder, "notes.txt"), "old")

        Assert.AreEqual(0, RunUpdate())

        Assert.AreEqual("new", File.ReadAllText(Path.Combine(WorkFolder, "notes.txt")))
        Assert.AreEqual("data", File.ReadAllText(Path.Combine(WorkFolder, "data.bin")))
        Assert.IsEmpty(Directory.GetFiles(UpdateFolder))
        Assert.IsFalse(File.Exists(Path.Combine(WorkFolder, "notes.txt_BCK")))
        Assert.AreEqual(New String() {"WSData.mdb"}, Array.ConvertAll(Directory.GetFiles(DataFolder(), "WSData.mdb*"), AddressOf Path.GetFileName))
        ' The old rows, ids kept, in the tables of the new database.
        Assert.AreEqual(7, Sql("SELECT EXTRA FROM MATRIX WHERE NDate = ? AND AHour = ? AND M0 = ?", 20240105, 13, 1))
        Assert.AreEqual(2, Sql("SELECT IDWSP FROM WSPROCESS WHERE PROCESSNAME = ?", "firefox"))
        Assert.AreEqual("1.0.1.0", Sql("SELECT Max(WSVERSIONINFO) FROM WSVERSION"))
        Assert.IsTrue(ProgramStarted())
    End Sub

    <Test>
    Public Sub Update_KeepsTheOldDatabase_WhenATableCannotTakeItsRows()
        ' The new database: MATRIX without its last minute, so the rows of the running copy do not fit.
        Dim newDatabase As String = Path.Combine(UpdateFolder, "WSData.zip")
        File.Copy(Path.Combine(DataFolder(), "WSData.mdb"), newDatabase)
        Assert.AreEqual(0, RunProcess("sqlite3", """" & newDatabase & """ ""ALTER TABLE MATRIX DROP COLUMN M59; UPDATE WSVERSION SET WSVERSIONINFO = '1.0.1.0'"""))
        Sql("INSERT INTO MATRIX (NDate, Aday, AHour, M0) VALUES (?, ?, ?, ?)", 20240105, 5, 13, 1)

        Assert.AreEqual(1, RunUpdate())

        Assert.AreEqual(1, Sql("SELECT M0 FROM MATRIX WHERE NDate = ? AND AHour = ?", 20240105, 13))
        Assert.AreEqual("1.0.0.0", Sql("SELECT Max(WSVERSIONINFO) FROM WSVERSION"))
    End Sub

    <Test>
    Public Sub Update_ReplacesAFile_WhoseOldBackupIsStillThere()
        File.WriteAllText(Path.Combine(WorkFolder, "notes.txt"), "old")
        File.WriteAllText(Path.Combine(WorkFolder, "notes.txt_BCK"), "older")
        File.WriteAllText(Path.Combine(UpdateFolder, "notes.txt"), "new")

        Assert.AreEqual(0, RunUpdate())

        Assert.AreEqual("new", File.ReadAllText(Path.Combine(WorkFolder, "notes.txt")))
        Assert.IsFalse(File.Exists(Path.Combine(WorkFolder, "notes.txt_BCK")))
    End Sub

    <Test>
    Public Sub Update_EndsTheProgram_WhenItStaysAfterTheRequestToClose()
        ' The running program: a process of its name that ignores the request, as one kept in the tray does.
        Dim running As String = Path.Combine(WorkFolder, "ZennoTra Premium")
        File.Copy("/bin/bash", running)
        Dim program As Process = Process.Start(New ProcessStartInfo(running, "-c ""trap '' TERM; while true; do sleep 0.1; done""") With {.UseShellExecute = False})
        Try
            File.WriteAllText(Path.Combine(UpdateFolder, "notes.txt"), "new")

            Assert.AreEqual(0, RunUpdate())

            Assert.IsTrue(program.WaitForExit(5000))
        Finally
            If Not program.HasExited Then program.Kill()
        End Try
    End Sub

    <Test>
    Public Sub Update_PutsResourceDlls_InTheirCultureFolders()
        Directory.CreateDirectory(Path.Combine(WorkFolder, "fr"))
        File.WriteAllText(Path.Combine(WorkFolder, "fr", "ZennoTra Premium.resources.dll"), "old fr")
        File.WriteAllText(Path.Combine(UpdateFolder, "FRRES_ZennoTra Premium.resources.dll"), "fr")
        File.WriteAllText(Path.Combine(UpdateFolder, "GBRES_ZennoTra Premium.resources.dll"), "gb")

        Assert.AreEqual(0, RunUpdate())

        Assert.AreEqual("fr", File.ReadAllText(Path.Combine(WorkFolder, "fr", "ZennoTra Premium.resources.dll")))
        Assert.AreEqual("gb", File.ReadAllText(Path.Combine(WorkFolder, "en-GB", "ZennoTra Premium.resources.dll")))
        Assert.IsFalse(File.Exists(Path.Combine(WorkFolder, "fr", "ZennoTra Premium.resources.dll_BCK")))
        Assert.IsEmpty(Directory.GetFiles(UpdateFolder))
        Assert.IsTrue(ProgramStarted())
    End Sub
End Class
