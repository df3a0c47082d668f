' Shows every DRAVADEX_Level row, ordered by LevelCode, in a grid bound to a form-level DataSet,
' and saves grid edits back after the user confirms. LoadData fills the grid on form load, and the
' save button writes the DataSet back through da_Table.
Imports System.Data.SqlClient
Imports Janus.Windows.GridEX

Public Class frmLevel
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(ModulClass.adoConn, "", "")

    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Close()
    End Sub

    Sub LoadData()
        Try
            ' On first load the table is not yet in the DataSet, so Clear fails and the empty
            ' Catch ignores it.
            ds_Table.Tables("DRAVADEX_Level").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "Select * From  DRAVADEX_Level   Order by LevelCode "
        da_Table.GetDataset(ds_Table, sqlStr, "DRAVADEX_Level", False)
        grd_Detail.SetDataBinding(ds_Table, "DRAVADEX_Level")
    End Sub

    Private Sub frmLevel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadData()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Result As Integer
        Result = MessageBox.Show("คุณต้องการที่จะบันทึกการตั้งค่้าใช่หรือไม่", TMsg.คำเตือน, MessageBoxButtons.YesNo)
        If Result = DialogResult.No Then Exit Sub
        ' Commits the row still being edited in the grid into the DataSet, so the Update below
        ' sees it.
        grd_Detail.UpdateData()
        da_Table.Update(ds_Table, "DRAVADEX_Level")
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.คำเตือน)

    End Sub
End Class
