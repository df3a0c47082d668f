' Lets a user record, list and delete per-date oldSummer values for one employee in
' TAP_TmpSummerGarvator. IDEmp must be set before the form loads. On load the grid is filled with
' that person's rows, and both the save and delete handlers reload it afterwards. One DataSet
' table serves both the duplicate check and the grid, so it is cleared before each query.
Imports System.Data.OleDb
Public Class frmOldSummerGarvator
    Dim ds_Table As DataSet = New DataSet
    Dim da_Table As Mydata = New Mydata(adoConn, "", "")
    Dim da_OT As Mydata = New Mydata(adoConn, "", "")
    Dim CkAED As String
    Public IDEmp As Integer
    Dim LoadTableMaster As New ConnLoadTableMaster
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' An empty value ends the click silently, with nothing saved and no message.
        If T1.Text = "" Then
            Exit Sub
        End If
        ' Clear throws when the table does not exist yet, such as on the first query, and the
        ' empty Catch ignores that.
        Try
            ds_Table.Tables("TAP_TmpSummerGarvator").Clear()
        Catch ex As Exception
        End Try
        ' Any existing row for this person on the picked date counts as a duplicate and blocks the
        ' insert.
        sqlStr = "Select TAP_TmpSummerGarvator.* From TAP_TmpSummerGarvator " & _
        " Where TAP_TmpSummerGarvator.PersonID=" & IDEmp & "  and TAP_TmpSummerGarvator.Date_='" & ConvertDate(ccm1.Value.Date) & " '"
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_TmpSummerGarvator", False)
        If ds_Table.Tables("TAP_TmpSummerGarvator").Rows.Count > 0 Then
            MessageBox.Show(TMsg.มีข้อมูลซ้ำ, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            cExecute = New connExecute("")
            cmdsqlStr = " INSERT INTO TAP_TmpSummerGarvator(PersonID,  Date_,oldSummer) " & _
                    "VALUES(?,?,?)"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@p1", "NM", IDEmp)
            cExecute.sqlParameter_Value("@p2", "D", ccm1.Value.Date)
            cExecute.sqlParameter_Value("@p3", "F", T1.Text)
            cExecute.ExecuteNonQuery()
            MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Call LoadTAP_ObmevikHoliday()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = "Delete From TAP_TmpSummerGarvator " & _
            " Where TAP_TmpSummerGarvator.PersonID=" & IDEmp & "  and  (TAP_TmpSummerGarvator.Date_ = '" & ConvertDate(CDate(da_Table.DS_GetColum(Me, ds_Table, "Date_", "TAP_TmpSummerGarvator"))) & "' ) "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            cExecute = Nothing
        End If
        ' The grid reloads even when the user answers No.
        Call LoadTAP_ObmevikHoliday()
    End Sub

    Sub LoadTAP_ObmevikHoliday()

        Try
            ds_Table.Tables("TAP_TmpSummerGarvator").Clear()
        Catch ex As Exception
        End Try
        ' Only the 50 newest rows are loaded, sorted by date descending.
        sqlStr = "Select  top 50 TAP_TmpSummerGarvator.* From TAP_TmpSummerGarvator " & _
        " Where  TAP_TmpSummerGarvator.PersonID=" & IDEmp & "  " & _
        "  Order by TAP_TmpSummerGarvator.Date_ Desc "
        da_OT.GetDataset(ds_Table, sqlStr, "TAP_TmpSummerGarvator", False)
        grd_Detail.SetDataBinding(ds_Table, "TAP_TmpSummerGarvator")
    End Sub
    Private Sub frmOldSummerGarvator_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The date picker starts at today's date.
        ccm1.Value = Now
        Call LoadTAP_ObmevikHoliday()
    End Sub
End Class
