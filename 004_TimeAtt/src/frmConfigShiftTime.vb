Public Class frmConfigShiftTime
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim da_ As New Mydata(adoConn, "", "")
    Dim CkAED As String
    Public _Case As Integer
    Dim LoadTableMaster As New ConnLoadTableMaster
    Dim sql As String
    Dim msg As New Msg

    Private Sub frmConfigShiftTime_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Type process 29 relabels the form for the 3G2S allowance; every other type hides the
        ' 3G2S column instead.
        If LoginTime.TypeProcess = 29 Then
            Me.Text = "ตั้งค่ากะที่ได้เงินพิเศษ(ค่า 3G2S)"
            Label1.Text = "ระบุรหัสกะงานกลางวันที่ได้เงินพิเศษ(ค่า 3G2S)"
        Else
            gexPerson.Tables(0).Columns("3G2S").Visible = False
        End If

        GetData()
    End Sub
    Sub GetData()
        sql = "select * from TAM_ShiftTimeDay Order by Shift_Code"

        ' On the first load the table is not in the dataset yet, so Clear fails and the error is
        ' ignored; on later loads this keeps reloaded rows from piling up.
        Try
            ds_Table.Tables("ShiftTimeDay").Clear()
        Catch ex As Exception

        End Try
        da_Table.GetDataset(ds_Table, sql, "ShiftTimeDay", False)
        gexPerson.SetDataBinding(ds_Table, "ShiftTimeDay")
    End Sub

    Sub UpdateData()
        Try
            ' Push the grid's pending edit into the dataset first, or the adapter update would not
            ' see it.
            gexPerson.UpdateData()
            da_Table.Update(ds_Table, "ShiftTimeDay")
            MessageBox.Show(msg.บันทึกเสร็จเรียบร้อย)
        Catch ex As Exception
            MessageBox.Show(msg.ไม่สามารถบันทึกได้)
        End Try
        ' Reloading after success or failure makes the grid show what the database holds.
        GetData()
    End Sub
    ''' <summary>
    ''' Each edited or added row is saved at once.
    ''' </summary>
    Private Sub gexPerson_RecordUpdated(ByVal sender As Object, ByVal e As System.EventArgs) Handles gexPerson.RecordUpdated
        UpdateData()
    End Sub

    Private Sub gexPerson_RecordAdded(ByVal sender As Object, ByVal e As System.EventArgs) Handles gexPerson.RecordAdded
        UpdateData()
    End Sub

    Sub DelRec()

        ' Deletion is switched on here just before removing the current row.
        gexPerson.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.True
        gexPerson.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.True

        gexPerson.Delete()
        gexPerson.UpdateData()
        ' Closes the pending edit so the deletion is in the dataset before UpdateData writes it.
        BindingContext(ds_Table, "ShiftTimeDay").EndCurrentEdit()

        UpdateData()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        DelRec()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

End Class
