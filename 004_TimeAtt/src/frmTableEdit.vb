''' <summary>
''' The common body of the small setting screens that keep one table: its rows in a grid, added,
''' changed or deleted there and written back with Save. A screen names the table, its order, the
''' column that holds the company (filtered on and filled in for new rows), the captions and the
''' columns it hides.
''' </summary>
Public Class frmTableEdit
    Protected TableName As String
    Protected OrderBy As String = ""
    Protected CompanyColumn As String = ""
    Protected Captions As New Dictionary(Of String, String)
    Protected Hidden As New List(Of String)
    Protected da As New Mydata(adoConn, "", "")
    Protected ds As New DataSet

    Private Sub frmTableEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If TableName <> "" Then LoadTable()
    End Sub

    Protected Sub LoadTable()
        If ds.Tables.Contains(TableName) Then ds.Tables.Remove(TableName)
        Dim sql As String = "select * from " & TableName
        ' The company is the login's number, so the select text takes it as it is.
        If CompanyColumn <> "" Then sql &= " where " & CompanyColumn & " = " & CInt(Val(LoginTime.ID_Company & ""))
        If OrderBy <> "" Then sql &= " order by " & OrderBy
        da.GetDataset(ds, sql, TableName)
        If CompanyColumn <> "" Then ds.Tables(TableName).Columns(CompanyColumn).DefaultValue = LoginTime.ID_Company
        gexEdit.SetDataBinding(ds, TableName)
        gexEdit.RetrieveStructure()
        For Each c As Janus.Windows.GridEX.GridEXColumn In gexEdit.RootTable.Columns
            If Captions.ContainsKey(c.Key) Then c.Caption = Captions(c.Key)
            c.Visible = Not Hidden.Contains(c.Key) And Not c.Key.Equals(CompanyColumn, StringComparison.OrdinalIgnoreCase)
        Next
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If da.Update(ds, TableName) Then
            MessageBox.Show(TMsg.ไม่สามารถบันทึกได้, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            LoadTable()
            MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
