' Stand-in for Microsoft SQL Server: CREATE TABLE and ALTER TABLE with SQL Server types. The SQL Server type
' stays as the SQLite column declaration (read back for result types); IDENTITY is kept by a trigger and the
' __identity table; text columns compare without case as SQL Server's usual collations do. ALTER TABLE
' builds the table anew with the changed columns.
Public Module Schema
    Public Class ColDef
        Public Name, Type, DefaultSql As String
        Public NotNull, Identity As Boolean
        Public Seed As Long = 1, Incr As Long = 1
    End Class

    Public Sub CreateTable(eng As Engine, u As List(Of Tok))
        Dim k = u.FindIndex(Function(x) x.U = "TABLE") + 1
        Dim name = Engine.TableName(u, k)
        Dim open = u.FindIndex(k, Function(x) x.Text = "(" AndAlso x.Kind = "o"c)
        Dim items = SplitCommas(u.GetRange(open + 1, Closing(u, open) - open - 1))
        Dim cols As New List(Of ColDef), pk As New List(Of String), uniques As New List(Of List(Of String))
        For Each item In items
            If item.Count > 0 Then AddItem(eng, item, cols, pk, uniques)
        Next
        Dim temp = name.StartsWith("#")
        eng.Run(CreateSql(name, cols, pk, uniques, temp))
        If Not temp Then SetIdentity(eng, name, cols, True) : SetTypeTriggers(eng, name, cols)
    End Sub

    ''' <summary>Triggers that store values as SQL Server would: numbers rounded to the column's scale, whole numbers
    ''' cut, bits as 0/1, dates in the stored text form.</summary>
    Private Sub SetTypeTriggers(eng As Engine, table As String, cols As List(Of ColDef))
        Dim sets As New List(Of String)
        For Each c In cols
            Dim col As New Column
            If Not col.SetType(c.Type) Then Continue For
            Dim q = New Tok("q"c, c.Name).Sql()
            Select Case col.Kind
                Case ColKind.Decimal
                    sets.Add(q & " = CASE WHEN typeof(" & q & ") IN ('integer', 'real') THEN round(" & q & ", " & col.Scale & ") ELSE " & q & " END")
                Case ColKind.Int
                    sets.Add(q & " = CASE WHEN typeof(" & q & ") = 'real' THEN CAST(" & q & " AS INTEGER) ELSE " & q & " END")
                Case ColKind.Bit
                    sets.Add(q & " = CASE WHEN " & q & " IS NULL THEN NULL WHEN typeof(" & q & ") = 'text' THEN (lower(" & q & ") IN ('true', '1')) WHEN " & q & " <> 0 THEN 1 ELSE 0 END")
                Case ColKind.DateTime, ColKind.Date
                    Dim time = If(col.Kind = ColKind.Date, "00:00:00.000", "[0-2][0-9]:[0-5][0-9]:[0-5][0-9].[0-9][0-9][0-9]")
                    sets.Add(q & " = CASE WHEN " & q & " IS NOT NULL AND " & q & " NOT GLOB '[0-9][0-9][0-9][0-9]-[0-1][0-9]-[0-3][0-9] " & time & "' " &
                             "THEN ts_convert('" & If(col.Kind = ColKind.Date, "date", "datetime") & "', " & q & ") ELSE " & q & " END")
            End Select
        Next
        For Each ev In {"INSERT", "UPDATE"}
            Dim trig = Q("__types_" & ev.ToLowerInvariant() & "_" & table)
            eng.Run("DROP TRIGGER IF EXISTS " & trig)
            If sets.Count > 0 Then eng.Run("CREATE TRIGGER " & trig & " AFTER " & ev & " ON " & Q(table) & " BEGIN UPDATE " & Q(table) & " SET " & String.Join(", ", sets) & " WHERE rowid = NEW.rowid; END")
        Next
    End Sub

    ''' <summary>One item of a column list: a column or a table constraint.</summary>
    Private Sub AddItem(eng As Engine, item As List(Of Tok), cols As List(Of ColDef), pk As List(Of String), uniques As List(Of List(Of String)))
        Dim k = If(item(0).U = "CONSTRAINT", 2, 0)
        Select Case item(k).U
            Case "PRIMARY"
                pk.Clear() : pk.AddRange(NamesIn(item, k))
            Case "UNIQUE"
                uniques.Add(NamesIn(item, k))
            Case "FOREIGN", "CHECK"
            Case "DEFAULT"
                ' DEFAULT (value) FOR column
                Dim forAt = item.FindLastIndex(Function(x) x.U = "FOR")
                Dim col = cols.Find(Function(c) c.Name.Equals(item(forAt + 1).Text, StringComparison.OrdinalIgnoreCase))
                If col Is Nothing Then Throw New InvalidOperationException("Invalid column name '" & item(forAt + 1).Text & "'.")
                col.DefaultSql = Expr(item.GetRange(k + 1, forAt - k - 1), eng)
            Case Else
                Dim c = ParseColumn(eng, item, pk, uniques)
                If cols.Exists(Function(x) x.Name.Equals(c.Name, StringComparison.OrdinalIgnoreCase)) Then
                    Throw New InvalidOperationException("Column names in each table must be unique. Column name '" & c.Name & "' is specified more than once.")
                End If
                cols.Add(c)
        End Select
    End Sub

    Private Function NamesIn(item As List(Of Tok), from As Integer) As List(Of String)
        Dim open = item.FindIndex(from, Function(x) x.Text = "(")
        Dim r As New List(Of String)
        For Each part In SplitCommas(item.GetRange(open + 1, Closing(item, open) - open - 1))
            r.Add(part(0).Text)
        Next
        Return r
    End Function

    Private Function ParseColumn(eng As Engine, item As List(Of Tok), pk As List(Of String), uniques As List(Of List(Of String))) As ColDef
        Dim c As New ColDef With {.Name = item(0).Text, .Type = item(1).Text.ToLowerInvariant()}
        Dim j = 2
        If j < item.Count AndAlso item(j).Text = "(" Then
            Dim e = Closing(item, j)
            c.Type &= "(" & String.Join("", item.GetRange(j + 1, e - j - 1).Select(Function(x) x.Text)).ToLowerInvariant().Replace("max", "-1") & ")"
            j = e + 1
        End If
        While j < item.Count
            Select Case item(j).U
                Case "IDENTITY"
                    c.Identity = True
                    If j + 1 < item.Count AndAlso item(j + 1).Text = "(" Then
                        Dim e = Closing(item, j + 1)
                        Dim args = SplitCommas(item.GetRange(j + 2, e - j - 2))
                        c.Seed = CLng(Values.ToNumber(String.Join("", args(0).Select(Function(x) x.Text))))
                        If args.Count > 1 Then c.Incr = CLng(Values.ToNumber(String.Join("", args(1).Select(Function(x) x.Text))))
                        j = e
                    End If
                Case "NOT"
                    c.NotNull = True : j += 1
                Case "DEFAULT"
                    Dim s = j + 1, e = s
                    If item(s).Text = "(" Then
                        e = Closing(item, s)
                    ElseIf item(s).Text = "-" OrElse item(s).Text = "+" Then
                        e = s + 1
                    ElseIf s + 1 < item.Count AndAlso item(s + 1).Text = "(" Then
                        e = Closing(item, s + 1)
                    End If
                    c.DefaultSql = Expr(item.GetRange(s, e - s + 1), eng)
                    j = e
                Case "PRIMARY"
                    pk.Clear() : pk.Add(c.Name) : j += 1
                Case "UNIQUE"
                    uniques.Add(New List(Of String) From {c.Name})
                Case "CONSTRAINT", "COLLATE"
                    j += 1
                Case "REFERENCES"
                    Exit While
            End Select
            j += 1
        End While
        Return c
    End Function

    Private Function Q(name As String) As String
        Return New Tok("q"c, name).Sql()
    End Function

    ''' <summary>The declaration SQLite keeps: numbers with decimals get " real" after the type name, so that whole values
    ''' stay decimal numbers (15001 / 30 is 500.03, not 500) while the SQL Server type is kept.</summary>
    Private Function StoredType(type As String) As String
        Dim t = type.Replace(" real", "")
        Dim m = Regex.Match(t, "^(numeric|decimal)\(\d+,\s*(\d+)\)$|^(small)?money$")
        If m.Success AndAlso (m.Groups(2).Value = "" OrElse CInt(m.Groups(2).Value) > 0) Then Return Regex.Replace(t, "^[a-z]+", "$0 real")
        Return t
    End Function

    Private Function CreateSql(name As String, cols As List(Of ColDef), pk As List(Of String), uniques As List(Of List(Of String)), temp As Boolean) As String
        Dim parts As New List(Of String)
        For Each c In cols
            Dim s = Q(c.Name) & " " & StoredType(c.Type)
            If Regex.IsMatch(c.Type, "char|text|sysname") Then s &= " COLLATE NOCASE"
            If c.NotNull AndAlso Not c.Identity Then s &= " NOT NULL"
            If c.DefaultSql IsNot Nothing Then s &= " DEFAULT (" & c.DefaultSql & ")"
            parts.Add(s)
        Next
        For Each n In pk.Concat(uniques.SelectMany(Function(x) x))
            If Not cols.Exists(Function(c) c.Name.Equals(n, StringComparison.OrdinalIgnoreCase)) Then Throw New InvalidOperationException("Column name '" & n & "' does not exist in the target table or view.")
        Next
        If pk.Count > 0 Then parts.Add("PRIMARY KEY (" & String.Join(", ", pk.Select(AddressOf Q)) & ")")
        For Each un In uniques
            parts.Add("UNIQUE (" & String.Join(", ", un.Select(AddressOf Q)) & ")")
        Next
        Return "CREATE " & If(temp, "TEMP ", "") & "TABLE " & Q(name) & " (" & String.Join(", ", parts) & ")"
    End Function

    ''' <summary>Records the IDENTITY column and makes the trigger that numbers new rows.</summary>
    Private Sub SetIdentity(eng As Engine, table As String, cols As List(Of ColDef), fresh As Boolean)
        Dim c = cols.Find(Function(x) x.Identity)
        If fresh Then eng.Run("DELETE FROM __identity WHERE tbl = @__t", False, table)
        If c Is Nothing Then eng.Run("DELETE FROM __identity WHERE tbl = @__t", False, table) : Return
        If fresh OrElse eng.EvalScalar("SELECT count(*) FROM __identity WHERE tbl = @__t", table).Equals(0L) Then
            eng.Run("INSERT OR REPLACE INTO __identity VALUES (@__t, @__u, " & c.Seed & ", " & c.Incr & ", NULL)", False, table, c.Name)
        End If
        Dim lit = New Tok("s"c, table).Sql(), col = Q(c.Name)
        eng.Run("DROP TRIGGER IF EXISTS " & Q("__identity_" & table))
        eng.Run("CREATE TRIGGER " & Q("__identity_" & table) & " AFTER INSERT ON " & Q(table) & " BEGIN " &
                "UPDATE __identity SET last = CASE WHEN NEW." & col & " IS NULL THEN IFNULL(last, seed - incr) + incr " &
                "ELSE MAX(IFNULL(last, NEW." & col & "), NEW." & col & ") END WHERE tbl = " & lit & "; " &
                "UPDATE " & Q(table) & " SET " & col & " = (SELECT last FROM __identity WHERE tbl = " & lit & ") WHERE rowid = NEW.rowid AND NEW." & col & " IS NULL; END")
    End Sub

    ''' <summary>The columns of a table as stored, with its primary key in key order.</summary>
    Private Function ColumnsOf(eng As Engine, name As String, pk As List(Of String)) As List(Of ColDef)
        Dim idCol = eng.EvalScalar("SELECT col FROM __identity WHERE tbl = @__t", name)
        Dim cols As New List(Of ColDef)
        For Each r In DirectCast(eng.Run("SELECT name, type, [notnull], dflt_value, pk FROM pragma_table_info(@__t) ORDER BY cid", True, name), ResultSet).Rows
            cols.Add(New ColDef With {.Name = CStr(r(0)), .Type = CStr(r(1)).ToLowerInvariant(), .NotNull = CLng(r(2)) = 1, .DefaultSql = If(Values.IsNull(r(3)), Nothing, CStr(r(3))),
                                      .Identity = TypeOf idCol Is String AndAlso CStr(idCol).Equals(CStr(r(0)), StringComparison.OrdinalIgnoreCase)})
        Next
        For Each r In DirectCast(eng.Run("SELECT name FROM pragma_table_info(@__t) WHERE pk > 0 ORDER BY pk", True, name), ResultSet).Rows
            pk.Add(CStr(r(0)))
        Next
        Return cols
    End Function

    ''' <summary>Makes the identity and type triggers of a table again (after sp_rename).</summary>
    Public Sub Retrigger(eng As Engine, name As String)
        Dim cols = ColumnsOf(eng, name, New List(Of String))
        SetIdentity(eng, name, cols, False)
        SetTypeTriggers(eng, name, cols)
    End Sub

    Public Sub AlterTable(eng As Engine, u As List(Of Tok))
        Dim name = Engine.TableName(u, 2)
        Dim k = 3
        While k < u.Count AndAlso u(k).Text = "." : k += 2 : End While
        Dim pk As New List(Of String), uniques As New List(Of List(Of String))
        Dim cols = ColumnsOf(eng, name, pk)
        If cols.Count = 0 Then Throw New InvalidOperationException("Cannot find the object """ & name & """ because it does not exist or you do not have permissions.")
        Dim oldNames = cols.Select(Function(c) c.Name).ToList()
        If u(k).U = "WITH" Then k += 2
        Dim rest = u.GetRange(k + 1, u.Count - k - 1)
        Select Case u(k).U
            Case "ADD"
                For Each item In SplitCommas(rest)
                    AddItem(eng, item, cols, pk, uniques)
                Next
            Case "ALTER"
                If rest(0).U = "COLUMN" Then rest.RemoveAt(0)
                Dim col = FindColumn(cols, rest(0).Text, name)
                Dim changed = ParseColumn(eng, rest, New List(Of String), New List(Of List(Of String)))
                col.Type = changed.Type : col.NotNull = changed.NotNull
            Case "DROP"
                If rest(0).U = "CONSTRAINT" Then
                    If rest(1).Text.StartsWith("PK", StringComparison.OrdinalIgnoreCase) Then pk.Clear()
                Else
                    If rest(0).U = "COLUMN" Then rest.RemoveAt(0)
                    For Each item In SplitCommas(rest)
                        cols.Remove(FindColumn(cols, item(0).Text, name))
                        pk.RemoveAll(Function(p) p.Equals(item(0).Text, StringComparison.OrdinalIgnoreCase))
                    Next
                End If
            Case Else
                Throw New FormatException("Incorrect syntax near '" & u(k).Text & "'.")
        End Select
        Rebuild(eng, name, oldNames, cols, pk, uniques)
    End Sub

    Private Function FindColumn(cols As List(Of ColDef), name As String, table As String) As ColDef
        Dim c = cols.Find(Function(x) x.Name.Equals(name, StringComparison.OrdinalIgnoreCase))
        If c Is Nothing Then Throw New InvalidOperationException("Invalid column name '" & name & "'.")
        Return c
    End Function

    ''' <summary>Makes the table anew with the changed columns, keeping its rows, indexes and identity numbering.</summary>
    Private Sub Rebuild(eng As Engine, name As String, oldNames As List(Of String), cols As List(Of ColDef), pk As List(Of String), uniques As List(Of List(Of String)))
        Dim kept = cols.Where(Function(c) oldNames.Contains(c.Name, StringComparer.OrdinalIgnoreCase)).Select(Function(c) Q(c.Name)).ToList()
        Dim indexes = DirectCast(eng.Run("SELECT sql FROM sqlite_master WHERE type = 'index' AND tbl_name = @__t AND sql IS NOT NULL", True, name), ResultSet)
        Dim temp = "__rebuild_" & name
        eng.Run("PRAGMA legacy_alter_table = ON")
        Try
            eng.Run(CreateSql(temp, cols, pk, uniques, False))
            eng.Run("INSERT INTO " & Q(temp) & " (" & String.Join(", ", kept) & ") SELECT " & String.Join(", ", kept) & " FROM " & Q(name))
            eng.Run("DROP TABLE " & Q(name))
            eng.Run("ALTER TABLE " & Q(temp) & " RENAME TO " & Q(name))
        Catch
            eng.Run("DROP TABLE IF EXISTS " & Q(temp))
            Throw
        Finally
            eng.Run("PRAGMA legacy_alter_table = OFF")
        End Try
        For Each r In indexes.Rows
            Try
                eng.Run(CStr(r(0)))
            Catch ex As Microsoft.Data.Sqlite.SqliteException
                ' an index on a dropped column goes with it
            End Try
        Next
        SetIdentity(eng, name, cols, False)
        SetTypeTriggers(eng, name, cols)
    End Sub
End Module
