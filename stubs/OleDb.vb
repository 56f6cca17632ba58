' Stands in for System.Data.OleDb with the Jet 4.0 provider, which Mono lacks (a new
' OleDbConnection there ends the process) and which does not exist on Linux. Declared in the
' program's own source, these types take the place of System.Data's for every use in src/. The
' work goes to SQLite through Mono.Data.Sqlite, on the file that the connection string's Data
' Source names; when that file is missing it is created from the schema beside it (ODINData.sql
' for ODINData.mdb). What Jet does and SQLite does not, JetSql does: see its notes.
Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Public ConnectionString As String
        Friend Sqlite As Global.Mono.Data.Sqlite.SqliteConnection
        Friend DbPath As String

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                Return If(Sqlite Is Nothing, ConnectionState.Closed, ConnectionState.Open)
            End Get
        End Property

        Public Sub Open()
            If Sqlite IsNot Nothing Then Throw New InvalidOperationException("The connection was not closed. The connection's current state is open.")
            DbPath = JetSql.DataSource(ConnectionString)
            JetSql.CreateIfMissing(DbPath)
            Sqlite = JetSql.OpenFile(DbPath)
        End Sub

        Public Sub Close()
            If Sqlite IsNot Nothing Then
                SyncLock Sqlite
                    Sqlite.Dispose()
                End SyncLock
                Sqlite = Nothing
            End If
        End Sub

        ''' <summary>SQLite's transaction is the connection's: until Commit or Rollback the
        ''' connection serves only the thread that began it, and other threads' commands on it
        ''' wait.</summary>
        Public Function BeginTransaction() As OleDbTransaction
            Threading.Monitor.Enter(Sqlite)
            JetSql.Run(Me, "BEGIN")
            Return New OleDbTransaction With {.Connection = Me}
        End Function
    End Class

    Public Class OleDbTransaction
        Friend Connection As OleDbConnection

        Public Sub Commit()
            [End]("COMMIT")
        End Sub

        Public Sub Rollback()
            [End]("ROLLBACK")
        End Sub

        Private Sub [End](ByVal sql As String)
            Try
                JetSql.Run(Connection, sql)
            Finally
                Threading.Monitor.Exit(Connection.Sqlite)
            End Try
        End Sub
    End Class

    Public Class OleDbParameter
        Friend ParameterName As String
        Friend Value As Object
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Items As New List(Of OleDbParameter)

        ''' <summary>Jet binds by position: the name is kept but never used.</summary>
        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Dim p As New OleDbParameter With {.ParameterName = parameterName, .Value = value}
            Items.Add(p)
            Return p
        End Function
    End Class

    Public Class OleDbCommand
        Friend CommandText As String
        Friend Connection As OleDbConnection
        Public Transaction As OleDbTransaction
        Public ReadOnly Parameters As New OleDbParameterCollection

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        ''' <summary>The connection's transaction holds every command on it: the one given is
        ''' not needed.</summary>
        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection, ByVal transaction As OleDbTransaction)
            Me.New(cmdText, connection)
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Return JetSql.Execute(Me, Nothing)
        End Function

        ''' <summary>Reads every row at once, so that readers and writes on one file never block
        ''' each other. INSERT, UPDATE and DELETE run too and give an empty reader.</summary>
        Public Function ExecuteReader() As OleDbDataReader
            Dim r As New OleDbDataReader
            JetSql.Execute(Me, r)
            Return r
        End Function
    End Class

    Public Class OleDbDataReader
        Friend Names As New List(Of String)
        Friend Rows As New List(Of Object())
        Friend Kinds As String()
        Private position As Integer = -1
        Private closed As Boolean

        Public ReadOnly Property HasRows As Boolean
            Get
                Return Rows.Count > 0
            End Get
        End Property

        Public Function Read() As Boolean
            If closed Then Throw New InvalidOperationException("Invalid attempt to call Read when reader is closed.")
            If position < Rows.Count Then position += 1
            Return position < Rows.Count
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return GetValue(GetOrdinal(name))
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return GetValue(ordinal)
            End Get
        End Property

        Public Function GetValue(ByVal ordinal As Integer) As Object
            If closed OrElse position < 0 OrElse position >= Rows.Count Then Throw New InvalidOperationException("No data exists for the row/column.")
            Return Rows(position)(ordinal)
        End Function

        Public Function GetDateTime(ByVal ordinal As Integer) As DateTime
            Return CType(GetValue(ordinal), DateTime)
        End Function

        Private Function GetOrdinal(ByVal name As String) As Integer
            For i = 0 To Names.Count - 1
                If String.Equals(Names(i), name, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Throw New IndexOutOfRangeException(name)
        End Function

        Public ReadOnly Property IsClosed As Boolean
            Get
                Return closed
            End Get
        End Property

        Public Sub Close()
            closed = True
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Public SelectCommand As OleDbCommand

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        ''' <summary>Adds one column per result column (a repeated name gets a number, as
        ''' OleDb's adapter does) and one row per result row.</summary>
        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Dim r As New OleDbDataReader
            JetSql.Execute(SelectCommand, r)
            For i = 0 To r.Names.Count - 1
                Dim name = r.Names(i), n = 0
                While dataTable.Columns.Contains(name)
                    n += 1
                    name = r.Names(i) & n
                End While
                dataTable.Columns.Add(name, JetSql.ColumnType(r, i))
            Next
            For Each row In r.Rows
                dataTable.Rows.Add(row)
            Next
            Return r.Rows.Count
        End Function

        Public Sub Dispose()
        End Sub
    End Class

    ''' <summary>
    ''' The Jet rules, done for SQLite:
    ''' - dates: a DATETIME column stores 'yyyy-MM-dd HH:mm:ss' and reads back as Date. Text
    '''   written into one (CStr of a Date, a DateTimePicker's text) is read as CDate reads it,
    '''   in the current culture; #date# literals and Date parameters become the same text, so
    '''   equality and Like on them match. Empty text becomes Null; other text that is no date
    '''   fails as in Jet ("Data type mismatch").
    ''' - Yes/No: a YESNO column stores 1 or 0 (True, "True", "Yes", -1 ... count as 1) and reads
    '''   back as Boolean.
    ''' - LONG reads as Integer, DOUBLE as Double, as Jet's Long and Double do.
    ''' - ? parameters bind by position, whatever their names; TOP n becomes LIMIT n;
    '''   Like on a date column matches the date's CStr text too (Startdate like '%1/2/2024%');
    '''   "Delete * from" loses its *; an ORDER BY inside a UNION branch is dropped (the last one
    '''   orders the whole result); DateDiff(interval, a, b), CDate(x), Date() and Now() are
    '''   SQL functions.
    ''' - text compares without regard to case: the schema declares text COLLATE NOCASE.
    ''' - several connections on one file and several readers at once, from any thread: WAL
    '''   journal, a busy timeout, rows read in full at ExecuteReader, one command at a time
    '''   per connection.
    ''' </summary>
    Friend Module JetSql
        Private ReadOnly createLock As New Object
        Private functionsRegistered As Boolean
        Private ReadOnly tableColumns As New Dictionary(Of String, String())(StringComparer.OrdinalIgnoreCase)
        Friend Const IsoFormat As String = "yyyy-MM-dd HH:mm:ss"
        Private Const IsoGlob As String = "'[0-9][0-9][0-9][0-9]-[0-9][0-9]-[0-9][0-9] [0-9][0-9]:[0-9][0-9]:[0-9][0-9]'"

        Function DataSource(ByVal connectionString As String) As String
            For Each part In If(connectionString, "").Split(";"c)
                Dim kv = part.Split(New Char() {"="c}, 2)
                If kv.Length = 2 AndAlso kv(0).Trim().Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then
                    Return Global.System.IO.Path.GetFullPath(kv(1).Trim().Replace("\"c, "/"c))
                End If
            Next
            Throw New ArgumentException("The connection string names no Data Source.")
        End Function

        ''' <summary>Builds the database file from the .sql file beside it, under a temporary name
        ''' first so that no one opens a half-made file.</summary>
        Sub CreateIfMissing(ByVal path As String)
            SyncLock createLock
                If Global.System.IO.File.Exists(path) Then Return
                Dim schema = Global.System.IO.Path.ChangeExtension(path, ".sql")
                If Not Global.System.IO.File.Exists(schema) Then Throw New Global.System.IO.FileNotFoundException("Neither the database nor its schema exists: " & schema, schema)
                Dim temp = path & ".new"
                If Global.System.IO.File.Exists(temp) Then Global.System.IO.File.Delete(temp)
                Using c As New Global.Mono.Data.Sqlite.SqliteConnection("Data Source=" & temp & ";Version=3")
                    c.Open()
                    Using cmd = c.CreateCommand()
                        cmd.CommandText = Global.System.IO.File.ReadAllText(schema)
                        cmd.ExecuteNonQuery()
                    End Using
                End Using
                Global.System.IO.File.Move(temp, path)
            End SyncLock
        End Sub

        Function OpenFile(ByVal path As String) As Global.Mono.Data.Sqlite.SqliteConnection
            SyncLock createLock
                If Not functionsRegistered Then
                    For Each t In {GetType(JetDateDiff), GetType(JetCDate), GetType(JetDate), GetType(JetNow), GetType(JetYesNoValue), GetType(JetDateValue), GetType(JetLike)}
                        Global.Mono.Data.Sqlite.SqliteFunction.RegisterFunction(t)
                    Next
                    functionsRegistered = True
                End If
            End SyncLock
            Dim c As New Global.Mono.Data.Sqlite.SqliteConnection("Data Source=" & path & ";Version=3;Journal Mode=WAL;Default Timeout=30")
            c.Open()
            Using cmd = c.CreateCommand()
                cmd.CommandText = "PRAGMA busy_timeout=30000"
                cmd.ExecuteNonQuery()
            End Using
            Return c
        End Function

        ''' <summary>Runs the command; for a query, fills reader (when given) with every row.
        ''' Returns the rows changed by a write.</summary>
        Function Execute(ByVal command As OleDbCommand, ByVal reader As OleDbDataReader) As Integer
            Dim con = command.Connection
            If con Is Nothing OrElse con.Sqlite Is Nothing Then Throw New InvalidOperationException("ExecuteReader requires an open and available Connection. The connection's current state is closed.")
            Dim count As Integer
            Dim sql = Translate(command.CommandText, count)
            If count > command.Parameters.Items.Count Then Throw New InvalidOperationException("No value given for one or more required parameters.")
            Dim write = Text.RegularExpressions.Regex.Match(sql, "^\s*(?:insert\s+into|update)\s+\[?(\w+)", Text.RegularExpressions.RegexOptions.IgnoreCase)
            SyncLock con.Sqlite
                Using cmd = con.Sqlite.CreateCommand()
                    cmd.CommandText = sql
                    For i = 0 To count - 1
                        cmd.Parameters.AddWithValue("@p" & i, ToSqlite(command.Parameters.Items(i).Value))
                    Next
                    If write.Success Then
                        Return WriteAndNormalise(con, cmd, write.Groups(1).Value)
                    ElseIf reader Is Nothing OrElse Not Text.RegularExpressions.Regex.IsMatch(sql, "^\s*select\b", Text.RegularExpressions.RegexOptions.IgnoreCase) Then
                        Return cmd.ExecuteNonQuery()
                    End If
                    Using r = cmd.ExecuteReader()
                        Dim kinds(r.FieldCount - 1) As String
                        For i = 0 To r.FieldCount - 1
                            reader.Names.Add(r.GetName(i))
                            kinds(i) = r.GetDataTypeName(i).ToUpperInvariant()
                        Next
                        While r.Read()
                            Dim row(r.FieldCount - 1) As Object
                            For i = 0 To r.FieldCount - 1
                                row(i) = FromSqlite(r, i, kinds(i))
                            Next
                            reader.Rows.Add(row)
                        End While
                        reader.Kinds = kinds
                    End Using
                    Return -1
                End Using
            End SyncLock
        End Function

        ''' <summary>Runs an INSERT or UPDATE, brings the table's Yes/No and date columns to their
        ''' stored forms, and undoes it all, as Jet refuses it, when a value is left that its
        ''' column cannot hold (text that is no date, no Yes/No or no number).</summary>
        Private Function WriteAndNormalise(ByVal con As OleDbConnection, ByVal cmd As Global.Mono.Data.Sqlite.SqliteCommand, ByVal table As String) As Integer
            Dim sets As New List(Of String), wheres As New List(Of String), bad As New List(Of String)
            For Each col In Columns(con, table)
                Dim parts = col.Split(" "c)
                Dim c = "[" & parts(0) & "]"
                Select Case parts(1)
                    Case "YESNO"
                        sets.Add(c & "=JetYesNoValue(" & c & ")")
                        wheres.Add("(" & c & " IS NOT NULL AND (typeof(" & c & ")<>'integer' OR " & c & " NOT IN (0,1)))")
                        bad.Add("(" & c & " IS NOT NULL AND typeof(" & c & ")<>'integer')")
                    Case "DATETIME"
                        sets.Add(c & "=JetDateValue(" & c & ")")
                        wheres.Add("(" & c & " IS NOT NULL AND (typeof(" & c & ")<>'text' OR " & c & " NOT GLOB " & IsoGlob & "))")
                        bad.Add("(" & c & " IS NOT NULL AND NOT (typeof(" & c & ")='text' AND " & c & " GLOB " & IsoGlob & "))")
                    Case "LONG", "DOUBLE"
                        bad.Add("typeof(" & c & ")='text'")
                End Select
            Next
            If bad.Count = 0 Then Return cmd.ExecuteNonQuery()
            Run(con, "SAVEPOINT jetwrite")
            Try
                Dim n = cmd.ExecuteNonQuery()
                If sets.Count > 0 Then Run(con, "UPDATE [" & table & "] SET " & String.Join(",", sets) & " WHERE " & String.Join(" OR ", wheres))
                If CLng(Run(con, "SELECT count(*) FROM [" & table & "] WHERE " & String.Join(" OR ", bad))) > 0 Then
                    Throw New InvalidOperationException("Data type mismatch in criteria expression.")
                End If
                Run(con, "RELEASE jetwrite")
                Return n
            Catch
                Run(con, "ROLLBACK TO jetwrite")
                Run(con, "RELEASE jetwrite")
                Throw
            End Try
        End Function

        Function Run(ByVal con As OleDbConnection, ByVal sql As String) As Object
            Using cmd = con.Sqlite.CreateCommand()
                cmd.CommandText = sql
                Return cmd.ExecuteScalar()
            End Using
        End Function

        ''' <summary>"name TYPE" for each column of the table, read once per table.</summary>
        Private Function Columns(ByVal con As OleDbConnection, ByVal table As String) As String()
            Dim key = con.DbPath & "|" & table
            SyncLock tableColumns
                Dim found As String() = Nothing
                If tableColumns.TryGetValue(key, found) Then Return found
            End SyncLock
            Dim list As New List(Of String)
            Using cmd = con.Sqlite.CreateCommand()
                cmd.CommandText = "PRAGMA table_info([" & table & "])"
                Using r = cmd.ExecuteReader()
                    While r.Read()
                        list.Add(CStr(r("name")) & " " & CStr(r("type")).ToUpperInvariant())
                    End While
                End Using
            End Using
            SyncLock tableColumns
                tableColumns(key) = list.ToArray()
            End SyncLock
            Return list.ToArray()
        End Function

        ''' <summary>
        ''' Jet's SQL as SQLite's: literals are set aside first, so that nothing inside quotes is
        ''' changed; each ? becomes @p0, @p1 ... in order; #date# becomes the stored date text.
        ''' </summary>
        Function Translate(ByVal sql As String, ByRef count As Integer) As String
            Dim literals As New List(Of String)
            Dim sb As New Text.StringBuilder
            count = 0
            Dim i = 0
            While i < sql.Length
                Dim c = sql(i)
                If c = "'"c OrElse c = """"c OrElse c = "["c Then
                    Dim close = If(c = "["c, "]"c, c)
                    Dim j = i + 1
                    Do
                        j = sql.IndexOf(close, j)
                        If j < 0 Then
                            j = sql.Length - 1
                            Exit Do
                        End If
                        If c <> "["c AndAlso j + 1 < sql.Length AndAlso sql(j + 1) = close Then
                            j += 2
                        Else
                            Exit Do
                        End If
                    Loop
                    Dim lit = sql.Substring(i, j - i + 1)
                    If c = """"c Then lit = "'" & lit.Substring(1, lit.Length - 2).Replace("""""", """").Replace("'", "''") & "'"
                    sb.Append(ChrW(1) & literals.Count & ChrW(1))
                    literals.Add(lit)
                    i = j + 1
                ElseIf c = "#"c AndAlso sql.IndexOf("#"c, i + 1) > i Then
                    Dim j = sql.IndexOf("#"c, i + 1)
                    Dim d As DateTime
                    If Not ParseDate(sql.Substring(i + 1, j - i - 1), d) Then Throw New InvalidOperationException("Syntax error in date in query expression '" & sql.Substring(i, j - i + 1) & "'.")
                    sb.Append(ChrW(1) & literals.Count & ChrW(1))
                    literals.Add("'" & d.ToString(IsoFormat, Globalization.CultureInfo.InvariantCulture) & "'")
                    i = j + 1
                ElseIf c = "?"c Then
                    sb.Append("@p" & count)
                    count += 1
                    i += 1
                Else
                    sb.Append(c)
                    i += 1
                End If
            End While
            Dim s = sb.ToString()
            Dim opt = Text.RegularExpressions.RegexOptions.IgnoreCase
            s = Text.RegularExpressions.Regex.Replace(s, "^(\s*delete)\s+\*\s+(from\b)", "$1 $2", opt)
            Dim top = Text.RegularExpressions.Regex.Match(s, "^(\s*select\s+(?:distinct\s+)?)top\s+(\d+)\s+", opt)
            If top.Success Then s = top.Groups(1).Value & s.Substring(top.Length).TrimEnd() & " LIMIT " & top.Groups(2).Value
            ' Jet compares a date column with date text as dates: in a WHERE clause, a quoted
            ' literal after a comparison that reads as a whole date becomes the stored form.
            Dim where = Text.RegularExpressions.Regex.Match(s, "\bwhere\b", opt)
            If where.Success Then
                For Each m As Text.RegularExpressions.Match In Text.RegularExpressions.Regex.Matches(s.Substring(where.Index), "(?:=|<|>|\bbetween|\band)\s*" & ChrW(1) & "(\d+)" & ChrW(1), opt)
                    Dim k = CInt(m.Groups(1).Value), d As DateTime
                    If literals(k).StartsWith("'") AndAlso ParseWholeDate(literals(k).Substring(1, literals(k).Length - 2), d) Then literals(k) = "'" & DateText(d) & "'"
                Next
            End If
            If Text.RegularExpressions.Regex.IsMatch(s, "\bunion\b", opt) Then
                s = Text.RegularExpressions.Regex.Replace(s, "\border\s+by\s+[^()]*?(?=\bunion\b)", "", opt)
            End If
            Return Text.RegularExpressions.Regex.Replace(s, ChrW(1) & "(\d+)" & ChrW(1), Function(m) literals(CInt(m.Groups(1).Value)))
        End Function

        ''' <summary>Date text as CDate reads it (current culture), the stored form, then the
        ''' invariant culture.</summary>
        Function ParseDate(ByVal text As String, ByRef d As DateTime) As Boolean
            text = text.Trim()
            Return DateTime.TryParseExact(text, IsoFormat, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d) OrElse
                DateTime.TryParse(text, Globalization.CultureInfo.CurrentCulture, Globalization.DateTimeStyles.None, d) OrElse
                DateTime.TryParse(text, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d)
        End Function

        ''' <summary>Text that is a whole date as CStr or a DateTimePicker writes it (a date, or
        ''' a date and time), in the current or the invariant culture; not a time alone.</summary>
        Function ParseWholeDate(ByVal text As String, ByRef d As DateTime) As Boolean
            For Each c In {Globalization.CultureInfo.CurrentCulture, Globalization.CultureInfo.InvariantCulture}
                Dim f = c.DateTimeFormat
                Dim formats = {f.ShortDatePattern, f.ShortDatePattern & " " & f.LongTimePattern, f.ShortDatePattern & " " & f.ShortTimePattern, IsoFormat}
                If DateTime.TryParseExact(text.Trim(), formats, c, Globalization.DateTimeStyles.AllowWhiteSpaces, d) Then Return True
            Next
            Return False
        End Function

        Function DateText(ByVal d As DateTime) As String
            Return d.ToString(IsoFormat, Globalization.CultureInfo.InvariantCulture)
        End Function

        ''' <summary>A SQL value as a date: Nothing when it is Null, empty or no date.</summary>
        Function AsDate(ByVal v As Object) As DateTime?
            Dim d As DateTime
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return Nothing
            If TypeOf v Is String AndAlso ParseDate(CStr(v), d) Then Return d
            Return Nothing
        End Function

        Private Function ToSqlite(ByVal v As Object) As Object
            If v Is Nothing Then Return DBNull.Value
            If TypeOf v Is DateTime Then Return DateText(CDate(v))
            If TypeOf v Is Boolean Then Return If(CBool(v), 1, 0)
            If TypeOf v Is Decimal Then Return CDbl(v)
            Return v
        End Function

        ''' <summary>A stored value as Jet gives it, by the column's declared type.</summary>
        Private Function FromSqlite(ByVal r As Global.Mono.Data.Sqlite.SqliteDataReader, ByVal i As Integer, ByVal kind As String) As Object
            If r.IsDBNull(i) Then Return DBNull.Value
            If kind = "DATETIME" Then
                Dim d As DateTime
                Dim raw As Object
                Try
                    raw = r.GetString(i)
                Catch ex As InvalidCastException
                    raw = r.GetValue(i)
                End Try
                If TypeOf raw Is String AndAlso ParseDate(CStr(raw), d) Then Return d
                Return raw
            End If
            Dim v = r.GetValue(i)
            Select Case kind
                Case "YESNO"
                    Return YesNo(v)
                Case "DOUBLE"
                    If TypeOf v Is Long OrElse TypeOf v Is Double Then Return CDbl(v)
            End Select
            If kind.StartsWith("TEXT") AndAlso Not TypeOf v Is String Then Return Convert.ToString(v, Globalization.CultureInfo.InvariantCulture)
            If TypeOf v Is Long AndAlso CLng(v) >= Integer.MinValue AndAlso CLng(v) <= Integer.MaxValue Then Return CInt(v)
            Return v
        End Function

        Function YesNo(ByVal v As Object) As Object
            If TypeOf v Is Boolean Then Return v
            If TypeOf v Is String Then
                Select Case CStr(v).Trim().ToLowerInvariant()
                    Case "true", "yes", "on" : Return True
                    Case "false", "no", "off", "" : Return False
                End Select
                Dim n As Double
                If Double.TryParse(CStr(v), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, n) Then Return n <> 0
                Return v
            End If
            Return Convert.ToDouble(v) <> 0
        End Function

        ''' <summary>The .NET type of a result column, for a DataTable.</summary>
        Function ColumnType(ByVal r As OleDbDataReader, ByVal i As Integer) As Type
            Select Case r.Kinds(i)
                Case "YESNO" : Return GetType(Boolean)
                Case "DATETIME" : Return GetType(DateTime)
                Case "LONG" : Return GetType(Integer)
                Case "DOUBLE" : Return GetType(Double)
            End Select
            If r.Kinds(i).StartsWith("TEXT") Then Return GetType(String)
            Return GetType(Object)
        End Function
    End Module

    ''' <summary>Jet's DateDiff(interval, a, b): b minus a in whole intervals ('d' days ...).</summary>
    <Global.Mono.Data.Sqlite.SqliteFunction(Name:="DateDiff", Arguments:=3, FuncType:=Global.Mono.Data.Sqlite.FunctionType.Scalar)>
    Friend Class JetDateDiff
        Inherits Global.Mono.Data.Sqlite.SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Dim a = JetSql.AsDate(args(1)), b = JetSql.AsDate(args(2))
            If a Is Nothing OrElse b Is Nothing OrElse args(0) Is Nothing OrElse TypeOf args(0) Is DBNull Then Return DBNull.Value
            Return Microsoft.VisualBasic.DateAndTime.DateDiff(CStr(args(0)), a.Value, b.Value)
        End Function
    End Class

    ''' <summary>Jet's CDate(x): the date in its stored form; Null when x is no date.</summary>
    <Global.Mono.Data.Sqlite.SqliteFunction(Name:="CDate", Arguments:=1, FuncType:=Global.Mono.Data.Sqlite.FunctionType.Scalar)>
    Friend Class JetCDate
        Inherits Global.Mono.Data.Sqlite.SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Dim d = JetSql.AsDate(args(0))
            Return If(d Is Nothing, CObj(DBNull.Value), JetSql.DateText(d.Value))
        End Function
    End Class

    ''' <summary>Jet's Date(): today at midnight, in the stored form.</summary>
    <Global.Mono.Data.Sqlite.SqliteFunction(Name:="Date", Arguments:=0, FuncType:=Global.Mono.Data.Sqlite.FunctionType.Scalar)>
    Friend Class JetDate
        Inherits Global.Mono.Data.Sqlite.SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Return JetSql.DateText(DateTime.Today)
        End Function
    End Class

    ''' <summary>Jet's Now(): the local date and time, in the stored form.</summary>
    <Global.Mono.Data.Sqlite.SqliteFunction(Name:="Now", Arguments:=0, FuncType:=Global.Mono.Data.Sqlite.FunctionType.Scalar)>
    Friend Class JetNow
        Inherits Global.Mono.Data.Sqlite.SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Return JetSql.DateText(DateTime.Now)
        End Function
    End Class

    ''' <summary>A value written into a Yes/No column, as the 1 or 0 stored there.</summary>
    <Global.Mono.Data.Sqlite.SqliteFunction(Name:="JetYesNoValue", Arguments:=1, FuncType:=Global.Mono.Data.Sqlite.FunctionType.Scalar)>
    Friend Class JetYesNoValue
        Inherits Global.Mono.Data.Sqlite.SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If args(0) Is Nothing OrElse TypeOf args(0) Is DBNull Then Return DBNull.Value
            Dim b = JetSql.YesNo(args(0))
            Return If(TypeOf b Is Boolean, CObj(If(CBool(b), 1, 0)), b)
        End Function
    End Class

    ''' <summary>A value written into a date column, as the text stored there: empty text is
    ''' Null, text that is no date stays as it is (and the write then fails).</summary>
    <Global.Mono.Data.Sqlite.SqliteFunction(Name:="JetDateValue", Arguments:=1, FuncType:=Global.Mono.Data.Sqlite.FunctionType.Scalar)>
    Friend Class JetDateValue
        Inherits Global.Mono.Data.Sqlite.SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If args(0) Is Nothing OrElse TypeOf args(0) Is DBNull Then Return DBNull.Value
            If TypeOf args(0) Is String AndAlso CStr(args(0)).Trim() = "" Then Return DBNull.Value
            Dim d = JetSql.AsDate(args(0))
            Return If(d Is Nothing, args(0), CObj(JetSql.DateText(d.Value)))
        End Function
    End Class
    ''' <summary>X LIKE pattern, % and _ as wildcards, without regard to case; a stored date
    ''' matches when its text as CStr writes it does, as in Jet.</summary>
    <Global.Mono.Data.Sqlite.SqliteFunction(Name:="like", Arguments:=2, FuncType:=Global.Mono.Data.Sqlite.FunctionType.Scalar)>
    Friend Class JetLike
        Inherits Global.Mono.Data.Sqlite.SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If args(0) Is Nothing OrElse TypeOf args(0) Is DBNull OrElse args(1) Is Nothing OrElse TypeOf args(1) Is DBNull Then Return DBNull.Value
            Dim pattern = "^" & Text.RegularExpressions.Regex.Escape(Convert.ToString(args(0), Globalization.CultureInfo.InvariantCulture)).Replace("%", ".*").Replace("_", ".") & "$"
            Dim value = Convert.ToString(args(1), Globalization.CultureInfo.InvariantCulture)
            Dim opt = Text.RegularExpressions.RegexOptions.IgnoreCase Or Text.RegularExpressions.RegexOptions.Singleline
            If Text.RegularExpressions.Regex.IsMatch(value, pattern, opt) Then Return 1
            Dim d As DateTime
            If DateTime.TryParseExact(value, JetSql.IsoFormat, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d) AndAlso
                Text.RegularExpressions.Regex.IsMatch(CStr(d), pattern, opt) Then Return 1
            Return 0
        End Function
    End Class
End Namespace
