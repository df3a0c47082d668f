' Maintains a grid of TAM_ConfigBonusBrilanix rows filtered to LeaveType '00' and ordered by Ord.
' On load, the form sets its caption from LoginTime.TypeProcess, fills the shared DataSet through
' LoadData and binds GridEX1. Save runs from Button3 or from Enter in the grid: it flushes grid
' edits, logs old and new text for modified rows, writes the table back and reloads it. Button1
' logs the current row, briefly enables deletion, removes the row and writes the change at once.
Imports System.Data.SqlClient
Imports Utility.ModProcess
Imports System.ComponentModel
Imports System.Data
Imports Janus.Windows.GridEX

''' <summary>
''' Edits the TAM_ConfigBonusBrilanix rows whose LeaveType is '00' and logs each change through
''' UpdateLogfile.
''' </summary>
Public Class frmSetOT
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim i As Integer
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Call Save()
        Me.Close()
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim da_Delete As New Mydata(adoConn, "", "")
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
            ' Deleting is enabled only around the Delete call and switched off again afterwards,
            ' so the grid refuses deletions outside this confirmed path.
            GridEX1.RootTable.AllowDelete = InheritableBoolean.True
            GridEX1.AllowDelete = InheritableBoolean.True
            GridEX1.RootTable.AllowDelete = InheritableBoolean.True
            GridEX1.AllowAddNew = InheritableBoolean.True
            GridEX1.RootTable.AllowAddNew = InheritableBoolean.True
            ' A deletion has no old text to record.
            Old_DaTA = ""
            ' Read before Delete, while GetValue still returns the row being removed. For example,
            ' Ord 1, BFrom 0, BTo 5 and BRate 1.5 give the label followed by 1[0-5=1.5].
            New_DaTA = "ลำดับ " & GridEX1.GetValue("Ord") & "[" & GridEX1.GetValue("BFrom") & "-" & GridEX1.GetValue("BTo") & "=" & GridEX1.GetValue("BRate") & "]"
            UpdateLogfile("ลบข้อมูล การตั้งค่าเบี้ยเลี้ยงหัวหน้างาน", Old_DaTA, New_DaTA, "")
            GridEX1.Delete()
            GridEX1.AllowDelete = InheritableBoolean.False
            GridEX1.RootTable.AllowDelete = InheritableBoolean.False
            ' Writes the deletion to the database immediately instead of waiting for Save.
            da_Table.UpdateNoTry(ds_Table, "TAM_ConfigBonusBrilanix")
            GridEX1.RootTable.AllowDelete = InheritableBoolean.False
        End If
    End Sub

    Sub frmSetOT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If LoginTime.TypeProcess = EmName_VB.P166_Welbezo Then
            Me.Text = "ตั้งค่า โอทีเหมาจ่าย  เฉพาะรายเดือน "
        End If
        If LoginTime.TypeProcess = 213 Then
            Me.Text = "ตั้งค่าเงินวันอาทิตย์ "
            Me.GridEX1.Tables(0).Columns("BRate").Caption = "อัตราการจ่าย (เท่า)"
        End If
        Call LoadData()
        Call SetDataBindings()

    End Sub
    Sub LoadData()
        Try
            ' Empties the table before refilling it so that a reload does not add rows onto the
            ' old contents. On the first load the table does not exist yet, and the empty Catch
            ' absorbs that error.
            ds_Table.Tables("TAM_ConfigBonusBrilanix").Clear()
        Catch ex As Exception
        End Try
        ' Only LeaveType '00' rows are loaded, which is why AddingRecord stamps new rows with that
        ' value.
        sqlStr = "select * from TAM_ConfigBonusBrilanix where  LeaveType  = '00'  Order By Ord "
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_ConfigBonusBrilanix", False)
    End Sub

    Sub SetDataBindings()
        GridEX1.SetDataBinding(ds_Table, "TAM_ConfigBonusBrilanix")
    End Sub
    Sub Save()
        GridEX1.UpdateData()
        ' Only modified rows are logged. Added or deleted rows are still written by Update below
        ' but get no log text here.
        Dim dv As New DataView(ds_Table.Tables("TAM_ConfigBonusBrilanix"))
        dv.RowStateFilter = DataViewRowState.ModifiedCurrent
        If dv.Count > 0 Then
            Old_DaTA = ""
            New_DaTA = ""
            For i = 0 To dv.Count - 1
                ' Each modified row appends one segment, built from the Original version for the
                ' old text and the Current version for the new. Appending "" turns DBNull into an
                ' empty string, for which Val returns 0. For example, changing BTo from 5 to 8
                ' gives 1[0-5=2] against 1[0-8=2].
                Old_DaTA = Old_DaTA & " ลำดับ " & Val(dv(i).Row("Ord", DataRowVersion.Original) & "") & "[" & Val(dv(i).Row("BFrom", DataRowVersion.Original) & "") & "-" & Val(dv(i).Row("BTo", DataRowVersion.Original) & "") & "=" & Val(dv(i).Row("BRate", DataRowVersion.Original) & "") & "]"
                New_DaTA = New_DaTA & " ลำดับ " & Val(dv(i).Row("Ord") & "") & "[" & Val(dv(i).Row("BFrom") & "") & "-" & Val(dv(i).Row("BTo") & "") & "=" & Val(dv(i).Row("BRate") & "") & "]"
            Next
            UpdateLogfile("แก้ไขข้อมูล การตั้งค่าเบี้ยเลี้ยงหัวหน้างาน", Old_DaTA, New_DaTA, "")
        End If
        ' Update runs even when no row was modified. LoadData then re-reads the table so the grid
        ' shows the stored rows in Ord order.
        da_Table.Update(ds_Table, "TAM_ConfigBonusBrilanix")
        Call LoadData()
        GridEX1.MoveFirst()
    End Sub

    Private Sub GridEX1_AddingRecord(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles GridEX1.AddingRecord
        ' Without this stamp, a new row would fail the LeaveType filter in LoadData and would not
        ' reappear after a reload.
        GridEX1.SetValue("LeaveType", "00")
    End Sub

    Private Sub GridEX1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridEX1.KeyUp
        ' Pressing Enter in the grid saves and reloads, so each committed edit is written straight
        ' away. KeyValue 13 is the Enter key code.
        If e.KeyCode = Keys.Enter Or e.KeyValue = 13 Then
            Call Save()
        End If
    End Sub
End Class
