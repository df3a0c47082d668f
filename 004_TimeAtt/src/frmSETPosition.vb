' Loads every PNM_Position row, ordered by PositionCode, into a form-level DataSet that is bound
' to the gexPerson grid, and writes edited rows back on request. The load handler must run first
' so that the table exists. Button1 then commits pending grid edits, checks whether any existing
' row changed, and saves only after the user confirms.
Imports System.Data.SqlClient
Imports Janus.Windows.GridEX
Imports Utility.ModProcess
Imports System.Data
Public Class frmSETPosition
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Commits the grid's in-progress cell edit into the bound table so that the row-state
        ' check below can see it.
        gexPerson.UpdateData()

        Dim dv As New DataView(ds_Table.Tables("PNM_Position"))
        ' ModifiedCurrent counts only edited existing rows. If rows were only added or deleted,
        ' the count stays at zero and the method returns without saving.
        dv.RowStateFilter = DataViewRowState.ModifiedCurrent
        If dv.Count = 0 Then
            Exit Sub
        Else
            If MessageBox.Show(TMsg.คุณต้องการที่จะบันทึกการแก้ไขข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            da_Table.UpdateNoTry(ds_Table, "PNM_Position")
            MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub XpGradientPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles XpGradientPanel1.Paint

    End Sub

    Private Sub frmSETPosition_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sqlStr = " SELECT * FROM       PNM_Position  order by  PositionCode "
        da_Table.GetDataset(ds_Table, sqlStr, "PNM_Position", False)
        gexPerson.SetDataBinding(ds_Table, "PNM_Position")
    End Sub
End Class
