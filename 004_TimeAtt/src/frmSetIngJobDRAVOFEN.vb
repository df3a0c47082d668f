' The form edits the TAM_Job_DRAVOFEN table through the Janus grid gexStatus, which is bound to
' the "LoadTAM_Job" table in ds_Table. On load, the field adapter da_Table fills that table, and
' the Enter key later writes it back through the same adapter. Button2 opens a new grid row.
' Button1 loads TAP_Job_DRAVOFEN into the same dataset before it deletes anything. After both
' saving and deleting, the grid is reloaded from the database.
Imports Microsoft.VisualBasic
Imports System.Data.SqlClient

''' <summary>
''' Lists the TAM_Job_DRAVOFEN codes in the grid, adds new codes, saves them on Enter, and deletes a code
''' only when no TAP_Job_DRAVOFEN row uses it.
''' </summary>
Public Class frmSetIngJobDRAVOFEN
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim da_TableTmp As New Mydata(adoConn, "", "")
    Private Sub frmNumberMachine_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadTAM_Job()
        SetDataBindings()
    End Sub

#Region "Procedure"
    Sub LoadTAM_Job()
        Try
            ' On the first load this table does not exist yet, so the error is swallowed; on later
            ' loads it is emptied so the fill does not append duplicate rows.
            ds_Table.Tables("LoadTAM_Job").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = "select * from TAM_Job_DRAVOFEN"
        da_Table.GetDataset(ds_Table, sqlStr, "LoadTAM_Job", False)
    End Sub
    Sub SetDataBindings()
        gexStatus.SetDataBinding(ds_Table, "LoadTAM_Job")

    End Sub

#End Region

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.gexStatus.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
        Me.gexStatus.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
        Me.gexStatus.MoveToNewRecord()
        ' Focus goes to the second column (index 1) of the new row.
        Me.gexStatus.CurrentColumn = gexStatus.RootTable.Columns(1)
        Me.gexStatus.Focus()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
            ' This local adapter hides the field, so the field adapter stays tied to the
            ' TAM_Job_DRAVOFEN load that the KeyUp Update relies on.
            Dim da_Table As New Mydata(adoConn, "", "")
            ' The (-1) bounds make zero-length arrays, so the Length tests further down are valid
            ' even if the loop never assigns them.
            Dim dr1(-1), dr2(-1), dr3(-1) As DataRow
            Dim i As Integer
            Try
                ds_Table.Tables("LoadTAP_Job_DRAVOFEN").Clear()
            Catch ex As Exception
            End Try
            sqlStr = "select * from TAP_Job_DRAVOFEN"
            da_Table.GetDataset(ds_Table, sqlStr, "LoadTAP_Job_DRAVOFEN", False)
            ' Every pass runs the same three filters, so the result is the same as one pass; with
            ' no TAP rows the loop never runs and the delete is allowed.
            For i = 0 To ds_Table.Tables("LoadTAP_Job_DRAVOFEN").Rows.Count - 1
                ' Single quotes are doubled so a code such as O'K gives Job1_Code='O''K' in the
                ' filter expression.
                dr1 = ds_Table.Tables("LoadTAP_Job_DRAVOFEN").Select("Job1_Code='" & Convert.ToString(gexStatus.GetValue("JobCode")).Replace("'", "''") & "'")
                dr2 = ds_Table.Tables("LoadTAP_Job_DRAVOFEN").Select("Job2_Code='" & Convert.ToString(gexStatus.GetValue("JobCode")).Replace("'", "''") & "'")
                dr3 = ds_Table.Tables("LoadTAP_Job_DRAVOFEN").Select("Job3_Code='" & Convert.ToString(gexStatus.GetValue("JobCode")).Replace("'", "''") & "'")
            Next
            If dr1.Length = 0 And dr2.Length = 0 And dr3.Length = 0 Then
                cExecute = New connExecute("")
                ' The connExecute calls run in this order, and the delete is committed before the
                ' message and the reload.
                cExecute.BeginTransaction()

                cmdsqlStr = "Delete From TAM_Job_DRAVOFEN  Where JobCode ='" & Convert.ToString(gexStatus.GetValue("JobCode")).Replace("'", "''") & "' "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
                cExecute = Nothing

                MessageBox.Show(TMsg.ลบข้อมูลเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("มีการใช้ข้อมูลอยู่  ไม่สามารถลบได้", TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ' The grid is reloaded whether or not the delete happened.
            Call LoadTAM_Job()
        End If
    End Sub

    Private Sub gexStatus_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gexStatus.KeyUp
        ' Keys.Enter has the key value 13, so either test catches Enter.
        If e.KeyCode = Keys.Enter Or e.KeyValue = 13 Then
            ' Pushes the pending grid edit into the DataTable first; otherwise Update would not
            ' see the edited or new row.
            Me.gexStatus.UpdateData()
            da_Table.Update(ds_Table, "LoadTAM_Job")
            Me.BindingContext(ds_Table).EndCurrentEdit()
            ' New-row entry stays off until Button2 is pressed again.
            Me.gexStatus.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
            Me.gexStatus.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
            LoadTAM_Job()
            gexStatus.MoveFirst()
        End If
    End Sub

    Private Sub gexStatus_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gexStatus.FormattingRow
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

End Class
