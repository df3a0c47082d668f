''' <summary>
''' Works out the diligence allowance (C_ProcessDiligent) for the employees of the type chosen
''' (monthly, daily or all) over the dates chosen, for the current pay period and against the one
''' before it, one employee after another, as the automatic process does.
''' </summary>
Public Class frmCalDiligent
    Dim da As New Mydata(adoConn, "", "")

    Private Sub frmCalDiligent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ccbStart.Value = New Date(Now.Year, Now.Month, 1)
        ccbEnd.Value = ccbStart.Value.AddMonths(1).AddDays(-1)
        cboType.Items.AddRange(New Object() {"รายเดือน", "รายวัน", "ทั้งหมด"})
        cboType.SelectedIndex = 2
        numYear.Value = Now.Year
        numMonth.Value = Now.Month
        numPeriod.Value = 1
        Dim before As Date = Now.AddMonths(-1)
        numYear1.Value = before.Year
        numMonth1.Value = before.Month
        numPeriod1.Value = 1
    End Sub

    Private Sub btnProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcess.Click
        Dim sql As String = LoginTime.sqlPersonName_Only & LoginTime.sqlForm & LoginTime.L_Wh
        If cboType.SelectedIndex = 0 Then sql &= " and PNT_Person.TypeProcessSalary = 'M' "
        If cboType.SelectedIndex = 1 Then sql &= " and PNT_Person.TypeProcessSalary = 'D' "
        Dim dtPerson As DataTable = da.GetDataTable(sql & " order by PNT_Person.PersonCode", "Person")
        Dim C_Diligent As New C_ProcessDiligent
        C_Diligent.TDate(1) = ccbStart.Value.Date
        C_Diligent.TDate(2) = ccbEnd.Value.Date
        C_Diligent.LoadTAM_SETDiligent()
        C_Diligent.ck_countLeave = 0
        For i As Integer = 1 To 20
            If Trim(LoginTime.Leave(i) & "") <> "-" Then C_Diligent.ck_countLeave += 1
        Next
        ' Index 2 is the period worked out and saved, index 1 the one before it (its level is read)
        C_Diligent._Year(2) = CInt(numYear.Value)
        C_Diligent._Month(2) = CInt(numMonth.Value)
        C_Diligent._Period(2) = CInt(numPeriod.Value)
        C_Diligent._Year(1) = CInt(numYear1.Value)
        C_Diligent._Month(1) = CInt(numMonth1.Value)
        C_Diligent._Period(1) = CInt(numPeriod1.Value)
        ProgressBar1.Maximum = Math.Max(dtPerson.Rows.Count, 1)
        ProgressBar1.Value = 0
        For Each drEmp As DataRow In dtPerson.Rows
            C_Diligent.TmpPersonID = CInt(drEmp("PersonID"))
            C_Diligent.TmpPersonName = drEmp("NName") & ""
            Try
                C_Diligent.LoadDataTime()
                C_Diligent.C_Cal()
            Catch ex As Exception
                MessageBox.Show(C_Diligent.TmpPersonName & " : " & ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            ProgressBar1.Value += 1
            Application.DoEvents()
        Next
        MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
