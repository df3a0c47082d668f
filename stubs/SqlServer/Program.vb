' Stand-in for Microsoft SQL Server: a small TDS server on 127.0.0.1 that the program's unchanged
' System.Data.SqlClient code talks to. T-SQL is turned into SQLite and run there (Microsoft.Data.Sqlite).
' Start: mono SqlServer.exe --port 14330 --data /path/folder [--init Name=script.sql]   (or appSettings "Port" / "Data" in SqlServer.exe.config;
' a configured Data folder is taken beside the program).
' A database name from the login maps to <folder>/<name>.db; a --data path ending in .db is used for every name.
' --init runs a T-SQL script (batches split on GO lines) on database Name when its file does not exist yet.
Imports System.Configuration
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Public Module Program
    Public DataPath As String

    Function Main(args As String()) As Integer
        Dim port = CInt(If(ConfigurationManager.AppSettings("Port"), "14330"))
        ' the configured folder is taken beside the program; a --data path from the current folder
        DataPath = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, If(ConfigurationManager.AppSettings("Data"), "data"))
        For i = 0 To args.Length - 2
            If args(i) = "--port" Then port = CInt(args(i + 1))
            If args(i) = "--data" Then DataPath = args(i + 1)
        Next
        SQLitePCL.raw.SetProvider(New SQLitePCL.SQLite3Provider_e_sqlite3())
        For i = 0 To args.Length - 2
            If args(i) = "--init" Then InitDatabase(args(i + 1).Split("="c)(0), args(i + 1).Split("="c)(1))
        Next
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("SqlServer stand-in listening on 127.0.0.1:" & port & ", data " & Path.GetFullPath(DataPath))
        Do
            Dim client = listener.AcceptTcpClient()
            Dim t As New Thread(Sub() Call New TdsSession(client).Run())
            t.IsBackground = True
            t.Start()
        Loop
    End Function

    ''' <summary>Runs <paramref name="script"/> on a database that has no file yet; a failing batch stops the start.</summary>
    Sub InitDatabase(name As String, script As String)
        If File.Exists(DatabaseFile(name)) Then Return
        Using db As New Engine(name)
            For Each batch In Regex.Split(File.ReadAllText(script), "^\s*GO\s*$", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
                If batch.Trim() <> "" Then db.Execute(batch, Nothing)
            Next
        End Using
        Console.WriteLine("Database " & name & " created from " & script)
    End Sub

    ''' <summary>The SQLite file that holds database <paramref name="name"/>.</summary>
    Function DatabaseFile(name As String) As String
        If DataPath.EndsWith(".db", StringComparison.OrdinalIgnoreCase) Then Return DataPath
        Directory.CreateDirectory(DataPath)
        ' database names are not case-sensitive
        Return Path.Combine(DataPath, If(name = "", "master", name).ToLowerInvariant() & ".db")
    End Function
End Module
