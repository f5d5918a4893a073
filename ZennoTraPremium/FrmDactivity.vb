Imports System.Data.OleDb
Imports WSCore

Public Class FrmDactivity


    Private Sub FrmDactivity_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ColCount As Integer
        ' One button column per minute, C0 to C59; with 24 rows this gives one cell per minute of
        ' the day.
        For ColCount = 0 To 59
            Dim Column As New DataGridViewButtonColumn()
            Column.FlatStyle = FlatStyle.Flat
            Column.Name = "C" & ColCount
            Column.Width = 12
            ' On the column, not its cell template: under Mono the cells cloned from a template share
            ' its one style, so painting one cell would paint the whole column.
            Column.DefaultCellStyle.BackColor = Color.Red
            DataGridView1.Columns.Add(Column)
        Next
        DataGridView1.Rows.Add(24)
        DataGridView1.RowHeadersWidth = 40
        Try
            ' Tempo is column 0 until it is removed, so it must go before the grid is painted;
            ' only then do cell index and minute match, with C0 at index 0. The empty Catch
            ' ignores the case where it is already gone.
            DataGridView1.Columns.Remove("Tempo")
        Catch
        End Try
        For RowCount = 0 To 23
            DataGridView1.Rows(RowCount).HeaderCell.Value() = RowCount & "H"
            DataGridView1.Rows(RowCount).Height = 15
        Next
        Try
            DataGridView1.Columns.Remove("Tempo")
        Catch
        End Try
        Call DoRefresh()
    End Sub
    Private Sub DoRefresh()
        Dim CustomColor As System.Drawing.Color
        Dim Counter, RH As Integer
        Dim Query As String
        Dim tdate As Date
        Dim MyConnection As New OleDbConnection
        Dim MyCommand As OleDbCommand
        Dim MyDataReader As OleDbDataReader
        Me.Cursor = Cursors.WaitCursor
        MyConnection.ConnectionString = Brain.Memory.Access.ConnectionString
        For RH = 0 To 23
            ' The connection is opened and closed once per hour, so it must be closed before the
            ' next Open.
            MyConnection.Open()
            MyCommand = MyConnection.CreateCommand
            tdate = DTPick.Value()
            Query = "SELECT * FROM MATRIX WHERE NDATE = ? and AHour = ?"
            MyCommand.CommandText() = Query
            ' OLE DB binds ? placeholders by position and ignores parameter names, so these must
            ' be added in the same order as in the query.
            MyCommand.Parameters.AddWithValue("@NDATE", Tools.DateConv.DATENum(tdate))
            MyCommand.Parameters.AddWithValue("@AHour", RH)
            MyDataReader = MyCommand.ExecuteReader()
            If MyDataReader.HasRows Then
                Do While MyDataReader.Read()
                    For Counter = 0 To 59
                        ' A null minute is shown red, like -1; any value other than -1, 0 or 1
                        ' keeps the colour of the previous minute.
                        If IsDBNull(MyDataReader("M" & Counter)) = False Then
                            Select Case CInt(MyDataReader("M" & Counter))
                                Case -1
                                    CustomColor = System.Drawing.Color.Red
                                Case 0
                                    CustomColor = System.Drawing.Color.Orange
                                Case 1
                                    CustomColor = System.Drawing.Color.LightGreen
                            End Select
                        Else
                            CustomColor = System.Drawing.Color.Red
                        End If
                        DataGridView1.Rows(RH).Cells(Counter).Style.BackColor = CustomColor
                    Next
                Loop
            Else
                ' When an hour has no row, the whole row is painted red so colours from the
                ' previous date do not remain.
                For Counter = 0 To 59
                    CustomColor = System.Drawing.Color.Red
                    DataGridView1.Rows(RH).Cells(Counter).Style.BackColor = CustomColor
                Next
            End If
            MyDataReader.Close()
            MyCommand.Dispose()
            MyConnection.Close()
        Next
        ' Clearing the selection keeps the highlight colour from covering a status colour.
        DataGridView1.ClearSelection()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub DTPick_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DTPick.ValueChanged
        Call DoRefresh()
    End Sub

    Private Sub CBTClose_ClickButtonArea(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles CBTClose.ClickButtonArea
        Me.Close()
    End Sub

    Private Sub CBTRefresh_ClickButtonArea(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles CBTRefresh.ClickButtonArea
        Call DoRefresh()
    End Sub
    Public Sub dataGridView1_CellFormatting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridView1.CellFormatting
        Dim myCell As DataGridViewCell = DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex)
        ' The column index is the minute, because Tempo has been removed.
        myCell.ToolTipText = GlobVAR.RM.GetString("FrmDactivity_Minute") & " " & e.ColumnIndex
        myCell = Nothing
    End Sub
End Class
