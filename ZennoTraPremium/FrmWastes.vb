''' <summary>
''' Charts the estimated cost of wasted minutes, one bar per day, from the MATRIX, APP_LOG,
''' APP_POLICY and CORTEX tables.
''' </summary>
Public Class FrmWastes

    Dim lWidth As Integer = 750
    Dim lHeight As Integer = 350
    Private Sub calc_graph()
        Dim start_date As Long
        Dim end_date As Long
        Dim nowdate As Date
        Dim ColWSP As GlobVAR.ColIDWSP
        Dim ColListe As ArrayList
        Dim Conso As Double
        Dim ConsoSlice As Double
        Dim sDur As Long
        Dim nColID As Long
        Dim nColD As Long
        Dim NLine As Long
        Dim NLineN As Long
        Dim NIDWSP As Long
        Dim NCount As Integer
        Dim sWASTE As Long
        Dim bWASTED As Boolean
        Dim nIDWSPEX As Long
        Dim nIDWSPEXL As Long
        Dim dlDate As Long
        Dim ReqSql As String
        ' Create our new BarChart
        Dim bar As New WSGraph.Bar.BarChart
        Dim r As New WSGraph.Render
        Dim CmdDb As System.Data.OleDb.OleDbCommand
        Dim DBS As New System.Data.OleDb.OleDbConnection
        Dim bNOI As Boolean = False
        Dim CORTEXRS As System.Data.OleDb.OleDbDataReader
        Dim bnoData As Boolean
        Dim nbItemIDX As Integer
        Dim nbMonthIDX As Integer

        ' initilalisation
        sWASTE = 0
        sDur = 0
        NIDWSP = 0
        NLine = 0
        dlDate = 0
        ColListe = New ArrayList
        ColWSP = New GlobVAR.ColIDWSP
        nIDWSPEX = 0
        bWASTED = True
        nIDWSPEXL = 0
        bnoData = False
        nbItemIDX = 0
        nbMonthIDX = CBNBMonth.SelectedIndex

        ReqSql = "SELECT First(MATRIX.NDATE) AS FirstOfNDATE, Last(MATRIX.NDATE) AS LastOfNDATE FROM MATRIX;"


        DBS.ConnectionString = WSCore.Brain.Memory.Access.ConnectionString
        ' Finally closes the connection the policy and matrix reads leave open, and any after a
        ' read that fails.
        Try
            DBS.Open()

            CmdDb = DBS.CreateCommand
            CmdDb.CommandText = ReqSql
            CORTEXRS = CmdDb.ExecuteReader

            While CORTEXRS.Read

                ' A null date becomes 0, which the check below treats as no data.
                If Not IsDBNull(CORTEXRS("FirstOfNDATE")) Then start_date = CORTEXRS("FirstOfNDATE") Else start_date = 0
                If Not IsDBNull(CORTEXRS("LastOfNDATE")) Then end_date = CORTEXRS("LastOfNDATE") Else end_date = 0

            End While


            CORTEXRS.Close()
            CmdDb.Dispose()
            DBS.Close()

            If start_date <> 0 And end_date <> 0 Then

                ' If the first and last dates fall on the same day, nothing is drawn and the picture
                ' box keeps its previous image.
                bnoData = DateDiff(DateInterval.Day, WSCore.Tools.DateConv.NumDATE(start_date), WSCore.Tools.DateConv.NumDATE(end_date)) = 0
                If bnoData = True Then bNOI = True
            Else
                bNOI = True
            End If

            If bNOI = False Then

                ReqSql = "SELECT * FROM CORTEX"
                DBS.ConnectionString = WSCore.Brain.Memory.Access.ConnectionString
                DBS.Open()
                CmdDb = DBS.CreateCommand()
                CmdDb.CommandText = ReqSql
                CORTEXRS = CmdDb.ExecuteReader
                If CORTEXRS.HasRows = True Then
                    While CORTEXRS.Read
                        ' Only the last CORTEX row's Conso is kept.
                        If Not IsDBNull(CORTEXRS("Conso")) Then Conso = CORTEXRS("Conso") Else Conso = 0

                    End While
                End If

                CmdDb.Dispose()
                DBS.Close()

                ' Conso
                If Conso = 0 Then
                    ConsoSlice = 0
                Else

                    ' Rechargement Colision
                    ReqSql = "SELECT * FROM APP_POLICY;"
                    DBS.ConnectionString = WSCore.Brain.Memory.Access.ConnectionString
                    DBS.Open()
                    CmdDb = DBS.CreateCommand()
                    CmdDb.CommandText = ReqSql
                    CORTEXRS = CmdDb.ExecuteReader

                    If CORTEXRS.HasRows = True Then

                        While CORTEXRS.Read

                            ColWSP.IDWSP = CORTEXRS("IDWSP")
                            ColWSP.Duration = CORTEXRS("TimeEx")
                            ColListe.Add(ColWSP)
                        End While
                    End If

                    CORTEXRS.Close()
                    CmdDb.Dispose()

                    ' SelectedIndex 0, 1 or 2 looks back one, two or three months from now.
                    nowdate = DateAdd(DateInterval.Month, -(CBNBMonth.SelectedIndex + 1), Now)
                    ReqSql = "SELECT MATRIX.*, APP_LOG.* FROM MATRIX LEFT JOIN APP_LOG ON "
                    ReqSql += "(MATRIX.AHour = APP_LOG.AHour) AND (MATRIX.NDate = APP_LOG.NDate) "
                    ReqSql += "WHERE(((MATRIX.NDate) >= " & WSCore.Tools.DateConv.DATENum(nowdate) & "))"
                    ReqSql += "ORDER BY MATRIX.NDate, MATRIX.AHour"
                    ' This query reuses the connection still open from the APP_POLICY read.
                    CmdDb = DBS.CreateCommand()
                    CmdDb.CommandText = ReqSql
                    CORTEXRS = CmdDb.ExecuteReader
                    nColD = 0
                    nColID = 0
                    NLineN = 0
                    Dim sDayName As String
                    If CORTEXRS.HasRows = True Then
                        While CORTEXRS.Read

                            ' Each row is one hour of one day, with one column per minute, M0 to M59.
                            For NCount = 0 To 59

                                ' new slice
                                If dlDate <> CLng(CORTEXRS("MATRIX.Ndate")) Then
                                    ' reset
                                    sDur = nColID - NLine

                                    ' Running totals are kept so that each bar gets only the minutes
                                    ' counted from its own date's first minute on.
                                    NIDWSP = nColD
                                    NLine = nColID

                                    dlDate = CORTEXRS("MATRIX.NDate")


                                    sDayName = WeekdayName(CORTEXRS("MATRIX.aday"), True)
                                    ' For two and three months the day label is cut to one letter.
                                    If CBNBMonth.SelectedIndex > 0 Then
                                        sDayName = Strings.Left(sDayName, 1)
                                    End If

                                    ' graph 1
                                    nbItemIDX += 1

                                    ' The chart settings are reapplied for each slice. Only the slice
                                    ' collection grows.
                                    With bar
                                        .KeyTitle = "ZennoTra"
                                        .Alignment = WSGraph.Base.b_BarTypes.DeadLinked
                                        .Color = Color.White
                                        .GraphBorder = True
                                        .AutoSize = False
                                        .ImageSize = New Size(lWidth, lHeight)
                                        .BarSliceCollection.Add(New WSGraph.Bar.BarSlice(0, Color.FromArgb(204, 0, 0), sDayName))
                                    End With

                                    ' reinitialisation
                                    sDur = 0
                                    sWASTE = 0
                                End If

                                ' verification IDWSP dans MATRIX Si greyed M=1
                                If IsDBNull(CORTEXRS("MATRIX.M" & NCount)) = False Then

                                    ' A MATRIX minute of 0 counts toward waste. A minute of 1 counts
                                    ' into nColID instead.
                                    If CLng(CORTEXRS("MATRIX.M" & NCount)) = 0 Then

                                        ' verification Valide dans APP_LOG @min 
                                        If IsDBNull(CORTEXRS("APP_LOG.M" & NCount)) = False Then
                                            ' A policy Duration of 0 allows the app without limit.
                                            ' Otherwise nIDWSPEX counts minutes, and the minute turns
                                            ' wasted once the count passes Duration. With Duration 5,
                                            ' minutes 1 to 5 are allowed and minute 6 is wasted.
                                            ' The count restarts when the app changes, before this
                                            ' minute is judged. It is never reset at an hour or day
                                            ' boundary.
                                            If nIDWSPEXL <> CLng(CORTEXRS("APP_LOG.M" & NCount)) Then
                                                nIDWSPEX = 0
                                                nIDWSPEXL = CORTEXRS("APP_LOG.M" & NCount)
                                            End If
                                            For Each ColWSP In ColListe
                                                ' CONTROL M=1 si conforme
                                                If ColWSP.IDWSP = CLng(CORTEXRS("APP_LOG.M" & NCount)) Then
                                                    If ColWSP.Duration = 0 Then
                                                        bWASTED = False
                                                    Else
                                                        nIDWSPEX += 1
                                                        If nIDWSPEX > ColWSP.Duration Then
                                                            bWASTED = True
                                                        Else
                                                            bWASTED = False
                                                        End If
                                                    End If
                                                End If
                                            Next
                                            ' An app ID found in no policy row leaves bWASTED True, so
                                            ' the minute counts as wasted.
                                            If bWASTED Then nColD += 1

                                            ' Restores the default so the next minute starts out
                                            ' wasted.
                                            bWASTED = True
                                        Else
                                            ' Est Grezed & non conforme -> transcription direct
                                            nColD += 1

                                        End If

                                    Else

                                        If CLng(CORTEXRS("MATRIX.M" & NCount)) = 1 Then
                                            nColID += 1

                                        End If
                                    End If

                                End If

                                ' line minute idx
                                NLineN += 1
                            Next

                            ' The date's bar holds the waste counted since its first minute. The cost
                            ' treats Conso as an hourly rate: 90 wasted minutes at Conso 20 give 30.
                            sWASTE = nColD - NIDWSP
                            ConsoSlice = Conso * (sWASTE / 60)
                            bar.BarSliceCollection(nbItemIDX - 1).Value = ConsoSlice

                            ' Events handled here can start calc_graph again before this call
                            ' finishes; the call for the newest selection draws the picture.
                            System.Windows.Forms.Application.DoEvents()
                        End While
                    End If
                    CORTEXRS.Close()
                    CmdDb.Dispose()
                End If

                ' When Conso is 0, no slices are added and an empty chart is drawn. A call whose month
                ' selection changed meanwhile leaves the picture to the newer call.
                If nbMonthIDX = CBNBMonth.SelectedIndex Then PictureBox1.Image = r.DrawChart(bar)
            End If
        Finally
            DBS.Close()
        End Try
    End Sub

    Private Sub FrmWastes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Changing the index from -1 raises SelectedIndexChanged, which draws the first chart.
        CBNBMonth.SelectedIndex = 0
    End Sub



    Private Sub CBNBMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBNBMonth.SelectedIndexChanged

        calc_graph()

    End Sub

    Private Sub CBTClose_ClickButtonArea(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles CBTClose.ClickButtonArea
        Me.Close()
    End Sub
End Class
