Imports System.Data.SqlClient

''' <summary>
''' Fills a month of the shift table (TAM_Work) for many employees at once: every day of the month
''' gets shift 1 (DS) and shift 2 (DB) for each ticked employee, replacing that month's row; the
''' days can then be adjusted one by one on the shift screen. The list can be narrowed to one code
''' of a grouping (PNM_Cmb1 to 6).
''' </summary>
Public Class frmsetShiftbyGroup
    Dim da As New Mydata(adoConn, "", "")
    Dim dtPerson As DataTable

    Private Sub frmsetShiftbyGroup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        numYear.Value = Now.Year
        numMonth.Value = Now.Month
        For Each cbo As ComboBox In New ComboBox() {cboShift1, cboShift2}
            Dim dt As DataTable = da.GetDataTable("select Shift_Code from TAM_Shift where ID_Company = @c order by Shift_Code", "TAM_Shift", _
                                                  New SqlParameter() {New SqlParameter("@c", LoginTime.ID_Company)})
            dt.Rows.InsertAt(dt.NewRow(), 0)
            cbo.DisplayMember = "Shift_Code"
            cbo.ValueMember = "Shift_Code"
            cbo.DataSource = dt
        Next
        cboLevel.Items.AddRange(New Object() {"", LoginTime.L_Cmb1, LoginTime.L_Cmb2, LoginTime.L_Cmb3, LoginTime.L_Cmb4, LoginTime.L_Cmb5, LoginTime.L_Cmb6})
        cboLevel.SelectedIndex = 0
        dtPerson = da.GetDataTable(LoginTime.sqlPersonName & LoginTime.sqlForm & LoginTime.L_Wh & " order by PNT_Person.PersonCode", "Person")
        lstPerson.DisplayMember = "NName"
        lstPerson.ValueMember = "PersonID"
        lstPerson.DataSource = dtPerson
    End Sub

    Private Sub cboLevel_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLevel.SelectedIndexChanged
        Dim n As Integer = cboLevel.SelectedIndex
        cboCode.DataSource = Nothing
        If n < 1 Then
            If dtPerson IsNot Nothing Then dtPerson.DefaultView.RowFilter = ""
            Exit Sub
        End If
        Dim dt As DataTable = da.GetDataTable("select Cmb" & n & "ID as ID, Cmb" & n & "Code + ' ' + isnull(Cmb" & n & "NameT, '') as Name from PNM_Cmb" & n & " order by Cmb" & n & "Code", "Cmb")
        cboCode.DisplayMember = "Name"
        cboCode.ValueMember = "ID"
        cboCode.DataSource = dt
    End Sub

    Private Sub cboCode_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCode.SelectionChangeCommitted
        dtPerson.DefaultView.RowFilter = "Cmb" & cboLevel.SelectedIndex & "ID = " & Val(cboCode.SelectedValue & "")
    End Sub

    Private Sub chkAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        For i As Integer = 0 To lstPerson.Items.Count - 1
            lstPerson.SetItemChecked(i, chkAll.Checked)
        Next
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If lstPerson.CheckedItems.Count = 0 Then Exit Sub
        Dim y As Integer = CInt(numYear.Value), m As Integer = CInt(numMonth.Value)
        Dim cols As String = "", vals As String = ""
        For d As Integer = 1 To Date.DaysInMonth(y, m)
            cols &= ", DS" & d & ", DB" & d
            vals &= ", @ds, @db"
        Next
        Dim c As New connExecute(adoConn)
        Try
            For Each item As DataRowView In lstPerson.CheckedItems
                c.ExecuteNonQuery("delete from TAM_Work where Work_Year = @y and work_Month = @m and PersonID = @p", _
                    New SqlParameter() {New SqlParameter("@y", y), New SqlParameter("@m", m), New SqlParameter("@p", item("PersonID"))})
                c.ExecuteNonQuery("insert into TAM_Work (Work_Year, work_Month, PersonID" & cols & ") values (@y, @m, @p" & vals & ")", _
                    New SqlParameter() {New SqlParameter("@y", y), New SqlParameter("@m", m), New SqlParameter("@p", item("PersonID")), _
                                        New SqlParameter("@ds", cboShift1.Text), New SqlParameter("@db", cboShift2.Text)})
            Next
            MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(TMsg.ไม่สามารถบันทึกได้, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
