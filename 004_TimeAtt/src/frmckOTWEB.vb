Imports System.Data.SqlClient

''' <summary>
''' The OT requests entered on the web and waiting for HR (TAP_OTNormal, Approve 'P'), handed in
''' ds_Table ("OTweb"). Ticking CkApp approves a request ('A'), CkNOApp refuses it ('N'); Save
''' writes the ticked rows with the HR user and time, as the OT special approval window does.
''' </summary>
Public Class frmckOTWEB
    Public ds_Table As New DataSet
    Public ckxMain As Integer = 0

    Private Sub frmckOTWEB_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        gexTime.SetDataBinding(ds_Table, "OTweb")
        gexTime.RetrieveStructure()
        gexTime.RootTable.Columns("CkApp").Caption = "อนุมัติ"
        gexTime.RootTable.Columns("CkNOApp").Caption = "ไม่อนุมัติ"
    End Sub

    Private Sub chkAllApp_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAllApp.CheckedChanged
        For Each r As DataRow In ds_Table.Tables("OTweb").Rows
            r("CkApp") = chkAllApp.Checked
        Next
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim c As New connExecute(adoConn)
        Try
            For Each r As DataRow In ds_Table.Tables("OTweb").Rows
                Dim app As Boolean = (r("CkApp") & "").ToLower = "true"
                Dim noApp As Boolean = (r("CkNOApp") & "").ToLower = "true"
                If Not app And Not noApp Then Continue For
                c.ExecuteNonQuery("update TAP_OTNormal set HRAppDate = getdate(), HR_Approve = @u, Approve = @a where ID_OTNormal = @id", _
                    New SqlParameter() {New SqlParameter("@u", LoginTime.L_User & "   " & Now), New SqlParameter("@a", If(app, "A", "N")), _
                                        New SqlParameter("@id", r("ID_OTNormal"))})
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
