''' <summary>
''' Piece-rate work of a day (บันทึกการทำงานรายเหมา): each employee's pay of the day in
''' CT_PersonMaking, and per product group what was made (ct_making) through frmCT_Making. A
''' group's made weight is entered with no employee; an employee's pieces give the pay on the row.
''' </summary>
Public Class frmCT
    Inherits frmTableEdit

    Private WithEvents dtpDate As New DateTimePicker
    Private cboGroup As New ComboBox
    Private txtGroupTotal As New TextBox
    Private WithEvents btnGroup As New Button
    Private WithEvents btnPerson As New Button

    Public Sub New()
        MyBase.New()
        Me.Text = "บันทึกการทำงานรายเหมา"
        TableName = "CT_PersonMaking"
        ' The piece-rate tables are in the SyriLio_CT database, where frmCT_Making and the month process keep and read them.
        da = New Mydata(adoConn, "SyriLio_CT", "")
        OrderBy = "PersonID"
        Captions.Add("PersonID", "รหัสพนักงาน")
        Captions.Add("Total_money", "ยอดเงิน")
        Hidden.Add("Date_")
        lblPerson.Visible = False
        dtpDate.Format = DateTimePickerFormat.Short
        dtpDate.SetBounds(220, 10, 100, 20)
        cboGroup.DropDownStyle = ComboBoxStyle.DropDownList
        cboGroup.SetBounds(330, 10, 90, 20)
        btnGroup.SetBounds(430, 7, 100, 26)
        btnGroup.Text = "ผลผลิตกลุ่ม"
        txtGroupTotal.SetBounds(540, 10, 80, 20)
        txtGroupTotal.ReadOnly = True
        btnPerson.SetBounds(630, 7, 110, 26)
        btnPerson.Text = "ชิ้นงานพนักงาน"
        Panel1.Controls.AddRange(New Control() {dtpDate, cboGroup, btnGroup, txtGroupTotal, btnPerson})
        SetDay()
    End Sub

    Private Sub frmCT_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboGroup.DataSource = da.GetDataTable("select * from ct_group order by Group_ID", "ct_group")
        cboGroup.DisplayMember = "Group_ID"
        cboGroup.ValueMember = "Group_ID"
    End Sub

    ' The day is the rows' condition and the default of new rows.
    Private Sub SetDay()
        Where = "Date_ = '" & ConvertDate(dtpDate.Value.Date) & "'"
        Defaults("Date_") = dtpDate.Value.Date
    End Sub

    Private Sub dtpDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDate.ValueChanged
        SetDay()
        LoadTable()
        txtGroupTotal.Text = ""
    End Sub

    Private Sub btnGroup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGroup.Click
        If cboGroup.SelectedValue Is Nothing Then Exit Sub
        Dim f As New frmCT_Making
        f.m_TextBox = txtGroupTotal
        f.m_LoadData(dtpDate.Value, CInt(cboGroup.SelectedValue), cboGroup.Text, 0, 1)
        f.ShowDialog()
    End Sub

    ' The pieces of the employee on the current row; frmCT_Making writes their sum into the row's
    ' Total_money, which Save then stores.
    Private Sub btnPerson_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPerson.Click
        If cboGroup.SelectedValue Is Nothing OrElse gexEdit.GetRow() Is Nothing Then Exit Sub
        Dim v As DataRowView = TryCast(gexEdit.GetRow().DataRow, DataRowView)
        If v Is Nothing OrElse IsDBNull(v.Row("PersonID")) Then Exit Sub
        Dim f As New frmCT_Making
        f.m_Dr = v.Row
        f.m_LoadData(dtpDate.Value, CInt(cboGroup.SelectedValue), cboGroup.Text, CInt(v.Row("PersonID")), 4)
        f.ShowDialog()
    End Sub
End Class
