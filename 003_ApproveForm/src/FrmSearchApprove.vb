Option Compare Text

''' <summary>Finds an approval group of the company by its code; m_Result holds the chosen groupid.</summary>
Public Class FrmSearchApprove
    Inherits Form

    Private ReadOnly m_CompanyID As Integer
    Private ReadOnly ds As New DataSet
    Private ReadOnly txtFind As New TextBox With {.Dock = DockStyle.Top}
    Private WithEvents lstGroup As New ListBox With {.Dock = DockStyle.Fill, .DisplayMember = "groupcode", .ValueMember = "groupid"}
    Private WithEvents btnOK As New Button With {.Text = "OK", .Dock = DockStyle.Bottom}
    Public Property m_OtLeave As String
    Public Property iCmb As Integer
    Public Property m_Result As Object

    Public Sub New(ByVal companyID As Integer)
        m_CompanyID = companyID
        Controls.AddRange(New Control() {lstGroup, txtFind, btnOK})
        ClientSize = New Size(300, 360)
        Text = If(Sys.Lang = "E", "Search", "ค้นหา")
        AddHandler txtFind.TextChanged, Sub() Filter()
    End Sub

    ''' <summary>Loads the company's groups of the current request type.</summary>
    Public Sub LoadSelect()
        Dim table As String
        Select Case m_OtLeave
            Case "ot" : table = "TAM_ApproveGroup"
            Case "leave" : table = "TAM_ApproveLeaveGroup"
            Case "welfare" : table = "TAM_ApproveWelfareGroup"
            Case "allowance" : table = "TAM_ApproveAllowanceGroup"
            Case "trainning" : table = "TAM_ApproveTrainningGroup"
            Case Else : table = "TAM_ApproveTimeInoutGroup"
        End Select
        ds.Clear()
        Call New Mydata(Sys.adoConn).GetDataset(ds, "select groupid,groupcode from " & table & " where companyid=" & m_CompanyID & " order by groupcode", "group", False)
        lstGroup.DataSource = New DataView(ds.Tables("group"))
    End Sub

    Private Sub Filter()
        Dim dv As DataView = TryCast(lstGroup.DataSource, DataView)
        If dv IsNot Nothing Then dv.RowFilter = "groupcode like '%" & txtFind.Text.Replace("'", "''").Replace("[", "[[]").Replace("%", "[%]").Replace("*", "[*]") & "%'"
    End Sub

    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        MyBase.OnShown(e)
        m_Result = Nothing
    End Sub

    Private Sub Pick() Handles btnOK.Click, lstGroup.DoubleClick
        m_Result = lstGroup.SelectedValue
        Close()
    End Sub
End Class
