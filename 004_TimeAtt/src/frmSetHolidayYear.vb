''' <summary>
''' Lets the user edit TAM_HoliDayYear_Emp records in a grid, then save or delete them. Loading sets
''' the captions, fills the HDEmp table through da_Table and binds the grid to it. Save and Delete
''' both write that table back through da_Table, so it must be loaded and bound first.
''' </summary>
Public Class frmSetHolidayYear
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")

    Sub Lang_()
        ' Only "E" replaces the captions; any other value keeps the designer's text.
        If Lang = "E" Then
            Button1.Text = "Save"
            Button3.Text = "Delete"
            Button2.Text = "Close"
            gexStatus.Tables(0).Columns(0).Caption = "Holiday remark"
            Text = "Setting Holiday"
        End If
    End Sub

    Sub LHD()
        Try
            ' On the first call HDEmp does not exist yet, so this throws and the empty Catch skips
            ' it; later calls clear the old rows before reloading.
            ds_Table.Tables("HDEmp").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT TAM_HoliDayYear_Emp.* FROM " & _
           " TAM_HoliDayYear_Emp "
        da_Table.GetDataset(ds_Table, sqlStr, "HDEmp", False)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmSetHolidayYear_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Lang_()
        LHD()
        gexStatus.SetDataBinding(ds_Table, "HDEmp")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Commits the grid's pending edit to the bound row so the save includes it.
        gexStatus.UpdateData()
        da_Table.Update(ds_Table, "HDEmp")
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
            ' Deleting is otherwise off, so it is enabled just for this delete and turned off
            ' again before saving.
            gexStatus.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.True
            gexStatus.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.True
            gexStatus.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
            gexStatus.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
            gexStatus.Delete()
            ' Adding rows stays on after this, as the designer enabled it.
            gexStatus.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
            gexStatus.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
            gexStatus.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False
            gexStatus.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False
            da_Table.UpdateNoTry(ds_Table, "HDEmp")
            gexStatus.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False
        End If
    End Sub

End Class
