' Lists the rows of TAM_GroupSick1 in grid G1 and maintains them: it adds rows from an input
' panel, deletes rows that no TAP_LeaveForm row references, and saves edits made in the grid.
' ds_Table is shared by every handler. It holds "TAM_GroupSick1", which is bound to G1, and "ck",
' which tests whether a row is in use. LoadG1 fills the bound table, and CkloadData then reads it,
' so LoadG1 must run first.
Imports Janus.Windows.GridEX
Public Class frmGroupSickListNA
    Dim ds_Table As New DataSet
    Dim da_G1 As New Mydata(adoConn, "", "")
    Dim da_G3 As New Mydata(adoConn, "", "")
    Dim da_GExport As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Set by CkloadData to the selected row's TAM_GroupSick1ID, or 0 when the table is empty.
    ''' </summary>
    Dim tmpID As Double
    Private Sub frmGroupSickListNA_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' If the pending grid edit cannot be committed, the close is cancelled and the form stays
        ' open.
        If G1.UpdateData = False Then
            e.Cancel = True
            Return
        End If
    End Sub
    Private Sub frmGroupSickListNA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim fc As GridEXFormatCondition
        ' Rows whose Status is True are painted red. These rows are filtered out unless CheckBox1
        ' is checked.
        fc = New GridEXFormatCondition(G1.RootTable.Columns("Status"), ConditionOperator.Equal, True)
        fc.FormatStyle.BackColor = Color.FromArgb(255, 50, 50)
        G1.RootTable.FormatConditions.Add(fc)
        LoadG1()
        CkloadData()
    End Sub
    Private Sub LoadG1()
        Try
            ' On the first load the table does not exist yet, so Clear throws and the exception is
            ' ignored. Later loads drop the old rows before refilling.
            ds_Table.Tables("TAM_GroupSick1").Clear()
        Catch ex As Exception

        End Try
        ' When checked, every row is shown. When unchecked, only rows with Status 0 or NULL are
        ' shown.
        If CheckBox1.Checked = True Then
            sqlStr = " SELECT  * From TAM_GroupSick1 order by Name_ "
        Else
            sqlStr = " SELECT  * From TAM_GroupSick1  WHERE (Status = 0) OR  (Status IS NULL) order by Name_  "
        End If
        da_G1.GetDataset(ds_Table, sqlStr, "TAM_GroupSick1", False)
        G1.SetDataBinding(ds_Table, "TAM_GroupSick1")
    End Sub
    Private Sub G1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles G1.SelectionChanged
        CkloadData()
    End Sub
    Private Sub CkloadData()
        If ds_Table.Tables("TAM_GroupSick1").Rows.Count > 0 Then
            tmpID = da_G1.DS_GetColum(Me, ds_Table, "TAM_GroupSick1ID", "TAM_GroupSick1")
        Else
            tmpID = 0
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Opens the add panel with empty inputs and hides Button1 and Button2 until Button5 or
        ' Button6 restores them.
        TextBox1.Text = ""
        TextBox2.Text = ""
        GroupBox2.Visible = True
        GroupBox1.Visible = True
        Button1.Visible = False
        Button2.Visible = False

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Code and name are both required, and text that is only whitespace counts as empty.
        If TextBox1.Text.Trim = "" Then
            MessageBox.Show("ข้อมูลไม่ครบ", TMsg.คำเตือน)
            Exit Sub
        End If
        If TextBox2.Text.Trim = "" Then
            MessageBox.Show("ข้อมูลไม่ครบ", TMsg.คำเตือน)
            Exit Sub
        End If
        cExecute = New connExecute("")
        ' Single quotes are doubled, so O'Neil is written as O''Neil inside the SQL literal. New
        ' rows start with Status 0, so they appear under either filter.
        cmdsqlStr = "insert into  TAM_GroupSick1(Code_,Name_,Status) values('" & Replace(TextBox1.Text, "'", "''") & "','" & Replace(TextBox2.Text, "'", "''") & "',0)"
        With cExecute
            .sqlStr = cmdsqlStr
            .cmdConnection()
            .ExecuteNonQuery()
        End With
        LoadG1()
        GroupBox2.Visible = False
        GroupBox1.Visible = False
        Button1.Visible = True
        Button2.Visible = True

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        GroupBox1.Visible = False
        GroupBox2.Visible = False
        Button1.Visible = True
        Button2.Visible = True

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim ex As Exception
        ' Appending "" turns a missing value in column 0 into "", which means no row is selected.
        Dim tmpValue As String = G1.GetValue(0) & ""
        If tmpValue.Trim = "" Then
            MsgBox("กรุณาเลือกข้อมูลก่อน", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Try
            ds_Table.Tables("ck").Clear()
        Catch ex
        End Try
        ' Any TAP_LeaveForm row that references this ID blocks the delete, and "top 1" is enough
        ' to prove such a row exists.
        sqlStr = " SELECT top 1 * From TAP_LeaveForm Where TAM_GroupSick1id=" & G1.GetValue("TAM_GroupSick1id")
        da_G3.GetDataset(ds_Table, sqlStr, "ck", False)
        If ds_Table.Tables("ck").Rows.Count > 0 Then
            MessageBox.Show(TMsg.ไม่สามารถลบได้ & "มีการใช้งานข้อมูล", TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If MessageBox.Show(tmpValue & " " & TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
            Try
                cExecute = New connExecute("")
                ' On failure the delete is rolled back and the handler exits before reloading, so
                ' the grid keeps its current rows.
                cExecute.BeginTransaction()
                cmdsqlStr = "delete TAM_GroupSick1 where TAM_GroupSick1id=" & G1.GetValue("TAM_GroupSick1id")
                With cExecute
                    .sqlStr = cmdsqlStr
                    .cmdConnection()
                    .Transaction()
                    .ExecuteNonQuery()
                    .Commit()
                End With
            Catch ex
                cExecute.Rollback()
                MsgBox("Error : " & ex.Message, MsgBoxStyle.Exclamation)
                Exit Sub
            End Try
            ' After the reload, CkloadData moves tmpID to whichever row is now selected.
            LoadG1()
            CkloadData()
            MsgBox(TMsg.ลบข้อมูลเสร็จเรียบร้อย, MsgBoxStyle.Information)
        End If

    End Sub
    Private Sub G1_UpdatingRecord(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles G1.UpdatingRecord
        ' Columns 0 and 1 are read by position and must not be blank. Cancelling keeps the edit
        ' open in the grid.
        If (G1.GetValue(0) & "").Trim = "" Then
            e.Cancel = True
            MessageBox.Show("รหัส ห้ามว่าง", "Cyber Time", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If (G1.GetValue(1) & "").Trim = "" Then
            e.Cancel = True
            MessageBox.Show("ชื่อ ห้ามว่าง", "Cyber Time", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

    End Sub
    Private Sub G1_RecordUpdated(ByVal sender As Object, ByVal e As EventArgs) Handles G1.RecordUpdated
        ' Only rows in the Modified state are sent, as a copy renamed "update" in its own DataSet.
        ' Rows added or deleted in the grid are not saved here.
        Dim dt As DataTable = ds_Table.Tables("TAM_GroupSick1").GetChanges(DataRowState.Modified)
        If dt Is Nothing Then Exit Sub
        dt.TableName = "update"
        Dim ds As New DataSet
        ds.Tables.Add(dt)
        Try
            da_G1.UpdateNoTry(ds, "update")
            ' After a successful save, the source rows are accepted so the next RecordUpdated does
            ' not send them again. If the save fails, they stay modified and are sent again with
            ' the next edit.
            Dim changedRows() As DataRow = ds_Table.Tables("TAM_GroupSick1").Select("", "", DataViewRowState.ModifiedCurrent)
            For Each CR As DataRow In changedRows
                CR.AcceptChanges()
            Next
        Catch ex As Exception
            MsgBox("Error : " & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Me.Close()

    End Sub


    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Reloads the grid so the Status filter follows the checkbox.
        LoadG1()

    End Sub

End Class
