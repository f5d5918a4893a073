Imports System.Data.OleDb
Imports System.Management

Imports WSCore
Public Class FrmPolicy

#Region "Liste app"
    Private Sub LoadAPP()

        Dim TItem As GlobVAR.ItemdataST
        Dim Processes() As Process

        Lstview.Items.Clear()

        Processes = Process.GetProcesses

        For idxA As Integer = 0 To Processes.Length - 1
            ' Only processes with a main window title are listed; background processes without a
            ' visible window are skipped.
            If Processes(idxA).MainWindowTitle = "" Then Continue For
            Try

                ' The item ID is the process name, not the Id, so a limit applies to every
                ' instance of that program. The text shows Id, name and title, for example "1234 -
                ' notepad - notes.txt".
                TItem = New GlobVAR.ItemdataST(Processes(idxA).ProcessName, Processes(idxA).Id & " - " & Processes(idxA).ProcessName & " - " & Processes(idxA).MainWindowTitle)
                Lstview.Items.Add(TItem)

            Catch ex As Exception
                MsgBox(Processes(idxA).ProcessName & " " & ex.Message)
            End Try

        Next


    End Sub

#End Region
#Region "Liste policy"
    Private Sub LoadPolicy()
        '########
        '#Charge la liste des policy depuis la base
        '########

        Dim TItem As GlobVAR.ItemdataST

        Dim DB_CN As New OleDb.OleDbConnection
        Dim DB_CMD As OleDb.OleDbCommand
        Dim DB_RD As OleDb.OleDbDataReader
        Dim Tstring As String

        DB_CN.ConnectionString = WSCore.Brain.Memory.Access.ConnectionString
        DB_CN.Open()
        DB_CMD = DB_CN.CreateCommand
        DB_CMD.CommandText = "SELECT * FROM APP_POLICY"
        DB_RD = DB_CMD.ExecuteReader


        LstPolicy.Items.Clear()
        Do While DB_RD.Read
            ' A stored TimeEX of 0 is shown as "no duration"; any other value is shown in minutes,
            ' for example 30 gives "notepad - 30 mn".
            If CType(DB_RD("TimeEX"), Long) = 0 Then
                Tstring = GlobVAR.RM.GetString("FrmPolicy_NoDuration")
            Else
                Tstring = CType(DB_RD("TimeEX"), Long) & " mn"
            End If
            ' The ID holds Processname, which is the key the remove button deletes by.
            TItem = New GlobVAR.ItemdataST(CType(DB_RD("Processname"), String) _
                                       , CType(DB_RD("Processname"), String) & " - " & Tstring)

            LstPolicy.Items.Add(TItem)

        Loop
        DB_CMD.Dispose()
        DB_CN.Close()

    End Sub
#End Region

#Region "Bouton rafra"
    Private Sub DoRefresh()

        LoadAPP()
        LoadPolicy()

    End Sub
#End Region

#Region "Chargement"
    Private Sub FrmPolicy_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        DoRefresh()
    End Sub
#End Region

#Region "ferme"
    Private Sub CBTClose_ClickButtonArea(ByVal Sender As Object, ByVal e As System.EventArgs) Handles CBTClose.ClickButtonArea


        Me.Close()
    End Sub
#End Region

#Region "Rafraisir"
    Private Sub CBTRefresh_ClickButtonArea(ByVal Sender As Object, ByVal e As System.EventArgs) Handles CBTRefresh.ClickButtonArea


        DoRefresh()

    End Sub
#End Region

#Region "Supprime de la policy"
    Private Sub CBTRemove_ClickButtonArea(ByVal Sender As Object, ByVal e As System.EventArgs) Handles CBTRemove.ClickButtonArea


        Dim DB_CN As New OleDb.OleDbConnection
        Dim DB_CMD As OleDb.OleDbCommand
        Dim Tstring As String
        Dim Tkey As String
        ' With nothing selected, nothing is deleted.
        If LstPolicy.SelectedIndex = -1 Then Exit Sub
        Dim selObj As GlobVAR.ItemdataST = DirectCast(LstPolicy.SelectedItem, GlobVAR.ItemdataST)

        Tkey = selObj.ID

        Tstring = "DELETE * FROM APP_POLICY"
        Tstring &= " WHERE Processname=?"

        DB_CN.ConnectionString = WSCore.Brain.Memory.Access.ConnectionString
        DB_CN.Open()

        DB_CMD = DB_CN.CreateCommand
        DB_CMD.CommandText = Tstring
        ' OleDb matches parameters to the ? placeholders by position, not by name, so the
        ' parameter order must follow the placeholders.
        DB_CMD.Parameters.AddWithValue("@Processname", Tkey)
        DB_CMD.ExecuteNonQuery()

        DB_CMD.Dispose()
        DB_CN.Close()

        DoRefresh()

    End Sub
#End Region

#Region "Ajoute la policy"
    Private Sub CBTAdd_ClickButtonArea(ByVal Sender As Object, ByVal e As System.EventArgs) Handles CBTAdd.ClickButtonArea


        Dim DB_CN As New OleDb.OleDbConnection
        Dim DB_CMD As OleDb.OleDbCommand
        Dim DB_RD As OleDb.OleDbDataReader
        Dim Tstring As String
        Dim Tkey As String
        If Not Lstview.SelectedIndex = -1 Then
            Dim selObj As GlobVAR.ItemdataST = DirectCast(Lstview.SelectedItem, GlobVAR.ItemdataST)
            Tkey = selObj.ID


            ' verif si déjà en base
            Tstring = "SELECT Processname FROM APP_POLICY"
            Tstring &= " WHERE Processname=?"

            DB_CN.ConnectionString = WSCore.Brain.Memory.Access.ConnectionString
            DB_CN.Open()

            DB_CMD = DB_CN.CreateCommand
            DB_CMD.CommandText = Tstring
            DB_CMD.Parameters.AddWithValue("@Processname", Tkey)
            DB_RD = DB_CMD.ExecuteReader
            ' A program that already has a limit stops here, before the follow-up dialog opens.
            If DB_RD.HasRows Then
                GlobVAR.MSGBQuestionST = GlobVAR.RM.GetString("FrmPolicy_ProcessExist")
                DB_CMD.Dispose()
                DB_CN.Close()
                Exit Sub
            End If

            DB_CMD.Dispose()
            DB_CN.Close()

            Dim LForm2 As New FrmQuestionType1
            LForm2.Procname = Tkey
            ' ShowDialog blocks until the follow-up dialog closes, so the refresh below sees
            ' whatever that dialog stored.
            LForm2.ShowDialog()
            LForm2 = Nothing

            DoRefresh()

        End If

    End Sub
#End Region

End Class
