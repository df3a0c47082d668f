' Lets the user view and edit the logged-in company's rows of TAP_ShiftOTbyShift in a Janus grid
' bound to one shared dataset. Loading and saving both go through getNoteLeave, which refills the
' table and rebinds the grid. Deleting asks for confirmation, enables deletion just long enough to
' remove the current row, writes the change back, and then moves to the new-record row.
Imports System.Threading.Thread
Imports System.Data.OleDb
Public Class frmSetOTbyShift
    ''' <summary>
    ''' Shared by load, save and delete, so ds_Note keeps one table that is refilled in place.
    ''' </summary>
    Dim da_Note As New Mydata(adoConn, "", "")
    Dim ds_Note As New DataSet
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    Sub getNoteLeave()
        gexStatus.DataBindings.Clear()
        Try
            ' Clearing before the refill stops a reload from appending duplicate rows; on the
            ' first load the table does not exist yet, so the error is ignored.
            ds_Note.Tables("TAP_ShiftOTbyShift").Clear()
        Catch ex As Exception

        End Try
        ' Only the current company's rows are loaded, and its ID is joined straight into the SQL.
        sqlStr = "SELECT TAP_ShiftOTbyShift.* FROM  TAP_ShiftOTbyShift  Where IDCompany=" & LoginTime.ID_Company
        da_Note.GetDataset(ds_Note, sqlStr, "TAP_ShiftOTbyShift", False)
        gexStatus.SetDataBinding(ds_Note, "TAP_ShiftOTbyShift")

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Commits the cell being edited into the dataset, so Update also sends that edit.
        gexStatus.UpdateData()
        da_Note.Update(ds_Note, "TAP_ShiftOTbyShift")
        Call getNoteLeave()
    End Sub

    Private Sub frmSetOTbyShift_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call getNoteLeave()

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If Windows.Forms.MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then

            ' Deleting is allowed only around the Delete call and is turned off before writing
            ' back.
            gexStatus.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.True
            gexStatus.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.True
            gexStatus.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
            gexStatus.Delete()
            gexStatus.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
            gexStatus.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False
            gexStatus.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False
            da_Note.UpdateNoTry(ds_Note, "TAP_ShiftOTbyShift")

            gexStatus.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False
            gexStatus.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
            gexStatus.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
            gexStatus.MoveToNewRecord()
        End If

    End Sub

    Private Sub gexStatus_AddingRecord(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles gexStatus.AddingRecord
        ' New rows get the current company ID, so they match the load filter after reloading.
        gexStatus.SetValue("IDcompany", LoginTime.ID_Company)
    End Sub
End Class
