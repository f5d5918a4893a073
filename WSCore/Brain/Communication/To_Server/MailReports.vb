Imports WSCore.Brain.Memory
Imports System.Data.OleDb
Imports WSCore.Tools
Imports WSCore.Tools.Emails

Namespace Brain.Communication.To_Server
Public Class MailReports

    'Envoyer la derniere periode non envoyés
#Region "MAIL ROUTINES"
    ''' <summary>
    ''' Sends MATRIX rows in the window (LastComMatrix, LastComMatrix + PeriodeMatrix days] once
    ''' that window ends on or before LastDateMAt. Example: with period 7 from day D, the window
    ''' goes out once data reaches D+7. The cursor moves past an empty window, or after a
    ''' successful send. Returns True when nothing is due.
    ''' </summary>
    Public Function Transmet_Matrix(ByVal PeriodeMatrix As Byte, ByVal LastComMatrix As Long, ByVal LastDateMAt As Long) As Boolean

        Dim stringData As String = ""
        Dim cnnClients As New OleDb.OleDbConnection
        Dim SQlstring As String
        Dim MailSuccess As Boolean
        Dim ConfigK, ComTo As String
        Dim NewLastComMatrix As Long = DateConv.DATENum(DateAdd(DateInterval.Day, PeriodeMatrix, DateConv.NumDATE(LastComMatrix)))
        If NewLastComMatrix <= LastDateMAt Then
            'C'est OK
         
            SQlstring = "Select * from MATRIX where Ndate > " & LastComMatrix & " and NDate <= " & NewLastComMatrix
            stringData = DBFunctions.QueryToCSV(SQlstring)
            If stringData <> "" Then
                Dim SMTP As New WSComm
                ConfigK = "MATRIX*" & SystemFunctions.GetOrCreateGuid & "*" & LastComMatrix & "*" & NewLastComMatrix
                Dim Coms As New Memory.Communications

                ComTo = Coms.COMToServer : Coms = Nothing
                MailSuccess = SMTP.sendTextEmail(ComTo, ConfigK, stringData)

            End If

            ' An unsuccessful send keeps the cursor, so the same window goes out on a later call.
            If stringData <> "" And Not MailSuccess Then Return False
            SQlstring = "UPDATE CORTEX SET CORTEX.LastComMatrix = " & NewLastComMatrix

            cnnClients.ConnectionString = Access.ConnectionString
            cnnClients.Open()
            Dim cmdclients As OleDbCommand = cnnClients.CreateCommand
            cmdclients.CommandText = SQlstring
            Try
                cmdclients.ExecuteNonQuery()
            Finally
                cmdclients.Dispose()
                cnnClients.Close()
            End Try
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Returns True when no probe is pending. SendProbe is cleared only after a successful send, so
    ''' an unsent probe is tried again on the next call.
    ''' </summary>
    Public Function Transmet_Probe() As Boolean
        Dim stringData As String = ""
        Dim cnnClients As New OleDb.OleDbConnection
        Dim SQlstring As String
        Dim MailSuccess As Boolean, ConfigK As String

        SQlstring = "Select PROBE from CORTEX WHERE SendProbe=true"
        stringData = DBFunctions.QueryToCSV(SQlstring)
        If stringData <> "" Then
            Dim SMTP As New WSComm
            ConfigK = "PROBE*" & SystemFunctions.GetOrCreateGuid & "*" & DateConv.DATENum(Now)
            Dim Coms As New Memory.Communications, ComTo As String
            ComTo = Coms.COMToServer : Coms = Nothing
            MailSuccess = SMTP.sendTextEmail(ComTo, ConfigK, stringData)
            If MailSuccess Then
                SQlstring = "UPDATE CORTEX SET CORTEX.SendProbe = false"

                cnnClients.ConnectionString = Access.ConnectionString
                cnnClients.Open()
                Dim cmdclients As OleDbCommand = cnnClients.CreateCommand
                cmdclients.CommandText = SQlstring
                Try
                    cmdclients.ExecuteNonQuery()
                Finally
                    cmdclients.Dispose()
                    cnnClients.Close()
                End Try
            End If

            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Same window rule as Transmet_Matrix, but the mail goes out even for an empty window, and the
    ''' cursor moves only after a successful send.
    ''' </summary>
    Public Function Transmet_APPLOG(ByVal PeriodeMatrix As Byte, ByVal LastComAPPLOG As Long, ByVal LastDateMAt As Long) As Boolean
        Dim stringData As String = ""
        Dim cnnClients As New OleDb.OleDbConnection
        Dim SQlstring As String
        Dim MailSuccess As Boolean, ConfigK, ComTo As String
        Dim NewLastComAPPLOG As Long = DateConv.DATENum(DateAdd(DateInterval.Day, PeriodeMatrix, DateConv.NumDATE(LastComAPPLOG)))
        If NewLastComAPPLOG <= LastDateMAt Then

            'C'est OK
            SQlstring = "Select * from APP_LOG where Ndate > " & LastComAPPLOG & " and NDate <= " & NewLastComAPPLOG
            stringData = DBFunctions.QueryToCSV(SQlstring)
            Dim SMTP As New WSComm
            ConfigK = "APP_LOG*" & SystemFunctions.GetOrCreateGuid & "*" & LastComAPPLOG & "*" & NewLastComAPPLOG

            Dim Coms As New Memory.Communications
            ComTo = Coms.COMToServer : Coms = Nothing
            MailSuccess = SMTP.sendTextEmail(ComTo, ConfigK, stringData)
            If MailSuccess Then
                SQlstring = "UPDATE CORTEX SET CORTEX.LastComAPPLOG = " & NewLastComAPPLOG
                cnnClients.ConnectionString = Access.ConnectionString
                cnnClients.Open()
                Dim cmdclients As OleDbCommand = cnnClients.CreateCommand
                cmdclients.CommandText = SQlstring
                Try
                    cmdclients.ExecuteNonQuery()
                Finally
                    cmdclients.Dispose()
                    cnnClients.Close()
                End Try
            End If
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Sends rows not yet marked Transdone. After a successful send, every WSPROCESS row is marked
    ''' as transmitted.
    ''' </summary>
    Public Function Transmet_Processes() As Boolean
        Dim stringData As String = ""
        Dim cnnClients As New OleDb.OleDbConnection
        Dim SQlstring As String
        Dim MailSuccess As Boolean

        SQlstring = "Select PROCESSNAME, SUMLOAD, NBMEASURES, AVGLOAD, FIRSTDETECTED, PROCESSPATH from WSPROCESS where Transdone=false"
        stringData = DBFunctions.QueryToCSV(SQlstring)
        If stringData <> "" Then
            Dim SMTP As New WSComm
            Dim ConfigK As String = "WSPROCESS*" & SystemFunctions.GetOrCreateGuid & "*" & DateConv.DATENum(Now)
            Dim Coms As New Memory.Communications, ComTo As String
            ComTo = Coms.COMToServer : Coms = Nothing
            MailSuccess = SMTP.sendTextEmail(ComTo, ConfigK, stringData)
            If MailSuccess Then
                SQlstring = "UPDATE WSPROCESS SET Transdone = True"

                cnnClients.ConnectionString = Access.ConnectionString
                cnnClients.Open()
                Dim cmdclients As OleDbCommand = cnnClients.CreateCommand
                cmdclients.CommandText = SQlstring
                Try
                    cmdclients.ExecuteNonQuery()
                Finally
                    cmdclients.Dispose()
                    cnnClients.Close()
                End Try

            End If


            Return False
        Else
            Return True
        End If

    End Function


#End Region 'Envoi des matrices

End Class
End Namespace
