' Stand-in for the Jet OLE DB provider, which Mono lacks: the database file is SQLite, reached through Mono.Data.Sqlite.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Friend NotInheritable Class OleDbSchemaGuid
        Public Shared ReadOnly Tables As New Guid("c8b52229-5cf3-11ce-ade5-00aa0044773d")
    End Class

    Friend Class OleDbConnection
        Implements IDisposable

        Private _sqlite As SqliteConnection
        Private ReadOnly _readers As New List(Of OleDbDataReader)
        ' Saved queries of the database (table MSysQueries): name -> Jet SQL text.
        Friend SavedQueries As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

        Public Property ConnectionString As String

        Shared Sub New()
            SqliteFunction.RegisterFunction(GetType(JetFirst))
            SqliteFunction.RegisterFunction(GetType(JetLast))
            SqliteFunction.RegisterFunction(GetType(JetStDev))
        End Sub

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        ' "Data Source=C:\...\WSData.mdb" of the Jet connection string, with / for \.
        Private Function DataFile() As String
            ' This splits on every semicolon, takes the first Data Source pair and ignores
            ' Provider, whereas System.Data.OleDb honours quoted values and throws when no
            ' Provider is given.
            For Each part As String In ConnectionString.Split(";"c)
                Dim pair() As String = part.Split(New Char() {"="c}, 2)
                If pair.Length = 2 AndAlso pair(0).Trim().Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then
                    Return pair(1).Trim().Replace("\"c, "/"c)
                End If
            Next
            Throw New ArgumentException("No Data Source in the connection string.")
        End Function

        Public Sub Open()
            If _sqlite IsNot Nothing Then Throw New InvalidOperationException("The connection is already open.")
            ' Readers do not block writers (write-ahead log, as with Jet's page locks); the program's
            ' threads and the updater wait for each other's writes.
            _sqlite = New SqliteConnection("Data Source=" & DataFile() & ";FailIfMissing=True;Journal Mode=WAL;Synchronous=Normal;Default Timeout=30")
            _sqlite.Open()
            Run("PRAGMA busy_timeout=30000")
            SavedQueries.Clear()
            If CLng(Run("SELECT count(*) FROM sqlite_master WHERE name='MSysQueries'")) > 0 Then
                Using cmd As New SqliteCommand("SELECT Name, SQL FROM MSysQueries", _sqlite)
                    Using r As SqliteDataReader = cmd.ExecuteReader()
                        While r.Read()
                            SavedQueries(r.GetString(0)) = r.GetString(1)
                        End While
                    End Using
                End Using
            End If
        End Sub

        Private Function Run(ByVal sql As String) As Object
            Using cmd As New SqliteCommand(sql, _sqlite)
                Return cmd.ExecuteScalar()
            End Using
        End Function

        Friend ReadOnly Property Sqlite As SqliteConnection
            Get
                If _sqlite Is Nothing Then Throw New InvalidOperationException("The connection is not open.")
                Return _sqlite
            End Get
        End Property

        Friend Sub Track(ByVal reader As OleDbDataReader)
            _readers.Add(reader)
        End Sub

        Friend Sub Untrack(ByVal reader As OleDbDataReader)
            _readers.Remove(reader)
        End Sub

        Friend Sub BufferReaders()
            For Each reader As OleDbDataReader In _readers
                reader.Buffer()
            Next
        End Sub

        ' Closing the connection closes its readers, as OleDb does.
        Public Sub Close()
            If _sqlite Is Nothing Then Return
            For Each reader As OleDbDataReader In _readers.ToArray()
                reader.Close()
            Next
            _sqlite.Dispose()
            _sqlite = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        Public Function CreateCommand() As OleDbCommand
            Return New OleDbCommand(Me)
        End Function

        ' Tables: TABLE_NAME and TABLE_TYPE ("TABLE", "VIEW", "SYSTEM TABLE" for MSys*);
        ' restrictions are {catalog, schema, name, type}.
        Public Function GetOleDbSchemaTable(ByVal schema As Guid, ByVal restrictions As Object()) As DataTable
            If schema <> OleDbSchemaGuid.Tables Then Throw New NotSupportedException("Only OleDbSchemaGuid.Tables.")
            ' The table has only TABLE_NAME and TABLE_TYPE, and catalog and schema restrictions
            ' are ignored, whereas the provider's Tables rowset also carries catalog, schema,
            ' description and date columns.
            Dim table As New DataTable("Tables")
            table.Columns.Add("TABLE_NAME", GetType(String))
            table.Columns.Add("TABLE_TYPE", GetType(String))
            Using cmd As New SqliteCommand("SELECT name, type FROM sqlite_master WHERE type IN ('table','view') AND name NOT LIKE 'sqlite%' ORDER BY name", Sqlite)
                Using r As SqliteDataReader = cmd.ExecuteReader()
                    While r.Read()
                        Dim name As String = r.GetString(0)
                        Dim type As String = If(r.GetString(1) = "view", "VIEW", If(name.StartsWith("MSys", StringComparison.OrdinalIgnoreCase), "SYSTEM TABLE", "TABLE"))
                        If restrictions IsNot Nothing Then
                            If restrictions.Length > 2 AndAlso restrictions(2) IsNot Nothing AndAlso Not name.Equals(CStr(restrictions(2)), StringComparison.OrdinalIgnoreCase) Then Continue While
                            If restrictions.Length > 3 AndAlso restrictions(3) IsNot Nothing AndAlso type <> CStr(restrictions(3)) Then Continue While
                        End If
                        table.Rows.Add(name, type)
                    End While
                End Using
            End Using
            Return table
        End Function
    End Class

End Namespace
