''' <summary>
''' Shutdown days for many employees at once: the ticked employees get the date, type, rate and
''' note in TAP_Work_Shutdown, or lose that date's row with Delete.
''' </summary>
Public Class frmWorkDay_Shutdown
    Dim da As New Mydata(adoConn, "", "")

    Private Sub frmWorkDay_Shutdown_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboType.Items.AddRange(New Object() {"F", "%"})
        cboType.SelectedIndex = 0
        ccbDate.Value = Now.Date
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
        Try
            For Each item As DataRowView In lstPerson.CheckedItems
                frmWorkDay_ShutdownByUser.SaveShutdown(CDbl(item("PersonID")), ccbDate.Value.Date, cboType.Text, numRate.Value, txtNote.Text.Trim)
            Next
            MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(TMsg.ไม่สามารถบันทึกได้, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim c As New connExecute(adoConn)
        For Each item As DataRowView In lstPerson.CheckedItems
            c.ExecuteNonQuery("delete from TAP_Work_Shutdown where PersonID = @p and Date_ = @d", _
                New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@p", item("PersonID")), New System.Data.SqlClient.SqlParameter("@d", ccbDate.Value.Date)})
        Next
    End Sub
End Class
