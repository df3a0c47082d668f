''' <summary>
''' Shows, edits, adds and deletes the TAP_Request_Special rows of the person in PersonID through
''' the gexStatus grid. getNoteLeave reloads up to 300 rows with StatusDel 0 into ds_Note, newest
''' Work_ first, and rebinds the grid; it runs on load and after each save. Saving and deleting
''' write ds_Note changes back through da_Note. PersonID must be set before the form loads, since
''' both the query and new rows use it.
''' </summary>
Public Class frmRequest_Special
    Dim da_Note As New Mydata(adoConn, "", "")
    Dim ds_Note As New DataSet
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    Public PersonID As Double
    Public Sub getNoteLeave()
        gexStatus.DataBindings.Clear()
        Try
            ' On the first load the table is not yet in ds_Note, so this call fails and the Catch
            ' lets loading go on.
            ds_Note.Tables("TAP_Request_Special").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT top 300 TAP_Request_Special.* FROM  TAP_Request_Special  Where StatusDel=0 and PersonID=" & PersonID & "  order by Work_ Desc  "
        da_Note.GetDataset(ds_Note, sqlStr, "TAP_Request_Special", False)
        gexStatus.SetDataBinding(ds_Note, "TAP_Request_Special")
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Commits the grid's pending edit into ds_Note so that Update sees it.
        gexStatus.UpdateData()
        da_Note.Update(ds_Note, "TAP_Request_Special")

        getNoteLeave()
        MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK)
    End Sub

    Private Sub frmRequest_Special_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        getNoteLeave()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
            ' Delete rights are opened only for this one Delete call and closed again, so rows
            ' cannot be deleted straight from the grid.
            gexStatus.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.True
            gexStatus.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.True
            gexStatus.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
            gexStatus.Delete()
            gexStatus.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
            gexStatus.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False
            gexStatus.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False
            ' Writes the deletion to the database at once, not at the next save.
            da_Note.UpdateNoTry(ds_Note, "TAP_Request_Special")
            gexStatus.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False
            gexStatus.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
            gexStatus.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
            gexStatus.MoveToNewRecord()
        End If
    End Sub

    Private Sub gexStatus_AddingRecord(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles gexStatus.AddingRecord
        Try
            gexStatus.SetValue("PersonID", PersonID)
            gexStatus.SetValue("StatusDel", 0)
            gexStatus.SetValue("Status", "A")

            ' Only indices 1 to 3 are used: a working value, then the built start and the built
            ' end.
            Dim sDate(3) As Date
            sDate(1) = gexStatus.GetValue("Work_")
            sDate(2) = sDate(1)

            sDate(3) = sDate(1)
            sDate(1) = gexStatus.GetValue("S_Date")
            ' Adds the hours and minutes of S_Date and E_Date to Work_. For example, a start of
            ' 22:00 and an end of 06:00 on the same day put the end before the start, so the end
            ' moves to 06:00 the next day.
            sDate(2) = sDate(2).AddHours(sDate(1).Hour).AddMinutes(sDate(1).Minute)
            sDate(1) = gexStatus.GetValue("E_Date")
            sDate(3) = sDate(3).AddHours(sDate(1).Hour).AddMinutes(sDate(1).Minute)
            gexStatus.SetValue("S_Date", sDate(2))
            If sDate(2) > sDate(3) Then
                sDate(3) = sDate(3).AddDays(1)
            End If
            gexStatus.SetValue("E_Date", sDate(3))

        Catch ex As Exception

        End Try

    End Sub
End Class
