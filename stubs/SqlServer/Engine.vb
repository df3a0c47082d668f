' Stand-in for Microsoft SQL Server: runs T-SQL statements of one connection on its SQLite database
' (IF/ELSE, BEGIN/END, DECLARE/SET variables, transactions, CREATE/ALTER TABLE with SQL Server types, IDENTITY,
' UPDATE/DELETE with FROM joins, SELECT INTO, sp_rename, system views).
Imports Microsoft.Data.Sqlite

Public Class Engine
    Implements IDisposable

    Private Shared ReadOnly Sessions As New List(Of Engine)
    Private Shared ReadOnly DatabaseNames As New List(Of String)
    Private Shared nextSpid As Integer = 51
    ' SQLSERVER_TRACE=1 prints each SQLite statement run
    Private Shared ReadOnly Trace As Boolean = Environment.GetEnvironmentVariable("SQLSERVER_TRACE") = "1"

    Public ReadOnly DatabaseName As String
    Public HostName As String = ""
    Public ProgramName As String = ""
    Public ReadOnly Spid As Integer
    Public FmtOnly, Browse, NoCount As Boolean
    Public LastEndWasCommit As Boolean
    Private ReadOnly conn As SqliteConnection
    Private vars As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
    Private textColumns As Dictionary(Of String, String)
    Private viewsMade As Boolean
    Private identityValue As Object

    Public ReadOnly Property LastIdentity As Object
        Get
            Return identityValue
        End Get
    End Property
    Private rowCount As Long
    Private stopBatch As Boolean

    Public Sub New(name As String)
        DatabaseName = name
        SyncLock Sessions
            Sessions.Add(Me)
            If Not DatabaseNames.Contains(name, StringComparer.OrdinalIgnoreCase) Then DatabaseNames.Add(name)
            Spid = nextSpid : nextSpid += 1
        End SyncLock
        ' no pooling: each session starts on a SQLite connection of its own, without another session's temp views and tables
        conn = New SqliteConnection("Data Source=" & DatabaseFile(name) & ";Default Timeout=30;Pooling=False")
        conn.Open()
        Values.Register(conn, Me)
        Run("PRAGMA journal_mode=WAL")
        Run("CREATE TABLE IF NOT EXISTS __identity(tbl TEXT COLLATE NOCASE PRIMARY KEY, col TEXT, seed INTEGER, incr INTEGER, last INTEGER)")
        Run("CREATE TABLE IF NOT EXISTS __routines(name TEXT COLLATE NOCASE PRIMARY KEY, sql TEXT)")
        For Each row In DirectCast(Run("SELECT sql FROM __routines", True), ResultSet).Rows
            DefineFunction(Tokenize(CStr(row(0))))
        Next
    End Sub

    Public Shared Function DatabaseNameOf(id As Integer) As String
        SyncLock Sessions
            Return If(id >= 1 AndAlso id <= DatabaseNames.Count, DatabaseNames(id - 1), Nothing)
        End SyncLock
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        SyncLock Sessions
            Sessions.Remove(Me)
        End SyncLock
        conn.Dispose()
    End Sub

    ' ---- transactions ----
    Public ReadOnly Property InTransaction As Boolean
        Get
            Return beginPending OrElse SQLitePCL.raw.sqlite3_get_autocommit(conn.Handle) = 0
        End Get
    End Property

    ' @@TRANCOUNT: a BEGIN inside a transaction only counts; the outermost COMMIT commits
    Private tranCount As Integer
    ' A transaction takes SQLite's write lock with its first statement, not at BEGIN; when the first batch of a
    ' transaction fails as a whole, nothing was done, so the lock is let go again (SQL Server undoes a failed
    ' statement and locks only what a statement touches, so a transaction the client leaves open after a failed
    ' statement does not stop the other connections).
    Private beginPending, lockTakenInBatch As Boolean

    Public Sub Begin()
        If Not InTransaction Then beginPending = True : tranCount = 0
        tranCount += 1
    End Sub

    ' IMMEDIATE: the write lock is taken at once, so a transaction never has to upgrade a stale read
    Private Sub TakeWriteLock()
        If Not beginPending Then Return
        beginPending = False : lockTakenInBatch = True
        Run("BEGIN IMMEDIATE")
    End Sub

    Public Sub Commit()
        If Not InTransaction Then Throw New InvalidOperationException("The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.")
        tranCount -= 1
        If tranCount <= 0 Then EndTransaction("COMMIT") : LastEndWasCommit = True : tranCount = 0
    End Sub

    Public Sub Rollback()
        If Not InTransaction Then Throw New InvalidOperationException("The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.")
        EndTransaction("ROLLBACK") : LastEndWasCommit = False : tranCount = 0
    End Sub

    Private Sub EndTransaction(sql As String)
        If beginPending Then beginPending = False Else Run(sql)
    End Sub

    ''' <summary>Resets the session: open transaction rolled back, SET options and #temp tables gone.</summary>
    Public Sub Reset()
        If InTransaction Then Rollback()
        FmtOnly = False : Browse = False : NoCount = False
        For Each row In DirectCast(Run("SELECT name FROM sqlite_temp_master WHERE type = 'table' AND name LIKE '#%'", True), ResultSet).Rows
            Run("DROP TABLE temp." & New Tok("q"c, CStr(row(0))).Sql())
        Next
    End Sub

    ' ---- batches ----
    Public Function Execute(sql As String, params As Dictionary(Of String, Object)) As List(Of Object)
        If Trace Then Console.Error.WriteLine("[" & Spid & "] batch: " & sql)
        Dim results As New List(Of Object)
        vars = New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        If params IsNot Nothing Then
            ' a date written as text in a parameter is stored and compared like a date literal
            For Each p In params
                vars(If(p.Key.StartsWith("@"), p.Key, "@" & p.Key)) = If(TypeOf p.Value Is String, NormalizeDateText(CStr(p.Value)), p.Value)
            Next
        End If
        stopBatch = False
        lockTakenInBatch = False
        Try
            Dim units = SplitStatements(Tokenize(sql))
            Dim i = 0
            While i < units.Count AndAlso Not stopBatch
                RunUnit(units, i, results)
            End While
        Catch ex As Exception
            results.Add(ErrorOf(ex))
            If Trace Then Console.Error.WriteLine("[" & Spid & "] error: " & ex.Message)
        End Try
        If lockTakenInBatch AndAlso results.Count > 0 AndAlso results.All(Function(r) TypeOf r Is StatementError) AndAlso
           SQLitePCL.raw.sqlite3_get_autocommit(conn.Handle) = 0 Then
            Run("ROLLBACK") : beginPending = True
        End If
        Return results
    End Function

    ''' <summary>SQLite's message in SQL Server's words where they differ, with SQL Server's error number.</summary>
    Private Shared Function ErrorOf(ex As Exception) As StatementError
        Dim m = ex.Message
        ' a statement cut short leaves the translation without its parts
        If TypeOf ex Is ArgumentOutOfRangeException OrElse TypeOf ex Is IndexOutOfRangeException Then m = "Incorrect syntax near the end of the statement."
        If TypeOf ex Is SqliteException Then m = Regex.Replace(m, "^SQLite Error \d+: '(.*)'\.?$", "$1", RegexOptions.Singleline)
        For Each p In ErrorForms
            Dim hit = Regex.Match(m, p.Item1)
            If hit.Success Then Return New StatementError With {.Number = p.Item2, .Message = If(p.Item3 = "$0", m, hit.Result(p.Item3))}
        Next
        Return New StatementError With {.Message = m}
    End Function

    Private Shared ReadOnly ErrorForms As Tuple(Of String, Integer, String)() = {
        Tuple.Create("^no such table: (?:main\.)?(.*)$", 208, "Invalid object name '$1'."),
        Tuple.Create("^no such column: (.*)$", 207, "Invalid column name '$1'."),
        Tuple.Create("^(?:table|view|index) ""?([^""]*)""? already exists$|^there is already (?:a|an) \w+ named (.*)$", 2714, "There is already an object named '$1$2' in the database."),
        Tuple.Create("^UNIQUE constraint failed: (.*)$", 2627, "Violation of PRIMARY KEY or UNIQUE KEY constraint. Cannot insert duplicate key ($1)."),
        Tuple.Create("^NOT NULL constraint failed: (.*)\.(.*)$", 515, "Cannot insert the value NULL into column '$2', table '$1'; column does not allow nulls. INSERT fails."),
        Tuple.Create("^Column names in each table must be unique", 2705, "$0"),
        Tuple.Create("^Invalid column name", 207, "$0"),
        Tuple.Create("^Cannot find the object", 4902, "$0"),
        Tuple.Create("^Incorrect syntax|syntax error|incomplete input", 102, "$0"),
        Tuple.Create("^Must declare the scalar variable", 137, "$0"),
        Tuple.Create("^Could not find stored procedure", 2812, "$0"),
        Tuple.Create("^Conversion failed", 245, "$0")}

    Private Sub RunUnit(units As List(Of List(Of Tok)), ByRef i As Integer, results As List(Of Object))
        If i >= units.Count Then Throw New FormatException("Incorrect syntax near the end of the batch.")
        Dim u = units(i)
        Select Case u(0).U
            Case "IF"
                Dim cond = EvalScalar("CASE WHEN " & Expr(u.GetRange(1, u.Count - 1), Me) & " THEN 1 ELSE 0 END")
                i += 1
                If CLng(cond) = 1 Then RunUnit(units, i, results) Else SkipUnit(units, i)
                If i < units.Count AndAlso units(i)(0).U = "ELSE" Then
                    i += 1
                    If CLng(cond) = 1 Then SkipUnit(units, i) Else RunUnit(units, i, results)
                End If
            Case "BEGIN"
                If u.Count = 1 Then
                    i += 1
                    While i < units.Count AndAlso units(i)(0).U <> "END" AndAlso Not stopBatch
                        RunUnit(units, i, results)
                    End While
                    i += 1
                Else
                    Statement(u, results) : i += 1
                End If
            Case "ELSE", "END"
                i += 1
            Case Else
                Statement(u, results) : i += 1
        End Select
    End Sub

    Private Sub SkipUnit(units As List(Of List(Of Tok)), ByRef i As Integer)
        If i >= units.Count Then Return
        Dim first = units(i)(0).U
        If first = "IF" Then
            i += 1 : SkipUnit(units, i)
            If i < units.Count AndAlso units(i)(0).U = "ELSE" Then i += 1 : SkipUnit(units, i)
        ElseIf first = "BEGIN" AndAlso units(i).Count = 1 Then
            i += 1
            While i < units.Count AndAlso units(i)(0).U <> "END"
                SkipUnit(units, i)
            End While
            i += 1
        Else
            i += 1
        End If
    End Sub

    ''' <summary>Runs one statement; an error stops the batch and reaches the client as an error token.</summary>
    Private Sub Statement(u As List(Of Tok), results As List(Of Object))
        Dim first = u(0).U
        Dim second = If(u.Count > 1, u(1).U, "")
        Select Case first
            Case "SELECT", "WITH", "("
                If u.Count > 2 AndAlso u(1).Kind = "v"c AndAlso u(2).Text = "=" Then
                    AssignSelect(u)
                    If Not NoCount Then results.Add(New StatementDone With {.Count = rowCount})
                    Return
                End If
                Dim into = u.FindIndex(Function(x) x.U = "INTO")
                Dim from = u.FindIndex(Function(x) x.U = "FROM")
                If into > 0 AndAlso (from < 0 OrElse into < from) AndAlso first = "SELECT" Then
                    Dim target = u(into + 1)
                    Dim rest = u.GetRange(0, into)
                    rest.AddRange(u.Skip(into + 2))
                    Run("CREATE " & If(target.Text.StartsWith("#"), "TEMP ", "") & "TABLE " & target.Sql() & " AS " & Expr(rest, Me))
                    Changed()
                    results.Add(New StatementDone With {.Count = EvalCount(target.Sql())})
                    Return
                End If
                Dim sql = Expr(u, Me)
                selectToks = If(first = "SELECT", u, Nothing)
                Try
                    Dim res = Run(sql)
                    If Browse AndAlso TypeOf res Is ResultSet Then res = WithHiddenKeys(sql, DirectCast(res, ResultSet))
                    results.Add(res)
                Finally
                    selectToks = Nothing
                End Try
            Case "INSERT"
                If second = "BULK" Then
                    ' INSERT BULK table (columns): the rows follow in a bulk load message
                    bulkTable = TableName(u, 2)
                    results.Add(New StatementDone())
                    Return
                End If
                Dim k = If(second = "INTO", 2, 1)
                Dim table = TableName(u, k)
                Dim rest = u.GetRange(k, u.Count - k)
                Dim r = Run("INSERT INTO " & Expr(rest, Me))
                If TypeOf r Is StatementDone AndAlso DirectCast(r, StatementDone).Count > 0 Then
                    Dim id = EvalScalar("SELECT last FROM __identity WHERE tbl = @__t", table)
                    If Not Values.IsNull(id) Then identityValue = id
                End If
                results.Add(Counted(r))
            Case "UPDATE"
                results.Add(Counted(Run(UpdateSql(u))))
            Case "DELETE"
                results.Add(Counted(Run(DeleteSql(u))))
            Case "TRUNCATE"
                results.Add(Counted(Run("DELETE FROM " & Expr(u.GetRange(2, u.Count - 2), Me))))
            Case "CREATE"
                Dim kind = u.First(Function(x) {"TABLE", "INDEX", "VIEW", "FUNCTION", "PROCEDURE", "PROC", "TRIGGER"}.Contains(x.U)).U
                If kind = "TABLE" Then
                    Schema.CreateTable(Me, u)
                ElseIf kind = "INDEX" Then
                    Dim cleaned = u.Where(Function(x) x.U <> "CLUSTERED" AndAlso x.U <> "NONCLUSTERED").ToList()
                    Dim onAt = cleaned.FindLastIndex(Function(x) x.U = "ON")
                    Dim close = cleaned.FindLastIndex(Function(x) x.Text = ")")
                    If onAt > close Then cleaned = cleaned.GetRange(0, onAt)
                    Dim withAt = cleaned.FindLastIndex(Function(x) x.U = "WITH")
                    If withAt > 0 AndAlso withAt > cleaned.FindIndex(Function(x) x.Text = "(") Then cleaned = cleaned.GetRange(0, withAt)
                    ' SQL Server names an index within its table, SQLite in the names of the tables: an index named
                    ' like a table or view is kept as "table.index"
                    Dim at = cleaned.FindIndex(Function(x) x.U = "INDEX") + 1
                    If CLng(EvalScalar("SELECT count(*) FROM sqlite_master WHERE type IN ('table', 'view') AND name = @__t COLLATE NOCASE", cleaned(at).Text)) > 0 Then
                        cleaned(at) = New Tok("q"c, TableName(cleaned, at + 2) & "." & cleaned(at).Text)
                    End If
                    Run(Expr(cleaned, Me))
                ElseIf kind = "VIEW" Then
                    Run(Expr(ViewBody(u), Me))
                ElseIf kind = "FUNCTION" Then
                    Dim k = u.FindIndex(Function(x) x.U = "FUNCTION") + 1
                    If CLng(EvalScalar("SELECT count(*) FROM __routines WHERE name = @__t", TableName(u, k))) > 0 Then
                        Throw New InvalidOperationException("There is already an object named '" & TableName(u, k) & "' in the database.")
                    End If
                    Dim name = DefineFunction(u)
                    Run("INSERT INTO __routines VALUES (@__t, @__u)", False, name, String.Join(" ", u.Select(Function(x) x.Sql())))
                Else
                    Throw New NotSupportedException("CREATE " & kind & " is not supported by this server.")
                End If
                Changed()
                results.Add(New StatementDone())
            Case "ALTER"
                If second = "TABLE" Then
                    Schema.AlterTable(Me, u)
                ElseIf second = "VIEW" Then
                    Run("DROP VIEW IF EXISTS " & TableSql(u, 2))
                    u(0) = New Tok("w"c, "CREATE")
                    Run(Expr(ViewBody(u), Me))
                Else
                    Throw New NotSupportedException("ALTER " & second & " is not supported by this server.")
                End If
                Changed()
                results.Add(New StatementDone())
            Case "DROP"
                If second = "INDEX" Then
                    Dim name = u(u.Count - 1)
                    Dim onAt = u.FindIndex(Function(x) x.U = "ON")
                    If onAt > 0 Then name = u(onAt - 1)
                    Dim owner = If(onAt > 0, TableName(u, onAt + 1), If(u.Count > 4 AndAlso u(u.Count - 2).Text = ".", u(u.Count - 3).Text, ""))
                    If CLng(EvalScalar("SELECT count(*) FROM sqlite_master WHERE type = 'index' AND name = @__t COLLATE NOCASE", owner & "." & name.Text)) > 0 Then name = New Tok("q"c, owner & "." & name.Text)
                    Run("DROP INDEX " & name.Sql())
                ElseIf second = "FUNCTION" Then
                    If DirectCast(Run("DELETE FROM __routines WHERE name = @__t", False, TableName(u, 2)), StatementDone).Count = 0 Then
                        Throw New InvalidOperationException("Cannot drop the function '" & TableName(u, 2) & "', because it does not exist or you do not have permission.")
                    End If
                Else
                    Run(Expr(u, Me))
                    If second = "TABLE" Then Run("DELETE FROM __identity WHERE tbl = @__t", False, TableName(u, 2))
                End If
                Changed()
                results.Add(New StatementDone())
            Case "SET"
                SetStatement(u)
            Case "DECLARE"
                For Each d In SplitCommas(u.GetRange(1, u.Count - 1))
                    Dim eq = d.FindIndex(Function(x) x.Text = "=")
                    Dim isText = d.Count > 1 AndAlso Regex.IsMatch(d(If(d(1).U = "AS" AndAlso d.Count > 2, 2, 1)).Text, "char|text", RegexOptions.IgnoreCase)
                    vars(d(0).Text) = If(eq > 0, EvalScalar("SELECT " & Expr(d.GetRange(eq + 1, d.Count - eq - 1), Me)), If(isText, DeclaredText, Nothing))
                Next
            Case "BEGIN"
                Begin()
                results.Add(New StatementDone())
            Case "COMMIT"
                Commit() : results.Add(New StatementDone())
            Case "ROLLBACK"
                Rollback() : results.Add(New StatementDone())
            Case "EXEC", "EXECUTE"
                Exec(u, results)
            Case "PRINT", "USE"
            Case "RETURN"
                If u.Count > 1 Then returnValue = EvalScalar("SELECT " & Expr(u.GetRange(1, u.Count - 1), Me))
                stopBatch = True
            Case Else
                Throw New FormatException("Incorrect syntax near '" & u(0).Text & "'.")
        End Select
    End Sub

    ''' <summary>CREATE VIEW v AS (SELECT ...): SQLite takes the SELECT without the brackets.</summary>
    Private Shared Function ViewBody(u As List(Of Tok)) As List(Of Tok)
        Dim asAt = u.FindIndex(Function(x) x.U = "AS")
        If asAt > 0 AndAlso asAt + 1 < u.Count AndAlso u(asAt + 1).Text = "(" AndAlso Closing(u, asAt + 1) = u.Count - 1 Then
            Dim r = u.GetRange(0, asAt + 1)
            r.AddRange(u.GetRange(asAt + 2, u.Count - asAt - 3))
            Return r
        End If
        Return u
    End Function

    Private returnValue As Object

    ''' <summary>CREATE FUNCTION name (@p type, ...) RETURNS type AS BEGIN ... RETURN x END: callable from SQL by its name.</summary>
    Private Function DefineFunction(u As List(Of Tok)) As String
        Dim k = u.FindIndex(Function(x) x.U = "FUNCTION") + 1
        Dim name = TableName(u, k)
        While k + 1 < u.Count AndAlso u(k + 1).Text = "." : k += 2 : End While
        Dim params As New List(Of KeyValuePair(Of String, String))
        If u(k + 1).Text = "(" Then
            Dim e = Closing(u, k + 1)
            If e > k + 2 Then
                For Each p In SplitCommas(u.GetRange(k + 2, e - k - 2))
                    params.Add(New KeyValuePair(Of String, String)(p(0).Text, String.Join("", p.Skip(1).Select(Function(x) x.Text))))
                Next
            End If
        End If
        Dim asAt = u.FindIndex(Function(x) x.U = "AS")
        Dim body = u.GetRange(asAt + 1, u.Count - asAt - 1)
        conn.CreateFunction(Of Object)(name, Function(a As Object()) CallFunction(params, body, a), False)
        Return name
    End Function

    Private Function CallFunction(params As List(Of KeyValuePair(Of String, String)), body As List(Of Tok), args As Object()) As Object
        Dim saved = Tuple.Create(vars, stopBatch, returnValue)
        vars = New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        For i = 0 To params.Count - 1
            vars(params(i).Key) = If(i < args.Length AndAlso Not Values.IsNull(args(i)), Values.ConvertTo(params(i).Value, args(i), Nothing), Nothing)
        Next
        stopBatch = False : returnValue = Nothing
        Try
            Dim units = SplitStatements(body)
            Dim k = 0
            While k < units.Count AndAlso Not stopBatch
                RunUnit(units, k, New List(Of Object))
            End While
            Return returnValue
        Finally
            vars = saved.Item1 : stopBatch = saved.Item2 : returnValue = saved.Item3
        End Try
    End Function

    ' A declared text variable with no value yet: NULL, remembered as text for + joining.
    Private Shared ReadOnly DeclaredText As New Object()

    Private Function Counted(r As Object) As Object
        If TypeOf r Is StatementDone Then
            rowCount = DirectCast(r, StatementDone).Count
            If NoCount Then Return New StatementDone()
        End If
        Return r
    End Function

    Private Function EvalCount(table As String) As Long
        Return CLng(EvalScalar("SELECT count(*) FROM " & table))
    End Function

    Public Shared Function TableName(u As List(Of Tok), k As Integer) As String
        ' skips dbo. / [dbo]. prefixes
        While k + 1 < u.Count AndAlso u(k + 1).Text = "."
            k += 2
        End While
        Return u(k).Text
    End Function

    Private Shared Function TableSql(u As List(Of Tok), k As Integer) As String
        Return New Tok("q"c, TableName(u, k)).Sql()
    End Function

    Private Sub SetStatement(u As List(Of Tok))
        If u(1).Kind = "v"c Then
            Dim eq = u.FindIndex(Function(x) x.Text = "=")
            vars(u(1).Text) = EvalScalar("SELECT " & Expr(u.GetRange(eq + 1, u.Count - eq - 1), Me))
            Return
        End If
        Dim onOff = u(u.Count - 1).U = "ON"
        For Each t In u.GetRange(1, u.Count - 2)
            Select Case t.U
                Case "FMTONLY" : FmtOnly = onOff
                Case "NO_BROWSETABLE" : Browse = onOff
                Case "NOCOUNT" : NoCount = onOff
            End Select
        Next
    End Sub

    ''' <summary>SELECT @a = expr, @b = expr FROM ...: the variables get the values of the last row.</summary>
    Private Sub AssignSelect(u As List(Of Tok))
        Dim fromAt = u.FindIndex(Function(x) x.U = "FROM")
        Dim listEnd = If(fromAt < 0, u.Count, fromAt)
        Dim items = SplitCommas(u.GetRange(1, listEnd - 1))
        Dim exprs = items.Select(Function(it) Expr(it.GetRange(2, it.Count - 2), Me))
        Dim rs = DirectCast(Run("SELECT " & String.Join(", ", exprs) & " " & Expr(u.GetRange(listEnd, u.Count - listEnd), Me), True), ResultSet)
        rowCount = rs.Rows.Count
        If rs.Rows.Count = 0 Then Return
        Dim last = rs.Rows(rs.Rows.Count - 1)
        For k = 0 To items.Count - 1
            vars(items(k)(0).Text) = last(k)
        Next
    End Sub

    ''' <summary>Browse mode (the key information SqlCommandBuilder reads): key columns a query leaves out are added
    ''' as hidden columns, as SQL Server does.</summary>
    Private Function WithHiddenKeys(sql As String, rs As ResultSet) As ResultSet
        If Regex.IsMatch(sql, "\b(DISTINCT|GROUP\s+BY|UNION)\b", RegexOptions.IgnoreCase) Then Return rs
        Dim toks = Tokenize(sql)
        Dim fromAt = IndexAtDepth0(toks, "FROM", 0)
        If fromAt < 0 Then Return rs
        ' A column a subquery of the select list reads is an expression, as SQL Server reports it (SQLite gives it the
        ' subquery's table): only tables the FROM clause names at its own level are base tables.
        Dim named As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        Dim depth = 0
        For i = fromAt To toks.Count - 1
            If toks(i).Text = "(" Then depth += 1
            If toks(i).Text = ")" Then depth -= 1
            If depth = 0 AndAlso toks(i).IsName Then named.Add(toks(i).Text)
        Next
        For Each c In rs.Columns.Where(Function(x) x.Table <> "" AndAlso Not named.Contains(x.Table))
            c.Table = "" : c.BaseColumn = "" : c.Key = False
        Next
        Dim extra As New List(Of String)
        For Each table In rs.Columns.Where(Function(c) c.Table <> "").Select(Function(c) c.Table).Distinct(StringComparer.OrdinalIgnoreCase).ToList()
            Dim at = toks.FindIndex(fromAt, Function(x) x.IsName AndAlso x.Text.Equals(table, StringComparison.OrdinalIgnoreCase))
            If at < 0 Then Continue For
            Dim aliasName = table
            If at + 2 < toks.Count AndAlso toks(at + 1).U = "AS" Then
                aliasName = toks(at + 2).Text
            ElseIf at + 1 < toks.Count AndAlso toks(at + 1).IsName AndAlso Not {"WHERE", "JOIN", "INNER", "LEFT", "RIGHT", "FULL", "CROSS", "ON", "ORDER", "LIMIT", "OUTER"}.Contains(toks(at + 1).U) Then
                aliasName = toks(at + 1).Text
            End If
            For Each row In DirectCast(Run("SELECT name FROM pragma_table_info(@__t) WHERE pk > 0 ORDER BY pk", True, table), ResultSet).Rows
                Dim key = CStr(row(0))
                If Not rs.Columns.Exists(Function(c) c.Table.Equals(table, StringComparison.OrdinalIgnoreCase) AndAlso c.BaseColumn.Equals(key, StringComparison.OrdinalIgnoreCase)) Then
                    extra.Add(New Tok("q"c, aliasName).Sql() & "." & New Tok("q"c, key).Sql() & " AS " & New Tok("q"c, key).Sql())
                End If
            Next
        Next
        If extra.Count = 0 Then Return rs
        Dim withKeys As ResultSet
        Try
            withKeys = DirectCast(Run(String.Join(" ", toks.Take(fromAt).Select(Function(x) x.Sql())) & ", " & String.Join(", ", extra) & " " &
                                      String.Join(" ", toks.Skip(fromAt).Select(Function(x) x.Sql()))), ResultSet)
        Catch ex As SqliteException
            Return rs
        End Try
        For i = rs.Columns.Count To withKeys.Columns.Count - 1
            withKeys.Columns(i).Hidden = True
        Next
        Return withKeys
    End Function

    ''' <summary>UPDATE t SET ... [FROM joins] [WHERE ...]; the FROM form updates the rows the join finds.</summary>
    Private Function UpdateSql(u As List(Of Tok)) As String
        Dim target = TableName(u, 1)
        Dim setAt = u.FindIndex(Function(x) x.U = "SET")
        If setAt < 0 OrElse setAt = u.Count - 1 Then Throw New FormatException("Incorrect syntax near '" & u(u.Count - 1).Text & "'.")
        Dim fromAt = IndexAtDepth0(u, "FROM", setAt)
        Dim whereAt = IndexAtDepth0(u, "WHERE", setAt)
        Dim setEnd = If(fromAt > 0, fromAt, If(whereAt > 0, whereAt, u.Count))
        Dim assigns = SplitCommas(u.GetRange(setAt + 1, setEnd - setAt - 1))
        If fromAt < 0 Then
            Dim parts = assigns.Select(Function(a) ColumnOf(a) & " = " & Expr(a.GetRange(a.FindIndex(Function(x) x.Text = "=") + 1, a.Count - a.FindIndex(Function(x) x.Text = "=") - 1), Me))
            Return "UPDATE " & New Tok("q"c, target).Sql() & " SET " & String.Join(", ", parts) & If(whereAt > 0, " " & Expr(u.GetRange(whereAt, u.Count - whereAt), Me), "")
        End If
        Dim fromPart = Expr(u.GetRange(fromAt, u.Count - fromAt), Me)
        Dim real = RealTable(u, fromAt, target)
        Dim aliasName = New Tok("q"c, target).Sql()
        Dim sets = assigns.Select(Function(a)
                                      Dim eq = a.FindIndex(Function(x) x.Text = "=")
                                      Return ColumnOf(a) & " = (SELECT " & Expr(a.GetRange(eq + 1, a.Count - eq - 1), Me) & " " & fromPart &
                                          If(whereAt > 0, " AND ", " WHERE ") & aliasName & ".rowid = " & New Tok("q"c, real).Sql() & ".rowid)"
                                  End Function)
        Return "UPDATE " & New Tok("q"c, real).Sql() & " SET " & String.Join(", ", sets) & " WHERE rowid IN (SELECT " & aliasName & ".rowid " & fromPart & ")"
    End Function

    ''' <summary>DELETE [FROM] t [WHERE ...] and DELETE t FROM t JOIN ... WHERE ...</summary>
    Private Function DeleteSql(u As List(Of Tok)) As String
        Dim k = If(u(1).U = "FROM", 2, 1)
        Dim target = TableName(u, k)
        Dim fromAt = IndexAtDepth0(u, "FROM", k)
        If fromAt < 0 Then Return "DELETE FROM " & Expr(u.GetRange(k, u.Count - k), Me)
        Dim real = RealTable(u, fromAt, target)
        Return "DELETE FROM " & New Tok("q"c, real).Sql() & " WHERE rowid IN (SELECT " & New Tok("q"c, target).Sql() & ".rowid " & Expr(u.GetRange(fromAt, u.Count - fromAt), Me) & ")"
    End Function

    ''' <summary>The table an alias in a FROM clause stands for (or the name itself).</summary>
    Private Shared Function RealTable(u As List(Of Tok), fromAt As Integer, name As String) As String
        For i = fromAt + 1 To u.Count - 1
            If u(i).IsName AndAlso u(i).Text.Equals(name, StringComparison.OrdinalIgnoreCase) AndAlso i > 0 AndAlso u(i - 1).IsName AndAlso
               Not {"FROM", "JOIN", "ON", "AND", "OR", "WHERE"}.Contains(u(i - 1).U) Then
                Return If(u(i - 1).U = "AS", u(i - 2).Text, u(i - 1).Text)
            End If
        Next
        Return name
    End Function

    Private Shared Function IndexAtDepth0(u As List(Of Tok), word As String, start As Integer) As Integer
        Dim depth = 0
        For i = start To u.Count - 1
            If u(i).Text = "(" Then depth += 1
            If u(i).Text = ")" Then depth -= 1
            If depth = 0 AndAlso u(i).U = word Then Return i
        Next
        Return -1
    End Function

    Private Shared Function ColumnOf(assign As List(Of Tok)) As String
        Dim eq = assign.FindIndex(Function(x) x.Text = "=")
        Return New Tok("q"c, assign(eq - 1).Text).Sql()
    End Function

    Private Sub Exec(u As List(Of Tok), results As List(Of Object))
        If u(1).Text = "(" Then
            ' EXEC ('batch text')
            results.AddRange(Nested(CStr(EvalScalar("SELECT " & Expr(u.GetRange(1, u.Count - 1), Me)))))
            Return
        End If
        Dim name = TableName(u, 1)
        Dim argStart = 2
        While argStart < u.Count AndAlso u(argStart - 1).Text = "." : argStart += 2 : End While
        Dim values As New List(Of Object)
        If argStart < u.Count Then
            For Each a In SplitCommas(u.GetRange(argStart, u.Count - argStart))
                Dim eq = If(a.Count > 2 AndAlso a(0).Kind = "v"c AndAlso a(1).Text = "=", 2, 0)
                values.Add(EvalScalar("SELECT " & Expr(a.GetRange(eq, a.Count - eq), Me)))
            Next
        End If
        Select Case name.ToLowerInvariant()
            Case "sp_rename"
                Dim parts = CStr(values(0)).Split("."c).Select(Function(x) x.Trim("["c, "]"c)).ToArray()
                Dim table As String
                If values.Count > 2 AndAlso CStr(values(2)).Equals("COLUMN", StringComparison.OrdinalIgnoreCase) Then
                    table = parts(parts.Length - 2)
                    Run("ALTER TABLE " & New Tok("q"c, table).Sql() & " RENAME COLUMN " & New Tok("q"c, parts(parts.Length - 1)).Sql() & " TO " & New Tok("q"c, CStr(values(1))).Sql())
                    Run("UPDATE __identity SET col = @__t WHERE tbl = @__u AND col = '" & parts(parts.Length - 1).Replace("'", "''") & "' COLLATE NOCASE", False, CStr(values(1)), table)
                Else
                    table = CStr(values(1))
                    For Each trig In {"__identity_", "__types_insert_", "__types_update_"}
                        Run("DROP TRIGGER IF EXISTS " & New Tok("q"c, trig & parts(parts.Length - 1)).Sql())
                    Next
                    Run("ALTER TABLE " & New Tok("q"c, parts(parts.Length - 1)).Sql() & " RENAME TO " & New Tok("q"c, table).Sql())
                    Run("UPDATE __identity SET tbl = @__t WHERE tbl = @__u", False, table, parts(parts.Length - 1))
                End If
                Schema.Retrigger(Me, table)
                Changed()
                results.Add(New StatementDone())
            Case "sp_tablecollations_100", "sp_tablecollations_90"
                results.Add(TableCollations(CStr(values(0))))
            Case "sp_executesql"
                results.AddRange(Nested(CStr(values(0))))
            Case Else
                Throw New InvalidOperationException("Could not find stored procedure '" & name & "'.")
        End Select
    End Sub

    ''' <summary>A batch run from inside another (EXEC): the outer batch keeps its variables.</summary>
    Private Function Nested(sql As String) As List(Of Object)
        Dim saved = vars
        Try
            Return Execute(sql, Nothing)
        Finally
            vars = saved : stopBatch = False
        End Try
    End Function

    ' ---- bulk load (SqlBulkCopy) ----
    Private bulkTable As String

    ''' <summary>The columns of a table and their collations, as SqlBulkCopy asks before a bulk load.</summary>
    Private Function TableCollations(table As String) As ResultSet
        Dim name = table.Split("."c).Last().Trim("["c, "]"c)
        Dim rs As New ResultSet
        rs.Columns.Add(New Column With {.Name = "colid", .Kind = ColKind.Int, .Size = 4})
        rs.Columns.Add(New Column With {.Name = "name", .Size = 256})
        rs.Columns.Add(New Column With {.Name = "tds_collation", .Kind = ColKind.VarBinary, .Size = 5})
        rs.Columns.Add(New Column With {.Name = "collation_name", .Size = 256})
        For Each row In DirectCast(Run("SELECT cid + 1, name, type FROM pragma_table_info(@__t) ORDER BY cid", True, name), ResultSet).Rows
            Dim isText = Regex.IsMatch(Values.ToText(row(2)), "char|text", RegexOptions.IgnoreCase)
            rs.Rows.Add(New Object() {row(0), row(1), Nothing, If(isText, "Thai_CI_AS", Nothing)})
        Next
        Return rs
    End Function

    ''' <summary>The rows of a bulk load, into the table the INSERT BULK before it named.</summary>
    Public Function BulkInsert(columns As List(Of String), rows As List(Of Object())) As List(Of Object)
        Dim results As New List(Of Object)
        Try
            If bulkTable Is Nothing Then Throw New InvalidOperationException("A bulk load came without INSERT BULK.")
            Dim own = Not InTransaction
            If own Then Begin()
            TakeWriteLock()
            Try
                Using cmd = conn.CreateCommand()
                    cmd.CommandText = "INSERT INTO " & New Tok("q"c, bulkTable).Sql() & " (" & String.Join(", ", columns.Select(Function(c) New Tok("q"c, c).Sql())) &
                                      ") VALUES (" & String.Join(", ", columns.Select(Function(c, i) "@b" & i)) & ")"
                    For i = 0 To columns.Count - 1 : cmd.Parameters.Add(New SqliteParameter("@b" & i, DBNull.Value)) : Next
                    For Each row In rows
                        For i = 0 To columns.Count - 1 : cmd.Parameters(i).Value = If(row(i), DBNull.Value) : Next
                        cmd.ExecuteNonQuery()
                    Next
                End Using
                If own Then Commit()
            Catch
                If own Then Rollback()
                Throw
            End Try
            results.Add(New StatementDone With {.Count = rows.Count})
        Catch ex As Exception
            results.Add(ErrorOf(ex))
        Finally
            bulkTable = Nothing
        End Try
        Return results
    End Function

    ' ---- running SQLite ----
    ''' <summary>Runs one SQLite statement; @names in it are bound from the batch's parameters and variables.
    ''' A client's query gives typed columns; <paramref name="plain"/> asks for the bare values (the server's own look-ups).</summary>
    Public Function Run(sql As String, Optional plain As Boolean = False, Optional t As String = Nothing, Optional t2 As String = Nothing) As Object
        TakeWriteLock()
        If Trace Then Console.Error.WriteLine("[" & Spid & "] " & sql)
        Using cmd = conn.CreateCommand()
            cmd.CommandText = sql
            If t IsNot Nothing Then cmd.Parameters.AddWithValue("@__t", t)
            If t2 IsNot Nothing Then cmd.Parameters.AddWithValue("@__u", t2)
            ' an @ inside a string or a quoted name is text, not a variable
            For Each m As Match In Regex.Matches(sql, "'(?:[^']|'')*'|""(?:[^""]|"""")*""|@\w+")
                Dim n = m.Value
                If Not n.StartsWith("@") OrElse cmd.Parameters.Contains(n) Then Continue For
                Dim v As Object
                Select Case n.ToLowerInvariant()
                    Case "@__identity", "@__scope_identity" : v = identityValue
                    Case "@__rowcount" : v = rowCount
                    Case "@__trancount" : v = If(InTransaction, CLng(tranCount), 0L)
                    Case "@__error" : v = 0L
                    Case "@__spid" : v = CLng(Spid)
                    Case "@__version" : v = "Microsoft SQL Server stand-in on SQLite " & conn.ServerVersion
                    Case "@__servername" : v = Environment.MachineName
                    Case Else
                        If Not vars.ContainsKey(n) Then Throw New InvalidOperationException("Must declare the scalar variable """ & n & """.")
                        v = vars(n)
                        If v Is DeclaredText Then v = Nothing
                End Select
                cmd.Parameters.AddWithValue(n, If(v, DBNull.Value))
            Next
            Using r = cmd.ExecuteReader()
                If r.FieldCount = 0 Then Return New StatementDone With {.Count = r.RecordsAffected}
                If Not plain Then Return ReadResult(r, sql)
                ' the server's own look-ups: values only
                Dim rs As New ResultSet
                While r.Read()
                    Dim vals(r.FieldCount - 1) As Object
                    r.GetValues(vals)
                    rs.Rows.Add(vals)
                End While
                Return rs
            End Using
        End Using
    End Function

    Private Function ReadResult(r As SqliteDataReader, sql As String) As ResultSet
        Dim rs As New ResultSet With {.Browse = Browse}
        ' rows of DISTINCT, GROUP BY and UNION stand for no table's rows: SQL Server marks no key columns there
        Dim noKeys = Regex.IsMatch(sql, "\b(DISTINCT|GROUP\s+BY|UNION)\b", RegexOptions.IgnoreCase)
        ' a column of a table that an outer join adds may come back NULL
        Dim outerTables = Regex.Matches(sql, "\b(?:LEFT|RIGHT|FULL)\s+(?:OUTER\s+)?JOIN\s+[(\s]*""?([\w#]+)", RegexOptions.IgnoreCase).Cast(Of Match).Select(Function(m) m.Groups(1).Value).ToList()
        Dim allOuter = Regex.IsMatch(sql, "\b(RIGHT|FULL)\s+(OUTER\s+)?JOIN\b", RegexOptions.IgnoreCase)
        Dim schema = r.GetSchemaTable()
        Dim declared As New List(Of Boolean)
        Dim tables As New Dictionary(Of String, ResultSet)(StringComparer.OrdinalIgnoreCase)
        For i = 0 To r.FieldCount - 1
            Dim c As New Column With {.Name = r.GetName(i)}
            ' an expression without an alias has no name in SQL Server
            If Regex.IsMatch(c.Name, "^['\d(-]|\(") Then c.Name = ""
            Dim row = schema.Rows(i)
            If TypeOf row("BaseTableName") Is String Then c.Table = CStr(row("BaseTableName"))
            If TypeOf row("BaseColumnName") Is String Then c.BaseColumn = CStr(row("BaseColumnName"))
            If c.Table.StartsWith("sqlite_", StringComparison.OrdinalIgnoreCase) OrElse c.Table.StartsWith("__") Then c.Table = "" : c.BaseColumn = ""
            ' name, type, not null, key; the identity column (column 4) on every row
            If c.Table <> "" AndAlso Not tables.ContainsKey(c.Table) Then
                tables(c.Table) = DirectCast(Run("SELECT name, type, [notnull], pk, (SELECT col FROM __identity WHERE tbl = @__t) FROM pragma_table_info(@__t)", True, c.Table), ResultSet)
            End If
            Dim info = If(c.Table = "", Nothing, tables(c.Table).Rows.Find(Function(x) CStr(x(0)).Equals(c.BaseColumn, StringComparison.OrdinalIgnoreCase)))
            declared.Add(info IsNot Nothing AndAlso c.SetType(Values.ToText(info(1))))
            If declared(i) Then
                c.Key = CLng(info(3)) > 0 AndAlso Not noKeys
                c.Identity = TypeOf info(4) Is String AndAlso CStr(info(4)).Equals(c.BaseColumn, StringComparison.OrdinalIgnoreCase)
                c.Nullable = Not ((c.Key OrElse c.Identity OrElse CLng(info(2)) = 1) AndAlso Not (allOuter OrElse outerTables.Contains(c.Table, StringComparer.OrdinalIgnoreCase)))
            End If
            rs.Columns.Add(c)
        Next
        If Not FmtOnly Then
            While r.Read()
                Dim vals(r.FieldCount - 1) As Object
                r.GetValues(vals)
                rs.Rows.Add(vals)
            End While
        End If
        Dim textNames As HashSet(Of String) = Nothing, bitNames As HashSet(Of String) = Nothing
        For i = 0 To rs.Columns.Count - 1
            If Not declared(i) OrElse Not Fits(rs, i) Then
                rs.Columns(i).Infer(rs.Rows, i)
                ' no value to tell the type by: an item of strings joined by +, a string or a text function is text, as SQL Server types it
                Dim k = i
                If selectToks IsNot Nothing AndAlso rs.Rows.All(Function(row) Values.IsNull(row(k))) Then
                    If textNames Is Nothing Then textNames = TextItems(selectToks, Me)
                    If textNames.Contains(rs.Columns(k).Name) Then rs.Columns(k).Kind = ColKind.NVarChar : rs.Columns(k).Size = 8000
                End If
                ' CAST(.. AS bit) and CONVERT(bit, ..) come back as bit, as SQL Server types them
                If selectToks IsNot Nothing AndAlso rs.Columns(k).Kind = ColKind.Int Then
                    If bitNames Is Nothing Then bitNames = TextItems(selectToks, Me, True)
                    If bitNames.Contains(rs.Columns(k).Name) Then rs.Columns(k).Kind = ColKind.Bit
                End If
            End If
        Next
        Return rs
    End Function

    ' the client's SELECT whose result is being read
    Private selectToks As List(Of Tok)

    ''' <summary>Whether every value of a column can be sent as the column's declared type.</summary>
    Private Shared Function Fits(rs As ResultSet, i As Integer) As Boolean
        Dim c = rs.Columns(i)
        For Each row In rs.Rows
            Dim v = row(i)
            If Values.IsNull(v) Then Continue For
            Try
                Select Case c.Kind
                    Case ColKind.Int, ColKind.Bit, ColKind.Float, ColKind.Decimal
                        Convert.ToDecimal(Values.ToNumber(v))
                    Case ColKind.DateTime, ColKind.Date
                        Values.ToDate(v)
                End Select
            Catch ex As Exception
                Return False
            End Try
        Next
        Return True
    End Function

    Public Function EvalScalar(sql As String, Optional t As String = Nothing, Optional t2 As String = Nothing) As Object
        If Not sql.TrimStart().StartsWith("SELECT", StringComparison.OrdinalIgnoreCase) Then sql = "SELECT " & sql
        Dim saved = FmtOnly
        FmtOnly = False
        Try
            Dim rs = TryCast(Run(sql, True, t, t2), ResultSet)
            If rs Is Nothing OrElse rs.Rows.Count = 0 Then Return Nothing
            Dim v = rs.Rows(0)(0)
            Return If(TypeOf v Is DBNull, Nothing, v)
        Finally
            FmtOnly = saved
        End Try
    End Function

    ' ---- names and system views ----
    Public Sub Changed()
        textColumns = Nothing
    End Sub

    Private ReadOnly attached As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)

    ''' <summary>Another database of the server, named in a query (db.dbo.table): its SQLite file attached to this connection.</summary>
    Public Function Attach(name As String) As String
        Dim schemaName = New Tok("q"c, name).Sql()
        If attached.Add(name) Then
            If InTransaction Then attached.Remove(name) : Throw New InvalidOperationException("Database '" & name & "' cannot be opened inside a transaction here; use it once outside the transaction first.")
            Run("ATTACH DATABASE @__t AS " & schemaName, False, DatabaseFile(name))
        End If
        Return schemaName
    End Function

    ''' <summary>The declared type of a column: the named table's when it has the column, else where every table that has
    ''' it agrees ("text" when they differ but all hold text, "" when they differ otherwise; untyped view columns tell nothing).</summary>
    Public Function ColumnType(name As String, Optional table As String = Nothing) As String
        ' another session may have changed the tables since they were read
        Using cmd = conn.CreateCommand()
            cmd.CommandText = "PRAGMA schema_version"
            Dim version = CLng(cmd.ExecuteScalar())
            If version <> textColumnsVersion Then textColumns = Nothing : textColumnsVersion = version
        End Using
        If textColumns Is Nothing Then
            textColumns = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Dim rs = DirectCast(Run("SELECT p.name, lower(p.type), m.name FROM sqlite_master m JOIN pragma_table_info(m.name) p WHERE m.type IN ('table','view')", True), ResultSet)
            For Each row In rs.Rows
                Dim n = CStr(row(0)), t = Values.ToText(row(1)).Replace(" real", "")
                textColumns(CStr(row(2)) & "." & n) = t
                If t = "" Then Continue For
                If textColumns.ContainsKey(n) AndAlso textColumns(n) <> t Then t = If(IsText(textColumns(n)) AndAlso IsText(t), "text", "")
                textColumns(n) = t
            Next
        End If
        Dim r As String = Nothing
        If table IsNot Nothing AndAlso textColumns.TryGetValue(table & "." & name, r) Then Return r
        Return If(textColumns.TryGetValue(name, r), r, "")
    End Function

    Private textColumnsVersion As Long = -1

    Private Shared Function IsText(type As String) As Boolean
        Return Regex.IsMatch(type, "char|text")
    End Function

    Public Function IsTextColumn(name As String, Optional table As String = Nothing) As Boolean
        Return IsText(ColumnType(name, table))
    End Function

    Public Function IsTextVariable(name As String) As Boolean
        Return vars.ContainsKey(name) AndAlso (TypeOf vars(name) Is String OrElse vars(name) Is DeclaredText)
    End Function

    Public Function ObjectId(name As String) As Object
        Dim n = name.Split("."c).Last().Trim("["c, "]"c)
        Return EvalScalar("SELECT ts_hash_id(name) FROM sqlite_master WHERE name = @__t COLLATE NOCASE", n)
    End Function

    Public Function ColLength(table As String, column As String) As Object
        Dim t = EvalScalar("SELECT type FROM pragma_table_info(@__t) WHERE name = @__u COLLATE NOCASE", table.Split("."c).Last().Trim("["c, "]"c), column)
        If t Is Nothing Then Return Nothing
        Dim c As New Column
        c.SetType(CStr(t))
        Select Case c.Kind
            Case ColKind.NVarChar : Return CLng(If(CStr(t).ToLowerInvariant().StartsWith("n"), c.Size, c.Size \ 2))
            Case ColKind.Int : Return CLng(c.Size)
            Case ColKind.NText, ColKind.Image : Return 16L
            Case ColKind.Bit : Return 1L
            Case ColKind.Decimal : Return CLng(If(c.Precision <= 9, 5, If(c.Precision <= 19, 9, 13)))
            Case Else : Return 8L
        End Select
    End Function

    ''' <summary>Views standing for sysobjects, syscolumns, INFORMATION_SCHEMA and master.dbo.sysprocesses, over SQLite's catalogue.</summary>
    Public Sub NeedSystemViews()
        If viewsMade Then Return
        viewsMade = True
        Run("CREATE TEMP VIEW sysobjects AS SELECT name COLLATE NOCASE AS name, ts_hash_id(name) AS id, " &
            "(CASE type WHEN 'table' THEN 'U' WHEN 'view' THEN 'V' WHEN 'trigger' THEN 'TR' ELSE 'K' END) COLLATE NOCASE AS xtype, " &
            "(CASE type WHEN 'table' THEN 'U' WHEN 'view' THEN 'V' WHEN 'trigger' THEN 'TR' ELSE 'K' END) COLLATE NOCASE AS type, 0 AS uid, '2000-01-01 00:00:00.000' AS crdate " &
            "FROM sqlite_master WHERE type IN ('table', 'view', 'trigger') AND name NOT LIKE '\_\_%' ESCAPE '\' AND name NOT LIKE 'sqlite%' " &
            "UNION ALL SELECT name, ts_hash_id(name), 'FN', 'FN', 0, '2000-01-01 00:00:00.000' FROM __routines")
        Run("CREATE TEMP VIEW syscolumns AS SELECT p.name COLLATE NOCASE AS name, ts_hash_id(m.name) AS id, p.cid + 1 AS colid, " &
            "ts_col_length(m.name, p.name) AS length, CASE p.[notnull] WHEN 1 THEN 0 ELSE 1 END AS isnullable " &
            "FROM sqlite_master m JOIN pragma_table_info(m.name) p WHERE m.type IN ('table','view')")
        Dim dataType = "(CASE WHEN instr(replace(p.type, ' real', ''),'(') > 0 THEN substr(replace(p.type, ' real', ''), 1, instr(replace(p.type, ' real', ''),'(') - 1) ELSE replace(p.type, ' real', '') END)"
        Dim args = "(CASE WHEN instr(replace(p.type, ' real', ''),'(') > 0 THEN substr(replace(p.type, ' real', ''), instr(replace(p.type, ' real', ''),'(') + 1, length(replace(p.type, ' real', '')) - instr(replace(p.type, ' real', ''),'(') - 1) ELSE '' END)"
        Run("CREATE TEMP VIEW INFORMATION_SCHEMA_COLUMNS AS SELECT ts_db_name() AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, m.name COLLATE NOCASE AS TABLE_NAME, " &
            "p.name COLLATE NOCASE AS COLUMN_NAME, p.cid + 1 AS ORDINAL_POSITION, p.dflt_value AS COLUMN_DEFAULT, " &
            "CASE WHEN p.[notnull] = 1 OR p.pk > 0 THEN 'NO' ELSE 'YES' END AS IS_NULLABLE, lower(" & dataType & ") COLLATE NOCASE AS DATA_TYPE, " &
            "CASE WHEN " & dataType & " LIKE '%char%' OR " & dataType & " LIKE '%binary%' THEN CAST(" & args & " AS INTEGER) END AS CHARACTER_MAXIMUM_LENGTH, " &
            "CASE WHEN " & dataType & " IN ('numeric','decimal') THEN CAST(" & args & " AS INTEGER) END AS NUMERIC_PRECISION, " &
            "CASE WHEN " & dataType & " IN ('numeric','decimal') THEN CAST(substr(" & args & ", instr(" & args & ", ',') + 1) AS INTEGER) END AS NUMERIC_SCALE " &
            "FROM sqlite_master m JOIN pragma_table_info(m.name) p WHERE m.type IN ('table','view') AND m.name NOT LIKE '\_\_%' ESCAPE '\'")
        Run("CREATE TEMP VIEW INFORMATION_SCHEMA_TABLES AS SELECT ts_db_name() AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, name COLLATE NOCASE AS TABLE_NAME, " &
            "CASE type WHEN 'table' THEN 'BASE TABLE' ELSE 'VIEW' END AS TABLE_TYPE FROM sqlite_master WHERE type IN ('table','view') AND name NOT LIKE '\_\_%' ESCAPE '\' AND name NOT LIKE 'sqlite%'")
        Run("CREATE TEMP TABLE sysprocesses (spid INTEGER, dbid INTEGER, hostname TEXT COLLATE NOCASE, program_name TEXT COLLATE NOCASE, " &
            "net_address TEXT, loginame TEXT, status TEXT)")
    End Sub

    ''' <summary>Fills sysprocesses with the connections open now.</summary>
    Public Sub FillProcesses()
        Run("DELETE FROM temp.sysprocesses")
        Dim list As List(Of Engine)
        SyncLock Sessions
            list = Sessions.ToList()
        End SyncLock
        For Each s In list
            Using cmd = conn.CreateCommand()
                cmd.CommandText = "INSERT INTO temp.sysprocesses VALUES (@s, @d, @h, @p, @n, 'sa', 'sleeping')"
                cmd.Parameters.AddWithValue("@s", s.Spid)
                SyncLock Sessions
                    cmd.Parameters.AddWithValue("@d", DatabaseNames.FindIndex(Function(x) x.Equals(s.DatabaseName, StringComparison.OrdinalIgnoreCase)) + 1)
                End SyncLock
                cmd.Parameters.AddWithValue("@h", s.HostName)
                cmd.Parameters.AddWithValue("@p", s.ProgramName)
                cmd.Parameters.AddWithValue("@n", If(s.HostName = "", "", "7F0000000001"))
                cmd.ExecuteNonQuery()
            End Using
        Next
    End Sub
End Class
