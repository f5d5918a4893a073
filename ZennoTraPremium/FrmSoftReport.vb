Imports System.Data.OleDb

''' <summary>
''' Window listing the programs WSPROCESS knows, with the average load measured for each, and a
''' button that opens FrmPolicy.
''' </summary>
Public Class FrmSoftReport

    ''' <summary>
    ''' Lists every program PROCESS_LOG has recorded, with the load CPU_USAGE measured while it was
    ''' the active one.
    ''' </summary>
    Private Sub LoadReport()
        Dim DB_CN As New OleDbConnection
        Dim DB_CMD As OleDbCommand
        Dim DB_RD As OleDbDataReader
        Dim LItem As ListViewItem

        LVSoft.Items.Clear()

        DB_CN.ConnectionString = WSCore.Brain.Memory.Access.ConnectionString
        DB_CN.Open()
        DB_CMD = DB_CN.CreateCommand
        ' The columns come back in the order the sub-items are added below: name, average load,
        ' measure count, first seen, path. AVGLOAD is SUMLOAD divided by NBMeasures, as CPU_USAGE
        ' writes it, so a program never measured keeps a null and shows an empty cell.
        DB_CMD.CommandText = "SELECT PROCESSNAME, AVGLOAD, NBMEASURES, FIRSTDETECTED, PROCESSPATH FROM WSPROCESS ORDER BY PROCESSNAME"
        DB_RD = DB_CMD.ExecuteReader

        Do While DB_RD.Read
            ' Concatenating with "" turns a DBNull into an empty string.
            LItem = New ListViewItem(CStr("" & DB_RD("PROCESSNAME")))
            If IsDBNull(DB_RD("AVGLOAD")) Then
                LItem.SubItems.Add("")
            Else
                ' Two decimals, so 12.345 is shown as 12.35 %.
                LItem.SubItems.Add(String.Format("{0:n2} %", CDbl(DB_RD("AVGLOAD"))))
            End If
            LItem.SubItems.Add("" & DB_RD("NBMEASURES"))
            LItem.SubItems.Add("" & DB_RD("FIRSTDETECTED"))
            ' Only a null or empty path shows the unknown-program text. The "Process access
            ' denied" text that PROCESS_LOG stores is shown as it is.
            If ("" & DB_RD("PROCESSPATH")) = "" Then
                LItem.SubItems.Add(RM.GetString("FrmSoftReport_UnknownProgram"))
            Else
                LItem.SubItems.Add(CStr(DB_RD("PROCESSPATH")))
            End If
            LVSoft.Items.Add(LItem)
        Loop

        DB_RD.Close()
        DB_CMD.Dispose()
        DB_CN.Close()
    End Sub

    Private Sub FrmSoftReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        LoadReport()
    End Sub

    Private Sub BTPolicy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTPolicy.Click
        Dim FPolicy As New FrmPolicy
        ' ShowDialog blocks until FrmPolicy closes.
        FPolicy.ShowDialog()
        FPolicy = Nothing
    End Sub

    Private Sub BTClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTClose.Click
        Me.Close()
    End Sub

End Class
