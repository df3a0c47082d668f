''' <summary>
''' The company's annual holidays (TAM_Holiday) of one holiday format (TAM_PlateHoliday) and year:
''' the date (วันหยุดประจำปี) and its remark, added, changed or deleted in the grid and saved.
''' While it is open the tools screen's buttons are disabled, as for the other setting screens.
''' </summary>
Public Class frmConfigHoliday
    Public FRTool As frmtoolsconfig
    Dim da As New Mydata(adoConn, "", "")
    Dim ds As New DataSet

    Private Sub frmConfigHoliday_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If FRTool IsNot Nothing Then FRTool.GroupBox1.Enabled = False
        da.GetDataset(ds, "select ID_PlateHoliday, NamePlateHoliday from TAM_PlateHoliday order by ID_PlateHoliday", "TAM_PlateHoliday", False)
        numYear.Value = Now.Year
        cboPlate.DisplayMember = "NamePlateHoliday"
        cboPlate.ValueMember = "ID_PlateHoliday"
        cboPlate.DataSource = ds.Tables("TAM_PlateHoliday")
        LoadHoliday()
    End Sub

    Private Sub Selection_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPlate.SelectionChangeCommitted, numYear.ValueChanged
        If ds.Tables.Contains("TAM_PlateHoliday") Then LoadHoliday()
    End Sub

    Sub LoadHoliday()
        ' Emptied and filled again, not removed: the grid's binding (the form's currency manager) keeps this table.
        If ds.Tables.Contains("TAM_Holiday") Then ds.Tables("TAM_Holiday").Clear()
        Dim plate As Integer = CInt(Val(cboPlate.SelectedValue & ""))
        ' The values are numbers built here, so the select text takes them as they are.
        da.GetDataset(ds, "select * from TAM_Holiday where ID_Company = " & CInt(Val(LoginTime.ID_Company & "")) & _
                      " and ID_PlateHoliday = " & plate & " and year(Holiday_Date) = " & CInt(numYear.Value) & " order by Holiday_Date", "TAM_Holiday")
        Dim t As DataTable = ds.Tables("TAM_Holiday")
        t.Columns("ID_Company").DefaultValue = LoginTime.ID_Company
        t.Columns("ID_PlateHoliday").DefaultValue = plate
        gexHoliday.SetDataBinding(ds, "TAM_Holiday")
        gexHoliday.RetrieveStructure()
        For Each c As Janus.Windows.GridEX.GridEXColumn In gexHoliday.RootTable.Columns
            c.Visible = (c.Key = "Holiday_Date" Or c.Key = "Holiday_Note")
        Next
        gexHoliday.RootTable.Columns("Holiday_Date").Caption = "วันหยุดประจำปี"
        gexHoliday.RootTable.Columns("Holiday_Note").Caption = "หมายเหตุวันหยุดประจำปี"
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If da.Update(ds, "TAM_Holiday") Then
            MessageBox.Show(TMsg.ไม่สามารถบันทึกได้, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            LoadHoliday()
            MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmConfigHoliday_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If FRTool IsNot Nothing Then FRTool.GroupBox1.Enabled = True
    End Sub
End Class
