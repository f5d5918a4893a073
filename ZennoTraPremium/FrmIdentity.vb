Imports System.Data.OleDb

Public Class FrmIdentity

    ''' <summary>
    ''' Stores the name and the serial as typed. Whether they make the program registered is
    ''' decided by CheckVersion, which decrypts the serial with this machine's key.
    ''' </summary>
    Private Sub BTOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTOk.Click
        If TextBoxSerial.Text.Trim = "" Then
            MessageBox.Show(RM.GetString("FrmIdentity_EmptySerial"), "ZennoTra", MessageBoxButtons.OK)
            Exit Sub
        End If

        Dim DB_CN As New OleDbConnection
        Dim DB_CMD As OleDbCommand

        DB_CN.ConnectionString = WSCore.Brain.Memory.Access.ConnectionString
        DB_CN.Open()
        DB_CMD = DB_CN.CreateCommand
        DB_CMD.CommandText = "UPDATE CORTEX SET Registered=?, Registration=?"
        ' OleDb binds the ? placeholders by position.
        DB_CMD.Parameters.AddWithValue("@Registered", TextBoxName.Text.Trim)
        DB_CMD.Parameters.AddWithValue("@Registration", TextBoxSerial.Text.Trim)
        DB_CMD.ExecuteNonQuery()
        DB_CMD.Dispose()
        DB_CN.Close()

        MessageBox.Show(RM.GetString("FrmIdentityThankYou"), "ZennoTra", MessageBoxButtons.OK)
        Me.Close()
    End Sub

    Private Sub BTCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTCancel.Click
        Me.Close()
    End Sub

End Class
