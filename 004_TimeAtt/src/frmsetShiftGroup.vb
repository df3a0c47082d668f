Imports System.Data.SqlClient

''' <summary>
''' Gives many employees one shift template (แม่แบบ) at once: the ticked employees (code, name) of
''' the user's company and range get it in TAP_DataTime.ID_Shifttemplate, which the day process
''' reads their shifts from; no template clears it (0), as the single-person shift screen does.
''' </summary>
Public Class frmsetShiftGroup
    Dim da As New Mydata(adoConn, "", "")
    Dim dtPerson As DataTable

    Private Sub frmsetShiftGroup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dtTemplate As DataTable = da.GetDataTable("select ID_Shifttemplate, Shifttemplate_Name from TAM_Shifttemplate where ID_Company = @c order by Shifttemplate_Name", _
                                                      "TAM_Shifttemplate", New SqlParameter() {New SqlParameter("@c", LoginTime.ID_Company)})
        Dim none As DataRow = dtTemplate.NewRow()
        none("ID_Shifttemplate") = 0
        none("Shifttemplate_Name") = ""
        dtTemplate.Rows.InsertAt(none, 0)
        cboTemplate.DisplayMember = "Shifttemplate_Name"
        cboTemplate.ValueMember = "ID_Shifttemplate"
        cboTemplate.DataSource = dtTemplate
        dtPerson = da.GetDataTable(LoginTime.sqlPersonName_Only & LoginTime.sqlForm & LoginTime.L_Wh & " order by PNT_Person.PersonCode", "Person")
        lstPerson.DisplayMember = "NName"
        lstPerson.ValueMember = "PersonID"
        lstPerson.DataSource = dtPerson
    End Sub

    Private Sub chkAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        For i As Integer = 0 To lstPerson.Items.Count - 1
            lstPerson.SetItemChecked(i, chkAll.Checked)
        Next
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If lstPerson.CheckedItems.Count = 0 Then Exit Sub
        Dim c As New connExecute(adoConn)
        Try
            For Each item As DataRowView In lstPerson.CheckedItems
                c.ExecuteNonQuery("update TAP_DataTime set ID_Shifttemplate = @t where PersonID = @p", _
                                  New SqlParameter() {New SqlParameter("@t", CInt(Val(cboTemplate.SelectedValue & ""))), New SqlParameter("@p", item("PersonID"))})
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
