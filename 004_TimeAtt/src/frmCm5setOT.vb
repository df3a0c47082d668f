''' <summary>
''' Grid editor for the PNM_Cmb5 table: LoadData fills ds_Table and binds it to grd_Detail, and the
''' save button asks for confirmation, writes the grid's changes back through da_Table, then
''' reloads.
''' </summary>
Public Class frmCm5setOT
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn)


    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Close()
    End Sub
    Public Sub LoadData()
        Try
            ' Clearing before refilling stops rows being appended twice; on first load the table
            ' does not exist yet and the error is ignored.
            ds_Table.Tables("PNM_Cmb5").Clear()
        Catch ex As Exception
        End Try
        sqlStr = " SELECT  *  FROM  PNM_Cmb5   Order by  Cmb5Code "
        da_Table.GetDataset(ds_Table, sqlStr, "PNM_Cmb5")
        grd_Detail.SetDataBinding(ds_Table, "PNM_Cmb5")
    End Sub

    Private Sub frmLevel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadData()
        grd_Detail.Tables(0).Columns("Cmb5NameT").Caption = LoginTime.L_Cmb5
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If MessageBox.Show("คุณต้องการที่จะบันทึกการตั้งค่าใช่หรือไม่", TMsg.คำเตือน, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then Exit Sub
        ' Commits the cell still being edited into ds_Table so that da_Table.Update sends it too.
        grd_Detail.UpdateData()
        da_Table.Update(ds_Table, "PNM_Cmb5")
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.คำเตือน)
        LoadData()
    End Sub
End Class
