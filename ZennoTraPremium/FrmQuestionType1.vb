Imports System.Data.OleDb

Public Class FrmQuestionType1

    Private _Procname As String = ""

    ''' <summary>
    ''' The process name FrmPolicy asks about; it is the key of the APP_POLICY row.
    ''' </summary>
    Public Property Procname() As String
        Get
            Return _Procname
        End Get
        Set(ByVal value As String)
            _Procname = value
        End Set
    End Property

    Private Sub FrmQuestionType1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        LabelQuestion.Text = "How many idle minutes may " & _Procname & " run before they count as waste?"
    End Sub

    ''' <summary>
    ''' Stores the limit with the program's IDWSP, the id APP_LOG records for it. A program
    ''' PROCESS_LOG has not recorded yet gets 0, which no logged minute carries.
    ''' </summary>
    Private Sub BTOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTOk.Click
        Dim DB_CN As New OleDbConnection
        Dim DB_CMD As OleDbCommand
        Dim DB_RD As OleDbDataReader
        Dim IDWSP As Long = 0

        DB_CN.ConnectionString = WSCore.Brain.Memory.Access.ConnectionString
        DB_CN.Open()

        DB_CMD = DB_CN.CreateCommand
        DB_CMD.CommandText = "SELECT IDWSP FROM WSPROCESS WHERE PROCESSNAME=?"
        DB_CMD.Parameters.AddWithValue("@PROCESSNAME", _Procname)
        DB_RD = DB_CMD.ExecuteReader
        If DB_RD.Read Then
            IDWSP = CLng(DB_RD("IDWSP"))
        End If
        DB_RD.Close()
        DB_CMD.Dispose()

        DB_CMD = DB_CN.CreateCommand
        DB_CMD.CommandText = "INSERT INTO APP_POLICY (Processname, TimeEx, IDWSP) VALUES (?, ?, ?)"
        ' OleDb binds the ? placeholders by position.
        DB_CMD.Parameters.AddWithValue("@Processname", _Procname)
        DB_CMD.Parameters.AddWithValue("@TimeEx", CLng(NUDTimeEx.Value))
        DB_CMD.Parameters.AddWithValue("@IDWSP", IDWSP)
        DB_CMD.ExecuteNonQuery()
        DB_CMD.Dispose()
        DB_CN.Close()

        Me.Close()
    End Sub

    Private Sub BTCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTCancel.Click
        Me.Close()
    End Sub

End Class
