' Stand-in for the Jet OLE DB provider, which Mono lacks: the Jet SQL that the program holds, turned into SQLite's dialect.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Friend Class JetStatement
        Public Text As String
        ' The file of INSERT INTO [;DATABASE=file;PWD=...].[table], attached as jet_ext.
        Public AttachPath As String
    End Class

    Friend NotInheritable Class JetSql
        Private Const Opts As RegexOptions = RegexOptions.IgnoreCase Or RegexOptions.Singleline

        Public Shared Function Translate(ByVal sql As String, ByVal connection As OleDbConnection) As JetStatement
            Dim statement As New JetStatement
            ' String literals are set aside, so that nothing below touches them.
            Dim literals As New List(Of String)
            Dim s As String = Regex.Replace(sql, "'(?:[^']|'')*'",
                Function(m As Match) As String
                    literals.Add(m.Value)
                    Return ChrW(1) & (literals.Count - 1) & ChrW(2)
                End Function)

            ' Saved queries: FROM [AVG11] reads the query's SQL; its [parameters] become ? marks.
            For Each query As KeyValuePair(Of String, String) In connection.SavedQueries
                Dim body As String = query.Value
                Dim header As Match = Regex.Match(body, "^\s*PARAMETERS\s+([^;]*);", Opts)
                If header.Success Then
                    body = body.Substring(header.Length)
                    For Each declaration As String In header.Groups(1).Value.Split(","c)
                        body = Regex.Replace(body, "\[" & Regex.Escape(declaration.Trim().Split(" "c)(0)) & "\]", "?", Opts)
                    Next
                End If
                body = body.Trim().TrimEnd(";"c)
                s = Regex.Replace(s, "\b(FROM|JOIN)\s*\[?" & Regex.Escape(query.Key) & "\]?(?![\w.])", "$1 (" & body.Replace("$", "$$") & ") AS [" & query.Key & "]", Opts)
            Next

            ' DELETE * FROM t
            s = Regex.Replace(s, "^(\s*DELETE)\s+\*\s+(FROM\b)", "$1 $2", Opts)
            ' SELECT @@IDENTITY
            s = Regex.Replace(s, "@@IDENTITY", "last_insert_rowid()", Opts)

            ' UPDATE t SET t.c = ...: SQLite takes no table name before the columns.
            Dim update As Match = Regex.Match(s, "^\s*UPDATE\s+\[?(\w+)\]?\s+SET\b", Opts)
            If update.Success Then
                s = s.Substring(0, update.Length) & Regex.Replace(s.Substring(update.Length), "(?<![\w.\]])\[?" & Regex.Escape(update.Groups(1).Value) & "\]?\.", "", Opts)
            End If

            ' FROM (SELECT ... FROM t ...) with no alias: Jet names the derived table after t.
            Dim start As Integer = 0
            Do
                Dim derived As Match = Regex.Match(s.Substring(start), "\bFROM\s*\(\s*SELECT\b", Opts)
                If Not derived.Success Then Exit Do
                Dim open As Integer = s.IndexOf("("c, start + derived.Index)
                Dim close As Integer = MatchingParen(s, open)
                If close < 0 Then Exit Do
                Dim rest As String = s.Substring(close + 1)
                If Not Regex.IsMatch(rest, "^\s*(AS\b|\[|(?!(ORDER|WHERE|GROUP|HAVING|UNION|LEFT|RIGHT|INNER|JOIN|ON|LIMIT)\b)[A-Za-z_])", Opts) Then
                    Dim inner As Match = Regex.Match(s.Substring(open + 1, close - open - 1), "\bFROM\s*\(?\s*\[?(\w+)", Opts)
                    If inner.Success Then s = s.Substring(0, close + 1) & " AS [" & inner.Groups(1).Value & "]" & rest
                End If
                start = open + 1
            Loop

            ' INSERT INTO [;DATABASE=file;PWD=...].[t]: t of the other file.
            Dim external As Match = Regex.Match(s, "^(\s*INSERT\s+INTO\s+)\[;DATABASE=([^;\]]*)[^\]]*\]\.", Opts)
            If external.Success Then
                statement.AttachPath = external.Groups(2).Value.Replace("\"c, "/"c)
                s = external.Groups(1).Value & "jet_ext." & s.Substring(external.Length)
            End If

            ' INSERT INTO t SELECT u.* FROM u: Jet matches the columns by name.
            Dim copy As Match = Regex.Match(s, "^(\s*INSERT\s+INTO\s+(?:\w+\.)?\[?\w+\]?)\s+(SELECT\s+\[?\w+\]?\.\*\s+FROM\s+\[?(\w+)\]?\s*;?\s*)$", Opts)
            If copy.Success Then
                Dim columns As New List(Of String)
                Using info As New SqliteCommand("PRAGMA main.table_info([" & copy.Groups(3).Value & "])", connection.Sqlite)
                    Using r As SqliteDataReader = info.ExecuteReader()
                        While r.Read()
                            columns.Add("[" & r.GetString(1) & "]")
                        End While
                    End Using
                End Using
                s = copy.Groups(1).Value & " (" & String.Join(", ", columns) & ") " & copy.Groups(2).Value
            End If

            statement.Text = Regex.Replace(s, ChrW(1) & "(\d+)" & ChrW(2), Function(m As Match) literals(CInt(m.Groups(1).Value)))
            Return statement
        End Function

        Private Shared Function MatchingParen(ByVal s As String, ByVal open As Integer) As Integer
            Dim depth As Integer = 0
            For i As Integer = open To s.Length - 1
                If s(i) = "("c Then depth += 1
                If s(i) = ")"c Then depth -= 1
                If depth = 0 Then Return i
            Next
            Return -1
        End Function
    End Class

    ' Jet's First(): the value of the first row.
    <SqliteFunction(Name:="FIRST", Arguments:=1, FuncType:=FunctionType.Aggregate)>
    Friend Class JetFirst
        Inherits SqliteFunction

        Public Overrides Sub [Step](ByVal args() As Object, ByVal stepNumber As Integer, ByRef contextData As Object)
            If stepNumber = 1 Then contextData = args(0)
        End Sub

        Public Overrides Function Final(ByVal contextData As Object) As Object
            Return contextData
        End Function
    End Class

    ' Jet's Last(): the value of the last row.
    <SqliteFunction(Name:="LAST", Arguments:=1, FuncType:=FunctionType.Aggregate)>
    Friend Class JetLast
        Inherits SqliteFunction

        Public Overrides Sub [Step](ByVal args() As Object, ByVal stepNumber As Integer, ByRef contextData As Object)
            contextData = args(0)
        End Sub

        Public Overrides Function Final(ByVal contextData As Object) As Object
            Return contextData
        End Function
    End Class

    ' Jet's StDev(): the sample standard deviation of the values that are not null; null under two values.
    <SqliteFunction(Name:="STDEV", Arguments:=1, FuncType:=FunctionType.Aggregate)>
    Friend Class JetStDev
        Inherits SqliteFunction

        Public Overrides Sub [Step](ByVal args() As Object, ByVal stepNumber As Integer, ByRef contextData As Object)
            If contextData Is Nothing Then contextData = New Double(2) {}
            If args(0) Is Nothing OrElse args(0) Is DBNull.Value Then Return
            Dim sums() As Double = DirectCast(contextData, Double())
            Dim x As Double = Convert.ToDouble(args(0))
            sums(0) += 1
            sums(1) += x
            sums(2) += x * x
        End Sub

        Public Overrides Function Final(ByVal contextData As Object) As Object
            Dim sums() As Double = DirectCast(contextData, Double())
            If sums Is Nothing OrElse sums(0) < 2 Then Return DBNull.Value
            Return Math.Sqrt(Math.Max(0, (sums(2) - sums(1) * sums(1) / sums(0)) / (sums(0) - 1)))
        End Function
    End Class

End Namespace
