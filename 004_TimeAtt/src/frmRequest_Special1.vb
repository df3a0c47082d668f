' Lists the 300 most recent TAP_Request_Heat rows for one person in a GridEX and saves edits,
' additions and deletions back through da_Note. PersonID must be set before the form loads,
' because Load runs the query with it.
Imports System.Data.SqlClient

Public Class frmRequest_Special1
    Dim da_Note As New Mydata(adoConn)
    Dim ds_Note As New DataSet
    ''' <summary>
    ''' The value is put straight into the query and stamped onto new rows. It decides whose
    ''' requests are shown and created.
    ''' </summary>
    Public PersonID As Double

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    Public Sub getNoteLeave()
        ' Bindings are dropped before the table is cleared and refilled. They are then bound again
        ' to the fresh rows.
        gexStatus.DataBindings.Clear()
        Try
            ds_Note.Tables("TAP_Request_Heat").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT top 300 TAP_Request_Heat.* FROM  TAP_Request_Heat  Where  PersonID=" & PersonID & "  order by [Date] Desc  "
        da_Note.GetDataset(ds_Note, sqlStr, "TAP_Request_Heat")
        gexStatus.SetDataBinding(ds_Note, "TAP_Request_Heat")
    End Sub


    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Commits the row still being edited in the grid into the DataSet. Without this step, that
        ' edit would not reach Update.
        gexStatus.UpdateData()
        da_Note.Update(ds_Note, "TAP_Request_Heat")
        getNoteLeave()
        MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK)
    End Sub


    Private Sub frmSetOTbyShift_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        getNoteLeave()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
            ' Deleting is switched on only for this confirmed call and switched off again
            ' afterwards.
            gexStatus.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.True
            gexStatus.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.True
            gexStatus.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
            gexStatus.Delete()
            gexStatus.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
            gexStatus.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False
            gexStatus.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False
            da_Note.UpdateNoTry(ds_Note, "TAP_Request_Heat")
            gexStatus.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False
            gexStatus.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
            gexStatus.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
            gexStatus.MoveToNewRecord()
        End If
    End Sub

    Private Sub gexStatus_AddingRecord(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles gexStatus.AddingRecord
        Try
            ' Stamps each new row with its person and the HR user name. Any failure here is
            ' silently ignored.
            gexStatus.SetValue("PersonID", PersonID)
            gexStatus.SetValue("LastUpdate", "HR-" + Log_userName)
        Catch ex As Exception
        End Try

    End Sub
End Class
