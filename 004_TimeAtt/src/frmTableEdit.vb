''' <summary>
''' The common body of the small setting screens that keep one table: its rows in a grid, added,
''' changed or deleted there and written back with Save. A screen names the table, its order, the
''' column that holds the company (filtered on and filled in for new rows), the captions, the
''' columns it hides and a fixed condition on the rows (Where). A screen of one employee's rows
''' names the column that holds the employee (PersonColumn): the employee is then picked by code or
''' card and new rows get the employee's PersonID.
''' </summary>
Public Class frmTableEdit
    Protected TableName As String
    Protected OrderBy As String = ""
    Protected CompanyColumn As String = ""
    Protected Captions As New Dictionary(Of String, String)
    Protected Hidden As New List(Of String)
    Protected PersonColumn As String = ""
    Protected Where As String = ""
    Protected Defaults As New Dictionary(Of String, Object)
    Dim PersonID As Double = -1
    Protected da As New Mydata(adoConn, "", "")
    Protected ds As New DataSet

    Private Sub frmTableEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If PersonColumn <> "" Then
            lblPersonCode.Visible = True
            txtPersonCode.Visible = True
            Hidden.Add(PersonColumn)
        End If
        If TableName <> "" Then LoadTable()
    End Sub

    Private Sub txtPersonCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPersonCode.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        Dim dt As DataTable = da.GetDataTable(LoginTime.sqlPersonName_Only & LoginTime.sqlForm & LoginTime.L_Wh_NoResig & " and (PNT_Person.PersonCode = @code or PNT_Person.PersonCardID = @code)", _
            "Person", New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@code", txtPersonCode.Text.Trim)})
        PersonID = If(dt.Rows.Count > 0, CDbl(dt.Rows(0)("PersonID")), -1)
        lblPerson.Text = If(dt.Rows.Count > 0, dt.Rows(0)("NName") & "", "")
        LoadTable()
    End Sub

    Protected Sub LoadTable()
        ' Emptied and filled again, not removed: the grid's binding (the form's currency manager) keeps this table.
        If ds.Tables.Contains(TableName) Then ds.Tables(TableName).Clear()
        Dim sql As String = "select * from " & TableName
        ' The company is the login's number, so the select text takes it as it is.
        If CompanyColumn <> "" Then sql &= " where " & CompanyColumn & " = " & CInt(Val(LoginTime.ID_Company & ""))
        ' The employee is a number read from the database, taken as it is like the company.
        If PersonColumn <> "" Then sql &= If(CompanyColumn <> "", " and ", " where ") & PersonColumn & " = " & PersonID
        If Where <> "" Then sql &= If(sql.Contains(" where "), " and ", " where ") & Where
        If OrderBy <> "" Then sql &= " order by " & OrderBy
        da.GetDataset(ds, sql, TableName)
        If CompanyColumn <> "" Then ds.Tables(TableName).Columns(CompanyColumn).DefaultValue = LoginTime.ID_Company
        If PersonColumn <> "" Then ds.Tables(TableName).Columns(PersonColumn).DefaultValue = PersonID
        For Each d As KeyValuePair(Of String, Object) In Defaults
            ds.Tables(TableName).Columns(d.Key).DefaultValue = d.Value
        Next
        gexEdit.SetDataBinding(ds, TableName)
        gexEdit.RetrieveStructure()
        For Each c As Janus.Windows.GridEX.GridEXColumn In gexEdit.RootTable.Columns
            If Captions.ContainsKey(c.Key) Then c.Caption = Captions(c.Key)
            c.Visible = Not Hidden.Contains(c.Key) And Not c.Key.Equals(CompanyColumn, StringComparison.OrdinalIgnoreCase)
        Next
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If PersonColumn <> "" And PersonID < 0 Then Exit Sub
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
