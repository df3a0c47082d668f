''' <summary>
''' A form for checking the year's and month's work-approval rows before they go to payroll: it
''' shows them in a grid for editing, saves them, and exports them. Load sets up the month list and
''' the grid dropdown from lookup tables, then calls LoadData, which also runs whenever the month
''' dropdown closes. Every handler shares one DataSet and one data wrapper. Save and export
''' therefore both act on whichever month LoadData last fetched.
''' </summary>
Public Class FrmAppDayTopayroll
    Dim LoadTableMaster As New ConnLoadTableMaster
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(ModulClass.adoConn, "", "")

    Private Sub FrmAppDayTopayroll_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ccmYear.Value = Now
        LoadTableMaster.TAM_Month(ds_Table)
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")

        Try
            ds_Table.Tables("PNM_Cmb2").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "select * from PNM_Cmb2  "
        da_Table.GetDataset(ds_Table, sqlStr, "PNM_Cmb2", False)
        gexTime.DropDowns(0).SetDataBinding(ds_Table, "PNM_Cmb2")

        LoadData()
    End Sub

    Sub LoadData()

        ' Without a month the query would end in an empty Month condition, so the grid keeps its
        ' last rows.
        If mccMonth.Text.Trim = "" Then
            Exit Sub
        End If

        ' On the first call the table does not exist yet and Clear throws, which is ignored. Later
        ' calls empty it so the refetch does not stack duplicate rows.
        Try
            ds_Table.Tables("TAM_WorkApprove_Family").Clear()
        Catch ex As Exception

        End Try
        ' When the year is 2024 and the month value is 3, this builds "Where Year = 2024 and
        ' Month=  3".
        sqlStr = "select * from TAM_WorkApprove_Family  " & _
        "Where Year = " & ccmYear.Value.Year & " and  " & _
        "Month=  " & mccMonth.Value
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_WorkApprove_Family", False)
        gexTime.SetDataBinding(ds_Table, "TAM_WorkApprove_Family")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub mccMonth_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccMonth.Click

    End Sub

    Private Sub mccMonth_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccMonth.CloseUp
        LoadData()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Pending grid edits are committed to the bound table first, so the update includes the
        ' last edited cell.
        gexTime.UpdateData()
        da_Table.Update(ds_Table, "TAM_WorkApprove_Family")
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย)
        LoadData()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' With no month chosen LoadData has not created the table yet, so there is nothing to export.
        If ds_Table.Tables("TAM_WorkApprove_Family") Is Nothing Then
            Exit Sub
        End If
        Dim FormExport As New frmExportProcess
        ' A copy is added because a DataTable can belong to only one DataSet.
        FormExport.ds_.Tables.Add(ds_Table.Tables("TAM_WorkApprove_Family").Copy)
        FormExport.gdxExport = gexTime
        FormExport.StrToHeadFile = "ตรวจสอบการอนุมัติวันทำงานก่อนส่งระบบเงินเดือน"
        M_Num.ckTE()
        FormExport.Old_DaTA_ = "Export Excel"
        FormExport.New_DaTA_ = Me.Name
        FormExport.ShowDialog()
        FormExport.Dispose()
        M_Num.ckTh()
    End Sub
End Class
