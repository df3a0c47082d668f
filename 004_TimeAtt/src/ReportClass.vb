' A Crystal Reports document that logs its tables on to a database and fills them with data. On
' InitReport it applies one logon to every report table, using integrated security when the user
' ID is empty. _Master_Table and _Table then pass a query through da_Table into ds_Table and bind
' the dataset table of the same name, while _SetTable binds a caller's DataTable.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Public Class ReportClass
    Inherits CrystalDecisions.CrystalReports.Engine.ReportDocument

    'Required by the Crystal Reports Component Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Both loading methods use this one dataset and read from it by table name.
    ''' </summary>
    Public ds_Table As New DataSet
    Public da_Table As New Mydata(adoConn, "", "")

    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()
        Container.Add(Me)
    End Sub

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Crystal Reports Component Designer
    'It can be modified using the Crystal Reports Component Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
    End Sub

    Public Sub SetlogDatabase()
        Dim intCount As Integer
        Dim ConInfo As New CrystalDecisions.Shared.TableLogOnInfo

        ConInfo.ConnectionInfo.ServerName = TSVName
        ConInfo.ConnectionInfo.DatabaseName = TDBName
        ConInfo.ConnectionInfo.UserID = TUID
        ConInfo.ConnectionInfo.Password = TPW
        ' An empty TUID switches to Windows integrated security and clears the credentials copied
        ' above.
        If TUID = "" Then
            ConInfo.ConnectionInfo.UserID = ""
            ConInfo.ConnectionInfo.Password = ""
            ConInfo.ConnectionInfo.IntegratedSecurity = True
        End If


        ' Each table in the report gets the same server and database.
        For intCount = 0 To Database.Tables.Count - 1
            Database.Tables(intCount).ApplyLogOnInfo(ConInfo)
        Next
    End Sub

    Private Sub ReportClass_InitReport(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.InitReport
        SetlogDatabase()
    End Sub

    ''' <summary>
    ''' sTable is a comma-separated list of names. Each name must match both a report table and the
    ''' dataset table it loads into.
    ''' </summary>
    Public Sub _Master_Table(ByVal sTable As String)
        If sTable.Trim = "" Then Exit Sub
        Dim arrT() As String
        Dim iT As Integer
        arrT = Split(sTable, ",")
        For iT = 0 To arrT.Length - 1
            ' An empty entry stops the whole loop, so for "A,,B" table B is never loaded.
            If arrT(iT).Trim = "" Then Exit Sub
            sqlStr = " SELECT  " & arrT(iT) & ".* FROM " & arrT(iT)
            da_Table.GetDataset(ds_Table, sqlStr, arrT(iT), False)
            Database.Tables(arrT(iT)).SetDataSource(ds_Table.Tables(arrT(iT)))
        Next
    End Sub

    Public Sub _Table(ByVal sTable As String, ByVal strSQl As String)
        If sTable.Trim = "" Then Exit Sub
        ' The caller's query is stored under sTable, which must also name the report table.
        da_Table.GetDataset(ds_Table, strSQl, sTable, False)
        Database.Tables(sTable).SetDataSource(ds_Table.Tables(sTable))

    End Sub

    Public Sub _SetTable(ByVal sTable As String, ByVal DataT As DataTable)
        ' The caller's table is bound as given and does not go through ds_Table.
        Database.Tables(sTable).SetDataSource(DataT)
    End Sub

End Class
