''' <summary>
''' The company's pay periods of one year (TAM_SETPayMent, one row per year, month and period with
''' the working and OT dates each period covers), edited in the grid and saved. While it is open
''' the tools screen's buttons are disabled, as for the other setting screens.
''' </summary>
Public Class frmConfigPeriod
    Public FRTool As frmtoolsconfig
    Dim da As New Mydata(adoConn, "", "")
    Dim ds As New DataSet

    Private Sub frmConfigPeriod_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If FRTool IsNot Nothing Then FRTool.GroupBox1.Enabled = False
        numYear.Value = Now.Year
        LoadPeriod()
    End Sub

    Private Sub numYear_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numYear.ValueChanged
        If ds.Tables.Contains("TAM_SETPayMent") Then LoadPeriod()
    End Sub

    Sub LoadPeriod()
        ' Emptied and filled again, not removed: the grid's binding (the form's currency manager) keeps this table.
        If ds.Tables.Contains("TAM_SETPayMent") Then ds.Tables("TAM_SETPayMent").Clear()
        ' The values are numbers built here, so the select text takes them as they are.
        da.GetDataset(ds, "select * from TAM_SETPayMent where ID_Company = " & CInt(Val(LoginTime.ID_Company & "")) & _
                      " and Pay_Year = " & CInt(numYear.Value) & " order by Pay_Month, Pay_Period", "TAM_SETPayMent")
        Dim t As DataTable = ds.Tables("TAM_SETPayMent")
        t.Columns("ID_Company").DefaultValue = LoginTime.ID_Company
        t.Columns("Pay_Year").DefaultValue = CInt(numYear.Value)
        gexPeriod.SetDataBinding(ds, "TAM_SETPayMent")
        gexPeriod.RetrieveStructure()
        gexPeriod.RootTable.Columns("ID_Company").Visible = False
        gexPeriod.RootTable.Columns("Pay_Year").Caption = "ปี"
        gexPeriod.RootTable.Columns("Pay_Month").Caption = "เดือน"
        gexPeriod.RootTable.Columns("Pay_Period").Caption = "งวด"
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If da.Update(ds, "TAM_SETPayMent") Then
            MessageBox.Show(TMsg.ไม่สามารถบันทึกได้, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            LoadPeriod()
            MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmConfigPeriod_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If FRTool IsNot Nothing Then FRTool.GroupBox1.Enabled = True
    End Sub
End Class
