Imports System.Data.SqlClient

''' <summary>
''' One card's food-card punches (TAP_TimeInOut_Food), the ones the day processing reads for the
''' food count: the latest 50 are listed, a punch can be added by hand or deleted.
''' </summary>
Public Class frmUsedFoodAldanix
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")

    Public ID_Card As String

    Private Sub frmUsedFoodAldanix_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ccbTime.Value = Now
        LoadData()
        gexStatus.SetDataBinding(ds_Table, "TAP_TimeInOut_Food")
    End Sub

    Public Sub LoadData()
        If ds_Table.Tables.Contains("TAP_TimeInOut_Food") Then
            ds_Table.Tables("TAP_TimeInOut_Food").Clear()
        Else
            ' An empty select gives the table its columns and key, and is the select the save writes back through.
            da_Table.GetDataset(ds_Table, "select * from TAP_TimeInOut_Food where 1 = 0", "TAP_TimeInOut_Food")
        End If
        ds_Table.Tables("TAP_TimeInOut_Food").Merge(da_Table.GetDataTable("select top 50 * from TAP_TimeInOut_Food where ID_Card = @card and StatusDel = 0 order by DateInOut desc", _
            "TAP_TimeInOut_Food", New SqlParameter() {New SqlParameter("@card", ID_Card & "")}))
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim dr As DataRow = ds_Table.Tables("TAP_TimeInOut_Food").NewRow()
        dr("ID_Card") = ID_Card
        dr("DateInOut") = ccbTime.Value
        dr("DateI") = ccbTime.Value.Date
        dr("StatusDel") = False
        ' UserChange holds "user,timestamp" like the time-card punches.
        dr("UserChange") = LoginTime.L_User & "," & Now
        ds_Table.Tables("TAP_TimeInOut_Food").Rows.Add(dr)
        Save()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If gexStatus.GetRow() Is Nothing Then Exit Sub
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.No Then Exit Sub
        CType(gexStatus.GetRow().DataRow, DataRowView).Row.Delete()
        Save()
    End Sub

    Private Sub Save()
        If da_Table.Update(ds_Table, "TAP_TimeInOut_Food") Then
            MessageBox.Show(TMsg.ไม่สามารถบันทึกได้, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        LoadData()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
End Class
