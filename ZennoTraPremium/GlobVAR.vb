Imports System.Drawing
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Module GlobVAR
#Region "Global Flags & variables"
    '********************************************************************************
    '*********** GLOBAL FLAGS AND VARIABLES *****************************************
    '********************************************************************************

    'ACTIVITY Flags for Processes
    Public Const Activity_N As Integer = 0 '" Process is NOT running"
    Public Const Activity_Y As Integer = 1 ' "Process is running"
    Public Const Activity_SB As Integer = 2 '"Time SELECTED BY USER ; Process is NOT running at this time "
    Public Const Activity_SBV As Integer = 22 '"Time SELECTED BY USER ; Process is NOT running at this time "
    Public Const Activity_OFF As Integer = -1 '"Time SELECTED BY USER ; Process is OFF "
    Public Const Activity_RE As Integer = 4 '"Time SELECTED BY USER ; Process is ABORTED WITH USER REFUSAL "
    Public Const Activity_SD As Integer = 5 '" SHUTDOWN scheduled"
    Public Const Activity_BT As Integer = 5 '" SHUTDOWN scheduled"
    Public Const Activity_LO As Integer = 6 '" User is IDLE; ONLY IDLE ; "
    Public IsPremium As Boolean = False

    'WS_FORM variables
    Public RM As Resources.ResourceManager
    Public MyCulture As String
    Public MyGuid As String
    Public MSGBQuestionST As String
    Public FirstPass As Boolean = True
    ''' <summary>
    ''' Evaluated when the module initializes, before ConnectSTX, because VB runs module field
    ''' initializers in declaration order. ConnectSTX reads this path, so if it were declared after
    ''' ConnectSTX the data source would collapse to "\WSData.mdb".
    ''' </summary>
    Public WSDataDirectory As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\ZennoTra"
    ''' <summary>
    ''' Application.StartupPath is the folder that holds the running executable, not the current
    ''' working directory.
    ''' </summary>
    Public WSWorkDirectory As String = Application.StartupPath

    'PPMONITORING function variables
    Public DateTimeSuspend As Date
    Public Hardware_Changed As Boolean = False

    'WSProtocol variables
    Public PMMonitorAC As Integer
    Public PMMonitorDC As Integer
    Public PMStandbyAC As Integer
    Public PMStandbyDC As Integer
    Public PMHibernateAC As Integer
    Public PMHibernateDC As Integer
    Public PMHDAC As Integer
    Public PMHDDC As Integer
    Public OkforSleep As Boolean = False
    Public SuspendByRufus As Boolean = False
    Public BackFromResume As Boolean = False
    ''' <summary>
    ''' Initialized to 0 and "" so that code reading them before any assignment sees a defined value
    ''' rather than Nothing.
    ''' </summary>
    Public CPTTimeEX As Long = 0
    Public ProcTimeEX As String = ""
    Public BackFromWizard As Boolean = False

    'CleanTemporaryFile variables
    Public TMPST As String


    '!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!
    '********************************** STRUCTURES
    '!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!

    '*************************************************************
#End Region


#Region "Global Constants"

    'Access connection string
    Public ConnectSTX As String = "Provider=Microsoft.Jet.OLEDB.4.0;Password=""" & _
                           """;User ID=Admin;Data Source=" & WSDataDirectory & "\WSData.mdb;Mode=Share Deny None;" & _
                           "Extended Properties=" & """""" & ";Jet OLEDB:System database=" & """""" & _
                           ";Jet OLEDB:Registry Path=" & """""" & ";Jet OLEDB:Database Password='YOUR_DB_PASSWORD';Jet OLEDB:Engine Type=5;" & "Jet OLEDB:Database Locking Mode=1;Jet OLEDB:Global Partial Bulk Ops=2;Jet OLEDB:Global Bulk Transactions=1;" & _
                           "Jet OLEDB:New Database Password=" & """""" & ";Jet OLEDB:Create System Database=False;" & "Jet OLEDB:Encrypt Database=False;Jet OLEDB:Don't Copy Locale" & " on Compact=False;Jet OLEDB:Compact Without Replica Repair=False;" & "Jet OLEDB:SFP=False"

#End Region


    ''' <summary>
    ''' Pairs an integer key with display text. Because ToString returns TheString, a list or combo
    ''' box that shows items through ToString displays only the text, while the ID stays attached to
    ''' the selected item.
    ''' </summary>
    Public Structure Itemdata
        Public ID As Integer
        Public TheString As String
        Public Sub New(ByVal _ID As Integer, ByVal _TheString As String)
            ID = _ID
            TheString = _TheString
        End Sub
        Public Overrides Function ToString() As String
            Return TheString
        End Function
    End Structure
    ''' <summary>
    ''' Holds two Long values side by side with no ToString override. If placed in a list control,
    ''' it shows the structure's type name rather than either number.
    ''' </summary>
    Public Structure ColIDWSP
        Public IDWSP As Long
        Public Duration As Long
        Public Sub New(ByVal _IDWSP As Long, ByVal _Duration As Long)
            IDWSP = _IDWSP
            Duration = _Duration
        End Sub
    End Structure

    ''' <summary>
    ''' Same pattern as Itemdata but keyed by a String, for lists whose keys are text rather than
    ''' integers. ToString again returns only TheString.
    ''' </summary>
    Public Structure ItemdataST
        Public ID As String
        Public TheString As String
        Public Sub New(ByVal _ID As String, ByVal _TheString As String)
            ID = _ID
            TheString = _TheString
        End Sub
        Public Overrides Function ToString() As String
            Return TheString
        End Function
    End Structure

#Region "PREMIUM"

#End Region


End Module
