Imports System.Data.OleDb
Public Class FrmGActivity
    Private Sub dataGridView1_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridView1.CellFormatting

        Dim cell As DataGridViewCell = DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex)
        ' The column index is shown as the minute, which holds only while C0 to C59 are the only
        ' columns.
        cell.ToolTipText = (GlobVAR.RM.GetString("FrmDactivity_Minute")) & " " & e.ColumnIndex

    End Sub
   
    Private Sub FrmGActivity_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Column As System.Windows.Forms.DataGridViewButtonColumn
        'Add Columns
        For i As Integer = 0 To 59
            Column = New System.Windows.Forms.DataGridViewButtonColumn
            Column.FlatStyle = FlatStyle.Flat
            Column.Name = "C" & i
            Column.Width() = 12
            ' On the column, not its cell template, as in FrmDactivity (Mono shares a template's style).
            Column.DefaultCellStyle.BackColor() = Color.Red
            Me.DataGridView1.Columns.Add(Column)
        Next
        'Add the hour rows
        DataGridView1.Rows.Add(24)
        DataGridView1.RowHeadersWidth() = 40
        'Remove  the first  tempo  Column
        Try
            ' Tempo must go so that the column index equals the minute. Cells(i) and the tooltip
            ' both rely on this.
            DataGridView1.Columns.Remove("Tempo")
        Catch
        End Try

        'Set Tempo
        For i As Integer = 0 To 23
            DataGridView1.Rows(i).HeaderCell.Value = i & "H"
            DataGridView1.Rows(i).Height = 15
        Next
        'Remove  the first  tempo  Column
        Try
            DataGridView1.Columns.Remove("Tempo")
        Catch
        End Try
        'Day
        CBDay.SelectedIndex = 0

    End Sub
    Private Sub DoRefresh()
        Dim index As Integer
        Dim Coloretto As Color
        Dim cn As OleDbConnection
        Dim ASQL As String
        Dim acm As OleDbCommand
        Dim Ard As OleDbDataReader

        cn = New OleDbConnection
        Cursor = Cursors.WaitCursor
        cn.ConnectionString = WSCore.Brain.Memory.Access.ConnectionString
        ' A query that fails still closes the connection and gives the cursor back.
        Try
            For ah As Integer = 0 To 23
                ' The connection is opened and closed once per hour row, 24 times per refresh.
                cn.Open()
                acm = cn.CreateCommand

                ' ADAY is 1-based: the first CBDay item (index 0) queries ADAY = 1.
                ASQL = "SELECT * FROM AVGMATRIX11 WHERE ADAY = " & (CBDay.SelectedIndex + 1) & " and AHour = " & ah
                acm.CommandText = ASQL
                Ard = acm.ExecuteReader
                If Ard.HasRows Then
                    ' If an hour has several rows, each row repaints all 60 cells, so the last row
                    ' read wins.
                    Do While Ard.Read = True

                        For i As Integer = 0 To 59
                            If Not IsDBNull(Ard.Item("M" & i)) Then
                                ' Thresholds: Red at or below -0.75, Orange below -0.5, Yellow below
                                ' 0, YellowGreen below 0.25, LightGreen otherwise. For example, -0.6
                                ' is Orange and 0.25 is LightGreen.
                                If (CDbl((Ard.Item("M" & i))) > -0.75) Then
                                    If (CDbl((Ard.Item("M" & i))) < -0.5) Then
                                        Coloretto = Color.Orange
                                    Else
                                        If (CDbl((Ard.Item("M" & i))) < 0.0) Then
                                            Coloretto = Color.Yellow
                                        Else
                                            If (CDbl((Ard.Item("M" & i))) < 0.25) Then
                                                Coloretto = Color.YellowGreen
                                            Else
                                                Coloretto = Color.LightGreen
                                            End If

                                        End If
                                    End If

                                Else
                                    Coloretto = Color.Red
                                End If

                            Else

                                ' A null minute value is coloured the same as a very low one.
                                Coloretto = Color.Red

                            End If
                            DataGridView1.Rows(ah).Cells(i).Style.BackColor = Coloretto
                        Next
                    Loop

                Else
                    ' With no row for this hour, the whole hour row is shown red.
                    For i As Integer = 0 To 59

                        Coloretto = Color.Red
                        DataGridView1.Rows(ah).Cells(i).Style.BackColor = Coloretto

                    Next
                End If
                Ard.Close()
                acm.Dispose()
                cn.Close()
            Next
            ' Clearing the selection stops a highlighted cell from hiding its colour.
            DataGridView1.ClearSelection()
        Finally
            cn.Close()
            Cursor = Cursors.Default
        End Try
    End Sub

  
    Private Sub CBDay_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBDay.SelectedIndexChanged
        DoRefresh()
    End Sub

    Private Sub CBTClose_ClickButtonArea(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles CBTClose.ClickButtonArea
        Close()
    End Sub

    Private Sub CBTRefresh_ClickButtonArea(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles CBTRefresh.ClickButtonArea
        DoRefresh()
    End Sub
End Class
