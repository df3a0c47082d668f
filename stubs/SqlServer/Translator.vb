' Stand-in for Microsoft SQL Server: splits T-SQL batches into statements and turns T-SQL expressions into
' SQLite (bracketed names, dbo. prefixes, TOP, ISNULL, GETDATE, DATEADD/DATEDIFF/DATEPART, CONVERT, CAST,
' + joining strings, COLLATE, NOLOCK hints, @@IDENTITY, system views).
Public Class Tok
    ' w word, q quoted name, s string, n number, v @variable, x hex literal, o operator, r translated text
    Public Kind As Char
    Public Text As String
    Public IsText As Boolean

    Public Sub New(k As Char, t As String, Optional isText As Boolean = False)
        Kind = k : Text = t : Me.IsText = isText
    End Sub

    Public ReadOnly Property U As String
        Get
            Return If(Kind = "w"c, Text.ToUpperInvariant(), "")
        End Get
    End Property

    ''' <summary>A name (word or bracketed).</summary>
    Public ReadOnly Property IsName As Boolean
        Get
            Return Kind = "w"c OrElse Kind = "q"c
        End Get
    End Property

    Public Function Sql() As String
        Select Case Kind
            Case "q"c : Return """" & Text.Replace("""", """""") & """"
            Case "s"c : Return "'" & Text.Replace("'", "''") & "'"
            Case "x"c : Return "X'" & Text & "'"
            Case "w"c : Return If(Text.StartsWith("#"), """" & Text & """", Text)
        End Select
        Return Text
    End Function
End Class

Public Module Translator
    Private ReadOnly StatementWords As New HashSet(Of String) From {
        "SELECT", "INSERT", "UPDATE", "DELETE", "CREATE", "ALTER", "DROP", "IF", "ELSE", "BEGIN", "END", "SET", "DECLARE",
        "EXEC", "EXECUTE", "TRUNCATE", "PRINT", "USE", "RETURN", "WHILE", "COMMIT", "ROLLBACK", "GO"}

    Public Function Tokenize(sql As String) As List(Of Tok)
        Dim r As New List(Of Tok)
        Dim i = 0, n = sql.Length
        While i < n
            Dim c = sql(i)
            If Char.IsWhiteSpace(c) Then
                i += 1
            ElseIf c = "-"c AndAlso i + 1 < n AndAlso sql(i + 1) = "-"c Then
                While i < n AndAlso sql(i) <> vbLf : i += 1 : End While
            ElseIf c = "/"c AndAlso i + 1 < n AndAlso sql(i + 1) = "*"c Then
                Dim e = sql.IndexOf("*/", i + 2)
                i = If(e < 0, n, e + 2)
            ElseIf c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso i + 1 < n AndAlso sql(i + 1) = "'"c) Then
                If c <> "'"c Then i += 1
                Dim sb As New StringBuilder()
                i += 1
                While i < n
                    If sql(i) = "'"c Then
                        If i + 1 < n AndAlso sql(i + 1) = "'"c Then sb.Append("'"c) : i += 2 : Continue While
                        Exit While
                    End If
                    sb.Append(sql(i)) : i += 1
                End While
                i += 1
                r.Add(New Tok("s"c, sb.ToString(), True))
            ElseIf c = "["c OrElse c = """"c Then
                Dim close = If(c = "["c, "]"c, """"c)
                Dim sb As New StringBuilder()
                i += 1
                While i < n
                    If sql(i) = close Then
                        If i + 1 < n AndAlso sql(i + 1) = close Then sb.Append(close) : i += 2 : Continue While
                        Exit While
                    End If
                    sb.Append(sql(i)) : i += 1
                End While
                i += 1
                r.Add(New Tok("q"c, sb.ToString()))
            ElseIf c = "0"c AndAlso i + 1 < n AndAlso (sql(i + 1) = "x"c OrElse sql(i + 1) = "X"c) Then
                Dim s = i + 2
                i = s
                While i < n AndAlso Uri.IsHexDigit(sql(i)) : i += 1 : End While
                Dim hex = sql.Substring(s, i - s)
                r.Add(New Tok("x"c, If(hex.Length Mod 2 = 1, "0" & hex, hex)))
            ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < n AndAlso Char.IsDigit(sql(i + 1))) Then
                Dim s = i
                While i < n AndAlso (Char.IsDigit(sql(i)) OrElse sql(i) = "."c) : i += 1 : End While
                If i < n AndAlso (sql(i) = "e"c OrElse sql(i) = "E"c) AndAlso i + 1 < n AndAlso (Char.IsDigit(sql(i + 1)) OrElse "+-".Contains(sql(i + 1))) Then
                    i += 2
                    While i < n AndAlso Char.IsDigit(sql(i)) : i += 1 : End While
                End If
                r.Add(New Tok("n"c, sql.Substring(s, i - s)))
            ElseIf c = "@"c OrElse Char.IsLetter(c) OrElse c = "_"c OrElse c = "#"c Then
                Dim s = i
                i += 1
                While i < n AndAlso (Char.IsLetterOrDigit(sql(i)) OrElse "_@#$".Contains(sql(i)) OrElse Char.GetUnicodeCategory(sql(i)) = Globalization.UnicodeCategory.NonSpacingMark) : i += 1 : End While
                r.Add(New Tok(If(c = "@"c, "v"c, "w"c), sql.Substring(s, i - s)))
            Else
                Dim two = If(i + 1 < n, sql.Substring(i, 2), "")
                If {"<=", ">=", "<>", "!=", "!<", "!>", "||"}.Contains(two) Then
                    r.Add(New Tok("o"c, two)) : i += 2
                Else
                    r.Add(New Tok("o"c, c.ToString())) : i += 1
                End If
            End If
        End While
        Return r
    End Function

    ''' <summary>Splits a batch into statements; IF conditions, ELSE, BEGIN and END come out as statements of their own.</summary>
    Public Function SplitStatements(toks As List(Of Tok)) As List(Of List(Of Tok))
        Dim result As New List(Of List(Of Tok))
        Dim cur As New List(Of Tok)
        Dim depth = 0, caseDepth = 0
        For i = 0 To toks.Count - 1
            Dim t = toks(i), u = t.U
            If t.Text = "(" Then depth += 1
            If t.Text = ")" Then depth -= 1
            If t.Kind = "o"c AndAlso t.Text = ";" AndAlso depth = 0 Then
                If cur.Count > 0 Then result.Add(cur)
                cur = New List(Of Tok) : caseDepth = 0
                Continue For
            End If
            If u = "CASE" Then caseDepth += 1
            Dim starts = depth = 0 AndAlso StatementWords.Contains(u) AndAlso cur.Count > 0
            If starts Then
                Dim first = cur(0).U
                Dim prev = cur(cur.Count - 1).U
                Select Case u
                    Case "END", "ELSE"
                        If caseDepth > 0 Then starts = False : If u = "END" Then caseDepth -= 1
                    Case "SELECT"
                        If prev = "UNION" OrElse prev = "ALL" OrElse prev = "EXCEPT" OrElse prev = "INTERSECT" OrElse prev = "AS" OrElse
                           (first = "INSERT" AndAlso Not cur.Exists(Function(x) x.U = "SELECT" OrElse x.U = "VALUES")) Then starts = False
                    Case "SET"
                        If (first = "UPDATE" AndAlso Not cur.Exists(Function(x) x.U = "SET")) OrElse prev = "DELETE" OrElse prev = "UPDATE" Then starts = False
                    Case "UPDATE", "DELETE", "INSERT"
                        If prev = "ON" OrElse prev = "," OrElse prev = "FOR" OrElse prev = "AFTER" OrElse prev = "OF" Then starts = False
                    Case "DROP", "ALTER"
                        If first = "ALTER" AndAlso cur.Count > 1 AndAlso cur(1).U = "TABLE" Then starts = False
                    Case "EXEC", "EXECUTE"
                        If first = "INSERT" Then starts = False
                End Select
            End If
            ' CREATE FUNCTION / PROCEDURE / TRIGGER takes the rest of the batch
            If starts AndAlso (cur(0).U = "CREATE" OrElse cur(0).U = "ALTER") AndAlso cur.Count > 1 AndAlso {"FUNCTION", "PROCEDURE", "PROC", "TRIGGER"}.Contains(cur(1).U) Then starts = False
            If starts Then
                result.Add(cur)
                cur = New List(Of Tok) : caseDepth = If(u = "CASE", 1, 0)
            End If
            If u = "GO" AndAlso depth = 0 Then Continue For
            cur.Add(t)
            ' IF's condition, ELSE, BEGIN and END stand alone
            If depth = 0 AndAlso (u = "ELSE" OrElse u = "END") AndAlso caseDepth = 0 AndAlso cur.Count = 1 Then
                result.Add(cur) : cur = New List(Of Tok)
            ElseIf depth = 0 AndAlso u = "BEGIN" AndAlso cur.Count = 1 AndAlso Not (i + 1 < toks.Count AndAlso {"TRAN", "TRANSACTION", "TRY", "CATCH"}.Contains(toks(i + 1).U)) Then
                result.Add(cur) : cur = New List(Of Tok)
            End If
        Next
        If cur.Count > 0 Then result.Add(cur)
        Return result
    End Function

    ''' <summary>Index of the token that closes the bracket opened at <paramref name="open"/>.</summary>
    Public Function Closing(toks As List(Of Tok), open As Integer) As Integer
        Dim depth = 0
        For i = open To toks.Count - 1
            If toks(i).Text = "(" AndAlso toks(i).Kind = "o"c Then depth += 1
            If toks(i).Text = ")" AndAlso toks(i).Kind = "o"c Then
                depth -= 1
                If depth = 0 Then Return i
            End If
        Next
        Throw New FormatException("Incorrect syntax: missing ')'.")
    End Function

    ''' <summary>Splits tokens at commas outside brackets.</summary>
    Public Function SplitCommas(toks As List(Of Tok)) As List(Of List(Of Tok))
        Dim r As New List(Of List(Of Tok))
        Dim cur As New List(Of Tok)
        Dim depth = 0
        For Each t In toks
            If t.Kind = "o"c AndAlso t.Text = "(" Then depth += 1
            If t.Kind = "o"c AndAlso t.Text = ")" Then depth -= 1
            If depth = 0 AndAlso t.Kind = "o"c AndAlso t.Text = "," Then
                r.Add(cur) : cur = New List(Of Tok)
            Else
                cur.Add(t)
            End If
        Next
        r.Add(cur)
        Return r
    End Function

    Private ReadOnly Renamed As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
        {"ISNULL", "ifnull"}, {"LEN", "ts_len"}, {"SUBSTRING", "substr"}, {"CHARINDEX", "ts_charindex"}, {"LEFT", "ts_left"},
        {"RIGHT", "ts_right"}, {"REPLICATE", "ts_replicate"}, {"SPACE", "ts_space"}, {"STR", "ts_str"}, {"ROUND", "ts_round"},
        {"FLOOR", "ts_floor"}, {"CEILING", "ts_ceiling"}, {"POWER", "ts_power"}, {"SQRT", "ts_sqrt"}, {"ISNUMERIC", "ts_isnumeric"},
        {"ISDATE", "ts_isdate"}, {"PATINDEX", "ts_patindex"}, {"NEWID", "ts_newid"}, {"DB_NAME", "ts_db_name"},
        {"OBJECT_ID", "ts_object_id"}, {"COL_LENGTH", "ts_col_length"}, {"GETDATE", "ts_now"}, {"SYSDATETIME", "ts_now"},
        {"DATALENGTH", "length"}, {"COUNT_BIG", "count"}, {"LTRIM", "ltrim"}, {"RTRIM", "rtrim"}, {"UPPER", "upper"},
        {"LOWER", "lower"}, {"REPLACE", "replace"}, {"ABS", "abs"}, {"COALESCE", "coalesce"}, {"NULLIF", "nullif"},
        {"CONVERT", "ts_convert"}, {"TRY_CONVERT", "ts_convert"}, {"CAST", "ts_convert"}, {"DATEADD", "ts_dateadd"},
        {"DATEDIFF", "ts_datediff"}, {"SCOPE_IDENTITY", "ts_identity"}, {"ENCRYPTBYPASSPHRASE", "ts_encryptbypassphrase"}, {"DECRYPTBYPASSPHRASE", "ts_decryptbypassphrase"}, {"IDENT_CURRENT", "ts_ident_current"}, {"DATEPART", "ts_datepart"}, {"DATENAME", "ts_datename"}, {"YEAR", "ts_datepart"},
        {"MONTH", "ts_datepart"}, {"DAY", "ts_datepart"}, {"SUM", "sum"}, {"MAX", "max"}, {"MIN", "min"}, {"AVG", "avg"}, {"COUNT", "count"}}
    Private ReadOnly TextFunctions As New HashSet(Of String) From {"ts_left", "ts_right", "substr", "ltrim", "rtrim", "upper", "lower",
        "replace", "ts_replicate", "ts_space", "ts_str", "ts_datename", "ts_db_name"}
    Private ReadOnly SystemViews As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {"sysobjects", "syscolumns", "sysprocesses"}

    ''' <summary>Turns a T-SQL expression or statement part into SQLite text.</summary>
    Public Function Expr(toks As List(Of Tok), eng As Engine) As String
        Return String.Join(" ", TranslateTokens(toks, eng).Select(Function(t) t.Text))
    End Function

    Public Function TranslateTokens(toks As List(Of Tok), eng As Engine) As List(Of Tok)
        toks = NestJoins(UnbracketSelects(toks))
        ' column types matter only where + may join strings
        Dim hasPlus = toks.Exists(Function(x) x.Kind = "o"c AndAlso x.Text = "+")
        Dim out As New List(Of Tok)
        Dim limits As New Dictionary(Of Integer, String)
        Dim depth = 0
        Dim i = 0
        While i < toks.Count
            Dim t = toks(i)
            Dim u = t.U
            Dim nextText = If(i + 1 < toks.Count, toks(i + 1).Text, "")
            If t.Kind = "o"c AndAlso t.Text = "(" Then
                ' (NOLOCK) table hint
                If i + 2 < toks.Count AndAlso toks(i + 1).U = "NOLOCK" AndAlso toks(i + 2).Text = ")" Then i += 3 : Continue While
                depth += 1
            ElseIf t.Kind = "o"c AndAlso t.Text = ")" Then
                If limits.ContainsKey(depth) Then out.Add(New Tok("r"c, "LIMIT " & limits(depth))) : limits.Remove(depth)
                depth -= 1
            End If
            ' another database: database.dbo.table or database..table
            If t.IsName AndAlso nextText = "." AndAlso i + 3 < toks.Count AndAlso Not t.Text.Equals("dbo", StringComparison.OrdinalIgnoreCase) AndAlso
               Not t.Text.Equals("master", StringComparison.OrdinalIgnoreCase) AndAlso (toks(i + 2).Text = "." OrElse (toks(i + 2).Text.Equals("dbo", StringComparison.OrdinalIgnoreCase) AndAlso toks(i + 3).Text = ".")) Then
                If Not t.Text.Equals(eng.DatabaseName, StringComparison.OrdinalIgnoreCase) Then out.Add(New Tok("r"c, eng.Attach(t.Text))) : out.Add(New Tok("o"c, "."))
                i += If(toks(i + 2).Text = ".", 3, 4)
                Continue While
            End If
            If t.IsName AndAlso (t.Text.Equals("dbo", StringComparison.OrdinalIgnoreCase) OrElse t.Text.Equals("master", StringComparison.OrdinalIgnoreCase)) AndAlso nextText = "." Then
                i += 2
                If i < toks.Count AndAlso toks(i).Text = "." Then i += 1
                Continue While
            End If
            If t.IsName AndAlso t.Text.Equals("INFORMATION_SCHEMA", StringComparison.OrdinalIgnoreCase) AndAlso nextText = "." AndAlso i + 2 < toks.Count Then
                eng.NeedSystemViews()
                out.Add(New Tok("r"c, "INFORMATION_SCHEMA_" & toks(i + 2).Text.ToUpperInvariant())) : i += 3 : Continue While
            End If
            If t.IsName AndAlso SystemViews.Contains(t.Text) AndAlso (out.Count = 0 OrElse out(out.Count - 1).Text <> ".") Then
                eng.NeedSystemViews()
                If t.Text.Equals("sysprocesses", StringComparison.OrdinalIgnoreCase) Then eng.FillProcesses()
            End If
            If u = "WITH" AndAlso nextText = "(" AndAlso i + 2 < toks.Count AndAlso {"NOLOCK", "ROWLOCK", "UPDLOCK", "READPAST", "HOLDLOCK", "TABLOCK", "NOWAIT"}.Contains(toks(i + 2).U) Then
                i = Closing(toks, i + 1) + 1 : Continue While
            End If
            If u = "COLLATE" Then i += 2 : Continue While
            ' a + +b: the second + is unary and leaves b as it is
            If t.Kind = "o"c AndAlso t.Text = "+" AndAlso out.Count > 0 AndAlso out(out.Count - 1).Text = "+" Then i += 1 : Continue While
            If u = "CURRENT_TIMESTAMP" Then out.Add(New Tok("r"c, "ts_now()")) : i += 1 : Continue While
            If u = "TOP" AndAlso out.Count > 0 AndAlso {"SELECT", "DISTINCT", "ALL"}.Contains(out(out.Count - 1).Text.ToUpperInvariant()) Then
                Dim limit As String
                If nextText = "(" Then
                    Dim e = Closing(toks, i + 1)
                    limit = Expr(toks.GetRange(i + 2, e - i - 2), eng) : i = e + 1
                Else
                    limit = toks(i + 1).Sql() : i += 2
                End If
                If i < toks.Count AndAlso toks(i).U = "PERCENT" Then i += 1 : limit = Nothing
                If i + 1 < toks.Count AndAlso toks(i).U = "WITH" AndAlso toks(i + 1).U = "TIES" Then i += 2
                If limit IsNot Nothing Then limits(depth) = limit
                Continue While
            End If
            If t.Kind = "w"c AndAlso nextText = "(" AndAlso Renamed.ContainsKey(t.Text) Then
                Dim e = Closing(toks, i + 1)
                out.Add(CallOf(t.Text, SplitCommas(toks.GetRange(i + 2, e - i - 2)), eng))
                i = e + 1 : Continue While
            End If
            Select Case t.Kind
                Case "v"c
                    Dim name = t.Text
                    If name.StartsWith("@@") Then name = "@__" & name.Substring(2).ToLowerInvariant()
                    out.Add(New Tok("r"c, name, eng.IsTextVariable(name)))
                Case "s"c
                    out.Add(New Tok("r"c, New Tok("s"c, NormalizeDateText(t.Text)).Sql(), True))
                Case "o"c
                    out.Add(New Tok("o"c, If(t.Text = "!<", ">=", If(t.Text = "!>", "<=", t.Text))))
                Case "w"c, "q"c
                    ' table.column is typed by that table where it is one (not an alias)
                    out.Add(New Tok(t.Kind, t.Sql(), hasPlus AndAlso eng.IsTextColumn(t.Text, If(i > 1 AndAlso toks(i - 1).Text = "." AndAlso toks(i - 2).IsName, toks(i - 2).Text, Nothing))))
                Case Else
                    out.Add(New Tok(t.Kind, t.Sql(), t.IsText))
            End Select
            i += 1
        End While
        If limits.ContainsKey(0) Then out.Add(New Tok("r"c, "LIMIT " & limits(0)))
        JoinStrings(out)
        Return out
    End Function

    ''' <summary>The names of the items of a SELECT's column list that are text by their form: strings joined by +, a string,
    ''' a text function; with bits, those that are CAST(.. AS bit) or CONVERT(bit, ..) instead.</summary>
    Public Function TextItems(toks As List(Of Tok), eng As Engine, Optional bits As Boolean = False) As HashSet(Of String)
        Dim names As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        Dim k = 1
        While k < toks.Count AndAlso {"DISTINCT", "ALL", "TOP", "PERCENT"}.Contains(toks(k).U)
            k += If(toks(k).U <> "TOP", 1, If(toks(k + 1).Text = "(", Closing(toks, k + 1) + 1 - k, 2))
        End While
        Dim e = k, depth = 0
        While e < toks.Count AndAlso Not (depth = 0 AndAlso {"FROM", "INTO", "UNION"}.Contains(toks(e).U))
            If toks(e).Text = "(" Then depth += 1
            If toks(e).Text = ")" Then depth -= 1
            e += 1
        End While
        For Each item In SplitCommas(toks.GetRange(k, e - k))
            Dim n = item.Count, name = ""
            If n > 2 AndAlso item(1).Text = "=" AndAlso item(0).IsName Then
                name = item(0).Text : item = item.GetRange(2, n - 2)
            ElseIf n > 2 AndAlso item(n - 2).U = "AS" Then
                name = item(n - 1).Text : item = item.GetRange(0, n - 2)
            ElseIf n > 1 AndAlso (item(n - 1).IsName OrElse item(n - 1).Kind = "s"c) AndAlso item(n - 2).Text <> "." AndAlso (item(n - 2).Kind <> "o"c OrElse item(n - 2).Text = ")") Then
                name = item(n - 1).Text : item = item.GetRange(0, n - 1)
            End If
            If bits Then
                n = item.Count
                If n > 3 AndAlso item(1).Text = "(" AndAlso Closing(item, 1) = n - 1 AndAlso ((item(0).U = "CAST" AndAlso item(n - 3).U = "AS" AndAlso item(n - 2).U = "BIT") OrElse (item(0).U = "CONVERT" AndAlso item(2).U = "BIT" AndAlso item(3).Text = ",")) Then names.Add(name)
                Continue For
            End If
            Dim out = TranslateTokens(item, eng)
            If (out.Count = 1 AndAlso out(0).IsText) OrElse out.Exists(Function(x) x.Text = "||") Then names.Add(name)
        Next
        Return names
    End Function

    ''' <summary>(SELECT ...) UNION (SELECT ...): SQLite takes the parts of a compound SELECT without brackets.</summary>
    Private Function UnbracketSelects(toks As List(Of Tok)) As List(Of Tok)
        Dim drop As New HashSet(Of Integer)
        For i = 0 To toks.Count - 2
            If toks(i).Text <> "(" OrElse toks(i + 1).U <> "SELECT" Then Continue For
            Dim e = Closing(toks, i)
            Dim before = If(i = 0, "", toks(i - 1).U)
            Dim after = If(e + 1 < toks.Count, toks(e + 1).U, "")
            If {"UNION", "ALL", "EXCEPT", "INTERSECT"}.Contains(after) OrElse ({"UNION", "ALL", "EXCEPT", "INTERSECT"}.Contains(before) AndAlso (after = "" OrElse after = "ORDER" OrElse after = ")")) Then
                drop.Add(i) : drop.Add(e)
            End If
        Next
        If drop.Count = 0 Then Return toks
        Return toks.Where(Function(t, k) Not drop.Contains(k)).ToList()
    End Function

    ''' <summary>A JOIN B JOIN C ON x ON y: an ON belongs to the nearest JOIN without one; SQLite needs the inner joins bracketed.</summary>
    Private Function NestJoins(toks As List(Of Tok)) As List(Of Tok)
        Dim opens(toks.Count) As Integer, closes(toks.Count) As Integer
        Dim pending As New Dictionary(Of Integer, List(Of Integer))
        Dim depth = 0, changed = False
        For i = 0 To toks.Count - 1
            Dim t = toks(i)
            If t.Text = "(" AndAlso t.Kind = "o"c Then depth += 1 : Continue For
            If t.Text = ")" AndAlso t.Kind = "o"c Then pending.Remove(depth) : depth -= 1 : Continue For
            If Not pending.ContainsKey(depth) Then pending(depth) = New List(Of Integer)
            Dim stack = pending(depth)
            If t.U = "JOIN" Then
                stack.Add(i + 1)
            ElseIf t.U = "ON" AndAlso stack.Count > 0 Then
                Dim p = stack(stack.Count - 1)
                stack.RemoveAt(stack.Count - 1)
                Dim d = 0, inner = False
                For k = p To i - 1
                    If toks(k).Text = "(" Then d += 1
                    If toks(k).Text = ")" Then d -= 1
                    If d = 0 AndAlso toks(k).U = "JOIN" Then inner = True
                Next
                If inner Then opens(p) += 1 : closes(i) += 1 : changed = True
            ElseIf {"WHERE", "GROUP", "ORDER", "UNION", "HAVING"}.Contains(t.U) Then
                stack.Clear()
            End If
        Next
        If Not changed Then Return toks
        Dim r As New List(Of Tok)
        For i = 0 To toks.Count - 1
            For k = 1 To closes(i) : r.Add(New Tok("o"c, ")")) : Next
            For k = 1 To opens(i) : r.Add(New Tok("o"c, "(")) : Next
            r.Add(toks(i))
        Next
        Return r
    End Function

    ''' <summary>A call of a T-SQL function with its arguments translated.</summary>
    Private Function CallOf(name As String, args As List(Of List(Of Tok)), eng As Engine) As Tok
        Dim fn = Renamed(name)
        Dim parts As New List(Of String)
        Dim isText = TextFunctions.Contains(fn)
        Select Case name.ToUpperInvariant()
            Case "YEAR", "MONTH", "DAY"
                parts.Add("'" & name.ToLowerInvariant() & "'")
                parts.Add(Expr(args(0), eng))
            Case "DATEADD", "DATEDIFF", "DATEPART", "DATENAME"
                parts.Add("'" & args(0)(0).Text & "'")
                For k = 1 To args.Count - 1 : parts.Add(Expr(args(k), eng)) : Next
            Case "CONVERT", "TRY_CONVERT", "CAST"
                Dim type As String, value As List(Of Tok)
                If name.ToUpperInvariant() = "CAST" Then
                    Dim asAt = args(0).FindLastIndex(Function(x) x.U = "AS")
                    type = String.Join("", args(0).Skip(asAt + 1).Select(Function(x) x.Text))
                    value = args(0).GetRange(0, asAt)
                Else
                    type = String.Join("", args(0).Select(Function(x) x.Text))
                    value = args(1)
                End If
                parts.Add("'" & type & "'")
                parts.Add(Expr(value, eng))
                parts.Add(If(args.Count > 2 AndAlso name.ToUpperInvariant() <> "CAST", Expr(args(2), eng), "NULL"))
                ' a column's own type, so that a decimal keeps its scale as text
                If value.Count > 0 AndAlso value(value.Count - 1).IsName AndAlso (value.Count = 1 OrElse (value.Count = 3 AndAlso value(1).Text = ".")) Then
                    parts.Add("'" & eng.ColumnType(value(value.Count - 1).Text, If(value.Count = 3, value(0).Text, Nothing)) & "'")
                End If
                isText = type.ToLowerInvariant().Contains("char")
            Case Else
                If Not (args.Count = 1 AndAlso args(0).Count = 0) Then
                    For Each a In args
                        Dim translated = TranslateTokens(a, eng)
                        If fn = "ifnull" OrElse fn = "coalesce" OrElse fn = "max" OrElse fn = "min" Then isText = isText OrElse (translated.Count = 1 AndAlso translated(0).IsText)
                        parts.Add(String.Join(" ", translated.Select(Function(x) x.Text)))
                    Next
                End If
        End Select
        Return New Tok("r"c, fn & "(" & String.Join(", ", parts) & ")", isText)
    End Function

    ''' <summary>T-SQL's + joins strings when either side is text: such + become ||.</summary>
    Private Sub JoinStrings(out As List(Of Tok))
        ' per bracket level: text-ness of the expression so far, index of a + waiting for its right side
        Dim curText As New Stack(Of Boolean), pending As New Stack(Of Integer), leftText As New Stack(Of Boolean)
        curText.Push(False) : pending.Push(-1) : leftText.Push(False)
        Dim operandDone = Sub(isText As Boolean)
                              Dim p = pending.Pop()
                              Dim lt = leftText.Pop()
                              curText.Pop()
                              If p >= 0 Then
                                  If lt OrElse isText Then out(p).Text = "||"
                                  curText.Push(lt OrElse isText)
                              Else
                                  curText.Push(isText)
                              End If
                              pending.Push(-1) : leftText.Push(False)
                          End Sub
        For k = 0 To out.Count - 1
            Dim t = out(k)
            Dim nextText = If(k + 1 < out.Count, out(k + 1).Text, "")
            If t.Kind = "o"c AndAlso t.Text = "(" Then
                curText.Push(False) : pending.Push(-1) : leftText.Push(False)
            ElseIf t.Kind = "o"c AndAlso t.Text = ")" Then
                If curText.Count > 1 Then
                    Dim inner = curText.Pop() : pending.Pop() : leftText.Pop()
                    operandDone(inner)
                End If
            ElseIf t.Kind = "o"c AndAlso t.Text = "+" Then
                pending.Pop() : leftText.Pop()
                pending.Push(k) : leftText.Push(curText.Peek())
            ElseIf t.Kind = "o"c AndAlso t.Text = "." Then
            ElseIf t.Kind = "o"c Then
                curText.Pop() : curText.Push(False)
                If t.Text <> "-" AndAlso t.Text <> "*" AndAlso t.Text <> "/" Then pending.Pop() : pending.Push(-1)
            ElseIf t.Kind = "w"c AndAlso (nextText = "." OrElse nextText = "(") Then
            ElseIf t.Kind = "w"c AndAlso Not t.IsText AndAlso Regex.IsMatch(t.Text, "^[A-Za-z]+$") AndAlso Keywords.Contains(t.Text) Then
                curText.Pop() : curText.Push(False) : pending.Pop() : pending.Push(-1)
            Else
                operandDone(t.IsText)
            End If
        Next
    End Sub

    Private ReadOnly Keywords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {"SELECT", "FROM", "WHERE", "AND", "OR", "NOT",
        "ON", "AS", "WHEN", "THEN", "ELSE", "END", "CASE", "IS", "NULL", "LIKE", "IN", "BETWEEN", "JOIN", "INNER", "LEFT", "OUTER", "ORDER",
        "GROUP", "BY", "HAVING", "SET", "VALUES", "UNION", "ALL", "DISTINCT", "INTO", "EXISTS", "ASC", "DESC", "LIMIT", "UPDATE", "DELETE", "INSERT"}
End Module
