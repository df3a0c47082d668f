''' <summary>
''' Loads every PNM_Position row ordered by PositionCode into ds_Table on form load, binds it to
''' gexPerson for editing, and on Button1 writes the dataset's changes back after a Yes
''' confirmation; Button3 closes the form.
''' </summary>
Public Class frmSETPositionTelmezo

    Private ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click


        ' Called before counting modified rows so that an edit still open in the grid is counted.
        gexPerson.UpdateData()


        Dim dv_Table As DataView = New DataView(ds_Table.Tables("PNM_Position"))
        dv_Table.RowStateFilter = DataViewRowState.ModifiedCurrent

        ' Only ModifiedCurrent rows count, so with no edits, or only added or deleted rows,
        ' nothing is saved and no prompt appears.
        If dv_Table.Count = 0 Then Exit Sub

        ' Button2 (No) is the default, so pressing Enter cancels the save.
        If MessageBox.Show(TMsg.คุณต้องการที่จะบันทึกการแก้ไขข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Stop, System.Windows.Forms.MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then Exit Sub

        da_Table.UpdateNoTry(ds_Table, "PNM_Position")
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub XpGradientPanel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles XpGradientPanel1.Paint

    End Sub

    Private Sub frmSETPosition_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        sqlStr = " SELECT * FROM       PNM_Position  order by  PositionCode "
        ' The table name PNM_Position must match the one used by the binding and the save.
        da_Table.GetDataset(ds_Table, sqlStr, "PNM_Position", False)
        gexPerson.SetDataBinding(ds_Table, "PNM_Position")
    End Sub
End Class
