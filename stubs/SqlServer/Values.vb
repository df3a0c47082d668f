' Stand-in for Microsoft SQL Server: value conversions and the T-SQL built-in functions
' (CONVERT/CAST, DATEADD, DATEDIFF, DATEPART, LEFT, RIGHT, CHARINDEX, ...) registered in SQLite.
Imports System.Globalization
Imports Microsoft.Data.Sqlite

Public Module Values
    Private ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    ' Dates are stored as text in this one form, so that text order is date order.
    Public Const DateFormat As String = "yyyy-MM-dd HH:mm:ss.fff"
    Private ReadOnly DateForms As String() = {DateFormat, "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm", "yyyy-MM-dd", "yyyy/MM/dd HH:mm:ss.fff",
        "yyyy/MM/dd HH:mm:ss", "yyyy/MM/dd HH:mm", "yyyy/MM/dd", "yyyy-M-d H:m:s", "yyyy-M-d", "yyyy/M/d H:m:s", "yyyy/M/d H:m", "yyyy/M/d",
        "yyyyMMdd", "yyyyMMdd HH:mm:ss", "M/d/yyyy", "M/d/yyyy H:m:s", "M/d/yyyy H:m", "M/d/yyyy h:m:s tt", "yyyy-MM-ddTHH:mm:ss", "yyyy-MM-ddTHH:mm:ss.fff"}

    Public Function IsNull(v As Object) As Boolean
        Return v Is Nothing OrElse TypeOf v Is DBNull
    End Function

    ''' <summary>The stored form; times fall on SQL Server's datetime steps of 1/300 second.</summary>
    Public Function FormatDate(d As DateTime) As String
        Dim ms = Math.Round(Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3) / 0.3)
        Return d.Date.AddMilliseconds(ms).ToString(DateFormat, Inv)
    End Function

    Public Function TryDate(s As String, ByRef d As DateTime) As Boolean
        Return DateTime.TryParseExact(s.Trim(), DateForms, Inv, DateTimeStyles.AllowWhiteSpaces, d)
    End Function

    ''' <summary>Rewrites a date written as text ('2020-01-05', '1/5/2020 10:00') in the stored form; other text is left.</summary>
    Public Function NormalizeDateText(s As String) As String
        Dim d As DateTime
        If s.Length >= 8 AndAlso Char.IsDigit(s(0)) AndAlso (s.Contains("-") OrElse s.Contains("/")) AndAlso TryDate(s, d) Then Return FormatDate(d)
        Return s
    End Function

    Public Function ToDate(v As Object) As DateTime
        If TypeOf v Is DateTime Then Return CDate(v)
        If TypeOf v Is String Then
            Dim d As DateTime
            If TryDate(CStr(v), d) Then Return d
            If DateTime.TryParse(CStr(v), Inv, DateTimeStyles.None, d) Then Return d
            Throw New InvalidCastException("Conversion failed when converting date and/or time from character string.")
        End If
        Return New DateTime(1900, 1, 1).AddDays(Convert.ToDouble(v))
    End Function

    Public Function ToNumber(v As Object) As Object
        If TypeOf v Is String Then
            Dim s = CStr(v).Trim()
            Dim l As Long, d As Double
            If Long.TryParse(s, NumberStyles.Integer, Inv, l) Then Return l
            If Double.TryParse(s, NumberStyles.Float, Inv, d) Then Return d
            If s = "" Then Return 0L
            If s.Equals("true", StringComparison.OrdinalIgnoreCase) Then Return 1L
            If s.Equals("false", StringComparison.OrdinalIgnoreCase) Then Return 0L
            Throw New InvalidCastException("Conversion failed when converting the varchar value '" & s & "' to data type int.")
        End If
        If TypeOf v Is Boolean Then Return If(CBool(v), 1L, 0L)
        Return v
    End Function

    Public Function ToText(v As Object) As String
        If TypeOf v Is Double Then Return CDbl(v).ToString("R", Inv)
        If TypeOf v Is Byte() Then Return Encoding.Unicode.GetString(CType(v, Byte()))
        Return Convert.ToString(v, Inv)
    End Function

    Public Function ToBytes(v As Object) As Byte()
        If TypeOf v Is Byte() Then Return CType(v, Byte())
        If TypeOf v Is String Then Return Encoding.Unicode.GetBytes(CStr(v))
        Return BitConverter.GetBytes(Convert.ToInt64(v))
    End Function

    ''' <summary>The code page of a TDS collation (LCID in the low 20 bits; sort id 0 means a Windows collation).</summary>
    Public Function CodePage(col As Byte()) As Integer
        Dim lcid = col(0) Or (CInt(col(1)) << 8) Or ((CInt(col(2)) And &HF) << 16)
        Try
            Return CultureInfo.GetCultureInfo(lcid).TextInfo.ANSICodePage
        Catch ex As Exception
            Return 1252
        End Try
    End Function

    ' ---- T-SQL functions ----
    Private Function Part(p As Object) As String
        Select Case CStr(p).ToLowerInvariant()
            Case "yy", "yyyy", "year" : Return "year"
            Case "qq", "q", "quarter" : Return "quarter"
            Case "mm", "m", "month" : Return "month"
            Case "dy", "y", "dayofyear" : Return "dayofyear"
            Case "dd", "d", "day" : Return "day"
            Case "wk", "ww", "week" : Return "week"
            Case "dw", "w", "weekday" : Return "weekday"
            Case "hh", "hour" : Return "hour"
            Case "mi", "n", "minute" : Return "minute"
            Case "ss", "s", "second" : Return "second"
            Case "ms", "millisecond" : Return "millisecond"
        End Select
        Throw New ArgumentException("'" & CStr(p) & "' is not a recognized datepart option.")
    End Function

    Public Function DateAdd(p As Object, n As Object, d As Object) As Object
        If IsNull(n) OrElse IsNull(d) Then Return Nothing
        Dim dt = ToDate(d), k = Convert.ToDouble(ToNumber(n))
        Dim i = CInt(Math.Truncate(k))
        Select Case Part(p)
            Case "year" : dt = dt.AddYears(i)
            Case "quarter" : dt = dt.AddMonths(3 * i)
            Case "month" : dt = dt.AddMonths(i)
            Case "day", "dayofyear", "weekday" : dt = dt.AddDays(i)
            Case "week" : dt = dt.AddDays(7 * i)
            Case "hour" : dt = dt.AddHours(i)
            Case "minute" : dt = dt.AddMinutes(i)
            Case "second" : dt = dt.AddSeconds(i)
            Case "millisecond" : dt = dt.AddMilliseconds(i)
        End Select
        Return FormatDate(dt)
    End Function

    Public Function DateDiff(p As Object, a As Object, b As Object) As Object
        If IsNull(a) OrElse IsNull(b) Then Return Nothing
        Dim x = ToDate(a), y = ToDate(b)
        Select Case Part(p)
            Case "year" : Return CLng(y.Year - x.Year)
            Case "quarter" : Return CLng((y.Year * 4 + (y.Month - 1) \ 3) - (x.Year * 4 + (x.Month - 1) \ 3))
            Case "month" : Return CLng((y.Year * 12 + y.Month) - (x.Year * 12 + x.Month))
            Case "day", "dayofyear", "weekday" : Return CLng((y.Date - x.Date).TotalDays)
            Case "week" : Return CLng((y.Date.AddDays(-CInt(y.DayOfWeek)) - x.Date.AddDays(-CInt(x.DayOfWeek))).TotalDays / 7)
            Case "hour" : Return CLng(Math.Floor((y - x.Date).TotalHours) - Math.Floor((x - x.Date).TotalHours))
            Case "minute" : Return CLng(Math.Floor((y - x.Date).TotalMinutes) - Math.Floor((x - x.Date).TotalMinutes))
            Case "second" : Return CLng(Math.Floor((y - x.Date).TotalSeconds) - Math.Floor((x - x.Date).TotalSeconds))
            Case Else : Return CLng((y - x).TotalMilliseconds)
        End Select
    End Function

    Public Function DatePart(p As Object, d As Object) As Object
        If IsNull(d) Then Return Nothing
        Dim dt = ToDate(d)
        Select Case Part(p)
            Case "year" : Return CLng(dt.Year)
            Case "quarter" : Return CLng((dt.Month - 1) \ 3 + 1)
            Case "month" : Return CLng(dt.Month)
            Case "dayofyear" : Return CLng(dt.DayOfYear)
            Case "day" : Return CLng(dt.Day)
            Case "week" : Return CLng(CultureInfo.InvariantCulture.Calendar.GetWeekOfYear(dt, CalendarWeekRule.FirstDay, DayOfWeek.Sunday))
            Case "weekday" : Return CLng(dt.DayOfWeek) + 1
            Case "hour" : Return CLng(dt.Hour)
            Case "minute" : Return CLng(dt.Minute)
            Case "second" : Return CLng(dt.Second)
            Case Else : Return CLng(dt.Millisecond)
        End Select
    End Function

    Private ReadOnly StyleFormats As New Dictionary(Of Integer, String) From {
        {1, "MM/dd/yy"}, {101, "MM/dd/yyyy"}, {2, "yy.MM.dd"}, {102, "yyyy.MM.dd"}, {3, "dd/MM/yy"}, {103, "dd/MM/yyyy"},
        {4, "dd.MM.yy"}, {104, "dd.MM.yyyy"}, {5, "dd-MM-yy"}, {105, "dd-MM-yyyy"}, {6, "dd MMM yy"}, {106, "dd MMM yyyy"},
        {7, "MMM dd, yy"}, {107, "MMM dd, yyyy"}, {8, "HH:mm:ss"}, {108, "HH:mm:ss"}, {10, "MM-dd-yy"}, {110, "MM-dd-yyyy"},
        {11, "yy/MM/dd"}, {111, "yyyy/MM/dd"}, {12, "yyMMdd"}, {112, "yyyyMMdd"}, {20, "yyyy-MM-dd HH:mm:ss"},
        {120, "yyyy-MM-dd HH:mm:ss"}, {21, DateFormat}, {121, DateFormat}, {14, "HH:mm:ss:fff"}, {114, "HH:mm:ss:fff"}, {13, "dd MMM yyyy HH:mm:ss:fff"}, {113, "dd MMM yyyy HH:mm:ss:fff"}, {23, "yyyy-MM-dd"}, {126, "yyyy-MM-ddTHH:mm:ss.fff"}}

    ''' <summary>CONVERT(type, value[, style]) and CAST(value AS type).</summary>
    Public Function ConvertTo(type As Object, v As Object, style As Object, Optional from As String = "") As Object
        If IsNull(v) Then Return Nothing
        Dim t = CStr(type).ToLowerInvariant().Replace(" ", "")
        Dim baseType = Regex.Match(t, "^[a-z0-9]+").Value
        Dim args = Regex.Match(t, "\(([^)]*)\)").Groups(1).Value
        Dim st = If(IsNull(style), -1, CInt(ToNumber(style)))
        Select Case baseType
            Case "char", "varchar", "nchar", "nvarchar", "text", "ntext", "sysname"
                Dim s As String
                Dim d As DateTime
                Dim fromDate = from = "" OrElse from.Contains("date")
                If TypeOf v Is String AndAlso fromDate AndAlso st >= 0 AndAlso CStr(v).Length >= 10 AndAlso TryDate(CStr(v), d) Then
                    s = If(StyleFormats.ContainsKey(st), d.ToString(StyleFormats(st), Inv), ConvertTo("varchar", FormatDate(d), Nothing).ToString())
                ElseIf TypeOf v Is String AndAlso fromDate AndAlso st < 0 AndAlso CStr(v).Length = 23 AndAlso TryDate(CStr(v), d) Then
                    s = d.ToString("MMM ", Inv) & d.Day.ToString().PadLeft(2) & d.ToString(" yyyy ", Inv) & d.ToString("%h", Inv).PadLeft(2) & d.ToString(":mmtt", Inv)
                ElseIf (TypeOf v Is Long OrElse TypeOf v Is Double) AndAlso Regex.IsMatch(from, "^(numeric|decimal|money|smallmoney)") Then
                    ' a decimal column as text keeps its scale: 12.50
                    Dim c As New Column
                    c.SetType(from)
                    s = Convert.ToDecimal(v).ToString("F" & If(from.EndsWith("money") AndAlso st <= 0, 2, c.Scale), Inv)
                Else
                    s = ToText(v)
                End If
                Dim n As Integer
                If Integer.TryParse(args, n) Then
                    If s.Length > n Then s = s.Substring(0, n)
                    If baseType.EndsWith("char") AndAlso Not baseType.Contains("var") Then s = s.PadRight(n)
                ElseIf args = "" AndAlso s.Length > 30 Then
                    s = s.Substring(0, 30)
                End If
                Return s
            Case "int", "bigint", "smallint", "tinyint", "bit", "numeric", "decimal", "money", "smallmoney", "float", "real"
                ' a date as a number: days since 1900-01-01
                Dim d As DateTime
                If TypeOf v Is String AndAlso CStr(v).Length = 23 AndAlso TryDate(CStr(v), d) Then
                    v = (d - New DateTime(1900, 1, 1)).TotalDays
                    If baseType.EndsWith("int") Then v = Math.Round(CDbl(v), MidpointRounding.AwayFromZero)
                End If
        End Select
        Select Case baseType
            Case "int", "bigint", "smallint", "tinyint", "bit"
                Dim x = ToNumber(v)
                If TypeOf x Is Double Then
                    If TypeOf v Is String Then Throw New InvalidCastException("Conversion failed when converting the varchar value '" & CStr(v) & "' to data type int.")
                    x = CLng(Math.Truncate(CDbl(x)))
                End If
                If baseType = "bit" Then Return If(CLng(x) <> 0, 1L, 0L)
                Return x
            Case "numeric", "decimal", "money", "smallmoney"
                Dim scale = If(baseType.EndsWith("money"), 4, 0)
                Dim parts = args.Split(","c)
                If parts.Length = 2 Then scale = CInt(parts(1))
                Dim x = Math.Round(Convert.ToDecimal(ToNumber(v), Inv), scale, MidpointRounding.AwayFromZero)
                If scale = 0 Then Return CLng(x)
                Return CDbl(x)
            Case "float", "real"
                Return Convert.ToDouble(ToNumber(v), Inv)
            Case "datetime", "smalldatetime", "date", "datetime2"
                Dim d As DateTime
                If TypeOf v Is String AndAlso st >= 0 AndAlso StyleFormats.ContainsKey(st) AndAlso
                   DateTime.TryParseExact(CStr(v).Trim(), {StyleFormats(st), StyleFormats(st).Replace("dd", "d").Replace("MM", "M")}, Inv, DateTimeStyles.AllowWhiteSpaces, d) Then
                Else
                    d = ToDate(v)
                End If
                Return FormatDate(If(baseType = "date", d.Date, d))
            Case "varbinary", "binary", "image"
                Return ToBytes(v)
        End Select
        Return v
    End Function

    ''' <summary>ENCRYPTBYPASSPHRASE: AES with a key from the passphrase; a header, the IV, then the cipher text.</summary>
    Public Function Encrypt(pass As String, v As Object) As Byte()
        Dim plain = If(TypeOf v Is Byte(), CType(v, Byte()), Encoding.Unicode.GetBytes(ToText(v)))
        Using aes = Security.Cryptography.Aes.Create()
            aes.Key = Security.Cryptography.SHA256.Create().ComputeHash(Encoding.Unicode.GetBytes(pass))
            aes.GenerateIV()
            Dim body = aes.CreateEncryptor().TransformFinalBlock(plain, 0, plain.Length)
            Return New Byte() {2, 0, 0, 0}.Concat(aes.IV).Concat(body).ToArray()
        End Using
    End Function

    ''' <summary>DECRYPTBYPASSPHRASE: the plain bytes, or NULL when the passphrase or the data do not fit.</summary>
    Public Function Decrypt(pass As String, data As Byte()) As Object
        If data.Length < 36 OrElse data(0) <> 2 Then Return Nothing
        Try
            Using aes = Security.Cryptography.Aes.Create()
                aes.Key = Security.Cryptography.SHA256.Create().ComputeHash(Encoding.Unicode.GetBytes(pass))
                aes.IV = data.Skip(4).Take(16).ToArray()
                Return aes.CreateDecryptor().TransformFinalBlock(data, 20, data.Length - 20)
            End Using
        Catch ex As Security.Cryptography.CryptographicException
            Return Nothing
        End Try
    End Function

    ''' <summary>A LIKE pattern (%, _, [set], [^set]) as a regular expression.</summary>
    Public Function LikeToRegex(p As String) As String
        Dim sb As New StringBuilder()
        Dim i = 0
        While i < p.Length
            Dim c = p(i)
            If c = "%"c Then
                sb.Append(".*")
            ElseIf c = "_"c Then
                sb.Append(".")
            ElseIf c = "["c AndAlso p.IndexOf("]"c, i) > i Then
                Dim e = p.IndexOf("]"c, i)
                sb.Append("[" & p.Substring(i + 1, e - i - 1).Replace("\", "\\") & "]")
                i = e
            Else
                sb.Append(Regex.Escape(c.ToString()))
            End If
            i += 1
        End While
        Return sb.ToString()
    End Function

    ''' <summary>SQL Server's ROUND, also with a third argument that truncates.</summary>
    Public Function RoundTo(v As Object, n As Object, trunc As Object) As Object
        If IsNull(v) Then Return Nothing
        Dim x = ToNumber(v)
        Dim digits = CInt(ToNumber(If(IsNull(n), 0L, n)))
        Dim f = Math.Pow(10, digits)
        Dim d = Convert.ToDouble(x) * f
        d = If(Not IsNull(trunc) AndAlso CLng(ToNumber(trunc)) <> 0, Math.Truncate(d), Math.Round(d, MidpointRounding.AwayFromZero))
        d /= f
        If TypeOf x Is Long Then Return CLng(d)
        Return d
    End Function

    ''' <summary>Registers the T-SQL functions the translation calls (named ts_*) on a SQLite connection.</summary>
    Public Sub Register(c As SqliteConnection, eng As Engine)
        Dim f = Sub(name As String, fn As Func(Of Object(), Object)) c.CreateFunction(Of Object)(name, Function(a As Object()) fn(a), False)
        f("ts_now", Function(a) FormatDate(DateTime.Now))
        f("ts_dateadd", Function(a) DateAdd(a(0), a(1), a(2)))
        f("ts_datediff", Function(a) DateDiff(a(0), a(1), a(2)))
        f("ts_datepart", Function(a) DatePart(a(0), a(1)))
        f("ts_datename", Function(a) If(IsNull(a(1)), Nothing, If(Part(a(0)) = "month", ToDate(a(1)).ToString("MMMM", Inv),
                                        If(Part(a(0)) = "weekday", ToDate(a(1)).DayOfWeek.ToString(), ToText(DatePart(a(0), a(1)))))))
        f("ts_convert", Function(a) ConvertTo(a(0), a(1), If(a.Length > 2, a(2), Nothing), If(a.Length > 3, ToText(a(3)), "")))
        f("ts_isdate", Function(a) As Object
                           Dim d As DateTime
                           Return If(Not IsNull(a(0)) AndAlso TypeOf a(0) Is String AndAlso (TryDate(CStr(a(0)), d) OrElse DateTime.TryParse(CStr(a(0)), Inv, DateTimeStyles.None, d)), 1L, 0L)
                       End Function)
        f("ts_left", Function(a) If(IsNull(a(0)) OrElse IsNull(a(1)), Nothing, Left(ToText(a(0)), CInt(ToNumber(a(1))))))
        f("ts_right", Function(a) If(IsNull(a(0)) OrElse IsNull(a(1)), Nothing, Right(ToText(a(0)), CInt(ToNumber(a(1))))))
        f("ts_len", Function(a) If(IsNull(a(0)), Nothing, CObj(CLng(ToText(a(0)).TrimEnd(" "c).Length))))
        f("ts_charindex", Function(a) If(IsNull(a(0)) OrElse IsNull(a(1)), Nothing, CObj(CLng(InStr(If(a.Length > 2, Math.Max(1, CInt(ToNumber(a(2)))), 1), ToText(a(1)), ToText(a(0)), CompareMethod.Text)))))
        f("ts_replicate", Function(a) If(IsNull(a(0)) OrElse IsNull(a(1)), Nothing, String.Concat(Enumerable.Repeat(ToText(a(0)), Math.Max(0, CInt(ToNumber(a(1))))))))
        f("ts_space", Function(a) If(IsNull(a(0)), Nothing, New String(" "c, Math.Max(0, CInt(ToNumber(a(0)))))))
        f("ts_str", Function(a) If(IsNull(a(0)), Nothing, Convert.ToDouble(ToNumber(a(0))).ToString("F" & If(a.Length > 2, CInt(ToNumber(a(2))), 0), Inv).PadLeft(If(a.Length > 1, CInt(ToNumber(a(1))), 10))))
        f("ts_round", Function(a) RoundTo(a(0), If(a.Length > 1, a(1), Nothing), If(a.Length > 2, a(2), Nothing)))
        f("ts_floor", Function(a) If(IsNull(a(0)), Nothing, If(TypeOf ToNumber(a(0)) Is Long, ToNumber(a(0)), Math.Floor(Convert.ToDouble(ToNumber(a(0)))))))
        f("ts_ceiling", Function(a) If(IsNull(a(0)), Nothing, If(TypeOf ToNumber(a(0)) Is Long, ToNumber(a(0)), Math.Ceiling(Convert.ToDouble(ToNumber(a(0)))))))
        f("ts_power", Function(a) If(IsNull(a(0)) OrElse IsNull(a(1)), Nothing, CObj(Math.Pow(Convert.ToDouble(ToNumber(a(0))), Convert.ToDouble(ToNumber(a(1)))))))
        f("ts_sqrt", Function(a) If(IsNull(a(0)), Nothing, CObj(Math.Sqrt(Convert.ToDouble(ToNumber(a(0)))))))
        f("ts_isnumeric", Function(a) As Object
                              Dim d As Double
                              Return If(Not IsNull(a(0)) AndAlso Double.TryParse(ToText(a(0)), NumberStyles.Float, Inv, d), 1L, 0L)
                          End Function)
        f("ts_patindex", Function(a) As Object
                             If IsNull(a(0)) OrElse IsNull(a(1)) Then Return Nothing
                             Dim m = Regex.Match(ToText(a(1)), LikeToRegex(CStr(a(0)).Trim("%"c)), RegexOptions.IgnoreCase Or RegexOptions.Singleline)
                             Return If(m.Success, CLng(m.Index + 1), 0L)
                         End Function)
        f("ts_encryptbypassphrase", Function(a) If(IsNull(a(0)) OrElse IsNull(a(1)), Nothing, Encrypt(ToText(a(0)), a(1))))
        f("ts_decryptbypassphrase", Function(a) If(IsNull(a(0)) OrElse IsNull(a(1)), Nothing, Decrypt(ToText(a(0)), ToBytes(a(1)))))
        f("ts_newid", Function(a) Guid.NewGuid().ToString().ToUpperInvariant())
        f("ts_db_name", Function(a) If(a.Length = 0 OrElse IsNull(a(0)), eng.DatabaseName, Engine.DatabaseNameOf(CInt(ToNumber(a(0))))))
        f("ts_identity", Function(a) eng.LastIdentity)
        f("ts_ident_current", Function(a) eng.EvalScalar("SELECT last FROM __identity WHERE tbl = @__t", ToText(a(0)).Split("."c).Last().Trim("["c, "]"c)))
        f("ts_object_id", Function(a) eng.ObjectId(ToText(a(0))))
        f("ts_col_length", Function(a) eng.ColLength(ToText(a(0)), ToText(a(1))))
        f("ts_hash_id", Function(a) CObj(CLng(StringComparer.OrdinalIgnoreCase.GetHashCode(ToText(a(0))) And &H7FFFFFFF)))
    End Sub
End Module
