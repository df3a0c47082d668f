Imports System.IO
Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' Starts the SQL Server stand-in on a free port with an empty data folder, points
''' ApproveForm.Sys.sqlcon at it and lays out the tables the tests use.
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
        m_Server = Process.Start(New ProcessStartInfo("mono", """" & exe & """ --port " & port & " --data """ & m_Data & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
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
            "create table TAM_ConfigProgramTime (ID int primary key, ShowAllCompany bit null, PasswordStrong bit null, PasswordStrongChar tinyint null, PasswordStrongSpecialChar tinyint null)",
            "insert into TAM_ConfigProgramTime values (1, 0, 1, 6, 1)",
            "create table PNM_Initial (InitialID int primary key, InitialT nvarchar(20), InitialE nvarchar(20))",
            "create table PNT_Person (PersonID numeric(18,0) primary key, PersonCode nvarchar(20), InitialID int, FnameT nvarchar(50), LnameT nvarchar(50), FnameE nvarchar(50), LnameE nvarchar(50), CompanyID int, ResignStatus bit, chkDeletePerson bit)",
            "insert into PNM_Initial values (1, N'นาย', 'Mr.')",
            "insert into PNT_Person values (11, 'E001', 1, N'สมชาย', N'ใจดี', 'Somchai', 'Jaidee', 1, 1, 1)",
            "insert into PNT_Person values (12, 'E002', 1, N'สมศักดิ์', N'รักงาน', 'Somsak', 'Rakngan', 1, 1, 1)",
            "create table TAM_SETUPCompany (id_company int primary key, CkHR_Alert bit null)",
            "insert into TAM_SETUPCompany values (1, 0)",
            "create table ADM_Menu (ID_Menu int primary key, Menu_Prog varchar(10), Menu_Code varchar(10))",
            "create table ADM_ckMenu (ID_Menu int, ID_User int, ckadd bit, ckedit bit, ckdel bit)",
            "create table TAM_ApproveLeaveGroup (groupid numeric(18,0) identity(1,1) primary key, groupcode nvarchar(50) not null, personid1 numeric(18,0) null, personid2 numeric(18,0) null, personid3 numeric(18,0) null, personid4 numeric(18,0) null, personid5 numeric(18,0) null, personid6 numeric(18,0) null, remark nvarchar(100) null, companyid int null, JALTELIXApprovePattern nvarchar(100) null)",
            "create table TAM_ApproveLeaveCmb (groupid numeric(18,0) not null, cmbid numeric(18,0) not null, primary key (groupid, cmbid))",
            "insert into TAM_ApproveLeaveGroup (groupcode, personid1, companyid) values ('G1', 11, 1)",
            "insert into TAM_ApproveLeaveCmb values (1, 12)")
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
