' Stand-in for Microsoft SQL Server: one client connection speaking TDS 7.4 (prelogin, login, SQL batches,
' RPC calls such as sp_executesql, transaction-manager requests, bulk loads, attention) and answering with the token
' stream SqlClient reads (COLMETADATA, TABNAME, COLINFO, ROW, DONE, ERROR, ENVCHANGE, LOGINACK).
Imports System.Net.Sockets

Public Class TdsSession
    Private ReadOnly client As TcpClient
    Private ReadOnly stream As NetworkStream
    Private outBuf As New MemoryStream()
    Private w As BinaryWriter = New BinaryWriter(outBuf, Encoding.Unicode)
    Private packetSize As Integer = 4096
    Private db As Engine
    Private transactionId As Long
    ' Windows collation the server reports: Thai_CI_AS (code page 874).
    Private Shared ReadOnly Collation As Byte() = {&H1E, &H4, &H10, &H0, &H0}

    Public Sub New(c As TcpClient)
        client = c
        stream = c.GetStream()
    End Sub

    Public Sub Run()
        Try
            Do
                Dim type, status As Byte
                Dim msg = ReadMessage(type, status)
                If msg Is Nothing Then Exit Do
                ' a pooled connection taken again: SQL Server's session reset
                If (status And &H18) <> 0 AndAlso db IsNot Nothing Then db.Reset() : transactionId = 0
                Select Case type
                    Case &H12 : PreLogin()
                    Case &H10 : Login(msg)
                    Case &H1 : Batch(msg)
                    Case &H3 : Rpc(msg)
                    Case &HE : TransactionRequest(msg)
                    Case &H7 : BulkLoad(msg)
                    Case &H6 : WriteDone(&H20, 0, 0, &HFD) : Flush()
                End Select
            Loop
        Catch ex As IOException
        Catch ex As Exception
            Console.Error.WriteLine(ex)
        Finally
            If db IsNot Nothing Then db.Dispose()
            client.Close()
        End Try
    End Sub

    ' ---- packets ----
    Private Function ReadMessage(ByRef type As Byte, ByRef status As Byte) As Byte()
        Dim all As New MemoryStream()
        Dim header(7) As Byte
        Do
            If Not ReadExact(header, 8) Then Return Nothing
            If all.Length = 0 Then type = header(0) : status = header(1)
            Dim len = (CInt(header(2)) << 8) Or header(3)
            Dim body(len - 9) As Byte
            If Not ReadExact(body, len - 8) Then Return Nothing
            all.Write(body, 0, body.Length)
            If (header(1) And 1) <> 0 Then Return all.ToArray()
        Loop
    End Function

    Private Function ReadExact(buf As Byte(), count As Integer) As Boolean
        Dim got = 0
        While got < count
            Dim n = stream.Read(buf, got, count - got)
            If n <= 0 Then Return False
            got += n
        End While
        Return True
    End Function

    Private Sub Flush(Optional type As Byte = 4)
        Dim data = outBuf.ToArray()
        Dim pos = 0, id = 1
        Do
            Dim n = Math.Min(packetSize - 8, data.Length - pos)
            Dim last = pos + n >= data.Length
            Dim p(n + 7) As Byte
            p(0) = type : p(1) = If(last, 1, 0)
            p(2) = CByte((n + 8) >> 8) : p(3) = CByte((n + 8) And &HFF)
            p(6) = CByte(id And &HFF)
            Array.Copy(data, pos, p, 8, n)
            stream.Write(p, 0, p.Length)
            pos += n : id += 1
            If last Then Exit Do
        Loop
        outBuf.SetLength(0)
    End Sub

    ' ---- login ----
    Private Sub PreLogin()
        ' VERSION, ENCRYPTION (not supported), INSTOPT, MARS (off)
        Dim opts = New Byte()() {New Byte() {11, 0, 0, 0, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {0}}
        Dim ids = New Byte() {0, 1, 2, 4}
        Dim off = opts.Length * 5 + 1
        For i = 0 To opts.Length - 1
            w.Write(ids(i)) : WriteBE16(off) : WriteBE16(opts(i).Length)
            off += opts(i).Length
        Next
        w.Write(CByte(&HFF))
        For Each o In opts : w.Write(o) : Next
        Flush()
    End Sub

    Private Sub WriteBE16(v As Integer)
        w.Write(CByte((v >> 8) And &HFF)) : w.Write(CByte(v And &HFF))
    End Sub

    Private Sub Login(msg As Byte())
        Dim requested = BitConverter.ToInt32(msg, 8)
        If requested >= 512 AndAlso requested <= 32767 Then packetSize = requested
        Dim dbName = LoginString(msg, 68)
        If dbName = "" Then dbName = "master"
        db = New Engine(dbName) With {.HostName = LoginString(msg, 36), .ProgramName = LoginString(msg, 48)}
        EnvChange(1, dbName, "master")
        ' SQL collation
        w.Write(CByte(&HE3)) : w.Write(CUShort(8)) : w.Write(CByte(7)) : w.Write(CByte(5)) : w.Write(Collation) : w.Write(CByte(0))
        EnvChange(2, "us_english", "")
        Dim prog = "Microsoft SQL Server"
        w.Write(CByte(&HAD)) : w.Write(CUShort(1 + 4 + 1 + prog.Length * 2 + 4))
        w.Write(CByte(1)) : w.Write(New Byte() {&H74, 0, 0, 4})
        WriteBVarChar(prog)
        w.Write(New Byte() {11, 0, 0, 0})
        EnvChange(4, packetSize.ToString(), "4096")
        WriteDone(0, 0, 0, &HFD)
        Flush()
    End Sub

    Private Shared Function LoginString(msg As Byte(), at As Integer) As String
        Dim off = BitConverter.ToUInt16(msg, at), len = BitConverter.ToUInt16(msg, at + 2)
        Return Encoding.Unicode.GetString(msg, off, len * 2)
    End Function

    Private Sub EnvChange(type As Byte, newValue As String, oldValue As String)
        w.Write(CByte(&HE3)) : w.Write(CUShort(3 + newValue.Length * 2 + oldValue.Length * 2))
        w.Write(type) : WriteBVarChar(newValue) : WriteBVarChar(oldValue)
    End Sub

    Private Sub WriteBVarChar(s As String)
        w.Write(CByte(s.Length)) : w.Write(Encoding.Unicode.GetBytes(s))
    End Sub

    Private Sub WriteUsVarChar(s As String)
        w.Write(CUShort(s.Length)) : w.Write(Encoding.Unicode.GetBytes(s))
    End Sub

    ' ---- requests ----
    Private Shared Function SkipHeaders(msg As Byte()) As Integer
        If msg.Length >= 4 Then
            Dim total = BitConverter.ToInt32(msg, 0)
            If total >= 4 AndAlso total <= msg.Length AndAlso total < 1024 Then Return total
        End If
        Return 0
    End Function

    Private Sub Batch(msg As Byte())
        Dim start = SkipHeaders(msg)
        Dim sql = Encoding.Unicode.GetString(msg, start, msg.Length - start)
        Send(db.Execute(sql, Nothing), False)
    End Sub

    Private Sub Rpc(msg As Byte())
        Dim r As New TdsReader(msg, SkipHeaders(msg))
        Dim nameLen = r.U16()
        Dim proc As String
        If nameLen = &HFFFF Then
            Dim id = r.U16()
            proc = If(id = 10, "sp_executesql", "#" & id)
        Else
            proc = r.Str(nameLen)
        End If
        r.U16() ' option flags
        Dim values As New List(Of KeyValuePair(Of String, Object))
        While r.Pos < msg.Length
            Dim name = r.Str(r.U8())
            r.U8() ' status
            values.Add(New KeyValuePair(Of String, Object)(name, r.Value()))
        End While
        Dim results As List(Of Object)
        If proc.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) Then
            Dim ps As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
            For i = 2 To values.Count - 1
                ps(values(i).Key) = values(i).Value
            Next
            results = db.Execute(CStr(values(0).Value), ps)
        Else
            ' A stored procedure call: EXEC name @p = value, ... run as a batch.
            Dim ps As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
            Dim args As New List(Of String)
            For i = 0 To values.Count - 1
                Dim n = If(values(i).Key = "", "@__p" & i, values(i).Key)
                ps(n) = values(i).Value
                args.Add(If(values(i).Key = "", n, n & "=" & n))
            Next
            results = db.Execute("EXEC " & proc & " " & String.Join(",", args), ps)
        End If
        Send(results, True)
    End Sub

    ''' <summary>A bulk load (SqlBulkCopy): COLMETADATA, ROW tokens and DONE.</summary>
    Private Sub BulkLoad(msg As Byte())
        Dim r As New TdsReader(msg, 0)
        Dim names As New List(Of String), types As New List(Of TdsReader.TypeInfo), rows As New List(Of Object())
        While r.Pos < msg.Length
            Dim token = r.U8()
            If token = &H81 Then
                Dim count = r.U16()
                For i = 1 To count
                    r.I32() : r.U16()
                    types.Add(r.ReadType(True))
                    names.Add(r.Str(r.U8()))
                Next
            ElseIf token = &HD1 Then
                rows.Add(types.Select(Function(t) r.ValueOf(t, True)).ToArray())
            Else
                Exit While
            End If
        End While
        Send(db.BulkInsert(names, rows), False)
    End Sub

    Private Sub TransactionRequest(msg As Byte())
        Dim r As New TdsReader(msg, SkipHeaders(msg))
        Dim req = r.U16()
        Dim results As New List(Of Object)
        Try
            Select Case req
                Case 5 : db.Begin()
                Case 7 : db.Commit()
                Case 8 : db.Rollback()
            End Select
            results.Add(New StatementDone With {.Count = -1})
        Catch ex As Exception
            results.Add(New StatementError With {.Message = ex.Message})
        End Try
        Send(results, False)
    End Sub

    ''' <summary>Writes the results of one request and, for transaction changes, the matching ENVCHANGE.</summary>
    Private Sub Send(results As List(Of Object), isRpc As Boolean)
        Dim doneToken As Byte = If(isRpc, CByte(&HFF), CByte(&HFD))
        For i = 0 To results.Count - 1
            Dim more = If(i < results.Count - 1 OrElse isRpc, 1, 0)
            Dim res = results(i)
            If TypeOf res Is ResultSet Then
                Dim rs = DirectCast(res, ResultSet)
                Dim start = outBuf.Length
                Try
                    WriteResultSet(rs)
                Catch ex As Exception When TypeOf ex Is InvalidCastException OrElse TypeOf ex Is FormatException OrElse TypeOf ex Is OverflowException
                    ' a value that does not fit its column becomes an error, as in SQL Server
                    outBuf.SetLength(start)
                    res = New StatementError With {.Number = 8114, .Message = ex.Message}
                End Try
            End If
            If TypeOf res Is ResultSet Then
                WriteDone(&H10 Or more, &HC1, DirectCast(res, ResultSet).Rows.Count, doneToken)
            ElseIf TypeOf res Is StatementError Then
                Dim e = DirectCast(res, StatementError)
                Dim server = "127.0.0.1"
                w.Write(CByte(&HAA))
                w.Write(CUShort(4 + 1 + 1 + 2 + e.Message.Length * 2 + 1 + server.Length * 2 + 1 + 4))
                w.Write(e.Number) : w.Write(CByte(1)) : w.Write(CByte(16))
                WriteUsVarChar(e.Message) : WriteBVarChar(server) : WriteBVarChar("") : w.Write(1)
                WriteDone(2 Or more, 0, 0, doneToken)
            Else
                Dim d = DirectCast(res, StatementDone)
                SyncTransaction()
                WriteDone(If(d.Count >= 0, &H10, 0) Or more, If(d.Count >= 0, &HC3, 0), Math.Max(d.Count, 0), doneToken)
            End If
        Next
        SyncTransaction()
        If isRpc Then
            w.Write(CByte(&H79)) : w.Write(0)
            WriteDone(0, 0, 0, &HFE)
        ElseIf results.Count = 0 Then
            WriteDone(0, 0, 0, &HFD)
        End If
        Flush()
    End Sub

    ''' <summary>Tells the client when a transaction began or ended (BEGIN TRAN / COMMIT in SQL text too).</summary>
    Private Sub SyncTransaction()
        If db.InTransaction AndAlso transactionId = 0 Then
            transactionId = DateTime.Now.Ticks
            w.Write(CByte(&HE3)) : w.Write(CUShort(11)) : w.Write(CByte(8)) : w.Write(CByte(8)) : w.Write(transactionId) : w.Write(CByte(0))
        ElseIf Not db.InTransaction AndAlso transactionId <> 0 Then
            w.Write(CByte(&HE3)) : w.Write(CUShort(11)) : w.Write(CByte(If(db.LastEndWasCommit, 9, 10))) : w.Write(CByte(0)) : w.Write(CByte(8)) : w.Write(transactionId)
            transactionId = 0
        End If
    End Sub

    Private Sub WriteDone(status As Integer, curCmd As Integer, count As Long, token As Byte)
        w.Write(token) : w.Write(CUShort(status)) : w.Write(CUShort(curCmd)) : w.Write(count)
    End Sub

    ' ---- result sets ----
    Private Sub WriteResultSet(rs As ResultSet)
        w.Write(CByte(&H81)) : w.Write(CUShort(rs.Columns.Count))
        For Each c In rs.Columns
            w.Write(0) ' user type
            w.Write(CUShort(If(c.Nullable, 1, 0) Or 8 Or If(c.Identity, &H10, 0) Or If(c.Hidden, &H2000, 0)))
            ' NOT NULL int, bit, float and datetime columns go as SQL Server's fixed-length types
            If IsFixed(c) Then
                Select Case c.Kind
                    Case ColKind.Int : w.Write(CByte(If(c.Size = 1, &H30, If(c.Size = 2, &H34, If(c.Size = 4, &H38, &H7F)))))
                    Case ColKind.Bit : w.Write(CByte(&H32))
                    Case ColKind.Float : w.Write(CByte(&H3E))
                    Case ColKind.DateTime : w.Write(CByte(&H3D))
                End Select
                WriteBVarChar(c.Name)
                Continue For
            End If
            Select Case c.Kind
                Case ColKind.Int : w.Write(CByte(&H26)) : w.Write(CByte(c.Size))
                Case ColKind.Bit : w.Write(CByte(&H68)) : w.Write(CByte(1))
                Case ColKind.Float : w.Write(CByte(&H6D)) : w.Write(CByte(8))
                Case ColKind.Decimal : w.Write(CByte(&H6C)) : w.Write(CByte(17)) : w.Write(CByte(c.Precision)) : w.Write(CByte(c.Scale))
                Case ColKind.DateTime : w.Write(CByte(&H6F)) : w.Write(CByte(8))
                Case ColKind.Date : w.Write(CByte(&H28))
                Case ColKind.NVarChar : w.Write(CByte(&HE7)) : w.Write(CUShort(c.Size)) : w.Write(Collation)
                Case ColKind.NText : w.Write(CByte(&H63)) : w.Write(&H7FFFFFFE) : w.Write(Collation) : w.Write(CByte(1)) : WriteUsVarChar(c.Table)
                Case ColKind.VarBinary : w.Write(CByte(&HA5)) : w.Write(CUShort(c.Size))
                Case ColKind.Image : w.Write(CByte(&H22)) : w.Write(&H7FFFFFFF) : w.Write(CByte(1)) : WriteUsVarChar(c.Table)
            End Select
            WriteBVarChar(c.Name)
        Next
        If rs.Browse Then
            Dim tables As New List(Of String)
            For Each c In rs.Columns
                If c.Table <> "" AndAlso Not tables.Contains(c.Table) Then tables.Add(c.Table)
            Next
            Dim tb As New MemoryStream(), tw As New BinaryWriter(tb)
            For Each t In tables
                tw.Write(CByte(1)) : tw.Write(CUShort(t.Length)) : tw.Write(Encoding.Unicode.GetBytes(t))
            Next
            w.Write(CByte(&HA4)) : w.Write(CUShort(tb.Length)) : w.Write(tb.ToArray())
            tb.SetLength(0)
            For i = 0 To rs.Columns.Count - 1
                Dim c = rs.Columns(i)
                Dim different = c.BaseColumn <> "" AndAlso c.BaseColumn <> c.Name
                tw.Write(CByte(i + 1)) : tw.Write(CByte(tables.IndexOf(c.Table) + 1))
                tw.Write(CByte(If(c.Table = "", 4, 0) Or If(c.Key, 8, 0) Or If(c.Hidden, &H10, 0) Or If(different, &H20, 0)))
                If different Then tw.Write(CByte(c.BaseColumn.Length)) : tw.Write(Encoding.Unicode.GetBytes(c.BaseColumn))
            Next
            w.Write(CByte(&HA5)) : w.Write(CUShort(tb.Length)) : w.Write(tb.ToArray())
        End If
        For Each row In rs.Rows
            w.Write(CByte(&HD1))
            For i = 0 To rs.Columns.Count - 1
                WriteValue(rs.Columns(i), row(i))
            Next
        Next
    End Sub

    Private Shared Function IsFixed(c As Column) As Boolean
        Return Not c.Nullable AndAlso (c.Kind = ColKind.Int OrElse c.Kind = ColKind.Bit OrElse c.Kind = ColKind.Float OrElse c.Kind = ColKind.DateTime)
    End Function

    Private Sub WriteValue(c As Column, v As Object)
        Dim isNull = v Is Nothing OrElse TypeOf v Is DBNull
        If IsFixed(c) Then
            Dim ms As New MemoryStream()
            Dim saved = w
            w = New BinaryWriter(ms)
            If isNull Then v = 0L
            WriteValue(New Column With {.Kind = c.Kind, .Size = c.Size}, v)
            w = saved
            w.Write(ms.ToArray(), 1, CInt(ms.Length) - 1)
            Return
        End If
        Select Case c.Kind
            Case ColKind.Int, ColKind.Bit, ColKind.Float, ColKind.Decimal, ColKind.DateTime, ColKind.Date
                If isNull Then w.Write(CByte(0)) : Return
        End Select
        Select Case c.Kind
            Case ColKind.Int
                Dim l = Convert.ToInt64(Values.ToNumber(v))
                w.Write(CByte(c.Size))
                Select Case c.Size
                    Case 1 : w.Write(CByte(l And &HFF))
                    Case 2 : w.Write(CShort(l))
                    Case 4 : w.Write(CInt(l))
                    Case Else : w.Write(l)
                End Select
            Case ColKind.Bit
                w.Write(CByte(1)) : w.Write(CByte(If(Convert.ToDouble(Values.ToNumber(v)) <> 0, 1, 0)))
            Case ColKind.Float
                Dim d = Convert.ToDouble(Values.ToNumber(v))
                w.Write(CByte(8)) : w.Write(If(c.Computed, Math.Round(d, 10), d))
            Case ColKind.Decimal
                Dim d = Math.Round(Convert.ToDecimal(Values.ToNumber(v)), c.Scale, MidpointRounding.AwayFromZero)
                Dim bits = Decimal.GetBits(d)
                ' rescale the 96-bit integer to the column's scale
                Dim scale = (bits(3) >> 16) And &HFF
                Dim big = New System.Numerics.BigInteger(CUInt(bits(0))) + (New System.Numerics.BigInteger(CUInt(bits(1))) << 32) + (New System.Numerics.BigInteger(CUInt(bits(2))) << 64)
                big *= System.Numerics.BigInteger.Pow(10, c.Scale - scale)
                Dim bytes = big.ToByteArray()
                Dim out(15) As Byte
                Array.Copy(bytes, out, Math.Min(bytes.Length, 16))
                w.Write(CByte(17)) : w.Write(CByte(If(d < 0, 0, 1))) : w.Write(out)
            Case ColKind.DateTime
                Dim dt = Values.ToDate(v)
                Dim days = CInt((dt.Date - New DateTime(1900, 1, 1)).TotalDays)
                w.Write(CByte(8)) : w.Write(days) : w.Write(CUInt(Math.Round(dt.TimeOfDay.TotalMilliseconds * 0.3)))
            Case ColKind.Date
                Dim days = CInt((Values.ToDate(v).Date - DateTime.MinValue).TotalDays)
                w.Write(CByte(3)) : w.Write(CByte(days And &HFF)) : w.Write(CByte((days >> 8) And &HFF)) : w.Write(CByte((days >> 16) And &HFF))
            Case ColKind.NVarChar
                If isNull Then w.Write(CUShort(&HFFFF)) : Return
                Dim s = Values.ToText(v)
                If s.Length * 2 > c.Size Then s = s.Substring(0, c.Size \ 2)
                w.Write(CUShort(s.Length * 2)) : w.Write(Encoding.Unicode.GetBytes(s))
            Case ColKind.VarBinary
                If isNull Then w.Write(CUShort(&HFFFF)) : Return
                Dim b = Values.ToBytes(v)
                w.Write(CUShort(b.Length)) : w.Write(b)
            Case ColKind.NText, ColKind.Image
                If isNull Then w.Write(CByte(0)) : Return
                Dim b = If(c.Kind = ColKind.NText, Encoding.Unicode.GetBytes(Values.ToText(v)), Values.ToBytes(v))
                w.Write(CByte(16)) : w.Write(New Byte(15) {}) : w.Write(New Byte(7) {}) : w.Write(b.Length) : w.Write(b)
        End Select
    End Sub
End Class

''' <summary>Reads the values of RPC parameters as SqlClient writes them.</summary>
Public Class TdsReader
    Private ReadOnly b As Byte()
    Public Pos As Integer

    Public Sub New(bytes As Byte(), start As Integer)
        b = bytes : Pos = start
    End Sub

    Public Function U8() As Byte
        Pos += 1 : Return b(Pos - 1)
    End Function
    Public Function U16() As Integer
        Pos += 2 : Return BitConverter.ToUInt16(b, Pos - 2)
    End Function
    Public Function I32() As Integer
        Pos += 4 : Return BitConverter.ToInt32(b, Pos - 4)
    End Function
    Public Function Bytes(n As Integer) As Byte()
        Dim r(n - 1) As Byte
        Array.Copy(b, Pos, r, 0, n) : Pos += n
        Return r
    End Function
    Public Function Str(chars As Integer) As String
        Pos += chars * 2 : Return Encoding.Unicode.GetString(b, Pos - chars * 2, chars * 2)
    End Function

    ''' <summary>A column or parameter type as SqlClient writes it (TYPE_INFO).</summary>
    Public Class TypeInfo
        Public Type As Byte
        Public MaxLen, Scale As Integer
        Public CodePage As Integer = 874
    End Class

    ' fixed-length types (NOT NULL columns in a bulk load) and their sizes
    Private Shared ReadOnly FixedSizes As New Dictionary(Of Byte, Integer) From {
        {&H30, 1}, {&H32, 1}, {&H34, 2}, {&H38, 4}, {&H7F, 8}, {&H3B, 4}, {&H3E, 8}, {&H3A, 4}, {&H3D, 8}, {&H7A, 4}, {&H3C, 8}}

    ''' <summary>Reads TYPE_INFO; in a bulk load's COLMETADATA text and image types also carry a table name.</summary>
    Public Function ReadType(Optional bulk As Boolean = False) As TypeInfo
        Dim ti As New TypeInfo With {.Type = U8()}
        Select Case ti.Type
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24 : ti.MaxLen = U8()
            Case &H6A, &H6C : ti.MaxLen = U8() : U8() : ti.Scale = U8()
            Case &H29, &H2A, &H2B : ti.Scale = U8()
            Case &H28
            Case &HE7, &HA7, &HA5, &HAD, &HEF, &HAF
                ti.MaxLen = U16()
                If ti.Type <> &HA5 AndAlso ti.Type <> &HAD Then ti.CodePage = Values.CodePage(Bytes(5))
            Case &H63, &H23, &H22
                ti.MaxLen = I32()
                If ti.Type <> &H22 Then ti.CodePage = Values.CodePage(Bytes(5))
                If bulk Then Str(U16())
            Case &HF1 : U8()
            Case Else
                If Not FixedSizes.ContainsKey(ti.Type) Then Throw New NotSupportedException("data type 0x" & ti.Type.ToString("X2"))
                ti.MaxLen = FixedSizes(ti.Type)
        End Select
        Return ti
    End Function

    ''' <summary>Reads TYPE_INFO and the value that follows; returns Nothing for NULL.</summary>
    Public Function Value() As Object
        Return ValueOf(ReadType())
    End Function

    ''' <summary>Reads one value of a type; Nothing for NULL. Dates come back in the stored text form.</summary>
    Public Function ValueOf(ti As TypeInfo, Optional bulk As Boolean = False) As Object
        Dim type = ti.Type
        If FixedSizes.ContainsKey(type) Then
            Dim fixedValue = Bytes(ti.MaxLen)
            Select Case type
                Case &H30, &H32, &H34, &H38, &H7F : Return Decode(&H26, fixedValue, 0)
                Case &H3B, &H3E : Return Decode(&H6D, fixedValue, 0)
                Case &H3A, &H3D : Return Decode(&H6F, fixedValue, 0)
                Case Else : Return Decode(&H6E, fixedValue, 0)
            End Select
        End If
        Select Case type
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24, &H6A, &H6C, &H28, &H29, &H2A, &H2B
                Dim len = U8()
                If len = 0 Then Return Nothing
                Return Decode(type, Bytes(len), ti.Scale)
            Case &HE7, &HA7, &HA5, &HAD, &HEF, &HAF
                Dim data As Byte()
                If ti.MaxLen = &HFFFF Then
                    data = Plp()
                    If data Is Nothing Then Return Nothing
                Else
                    Dim len = U16()
                    If len = &HFFFF Then Return Nothing
                    data = Bytes(len)
                End If
                If type = &HA5 OrElse type = &HAD Then Return data
                Return If(type = &HE7 OrElse type = &HEF, Encoding.Unicode.GetString(data), Encoding.GetEncoding(ti.CodePage).GetString(data))
            Case &H63, &H23, &H22
                If bulk Then
                    ' text pointer and timestamp before the length
                    Dim ptr = U8()
                    If ptr = 0 Then Return Nothing
                    Bytes(ptr + 8)
                End If
                Dim len = I32()
                If len = -1 Then Return Nothing
                Dim data = Bytes(len)
                If type = &H22 Then Return data
                Return If(type = &H63, Encoding.Unicode.GetString(data), Encoding.GetEncoding(ti.CodePage).GetString(data))
            Case &HF1
                Dim data = Plp()
                Return If(data Is Nothing, Nothing, Encoding.Unicode.GetString(data))
        End Select
        Throw New NotSupportedException("data type 0x" & type.ToString("X2"))
    End Function

    Private Shared Function Decode(type As Byte, v As Byte(), scale As Integer) As Object
        Dim len = v.Length
        Select Case type
            Case &H26
                Select Case len
                    Case 1 : Return CLng(v(0))
                    Case 2 : Return CLng(BitConverter.ToInt16(v, 0))
                    Case 4 : Return CLng(BitConverter.ToInt32(v, 0))
                    Case Else : Return BitConverter.ToInt64(v, 0)
                End Select
            Case &H68 : Return CLng(v(0))
            Case &H6D : Return If(len = 4, CDbl(BitConverter.ToSingle(v, 0)), BitConverter.ToDouble(v, 0))
            Case &H6E
                Dim m = If(len = 4, CLng(BitConverter.ToInt32(v, 0)), (CLng(BitConverter.ToInt32(v, 0)) << 32) Or BitConverter.ToUInt32(v, 4))
                Return CDbl(m / 10000D)
            Case &H6F
                If len = 4 Then Return Values.FormatDate(New DateTime(1900, 1, 1).AddDays(BitConverter.ToUInt16(v, 0)).AddMinutes(BitConverter.ToUInt16(v, 2)))
                Return Values.FormatDate(New DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(v, 0)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(v, 4) / 0.3)))
            Case &H24 : Return New Guid(v).ToString()
            Case &H6A, &H6C
                Dim mag(v.Length - 1) As Byte
                Array.Copy(v, 1, mag, 0, v.Length - 1)
                Dim d = CDec(New System.Numerics.BigInteger(mag).ToString()) / CDec(Math.Pow(10, scale))
                If v(0) = 0 Then d = -d
                If scale = 0 AndAlso Math.Abs(d) < Long.MaxValue Then Return CLng(d)
                Return CDbl(d)
            Case Else ' date / time / datetime2 / datetimeoffset
                Dim dateBytes = If(type = &H29, 0, 3)
                Dim timeLen = len - dateBytes - If(type = &H2B, 2, 0)
                Dim t As Long = 0
                For i = timeLen - 1 To 0 Step -1 : t = (t << 8) Or v(i) : Next
                Dim result = DateTime.MinValue
                If dateBytes > 0 Then result = result.AddDays(v(timeLen) Or (CInt(v(timeLen + 1)) << 8) Or (CInt(v(timeLen + 2)) << 16))
                If timeLen > 0 Then result = result.AddTicks(t * CLng(Math.Pow(10, 7 - scale)))
                Return Values.FormatDate(result)
        End Select
    End Function

    Private Function Plp() As Byte()
        Dim total = BitConverter.ToUInt64(b, Pos) : Pos += 8
        If total = ULong.MaxValue Then Return Nothing
        Dim ms As New MemoryStream()
        Do
            Dim n = I32()
            If n = 0 Then Exit Do
            ms.Write(b, Pos, n) : Pos += n
        Loop
        Return ms.ToArray()
    End Function
End Class
