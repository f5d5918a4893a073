Imports System.Data.OleDb
Namespace Brain.Problem_Solving
Public Class Computations
    '   *******************************************************************
    '   Description: Module de calcul de de redressement
    '   
    '   Inputs:     -Force de redressement 1 faible > 4 très forte
    '   
    '   Outputs:    -Valeur adaptative corrigée si nécessaire et annotée
    '               dans la matrice générale, et CORRECTION_APPLIQUEE
    '
    '   Notes:      -Redressement calculé sur la moyenne et l'accumulation de tous
    '               les jours de la semaine confondus.

    Private _SavingForce As Integer = 1
    Private _Heures As Integer = 4
    Private BaseVeille As Integer = 60
    Private ComputeHour As Integer
    Private ComputeDay As Integer
    Private ComputeWeek As Integer
    Private ComputeYear As Integer

    Public Property SavingForce() As Integer
        Get
            Return _SavingForce

        End Get
        Set(ByVal value As Integer)
            ' Only 1 to 4 are accepted, and anything else falls back to 1. BaseVeille is in
            ' minutes, so 3 gives 180.
            If value = 1 Or value = 2 Or value = 3 Or value = 4 Then
                _SavingForce = value
                '        Multiplication par 60 =>en minutes
                BaseVeille = value * 60

            Else
                _SavingForce = 1
                BaseVeille = 60
            End If
        End Set
    End Property

    Public Property Heures() As Integer
        Get
            Return _Heures
        End Get
        Set(ByVal value As Integer)
            ' Hours per run, from 1 to 24. Anything else falls back to 4.
            If value >= 1 And value <= 24 Then
                _Heures = value
            Else
                _Heures = 4
            End If

        End Set
    End Property

    Sub New()
        'Lecture du Calendrier de planification
        Dim aConnection As New OleDbConnection
        Dim theCommand As String
        Dim aCommand As OleDbCommand

        aConnection.ConnectionString = Memory.Access.ConnectionString
        aConnection.Open()

        theCommand = "Select * from AI_PARAM"
        aCommand = aConnection.CreateCommand
        aCommand.CommandText = theCommand
        Dim Reader As OleDbDataReader = aCommand.ExecuteReader
        If Reader.HasRows Then
            ' If several rows exist, the last one read wins.
            While Reader.Read
                '       Def moment ou l'étude sera faite et la base utilisée
                ComputeHour = Reader.Item("ComputeHour")
                ComputeDay = Reader.Item("ComputeDay")
                ComputeWeek = Reader.Item("ComputeWeek")
                ComputeYear = Reader.Item("ComputeYear")

            End While
        Else
            'Initialisation des valeurs
            ComputeHour = 0
            ' Seeds a single row. The year 2010 is below any current year, so the first
            ' Computation call proceeds.
            ComputeDay = 1
            ComputeWeek = 1
            ComputeYear = 2010
            Dim aE, aCmd As String
            aE = "INSERT INTO AI_PARAM(ComputeHour, ComputeDay, ComputeWeek, ComputeYear)"
            aCmd = aE & " VALUES (" & ComputeHour & ", " & ComputeDay & ", " & ComputeWeek & ", " & ComputeYear & ")"
            Dim theEcommand = aConnection.CreateCommand
            theEcommand.CommandText = aCmd
            theEcommand.ExecuteNonQuery()
            theEcommand.Dispose()
        End If
        Reader.Close()
        aCommand.Dispose()
        aConnection.Close()
    End Sub

    ''' <summary>
    ''' Returns False both when the memory test fails and after a block has been processed. It
    ''' returns True only when nothing was due.
    ''' </summary>
    Public Function Computation() As Boolean
        '**************************************************************
        'retour value:
        '   false: jinned
        '   true: Aucun implémentation necessaire
        '***************************************************************

        Dim aConnection As New OleDbConnection
        Dim theCommand As String
        Dim aCommand As OleDbCommand
        'Reset the necessity to act
        Dim proceed As Boolean = False

        Dim TheAdaptiveValue As New Memory.Adaptive_Values

        'Test que le système tourne !
        If TheAdaptiveValue.TestAmemory = False Then
            TheAdaptiveValue = Nothing
            Return False
        End If
        TheAdaptiveValue = Nothing

        If DateAndTime.Year(Now) > ComputeYear Then
            proceed = True

        End If

        If Tools.DateConv.Week > ComputeWeek Then
            proceed = True

        End If

        ' Days 1 to 7 always proceed. At day 8, work waits until the year or Tools.DateConv.Week
        ' moves past the stored values.
        If ComputeDay <= 7 Then
            proceed = True
        End If

        If proceed Then
            'remise à zéro
            If ComputeDay = 8 Then ComputeDay = 1
            If ComputeHour >= 24 Then ComputeHour = 0

            '   Est que le calcul chaque semaine selon les labellisation
            Implementation(ComputeHour, ComputeHour + Heures - 1, ComputeDay)

            aConnection.ConnectionString = Memory.Access.ConnectionString
            aConnection.Open()


            ' With Heures 4, hour 20 processes hours 20 to 23, stores 24 and moves on to the next
            ' day. The next call resets the hour to 0.
            ComputeHour = ComputeHour + Heures
            ' The day advances only when the hour reaches 24.
            If ComputeHour >= 24 Then ComputeDay = ComputeDay + 1
            ComputeWeek = Tools.DateConv.Week
            ComputeYear = DateAndTime.Year(Now)
            ' There is no WHERE clause, so every AI_PARAM row is updated. The constructor seeds a
            ' single row.
            theCommand = "UPDATE AI_PARAM SET ComputeHour =" & ComputeHour & ", ComputeDay =" & ComputeDay & ", ComputeWeek= " & ComputeWeek & ", ComputeYear = " & ComputeYear
            aCommand = aConnection.CreateCommand
            aCommand.CommandText = theCommand
            aCommand.ExecuteNonQuery()
            aCommand.Dispose()

            aConnection.Close()
            Return False
        Else
            Return True
        End If

    End Function

    Sub Implementation(ByVal HDebut As Integer, ByVal HFin As Integer, ByVal TheDay As Integer)

        Dim aConx As New OleDbConnection
        '*** Réservoir minimum avant acceptation de supercherie
        Dim ReservoirWindow As Integer = 60
        Dim MinRangeAdm As Integer = 30
        Dim MinRefil As Integer = 5
        aConx.ConnectionString = Memory.Access.ConnectionString
        Dim RefillLap As Integer = 5
        Dim MinPerfAccp As Double = 0.5
        Dim PnM_Dispo As Integer = 45
        'Valeur reserver de la journée en intensité
        Dim Reservoir, RInstensity As Integer
        Dim HalfMustPass As Boolean
        Dim ReservoirStarted As Boolean
        'Compteur et facteurs d'efficacité
        Dim ReservoirCompteB, MresP, LiveP, NtoL As Integer
        'Basé sur 24 norm hour => 2 hour matrix/access period
        Dim LiveVPeriod(0), MresVPeriod(0) As Integer
        Dim ComputeArray(), ComputeArray2() As Integer
        Dim l, l2, CompteurA, CompteurB, COUNTERD1, ComputeCounter, CurrentAdaptBis, Correction As Integer
        Dim QResM, CompleteArrayNumber As Integer
        'Information dans la lecture du matrix
        Dim theCommand As String
        Dim CurrentAdaptive As Integer
        Dim theCommand_1 As OleDbCommand
        Dim Reader_1 As OleDbDataReader
        Dim StarTime As DateTime = Now
        HalfMustPass = False
        'Condition de travail: Matrix plus grand que 3 mois (calcul POSSIBLE)
        Dim FromDate As Long = Tools.DateConv.DATENum(DateAdd(DateInterval.Month, -2, Now))
        '***************************************************************
        '*** Mise en place de la grille de calcul => Chaque heure   MARKER 1
        '***************************************************************
        For HCounter As Integer = HDebut To HFin
            '***  Commencement par les minutes

            For MnCounter = 0 To 59 Step 1
                theCommand = "SELECT * FROM ADAPTIVE_VALUES"
                theCommand = theCommand & " WHERE ADay=" & TheDay & " AND AHOUR=" & HCounter
                theCommand = theCommand & " AND AMINUTE=" & MnCounter

                '           *** Lecture de la ligne adaptive_values de value
                aConx.ConnectionString = Memory.Access.ConnectionString
                aConx.Open()
                theCommand_1 = aConx.CreateCommand
                theCommand_1.CommandText = theCommand
                Reader_1 = theCommand_1.ExecuteReader
                While Reader_1.Read
                    CurrentAdaptive = Reader_1.Item("ADAPTIVE")
                    ' ACCUITE sets the acceptance share: 0 gives 0.333, 1 gives 0.667 and 2 gives
                    ' 1.0. With no matching row, both values stay as they were for the previous
                    ' minute.
                    MinPerfAccp = 0.5 + (CInt(Reader_1.Item("ACCUITE")) * 10 / 10 - 0.5) / 3
                End While
                Reader_1.Close()
                theCommand_1.Dispose()
                aConx.Close()
                '*** Remise à zéro des matrices
                ReDim MresVPeriod(0)
                ReDim LiveVPeriod(0)
                MresVPeriod(0) = 0
                LiveVPeriod(0) = 0
                'Compteur des array
                ReservoirCompteB = -1
                NtoL = -1
                '           *** Lecture du Calendrier

                theCommand = "SELECT * FROM MATRIX WHERE NDATE>=" & FromDate

                'The reservoir value is reset each time
                '           *** Lecture du Calendrier du Jour du matrix
                theCommand = theCommand & " ORDER BY MATRIX.NDATE, MATRIX.ADay, MATRIX.AHour"
                aConx.ConnectionString = Memory.Access.ConnectionString
                aConx.Open()
                theCommand_1 = aConx.CreateCommand
                theCommand_1.CommandText = theCommand
                Reader_1 = theCommand_1.ExecuteReader
                If Reader_1.HasRows Then
                    '                   *** Accumulation et recherche de trou
                    While Reader_1.Read

                        ' Only rows for the requested day and hour start a sample. Each such row
                        ' gives one sample unless it is dropped.
                        If CInt(Reader_1.Item("ADAY")) = TheDay And CInt(Reader_1.Item("AHOUR")) = HCounter Then
                            '                           *** Accumulation tous les jours

                            '   Premier dans la série de temps découverte et incrémantion x2 TResp
                            ReservoirCompteB += 1
                            'Completion pour la minute
                            Dim Mn2D As Integer
                            Mn2D = MnCounter
                            ReservoirStarted = False
                            '** compteur couramment pour le li
                            RInstensity = 0
                            'Minutes présentent dans un intervalle d'adaptibilité
                            Reservoir = 0
                            '** Periode de descente prochaine
                            '***************************************************************
                            '*** Mise en place de la grille de calcul => Chaque heure MARKER 2
                            '***************************************************************
                            For l = Mn2D To Mn2D + CurrentAdaptive - 1
                                '       *** Minute checking with the time
                                If Mn2D > 59 Then
                                    Mn2D = 0
                                    ' Past column M59 the walk goes on into the next MATRIX row.
                                    ' This advances the same reader as the outer While, so that
                                    ' row is not examined again as a start row. Running out of
                                    ' rows drops the sample. An idle run begun on the row left
                                    ' behind keeps its start column, now counted from this row.
                                    MresP -= 60
                                    If Reader_1.Read = False Then
                                        HalfMustPass = True
                                    End If
                                End If
                                If HalfMustPass = False Then
                                    'Test DBNull, Mark it and pass to bypass the read if is null
                                    '**************************************************************
                                    If IsDBNull(Reader_1.Item("M" & Mn2D)) = False Then
                                        'Compensation as Zero for the adaptive time which means not in priority and 6 min escape to the windows
                                        If CLng(Reader_1.Item("M" & Mn2D)) <= 0 Then
                                            Reservoir += 1
                                            ' LiveP and MresP keep the start of the current idle
                                            ' run, and the second pass starts from there.
                                            If ReservoirStarted = False Then
                                                LiveP = l
                                                MresP = Mn2D
                                            End If
                                            ReservoirStarted = True
                                            'No cumul after available max value
                                            If Reservoir >= PnM_Dispo Then
                                                Reservoir += CurrentAdaptive - (l - MnCounter)
                                                Exit For
                                            End If
                                        Else
                                            Reservoir = 0
                                            ReservoirStarted = False
                                        End If
                                    Else
                                        ' A null cell ends the walk and drops the sample.
                                        HalfMustPass = True
                                        Exit For
                                    End If
                                Else
                                    '       *** MUST EXIT AND Time value is filled, continue
                                    Exit For
                                End If
                                Mn2D += 1
                            Next
                            'Réservoir unbalanced
                            If HalfMustPass Then
                                ' A dropped sample gives back its slot, so MresVPeriod holds only
                                ' complete measurements.
                                ReservoirCompteB -= 1
                            Else
                                'Reservoir settlement
                                ReDim Preserve MresVPeriod(ReservoirCompteB)
                                MresVPeriod(ReservoirCompteB) = Reservoir
                                Reservoir = 0
                            End If
                            'Time for the next period calculation...

                            If ReservoirStarted = True Then
                                ' After an idle run, the second pass restarts at that run's first
                                ' column, below 0 when the run began on a row the walk has left.
                                ' Otherwise it continues from where the walk stopped.
                                Mn2D = MresP
                            Else
                                LiveP = l
                                Mn2D = Mn2D
                            End If

                            'Going on for the next step
                            '*** Cherche le Nber de minutes dispo et nec de la period (45 mnutes régulieres)
                            'Def Nber de temps interne minuutes de disponiblilité avant et à partir dans la période
                            'Internal limiter for the Calcul
                            NtoL += 1

                            RInstensity = 0
                            Reservoir = 0
                            If HalfMustPass = False Then
                                '***  Commencement par les minutes

                                For l2 = LiveP To LiveP + PnM_Dispo - 1

                                    If Mn2D > 59 Then
                                        Mn2D = 0
                                        If Reader_1.Read = False Then
                                            HalfMustPass = True
                                        End If
                                    End If
                                    If HalfMustPass = False Then

                                        'Test DBNull, Mark it and pass to bypass the read if is null
                                        '**************************************************************
                                        ' Columns below 0 lie on the row left behind, which the first
                                        ' walk found idle. Reservoir counts the idle minutes so far.
                                        If Mn2D < 0 OrElse IsDBNull(Reader_1.Item("M" & Mn2D)) = False Then
                                            If Mn2D < 0 OrElse CLng(Reader_1.Item("M" & Mn2D)) <= 0 Then
                                                RInstensity = 0
                                                Reservoir = l2 - LiveP + 1
                                            Else
                                                RInstensity = l2
                                                'Stop the test for dispo
                                                Exit For
                                            End If

                                        Else
                                            HalfMustPass = True
                                            Exit For
                                        End If
                                    Else
                                        '       *** EXIT HERE, THE HOUR VALUE IS FILLED
                                        Exit For
                                    End If
                                    Mn2D += 1
                                Next
                            End If
                            'Reservoir settlement
                            If HalfMustPass Then
                                ' A dropped sample also gives back its LiveVPeriod slot.
                                NtoL -= 1
                            Else
                                ReDim Preserve LiveVPeriod(NtoL)
                                LiveVPeriod(NtoL) = Reservoir

                                'En cas de passage à la partie complémentaire
                                RInstensity = 0
                            End If
                            'Recommencement, pas codé => triche
                            '           *** End of main loop
                            HalfMustPass = False
                        End If
                    End While

                End If
                Reader_1.Close()
                theCommand_1.Dispose()
                aConx.Close()
                '***************************************************************
                '*** Data Treatment  MARKER 3
                '***************************************************************
                ReDim ComputeArray(-1)
                CompteurB = 0

                ' Each sample goes in once, the five samples before the last go in twice, and the
                ' last goes in three times, so the most recent days weigh more. With
                ' ReservoirCompteB = 9 the ten samples become 17 entries and QResM ends at 16, the
                ' last index.
                For CompteurA = 0 To ReservoirCompteB
                    ReDim Preserve ComputeArray(CompteurA + CompteurB)
                    ComputeArray(CompteurA + CompteurB) = MresVPeriod(CompteurA)
                    If CompteurA < ReservoirCompteB And CompteurA >= ReservoirCompteB - 5 Then
                        CompteurB += 1
                        ReDim Preserve ComputeArray(CompteurA + CompteurB)
                        ComputeArray(CompteurA + CompteurB) = MresVPeriod(CompteurA)
                    End If
                    If CompteurA = ReservoirCompteB Then
                        CompteurB += 1
                        ReDim Preserve ComputeArray(CompteurA + CompteurB)
                        ComputeArray(CompteurA + CompteurB) = MresVPeriod(CompteurA)
                        CompteurB += 1
                        ReDim Preserve ComputeArray(CompteurA + CompteurB)
                        ComputeArray(CompteurA + CompteurB) = MresVPeriod(CompteurA)
                    End If
                Next
                'Transfert du nombre total de minutes restantes
                'une période fixe du réservoir
                QResM = ReservoirCompteB + CompteurB
                '*** LiveP DECOMPTE
                ReDim ComputeArray2(-1)
                CompteurB = 0

                For CompteurA = 0 To NtoL
                    ReDim Preserve ComputeArray2(CompteurA + CompteurB)
                    ComputeArray2(CompteurA + CompteurB) = LiveVPeriod(CompteurA)
                    If CompteurA < NtoL And CompteurA >= NtoL - 5 Then
                        CompteurB += 1
                        ReDim Preserve ComputeArray2(CompteurA + CompteurB)
                        ComputeArray2(CompteurA + CompteurB) = LiveVPeriod(CompteurA)
                    End If
                    If CompteurA = NtoL Then
                        CompteurB += 1
                        ReDim Preserve ComputeArray2(CompteurA + CompteurB)
                        ComputeArray2(CompteurA + CompteurB) = LiveVPeriod(CompteurA)
                        CompteurB += 1
                        ReDim Preserve ComputeArray2(CompteurA + CompteurB)
                        ComputeArray2(CompteurA + CompteurB) = LiveVPeriod(CompteurA)
                    End If
                Next

                'Transfert du nombre total de minutes restantes
                CompleteArrayNumber = NtoL + CompteurB

                '   *** Complement du reservoir ???
                For ComputeCounter = 0 To CurrentAdaptive - 1
                    CurrentAdaptBis = 0
                    ' Each pass takes one minute off every entry, so on pass k the count holds the
                    ' entries whose idle stretch was at least k + 1 minutes.
                    For COUNTERD1 = 0 To QResM
                        ComputeArray(COUNTERD1) -= 1
                        If ComputeArray(COUNTERD1) >= 0 Then CurrentAdaptBis += 1
                    Next
                    ' Stops at the first pass where that share drops under MinPerfAccp, and
                    ' ComputeCounter keeps that pass number. If no pass drops, the For ends with
                    ' ComputeCounter equal to CurrentAdaptive.
                    If CurrentAdaptBis / (QResM + 1) < MinPerfAccp Then GoTo aMarkerC
                Next
aMarkerC:
                ' Correction is the number of minutes taken off ADAPTIVE. It lies between 0 and
                ' CurrentAdaptive.
                Correction = ComputeCounter
                CurrentAdaptBis = 0
                'Minimun Acceance
                For COUNTERD1 = 0 To CompleteArrayNumber
                    If ComputeArray2(COUNTERD1) >= PnM_Dispo Then CurrentAdaptBis += 1
                Next
                ' The correction is written only when enough samples show an idle stretch of at
                ' least PnM_Dispo minutes. Otherwise the minute is written with a zero correction.
                ' Either way, every minute of the block is rewritten and CHAOS_CORRECTION is set
                ' to 0.
                If CurrentAdaptBis / (CompleteArrayNumber + 1) > MinPerfAccp Then
                    ' CORRECTION is stored as a negative number, and ADAPTIVE_CORRIGEE is ADAPTIVE
                    ' minus Correction. For example, ADAPTIVE 20 with Correction 6 stores -6 and
                    ' 14.
                    theCommand = "UPDATE ADAPTIVE_VALUES SET CORRECTION =" & -Correction & ", CHAOS_CORRECTION=" & 0 & ", ADAPTIVE_CORRIGEE=ADAPTIVE-" & Correction
                    theCommand = theCommand & " where ADay =" & TheDay & " and AHour=" & HCounter & " and Aminute=" & MnCounter

                    aConx.ConnectionString = Memory.Access.ConnectionString
                    aConx.Open()
                    theCommand_1 = aConx.CreateCommand
                    theCommand_1.CommandText = theCommand
                    theCommand_1.ExecuteNonQuery()
                    theCommand_1.Dispose()
                    aConx.Close()

                Else
                    theCommand = "UPDATE ADAPTIVE_VALUES SET CORRECTION =" & 0 & ", CHAOS_CORRECTION=" & 0 & ", ADAPTIVE_CORRIGEE=ADAPTIVE"
                    theCommand = theCommand & " where ADay =" & TheDay & " and AHour=" & HCounter & " and Aminute=" & MnCounter

                    aConx.ConnectionString = Memory.Access.ConnectionString
                    aConx.Open()
                    theCommand_1 = aConx.CreateCommand
                    theCommand_1.CommandText = theCommand
                    theCommand_1.ExecuteNonQuery()
                    theCommand_1.Dispose()
                    aConx.Close()
                End If
            Next
            '**** End of the Hour scan in the TODAY TABLE

        Next
        '****** Conclusion
        'Finish the loop
        '   *** End of the ReadMatrix Loop
        '
        '   *** End of the Data readpir_1 and conection
        'It´s over the option here could be passed from the beginning
        'of the Adaptive Value calendar, used as student or genral population
        '
        If Protocol.FromApplication.Debugmode Then
            ' Elapsed time is counted in whole seconds.
            Diagnostics.Debug.Write("Computation Jour: " & TheDay & ", HDebut: " & HDebut & ", HFin: " & HFin & ", Time Elapsed: " & DateDiff(DateInterval.Second, StarTime, Now) & vbNewLine)
        End If
    End Sub


End Class
End Namespace
