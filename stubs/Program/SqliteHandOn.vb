' Stands in for the database engines behind System.Data.OleDb (Access/Jet) and
' System.Data.SqlClient (SQL Server): the part both share, which hands their SQL to SQLite through
' Mono.Data.Sqlite. OleDb.vb and SqlClient.vb put the callers' type names on it.

Namespace Global.SqliteHandOn

    ''' <summary>The SQL dialect a caller writes, for the rewrites SQLite needs.</summary>
    Public Enum Dialect
        Jet
        TSql
    End Enum

    ''' <summary>
    ''' A connection to the SQLite file named by Data Source. Open fails on a missing file or on a
    ''' file that is not a database. Its readers keep nothing open on the file (HandOnReader).
    ''' </summary>
    Public MustInherit Class HandOnConnection
        Implements IDisposable

        Private ReadOnly _connectionString As String
        Friend ReadOnly Dialect As Dialect
        Friend Sqlite As Mono.Data.Sqlite.SqliteConnection

        Protected Sub New(ByVal connectionString As String, ByVal dialect As Dialect)
            _connectionString = connectionString
            Me.Dialect = dialect
        End Sub

        Public Sub Open()
            Dim dataSource As String = DataSourceOf(_connectionString)
            If dataSource = "" Then Throw New InvalidOperationException("The ConnectionString property has not been initialized.")
            ' The program writes Windows paths. WAL lets a connection read while another one (on a
            ' background worker) writes the same file.
            Dim connection As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & dataSource.Replace("\"c, "/"c) & ";FailIfMissing=True;Journal Mode=WAL")
            Try
                connection.Open()
                Using check As New Mono.Data.Sqlite.SqliteCommand("SELECT count(*) FROM sqlite_master", connection)
                    check.ExecuteScalar()
                End Using
            Catch
                connection.Dispose()
                Throw
            End Try
            Sqlite = connection
        End Sub

        ''' <summary>The value of Data Source in a connection string, unquoted; "" when absent.</summary>
        Friend Shared Function DataSourceOf(ByVal connectionString As String) As String
            For Each part As String In If(connectionString, "").Split(";"c)
                Dim equals As Integer = part.IndexOf("="c)
                If equals > 0 AndAlso String.Equals(part.Substring(0, equals).Trim(), "Data Source", StringComparison.OrdinalIgnoreCase) Then
                    Return part.Substring(equals + 1).Trim().Trim(""""c)
                End If
            Next
            Return ""
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            If Sqlite IsNot Nothing Then Sqlite.Dispose()
            Sqlite = Nothing
        End Sub

    End Class

    ''' <summary>A parameter: Jet binds them by position, T-SQL by name.</summary>
    Public Class HandOnParameter
        Public Property ParameterName As String
        Public Property Value As Object
    End Class

    ''' <summary>A command text with its parameters, run on its connection.</summary>
    Public MustInherit Class HandOnCommand

        Private ReadOnly _sql As String
        Private ReadOnly _connection As HandOnConnection
        Friend ReadOnly Bound As New List(Of HandOnParameter)

        Protected Sub New(ByVal sql As String, ByVal connection As HandOnConnection)
            _sql = sql
            _connection = connection
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Using command As Mono.Data.Sqlite.SqliteCommand = Prepare()
                Return command.ExecuteNonQuery()
            End Using
        End Function

        ''' <summary>Starts the reader that the caller's reader type wraps.</summary>
        Protected Sub StartReader(ByVal reader As HandOnReader)
            reader.Start(Prepare(), _sql)
        End Sub

        Private Function Prepare() As Mono.Data.Sqlite.SqliteCommand
            If _connection.Sqlite Is Nothing Then Throw New InvalidOperationException("The connection is not open.")
            Dim command As New Mono.Data.Sqlite.SqliteCommand(SqlRewrite.ForSqlite(_sql, _connection.Dialect, _connection.Sqlite), _connection.Sqlite)
            For Each p As HandOnParameter In Bound
                Dim value As Object = If(p.Value, DBNull.Value)
                If _connection.Dialect = Dialect.Jet Then
                    command.Parameters.Add(New Mono.Data.Sqlite.SqliteParameter() With {.Value = value})
                Else
                    command.Parameters.Add(New Mono.Data.Sqlite.SqliteParameter(p.ParameterName, value))
                End If
            Next
            Return command
        End Function

    End Class

    ''' <summary>
    ''' Forward-only rows of a command, read by column name or ordinal. The rows are fetched when
    ''' the command runs, so no read stays open on the file: other connections, and this one, can
    ''' write while the caller is still reading, as on Jet.
    ''' </summary>
    Public MustInherit Class HandOnReader

        Private _names As String()
        Private _tables As String()
        Private ReadOnly _rows As New List(Of Object())
        Private _row As Integer = -1
        Private _sql As String

        Friend Sub Start(ByVal command As Mono.Data.Sqlite.SqliteCommand, ByVal sql As String)
            _sql = sql
            Using command
                Using reader As Mono.Data.Sqlite.SqliteDataReader = command.ExecuteReader()
                    ReDim _names(reader.FieldCount - 1)
                    ReDim _tables(reader.FieldCount - 1)
                    For i As Integer = 0 To reader.FieldCount - 1
                        _names(i) = reader.GetName(i)
                    Next
                    ' The table each column comes from is only needed to tell apart a name that
                    ' appears twice.
                    If _names.Distinct(StringComparer.OrdinalIgnoreCase).Count() < _names.Length Then
                        Dim schema As DataTable = reader.GetSchemaTable()
                        For i As Integer = 0 To reader.FieldCount - 1
                            _tables(i) = schema.Rows(i)("BaseTableName").ToString
                        Next
                    End If
                    While reader.Read()
                        Dim values(reader.FieldCount - 1) As Object
                        For i As Integer = 0 To reader.FieldCount - 1
                            values(i) = ValueOf(reader, i)
                        Next
                        _rows.Add(values)
                    End While
                End Using
            End Using
        End Sub

        Private Shared Function ValueOf(ByVal reader As Mono.Data.Sqlite.SqliteDataReader, ByVal ordinal As Integer) As Object
            Try
                Return reader.GetValue(ordinal)
            Catch ex As FormatException
                ' A date column holding culture text (imports write values as text).
                Dim text As String = reader.GetString(ordinal)
                Dim value As Date
                If SqlRewrite.TryParseDate(text, value) Then Return value
                Return text
            End Try
        End Function

        Public Function Read() As Boolean
            _row += 1
            Return _row < _rows.Count
        End Function

        Public ReadOnly Property HasRows As Boolean
            Get
                Return _rows.Count > 0
            End Get
        End Property

        Public ReadOnly Property FieldCount As Integer
            Get
                Return _names.Length
            End Get
        End Property

        Public Function GetName(ByVal ordinal As Integer) As String
            Return _names(ordinal)
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return Item(Ordinal(name))
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                If _row < 0 OrElse _row >= _rows.Count Then Throw New InvalidOperationException("No data exists for the row/column.")
                Return _rows(_row)(ordinal)
            End Get
        End Property

        Public Sub Close()
            _rows.Clear()
        End Sub

        ''' <summary>
        ''' The column called name, ignoring case. Jet calls a column that appears twice
        ''' "alias.column"; that name finds the one from the alias's table.
        ''' </summary>
        Private Function Ordinal(ByVal name As String) As Integer
            For i As Integer = 0 To _names.Length - 1
                If String.Equals(_names(i), name, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Dim dot As Integer = name.LastIndexOf("."c)
            If dot > 0 Then
                Dim aliasName As String = name.Substring(0, dot)
                Dim column As String = name.Substring(dot + 1)
                Dim table As Text.RegularExpressions.Match = Text.RegularExpressions.Regex.Match(_sql, "\b(?:FROM|JOIN)\s+\[?(\w+)\]?\s+(?:AS\s+)?" & Text.RegularExpressions.Regex.Escape(aliasName) & "\b", Text.RegularExpressions.RegexOptions.IgnoreCase)
                Dim tableName As String = If(table.Success, table.Groups(1).Value, aliasName)
                Dim found As Integer = -1
                For i As Integer = 0 To _names.Length - 1
                    If String.Equals(_names(i), column, StringComparison.OrdinalIgnoreCase) Then
                        If found < 0 OrElse String.Equals(_tables(i), tableName, StringComparison.OrdinalIgnoreCase) Then found = i
                    End If
                Next
                If found >= 0 Then Return found
            End If
            Throw New IndexOutOfRangeException(name)
        End Function

    End Class

    ''' <summary>Rewrites the parts of Jet and T-SQL that SQLite reads differently.</summary>
    Friend Module SqlRewrite

        Private ReadOnly QuotedText As New Text.RegularExpressions.Regex("'(?:[^']|'')*'")
        Private ReadOnly CultureDate As New Text.RegularExpressions.Regex("^\d{1,2}/\d{1,2}/\d{4}(\s+\d{1,2}:\d{2}(:\d{2})?(\s*[AP]M)?)?$", Text.RegularExpressions.RegexOptions.IgnoreCase)
        Private Const Ignore As Text.RegularExpressions.RegexOptions = Text.RegularExpressions.RegexOptions.IgnoreCase

        Friend Function ForSqlite(ByVal sql As String, ByVal sqlDialect As Dialect, ByVal connection As Mono.Data.Sqlite.SqliteConnection) As String
            ' Quoted text is set aside so that only the SQL around it is rewritten.
            Dim texts As New List(Of String)
            Dim code As String = QuotedText.Replace(sql, Function(m As Text.RegularExpressions.Match)
                                                             texts.Add(m.Value)
                                                             Return ChrW(1) & (texts.Count - 1) & ChrW(2)
                                                         End Function)
            code = Text.RegularExpressions.Regex.Replace(code, "\bDELETE\s+\*\s+FROM\b", "DELETE FROM", Ignore)
            code = Text.RegularExpressions.Regex.Replace(code, "\bLEN\s*\(", "LENGTH(", Ignore)
            code = TopToLimit(code)
            If sqlDialect = Dialect.Jet Then
                code = Text.RegularExpressions.Regex.Replace(code, "#([^#]+)#", Function(m As Text.RegularExpressions.Match)
                                                                                     Dim value As Date
                                                                                     If TryParseDate(m.Groups(1).Value, value) Then Return "'" & value.ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "'"
                                                                                     Return m.Value
                                                                                 End Function)
            Else
                code = Text.RegularExpressions.Regex.Replace(code, "\s*;?\s*\bSELECT\s+@@IDENTITY\b", "; SELECT last_insert_rowid()", Ignore)
                code = Text.RegularExpressions.Regex.Replace(code, "\s*\+\s*(?=\x01)|(?<=\x02)\s*\+\s*", " || ")
                code = SkipIdentity(code, connection)
            End If
            Return Text.RegularExpressions.Regex.Replace(code, "\x01(\d+)\x02", Function(m As Text.RegularExpressions.Match)
                                                                                    Dim quoted As String = texts(CInt(m.Groups(1).Value))
                                                                                    Dim value As Date
                                                                                    ' T-SQL date text in the culture's form is stored as ISO text.
                                                                                    If sqlDialect = Dialect.TSql AndAlso CultureDate.IsMatch(quoted.Trim("'"c)) AndAlso TryParseDate(quoted.Trim("'"c), value) Then
                                                                                        Return "'" & value.ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "'"
                                                                                    End If
                                                                                    Return quoted
                                                                                End Function)
        End Function

        ''' <summary>SELECT TOP n ... becomes SELECT ... LIMIT n, at the end of that SELECT.</summary>
        Private Function TopToLimit(ByVal code As String) As String
            Dim top As Text.RegularExpressions.Match = Text.RegularExpressions.Regex.Match(code, "\bSELECT\s+(DISTINCT\s+)?TOP\s+(\d+)\s+", Ignore)
            While top.Success
                Dim rest As String = code.Substring(top.Index + top.Length)
                Dim depth As Integer = 0
                Dim ending As Integer = rest.Length
                For i As Integer = 0 To rest.Length - 1
                    If rest(i) = "("c Then depth += 1
                    If rest(i) = ")"c Then
                        If depth = 0 Then ending = i : Exit For
                        depth -= 1
                    End If
                    If rest(i) = ";"c AndAlso depth = 0 Then ending = i : Exit For
                Next
                code = code.Substring(0, top.Index) & "SELECT " & top.Groups(1).Value & rest.Substring(0, ending).TrimEnd() & " LIMIT " & top.Groups(2).Value & rest.Substring(ending)
                top = Text.RegularExpressions.Regex.Match(code, "\bSELECT\s+(DISTINCT\s+)?TOP\s+(\d+)\s+", Ignore)
            End While
            Return code
        End Function

        ''' <summary>
        ''' INSERT INTO t VALUES (...) skips an identity column in SQL Server; here that is the
        ''' INTEGER PRIMARY KEY, so the other columns are named.
        ''' </summary>
        Private Function SkipIdentity(ByVal code As String, ByVal connection As Mono.Data.Sqlite.SqliteConnection) As String
            Dim insert As Text.RegularExpressions.Match = Text.RegularExpressions.Regex.Match(code, "^\s*INSERT\s+INTO\s+\[?(\w+)\]?\s+VALUES\b", Ignore)
            If Not insert.Success Then Return code
            Dim columns As New List(Of String)
            Dim identity As Boolean = False
            Using info As New Mono.Data.Sqlite.SqliteCommand("PRAGMA table_info(""" & insert.Groups(1).Value & """)", connection)
                Using rows As Mono.Data.Sqlite.SqliteDataReader = info.ExecuteReader()
                    While rows.Read()
                        If CInt(rows("pk")) > 0 AndAlso String.Equals(rows("type").ToString, "INTEGER", StringComparison.OrdinalIgnoreCase) Then
                            identity = True
                        Else
                            columns.Add("[" & rows("name").ToString & "]")
                        End If
                    End While
                End Using
            End Using
            If Not identity Then Return code
            Return code.Substring(0, insert.Index + insert.Length - 6) & "(" & String.Join(",", columns) & ") " & code.Substring(insert.Index + insert.Length - 6)
        End Function

        ''' <summary>
        ''' Reads a date written in the current culture (as VB's CStr writes it) or the invariant
        ''' one; a time alone keeps the date of Date.MinValue.
        ''' </summary>
        Friend Function TryParseDate(ByVal text As String, ByRef value As Date) As Boolean
            Dim styles As Globalization.DateTimeStyles = Globalization.DateTimeStyles.AllowWhiteSpaces Or Globalization.DateTimeStyles.NoCurrentDateDefault
            Return Date.TryParse(text, Globalization.CultureInfo.CurrentCulture, styles, value) OrElse
                Date.TryParse(text, Globalization.CultureInfo.InvariantCulture, styles, value)
        End Function

    End Module

End Namespace
