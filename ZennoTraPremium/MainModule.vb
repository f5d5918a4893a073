Imports System.Net
Imports System.IO
Imports System.Xml
Imports System.Security.Cryptography
Imports System.Diagnostics
Imports System.Windows.Forms.Application
Imports WSCore
Imports System.Data.OleDb
Imports System.Text
Imports System.Management

''' <summary>
''' Startup and maintenance routines shared by the forms. Main checks the database and the
''' registration before running the splash form, which UpdateRufus and LaunchCentral then work on.
''' Two handlers respond to shutdown events raised through Protocol.FromApplication. Each database
''' routine opens its own OleDbConnection from Brain.Memory.Access.ConnectionString rather than
''' sharing one.
''' </summary>
Module MainModule

    ''' <summary>
    ''' Created in Main and then used by UpdateRufus, InitProgress, IncrementProgress and
    ''' LaunchCentral, so those routines need Main to have run first.
    ''' </summary>
    Friend myFrmSplash As FrmMySplash
    ''' <summary>
    ''' Stays Nothing until LaunchCentral runs, which is why ShutDownWarning checks it before
    ''' marshalling.
    ''' </summary>
    Friend myFrmCentral As WSCentral
    Private Key As String
    Private UserID As String
    Private CommandLine As String

    ''' <summary>
    ''' The manifest name and each update file name are appended to this without a separator, so the
    ''' setting must end with one.
    ''' </summary>
    Private UpdateUrl As String = My.Settings.UpdateUrl
    Private ManifestFile As String = "latest.xml"
    ''' <summary>
    ''' Set by UpdateRufus to a per-day folder and read again at the end to find the downloaded
    ''' files.
    ''' </summary>
    Private UpdatePath As String
    ''' <summary>
    ''' Filled by DbReady during Main and only written to the debug output.
    ''' </summary>
    Private DatabaseVersion As String

    Public Sub ShutDownWarning()
        ' Rufus raises this event on its own thread; the window belongs on WSCentral's.
        If Not myFrmCentral Is Nothing AndAlso myFrmCentral.InvokeRequired Then
            myFrmCentral.Invoke(New MethodInvoker(AddressOf ShutDownWarning))
            Exit Sub
        End If

        Dim AllowHibernate As Boolean
        Dim MyConnectionString As OleDbConnection = New OleDbConnection
        Dim MyCommand As OleDbCommand
        Dim StringSQL As String
        Dim myStandBy As FrmStandBy

        ' Stays False when AI_PARAM has no rows, so suspend is the fallback.
        AllowHibernate = False

        StringSQL = "Select * from AI_PARAM"
        MyConnectionString.ConnectionString = Brain.Memory.Access.ConnectionString
        MyConnectionString.Open()
        Try
            MyCommand = MyConnectionString.CreateCommand
            MyCommand.CommandText = StringSQL
            Dim Myreader1 As OleDbDataReader = MyCommand.ExecuteReader()
            If Myreader1.HasRows() Then
                ' Each row overwrites the flag, so with several rows the last one read decides.
                While Myreader1.Read()
                    AllowHibernate = Myreader1.Item("Allow_Hybernate")
                End While
            End If
            Myreader1.Close()
            MyCommand.Dispose()
        Finally
            ' Finally closes the connection even if the query throws; the exception still reaches
            ' the event raiser and no window is shown.
            MyConnectionString.Close()
        End Try

        myStandBy = New FrmStandBy
        If AllowHibernate Then
            myStandBy.Mode = PowerState.Hibernate
        Else
            myStandBy.Mode = PowerState.Suspend
        End If
        ' ShowDialog blocks this handler until the stand-by form closes.
        myStandBy.ShowDialog()

    End Sub
    ''' <summary>
    ''' Handler for OnShutDownScreenAvailable: logs the screen shutdown in SDHISTORY and then turns
    ''' the display off.
    ''' </summary>
    Public Sub ShutDownScreenWarning()
        Dim MyRecdate As Date
        Dim MyADate As Long
        Dim MyAhour As Integer
        Dim MyAminute As Integer
        Dim MyADay As Integer
        Dim StringSQL As String
        Dim MyConnectionString As OleDbConnection = New OleDbConnection
        Dim myCommand As OleDbCommand

        MyRecdate = Now
        MyADate = Tools.DateConv.DATENum(MyRecdate)

        MyAhour = Hour(MyRecdate)
        MyAminute = Minute(MyRecdate)
        ' With Monday as the first day, Monday gives 1 and Sunday gives 7.
        MyADay = Weekday(MyRecdate, FirstDayOfWeek.Monday)

        MyConnectionString.ConnectionString = Brain.Memory.Access.ConnectionString
        MyConnectionString.Open()
        StringSQL = "INSERT INTO " & _
                    "SDHISTORY( NDATE,Aday,Ahour,Aminute,ScreenShutDown) "
        ' Values are concatenated rather than passed as parameters. They are all numbers, and True
        ' becomes the text True, which Access SQL reads as a boolean.
        StringSQL = StringSQL & "VALUES (" & MyADate & ", " & MyADay & ", " & _
                     MyAhour & ", " & MyAminute & ", " & _
                     True & ")"     'MyShutDown = True
        myCommand = MyConnectionString.CreateCommand()
        myCommand.CommandText = StringSQL
        myCommand.ExecuteNonQuery()
        myCommand.Dispose()
        MyConnectionString.Close()
        ' SC_MONITORPOWER with lParam 2 asks the display to power off. The message is posted, so
        ' the sub does not wait for it to be handled.
        PostMessage(GetForegroundWindow(), WM_SYSCOMMAND, SC_MONITORPOWER, 2)

    End Sub
    <STAThread()> _
    Public Sub Main()


        DatabaseVersion = ""

        Protocol.FromApplication.Application_NoVersion = Application.ProductVersion
        ' Debugmode is forced on here, so the banner below and the later debug writes always run.
        Protocol.FromApplication.Debugmode = True
        If Protocol.FromApplication.Debugmode Then
            Debug.Write(ControlChars.CrLf)
            Debug.Write("***********************************************************************************" & ControlChars.CrLf)
            Debug.Write("ZennoTra New execution started at " & Now & ControlChars.CrLf)
            Debug.Write("***********************************************************************************" & ControlChars.CrLf)
        End If

        ' Formatting is fixed to en-GB whatever the user's settings. MyCulture keeps the first two
        ' letters of the UI culture name, so fr-FR gives fr.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-GB", False)
        MyCulture = Left(System.Threading.Thread.CurrentThread.CurrentUICulture.ToString, 2)

        Protocol.FromApplication.ShutDownSteps = ""
        ' Handlers are attached before any window exists, so events raised during startup are
        ' still handled.
        AddHandler Protocol.FromApplication.OnShutDownAvailable, AddressOf ShutDownWarning
        AddHandler Protocol.FromApplication.OnShutDownScreenAvailable, AddressOf ShutDownScreenWarning
        AddHandler Microsoft.Win32.SystemEvents.PowerModeChanged, AddressOf Trackevents

        ' RM must exist before the DbReady check, because the failure message is read from it.
        RM = New System.Resources.ResourceManager("ZennoTra_Premium.WSResource", System.Reflection.Assembly.GetExecutingAssembly())

        ' DbReady returns False only when the version query throws, for example when the database
        ' can't be opened. The application then quits before showing any form.
        If Not DbReady(DatabaseVersion) Then
            MessageBox.Show(RM.GetString("Mainmodule_NoMDAC2"))
            Application.Exit()
            Exit Sub
        End If

        If Protocol.FromApplication.Debugmode Then Debug.Write("Database Version: " & DatabaseVersion & ControlChars.CrLf)

        ' Registration is checked once, before the splash appears, and the result is kept in
        ' IsPremium.
        IsPremium = CheckVersion()

        myFrmSplash = New FrmMySplash
        System.Windows.Forms.Application.DoEvents()
        ' Run starts the message loop with the splash form and returns only when that loop ends.
        Run(myFrmSplash)

    End Sub

    ''' <summary>
    ''' Probes the database by reading WSVersion. DbVersion gets the first row's value, or N/A for a
    ''' null value or a failure. It stays unchanged when the table has no rows, and the function
    ''' still returns True in that case.
    ''' </summary>
    Public Function DbReady(ByRef DbVersion As String) As Boolean

        Dim StringSQL As String
        Dim MyConnectionString As OleDbConnection
        Dim MyCommand As Data.OleDb.OleDbCommand
        Dim myDataReader As Data.OleDb.OleDbDataReader

        Try

            MyConnectionString = New OleDbConnection
            StringSQL = "Select WSVersion.WSVERSIONINFO From WSVersion"
            MyConnectionString.ConnectionString = Brain.Memory.Access.ConnectionString
            MyConnectionString.Open()
            MyCommand = MyConnectionString.CreateCommand
            MyCommand.CommandText = StringSQL
            myDataReader = MyCommand.ExecuteReader()

            ' Only the first row is examined, because both branches leave the loop after it.
            While myDataReader.Read()
                If IsDBNull(myDataReader.Item("WSVERSIONINFO")) Then
                    DbVersion = "N/A"
                    myDataReader.Close()
                    MyCommand.Dispose()
                    MyCommand = Nothing
                    MyConnectionString.Close()
                    MyConnectionString.Dispose()
                    MyConnectionString = Nothing
                    Return True
                Else
                    DbVersion = myDataReader.Item("WSVERSIONINFO")
                    myDataReader.Close()
                    MyCommand.Dispose()
                    MyCommand = Nothing
                    MyConnectionString.Close()
                    MyConnectionString.Dispose()
                    MyConnectionString = Nothing
                    Exit While
                End If

            End While
            ' With no row the loop above closes nothing.
            If Not MyConnectionString Is Nothing Then MyConnectionString.Close()

        Catch ex As Exception

            If Not MyConnectionString Is Nothing Then MyConnectionString.Close()
            DbVersion = "N/A"
            ' Any exception, from opening the connection through reading, counts as not ready.
            Return False

        End Try
        Return True

    End Function

    ''' <summary>
    ''' Returns True only when the first CORTEX row's Registration, decoded and passed to Crypt with
    ''' this machine's product ID, yields Registered as its first tab-separated field. Every other
    ''' path returns False.
    ''' </summary>
    Public Function CheckVersion() As Boolean

        Dim DashBoard As Boolean = False
        Dim Mstring As String
        Dim MyCommand As OleDbCommand
        Dim MyConnectionString As OleDbConnection = New OleDbConnection()
        Dim myDataReader As OleDbDataReader

        Mstring = "Select CORTEX.Registration,CORTEX.Registered from CORTEX"
        MyConnectionString.ConnectionString = Brain.Memory.Access.ConnectionString

        Try
            MyConnectionString.Open()
            MyCommand = MyConnectionString.CreateCommand
            MyCommand.CommandText = Mstring
            myDataReader = MyCommand.ExecuteReader()
        Catch ex As Exception

            ' A failed open or query returns False at once, before the reader exists.
            Return False

        End Try

        ' The loop handles at most one row: every path ends in Exit While, including the
        ' unconditional one at the bottom.
        While myDataReader.Read()

            If IsDBNull(myDataReader.Item("Registered")) Then
                DashBoard = False
                Exit While
            End If

            If IsDBNull(myDataReader.Item("Registration")) Then
                DashBoard = False
                Exit While
            End If

            Dim ActualRegistration As String = ""
            Try
                ' Registration is reversed and then Base64-decoded as UTF-8. A value that isn't
                ' valid Base64 after reversing fails the check.
                ActualRegistration = Encoding.UTF8.GetString(Convert.FromBase64String(StrReverse(myDataReader.Item("Registration"))))
            Catch ex As Exception
                DashBoard = False
                Exit While
            End Try

            Dim ProductID As String = ""
            Dim QOBJ As ManagementObjectSearcher
            Dim queryCollection As ManagementObjectCollection

            Dim myWMI As ManagementObject

            QOBJ = New ManagementObjectSearcher("Select * from Win32_ComputerSystemProduct")

            Try

                queryCollection = QOBJ.Get
                If queryCollection.Count = 0 Then
                    DashBoard = False
                    Exit While
                End If

            Catch ex As Exception

                DashBoard = False
                Exit While

            End Try

            ' Only the first WMI object is read. Each lookup that doesn't throw replaces
            ' ProductID, so the last successful one of IdentifyingNumber, SKUNumber and UUID
            ' decides.
            For Each myWMI In queryCollection

                Try
                    ProductID = myWMI.GetPropertyValue("IdentifyingNumber")
                Catch ex As Exception

                End Try

                Try
                    ProductID = myWMI.GetPropertyValue("SKUNumber")
                Catch ex As Exception

                End Try

                Try
                    ProductID = myWMI.GetPropertyValue("UUID")
                Catch ex As Exception

                End Try

                Exit For
            Next
            ' An empty ID fails the check, so Crypt is never called without a machine value.
            If ProductID = "" Then
                DashBoard = False
                Exit While
            End If

            Dim CheckedValue As String = ""
            Try
                CheckedValue = Crypt(ActualRegistration, ProductID, 1)
            Catch ex As Exception
                DashBoard = False
                Exit While
            End Try

            Try
                Dim TheTextArray() As String
                Dim Theversion As String
                ' RemoveEmptyEntries keeps leading tabs from shifting which field counts as first.
                ' An empty result makes TheTextArray(0) throw, which lands in the Catch.
                TheTextArray = CheckedValue.Split(New String() {vbTab}, StringSplitOptions.RemoveEmptyEntries)

                Theversion = TheTextArray(0)
                ' Registered is compared as text, so a stored value of 3 matches a first field of
                ' "3".
                If Theversion = CStr(myDataReader.Item("Registered")) Then
                    DashBoard = True
                    Exit While
                Else
                    DashBoard = False
                End If

            Catch ex As Exception

                DashBoard = False
            End Try

            Exit While
        End While

        myDataReader.Close()
        MyCommand.Dispose()
        MyCommand = Nothing
        MyConnectionString.Close()
        MyConnectionString.Dispose()
        MyConnectionString = Nothing
        Return DashBoard

    End Function
    ''' <summary>
    ''' Hides the splash and shows the central form modally; the call returns only when that form
    ''' closes.
    ''' </summary>
    Public Sub LaunchCentral()
        myFrmSplash.Visible = False
        myFrmCentral = New WSCentral
        ' Set before the window exists: Mono recreates the window when Load changes it, and under a
        ' bare X server that recreation never completes.
        myFrmCentral.ShowInTaskbar = False
        System.Windows.Forms.Application.DoEvents()
        myFrmCentral.ShowDialog()
    End Sub
    ''' <summary>
    ''' Downloads the manifest and fetches each listed file that is missing or older than its
    ''' manifest version into a per-day folder. If that folder then holds any files, it starts
    ''' Update.exe and ends the application. A failing step logs through GestionErr and returns,
    ''' leaving the application running with the files fetched so far.
    ''' </summary>
    Public Sub UpdateRufus()

        Dim Thefiles As String()
        Dim currentFile As String
        Dim currentVersion As String
        Dim currentUpdate As String
        Dim NextVersion As String
        Dim UpdateNeeded As Boolean
        Dim MyServerFile As String
        Dim MyServerPath As String
        Dim client As New System.Net.WebClient

        UpdateNeeded = False
        currentFile = ""
        currentVersion = ""
        currentUpdate = ""
        NextVersion = ""
        MyServerFile = ""
        MyServerPath = ""

        '**********************************************
        ' Checking if Internet connexion is available
        '**********************************************
        If Tools.SystemFunctions.IsConnectionAvailable = False Then
            ' Without a connection only the splash label changes; nothing is downloaded.
            myFrmSplash.LabelUpdate.Text = RM.GetString("Mainmodule_NoConnect")
            System.Windows.Forms.Application.DoEvents()
            myFrmSplash.LabelUpdate.Refresh()
            Exit Sub
        End If

        '**********************************************
        ' Getting Manifet file from Server
        '**********************************************
        Call GlobFunc.Marque_Update()
        Try

            myFrmSplash.LabelUpdate.Text = RM.GetString("Mainmodule_Dmanifest")
            System.Windows.Forms.Application.DoEvents()
            ' The manifest is saved into WSDataDirectory, replacing any earlier copy, and is read
            ' back from there below.
            client.DownloadFile((UpdateUrl & ManifestFile), WSDataDirectory & "\" & ManifestFile)
            myFrmSplash.LabelUpdate.Text = RM.GetString("Mainmodule_Manifestdone")
            System.Windows.Forms.Application.DoEvents()

        Catch ex As Exception

            GlobFunc.GestionErr("UpdateRufus", ex)
            myFrmSplash.LabelUpdate.Text = RM.GetString("Mainmodule_NoUpdate")
            myFrmSplash.LabelUpdate.Refresh()
            Exit Sub

        End Try

        '**********************************************
        ' Creating Manifest Directory
        '**********************************************
        Try
            ' The folder is Update\year\month\day with no zero padding. Runs on the same day share
            ' it, so files left by an earlier run also count when the folder is scanned at the
            ' end.
            UpdatePath = WSDataDirectory & "\" & "Update\" & Now.Date.Year & "\" & Now.Date.Month & "\" & Now.Date.Day
            My.Computer.FileSystem.CreateDirectory(UpdatePath)
        Catch ex As Exception

            GlobFunc.GestionErr("UpdateRufus CreateDirectory", ex)
            Exit Sub
        End Try

        '**********************************************
        ' Loading Manifest file
        '**********************************************
        Dim doc As XmlDocument = New XmlDocument()

        Try
            doc.Load(WSDataDirectory & "\" & ManifestFile)

        Catch ex As Exception
            GlobFunc.GestionErr("UpdateRufus LoadXml", ex)
            Exit Sub
        End Try
        ' '***** Converstion de Latest.Xml en un tableau de Version et de files

        Dim nodeList As XmlNodeList = doc.SelectNodes("/update/name")
        Dim node As XmlNode
        ' The progress maximum is the number of name entries, one step per entry whether or not it
        ' is downloaded.
        InitProgress(nodeList.Count)
        For Each node In nodeList
            Try
                ' Each /update/name entry must have a file attribute and three child nodes in
                ' fixed order: the file name to fetch, the version offered, then a third version
                ' value. A missing piece throws and stops the whole update.
                currentFile = (node.Attributes.GetNamedItem("file").Value)
                currentUpdate = (node.ChildNodes.Item(0).InnerText)
                NextVersion = (node.ChildNodes.Item(1).InnerText)
                currentVersion = (node.ChildNodes.Item(2).InnerText)
                MyServerFile = UpdatePath & "\" & currentUpdate
                MyServerPath = WSWorkDirectory & "\" & currentUpdate
                ' GetFullPath resolves .. segments, so a name such as ..\x.exe falls outside
                ' either folder and aborts the update before anything is written.
                If Not IsInsideFolder(UpdatePath, MyServerFile) Or Not IsInsideFolder(WSWorkDirectory, MyServerPath) Then
                    Throw New IOException("Invalid file name in manifest: " & currentUpdate)
                End If
            Catch ex As Exception
                GlobFunc.GestionErr("UpdateRufus Reading Manifest", ex)
                Exit Sub
            End Try
            UpdateNeeded = False
            ' A missing local file is fetched without any version check, except WSDATA.ZIP, which
            ' is judged only by version. An existing file whose entry has an empty version is
            ' never fetched.
            If My.Computer.FileSystem.FileExists(MyServerPath) = False And currentUpdate.ToUpper <> "WSDATA.ZIP" Then
                UpdateNeeded = True
            ElseIf NextVersion <> "" Then
                If currentUpdate.ToUpper = "WSDATA.ZIP" Then
                    Dim DbVersion As String = Database_Version()
                    ' NOVERSIONTABLE means Database_Version found no usable value, and that forces
                    ' the data package download.
                    If DbVersion = "NOVERSIONTABLE" Then
                        UpdateNeeded = True
                    Else
                        If GetVersion(DbVersion) < GetVersion(NextVersion) Then
                            UpdateNeeded = True
                        Else
                            UpdateNeeded = False
                        End If
                    End If
                Else
                    ' The local version comes from the file's version resource and is rebuilt as a
                    ' dotted string, so GetVersion pads it the same way as the manifest value.
                    Dim CurrentModuleVersion As FileVersionInfo = FileVersionInfo.GetVersionInfo(MyServerPath)
                    Dim NextModuleVersion As String = GetVersion(NextVersion)
                    Dim TheCurrentVersion As String = GetVersion(CurrentModuleVersion.FileMajorPart & "." & CurrentModuleVersion.FileMinorPart & "." & CurrentModuleVersion.FileBuildPart & "." & CurrentModuleVersion.FilePrivatePart)
                    If NextModuleVersion > TheCurrentVersion Then
                        UpdateNeeded = True
                    Else
                        UpdateNeeded = False
                    End If
                End If
            End If


            If UpdateNeeded = True Then

                myFrmSplash.LabelUpdate.Text = RM.GetString("Mainmodule_UpdateFile") & " " & currentUpdate & "..."
                System.Windows.Forms.Application.DoEvents()
                Try
                    ' Downloads go into the day folder, not the work directory. Only Update.exe is
                    ' moved below; the other files stay in UpdatePath, whose path is passed to
                    ' Update.exe at the end.
                    client.DownloadFile((UpdateUrl & currentUpdate), MyServerFile)
                Catch ex As Exception
                    GlobFunc.GestionErr("UpdateRufus Downloadfile", ex)
                    Exit Sub
                End Try
                Try

                    ' Update.exe is replaced in place so the fresh copy is the one started below.
                    ' It is also removed from the day folder, so on its own it doesn't trigger the
                    ' launch. Contains is case-sensitive.
                    If MyServerPath.Contains("Update.exe") Then
                        If My.Computer.FileSystem.FileExists(MyServerPath) Then My.Computer.FileSystem.DeleteFile(MyServerPath)
                        My.Computer.FileSystem.CopyFile(MyServerFile, MyServerPath)
                        My.Computer.FileSystem.DeleteFile(MyServerFile)
                    End If
                Catch ex As Exception
                    GlobFunc.GestionErr("UpdateRufus Copying Update.exe", ex)
                    Exit Sub
                End Try
            End If

            IncrementProgress()
            System.Windows.Forms.Application.DoEvents()
        Next

        Try
            ' The manifest is deleted only after every entry is processed. An early exit leaves it
            ' in place until the next download overwrites it.
            My.Computer.FileSystem.DeleteFile(WSDataDirectory & "\" & ManifestFile)
            myFrmSplash.LabelUpdate.Text = RM.GetString("Mainmodule_UpdateComplete")
            System.Windows.Forms.Application.DoEvents()
        Catch ex As Exception
            GlobFunc.GestionErr("UpdateRufus Killing Manifest", ex)
            Exit Sub
        End Try

        ' Launching Update process
        ' New process Update.exe
        Try
            Thefiles = Directory.GetFiles(UpdatePath)
            If Thefiles.Length > 0 Then
                Dim start As ProcessStartInfo = New ProcessStartInfo(Path.Combine(WSWorkDirectory, "Update.exe"))
                ' Both folders go in one quoted argument joined by a bar, as
                ' "UpdatePath|WSWorkDirectory".
                start.Arguments = """" & UpdatePath & "|" & WSWorkDirectory & """"
                Diagnostics.Process.Start(start)
                End   ' End cancels all processes, shutting down the calling application 
            End If
        Catch ex As Exception
            GlobFunc.GestionErr("UpdateRufus Launching update.exe", ex)
        End Try

    End Sub
    Private Function IsInsideFolder(ByVal BaseFolder As String, ByVal FilePath As String) As Boolean
        ' A trailing separator is appended so a sibling folder with the same prefix doesn't match:
        ' base C:\Work becomes C:\Work\, which C:\Work2\a.dll doesn't start with. Case is ignored.
        Dim FullBase As String = Path.GetFullPath(BaseFolder).TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar) & Path.DirectorySeparatorChar
        Dim FullPath As String = Path.GetFullPath(FilePath)
        Return FullPath.StartsWith(FullBase, StringComparison.OrdinalIgnoreCase)
    End Function
    Private Function GetVersion(ByVal Version As String) As String

        Dim theArray() As String
        Dim myVersion As String
        Try
            theArray = Split(Version, ".")
            myVersion = String.Format("{0:00000}{1:00000}{2:00000}{3:00000}", Int(theArray(0)), Int(theArray(1)), Int(theArray(2)), Int(theArray(3)))

        Catch ex As Exception
            GlobFunc.GestionErr("GetVersion", ex)
            myVersion = String.Format("{0:00000}{1:00000}{2:00000}{3:00000}", 1, 0, 0, 0)
        End Try
        Return myVersion
    End Function
    Private Sub InitProgress(ByVal lMax As Integer)

        ' With zero manifest entries the maximum is 0 and the bar stays empty.
        myFrmSplash.ProgressBarUpdate.Value = 0
        myFrmSplash.ProgressBarUpdate.Maximum = lMax
        System.Windows.Forms.Application.DoEvents()


    End Sub

    Private Sub IncrementProgress()

        With myFrmSplash.ProgressBarUpdate
            ' The guard keeps Value from passing Maximum, which the ProgressBar would reject with
            ' an exception.
            If .Value < .Maximum Then
                .Value = .Value + 1
            End If
            System.Windows.Forms.Application.DoEvents()
        End With

    End Sub
    ''' <summary>
    ''' Returns the highest WSVERSIONINFO as text. It returns NOVERSIONTABLE when the query fails or
    ''' the maximum is null, as it is for an empty table, because assigning a null to the String
    ''' throws and the Catch keeps the default.
    ''' </summary>
    Private Function Database_Version() As String

        Dim Aversion As String = "NOVERSIONTABLE"
        Dim MyConnectionString As OleDbConnection = New OleDbConnection()
        Dim MStringSQL As String
        Dim MyAccessCommand As OleDbCommand
        Dim myAccessReader As OleDbDataReader
        Try
            MStringSQL = "SELECT Max(WSVERSION.WSVERSIONINFO) AS MaxOfWSVERSIONINFO " & _
                        "FROM WSVERSION;"

            MyConnectionString.ConnectionString = Brain.Memory.Access.ConnectionString
            MyConnectionString.Open()
            MyAccessCommand = MyConnectionString.CreateCommand
            MyAccessCommand.CommandText = MStringSQL
            myAccessReader = MyAccessCommand.ExecuteReader()

            If myAccessReader.HasRows() Then

                While myAccessReader.Read()
                    Aversion = myAccessReader.Item("MaxOfWSVERSIONINFO")
                End While

            End If
            myAccessReader.Close()
            MyAccessCommand.Dispose()
            MyConnectionString.Close()
        Catch ex As Exception
            MyConnectionString.Close()
        End Try
        Return Aversion

    End Function

End Module
