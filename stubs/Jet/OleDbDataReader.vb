' Stand-in for the Jet OLE DB provider, which Mono lacks: a forward-only reader over a SQLite result, with Jet's column names.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Friend Class OleDbDataReader
        Implements IDisposable

        Private ReadOnly _connection As OleDbConnection
        Private ReadOnly _command As SqliteCommand
        Private _reader As SqliteDataReader
        Private _closed As Boolean
        Private _onRow As Boolean
        Private ReadOnly _hasRows As Boolean
        Private ReadOnly _names As New List(Of String)
        Private ReadOnly _ordinals As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
        ' Once buffered: the current row, the rows still to read and the column types.
        Private _current As Object()
        Private _rows As Queue(Of Object())
        Private _types As Type()

        Friend Sub New(ByVal connection As OleDbConnection, ByVal command As SqliteCommand)
            _connection = connection
            _command = command
            _reader = command.ExecuteReader()
            _hasRows = _reader.HasRows
            For i As Integer = 0 To _reader.FieldCount - 1
                _names.Add(_reader.GetName(i))
            Next
            ' A column that two joined tables both hold is named TABLE.COLUMN, as Jet names it.
            Dim seen As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
            For Each name As String In _names
                seen(name) = If(seen.ContainsKey(name), seen(name), 0) + 1
            Next
            If seen.Count < _names.Count Then
                Dim schema As DataTable = _reader.GetSchemaTable()
                For i As Integer = 0 To _names.Count - 1
                    If seen(_names(i)) > 1 Then _names(i) = CStr(schema.Rows(i)("BaseTableName")) & "." & _names(i)
                Next
            End If
            For i As Integer = 0 To _names.Count - 1
                If Not _ordinals.ContainsKey(_names(i)) Then _ordinals.Add(_names(i), i)
            Next
            _connection.Track(Me)
        End Sub

        ' Before a write on the same connection: the rest of the result is read into memory, which
        ' ends SQLite's read transaction, so that the write commits at once as it does with Jet.
        Friend Sub Buffer()
            If _reader Is Nothing Then Return
            _types = New Type(_names.Count - 1) {}
            For i As Integer = 0 To _names.Count - 1
                _types(i) = _reader.GetFieldType(i)
            Next
            If _onRow Then _current = RowValues()
            _rows = New Queue(Of Object())
            While _reader.Read()
                _rows.Enqueue(RowValues())
            End While
            _reader.Dispose()
            _command.Dispose()
            _reader = Nothing
        End Sub

        Private Function RowValues() As Object()
            Dim values(_names.Count - 1) As Object
            _reader.GetValues(values)
            Return values
        End Function

        ''' <summary>
        ''' After Close, a reader that was never buffered fails here with NullReferenceException,
        ''' and a buffered one goes on returning its queued rows; OleDbDataReader throws
        ''' InvalidOperationException in both cases.
        ''' </summary>
        Public Function Read() As Boolean
            If _rows Is Nothing Then
                _onRow = _reader.Read()
            Else
                _onRow = _rows.Count > 0
                _current = If(_onRow, _rows.Dequeue(), Nothing)
            End If
            Return _onRow
        End Function

        Public ReadOnly Property HasRows As Boolean
            Get
                Return _hasRows
            End Get
        End Property

        Public ReadOnly Property FieldCount As Integer
            Get
                Return _names.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Dim ordinal As Integer
                If Not _ordinals.TryGetValue(name, ordinal) Then Throw New IndexOutOfRangeException(name)
                Return GetValue(ordinal)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return GetValue(ordinal)
            End Get
        End Property

        Public Function GetName(ByVal ordinal As Integer) As String
            Return _names(ordinal)
        End Function

        Public Function GetValue(ByVal ordinal As Integer) As Object
            If _rows Is Nothing Then Return _reader.GetValue(ordinal)
            ' Once buffered, reading a value before Read or after the last row indexes a Nothing
            ' array and throws NullReferenceException, whereas OleDbDataReader throws
            ' InvalidOperationException.
            Return _current(ordinal)
        End Function

        Public Function GetFieldType(ByVal ordinal As Integer) As Type
            If _rows Is Nothing Then Return _reader.GetFieldType(ordinal)
            Return _types(ordinal)
        End Function

        Public Sub Close()
            If _closed Then Return
            _closed = True
            If _reader IsNot Nothing Then
                _reader.Dispose()
                _command.Dispose()
                _reader = Nothing
            End If
            _connection.Untrack(Me)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

End Namespace
