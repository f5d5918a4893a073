' Keeps the program's shared routines, which all work on one Access database reached through
' Access.ConnectionString. ACTIVITY_LOG writes each minute's state into MATRIX rows, one per date
' and hour with cells M0 to M59, and PROCESS_LOG writes the foreground process id into the
' matching APP_LOG cell. Wake_up_Process later fills missing hours and null cells with -1 and
' refreshes three summary tables. Calcul_Facts_Premium reads MATRIX, APP_LOG, APP_POLICY,
' SDHISTORY and CORTEX to build report text and writes its totals back into CORTEX. Each routine
' opens and closes its own OleDbConnection, and state shared between calls lives in GlobVar and
' the database, not in this module.
Imports System.Data.OleDb
Imports System.Xml
Imports System.Globalization
Imports System.Text
Imports Microsoft.Win32

Imports WSCore.Brain.Memory
Imports WSCore.Tools

Module GlobFunc

#Region "Constantes"

    ''' <summary>
    ''' Win32 call that returns the handle of the window currently in the foreground.
    ''' </summary>
    Public Declare Function GetForegroundWindow Lib "user32.dll" () As IntPtr
    ''' <summary>
    ''' ANSI entry point of the Win32 PostMessage, which queues a message to a window and returns
    ''' without waiting for it to be handled.
    ''' </summary>
    Public Declare Function PostMessage Lib "user32.dll" Alias "PostMessageA" (ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    ''' <summary>
    ''' One generator shared by both color functions. Random instances created in quick succession
    ''' can share a clock-based seed and give the same values, which a single instance avoids.
    ''' </summary>
    Private m_Rnd As New Random()
    'Matrix Saving
    Public Const WM_SYSCOMMAND As Integer = &H112
    ''' <summary>
    ''' SC_MONITORPOWER is a command value sent in the wParam of a WM_SYSCOMMAND message to change
    ''' the monitor power state.
    ''' </summary>
    Public Const SC_MONITORPOWER As Integer = &HF170


#End Region

#Region "Error Handling"

    ''' <summary>
    ''' The body is empty, so every exception handed here, for example by Marque_Update, is dropped
    ''' with no log and no message.
    ''' </summary>
    Public Sub GestionErr(ByVal MyProc As String, ByVal ex As Exception)
    End Sub

#End Region


#Region "Generate Random QBColors"

    ''' <summary>
    ''' Random.Next excludes its upper bound, so the QBColor index runs from 0 to 14. Adding
    ''' &amp;HFF000000 sets the top byte, which Color.FromArgb reads as alpha, so the color is fully
    ''' opaque.
    ''' </summary>
    Function RandomQBColor() As Color
        Dim sngArg As Integer
        sngArg = m_Rnd.Next(0, 15)
        Return Color.FromArgb(QBColor(sngArg) + &HFF000000)
    End Function

    ''' <summary>
    ''' Each channel is drawn from 0 to 254 because the upper bound is excluded, and alpha is fixed
    ''' at 255.
    ''' </summary>
    Function RandomRGBColor() As Color
        Dim sngArgR, sngArgG, sngArgB As Integer
        sngArgR = m_Rnd.Next(0, 255)
        sngArgG = m_Rnd.Next(0, 255)
        sngArgB = m_Rnd.Next(0, 255)

        Return Color.FromArgb(255, sngArgR, sngArgG, sngArgB)
    End Function

#End Region

#Region "WS Premium Specifiques"

    ''' <summary>
    ''' Returns False only when MATRIX has a latest NDate whose converted date lies after Now, that
    ''' is, when logged data is dated later than the current clock. An empty table or a null maximum
    ''' sets FLAG and counts as OK.
    ''' </summary>
    Public Function DateOK() As Boolean
        Dim MyConnection2 As OleDbConnection
        MyConnection2 = New OleDbConnection
        Dim MyCommand2 As OleDbCommand
        Dim MyReader2 As OleDbDataReader
        Dim DateDerniere As Long = 0
        Dim sql As String
        Dim FLAG As Boolean = False

        ' An aggregate query returns one row even on an empty table, with a null value. The
        ' HasRows test therefore passes, and it is the IsDBNull check below that catches the empty
        ' case.
        sql = "SELECT Max(NDate) AS LastDate FROM MATRIX;"
        MyConnection2.ConnectionString = Access.ConnectionString
        MyConnection2.Open()
        MyCommand2 = MyConnection2.CreateCommand
        MyCommand2.CommandText = sql
        MyReader2 = MyCommand2.ExecuteReader()

        If MyReader2.HasRows Then
            While MyReader2.Read()
                If Not IsDBNull(MyReader2.Item("lastdate")) Then
                    DateDerniere = MyReader2.Item("lastdate")
                Else
                    FLAG = True
                End If

            End While
        Else
            FLAG = True
        End If

        MyCommand2.Dispose()
        MyConnection2.Close()

        If FLAG = True Then
            Return True
        Else
            ' DateConv.NumDATE turns the stored number back into a Date so it can be compared with
            ' the current date and time.
            If DateConv.NumDATE(DateDerniere) > Now Then
                Return False
            Else
                Return True
            End If


        End If

    End Function
    ''' <summary>
    ''' Builds the report as nine strings. Slots 0 to 3 hold label lines and slots 4 to 7 hold the
    ''' matching value lines, so label slot n lines up line by line with value slot n+4. Slot 8
    ''' holds the total saved energy as text for CORTEX. When NBmonth is not 0, MATRIX and SDHISTORY
    ''' rows are limited to the last NBmonth months; 0 means all history. One connection object is
    ''' reopened for each phase of the work.
    ''' </summary>
    Public Function Calcul_Facts_Premium(ByVal NBmonth As Byte) As String()
        'Comput Learn
        Dim DateDerniere As Long
        Dim DatePremierf As Long
        Dim NBdayLearned As Long
        Dim MNumminB As Long = 0
        Dim GlobT As Long = 0
        Dim CHK1 As Long = 0
        Dim CHK2 As Long = 0
        Dim NewRef As Long = 0
        Dim NRegD As Long = 0
        Dim GlobD As Long = 0

        Dim CHKpremium As Boolean = False

        ' These hours bound the night tariff window and are replaced by the CORTEX values below.
        ' The minute loop tests each hour against this window.
        Dim ThresholdNight As Byte = 0
        Dim ThresholdDay As Byte = 6

        'Waste
        Dim PNSaving As Long = 0
        Dim ParaModoff As Long
        Dim NumOn As Long
        Dim NumSleepMin As Long

        'Saving
        Dim ParaModon As Long = 0
        Dim CHKCumulLogModoff As Boolean = True
        Dim SumNwaste As Long = 0
        Dim SumNactive As Long = 0

        Dim ColCumulDay As New ArrayList
        Dim MyColCumul As New GlobVAR.ColIDWSP

        Dim ParaCUm_Day As Long = 0

        Dim RefID As Long = 0

        Dim CurrCode As String = ""
        Dim NumA As Integer = -1
        Dim PayCost As Double
        Dim DayPrice As Double = 0
        Dim NightPrice As Double = 0
        Dim ConsoEcran As Double

        '------------------
        Dim Lantern As Boolean = False

        Dim NewWaste As Double
        Dim NSavingD As Double = 0.0
        Dim NSavingN As Double = 0.0

        Dim Stringresult As String()
        ' ReDim with 8 gives indexes 0 to 8. Every slot starts as empty text, so the later +=
        ' calls append to a known start.
        ReDim Stringresult(8)
        For t = 0 To Stringresult.Length - 1
            Stringresult(t) = ""
        Next

        Dim MyCommand3 As OleDbCommand
        Dim MyConnection3 As OleDbConnection
        Dim sql As String
        Dim MyReader As OleDbDataReader
        Dim MyReader3 As OleDbDataReader
        Dim MyReader30 As OleDbDataReader

        Dim MyCommand32 As OleDbCommand

        Dim CHKBLOCK As Boolean = False



        MyConnection3 = New OleDbConnection

        ' Min and Max over NDate give the span of logged days. On an empty table both values come
        ' back null and are stored as 0, which blocks the report below.
        sql = "SELECT Min(MATRIX.NDATE) AS FirstOfNDATE, Max(MATRIX.NDATE) AS LastOfNDATE FROM MATRIX;"

        MyConnection3.ConnectionString = Access.ConnectionString
        MyConnection3.Open()
        MyCommand3 = MyConnection3.CreateCommand
        MyCommand3.CommandText = sql
        MyReader = MyCommand3.ExecuteReader()

        While MyReader.Read()
            If Not IsDBNull(MyReader.Item("FirstOfNDATE")) Then
                DatePremierf = MyReader.Item("FirstOfNDATE")
            Else
                DatePremierf = 0
            End If

            If Not IsDBNull(MyReader.Item("LastOfNDATE")) Then
                DateDerniere = MyReader.Item("LastOfNDATE")
            Else
                DateDerniere = 0
            End If
        End While

        MyReader.Close()
        MyCommand3.Dispose()
        MyConnection3.Close()

        If DatePremierf <> 0 And DateDerniere <> 0 Then
            ' Counts the whole days between the first and last logged dates. Data from a single
            ' day gives 0 and is treated like an empty table.
            NBdayLearned = DateDiff(DateInterval.Day, DateConv.NumDATE(DatePremierf), DateConv.NumDATE(DateDerniere), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)

            If NBdayLearned = 0 Then
                CHKBLOCK = True
            End If

        Else
            CHKBLOCK = True
        End If

        If CHKBLOCK = True Then

            ' Only the four label slots get the message. Value slots 4 to 8 stay empty, and
            ' nothing is written back to CORTEX on this path.
            Stringresult(0) = RM.GetString("GlobFunc_WSNeedLearn")
            Stringresult(1) = RM.GetString("GlobFunc_WSNeedLearn")
            Stringresult(2) = RM.GetString("GlobFunc_WSNeedLearn")
            Stringresult(3) = RM.GetString("GlobFunc_WSNeedLearn")

            Return Stringresult

        Else

            'Log Para
            sql = "SELECT * FROM CORTEX"
            ' The connection object closed above is reused; its connection string is set again
            ' before it is reopened.
            MyConnection3.ConnectionString = Access.ConnectionString
            MyConnection3.Open()
            MyCommand3 = MyConnection3.CreateCommand
            MyCommand3.CommandText = sql
            MyReader = MyCommand3.ExecuteReader()
            '-----Charges-----------------------
            If MyReader.HasRows Then
                ' Each CORTEX row read overwrites these settings, so the last row wins. A null
                ' DayPrice or NightPrice falls back to 0.01, null switch hours fall back to 0, and
                ' a null Conso or ConsoEcran falls back to 0.
                While MyReader.Read()
                    CHKpremium = MyReader.Item("EnergyCostEnabled")

                    If Not IsDBNull(MyReader.Item("CurrencyCodeIndex")) Then
                        NumA = MyReader.Item("CurrencyCodeIndex")

                    End If

                    If Not IsDBNull(MyReader.Item("DayPrice")) Then
                        DayPrice = MyReader.Item("DayPrice")
                    Else
                        DayPrice = 0.01
                    End If

                    If Not IsDBNull(MyReader.Item("NightPrice")) Then
                        NightPrice = MyReader.Item("NightPrice")
                    Else
                        NightPrice = 0.01
                    End If


                    If Not IsDBNull(MyReader.Item("SwitchDayToNight")) Then
                        ThresholdNight = MyReader.Item("SwitchDayToNight")
                    Else
                        ThresholdNight = 0
                    End If

                    If Not IsDBNull(MyReader.Item("SwitchNightToDay")) Then
                        ThresholdDay = MyReader.Item("SwitchNightToDay")
                    Else
                        ThresholdDay = 0
                    End If

                    If Not IsDBNull(MyReader.Item("Conso")) Then
                        ' Conso feeds every on-time energy figure and the savings of sleep records
                        ' taken without screen shutdown. ConsoEcran is used only for records taken
                        ' with screen shutdown.
                        PayCost = MyReader.Item("Conso")
                    Else
                        PayCost = 0.0
                    End If


                    If Not IsDBNull(MyReader.Item("ConsoEcran")) Then
                        ConsoEcran = MyReader.Item("ConsoEcran")
                    Else
                        ConsoEcran = 0.0
                    End If


                End While
            End If
            MyCommand3.Dispose()
            MyConnection3.Close()

            If CHKpremium = True Then
                'Devise
                If NumA > -1 Then
                    Dim ArlCUl As New ArrayList

                    ' Builds a list of "ISO code-native name" entries, one per specific culture,
                    ' drops duplicates and sorts it. CurrencyCodeIndex is read as a position in
                    ' this list, and the first three letters of that entry are taken as the
                    ' currency code, so "EUR-..." gives "EUR". The index must lie within the list.
                    For Each ostupide As System.Globalization.CultureInfo In System.Globalization.CultureInfo.GetCultures(System.Globalization.CultureTypes.AllCultures)

                        ' Neutral cultures and the culture with an empty name are passed over
                        ' because RegionInfo needs a specific culture name.
                        If Not ostupide.IsNeutralCulture And ostupide.Name <> "" Then
                            Dim ZeRegion As New RegionInfo(ostupide.Name)

                            If Not ArlCUl.Contains(ZeRegion.ISOCurrencySymbol & "-" & ostupide.NativeName) Then
                                ArlCUl.Add(ZeRegion.ISOCurrencySymbol & "-" & ostupide.NativeName)
                            End If
                        End If
                    Next
                    ArlCUl.Sort()
                    CurrCode = ArlCUl.Item(NumA).ToString
                    CurrCode = Left(CurrCode, 3)
                End If


            End If

            ' With no consumption figure, the minute scan and the sleep history are skipped
            ' entirely. The connection is still opened so that the final UPDATE and Close further
            ' down run on an open connection. Lantern stays False, so the report is built from
            ' zero counters.
            If PayCost = 0 Then
                NewWaste = 0
                MyConnection3.Open()
            Else

                sql = "SELECT * FROM APP_POLICY;"
                MyConnection3.ConnectionString = Access.ConnectionString
                MyConnection3.Open()
                MyCommand3 = MyConnection3.CreateCommand
                MyCommand3.CommandText = sql
                MyReader3 = MyCommand3.ExecuteReader()

                ' Each APP_POLICY row pairs an app id (IDWSP) with TimeEx, the length of idle run
                ' allowed for that app. A Duration of 0 means idle minutes of that app are never
                ' counted as waste.
                If MyReader3.HasRows Then

                    While MyReader3.Read()
                        MyColCumul.IDWSP = MyReader3.Item("IDWSP")
                        MyColCumul.Duration = MyReader3.Item("TimeEx")
                        ColCumulDay.Add(MyColCumul)
                    End While
                End If

                MyReader3.Close()
                MyCommand3.Dispose()
                Dim NmonEnd As Date

                ' Cutoff date NBmonth months before now. It is used only in the WHERE clauses that
                ' are added when NBmonth is not 0.
                NmonEnd = DateAdd(DateInterval.Month, -NBmonth, Now)

                ' The LEFT JOIN keeps every MATRIX hour even when there is no APP_LOG row, and the
                ' APP_LOG cells then read as null. Ordering by date, then hour, keeps each day's
                ' rows together, which the day-change test relies on.
                sql = "SELECT MATRIX.*, APP_LOG.* FROM MATRIX LEFT JOIN APP_LOG ON "
                sql = sql & "(MATRIX.AHour = APP_LOG.AHour) AND (MATRIX.NDate = APP_LOG.NDate) "
                If NBmonth <> 0 Then
                    sql = sql & "WHERE(((MATRIX.NDate) >= " & DateConv.DATENum(NmonEnd) & "))"
                End If

                sql = sql & "ORDER BY MATRIX.NDate, MATRIX.AHour"

                MyCommand3 = MyConnection3.CreateCommand
                MyCommand3.CommandText = sql
                MyReader3 = MyCommand3.ExecuteReader()

                ' ParaModoff counts idle minutes judged as waste, NumOn counts active minutes, and
                ' NumSleepMin counts every minute slot read, whatever its value. CHK1 and CHK2
                ' hold snapshots of these totals so each day's share can be found by subtraction.
                ParaModoff = 0
                NumOn = 0
                NumSleepMin = 0

                If MyReader3.HasRows Then
                    While MyReader3.Read()
                        For i = 0 To 59
                            ' A change of NDate closes the previous day, whose totals are the
                            ' growth of the counters since the last snapshot. For example,
                            ' ParaModoff at 300 at the last change and 420 now gives 120 idle
                            ' minutes for the day in NewRef. The largest day totals and their
                            ' dates are kept in MNumminB/GlobT and NRegD/GlobD. At the first
                            ' change all counters are still 0, so nothing is recorded for date 0.
                            If NewRef <> CLng(MyReader3.Item("MATRIX.Ndate")) Then
                                'NEW DAY
                                SumNwaste = ParaModoff - CHK1
                                SumNactive = NumOn - CHK2

                                'CHK Activity
                                If SumNactive > NRegD Then
                                    NRegD = SumNactive
                                    GlobD = NewRef
                                End If

                                'CHK Waste
                                If SumNwaste > MNumminB Then
                                    MNumminB = SumNwaste
                                    GlobT = NewRef
                                End If

                                CHK1 = ParaModoff
                                CHK2 = NumOn
                                SumNactive = 0
                                SumNwaste = 0
                                NewRef = CLng(MyReader3.Item("MATRIX.NDate"))
                            End If


                            ' A cell value of 0 is an idle minute with the computer on, and 1 is
                            ' an active minute. Any other value, such as the -1 written by
                            ' Wake_up_Process, and null cells add only to NumSleepMin.
                            If Not IsDBNull(MyReader3.Item("MATRIX.M" & i)) Then

                                If CLng(MyReader3.Item("MATRIX.M" & i)) = 0 Then

                                    ' An idle minute with a logged app is counted as waste unless
                                    ' a matching policy holds it back. A Duration of 0 never
                                    ' counts. A positive Duration counts only once the app's
                                    ' current run passes it: with Duration 5, the 6th and later
                                    ' idle minutes since the app id last changed are counted. Apps
                                    ' with no policy row always count.
                                    If Not IsDBNull(MyReader3.Item("APP_LOG.M" & i)) Then

                                        ' The run counter resets only when a different app id
                                        ' shows up in an idle minute. Active and empty minutes
                                        ' leave it as it is. It resets before the minute is judged.
                                        If RefID <> CLng(MyReader3.Item("APP_LOG.M" & i)) Then
                                            ParaCUm_Day = 0
                                            RefID = CLng(MyReader3.Item("APP_LOG.M" & i))
                                        End If

                                        'Si la connu dans le log 
                                        For Each MyColCumul In ColCumulDay
                                            If MyColCumul.IDWSP = CLng(MyReader3.Item("APP_LOG.M" & i)) Then
                                                If MyColCumul.Duration = 0 Then 'Time ex not activeted
                                                    CHKCumulLogModoff = False
                                                Else

                                                    ParaCUm_Day = ParaCUm_Day + 1

                                                    If ParaCUm_Day > MyColCumul.Duration Then
                                                        CHKCumulLogModoff = True
                                                    Else
                                                        CHKCumulLogModoff = False
                                                    End If
                                                End If

                                            End If
                                        Next

                                        If CHKCumulLogModoff Then
                                            ParaModoff = ParaModoff + 1

                                            ' A minute is "night" when its hour lies between
                                            ' ThresholdNight and ThresholdDay inclusive, counted
                                            ' round the clock: 0 and 6 give hours 0 to 6, 22 and
                                            ' 6 give hours 22 to 6.
                                            If (CLng(MyReader3.Item("MATRIX.AHour")) + 24 - ThresholdNight) Mod 24 <= (ThresholdDay + 24 - ThresholdNight) Mod 24 Then
                                                PNSaving = PNSaving + 1
                                            End If
                                        End If

                                        ' Resets the flag so the next idle minute starts from
                                        ' "counts as waste" until a matching policy says
                                        ' otherwise.
                                        CHKCumulLogModoff = True
                                    Else
                                        ' An idle minute with no app logged for it always counts
                                        ' as waste, and it is also split into the night count by
                                        ' the same window test.
                                        ParaModoff = ParaModoff + 1
                                        If (CLng(MyReader3.Item("MATRIX.AHour")) + 24 - ThresholdNight) Mod 24 <= (ThresholdDay + 24 - ThresholdNight) Mod 24 Then
                                            PNSaving = PNSaving + 1
                                        End If
                                    End If


                                ElseIf CLng(MyReader3.Item("MATRIX.M" & i)) = 1 Then

                                    ' ParaModon counts active minutes that fall in the night
                                    ' window. It is used later for the night and day tariff split.
                                    NumOn = NumOn + 1
                                    If (CLng(MyReader3.Item("MATRIX.AHour")) + 24 - ThresholdNight) Mod 24 <= (ThresholdDay + 24 - ThresholdNight) Mod 24 Then
                                        ParaModon = ParaModon + 1
                                    End If
                                End If
                            End If

                            ' Counts every slot of every row read. The difference between this
                            ' total and idle plus active minutes is reported as time spent
                            ' sleeping or off.
                            NumSleepMin = NumSleepMin + 1

                        Next


                        ' Lets the Windows Forms message loop run during a long scan, so UI events
                        ' can be handled here in the middle of the calculation.
                        System.Windows.Forms.Application.DoEvents()


                    End While
                Else
                    ' With no MATRIX rows in range, Lantern skips building the report text, so
                    ' slots 0 to 7 stay empty.
                    Lantern = True
                End If

                MyReader3.Close()
                MyCommand3.Dispose()
                'FIN DE CALCUL 
                NewWaste = PayCost * (ParaModoff / 60.0) / 1000.0
                sql = "UPDATE CORTEX SET CORTEX.NewWaste = " & NewWaste & ""
                MyCommand3 = MyConnection3.CreateCommand
                MyCommand3.CommandText = sql
                MyCommand3.ExecuteNonQuery()


                'SAVING----------------------------------------------

                'MAINTENANCE SLEEP LIST
                sql = "SELECT * FROM SDHISTORY "
                If NBmonth <> 0 Then
                    sql = sql & "WHERE(((SDHISTORY.NDate) >= " & DateConv.DATENum(NmonEnd) & "))"
                End If

                ' Each SDHISTORY record marks the date, hour and minute where a sleep began. Its
                ' minutes are then followed forward through MATRIX.
                sql = sql & "ORDER BY SDHISTORY.NDATE, SDHISTORY.Aday, SDHISTORY.AHour, SDHISTORY.AMinute"

                Dim Minutedebut As Integer = 0
                Dim MinuteTotal As Integer = 0
                Dim FLAG As Boolean = False
                Dim NumDimActive As Long = 0
                Dim NumDimInactive As Long = 0
                Dim ScreenShutDown As Long = 0

                MyCommand3 = MyConnection3.CreateCommand
                MyCommand3.CommandText = sql
                MyReader3 = MyCommand3.ExecuteReader()

                If MyReader3.HasRows Then

                    While MyReader3.Read()
                        ' Each record counts its own run, from none of its minutes yet.
                        FLAG = False
                        NumDimActive = 0
                        NumDimInactive = 0

                        'RECUP SI ON EST AU REALDIM
                        If MyReader3.Item("ScreenShutDown") Then
                            ScreenShutDown = False
                        Else
                            ScreenShutDown = True
                        End If


                        ' Reads MATRIX rows from the record's date onward, in time order. Rows
                        ' whose hour is below the record's hour are passed over, and the run
                        ' starts in the first row that qualifies.
                        sql = "SELECT MATRIX.* FROM MATRIX"
                        sql = sql & " WHERE MATRIX.NDate>=" & CLng(MyReader3.Item("NDATE"))
                        sql = sql & " ORDER BY MATRIX.NDate, MATRIX.AHour"

                        MyCommand32 = MyConnection3.CreateCommand
                        MyCommand32.CommandText = sql
                        MyReader30 = MyCommand32.ExecuteReader()

                        If MyReader30.HasRows Then
                            While MyReader30.Read()

                                If CInt(MyReader30.Item("AHour")) >= CInt(MyReader3.Item("Ahour")) Then

                                    'this is the first minute of opening
                                    Minutedebut = CInt(MyReader3.Item("AMinute"))
                                    Do
                                        MinuteTotal = Minutedebut
                                        ' Past minute 59 the run goes on at minute 0 of the next
                                        ' MATRIX row, the next hour. When none is left, FLAG ends
                                        ' the Do loop and Exit While ends the MATRIX scan.
                                        If MinuteTotal > 59 Then
                                            MinuteTotal = 0
                                            Minutedebut = 0
                                            If Not MyReader30.Read() Then
                                                FLAG = True
                                                Exit While
                                            End If
                                        End If

                                        If Not FLAG Then

                                            If Not IsDBNull(MyReader30.Item("M" & MinuteTotal)) Then

                                                ' A cell that matches adds one minute to the night
                                                ' or the day bucket, using the same window test as
                                                ' the waste count.
                                                If CInt(MyReader30.Item("M" & MinuteTotal)) = ScreenShutDown Then


                                                    If (CLng(MyReader30.Item("AHour")) + 24 - ThresholdNight) Mod 24 <= (ThresholdDay + 24 - ThresholdNight) Mod 24 Then
                                                        NumDimInactive = NumDimInactive + 1
                                                    Else
                                                        NumDimActive = NumDimActive + 1
                                                    End If

                                                Else
                                                    'ampoule allume ecran eteint
                                                    If Minutedebut > 2 Then
                                                        FLAG = True
                                                    End If

                                                End If
                                            End If ' NULL

                                        End If 'FLAG

                                        Minutedebut = Minutedebut + 1
                                    Loop Until FLAG

                                End If
                            End While

                            MyReader30.Close()
                            MyCommand32.Dispose()
                        End If

                        'J ADD THE SLEEP PER DAY IN ADVANCE

                        If ScreenShutDown = 0 Then
                            NSavingD = NSavingD + (ConsoEcran * (NumDimActive / 60.0) / 1000.0)
                            NSavingN = NSavingN + (ConsoEcran * (NumDimInactive / 60.0) / 1000.0)

                        Else
                            NSavingD = NSavingD + (PayCost * (NumDimActive / 60.0) / 1000.0)
                            NSavingN = NSavingN + (PayCost * (NumDimInactive / 60.0) / 1000.0)

                        End If

                        ' Holds the running total as text. After the last record it is the full
                        ' sum, which is later written to CORTEX.NewSaving.
                        Stringresult(8) = CStr(NSavingD + NSavingN)

                    End While 'Read Sleep History
                End If 'CHK SLEEPHISTORY
                MyCommand3.Dispose()

            End If 'paycost

            If Lantern = False Then
                'PREPARATION OF THE RESULTS
                Dim hrPT As String
                Dim hrAT As String
                Dim hrAn As String
                Dim hrP0 As String
                Dim hrA0 As String
                Dim hrMaxActive As String
                Dim hrMaxIdle As String

                Dim NWTH As Double

                ' FormatHour renders each minute count. Time spent sleeping or off is the total
                ' number of slots minus the idle and active minutes.
                hrPT = FormatHour(NumSleepMin)
                hrA0 = FormatHour(NumSleepMin - ParaModoff - NumOn)
                hrAT = FormatHour(ParaModoff + NumOn)
                hrP0 = FormatHour(ParaModoff)
                hrAn = FormatHour(NumOn)
                hrMaxActive = FormatHour(NRegD)
                hrMaxIdle = FormatHour(MNumminB)
                'waste
                NWTH = PayCost * ((ParaModoff + NumOn) / 60.0) / 1000.0

                Stringresult(0) = ""
                If NBmonth = 0 Then
                    Stringresult(0) += RM.GetString("GlobFunc_FromBegining") & " " & vbCrLf
                Else
                    Stringresult(0) += RM.GetString("GlobFunc_TheLast") & " " & NBmonth & " " & RM.GetString("GlobFunc_Months") & ", " & RM.GetString("GlobFunc_OnAPeriodOf") & vbCrLf
                End If

                ' Each label appended to slot 0 is paired with a value line appended to slot 4 in
                ' the same order. The period header line pairs with the total span, and the "so
                ' far" line pairs with an empty value line.
                Stringresult(4) += hrPT & vbCrLf
                Stringresult(0) += RM.GetString("GlobFunc_YourComputerWasTurnedOn") & vbCrLf
                Stringresult(4) += hrAT & vbCrLf

                Stringresult(0) += RM.GetString("GlobFunc_YourComputerWasOnAndActive") & vbCrLf
                Stringresult(4) += hrAn & vbCrLf

                Stringresult(0) += RM.GetString("GlobFunc_YourComputerWasOnAndInactive") & vbCrLf
                Stringresult(4) += hrP0 & vbCrLf

                Stringresult(0) += RM.GetString("GlobFunc_YourComputerWasSleepingOrOff") & vbCrLf
                Stringresult(4) += hrA0 & vbCrLf

                Stringresult(0) += RM.GetString("GlobFunc_SoFar") & "," & vbCrLf
                Stringresult(4) += vbCrLf

                Stringresult(0) += RM.GetString("GlobFunc_YourComputerConsumedATotalOf") & vbCrLf
                Stringresult(4) += String.Format("{0:n3}", NWTH) & " kWh" & vbCrLf

                Stringresult(0) += RM.GetString("GlobFunc_YourComputerHasSaved") & vbCrLf
                Stringresult(4) += String.Format("{0:n3}", NSavingD + NSavingN) & " kWh" & vbCrLf

                'LE TOP 3

                Stringresult(1) += vbCrLf
                Stringresult(5) += vbCrLf

                ' GlobD and GlobT stay 0 when no day change found a total above zero, and
                ' NotEnoughData is shown in place of a date.
                If GlobD <> 0 Then

                    Stringresult(1) += RM.GetString("GlobFunc_YourComputerWasMostActive") & " (" & hrMaxActive & ") " & RM.GetString("GlobFunc_OnDATE") & vbCrLf
                    Stringresult(5) += DateConv.NumDATE(GlobD) & vbCrLf

                Else
                    Stringresult(1) += RM.GetString("GlobFunc_NotEnoughData")
                    Stringresult(5) += vbCrLf
                End If

                Stringresult(1) += vbCrLf
                Stringresult(5) += vbCrLf

                If GlobT <> 0 Then

                    Stringresult(1) += RM.GetString("GlobFunc_YourComputerWastedTheMostEnergy") & " (" & hrMaxIdle & ") " & RM.GetString("GlobFunc_OnDATE") & vbCrLf
                    Stringresult(5) += DateConv.NumDATE(GlobT) & vbCrLf

                Else
                    Stringresult(1) += RM.GetString("GlobFunc_NotEnoughData")
                    Stringresult(5) += vbCrLf
                End If

                'PROJECTION D2ENERGIE CO2 ET FIN
                Stringresult(2) += RM.GetString("GlobFunc_UsingYourDataIProjectInOneYear") & vbCrLf
                ' Slot 2 holds the yearly projection labels and slot 6 the matching values. Each
                ' blank line is appended to both slots so they stay aligned.
                Stringresult(6) += vbCrLf
                Dim SumHmes As Double

                Dim year As Double
                Dim hr As Double
                Dim Avghrlog As Double
                Dim AvgSavingDay As Double
                Dim yearSaving As Double

                'Premium
                SumHmes = NumSleepMin
                ' hr is the covered span in days: 20160 minutes give 14. With 2.8 kWh used that is
                ' 0.2 kWh a day, and 73 kWh projected over 365 days. With PayCost 0 no minute is
                ' read; one minute then stands for the span, and the zeros project as zeros.
                hr = Math.Max(NumSleepMin, 1) / 1440.0

                Avghrlog = NWTH / hr


                year = Avghrlog * 365

                'recapitulatif Gain
                Stringresult(2) += vbCrLf
                Stringresult(6) += vbCrLf

                Stringresult(2) += RM.GetString("GlobFunc_YourComputerWillConsumeATotalOf") & vbCrLf
                Stringresult(6) += String.Format("{0:n3}", year) & " kWh" & vbCrLf

                ' Savings are projected the same way as consumption: 0.7 kWh saved over 14 days is
                ' 0.05 kWh a day, or 18.25 kWh a year.
                AvgSavingDay = (NSavingD + NSavingN) / hr
                yearSaving = AvgSavingDay * 365

                Stringresult(2) += vbCrLf
                Stringresult(6) += vbCrLf

                Stringresult(2) += RM.GetString("GlobFunc_ZennoTraWillSaveATotalOf") & vbCrLf
                Stringresult(6) += String.Format("{0:n3}", yearSaving) & " kWh" & vbCrLf


                'MAINTENANCE    ARGENT PREMIUM------------------------------
                'MAINTENNACE COSTS

                If CHKpremium Then
                    Dim SumHmesPre As Double
                    Dim NightMin As Double
                    Dim DayMin As Double
                    Dim NightKwh As Double
                    Dim DayKwh As Double
                    Dim NWasteSHCChar As Double
                    Dim NSavingSHCChar As Double
                    Dim Sum2 As Double
                    Dim SavedCost As Double

                    ' Splits all on minutes by tariff: night minutes are the idle and active
                    ' minutes in the night window, and the rest are day minutes. For example, 900
                    ' on minutes with 300 at night, PayCost 100, a night price of 0.10 and a day
                    ' price of 0.20 give 0.5 kWh × 0.10 + 1.0 kWh × 0.20 = 0.25.
                    SumHmesPre = NumSleepMin
                    NightMin = PNSaving + ParaModon
                    DayMin = (ParaModoff + NumOn) - NightMin
                    NightKwh = PayCost * (NightMin / 60.0) / 1000.0
                    DayKwh = PayCost * (DayMin / 60.0) / 1000.0
                    NWasteSHCChar = NightKwh * NightPrice
                    NSavingSHCChar = DayKwh * DayPrice
                    Sum2 = NWasteSHCChar + NSavingSHCChar

                    Stringresult(3) += RM.GetString("GlobFunc_YourComputerAlreadyCostATotalOf") & vbCrLf
                    Stringresult(7) += String.Format("{0:n3}", Sum2) & " " & CurrCode & vbCrLf

                    SumHmesPre = NumSleepMin
                    NightMin = PNSaving
                    DayMin = ParaModoff - NightMin
                    NightKwh = PayCost * (NightMin / 60.0) / 1000.0
                    DayKwh = PayCost * (DayMin / 60.0) / 1000.0
                    NWasteSHCChar = NightKwh * NightPrice
                    NSavingSHCChar = DayKwh * DayPrice
                    Sum2 = NWasteSHCChar + NSavingSHCChar
                    ' Money saved is the day energy saved times DayPrice plus the night energy
                    ' saved times NightPrice.
                    SavedCost = NSavingD * DayPrice + NSavingN * NightPrice

                    Stringresult(3) += RM.GetString("Globfunc_ZennoTraSaved") & vbCrLf
                    Stringresult(7) += String.Format("{0:n2}", SavedCost) & " " & CurrCode & vbCrLf

                    Stringresult(3) += vbCrLf & RM.GetString("Globfunc_BasedOn") & "," & vbCrLf
                    Stringresult(7) += vbCrLf & vbCrLf

                    'total

                    Dim SumHmesPreT As Double
                    Dim NightMinT As Double
                    Dim DayMinT As Double
                    Dim NSTHT As Double
                    Dim NWTHT As Double
                    Dim SumMinT As Double
                    Dim NbDayT As Double
                    Dim YwasteRateT As Double
                    Dim YwasteT As Double
                    Dim YsavingRateT As Double
                    Dim YsavingT As Double
                    Dim YwasteCHART As Double
                    Dim YsavingCHART As Double
                    Dim SumTHT As Double

                    ' Yearly cost projection: night and day on-time energy are each turned into a
                    ' daily rate over hr days, multiplied by 365 and priced at their own tariff.
                    SumHmesPreT = NumSleepMin
                    NightMinT = PNSaving + ParaModon
                    DayMinT = (ParaModoff + NumOn) - NightMinT
                    NSTHT = PayCost * (NightMinT / 60.0) / 1000.0
                    NWTHT = PayCost * (DayMinT / 60.0) / 1000.0
                    SumMinT = NumSleepMin
                    NbDayT = NumSleepMin / 1440.0
                    YwasteRateT = NSTHT / hr
                    YwasteT = YwasteRateT * 365
                    YsavingRateT = NWTHT / hr
                    YsavingT = YsavingRateT * 365
                    YwasteCHART = YwasteT * NightPrice
                    YsavingCHART = YsavingT * DayPrice
                    SumTHT = YsavingCHART + YwasteCHART

                    Stringresult(3) += RM.GetString("Globfunc_CostTotal") & vbCrLf
                    Stringresult(7) += String.Format("{0:n3}", SumTHT) & " " & CurrCode & vbCrLf

                    'MAINTENANCE SAVING PREMIUM
                    SumHmesPreT = NumSleepMin
                    NightMinT = PNSaving
                    DayMinT = ParaModoff - NightMinT
                    NSTHT = PayCost * (NightMinT / 60.0) / 1000.0
                    NWTHT = PayCost * (DayMinT / 60.0) / 1000.0
                    SumMinT = NumSleepMin
                    NbDayT = NumSleepMin / 1440.0
                    YwasteRateT = NSTHT / hr
                    YwasteT = YwasteRateT * 365
                    YsavingRateT = NWTHT / hr
                    YsavingT = YsavingRateT * 365
                    YwasteCHART = YwasteT * NightPrice
                    YsavingCHART = YsavingT * DayPrice
                    SumTHT = YsavingCHART + YwasteCHART


                    Dim TH As Double
                    Dim TW As Double
                    Dim THw As Double
                    Dim TWw As Double
                    Dim TwCst As Double
                    Dim ThCst As Double
                    Dim saveS As Double

                    ' The night and day energy saved per day is scaled to 365 days and priced at
                    ' each tariff, giving the projected yearly money saved.
                    TH = NSavingN / hr
                    TW = NSavingD / hr

                    THw = TH * 365
                    TWw = TW * 365

                    ThCst = THw * NightPrice
                    TwCst = TWw * DayPrice

                    saveS = TwCst + ThCst
                    Stringresult(3) += RM.GetString("Globfunc_SavingTotal") & vbCrLf
                    Stringresult(7) += String.Format("{0:n2}", saveS) & " " & CurrCode & vbCrLf


                Else
                    ' Without the energy cost setting, slot 3 gets only the two notice lines and
                    ' slot 7 stays empty.
                    Stringresult(3) += RM.GetString("Globfunc_NoCosts") & vbCrLf
                    Stringresult(3) += RM.GetString("Globfunc_NoCosts2") & vbCrLf
                End If 'CHK PRMIUM

            End If 'End of lantern

            ' With no sleep history, slot 8 stays empty. Setting it to "0" keeps the UPDATE below
            ' well formed.
            If Stringresult(8) = "" Then
                Stringresult(8) = "0"
            End If

            ' Only a full-history run stores both NewWaste and NewSaving. A run limited to recent
            ' months changes only NewWaste, through the earlier UPDATE, and only when PayCost is
            ' not 0.
            If NBmonth = 0 Then
                sql = "UPDATE CORTEX SET CORTEX.NewWaste = " & NewWaste & ", NewSaving =" & Stringresult(8)
                MyCommand3 = MyConnection3.CreateCommand
                MyCommand3.CommandText = sql
                MyCommand3.ExecuteNonQuery()
                MyCommand3.Dispose()
            End If

            MyConnection3.Close()

            Return Stringresult

        End If 'check first session


    End Function

    ''' <summary>
    ''' Uses integer division for whole hours and the remainder for minutes: 135 gives "2H 15mn",
    ''' and 120 gives "2H " with no minute part.
    ''' </summary>
    Private Function FormatHour(ByVal TimeinMn As Long) As String
        Dim myHourBase As Long
        Dim myMinBase As Long
        myHourBase = TimeinMn \ 60
        myMinBase = TimeinMn - (myHourBase * 60)

        If myMinBase <> 0 Then
            Return (CStr(myHourBase) + "H " + CStr(myMinBase) + "mn")
        Else
            Return (CStr(myHourBase) + "H ")
        End If
    End Function

#End Region

#Region "OTHERS"


    ''' <summary>
    ''' Fills gaps in MATRIX so that every hour between the first and last logged hour has a row.
    ''' Then it turns null minute cells into -1 and copies three summary queries into their tables.
    ''' Gap rows carry -1 in all 60 cells, which Calcul_Facts_Premium counts only toward total time.
    ''' </summary>
    Public Sub Wake_up_Process()
        Dim MyConnection2 As OleDbConnection
        Dim MyCommand11 As OleDbCommand
        Dim sql As String

        Dim i As Integer
        Dim re As Long

        Dim DateDebut As Long

        MyConnection2 = New OleDbConnection
        '---------------------------------------------------

        Dim LastDate As Long
        Dim LastHour As Long
        Dim NbDayDiff As Long
        Dim DateDebM As Long = 0
        LastDate = 0

        Dim UpdateAvgM As Boolean = True



        'CHECk OK

        sql = "SELECT MATRIX.* FROM(MATRIX)ORDER BY MATRIX.NDate, MATRIX.AHour;"

        'Execute 
        MyConnection2.ConnectionString = Access.ConnectionString
        MyConnection2.Open()

        Dim MyCommand As OleDbCommand
        Dim MyReader1 As OleDbDataReader
        MyCommand = MyConnection2.CreateCommand
        MyCommand.CommandText = sql

        MyReader1 = MyCommand.ExecuteReader

        If MyReader1.HasRows = True Then

            While MyReader1.Read()

                ' The first row only sets LastDate and LastHour, since there is no earlier row to
                ' compare with.
                If UpdateAvgM = True Then
                    UpdateAvgM = False
                Else
                    If LastDate = CLng(MyReader1.Item("Ndate")) Then ' IF the same day do it
                        ' On the same day, inserts the hours strictly between the previous hour
                        ' and this one: 9 then 13 adds hours 10, 11 and 12. A repeated hour gives
                        ' an empty range and inserts nothing.
                        If CLng(MyReader1.Item("Ahour")) <> LastHour + 1 Then
                            For re = LastHour + 1 To CLng(MyReader1.Item("Ahour")) - 1
                                sql = "INSERT INTO MATRIX ( NDate, Aday, AHour"
                                For i = 0 To 59
                                    sql = sql & ", M" & i
                                Next

                                sql = sql & ")"

                                sql = sql & " VALUES (" & LastDate & ", " & Weekday(DateConv.NumDATE(LastDate), FirstDayOfWeek.System) & ", " & re

                                For i = 0 To 59
                                    sql = sql & ", " & CStr(-1)
                                Next

                                sql = sql & ")"
                                MyCommand11 = MyConnection2.CreateCommand
                                MyCommand11.CommandText = sql
                                MyCommand11.ExecuteNonQuery()
                                MyCommand11.Dispose()
                            Next
                        End If

                    Else
                        ' On a day change, completes the previous day up to hour 23, then fills
                        ' whole days in between, then the new day's hours before this row. For
                        ' example, day D hour 22 followed by day D+2 hour 1 adds D hour 23, all 24
                        ' hours of D+1, and D+2 hour 0.
                        If LastHour < 23 Then 'idem
                            For re = LastHour + 1 To 23
                                sql = "INSERT INTO MATRIX ( NDate, Aday, AHour"


                                For i = 0 To 59
                                    sql = sql & ", M" & i
                                Next

                                sql = sql & ")"

                                sql = sql & " VALUES (" & LastDate & ", " & Weekday(DateConv.NumDATE(LastDate), FirstDayOfWeek.System) & ", " & re

                                For i = 0 To 59
                                    sql = sql & ", " & CStr(-1)
                                Next

                                sql = sql & ")"
                                MyCommand11 = MyConnection2.CreateCommand
                                MyCommand11.CommandText = sql
                                MyCommand11.ExecuteNonQuery()
                                MyCommand11.Dispose()

                            Next
                        End If

                        NbDayDiff = DateDiff(DateInterval.Day, DateConv.NumDATE(LastDate), DateConv.NumDATE(CLng(MyReader1.Item("ndate"))), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)

                        ' Runs only when the dates are at least two days apart; a difference of 1
                        ' gives an empty loop.
                        For re = 1 To NbDayDiff - 1
                            DateDebM = DateConv.DATENum(DateAdd(DateInterval.Day, (re), DateConv.NumDATE(LastDate)))
                            For hr = 0 To 23
                                sql = "INSERT INTO MATRIX ( NDate, Aday, AHour"


                                For i = 0 To 59
                                    sql = sql & ", M" & i
                                Next
                                sql = sql & ")"
                                sql = sql & " VALUES (" & DateDebM & ", " & Weekday(DateConv.NumDATE(DateDebM), FirstDayOfWeek.System) & ", " & hr

                                For i = 0 To 59
                                    sql = sql & ", " & CStr(-1)
                                Next
                                sql = sql & ")"

                                MyCommand11 = MyConnection2.CreateCommand
                                MyCommand11.CommandText = sql
                                MyCommand11.ExecuteNonQuery()
                                MyCommand11.Dispose()

                            Next

                        Next

                        ' LastDate plus NbDayDiff is the current row's date, and its earlier hours
                        ' are filled next.
                        DateDebM = DateConv.DATENum(DateAdd(DateInterval.Day, (NbDayDiff), DateConv.NumDATE(LastDate)))

                        For re = 0 To CLng(MyReader1.Item("Ahour")) - 1
                            sql = "INSERT INTO MATRIX ( NDate, Aday, AHour"


                            For i = 0 To 59
                                sql = sql & ", M" & i
                            Next

                            sql = sql & ")"
                            sql = sql & " VALUES (" & DateDebM & ", " & Weekday(DateConv.NumDATE(DateDebM), FirstDayOfWeek.System) & ", " & re

                            For i = 0 To 59
                                sql = sql & ", " & CStr(-1)
                            Next
                            sql = sql & ")"

                            MyCommand11 = MyConnection2.CreateCommand
                            MyCommand11.CommandText = sql
                            MyCommand11.ExecuteNonQuery()
                            MyCommand11.Dispose()

                        Next

                    End If

                End If

                ' Set after the gap checks so the next row is compared with this one.
                LastDate = MyReader1.Item("Ndate")
                LastHour = MyReader1.Item("AHOUR")

                System.Windows.Forms.Application.DoEvents()

            End While

        End If

        MyReader1.Close()
        MyCommand.Dispose()
        MyConnection2.Close()


        MyConnection2.ConnectionString = Access.ConnectionString

        MyConnection2.Open()

        ' Runs one UPDATE per minute column to turn every null cell into -1. ACTIVITY_LOG inserts
        ' rows with only one minute set, and this step covers the remaining cells.
        For re = 0 To 59
            sql = "UPDATE MATRIX SET MATRIX.M" & re & " = -1 WHERE (MATRIX.M" & re & " Is Null)"
            MyCommand = MyConnection2.CreateCommand
            MyCommand.CommandText = sql
            MyCommand.ExecuteNonQuery()
            MyCommand.Dispose()

        Next


        MyConnection2.Close()


        ' The date two months back, in numeric date form. It is added as a parameter to each of
        ' the three SELECTs below.
        DateDebut = DateConv.DATENum(DateAdd(DateInterval.Month, -2, Now))

        sql = "SELECT AVG11.* FROM [AVG11];"

        MyConnection2.ConnectionString = Access.ConnectionString()
        MyConnection2.Open()

        'Execute 
        MyCommand = MyConnection2.CreateCommand
        MyCommand.CommandText = sql
        MyCommand.Parameters.AddWithValue("DateDebut", DateDebut)
        MyReader1 = MyCommand.ExecuteReader()

        If MyReader1.HasRows Then
            While MyReader1.Read()
                ' Rebuilds all 60 columns from the query row, writing nulls as 0. A comma is
                ' placed only between items, so none follows M59.
                sql = "UPDATE AVGMATRIX11 SET "

                For i = 0 To 59
                    If Not IsDBNull(MyReader1.Item("M" & i)) = True Then
                        sql = sql & "M" & i & "=" & CDbl(MyReader1.Item("M" & i))
                    Else
                        sql = sql & "M" & i & "= 0"
                    End If


                    If Not i = 59 Then
                        sql = sql & ", "
                    End If

                Next

                ' The row is matched by the query's IDAVG11 value against the IDAVGMATRIX11 key,
                ' so only ids that already exist in the target table are updated.
                sql = sql & " WHERE IDAVGMATRIX11=" & CInt(MyReader1.Item("IDAVG11"))

                MyCommand11 = MyConnection2.CreateCommand
                MyCommand11.CommandText = sql
                MyCommand11.ExecuteNonQuery()
                MyCommand11.Dispose()
            End While
        End If

        MyReader1.Close()
        MyCommand.Dispose()
        MyConnection2.Close()

        '----AVG01

        sql = "SELECT AVG01.* FROM [AVG01];"

        MyConnection2.ConnectionString = Access.ConnectionString()
        MyConnection2.Open()

        'Execute 
        MyCommand = MyConnection2.CreateCommand
        MyCommand.CommandText = sql
        MyCommand.Parameters.AddWithValue("DateDebut", DateDebut)
        MyReader1 = MyCommand.ExecuteReader()

        If MyReader1.HasRows Then
            While MyReader1.Read()
                ' Same column-by-column copy as above, from AVG01 into the AVGMATRIX01 row with
                ' the same id.
                sql = "UPDATE AVGMATRIX01 SET "

                For i = 0 To 59
                    If Not IsDBNull(MyReader1.Item("M" & i)) = True Then
                        sql = sql & "M" & i & "=" & CDbl(MyReader1.Item("M" & i))
                    Else
                        sql = sql & "M" & i & "= 0"
                    End If


                    If Not i = 59 Then
                        sql = sql & ", "
                    End If
                Next

                sql = sql & " WHERE IDAVGMATRIX01=" & CInt(MyReader1.Item("IDAVG01"))

                MyCommand11 = MyConnection2.CreateCommand
                MyCommand11.CommandText = sql
                MyCommand11.ExecuteNonQuery()
                MyCommand11.Dispose()
            End While
        End If

        MyReader1.Close()
        MyCommand.Dispose()
        MyConnection2.Close()

        '----STD01

        sql = "SELECT STD01.* FROM [STD01];"

        MyConnection2.ConnectionString = Access.ConnectionString()
        MyConnection2.Open()

        'Execute 
        MyCommand = MyConnection2.CreateCommand
        MyCommand.CommandText = sql
        MyCommand.Parameters.AddWithValue("DateDebut", DateDebut)
        MyReader1 = MyCommand.ExecuteReader()

        If MyReader1.HasRows Then
            While MyReader1.Read()
                ' Same copy again, from STD01 into the STDMATRIX01 row with the same id.
                sql = "UPDATE STDMATRIX01 SET "

                For i = 0 To 59
                    If Not IsDBNull(MyReader1.Item("M" & i)) = True Then
                        sql = sql & "M" & i & "=" & CDbl(MyReader1.Item("M" & i))
                    Else
                        sql = sql & "M" & i & "= 0"
                    End If


                    If Not i = 59 Then
                        sql = sql & ", "
                    End If
                Next

                sql = sql & " WHERE IDSTDMATRIX01=" & CInt(MyReader1.Item("IDSTD01"))

                MyCommand11 = MyConnection2.CreateCommand
                MyCommand11.CommandText = sql
                MyCommand11.ExecuteNonQuery()
                MyCommand11.Dispose()
            End While
        End If

        MyReader1.Close()
        MyCommand.Dispose()
        MyConnection2.Close()

    End Sub


    ''' <summary>
    ''' Runs the hardware probe, stores its XML in CORTEX with SendProbe set, and compares counts
    ''' taken from that XML with the stored PBWIZARD data. Any difference, or no PBWIZARD row at
    ''' all, leads to FrmWizard. The wizard opens directly when no row exists and after a yes/no
    ''' prompt otherwise. GlobVar.Hardware_Changed is set just before the wizard opens.
    ''' </summary>
    Public Sub check_probe()

        Dim FLAG As Boolean = False

        Dim MyProbe As WSCore.Senses.Hardware_Detection.Probe
        MyProbe = New WSCore.Senses.Hardware_Detection.Probe

        Dim myXmlNode As XmlNode
        Dim myXmlNodeList As XmlNodeList
        Dim myXmlDocument As XmlDocument
        Dim sql As String
        Dim i As Integer
        Dim ProbeAsXml As String

        Dim NDevice As Integer = 0
        Dim NHardisk As Integer
        Dim NVideo As Integer
        Dim Nproc As Integer
        Dim NProcDual As Boolean
        Dim NMonitor As Integer
        ' Holds the widths of the first five counted monitors. Unused slots stay 0 and are
        ' compared with PBMonitors0 to PBMonitors4.
        Dim PBNum(5) As Integer
        Dim IsOnBatt As Boolean
        Dim CHKWD As Boolean = False
        Dim RelDate As String = ""

        Dim MyConnection1 As OleDbConnection

        Dim MyCommand1 As OleDbCommand
        Dim MyReader As OleDbDataReader

        MyConnection1 = New OleDbConnection

        For i = 0 To 4
            PBNum(i) = 0
        Next


        'DETECTION HARDWARE
        MyProbe.Init()
        System.Windows.Forms.Application.DoEvents()

        ProbeAsXml = MyProbe.ToXML
        myXmlDocument = New XmlDocument()
        ' The probe XML is parsed once, and each device category below is read from it by element
        ' name.
        myXmlDocument.LoadXml(ProbeAsXml)

        'Sauvegarde de la sonde.

        sql = "UPDATE CORTEX SET CORTEX.PROBE = '" & SafeSQL(ProbeAsXml) & "', CORTEX.SendProbe = true"
        MyConnection1.ConnectionString = Access.ConnectionString
        MyConnection1.Open()
        MyCommand1 = MyConnection1.CreateCommand
        MyCommand1.CommandText = sql
        MyCommand1.ExecuteNonQuery()
        MyCommand1.Dispose()
        MyConnection1.Close()

        '=============================
        ' Controle des categories de périphériques. (Disque dur).
        myXmlNodeList = myXmlDocument.GetElementsByTagName("DiskDrive")
        NDevice = 0

        For Each myXmlNode In myXmlNodeList
            If Not myXmlNode("MediaType") Is Nothing Then
                ' Counts drives whose MediaType contains "HARD DISK" or "HARDDISK" in any letter
                ' case. Drives with no MediaType element are ignored.
                If myXmlNode("MediaType").InnerText.ToUpper.Contains("Hard disk".ToUpper) Or myXmlNode("MediaType").InnerText.ToUpper.Contains("Harddisk".ToUpper) Then
                    NDevice += 1
                End If
            Else
                ' Pas de mediatype. pas conforme seveuillez n'en tenir aucun compte.
            End If
        Next

        NHardisk = NDevice

        '===================================================================================================================
        ' Controle de la catégorie des cartes vidéos.
        myXmlNodeList = myXmlDocument.GetElementsByTagName("VideoController")
        NDevice = 0
        For Each myXmlNode In myXmlNodeList
            If Not myXmlNode("Availability") Is Nothing Then
                ' Counts only controllers whose Availability value is 3 or at least 13. The
                ' monitor loop uses the same test.
                If CInt(myXmlNode("Availability").InnerText) = 3 Or CInt(myXmlNode("Availability").InnerText) >= 13 Then
                    NDevice += 1
                End If
            End If
        Next

        NVideo = NDevice

        '===============================================================================
        ' Controle de la liste des moniteurs.
        myXmlNodeList = myXmlDocument.GetElementsByTagName("Monitor")
        NDevice = 0

        For Each myXmlNode In myXmlNodeList
            If Not myXmlNode("Availability") Is Nothing Then
                If CInt(myXmlNode("Availability").InnerText) = 3 Or CInt(myXmlNode("Availability").InnerText) >= 13 Then
                    NDevice += 1
                    If Not myXmlNode("ScreenWidth") Is Nothing Then
                        ' Only the first five counted monitors record a width, but further
                        ' monitors still raise NMonitor.
                        If NDevice <= 5 Then
                            PBNum(NDevice - 1) = CInt(myXmlNode("ScreenWidth").InnerText)
                        End If
                    End If
                End If
            End If
        Next
        NMonitor = NDevice


        myXmlNodeList = myXmlDocument.GetElementsByTagName("Processor")
        NDevice = 0
        For Each myXmlNode In myXmlNodeList

            If Not myXmlNode("Name") Is Nothing Then
                NDevice += 1
            End If
            If Not myXmlNode("NumberOfCores") Is Nothing Then
                ' Dual core is set when any processor reports more than one core, and it is never
                ' reset to False inside the loop.
                If CInt(myXmlNode("NumberOfCores").InnerText) > 1 Then
                    NProcDual = True
                End If
            End If
            If Not myXmlNode("ReleaseDate") Is Nothing Then
                ' Keeps the first four characters of the date text. The BIOS loop below runs later
                ' and overwrites this when a BIOS release date exists.
                RelDate = Left(myXmlNode("ReleaseDate").InnerText, 4)
            End If

        Next
        Nproc = NDevice

        myXmlNodeList = myXmlDocument.GetElementsByTagName("Battery")
        NDevice = 0
        For Each myXmlNode In myXmlNodeList
            If Not myXmlNode("Caption") Is Nothing Then
                NDevice += 1
            End If
        Next

        ' The battery flag only says that at least one Battery element has a Caption.
        If NDevice <> 0 Then
            IsOnBatt = True
        Else
            IsOnBatt = False
        End If

        myXmlNodeList = myXmlDocument.GetElementsByTagName("BiosDetail")
        NDevice = 0
        For Each myXmlNode In myXmlNodeList

            If Not myXmlNode("ReleaseDate") Is Nothing Then
                RelDate = Left(myXmlNode("ReleaseDate").InnerText, 4)
            End If

        Next
        ' No release date is stored by the wizard as 2009.
        If RelDate = "" Then RelDate = "2009"

        sql = "SELECT * FROM PBWIZARD"
        MyConnection1.ConnectionString = Access.ConnectionString
        MyConnection1.Open()
        MyCommand1 = MyConnection1.CreateCommand
        MyCommand1.CommandText = sql
        MyReader = MyCommand1.ExecuteReader

        If MyReader.HasRows Then

            ' Every PBWIZARD row is compared, and a mismatch in any field of any row sets FLAG.
            While MyReader.Read()

                If CInt(MyReader.Item("NDiskDrives")) <> NHardisk Then
                    'FORCE PB HARDWARE
                    FLAG = True
                End If

                If CInt(MyReader.Item("NVideoControllers")) <> NVideo Then
                    'FORCE PB HARDWARE
                    FLAG = True
                End If

                If CInt(MyReader.Item("NMonitors")) <> NMonitor Then
                    FLAG = True 'Force PB
                End If

                If CInt(MyReader.Item("NProcessors")) <> Nproc Then
                    FLAG = True 'Force PB
                End If

                If CBool(MyReader.Item("IsDualcore")) <> NProcDual Then
                    FLAG = True 'Force PB
                End If

                If CInt(MyReader.Item("PBMonitors0")) <> PBNum(0) Then
                    FLAG = True 'Force PB
                End If

                If CInt(MyReader.Item("PBMonitors1")) <> PBNum(1) Then
                    FLAG = True 'Force PB
                End If

                If CInt(MyReader.Item("PBMonitors2")) <> PBNum(2) Then
                    FLAG = True 'Force PB
                End If

                If CInt(MyReader.Item("PBMonitors3")) <> PBNum(3) Then
                    FLAG = True 'Force PB
                End If

                If CInt(MyReader.Item("PBMonitors4")) <> PBNum(4) Then
                    FLAG = True 'Force PB
                End If

                If CStr(MyReader.Item("ReleaseDate")) <> RelDate Then
                    FLAG = True 'Force PB
                End If

                If CBool(MyReader.Item("IsOnBattery")) <> IsOnBatt Then
                    FLAG = True 'Force PB
                End If


            End While

        Else

            ' With no saved wizard data, CHKWD makes the wizard open without asking.
            CHKWD = True
            FLAG = True

        End If

        MyCommand1.Dispose()
        MyConnection1.Close()


        If FLAG = True Then
            If CHKWD = True Then
                'ne pose pas la question (1er passage
                'Wizard
                GlobVar.Hardware_Changed = True
                Dim MyWizard As New FrmWizard
                MyWizard.ShowDialog()
                MyWizard = Nothing

            Else
                ' configuration deja effectué mais PB de hardware
                If MsgBox(RM.GetString("Globfunc_HardwareModif") & vbCrLf & RM.GetString("Globfunc_WouldYou"), MsgBoxStyle.YesNo, RM.GetString("Globfunc_NewHardware")) = MsgBoxResult.Yes Then
                    GlobVar.Hardware_Changed = True
                    Dim MyWizard As New FrmWizard
                    MyWizard.ShowDialog()
                    MyWizard = Nothing

                Else
                    ' On fait rien.

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the HKCU Run entry "ZennoTra" pointing at the executable in WSWorkDirectory. Always
    ''' returns True.
    ''' </summary>
    Public Function Check_Registry() As Boolean


        'recupere la chaine dans la base registery
        Dim varKey As String
        varKey = "Software\Microsoft\Windows\CurrentVersion\Run"
        Dim regKey As RegistryKey
        regKey = Registry.CurrentUser

        Dim rkk As RegistryKey
        ' Opened read-only for the lookup. Writes go through a second handle opened with write
        ' access.
        rkk = regKey.OpenSubKey(varKey, False)

        Dim RetValue As String
        RetValue = CStr(rkk.GetValue("ZennoTra"))

        ' A missing value and an empty one both compare equal to "" in VB, so either case leads to
        ' the prompt.
        If RetValue = "" Then
            If MsgBox(RM.GetString("Globfunc_Registry"), MsgBoxStyle.YesNo, "ZennoTra") = MsgBoxResult.Yes Then
                Dim nw As RegistryKey = regKey.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
                nw.SetValue("ZennoTra", GlobVar.WSWorkDirectory & "\ZennoTra Premium.exe")
                nw.Close()
            End If

        Else

            Dim PermaPath As String
            PermaPath = GlobVar.WSWorkDirectory & "\ZennoTra Premium.exe"
            ' The comparison ignores case, and a different stored path is replaced without asking.
            If RetValue.ToUpper <> PermaPath.ToUpper Then 'The WS is not at good place or moved
                Dim nw As RegistryKey = regKey.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
                nw.SetValue("ZennoTra", GlobVar.WSWorkDirectory & "\ZennoTra Premium.exe")
                nw.Close()
            Else
                'all is ok
            End If

            rkk.Close()
        End If
        regKey.Close()
        Return True

    End Function

    Public Sub ChargePM()
        Dim NumO As Integer


        ' Runs powercfg /query from the system folder and keeps its whole standard output as one
        ' string.
        Dim PowPro As String = DOSStart(" /query", Environment.GetFolderPath(Environment.SpecialFolder.System) & "\", "powercfg.exe")

        'MAINTENANCE MONITOR
        NumO = InStr(PowPro, "Turn off monitor (AC)      ")
        Dim tempo2 As String = Mid$(PowPro, NumO + Len("Turn off monitor (AC)      "), 14)
        NumO = InStr(tempo2, "After")
        If NumO <> 0 Then
            ' Takes the three characters after "After " and reads the number they start with:
            ' "After 20 Minutes" gives "20 " and 20, "After 5 Minutes" gives "5 M" and 5. If "After"
            ' is not within the 14 characters after the label, the setting is 0.
            GlobVar.PMMonitorAC = CInt(Val(Mid$(tempo2, NumO + 6, 3)))
        Else
            GlobVar.PMMonitorAC = 0
        End If

        'MAINTENANCE STANDBY
        NumO = InStr(PowPro, "System standby (AC)        ")
        tempo2 = Mid$(PowPro, NumO + Len("System standby (AC)        "), 14)
        NumO = InStr(tempo2, "After")
        If NumO <> 0 Then
            GlobVar.PMStandbyAC = CInt(Val(Mid$(tempo2, NumO + 6, 3)))
        Else
            GlobVar.PMStandbyAC = 0
        End If

        'MAINTENANCE HIBERNATE
        NumO = InStr(PowPro, "System hibernates (AC)     ")
        tempo2 = Mid$(PowPro, NumO + Len("System hibernates (AC)     "), 14)
        NumO = InStr(tempo2, "After")
        If NumO <> 0 Then
            GlobVar.PMHibernateAC = CInt(Val(Mid$(tempo2, NumO + 6, 3)))
        Else
            GlobVar.PMHibernateAC = 0
        End If

        'MAINTENANCE HD
        NumO = InStr(PowPro, "Turn off hard disks (AC)   ")
        tempo2 = Mid$(PowPro, NumO + Len("Turn off hard disks (AC)   "), 14)
        NumO = InStr(tempo2, "After")
        If NumO <> 0 Then
            GlobVar.PMHDAC = CInt(Val(Mid$(tempo2, NumO + 6, 3)))
        Else
            GlobVar.PMHDAC = 0
        End If

    End Sub


    ''' <summary>
    ''' Inserts one fixed row, 'A' and 0, into the STVAR1 and VAR2 columns of APP_POLICY on a new
    ''' connection.
    ''' </summary>
    Private Sub SQLModifySample()
        'Execute 
        Dim sql As String

        Dim MyCommand1 As OleDbCommand
        Dim MyConnection1 As OleDbConnection
        MyConnection1 = New OleDbConnection
        'SQL MODIFY A TABLE------------------------------------------------------To use in Update
        sql = "INSERT INTO APP_POLICY( STVAR1, VAR2)"
        sql = sql & " VALUES ('A', 0)"

        MyConnection1.ConnectionString = Access.ConnectionString
        MyConnection1.Open()
        MyCommand1 = MyConnection1.CreateCommand
        MyCommand1.CommandText = sql
        MyCommand1.ExecuteNonQuery()
        MyCommand1.Dispose()
        MyConnection1.Close()
    End Sub
    ''' <summary>
    ''' Reads STVAR1 from each row where VAR2 is 0 into a local variable, so only the last row's
    ''' value remains and nothing is returned.
    ''' </summary>
    Private Sub SQLSearchSample()

        Dim GFvar As String

        Dim MyCommand1 As OleDbCommand
        Dim MyConnection1 As OleDbConnection
        Dim sql As String
        Dim MyReader As OleDbDataReader

        'LAOD
        MyConnection1 = New OleDbConnection


        sql = "SELECT * FROM THE TABLE"
        sql = sql & " WHERE VAR2=0"


        MyConnection1.ConnectionString = Access.ConnectionString
        MyConnection1.Open()

        'Execute 
        MyCommand1 = MyConnection1.CreateCommand
        MyCommand1.CommandText = sql
        MyReader = MyCommand1.ExecuteReader()

        If MyReader.HasRows Then
            While MyReader.Read()
                GFvar = MyReader.Item("STVAR1")
            End While
        End If

        MyReader.Close()
        MyCommand1.Dispose()
        MyConnection1.Close()
        Return
    End Sub

#End Region

#Region "Detection / Creation du dossier config  + 1ere application"

    ''' <summary>
    ''' The first run is detected when no CORTEX row holds a WSGUID other than null or "NOGUID". Any
    ''' such value, in any row, makes the result False.
    ''' </summary>
    Public Function IsFirstRun() As Boolean


        Dim sql As String

        Dim MyCommand3 As OleDbCommand
        Dim MyConnection3 As OleDbConnection
        Dim MyReader3 As OleDbDataReader
        Dim MyGuid As String = ""

        MyConnection3 = New OleDbConnection

        sql = "SELECT WSGUID FROM CORTEX"


        MyConnection3.ConnectionString = Access.ConnectionString
        MyConnection3.Open()
        MyCommand3 = MyConnection3.CreateCommand
        MyCommand3.CommandText = sql
        MyReader3 = MyCommand3.ExecuteReader()

        If MyReader3.HasRows Then
            While MyReader3.Read()
                If Not IsDBNull(MyReader3.Item("WSGUID")) Then
                    If CStr(MyReader3.Item("WSGUID")) <> "NOGUID" Then
                        MyGuid = MyReader3.Item("WSGUID")
                    End If
                End If
            End While
        End If

        MyReader3.Close()
        MyCommand3.Dispose()
        MyConnection3.Close()

        If MyGuid = "" Then
            'FIRST RUN
            Return True
        Else
            Return False
        End If

    End Function

#End Region

#Region "DOSSTART"

    ''' <summary>
    ''' Starts MyFilename hidden, with no console window, in the given folder and with the given
    ''' arguments, and returns everything it writes to standard output. Reading one character at a
    ''' time until Read returns -1 blocks until the program closes its output. Standard error is not
    ''' captured. UseShellExecute must be False for the redirect to work.
    ''' </summary>
    Public Function DOSStart(ByVal myargumentstring As String, ByVal myworkdirectorystring As String, ByVal MyFilename As String) As String

        Dim myProcess As Process
        Dim myProInfo As ProcessStartInfo

        Dim myOutstream As IO.StreamReader
        Dim myStdoutput As StringBuilder
        Dim myStdouput2 As Integer


        myProcess = New Process()
        myProInfo = New ProcessStartInfo()

        myProInfo.UseShellExecute = False
        myProInfo.RedirectStandardOutput = True


        'Affectations des paramètresdu processus.
        myProInfo.Arguments = myargumentstring
        myProInfo.WorkingDirectory = myworkdirectorystring

        myProInfo.WindowStyle = ProcessWindowStyle.Hidden

        myProInfo.FileName = MyFilename
        myProInfo.CreateNoWindow = True


        'Démarrage du processus.

        myProcess.StartInfo = myProInfo
        myProcess.Start()

        myOutstream = myProcess.StandardOutput


        myStdoutput = New StringBuilder("")

        ' Read returns the next character as an Integer, or -1 at the end of the stream, which
        ' ends the loop.
        myStdouput2 = myOutstream.Read()

        While myStdouput2 <> -1

            myStdoutput.Append(ChrW(myStdouput2))
            myStdouput2 = myOutstream.Read()

        End While

        Return myStdoutput.ToString()

    End Function

#End Region

#Region "Crypt"

    ''' <summary>
    ''' Shifts each character code by the code of the matching key character, cycling through the
    ''' key, within the range 0 to 255. Action 0 encrypts and any other value decrypts. Encrypting
    ''' adds and wraps past 255: 200 with a key code of 100 gives 300 - 256 = 44. Decrypting
    ''' subtracts and wraps below 0: 44 - 100 + 256 = 200.
    ''' </summary>
    Public Function Crypt(ByVal OrigTxt As String, ByVal CryptKey As String, Optional ByVal Action As Byte = 0) As String

        Dim i As Integer                   ' CURSEUR COMME DANS LA BOUCLE FOR...NEXT
        Dim j As Integer                   ' INDEX DANS LA LISTE DES CODES
        Dim k As Integer = 1               ' POSITION DU CARAC COURANT DANS LA CLE DE CRYPTAGE
        Dim KeyASC As Integer              ' CODE DU CARAC COURANT DANS LA CLE DE CRYPTAGE
        Dim Liste As String                ' LISTE DES CAR CONSTITUANT L'ALPHABET UTILISE
        Dim codeASC As Integer             ' CODE DU CARAC COURANT DE OrigTxt
        Dim CaracCrypt As String           ' CARAC CRYPTE CORRESPONDANT AU CAR COURANT
        Dim PosCrypt As Integer            ' CODE DU CAR CRYPTE CORRESPONDANT AU COURANT
        Dim j_min As Integer
        Dim j_max As Integer

        Liste = ""
        j_min = 0
        j_max = 255

        Dim Longueur As Integer = Len(OrigTxt)

        For i = 1 To Longueur
            ' k runs 1, 2, up to Len(CryptKey), then back to 1, so the key repeats over longer
            ' text.
            k = (k - 1) Mod Len(CryptKey) + 1                 ' CYCLER DANS LA CLE DE CRYPTAGE
            KeyASC = Asc(Mid$(CryptKey, k, 1))

            CaracCrypt = Mid$(OrigTxt, i, 1)
            codeASC = Asc(CaracCrypt)

            ' Codes above 255 fall outside the shifted range and are copied through unchanged.
            If codeASC > j_max Then
                PosCrypt = codeASC
            Else
                Select Case Action
                    Case 0            ' ENCRYPTAGE
                        j = codeASC - j_min + 1
                        PosCrypt = KeyASC - 1 + j
                        If PosCrypt > j_max Then
                            PosCrypt = j_min - 1 + PosCrypt - j_max
                        End If
                    Case Else         ' DECRYPTAGE
                        j = codeASC - KeyASC + 1
                        If j <= 0 Then
                            j = j_max - KeyASC + 1 + (codeASC - j_min + 1)
                        End If
                        PosCrypt = j_min + j - 1

                End Select
            End If

            ' The Mid statement replaces characters in this procedure's own copy of the text; the
            ' caller's string is not changed.
            Mid$(OrigTxt, i, 1) = Chr(PosCrypt)


            k += 1
        Next i

        Return OrigTxt

    End Function

#End Region

#Region "SleepManagment"

    ''' <summary>
    ''' Has the signature of a SystemEvents.PowerModeChanged handler. It records the suspend time in
    ''' GlobVar.DateTimeSuspend and raises GlobVar.BackFromResume on resume; StatusChange events
    ''' change nothing.
    ''' </summary>
    Public Sub Trackevents(ByVal sender As Object, ByVal e As Microsoft.Win32.PowerModeChangedEventArgs)

        If e.Mode = PowerModes.Suspend Then
            GlobVar.DateTimeSuspend = Now
        End If

        If e.Mode = PowerModes.Resume Then
            GlobVar.BackFromResume = True
        End If


        Return
    End Sub

#End Region

#Region "SecuriteS"


    ''' <summary>
    ''' Doubles each single quote so the text can sit inside a quoted SQL literal. A Nothing input
    ''' throws, because Replace is called on it.
    ''' </summary>
    Public Function SafeSQL(ByVal sInput As String) As String
        ' Protection des caracteres penibles (')
        Return sInput.Replace("'", "''")
    End Function


#End Region

#Region "App Restart on unkown stop"

    ''' <summary>
    ''' The count includes this process, so more than one process with the same name means another
    ''' copy is running. Any other program with the same process name counts too.
    ''' </summary>
    Public Function PrevInstance() As Boolean

        If System.Diagnostics.Process.GetProcessesByName(System.Diagnostics.Process.GetCurrentProcess.ProcessName).Length > 1 Then
            Return True
        Else
            Return False
        End If

    End Function

#End Region

#Region "Log application user"


    ''' <summary>
    ''' For each running process, makes sure WSPROCESS has a row for its name. A new name gets a row
    ''' with its path and first-detected time, plus an optional balloon tip. For the process named
    ''' ActiveProcess, writes its WSPROCESS id into the APP_LOG cell for Nowtick's date, hour and
    ''' minute, and Calcul_Facts_Premium later matches these ids against APP_POLICY. Returns True
    ''' once the loop finishes.
    ''' </summary>
    Public Function PROCESS_LOG(ByVal ActiveProcess As String, ByVal Nowtick As Date, ByRef Nikon As NotifyIcon) As Boolean

        'CHECK AND UPDATE PROCESS DATA BASE
        Dim MyConnection1 As OleDbConnection
        Dim MyCommand As OleDbCommand
        Dim MyReader As OleDbDataReader
        Dim sql As String
        Dim ProcessID As Long = 0
        Dim CHKINPOOL As Boolean
        Dim ProcessPath As String
        Dim ProcessName As String
        Dim ProcessPathLog As String
        Dim Num As Integer
        Dim DateLongNT As Long
        Dim NumWEekDay As Integer
        Dim NumHr As Integer
        Dim NumMn As Integer

        'LOG PROCESS

        MyConnection1 = New OleDbConnection
        sql = ""
        CHKINPOOL = False
        ProcessPath = ""
        DateLongNT = 0
        NumHr = 0
        NumMn = 0
        NumWEekDay = 0

        ' Date, hour, minute and the Monday-based weekday locate the APP_LOG row and column: 14:37
        ' goes to the row with AHOUR 14, column M37.
        DateLongNT = DateConv.DATENum(Nowtick)
        NumHr = Hour(Nowtick)
        NumMn = Minute(Nowtick)
        NumWEekDay = Weekday(Nowtick, FirstDayOfWeek.Monday)

        Dim myProcess() As Process = System.Diagnostics.Process.GetProcesses

        'Ouverture de la base de donnée des processes  
        MyConnection1.ConnectionString = Access.ConnectionString
        MyConnection1.Open()

        For Num = 0 To myProcess.Length - 1

            ' Mono reads a process's name on first use and keeps it; a process that ended since
            ' GetProcesses has none left and is skipped.
            Try
                ProcessName = myProcess(Num).ProcessName
            Catch ex As InvalidOperationException
                Continue For
            End Try

            sql = "Select * from WSPROCESS Where PROCESSNAME='" & SafeSQL(myProcess(Num).ProcessName) & "'"

            MyCommand = MyConnection1.CreateCommand
            MyCommand.CommandText = sql
            MyReader = MyCommand.ExecuteReader()
            ' A matching name gives the id to log. When several rows share the name, the last one
            ' read is kept.
            If MyReader.HasRows Then
                CHKINPOOL = True
                While MyReader.Read()
                    ProcessID = MyReader.Item("IDWSP")
                End While
            End If

            MyReader.Close()
            MyCommand.Dispose()

            If Not CHKINPOOL Then

                ' This placeholder text is stored as the path when reading MainModule throws.
                ProcessPath = "Process access denied"
                Try
                    ProcessPath = myProcess(Num).MainModule.FileName
                Catch ex As Exception
                End Try

                ' The stored name is cut to its first 50 characters.
                ProcessName = SafeSQL(Left(myProcess(Num).ProcessName, 50))
                ProcessPathLog = SafeSQL(ProcessPath)


                sql = "INSERT INTO WSPROCESS( PROCESSNAME,PROCESSPATH,FIRSTDETECTED)" & " VALUES ('" & ProcessName _
                        & "', '" & ProcessPathLog _
                        & "', '" & Now & "')"


                'Bloc de code qui ajoute le process en base
                MyCommand = MyConnection1.CreateCommand
                MyCommand.CommandText = sql
                MyCommand.ExecuteNonQuery()
                'Bloc qui renvoie le l'index iD du nouveau process
                MyCommand.CommandText = "Select @@IDENTITY"
                ProcessID = MyCommand.ExecuteScalar()
                MyCommand.Dispose()

                'Lecture des Flag de notification evenement et affichage si necessaire

                sql = "SELECT ProcessNotification FROM CORTEX"
                MyCommand = MyConnection1.CreateCommand
                MyCommand.CommandText = sql
                MyReader = MyCommand.ExecuteReader()
                If MyReader.HasRows Then
                    While MyReader.Read()

                        ' The balloon tip appears only when CORTEX's ProcessNotification flag is
                        ' set. Nikon is the tray icon passed in by the caller.
                        If CBool(MyReader.Item("ProcessNotification")) Then
                            Nikon.ShowBalloonTip(1000, "ZennoTra", "New process detected " & myProcess(Num).ProcessName, ToolTipIcon.Info)
                        End If

                    End While
                End If
                MyReader.Close()
                MyCommand.Dispose()


            End If

            'LOG OF ACTIVE APP

            CHKINPOOL = False


            ' Only the process matching ActiveProcess by exact name is logged. A call writes one
            ' minute cell for it: an UPDATE when the hour row exists and an INSERT otherwise,
            ' which leaves the row's other cells null.
            If ActiveProcess = myProcess(Num).ProcessName Then

                sql = "Select * from APP_LOG Where NDate=" & DateLongNT & " and ADAY = " & NumWEekDay & " and AHOUR=" & NumHr
                MyCommand = MyConnection1.CreateCommand
                MyCommand.CommandText = sql

                MyReader = MyCommand.ExecuteReader()

                If MyReader.HasRows() Then
                    CHKINPOOL = True
                End If

                MyReader.Close()
                MyCommand.Dispose()

                If CHKINPOOL Then
                    sql = "UPDATE APP_LOG SET M" & NumMn & " = " & ProcessID & " WHERE Ndate = " & DateLongNT & " and ADAY = " & NumWEekDay & " and AHOUR=" & NumHr
                Else
                    sql = "INSERT INTO APP_LOG( NDate, Aday, AHour, M" & NumMn & ")"
                    sql = sql & " VALUES (" & DateLongNT & "," & NumWEekDay & ", " & NumHr & ", " & ProcessID & ")"
                End If

                MyCommand = MyConnection1.CreateCommand
                MyCommand.CommandText = sql
                MyCommand.ExecuteNonQuery()
                MyCommand.Dispose()

            End If
        Next

        MyConnection1.Close()
        Return True

    End Function
    '---ACTIVIYT LOG---------------------------------
    Public Function ACTIVITY_LOG(ByVal Nowtick As Date, ByVal IsActif As Integer) As Boolean


        ' Writes IsActif into the MATRIX minute cell for Nowtick, creating the date-and-hour row
        ' when it is missing. The report reads 1 as active and 0 as idle. A new row gets only this
        ' one cell, and its other cells stay null until Wake_up_Process sets them to -1.
        Dim sql As String
        Dim MyCommand As OleDbCommand
        Dim MyReader As OleDbDataReader
        Dim MyConnection1 As OleDbConnection
        Dim CHKINPOOL As Boolean
        Dim DateLongNT As Long

        Dim NumWEekDay As Integer
        Dim NumHr As Integer
        Dim NumMn As Integer

        sql = ""
        CHKINPOOL = False


        DateLongNT = DateConv.DATENum(Nowtick)
        NumHr = Hour(Nowtick)
        NumMn = Minute(Nowtick)
        NumWEekDay = Weekday(Nowtick, FirstDayOfWeek.Monday)

        'LOG OF ACTIVITY (TYPE OF ACTIVITY ON/OFF)

        MyConnection1 = New OleDbConnection
        CHKINPOOL = False


        ' Date, weekday and hour together pick the row; the weekday counts Monday as day 1.
        sql = "Select * from MATRIX Where NDate=" & DateLongNT & " and ADAY = " & NumWEekDay & " and AHOUR=" & NumHr
        MyConnection1.ConnectionString = Access.ConnectionString
        MyConnection1.Open()
        MyCommand = MyConnection1.CreateCommand
        MyCommand.CommandText = sql

        MyReader = MyCommand.ExecuteReader()

        If MyReader.HasRows() Then
            CHKINPOOL = True
        End If

        If CHKINPOOL = True Then
            sql = "UPDATE MATRIX SET M" & NumMn & " = " & IsActif & " WHERE Ndate = " & DateLongNT & " and ADAY = " & NumWEekDay & " and AHOUR=" & NumHr
        Else
            sql = "INSERT INTO MATRIX( NDate, Aday, AHour, M" & NumMn & ")"
            sql = sql & " VALUES (" & DateLongNT & "," & NumWEekDay & ", " & NumHr & ", " & IsActif & ")"
        End If

        MyCommand = MyConnection1.CreateCommand
        MyCommand.CommandText = sql
        MyCommand.ExecuteNonQuery()
        MyCommand.Dispose()

        MyReader.Close()
        MyConnection1.Close()

        Return True

    End Function

    ''' <summary>
    ''' Acts only when the foreground process has changed. The CPU measure and the number of passes
    ''' are added to the previous process's SUMLOAD and NBMeasures, and AVGload is set to their
    ''' ratio. For example, SUMLOAD 50, NBMeasures 10, CPuMeasure 15 and NBPass 5 give 65, 15 and
    ''' about 4.33. Returns True on a change and False otherwise.
    ''' </summary>
    Public Function CPU_USAGE(ByVal AncActive As String, ByVal ActiveProcess As String, ByVal CPuMeasure As Double, ByVal NBPass As Long) As Boolean

        Dim MyConnection1 As OleDbConnection
        Dim Sql1 As String
        Dim MyCommand1 As OleDbCommand
        Dim MyReader1 As OleDbDataReader
        Dim NumDeProcP As Long = 0

        If Not AncActive = ActiveProcess Then ' Added to keep load for a process
            MyConnection1 = New OleDbConnection
            Dim LastAvg As Double = 0

            ' An empty previous name or NBPass of 0 stores nothing, but True is still returned.
            If NBPass > 0 And Not AncActive = "" Then 'FIRS TIME NOT COUNTED

                Sql1 = "Select * from WSPROCESS Where PROCESSNAME='" & SafeSQL(AncActive) & "'"
                'Ouverture de la base de données Process
                MyConnection1.ConnectionString = Access.ConnectionString
                MyConnection1.Open()
                MyCommand1 = MyConnection1.CreateCommand
                MyCommand1.CommandText = Sql1
                MyReader1 = MyCommand1.ExecuteReader()

                If MyReader1.HasRows Then
                    While MyReader1.Read()
                        LastAvg = MyReader1.Item("SUMLOAD")
                        NumDeProcP = MyReader1.Item("NBMeasures")
                        LastAvg = LastAvg + CPuMeasure
                        NumDeProcP = NumDeProcP + NBPass
                    End While

                    Sql1 = "UPDATE WSPROCESS SET SUMLOAD = " & LastAvg & ", NBMeasures = " & NumDeProcP & ", AVGload = " & (LastAvg / NumDeProcP) & " Where PROCESSNAME='" & SafeSQL(AncActive) & "'"

                    MyCommand1 = MyConnection1.CreateCommand
                    MyCommand1.CommandText = Sql1
                    MyCommand1.ExecuteNonQuery()

                End If

                MyCommand1.Dispose()
                MyReader1.Close()
                MyConnection1.Close()

            End If

            Return True

        Else
            Return False
        End If
    End Function

#End Region

#Region "Update Collecte"

    ''' <summary>
    ''' Stamps CORTEX.LastUpdate with today's date in numeric form. GestionErr does nothing, so a
    ''' failed update goes unreported.
    ''' </summary>
    Public Sub Marque_Update()
        Try
            Dim Sql1 As String
            Dim MyConnection1 As OleDbConnection
            Dim MyCommand1 As OleDbCommand

            MyConnection1 = New OleDbConnection
            Sql1 = "UPDATE CORTEX SET LastUpdate=" & DateConv.DATENum(Now)

            MyConnection1.ConnectionString = Access.ConnectionString
            MyConnection1.Open()
            MyCommand1 = MyConnection1.CreateCommand
            MyCommand1.CommandText = Sql1
            MyCommand1.ExecuteNonQuery()
            MyCommand1.Dispose()
            MyConnection1.Close()

        Catch ex As Exception
            GestionErr("Marque_Update", ex)
        End Try

    End Sub

#End Region

End Module
