''' <summary>
''' A form that loads every row of the TaM_Leave table into an editable grid and hands the edits
''' back to the database when it closes. On load it sets the main window caption, then loaddata
''' fills ds_table through da_table and binds grid_Detail to that table. The exit button first
''' commits grid edits into ds_table, then passes the dataset to da_table.Update.
''' </summary>
Public Class Frm_LeavesetbyName
    Dim da_table As Mydata = New Mydata(adoConn, "", "")
    Dim ds_table As DataSet = New DataSet
    Dim da_picture As Mydata = New Mydata(adoConn, "", "")
    Dim ds_picture As DataSet = New DataSet
    Dim da_Note As Mydata = New Mydata(adoConn, "", "")
    Dim ds_Note As DataSet = New DataSet
    Dim da_conFig As Mydata = New Mydata(adoConn, "", "")
    Dim ds_conFig As DataSet = New DataSet
    Dim da_ck As Mydata = New Mydata(adoConn, "", "")
    Public strsqldetail As String
    Public sField, sField1, sField2, MTable As String
    Public strname As String
    Public CheckCMB As Integer = 0
    Public Column1 As String
    Public Column2 As String
    Public Sub LoadLang()
    End Sub
    Private Sub Frm_Detail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadLang()
        FMain.Text = TMsg.ระบบเวลา + "[" + TMsg.ชื่อการลา + "]"
        Call loaddata()
    End Sub
    Sub loaddata()
        Try
            ' Clearing first stops a reload from adding rows on top of the old ones. On the first
            ' load the table is not in ds_table yet, so the call throws and the error is ignored.
            ds_table.Tables("TaM_Leave").Clear()
        Catch sender1 As Exception
        End Try
        sqlStr = "select * from TaM_Leave   "
        da_table.GetDataset(ds_table, sqlStr, "TaM_Leave", False)
        grd_Detail.SetDataBinding(ds_table, "TaM_Leave")
    End Sub

    Private Sub grd_Detail_CellValueChanged(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles grd_Detail.CellValueChanged

    End Sub
    Private Sub grd_Detail_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd_Detail.KeyUp
    End Sub

    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        ' Commits the cell still being edited, so that change is included in the update below.
        grd_Detail.UpdateData()
        da_table.Update(ds_table, "TaM_Leave")
        Me.Close()
    End Sub

End Class
