' Stand-in for the Jet/ACE OLE DB provider (System.Data.OleDb), which Mono does not implement.
' The file named by "Data Source" is a SQLite database (backslashes read as /, the password part
' is ignored), reached through Mono.Data.Sqlite. Only the members the code calls. It translates the
' Access SQL the code sends (TOP n, Ucase, Right, Left, Val, Len, Jet DDL words), takes ? and @name
' parameters by position, and names duplicated result columns as Jet does (table.col, alias.col).
Imports System.Data
Imports System.Data.Common
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Friend Class OleDbConnection
        Inherits DbConnection

        Private mConnectionString As String = ""
        Friend Inner As SqliteConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            mConnectionString = connectionString
        End Sub

        Public Overrides Property ConnectionString() As String
            Get
                Return mConnectionString
            End Get
            Set(ByVal value As String)
                mConnectionString = value
            End Set
        End Property

        Public Overrides ReadOnly Property DataSource() As String
            Get
                Dim m As Match = Regex.Match(mConnectionString, "Data Source\s*=\s*([^;]*)", RegexOptions.IgnoreCase)
                ' Backslashes become / here; OleDbConnection gives the value as written.
                Return m.Groups(1).Value.Trim().Replace("\", "/")
            End Get
        End Property

        Public Overrides ReadOnly Property Database() As String
            Get
                Return DataSource
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion() As String
            Get
                ' A fixed value in this stub; OleDbConnection asks the provider and throws while
                ' closed.
                Return "4.0"
            End Get
        End Property

        Public Overrides ReadOnly Property State() As ConnectionState
            Get
                If Inner Is Nothing Then Return ConnectionState.Closed
                Return Inner.State
            End Get
        End Property

        ''' <summary>
        ''' Opening an already open connection makes a new inner connection here, where
        ''' OleDbConnection throws InvalidOperationException.
        ''' </summary>
        Public Overrides Sub Open()
            If Not IO.File.Exists(DataSource) Then
                Throw New OleDbException("Could not find file '" & DataSource & "'.")
            End If
            Inner = New SqliteConnection("Data Source=" & DataSource & ";FailIfMissing=True")
            Inner.Open()
        End Sub

        Public Overrides Sub Close()
            If Inner IsNot Nothing Then Inner.Close()
        End Sub

        Public Overrides Sub ChangeDatabase(ByVal databaseName As String)
            Throw New NotSupportedException()
        End Sub

        Protected Overrides Function BeginDbTransaction(ByVal isolationLevel As IsolationLevel) As DbTransaction
            ' The isolation level is ignored here, unlike OleDbConnection.
            Return Inner.BeginTransaction()
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return New OleDbCommand("", Me)
        End Function

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso Inner IsNot Nothing Then Inner.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Friend Class OleDbException
        Inherits DbException

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    Friend Class OleDbParameterCollection
        Inherits Collections.Generic.List(Of KeyValuePair(Of String, Object))

        ''' <summary>
        ''' Returns the value, not an OleDbParameter as the real collection does; the name is kept,
        ''' but Statements binds by position only.
        ''' </summary>
        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As Object
            Add(New KeyValuePair(Of String, Object)(parameterName, value))
            Return value
        End Function
    End Class

    Friend Class OleDbCommand
        Inherits DbCommand

        Private mConnection As OleDbConnection
        Private ReadOnly mParameters As New OleDbParameterCollection
        Public Overrides Property CommandText() As String = ""
        ''' <summary>
        ''' Defaults to 0 and is never applied here; OleDbCommand defaults to 30 seconds.
        ''' </summary>
        Public Overrides Property CommandTimeout() As Integer
        Public Overrides Property CommandType() As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible() As Boolean
        Public Overrides Property UpdatedRowSource() As UpdateRowSource

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            mConnection = connection
        End Sub

        Public Shadows Property Connection() As OleDbConnection
            Get
                Return mConnection
            End Get
            Set(ByVal value As OleDbConnection)
                mConnection = value
            End Set
        End Property

        Protected Overrides Property DbConnection() As DbConnection
            Get
                Return mConnection
            End Get
            Set(ByVal value As DbConnection)
                mConnection = CType(value, OleDbConnection)
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters() As OleDbParameterCollection
            Get
                Return mParameters
            End Get
        End Property

        ''' <summary>
        ''' Nothing in this stub, so Parameters read through a DbCommand reference is Nothing,
        ''' unlike OleDbCommand.
        ''' </summary>
        Protected Overrides ReadOnly Property DbParameterCollection() As DbParameterCollection
            Get
                Return Nothing
            End Get
        End Property

        ''' <summary>
        ''' Kept, but never given to the SQLite commands here.
        ''' </summary>
        Protected Overrides Property DbTransaction() As DbTransaction

        Public Overrides Sub Cancel()
        End Sub

        Public Overrides Sub Prepare()
        End Sub

        Protected Overrides Function CreateDbParameter() As DbParameter
            ' A SqliteParameter here, where OleDbCommand gives an OleDbParameter.
            Return New SqliteParameter()
        End Function

        ' One Jet statement may become several SQLite statements (ALTER TABLE with several columns).
        Private Function Statements() As List(Of SqliteCommand)
            If mConnection Is Nothing OrElse mConnection.State <> ConnectionState.Open Then
                Throw New InvalidOperationException("ExecuteReader requires an open and available Connection.")
            End If
            Dim list As New List(Of SqliteCommand)
            Dim index As Integer = 0
            For Each sql As String In JetSql.Translate(CommandText)
                Dim c As New SqliteCommand(JetSql.NumberParameters(sql), mConnection.Inner)
                Dim n As Integer = JetSql.CountParameters(sql)
                For i As Integer = 1 To n
                    Dim v As Object = Nothing
                    If index < mParameters.Count Then v = mParameters(index).Value
                    ' A marker with no matching parameter gets DBNull here, where Jet reports that
                    ' no value was given.
                    If v Is Nothing Then v = DBNull.Value
                    c.Parameters.Add(New SqliteParameter("@p" & i, v))
                    index += 1
                Next
                list.Add(c)
            Next
            Return list
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Dim num As Integer = 0
            Try
                For Each c As SqliteCommand In Statements()
                    num += c.ExecuteNonQuery()
                Next
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message)
            End Try
            Return num
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Using r As DbDataReader = ExecuteDbDataReader(CommandBehavior.Default)
                If r.Read() AndAlso r.FieldCount > 0 Then Return r.GetValue(0)
            End Using
            Return Nothing
        End Function

        ''' <summary>
        ''' The behavior argument is ignored, and the whole result is read into a DataTable first;
        ''' of several statements, only the last one with columns gives the rows.
        ''' </summary>
        Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As DbDataReader
            Dim table As New DataTable
            Try
                For Each c As SqliteCommand In Statements()
                    Using r As SqliteDataReader = c.ExecuteReader()
                        If r.FieldCount = 0 Then Continue For
                        table = JetSql.Load(r, c.CommandText)
                    End Using
                Next
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message)
            End Try
            Return table.CreateDataReader()
        End Function
    End Class

    Friend Class OleDbDataAdapter
        Inherits DbDataAdapter

        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            MyBase.SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        Public Shadows Property SelectCommand() As OleDbCommand
            Get
                Return CType(MyBase.SelectCommand, OleDbCommand)
            End Get
            Set(ByVal value As OleDbCommand)
                MyBase.SelectCommand = value
            End Set
        End Property
    End Class

    ' The Access SQL dialect, as far as the code uses it, turned into SQLite.
    Friend Module JetSql

        Private ReadOnly Keywords As String() = {"on", "from", "select", "limit", "desc", "asc", "where", "inner", "left", "right", "outer", "join", "order", "group", "having", "set", "union", "and", "or"}

        Public Function Translate(ByVal sql As String) As List(Of String)
            Dim list As New List(Of String)
            sql = sql.Trim().TrimEnd(";"c)
            If Regex.IsMatch(sql, "^\s*(create|alter)\s", RegexOptions.IgnoreCase) Then
                ' Every AUTOINCREMENT column also becomes the primary key here, which Jet does not
                ' imply.
                sql = Regex.Replace(sql, "\bautoincrement\b", "integer primary key autoincrement", RegexOptions.IgnoreCase)
                sql = Regex.Replace(sql, "\bNumber\b", "real", RegexOptions.IgnoreCase)
                Dim m As Match = Regex.Match(sql, "^\s*(alter\s+table\s+\w+\s+)add\s+(column\s+)?(.*)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
                If m.Success Then
                    For Each part As String In SplitTop(m.Groups(3).Value)
                        list.Add(m.Groups(1).Value & "add column " & part.Trim())
                    Next
                    Return list
                End If
                list.Add(sql)
                Return list
            End If
            Dim top As Match = Regex.Match(sql, "^(\s*select\s+(distinct\s+)?)top\s+(\d+)\s+", RegexOptions.IgnoreCase)
            If top.Success Then
                ' LIMIT stops at exactly n rows, where Jet's TOP n also returns rows tied with the
                ' last under ORDER BY.
                sql = top.Groups(1).Value & sql.Substring(top.Length) & " limit " & top.Groups(3).Value
            End If
            sql = ReplaceCall(sql, "ucase", Function(a) "upper(" & a(0) & ")")
            sql = ReplaceCall(sql, "len", Function(a) "length(" & a(0) & ")")
            sql = ReplaceCall(sql, "val", Function(a) "cast(" & a(0) & " as real)")
            sql = ReplaceCall(sql, "left", Function(a) "(substr(" & a(0) & ",1," & a(1) & ") collate nocase)") ' Jet compares text without case
            sql = ReplaceCall(sql, "right", Function(a) "substr(" & a(0) & ",-(" & a(1) & "))")
            list.Add(sql)
            Return list
        End Function

        ' Splits on commas that are outside brackets and quotes.
        Private Function SplitTop(ByVal text As String) As List(Of String)
            Dim parts As New List(Of String)
            Dim depth As Integer = 0, quoted As Boolean = False, start As Integer = 0
            For i As Integer = 0 To text.Length - 1
                Dim ch As Char = text(i)
                If ch = "'"c Then quoted = Not quoted
                If quoted Then Continue For
                If ch = "("c Then depth += 1
                If ch = ")"c Then depth -= 1
                If ch = ","c AndAlso depth = 0 Then
                    parts.Add(text.Substring(start, i - start))
                    start = i + 1
                End If
            Next
            parts.Add(text.Substring(start))
            Return parts
        End Function

        ' Replaces each call name(args) outside quotes, innermost calls included.
        Private Function ReplaceCall(ByVal sql As String, ByVal name As String, ByVal make As Func(Of List(Of String), String)) As String
            Dim re As New Regex("\b" & name & "\s*\(", RegexOptions.IgnoreCase)
            Dim pos As Integer = 0
            Do
                Dim m As Match = re.Match(sql, pos)
                If Not m.Success Then Exit Do
                If InQuotes(sql, m.Index) OrElse (m.Index > 0 AndAlso sql(m.Index - 1) = "."c) Then
                    pos = m.Index + m.Length
                    Continue Do
                End If
                Dim open As Integer = m.Index + m.Length - 1
                Dim close As Integer = MatchingParen(sql, open)
                If close < 0 Then Exit Do
                Dim inner As String = ReplaceCall(sql.Substring(open + 1, close - open - 1), name, make)
                Dim args As List(Of String) = SplitTop(inner)
                Dim repl As String = make(args)
                sql = sql.Substring(0, m.Index) & repl & sql.Substring(close + 1)
                pos = m.Index + repl.Length
            Loop
            Return sql
        End Function

        Private Function InQuotes(ByVal sql As String, ByVal index As Integer) As Boolean
            Dim quoted As Boolean = False
            For i As Integer = 0 To index - 1
                If sql(i) = "'"c Then quoted = Not quoted
            Next
            Return quoted
        End Function

        Private Function MatchingParen(ByVal sql As String, ByVal open As Integer) As Integer
            Dim depth As Integer = 0, quoted As Boolean = False
            For i As Integer = open To sql.Length - 1
                If sql(i) = "'"c Then quoted = Not quoted
                If quoted Then Continue For
                If sql(i) = "("c Then depth += 1
                If sql(i) = ")"c Then
                    depth -= 1
                    If depth = 0 Then Return i
                End If
            Next
            Return -1
        End Function

        ' ? and @name parameters (outside quotes) become @p1, @p2... in order of appearance.
        Private ReadOnly ParamRe As New Regex("'(?:[^']|'')*'|\?|@\w+")

        Public Function CountParameters(ByVal sql As String) As Integer
            Dim n As Integer = 0
            For Each m As Match In ParamRe.Matches(sql)
                If Not m.Value.StartsWith("'") Then n += 1
            Next
            Return n
        End Function

        Public Function NumberParameters(ByVal sql As String) As String
            Dim n As Integer = 0
            Return ParamRe.Replace(sql, Function(m As Match)
                                            If m.Value.StartsWith("'") Then Return m.Value
                                            n += 1
                                            Return "@p" & n
                                        End Function)
        End Function

        ' Reads the whole result; a name that more than one column has becomes table.col (or
        ' alias.col), as Jet names it. The same column selected twice keeps its plain name first.
        Public Function Load(ByVal r As SqliteDataReader, ByVal sql As String) As DataTable
            Dim count As Integer = r.FieldCount
            Dim names(count - 1) As String
            Dim tables(count - 1) As String
            Dim schema As DataTable = Nothing
            Try
                schema = r.GetSchemaTable()
            Catch
            End Try
            For i As Integer = 0 To count - 1
                names(i) = r.GetName(i)
                If schema IsNot Nothing Then tables(i) = schema.Rows(i)("BaseTableName") & ""
            Next
            Dim aliases As Dictionary(Of String, String) = TableAliases(sql)
            ' Two aliases of one table (code_m as g, code_m as p) are told apart by the qualifiers
            ' the select list writes, when it names each such column as alias.col.
            Dim selectList As String = Regex.Match(sql, "^\s*select\s+(.*?)\s+from\b", RegexOptions.IgnoreCase Or RegexOptions.Singleline).Groups(1).Value
            For i As Integer = 0 To count - 1
                If tables(i) <> "" AndAlso aliases.ContainsKey(tables(i).ToLowerInvariant()) Then tables(i) = aliases(tables(i).ToLowerInvariant())
            Next
            For i As Integer = 0 To count - 1
                Dim same As New List(Of Integer)
                For j As Integer = 0 To count - 1
                    If String.Equals(names(i), names(j), StringComparison.OrdinalIgnoreCase) Then same.Add(j)
                Next
                Dim quals As MatchCollection = Regex.Matches(selectList, "(\w+)\." & Regex.Escape(names(i)) & "\s*(?=,|$)", RegexOptions.IgnoreCase)
                If same.Count > 1 AndAlso quals.Count = same.Count AndAlso same(0) = i Then
                    For k As Integer = 0 To same.Count - 1
                        tables(same(k)) = quals(k).Groups(1).Value
                    Next
                End If
            Next
            Dim used As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
            Dim final(count - 1) As String
            For i As Integer = 0 To count - 1
                Dim dup As Boolean = False
                For j As Integer = 0 To count - 1
                    If j <> i AndAlso String.Equals(names(i), names(j), StringComparison.OrdinalIgnoreCase) AndAlso Not String.Equals(tables(i), tables(j), StringComparison.OrdinalIgnoreCase) Then dup = True
                Next
                Dim name As String = names(i)
                If dup AndAlso tables(i) <> "" Then name = tables(i) & "." & names(i)
                If used.ContainsKey(name) Then
                    used(name) += 1
                    name = "Expr" & (1000 + i)
                Else
                    used(name) = 1
                End If
                final(i) = name
            Next
            Dim rows As New List(Of Object())
            While r.Read()
                Dim values(count - 1) As Object
                r.GetValues(values)
                rows.Add(values)
            End While
            Dim table As New DataTable
            For i As Integer = 0 To count - 1
                ' Column types come from the values read (Object when they differ, the reader's
                ' type when all are null), not from the declared types OleDb reports.
                Dim kind As Type = Nothing
                For Each values As Object() In rows
                    If values(i) Is Nothing OrElse IsDBNull(values(i)) Then Continue For
                    If kind Is Nothing Then
                        kind = values(i).GetType()
                    ElseIf kind IsNot values(i).GetType() Then
                        kind = GetType(Object)
                    End If
                Next
                If kind Is Nothing Then kind = r.GetFieldType(i)
                If kind Is Nothing OrElse kind Is GetType(DBNull) Then kind = GetType(Object)
                table.Columns.Add(final(i), kind)
            Next
            For Each values As Object() In rows
                table.Rows.Add(values)
            Next
            Return table
        End Function

        ' Maps each table named in FROM/JOIN to the alias the query gives it.
        Private Function TableAliases(ByVal sql As String) As Dictionary(Of String, String)
            Dim map As New Dictionary(Of String, String)
            For Each m As Match In Regex.Matches(sql, "(?:\bfrom\b|\bjoin\b|,)\s*\(*\s*(\w+)\s+(?:as\s+)?(\w+)", RegexOptions.IgnoreCase)
                Dim aliasName As String = m.Groups(2).Value
                If Array.IndexOf(Keywords, aliasName.ToLowerInvariant()) >= 0 Then Continue For
                map(m.Groups(1).Value.ToLowerInvariant()) = aliasName
            Next
            Return map
        End Function

    End Module

End Namespace
