Imports System.Data.SqlClient
Imports System.Text

''' <summary>
''' Runs one statement at a time on the SQL Server connection. The statement in sqlStr marks its
''' values with "?", and each "?" takes the parameter added in that place: the first "?" the first
''' parameter added, and so on. sqlParameter and sqlParameter_Value name the type of each value by a
''' short code (NV, V, C, T, NT, I, F, DO, DB, NM, B, D, DT, IM).
''' </summary>
Public Class connExecute
    Implements IDisposable

    Private ReadOnly m_Conn As SqlConnection
    Private m_Cmd As SqlCommand
    Private m_Trans As SqlTransaction
    Private m_sqlStr As String = ""

    ''' <summary>The database dialect the caller passed (1 is SQL Server).</summary>
    Public ReadOnly Property adoConn As Integer

    ''' <summary>With "" the connection string is Sys.sqlcon; any other text is the connection string.</summary>
    Public Sub New(Optional ByVal conStr As String = "")
        adoConn = Sys.adoConn
        m_Conn = New SqlConnection(If(String.IsNullOrEmpty(conStr), Sys.sqlcon, conStr))
    End Sub

    Public Sub New(ByVal adoConn As Integer)
        Me.adoConn = adoConn
        m_Conn = New SqlConnection(Sys.sqlcon)
    End Sub

    Public ReadOnly Property Connection As SqlConnection
        Get
            Return m_Conn
        End Get
    End Property

    Public Property sqlStr As String
        Get
            Return m_sqlStr
        End Get
        Set(ByVal value As String)
            m_sqlStr = value
        End Set
    End Property

    Public Sub Open()
        If m_Conn.State <> ConnectionState.Open Then m_Conn.Open()
    End Sub

    Public Sub Close()
        m_Conn.Close()
    End Sub

    ''' <summary>Opens the connection and starts a command for sqlStr with no parameters.</summary>
    Public Sub cmdConnection()
        Open()
        m_Cmd = New SqlCommand(m_sqlStr, m_Conn)
        m_Cmd.Transaction = m_Trans
    End Sub

    ''' <summary>Puts sqlStr into the current command, keeping its parameters and transaction.</summary>
    Public Sub cmdTxt()
        If m_Cmd Is Nothing Then
            cmdConnection()
        Else
            m_Cmd.CommandText = m_sqlStr
        End If
    End Sub

    Public Sub BeginTransaction()
        Open()
        m_Trans = m_Conn.BeginTransaction()
        If m_Cmd IsNot Nothing Then m_Cmd.Transaction = m_Trans
    End Sub

    ''' <summary>Joins the command to the open transaction, starting one if none is open.</summary>
    Public Sub Transaction()
        If m_Trans Is Nothing Then BeginTransaction()
        If m_Cmd Is Nothing Then cmdConnection()
        m_Cmd.Transaction = m_Trans
    End Sub

    Public Sub Commit()
        CommitNoClose()
        Close()
    End Sub

    ''' <summary>Commits and keeps the connection and command for the next statement.</summary>
    Public Sub CommitNoClose()
        If m_Trans IsNot Nothing Then m_Trans.Commit()
        m_Trans = Nothing
        If m_Cmd IsNot Nothing Then m_Cmd.Transaction = Nothing
    End Sub

    ''' <summary>Undoes the open transaction, if any, and closes. Safe to call when nothing is open.</summary>
    Public Sub Rollback()
        RollbackNoClose()
        Close()
    End Sub

    Public Sub RollbackNoClose()
        Try
            If m_Trans IsNot Nothing AndAlso m_Trans.Connection IsNot Nothing Then m_Trans.Rollback()
        Finally
            m_Trans = Nothing
            If m_Cmd IsNot Nothing Then m_Cmd.Transaction = Nothing
        End Try
    End Sub

    ''' <summary>Adds @p1, @p2 ... typed by the codes in a list such as "NV;D;I" (values come later through parameter).</summary>
    Public Sub sqlParameter(ByVal typeList As String)
        If m_Cmd Is Nothing Then cmdConnection()
        Dim codes() As String = typeList.Split(";"c)
        For i As Integer = 0 To codes.Length - 1
            If codes(i).Trim = "" Then Continue For
            m_Cmd.Parameters.Add(New SqlParameter("@p" & (m_Cmd.Parameters.Count + 1), TypeOfCode(codes(i))))
        Next
    End Sub

    ''' <summary>Sets the value of a parameter, adding it (typed by the value) if it is not there yet.</summary>
    Public Sub parameter(ByVal name As String, ByVal value As Object)
        If m_Cmd Is Nothing Then cmdConnection()
        If m_Cmd.Parameters.Contains(name) Then
            Dim p As SqlParameter = m_Cmd.Parameters(name)
            p.Value = DbValue(p.SqlDbType, value)
        Else
            m_Cmd.Parameters.AddWithValue(name, If(value Is Nothing, DBNull.Value, value))
        End If
    End Sub

    ''' <summary>Adds a parameter of the given type code with its value, or replaces one of that name.</summary>
    Public Sub sqlParameter_Value(ByVal name As String, ByVal typeCode As String, ByVal value As Object)
        If m_Cmd Is Nothing Then cmdConnection()
        Dim t As SqlDbType = TypeOfCode(typeCode)
        If m_Cmd.Parameters.Contains(name) Then
            m_Cmd.Parameters(name).SqlDbType = t
            m_Cmd.Parameters(name).Value = DbValue(t, value)
        Else
            m_Cmd.Parameters.Add(New SqlParameter(name, t) With {.Value = DbValue(t, value)})
        End If
    End Sub

    Public Sub SqlParameterClear()
        If m_Cmd IsNot Nothing Then m_Cmd.Parameters.Clear()
    End Sub

    Public Sub parameterClear()
        SqlParameterClear()
    End Sub

    Public Function ExecuteNonQuery() As Integer
        Return Prepared().ExecuteNonQuery()
    End Function

    ''' <summary>Runs sql (or sqlStr when sql is "") with the given parameters, or the current ones when Nothing.</summary>
    Public Function ExecuteNonQuery(ByVal sql As String, Optional ByVal params As SqlParameter() = Nothing) As Integer
        Return Prepared(sql, params).ExecuteNonQuery()
    End Function

    Public Function ExecuteScalar() As Object
        Return Prepared().ExecuteScalar()
    End Function

    Public Function ExecuteScalar(ByVal sql As String, Optional ByVal params As SqlParameter() = Nothing) As Object
        Return Prepared(sql, params).ExecuteScalar()
    End Function

    Public Function ExecuteReader() As SqlDataReader
        Return Prepared().ExecuteReader()
    End Function

    Public Function ExecuteReader(ByVal sql As String, Optional ByVal params As SqlParameter() = Nothing) As SqlDataReader
        Return Prepared(sql, params).ExecuteReader()
    End Function

    Public Function GetDataTable(ByVal sql As String, Optional ByVal params As SqlParameter() = Nothing, Optional ByVal behavior As CommandBehavior = CommandBehavior.Default) As DataTable
        Dim dt As New DataTable
        Using rd As SqlDataReader = Prepared(sql, params).ExecuteReader(behavior)
            dt.Load(rd)
        End Using
        Return dt
    End Function

    Private Function Prepared(ByVal sql As String, ByVal params As SqlParameter()) As SqlCommand
        If sql <> "" Then
            m_sqlStr = sql
            cmdTxt()
        End If
        If params IsNot Nothing Then
            If m_Cmd Is Nothing Then cmdConnection()
            m_Cmd.Parameters.Clear()
            m_Cmd.Parameters.AddRange(params)
        End If
        Return Prepared()
    End Function

    ''' <summary>The command with each "?" (outside quotes) replaced by the name of the parameter added in that place.</summary>
    Private Function Prepared() As SqlCommand
        If m_Cmd Is Nothing Then cmdConnection()
        Open()
        m_Cmd.Transaction = m_Trans
        m_Cmd.CommandText = BindMarks(m_Cmd.CommandText, m_Cmd.Parameters)
        Return m_Cmd
    End Function

    Friend Shared Function BindMarks(ByVal sql As String, ByVal params As SqlParameterCollection) As String
        If sql Is Nothing OrElse sql.IndexOf("?"c) < 0 Then Return sql
        Dim sb As New StringBuilder
        Dim quote As Char = Nothing
        Dim n As Integer = 0
        For Each ch As Char In sql
            If quote <> Nothing Then
                If ch = quote Then quote = Nothing
                sb.Append(ch)
            ElseIf ch = "'"c OrElse ch = """"c OrElse ch = "["c Then
                quote = If(ch = "["c, "]"c, ch)
                sb.Append(ch)
            ElseIf ch = "?"c AndAlso n < params.Count Then
                Dim name As String = params(n).ParameterName
                sb.Append(If(name.StartsWith("@"), name, "@" & name))
                n += 1
            Else
                sb.Append(ch)
            End If
        Next
        Return sb.ToString
    End Function

    Friend Shared Function TypeOfCode(ByVal code As String) As SqlDbType
        Select Case code.Trim.ToUpperInvariant
            Case "NV" : Return SqlDbType.NVarChar
            Case "V" : Return SqlDbType.VarChar
            Case "C" : Return SqlDbType.Char
            Case "T" : Return SqlDbType.Text
            Case "NT" : Return SqlDbType.NText
            Case "I" : Return SqlDbType.Int
            Case "F", "DO" : Return SqlDbType.Float
            Case "DB", "NM" : Return SqlDbType.Decimal
            Case "B" : Return SqlDbType.Bit
            Case "D", "DT" : Return SqlDbType.DateTime
            Case "IM" : Return SqlDbType.Image
            Case Else
                Throw New ArgumentException("Unknown parameter type code: " & code)
        End Select
    End Function

    ''' <summary>Nothing becomes NULL, and so does "" for a number, bit or date.</summary>
    Friend Shared Function DbValue(ByVal t As SqlDbType, ByVal value As Object) As Object
        If value Is Nothing OrElse IsDBNull(value) Then Return DBNull.Value
        Select Case t
            Case SqlDbType.NVarChar, SqlDbType.VarChar, SqlDbType.Char, SqlDbType.Text, SqlDbType.NText, SqlDbType.Image
                Return value
        End Select
        If TypeOf value Is String AndAlso CStr(value).Trim = "" Then Return DBNull.Value
        Return value
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        RollbackNoClose()
        m_Conn.Dispose()
    End Sub
End Class

''' <summary>A connExecute on another database: dbName replaces the database of Sys.sqlcon, or conStr is used whole.</summary>
Public Class ConnExecuteOther
    Inherits connExecute

    Public Sub New(Optional ByVal dbName As String = "", Optional ByVal conStr As String = "")
        MyBase.New(Mydata.ConnectionString(dbName, conStr))
    End Sub
End Class

Namespace ClassConnect
    Public Class connExecute
        Inherits ApproveForm.connExecute

        Public Sub New(Optional ByVal conStr As String = "")
            MyBase.New(conStr)
        End Sub
    End Class
End Namespace
