Imports System.Data.SqlClient

''' <summary>
''' Fills DataSet tables from the SQL Server connection and writes their added, changed and deleted
''' rows back, and moves a form's position over a bound table. Each table remembers the query that
''' filled it, so Update writes it through a command builder on that query; a table this Mydata did
''' not fill is written through the last query it ran.
''' </summary>
Public Class Mydata
    Private ReadOnly m_Conn As SqlConnection
    Private ReadOnly m_Select As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Private m_LastSelect As String = ""
    Private m_Trans As SqlTransaction

    ''' <summary>The database dialect the caller passed (1 is SQL Server).</summary>
    Public ReadOnly Property adoConn As Integer

    ''' <summary>
    ''' dbName names another database on the server of Sys.sqlcon (or is a whole connection string
    ''' when it holds "="); conStr, when given, is the connection string.
    ''' </summary>
    Public Sub New(ByVal adoConn As Integer, Optional ByVal dbName As String = "", Optional ByVal conStr As String = "")
        Me.adoConn = adoConn
        m_Conn = New SqlConnection(ConnectionString(dbName, conStr))
    End Sub

    Public ReadOnly Property Tmpsqlcon As String
        Get
            Return m_Conn.ConnectionString
        End Get
    End Property

    Friend Shared Function ConnectionString(ByVal dbName As String, ByVal conStr As String) As String
        If Not String.IsNullOrEmpty(conStr) Then Return conStr
        If String.IsNullOrEmpty(dbName) Then Return Sys.sqlcon
        If dbName.Contains("=") Then Return dbName
        Dim b As New SqlConnectionStringBuilder(Sys.sqlcon)
        b.InitialCatalog = dbName
        Return b.ConnectionString
    End Function

    ''' <summary>
    ''' Adds the rows sql returns to ds.Tables(table), creating the table on first use. With withKey
    ''' the table also takes the key and column rules of the database, so rows of the same key are
    ''' refreshed instead of added twice. Errors are raised to the caller.
    ''' </summary>
    Public Function GetDataset(ByVal ds As DataSet, ByVal sql As String, ByVal table As String, Optional ByVal withKey As Boolean = True) As DataSet
        Using da As New SqlDataAdapter(NewCommand(sql))
            If withKey Then da.MissingSchemaAction = MissingSchemaAction.AddWithKey
            da.Fill(ds, table)
        End Using
        m_Select(table) = sql
        m_LastSelect = sql
        Return ds
    End Function

    Public Function GetDataTable(ByVal sql As String, ByVal table As String, Optional ByVal params As SqlParameter() = Nothing) As DataTable
        Dim dt As New DataTable(table)
        Using da As New SqlDataAdapter(NewCommand(sql))
            If params IsNot Nothing Then da.SelectCommand.Parameters.AddRange(params)
            da.Fill(dt)
        End Using
        m_LastSelect = sql
        Return dt
    End Function

    ''' <summary>Writes the table's added, changed and deleted rows; errors are raised to the caller.</summary>
    Public Sub UpdateNoTry(ByVal ds As DataSet, ByVal table As String)
        WriteBack(ds, table, True)
    End Sub

    ''' <summary>Writes like UpdateNoTry and returns False when the write succeeded, True when it failed.</summary>
    Public Function Update(ByVal ds As DataSet, ByVal table As String) As Boolean
        Try
            WriteBack(ds, table, True)
            Return False
        Catch ex As Exception
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Starts a transaction and writes the table's changes inside it, leaving the rows pending
    ''' until the caller commits and accepts them. Returns False when the write succeeded; on
    ''' failure the transaction is rolled back and True returned.
    ''' </summary>
    Public Function BeginTransactionUpdate(ByVal ds As DataSet, ByVal table As String) As Boolean
        Try
            If m_Conn.State <> ConnectionState.Open Then m_Conn.Open()
            m_Trans = m_Conn.BeginTransaction()
            WriteBack(ds, table, False)
            Return False
        Catch ex As Exception
            TransactionRollback()
            Return True
        End Try
    End Function

    Public Sub TransactionCommit()
        If m_Trans IsNot Nothing Then m_Trans.Commit()
        m_Trans = Nothing
        m_Conn.Close()
    End Sub

    Public Sub TransactionRollback()
        Try
            If m_Trans IsNot Nothing AndAlso m_Trans.Connection IsNot Nothing Then m_Trans.Rollback()
        Finally
            m_Trans = Nothing
            m_Conn.Close()
        End Try
    End Sub

    Private Sub WriteBack(ByVal ds As DataSet, ByVal table As String, ByVal accept As Boolean)
        Dim sql As String = Nothing
        If Not m_Select.TryGetValue(table, sql) Then sql = m_LastSelect
        Using da As New SqlDataAdapter(NewCommand(sql))
            Using cb As New SqlCommandBuilder(da)
                da.InsertCommand = Joined(cb.GetInsertCommand(True))
                da.UpdateCommand = Joined(cb.GetUpdateCommand(True))
                da.DeleteCommand = Joined(cb.GetDeleteCommand(True))
                da.AcceptChangesDuringUpdate = accept
                da.Update(ds, table)
            End Using
        End Using
    End Sub

    Private Function NewCommand(ByVal sql As String) As SqlCommand
        Return New SqlCommand(sql, m_Conn, m_Trans)
    End Function

    Private Function Joined(ByVal cmd As SqlCommand) As SqlCommand
        cmd.Transaction = m_Trans
        Return cmd
    End Function

#Region "Navigation over a form's bound table"
    Private Shared Function Manager(ByVal frm As Control, ByVal ds As DataSet, ByVal table As String) As BindingManagerBase
        Return frm.BindingContext(ds, table)
    End Function

    ''' <summary>The column's value in the form's current row of the table, or "" when the table has no rows.</summary>
    Public Function DS_GetColum(ByVal frm As Control, ByVal ds As DataSet, ByVal column As String, ByVal table As String) As Object
        Dim bm As BindingManagerBase = Manager(frm, ds, table)
        If bm.Count = 0 OrElse bm.Position < 0 Then Return ""
        Return CType(bm.Current, DataRowView)(column)
    End Function

    Public Sub DS_MoveFirst(ByVal frm As Control, ByVal ds As DataSet, ByVal table As String)
        Manager(frm, ds, table).Position = 0
    End Sub

    Public Sub DS_MovePervious(ByVal frm As Control, ByVal ds As DataSet, ByVal table As String)
        Dim bm As BindingManagerBase = Manager(frm, ds, table)
        If bm.Position > 0 Then bm.Position -= 1
    End Sub

    Public Sub DS_MoveNext(ByVal frm As Control, ByVal ds As DataSet, ByVal table As String)
        Dim bm As BindingManagerBase = Manager(frm, ds, table)
        If bm.Position < bm.Count - 1 Then bm.Position += 1
    End Sub

    Public Sub DS_MoveLast(ByVal frm As Control, ByVal ds As DataSet, ByVal table As String)
        Dim bm As BindingManagerBase = Manager(frm, ds, table)
        bm.Position = bm.Count - 1
    End Sub

    ''' <summary>
    ''' Moves the form's position to the first row whose column equals value (compared as text) and
    ''' sets found; when no row matches, the position stays where it was.
    ''' </summary>
    Public Function FindNavigation(ByVal frm As Control, ByVal value As Object, ByVal column As String, ByVal table As String, ByVal ds As DataSet, Optional ByRef found As Boolean = False) As DataSet
        Dim bm As BindingManagerBase = Manager(frm, ds, table)
        Dim key As String = CStr(If(value, "")).Trim
        found = False
        For i As Integer = 0 To bm.Count - 1
            Dim rv As DataRowView = CType(CType(bm, CurrencyManager).List(i), DataRowView)
            If String.Equals(CStr(If(IsDBNull(rv(column)), "", rv(column))).Trim, key, StringComparison.OrdinalIgnoreCase) Then
                bm.Position = i
                found = True
                Exit For
            End If
        Next
        Return ds
    End Function
#End Region
End Class
