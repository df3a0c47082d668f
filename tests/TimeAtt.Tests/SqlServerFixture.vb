Imports System.IO
Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' Starts the SQL Server stand-in on a free port with an empty data folder, points the connection
''' settings at it and lays out the tables the login and the user log use.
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
        m_Data = Path.Combine(Path.GetTempPath(), "timeatt-tests-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(m_Data)
        Dim exe As String = Path.Combine(root, "stubs", "SqlServer", "bin", "Debug", "SqlServer.exe")
        ' TimeAttMain and SyriLio_CT: the program's own schema, for the tests that go the program's whole way.
        Dim scripts As String = Path.Combine(root, "004_TimeAtt", "src", "Database")
        Dim init As String = " --init ""TimeAttMain=" & Path.Combine(scripts, "TimeAtt.sql") & """ --init ""SyriLio_CT=" & Path.Combine(scripts, "SyriLio_CT.sql") & """"
        m_Server = Process.Start(New ProcessStartInfo("mono", """" & exe & """ --port " & port & " --data """ & m_Data & """" & init) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ModulClass.adoConn = 1
        ModulClass.sqlcon = "Data Source=127.0.0.1," & port & ";Initial Catalog=timeatt;User ID=sa;Password=sa;Pooling=false"
        Sys.adoConn = 1
        Sys.sqlcon = ModulClass.sqlcon
        Dim until As Date = Now.AddSeconds(60)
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
        Run("create table TAP_Logfile (ID int identity(1,1) primary key, PersonCode nvarchar(50), EditType nvarchar(100), OldValue nvarchar(4000), NewValue nvarchar(4000), UserName nvarchar(50), LUP datetime, IdCompany int, SyncStatus varchar(1))",
            "create table TAM_ConfigProgramTime (ID int primary key, Type_Process int, PasswordLock bit null, PasswordLockTime tinyint null)",
            "insert into TAM_ConfigProgramTime values (1, 1, 1, 3)",
            "create table ADM_User (ID_User int primary key, UserName nvarchar(50), Pwd nvarchar(50), Pwd2 varchar(250), WH_Person nvarchar(200), CountLock int null)",
            "insert into ADM_User values (1, 'somchai', 'pass1', null, '', 0)",
            "insert into ADM_User values (2, 'suda', 'pass2', null, '', 0)",
            "create table COM_Company (ID_Company int primary key, Company_Code nvarchar(20), Company_NameT nvarchar(100), Company_NameE nvarchar(100))",
            "insert into COM_Company values (1, 'C01', N'บริษัทหนึ่ง', 'Company One')",
            "insert into COM_Company values (2, 'C02', N'บริษัทสอง', 'Company Two')",
            "create table ADM_ckCompany (ID_User int, ID_Company int)",
            "insert into ADM_ckCompany values (1, 1)")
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
