Imports System.Data.SqlClient

''' <summary>
''' The annual-holiday days employees picked on the web, waiting for HR (TAP_HolidayYear_Emp_Approve,
''' Approve 'P'), handed in ds_Table ("OTwebSP"). Ticking CkApp approves ('A') and enters the day
''' in the employee's annual holidays (TAP_HolidayYear_Emp); CkNOApp refuses ('N').
''' </summary>
Public Class frmCkHolidayYear_EmpWeb_Global
    Public ds_Table As New DataSet

    Private Sub frmCkHolidayYear_EmpWeb_Global_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        gexTime.SetDataBinding(ds_Table, "OTwebSP")
        gexTime.RetrieveStructure()
        gexTime.RootTable.Columns("CkApp").Caption = "อนุมัติ"
        gexTime.RootTable.Columns("CkNOApp").Caption = "ไม่อนุมัติ"
    End Sub

    Private Sub chkAllApp_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAllApp.CheckedChanged
        For Each r As DataRow In ds_Table.Tables("OTwebSP").Rows
            r("CkApp") = chkAllApp.Checked
        Next
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim c As New connExecute(adoConn)
        Try
            For Each r As DataRow In ds_Table.Tables("OTwebSP").Rows
                Dim app As Boolean = (r("CkApp") & "").ToLower = "true"
                Dim noApp As Boolean = (r("CkNOApp") & "").ToLower = "true"
                If Not app And Not noApp Then Continue For
                c.ExecuteNonQuery("update TAP_HolidayYear_Emp_Approve set Approve = @a, User_ApproveHR = @u where ID_HolidayYear = @id", _
                    New SqlParameter() {New SqlParameter("@a", If(app, "A", "N")), New SqlParameter("@u", LoginTime.L_User & " " & Now.ToString("d/MMM/yy HH:mm", CIEn)), _
                                        New SqlParameter("@id", r("ID_HolidayYear"))})
                If app Then
                    c.ExecuteNonQuery("if not exists (select * from TAP_HolidayYear_Emp where PersonID = @p and DateH_ = @d) " & _
                        " insert into TAP_HolidayYear_Emp (PersonID, DateH_, Note_, CKDel, UserAddDatd) values (@p, @d, @n, 0, @u)", _
                        New SqlParameter() {New SqlParameter("@p", r("PersonID")), New SqlParameter("@d", r("DateH_")), _
                                            New SqlParameter("@n", r("Note_") & ""), New SqlParameter("@u", LoginTime.L_User & "")})
                End If
            Next
            MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(TMsg.ไม่สามารถบันทึกได้, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
