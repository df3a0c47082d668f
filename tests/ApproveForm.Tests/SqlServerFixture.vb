Imports System.IO
Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' Starts the SQL Server stand-in on a free port with an empty data folder and the program's script
''' (004_TimeAtt/src/Database/TimeAtt.sql), points ApproveForm.Sys.sqlcon at it and sets the password
''' policy; Item, the data-layer tests' own table, is the one table made here.
''' </summary>
Public Class SqlServerFixture
    Implements IDisposable

    Private ReadOnly m_Server As Process
    Private ReadOnly m_Data As String

    Public Sub New()
        Dim root As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until Directory.Exists(Path.Combine(root, "stubs", "SqlServer"))
            root = Path.GetDirectoryName(root.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        m_Data = Path.Combine(Path.GetTempPath(), "approveform-tests-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(m_Data)
        Dim exe As String = Path.Combine(root, "stubs", "SqlServer", "bin", "Debug", "SqlServer.exe")
        Dim script As String = Path.Combine(root, "004_TimeAtt", "src", "Database", "TimeAtt.sql")
        m_Server = Process.Start(New ProcessStartInfo("mono", """" & exe & """ --port " & port & " --data """ & m_Data & """ --init ""approve=" & script & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        m_Server.BeginOutputReadLine()
        Sys.adoConn = 1
        Sys.sqlcon = "Data Source=127.0.0.1," & port & ";Initial Catalog=approve;User ID=sa;Password=sa;Pooling=false"
        Dim until As Date = Now.AddSeconds(20)
        Do
            Try
                Using c As New SqlConnection(Sys.sqlcon)
                    c.Open()
                End Using
                Exit Do
            Catch ex As SqlException When Now < until
                Threading.Thread.Sleep(200)
            End Try
        Loop
        Run("create table Item (ItemID int identity(1,1) primary key, Code nvarchar(20) not null, Amount numeric(18,2) null, Note nvarchar(50) null)",
            "update TAM_ConfigProgramTime set PasswordStrong = 1, PasswordStrongChar = 6, PasswordStrongSpecialChar = 1")
    End Sub

    ''' <summary>Runs statements straight through SqlClient, outside the code under test.</summary>
    Public Shared Sub Run(ByVal ParamArray sql() As String)
        Using c As New SqlConnection(Sys.sqlcon)
            c.Open()
            For Each s As String In sql
                Using cmd As New SqlCommand(s, c)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

    Public Shared Function Scalar(ByVal sql As String) As Object
        Using c As New SqlConnection(Sys.sqlcon)
            c.Open()
            Using cmd As New SqlCommand(sql, c)
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            If Not m_Server.HasExited Then m_Server.Kill()
        Catch ex As InvalidOperationException
        End Try
        Try
            Directory.Delete(m_Data, True)
        Catch ex As IOException
        End Try
    End Sub
End Class

<CollectionDefinition("db")>
Public Class DbCollection
    Implements ICollectionFixture(Of SqlServerFixture)
End Class
