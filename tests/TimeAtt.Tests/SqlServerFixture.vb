Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports Microsoft.Win32

''' <summary>
''' Starts the SQL Server stand-in on a free port with an empty data folder and makes the database the
''' program's way: TimeAtt.sql and SyriLio_CT.sql, the connection saved where frmConfig saves it, then
''' DB_UpdateDB.UP_DB. Logs admin in and shows the main window: the tests begin behind the user-count
''' check, where main_Win goes on after it. Once a run; each test puts in its own rows.
''' </summary>
Public Class SqlServerFixture
    Implements IDisposable

    Private ReadOnly m_Server As Process
    Private ReadOnly m_Data As String
    Private ReadOnly m_KeptSettings As Dictionary(Of String, Object)
    Private ReadOnly m_HadTiger As Boolean
    Private m_Main As frmMain_SyriLio

    ''' <summary>The key frmConfig saves the connection in (no Registry.tg: the machine's key).</summary>
    Public Shared ReadOnly SettingsKey As String = If(ModulClass.Is64Bit(), "Software\Wow6432Node\Tiger\HR", "Software\Tiger\HR")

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
        Dim scripts As String = Path.Combine(root, "004_TimeAtt", "src", "Database")
        Dim init As String = " --init ""TimeAtt=" & Path.Combine(scripts, "TimeAtt.sql") & """ --init ""SyriLio_CT=" & Path.Combine(scripts, "SyriLio_CT.sql") & """"
        m_Server = Process.Start(New ProcessStartInfo("mono", """" & exe & """ --port " & port & " --data """ & m_Data & """" & init) With {.UseShellExecute = False, .RedirectStandardOutput = True})

        ' What frmConfig saves for this connection; the machine's own settings are put back at the end.
        m_KeptSettings = KeepSettings()
        m_HadTiger = Registry.LocalMachine.OpenSubKey("Software\Tiger") IsNot Nothing
        Using k As RegistryKey = Registry.LocalMachine.CreateSubKey(SettingsKey)
            k.SetValue("TypeDatabase", "1")
            k.SetValue("ServerName", "127.0.0.1," & port)
            k.SetValue("DatabaseName", "TimeAtt")
            k.SetValue("UserID", "sa")
            k.SetValue("Password2", "#" & New MyCrypt().Encrypt("sa"))
            k.SetValue("IPAddress", "")
            k.SetValue("ckProgramTimeAuto", "")
            k.SetValue("CkCurrentUser", 0)
            k.SetValue("NO_SET_ODBC", 1)
            k.SetValue("Type_ODBC", 0)
        End Using
        Assert.Equal(0, ModulClass.LoadRegisty(False))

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

        ' Mono's file dialogs open in the desktop folder and take no file where it is missing, as on a bare CI machine
        Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", Path.GetTempPath())

        ' frmUpdateDataBase's update button on a database older than the program
        Module_Telrovik.ckLase_UpdateinDataBase = 0
        Call New DB_UpdateDB().UP_DB()
        Ui.Start()
        Login("admin", "admin")
    End Sub

    ''' <summary>The login dialog's OK with this user and password (the first company).</summary>
    Public Shared Sub Login(ByVal user As String, ByVal password As String)
        Using f As New frmLogin_Telrovik
            f.Load_()
            f.txtId_emp.Text = user
            f.txtPass.Text = password
            Assert.True(f.Loginok(), String.Join(vbLf, Ui.Messages))
        End Using
    End Sub

    ''' <summary>The main window after login, shown once for the run.</summary>
    Public ReadOnly Property Main As frmMain_SyriLio
        Get
            If m_Main Is Nothing Then
                m_Main = New frmMain_SyriLio
                ModulBut.FMain = m_Main
                m_Main.Show()
                Application.DoEvents()
            End If
            Return m_Main
        End Get
    End Property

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

    Public Shared Function Table(ByVal sql As String) As DataTable
        Return New Mydata(1).GetDataTable(sql, "T")
    End Function

    ''' <summary>The values of the settings key, or Nothing when there is no key.</summary>
    Public Shared Function KeepSettings() As Dictionary(Of String, Object)
        Using k As RegistryKey = Registry.LocalMachine.OpenSubKey(SettingsKey)
            If k Is Nothing Then Return Nothing
            Return k.GetValueNames().ToDictionary(Function(n) n, Function(n) k.GetValue(n))
        End Using
    End Function

    ''' <summary>Puts the settings key back as KeepSettings found it.</summary>
    Public Shared Sub PutBack(ByVal kept As Dictionary(Of String, Object))
        Registry.LocalMachine.DeleteSubKeyTree(SettingsKey, False)
        If kept Is Nothing Then Return
        Using k As RegistryKey = Registry.LocalMachine.CreateSubKey(SettingsKey)
            For Each v In kept
                k.SetValue(v.Key, v.Value)
            Next
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Stop()
        If m_Main IsNot Nothing Then m_Main.Dispose()
        PutBack(m_KeptSettings)
        If Not m_HadTiger Then Registry.LocalMachine.DeleteSubKeyTree("Software\Tiger", False)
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
