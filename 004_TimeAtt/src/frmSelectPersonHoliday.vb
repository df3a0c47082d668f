Imports System.Data.SqlClient

''' <summary>
''' Gives the ticked employees an annual-holiday format (TAP_DataTime.ID_PlateHoliday), whose
''' holidays the day process counts for them; the format's holidays of this year are listed beside.
''' </summary>
Public Class frmSelectPersonHoliday
    Dim da As New Mydata(adoConn, "", "")

    Private Sub frmSelectPersonHoliday_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboPlate.DisplayMember = "NamePlateHoliday"
        cboPlate.ValueMember = "ID_PlateHoliday"
        cboPlate.DataSource = da.GetDataTable("select ID_PlateHoliday, NamePlateHoliday from TAM_PlateHoliday order by ID_PlateHoliday", "TAM_PlateHoliday")
        lstPerson.DisplayMember = "NName"
        lstPerson.ValueMember = "PersonID"
        lstPerson.DataSource = da.GetDataTable(LoginTime.sqlPersonName_Only & LoginTime.sqlForm & LoginTime.L_Wh & " order by PNT_Person.PersonCode", "Person")
        ShowHoliday()
    End Sub

    Private Sub cboPlate_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPlate.SelectionChangeCommitted
        ShowHoliday()
    End Sub

    Sub ShowHoliday()
        gexHoliday.DataSource = da.GetDataTable("select Holiday_Date, Holiday_Note from TAM_Holiday where ID_Company = @c and ID_PlateHoliday = @p " & _
            " and year(Holiday_Date) = @y order by Holiday_Date", "TAM_Holiday", New SqlParameter() {New SqlParameter("@c", LoginTime.ID_Company), _
            New SqlParameter("@p", CInt(Val(cboPlate.SelectedValue & ""))), New SqlParameter("@y", Now.Year)})
        gexHoliday.RetrieveStructure()
        gexHoliday.RootTable.Columns("Holiday_Date").Caption = "วันหยุดประจำปี"
        gexHoliday.RootTable.Columns("Holiday_Note").Caption = "หมายเหตุ"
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
                c.ExecuteNonQuery("update TAP_DataTime set ID_PlateHoliday = @p where PersonID = @id", _
                                  New SqlParameter() {New SqlParameter("@p", CInt(Val(cboPlate.SelectedValue & ""))), New SqlParameter("@id", item("PersonID"))})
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
