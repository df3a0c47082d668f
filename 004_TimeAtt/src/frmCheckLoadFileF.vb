' Shows the TMP_LoadFileAuto table in the gexStatus grid, newest rows first, and lets the user
' empty that table. LoadData fills the grid when the form loads and again after each truncate, so
' the grid always reflects the table's current contents. Selecting a row copies its Memo_ value
' into TextBox1.
Imports System.Data.SqlClient
Public Class frmCheckLoadFileF

    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Sub LoadData()
        Try
            ' On the first load the table is not yet in the DataSet, so Tables returns Nothing and
            ' the exception is swallowed; later calls clear the old rows before the refill.
            ds_Table.Tables("TMP_LoadFileAuto").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "select * from TMP_LoadFileAuto order by TimeLoad Desc "
        da_Table.GetDataset(ds_Table, sqlStr, "TMP_LoadFileAuto", False)
        gexStatus.SetDataBinding(ds_Table, "TMP_LoadFileAuto")

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub frmCheckLoadFileF_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadData()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The second button (No) is the default, so pressing Enter does not start the delete.
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
        Dim frmshowinpout As New frmShowInpout
        frmshowinpout.Text = TMsg.รหัสผ่าน & "......."
        frmshowinpout.lblDefal.Text = TMsg.ป้อนรหัส & "......."
        frmshowinpout.ShowDialog()
        ' Any entry other than the fixed string ends the handler before the table is touched.
        If frmshowinpout.txtInput.Text <> "ADMIN_PASSWORD_PLACEHOLDER" Then MessageBox.Show("Password ผิดผลาด", TMsg.ข้อความ, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information) : Exit Sub
        cExecute = New connExecute("")
        cExecute.BeginTransaction()
        cmdsqlStr = "truncate table  TMP_LoadFileAuto "
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()
        ' Reloads so the grid shows the now-empty table.
        LoadData()
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
    End Sub

    Private Sub gexStatus_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gexStatus.FormattingRow
    End Sub

    Private Sub gexStatus_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gexStatus.SelectionChanged
        Try
            ' Any error reading the cell is ignored, leaving TextBox1 with its previous text.
            TextBox1.Text = Convert.ToString(gexStatus.GetValue("Memo_"))
        Catch ex As Exception
        End Try
    End Sub
End Class
