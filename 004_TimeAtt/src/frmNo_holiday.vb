''' <summary>
''' Shows up to 300 TAP_Request_Heat rows for one PersonID and ID_Diligent value, newest Date first,
''' in a grid bound to a DataSet kept by the form. Callers must set both public fields before the
''' form loads, because Load fills the grid from them. New rows are stamped with those values. Save
''' writes grid edits and reloads, while delete writes at once and then moves to the new-record row.
''' </summary>
Public Class frmNo_holiday
    Dim da_Note As New Mydata(adoConn, "", "")
    Dim ds_Note As New DataSet
    Public PersonID As Double = 0
    Public ID_Diligent As Double
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    Public Sub getNoteLeave()

        gexStatus.DataBindings.Clear()
        Try
            ' Clearing the table before refilling stops rows from an earlier load from mixing with
            ' the new ones; on the first call the table does not exist yet and the exception is
            ' ignored.
            ds_Note.Tables("TAP_Request_Heat").Clear()
        Catch ex As Exception

        End Try


        ' With both fields left at 0, the query selects only rows whose Money and PersonID are
        ' both 0.
        sqlStr = "SELECT top 300 TAP_Request_Heat.* FROM  TAP_Request_Heat  Where  Money = " & ID_Diligent & " and  PersonID=" & PersonID & "  order by [Date] Desc  "

        da_Note.GetDataset(ds_Note, sqlStr, "TAP_Request_Heat", False)
        gexStatus.SetDataBinding(ds_Note, "TAP_Request_Heat")

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' UpdateData commits the grid's pending cell edit into the DataSet so the update that
        ' follows includes it.
        gexStatus.UpdateData()
        da_Note.Update(ds_Note, "TAP_Request_Heat")
        getNoteLeave()
        MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK)
    End Sub

    Private Sub frmSetOTbyShift_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        getNoteLeave()

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
            ' The grid's delete permission is switched on only around the Delete call and switched
            ' off again afterwards.
            gexStatus.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.True
            gexStatus.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.True
            gexStatus.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
            gexStatus.Delete()
            gexStatus.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
            gexStatus.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False
            gexStatus.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False

            ' The deletion is written to the database here, without waiting for the Save button.
            da_Note.UpdateNoTry(ds_Note, "TAP_Request_Heat")
            gexStatus.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False
            gexStatus.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
            gexStatus.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
            gexStatus.MoveToNewRecord()

        End If

    End Sub

    Private Sub gexStatus_AddingRecord(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles gexStatus.AddingRecord
        Try
            ' Each added row takes the form's current person and ID_Diligent, so it matches the
            ' getNoteLeave filter and still shows after a reload.
            gexStatus.SetValue("PersonID", PersonID)

            gexStatus.SetValue("Money", ID_Diligent)

            gexStatus.SetValue("LastUpdate", "HR-" & Log_userName)

        Catch ex As Exception

        End Try

    End Sub

End Class
