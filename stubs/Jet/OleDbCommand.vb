' Stand-in for the Jet OLE DB provider, which Mono lacks: commands run on SQLite after JetSql turns the Jet dialect into SQLite's.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    ' Values bound by position to the ? marks, as OleDb does; the names are not used.
    Friend Class OleDbParameterCollection
        Friend ReadOnly Values As New List(Of Object)

        ''' <summary>
        ''' Unlike System.Data.OleDb, which returns the new OleDbParameter, this stub returns
        ''' nothing and keeps only the value.
        ''' </summary>
        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            Values.Add(value)
        End Sub
    End Class

    Friend Class OleDbCommand
        Implements IDisposable

        Private ReadOnly _connection As OleDbConnection
        Public Property CommandText As String
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Friend Sub New(ByVal connection As OleDbConnection)
            _connection = connection
        End Sub

        ' The SQLite command for CommandText; an external database it names is attached as jet_ext.
        Private Function Prepare(ByRef attached As Boolean) As SqliteCommand
            Dim statement As JetStatement = JetSql.Translate(CommandText, _connection)
            If statement.AttachPath IsNot Nothing Then
                Using attach As New SqliteCommand("ATTACH DATABASE ? AS jet_ext", _connection.Sqlite)
                    attach.Parameters.Add(New SqliteParameter With {.Value = statement.AttachPath})
                    attach.ExecuteNonQuery()
                End Using
                attached = True
            End If
            Dim cmd As New SqliteCommand(statement.Text, _connection.Sqlite)
            For Each value As Object In Parameters.Values
                cmd.Parameters.Add(New SqliteParameter With {.Value = If(value Is Nothing, DBNull.Value, value)})
            Next
            Return cmd
        End Function

        Private Sub Detach(ByVal attached As Boolean)
            If Not attached Then Return
            Using detachCmd As New SqliteCommand("DETACH DATABASE jet_ext", _connection.Sqlite)
                detachCmd.ExecuteNonQuery()
            End Using
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Dim attached As Boolean
            _connection.BufferReaders()
            Try
                Using cmd As SqliteCommand = Prepare(attached)
                    Return cmd.ExecuteNonQuery()
                End Using
            Finally
                Detach(attached)
            End Try
        End Function

        Public Function ExecuteScalar() As Object
            Dim attached As Boolean
            _connection.BufferReaders()
            Try
                Using cmd As SqliteCommand = Prepare(attached)
                    Return cmd.ExecuteScalar()
                End Using
            Finally
                Detach(attached)
            End Try
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Dim cmd As SqliteCommand = Prepare(False)
            Return New OleDbDataReader(_connection, cmd)
        End Function

        ''' <summary>
        ''' Empty in this stub, whereas OleDbCommand releases its provider resources on Dispose;
        ''' here the Execute methods and the reader dispose the SQLite commands.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
