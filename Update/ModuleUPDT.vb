Imports System.IO
Imports System.Diagnostics.Process
Imports System.Data.OleDb

''' <summary>
''' Entry point of the updater. Main reads two "|"-separated command-line arguments, the update
''' folder and the program folder, builds the connection string to the user's database in the
''' roaming application-data folder, and runs the progress form, whose timer calls KillAppExe and
''' then CopyFiles. CopyFiles moves each file from the update folder into place and keeps the file
''' it replaces as "_BCK" until the new one is in; if a step throws, it renames such a backup back.
''' A database file is not copied over the old one: a new copy is filled with the user's rows by
''' UpdateDatabase and then swapped in. The module-level fields carry paths between these methods,
''' so Main must run before any of them.
''' </summary>
Module ModuleUPDT
    ''' <summary>
    ''' The user's database lives here, apart from the program folder; CopyFiles sends .mdb files
    ''' here and ConnectST points at WSData.mdb in it.
    ''' </summary>
    Dim WSDataDirectory As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\ZennoTra"
    Dim RemoteUri As String
    Dim Key As String
    Dim ManifestFile As String
    Dim UserID As String
    Dim UpdatePath As String
    Dim WSWorkDirectory As String
    ''' <summary>
    ''' Set by Main before Application.Run; InitProgress and IncrementProgress write to its
    ''' ProgressBar1, so they fail if Main has not run.
    ''' </summary>
    Friend myForm As FRmUpdater
    Dim ConnectST As String
    ''' <summary>
    ''' Process name to close, once KillAppExe strips ".exe".
    ''' </summary>
    Friend ExeFile As String

    Public Sub Main()
        Dim CmdLS As String
        Dim ArrayCmdLS() As String
        'LISTE DES ARGUMENTS FOURNIS
        CmdLS = Command()
        ' On récupère les arguments que nous avons passés lors du lancement de l'application, séparés par le caractère "|"
        ArrayCmdLS = Split(CmdLS, "|")
        ' The argument count is not checked: a command line with no "|" yields a single element,
        ' and the next line throws IndexOutOfRangeException. Example: "C:\Upd|C:\Prog" gives
        ' UpdatePath "C:\Upd" and WSWorkDirectory "C:\Prog".
        UpdatePath = ArrayCmdLS(0)
        WSWorkDirectory = ArrayCmdLS(1)
        ' UpdateDatabase finds the exact text "\WSData.mdb;" here and replaces it to reach the new
        ' file, so that part must stay unchanged.
        ConnectST = "Provider=Microsoft.Jet.OLEDB.4.0;Password="""";User ID=Admin;Data Source=" & WSDataDirectory & "\WSData.mdb;Mode=Share Deny None;" _
                & "Extended Properties="""";Jet OLEDB:System database="""";" _
                & "Jet OLEDB:Registry Path="""";Jet OLEDB:Database Password='YOUR_DB_PASSWORD';" _
                & "Jet OLEDB:Engine Type=5;Jet OLEDB:Database Locking Mode=1;" _
                & "Jet OLEDB:Global Partial Bulk Ops=2;Jet OLEDB:Global Bulk Transactions=1;" _
                & "Jet OLEDB:New Database Password="""";Jet OLEDB:Create System Database=False;" _
                & "Jet OLEDB:Encrypt Database=False;Jet OLEDB:Don't Copy Locale on Compact=False;" _
                & "Jet OLEDB:Compact Without Replica Repair=False;Jet OLEDB:SFP=False"
        ExeFile = "Zennotra Premium.exe"
        myForm = New FRmUpdater
        myForm.Label1.Text = "Updating..."
        Application.DoEvents()
        ' Blocks until the process ends; the work itself starts from the form's timer.
        Application.Run(myForm)
    End Sub

    ''' <summary>
    ''' Returns only on failure. On success it starts the program and End ends the process.
    ''' </summary>
    Public Sub CopyFiles()

        ' On récupère la liste de tous les fichiers du répertoire de mise à jour
        Dim fileEntries As String()
        ' Subfolders are not searched. A missing UpdatePath throws here, outside the Try, so none
        ' of the messages below is shown.
        fileEntries = Directory.GetFiles(UpdatePath)
        ' On initialise la progressbar
        InitProgress(fileEntries.Length)
        ' Declared outside the loop so the Catch can use the last paths tried; both are Nothing
        ' until the first ordinary file, and Nothing equals "" in the Catch test.
        Dim FichierDevrait As String
        Dim FichierDest As String
        Try
            ' Pour chaque fichier contenu dans ce répertoire (fileEntries)
            For Each FichierOrigine As String In fileEntries
                Dim nom As String
                Dim fi As System.IO.FileInfo
                Dim mdbFile As String

                nom = System.IO.Path.GetFileName(FichierOrigine)
                ' Test and see if the FileOrigine is a .zip file (by checking it's extension) 
                If System.IO.Path.GetExtension(FichierOrigine).ToUpper = ".ZIP" Then
                    ' If yes, modify the extension to the original format
                    fi = New FileInfo(FichierOrigine)
                    ' Only the extension changes and nothing is extracted: "WSData.zip" is renamed
                    ' to "WSData.mdb" in the update folder and then handled as a database below.
                    ' RenameFile throws if that .mdb already exists.
                    mdbFile = fi.DirectoryName & "\" & System.IO.Path.GetFileNameWithoutExtension(FichierOrigine) & ".mdb"
                    My.Computer.FileSystem.RenameFile(FichierOrigine, System.IO.Path.GetFileName(mdbFile))
                    FichierOrigine = mdbFile
                    nom = System.IO.Path.GetFileName(FichierOrigine)
                End If

                ' Particular case of the .resources.dll files
                If System.IO.Path.GetFileName(FichierOrigine).ToUpper = "FRRES_ZENNOTRA PREMIUM.RESOURCES.DLL" Then
                    ' Leftover targets are deleted first because neither the rename to "_BCK" nor
                    ' CopyFile without an overwrite flag accepts an existing target.
                    If My.Computer.FileSystem.FileExists(WSWorkDirectory & "\FRRES_ZennoTra Premium.resources.dll") Then My.Computer.FileSystem.DeleteFile(WSWorkDirectory & "\FRRES_ZennoTra Premium.resources.dll")
                    If My.Computer.FileSystem.FileExists(WSWorkDirectory & "\fr\ZennoTra Premium.resources.dll_BCK") Then My.Computer.FileSystem.DeleteFile(WSWorkDirectory & "\fr\ZennoTra Premium.resources.dll_BCK")
                    If Not My.Computer.FileSystem.DirectoryExists(WSWorkDirectory & "\fr") Then My.Computer.FileSystem.CreateDirectory(WSWorkDirectory & "\fr")
                    ' The current culture file is kept as "_BCK" until both copies succeed; the
                    ' Catch can rename it back.
                    If My.Computer.FileSystem.FileExists(WSWorkDirectory & "\fr\ZennoTra Premium.resources.dll") Then My.Computer.FileSystem.RenameFile(WSWorkDirectory & "\fr\ZennoTra Premium.resources.dll", "ZennoTra Premium.resources.dll_BCK")
                    My.Computer.FileSystem.CopyFile(FichierOrigine, WSWorkDirectory & "\fr\ZennoTra Premium.resources.dll")
                    ' The file is installed twice: under its standard name in the culture
                    ' subfolder and under its prefixed name in the program folder.
                    My.Computer.FileSystem.CopyFile(FichierOrigine, WSWorkDirectory & "\FRRES_ZennoTra Premium.resources.dll")
                    My.Computer.FileSystem.DeleteFile(FichierOrigine)
                    If My.Computer.FileSystem.FileExists(WSWorkDirectory & "\fr\ZennoTra Premium.resources.dll_BCK") Then My.Computer.FileSystem.DeleteFile(WSWorkDirectory & "\fr\ZennoTra Premium.resources.dll_BCK")
                    Call IncrementProgress()
                ElseIf System.IO.Path.GetFileName(FichierOrigine).ToUpper = "GBRES_ZENNOTRA PREMIUM.RESOURCES.DLL" Then
                    ' Same steps as the French branch, for the en-GB subfolder.
                    If My.Computer.FileSystem.FileExists(WSWorkDirectory & "\GBRES_ZennoTra Premium.resources.dll") Then My.Computer.FileSystem.DeleteFile(WSWorkDirectory & "\GBRES_ZennoTra Premium.resources.dll")
                    If My.Computer.FileSystem.FileExists(WSWorkDirectory & "\en-GB\ZennoTra Premium.resources.dll_BCK") Then My.Computer.FileSystem.DeleteFile(WSWorkDirectory & "\en-GB\ZennoTra Premium.resources.dll_BCK")
                    If Not My.Computer.FileSystem.DirectoryExists(WSWorkDirectory & "\en-GB") Then My.Computer.FileSystem.CreateDirectory(WSWorkDirectory & "\en-GB")
                    If My.Computer.FileSystem.FileExists(WSWorkDirectory & "\en-GB\ZennoTra Premium.resources.dll") Then My.Computer.FileSystem.RenameFile(WSWorkDirectory & "\en-GB\ZennoTra Premium.resources.dll", "ZennoTra Premium.resources.dll_BCK")
                    My.Computer.FileSystem.CopyFile(FichierOrigine, WSWorkDirectory & "\en-GB\ZennoTra Premium.resources.dll")
                    My.Computer.FileSystem.CopyFile(FichierOrigine, WSWorkDirectory & "\GBRES_ZennoTra Premium.resources.dll")
                    My.Computer.FileSystem.DeleteFile(FichierOrigine)
                    If My.Computer.FileSystem.FileExists(WSWorkDirectory & "\en-GB\ZennoTra Premium.resources.dll_BCK") Then My.Computer.FileSystem.DeleteFile(WSWorkDirectory & "\en-GB\ZennoTra Premium.resources.dll_BCK")
                    Call IncrementProgress()
                Else
                    FichierDest = WSWorkDirectory & "\" & nom
                    ' FichierDest is in the program folder; FichierDevrait is in the data folder
                    ' and is used only for databases.
                    FichierDevrait = WSDataDirectory & "\" & nom
                    ' Example: "WSData.mdb" is copied to "WSData.mdb_NEW" in the data folder and
                    ' filled with the user's rows. The old file becomes "_BCK", "_NEW" takes its
                    ' name, and the backup is deleted.
                    If System.IO.Path.GetExtension(FichierOrigine).ToUpper = ".MDB" Then
                        ' Si le fichier d'origine est une base de données access
                        My.Computer.FileSystem.CopyFile(FichierOrigine, FichierDevrait & "_NEW", True)
                        ' Must run before the swap: it reads through ConnectST, which still names
                        ' the old WSData.mdb, whatever name the update file has.
                        UpdateDatabase(FichierDevrait & "_NEW")
                        If My.Computer.FileSystem.FileExists(FichierDevrait & "_BCK") Then My.Computer.FileSystem.DeleteFile(FichierDevrait & "_BCK")
                        ' Throws if the data folder has no file of this name yet; the Catch then
                        ' finds nothing to restore.
                        My.Computer.FileSystem.RenameFile(FichierDevrait, System.IO.Path.GetFileName(FichierDevrait) & "_BCK")
                        My.Computer.FileSystem.RenameFile(FichierDevrait & "_NEW", System.IO.Path.GetFileName(FichierDevrait))
                        My.Computer.FileSystem.DeleteFile(FichierDevrait & "_BCK")
                        My.Computer.FileSystem.DeleteFile(FichierOrigine)
                    Else
                        ' The installed file is kept as "_BCK" so the Catch can restore it if the
                        ' copy below fails.
                        If My.Computer.FileSystem.FileExists(FichierDest) = True Then
                            If My.Computer.FileSystem.FileExists(FichierDest & "_BCK") = True Then My.Computer.FileSystem.DeleteFile(FichierDest & "_BCK")
                            My.Computer.FileSystem.RenameFile(FichierDest, System.IO.Path.GetFileName(FichierDest) & "_BCK")
                        End If
                        My.Computer.FileSystem.CopyFile(FichierOrigine, FichierDest)

                        ' The update folder empties file by file, so a later run does not see
                        ' files that were already installed.
                        My.Computer.FileSystem.DeleteFile(FichierOrigine)
                        If My.Computer.FileSystem.FileExists(FichierDest & "_BCK") = True Then
                            My.Computer.FileSystem.DeleteFile(FichierDest & "_BCK")
                        End If
                    End If
                    ' One step for each file, database or not; the resource branches step on their
                    ' own.
                    Call IncrementProgress()
                End If
            Next
        Catch e As Exception
            ' A file renamed to its backup and not replaced gets its backup back.
            For Each Fichier As String In New String() {FichierDest, FichierDevrait, WSWorkDirectory & "\fr\ZennoTra Premium.resources.dll", WSWorkDirectory & "\en-GB\ZennoTra Premium.resources.dll"}
                ' Only the last paths are checked. Example: if the CopyFile to FichierDest fails,
                ' that file is missing while "_BCK" exists, so the backup gets its name back.
                ' Files installed earlier in the loop stay new.
                If Fichier <> "" AndAlso Not My.Computer.FileSystem.FileExists(Fichier) AndAlso My.Computer.FileSystem.FileExists(Fichier & "_BCK") Then My.Computer.FileSystem.RenameFile(Fichier & "_BCK", System.IO.Path.GetFileName(Fichier))
            Next
            ' Denied write access gets its own message; any other error shows its text.
            If TypeOf e Is UnauthorizedAccessException Then
                MessageBox.Show("English: To update your system, ZennoTra needs to be run in Administrator Mode." & vbCrLf & "Français: Afin de mettre votre application ZennoTra à jour, Veuillez la relancer en mode Administrateur.")
            Else
                MessageBox.Show("English: ZennoTra could not be updated: " & e.Message & vbCrLf & "Français: La mise à jour de ZennoTra a échoué : " & e.Message)
            End If
            ' The program is not restarted; Timer1_Tick then ends the process with code 1.
            Return
        End Try
        ' Starts the updated program from the program folder with no arguments. End stops the
        ' updater, so the timer's Environment.Exit is not reached.
        Dim procp As ProcessStartInfo = New ProcessStartInfo(Path.Combine(WSWorkDirectory, "ZennoTra Premium.exe"))
        procp.Arguments = ""
        Start(procp)
        End
    End Sub

    ''' <summary>
    ''' Copies the rows of every user table in the live database into LaBase. The INSERT names the
    ''' new file as an external database, so that file must already hold tables with the same names.
    ''' </summary>
    Private Sub UpdateDatabase(ByVal LaBase As String)
        Dim i As Integer
        Dim NomTable As String
        Dim SQL As String
        Dim ds As DataTable
        Dim LaConnec As New OleDbConnection
        ' Same options and password as ConnectST, with only the data source changed to LaBase; it
        ' is opened just to count rows after a failed insert.
        Dim LaNouvelle As New OleDbConnection(Replace(ConnectST, WSDataDirectory & "\WSData.mdb;", LaBase & ";"))

        LaConnec.ConnectionString = ConnectST
        LaConnec.Open()
        ds = LaConnec.GetOleDbSchemaTable( _
                OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, Nothing})
        Dim cmd As OleDbCommand
        For i = 0 To ds.Rows.Count - 1
            If ds.Rows(i)("TABLE_TYPE").ToString() = "TABLE" Then
                NomTable = ds.Rows(i)("TABLE_NAME").ToString()
                ' Example: for table Clients the text reads INSERT INTO
                ' [;DATABASE=<LaBase>;PWD=…].[Clients] SELECT [Clients].* FROM [Clients].
                SQL = "INSERT INTO [;DATABASE=" & LaBase & ";PWD=YOUR_DB_PASSWORD].[" & NomTable & "] SELECT [" & NomTable & "].* FROM [" & NomTable & "]"
                cmd = LaConnec.CreateCommand()
                cmd.CommandText = SQL
                Try
                    cmd.ExecuteNonQuery()
                Catch e As Exception
                    ' A table that the new database fills itself keeps its own rows, whose keys the user's
                    ' rows collide with; a table left empty would lose them: the update stops before the
                    ' old database is replaced.
                    LaNouvelle.Open()
                    Dim Compte As OleDbCommand = LaNouvelle.CreateCommand()
                    Compte.CommandText = "SELECT Count(*) FROM [" & NomTable & "]"
                    ' ExecuteScalar returns an Object, which is converted to Integer here.
                    Dim Lignes As Integer = Compte.ExecuteScalar()
                    LaNouvelle.Close()
                    ' Throw rethrows the insert error to CopyFiles, whose Catch runs before the
                    ' old database is renamed. When Lignes is above zero the error is dropped and
                    ' the loop goes on to the next table.
                    If Lignes = 0 Then LaConnec.Close() : Throw
                End Try
                cmd.Dispose()
            End If
        Next
        LaConnec.Close()
    End Sub

    ' ====================================================================================
    '                FONCTIONS DES BARRES DE PROGRESSION
    ' ====================================================================================
    Private Sub InitProgress(ByVal lMax As Long)
        With myForm.ProgressBar1
            ' The bar restarts at 0. If there are no files, Maximum is 0 and IncrementProgress
            ' never steps it.
            .Value = 0
            .Maximum = CInt(lMax)
        End With
        ' The copy runs on the UI thread inside the timer handler, so DoEvents lets the form
        ' repaint.
        Application.DoEvents()
    End Sub
    Private Sub IncrementProgress()
        With myForm.ProgressBar1
            ' The cap keeps Value within range, since a ProgressBar rejects a Value above Maximum.
            If .Value < .Maximum Then .Value = .Value + 1
        End With
        Application.DoEvents()
    End Sub

    Public Sub KillAppExe()
        ' ------------------------------------------------------------------------------------------
        ' Tue le processus associé à l'application mettant à jour le programme principal
        ' ------------------------------------------------------------------------------------------
        Dim i As Integer
        Dim ProcessList() As System.Diagnostics.Process
        Dim sExeName As String
        ' ProcessName has no extension, so ".exe" is removed before comparing. Replace is
        ' case-sensitive, so ".EXE" would stay.
        sExeName = ExeFile.Replace(".exe", "")

        ProcessList = System.Diagnostics.Process.GetProcesses()
        For i = 0 To ProcessList.Length - 1
            ' Mono reads a process's name on first use: a process that ended since GetProcesses is skipped.
            Try
                If UCase(ProcessList(i).ProcessName) = UCase(sExeName) Then
                    ' Asks the program to close through its main window; a program with no main
                    ' window just gets the timed wait below.
                    ProcessList(i).CloseMainWindow()
                    ' A program that stays (a close only puts it in the tray) is ended; its files are free once it has exited.
                    If Not ProcessList(i).WaitForExit(5000) Then ProcessList(i).Kill()
                    ' Kill does not wait, so this wait holds until the process is gone; only then
                    ' can CopyFiles, which runs next, replace its files.
                    ProcessList(i).WaitForExit()
                End If
            Catch ex As InvalidOperationException
            End Try
        Next
    End Sub
End Module
