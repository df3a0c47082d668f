''' <summary>
''' Shows the rows of TMP_LoadFileAuto in a grid, newest first, and lets the user empty that table.
''' LoadData fills a form-level DataSet and rebinds the grid. The Load handler calls LoadData first
''' so that columns exist before they are relabelled for one process type. The delete button calls
''' LoadData again after the truncate is committed, so the grid shows the emptied table.
''' </summary>
Public Class frmCheckLoadFile
    Dim ds_Table As New DataSet
    Dim da_Table As Mydata = New Mydata(adoConn)
    Public Sub LoadData()
        Try
            ' The first call finds no table yet, and the swallowed exception lets one method serve
            ' both the first load and later reloads.
            ds_Table.Tables("TMP_LoadFileAuto").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "select * from TMP_LoadFileAuto order by TimeLoad Desc "
        da_Table.GetDataset(ds_Table, sqlStr, "TMP_LoadFileAuto")
        gexStatus.SetDataBinding(ds_Table, "TMP_LoadFileAuto")
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub frmCheckLoadFile_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadData()
        ' Only the P166_Welbezo process type gets a new title and captions, a wider detail column,
        ' and hidden columns 2 to 4. The column indexes follow the column order returned by select
        ' *.
        If LoginTime.TypeProcess = EmName_VB.P166_Welbezo Then
            Me.Text = "ตรวจสอบการประมวลผลเมื่ออนุมัติใบลา"
            gexStatus.Tables(0).Columns(0).Caption = "วันที่เวลา"
            gexStatus.Tables(0).Columns(1).Caption = "รายละเอียด"
            gexStatus.Tables(0).Columns(1).Width = 300
            gexStatus.Tables(0).Columns(2).Visible = False
            gexStatus.Tables(0).Columns(3).Visible = False
            gexStatus.Tables(0).Columns(4).Visible = False

            ' The old sort keys are cleared first so TimeLoad descending becomes the only grid
            ' sort.
            gexStatus.RootTable.SortKeys.Clear()
            Dim sortCol As New Janus.Windows.GridEX.GridEXSortKey
            sortCol.Column = gexStatus.RootTable.Columns("TimeLoad")
            sortCol.SortOrder = Janus.Windows.GridEX.SortOrder.Descending
            gexStatus.RootTable.SortKeys.Add(sortCol)
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The default button is No, so pressing Enter cancels the delete.
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        Dim f As New frmShowInpout
        f.Text = TMsg.รหัสผ่าน & "......."
        f.lblDefal.Text = TMsg.ป้อนรหัส & "......."
        f.ShowDialog()
        ' The delete goes on only if the typed input equals this fixed value. Closing the dialog
        ' without typing fails the check.
        If f.txtInput.Text <> "<ADMIN_PASSWORD>" Then
            MessageBox.Show("Password ผิดผลาด", TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If
        cExecute = New connExecute
        cExecute.BeginTransaction()
        ' TRUNCATE removes every row in one statement, and the change is committed before LoadData
        ' reloads the grid.
        cmdsqlStr = "truncate table  TMP_LoadFileAuto "
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()
        LoadData()
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
    End Sub
End Class
