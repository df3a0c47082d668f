Imports System.Data.SqlClient

''' <summary>
''' Sets shift 1 (DS) and shift 2 (DB) on every day of a date range in the shift table (TAM_Work)
''' of the ticked employees, leaving the other days of those months as they are; a month with no
''' row yet gets one.
''' </summary>
Public Class FrmShiftbyuser
    Dim da As New Mydata(adoConn, "", "")

    Private Sub FrmShiftbyuser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ccbStart.Value = Now.Date
        ccbEnd.Value = Now.Date
        For Each cbo As ComboBox In New ComboBox() {cboShift1, cboShift2}
            Dim dt As DataTable = da.GetDataTable("select Shift_Code from TAM_Shift where ID_Company = @c order by Shift_Code", "TAM_Shift", _
                                                  New SqlParameter() {New SqlParameter("@c", LoginTime.ID_Company)})
            dt.Rows.InsertAt(dt.NewRow(), 0)
            cbo.DisplayMember = "Shift_Code"
            cbo.ValueMember = "Shift_Code"
            cbo.DataSource = dt
        Next
        lstPerson.DisplayMember = "NName"
        lstPerson.ValueMember = "PersonID"
        lstPerson.DataSource = da.GetDataTable(LoginTime.sqlPersonName_Only & LoginTime.sqlForm & LoginTime.L_Wh & " order by PNT_Person.PersonCode", "Person")
    End Sub

    Private Sub chkAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        For i As Integer = 0 To lstPerson.Items.Count - 1
            lstPerson.SetItemChecked(i, chkAll.Checked)
        Next
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If lstPerson.CheckedItems.Count = 0 Or ccbStart.Value.Date > ccbEnd.Value.Date Then Exit Sub
        Dim c As New connExecute(adoConn)
        Try
            For Each item As DataRowView In lstPerson.CheckedItems
                Dim d As Date = ccbStart.Value.Date
                While d <= ccbEnd.Value.Date
                    Dim key() As SqlParameter = {New SqlParameter("@y", d.Year), New SqlParameter("@m", d.Month), New SqlParameter("@p", item("PersonID"))}
                    If CInt(c.ExecuteScalar("select count(*) from TAM_Work where Work_Year = @y and work_Month = @m and PersonID = @p", key)) = 0 Then
                        c.ExecuteNonQuery("insert into TAM_Work (Work_Year, work_Month, PersonID) values (@y, @m, @p)", _
                            New SqlParameter() {New SqlParameter("@y", d.Year), New SqlParameter("@m", d.Month), New SqlParameter("@p", item("PersonID"))})
                    End If
                    ' The day number names the columns (DS1 to DS31), so it is part of the text.
                    c.ExecuteNonQuery("update TAM_Work set DS" & d.Day & " = @ds, DB" & d.Day & " = @db where Work_Year = @y and work_Month = @m and PersonID = @p", _
                        New SqlParameter() {New SqlParameter("@ds", cboShift1.Text), New SqlParameter("@db", cboShift2.Text), _
                                            New SqlParameter("@y", d.Year), New SqlParameter("@m", d.Month), New SqlParameter("@p", item("PersonID"))})
                    d = d.AddDays(1)
                End While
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
