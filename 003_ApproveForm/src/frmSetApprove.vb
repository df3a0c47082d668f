''' <summary>
''' Picks the units of level iCmb (persons for level 7) a group approves; after OK, m_Person holds
''' the picked ones as id, code and name.
''' </summary>
Public Class frmSetApprove
    Inherits Form

    Private ReadOnly m_CompanyID As Integer
    Private ReadOnly lstUnit As New CheckedListBox With {.Dock = DockStyle.Fill, .CheckOnClick = True, .DisplayMember = "text"}
    Private WithEvents btnOK As New Button With {.Text = "OK", .Dock = DockStyle.Bottom}
    Public Property iCmb As Integer
    Public Property m_OtLeave As String
    Public Property m_Person As DataTable

    Public Sub New(ByVal companyID As Integer)
        m_CompanyID = companyID
        Controls.AddRange(New Control() {lstUnit, btnOK})
        ClientSize = New Size(360, 420)
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        Dim sql As String
        If iCmb = 7 Then
            sql = "select PNT_Person.personid as id,PNT_Person.personcode as code,isnull(PNT_Person.Fname" & Sys.Lang & ",'-') + ' ' + isnull(PNT_Person.Lname" & Sys.Lang & ",'-') as name " &
                  Sys.SqlForm & Sys.L_Wh & " and PNT_Person.CompanyID=" & m_CompanyID & " order by PNT_Person.PersonCode"
        Else
            sql = String.Format("select Cmb{0}ID as id,Cmb{0}Code as code,Cmb{0}Name{1} as name from PNM_Cmb{0} order by Cmb{0}Code", iCmb, Sys.Lang)
        End If
        Dim ds As New DataSet
        Call New Mydata(Sys.adoConn).GetDataset(ds, sql, "unit", False)
        ds.Tables("unit").Columns.Add("text", GetType(String), "code + ' ' + name")
        lstUnit.DataSource = ds.Tables("unit")
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        m_Person = CType(lstUnit.DataSource, DataTable).Clone()
        For Each item As DataRowView In lstUnit.CheckedItems
            m_Person.ImportRow(item.Row)
        Next
        Close()
    End Sub
End Class
